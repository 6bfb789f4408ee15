Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports CommandConsole
Imports EllaNex.Utilities
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test opens the Command Console on fresh settings, with the EllaNex.Console stand-in, and
''' closes it afterwards.
''' </summary>
Public Class CommandConsoleFormTests
    Implements IDisposable

    ''' <summary>
    ''' Both private and public instance members are needed, because the tests reach the form's
    ''' controls, fields, handlers and settings code by reflection.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
    Private ReadOnly Form As CCommandConsoleForm

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree(CCommandConsoleForm.REGKEY, False)
        Form = New CCommandConsoleForm
        Form.Show()
        WaitFor(Function() Log.Contains("(stand-in)"))
    End Sub

    ''' <summary>
    ''' Several tests close the form themselves (Exit, "quit", Form.Close), so Close is only called
    ''' on a form still open, and Dispose follows in every case.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Form.Close()
        Form.Dispose()
    End Sub

    ''' <summary>A control, member or field of the form (or of another object), by name.</summary>
    Private Function M(Of T)(ByVal Name As String, Optional ByVal Owner As Object = Nothing) As T
        ' Owner defaults to the form under test, and a property of that name wins over a field. If
        ' neither exists, GetField gives Nothing and the call fails with NullReferenceException,
        ' which fails the test.
        Owner = If(Owner, Form)
        Dim p As PropertyInfo = Owner.GetType.GetProperty(Name, Flags)
        If p IsNot Nothing Then Return CType(p.GetValue(Owner), T)
        Return CType(Owner.GetType.GetField(Name, Flags).GetValue(Owner), T)
    End Function

    Private Function Run(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        ' Private methods can be called too. Args must match the method's parameters in count and
        ' order, as in Run("ExecuteCommand", Command, False).
        Return Form.GetType.GetMethod(Name, Flags).Invoke(Form, Args)
    End Function

    ''' <summary>The program's setting, read afresh.</summary>
    Private Shared Function Setting(ByVal Name As String) As Object
        ' This reads the registry itself rather than anything the form holds, so it sees only what
        ' the form has already written. OpenSubKey gives Nothing for a missing key, so it must be
        ' used after the form has saved.
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey(CCommandConsoleForm.REGKEY)
            Return Key.GetValue(Name)
        End Using
    End Function

    Private Shared Sub SetSetting(ByVal Name As String, ByVal Value As Object)
        ' CreateSubKey opens the key or makes it. Values written here take effect only where the
        ' form reads the registry afresh, as GetDefaultArgs and Connect do in the tests below.
        Using Key As RegistryKey = Registry.CurrentUser.CreateSubKey(CCommandConsoleForm.REGKEY)
            Key.SetValue(Name, Value)
        End Using
    End Sub

    Private Sub Click(ByVal MenuItem As String)
        ' PerformClick runs the item's Click handlers as a user click would, including handlers
        ' that open modal dialogs. Such calls must be wrapped in WithDialog, or they block.
        M(Of ToolStripItem)(MenuItem).PerformClick()
    End Sub

    Private ReadOnly Property Log As String
        Get
            Return M(Of RichTextBox)("LogTextBox").Text
        End Get
    End Property

    Private Function Status() As String
        Return M(Of ToolStripStatusLabel)("ConnectToolStripStatusLabel").Text
    End Function

    ''' <summary>A key pressed in the command box, as the form passes it on.</summary>
    Private Function Press(ByVal Key As Keys) As Boolean
        Dim Box As ToolStripComboBox = M(Of ToolStripComboBox)("mCommandToolStripTextBox")
        ' This calls the combo box's protected ProcessCmdKey directly with a made-up key-down
        ' message and the key. The Boolean it returns says whether the box took the key, which the
        ' tests assert.
        Return CBool(Box.GetType.GetMethod("ProcessCmdKey", Flags).Invoke(Box, {Message.Create(IntPtr.Zero, 256, IntPtr.Zero, IntPtr.Zero), Key}))
    End Function

    Private Sub Send(ByVal Command As String)
        ' The command goes through the form's own ExecuteCommand, so it reaches the console
        ' process, and its echo and reply come back into the log.
        Run("ExecuteCommand", Command, False)
    End Sub

    ''' <summary>Pumps messages until Condition holds (at most 8 s).</summary>
    Private Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
        ' The form lives on this thread, so DoEvents is what lets its timers and handlers move
        ' console output into the log; without it, no condition on the log could ever become true.
        ' After 8 seconds the final Assert fails the test instead of hanging.
        Dim Until As Date = Date.Now.AddSeconds(8)
        While Not Condition() AndAlso Date.Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.True(Condition())
    End Sub

    ''' <summary>Does Answer on the next modal dialog that opens while Action runs.</summary>
    Private Shared Sub WithDialog(ByVal Action As Action, ByVal Answer As Action(Of Form))
        ' A WinForms timer ticks only while this thread pumps messages, which the dialog's modal
        ' loop does. Answer therefore runs inside that loop, and Action returns after the dialog
        ' closes. Stopping at the first visible modal form answers it once, and Dispose in Finally
        ' keeps an unopened dialog's timer from acting later.
        Dim Timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal AndAlso f.Visible Then
                                           Timer.Stop()
                                           Answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Timer.Start()
        Try
            Action()
        Finally
            Timer.Dispose()
        End Try
    End Sub

    Private Shared Function C(Of T As Control)(ByVal f As Control, ByVal Name As String) As T
        ' True searches nested containers as well. Index 0 throws when no control has that name.
        Return CType(f.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub Accept(ByVal f As Form)
        ' The dialog must define an AcceptButton; clicking it closes the dialog as the OK path.
        f.AcceptButton.PerformClick()
    End Sub

    <Fact>
    Public Sub StartRunsTheConsoleBesideItAndExitEndsIt()
        ' A rooted FileName shows the console is started from a full path, not looked up by name.
        ' The asserts follow Exit with no wait, so Exit must close the form and end the process
        ' before the click returns.
        Dim Console As Process = M(Of Process)("ConsoleProcess")
        Assert.True(Path.IsPathRooted(Console.StartInfo.FileName))
        Assert.False(Console.HasExited)
        Click("ExitToolStripMenuItem")
        Assert.True(Form.IsDisposed)
        Assert.True(Console.HasExited)
    End Sub

    <Fact>
    Public Sub SettingsComeBackOnTheNextStart()
        ' Size, word wrap, auto delete and GPS rate must all be saved when the form closes, and
        ' read back by a new form from the same registry key.
        Form.Size = New Size(700, 450)
        Click("WordWrapToolStripMenuItem")
        Click("Delete2ToolStripMenuItem")
        Click("GpsRate10ToolStripMenuItem")
        Form.Close()
        Using Again As New CCommandConsoleForm
            Again.Show()
            Assert.Equal(New Size(700, 450), Again.Size)
            Assert.True(M(Of ToolStripMenuItem)("WordWrapToolStripMenuItem", Again).Checked)
            Assert.True(M(Of ToolStripMenuItem)("Delete2ToolStripMenuItem", Again).Checked)
            Assert.True(M(Of ToolStripMenuItem)("GpsRate10ToolStripMenuItem", Again).Checked)
            Assert.True(M(Of RichTextBox)("LogTextBox", Again).WordWrap)
            Again.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DefaultArgumentsFollowTheConnectSettings()
        Assert.Equal("-c1 -b9600 -t4", Run("GetDefaultArgs"))
        SetSetting("Port", "/dev/ttyS62")
        SetSetting("Baud", "115200")
        SetSetting("Timestamp", 2)
        Assert.Equal("-c62 -b115200 -t2", Run("GetDefaultArgs"))
        SetSetting("Remote", True)
        SetSetting("Host", "localhost")
        SetSetting("TcpPort", "5000")
        Assert.Equal("-hlocalhost -p5000 -t2", Run("GetDefaultArgs"))
        SetSetting("Connect", False)
        Assert.Equal("-c0 -t2", Run("GetDefaultArgs"))
    End Sub

    <Fact>
    Public Sub ConsoleEndingWithZeroClosesTheProgram()
        Send("quit")
        WaitFor(Function() Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ConsoleDyingOffersRestartAndCancelLeavesAnErrorLine()
        Dim Text As String = Nothing
        WithDialog(Sub()
                       Send("quit 3")
                       WaitFor(Function() Log.Contains("died"))
                   End Sub,
                   Sub(f)
                       Text = f.Controls.OfType(Of Button).Select(Function(b) b.Text).Aggregate(Function(a, b) a & "," & b)
                       f.Controls.OfType(Of Button).First(Function(b) b.Text.Contains("Cancel")).PerformClick()
                   End Sub)
        Assert.Contains("Yes", Text)
        Assert.Contains("No", Text)
        Assert.False(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub FileMenuConnectsDisconnectsAndPauses()
        WithDialog(Sub() Click("ConnectToToolStripMenuItem"),
                   Sub(f)
                       C(Of RadioButton)(f, "RemoteRadioButton").Checked = True
                       C(Of TextBox)(f, "HostTextBox").Text = "127.0.0.1"
                       C(Of NumericUpDown)(f, "TcpPortNumericUpDown").Text = "5000"
                       Accept(f)
                   End Sub)
        WaitFor(Function() Log.Contains("Connected to 127.0.0.1:5000"))
        Assert.Equal("Connected to 127.0.0.1:5000", Status)
        Assert.Equal("5000", Setting("TcpPort"))
        Assert.Equal("False", Setting("Connect"))

        Click("DisconnectToolStripMenuItem")
        WaitFor(Function() Log.Contains("Disconnected"))
        Assert.Equal("Disconnected", Status)

        ' Connect reads these settings afresh, so values written straight to the registry are
        ' used. The status bar shows the port without the baud rate.
        SetSetting("Remote", False)
        SetSetting("Port", "COM4")
        SetSetting("Baud", "19200")
        Click("ConnectToolStripMenuItem")
        WaitFor(Function() Log.Contains("Connected to COM4 at 19200 baud"))
        Assert.Equal("Connected to COM4", Status)

        ' Paused output is held back and shown after Pause is cleared.
        Click("PauseToolStripMenuItem")
        ' While paused, the reply is held back. The 500 ms sleep and a DoEvents give it time to
        ' arrive, so its absence shows the hold rather than a slow console.
        Send("getstat 1")
        Thread.Sleep(500)
        Application.DoEvents()
        Assert.DoesNotContain("getstat 1", Log)
        Click("PauseToolStripMenuItem")
        WaitFor(Function() Log.Contains(">>ok getstat 1"))
    End Sub

    <Fact>
    Public Sub LogFileGetsTheHistoryAndEachLineUntilStoppedOrClosed()
        ' GetTempFileName creates an empty file, and Finally deletes it whatever the test's
        ' outcome.
        Dim LogFile As String = Path.GetTempFileName()
        Try
            WithDialog(Sub() Click("StartLogToolStripMenuItem"),
                       Sub(f)
                           ' The file name is set on the dialog's field, skipping its file picker.
                           ' Append is checked and then Create, so Create is the one left chosen.
                           ' Save History puts the text already shown, including the start-up
                           ' banner, into the new file.
                           f.GetType.GetField("mCreateFilename", Flags).SetValue(f, LogFile)
                           C(Of RadioButton)(f, "AppendFileRadioButton").Checked = True
                           C(Of RadioButton)(f, "CreateFileRadioButton").Checked = True
                           C(Of CheckBox)(f, "SaveHistoryCheckBox").Checked = True
                           Accept(f)
                       End Sub)
            ' While a log runs, Start Log stays disabled.
            Assert.False(M(Of ToolStripMenuItem)("StartLogToolStripMenuItem").Enabled)
            Send("getprm 1")
            WaitFor(Function() Log.Contains(">>ok getprm 1"))
            Click("StopLogToolStripMenuItem")
            ' The file is read right after Stop, so Stop must already have written out both the
            ' history and each line received.
            Assert.Contains("(stand-in)", File.ReadAllText(LogFile))
            Assert.Contains(">>ok getprm 1", File.ReadAllText(LogFile))

            Send("getprm 2")
            WaitFor(Function() Log.Contains(">>ok getprm 2"))
            ' A line that arrives after Stop must not reach the file.
            Assert.DoesNotContain("getprm 2", File.ReadAllText(LogFile))

            ' Append carries on after the old lines; closing the program ends the log with its last line.
            WithDialog(Sub() Click("StartLogToolStripMenuItem"),
                       Sub(f)
                           C(Of RadioButton)(f, "AppendFileRadioButton").Checked = True
                           Accept(f)
                       End Sub)
            Send("getprm 3")
            WaitFor(Function() Log.Contains(">>ok getprm 3"))
            ' Closing the form must end the log. The first session's lines come before getprm 3's
            ' reply, because Append kept them.
            Form.Close()
            Dim Text As String = File.ReadAllText(LogFile)
            Assert.True(Text.IndexOf("getprm 1") < Text.IndexOf(">>ok getprm 3"))
        Finally
            File.Delete(LogFile)
        End Try
    End Sub

    <Fact>
    Public Sub FindStepsThroughMatchesWrappingAtBothEnds()
        ' Four log lines contain "gettxm": the echo and the reply of the first and third commands.
        ' getrxf adds none.
        For Each Command As String In {"gettxm next", "getrxf", "gettxm prev"}
            Send(Command)
        Next
        WaitFor(Function() Log.Contains(">>ok gettxm prev"))
        Dim Box As RichTextBox = M(Of RichTextBox)("LogTextBox")
        Dim Count As ToolStripLabel = M(Of ToolStripLabel)("SearchCountToolStripLabel")

        ' Find takes the selected text; the search starts at the first match after the caret.
        Box.Select(Log.IndexOf("gettxm"), 6)
        ' Find copies the selected text into the search box. The selection covers match 1, so the
        ' search from there lands on match 2: "2 of 4".
        Click("FindToolStripMenuItem")
        Assert.Equal("gettxm", M(Of ToolStripComboBox)("SearchToolStripComboBox").Text)
        Run("SearchToolStripComboBox_KeyPress", Nothing, New KeyPressEventArgs(ChrW(13)))
        Assert.True(M(Of ToolStrip)("SearchToolStrip").Visible)
        Assert.Equal("2 of 4", Count.Text)
        Assert.Equal("gettxm", Box.SelectedText)
        ' Previous goes from 2 to 1, then wraps to 4. Next wraps from 4 back to 1. Last and then
        ' Previous give 3.
        Click("FindPreviousToolStripMenuItem")
        Click("FindPreviousToolStripMenuItem")
        Assert.Equal("4 of 4", Count.Text)
        Click("FindNextToolStripMenuItem")
        Assert.Equal("1 of 4", Count.Text)
        Click("SearchLastToolStripButton")
        Click("SearchPreviousToolStripButton")
        Assert.Equal("3 of 4", Count.Text)

        ' The summary lists the line of each match.
        Click("SummaryToolStripButton")
        Dim List As ListBox = M(Of ListBox)("SearchListBox")
        ' The summary lists the full line of each match in log order. Selecting index 1 jumps to
        ' that match, making it "2 of 4".
        Assert.Equal({">gettxm next", ">>ok gettxm next", ">gettxm prev", ">>ok gettxm prev"}, List.Items.Cast(Of String).ToArray)
        List.SelectedIndex = 1
        Assert.Equal("2 of 4", Count.Text)

        ' Clear Find hides the bar and empties mSearchIndices. A search with no hit then reports
        ' "0 of 0".
        Click("ClearFindToolStripMenuItem")
        Assert.False(M(Of ToolStrip)("SearchToolStrip").Visible)
        Assert.Empty(M(Of List(Of Integer))("mSearchIndices"))
        Form.FindAndHighlight("nowhere", Color.Yellow)
        Assert.Equal("0 of 0", Count.Text)
    End Sub

    <Fact>
    Public Sub EditMenuDeletesTextAndAutoDeleteKeepsTheLastLines()
        Dim Box As RichTextBox = M(Of RichTextBox)("LogTextBox")
        Box.Select(0, 7)
        Click("DeleteToolStripMenuItem")
        Assert.StartsWith(" Console (stand-in)", Box.Text)
        Box.Select(0, 8)
        Click("CutToolStripMenuItem")
        Assert.StartsWith(" (stand-in)", Box.Text)
        Assert.Equal(" Console", Clipboard.GetText())
        Box.Select(0, 5)
        Click("CopyToolStripMenuItem")
        Assert.Equal(" (sta", Clipboard.GetText())
        Click("SelectAllToolStripMenuItem")
        Click("DeleteAllToolStripMenuItem")
        Assert.Equal("", Box.Text)

        ' Delete1 saves AutoDelete as 100 and unchecks Delete0. The 60 commands give 120 lines;
        ' keeping about the last 100 drops those of getstat 1 to 10, so getstat 11 is the oldest
        ' left. vbLf makes each a whole-line match, so ">getstat 1" followed by vbLf would not
        ' match ">getstat 11".
        Click("Delete1ToolStripMenuItem")
        Assert.Equal(100, CInt(Setting("AutoDelete")))
        Assert.False(M(Of ToolStripMenuItem)("Delete0ToolStripMenuItem").Checked)
        For I As Integer = 1 To 60
            Send("getstat " & I)
        Next
        WaitFor(Function() Log.Contains(">>ok getstat 60"))
        Assert.InRange(Box.Lines.Length, 100, 102)
        Assert.DoesNotContain(">getstat 9" & vbLf, Log)
        Assert.Contains(">getstat 11" & vbLf, Log)
    End Sub

    <Fact>
    Public Sub ViewMenuSendsRawDataAndTimestampAndSimulatedGps()
        ' View Raw sends "dispmap 1f" when switched on and "dispmap 3" when switched off.
        ' Timestamp2 both sends "timestamp 2" and saves 2.
        Click("ViewRawToolStripMenuItem")
        WaitFor(Function() Log.Contains(">dispmap 1f"))
        Click("ViewRawToolStripMenuItem")
        WaitFor(Function() Log.Contains(">dispmap 3"))
        Click("Timestamp2ToolStripMenuItem")
        WaitFor(Function() Log.Contains(">timestamp 2"))
        Assert.Equal(2, CInt(Setting("Timestamp")))
        Click("WordWrapToolStripMenuItem")
        Assert.Equal(M(Of RichTextBox)("LogTextBox").WordWrap, CBool(Setting("WordWrap")))
        ' Accepting the font dialog unchanged still saves the font. The setting's text up to its
        ' first comma is the family name.
        WithDialog(Sub() Click("FontToolStripMenuItem"), AddressOf Accept)
        Assert.Equal(M(Of RichTextBox)("LogTextBox").Font.Name, CStr(Setting("Font")).Split(","c)(0))

        ' Simulate GPS: enabling sets the GPS source, and the timer sends a sentence every tick at rate 3.
        Click("GpsRate2ToolStripMenuItem")
        ' The item named GpsRate2 stores rate 3, so item names and stored values are not the same
        ' numbers.
        Assert.Equal(3, CInt(Setting("GpsRate")))
        Click("SimulateGPSToolStripMenuItem")
        Dim Gps As CSimulateGpsForm = M(Of CSimulateGpsForm)("mSimulateGpsForm")
        Assert.True(Gps.Visible)
        C(Of CheckBox)(Gps, "EnableCheckBox").Checked = True
        ' Enabling simulation sends "setprm a1 6", then the timer sends gpsrx sentences. Disabling
        ' sends "setprm a1 0", and the menu item hides the form again.
        WaitFor(Function() Log.Contains(">setprm a1 6"))
        WaitFor(Function() Log.Contains(">gpsrx GP"))
        C(Of CheckBox)(Gps, "EnableCheckBox").Checked = False
        WaitFor(Function() Log.Contains(">setprm a1 0"))
        Click("SimulateGPSToolStripMenuItem")
        Assert.False(Gps.Visible)
    End Sub

    <Fact>
    Public Sub ScriptMenuOpensStopsAndChangesDirectoryByShortPath()
        Dim Script As String = Path.GetTempFileName()
        Try
            ' FileName is preset on the form's own dialog, so accepting it opens that file. The
            ' form then sends "fopen" with the full path and saves the file's folder as
            ' ScriptPath.
            M(Of OpenFileDialog)("ScriptOpenFileDialog").FileName = Script
            WithDialog(Sub() Click("ScriptRunToolStripMenuItem"), AddressOf Accept)
            WaitFor(Function() Log.Contains(">fopen " & Script))
            Assert.Equal(Path.GetDirectoryName(Script), Setting("ScriptPath"))
            Click("ScriptStopToolStripMenuItem")
            WaitFor(Function() Log.Contains(">fclose 0"))
            M(Of FolderBrowserDialog)("DirectoryFolderBrowserDialog").SelectedPath = "/tmp"
            WithDialog(Sub() Click("ScriptCurrentDirectoryToolStripMenuItem"), AddressOf Accept)
            ' Choosing the current directory sends "cd" with the selected folder and saves it as
            ' CurrentPath.
            WaitFor(Function() Log.Contains(">cd /tmp"))
            Assert.Equal("/tmp", Setting("CurrentPath"))
        Finally
            File.Delete(Script)
        End Try
    End Sub

    <Fact>
    Public Sub CommandTemplatesFillTheCommandBoxAndKeysRunAndRecallThem()
        Dim Box As ToolStripComboBox = M(Of ToolStripComboBox)("mCommandToolStripTextBox")
        Dim Item As ToolStripMenuItem = Nothing
        ' The Command menu has two levels, groups and then templates; the loop keeps the last
        ' template with that exact text.
        For Each Group As ToolStripMenuItem In M(Of ToolStripMenuItem)("CommandToolStripMenuItem").DropDownItems
            For Each SubItem As ToolStripMenuItem In Group.DropDownItems
                If SubItem.Text = "setprm <parameter> <value>" Then Item = SubItem
            Next
        Next

        ' A template goes into the box with its first <param> selected; Tab moves to the next.
        Item.PerformClick()
        Assert.Equal("setprm <parameter> <value>", Box.Text)
        Assert.Equal("<parameter>", Box.SelectedText)
        Assert.True(Press(Keys.Tab))
        Assert.Equal("<value>", Box.SelectedText)
        ' From inside a parameter, Tab also moves to the next one.
        Box.SelectionStart = 8
        Box.SelectionLength = 0
        Assert.True(Press(Keys.Tab))
        Assert.Equal("<value>", Box.SelectedText)

        ' A typed command root and Space bring its template.
        Box.Text = "getstat"
        Assert.True(Press(Keys.Space))
        Assert.Equal("getstat <status 0-3f>", Box.Text)
        Box.Text = "getstat 3"
        ' Enter sends the command and empties the box; Up recalls the last command, and Escape
        ' empties the box again.
        Assert.True(Press(Keys.Enter))
        WaitFor(Function() Log.Contains(">>ok getstat 3"))
        Assert.Equal("", Box.Text)
        Assert.True(Press(Keys.Up))
        Assert.Equal("getstat 3", Box.Text)
        Assert.True(Press(Keys.Escape))
        Assert.Equal("", Box.Text)

        ' Without Auto Complete a command root brings no template.
        Click("AutoCompleteToolStripMenuItem")
        ' With Auto Complete off, Space is not handled (False) and the box keeps just "getstat".
        ' The second click turns the setting back on for the rest of the test.
        Assert.False(CBool(Setting("AutoComplete")))
        Box.Text = "getstat"
        Assert.False(Press(Keys.Space))
        Assert.Equal("getstat", Box.Text)
        Click("AutoCompleteToolStripMenuItem")

        ' A data log query template opens its dialog, which builds the command.
        Box.Text = "logquery"
        ' For "logquery", Space opens a dialog instead of filling in a template. Accepting it
        ' leaves a full command with no "<" placeholders, and F1 also opens a modal dialog, which
        ' is accepted.
        WithDialog(Sub() Press(Keys.Space), AddressOf Accept)
        Assert.StartsWith("logquery ", Box.Text)
        Assert.DoesNotContain("<", Box.Text)
        WithDialog(Sub() Assert.True(Press(Keys.F1)), AddressOf Accept)
    End Sub

    <Fact>
    Public Sub ACommandMenuDialogsLineStaysInTheBoxAndIsSent()
        Dim Box As ToolStripComboBox = M(Of ToolStripComboBox)("mCommandToolStripTextBox")
        Dim Item As ToolStripMenuItem = M(Of ToolStripMenuItem)("CommandToolStripMenuItem").DropDownItems.Cast(Of ToolStripMenuItem) _
            .SelectMany(Function(g) g.DropDownItems.OfType(Of ToolStripMenuItem)).First(Function(i) i.Text.StartsWith("logerrquery"))
        ' The box is focused, and messages are pumped, before and after the dialog. The line the
        ' dialog built, starting "logerrquery 0 0 ", must survive focus coming back, and Enter
        ' then sends it.
        Box.Focus()
        Application.DoEvents()
        WithDialog(Sub() Item.PerformClick(), AddressOf Accept)
        Box.Focus()
        Application.DoEvents()
        Assert.StartsWith("logerrquery 0 0 ", Box.Text)
        Press(Keys.Enter)
        WaitFor(Function() Log.Contains(">logerrquery 0 0 "))
    End Sub

    <Fact>
    Public Sub MailslotCommandsRunAndTheOutputGoesBack()
        ' dmrhost_out is created first, as a client does, so the form has somewhere to send
        ' output. dmrhost_in is the form's, so Open must succeed.
        Dim Reply As New CMailSlot("dmrhost_out")
        Assert.True(Reply.Create())
        Dim Sender As New CMailSlot("dmrhost_in")
        Try
            Assert.True(Sender.Open())
            Assert.True(Sender.SendMessage("getrxm next"))
            WaitFor(Function() Log.Contains(">>ok getrxm next"))
            Dim Lines As New List(Of String)
            WaitFor(Function()
                        Dim Line As String = Reply.GetMessage()
                        If Line IsNot Nothing Then Lines.Add(Line)
                        Return Lines.Contains(">>ok getrxm next")
                    End Function)
            ' A fresh dmrhost_out first gets a lone CR, then the echo and the reply. After the
            ' slot is closed and created again, the next command's lines come with no CR first.
            Assert.Equal({vbCr, ">getrxm next", ">>ok getrxm next"}, Lines)
            ' A client that comes after another gets the output of its first command too.
            Reply.Close()
            Assert.True(Reply.Create())
            Assert.True(Sender.SendMessage("ver"))
            Lines.Clear()
            WaitFor(Function()
                        Dim Line As String = Reply.GetMessage()
                        If Line IsNot Nothing Then Lines.Add(Line)
                        Return Lines.Contains(">>ok ver")
                    End Function)
            Assert.Equal({">ver", ">>ok ver"}, Lines)
        Finally
            ' Both slots are closed in Finally, so the next Create of dmrhost_out can succeed.
            Sender.Close()
            Reply.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        Dim Texts As New List(Of String)
        WithDialog(Sub() Click("AboutDMRConsoleToolStripMenuItem"),
                   Sub(f)
                       Texts.AddRange(f.Controls.OfType(Of Label).Select(Function(l) l.Text))
                       Accept(f)
                   End Sub)
        Assert.Equal("CommandConsole", Texts(0))
        Assert.StartsWith("Version ", Texts(1))
    End Sub
End Class
