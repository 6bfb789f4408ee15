''' <summary>
''' Edits one packed ULong schedule value by unpacking it through CScheduleParameter into the form's
''' controls and packing the controls back into a new value. The Value setter stores the raw value
''' in mValue and fills the controls. The Value getter rebuilds a CScheduleParameter from mValue,
''' not from zero, and then overwrites each edited field from the controls. Value should therefore
''' be set before it is read. Number sets the caption, SCSEnabled limits which offset options can be
''' chosen, and HideActions hides the action controls.
''' </summary>
Public Class CScheduleEditorForm

    ''' <summary>
    ''' Raw value last passed to the Value setter, or 0 if it was never set. The getter starts from
    ''' this value.
    ''' </summary>
    Private mValue As ULong

    Property Value() As ULong
        Get
            Dim p As New CScheduleParameter(mValue)

            ' Period is in minutes: the whole days times 1440 plus the picker's time of day. The
            ' setter keeps the picker on 1/1/1980, so the subtraction gives only the time. For
            ' example, 2 days and 03:30 gives 2*1440+210 = 3090.
            p.Period = (Convert.ToInt32(PeriodNumericUpDown.Value) * 24 * 60) + CInt(PeriodDateTimePicker.Value.Subtract(#1/1/1980#).TotalMinutes)
            p.ActiveDuration = Convert.ToInt32(ActiveNumericUpDown.Value)
            p.GuardTime = Convert.ToInt32(GuardNumericUpDown.Value)

            ' If no radio button is checked, or the group combo has no selection, OffsetType keeps
            ' the value decoded from mValue.
            If OffsetConstantRadioButton.Checked Then
                p.OffsetType = CScheduleParameter.EOffsetType.ScheduleOffset
            ElseIf OffsetIndividualRadioButton.Checked Then
                p.OffsetType = CScheduleParameter.EOffsetType.CalcFromISN
            ElseIf OffsetGroupRadioButton.Checked Then
                Select Case OffsetGroupComboBox.SelectedIndex
                    Case 0
                        p.OffsetType = CScheduleParameter.EOffsetType.CalcFromGID1
                    Case 1
                        p.OffsetType = CScheduleParameter.EOffsetType.CalcFromGID2
                    Case 2
                        p.OffsetType = CScheduleParameter.EOffsetType.CalcFromGID3
                    Case 3
                        p.OffsetType = CScheduleParameter.EOffsetType.CalcFromGID4
                End Select
            End If

            p.OnActionEnable = OnActionCheckBox.Checked
            p.OnAction = Convert.ToInt32(OnActionNumericUpDown.Value)
            p.OffActionEnable = OffActionCheckBox.Checked
            p.OffAction = Convert.ToInt32(OffActionNumericUpDown.Value)

            Return p.Data
        End Get
        Set(ByVal value As ULong)

            mValue = value
            Dim p As New CScheduleParameter(value)

            ' Splits the minutes back into days and time of day: 3090 \ 1440 = 2 days, and 3090
            ' Mod 1440 = 210, which is 03:30. A NumericUpDown throws if the decoded number is
            ' outside its Minimum and Maximum.
            PeriodNumericUpDown.Value = p.Period \ 1440
            PeriodDateTimePicker.Value = #1/1/1980#.AddMinutes(p.Period Mod 1440)
            ActiveNumericUpDown.Value = p.ActiveDuration
            GuardNumericUpDown.Value = p.GuardTime

            ' Clears the combo first, so a non-group offset leaves no stale group selection
            ' behind.
            OffsetGroupComboBox.SelectedIndex = -1

            Select Case p.OffsetType
                Case CScheduleParameter.EOffsetType.ScheduleOffset
                    OffsetConstantRadioButton.Checked = True
                Case CScheduleParameter.EOffsetType.CalcFromISN
                    OffsetIndividualRadioButton.Checked = True
                Case CScheduleParameter.EOffsetType.CalcFromGID1
                    ' Checking this radio button runs its CheckedChanged handler, which may select
                    ' index 0. The next line then sets the real index.
                    OffsetGroupRadioButton.Checked = True
                    OffsetGroupComboBox.SelectedIndex = 0
                Case CScheduleParameter.EOffsetType.CalcFromGID2
                    OffsetGroupRadioButton.Checked = True
                    OffsetGroupComboBox.SelectedIndex = 1
                Case CScheduleParameter.EOffsetType.CalcFromGID3
                    OffsetGroupRadioButton.Checked = True
                    OffsetGroupComboBox.SelectedIndex = 2
                Case CScheduleParameter.EOffsetType.CalcFromGID4
                    OffsetGroupRadioButton.Checked = True
                    OffsetGroupComboBox.SelectedIndex = 3
            End Select

            OnActionCheckBox.Checked = p.OnActionEnable
            OnActionNumericUpDown.Value = p.OnAction
            OffActionCheckBox.Checked = p.OffActionEnable
            OffActionNumericUpDown.Value = p.OffAction
        End Set
    End Property
    WriteOnly Property Number() As Integer
        Set(ByVal value As Integer)
            Me.Text = String.Format("Schedule {0}", value)
        End Set
    End Property
    ''' <summary>
    ''' Passing False disables only the individual and group options. It does not change which radio
    ''' button is already checked.
    ''' </summary>
    WriteOnly Property SCSEnabled() As Boolean
        Set(ByVal value As Boolean)
            OffsetIndividualRadioButton.Enabled = value
            OffsetGroupRadioButton.Enabled = value
        End Set
    End Property

    Sub HideActions()
        ActionsGroupBox.Hide()
    End Sub

    Private Sub OffsetGroupRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffsetGroupRadioButton.CheckedChanged
        ' The combo is usable only while the group option is checked. Selecting the group option
        ' picks the first group if none is selected, and leaving it clears the selection.
        OffsetGroupComboBox.Enabled = OffsetGroupRadioButton.Checked
        If OffsetGroupComboBox.Enabled Then
            If OffsetGroupComboBox.SelectedIndex < 0 Then
                OffsetGroupComboBox.SelectedIndex = 0
            End If
        Else
            OffsetGroupComboBox.SelectedIndex = -1
        End If
    End Sub

    Private Sub NumericUpDown_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardNumericUpDown.Validated, OnActionNumericUpDown.Validated, OffActionNumericUpDown.Validated, PeriodNumericUpDown.Validated, ActiveNumericUpDown.Validated
        Dim value As Decimal = CType(sender, NumericUpDown).Value
    End Sub

End Class
