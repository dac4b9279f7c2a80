' Declares the configuration form's load flag, a five-entry BGM file name work area and five-slot
' control arrays, and builds the designer components when the form is constructed.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Web

Namespace TorbeRa.NX
Partial Public Class frmConfiguration

    Dim loadSw As Boolean = False

    'BGMファイル名一時保管エリア
    Dim bgmFileNameWork(4) As String

    ''' <summary>
    ''' Each control array has upper bound 4, so it holds five slots indexed 0 to 4, all Nothing
    ''' until assigned.
    ''' </summary>
    Private Label14(4) As System.Windows.Forms.Label
    Private clearBtn(4) As System.Windows.Forms.Button
    Private Check4(4) As System.Windows.Forms.CheckBox
    Private Text9(4) As System.Windows.Forms.TextBox
    Private Btn2(4) As System.Windows.Forms.Button
    Private Combo1(4) As System.Windows.Forms.ComboBox

    Public Sub New()
        'この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub
End Class
End Namespace
