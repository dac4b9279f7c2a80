Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainThickBorderTop As System.Windows.Forms.Label
    Friend WithEvents DiaryListThickBottom As System.Windows.Forms.Label
    Friend WithEvents DiaryListThickTop As System.Windows.Forms.Label
    Friend WithEvents MyPhraseThickBottom As System.Windows.Forms.Label
    Friend WithEvents MyPhraseThickTop As System.Windows.Forms.Label
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator81 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator67 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnDiary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDiaryPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDiaryExport As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnAllSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDiarySearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPhotoSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnVideoSearch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnFileLinkSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsFileLinkSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FavMarkImg As PictureBox
    Public WithEvents sbFavorite As ToolStripButton
    Friend WithEvents tsBGMControl As ToolStripButton
    Friend WithEvents tsBGMSelect As ToolStripComboBox
    Friend WithEvents tsBGMVolume As ToolStripButton
    Friend WithEvents ToolStripSeparator66 As ToolStripSeparator
    Friend WithEvents tsOneTouchFontAdd As ToolStripButton
    Friend WithEvents tsOneTouchFont1 As ToolStripButton
    Friend WithEvents tsOneTouchFont2 As ToolStripButton
    Friend WithEvents tsOneTouchFont3 As ToolStripButton
    Friend WithEvents mnOneTouchFontAdd As ToolStripMenuItem
    Friend WithEvents tsEditor As ToolStripMenuItem
    Friend WithEvents csTextEditor As ToolStripMenuItem
    Friend WithEvents csRtfEditor As ToolStripMenuItem
    Friend WithEvents csFontSetting As ToolStripMenuItem
    Friend WithEvents csFont As ToolStripMenuItem
    Friend WithEvents csFontColor As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator70 As ToolStripSeparator
    Friend WithEvents csOneTouchFont1 As ToolStripMenuItem
    Friend WithEvents csOneTouchFont2 As ToolStripMenuItem
    Friend WithEvents csOneTouchFont3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator83 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator84 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator52 As ToolStripSeparator
    Friend WithEvents mnNewPC As ToolStripMenuItem
    Friend WithEvents tsNewPcHelp As ToolStripButton
    Friend WithEvents tsPopup8 As ToolStripButton
    Friend WithEvents tsMemorial As ToolStripButton
    Friend WithEvents tsOneTouchFontUndo As ToolStripButton
    Friend WithEvents ToolStripSeparator86 As ToolStripSeparator
End Class
End Namespace
