<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class checkstoapply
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSecurity = New System.Windows.Forms.CheckBox()
        Me.chkBYOD = New System.Windows.Forms.CheckBox()
        Me.chkEnterprise = New System.Windows.Forms.CheckBox()
        Me.chkVoice = New System.Windows.Forms.CheckBox()
        Me.radChecksType3 = New System.Windows.Forms.RadioButton()
        Me.radChecksType2 = New System.Windows.Forms.RadioButton()
        Me.radChecksType = New System.Windows.Forms.RadioButton()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.chkDisplay = New System.Windows.Forms.CheckBox()
        Me.chkGenerateReport = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(38, 214)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "&OK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSecurity)
        Me.GroupBox1.Controls.Add(Me.chkBYOD)
        Me.GroupBox1.Controls.Add(Me.chkEnterprise)
        Me.GroupBox1.Controls.Add(Me.chkVoice)
        Me.GroupBox1.Controls.Add(Me.radChecksType3)
        Me.GroupBox1.Controls.Add(Me.radChecksType2)
        Me.GroupBox1.Controls.Add(Me.radChecksType)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(201, 151)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Deployment Checks"
        '
        'chkSecurity
        '
        Me.chkSecurity.AutoSize = True
        Me.chkSecurity.Checked = True
        Me.chkSecurity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecurity.Location = New System.Drawing.Point(5, 109)
        Me.chkSecurity.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSecurity.Name = "chkSecurity"
        Me.chkSecurity.Size = New System.Drawing.Size(64, 17)
        Me.chkSecurity.TabIndex = 9
        Me.chkSecurity.Text = "&Security"
        Me.chkSecurity.UseVisualStyleBackColor = True
        '
        'chkBYOD
        '
        Me.chkBYOD.AutoSize = True
        Me.chkBYOD.Checked = True
        Me.chkBYOD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBYOD.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.chkBYOD.Location = New System.Drawing.Point(5, 130)
        Me.chkBYOD.Margin = New System.Windows.Forms.Padding(2)
        Me.chkBYOD.Name = "chkBYOD"
        Me.chkBYOD.Size = New System.Drawing.Size(56, 17)
        Me.chkBYOD.TabIndex = 8
        Me.chkBYOD.Text = "&BYOD"
        Me.chkBYOD.UseVisualStyleBackColor = True
        '
        'chkEnterprise
        '
        Me.chkEnterprise.AutoSize = True
        Me.chkEnterprise.Checked = True
        Me.chkEnterprise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnterprise.Enabled = False
        Me.chkEnterprise.Location = New System.Drawing.Point(124, 39)
        Me.chkEnterprise.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEnterprise.Name = "chkEnterprise"
        Me.chkEnterprise.Size = New System.Drawing.Size(73, 17)
        Me.chkEnterprise.TabIndex = 5
        Me.chkEnterprise.Text = "&Enterprise"
        Me.chkEnterprise.UseVisualStyleBackColor = True
        Me.chkEnterprise.Visible = False
        '
        'chkVoice
        '
        Me.chkVoice.AutoSize = True
        Me.chkVoice.Location = New System.Drawing.Point(5, 18)
        Me.chkVoice.Margin = New System.Windows.Forms.Padding(2)
        Me.chkVoice.Name = "chkVoice"
        Me.chkVoice.Size = New System.Drawing.Size(53, 17)
        Me.chkVoice.TabIndex = 1
        Me.chkVoice.Text = "&Voice"
        Me.chkVoice.UseVisualStyleBackColor = True
        '
        'radChecksType3
        '
        Me.radChecksType3.AutoSize = True
        Me.radChecksType3.Enabled = False
        Me.radChecksType3.Location = New System.Drawing.Point(39, 86)
        Me.radChecksType3.Name = "radChecksType3"
        Me.radChecksType3.Size = New System.Drawing.Size(78, 17)
        Me.radChecksType3.TabIndex = 4
        Me.radChecksType3.Text = "&Spectralink"
        Me.radChecksType3.UseVisualStyleBackColor = True
        '
        'radChecksType2
        '
        Me.radChecksType2.AutoSize = True
        Me.radChecksType2.Enabled = False
        Me.radChecksType2.Location = New System.Drawing.Point(39, 63)
        Me.radChecksType2.Name = "radChecksType2"
        Me.radChecksType2.Size = New System.Drawing.Size(59, 17)
        Me.radChecksType2.TabIndex = 3
        Me.radChecksType2.Text = "V&ocera"
        Me.radChecksType2.UseVisualStyleBackColor = True
        '
        'radChecksType
        '
        Me.radChecksType.AutoSize = True
        Me.radChecksType.Checked = True
        Me.radChecksType.Enabled = False
        Me.radChecksType.Location = New System.Drawing.Point(39, 39)
        Me.radChecksType.Name = "radChecksType"
        Me.radChecksType.Size = New System.Drawing.Size(51, 17)
        Me.radChecksType.TabIndex = 2
        Me.radChecksType.TabStop = True
        Me.radChecksType.Text = "&Cisco"
        Me.radChecksType.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(111, 214)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Cancel"
        '
        'chkDisplay
        '
        Me.chkDisplay.AutoSize = True
        Me.chkDisplay.Checked = True
        Me.chkDisplay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplay.Location = New System.Drawing.Point(10, 191)
        Me.chkDisplay.Name = "chkDisplay"
        Me.chkDisplay.Size = New System.Drawing.Size(141, 17)
        Me.chkDisplay.TabIndex = 4
        Me.chkDisplay.Text = "&Display Summary Report"
        Me.chkDisplay.UseVisualStyleBackColor = True
        '
        'chkGenerateReport
        '
        Me.chkGenerateReport.AutoSize = True
        Me.chkGenerateReport.Checked = My.MySettings.Default.DisplaySummary
        Me.chkGenerateReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGenerateReport.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DisplaySummary", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkGenerateReport.Location = New System.Drawing.Point(10, 168)
        Me.chkGenerateReport.Name = "chkGenerateReport"
        Me.chkGenerateReport.Size = New System.Drawing.Size(137, 17)
        Me.chkGenerateReport.TabIndex = 3
        Me.chkGenerateReport.Text = "&Generate Site Summary"
        Me.chkGenerateReport.UseVisualStyleBackColor = True
        '
        'checkstoapply
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(220, 244)
        Me.Controls.Add(Me.chkDisplay)
        Me.Controls.Add(Me.chkGenerateReport)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "checkstoapply"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Checks To Apply"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radChecksType3 As System.Windows.Forms.RadioButton
    Friend WithEvents radChecksType2 As System.Windows.Forms.RadioButton
    Friend WithEvents radChecksType As System.Windows.Forms.RadioButton
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkGenerateReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnterprise As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoice As System.Windows.Forms.CheckBox
    Friend WithEvents chkBYOD As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplay As System.Windows.Forms.CheckBox

End Class
