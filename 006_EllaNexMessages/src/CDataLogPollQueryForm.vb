''' <summary>
''' Collects the settings for a log poll query from a dialog and exposes them as packed integers
''' through read-only properties, which the caller reads after the dialog returns OK. Each checked
''' list box uses item 0 as an "all" entry, and a shared ItemCheck handler keeps it in step with the
''' other items. Mask and PollMask turn the remaining items into bit flags. StartTime counts seconds
''' from 1980-01-01, shifted by a selectable hour offset. Interval and Skip depend on the interval
''' radio button, and OK closes the dialog only when Interval is within the allowed maximum.
''' </summary>
Public Class CDataLogPollQueryForm

    Private Sub DataLogPollQueryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty mask checks item 0, and the ItemCheck handler then checks every other item, so
        ' the dialog opens with all types selected.
        If Me.Mask = 0 Then
            LogTypeCheckedListBox.SetItemChecked(0, True)
        End If

        If Me.PollMask = 0 Then
            PollTypeCheckedListBox.SetItemChecked(0, True)
        End If

        Me.StartDatePicker.Value = DateTime.UtcNow
        ' Only the time of day of this picker is used by StartTime, so the 1980 date here just
        ' sets midnight.
        Me.StartTimePicker.Value = New DateTime(1980, 1, 1, 0, 0, 0)
        ' Index 12 is the zero-hour offset in StartTime.
        Me.AdjustTimeComboBox.SelectedIndex = 12
        Me.SkipComboBox.SelectedIndex = 0
        Me.IntervalDayComboBox.SelectedIndex = 0
        Me.IntervalMinDateTimePicker.Value = New DateTime(1980, 1, 1, 1, 0, 0)
    End Sub

#Region "Public Interface"

    Public ReadOnly Property RequestID() As Integer
        Get
            Return Convert.ToInt32(Me.RequestIDNumericUpDown.Value)
        End Get
    End Property

    Public ReadOnly Property Attributes() As Integer
        Get
            Dim int_attributes As Integer = 0

            If Me.ExtendedCheckBox.Checked Then
                ' The value starts at 0, so assigning here is the same as Or. With all three boxes
                ' checked the result is &H70.
                int_attributes = &H20
            End If
            If Me.ReverseOrderCheckBox.Checked Then
                int_attributes = int_attributes Or &H40
            End If
            If Me.ExcludeUploadedCheckBox.Checked Then
                int_attributes = int_attributes Or &H10
            End If

            Return int_attributes
        End Get
    End Property

    Public ReadOnly Property StartTime() As UInt32
        Get
            Dim start_time As DateTime

            start_time = StartDatePicker.Value.Date
            start_time = start_time.Add(StartTimePicker.Value.TimeOfDay)
            ' Index i adds 12 - i hours, so 12 adds nothing and 15 subtracts 3 hours.
            start_time = start_time.AddHours(12 - AdjustTimeComboBox.SelectedIndex)

            Dim origin As New DateTime(1980, 1, 1)

            ' A time before the origin gives negative seconds, which Convert.ToUInt32 rejects with
            ' an OverflowException.
            Return Convert.ToUInt32(start_time.Subtract(origin).TotalSeconds)
        End Get
    End Property

    Public ReadOnly Property Interval() As Integer
        Get
            If SendIntervalRadioButton.Checked Then
                Dim span As TimeSpan = IntervalMinDateTimePicker.Value.TimeOfDay
                Dim days As New TimeSpan(IntervalDayComboBox.SelectedIndex, 0, 0, 0)

                ' Whole days come from the combo index. For example, index 2 with a picker time of
                ' 01:30 gives 2*1440 + 90 = 2970 minutes.
                span = span.Add(days)

                Return CType(span.TotalMinutes, Integer)
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property Skip() As Integer
        Get
            If SendIntervalRadioButton.Checked Then
                ' When the radio button is unchecked, nothing is assigned, so the property returns
                ' Integer's default of 0.
                Skip = SkipComboBox.SelectedIndex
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
            Dim msk As Integer = 0

            For shift As Integer = 1 To LogTypeCheckedListBox.Items.Count - 1
                If LogTypeCheckedListBox.GetItemChecked(shift) Then
                    ' Item n maps to bit n-1. For example, items 1 and 3 checked give 1 Or 4 = 5.
                    msk = msk Or (1 << (shift - 1))
                End If
            Next

            Return msk
        End Get
    End Property

    Public ReadOnly Property PollMask() As Int64
        Get
            Return GetMask(Me.PollTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property IsDefaultMask() As Boolean
        Get
            ' This is true only when item 0 is fully checked, not when it is unchecked or
            ' Indeterminate.
            Return Me.PollTypeCheckedListBox.GetItemCheckState(0) = CheckState.Checked
        End Get
    End Property

#End Region

#Region "Event Handlers"

    Private Function GetMask(ByVal MyCheckedListBox As CheckedListBox) As Int64
        Dim msk As Int64 = 0

        For shift As Integer = 1 To MyCheckedListBox.Items.Count - 1
            If MyCheckedListBox.GetItemChecked(shift) Then
                msk = msk Or (CType(1, Int64) << (shift - 1))
            End If
        Next

        Return msk
    End Function

    Private Sub CheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles PollTypeCheckedListBox.ItemCheck, LogTypeCheckedListBox.ItemCheck
        Dim my_checked_list_box As CheckedListBox = CType(sender, CheckedListBox)

        If e.Index = 0 Then
            ' ItemCheck fires before the new state is stored. Each item changed in the loop sets
            ' item 0 to Indeterminate, and this guard stops that call from looping again. Item 0
            ' then takes e.NewValue once the handler returns.
            If Not (e.NewValue = CheckState.Indeterminate) Then
                For shift As Integer = 1 To my_checked_list_box.Items.Count - 1
                    my_checked_list_box.SetItemChecked(shift, (e.NewValue = CheckState.Checked))
                Next
            End If
        Else
            my_checked_list_box.SetItemCheckState(0, CheckState.Indeterminate)
        End If
    End Sub

    Private Sub SendIntervalRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendIntervalRadioButton.CheckedChanged
        ' Interval and Skip read these controls only while this button is checked.
        SkipComboBox.Enabled = Me.SendIntervalRadioButton.Checked
        IntervalDayComboBox.Enabled = Me.SendIntervalRadioButton.Checked
        IntervalMinDateTimePicker.Enabled = Me.SendIntervalRadioButton.Checked
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountNumericUpDown.Validated, RequestIDNumericUpDown.Validated
        Dim numeric_up_down As NumericUpDown = CType(sender, NumericUpDown)
        ' Reading Value makes the control take in any typed text that has not been committed yet.
        ' The result is thrown away.
        Dim void As Double = Convert.ToDouble(numeric_up_down.Value)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' &H1FFF is 8191 minutes, which is 5 days + 16:31, while the pickers allow up to 5 days +
        ' 23:59. Only an interval within that closes the dialog with OK.
        If Me.Interval > &H1FFF Then
            MessageBox.Show("The maximum interval is 5 days + 16:31.", "logpollquery Command", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

#End Region

End Class
