' Declares part of the main form's control fields (a tab page, panels, labels, picture boxes, a
' tab control and timers) as WithEvents members, so handlers in other parts of the partial class
' can attach to them through Handles clauses.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Web
Imports System.Threading

Imports TALNOREL_ClassLibrary.ClassAppConfig
Imports TALNOREL_ClassLibrary.ClassFolder
Imports TALNOREL_ClassLibrary.Sub_Library

Namespace TorbeRa.NX
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	Public WithEvents TabPage20 As System.Windows.Forms.TabPage
	Public WithEvents Panel7 As System.Windows.Forms.Panel
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Image11 As System.Windows.Forms.PictureBox
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents Label40 As System.Windows.Forms.Label
	''' <summary>
	''' Timer3, like Timer1 and Timer2, raises Tick on the UI thread only while enabled, so its
	''' handlers can touch these controls directly.
	''' </summary>
	Public WithEvents Timer3 As System.Windows.Forms.Timer
	Public WithEvents Label42 As System.Windows.Forms.Label
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents HelpBtn10 As System.Windows.Forms.PictureBox
	Public WithEvents HelpBtn12 As System.Windows.Forms.PictureBox
	Public WithEvents Panel6 As System.Windows.Forms.Panel
	Public WithEvents Image5 As System.Windows.Forms.PictureBox
	Public WithEvents TabControl3 As System.Windows.Forms.TabControl
	Public WithEvents Timer2 As System.Windows.Forms.Timer
#End Region
End Class
End Namespace
