' Collects data-log filter choices from dialog controls and exposes them as read-only properties:
' an attribute bit set, an hour offset, type masks from four checked lists, and a sequence-number
' or time range. Every property recomputes its value from the current control state on each read.
' The CheckedChanged handlers enable a control only when its option applies and fill in defaults,
' so unchecked options fall back to open-ended bounds. One shared ItemCheck handler makes item 0
' of each checked list an all-or-none toggle, which Load and IsDefaultMask both rely on.
Imports System.Windows.Forms

Public Class CDataLogFilterForm

    ''' <summary>
    ''' Maps LogTypeCheckedListBox item I (from 1) to the bit position in entry I-1, so that list
    ''' can hold at most 15 items after item 0.
    ''' </summary>
    Private mTypeMaskBits() As Integer = {1, 2, 7, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20}
    Private Sub CDataLogFilterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set defaults
        If TypeMask = 0 Then LogTypeCheckedListBox.SetItemChecked(0, True)
        If PollMask = 0 Then PollTypeCheckedListBox.SetItemChecked(0, True)
        If StatusMask = 0 Then StatusTypeCheckedListBox.SetItemChecked(0, True)
        If ErrorMask = 0 Then ErrorTypeCheckedListBox.SetItemChecked(0, True)
    End Sub

    Public ReadOnly Property Attributes() As Integer
        Get
            ' Flags are ORed together. For example, with sequence order and reverse order chosen
            ' and uploaded entries kept, the result is &H80 Or &H40 Or &H4 = &HC4.
            Dim attr As Integer = 0

            If SequenceRadioButton.Checked Then attr = attr Or &H80
            If ReverseOrderCheckBox.Checked Then attr = attr Or &H40
            If (ExcludeUploadedCheckBox.Checked) Then attr = attr Or &H10
            attr = attr Or &H4 ' Always exclude deleted entries
            Return attr
        End Get
    End Property

    Public ReadOnly Property TimeOffset() As TimeSpan
        Get
            ' The combo index maps to an hour offset from -12 to +12. For example, index 14 gives
            ' +2 hours. With the box unchecked or nothing selected, the offset is zero.
            If AdjustTimeCheckBox.Checked AndAlso AdjustTimeComboBox.SelectedIndex <> -1 Then
                Dim Offset As Integer = AdjustTimeComboBox.SelectedIndex - 12
                Return New TimeSpan(Offset, 0, 0)
            End If
            Return New TimeSpan(0)
        End Get
    End Property

    Public ReadOnly Property TypeMask() As Integer
        Get
            ' Item 0 is the all toggle and adds no bit. For example, with items 1 and 3 checked,
            ' bits 1 and 7 are set, giving 2 Or 128 = 130.
            Dim Mask As Integer = 0
            For I As Integer = 1 To LogTypeCheckedListBox.Items.Count - 1
                If LogTypeCheckedListBox.GetItemChecked(I) Then Mask = Mask Or (1 << mTypeMaskBits(I - 1))
            Next
            Return Mask
        End Get
    End Property

    Public ReadOnly Property UseSequence() As Boolean
        Get
            Return Not TimeRadioButton.Checked
        End Get
    End Property

    Public ReadOnly Property StartSequence() As UInt32
        Get
            If SequenceStartCheckBox.Checked Then
                ' Decimal Value is converted to UInt32. A start of 0 and an end of UInt32.MaxValue
                ' are the open bounds used when a limit is unchecked.
                Return SequenceStartNumericUpDown.Value
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property EndSequence() As UInt32
        Get
            If SequenceEndCheckBox.Checked Then
                Return SequenceEndNumericUpDown.Value
            Else
                Return UInt32.MaxValue
            End If
        End Get
    End Property

    Public ReadOnly Property PollMask() As Int64
        Get
            Return GetMask(PollTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property StatusMask() As Int64
        Get
            Return GetMask(StatusTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property ErrorMask() As Int64
        Get
            Return GetMask(ErrorTypeCheckedListBox)
        End Get
    End Property

    Public ReadOnly Property IsDefaultMask() As Boolean
        Get
            ' True only when item 0 of the poll, status and error lists is fully Checked.
            ' Indeterminate counts as not default, and the log-type list is not consulted.
            If PollTypeCheckedListBox.GetItemCheckState(0) <> CheckState.Checked Then Return False
            If StatusTypeCheckedListBox.GetItemCheckState(0) <> CheckState.Checked Then Return False
            If ErrorTypeCheckedListBox.GetItemCheckState(0) <> CheckState.Checked Then Return False
            Return True
        End Get
    End Property

    Private Function GetMask(ByVal MyCheckedListBox As CheckedListBox) As Int64
        Dim Mask As Int64 = 0
        For I As Integer = 1 To MyCheckedListBox.Items.Count - 1
            If MyCheckedListBox.GetItemChecked(I) Then Mask = Mask Or (&H1L << (I - 1))
        Next
        Return Mask
    End Function

    Public ReadOnly Property StartTime() As Date
        Get
            If TimeStartCheckBox.Checked Then
                ' Takes the date part from the date picker and the time of day from the time
                ' picker, then subtracts the offset. For example, 10:00 with a +2 offset yields
                ' 08:00. Nothing gives Date.MinValue as an open lower bound.
                Return StartDatePicker.Value.Date.Add(StartTimePicker.Value.TimeOfDay).Subtract(TimeOffset)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property EndTime() As Date
        Get
            If TimeEndCheckBox.Checked Then
                Return EndDatePicker.Value.Date.Add(EndTimePicker.Value.TimeOfDay).Subtract(TimeOffset)
            Else
                Return Date.MaxValue
            End If
        End Get
    End Property

    Private Sub AdjustTimeCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjustTimeCheckBox.CheckedChanged
        If AdjustTimeCheckBox.Checked Then
            AdjustTimeComboBox.Enabled = True
            If AdjustTimeComboBox.SelectedIndex = -1 Then
                ' select local time zone
                Dim LocalTimeZone As Integer = Now.Subtract(Date.UtcNow).TotalHours
                If LocalTimeZone >= -12 And LocalTimeZone <= 12 Then
                    AdjustTimeComboBox.SelectedIndex = 12 + LocalTimeZone
                End If
            End If
        Else
            ' Clearing the selection makes TimeOffset zero and lets the local zone be chosen again
            ' the next time the box is checked.
            AdjustTimeComboBox.SelectedIndex = -1
            AdjustTimeComboBox.Enabled = False
        End If
    End Sub

    Private Sub SequenceRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequenceRadioButton.CheckedChanged
        ' Set default for sequence
        If SequenceRadioButton.Checked Then
            ' Checking the start box also enables its NumericUpDown through that box's own
            ' handler. Clearing both boxes in the Else branch makes StartSequence and EndSequence
            ' return 0 and UInt32.MaxValue.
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
            ' With both boxes cleared, StartTime returns Nothing and EndTime returns
            ' Date.MaxValue, so the time range is unbounded.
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
            ' MinDate means the picker was never set. The time picker's date is fixed and only its
            ' TimeOfDay is read by StartTime, so the default start is midnight today.
            If StartDatePicker.Value = StartDatePicker.MinDate Then
                'set default value if minimum date is assigned
                StartDatePicker.Value = Now
                StartTimePicker.Value = New DateTime(1980, 1, 1, 0, 0, 0, 0)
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
            ' The end date defaults to the chosen start date, or today if there is none. The time
            ' is set to 23:59:59 so the range covers the whole day.
            If EndDatePicker.Value = EndDatePicker.MinDate Then
                ' set default value if minimum date is assigned
                If StartDatePicker.Value = StartDatePicker.MinDate Then
                    EndDatePicker.Value = Now
                Else
                    EndDatePicker.Value = StartDatePicker.Value
                End If
                EndTimePicker.Value = New DateTime(1980, 1, 1, 23, 59, 59, 0)
            End If
        Else
            EndDatePicker.Enabled = False
            EndTimePicker.Enabled = False
        End If
    End Sub

    Private Sub CheckedListBox_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LogTypeCheckedListBox.ItemCheck, StatusTypeCheckedListBox.ItemCheck, PollTypeCheckedListBox.ItemCheck, ErrorTypeCheckedListBox.ItemCheck
        Dim MyCheckedListBox As CheckedListBox = sender
        If e.Index = 0 Then
            ' Each item change below sets item 0 to Indeterminate, which re-enters this handler
            ' with index 0. This check keeps that nested call from checking or clearing every item
            ' again.
            If e.NewValue <> CheckState.Indeterminate Then
                For I As Integer = 1 To MyCheckedListBox.Items.Count - 1
                    MyCheckedListBox.SetItemChecked(I, e.NewValue = CheckState.Checked)
                Next
            End If
        Else
            ' Any manual change to a single item marks the all toggle as partial, which
            ' IsDefaultMask treats as non-default.
            MyCheckedListBox.SetItemCheckState(0, CheckState.Indeterminate)
        End If
    End Sub

    Private Sub ForceNumericValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequenceEndNumericUpDown.Validated, SequenceStartNumericUpDown.Validated
        Dim MyNumericUpDown As NumericUpDown = sender
        ' Reading Value makes the NumericUpDown parse and commit any text the user typed, so
        ' StartSequence and EndSequence see the edited number.
        Dim CommittedValue As Double = MyNumericUpDown.Value
    End Sub
End Class
