Partial Public Class SendMessageForm
    Inherits System.Windows.Forms.Form

    '''<summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim LogerrqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogerrstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SendMessageForm))
        Me.GetextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TerminalStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetstatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationExtendedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetextprmsavToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DfltextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.APIPortUnitControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReacquireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActionNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpmodeNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScheduleNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PowermodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FlashDiskBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfileopenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfilecloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfilerdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfilewrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfilerdatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfilewratToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfileeraseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfilestatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfilectrlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FdfileseekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdvancedTerminalConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PollmsgdescToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Getpolldescpoll203fToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetmodcfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetmodcfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetgeocfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetgeocfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetgeoinitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetgeoinitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddlogdataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LognextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LognextblockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogpollqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogpollstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogstatqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogstatstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoginfoqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoginfostatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Getprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Setprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Setprmsav1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Dfltprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Readprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Saveprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XsumprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XsumrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendmsgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.APIPortBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RdportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WrportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OtherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label10 = New System.Windows.Forms.Label
        Me.DeferTimeDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.DeferDateDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.IntervalNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.RepeatNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.RepeatCheckBox = New System.Windows.Forms.CheckBox
        Me.PriorityComboBox = New System.Windows.Forms.ComboBox
        Me.RegionComboBox = New System.Windows.Forms.ComboBox
        Me.SendTabControl = New System.Windows.Forms.TabControl
        Me.PollTabPage = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PollImmediateCheckBox = New System.Windows.Forms.CheckBox
        Me.PollUpdateCheckBox = New System.Windows.Forms.CheckBox
        Me.PollAckCheckBox = New System.Windows.Forms.CheckBox
        Me.PollAlarmCheckBox = New System.Windows.Forms.CheckBox
        Me.SendPollButton = New System.Windows.Forms.Button
        Me.PollComboBox = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.UserTabPage = New System.Windows.Forms.TabPage
        Me.UserSizeLabel = New System.Windows.Forms.Label
        Me.UserTabControl = New System.Windows.Forms.TabControl
        Me.UserAsciiTabPage = New System.Windows.Forms.TabPage
        Me.UserAsciiTextBox = New System.Windows.Forms.TextBox
        Me.UserHexTabPage = New System.Windows.Forms.TabPage
        Me.UserHexTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.UserCommandComboBox = New System.Windows.Forms.ComboBox
        Me.UserCategoryComboBox = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.UserSendButton = New System.Windows.Forms.Button
        Me.TerminalTabPage = New System.Windows.Forms.TabPage
        Me.TerminalSizeLabel = New System.Windows.Forms.Label
        Me.TerminalTabControl = New System.Windows.Forms.TabControl
        Me.TerminalCommandTabPage = New System.Windows.Forms.TabPage
        Me.TerminalCommandTextBox = New System.Windows.Forms.TextBox
        Me.TerminalToolStrip = New System.Windows.Forms.ToolStrip
        Me.TerminalImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TerminalAddToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.TerminalContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TerminalClearToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TerminalCheckToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.TerminalHexTabPage = New System.Windows.Forms.TabPage
        Me.TerminalPayloadTextBox = New System.Windows.Forms.TextBox
        Me.TerminalSendButton = New System.Windows.Forms.Button
        Me.SpikeTabPage = New System.Windows.Forms.TabPage
        Me.SpikeCannedListBox = New System.Windows.Forms.ListBox
        Me.SpikeSendButton = New System.Windows.Forms.Button
        Me.TerminalAckCheckBox = New System.Windows.Forms.CheckBox
        Me.DeferCheckBox = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PriorityCheckBox = New System.Windows.Forms.CheckBox
        Me.RegionCheckBox = New System.Windows.Forms.CheckBox
        Me.TerminalTextBox = New System.Windows.Forms.TextBox
        Me.TransportCheckBox = New System.Windows.Forms.CheckBox
        Me.TransportComboBox = New System.Windows.Forms.ComboBox
        Me.SyncCheckBox = New System.Windows.Forms.CheckBox
        Me.SyncComboBox = New System.Windows.Forms.ComboBox
        Me.AccesslevelpasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LifetimeNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.LifetimeCheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        LogerrqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        LogerrstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.IntervalNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepeatNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SendTabControl.SuspendLayout()
        Me.PollTabPage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.UserTabPage.SuspendLayout()
        Me.UserTabControl.SuspendLayout()
        Me.UserAsciiTabPage.SuspendLayout()
        Me.UserHexTabPage.SuspendLayout()
        Me.TerminalTabPage.SuspendLayout()
        Me.TerminalTabControl.SuspendLayout()
        Me.TerminalCommandTabPage.SuspendLayout()
        Me.TerminalToolStrip.SuspendLayout()
        Me.TerminalContextMenuStrip.SuspendLayout()
        Me.TerminalHexTabPage.SuspendLayout()
        Me.SpikeTabPage.SuspendLayout()
        CType(Me.LifetimeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LogerrqueryToolStripMenuItem
        '
        LogerrqueryToolStripMenuItem.Name = "LogerrqueryToolStripMenuItem"
        LogerrqueryToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        LogerrqueryToolStripMenuItem.Text = "logerrquery <ID> <attribute> <start> <interval> <skip> <limit> <mask>"
        '
        'LogerrstatusToolStripMenuItem
        '
        LogerrstatusToolStripMenuItem.Name = "LogerrstatusToolStripMenuItem"
        LogerrstatusToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        LogerrstatusToolStripMenuItem.Text = "logerrstatus"
        '
        'GetextprmToolStripMenuItem
        '
        Me.GetextprmToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.GetextprmToolStripMenuItem.Name = "GetextprmToolStripMenuItem"
        Me.GetextprmToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.GetextprmToolStripMenuItem.Text = "getextprm <parameter>"
        Me.GetextprmToolStripMenuItem.ToolTipText = "Get configuration parameter value from RAM"
        '
        'SetextprmToolStripMenuItem
        '
        Me.SetextprmToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SetextprmToolStripMenuItem.Name = "SetextprmToolStripMenuItem"
        Me.SetextprmToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.SetextprmToolStripMenuItem.Text = "setextprm <parameter> <value>"
        Me.SetextprmToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM"
        '
        'TerminalStatusToolStripMenuItem
        '
        Me.TerminalStatusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetstatToolStripMenuItem})
        Me.TerminalStatusToolStripMenuItem.Name = "TerminalStatusToolStripMenuItem"
        Me.TerminalStatusToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.TerminalStatusToolStripMenuItem.Text = "Configuration (Status)"
        '
        'GetstatToolStripMenuItem
        '
        Me.GetstatToolStripMenuItem.Name = "GetstatToolStripMenuItem"
        Me.GetstatToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.GetstatToolStripMenuItem.Text = "getstat <status 0-3f>"
        Me.GetstatToolStripMenuItem.ToolTipText = "Solicit status report"
        '
        'ConfigurationExtendedToolStripMenuItem
        '
        Me.ConfigurationExtendedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetextprmToolStripMenuItem, Me.SetextprmToolStripMenuItem, Me.SetextprmsavToolStripMenuItem, Me.DfltextprmToolStripMenuItem, Me.ReadextprmToolStripMenuItem, Me.SaveextprmToolStripMenuItem})
        Me.ConfigurationExtendedToolStripMenuItem.Name = "ConfigurationExtendedToolStripMenuItem"
        Me.ConfigurationExtendedToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ConfigurationExtendedToolStripMenuItem.Text = "Configuration (Extended)"
        '
        'SetextprmsavToolStripMenuItem
        '
        Me.SetextprmsavToolStripMenuItem.Name = "SetextprmsavToolStripMenuItem"
        Me.SetextprmsavToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.SetextprmsavToolStripMenuItem.Text = "setextprmsav <parameter> <value>"
        Me.SetextprmsavToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM and move parameters (RAM->Flash)"
        '
        'DfltextprmToolStripMenuItem
        '
        Me.DfltextprmToolStripMenuItem.Name = "DfltextprmToolStripMenuItem"
        Me.DfltextprmToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.DfltextprmToolStripMenuItem.Text = "dfltextprm <map> <parameter>"
        Me.DfltextprmToolStripMenuItem.ToolTipText = "Move configuration parameters (ROM->RAM)"
        '
        'ReadextprmToolStripMenuItem
        '
        Me.ReadextprmToolStripMenuItem.Name = "ReadextprmToolStripMenuItem"
        Me.ReadextprmToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.ReadextprmToolStripMenuItem.Text = "readextprm <map> <parameter>"
        Me.ReadextprmToolStripMenuItem.ToolTipText = "Move configuration parameters (Flash->RAM)"
        '
        'SaveextprmToolStripMenuItem
        '
        Me.SaveextprmToolStripMenuItem.Name = "SaveextprmToolStripMenuItem"
        Me.SaveextprmToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.SaveextprmToolStripMenuItem.Text = "saveextprm <map> <parameter>"
        Me.SaveextprmToolStripMenuItem.ToolTipText = "Move configuration parameters (RAM->Flash)"
        '
        'APIPortUnitControlToolStripMenuItem
        '
        Me.APIPortUnitControlToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestartToolStripMenuItem, Me.ReacquireToolStripMenuItem, Me.ActionNumberToolStripMenuItem, Me.OpmodeNumberToolStripMenuItem, Me.ScheduleNumberToolStripMenuItem, Me.PowermodeToolStripMenuItem})
        Me.APIPortUnitControlToolStripMenuItem.Name = "APIPortUnitControlToolStripMenuItem"
        Me.APIPortUnitControlToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.APIPortUnitControlToolStripMenuItem.Text = "API Port (Unit Control)"
        '
        'RestartToolStripMenuItem
        '
        Me.RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        Me.RestartToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.RestartToolStripMenuItem.Text = "restart"
        '
        'ReacquireToolStripMenuItem
        '
        Me.ReacquireToolStripMenuItem.Name = "ReacquireToolStripMenuItem"
        Me.ReacquireToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ReacquireToolStripMenuItem.Text = "reacquire"
        '
        'ActionNumberToolStripMenuItem
        '
        Me.ActionNumberToolStripMenuItem.Name = "ActionNumberToolStripMenuItem"
        Me.ActionNumberToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ActionNumberToolStripMenuItem.Text = "action <0-127 (decimal)>"
        '
        'OpmodeNumberToolStripMenuItem
        '
        Me.OpmodeNumberToolStripMenuItem.Name = "OpmodeNumberToolStripMenuItem"
        Me.OpmodeNumberToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpmodeNumberToolStripMenuItem.Text = "opmode <0-3>"
        '
        'ScheduleNumberToolStripMenuItem
        '
        Me.ScheduleNumberToolStripMenuItem.Name = "ScheduleNumberToolStripMenuItem"
        Me.ScheduleNumberToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ScheduleNumberToolStripMenuItem.Text = "schedule <0-7>"
        '
        'PowermodeToolStripMenuItem
        '
        Me.PowermodeToolStripMenuItem.Name = "PowermodeToolStripMenuItem"
        Me.PowermodeToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PowermodeToolStripMenuItem.Text = "powermode <0-3>"
        '
        'FlashDiskBasicToolStripMenuItem
        '
        Me.FlashDiskBasicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FdfileopenToolStripMenuItem, Me.FdfilecloseToolStripMenuItem, Me.FdfilerdToolStripMenuItem, Me.FdfilewrToolStripMenuItem, Me.FdfilerdatToolStripMenuItem, Me.FdfilewratToolStripMenuItem, Me.FdfileeraseToolStripMenuItem, Me.FdfilestatToolStripMenuItem, Me.FdfilectrlToolStripMenuItem, Me.FdfileseekToolStripMenuItem})
        Me.FlashDiskBasicToolStripMenuItem.Name = "FlashDiskBasicToolStripMenuItem"
        Me.FlashDiskBasicToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.FlashDiskBasicToolStripMenuItem.Text = "Flash Disk (Basic)"
        '
        'FdfileopenToolStripMenuItem
        '
        Me.FdfileopenToolStripMenuItem.Name = "FdfileopenToolStripMenuItem"
        Me.FdfileopenToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfileopenToolStripMenuItem.Text = "fdfileopen <file 0-f> <rd | wr>"
        '
        'FdfilecloseToolStripMenuItem
        '
        Me.FdfilecloseToolStripMenuItem.Name = "FdfilecloseToolStripMenuItem"
        Me.FdfilecloseToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfilecloseToolStripMenuItem.Text = "fdfileclose <file 0-f>"
        '
        'FdfilerdToolStripMenuItem
        '
        Me.FdfilerdToolStripMenuItem.Name = "FdfilerdToolStripMenuItem"
        Me.FdfilerdToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfilerdToolStripMenuItem.Text = "fdfilerd <file 0-f> <length>"
        '
        'FdfilewrToolStripMenuItem
        '
        Me.FdfilewrToolStripMenuItem.Name = "FdfilewrToolStripMenuItem"
        Me.FdfilewrToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfilewrToolStripMenuItem.Text = "fdfilewr <file 0-f> <data1 data2 ...>"
        '
        'FdfilerdatToolStripMenuItem
        '
        Me.FdfilerdatToolStripMenuItem.Name = "FdfilerdatToolStripMenuItem"
        Me.FdfilerdatToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfilerdatToolStripMenuItem.Text = "fdfilerdat <file 0-f> <offset> <length>"
        '
        'FdfilewratToolStripMenuItem
        '
        Me.FdfilewratToolStripMenuItem.Name = "FdfilewratToolStripMenuItem"
        Me.FdfilewratToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfilewratToolStripMenuItem.Text = "fdfilewrat <file 0-f> <offset> <data1 data2 ...>"
        '
        'FdfileeraseToolStripMenuItem
        '
        Me.FdfileeraseToolStripMenuItem.Name = "FdfileeraseToolStripMenuItem"
        Me.FdfileeraseToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfileeraseToolStripMenuItem.Text = "fdfileerase <file 0-f>"
        '
        'FdfilestatToolStripMenuItem
        '
        Me.FdfilestatToolStripMenuItem.Name = "FdfilestatToolStripMenuItem"
        Me.FdfilestatToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfilestatToolStripMenuItem.Text = "fdfilestat <all | file 0-f>"
        '
        'FdfilectrlToolStripMenuItem
        '
        Me.FdfilectrlToolStripMenuItem.Name = "FdfilectrlToolStripMenuItem"
        Me.FdfilectrlToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfilectrlToolStripMenuItem.Text = "fdfilectrl <file 0-f> <""new""|""del""|""en""|""dis""|""set""|""get""> <""wracs""|" & _
            """rdacs""|""wrao""|""rdao""|""cksm""|""size""|""ver""|""lock"">"
        '
        'FdfileseekToolStripMenuItem
        '
        Me.FdfileseekToolStripMenuItem.Name = "FdfileseekToolStripMenuItem"
        Me.FdfileseekToolStripMenuItem.Size = New System.Drawing.Size(637, 22)
        Me.FdfileseekToolStripMenuItem.Text = "fdfileseek <file 0-f> <offset>"
        '
        'AdvancedTerminalConfigurationToolStripMenuItem
        '
        Me.AdvancedTerminalConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PollmsgdescToolStripMenuItem, Me.Getpolldescpoll203fToolStripMenuItem, Me.SetmodcfgToolStripMenuItem, Me.GetmodcfgToolStripMenuItem, Me.SetgeocfgToolStripMenuItem, Me.GetgeocfgToolStripMenuItem, Me.SetgeoinitToolStripMenuItem, Me.GetgeoinitToolStripMenuItem})
        Me.AdvancedTerminalConfigurationToolStripMenuItem.Name = "AdvancedTerminalConfigurationToolStripMenuItem"
        Me.AdvancedTerminalConfigurationToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AdvancedTerminalConfigurationToolStripMenuItem.Text = "Configuration (Advanced)"
        '
        'PollmsgdescToolStripMenuItem
        '
        Me.PollmsgdescToolStripMenuItem.Name = "PollmsgdescToolStripMenuItem"
        Me.PollmsgdescToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.PollmsgdescToolStripMenuItem.Text = "setpolldesc <poll 20-3f> <revision> <fields> <data1 data2 ...>"
        '
        'Getpolldescpoll203fToolStripMenuItem
        '
        Me.Getpolldescpoll203fToolStripMenuItem.Name = "Getpolldescpoll203fToolStripMenuItem"
        Me.Getpolldescpoll203fToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.Getpolldescpoll203fToolStripMenuItem.Text = "getpolldesc <poll 20-3f>"
        '
        'SetmodcfgToolStripMenuItem
        '
        Me.SetmodcfgToolStripMenuItem.Name = "SetmodcfgToolStripMenuItem"
        Me.SetmodcfgToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.SetmodcfgToolStripMenuItem.Text = "setmodcfg <port> <""dis""|""rd""|""wr""|""1wr""> <device> <function> <register> <c" & _
            "ount>"
        '
        'GetmodcfgToolStripMenuItem
        '
        Me.GetmodcfgToolStripMenuItem.Name = "GetmodcfgToolStripMenuItem"
        Me.GetmodcfgToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.GetmodcfgToolStripMenuItem.Text = "getmodcfg <port>"
        '
        'SetgeocfgToolStripMenuItem
        '
        Me.SetgeocfgToolStripMenuItem.Name = "SetgeocfgToolStripMenuItem"
        Me.SetgeocfgToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.SetgeocfgToolStripMenuItem.Text = "setgeocfg <fence> <state> <type> <data1 data2 ...>"
        '
        'GetgeocfgToolStripMenuItem
        '
        Me.GetgeocfgToolStripMenuItem.Name = "GetgeocfgToolStripMenuItem"
        Me.GetgeocfgToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.GetgeocfgToolStripMenuItem.Text = "getgeocfg <fence>"
        '
        'SetgeoinitToolStripMenuItem
        '
        Me.SetgeoinitToolStripMenuItem.Name = "SetgeoinitToolStripMenuItem"
        Me.SetgeoinitToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.SetgeoinitToolStripMenuItem.Text = "setgeoinit <user version> <max fences> <max vertices>"
        '
        'GetgeoinitToolStripMenuItem
        '
        Me.GetgeoinitToolStripMenuItem.Name = "GetgeoinitToolStripMenuItem"
        Me.GetgeoinitToolStripMenuItem.Size = New System.Drawing.Size(500, 22)
        Me.GetgeoinitToolStripMenuItem.Text = "getgeoinit"
        '
        'DataLogToolStripMenuItem
        '
        Me.DataLogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddlogdataToolStripMenuItem, Me.LogqueryToolStripMenuItem, Me.LognextToolStripMenuItem, Me.LognextblockToolStripMenuItem, Me.LogpollqueryToolStripMenuItem, Me.LogpollstatusToolStripMenuItem, Me.LogstatqueryToolStripMenuItem, Me.LogstatstatusToolStripMenuItem, LogerrqueryToolStripMenuItem, LogerrstatusToolStripMenuItem, Me.LoginfoqueryToolStripMenuItem, Me.LoginfostatusToolStripMenuItem})
        Me.DataLogToolStripMenuItem.Name = "DataLogToolStripMenuItem"
        Me.DataLogToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.DataLogToolStripMenuItem.Text = "Data Log"
        '
        'AddlogdataToolStripMenuItem
        '
        Me.AddlogdataToolStripMenuItem.Name = "AddlogdataToolStripMenuItem"
        Me.AddlogdataToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.AddlogdataToolStripMenuItem.Text = "addlog <data1 data2 ...>"
        '
        'LogqueryToolStripMenuItem
        '
        Me.LogqueryToolStripMenuItem.Name = "LogqueryToolStripMenuItem"
        Me.LogqueryToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LogqueryToolStripMenuItem.Text = "logquery <attribute> <value> <mask>"
        '
        'LognextToolStripMenuItem
        '
        Me.LognextToolStripMenuItem.Name = "LognextToolStripMenuItem"
        Me.LognextToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LognextToolStripMenuItem.Text = "lognext"
        '
        'LognextblockToolStripMenuItem
        '
        Me.LognextblockToolStripMenuItem.Name = "LognextblockToolStripMenuItem"
        Me.LognextblockToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LognextblockToolStripMenuItem.Text = "lognextblock"
        '
        'LogpollqueryToolStripMenuItem
        '
        Me.LogpollqueryToolStripMenuItem.Name = "LogpollqueryToolStripMenuItem"
        Me.LogpollqueryToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LogpollqueryToolStripMenuItem.Text = "logpollquery <ID> <attribute> <start> <interval> <skip> <limit> <mask>"
        '
        'LogpollstatusToolStripMenuItem
        '
        Me.LogpollstatusToolStripMenuItem.Name = "LogpollstatusToolStripMenuItem"
        Me.LogpollstatusToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LogpollstatusToolStripMenuItem.Text = "logpollstatus"
        '
        'LogstatqueryToolStripMenuItem
        '
        Me.LogstatqueryToolStripMenuItem.Name = "LogstatqueryToolStripMenuItem"
        Me.LogstatqueryToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LogstatqueryToolStripMenuItem.Text = "logstatquery <ID> <attribute> <start> <interval> <skip> <limit> <mask>"
        '
        'LogstatstatusToolStripMenuItem
        '
        Me.LogstatstatusToolStripMenuItem.Name = "LogstatstatusToolStripMenuItem"
        Me.LogstatstatusToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LogstatstatusToolStripMenuItem.Text = "logstatstatus"
        '
        'LoginfoqueryToolStripMenuItem
        '
        Me.LoginfoqueryToolStripMenuItem.Name = "LoginfoqueryToolStripMenuItem"
        Me.LoginfoqueryToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LoginfoqueryToolStripMenuItem.Text = "loginfoquery <ID> <attribute> <start> <interval> <skip> <limit> <mask> <pollmask>"
        '
        'LoginfostatusToolStripMenuItem
        '
        Me.LoginfostatusToolStripMenuItem.Name = "LoginfostatusToolStripMenuItem"
        Me.LoginfostatusToolStripMenuItem.Size = New System.Drawing.Size(509, 22)
        Me.LoginfostatusToolStripMenuItem.Text = "loginfostatus"
        '
        'ConfigurationBasicToolStripMenuItem
        '
        Me.ConfigurationBasicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccessToolStripMenuItem, Me.Getprm1ToolStripMenuItem, Me.Setprm1ToolStripMenuItem, Me.Setprmsav1ToolStripMenuItem, Me.Dfltprm1ToolStripMenuItem, Me.Readprm1ToolStripMenuItem, Me.Saveprm1ToolStripMenuItem, Me.XsumprmToolStripMenuItem, Me.XsumrangeToolStripMenuItem})
        Me.ConfigurationBasicToolStripMenuItem.Name = "ConfigurationBasicToolStripMenuItem"
        Me.ConfigurationBasicToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ConfigurationBasicToolStripMenuItem.Text = "Configuration (Basic)"
        '
        'AccessToolStripMenuItem
        '
        Me.AccessToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AccessToolStripMenuItem.Name = "AccessToolStripMenuItem"
        Me.AccessToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.AccessToolStripMenuItem.Text = "access <level> <password>"
        Me.AccessToolStripMenuItem.ToolTipText = "Set access level"
        '
        'Getprm1ToolStripMenuItem
        '
        Me.Getprm1ToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Getprm1ToolStripMenuItem.Name = "Getprm1ToolStripMenuItem"
        Me.Getprm1ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.Getprm1ToolStripMenuItem.Text = "getprm <parameter>"
        Me.Getprm1ToolStripMenuItem.ToolTipText = "Get configuration parameter value from RAM"
        '
        'Setprm1ToolStripMenuItem
        '
        Me.Setprm1ToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Setprm1ToolStripMenuItem.Name = "Setprm1ToolStripMenuItem"
        Me.Setprm1ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.Setprm1ToolStripMenuItem.Text = "setprm <parameter> <value>"
        Me.Setprm1ToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM"
        '
        'Setprmsav1ToolStripMenuItem
        '
        Me.Setprmsav1ToolStripMenuItem.Name = "Setprmsav1ToolStripMenuItem"
        Me.Setprmsav1ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.Setprmsav1ToolStripMenuItem.Text = "setprmsav <parameter> <value>"
        Me.Setprmsav1ToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM and move parameters (RAM->Flash)"
        '
        'Dfltprm1ToolStripMenuItem
        '
        Me.Dfltprm1ToolStripMenuItem.Name = "Dfltprm1ToolStripMenuItem"
        Me.Dfltprm1ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.Dfltprm1ToolStripMenuItem.Text = "dfltprm <map> <parameter>"
        Me.Dfltprm1ToolStripMenuItem.ToolTipText = "Move configuration parameters (ROM->RAM)"
        '
        'Readprm1ToolStripMenuItem
        '
        Me.Readprm1ToolStripMenuItem.Name = "Readprm1ToolStripMenuItem"
        Me.Readprm1ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.Readprm1ToolStripMenuItem.Text = "readprm <map> <parameter>"
        Me.Readprm1ToolStripMenuItem.ToolTipText = "Move configuration parameters (Flash->RAM)"
        '
        'Saveprm1ToolStripMenuItem
        '
        Me.Saveprm1ToolStripMenuItem.Name = "Saveprm1ToolStripMenuItem"
        Me.Saveprm1ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.Saveprm1ToolStripMenuItem.Text = "saveprm <map> <parameter>"
        Me.Saveprm1ToolStripMenuItem.ToolTipText = "Move configuration parameters (RAM->Flash)"
        '
        'XsumprmToolStripMenuItem
        '
        Me.XsumprmToolStripMenuItem.Name = "XsumprmToolStripMenuItem"
        Me.XsumprmToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.XsumprmToolStripMenuItem.Text = "xsumprm <map> <location>"
        Me.XsumprmToolStripMenuItem.ToolTipText = "Calculate configuration parameter checksum"
        '
        'XsumrangeToolStripMenuItem
        '
        Me.XsumrangeToolStripMenuItem.Name = "XsumrangeToolStripMenuItem"
        Me.XsumrangeToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.XsumrangeToolStripMenuItem.Text = "xsumrange <map> <location> <start> <end>"
        Me.XsumrangeToolStripMenuItem.ToolTipText = "Calculate configuration parameter checksum over range"
        '
        'SendmsgToolStripMenuItem
        '
        Me.SendmsgToolStripMenuItem.Name = "SendmsgToolStripMenuItem"
        Me.SendmsgToolStripMenuItem.Size = New System.Drawing.Size(642, 22)
        Me.SendmsgToolStripMenuItem.Text = "sendmsg <""s""|""g""|""sg""> <""stat""|""cfg""|""umsg""|""port""|""swdl""|""iam""|""fd" & _
            "isk""|""advcfg""|""log""> <type> <data1 data2 ...>"
        '
        'APIPortBasicToolStripMenuItem
        '
        Me.APIPortBasicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RdportToolStripMenuItem, Me.WrportToolStripMenuItem})
        Me.APIPortBasicToolStripMenuItem.Name = "APIPortBasicToolStripMenuItem"
        Me.APIPortBasicToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.APIPortBasicToolStripMenuItem.Text = "API Port (Basic)"
        '
        'RdportToolStripMenuItem
        '
        Me.RdportToolStripMenuItem.Name = "RdportToolStripMenuItem"
        Me.RdportToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.RdportToolStripMenuItem.Text = "rdport <module> <port> <bits>"
        '
        'WrportToolStripMenuItem
        '
        Me.WrportToolStripMenuItem.Name = "WrportToolStripMenuItem"
        Me.WrportToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.WrportToolStripMenuItem.Text = "wrport <module> <port> <bits> <data1 data2 ...>"
        '
        'OtherToolStripMenuItem
        '
        Me.OtherToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendmsgToolStripMenuItem})
        Me.OtherToolStripMenuItem.Name = "OtherToolStripMenuItem"
        Me.OtherToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.OtherToolStripMenuItem.Text = "Other"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 18)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Terminal ID:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DeferTimeDateTimePicker
        '
        Me.DeferTimeDateTimePicker.CustomFormat = "HH:mm:ss"
        Me.DeferTimeDateTimePicker.Enabled = False
        Me.DeferTimeDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DeferTimeDateTimePicker.Location = New System.Drawing.Point(96, 145)
        Me.DeferTimeDateTimePicker.Name = "DeferTimeDateTimePicker"
        Me.DeferTimeDateTimePicker.ShowUpDown = True
        Me.DeferTimeDateTimePicker.Size = New System.Drawing.Size(112, 20)
        Me.DeferTimeDateTimePicker.TabIndex = 6
        '
        'DeferDateDateTimePicker
        '
        Me.DeferDateDateTimePicker.CustomFormat = "yyyy-MM-dd"
        Me.DeferDateDateTimePicker.Enabled = False
        Me.DeferDateDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DeferDateDateTimePicker.Location = New System.Drawing.Point(96, 121)
        Me.DeferDateDateTimePicker.Name = "DeferDateDateTimePicker"
        Me.DeferDateDateTimePicker.Size = New System.Drawing.Size(112, 20)
        Me.DeferDateDateTimePicker.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(144, 220)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "minutes"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(144, 196)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "times"
        '
        'IntervalNumericUpDown
        '
        Me.IntervalNumericUpDown.Enabled = False
        Me.IntervalNumericUpDown.Location = New System.Drawing.Point(96, 218)
        Me.IntervalNumericUpDown.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.IntervalNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntervalNumericUpDown.Name = "IntervalNumericUpDown"
        Me.IntervalNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.IntervalNumericUpDown.TabIndex = 15
        Me.IntervalNumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'RepeatNumericUpDown
        '
        Me.RepeatNumericUpDown.Enabled = False
        Me.RepeatNumericUpDown.Location = New System.Drawing.Point(96, 194)
        Me.RepeatNumericUpDown.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.RepeatNumericUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.RepeatNumericUpDown.Name = "RepeatNumericUpDown"
        Me.RepeatNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.RepeatNumericUpDown.TabIndex = 12
        Me.RepeatNumericUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'RepeatCheckBox
        '
        Me.RepeatCheckBox.AutoSize = True
        Me.RepeatCheckBox.Location = New System.Drawing.Point(16, 195)
        Me.RepeatCheckBox.Name = "RepeatCheckBox"
        Me.RepeatCheckBox.Size = New System.Drawing.Size(64, 17)
        Me.RepeatCheckBox.TabIndex = 11
        Me.RepeatCheckBox.Text = "Repeat:"
        '
        'PriorityComboBox
        '
        Me.PriorityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PriorityComboBox.Enabled = False
        Me.PriorityComboBox.Items.AddRange(New Object() {"Low", "Normal", "High"})
        Me.PriorityComboBox.Location = New System.Drawing.Point(96, 94)
        Me.PriorityComboBox.Name = "PriorityComboBox"
        Me.PriorityComboBox.Size = New System.Drawing.Size(112, 21)
        Me.PriorityComboBox.TabIndex = 10
        '
        'RegionComboBox
        '
        Me.RegionComboBox.Enabled = False
        Me.RegionComboBox.Items.AddRange(New Object() {"AORWGL", "AORWSC", "AOREGL", "IORGL", "PORGL", "PACCGL"})
        Me.RegionComboBox.Location = New System.Drawing.Point(96, 67)
        Me.RegionComboBox.Name = "RegionComboBox"
        Me.RegionComboBox.Size = New System.Drawing.Size(112, 21)
        Me.RegionComboBox.TabIndex = 1
        '
        'SendTabControl
        '
        Me.SendTabControl.Controls.Add(Me.PollTabPage)
        Me.SendTabControl.Controls.Add(Me.UserTabPage)
        Me.SendTabControl.Controls.Add(Me.TerminalTabPage)
        Me.SendTabControl.Controls.Add(Me.SpikeTabPage)
        Me.SendTabControl.Location = New System.Drawing.Point(224, 8)
        Me.SendTabControl.Name = "SendTabControl"
        Me.SendTabControl.SelectedIndex = 0
        Me.SendTabControl.Size = New System.Drawing.Size(208, 289)
        Me.SendTabControl.TabIndex = 16
        '
        'PollTabPage
        '
        Me.PollTabPage.Controls.Add(Me.GroupBox2)
        Me.PollTabPage.Controls.Add(Me.SendPollButton)
        Me.PollTabPage.Controls.Add(Me.PollComboBox)
        Me.PollTabPage.Controls.Add(Me.Label17)
        Me.PollTabPage.Location = New System.Drawing.Point(4, 22)
        Me.PollTabPage.Name = "PollTabPage"
        Me.PollTabPage.Size = New System.Drawing.Size(GPRSMAXSIZE, 263)
        Me.PollTabPage.TabIndex = 1
        Me.PollTabPage.Text = "Poll"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PollImmediateCheckBox)
        Me.GroupBox2.Controls.Add(Me.PollUpdateCheckBox)
        Me.GroupBox2.Controls.Add(Me.PollAckCheckBox)
        Me.GroupBox2.Controls.Add(Me.PollAlarmCheckBox)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(184, 136)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Satellite Poll Report Options"
        '
        'PollImmediateCheckBox
        '
        Me.PollImmediateCheckBox.Location = New System.Drawing.Point(8, 48)
        Me.PollImmediateCheckBox.Name = "PollImmediateCheckBox"
        Me.PollImmediateCheckBox.Size = New System.Drawing.Size(168, 18)
        Me.PollImmediateCheckBox.TabIndex = 4
        Me.PollImmediateCheckBox.Text = "Send immediately"
        '
        'PollUpdateCheckBox
        '
        Me.PollUpdateCheckBox.Location = New System.Drawing.Point(8, 96)
        Me.PollUpdateCheckBox.Name = "PollUpdateCheckBox"
        Me.PollUpdateCheckBox.Size = New System.Drawing.Size(168, 18)
        Me.PollUpdateCheckBox.TabIndex = 3
        Me.PollUpdateCheckBox.Text = "Update before transmit"
        '
        'PollAckCheckBox
        '
        Me.PollAckCheckBox.Location = New System.Drawing.Point(8, 72)
        Me.PollAckCheckBox.Name = "PollAckCheckBox"
        Me.PollAckCheckBox.Size = New System.Drawing.Size(168, 18)
        Me.PollAckCheckBox.TabIndex = 2
        Me.PollAckCheckBox.Text = "Request acknowledge"
        '
        'PollAlarmCheckBox
        '
        Me.PollAlarmCheckBox.Location = New System.Drawing.Point(8, 24)
        Me.PollAlarmCheckBox.Name = "PollAlarmCheckBox"
        Me.PollAlarmCheckBox.Size = New System.Drawing.Size(168, 18)
        Me.PollAlarmCheckBox.TabIndex = 1
        Me.PollAlarmCheckBox.Text = "Alarm message (triple burst)"
        '
        'SendPollButton
        '
        Me.SendPollButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SendPollButton.Location = New System.Drawing.Point(64, 232)
        Me.SendPollButton.Name = "SendPollButton"
        Me.SendPollButton.Size = New System.Drawing.Size(72, 24)
        Me.SendPollButton.TabIndex = 5
        Me.SendPollButton.Text = "Send"
        '
        'PollComboBox
        '
        Me.PollComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PollComboBox.Location = New System.Drawing.Point(48, 16)
        Me.PollComboBox.Name = "PollComboBox"
        Me.PollComboBox.Size = New System.Drawing.Size(72, 21)
        Me.PollComboBox.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 18)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Type:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UserTabPage
        '
        Me.UserTabPage.Controls.Add(Me.UserSizeLabel)
        Me.UserTabPage.Controls.Add(Me.UserTabControl)
        Me.UserTabPage.Controls.Add(Me.Label9)
        Me.UserTabPage.Controls.Add(Me.UserCommandComboBox)
        Me.UserTabPage.Controls.Add(Me.UserCategoryComboBox)
        Me.UserTabPage.Controls.Add(Me.Label14)
        Me.UserTabPage.Controls.Add(Me.UserSendButton)
        Me.UserTabPage.Location = New System.Drawing.Point(4, 22)
        Me.UserTabPage.Name = "UserTabPage"
        Me.UserTabPage.Size = New System.Drawing.Size(GPRSMAXSIZE, 263)
        Me.UserTabPage.TabIndex = 0
        Me.UserTabPage.Text = "User"
        Me.UserTabPage.Visible = False
        '
        'UserSizeLabel
        '
        Me.UserSizeLabel.Location = New System.Drawing.Point(125, 194)
        Me.UserSizeLabel.Name = "UserSizeLabel"
        Me.UserSizeLabel.Size = New System.Drawing.Size(64, 18)
        Me.UserSizeLabel.TabIndex = 10
        Me.UserSizeLabel.Text = "0 bytes"
        Me.UserSizeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UserTabControl
        '
        Me.UserTabControl.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.UserTabControl.Controls.Add(Me.UserAsciiTabPage)
        Me.UserTabControl.Controls.Add(Me.UserHexTabPage)
        Me.UserTabControl.Location = New System.Drawing.Point(8, 56)
        Me.UserTabControl.Name = "UserTabControl"
        Me.UserTabControl.SelectedIndex = 0
        Me.UserTabControl.Size = New System.Drawing.Size(184, 157)
        Me.UserTabControl.TabIndex = 9
        '
        'UserAsciiTabPage
        '
        Me.UserAsciiTabPage.Controls.Add(Me.UserAsciiTextBox)
        Me.UserAsciiTabPage.Location = New System.Drawing.Point(4, 4)
        Me.UserAsciiTabPage.Name = "UserAsciiTabPage"
        Me.UserAsciiTabPage.Size = New System.Drawing.Size(176, 131)
        Me.UserAsciiTabPage.TabIndex = 0
        Me.UserAsciiTabPage.Text = "ASCII"
        '
        'UserAsciiTextBox
        '
        Me.UserAsciiTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserAsciiTextBox.Location = New System.Drawing.Point(0, 0)
        Me.UserAsciiTextBox.MaxLength = 1551
        Me.UserAsciiTextBox.Multiline = True
        Me.UserAsciiTextBox.Name = "UserAsciiTextBox"
        Me.UserAsciiTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.UserAsciiTextBox.Size = New System.Drawing.Size(176, 131)
        Me.UserAsciiTextBox.TabIndex = 7
        '
        'UserHexTabPage
        '
        Me.UserHexTabPage.Controls.Add(Me.UserHexTextBox)
        Me.UserHexTabPage.Location = New System.Drawing.Point(4, 4)
        Me.UserHexTabPage.Name = "UserHexTabPage"
        Me.UserHexTabPage.Size = New System.Drawing.Size(176, 131)
        Me.UserHexTabPage.TabIndex = 1
        Me.UserHexTabPage.Text = "Hex"
        '
        'UserHexTextBox
        '
        Me.UserHexTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserHexTextBox.Location = New System.Drawing.Point(0, 0)
        Me.UserHexTextBox.MaxLength = 1034
        Me.UserHexTextBox.Multiline = True
        Me.UserHexTextBox.Name = "UserHexTextBox"
        Me.UserHexTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.UserHexTextBox.Size = New System.Drawing.Size(176, 131)
        Me.UserHexTextBox.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 18)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Command:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserCommandComboBox
        '
        Me.UserCommandComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserCommandComboBox.Items.AddRange(New Object() {"Code 0", "Code 1", "Code 2", "Code 3"})
        Me.UserCommandComboBox.Location = New System.Drawing.Point(80, 32)
        Me.UserCommandComboBox.Name = "UserCommandComboBox"
        Me.UserCommandComboBox.Size = New System.Drawing.Size(104, 21)
        Me.UserCommandComboBox.TabIndex = 3
        '
        'UserCategoryComboBox
        '
        Me.UserCategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserCategoryComboBox.Items.AddRange(New Object() {"Command", "Numeric", "Alphanumeric", "Transparent"})
        Me.UserCategoryComboBox.Location = New System.Drawing.Point(80, 8)
        Me.UserCategoryComboBox.Name = "UserCategoryComboBox"
        Me.UserCategoryComboBox.Size = New System.Drawing.Size(104, 21)
        Me.UserCategoryComboBox.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 18)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Category:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserSendButton
        '
        Me.UserSendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UserSendButton.Location = New System.Drawing.Point(64, 232)
        Me.UserSendButton.Name = "UserSendButton"
        Me.UserSendButton.Size = New System.Drawing.Size(72, 24)
        Me.UserSendButton.TabIndex = 8
        Me.UserSendButton.Text = "Send"
        '
        'TerminalTabPage
        '
        Me.TerminalTabPage.Controls.Add(Me.TerminalSizeLabel)
        Me.TerminalTabPage.Controls.Add(Me.TerminalTabControl)
        Me.TerminalTabPage.Controls.Add(Me.TerminalSendButton)
        Me.TerminalTabPage.Location = New System.Drawing.Point(4, 22)
        Me.TerminalTabPage.Name = "TerminalTabPage"
        Me.TerminalTabPage.Size = New System.Drawing.Size(GPRSMAXSIZE, 263)
        Me.TerminalTabPage.TabIndex = 2
        Me.TerminalTabPage.Text = "Terminal"
        Me.TerminalTabPage.ToolTipText = "Add Command"
        Me.TerminalTabPage.Visible = False
        '
        'TerminalSizeLabel
        '
        Me.TerminalSizeLabel.Location = New System.Drawing.Point(125, GPRSMAXSIZE)
        Me.TerminalSizeLabel.Name = "TerminalSizeLabel"
        Me.TerminalSizeLabel.Size = New System.Drawing.Size(64, 18)
        Me.TerminalSizeLabel.TabIndex = 11
        Me.TerminalSizeLabel.Text = "0 bytes"
        Me.TerminalSizeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TerminalTabControl
        '
        Me.TerminalTabControl.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TerminalTabControl.Controls.Add(Me.TerminalCommandTabPage)
        Me.TerminalTabControl.Controls.Add(Me.TerminalHexTabPage)
        Me.TerminalTabControl.Location = New System.Drawing.Point(8, 8)
        Me.TerminalTabControl.Multiline = True
        Me.TerminalTabControl.Name = "TerminalTabControl"
        Me.TerminalTabControl.SelectedIndex = 0
        Me.TerminalTabControl.Size = New System.Drawing.Size(184, 211)
        Me.TerminalTabControl.TabIndex = 0
        '
        'TerminalCommandTabPage
        '
        Me.TerminalCommandTabPage.Controls.Add(Me.TerminalCommandTextBox)
        Me.TerminalCommandTabPage.Controls.Add(Me.TerminalToolStrip)
        Me.TerminalCommandTabPage.Location = New System.Drawing.Point(4, 4)
        Me.TerminalCommandTabPage.Name = "TerminalCommandTabPage"
        Me.TerminalCommandTabPage.Size = New System.Drawing.Size(176, 185)
        Me.TerminalCommandTabPage.TabIndex = 1
        Me.TerminalCommandTabPage.Text = "Command"
        '
        'TerminalCommandTextBox
        '
        Me.TerminalCommandTextBox.AcceptsTab = True
        Me.TerminalCommandTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TerminalCommandTextBox.Location = New System.Drawing.Point(0, 36)
        Me.TerminalCommandTextBox.Multiline = True
        Me.TerminalCommandTextBox.Name = "TerminalCommandTextBox"
        Me.TerminalCommandTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TerminalCommandTextBox.Size = New System.Drawing.Size(176, 149)
        Me.TerminalCommandTextBox.TabIndex = 0
        '
        'TerminalToolStrip
        '
        Me.TerminalToolStrip.ImageList = Me.TerminalImageList
        Me.TerminalToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerminalAddToolStripDropDownButton, Me.ToolStripSeparator1, Me.TerminalClearToolStripButton, Me.ToolStripSeparator2, Me.TerminalCheckToolStripButton})
        Me.TerminalToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.TerminalToolStrip.Name = "TerminalToolStrip"
        Me.TerminalToolStrip.Size = New System.Drawing.Size(176, 36)
        Me.TerminalToolStrip.TabIndex = 1
        '
        'TerminalImageList
        '
        Me.TerminalImageList.ImageStream = CType(resources.GetObject("TerminalImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TerminalImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.TerminalImageList.Images.SetKeyName(0, "")
        Me.TerminalImageList.Images.SetKeyName(1, "")
        Me.TerminalImageList.Images.SetKeyName(2, "")
        '
        'TerminalAddToolStripDropDownButton
        '
        Me.TerminalAddToolStripDropDownButton.AutoSize = False
        Me.TerminalAddToolStripDropDownButton.DropDown = Me.TerminalContextMenuStrip
        Me.TerminalAddToolStripDropDownButton.Image = My.Resources.Resources.Plus
        Me.TerminalAddToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TerminalAddToolStripDropDownButton.Name = "TerminalAddToolStripDropDownButton"
        Me.TerminalAddToolStripDropDownButton.Size = New System.Drawing.Size(36, 33)
        Me.TerminalAddToolStripDropDownButton.Text = "Add"
        Me.TerminalAddToolStripDropDownButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TerminalAddToolStripDropDownButton.ToolTipText = "Add Command"
        '
        'TerminalContextMenuStrip
        '
        Me.TerminalContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationBasicToolStripMenuItem, Me.ConfigurationExtendedToolStripMenuItem, Me.TerminalStatusToolStripMenuItem, Me.AdvancedTerminalConfigurationToolStripMenuItem, Me.APIPortBasicToolStripMenuItem, Me.APIPortUnitControlToolStripMenuItem, Me.FlashDiskBasicToolStripMenuItem, Me.DataLogToolStripMenuItem, Me.OtherToolStripMenuItem})
        Me.TerminalContextMenuStrip.Name = "TerminalContextMenuStrip"
        Me.TerminalContextMenuStrip.OwnerItem = Me.TerminalAddToolStripDropDownButton
        Me.TerminalContextMenuStrip.Size = New System.Drawing.Size(210, 202)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'TerminalClearToolStripButton
        '
        Me.TerminalClearToolStripButton.AutoSize = False
        Me.TerminalClearToolStripButton.ImageIndex = 1
        Me.TerminalClearToolStripButton.Name = "TerminalClearToolStripButton"
        Me.TerminalClearToolStripButton.Size = New System.Drawing.Size(40, 33)
        Me.TerminalClearToolStripButton.Text = "Clear"
        Me.TerminalClearToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TerminalClearToolStripButton.ToolTipText = "Clear Commands"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'TerminalCheckToolStripButton
        '
        Me.TerminalCheckToolStripButton.AutoSize = False
        Me.TerminalCheckToolStripButton.ImageIndex = 2
        Me.TerminalCheckToolStripButton.Name = "TerminalCheckToolStripButton"
        Me.TerminalCheckToolStripButton.Size = New System.Drawing.Size(40, 33)
        Me.TerminalCheckToolStripButton.Text = "Check"
        Me.TerminalCheckToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TerminalCheckToolStripButton.ToolTipText = "Check Commands"
        '
        'TerminalHexTabPage
        '
        Me.TerminalHexTabPage.Controls.Add(Me.TerminalPayloadTextBox)
        Me.TerminalHexTabPage.Location = New System.Drawing.Point(4, 4)
        Me.TerminalHexTabPage.Name = "TerminalHexTabPage"
        Me.TerminalHexTabPage.Size = New System.Drawing.Size(176, 185)
        Me.TerminalHexTabPage.TabIndex = 0
        Me.TerminalHexTabPage.Text = "Hex"
        Me.TerminalHexTabPage.Visible = False
        '
        'TerminalPayloadTextBox
        '
        Me.TerminalPayloadTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TerminalPayloadTextBox.Location = New System.Drawing.Point(0, 0)
        Me.TerminalPayloadTextBox.Multiline = True
        Me.TerminalPayloadTextBox.Name = "TerminalPayloadTextBox"
        Me.TerminalPayloadTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TerminalPayloadTextBox.Size = New System.Drawing.Size(176, 185)
        Me.TerminalPayloadTextBox.TabIndex = 8
        '
        'TerminalSendButton
        '
        Me.TerminalSendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TerminalSendButton.Location = New System.Drawing.Point(64, 232)
        Me.TerminalSendButton.Name = "TerminalSendButton"
        Me.TerminalSendButton.Size = New System.Drawing.Size(72, 24)
        Me.TerminalSendButton.TabIndex = 1
        Me.TerminalSendButton.Text = "Send"
        '
        'SpikeTabPage
        '
        Me.SpikeTabPage.Controls.Add(Me.SpikeCannedListBox)
        Me.SpikeTabPage.Controls.Add(Me.SpikeSendButton)
        Me.SpikeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.SpikeTabPage.Name = "SpikeTabPage"
        Me.SpikeTabPage.Size = New System.Drawing.Size(GPRSMAXSIZE, 263)
        Me.SpikeTabPage.TabIndex = 3
        Me.SpikeTabPage.Text = "SPIKE"
        '
        'SpikeCannedListBox
        '
        Me.SpikeCannedListBox.Location = New System.Drawing.Point(8, 8)
        Me.SpikeCannedListBox.Name = "SpikeCannedListBox"
        Me.SpikeCannedListBox.ScrollAlwaysVisible = True
        Me.SpikeCannedListBox.Size = New System.Drawing.Size(184, 212)
        Me.SpikeCannedListBox.TabIndex = 13
        '
        'SpikeSendButton
        '
        Me.SpikeSendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SpikeSendButton.Location = New System.Drawing.Point(64, 232)
        Me.SpikeSendButton.Name = "SpikeSendButton"
        Me.SpikeSendButton.Size = New System.Drawing.Size(72, 24)
        Me.SpikeSendButton.TabIndex = 11
        Me.SpikeSendButton.Text = "Send"
        '
        'TerminalAckCheckBox
        '
        Me.TerminalAckCheckBox.Location = New System.Drawing.Point(16, 268)
        Me.TerminalAckCheckBox.Name = "TerminalAckCheckBox"
        Me.TerminalAckCheckBox.Size = New System.Drawing.Size(192, 18)
        Me.TerminalAckCheckBox.TabIndex = 2
        Me.TerminalAckCheckBox.Text = "Terminal acknowledge requested"
        '
        'DeferCheckBox
        '
        Me.DeferCheckBox.AutoSize = True
        Me.DeferCheckBox.Location = New System.Drawing.Point(16, 122)
        Me.DeferCheckBox.Name = "DeferCheckBox"
        Me.DeferCheckBox.Size = New System.Drawing.Size(67, 17)
        Me.DeferCheckBox.TabIndex = 4
        Me.DeferCheckBox.Text = "Defer till:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Interval:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PriorityCheckBox
        '
        Me.PriorityCheckBox.AutoSize = True
        Me.PriorityCheckBox.Location = New System.Drawing.Point(16, 95)
        Me.PriorityCheckBox.Name = "PriorityCheckBox"
        Me.PriorityCheckBox.Size = New System.Drawing.Size(60, 17)
        Me.PriorityCheckBox.TabIndex = 9
        Me.PriorityCheckBox.Text = "Priority:"
        '
        'RegionCheckBox
        '
        Me.RegionCheckBox.AutoSize = True
        Me.RegionCheckBox.Location = New System.Drawing.Point(16, 68)
        Me.RegionCheckBox.Name = "RegionCheckBox"
        Me.RegionCheckBox.Size = New System.Drawing.Size(63, 17)
        Me.RegionCheckBox.TabIndex = 0
        Me.RegionCheckBox.Text = "Region:"
        '
        'TerminalTextBox
        '
        Me.TerminalTextBox.Location = New System.Drawing.Point(96, 8)
        Me.TerminalTextBox.MaxLength = 10
        Me.TerminalTextBox.Name = "TerminalTextBox"
        Me.TerminalTextBox.Size = New System.Drawing.Size(88, 20)
        Me.TerminalTextBox.TabIndex = 1
        '
        'TransportCheckBox
        '
        Me.TransportCheckBox.AutoSize = True
        Me.TransportCheckBox.Location = New System.Drawing.Point(16, 41)
        Me.TransportCheckBox.Name = "TransportCheckBox"
        Me.TransportCheckBox.Size = New System.Drawing.Size(74, 17)
        Me.TransportCheckBox.TabIndex = 2
        Me.TransportCheckBox.Text = "Transport:"
        '
        'TransportComboBox
        '
        Me.TransportComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TransportComboBox.Enabled = False
        Me.TransportComboBox.Items.AddRange(New Object() {"GPRS or Satellite", "Satellite", "GPRS"})
        Me.TransportComboBox.Location = New System.Drawing.Point(96, 40)
        Me.TransportComboBox.Name = "TransportComboBox"
        Me.TransportComboBox.Size = New System.Drawing.Size(112, 21)
        Me.TransportComboBox.TabIndex = 3
        '
        'SyncCheckBox
        '
        Me.SyncCheckBox.AutoSize = True
        Me.SyncCheckBox.Location = New System.Drawing.Point(16, 171)
        Me.SyncCheckBox.Name = "SyncCheckBox"
        Me.SyncCheckBox.Size = New System.Drawing.Size(53, 17)
        Me.SyncCheckBox.TabIndex = 7
        Me.SyncCheckBox.Text = "Sync:"
        Me.SyncCheckBox.UseVisualStyleBackColor = True
        '
        'SyncComboBox
        '
        Me.SyncComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SyncComboBox.Enabled = False
        Me.SyncComboBox.FormattingEnabled = True
        Me.SyncComboBox.Items.AddRange(New Object() {"No sync", "1 minute", "2 minutes", "4 minutes", "5 minutes", "10 minutes", "15 minutes", "20 minutes", "30 minutes", "1 hour", "2 hours", "4 hours", "6 hours", "8 hours", "12 hours", "24 hours"})
        Me.SyncComboBox.Location = New System.Drawing.Point(96, 169)
        Me.SyncComboBox.Name = "SyncComboBox"
        Me.SyncComboBox.Size = New System.Drawing.Size(112, 21)
        Me.SyncComboBox.TabIndex = 8
        '
        'AccesslevelpasswordToolStripMenuItem
        '
        Me.AccesslevelpasswordToolStripMenuItem.Name = "AccesslevelpasswordToolStripMenuItem"
        Me.AccesslevelpasswordToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AccesslevelpasswordToolStripMenuItem.Text = "access <level> <password>"
        '
        'LifetimeNumericUpDown
        '
        Me.LifetimeNumericUpDown.Enabled = False
        Me.LifetimeNumericUpDown.Location = New System.Drawing.Point(96, 243)
        Me.LifetimeNumericUpDown.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.LifetimeNumericUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.LifetimeNumericUpDown.Name = "LifetimeNumericUpDown"
        Me.LifetimeNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.LifetimeNumericUpDown.TabIndex = 18
        Me.LifetimeNumericUpDown.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'LifetimeCheckBox
        '
        Me.LifetimeCheckBox.AutoSize = True
        Me.LifetimeCheckBox.Location = New System.Drawing.Point(16, 244)
        Me.LifetimeCheckBox.Name = "LifetimeCheckBox"
        Me.LifetimeCheckBox.Size = New System.Drawing.Size(65, 17)
        Me.LifetimeCheckBox.TabIndex = 17
        Me.LifetimeCheckBox.Text = "Lifetime:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(144, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "minutes"
        '
        'SendMessageForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(437, 303)
        Me.Controls.Add(Me.LifetimeNumericUpDown)
        Me.Controls.Add(Me.LifetimeCheckBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SyncComboBox)
        Me.Controls.Add(Me.TerminalAckCheckBox)
        Me.Controls.Add(Me.RegionComboBox)
        Me.Controls.Add(Me.RegionCheckBox)
        Me.Controls.Add(Me.SyncCheckBox)
        Me.Controls.Add(Me.IntervalNumericUpDown)
        Me.Controls.Add(Me.TransportComboBox)
        Me.Controls.Add(Me.RepeatNumericUpDown)
        Me.Controls.Add(Me.TransportCheckBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.RepeatCheckBox)
        Me.Controls.Add(Me.DeferTimeDateTimePicker)
        Me.Controls.Add(Me.PriorityCheckBox)
        Me.Controls.Add(Me.DeferDateDateTimePicker)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.SendTabControl)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DeferCheckBox)
        Me.Controls.Add(Me.PriorityComboBox)
        Me.Controls.Add(Me.TerminalTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SendMessageForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Message"
        CType(Me.IntervalNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepeatNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SendTabControl.ResumeLayout(False)
        Me.PollTabPage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.UserTabPage.ResumeLayout(False)
        Me.UserTabControl.ResumeLayout(False)
        Me.UserAsciiTabPage.ResumeLayout(False)
        Me.UserAsciiTabPage.PerformLayout()
        Me.UserHexTabPage.ResumeLayout(False)
        Me.UserHexTabPage.PerformLayout()
        Me.TerminalTabPage.ResumeLayout(False)
        Me.TerminalTabControl.ResumeLayout(False)
        Me.TerminalCommandTabPage.ResumeLayout(False)
        Me.TerminalCommandTabPage.PerformLayout()
        Me.TerminalToolStrip.ResumeLayout(False)
        Me.TerminalToolStrip.PerformLayout()
        Me.TerminalContextMenuStrip.ResumeLayout(False)
        Me.TerminalHexTabPage.ResumeLayout(False)
        Me.TerminalHexTabPage.PerformLayout()
        Me.SpikeTabPage.ResumeLayout(False)
        CType(Me.LifetimeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
