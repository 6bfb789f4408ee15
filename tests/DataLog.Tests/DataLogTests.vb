Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports EllaNex.DataLog
Imports EllaNex.Messages
Imports EllaNex.Serial
Imports EllaNex.Utilities
Imports Xunit

''' <summary>
''' The Data Log window's jobs and the retrieve's rules, against the terminal stand-in
''' (stubs/terminal) holding the example's data log (004_EllaNexDataLog/example/DataLog.txt).
''' The window's dialogs are answered as they open.
''' </summary>
Public Class DataLogTests
    Implements IDisposable

    ''' <summary>
    ''' Paths start from the folder holding EllaNex.slnx, which FindRoot reaches by walking up from
    ''' the test's base directory.
    ''' </summary>
    Private Shared ReadOnly Root As String = FindRoot()
    Private Shared ReadOnly Example As String = IO.Path.Combine(Root, "004_EllaNexDataLog", "example")
    ''' <summary>
    ''' Tests create this key under HKEY_CURRENT_USER to have the window treat Google Earth as
    ''' installed, and delete it to have it treated as absent.
    ''' </summary>
    Private Const GoogleEarthKey As String = "SOFTWARE\Google\Google Earth Plus"
    ''' <summary>
    ''' The type mask the filter dialog starts with; Retrieve uses it by default so every listed
    ''' entry type is asked for.
    ''' </summary>
    Private Const AllTypes As Integer = &H1FFE86

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own settings key; Dispose
    ''' deletes the whole tree.
    ''' </summary>
    Private ReadOnly mKey As String = "Software\EllaNex\DataLogTests\" & Guid.NewGuid().ToString("N")
    Private mTerminal As Process
    Private mSerial As CSerial
    Private mForm As CDataLogForm
    Private mAnswer As Action(Of Form)
    Private mUnanswered As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread and keeps ticking while a modal dialog runs its
    ''' own message loop, so it can find and answer every 100 ms the dialogs opened inside Run.
    ''' </summary>
    Private WithEvents mTimer As New System.Windows.Forms.Timer With {.Interval = 100}

    ''' <summary>
    ''' Each pass strips a trailing separator before GetDirectoryName, so the walk moves up one
    ''' folder at a time.
    ''' </summary>
    Private Shared Function FindRoot() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.File.Exists(IO.Path.Combine(folder, "EllaNex.slnx"))
            folder = IO.Path.GetDirectoryName(folder.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        Return folder
    End Function

    ''' <summary>
    ''' Teardown stops answering dialogs, closes the window, kills the terminal process and waits
    ''' for it to exit, then closes the connection and removes the settings key; passing False lets
    ''' the delete pass when the key was never made.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        If mForm IsNot Nothing Then mForm.Dispose()
        If mTerminal IsNot Nothing Then
            mTerminal.Kill()
            mTerminal.WaitForExit()
        End If
        If mSerial IsNot Nothing Then mSerial.Close()
        Registry.CurrentUser.DeleteSubKeyTree(mKey, False)
    End Sub

#Region "Helpers"

    ''' <summary>Starts the stand-in on a free loopback port and connects a CSerial to it.</summary>
    Private Sub Connect()
        Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" --listen 127.0.0.1:0 --entries ""{1}""",
            IO.Path.Combine(Root, "stubs", "terminal", "bin", "terminal.exe"), IO.Path.Combine(Example, "DataLog.txt")))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        mTerminal = Process.Start(info)
        Dim port As Integer = CInt(mTerminal.StandardOutput.ReadLine().Split(":"c)(1))
        mSerial = New CSerial
        mSerial.OpenSocket("127.0.0.1", port)
    End Sub

    ''' <summary>Shows the window, with Example.dmd chosen as its message designer file.</summary>
    Private Sub OpenForm()
        ' The DMD settings are written before the window is created and pointed at this key.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(mKey)
            key.SetValue("ConfigDMDEnable", True)
            key.SetValue("ConfigDMDFile", IO.Path.Combine(Example, "Example.dmd"))
        End Using
        mForm = New CDataLogForm
        mForm.RegistryKeyName = mKey
        mForm.Serial = mSerial
        mForm.Show()
    End Sub

    ''' <summary>Calls a private method of the window; each dialog it opens goes to Answer.</summary>
    Private Sub Run(ByVal Method As String, ByVal Answer As Action(Of Form), ByVal ParamArray Args() As Object)
        ' Invoke blocks until the private method returns, and the timer hands any dialog shown
        ' meanwhile to Answer. Exceptions from the method arrive wrapped in
        ' TargetInvocationException, and a dialog Answer could not handle fails the test through
        ' mUnanswered.
        mAnswer = Answer
        mTimer.Start()
        GetType(CDataLogForm).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mForm, Args)
        mTimer.Stop()
        Assert.Empty(mUnanswered)
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        ' OpenForms is copied to an array first because answering a dialog can close it and change
        ' the collection during the loop; a dialog still open on the next tick is answered again.
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If dialog IsNot mForm AndAlso dialog.Visible AndAlso Not TypeOf dialog Is CProgressForm Then
                ' A dialog the answer does not fit is closed rather than left to hang the run.
                Try
                    mAnswer(dialog)
                Catch ex As Exception
                    mUnanswered.Add(dialog.Text)
                    dialog.Close()
                End Try
            End If
        Next
    End Sub

    Private Shared Function Press(ByVal Text As String) As Action(Of Form)
        ' Mnemonic ampersands are removed, so a button shown as &OK matches OK. When no button
        ' matches, Find returns Nothing and PerformClick throws, which the timer records as
        ' unanswered.
        Return Sub(dialog) Find(Of Button)(dialog, Function(b) b.Text.Replace("&", "") = Text).PerformClick()
    End Function

    ''' <summary>
    ''' Depth-first search: each child is tested before its own children and the first match wins;
    ''' Nothing is returned when no control matches.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Match As Func(Of T, Boolean)) As T
        For Each child As Control In Parent.Controls
            If TypeOf child Is T AndAlso Match(DirectCast(child, T)) Then Return DirectCast(child, T)
            Dim found As T = Find(Of T)(child, Match)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Function Named(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        ' Controls.Find searches all descendants; the (0) throws when no control has that name.
        Return DirectCast(Parent.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>The grid's table once the window has filled it.</summary>
    Private Function Table() As DataTable
        ' Waits up to 10 s for the grid to get its DataView, pumping messages so the window can
        ' finish filling it; if it never does, DataSource stays Nothing and reading Table throws.
        Dim grid As DataGrid = Named(Of DataGrid)(mForm, "LogDataGrid")
        Dim until As Date = Date.UtcNow.AddSeconds(10)
        While grid.DataSource Is Nothing AndAlso Date.UtcNow < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return DirectCast(grid.DataSource, DataView).Table
    End Function

    Private Shared Function Row(ByVal Table As DataTable, ByVal Sequence As Integer) As DataRow
        ' Select takes a filter expression; the (0) throws when no row has that sequence.
        Return Table.Select("Sequence = " & Sequence)(0)
    End Function

    ''' <summary>Runs a CDataLogRetrieve to its end; Nothing when it does not complete.</summary>
    Private Function Retrieve(ByVal Setup As Action(Of CDataLogRetrieve), Optional ByVal Messages As List(Of String) = Nothing) As CDataLogEntries
        ' Handlers are added before Start so no event is missed, and the completion handler stores
        ' the entries before setting the event, so the test thread sees them once WaitOne returns.
        ' The defaults ask by sequence for every type, poll, status and error (-1 sets every bit);
        ' Setup runs after them and can override any. After 10 s without completion, Nothing is
        ' returned.
        Dim worker As New CDataLogRetrieve(mSerial)
        Dim result As CDataLogEntries = Nothing
        Dim done As New ManualResetEvent(False)
        AddHandler worker.OnComplete, Sub(entries)
                                          result = entries
                                          done.Set()
                                      End Sub
        AddHandler worker.OnMessage, Sub(text)
                                         If Messages IsNot Nothing Then Messages.Add(text)
                                     End Sub
        worker.TypeMask = AllTypes
        worker.PollMask = -1
        worker.StatusMask = -1
        worker.ErrorMask = -1
        worker.Attributes = &H4
        worker.UseSequence = True
        If Setup IsNot Nothing Then Setup(worker)
        worker.Start()
        done.WaitOne(10000)
        Return result
    End Function

    Private Shared Function Sequences(ByVal Entries As CDataLogEntries) As UInteger()
        ' Entries keep the order in which the retrieve returned them.
        Return Entries.Cast(Of CDataLogEntry)().Select(Function(e) e.Sequence).ToArray()
    End Function

#End Region

#Region "Jobs"

    <Fact>
    Public Sub RetrieveShowsTheLogDecodedWithTimesFixed()
        Connect()
        OpenForm()
        ' Pressing OK accepts the dialog that the window's Retrieve opens.
        Run("Retrieve", Press("OK"))
        Dim log As DataTable = Table()

        Assert.Equal(8, log.Rows.Count)
        ' Entries 1 and 2 were stamped before the clock was set: the time-sequence entry 3 (one
        ' hour after power-up at 10:00) dates them.
        Assert.Equal("2024-05-01 09:00:05", Row(log, 1)("Time"))
        Assert.Equal("2024-05-01 09:30:00", Row(log, 2)("Time"))
        Assert.Equal("Position", Row(log, 2)("PollName"))
        Assert.Equal(52.52, CDbl(Row(log, 2)("Latitude")))
        Assert.Equal(13.3777, CDbl(Row(log, 8)("Longitude")))
        Assert.Equal("Terminal Status", Row(log, 5)("TypeName"))
        Assert.False(CBool(Row(log, 5)("Uploaded")))
        Assert.Equal(3UI, CUInt(Row(log, 7)("Counter2")))
    End Sub

    <Fact>
    Public Sub ExportWritesCsvGpxAndKml()
        Connect()
        OpenForm()
        Run("Retrieve", Press("OK"))
        Table()
        ' ExportFileDialog is private, so reflection reads it in order to set its start folder.
        Dim dialog As SaveFileDialog = DirectCast(GetType(CDataLogForm).GetProperty("ExportFileDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mForm), SaveFileDialog)
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "datalog-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        ' Mono's dialog would start in the folder it last saw, gone once an earlier run ended.
        dialog.InitialDirectory = folder

        ' Each pass saves one format: the file-type list is the combo box with three items, the
        ' file name box is the other combo box of DropDown style, and Save is then pressed.
        For Each kind As String In {"csv", "gpx", "kml"}
            Dim path As String = IO.Path.Combine(folder, "log." & kind)
            Run("Export", Sub(form)
                              Dim types As ComboBox = Find(Of ComboBox)(form, Function(c) c.Items.Count = 3)
                              types.SelectedIndex = Array.IndexOf({"csv", "gpx", "kml"}, kind)
                              Find(Of ComboBox)(form, Function(c) c IsNot types AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                              Press("Save")(form)
                          End Sub)
        Next

        Dim csv() As String = IO.File.ReadAllLines(IO.Path.Combine(folder, "log.csv"))
        ' Nine CSV lines are a header plus one line for each of the eight entries.
        Assert.Equal(9, csv.Length)
        Assert.StartsWith("Sequence,Time,TypeName", csv(0))
        Assert.Contains("2,2024-05-01 09:30:00,Poll Category 1,9,", csv(2))
        Dim gpx As String = IO.File.ReadAllText(IO.Path.Combine(folder, "log.gpx"))
        ' Splitting on the tag and subtracting one counts its occurrences: four track points for
        ' eight entries, so not every entry gives one.
        Assert.Equal(4, gpx.Split({"<trkpt "}, StringSplitOptions.None).Length - 1)
        Assert.Contains("<trkpt lat=""52.52"" lon=""13.405""><time>2024-05-01T09:30:00Z</time>", gpx)
        ' KML writes coordinates as longitude, latitude, altitude, so entry 8's 13.3777 comes
        ' first.
        Assert.Contains("<coordinates>13.3777,52.5155,0</coordinates>", IO.File.ReadAllText(IO.Path.Combine(folder, "log.kml")))
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub EraseEmptiesTheTerminalLogOnlyAfterConfirmation()
        Connect()
        OpenForm()
        ' Cancel must leave all eight entries; only OK erases them, after which a retrieve finds
        ' none.
        Run("Erase", Press("Cancel"))
        Assert.Equal(8, Retrieve(Nothing).Count)
        Run("Erase", Press("OK"))
        Assert.Equal(0, Retrieve(Nothing).Count)
    End Sub

    <Fact>
    Public Sub GoogleEarthOffersTheDownloadOrOpensATemporaryKml()
        Connect()
        OpenForm()
        Run("Retrieve", Press("OK"))
        Table()
        Dim shown As New List(Of String)
        ' The answer records whether the dialog offered Yes and No or only OK, and declines with
        ' No when it can.
        Dim answer As Action(Of Form) = Sub(dialog)
                                            Dim buttons = Find(Of Button)(dialog, Function(b) b.Text.Replace("&", "") = "No")
                                            shown.Add(If(buttons Is Nothing, "OK", "YesNo"))
                                            Press(If(buttons Is Nothing, "OK", "No"))(dialog)
                                        End Sub
        Try
            ' Without the key the window offers the download once, and No declines it.
            Registry.CurrentUser.DeleteSubKeyTree(GoogleEarthKey, False)
            ' Nothing and EventArgs.Empty are passed as the click's sender and arguments.
            Run("MapGoogleEarthMenuItem_Click", answer, Nothing, EventArgs.Empty)
            Assert.Equal({"YesNo"}, shown)

            ' Installed: the grid goes to a new .kml in the temporary folder, handed to its program.
            Registry.CurrentUser.CreateSubKey(GoogleEarthKey).Close()
            ' Files present before the click are remembered so that the one new .kml can be picked
            ' out.
            Dim before As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.kml"))
            Run("MapGoogleEarthMenuItem_Click", answer, Nothing, EventArgs.Empty)
            Dim kml() As String = IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.kml").Where(Function(f) Not before.Contains(f)).ToArray()
            Assert.Single(kml)
            ' The file holds entry 2's position, with longitude first as KML orders it.
            Assert.Contains("<coordinates>13.405,52.52,0</coordinates>", IO.File.ReadAllText(kml(0)))
            IO.File.Delete(kml(0))
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(GoogleEarthKey, False)
        End Try
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub FilterDialogTurnsChoicesIntoTheQuery()
        ' The dialog is shown so its controls are created and their handlers run; Using disposes
        ' it afterwards.
        Using filter As New CDataLogFilterForm
            filter.Show()
            ' (All) is chosen at first: every listed type, every poll, the whole sequence range.
            Assert.Equal(AllTypes, filter.TypeMask)
            Assert.True(filter.IsDefaultMask)
            Assert.True(filter.UseSequence)
            Assert.Equal(0UI, filter.StartSequence)
            Assert.Equal(UInteger.MaxValue, filter.EndSequence)

            Named(Of RadioButton)(filter, "SequenceRadioButton").Checked = True
            Named(Of CheckBox)(filter, "ReverseOrderCheckBox").Checked = True
            Named(Of CheckBox)(filter, "ExcludeUploadedCheckBox").Checked = True
            Assert.Equal(&HD4, filter.Attributes)
            ' Unchecking the third poll list item clears bit 1 of PollMask while bit 0 stays set,
            ' and the masks are no longer the defaults.
            Named(Of CheckedListBox)(filter, "PollTypeCheckedListBox").SetItemChecked(2, False)
            Assert.Equal(1L, filter.PollMask And 3L)
            Assert.False(filter.IsDefaultMask)

            ' Times are entered in the chosen zone; the query asks in the terminal's (GMT).
            Named(Of RadioButton)(filter, "TimeRadioButton").Checked = True
            Assert.False(filter.UseSequence)
            Assert.Equal(&H54, filter.Attributes)
            Named(Of CheckBox)(filter, "AdjustTimeCheckBox").Checked = True
            ' A zone beyond ±12 hours leaves no entry chosen, and that adds no offset.
            Named(Of ComboBox)(filter, "AdjustTimeComboBox").SelectedIndex = -1
            Assert.Equal(TimeSpan.Zero, filter.TimeOffset)
            Named(Of ComboBox)(filter, "AdjustTimeComboBox").SelectedIndex = 14
            Assert.Equal(TimeSpan.FromHours(2), filter.TimeOffset)
            ' The date comes from the date picker and the time of day from the time picker, whose
            ' 1980 date is ignored; 10:00 entered at +2 hours becomes 08:00 GMT. No end was
            ' entered, so EndTime stays at Date.MaxValue.
            Named(Of DateTimePicker)(filter, "StartDatePicker").Value = New Date(2024, 5, 1)
            Named(Of DateTimePicker)(filter, "StartTimePicker").Value = New Date(1980, 1, 1, 10, 0, 0)
            Assert.Equal(New Date(2024, 5, 1, 8, 0, 0), filter.StartTime)
            Assert.Equal(Date.MaxValue, filter.EndTime)
        End Using
    End Sub

    <Fact>
    Public Sub RetrieveKeepsTheRangeOldestFirstAndShiftsSetTimes()
        Connect()

        ' Newest first by sequence 2 to 6, shown at GMT+02:00: the terminal walks down from 6.
        Dim entries As CDataLogEntries = Retrieve(Sub(r)
                                                      r.Attributes = &HC4
                                                      r.StartSequence = 2
                                                      r.EndSequence = 6
                                                      r.TimeOffset = TimeSpan.FromHours(2)
                                                  End Sub)
        ' Though asked for newest first, the entries come back oldest first. Entry 2, stamped
        ' before the clock was set, keeps its 1980 time unshifted, while entry 4's 10:15 is shown
        ' two hours later at 12:15.
        Assert.Equal(New UInteger() {2, 3, 4, 5, 6}, Sequences(entries))
        Assert.Equal(New Date(1980, 1, 1, 0, 30, 0), entries(0).Timestamp)
        Assert.Equal(New Date(2024, 5, 1, 12, 15, 0), entries(2).Timestamp)
        Assert.Equal(CDataLogEntry.EEntryType.TimeSequence, entries(1).EntryType)

        ' By time 10:10 to 10:50 without terminal status entries.
        entries = Retrieve(Sub(r)
                               r.UseSequence = False
                               r.StartTime = New Date(2024, 5, 1, 10, 10, 0)
                               r.EndTime = New Date(2024, 5, 1, 10, 50, 0)
                               ' No TimeOffset is set here, so the range is in terminal time, and
                               ' entry 4 at 10:15 falls inside it.
                               r.TypeMask = AllTypes And Not (1 << 13)
                           End Sub)
        Assert.Equal(New UInteger() {4, 6}, Sequences(entries))

        ' Only entries not yet uploaded.
        Assert.Equal(New UInteger() {5, 6, 8}, Sequences(Retrieve(Sub(r) r.Attributes = &H14)))
    End Sub

    <Fact>
    Public Sub RetrieveTellsOfNoReplyAndIsSilentOnceAborted()
        ' The listener accepts the connection but never writes, so the terminal never answers.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        mSerial = New CSerial
        mSerial.OpenSocket("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port)
        Dim terminal As Socket = listener.AcceptSocket()

        Dim messages As New List(Of String)
        Dim afterAbort As New List(Of String)
        Dim aborted As Boolean
        ' Two retrieves share one connection: silent is left to run until it reports, while
        ' stopped is aborted after 1.5 s.
        Dim silent As New CDataLogRetrieve(mSerial)
        Dim stopped As New CDataLogRetrieve(mSerial)
        AddHandler silent.OnMessage, Sub(text) messages.Add(text)
        AddHandler silent.OnComplete, Sub(entries) messages.Add("complete")
        ' Messages and progress count only once aborted is set, but completion counts at any time,
        ' so stopped must not complete either before or after the abort.
        AddHandler stopped.OnMessage, Sub(text) If aborted Then afterAbort.Add(text)
        AddHandler stopped.OnProgress, Sub(percent) If aborted Then afterAbort.Add("progress")
        AddHandler stopped.OnComplete, Sub(entries) afterAbort.Add("complete")
        silent.Start()
        stopped.Start()
        ' The sleeps total 7 s, which gives silent time to report that no reply came.
        Thread.Sleep(1500)
        aborted = True
        stopped.Abort()
        Thread.Sleep(5500)

        ' Exactly one message and no completion are expected: a retrieve that gets no reply does
        ' not raise OnComplete within the wait.
        Assert.Equal({"The terminal did not reply."}, messages)
        Assert.Empty(afterAbort)
        terminal.Close()
        listener.Stop()
    End Sub

#End Region

End Class
