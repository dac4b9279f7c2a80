Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsBatchView As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBatchView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents ContextMenuStrip13 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csTabTitle13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTabTop13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabBottom13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabLeft13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabRight13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator65 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTabCancel13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mnWeatherList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsWeatherList As System.Windows.Forms.ToolStripButton
    Friend WithEvents ssLabel9 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator54 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsPhotoView1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsPhotoView2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabPage0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBackYY5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNextYY5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBackYear5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnNextYear5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBackMonth6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnNextMonth6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBackMM6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNextMM6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents csClipCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnPhotoListMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPhotoDisplayMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPhotoView1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnCWeatherList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnCWeatherGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Public WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tsWordInsert As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsFaceMark As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents csFaceMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csIconImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator63 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator69 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator71 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
