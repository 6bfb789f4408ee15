<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CDataLogQueryForm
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
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents AdjustTimeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ReverseOrderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExcludeUploadedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PollTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorTypeCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents SequenceStartNumericUpDown As System.Windows.Forms.NumericUpDown

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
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
        Me.ReverseOrderCheckBox = New System.Windows.Forms.CheckBox
        Me.ExcludeUploadedCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PollTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.StatusTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ErrorTypeCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartTimePicker
        '
        Me.StartTimePicker.CustomFormat = "HH:mm:ss"
        Me.StartTimePicker.Enabled = False
        Me.StartTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartTimePicker.Location = New System.Drawing.Point(95, 135)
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
        Me.StartDatePicker.Location = New System.Drawing.Point(95, 109)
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
        Me.LogTypeCheckedListBox.Name = "LogTypeCheckedListBox"
        Me.LogTypeCheckedListBox.Size = New System.Drawing.Size(127, 289)
        Me.LogTypeCheckedListBox.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(423, 340)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        '
        'AbortButton
        '
        Me.AbortButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbortButton.Location = New System.Drawing.Point(511, 340)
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
        Me.GroupBox1.Size = New System.Drawing.Size(196, 196)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Records"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(25, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Sequence:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(25, 134)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Time:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(25, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(25, 160)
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
        Me.AdjustTimeComboBox.Location = New System.Drawing.Point(95, 161)
        Me.AdjustTimeComboBox.Name = "AdjustTimeComboBox"
        Me.AdjustTimeComboBox.Size = New System.Drawing.Size(88, 21)
        Me.AdjustTimeComboBox.TabIndex = 9
        '
        'SequenceStartNumericUpDown
        '
        Me.SequenceStartNumericUpDown.Enabled = False
        Me.SequenceStartNumericUpDown.Location = New System.Drawing.Point(95, 47)
        Me.SequenceStartNumericUpDown.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.SequenceStartNumericUpDown.Name = "SequenceStartNumericUpDown"
        Me.SequenceStartNumericUpDown.Size = New System.Drawing.Size(88, 20)
        Me.SequenceStartNumericUpDown.TabIndex = 2
        '
        'TimeRadioButton
        '
        Me.TimeRadioButton.AutoSize = True
        Me.TimeRadioButton.Location = New System.Drawing.Point(16, 85)
        Me.TimeRadioButton.Name = "TimeRadioButton"
        Me.TimeRadioButton.Size = New System.Drawing.Size(84, 17)
        Me.TimeRadioButton.TabIndex = 3
        Me.TimeRadioButton.Text = "Start at time:"
        '
        'SequenceRadioButton
        '
        Me.SequenceRadioButton.AutoSize = True
        Me.SequenceRadioButton.Checked = True
        Me.SequenceRadioButton.Location = New System.Drawing.Point(16, 24)
        Me.SequenceRadioButton.Name = "SequenceRadioButton"
        Me.SequenceRadioButton.Size = New System.Drawing.Size(150, 17)
        Me.SequenceRadioButton.TabIndex = 0
        Me.SequenceRadioButton.TabStop = True
        Me.SequenceRadioButton.Text = "Start at sequence number:"
        '
        'ReverseOrderCheckBox
        '
        Me.ReverseOrderCheckBox.AutoSize = True
        Me.ReverseOrderCheckBox.Location = New System.Drawing.Point(16, 28)
        Me.ReverseOrderCheckBox.Name = "ReverseOrderCheckBox"
        Me.ReverseOrderCheckBox.Size = New System.Drawing.Size(142, 17)
        Me.ReverseOrderCheckBox.TabIndex = 13
        Me.ReverseOrderCheckBox.Text = "Retrieve in reverse order"
        Me.ReverseOrderCheckBox.UseVisualStyleBackColor = True
        '
        'ExcludeUploadedCheckBox
        '
        Me.ExcludeUploadedCheckBox.AutoSize = True
        Me.ExcludeUploadedCheckBox.Location = New System.Drawing.Point(16, 51)
        Me.ExcludeUploadedCheckBox.Name = "ExcludeUploadedCheckBox"
        Me.ExcludeUploadedCheckBox.Size = New System.Drawing.Size(173, 17)
        Me.ExcludeUploadedCheckBox.TabIndex = 12
        Me.ExcludeUploadedCheckBox.Text = "Exclude auto-uploaded records"
        Me.ExcludeUploadedCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LogTypeCheckedListBox)
        Me.GroupBox2.Location = New System.Drawing.Point(214, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(157, 326)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Type Filter"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ReverseOrderCheckBox)
        Me.GroupBox3.Controls.Add(Me.ExcludeUploadedCheckBox)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 213)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 121)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PollTypeCheckedListBox)
        Me.GroupBox5.Location = New System.Drawing.Point(377, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(209, 102)
        Me.GroupBox5.TabIndex = 5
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
        Me.PollTypeCheckedListBox.Size = New System.Drawing.Size(180, 64)
        Me.PollTypeCheckedListBox.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.StatusTypeCheckedListBox)
        Me.GroupBox4.Location = New System.Drawing.Point(377, 116)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(209, 105)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Terminal Status Filter"
        '
        'StatusTypeCheckedListBox
        '
        Me.StatusTypeCheckedListBox.CheckOnClick = True
        Me.StatusTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "00 Software versions", "01 Reset", "02 Hardware versions", "03 Low power mode enter", "04 Low power mode exit", "05 Reserved", "06 Reserved", "07 Reserved", "08 Self test", "09 RF block", "0A Battery", "0B Internal temperature", "0C Power map", "0D Reserved", "0E Reserved", "0F Reserved", "10 Receiver", "11 Transmitter", "12 Reserved", "13 Configuration database", "14 SNR", "15 Satellite tracking", "16 Operation mode", "17 Flash disk", "18 Action", "19 Alarm", "1A Timer", "1B Geofence", "1C Reserved", "1D Reserved", "1E Reserved", "1F Reserved", "20 System time", "21 Traffic channel not found", "22 Traffic control message", "23 Rx message complete", "24 Tx message complete", "25 Tx frame missed", "26 Good codeword", "27 Recoverable codeword", "28 Unrecoverable codeword", "29 Unique word", "2A Return to bulletin board", "2B Transmit barred", "2C LES ack received", "2D Reserved", "2E Poll message received", "2F Poll message assembled", "30 Reserved", "31 Reserved", "32 Rx message state", "33 Tx message state", "34 Rx message failure", "35 LED", "36 Alternate satellite", "37 Warning", "38 Reserved", "39 Tx message in progress", "3A GTM", "3B GPRS", "3C GPRS signal", "3D IsatM2M return capacity", "3E Reserved", "3F Reserved"})
        Me.StatusTypeCheckedListBox.Location = New System.Drawing.Point(16, 24)
        Me.StatusTypeCheckedListBox.Name = "StatusTypeCheckedListBox"
        Me.StatusTypeCheckedListBox.Size = New System.Drawing.Size(179, 64)
        Me.StatusTypeCheckedListBox.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ErrorTypeCheckedListBox)
        Me.GroupBox6.Location = New System.Drawing.Point(377, 227)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(209, 107)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Terminal Error Filter"
        '
        'ErrorTypeCheckedListBox
        '
        Me.ErrorTypeCheckedListBox.CheckOnClick = True
        Me.ErrorTypeCheckedListBox.Items.AddRange(New Object() {"(All)", "00 Reserved", "01 Data link", "02 Invalid message class", "03 Invalid message type", "04 Invalid message size", "05 Invalid parameter", "06 Parameters conflict", "07 Reserved", "08 Access denied", "09 Not ready", "0A Reserved", "0B Message database", "0C Parameter database", "0D Minor software", "0E DSP", "0F Reserved", "10 Flash programming", "11 Fatal software", "12 Bad config parameter", "13 Feature blocked", "14 Feature disabled", "15 Invalid config value", "16 Wait for response", "17 Reserved", "18 System time correction", "19 Reserved", "1A Reserved", "1B Geofence", "1C System", "1D Reserved", "1E Reserved", "1F GTM", "20 Fdisk large file access", "21 Fdisk large file data", "22 Reserved", "23 Expansion module", "24 Reserved", "25 Reserved", "26 Reserved", "27 Reserved", "28 Reserved", "29 Reserved", "2A Reserved", "2B Reserved", "2C Reserved", "2D Reserved", "2E Reserved", "2F Reserved", "30 Reserved", "31 Reserved", "32 Reserved", "33 Reserved", "34 Reserved", "35 Reserved", "36 Reserved", "37 Reserved", "38 Reserved", "39 Reserved", "3A Reserved", "3B Reserved", "3C Reserved", "3D Reserved", "3E Reserved", "3F Reserved"})
        Me.ErrorTypeCheckedListBox.Location = New System.Drawing.Point(16, 28)
        Me.ErrorTypeCheckedListBox.Name = "ErrorTypeCheckedListBox"
        Me.ErrorTypeCheckedListBox.Size = New System.Drawing.Size(179, 64)
        Me.ErrorTypeCheckedListBox.TabIndex = 0
        '
        'CDataLogQueryForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.AbortButton
        Me.ClientSize = New System.Drawing.Size(595, 371)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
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
        Me.GroupBox1.PerformLayout()
        CType(Me.SequenceStartNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
