Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstVendas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlTotal As System.Windows.Forms.Panel
    Friend WithEvents pnlBtnP As System.Windows.Forms.Panel
    Friend WithEvents pnlBtnV As System.Windows.Forms.Panel
    Friend WithEvents pnlEditarContainer As System.Windows.Forms.Panel
    Friend WithEvents pnlBtnC As System.Windows.Forms.Panel
    Friend WithEvents mnuEntrarSerial As System.Windows.Forms.MenuItem
End Class
