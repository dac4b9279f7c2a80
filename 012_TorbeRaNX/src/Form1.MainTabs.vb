' Declares, in one part of Form1, a tab control, four tab pages, two picture boxes and a label as
' public WithEvents fields, so that methods with Handles clauses can receive their events.
Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Public WithEvents TabPage22 As System.Windows.Forms.TabPage
    Public WithEvents Image27 As System.Windows.Forms.PictureBox
    Public WithEvents TabPage21 As System.Windows.Forms.TabPage
    Public WithEvents TabPage23 As System.Windows.Forms.TabPage
    Public WithEvents TabPage24 As System.Windows.Forms.TabPage
    Public WithEvents Image28 As System.Windows.Forms.PictureBox

    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
End Class
End Namespace
