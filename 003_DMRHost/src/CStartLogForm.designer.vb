<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CStartLogForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CStartLogForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SaveHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.AppendFileButton = New System.Windows.Forms.Button()
        Me.IconImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CreateFileButton = New System.Windows.Forms.Button()
        Me.AppendFileTextBox = New System.Windows.Forms.TextBox()
        Me.CreateFileTextBox = New System.Windows.Forms.TextBox()
        Me.AppendFileRadioButton = New System.Windows.Forms.RadioButton()
        Me.CreateFileRadioButton = New System.Windows.Forms.RadioButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(174, 133)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SaveHistoryCheckBox)
        Me.GroupBox2.Controls.Add(Me.AppendFileButton)
        Me.GroupBox2.Controls.Add(Me.CreateFileButton)
        Me.GroupBox2.Controls.Add(Me.AppendFileTextBox)
        Me.GroupBox2.Controls.Add(Me.CreateFileTextBox)
        Me.GroupBox2.Controls.Add(Me.AppendFileRadioButton)
        Me.GroupBox2.Controls.Add(Me.CreateFileRadioButton)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(308, 112)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Log File"
        '
        'SaveHistoryCheckBox
        '
        Me.SaveHistoryCheckBox.AutoSize = True
        Me.SaveHistoryCheckBox.Location = New System.Drawing.Point(6, 78)
        Me.SaveHistoryCheckBox.Name = "SaveHistoryCheckBox"
        Me.SaveHistoryCheckBox.Size = New System.Drawing.Size(171, 17)
        Me.SaveHistoryCheckBox.TabIndex = 6
        Me.SaveHistoryCheckBox.Text = "Save history before starting log"
        Me.SaveHistoryCheckBox.UseVisualStyleBackColor = True
        '
        'AppendFileButton
        '
        Me.AppendFileButton.ImageIndex = 1
        Me.AppendFileButton.ImageList = Me.IconImageList
        Me.AppendFileButton.Location = New System.Drawing.Point(274, 46)
        Me.AppendFileButton.Name = "AppendFileButton"
        Me.AppendFileButton.Size = New System.Drawing.Size(22, 22)
        Me.AppendFileButton.TabIndex = 5
        '
        'IconImageList
        '
        Me.IconImageList.ImageStream = CType(resources.GetObject("IconImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImageList.Images.SetKeyName(0, "")
        Me.IconImageList.Images.SetKeyName(1, "")
        '
        'CreateFileButton
        '
        Me.CreateFileButton.ImageIndex = 1
        Me.CreateFileButton.ImageList = Me.IconImageList
        Me.CreateFileButton.Location = New System.Drawing.Point(274, 17)
        Me.CreateFileButton.Name = "CreateFileButton"
        Me.CreateFileButton.Size = New System.Drawing.Size(22, 22)
        Me.CreateFileButton.TabIndex = 2
        '
        'AppendFileTextBox
        '
        Me.AppendFileTextBox.Location = New System.Drawing.Point(110, 45)
        Me.AppendFileTextBox.Name = "AppendFileTextBox"
        Me.AppendFileTextBox.ReadOnly = True
        Me.AppendFileTextBox.Size = New System.Drawing.Size(158, 20)
        Me.AppendFileTextBox.TabIndex = 4
        '
        'CreateFileTextBox
        '
        Me.CreateFileTextBox.Location = New System.Drawing.Point(110, 19)
        Me.CreateFileTextBox.Name = "CreateFileTextBox"
        Me.CreateFileTextBox.ReadOnly = True
        Me.CreateFileTextBox.Size = New System.Drawing.Size(158, 20)
        Me.CreateFileTextBox.TabIndex = 1
        '
        'AppendFileRadioButton
        '
        Me.AppendFileRadioButton.AutoSize = True
        Me.AppendFileRadioButton.Location = New System.Drawing.Point(6, 46)
        Me.AppendFileRadioButton.Name = "AppendFileRadioButton"
        Me.AppendFileRadioButton.Size = New System.Drawing.Size(93, 17)
        Me.AppendFileRadioButton.TabIndex = 3
        Me.AppendFileRadioButton.Text = "Append to file:"
        Me.AppendFileRadioButton.UseVisualStyleBackColor = True
        '
        'CreateFileRadioButton
        '
        Me.CreateFileRadioButton.AutoSize = True
        Me.CreateFileRadioButton.Checked = True
        Me.CreateFileRadioButton.Location = New System.Drawing.Point(6, 20)
        Me.CreateFileRadioButton.Name = "CreateFileRadioButton"
        Me.CreateFileRadioButton.Size = New System.Drawing.Size(98, 17)
        Me.CreateFileRadioButton.TabIndex = 0
        Me.CreateFileRadioButton.TabStop = True
        Me.CreateFileRadioButton.Text = "Create new file:"
        Me.CreateFileRadioButton.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Text files|*.txt|All files|*.*"
        '
        'CStartLogForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(332, 174)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CStartLogForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Start Log"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents AppendFileRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CreateFileRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AppendFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CreateFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents AppendFileButton As System.Windows.Forms.Button
    Friend WithEvents CreateFileButton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveHistoryCheckBox As System.Windows.Forms.CheckBox

End Class
