''' <summary>
''' Edits a 64-bit operation-mode word through Windows Forms controls, using COperationModeParameter
''' to unpack and repack its fields. The caller should set Value first. That stores the raw word and
''' copies each field into the combo boxes, checked list and check boxes. Reading Value later starts
''' from that stored word, overwrites only the fields the controls cover, and returns the repacked
''' Data, so unshown bits survive the round trip. The CheckedChanged handlers enable each number box
''' only while its check box is ticked, and tie the entry-wait box to the entry-clear box.
''' </summary>
Public Class COperationModeEditorForm

  Private mValue As ULong                                               'mem store of COperationModeParamter.Value between On Edit and from Control Box

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  Public Property Value() As ULong
    Get

      ' Starting from mValue rather than zero keeps every field these controls do not set.
      Dim opmode_p As New COperationModeParameter(mValue)

      'Copy UI state to COperationModeParameter
      opmode_p.Schedule = Me.ScheduleComboBox.SelectedIndex
      opmode_p.PowerMode = Me.PowerModeComboBox.SelectedIndex

      ' Index 0 means low power is off, and LPType is then forced to Sleep. Any higher index n is
      ' LPType n-1, so index 2 gives LPEnabled True and LPType 1.
      If Me.LowPowerModeComboBox.SelectedIndex = 0 Then
        opmode_p.LPEnabled = False
        opmode_p.LPType = COperationModeParameter.ELPType.Sleep
      Else
        opmode_p.LPEnabled = True
        opmode_p.LPType = Me.LowPowerModeComboBox.SelectedIndex - 1
      End If

      opmode_p.SleepEnable = Me.LowPowerModesCheckedListBox.GetItemChecked(0)
      opmode_p.ShutdownEnable = Me.LowPowerModesCheckedListBox.GetItemChecked(1)
      opmode_p.HibernateEnable = Me.LowPowerModesCheckedListBox.GetItemChecked(2)

      opmode_p.OpmodeClearTx = Me.OpmodeTxClearCheckBox.Checked

      opmode_p.LPClearTx = EntryTxClearCheckBox.Checked
      ' When entry-clear is ticked, LPReturnWait is left as it was in mValue instead of taking the
      ' disabled box's state.
      If Me.EntryTxClearCheckBox.Checked = False Then
        opmode_p.LPReturnWait = EntryTxWaitCheckBox.Checked
      End If

      opmode_p.ActionColdStartEnable = ColdStartCheckBox.Checked
      opmode_p.ActionColdStart = ColdStartNumericUpDown.Value

      opmode_p.ActionWarmStartEnable = WarmStartCheckBox.Checked
      opmode_p.ActionWarmStart = WarmStartNumericUpDown.Value

      opmode_p.ActionWakeupEnable = WakeupCheckBox.Checked
      opmode_p.ActionWakeup = WakeupNumericUpDown.Value

      opmode_p.ActionOpmodeEnable = OpmodeCheckBox.Checked
      opmode_p.ActionOpmode = OpmodeNumericUpDown.Value

      'Return new value
      Return opmode_p.Data

    End Get
    Set(ByVal Value As ULong)
      Me.mValue = Value

      ' SelectedIndex and NumericUpDown.Value throw if the decoded field falls outside the
      ' control's range.
      Dim opmode_p As New COperationModeParameter(Value)

      'Copy COperationModeParameter state to UI
      Me.ScheduleComboBox.SelectedIndex = opmode_p.Schedule
      Me.PowerModeComboBox.SelectedIndex = opmode_p.PowerMode

      If (opmode_p.LPEnabled = True) Then
        Me.LowPowerModeComboBox.SelectedIndex = opmode_p.LPType + 1
      Else
        Me.LowPowerModeComboBox.SelectedIndex = 0
      End If

      Me.LowPowerModesCheckedListBox.SetItemChecked(0, opmode_p.SleepEnable)
      Me.LowPowerModesCheckedListBox.SetItemChecked(1, opmode_p.ShutdownEnable)
      Me.LowPowerModesCheckedListBox.SetItemChecked(2, opmode_p.HibernateEnable)

      Me.OpmodeTxClearCheckBox.Checked = opmode_p.OpmodeClearTx

      ' Changing this check box runs its handler, which sets the wait box to the opposite state.
      ' The next step then restores the stored wait flag when clear is off.
      Me.EntryTxClearCheckBox.Checked = opmode_p.LPClearTx
      If Me.EntryTxClearCheckBox.Checked = False Then
        EntryTxWaitCheckBox.Checked = opmode_p.LPReturnWait
      End If

      Me.ColdStartCheckBox.Checked = opmode_p.ActionColdStartEnable
      ' Ticking the enable box above runs its handler, so the number box's enabled state follows
      ' the loaded flag whenever the flag changes.
      Me.ColdStartNumericUpDown.Value = opmode_p.ActionColdStart

      Me.WarmStartCheckBox.Checked = opmode_p.ActionWarmStartEnable
      Me.WarmStartNumericUpDown.Value = opmode_p.ActionWarmStart

      Me.WakeupCheckBox.Checked = opmode_p.ActionWakeupEnable
      Me.WakeupNumericUpDown.Value = opmode_p.ActionWakeup

      Me.OpmodeCheckBox.Checked = opmode_p.ActionOpmodeEnable
      Me.OpmodeNumericUpDown.Value = opmode_p.ActionOpmode

    End Set
  End Property

  Public WriteOnly Property Number() As Integer
    Set(ByVal Value As Integer)
      Me.Text = String.Format("Operation Mode {0}", Value)
    End Set
  End Property

  ''' <summary>
  ''' The hidden controls are still read by the Value getter.
  ''' </summary>
  Public Sub HideTriggerAction()
    Me.TriggerActionGroupBox.Hide()
  End Sub

  '-----------------------------------------------------------------------

  Private Sub ColdStartCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColdStartCheckBox.CheckedChanged
    Me.ColdStartNumericUpDown.Enabled = Me.ColdStartCheckBox.Checked
  End Sub

  Private Sub WarmStartCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WarmStartCheckBox.CheckedChanged
    Me.WarmStartNumericUpDown.Enabled = Me.WarmStartCheckBox.Checked
  End Sub

  Private Sub WakeupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WakeupCheckBox.CheckedChanged
    Me.WakeupNumericUpDown.Enabled = Me.WakeupCheckBox.Checked
  End Sub

  Private Sub OpmodeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpmodeCheckBox.CheckedChanged
    Me.OpmodeNumericUpDown.Enabled = Me.OpmodeCheckBox.Checked
  End Sub

  Private Sub EntryTxClearCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryTxClearCheckBox.CheckedChanged
    Me.EntryTxWaitCheckBox.Enabled = Not Me.EntryTxClearCheckBox.Checked
    ' Ticking clear unticks and locks the wait box. Unticking clear unlocks it and ticks it again.
    Me.EntryTxWaitCheckBox.Checked = Not Me.EntryTxClearCheckBox.Checked
  End Sub

End Class
