''' <summary>
''' Collects the parameters of a data log query and exposes them to the caller through QueryType,
''' QueryValue and QueryMask. The query starts either at a sequence number or at a start time, given
''' as seconds since 1 January 1980 after an hour offset is applied. The radio button handlers
''' enable only the inputs that belong to the chosen mode. Item 0 of the log type list acts as an
''' All switch. The ItemCheck handler keeps it in step with the other items, and QueryMask turns the
''' checked items into bits.
''' </summary>
Public Class DataLogQueryForm

    Private Sub DataLogQueryForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With no type selected the mask would be 0, so All is checked; the ItemCheck handler then
        ' checks every other item.
        If Me.QueryMask = 0 Then
            Me.LogTypeCheckedListBox.SetItemChecked(0, True)
        End If
        StartDatePicker.Value = DateTime.UtcNow
        ' Only the time of day of this value is used, so this starts the time at midnight.
        StartTimePicker.Value = #1/1/1980#
        ' Index 12 gives a zero hour offset in StartTime.
        AdjustTimeComboBox.SelectedIndex = 12


    End Sub

    Public ReadOnly Property QueryType() As Integer
        Get
            If SequenceRadioButton.Checked Then
                ' The implicit return value starts at 0, so the result is 128 in sequence mode and
                ' 0 otherwise.
                QueryType = QueryType Or 128
            End If
        End Get
    End Property

    Public ReadOnly Property QueryValue() As UInt32
        Get
            If (SequenceRadioButton.Checked) Then
                Return CUInt(SequenceStartNumericUpDown.Value)
            Else
                Return StartTime
            End If
        End Get
    End Property

    Public ReadOnly Property QueryMask() As Integer
        Get
            Dim i As Integer
            Dim result As Integer = 0
            Static EllaNexSeries2LogType() As Integer = {1, _
                                                         2, _
                                                         7, _
                                                         9, _
                                                         10, _
                                                         11, _
                                                         12, _
                                                         13, _
                                                         14, _
                                                         15, _
                                                         16, _
                                                         17, _
                                                         18, _
                                                         19, _
                                                         20}

            For i = 1 To Me.LogTypeCheckedListBox.Items.Count - 1
                If Me.LogTypeCheckedListBox.GetItemChecked(i) Then
                    ' List item i sets the bit named by table entry i-1. For example, item 3 maps
                    ' to 7 and adds 128.
                    result = result Or (1 << EllaNexSeries2LogType(i - 1))
                End If
            Next

            Return result
        End Get
    End Property

    Private ReadOnly Property StartTime() As UInt32
        Get
            Dim Start As DateTime = StartDatePicker.Value.Date
            Start = Start.Add(StartTimePicker.Value.TimeOfDay)
            ' Index 12 adds 0 hours and index 7 adds 5 hours.
            Start = Start.AddHours(12 - AdjustTimeComboBox.SelectedIndex)
            Dim Epoch As New DateTime(1980, 1, 1)

            ' The conversion rounds, and throws OverflowException for times before 1980 or beyond
            ' the UInt32 range.
            Return Convert.ToUInt32(Start.Subtract(Epoch).TotalSeconds)
        End Get
    End Property

    Private Sub SequenceRadioButton_CheckedChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles SequenceRadioButton.CheckedChanged
        Me.SequenceStartNumericUpDown.Enabled = SequenceRadioButton.Checked
    End Sub

    Private Sub TimeRadioButton_CheckedChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
    Handles TimeRadioButton.CheckedChanged
        Me.StartTimePicker.Enabled = TimeRadioButton.Checked
        Me.StartDatePicker.Enabled = TimeRadioButton.Checked
        Me.AdjustTimeComboBox.Enabled = TimeRadioButton.Checked
    End Sub

    Private Sub LogTypeCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LogTypeCheckedListBox.ItemCheck
        'Handle the All case

        If (e.Index = 0) Then
            ' Checking items 1 and up fires this handler again for each one, which sets item 0 to
            ' Indeterminate. This guard stops that nested event from clearing the list.
            If e.NewValue <> CheckState.Indeterminate Then
                Dim i As Integer

                For i = 1 To Me.LogTypeCheckedListBox.Items.Count - 1
                    Me.LogTypeCheckedListBox.SetItemChecked(i, e.NewValue = CheckState.Checked)
                Next
            End If
        Else
            Me.LogTypeCheckedListBox.SetItemCheckState(0, CheckState.Indeterminate)
        End If

    End Sub
    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles SequenceStartNumericUpDown.Validated
        Dim dummy As Double

        ' Reading Value makes the control parse any typed text into Value.
        dummy = CDbl(CType(sender, NumericUpDown).Value)

    End Sub
End Class
