Partial Class main
    Inherits System.Windows.Forms.Form

    Friend WithEvents colBandaprf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRadioRole As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFHealth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRXSOP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCCA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTXPowerdBm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHighestRX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHIghestonChannel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLowestRX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNeighOnChannel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCHTXUtil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCHRXUtil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFClientCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRFIntf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSNR0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents menuGridInfoCellCopyClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
End Class
