Partial Class main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Throw New NotImplementedException("issue 5")
    End Sub

    Friend WithEvents tvController As System.Windows.Forms.TreeView
    Friend WithEvents gridGlobalWarnings As System.Windows.Forms.DataGridView
    Friend WithEvents gridAPMessages As System.Windows.Forms.DataGridView
    Friend WithEvents gridVoiceMessages As System.Windows.Forms.DataGridView
    Friend WithEvents gridParsingErrors As System.Windows.Forms.DataGridView
    Friend WithEvents gridInfo As System.Windows.Forms.DataGridView
    Friend WithEvents ShowAPInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAPInfoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowApInfoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem

End Class
