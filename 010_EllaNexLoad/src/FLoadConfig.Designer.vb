<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLoadConfig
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

    Friend WithEvents DSDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DMDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DGDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AbortButton As System.Windows.Forms.Button
    Friend WithEvents DSDClearButton As System.Windows.Forms.Button
    Friend WithEvents DMDClearButton As System.Windows.Forms.Button
    Friend WithEvents DGDClearButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents DSDBrowseButton As System.Windows.Forms.Button
    Friend WithEvents DMDBrowseButton As System.Windows.Forms.Button
    Friend WithEvents DGDBrowseButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents S19TextBox As System.Windows.Forms.TextBox
    Friend WithEvents S19BrowseButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents S19ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GTMBrowseButton As System.Windows.Forms.Button
    Friend WithEvents GTMTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GTMClearButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HEXBrowseButton As System.Windows.Forms.Button
    Friend WithEvents HEXTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HEXClearButton As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DATBrowseButton As System.Windows.Forms.Button
    Friend WithEvents DATTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MBCBrowseButton As System.Windows.Forms.Button
    Friend WithEvents MBCTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MBCClearButton As System.Windows.Forms.Button
    Friend WithEvents DATClearButton As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FLoadConfig))
        Me.DSDTextBox = New System.Windows.Forms.TextBox()
        Me.DSDBrowseButton = New System.Windows.Forms.Button()
        Me.IconImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.DMDTextBox = New System.Windows.Forms.TextBox()
        Me.DMDBrowseButton = New System.Windows.Forms.Button()
        Me.DGDBrowseButton = New System.Windows.Forms.Button()
        Me.DGDTextBox = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.AbortButton = New System.Windows.Forms.Button()
        Me.DSDClearButton = New System.Windows.Forms.Button()
        Me.DMDClearButton = New System.Windows.Forms.Button()
        Me.DGDClearButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DATBrowseButton = New System.Windows.Forms.Button()
        Me.DATTextBox = New System.Windows.Forms.TextBox()
        Me.DATClearButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HEXBrowseButton = New System.Windows.Forms.Button()
        Me.HEXTextBox = New System.Windows.Forms.TextBox()
        Me.HEXClearButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GTMBrowseButton = New System.Windows.Forms.Button()
        Me.GTMTextBox = New System.Windows.Forms.TextBox()
        Me.GTMClearButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.S19BrowseButton = New System.Windows.Forms.Button()
        Me.S19ClearButton = New System.Windows.Forms.Button()
        Me.S19TextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MBCBrowseButton = New System.Windows.Forms.Button()
        Me.MBCTextBox = New System.Windows.Forms.TextBox()
        Me.MBCClearButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DSDTextBox
        '
        Me.DSDTextBox.Location = New System.Drawing.Point(16, 88)
        Me.DSDTextBox.Name = "DSDTextBox"
        Me.DSDTextBox.ReadOnly = True
        Me.DSDTextBox.Size = New System.Drawing.Size(208, 20)
        Me.DSDTextBox.TabIndex = 5
        Me.DSDTextBox.TabStop = False
        '
        'DSDBrowseButton
        '
        Me.DSDBrowseButton.ImageIndex = 1
        Me.DSDBrowseButton.ImageList = Me.IconImageList
        Me.DSDBrowseButton.Location = New System.Drawing.Point(232, 88)
        Me.DSDBrowseButton.Name = "DSDBrowseButton"
        Me.DSDBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DSDBrowseButton.TabIndex = 6
        '
        'IconImageList
        '
        Me.IconImageList.ImageStream = CType(resources.GetObject("IconImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImageList.Images.SetKeyName(0, "")
        Me.IconImageList.Images.SetKeyName(1, "")
        '
        'DMDTextBox
        '
        Me.DMDTextBox.Location = New System.Drawing.Point(16, 136)
        Me.DMDTextBox.Name = "DMDTextBox"
        Me.DMDTextBox.ReadOnly = True
        Me.DMDTextBox.Size = New System.Drawing.Size(208, 20)
        Me.DMDTextBox.TabIndex = 9
        Me.DMDTextBox.TabStop = False
        '
        'DMDBrowseButton
        '
        Me.DMDBrowseButton.ImageIndex = 1
        Me.DMDBrowseButton.ImageList = Me.IconImageList
        Me.DMDBrowseButton.Location = New System.Drawing.Point(232, 136)
        Me.DMDBrowseButton.Name = "DMDBrowseButton"
        Me.DMDBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DMDBrowseButton.TabIndex = 10
        '
        'DGDBrowseButton
        '
        Me.DGDBrowseButton.ImageIndex = 1
        Me.DGDBrowseButton.ImageList = Me.IconImageList
        Me.DGDBrowseButton.Location = New System.Drawing.Point(232, 184)
        Me.DGDBrowseButton.Name = "DGDBrowseButton"
        Me.DGDBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DGDBrowseButton.TabIndex = 14
        '
        'DGDTextBox
        '
        Me.DGDTextBox.Location = New System.Drawing.Point(16, 184)
        Me.DGDTextBox.Name = "DGDTextBox"
        Me.DGDTextBox.ReadOnly = True
        Me.DGDTextBox.Size = New System.Drawing.Size(208, 20)
        Me.DGDTextBox.TabIndex = 13
        Me.DGDTextBox.TabStop = False
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(77, 433)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        '
        'AbortButton
        '
        Me.AbortButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbortButton.Location = New System.Drawing.Point(165, 433)
        Me.AbortButton.Name = "AbortButton"
        Me.AbortButton.Size = New System.Drawing.Size(75, 23)
        Me.AbortButton.TabIndex = 1
        Me.AbortButton.Text = "Cancel"
        '
        'DSDClearButton
        '
        Me.DSDClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DSDClearButton.ImageIndex = 0
        Me.DSDClearButton.ImageList = Me.IconImageList
        Me.DSDClearButton.Location = New System.Drawing.Point(264, 88)
        Me.DSDClearButton.Name = "DSDClearButton"
        Me.DSDClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DSDClearButton.TabIndex = 7
        '
        'DMDClearButton
        '
        Me.DMDClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DMDClearButton.ImageIndex = 0
        Me.DMDClearButton.ImageList = Me.IconImageList
        Me.DMDClearButton.Location = New System.Drawing.Point(264, 136)
        Me.DMDClearButton.Name = "DMDClearButton"
        Me.DMDClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DMDClearButton.TabIndex = 11
        '
        'DGDClearButton
        '
        Me.DGDClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGDClearButton.ImageIndex = 0
        Me.DGDClearButton.ImageList = Me.IconImageList
        Me.DGDClearButton.Location = New System.Drawing.Point(264, 184)
        Me.DGDClearButton.Name = "DGDClearButton"
        Me.DGDClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DGDClearButton.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "DMR Script Designer File:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "DMR Message Designer File:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "DMR Geofence Designer File:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.MBCBrowseButton)
        Me.GroupBox1.Controls.Add(Me.MBCTextBox)
        Me.GroupBox1.Controls.Add(Me.MBCClearButton)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.DATBrowseButton)
        Me.GroupBox1.Controls.Add(Me.DATTextBox)
        Me.GroupBox1.Controls.Add(Me.DATClearButton)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.HEXBrowseButton)
        Me.GroupBox1.Controls.Add(Me.HEXTextBox)
        Me.GroupBox1.Controls.Add(Me.HEXClearButton)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.GTMBrowseButton)
        Me.GroupBox1.Controls.Add(Me.GTMTextBox)
        Me.GroupBox1.Controls.Add(Me.GTMClearButton)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DMDTextBox)
        Me.GroupBox1.Controls.Add(Me.DMDBrowseButton)
        Me.GroupBox1.Controls.Add(Me.DGDBrowseButton)
        Me.GroupBox1.Controls.Add(Me.DSDTextBox)
        Me.GroupBox1.Controls.Add(Me.DGDTextBox)
        Me.GroupBox1.Controls.Add(Me.DSDBrowseButton)
        Me.GroupBox1.Controls.Add(Me.DSDClearButton)
        Me.GroupBox1.Controls.Add(Me.DMDClearButton)
        Me.GroupBox1.Controls.Add(Me.DGDClearButton)
        Me.GroupBox1.Controls.Add(Me.S19BrowseButton)
        Me.GroupBox1.Controls.Add(Me.S19ClearButton)
        Me.GroupBox1.Controls.Add(Me.S19TextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 419)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Files"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(208, 16)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Application Controller Data File(s):"
        '
        'DATBrowseButton
        '
        Me.DATBrowseButton.ImageIndex = 1
        Me.DATBrowseButton.ImageList = Me.IconImageList
        Me.DATBrowseButton.Location = New System.Drawing.Point(232, 328)
        Me.DATBrowseButton.Name = "DATBrowseButton"
        Me.DATBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DATBrowseButton.TabIndex = 26
        '
        'DATTextBox
        '
        Me.DATTextBox.Location = New System.Drawing.Point(16, 328)
        Me.DATTextBox.Name = "DATTextBox"
        Me.DATTextBox.ReadOnly = True
        Me.DATTextBox.Size = New System.Drawing.Size(208, 20)
        Me.DATTextBox.TabIndex = 25
        Me.DATTextBox.TabStop = False
        '
        'DATClearButton
        '
        Me.DATClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DATClearButton.ImageIndex = 0
        Me.DATClearButton.ImageList = Me.IconImageList
        Me.DATClearButton.Location = New System.Drawing.Point(264, 328)
        Me.DATClearButton.Name = "DATClearButton"
        Me.DATClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DATClearButton.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(216, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Application Controller Load File:"
        '
        'HEXBrowseButton
        '
        Me.HEXBrowseButton.ImageIndex = 1
        Me.HEXBrowseButton.ImageList = Me.IconImageList
        Me.HEXBrowseButton.Location = New System.Drawing.Point(232, 280)
        Me.HEXBrowseButton.Name = "HEXBrowseButton"
        Me.HEXBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.HEXBrowseButton.TabIndex = 22
        '
        'HEXTextBox
        '
        Me.HEXTextBox.Location = New System.Drawing.Point(16, 280)
        Me.HEXTextBox.Name = "HEXTextBox"
        Me.HEXTextBox.ReadOnly = True
        Me.HEXTextBox.Size = New System.Drawing.Size(208, 20)
        Me.HEXTextBox.TabIndex = 21
        Me.HEXTextBox.TabStop = False
        '
        'HEXClearButton
        '
        Me.HEXClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HEXClearButton.ImageIndex = 0
        Me.HEXClearButton.ImageList = Me.IconImageList
        Me.HEXClearButton.Location = New System.Drawing.Point(264, 280)
        Me.HEXClearButton.Name = "HEXClearButton"
        Me.HEXClearButton.Size = New System.Drawing.Size(22, 22)
        Me.HEXClearButton.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "SureLinx GTM Configuration File:"
        '
        'GTMBrowseButton
        '
        Me.GTMBrowseButton.ImageIndex = 1
        Me.GTMBrowseButton.ImageList = Me.IconImageList
        Me.GTMBrowseButton.Location = New System.Drawing.Point(232, 232)
        Me.GTMBrowseButton.Name = "GTMBrowseButton"
        Me.GTMBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.GTMBrowseButton.TabIndex = 18
        '
        'GTMTextBox
        '
        Me.GTMTextBox.Location = New System.Drawing.Point(16, 232)
        Me.GTMTextBox.Name = "GTMTextBox"
        Me.GTMTextBox.ReadOnly = True
        Me.GTMTextBox.Size = New System.Drawing.Size(208, 20)
        Me.GTMTextBox.TabIndex = 17
        Me.GTMTextBox.TabStop = False
        '
        'GTMClearButton
        '
        Me.GTMClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GTMClearButton.ImageIndex = 0
        Me.GTMClearButton.ImageList = Me.IconImageList
        Me.GTMClearButton.Location = New System.Drawing.Point(264, 232)
        Me.GTMClearButton.Name = "GTMClearButton"
        Me.GTMClearButton.Size = New System.Drawing.Size(22, 22)
        Me.GTMClearButton.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "DMR Firmware File:"
        '
        'S19BrowseButton
        '
        Me.S19BrowseButton.ImageIndex = 1
        Me.S19BrowseButton.ImageList = Me.IconImageList
        Me.S19BrowseButton.Location = New System.Drawing.Point(232, 40)
        Me.S19BrowseButton.Name = "S19BrowseButton"
        Me.S19BrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.S19BrowseButton.TabIndex = 2
        '
        'S19ClearButton
        '
        Me.S19ClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.S19ClearButton.ImageIndex = 0
        Me.S19ClearButton.ImageList = Me.IconImageList
        Me.S19ClearButton.Location = New System.Drawing.Point(264, 40)
        Me.S19ClearButton.Name = "S19ClearButton"
        Me.S19ClearButton.Size = New System.Drawing.Size(22, 22)
        Me.S19ClearButton.TabIndex = 3
        '
        'S19TextBox
        '
        Me.S19TextBox.Location = New System.Drawing.Point(16, 40)
        Me.S19TextBox.Name = "S19TextBox"
        Me.S19TextBox.ReadOnly = True
        Me.S19TextBox.Size = New System.Drawing.Size(208, 20)
        Me.S19TextBox.TabIndex = 1
        Me.S19TextBox.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 360)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Modbus Configuration File:"
        '
        'MBCBrowseButton
        '
        Me.MBCBrowseButton.ImageIndex = 1
        Me.MBCBrowseButton.ImageList = Me.IconImageList
        Me.MBCBrowseButton.Location = New System.Drawing.Point(232, 376)
        Me.MBCBrowseButton.Name = "MBCBrowseButton"
        Me.MBCBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.MBCBrowseButton.TabIndex = 30
        '
        'MBCTextBox
        '
        Me.MBCTextBox.Location = New System.Drawing.Point(16, 376)
        Me.MBCTextBox.Name = "MBCTextBox"
        Me.MBCTextBox.ReadOnly = True
        Me.MBCTextBox.Size = New System.Drawing.Size(208, 20)
        Me.MBCTextBox.TabIndex = 29
        Me.MBCTextBox.TabStop = False
        '
        'MBCClearButton
        '
        Me.MBCClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MBCClearButton.ImageIndex = 0
        Me.MBCClearButton.ImageList = Me.IconImageList
        Me.MBCClearButton.Location = New System.Drawing.Point(264, 376)
        Me.MBCClearButton.Name = "MBCClearButton"
        Me.MBCClearButton.Size = New System.Drawing.Size(22, 22)
        Me.MBCClearButton.TabIndex = 31
        '
        'FLoadConfig
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.AbortButton
        Me.ClientSize = New System.Drawing.Size(314, 464)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FLoadConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Load Files"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
