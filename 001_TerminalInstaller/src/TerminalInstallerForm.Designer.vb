Partial Class TerminalInstallerForm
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

    Friend WithEvents PortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StatusPanel As System.Windows.Forms.Panel
    Friend WithEvents LogTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents VariantComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents InstallButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents SerialPortLabel As System.Windows.Forms.Label
    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents VariantLabel As System.Windows.Forms.Label
    Friend WithEvents StatusIconLabel As System.Windows.Forms.Label
    Friend WithEvents StatusTextLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents LogListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SmallImageList As System.Windows.Forms.ImageList
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents LogContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LogCopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogClearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LogSaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TestListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TotalToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ISNToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LargeImageList As System.Windows.Forms.ImageList
    Friend WithEvents TestContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TestPassedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestFailedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TestOutputTo1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestOutputTo0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TestIdleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogEmailMenuItem As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Required", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Optional", System.Windows.Forms.HorizontalAlignment.Left)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TerminalInstallerForm))
        Me.SerialPortLabel = New System.Windows.Forms.Label()
        Me.PortComboBox = New System.Windows.Forms.ComboBox()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.VariantLabel = New System.Windows.Forms.Label()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.VariantComboBox = New System.Windows.Forms.ComboBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.StatusIconLabel = New System.Windows.Forms.Label()
        Me.StatusPanel = New System.Windows.Forms.Panel()
        Me.StatusTextLabel = New System.Windows.Forms.Label()
        Me.LogTextBox = New System.Windows.Forms.RichTextBox()
        Me.LogContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LogEmailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogSaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogCopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogClearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.LogListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.SmallImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TestListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.TestContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TestToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ISNToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TestToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LargeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusIconPictureBox = New System.Windows.Forms.PictureBox()
        Me.InstallButton = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.TestIdleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestPassedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestFailedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestOutputTo1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestOutputTo0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusPanel.SuspendLayout()
        Me.LogContextMenu.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.TestContextMenuStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.StatusIconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SerialPortLabel
        '
        Me.SerialPortLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SerialPortLabel.Location = New System.Drawing.Point(7, 11)
        Me.SerialPortLabel.Name = "SerialPortLabel"
        Me.SerialPortLabel.Size = New System.Drawing.Size(77, 23)
        Me.SerialPortLabel.TabIndex = 0
        Me.SerialPortLabel.Text = "Serial Port:"
        Me.SerialPortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PortComboBox
        '
        Me.PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortComboBox.Location = New System.Drawing.Point(92, 12)
        Me.PortComboBox.Name = "PortComboBox"
        Me.PortComboBox.Size = New System.Drawing.Size(64, 21)
        Me.PortComboBox.TabIndex = 1
        '
        'ProductLabel
        '
        Me.ProductLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ProductLabel.Location = New System.Drawing.Point(7, 39)
        Me.ProductLabel.Name = "ProductLabel"
        Me.ProductLabel.Size = New System.Drawing.Size(77, 23)
        Me.ProductLabel.TabIndex = 2
        Me.ProductLabel.Text = "Product:"
        Me.ProductLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VariantLabel
        '
        Me.VariantLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.VariantLabel.Location = New System.Drawing.Point(7, 67)
        Me.VariantLabel.Name = "VariantLabel"
        Me.VariantLabel.Size = New System.Drawing.Size(77, 23)
        Me.VariantLabel.TabIndex = 4
        Me.VariantLabel.Text = "Variant:"
        Me.VariantLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProductComboBox
        '
        Me.ProductComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductComboBox.Location = New System.Drawing.Point(92, 40)
        Me.ProductComboBox.Name = "ProductComboBox"
        Me.ProductComboBox.Size = New System.Drawing.Size(160, 21)
        Me.ProductComboBox.TabIndex = 3
        '
        'VariantComboBox
        '
        Me.VariantComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VariantComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VariantComboBox.Location = New System.Drawing.Point(92, 68)
        Me.VariantComboBox.Name = "VariantComboBox"
        Me.VariantComboBox.Size = New System.Drawing.Size(160, 21)
        Me.VariantComboBox.TabIndex = 5
        '
        'StatusLabel
        '
        Me.StatusLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StatusLabel.Location = New System.Drawing.Point(7, 108)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(77, 23)
        Me.StatusLabel.TabIndex = 6
        Me.StatusLabel.Text = "Status:"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusIconLabel
        '
        Me.StatusIconLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusIconLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StatusIconLabel.Location = New System.Drawing.Point(2, 2)
        Me.StatusIconLabel.Name = "StatusIconLabel"
        Me.StatusIconLabel.Size = New System.Drawing.Size(38, 38)
        Me.StatusIconLabel.TabIndex = 0
        Me.StatusIconLabel.Visible = False
        '
        'StatusPanel
        '
        Me.StatusPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusPanel.BackColor = System.Drawing.Color.White
        Me.StatusPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusPanel.Controls.Add(Me.StatusIconPictureBox)
        Me.StatusPanel.Controls.Add(Me.StatusTextLabel)
        Me.StatusPanel.Controls.Add(Me.StatusIconLabel)
        Me.StatusPanel.Location = New System.Drawing.Point(92, 96)
        Me.StatusPanel.Name = "StatusPanel"
        Me.StatusPanel.Size = New System.Drawing.Size(160, 46)
        Me.StatusPanel.TabIndex = 7
        '
        'StatusTextLabel
        '
        Me.StatusTextLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusTextLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.StatusTextLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StatusTextLabel.Location = New System.Drawing.Point(35, 0)
        Me.StatusTextLabel.Name = "StatusTextLabel"
        Me.StatusTextLabel.Size = New System.Drawing.Size(120, 42)
        Me.StatusTextLabel.TabIndex = 1
        Me.StatusTextLabel.Text = "Ready"
        Me.StatusTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LogTextBox
        '
        Me.LogTextBox.ContextMenuStrip = Me.LogContextMenu
        Me.LogTextBox.DetectUrls = False
        Me.LogTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogTextBox.Location = New System.Drawing.Point(3, 6)
        Me.LogTextBox.Name = "LogTextBox"
        Me.LogTextBox.ReadOnly = True
        Me.LogTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.LogTextBox.Size = New System.Drawing.Size(259, 440)
        Me.LogTextBox.TabIndex = 0
        Me.LogTextBox.Text = ""
        Me.LogTextBox.WordWrap = False
        '
        'LogContextMenu
        '
        Me.LogContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogEmailMenuItem, Me.LogSaveMenuItem, Me.LogCopyMenuItem, Me.LogClearMenuItem})
        Me.LogContextMenu.Name = "LogContextMenu"
        Me.LogContextMenu.Size = New System.Drawing.Size(156, 92)
        '
        'LogEmailMenuItem
        '
        Me.LogEmailMenuItem.MergeIndex = 0
        Me.LogEmailMenuItem.Name = "LogEmailMenuItem"
        Me.LogEmailMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.LogEmailMenuItem.Text = "Send as Email..."
        '
        'LogSaveMenuItem
        '
        Me.LogSaveMenuItem.MergeIndex = 1
        Me.LogSaveMenuItem.Name = "LogSaveMenuItem"
        Me.LogSaveMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.LogSaveMenuItem.Text = "Save As..."
        '
        'LogCopyMenuItem
        '
        Me.LogCopyMenuItem.MergeIndex = 2
        Me.LogCopyMenuItem.Name = "LogCopyMenuItem"
        Me.LogCopyMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.LogCopyMenuItem.Text = "Copy"
        '
        'LogClearMenuItem
        '
        Me.LogClearMenuItem.MergeIndex = 3
        Me.LogClearMenuItem.Name = "LogClearMenuItem"
        Me.LogClearMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.LogClearMenuItem.Text = "Clear"
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.SplitContainer1)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(621, 452)
        Me.MainPanel.TabIndex = 16
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1MinSize = 349
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.LogTextBox)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(621, 452)
        Me.SplitContainer1.SplitterDistance = 349
        Me.SplitContainer1.TabIndex = 18
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.PortComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.SerialPortLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ProductComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.VariantLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.VariantComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.StatusPanel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ProductLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.InstallButton)
        Me.SplitContainer2.Panel1.Controls.Add(Me.StopButton)
        Me.SplitContainer2.Panel1.Controls.Add(Me.StatusLabel)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(349, 452)
        Me.SplitContainer2.SplitterDistance = 146
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.LogListView)
        Me.SplitContainer3.Panel1.Padding = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.SplitContainer3.Panel1MinSize = 75
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.TestListView)
        Me.SplitContainer3.Panel2.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.SplitContainer3.Size = New System.Drawing.Size(349, 302)
        Me.SplitContainer3.SplitterDistance = 126
        Me.SplitContainer3.TabIndex = 0
        '
        'LogListView
        '
        Me.LogListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.LogListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LogListView.FullRowSelect = True
        Me.LogListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LogListView.Location = New System.Drawing.Point(6, 3)
        Me.LogListView.Name = "LogListView"
        Me.LogListView.Size = New System.Drawing.Size(337, 120)
        Me.LogListView.SmallImageList = Me.SmallImageList
        Me.LogListView.TabIndex = 0
        Me.LogListView.UseCompatibleStateImageBehavior = False
        Me.LogListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File"
        Me.ColumnHeader1.Width = 210
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "State"
        Me.ColumnHeader2.Width = 103
        '
        'SmallImageList
        '
        Me.SmallImageList.ImageStream = CType(resources.GetObject("SmallImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallImageList.Images.SetKeyName(0, "SIdle.png")
        Me.SmallImageList.Images.SetKeyName(1, "SComplete.png")
        Me.SmallImageList.Images.SetKeyName(2, "SWarn.png")
        Me.SmallImageList.Images.SetKeyName(3, "SFail.png")
        Me.SmallImageList.Images.SetKeyName(4, "SProgress01.png")
        Me.SmallImageList.Images.SetKeyName(5, "SProgress02.png")
        Me.SmallImageList.Images.SetKeyName(6, "SProgress03.png")
        Me.SmallImageList.Images.SetKeyName(7, "SProgress04.png")
        Me.SmallImageList.Images.SetKeyName(8, "SProgress05.png")
        Me.SmallImageList.Images.SetKeyName(9, "SProgress06.png")
        Me.SmallImageList.Images.SetKeyName(10, "SProgress07.png")
        Me.SmallImageList.Images.SetKeyName(11, "SProgress08.png")
        Me.SmallImageList.Images.SetKeyName(12, "SProgress09.png")
        Me.SmallImageList.Images.SetKeyName(13, "SProgress10.png")
        Me.SmallImageList.Images.SetKeyName(14, "SProgress11.png")
        Me.SmallImageList.Images.SetKeyName(15, "SProgress12.png")
        '
        'TestListView
        '
        Me.TestListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.TestListView.ContextMenuStrip = Me.TestContextMenuStrip
        Me.TestListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TestListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TestListView.FullRowSelect = True
        ListViewGroup1.Header = "Required"
        ListViewGroup1.Name = "Required"
        ListViewGroup2.Header = "Optional"
        ListViewGroup2.Name = "Optional"
        Me.TestListView.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.TestListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.TestListView.Location = New System.Drawing.Point(6, 3)
        Me.TestListView.Name = "TestListView"
        Me.TestListView.Size = New System.Drawing.Size(337, 163)
        Me.TestListView.SmallImageList = Me.SmallImageList
        Me.TestListView.TabIndex = 0
        Me.TestListView.UseCompatibleStateImageBehavior = False
        Me.TestListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Test"
        Me.ColumnHeader3.Width = 122
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "State"
        Me.ColumnHeader4.Width = 76
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Value"
        Me.ColumnHeader5.Width = 115
        '
        'TestContextMenuStrip
        '
        Me.TestContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestIdleToolStripMenuItem, Me.TestPassedToolStripMenuItem, Me.TestFailedToolStripMenuItem, Me.TestToolStripSeparator, Me.TestOutputTo1ToolStripMenuItem, Me.TestOutputTo0ToolStripMenuItem})
        Me.TestContextMenuStrip.Name = "LinesContextMenuStrip"
        Me.TestContextMenuStrip.Size = New System.Drawing.Size(155, 142)
        '
        'TestToolStripSeparator
        '
        Me.TestToolStripSeparator.Name = "TestToolStripSeparator"
        Me.TestToolStripSeparator.Size = New System.Drawing.Size(151, 6)
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Interval = 250
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "txt"
        Me.SaveFileDialog.Filter = "Text files|*.txt|All files|*.*"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ISNToolStripStatusLabel, Me.TotalToolStripStatusLabel, Me.TestToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 452)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(621, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ISNToolStripStatusLabel
        '
        Me.ISNToolStripStatusLabel.Name = "ISNToolStripStatusLabel"
        Me.ISNToolStripStatusLabel.Size = New System.Drawing.Size(115, 17)
        Me.ISNToolStripStatusLabel.Text = "ISN: DCC000XXXXXX"
        '
        'TotalToolStripStatusLabel
        '
        Me.TotalToolStripStatusLabel.Name = "TotalToolStripStatusLabel"
        Me.TotalToolStripStatusLabel.Size = New System.Drawing.Size(67, 17)
        Me.TotalToolStripStatusLabel.Text = "Total: 00:00"
        '
        'TestToolStripStatusLabel
        '
        Me.TestToolStripStatusLabel.Name = "TestToolStripStatusLabel"
        Me.TestToolStripStatusLabel.Size = New System.Drawing.Size(100, 17)
        Me.TestToolStripStatusLabel.Text = "Test: 00:00 / 00:00"
        '
        'LargeImageList
        '
        Me.LargeImageList.ImageStream = CType(resources.GetObject("LargeImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LargeImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.LargeImageList.Images.SetKeyName(0, "LIdle.png")
        Me.LargeImageList.Images.SetKeyName(1, "LComplete.png")
        Me.LargeImageList.Images.SetKeyName(2, "LWarn.png")
        Me.LargeImageList.Images.SetKeyName(3, "LFail.png")
        Me.LargeImageList.Images.SetKeyName(4, "LProgress01.png")
        Me.LargeImageList.Images.SetKeyName(5, "LProgress02.png")
        Me.LargeImageList.Images.SetKeyName(6, "LProgress03.png")
        Me.LargeImageList.Images.SetKeyName(7, "LProgress04.png")
        Me.LargeImageList.Images.SetKeyName(8, "LProgress05.png")
        Me.LargeImageList.Images.SetKeyName(9, "LProgress06.png")
        Me.LargeImageList.Images.SetKeyName(10, "LProgress07.png")
        Me.LargeImageList.Images.SetKeyName(11, "LProgress08.png")
        Me.LargeImageList.Images.SetKeyName(12, "LProgress09.png")
        Me.LargeImageList.Images.SetKeyName(13, "LProgress10.png")
        Me.LargeImageList.Images.SetKeyName(14, "LProgress11.png")
        Me.LargeImageList.Images.SetKeyName(15, "LProgress12.png")
        '
        'StatusIconPictureBox
        '
        Me.StatusIconPictureBox.Location = New System.Drawing.Point(5, 5)
        Me.StatusIconPictureBox.Name = "StatusIconPictureBox"
        Me.StatusIconPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.StatusIconPictureBox.TabIndex = 13
        Me.StatusIconPictureBox.TabStop = False
        '
        'InstallButton
        '
        Me.InstallButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InstallButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.InstallButton.Image = CType(resources.GetObject("InstallButton.Image"), System.Drawing.Image)
        Me.InstallButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InstallButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InstallButton.Location = New System.Drawing.Point(264, 5)
        Me.InstallButton.Name = "InstallButton"
        Me.InstallButton.Size = New System.Drawing.Size(80, 78)
        Me.InstallButton.TabIndex = 8
        Me.InstallButton.Text = "Install"
        Me.InstallButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'StopButton
        '
        Me.StopButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StopButton.Enabled = False
        Me.StopButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopButton.Image = CType(resources.GetObject("StopButton.Image"), System.Drawing.Image)
        Me.StopButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.StopButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StopButton.Location = New System.Drawing.Point(264, 87)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(80, 55)
        Me.StopButton.TabIndex = 9
        Me.StopButton.Text = "Cancel"
        Me.StopButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TestIdleToolStripMenuItem
        '
        Me.TestIdleToolStripMenuItem.Image = My.Resources.Resources.SIdle
        Me.TestIdleToolStripMenuItem.Name = "TestIdleToolStripMenuItem"
        Me.TestIdleToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TestIdleToolStripMenuItem.Text = "Idle"
        '
        'TestPassedToolStripMenuItem
        '
        Me.TestPassedToolStripMenuItem.Image = My.Resources.Resources.SComplete
        Me.TestPassedToolStripMenuItem.Name = "TestPassedToolStripMenuItem"
        Me.TestPassedToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TestPassedToolStripMenuItem.Text = "Pass"
        '
        'TestFailedToolStripMenuItem
        '
        Me.TestFailedToolStripMenuItem.Image = My.Resources.Resources.SWarn
        Me.TestFailedToolStripMenuItem.Name = "TestFailedToolStripMenuItem"
        Me.TestFailedToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TestFailedToolStripMenuItem.Text = "Fail"
        '
        'TestOutputTo1ToolStripMenuItem
        '
        Me.TestOutputTo1ToolStripMenuItem.Image = My.Resources.Resources.Up
        Me.TestOutputTo1ToolStripMenuItem.Name = "TestOutputTo1ToolStripMenuItem"
        Me.TestOutputTo1ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TestOutputTo1ToolStripMenuItem.Text = "Set Output to 1"
        '
        'TestOutputTo0ToolStripMenuItem
        '
        Me.TestOutputTo0ToolStripMenuItem.Image = My.Resources.Resources.Down
        Me.TestOutputTo0ToolStripMenuItem.Name = "TestOutputTo0ToolStripMenuItem"
        Me.TestOutputTo0ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TestOutputTo0ToolStripMenuItem.Text = "Set Output to 0"
        '
        'TerminalInstallerForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(621, 474)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(366, 205)
        Me.Name = "TerminalInstallerForm"
        Me.Text = "Terminal Installer"
        Me.StatusPanel.ResumeLayout(False)
        Me.LogContextMenu.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.TestContextMenuStrip.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.StatusIconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
