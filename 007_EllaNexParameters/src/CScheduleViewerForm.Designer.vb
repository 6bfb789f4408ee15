<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CScheduleViewerForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CScheduleViewerForm))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.StartDateDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ISNMaskedTextBox = New System.Windows.Forms.MaskedTextBox
        Me.ScheduleListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.AdjustTimeCheckBox = New System.Windows.Forms.CheckBox
        Me.AdjustTimeComboBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DaysNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.ISNErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ScheduleImageList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.DaysNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ISNErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(222, 342)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'StartDateDateTimePicker
        '
        Me.StartDateDateTimePicker.CustomFormat = "yyyy-MM-dd"
        Me.StartDateDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDateDateTimePicker.Location = New System.Drawing.Point(87, 41)
        Me.StartDateDateTimePicker.Name = "StartDateDateTimePicker"
        Me.StartDateDateTimePicker.Size = New System.Drawing.Size(104, 20)
        Me.StartDateDateTimePicker.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Start Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Terminal ISN:"
        '
        'ISNMaskedTextBox
        '
        Me.ISNMaskedTextBox.Location = New System.Drawing.Point(87, 70)
        Me.ISNMaskedTextBox.Mask = "D\C\CXXX&&&&&&"
        Me.ISNMaskedTextBox.Name = "ISNMaskedTextBox"
        Me.ISNMaskedTextBox.Size = New System.Drawing.Size(104, 20)
        Me.ISNMaskedTextBox.TabIndex = 7
        Me.ISNMaskedTextBox.Text = "000000"
        '
        'ScheduleListView
        '
        Me.ScheduleListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ScheduleListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ScheduleListView.FullRowSelect = True
        Me.ScheduleListView.Location = New System.Drawing.Point(15, 105)
        Me.ScheduleListView.Name = "ScheduleListView"
        Me.ScheduleListView.Size = New System.Drawing.Size(271, 223)
        Me.ScheduleListView.SmallImageList = Me.ScheduleImageList
        Me.ScheduleListView.TabIndex = 8
        Me.ScheduleListView.UseCompatibleStateImageBehavior = False
        Me.ScheduleListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date/Time"
        Me.ColumnHeader1.Width = 127
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Schedule"
        Me.ColumnHeader2.Width = 104
        '
        'AdjustTimeCheckBox
        '
        Me.AdjustTimeCheckBox.AutoSize = True
        Me.AdjustTimeCheckBox.Location = New System.Drawing.Point(11, 12)
        Me.AdjustTimeCheckBox.Name = "AdjustTimeCheckBox"
        Me.AdjustTimeCheckBox.Size = New System.Drawing.Size(180, 17)
        Me.AdjustTimeCheckBox.TabIndex = 0
        Me.AdjustTimeCheckBox.Text = "Adjust to local time for time zone:"
        Me.AdjustTimeCheckBox.UseVisualStyleBackColor = True
        '
        'AdjustTimeComboBox
        '
        Me.AdjustTimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdjustTimeComboBox.Enabled = False
        Me.AdjustTimeComboBox.Items.AddRange(New Object() {"GMT-12:00", "GMT-11:00", "GMT-10:00", "GMT-09:00", "GMT-08:00", "GMT-07:00", "GMT-06:00", "GMT-05:00", "GMT-04:00", "GMT-03:00", "GMT-02:00", "GMT-01:00", "GMT+00:00", "GMT+01:00", "GMT+02:00", "GMT+03:00", "GMT+04:00", "GMT+05:00", "GMT+06:00", "GMT+07:00", "GMT+08:00", "GMT+09:00", "GMT+10:00", "GMT+11:00", "GMT+12:00"})
        Me.AdjustTimeComboBox.Location = New System.Drawing.Point(197, 10)
        Me.AdjustTimeComboBox.Name = "AdjustTimeComboBox"
        Me.AdjustTimeComboBox.Size = New System.Drawing.Size(89, 21)
        Me.AdjustTimeComboBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(205, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Days:"
        '
        'DaysNumericUpDown
        '
        Me.DaysNumericUpDown.Location = New System.Drawing.Point(245, 43)
        Me.DaysNumericUpDown.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.DaysNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DaysNumericUpDown.Name = "DaysNumericUpDown"
        Me.DaysNumericUpDown.Size = New System.Drawing.Size(41, 20)
        Me.DaysNumericUpDown.TabIndex = 5
        Me.DaysNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ISNErrorProvider
        '
        Me.ISNErrorProvider.ContainerControl = Me
        '
        'ScheduleImageList
        '
        Me.ScheduleImageList.ImageStream = CType(resources.GetObject("ScheduleImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ScheduleImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ScheduleImageList.Images.SetKeyName(0, "Blank.ico")
        Me.ScheduleImageList.Images.SetKeyName(1, "Up.ico")
        Me.ScheduleImageList.Images.SetKeyName(2, "Down.ico")
        '
        'CScheduleViewerForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 377)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.DaysNumericUpDown)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AdjustTimeComboBox)
        Me.Controls.Add(Me.AdjustTimeCheckBox)
        Me.Controls.Add(Me.ScheduleListView)
        Me.Controls.Add(Me.ISNMaskedTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StartDateDateTimePicker)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(309, 1024)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(309, 250)
        Me.Name = "CScheduleViewerForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View Schedules"
        CType(Me.DaysNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ISNErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents StartDateDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ISNMaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ScheduleListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents AdjustTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AdjustTimeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DaysNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ISNErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ScheduleImageList As System.Windows.Forms.ImageList

End Class
