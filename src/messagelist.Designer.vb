<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class messagelist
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
        Me.grdMessages = New System.Windows.Forms.DataGridView
        Me.colMessageID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMessagesLevel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMessagesText = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.grdMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdMessages
        '
        Me.grdMessages.AllowUserToAddRows = False
        Me.grdMessages.AllowUserToDeleteRows = False
        Me.grdMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMessageID, Me.colMessagesLevel, Me.colMessagesText})
        Me.grdMessages.Location = New System.Drawing.Point(4, 3)
        Me.grdMessages.Name = "grdMessages"
        Me.grdMessages.ReadOnly = True
        Me.grdMessages.RowHeadersVisible = False
        Me.grdMessages.ShowEditingIcon = False
        Me.grdMessages.Size = New System.Drawing.Size(586, 338)
        Me.grdMessages.TabIndex = 2
        '
        'colMessageID
        '
        Me.colMessageID.HeaderText = "ID"
        Me.colMessageID.Name = "colMessageID"
        Me.colMessageID.ReadOnly = True
        '
        'colMessagesLevel
        '
        Me.colMessagesLevel.HeaderText = "Level"
        Me.colMessagesLevel.Name = "colMessagesLevel"
        Me.colMessagesLevel.ReadOnly = True
        '
        'colMessagesText
        '
        Me.colMessagesText.HeaderText = "Text"
        Me.colMessagesText.Name = "colMessagesText"
        Me.colMessagesText.ReadOnly = True
        '
        'messagelist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 345)
        Me.Controls.Add(Me.grdMessages)
        Me.Name = "messagelist"
        Me.Text = "Internal Message List"
        CType(Me.grdMessages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdMessages As System.Windows.Forms.DataGridView
    Friend WithEvents colMessageID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMessagesLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMessagesText As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
