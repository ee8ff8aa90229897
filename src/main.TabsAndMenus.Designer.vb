Partial Class main
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbControllers As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents txtNearby As System.Windows.Forms.TextBox
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents tvNearby As System.Windows.Forms.TreeView
    Friend WithEvents tbWarnings As System.Windows.Forms.TabPage
    Friend WithEvents gridAps As System.Windows.Forms.DataGridView
    Friend WithEvents mnuNearbyTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExpandAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowAssociatedControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuControllerTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExpanAllControllersMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllControllersMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowWarningControllersMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowApDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gridNeighbors As System.Windows.Forms.DataGridView
    Friend WithEvents ShowNearbyInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHeardByInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ControllerFindApByNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControllerFindApByMacToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindApByNameToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindApByMacToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAPgrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAPRFgrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDefaultViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWLAN As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuWLANHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowWLAN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNeighbors As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuNeighborsHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNeighborsShow As System.Windows.Forms.ToolStripMenuItem
End Class
