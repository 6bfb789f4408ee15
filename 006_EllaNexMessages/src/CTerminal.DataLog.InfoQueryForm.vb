''' <summary>
''' Collects the parameters of a log-information query from a dialog and exposes each as a read-only
''' value built from its controls at the moment it is read. The log, poll, status and error lists
''' use item 0 as an "all" switch kept in step by one shared ItemCheck handler, and their masks are
''' built from items 1 onward; the custom poll list has no such item. The start time becomes seconds
''' since 1980-01-01 after an hour adjustment, and interval and skip count only when interval
''' sending is chosen. OK closes the dialog only for an interval of at most 8191 minutes.
''' </summary>
Public Class CDataLogInfoQueryForm

    Private Sub CDataLogInfoQueryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Checking item 0 raises ItemCheck, which checks every other item, so a list with nothing
        ' chosen opens with everything chosen.
        If Mask = 0 Then LogTypeCheckedListBox.SetItemChecked(0, True)
        If PollMask = 0 Then PollTypeCheckedListBox.SetItemChecked(0, True)
        If StatusMask = 0 Then StatusTypeCheckedListBox.SetItemChecked(0, True)
        If ErrorMask = 0 Then ErrorTypeCheckedListBox.SetItemChecked(0, True)

        StartDatePicker.Value = DateTime.UtcNow
        ' StartTime uses only the time of day of this picker, so this sets it to midnight.
        StartTimePicker.Value = #1/1/1980#

        ' StartTime adds 12 minus this index in hours, so index 12 gives no shift, index 0 adds 12
        ' hours and index 14 subtracts 2.
        AdjustTimeComboBox.SelectedIndex = 12
        SkipComboBox.SelectedIndex = 0
        IntervalDayComboBox.SelectedIndex = 0
        ' With day index 0 this gives a starting interval of 60 minutes.
        IntervalMinDateTimePicker.Value = #1/1/1980 1:00:00 AM#
    End Sub

    Public ReadOnly Property RequestID() As Integer
        Get
            Return Convert.ToInt32(RequestIDNumericUpDown.Value)
        End Get
    End Property

    Public ReadOnly Property Attributes() As Integer
        Get
            Dim Result As Integer = 0

            ' Each checkbox sets its own bit, so the three combine freely; all three checked give
            ' &H70.
            If ExtendedCheckBox.Checked Then Result = Result Or &H20
            If ReverseOrderCheckBox.Checked Then Result = Result Or &H40
            If ExcludeUploadedCheckBox.Checked Then Result = Result Or &H10

            Return Result
        End Get
    End Property

    Public ReadOnly Property StartTime() As UInteger
        Get
            Dim MyDate As DateTime

            MyDate = StartDatePicker.Value.Date
            MyDate = MyDate.Add(StartTimePicker.Value.TimeOfDay)
            MyDate = MyDate.AddHours(12 - AdjustTimeComboBox.SelectedIndex)

            ' Convert.ToUInt32 rounds and throws OverflowException for a negative value, so the
            ' adjusted time must be at or after 1980-01-01.
            Return Convert.ToUInt32(MyDate.Subtract(New Date(1980, 1, 1)).TotalSeconds)
        End Get
    End Property

    Public ReadOnly Property Interval() As Integer
        Get
            Dim Result As TimeSpan

            If SendIntervalRadioButton.Checked Then
                Result = IntervalMinDateTimePicker.Value.TimeOfDay
                ' Example: day index 2 and time 3:15 give 2 × 1440 + 195 = 3075 minutes.
                Result = Result.Add(New TimeSpan(IntervalDayComboBox.SelectedIndex, 0, 0, 0))

                Return CInt(Result.TotalMinutes)
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property Skip() As Integer
        Get
            ' When interval sending is off no Return runs and the property yields the Integer
            ' default, 0.
            If SendIntervalRadioButton.Checked Then
                Return SkipComboBox.SelectedIndex
            End If
        End Get
    End Property

    Public ReadOnly Property Limit() As Integer
        Get
            Return Convert.ToInt32(CountNumericUpDown.Value)
        End Get
    End Property

    Public ReadOnly Property Mask() As Integer
        Get
            Static LogTypeBit() As Integer = {1, 2, 7, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20}
            Dim Result As Integer = 0

            For I As Integer = 1 To LogTypeCheckedListBox.Items.Count - 1
                If LogTypeCheckedListBox.GetItemChecked(I) Then
                    Result = Result Or (1 << LogTypeBit(I - 1))
                End If
            Next

            Return Result
        End Get
    End Property

    Public ReadOnly Property CustomPollMask() As Integer
        Get
            Dim Result As Integer = 0

            For I As Integer = 0 To CustomPollTypeCheckedListBox.Items.Count - 1
                If CustomPollTypeCheckedListBox.GetItemChecked(I) Then
                    Result = Result Or (1 << I)
                End If
            Next

            Return Result
        End Get
    End Property

    Public ReadOnly Property PollMask() As Long
        Get
            Return GetMask(PollTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property StatusMask() As Long
        Get
            Return GetMask(StatusTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property ErrorMask() As Long
        Get
            Return GetMask(ErrorTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property IsDefaultMask() As Boolean
        Get
            ' The log list is not included; a manual change to any other item leaves item 0
            ' indeterminate, which makes this False even when every item is checked.
            Return (PollTypeCheckedListBox.GetItemCheckState(0) = CheckState.Checked AndAlso _
                    StatusTypeCheckedListBox.GetItemCheckState(0) = CheckState.Checked AndAlso _
                    ErrorTypeCheckedListBox.GetItemCheckState(0) = CheckState.Checked)
        End Get
    End Property

    Private Function GetMask(ByVal MyCheckedListBox As System.Windows.Forms.CheckedListBox) As Long
        Dim Result As Long = 0

        For I As Integer = 1 To MyCheckedListBox.Items.Count - 1
            If MyCheckedListBox.GetItemChecked(I) Then
                Result = Result Or (1L << (I - 1))
            End If
        Next
        Return Result
    End Function

    Private Sub CheckedListBox_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LogTypeCheckedListBox.ItemCheck, PollTypeCheckedListBox.ItemCheck, StatusTypeCheckedListBox.ItemCheck, ErrorTypeCheckedListBox.ItemCheck
        Dim MyCheckedListBox As CheckedListBox = CType(sender, CheckedListBox)

        If e.Index = 0 Then
            ' Setting items from the loop below re-enters this handler and sets item 0 to
            ' Indeterminate; that nested event is skipped here so the loop does not run again, and
            ' item 0 then takes the value being applied.
            If e.NewValue <> CheckState.Indeterminate Then
                For I As Integer = 1 To MyCheckedListBox.Items.Count - 1
                    MyCheckedListBox.SetItemChecked(I, e.NewValue = CheckState.Checked)
                Next
            End If
        Else
            ' Any single change to items 1 onward marks item 0 as a partial selection.
            MyCheckedListBox.SetItemCheckState(0, System.Windows.Forms.CheckState.Indeterminate)
        End If
    End Sub

    Private Sub SendIntervalRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendIntervalRadioButton.CheckedChanged
        ' Skip and Interval read these controls only while this button is checked.
        SkipComboBox.Enabled = SendIntervalRadioButton.Checked
        IntervalDayComboBox.Enabled = SendIntervalRadioButton.Checked
        IntervalMinDateTimePicker.Enabled = SendIntervalRadioButton.Checked
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountNumericUpDown.Validated, RequestIDNumericUpDown.Validated
        Dim MyNumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        ' Reading Value makes the control commit text typed into it.
        Dim Result As Double = Convert.ToDouble(MyNumericUpDown.Value)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' 8191 is 5 * 1440 + 991 minutes, the 5 days + 16:31 in the message; only an interval
        ' within that closes the dialog with OK.
        If Interval > 8191 Then
            MessageBox.Show("The maximum interval is 5 days + 16:31.", "loginfoquery Command", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            ' Setting DialogResult closes a modal dialog; on the other branch the dialog stays
            ' open for correction.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
