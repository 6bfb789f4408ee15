' A Windows Forms dialog that collects filter settings for a data log: which log types to include,
' an optional sequence-number range, an optional time range and an hour offset for the entered
' times. Callers read its read-only properties after the dialog closes, and each one turns the
' current control state into a value. When a limit's checkbox is off, the property returns an open
' limit instead: 0, UInteger.MaxValue, Date.MinValue or Date.MaxValue. The event handlers keep the
' controls consistent: radio buttons reset and enable their checkbox pair, and checkboxes enable
' their pickers. The "(All)" list item drives the other type items. StartTime and EndTime both
' subtract TimeOffset.
Imports System.Windows.Forms

Public Class FDataLogFilter
    ''' <summary>
    ''' Maps each type item to a bit position, with list index minus one as the array index because
    ''' item 0 is "(All)". For example, item 1 maps to bit 1 (value 2) and item 3 maps to bit 7
    ''' (value 128). The list must not have more type items than this array has entries, or TypeMask
    ''' goes out of range.
    ''' </summary>
    Private mTypeMaskBits() As Integer = { _
            1, _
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
            20 _
        }

    Private Sub FDataLogFilter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Select (All)
        If (Me.TypeMask = 0) Then
            ' A mask of 0 means no type is checked. Checking "(All)" then raises ItemCheck, which
            ' checks every type item.
            LogTypeCheckedListBox.SetItemChecked(0, True)
        End If

    End Sub

    Public ReadOnly Property TimeOffset() As TimeSpan
        Get
            If AdjustTimeCheckBox.Checked AndAlso AdjustTimeComboBox.SelectedIndex >= 0 Then
                ' Combo index 0 to 24 stands for -12 to +12 hours. Index 12 gives no shift, and
                ' index 17 gives +5 hours.
                Dim lHoursOffset As Integer = AdjustTimeComboBox.SelectedIndex - 12
                Return New TimeSpan(lHoursOffset, 0, 0)
            Else
                ' No shift applies when adjustment is off or no hour is selected.
                Return New TimeSpan(0)
            End If
        End Get
    End Property

    Public ReadOnly Property TypeMask() As Integer
        Get
            Dim lTypeMask As Integer
            For lIndex As Integer = 1 To LogTypeCheckedListBox.Items.Count - 1   ' Skip "(All)"
                If LogTypeCheckedListBox.GetItemChecked(lIndex) Then
                    ' With items 1 and 3 checked, the result is (1 << 1) Or (1 << 7) = 2 Or 128 =
                    ' 130.
                    lTypeMask = lTypeMask Or (1 << Me.mTypeMaskBits(lIndex - 1))
                End If
            Next

            Return lTypeMask
        End Get
    End Property


    Public ReadOnly Property StartSequence() As UInteger
        Get
            If SequenceStartCheckBox.Checked Then
                Return Convert.ToUInt32(SequenceStartNumericUpDown.Value)
            Else
                Return Convert.ToUInt32(0)
            End If
        End Get
    End Property

    Public ReadOnly Property EndSequence() As UInteger
        Get
            If SequenceEndCheckBox.Checked Then
                Return Convert.ToUInt32(SequenceEndNumericUpDown.Value)
            Else
                Return UInteger.MaxValue
            End If
        End Get
    End Property

    Public ReadOnly Property StartTime() As Date
        Get
            If TimeStartCheckBox.Checked Then
                ' Takes the date from the date picker and the time of day from the time picker,
                ' then removes the offset. With a +2 hour offset, an entered 10:00 becomes 08:00.
                Return StartDatePicker.Value.Date.Add(StartTimePicker.Value.TimeOfDay).Subtract(Me.TimeOffset)
            Else
                Return Date.MinValue
            End If
        End Get
    End Property

    Public ReadOnly Property EndTime() As Date
        Get
            If TimeEndCheckBox.Checked Then
                Return EndDatePicker.Value.Date.Add(EndTimePicker.Value.TimeOfDay).Subtract(Me.TimeOffset)
            Else
                Return Date.MaxValue
            End If
        End Get
    End Property

    Private Sub AdjustTimeCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjustTimeCheckBox.CheckedChanged
        If AdjustTimeCheckBox.Checked Then
            AdjustTimeComboBox.Enabled = True

            If AdjustTimeComboBox.SelectedIndex = -1 Then
                ' Uses the local machine's UTC offset as the default, rounded to whole hours. If
                ' it falls outside ±12, nothing is selected and TimeOffset stays zero.
                Dim lHoursOffset As Integer = CInt(Math.Round(Now.Subtract(Date.UtcNow).TotalHours))
                If lHoursOffset >= -12 AndAlso lHoursOffset <= 12 Then
                    AdjustTimeComboBox.SelectedIndex = 12 + lHoursOffset
                End If
            End If
        Else
            AdjustTimeComboBox.Enabled = False
        End If
    End Sub

    Private Sub SequenceRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequenceRadioButton.CheckedChanged
        If SequenceRadioButton.Checked Then
            ' Entering sequence mode turns on the start limit by default. Leaving it clears both
            ' limits, so StartSequence and EndSequence return open bounds.
            SequenceStartCheckBox.Checked = True
            SequenceStartCheckBox.Enabled = True
            SequenceEndCheckBox.Enabled = True
        Else
            SequenceStartCheckBox.Checked = False
            SequenceEndCheckBox.Checked = False
            SequenceStartCheckBox.Enabled = False
            SequenceEndCheckBox.Enabled = False
        End If
    End Sub

    Private Sub SequenceStartCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequenceStartCheckBox.CheckedChanged
        SequenceStartNumericUpDown.Enabled = SequenceStartCheckBox.Checked
    End Sub

    Private Sub SequenceEndCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequenceEndCheckBox.CheckedChanged
        SequenceEndNumericUpDown.Enabled = SequenceEndCheckBox.Checked
    End Sub

    Private Sub TimeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeRadioButton.CheckedChanged
        If TimeRadioButton.Checked Then
            TimeStartCheckBox.Checked = True
            TimeStartCheckBox.Enabled = True
            TimeEndCheckBox.Enabled = True
        Else
            ' Clearing both limits makes StartTime and EndTime return Date.MinValue and
            ' Date.MaxValue.
            TimeStartCheckBox.Checked = False
            TimeEndCheckBox.Checked = False
            TimeStartCheckBox.Enabled = False
            TimeEndCheckBox.Enabled = False
        End If
    End Sub

    Private Sub TimeStartCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeStartCheckBox.CheckedChanged
        If TimeStartCheckBox.Checked Then
            StartTimePicker.Enabled = True
            StartDatePicker.Enabled = True

            ' MinDate marks a picker that has never been set. The first time it is enabled, it
            ' gets today's date at midnight. Only TimeOfDay is read from the time picker, so its
            ' 1980 date has no effect.
            If StartDatePicker.Value = StartDatePicker.MinDate Then
                StartDatePicker.Value = Now
                StartTimePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
            End If
        Else
            StartTimePicker.Enabled = False
            StartDatePicker.Enabled = False
        End If
    End Sub

    Private Sub TimeEndCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeEndCheckBox.CheckedChanged
        If TimeEndCheckBox.Checked Then
            EndDatePicker.Enabled = True
            EndTimePicker.Enabled = True

            If EndDatePicker.Value = EndDatePicker.MinDate Then
                ' The end date defaults to the start date, or to today if no start is set, at
                ' 23:59:59 so the range covers the whole day.
                If StartDatePicker.Value = StartDatePicker.MinDate Then
                    EndDatePicker.Value = Now
                Else
                    EndDatePicker.Value = StartDatePicker.Value
                End If
                EndTimePicker.Value = New Date(1980, 1, 1, 23, 59, 59, 0)
            End If
        Else
            EndDatePicker.Enabled = False
            EndTimePicker.Enabled = False
        End If
    End Sub

    Private Sub LogTypeCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LogTypeCheckedListBox.ItemCheck
        Const cAllIndex As Integer = 0

        If e.Index = cAllIndex Then                     ' Item (All)
            ' ItemCheck fires before the state changes, so e.NewValue holds the coming state. The
            ' Indeterminate value set by the other branch comes back through this handler and must
            ' not cascade to the other items.
            If e.NewValue <> CheckState.Indeterminate Then
                ' Item is being checked or unchecked
                For lIndex As Integer = 1 To LogTypeCheckedListBox.Items.Count - 1  ' Skip "(All)"
                    LogTypeCheckedListBox.SetItemChecked(lIndex, e.NewValue = CheckState.Checked)
                Next
            End If
        Else
            ' Any individual change marks "(All)" as mixed. During the loop above this also
            ' happens, but afterwards "(All)" receives its own pending NewValue.
            LogTypeCheckedListBox.SetItemCheckState(cAllIndex, CheckState.Indeterminate)
        End If
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As EventArgs) _
        Handles SequenceStartNumericUpDown.Validated, _
                SequenceEndNumericUpDown.Validated
        ' Both sequence boxes share this handler, and sender tells which one raised it.
        Dim lNumUpDown As NumericUpDown = DirectCast(sender, NumericUpDown)

        Dim lValue As Double = Convert.ToDouble(lNumUpDown.Value)
    End Sub
End Class
