''' <summary>
''' Collects the parameters of a log status query from a dialog and exposes them as read-only
''' numeric properties: request ID, attribute flags, a start time in seconds since 1 January 1980,
''' an optional interval in minutes with its skip count, a record limit and a bitmask of log types.
''' Load sets the defaults. The item-check handler keeps the first list entry as an "all" switch in
''' step with the others, and OK closes the dialog only when the interval fits.
''' </summary>
Public Class CDataLogStatusQueryForm

    Private Sub CDataLogStatusQueryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A zero mask means no individual type is checked, so the first entry is checked instead;
        ' the ItemCheck handler spreads that to every other entry.
        If Me.Mask = 0 Then
            Me.LogTypeCheckedListBox.SetItemChecked(0, True)
        End If

        Me.StartDatePicker.Value = Date.UtcNow
        Me.StartTimePicker.Value = #1/1/1980#
        ' Index 12 gives a zero-hour offset in StartTime, because 12 - 12 = 0.
        Me.AdjustTimeComboBox.SelectedIndex = 12
        Me.SkipComboBox.SelectedIndex = 0
        Me.IntervalDayComboBox.SelectedIndex = 0
        ' The default interval is one hour plus zero days.
        Me.IntervalMinDateTimePicker.Value = #1/1/1980 1:00:00 AM#

    End Sub

    ''
    ' Request ID from form.
    ''
    Public ReadOnly Property RequestID() As Integer

        Get
            Return Convert.ToInt32(Me.RequestIDNumericUpDown.Value)
        End Get

    End Property

    ''
    ' Attributes from form.
    ''
    Public ReadOnly Property Attributes() As Integer

        Get

            ' The flags are ORed together, so Extended and Reverse Order together give 32 Or 64 =
            ' 96.
            Dim Value As Integer = 0                ' fields value.

            If Me.ExtendedCheckBox.Checked Then
                Value = Value Or 32
            End If

            If Me.ReverseOrderCheckBox.Checked Then
                Value = Value Or 64
            End If

            If Me.ExcludeUploadedCheckBox.Checked Then
                Value = Value Or 16
            End If

            Return Value

        End Get

    End Property

    ''
    ' Start time from form.
    ''
    Public ReadOnly Property StartTime() As UInt32

        Get

            Dim Value As Date
            Dim Epoch As Date

            Value = Me.StartDatePicker.Value.Date
            Value = Value.Add(Me.StartTimePicker.Value.TimeOfDay)
            ' Index 12 adds nothing, index 0 adds 12 hours and index 20 subtracts 8 hours.
            Value = Value.AddHours(12 - Me.AdjustTimeComboBox.SelectedIndex)

            Epoch = #1/1/1980#
            ' For example, 2 January 1980 00:00 at index 12 gives 86400. Convert.ToUInt32 rounds
            ' the result and throws if it is negative or exceeds the UInt32 range.
            Return Convert.ToUInt32(Value.Subtract(Epoch).TotalSeconds)

        End Get

    End Property

    ''
    ' Interval from form.
    ''
    Public ReadOnly Property Interval() As Integer

        Get

            If Me.SendIntervalRadioButton.Checked Then

                Dim Value As TimeSpan
                Value = Me.IntervalMinDateTimePicker.Value.TimeOfDay
                Value = Value.Add(New TimeSpan(Me.IntervalDayComboBox.SelectedIndex, 0, 0, 0))
                ' For example, day index 1 with a time of 1:30 gives 1440 + 90 = 1530 minutes.
                Return CInt(Value.TotalMinutes)

            Else

                Return 0                ' ignored interval.

            End If

        End Get

    End Property

    ''
    ' Skip from form.
    ''
    Public ReadOnly Property Skip() As Integer

        Get

            ' leave at default value when interval is not configured.

            If Me.SendIntervalRadioButton.Checked Then
                ' Otherwise the getter ends without Return, so it yields the Integer default of 0.
                Return Me.SkipComboBox.SelectedIndex
            End If

        End Get

    End Property

    ''
    ' Limit from the form.
    ''
    Public ReadOnly Property Limit() As Integer

        Get
            Return Convert.ToInt32(Me.CountNumericUpDown.Value)
        End Get

    End Property

    ''
    ' Mask from form.
    ''
    Public ReadOnly Property Mask() As UInt64

        Get

            Dim Value As Decimal

            ' Entry I + 1 becomes bit I, built from the highest bit down, and entry 0 is left out.
            ' For example, with four entries and entries 1 and 3 checked, the value goes 1, 2, 5.
            For I As Integer = Me.LogTypeCheckedListBox.Items.Count - 2 To 0 Step -1
                Value *= 2
                If Me.LogTypeCheckedListBox.GetItemChecked(I + 1) Then
                    Value += 1
                End If
            Next

            Return Convert.ToUInt64(Value)

        End Get

    End Property

    Private Sub LogTypeCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LogTypeCheckedListBox.ItemCheck

        If e.Index = 0 Then         ' all elements.

            ' Individual changes set this state, so returning here stops them from clearing or
            ' checking everything.
            If e.NewValue = CheckState.Indeterminate Then
                Return              ' to prevent resulting in recursion.
            End If

            For I As Integer = 1 To Me.LogTypeCheckedListBox.Items.Count - 1
                Me.LogTypeCheckedListBox.SetItemChecked(I, e.NewValue = CheckState.Checked)
            Next

        Else                        ' individual element.

            ' This re-enters the handler with index 0 and Indeterminate, which returns early.
            Me.LogTypeCheckedListBox.SetItemCheckState(0, CheckState.Indeterminate)

        End If

    End Sub

    Private Sub SendIntervalRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendIntervalRadioButton.CheckedChanged

        ' The skip and interval inputs are editable only while sending by interval.
        Me.SkipComboBox.Enabled = Me.SendIntervalRadioButton.Checked
        Me.IntervalDayComboBox.Enabled = Me.SendIntervalRadioButton.Checked
        Me.IntervalMinDateTimePicker.Enabled = Me.SendIntervalRadioButton.Checked

    End Sub

    ''
    ' Manually triggers the validation process.
    ''
    Private Sub ForceNumericValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountNumericUpDown.Validated, RequestIDNumericUpDown.Validated

        Dim Control As NumericUpDown
        Dim Element As Double

        Control = CType(sender, NumericUpDown)
        ' Reading Value makes the control take in any typed text; the result itself is discarded.
        Element = Convert.ToDouble(Control.Value)

    End Sub

    ''
    ' Disallow higher values.
    ''
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' 8191 is the largest accepted interval. OKButton returns no result of its own, so a
        ' higher one leaves the dialog open.
        If Me.Interval > 8191 Then
            ' 8191 minutes is 5 × 1440 + 991, which is 5 days plus 16:31.
            MessageBox.Show("The maximum interval is 5 days + 16:31.", "logstatquery Command", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
