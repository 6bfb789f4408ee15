<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CIOWakeupEditorForm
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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Wakeup1GroupBox = New System.Windows.Forms.GroupBox
        Me.Wakeup1ConditionComboBox = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Wakeup1PortComboBox = New System.Windows.Forms.ComboBox
        Me.Wakeup2GroupBox = New System.Windows.Forms.GroupBox
        Me.Wakeup2PortComboBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Wakeup2ConditionComboBox = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Wakeup1GroupBox.SuspendLayout()
        Me.Wakeup2GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(135, 199)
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
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Wakeup1GroupBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Wakeup2GroupBox, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(284, 231)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Wakeup1GroupBox
        '
        Me.Wakeup1GroupBox.Controls.Add(Me.Wakeup1PortComboBox)
        Me.Wakeup1GroupBox.Controls.Add(Me.Label2)
        Me.Wakeup1GroupBox.Controls.Add(Me.Label1)
        Me.Wakeup1GroupBox.Controls.Add(Me.Wakeup1ConditionComboBox)
        Me.Wakeup1GroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wakeup1GroupBox.Location = New System.Drawing.Point(3, 3)
        Me.Wakeup1GroupBox.Name = "Wakeup1GroupBox"
        Me.Wakeup1GroupBox.Size = New System.Drawing.Size(278, 92)
        Me.Wakeup1GroupBox.TabIndex = 1
        Me.Wakeup1GroupBox.TabStop = False
        Me.Wakeup1GroupBox.Text = "Wake-up 1"
        '
        'Wakeup1ConditionComboBox
        '
        Me.Wakeup1ConditionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Wakeup1ConditionComboBox.FormattingEnabled = True
        Me.Wakeup1ConditionComboBox.Items.AddRange(New Object() {"Disabled", "On Low (= 0)", "On High (≠ 0)", "On Change"})
        Me.Wakeup1ConditionComboBox.Location = New System.Drawing.Point(79, 23)
        Me.Wakeup1ConditionComboBox.Name = "Wakeup1ConditionComboBox"
        Me.Wakeup1ConditionComboBox.Size = New System.Drawing.Size(171, 21)
        Me.Wakeup1ConditionComboBox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Condition:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Port:"
        '
        'Wakeup1PortComboBox
        '
        Me.Wakeup1PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Wakeup1PortComboBox.FormattingEnabled = True
        Me.Wakeup1PortComboBox.Location = New System.Drawing.Point(79, 52)
        Me.Wakeup1PortComboBox.Name = "Wakeup1PortComboBox"
        Me.Wakeup1PortComboBox.Size = New System.Drawing.Size(171, 21)
        Me.Wakeup1PortComboBox.TabIndex = 3
        '
        'Wakeup2GroupBox
        '
        Me.Wakeup2GroupBox.Controls.Add(Me.Wakeup2PortComboBox)
        Me.Wakeup2GroupBox.Controls.Add(Me.Label3)
        Me.Wakeup2GroupBox.Controls.Add(Me.Label4)
        Me.Wakeup2GroupBox.Controls.Add(Me.Wakeup2ConditionComboBox)
        Me.Wakeup2GroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wakeup2GroupBox.Location = New System.Drawing.Point(3, 101)
        Me.Wakeup2GroupBox.Name = "Wakeup2GroupBox"
        Me.Wakeup2GroupBox.Size = New System.Drawing.Size(278, 92)
        Me.Wakeup2GroupBox.TabIndex = 1
        Me.Wakeup2GroupBox.TabStop = False
        Me.Wakeup2GroupBox.Text = "Wake-up 2"
        '
        'Wakeup2PortComboBox
        '
        Me.Wakeup2PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Wakeup2PortComboBox.FormattingEnabled = True
        Me.Wakeup2PortComboBox.Location = New System.Drawing.Point(79, 52)
        Me.Wakeup2PortComboBox.Name = "Wakeup2PortComboBox"
        Me.Wakeup2PortComboBox.Size = New System.Drawing.Size(171, 21)
        Me.Wakeup2PortComboBox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Port:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Condition:"
        '
        'Wakeup2ConditionComboBox
        '
        Me.Wakeup2ConditionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Wakeup2ConditionComboBox.FormattingEnabled = True
        Me.Wakeup2ConditionComboBox.Items.AddRange(New Object() {"Disabled", "On Low (= 0)", "On High (≠ 0)", "On Change"})
        Me.Wakeup2ConditionComboBox.Location = New System.Drawing.Point(79, 23)
        Me.Wakeup2ConditionComboBox.Name = "Wakeup2ConditionComboBox"
        Me.Wakeup2ConditionComboBox.Size = New System.Drawing.Size(171, 21)
        Me.Wakeup2ConditionComboBox.TabIndex = 0
        '
        'CIOWakeupEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(307, 256)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CIOWakeupEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "I/O Low Power Wake-up"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Wakeup1GroupBox.ResumeLayout(False)
        Me.Wakeup1GroupBox.PerformLayout()
        Me.Wakeup2GroupBox.ResumeLayout(False)
        Me.Wakeup2GroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Wakeup1GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Wakeup1ConditionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Wakeup1PortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Wakeup2GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Wakeup2PortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Wakeup2ConditionComboBox As System.Windows.Forms.ComboBox
End Class
