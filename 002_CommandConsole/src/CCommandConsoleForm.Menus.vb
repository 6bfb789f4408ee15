' Drives the console form's menus, its saved settings and the child console process. Settings live
' under REGKEY in the current user's registry: LoadRegistrySettings applies them at startup and
' wires the dropdown handlers, several menu handlers write their own value back as soon as it
' changes, and SaveRegistrySettings stores only the window size and log file. DmrConsoleStart
' launches the console process with arguments from GetDefaultArgs. A background reader thread then
' copies each output line to the out mailslot and, through Invoke, hands it to LogOutput on the UI
' thread. Commands from menus and from the in mailslot reach the process's standard input through
' ExecuteCommand, and AppendText holds output back while the log is paused, being dragged or being
' searched.
Imports System.IO
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO
Imports System.Environment
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports EllaNex.Utilities

Partial Public Class CCommandConsoleForm
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    'Constant Declarations
    Private Const APPNAME As String = "Command Console"
    ''' <summary>
    ''' Mailslot names shared with outside clients: commands arrive on the in slot, and console
    ''' output is copied to the out slot once CheckMailSlot has opened it.
    ''' </summary>
    Private Const MAILSLOTINNAME As String = "dmrhost_in"
    Private Const MAILSLOTOUTNAME As String = "dmrhost_out"

    ''' <summary>
    ''' Per-user settings key; every access here goes through CreateSubKey, so the key is created on
    ''' first use and the returned key is never Nothing.
    ''' </summary>
    Public Const REGKEY As String = "Software\EllaNex\DMRHost"
    ''' <summary>
    ''' Machine-wide key, read only for its "Install Directory" value, which seeds the first working
    ''' path and the documentation path; when it is absent both fall back.
    ''' </summary>
    Public Const INSTALLKEY As String = "SOFTWARE\EllaNex\D+ Developers Toolkit"
    Public Const HELPDOCPATH As String = "Documentation\Software Tools\S2 DMR Host Guide.pdf"
    Public Const HELPFILE As String = "CommandConsole.chm"

    'Control Declarations

    'Object Declarations
    Private mStreamReader As StreamReader
    ''' <summary>
    ''' Standard output and input of the console process, set by DmrConsoleStart; ExecuteCommand
    ''' drops commands while the writer is still Nothing.
    ''' </summary>
    Private mStreamWriter As StreamWriter
    Private mReadThread As Thread
    Private mInMailSlot As CMailSlot
    Private mOutMailSlot As CMailSlot
    ''' <summary>
    ''' Guards mOutMailSlot, which the reader thread uses for every output line while the UI thread
    ''' opens and closes it.
    ''' </summary>
    Private ReadOnly mOutMailSlotLock As New Object

    'Variable Declarations
    Private mSuppressExitWarning As Boolean
    ''' <summary>
    ''' Tag value of the chosen Auto Delete item, 0 when nothing was stored.
    ''' </summary>
    Private mAutoDeleteLines As Integer
    Private mGpsRate As Integer
    ''' <summary>
    ''' Lines held back by AppendText while output is deferred; they are drawn in order on the next
    ''' append that isn't deferred.
    ''' </summary>
    Private mPauseBuffer As List(Of CLogText)
    ''' <summary>
    ''' Positions of the search matches and the one now selected; Find Next and Find Previous step
    ''' through them with wrap-around.
    ''' </summary>
    Private mSearchIndices As List(Of Integer)
    Private mSearchCurrentIndex As Integer
    Private mSearchActive As Boolean
    ''' <summary>
    ''' Last log file chosen, offered again in the Start Log dialog and written back by
    ''' SaveRegistrySettings.
    ''' </summary>
    Private mLogFilename As String
    ''' <summary>
    ''' Open log writer, or Nothing when not logging; Start Log and StopLog close it before dropping
    ''' it.
    ''' </summary>
    Private mLogWriter As StreamWriter

#End Region

#Region "Functions"

    ''' <summary>
    ''' Reads stored preferences and applies them to the form, the menus and the process start info,
    ''' with each missing value taking the default given in its GetValue call. It also attaches the
    ''' Click handlers of the Auto Delete, GPS rate and Timestamp dropdowns, so it must run only
    ''' once, or every click would be handled twice.
    ''' </summary>
    Private Sub LoadRegistrySettings()
        Dim LastSize As Size
        Dim FontText As String
        Dim CurrentPath As String
        Dim LogFile As String

        'Load Command Console specifc settings
        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        'Load values
        LastSize = New Size(CInt(SubKey.GetValue("Width", Size.Empty.Width)), CInt(SubKey.GetValue("Height", Size.Empty.Height)))
        FontText = CStr(SubKey.GetValue("Font", String.Empty))
        Dim WrapText As Boolean = CBool(SubKey.GetValue("WordWrap", False))
        mAutoDeleteLines = CInt(SubKey.GetValue("AutoDelete", 0))
        mGpsRate = CInt(SubKey.GetValue("GpsRate", 5))
        CurrentPath = CStr(SubKey.GetValue("CurrentPath", String.Empty))
        Dim ScriptPath As String = CStr(SubKey.GetValue("ScriptPath", String.Empty))
        Dim Timestamp As Integer = CInt(SubKey.GetValue("Timestamp", 4))
        LogFile = CStr(SubKey.GetValue("LogFile", String.Empty))
        Dim AutoComplete As Boolean = CBool(SubKey.GetValue("AutoComplete", True))
        'Set values
        If Not LastSize.Equals(System.Drawing.Size.Empty) Then
            ' Width and height default to 0, so with no stored size the form keeps its designed
            ' size.
            Me.Size = LastSize
        End If

        ' The font is stored as the type converter's string form; a value that no longer parses is
        ' ignored and the current font stays.
        If FontText.Length > 0 Then
            Try
                Dim FontConvert As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
                Me.LogTextBox.Font = CType(FontConvert.ConvertFromString(FontText), Font)
            Catch ex As Exception
                ' Note: Catches:  FormatException, ArgumentException
            End Try
        End If

        WordWrapToolStripMenuItem.Checked = WrapText
        Me.LogTextBox.WordWrap = WrapText
        ' Each dropdown item's Tag holds its value; the item whose Tag equals the stored value is
        ' checked, and if none matches, none is checked until the user picks one.
        For Each TempItem As ToolStripMenuItem In Me.AutoDeleteToolStripMenuItem.DropDownItems
            If CInt(TempItem.Tag) = mAutoDeleteLines Then
                TempItem.Checked = True
            End If
            AddHandler TempItem.Click, AddressOf AutoDeleteToolStripMenuItem_Click
        Next

        For Each TempItem As ToolStripMenuItem In Me.SimulateGPSRateToolStripMenuItem.DropDownItems
            If CInt(TempItem.Tag) = mGpsRate Then
                TempItem.Checked = True
            End If
            AddHandler TempItem.Click, AddressOf GPSRateToolStripMenuItem_Click
        Next

        ' Starting directory, in order: the stored path, the Firmware folder under the install
        ' directory, then the process's current directory. A stored or derived path that no longer
        ' exists falls through to the last choice.
        If CurrentPath.Length = 0 Then
            'Check if the installer was run. If it was use the Firmware directory as the initial path
            Dim InstallRegKey As RegistryKey = Registry.LocalMachine.OpenSubKey(CCommandConsoleForm.INSTALLKEY)
            If Not InstallRegKey Is Nothing Then
                Dim InstallPath As String = CStr(InstallRegKey.GetValue("Install Directory", String.Empty))
                InstallRegKey.Close()
                If InstallPath.Length > 0 Then
                    CurrentPath = System.IO.Path.Combine(InstallPath, "Firmware")
                End If
            End If
        End If

        If (CurrentPath.Length = 0) OrElse (Not System.IO.Directory.Exists(CurrentPath)) Then
            CurrentPath = Environment.CurrentDirectory
        End If

        Me.DirectoryFolderBrowserDialog.SelectedPath = CurrentPath
        ' The same path becomes the console process's working directory, so it applies to the
        ' process started after this call.
        ConsoleProcess.StartInfo.WorkingDirectory = CurrentPath

        ' ScriptPath holds a directory, written by the Run Script handler, so it is checked with
        ' Directory.Exists and only seeds the dialog's starting name.
        If (ScriptPath.Length > 0) AndAlso (System.IO.Directory.Exists(ScriptPath)) Then
            Me.ScriptOpenFileDialog.FileName = ScriptPath
        End If

        For Each TempItem As ToolStripMenuItem In Me.TimestampToolStripMenuItem.DropDownItems
            If CInt(TempItem.Tag) = Timestamp Then
                TempItem.Checked = True
            End If
            AddHandler TempItem.Click, AddressOf TimestampToolStripMenuItem_Click
        Next

        ' A remembered log file is kept only if it still exists; logging itself doesn't start
        ' here.
        If (LogFile.Length > 0) AndAlso (File.Exists(LogFile)) Then
            mLogFilename = LogFile
        End If

        AutoCompleteToolStripMenuItem.Checked = AutoComplete
        mCommandToolStripTextBox.AutoComplete = AutoComplete
        SubKey.Close()
    End Sub

    ''' <summary>
    ''' Only size and log file are written here; the other preferences are saved by their own
    ''' handlers when they change.
    ''' </summary>
    Private Sub SaveRegistrySettings()
        'Save CommandConsole registry values only
        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        ' Size is stored only in the Normal state, so a maximized or minimized size is never
        ' restored as the normal size.
        If Me.WindowState = FormWindowState.Normal Then
            SubKey.SetValue("Width", Me.Size.Width)
            SubKey.SetValue("Height", Me.Size.Height)
        End If
        ' Nothing means no log file was loaded or chosen, so any stored LogFile value is left as
        ' it is.
        If Not mLogFilename Is Nothing Then
            SubKey.SetValue("LogFile", mLogFilename)
        End If
        SubKey.Close()
    End Sub

    ''' <summary>
    ''' Builds the guide's path from the installer's directory. It returns Nothing when the install
    ''' key or its directory value is missing, and the caller then opens nothing.
    ''' </summary>
    Private Function GetDocumentationPath() As String
        Dim DocumentationPath As String = Nothing

        Dim InstallRegKey As RegistryKey = Registry.LocalMachine.OpenSubKey(CCommandConsoleForm.INSTALLKEY)
        'Did the installer run?                
        If Not InstallRegKey Is Nothing Then
            Dim InstallString As String
            InstallString = CStr(InstallRegKey.GetValue("Install Directory", String.Empty))
            InstallRegKey.Close()

            If InstallString.Length > 0 Then
                DocumentationPath = InstallString & CCommandConsoleForm.HELPDOCPATH
            End If
        End If

        Return DocumentationPath
    End Function

    ''' <summary>
    ''' Fills its ByRef arguments from the stored connection settings, with defaults COM1, 9600
    ''' baud, empty host, TCP port 0, Remote False and Connect True. A stored Baud or TcpPort that
    ''' isn't numeric makes CInt throw, and nothing here catches it.
    ''' </summary>
    Private Sub GetRegistrySettings(ByRef Connect As Boolean, ByRef Remote As Boolean, ByRef PortNumber As Integer, ByRef Baud As Integer, ByRef Host As String, ByRef TcpPort As Integer)
        Dim Port As String
        Dim BaudText As String
        Dim TcpPortText As String
        Dim Number As String

        'Load Command Console Settings
        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        'Get serial port
        Port = SubKey.GetValue("Port", String.Empty).ToString
        If Port.Length = 0 Then
            Port = "COM1"
        End If

        'Convert to port number
        Number = Port.Substring(Port.TrimEnd("0123456789".ToCharArray).Length)
        If Number.Length > 0 Then
            ' The number at the end of the name: "COM7" gives 7, and so does Mono's "/dev/ttyS7".
            ' A name with no number at its end falls back to port 1.
            PortNumber = CInt(Number)
        Else
            PortNumber = 1
        End If

        'Get baud
        BaudText = SubKey.GetValue("Baud", String.Empty).ToString
        If BaudText.Length = 0 Then
            Baud = 9600
        Else
            Baud = CInt(BaudText)
        End If

        'Get host name
        Host = SubKey.GetValue("Host", String.Empty).ToString

        'Get TCP port
        TcpPortText = SubKey.GetValue("TcpPort", String.Empty).ToString
        If TcpPortText.Length = 0 Then
            TcpPort = 0
        Else
            TcpPort = CInt(TcpPortText)
        End If

        'Get remote flag
        Remote = CBool(SubKey.GetValue("Remote", False))

        'Get connect type
        Connect = CBool(SubKey.GetValue("Connect", True))
        SubKey.Close()
    End Sub

    ''' <summary>
    ''' Builds the console's command line from the stored settings. Port 3 at 9600 baud with
    ''' timestamp 4 gives "-c3 -b9600 -t4"; remote host1 on port 5000 gives "-hhost1 -p5000 -t4";
    ''' with Connect off it gives "-c0 -t4".
    ''' </summary>
    Private Function GetDefaultArgs() As String
        Dim Baud As Integer
        Dim Args As String
        Dim PortNumber As Integer
        Dim Connect As Boolean
        Dim Remote As Boolean
        Dim Host As String = Nothing
        Dim TcpPort As Integer

        GetRegistrySettings(Connect, Remote, PortNumber, Baud, Host, TcpPort)

        'Create connect string for command line
        If Connect Then
            If Remote Then
                Args = String.Format("-h{0} -p{1}", Host, TcpPort)
            Else
                Args = String.Format("-c{0} -b{1}", PortNumber, Baud)
            End If
        Else
            Args = "-c0"
        End If

        ' Timestamp is read on its own because GetRegistrySettings doesn't return it; the default
        ' 4 matches the one LoadRegistrySettings uses.
        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        Dim Timestamp As Integer = CInt(SubKey.GetValue("Timestamp", 4))
        SubKey.Close()
        Args += String.Format(" -t{0}", Timestamp)

        Return Args
    End Function

    ''' <summary>
    ''' Sends the stored connection as a console command, ignoring the Connect flag that
    ''' GetDefaultArgs honours. Baud is left off only when it is 9600, the value GetRegistrySettings
    ''' supplies when none is stored: port 3 gives "com 3", and 19200 baud gives "com 3 19200".
    ''' </summary>
    Private Sub SendConnect()
        Dim Baud As Integer
        Dim PortNumber As Integer
        Dim Connect As Boolean
        Dim Remote As Boolean
        Dim Host As String = Nothing
        Dim TcpPort As Integer

        GetRegistrySettings(Connect, Remote, PortNumber, Baud, Host, TcpPort)

        'Create connect command
        If Remote Then
            ExecuteCommand(String.Format("socket {0} {1}", Host, TcpPort), False)
        Else
            If Baud = 9600 Then
                ExecuteCommand(String.Format("com {0}", PortNumber), False)
            Else
                ExecuteCommand(String.Format("com {0} {1}", PortNumber, Baud), False)
            End If
        End If

    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        SendConnect()
    End Sub

    Private Sub ConnectToToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToToolStripMenuItem.Click
        ' SendConnect reads only the registry, so only the settings the dialog has stored there
        ' take effect.
        If ConnectForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            SendConnect()
        End If
    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click
        ' NoScroll is True, so the log view isn't moved to the bottom; UpdateStatusBar shows
        ' "Disconnected".
        ExecuteCommand("com 0", True)
    End Sub

    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        ' Pause only flips the check mark; AppendText reads it, buffering output while it is set
        ' and flushing on the first append after it clears.
        PauseToolStripMenuItem.Checked = Not PauseToolStripMenuItem.Checked
        If PauseToolStripMenuItem.Checked Then
            Me.ToolStripStatusLabel1.Text = "Paused"
        Else
            Me.ToolStripStatusLabel1.Text = ""
        End If
    End Sub

    Private Sub OpenScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptRunToolStripMenuItem.Click
        If ScriptOpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim Filename As String = ScriptOpenFileDialog.FileName
            ' The path goes through CMailSlot.GetShortPath before it goes into the fopen command.
            ' The directory, not the file, is stored as ScriptPath for LoadRegistrySettings.
            Dim ShortFilePath As String = CMailSlot.GetShortPath(Filename)
            ExecuteCommand(String.Format("fopen {0}", ShortFilePath), False)

            Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
            SubKey.SetValue("ScriptPath", Path.GetDirectoryName(Filename))
            SubKey.Close()
        End If

    End Sub

    Private Sub StopScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptStopToolStripMenuItem.Click
        ExecuteCommand("fclose 0", False)
    End Sub

    Private Sub StartLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartLogToolStripMenuItem.Click
        ' The dialog opens with the last log file name. On OK the file is opened with the mode the
        ' dialog chose, and when asked the current log text is first written to it as plain text,
        ' so the log starts with the existing history.
        Using StartLogForm As New CStartLogForm
        StartLogForm.LogFilename = mLogFilename
        If StartLogForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim LogStream As FileStream = Nothing
            Try
                LogStream = New FileStream(StartLogForm.LogFilename, StartLogForm.LogFileMode)
                If StartLogForm.SaveHistory Then
                    'Save the log contents to a stream
                    LogTextBox.SaveFile(LogStream, RichTextBoxStreamType.PlainText)
                End If
            Catch ex As Exception
                ' On failure the opened stream is closed and any logging already running is left
                ' as it was.
                If Not LogStream Is Nothing Then
                    LogStream.Close()
                End If
                MessageBox.Show("Failed to save to file." & vbCr & vbCr & "Error: " & ex.Message, "Open Log", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End Try
            ' Any previous writer is closed before the new one takes over, so only one log file is
            ' written at a time.
            If mLogWriter Is Nothing = False Then
                mLogWriter.Close()
                mLogWriter = Nothing
            End If
            mLogWriter = New StreamWriter(LogStream)

            mLogFilename = StartLogForm.LogFilename
            LogToolStripStatusLabel.Text = String.Format("Logging to {0}", Path.GetFileName(mLogFilename))
            LogToolStripStatusLabel.Visible = True

            ' Start stays disabled while logging and is enabled again by StopLog.
            StartLogToolStripMenuItem.Enabled = False
            StopLogToolStripMenuItem.Enabled = True
        End If
        End Using

    End Sub

    Private Sub StopLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopLogToolStripMenuItem.Click
        StopLog()
    End Sub

    ''' <summary>
    ''' Closes the writer if one is open and resets the menu items and status label; calling it when
    ''' not logging only resets the UI.
    ''' </summary>
    Private Sub StopLog()
        If mLogWriter Is Nothing = False Then
            mLogWriter.Close()
            mLogWriter = Nothing
        End If
        StartLogToolStripMenuItem.Enabled = True
        StopLogToolStripMenuItem.Enabled = False
        LogToolStripStatusLabel.Text = String.Empty
        LogToolStripStatusLabel.Visible = False
    End Sub

    Private Sub CurrentDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptCurrentDirectoryToolStripMenuItem.Click
        If DirectoryFolderBrowserDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim DirPath As String = DirectoryFolderBrowserDialog.SelectedPath
            ' Same pattern as Run Script: the console gets the short form of the path in a cd
            ' command, while the full path is stored as CurrentPath.
            Dim ShortDirPath As String = CMailSlot.GetShortPath(DirPath)
            ExecuteCommand(String.Format("cd {0}", ShortDirPath), False)

            Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
            SubKey.SetValue("CurrentPath", DirPath)
            SubKey.Close()
        End If
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        ' The log box is read-only, so it is opened for editing only for the cut and then locked
        ' again.
        LogTextBox.ReadOnly = False
        LogTextBox.Cut()
        LogTextBox.ReadOnly = True
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        LogTextBox.Copy()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Replacing the selection with an empty string deletes it; ReadOnly is lifted around this
        ' as in Cut.
        LogTextBox.ReadOnly = False
        LogTextBox.SelectedText = String.Empty
        LogTextBox.ReadOnly = True
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        Me.SearchToolStripComboBox.Focus()

        'Selected text can be copied to the search text
        If LogTextBox.SelectionLength > 0 AndAlso LogTextBox.SelectionLength < 80 Then
            Me.SearchToolStripComboBox.Text = LogTextBox.SelectedText
            Me.SearchToolStripComboBox.SelectionStart = LogTextBox.SelectionLength
        End If
    End Sub

    Private Sub FindNextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindNextToolStripMenuItem.Click
        ' Matches wrap around: with 3 matches and the third selected, Next goes back to the first.
        If mSearchIndices.Count = 0 Then
            Beep()
        Else
            If mSearchCurrentIndex < mSearchIndices.Count - 1 Then
                SelectSearchIndex(mSearchCurrentIndex + 1)
            Else
                SelectSearchIndex(0)
            End If
        End If
    End Sub

    Private Sub FindPreviousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindPreviousToolStripMenuItem.Click
        If mSearchIndices.Count = 0 Then
            Beep()
        Else
            ' From the first match, Previous wraps to the last: index 0 of 3 goes to 2.
            If mSearchCurrentIndex > 0 Then
                SelectSearchIndex(mSearchCurrentIndex - 1)
            Else
                SelectSearchIndex(mSearchIndices.Count - 1)
            End If
        End If
    End Sub

    Private Sub ClearFindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearFindToolStripMenuItem.Click
        SearchCancel()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        ' Not SelectAll: under Mono it selects nothing while the caret stands at the end.
        LogTextBox.Select(0, LogTextBox.TextLength)
    End Sub

    Private Sub DeleteAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllToolStripMenuItem.Click
        ' Selects all text with an explicit range, for the reason given in Select All, and deletes
        ' it as Delete does.
        LogTextBox.Select(0, LogTextBox.TextLength)
        LogTextBox.ReadOnly = False
        LogTextBox.SelectedText = String.Empty
        LogTextBox.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Attached to each Auto Delete item by LoadRegistrySettings; the clicked item's Tag becomes
    ''' mAutoDeleteLines and is saved at once.
    ''' </summary>
    Private Sub AutoDeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        mAutoDeleteLines = CInt(Item.Tag)

        ' Checking only the sender makes the dropdown a single choice; the loop reuses Item, so
        ' after it Item no longer refers to the sender.
        For Each Item In Me.AutoDeleteToolStripMenuItem.DropDownItems
            Item.Checked = Item Is sender
        Next

        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        SubKey.SetValue("AutoDelete", mAutoDeleteLines)
        SubKey.Close()
    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.Click
        WordWrapToolStripMenuItem.Checked = Not WordWrapToolStripMenuItem.Checked
        ' Applied and saved in one step, matching what LoadRegistrySettings restores.
        Me.LogTextBox.WordWrap = WordWrapToolStripMenuItem.Checked

        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        SubKey.SetValue("WordWrap", WordWrapToolStripMenuItem.Checked)
        SubKey.Close()
    End Sub

    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem.Click
        Me.FontDialog1.Font = Me.LogTextBox.Font
        If Me.FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.LogTextBox.Font = Me.FontDialog1.Font

            Dim FontName As String
            ' Stored as the converter's string so that LoadRegistrySettings can rebuild the same
            ' font with ConvertFromString.
            Dim FontConvert As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
            FontName = FontConvert.ConvertToString(Me.FontDialog1.Font)

            Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
            SubKey.SetValue("Font", FontName)
            SubKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Attached by LoadRegistrySettings. The chosen Tag is sent to the running console and also
    ''' saved, where GetDefaultArgs picks it up as -t on the next launch.
    ''' </summary>
    Private Sub TimestampToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim Timestamp As Integer = CInt(Item.Tag)
        For Each Item In Me.TimestampToolStripMenuItem.DropDownItems
            Item.Checked = Item Is sender
        Next

        ExecuteCommand(String.Format("timestamp {0}", Timestamp), False)

        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        SubKey.SetValue("Timestamp", Timestamp)
        SubKey.Close()
    End Sub

    Private Sub ShowRawToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewRawToolStripMenuItem.Click
        ' The check mark decides which of the two dispmap commands is sent; nothing here reads the
        ' console's current setting.
        ViewRawToolStripMenuItem.Checked = Not ViewRawToolStripMenuItem.Checked
        If ViewRawToolStripMenuItem.Checked = True Then
            ExecuteCommand("dispmap 1f", False)
        Else
            ExecuteCommand("dispmap 3", False)
        End If
    End Sub

    Private Sub AutoCompleteCommandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoCompleteToolStripMenuItem.Click
        AutoCompleteToolStripMenuItem.Checked = Not AutoCompleteToolStripMenuItem.Checked
        ' Applied to the command box and saved at once, matching what LoadRegistrySettings
        ' restores.
        mCommandToolStripTextBox.AutoComplete = AutoCompleteToolStripMenuItem.Checked

        Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        SubKey.SetValue("AutoComplete", AutoCompleteToolStripMenuItem.Checked)
        SubKey.Close()
    End Sub

    Private Sub SimulateGPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimulateGPSToolStripMenuItem.Click
        ' The current check mark decides the action: unchecked shows the GPS form and checked
        ' hides it; the mark itself isn't changed here.
        If SimulateGPSToolStripMenuItem.Checked = False Then
            mSimulateGpsForm.Show()
        Else
            mSimulateGpsForm.Hide()
        End If
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Help.ShowHelp(Me, HELPFILE, HelpNavigator.TableOfContents)
    End Sub

    Private Sub WhatsThisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatsThisToolStripMenuItem.Click
        CUtilities.WhatsThisHelp(Me)
    End Sub

    Private Sub DocumentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpDocumentationToolStripMenuItem.Click
        ' A missing installation gives Nothing and nothing is opened; a failure to launch the
        ' viewer is shown as a message instead of being thrown.
        Try
            Dim DocumentationPath As String = GetDocumentationPath()

            'Did the installer run?                
            If Not DocumentationPath Is Nothing Then
                ShellExecute.ShellExecute(DocumentationPath)
            End If
        Catch ex As Exception
            MsgBox("Documentation view failed." & vbCr & vbCr & ex.Message, MsgBoxStyle.Critical, CCommandConsoleForm.APPNAME)
        End Try
    End Sub

    Private Sub AboutDMRConsoleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutDMRConsoleToolStripMenuItem.Click
        CAboutForm.Show(Me, Reflection.Assembly.GetExecutingAssembly)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the console process with the given arguments, takes its standard streams and starts
    ''' the reader thread. It returns False on any exception, showing no message.
    ''' </summary>
    Private Function DmrConsoleStart(ByVal Args As String) As Boolean
        Try
            ' Set before Start, because start info only takes effect when the process starts.
            ConsoleProcess.StartInfo.StandardOutputEncoding = System.Text.Encoding.UTF8
            ConsoleProcess.StartInfo.Arguments = Args
            ConsoleProcess.Start()
            mStreamReader = ConsoleProcess.StandardOutput
            mStreamWriter = ConsoleProcess.StandardInput

            'Start a thread to read responses from the mStreamReader stream
            mReadThread = New Thread(AddressOf ReadThread)
            mReadThread.Name = "ConsoleRead"
            ' A background thread doesn't keep the application running after the form closes.
            mReadThread.IsBackground = True
            mReadThread.Start()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Nothing happens while mSuppressExitWarning is set. Exit code 0 closes the form; any other
    ''' code asks the user: Yes restarts the application, No closes, and Cancel keeps the form open
    ''' with an error line in the log.
    ''' </summary>
    Private Sub ConsoleProcess_Exited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsoleProcess.Exited
        If mSuppressExitWarning = False Then
            If ConsoleProcess.ExitCode = 0 Then
                'Graceful end
                Me.Close()
            Else
                Select Case MessageBox.Show("The subprocess ""EllaNex.Console.exe"" unexpectedly died." & vbCr & vbCr & "Restart Command Console?", APPNAME, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error)
                    Case Windows.Forms.DialogResult.Cancel
                        ErrorText("Subprocess ""EllaNex.Console.exe"" died. Please restart Command Console.")
                    Case Windows.Forms.DialogResult.Yes
                        System.Windows.Forms.Application.Restart()
                    Case Windows.Forms.DialogResult.No
                        Me.Close()
                End Select
            End If
        End If
    End Sub

    Private Sub ReadThread()
        'Send data read from the console to the log text box
        Dim Line As String

        Do
            ' ReadLine returns Nothing at end of stream, which ends the thread once the console
            ' closes its output.
            Line = mStreamReader.ReadLine()
            If Line Is Nothing Then
                Exit Do
            End If

            ' Every line is copied to the mailslot client before it is logged. A send that fails
            ' is tried once more on the slot reopened, which reaches a client that has taken the
            ' slot over since; if that fails too, the slot is dropped, and CheckMailSlot opens a
            ' new one when the next mailslot message arrives.
            SyncLock mOutMailSlotLock
                If Not mOutMailSlot Is Nothing Then
                    If Not mOutMailSlot.SendMessageWithRetry(Line) Then
                        mOutMailSlot.Close()
                        mOutMailSlot = Nothing
                    End If
                End If
            End SyncLock

            LogOutputThreadSafe(Line)
        Loop
    End Sub

    ''' <summary>
    ''' Invoke blocks the reader thread until the line is drawn, so lines reach the log one at a
    ''' time and in the order they were read.
    ''' </summary>
    Private Sub LogOutputThreadSafe(ByVal Text As String)
        'Executes LogOutput within the GUI thread
        If Me.InvokeRequired = True Then
            Me.Invoke(New CCommandConsoleForm.StringInvoker(AddressOf LogOutputThreadSafe), Text)
        Else
            LogOutput(Text)
        End If
    End Sub

    Private Sub LogOutput(ByVal Text As String)
        ' Order matters: ">>" must be tested before ">", since every ">>" line also starts with
        ' ">". So ">> ok" is bold black, "> ok" bold green, "rx: 01" gray, and any other line
        ' containing "subj=Error" red.
        If Text.StartsWith(">>") Then
            AppendTextBold(Text)
        ElseIf Text.StartsWith(">") Then
            AppendText(Text, True, Color.Green)
        ElseIf Text.StartsWith("rx: ") OrElse Text.StartsWith("tx: ") OrElse Text.StartsWith("TX(air):") Then
            AppendText(Text, False, Color.DarkGray)
        ElseIf Text.Contains("subj=Error") Then
            ErrorText(Text)
        Else
            AppendText(Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes one line to the console's standard input after updating the status bar, scrolling the
    ''' log to the bottom first unless NoScroll is set. Nothing is sent before the process has
    ''' started.
    ''' </summary>
    Private Sub ExecuteCommand(ByVal Command As String, Optional ByVal NoScroll As Boolean = False)
        'Sends Command to the console
        If Not mStreamWriter Is Nothing Then
            'Append the command to the output
            UpdateStatusBar(Command)
            If NoScroll = False Then
                ScrollToBottom()
            End If

            mStreamWriter.WriteLine(Command)
        End If
    End Sub

    Private Sub UpdateStatusBar(ByVal Command As String)
        ' Split with no arguments breaks on whitespace, so "com 7" gives the tokens "com" and "7".
        Dim Tokens() As String = Command.Split

        ' Only com and socket change the label: "com 7" shows "Connected to COM7", "com 0" shows
        ' "Disconnected", "socket host1 5000" shows "Connected to host1:5000". A missing or
        ' non-numeric argument throws inside the Try and clears the label; other commands leave it
        ' unchanged.
        Try
            Select Case Tokens(0).ToLower
                Case "com"
                    Dim Port As Integer = Integer.Parse(Tokens(1))

                    If Port = 0 Then
                        ConnectToolStripStatusLabel.Text = "Disconnected"
                    Else
                        ConnectToolStripStatusLabel.Text = String.Format("Connected to COM{0}", Port)
                    End If
                Case "socket"
                    ConnectToolStripStatusLabel.Text = String.Format("Connected to {0}:{1}", Tokens(1), Tokens(2))
            End Select
        Catch ex As Exception
            ConnectToolStripStatusLabel.Text = String.Empty
        End Try
    End Sub

    Private Sub OpenMailSlots()
        ' Only the in slot is created here; the out slot is opened later by CheckMailSlot.
        mInMailSlot = New CMailSlot(MAILSLOTINNAME)
        mInMailSlot.Create()
    End Sub

    Private Sub CloseMailSlots()
        mInMailSlot.Close()
        ' Closed under the lock because the reader thread may be sending to the out slot at the
        ' same moment.
        SyncLock mOutMailSlotLock
            If Not mOutMailSlot Is Nothing Then
                mOutMailSlot.Close()
                mOutMailSlot = Nothing
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Takes one waiting mailslot message, if any, runs it as a console command and brings the form
    ''' to the front. If no out slot is open yet, a carriage return is sent first as a probe, and
    ''' the slot is kept only if that send succeeds, so output is copied only to a client that
    ''' accepts it.
    ''' </summary>
    Private Sub CheckMailSlot()
        'Read from the mail slot. If there is information execute it.
        If Not mInMailSlot Is Nothing Then
            Dim Text As String = mInMailSlot.GetMessage

            If Not Text Is Nothing Then
                SyncLock mOutMailSlotLock
                    If mOutMailSlot Is Nothing Then
                        Dim TempMailSlot As New CMailSlot(MAILSLOTOUTNAME)
                        TempMailSlot.Open()
                        'Send a CR to the client
                        If TempMailSlot.SendMessage(vbCr) Then
                            mOutMailSlot = TempMailSlot
                        Else
                            TempMailSlot.Close()
                        End If
                    End If
                End SyncLock

                ' NoScroll defaults to False, so mailslot commands scroll the log to the bottom.
                ExecuteCommand(Text)
                Me.Activate()
            End If
        End If
    End Sub

    Public Sub ErrorText(ByVal Text As String)
        AppendText(Text, False, Color.Red)
    End Sub

    Public Sub AppendText(ByVal Text As String)
        AppendText(Text, False, Color.Black)
    End Sub

    Public Sub AppendTextBold(ByVal Text As String)
        AppendText(Text, True, Color.Black)
    End Sub

    ''' <summary>
    ''' The left-button test defers output while the user drags a selection. The first call outside
    ''' those states draws the buffered lines in order before its own text, and passing Nothing only
    ''' flushes the buffer.
    ''' </summary>
    Public Sub AppendText(ByVal Text As String, ByVal Bold As Boolean, ByVal Color As Color)
        'Buffer the text while paused, selecting or searching
        If PauseToolStripMenuItem.Checked OrElse (Control.MouseButtons And Windows.Forms.MouseButtons.Left) <> 0 OrElse mSearchActive Then
            If Not Text Is Nothing Then
                mPauseBuffer.Add(New CLogText(Text, Bold, Color))
            End If
        Else
            For Each LogText As CLogText In mPauseBuffer
                DrawText(LogText.Text, LogText.Bold, LogText.Color)
            Next
            ' Cleared only after drawing, so the buffered lines come before the new text.
            mPauseBuffer.Clear()

            If Not Text Is Nothing Then
                DrawText(Text, Bold, Color)
            End If
        End If
    End Sub

#End Region

End Class
