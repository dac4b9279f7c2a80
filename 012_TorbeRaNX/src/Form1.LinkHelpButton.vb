' Declares one picture box field on the partial Form1 window class.
Option Explicit On
Imports TALNOREL_ClassLibrary.TALNOREL_ClassLibrary_Net
Imports System.Drawing.Imaging
Imports TorbeRa.NX.Inifile_Ope

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "フォームオブジェクト"
    ''' <summary>
    ''' WithEvents lets methods handle this control's events through Handles clauses.
    ''' </summary>
    Public WithEvents HelpBtn9 As System.Windows.Forms.PictureBox
#End Region

End Class
End Namespace
