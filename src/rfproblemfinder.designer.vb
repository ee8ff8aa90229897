Partial Class rfproblemfinder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rfproblemfinder))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grdRFGBG = New System.Windows.Forms.DataGridView()
        Me.colRFGAPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFGRadioMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexSameChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexSideChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexNoiseSameChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexNoiseSideChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexInterferenceSameChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexInterferenceSideChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexRadioUtilization = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexLowRSSIClients = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexChannelChangeCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuCM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDefaultViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grdRFGA = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.gridRFHB = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFHealthB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFHbSide = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFHbRadioUtilization = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFHealthSideNoise = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPDAb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.grdRFHa = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFHealthA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPDAa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuCMA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gBoxRFIndex = New System.Windows.Forms.GroupBox()
        Me.chkMonitorMode = New System.Windows.Forms.CheckBox()
        Me.chkCompensate = New System.Windows.Forms.CheckBox()
        Me.chkCorrelate = New System.Windows.Forms.CheckBox()
        Me.numWeightInterference = New System.Windows.Forms.NumericUpDown()
        Me.numWeightNoise = New System.Windows.Forms.NumericUpDown()
        Me.numWeightUtil = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numWeightSide = New System.Windows.Forms.NumericUpDown()
        Me.numWeightSame = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numNearbySide = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numInterference = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numNoise = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numUsage = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numNearbyAPSame = New System.Windows.Forms.NumericUpDown()
        Me.gBoxRFHealth = New System.Windows.Forms.GroupBox()
        Me.lblInterferenceMinLower = New System.Windows.Forms.Label()
        Me.lblInterferenceMinUpper = New System.Windows.Forms.Label()
        Me.lblInterferenceMin = New System.Windows.Forms.Label()
        Me.trkInterferenceMin = New System.Windows.Forms.TrackBar()
        Me.lblInterferenceMaxLower = New System.Windows.Forms.Label()
        Me.lblInterferenceMaxUpper = New System.Windows.Forms.Label()
        Me.lblInterferenceMax = New System.Windows.Forms.Label()
        Me.trkInterferenceMax = New System.Windows.Forms.TrackBar()
        Me.lblNoiseMinLower = New System.Windows.Forms.Label()
        Me.lblNoiseMinUpper = New System.Windows.Forms.Label()
        Me.lblNoiseMin = New System.Windows.Forms.Label()
        Me.trkNoiseMin = New System.Windows.Forms.TrackBar()
        Me.lblNoiseMaxLower = New System.Windows.Forms.Label()
        Me.lblNoiseMaxUpper = New System.Windows.Forms.Label()
        Me.lblNoiseMax = New System.Windows.Forms.Label()
        Me.trkNoiseMax = New System.Windows.Forms.TrackBar()
        Me.lblChannelUTUpper = New System.Windows.Forms.Label()
        Me.lblChannelUTLower = New System.Windows.Forms.Label()
        Me.lblOnChannelMinLower = New System.Windows.Forms.Label()
        Me.lblOnChannelMinUpper = New System.Windows.Forms.Label()
        Me.lblOnChannelMaxLower = New System.Windows.Forms.Label()
        Me.lblOnChannelMaxUpper = New System.Windows.Forms.Label()
        Me.cmdDefaults = New System.Windows.Forms.Button()
        Me.lblWorstCU = New System.Windows.Forms.Label()
        Me.trkWorstChannelUT = New System.Windows.Forms.TrackBar()
        Me.lblAPonChannelMaxThreshold = New System.Windows.Forms.Label()
        Me.trkAPonChannelMax = New System.Windows.Forms.TrackBar()
        Me.lblAPonChannelMinThreshold = New System.Windows.Forms.Label()
        Me.trkAPonChannelMin = New System.Windows.Forms.TrackBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblMinClientCount = New System.Windows.Forms.Label()
        Me.trkMinClientCount = New System.Windows.Forms.TrackBar()
        Me.lblPDAMaxDC = New System.Windows.Forms.Label()
        Me.trkPDAMaxDC = New System.Windows.Forms.TrackBar()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grdRFGBG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuCM.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdRFGA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.gridRFHB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.grdRFHa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuCMA.SuspendLayout()
        Me.gBoxRFIndex.SuspendLayout()
        CType(Me.numWeightInterference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWeightNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWeightUtil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWeightSide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWeightSame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNearbySide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numInterference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNearbyAPSame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gBoxRFHealth.SuspendLayout()
        CType(Me.trkInterferenceMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkInterferenceMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkNoiseMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkNoiseMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkWorstChannelUT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkAPonChannelMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkAPonChannelMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkMinClientCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkPDAMaxDC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(728, 763)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grdRFGBG)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage1.Size = New System.Drawing.Size(720, 734)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "2.4 GHz RF Index"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grdRFGBG
        '
        Me.grdRFGBG.AllowUserToAddRows = False
        Me.grdRFGBG.AllowUserToDeleteRows = False
        Me.grdRFGBG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRFGBG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdRFGBG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRFGBG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRFGAPName, Me.colRFGRadioMac, Me.colRFIndex, Me.colRFIndexSameChannel, Me.colRFIndexSideChannel, Me.colRFIndexNoiseSameChannel, Me.colRFIndexNoiseSideChannel, Me.colRFIndexInterferenceSameChannel, Me.colRFIndexInterferenceSideChannel, Me.colRFIndexRadioUtilization, Me.colRFIndexLowRSSIClients, Me.colRFIndexChannelChangeCount})
        Me.grdRFGBG.ContextMenuStrip = Me.mnuCM
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRFGBG.DefaultCellStyle = DataGridViewCellStyle7
        Me.grdRFGBG.Location = New System.Drawing.Point(5, 5)
        Me.grdRFGBG.Margin = New System.Windows.Forms.Padding(5)
        Me.grdRFGBG.Name = "grdRFGBG"
        Me.grdRFGBG.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRFGBG.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdRFGBG.RowHeadersVisible = False
        Me.grdRFGBG.ShowEditingIcon = False
        Me.grdRFGBG.Size = New System.Drawing.Size(710, 686)
        Me.grdRFGBG.TabIndex = 1
        '
        'colRFGAPName
        '
        Me.colRFGAPName.HeaderText = "AP Name"
        Me.colRFGAPName.Name = "colRFGAPName"
        Me.colRFGAPName.ReadOnly = True
        '
        'colRFGRadioMac
        '
        Me.colRFGRadioMac.HeaderText = "Radio MAC"
        Me.colRFGRadioMac.Name = "colRFGRadioMac"
        Me.colRFGRadioMac.ReadOnly = True
        '
        'colRFIndex
        '
        Me.colRFIndex.HeaderText = "RF Index"
        Me.colRFIndex.Name = "colRFIndex"
        Me.colRFIndex.ReadOnly = True
        '
        'colRFIndexSameChannel
        '
        Me.colRFIndexSameChannel.HeaderText = "Other APs Same Channel"
        Me.colRFIndexSameChannel.Name = "colRFIndexSameChannel"
        Me.colRFIndexSameChannel.ReadOnly = True
        '
        'colRFIndexSideChannel
        '
        Me.colRFIndexSideChannel.HeaderText = "Other APs Side Channel"
        Me.colRFIndexSideChannel.Name = "colRFIndexSideChannel"
        Me.colRFIndexSideChannel.ReadOnly = True
        '
        'colRFIndexNoiseSameChannel
        '
        Me.colRFIndexNoiseSameChannel.HeaderText = "Noise Same Channel"
        Me.colRFIndexNoiseSameChannel.Name = "colRFIndexNoiseSameChannel"
        Me.colRFIndexNoiseSameChannel.ReadOnly = True
        '
        'colRFIndexNoiseSideChannel
        '
        Me.colRFIndexNoiseSideChannel.HeaderText = "Noise Side Channel"
        Me.colRFIndexNoiseSideChannel.Name = "colRFIndexNoiseSideChannel"
        Me.colRFIndexNoiseSideChannel.ReadOnly = True
        '
        'colRFIndexInterferenceSameChannel
        '
        Me.colRFIndexInterferenceSameChannel.HeaderText = "Interference Same Channel"
        Me.colRFIndexInterferenceSameChannel.Name = "colRFIndexInterferenceSameChannel"
        Me.colRFIndexInterferenceSameChannel.ReadOnly = True
        '
        'colRFIndexInterferenceSideChannel
        '
        Me.colRFIndexInterferenceSideChannel.HeaderText = "Interference Side Channel"
        Me.colRFIndexInterferenceSideChannel.Name = "colRFIndexInterferenceSideChannel"
        Me.colRFIndexInterferenceSideChannel.ReadOnly = True
        '
        'colRFIndexRadioUtilization
        '
        Me.colRFIndexRadioUtilization.HeaderText = "Radio Utilization"
        Me.colRFIndexRadioUtilization.Name = "colRFIndexRadioUtilization"
        Me.colRFIndexRadioUtilization.ReadOnly = True
        '
        'colRFIndexLowRSSIClients
        '
        Me.colRFIndexLowRSSIClients.HeaderText = "Low RSSI Clients"
        Me.colRFIndexLowRSSIClients.Name = "colRFIndexLowRSSIClients"
        Me.colRFIndexLowRSSIClients.ReadOnly = True
        '
        'colRFIndexChannelChangeCount
        '
        Me.colRFIndexChannelChangeCount.HeaderText = "Channel Change Count"
        Me.colRFIndexChannelChangeCount.Name = "colRFIndexChannelChangeCount"
        Me.colRFIndexChannelChangeCount.ReadOnly = True
        '
        'mnuCM
        '
        Me.mnuCM.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuCM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColumnToolStripMenuItem, Me.ShowDefaultViewToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.mnuCM.Name = "mnuAPgrid"
        Me.mnuCM.Size = New System.Drawing.Size(263, 82)
        '
        'HideColumnToolStripMenuItem
        '
        Me.HideColumnToolStripMenuItem.Name = "HideColumnToolStripMenuItem"
        Me.HideColumnToolStripMenuItem.Size = New System.Drawing.Size(262, 24)
        Me.HideColumnToolStripMenuItem.Text = "&Hide Column"
        '
        'ShowDefaultViewToolStripMenuItem
        '
        Me.ShowDefaultViewToolStripMenuItem.Name = "ShowDefaultViewToolStripMenuItem"
        Me.ShowDefaultViewToolStripMenuItem.Size = New System.Drawing.Size(262, 24)
        Me.ShowDefaultViewToolStripMenuItem.Text = "&Show All Columns"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(259, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(262, 24)
        Me.ToolStripMenuItem9.Text = "&Copy Contents to Clipboard"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grdRFGA)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage2.Size = New System.Drawing.Size(720, 734)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "5 GHz RF Index"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grdRFGA
        '
        Me.grdRFGA.AllowUserToAddRows = False
        Me.grdRFGA.AllowUserToDeleteRows = False
        Me.grdRFGA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRFGA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdRFGA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRFGA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.colRFIndexA, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.grdRFGA.ContextMenuStrip = Me.mnuCM
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRFGA.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdRFGA.Location = New System.Drawing.Point(4, 5)
        Me.grdRFGA.Margin = New System.Windows.Forms.Padding(5)
        Me.grdRFGA.Name = "grdRFGA"
        Me.grdRFGA.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRFGA.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdRFGA.RowHeadersVisible = False
        Me.grdRFGA.ShowEditingIcon = False
        Me.grdRFGA.Size = New System.Drawing.Size(710, 686)
        Me.grdRFGA.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "AP Name"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Radio MAC"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'colRFIndexA
        '
        Me.colRFIndexA.HeaderText = "RF Index"
        Me.colRFIndexA.Name = "colRFIndexA"
        Me.colRFIndexA.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Other APs Same Channel"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Other APs Side Channel"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Noise Same Channel"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Noise Side Channel"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Interference Same Channel"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Interference Side Channel"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Radio Utilization"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Low RSSI Clients"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Channel Change Count"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.gridRFHB)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(720, 734)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "2.4 GHz RF Health"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'gridRFHB
        '
        Me.gridRFHB.AllowUserToAddRows = False
        Me.gridRFHB.AllowUserToDeleteRows = False
        Me.gridRFHB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRFHB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.gridRFHB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRFHB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn13, Me.colRFHealthB, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.colRFHbSide, Me.colRFHbRadioUtilization, Me.DataGridViewTextBoxColumn18, Me.colRFHealthSideNoise, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn22, Me.colPDAb})
        Me.gridRFHB.ContextMenuStrip = Me.mnuCM
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridRFHB.DefaultCellStyle = DataGridViewCellStyle13
        Me.gridRFHB.Location = New System.Drawing.Point(5, 5)
        Me.gridRFHB.Margin = New System.Windows.Forms.Padding(5)
        Me.gridRFHB.Name = "gridRFHB"
        Me.gridRFHB.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRFHB.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.gridRFHB.RowHeadersVisible = False
        Me.gridRFHB.ShowEditingIcon = False
        Me.gridRFHB.Size = New System.Drawing.Size(710, 686)
        Me.gridRFHB.TabIndex = 3
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "AP Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Radio MAC"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'colRFHealthB
        '
        Me.colRFHealthB.HeaderText = "RF Health"
        Me.colRFHealthB.Name = "colRFHealthB"
        Me.colRFHealthB.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Co-Channel Neighbor Utilization"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Co-Channel Overlapping"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'colRFHbSide
        '
        Me.colRFHbSide.HeaderText = "Side Channel Overlapping"
        Me.colRFHbSide.Name = "colRFHbSide"
        Me.colRFHbSide.ReadOnly = True
        '
        'colRFHbRadioUtilization
        '
        Me.colRFHbRadioUtilization.HeaderText = "Radio Utilization"
        Me.colRFHbRadioUtilization.Name = "colRFHbRadioUtilization"
        Me.colRFHbRadioUtilization.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Noise Same Channel"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'colRFHealthSideNoise
        '
        Me.colRFHealthSideNoise.HeaderText = "Noise Side Channel"
        Me.colRFHealthSideNoise.Name = "colRFHealthSideNoise"
        Me.colRFHealthSideNoise.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Interference Same Channel"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Interference Side Channel"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Low RSSI Clients"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'colPDAb
        '
        Me.colPDAb.HeaderText = "Cleanair Interferers"
        Me.colPDAb.Name = "colPDAb"
        Me.colPDAb.ReadOnly = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.grdRFHa)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(720, 734)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "5 GHz RF Health"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'grdRFHa
        '
        Me.grdRFHa.AllowUserToAddRows = False
        Me.grdRFHa.AllowUserToDeleteRows = False
        Me.grdRFHa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRFHa.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdRFHa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRFHa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn17, Me.colRFHealthA, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.colPDAa})
        Me.grdRFHa.ContextMenuStrip = Me.mnuCM
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRFHa.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdRFHa.Location = New System.Drawing.Point(5, 5)
        Me.grdRFHa.Margin = New System.Windows.Forms.Padding(5)
        Me.grdRFHa.Name = "grdRFHa"
        Me.grdRFHa.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRFHa.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdRFHa.RowHeadersVisible = False
        Me.grdRFHa.ShowEditingIcon = False
        Me.grdRFHa.Size = New System.Drawing.Size(710, 686)
        Me.grdRFHa.TabIndex = 4
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "AP Name"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Radio MAC"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'colRFHealthA
        '
        Me.colRFHealthA.HeaderText = "RF Health"
        Me.colRFHealthA.Name = "colRFHealthA"
        Me.colRFHealthA.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Co-Channel Neighbor Utilization"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Co-Channel Overlapping"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "Side Channel Overlapping"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "Radio Utilization"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Noise Same Channel"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Noise Side Channel"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "Interference Same Channel"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "Interference Side Channel"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "Low RSSI Clients"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        '
        'colPDAa
        '
        Me.colPDAa.HeaderText = "Cleanair Interferers"
        Me.colPDAa.Name = "colPDAa"
        Me.colPDAa.ReadOnly = True
        '
        'mnuCMA
        '
        Me.mnuCMA.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuCMA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.ToolStripMenuItem3})
        Me.mnuCMA.Name = "mnuAPgrid"
        Me.mnuCMA.Size = New System.Drawing.Size(263, 82)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(262, 24)
        Me.ToolStripMenuItem1.Text = "&Hide Column"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(262, 24)
        Me.ToolStripMenuItem2.Text = "&Show All Columns"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(259, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(262, 24)
        Me.ToolStripMenuItem3.Text = "&Copy Contents to Clipboard"
        '
        'gBoxRFIndex
        '
        Me.gBoxRFIndex.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gBoxRFIndex.Controls.Add(Me.chkMonitorMode)
        Me.gBoxRFIndex.Controls.Add(Me.chkCompensate)
        Me.gBoxRFIndex.Controls.Add(Me.chkCorrelate)
        Me.gBoxRFIndex.Controls.Add(Me.numWeightInterference)
        Me.gBoxRFIndex.Controls.Add(Me.numWeightNoise)
        Me.gBoxRFIndex.Controls.Add(Me.numWeightUtil)
        Me.gBoxRFIndex.Controls.Add(Me.Label8)
        Me.gBoxRFIndex.Controls.Add(Me.numWeightSide)
        Me.gBoxRFIndex.Controls.Add(Me.numWeightSame)
        Me.gBoxRFIndex.Controls.Add(Me.Label3)
        Me.gBoxRFIndex.Controls.Add(Me.numNearbySide)
        Me.gBoxRFIndex.Controls.Add(Me.Label5)
        Me.gBoxRFIndex.Controls.Add(Me.numInterference)
        Me.gBoxRFIndex.Controls.Add(Me.Label4)
        Me.gBoxRFIndex.Controls.Add(Me.numNoise)
        Me.gBoxRFIndex.Controls.Add(Me.Label2)
        Me.gBoxRFIndex.Controls.Add(Me.numUsage)
        Me.gBoxRFIndex.Controls.Add(Me.Label1)
        Me.gBoxRFIndex.Controls.Add(Me.numNearbyAPSame)
        Me.gBoxRFIndex.Location = New System.Drawing.Point(742, 30)
        Me.gBoxRFIndex.Margin = New System.Windows.Forms.Padding(5)
        Me.gBoxRFIndex.Name = "gBoxRFIndex"
        Me.gBoxRFIndex.Padding = New System.Windows.Forms.Padding(5)
        Me.gBoxRFIndex.Size = New System.Drawing.Size(572, 453)
        Me.gBoxRFIndex.TabIndex = 1
        Me.gBoxRFIndex.TabStop = False
        Me.gBoxRFIndex.Text = "Metrics RF Index"
        '
        'chkMonitorMode
        '
        Me.chkMonitorMode.AutoSize = True
        Me.chkMonitorMode.Checked = True
        Me.chkMonitorMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonitorMode.Location = New System.Drawing.Point(16, 412)
        Me.chkMonitorMode.Margin = New System.Windows.Forms.Padding(5)
        Me.chkMonitorMode.Name = "chkMonitorMode"
        Me.chkMonitorMode.Size = New System.Drawing.Size(306, 21)
        Me.chkMonitorMode.TabIndex = 23
        Me.chkMonitorMode.Text = "Remove Monitor Mode APs from Calculation"
        Me.chkMonitorMode.UseVisualStyleBackColor = True
        '
        'chkCompensate
        '
        Me.chkCompensate.AutoSize = True
        Me.chkCompensate.Checked = True
        Me.chkCompensate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCompensate.Location = New System.Drawing.Point(16, 377)
        Me.chkCompensate.Margin = New System.Windows.Forms.Padding(5)
        Me.chkCompensate.Name = "chkCompensate"
        Me.chkCompensate.Size = New System.Drawing.Size(331, 21)
        Me.chkCompensate.TabIndex = 22
        Me.chkCompensate.Text = "Compensate neighbour metric to their TX power"
        Me.chkCompensate.UseVisualStyleBackColor = True
        '
        'chkCorrelate
        '
        Me.chkCorrelate.AutoSize = True
        Me.chkCorrelate.Checked = True
        Me.chkCorrelate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCorrelate.Location = New System.Drawing.Point(16, 342)
        Me.chkCorrelate.Margin = New System.Windows.Forms.Padding(5)
        Me.chkCorrelate.Name = "chkCorrelate"
        Me.chkCorrelate.Size = New System.Drawing.Size(374, 21)
        Me.chkCorrelate.TabIndex = 21
        Me.chkCorrelate.Text = "Correlate Channel Utilization to co-channel neighbours"
        Me.chkCorrelate.UseVisualStyleBackColor = True
        '
        'numWeightInterference
        '
        Me.numWeightInterference.Location = New System.Drawing.Point(446, 285)
        Me.numWeightInterference.Margin = New System.Windows.Forms.Padding(5)
        Me.numWeightInterference.Name = "numWeightInterference"
        Me.numWeightInterference.Size = New System.Drawing.Size(115, 22)
        Me.numWeightInterference.TabIndex = 20
        Me.numWeightInterference.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'numWeightNoise
        '
        Me.numWeightNoise.Location = New System.Drawing.Point(446, 233)
        Me.numWeightNoise.Margin = New System.Windows.Forms.Padding(5)
        Me.numWeightNoise.Name = "numWeightNoise"
        Me.numWeightNoise.Size = New System.Drawing.Size(115, 22)
        Me.numWeightNoise.TabIndex = 19
        Me.numWeightNoise.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'numWeightUtil
        '
        Me.numWeightUtil.Location = New System.Drawing.Point(446, 177)
        Me.numWeightUtil.Margin = New System.Windows.Forms.Padding(5)
        Me.numWeightUtil.Name = "numWeightUtil"
        Me.numWeightUtil.Size = New System.Drawing.Size(115, 22)
        Me.numWeightUtil.TabIndex = 18
        Me.numWeightUtil.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(443, 16)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 27)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Weight"
        '
        'numWeightSide
        '
        Me.numWeightSide.Location = New System.Drawing.Point(446, 112)
        Me.numWeightSide.Margin = New System.Windows.Forms.Padding(5)
        Me.numWeightSide.Name = "numWeightSide"
        Me.numWeightSide.Size = New System.Drawing.Size(115, 22)
        Me.numWeightSide.TabIndex = 15
        Me.numWeightSide.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'numWeightSame
        '
        Me.numWeightSame.Location = New System.Drawing.Point(446, 48)
        Me.numWeightSame.Margin = New System.Windows.Forms.Padding(5)
        Me.numWeightSame.Name = "numWeightSame"
        Me.numWeightSame.Size = New System.Drawing.Size(115, 22)
        Me.numWeightSame.TabIndex = 13
        Me.numWeightSame.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 112)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(303, 44)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Add Nearby AP on side Channel if signal is greater than:"
        '
        'numNearbySide
        '
        Me.numNearbySide.Location = New System.Drawing.Point(321, 112)
        Me.numNearbySide.Margin = New System.Windows.Forms.Padding(5)
        Me.numNearbySide.Maximum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.numNearbySide.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numNearbySide.Name = "numNearbySide"
        Me.numNearbySide.Size = New System.Drawing.Size(115, 22)
        Me.numNearbySide.TabIndex = 11
        Me.numNearbySide.Value = New Decimal(New Integer() {60, 0, 0, -2147483648})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(11, 287)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(303, 68)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "When interference starts being a problem (%)"
        '
        'numInterference
        '
        Me.numInterference.Location = New System.Drawing.Point(321, 287)
        Me.numInterference.Margin = New System.Windows.Forms.Padding(5)
        Me.numInterference.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numInterference.Name = "numInterference"
        Me.numInterference.Size = New System.Drawing.Size(115, 22)
        Me.numInterference.TabIndex = 8
        Me.numInterference.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 231)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(304, 54)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "When noise starts being a problem (dBm)"
        '
        'numNoise
        '
        Me.numNoise.Location = New System.Drawing.Point(321, 231)
        Me.numNoise.Margin = New System.Windows.Forms.Padding(5)
        Me.numNoise.Maximum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.numNoise.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numNoise.Name = "numNoise"
        Me.numNoise.Size = New System.Drawing.Size(115, 22)
        Me.numNoise.TabIndex = 6
        Me.numNoise.Value = New Decimal(New Integer() {80, 0, 0, -2147483648})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 177)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(304, 54)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Add channel utilization if it is greater than (%):"
        '
        'numUsage
        '
        Me.numUsage.Location = New System.Drawing.Point(324, 175)
        Me.numUsage.Margin = New System.Windows.Forms.Padding(5)
        Me.numUsage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUsage.Name = "numUsage"
        Me.numUsage.Size = New System.Drawing.Size(115, 22)
        Me.numUsage.TabIndex = 2
        Me.numUsage.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 48)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(304, 91)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Add Nearby AP on same Channel if signal is greater than:"
        '
        'numNearbyAPSame
        '
        Me.numNearbyAPSame.Location = New System.Drawing.Point(321, 48)
        Me.numNearbyAPSame.Margin = New System.Windows.Forms.Padding(5)
        Me.numNearbyAPSame.Maximum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.numNearbyAPSame.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numNearbyAPSame.Name = "numNearbyAPSame"
        Me.numNearbyAPSame.Size = New System.Drawing.Size(115, 22)
        Me.numNearbyAPSame.TabIndex = 0
        Me.numNearbyAPSame.Value = New Decimal(New Integer() {70, 0, 0, -2147483648})
        '
        'gBoxRFHealth
        '
        Me.gBoxRFHealth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gBoxRFHealth.Controls.Add(Me.lblPDAMaxDC)
        Me.gBoxRFHealth.Controls.Add(Me.trkPDAMaxDC)
        Me.gBoxRFHealth.Controls.Add(Me.lblMinClientCount)
        Me.gBoxRFHealth.Controls.Add(Me.trkMinClientCount)
        Me.gBoxRFHealth.Controls.Add(Me.lblInterferenceMinLower)
        Me.gBoxRFHealth.Controls.Add(Me.lblInterferenceMinUpper)
        Me.gBoxRFHealth.Controls.Add(Me.lblInterferenceMin)
        Me.gBoxRFHealth.Controls.Add(Me.trkInterferenceMin)
        Me.gBoxRFHealth.Controls.Add(Me.lblInterferenceMaxLower)
        Me.gBoxRFHealth.Controls.Add(Me.lblInterferenceMaxUpper)
        Me.gBoxRFHealth.Controls.Add(Me.lblInterferenceMax)
        Me.gBoxRFHealth.Controls.Add(Me.trkInterferenceMax)
        Me.gBoxRFHealth.Controls.Add(Me.lblNoiseMinLower)
        Me.gBoxRFHealth.Controls.Add(Me.lblNoiseMinUpper)
        Me.gBoxRFHealth.Controls.Add(Me.lblNoiseMin)
        Me.gBoxRFHealth.Controls.Add(Me.trkNoiseMin)
        Me.gBoxRFHealth.Controls.Add(Me.lblNoiseMaxLower)
        Me.gBoxRFHealth.Controls.Add(Me.lblNoiseMaxUpper)
        Me.gBoxRFHealth.Controls.Add(Me.lblNoiseMax)
        Me.gBoxRFHealth.Controls.Add(Me.trkNoiseMax)
        Me.gBoxRFHealth.Controls.Add(Me.lblChannelUTUpper)
        Me.gBoxRFHealth.Controls.Add(Me.lblChannelUTLower)
        Me.gBoxRFHealth.Controls.Add(Me.lblOnChannelMinLower)
        Me.gBoxRFHealth.Controls.Add(Me.lblOnChannelMinUpper)
        Me.gBoxRFHealth.Controls.Add(Me.lblOnChannelMaxLower)
        Me.gBoxRFHealth.Controls.Add(Me.lblOnChannelMaxUpper)
        Me.gBoxRFHealth.Controls.Add(Me.lblWorstCU)
        Me.gBoxRFHealth.Controls.Add(Me.trkWorstChannelUT)
        Me.gBoxRFHealth.Controls.Add(Me.lblAPonChannelMaxThreshold)
        Me.gBoxRFHealth.Controls.Add(Me.trkAPonChannelMax)
        Me.gBoxRFHealth.Controls.Add(Me.lblAPonChannelMinThreshold)
        Me.gBoxRFHealth.Controls.Add(Me.trkAPonChannelMin)
        Me.gBoxRFHealth.Location = New System.Drawing.Point(770, 13)
        Me.gBoxRFHealth.Margin = New System.Windows.Forms.Padding(4)
        Me.gBoxRFHealth.Name = "gBoxRFHealth"
        Me.gBoxRFHealth.Padding = New System.Windows.Forms.Padding(4)
        Me.gBoxRFHealth.Size = New System.Drawing.Size(572, 603)
        Me.gBoxRFHealth.TabIndex = 26
        Me.gBoxRFHealth.TabStop = False
        Me.gBoxRFHealth.Text = "RF Health Metrics Thresholds"
        Me.gBoxRFHealth.Visible = False
        '
        'lblInterferenceMinLower
        '
        Me.lblInterferenceMinLower.AutoSize = True
        Me.lblInterferenceMinLower.Location = New System.Drawing.Point(527, 430)
        Me.lblInterferenceMinLower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInterferenceMinLower.Name = "lblInterferenceMinLower"
        Me.lblInterferenceMinLower.Size = New System.Drawing.Size(37, 17)
        Me.lblInterferenceMinLower.TabIndex = 34
        Me.lblInterferenceMinLower.Text = "-100"
        '
        'lblInterferenceMinUpper
        '
        Me.lblInterferenceMinUpper.AutoSize = True
        Me.lblInterferenceMinUpper.Location = New System.Drawing.Point(13, 430)
        Me.lblInterferenceMinUpper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInterferenceMinUpper.Name = "lblInterferenceMinUpper"
        Me.lblInterferenceMinUpper.Size = New System.Drawing.Size(29, 17)
        Me.lblInterferenceMinUpper.TabIndex = 33
        Me.lblInterferenceMinUpper.Text = "-71"
        '
        'lblInterferenceMin
        '
        Me.lblInterferenceMin.AutoSize = True
        Me.lblInterferenceMin.Location = New System.Drawing.Point(32, 447)
        Me.lblInterferenceMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInterferenceMin.Name = "lblInterferenceMin"
        Me.lblInterferenceMin.Size = New System.Drawing.Size(221, 17)
        Me.lblInterferenceMin.TabIndex = 32
        Me.lblInterferenceMin.Text = "Below this Interference is ignored:"
        '
        'trkInterferenceMin
        '
        Me.trkInterferenceMin.Location = New System.Drawing.Point(16, 405)
        Me.trkInterferenceMin.Margin = New System.Windows.Forms.Padding(4)
        Me.trkInterferenceMin.Maximum = -71
        Me.trkInterferenceMin.Minimum = -100
        Me.trkInterferenceMin.Name = "trkInterferenceMin"
        Me.trkInterferenceMin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkInterferenceMin.Size = New System.Drawing.Size(549, 56)
        Me.trkInterferenceMin.TabIndex = 31
        Me.trkInterferenceMin.Value = -100
        '
        'lblInterferenceMaxLower
        '
        Me.lblInterferenceMaxLower.AutoSize = True
        Me.lblInterferenceMaxLower.Location = New System.Drawing.Point(532, 364)
        Me.lblInterferenceMaxLower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInterferenceMaxLower.Name = "lblInterferenceMaxLower"
        Me.lblInterferenceMaxLower.Size = New System.Drawing.Size(29, 17)
        Me.lblInterferenceMaxLower.TabIndex = 30
        Me.lblInterferenceMaxLower.Text = "-70"
        '
        'lblInterferenceMaxUpper
        '
        Me.lblInterferenceMaxUpper.AutoSize = True
        Me.lblInterferenceMaxUpper.Location = New System.Drawing.Point(12, 365)
        Me.lblInterferenceMaxUpper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInterferenceMaxUpper.Name = "lblInterferenceMaxUpper"
        Me.lblInterferenceMaxUpper.Size = New System.Drawing.Size(29, 17)
        Me.lblInterferenceMaxUpper.TabIndex = 29
        Me.lblInterferenceMaxUpper.Text = "-30"
        '
        'lblInterferenceMax
        '
        Me.lblInterferenceMax.AutoSize = True
        Me.lblInterferenceMax.Location = New System.Drawing.Point(32, 382)
        Me.lblInterferenceMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInterferenceMax.Name = "lblInterferenceMax"
        Me.lblInterferenceMax.Size = New System.Drawing.Size(239, 17)
        Me.lblInterferenceMax.TabIndex = 28
        Me.lblInterferenceMax.Text = "Above this Interference is full impact:"
        '
        'trkInterferenceMax
        '
        Me.trkInterferenceMax.Location = New System.Drawing.Point(15, 341)
        Me.trkInterferenceMax.Margin = New System.Windows.Forms.Padding(4)
        Me.trkInterferenceMax.Maximum = -30
        Me.trkInterferenceMax.Minimum = -70
        Me.trkInterferenceMax.Name = "trkInterferenceMax"
        Me.trkInterferenceMax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkInterferenceMax.RightToLeftLayout = True
        Me.trkInterferenceMax.Size = New System.Drawing.Size(549, 56)
        Me.trkInterferenceMax.TabIndex = 27
        Me.trkInterferenceMax.Value = -50
        '
        'lblNoiseMinLower
        '
        Me.lblNoiseMinLower.AutoSize = True
        Me.lblNoiseMinLower.Location = New System.Drawing.Point(527, 302)
        Me.lblNoiseMinLower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoiseMinLower.Name = "lblNoiseMinLower"
        Me.lblNoiseMinLower.Size = New System.Drawing.Size(37, 17)
        Me.lblNoiseMinLower.TabIndex = 26
        Me.lblNoiseMinLower.Text = "-100"
        '
        'lblNoiseMinUpper
        '
        Me.lblNoiseMinUpper.AutoSize = True
        Me.lblNoiseMinUpper.Location = New System.Drawing.Point(13, 302)
        Me.lblNoiseMinUpper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoiseMinUpper.Name = "lblNoiseMinUpper"
        Me.lblNoiseMinUpper.Size = New System.Drawing.Size(29, 17)
        Me.lblNoiseMinUpper.TabIndex = 25
        Me.lblNoiseMinUpper.Text = "-66"
        '
        'lblNoiseMin
        '
        Me.lblNoiseMin.AutoSize = True
        Me.lblNoiseMin.Location = New System.Drawing.Point(31, 319)
        Me.lblNoiseMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoiseMin.Name = "lblNoiseMin"
        Me.lblNoiseMin.Size = New System.Drawing.Size(181, 17)
        Me.lblNoiseMin.TabIndex = 24
        Me.lblNoiseMin.Text = "Below this Noise is ignored:"
        '
        'trkNoiseMin
        '
        Me.trkNoiseMin.Location = New System.Drawing.Point(15, 277)
        Me.trkNoiseMin.Margin = New System.Windows.Forms.Padding(4)
        Me.trkNoiseMin.Maximum = -66
        Me.trkNoiseMin.Minimum = -100
        Me.trkNoiseMin.Name = "trkNoiseMin"
        Me.trkNoiseMin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkNoiseMin.Size = New System.Drawing.Size(549, 56)
        Me.trkNoiseMin.TabIndex = 23
        Me.trkNoiseMin.Value = -95
        '
        'lblNoiseMaxLower
        '
        Me.lblNoiseMaxLower.AutoSize = True
        Me.lblNoiseMaxLower.Location = New System.Drawing.Point(535, 240)
        Me.lblNoiseMaxLower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoiseMaxLower.Name = "lblNoiseMaxLower"
        Me.lblNoiseMaxLower.Size = New System.Drawing.Size(29, 17)
        Me.lblNoiseMaxLower.TabIndex = 22
        Me.lblNoiseMaxLower.Text = "-65"
        '
        'lblNoiseMaxUpper
        '
        Me.lblNoiseMaxUpper.AutoSize = True
        Me.lblNoiseMaxUpper.Location = New System.Drawing.Point(13, 240)
        Me.lblNoiseMaxUpper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoiseMaxUpper.Name = "lblNoiseMaxUpper"
        Me.lblNoiseMaxUpper.Size = New System.Drawing.Size(29, 17)
        Me.lblNoiseMaxUpper.TabIndex = 21
        Me.lblNoiseMaxUpper.Text = "-30"
        '
        'lblNoiseMax
        '
        Me.lblNoiseMax.AutoSize = True
        Me.lblNoiseMax.Location = New System.Drawing.Point(31, 252)
        Me.lblNoiseMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoiseMax.Name = "lblNoiseMax"
        Me.lblNoiseMax.Size = New System.Drawing.Size(199, 17)
        Me.lblNoiseMax.TabIndex = 20
        Me.lblNoiseMax.Text = "Above this Noise is full impact:"
        '
        'trkNoiseMax
        '
        Me.trkNoiseMax.Location = New System.Drawing.Point(15, 213)
        Me.trkNoiseMax.Margin = New System.Windows.Forms.Padding(4)
        Me.trkNoiseMax.Maximum = -30
        Me.trkNoiseMax.Minimum = -65
        Me.trkNoiseMax.Name = "trkNoiseMax"
        Me.trkNoiseMax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkNoiseMax.Size = New System.Drawing.Size(549, 56)
        Me.trkNoiseMax.TabIndex = 19
        Me.trkNoiseMax.Value = -50
        '
        'lblChannelUTUpper
        '
        Me.lblChannelUTUpper.AutoSize = True
        Me.lblChannelUTUpper.Location = New System.Drawing.Point(532, 165)
        Me.lblChannelUTUpper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChannelUTUpper.Name = "lblChannelUTUpper"
        Me.lblChannelUTUpper.Size = New System.Drawing.Size(32, 17)
        Me.lblChannelUTUpper.TabIndex = 18
        Me.lblChannelUTUpper.Text = "100"
        '
        'lblChannelUTLower
        '
        Me.lblChannelUTLower.AutoSize = True
        Me.lblChannelUTLower.Location = New System.Drawing.Point(13, 165)
        Me.lblChannelUTLower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChannelUTLower.Name = "lblChannelUTLower"
        Me.lblChannelUTLower.Size = New System.Drawing.Size(16, 17)
        Me.lblChannelUTLower.TabIndex = 17
        Me.lblChannelUTLower.Text = "1"
        '
        'lblOnChannelMinLower
        '
        Me.lblOnChannelMinLower.AutoSize = True
        Me.lblOnChannelMinLower.Location = New System.Drawing.Point(527, 106)
        Me.lblOnChannelMinLower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOnChannelMinLower.Name = "lblOnChannelMinLower"
        Me.lblOnChannelMinLower.Size = New System.Drawing.Size(37, 17)
        Me.lblOnChannelMinLower.TabIndex = 16
        Me.lblOnChannelMinLower.Text = "-100"
        '
        'lblOnChannelMinUpper
        '
        Me.lblOnChannelMinUpper.AutoSize = True
        Me.lblOnChannelMinUpper.Location = New System.Drawing.Point(13, 107)
        Me.lblOnChannelMinUpper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOnChannelMinUpper.Name = "lblOnChannelMinUpper"
        Me.lblOnChannelMinUpper.Size = New System.Drawing.Size(29, 17)
        Me.lblOnChannelMinUpper.TabIndex = 15
        Me.lblOnChannelMinUpper.Text = "-70"
        '
        'lblOnChannelMaxLower
        '
        Me.lblOnChannelMaxLower.AutoSize = True
        Me.lblOnChannelMaxLower.Location = New System.Drawing.Point(535, 40)
        Me.lblOnChannelMaxLower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOnChannelMaxLower.Name = "lblOnChannelMaxLower"
        Me.lblOnChannelMaxLower.Size = New System.Drawing.Size(29, 17)
        Me.lblOnChannelMaxLower.TabIndex = 14
        Me.lblOnChannelMaxLower.Text = "-69"
        '
        'lblOnChannelMaxUpper
        '
        Me.lblOnChannelMaxUpper.AutoSize = True
        Me.lblOnChannelMaxUpper.Location = New System.Drawing.Point(12, 40)
        Me.lblOnChannelMaxUpper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOnChannelMaxUpper.Name = "lblOnChannelMaxUpper"
        Me.lblOnChannelMaxUpper.Size = New System.Drawing.Size(29, 17)
        Me.lblOnChannelMaxUpper.TabIndex = 13
        Me.lblOnChannelMaxUpper.Text = "-30"
        '
        'cmdDefaults
        '
        Me.cmdDefaults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDefaults.Location = New System.Drawing.Point(770, 662)
        Me.cmdDefaults.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdDefaults.Name = "cmdDefaults"
        Me.cmdDefaults.Size = New System.Drawing.Size(181, 58)
        Me.cmdDefaults.TabIndex = 12
        Me.cmdDefaults.Text = "&Load Defaults"
        Me.cmdDefaults.UseVisualStyleBackColor = True
        '
        'lblWorstCU
        '
        Me.lblWorstCU.AutoSize = True
        Me.lblWorstCU.Location = New System.Drawing.Point(31, 188)
        Me.lblWorstCU.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWorstCU.Name = "lblWorstCU"
        Me.lblWorstCU.Size = New System.Drawing.Size(276, 17)
        Me.lblWorstCU.TabIndex = 5
        Me.lblWorstCU.Text = "Above this channel utilization is full impact:"
        '
        'trkWorstChannelUT
        '
        Me.trkWorstChannelUT.Location = New System.Drawing.Point(15, 149)
        Me.trkWorstChannelUT.Margin = New System.Windows.Forms.Padding(4)
        Me.trkWorstChannelUT.Maximum = 100
        Me.trkWorstChannelUT.Minimum = 1
        Me.trkWorstChannelUT.Name = "trkWorstChannelUT"
        Me.trkWorstChannelUT.Size = New System.Drawing.Size(549, 56)
        Me.trkWorstChannelUT.TabIndex = 4
        Me.trkWorstChannelUT.Value = 60
        '
        'lblAPonChannelMaxThreshold
        '
        Me.lblAPonChannelMaxThreshold.AutoSize = True
        Me.lblAPonChannelMaxThreshold.Location = New System.Drawing.Point(31, 60)
        Me.lblAPonChannelMaxThreshold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAPonChannelMaxThreshold.Name = "lblAPonChannelMaxThreshold"
        Me.lblAPonChannelMaxThreshold.Size = New System.Drawing.Size(219, 17)
        Me.lblAPonChannelMaxThreshold.TabIndex = 3
        Me.lblAPonChannelMaxThreshold.Text = "Above this neighbor is full impact:"
        '
        'trkAPonChannelMax
        '
        Me.trkAPonChannelMax.Location = New System.Drawing.Point(15, 21)
        Me.trkAPonChannelMax.Margin = New System.Windows.Forms.Padding(4)
        Me.trkAPonChannelMax.Maximum = -30
        Me.trkAPonChannelMax.Minimum = -69
        Me.trkAPonChannelMax.Name = "trkAPonChannelMax"
        Me.trkAPonChannelMax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkAPonChannelMax.Size = New System.Drawing.Size(549, 56)
        Me.trkAPonChannelMax.TabIndex = 2
        Me.trkAPonChannelMax.Value = -44
        '
        'lblAPonChannelMinThreshold
        '
        Me.lblAPonChannelMinThreshold.AutoSize = True
        Me.lblAPonChannelMinThreshold.Location = New System.Drawing.Point(32, 124)
        Me.lblAPonChannelMinThreshold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAPonChannelMinThreshold.Name = "lblAPonChannelMinThreshold"
        Me.lblAPonChannelMinThreshold.Size = New System.Drawing.Size(190, 17)
        Me.lblAPonChannelMinThreshold.TabIndex = 1
        Me.lblAPonChannelMinThreshold.Text = "Below this, impact is ignored:"
        '
        'trkAPonChannelMin
        '
        Me.trkAPonChannelMin.Location = New System.Drawing.Point(15, 85)
        Me.trkAPonChannelMin.Margin = New System.Windows.Forms.Padding(4)
        Me.trkAPonChannelMin.Maximum = -70
        Me.trkAPonChannelMin.Minimum = -100
        Me.trkAPonChannelMin.Name = "trkAPonChannelMin"
        Me.trkAPonChannelMin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkAPonChannelMin.Size = New System.Drawing.Size(549, 56)
        Me.trkAPonChannelMin.TabIndex = 0
        Me.trkAPonChannelMin.Value = -80
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(1133, 662)
        Me.Button1.Margin = New System.Windows.Forms.Padding(5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(181, 58)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "&Recalculate"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblMinClientCount
        '
        Me.lblMinClientCount.AutoSize = True
        Me.lblMinClientCount.Location = New System.Drawing.Point(31, 509)
        Me.lblMinClientCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMinClientCount.Name = "lblMinClientCount"
        Me.lblMinClientCount.Size = New System.Drawing.Size(148, 17)
        Me.lblMinClientCount.TabIndex = 36
        Me.lblMinClientCount.Text = "Min Client to Evaluate:"
        '
        'trkMinClientCount
        '
        Me.trkMinClientCount.Location = New System.Drawing.Point(15, 467)
        Me.trkMinClientCount.Margin = New System.Windows.Forms.Padding(4)
        Me.trkMinClientCount.Maximum = 200
        Me.trkMinClientCount.Minimum = 1
        Me.trkMinClientCount.Name = "trkMinClientCount"
        Me.trkMinClientCount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkMinClientCount.Size = New System.Drawing.Size(549, 56)
        Me.trkMinClientCount.TabIndex = 35
        Me.trkMinClientCount.Value = 5
        '
        'lblPDAMaxDC
        '
        Me.lblPDAMaxDC.AutoSize = True
        Me.lblPDAMaxDC.Location = New System.Drawing.Point(32, 572)
        Me.lblPDAMaxDC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPDAMaxDC.Name = "lblPDAMaxDC"
        Me.lblPDAMaxDC.Size = New System.Drawing.Size(284, 17)
        Me.lblPDAMaxDC.TabIndex = 38
        Me.lblPDAMaxDC.Text = "Above this Persistence Device is full impact:"
        '
        'trkPDAMaxDC
        '
        Me.trkPDAMaxDC.Location = New System.Drawing.Point(16, 530)
        Me.trkPDAMaxDC.Margin = New System.Windows.Forms.Padding(4)
        Me.trkPDAMaxDC.Maximum = 100
        Me.trkPDAMaxDC.Minimum = 10
        Me.trkPDAMaxDC.Name = "trkPDAMaxDC"
        Me.trkPDAMaxDC.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.trkPDAMaxDC.Size = New System.Drawing.Size(549, 56)
        Me.trkPDAMaxDC.TabIndex = 37
        Me.trkPDAMaxDC.Value = 40
        '
        'rfproblemfinder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1328, 727)
        Me.Controls.Add(Me.gBoxRFHealth)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.gBoxRFIndex)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdDefaults)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(901, 495)
        Me.Name = "rfproblemfinder"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "RF Problem Finder"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.grdRFGBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuCM.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdRFGA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.gridRFHB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.grdRFHa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuCMA.ResumeLayout(False)
        Me.gBoxRFIndex.ResumeLayout(False)
        Me.gBoxRFIndex.PerformLayout()
        CType(Me.numWeightInterference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWeightNoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWeightUtil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWeightSide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWeightSame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNearbySide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numInterference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUsage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNearbyAPSame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gBoxRFHealth.ResumeLayout(False)
        Me.gBoxRFHealth.PerformLayout()
        CType(Me.trkInterferenceMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkInterferenceMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkNoiseMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkNoiseMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkWorstChannelUT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkAPonChannelMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkAPonChannelMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkMinClientCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkPDAMaxDC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
