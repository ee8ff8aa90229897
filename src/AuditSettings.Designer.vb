<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuditSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuditSettings))
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabVoice = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.num80211aReservedRoaming = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.num80211aMaxRFBandw = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chk80211aLoadACM = New System.Windows.Forms.CheckBox()
        Me.chk80211aACM = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.num80211bReservedRoaming = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.num80211bMaxRFBandw = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk80211bLoadACM = New System.Windows.Forms.CheckBox()
        Me.chk80211bACM = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.chkVoiceHighRates11a = New System.Windows.Forms.CheckBox()
        Me.chkVoiceTSM11a = New System.Windows.Forms.CheckBox()
        Me.chk80211aLowDataRates = New System.Windows.Forms.CheckBox()
        Me.chk80211aBeacon = New System.Windows.Forms.CheckBox()
        Me.chk80211aDTMI = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.chkVoiceTSM11b = New System.Windows.Forms.CheckBox()
        Me.chk7920GMandatorySpeeds = New System.Windows.Forms.CheckBox()
        Me.chk80211b5DataRate = New System.Windows.Forms.CheckBox()
        Me.chk80211bLowDataRates = New System.Windows.Forms.CheckBox()
        Me.chk80211bShortPreamble = New System.Windows.Forms.CheckBox()
        Me.chk80211bBeacon = New System.Windows.Forms.CheckBox()
        Me.chk80211bDTMI = New System.Windows.Forms.CheckBox()
        Me.tabVoiceII = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkVoiceMAC = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.chkVoiceDCA = New System.Windows.Forms.CheckBox()
        Me.numPowerThreshold = New System.Windows.Forms.NumericUpDown()
        Me.chkPowerThreshold = New System.Windows.Forms.CheckBox()
        Me.chkChannelAssignament = New System.Windows.Forms.CheckBox()
        Me.chkPowerAssignament = New System.Windows.Forms.CheckBox()
        Me.numCoverageClients = New System.Windows.Forms.NumericUpDown()
        Me.numCoverageThreshold = New System.Windows.Forms.NumericUpDown()
        Me.chkCoverageClients = New System.Windows.Forms.CheckBox()
        Me.chkCoverageThreshold = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.chkLowSNR = New System.Windows.Forms.CheckBox()
        Me.chkVoiceDiversity = New System.Windows.Forms.CheckBox()
        Me.chkARPUnicast = New System.Windows.Forms.CheckBox()
        Me.chkLB = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.chkVoice11a = New System.Windows.Forms.CheckBox()
        Me.chkVoiceAironet = New System.Windows.Forms.CheckBox()
        Me.chkVoiceHoldoff = New System.Windows.Forms.CheckBox()
        Me.chkVoiceP2P = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.chkWiredProtocol = New System.Windows.Forms.CheckBox()
        Me.chkFindSSIDVoice = New System.Windows.Forms.CheckBox()
        Me.chkMFPClient = New System.Windows.Forms.CheckBox()
        Me.chk7920ClientCAC = New System.Windows.Forms.CheckBox()
        Me.chk7920APCAC = New System.Windows.Forms.CheckBox()
        Me.chkWMMEnabled = New System.Windows.Forms.CheckBox()
        Me.chkDHCPReq = New System.Windows.Forms.CheckBox()
        Me.tabVocera = New System.Windows.Forms.TabPage()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.chkVoceraAPGroups = New System.Windows.Forms.CheckBox()
        Me.chkVoceraARPUnicast = New System.Windows.Forms.CheckBox()
        Me.chkVoceraLB = New System.Windows.Forms.CheckBox()
        Me.chkVoceraMulticast = New System.Windows.Forms.CheckBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.chkVocera80211bDTPCDisabled = New System.Windows.Forms.CheckBox()
        Me.chkVoceraShortPreamble = New System.Windows.Forms.CheckBox()
        Me.chkVocera80211b11mbps = New System.Windows.Forms.CheckBox()
        Me.chkVocera80211gDisabled = New System.Windows.Forms.CheckBox()
        Me.chkVoceraDTMI = New System.Windows.Forms.CheckBox()
        Me.chkVoceraAPTXLimit = New System.Windows.Forms.CheckBox()
        Me.tabSpectralink = New System.Windows.Forms.TabPage()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.chkSpectralinkClientCACEnabled = New System.Windows.Forms.CheckBox()
        Me.chkSpectralinkWMMDisabled = New System.Windows.Forms.CheckBox()
        Me.chkSpectralinkPlatinumWLAN = New System.Windows.Forms.CheckBox()
        Me.chkSpectralinkBroadcastSSID = New System.Windows.Forms.CheckBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.chkSpectralink80211b11mbpsMandatory = New System.Windows.Forms.CheckBox()
        Me.chkSpectralinkDTPCDisabled = New System.Windows.Forms.CheckBox()
        Me.chkSpectralink80211bDTMI = New System.Windows.Forms.CheckBox()
        Me.chkSpectralinkShortPreamble = New System.Windows.Forms.CheckBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.chkSpectralinkMulticastAddress = New System.Windows.Forms.CheckBox()
        Me.chkMulticastMode = New System.Windows.Forms.CheckBox()
        Me.chkSpectralinkALBDisabled = New System.Windows.Forms.CheckBox()
        Me.chkSpectralinkARPUnicastDisabled = New System.Windows.Forms.CheckBox()
        Me.btOK = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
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
        Me.tabControl1.SuspendLayout()
        Me.tabVoice.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.num80211aReservedRoaming, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num80211aMaxRFBandw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.num80211bReservedRoaming, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num80211bMaxRFBandw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.tabVoiceII.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.numPowerThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCoverageClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCoverageThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVocera.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.tabSpectralink.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabVoice)
        Me.tabControl1.Controls.Add(Me.tabVoiceII)
        Me.tabControl1.Controls.Add(Me.tabVocera)
        Me.tabControl1.Controls.Add(Me.tabSpectralink)
        Me.tabControl1.Location = New System.Drawing.Point(3, 2)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(490, 385)
        Me.tabControl1.TabIndex = 0
        '
        'tabVoice
        '
        Me.tabVoice.Controls.Add(Me.GroupBox17)
        Me.tabVoice.Controls.Add(Me.GroupBox15)
        Me.tabVoice.Controls.Add(Me.GroupBox13)
        Me.tabVoice.Controls.Add(Me.GroupBox12)
        Me.tabVoice.Location = New System.Drawing.Point(4, 22)
        Me.tabVoice.Name = "tabVoice"
        Me.tabVoice.Size = New System.Drawing.Size(482, 359)
        Me.tabVoice.TabIndex = 3
        Me.tabVoice.Text = "Voice Audit"
        Me.tabVoice.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.num80211aReservedRoaming)
        Me.GroupBox17.Controls.Add(Me.Label7)
        Me.GroupBox17.Controls.Add(Me.num80211aMaxRFBandw)
        Me.GroupBox17.Controls.Add(Me.Label8)
        Me.GroupBox17.Controls.Add(Me.chk80211aLoadACM)
        Me.GroupBox17.Controls.Add(Me.chk80211aACM)
        Me.GroupBox17.Location = New System.Drawing.Point(240, 221)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(239, 116)
        Me.GroupBox17.TabIndex = 8
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "802.11a QoS CAC Voice"
        '
        'num80211aReservedRoaming
        '
        Me.num80211aReservedRoaming.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ReservedRoaming80211a", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.num80211aReservedRoaming.Location = New System.Drawing.Point(164, 87)
        Me.num80211aReservedRoaming.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.num80211aReservedRoaming.Name = "num80211aReservedRoaming"
        Me.num80211aReservedRoaming.Size = New System.Drawing.Size(41, 20)
        Me.num80211aReservedRoaming.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(156, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Reserved Roaming Bandwith %"
        '
        'num80211aMaxRFBandw
        '
        Me.num80211aMaxRFBandw.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "MaxRFBandw80211a", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.num80211aMaxRFBandw.Location = New System.Drawing.Point(164, 61)
        Me.num80211aMaxRFBandw.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.num80211aMaxRFBandw.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.num80211aMaxRFBandw.Name = "num80211aMaxRFBandw"
        Me.num80211aMaxRFBandw.Size = New System.Drawing.Size(41, 20)
        Me.num80211aMaxRFBandw.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Max RF Bandwidth %"
        '
        'chk80211aLoadACM
        '
        Me.chk80211aLoadACM.AutoSize = True
        Me.chk80211aLoadACM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211aLoadACM.Location = New System.Drawing.Point(12, 42)
        Me.chk80211aLoadACM.Name = "chk80211aLoadACM"
        Me.chk80211aLoadACM.Size = New System.Drawing.Size(151, 17)
        Me.chk80211aLoadACM.TabIndex = 3
        Me.chk80211aLoadACM.Text = "Load Based ACM Enabled"
        Me.chk80211aLoadACM.UseVisualStyleBackColor = True
        '
        'chk80211aACM
        '
        Me.chk80211aACM.AutoSize = True
        Me.chk80211aACM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211aACM.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211aACM", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211aACM.Location = New System.Drawing.Point(12, 19)
        Me.chk80211aACM.Name = "chk80211aACM"
        Me.chk80211aACM.Size = New System.Drawing.Size(91, 17)
        Me.chk80211aACM.TabIndex = 2
        Me.chk80211aACM.Text = "ACM Enabled"
        Me.chk80211aACM.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.num80211bReservedRoaming)
        Me.GroupBox15.Controls.Add(Me.Label6)
        Me.GroupBox15.Controls.Add(Me.num80211bMaxRFBandw)
        Me.GroupBox15.Controls.Add(Me.Label5)
        Me.GroupBox15.Controls.Add(Me.chk80211bLoadACM)
        Me.GroupBox15.Controls.Add(Me.chk80211bACM)
        Me.GroupBox15.Location = New System.Drawing.Point(4, 221)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(228, 116)
        Me.GroupBox15.TabIndex = 6
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "802.11b/g QoS CAC Voice"
        '
        'num80211bReservedRoaming
        '
        Me.num80211bReservedRoaming.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ReservedRoaming80211b", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.num80211bReservedRoaming.Location = New System.Drawing.Point(164, 87)
        Me.num80211bReservedRoaming.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.num80211bReservedRoaming.Name = "num80211bReservedRoaming"
        Me.num80211bReservedRoaming.Size = New System.Drawing.Size(41, 20)
        Me.num80211bReservedRoaming.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Reserved Roaming Bandwith %"
        '
        'num80211bMaxRFBandw
        '
        Me.num80211bMaxRFBandw.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "MaxRFBandw80211b", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.num80211bMaxRFBandw.Location = New System.Drawing.Point(164, 61)
        Me.num80211bMaxRFBandw.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.num80211bMaxRFBandw.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.num80211bMaxRFBandw.Name = "num80211bMaxRFBandw"
        Me.num80211bMaxRFBandw.Size = New System.Drawing.Size(41, 20)
        Me.num80211bMaxRFBandw.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Max RF Bandwidth %"
        '
        'chk80211bLoadACM
        '
        Me.chk80211bLoadACM.AutoSize = True
        Me.chk80211bLoadACM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211bLoadACM.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211bLoadACM", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211bLoadACM.Location = New System.Drawing.Point(12, 42)
        Me.chk80211bLoadACM.Name = "chk80211bLoadACM"
        Me.chk80211bLoadACM.Size = New System.Drawing.Size(151, 17)
        Me.chk80211bLoadACM.TabIndex = 3
        Me.chk80211bLoadACM.Text = "Load Based ACM Enabled"
        Me.chk80211bLoadACM.UseVisualStyleBackColor = True
        '
        'chk80211bACM
        '
        Me.chk80211bACM.AutoSize = True
        Me.chk80211bACM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211bACM.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211bACM", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211bACM.Location = New System.Drawing.Point(12, 19)
        Me.chk80211bACM.Name = "chk80211bACM"
        Me.chk80211bACM.Size = New System.Drawing.Size(91, 17)
        Me.chk80211bACM.TabIndex = 2
        Me.chk80211bACM.Text = "ACM Enabled"
        Me.chk80211bACM.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.chkVoiceHighRates11a)
        Me.GroupBox13.Controls.Add(Me.chkVoiceTSM11a)
        Me.GroupBox13.Controls.Add(Me.chk80211aLowDataRates)
        Me.GroupBox13.Controls.Add(Me.chk80211aBeacon)
        Me.GroupBox13.Controls.Add(Me.chk80211aDTMI)
        Me.GroupBox13.Location = New System.Drawing.Point(240, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(239, 136)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "802.11a"
        '
        'chkVoiceHighRates11a
        '
        Me.chkVoiceHighRates11a.AutoSize = True
        Me.chkVoiceHighRates11a.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceHighRates11a.Location = New System.Drawing.Point(12, 110)
        Me.chkVoiceHighRates11a.Name = "chkVoiceHighRates11a"
        Me.chkVoiceHighRates11a.Size = New System.Drawing.Size(216, 17)
        Me.chkVoiceHighRates11a.TabIndex = 11
        Me.chkVoiceHighRates11a.Text = "Recommend to disable High Data Rates"
        Me.chkVoiceHighRates11a.UseVisualStyleBackColor = True
        '
        'chkVoiceTSM11a
        '
        Me.chkVoiceTSM11a.AutoSize = True
        Me.chkVoiceTSM11a.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceTSM11a.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceTSM11a", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceTSM11a.Location = New System.Drawing.Point(12, 88)
        Me.chkVoiceTSM11a.Name = "chkVoiceTSM11a"
        Me.chkVoiceTSM11a.Size = New System.Drawing.Size(112, 17)
        Me.chkVoiceTSM11a.TabIndex = 10
        Me.chkVoiceTSM11a.Text = "Recommend TSM"
        Me.chkVoiceTSM11a.UseVisualStyleBackColor = True
        '
        'chk80211aLowDataRates
        '
        Me.chk80211aLowDataRates.AutoSize = True
        Me.chk80211aLowDataRates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211aLowDataRates.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211aLowDataRates", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211aLowDataRates.Location = New System.Drawing.Point(12, 65)
        Me.chk80211aLowDataRates.Name = "chk80211aLowDataRates"
        Me.chk80211aLowDataRates.Size = New System.Drawing.Size(144, 17)
        Me.chk80211aLowDataRates.TabIndex = 8
        Me.chk80211aLowDataRates.Text = "6,9 mbps disabled (7921)"
        Me.chk80211aLowDataRates.UseVisualStyleBackColor = True
        '
        'chk80211aBeacon
        '
        Me.chk80211aBeacon.AutoSize = True
        Me.chk80211aBeacon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211aBeacon.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211aBeacon", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211aBeacon.Location = New System.Drawing.Point(12, 42)
        Me.chk80211aBeacon.Name = "chk80211aBeacon"
        Me.chk80211aBeacon.Size = New System.Drawing.Size(97, 17)
        Me.chk80211aBeacon.TabIndex = 3
        Me.chk80211aBeacon.Text = "Beacon 100ms"
        Me.chk80211aBeacon.UseVisualStyleBackColor = True
        '
        'chk80211aDTMI
        '
        Me.chk80211aDTMI.AutoSize = True
        Me.chk80211aDTMI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211aDTMI.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211aDTMI", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211aDTMI.Location = New System.Drawing.Point(12, 19)
        Me.chk80211aDTMI.Name = "chk80211aDTMI"
        Me.chk80211aDTMI.Size = New System.Drawing.Size(62, 17)
        Me.chk80211aDTMI.TabIndex = 2
        Me.chk80211aDTMI.Text = "DTIM 2"
        Me.chk80211aDTMI.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CheckBox5)
        Me.GroupBox12.Controls.Add(Me.CheckBox31)
        Me.GroupBox12.Controls.Add(Me.chkVoiceTSM11b)
        Me.GroupBox12.Controls.Add(Me.chk7920GMandatorySpeeds)
        Me.GroupBox12.Controls.Add(Me.chk80211b5DataRate)
        Me.GroupBox12.Controls.Add(Me.chk80211bLowDataRates)
        Me.GroupBox12.Controls.Add(Me.chk80211bShortPreamble)
        Me.GroupBox12.Controls.Add(Me.chk80211bBeacon)
        Me.GroupBox12.Controls.Add(Me.chk80211bDTMI)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(228, 212)
        Me.GroupBox12.TabIndex = 3
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "802.11b/g"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceDTPC11b", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox5.Location = New System.Drawing.Point(10, 193)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(176, 17)
        Me.CheckBox5.TabIndex = 13
        Me.CheckBox5.Text = "Warn if DTPC is disabled in 11b"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox31.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceHighRates11b", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox31.Location = New System.Drawing.Point(10, 170)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(216, 17)
        Me.CheckBox31.TabIndex = 12
        Me.CheckBox31.Text = "Recommend to disable High Data Rates"
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'chkVoiceTSM11b
        '
        Me.chkVoiceTSM11b.AutoSize = True
        Me.chkVoiceTSM11b.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceTSM11b.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceTSM11b", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceTSM11b.Location = New System.Drawing.Point(10, 151)
        Me.chkVoiceTSM11b.Name = "chkVoiceTSM11b"
        Me.chkVoiceTSM11b.Size = New System.Drawing.Size(112, 17)
        Me.chkVoiceTSM11b.TabIndex = 10
        Me.chkVoiceTSM11b.Text = "Recommend TSM"
        Me.chkVoiceTSM11b.UseVisualStyleBackColor = True
        '
        'chk7920GMandatorySpeeds
        '
        Me.chk7920GMandatorySpeeds.AutoSize = True
        Me.chk7920GMandatorySpeeds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk7920GMandatorySpeeds.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211GRatesMandatory", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk7920GMandatorySpeeds.Location = New System.Drawing.Point(11, 131)
        Me.chk7920GMandatorySpeeds.Name = "chk7920GMandatorySpeeds"
        Me.chk7920GMandatorySpeeds.Size = New System.Drawing.Size(202, 17)
        Me.chk7920GMandatorySpeeds.TabIndex = 7
        Me.chk7920GMandatorySpeeds.Text = "Validate 802.11g rates not mandatory"
        Me.chk7920GMandatorySpeeds.UseVisualStyleBackColor = True
        '
        'chk80211b5DataRate
        '
        Me.chk80211b5DataRate.AutoSize = True
        Me.chk80211b5DataRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211b5DataRate.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211b5DataRate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211b5DataRate.Location = New System.Drawing.Point(11, 110)
        Me.chk80211b5DataRate.Name = "chk80211b5DataRate"
        Me.chk80211b5DataRate.Size = New System.Drawing.Size(111, 17)
        Me.chk80211b5DataRate.TabIndex = 6
        Me.chk80211b5DataRate.Text = "5.5 mbps disabled"
        Me.chk80211b5DataRate.UseVisualStyleBackColor = True
        '
        'chk80211bLowDataRates
        '
        Me.chk80211bLowDataRates.AutoSize = True
        Me.chk80211bLowDataRates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211bLowDataRates.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211bLowDataRates", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211bLowDataRates.Location = New System.Drawing.Point(11, 88)
        Me.chk80211bLowDataRates.Name = "chk80211bLowDataRates"
        Me.chk80211bLowDataRates.Size = New System.Drawing.Size(114, 17)
        Me.chk80211bLowDataRates.TabIndex = 5
        Me.chk80211bLowDataRates.Text = "1, 2 mbps disabled"
        Me.chk80211bLowDataRates.UseVisualStyleBackColor = True
        '
        'chk80211bShortPreamble
        '
        Me.chk80211bShortPreamble.AutoSize = True
        Me.chk80211bShortPreamble.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211bShortPreamble.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211bShortPreamble", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211bShortPreamble.Location = New System.Drawing.Point(12, 65)
        Me.chk80211bShortPreamble.Name = "chk80211bShortPreamble"
        Me.chk80211bShortPreamble.Size = New System.Drawing.Size(140, 17)
        Me.chk80211bShortPreamble.TabIndex = 4
        Me.chk80211bShortPreamble.Text = "Short Preamble Enabled"
        Me.chk80211bShortPreamble.UseVisualStyleBackColor = True
        '
        'chk80211bBeacon
        '
        Me.chk80211bBeacon.AutoSize = True
        Me.chk80211bBeacon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211bBeacon.Location = New System.Drawing.Point(12, 42)
        Me.chk80211bBeacon.Name = "chk80211bBeacon"
        Me.chk80211bBeacon.Size = New System.Drawing.Size(97, 17)
        Me.chk80211bBeacon.TabIndex = 3
        Me.chk80211bBeacon.Text = "Beacon 100ms"
        Me.chk80211bBeacon.UseVisualStyleBackColor = True
        '
        'chk80211bDTMI
        '
        Me.chk80211bDTMI.AutoSize = True
        Me.chk80211bDTMI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk80211bDTMI.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check80211bDTMI", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk80211bDTMI.Location = New System.Drawing.Point(12, 19)
        Me.chk80211bDTMI.Name = "chk80211bDTMI"
        Me.chk80211bDTMI.Size = New System.Drawing.Size(62, 17)
        Me.chk80211bDTMI.TabIndex = 2
        Me.chk80211bDTMI.Text = "DTIM 2"
        Me.chk80211bDTMI.UseVisualStyleBackColor = True
        '
        'tabVoiceII
        '
        Me.tabVoiceII.Controls.Add(Me.GroupBox1)
        Me.tabVoiceII.Controls.Add(Me.GroupBox19)
        Me.tabVoiceII.Controls.Add(Me.GroupBox16)
        Me.tabVoiceII.Controls.Add(Me.GroupBox14)
        Me.tabVoiceII.Location = New System.Drawing.Point(4, 22)
        Me.tabVoiceII.Name = "tabVoiceII"
        Me.tabVoiceII.Size = New System.Drawing.Size(482, 359)
        Me.tabVoiceII.TabIndex = 4
        Me.tabVoiceII.Text = "Voice Audit II"
        Me.tabVoiceII.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkVoiceMAC)
        Me.GroupBox1.Controls.Add(Me.CheckBox29)
        Me.GroupBox1.Location = New System.Drawing.Point(240, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(239, 71)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "WLAN (cont)"
        '
        'chkVoiceMAC
        '
        Me.chkVoiceMAC.AutoSize = True
        Me.chkVoiceMAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceMAC.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceMAC", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceMAC.Location = New System.Drawing.Point(6, 42)
        Me.chkVoiceMAC.Name = "chkVoiceMAC"
        Me.chkVoiceMAC.Size = New System.Drawing.Size(213, 17)
        Me.chkVoiceMAC.TabIndex = 7
        Me.chkVoiceMAC.Text = "Warn if mac address filtering  is enabled"
        Me.chkVoiceMAC.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox29.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceExclusionTimer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox29.Location = New System.Drawing.Point(7, 19)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(183, 17)
        Me.CheckBox29.TabIndex = 6
        Me.CheckBox29.Text = "Warn if exclusion timer is enabled"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chkVoiceDCA)
        Me.GroupBox19.Controls.Add(Me.numPowerThreshold)
        Me.GroupBox19.Controls.Add(Me.chkPowerThreshold)
        Me.GroupBox19.Controls.Add(Me.chkChannelAssignament)
        Me.GroupBox19.Controls.Add(Me.chkPowerAssignament)
        Me.GroupBox19.Controls.Add(Me.numCoverageClients)
        Me.GroupBox19.Controls.Add(Me.numCoverageThreshold)
        Me.GroupBox19.Controls.Add(Me.chkCoverageClients)
        Me.GroupBox19.Controls.Add(Me.chkCoverageThreshold)
        Me.GroupBox19.Location = New System.Drawing.Point(243, 198)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(239, 158)
        Me.GroupBox19.TabIndex = 9
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "AutoRF"
        '
        'chkVoiceDCA
        '
        Me.chkVoiceDCA.AutoSize = True
        Me.chkVoiceDCA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceDCA.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceDCAPeriod", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceDCA.Location = New System.Drawing.Point(6, 138)
        Me.chkVoiceDCA.Name = "chkVoiceDCA"
        Me.chkVoiceDCA.Size = New System.Drawing.Size(157, 17)
        Me.chkVoiceDCA.TabIndex = 12
        Me.chkVoiceDCA.Text = "Warn if DCA period is <12 h"
        Me.chkVoiceDCA.UseVisualStyleBackColor = True
        '
        'numPowerThreshold
        '
        Me.numPowerThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "PowerThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numPowerThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkPowerThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numPowerThreshold.Location = New System.Drawing.Point(174, 114)
        Me.numPowerThreshold.Maximum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.numPowerThreshold.Minimum = New Decimal(New Integer() {80, 0, 0, -2147483648})
        Me.numPowerThreshold.Name = "numPowerThreshold"
        Me.numPowerThreshold.Size = New System.Drawing.Size(39, 20)
        Me.numPowerThreshold.TabIndex = 11
        Me.numPowerThreshold.Value = New Decimal(New Integer() {70, 0, 0, -2147483648})
        '
        'chkPowerThreshold
        '
        Me.chkPowerThreshold.AutoSize = True
        Me.chkPowerThreshold.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPowerThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkPowerThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkPowerThreshold.Location = New System.Drawing.Point(6, 115)
        Me.chkPowerThreshold.Name = "chkPowerThreshold"
        Me.chkPowerThreshold.Size = New System.Drawing.Size(132, 17)
        Me.chkPowerThreshold.TabIndex = 10
        Me.chkPowerThreshold.Text = "Min. Power Threshold:"
        Me.chkPowerThreshold.UseVisualStyleBackColor = True
        '
        'chkChannelAssignament
        '
        Me.chkChannelAssignament.AutoSize = True
        Me.chkChannelAssignament.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChannelAssignament.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkChannelAssignament", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkChannelAssignament.Location = New System.Drawing.Point(6, 92)
        Me.chkChannelAssignament.Name = "chkChannelAssignament"
        Me.chkChannelAssignament.Size = New System.Drawing.Size(170, 17)
        Me.chkChannelAssignament.TabIndex = 9
        Me.chkChannelAssignament.Text = "Warn if DCA is auto and v<4.2"
        Me.chkChannelAssignament.UseVisualStyleBackColor = True
        '
        'chkPowerAssignament
        '
        Me.chkPowerAssignament.AutoSize = True
        Me.chkPowerAssignament.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPowerAssignament.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CheckPowerAssignament", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkPowerAssignament.Location = New System.Drawing.Point(6, 69)
        Me.chkPowerAssignament.Name = "chkPowerAssignament"
        Me.chkPowerAssignament.Size = New System.Drawing.Size(207, 17)
        Me.chkPowerAssignament.TabIndex = 8
        Me.chkPowerAssignament.Text = "Warn if TX Pow.  is AUTO, and v.<4.2"
        Me.chkPowerAssignament.UseVisualStyleBackColor = True
        '
        'numCoverageClients
        '
        Me.numCoverageClients.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "CoverageClients", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numCoverageClients.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "CheckCoverageClient", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numCoverageClients.Location = New System.Drawing.Point(174, 45)
        Me.numCoverageClients.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.numCoverageClients.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCoverageClients.Name = "numCoverageClients"
        Me.numCoverageClients.Size = New System.Drawing.Size(39, 20)
        Me.numCoverageClients.TabIndex = 7
        '
        'numCoverageThreshold
        '
        Me.numCoverageThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "CoverageThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numCoverageThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkCoverageThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numCoverageThreshold.Location = New System.Drawing.Point(174, 19)
        Me.numCoverageThreshold.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numCoverageThreshold.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numCoverageThreshold.Name = "numCoverageThreshold"
        Me.numCoverageThreshold.Size = New System.Drawing.Size(39, 20)
        Me.numCoverageThreshold.TabIndex = 6
        '
        'chkCoverageClients
        '
        Me.chkCoverageClients.AutoSize = True
        Me.chkCoverageClients.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCoverageClients.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CheckCoverageClient", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCoverageClients.Location = New System.Drawing.Point(6, 46)
        Me.chkCoverageClients.Name = "chkCoverageClients"
        Me.chkCoverageClients.Size = New System.Drawing.Size(124, 17)
        Me.chkCoverageClients.TabIndex = 5
        Me.chkCoverageClients.Text = "Min Client exception:"
        Me.chkCoverageClients.UseVisualStyleBackColor = True
        '
        'chkCoverageThreshold
        '
        Me.chkCoverageThreshold.AutoSize = True
        Me.chkCoverageThreshold.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCoverageThreshold.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkCoverageThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCoverageThreshold.Location = New System.Drawing.Point(6, 19)
        Me.chkCoverageThreshold.Name = "chkCoverageThreshold"
        Me.chkCoverageThreshold.Size = New System.Drawing.Size(162, 17)
        Me.chkCoverageThreshold.TabIndex = 4
        Me.chkCoverageThreshold.Text = "Min. coverage thresh. (dBm):"
        Me.chkCoverageThreshold.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox16.Controls.Add(Me.chkLowSNR)
        Me.GroupBox16.Controls.Add(Me.chkVoiceDiversity)
        Me.GroupBox16.Controls.Add(Me.chkARPUnicast)
        Me.GroupBox16.Controls.Add(Me.chkLB)
        Me.GroupBox16.Location = New System.Drawing.Point(240, 80)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(239, 112)
        Me.GroupBox16.TabIndex = 8
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Controller"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkLowSNRClients", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown2.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "checkLowSNRValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown2.Location = New System.Drawing.Point(181, 86)
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(39, 20)
        Me.NumericUpDown2.TabIndex = 8
        '
        'chkLowSNR
        '
        Me.chkLowSNR.AutoSize = True
        Me.chkLowSNR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLowSNR.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkLowSNRClients", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkLowSNR.Location = New System.Drawing.Point(6, 89)
        Me.chkLowSNR.Name = "chkLowSNR"
        Me.chkLowSNR.Size = New System.Drawing.Size(160, 17)
        Me.chkLowSNR.TabIndex = 7
        Me.chkLowSNR.Text = "Clients < 25 SNR Relative %"
        Me.chkLowSNR.UseVisualStyleBackColor = True
        '
        'chkVoiceDiversity
        '
        Me.chkVoiceDiversity.AutoSize = True
        Me.chkVoiceDiversity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceDiversity.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceDiversity", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceDiversity.Location = New System.Drawing.Point(6, 66)
        Me.chkVoiceDiversity.Name = "chkVoiceDiversity"
        Me.chkVoiceDiversity.Size = New System.Drawing.Size(224, 17)
        Me.chkVoiceDiversity.TabIndex = 6
        Me.chkVoiceDiversity.Text = "Warn if AP does not use antenna diversity"
        Me.chkVoiceDiversity.UseVisualStyleBackColor = True
        '
        'chkARPUnicast
        '
        Me.chkARPUnicast.AutoSize = True
        Me.chkARPUnicast.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkARPUnicast.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkARPUnicast", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkARPUnicast.Location = New System.Drawing.Point(6, 43)
        Me.chkARPUnicast.Name = "chkARPUnicast"
        Me.chkARPUnicast.Size = New System.Drawing.Size(131, 17)
        Me.chkARPUnicast.TabIndex = 5
        Me.chkARPUnicast.Text = "ARP Unicast Disabled"
        Me.chkARPUnicast.UseVisualStyleBackColor = True
        '
        'chkLB
        '
        Me.chkLB.AutoSize = True
        Me.chkLB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLB.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkLB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkLB.Location = New System.Drawing.Point(6, 19)
        Me.chkLB.Name = "chkLB"
        Me.chkLB.Size = New System.Drawing.Size(193, 17)
        Me.chkLB.TabIndex = 4
        Me.chkLB.Text = "Agressive Load Balancing Disabled"
        Me.chkLB.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.chkVoice11a)
        Me.GroupBox14.Controls.Add(Me.chkVoiceAironet)
        Me.GroupBox14.Controls.Add(Me.chkVoiceHoldoff)
        Me.GroupBox14.Controls.Add(Me.chkVoiceP2P)
        Me.GroupBox14.Controls.Add(Me.CheckBox7)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox14.Controls.Add(Me.CheckBox6)
        Me.GroupBox14.Controls.Add(Me.chkWiredProtocol)
        Me.GroupBox14.Controls.Add(Me.chkFindSSIDVoice)
        Me.GroupBox14.Controls.Add(Me.chkMFPClient)
        Me.GroupBox14.Controls.Add(Me.chk7920ClientCAC)
        Me.GroupBox14.Controls.Add(Me.chk7920APCAC)
        Me.GroupBox14.Controls.Add(Me.chkWMMEnabled)
        Me.GroupBox14.Controls.Add(Me.chkDHCPReq)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(231, 324)
        Me.GroupBox14.TabIndex = 7
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "WLAN"
        '
        'chkVoice11a
        '
        Me.chkVoice11a.AutoSize = True
        Me.chkVoice11a.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoice11a.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoice11a", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoice11a.Location = New System.Drawing.Point(12, 304)
        Me.chkVoice11a.Name = "chkVoice11a"
        Me.chkVoice11a.Size = New System.Drawing.Size(154, 17)
        Me.chkVoice11a.TabIndex = 18
        Me.chkVoice11a.Text = "Warn if not using 11a band"
        Me.chkVoice11a.UseVisualStyleBackColor = True
        '
        'chkVoiceAironet
        '
        Me.chkVoiceAironet.AutoSize = True
        Me.chkVoiceAironet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceAironet.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceAironet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceAironet.Location = New System.Drawing.Point(12, 284)
        Me.chkVoiceAironet.Name = "chkVoiceAironet"
        Me.chkVoiceAironet.Size = New System.Drawing.Size(210, 17)
        Me.chkVoiceAironet.TabIndex = 17
        Me.chkVoiceAironet.Text = "Warn if Aironet Extensions are disabled"
        Me.chkVoiceAironet.UseVisualStyleBackColor = True
        '
        'chkVoiceHoldoff
        '
        Me.chkVoiceHoldoff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceHoldoff.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceHoldoff", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceHoldoff.Location = New System.Drawing.Point(12, 251)
        Me.chkVoiceHoldoff.Name = "chkVoiceHoldoff"
        Me.chkVoiceHoldoff.Size = New System.Drawing.Size(188, 33)
        Me.chkVoiceHoldoff.TabIndex = 16
        Me.chkVoiceHoldoff.Text = "Warn if WPA TKIP and hold down is enabled"
        Me.chkVoiceHoldoff.UseVisualStyleBackColor = True
        '
        'chkVoiceP2P
        '
        Me.chkVoiceP2P.AutoSize = True
        Me.chkVoiceP2P.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoiceP2P.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceP2P", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoiceP2P.Location = New System.Drawing.Point(12, 228)
        Me.chkVoiceP2P.Name = "chkVoiceP2P"
        Me.chkVoiceP2P.Size = New System.Drawing.Size(207, 17)
        Me.chkVoiceP2P.TabIndex = 15
        Me.chkVoiceP2P.Text = "Warn if Peer2Peer blocking is enabled"
        Me.chkVoiceP2P.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoiceL2Policies", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox7.Location = New System.Drawing.Point(12, 205)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(207, 17)
        Me.CheckBox7.TabIndex = 14
        Me.CheckBox7.Text = "Warn if not using CCKM, PSK, S WEP"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "minSessionTimeout", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown1.Location = New System.Drawing.Point(145, 181)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown1.TabIndex = 13
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSessionTimeout", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox6.Location = New System.Drawing.Point(12, 182)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox6.TabIndex = 12
        Me.CheckBox6.Text = "Min. Session Timeout:"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'chkWiredProtocol
        '
        Me.chkWiredProtocol.AutoSize = True
        Me.chkWiredProtocol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWiredProtocol.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkFindSSIDVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWiredProtocol.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWiredProtocols", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWiredProtocol.Location = New System.Drawing.Point(12, 158)
        Me.chkWiredProtocol.Name = "chkWiredProtocol"
        Me.chkWiredProtocol.Size = New System.Drawing.Size(166, 17)
        Me.chkWiredProtocol.TabIndex = 8
        Me.chkWiredProtocol.Text = "Wired Protocol=802.1q Tag 6"
        Me.chkWiredProtocol.UseVisualStyleBackColor = True
        '
        'chkFindSSIDVoice
        '
        Me.chkFindSSIDVoice.AutoSize = True
        Me.chkFindSSIDVoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFindSSIDVoice.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkFindSSIDVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkFindSSIDVoice.Location = New System.Drawing.Point(12, 19)
        Me.chkFindSSIDVoice.Name = "chkFindSSIDVoice"
        Me.chkFindSSIDVoice.Size = New System.Drawing.Size(181, 17)
        Me.chkFindSSIDVoice.TabIndex = 7
        Me.chkFindSSIDVoice.Text = "Search for Voice SSID (platinum)"
        Me.chkFindSSIDVoice.UseVisualStyleBackColor = True
        '
        'chkMFPClient
        '
        Me.chkMFPClient.AutoSize = True
        Me.chkMFPClient.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMFPClient.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkMFPClient", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkMFPClient.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkFindSSIDVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkMFPClient.Location = New System.Drawing.Point(12, 135)
        Me.chkMFPClient.Name = "chkMFPClient"
        Me.chkMFPClient.Size = New System.Drawing.Size(165, 17)
        Me.chkMFPClient.TabIndex = 6
        Me.chkMFPClient.Text = "MFP Client Disabled/Optional"
        Me.chkMFPClient.UseVisualStyleBackColor = True
        '
        'chk7920ClientCAC
        '
        Me.chk7920ClientCAC.AutoSize = True
        Me.chk7920ClientCAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk7920ClientCAC.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check7920ClientCAC", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk7920ClientCAC.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkFindSSIDVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk7920ClientCAC.Location = New System.Drawing.Point(12, 112)
        Me.chk7920ClientCAC.Name = "chk7920ClientCAC"
        Me.chk7920ClientCAC.Size = New System.Drawing.Size(147, 17)
        Me.chk7920ClientCAC.TabIndex = 5
        Me.chk7920ClientCAC.Text = "7920 Client CAC Disabled"
        Me.chk7920ClientCAC.UseVisualStyleBackColor = True
        '
        'chk7920APCAC
        '
        Me.chk7920APCAC.AutoSize = True
        Me.chk7920APCAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk7920APCAC.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "check7920APCAC", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk7920APCAC.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkFindSSIDVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk7920APCAC.Location = New System.Drawing.Point(12, 89)
        Me.chk7920APCAC.Name = "chk7920APCAC"
        Me.chk7920APCAC.Size = New System.Drawing.Size(133, 17)
        Me.chk7920APCAC.TabIndex = 4
        Me.chk7920APCAC.Text = "7920 AP CAC Enabled"
        Me.chk7920APCAC.UseVisualStyleBackColor = True
        '
        'chkWMMEnabled
        '
        Me.chkWMMEnabled.AutoSize = True
        Me.chkWMMEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWMMEnabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkWMM", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWMMEnabled.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkFindSSIDVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkWMMEnabled.Location = New System.Drawing.Point(12, 66)
        Me.chkWMMEnabled.Name = "chkWMMEnabled"
        Me.chkWMMEnabled.Size = New System.Drawing.Size(141, 17)
        Me.chkWMMEnabled.TabIndex = 3
        Me.chkWMMEnabled.Text = "WMM Enabled/Optional"
        Me.chkWMMEnabled.UseVisualStyleBackColor = True
        '
        'chkDHCPReq
        '
        Me.chkDHCPReq.AutoSize = True
        Me.chkDHCPReq.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDHCPReq.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkDHCPReq", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkDHCPReq.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkFindSSIDVoice", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkDHCPReq.Location = New System.Drawing.Point(12, 43)
        Me.chkDHCPReq.Name = "chkDHCPReq"
        Me.chkDHCPReq.Size = New System.Drawing.Size(126, 17)
        Me.chkDHCPReq.TabIndex = 2
        Me.chkDHCPReq.Text = "DHCP REQ Disabled"
        Me.chkDHCPReq.UseVisualStyleBackColor = True
        '
        'tabVocera
        '
        Me.tabVocera.Controls.Add(Me.GroupBox25)
        Me.tabVocera.Controls.Add(Me.GroupBox20)
        Me.tabVocera.Location = New System.Drawing.Point(4, 22)
        Me.tabVocera.Name = "tabVocera"
        Me.tabVocera.Size = New System.Drawing.Size(482, 359)
        Me.tabVocera.TabIndex = 5
        Me.tabVocera.Text = "Vocera"
        Me.tabVocera.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox25.Controls.Add(Me.CheckBox8)
        Me.GroupBox25.Controls.Add(Me.chkVoceraAPGroups)
        Me.GroupBox25.Controls.Add(Me.chkVoceraARPUnicast)
        Me.GroupBox25.Controls.Add(Me.chkVoceraLB)
        Me.GroupBox25.Controls.Add(Me.chkVoceraMulticast)
        Me.GroupBox25.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(216, 134)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "General Checks"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkVoceraMinClientSNR", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown3.Location = New System.Drawing.Point(172, 107)
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(38, 20)
        Me.NumericUpDown3.TabIndex = 15
        Me.NumericUpDown3.UseWaitCursor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoceraMinClientSNR", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox8.Location = New System.Drawing.Point(6, 110)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(160, 17)
        Me.CheckBox8.TabIndex = 14
        Me.CheckBox8.Text = "Clients < 25 SNR Relative %"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'chkVoceraAPGroups
        '
        Me.chkVoceraAPGroups.AutoSize = True
        Me.chkVoceraAPGroups.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoceraAPGroups.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoceraAPGroups", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoceraAPGroups.Location = New System.Drawing.Point(6, 88)
        Me.chkVoceraAPGroups.Name = "chkVoceraAPGroups"
        Me.chkVoceraAPGroups.Size = New System.Drawing.Size(126, 17)
        Me.chkVoceraAPGroups.TabIndex = 12
        Me.chkVoceraAPGroups.Text = "AP Groups not in use"
        Me.chkVoceraAPGroups.UseVisualStyleBackColor = True
        '
        'chkVoceraARPUnicast
        '
        Me.chkVoceraARPUnicast.AutoSize = True
        Me.chkVoceraARPUnicast.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoceraARPUnicast.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoceraARPUnicast", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoceraARPUnicast.Location = New System.Drawing.Point(6, 66)
        Me.chkVoceraARPUnicast.Name = "chkVoceraARPUnicast"
        Me.chkVoceraARPUnicast.Size = New System.Drawing.Size(131, 17)
        Me.chkVoceraARPUnicast.TabIndex = 11
        Me.chkVoceraARPUnicast.Text = "ARP Unicast Disabled"
        Me.chkVoceraARPUnicast.UseVisualStyleBackColor = True
        '
        'chkVoceraLB
        '
        Me.chkVoceraLB.AutoSize = True
        Me.chkVoceraLB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoceraLB.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoceraLB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoceraLB.Location = New System.Drawing.Point(6, 42)
        Me.chkVoceraLB.Name = "chkVoceraLB"
        Me.chkVoceraLB.Size = New System.Drawing.Size(193, 17)
        Me.chkVoceraLB.TabIndex = 10
        Me.chkVoceraLB.Text = "Agressive Load Balancing Disabled"
        Me.chkVoceraLB.UseVisualStyleBackColor = True
        '
        'chkVoceraMulticast
        '
        Me.chkVoceraMulticast.AutoSize = True
        Me.chkVoceraMulticast.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoceraMulticast.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chekVoceraMulticastEnabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoceraMulticast.Location = New System.Drawing.Point(6, 19)
        Me.chkVoceraMulticast.Name = "chkVoceraMulticast"
        Me.chkVoceraMulticast.Size = New System.Drawing.Size(199, 17)
        Me.chkVoceraMulticast.TabIndex = 9
        Me.chkVoceraMulticast.Text = "Controller Multicast mode is Multicast"
        Me.chkVoceraMulticast.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.CheckBox10)
        Me.GroupBox20.Controls.Add(Me.chkVocera80211bDTPCDisabled)
        Me.GroupBox20.Controls.Add(Me.chkVoceraShortPreamble)
        Me.GroupBox20.Controls.Add(Me.chkVocera80211b11mbps)
        Me.GroupBox20.Controls.Add(Me.chkVocera80211gDisabled)
        Me.GroupBox20.Controls.Add(Me.chkVoceraDTMI)
        Me.GroupBox20.Controls.Add(Me.chkVoceraAPTXLimit)
        Me.GroupBox20.Location = New System.Drawing.Point(225, 3)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(254, 178)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "802.11b Checks"
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVocera11bTPCThreshold", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox10.Location = New System.Drawing.Point(5, 157)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(173, 17)
        Me.CheckBox10.TabIndex = 16
        Me.CheckBox10.Text = "Check 802.11b TPC Threshold"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'chkVocera80211bDTPCDisabled
        '
        Me.chkVocera80211bDTPCDisabled.AutoSize = True
        Me.chkVocera80211bDTPCDisabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVocera80211bDTPCDisabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVocera80211bDTPC", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVocera80211bDTPCDisabled.Location = New System.Drawing.Point(6, 134)
        Me.chkVocera80211bDTPCDisabled.Name = "chkVocera80211bDTPCDisabled"
        Me.chkVocera80211bDTPCDisabled.Size = New System.Drawing.Size(151, 17)
        Me.chkVocera80211bDTPCDisabled.TabIndex = 6
        Me.chkVocera80211bDTPCDisabled.Text = "802.11b DTPC is Disabled"
        Me.chkVocera80211bDTPCDisabled.UseVisualStyleBackColor = True
        '
        'chkVoceraShortPreamble
        '
        Me.chkVoceraShortPreamble.AutoSize = True
        Me.chkVoceraShortPreamble.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoceraShortPreamble.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoceraShortPreamble", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoceraShortPreamble.Location = New System.Drawing.Point(5, 111)
        Me.chkVoceraShortPreamble.Name = "chkVoceraShortPreamble"
        Me.chkVoceraShortPreamble.Size = New System.Drawing.Size(152, 17)
        Me.chkVoceraShortPreamble.TabIndex = 5
        Me.chkVoceraShortPreamble.Text = "Short Preamble is Disabled"
        Me.chkVoceraShortPreamble.UseVisualStyleBackColor = True
        '
        'chkVocera80211b11mbps
        '
        Me.chkVocera80211b11mbps.AutoSize = True
        Me.chkVocera80211b11mbps.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVocera80211b11mbps.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVocera11mbps", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVocera80211b11mbps.Location = New System.Drawing.Point(6, 88)
        Me.chkVocera80211b11mbps.Name = "chkVocera80211b11mbps"
        Me.chkVocera80211b11mbps.Size = New System.Drawing.Size(162, 17)
        Me.chkVocera80211b11mbps.TabIndex = 3
        Me.chkVocera80211b11mbps.Text = "802.11b 11 Mpbs Mandatory"
        Me.chkVocera80211b11mbps.UseVisualStyleBackColor = True
        '
        'chkVocera80211gDisabled
        '
        Me.chkVocera80211gDisabled.AutoSize = True
        Me.chkVocera80211gDisabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVocera80211gDisabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVocera80211gdisabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVocera80211gDisabled.Location = New System.Drawing.Point(6, 65)
        Me.chkVocera80211gDisabled.Name = "chkVocera80211gDisabled"
        Me.chkVocera80211gDisabled.Size = New System.Drawing.Size(149, 17)
        Me.chkVocera80211gDisabled.TabIndex = 2
        Me.chkVocera80211gDisabled.Text = "802.11g Support Disabled"
        Me.chkVocera80211gDisabled.UseVisualStyleBackColor = True
        '
        'chkVoceraDTMI
        '
        Me.chkVoceraDTMI.AutoSize = True
        Me.chkVoceraDTMI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoceraDTMI.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoceraDTMI", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoceraDTMI.Location = New System.Drawing.Point(6, 42)
        Me.chkVoceraDTMI.Name = "chkVoceraDTMI"
        Me.chkVoceraDTMI.Size = New System.Drawing.Size(72, 17)
        Me.chkVoceraDTMI.TabIndex = 1
        Me.chkVoceraDTMI.Text = "DTMI is 1"
        Me.chkVoceraDTMI.UseVisualStyleBackColor = True
        '
        'chkVoceraAPTXLimit
        '
        Me.chkVoceraAPTXLimit.AutoSize = True
        Me.chkVoceraAPTXLimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVoceraAPTXLimit.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkVoceraAPTXPowerlimit", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkVoceraAPTXLimit.Location = New System.Drawing.Point(6, 19)
        Me.chkVoceraAPTXLimit.Name = "chkVoceraAPTXLimit"
        Me.chkVoceraAPTXLimit.Size = New System.Drawing.Size(176, 17)
        Me.chkVoceraAPTXLimit.TabIndex = 0
        Me.chkVoceraAPTXLimit.Text = "Check AP TX power is <=28mw"
        Me.chkVoceraAPTXLimit.UseVisualStyleBackColor = True
        '
        'tabSpectralink
        '
        Me.tabSpectralink.Controls.Add(Me.GroupBox23)
        Me.tabSpectralink.Controls.Add(Me.GroupBox22)
        Me.tabSpectralink.Controls.Add(Me.GroupBox21)
        Me.tabSpectralink.Location = New System.Drawing.Point(4, 22)
        Me.tabSpectralink.Name = "tabSpectralink"
        Me.tabSpectralink.Size = New System.Drawing.Size(482, 359)
        Me.tabSpectralink.TabIndex = 6
        Me.tabSpectralink.Text = "Spectralink"
        Me.tabSpectralink.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.chkSpectralinkClientCACEnabled)
        Me.GroupBox23.Controls.Add(Me.chkSpectralinkWMMDisabled)
        Me.GroupBox23.Controls.Add(Me.chkSpectralinkPlatinumWLAN)
        Me.GroupBox23.Controls.Add(Me.chkSpectralinkBroadcastSSID)
        Me.GroupBox23.Location = New System.Drawing.Point(240, 3)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(239, 117)
        Me.GroupBox23.TabIndex = 2
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "WLAN Checks"
        '
        'chkSpectralinkClientCACEnabled
        '
        Me.chkSpectralinkClientCACEnabled.AutoSize = True
        Me.chkSpectralinkClientCACEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkClientCACEnabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkClientCACEnabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkClientCACEnabled.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkSpectralinkPlatinumWLAN", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkClientCACEnabled.Location = New System.Drawing.Point(6, 88)
        Me.chkSpectralinkClientCACEnabled.Name = "chkSpectralinkClientCACEnabled"
        Me.chkSpectralinkClientCACEnabled.Size = New System.Drawing.Size(152, 17)
        Me.chkSpectralinkClientCACEnabled.TabIndex = 10
        Me.chkSpectralinkClientCACEnabled.Text = "Client CAC Limit is Enabled"
        Me.chkSpectralinkClientCACEnabled.UseVisualStyleBackColor = True
        '
        'chkSpectralinkWMMDisabled
        '
        Me.chkSpectralinkWMMDisabled.AutoSize = True
        Me.chkSpectralinkWMMDisabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkWMMDisabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkWMMDisabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkWMMDisabled.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkSpectralinkPlatinumWLAN", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkWMMDisabled.Location = New System.Drawing.Point(6, 65)
        Me.chkSpectralinkWMMDisabled.Name = "chkSpectralinkWMMDisabled"
        Me.chkSpectralinkWMMDisabled.Size = New System.Drawing.Size(109, 17)
        Me.chkSpectralinkWMMDisabled.TabIndex = 9
        Me.chkSpectralinkWMMDisabled.Text = "WMM is Disabled"
        Me.chkSpectralinkWMMDisabled.UseVisualStyleBackColor = True
        '
        'chkSpectralinkPlatinumWLAN
        '
        Me.chkSpectralinkPlatinumWLAN.AutoSize = True
        Me.chkSpectralinkPlatinumWLAN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkPlatinumWLAN.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkPlatinumWLAN", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkPlatinumWLAN.Location = New System.Drawing.Point(6, 19)
        Me.chkSpectralinkPlatinumWLAN.Name = "chkSpectralinkPlatinumWLAN"
        Me.chkSpectralinkPlatinumWLAN.Size = New System.Drawing.Size(174, 17)
        Me.chkSpectralinkPlatinumWLAN.TabIndex = 8
        Me.chkSpectralinkPlatinumWLAN.Text = "Seach for platinum level WLAN"
        Me.chkSpectralinkPlatinumWLAN.UseVisualStyleBackColor = True
        '
        'chkSpectralinkBroadcastSSID
        '
        Me.chkSpectralinkBroadcastSSID.AutoSize = True
        Me.chkSpectralinkBroadcastSSID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkBroadcastSSID.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkBroadcastSSID", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkBroadcastSSID.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "checkSpectralinkPlatinumWLAN", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkBroadcastSSID.Location = New System.Drawing.Point(6, 42)
        Me.chkSpectralinkBroadcastSSID.Name = "chkSpectralinkBroadcastSSID"
        Me.chkSpectralinkBroadcastSSID.Size = New System.Drawing.Size(153, 17)
        Me.chkSpectralinkBroadcastSSID.TabIndex = 7
        Me.chkSpectralinkBroadcastSSID.Text = "Broadcast SSID is enabled"
        Me.chkSpectralinkBroadcastSSID.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.CheckBox9)
        Me.GroupBox22.Controls.Add(Me.chkSpectralink80211b11mbpsMandatory)
        Me.GroupBox22.Controls.Add(Me.chkSpectralinkDTPCDisabled)
        Me.GroupBox22.Controls.Add(Me.chkSpectralink80211bDTMI)
        Me.GroupBox22.Controls.Add(Me.chkSpectralinkShortPreamble)
        Me.GroupBox22.Location = New System.Drawing.Point(3, 126)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(231, 141)
        Me.GroupBox22.TabIndex = 1
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "802.11b/g Checks"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkEDCA", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox9.Location = New System.Drawing.Point(6, 114)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox9.TabIndex = 6
        Me.CheckBox9.Text = "802.11b EDCA is spectralink"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'chkSpectralink80211b11mbpsMandatory
        '
        Me.chkSpectralink80211b11mbpsMandatory.AutoSize = True
        Me.chkSpectralink80211b11mbpsMandatory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralink80211b11mbpsMandatory.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralink80211b11mpbs", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralink80211b11mbpsMandatory.Location = New System.Drawing.Point(6, 45)
        Me.chkSpectralink80211b11mbpsMandatory.Name = "chkSpectralink80211b11mbpsMandatory"
        Me.chkSpectralink80211b11mbpsMandatory.Size = New System.Drawing.Size(171, 17)
        Me.chkSpectralink80211b11mbpsMandatory.TabIndex = 3
        Me.chkSpectralink80211b11mbpsMandatory.Text = "802.11b 11 mbps is Mandatory"
        Me.chkSpectralink80211b11mbpsMandatory.UseVisualStyleBackColor = True
        '
        'chkSpectralinkDTPCDisabled
        '
        Me.chkSpectralinkDTPCDisabled.AutoSize = True
        Me.chkSpectralinkDTPCDisabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkDTPCDisabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkDTPCDisabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkDTPCDisabled.Location = New System.Drawing.Point(6, 91)
        Me.chkSpectralinkDTPCDisabled.Name = "chkSpectralinkDTPCDisabled"
        Me.chkSpectralinkDTPCDisabled.Size = New System.Drawing.Size(151, 17)
        Me.chkSpectralinkDTPCDisabled.TabIndex = 5
        Me.chkSpectralinkDTPCDisabled.Text = "802.11b DTPC is Disabled"
        Me.chkSpectralinkDTPCDisabled.UseVisualStyleBackColor = True
        '
        'chkSpectralink80211bDTMI
        '
        Me.chkSpectralink80211bDTMI.AutoSize = True
        Me.chkSpectralink80211bDTMI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralink80211bDTMI.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralink80211bDTMI", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralink80211bDTMI.Location = New System.Drawing.Point(6, 22)
        Me.chkSpectralink80211bDTMI.Name = "chkSpectralink80211bDTMI"
        Me.chkSpectralink80211bDTMI.Size = New System.Drawing.Size(146, 17)
        Me.chkSpectralink80211bDTMI.TabIndex = 2
        Me.chkSpectralink80211bDTMI.Text = "802.11b DTIM period is 2"
        Me.chkSpectralink80211bDTMI.UseVisualStyleBackColor = True
        '
        'chkSpectralinkShortPreamble
        '
        Me.chkSpectralinkShortPreamble.AutoSize = True
        Me.chkSpectralinkShortPreamble.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkShortPreamble.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkShortPreamble", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkShortPreamble.Location = New System.Drawing.Point(6, 68)
        Me.chkSpectralinkShortPreamble.Name = "chkSpectralinkShortPreamble"
        Me.chkSpectralinkShortPreamble.Size = New System.Drawing.Size(142, 17)
        Me.chkSpectralinkShortPreamble.TabIndex = 4
        Me.chkSpectralinkShortPreamble.Text = "Short Preamble Disabled"
        Me.chkSpectralinkShortPreamble.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.chkSpectralinkMulticastAddress)
        Me.GroupBox21.Controls.Add(Me.chkMulticastMode)
        Me.GroupBox21.Controls.Add(Me.chkSpectralinkALBDisabled)
        Me.GroupBox21.Controls.Add(Me.chkSpectralinkARPUnicastDisabled)
        Me.GroupBox21.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(229, 117)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "General Checks"
        '
        'chkSpectralinkMulticastAddress
        '
        Me.chkSpectralinkMulticastAddress.AutoSize = True
        Me.chkSpectralinkMulticastAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkMulticastAddress.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkMulticastAddress", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkMulticastAddress.Location = New System.Drawing.Point(4, 42)
        Me.chkSpectralinkMulticastAddress.Name = "chkSpectralinkMulticastAddress"
        Me.chkSpectralinkMulticastAddress.Size = New System.Drawing.Size(196, 17)
        Me.chkSpectralinkMulticastAddress.TabIndex = 9
        Me.chkSpectralinkMulticastAddress.Text = "Multicast address is not 224.0.1.116"
        Me.chkSpectralinkMulticastAddress.UseVisualStyleBackColor = True
        '
        'chkMulticastMode
        '
        Me.chkMulticastMode.AutoSize = True
        Me.chkMulticastMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMulticastMode.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkMulticastMode", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkMulticastMode.Location = New System.Drawing.Point(6, 19)
        Me.chkMulticastMode.Name = "chkMulticastMode"
        Me.chkMulticastMode.Size = New System.Drawing.Size(199, 17)
        Me.chkMulticastMode.TabIndex = 8
        Me.chkMulticastMode.Text = "Controller Multicast mode is Multicast"
        Me.chkMulticastMode.UseVisualStyleBackColor = True
        '
        'chkSpectralinkALBDisabled
        '
        Me.chkSpectralinkALBDisabled.AutoSize = True
        Me.chkSpectralinkALBDisabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkALBDisabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkALBDisabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkALBDisabled.Location = New System.Drawing.Point(6, 88)
        Me.chkSpectralinkALBDisabled.Name = "chkSpectralinkALBDisabled"
        Me.chkSpectralinkALBDisabled.Size = New System.Drawing.Size(204, 17)
        Me.chkSpectralinkALBDisabled.TabIndex = 7
        Me.chkSpectralinkALBDisabled.Text = "Aggresive Load Balancing is Disabled"
        Me.chkSpectralinkALBDisabled.UseVisualStyleBackColor = True
        '
        'chkSpectralinkARPUnicastDisabled
        '
        Me.chkSpectralinkARPUnicastDisabled.AutoSize = True
        Me.chkSpectralinkARPUnicastDisabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpectralinkARPUnicastDisabled.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "checkSpectralinkARPUnicast", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSpectralinkARPUnicastDisabled.Location = New System.Drawing.Point(6, 65)
        Me.chkSpectralinkARPUnicastDisabled.Name = "chkSpectralinkARPUnicastDisabled"
        Me.chkSpectralinkARPUnicastDisabled.Size = New System.Drawing.Size(141, 17)
        Me.chkSpectralinkARPUnicastDisabled.TabIndex = 6
        Me.chkSpectralinkARPUnicastDisabled.Text = "ARP Unicast is Disabled"
        Me.chkSpectralinkARPUnicastDisabled.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(340, 393)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 26)
        Me.btOK.TabIndex = 1
        Me.btOK.Text = "&OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(421, 393)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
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
        'AuditSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 422)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.tabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AuditSettings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Audit Settings"
        Me.tabControl1.ResumeLayout(False)
        Me.tabVoice.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.num80211aReservedRoaming, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num80211aMaxRFBandw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.num80211bReservedRoaming, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num80211bMaxRFBandw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.tabVoiceII.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.numPowerThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCoverageClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCoverageThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVocera.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.tabSpectralink.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabVoice As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents chk80211bShortPreamble As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211bBeacon As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211bDTMI As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents chk80211aBeacon As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211aDTMI As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents chk80211bLoadACM As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211bACM As System.Windows.Forms.CheckBox
    Friend WithEvents num80211bReservedRoaming As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents num80211bMaxRFBandw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tabVoiceII As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLB As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMFPClient As System.Windows.Forms.CheckBox
    Friend WithEvents chk7920ClientCAC As System.Windows.Forms.CheckBox
    Friend WithEvents chk7920APCAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkWMMEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkDHCPReq As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents num80211aReservedRoaming As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents num80211aMaxRFBandw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chk80211aLoadACM As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211aACM As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211b5DataRate As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211bLowDataRates As System.Windows.Forms.CheckBox
    Friend WithEvents chkARPUnicast As System.Windows.Forms.CheckBox
    Friend WithEvents chkFindSSIDVoice As System.Windows.Forms.CheckBox
    Friend WithEvents chk7920GMandatorySpeeds As System.Windows.Forms.CheckBox
    Friend WithEvents chkWiredProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents chk80211aLowDataRates As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCoverageClients As System.Windows.Forms.CheckBox
    Friend WithEvents chkCoverageThreshold As System.Windows.Forms.CheckBox
    Friend WithEvents numCoverageThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numCoverageClients As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkChannelAssignament As System.Windows.Forms.CheckBox
    Friend WithEvents chkPowerAssignament As System.Windows.Forms.CheckBox
    Friend WithEvents chkPowerThreshold As System.Windows.Forms.CheckBox
    Friend WithEvents numPowerThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabVocera As System.Windows.Forms.TabPage
    Friend WithEvents tabSpectralink As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVocera80211b11mbps As System.Windows.Forms.CheckBox
    Friend WithEvents chkVocera80211gDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoceraDTMI As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoceraAPTXLimit As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoceraShortPreamble As System.Windows.Forms.CheckBox
    Friend WithEvents chkVocera80211bDTPCDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSpectralink80211b11mbpsMandatory As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralink80211bDTMI As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSpectralinkPlatinumWLAN As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralinkBroadcastSSID As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSpectralinkDTPCDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralinkShortPreamble As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralinkARPUnicastDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralinkClientCACEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralinkWMMDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralinkALBDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpectralinkMulticastAddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkMulticastMode As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVoceraARPUnicast As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoceraLB As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoceraMulticast As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoceraAPGroups As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceP2P As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceHoldoff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox29 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceDiversity As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceTSM11a As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceTSM11b As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceAironet As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceHighRates11a As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox31 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceMAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceDCA As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoice11a As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLowSNR As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
End Class
