<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rfgroupsform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rfgroupsform))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grdRFGBG = New System.Windows.Forms.DataGridView()
        Me.colRFGNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFGAPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRFGRadioMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuRFGroupBG = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDefaultViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grdRFGA = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuRFGroupA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnGraph = New System.Windows.Forms.Button()
        Me.btnRecalculate = New System.Windows.Forms.Button()
        Me.numNewRFGroupthreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grdRFGBG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuRFGroupBG.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdRFGA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuRFGroupA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numNewRFGroupthreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(716, 471)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grdRFGBG)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(708, 442)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "2.4 GHz"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grdRFGBG
        '
        Me.grdRFGBG.AllowUserToAddRows = False
        Me.grdRFGBG.AllowUserToDeleteRows = False
        Me.grdRFGBG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdRFGBG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRFGBG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRFGNum, Me.colRFGAPName, Me.colRFGRadioMac})
        Me.grdRFGBG.ContextMenuStrip = Me.mnuRFGroupBG
        Me.grdRFGBG.Location = New System.Drawing.Point(4, 4)
        Me.grdRFGBG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grdRFGBG.Name = "grdRFGBG"
        Me.grdRFGBG.ReadOnly = True
        Me.grdRFGBG.RowHeadersVisible = False
        Me.grdRFGBG.ShowEditingIcon = False
        Me.grdRFGBG.Size = New System.Drawing.Size(697, 432)
        Me.grdRFGBG.TabIndex = 1
        '
        'colRFGNum
        '
        Me.colRFGNum.HeaderText = "Group Num"
        Me.colRFGNum.Name = "colRFGNum"
        Me.colRFGNum.ReadOnly = True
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
        'mnuRFGroupBG
        '
        Me.mnuRFGroupBG.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuRFGroupBG.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColumnToolStripMenuItem, Me.ShowDefaultViewToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.mnuRFGroupBG.Name = "mnuAPgrid"
        Me.mnuRFGroupBG.Size = New System.Drawing.Size(263, 82)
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
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(708, 442)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "5 GHz"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grdRFGA
        '
        Me.grdRFGA.AllowUserToAddRows = False
        Me.grdRFGA.AllowUserToDeleteRows = False
        Me.grdRFGA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdRFGA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRFGA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.grdRFGA.ContextMenuStrip = Me.mnuRFGroupA
        Me.grdRFGA.Location = New System.Drawing.Point(4, 6)
        Me.grdRFGA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grdRFGA.Name = "grdRFGA"
        Me.grdRFGA.ReadOnly = True
        Me.grdRFGA.RowHeadersVisible = False
        Me.grdRFGA.ShowEditingIcon = False
        Me.grdRFGA.Size = New System.Drawing.Size(697, 430)
        Me.grdRFGA.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Group Num"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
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
        'mnuRFGroupA
        '
        Me.mnuRFGroupA.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuRFGroupA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.ToolStripMenuItem3})
        Me.mnuRFGroupA.Name = "mnuAPgrid"
        Me.mnuRFGroupA.Size = New System.Drawing.Size(263, 82)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnGraph)
        Me.GroupBox1.Controls.Add(Me.btnRecalculate)
        Me.GroupBox1.Controls.Add(Me.numNewRFGroupthreshold)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.Location = New System.Drawing.Point(724, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(172, 471)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "RF Group Parameters"
        '
        'btnGraph
        '
        Me.btnGraph.Enabled = False
        Me.btnGraph.Location = New System.Drawing.Point(13, 212)
        Me.btnGraph.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(144, 47)
        Me.btnGraph.TabIndex = 3
        Me.btnGraph.Text = "Show Graphs"
        Me.btnGraph.UseVisualStyleBackColor = True
        '
        'btnRecalculate
        '
        Me.btnRecalculate.Enabled = False
        Me.btnRecalculate.Location = New System.Drawing.Point(12, 149)
        Me.btnRecalculate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRecalculate.Name = "btnRecalculate"
        Me.btnRecalculate.Size = New System.Drawing.Size(144, 47)
        Me.btnRecalculate.TabIndex = 2
        Me.btnRecalculate.Text = "Recalculate"
        Me.btnRecalculate.UseVisualStyleBackColor = True
        '
        'numNewRFGroupthreshold
        '
        Me.numNewRFGroupthreshold.Location = New System.Drawing.Point(12, 49)
        Me.numNewRFGroupthreshold.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numNewRFGroupthreshold.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numNewRFGroupthreshold.Minimum = New Decimal(New Integer() {99, 0, 0, -2147483648})
        Me.numNewRFGroupthreshold.Name = "numNewRFGroupthreshold"
        Me.numNewRFGroupthreshold.Size = New System.Drawing.Size(64, 22)
        Me.numNewRFGroupthreshold.TabIndex = 2
        Me.numNewRFGroupthreshold.Value = New Decimal(New Integer() {80, 0, 0, -2147483648})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 26)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "RF Groups Threshold"
        '
        'rfgroupsform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 471)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "rfgroupsform"
        Me.Text = "RF Groups"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.grdRFGBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuRFGroupBG.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdRFGA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuRFGroupA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numNewRFGroupthreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRecalculate As System.Windows.Forms.Button
    Friend WithEvents numNewRFGroupthreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents grdRFGBG As System.Windows.Forms.DataGridView
    Friend WithEvents colRFGNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFGAPName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFGRadioMac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdRFGA As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGraph As System.Windows.Forms.Button
    Friend WithEvents mnuRFGroupBG As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDefaultViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRFGroupA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
End Class
