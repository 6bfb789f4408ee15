Imports System.ComponentModel
Partial Class CCommandConsoleForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CCommandConsoleForm))
        Dim GetextprmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetextprmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim TerminalStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GetstatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatdisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatenactToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatdisactToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatenalrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatdisalrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatentimToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim StatdistmrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetwakeupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ConfigurationExtendedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetextprmsavToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim DfltextprmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ReadextprmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SaveextprmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim MessageDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SettxmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GettxfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetrxfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GetrxfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim AddtxmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Addtxm2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim AddtxmiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim AddgtmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim DeltxmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim AddrxmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim DelrxmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GettxmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GetrxmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim APIPortUnitControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim RestartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ReacquireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ActionNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim OpmodeNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ScheduleNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim PowermodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SleepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ShutdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LpshutdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim HibernateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FirmwareDownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim BootToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim BootramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim EraseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim BaudrateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ProgfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ApplToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FlashDiskBasicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfileopenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfilecloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfilerdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfilewrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfilerdatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfilewratToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfileeraseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfilestatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfilectrlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdfileseekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdmaintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim AdvancedTerminalConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim PollmsgdescToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Getpolldescpoll203fToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetmodcfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GetmodcfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetgeocfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GetgeocfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetgeoinitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim GetgeoinitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim DataLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim AddlogdataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LognextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LognextblockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogpollqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogpollstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogstatqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogstatstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogerrqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogerrstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LoginfoqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LoginfostatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ApplicationControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim UpactivateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim UpswitchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim UpstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ConfigurationBasicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim AccessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Getprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Setprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Setprmsav1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Dfltprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Readprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim Saveprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim XsumprmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim XsumrangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim PrminfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FlashDiskExtendedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdlrgfilerdatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdlrgfilewratToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdlrgfilestatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdlrgfilectrlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdlrgfileseekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim CddirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ComToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim DispmapbitmapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim DtimesecondsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogtextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim WakeupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim LogtofilenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim DelaysecondsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SockethostportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim TimestamponOffDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ReturnmsgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim BrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim WrextioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim RdextioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim RdextiooutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SetextioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim PollmsgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SendhexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim SendmsgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim HelpListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim HelpCommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FopenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FstatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FcloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim QuitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ConsoleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FlogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim FdispToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Me.Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetkeyvalueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetkeyvalueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetholidayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetholidayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApprestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PollToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogTextBox = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindPreviousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindNextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoDeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Delete1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Delete2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Delete3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Delete0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoCompleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewRawToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimestampToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timestamp0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timestamp1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timestamp2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timestamp3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timestamp4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SimulateGPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimulateGPSRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpsRate0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpsRate2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpsRate5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpsRate10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpsRate30ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpsRate60ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriptRunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriptStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScriptCurrentDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalCommandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.APIPortBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RdportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WrportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.APIPortIOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpsrxnmeaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhatsThisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpDocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutDMRConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ConsoleProcess = New System.Diagnostics.Process()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TimeToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LogToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ConnectToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ScriptOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.DirectoryFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.LogSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.CommandToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PromptToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SearchToolStrip = New System.Windows.Forms.ToolStrip()
        Me.SearchCancelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SearchLastToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SearchNextToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SearchCountToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.SearchPreviousToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SearchFirstToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SummaryToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SearchListBox = New System.Windows.Forms.ListBox()
        Me.SearchSplitter = New System.Windows.Forms.Splitter()
        GetextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        TerminalStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GetstatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatdisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatenactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatdisactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatenalrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatdisalrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatentimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        StatdistmrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetwakeupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ConfigurationExtendedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetextprmsavToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DfltextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ReadextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SaveextprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        MessageDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SettxmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GettxfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetrxfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GetrxfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        AddtxmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Addtxm2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        AddtxmiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        AddgtmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DeltxmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        AddrxmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DelrxmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GettxmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GetrxmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        APIPortUnitControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ReacquireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ActionNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        OpmodeNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ScheduleNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        PowermodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SleepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ShutdownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LpshutdownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        HibernateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FirmwareDownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        BootToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        BootramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        EraseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        BaudrateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ProgfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ApplToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FlashDiskBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfileopenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfilecloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfilerdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfilewrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfilerdatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfilewratToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfileeraseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfilestatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfilectrlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdfileseekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdmaintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        AdvancedTerminalConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        PollmsgdescToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Getpolldescpoll203fToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetmodcfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GetmodcfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetgeocfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GetgeocfgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetgeoinitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        GetgeoinitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DataLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        AddlogdataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LognextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LognextblockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogpollqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogpollstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogstatqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogstatstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogerrqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogerrstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LoginfoqueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LoginfostatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ApplicationControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        UpactivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        UpswitchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        UpstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ConfigurationBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        AccessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Getprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Setprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Setprmsav1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Dfltprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Readprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Saveprm1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        XsumprmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        XsumrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        PrminfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FlashDiskExtendedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdlrgfilerdatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdlrgfilewratToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdlrgfilestatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdlrgfilectrlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdlrgfileseekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CddirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ComToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DispmapbitmapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DtimesecondsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogtextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        WakeupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        LogtofilenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DelaysecondsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SockethostportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        TimestamponOffDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ReturnmsgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        BrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        WrextioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        RdextioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        RdextiooutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SetextioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        PollmsgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SendhexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        SendmsgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        HelpListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        HelpCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FopenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FstatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FcloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FlogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        FdispToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.CommandToolStrip.SuspendLayout()
        Me.SearchToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'GetextprmToolStripMenuItem
        '
        GetextprmToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        GetextprmToolStripMenuItem.Name = "GetextprmToolStripMenuItem"
        GetextprmToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        GetextprmToolStripMenuItem.Text = "getextprm <parameter>"
        GetextprmToolStripMenuItem.ToolTipText = "Get configuration parameter value from RAM"
        '
        'SetextprmToolStripMenuItem
        '
        SetextprmToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        SetextprmToolStripMenuItem.Name = "SetextprmToolStripMenuItem"
        SetextprmToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        SetextprmToolStripMenuItem.Text = "setextprm <parameter> <value>"
        SetextprmToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM"
        '
        'TerminalStatusToolStripMenuItem
        '
        TerminalStatusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {GetstatToolStripMenuItem, StatdisToolStripMenuItem, StatenToolStripMenuItem, StatenactToolStripMenuItem, StatdisactToolStripMenuItem, StatenalrToolStripMenuItem, StatdisalrToolStripMenuItem, StatentimToolStripMenuItem, StatdistmrToolStripMenuItem, SetwakeupToolStripMenuItem})
        TerminalStatusToolStripMenuItem.Name = "TerminalStatusToolStripMenuItem"
        TerminalStatusToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        TerminalStatusToolStripMenuItem.Text = "Configuration (Status)"
        '
        'GetstatToolStripMenuItem
        '
        GetstatToolStripMenuItem.Name = "GetstatToolStripMenuItem"
        GetstatToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        GetstatToolStripMenuItem.Text = "getstat <status 0-3f>"
        GetstatToolStripMenuItem.ToolTipText = "Solicit status report"
        '
        'StatdisToolStripMenuItem
        '
        StatdisToolStripMenuItem.Name = "StatdisToolStripMenuItem"
        StatdisToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatdisToolStripMenuItem.Text = "statdis <status 0-3f>"
        StatdisToolStripMenuItem.ToolTipText = "Disable unsolicited status reports"
        '
        'StatenToolStripMenuItem
        '
        StatenToolStripMenuItem.Name = "StatenToolStripMenuItem"
        StatenToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatenToolStripMenuItem.Text = "staten <status 0-3f>"
        StatenToolStripMenuItem.ToolTipText = "Enable unsolicited status reports"
        '
        'StatenactToolStripMenuItem
        '
        StatenactToolStripMenuItem.Name = "StatenactToolStripMenuItem"
        StatenactToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatenactToolStripMenuItem.Text = "statenact <action 0-127 (decimal)>"
        '
        'StatdisactToolStripMenuItem
        '
        StatdisactToolStripMenuItem.Name = "StatdisactToolStripMenuItem"
        StatdisactToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatdisactToolStripMenuItem.Text = "statdisact <action 0-127 (decimal)>"
        '
        'StatenalrToolStripMenuItem
        '
        StatenalrToolStripMenuItem.Name = "StatenalrToolStripMenuItem"
        StatenalrToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatenalrToolStripMenuItem.Text = "statenalr <alarm 0-63 (decimal)>"
        '
        'StatdisalrToolStripMenuItem
        '
        StatdisalrToolStripMenuItem.Name = "StatdisalrToolStripMenuItem"
        StatdisalrToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatdisalrToolStripMenuItem.Text = "statdisalr <alarm 0-63 (decimal)>"
        '
        'StatentimToolStripMenuItem
        '
        StatentimToolStripMenuItem.Name = "StatentimToolStripMenuItem"
        StatentimToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatentimToolStripMenuItem.Text = "statentmr <timer 0-63 (decimal)>"
        '
        'StatdistmrToolStripMenuItem
        '
        StatdistmrToolStripMenuItem.Name = "StatdistmrToolStripMenuItem"
        StatdistmrToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        StatdistmrToolStripMenuItem.Text = "statdistmr <timer 0-63 (decimal)>"
        '
        'SetwakeupToolStripMenuItem
        '
        SetwakeupToolStripMenuItem.Name = "SetwakeupToolStripMenuItem"
        SetwakeupToolStripMenuItem.Size = New System.Drawing.Size(385, 22)
        SetwakeupToolStripMenuItem.Text = "setwakeup <cause 1-4> <I/O port> <""low""|""high""|""chng"">"
        '
        'ConfigurationExtendedToolStripMenuItem
        '
        ConfigurationExtendedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {GetextprmToolStripMenuItem, SetextprmToolStripMenuItem, SetextprmsavToolStripMenuItem, DfltextprmToolStripMenuItem, ReadextprmToolStripMenuItem, SaveextprmToolStripMenuItem})
        ConfigurationExtendedToolStripMenuItem.Name = "ConfigurationExtendedToolStripMenuItem"
        ConfigurationExtendedToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        ConfigurationExtendedToolStripMenuItem.Text = "Configuration (Extended)"
        '
        'SetextprmsavToolStripMenuItem
        '
        SetextprmsavToolStripMenuItem.Name = "SetextprmsavToolStripMenuItem"
        SetextprmsavToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        SetextprmsavToolStripMenuItem.Text = "setextprmsav <parameter> <value>"
        SetextprmsavToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM and move parameters (RAM->Flash)"
        '
        'DfltextprmToolStripMenuItem
        '
        DfltextprmToolStripMenuItem.Name = "DfltextprmToolStripMenuItem"
        DfltextprmToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        DfltextprmToolStripMenuItem.Text = "dfltextprm <map> <parameter>"
        DfltextprmToolStripMenuItem.ToolTipText = "Move configuration parameters (ROM->RAM)"
        '
        'ReadextprmToolStripMenuItem
        '
        ReadextprmToolStripMenuItem.Name = "ReadextprmToolStripMenuItem"
        ReadextprmToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        ReadextprmToolStripMenuItem.Text = "readextprm <map> <parameter>"
        ReadextprmToolStripMenuItem.ToolTipText = "Move configuration parameters (Flash->RAM)"
        '
        'SaveextprmToolStripMenuItem
        '
        SaveextprmToolStripMenuItem.Name = "SaveextprmToolStripMenuItem"
        SaveextprmToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        SaveextprmToolStripMenuItem.Text = "saveextprm <map> <parameter>"
        SaveextprmToolStripMenuItem.ToolTipText = "Move configuration parameters (RAM->Flash)"
        '
        'MessageDatabaseToolStripMenuItem
        '
        MessageDatabaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {SettxmToolStripMenuItem, GettxfToolStripMenuItem, SetrxfToolStripMenuItem, GetrxfToolStripMenuItem, AddtxmToolStripMenuItem, Addtxm2ToolStripMenuItem, AddtxmiToolStripMenuItem, AddgtmToolStripMenuItem, Me.Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem, Me.Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem, DeltxmToolStripMenuItem, AddrxmToolStripMenuItem, DelrxmToolStripMenuItem, GettxmToolStripMenuItem, GetrxmToolStripMenuItem})
        MessageDatabaseToolStripMenuItem.Name = "MessageDatabaseToolStripMenuItem"
        MessageDatabaseToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        MessageDatabaseToolStripMenuItem.Text = "Messages"
        '
        'SettxmToolStripMenuItem
        '
        SettxmToolStripMenuItem.Name = "SettxmToolStripMenuItem"
        SettxmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        SettxmToolStripMenuItem.Text = "settxf <state map> <""first""|""last""|serial number>"
        '
        'GettxfToolStripMenuItem
        '
        GettxfToolStripMenuItem.Name = "GettxfToolStripMenuItem"
        GettxfToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        GettxfToolStripMenuItem.Text = "gettxf"
        '
        'SetrxfToolStripMenuItem
        '
        SetrxfToolStripMenuItem.Name = "SetrxfToolStripMenuItem"
        SetrxfToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        SetrxfToolStripMenuItem.Text = "setrxf <state map> <ISN map> <""first""|""last""|serial number>"
        '
        'GetrxfToolStripMenuItem
        '
        GetrxfToolStripMenuItem.Name = "GetrxfToolStripMenuItem"
        GetrxfToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        GetrxfToolStripMenuItem.Text = "getrxf"
        '
        'AddtxmToolStripMenuItem
        '
        AddtxmToolStripMenuItem.Name = "AddtxmToolStripMenuItem"
        AddtxmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        AddtxmToolStripMenuItem.Text = "addtxm <data1 data2 ...>"
        '
        'Addtxm2ToolStripMenuItem
        '
        Addtxm2ToolStripMenuItem.Name = "Addtxm2ToolStripMenuItem"
        Addtxm2ToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        Addtxm2ToolStripMenuItem.Text = "addtxm2 <prmmap> <msgctrl> <txtime> <lifetime> <ctrl> <dest> <desc> <data1 data2 ...>"
        '
        'AddtxmiToolStripMenuItem
        '
        AddtxmiToolStripMenuItem.Name = "AddtxmiToolStripMenuItem"
        AddtxmiToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        AddtxmiToolStripMenuItem.Text = "addtxmi <data1 data2 ...>"
        '
        'AddgtmToolStripMenuItem
        '
        AddgtmToolStripMenuItem.Name = "AddgtmToolStripMenuItem"
        AddgtmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        AddgtmToolStripMenuItem.Text = "addgtm <data1 data2 ...>"
        '
        'Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem
        '
        Me.Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem.Name = "Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem"
        Me.Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        Me.Adduserdata1Data2data1Data2data1Data2ToolStripMenuItem.Text = "adduser <dataA1 dataA2 …> | <dataB1 dataB2 …> | <dataC1 dataC2 …>"
        '
        'Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem
        '
        Me.Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem.Name = "Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem"
        Me.Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem.Size = New System.Drawing.Size(841, 22)
        Me.Adduser2prmmapmsgctrltxtimelifetimetxslotdestdescData1Data2data1Data2data1Data2ToolStripMenuItem.Text = "adduser2 <prmmap> <msgctrl> <txtime> <lifetime> <ctrlword> <dest> <desc> < dataA" & _
            "1 dataA2 …> | <dataB1 dataB2 …> | <dataC1 dataC2 …>"
        '
        'DeltxmToolStripMenuItem
        '
        DeltxmToolStripMenuItem.Name = "DeltxmToolStripMenuItem"
        DeltxmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        DeltxmToolStripMenuItem.Text = "deltxm <""next""|""prev""|serial number>"
        '
        'AddrxmToolStripMenuItem
        '
        AddrxmToolStripMenuItem.Name = "AddrxmToolStripMenuItem"
        AddrxmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        AddrxmToolStripMenuItem.Text = "addrxm <isn> <time> <type> <message number> <submessage> <data1 data2 ...>"
        '
        'DelrxmToolStripMenuItem
        '
        DelrxmToolStripMenuItem.Name = "DelrxmToolStripMenuItem"
        DelrxmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        DelrxmToolStripMenuItem.Text = "delrxm <""next""|""prev""|serial number>"
        '
        'GettxmToolStripMenuItem
        '
        GettxmToolStripMenuItem.Name = "GettxmToolStripMenuItem"
        GettxmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        GettxmToolStripMenuItem.Text = "gettxm <""next""|""prev""|serial number>"
        '
        'GetrxmToolStripMenuItem
        '
        GetrxmToolStripMenuItem.Name = "GetrxmToolStripMenuItem"
        GetrxmToolStripMenuItem.Size = New System.Drawing.Size(795, 22)
        GetrxmToolStripMenuItem.Text = "getrxm <""next""|""prev""|serial number>"
        '
        'APIPortUnitControlToolStripMenuItem
        '
        APIPortUnitControlToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {RestartToolStripMenuItem, ReacquireToolStripMenuItem, ActionNumberToolStripMenuItem, OpmodeNumberToolStripMenuItem, ScheduleNumberToolStripMenuItem, PowermodeToolStripMenuItem, SleepToolStripMenuItem, ShutdownToolStripMenuItem, LpshutdownToolStripMenuItem, HibernateToolStripMenuItem})
        APIPortUnitControlToolStripMenuItem.Name = "APIPortUnitControlToolStripMenuItem"
        APIPortUnitControlToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        APIPortUnitControlToolStripMenuItem.Text = "API Port (Unit Control)"
        '
        'RestartToolStripMenuItem
        '
        RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        RestartToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        RestartToolStripMenuItem.Text = "restart"
        '
        'ReacquireToolStripMenuItem
        '
        ReacquireToolStripMenuItem.Name = "ReacquireToolStripMenuItem"
        ReacquireToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        ReacquireToolStripMenuItem.Text = "reacquire"
        '
        'ActionNumberToolStripMenuItem
        '
        ActionNumberToolStripMenuItem.Name = "ActionNumberToolStripMenuItem"
        ActionNumberToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        ActionNumberToolStripMenuItem.Text = "action <0-127 (decimal)>"
        '
        'OpmodeNumberToolStripMenuItem
        '
        OpmodeNumberToolStripMenuItem.Name = "OpmodeNumberToolStripMenuItem"
        OpmodeNumberToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        OpmodeNumberToolStripMenuItem.Text = "opmode <0-3>"
        '
        'ScheduleNumberToolStripMenuItem
        '
        ScheduleNumberToolStripMenuItem.Name = "ScheduleNumberToolStripMenuItem"
        ScheduleNumberToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        ScheduleNumberToolStripMenuItem.Text = "schedule <0-7>"
        '
        'PowermodeToolStripMenuItem
        '
        PowermodeToolStripMenuItem.Name = "PowermodeToolStripMenuItem"
        PowermodeToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        PowermodeToolStripMenuItem.Text = "powermode <0-3>"
        '
        'SleepToolStripMenuItem
        '
        SleepToolStripMenuItem.Name = "SleepToolStripMenuItem"
        SleepToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        SleepToolStripMenuItem.Text = "sleep <minutes (decimal)>"
        '
        'ShutdownToolStripMenuItem
        '
        ShutdownToolStripMenuItem.Name = "ShutdownToolStripMenuItem"
        ShutdownToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        ShutdownToolStripMenuItem.Text = "shutdown <seconds (decimal)>"
        '
        'LpshutdownToolStripMenuItem
        '
        LpshutdownToolStripMenuItem.Name = "LpshutdownToolStripMenuItem"
        LpshutdownToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        LpshutdownToolStripMenuItem.Text = "lpshutdown <minutes (decimal)>"
        '
        'HibernateToolStripMenuItem
        '
        HibernateToolStripMenuItem.Name = "HibernateToolStripMenuItem"
        HibernateToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        HibernateToolStripMenuItem.Text = "hibernate <minutes (decimal)>"
        HibernateToolStripMenuItem.Visible = False
        '
        'FirmwareDownloadToolStripMenuItem
        '
        FirmwareDownloadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {BootToolStripMenuItem, BootramToolStripMenuItem, EraseToolStripMenuItem, BaudrateToolStripMenuItem, ProgfileToolStripMenuItem, ApplToolStripMenuItem})
        FirmwareDownloadToolStripMenuItem.Name = "FirmwareDownloadToolStripMenuItem"
        FirmwareDownloadToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        FirmwareDownloadToolStripMenuItem.Text = "Firmware Download"
        '
        'BootToolStripMenuItem
        '
        BootToolStripMenuItem.Name = "BootToolStripMenuItem"
        BootToolStripMenuItem.Size = New System.Drawing.Size(383, 22)
        BootToolStripMenuItem.Text = "boot"
        '
        'BootramToolStripMenuItem
        '
        BootramToolStripMenuItem.Name = "BootramToolStripMenuItem"
        BootramToolStripMenuItem.Size = New System.Drawing.Size(383, 22)
        BootramToolStripMenuItem.Text = "bootram <address> <size>"
        '
        'EraseToolStripMenuItem
        '
        EraseToolStripMenuItem.Name = "EraseToolStripMenuItem"
        EraseToolStripMenuItem.Size = New System.Drawing.Size(383, 22)
        EraseToolStripMenuItem.Text = "erase <address> <size>"
        '
        'BaudrateToolStripMenuItem
        '
        BaudrateToolStripMenuItem.Name = "BaudrateToolStripMenuItem"
        BaudrateToolStripMenuItem.Size = New System.Drawing.Size(383, 22)
        BaudrateToolStripMenuItem.Text = "baudrate <""1200""|""2400""|""9600""|""19200""|""38400""|""115200"">"
        '
        'ProgfileToolStripMenuItem
        '
        ProgfileToolStripMenuItem.Name = "ProgfileToolStripMenuItem"
        ProgfileToolStripMenuItem.Size = New System.Drawing.Size(383, 22)
        ProgfileToolStripMenuItem.Text = "progfile <S19 filename>"
        '
        'ApplToolStripMenuItem
        '
        ApplToolStripMenuItem.Name = "ApplToolStripMenuItem"
        ApplToolStripMenuItem.Size = New System.Drawing.Size(383, 22)
        ApplToolStripMenuItem.Text = "appl"
        '
        'FlashDiskBasicToolStripMenuItem
        '
        FlashDiskBasicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {FdfileopenToolStripMenuItem, FdfilecloseToolStripMenuItem, FdfilerdToolStripMenuItem, FdfilewrToolStripMenuItem, FdfilerdatToolStripMenuItem, FdfilewratToolStripMenuItem, FdfileeraseToolStripMenuItem, FdfilestatToolStripMenuItem, FdfilectrlToolStripMenuItem, FdfileseekToolStripMenuItem, FdmaintToolStripMenuItem})
        FlashDiskBasicToolStripMenuItem.Name = "FlashDiskBasicToolStripMenuItem"
        FlashDiskBasicToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        FlashDiskBasicToolStripMenuItem.Text = "Flash Disk (Basic)"
        '
        'FdfileopenToolStripMenuItem
        '
        FdfileopenToolStripMenuItem.Name = "FdfileopenToolStripMenuItem"
        FdfileopenToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfileopenToolStripMenuItem.Text = "fdfileopen <file 0-f> <rd | wr>"
        '
        'FdfilecloseToolStripMenuItem
        '
        FdfilecloseToolStripMenuItem.Name = "FdfilecloseToolStripMenuItem"
        FdfilecloseToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfilecloseToolStripMenuItem.Text = "fdfileclose <file 0-f>"
        '
        'FdfilerdToolStripMenuItem
        '
        FdfilerdToolStripMenuItem.Name = "FdfilerdToolStripMenuItem"
        FdfilerdToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfilerdToolStripMenuItem.Text = "fdfilerd <file 0-f> <length>"
        '
        'FdfilewrToolStripMenuItem
        '
        FdfilewrToolStripMenuItem.Name = "FdfilewrToolStripMenuItem"
        FdfilewrToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfilewrToolStripMenuItem.Text = "fdfilewr <file 0-f> <data1 data2 ...>"
        '
        'FdfilerdatToolStripMenuItem
        '
        FdfilerdatToolStripMenuItem.Name = "FdfilerdatToolStripMenuItem"
        FdfilerdatToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfilerdatToolStripMenuItem.Text = "fdfilerdat <file 0-f> <offset> <length>"
        '
        'FdfilewratToolStripMenuItem
        '
        FdfilewratToolStripMenuItem.Name = "FdfilewratToolStripMenuItem"
        FdfilewratToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfilewratToolStripMenuItem.Text = "fdfilewrat <file 0-f> <offset> <data1 data2 ...>"
        '
        'FdfileeraseToolStripMenuItem
        '
        FdfileeraseToolStripMenuItem.Name = "FdfileeraseToolStripMenuItem"
        FdfileeraseToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfileeraseToolStripMenuItem.Text = "fdfileerase <file 0-f>"
        '
        'FdfilestatToolStripMenuItem
        '
        FdfilestatToolStripMenuItem.Name = "FdfilestatToolStripMenuItem"
        FdfilestatToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfilestatToolStripMenuItem.Text = "fdfilestat <all | file 0-f>"
        '
        'FdfilectrlToolStripMenuItem
        '
        FdfilectrlToolStripMenuItem.Name = "FdfilectrlToolStripMenuItem"
        FdfilectrlToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfilectrlToolStripMenuItem.Text = "fdfilectrl <file 0-f> <""new""|""del""|""en""|""dis""|""set""|""get""> <""wracs""|""rd" & _
            "acs""|""wrao""|""rdao""|""cksm""|""size""|""ver""|""lock"">"
        '
        'FdfileseekToolStripMenuItem
        '
        FdfileseekToolStripMenuItem.Name = "FdfileseekToolStripMenuItem"
        FdfileseekToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdfileseekToolStripMenuItem.Text = "fdfileseek <file 0-f> <offset>"
        '
        'FdmaintToolStripMenuItem
        '
        FdmaintToolStripMenuItem.Name = "FdmaintToolStripMenuItem"
        FdmaintToolStripMenuItem.Size = New System.Drawing.Size(676, 22)
        FdmaintToolStripMenuItem.Text = "fdmaint <""format""|""check""|""defrag"">"
        '
        'AdvancedTerminalConfigurationToolStripMenuItem
        '
        AdvancedTerminalConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {PollmsgdescToolStripMenuItem, Getpolldescpoll203fToolStripMenuItem, SetmodcfgToolStripMenuItem, GetmodcfgToolStripMenuItem, SetgeocfgToolStripMenuItem, GetgeocfgToolStripMenuItem, SetgeoinitToolStripMenuItem, GetgeoinitToolStripMenuItem, Me.SetkeyvalueToolStripMenuItem, Me.GetkeyvalueToolStripMenuItem, Me.SetholidayToolStripMenuItem, Me.GetholidayToolStripMenuItem})
        AdvancedTerminalConfigurationToolStripMenuItem.Name = "AdvancedTerminalConfigurationToolStripMenuItem"
        AdvancedTerminalConfigurationToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        AdvancedTerminalConfigurationToolStripMenuItem.Text = "Configuration (Advanced)"
        '
        'PollmsgdescToolStripMenuItem
        '
        PollmsgdescToolStripMenuItem.Name = "PollmsgdescToolStripMenuItem"
        PollmsgdescToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        PollmsgdescToolStripMenuItem.Text = "setpolldesc <poll 20-3f> <revision> <fields> <data1 data2 ...>"
        '
        'Getpolldescpoll203fToolStripMenuItem
        '
        Getpolldescpoll203fToolStripMenuItem.Name = "Getpolldescpoll203fToolStripMenuItem"
        Getpolldescpoll203fToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        Getpolldescpoll203fToolStripMenuItem.Text = "getpolldesc <poll 20-3f>"
        '
        'SetmodcfgToolStripMenuItem
        '
        SetmodcfgToolStripMenuItem.Name = "SetmodcfgToolStripMenuItem"
        SetmodcfgToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        SetmodcfgToolStripMenuItem.Text = "setmodcfg <port> <""dis""|""rd""|""wr""|""1wr""> <device> <function> <register> <count>"
        '
        'GetmodcfgToolStripMenuItem
        '
        GetmodcfgToolStripMenuItem.Name = "GetmodcfgToolStripMenuItem"
        GetmodcfgToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        GetmodcfgToolStripMenuItem.Text = "getmodcfg <port>"
        '
        'SetgeocfgToolStripMenuItem
        '
        SetgeocfgToolStripMenuItem.Name = "SetgeocfgToolStripMenuItem"
        SetgeocfgToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        SetgeocfgToolStripMenuItem.Text = "setgeocfg <fence> <state> <type> <data1 data2 ...>"
        '
        'GetgeocfgToolStripMenuItem
        '
        GetgeocfgToolStripMenuItem.Name = "GetgeocfgToolStripMenuItem"
        GetgeocfgToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        GetgeocfgToolStripMenuItem.Text = "getgeocfg <fence>"
        '
        'SetgeoinitToolStripMenuItem
        '
        SetgeoinitToolStripMenuItem.Name = "SetgeoinitToolStripMenuItem"
        SetgeoinitToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        SetgeoinitToolStripMenuItem.Text = "setgeoinit <user version> <max fences> <max vertices>"
        '
        'GetgeoinitToolStripMenuItem
        '
        GetgeoinitToolStripMenuItem.Name = "GetgeoinitToolStripMenuItem"
        GetgeoinitToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        GetgeoinitToolStripMenuItem.Text = "getgeoinit"
        '
        'SetkeyvalueToolStripMenuItem
        '
        Me.SetkeyvalueToolStripMenuItem.Name = "SetkeyvalueToolStripMenuItem"
        Me.SetkeyvalueToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        Me.SetkeyvalueToolStripMenuItem.Text = "setkeyvalue <file 0-f> <key=value>"
        '
        'GetkeyvalueToolStripMenuItem
        '
        Me.GetkeyvalueToolStripMenuItem.Name = "GetkeyvalueToolStripMenuItem"
        Me.GetkeyvalueToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        Me.GetkeyvalueToolStripMenuItem.Text = "getkeyvalue <file 0-f> <key>"
        '
        'SetholidayToolStripMenuItem
        '
        Me.SetholidayToolStripMenuItem.Name = "SetholidayToolStripMenuItem"
        Me.SetholidayToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        Me.SetholidayToolStripMenuItem.Text = "setholiday <""jan""|""apr""|""jul""|""oct""> <month> <day ...>"
        '
        'GetholidayToolStripMenuItem
        '
        Me.GetholidayToolStripMenuItem.Name = "GetholidayToolStripMenuItem"
        Me.GetholidayToolStripMenuItem.Size = New System.Drawing.Size(523, 22)
        Me.GetholidayToolStripMenuItem.Text = "getholiday <""jan""|""apr""|""jul""|""oct""> <month>"
        '
        'DataLogToolStripMenuItem
        '
        DataLogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {AddlogdataToolStripMenuItem, LogqueryToolStripMenuItem, Me.LogstatusToolStripMenuItem, LognextToolStripMenuItem, LognextblockToolStripMenuItem, LogpollqueryToolStripMenuItem, LogpollstatusToolStripMenuItem, LogstatqueryToolStripMenuItem, LogstatstatusToolStripMenuItem, LogerrqueryToolStripMenuItem, LogerrstatusToolStripMenuItem, LoginfoqueryToolStripMenuItem, LoginfostatusToolStripMenuItem})
        DataLogToolStripMenuItem.Name = "DataLogToolStripMenuItem"
        DataLogToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        DataLogToolStripMenuItem.Text = "Data Log"
        '
        'AddlogdataToolStripMenuItem
        '
        AddlogdataToolStripMenuItem.Name = "AddlogdataToolStripMenuItem"
        AddlogdataToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        AddlogdataToolStripMenuItem.Text = "addlog <data1 data2 ...>"
        '
        'LogqueryToolStripMenuItem
        '
        LogqueryToolStripMenuItem.Name = "LogqueryToolStripMenuItem"
        LogqueryToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LogqueryToolStripMenuItem.Text = "logquery <attribute> <start> <types> <polls> <statuses> <errors>"
        '
        'LogstatusToolStripMenuItem
        '
        Me.LogstatusToolStripMenuItem.Name = "LogstatusToolStripMenuItem"
        Me.LogstatusToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        Me.LogstatusToolStripMenuItem.Text = "logstatus <attribute> <start> <types> <polls> <statuses> <errors>"
        '
        'LognextToolStripMenuItem
        '
        LognextToolStripMenuItem.Name = "LognextToolStripMenuItem"
        LognextToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LognextToolStripMenuItem.Text = "lognext"
        '
        'LognextblockToolStripMenuItem
        '
        LognextblockToolStripMenuItem.Name = "LognextblockToolStripMenuItem"
        LognextblockToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LognextblockToolStripMenuItem.Text = "lognextblock"
        '
        'LogpollqueryToolStripMenuItem
        '
        LogpollqueryToolStripMenuItem.Name = "LogpollqueryToolStripMenuItem"
        LogpollqueryToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LogpollqueryToolStripMenuItem.Text = "logpollquery <id> <attribute> <start> <interval> <skip> <limit> <categories> <polls>"
        '
        'LogpollstatusToolStripMenuItem
        '
        LogpollstatusToolStripMenuItem.Name = "LogpollstatusToolStripMenuItem"
        LogpollstatusToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LogpollstatusToolStripMenuItem.Text = "logpollstatus"
        '
        'LogstatqueryToolStripMenuItem
        '
        LogstatqueryToolStripMenuItem.Name = "LogstatqueryToolStripMenuItem"
        LogstatqueryToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LogstatqueryToolStripMenuItem.Text = "logstatquery <id> <attribute> <start> <interval> <skip> <limit> <statuses>"
        '
        'LogstatstatusToolStripMenuItem
        '
        LogstatstatusToolStripMenuItem.Name = "LogstatstatusToolStripMenuItem"
        LogstatstatusToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LogstatstatusToolStripMenuItem.Text = "logstatstatus"
        '
        'LogerrqueryToolStripMenuItem
        '
        LogerrqueryToolStripMenuItem.Name = "LogerrqueryToolStripMenuItem"
        LogerrqueryToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LogerrqueryToolStripMenuItem.Text = "logerrquery <id> <attribute> <start> <interval> <skip> <limit> <errors>"
        '
        'LogerrstatusToolStripMenuItem
        '
        LogerrstatusToolStripMenuItem.Name = "LogerrstatusToolStripMenuItem"
        LogerrstatusToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LogerrstatusToolStripMenuItem.Text = "logerrstatus"
        '
        'LoginfoqueryToolStripMenuItem
        '
        LoginfoqueryToolStripMenuItem.Name = "LoginfoqueryToolStripMenuItem"
        LoginfoqueryToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LoginfoqueryToolStripMenuItem.Text = "loginfoquery <id> <attribute> <start> <interval> <skip> <limit> <types> <customs> <polls> <statuses> <errors>"
        '
        'LoginfostatusToolStripMenuItem
        '
        LoginfostatusToolStripMenuItem.Name = "LoginfostatusToolStripMenuItem"
        LoginfostatusToolStripMenuItem.Size = New System.Drawing.Size(683, 22)
        LoginfostatusToolStripMenuItem.Text = "loginfostatus"
        '
        'ApplicationControllerToolStripMenuItem
        '
        ApplicationControllerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {UpactivateToolStripMenuItem, UpswitchToolStripMenuItem, UpstatusToolStripMenuItem, Me.ApprestartToolStripMenuItem})
        ApplicationControllerToolStripMenuItem.Name = "ApplicationControllerToolStripMenuItem"
        ApplicationControllerToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        ApplicationControllerToolStripMenuItem.Text = "Application Controller"
        '
        'UpactivateToolStripMenuItem
        '
        UpactivateToolStripMenuItem.Name = "UpactivateToolStripMenuItem"
        UpactivateToolStripMenuItem.Size = New System.Drawing.Size(711, 22)
        UpactivateToolStripMenuItem.Text = "upactivate <""normal""|""forced""> <""ac""> <""program""|""data""> <index>"
        '
        'UpswitchToolStripMenuItem
        '
        UpswitchToolStripMenuItem.Name = "UpswitchToolStripMenuItem"
        UpswitchToolStripMenuItem.Size = New System.Drawing.Size(711, 22)
        UpswitchToolStripMenuItem.Text = "upswitch <""no""|""normal""|"" forced""> <""ac""> <""program""|""data""> <index> <version> <size> <checksum> <description>"
        '
        'UpstatusToolStripMenuItem
        '
        UpstatusToolStripMenuItem.Name = "UpstatusToolStripMenuItem"
        UpstatusToolStripMenuItem.Size = New System.Drawing.Size(711, 22)
        UpstatusToolStripMenuItem.Text = "upstatus <""ac""> <""program""|""data""> <index>"
        '
        'ApprestartToolStripMenuItem
        '
        Me.ApprestartToolStripMenuItem.Name = "ApprestartToolStripMenuItem"
        Me.ApprestartToolStripMenuItem.Size = New System.Drawing.Size(711, 22)
        Me.ApprestartToolStripMenuItem.Text = "apprestart"
        '
        'ConfigurationBasicToolStripMenuItem
        '
        ConfigurationBasicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {AccessToolStripMenuItem, Getprm1ToolStripMenuItem, Setprm1ToolStripMenuItem, Setprmsav1ToolStripMenuItem, Dfltprm1ToolStripMenuItem, Readprm1ToolStripMenuItem, Saveprm1ToolStripMenuItem, XsumprmToolStripMenuItem, XsumrangeToolStripMenuItem, PrminfoToolStripMenuItem})
        ConfigurationBasicToolStripMenuItem.Name = "ConfigurationBasicToolStripMenuItem"
        ConfigurationBasicToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        ConfigurationBasicToolStripMenuItem.Text = "Configuration (Basic)"
        '
        'AccessToolStripMenuItem
        '
        AccessToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        AccessToolStripMenuItem.Name = "AccessToolStripMenuItem"
        AccessToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        AccessToolStripMenuItem.Text = "access <level 0-2|""a""|""u""|""p""> <password>"
        AccessToolStripMenuItem.ToolTipText = "Set access level"
        '
        'Getprm1ToolStripMenuItem
        '
        Getprm1ToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Getprm1ToolStripMenuItem.Name = "Getprm1ToolStripMenuItem"
        Getprm1ToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Getprm1ToolStripMenuItem.Text = "getprm <parameter>"
        Getprm1ToolStripMenuItem.ToolTipText = "Get configuration parameter value from RAM"
        '
        'Setprm1ToolStripMenuItem
        '
        Setprm1ToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Setprm1ToolStripMenuItem.Name = "Setprm1ToolStripMenuItem"
        Setprm1ToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Setprm1ToolStripMenuItem.Text = "setprm <parameter> <value>"
        Setprm1ToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM"
        '
        'Setprmsav1ToolStripMenuItem
        '
        Setprmsav1ToolStripMenuItem.Name = "Setprmsav1ToolStripMenuItem"
        Setprmsav1ToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Setprmsav1ToolStripMenuItem.Text = "setprmsav <parameter> <value>"
        Setprmsav1ToolStripMenuItem.ToolTipText = "Set configuration parameter value to RAM and move parameters (RAM->Flash)"
        '
        'Dfltprm1ToolStripMenuItem
        '
        Dfltprm1ToolStripMenuItem.Name = "Dfltprm1ToolStripMenuItem"
        Dfltprm1ToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Dfltprm1ToolStripMenuItem.Text = "dfltprm <map> <parameter>"
        Dfltprm1ToolStripMenuItem.ToolTipText = "Move configuration parameters (ROM->RAM)"
        '
        'Readprm1ToolStripMenuItem
        '
        Readprm1ToolStripMenuItem.Name = "Readprm1ToolStripMenuItem"
        Readprm1ToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Readprm1ToolStripMenuItem.Text = "readprm <map> <parameter>"
        Readprm1ToolStripMenuItem.ToolTipText = "Move configuration parameters (Flash->RAM)"
        '
        'Saveprm1ToolStripMenuItem
        '
        Saveprm1ToolStripMenuItem.Name = "Saveprm1ToolStripMenuItem"
        Saveprm1ToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Saveprm1ToolStripMenuItem.Text = "saveprm <map> <parameter>"
        Saveprm1ToolStripMenuItem.ToolTipText = "Move configuration parameters (RAM->Flash)"
        '
        'XsumprmToolStripMenuItem
        '
        XsumprmToolStripMenuItem.Name = "XsumprmToolStripMenuItem"
        XsumprmToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        XsumprmToolStripMenuItem.Text = "xsumprm <map> <location>"
        XsumprmToolStripMenuItem.ToolTipText = "Calculate configuration parameter checksum"
        '
        'XsumrangeToolStripMenuItem
        '
        XsumrangeToolStripMenuItem.Name = "XsumrangeToolStripMenuItem"
        XsumrangeToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        XsumrangeToolStripMenuItem.Text = "xsumrange <map> <location> <start> <end>"
        XsumrangeToolStripMenuItem.ToolTipText = "Calculate configuration parameter checksum over range"
        '
        'PrminfoToolStripMenuItem
        '
        PrminfoToolStripMenuItem.Name = "PrminfoToolStripMenuItem"
        PrminfoToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        PrminfoToolStripMenuItem.Text = "prminfo <parameter>"
        '
        'FlashDiskExtendedToolStripMenuItem
        '
        FlashDiskExtendedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {FdlrgfilerdatToolStripMenuItem, FdlrgfilewratToolStripMenuItem, FdlrgfilestatToolStripMenuItem, FdlrgfilectrlToolStripMenuItem, FdlrgfileseekToolStripMenuItem})
        FlashDiskExtendedToolStripMenuItem.Name = "FlashDiskExtendedToolStripMenuItem"
        FlashDiskExtendedToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        FlashDiskExtendedToolStripMenuItem.Text = "Flash Disk (Extended)"
        '
        'FdlrgfilerdatToolStripMenuItem
        '
        FdlrgfilerdatToolStripMenuItem.Name = "FdlrgfilerdatToolStripMenuItem"
        FdlrgfilerdatToolStripMenuItem.Size = New System.Drawing.Size(690, 22)
        FdlrgfilerdatToolStripMenuItem.Text = "fdlrgfilerdat <file 0-f> <offset> <length>"
        '
        'FdlrgfilewratToolStripMenuItem
        '
        FdlrgfilewratToolStripMenuItem.Name = "FdlrgfilewratToolStripMenuItem"
        FdlrgfilewratToolStripMenuItem.Size = New System.Drawing.Size(690, 22)
        FdlrgfilewratToolStripMenuItem.Text = "fdlrgfilewrat <file 0-f> <offset> <data1 data2 ...>"
        '
        'FdlrgfilestatToolStripMenuItem
        '
        FdlrgfilestatToolStripMenuItem.Name = "FdlrgfilestatToolStripMenuItem"
        FdlrgfilestatToolStripMenuItem.Size = New System.Drawing.Size(690, 22)
        FdlrgfilestatToolStripMenuItem.Text = "fdlrgfilestat <all | file 0-f>"
        '
        'FdlrgfilectrlToolStripMenuItem
        '
        FdlrgfilectrlToolStripMenuItem.Name = "FdlrgfilectrlToolStripMenuItem"
        FdlrgfilectrlToolStripMenuItem.Size = New System.Drawing.Size(690, 22)
        FdlrgfilectrlToolStripMenuItem.Text = "fdlrgfilectrl <file 0-f> <""new""|""del""|""en""|""dis""|""set""|""get""> <""wracs""|""r" & _
            "dacs""|""wrao""|""rdao""|""cksm""|""size""|""ver""|""lock"">"
        '
        'FdlrgfileseekToolStripMenuItem
        '
        FdlrgfileseekToolStripMenuItem.Name = "FdlrgfileseekToolStripMenuItem"
        FdlrgfileseekToolStripMenuItem.Size = New System.Drawing.Size(690, 22)
        FdlrgfileseekToolStripMenuItem.Text = "fdlrgfileseek <file 0-f> <offset>"
        '
        'CddirectoryToolStripMenuItem
        '
        CddirectoryToolStripMenuItem.Name = "CddirectoryToolStripMenuItem"
        CddirectoryToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        CddirectoryToolStripMenuItem.Text = "cd <directory>"
        '
        'ComToolStripMenuItem
        '
        ComToolStripMenuItem.Name = "ComToolStripMenuItem"
        ComToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        ComToolStripMenuItem.Text = "com <port (decimal)>"
        '
        'DispmapbitmapToolStripMenuItem
        '
        DispmapbitmapToolStripMenuItem.Name = "DispmapbitmapToolStripMenuItem"
        DispmapbitmapToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        DispmapbitmapToolStripMenuItem.Text = "dispmap <bitmap>"
        '
        'DtimesecondsToolStripMenuItem
        '
        DtimesecondsToolStripMenuItem.Name = "DtimesecondsToolStripMenuItem"
        DtimesecondsToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        DtimesecondsToolStripMenuItem.Text = "dtime <seconds>"
        '
        'LogtextToolStripMenuItem
        '
        LogtextToolStripMenuItem.Name = "LogtextToolStripMenuItem"
        LogtextToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        LogtextToolStripMenuItem.Text = "log <text>"
        '
        'WakeupToolStripMenuItem
        '
        WakeupToolStripMenuItem.Name = "WakeupToolStripMenuItem"
        WakeupToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        WakeupToolStripMenuItem.Text = "wakeup"
        '
        'LogtofilenameToolStripMenuItem
        '
        LogtofilenameToolStripMenuItem.Name = "LogtofilenameToolStripMenuItem"
        LogtofilenameToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        LogtofilenameToolStripMenuItem.Text = "logto <filename>"
        '
        'DelaysecondsToolStripMenuItem
        '
        DelaysecondsToolStripMenuItem.Name = "DelaysecondsToolStripMenuItem"
        DelaysecondsToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        DelaysecondsToolStripMenuItem.Text = "delay <milliseconds>"
        '
        'SockethostportToolStripMenuItem
        '
        SockethostportToolStripMenuItem.Name = "SockethostportToolStripMenuItem"
        SockethostportToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        SockethostportToolStripMenuItem.Text = "socket <host> <port (decimal)>"
        '
        'TimestamponOffDateToolStripMenuItem
        '
        TimestamponOffDateToolStripMenuItem.Name = "TimestamponOffDateToolStripMenuItem"
        TimestamponOffDateToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        TimestamponOffDateToolStripMenuItem.Text = "timestamp <""off""|""localtime""|""localdate""|""utctime""|""utcdate"">"
        '
        'ReturnmsgToolStripMenuItem
        '
        ReturnmsgToolStripMenuItem.Name = "ReturnmsgToolStripMenuItem"
        ReturnmsgToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        ReturnmsgToolStripMenuItem.Text = "returnmsg <message descriptor> <data1 data2 ... data8>"
        '
        'BrToolStripMenuItem
        '
        BrToolStripMenuItem.Name = "BrToolStripMenuItem"
        BrToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        BrToolStripMenuItem.Text = "br <""1200""|""2400""|""9600""|""19200""|""38400""|""57600""|""115200"">"
        '
        'WrextioToolStripMenuItem
        '
        WrextioToolStripMenuItem.Name = "WrextioToolStripMenuItem"
        WrextioToolStripMenuItem.Size = New System.Drawing.Size(583, 22)
        WrextioToolStripMenuItem.Text = "wrextio <line 1-8> <state 0-1>"
        '
        'RdextioToolStripMenuItem
        '
        RdextioToolStripMenuItem.Name = "RdextioToolStripMenuItem"
        RdextioToolStripMenuItem.Size = New System.Drawing.Size(583, 22)
        RdextioToolStripMenuItem.Text = "rdextio <line 1-8>"
        '
        'RdextiooutToolStripMenuItem
        '
        RdextiooutToolStripMenuItem.Name = "RdextiooutToolStripMenuItem"
        RdextiooutToolStripMenuItem.Size = New System.Drawing.Size(583, 22)
        RdextiooutToolStripMenuItem.Text = "rdextioout <line 1-8>"
        '
        'SetextioToolStripMenuItem
        '
        SetextioToolStripMenuItem.Name = "SetextioToolStripMenuItem"
        SetextioToolStripMenuItem.Size = New System.Drawing.Size(583, 22)
        SetextioToolStripMenuItem.Text = "setextio <line 1-8> <""din""|""dout""|""vin""|""iin""|""pwm""|""test""> <level 0-1> <la" & _
            "tch ""fall""|""rise""|""any"">"
        '
        'PollmsgToolStripMenuItem
        '
        PollmsgToolStripMenuItem.Name = "PollmsgToolStripMenuItem"
        PollmsgToolStripMenuItem.Size = New System.Drawing.Size(678, 22)
        PollmsgToolStripMenuItem.Text = "pollmsg <poll number>"
        '
        'SendhexToolStripMenuItem
        '
        SendhexToolStripMenuItem.Name = "SendhexToolStripMenuItem"
        SendhexToolStripMenuItem.Size = New System.Drawing.Size(678, 22)
        SendhexToolStripMenuItem.Text = "sendhex <data1 data2 ...>"
        '
        'SendmsgToolStripMenuItem
        '
        SendmsgToolStripMenuItem.Name = "SendmsgToolStripMenuItem"
        SendmsgToolStripMenuItem.Size = New System.Drawing.Size(678, 22)
        SendmsgToolStripMenuItem.Text = "sendmsg <""s""|""g""|""sg""> <""stat""|""cfg""|""umsg""|""port""|""swdl""|""iam""|""fdisk""|""adv" & _
            "cfg""|""log""> <type> <data1 data2 ...>"
        '
        'HelpListToolStripMenuItem
        '
        HelpListToolStripMenuItem.Name = "HelpListToolStripMenuItem"
        HelpListToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        HelpListToolStripMenuItem.Text = "?"
        '
        'HelpCommandToolStripMenuItem
        '
        HelpCommandToolStripMenuItem.Name = "HelpCommandToolStripMenuItem"
        HelpCommandToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        HelpCommandToolStripMenuItem.Text = "? <command>"
        '
        'FopenToolStripMenuItem
        '
        FopenToolStripMenuItem.Name = "FopenToolStripMenuItem"
        FopenToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        FopenToolStripMenuItem.Text = "fopen <file>"
        '
        'FstatToolStripMenuItem
        '
        FstatToolStripMenuItem.Name = "FstatToolStripMenuItem"
        FstatToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        FstatToolStripMenuItem.Text = "fstat"
        '
        'FcloseToolStripMenuItem
        '
        FcloseToolStripMenuItem.Name = "FcloseToolStripMenuItem"
        FcloseToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        FcloseToolStripMenuItem.Text = "fclose <stream id>"
        '
        'QuitToolStripMenuItem
        '
        QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        QuitToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        QuitToolStripMenuItem.Text = "quit"
        '
        'ConsoleToolStripMenuItem
        '
        ConsoleToolStripMenuItem.Name = "ConsoleToolStripMenuItem"
        ConsoleToolStripMenuItem.Size = New System.Drawing.Size(678, 22)
        ConsoleToolStripMenuItem.Text = "console <text>"
        '
        'FlogToolStripMenuItem
        '
        FlogToolStripMenuItem.Name = "FlogToolStripMenuItem"
        FlogToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        FlogToolStripMenuItem.Text = "flog <stream id> <""off""|""on"">"
        '
        'FdispToolStripMenuItem
        '
        FdispToolStripMenuItem.Name = "FdispToolStripMenuItem"
        FdispToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
        FdispToolStripMenuItem.Text = "fdisp <stream id> <""off""|""on"">"
        '
        'PollToolStripMenuItem
        '
        Me.PollToolStripMenuItem.Name = "PollToolStripMenuItem"
        Me.PollToolStripMenuItem.Size = New System.Drawing.Size(678, 22)
        Me.PollToolStripMenuItem.Text = "poll <poll number>"
        '
        'LogTextBox
        '
        Me.LogTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.LogTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogTextBox.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogTextBox.HideSelection = False
        Me.LogTextBox.Location = New System.Drawing.Point(0, 150)
        Me.LogTextBox.Name = "LogTextBox"
        Me.LogTextBox.ReadOnly = True
        Me.LogTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.LogTextBox.Size = New System.Drawing.Size(704, 217)
        Me.LogTextBox.TabIndex = 1
        Me.LogTextBox.Text = ""
        Me.LogTextBox.WordWrap = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ScriptToolStripMenuItem, Me.CommandToolStripMenuItem, Me.HelpToolStripMenuItem, Me.SearchToolStripComboBox})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(704, 27)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.ConnectToToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.PauseToolStripMenuItem, Me.ToolStripMenuItem3, Me.StartLogToolStripMenuItem, Me.StopLogToolStripMenuItem, Me.ToolStripMenuItem6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 23)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ConnectToolStripMenuItem.Text = "Connect"
        '
        'ConnectToToolStripMenuItem
        '
        Me.ConnectToToolStripMenuItem.Name = "ConnectToToolStripMenuItem"
        Me.ConnectToToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ConnectToToolStripMenuItem.Text = "Connect To..."
        '
        'DisconnectToolStripMenuItem
        '
        Me.DisconnectToolStripMenuItem.Name = "DisconnectToolStripMenuItem"
        Me.DisconnectToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.DisconnectToolStripMenuItem.Text = "Disconnect"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Image = CType(resources.GetObject("PauseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.PauseToolStripMenuItem.Text = "Pause"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(142, 6)
        '
        'StartLogToolStripMenuItem
        '
        Me.StartLogToolStripMenuItem.Name = "StartLogToolStripMenuItem"
        Me.StartLogToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.StartLogToolStripMenuItem.Text = "Start Log..."
        '
        'StopLogToolStripMenuItem
        '
        Me.StopLogToolStripMenuItem.Enabled = False
        Me.StopLogToolStripMenuItem.Name = "StopLogToolStripMenuItem"
        Me.StopLogToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.StopLogToolStripMenuItem.Text = "Stop Log"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(142, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem1, Me.FindToolStripMenuItem, Me.FindPreviousToolStripMenuItem, Me.FindNextToolStripMenuItem, Me.ClearFindToolStripMenuItem, Me.ToolStripMenuItem4, Me.SelectAllToolStripMenuItem, Me.ToolStripMenuItem5, Me.DeleteAllToolStripMenuItem, Me.AutoDeleteToolStripMenuItem, Me.ToolStripMenuItem2, Me.AutoCompleteToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 23)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(217, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Image = CType(resources.GetObject("FindToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'FindPreviousToolStripMenuItem
        '
        Me.FindPreviousToolStripMenuItem.Image = CType(resources.GetObject("FindPreviousToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FindPreviousToolStripMenuItem.Name = "FindPreviousToolStripMenuItem"
        Me.FindPreviousToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.FindPreviousToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.FindPreviousToolStripMenuItem.Text = "Find Previous"
        '
        'FindNextToolStripMenuItem
        '
        Me.FindNextToolStripMenuItem.Image = CType(resources.GetObject("FindNextToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FindNextToolStripMenuItem.Name = "FindNextToolStripMenuItem"
        Me.FindNextToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.FindNextToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.FindNextToolStripMenuItem.Text = "Find Next"
        '
        'ClearFindToolStripMenuItem
        '
        Me.ClearFindToolStripMenuItem.Image = CType(resources.GetObject("ClearFindToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClearFindToolStripMenuItem.Name = "ClearFindToolStripMenuItem"
        Me.ClearFindToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ClearFindToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ClearFindToolStripMenuItem.Text = "Clear Find"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(217, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(217, 6)
        '
        'DeleteAllToolStripMenuItem
        '
        Me.DeleteAllToolStripMenuItem.Name = "DeleteAllToolStripMenuItem"
        Me.DeleteAllToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DeleteAllToolStripMenuItem.Text = "Delete All"
        '
        'AutoDeleteToolStripMenuItem
        '
        Me.AutoDeleteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Delete1ToolStripMenuItem, Me.Delete2ToolStripMenuItem, Me.Delete3ToolStripMenuItem, Me.Delete0ToolStripMenuItem})
        Me.AutoDeleteToolStripMenuItem.Name = "AutoDeleteToolStripMenuItem"
        Me.AutoDeleteToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AutoDeleteToolStripMenuItem.Text = "Auto Delete"
        '
        'Delete1ToolStripMenuItem
        '
        Me.Delete1ToolStripMenuItem.Name = "Delete1ToolStripMenuItem"
        Me.Delete1ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Delete1ToolStripMenuItem.Tag = "100"
        Me.Delete1ToolStripMenuItem.Text = "Keep 100 Lines"
        '
        'Delete2ToolStripMenuItem
        '
        Me.Delete2ToolStripMenuItem.Name = "Delete2ToolStripMenuItem"
        Me.Delete2ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Delete2ToolStripMenuItem.Tag = "1000"
        Me.Delete2ToolStripMenuItem.Text = "Keep 1000 Lines"
        '
        'Delete3ToolStripMenuItem
        '
        Me.Delete3ToolStripMenuItem.Name = "Delete3ToolStripMenuItem"
        Me.Delete3ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Delete3ToolStripMenuItem.Tag = "10000"
        Me.Delete3ToolStripMenuItem.Text = "Keep 10000 Lines"
        '
        'Delete0ToolStripMenuItem
        '
        Me.Delete0ToolStripMenuItem.Name = "Delete0ToolStripMenuItem"
        Me.Delete0ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Delete0ToolStripMenuItem.Tag = "0"
        Me.Delete0ToolStripMenuItem.Text = "Keep All"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(217, 6)
        '
        'AutoCompleteToolStripMenuItem
        '
        Me.AutoCompleteToolStripMenuItem.Name = "AutoCompleteToolStripMenuItem"
        Me.AutoCompleteToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AutoCompleteToolStripMenuItem.Text = "Auto Complete Commands"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WordWrapToolStripMenuItem, Me.FontToolStripMenuItem, Me.ViewRawToolStripMenuItem, Me.TimestampToolStripMenuItem, Me.ToolStripMenuItem9, Me.SimulateGPSToolStripMenuItem, Me.SimulateGPSRateToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 23)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'WordWrapToolStripMenuItem
        '
        Me.WordWrapToolStripMenuItem.Name = "WordWrapToolStripMenuItem"
        Me.WordWrapToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.WordWrapToolStripMenuItem.Text = "Word Wrap"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Image = CType(resources.GetObject("FontToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FontToolStripMenuItem.Text = "Font..."
        '
        'ViewRawToolStripMenuItem
        '
        Me.ViewRawToolStripMenuItem.Name = "ViewRawToolStripMenuItem"
        Me.ViewRawToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ViewRawToolStripMenuItem.Text = "Raw Data"
        '
        'TimestampToolStripMenuItem
        '
        Me.TimestampToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Timestamp0ToolStripMenuItem, Me.Timestamp1ToolStripMenuItem, Me.Timestamp2ToolStripMenuItem, Me.Timestamp3ToolStripMenuItem, Me.Timestamp4ToolStripMenuItem})
        Me.TimestampToolStripMenuItem.Name = "TimestampToolStripMenuItem"
        Me.TimestampToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.TimestampToolStripMenuItem.Text = "Timestamp"
        '
        'Timestamp0ToolStripMenuItem
        '
        Me.Timestamp0ToolStripMenuItem.Name = "Timestamp0ToolStripMenuItem"
        Me.Timestamp0ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Timestamp0ToolStripMenuItem.Tag = "0"
        Me.Timestamp0ToolStripMenuItem.Text = "None"
        '
        'Timestamp1ToolStripMenuItem
        '
        Me.Timestamp1ToolStripMenuItem.Name = "Timestamp1ToolStripMenuItem"
        Me.Timestamp1ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Timestamp1ToolStripMenuItem.Tag = "1"
        Me.Timestamp1ToolStripMenuItem.Text = "Local Time"
        '
        'Timestamp2ToolStripMenuItem
        '
        Me.Timestamp2ToolStripMenuItem.Name = "Timestamp2ToolStripMenuItem"
        Me.Timestamp2ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Timestamp2ToolStripMenuItem.Tag = "2"
        Me.Timestamp2ToolStripMenuItem.Text = "Local Date and Time"
        '
        'Timestamp3ToolStripMenuItem
        '
        Me.Timestamp3ToolStripMenuItem.Name = "Timestamp3ToolStripMenuItem"
        Me.Timestamp3ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Timestamp3ToolStripMenuItem.Tag = "3"
        Me.Timestamp3ToolStripMenuItem.Text = "UTC Time"
        '
        'Timestamp4ToolStripMenuItem
        '
        Me.Timestamp4ToolStripMenuItem.Name = "Timestamp4ToolStripMenuItem"
        Me.Timestamp4ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Timestamp4ToolStripMenuItem.Tag = "4"
        Me.Timestamp4ToolStripMenuItem.Text = "UTC Date and Time"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(167, 6)
        '
        'SimulateGPSToolStripMenuItem
        '
        Me.SimulateGPSToolStripMenuItem.Name = "SimulateGPSToolStripMenuItem"
        Me.SimulateGPSToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SimulateGPSToolStripMenuItem.Text = "Simulate GPS"
        '
        'SimulateGPSRateToolStripMenuItem
        '
        Me.SimulateGPSRateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GpsRate0ToolStripMenuItem, Me.GpsRate2ToolStripMenuItem, Me.GpsRate5ToolStripMenuItem, Me.GpsRate10ToolStripMenuItem, Me.GpsRate30ToolStripMenuItem, Me.GpsRate60ToolStripMenuItem})
        Me.SimulateGPSRateToolStripMenuItem.Name = "SimulateGPSRateToolStripMenuItem"
        Me.SimulateGPSRateToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SimulateGPSRateToolStripMenuItem.Text = "Simulate GPS Rate"
        '
        'GpsRate0ToolStripMenuItem
        '
        Me.GpsRate0ToolStripMenuItem.Name = "GpsRate0ToolStripMenuItem"
        Me.GpsRate0ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.GpsRate0ToolStripMenuItem.Tag = "0"
        Me.GpsRate0ToolStripMenuItem.Text = "Never"
        '
        'GpsRate2ToolStripMenuItem
        '
        Me.GpsRate2ToolStripMenuItem.Name = "GpsRate2ToolStripMenuItem"
        Me.GpsRate2ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.GpsRate2ToolStripMenuItem.Tag = "3"
        Me.GpsRate2ToolStripMenuItem.Text = "3 Seconds"
        '
        'GpsRate5ToolStripMenuItem
        '
        Me.GpsRate5ToolStripMenuItem.Name = "GpsRate5ToolStripMenuItem"
        Me.GpsRate5ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.GpsRate5ToolStripMenuItem.Tag = "5"
        Me.GpsRate5ToolStripMenuItem.Text = "5 Seconds"
        '
        'GpsRate10ToolStripMenuItem
        '
        Me.GpsRate10ToolStripMenuItem.Name = "GpsRate10ToolStripMenuItem"
        Me.GpsRate10ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.GpsRate10ToolStripMenuItem.Tag = "10"
        Me.GpsRate10ToolStripMenuItem.Text = "10 Seconds"
        '
        'GpsRate30ToolStripMenuItem
        '
        Me.GpsRate30ToolStripMenuItem.Name = "GpsRate30ToolStripMenuItem"
        Me.GpsRate30ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.GpsRate30ToolStripMenuItem.Tag = "30"
        Me.GpsRate30ToolStripMenuItem.Text = "30 Seconds"
        '
        'GpsRate60ToolStripMenuItem
        '
        Me.GpsRate60ToolStripMenuItem.Name = "GpsRate60ToolStripMenuItem"
        Me.GpsRate60ToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.GpsRate60ToolStripMenuItem.Tag = "60"
        Me.GpsRate60ToolStripMenuItem.Text = "60 Seconds"
        '
        'ScriptToolStripMenuItem
        '
        Me.ScriptToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScriptRunToolStripMenuItem, Me.ScriptStopToolStripMenuItem, Me.ToolStripMenuItem7, Me.ScriptCurrentDirectoryToolStripMenuItem})
        Me.ScriptToolStripMenuItem.Name = "ScriptToolStripMenuItem"
        Me.ScriptToolStripMenuItem.Size = New System.Drawing.Size(49, 23)
        Me.ScriptToolStripMenuItem.Text = "Script"
        '
        'ScriptRunToolStripMenuItem
        '
        Me.ScriptRunToolStripMenuItem.Image = CType(resources.GetObject("ScriptRunToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScriptRunToolStripMenuItem.Name = "ScriptRunToolStripMenuItem"
        Me.ScriptRunToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ScriptRunToolStripMenuItem.Text = "Run Legacy Script..."
        '
        'ScriptStopToolStripMenuItem
        '
        Me.ScriptStopToolStripMenuItem.Image = CType(resources.GetObject("ScriptStopToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScriptStopToolStripMenuItem.Name = "ScriptStopToolStripMenuItem"
        Me.ScriptStopToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ScriptStopToolStripMenuItem.Text = "Stop"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(174, 6)
        '
        'ScriptCurrentDirectoryToolStripMenuItem
        '
        Me.ScriptCurrentDirectoryToolStripMenuItem.Image = CType(resources.GetObject("ScriptCurrentDirectoryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ScriptCurrentDirectoryToolStripMenuItem.Name = "ScriptCurrentDirectoryToolStripMenuItem"
        Me.ScriptCurrentDirectoryToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ScriptCurrentDirectoryToolStripMenuItem.Text = "Current Directory..."
        '
        'CommandToolStripMenuItem
        '
        Me.CommandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LocalCommandsToolStripMenuItem, ConfigurationBasicToolStripMenuItem, ConfigurationExtendedToolStripMenuItem, TerminalStatusToolStripMenuItem, AdvancedTerminalConfigurationToolStripMenuItem, MessageDatabaseToolStripMenuItem, Me.APIPortBasicToolStripMenuItem, APIPortUnitControlToolStripMenuItem, Me.APIPortIOToolStripMenuItem, FirmwareDownloadToolStripMenuItem, FlashDiskBasicToolStripMenuItem, FlashDiskExtendedToolStripMenuItem, DataLogToolStripMenuItem, ApplicationControllerToolStripMenuItem, Me.OtherToolStripMenuItem})
        Me.CommandToolStripMenuItem.Name = "CommandToolStripMenuItem"
        Me.CommandToolStripMenuItem.Size = New System.Drawing.Size(76, 23)
        Me.CommandToolStripMenuItem.Text = "Command"
        '
        'LocalCommandsToolStripMenuItem
        '
        Me.LocalCommandsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {HelpListToolStripMenuItem, HelpCommandToolStripMenuItem, ComToolStripMenuItem, SockethostportToolStripMenuItem, BrToolStripMenuItem, DispmapbitmapToolStripMenuItem, WakeupToolStripMenuItem, CddirectoryToolStripMenuItem, LogtofilenameToolStripMenuItem, LogtextToolStripMenuItem, TimestamponOffDateToolStripMenuItem, DelaysecondsToolStripMenuItem, FopenToolStripMenuItem, FstatToolStripMenuItem, FlogToolStripMenuItem, FdispToolStripMenuItem, FcloseToolStripMenuItem, ReturnmsgToolStripMenuItem, DtimesecondsToolStripMenuItem, QuitToolStripMenuItem})
        Me.LocalCommandsToolStripMenuItem.Name = "LocalCommandsToolStripMenuItem"
        Me.LocalCommandsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.LocalCommandsToolStripMenuItem.Text = "Local"
        '
        'APIPortBasicToolStripMenuItem
        '
        Me.APIPortBasicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RdportToolStripMenuItem, Me.WrportToolStripMenuItem})
        Me.APIPortBasicToolStripMenuItem.Name = "APIPortBasicToolStripMenuItem"
        Me.APIPortBasicToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.APIPortBasicToolStripMenuItem.Text = "API Port (Basic)"
        '
        'RdportToolStripMenuItem
        '
        Me.RdportToolStripMenuItem.Name = "RdportToolStripMenuItem"
        Me.RdportToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.RdportToolStripMenuItem.Text = "rdport <module> <port> <bits>"
        '
        'WrportToolStripMenuItem
        '
        Me.WrportToolStripMenuItem.Name = "WrportToolStripMenuItem"
        Me.WrportToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.WrportToolStripMenuItem.Text = "wrport <module> <port> <bits> <data1 data2 ...>"
        '
        'APIPortIOToolStripMenuItem
        '
        Me.APIPortIOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {WrextioToolStripMenuItem, RdextioToolStripMenuItem, RdextiooutToolStripMenuItem, SetextioToolStripMenuItem})
        Me.APIPortIOToolStripMenuItem.Name = "APIPortIOToolStripMenuItem"
        Me.APIPortIOToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.APIPortIOToolStripMenuItem.Text = "API Port (I/O)"
        '
        'OtherToolStripMenuItem
        '
        Me.OtherToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {PollmsgToolStripMenuItem, Me.PollToolStripMenuItem, SendhexToolStripMenuItem, SendmsgToolStripMenuItem, Me.GpsrxnmeaToolStripMenuItem, ConsoleToolStripMenuItem})
        Me.OtherToolStripMenuItem.Name = "OtherToolStripMenuItem"
        Me.OtherToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.OtherToolStripMenuItem.Text = "Other"
        '
        'GpsrxnmeaToolStripMenuItem
        '
        Me.GpsrxnmeaToolStripMenuItem.Name = "GpsrxnmeaToolStripMenuItem"
        Me.GpsrxnmeaToolStripMenuItem.Size = New System.Drawing.Size(678, 22)
        Me.GpsrxnmeaToolStripMenuItem.Text = "gpsrx <nmea excluding ""$"" and ""*"">"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.WhatsThisToolStripMenuItem, Me.HelpDocumentationToolStripMenuItem, Me.ToolStripMenuItem8, Me.AboutDMRConsoleToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 23)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Image = CType(resources.GetObject("ContentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ContentsToolStripMenuItem.Text = "Contents"
        '
        'WhatsThisToolStripMenuItem
        '
        Me.WhatsThisToolStripMenuItem.Name = "WhatsThisToolStripMenuItem"
        Me.WhatsThisToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.WhatsThisToolStripMenuItem.Text = "What's This?"
        Me.WhatsThisToolStripMenuItem.Visible = False
        '
        'HelpDocumentationToolStripMenuItem
        '
        Me.HelpDocumentationToolStripMenuItem.Name = "HelpDocumentationToolStripMenuItem"
        Me.HelpDocumentationToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.HelpDocumentationToolStripMenuItem.Text = "Documentation"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(219, 6)
        '
        'AboutDMRConsoleToolStripMenuItem
        '
        Me.AboutDMRConsoleToolStripMenuItem.Name = "AboutDMRConsoleToolStripMenuItem"
        Me.AboutDMRConsoleToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AboutDMRConsoleToolStripMenuItem.Text = "About Command Console..."
        '
        'SearchToolStripComboBox
        '
        Me.SearchToolStripComboBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SearchToolStripComboBox.ForeColor = System.Drawing.Color.Silver
        Me.SearchToolStripComboBox.Name = "SearchToolStripComboBox"
        Me.SearchToolStripComboBox.Size = New System.Drawing.Size(150, 23)
        Me.SearchToolStripComboBox.Text = "Enter search text"
        '
        'ConsoleProcess
        '
        Me.ConsoleProcess.EnableRaisingEvents = True
        Me.ConsoleProcess.StartInfo.CreateNoWindow = True
        Me.ConsoleProcess.StartInfo.Domain = ""
        Me.ConsoleProcess.StartInfo.ErrorDialog = True
        Me.ConsoleProcess.StartInfo.FileName = "EllaNex.Console.exe"
        Me.ConsoleProcess.StartInfo.LoadUserProfile = False
        Me.ConsoleProcess.StartInfo.Password = Nothing
        Me.ConsoleProcess.StartInfo.RedirectStandardError = True
        Me.ConsoleProcess.StartInfo.RedirectStandardInput = True
        Me.ConsoleProcess.StartInfo.RedirectStandardOutput = True
        Me.ConsoleProcess.StartInfo.StandardErrorEncoding = Nothing
        Me.ConsoleProcess.StartInfo.StandardOutputEncoding = Nothing
        Me.ConsoleProcess.StartInfo.UserName = ""
        Me.ConsoleProcess.StartInfo.UseShellExecute = False
        Me.ConsoleProcess.SynchronizingObject = Me
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TimeToolStripStatusLabel, Me.LogToolStripStatusLabel, Me.ConnectToolStripStatusLabel, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 398)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(704, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TimeToolStripStatusLabel
        '
        Me.TimeToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.TimeToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.TimeToolStripStatusLabel.Name = "TimeToolStripStatusLabel"
        Me.TimeToolStripStatusLabel.Size = New System.Drawing.Size(689, 17)
        Me.TimeToolStripStatusLabel.Spring = True
        Me.TimeToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LogToolStripStatusLabel
        '
        Me.LogToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.LogToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LogToolStripStatusLabel.Name = "LogToolStripStatusLabel"
        Me.LogToolStripStatusLabel.Size = New System.Drawing.Size(4, 17)
        Me.LogToolStripStatusLabel.Visible = False
        '
        'ConnectToolStripStatusLabel
        '
        Me.ConnectToolStripStatusLabel.Name = "ConnectToolStripStatusLabel"
        Me.ConnectToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ScriptOpenFileDialog
        '
        Me.ScriptOpenFileDialog.DefaultExt = "txt"
        Me.ScriptOpenFileDialog.Filter = "Legacy Script files (*.txt)|*.txt|All files (*.*)|*.*"
        '
        'LogSaveFileDialog
        '
        Me.LogSaveFileDialog.DefaultExt = "txt"
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Enabled = True
        Me.UpdateTimer.Interval = 1000
        '
        'CommandToolStrip
        '
        Me.CommandToolStrip.CanOverflow = False
        Me.CommandToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CommandToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.CommandToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PromptToolStripLabel, Me.HelpToolStripButton})
        Me.CommandToolStrip.Location = New System.Drawing.Point(0, 367)
        Me.CommandToolStrip.Name = "CommandToolStrip"
        Me.CommandToolStrip.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.CommandToolStrip.Size = New System.Drawing.Size(704, 31)
        Me.CommandToolStrip.TabIndex = 0
        '
        'PromptToolStripLabel
        '
        Me.PromptToolStripLabel.Name = "PromptToolStripLabel"
        Me.PromptToolStripLabel.Size = New System.Drawing.Size(15, 20)
        Me.PromptToolStripLabel.Text = ">"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.HelpToolStripButton.Text = "Command Help (F1)"
        '
        'SearchToolStrip
        '
        Me.SearchToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchCancelToolStripButton, Me.SearchLastToolStripButton, Me.SearchNextToolStripButton, Me.SearchCountToolStripLabel, Me.SearchPreviousToolStripButton, Me.SearchFirstToolStripButton, Me.SummaryToolStripButton})
        Me.SearchToolStrip.Location = New System.Drawing.Point(0, 27)
        Me.SearchToolStrip.Name = "SearchToolStrip"
        Me.SearchToolStrip.Size = New System.Drawing.Size(704, 25)
        Me.SearchToolStrip.TabIndex = 5
        '
        'SearchCancelToolStripButton
        '
        Me.SearchCancelToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SearchCancelToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SearchCancelToolStripButton.Image = CType(resources.GetObject("SearchCancelToolStripButton.Image"), System.Drawing.Image)
        Me.SearchCancelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchCancelToolStripButton.Name = "SearchCancelToolStripButton"
        Me.SearchCancelToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SearchCancelToolStripButton.Text = "Cancel"
        '
        'SearchLastToolStripButton
        '
        Me.SearchLastToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SearchLastToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SearchLastToolStripButton.Image = CType(resources.GetObject("SearchLastToolStripButton.Image"), System.Drawing.Image)
        Me.SearchLastToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchLastToolStripButton.Name = "SearchLastToolStripButton"
        Me.SearchLastToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SearchLastToolStripButton.Text = "Last"
        '
        'SearchNextToolStripButton
        '
        Me.SearchNextToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SearchNextToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SearchNextToolStripButton.Image = CType(resources.GetObject("SearchNextToolStripButton.Image"), System.Drawing.Image)
        Me.SearchNextToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchNextToolStripButton.Name = "SearchNextToolStripButton"
        Me.SearchNextToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SearchNextToolStripButton.Text = "Next"
        '
        'SearchCountToolStripLabel
        '
        Me.SearchCountToolStripLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SearchCountToolStripLabel.Name = "SearchCountToolStripLabel"
        Me.SearchCountToolStripLabel.Size = New System.Drawing.Size(36, 22)
        Me.SearchCountToolStripLabel.Text = "0 of 0"
        '
        'SearchPreviousToolStripButton
        '
        Me.SearchPreviousToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SearchPreviousToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SearchPreviousToolStripButton.Image = CType(resources.GetObject("SearchPreviousToolStripButton.Image"), System.Drawing.Image)
        Me.SearchPreviousToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchPreviousToolStripButton.Name = "SearchPreviousToolStripButton"
        Me.SearchPreviousToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SearchPreviousToolStripButton.Text = "Previous"
        '
        'SearchFirstToolStripButton
        '
        Me.SearchFirstToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SearchFirstToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SearchFirstToolStripButton.Image = CType(resources.GetObject("SearchFirstToolStripButton.Image"), System.Drawing.Image)
        Me.SearchFirstToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchFirstToolStripButton.Name = "SearchFirstToolStripButton"
        Me.SearchFirstToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SearchFirstToolStripButton.Text = "First"
        '
        'SummaryToolStripButton
        '
        Me.SummaryToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SummaryToolStripButton.CheckOnClick = True
        Me.SummaryToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SummaryToolStripButton.Image = CType(resources.GetObject("SummaryToolStripButton.Image"), System.Drawing.Image)
        Me.SummaryToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SummaryToolStripButton.Name = "SummaryToolStripButton"
        Me.SummaryToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SummaryToolStripButton.Text = "Search Summary"
        '
        'SearchListBox
        '
        Me.SearchListBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.SearchListBox.FormattingEnabled = True
        Me.SearchListBox.Location = New System.Drawing.Point(0, 52)
        Me.SearchListBox.Name = "SearchListBox"
        Me.SearchListBox.Size = New System.Drawing.Size(704, 95)
        Me.SearchListBox.TabIndex = 6
        '
        'SearchSplitter
        '
        Me.SearchSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.SearchSplitter.Location = New System.Drawing.Point(0, 147)
        Me.SearchSplitter.Name = "SearchSplitter"
        Me.SearchSplitter.Size = New System.Drawing.Size(704, 3)
        Me.SearchSplitter.TabIndex = 7
        Me.SearchSplitter.TabStop = False
        '
        'CCommandConsoleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 420)
        Me.Controls.Add(Me.LogTextBox)
        Me.Controls.Add(Me.SearchSplitter)
        Me.Controls.Add(Me.SearchListBox)
        Me.Controls.Add(Me.SearchToolStrip)
        Me.Controls.Add(Me.CommandToolStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CCommandConsoleForm"
        Me.Text = APPNAME
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.CommandToolStrip.ResumeLayout(False)
        Me.CommandToolStrip.PerformLayout()
        Me.SearchToolStrip.ResumeLayout(False)
        Me.SearchToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
