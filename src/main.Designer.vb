Partial Class main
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tbControllers = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tvController = New System.Windows.Forms.TreeView()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.chk24Band = New System.Windows.Forms.CheckBox()
        Me.chk50Band = New System.Windows.Forms.CheckBox()
        Me.cmbAPType = New System.Windows.Forms.ComboBox()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.tvNearby = New System.Windows.Forms.TreeView()
        Me.txtNearby = New System.Windows.Forms.TextBox()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.cmdFilter = New System.Windows.Forms.ComboBox()
        Me.numFilterPower = New System.Windows.Forms.NumericUpDown()
        Me.lblDisplayedN = New System.Windows.Forms.Label()
        Me.lbl111bChannel = New System.Windows.Forms.Label()
        Me.lbl11aChannel = New System.Windows.Forms.Label()
        Me.ApBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gridInfo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn191 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn199 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colngClientsPerAP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn200 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn193 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn198 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn201 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn202 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn203 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn207 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn208 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn187 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridAps = New System.Windows.Forms.DataGridView()
        Me.colAPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPAdminStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPRadioMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPEthMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExpCert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApController = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPCert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFlexgroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPowerState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPrimaryWLC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecondaryWLC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPTertiaryWLC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPUsername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot0Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOPstate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot0Channel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRadioBChannelConfig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot0Power = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSlot0PowerdBm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRadioBPowerConfig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGainB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rxopB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ccaB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSlotBWLANs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOperational5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot1Channel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRadioAChannelConfig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot1Power = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSlot1PowerdBm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRadioAPowerConfig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot1Width = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPSlot1ExtensionChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGainA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rxopA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ccaA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSlowWlanCountA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPIPAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPMask = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPGateway = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPIPType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPNAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPCapwapMTU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPUptime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApLWAPPUptime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPJoinTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPtcpmss = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPDaisy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPStrictMatchingBGN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPATFMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPRogueDetection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPVlanTrunking = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPAntennaBandMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPLAGConfigurationStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPLAGSupport = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPNativeVlanInheritance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPCurrentChannelBGAverageEnergy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPPreviousChannelBGAverageEnergy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPChannelBGChangeCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPLastChannelBGChangeTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPCurrentChannelAAverageEnergy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPPreviousChannelAAverageEnergy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPChannelAChangeCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPLastChannelAChangeTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBandSlot0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBandSlot1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridAPRF = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBandaprf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRadioRole = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFHealth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRXSOP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCCA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTXPowerdBm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHighestRX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHIghestonChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLowestRX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNeighOnChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCHTXUtil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCHRXUtil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFClientCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIntf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSNR0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridRFGroup = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn146 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn147 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn148 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn149 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridNeighbors = New System.Windows.Forms.DataGridView()
        Me.colNearbyAPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNearbyRadioMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNearbyRXSlot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNearbyChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNearbyPower = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCompensatedPower = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNeighRFIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTXSlot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNearbyConfCh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNearbyTXPower = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNearbyMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbWarnings = New System.Windows.Forms.TabPage()
        Me.tbAPMessages = New System.Windows.Forms.TabPage()
        Me.tbVoiceMessages = New System.Windows.Forms.TabPage()
        Me.tbParsingErrors = New System.Windows.Forms.TabPage()
        Me.gridGlobalWarnings = New System.Windows.Forms.DataGridView()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGlobalCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridAPMessages = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn128 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn129 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn130 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridVoiceMessages = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn131 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn132 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colvoiceCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn133 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridParsingErrors = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn134 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn135 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colErrorCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn136 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuControllerTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExpanAllControllersMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllControllersMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowWarningControllersMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowNearbyInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHeardByInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControllerFindApByNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllerFindApByMacToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNearbyTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowAssociatedControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowApDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAPInfoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindApByNameToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindApByMacToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAPgrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDefaultViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAPInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAPRFgrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAPNearby = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowApInfoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNeighbors = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNeighborsHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNeighborsShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWLAN = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuWLANHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowWLAN = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyContentsToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWarnings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuHideWarnings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowWarnings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAPInfoToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridInfo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuGridInfoHideColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuGridInfoShowAllColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGridInfoCopyClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuGridInfoCellCopyClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.backgroundProcessFile = New System.ComponentModel.BackgroundWorker()
        Me.tbControllers.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tbWarnings.SuspendLayout()
        Me.tbAPMessages.SuspendLayout()
        Me.tbVoiceMessages.SuspendLayout()
        Me.tbParsingErrors.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.gridInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridAps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridAPRF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridRFGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridNeighbors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridGlobalWarnings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridAPMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridVoiceMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridParsingErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFilterPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ApBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuControllerTree.SuspendLayout()
        Me.mnuNearbyTree.SuspendLayout()
        Me.mnuAPgrid.SuspendLayout()
        Me.mnuAPRFgrid.SuspendLayout()
        Me.mnuAPNearby.SuspendLayout()
        Me.mnuNeighbors.SuspendLayout()
        Me.mnuWLAN.SuspendLayout()
        Me.mnuWarnings.SuspendLayout()
        Me.mnuGridInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbControllers
        '
        Me.tbControllers.Controls.Add(Me.TabPage1)
        Me.tbControllers.Controls.Add(Me.TabPage2)
        Me.tbControllers.Controls.Add(Me.tbWarnings)
        Me.tbControllers.Controls.Add(Me.tbAPMessages)
        Me.tbControllers.Controls.Add(Me.tbVoiceMessages)
        Me.tbControllers.Controls.Add(Me.tbParsingErrors)
        Me.tbControllers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbControllers.Location = New System.Drawing.Point(0, 0)
        Me.tbControllers.Name = "tbControllers"
        Me.tbControllers.SelectedIndex = 0
        Me.tbControllers.Size = New System.Drawing.Size(1000, 580)
        Me.tbControllers.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chk24Band)
        Me.TabPage1.Controls.Add(Me.chk50Band)
        Me.TabPage1.Controls.Add(Me.cmbAPType)
        Me.TabPage1.Controls.Add(Me.lblSelected)
        Me.TabPage1.Controls.Add(Me.txtInfo)
        Me.TabPage1.Controls.Add(Me.gridInfo)
        Me.TabPage1.Controls.Add(Me.gridAps)
        Me.TabPage1.Controls.Add(Me.gridAPRF)
        Me.TabPage1.Controls.Add(Me.gridRFGroup)
        Me.TabPage1.Controls.Add(Me.lblInfo)
        Me.TabPage1.Controls.Add(Me.tvController)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(992, 554)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Controllers"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chk24Band
        '
        Me.chk24Band.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk24Band.AutoSize = True
        Me.chk24Band.Checked = True
        Me.chk24Band.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk24Band.Location = New System.Drawing.Point(800, 7)
        Me.chk24Band.Name = "chk24Band"
        Me.chk24Band.Size = New System.Drawing.Size(66, 17)
        Me.chk24Band.TabIndex = 7
        Me.chk24Band.Text = "2.4 GHz"
        Me.chk24Band.UseVisualStyleBackColor = True
        Me.chk24Band.Visible = False
        '
        'chk50Band
        '
        Me.chk50Band.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk50Band.AutoSize = True
        Me.chk50Band.Checked = True
        Me.chk50Band.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk50Band.Location = New System.Drawing.Point(872, 7)
        Me.chk50Band.Name = "chk50Band"
        Me.chk50Band.Size = New System.Drawing.Size(57, 17)
        Me.chk50Band.TabIndex = 8
        Me.chk50Band.Text = "5 GHz"
        Me.chk50Band.UseVisualStyleBackColor = True
        Me.chk50Band.Visible = False
        '
        'cmbAPType
        '
        Me.cmbAPType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAPType.DataSource = Me.ApBindingSource
        Me.cmbAPType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAPType.FormattingEnabled = True
        Me.cmbAPType.Location = New System.Drawing.Point(935, 5)
        Me.cmbAPType.Name = "cmbAPType"
        Me.cmbAPType.Size = New System.Drawing.Size(52, 21)
        Me.cmbAPType.TabIndex = 9
        Me.cmbAPType.Visible = False
        '
        'ApBindingSource
        '
        Me.ApBindingSource.DataSource = GetType(Config_Analyzer.ap)
        '
        'lblSelected
        '
        Me.lblSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Location = New System.Drawing.Point(700, 9)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(61, 13)
        Me.lblSelected.TabIndex = 6
        Me.lblSelected.Text = "Selected: 0"
        Me.lblSelected.Visible = False
        '
        'txtInfo
        '
        Me.txtInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInfo.Location = New System.Drawing.Point(220, 30)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInfo.Size = New System.Drawing.Size(772, 524)
        Me.txtInfo.TabIndex = 1
        Me.txtInfo.Text = "No Data Loaded"
        Me.txtInfo.WordWrap = False
        '
        'gridInfo
        '
        Me.gridInfo.AllowUserToAddRows = False
        Me.gridInfo.AllowUserToDeleteRows = False
        Me.gridInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn191, Me.DataGridViewTextBoxColumn199, Me.colngClientsPerAP, Me.DataGridViewTextBoxColumn200, Me.DataGridViewTextBoxColumn193, Me.DataGridViewTextBoxColumn198, Me.DataGridViewTextBoxColumn201, Me.DataGridViewTextBoxColumn202, Me.DataGridViewTextBoxColumn203, Me.DataGridViewTextBoxColumn207, Me.DataGridViewTextBoxColumn208, Me.DataGridViewTextBoxColumn187})
        Me.gridInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridInfo.Location = New System.Drawing.Point(220, 30)
        Me.gridInfo.Name = "gridInfo"
        Me.gridInfo.ReadOnly = True
        Me.gridInfo.Size = New System.Drawing.Size(772, 524)
        Me.gridInfo.TabIndex = 2
        Me.gridInfo.Visible = False
        '
        'DataGridViewTextBoxColumn191
        '
        Me.DataGridViewTextBoxColumn191.Name = "DataGridViewTextBoxColumn191"
        Me.DataGridViewTextBoxColumn191.ReadOnly = True
        '
        'DataGridViewTextBoxColumn199
        '
        Me.DataGridViewTextBoxColumn199.Name = "DataGridViewTextBoxColumn199"
        Me.DataGridViewTextBoxColumn199.ReadOnly = True
        '
        'colngClientsPerAP
        '
        Me.colngClientsPerAP.Name = "colngClientsPerAP"
        Me.colngClientsPerAP.ReadOnly = True
        '
        'DataGridViewTextBoxColumn200
        '
        Me.DataGridViewTextBoxColumn200.Name = "DataGridViewTextBoxColumn200"
        Me.DataGridViewTextBoxColumn200.ReadOnly = True
        '
        'DataGridViewTextBoxColumn193
        '
        Me.DataGridViewTextBoxColumn193.Name = "DataGridViewTextBoxColumn193"
        Me.DataGridViewTextBoxColumn193.ReadOnly = True
        '
        'DataGridViewTextBoxColumn198
        '
        Me.DataGridViewTextBoxColumn198.Name = "DataGridViewTextBoxColumn198"
        Me.DataGridViewTextBoxColumn198.ReadOnly = True
        '
        'DataGridViewTextBoxColumn201
        '
        Me.DataGridViewTextBoxColumn201.Name = "DataGridViewTextBoxColumn201"
        Me.DataGridViewTextBoxColumn201.ReadOnly = True
        '
        'DataGridViewTextBoxColumn202
        '
        Me.DataGridViewTextBoxColumn202.Name = "DataGridViewTextBoxColumn202"
        Me.DataGridViewTextBoxColumn202.ReadOnly = True
        '
        'DataGridViewTextBoxColumn203
        '
        Me.DataGridViewTextBoxColumn203.Name = "DataGridViewTextBoxColumn203"
        Me.DataGridViewTextBoxColumn203.ReadOnly = True
        '
        'DataGridViewTextBoxColumn207
        '
        Me.DataGridViewTextBoxColumn207.Name = "DataGridViewTextBoxColumn207"
        Me.DataGridViewTextBoxColumn207.ReadOnly = True
        '
        'DataGridViewTextBoxColumn208
        '
        Me.DataGridViewTextBoxColumn208.Name = "DataGridViewTextBoxColumn208"
        Me.DataGridViewTextBoxColumn208.ReadOnly = True
        '
        'DataGridViewTextBoxColumn187
        '
        Me.DataGridViewTextBoxColumn187.Name = "DataGridViewTextBoxColumn187"
        Me.DataGridViewTextBoxColumn187.ReadOnly = True
        '
        'gridAps
        '
        Me.gridAps.AllowUserToAddRows = False
        Me.gridAps.AllowUserToDeleteRows = False
        Me.gridAps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAPID, Me.colApName, Me.colAPModel, Me.colAPAdminStatus, Me.colAPRadioMac, Me.colAPEthMac, Me.colAPSerial, Me.colExpCert, Me.colApController, Me.colApMode, Me.colAPCert, Me.colAPGroup, Me.colFlexgroup, Me.colPowerState, Me.colAPrimaryWLC, Me.colSecondaryWLC, Me.colAPTertiaryWLC, Me.colAPUsername, Me.colAPSlot0Type, Me.colOPstate2, Me.colAPSlot0Channel, Me.colRadioBChannelConfig, Me.colAPSlot0Power, Me.colSlot0PowerdBm, Me.colRadioBPowerConfig, Me.colGainB, Me.rxopB, Me.ccaB, Me.colSlotBWLANs, Me.colAPSlot1, Me.colOperational5, Me.colAPSlot1Channel, Me.colRadioAChannelConfig, Me.colAPSlot1Power, Me.colSlot1PowerdBm, Me.colRadioAPowerConfig, Me.colAPSlot1Width, Me.colAPSlot1ExtensionChannel, Me.colGainA, Me.rxopA, Me.ccaA, Me.colSlowWlanCountA, Me.colAPIPAddress, Me.colAPMask, Me.colAPGateway, Me.colAPIPType, Me.colAPNAT, Me.colAPCapwapMTU, Me.colAPUptime, Me.colApLWAPPUptime, Me.colAPJoinTime, Me.colAPtcpmss, Me.colAPDaisy, Me.colAPStrictMatchingBGN, Me.colAPATFMode, Me.colAPRogueDetection, Me.colAPVlanTrunking, Me.colAPAntennaBandMode, Me.colAPLAGConfigurationStatus, Me.colAPLAGSupport, Me.colAPNativeVlanInheritance, Me.colAPCurrentChannelBGAverageEnergy, Me.colAPPreviousChannelBGAverageEnergy, Me.colAPChannelBGChangeCount, Me.colAPLastChannelBGChangeTime, Me.colAPCurrentChannelAAverageEnergy, Me.colAPPreviousChannelAAverageEnergy, Me.colAPChannelAChangeCount, Me.colAPLastChannelAChangeTime, Me.colBandSlot0, Me.colBandSlot1})
        Me.gridAps.ContextMenuStrip = Me.mnuAPgrid
        Me.gridAps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridAps.Location = New System.Drawing.Point(220, 30)
        Me.gridAps.Name = "gridAps"
        Me.gridAps.ReadOnly = True
        Me.gridAps.Size = New System.Drawing.Size(772, 524)
        Me.gridAps.TabIndex = 3
        Me.gridAps.Visible = False
        '
        'colAPID
        '
        Me.colAPID.HeaderText = "#"
        Me.colAPID.Name = "colAPID"
        Me.colAPID.ReadOnly = True
        '
        'colApName
        '
        Me.colApName.HeaderText = "AP Name"
        Me.colApName.Name = "colApName"
        Me.colApName.ReadOnly = True
        '
        'colAPModel
        '
        Me.colAPModel.HeaderText = "Model"
        Me.colAPModel.Name = "colAPModel"
        Me.colAPModel.ReadOnly = True
        '
        'colAPAdminStatus
        '
        Me.colAPAdminStatus.HeaderText = "Admin Status"
        Me.colAPAdminStatus.Name = "colAPAdminStatus"
        Me.colAPAdminStatus.ReadOnly = True
        '
        'colAPRadioMac
        '
        Me.colAPRadioMac.HeaderText = "Radio MAC"
        Me.colAPRadioMac.Name = "colAPRadioMac"
        Me.colAPRadioMac.ReadOnly = True
        '
        'colAPEthMac
        '
        Me.colAPEthMac.HeaderText = "Ethernet MAC"
        Me.colAPEthMac.Name = "colAPEthMac"
        Me.colAPEthMac.ReadOnly = True
        '
        'colAPSerial
        '
        Me.colAPSerial.HeaderText = "Serial Number"
        Me.colAPSerial.Name = "colAPSerial"
        Me.colAPSerial.ReadOnly = True
        '
        'colExpCert
        '
        Me.colExpCert.HeaderText = "Cert Expiration"
        Me.colExpCert.Name = "colExpCert"
        Me.colExpCert.ReadOnly = True
        '
        'colApController
        '
        Me.colApController.HeaderText = "Controller"
        Me.colApController.Name = "colApController"
        Me.colApController.ReadOnly = True
        '
        'colApMode
        '
        Me.colApMode.HeaderText = "Mode"
        Me.colApMode.Name = "colApMode"
        Me.colApMode.ReadOnly = True
        '
        'colAPCert
        '
        Me.colAPCert.HeaderText = "Cert Type"
        Me.colAPCert.Name = "colAPCert"
        Me.colAPCert.ReadOnly = True
        '
        'colAPGroup
        '
        Me.colAPGroup.HeaderText = "AP Group"
        Me.colAPGroup.Name = "colAPGroup"
        Me.colAPGroup.ReadOnly = True
        '
        'colFlexgroup
        '
        Me.colFlexgroup.HeaderText = "FlexConnect Group"
        Me.colFlexgroup.Name = "colFlexgroup"
        Me.colFlexgroup.ReadOnly = True
        '
        'colPowerState
        '
        Me.colPowerState.HeaderText = "Power State"
        Me.colPowerState.Name = "colPowerState"
        Me.colPowerState.ReadOnly = True
        '
        'colAPrimaryWLC
        '
        Me.colAPrimaryWLC.HeaderText = "Primary WLC"
        Me.colAPrimaryWLC.Name = "colAPrimaryWLC"
        Me.colAPrimaryWLC.ReadOnly = True
        '
        'colSecondaryWLC
        '
        Me.colSecondaryWLC.HeaderText = "Secondary WLC"
        Me.colSecondaryWLC.Name = "colSecondaryWLC"
        Me.colSecondaryWLC.ReadOnly = True
        '
        'colAPTertiaryWLC
        '
        Me.colAPTertiaryWLC.HeaderText = "Tertiary WLC"
        Me.colAPTertiaryWLC.Name = "colAPTertiaryWLC"
        Me.colAPTertiaryWLC.ReadOnly = True
        '
        'colAPUsername
        '
        Me.colAPUsername.HeaderText = "AP Username"
        Me.colAPUsername.Name = "colAPUsername"
        Me.colAPUsername.ReadOnly = True
        '
        'colAPSlot0Type
        '
        Me.colAPSlot0Type.HeaderText = "Slot 0 Radio"
        Me.colAPSlot0Type.Name = "colAPSlot0Type"
        Me.colAPSlot0Type.ReadOnly = True
        '
        'colOPstate2
        '
        Me.colOPstate2.HeaderText = "Slot 0 Oper State"
        Me.colOPstate2.Name = "colOPstate2"
        Me.colOPstate2.ReadOnly = True
        '
        'colAPSlot0Channel
        '
        Me.colAPSlot0Channel.HeaderText = "Slot 0 Channel"
        Me.colAPSlot0Channel.Name = "colAPSlot0Channel"
        Me.colAPSlot0Channel.ReadOnly = True
        '
        'colRadioBChannelConfig
        '
        Me.colRadioBChannelConfig.HeaderText = "Slot 0 Channel Assignment"
        Me.colRadioBChannelConfig.Name = "colRadioBChannelConfig"
        Me.colRadioBChannelConfig.ReadOnly = True
        '
        'colAPSlot0Power
        '
        Me.colAPSlot0Power.HeaderText = "Slot 0 Power"
        Me.colAPSlot0Power.Name = "colAPSlot0Power"
        Me.colAPSlot0Power.ReadOnly = True
        '
        'colSlot0PowerdBm
        '
        Me.colSlot0PowerdBm.HeaderText = "Slot 0 Power dBm"
        Me.colSlot0PowerdBm.Name = "colSlot0PowerdBm"
        Me.colSlot0PowerdBm.ReadOnly = True
        '
        'colRadioBPowerConfig
        '
        Me.colRadioBPowerConfig.HeaderText = "Slot 0 Power Assignment"
        Me.colRadioBPowerConfig.Name = "colRadioBPowerConfig"
        Me.colRadioBPowerConfig.ReadOnly = True
        '
        'colGainB
        '
        Me.colGainB.HeaderText = "Slot 0 Antenna Gain"
        Me.colGainB.Name = "colGainB"
        Me.colGainB.ReadOnly = True
        '
        'rxopB
        '
        Me.rxopB.HeaderText = "Slot 0 RX-SOP"
        Me.rxopB.Name = "rxopB"
        Me.rxopB.ReadOnly = True
        '
        'ccaB
        '
        Me.ccaB.HeaderText = "Slot 0 CCA"
        Me.ccaB.Name = "ccaB"
        Me.ccaB.ReadOnly = True
        '
        'colSlotBWLANs
        '
        Me.colSlotBWLANs.HeaderText = "Slot 0 WLANs"
        Me.colSlotBWLANs.Name = "colSlotBWLANs"
        Me.colSlotBWLANs.ReadOnly = True
        '
        'colAPSlot1
        '
        Me.colAPSlot1.HeaderText = "Slot 1 Radio"
        Me.colAPSlot1.Name = "colAPSlot1"
        Me.colAPSlot1.ReadOnly = True
        '
        'colOperational5
        '
        Me.colOperational5.HeaderText = "Slot 1 Oper State"
        Me.colOperational5.Name = "colOperational5"
        Me.colOperational5.ReadOnly = True
        '
        'colAPSlot1Channel
        '
        Me.colAPSlot1Channel.HeaderText = "Slot 1 Channel"
        Me.colAPSlot1Channel.Name = "colAPSlot1Channel"
        Me.colAPSlot1Channel.ReadOnly = True
        '
        'colRadioAChannelConfig
        '
        Me.colRadioAChannelConfig.HeaderText = "Slot 1 Channel Assignment"
        Me.colRadioAChannelConfig.Name = "colRadioAChannelConfig"
        Me.colRadioAChannelConfig.ReadOnly = True
        '
        'colAPSlot1Power
        '
        Me.colAPSlot1Power.HeaderText = "Slot 1 Power"
        Me.colAPSlot1Power.Name = "colAPSlot1Power"
        Me.colAPSlot1Power.ReadOnly = True
        '
        'colSlot1PowerdBm
        '
        Me.colSlot1PowerdBm.HeaderText = "Slot 1 Power dBm"
        Me.colSlot1PowerdBm.Name = "colSlot1PowerdBm"
        Me.colSlot1PowerdBm.ReadOnly = True
        '
        'colRadioAPowerConfig
        '
        Me.colRadioAPowerConfig.HeaderText = "Slot 1 Power Assignment"
        Me.colRadioAPowerConfig.Name = "colRadioAPowerConfig"
        Me.colRadioAPowerConfig.ReadOnly = True
        '
        'colAPSlot1Width
        '
        Me.colAPSlot1Width.HeaderText = "Slot 1 Channel Width"
        Me.colAPSlot1Width.Name = "colAPSlot1Width"
        Me.colAPSlot1Width.ReadOnly = True
        '
        'colAPSlot1ExtensionChannel
        '
        Me.colAPSlot1ExtensionChannel.HeaderText = "Slot 1 Extension Channel"
        Me.colAPSlot1ExtensionChannel.Name = "colAPSlot1ExtensionChannel"
        Me.colAPSlot1ExtensionChannel.ReadOnly = True
        '
        'colGainA
        '
        Me.colGainA.HeaderText = "Slot 1 Antenna Gain"
        Me.colGainA.Name = "colGainA"
        Me.colGainA.ReadOnly = True
        '
        'rxopA
        '
        Me.rxopA.HeaderText = "Slot 1 RX-SOP"
        Me.rxopA.Name = "rxopA"
        Me.rxopA.ReadOnly = True
        '
        'ccaA
        '
        Me.ccaA.HeaderText = "Slot 1 CCA"
        Me.ccaA.Name = "ccaA"
        Me.ccaA.ReadOnly = True
        '
        'colSlowWlanCountA
        '
        Me.colSlowWlanCountA.HeaderText = "Slot 1 WLANs"
        Me.colSlowWlanCountA.Name = "colSlowWlanCountA"
        Me.colSlowWlanCountA.ReadOnly = True
        '
        'colAPIPAddress
        '
        Me.colAPIPAddress.HeaderText = "IP Address"
        Me.colAPIPAddress.Name = "colAPIPAddress"
        Me.colAPIPAddress.ReadOnly = True
        '
        'colAPMask
        '
        Me.colAPMask.HeaderText = "Netmask"
        Me.colAPMask.Name = "colAPMask"
        Me.colAPMask.ReadOnly = True
        '
        'colAPGateway
        '
        Me.colAPGateway.HeaderText = "Gateway"
        Me.colAPGateway.Name = "colAPGateway"
        Me.colAPGateway.ReadOnly = True
        '
        'colAPIPType
        '
        Me.colAPIPType.HeaderText = "IP Type"
        Me.colAPIPType.Name = "colAPIPType"
        Me.colAPIPType.ReadOnly = True
        '
        'colAPNAT
        '
        Me.colAPNAT.HeaderText = "NAT Address"
        Me.colAPNAT.Name = "colAPNAT"
        Me.colAPNAT.ReadOnly = True
        '
        'colAPCapwapMTU
        '
        Me.colAPCapwapMTU.HeaderText = "CAPWAP MTU"
        Me.colAPCapwapMTU.Name = "colAPCapwapMTU"
        Me.colAPCapwapMTU.ReadOnly = True
        '
        'colAPUptime
        '
        Me.colAPUptime.HeaderText = "AP Uptime"
        Me.colAPUptime.Name = "colAPUptime"
        Me.colAPUptime.ReadOnly = True
        '
        'colApLWAPPUptime
        '
        Me.colApLWAPPUptime.HeaderText = "CAPWAP Uptime"
        Me.colApLWAPPUptime.Name = "colApLWAPPUptime"
        Me.colApLWAPPUptime.ReadOnly = True
        '
        'colAPJoinTime
        '
        Me.colAPJoinTime.HeaderText = "Join Time"
        Me.colAPJoinTime.Name = "colAPJoinTime"
        Me.colAPJoinTime.ReadOnly = True
        '
        'colAPtcpmss
        '
        Me.colAPtcpmss.HeaderText = "TCP MSS"
        Me.colAPtcpmss.Name = "colAPtcpmss"
        Me.colAPtcpmss.ReadOnly = True
        '
        'colAPDaisy
        '
        Me.colAPDaisy.HeaderText = "Daisy Chaining"
        Me.colAPDaisy.Name = "colAPDaisy"
        Me.colAPDaisy.ReadOnly = True
        '
        'colAPStrictMatchingBGN
        '
        Me.colAPStrictMatchingBGN.HeaderText = "Strict Matching BGN"
        Me.colAPStrictMatchingBGN.Name = "colAPStrictMatchingBGN"
        Me.colAPStrictMatchingBGN.ReadOnly = True
        '
        'colAPATFMode
        '
        Me.colAPATFMode.HeaderText = "ATF Mode"
        Me.colAPATFMode.Name = "colAPATFMode"
        Me.colAPATFMode.ReadOnly = True
        '
        'colAPRogueDetection
        '
        Me.colAPRogueDetection.HeaderText = "Rogue Detection"
        Me.colAPRogueDetection.Name = "colAPRogueDetection"
        Me.colAPRogueDetection.ReadOnly = True
        '
        'colAPVlanTrunking
        '
        Me.colAPVlanTrunking.HeaderText = "VLAN Trunking"
        Me.colAPVlanTrunking.Name = "colAPVlanTrunking"
        Me.colAPVlanTrunking.ReadOnly = True
        '
        'colAPAntennaBandMode
        '
        Me.colAPAntennaBandMode.HeaderText = "Antenna Band Mode"
        Me.colAPAntennaBandMode.Name = "colAPAntennaBandMode"
        Me.colAPAntennaBandMode.ReadOnly = True
        '
        'colAPLAGConfigurationStatus
        '
        Me.colAPLAGConfigurationStatus.HeaderText = "LAG Config Status"
        Me.colAPLAGConfigurationStatus.Name = "colAPLAGConfigurationStatus"
        Me.colAPLAGConfigurationStatus.ReadOnly = True
        '
        'colAPLAGSupport
        '
        Me.colAPLAGSupport.HeaderText = "LAG Support"
        Me.colAPLAGSupport.Name = "colAPLAGSupport"
        Me.colAPLAGSupport.ReadOnly = True
        '
        'colAPNativeVlanInheritance
        '
        Me.colAPNativeVlanInheritance.HeaderText = "Native VLAN Inheritance"
        Me.colAPNativeVlanInheritance.Name = "colAPNativeVlanInheritance"
        Me.colAPNativeVlanInheritance.ReadOnly = True
        '
        'colAPCurrentChannelBGAverageEnergy
        '
        Me.colAPCurrentChannelBGAverageEnergy.HeaderText = "Slot 0 Current Channel Avg Energy"
        Me.colAPCurrentChannelBGAverageEnergy.Name = "colAPCurrentChannelBGAverageEnergy"
        Me.colAPCurrentChannelBGAverageEnergy.ReadOnly = True
        '
        'colAPPreviousChannelBGAverageEnergy
        '
        Me.colAPPreviousChannelBGAverageEnergy.HeaderText = "Slot 0 Previous Channel Avg Energy"
        Me.colAPPreviousChannelBGAverageEnergy.Name = "colAPPreviousChannelBGAverageEnergy"
        Me.colAPPreviousChannelBGAverageEnergy.ReadOnly = True
        '
        'colAPChannelBGChangeCount
        '
        Me.colAPChannelBGChangeCount.HeaderText = "Slot 0 Channel Change Count"
        Me.colAPChannelBGChangeCount.Name = "colAPChannelBGChangeCount"
        Me.colAPChannelBGChangeCount.ReadOnly = True
        '
        'colAPLastChannelBGChangeTime
        '
        Me.colAPLastChannelBGChangeTime.HeaderText = "Slot 0 Last Channel Change"
        Me.colAPLastChannelBGChangeTime.Name = "colAPLastChannelBGChangeTime"
        Me.colAPLastChannelBGChangeTime.ReadOnly = True
        '
        'colAPCurrentChannelAAverageEnergy
        '
        Me.colAPCurrentChannelAAverageEnergy.HeaderText = "Slot 1 Current Channel Avg Energy"
        Me.colAPCurrentChannelAAverageEnergy.Name = "colAPCurrentChannelAAverageEnergy"
        Me.colAPCurrentChannelAAverageEnergy.ReadOnly = True
        '
        'colAPPreviousChannelAAverageEnergy
        '
        Me.colAPPreviousChannelAAverageEnergy.HeaderText = "Slot 1 Previous Channel Avg Energy"
        Me.colAPPreviousChannelAAverageEnergy.Name = "colAPPreviousChannelAAverageEnergy"
        Me.colAPPreviousChannelAAverageEnergy.ReadOnly = True
        '
        'colAPChannelAChangeCount
        '
        Me.colAPChannelAChangeCount.HeaderText = "Slot 1 Channel Change Count"
        Me.colAPChannelAChangeCount.Name = "colAPChannelAChangeCount"
        Me.colAPChannelAChangeCount.ReadOnly = True
        '
        'colAPLastChannelAChangeTime
        '
        Me.colAPLastChannelAChangeTime.HeaderText = "Slot 1 Last Channel Change"
        Me.colAPLastChannelAChangeTime.Name = "colAPLastChannelAChangeTime"
        Me.colAPLastChannelAChangeTime.ReadOnly = True
        '
        'colBandSlot0
        '
        Me.colBandSlot0.HeaderText = "Slot 0 Band"
        Me.colBandSlot0.Name = "colBandSlot0"
        Me.colBandSlot0.ReadOnly = True
        '
        'colBandSlot1
        '
        Me.colBandSlot1.HeaderText = "Slot 1 Band"
        Me.colBandSlot1.Name = "colBandSlot1"
        Me.colBandSlot1.ReadOnly = True
        '
        'gridAPRF
        '
        Me.gridAPRF.AllowUserToAddRows = False
        Me.gridAPRF.AllowUserToDeleteRows = False
        Me.gridAPRF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAPRF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.colMode, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.colBandaprf, Me.colRadioRole, Me.DataGridViewTextBoxColumn24, Me.colRFHealth, Me.colRFIndex, Me.colRXSOP, Me.colCCA, Me.DataGridViewTextBoxColumn23, Me.colTXPowerdBm, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.colHighestRX, Me.colHIghestonChannel, Me.colLowestRX, Me.colNeighOnChannel, Me.DataGridViewTextBoxColumn21, Me.DataGridViewCHTXUtil, Me.DataGridViewCHRXUtil, Me.colRFClientCount, Me.DataGridViewTextBoxColumn22, Me.colRFIntf, Me.colSNR45, Me.colSNR40, Me.colSNR35, Me.colSNR30, Me.colSNR25, Me.colSNR20, Me.colSNR15, Me.colSNR10, Me.colSNR5, Me.colSNR0})
        Me.gridAPRF.ContextMenuStrip = Me.mnuAPRFgrid
        Me.gridAPRF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridAPRF.Location = New System.Drawing.Point(220, 30)
        Me.gridAPRF.Name = "gridAPRF"
        Me.gridAPRF.ReadOnly = True
        Me.gridAPRF.Size = New System.Drawing.Size(772, 524)
        Me.gridAPRF.TabIndex = 4
        Me.gridAPRF.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "AP Name"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'colMode
        '
        Me.colMode.HeaderText = "Mode"
        Me.colMode.Name = "colMode"
        Me.colMode.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Radio MAC"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Controller"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Slot"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'colBandaprf
        '
        Me.colBandaprf.HeaderText = "Band"
        Me.colBandaprf.Name = "colBandaprf"
        Me.colBandaprf.ReadOnly = True
        '
        'colRadioRole
        '
        Me.colRadioRole.HeaderText = "Radio Role"
        Me.colRadioRole.Name = "colRadioRole"
        Me.colRadioRole.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Channel"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'colRFHealth
        '
        Me.colRFHealth.HeaderText = "RF Health"
        Me.colRFHealth.Name = "colRFHealth"
        Me.colRFHealth.ReadOnly = True
        '
        'colRFIndex
        '
        Me.colRFIndex.HeaderText = "RF Index"
        Me.colRFIndex.Name = "colRFIndex"
        Me.colRFIndex.ReadOnly = True
        '
        'colRXSOP
        '
        Me.colRXSOP.HeaderText = "RX-SOP"
        Me.colRXSOP.Name = "colRXSOP"
        Me.colRXSOP.ReadOnly = True
        '
        'colCCA
        '
        Me.colCCA.HeaderText = "CCA"
        Me.colCCA.Name = "colCCA"
        Me.colCCA.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Power"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'colTXPowerdBm
        '
        Me.colTXPowerdBm.HeaderText = "Power dBm"
        Me.colTXPowerdBm.Name = "colTXPowerdBm"
        Me.colTXPowerdBm.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Nearby APs"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Heard By APs"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'colHighestRX
        '
        Me.colHighestRX.HeaderText = "Highest RX"
        Me.colHighestRX.Name = "colHighestRX"
        Me.colHighestRX.ReadOnly = True
        '
        'colHIghestonChannel
        '
        Me.colHIghestonChannel.HeaderText = "Highest RX on Channel"
        Me.colHIghestonChannel.Name = "colHIghestonChannel"
        Me.colHIghestonChannel.ReadOnly = True
        '
        'colLowestRX
        '
        Me.colLowestRX.HeaderText = "Lowest RX"
        Me.colLowestRX.Name = "colLowestRX"
        Me.colLowestRX.ReadOnly = True
        '
        'colNeighOnChannel
        '
        Me.colNeighOnChannel.HeaderText = "Neighbors on Channel"
        Me.colNeighOnChannel.Name = "colNeighOnChannel"
        Me.colNeighOnChannel.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Channel Utilization"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'DataGridViewCHTXUtil
        '
        Me.DataGridViewCHTXUtil.HeaderText = "TX Utilization"
        Me.DataGridViewCHTXUtil.Name = "DataGridViewCHTXUtil"
        Me.DataGridViewCHTXUtil.ReadOnly = True
        '
        'DataGridViewCHRXUtil
        '
        Me.DataGridViewCHRXUtil.HeaderText = "RX Utilization"
        Me.DataGridViewCHRXUtil.Name = "DataGridViewCHRXUtil"
        Me.DataGridViewCHRXUtil.ReadOnly = True
        '
        'colRFClientCount
        '
        Me.colRFClientCount.HeaderText = "Clients"
        Me.colRFClientCount.Name = "colRFClientCount"
        Me.colRFClientCount.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Noise"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'colRFIntf
        '
        Me.colRFIntf.HeaderText = "Interference"
        Me.colRFIntf.Name = "colRFIntf"
        Me.colRFIntf.ReadOnly = True
        '
        'colSNR45
        '
        Me.colSNR45.HeaderText = "SNR 45 dB"
        Me.colSNR45.Name = "colSNR45"
        Me.colSNR45.ReadOnly = True
        '
        'colSNR40
        '
        Me.colSNR40.HeaderText = "SNR 40 dB"
        Me.colSNR40.Name = "colSNR40"
        Me.colSNR40.ReadOnly = True
        '
        'colSNR35
        '
        Me.colSNR35.HeaderText = "SNR 35 dB"
        Me.colSNR35.Name = "colSNR35"
        Me.colSNR35.ReadOnly = True
        '
        'colSNR30
        '
        Me.colSNR30.HeaderText = "SNR 30 dB"
        Me.colSNR30.Name = "colSNR30"
        Me.colSNR30.ReadOnly = True
        '
        'colSNR25
        '
        Me.colSNR25.HeaderText = "SNR 25 dB"
        Me.colSNR25.Name = "colSNR25"
        Me.colSNR25.ReadOnly = True
        '
        'colSNR20
        '
        Me.colSNR20.HeaderText = "SNR 20 dB"
        Me.colSNR20.Name = "colSNR20"
        Me.colSNR20.ReadOnly = True
        '
        'colSNR15
        '
        Me.colSNR15.HeaderText = "SNR 15 dB"
        Me.colSNR15.Name = "colSNR15"
        Me.colSNR15.ReadOnly = True
        '
        'colSNR10
        '
        Me.colSNR10.HeaderText = "SNR 10 dB"
        Me.colSNR10.Name = "colSNR10"
        Me.colSNR10.ReadOnly = True
        '
        'colSNR5
        '
        Me.colSNR5.HeaderText = "SNR 5 dB"
        Me.colSNR5.Name = "colSNR5"
        Me.colSNR5.ReadOnly = True
        '
        'colSNR0
        '
        Me.colSNR0.HeaderText = "SNR 0 dB"
        Me.colSNR0.Name = "colSNR0"
        Me.colSNR0.ReadOnly = True
        '
        'gridRFGroup
        '
        Me.gridRFGroup.AllowUserToAddRows = False
        Me.gridRFGroup.AllowUserToDeleteRows = False
        Me.gridRFGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRFGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn146, Me.colBand, Me.DataGridViewTextBoxColumn147, Me.DataGridViewTextBoxColumn148, Me.DataGridViewTextBoxColumn149})
        Me.gridRFGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridRFGroup.Location = New System.Drawing.Point(220, 30)
        Me.gridRFGroup.Name = "gridRFGroup"
        Me.gridRFGroup.ReadOnly = True
        Me.gridRFGroup.Size = New System.Drawing.Size(772, 524)
        Me.gridRFGroup.TabIndex = 5
        Me.gridRFGroup.Visible = False
        '
        'DataGridViewTextBoxColumn146
        '
        Me.DataGridViewTextBoxColumn146.HeaderText = "Controller"
        Me.DataGridViewTextBoxColumn146.Name = "DataGridViewTextBoxColumn146"
        Me.DataGridViewTextBoxColumn146.ReadOnly = True
        '
        'colBand
        '
        Me.colBand.HeaderText = "Band"
        Me.colBand.Name = "colBand"
        Me.colBand.ReadOnly = True
        '
        'DataGridViewTextBoxColumn147
        '
        Me.DataGridViewTextBoxColumn147.HeaderText = "Member Name"
        Me.DataGridViewTextBoxColumn147.Name = "DataGridViewTextBoxColumn147"
        Me.DataGridViewTextBoxColumn147.ReadOnly = True
        '
        'DataGridViewTextBoxColumn148
        '
        Me.DataGridViewTextBoxColumn148.HeaderText = "IP Address"
        Me.DataGridViewTextBoxColumn148.Name = "DataGridViewTextBoxColumn148"
        Me.DataGridViewTextBoxColumn148.ReadOnly = True
        '
        'DataGridViewTextBoxColumn149
        '
        Me.DataGridViewTextBoxColumn149.HeaderText = "Role"
        Me.DataGridViewTextBoxColumn149.Name = "DataGridViewTextBoxColumn149"
        Me.DataGridViewTextBoxColumn149.ReadOnly = True
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfo.Location = New System.Drawing.Point(220, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(772, 30)
        Me.lblInfo.TabIndex = 10
        Me.lblInfo.Text = "Information"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tvController
        '
        Me.tvController.ContextMenuStrip = Me.mnuControllerTree
        Me.tvController.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvController.HideSelection = False
        Me.tvController.Location = New System.Drawing.Point(0, 0)
        Me.tvController.Name = "tvController"
        Me.tvController.Size = New System.Drawing.Size(220, 554)
        Me.tvController.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblFilter)
        Me.TabPage2.Controls.Add(Me.cmdFilter)
        Me.TabPage2.Controls.Add(Me.numFilterPower)
        Me.TabPage2.Controls.Add(Me.lblDisplayedN)
        Me.TabPage2.Controls.Add(Me.lbl111bChannel)
        Me.TabPage2.Controls.Add(Me.lbl11aChannel)
        Me.TabPage2.Controls.Add(Me.gridNeighbors)
        Me.TabPage2.Controls.Add(Me.lblInformation)
        Me.TabPage2.Controls.Add(Me.txtNearby)
        Me.TabPage2.Controls.Add(Me.tvNearby)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(992, 554)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Nearby APs"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(490, 168)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(32, 13)
        Me.lblFilter.TabIndex = 3
        Me.lblFilter.Text = "Filter:"
        '
        'cmdFilter
        '
        Me.cmdFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdFilter.FormattingEnabled = True
        Me.cmdFilter.Items.AddRange(New Object() {"Neighbor Power", "Compensated Neighbor Power", "Channel"})
        Me.cmdFilter.Location = New System.Drawing.Point(528, 164)
        Me.cmdFilter.Name = "cmdFilter"
        Me.cmdFilter.Size = New System.Drawing.Size(160, 21)
        Me.cmdFilter.TabIndex = 4
        '
        'numFilterPower
        '
        Me.numFilterPower.Location = New System.Drawing.Point(684, 165)
        Me.numFilterPower.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numFilterPower.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numFilterPower.Name = "numFilterPower"
        Me.numFilterPower.Size = New System.Drawing.Size(50, 20)
        Me.numFilterPower.TabIndex = 5
        Me.numFilterPower.Value = New Decimal(New Integer() {90, 0, 0, -2147483648})
        '
        'lblDisplayedN
        '
        Me.lblDisplayedN.AutoSize = True
        Me.lblDisplayedN.Location = New System.Drawing.Point(740, 168)
        Me.lblDisplayedN.Name = "lblDisplayedN"
        Me.lblDisplayedN.Size = New System.Drawing.Size(13, 13)
        Me.lblDisplayedN.TabIndex = 6
        Me.lblDisplayedN.Text = "0"
        '
        'lbl111bChannel
        '
        Me.lbl111bChannel.AutoSize = True
        Me.lbl111bChannel.Location = New System.Drawing.Point(775, 168)
        Me.lbl111bChannel.Name = "lbl111bChannel"
        Me.lbl111bChannel.Size = New System.Drawing.Size(67, 13)
        Me.lbl111bChannel.TabIndex = 7
        Me.lbl111bChannel.Text = "2.4 Channel:"
        Me.lbl111bChannel.Visible = False
        '
        'lbl11aChannel
        '
        Me.lbl11aChannel.AutoSize = True
        Me.lbl11aChannel.Location = New System.Drawing.Point(870, 168)
        Me.lbl11aChannel.Name = "lbl11aChannel"
        Me.lbl11aChannel.Size = New System.Drawing.Size(67, 13)
        Me.lbl11aChannel.TabIndex = 8
        Me.lbl11aChannel.Text = "5.0 Channel:"
        Me.lbl11aChannel.Visible = False
        '
        'gridNeighbors
        '
        Me.gridNeighbors.AllowUserToAddRows = False
        Me.gridNeighbors.AllowUserToDeleteRows = False
        Me.gridNeighbors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridNeighbors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNearbyAPName, Me.colNearbyRadioMac, Me.colNearbyRXSlot, Me.colNearbyChannel, Me.colNearbyPower, Me.colCompensatedPower, Me.colNeighRFIndex, Me.colTXSlot, Me.colNearbyConfCh, Me.colNearbyTXPower, Me.colNearbyMode})
        Me.gridNeighbors.ContextMenuStrip = Me.mnuAPNearby
        Me.gridNeighbors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridNeighbors.Location = New System.Drawing.Point(220, 190)
        Me.gridNeighbors.Name = "gridNeighbors"
        Me.gridNeighbors.ReadOnly = True
        Me.gridNeighbors.Size = New System.Drawing.Size(772, 364)
        Me.gridNeighbors.TabIndex = 9
        '
        'colNearbyAPName
        '
        Me.colNearbyAPName.HeaderText = "AP Name"
        Me.colNearbyAPName.Name = "colNearbyAPName"
        Me.colNearbyAPName.ReadOnly = True
        '
        'colNearbyRadioMac
        '
        Me.colNearbyRadioMac.HeaderText = "Radio MAC"
        Me.colNearbyRadioMac.Name = "colNearbyRadioMac"
        Me.colNearbyRadioMac.ReadOnly = True
        '
        'colNearbyRXSlot
        '
        Me.colNearbyRXSlot.HeaderText = "RX Slot"
        Me.colNearbyRXSlot.Name = "colNearbyRXSlot"
        Me.colNearbyRXSlot.ReadOnly = True
        '
        'colNearbyChannel
        '
        Me.colNearbyChannel.HeaderText = "Channel"
        Me.colNearbyChannel.Name = "colNearbyChannel"
        Me.colNearbyChannel.ReadOnly = True
        '
        'colNearbyPower
        '
        Me.colNearbyPower.HeaderText = "RX Power"
        Me.colNearbyPower.Name = "colNearbyPower"
        Me.colNearbyPower.ReadOnly = True
        '
        'colCompensatedPower
        '
        Me.colCompensatedPower.HeaderText = "Compensated Power"
        Me.colCompensatedPower.Name = "colCompensatedPower"
        Me.colCompensatedPower.ReadOnly = True
        '
        'colNeighRFIndex
        '
        Me.colNeighRFIndex.HeaderText = "RF Health"
        Me.colNeighRFIndex.Name = "colNeighRFIndex"
        Me.colNeighRFIndex.ReadOnly = True
        '
        'colTXSlot
        '
        Me.colTXSlot.HeaderText = "TX Slot"
        Me.colTXSlot.Name = "colTXSlot"
        Me.colTXSlot.ReadOnly = True
        '
        'colNearbyConfCh
        '
        Me.colNearbyConfCh.HeaderText = "Configured Channel"
        Me.colNearbyConfCh.Name = "colNearbyConfCh"
        Me.colNearbyConfCh.ReadOnly = True
        '
        'colNearbyTXPower
        '
        Me.colNearbyTXPower.HeaderText = "TX Power"
        Me.colNearbyTXPower.Name = "colNearbyTXPower"
        Me.colNearbyTXPower.ReadOnly = True
        '
        'colNearbyMode
        '
        Me.colNearbyMode.HeaderText = "Mode"
        Me.colNearbyMode.Name = "colNearbyMode"
        Me.colNearbyMode.ReadOnly = True
        '
        'lblInformation
        '
        Me.lblInformation.ContextMenuStrip = Me.mnuNeighbors
        Me.lblInformation.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInformation.Location = New System.Drawing.Point(220, 160)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(772, 30)
        Me.lblInformation.TabIndex = 2
        Me.lblInformation.Text = "Information:"
        Me.lblInformation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNearby
        '
        Me.txtNearby.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtNearby.Location = New System.Drawing.Point(220, 0)
        Me.txtNearby.Multiline = True
        Me.txtNearby.Name = "txtNearby"
        Me.txtNearby.ReadOnly = True
        Me.txtNearby.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNearby.Size = New System.Drawing.Size(772, 160)
        Me.txtNearby.TabIndex = 1
        Me.txtNearby.Text = "No Data Loaded"
        '
        'tvNearby
        '
        Me.tvNearby.ContextMenuStrip = Me.mnuNearbyTree
        Me.tvNearby.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvNearby.HideSelection = False
        Me.tvNearby.Location = New System.Drawing.Point(0, 0)
        Me.tvNearby.Name = "tvNearby"
        Me.tvNearby.Size = New System.Drawing.Size(220, 554)
        Me.tvNearby.TabIndex = 0
        '
        'tbWarnings
        '
        Me.tbWarnings.Controls.Add(Me.gridGlobalWarnings)
        Me.tbWarnings.Location = New System.Drawing.Point(4, 22)
        Me.tbWarnings.Name = "tbWarnings"
        Me.tbWarnings.Size = New System.Drawing.Size(992, 554)
        Me.tbWarnings.TabIndex = 2
        Me.tbWarnings.Text = "Global Warnings"
        Me.tbWarnings.UseVisualStyleBackColor = True
        '
        'gridGlobalWarnings
        '
        Me.gridGlobalWarnings.AllowUserToAddRows = False
        Me.gridGlobalWarnings.AllowUserToDeleteRows = False
        Me.gridGlobalWarnings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridGlobalWarnings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colType, Me.colName, Me.colGlobalCategory, Me.colText})
        Me.gridGlobalWarnings.ContextMenuStrip = Me.mnuWarnings
        Me.gridGlobalWarnings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridGlobalWarnings.Location = New System.Drawing.Point(0, 0)
        Me.gridGlobalWarnings.Name = "gridGlobalWarnings"
        Me.gridGlobalWarnings.ReadOnly = True
        Me.gridGlobalWarnings.Size = New System.Drawing.Size(992, 554)
        Me.gridGlobalWarnings.TabIndex = 0
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colName
        '
        Me.colName.HeaderText = "Device"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colGlobalCategory
        '
        Me.colGlobalCategory.HeaderText = "Category"
        Me.colGlobalCategory.Name = "colGlobalCategory"
        Me.colGlobalCategory.ReadOnly = True
        Me.colGlobalCategory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colText
        '
        Me.colText.HeaderText = "Message"
        Me.colText.Name = "colText"
        Me.colText.ReadOnly = True
        Me.colText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'tbAPMessages
        '
        Me.tbAPMessages.Controls.Add(Me.gridAPMessages)
        Me.tbAPMessages.Location = New System.Drawing.Point(4, 22)
        Me.tbAPMessages.Name = "tbAPMessages"
        Me.tbAPMessages.Size = New System.Drawing.Size(992, 554)
        Me.tbAPMessages.TabIndex = 3
        Me.tbAPMessages.Text = "AP Messages"
        Me.tbAPMessages.UseVisualStyleBackColor = True
        '
        'gridAPMessages
        '
        Me.gridAPMessages.AllowUserToAddRows = False
        Me.gridAPMessages.AllowUserToDeleteRows = False
        Me.gridAPMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAPMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn128, Me.DataGridViewTextBoxColumn129, Me.colAPCategory, Me.DataGridViewTextBoxColumn130})
        Me.gridAPMessages.ContextMenuStrip = Me.mnuWarnings
        Me.gridAPMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridAPMessages.Location = New System.Drawing.Point(0, 0)
        Me.gridAPMessages.Name = "gridAPMessages"
        Me.gridAPMessages.ReadOnly = True
        Me.gridAPMessages.Size = New System.Drawing.Size(992, 554)
        Me.gridAPMessages.TabIndex = 0
        '
        'DataGridViewTextBoxColumn128
        '
        Me.DataGridViewTextBoxColumn128.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn128.Name = "DataGridViewTextBoxColumn128"
        Me.DataGridViewTextBoxColumn128.ReadOnly = True
        Me.DataGridViewTextBoxColumn128.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn129
        '
        Me.DataGridViewTextBoxColumn129.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn129.Name = "DataGridViewTextBoxColumn129"
        Me.DataGridViewTextBoxColumn129.ReadOnly = True
        Me.DataGridViewTextBoxColumn129.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colAPCategory
        '
        Me.colAPCategory.HeaderText = "Category"
        Me.colAPCategory.Name = "colAPCategory"
        Me.colAPCategory.ReadOnly = True
        Me.colAPCategory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn130
        '
        Me.DataGridViewTextBoxColumn130.HeaderText = "Message"
        Me.DataGridViewTextBoxColumn130.Name = "DataGridViewTextBoxColumn130"
        Me.DataGridViewTextBoxColumn130.ReadOnly = True
        Me.DataGridViewTextBoxColumn130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'tbVoiceMessages
        '
        Me.tbVoiceMessages.Controls.Add(Me.gridVoiceMessages)
        Me.tbVoiceMessages.Location = New System.Drawing.Point(4, 22)
        Me.tbVoiceMessages.Name = "tbVoiceMessages"
        Me.tbVoiceMessages.Size = New System.Drawing.Size(992, 554)
        Me.tbVoiceMessages.TabIndex = 4
        Me.tbVoiceMessages.Text = "Voice Messages"
        Me.tbVoiceMessages.UseVisualStyleBackColor = True
        '
        'gridVoiceMessages
        '
        Me.gridVoiceMessages.AllowUserToAddRows = False
        Me.gridVoiceMessages.AllowUserToDeleteRows = False
        Me.gridVoiceMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridVoiceMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn131, Me.DataGridViewTextBoxColumn132, Me.colvoiceCategory, Me.DataGridViewTextBoxColumn133})
        Me.gridVoiceMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVoiceMessages.Location = New System.Drawing.Point(0, 0)
        Me.gridVoiceMessages.Name = "gridVoiceMessages"
        Me.gridVoiceMessages.ReadOnly = True
        Me.gridVoiceMessages.Size = New System.Drawing.Size(992, 554)
        Me.gridVoiceMessages.TabIndex = 0
        '
        'DataGridViewTextBoxColumn131
        '
        Me.DataGridViewTextBoxColumn131.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn131.Name = "DataGridViewTextBoxColumn131"
        Me.DataGridViewTextBoxColumn131.ReadOnly = True
        Me.DataGridViewTextBoxColumn131.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn132
        '
        Me.DataGridViewTextBoxColumn132.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn132.Name = "DataGridViewTextBoxColumn132"
        Me.DataGridViewTextBoxColumn132.ReadOnly = True
        Me.DataGridViewTextBoxColumn132.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colvoiceCategory
        '
        Me.colvoiceCategory.HeaderText = "Category"
        Me.colvoiceCategory.Name = "colvoiceCategory"
        Me.colvoiceCategory.ReadOnly = True
        Me.colvoiceCategory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn133
        '
        Me.DataGridViewTextBoxColumn133.HeaderText = "Message"
        Me.DataGridViewTextBoxColumn133.Name = "DataGridViewTextBoxColumn133"
        Me.DataGridViewTextBoxColumn133.ReadOnly = True
        Me.DataGridViewTextBoxColumn133.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'tbParsingErrors
        '
        Me.tbParsingErrors.Controls.Add(Me.gridParsingErrors)
        Me.tbParsingErrors.Location = New System.Drawing.Point(4, 22)
        Me.tbParsingErrors.Name = "tbParsingErrors"
        Me.tbParsingErrors.Size = New System.Drawing.Size(992, 554)
        Me.tbParsingErrors.TabIndex = 5
        Me.tbParsingErrors.Text = "Parsing Errors"
        Me.tbParsingErrors.UseVisualStyleBackColor = True
        '
        'gridParsingErrors
        '
        Me.gridParsingErrors.AllowUserToAddRows = False
        Me.gridParsingErrors.AllowUserToDeleteRows = False
        Me.gridParsingErrors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridParsingErrors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn134, Me.DataGridViewTextBoxColumn135, Me.colErrorCategory, Me.DataGridViewTextBoxColumn136})
        Me.gridParsingErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridParsingErrors.Location = New System.Drawing.Point(0, 0)
        Me.gridParsingErrors.Name = "gridParsingErrors"
        Me.gridParsingErrors.ReadOnly = True
        Me.gridParsingErrors.Size = New System.Drawing.Size(992, 554)
        Me.gridParsingErrors.TabIndex = 0
        '
        'DataGridViewTextBoxColumn134
        '
        Me.DataGridViewTextBoxColumn134.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn134.Name = "DataGridViewTextBoxColumn134"
        Me.DataGridViewTextBoxColumn134.ReadOnly = True
        Me.DataGridViewTextBoxColumn134.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn135
        '
        Me.DataGridViewTextBoxColumn135.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn135.Name = "DataGridViewTextBoxColumn135"
        Me.DataGridViewTextBoxColumn135.ReadOnly = True
        Me.DataGridViewTextBoxColumn135.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colErrorCategory
        '
        Me.colErrorCategory.HeaderText = "Category"
        Me.colErrorCategory.Name = "colErrorCategory"
        Me.colErrorCategory.ReadOnly = True
        Me.colErrorCategory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn136
        '
        Me.DataGridViewTextBoxColumn136.HeaderText = "Message"
        Me.DataGridViewTextBoxColumn136.Name = "DataGridViewTextBoxColumn136"
        Me.DataGridViewTextBoxColumn136.ReadOnly = True
        Me.DataGridViewTextBoxColumn136.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridView4)
        Me.TabPage3.Controls.Add(Me.DataGridView3)
        Me.TabPage3.Controls.Add(Me.DataGridView2)
        Me.TabPage3.Controls.Add(Me.DataGridView1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(992, 554)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(992, 156)
        Me.DataGridView1.TabIndex = 0
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40})
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView2.Location = New System.Drawing.Point(0, 156)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(992, 156)
        Me.DataGridView2.TabIndex = 1
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42, Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47})
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView3.Location = New System.Drawing.Point(0, 312)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.Size = New System.Drawing.Size(992, 156)
        Me.DataGridView3.TabIndex = 2
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.ReadOnly = True
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.ReadOnly = True
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn48, Me.DataGridViewTextBoxColumn49, Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51, Me.DataGridViewTextBoxColumn52, Me.DataGridViewTextBoxColumn53, Me.DataGridViewTextBoxColumn54})
        Me.DataGridView4.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView4.Location = New System.Drawing.Point(0, 468)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.Size = New System.Drawing.Size(992, 156)
        Me.DataGridView4.TabIndex = 3
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.ReadOnly = True
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.ReadOnly = True
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.ReadOnly = True
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.ReadOnly = True
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.ReadOnly = True
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.ReadOnly = True
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.ReadOnly = True
        '
        'mnuControllerTree
        '
        Me.mnuControllerTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpanAllControllersMenu, Me.CloseAllControllersMenu, Me.ToolStripSeparator3, Me.ShowWarningControllersMenu, Me.ShowNearbyInfoToolStripMenuItem, Me.ShowHeardByInfoToolStripMenuItem, Me.ToolStripSeparator4, Me.ControllerFindApByNameToolStripMenuItem, Me.ControllerFindApByMacToolStripMenuItem})
        Me.mnuControllerTree.Name = "mnuControllerTree"
        Me.mnuControllerTree.Size = New System.Drawing.Size(230, 170)
        '
        'ExpanAllControllersMenu
        '
        Me.ExpanAllControllersMenu.Name = "ExpanAllControllersMenu"
        Me.ExpanAllControllersMenu.Size = New System.Drawing.Size(229, 22)
        Me.ExpanAllControllersMenu.Text = "&Expand All"
        '
        'CloseAllControllersMenu
        '
        Me.CloseAllControllersMenu.Name = "CloseAllControllersMenu"
        Me.CloseAllControllersMenu.Size = New System.Drawing.Size(229, 22)
        Me.CloseAllControllersMenu.Text = "&Collapse All"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(226, 6)
        '
        'ShowWarningControllersMenu
        '
        Me.ShowWarningControllersMenu.Name = "ShowWarningControllersMenu"
        Me.ShowWarningControllersMenu.Size = New System.Drawing.Size(229, 22)
        Me.ShowWarningControllersMenu.Text = "Show &Warnings"
        '
        'ShowNearbyInfoToolStripMenuItem
        '
        Me.ShowNearbyInfoToolStripMenuItem.Name = "ShowNearbyInfoToolStripMenuItem"
        Me.ShowNearbyInfoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ShowNearbyInfoToolStripMenuItem.Text = "Show &Nearby Info"
        '
        'ShowHeardByInfoToolStripMenuItem
        '
        Me.ShowHeardByInfoToolStripMenuItem.Name = "ShowHeardByInfoToolStripMenuItem"
        Me.ShowHeardByInfoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ShowHeardByInfoToolStripMenuItem.Text = "Show &Heard By Info"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(226, 6)
        '
        'ControllerFindApByNameToolStripMenuItem
        '
        Me.ControllerFindApByNameToolStripMenuItem.Name = "ControllerFindApByNameToolStripMenuItem"
        Me.ControllerFindApByNameToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ControllerFindApByNameToolStripMenuItem.Text = "Find AP by &Name"
        '
        'ControllerFindApByMacToolStripMenuItem
        '
        Me.ControllerFindApByMacToolStripMenuItem.Name = "ControllerFindApByMacToolStripMenuItem"
        Me.ControllerFindApByMacToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ControllerFindApByMacToolStripMenuItem.Text = "Find AP by &MAC"
        '
        'mnuNearbyTree
        '
        Me.mnuNearbyTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpandAllToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ToolStripSeparator2, Me.ShowAssociatedControllerToolStripMenuItem, Me.ShowApDetailsToolStripMenuItem, Me.ShowAPInfoToolStripMenuItem1, Me.ToolStripSeparator5, Me.FindApByNameToolStripMenuItem1, Me.FindApByMacToolStripMenuItem1})
        Me.mnuNearbyTree.Name = "mnuNearbyTree"
        Me.mnuNearbyTree.Size = New System.Drawing.Size(230, 170)
        '
        'ExpandAllToolStripMenuItem
        '
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        Me.ExpandAllToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ExpandAllToolStripMenuItem.Text = "&Expand All"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CloseAllToolStripMenuItem.Text = "&Collapse All"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(226, 6)
        '
        'ShowAssociatedControllerToolStripMenuItem
        '
        Me.ShowAssociatedControllerToolStripMenuItem.Name = "ShowAssociatedControllerToolStripMenuItem"
        Me.ShowAssociatedControllerToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ShowAssociatedControllerToolStripMenuItem.Text = "Show Associated &Controller"
        '
        'ShowApDetailsToolStripMenuItem
        '
        Me.ShowApDetailsToolStripMenuItem.Name = "ShowApDetailsToolStripMenuItem"
        Me.ShowApDetailsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ShowApDetailsToolStripMenuItem.Text = "Show AP &Configuration"
        '
        'ShowAPInfoToolStripMenuItem1
        '
        Me.ShowAPInfoToolStripMenuItem1.Name = "ShowAPInfoToolStripMenuItem1"
        Me.ShowAPInfoToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.ShowAPInfoToolStripMenuItem1.Text = "Show AP &Info"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(226, 6)
        '
        'FindApByNameToolStripMenuItem1
        '
        Me.FindApByNameToolStripMenuItem1.Name = "FindApByNameToolStripMenuItem1"
        Me.FindApByNameToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.FindApByNameToolStripMenuItem1.Text = "Find AP by &Name"
        '
        'FindApByMacToolStripMenuItem1
        '
        Me.FindApByMacToolStripMenuItem1.Name = "FindApByMacToolStripMenuItem1"
        Me.FindApByMacToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.FindApByMacToolStripMenuItem1.Text = "Find AP by &MAC"
        '
        'mnuAPgrid
        '
        Me.mnuAPgrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColumnToolStripMenuItem, Me.ShowDefaultViewToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem2, Me.ShowAPInfoToolStripMenuItem})
        Me.mnuAPgrid.Name = "mnuAPgrid"
        Me.mnuAPgrid.Size = New System.Drawing.Size(230, 120)
        '
        'HideColumnToolStripMenuItem
        '
        Me.HideColumnToolStripMenuItem.Name = "HideColumnToolStripMenuItem"
        Me.HideColumnToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.HideColumnToolStripMenuItem.Text = "&Hide Column"
        '
        'ShowDefaultViewToolStripMenuItem
        '
        Me.ShowDefaultViewToolStripMenuItem.Name = "ShowDefaultViewToolStripMenuItem"
        Me.ShowDefaultViewToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ShowDefaultViewToolStripMenuItem.Text = "&Show All Columns"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(226, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem9.Text = "&Copy Contents to Clipboard"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem2.Text = "Copy Selected Cells"
        '
        'ShowAPInfoToolStripMenuItem
        '
        Me.ShowAPInfoToolStripMenuItem.Name = "ShowAPInfoToolStripMenuItem"
        Me.ShowAPInfoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ShowAPInfoToolStripMenuItem.Text = "Show AP &Info"
        '
        'mnuAPRFgrid
        '
        Me.mnuAPRFgrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem15, Me.ToolStripMenuItem4})
        Me.mnuAPRFgrid.Name = "mnuAPRFgrid"
        Me.mnuAPRFgrid.Size = New System.Drawing.Size(230, 48)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem15.Text = "&Copy Contents to Clipboard"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem4.Text = "Copy Selected Cells"
        '
        'mnuAPNearby
        '
        Me.mnuAPNearby.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripSeparator1, Me.ToolStripMenuItem14, Me.ToolStripMenuItem3, Me.ShowApInfoToolStripMenuItem2})
        Me.mnuAPNearby.Name = "mnuAPNearby"
        Me.mnuAPNearby.Size = New System.Drawing.Size(230, 120)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem12.Text = "&Hide Column"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem13.Text = "&Show All Columns"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(226, 6)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem14.Text = "&Copy Contents to Clipboard"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem3.Text = "Copy Selected Cells"
        '
        'ShowApInfoToolStripMenuItem2
        '
        Me.ShowApInfoToolStripMenuItem2.Name = "ShowApInfoToolStripMenuItem2"
        Me.ShowApInfoToolStripMenuItem2.Size = New System.Drawing.Size(229, 22)
        Me.ShowApInfoToolStripMenuItem2.Text = "Show AP &Info"
        '
        'mnuNeighbors
        '
        Me.mnuNeighbors.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNeighborsHide, Me.mnuNeighborsShow})
        Me.mnuNeighbors.Name = "mnuNeighbors"
        Me.mnuNeighbors.Size = New System.Drawing.Size(230, 48)
        '
        'mnuNeighborsHide
        '
        Me.mnuNeighborsHide.Name = "mnuNeighborsHide"
        Me.mnuNeighborsHide.Size = New System.Drawing.Size(229, 22)
        Me.mnuNeighborsHide.Text = "&Hide Column"
        '
        'mnuNeighborsShow
        '
        Me.mnuNeighborsShow.Name = "mnuNeighborsShow"
        Me.mnuNeighborsShow.Size = New System.Drawing.Size(229, 22)
        Me.mnuNeighborsShow.Text = "&Show All Columns"
        '
        'mnuWLAN
        '
        Me.mnuWLAN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWLANHide, Me.mnuShowWLAN, Me.ToolStripMenuItem1, Me.CopyContentsToClipboardToolStripMenuItem})
        Me.mnuWLAN.Name = "mnuWLAN"
        Me.mnuWLAN.Size = New System.Drawing.Size(230, 76)
        '
        'mnuWLANHide
        '
        Me.mnuWLANHide.Name = "mnuWLANHide"
        Me.mnuWLANHide.Size = New System.Drawing.Size(229, 22)
        Me.mnuWLANHide.Text = "&Hide Column"
        '
        'mnuShowWLAN
        '
        Me.mnuShowWLAN.Name = "mnuShowWLAN"
        Me.mnuShowWLAN.Size = New System.Drawing.Size(229, 22)
        Me.mnuShowWLAN.Text = "&Show All Columns"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 6)
        '
        'CopyContentsToClipboardToolStripMenuItem
        '
        Me.CopyContentsToClipboardToolStripMenuItem.Name = "CopyContentsToClipboardToolStripMenuItem"
        Me.CopyContentsToClipboardToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CopyContentsToClipboardToolStripMenuItem.Text = "&Copy Contents to Clipboard"
        '
        'mnuWarnings
        '
        Me.mnuWarnings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHideWarnings, Me.mnuShowWarnings, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ShowAPInfoToolStripMenuItem3})
        Me.mnuWarnings.Name = "mnuWarnings"
        Me.mnuWarnings.Size = New System.Drawing.Size(230, 98)
        '
        'mnuHideWarnings
        '
        Me.mnuHideWarnings.Name = "mnuHideWarnings"
        Me.mnuHideWarnings.Size = New System.Drawing.Size(229, 22)
        Me.mnuHideWarnings.Text = "&Hide Column"
        '
        'mnuShowWarnings
        '
        Me.mnuShowWarnings.Name = "mnuShowWarnings"
        Me.mnuShowWarnings.Size = New System.Drawing.Size(229, 22)
        Me.mnuShowWarnings.Text = "&Show All Columns"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(226, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem11.Text = "&Copy Contents to Clipboard"
        '
        'ShowAPInfoToolStripMenuItem3
        '
        Me.ShowAPInfoToolStripMenuItem3.Name = "ShowAPInfoToolStripMenuItem3"
        Me.ShowAPInfoToolStripMenuItem3.Size = New System.Drawing.Size(229, 22)
        Me.ShowAPInfoToolStripMenuItem3.Text = "Show AP &Info"
        '
        'mnuGridInfo
        '
        Me.mnuGridInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGridInfoHideColumn, Me.menuGridInfoShowAllColumns, Me.ToolStripSeparator10, Me.menuGridInfoCopyClipboard, Me.menuGridInfoCellCopyClipboard})
        Me.mnuGridInfo.Name = "mnuGridInfo"
        Me.mnuGridInfo.Size = New System.Drawing.Size(230, 98)
        '
        'menuGridInfoHideColumn
        '
        Me.menuGridInfoHideColumn.Name = "menuGridInfoHideColumn"
        Me.menuGridInfoHideColumn.Size = New System.Drawing.Size(229, 22)
        Me.menuGridInfoHideColumn.Text = "&Hide Column"
        '
        'menuGridInfoShowAllColumns
        '
        Me.menuGridInfoShowAllColumns.Name = "menuGridInfoShowAllColumns"
        Me.menuGridInfoShowAllColumns.Size = New System.Drawing.Size(229, 22)
        Me.menuGridInfoShowAllColumns.Text = "&Show All Columns"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(226, 6)
        '
        'menuGridInfoCopyClipboard
        '
        Me.menuGridInfoCopyClipboard.Name = "menuGridInfoCopyClipboard"
        Me.menuGridInfoCopyClipboard.Size = New System.Drawing.Size(229, 22)
        Me.menuGridInfoCopyClipboard.Text = "&Copy Contents to Clipboard"
        '
        'menuGridInfoCellCopyClipboard
        '
        Me.menuGridInfoCellCopyClipboard.Name = "menuGridInfoCellCopyClipboard"
        Me.menuGridInfoCellCopyClipboard.Size = New System.Drawing.Size(229, 22)
        Me.menuGridInfoCellCopyClipboard.Text = "Copy Selected Cells"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem5.Text = "Copy Selected Cells"
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 580)
        Me.Controls.Add(Me.tbControllers)
        Me.KeyPreview = True
        Me.Name = "main"
        Me.Text = "Config Set"
        Me.mnuGridInfo.ResumeLayout(False)
        Me.mnuWarnings.ResumeLayout(False)
        Me.mnuWLAN.ResumeLayout(False)
        Me.mnuNeighbors.ResumeLayout(False)
        Me.mnuAPNearby.ResumeLayout(False)
        Me.mnuAPRFgrid.ResumeLayout(False)
        Me.mnuAPgrid.ResumeLayout(False)
        Me.mnuNearbyTree.ResumeLayout(False)
        Me.mnuControllerTree.ResumeLayout(False)
        CType(Me.ApBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFilterPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridParsingErrors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridVoiceMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridAPMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridGlobalWarnings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridNeighbors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridRFGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridAPRF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridAps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.tbParsingErrors.ResumeLayout(False)
        Me.tbVoiceMessages.ResumeLayout(False)
        Me.tbAPMessages.ResumeLayout(False)
        Me.tbWarnings.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tbControllers.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tvController As System.Windows.Forms.TreeView
    Friend WithEvents gridGlobalWarnings As System.Windows.Forms.DataGridView
    Friend WithEvents gridAPMessages As System.Windows.Forms.DataGridView
    Friend WithEvents gridVoiceMessages As System.Windows.Forms.DataGridView
    Friend WithEvents gridParsingErrors As System.Windows.Forms.DataGridView
    Friend WithEvents gridInfo As System.Windows.Forms.DataGridView
    Friend WithEvents ShowAPInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAPInfoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowApInfoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem

End Class
