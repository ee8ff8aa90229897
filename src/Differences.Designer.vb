<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Differences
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Differences))
        Me.lview = New System.Windows.Forms.ListView
        Me.tbfilter = New System.Windows.Forms.TextBox
        Me.filterlab = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Text1 = New System.Windows.Forms.ToolStripLabel
        Me.lb_excluded = New System.Windows.Forms.ListBox
        Me.checkall = New System.Windows.Forms.CheckBox
        Me.uncheckall = New System.Windows.Forms.CheckBox
        Me.lab_excluded = New System.Windows.Forms.Label
        Me.bt_copy = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost
        Me.cm_wave_diffs_details = New Smrf.NodeXL.Visualization.Wpf.GraphPane
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lview
        '
        Me.lview.CheckBoxes = True
        Me.lview.Location = New System.Drawing.Point(7, 26)
        Me.lview.Name = "lview"
        Me.lview.Size = New System.Drawing.Size(573, 468)
        Me.lview.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lview, "Differences")
        Me.lview.UseCompatibleStateImageBehavior = False
        Me.lview.View = System.Windows.Forms.View.Details
        '
        'tbfilter
        '
        Me.tbfilter.Location = New System.Drawing.Point(348, 4)
        Me.tbfilter.Name = "tbfilter"
        Me.tbfilter.Size = New System.Drawing.Size(234, 20)
        Me.tbfilter.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.tbfilter, "Type here a regular expression to find it.E.g: ^.0?:CC:21-20:5C:FF:92 will show a" & _
                "ll the lines containing that MAC address,^c4\S+ will show all the AP models (start" & _
                "ing with 4) in the configurations")
        Me.tbfilter.Visible = False
        '
        'filterlab
        '
        Me.filterlab.Location = New System.Drawing.Point(310, 7)
        Me.filterlab.Name = "filterlab"
        Me.filterlab.Size = New System.Drawing.Size(31, 13)
        Me.filterlab.TabIndex = 2
        Me.filterlab.Text = "Filter"
        Me.filterlab.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Text1})
        Me.StatusStrip1.Location = New System.Drawing.Point(731, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(295, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "S"
        '
        'Text1
        '
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(16, 17)
        Me.Text1.Text = "S"
        '
        'lb_excluded
        '
        Me.lb_excluded.FormattingEnabled = True
        Me.lb_excluded.Location = New System.Drawing.Point(594, 26)
        Me.lb_excluded.Name = "lb_excluded"
        Me.lb_excluded.Size = New System.Drawing.Size(313, 459)
        Me.lb_excluded.TabIndex = 4
        '
        'checkall
        '
        Me.checkall.Appearance = System.Windows.Forms.Appearance.Button
        Me.checkall.Location = New System.Drawing.Point(7, 3)
        Me.checkall.Name = "checkall"
        Me.checkall.Size = New System.Drawing.Size(116, 20)
        Me.checkall.TabIndex = 5
        Me.checkall.Text = "Check all"
        Me.checkall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uncheckall
        '
        Me.uncheckall.Appearance = System.Windows.Forms.Appearance.Button
        Me.uncheckall.Location = New System.Drawing.Point(127, 3)
        Me.uncheckall.Name = "uncheckall"
        Me.uncheckall.Size = New System.Drawing.Size(116, 20)
        Me.uncheckall.TabIndex = 6
        Me.uncheckall.Text = "Uncheck all"
        Me.uncheckall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_excluded
        '
        Me.lab_excluded.AutoSize = True
        Me.lab_excluded.Location = New System.Drawing.Point(597, 8)
        Me.lab_excluded.Name = "lab_excluded"
        Me.lab_excluded.Size = New System.Drawing.Size(323, 13)
        Me.lab_excluded.TabIndex = 7
        Me.lab_excluded.Text = "Changes not included in this comparison are listed below (deselected by default):" & _
            ""
        '
        'bt_copy
        '
        Me.bt_copy.Location = New System.Drawing.Point(814, 500)
        Me.bt_copy.Name = "bt_copy"
        Me.bt_copy.Size = New System.Drawing.Size(75, 26)
        Me.bt_copy.TabIndex = 8
        Me.bt_copy.Text = "Copy"
        Me.bt_copy.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.tbfilter)
        Me.Panel1.Controls.Add(Me.filterlab)
        Me.Panel1.Controls.Add(Me.checkall)
        Me.Panel1.Controls.Add(Me.uncheckall)
        Me.Panel1.Location = New System.Drawing.Point(8, 500)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(590, 30)
        Me.Panel1.TabIndex = 9
        '
        'Differences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 530)
        Me.Controls.Add(Me.ElementHost1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.bt_copy)
        Me.Controls.Add(Me.lab_excluded)
        Me.Controls.Add(Me.lb_excluded)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lview)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 470)
        Me.Name = "Differences"
        Me.Text = "New Wave Configuration Differences"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lview As System.Windows.Forms.ListView
    Friend WithEvents tbfilter As System.Windows.Forms.TextBox
    Friend WithEvents filterlab As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Text1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lb_excluded As System.Windows.Forms.ListBox
    Friend WithEvents checkall As System.Windows.Forms.CheckBox
    Friend WithEvents uncheckall As System.Windows.Forms.CheckBox
    Friend WithEvents lab_excluded As System.Windows.Forms.Label
    Friend WithEvents bt_copy As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cm_wave_diffs_details As Smrf.NodeXL.Visualization.Wpf.GraphPane
    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
End Class
