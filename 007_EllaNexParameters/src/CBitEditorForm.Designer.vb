<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CBitEditorForm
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

	Friend WithEvents BitEditorGroupBox As Windows.Forms.GroupBox
	Friend WithEvents OKButton As Windows.Forms.Button
	Friend WithEvents BitsCheckedListBox As System.Windows.Forms.CheckedListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.BitEditorGroupBox = New System.Windows.Forms.GroupBox()
		Me.BitsCheckedListBox = New System.Windows.Forms.CheckedListBox()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.BitEditorGroupBox.SuspendLayout()
		Me.SuspendLayout()
		'
		'BitEditorGroupBox
		'
		Me.BitEditorGroupBox.Controls.Add(Me.BitsCheckedListBox)
		Me.BitEditorGroupBox.Location = New System.Drawing.Point(8, 8)
		Me.BitEditorGroupBox.Name = "BitEditorGroupBox"
		Me.BitEditorGroupBox.Size = New System.Drawing.Size(296, 216)
		Me.BitEditorGroupBox.TabIndex = 0
		Me.BitEditorGroupBox.TabStop = False
		Me.BitEditorGroupBox.Text = "Bit Editor Group Box"
		'
		'BitsCheckedListBox
		'
		Me.BitsCheckedListBox.CheckOnClick = True
		Me.BitsCheckedListBox.Location = New System.Drawing.Point(16, 24)
		Me.BitsCheckedListBox.Name = "BitsCheckedListBox"
		Me.BitsCheckedListBox.Size = New System.Drawing.Size(264, 169)
		Me.BitsCheckedListBox.TabIndex = 14
		'
		'OKButton
		'
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.OKButton.Location = New System.Drawing.Point(120, 232)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.TabIndex = 1
		Me.OKButton.Text = "OK"
		'
		'CBitEditorForm
		'
		Me.AcceptButton = Me.OKButton
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(314, 266)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.BitEditorGroupBox)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "BitEditorForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Bit Editor Form"
		Me.BitEditorGroupBox.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
