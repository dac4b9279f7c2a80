' Declares the form's shared state: timer-loop flags for sequential loading and file writing, a
' modeless-dialog counter, control arrays for links, video window sizing values, and
' accessory-program Process objects. It also holds the designer constructor and Dispose. These
' fields are shared by every part of the partial class.
Option Explicit On
Option Strict On

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits Form


    'Timer1_Tick内でファイルの読込逐次処理中時に、「逐次処理中」かどうかを表すフラグ
    Dim LoadSw As Boolean = False

    ''メニュー等に表示される逐次処理の動画のインデックス
    Private curVideoIdx As Integer = -1

    'モードレスダイアログの表示数
    Public ModeLessCtr As Integer = 0

    Private pfTimer1Save As Boolean = False 'Timer1の時の処理の内、ファイル書込等を行っている最中は、実行抑止のため

#Region "動画再生"
    'ビデオウィンドウの作成方法とサイズ調節
    Private LocationSizeArray(3) As Integer
    Private pfNextBackSw As Integer = 0
#End Region

    'リンクアイコン
    Public Body1Buffer(7) As RichTextBox
    ''' <summary>
    ''' A bound of (2) gives three slots, indices 0 to 2, and each slot starts as Nothing.
    ''' </summary>
    Public LinkLabel1(2) As LinkLabel
    Public LinkIcon1(2) As PictureBox

    'PC付属品
    Private WithEvents pr_Memo As Process = New Process()            'メモ帳
    ''' <summary>
    ''' Each Process is created with the form, and WithEvents lets Handles clauses receive its
    ''' events.
    ''' </summary>
    Private WithEvents pr_Operation As Process = New Process()        '操作マニュアル
    Private WithEvents pr_NewPc As Process = New Process()            'パソコン付属品
    Private WithEvents pr_MyPlan As Process = New Process()           'わたしのプラン
    Private WithEvents pr_MyGarden As Process = New Process()         'わたしの庭
    Private WithEvents pr_IDKeeper As Process = New Process()         'ID Keeper 
    Private WithEvents pr_sndVol As Process = New Process()           'ボリュームコントロール
    Private WithEvents sndVolTimer As Timer = New Timer()
    'スケジュール
    Private WithEvents pr_MySchedule As Process = New Process()         'MySchedule

    '動画ウインドウ操作用
    Private msgFilter As New MyMessageFilter

#Region "IMEの設定"
    ''' <summary>
    ''' 現在のIMEの状態を返す。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ImeCondition() As Boolean = False
#End Region

    'ローダビルボタン
    Private ReDrawType(2) As Integer

    'ドラッグエリア--------------------
    Private StartPoint As Point = Point.Empty
    'ドラッグ中のファイル名--------------------

    'Windows フォーム デザイナで必要です。

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, Dispose was called from finalization, so managed components
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base Dispose still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
