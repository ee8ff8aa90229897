<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpcpredictor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tpcpredictor))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grdRFGBG = New System.Windows.Forms.DataGridView()
        Me.colRFGAPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFGRadioMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurrentTX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTXDBm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTX1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTXPower1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuCM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDefaultViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grdRFGA = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFIndexA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuCMA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numIterations = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numTXPC11a = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numTXPC11b = New System.Windows.Forms.NumericUpDown()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grdRFGBG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuCM.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdRFGA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuCMA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numIterations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTXPC11a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTXPC11b, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(650, 383)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grdRFGBG)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(642, 357)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "2.4 GHz"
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
        Me.grdRFGBG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRFGAPName, Me.colRFGRadioMac, Me.colCurrentTX, Me.colTXDBm, Me.colTX1, Me.colTXPower1})
        Me.grdRFGBG.ContextMenuStrip = Me.mnuCM
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRFGBG.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdRFGBG.Location = New System.Drawing.Point(3, 3)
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
        Me.grdRFGBG.Size = New System.Drawing.Size(633, 351)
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
        'colCurrentTX
        '
        Me.colCurrentTX.HeaderText = "Current TX Level"
        Me.colCurrentTX.Name = "colCurrentTX"
        Me.colCurrentTX.ReadOnly = True
        '
        'colTXDBm
        '
        Me.colTXDBm.HeaderText = "Current TX power"
        Me.colTXDBm.Name = "colTXDBm"
        Me.colTXDBm.ReadOnly = True
        '
        'colTX1
        '
        Me.colTX1.HeaderText = "Next TX Level"
        Me.colTX1.Name = "colTX1"
        Me.colTX1.ReadOnly = True
        '
        'colTXPower1
        '
        Me.colTXPower1.HeaderText = "Next TX Power"
        Me.colTXPower1.Name = "colTXPower1"
        Me.colTXPower1.ReadOnly = True
        '
        'mnuCM
        '
        Me.mnuCM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColumnToolStripMenuItem, Me.ShowDefaultViewToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.mnuCM.Name = "mnuAPgrid"
        Me.mnuCM.Size = New System.Drawing.Size(223, 76)
        '
        'HideColumnToolStripMenuItem
        '
        Me.HideColumnToolStripMenuItem.Name = "HideColumnToolStripMenuItem"
        Me.HideColumnToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.HideColumnToolStripMenuItem.Text = "&Hide Column"
        '
        'ShowDefaultViewToolStripMenuItem
        '
        Me.ShowDefaultViewToolStripMenuItem.Name = "ShowDefaultViewToolStripMenuItem"
        Me.ShowDefaultViewToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ShowDefaultViewToolStripMenuItem.Text = "&Show All Columns"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(219, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem9.Text = "&Copy Contents to Clipboard"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grdRFGA)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(642, 357)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "5 GHz"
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
        Me.grdRFGA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.colRFIndexA})
        Me.grdRFGA.ContextMenuStrip = Me.mnuCMA
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRFGA.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdRFGA.Location = New System.Drawing.Point(3, 5)
        Me.grdRFGA.Name = "grdRFGA"
        Me.grdRFGA.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRFGA.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdRFGA.RowHeadersVisible = False
        Me.grdRFGA.ShowEditingIcon = False
        Me.grdRFGA.Size = New System.Drawing.Size(476, 349)
        Me.grdRFGA.TabIndex = 2
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "AP Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Radio MAC"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'colRFIndexA
        '
        Me.colRFIndexA.HeaderText = "RF Index"
        Me.colRFIndexA.Name = "colRFIndexA"
        Me.colRFIndexA.ReadOnly = True
        '
        'mnuCMA
        '
        Me.mnuCMA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.ToolStripMenuItem3})
        Me.mnuCMA.Name = "mnuAPgrid"
        Me.mnuCMA.Size = New System.Drawing.Size(223, 76)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem1.Text = "&Hide Column"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem2.Text = "&Show All Columns"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(219, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem3.Text = "&Copy Contents to Clipboard"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.numIterations)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.numTXPC11a)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.numTXPC11b)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(656, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(183, 143)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parameters"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Iterations to Calculate:"
        '
        'numIterations
        '
        Me.numIterations.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.numIterations.Location = New System.Drawing.Point(134, 71)
        Me.numIterations.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numIterations.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numIterations.Name = "numIterations"
        Me.numIterations.Size = New System.Drawing.Size(43, 20)
        Me.numIterations.TabIndex = 15
        Me.numIterations.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "11a TX Power Threshold"
        '
        'numTXPC11a
        '
        Me.numTXPC11a.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.numTXPC11a.Location = New System.Drawing.Point(134, 45)
        Me.numTXPC11a.Maximum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.numTXPC11a.Minimum = New Decimal(New Integer() {85, 0, 0, -2147483648})
        Me.numTXPC11a.Name = "numTXPC11a"
        Me.numTXPC11a.Size = New System.Drawing.Size(43, 20)
        Me.numTXPC11a.TabIndex = 13
        Me.numTXPC11a.Value = New Decimal(New Integer() {70, 0, 0, -2147483648})
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "11b TX Power Threshold"
        '
        'numTXPC11b
        '
        Me.numTXPC11b.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.numTXPC11b.Location = New System.Drawing.Point(134, 19)
        Me.numTXPC11b.Maximum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.numTXPC11b.Minimum = New Decimal(New Integer() {85, 0, 0, -2147483648})
        Me.numTXPC11b.Name = "numTXPC11b"
        Me.numTXPC11b.Size = New System.Drawing.Size(43, 20)
        Me.numTXPC11b.TabIndex = 11
        Me.numTXPC11b.Value = New Decimal(New Integer() {70, 0, 0, -2147483648})
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.Location = New System.Drawing.Point(42, 97)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 38)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "&Recalculate"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(656, 161)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(183, 165)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Legend"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(11, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 39)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Note: prediction done without clients, so final view may not match"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightGray
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(11, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Manual Power"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(11, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "No Change"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Aquamarine
        Me.Label4.Location = New System.Drawing.Point(11, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Power Change on this iteration"
        '
        'tpcpredictor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 383)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "tpcpredictor"
        Me.Text = "TPC Prediction"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.grdRFGBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuCM.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdRFGA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuCMA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numIterations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTXPC11a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTXPC11b, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grdRFGBG As System.Windows.Forms.DataGridView
    Friend WithEvents grdRFGA As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFIndexA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuCM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDefaultViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCMA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colRFGAPName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFGRadioMac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurrentTX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTXDBm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTX1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTXPower1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numTXPC11a As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numTXPC11b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numIterations As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
