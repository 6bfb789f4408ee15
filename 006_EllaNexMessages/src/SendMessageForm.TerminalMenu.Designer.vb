Partial Class SendMessageForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents SetmodcfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetmodcfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetgeocfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetgeocfgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetgeoinitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetgeoinitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddlogdataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LognextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LognextblockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogpollqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogpollstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogstatqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogstatstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginfoqueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginfostatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationBasicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Getprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Setprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Setprmsav1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Dfltprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Readprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Saveprm1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XsumprmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XsumrangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendmsgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LifetimeNumericUpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents LifetimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SpikeCannedListBox As System.Windows.Forms.ListBox
End Class
