<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CDaylightSavingEditorForm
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.StartWeekOfMonthComboBox = New System.Windows.Forms.ComboBox
        Me.StartDayOfWeekComboBox = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.StartMonthComboBox = New System.Windows.Forms.ComboBox
        Me.EndMonthComboBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.EndDayOfWeekComboBox = New System.Windows.Forms.ComboBox
        Me.EndWeekOfMonthComboBox = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.StartDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.EndDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox
        Me.PresetButton = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(297, 102)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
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
        Me.Label1.Location = New System.Drawing.Point(11, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Start on the"
        '
        'StartWeekOfMonthComboBox
        '
        Me.StartWeekOfMonthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartWeekOfMonthComboBox.FormattingEnabled = True
        Me.StartWeekOfMonthComboBox.Items.AddRange(New Object() {"First", "Second", "Third", "Fourth", "Last"})
        Me.StartWeekOfMonthComboBox.Location = New System.Drawing.Point(79, 41)
        Me.StartWeekOfMonthComboBox.Name = "StartWeekOfMonthComboBox"
        Me.StartWeekOfMonthComboBox.Size = New System.Drawing.Size(84, 21)
        Me.StartWeekOfMonthComboBox.TabIndex = 2
        '
        'StartDayOfWeekComboBox
        '
        Me.StartDayOfWeekComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartDayOfWeekComboBox.FormattingEnabled = True
        Me.StartDayOfWeekComboBox.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.StartDayOfWeekComboBox.Location = New System.Drawing.Point(169, 41)
        Me.StartDayOfWeekComboBox.Name = "StartDayOfWeekComboBox"
        Me.StartDayOfWeekComboBox.Size = New System.Drawing.Size(84, 21)
        Me.StartDayOfWeekComboBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(259, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "of"
        '
        'StartMonthComboBox
        '
        Me.StartMonthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartMonthComboBox.FormattingEnabled = True
        Me.StartMonthComboBox.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.StartMonthComboBox.Location = New System.Drawing.Point(281, 41)
        Me.StartMonthComboBox.Name = "StartMonthComboBox"
        Me.StartMonthComboBox.Size = New System.Drawing.Size(84, 21)
        Me.StartMonthComboBox.TabIndex = 5
        '
        'EndMonthComboBox
        '
        Me.EndMonthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EndMonthComboBox.FormattingEnabled = True
        Me.EndMonthComboBox.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.EndMonthComboBox.Location = New System.Drawing.Point(281, 72)
        Me.EndMonthComboBox.Name = "EndMonthComboBox"
        Me.EndMonthComboBox.Size = New System.Drawing.Size(84, 21)
        Me.EndMonthComboBox.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(259, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "of"
        '
        'EndDayOfWeekComboBox
        '
        Me.EndDayOfWeekComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EndDayOfWeekComboBox.FormattingEnabled = True
        Me.EndDayOfWeekComboBox.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.EndDayOfWeekComboBox.Location = New System.Drawing.Point(169, 72)
        Me.EndDayOfWeekComboBox.Name = "EndDayOfWeekComboBox"
        Me.EndDayOfWeekComboBox.Size = New System.Drawing.Size(84, 21)
        Me.EndDayOfWeekComboBox.TabIndex = 8
        '
        'EndWeekOfMonthComboBox
        '
        Me.EndWeekOfMonthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EndWeekOfMonthComboBox.FormattingEnabled = True
        Me.EndWeekOfMonthComboBox.Items.AddRange(New Object() {"First", "Second", "Third", "Fourth", "Last"})
        Me.EndWeekOfMonthComboBox.Location = New System.Drawing.Point(79, 72)
        Me.EndWeekOfMonthComboBox.Name = "EndWeekOfMonthComboBox"
        Me.EndWeekOfMonthComboBox.Size = New System.Drawing.Size(84, 21)
        Me.EndWeekOfMonthComboBox.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "End on the"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(371, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "at"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(371, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "at"
        '
        'StartDateTimePicker
        '
        Me.StartDateTimePicker.CustomFormat = "HH:mm"
        Me.StartDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDateTimePicker.Location = New System.Drawing.Point(393, 42)
        Me.StartDateTimePicker.Name = "StartDateTimePicker"
        Me.StartDateTimePicker.ShowUpDown = True
        Me.StartDateTimePicker.Size = New System.Drawing.Size(50, 20)
        Me.StartDateTimePicker.TabIndex = 13
        '
        'EndDateTimePicker
        '
        Me.EndDateTimePicker.CustomFormat = "HH:mm"
        Me.EndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDateTimePicker.Location = New System.Drawing.Point(393, 73)
        Me.EndDateTimePicker.Name = "EndDateTimePicker"
        Me.EndDateTimePicker.ShowUpDown = True
        Me.EndDateTimePicker.Size = New System.Drawing.Size(50, 20)
        Me.EndDateTimePicker.TabIndex = 14
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.AutoSize = True
        Me.EnableCheckBox.Checked = True
        Me.EnableCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableCheckBox.Location = New System.Drawing.Point(14, 12)
        Me.EnableCheckBox.Name = "EnableCheckBox"
        Me.EnableCheckBox.Size = New System.Drawing.Size(211, 17)
        Me.EnableCheckBox.TabIndex = 15
        Me.EnableCheckBox.Text = "Enable automatic Daylight Saving Time"
        Me.EnableCheckBox.UseVisualStyleBackColor = True
        '
        'PresetButton
        '
        Me.PresetButton.Location = New System.Drawing.Point(281, 8)
        Me.PresetButton.Name = "PresetButton"
        Me.PresetButton.Size = New System.Drawing.Size(162, 23)
        Me.PresetButton.TabIndex = 16
        Me.PresetButton.Text = "Use Time Zone Preset..."
        Me.PresetButton.UseVisualStyleBackColor = True
        '
        'CDaylightSavingEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(455, 143)
        Me.Controls.Add(Me.PresetButton)
        Me.Controls.Add(Me.EnableCheckBox)
        Me.Controls.Add(Me.EndDateTimePicker)
        Me.Controls.Add(Me.StartDateTimePicker)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.EndMonthComboBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.EndDayOfWeekComboBox)
        Me.Controls.Add(Me.EndWeekOfMonthComboBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StartMonthComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StartDayOfWeekComboBox)
        Me.Controls.Add(Me.StartWeekOfMonthComboBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CDaylightSavingEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Daylight Saving Editor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StartWeekOfMonthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StartDayOfWeekComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StartMonthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EndMonthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents EndDayOfWeekComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EndWeekOfMonthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StartDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PresetButton As System.Windows.Forms.Button

End Class
