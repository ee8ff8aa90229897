<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class profiles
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numClientThreshold = New System.Windows.Forms.NumericUpDown()
        Me.btnRecalculate = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.numCoverageClient = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.numCoverageExceptionLevel = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numCoverage = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.numLoad = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numInterference = New System.Windows.Forms.NumericUpDown()
        Me.numNoise = New System.Windows.Forms.NumericUpDown()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gridProfiles24 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNoiseA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNoiseP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInterfA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInterfP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLoadA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLoadP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCoverageA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCoverageP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gridProfiles5 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numClientThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCoverageClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCoverageExceptionLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCoverage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numInterference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.gridProfiles24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.gridProfiles5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNote)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.numClientThreshold)
        Me.GroupBox2.Controls.Add(Me.btnRecalculate)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.numCoverageClient)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.numCoverageExceptionLevel)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.numCoverage)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.numLoad)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.numInterference)
        Me.GroupBox2.Controls.Add(Me.numNoise)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(834, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 480)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Prediction Parameters"
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(6, 352)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(155, 116)
        Me.lblNote.TabIndex = 25
        Me.lblNote.Text = "Note: Coverage Prediction will not match Controller"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 38)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Client Threshold:"
        '
        'numClientThreshold
        '
        Me.numClientThreshold.Location = New System.Drawing.Point(112, 135)
        Me.numClientThreshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numClientThreshold.Name = "numClientThreshold"
        Me.numClientThreshold.Size = New System.Drawing.Size(55, 20)
        Me.numClientThreshold.TabIndex = 23
        Me.numClientThreshold.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'btnRecalculate
        '
        Me.btnRecalculate.Location = New System.Drawing.Point(9, 294)
        Me.btnRecalculate.Name = "btnRecalculate"
        Me.btnRecalculate.Size = New System.Drawing.Size(142, 38)
        Me.btnRecalculate.TabIndex = 22
        Me.btnRecalculate.Text = "Recalculate"
        Me.btnRecalculate.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 255)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 38)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Coverage Ex. Min Clients:"
        '
        'numCoverageClient
        '
        Me.numCoverageClient.Location = New System.Drawing.Point(112, 251)
        Me.numCoverageClient.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCoverageClient.Name = "numCoverageClient"
        Me.numCoverageClient.Size = New System.Drawing.Size(55, 20)
        Me.numCoverageClient.TabIndex = 20
        Me.numCoverageClient.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 215)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 40)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Coverage Exception Level %:"
        '
        'numCoverageExceptionLevel
        '
        Me.numCoverageExceptionLevel.Location = New System.Drawing.Point(112, 213)
        Me.numCoverageExceptionLevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCoverageExceptionLevel.Name = "numCoverageExceptionLevel"
        Me.numCoverageExceptionLevel.Size = New System.Drawing.Size(55, 20)
        Me.numCoverageExceptionLevel.TabIndex = 16
        Me.numCoverageExceptionLevel.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 175)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 38)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Coverage Threshold SNR:"
        '
        'numCoverage
        '
        Me.numCoverage.Location = New System.Drawing.Point(112, 175)
        Me.numCoverage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCoverage.Name = "numCoverage"
        Me.numCoverage.Size = New System.Drawing.Size(55, 20)
        Me.numCoverage.TabIndex = 12
        Me.numCoverage.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 38)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Load Threshold %:"
        '
        'numLoad
        '
        Me.numLoad.Location = New System.Drawing.Point(112, 95)
        Me.numLoad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numLoad.Name = "numLoad"
        Me.numLoad.Size = New System.Drawing.Size(55, 20)
        Me.numLoad.TabIndex = 8
        Me.numLoad.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 38)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Interference Threshold %:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 35)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Noise Threshold dBm:"
        '
        'numInterference
        '
        Me.numInterference.Location = New System.Drawing.Point(112, 57)
        Me.numInterference.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numInterference.Name = "numInterference"
        Me.numInterference.Size = New System.Drawing.Size(55, 20)
        Me.numInterference.TabIndex = 1
        Me.numInterference.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'numNoise
        '
        Me.numNoise.Location = New System.Drawing.Point(112, 22)
        Me.numNoise.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numNoise.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numNoise.Name = "numNoise"
        Me.numNoise.Size = New System.Drawing.Size(55, 20)
        Me.numNoise.TabIndex = 0
        Me.numNoise.Value = New Decimal(New Integer() {70, 0, 0, -2147483648})
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(826, 478)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gridProfiles24)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(818, 452)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "0"
        Me.TabPage1.Text = "2.4 GHz"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gridProfiles24
        '
        Me.gridProfiles24.AllowUserToAddRows = False
        Me.gridProfiles24.AllowUserToDeleteRows = False
        Me.gridProfiles24.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridProfiles24.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridProfiles24.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridProfiles24.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.colNoiseA, Me.colNoiseP, Me.colInterfA, Me.colInterfP, Me.colLoadA, Me.colLoadP, Me.colCoverageA, Me.colCoverageP})
        Me.gridProfiles24.Location = New System.Drawing.Point(3, 6)
        Me.gridProfiles24.Name = "gridProfiles24"
        Me.gridProfiles24.ReadOnly = True
        Me.gridProfiles24.RowHeadersVisible = False
        Me.gridProfiles24.ShowEditingIcon = False
        Me.gridProfiles24.Size = New System.Drawing.Size(809, 443)
        Me.gridProfiles24.TabIndex = 8
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "AP Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 71
        '
        'colNoiseA
        '
        Me.colNoiseA.HeaderText = "Noise Actual"
        Me.colNoiseA.Name = "colNoiseA"
        Me.colNoiseA.ReadOnly = True
        Me.colNoiseA.Width = 85
        '
        'colNoiseP
        '
        Me.colNoiseP.HeaderText = "Noise Predicted"
        Me.colNoiseP.Name = "colNoiseP"
        Me.colNoiseP.ReadOnly = True
        Me.colNoiseP.Width = 98
        '
        'colInterfA
        '
        Me.colInterfA.HeaderText = "Interference Actual"
        Me.colInterfA.Name = "colInterfA"
        Me.colInterfA.ReadOnly = True
        Me.colInterfA.Width = 112
        '
        'colInterfP
        '
        Me.colInterfP.HeaderText = "Interference Predicted"
        Me.colInterfP.Name = "colInterfP"
        Me.colInterfP.ReadOnly = True
        Me.colInterfP.Width = 125
        '
        'colLoadA
        '
        Me.colLoadA.HeaderText = "Load Actual"
        Me.colLoadA.Name = "colLoadA"
        Me.colLoadA.ReadOnly = True
        Me.colLoadA.Width = 82
        '
        'colLoadP
        '
        Me.colLoadP.HeaderText = "Load Predicted"
        Me.colLoadP.Name = "colLoadP"
        Me.colLoadP.ReadOnly = True
        Me.colLoadP.Width = 96
        '
        'colCoverageA
        '
        Me.colCoverageA.HeaderText = "Coverage Actual"
        Me.colCoverageA.Name = "colCoverageA"
        Me.colCoverageA.ReadOnly = True
        Me.colCoverageA.Width = 102
        '
        'colCoverageP
        '
        Me.colCoverageP.HeaderText = "Coverage Predicted"
        Me.colCoverageP.Name = "colCoverageP"
        Me.colCoverageP.ReadOnly = True
        Me.colCoverageP.Width = 115
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gridProfiles5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(818, 452)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "1"
        Me.TabPage2.Text = "5 GHz"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gridProfiles5
        '
        Me.gridProfiles5.AllowUserToAddRows = False
        Me.gridProfiles5.AllowUserToDeleteRows = False
        Me.gridProfiles5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridProfiles5.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridProfiles5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridProfiles5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.gridProfiles5.Location = New System.Drawing.Point(5, 5)
        Me.gridProfiles5.Name = "gridProfiles5"
        Me.gridProfiles5.ReadOnly = True
        Me.gridProfiles5.RowHeadersVisible = False
        Me.gridProfiles5.ShowEditingIcon = False
        Me.gridProfiles5.Size = New System.Drawing.Size(809, 443)
        Me.gridProfiles5.TabIndex = 9
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "AP Name"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 71
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Noise Actual"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 85
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Noise Predicted"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 98
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Interference Actual"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 112
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Interference Predicted"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 125
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Load Actual"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 82
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Load Predicted"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 96
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Coverage Actual"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 102
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Coverage Predicted"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 115
        '
        'profiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 480)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "profiles"
        Me.Text = "Access Points Profiles"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.numClientThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCoverageClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCoverageExceptionLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCoverage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numInterference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNoise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.gridProfiles24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.gridProfiles5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents gridProfiles24 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNoiseA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNoiseP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInterfA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInterfP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLoadA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLoadP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCoverageA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCoverageP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numInterference As System.Windows.Forms.NumericUpDown
    Friend WithEvents numNoise As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents numLoad As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numCoverage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents numCoverageExceptionLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents numCoverageClient As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRecalculate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numClientThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents gridProfiles5 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
