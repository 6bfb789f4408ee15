' Converts a packed ULong synchronized communications schedule to and from the form's controls,
' using CSyncScheduleParameter to unpack and repack its fields. Setting Value stores the raw
' number and fills the check boxes, combo boxes and numeric boxes from it. Getting Value starts
' again from that stored number, overwrites each edited field from the controls and returns the
' repacked data. The enable check box handlers turn the period and group selectors on or off. The
' two ShowOnly methods hide group boxes so that only one schedule part is shown for editing.
Imports System
Imports System.Windows.Forms

''' ----------------------------------------------------------------------------
''' <summary>
''' Synchronized Communications Schedule editor.
''' </summary>
''' <remarks>
''' </remarks>
''' ----------------------------------------------------------------------------
Public Class CSyncScheduleEditorForm

    ''' <summary>Synchronized Communications Schedule data value.</summary>
    Private mValue As ULong

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Get or set the Synchronized Communications Schedule data value.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Property Value() As ULong
        Get
            ' Starting from mValue rather than zero carries any bits that no control edits through
            ' unchanged from the last Set.
            Dim pParameter As New CSyncScheduleParameter(mValue)
            If (ISNEnableCheckBox.Checked = True) Then
                ' A combo index becomes an interval by adding one, so index 0 maps to interval
                ' value 1; Set subtracts one again, so the list items must stay in the same order
                ' as the EInterval values.
                pParameter.ISNInterval = CType(ISNPeriodComboBox.SelectedIndex + 1, CSyncScheduleParameter.EInterval)
            Else
                pParameter.ISNInterval = CSyncScheduleParameter.EInterval.Disabled
            End If
            If (GIDEnableCheckBox.Checked = True) Then
                pParameter.GIDInterval = CType(GIDPeriodComboBox.SelectedIndex + 1, CSyncScheduleParameter.EInterval)
                ' The group key uses the same offset, so index 2 becomes key value 3.
                pParameter.GIDKey = CType(GIDGroupComboBox.SelectedIndex + 1, CSyncScheduleParameter.EGIDKey)
            Else
                pParameter.GIDInterval = CSyncScheduleParameter.EInterval.Disabled
                pParameter.GIDKey = CSyncScheduleParameter.EGIDKey.None
            End If
            pParameter.ActionOnMessageReceived = ActionOnMessageReceivedCheckBox.Checked
            pParameter.ActionOnMessageMissed = ActionOnMessageMissedCheckBox.Checked
            pParameter.ActionOnFrameMissed = ActionOnFrameMissedCheckBox.Checked
            pParameter.Action = Convert.ToInt32(ActionNumericUpDown.Value)
            pParameter.RetryOffset = Convert.ToInt32(RetryOffsetNumericUpDown.Value)
            pParameter.RetryCount = Convert.ToInt32(RetryCountNumericUpDown.Value)
            pParameter.ResetScheduleOnPowerUp = ResetScheduleOnPowerUpCheckBox.Checked
            Return pParameter.Data
        End Get
        Set(ByVal Value As ULong)
            mValue = Value
            Dim pParameter As New CSyncScheduleParameter(Value)
            If (pParameter.ISNInterval = CSyncScheduleParameter.EInterval.Disabled) Then
                ISNEnableCheckBox.Checked = False
            Else
                ' When this changes the box to ticked, CheckedChanged fires and resets the period
                ' to the first entry, so the real index must be assigned after it, as the next
                ' line does.
                ISNEnableCheckBox.Checked = True
                ISNPeriodComboBox.SelectedIndex = CInt(pParameter.ISNInterval) - 1
            End If
            If (pParameter.GIDInterval = CSyncScheduleParameter.EInterval.Disabled) Then
                GIDEnableCheckBox.Checked = False
            Else
                ' Same order as the individual part: ticking triggers the handler's reset to the
                ' first entries before both indexes are restored from the value.
                GIDEnableCheckBox.Checked = True
                GIDPeriodComboBox.SelectedIndex = CInt(pParameter.GIDInterval) - 1
                GIDGroupComboBox.SelectedIndex = CInt(pParameter.GIDKey) - 1
            End If
            ActionOnMessageReceivedCheckBox.Checked = pParameter.ActionOnMessageReceived
            ActionOnMessageMissedCheckBox.Checked = pParameter.ActionOnMessageMissed
            ActionOnFrameMissedCheckBox.Checked = pParameter.ActionOnFrameMissed
            ' A NumericUpDown throws ArgumentOutOfRangeException if the decoded field lies outside
            ' its Minimum and Maximum, so those limits must cover every value the parameter can
            ' hold.
            ActionNumericUpDown.Value = pParameter.Action
            RetryOffsetNumericUpDown.Value = pParameter.RetryOffset
            RetryCountNumericUpDown.Value = pParameter.RetryCount
            ResetScheduleOnPowerUpCheckBox.Checked = pParameter.ResetScheduleOnPowerUp
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Shows only the Individual Syncronized Communications Schedule.
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Sub ShowOnlyIndividualSCS()
        ' Hiding changes only what is shown; the Value getter still reads the hidden controls and
        ' writes their fields back.
        GIDGroupBox.Hide()
        ActionGroupBox.Hide()
        RetryGroupBox.Hide()
        MiscGroupBox.Hide()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Shows only the Group Syncronized Communications Schedule.
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Public Sub ShowOnlyGroupSCS()
        ISNGroupBox.Hide()
        ActionGroupBox.Hide()
        RetryGroupBox.Hide()
        MiscGroupBox.Hide()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Enable individual send or receive.
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub ISNEnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ISNEnableCheckBox.CheckedChanged

        ' Ticking always selects the first period, discarding any earlier choice; Set depends on
        ' assigning its own index after this runs.
        If (ISNEnableCheckBox.Checked = True) Then
            ISNPeriodComboBox.Enabled = True
            ISNPeriodComboBox.SelectedIndex = 0
        Else
            ISNPeriodComboBox.Enabled = False
            ' Clearing the selection to -1 is harmless because the getter writes Disabled, not the
            ' index, while the box is unticked.
            ISNPeriodComboBox.SelectedIndex = -1
        End If
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Enable group receive. 
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub GIDEnableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GIDEnableCheckBox.CheckedChanged

        ' Both group selectors switch together, so a period is never chosen without a group key,
        ' and both start at their first entries.
        If (GIDEnableCheckBox.Checked = True) Then
            GIDPeriodComboBox.Enabled = True
            GIDGroupComboBox.Enabled = True
            GIDPeriodComboBox.SelectedIndex = 0
            GIDGroupComboBox.SelectedIndex = 0
        Else
            GIDPeriodComboBox.Enabled = False
            GIDGroupComboBox.Enabled = False
            GIDPeriodComboBox.SelectedIndex = -1
            GIDGroupComboBox.SelectedIndex = -1
        End If
    End Sub
End Class
