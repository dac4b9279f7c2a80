Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents sbPhoto As ToolStripButton
    Friend WithEvents sbPhotoList As ToolStripButton
    Friend WithEvents sbPhotoFrame As ToolStripButton
    Friend WithEvents sbFileLink As ToolStripButton
    Friend WithEvents sbHealthInput As ToolStripButton
    Friend WithEvents sbcWeatherInput As ToolStripButton
    Friend WithEvents ContextMenuStrip8 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csToolBarCustomize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsBackDD As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNextDD As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsToday As System.Windows.Forms.ToolStripButton
    Friend WithEvents csTabRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTabMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabMarkW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabMarkY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabMarkG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTabLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip9 As ContextMenuStrip
    Friend WithEvents csTabHenko1 As ToolStripMenuItem
    Friend WithEvents csTabPageSu As ToolStripMenuItem
    Friend WithEvents csTabPage1 As ToolStripMenuItem
    Friend WithEvents csTabPage2 As ToolStripMenuItem
    Friend WithEvents csTabPage3 As ToolStripMenuItem
    Friend WithEvents csTabPage4 As ToolStripMenuItem
    Friend WithEvents csTabPage5 As ToolStripMenuItem
    Friend WithEvents csTabPage6 As ToolStripMenuItem
    Friend WithEvents csTabPage7 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCancel9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csLinkAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsNoteView As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMultiView As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsHealth As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscWeather As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tscWeatherList As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
