<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlarmEditorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FinishButton As System.Windows.Forms.Button
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents AlarmTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OptionsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents LatchComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EnableOnPowerUpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOnActionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TriggerActionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ActionNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DoNotResetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ForceToFalseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SignedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AlarmTabControl As System.Windows.Forms.TabControl
    Friend WithEvents ComparisonComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InvertCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkComboBox As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AlarmTabControl = New System.Windows.Forms.TabControl
        Me.AlarmTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PortComboBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ModuleComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.InvertCheckBox = New System.Windows.Forms.CheckBox
        Me.ComparisonComboBox = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SignedCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionsTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LinkComboBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TriggerActionCheckBox = New System.Windows.Forms.CheckBox
        Me.CheckOnActionCheckBox = New System.Windows.Forms.CheckBox
        Me.EnableOnPowerUpCheckBox = New System.Windows.Forms.CheckBox
        Me.DoNotResetCheckBox = New System.Windows.Forms.CheckBox
        Me.LatchComboBox = New System.Windows.Forms.ComboBox
        Me.ForceToFalseCheckBox = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ActionNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.FinishButton = New System.Windows.Forms.Button
        Me.BackButton = New System.Windows.Forms.Button
        Me.NextButton = New System.Windows.Forms.Button
        Me.AlarmTabControl.SuspendLayout()
        Me.AlarmTabPage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.OptionsTabPage.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ActionNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AlarmTabControl
        '
        Me.AlarmTabControl.Controls.Add(Me.AlarmTabPage)
        Me.AlarmTabControl.Controls.Add(Me.OptionsTabPage)
        Me.AlarmTabControl.Location = New System.Drawing.Point(0, 0)
        Me.AlarmTabControl.Name = "AlarmTabControl"
        Me.AlarmTabControl.SelectedIndex = 0
        Me.AlarmTabControl.Size = New System.Drawing.Size(304, 224)
        Me.AlarmTabControl.TabIndex = 0
        '
        'AlarmTabPage
        '
        Me.AlarmTabPage.Controls.Add(Me.GroupBox2)
        Me.AlarmTabPage.Controls.Add(Me.GroupBox1)
        Me.AlarmTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AlarmTabPage.Name = "AlarmTabPage"
        Me.AlarmTabPage.Size = New System.Drawing.Size(296, 198)
        Me.AlarmTabPage.TabIndex = 0
        Me.AlarmTabPage.Text = "Alarm"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PortComboBox)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ModuleComboBox)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 88)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Alarm Value"
        '
        'PortComboBox
        '
        Me.PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortComboBox.Location = New System.Drawing.Point(96, 56)
        Me.PortComboBox.Name = "PortComboBox"
        Me.PortComboBox.Size = New System.Drawing.Size(151, 21)
        Me.PortComboBox.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(32, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Port:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Module:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModuleComboBox
        '
        Me.ModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModuleComboBox.Location = New System.Drawing.Point(96, 24)
        Me.ModuleComboBox.Name = "ModuleComboBox"
        Me.ModuleComboBox.Size = New System.Drawing.Size(151, 21)
        Me.ModuleComboBox.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.InvertCheckBox)
        Me.GroupBox1.Controls.Add(Me.ComparisonComboBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.SignedCheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alarm Threshold"
        '
        'InvertCheckBox
        '
        Me.InvertCheckBox.Location = New System.Drawing.Point(24, 64)
        Me.InvertCheckBox.Name = "InvertCheckBox"
        Me.InvertCheckBox.Size = New System.Drawing.Size(264, 24)
        Me.InvertCheckBox.TabIndex = 16
        Me.InvertCheckBox.Text = "Invert comparison result"
        '
        'ComparisonComboBox
        '
        Me.ComparisonComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComparisonComboBox.Items.AddRange(New Object() {"None", "Value == Threshold", "Value > Threshold", "Value <= Threshold", "Reserved", "Value & Threshold == Threshold", "Value & Threshold == 0", "Reserved"})
        Me.ComparisonComboBox.Location = New System.Drawing.Point(96, 16)
        Me.ComparisonComboBox.Name = "ComparisonComboBox"
        Me.ComparisonComboBox.Size = New System.Drawing.Size(176, 21)
        Me.ComparisonComboBox.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Comparison:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SignedCheckBox
        '
        Me.SignedCheckBox.Location = New System.Drawing.Point(24, 40)
        Me.SignedCheckBox.Name = "SignedCheckBox"
        Me.SignedCheckBox.Size = New System.Drawing.Size(264, 24)
        Me.SignedCheckBox.TabIndex = 2
        Me.SignedCheckBox.Text = "Use signed arithmetic"
        '
        'OptionsTabPage
        '
        Me.OptionsTabPage.Controls.Add(Me.GroupBox3)
        Me.OptionsTabPage.Location = New System.Drawing.Point(4, 22)
        Me.OptionsTabPage.Name = "OptionsTabPage"
        Me.OptionsTabPage.Size = New System.Drawing.Size(296, 198)
        Me.OptionsTabPage.TabIndex = 1
        Me.OptionsTabPage.Text = "Options"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LinkComboBox)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TriggerActionCheckBox)
        Me.GroupBox3.Controls.Add(Me.CheckOnActionCheckBox)
        Me.GroupBox3.Controls.Add(Me.EnableOnPowerUpCheckBox)
        Me.GroupBox3.Controls.Add(Me.DoNotResetCheckBox)
        Me.GroupBox3.Controls.Add(Me.LatchComboBox)
        Me.GroupBox3.Controls.Add(Me.ForceToFalseCheckBox)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ActionNumericUpDown)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 192)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'LinkComboBox
        '
        Me.LinkComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LinkComboBox.Items.AddRange(New Object() {"No link", "Previous alarm must be false", "Previous alarm must be true"})
        Me.LinkComboBox.Location = New System.Drawing.Point(72, 40)
        Me.LinkComboBox.Name = "LinkComboBox"
        Me.LinkComboBox.Size = New System.Drawing.Size(168, 21)
        Me.LinkComboBox.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 23)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Link:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TriggerActionCheckBox
        '
        Me.TriggerActionCheckBox.Location = New System.Drawing.Point(16, 160)
        Me.TriggerActionCheckBox.Name = "TriggerActionCheckBox"
        Me.TriggerActionCheckBox.Size = New System.Drawing.Size(96, 24)
        Me.TriggerActionCheckBox.TabIndex = 4
        Me.TriggerActionCheckBox.Text = "Trigger action:"
        '
        'CheckOnActionCheckBox
        '
        Me.CheckOnActionCheckBox.Location = New System.Drawing.Point(16, 88)
        Me.CheckOnActionCheckBox.Name = "CheckOnActionCheckBox"
        Me.CheckOnActionCheckBox.Size = New System.Drawing.Size(256, 24)
        Me.CheckOnActionCheckBox.TabIndex = 3
        Me.CheckOnActionCheckBox.Text = "Check only when port is read"
        '
        'EnableOnPowerUpCheckBox
        '
        Me.EnableOnPowerUpCheckBox.Location = New System.Drawing.Point(16, 64)
        Me.EnableOnPowerUpCheckBox.Name = "EnableOnPowerUpCheckBox"
        Me.EnableOnPowerUpCheckBox.Size = New System.Drawing.Size(256, 24)
        Me.EnableOnPowerUpCheckBox.TabIndex = 2
        Me.EnableOnPowerUpCheckBox.Text = "Enable on power-up or configuration change"
        '
        'DoNotResetCheckBox
        '
        Me.DoNotResetCheckBox.Location = New System.Drawing.Point(16, 136)
        Me.DoNotResetCheckBox.Name = "DoNotResetCheckBox"
        Me.DoNotResetCheckBox.Size = New System.Drawing.Size(248, 24)
        Me.DoNotResetCheckBox.TabIndex = 6
        Me.DoNotResetCheckBox.Text = "Do not reset alarm after reading"
        '
        'LatchComboBox
        '
        Me.LatchComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LatchComboBox.Items.AddRange(New Object() {"Trigger when condition true", "Trigger on edge (false -> true)", "Trigger on edge (true -> false)", "Trigger on either edge"})
        Me.LatchComboBox.Location = New System.Drawing.Point(72, 16)
        Me.LatchComboBox.Name = "LatchComboBox"
        Me.LatchComboBox.Size = New System.Drawing.Size(168, 21)
        Me.LatchComboBox.TabIndex = 1
        '
        'ForceToFalseCheckBox
        '
        Me.ForceToFalseCheckBox.Location = New System.Drawing.Point(16, 112)
        Me.ForceToFalseCheckBox.Name = "ForceToFalseCheckBox"
        Me.ForceToFalseCheckBox.Size = New System.Drawing.Size(248, 24)
        Me.ForceToFalseCheckBox.TabIndex = 7
        Me.ForceToFalseCheckBox.Text = "Force alarm condition to false on power-up"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Latch:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ActionNumericUpDown
        '
        Me.ActionNumericUpDown.Location = New System.Drawing.Point(112, 162)
        Me.ActionNumericUpDown.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.ActionNumericUpDown.Name = "ActionNumericUpDown"
        Me.ActionNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.ActionNumericUpDown.TabIndex = 5
        '
        'FinishButton
        '
        Me.FinishButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FinishButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.FinishButton.Location = New System.Drawing.Point(224, 224)
        Me.FinishButton.Name = "FinishButton"
        Me.FinishButton.Size = New System.Drawing.Size(75, 23)
        Me.FinishButton.TabIndex = 8
        Me.FinishButton.Text = "Finish"
        Me.FinishButton.Visible = False
        '
        'BackButton
        '
        Me.BackButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackButton.Location = New System.Drawing.Point(136, 224)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(75, 23)
        Me.BackButton.TabIndex = 7
        Me.BackButton.Text = "< Back"
        Me.BackButton.Visible = False
        '
        'NextButton
        '
        Me.NextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextButton.Location = New System.Drawing.Point(224, 224)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 9
        Me.NextButton.Text = "Next >"
        '
        'AlarmEditorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(306, 256)
        Me.Controls.Add(Me.FinishButton)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.AlarmTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AlarmEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alarm"
        Me.AlarmTabControl.ResumeLayout(False)
        Me.AlarmTabPage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.OptionsTabPage.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.ActionNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
