' Runs a separate console program as a subprocess and hosts it in a form with a command box, menus
' and a status bar. The constructor builds the helper objects before the designer layout and
' points the subprocess at a program beside this assembly. Load reads this program's command line
' and picks a mode: scope mode ("-hlocalhost"), a com port ("-c"), or a socket ("-h" with "-p").
' It then starts the subprocess, wires the command menu, opens mailslots and queues focus to the
' command box. FormClosing undoes this in order: it stops the log, closes the mailslots, aborts
' the reader thread, kills and waits for the subprocess, then saves registry settings.
#Region "Imports directives"
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports EllaNex.Utilities
Imports EllaNex.Utilities.Keyboard
Imports EllaNex.Serial
Imports EllaNex.Messages
Imports EllaNex.Messages.FromGateway
Imports EllaNex.Messages.ToGateway

#End Region

Partial Public Class CCommandConsoleForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents SearchPreviousToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SearchCountToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SearchNextToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SearchLastToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SearchCancelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindNextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindPreviousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchSplitter As System.Windows.Forms.Splitter
    Friend WithEvents SearchListBox As System.Windows.Forms.ListBox
    Friend WithEvents SummaryToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LogToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StopLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutoCompleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimulateGPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimulateGPSRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GpsRate5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GpsRate10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GpsRate30ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GpsRate60ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GpsRate0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GpsRate2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhatsThisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetholidayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetholidayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetkeyvalueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetkeyvalueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PollToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

#Region "Member Variables"

    ''' <summary>
    ''' Command entry box, which Load inserts at index 1 of the Command toolstrip.
    ''' </summary>
    Private WithEvents mCommandToolStripTextBox As CommandToolStripTextBoxControl
    ''' <summary>
    ''' Owned by this form, and placed 50 pixels right of and below it when Load runs.
    ''' </summary>
    Private WithEvents mSimulateGpsForm As CSimulateGpsForm
#End Region

#Region "Initialisation - CCommandConsoleForm_Load, CCommandConsoleForm_FormClosing"

    Public Sub New()
        ' The command box, GPS form and lists exist before InitializeComponent, whose layout of
        ' the command toolstrip already sizes the command box.
        mCommandToolStripTextBox = New CommandToolStripTextBoxControl
        mSimulateGpsForm = New CSimulateGpsForm
        mPauseBuffer = New List(Of CLogText)
        mSearchIndices = New List(Of Integer)
        InitializeComponent()
        ' The console program lies beside this program, whatever the working directory.
        ConsoleProcess.StartInfo.FileName = Path.Combine(Path.GetDirectoryName(GetType(CCommandConsoleForm).Assembly.Location), ConsoleProcess.StartInfo.FileName)
    End Sub

    Private Sub CCommandConsoleForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialise some of the controls
        mSimulateGpsForm.Owner = Me
        ' The form's position at Load time is used, so a form at (100, 200) puts the GPS form at
        ' (150, 250).
        mSimulateGpsForm.Location = New Point(Location.X + 50, Location.Y + 50)
        SearchToolStrip.Visible = False
        SearchListBox.Visible = False
        SearchSplitter.Visible = False

        ' Add the command textbox to "Command" toolstrip
        CommandToolStrip.Items.Insert(1, mCommandToolStripTextBox)

        ' Load Registry values
        LoadRegistrySettings()

        ' Start the console
        Dim CommandLineArgs As String
        ' Command() returns the arguments as one string without the program name, or an empty
        ' string when none were given.
        CommandLineArgs = Command()

        ' This is a plain substring test, so the token may sit anywhere, and any longer token that
        ' begins with it also counts.
        mConnectedViaScope = (CommandLineArgs.IndexOf("-hlocalhost") <> -1)
        ' In scope mode the connection and GPS simulation menus are disabled, and the command line
        ' goes to the subprocess unchanged.
        If mConnectedViaScope = True Then
            ConnectToolStripMenuItem.Enabled = False
            DisconnectToolStripMenuItem.Enabled = False
            SimulateGPSToolStripMenuItem.Enabled = False
            SimulateGPSRateToolStripMenuItem.Enabled = False
            ConnectToolStripStatusLabel.Text = "Connected thru Scope"
        Else
            ' Defaults replace the arguments only when there are none at all; arguments lacking
            ' both -c and -h/-p leave the status at "com 0".
            If CommandLineArgs.Length = 0 Then CommandLineArgs = GetDefaultArgs()
            ' This is the status shown unless the checks below find a port or host.
            UpdateStatusBar("com 0")

            Dim Argument As String
            ' -c wins over -h/-p, so "-c3 -hhost -p5000" shows "com 3".
            Argument = GetArg(CommandLineArgs, "-c")
            If Argument IsNot Nothing Then
                UpdateStatusBar(String.Format("com {0}", Argument))
            Else
                Dim Hostname As String
                Dim ServicePort As String
                Hostname = GetArg(CommandLineArgs, "-h")
                ServicePort = GetArg(CommandLineArgs, "-p")

                ' Both values are needed; "-hhost" alone leaves "com 0" showing.
                If (Hostname IsNot Nothing) AndAlso (ServicePort IsNot Nothing) Then
                    UpdateStatusBar(String.Format("socket {0} {1}", Hostname, ServicePort))
                End If
            End If
        End If

        ' On failure the form closes and the handler returns, so menu wiring, mailslots and focus
        ' are skipped; FormClosing still runs, and its Try ignores whatever that teardown throws.
        If DmrConsoleStart(CommandLineArgs) = False Then
            MessageBox.Show("Failed to start subprocess ""EllaNex.Console.exe""", _
                            APPNAME, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' Each second-level item under the Command menu gets CommandMenuItem_Click. The loop
        ' variables are typed ToolStripMenuItem, so every item at both levels must be one.
        For Each MenuItem As ToolStripMenuItem In CommandToolStripMenuItem.DropDownItems
            For Each SubItem As ToolStripMenuItem In MenuItem.DropDownItems
                AddHandler SubItem.Click, AddressOf CommandMenuItem_Click
            Next
        Next

        OpenMailSlots()

        ' The help menu item is hidden when no path comes back or the file does not exist.
        Dim HelpDocumentation As String = GetDocumentationPath()
        If HelpDocumentation Is Nothing OrElse Not File.Exists(HelpDocumentation) Then
            HelpDocumentationToolStripMenuItem.Visible = False
        End If

        ' BeginInvoke queues FocusCommand on the message loop, so it runs after Load has returned.
        Me.BeginInvoke(New NoArgInvoker(AddressOf FocusCommand))
    End Sub
    ''' <summary>
    ''' Splits on whitespace and returns the rest of the first token that starts with Prefix. With
    ''' "-hhost -p5000", prefix "-h" gives "host". It returns Nothing when no token matches, and an
    ''' empty string for a bare "-c".
    ''' </summary>
    Private Function GetArg(ByVal ArgString As String, ByVal Prefix As String) As String
        Dim Args() As String = ArgString.Split()
        For Each CurrentArg As String In Args
            If CurrentArg.StartsWith(Prefix) Then
                Return CurrentArg.Substring(Prefix.Length)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Every step sits in one Try, so an exception in any step skips all later ones, including
    ''' saving the registry settings.
    ''' </summary>
    Private Sub CCommandConsoleForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Try
            ' This is set before the subprocess is killed below.
            mSuppressExitWarning = True
            StopLog()

            ' shutdown the mailslots
            CloseMailSlots()

            ' kill the thread that reads from the console
            mReadThread.Abort()

            ' kill the console 
            ConsoleProcess.Kill()
            ' Kill only requests termination; this waits until the process has actually exited.
            ConsoleProcess.WaitForExit()

            ' save our registry settings
            SaveRegistrySettings()
        Catch ex As Exception
            ' ignore errors
        End Try

    End Sub

#End Region

End Class
