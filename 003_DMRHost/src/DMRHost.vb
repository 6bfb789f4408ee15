' Hosts a console subprocess in a Windows Forms window, keeping per-user settings in the registry
' and building the subprocess's command-line arguments from them. Menu handlers and the incoming
' mail slot send text commands to the subprocess's standard input through ExecuteCommand, which
' drops them until DmrConsoleStart has set the input writer. A background thread reads each output
' line, relays it to the outgoing mail slot when one is open, and marshals it to the UI thread.
' There LogOutput picks a colour and weight, and AppendText either buffers the line or draws it
' into the rich text box and the optional log file. mOutMailSlotLock guards mOutMailSlot, which
' the read thread and the UI thread both use.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports EllaNex.Utilities

Partial Public Class DMRHost
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores window, view and menu state from the per-user key, with a default for each missing
    ''' value. It also attaches the click handlers of the auto-delete, GPS-rate and timestamp
    ''' drop-down items as it walks them. Because of that it must run only once: a second call would
    ''' add a second handler to every item, and each click would then run twice.
    ''' </summary>
    Private Sub LoadRegistrySettings()
        Dim Key As RegistryKey
        Dim Size As Size
        Dim Font As String
        Dim WordWrap As Boolean
        Dim Filename As String
        Dim Path As String
        Dim InstallRegKey As RegistryKey
        Dim InstallPath As String

        ' CreateSubKey opens the key or creates it, so on a first run every GetValue below returns
        ' its default instead of failing on a Nothing key.
        Key = Registry.CurrentUser.CreateSubKey(REGKEY)

        ' Get window size
        Size = New Size(CInt(Key.GetValue("Width", Drawing.Size.Empty.Width)), CInt(Key.GetValue("Height", Drawing.Size.Empty.Height)))
        ' Both values default to 0, which equals Size.Empty, so the designer size is kept. A
        ' stored width of 800 with no height gives (800, 0), which is not Empty and is applied.
        If Not Size.Equals(Drawing.Size.Empty) Then
            Me.Size = Size
        End If

        ' Get font
        Font = CStr(Key.GetValue("Font", String.Empty))
        If Font.Length > 0 Then
            ' The string is in the TypeConverter format that FontToolStripMenuItem_Click writes. A
            ' string that cannot be parsed is ignored and the current font is kept.
            Try
                Dim Converter As TypeConverter = TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
                Me.LogTextBox.Font = CType(Converter.ConvertFromString(Font), System.Drawing.Font)
            Catch ex As Exception
            End Try
        End If

        ' Get word wrap
        WordWrap = CBool(Key.GetValue("WordWrap", False))
        WordWrapToolStripMenuItem.Checked = WordWrap
        Me.LogTextBox.WordWrap = WordWrap

        ' Get auto delete
        mAutoDeleteLines = CInt(Key.GetValue("AutoDelete", 0))
        ' An item is checked only when its Tag equals the stored line count. If no Tag matches, no
        ' item is checked, but mAutoDeleteLines still holds the stored value. The default 0 makes
        ' DrawText skip deletion.
        For Each item As ToolStripMenuItem In AutoDeleteToolStripMenuItem.DropDownItems
            If CInt(item.Tag) = mAutoDeleteLines Then
                item.Checked = True
            End If
            AddHandler item.Click, AddressOf AutoDeleteToolStripMenuItem_Click
        Next

        ' Get GPS rate
        mGpsRate = CInt(Key.GetValue("GpsRate", 5))
        For Each item As ToolStripMenuItem In SimulateGPSRateToolStripMenuItem.DropDownItems
            If CInt(item.Tag) = mGpsRate Then
                item.Checked = True
            End If
            AddHandler item.Click, AddressOf GPSRateToolStripMenuItem_Click
        Next

        ' Get current path
        Path = CStr(Key.GetValue("CurrentPath", String.Empty))
        ' The working folder is chosen in this order: the saved CurrentPath, then a Firmware
        ' folder under the machine-wide install directory, then the process's current directory
        ' when the result is empty or does not exist.
        If Path.Length = 0 Then
            ' Path not defined so get default from installation path
            InstallRegKey = Registry.LocalMachine.OpenSubKey(INSTALLKEY)
            If Not InstallRegKey Is Nothing Then
                InstallPath = CStr(InstallRegKey.GetValue("Install Directory", String.Empty))
                InstallRegKey.Close()
                If InstallPath.Length > 0 Then
                    Path = System.IO.Path.Combine(InstallPath, "Firmware")
                End If
            End If
        End If
        If Path.Length = 0 OrElse Not Directory.Exists(Path) Then
            ' Reg path is empty or invalid
            Path = Environment.CurrentDirectory
        End If
        ' The same folder seeds the browse dialog and the subprocess's working directory. This
        ' must happen before DmrConsoleStart calls Start to take effect for the subprocess.
        DirectoryFolderBrowserDialog.SelectedPath = Path
        ConsoleProcess.StartInfo.WorkingDirectory = Path

        ' Get script path
        Path = CStr(Key.GetValue("ScriptPath", String.Empty))
        ' ScriptPath holds a folder, because OpenScriptToolStripMenuItem_Click saves only
        ' GetDirectoryName of the chosen script. Putting it in FileName makes the dialog open
        ' there.
        If Path.Length > 0 AndAlso Directory.Exists(Path) Then
            ScriptOpenFileDialog.FileName = Path
        End If

        ' Get timestamp
        Dim timestamp As Integer = CInt(Key.GetValue("Timestamp", 4))
        For Each item As ToolStripMenuItem In TimestampToolStripMenuItem.DropDownItems
            If CInt(item.Tag) = timestamp Then
                item.Checked = True
            End If
            AddHandler item.Click, AddressOf TimestampToolStripMenuItem_Click
        Next

        ' Get log path
        Filename = CStr(Key.GetValue("LogFile", String.Empty))
        ' A remembered log file is kept only if it still exists. It then becomes the default name
        ' offered by the start-log dialog.
        If Filename.Length > 0 AndAlso File.Exists(Filename) Then
            mLogFilename = Filename
        End If

        ' Get auto complete
        Dim autocomplete As Boolean = CBool(Key.GetValue("AutoComplete", True))
        ' Defaults to True when never saved.
        AutoCompleteToolStripMenuItem.Checked = autocomplete
        mCommandToolStripTextBox.AutoComplete = autocomplete

        Key.Close()
    End Sub

    ''' <summary>
    ''' Only window size and log filename are written here. The other settings are saved by their
    ''' own menu handlers at the moment they change.
    ''' </summary>
    Private Sub SaveRegistrySettings()
        Dim Key As RegistryKey

        Key = Registry.CurrentUser.CreateSubKey(REGKEY)

        ' Set window size
        If WindowState = FormWindowState.Normal Then
            ' Saving only in the Normal state means a maximised or minimised size never becomes
            ' the restored size.
            Key.SetValue("Width", Me.Size.Width)
            Key.SetValue("Height", Me.Size.Height)
        End If
        If mLogFilename IsNot Nothing Then
            Key.SetValue("LogFile", mLogFilename)
        End If

        Key.Close()
    End Sub

    ''' <summary>
    ''' Plain concatenation rather than Path.Combine is used, so any separator must come from
    ''' HELPDOCPATH itself. Nothing is returned when the key or the value is missing, and the caller
    ''' then opens nothing.
    ''' </summary>
    Private Function GetDocumentationPath() As String
        Dim installRegKey As RegistryKey

        installRegKey = Registry.LocalMachine.OpenSubKey(INSTALLKEY)
        If installRegKey IsNot Nothing Then
            Dim installPath As String

            installPath = CStr(installRegKey.GetValue("Install Directory", String.Empty))
            installRegKey.Close()
            If installPath.Length > 0 Then
                Return installPath & HELPDOCPATH
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills all six ByRef arguments from the per-user key. Defaults are port 1, baud 9600, empty
    ''' host, TCP port 0, Remote False and Connect True.
    ''' </summary>
    Private Sub GetRegistrySettings(ByRef Connect As Boolean, _
                                    ByRef Remote As Boolean, _
                                    ByRef PortNumber As Integer, _
                                    ByRef Baud As Integer, _
                                    ByRef Host As String, _
                                    ByRef TcpPort As Integer)
        Dim Key As RegistryKey
        Dim Port As String
        Dim BaudString As String
        Dim TcpPortString As String

        Key = Registry.CurrentUser.CreateSubKey(REGKEY)

        ' Get Port from registry
        Port = Key.GetValue("Port", String.Empty).ToString
        ' "COM3" gives 3. An empty value becomes "COM1" and gives 1, and a value not starting with
        ' COM also gives 1. A non-numeric tail such as "COMX" makes CInt throw out of this method.
        If Port.Length = 0 Then
            Port = "COM1"
        End If
        If Port.StartsWith("COM") Then
            PortNumber = CInt(Port.Substring(3))
        Else
            PortNumber = 1
        End If

        ' Get baud from registry
        BaudString = Key.GetValue("Baud", String.Empty).ToString
        ' A stored non-numeric baud string makes CInt throw; only an empty one falls back to 9600.
        If BaudString.Length = 0 Then
            Baud = 9600
        Else
            Baud = CInt(BaudString)
        End If

        ' Get Host from registry
        Host = Key.GetValue("Host", String.Empty).ToString

        ' Get TcpPort from registry
        TcpPortString = Key.GetValue("TcpPort", String.Empty).ToString
        ' An empty value gives 0, and a non-numeric one throws from CInt.
        If TcpPortString.Length = 0 Then
            TcpPort = 0
        Else
            TcpPort = CInt(TcpPortString)
        End If

        ' Get Remote from registry
        Remote = CBool(Key.GetValue("Remote", False))

        ' Get Connect from registry
        Connect = CBool(Key.GetValue("Connect", True))

        Key.Close()
    End Sub

    ''' <summary>
    ''' Builds the start-up arguments for the subprocess. For example, Connect with port 3, baud
    ''' 9600 and timestamp 4 gives "-c3 -b9600 -t4". Remote with host h and port 5000 gives "-hh
    ''' -p5000 -t4". Not connecting gives "-c0 -t4".
    ''' </summary>
    Private Function GetDefaultArgs() As String
        Dim Args As String
        Dim Baud As Integer
        Dim Connect As Boolean
        Dim Host As String = Nothing
        Dim PortNumber As Integer
        Dim Remote As Boolean
        Dim TcpPort As Integer

        GetRegistrySettings(Connect, Remote, PortNumber, Baud, Host, TcpPort)
        If Connect Then
            If Remote Then
                Args = String.Format("-h{0} -p{1}", Host, TcpPort)
            Else
                Args = String.Format("-c{0} -b{1}", PortNumber, Baud)
            End If
        Else
            Args = "-c0"
        End If

        ' The timestamp is read separately because GetRegistrySettings does not return it. The
        ' default 4 matches the one used by LoadRegistrySettings.
        Dim Key As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        Dim timestamp As Integer = CInt(Key.GetValue("Timestamp", 4))
        Key.Close()
        Args += String.Format(" -t{0}", timestamp)

        Return Args
    End Function

    ''' <summary>
    ''' Sends a connect command built from the saved settings, ignoring the Connect flag.
    ''' UpdateStatusBar then parses the same command text to set the status label.
    ''' </summary>
    Private Sub SendConnect()
        Dim Connect As Boolean, Host As String = Nothing, PortNumber As Integer, TcpPort As Integer, Remote As Boolean
        Dim Baud As Integer

        GetRegistrySettings(Connect, Remote, PortNumber, Baud, Host, TcpPort)
        If Remote Then
            ExecuteCommand(String.Format("socket {0} {1}", Host, TcpPort))
        Else
            ' Only show baud rate if non-default
            If Baud = 9600 Then
                ' Port 2 at 9600 sends "com 2". Port 2 at 115200 sends "com 2 115200".
                ExecuteCommand(String.Format("com {0}", PortNumber))
            Else
                ExecuteCommand(String.Format("com {0} {1}", PortNumber, Baud))
            End If
        End If
    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        SendConnect()
    End Sub

    Private Sub ConnectToToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Connects only when the dialog returns OK. SendConnect reads the registry afresh each
        ' time it is called.
        If [ConnectForm].ShowDialog(Me) = DialogResult.OK Then
            SendConnect()
        End If
    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click
        ' "com 0" makes UpdateStatusBar show Disconnected. NoScroll leaves the view where the user
        ' put it.
        ExecuteCommand("com 0", True)
    End Sub

    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        ' AppendText reads this check state. While it is checked, new lines go to mPauseBuffer.
        ' Unchecking does not flush the buffer by itself; the buffered lines appear together with
        ' the next line appended.
        PauseToolStripMenuItem.Checked = Not PauseToolStripMenuItem.Checked
    End Sub

    Private Sub OpenScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptRunToolStripMenuItem.Click
        If ScriptOpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim Filename As String
            Dim ShortPath As String
            Dim Key As RegistryKey

            Filename = ScriptOpenFileDialog.FileName
            ShortPath = CMailSlot.GetShortPath(Filename)
            ExecuteCommand(String.Format("fopen {0}", ShortPath))
            Key = Registry.CurrentUser.CreateSubKey(REGKEY)
            ' Only the folder is stored, so the dialog reopens in it next time; the file name
            ' itself is not kept.
            Key.SetValue("ScriptPath", Path.GetDirectoryName(Filename))
            Key.Close()
        End If
    End Sub

    Private Sub StopScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptStopToolStripMenuItem.Click
        ExecuteCommand(String.Format("fclose 0"))
    End Sub

    ''' <summary>
    ''' Opens a log file and switches DrawText's output to it. The file is created before the old
    ''' log is closed, so a failure here leaves the previous log still running.
    ''' </summary>
    Private Sub StartLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartLogToolStripMenuItem.Click
        Dim Form As New CStartLogForm
        Form.LogFilename = mLogFilename
        If Form.ShowDialog = DialogResult.OK Then
            Dim FileStream As FileStream = Nothing

            Try
                ' Create file here as may not give user chance to browse for file
                FileStream = New FileStream(Form.LogFilename, Form.LogFileMode)

                ' Save current content
                If Form.SaveHistory Then
                    ' When history is saved, the current box text is written first. Every line
                    ' drawn afterwards is appended after it by the new writer.
                    LogTextBox.SaveFile(FileStream, RichTextBoxStreamType.PlainText)
                End If

            Catch Ex As Exception
                If FileStream IsNot Nothing Then
                    FileStream.Close()
                End If
                MessageBox.Show(String.Concat("Failed to save to file." & vbCr & vbCr & "Error: ", Ex.Message), "Open Log", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' Close previous log
            If mLogWriter IsNot Nothing Then
                ' Replaces any open log without going through StopLog. The menu and label are
                ' updated below either way.
                mLogWriter.Close()
                mLogWriter = Nothing
            End If

            ' Opening new log
            mLogWriter = New StreamWriter(FileStream)
            ' The StreamWriter wraps the FileStream opened above, so closing the writer later also
            ' closes the file.
            mLogFilename = Form.LogFilename

            ' Write to status bar
            LogToolStripStatusLabel.Text = String.Format("Logging to {0}", Path.GetFileName(mLogFilename))
            LogToolStripStatusLabel.Visible = True
            StartLogToolStripMenuItem.Enabled = False
            StopLogToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub StopLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StopLog()
    End Sub

    ''' <summary>
    ''' Closes any open log and resets the menu items and label. When no log is open, only the menu
    ''' and label change.
    ''' </summary>
    Private Sub StopLog()
        ' Close previous log
        If mLogWriter IsNot Nothing Then
            mLogWriter.Close()
            mLogWriter = Nothing
        End If

        ' Remove from status bar
        StartLogToolStripMenuItem.Enabled = True
        StopLogToolStripMenuItem.Enabled = False
        LogToolStripStatusLabel.Text = String.Empty
        LogToolStripStatusLabel.Visible = False
    End Sub

    Private Sub CurrentDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptCurrentDirectoryToolStripMenuItem.Click
        If DirectoryFolderBrowserDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim Path As String
            Dim ShortPath As String
            Dim Key As RegistryKey

            Path = DirectoryFolderBrowserDialog.SelectedPath
            ShortPath = CMailSlot.GetShortPath(Path)
            ' The full path, not the shortened one, is saved so the next start can test it with
            ' Directory.Exists.
            ExecuteCommand(String.Format("cd {0}", ShortPath))
            Key = Registry.CurrentUser.CreateSubKey(REGKEY)
            Key.SetValue("CurrentPath", Path)
            Key.Close()
        End If
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        ' RichTextBox refuses edits while ReadOnly is set, so the flag is cleared just long enough
        ' to cut, then set again. The delete handlers below follow the same pattern.
        LogTextBox.ReadOnly = False
        LogTextBox.Cut()
        LogTextBox.ReadOnly = True
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        LogTextBox.Copy()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        LogTextBox.ReadOnly = False
        LogTextBox.SelectedText = String.Empty
        LogTextBox.ReadOnly = True
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SearchToolStripComboBox.Focus()
        ' Only a selection of 1 to 79 characters is copied into the search box, with the caret
        ' placed after it. An empty or longer selection leaves the box text as it is.
        If LogTextBox.SelectionLength > 0 AndAlso LogTextBox.SelectionLength < 80 Then
            SearchToolStripComboBox.Text = LogTextBox.SelectedText
            SearchToolStripComboBox.SelectionStart = LogTextBox.SelectionLength
        End If
    End Sub

    Private Sub FindNextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Moves to the next match and wraps around. With 3 matches, index 2 goes back to 0; with
        ' no matches it beeps.
        If mSearchIndices.Count = 0 Then
            Beep()
        ElseIf mSearchCurrentIndex < mSearchIndices.Count - 1 Then
            SelectSearchIndex(mSearchCurrentIndex + 1)
        Else
            SelectSearchIndex(0)
        End If
    End Sub

    Private Sub FindPreviousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Moves to the previous match and wraps around. Index 0 goes to the last match, Count - 1.
        If mSearchIndices.Count = 0 Then
            Beep()
        ElseIf mSearchCurrentIndex > 0 Then
            SelectSearchIndex(mSearchCurrentIndex - 1)
        Else
            SelectSearchIndex(mSearchIndices.Count - 1)
        End If
    End Sub

    Private Sub ClearFindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SearchCancel()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        LogTextBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Selects everything, then clears it under the same ReadOnly toggle as Cut.
    ''' </summary>
    Private Sub DeleteAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LogTextBox.SelectAll()
        LogTextBox.ReadOnly = False
        LogTextBox.SelectedText = String.Empty
        LogTextBox.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Each item's Tag is its line limit. The clicked item becomes the only checked one, and the
    ''' new limit takes effect at the next DrawText call.
    ''' </summary>
    Private Sub AutoDeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim Key As RegistryKey

        mAutoDeleteLines = CInt(Item.Tag)

        ' Set check mark next to selected item
        For Each Item In AutoDeleteToolStripMenuItem.DropDownItems
            ' The loop variable reuses Item, so each drop-down entry is compared with the sender
            ' by reference.
            Item.Checked = Item Is sender
        Next

        Key = Registry.CurrentUser.CreateSubKey(REGKEY)
        Key.SetValue("AutoDelete", mAutoDeleteLines)
        Key.Close()
    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.Click
        Dim Key As RegistryKey

        WordWrapToolStripMenuItem.Checked = Not WordWrapToolStripMenuItem.Checked
        LogTextBox.WordWrap = WordWrapToolStripMenuItem.Checked

        Key = Registry.CurrentUser.CreateSubKey(REGKEY)
        Key.SetValue("WordWrap", WordWrapToolStripMenuItem.Checked)
        Key.Close()
    End Sub

    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem.Click
        Dim Key As RegistryKey
        Dim Font As String

        ' The dialog opens on the current font. The chosen font is saved with the same converter
        ' that LoadRegistrySettings uses to parse it back.
        FontDialog1.Font = LogTextBox.Font
        If FontDialog1.ShowDialog = DialogResult.OK Then
            LogTextBox.Font = FontDialog1.Font

            ' Save font preference
            Dim converter As TypeConverter = TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
            Font = converter.ConvertToString(FontDialog1.Font)
            Key = Registry.CurrentUser.CreateSubKey(REGKEY)
            Key.SetValue("Font", Font)
            Key.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sends the new timestamp setting to the running subprocess at once. It also saves it, so the
    ''' next start passes it as -t through GetDefaultArgs.
    ''' </summary>
    Private Sub TimestampToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim Timestamp As Integer = CInt(Item.Tag)

        ' Set check mark next to selected item
        For Each Item In TimestampToolStripMenuItem.DropDownItems
            Item.Checked = Item Is sender
        Next

        ' Execute command
        ExecuteCommand(String.Format("timestamp {0}", Timestamp))

        ' Save time stamp in registry
        Dim Key As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        Key.SetValue("Timestamp", Timestamp)
        Key.Close()
    End Sub

    Private Sub ShowRawToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewRawToolStripMenuItem.Click
        ViewRawToolStripMenuItem.Checked = Not ViewRawToolStripMenuItem.Checked
        ' The check state is flipped first, then one of two fixed display commands is sent
        ' according to the new state.
        If ViewRawToolStripMenuItem.Checked Then
            ExecuteCommand("dispmap 1f")
        Else
            ExecuteCommand("dispmap 3")
        End If
    End Sub

    Private Sub AutoCompleteCommandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AutoCompleteToolStripMenuItem.Checked = Not AutoCompleteToolStripMenuItem.Checked
        mCommandToolStripTextBox.AutoComplete = AutoCompleteToolStripMenuItem.Checked

        ' Save auto complete preference
        Dim Key As RegistryKey = Registry.CurrentUser.CreateSubKey(REGKEY)
        Key.SetValue("AutoComplete", AutoCompleteToolStripMenuItem.Checked)
        Key.Close()
    End Sub

    Private Sub SimulateGPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The check state is read here but not changed, so showing or hiding follows whatever
        ' state the item has at the moment of the click.
        If Not SimulateGPSToolStripMenuItem.Checked Then
            mSimulateGps.Show()
        Else
            mSimulateGps.Hide()
        End If
    End Sub

    Private Sub DocumentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Path As String

        Try
            ' Any exception from launching the document is shown in a message box. A Nothing path
            ' means nothing is launched and no message appears.
            Path = GetDocumentationPath()
            If Path IsNot Nothing Then
                ShellExecute.ShellExecute(Path)
            End If

        Catch ex As Exception
            MsgBox("Documentation view failed." & vbCr & vbCr & ex.Message, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), APPNAME)
        End Try

    End Sub

    Private Sub AboutDMRConsoleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutDMRConsoleToolStripMenuItem.Click
        EllaNex.Utilities.About.Show(Me, Assembly.GetExecutingAssembly)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the subprocess with the given arguments and takes its redirected output and input
    ''' streams. It then starts the reader thread as a background thread, so that thread does not
    ''' keep the application alive. Any exception returns False and leaves the stream fields
    ''' unchanged, so ExecuteCommand keeps dropping commands.
    ''' </summary>
    Private Function DmrConsoleStart(ByVal Args As String) As Boolean
        Try
            ' Start DMR Console with args
            ConsoleProcess.StartInfo.Arguments = Args
            ConsoleProcess.Start()
            mStreamReader = ConsoleProcess.StandardOutput
            mStreamWriter = ConsoleProcess.StandardInput
            mReadThread = New Thread(AddressOf ReadThread)
            mReadThread.Name = "ConsoleRead"
            mReadThread.IsBackground = True
            mReadThread.Start()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ConsoleProcess_Exited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsoleProcess.Exited
        ' mSuppressExitWarning skips all handling. Exit code 0 closes the form. Any other code
        ' asks the user: Yes restarts the application, No closes the form, and Cancel keeps the
        ' form open with a red error line.
        If Not mSuppressExitWarning Then
            If ConsoleProcess.ExitCode = 0 Then
                Me.Close()
            Else
                Select Case MessageBox.Show("The subprocess ""EllaNex.Console.exe"" unexpectedly died." & vbCr & vbCr & "Restart DMR Host?", APPNAME, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error)
                    Case Windows.Forms.DialogResult.Yes
                        Application.Restart()

                    Case Windows.Forms.DialogResult.No
                        Me.Close()

                    Case Windows.Forms.DialogResult.Cancel
                        ErrorText("Subprocess ""EllaNex.Console.exe"" died. Please restart DMR Host.")

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Guards mOutMailSlot, which ReadThread, CheckMailSlot and CloseMailSlots each read, replace
    ''' or close.
    ''' </summary>
    Private ReadOnly mOutMailSlotLock As New Object

    ''' <summary>
    ''' Runs on the background thread until ReadLine returns Nothing at the end of the output
    ''' stream. Each line is relayed to the mail slot first and then logged. Invoke blocks this
    ''' thread until the UI has drawn the line, so reading keeps pace with the UI.
    ''' </summary>
    Private Sub ReadThread()
        Dim Output As String

        Do
            Output = mStreamReader.ReadLine()
            If Output Is Nothing Then Exit Do

            SyncLock mOutMailSlotLock
                If mOutMailSlot IsNot Nothing Then
                    ' A failed send closes and clears the slot, so the next message in
                    ' CheckMailSlot opens a new one.
                    If Not mOutMailSlot.SendMessage(Output) Then
                        mOutMailSlot.Close()
                        mOutMailSlot = Nothing
                    End If
                End If
            End SyncLock

            LogOutputThreadSafe(Output)
        Loop
    End Sub

    Private Sub LogOutputThreadSafe(ByVal Text As String)
        ' Invoke runs this same method again on the UI thread, where InvokeRequired is False, so
        ' LogOutput only ever runs on the UI thread.
        If Me.InvokeRequired Then
            Dim LogOutputCallback As New StringInvoker(AddressOf LogOutputThreadSafe)
            Me.Invoke(LogOutputCallback, New Object() {Text})
        Else
            LogOutput(Text)
        End If
    End Sub

    Private Sub LogOutput(ByVal Text As String)
        ' The ">>" test must come before ">" because every ">>" line also starts with ">". For
        ' example, ">> x" is black bold, "> ok" is green bold, "rx: 01" is dark grey regular, and
        ' a line containing subj=Error is red.
        If Text.StartsWith(">>") Then
            AppendTextBold(Text)
        ElseIf Text.StartsWith(">") Then
            AppendText(Text, True, Color.Green)
        ElseIf Text.StartsWith("rx: ") OrElse _
                Text.StartsWith("tx: ") OrElse _
                Text.StartsWith("TX(air):") Then
            AppendText(Text, False, Color.DarkGray)
        ElseIf Text.Contains("subj=Error") Then
            ErrorText(Text)
        Else
            AppendText(Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes one command line to the subprocess's input without waiting for a reply; any response
    ''' arrives later through ReadThread. The status label is updated from the command text before
    ''' it is sent.
    ''' </summary>
    Private Sub ExecuteCommand(ByVal Command As String, Optional ByVal NoScroll As Boolean = False)
        If mStreamWriter IsNot Nothing Then
            UpdateStatusBar(Command)
            If Not NoScroll Then
                ScrollToBottom()
            End If
            mStreamWriter.WriteLine(Command)
        End If
    End Sub

    Private Sub UpdateStatusBar(ByVal Command As String)
        Dim Split As String()
        Dim Port As Integer

        ' Split with no arguments splits on whitespace. "com 3" shows Connected to COM3, "com 0"
        ' shows Disconnected, and "socket h 5000" shows Connected to h:5000. A bare "com" or a
        ' double space makes Split(1) missing or empty, so the Catch clears the label. Other
        ' commands leave the label unchanged.
        Split = Command.Split()
        Try
            Select Case Split(0)
                Case "com"
                    Port = Integer.Parse(Split(1))
                    If Port = 0 Then
                        ConnectToolStripStatusLabel.Text = "Disconnected"
                    Else
                        ConnectToolStripStatusLabel.Text = String.Format("Connected to COM{0}", Port)
                    End If

                Case "socket"
                    ConnectToolStripStatusLabel.Text = String.Format("Connected to {0}:{1}", Split(1), Split(2))
            End Select

        Catch ex As Exception
            ConnectToolStripStatusLabel.Text = String.Empty
        End Try
    End Sub

    Private Sub OpenMailSlots()
        ' Create incoming mail slot
        mInMailSlot = New CMailSlot(MAILSLOTINNAME)
        ' Only the incoming slot is created here. The outgoing slot is opened later by
        ' CheckMailSlot, when the first message arrives.
        mInMailSlot.Create()
    End Sub

    Private Sub CloseMailSlots()
        ' Close incoming mail slot
        mInMailSlot.Close()

        ' Close outgoing mail slot
        SyncLock mOutMailSlotLock
            ' This slot is closed under the lock because ReadThread may be sending on it. The
            ' incoming slot above is assumed to exist, since Close on Nothing would throw.
            If mOutMailSlot IsNot Nothing Then
                mOutMailSlot.Close()
                mOutMailSlot = Nothing
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Reads at most one message per call and does nothing when no slot exists or no message is
    ''' waiting.
    ''' </summary>
    Private Sub CheckMailSlot()
        Dim Message As String

        If mInMailSlot Is Nothing Then Exit Sub

        ' Read command from incoming mail slot
        Message = mInMailSlot.GetMessage()
        ' The first message opens the outgoing slot. The slot is kept only if the first send
        ' succeeds, and a slot that fails is closed at once.
        If Message IsNot Nothing Then
            SyncLock mOutMailSlotLock
                If mOutMailSlot Is Nothing Then
                    ' Open outgoing mail slot
                    Dim OutMailSlot As New CMailSlot(MAILSLOTOUTNAME)
                    OutMailSlot.Open()

                    ' Request flush
                    If OutMailSlot.SendMessage(vbCr) Then
                        mOutMailSlot = OutMailSlot
                    Else
                        OutMailSlot.Close()
                    End If
                End If
            End SyncLock

            ' Execute command and bring app to the front
            ExecuteCommand(Message)
            ' The message is run as an ordinary command, so it also updates the status bar and
            ' scrolls to the bottom.
            Me.Activate()
        End If
    End Sub

    ''' <summary>
    ''' These helpers fix the colour and weight: red regular for errors, black regular for plain
    ''' text and black bold for bold text. All of them go through the buffering rules of the
    ''' AppendText overload below.
    ''' </summary>
    Public Sub ErrorText(ByVal Text As String)
        AppendText(Text, False, Color.Red)
    End Sub

    Public Sub AppendText(ByVal Text As String)
        AppendText(Text, False, Color.Black)
    End Sub

    Public Sub AppendTextBold(ByVal Text As String)
        AppendText(Text, True, Color.Black)
    End Sub

    Public Sub AppendText(ByVal Text As String, ByVal Bold As Boolean, ByVal Color As Color)
        ' Lines are buffered while the log is paused, the left mouse button is held or a search is
        ' active. Once none of these is true, the buffered lines are drawn in arrival order before
        ' the new line. A call with Text Nothing only flushes the buffer.
        If PauseToolStripMenuItem.Checked OrElse _
            (MouseButtons And Windows.Forms.MouseButtons.Left) <> 0 OrElse _
            mSearchActive Then
            ' Paused
            If Text IsNot Nothing Then
                mPauseBuffer.Add(New CLogText(Text, Bold, Color))
            End If
        Else
            ' Not paused
            For Each Item As CLogText In mPauseBuffer
                DrawText(Item.Text, Item.Bold, Item.Color)
            Next
            mPauseBuffer.Clear()

            If Text IsNot Nothing Then
                DrawText(Text, Bold, Color)
            End If
        End If
    End Sub

    Public Sub DrawText(ByVal Text As String, ByVal Bold As Boolean, ByVal Colour As Color)
        ' The regular and bold fonts are built once, from the selection font at the first call,
        ' and reused by every later call.
        Static FontRegular As Font = Nothing
        Static FontBold As Font = Nothing
        Dim CurrentFont As Font

        If mLogWriter IsNot Nothing Then
            ' Each line goes to the log file before the blank-line check, so empty lines reach the
            ' file but are never drawn.
            mLogWriter.WriteLine(Text)
        End If

        If FontRegular Is Nothing Then
            ' Initialise regular and bold fonts
            CurrentFont = LogTextBox.SelectionFont
            FontRegular = New Font(CurrentFont.FontFamily, CurrentFont.Size, FontStyle.Regular)
            FontBold = New Font(CurrentFont.FontFamily, CurrentFont.Size, FontStyle.Bold)
        End If

        ' Strip out blank lines
        If Text IsNot Nothing AndAlso Text.Length > 0 Then
            ' Scrolling works by saving the view position, jumping to the bottom after appending,
            ' then comparing positions. If the bottom lies more than 80 units below the saved
            ' position, the saved view is restored; otherwise the view stays at the bottom. For
            ' example, a view at 1000 with the bottom at 1040 stays at the bottom, while a view at
            ' 200 is put back to 200.
            Dim ScrollPositionBefore As SPoint
            Dim ScrollPositionAfter As SPoint
            Dim SelectionStart As Integer
            Dim SelectionLength As Integer

            ' The user's selection is saved first because appending moves it. It is restored after
            ' any trimming.
            SelectionStart = LogTextBox.SelectionStart
            SelectionLength = LogTextBox.SelectionLength

            ' Get last scroll position
            SendMessagePoint(LogTextBox.Handle, EM_GETSCROLLPOS, 0, ScrollPositionBefore)

            ' Disable re-draw
            SendMessageInt(LogTextBox.Handle, WM_SETREDRAW, 0, 0)

            ' Add text
            LogTextBox.Select(LogTextBox.MaxLength, 0)
            ' The caret is moved to the end of the text, so the colour and font set here apply to
            ' the appended line.
            LogTextBox.SelectionColor = Colour
            If Bold Then
                LogTextBox.SelectionFont = FontBold
            Else
                LogTextBox.SelectionFont = FontRegular
            End If
            LogTextBox.AppendText(Text & vbCr)

            ' Scroll to bottom
            ScrollToBottom()

            ' Get current scroll position
            SendMessagePoint(LogTextBox.Handle, EM_GETSCROLLPOS, 0, ScrollPositionAfter)

            ' Delete lines
            If mAutoDeleteLines > 0 AndAlso SelectionLength = 0 AndAlso _
                mSearchIndices.Count = 0 Then
                ' Trimming runs only when a limit is set, nothing is selected and there are no
                ' search matches, so neither a selection nor saved match positions shift under the
                ' user.
                Dim totalLines As Integer
                Dim deleteLines As Integer
                Dim pos As Integer

                totalLines = LogTextBox.GetLineFromCharIndex(Integer.MaxValue)
                deleteLines = totalLines - mAutoDeleteLines
                If deleteLines > 0 Then
                    pos = LogTextBox.GetFirstCharIndexFromLine(deleteLines)
                    If pos > 0 Then
                        LogTextBox.Select(0, pos)
                        LogTextBox.ReadOnly = False
                        LogTextBox.SelectedText = String.Empty
                        LogTextBox.ReadOnly = True
                    End If
                End If
            End If

            ' Restore selection
            LogTextBox.Select(SelectionStart, SelectionLength)

            ' Check if scroll position changed
            If ScrollPositionAfter.y - ScrollPositionBefore.y > 80 Then
                ' Significant scroll so restore scroll position
                SetScrollPosition(ScrollPositionBefore)
            Else
                ' Negligible scroll change so scroll to bottom
                ScrollToBottom()
            End If

            ' Re-enable re-draw
            SendMessageInt(LogTextBox.Handle, WM_SETREDRAW, 1, 0)
            ' Painting was switched off during the update, so the whole box is invalidated to
            ' repaint it once with the final content.
            LogTextBox.Invalidate(True)
        End If
    End Sub

    Private Sub ScrollToBottom()
        ' Sends WM_VSCROLL with code 7 to the box's window handle. DrawText and ExecuteCommand
        ' rely on it to move the view to the end of the text.
        SendMessageInt(LogTextBox.Handle, WM_VSCROLL, 7, 0)
    End Sub

End Class
