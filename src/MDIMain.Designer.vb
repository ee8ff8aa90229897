<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMain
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenShRunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddControllerToLoadedFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReloadCurreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiffToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RFAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TPCPredictorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneralSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuditSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplicationSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SupportedMessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MessageActivationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.toolOpen = New System.Windows.Forms.ToolStripButton
        Me.toolAddConfig = New System.Windows.Forms.ToolStripButton
        Me.toolReportCenter = New System.Windows.Forms.ToolStripButton
        Me.toolCharts = New System.Windows.Forms.ToolStripButton
        Me.toolGraph = New System.Windows.Forms.ToolStripButton
        Me.toolProfiles = New System.Windows.Forms.ToolStripButton
        Me.toolRFGroups = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SearchLabel = New System.Windows.Forms.ToolStripLabel
        Me.SearchBox = New System.Windows.Forms.ToolStripTextBox
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ToolsMenu, Me.SettingsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip.TabIndex = 0
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenShRunToolStripMenuItem, Me.AddControllerToLoadedFileToolStripMenuItem, Me.ReloadCurreToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "&File"
        '
        'OpenShRunToolStripMenuItem
        '
        Me.OpenShRunToolStripMenuItem.Name = "OpenShRunToolStripMenuItem"
        Me.OpenShRunToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenShRunToolStripMenuItem.Text = "&Open Configuration..."
        '
        'AddControllerToLoadedFileToolStripMenuItem
        '
        Me.AddControllerToLoadedFileToolStripMenuItem.Enabled = False
        Me.AddControllerToLoadedFileToolStripMenuItem.Name = "AddControllerToLoadedFileToolStripMenuItem"
        Me.AddControllerToLoadedFileToolStripMenuItem.Text = "&Add Controller to Loaded Set..."
        '
        'ReloadCurreToolStripMenuItem
        '
        Me.ReloadCurreToolStripMenuItem.Enabled = False
        Me.ReloadCurreToolStripMenuItem.Name = "ReloadCurreToolStripMenuItem"
        Me.ReloadCurreToolStripMenuItem.Text = "&Reload Current Set"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportCenterToolStripMenuItem, Me.FindToolStripMenuItem, Me.DiffToolToolStripMenuItem, Me.RFAnalysisToolStripMenuItem, Me.TPCPredictorToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Text = "&Tools"
        '
        'ReportCenterToolStripMenuItem
        '
        Me.ReportCenterToolStripMenuItem.Enabled = False
        Me.ReportCenterToolStripMenuItem.Name = "ReportCenterToolStripMenuItem"
        Me.ReportCenterToolStripMenuItem.Text = "Report &Center..."
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Enabled = False
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripMenuItem.Text = "&Find..."
        '
        'DiffToolToolStripMenuItem
        '
        Me.DiffToolToolStripMenuItem.Name = "DiffToolToolStripMenuItem"
        Me.DiffToolToolStripMenuItem.Text = "Compare Config &Sets..."
        '
        'RFAnalysisToolStripMenuItem
        '
        Me.RFAnalysisToolStripMenuItem.Enabled = False
        Me.RFAnalysisToolStripMenuItem.Name = "RFAnalysisToolStripMenuItem"
        Me.RFAnalysisToolStripMenuItem.Text = "&RF Problem Finder..."
        '
        'TPCPredictorToolStripMenuItem
        '
        Me.TPCPredictorToolStripMenuItem.Name = "TPCPredictorToolStripMenuItem"
        Me.TPCPredictorToolStripMenuItem.Text = "&TPC Predictor..."
        '
        'SettingsMenu
        '
        Me.SettingsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralSettingsToolStripMenuItem, Me.AuditSettingsToolStripMenuItem, Me.ApplicationSettingsToolStripMenuItem})
        Me.SettingsMenu.Name = "SettingsMenu"
        Me.SettingsMenu.Text = "&Settings"
        '
        'GeneralSettingsToolStripMenuItem
        '
        Me.GeneralSettingsToolStripMenuItem.Name = "GeneralSettingsToolStripMenuItem"
        Me.GeneralSettingsToolStripMenuItem.Text = "&General Settings..."
        '
        'AuditSettingsToolStripMenuItem
        '
        Me.AuditSettingsToolStripMenuItem.Name = "AuditSettingsToolStripMenuItem"
        Me.AuditSettingsToolStripMenuItem.Text = "&Audit Settings..."
        '
        'ApplicationSettingsToolStripMenuItem
        '
        Me.ApplicationSettingsToolStripMenuItem.Name = "ApplicationSettingsToolStripMenuItem"
        Me.ApplicationSettingsToolStripMenuItem.Text = "A&pplication Settings..."
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileHorizontalToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Text = "&Windows"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SupportedMessagesToolStripMenuItem, Me.MessageActivationToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Text = "&Help"
        '
        'SupportedMessagesToolStripMenuItem
        '
        Me.SupportedMessagesToolStripMenuItem.Name = "SupportedMessagesToolStripMenuItem"
        Me.SupportedMessagesToolStripMenuItem.Text = "&Supported Messages..."
        '
        'MessageActivationToolStripMenuItem
        '
        Me.MessageActivationToolStripMenuItem.Name = "MessageActivationToolStripMenuItem"
        Me.MessageActivationToolStripMenuItem.Text = "Message A&ctivation..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolOpen, Me.toolAddConfig, Me.toolReportCenter, Me.toolCharts, Me.toolGraph, Me.toolProfiles, Me.toolRFGroups, Me.ToolStripSeparator2, Me.SearchLabel, Me.SearchBox})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip.TabIndex = 1
        '
        'toolOpen
        '
        Me.toolOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolOpen.Name = "toolOpen"
        Me.toolOpen.Text = "Open"
        '
        'toolAddConfig
        '
        Me.toolAddConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolAddConfig.Enabled = False
        Me.toolAddConfig.Name = "toolAddConfig"
        Me.toolAddConfig.Text = "Add Controller"
        '
        'toolReportCenter
        '
        Me.toolReportCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolReportCenter.Enabled = False
        Me.toolReportCenter.Name = "toolReportCenter"
        Me.toolReportCenter.Text = "Report Center"
        '
        'toolCharts
        '
        Me.toolCharts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolCharts.Enabled = False
        Me.toolCharts.Name = "toolCharts"
        Me.toolCharts.Text = "Charts"
        '
        'toolGraph
        '
        Me.toolGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolGraph.Enabled = False
        Me.toolGraph.Name = "toolGraph"
        Me.toolGraph.Text = "AP Graph"
        '
        'toolProfiles
        '
        Me.toolProfiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolProfiles.Enabled = False
        Me.toolProfiles.Name = "toolProfiles"
        Me.toolProfiles.Text = "Profiles"
        '
        'toolRFGroups
        '
        Me.toolRFGroups.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolRFGroups.Enabled = False
        Me.toolRFGroups.Name = "toolRFGroups"
        Me.toolRFGroups.Text = "RF Groups"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'SearchLabel
        '
        Me.SearchLabel.Name = "SearchLabel"
        Me.SearchLabel.Text = "Search:"
        '
        'SearchBox
        '
        Me.SearchBox.AutoSize = False
        Me.SearchBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchBox.Enabled = False
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(200, 25)
        Me.SearchBox.TextBox.MinimumSize = New System.Drawing.Size(200, 0)
        '
        'MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIMain"
        Me.Text = "WLC Config Analyzer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenShRunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddControllerToLoadedFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadCurreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiffToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RFAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TPCPredictorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuditSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplicationSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportedMessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessageActivationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents toolOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolAddConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolReportCenter As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolCharts As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolProfiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolRFGroups As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SearchBox As System.Windows.Forms.ToolStripTextBox

End Class
