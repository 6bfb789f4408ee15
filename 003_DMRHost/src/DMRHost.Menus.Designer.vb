Partial Class DMRHost
    Inherits System.Windows.Forms.Form

    Friend WithEvents LogTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutDMRConsoleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsoleProcess As System.Diagnostics.Process
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ScriptOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LocalCommandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents APIPortBasicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RdportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WrportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApprestartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents APIPortIOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents StartLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirectoryFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LogSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScriptRunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScriptStopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ScriptCurrentDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DisconnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWrapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TimestampToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timestamp0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timestamp1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timestamp2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timestamp3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timestamp4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewRawToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator

End Class
