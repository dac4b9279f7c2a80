' Shows a small settings dialog for the multi-view display, placed at the upper left of the
' cursor. It holds three shared settings: a row choice (0–3), a line-break choice (0 or 1) and a
' thumbnail flag (0 or 1). Any user click enables the apply button, which then serves as the
' unsaved-changes flag. Applying writes the values back, saves them and refreshes the open
' multi-view form.
#Region "Imports ステートメント"
Imports System
Imports TRZR_ClassLibrary
#End Region
Public Class frmTool1
#Region "定数及び変数定義"
    ''' <summary>
    ''' Two slots, indexed directly by multiViewCrLf.
    ''' </summary>
    Dim Radio1(1) As RadioButton
    ''' <summary>
    ''' Four slots (0–3), indexed directly by multiViewRows.
    ''' </summary>
    Dim Radio3(3) As RadioButton
#End Region

#Region "共通プロシージャ"
    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTool1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' カーソル位置の左にフォームを表示
        Me.Location = New Point(Cursor.Position.X - Me.Width, CInt(Cursor.Position.Y - Me.Height - 30 * perDPIY))

        '見た目を調整
        CornerRoundSub(Me)    '四隅を丸くする
        ' Must run before the initial checks below, because the arrays hold Nothing until this
        ' fills them.
        controlArrayDefineSub()

        '初期設定
        Radio1(multiViewCrLf).Checked = True
        ' A saved row value outside 0–3 would raise an index error here.
        Radio3(multiViewRows).Checked = True

        ' Any nonzero stored value shows as checked.
        CheckBox1.Checked = IIf(multiViewThumb = 0, False, True)
        ' Starts disabled so that closing without any click asks no question.
        tekiyoBtn.Enabled = False
    End Sub

    ''' <summary>
    ''' フォームペイントイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub frmTool1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) _
             Handles MyBase.Paint
        Dim gr As New Gradation
        ' Repaints the gradient background each time the form is painted.
        gr.ControlGradation(Me, e.Graphics, BaseMiddleColor2, SystemColors.Control, SystemColors.Control, 3)
    End Sub

    ''' <summary>
    ''' clickイベントでClose実行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub closeBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 適用していない設定があればメッセージを表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmTool1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Still enabled means changes were clicked but not applied.
        If tekiyoBtn.Enabled = True Then
            If MsgBox("更新されていない設定があります。終了しても良いですか？", vbYesNo + vbQuestion, "徒然Diary.NX") = vbNo Then
                ' Keeps the dialog open.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' ラジオボタンチェックイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Radio1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any click counts as a change, even re-clicking the already selected option.
        tekiyoBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' ラジオボタンチェックイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Radio3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        tekiyoBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' チェックボックスチェックイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        tekiyoBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' 適用ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub tekiyoBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tekiyoBtn.Click

        '変数に代入
        multiViewRows = IIf(Radio3(0).Checked = True, 0, IIf(Radio3(1).Checked = True, 1, IIf(Radio3(2).Checked = True, 2, 3)))
        ' Rows above take the first checked of Radio3(0)–(2), else 3; for example, Radio3_2 gives
        ' 2.
        multiViewCrLf = IIf(Radio1(0).Checked = True, 0, 1)
        multiViewThumb = IIf(CheckBox1.Checked = True, 1, 0)

        'レジストリに保存
        SaveSetting("TorbeRa.NP", "MultiView", "MultiViewRows", CStr(multiViewRows))
        ' All three values go to the same application and section keys, stored as strings.
        SaveSetting("TorbeRa.NP", "MultiView", "MultiViewCrlf", CStr(multiViewCrLf))
        SaveSetting("TorbeRa.NP", "MultiView", "MultiViewThumb", CStr(multiViewThumb))

        '「起動中フォームの更新」
        fmMultiView.frmMultiview_Resize(fmMultiView, New System.EventArgs)
        ' The resize call runs first so the layout uses the new row count before the display is
        ' redrawn for currDate.
        fmMultiView.Disp12Sub(currDate)
        '再描画
        tekiyoBtn.Enabled = False
        tekiyoBtn.Enabled = False
    End Sub
#End Region

#Region "ユーザ定義プロシージャ"
    ''' <summary>
    ''' コントロール配列代入
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub controlArrayDefineSub()

        'Radio1
        Radio1(0) = Radio1_0
        Radio1(1) = Radio1_1

        ' Attached at runtime so both buttons share one handler.
        AddHandler Radio1_0.Click, AddressOf Radio1_Click
        AddHandler Radio1_1.Click, AddressOf Radio1_Click
        'Radio3
        Radio3(0) = Radio3_0
        Radio3(1) = Radio3_1
        Radio3(2) = Radio3_2
        Radio3(3) = Radio3_3
        ' All four row buttons share one handler.
        AddHandler Radio3_0.Click, AddressOf Radio3_Click
        AddHandler Radio3_1.Click, AddressOf Radio3_Click
        AddHandler Radio3_2.Click, AddressOf Radio3_Click
        AddHandler Radio3_3.Click, AddressOf Radio3_Click
    End Sub
#End Region

End Class
