' Shows balloon tooltips for the toolbar buttons. When the mouse enters a handled button, its name
' picks a Japanese description, and that text is set on ToolStrip1 as a whole. Moving the mouse
' over the toolbar sets empty text, which clears the tip. The Popup handler then forces every tip
' to a fixed size.
Option Strict Off
Option Explicit On

Imports System.Security.Permissions
Imports TALNOREL_ClassLibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Private Sub ToolStrip1_MouseEnter_ToolTip(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsSettei.MouseEnter, tsSearch.MouseEnter, tsIconImage.MouseEnter, tsFaceMark.MouseEnter, tsWordInsert.MouseEnter
        ToolTip1.AutoPopDelay = 5000 '表示時間(5秒間)
        ToolTip1.IsBalloon = True  '吹き出し形式
        ' sender is an Object, so reading .name here relies on late binding, which Option Strict
        ' Off permits. A name with no matching Case leaves the current text unchanged.
        Select Case sender.name
            Case "tsExit"
                ' The tip is set on ToolStrip1 rather than on the button because SetToolTip needs
                ' a Control, and ToolStripItems are not Controls.
                ToolTip1.SetToolTip(Me.ToolStrip1, "ウィンドウを閉じる")
            Case "tsClose"
                ToolTip1.SetToolTip(Me.ToolStrip1, "フォルダを閉じる")
            Case "tsOpen"
                ToolTip1.SetToolTip(Me.ToolStrip1, "全てのフォルダを開く")
            Case "tsPreview"
                ToolTip1.SetToolTip(Me.ToolStrip1, "開いているメモを印刷用にプレビューする")
            Case "tsPageSet"
                ToolTip1.SetToolTip(Me.ToolStrip1, "印刷用に用紙サイズ、向きなどをページ設定する")
            Case "tsUndo"
                ToolTip1.SetToolTip(Me.ToolStrip1, "直前の操作を無視してもとに戻る")
            Case "tsRedo"
                ToolTip1.SetToolTip(Me.ToolStrip1, "操作をやり直す")
            Case "tsGrid"
                ToolTip1.SetToolTip(Me.ToolStrip1, "横罫線の表示・非表示を切り替える")
            Case "tsWordInsert"
                ToolTip1.SetToolTip(Me.ToolStrip1, "単語ストアから挿入する")
            Case "tsFaceMark"
                ToolTip1.SetToolTip(Me.ToolStrip1, "顔文字を挿入する")
            Case "tsIconImage"
                ToolTip1.SetToolTip(Me.ToolStrip1, "アイコン画像を挿入する")
            Case "tsSearch"
                ToolTip1.SetToolTip(Me.ToolStrip1, "テキストの検索を行う")
            Case "tsEditor"
                ToolTip1.SetToolTip(Me.ToolStrip1, "開いているメモをエディタで開く")
            Case "tsShortCut"
                ToolTip1.SetToolTip(Me.ToolStrip1, "徒然メモのショートカットキーをデスクトップ上に作成する")
            Case "tsSettei"
                ToolTip1.SetToolTip(Me.ToolStrip1, "環境設定ダイアログを開く")
        End Select
    End Sub
    Private Sub ToolStrip1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        'ToolTip消す
        Me.ToolTip1.SetToolTip(Me.ToolStrip1, "")
    End Sub
    ''' <summary>
    ''' Popup runs before the tip appears, so the size set here replaces the measured one; a long
    ''' description is still shown in a 500×50 box.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        e.ToolTipSize = New System.Drawing.Size(500, 50) 'ツールチップのサイズを500×50ピクセルに
    End Sub
End Class
