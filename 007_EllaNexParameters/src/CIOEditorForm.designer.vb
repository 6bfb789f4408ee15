<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CIOEditorForm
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.IOLineEditButton = New System.Windows.Forms.Button
        Me.IOLinesListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PollNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.PollCheckBox = New System.Windows.Forms.CheckBox
        Me.IOWakeupEditButton = New System.Windows.Forms.Button
        Me.IOWakeupListView = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.SerialLatchCheckBox = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PollNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(230, 341)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.IOLineEditButton)
        Me.GroupBox1.Controls.Add(Me.IOLinesListView)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(364, 135)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "I/O Lines"
        '
        'IOLineEditButton
        '
        Me.IOLineEditButton.Enabled = False
        Me.IOLineEditButton.Location = New System.Drawing.Point(306, 66)
        Me.IOLineEditButton.Name = "IOLineEditButton"
        Me.IOLineEditButton.Size = New System.Drawing.Size(52, 23)
        Me.IOLineEditButton.TabIndex = 1
        Me.IOLineEditButton.Text = "Edit..."
        Me.IOLineEditButton.UseVisualStyleBackColor = True
        '
        'IOLinesListView
        '
        Me.IOLinesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.IOLinesListView.FullRowSelect = True
        Me.IOLinesListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.IOLinesListView.Location = New System.Drawing.Point(22, 23)
        Me.IOLinesListView.MultiSelect = False
        Me.IOLinesListView.Name = "IOLinesListView"
        Me.IOLinesListView.Size = New System.Drawing.Size(278, 97)
        Me.IOLinesListView.TabIndex = 0
        Me.IOLinesListView.UseCompatibleStateImageBehavior = False
        Me.IOLinesListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Line"
        Me.ColumnHeader1.Width = 38
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        Me.ColumnHeader2.Width = 127
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Level"
        Me.ColumnHeader3.Width = 93
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SerialLatchCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.PollNumericUpDown)
        Me.GroupBox2.Controls.Add(Me.PollCheckBox)
        Me.GroupBox2.Controls.Add(Me.IOWakeupEditButton)
        Me.GroupBox2.Controls.Add(Me.IOWakeupListView)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 153)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(364, 181)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "I/O Low Power Wake-up"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(257, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "seconds"
        '
        'PollNumericUpDown
        '
        Me.PollNumericUpDown.Location = New System.Drawing.Point(209, 127)
        Me.PollNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.PollNumericUpDown.Name = "PollNumericUpDown"
        Me.PollNumericUpDown.Size = New System.Drawing.Size(42, 20)
        Me.PollNumericUpDown.TabIndex = 3
        Me.PollNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PollCheckBox
        '
        Me.PollCheckBox.AutoSize = True
        Me.PollCheckBox.Checked = True
        Me.PollCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PollCheckBox.Location = New System.Drawing.Point(22, 128)
        Me.PollCheckBox.Name = "PollCheckBox"
        Me.PollCheckBox.Size = New System.Drawing.Size(181, 17)
        Me.PollCheckBox.TabIndex = 2
        Me.PollCheckBox.Text = "Check wake-up conditions every"
        Me.PollCheckBox.UseVisualStyleBackColor = True
        '
        'IOWakeupEditButton
        '
        Me.IOWakeupEditButton.Enabled = False
        Me.IOWakeupEditButton.Location = New System.Drawing.Point(306, 62)
        Me.IOWakeupEditButton.Name = "IOWakeupEditButton"
        Me.IOWakeupEditButton.Size = New System.Drawing.Size(52, 23)
        Me.IOWakeupEditButton.TabIndex = 1
        Me.IOWakeupEditButton.Text = "Edit..."
        Me.IOWakeupEditButton.UseVisualStyleBackColor = True
        '
        'IOWakeupListView
        '
        Me.IOWakeupListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.IOWakeupListView.FullRowSelect = True
        Me.IOWakeupListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.IOWakeupListView.Location = New System.Drawing.Point(22, 21)
        Me.IOWakeupListView.MultiSelect = False
        Me.IOWakeupListView.Name = "IOWakeupListView"
        Me.IOWakeupListView.Size = New System.Drawing.Size(278, 97)
        Me.IOWakeupListView.TabIndex = 1
        Me.IOWakeupListView.UseCompatibleStateImageBehavior = False
        Me.IOWakeupListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Wake-up"
        Me.ColumnHeader4.Width = 58
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Condition"
        Me.ColumnHeader5.Width = 74
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Port"
        Me.ColumnHeader6.Width = 124
        '
        'SerialLatchCheckBox
        '
        Me.SerialLatchCheckBox.AutoSize = True
        Me.SerialLatchCheckBox.Location = New System.Drawing.Point(22, 151)
        Me.SerialLatchCheckBox.Name = "SerialLatchCheckBox"
        Me.SerialLatchCheckBox.Size = New System.Drawing.Size(150, 17)
        Me.SerialLatchCheckBox.TabIndex = 5
        Me.SerialLatchCheckBox.Text = "Capture pulses on RS-232"
        Me.SerialLatchCheckBox.UseVisualStyleBackColor = True
        '
        'CIOEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(388, 382)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CIOEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "I/O Configuration"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PollNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IOLinesListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents IOLineEditButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PollNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PollCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IOWakeupEditButton As System.Windows.Forms.Button
    Friend WithEvents IOWakeupListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SerialLatchCheckBox As CheckBox
End Class
