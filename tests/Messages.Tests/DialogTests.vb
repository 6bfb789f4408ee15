Imports System.Windows.Forms
Imports EllaNex.Messages
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DialogTests
    ''' <summary>
    ''' Runs BuildCommandWithDialog while a timer fills the dialog it opens and presses OK.
    ''' </summary>
    Private Shared Function Build(Of T As Form)(ByVal Command As String, ByVal Fill As Action(Of T)) As String
        ' The timer ticks on the UI thread, and those ticks are delivered by the modal loop of the
        ' dialog that BuildCommandWithDialog shows. Because of that, Fill runs while the dialog is
        ' open. The 50 ms interval sets how often the open forms are polled.
        Dim Timer As New Timer With {.Interval = 50}
        AddHandler Timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       ' Waiting for Visible skips forms that exist but are not
                                       ' yet shown. Stopping the timer before Fill makes sure each
                                       ' Build call handles only one dialog, once.
                                       If TypeOf f Is T AndAlso f.Visible Then
                                           Timer.Stop()
                                           Fill(CType(f, T))
                                           ' Pressing the form's AcceptButton runs the dialog's
                                           ' own OK logic, which produces the command line that is
                                           ' returned.
                                           CType(f.AcceptButton, Button).PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Timer.Start()
        Try
            Return CTerminalCommand.BuildCommandWithDialog(Nothing, Command)
        Finally
            ' Disposing in Finally stops the timer even when the call throws, so it cannot press a
            ' button on a later test's dialog.
            Timer.Dispose()
        End Try
    End Function

    ''' <summary>A control of a dialog, found by name.</summary>
    Friend Shared Function C(Of T As Control)(ByVal f As Control, ByVal Name As String) As T
        ' Find with searchAllChildren True searches nested containers. Indexing (0) throws when no
        ' control has the name, which fails the test. This is Friend so SendMessageFormTests can
        ' reuse it.
        Return CType(f.Controls.Find(Name, True)(0), T)
    End Function

    <Fact>
    Public Sub EachQueryDialogReturnsALineTheEncoderTakes()
        Dim Lines As New List(Of String)
        ' An action that only returns accepts the dialog with its default values.
        Lines.Add(Build(Of CDataLogQueryForm)("logquery", Sub(f) Return))
        Lines.Add(Build(Of CDataLogQueryForm)("logstatus 1 2 3", Sub(f) Return))
        Lines.Add(Build(Of CDataLogPollQueryForm)("logpollquery", Sub(f) C(Of NumericUpDown)(f, "RequestIDNumericUpDown").Value = 7))
        Lines.Add(Build(Of CDataLogStatusQueryForm)("logstatquery", Sub(f) C(Of NumericUpDown)(f, "RequestIDNumericUpDown").Value = 7))
        Lines.Add(Build(Of CDataLogInfoQueryForm)("loginfoquery", Sub(f) C(Of NumericUpDown)(f, "RequestIDNumericUpDown").Value = 7))
        Lines.Add(Build(Of CDataLogErrorQueryForm)("logerrquery", Sub(f) C(Of NumericUpDown)(f, "RequestIDNumericUpDown").Value = 7))
        Dim Names() As String = {"logquery", "logstatus", "logpollquery", "logstatquery", "loginfoquery", "logerrquery"}
        For i As Integer = 0 To Names.Length - 1
            Assert.StartsWith(Names(i) & " ", Lines(i))
            ' A non-Nothing byte array means the encoder accepts each line the dialogs produce.
            Assert.NotNull(CTerminalCommand.CommandToBytes(Lines(i)))
            ' Only the last four dialogs had their request ID set to 7; it must come back as the
            ' second word.
            If i >= 2 Then Assert.Equal("7", Lines(i).Split(" "c)(1))
        Next
        Assert.Null(CTerminalCommand.BuildCommandWithDialog(Nothing, "getstat 5"))
    End Sub

    <Fact>
    Public Sub SkipIsSentOnlyWithAnInterval()
        ' The skip value is the sixth word of the line.
        Dim SkipWord As Func(Of String, String) = Function(Line) Line.Split(" "c)(5)
        Assert.Equal("2", SkipWord(Build(Of CDataLogPollQueryForm)("logpollquery", Sub(f)
                                                                                        C(Of RadioButton)(f, "SendIntervalRadioButton").Checked = True
                                                                                        C(Of ComboBox)(f, "SkipComboBox").SelectedIndex = 2
                                                                                    End Sub)))
        ' With Send All chosen, the skip goes out as 0 even though the combo still has index 2
        ' selected.
        Assert.Equal("0", SkipWord(Build(Of CDataLogErrorQueryForm)("logerrquery", Sub(f)
                                                                                      C(Of RadioButton)(f, "SendAllRadioButton").Checked = True
                                                                                      C(Of ComboBox)(f, "SkipComboBox").SelectedIndex = 2
                                                                                  End Sub)))
    End Sub

    <Fact>
    Public Sub AnIntervalPastTheMaximumKeepsTheDialogOpen()
        ' OK with 5 days 20:00 shows the box and leaves the dialog as it was. Once the box is
        ' closed, 1 day and OK return 1 day 20:00, 2640 (a50) minutes, as the fifth word.
        Dim Boxes As Integer = 0
        ' Steps marks that the first OK has been sent, and Boxes counts the other visible forms,
        ' which are closed as they appear.
        Dim Steps As Integer = 0
        Dim Timer As New Timer With {.Interval = 50}
        AddHandler Timer.Tick, Sub()
                                   ' ToArray takes a snapshot because closing a box changes
                                   ' OpenForms while it is being walked.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToArray()
                                       If Not TypeOf f Is CDataLogErrorQueryForm Then
                                           Boxes += 1
                                           ' Setting DialogResult on a modal box closes it.
                                           f.DialogResult = DialogResult.OK
                                       ElseIf Steps = 0 Then
                                           Steps = 1
                                           C(Of RadioButton)(f, "SendIntervalRadioButton").Checked = True
                                           C(Of ComboBox)(f, "IntervalDayComboBox").SelectedIndex = 5
                                           C(Of DateTimePicker)(f, "IntervalMinDateTimePicker").Value = New Date(1980, 1, 1, 20, 0, 0)
                                           ' The click comes as a message of its own, as a user's does.
                                           f.BeginInvoke(New MethodInvoker(AddressOf CType(f.AcceptButton, Button).PerformClick))
                                       ElseIf Boxes = 1 Then
                                           Timer.Stop()
                                           ' Changing only the day leaves the picker's 20:00,
                                           ' giving the 1 day 20:00 the comment above expects.
                                           C(Of ComboBox)(f, "IntervalDayComboBox").SelectedIndex = 1
                                           CType(f.AcceptButton, Button).PerformClick()
                                       End If
                                   Next
                               End Sub
        Timer.Start()
        Dim Line As String
        Try
            Line = CTerminalCommand.BuildCommandWithDialog(Nothing, "logerrquery")
        Finally
            Timer.Dispose()
        End Try
        Assert.Equal(1, Boxes)
        ' The ?. makes a Nothing line fail this assertion instead of throwing a
        ' NullReferenceException.
        Assert.Equal("a50", Line?.Split(" "c)(4))
    End Sub

    <Fact>
    Public Sub HolidayDialogsReturnQuarterMonthsAndDays()
        ' OK waits for a month, as no quarter can be sent without one.
        Assert.False(CType(New CCurfewGetHolidayForm().AcceptButton, Button).Enabled)
        Assert.Equal("getholiday oct 9", Build(Of CCurfewGetHolidayForm)("getholiday", Sub(f)
                                                                                        ' Two months are checked, yet the expected line
                                                                                        ' names only oct.
                                                                                        C(Of CheckedListBox)(f, "MonthCheckedListBox").SetItemChecked(9, True)
                                                                                        C(Of CheckedListBox)(f, "MonthCheckedListBox").SetItemChecked(0, True)
                                                                                    End Sub))
        Dim Line As String = Build(Of CCurfewSetHolidayForm)("setholiday", Sub(f)
                                                                               C(Of CheckedListBox)(f, "MonthCheckedListBox").SetItemChecked(0, True)
                                                                               C(Of CheckedListBox)(f, "MonthCheckedListBox").SetItemChecked(1, True)
                                                                               ' Selects 1 and 2 January 2020 before Add, which the
                                                                               ' expected line reports as "jan 3 3 0".
                                                                               C(Of MonthCalendar)(f, "HolidayMonthCalendar").SetSelectionRange(New Date(2020, 1, 1), New Date(2020, 1, 2))
                                                                               C(Of Button)(f, "AddButton").PerformClick()
                                                                           End Sub)
        Assert.Equal("setholiday jan 3 3 0", Line)
        ' The built holiday line must encode to exactly 12 bytes.
        Assert.Equal(12, CTerminalCommand.CommandToBytes(Line).Length)
    End Sub

    <Fact>
    Public Sub HolidayOnFebruary29IsShownInLaterYears()
        ' Show instead of ShowDialog keeps the test running, and Using disposes the form at the
        ' end.
        Using f As New CCurfewSetHolidayForm
            f.Show()
            Dim Calendar As MonthCalendar = C(Of MonthCalendar)(f, "HolidayMonthCalendar")
            C(Of CheckedListBox)(f, "MonthCheckedListBox").SetItemChecked(1, True)
            ' 2020 is a leap year, so 29 February is a real date to add.
            Calendar.SetDate(New Date(2020, 2, 29))
            C(Of Button)(f, "AddButton").PerformClick()
            ' The calendar reaches this year, and in a year without the 29th it shows the 28th.
            Calendar.SetDate(New Date(2026, 3, 1))
            ' Going through -1 first raises a selection change even when item 0 was already
            ' selected, so the form moves the calendar to the holiday again.
            C(Of ListBox)(f, "HolidayListBox").SelectedIndex = -1
            C(Of ListBox)(f, "HolidayListBox").SelectedIndex = 0
            ' 2026 is not a leap year, so 29 February is shown as the 28th.
            Assert.Equal(New Date(2026, 2, 28), Calendar.SelectionStart)
        End Using
    End Sub
End Class
