<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSettings))
        Me.btOK = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.tabApplication = New System.Windows.Forms.TabPage()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.cmdCheckTypes = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkAskForAuditTypes = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.chkToolTips = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.lblDelimiter = New System.Windows.Forms.Label()
        Me.cmdExpDelimiter = New System.Windows.Forms.ComboBox()
        Me.chkCSVController = New System.Windows.Forms.CheckBox()
        Me.chkCSVRFGroups = New System.Windows.Forms.CheckBox()
        Me.chkCSVWarnings = New System.Windows.Forms.CheckBox()
        Me.chkCSVAPSeeme = New System.Windows.Forms.CheckBox()
        Me.chkCSVNearby = New System.Windows.Forms.CheckBox()
        Me.chkCSVAPList = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnWorkingDirectory = New System.Windows.Forms.Button()
        Me.txtWorkingDirectory = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cmbAPIdentity = New System.Windows.Forms.ComboBox()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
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
        Me.tabApplication.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(456, 458)
        Me.btOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(100, 32)
        Me.btOK.TabIndex = 1
        Me.btOK.Text = "&OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(564, 458)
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
        'tabApplication
        '
        Me.tabApplication.Controls.Add(Me.GroupBox24)
        Me.tabApplication.Controls.Add(Me.GroupBox11)
        Me.tabApplication.Controls.Add(Me.GroupBox8)
        Me.tabApplication.Controls.Add(Me.GroupBox9)
        Me.tabApplication.Controls.Add(Me.GroupBox7)
        Me.tabApplication.Location = New System.Drawing.Point(4, 25)
        Me.tabApplication.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabApplication.Name = "tabApplication"
        Me.tabApplication.Size = New System.Drawing.Size(645, 419)
        Me.tabApplication.TabIndex = 2
        Me.tabApplication.Text = "Application"
        Me.tabApplication.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.cmdCheckTypes)
        Me.GroupBox24.Controls.Add(Me.Label11)
        Me.GroupBox24.Controls.Add(Me.chkAskForAuditTypes)
        Me.GroupBox24.Location = New System.Drawing.Point(323, 76)
        Me.GroupBox24.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox24.Size = New System.Drawing.Size(316, 113)
        Me.GroupBox24.TabIndex = 7
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "General"
        '
        'cmdCheckTypes
        '
        Me.cmdCheckTypes.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ApplicationChecks", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmdCheckTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdCheckTypes.FormattingEnabled = True
        Me.cmdCheckTypes.Items.AddRange(New Object() {"Voice (792x)", "Vocera", "Spectralink", "None"})
        Me.cmdCheckTypes.Location = New System.Drawing.Point(8, 79)
        Me.cmdCheckTypes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCheckTypes.Name = "cmdCheckTypes"
        Me.cmdCheckTypes.Size = New System.Drawing.Size(260, 24)
        Me.cmdCheckTypes.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 59)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 17)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Default Check Type:"
        '
        'chkAskForAuditTypes
        '
        Me.chkAskForAuditTypes.AutoSize = True
        Me.chkAskForAuditTypes.Checked = My.MySettings.Default.AskForAuditTypes
        Me.chkAskForAuditTypes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAskForAuditTypes.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "AskForAuditTypes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAskForAuditTypes.Location = New System.Drawing.Point(8, 23)
        Me.chkAskForAuditTypes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAskForAuditTypes.Name = "chkAskForAuditTypes"
        Me.chkAskForAuditTypes.Size = New System.Drawing.Size(237, 21)
        Me.chkAskForAuditTypes.TabIndex = 0
        Me.chkAskForAuditTypes.Text = "Ask For Application Check Types"
        Me.chkAskForAuditTypes.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkToolTips)
        Me.GroupBox11.Location = New System.Drawing.Point(323, 197)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox11.Size = New System.Drawing.Size(316, 60)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Tips"
        '
        'chkToolTips
        '
        Me.chkToolTips.AutoSize = True
        Me.chkToolTips.Checked = My.MySettings.Default.ToolTips
        Me.chkToolTips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkToolTips.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ToolTips", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkToolTips.Location = New System.Drawing.Point(8, 23)
        Me.chkToolTips.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkToolTips.Name = "chkToolTips"
        Me.chkToolTips.Size = New System.Drawing.Size(122, 21)
        Me.chkToolTips.TabIndex = 0
        Me.chkToolTips.Text = "Show Tool tips"
        Me.chkToolTips.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox5)
        Me.GroupBox8.Controls.Add(Me.lblDelimiter)
        Me.GroupBox8.Controls.Add(Me.cmdExpDelimiter)
        Me.GroupBox8.Controls.Add(Me.chkCSVController)
        Me.GroupBox8.Controls.Add(Me.chkCSVRFGroups)
        Me.GroupBox8.Controls.Add(Me.chkCSVWarnings)
        Me.GroupBox8.Controls.Add(Me.chkCSVAPSeeme)
        Me.GroupBox8.Controls.Add(Me.chkCSVNearby)
        Me.GroupBox8.Controls.Add(Me.chkCSVAPList)
        Me.GroupBox8.Location = New System.Drawing.Point(4, 145)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Size = New System.Drawing.Size(311, 244)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Export to CSV"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = My.MySettings.Default.exportRFSummary
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "exportRFSummary", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox5.Location = New System.Drawing.Point(8, 191)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(111, 21)
        Me.CheckBox5.TabIndex = 7
        Me.CheckBox5.Text = "RF Summary"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'lblDelimiter
        '
        Me.lblDelimiter.AutoSize = True
        Me.lblDelimiter.Location = New System.Drawing.Point(5, 215)
        Me.lblDelimiter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDelimiter.Name = "lblDelimiter"
        Me.lblDelimiter.Size = New System.Drawing.Size(111, 17)
        Me.lblDelimiter.TabIndex = 4
        Me.lblDelimiter.Text = "Export Delimiter:"
        '
        'cmdExpDelimiter
        '
        Me.cmdExpDelimiter.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ExpDelimiter", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmdExpDelimiter.FormattingEnabled = True
        Me.cmdExpDelimiter.Items.AddRange(New Object() {"Commas ,", "Commas and Double Quotes "",""", "Pipe |"})
        Me.cmdExpDelimiter.Location = New System.Drawing.Point(124, 210)
        Me.cmdExpDelimiter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExpDelimiter.Name = "cmdExpDelimiter"
        Me.cmdExpDelimiter.Size = New System.Drawing.Size(177, 24)
        Me.cmdExpDelimiter.TabIndex = 6
        Me.cmdExpDelimiter.Text = My.MySettings.Default.ExpDelimiter
        '
        'chkCSVController
        '
        Me.chkCSVController.AutoSize = True
        Me.chkCSVController.Checked = True
        Me.chkCSVController.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSVController.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ExportControllerInfo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCSVController.Location = New System.Drawing.Point(9, 165)
        Me.chkCSVController.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCSVController.Name = "chkCSVController"
        Me.chkCSVController.Size = New System.Drawing.Size(165, 21)
        Me.chkCSVController.TabIndex = 5
        Me.chkCSVController.Text = "Controller Information"
        Me.chkCSVController.UseVisualStyleBackColor = True
        '
        'chkCSVRFGroups
        '
        Me.chkCSVRFGroups.AutoSize = True
        Me.chkCSVRFGroups.Checked = My.MySettings.Default.ExportRFGroups
        Me.chkCSVRFGroups.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSVRFGroups.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ExportRFGroups", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCSVRFGroups.Location = New System.Drawing.Point(9, 137)
        Me.chkCSVRFGroups.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCSVRFGroups.Name = "chkCSVRFGroups"
        Me.chkCSVRFGroups.Size = New System.Drawing.Size(99, 21)
        Me.chkCSVRFGroups.TabIndex = 4
        Me.chkCSVRFGroups.Text = "RF Groups"
        Me.chkCSVRFGroups.UseVisualStyleBackColor = True
        '
        'chkCSVWarnings
        '
        Me.chkCSVWarnings.AutoSize = True
        Me.chkCSVWarnings.Checked = My.MySettings.Default.ExportWarnings
        Me.chkCSVWarnings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSVWarnings.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ExportWarnings", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCSVWarnings.Location = New System.Drawing.Point(9, 108)
        Me.chkCSVWarnings.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCSVWarnings.Name = "chkCSVWarnings"
        Me.chkCSVWarnings.Size = New System.Drawing.Size(90, 21)
        Me.chkCSVWarnings.TabIndex = 3
        Me.chkCSVWarnings.Text = "Warnings"
        Me.chkCSVWarnings.UseVisualStyleBackColor = True
        '
        'chkCSVAPSeeme
        '
        Me.chkCSVAPSeeme.AutoSize = True
        Me.chkCSVAPSeeme.Checked = My.MySettings.Default.ExportSeeme
        Me.chkCSVAPSeeme.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSVAPSeeme.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ExportSeeme", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCSVAPSeeme.Location = New System.Drawing.Point(8, 80)
        Me.chkCSVAPSeeme.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCSVAPSeeme.Name = "chkCSVAPSeeme"
        Me.chkCSVAPSeeme.Size = New System.Drawing.Size(123, 21)
        Me.chkCSVAPSeeme.TabIndex = 2
        Me.chkCSVAPSeeme.Text = "AP Seeme Info"
        Me.chkCSVAPSeeme.UseVisualStyleBackColor = True
        '
        'chkCSVNearby
        '
        Me.chkCSVNearby.AutoSize = True
        Me.chkCSVNearby.Checked = My.MySettings.Default.ExportNearby
        Me.chkCSVNearby.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSVNearby.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ExportNearby", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCSVNearby.Location = New System.Drawing.Point(8, 52)
        Me.chkCSVNearby.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCSVNearby.Name = "chkCSVNearby"
        Me.chkCSVNearby.Size = New System.Drawing.Size(125, 21)
        Me.chkCSVNearby.TabIndex = 1
        Me.chkCSVNearby.Text = "AP Nearby Info"
        Me.chkCSVNearby.UseVisualStyleBackColor = True
        '
        'chkCSVAPList
        '
        Me.chkCSVAPList.AutoSize = True
        Me.chkCSVAPList.Checked = My.MySettings.Default.exportAPList
        Me.chkCSVAPList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSVAPList.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "exportAPList", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCSVAPList.Location = New System.Drawing.Point(8, 23)
        Me.chkCSVAPList.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCSVAPList.Name = "chkCSVAPList"
        Me.chkCSVAPList.Size = New System.Drawing.Size(69, 21)
        Me.chkCSVAPList.TabIndex = 0
        Me.chkCSVAPList.Text = "AP list"
        Me.chkCSVAPList.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnWorkingDirectory)
        Me.GroupBox9.Controls.Add(Me.txtWorkingDirectory)
        Me.GroupBox9.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox9.Size = New System.Drawing.Size(635, 65)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Working Directory"
        '
        'btnWorkingDirectory
        '
        Me.btnWorkingDirectory.Location = New System.Drawing.Point(576, 22)
        Me.btnWorkingDirectory.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnWorkingDirectory.Name = "btnWorkingDirectory"
        Me.btnWorkingDirectory.Size = New System.Drawing.Size(51, 25)
        Me.btnWorkingDirectory.TabIndex = 1
        Me.btnWorkingDirectory.Text = "..."
        Me.btnWorkingDirectory.UseVisualStyleBackColor = True
        '
        'txtWorkingDirectory
        '
        Me.txtWorkingDirectory.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "SelectedPath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtWorkingDirectory.Location = New System.Drawing.Point(4, 23)
        Me.txtWorkingDirectory.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtWorkingDirectory.Name = "txtWorkingDirectory"
        Me.txtWorkingDirectory.Size = New System.Drawing.Size(563, 22)
        Me.txtWorkingDirectory.TabIndex = 0
        Me.txtWorkingDirectory.Text = My.MySettings.Default.SelectedPath
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmbAPIdentity)
        Me.GroupBox7.Location = New System.Drawing.Point(4, 76)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(311, 62)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "AP Identity in Tree"
        '
        'cmbAPIdentity
        '
        Me.cmbAPIdentity.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "APIdentity", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbAPIdentity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAPIdentity.FormattingEnabled = True
        Me.cmbAPIdentity.Items.AddRange(New Object() {"AP Name", "Ethernet MAC", "Radio MAC"})
        Me.cmbAPIdentity.Location = New System.Drawing.Point(4, 23)
        Me.cmbAPIdentity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbAPIdentity.Name = "cmbAPIdentity"
        Me.cmbAPIdentity.Size = New System.Drawing.Size(297, 24)
        Me.cmbAPIdentity.TabIndex = 1
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabApplication)
        Me.tabControl1.Location = New System.Drawing.Point(4, 2)
        Me.tabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(653, 448)
        Me.tabControl1.TabIndex = 0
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
        'ApplicationSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 505)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.tabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ApplicationSettings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Application Settings"
        Me.tabApplication.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.tabControl1.ResumeLayout(False)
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
    Friend WithEvents tabApplication As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCheckTypes As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkAskForAuditTypes As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents chkToolTips As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCSVController As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSVRFGroups As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSVWarnings As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSVAPSeeme As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSVNearby As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSVAPList As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnWorkingDirectory As System.Windows.Forms.Button
    Friend WithEvents txtWorkingDirectory As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAPIdentity As System.Windows.Forms.ComboBox
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents lblDelimiter As System.Windows.Forms.Label
    Friend WithEvents cmdExpDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
End Class
