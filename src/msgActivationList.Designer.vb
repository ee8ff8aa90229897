<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class msgActivationList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(msgActivationList))
        Me.grdMessages = New System.Windows.Forms.DataGridView()
        Me.colMessageID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActivateMsg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colMessagesLevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMessagesText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdMessages
        '
        Me.grdMessages.AllowUserToAddRows = False
        Me.grdMessages.AllowUserToDeleteRows = False
        Me.grdMessages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMessageID, Me.colActivateMsg, Me.colMessagesLevel, Me.colMessagesText})
        Me.grdMessages.Location = New System.Drawing.Point(0, 0)
        Me.grdMessages.Name = "grdMessages"
        Me.grdMessages.ReadOnly = True
        Me.grdMessages.RowHeadersVisible = False
        Me.grdMessages.ShowEditingIcon = False
        Me.grdMessages.Size = New System.Drawing.Size(590, 345)
        Me.grdMessages.TabIndex = 3
        '
        'colMessageID
        '
        Me.colMessageID.HeaderText = "ID"
        Me.colMessageID.Name = "colMessageID"
        Me.colMessageID.ReadOnly = True
        Me.colMessageID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colActivateMsg
        '
        Me.colActivateMsg.HeaderText = "Enable"
        Me.colActivateMsg.Name = "colActivateMsg"
        Me.colActivateMsg.ReadOnly = True
        Me.colActivateMsg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colMessagesLevel
        '
        Me.colMessagesLevel.HeaderText = "Level"
        Me.colMessagesLevel.Name = "colMessagesLevel"
        Me.colMessagesLevel.ReadOnly = True
        Me.colMessagesLevel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMessagesText
        '
        Me.colMessagesText.HeaderText = "Text"
        Me.colMessagesText.Name = "colMessagesText"
        Me.colMessagesText.ReadOnly = True
        Me.colMessagesText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'msgActivationList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 345)
        Me.Controls.Add(Me.grdMessages)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "msgActivationList"
        Me.Text = "Messages Activation List"
        CType(Me.grdMessages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdMessages As System.Windows.Forms.DataGridView
    Friend WithEvents colMessageID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActivateMsg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colMessagesLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMessagesText As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
