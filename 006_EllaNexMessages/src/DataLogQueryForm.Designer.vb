<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataLogQueryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents StartTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents LogTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AbortButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SequenceRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents AdjustTimeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SequenceStartNumericUpDown As System.Windows.Forms.NumericUpDown

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StartTimePicker = New System.Windows.Forms.DateTimePicker
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker
        Me.LogTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.AbortButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.AdjustTimeComboBox = New System.Windows.Forms.ComboBox
        Me.SequenceStartNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.TimeRadioButton = New System.Windows.Forms.RadioButton
        Me.SequenceRadioButton = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartTimePicker
        '
        Me.StartTimePicker.CustomFormat = "HH:mm:ss"
        Me.StartTimePicker.Enabled = False
        Me.StartTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartTimePicker.Location = New System.Drawing.Point(95, 121)
        Me.StartTimePicker.Name = "StartTimePicker"
        Me.StartTimePicker.ShowUpDown = True
        Me.StartTimePicker.Size = New System.Drawing.Size(88, 20)
        Me.StartTimePicker.TabIndex = 7
        Me.StartTimePicker.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "yyyy-MM-dd"
        Me.StartDatePicker.Enabled = False
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(95, 96)
        Me.StartDatePicker.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(88, 20)
        Me.StartDatePicker.TabIndex = 5
        Me.StartDatePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'LogTypeCheckedListBox
        '
        Me.LogTypeCheckedListBox.CheckOnClick = True
        Me.LogTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "Reset", "System Time", "User", "Poll Category 1", "Poll Category 2", "Poll Category 3", "Poll Category 4", "Terminal Status", "Running Counters", "Per-wake Counters", "Hourly Counters", "Daily Counters", "Low Power Entry", "Low Power Exit", "Terminal Error"})
        Me.LogTypeCheckedListBox.Location = New System.Drawing.Point(16, 24)
        Me.LogTypeCheckedListBox.MultiColumn = True
        Me.LogTypeCheckedListBox.Name = "LogTypeCheckedListBox"
        Me.LogTypeCheckedListBox.Size = New System.Drawing.Size(244, 124)
        Me.LogTypeCheckedListBox.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(325, 194)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        '
        'AbortButton
        '
        Me.AbortButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbortButton.Location = New System.Drawing.Point(413, 194)
        Me.AbortButton.Name = "AbortButton"
        Me.AbortButton.Size = New System.Drawing.Size(75, 23)
        Me.AbortButton.TabIndex = 3
        Me.AbortButton.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.AdjustTimeComboBox)
        Me.GroupBox1.Controls.Add(Me.SequenceStartNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.TimeRadioButton)
        Me.GroupBox1.Controls.Add(Me.SequenceRadioButton)
        Me.GroupBox1.Controls.Add(Me.StartTimePicker)
        Me.GroupBox1.Controls.Add(Me.StartDatePicker)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 180)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Records"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(25, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Start at:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(25, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Start time:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(25, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Start date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(25, 145)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 23)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Time zone:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AdjustTimeComboBox
        '
        Me.AdjustTimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdjustTimeComboBox.Enabled = False
        Me.AdjustTimeComboBox.Items.AddRange(New Object() {"GMT-12:00", "GMT-11:00", "GMT-10:00", "GMT-09:00", "GMT-08:00", "GMT-07:00", "GMT-06:00", "GMT-05:00", "GMT-04:00", "GMT-03:00", "GMT-02:00", "GMT-01:00", "GMT+00:00", "GMT+01:00", "GMT+02:00", "GMT+03:00", "GMT+04:00", "GMT+05:00", "GMT+06:00", "GMT+07:00", "GMT+08:00", "GMT+09:00", "GMT+10:00", "GMT+11:00", "GMT+12:00"})
        Me.AdjustTimeComboBox.Location = New System.Drawing.Point(95, 146)
        Me.AdjustTimeComboBox.Name = "AdjustTimeComboBox"
        Me.AdjustTimeComboBox.Size = New System.Drawing.Size(88, 21)
        Me.AdjustTimeComboBox.TabIndex = 9
        '
        'SequenceStartNumericUpDown
        '
        Me.SequenceStartNumericUpDown.Enabled = False
        Me.SequenceStartNumericUpDown.Location = New System.Drawing.Point(95, 48)
        Me.SequenceStartNumericUpDown.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.SequenceStartNumericUpDown.Name = "SequenceStartNumericUpDown"
        Me.SequenceStartNumericUpDown.Size = New System.Drawing.Size(88, 20)
        Me.SequenceStartNumericUpDown.TabIndex = 2
        '
        'TimeRadioButton
        '
        Me.TimeRadioButton.Location = New System.Drawing.Point(16, 72)
        Me.TimeRadioButton.Name = "TimeRadioButton"
        Me.TimeRadioButton.Size = New System.Drawing.Size(144, 24)
        Me.TimeRadioButton.TabIndex = 3
        Me.TimeRadioButton.Text = "By time:"
        '
        'SequenceRadioButton
        '
        Me.SequenceRadioButton.Checked = True
        Me.SequenceRadioButton.Location = New System.Drawing.Point(16, 24)
        Me.SequenceRadioButton.Name = "SequenceRadioButton"
        Me.SequenceRadioButton.Size = New System.Drawing.Size(144, 24)
        Me.SequenceRadioButton.TabIndex = 0
        Me.SequenceRadioButton.TabStop = True
        Me.SequenceRadioButton.Text = "By sequence number:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LogTypeCheckedListBox)
        Me.GroupBox2.Location = New System.Drawing.Point(214, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(274, 180)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Type"
        '
        'DataLogQueryForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.AbortButton
        Me.ClientSize = New System.Drawing.Size(499, 226)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataLogQueryForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "logquery Command"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
