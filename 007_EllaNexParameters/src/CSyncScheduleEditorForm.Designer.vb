<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CSyncScheduleEditorForm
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
        Me.ISNEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ISNPeriodComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ISNGroupBox = New System.Windows.Forms.GroupBox()
        Me.GIDGroupBox = New System.Windows.Forms.GroupBox()
        Me.GIDEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.GIDGroupComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GIDPeriodComboBox = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.RetryGroupBox = New System.Windows.Forms.GroupBox()
        Me.RetryCountNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RetryOffsetNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ActionNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ActionOnFrameMissedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActionOnMessageMissedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActionOnMessageReceivedCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ResetScheduleOnPowerUpCheckBox = New System.Windows.Forms.CheckBox()
        Me.MiscGroupBox = New System.Windows.Forms.GroupBox()
        Me.ISNGroupBox.SuspendLayout()
        Me.GIDGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.RetryGroupBox.SuspendLayout()
        CType(Me.RetryCountNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RetryOffsetNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionGroupBox.SuspendLayout()
        CType(Me.ActionNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MiscGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ISNEnableCheckBox
        '
        Me.ISNEnableCheckBox.AutoSize = True
        Me.ISNEnableCheckBox.Location = New System.Drawing.Point(16, 22)
        Me.ISNEnableCheckBox.Name = "ISNEnableCheckBox"
        Me.ISNEnableCheckBox.Size = New System.Drawing.Size(182, 17)
        Me.ISNEnableCheckBox.TabIndex = 0
        Me.ISNEnableCheckBox.Text = "Enable individual send or receive"
        Me.ISNEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ISNPeriodComboBox
        '
        Me.ISNPeriodComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ISNPeriodComboBox.Enabled = False
        Me.ISNPeriodComboBox.FormattingEnabled = True
        Me.ISNPeriodComboBox.Items.AddRange(New Object() {"1 minute", "2 minutes", "4 minutes", "5 minutes", "10 minutes", "15 minutes", "20 minutes", "30 minutes", "1 hour", "2 hours", "4 hours", "6 hours", "8 hours", "12 hours", "24 hours"})
        Me.ISNPeriodComboBox.Location = New System.Drawing.Point(83, 45)
        Me.ISNPeriodComboBox.Name = "ISNPeriodComboBox"
        Me.ISNPeriodComboBox.Size = New System.Drawing.Size(121, 21)
        Me.ISNPeriodComboBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Period:"
        '
        'ISNGroupBox
        '
        Me.ISNGroupBox.Controls.Add(Me.ISNEnableCheckBox)
        Me.ISNGroupBox.Controls.Add(Me.Label1)
        Me.ISNGroupBox.Controls.Add(Me.ISNPeriodComboBox)
        Me.ISNGroupBox.Location = New System.Drawing.Point(3, 117)
        Me.ISNGroupBox.Name = "ISNGroupBox"
        Me.ISNGroupBox.Size = New System.Drawing.Size(227, 88)
        Me.ISNGroupBox.TabIndex = 2
        Me.ISNGroupBox.TabStop = False
        Me.ISNGroupBox.Text = "Individual SCS"
        '
        'GIDGroupBox
        '
        Me.GIDGroupBox.Controls.Add(Me.GIDEnableCheckBox)
        Me.GIDGroupBox.Controls.Add(Me.GIDGroupComboBox)
        Me.GIDGroupBox.Controls.Add(Me.Label4)
        Me.GIDGroupBox.Controls.Add(Me.GIDPeriodComboBox)
        Me.GIDGroupBox.Controls.Add(Me.Label3)
        Me.GIDGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.GIDGroupBox.Name = "GIDGroupBox"
        Me.GIDGroupBox.Size = New System.Drawing.Size(227, 108)
        Me.GIDGroupBox.TabIndex = 0
        Me.GIDGroupBox.TabStop = False
        Me.GIDGroupBox.Text = "Group SCS"
        '
        'GIDEnableCheckBox
        '
        Me.GIDEnableCheckBox.AutoSize = True
        Me.GIDEnableCheckBox.Location = New System.Drawing.Point(16, 22)
        Me.GIDEnableCheckBox.Name = "GIDEnableCheckBox"
        Me.GIDEnableCheckBox.Size = New System.Drawing.Size(127, 17)
        Me.GIDEnableCheckBox.TabIndex = 0
        Me.GIDEnableCheckBox.Text = "Enable group receive"
        Me.GIDEnableCheckBox.UseVisualStyleBackColor = True
        '
        'GIDGroupComboBox
        '
        Me.GIDGroupComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GIDGroupComboBox.Enabled = False
        Me.GIDGroupComboBox.FormattingEnabled = True
        Me.GIDGroupComboBox.Items.AddRange(New Object() {"Group ID 1", "Group ID 2", "Group ID 3", "Group ID 4"})
        Me.GIDGroupComboBox.Location = New System.Drawing.Point(83, 72)
        Me.GIDGroupComboBox.Name = "GIDGroupComboBox"
        Me.GIDGroupComboBox.Size = New System.Drawing.Size(121, 21)
        Me.GIDGroupComboBox.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Group:"
        '
        'GIDPeriodComboBox
        '
        Me.GIDPeriodComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GIDPeriodComboBox.Enabled = False
        Me.GIDPeriodComboBox.FormattingEnabled = True
        Me.GIDPeriodComboBox.Items.AddRange(New Object() {"1 minute", "2 minutes", "4 minutes", "5 minutes", "10 minutes", "15 minutes", "20 minutes", "30 minutes", "1 hour", "2 hours", "4 hours", "6 hours", "8 hours", "12 hours", "24 hours"})
        Me.GIDPeriodComboBox.Location = New System.Drawing.Point(83, 45)
        Me.GIDPeriodComboBox.Name = "GIDPeriodComboBox"
        Me.GIDPeriodComboBox.Size = New System.Drawing.Size(121, 21)
        Me.GIDPeriodComboBox.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Period:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.ActionGroupBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RetryGroupBox, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.MiscGroupBox, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ISNGroupBox, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GIDGroupBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 3)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(506, 308)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'RetryGroupBox
        '
        Me.RetryGroupBox.Controls.Add(Me.Label7)
        Me.RetryGroupBox.Controls.Add(Me.RetryCountNumericUpDown)
        Me.RetryGroupBox.Controls.Add(Me.Label6)
        Me.RetryGroupBox.Controls.Add(Me.RetryOffsetNumericUpDown)
        Me.RetryGroupBox.Controls.Add(Me.Label5)
        Me.RetryGroupBox.Location = New System.Drawing.Point(236, 117)
        Me.RetryGroupBox.Name = "RetryGroupBox"
        Me.RetryGroupBox.Size = New System.Drawing.Size(267, 88)
        Me.RetryGroupBox.TabIndex = 3
        Me.RetryGroupBox.TabStop = False
        Me.RetryGroupBox.Text = "Rapid Retry"
        '
        'RetryCountNumericUpDown
        '
        Me.RetryCountNumericUpDown.Location = New System.Drawing.Point(90, 56)
        Me.RetryCountNumericUpDown.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.RetryCountNumericUpDown.Name = "RetryCountNumericUpDown"
        Me.RetryCountNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.RetryCountNumericUpDown.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Frame count:"
        '
        'RetryOffsetNumericUpDown
        '
        Me.RetryOffsetNumericUpDown.Location = New System.Drawing.Point(90, 26)
        Me.RetryOffsetNumericUpDown.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.RetryOffsetNumericUpDown.Name = "RetryOffsetNumericUpDown"
        Me.RetryOffsetNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.RetryOffsetNumericUpDown.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Frame offset:"
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.Label2)
        Me.ActionGroupBox.Controls.Add(Me.ActionNumericUpDown)
        Me.ActionGroupBox.Controls.Add(Me.ActionOnFrameMissedCheckBox)
        Me.ActionGroupBox.Controls.Add(Me.ActionOnMessageMissedCheckBox)
        Me.ActionGroupBox.Controls.Add(Me.ActionOnMessageReceivedCheckBox)
        Me.ActionGroupBox.Location = New System.Drawing.Point(236, 3)
        Me.ActionGroupBox.Name = "ActionGroupBox"
        Me.ActionGroupBox.Size = New System.Drawing.Size(267, 108)
        Me.ActionGroupBox.TabIndex = 1
        Me.ActionGroupBox.TabStop = False
        Me.ActionGroupBox.Text = "Action"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(162, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Action:"
        '
        'ActionNumericUpDown
        '
        Me.ActionNumericUpDown.Location = New System.Drawing.Point(208, 50)
        Me.ActionNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.ActionNumericUpDown.Name = "ActionNumericUpDown"
        Me.ActionNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.ActionNumericUpDown.TabIndex = 4
        '
        'ActionOnFrameMissedCheckBox
        '
        Me.ActionOnFrameMissedCheckBox.AutoSize = True
        Me.ActionOnFrameMissedCheckBox.Location = New System.Drawing.Point(16, 74)
        Me.ActionOnFrameMissedCheckBox.Name = "ActionOnFrameMissedCheckBox"
        Me.ActionOnFrameMissedCheckBox.Size = New System.Drawing.Size(114, 17)
        Me.ActionOnFrameMissedCheckBox.TabIndex = 2
        Me.ActionOnFrameMissedCheckBox.Text = "Sync frame missed"
        Me.ActionOnFrameMissedCheckBox.UseVisualStyleBackColor = True
        '
        'ActionOnMessageMissedCheckBox
        '
        Me.ActionOnMessageMissedCheckBox.AutoSize = True
        Me.ActionOnMessageMissedCheckBox.Location = New System.Drawing.Point(16, 51)
        Me.ActionOnMessageMissedCheckBox.Name = "ActionOnMessageMissedCheckBox"
        Me.ActionOnMessageMissedCheckBox.Size = New System.Drawing.Size(130, 17)
        Me.ActionOnMessageMissedCheckBox.TabIndex = 1
        Me.ActionOnMessageMissedCheckBox.Text = "Sync message missed"
        Me.ActionOnMessageMissedCheckBox.UseVisualStyleBackColor = True
        '
        'ActionOnMessageReceivedCheckBox
        '
        Me.ActionOnMessageReceivedCheckBox.AutoSize = True
        Me.ActionOnMessageReceivedCheckBox.Location = New System.Drawing.Point(16, 28)
        Me.ActionOnMessageReceivedCheckBox.Name = "ActionOnMessageReceivedCheckBox"
        Me.ActionOnMessageReceivedCheckBox.Size = New System.Drawing.Size(139, 17)
        Me.ActionOnMessageReceivedCheckBox.TabIndex = 0
        Me.ActionOnMessageReceivedCheckBox.Text = "Sync message received"
        Me.ActionOnMessageReceivedCheckBox.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(146, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 41)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "typical values:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - unacknowledged" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 - acknowledged"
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel2.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(357, 276)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'ResetScheduleOnPowerUpCheckBox
        '
        Me.ResetScheduleOnPowerUpCheckBox.AutoSize = True
        Me.ResetScheduleOnPowerUpCheckBox.Location = New System.Drawing.Point(19, 19)
        Me.ResetScheduleOnPowerUpCheckBox.Name = "ResetScheduleOnPowerUpCheckBox"
        Me.ResetScheduleOnPowerUpCheckBox.Size = New System.Drawing.Size(242, 30)
        Me.ResetScheduleOnPowerUpCheckBox.TabIndex = 0
        Me.ResetScheduleOnPowerUpCheckBox.Text = "Revert to configured schedule on power up" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(after schedule overridden by writing to 09:1E)"
        Me.ResetScheduleOnPowerUpCheckBox.UseVisualStyleBackColor = True
        '
        'MiscGroupBox
        '
        Me.MiscGroupBox.Controls.Add(Me.ResetScheduleOnPowerUpCheckBox)
        Me.MiscGroupBox.Location = New System.Drawing.Point(236, 211)
        Me.MiscGroupBox.Name = "MiscGroupBox"
        Me.MiscGroupBox.Size = New System.Drawing.Size(267, 59)
        Me.MiscGroupBox.TabIndex = 4
        Me.MiscGroupBox.TabStop = False
        Me.MiscGroupBox.Text = "Miscellaneous"
        '
        'CSyncScheduleEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(528, 315)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CSyncScheduleEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Synchronized Communications Schedule"
        Me.ISNGroupBox.ResumeLayout(False)
        Me.ISNGroupBox.PerformLayout()
        Me.GIDGroupBox.ResumeLayout(False)
        Me.GIDGroupBox.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.RetryGroupBox.ResumeLayout(False)
        Me.RetryGroupBox.PerformLayout()
        CType(Me.RetryCountNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RetryOffsetNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ActionGroupBox.PerformLayout()
        CType(Me.ActionNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.MiscGroupBox.ResumeLayout(False)
        Me.MiscGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ISNEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ISNPeriodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ISNGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GIDGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GIDEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GIDGroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GIDPeriodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ActionOnMessageReceivedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ActionOnFrameMissedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ActionOnMessageMissedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ActionNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RetryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RetryCountNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RetryOffsetNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MiscGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ResetScheduleOnPowerUpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
