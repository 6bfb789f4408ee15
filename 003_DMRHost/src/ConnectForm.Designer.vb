<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConnectForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container
    Friend WithEvents PortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LocalRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RemoteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents HostTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TcpPortNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BaudComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Cancel = New System.Windows.Forms.Button
        Me.OK = New System.Windows.Forms.Button
        Me.PortComboBox = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LocalRadioButton = New System.Windows.Forms.RadioButton
        Me.RemoteRadioButton = New System.Windows.Forms.RadioButton
        Me.HostTextBox = New System.Windows.Forms.TextBox
        Me.ConnectCheckBox = New System.Windows.Forms.CheckBox
        Me.TcpPortNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BaudComboBox = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.TcpPortNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(203, 269)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(77, 24)
        Me.Cancel.TabIndex = 11
        Me.Cancel.Text = "Cancel"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(122, 269)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 24)
        Me.OK.TabIndex = 10
        Me.OK.Text = "OK"
        '
        'PortComboBox
        '
        Me.PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortComboBox.Location = New System.Drawing.Point(100, 54)
        Me.PortComboBox.Name = "PortComboBox"
        Me.PortComboBox.Size = New System.Drawing.Size(64, 21)
        Me.PortComboBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 175)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "TCP Port:"
        '
        'LocalRadioButton
        '
        Me.LocalRadioButton.Location = New System.Drawing.Point(17, 29)
        Me.LocalRadioButton.Name = "LocalRadioButton"
        Me.LocalRadioButton.Size = New System.Drawing.Size(240, 20)
        Me.LocalRadioButton.TabIndex = 1
        Me.LocalRadioButton.Text = "Connect using local serial port"
        '
        'RemoteRadioButton
        '
        Me.RemoteRadioButton.Location = New System.Drawing.Point(17, 109)
        Me.RemoteRadioButton.Name = "RemoteRadioButton"
        Me.RemoteRadioButton.Size = New System.Drawing.Size(248, 26)
        Me.RemoteRadioButton.TabIndex = 5
        Me.RemoteRadioButton.Text = "Connect using remote serial server"
        '
        'HostTextBox
        '
        Me.HostTextBox.Location = New System.Drawing.Point(97, 141)
        Me.HostTextBox.Name = "HostTextBox"
        Me.HostTextBox.Size = New System.Drawing.Size(160, 20)
        Me.HostTextBox.TabIndex = 6
        '
        'ConnectCheckBox
        '
        Me.ConnectCheckBox.Location = New System.Drawing.Point(17, 214)
        Me.ConnectCheckBox.Name = "ConnectCheckBox"
        Me.ConnectCheckBox.Size = New System.Drawing.Size(233, 19)
        Me.ConnectCheckBox.TabIndex = 9
        Me.ConnectCheckBox.Text = "Connect automatically on start up"
        '
        'TcpPortNumericUpDown
        '
        Me.TcpPortNumericUpDown.Location = New System.Drawing.Point(97, 173)
        Me.TcpPortNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.TcpPortNumericUpDown.Name = "TcpPortNumericUpDown"
        Me.TcpPortNumericUpDown.Size = New System.Drawing.Size(56, 20)
        Me.TcpPortNumericUpDown.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(62, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Host:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(65, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Port:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BaudComboBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TcpPortNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.RemoteRadioButton)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.PortComboBox)
        Me.GroupBox1.Controls.Add(Me.ConnectCheckBox)
        Me.GroupBox1.Controls.Add(Me.LocalRadioButton)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.HostTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 255)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection"
        '
        'BaudComboBox
        '
        Me.BaudComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaudComboBox.Items.AddRange(New Object() {"4800", "9600", "19200"})
        Me.BaudComboBox.Location = New System.Drawing.Point(99, 82)
        Me.BaudComboBox.Name = "BaudComboBox"
        Me.BaudComboBox.Size = New System.Drawing.Size(64, 21)
        Me.BaudComboBox.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(59, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Baud:"
        '
        'ConnectForm
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(290, 302)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConnectForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Connect"
        CType(Me.TcpPortNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
