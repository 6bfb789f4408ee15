Partial Public Class BitEditorForm
	Inherits System.Windows.Forms.Form

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	'Hell, I'll do things my own way.  This is hard coded!!!
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.BitEditorGroupBox = New System.Windows.Forms.GroupBox
		Me.BitsCheckedListBox = New System.Windows.Forms.CheckedListBox
		Me.OKButton = New System.Windows.Forms.Button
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
		'BitEditorForm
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
	Friend WithEvents BitEditorGroupBox As System.Windows.Forms.GroupBox
	Friend WithEvents OKButton As System.Windows.Forms.Button
	Friend WithEvents BitsCheckedListBox As System.Windows.Forms.CheckedListBox

End Class
