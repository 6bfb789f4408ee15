Partial Class CLoadConfigForm
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents ContextHelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MDCBrowseButton As System.Windows.Forms.Button
    Friend WithEvents MDCTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MDCClearButton As System.Windows.Forms.Button
    Friend WithEvents DATClearButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CLoadConfigForm))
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MBCBrowseButton = New System.Windows.Forms.Button()
        Me.MBCTextBox = New System.Windows.Forms.TextBox()
        Me.MBCClearButton = New System.Windows.Forms.Button()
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
        Me.ContextHelpProvider = New System.Windows.Forms.HelpProvider()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MDCBrowseButton = New System.Windows.Forms.Button()
        Me.MDCTextBox = New System.Windows.Forms.TextBox()
        Me.MDCClearButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DSDTextBox
        '
        Me.DSDTextBox.Location = New System.Drawing.Point(16, 82)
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
        Me.DSDBrowseButton.Location = New System.Drawing.Point(232, 82)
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
        Me.DMDTextBox.Location = New System.Drawing.Point(16, 124)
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
        Me.DMDBrowseButton.Location = New System.Drawing.Point(232, 124)
        Me.DMDBrowseButton.Name = "DMDBrowseButton"
        Me.DMDBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DMDBrowseButton.TabIndex = 10
        '
        'DGDBrowseButton
        '
        Me.DGDBrowseButton.ImageIndex = 1
        Me.DGDBrowseButton.ImageList = Me.IconImageList
        Me.DGDBrowseButton.Location = New System.Drawing.Point(232, 166)
        Me.DGDBrowseButton.Name = "DGDBrowseButton"
        Me.DGDBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DGDBrowseButton.TabIndex = 14
        '
        'DGDTextBox
        '
        Me.DGDTextBox.Location = New System.Drawing.Point(16, 166)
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
        Me.DSDClearButton.Location = New System.Drawing.Point(264, 82)
        Me.DSDClearButton.Name = "DSDClearButton"
        Me.DSDClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DSDClearButton.TabIndex = 7
        '
        'DMDClearButton
        '
        Me.DMDClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DMDClearButton.ImageIndex = 0
        Me.DMDClearButton.ImageList = Me.IconImageList
        Me.DMDClearButton.Location = New System.Drawing.Point(264, 124)
        Me.DMDClearButton.Name = "DMDClearButton"
        Me.DMDClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DMDClearButton.TabIndex = 11
        '
        'DGDClearButton
        '
        Me.DGDClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGDClearButton.ImageIndex = 0
        Me.DGDClearButton.ImageList = Me.IconImageList
        Me.DGDClearButton.Location = New System.Drawing.Point(264, 166)
        Me.DGDClearButton.Name = "DGDClearButton"
        Me.DGDClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DGDClearButton.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Script Designer File:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Message Designer File:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Geofence Designer File:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.MDCBrowseButton)
        Me.GroupBox1.Controls.Add(Me.MDCTextBox)
        Me.GroupBox1.Controls.Add(Me.MDCClearButton)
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
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 320)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Modbus Configuration File:"
        '
        'MBCBrowseButton
        '
        Me.MBCBrowseButton.ImageIndex = 1
        Me.MBCBrowseButton.ImageList = Me.IconImageList
        Me.MBCBrowseButton.Location = New System.Drawing.Point(232, 336)
        Me.MBCBrowseButton.Name = "MBCBrowseButton"
        Me.MBCBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.MBCBrowseButton.TabIndex = 30
        '
        'MBCTextBox
        '
        Me.MBCTextBox.Location = New System.Drawing.Point(16, 336)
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
        Me.MBCClearButton.Location = New System.Drawing.Point(264, 336)
        Me.MBCClearButton.Name = "MBCClearButton"
        Me.MBCClearButton.Size = New System.Drawing.Size(22, 22)
        Me.MBCClearButton.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 276)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(208, 16)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Bus Application Controller Data File(s):"
        '
        'DATBrowseButton
        '
        Me.DATBrowseButton.ImageIndex = 1
        Me.DATBrowseButton.ImageList = Me.IconImageList
        Me.DATBrowseButton.Location = New System.Drawing.Point(232, 292)
        Me.DATBrowseButton.Name = "DATBrowseButton"
        Me.DATBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DATBrowseButton.TabIndex = 26
        '
        'DATTextBox
        '
        Me.DATTextBox.Location = New System.Drawing.Point(16, 292)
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
        Me.DATClearButton.Location = New System.Drawing.Point(264, 292)
        Me.DATClearButton.Name = "DATClearButton"
        Me.DATClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DATClearButton.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 234)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(216, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Bus Application Controller Load File:"
        '
        'HEXBrowseButton
        '
        Me.HEXBrowseButton.ImageIndex = 1
        Me.HEXBrowseButton.ImageList = Me.IconImageList
        Me.HEXBrowseButton.Location = New System.Drawing.Point(232, 250)
        Me.HEXBrowseButton.Name = "HEXBrowseButton"
        Me.HEXBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.HEXBrowseButton.TabIndex = 22
        '
        'HEXTextBox
        '
        Me.HEXTextBox.Location = New System.Drawing.Point(16, 250)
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
        Me.HEXClearButton.Location = New System.Drawing.Point(264, 250)
        Me.HEXClearButton.Name = "HEXClearButton"
        Me.HEXClearButton.Size = New System.Drawing.Size(22, 22)
        Me.HEXClearButton.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "GTM Configuration File:"
        '
        'GTMBrowseButton
        '
        Me.GTMBrowseButton.ImageIndex = 1
        Me.GTMBrowseButton.ImageList = Me.IconImageList
        Me.GTMBrowseButton.Location = New System.Drawing.Point(232, 208)
        Me.GTMBrowseButton.Name = "GTMBrowseButton"
        Me.GTMBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.GTMBrowseButton.TabIndex = 18
        '
        'GTMTextBox
        '
        Me.GTMTextBox.Location = New System.Drawing.Point(16, 208)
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
        Me.GTMClearButton.Location = New System.Drawing.Point(264, 208)
        Me.GTMClearButton.Name = "GTMClearButton"
        Me.GTMClearButton.Size = New System.Drawing.Size(22, 22)
        Me.GTMClearButton.TabIndex = 19
        '
        'Label4
        '
        Me.ContextHelpProvider.SetHelpKeyword(Me.Label4, "WordDocuments/loadfirmwarefiles1.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.Label4, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.ContextHelpProvider.SetShowHelp(Me.Label4, True)
        Me.Label4.Size = New System.Drawing.Size(160, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Firmware File:"
        '
        'S19BrowseButton
        '
        Me.ContextHelpProvider.SetHelpKeyword(Me.S19BrowseButton, "WordDocuments/loadfirmwarefiles1.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.S19BrowseButton, System.Windows.Forms.HelpNavigator.Topic)
        Me.S19BrowseButton.ImageIndex = 1
        Me.S19BrowseButton.ImageList = Me.IconImageList
        Me.S19BrowseButton.Location = New System.Drawing.Point(232, 40)
        Me.S19BrowseButton.Name = "S19BrowseButton"
        Me.ContextHelpProvider.SetShowHelp(Me.S19BrowseButton, True)
        Me.S19BrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.S19BrowseButton.TabIndex = 2
        '
        'S19ClearButton
        '
        Me.S19ClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextHelpProvider.SetHelpKeyword(Me.S19ClearButton, "WordDocuments/loadfirmwarefiles1.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.S19ClearButton, System.Windows.Forms.HelpNavigator.Topic)
        Me.S19ClearButton.ImageIndex = 0
        Me.S19ClearButton.ImageList = Me.IconImageList
        Me.S19ClearButton.Location = New System.Drawing.Point(264, 40)
        Me.S19ClearButton.Name = "S19ClearButton"
        Me.ContextHelpProvider.SetShowHelp(Me.S19ClearButton, True)
        Me.S19ClearButton.Size = New System.Drawing.Size(22, 22)
        Me.S19ClearButton.TabIndex = 3
        '
        'S19TextBox
        '
        Me.ContextHelpProvider.SetHelpKeyword(Me.S19TextBox, "WordDocuments/loadfirmwarefiles1.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.S19TextBox, System.Windows.Forms.HelpNavigator.Topic)
        Me.S19TextBox.Location = New System.Drawing.Point(16, 40)
        Me.S19TextBox.Name = "S19TextBox"
        Me.S19TextBox.ReadOnly = True
        Me.ContextHelpProvider.SetShowHelp(Me.S19TextBox, True)
        Me.S19TextBox.Size = New System.Drawing.Size(208, 20)
        Me.S19TextBox.TabIndex = 1
        Me.S19TextBox.TabStop = False
        '
        'ContextHelpProvider
        '
        Me.ContextHelpProvider.HelpNamespace = "Scope.chm"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 362)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 16)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "MDT Configuration File:"
        '
        'MDCBrowseButton
        '
        Me.MDCBrowseButton.ImageIndex = 1
        Me.MDCBrowseButton.ImageList = Me.IconImageList
        Me.MDCBrowseButton.Location = New System.Drawing.Point(232, 378)
        Me.MDCBrowseButton.Name = "MDCBrowseButton"
        Me.MDCBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.MDCBrowseButton.TabIndex = 34
        '
        'MDCTextBox
        '
        Me.MDCTextBox.Location = New System.Drawing.Point(16, 378)
        Me.MDCTextBox.Name = "MDCTextBox"
        Me.MDCTextBox.ReadOnly = True
        Me.MDCTextBox.Size = New System.Drawing.Size(208, 20)
        Me.MDCTextBox.TabIndex = 33
        Me.MDCTextBox.TabStop = False
        '
        'MDCClearButton
        '
        Me.MDCClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDCClearButton.ImageIndex = 0
        Me.MDCClearButton.ImageList = Me.IconImageList
        Me.MDCClearButton.Location = New System.Drawing.Point(264, 378)
        Me.MDCClearButton.Name = "MDCClearButton"
        Me.MDCClearButton.Size = New System.Drawing.Size(22, 22)
        Me.MDCClearButton.TabIndex = 35
        '
        'CLoadConfigForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.AbortButton
        Me.ClientSize = New System.Drawing.Size(314, 464)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.ContextHelpProvider.SetHelpKeyword(Me, "WordDocuments/loadfiles.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CLoadConfigForm"
        Me.ContextHelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Load Files"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
