<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CScheduleEditorForm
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PeriodDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.RandomizeGroupBox = New System.Windows.Forms.GroupBox()
        Me.OffsetGroupComboBox = New System.Windows.Forms.ComboBox()
        Me.OffsetGroupRadioButton = New System.Windows.Forms.RadioButton()
        Me.OffsetIndividualRadioButton = New System.Windows.Forms.RadioButton()
        Me.OffsetConstantRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GuardNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.PeriodNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ActiveNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ActionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.OffActionNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.OnActionNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.OffActionCheckBox = New System.Windows.Forms.CheckBox()
        Me.OnActionCheckBox = New System.Windows.Forms.CheckBox()
        Me.TimingGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.RandomizeGroupBox.SuspendLayout()
        CType(Me.GuardNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PeriodNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActiveNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroupBox.SuspendLayout()
        CType(Me.OffActionNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OnActionNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TimingGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(109, 317)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 3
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Guard Time:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Period:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Active Duration:"
        '
        'PeriodDateTimePicker
        '
        Me.PeriodDateTimePicker.CustomFormat = "HH:mm"
        Me.PeriodDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PeriodDateTimePicker.Location = New System.Drawing.Point(132, 23)
        Me.PeriodDateTimePicker.Name = "PeriodDateTimePicker"
        Me.PeriodDateTimePicker.ShowUpDown = True
        Me.PeriodDateTimePicker.Size = New System.Drawing.Size(61, 20)
        Me.PeriodDateTimePicker.TabIndex = 3
        Me.PeriodDateTimePicker.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'RandomizeGroupBox
        '
        Me.RandomizeGroupBox.Controls.Add(Me.OffsetGroupComboBox)
        Me.RandomizeGroupBox.Controls.Add(Me.OffsetGroupRadioButton)
        Me.RandomizeGroupBox.Controls.Add(Me.OffsetIndividualRadioButton)
        Me.RandomizeGroupBox.Controls.Add(Me.OffsetConstantRadioButton)
        Me.RandomizeGroupBox.Location = New System.Drawing.Point(7, 117)
        Me.RandomizeGroupBox.Name = "RandomizeGroupBox"
        Me.RandomizeGroupBox.Size = New System.Drawing.Size(248, 99)
        Me.RandomizeGroupBox.TabIndex = 1
        Me.RandomizeGroupBox.TabStop = False
        Me.RandomizeGroupBox.Text = "Randomize"
        '
        'OffsetGroupComboBox
        '
        Me.OffsetGroupComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OffsetGroupComboBox.Enabled = False
        Me.OffsetGroupComboBox.FormattingEnabled = True
        Me.OffsetGroupComboBox.Items.AddRange(New Object() {"Group ID 1", "Group ID 2", "Group ID 3", "Group ID 4"})
        Me.OffsetGroupComboBox.Location = New System.Drawing.Point(143, 64)
        Me.OffsetGroupComboBox.Name = "OffsetGroupComboBox"
        Me.OffsetGroupComboBox.Size = New System.Drawing.Size(99, 21)
        Me.OffsetGroupComboBox.TabIndex = 3
        '
        'OffsetGroupRadioButton
        '
        Me.OffsetGroupRadioButton.AutoSize = True
        Me.OffsetGroupRadioButton.Location = New System.Drawing.Point(16, 64)
        Me.OffsetGroupRadioButton.Name = "OffsetGroupRadioButton"
        Me.OffsetGroupRadioButton.Size = New System.Drawing.Size(123, 17)
        Me.OffsetGroupRadioButton.TabIndex = 2
        Me.OffsetGroupRadioButton.Text = "Group receive using:"
        Me.OffsetGroupRadioButton.UseVisualStyleBackColor = True
        '
        'OffsetIndividualRadioButton
        '
        Me.OffsetIndividualRadioButton.AutoSize = True
        Me.OffsetIndividualRadioButton.Location = New System.Drawing.Point(15, 42)
        Me.OffsetIndividualRadioButton.Name = "OffsetIndividualRadioButton"
        Me.OffsetIndividualRadioButton.Size = New System.Drawing.Size(146, 17)
        Me.OffsetIndividualRadioButton.TabIndex = 1
        Me.OffsetIndividualRadioButton.Text = "Individual send or receive"
        Me.OffsetIndividualRadioButton.UseVisualStyleBackColor = True
        '
        'OffsetConstantRadioButton
        '
        Me.OffsetConstantRadioButton.AutoSize = True
        Me.OffsetConstantRadioButton.Checked = True
        Me.OffsetConstantRadioButton.Location = New System.Drawing.Point(15, 19)
        Me.OffsetConstantRadioButton.Name = "OffsetConstantRadioButton"
        Me.OffsetConstantRadioButton.Size = New System.Drawing.Size(152, 17)
        Me.OffsetConstantRadioButton.TabIndex = 0
        Me.OffsetConstantRadioButton.TabStop = True
        Me.OffsetConstantRadioButton.Text = "None (use schedule offset)"
        Me.OffsetConstantRadioButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(157, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "seconds"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(197, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "hh:mm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(157, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "minutes"
        '
        'GuardNumericUpDown
        '
        Me.GuardNumericUpDown.Location = New System.Drawing.Point(95, 73)
        Me.GuardNumericUpDown.Name = "GuardNumericUpDown"
        Me.GuardNumericUpDown.Size = New System.Drawing.Size(56, 20)
        Me.GuardNumericUpDown.TabIndex = 10
        Me.GuardNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PeriodNumericUpDown
        '
        Me.PeriodNumericUpDown.Location = New System.Drawing.Point(52, 23)
        Me.PeriodNumericUpDown.Name = "PeriodNumericUpDown"
        Me.PeriodNumericUpDown.Size = New System.Drawing.Size(36, 20)
        Me.PeriodNumericUpDown.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(92, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "days +"
        '
        'ActiveNumericUpDown
        '
        Me.ActiveNumericUpDown.Location = New System.Drawing.Point(95, 49)
        Me.ActiveNumericUpDown.Name = "ActiveNumericUpDown"
        Me.ActiveNumericUpDown.Size = New System.Drawing.Size(56, 20)
        Me.ActiveNumericUpDown.TabIndex = 7
        Me.ActiveNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ActionsGroupBox
        '
        Me.ActionsGroupBox.Controls.Add(Me.OffActionNumericUpDown)
        Me.ActionsGroupBox.Controls.Add(Me.OnActionNumericUpDown)
        Me.ActionsGroupBox.Controls.Add(Me.OffActionCheckBox)
        Me.ActionsGroupBox.Controls.Add(Me.OnActionCheckBox)
        Me.ActionsGroupBox.Location = New System.Drawing.Point(7, 222)
        Me.ActionsGroupBox.Name = "ActionsGroupBox"
        Me.ActionsGroupBox.Size = New System.Drawing.Size(248, 85)
        Me.ActionsGroupBox.TabIndex = 2
        Me.ActionsGroupBox.TabStop = False
        Me.ActionsGroupBox.Text = "Actions"
        '
        'OffActionNumericUpDown
        '
        Me.OffActionNumericUpDown.Location = New System.Drawing.Point(183, 50)
        Me.OffActionNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.OffActionNumericUpDown.Name = "OffActionNumericUpDown"
        Me.OffActionNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.OffActionNumericUpDown.TabIndex = 3
        '
        'OnActionNumericUpDown
        '
        Me.OnActionNumericUpDown.Location = New System.Drawing.Point(183, 20)
        Me.OnActionNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.OnActionNumericUpDown.Name = "OnActionNumericUpDown"
        Me.OnActionNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.OnActionNumericUpDown.TabIndex = 1
        '
        'OffActionCheckBox
        '
        Me.OffActionCheckBox.AutoSize = True
        Me.OffActionCheckBox.Location = New System.Drawing.Point(16, 53)
        Me.OffActionCheckBox.Name = "OffActionCheckBox"
        Me.OffActionCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.OffActionCheckBox.TabIndex = 2
        Me.OffActionCheckBox.Text = "Schedule becomes inactive:"
        '
        'OnActionCheckBox
        '
        Me.OnActionCheckBox.AutoSize = True
        Me.OnActionCheckBox.Location = New System.Drawing.Point(15, 23)
        Me.OnActionCheckBox.Name = "OnActionCheckBox"
        Me.OnActionCheckBox.Size = New System.Drawing.Size(152, 17)
        Me.OnActionCheckBox.TabIndex = 0
        Me.OnActionCheckBox.Text = "Schedule becomes active:"
        '
        'TimingGroupBox
        '
        Me.TimingGroupBox.Controls.Add(Me.Label2)
        Me.TimingGroupBox.Controls.Add(Me.Label1)
        Me.TimingGroupBox.Controls.Add(Me.ActiveNumericUpDown)
        Me.TimingGroupBox.Controls.Add(Me.Label3)
        Me.TimingGroupBox.Controls.Add(Me.Label7)
        Me.TimingGroupBox.Controls.Add(Me.PeriodDateTimePicker)
        Me.TimingGroupBox.Controls.Add(Me.PeriodNumericUpDown)
        Me.TimingGroupBox.Controls.Add(Me.Label4)
        Me.TimingGroupBox.Controls.Add(Me.GuardNumericUpDown)
        Me.TimingGroupBox.Controls.Add(Me.Label5)
        Me.TimingGroupBox.Controls.Add(Me.Label6)
        Me.TimingGroupBox.Location = New System.Drawing.Point(7, 7)
        Me.TimingGroupBox.Name = "TimingGroupBox"
        Me.TimingGroupBox.Size = New System.Drawing.Size(248, 104)
        Me.TimingGroupBox.TabIndex = 0
        Me.TimingGroupBox.TabStop = False
        Me.TimingGroupBox.Text = "Timing"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TimingGroupBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ActionsGroupBox, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.RandomizeGroupBox, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(262, 353)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'CScheduleEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(262, 353)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CScheduleEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schedule"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.RandomizeGroupBox.ResumeLayout(False)
        Me.RandomizeGroupBox.PerformLayout()
        CType(Me.GuardNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PeriodNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActiveNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroupBox.ResumeLayout(False)
        Me.ActionsGroupBox.PerformLayout()
        CType(Me.OffActionNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OnActionNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TimingGroupBox.ResumeLayout(False)
        Me.TimingGroupBox.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PeriodDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents RandomizeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OffsetConstantRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents OffsetGroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OffsetGroupRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents OffsetIndividualRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GuardNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PeriodNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ActiveNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ActionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OffActionNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents OnActionNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents OffActionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OnActionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TimingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
