Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents csParaBeforeSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaBeforeSet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaBeforeSepa1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csParaBeforeSet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaBeforeSet3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaBeforeSet4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMemorial10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents csVideoDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TabPage_TZBoard As System.Windows.Forms.TabPage
    Friend WithEvents tsQuickJump As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnQuickJump As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PhotoGuideLabel As System.Windows.Forms.Label
    Friend WithEvents VideoGuideLabel As System.Windows.Forms.Label
    Friend WithEvents FLinkGuideLabel As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsHelp10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSelect5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SpOpenBtn2 As System.Windows.Forms.Button
    Friend WithEvents SpOpenBtn1 As System.Windows.Forms.Button
    Friend WithEvents Timer_SpContainer As System.Windows.Forms.Timer
    Friend WithEvents SpCloseBtn2 As System.Windows.Forms.Button
    Friend WithEvents SpCloseBtn1 As System.Windows.Forms.Button
    Friend WithEvents TsBack9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsGroupSel5 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents pfNoPhotoLbl As System.Windows.Forms.Label
    Friend WithEvents Timer_MpFadeIn As System.Windows.Forms.Timer
    Friend WithEvents TsPhraseSel9 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents PhotoGuidePic As System.Windows.Forms.PictureBox
    Friend WithEvents VideoGuidePic As System.Windows.Forms.PictureBox
    Friend WithEvents tsMySchedule As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnMySchedule As ToolStripMenuItem
    Friend WithEvents FileSystemWatcher1 As IO.FileSystemWatcher
    Friend WithEvents tsMySchedule10 As ToolStripButton
    Friend WithEvents FileSystemWatcher3 As System.IO.FileSystemWatcher
End Class
End Namespace
