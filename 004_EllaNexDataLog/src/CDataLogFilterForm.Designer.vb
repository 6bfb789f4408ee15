<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CDataLogFilterForm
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
    Friend WithEvents ContextHelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PollTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ReverseOrderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExcludeUploadedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents AdjustTimeComboBox As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.StartTimePicker = New System.Windows.Forms.DateTimePicker
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker
        Me.LogTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.AbortButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.EndTimePicker = New System.Windows.Forms.DateTimePicker
        Me.EndDatePicker = New System.Windows.Forms.DateTimePicker
        Me.SequenceEndNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.SequenceStartNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.TimeEndCheckBox = New System.Windows.Forms.CheckBox
        Me.TimeStartCheckBox = New System.Windows.Forms.CheckBox
        Me.SequenceStartCheckBox = New System.Windows.Forms.CheckBox
        Me.SequenceEndCheckBox = New System.Windows.Forms.CheckBox
        Me.TimeRadioButton = New System.Windows.Forms.RadioButton
        Me.SequenceRadioButton = New System.Windows.Forms.RadioButton
        Me.AllRadioButton = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.AdjustTimeCheckBox = New System.Windows.Forms.CheckBox
        Me.AdjustTimeComboBox = New System.Windows.Forms.ComboBox
        Me.ContextHelpProvider = New System.Windows.Forms.HelpProvider
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ErrorTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.StatusTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PollTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ReverseOrderCheckBox = New System.Windows.Forms.CheckBox
        Me.ExcludeUploadedCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.SequenceEndNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartTimePicker
        '
        Me.StartTimePicker.CustomFormat = "HH:mm:ss"
        Me.StartTimePicker.Enabled = False
        Me.StartTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartTimePicker.Location = New System.Drawing.Point(89, 191)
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
        Me.StartDatePicker.Location = New System.Drawing.Point(89, 165)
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
        Me.LogTypeCheckedListBox.Size = New System.Drawing.Size(160, 244)
        Me.LogTypeCheckedListBox.TabIndex = 10
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(467, 384)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 18
        Me.OKButton.Text = "OK"
        '
        'AbortButton
        '
        Me.AbortButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbortButton.Location = New System.Drawing.Point(552, 384)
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
        Me.ContextHelpProvider.SetHelpKeyword(Me.GroupBox1, "WordDocuments/records.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.GroupBox1, System.Windows.Forms.HelpNavigator.Topic)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.ContextHelpProvider.SetShowHelp(Me.GroupBox1, True)
        Me.GroupBox1.Size = New System.Drawing.Size(198, 279)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Records"
        '
        'EndTimePicker
        '
        Me.EndTimePicker.CustomFormat = "HH:mm:ss"
        Me.EndTimePicker.Enabled = False
        Me.EndTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndTimePicker.Location = New System.Drawing.Point(89, 243)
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
        Me.EndDatePicker.Location = New System.Drawing.Point(89, 217)
        Me.EndDatePicker.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(96, 20)
        Me.EndDatePicker.TabIndex = 20
        Me.EndDatePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'SequenceEndNumericUpDown
        '
        Me.SequenceEndNumericUpDown.Enabled = False
        Me.SequenceEndNumericUpDown.Location = New System.Drawing.Point(89, 101)
        Me.SequenceEndNumericUpDown.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.SequenceEndNumericUpDown.Name = "SequenceEndNumericUpDown"
        Me.SequenceEndNumericUpDown.Size = New System.Drawing.Size(96, 20)
        Me.SequenceEndNumericUpDown.TabIndex = 17
        '
        'SequenceStartNumericUpDown
        '
        Me.SequenceStartNumericUpDown.Enabled = False
        Me.SequenceStartNumericUpDown.Location = New System.Drawing.Point(89, 75)
        Me.SequenceStartNumericUpDown.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.SequenceStartNumericUpDown.Name = "SequenceStartNumericUpDown"
        Me.SequenceStartNumericUpDown.Size = New System.Drawing.Size(96, 20)
        Me.SequenceStartNumericUpDown.TabIndex = 13
        '
        'TimeEndCheckBox
        '
        Me.TimeEndCheckBox.Enabled = False
        Me.TimeEndCheckBox.Location = New System.Drawing.Point(41, 215)
        Me.TimeEndCheckBox.Name = "TimeEndCheckBox"
        Me.TimeEndCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.TimeEndCheckBox.TabIndex = 19
        Me.TimeEndCheckBox.Text = "Max:"
        '
        'TimeStartCheckBox
        '
        Me.TimeStartCheckBox.Enabled = False
        Me.TimeStartCheckBox.Location = New System.Drawing.Point(41, 163)
        Me.TimeStartCheckBox.Name = "TimeStartCheckBox"
        Me.TimeStartCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.TimeStartCheckBox.TabIndex = 18
        Me.TimeStartCheckBox.Text = "Min:"
        '
        'SequenceStartCheckBox
        '
        Me.SequenceStartCheckBox.Enabled = False
        Me.SequenceStartCheckBox.Location = New System.Drawing.Point(41, 73)
        Me.SequenceStartCheckBox.Name = "SequenceStartCheckBox"
        Me.SequenceStartCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.SequenceStartCheckBox.TabIndex = 16
        Me.SequenceStartCheckBox.Text = "Min:"
        '
        'SequenceEndCheckBox
        '
        Me.SequenceEndCheckBox.Enabled = False
        Me.SequenceEndCheckBox.Location = New System.Drawing.Point(41, 99)
        Me.SequenceEndCheckBox.Name = "SequenceEndCheckBox"
        Me.SequenceEndCheckBox.Size = New System.Drawing.Size(57, 24)
        Me.SequenceEndCheckBox.TabIndex = 15
        Me.SequenceEndCheckBox.Text = "Max:"
        '
        'TimeRadioButton
        '
        Me.TimeRadioButton.Location = New System.Drawing.Point(25, 133)
        Me.TimeRadioButton.Name = "TimeRadioButton"
        Me.TimeRadioButton.Size = New System.Drawing.Size(104, 24)
        Me.TimeRadioButton.TabIndex = 2
        Me.TimeRadioButton.Text = "By time:"
        '
        'SequenceRadioButton
        '
        Me.SequenceRadioButton.Location = New System.Drawing.Point(20, 43)
        Me.SequenceRadioButton.Name = "SequenceRadioButton"
        Me.SequenceRadioButton.Size = New System.Drawing.Size(144, 24)
        Me.SequenceRadioButton.TabIndex = 1
        Me.SequenceRadioButton.Text = "By sequence number:"
        '
        'AllRadioButton
        '
        Me.AllRadioButton.Checked = True
        Me.AllRadioButton.Location = New System.Drawing.Point(20, 19)
        Me.AllRadioButton.Name = "AllRadioButton"
        Me.AllRadioButton.Size = New System.Drawing.Size(104, 24)
        Me.AllRadioButton.TabIndex = 0
        Me.AllRadioButton.TabStop = True
        Me.AllRadioButton.Text = "All"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LogTypeCheckedListBox)
        Me.ContextHelpProvider.SetHelpKeyword(Me.GroupBox2, "WordDocuments/type.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.GroupBox2, System.Windows.Forms.HelpNavigator.Topic)
        Me.GroupBox2.Location = New System.Drawing.Point(216, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.ContextHelpProvider.SetShowHelp(Me.GroupBox2, True)
        Me.GroupBox2.Size = New System.Drawing.Size(196, 279)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Type Filter"
        '
        'AdjustTimeCheckBox
        '
        Me.AdjustTimeCheckBox.AutoSize = True
        Me.ContextHelpProvider.SetHelpKeyword(Me.AdjustTimeCheckBox, "WordDocuments/adjusttolocaltime.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.AdjustTimeCheckBox, System.Windows.Forms.HelpNavigator.Topic)
        Me.AdjustTimeCheckBox.Location = New System.Drawing.Point(20, 34)
        Me.AdjustTimeCheckBox.Name = "AdjustTimeCheckBox"
        Me.ContextHelpProvider.SetShowHelp(Me.AdjustTimeCheckBox, True)
        Me.AdjustTimeCheckBox.Size = New System.Drawing.Size(78, 17)
        Me.AdjustTimeCheckBox.TabIndex = 22
        Me.AdjustTimeCheckBox.Text = "Time zone:"
        '
        'AdjustTimeComboBox
        '
        Me.AdjustTimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdjustTimeComboBox.Enabled = False
        Me.ContextHelpProvider.SetHelpKeyword(Me.AdjustTimeComboBox, "WordDocuments/adjusttolocaltime.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.AdjustTimeComboBox, System.Windows.Forms.HelpNavigator.Topic)
        Me.AdjustTimeComboBox.Items.AddRange(New Object() {"GMT-12:00", "GMT-11:00", "GMT-10:00", "GMT-09:00", "GMT-08:00", "GMT-07:00", "GMT-06:00", "GMT-05:00", "GMT-04:00", "GMT-03:00", "GMT-02:00", "GMT-01:00", "GMT+00:00", "GMT+01:00", "GMT+02:00", "GMT+03:00", "GMT+04:00", "GMT+05:00", "GMT+06:00", "GMT+07:00", "GMT+08:00", "GMT+09:00", "GMT+10:00", "GMT+11:00", "GMT+12:00"})
        Me.AdjustTimeComboBox.Location = New System.Drawing.Point(98, 32)
        Me.AdjustTimeComboBox.Name = "AdjustTimeComboBox"
        Me.ContextHelpProvider.SetShowHelp(Me.AdjustTimeComboBox, True)
        Me.AdjustTimeComboBox.Size = New System.Drawing.Size(82, 21)
        Me.AdjustTimeComboBox.TabIndex = 23
        '
        'ContextHelpProvider
        '
        Me.ContextHelpProvider.HelpNamespace = "Scope.chm"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ErrorTypeCheckedListBox)
        Me.GroupBox6.Location = New System.Drawing.Point(418, 253)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(209, 125)
        Me.GroupBox6.TabIndex = 26
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Terminal Error Filter"
        '
        'ErrorTypeCheckedListBox
        '
        Me.ErrorTypeCheckedListBox.CheckOnClick = True
        Me.ErrorTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "00 Reserved", "01 Data link", "02 Invalid message class", "03 Invalid message type", "04 Invalid message size", "05 Invalid parameter", "06 Parameters conflict", "07 Reserved", "08 Access denied", "09 Not ready", "0A Reserved", "0B Message database", "0C Parameter database", "0D Minor software", "0E DSP", "0F Reserved", "10 Flash programming", "11 Fatal software", "12 Bad config parameter", "13 Feature blocked", "14 Feature disabled", "15 Invalid config value", "16 Wait for response", "17 Reserved", "18 System time correction", "19 Reserved", "1A Reserved", "1B Geofence", "1C System", "1D Reserved", "1E Reserved", "1F GTM", "20 Fdisk large file access", "21 Fdisk large file data", "22 Reserved", "23 Expansion module", "24 Reserved", "25 Reserved", "26 Reserved", "27 Reserved", "28 Reserved", "29 Reserved", "2A Reserved", "2B Reserved", "2C Reserved", "2D Reserved", "2E Reserved", "2F Reserved", "30 Reserved", "31 Reserved", "32 Reserved", "33 Reserved", "34 Reserved", "35 Reserved", "36 Reserved", "37 Reserved", "38 Reserved", "39 Reserved", "3A Reserved", "3B Reserved", "3C Reserved", "3D Reserved", "3E Reserved", "3F Reserved"})
        Me.ErrorTypeCheckedListBox.Location = New System.Drawing.Point(16, 28)
        Me.ErrorTypeCheckedListBox.Name = "ErrorTypeCheckedListBox"
        Me.ErrorTypeCheckedListBox.Size = New System.Drawing.Size(179, 79)
        Me.ErrorTypeCheckedListBox.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.StatusTypeCheckedListBox)
        Me.GroupBox4.Location = New System.Drawing.Point(418, 132)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(209, 115)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Terminal Status Filter"
        '
        'StatusTypeCheckedListBox
        '
        Me.StatusTypeCheckedListBox.CheckOnClick = True
        Me.StatusTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "00 Software versions", "01 Reset", "02 Hardware versions", "03 Low power mode enter", "04 Low power mode exit", "05 Reserved", "06 Reserved", "07 Reserved", "08 Self test", "09 RF block", "0A Battery", "0B Internal temperature", "0C Power map", "0D Reserved", "0E Reserved", "0F Reserved", "10 Receiver", "11 Transmitter", "12 Reserved", "13 Configuration database", "14 SNR", "15 Satellite tracking", "16 Operation mode", "17 Flash disk", "18 Action", "19 Alarm", "1A Timer", "1B Geofence", "1C Reserved", "1D Reserved", "1E Reserved", "1F Reserved", "20 System time", "21 Traffic channel not found", "22 Traffic control message", "23 Rx message complete", "24 Tx message complete", "25 Tx frame missed", "26 Good codeword", "27 Recoverable codeword", "28 Unrecoverable codeword", "29 Unique word", "2A Return to bulletin board", "2B Transmit barred", "2C LES ack received", "2D Reserved", "2E Poll message received", "2F Poll message assembled", "30 Reserved", "31 Reserved", "32 Rx message state", "33 Tx message state", "34 Rx message failure", "35 LED", "36 Alternate satellite", "37 Warning", "38 Reserved", "39 Tx message in progress", "3A GTM", "3B GPRS", "3C GPRS signal", "3D IsatM2M return capacity", "3E Reserved", "3F Reserved"})
        Me.StatusTypeCheckedListBox.Location = New System.Drawing.Point(16, 24)
        Me.StatusTypeCheckedListBox.Name = "StatusTypeCheckedListBox"
        Me.StatusTypeCheckedListBox.Size = New System.Drawing.Size(179, 79)
        Me.StatusTypeCheckedListBox.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PollTypeCheckedListBox)
        Me.GroupBox5.Location = New System.Drawing.Point(418, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(209, 114)
        Me.GroupBox5.TabIndex = 24
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Poll Filter"
        '
        'PollTypeCheckedListBox
        '
        Me.PollTypeCheckedListBox.CheckOnClick = True
        Me.PollTypeCheckedListBox.ColumnWidth = 36
        Me.PollTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "Poll 0", "Poll 1", "Reserved", "Poll 3", "Reserved", "Reserved", "Reserved", "Poll 7", "Poll 8", "Poll 9", "Poll A", "Poll B", "Poll C", "Poll D", "Poll E", "Reserved", "Poll 10", "Poll 11", "Poll 12", "Poll 13", "Poll 14", "Poll 15", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Poll 20", "Poll 21", "Poll 22", "Poll 23", "Poll 24", "Poll 25", "Poll 26", "Poll 27", "Poll 28", "Poll 29", "Poll 2A", "Poll 2B", "Poll 2C", "Poll 2D", "Poll 2E", "Poll 2F", "Poll 30", "Poll 31", "Poll 32", "Poll 33", "Poll 34", "Poll 35", "Poll 36", "Poll 37", "Poll 38", "Poll 39", "Poll 3A", "Poll 3B", "Poll 3C", "Poll 3D", "Poll 3E", "Poll 3F"})
        Me.PollTypeCheckedListBox.Location = New System.Drawing.Point(15, 24)
        Me.PollTypeCheckedListBox.Name = "PollTypeCheckedListBox"
        Me.PollTypeCheckedListBox.Size = New System.Drawing.Size(180, 79)
        Me.PollTypeCheckedListBox.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ReverseOrderCheckBox)
        Me.GroupBox3.Controls.Add(Me.ExcludeUploadedCheckBox)
        Me.GroupBox3.Location = New System.Drawing.Point(216, 297)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 81)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'ReverseOrderCheckBox
        '
        Me.ReverseOrderCheckBox.AutoSize = True
        Me.ReverseOrderCheckBox.Location = New System.Drawing.Point(16, 23)
        Me.ReverseOrderCheckBox.Name = "ReverseOrderCheckBox"
        Me.ReverseOrderCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.ReverseOrderCheckBox.TabIndex = 13
        Me.ReverseOrderCheckBox.Text = "Retrieve newest records first"
        Me.ReverseOrderCheckBox.UseVisualStyleBackColor = True
        '
        'ExcludeUploadedCheckBox
        '
        Me.ExcludeUploadedCheckBox.AutoSize = True
        Me.ExcludeUploadedCheckBox.Location = New System.Drawing.Point(16, 46)
        Me.ExcludeUploadedCheckBox.Name = "ExcludeUploadedCheckBox"
        Me.ExcludeUploadedCheckBox.Size = New System.Drawing.Size(173, 17)
        Me.ExcludeUploadedCheckBox.TabIndex = 12
        Me.ExcludeUploadedCheckBox.Text = "Exclude auto-uploaded records"
        Me.ExcludeUploadedCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.AdjustTimeCheckBox)
        Me.GroupBox7.Controls.Add(Me.AdjustTimeComboBox)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 297)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(198, 81)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Adjust to Local Time"
        '
        'DataLogFilterForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.AbortButton
        Me.ClientSize = New System.Drawing.Size(637, 414)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.ContextHelpProvider.SetHelpKeyword(Me, "WordDocuments/retrieve.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataLogFilterForm"
        Me.ContextHelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Log Retrieve"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.SequenceEndNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
