<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiffTool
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbFinal = New System.Windows.Forms.ComboBox()
        Me.cmbInitial = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkAPs = New System.Windows.Forms.CheckBox()
        Me.chkControllers = New System.Windows.Forms.CheckBox()
        Me.btnRunCheck = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRunCheck)
        Me.GroupBox1.Controls.Add(Me.chkControllers)
        Me.GroupBox1.Controls.Add(Me.chkAPs)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbFinal)
        Me.GroupBox1.Controls.Add(Me.cmbInitial)
        Me.GroupBox1.Location = New System.Drawing.Point(580, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(229, 257)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Options"
        '
        'cmbFinal
        '
        Me.cmbFinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFinal.FormattingEnabled = True
        Me.cmbFinal.Location = New System.Drawing.Point(6, 91)
        Me.cmbFinal.Name = "cmbFinal"
        Me.cmbFinal.Size = New System.Drawing.Size(217, 21)
        Me.cmbFinal.TabIndex = 2
        '
        'cmbInitial
        '
        Me.cmbInitial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInitial.FormattingEnabled = True
        Me.cmbInitial.Location = New System.Drawing.Point(6, 41)
        Me.cmbInitial.Name = "cmbInitial"
        Me.cmbInitial.Size = New System.Drawing.Size(217, 21)
        Me.cmbInitial.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Compare to:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Initial Config Set"
        '
        'chkAPs
        '
        Me.chkAPs.AutoSize = True
        Me.chkAPs.Checked = True
        Me.chkAPs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAPs.Location = New System.Drawing.Point(6, 128)
        Me.chkAPs.Name = "chkAPs"
        Me.chkAPs.Size = New System.Drawing.Size(90, 17)
        Me.chkAPs.TabIndex = 5
        Me.chkAPs.Text = "Compare APs"
        Me.chkAPs.UseVisualStyleBackColor = True
        '
        'chkControllers
        '
        Me.chkControllers.AutoSize = True
        Me.chkControllers.Checked = True
        Me.chkControllers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkControllers.Location = New System.Drawing.Point(6, 161)
        Me.chkControllers.Name = "chkControllers"
        Me.chkControllers.Size = New System.Drawing.Size(100, 17)
        Me.chkControllers.TabIndex = 6
        Me.chkControllers.Text = "Compare WLCs"
        Me.chkControllers.UseVisualStyleBackColor = True
        '
        'btnRunCheck
        '
        Me.btnRunCheck.Location = New System.Drawing.Point(74, 200)
        Me.btnRunCheck.Name = "btnRunCheck"
        Me.btnRunCheck.Size = New System.Drawing.Size(87, 38)
        Me.btnRunCheck.TabIndex = 7
        Me.btnRunCheck.Text = "&Run Check"
        Me.btnRunCheck.UseVisualStyleBackColor = True
        '
        'DiffTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 274)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "DiffTool"
        Me.Text = "DiffTool"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFinal As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInitial As System.Windows.Forms.ComboBox
    Friend WithEvents btnRunCheck As System.Windows.Forms.Button
    Friend WithEvents chkControllers As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPs As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
