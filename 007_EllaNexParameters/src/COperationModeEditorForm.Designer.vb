<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class COperationModeEditorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ScheduleComboBox = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PowerModeComboBox = New System.Windows.Forms.ComboBox
        Me.LowPowerEntryGroupBox = New System.Windows.Forms.GroupBox
        Me.OpmodeTxClearCheckBox = New System.Windows.Forms.CheckBox
        Me.EntryTxClearCheckBox = New System.Windows.Forms.CheckBox
        Me.EntryTxWaitCheckBox = New System.Windows.Forms.CheckBox
        Me.TriggerActionGroupBox = New System.Windows.Forms.GroupBox
        Me.OpmodeNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.WakeupNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.WarmStartNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.ColdStartNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.OpmodeCheckBox = New System.Windows.Forms.CheckBox
        Me.WakeupCheckBox = New System.Windows.Forms.CheckBox
        Me.WarmStartCheckBox = New System.Windows.Forms.CheckBox
        Me.ColdStartCheckBox = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.LowPowerModesCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.LowPowerModeComboBox = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.LowPowerEntryGroupBox.SuspendLayout()
        Me.TriggerActionGroupBox.SuspendLayout()
        CType(Me.OpmodeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WakeupNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarmStartNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColdStartNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Default Schedule:"
        '
        'ScheduleComboBox
        '
        Me.ScheduleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScheduleComboBox.FormattingEnabled = True
        Me.ScheduleComboBox.Items.AddRange(New Object() {"Schedule 0", "Schedule 1", "Schedule 2", "Schedule 3", "Schedule 4", "Schedule 5", "Schedule 6", "Schedule 7"})
        Me.ScheduleComboBox.Location = New System.Drawing.Point(133, 8)
        Me.ScheduleComboBox.Name = "ScheduleComboBox"
        Me.ScheduleComboBox.Size = New System.Drawing.Size(121, 21)
        Me.ScheduleComboBox.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Default Power Mode:"
        '
        'PowerModeComboBox
        '
        Me.PowerModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PowerModeComboBox.FormattingEnabled = True
        Me.PowerModeComboBox.Items.AddRange(New Object() {"Power Mode 0", "Power Mode 1", "Power Mode 2", "Power Mode 3"})
        Me.PowerModeComboBox.Location = New System.Drawing.Point(133, 35)
        Me.PowerModeComboBox.Name = "PowerModeComboBox"
        Me.PowerModeComboBox.Size = New System.Drawing.Size(121, 21)
        Me.PowerModeComboBox.TabIndex = 3
        '
        'LowPowerEntryGroupBox
        '
        Me.LowPowerEntryGroupBox.Controls.Add(Me.OpmodeTxClearCheckBox)
        Me.LowPowerEntryGroupBox.Controls.Add(Me.EntryTxClearCheckBox)
        Me.LowPowerEntryGroupBox.Controls.Add(Me.EntryTxWaitCheckBox)
        Me.LowPowerEntryGroupBox.Location = New System.Drawing.Point(3, 145)
        Me.LowPowerEntryGroupBox.Name = "LowPowerEntryGroupBox"
        Me.LowPowerEntryGroupBox.Size = New System.Drawing.Size(272, 93)
        Me.LowPowerEntryGroupBox.TabIndex = 7
        Me.LowPowerEntryGroupBox.TabStop = False
        Me.LowPowerEntryGroupBox.Text = "Transmit Queue Options"
        '
        'OpmodeTxClearCheckBox
        '
        Me.OpmodeTxClearCheckBox.AutoSize = True
        Me.OpmodeTxClearCheckBox.Location = New System.Drawing.Point(12, 19)
        Me.OpmodeTxClearCheckBox.Name = "OpmodeTxClearCheckBox"
        Me.OpmodeTxClearCheckBox.Size = New System.Drawing.Size(255, 17)
        Me.OpmodeTxClearCheckBox.TabIndex = 0
        Me.OpmodeTxClearCheckBox.Text = "Clear messages on switch to this operation mode"
        Me.OpmodeTxClearCheckBox.UseVisualStyleBackColor = True
        '
        'EntryTxClearCheckBox
        '
        Me.EntryTxClearCheckBox.AutoSize = True
        Me.EntryTxClearCheckBox.Location = New System.Drawing.Point(12, 42)
        Me.EntryTxClearCheckBox.Name = "EntryTxClearCheckBox"
        Me.EntryTxClearCheckBox.Size = New System.Drawing.Size(225, 17)
        Me.EntryTxClearCheckBox.TabIndex = 1
        Me.EntryTxClearCheckBox.Text = "Clear messages before entering low power"
        Me.EntryTxClearCheckBox.UseVisualStyleBackColor = True
        '
        'EntryTxWaitCheckBox
        '
        Me.EntryTxWaitCheckBox.AutoSize = True
        Me.EntryTxWaitCheckBox.Location = New System.Drawing.Point(12, 65)
        Me.EntryTxWaitCheckBox.Name = "EntryTxWaitCheckBox"
        Me.EntryTxWaitCheckBox.Size = New System.Drawing.Size(242, 17)
        Me.EntryTxWaitCheckBox.TabIndex = 2
        Me.EntryTxWaitCheckBox.Text = "Send all messages before entering low power "
        Me.EntryTxWaitCheckBox.UseVisualStyleBackColor = True
        '
        'TriggerActionGroupBox
        '
        Me.TriggerActionGroupBox.Controls.Add(Me.OpmodeNumericUpDown)
        Me.TriggerActionGroupBox.Controls.Add(Me.WakeupNumericUpDown)
        Me.TriggerActionGroupBox.Controls.Add(Me.WarmStartNumericUpDown)
        Me.TriggerActionGroupBox.Controls.Add(Me.ColdStartNumericUpDown)
        Me.TriggerActionGroupBox.Controls.Add(Me.OpmodeCheckBox)
        Me.TriggerActionGroupBox.Controls.Add(Me.WakeupCheckBox)
        Me.TriggerActionGroupBox.Controls.Add(Me.WarmStartCheckBox)
        Me.TriggerActionGroupBox.Controls.Add(Me.ColdStartCheckBox)
        Me.TriggerActionGroupBox.Location = New System.Drawing.Point(3, 250)
        Me.TriggerActionGroupBox.Name = "TriggerActionGroupBox"
        Me.TriggerActionGroupBox.Size = New System.Drawing.Size(275, 115)
        Me.TriggerActionGroupBox.TabIndex = 0
        Me.TriggerActionGroupBox.TabStop = False
        Me.TriggerActionGroupBox.Text = "Trigger Actions"
        '
        'OpmodeNumericUpDown
        '
        Me.OpmodeNumericUpDown.Enabled = False
        Me.OpmodeNumericUpDown.Location = New System.Drawing.Point(205, 87)
        Me.OpmodeNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.OpmodeNumericUpDown.Name = "OpmodeNumericUpDown"
        Me.OpmodeNumericUpDown.Size = New System.Drawing.Size(49, 20)
        Me.OpmodeNumericUpDown.TabIndex = 7
        '
        'WakeupNumericUpDown
        '
        Me.WakeupNumericUpDown.Enabled = False
        Me.WakeupNumericUpDown.Location = New System.Drawing.Point(205, 64)
        Me.WakeupNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.WakeupNumericUpDown.Name = "WakeupNumericUpDown"
        Me.WakeupNumericUpDown.Size = New System.Drawing.Size(49, 20)
        Me.WakeupNumericUpDown.TabIndex = 5
        '
        'WarmStartNumericUpDown
        '
        Me.WarmStartNumericUpDown.Enabled = False
        Me.WarmStartNumericUpDown.Location = New System.Drawing.Point(205, 41)
        Me.WarmStartNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.WarmStartNumericUpDown.Name = "WarmStartNumericUpDown"
        Me.WarmStartNumericUpDown.Size = New System.Drawing.Size(49, 20)
        Me.WarmStartNumericUpDown.TabIndex = 3
        '
        'ColdStartNumericUpDown
        '
        Me.ColdStartNumericUpDown.Enabled = False
        Me.ColdStartNumericUpDown.Location = New System.Drawing.Point(205, 18)
        Me.ColdStartNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.ColdStartNumericUpDown.Name = "ColdStartNumericUpDown"
        Me.ColdStartNumericUpDown.Size = New System.Drawing.Size(49, 20)
        Me.ColdStartNumericUpDown.TabIndex = 1
        '
        'OpmodeCheckBox
        '
        Me.OpmodeCheckBox.AutoSize = True
        Me.OpmodeCheckBox.Location = New System.Drawing.Point(10, 88)
        Me.OpmodeCheckBox.Name = "OpmodeCheckBox"
        Me.OpmodeCheckBox.Size = New System.Drawing.Size(183, 17)
        Me.OpmodeCheckBox.TabIndex = 6
        Me.OpmodeCheckBox.Text = "On switch to this operation mode:"
        Me.OpmodeCheckBox.UseVisualStyleBackColor = True
        '
        'WakeupCheckBox
        '
        Me.WakeupCheckBox.AutoSize = True
        Me.WakeupCheckBox.Location = New System.Drawing.Point(10, 65)
        Me.WakeupCheckBox.Name = "WakeupCheckBox"
        Me.WakeupCheckBox.Size = New System.Drawing.Size(123, 17)
        Me.WakeupCheckBox.TabIndex = 4
        Me.WakeupCheckBox.Text = "On wake from sleep:"
        Me.WakeupCheckBox.UseVisualStyleBackColor = True
        '
        'WarmStartCheckBox
        '
        Me.WarmStartCheckBox.AutoSize = True
        Me.WarmStartCheckBox.Location = New System.Drawing.Point(10, 42)
        Me.WarmStartCheckBox.Name = "WarmStartCheckBox"
        Me.WarmStartCheckBox.Size = New System.Drawing.Size(94, 17)
        Me.WarmStartCheckBox.TabIndex = 2
        Me.WarmStartCheckBox.Text = "On warm start:"
        Me.WarmStartCheckBox.UseVisualStyleBackColor = True
        '
        'ColdStartCheckBox
        '
        Me.ColdStartCheckBox.AutoSize = True
        Me.ColdStartCheckBox.Location = New System.Drawing.Point(10, 19)
        Me.ColdStartCheckBox.Name = "ColdStartCheckBox"
        Me.ColdStartCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.ColdStartCheckBox.TabIndex = 0
        Me.ColdStartCheckBox.Text = "On cold start:"
        Me.ColdStartCheckBox.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.LowPowerModesCheckedListBox)
        Me.Panel1.Controls.Add(Me.LowPowerModeComboBox)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ScheduleComboBox)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LowPowerEntryGroupBox)
        Me.Panel1.Controls.Add(Me.PowerModeComboBox)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(278, 241)
        Me.Panel1.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Allow script actions to:"
        '
        'LowPowerModesCheckedListBox
        '
        Me.LowPowerModesCheckedListBox.CheckOnClick = True
        Me.LowPowerModesCheckedListBox.FormattingEnabled = True
        Me.LowPowerModesCheckedListBox.Items.AddRange(New Object() {"Sleep", "Shutdown", "Hibernate"})
        Me.LowPowerModesCheckedListBox.Location = New System.Drawing.Point(134, 90)
        Me.LowPowerModesCheckedListBox.Name = "LowPowerModesCheckedListBox"
        Me.LowPowerModesCheckedListBox.Size = New System.Drawing.Size(120, 49)
        Me.LowPowerModesCheckedListBox.TabIndex = 9
        '
        'LowPowerModeComboBox
        '
        Me.LowPowerModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LowPowerModeComboBox.FormattingEnabled = True
        Me.LowPowerModeComboBox.Items.AddRange(New Object() {"None", "Sleep", "Shutdown", "Hibernate"})
        Me.LowPowerModeComboBox.Location = New System.Drawing.Point(134, 62)
        Me.LowPowerModeComboBox.Name = "LowPowerModeComboBox"
        Me.LowPowerModeComboBox.Size = New System.Drawing.Size(120, 21)
        Me.LowPowerModeComboBox.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Scheduled Low Power:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(135, 371)
        Me.TableLayoutPanel1.MinimumSize = New System.Drawing.Size(146, 30)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 30)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TriggerActionGroupBox, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(284, 404)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'COperationModeEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(288, 407)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "COperationModeEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Operation Mode"
        Me.LowPowerEntryGroupBox.ResumeLayout(False)
        Me.LowPowerEntryGroupBox.PerformLayout()
        Me.TriggerActionGroupBox.ResumeLayout(False)
        Me.TriggerActionGroupBox.PerformLayout()
        CType(Me.OpmodeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WakeupNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarmStartNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColdStartNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ScheduleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PowerModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LowPowerEntryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents EntryTxClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EntryTxWaitCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TriggerActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ColdStartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WarmStartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WakeupCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OpmodeNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WakeupNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WarmStartNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ColdStartNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents OpmodeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpmodeTxClearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LowPowerModesCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents LowPowerModeComboBox As System.Windows.Forms.ComboBox

End Class
