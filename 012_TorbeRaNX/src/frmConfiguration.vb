' Declares fields of a Windows Forms configuration form: event-capable controls, a timer, and
' private string, integer, color and Boolean fields.
Imports System
Imports System.Math

Namespace TorbeRa.NX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。

    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents HelpBtn1 As System.Windows.Forms.PictureBox
    Friend WithEvents HelpBtn2 As System.Windows.Forms.PictureBox
    Friend WithEvents HelpBtn3 As System.Windows.Forms.PictureBox
    Friend WithEvents HelpBtn4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can change these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer_SpContainer1 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage05 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Dim at class level makes these fields private to each form instance, starting as Nothing for
    ''' strings, 0 for integers and False for Booleans.
    ''' </summary>
    Dim TALNOREL_PathWork As String
    Dim currentTab As Integer
    Dim folderName As String
    Dim tBoxBgColorSave As Color
    Dim DarkModeSave As Boolean

    Dim ListVisibleFlagSave As Boolean
    Dim MyPhraseVisibleFlagSave As Boolean
    Dim PFrameVisibleFlagSave As Boolean
    Dim TzBoardVisibleFlagSave As Boolean
    Dim KinenVisibleFlagSave As Boolean

    ''' <summary>
    ''' TextOnlyDirection is a String, not a Boolean like its neighbours, so it starts as Nothing
    ''' rather than False.
    ''' </summary>
    Dim TextOnlyFlagSave As Boolean
    Dim TextOnlyDirection As String
End Class
End Namespace
