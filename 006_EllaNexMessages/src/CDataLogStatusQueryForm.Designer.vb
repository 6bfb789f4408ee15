<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CDataLogStatusQueryForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LogTypeCheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.StartTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.AbortButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SendAllRadioButton = New System.Windows.Forms.RadioButton()
        Me.SendIntervalRadioButton = New System.Windows.Forms.RadioButton()
        Me.IntervalMinDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.SkipComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CountNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RequestIDNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AdjustTimeComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ReverseOrderCheckBox = New System.Windows.Forms.CheckBox()
        Me.ExcludeUploadedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ExtendedCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IntervalDayComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.CountNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RequestIDNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "yyyy-MM-dd"
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(80, 24)
        Me.StartDatePicker.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(88, 20)
        Me.StartDatePicker.TabIndex = 1
        Me.StartDatePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LogTypeCheckedListBox)
        Me.GroupBox2.Location = New System.Drawing.Point(321, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 398)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Terminal Status Filter"
        '
        'LogTypeCheckedListBox
        '
        Me.LogTypeCheckedListBox.CheckOnClick = True
        Me.LogTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "00 Software versions", "01 Reset", "02 Hardware versions", "03 Low power mode enter", "04 Low power mode exit", "05 Reserved", "06 Reserved", "07 Reserved", "08 Self test", "09 RF block", "0A Battery", "0B Internal temperature", "0C Power map", "0D Reserved", "0E Reserved", "0F Reserved", "10 Receiver", "11 Transmitter", "12 Reserved", "13 Configuration database", "14 SNR", "15 Satellite tracking", "16 Operation mode", "17 Flash disk", "18 Action", "19 Alarm", "1A Timer", "1B Geofence", "1C Reserved", "1D Reserved", "1E Reserved", "1F Reserved", "20 System time", "21 Traffic channel not found", "22 Traffic control message", "23 Rx message complete", "24 Tx message complete", "25 Tx frame missed", "26 Good codeword", "27 Recoverable codeword", "28 Unrecoverable codeword", "29 Unique word", "2A Return to bulletin board", "2B Transmit barred", "2C LES ack received", "2D Reserved", "2E Poll message received", "2F Poll message assembled", "30 Reserved", "31 Reserved", "32 Rx message state", "33 Tx message state", "34 Rx message failure", "35 LED", "36 Alternate satellite", "37 Warning", "38 Reserved", "39 Tx message in progress", "3A GTM", "3B GPRS", "3C GPRS signal", "3D IsatM2M return capacity", "3E Reserved", "3F Reserved"})
        Me.LogTypeCheckedListBox.Location = New System.Drawing.Point(16, 24)
        Me.LogTypeCheckedListBox.Name = "LogTypeCheckedListBox"
        Me.LogTypeCheckedListBox.Size = New System.Drawing.Size(179, 349)
        Me.LogTypeCheckedListBox.TabIndex = 0
        '
        'StartTimePicker
        '
        Me.StartTimePicker.CustomFormat = "HH:mm:ss"
        Me.StartTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartTimePicker.Location = New System.Drawing.Point(80, 48)
        Me.StartTimePicker.Name = "StartTimePicker"
        Me.StartTimePicker.ShowUpDown = True
        Me.StartTimePicker.Size = New System.Drawing.Size(88, 20)
        Me.StartTimePicker.TabIndex = 3
        Me.StartTimePicker.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'AbortButton
        '
        Me.AbortButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbortButton.Location = New System.Drawing.Point(456, 412)
        Me.AbortButton.Name = "AbortButton"
        Me.AbortButton.Size = New System.Drawing.Size(75, 23)
        Me.AbortButton.TabIndex = 0
        Me.AbortButton.Text = "Cancel"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(375, 412)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "OK"
        '
        'SendAllRadioButton
        '
        Me.SendAllRadioButton.Checked = True
        Me.SendAllRadioButton.Location = New System.Drawing.Point(16, 16)
        Me.SendAllRadioButton.Name = "SendAllRadioButton"
        Me.SendAllRadioButton.Size = New System.Drawing.Size(264, 24)
        Me.SendAllRadioButton.TabIndex = 0
        Me.SendAllRadioButton.TabStop = True
        Me.SendAllRadioButton.Text = "Send every status report"
        '
        'SendIntervalRadioButton
        '
        Me.SendIntervalRadioButton.Location = New System.Drawing.Point(16, 40)
        Me.SendIntervalRadioButton.Name = "SendIntervalRadioButton"
        Me.SendIntervalRadioButton.Size = New System.Drawing.Size(264, 24)
        Me.SendIntervalRadioButton.TabIndex = 1
        Me.SendIntervalRadioButton.Text = "Send periodic samples of status reports"
        '
        'IntervalMinDateTimePicker
        '
        Me.IntervalMinDateTimePicker.CustomFormat = "HH:mm"
        Me.IntervalMinDateTimePicker.Enabled = False
        Me.IntervalMinDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.IntervalMinDateTimePicker.Location = New System.Drawing.Point(232, 96)
        Me.IntervalMinDateTimePicker.Name = "IntervalMinDateTimePicker"
        Me.IntervalMinDateTimePicker.ShowUpDown = True
        Me.IntervalMinDateTimePicker.Size = New System.Drawing.Size(56, 20)
        Me.IntervalMinDateTimePicker.TabIndex = 7
        Me.IntervalMinDateTimePicker.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'SkipComboBox
        '
        Me.SkipComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SkipComboBox.Enabled = False
        Me.SkipComboBox.Items.AddRange(New Object() {"every interval", "every 2nd interval", "every 3rd interval", "every 4th interval", "every 5th interval", "every 6th interval", "every 7th interval", "every 8th interval"})
        Me.SkipComboBox.Location = New System.Drawing.Point(176, 69)
        Me.SkipComboBox.Name = "SkipComboBox"
        Me.SkipComboBox.Size = New System.Drawing.Size(112, 21)
        Me.SkipComboBox.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Send one status report from:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CountNumericUpDown
        '
        Me.CountNumericUpDown.Location = New System.Drawing.Point(80, 18)
        Me.CountNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.CountNumericUpDown.Name = "CountNumericUpDown"
        Me.CountNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.CountNumericUpDown.TabIndex = 1
        Me.CountNumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "status reports from the data log,"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(32, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "using an interval of:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RequestIDNumericUpDown
        '
        Me.RequestIDNumericUpDown.Location = New System.Drawing.Point(240, 42)
        Me.RequestIDNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.RequestIDNumericUpDown.Name = "RequestIDNumericUpDown"
        Me.RequestIDNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.RequestIDNumericUpDown.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 23)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Send up to"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(216, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "followed by a report containing request ID:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.AdjustTimeComboBox)
        Me.GroupBox1.Controls.Add(Me.StartTimePicker)
        Me.GroupBox1.Controls.Add(Me.StartDatePicker)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(301, 107)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Records"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 23)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Time zone:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Start time:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Start date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AdjustTimeComboBox
        '
        Me.AdjustTimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdjustTimeComboBox.Items.AddRange(New Object() {"GMT-12:00", "GMT-11:00", "GMT-10:00", "GMT-09:00", "GMT-08:00", "GMT-07:00", "GMT-06:00", "GMT-05:00", "GMT-04:00", "GMT-03:00", "GMT-02:00", "GMT-01:00", "GMT+00:00", "GMT+01:00", "GMT+02:00", "GMT+03:00", "GMT+04:00", "GMT+05:00", "GMT+06:00", "GMT+07:00", "GMT+08:00", "GMT+09:00", "GMT+10:00", "GMT+11:00", "GMT+12:00"})
        Me.AdjustTimeComboBox.Location = New System.Drawing.Point(80, 74)
        Me.AdjustTimeComboBox.Name = "AdjustTimeComboBox"
        Me.AdjustTimeComboBox.Size = New System.Drawing.Size(88, 21)
        Me.AdjustTimeComboBox.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ReverseOrderCheckBox)
        Me.GroupBox3.Controls.Add(Me.ExcludeUploadedCheckBox)
        Me.GroupBox3.Controls.Add(Me.ExtendedCheckBox)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.RequestIDNumericUpDown)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.CountNumericUpDown)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 121)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(301, 144)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'ReverseOrderCheckBox
        '
        Me.ReverseOrderCheckBox.AutoSize = True
        Me.ReverseOrderCheckBox.Location = New System.Drawing.Point(16, 91)
        Me.ReverseOrderCheckBox.Name = "ReverseOrderCheckBox"
        Me.ReverseOrderCheckBox.Size = New System.Drawing.Size(142, 17)
        Me.ReverseOrderCheckBox.TabIndex = 17
        Me.ReverseOrderCheckBox.Text = "Retrieve in reverse order"
        Me.ReverseOrderCheckBox.UseVisualStyleBackColor = True
        '
        'ExcludeUploadedCheckBox
        '
        Me.ExcludeUploadedCheckBox.AutoSize = True
        Me.ExcludeUploadedCheckBox.Location = New System.Drawing.Point(16, 115)
        Me.ExcludeUploadedCheckBox.Name = "ExcludeUploadedCheckBox"
        Me.ExcludeUploadedCheckBox.Size = New System.Drawing.Size(173, 17)
        Me.ExcludeUploadedCheckBox.TabIndex = 16
        Me.ExcludeUploadedCheckBox.Text = "Exclude auto-uploaded records"
        Me.ExcludeUploadedCheckBox.UseVisualStyleBackColor = True
        '
        'ExtendedCheckBox
        '
        Me.ExtendedCheckBox.AutoSize = True
        Me.ExtendedCheckBox.Location = New System.Drawing.Point(16, 68)
        Me.ExtendedCheckBox.Name = "ExtendedCheckBox"
        Me.ExtendedCheckBox.Size = New System.Drawing.Size(173, 17)
        Me.ExtendedCheckBox.TabIndex = 5
        Me.ExtendedCheckBox.Text = "Allow IsatM2M extended bursts"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(216, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "+"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IntervalDayComboBox
        '
        Me.IntervalDayComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IntervalDayComboBox.Enabled = False
        Me.IntervalDayComboBox.Items.AddRange(New Object() {"0 days", "1 day", "2 days", "3 days", "4 days", "5 days"})
        Me.IntervalDayComboBox.Location = New System.Drawing.Point(152, 96)
        Me.IntervalDayComboBox.Name = "IntervalDayComboBox"
        Me.IntervalDayComboBox.Size = New System.Drawing.Size(64, 21)
        Me.IntervalDayComboBox.TabIndex = 5
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SkipComboBox)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.SendIntervalRadioButton)
        Me.GroupBox4.Controls.Add(Me.IntervalMinDateTimePicker)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.IntervalDayComboBox)
        Me.GroupBox4.Controls.Add(Me.SendAllRadioButton)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 271)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(301, 135)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sampling"
        '
        'DataLogStatusQueryForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.AbortButton
        Me.ClientSize = New System.Drawing.Size(543, 443)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataLogStatusQueryForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "logstatquery Command"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.CountNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RequestIDNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LogTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents StartTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AbortButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AdjustTimeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SendAllRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SendIntervalRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents IntervalMinDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SkipComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CountNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RequestIDNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents IntervalDayComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ReverseOrderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExcludeUploadedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExtendedCheckBox As System.Windows.Forms.CheckBox
End Class
