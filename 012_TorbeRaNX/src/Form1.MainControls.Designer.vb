Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents csOneTouchFontUndo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CalendarBase1 As System.Windows.Forms.Panel
    Public WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Public WithEvents LinkLabel1_2 As System.Windows.Forms.LinkLabel
    Public WithEvents LinkLabel1_1 As System.Windows.Forms.LinkLabel
    Public WithEvents LinkLabel1_0 As System.Windows.Forms.LinkLabel
    Public WithEvents LinkIcon1_2 As System.Windows.Forms.PictureBox
    Public WithEvents LinkIcon1_1 As System.Windows.Forms.PictureBox
    Public WithEvents LinkIcon1_0 As System.Windows.Forms.PictureBox
    Public WithEvents tsBiorhythm As System.Windows.Forms.ToolStripButton
    Public WithEvents mnBiorhythm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnStrTemplate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents BasePanel As System.Windows.Forms.Panel
    Public WithEvents mnIconImageAdd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsIconImageAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents tsIconImage As System.Windows.Forms.ToolStripDropDownButton
    Public WithEvents TZBoardRTB As System.Windows.Forms.RichTextBox
    Public WithEvents Body1 As System.Windows.Forms.RichTextBox
    Public WithEvents Topics1 As System.Windows.Forms.RichTextBox
    Public WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Public WithEvents tsWordStoreAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents tsFaceMarkAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator87 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsStrTemplate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator88 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sbDiaryCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator90 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnDiaryCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoPaste1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoPaste2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator89 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnPhotoPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPhotoPaste1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPhotoPaste2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsPhotoPaste As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsPhotoPaste1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsPhotoPaste2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnVideoMainte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnIwaiHosei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TZBoardPanel As Panel
End Class
End Namespace
