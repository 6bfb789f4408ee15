''' <summary>
''' A dialog that gathers the parameters of a log query: which record types to request, as bit
''' masks, where to start, and option flags. In each checked list, item 0 acts as an "all" entry.
''' CheckedListBox_ItemCheck keeps it in step with the other items, and the mask getters skip it and
''' turn the remaining items into bits. StartTimeOrSequence returns either the sequence number typed
''' by the user or StartTime, which is seconds since 1 January 1980 after an hour offset chosen in
''' the combo box. On load, any list with nothing selected gets its "all" entry checked.
''' </summary>
Public Class CDataLogQueryForm

    Private Sub CDataLogQueryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A zero mask means no item after 0 is checked. Checking item 0 then fires
        ' CheckedListBox_ItemCheck, which checks every other item too.
        If QueryMask = 0 Then
            LogTypeCheckedListBox.SetItemChecked(0, True)
        End If

        If PollMask = 0 Then
            PollTypeCheckedListBox.SetItemChecked(0, True)
        End If

        If StatusMask = 0 Then
            StatusTypeCheckedListBox.SetItemChecked(0, True)
        End If

        If ErrorMask = 0 Then
            ErrorTypeCheckedListBox.SetItemChecked(0, True)
        End If

        StartDatePicker.Value = Date.UtcNow
        ' Only the TimeOfDay part of this value is used by StartTime.
        StartTimePicker.Value = New DateTime(624511296000000000)

        ' Index 12 gives a zero-hour shift in StartTime.
        AdjustTimeComboBox.SelectedIndex = 12
    End Sub

    Public ReadOnly Property Attributes() As Integer
        Get
            Dim Result As Integer = 0
            ' The flags combine by Or. For example, sequence mode with reverse order gives 128 Or
            ' 64 Or 4 = 196.
            If SequenceRadioButton.Checked Then Result = Result Or 128
            If ReverseOrderCheckBox.Checked Then Result = Result Or 64
            If ExcludeUploadedCheckBox.Checked Then Result = Result Or 16
            ' Bit 4 is set whatever the user chooses.
            Result = Result Or 4
            Attributes = Result
        End Get
    End Property

    Public ReadOnly Property StartTimeOrSequence() As UInteger
        Get
            If SequenceRadioButton.Checked Then
                StartTimeOrSequence = CType(SequenceStartNumericUpDown.Value, UInteger)
            Else
                StartTimeOrSequence = StartTime
            End If
        End Get
    End Property

    Public ReadOnly Property QueryMask() As Integer
        Get
            Static logbit As Integer() = {1, 2, 7, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20}

            Dim i As Integer
            Dim Mask As Integer = 0
            For i = 1 To LogTypeCheckedListBox.Items.Count - 1

                If LogTypeCheckedListBox.GetItemChecked(i) Then
                    ' Item i maps to the bit numbered logbit(i - 1), not to bit i - 1. For
                    ' example, item 3 gives logbit(2) = 7, so the value is 128.
                    Mask = Mask Or (1 << logbit(i - 1))
                End If
            Next

            QueryMask = Mask
        End Get
    End Property

    Public ReadOnly Property PollMask() As Long
        Get
            PollMask = GetMask(PollTypeCheckedListBox)
        End Get

    End Property

    Public ReadOnly Property StatusMask() As Long
        Get
            StatusMask = GetMask(StatusTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property ErrorMask() As Long
        Get
            ErrorMask = GetMask(ErrorTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property IsDefaultMask() As Boolean
        Get
            ' True only when item 0 of the poll, status and error lists is fully Checked. An
            ' Indeterminate item 0 counts as not default.
            If PollTypeCheckedListBox.GetItemCheckState(0) <> CheckState.Checked OrElse _
            StatusTypeCheckedListBox.GetItemCheckState(0) <> CheckState.Checked OrElse _
            ErrorTypeCheckedListBox.GetItemCheckState(0) <> CheckState.Checked Then

                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Private Function GetMask(ByVal MyCheckedListBox As CheckedListBox) As Long

        Dim i As Integer
        Dim Mask As Long = 0
        For i = 1 To MyCheckedListBox.Items.Count - 1
            If MyCheckedListBox.GetItemChecked(i) Then
                ' Item i maps to bit i - 1. For example, with items 1 and 3 checked, the mask is 1
                ' Or 4 = 5.
                Mask = Mask Or (CLng(&H1) << (i - 1))
            End If
        Next
        GetMask = Mask

    End Function

    ' Calculate the start time in seconds
    Private ReadOnly Property StartTime() As UInteger
        Get
            Dim Start As Date = StartDatePicker.Value.Date.Add(StartTimePicker.Value.TimeOfDay)
            ' The offset is 12 minus the index. Index 0 adds 12 hours, index 12 adds none, and
            ' index 20 subtracts 8.
            Start = Start.AddHours(12 - AdjustTimeComboBox.SelectedIndex)
            ' A start before 1980 makes the value negative, and CUInt then throws an
            ' OverflowException.
            Return CUInt(Start.Subtract(New DateTime(1980, 1, 1)).TotalSeconds)
        End Get
    End Property

    Private Sub SequenceRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequenceRadioButton.CheckedChanged

        SequenceStartNumericUpDown.Enabled = SequenceRadioButton.Checked

    End Sub

    Private Sub TimeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeRadioButton.CheckedChanged

        StartTimePicker.Enabled = TimeRadioButton.Checked
        StartDatePicker.Enabled = TimeRadioButton.Checked
        AdjustTimeComboBox.Enabled = TimeRadioButton.Checked

    End Sub

    Private Sub CheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LogTypeCheckedListBox.ItemCheck, StatusTypeCheckedListBox.ItemCheck, PollTypeCheckedListBox.ItemCheck, ErrorTypeCheckedListBox.ItemCheck
        Dim MyList As CheckedListBox = CType(sender, CheckedListBox)

        If e.Index = 0 Then
            ' Indeterminate is set by the else branch below when a single item changes. Returning
            ' here stops that from checking or clearing every item.
            If e.NewValue = CheckState.Indeterminate Then Exit Sub
            Dim i As Integer
            For i = 1 To MyList.Items.Count - 1
                MyList.SetItemChecked(i, e.NewValue = CheckState.Checked)
            Next
        Else
            ' Marks the "all" entry as partial once an individual item is toggled.
            MyList.SetItemCheckState(0, CheckState.Indeterminate)
        End If
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As Object, ByVal e As EventArgs) Handles SequenceStartNumericUpDown.Validated
        Dim MyNumericUpDown As NumericUpDown = CType(sender, NumericUpDown)

        Dim MyValue As Double = CType(MyNumericUpDown.Value, Double)

    End Sub

    Private Sub LogTypeCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)

    End Sub

End Class
