<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPowerModeEditorForm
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PowerExtendedIOCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerGPRSCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerHeaterCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerGPSCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerTransceiverCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PowerOffSerialCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerOffIOCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerOffTransceiverCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerOffGPSCheckBox = New System.Windows.Forms.CheckBox()
        Me.PowerOffGPSLPCheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(143, 306)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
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
        Me.GroupBox1.Controls.Add(Me.PowerExtendedIOCheckBox)
        Me.GroupBox1.Controls.Add(Me.PowerGPRSCheckBox)
        Me.GroupBox1.Controls.Add(Me.PowerHeaterCheckBox)
        Me.GroupBox1.Controls.Add(Me.PowerGPSCheckBox)
        Me.GroupBox1.Controls.Add(Me.PowerTransceiverCheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 142)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Power"
        '
        'PowerExtendedIOCheckBox
        '
        Me.PowerExtendedIOCheckBox.AutoSize = True
        Me.PowerExtendedIOCheckBox.Location = New System.Drawing.Point(14, 111)
        Me.PowerExtendedIOCheckBox.Name = "PowerExtendedIOCheckBox"
        Me.PowerExtendedIOCheckBox.Size = New System.Drawing.Size(162, 17)
        Me.PowerExtendedIOCheckBox.TabIndex = 4
        Me.PowerExtendedIOCheckBox.Text = "Extended I/O (SureLinx only)"
        Me.PowerExtendedIOCheckBox.UseVisualStyleBackColor = True
        '
        'PowerGPRSCheckBox
        '
        Me.PowerGPRSCheckBox.AutoSize = True
        Me.PowerGPRSCheckBox.Location = New System.Drawing.Point(14, 88)
        Me.PowerGPRSCheckBox.Name = "PowerGPRSCheckBox"
        Me.PowerGPRSCheckBox.Size = New System.Drawing.Size(128, 17)
        Me.PowerGPRSCheckBox.TabIndex = 3
        Me.PowerGPRSCheckBox.Text = "GPRS (SureLinx only)"
        Me.PowerGPRSCheckBox.UseVisualStyleBackColor = True
        '
        'PowerHeaterCheckBox
        '
        Me.PowerHeaterCheckBox.AutoSize = True
        Me.PowerHeaterCheckBox.Location = New System.Drawing.Point(14, 65)
        Me.PowerHeaterCheckBox.Name = "PowerHeaterCheckBox"
        Me.PowerHeaterCheckBox.Size = New System.Drawing.Size(135, 17)
        Me.PowerHeaterCheckBox.TabIndex = 2
        Me.PowerHeaterCheckBox.Text = "Heater (DMR-200 only)"
        Me.PowerHeaterCheckBox.UseVisualStyleBackColor = True
        '
        'PowerGPSCheckBox
        '
        Me.PowerGPSCheckBox.AutoSize = True
        Me.PowerGPSCheckBox.Location = New System.Drawing.Point(14, 42)
        Me.PowerGPSCheckBox.Name = "PowerGPSCheckBox"
        Me.PowerGPSCheckBox.Size = New System.Drawing.Size(48, 17)
        Me.PowerGPSCheckBox.TabIndex = 1
        Me.PowerGPSCheckBox.Text = "GPS"
        Me.PowerGPSCheckBox.UseVisualStyleBackColor = True
        '
        'PowerTransceiverCheckBox
        '
        Me.PowerTransceiverCheckBox.AutoSize = True
        Me.PowerTransceiverCheckBox.Location = New System.Drawing.Point(14, 19)
        Me.PowerTransceiverCheckBox.Name = "PowerTransceiverCheckBox"
        Me.PowerTransceiverCheckBox.Size = New System.Drawing.Size(122, 17)
        Me.PowerTransceiverCheckBox.TabIndex = 0
        Me.PowerTransceiverCheckBox.Text = "Satellite Transceiver"
        Me.PowerTransceiverCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PowerOffGPSLPCheckBox)
        Me.GroupBox2.Controls.Add(Me.PowerOffSerialCheckBox)
        Me.GroupBox2.Controls.Add(Me.PowerOffIOCheckBox)
        Me.GroupBox2.Controls.Add(Me.PowerOffTransceiverCheckBox)
        Me.GroupBox2.Controls.Add(Me.PowerOffGPSCheckBox)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(277, 140)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Automatic Power"
        '
        'PowerOffSerialCheckBox
        '
        Me.PowerOffSerialCheckBox.AutoSize = True
        Me.PowerOffSerialCheckBox.Location = New System.Drawing.Point(14, 19)
        Me.PowerOffSerialCheckBox.Name = "PowerOffSerialCheckBox"
        Me.PowerOffSerialCheckBox.Size = New System.Drawing.Size(227, 17)
        Me.PowerOffSerialCheckBox.TabIndex = 0
        Me.PowerOffSerialCheckBox.Text = "Power off RS-232 when no power on input"
        Me.PowerOffSerialCheckBox.UseVisualStyleBackColor = True
        '
        'PowerOffIOCheckBox
        '
        Me.PowerOffIOCheckBox.AutoSize = True
        Me.PowerOffIOCheckBox.Location = New System.Drawing.Point(14, 42)
        Me.PowerOffIOCheckBox.Name = "PowerOffIOCheckBox"
        Me.PowerOffIOCheckBox.Size = New System.Drawing.Size(208, 17)
        Me.PowerOffIOCheckBox.TabIndex = 1
        Me.PowerOffIOCheckBox.Text = "Power off I/O while in low power mode"
        Me.PowerOffIOCheckBox.UseVisualStyleBackColor = True
        '
        'PowerOffTransceiverCheckBox
        '
        Me.PowerOffTransceiverCheckBox.AutoSize = True
        Me.PowerOffTransceiverCheckBox.Location = New System.Drawing.Point(14, 65)
        Me.PowerOffTransceiverCheckBox.Name = "PowerOffTransceiverCheckBox"
        Me.PowerOffTransceiverCheckBox.Size = New System.Drawing.Size(250, 17)
        Me.PowerOffTransceiverCheckBox.TabIndex = 2
        Me.PowerOffTransceiverCheckBox.Text = "Power off satellite transceiver when not needed"
        Me.PowerOffTransceiverCheckBox.UseVisualStyleBackColor = True
        '
        'PowerOffGPSCheckBox
        '
        Me.PowerOffGPSCheckBox.AutoSize = True
        Me.PowerOffGPSCheckBox.Location = New System.Drawing.Point(14, 88)
        Me.PowerOffGPSCheckBox.Name = "PowerOffGPSCheckBox"
        Me.PowerOffGPSCheckBox.Size = New System.Drawing.Size(182, 17)
        Me.PowerOffGPSCheckBox.TabIndex = 3
        Me.PowerOffGPSCheckBox.Text = "Power off GPS when not needed"
        Me.PowerOffGPSCheckBox.UseVisualStyleBackColor = True
        '
        'PowerOffGPSLPCheckBox
        '
        Me.PowerOffGPSLPCheckBox.AutoSize = True
        Me.PowerOffGPSLPCheckBox.Location = New System.Drawing.Point(14, 111)
        Me.PowerOffGPSLPCheckBox.Name = "PowerOffGPSLPCheckBox"
        Me.PowerOffGPSLPCheckBox.Size = New System.Drawing.Size(238, 17)
        Me.PowerOffGPSLPCheckBox.TabIndex = 4
        Me.PowerOffGPSLPCheckBox.Text = "Power off GPS completely while in low power"
        Me.PowerOffGPSLPCheckBox.UseVisualStyleBackColor = True
        '
        'CPowerModeEditorForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(301, 347)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CPowerModeEditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Power Mode"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PowerGPSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerTransceiverCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerExtendedIOCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerGPRSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerHeaterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PowerOffTransceiverCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerOffGPSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerOffSerialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerOffIOCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PowerOffGPSLPCheckBox As System.Windows.Forms.CheckBox
End Class
