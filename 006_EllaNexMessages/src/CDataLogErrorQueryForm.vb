''' <summary>
''' Gathers the settings of a log error query from a dialog and exposes them as read-only values
''' that the caller reads after the dialog closes with OK. Load sets the defaults, the check and
''' radio handlers keep the related controls consistent, and OK closes the dialog only when the
''' interval fits. Each property reads the controls when it is called, so it reflects the form's
''' state at that moment.
''' </summary>
Public Class CDataLogErrorQueryForm

    Private Sub CDataLogErrorQueryForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When no log type is checked, checking item 0 fires ItemCheck, which also checks every
        ' other type.
        If Mask = 0 Then LogTypeCheckedListBox.SetItemChecked(0, True)
        StartDatePicker.Value = Date.UtcNow
        ' Only the time of day of this picker is used, so this sets midnight.
        StartTimePicker.Value = New Date(1980, 1, 1)
        ' Index 12 gives no shift in StartTime, which adds 12 minus the index in hours.
        AdjustTimeComboBox.SelectedIndex = 12
        SkipComboBox.SelectedIndex = 0
        IntervalDayComboBox.SelectedIndex = 0
        ' Only the time of day counts in Interval, so the default interval is 60 minutes.
        IntervalMinDateTimePicker.Value = New Date(1980, 1, 1, 1, 0, 0)
    End Sub

    Public ReadOnly Property RequestID() As Integer
        Get
            Return CInt(RequestIDNumericUpDown.Value)
        End Get
    End Property

    Public ReadOnly Property Attributes() As Integer
        Get
            ' The options are bit flags that can combine; for example, extended plus reverse order
            ' gives &H60.
            Dim value As Integer = &H0
            If ExtendedCheckBox.Checked Then value = value Or &H20S
            If ReverseOrderCheckBox.Checked Then value = value Or &H40S
            If ExcludeUploadedCheckBox.Checked Then value = value Or &H10S
            Return value
        End Get
    End Property

    Public ReadOnly Property StartTime() As UInteger
        Get
            Dim startdt As DateTime = StartDatePicker.Value.Date
            startdt = startdt.Add(StartTimePicker.Value.TimeOfDay)
            ' Index 0 adds 12 hours, 12 adds none, and 24 subtracts 12.
            startdt = startdt.AddHours(12 - AdjustTimeComboBox.SelectedIndex)
            ' The result is seconds since 1980-01-01, rounded by Convert; a time before that epoch
            ' makes the conversion throw an OverflowException.
            Return Convert.ToUInt32(startdt.Subtract(New Date(1980, 1, 1)).TotalSeconds)
        End Get
    End Property

    Public ReadOnly Property Interval() As Integer
        Get
            If SendIntervalRadioButton.Checked Then
                Dim ts As TimeSpan = IntervalMinDateTimePicker.Value.TimeOfDay
                Dim ds As New TimeSpan(IntervalDayComboBox.SelectedIndex, 0, 0, 0)
                ts = ts.Add(ds)
                ' For example, day index 1 plus 01:00 gives 1440 + 60 = 1500 minutes.
                Return CInt(ts.TotalMinutes)
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property Skip() As Integer
        Get
            Dim value As Integer
            If SendIntervalRadioButton.Checked Then
                ' When intervals are not chosen, value stays at its default of 0.
                value = SkipComboBox.SelectedIndex
            End If
            Return value
        End Get
    End Property

    Public ReadOnly Property Limit() As Integer
        Get
            Return CInt(CountNumericUpDown.Value)
        End Get
    End Property

    Public ReadOnly Property Mask() As UInt64
        Get
            Dim value As Decimal = 0
            ' Item 0 is the all-types toggle and is not counted, so item k maps to bit k-1. The
            ' loop runs from the highest item and doubles each time; items 1 and 3 checked give
            ' binary 101 = 5.
            For ndx As Integer = LogTypeCheckedListBox.Items.Count - 2 To 0 Step -1
                value *= 2
                If LogTypeCheckedListBox.GetItemChecked(ndx + 1) Then value += 1
            Next
            Return Convert.ToUInt64(value)
        End Get
    End Property

    Private Sub LogTypeCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LogTypeCheckedListBox.ItemCheck
        ' Item 0 acts as select-all, and an indeterminate state on it changes nothing.
        If e.Index = 0 Then
            If e.NewValue <> CheckState.Indeterminate Then
                For ndx As Integer = 1 To LogTypeCheckedListBox.Items.Count - 1
                    LogTypeCheckedListBox.SetItemChecked(ndx, (e.NewValue = CheckState.Checked))
                Next
            End If
        Else
            ' Any single change marks the select-all item as mixed.
            LogTypeCheckedListBox.SetItemCheckState(0, CheckState.Indeterminate)
        End If
    End Sub

    Private Sub SendIntervalRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendIntervalRadioButton.CheckedChanged
        ' These controls work only in interval mode, matching Interval and Skip, which return 0
        ' otherwise.
        SkipComboBox.Enabled = SendIntervalRadioButton.Checked
        IntervalDayComboBox.Enabled = SendIntervalRadioButton.Checked
        IntervalMinDateTimePicker.Enabled = SendIntervalRadioButton.Checked
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountNumericUpDown.Validated, RequestIDNumericUpDown.Validated
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' Reading Value makes the control parse any typed text, so later property reads see it.
        Dim dummy As Double = CDbl(nud.Value)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' 8191 minutes is 5 days 16:31. Only an interval within that closes the dialog with OK.
        If Interval > &H1FFF Then
            MessageBox.Show("The maximum interval is 5 days + 16:31.", "logerrquery Command", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Setting DialogResult closes the modal dialog with OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
