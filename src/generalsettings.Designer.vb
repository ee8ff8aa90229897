<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class generalsettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(generalsettings))
        Me.btOK = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.tabAPChecks = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.chkAPSyslog = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.chkApTelnet = New System.Windows.Forms.CheckBox()
        Me.chkAPPrimaryEmpty = New System.Windows.Forms.CheckBox()
        Me.chkAPTxLevels = New System.Windows.Forms.CheckBox()
        Me.chkAPCertType = New System.Windows.Forms.CheckBox()
        Me.chkAPGroup = New System.Windows.Forms.CheckBox()
        Me.chkHREAP = New System.Windows.Forms.CheckBox()
        Me.chkGain = New System.Windows.Forms.CheckBox()
        Me.chkAPControllers = New System.Windows.Forms.CheckBox()
        Me.chkAPSlots = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numCleanAirDC = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numUtilization = New System.Windows.Forms.NumericUpDown()
        Me.chkUtilization = New System.Windows.Forms.CheckBox()
        Me.lblAdj = New System.Windows.Forms.Label()
        Me.numAdjacentChannel = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numCoChannelThreshold = New System.Windows.Forms.NumericUpDown()
        Me.chkCoChannel = New System.Windows.Forms.CheckBox()
        Me.chkWarnAPHot = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numHotAPThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numHotAp = New System.Windows.Forms.NumericUpDown()
        Me.tabControllerChecks = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.chkWLanConfig = New System.Windows.Forms.CheckBox()
        Me.chkAAAOverride = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkDF = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.numTem = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTemp = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkAPManagerGateway = New System.Windows.Forms.CheckBox()
        Me.chkAPManagerBackup = New System.Windows.Forms.CheckBox()
        Me.chkPorts = New System.Windows.Forms.CheckBox()
        Me.chkDupIP = New System.Windows.Forms.CheckBox()
        Me.chkIPAddress = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkRRMConfig = New System.Windows.Forms.CheckBox()
        Me.chkRFGroup = New System.Windows.Forms.CheckBox()
        Me.chkDB = New System.Windows.Forms.CheckBox()
        Me.chkSTP = New System.Windows.Forms.CheckBox()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabControllerChecks2 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckBox41 = New System.Windows.Forms.CheckBox()
        Me.chkCountry = New System.Windows.Forms.CheckBox()
        Me.chkMobilityAllSymmetric = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.tabSecurity = New System.Windows.Forms.TabPage()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.tabCompatibility = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CheckBox40 = New System.Windows.Forms.CheckBox()
        Me.CheckBox39 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.chkWLANExclusions = New System.Windows.Forms.CheckBox()
        Me.chkWLANAironet = New System.Windows.Forms.CheckBox()
        Me.CheckBox33 = New System.Windows.Forms.CheckBox()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox35 = New System.Windows.Forms.CheckBox()
        Me.CheckBox36 = New System.Windows.Forms.CheckBox()
        Me.CheckBox37 = New System.Windows.Forms.CheckBox()
        Me.CheckBox38 = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.chkVirtualAddress = New System.Windows.Forms.CheckBox()
        Me.chkMobility = New System.Windows.Forms.CheckBox()
        Me.tabAPChecks.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.numCleanAirDC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUtilization, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAdjacentChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCoChannelThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHotAPThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHotAp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControllerChecks.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabControllerChecks2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.tabCompatibility.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(449, 422)
        Me.btOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(100, 32)
        Me.btOK.TabIndex = 1
        Me.btOK.Text = "&OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(557, 422)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 32)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "&Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(12, 65)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox15.TabIndex = 4
        Me.CheckBox15.Text = "Verify Database Load (>512)"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(12, 42)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox16.TabIndex = 3
        Me.CheckBox16.Text = "Verify Load Balancing"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(12, 19)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox17.TabIndex = 2
        Me.CheckBox17.Text = "Verify STP"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'tabAPChecks
        '
        Me.tabAPChecks.Controls.Add(Me.GroupBox6)
        Me.tabAPChecks.Controls.Add(Me.GroupBox10)
        Me.tabAPChecks.Location = New System.Drawing.Point(4, 25)
        Me.tabAPChecks.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabAPChecks.Name = "tabAPChecks"
        Me.tabAPChecks.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabAPChecks.Size = New System.Drawing.Size(645, 383)
        Me.tabAPChecks.TabIndex = 1
        Me.tabAPChecks.Text = "AP Checks"
        Me.tabAPChecks.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBox22)
        Me.GroupBox6.Controls.Add(Me.chkAPSyslog)
        Me.GroupBox6.Controls.Add(Me.CheckBox21)
        Me.GroupBox6.Controls.Add(Me.chkApTelnet)
        Me.GroupBox6.Controls.Add(Me.chkAPPrimaryEmpty)
        Me.GroupBox6.Controls.Add(Me.chkAPTxLevels)
        Me.GroupBox6.Controls.Add(Me.chkAPCertType)
        Me.GroupBox6.Controls.Add(Me.chkAPGroup)
        Me.GroupBox6.Controls.Add(Me.chkHREAP)
        Me.GroupBox6.Controls.Add(Me.chkGain)
        Me.GroupBox6.Controls.Add(Me.chkAPControllers)
        Me.GroupBox6.Controls.Add(Me.chkAPSlots)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(304, 366)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "General"
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox22.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPUsername", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox22.Location = New System.Drawing.Point(16, 332)
        Me.CheckBox22.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(225, 21)
        Me.CheckBox22.TabIndex = 13
        Me.CheckBox22.Text = "Warn if AP username is not set"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'chkAPSyslog
        '
        Me.chkAPSyslog.AutoSize = True
        Me.chkAPSyslog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPSyslog.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPSyslog", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPSyslog.Location = New System.Drawing.Point(16, 306)
        Me.chkAPSyslog.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPSyslog.Name = "chkAPSyslog"
        Me.chkAPSyslog.Size = New System.Drawing.Size(264, 21)
        Me.chkAPSyslog.TabIndex = 12
        Me.chkAPSyslog.Text = "Warn if AP syslog is broadcast (>4.2)"
        Me.chkAPSyslog.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox21.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPSSH", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox21.Location = New System.Drawing.Point(16, 278)
        Me.CheckBox21.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(214, 21)
        Me.CheckBox21.TabIndex = 11
        Me.CheckBox21.Text = "Warn if SSH to AP is enabled"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'chkApTelnet
        '
        Me.chkApTelnet.AutoSize = True
        Me.chkApTelnet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApTelnet.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chkAPTelnet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkApTelnet.Location = New System.Drawing.Point(16, 250)
        Me.chkApTelnet.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkApTelnet.Name = "chkApTelnet"
        Me.chkApTelnet.Size = New System.Drawing.Size(226, 21)
        Me.chkApTelnet.TabIndex = 10
        Me.chkApTelnet.Text = "Warn if Telnet to AP is enabled"
        Me.chkApTelnet.UseVisualStyleBackColor = True
        '
        'chkAPPrimaryEmpty
        '
        Me.chkAPPrimaryEmpty.AutoSize = True
        Me.chkAPPrimaryEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPPrimaryEmpty.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPPrimaryEmpty", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPPrimaryEmpty.Location = New System.Drawing.Point(16, 222)
        Me.chkAPPrimaryEmpty.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPPrimaryEmpty.Name = "chkAPPrimaryEmpty"
        Me.chkAPPrimaryEmpty.Size = New System.Drawing.Size(187, 21)
        Me.chkAPPrimaryEmpty.TabIndex = 9
        Me.chkAPPrimaryEmpty.Text = "Warn if Primary  is empty"
        Me.chkAPPrimaryEmpty.UseVisualStyleBackColor = True
        '
        'chkAPTxLevels
        '
        Me.chkAPTxLevels.AutoSize = True
        Me.chkAPTxLevels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPTxLevels.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPTXLevels", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPTxLevels.Location = New System.Drawing.Point(16, 193)
        Me.chkAPTxLevels.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPTxLevels.Name = "chkAPTxLevels"
        Me.chkAPTxLevels.Size = New System.Drawing.Size(153, 21)
        Me.chkAPTxLevels.TabIndex = 8
        Me.chkAPTxLevels.Text = "Verify TX Levels >0"
        Me.chkAPTxLevels.UseVisualStyleBackColor = True
        '
        'chkAPCertType
        '
        Me.chkAPCertType.AutoSize = True
        Me.chkAPCertType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPCertType.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPCertyType", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPCertType.Location = New System.Drawing.Point(16, 165)
        Me.chkAPCertType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPCertType.Name = "chkAPCertType"
        Me.chkAPCertType.Size = New System.Drawing.Size(205, 21)
        Me.chkAPCertType.TabIndex = 7
        Me.chkAPCertType.Text = "Verify Certificate Type Error"
        Me.chkAPCertType.UseVisualStyleBackColor = True
        '
        'chkAPGroup
        '
        Me.chkAPGroup.AutoSize = True
        Me.chkAPGroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPGroup.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CheckAPGroup", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPGroup.Location = New System.Drawing.Point(16, 108)
        Me.chkAPGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPGroup.Name = "chkAPGroup"
        Me.chkAPGroup.Size = New System.Drawing.Size(211, 21)
        Me.chkAPGroup.TabIndex = 6
        Me.chkAPGroup.Text = "Notify if AP-Groups are used"
        Me.chkAPGroup.UseVisualStyleBackColor = True
        '
        'chkHREAP
        '
        Me.chkHREAP.AutoSize = True
        Me.chkHREAP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHREAP.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkHReap", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkHREAP.Location = New System.Drawing.Point(16, 80)
        Me.chkHREAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkHREAP.Name = "chkHREAP"
        Me.chkHREAP.Size = New System.Drawing.Size(192, 21)
        Me.chkHREAP.TabIndex = 5
        Me.chkHREAP.Text = "Notify if (H)-REAP is used"
        Me.chkHREAP.UseVisualStyleBackColor = True
        '
        'chkGain
        '
        Me.chkGain.AutoSize = True
        Me.chkGain.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGain.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkGain", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkGain.Location = New System.Drawing.Point(16, 137)
        Me.chkGain.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkGain.Name = "chkGain"
        Me.chkGain.Size = New System.Drawing.Size(225, 21)
        Me.chkGain.TabIndex = 4
        Me.chkGain.Text = "Verify Antenna gain set to zero"
        Me.chkGain.UseVisualStyleBackColor = True
        '
        'chkAPControllers
        '
        Me.chkAPControllers.AutoSize = True
        Me.chkAPControllers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPControllers.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPController", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPControllers.Location = New System.Drawing.Point(16, 52)
        Me.chkAPControllers.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPControllers.Name = "chkAPControllers"
        Me.chkAPControllers.Size = New System.Drawing.Size(252, 21)
        Me.chkAPControllers.TabIndex = 3
        Me.chkAPControllers.Text = "Verify Pri/Sec/Ter Controller names"
        Me.chkAPControllers.UseVisualStyleBackColor = True
        '
        'chkAPSlots
        '
        Me.chkAPSlots.AutoSize = True
        Me.chkAPSlots.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPSlots.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPSlots", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPSlots.Location = New System.Drawing.Point(16, 23)
        Me.chkAPSlots.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPSlots.Name = "chkAPSlots"
        Me.chkAPSlots.Size = New System.Drawing.Size(171, 21)
        Me.chkAPSlots.TabIndex = 2
        Me.chkAPSlots.Text = "Verify Number of Slots"
        Me.chkAPSlots.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label6)
        Me.GroupBox10.Controls.Add(Me.numCleanAirDC)
        Me.GroupBox10.Controls.Add(Me.Label5)
        Me.GroupBox10.Controls.Add(Me.numUtilization)
        Me.GroupBox10.Controls.Add(Me.chkUtilization)
        Me.GroupBox10.Controls.Add(Me.lblAdj)
        Me.GroupBox10.Controls.Add(Me.numAdjacentChannel)
        Me.GroupBox10.Controls.Add(Me.CheckBox5)
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.numCoChannelThreshold)
        Me.GroupBox10.Controls.Add(Me.chkCoChannel)
        Me.GroupBox10.Controls.Add(Me.chkWarnAPHot)
        Me.GroupBox10.Controls.Add(Me.Label4)
        Me.GroupBox10.Controls.Add(Me.numHotAPThreshold)
        Me.GroupBox10.Controls.Add(Me.Label3)
        Me.GroupBox10.Controls.Add(Me.numHotAp)
        Me.GroupBox10.Location = New System.Drawing.Point(320, 7)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox10.Size = New System.Drawing.Size(315, 366)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "RF"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 325)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(203, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Report CleanAir device if DC >:"
        '
        'numCleanAirDC
        '
        Me.numCleanAirDC.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "CleanAirDCReport", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numCleanAirDC.Location = New System.Drawing.Point(217, 322)
        Me.numCleanAirDC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numCleanAirDC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCleanAirDC.Name = "numCleanAirDC"
        Me.numCleanAirDC.Size = New System.Drawing.Size(71, 22)
        Me.numCleanAirDC.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(87, 292)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "%"
        '
        'numUtilization
        '
        Me.numUtilization.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "APUtilization", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numUtilization.Location = New System.Drawing.Point(8, 289)
        Me.numUtilization.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numUtilization.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUtilization.Name = "numUtilization"
        Me.numUtilization.Size = New System.Drawing.Size(71, 22)
        Me.numUtilization.TabIndex = 16
        '
        'chkUtilization
        '
        Me.chkUtilization.AutoSize = True
        Me.chkUtilization.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUtilization.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPUtilization", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkUtilization.Location = New System.Drawing.Point(8, 261)
        Me.chkUtilization.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkUtilization.Name = "chkUtilization"
        Me.chkUtilization.Size = New System.Drawing.Size(286, 21)
        Me.chkUtilization.TabIndex = 15
        Me.chkUtilization.Text = "Warn if channel utilization is higher than:"
        Me.chkUtilization.UseVisualStyleBackColor = True
        '
        'lblAdj
        '
        Me.lblAdj.AutoSize = True
        Me.lblAdj.Location = New System.Drawing.Point(87, 222)
        Me.lblAdj.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAdj.Name = "lblAdj"
        Me.lblAdj.Size = New System.Drawing.Size(169, 17)
        Me.lblAdj.TabIndex = 14
        Me.lblAdj.Text = "At which threshold  (dBm)"
        '
        'numAdjacentChannel
        '
        Me.numAdjacentChannel.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "AdjacentChannelThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numAdjacentChannel.Location = New System.Drawing.Point(8, 218)
        Me.numAdjacentChannel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numAdjacentChannel.Maximum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.numAdjacentChannel.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numAdjacentChannel.Name = "numAdjacentChannel"
        Me.numAdjacentChannel.Size = New System.Drawing.Size(71, 22)
        Me.numAdjacentChannel.TabIndex = 13
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAdjacentChannel", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox5.Location = New System.Drawing.Point(8, 196)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(279, 21)
        Me.CheckBox5.TabIndex = 12
        Me.CheckBox5.Text = "Check for adjacent channel Neighborgs"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(87, 155)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "At which threshold (dBm)"
        '
        'numCoChannelThreshold
        '
        Me.numCoChannelThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "CoChannelThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numCoChannelThreshold.Location = New System.Drawing.Point(8, 153)
        Me.numCoChannelThreshold.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numCoChannelThreshold.Maximum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.numCoChannelThreshold.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numCoChannelThreshold.Name = "numCoChannelThreshold"
        Me.numCoChannelThreshold.Size = New System.Drawing.Size(71, 22)
        Me.numCoChannelThreshold.TabIndex = 10
        '
        'chkCoChannel
        '
        Me.chkCoChannel.AutoSize = True
        Me.chkCoChannel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCoChannel.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkCoChannel", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCoChannel.Location = New System.Drawing.Point(8, 126)
        Me.chkCoChannel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCoChannel.Name = "chkCoChannel"
        Me.chkCoChannel.Size = New System.Drawing.Size(241, 21)
        Me.chkCoChannel.TabIndex = 9
        Me.chkCoChannel.Text = "Check for co-channel Neighborgs"
        Me.chkCoChannel.UseVisualStyleBackColor = True
        '
        'chkWarnAPHot
        '
        Me.chkWarnAPHot.AutoSize = True
        Me.chkWarnAPHot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWarnAPHot.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chekAPHot", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWarnAPHot.Location = New System.Drawing.Point(8, 23)
        Me.chkWarnAPHot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkWarnAPHot.Name = "chkWarnAPHot"
        Me.chkWarnAPHot.Size = New System.Drawing.Size(219, 21)
        Me.chkWarnAPHot.TabIndex = 4
        Me.chkWarnAPHot.Text = "Warn if AP has high TX power"
        Me.chkWarnAPHot.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(87, 87)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "At which threshold (dBm)"
        '
        'numHotAPThreshold
        '
        Me.numHotAPThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "HotAPThresold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numHotAPThreshold.Location = New System.Drawing.Point(8, 85)
        Me.numHotAPThreshold.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numHotAPThreshold.Maximum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.numHotAPThreshold.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numHotAPThreshold.Name = "numHotAPThreshold"
        Me.numHotAPThreshold.Size = New System.Drawing.Size(71, 22)
        Me.numHotAPThreshold.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(87, 57)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Number of Aps reporting it"
        '
        'numHotAp
        '
        Me.numHotAp.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "HotApDetecting", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numHotAp.Location = New System.Drawing.Point(8, 52)
        Me.numHotAp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numHotAp.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numHotAp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numHotAp.Name = "numHotAp"
        Me.numHotAp.Size = New System.Drawing.Size(71, 22)
        Me.numHotAp.TabIndex = 0
        '
        'tabControllerChecks
        '
        Me.tabControllerChecks.Controls.Add(Me.GroupBox18)
        Me.tabControllerChecks.Controls.Add(Me.GroupBox4)
        Me.tabControllerChecks.Controls.Add(Me.GroupBox3)
        Me.tabControllerChecks.Controls.Add(Me.GroupBox2)
        Me.tabControllerChecks.Controls.Add(Me.GroupBox1)
        Me.tabControllerChecks.Location = New System.Drawing.Point(4, 25)
        Me.tabControllerChecks.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabControllerChecks.Name = "tabControllerChecks"
        Me.tabControllerChecks.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabControllerChecks.Size = New System.Drawing.Size(645, 383)
        Me.tabControllerChecks.TabIndex = 0
        Me.tabControllerChecks.Text = "Controller Checks"
        Me.tabControllerChecks.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.chkWLanConfig)
        Me.GroupBox18.Controls.Add(Me.chkAAAOverride)
        Me.GroupBox18.Location = New System.Drawing.Point(316, 218)
        Me.GroupBox18.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox18.Size = New System.Drawing.Size(315, 129)
        Me.GroupBox18.TabIndex = 6
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "WLAN General"
        '
        'chkWLanConfig
        '
        Me.chkWLanConfig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWLanConfig.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWLANConfig", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWLanConfig.Location = New System.Drawing.Point(12, 52)
        Me.chkWLanConfig.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkWLanConfig.Name = "chkWLanConfig"
        Me.chkWLanConfig.Size = New System.Drawing.Size(291, 39)
        Me.chkWLanConfig.TabIndex = 4
        Me.chkWLanConfig.Text = "Warn if config is different on same WLAN between mobility peers"
        Me.chkWLanConfig.UseVisualStyleBackColor = True
        '
        'chkAAAOverride
        '
        Me.chkAAAOverride.AutoSize = True
        Me.chkAAAOverride.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAAAOverride.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAAAOverride", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAAAOverride.Location = New System.Drawing.Point(16, 23)
        Me.chkAAAOverride.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAAAOverride.Name = "chkAAAOverride"
        Me.chkAAAOverride.Size = New System.Drawing.Size(205, 21)
        Me.chkAAAOverride.TabIndex = 2
        Me.chkAAAOverride.Text = "Notify if using AAA Override"
        Me.chkAAAOverride.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkDF)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 235)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(304, 112)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Versions"
        '
        'chkDF
        '
        Me.chkDF.AutoSize = True
        Me.chkDF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDF.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVersion", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkDF.Location = New System.Drawing.Point(16, 23)
        Me.chkDF.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDF.Name = "chkDF"
        Me.chkDF.Size = New System.Drawing.Size(248, 21)
        Me.chkDF.TabIndex = 8
        Me.chkDF.Text = "Warn if Deferred or PSIRT Version"
        Me.chkDF.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.numTem)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.chkTemp)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 146)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(304, 81)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Temperature"
        '
        'numTem
        '
        Me.numTem.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "temp", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numTem.Location = New System.Drawing.Point(96, 43)
        Me.numTem.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numTem.Minimum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.numTem.Name = "numTem"
        Me.numTem.Size = New System.Drawing.Size(52, 22)
        Me.numTem.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Temp Max"
        '
        'chkTemp
        '
        Me.chkTemp.AutoSize = True
        Me.chkTemp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTemp.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkTemp", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkTemp.Location = New System.Drawing.Point(16, 21)
        Me.chkTemp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkTemp.Name = "chkTemp"
        Me.chkTemp.Size = New System.Drawing.Size(66, 21)
        Me.chkTemp.TabIndex = 7
        Me.chkTemp.Text = "Verify"
        Me.chkTemp.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkAPManagerGateway)
        Me.GroupBox2.Controls.Add(Me.chkAPManagerBackup)
        Me.GroupBox2.Controls.Add(Me.chkPorts)
        Me.GroupBox2.Controls.Add(Me.chkDupIP)
        Me.GroupBox2.Controls.Add(Me.chkIPAddress)
        Me.GroupBox2.Location = New System.Drawing.Point(320, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(315, 207)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Interfaces"
        '
        'chkAPManagerGateway
        '
        Me.chkAPManagerGateway.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPManagerGateway.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPManagerGateway", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPManagerGateway.Location = New System.Drawing.Point(5, 135)
        Me.chkAPManagerGateway.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPManagerGateway.Name = "chkAPManagerGateway"
        Me.chkAPManagerGateway.Size = New System.Drawing.Size(297, 38)
        Me.chkAPManagerGateway.TabIndex = 10
        Me.chkAPManagerGateway.Text = "AP Manager same Net as Management, different  gateway"
        Me.chkAPManagerGateway.UseVisualStyleBackColor = True
        '
        'chkAPManagerBackup
        '
        Me.chkAPManagerBackup.AutoSize = True
        Me.chkAPManagerBackup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPManagerBackup.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPManBackup", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAPManagerBackup.Location = New System.Drawing.Point(8, 107)
        Me.chkAPManagerBackup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAPManagerBackup.Name = "chkAPManagerBackup"
        Me.chkAPManagerBackup.Size = New System.Drawing.Size(290, 21)
        Me.chkAPManagerBackup.TabIndex = 8
        Me.chkAPManagerBackup.Text = "AP Manager Configured with Backup Port"
        Me.chkAPManagerBackup.UseVisualStyleBackColor = True
        '
        'chkPorts
        '
        Me.chkPorts.AutoSize = True
        Me.chkPorts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPorts.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkAPM", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkPorts.Location = New System.Drawing.Point(8, 79)
        Me.chkPorts.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkPorts.Name = "chkPorts"
        Me.chkPorts.Size = New System.Drawing.Size(286, 21)
        Me.chkPorts.TabIndex = 7
        Me.chkPorts.Text = "Enabled Ports > AP Managers Interfaces"
        Me.chkPorts.UseVisualStyleBackColor = True
        '
        'chkDupIP
        '
        Me.chkDupIP.AutoSize = True
        Me.chkDupIP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDupIP.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkDuplicatedAddress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkDupIP.Location = New System.Drawing.Point(8, 52)
        Me.chkDupIP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDupIP.Name = "chkDupIP"
        Me.chkDupIP.Size = New System.Drawing.Size(184, 21)
        Me.chkDupIP.TabIndex = 6
        Me.chkDupIP.Text = "Duplicated IP Addresses"
        Me.chkDupIP.UseVisualStyleBackColor = True
        '
        'chkIPAddress
        '
        Me.chkIPAddress.AutoSize = True
        Me.chkIPAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIPAddress.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkEmptyAddress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkIPAddress.Location = New System.Drawing.Point(8, 23)
        Me.chkIPAddress.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkIPAddress.Name = "chkIPAddress"
        Me.chkIPAddress.Size = New System.Drawing.Size(141, 21)
        Me.chkIPAddress.TabIndex = 5
        Me.chkIPAddress.Text = "Empty IP Address"
        Me.chkIPAddress.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRRMConfig)
        Me.GroupBox1.Controls.Add(Me.chkRFGroup)
        Me.GroupBox1.Controls.Add(Me.chkDB)
        Me.GroupBox1.Controls.Add(Me.chkSTP)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(304, 132)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General"
        '
        'chkRRMConfig
        '
        Me.chkRRMConfig.AutoSize = True
        Me.chkRRMConfig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRRMConfig.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkRRMConfig", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkRRMConfig.Location = New System.Drawing.Point(16, 107)
        Me.chkRRMConfig.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkRRMConfig.Name = "chkRRMConfig"
        Me.chkRRMConfig.Size = New System.Drawing.Size(263, 21)
        Me.chkRRMConfig.TabIndex = 6
        Me.chkRRMConfig.Text = "Same RRM Config across Controllers"
        Me.chkRRMConfig.UseVisualStyleBackColor = True
        '
        'chkRFGroup
        '
        Me.chkRFGroup.AutoSize = True
        Me.chkRFGroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRFGroup.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkRFGroup", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkRFGroup.Location = New System.Drawing.Point(16, 80)
        Me.chkRFGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkRFGroup.Name = "chkRFGroup"
        Me.chkRFGroup.Size = New System.Drawing.Size(174, 21)
        Me.chkRFGroup.TabIndex = 5
        Me.chkRFGroup.Text = "Verify RF-Group Name"
        Me.chkRFGroup.UseVisualStyleBackColor = True
        '
        'chkDB
        '
        Me.chkDB.AutoSize = True
        Me.chkDB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDB.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkDB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkDB.Enabled = False
        Me.chkDB.Location = New System.Drawing.Point(16, 52)
        Me.chkDB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDB.Name = "chkDB"
        Me.chkDB.Size = New System.Drawing.Size(213, 21)
        Me.chkDB.TabIndex = 4
        Me.chkDB.Text = "Verify Database Load (>512)"
        Me.chkDB.UseVisualStyleBackColor = True
        '
        'chkSTP
        '
        Me.chkSTP.AutoSize = True
        Me.chkSTP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSTP.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSTP", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSTP.Location = New System.Drawing.Point(16, 23)
        Me.chkSTP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkSTP.Name = "chkSTP"
        Me.chkSTP.Size = New System.Drawing.Size(97, 21)
        Me.chkSTP.TabIndex = 2
        Me.chkSTP.Text = "Verify STP"
        Me.chkSTP.UseVisualStyleBackColor = True
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabControllerChecks)
        Me.tabControl1.Controls.Add(Me.tabControllerChecks2)
        Me.tabControl1.Controls.Add(Me.tabAPChecks)
        Me.tabControl1.Controls.Add(Me.tabSecurity)
        Me.tabControl1.Controls.Add(Me.tabCompatibility)
        Me.tabControl1.Location = New System.Drawing.Point(4, 2)
        Me.tabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(653, 412)
        Me.tabControl1.TabIndex = 0
        '
        'tabControllerChecks2
        '
        Me.tabControllerChecks2.Controls.Add(Me.GroupBox5)
        Me.tabControllerChecks2.Location = New System.Drawing.Point(4, 25)
        Me.tabControllerChecks2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabControllerChecks2.Name = "tabControllerChecks2"
        Me.tabControllerChecks2.Size = New System.Drawing.Size(645, 383)
        Me.tabControllerChecks2.TabIndex = 2
        Me.tabControllerChecks2.Text = "Controller Checks (2)"
        Me.tabControllerChecks2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBox41)
        Me.GroupBox5.Controls.Add(Me.chkCountry)
        Me.GroupBox5.Controls.Add(Me.chkMobilityAllSymmetric)
        Me.GroupBox5.Controls.Add(Me.CheckBox20)
        Me.GroupBox5.Controls.Add(Me.CheckBox19)
        Me.GroupBox5.Controls.Add(Me.CheckBox10)
        Me.GroupBox5.Controls.Add(Me.CheckBox9)
        Me.GroupBox5.Controls.Add(Me.CheckBox6)
        Me.GroupBox5.Controls.Add(Me.CheckBox7)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 10)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(332, 367)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Mobility Group"
        '
        'CheckBox41
        '
        Me.CheckBox41.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox41.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CheckMulticast", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox41.Location = New System.Drawing.Point(13, 313)
        Me.CheckBox41.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(311, 39)
        Me.CheckBox41.TabIndex = 10
        Me.CheckBox41.Text = "Warn if multicast forwarding address is same between peers"
        Me.CheckBox41.UseVisualStyleBackColor = True
        '
        'chkCountry
        '
        Me.chkCountry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCountry.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkCountryCodes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCountry.Location = New System.Drawing.Point(16, 271)
        Me.chkCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCountry.Name = "chkCountry"
        Me.chkCountry.Size = New System.Drawing.Size(300, 49)
        Me.chkCountry.TabIndex = 9
        Me.chkCountry.Text = "Warn if controllers do not share same country codes"
        Me.chkCountry.UseVisualStyleBackColor = True
        '
        'chkMobilityAllSymmetric
        '
        Me.chkMobilityAllSymmetric.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMobilityAllSymmetric.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMobilityAllSymmetric", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkMobilityAllSymmetric.Location = New System.Drawing.Point(16, 226)
        Me.chkMobilityAllSymmetric.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkMobilityAllSymmetric.Name = "chkMobilityAllSymmetric"
        Me.chkMobilityAllSymmetric.Size = New System.Drawing.Size(300, 49)
        Me.chkMobilityAllSymmetric.TabIndex = 8
        Me.chkMobilityAllSymmetric.Text = "Check that symmetric mobility is enabled on all mobility peers "
        Me.chkMobilityAllSymmetric.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox20.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMobilityPrivateMultAddress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox20.Location = New System.Drawing.Point(16, 185)
        Me.CheckBox20.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(300, 44)
        Me.CheckBox20.TabIndex = 7
        Me.CheckBox20.Text = "Warn if mobility group  not using private multicast address"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox19.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMobilityMultAddress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox19.Location = New System.Drawing.Point(16, 138)
        Me.CheckBox19.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(311, 39)
        Me.CheckBox19.TabIndex = 6
        Me.CheckBox19.Text = "Warn if mobility multicast address is different between peers"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMobilityMulticast", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox10.Location = New System.Drawing.Point(16, 110)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(254, 21)
        Me.CheckBox10.TabIndex = 5
        Me.CheckBox10.Text = "Recommend Muliticast Mobility (5.x)"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMobilityL3Symmetric", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox9.Location = New System.Drawing.Point(16, 81)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(307, 21)
        Me.CheckBox9.TabIndex = 4
        Me.CheckBox9.Text = "Recommend Symmetric Tunneling if L3 mob"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVirtualAddress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox6.Location = New System.Drawing.Point(16, 53)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(233, 21)
        Me.CheckBox6.TabIndex = 3
        Me.CheckBox6.Text = "Virtual gateway address is same"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMobility", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox7.Location = New System.Drawing.Point(16, 23)
        Me.CheckBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(224, 21)
        Me.CheckBox7.TabIndex = 2
        Me.CheckBox7.Text = "Verify config across controllers"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'tabSecurity
        '
        Me.tabSecurity.Controls.Add(Me.GroupBox27)
        Me.tabSecurity.Controls.Add(Me.GroupBox28)
        Me.tabSecurity.Controls.Add(Me.GroupBox26)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 25)
        Me.tabSecurity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Size = New System.Drawing.Size(645, 383)
        Me.tabSecurity.TabIndex = 3
        Me.tabSecurity.Text = "Security"
        Me.tabSecurity.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.CheckBox30)
        Me.GroupBox27.Controls.Add(Me.CheckBox27)
        Me.GroupBox27.Controls.Add(Me.CheckBox26)
        Me.GroupBox27.Controls.Add(Me.CheckBox29)
        Me.GroupBox27.Controls.Add(Me.CheckBox31)
        Me.GroupBox27.Controls.Add(Me.CheckBox32)
        Me.GroupBox27.Enabled = False
        Me.GroupBox27.Location = New System.Drawing.Point(7, 124)
        Me.GroupBox27.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox27.Size = New System.Drawing.Size(405, 199)
        Me.GroupBox27.TabIndex = 3
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Controller"
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Checked = True
        Me.CheckBox30.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox30.Location = New System.Drawing.Point(8, 137)
        Me.CheckBox30.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(371, 21)
        Me.CheckBox30.TabIndex = 6
        Me.CheckBox30.Text = "Warn if WLAN ACL state is not the same across WLCs"
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Checked = True
        Me.CheckBox27.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox27.Location = New System.Drawing.Point(8, 108)
        Me.CheckBox27.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(386, 21)
        Me.CheckBox27.TabIndex = 5
        Me.CheckBox27.Text = "Warn if interface ACL state is not the same across WLCs"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Checked = True
        Me.CheckBox26.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox26.Location = New System.Drawing.Point(8, 165)
        Me.CheckBox26.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(316, 21)
        Me.CheckBox26.TabIndex = 4
        Me.CheckBox26.Text = "Warn if management over wireless is enabled"
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Checked = True
        Me.CheckBox29.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox29.Location = New System.Drawing.Point(8, 80)
        Me.CheckBox29.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(359, 21)
        Me.CheckBox29.TabIndex = 3
        Me.CheckBox29.Text = "Warn if CPU ACL state is not the same across WLCs"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.Checked = True
        Me.CheckBox31.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox31.Location = New System.Drawing.Point(8, 52)
        Me.CheckBox31.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(188, 21)
        Me.CheckBox31.TabIndex = 2
        Me.CheckBox31.Text = "Warn if Telnet is enabled"
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.Checked = True
        Me.CheckBox32.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox32.Location = New System.Drawing.Point(8, 23)
        Me.CheckBox32.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(271, 21)
        Me.CheckBox32.TabIndex = 1
        Me.CheckBox32.Text = "Warn if HTTP management is enabled"
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.CheckBox28)
        Me.GroupBox28.Controls.Add(Me.CheckBox23)
        Me.GroupBox28.Controls.Add(Me.CheckBox25)
        Me.GroupBox28.Enabled = False
        Me.GroupBox28.Location = New System.Drawing.Point(309, 4)
        Me.GroupBox28.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox28.Size = New System.Drawing.Size(329, 113)
        Me.GroupBox28.TabIndex = 3
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Access Points"
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Checked = True
        Me.CheckBox28.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox28.Location = New System.Drawing.Point(8, 80)
        Me.CheckBox28.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(188, 21)
        Me.CheckBox28.TabIndex = 2
        Me.CheckBox28.Text = "Warn if Telnet is enabled"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Checked = True
        Me.CheckBox23.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox23.Location = New System.Drawing.Point(8, 52)
        Me.CheckBox23.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(176, 21)
        Me.CheckBox23.TabIndex = 1
        Me.CheckBox23.Text = "Warn if SSH is enabled"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Checked = True
        Me.CheckBox25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox25.Location = New System.Drawing.Point(8, 23)
        Me.CheckBox25.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(236, 21)
        Me.CheckBox25.TabIndex = 0
        Me.CheckBox25.Text = "Check AP Username is Assigned"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.CheckBox24)
        Me.GroupBox26.Enabled = False
        Me.GroupBox26.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox26.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox26.Size = New System.Drawing.Size(297, 113)
        Me.GroupBox26.TabIndex = 1
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "WLAN"
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Checked = True
        Me.CheckBox24.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox24.Location = New System.Drawing.Point(11, 23)
        Me.CheckBox24.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(272, 21)
        Me.CheckBox24.TabIndex = 4
        Me.CheckBox24.Text = "Warn if VLAN is same as Management"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'tabCompatibility
        '
        Me.tabCompatibility.Controls.Add(Me.GroupBox7)
        Me.tabCompatibility.Location = New System.Drawing.Point(4, 25)
        Me.tabCompatibility.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabCompatibility.Name = "tabCompatibility"
        Me.tabCompatibility.Size = New System.Drawing.Size(645, 383)
        Me.tabCompatibility.TabIndex = 4
        Me.tabCompatibility.Text = "Compatibility"
        Me.tabCompatibility.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBox40)
        Me.GroupBox7.Controls.Add(Me.CheckBox39)
        Me.GroupBox7.Controls.Add(Me.CheckBox8)
        Me.GroupBox7.Controls.Add(Me.chkWLANExclusions)
        Me.GroupBox7.Controls.Add(Me.chkWLANAironet)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.Location = New System.Drawing.Point(7, 5)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(479, 175)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "WLAN"
        '
        'CheckBox40
        '
        Me.CheckBox40.AutoSize = True
        Me.CheckBox40.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox40.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWLANExclusions", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox40.Location = New System.Drawing.Point(8, 142)
        Me.CheckBox40.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Size = New System.Drawing.Size(461, 21)
        Me.CheckBox40.TabIndex = 9
        Me.CheckBox40.Text = "Validates if DHCP required is enabled on Webauth (linux/Mac cients)"
        Me.CheckBox40.UseVisualStyleBackColor = True
        '
        'CheckBox39
        '
        Me.CheckBox39.AutoSize = True
        Me.CheckBox39.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox39.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWLANExclusions", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox39.Location = New System.Drawing.Point(8, 113)
        Me.CheckBox39.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(323, 21)
        Me.CheckBox39.TabIndex = 8
        Me.CheckBox39.Text = "Check for same SSID name different encyption"
        Me.CheckBox39.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWPAandWPA2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox8.Location = New System.Drawing.Point(8, 80)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(278, 21)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Text = "Warn if WPA  with WPA2 on same SSID"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'chkWLANExclusions
        '
        Me.chkWLANExclusions.AutoSize = True
        Me.chkWLANExclusions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWLANExclusions.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWLANExclusions", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWLANExclusions.Location = New System.Drawing.Point(8, 52)
        Me.chkWLANExclusions.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkWLANExclusions.Name = "chkWLANExclusions"
        Me.chkWLANExclusions.Size = New System.Drawing.Size(257, 21)
        Me.chkWLANExclusions.TabIndex = 2
        Me.chkWLANExclusions.Text = "Warn for Client exclusions on WLAN"
        Me.chkWLANExclusions.UseVisualStyleBackColor = True
        '
        'chkWLANAironet
        '
        Me.chkWLANAironet.AutoSize = True
        Me.chkWLANAironet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWLANAironet.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWLANAironet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWLANAironet.Location = New System.Drawing.Point(8, 23)
        Me.chkWLANAironet.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkWLANAironet.Name = "chkWLANAironet"
        Me.chkWLANAironet.Size = New System.Drawing.Size(352, 21)
        Me.chkWLANAironet.TabIndex = 1
        Me.chkWLANAironet.Text = "Checif k Aironet is enabled and it is no voice WLAN"
        Me.chkWLANAironet.UseVisualStyleBackColor = True
        '
        'CheckBox33
        '
        Me.CheckBox33.AutoSize = True
        Me.CheckBox33.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Size = New System.Drawing.Size(284, 17)
        Me.CheckBox33.TabIndex = 6
        Me.CheckBox33.Text = "Warn if WLAN ACL state is not the same across WLCs"
        Me.CheckBox33.UseVisualStyleBackColor = True
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(293, 17)
        Me.CheckBox34.TabIndex = 5
        Me.CheckBox34.Text = "Warn if interface ACL state is not the same across WLCs"
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.Location = New System.Drawing.Point(6, 134)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(239, 17)
        Me.CheckBox35.TabIndex = 4
        Me.CheckBox35.Text = "Warn if management over wireless is enabled"
        Me.CheckBox35.UseVisualStyleBackColor = True
        '
        'CheckBox36
        '
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(274, 17)
        Me.CheckBox36.TabIndex = 3
        Me.CheckBox36.Text = "Warn if CPU ACL state is not the same across WLCs"
        Me.CheckBox36.UseVisualStyleBackColor = True
        '
        'CheckBox37
        '
        Me.CheckBox37.AutoSize = True
        Me.CheckBox37.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox37.TabIndex = 2
        Me.CheckBox37.Text = "Warn if Telnet is enabled"
        Me.CheckBox37.UseVisualStyleBackColor = True
        '
        'CheckBox38
        '
        Me.CheckBox38.AutoSize = True
        Me.CheckBox38.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Size = New System.Drawing.Size(207, 17)
        Me.CheckBox38.TabIndex = 1
        Me.CheckBox38.Text = "Warn if HTTP management is enabled"
        Me.CheckBox38.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.SelectedPath = My.MySettings.Default.SelectedPath
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkRFGroup", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(12, 87)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Verify RF-Group Name"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkDB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(12, 65)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "Verify Database Load (>512)"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkLB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox3.Location = New System.Drawing.Point(12, 42)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox3.TabIndex = 3
        Me.CheckBox3.Text = "Verify Load Balancing"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSTP", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox4.Location = New System.Drawing.Point(12, 19)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox4.TabIndex = 2
        Me.CheckBox4.Text = "Verify STP"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox18.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkDB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox18.Enabled = False
        Me.CheckBox18.Location = New System.Drawing.Point(12, 111)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(165, 17)
        Me.CheckBox18.TabIndex = 6
        Me.CheckBox18.Text = "MFP Client Disabled/Optional"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox14.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkDB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox14.Enabled = False
        Me.CheckBox14.Location = New System.Drawing.Point(12, 88)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox14.TabIndex = 5
        Me.CheckBox14.Text = "7920 Client CAC Disabled"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkDB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox11.Enabled = False
        Me.CheckBox11.Location = New System.Drawing.Point(12, 65)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox11.TabIndex = 4
        Me.CheckBox11.Text = "7920 AP CAC Enablr"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox12.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkLB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox12.Location = New System.Drawing.Point(12, 42)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox12.TabIndex = 3
        Me.CheckBox12.Text = "WMM Enabled"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSTP", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox13.Location = New System.Drawing.Point(12, 19)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox13.TabIndex = 2
        Me.CheckBox13.Text = "DHCP REQ Disabled"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'chkVirtualAddress
        '
        Me.chkVirtualAddress.AutoSize = True
        Me.chkVirtualAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVirtualAddress.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVirtualAddress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVirtualAddress.Location = New System.Drawing.Point(12, 43)
        Me.chkVirtualAddress.Name = "chkVirtualAddress"
        Me.chkVirtualAddress.Size = New System.Drawing.Size(176, 17)
        Me.chkVirtualAddress.TabIndex = 3
        Me.chkVirtualAddress.Text = "Virtual gateway address is same"
        Me.chkVirtualAddress.UseVisualStyleBackColor = True
        '
        'chkMobility
        '
        Me.chkMobility.AutoSize = True
        Me.chkMobility.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMobility.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMobility", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkMobility.Location = New System.Drawing.Point(12, 19)
        Me.chkMobility.Name = "chkMobility"
        Me.chkMobility.Size = New System.Drawing.Size(169, 17)
        Me.chkMobility.TabIndex = 2
        Me.chkMobility.Text = "Verify config across controllers"
        Me.chkMobility.UseVisualStyleBackColor = True
        '
        'generalsettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 455)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.tabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "generalsettings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "General Settings"
        Me.tabAPChecks.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.numCleanAirDC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUtilization, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAdjacentChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCoChannelThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHotAPThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHotAp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControllerChecks.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabControl1.ResumeLayout(False)
        Me.tabControllerChecks2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tabSecurity.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.tabCompatibility.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents tabAPChecks As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAdj As System.Windows.Forms.Label
    Friend WithEvents numAdjacentChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numCoChannelThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCoChannel As System.Windows.Forms.CheckBox
    Friend WithEvents chkWarnAPHot As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numHotAPThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numHotAp As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAPPrimaryEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPTxLevels As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPCertType As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPGroup As System.Windows.Forms.CheckBox
    Friend WithEvents chkHREAP As System.Windows.Forms.CheckBox
    Friend WithEvents chkGain As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPControllers As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPSlots As System.Windows.Forms.CheckBox
    Friend WithEvents tabControllerChecks As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAAAOverride As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDF As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents numTem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkTemp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAPManagerBackup As System.Windows.Forms.CheckBox
    Friend WithEvents chkPorts As System.Windows.Forms.CheckBox
    Friend WithEvents chkDupIP As System.Windows.Forms.CheckBox
    Friend WithEvents chkIPAddress As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRFGroup As System.Windows.Forms.CheckBox
    Friend WithEvents chkDB As System.Windows.Forms.CheckBox
    Friend WithEvents chkSTP As System.Windows.Forms.CheckBox
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabControllerChecks2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVirtualAddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkMobility As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMobilityAllSymmetric As System.Windows.Forms.CheckBox
    Friend WithEvents chkWLanConfig As System.Windows.Forms.CheckBox
    Friend WithEvents chkApTelnet As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPSyslog As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numUtilization As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkUtilization As System.Windows.Forms.CheckBox
    Friend WithEvents chkCountry As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRMConfig As System.Windows.Forms.CheckBox
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents tabCompatibility As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox28 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox30 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox27 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox29 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox31 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox32 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWLANExclusions As System.Windows.Forms.CheckBox
    Friend WithEvents chkWLANAironet As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox33 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox34 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox35 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox36 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox37 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox38 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPManagerGateway As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox40 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox39 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox41 As System.Windows.Forms.CheckBox
    Friend WithEvents numCleanAirDC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
