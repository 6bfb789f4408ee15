Partial Class CTimerEditorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StartComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TriggerActionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ActionNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RepeatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TypeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents IntervalTabPage As System.Windows.Forms.TabPage
    Friend WithEvents TimeOfDayTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Interval As System.Windows.Forms.GroupBox
    Friend WithEvents TypeIntervalRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TypeTimeOfDayRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeOfDayDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents IntervalDaysNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IntervalDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FinishButton As System.Windows.Forms.Button
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents TimerTabControl As System.Windows.Forms.TabControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RepeatCheckBox = New System.Windows.Forms.CheckBox()
        Me.StartComboBox = New System.Windows.Forms.ComboBox()
        Me.TriggerActionCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActionNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TypeIntervalRadioButton = New System.Windows.Forms.RadioButton()
        Me.TypeTimeOfDayRadioButton = New System.Windows.Forms.RadioButton()
        Me.TimerTabControl = New System.Windows.Forms.TabControl()
        Me.TypeTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IntervalTabPage = New System.Windows.Forms.TabPage()
        Me.Interval = New System.Windows.Forms.GroupBox()
        Me.IntervalDaysNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.IntervalDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TimeOfDayTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TimeOfDayDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FinishButton = New System.Windows.Forms.Button()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        CType(Me.ActionNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TimerTabControl.SuspendLayout()
        Me.TypeTabPage.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.IntervalTabPage.SuspendLayout()
        Me.Interval.SuspendLayout()
        CType(Me.IntervalDaysNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TimeOfDayTabPage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RepeatCheckBox
        '
        Me.RepeatCheckBox.Location = New System.Drawing.Point(136, 24)
        Me.RepeatCheckBox.Name = "RepeatCheckBox"
        Me.RepeatCheckBox.Size = New System.Drawing.Size(136, 24)
        Me.RepeatCheckBox.TabIndex = 15
        Me.RepeatCheckBox.Text = "Automatically repeat"
        '
        'StartComboBox
        '
        Me.StartComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartComboBox.Items.AddRange(New Object() {"Disabled", "On system time available", "On power-up or config change", "On write to port"})
        Me.StartComboBox.Location = New System.Drawing.Point(64, 24)
        Me.StartComboBox.Name = "StartComboBox"
        Me.StartComboBox.Size = New System.Drawing.Size(192, 21)
        Me.StartComboBox.TabIndex = 16
        '
        'TriggerActionCheckBox
        '
        Me.TriggerActionCheckBox.Location = New System.Drawing.Point(24, 56)
        Me.TriggerActionCheckBox.Name = "TriggerActionCheckBox"
        Me.TriggerActionCheckBox.Size = New System.Drawing.Size(96, 24)
        Me.TriggerActionCheckBox.TabIndex = 18
        Me.TriggerActionCheckBox.Text = "Trigger action:"
        '
        'ActionNumericUpDown
        '
        Me.ActionNumericUpDown.Location = New System.Drawing.Point(120, 58)
        Me.ActionNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.ActionNumericUpDown.Name = "ActionNumericUpDown"
        Me.ActionNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.ActionNumericUpDown.TabIndex = 19
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TypeIntervalRadioButton)
        Me.GroupBox1.Controls.Add(Me.RepeatCheckBox)
        Me.GroupBox1.Controls.Add(Me.TypeTimeOfDayRadioButton)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 72)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Timer"
        '
        'TypeIntervalRadioButton
        '
        Me.TypeIntervalRadioButton.Location = New System.Drawing.Point(24, 16)
        Me.TypeIntervalRadioButton.Name = "TypeIntervalRadioButton"
        Me.TypeIntervalRadioButton.TabIndex = 20
        Me.TypeIntervalRadioButton.Text = "Interval"
        '
        'TypeTimeOfDayRadioButton
        '
        Me.TypeTimeOfDayRadioButton.Location = New System.Drawing.Point(24, 40)
        Me.TypeTimeOfDayRadioButton.Name = "TypeTimeOfDayRadioButton"
        Me.TypeTimeOfDayRadioButton.TabIndex = 20
        Me.TypeTimeOfDayRadioButton.Text = "Time of day"
        '
        'TimerTabControl
        '
        Me.TimerTabControl.Controls.Add(Me.TypeTabPage)
        Me.TimerTabControl.Controls.Add(Me.IntervalTabPage)
        Me.TimerTabControl.Controls.Add(Me.TimeOfDayTabPage)
        Me.TimerTabControl.Location = New System.Drawing.Point(0, 0)
        Me.TimerTabControl.Name = "TimerTabControl"
        Me.TimerTabControl.SelectedIndex = 0
        Me.TimerTabControl.Size = New System.Drawing.Size(304, 224)
        Me.TimerTabControl.TabIndex = 23
        '
        'TypeTabPage
        '
        Me.TypeTabPage.Controls.Add(Me.GroupBox3)
        Me.TypeTabPage.Controls.Add(Me.GroupBox1)
        Me.TypeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.TypeTabPage.Name = "TypeTabPage"
        Me.TypeTabPage.Size = New System.Drawing.Size(296, 198)
        Me.TypeTabPage.TabIndex = 0
        Me.TypeTabPage.Text = "Type"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.StartComboBox)
        Me.GroupBox3.Controls.Add(Me.TriggerActionCheckBox)
        Me.GroupBox3.Controls.Add(Me.ActionNumericUpDown)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 88)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 104)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 23)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Start:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IntervalTabPage
        '
        Me.IntervalTabPage.Controls.Add(Me.Interval)
        Me.IntervalTabPage.Location = New System.Drawing.Point(4, 22)
        Me.IntervalTabPage.Name = "IntervalTabPage"
        Me.IntervalTabPage.Size = New System.Drawing.Size(296, 198)
        Me.IntervalTabPage.TabIndex = 1
        Me.IntervalTabPage.Text = "Interval"
        '
        'Interval
        '
        Me.Interval.Controls.Add(Me.IntervalDaysNumericUpDown)
        Me.Interval.Controls.Add(Me.Label2)
        Me.Interval.Controls.Add(Me.IntervalDateTimePicker)
        Me.Interval.Controls.Add(Me.Label3)
        Me.Interval.Location = New System.Drawing.Point(0, 0)
        Me.Interval.Name = "Interval"
        Me.Interval.Size = New System.Drawing.Size(296, 192)
        Me.Interval.TabIndex = 0
        Me.Interval.TabStop = False
        Me.Interval.Text = "Interval"
        '
        'IntervalDaysNumericUpDown
        '
        Me.IntervalDaysNumericUpDown.Location = New System.Drawing.Point(140, 69)
        Me.IntervalDaysNumericUpDown.Maximum = New Decimal(New Integer() {96, 0, 0, 0})
        Me.IntervalDaysNumericUpDown.Name = "IntervalDaysNumericUpDown"
        Me.IntervalDaysNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.IntervalDaysNumericUpDown.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(76, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Days:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IntervalDateTimePicker
        '
        Me.IntervalDateTimePicker.CustomFormat = "HH:mm:ss"
        Me.IntervalDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.IntervalDateTimePicker.Location = New System.Drawing.Point(139, 104)
        Me.IntervalDateTimePicker.Name = "IntervalDateTimePicker"
        Me.IntervalDateTimePicker.ShowUpDown = True
        Me.IntervalDateTimePicker.Size = New System.Drawing.Size(89, 20)
        Me.IntervalDateTimePicker.TabIndex = 14
        Me.IntervalDateTimePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(68, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "HH:MM:SS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimeOfDayTabPage
        '
        Me.TimeOfDayTabPage.Controls.Add(Me.GroupBox2)
        Me.TimeOfDayTabPage.Location = New System.Drawing.Point(4, 22)
        Me.TimeOfDayTabPage.Name = "TimeOfDayTabPage"
        Me.TimeOfDayTabPage.Size = New System.Drawing.Size(296, 198)
        Me.TimeOfDayTabPage.TabIndex = 2
        Me.TimeOfDayTabPage.Text = "TimeOfDay"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TimeOfDayDateTimePicker)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 192)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Time Of Day"
        '
        'TimeOfDayDateTimePicker
        '
        Me.TimeOfDayDateTimePicker.CustomFormat = "HH:mm:ss"
        Me.TimeOfDayDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeOfDayDateTimePicker.Location = New System.Drawing.Point(118, 86)
        Me.TimeOfDayDateTimePicker.Name = "TimeOfDayDateTimePicker"
        Me.TimeOfDayDateTimePicker.ShowUpDown = True
        Me.TimeOfDayDateTimePicker.Size = New System.Drawing.Size(88, 20)
        Me.TimeOfDayDateTimePicker.TabIndex = 16
        Me.TimeOfDayDateTimePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(50, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "HH:MM:SS"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(214, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "UTC"
        '
        'FinishButton
        '
        Me.FinishButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FinishButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.FinishButton.Location = New System.Drawing.Point(224, 224)
        Me.FinishButton.Name = "FinishButton"
        Me.FinishButton.TabIndex = 25
        Me.FinishButton.Text = "Finish"
        Me.FinishButton.Visible = False
        '
        'BackButton
        '
        Me.BackButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackButton.Location = New System.Drawing.Point(136, 224)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.TabIndex = 24
        Me.BackButton.Text = "< Back"
        Me.BackButton.Visible = False
        '
        'NextButton
        '
        Me.NextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextButton.Location = New System.Drawing.Point(224, 224)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.TabIndex = 26
        Me.NextButton.Text = "Next >"
        '
        'CTimerEditorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(306, 256)
        Me.Controls.Add(Me.FinishButton)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.TimerTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TimerEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Timer"
        CType(Me.ActionNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TimerTabControl.ResumeLayout(False)
        Me.TypeTabPage.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.IntervalTabPage.ResumeLayout(False)
        Me.Interval.ResumeLayout(False)
        CType(Me.IntervalDaysNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TimeOfDayTabPage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
