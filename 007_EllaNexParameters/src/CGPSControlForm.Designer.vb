<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CGPSControlForm
    Inherits System.Windows.Forms.Form

    'Form réapparaissant écrasé lors de l'utilisation du Concepteur Windows Form.'
    'ne la modifiez pas à l'aide de l'éditeur de code.'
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

    'Requise pour le Concepteur Windows Form '
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise pour le Concepteur Windows Form '
    'Elle doit être modifiée à l'aide du Concepteur Windows Form. '
    'Ne la modifiez pas à l'aide de l'éditeur de code. '
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataLifetimeGroupBox = New System.Windows.Forms.GroupBox
        Me.FixTypeComboBox = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LifetimeDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.ConfigGroupBox = New System.Windows.Forms.GroupBox
        Me.DiagnosticRadioButton = New System.Windows.Forms.RadioButton
        Me.NotDiagonosticsRadioButton = New System.Windows.Forms.RadioButton
        Me.OkButton = New System.Windows.Forms.Button
        Me.AbordButton = New System.Windows.Forms.Button
        Me.DataLifetimeGroupBox.SuspendLayout()
        Me.ConfigGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataLifetimeGroupBox
        '
        Me.DataLifetimeGroupBox.Controls.Add(Me.FixTypeComboBox)
        Me.DataLifetimeGroupBox.Controls.Add(Me.Label2)
        Me.DataLifetimeGroupBox.Controls.Add(Me.Label1)
        Me.DataLifetimeGroupBox.Controls.Add(Me.LifetimeDateTimePicker)
        Me.DataLifetimeGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.DataLifetimeGroupBox.Name = "DataLifetimeGroupBox"
        Me.DataLifetimeGroupBox.Size = New System.Drawing.Size(201, 91)
        Me.DataLifetimeGroupBox.TabIndex = 0
        Me.DataLifetimeGroupBox.TabStop = False
        Me.DataLifetimeGroupBox.Text = "GPS Fix"
        '
        'FixTypeComboBox
        '
        Me.FixTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FixTypeComboBox.FormattingEnabled = True
        Me.FixTypeComboBox.Items.AddRange(New Object() {"2D Fix ", "3D Fix"})
        Me.FixTypeComboBox.Location = New System.Drawing.Point(97, 25)
        Me.FixTypeComboBox.Name = "FixTypeComboBox"
        Me.FixTypeComboBox.Size = New System.Drawing.Size(71, 21)
        Me.FixTypeComboBox.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Fix Type:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Fix Lifetime:"
        '
        'LifetimeDateTimePicker
        '
        Me.LifetimeDateTimePicker.CustomFormat = "HH:mm:ss"
        Me.LifetimeDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.LifetimeDateTimePicker.Location = New System.Drawing.Point(97, 59)
        Me.LifetimeDateTimePicker.Name = "LifetimeDateTimePicker"
        Me.LifetimeDateTimePicker.ShowUpDown = True
        Me.LifetimeDateTimePicker.Size = New System.Drawing.Size(71, 20)
        Me.LifetimeDateTimePicker.TabIndex = 3
        Me.LifetimeDateTimePicker.Value = New Date(1980, 1, 1, 0, 0, 0, 0)
        '
        'ConfigGroupBox
        '
        Me.ConfigGroupBox.Controls.Add(Me.DiagnosticRadioButton)
        Me.ConfigGroupBox.Controls.Add(Me.NotDiagonosticsRadioButton)
        Me.ConfigGroupBox.Location = New System.Drawing.Point(12, 109)
        Me.ConfigGroupBox.Name = "ConfigGroupBox"
        Me.ConfigGroupBox.Size = New System.Drawing.Size(201, 82)
        Me.ConfigGroupBox.TabIndex = 1
        Me.ConfigGroupBox.TabStop = False
        Me.ConfigGroupBox.Text = "No Fix Poll Reports"
        '
        'DiagnosticRadioButton
        '
        Me.DiagnosticRadioButton.AutoSize = True
        Me.DiagnosticRadioButton.Location = New System.Drawing.Point(21, 49)
        Me.DiagnosticRadioButton.Name = "DiagnosticRadioButton"
        Me.DiagnosticRadioButton.Size = New System.Drawing.Size(174, 17)
        Me.DiagnosticRadioButton.TabIndex = 1
        Me.DiagnosticRadioButton.TabStop = True
        Me.DiagnosticRadioButton.Text = "Send diagnostic info as position"
        Me.DiagnosticRadioButton.UseVisualStyleBackColor = True
        '
        'NotDiagonosticsRadioButton
        '
        Me.NotDiagonosticsRadioButton.AutoSize = True
        Me.NotDiagonosticsRadioButton.Location = New System.Drawing.Point(21, 23)
        Me.NotDiagonosticsRadioButton.Name = "NotDiagonosticsRadioButton"
        Me.NotDiagonosticsRadioButton.Size = New System.Drawing.Size(160, 17)
        Me.NotDiagonosticsRadioButton.TabIndex = 0
        Me.NotDiagonosticsRadioButton.TabStop = True
        Me.NotDiagonosticsRadioButton.Text = "Send -91N, 181E as position"
        Me.NotDiagonosticsRadioButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(36, 197)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'AbordButton
        '
        Me.AbordButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbordButton.Location = New System.Drawing.Point(118, 197)
        Me.AbordButton.Name = "AbordButton"
        Me.AbordButton.Size = New System.Drawing.Size(75, 23)
        Me.AbordButton.TabIndex = 3
        Me.AbordButton.Text = "Cancel"
        Me.AbordButton.UseVisualStyleBackColor = True
        '
        'CGPSControlForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.AbordButton
        Me.ClientSize = New System.Drawing.Size(225, 228)
        Me.Controls.Add(Me.AbordButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.ConfigGroupBox)
        Me.Controls.Add(Me.DataLifetimeGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CGPSControlForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GPS Control Configuration"
        Me.DataLifetimeGroupBox.ResumeLayout(False)
        Me.DataLifetimeGroupBox.PerformLayout()
        Me.ConfigGroupBox.ResumeLayout(False)
        Me.ConfigGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataLifetimeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LifetimeDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ConfigGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents AbordButton As System.Windows.Forms.Button
    Friend WithEvents FixTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DiagnosticRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NotDiagonosticsRadioButton As System.Windows.Forms.RadioButton
End Class
