Partial Class CDataLogForm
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents DmdOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LogDataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents MapContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents LogToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DMDClearButton As System.Windows.Forms.Button
    Friend WithEvents DMDBrowseButton As System.Windows.Forms.Button
    Friend WithEvents DMDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Separator1ToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents RetrieveToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator2ToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ExportToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator3ToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator4ToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents MapToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents EraseToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents SaveMapFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ExportFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MapGoogleEarthMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MapSmallContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MapSmallGoogleEarthMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ContextHelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CDataLogForm))
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.MapContextMenu = New System.Windows.Forms.ContextMenu
        Me.MapGoogleEarthMenuItem = New System.Windows.Forms.MenuItem
        Me.IconImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.LogDataGrid = New System.Windows.Forms.DataGrid
        Me.ExportFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.DmdOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.LogToolBar = New System.Windows.Forms.ToolBar
        Me.Separator1ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.RetrieveToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Separator2ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ExportToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Separator3ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.EraseToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Separator4ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.MapToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.MapSmallContextMenu = New System.Windows.Forms.ContextMenu
        Me.MapSmallGoogleEarthMenuItem = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.DMDClearButton = New System.Windows.Forms.Button
        Me.DMDBrowseButton = New System.Windows.Forms.Button
        Me.DMDTextBox = New System.Windows.Forms.TextBox
        Me.SaveMapFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextHelpProvider = New System.Windows.Forms.HelpProvider
        CType(Me.LogDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 240)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(592, 22)
        Me.StatusBar1.TabIndex = 2
        '
        'MapContextMenu
        '
        Me.MapContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MapGoogleEarthMenuItem})
        '
        'MapGoogleEarthMenuItem
        '
        Me.MapGoogleEarthMenuItem.Enabled = False
        Me.MapGoogleEarthMenuItem.Index = 0
        Me.MapGoogleEarthMenuItem.Text = "View in Google Earth"
        '
        'IconImageList
        '
        Me.IconImageList.ImageStream = CType(resources.GetObject("IconImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImageList.Images.SetKeyName(0, "")
        Me.IconImageList.Images.SetKeyName(1, "")
        Me.IconImageList.Images.SetKeyName(2, "")
        Me.IconImageList.Images.SetKeyName(3, "")
        Me.IconImageList.Images.SetKeyName(4, "")
        Me.IconImageList.Images.SetKeyName(5, "")
        '
        'LogDataGrid
        '
        Me.LogDataGrid.CaptionVisible = False
        Me.LogDataGrid.DataMember = ""
        Me.LogDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogDataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.LogDataGrid.Location = New System.Drawing.Point(0, 48)
        Me.LogDataGrid.Name = "LogDataGrid"
        Me.LogDataGrid.ReadOnly = True
        Me.LogDataGrid.Size = New System.Drawing.Size(592, 192)
        Me.LogDataGrid.TabIndex = 1
        '
        'ExportFileDialog
        '
        Me.ExportFileDialog.Filter = "Excel files (*.csv)|*.csv|GPX Exchange files (*.gpx)|*.gpx|Google Earth files (*." & _
        "kml)|*.kml"
        Me.ExportFileDialog.Title = "Export Data as CSV"
        '
        'DmdOpenFileDialog
        '
        Me.DmdOpenFileDialog.Filter = "DMD files|*.dmd|All files|*.*"
        '
        'LogToolBar
        '
        Me.LogToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.LogToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Separator1ToolBarButton, Me.RetrieveToolBarButton, Me.Separator2ToolBarButton, Me.ExportToolBarButton, Me.Separator3ToolBarButton, Me.EraseToolBarButton, Me.Separator4ToolBarButton, Me.MapToolBarButton})
        Me.LogToolBar.ButtonSize = New System.Drawing.Size(50, 40)
        Me.LogToolBar.DropDownArrows = True
        Me.LogToolBar.ImageList = Me.IconImageList
        Me.LogToolBar.Location = New System.Drawing.Point(0, 0)
        Me.LogToolBar.Name = "LogToolBar"
        Me.LogToolBar.ShowToolTips = True
        Me.LogToolBar.Size = New System.Drawing.Size(592, 50)
        Me.LogToolBar.TabIndex = 8
        '
        'Separator1ToolBarButton
        '
        Me.Separator1ToolBarButton.Name = "Separator1ToolBarButton"
        Me.Separator1ToolBarButton.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'RetrieveToolBarButton
        '
        Me.RetrieveToolBarButton.Enabled = False
        Me.RetrieveToolBarButton.ImageIndex = 2
        Me.RetrieveToolBarButton.Name = "RetrieveToolBarButton"
        Me.RetrieveToolBarButton.Text = "Retrieve"
        '
        'Separator2ToolBarButton
        '
        Me.Separator2ToolBarButton.Name = "Separator2ToolBarButton"
        Me.Separator2ToolBarButton.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ExportToolBarButton
        '
        Me.ExportToolBarButton.Enabled = False
        Me.ExportToolBarButton.ImageIndex = 3
        Me.ExportToolBarButton.Name = "ExportToolBarButton"
        Me.ExportToolBarButton.Text = "Export"
        '
        'Separator3ToolBarButton
        '
        Me.Separator3ToolBarButton.Name = "Separator3ToolBarButton"
        Me.Separator3ToolBarButton.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'EraseToolBarButton
        '
        Me.EraseToolBarButton.Enabled = False
        Me.EraseToolBarButton.ImageIndex = 4
        Me.EraseToolBarButton.Name = "EraseToolBarButton"
        Me.EraseToolBarButton.Text = "Erase"
        '
        'Separator4ToolBarButton
        '
        Me.Separator4ToolBarButton.Name = "Separator4ToolBarButton"
        Me.Separator4ToolBarButton.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'MapToolBarButton
        '
        Me.MapToolBarButton.DropDownMenu = Me.MapSmallContextMenu
        Me.MapToolBarButton.ImageIndex = 5
        Me.MapToolBarButton.Name = "MapToolBarButton"
        Me.MapToolBarButton.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.MapToolBarButton.Text = "Map"
        '
        'MapSmallContextMenu
        '
        Me.MapSmallContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MapSmallGoogleEarthMenuItem})
        '
        'MapSmallGoogleEarthMenuItem
        '
        Me.MapSmallGoogleEarthMenuItem.Enabled = False
        Me.MapSmallGoogleEarthMenuItem.Index = 0
        Me.MapSmallGoogleEarthMenuItem.Text = "View in Google Earth"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.DMDClearButton)
        Me.Panel1.Controls.Add(Me.DMDBrowseButton)
        Me.Panel1.Controls.Add(Me.DMDTextBox)
        Me.Panel1.Controls.Add(Me.LogToolBar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(592, 48)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContextHelpProvider.SetHelpKeyword(Me.Label2, "WordDocuments/messagedesignerfile.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(360, 5)
        Me.Label2.Name = "Label2"
        Me.ContextHelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Message Designer File:"
        '
        'DMDClearButton
        '
        Me.DMDClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DMDClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextHelpProvider.SetHelpKeyword(Me.DMDClearButton, "WordDocuments/messagedesignerfile.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.DMDClearButton, System.Windows.Forms.HelpNavigator.Topic)
        Me.DMDClearButton.ImageIndex = 0
        Me.DMDClearButton.ImageList = Me.IconImageList
        Me.DMDClearButton.Location = New System.Drawing.Point(560, 21)
        Me.DMDClearButton.Name = "DMDClearButton"
        Me.ContextHelpProvider.SetShowHelp(Me.DMDClearButton, True)
        Me.DMDClearButton.Size = New System.Drawing.Size(22, 22)
        Me.DMDClearButton.TabIndex = 3
        '
        'DMDBrowseButton
        '
        Me.DMDBrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContextHelpProvider.SetHelpKeyword(Me.DMDBrowseButton, "WordDocuments/messagedesignerfile.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.DMDBrowseButton, System.Windows.Forms.HelpNavigator.Topic)
        Me.DMDBrowseButton.ImageIndex = 1
        Me.DMDBrowseButton.ImageList = Me.IconImageList
        Me.DMDBrowseButton.Location = New System.Drawing.Point(528, 21)
        Me.DMDBrowseButton.Name = "DMDBrowseButton"
        Me.ContextHelpProvider.SetShowHelp(Me.DMDBrowseButton, True)
        Me.DMDBrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.DMDBrowseButton.TabIndex = 2
        '
        'DMDTextBox
        '
        Me.DMDTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContextHelpProvider.SetHelpKeyword(Me.DMDTextBox, "WordDocuments/messagedesignerfile.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me.DMDTextBox, System.Windows.Forms.HelpNavigator.Topic)
        Me.DMDTextBox.Location = New System.Drawing.Point(360, 21)
        Me.DMDTextBox.Name = "DMDTextBox"
        Me.DMDTextBox.ReadOnly = True
        Me.ContextHelpProvider.SetShowHelp(Me.DMDTextBox, True)
        Me.DMDTextBox.Size = New System.Drawing.Size(160, 20)
        Me.DMDTextBox.TabIndex = 1
        Me.DMDTextBox.TabStop = False
        '
        'SaveMapFileDialog
        '
        Me.SaveMapFileDialog.DefaultExt = "ptm"
        Me.SaveMapFileDialog.Filter = "MapPoint Maps (*.ptm)|*.ptm|All files (*.*)|*.*"
        '
        'ContextHelpProvider
        '
        Me.ContextHelpProvider.HelpNamespace = "Scope.chm"
        '
        'DataLogForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(592, 262)
        Me.Controls.Add(Me.LogDataGrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.HelpButton = True
        Me.ContextHelpProvider.SetHelpKeyword(Me, "WordDocuments/datalog.htm")
        Me.ContextHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(472, 160)
        Me.Name = "DataLogForm"
        Me.ContextHelpProvider.SetShowHelp(Me, True)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Data Log"
        CType(Me.LogDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
