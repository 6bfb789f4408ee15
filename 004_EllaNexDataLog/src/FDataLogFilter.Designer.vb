<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDataLogFilter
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

    Friend WithEvents StartTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents LogTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AbortButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SequenceRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AllRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SequenceStartNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SequenceEndCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SequenceStartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SequenceEndNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimeStartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TimeEndCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EndDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AdjustTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AdjustTimeComboBox As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StartTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.LogTypeCheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.AbortButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.EndTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.EndDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SequenceEndNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SequenceStartNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.TimeEndCheckBox = New System.Windows.Forms.CheckBox()
        Me.TimeStartCheckBox = New System.Windows.Forms.CheckBox()
        Me.SequenceStartCheckBox = New System.Windows.Forms.CheckBox()
        Me.SequenceEndCheckBox = New System.Windows.Forms.CheckBox()
        Me.TimeRadioButton = New System.Windows.Forms.RadioButton()
        Me.SequenceRadioButton = New System.Windows.Forms.RadioButton()
        Me.AllRadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.AdjustTimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.AdjustTimeComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SequenceEndNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartTimePicker
        '
        Me.StartTimePicker.CustomFormat = "HH:mm:ss"
        Me.StartTimePicker.Enabled = False
        Me.StartTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartTimePicker.Location = New System.Drawing.Point(72, 168)
        Me.StartTimePicker.Name = "StartTimePicker"
        Me.StartTimePicker.ShowUpDown = True
        Me.StartTimePicker.Size = New System.Drawing.Size(96, 20)
        Me.StartTimePicker.TabIndex = 12
        Me.StartTimePicker.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "yyyy-MM-dd"
        Me.StartDatePicker.Enabled = False
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(72, 144)
        Me.StartDatePicker.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(96, 20)
        Me.StartDatePicker.TabIndex = 11
        Me.StartDatePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'LogTypeCheckedListBox
        '
        Me.LogTypeCheckedListBox.CheckOnClick = True
        Me.LogTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "Reset", "System Time", "User Data", "Poll Category 1", "Poll Category 2", "Poll Category 3", "Poll Category 4", "Terminal Status", "Running Counters", "Per-wake Counters", "Hourly Counters", "Daily Counters", "Low Power Entry", "Low Power Exit", "Terminal Error"})
        Me.LogTypeCheckedListBox.Location = New System.Drawing.Point(16, 24)
        Me.LogTypeCheckedListBox.Name = "LogTypeCheckedListBox"
        Me.LogTypeCheckedListBox.Size = New System.Drawing.Size(142, 244)
        Me.LogTypeCheckedListBox.TabIndex = 10
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(208, 331)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 18
        Me.OKButton.Text = "OK"
        '
        'AbortButton
        '
        Me.AbortButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbortButton.Location = New System.Drawing.Point(293, 331)
        Me.AbortButton.Name = "AbortButton"
        Me.AbortButton.Size = New System.Drawing.Size(75, 23)
        Me.AbortButton.TabIndex = 19
        Me.AbortButton.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.EndTimePicker)
        Me.GroupBox1.Controls.Add(Me.EndDatePicker)
        Me.GroupBox1.Controls.Add(Me.SequenceEndNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.SequenceStartNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.StartTimePicker)
        Me.GroupBox1.Controls.Add(Me.StartDatePicker)
        Me.GroupBox1.Controls.Add(Me.TimeEndCheckBox)
        Me.GroupBox1.Controls.Add(Me.TimeStartCheckBox)
        Me.GroupBox1.Controls.Add(Me.SequenceStartCheckBox)
        Me.GroupBox1.Controls.Add(Me.SequenceEndCheckBox)
        Me.GroupBox1.Controls.Add(Me.TimeRadioButton)
        Me.GroupBox1.Controls.Add(Me.SequenceRadioButton)
        Me.GroupBox1.Controls.Add(Me.AllRadioButton)
        Me.GroupBox1.Location = New System.Drawing.Point(184, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 279)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Records"
        '
        'EndTimePicker
        '
        Me.EndTimePicker.CustomFormat = "HH:mm:ss"
        Me.EndTimePicker.Enabled = False
        Me.EndTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndTimePicker.Location = New System.Drawing.Point(72, 216)
        Me.EndTimePicker.Name = "EndTimePicker"
        Me.EndTimePicker.ShowUpDown = True
        Me.EndTimePicker.Size = New System.Drawing.Size(96, 20)
        Me.EndTimePicker.TabIndex = 21
        Me.EndTimePicker.Value = New Date(1753, 1, 1, 23, 59, 59, 0)
        '
        'EndDatePicker
        '
        Me.EndDatePicker.CustomFormat = "yyyy-MM-dd"
        Me.EndDatePicker.Enabled = False
        Me.EndDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDatePicker.Location = New System.Drawing.Point(72, 192)
        Me.EndDatePicker.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(96, 20)
        Me.EndDatePicker.TabIndex = 20
        Me.EndDatePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'SequenceEndNumericUpDown
        '
        Me.SequenceEndNumericUpDown.Enabled = False
        Me.SequenceEndNumericUpDown.Location = New System.Drawing.Point(72, 88)
        Me.SequenceEndNumericUpDown.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.SequenceEndNumericUpDown.Name = "SequenceEndNumericUpDown"
        Me.SequenceEndNumericUpDown.Size = New System.Drawing.Size(96, 20)
        Me.SequenceEndNumericUpDown.TabIndex = 17
        '
        'SequenceStartNumericUpDown
        '
        Me.SequenceStartNumericUpDown.Enabled = False
        Me.SequenceStartNumericUpDown.Location = New System.Drawing.Point(72, 64)
        Me.SequenceStartNumericUpDown.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.SequenceStartNumericUpDown.Name = "SequenceStartNumericUpDown"
        Me.SequenceStartNumericUpDown.Size = New System.Drawing.Size(96, 20)
        Me.SequenceStartNumericUpDown.TabIndex = 13
        '
        'TimeEndCheckBox
        '
        Me.TimeEndCheckBox.Enabled = False
        Me.TimeEndCheckBox.Location = New System.Drawing.Point(24, 190)
        Me.TimeEndCheckBox.Name = "TimeEndCheckBox"
        Me.TimeEndCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.TimeEndCheckBox.TabIndex = 19
        Me.TimeEndCheckBox.Text = "Max:"
        '
        'TimeStartCheckBox
        '
        Me.TimeStartCheckBox.Enabled = False
        Me.TimeStartCheckBox.Location = New System.Drawing.Point(24, 142)
        Me.TimeStartCheckBox.Name = "TimeStartCheckBox"
        Me.TimeStartCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.TimeStartCheckBox.TabIndex = 18
        Me.TimeStartCheckBox.Text = "Min:"
        '
        'SequenceStartCheckBox
        '
        Me.SequenceStartCheckBox.Enabled = False
        Me.SequenceStartCheckBox.Location = New System.Drawing.Point(24, 62)
        Me.SequenceStartCheckBox.Name = "SequenceStartCheckBox"
        Me.SequenceStartCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.SequenceStartCheckBox.TabIndex = 16
        Me.SequenceStartCheckBox.Text = "Min:"
        '
        'SequenceEndCheckBox
        '
        Me.SequenceEndCheckBox.Enabled = False
        Me.SequenceEndCheckBox.Location = New System.Drawing.Point(24, 86)
        Me.SequenceEndCheckBox.Name = "SequenceEndCheckBox"
        Me.SequenceEndCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.SequenceEndCheckBox.TabIndex = 15
        Me.SequenceEndCheckBox.Text = "Max:"
        '
        'TimeRadioButton
        '
        Me.TimeRadioButton.Location = New System.Drawing.Point(8, 120)
        Me.TimeRadioButton.Name = "TimeRadioButton"
        Me.TimeRadioButton.Size = New System.Drawing.Size(104, 24)
        Me.TimeRadioButton.TabIndex = 2
        Me.TimeRadioButton.Text = "By time:"
        '
        'SequenceRadioButton
        '
        Me.SequenceRadioButton.Location = New System.Drawing.Point(8, 40)
        Me.SequenceRadioButton.Name = "SequenceRadioButton"
        Me.SequenceRadioButton.Size = New System.Drawing.Size(144, 24)
        Me.SequenceRadioButton.TabIndex = 1
        Me.SequenceRadioButton.Text = "By sequence number:"
        '
        'AllRadioButton
        '
        Me.AllRadioButton.Checked = True
        Me.AllRadioButton.Location = New System.Drawing.Point(8, 16)
        Me.AllRadioButton.Name = "AllRadioButton"
        Me.AllRadioButton.Size = New System.Drawing.Size(104, 24)
        Me.AllRadioButton.TabIndex = 0
        Me.AllRadioButton.TabStop = True
        Me.AllRadioButton.Text = "All"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LogTypeCheckedListBox)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(170, 279)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Type"
        '
        'AdjustTimeCheckBox
        '
        Me.AdjustTimeCheckBox.Location = New System.Drawing.Point(24, 7)
        Me.AdjustTimeCheckBox.Name = "AdjustTimeCheckBox"
        Me.AdjustTimeCheckBox.Size = New System.Drawing.Size(201, 24)
        Me.AdjustTimeCheckBox.TabIndex = 22
        Me.AdjustTimeCheckBox.Text = "Adjust to local time for time zone:"
        '
        'AdjustTimeComboBox
        '
        Me.AdjustTimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdjustTimeComboBox.Enabled = False
        Me.AdjustTimeComboBox.Items.AddRange(New Object() {"GMT-12:00", "GMT-11:00", "GMT-10:00", "GMT-09:00", "GMT-08:00", "GMT-07:00", "GMT-06:00", "GMT-05:00", "GMT-04:00", "GMT-03:00", "GMT-02:00", "GMT-01:00", "GMT+00:00", "GMT+01:00", "GMT+02:00", "GMT+03:00", "GMT+04:00", "GMT+05:00", "GMT+06:00", "GMT+07:00", "GMT+08:00", "GMT+09:00", "GMT+10:00", "GMT+11:00", "GMT+12:00"})
        Me.AdjustTimeComboBox.Location = New System.Drawing.Point(231, 9)
        Me.AdjustTimeComboBox.Name = "AdjustTimeComboBox"
        Me.AdjustTimeComboBox.Size = New System.Drawing.Size(121, 21)
        Me.AdjustTimeComboBox.TabIndex = 23
        '
        'FDataLogFilter
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.AbortButton
        Me.ClientSize = New System.Drawing.Size(379, 366)
        Me.Controls.Add(Me.AdjustTimeComboBox)
        Me.Controls.Add(Me.AdjustTimeCheckBox)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FDataLogFilter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Log Retrieve"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.SequenceEndNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
