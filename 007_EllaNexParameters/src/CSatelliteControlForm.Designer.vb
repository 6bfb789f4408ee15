<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CSatelliteControlForm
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
        Me.AORSModeGroupBox = New System.Windows.Forms.GroupBox()
        Me.BlockageDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ApplClassComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AORSReportingGroupBox = New System.Windows.Forms.GroupBox()
        Me.PollAckCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActionComboBox = New System.Windows.Forms.ComboBox()
        Me.ActionEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.PollComboBox = New System.Windows.Forms.ComboBox()
        Me.PollEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.AbordButton = New System.Windows.Forms.Button()
        Me.AORSModeGroupBox.SuspendLayout()
        Me.AORSReportingGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'AORSModeGroupBox
        '
        Me.AORSModeGroupBox.Controls.Add(Me.BlockageDateTimePicker)
        Me.AORSModeGroupBox.Controls.Add(Me.Label3)
        Me.AORSModeGroupBox.Controls.Add(Me.ApplClassComboBox)
        Me.AORSModeGroupBox.Controls.Add(Me.Label2)
        Me.AORSModeGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AORSModeGroupBox.Name = "AORSModeGroupBox"
        Me.AORSModeGroupBox.Size = New System.Drawing.Size(277, 99)
        Me.AORSModeGroupBox.TabIndex = 0
        Me.AORSModeGroupBox.TabStop = False
        Me.AORSModeGroupBox.Text = "AORS Mode"
        '
        'BlockageDateTimePicker
        '
        Me.BlockageDateTimePicker.CustomFormat = "HH:mm"
        Me.BlockageDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.BlockageDateTimePicker.Location = New System.Drawing.Point(123, 60)
        Me.BlockageDateTimePicker.Name = "BlockageDateTimePicker"
        Me.BlockageDateTimePicker.ShowUpDown = True
        Me.BlockageDateTimePicker.Size = New System.Drawing.Size(53, 20)
        Me.BlockageDateTimePicker.TabIndex = 3
        Me.BlockageDateTimePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Blockage Interval:"
        '
        'ApplClassComboBox
        '
        Me.ApplClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ApplClassComboBox.FormattingEnabled = True
        Me.ApplClassComboBox.Items.AddRange(New Object() {"Permanently Powered", "Battery Powered", "External Power Control", "Battery Backed Power"})
        Me.ApplClassComboBox.Location = New System.Drawing.Point(123, 25)
        Me.ApplClassComboBox.Name = "ApplClassComboBox"
        Me.ApplClassComboBox.Size = New System.Drawing.Size(135, 21)
        Me.ApplClassComboBox.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Application Class:"
        '
        'AORSReportingGroupBox
        '
        Me.AORSReportingGroupBox.Controls.Add(Me.PollAckCheckBox)
        Me.AORSReportingGroupBox.Controls.Add(Me.ActionComboBox)
        Me.AORSReportingGroupBox.Controls.Add(Me.ActionEnableCheckBox)
        Me.AORSReportingGroupBox.Controls.Add(Me.PollComboBox)
        Me.AORSReportingGroupBox.Controls.Add(Me.PollEnableCheckBox)
        Me.AORSReportingGroupBox.Location = New System.Drawing.Point(12, 117)
        Me.AORSReportingGroupBox.Name = "AORSReportingGroupBox"
        Me.AORSReportingGroupBox.Size = New System.Drawing.Size(277, 146)
        Me.AORSReportingGroupBox.TabIndex = 1
        Me.AORSReportingGroupBox.TabStop = False
        Me.AORSReportingGroupBox.Text = "AORS Reporting"
        '
        'PollAckCheckBox
        '
        Me.PollAckCheckBox.AutoSize = True
        Me.PollAckCheckBox.Location = New System.Drawing.Point(21, 68)
        Me.PollAckCheckBox.Name = "PollAckCheckBox"
        Me.PollAckCheckBox.Size = New System.Drawing.Size(169, 17)
        Me.PollAckCheckBox.TabIndex = 3
        Me.PollAckCheckBox.Text = "Request poll acknowledgment"
        Me.PollAckCheckBox.UseVisualStyleBackColor = True
        '
        'ActionComboBox
        '
        Me.ActionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ActionComboBox.FormattingEnabled = True
        Me.ActionComboBox.Location = New System.Drawing.Point(123, 100)
        Me.ActionComboBox.Name = "ActionComboBox"
        Me.ActionComboBox.Size = New System.Drawing.Size(135, 21)
        Me.ActionComboBox.TabIndex = 6
        '
        'ActionEnableCheckBox
        '
        Me.ActionEnableCheckBox.AutoSize = True
        Me.ActionEnableCheckBox.Location = New System.Drawing.Point(21, 102)
        Me.ActionEnableCheckBox.Name = "ActionEnableCheckBox"
        Me.ActionEnableCheckBox.Size = New System.Drawing.Size(95, 17)
        Me.ActionEnableCheckBox.TabIndex = 4
        Me.ActionEnableCheckBox.Text = "Trigger Action:"
        Me.ActionEnableCheckBox.UseVisualStyleBackColor = True
        '
        'PollComboBox
        '
        Me.PollComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PollComboBox.FormattingEnabled = True
        Me.PollComboBox.Location = New System.Drawing.Point(123, 31)
        Me.PollComboBox.Name = "PollComboBox"
        Me.PollComboBox.Size = New System.Drawing.Size(135, 21)
        Me.PollComboBox.TabIndex = 2
        '
        'PollEnableCheckBox
        '
        Me.PollEnableCheckBox.AutoSize = True
        Me.PollEnableCheckBox.Location = New System.Drawing.Point(21, 34)
        Me.PollEnableCheckBox.Name = "PollEnableCheckBox"
        Me.PollEnableCheckBox.Size = New System.Drawing.Size(74, 17)
        Me.PollEnableCheckBox.TabIndex = 0
        Me.PollEnableCheckBox.Text = "Send Poll:"
        Me.PollEnableCheckBox.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(133, 269)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'AbordButton
        '
        Me.AbordButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbordButton.Location = New System.Drawing.Point(214, 269)
        Me.AbordButton.Name = "AbordButton"
        Me.AbordButton.Size = New System.Drawing.Size(75, 23)
        Me.AbordButton.TabIndex = 3
        Me.AbordButton.Text = "Cancel"
        Me.AbordButton.UseVisualStyleBackColor = True
        '
        'CSatelliteControlForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.AbordButton
        Me.ClientSize = New System.Drawing.Size(299, 300)
        Me.Controls.Add(Me.AbordButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.AORSReportingGroupBox)
        Me.Controls.Add(Me.AORSModeGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CSatelliteControlForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Satellite Switching Configuration"
        Me.AORSModeGroupBox.ResumeLayout(False)
        Me.AORSModeGroupBox.PerformLayout()
        Me.AORSReportingGroupBox.ResumeLayout(False)
        Me.AORSReportingGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AORSModeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents BlockageDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ApplClassComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AORSReportingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ActionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ActionEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PollComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PollEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PollAckCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents AbordButton As System.Windows.Forms.Button
End Class
