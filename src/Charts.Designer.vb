<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Charts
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.cmbZoom = New System.Windows.Forms.ComboBox()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.btnBotton = New System.Windows.Forms.Button()
        Me.btnZoomMore = New System.Windows.Forms.Button()
        Me.btnZoomLess = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numInterval = New System.Windows.Forms.NumericUpDown()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(16, 15)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(4)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(941, 539)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.btnCopy)
        Me.GroupBox1.Controls.Add(Me.cmbZoom)
        Me.GroupBox1.Controls.Add(Me.btnTop)
        Me.GroupBox1.Controls.Add(Me.btnBotton)
        Me.GroupBox1.Controls.Add(Me.btnZoomMore)
        Me.GroupBox1.Controls.Add(Me.btnZoomLess)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.numInterval)
        Me.GroupBox1.Controls.Add(Me.cmbType)
        Me.GroupBox1.Location = New System.Drawing.Point(975, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(212, 539)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(121, 121)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(83, 28)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(8, 122)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(83, 28)
        Me.btnCopy.TabIndex = 8
        Me.btnCopy.Text = "&Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'cmbZoom
        '
        Me.cmbZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZoom.FormattingEnabled = True
        Me.cmbZoom.Items.AddRange(New Object() {"No Zoom", "Zoom 10", "Zoom 25", "Zoom 50", "Zoom 100"})
        Me.cmbZoom.Location = New System.Drawing.Point(8, 89)
        Me.cmbZoom.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbZoom.Name = "cmbZoom"
        Me.cmbZoom.Size = New System.Drawing.Size(196, 24)
        Me.cmbZoom.TabIndex = 7
        '
        'btnTop
        '
        Me.btnTop.Enabled = False
        Me.btnTop.Location = New System.Drawing.Point(64, 183)
        Me.btnTop.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(83, 28)
        Me.btnTop.TabIndex = 6
        Me.btnTop.Text = "Top"
        Me.btnTop.UseVisualStyleBackColor = True
        Me.btnTop.Visible = False
        '
        'btnBotton
        '
        Me.btnBotton.Enabled = False
        Me.btnBotton.Location = New System.Drawing.Point(64, 294)
        Me.btnBotton.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBotton.Name = "btnBotton"
        Me.btnBotton.Size = New System.Drawing.Size(83, 28)
        Me.btnBotton.TabIndex = 5
        Me.btnBotton.Text = "Botton"
        Me.btnBotton.UseVisualStyleBackColor = True
        Me.btnBotton.Visible = False
        '
        'btnZoomMore
        '
        Me.btnZoomMore.Enabled = False
        Me.btnZoomMore.Location = New System.Drawing.Point(64, 258)
        Me.btnZoomMore.Margin = New System.Windows.Forms.Padding(4)
        Me.btnZoomMore.Name = "btnZoomMore"
        Me.btnZoomMore.Size = New System.Drawing.Size(83, 28)
        Me.btnZoomMore.TabIndex = 4
        Me.btnZoomMore.Text = "Down"
        Me.btnZoomMore.UseVisualStyleBackColor = True
        Me.btnZoomMore.Visible = False
        '
        'btnZoomLess
        '
        Me.btnZoomLess.Enabled = False
        Me.btnZoomLess.Location = New System.Drawing.Point(64, 219)
        Me.btnZoomLess.Margin = New System.Windows.Forms.Padding(4)
        Me.btnZoomLess.Name = "btnZoomLess"
        Me.btnZoomLess.Size = New System.Drawing.Size(83, 28)
        Me.btnZoomLess.TabIndex = 3
        Me.btnZoomLess.Text = "Up"
        Me.btnZoomLess.UseVisualStyleBackColor = True
        Me.btnZoomLess.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Axis Interval"
        '
        'numInterval
        '
        Me.numInterval.Location = New System.Drawing.Point(144, 57)
        Me.numInterval.Margin = New System.Windows.Forms.Padding(4)
        Me.numInterval.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numInterval.Name = "numInterval"
        Me.numInterval.Size = New System.Drawing.Size(60, 22)
        Me.numInterval.TabIndex = 1
        Me.numInterval.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Channel Utilization Per AP", "Power Levels Distribution", "Channels Ditribution 2.4", "Channels Distribution 5.0", "Neighbors Distribution", "Client SNR Distribution 2.4", "Client SNR Distribution 5.0", "Client SNR Distribution Both Bands"})
        Me.cmbType.Location = New System.Drawing.Point(8, 23)
        Me.cmbType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(196, 24)
        Me.cmbType.TabIndex = 0
        '
        'Charts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1203, 569)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Chart1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Charts"
        Me.Text = "Charts"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents numInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnZoomMore As System.Windows.Forms.Button
    Friend WithEvents btnZoomLess As System.Windows.Forms.Button
    Friend WithEvents btnTop As System.Windows.Forms.Button
    Friend WithEvents btnBotton As System.Windows.Forms.Button
    Friend WithEvents cmbZoom As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
End Class
