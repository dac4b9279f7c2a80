' Shows a small borderless help popup near the mouse pointer, with one picture and one block of
' text chosen by a topic number that the caller sets through syoriLink. Load applies dark-mode
' colours, cuts the window to a speech-bubble outline, picks the page and starts Timer2. Timer2
' then fades the window in from fully transparent. Paint draws a gray edge along the bottom and
' right sides, and a click on the form or on Label2 closes it.
Option Explicit On
Public Class frmHelp
    ''' <summary>
    ''' Only stored here and read in Load, so it must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property syoriLink
        Set(ByVal Value)
            syoriLinkSave = Value
        End Set
    End Property

    Private syoriLinkSave As Integer
    ''' <summary>
    ''' Corner-arc diameter and height of the pointer band at the top of the window, in pixels.
    ''' </summary>
    Private XY As Integer = 40
    ''' <summary>
    ''' Counts fade steps, from 0 to 40.
    ''' </summary>
    Private Timer As Integer

    Private Sub frmHelp2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dm As New TALNOREL_ClassLibrary.DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)

        If DarkMode Then Me.BackColor = BaseMiddleColor2
        ' Starts invisible so that Timer2 can fade the window in.
        Me.Opacity = 0
        ' The window goes 20 pixels below the pointer and is shifted left by half its width plus
        ' 20. For example, a pointer at (500,300) and a width of 400 give (280,320).
        Me.Location = New Point(Cursor.Position.X - Me.Width / 2 - 20, Cursor.Position.Y + 20)
        ' The outline uses the window size at this moment, so later resizing does not reshape it.
        Call HelpInitSub()
        Me.Label2.BorderStyle = BorderStyle.None
        ' All four pictures share one position and are hidden first, so only the case that matches
        ' is shown.
        Me.Image2.Location = Me.Image1.Location
        Me.Image10.Location = Me.Image1.Location
        Me.Image11.Location = Me.Image1.Location
        Me.Image1.Visible = False
        Me.Image2.Visible = False
        Me.Image10.Visible = False
        Me.Image11.Visible = False
        ' For any other value every picture stays hidden and Label2 keeps its designer text.
        Select Case syoriLinkSave
            Case 2 ' 文字入れ
                Me.Image2.Visible = True
                Me.Label2.Text = ""
                Me.Label2.Text = Me.Label2.Text & "◆この機能を使うとﾌｫﾄﾌﾚｰﾑの写真の上に任意の文字列を表示することができます｡"
                Me.Label2.Text = Me.Label2.Text & "記念写真に用意されている同様の文字入れ機能の場合は､"
                Me.Label2.Text = Me.Label2.Text & "写真に文字列を直接書き込んでしまいますが､この機能では写真と文字列を分けて管理します｡"
                Me.Label2.Text = Me.Label2.Text & "そのため文字列を消したり書き直したりすることが自由にできます｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆但し､文字列を書き込む際はその時点のﾌｫﾄﾌﾚｰﾑのｻｲｽﾞと写真の表示ｻｲｽﾞに従いますので､"
                Me.Label2.Text = Me.Label2.Text & "ﾌｫﾄﾌﾚｰﾑや写真のｻｲｽﾞを変えると写真と文字列の配置が不適切な状態になる可能性があります｡"
                Me.Label2.Text = Me.Label2.Text & "その場合は､文字列を消して再度入力し直す必要があります｡"

            Case 9
                Me.Image1.Visible = True
                Me.Label2.Text = ""
                Me.Label2.Text = Me.Label2.Text & "◆最近のﾃﾞｼﾞｶﾒは高機能化し､画素数も大変大きくなりましたので､購入時のままで撮影すると"
                Me.Label2.Text = Me.Label2.Text & "ﾌｧｲﾙｻｲｽﾞが非常に大きな写真が出来上がってしまいます。" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆印刷目的の場合は画素数が大きい方が良いのですが､"
                Me.Label2.Text = Me.Label2.Text & "PCで見るだけであれば大きな画素数は必要ありません｡"
                Me.Label2.Text = Me.Label2.Text & "ﾌｧｲﾙｻｲｽﾞが大きくなってPCの資源を食うばかりでﾒﾘｯﾄは少ないでしょう｡"
                Me.Label2.Text = Me.Label2.Text & "私の場合は長い方の辺を最大でも2048Pixel程度に設定するようにしています｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ﾏｳｽﾎｲｰﾙによる拡大縮小、ﾏｳｽﾄﾞﾗｯｸﾞによる移動もできます。" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ということで､この機能を利用すると写真の縦横のPixel数を適切な（お好みの）値に設定することができます｡"

            Case 10 ' トリミング
                Me.Image10.Visible = True
                Me.Label2.Text = ""
                Me.Label2.Text = Me.Label2.Text & "◆写真から気に入った部分だけを切り取りたい､あるいは余計な部分を削除したい､という時にこの｢ﾄﾘﾐﾝｸﾞ｣機能が有効です。" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆作業手順は次の通りです｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "①写真の周囲の黄色の太線上をﾏｳｽでﾎﾟｲﾝﾄするとｶｰｿﾙの形状が変化しますので､そのまま切り取る範囲をﾏｳｽでﾄﾞﾗｯｸﾞします｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "②必要に応じて①を繰り返します。" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "③ﾂｰﾙﾊﾞｰ上のﾄﾘﾐﾝｸﾞﾎﾞﾀﾝあるいはEnterｷｰでﾄﾘﾐﾝｸﾞを実行します｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ﾂｰﾙﾊﾞｰ上のｷｬﾝｾﾙﾎﾞﾀﾝまたはEscｷｰで操作を中断できます｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ﾏｳｽﾎｲｰﾙによる拡大縮小、ﾏｳｽﾄﾞﾗｯｸﾞによる移動もできます。"

            Case 11
                Me.Image11.Visible = True
                Me.Label2.Text = ""
                Me.Label2.Text = Me.Label2.Text & "◆寝呆けた様な写真をキリッとさせたい､露出不足の写真を調整したい､"
                Me.Label2.Text = Me.Label2.Text & "色合いを調整したい､といった場合にこの機能が有効です｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆画像処理は思った以上に奥が深く､市販の画像ｿﾌﾄのような高機能化"
                Me.Label2.Text = Me.Label2.Text & "は実現できなかったことをご承知の上でご利用下さい｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ｺﾝﾄﾗｽﾄ､色合い調整､ｶﾞﾝﾏ補正は直感的に操作できるため有効な機能です｡"
                Me.Label2.Text = Me.Label2.Text & "試行錯誤して自分に合った方法を習得して下さい｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ﾋｽﾄｸﾞﾗﾑは輝度やRGBの分布状態を示します｡興味のある方は参考にして下さい｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ｽﾌﾟﾘｯﾄﾊﾞｰで左右の領域のｻｲｽﾞを変更することができます｡" & vbCrLf
                Me.Label2.Text = Me.Label2.Text & "◆ﾏｳｽﾎｲｰﾙによる拡大縮小､ﾄﾞﾗｯｸﾞによる表示範囲変更もできます｡"

        End Select
        ' 40 ticks of 25 ms fade the window in over about one second.
        Me.Timer2.Interval = 25
        Me.Timer2.Enabled = True
        Me.Timer = 0

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' The last value set is 39 × 0.025 = 0.975, because the timer stops before a 40th step.
        Me.Opacity = Timer * 0.025
        Timer = Timer + 1
        If Timer = 40 Then Me.Timer2.Enabled = False
    End Sub

    Private Sub frmHelp1_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Call HelpPaintSub(e)
    End Sub

    Private Sub HelpInitSub()

        ' The body starts at y = XY (40). A line rises from (160,40) to a tip at (200,0) and drops
        ' back to (200,40), forming a tab above the body. Rounded corners sit at the other edges.
        Dim gp = New System.Drawing.Drawing2D.GraphicsPath()
        gp.StartFigure()
        gp.AddArc(New Rectangle(0, XY, XY, XY), 180, 90)
        gp.AddLine(XY * 4, XY, XY * 5, 0)
        gp.AddLine(XY * 5, 0, XY * 5, XY)
        ' The path joins this arc to the previous point with a straight top edge.
        gp.AddArc(New Rectangle(Me.Width - XY, XY, XY, XY), -90, 90)
        gp.AddArc(New Rectangle(Me.Width - XY, Me.Height - XY, XY, XY), 0, 90)
        gp.AddArc(New Rectangle(0, Me.Height - XY, XY, XY), 90, 90)
        gp.CloseFigure()
        Dim region As New Region(gp)
        ' Clicks and drawing outside this outline do not reach the window.
        Me.Region = region
        gp.Dispose()
    End Sub

    ''' <summary>
    ''' Draws on every repaint; the pen is disposed each time.
    ''' </summary>
    Private Sub HelpPaintSub(ByRef e As System.Windows.Forms.PaintEventArgs)
        ' Graphics オブジェクトの取得
        Dim g As Graphics = e.Graphics
        Dim p As Pen = New Pen(Color.Gray, 3)
        ' The lines are drawn 2 pixels inside the bottom and right edges so the 3-pixel pen stays
        ' within the clipped region. The arc follows the rounded bottom-right corner.
        g.DrawLine(p, 0, Me.Height - 2, Me.Width - 0, Me.Height - 2)
        g.DrawArc(p, Me.Width - XY, Me.Height - XY - 2, XY, XY, 0, 90)
        g.DrawLine(p, Me.Width - 2, Me.Height, Me.Width - 2, 0)
        p.Dispose()
    End Sub

    ''' <summary>
    ''' The label covers most of the window, so it closes the window like the form's own click does.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub frmHelp_Click(sender As Object, e As EventArgs) Handles Me.Click
        Me.Close()
    End Sub
End Class
