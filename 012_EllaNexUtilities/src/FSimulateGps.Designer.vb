Partial Class FSimulateGps
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MapPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents LatitudeStatusBarPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents LongitudeStatusBarPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AltitudeNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents HeadingNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SpeedNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LongitudeNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LatitudeNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents DotLabel As System.Windows.Forms.Label
    Friend WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents SpeedComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SpeedTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents AltitudeTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents Heading0RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents FixComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Heading2RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Heading1RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Heading7RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Heading3RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Heading5RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Heading6RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Heading4RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AltitudeComboBox As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MapPictureBox = New System.Windows.Forms.PictureBox
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.LatitudeStatusBarPanel = New System.Windows.Forms.StatusBarPanel
        Me.LongitudeStatusBarPanel = New System.Windows.Forms.StatusBarPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.AltitudeComboBox = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.FixComboBox = New System.Windows.Forms.ComboBox
        Me.Heading2RadioButton = New System.Windows.Forms.RadioButton
        Me.Heading1RadioButton = New System.Windows.Forms.RadioButton
        Me.Heading7RadioButton = New System.Windows.Forms.RadioButton
        Me.Heading3RadioButton = New System.Windows.Forms.RadioButton
        Me.Heading5RadioButton = New System.Windows.Forms.RadioButton
        Me.Heading6RadioButton = New System.Windows.Forms.RadioButton
        Me.Heading4RadioButton = New System.Windows.Forms.RadioButton
        Me.Heading0RadioButton = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.AltitudeTrackBar = New System.Windows.Forms.TrackBar
        Me.SpeedTrackBar = New System.Windows.Forms.TrackBar
        Me.SpeedComboBox = New System.Windows.Forms.ComboBox
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox
        Me.AltitudeNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.HeadingNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.SpeedNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.LongitudeNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.LatitudeNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.DotLabel = New System.Windows.Forms.Label
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.MapPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatitudeStatusBarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LongitudeStatusBarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.AltitudeTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeedTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AltitudeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadingNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeedNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LongitudeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatitudeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MapPictureBox
        '
        Me.MapPictureBox.Cursor = System.Windows.Forms.Cursors.Cross
        Me.MapPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MapPictureBox.Location = New System.Drawing.Point(156, 0)
        Me.MapPictureBox.Name = "MapPictureBox"
        Me.MapPictureBox.Size = New System.Drawing.Size(628, 320)
        Me.MapPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MapPictureBox.TabIndex = 0
        Me.MapPictureBox.TabStop = False
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 320)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.LatitudeStatusBarPanel, Me.LongitudeStatusBarPanel})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(784, 22)
        Me.StatusBar1.TabIndex = 1
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 567
        '
        'LatitudeStatusBarPanel
        '
        Me.LatitudeStatusBarPanel.Name = "LatitudeStatusBarPanel"
        '
        'LongitudeStatusBarPanel
        '
        Me.LongitudeStatusBarPanel.Name = "LongitudeStatusBarPanel"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.AltitudeComboBox)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.FixComboBox)
        Me.Panel1.Controls.Add(Me.Heading2RadioButton)
        Me.Panel1.Controls.Add(Me.Heading1RadioButton)
        Me.Panel1.Controls.Add(Me.Heading7RadioButton)
        Me.Panel1.Controls.Add(Me.Heading3RadioButton)
        Me.Panel1.Controls.Add(Me.Heading5RadioButton)
        Me.Panel1.Controls.Add(Me.Heading6RadioButton)
        Me.Panel1.Controls.Add(Me.Heading4RadioButton)
        Me.Panel1.Controls.Add(Me.Heading0RadioButton)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.AltitudeTrackBar)
        Me.Panel1.Controls.Add(Me.SpeedTrackBar)
        Me.Panel1.Controls.Add(Me.SpeedComboBox)
        Me.Panel1.Controls.Add(Me.EnableCheckBox)
        Me.Panel1.Controls.Add(Me.AltitudeNumericUpDown)
        Me.Panel1.Controls.Add(Me.HeadingNumericUpDown)
        Me.Panel1.Controls.Add(Me.SpeedNumericUpDown)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LongitudeNumericUpDown)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LatitudeNumericUpDown)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(156, 320)
        Me.Panel1.TabIndex = 0
        '
        'AltitudeComboBox
        '
        Me.AltitudeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AltitudeComboBox.Items.AddRange(New Object() {"meters", "feet"})
        Me.AltitudeComboBox.Location = New System.Drawing.Point(8, 280)
        Me.AltitudeComboBox.Name = "AltitudeComboBox"
        Me.AltitudeComboBox.Size = New System.Drawing.Size(64, 21)
        Me.AltitudeComboBox.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(56, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 20)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "°"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Fix type:"
        '
        'FixComboBox
        '
        Me.FixComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FixComboBox.Items.AddRange(New Object() {"None", "2D", "3D"})
        Me.FixComboBox.Location = New System.Drawing.Point(72, 32)
        Me.FixComboBox.Name = "FixComboBox"
        Me.FixComboBox.Size = New System.Drawing.Size(71, 21)
        Me.FixComboBox.TabIndex = 2
        '
        'Heading2RadioButton
        '
        Me.Heading2RadioButton.AutoSize = True
        Me.Heading2RadioButton.Location = New System.Drawing.Point(124, 202)
        Me.Heading2RadioButton.Name = "Heading2RadioButton"
        Me.Heading2RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading2RadioButton.TabIndex = 15
        '
        'Heading1RadioButton
        '
        Me.Heading1RadioButton.AutoSize = True
        Me.Heading1RadioButton.Location = New System.Drawing.Point(116, 186)
        Me.Heading1RadioButton.Name = "Heading1RadioButton"
        Me.Heading1RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading1RadioButton.TabIndex = 14
        '
        'Heading7RadioButton
        '
        Me.Heading7RadioButton.AutoSize = True
        Me.Heading7RadioButton.Location = New System.Drawing.Point(84, 186)
        Me.Heading7RadioButton.Name = "Heading7RadioButton"
        Me.Heading7RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading7RadioButton.TabIndex = 21
        '
        'Heading3RadioButton
        '
        Me.Heading3RadioButton.AutoSize = True
        Me.Heading3RadioButton.Location = New System.Drawing.Point(116, 218)
        Me.Heading3RadioButton.Name = "Heading3RadioButton"
        Me.Heading3RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading3RadioButton.TabIndex = 16
        '
        'Heading5RadioButton
        '
        Me.Heading5RadioButton.AutoSize = True
        Me.Heading5RadioButton.Location = New System.Drawing.Point(84, 218)
        Me.Heading5RadioButton.Name = "Heading5RadioButton"
        Me.Heading5RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading5RadioButton.TabIndex = 18
        '
        'Heading6RadioButton
        '
        Me.Heading6RadioButton.AutoSize = True
        Me.Heading6RadioButton.Location = New System.Drawing.Point(76, 202)
        Me.Heading6RadioButton.Name = "Heading6RadioButton"
        Me.Heading6RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading6RadioButton.TabIndex = 20
        '
        'Heading4RadioButton
        '
        Me.Heading4RadioButton.AutoSize = True
        Me.Heading4RadioButton.Location = New System.Drawing.Point(100, 226)
        Me.Heading4RadioButton.Name = "Heading4RadioButton"
        Me.Heading4RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading4RadioButton.TabIndex = 17
        '
        'Heading0RadioButton
        '
        Me.Heading0RadioButton.AutoSize = True
        Me.Heading0RadioButton.Checked = True
        Me.Heading0RadioButton.Location = New System.Drawing.Point(100, 178)
        Me.Heading0RadioButton.Name = "Heading0RadioButton"
        Me.Heading0RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Heading0RadioButton.TabIndex = 13
        Me.Heading0RadioButton.TabStop = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Altitude:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Heading:"
        '
        'AltitudeTrackBar
        '
        Me.AltitudeTrackBar.LargeChange = 500
        Me.AltitudeTrackBar.Location = New System.Drawing.Point(89, 242)
        Me.AltitudeTrackBar.Maximum = 9999
        Me.AltitudeTrackBar.Name = "AltitudeTrackBar"
        Me.AltitudeTrackBar.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.AltitudeTrackBar.Size = New System.Drawing.Size(45, 72)
        Me.AltitudeTrackBar.SmallChange = 100
        Me.AltitudeTrackBar.TabIndex = 25
        Me.AltitudeTrackBar.TickFrequency = 1000
        Me.AltitudeTrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'SpeedTrackBar
        '
        Me.SpeedTrackBar.LargeChange = 50
        Me.SpeedTrackBar.Location = New System.Drawing.Point(72, 120)
        Me.SpeedTrackBar.Maximum = 200
        Me.SpeedTrackBar.Name = "SpeedTrackBar"
        Me.SpeedTrackBar.Size = New System.Drawing.Size(72, 45)
        Me.SpeedTrackBar.SmallChange = 10
        Me.SpeedTrackBar.TabIndex = 10
        Me.SpeedTrackBar.TickFrequency = 20
        Me.SpeedTrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'SpeedComboBox
        '
        Me.SpeedComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SpeedComboBox.Items.AddRange(New Object() {"km/h", "MPH", "knots"})
        Me.SpeedComboBox.Location = New System.Drawing.Point(8, 144)
        Me.SpeedComboBox.Name = "SpeedComboBox"
        Me.SpeedComboBox.Size = New System.Drawing.Size(56, 21)
        Me.SpeedComboBox.TabIndex = 9
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.AutoSize = True
        Me.EnableCheckBox.Location = New System.Drawing.Point(8, 8)
        Me.EnableCheckBox.Name = "EnableCheckBox"
        Me.EnableCheckBox.Size = New System.Drawing.Size(108, 17)
        Me.EnableCheckBox.TabIndex = 0
        Me.EnableCheckBox.Text = "Enable simulation"
        '
        'AltitudeNumericUpDown
        '
        Me.AltitudeNumericUpDown.Location = New System.Drawing.Point(8, 256)
        Me.AltitudeNumericUpDown.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.AltitudeNumericUpDown.Name = "AltitudeNumericUpDown"
        Me.AltitudeNumericUpDown.Size = New System.Drawing.Size(64, 20)
        Me.AltitudeNumericUpDown.TabIndex = 23
        '
        'HeadingNumericUpDown
        '
        Me.HeadingNumericUpDown.Location = New System.Drawing.Point(8, 200)
        Me.HeadingNumericUpDown.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.HeadingNumericUpDown.Name = "HeadingNumericUpDown"
        Me.HeadingNumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.HeadingNumericUpDown.TabIndex = 12
        '
        'SpeedNumericUpDown
        '
        Me.SpeedNumericUpDown.DecimalPlaces = 1
        Me.SpeedNumericUpDown.Location = New System.Drawing.Point(8, 120)
        Me.SpeedNumericUpDown.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.SpeedNumericUpDown.Name = "SpeedNumericUpDown"
        Me.SpeedNumericUpDown.Size = New System.Drawing.Size(56, 20)
        Me.SpeedNumericUpDown.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Speed:"
        '
        'LongitudeNumericUpDown
        '
        Me.LongitudeNumericUpDown.DecimalPlaces = 4
        Me.LongitudeNumericUpDown.Location = New System.Drawing.Point(72, 80)
        Me.LongitudeNumericUpDown.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.LongitudeNumericUpDown.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.LongitudeNumericUpDown.Name = "LongitudeNumericUpDown"
        Me.LongitudeNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.LongitudeNumericUpDown.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Longitude:"
        '
        'LatitudeNumericUpDown
        '
        Me.LatitudeNumericUpDown.DecimalPlaces = 4
        Me.LatitudeNumericUpDown.Location = New System.Drawing.Point(72, 56)
        Me.LatitudeNumericUpDown.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.LatitudeNumericUpDown.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.LatitudeNumericUpDown.Name = "LatitudeNumericUpDown"
        Me.LatitudeNumericUpDown.Size = New System.Drawing.Size(71, 20)
        Me.LatitudeNumericUpDown.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Latitude:"
        '
        'DotLabel
        '
        Me.DotLabel.BackColor = System.Drawing.Color.Red
        Me.DotLabel.Cursor = System.Windows.Forms.Cursors.Cross
        Me.DotLabel.Location = New System.Drawing.Point(168, 48)
        Me.DotLabel.Name = "DotLabel"
        Me.DotLabel.Size = New System.Drawing.Size(4, 4)
        Me.DotLabel.TabIndex = 2
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Enabled = True
        Me.UpdateTimer.Interval = 1000
        '
        'FSimulateGps
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 342)
        Me.Controls.Add(Me.DotLabel)
        Me.Controls.Add(Me.MapPictureBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "FSimulateGps"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Simulate GPS"
        CType(Me.MapPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatitudeStatusBarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LongitudeStatusBarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.AltitudeTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeedTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AltitudeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadingNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeedNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LongitudeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatitudeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
