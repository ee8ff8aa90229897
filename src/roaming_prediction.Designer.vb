<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class roaming_prediction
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstAP = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gridRoaming = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numIntersection = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numDiffLow = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numDiffHigh = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numWalkingSpeed = New System.Windows.Forms.NumericUpDown()
        Me.colApName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colResult = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoamingTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPFromSignal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPToSignal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numAttenuation = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdBand = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gridRoaming, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numIntersection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDiffLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDiffHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWalkingSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAttenuation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstAP)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(252, 419)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Path Selector"
        '
        'lstAP
        '
        Me.lstAP.FormattingEnabled = True
        Me.lstAP.Location = New System.Drawing.Point(10, 16)
        Me.lstAP.Name = "lstAP"
        Me.lstAP.Size = New System.Drawing.Size(236, 394)
        Me.lstAP.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.gridRoaming)
        Me.GroupBox2.Location = New System.Drawing.Point(260, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 419)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Roaming"
        '
        'gridRoaming
        '
        Me.gridRoaming.AllowUserToAddRows = False
        Me.gridRoaming.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRoaming.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridRoaming.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRoaming.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colApName, Me.colResult, Me.colRoamingTime, Me.colAPFromSignal, Me.colAPToSignal})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridRoaming.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridRoaming.Location = New System.Drawing.Point(6, 16)
        Me.gridRoaming.MultiSelect = False
        Me.gridRoaming.Name = "gridRoaming"
        Me.gridRoaming.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRoaming.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.gridRoaming.RowHeadersVisible = False
        Me.gridRoaming.Size = New System.Drawing.Size(507, 394)
        Me.gridRoaming.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.cmdBand)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.numAttenuation)
        Me.GroupBox3.Controls.Add(Me.btnCalculate)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.numIntersection)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.numDiffLow)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.numDiffHigh)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.numWalkingSpeed)
        Me.GroupBox3.Location = New System.Drawing.Point(785, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(199, 419)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Variables"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(11, 365)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(83, 45)
        Me.btnCalculate.TabIndex = 10
        Me.btnCalculate.Text = "&Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 29)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Checkpoint from Destination%"
        '
        'numIntersection
        '
        Me.numIntersection.Location = New System.Drawing.Point(144, 133)
        Me.numIntersection.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numIntersection.Name = "numIntersection"
        Me.numIntersection.Size = New System.Drawing.Size(49, 20)
        Me.numIntersection.TabIndex = 8
        Me.numIntersection.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Roaming Signal Diff <-70"
        '
        'numDiffLow
        '
        Me.numDiffLow.Location = New System.Drawing.Point(144, 107)
        Me.numDiffLow.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numDiffLow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDiffLow.Name = "numDiffLow"
        Me.numDiffLow.Size = New System.Drawing.Size(49, 20)
        Me.numDiffLow.TabIndex = 6
        Me.numDiffLow.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Roaming Signal Diff >-70"
        '
        'numDiffHigh
        '
        Me.numDiffHigh.Location = New System.Drawing.Point(144, 81)
        Me.numDiffHigh.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numDiffHigh.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDiffHigh.Name = "numDiffHigh"
        Me.numDiffHigh.Size = New System.Drawing.Size(49, 20)
        Me.numDiffHigh.TabIndex = 4
        Me.numDiffHigh.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Walking Speed. m/sec"
        '
        'numWalkingSpeed
        '
        Me.numWalkingSpeed.DecimalPlaces = 1
        Me.numWalkingSpeed.Location = New System.Drawing.Point(144, 29)
        Me.numWalkingSpeed.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numWalkingSpeed.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numWalkingSpeed.Name = "numWalkingSpeed"
        Me.numWalkingSpeed.Size = New System.Drawing.Size(49, 20)
        Me.numWalkingSpeed.TabIndex = 0
        Me.numWalkingSpeed.Value = New Decimal(New Integer() {14, 0, 0, 65536})
        '
        'colApName
        '
        Me.colApName.HeaderText = "Ap Name"
        Me.colApName.Name = "colApName"
        Me.colApName.ReadOnly = True
        '
        'colResult
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colResult.DefaultCellStyle = DataGridViewCellStyle4
        Me.colResult.HeaderText = "Roaming Prediction"
        Me.colResult.Name = "colResult"
        Me.colResult.ReadOnly = True
        '
        'colRoamingTime
        '
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.colRoamingTime.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRoamingTime.HeaderText = "Time to Checkpoint"
        Me.colRoamingTime.Name = "colRoamingTime"
        Me.colRoamingTime.ReadOnly = True
        '
        'colAPFromSignal
        '
        Me.colAPFromSignal.HeaderText = "AP source signal at Checkpoint"
        Me.colAPFromSignal.Name = "colAPFromSignal"
        Me.colAPFromSignal.ReadOnly = True
        '
        'colAPToSignal
        '
        Me.colAPToSignal.HeaderText = "AP from signal at Checkpoint"
        Me.colAPToSignal.Name = "colAPToSignal"
        Me.colAPToSignal.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Attenuation per meter"
        '
        'numAttenuation
        '
        Me.numAttenuation.DecimalPlaces = 1
        Me.numAttenuation.Location = New System.Drawing.Point(144, 55)
        Me.numAttenuation.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numAttenuation.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numAttenuation.Name = "numAttenuation"
        Me.numAttenuation.Size = New System.Drawing.Size(49, 20)
        Me.numAttenuation.TabIndex = 11
        Me.numAttenuation.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Band:"
        '
        'cmdBand
        '
        Me.cmdBand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdBand.FormattingEnabled = True
        Me.cmdBand.Items.AddRange(New Object() {"2.4 GHz", "5.0 GHz"})
        Me.cmdBand.Location = New System.Drawing.Point(89, 159)
        Me.cmdBand.Name = "cmdBand"
        Me.cmdBand.Size = New System.Drawing.Size(104, 21)
        Me.cmdBand.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(110, 365)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 45)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "C&lear all"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'roaming_prediction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 427)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "roaming_prediction"
        Me.Text = "Voice Roaming Prediction"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.gridRoaming, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numIntersection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDiffLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDiffHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWalkingSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAttenuation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstAP As System.Windows.Forms.ListBox
    Friend WithEvents gridRoaming As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents numWalkingSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numDiffHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numDiffLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numIntersection As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents colApName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colResult As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoamingTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPFromSignal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPToSignal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numAttenuation As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdBand As System.Windows.Forms.ComboBox
End Class
