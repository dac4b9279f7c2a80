Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsTableView As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnTableView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csLineSpaceSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet4 As System.Windows.Forms.ToolStripMenuItem
#Region "NX滋_sPhotoPrint"
    Friend WithEvents csPhotoPrint As System.Windows.Forms.ToolStripMenuItem
#End Region
#Region "NX滋_TableView"
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBack5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNext5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsLarge5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSlide5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents KinenbiLabel As System.Windows.Forms.Label
#End Region
    Friend WithEvents csTabOrder As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents HelpBtn13 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csVideoUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator59 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csVideoPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sbVideoInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnVideoInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsVideoSearch As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents mnExternal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaAfterSepa1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csLineSpaceSepa1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csBullet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator60 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnPOP3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sbPOP3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsConfiguration5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFontName As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsFontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsFontB As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFontI As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFontU As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsKeyHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFontFColor As System.Windows.Forms.ToolStripSplitButton
End Class
End Namespace
