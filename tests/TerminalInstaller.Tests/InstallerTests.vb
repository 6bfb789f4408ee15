Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports TerminalInstaller
Imports Xunit

''' <summary>
''' The Terminal Installer form as the program runs it: in a folder holding a copy of the shipped
''' workbook and install files, against the terminal stand-in (stubs/terminal) reached as a serial
''' port through a pseudo-terminal (stubs/ptymodem preloaded, see README).
''' </summary>
Public Class InstallerTests
    Implements IDisposable

    ''' <summary>
    ''' Temporary folder that holds the copied workbook and install files and is the working
    ''' directory during a test.
    ''' </summary>
    Private mFolder As String
    ''' <summary>
    ''' Captured when the test object is built so Dispose can put the working directory back.
    ''' </summary>
    Private mPreviousFolder As String = Environment.CurrentDirectory
    Private mTerminal As Process
    Private mPty As String
    ''' <summary>
    ''' The form under test; some tests create it without OpenInstaller, and some never show it.
    ''' </summary>
    Private mForm As TerminalInstallerForm

    ''' <summary>
    ''' Each test gets a fresh copy of the workbook and Files folder, so files the form writes, such
    ''' as the summary and log, stay in the temporary folder.
    ''' </summary>
    Public Sub New()
        Dim Source As String = Path.Combine(RepoRoot(), "001_TerminalInstaller", "src")
        mFolder = Path.Combine(Path.GetTempPath(), "installer-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(mFolder, "Files"))
        File.Copy(Path.Combine(Source, "TerminalInstaller.cfx"), Path.Combine(mFolder, "TerminalInstaller.cfx"))
        For Each InstallFile As String In Directory.GetFiles(Path.Combine(Source, "Files"))
            File.Copy(InstallFile, Path.Combine(mFolder, "Files", Path.GetFileName(InstallFile)))
        Next
        ' The form finds its workbook and writes its files relative to the working directory.
        Environment.CurrentDirectory = mFolder
        ' Removes choices saved by earlier runs so the form starts from the workbook's values;
        ' False means no error when the key is absent.
        Registry.CurrentUser.DeleteSubKeyTree(TerminalInstallerForm.REGKEY, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clicking Stop first ends any install still running before the form is disposed.
        If mForm IsNot Nothing AndAlso Not mForm.IsDisposed Then
            Prop(Of Button)("StopButton").PerformClick()
            mForm.Dispose()
        End If
        If mTerminal IsNot Nothing AndAlso Not mTerminal.HasExited Then mTerminal.Kill()
        ' The previous directory is restored before the delete, so the temporary folder is no
        ' longer the working directory when it is removed.
        Environment.CurrentDirectory = mPreviousFolder
        Directory.Delete(mFolder, True)
    End Sub

    Private Shared Function RepoRoot() As String
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test binaries one parent at a time until a folder holding
        ' stubs/terminal is found; trimming a trailing separator makes GetDirectoryName return the
        ' parent instead of the same folder.
        While Not Directory.Exists(Path.Combine(Folder, "stubs", "terminal"))
            Folder = Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Folder
    End Function

    ''' <summary>
    ''' Starts the terminal stand-in on a pty, opens the form and selects that port.
    ''' </summary>
    Private Sub OpenInstaller(ByVal ParamArray TerminalArgs() As String)
        StartTerminal(TerminalArgs)
        mForm = New TerminalInstallerForm()
        mForm.Show()
        Application.DoEvents()
        Dim Ports As ComboBox = Prop(Of ComboBox)("PortComboBox")
        ' The pty path is not among the listed ports, so it is added; Add returns its index, and
        ' setting that index selects it.
        Ports.SelectedIndex = Ports.Items.Add(mPty)
    End Sub

    Private Sub StartTerminal(ByVal ParamArray TerminalArgs() As String)
        mPty = Path.Combine(mFolder, "ttyTerminal")
        Dim Info As New ProcessStartInfo("mono", String.Format("""{0}"" --listen 127.0.0.1:0 --pty ""{1}"" {2}", Path.Combine(RepoRoot(), "stubs", "terminal", "bin", "terminal.exe"), mPty, String.Join(" ", TerminalArgs)))
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        mTerminal = Process.Start(Info)
        Assert.StartsWith("pty", mTerminal.StandardOutput.ReadLine())
    End Sub

    ''' <summary>
    ''' Reads a public or non-public instance property of the form by name, such as a control or
    ''' mSerial.
    ''' </summary>
    Private Function Prop(Of T)(ByVal Name As String) As T
        Return CType(GetType(TerminalInstallerForm).GetProperty(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(mForm), T)
    End Function

    ''' <summary>
    ''' Reads a non-public instance field, for state the form does not expose as a property.
    ''' </summary>
    Private Function Field(ByVal Name As String) As Object
        Return GetType(TerminalInstallerForm).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(mForm)
    End Function

    Private Function CallPrivate(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return GetType(TerminalInstallerForm).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(mForm, Args)
    End Function

    ''' <summary>
    ''' Polls the condition while pumping the message loop so the form's timers and UI updates keep
    ''' running; sleeps 20 ms between checks and fails with "timed out" once past the limit.
    ''' </summary>
    Private Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 30)
        Dim Limit As Date = Now.AddSeconds(Seconds)
        While Not Condition()
            Assert.True(Now < Limit, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Answers the next message box the form shows.
    ''' </summary>
    Private Sub AnswerMessageBox(ByVal Answer As DialogResult)
        ' A Windows Forms timer ticks on the UI thread, including inside a modal dialog's message
        ' loop, so it must be started before the call that shows the box.
        Dim Watch As New Timer With {.Interval = 200}
        AddHandler Watch.Tick, Sub()
                                   ' Every open form other than the installer gets the answer,
                                   ' which closes a modal box; the timer then stops, and until
                                   ' such a form appears it keeps ticking.
                                   For Each Asking As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot mForm).ToArray()
                                       Asking.DialogResult = Answer
                                       Watch.Stop()
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    Private Function Installing() As Boolean
        Return CBool(Field("mInstalling"))
    End Function

    Private Function TestRow(ByVal Name As String) As ListViewItem
        ' First throws when no row has that text, failing the test.
        Return Prop(Of ListView)("TestListView").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = Name)
    End Function

    Private Function SummaryRows() As String()
        ' Reads the summary CSV that installs append to in the temporary folder.
        Return File.ReadAllLines(Path.Combine(mFolder, "TerminalInstaller.csv"))
    End Function

    <Fact>
    Public Sub ChoicesAndLayoutAreSavedAndCaptionsTranslated()
        OpenInstaller()
        Assert.Equal("EllaNex T100", Prop(Of ComboBox)("ProductComboBox").Text)
        Assert.Equal("Standard", Prop(Of ComboBox)("VariantComboBox").Text)
        ' the Translations sheet renames "Serial Port:"
        Assert.Equal("Port:", Prop(Of Label)("SerialPortLabel").Text)
        ' The size and choices are saved when the form closes, so closing here writes the registry
        ' values read below.
        mForm.Size = New Size(700, 520)
        mForm.Close()

        Dim MyKey As RegistryKey = Registry.CurrentUser.OpenSubKey(TerminalInstallerForm.REGKEY)
        ' The saved values are the selected pty, the product and variant shown above, and the
        ' width set just before closing.
        Assert.Equal(mPty, MyKey.GetValue("Port"))
        Assert.Equal("EllaNex T100", MyKey.GetValue("Product"))
        Assert.Equal("Standard", MyKey.GetValue("Variant"))
        Assert.Equal(700, MyKey.GetValue("Width"))
    End Sub

    <Fact>
    Public Sub InstallLoadsFilesRunsTestsAndAppendsSummary()
        OpenInstaller()
        ' The click returns with the install still running, so the flag is true at once and
        ' WaitFor pumps messages until it clears.
        Prop(Of Button)("InstallButton").PerformClick()
        Assert.True(Installing())
        WaitFor(Function() Not Installing())

        Assert.Equal("Completed successfully", Prop(Of Label)("StatusTextLabel").Text)
        Assert.Equal("ISN: DCC02F00012A", Prop(Of ToolStripStatusLabel)("ISNToolStripStatusLabel").Text)
        ' Each loaded file is a log row with its status in the second column, checked in load
        ' order.
        Dim Files = Prop(Of ListView)("LogListView").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.SubItems(1).Text)
        Assert.Equal({"Main-v2.13.4.hex=Done", "Config-v1.2.dat=Done"}, Files)
        For Each Test As String In {"Self Test", "Voltage", "Gps Fix", "Gps Time", "Satellite SNR", "Satellite Channel", "Satellite Message", "GPRS Open"}
            Assert.Equal("Passed", TestRow(Test).SubItems(1).Text)
        Next
        ' The third column holds the measured value for a test.
        Assert.Equal("12.6V", TestRow("Voltage").SubItems(2).Text)

        Dim Rows() As String = SummaryRows()
        ' The file holds one line before the row for this install, and both have the same column
        ' count.
        Assert.Equal(2, Rows.Length)
        Assert.Equal(Rows(0).Split(","c).Length, Rows(1).Split(","c).Length)
        ' The False after "Standard Test" turns True when a required test fails, as the limits
        ' test shows; here every test passed.
        Assert.Contains(",EllaNex T100,Standard,DCC02F00012A,0x1A,0x2F,False,Standard Test,False,0x0608,False,Main-v2.13.4.hex,0x70EA,False,Config-v1.2.dat,0x951E,False,", Rows(1))
        ' The log file records that each checksum reported matched the expected list.
        Assert.Contains("Matches expected checksum", File.ReadAllText(Path.Combine(mFolder, "TerminalInstaller.log")))
        ' the port is released for the next terminal
        Assert.True(Prop(Of Button)("InstallButton").Enabled)
        Assert.Null(Prop(Of Object)("mSerial"))

        ' the next terminal refuses the password: its row has nothing of this one
        mTerminal.Kill()
        mTerminal.WaitForExit()
        StartTerminal("--password 1234")
        Prop(Of Button)("InstallButton").PerformClick()
        WaitFor(Function() Not Installing())
        ' Rows are appended: the third line belongs to the second install, with blank identity
        ' fields and zero bytes.
        Assert.Contains(",,,,0x00,0x00,False,", SummaryRows()(2))
    End Sub

    <Fact>
    Public Sub ManualTestsAreSetFromTheMenuAndCancelStops()
        ' two satellites are fewer than the workbook's minimum, so the tests keep waiting
        OpenInstaller("--port 5.07=2")
        ' Manual results are set once testing has begun, so wait for that status first.
        Prop(Of Button)("InstallButton").PerformClick()
        WaitFor(Function() Prop(Of Label)("StatusTextLabel").Text = "Testing...")

        TestRow("GPS Start").Selected = True
        Prop(Of ToolStripMenuItem)("TestPassedToolStripMenuItem").PerformClick()
        Assert.Equal("Passed", TestRow("GPS Start").SubItems(1).Text)
        ' Deselecting keeps the next menu action from also touching this row.
        TestRow("GPS Start").Selected = False

        ' line 2 is a digital output: setting it to 1 reaches the terminal and reads back
        TestRow("Line 2 Input").Selected = True
        Prop(Of ToolStripMenuItem)("TestOutputTo1ToolStripMenuItem").PerformClick()
        WaitFor(Function() TestRow("Line 2 Input").SubItems(2).Text = "output:1 input:1")
        ' The reading may not be there yet, so this waits for it rather than checking once.
        WaitFor(Function() TestRow("Line 4 Input").SubItems(2).Text = "input:3.30V")
        ' mTestState is indexed by the ETest value taken as an integer.
        Assert.Equal("InProgress", Field("mTestState")(CInt(EllaNex.Load.CLoadConfigFiles.ETest.Gps_Time)).ToString())

        ' closing mid-install asks first; Cancel keeps the install going
        AnswerMessageBox(DialogResult.Cancel)
        mForm.Close()
        Assert.True(Installing())
        Assert.False(mForm.IsDisposed)

        ' Stop takes effect at once, with no waiting, and clears the unfinished Gps Time result.
        Prop(Of Button)("StopButton").PerformClick()
        Assert.False(Installing())
        Assert.Equal("Stopped", Prop(Of Label)("StatusTextLabel").Text)
        Assert.True(Prop(Of Button)("InstallButton").Enabled)
        Assert.Equal("", TestRow("Gps Time").SubItems(1).Text)
        ' a stopped install writes no summary row
        Assert.False(File.Exists(Path.Combine(mFolder, "TerminalInstaller.csv")))
    End Sub

    <Fact>
    Public Sub LimitsAndTimeoutFailRequiredTests()
        ' 9.0 V is under the workbook's 10.5 V minimum; two satellites never reach its four
        OpenInstaller("--port 5.07=2", "--port 9.04=9000")
        Prop(Of Button)("InstallButton").PerformClick()
        WaitFor(Function() Prop(Of Label)("StatusTextLabel").Text = "Testing...")
        WaitFor(Function() TestRow("Gps Time").SubItems(2).Text = "2")
        Assert.Equal("Pending", TestRow("Gps Time").SubItems(1).Text)
        ' Voltage fails on its own reading while the install carries on.
        Assert.Equal("Failed", TestRow("Voltage").SubItems(1).Text)
        Assert.Equal("9.0V", TestRow("Voltage").SubItems(2).Text)

        ' the workbook allows 120 s; a shorter timeout takes the same path
        GetType(TerminalInstallerForm).GetField("mTestTimeoutSeconds", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(mForm, 1)
        WaitFor(Function() Not Installing())
        Assert.Equal("Failed", TestRow("Gps Time").SubItems(1).Text)
        Assert.Equal("Passed", TestRow("Gps Fix").SubItems(1).Text)
        ' A failed required test still lets the install finish, but with a warning that shows as
        ' True in the summary row.
        Assert.Equal("Completed with warnings", Prop(Of Label)("StatusTextLabel").Text)
        Assert.Contains(",Standard Test,True,", SummaryRows()(1))
    End Sub

    <Fact>
    Public Sub PortThatWillNotOpenOrTerminalWithoutProductRowStopsTheInstall()
        ' a model code the workbook has no row for
        OpenInstaller("--isn DCC031000001")
        Dim Ports As ComboBox = Prop(Of ComboBox)("PortComboBox")
        ' A path with nothing behind it, so opening the port fails and a message box appears.
        Ports.SelectedIndex = Ports.Items.Add(Path.Combine(mFolder, "ttyNone"))
        AnswerMessageBox(DialogResult.Cancel)
        Prop(Of Button)("InstallButton").PerformClick()
        ' The install never starts: no port is kept open and no file is listed.
        Assert.False(Installing())
        Assert.Null(Prop(Of Object)("mSerial"))
        Assert.Equal(0, Prop(Of ListView)("LogListView").Items.Count)

        ' The real pty was added by OpenInstaller, so it can be selected by value.
        Ports.SelectedItem = mPty
        ' The next message box is answered with OK so the install can run to its end.
        AnswerMessageBox(DialogResult.OK)
        Prop(Of Button)("InstallButton").PerformClick()
        WaitFor(Function() Not Installing())
        Assert.Equal("Failed", Prop(Of Label)("StatusTextLabel").Text)
        ' The ISN is read and shown even though the product match then fails.
        Assert.Equal("ISN: DCC031000001", Prop(Of ToolStripStatusLabel)("ISNToolStripStatusLabel").Text)
        Assert.Contains("The configuration file has no entry for this type of terminal.", Prop(Of RichTextBox)("LogTextBox").Text)
        Assert.True(Prop(Of Button)("InstallButton").Enabled)
        ' A failed install, like a stopped one, writes no summary row.
        Assert.False(File.Exists(Path.Combine(mFolder, "TerminalInstaller.csv")))
    End Sub

    <Fact>
    Public Sub ProductRowMatchesHardwareVersionRevisionModelCodeAndVariant()
        ' GetMatchingFiles runs on a form that was never shown.
        mForm = New TerminalInstallerForm()
        Dim Count = Function(Product As String, [Variant] As String, Version As Integer, Revision As Integer, Model As Integer) _
            CType(CallPrivate("GetMatchingFiles", Product, [Variant], Version, Revision, Model), DataTable).Rows.Count
        ' the row lists "0x1A, 0x1B.2" and "DCC02F, DCC030"
        Assert.Equal(1, Count("EllaNex T100", "Standard", &H1A, 0, &H2F))
        ' Version 0x1B matches only with revision 2, as listed after the dot.
        Assert.Equal(1, Count("EllaNex T100", "Standard", &H1B, 2, &H30))
        ' With no variant given, the variant takes no part in the match.
        Assert.Equal(1, Count("EllaNex T100", Nothing, &H1B, 2, &H30))
        ' 0x1A is listed without a revision; revision 0 matches and revision 3 does not.
        Assert.Equal(0, Count("EllaNex T100", "Standard", &H1A, 3, &H2F))
        Assert.Equal(0, Count("EllaNex T100", "Standard", &H1C, 0, &H2F))
        ' Model 0x31 is not among the listed codes, which end in 2F and 30.
        Assert.Equal(0, Count("EllaNex T100", "Standard", &H1A, 0, &H31))
        Assert.Equal(0, Count("EllaNex T100", "Fleet", &H1A, 0, &H2F))
        ' A product name containing an apostrophe must give no rows rather than raise an error.
        Assert.Equal(0, Count("O'Brien", "Standard", &H1A, 0, &H2F))
    End Sub

    <Fact>
    Public Sub ChecksumsAreCheckedAgainstTheExpectedList()
        mForm = New TerminalInstallerForm()
        mForm.Show()
        ' The slots are filled with new instances because the test sets their fields directly;
        ' True allows a non-public constructor.
        Dim Slots As Array = CType(Field("mInstallFile"), Array)
        Dim FileType As Type = GetType(TerminalInstallerForm).GetNestedType("CInstallFile", BindingFlags.NonPublic)
        For i As Integer = 0 To Slots.Length - 1
            Slots.SetValue(Activator.CreateInstance(FileType, True), i)
        Next
        Dim Slot1 As Object = Slots.GetValue(1)
        FileType.GetField("Filename").SetValue(Slot1, "Files/Main.hex")
        ' Expected checksums are separated by "|", and any one of them counts as a match.
        FileType.GetField("ExpectedChecksums").SetValue(Slot1, "1A2B|3C4D")
        ' The log row is found by file name without its folder and gets "Warning" when a checksum
        ' does not match.
        Prop(Of ListView)("LogListView").Items.Add("Main.hex").SubItems.Add("Done")

        CallPrivate("OnChecksumDetect", "Files/Main.hex", "3C4D")
        ' 3C4D is one of the expected values, so no warning is raised.
        Assert.False(CBool(Field("mInstallWarn")))
        CallPrivate("OnChecksumDetect", "Files/Main.hex", "FFFF")
        Assert.True(CBool(Field("mInstallWarn")))
        Assert.True(CBool(FileType.GetField("Warning").GetValue(Slot1)))
        ' Each reported checksum is appended with a 0x prefix, joined by "|", in arrival order,
        ' matching or not.
        Assert.Equal("0x3C4D|0xFFFF", FileType.GetField("ActualChecksum").GetValue(Slot1))
        Assert.Equal("Warning", Prop(Of ListView)("LogListView").Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub LogIsMailedAndCleared()
        Dim Outbox As String = Path.Combine(mFolder, "outbox")
        ' Set before the form is created; mail sent from the log menu then lands as a file in this
        ' folder.
        Environment.SetEnvironmentVariable("MAPI_OUTBOX", Outbox)
        mForm = New TerminalInstallerForm()
        mForm.Show()
        Application.DoEvents()
        ' Text is added through the form's own AppendText, as the install log would receive it.
        mForm.AppendText("Terminal DCC02F00012A loaded" + vbCr)

        Prop(Of ToolStripMenuItem)("LogEmailMenuItem").PerformClick()
        ' Single also checks that exactly one mail was written.
        Dim Mail As String = File.ReadAllText(Directory.GetFiles(Outbox).Single())
        Assert.Contains("To: installs@example.com", Mail)
        Assert.Contains("Subject: Terminal install log", Mail)
        Assert.Contains("Terminal DCC02F00012A loaded", Mail)

        Prop(Of ToolStripMenuItem)("LogClearMenuItem").PerformClick()
        ' Clearing empties the log box after it was mailed.
        Assert.Equal("", Prop(Of RichTextBox)("LogTextBox").Text)
    End Sub

End Class
