<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dg
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.trkZoon = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.trkScale = New System.Windows.Forms.TrackBar()
        Me.cmbLayout = New System.Windows.Forms.ComboBox()
        Me.chkWeight = New System.Windows.Forms.CheckBox()
        Me.cmbAPType = New System.Windows.Forms.ComboBox()
        Me.cmbSlot = New System.Windows.Forms.ComboBox()
        Me.chkFilterIsolated = New System.Windows.Forms.CheckBox()
        Me.cmbAPlist = New System.Windows.Forms.ComboBox()
        CType(Me.trkZoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ElementHost1
        '
        Me.ElementHost1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementHost1.Location = New System.Drawing.Point(16, 15)
        Me.ElementHost1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(1119, 463)
        Me.ElementHost1.TabIndex = 0
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Nothing
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(1196, 31)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 26)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Draw"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'trkZoon
        '
        Me.trkZoon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkZoon.Location = New System.Drawing.Point(1196, 64)
        Me.trkZoon.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.trkZoon.Minimum = 1
        Me.trkZoon.Name = "trkZoon"
        Me.trkZoon.Size = New System.Drawing.Size(147, 56)
        Me.trkZoon.TabIndex = 2
        Me.trkZoon.Value = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1144, 76)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Zoom"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1143, 103)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Scale"
        '
        'trkScale
        '
        Me.trkScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkScale.Location = New System.Drawing.Point(1197, 102)
        Me.trkScale.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.trkScale.Minimum = 1
        Me.trkScale.Name = "trkScale"
        Me.trkScale.Size = New System.Drawing.Size(147, 56)
        Me.trkScale.TabIndex = 4
        Me.trkScale.Value = 1
        '
        'cmbLayout
        '
        Me.cmbLayout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLayout.FormattingEnabled = True
        Me.cmbLayout.Items.AddRange(New Object() {"Circle", "Fruchterman Reingold", "Grid", "Polar Absolute", "Polar", "Random", "Sinusoid Horizontal", "Sinusoid Vertical", "Spiral"})
        Me.cmbLayout.Location = New System.Drawing.Point(1151, 143)
        Me.cmbLayout.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbLayout.Name = "cmbLayout"
        Me.cmbLayout.Size = New System.Drawing.Size(191, 24)
        Me.cmbLayout.TabIndex = 6
        '
        'chkWeight
        '
        Me.chkWeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkWeight.AutoSize = True
        Me.chkWeight.Checked = True
        Me.chkWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWeight.Location = New System.Drawing.Point(1157, 176)
        Me.chkWeight.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkWeight.Name = "chkWeight"
        Me.chkWeight.Size = New System.Drawing.Size(74, 21)
        Me.chkWeight.TabIndex = 7
        Me.chkWeight.Text = "Weight"
        Me.chkWeight.UseVisualStyleBackColor = True
        '
        'cmbAPType
        '
        Me.cmbAPType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAPType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAPType.FormattingEnabled = True
        Me.cmbAPType.Items.AddRange(New Object() {"Static Size", "Noise", "Interference", "Channel Utilization", "Client Count", "Power"})
        Me.cmbAPType.Location = New System.Drawing.Point(1151, 230)
        Me.cmbAPType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbAPType.Name = "cmbAPType"
        Me.cmbAPType.Size = New System.Drawing.Size(191, 24)
        Me.cmbAPType.TabIndex = 8
        '
        'cmbSlot
        '
        Me.cmbSlot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSlot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSlot.FormattingEnabled = True
        Me.cmbSlot.Items.AddRange(New Object() {"Slot 0", "Slot 1"})
        Me.cmbSlot.Location = New System.Drawing.Point(1152, 263)
        Me.cmbSlot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbSlot.Name = "cmbSlot"
        Me.cmbSlot.Size = New System.Drawing.Size(191, 24)
        Me.cmbSlot.TabIndex = 9
        '
        'chkFilterIsolated
        '
        Me.chkFilterIsolated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFilterIsolated.AutoSize = True
        Me.chkFilterIsolated.Checked = True
        Me.chkFilterIsolated.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterIsolated.Location = New System.Drawing.Point(1154, 202)
        Me.chkFilterIsolated.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkFilterIsolated.Name = "chkFilterIsolated"
        Me.chkFilterIsolated.Size = New System.Drawing.Size(114, 21)
        Me.chkFilterIsolated.TabIndex = 10
        Me.chkFilterIsolated.Text = "Filter Isolated"
        Me.chkFilterIsolated.UseVisualStyleBackColor = True
        '
        'cmbAPlist
        '
        Me.cmbAPlist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAPlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAPlist.FormattingEnabled = True
        Me.cmbAPlist.Items.AddRange(New Object() {"All APs"})
        Me.cmbAPlist.Location = New System.Drawing.Point(1151, 295)
        Me.cmbAPlist.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAPlist.Name = "cmbAPlist"
        Me.cmbAPlist.Size = New System.Drawing.Size(191, 24)
        Me.cmbAPlist.TabIndex = 11
        '
        'dg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1359, 492)
        Me.Controls.Add(Me.cmbAPlist)
        Me.Controls.Add(Me.chkFilterIsolated)
        Me.Controls.Add(Me.cmbSlot)
        Me.Controls.Add(Me.cmbAPType)
        Me.Controls.Add(Me.chkWeight)
        Me.Controls.Add(Me.cmbLayout)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.trkScale)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.trkZoon)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ElementHost1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "dg"
        Me.Text = "AP Graph"
        CType(Me.trkZoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents trkZoon As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents trkScale As System.Windows.Forms.TrackBar
    Friend WithEvents cmbLayout As System.Windows.Forms.ComboBox
    Friend WithEvents chkWeight As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAPType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSlot As System.Windows.Forms.ComboBox
    Friend WithEvents chkFilterIsolated As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAPlist As System.Windows.Forms.ComboBox
End Class
