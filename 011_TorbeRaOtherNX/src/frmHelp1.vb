' Shows a small speech-balloon help window beside the mouse pointer and fades it in. The caller
' sets syoriLink before the form loads. Load then picks one of three illustrations and help texts,
' positions the window, clips it to the balloon outline in HelpInitSub, and starts Timer2, whose
' ticks raise the opacity. The Paint handler draws the border along the same outline, and clicking
' the form or its label closes it.
Imports System.Drawing.Drawing2D
Imports TRZR_ClassLibrary
Public Class frmHelp1
    ''' <summary>
    ''' Only topics 5, 11 and 12 have content; any other value leaves every image hidden and Label2
    ''' showing its designer text.
    ''' </summary>
    Dim syoriLinkSave As Integer
    ''' <summary>
    ''' Corner and tail size in pixels, not scaled by DPI, shared by the outline and the border
    ''' painting.
    ''' </summary>
    Dim XY As Integer = 40
    Dim Timer As Integer

    WriteOnly Property syoriLink()
        Set(ByVal value)
            syoriLinkSave = value
        End Set
    End Property

    Private Sub frmHelp1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dm As New DarkMode
        dm.ControlDarkMode(Module1.DarkMode, Me, Module1.BaseMiddleColor2, Module1.BaseMiddleColor2)
        Me.Opacity = 0
        ' The window's left edge is placed 120 DPI-scaled pixels left of the pointer and its
        ' bottom 8 pixels above it. It is then pulled back inside the primary screen's work area
        ' at the top and right.
        Me.Location = New System.Drawing.Point(Cursor.Position.X - 120 * perDpiX, Cursor.Position.Y - Me.Height - 8 * 1)
        If Me.Top < 0 Then
            Me.Top = 0
        End If
        If Me.Right > Screen.PrimaryScreen.WorkingArea.Width Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        End If
        HelpInitSub()

        Label2.BorderStyle = BorderStyle.None
        ' All three images share Image11's position and start hidden, so only the one for the
        ' chosen topic shows.
        Image5.Location = Image11.Location
        Image10.Location = Image11.Location
        Image11.Location = Image11.Location
        Image5.Visible = False
        Image10.Visible = False
        Image11.Visible = False
        Select Case syoriLinkSave
            Case 5
                Image5.Visible = True
                Label2.Text = "◆最初に次のいずれかを選択して下さい。" + vbCrLf _
                            + "　①既存のファイルをリンクする" + vbCrLf _
                            + "　②既存のフォルダをリンクする" + vbCrLf _
                            + "　③徒然Diary.NXの日記をリンクする" + vbCrLf _
                            + "◆ﾌｧｲﾙをﾘﾝｸする場合はﾎﾞﾀﾝを押してﾌｧｲﾙを選択して下さい。" + vbCrLf _
                            + "　ﾌｫﾙﾀﾞをﾘﾝｸする場合はﾎﾞﾀﾝを押してﾌｫﾙﾀﾞを選択して下さい。" + vbCrLf _
                            + "　日記をﾘﾝｸする場合はその日付を選択して下さい。" + vbCrLf _
                            + "◆見出しにはﾌｧｲﾙ名やﾌｫﾙﾀﾞ名や日付がﾃﾞﾌｫﾙﾄで設定されますので、" + vbCrLf _
                            + "　必要に応じて修正して下さい｡" + vbCrLf _
                            + "◆ｸﾘｱﾎﾞﾀﾝを押すとその行の内容を消去することができます｡"
            Case 11
                Image10.Visible = True
                Label2.Text = "◆定形の文章をﾃﾝﾌﾟﾚｰﾄとして登録しておくことができます。" + vbCrLf _
                            + "◆先にｺﾝﾃｷｽﾄﾒﾆｭｰを利用してﾃﾝﾌﾟﾚｰﾄのﾀｲﾄﾙを登録します。" + vbCrLf _
                            + "◆ﾃﾝﾌﾟﾚｰﾄはﾘｯﾁﾃｷｽﾄ形式のためお好きなﾌｫﾝﾄｻｲｽﾞやｶﾗｰの文章を登録しておけます。右ｸﾘｯｸするとそのためのﾒﾆｭｰが表示されます。" + vbCrLf _
                            + "◆ﾃﾝﾌﾟﾚｰﾄには日付と時刻を示す｢指示記号｣を含めることができ､それらは日記への挿入時にその時の日付や時刻に置き換えられます｡記号は､#YY/M/D#､#Y/M/D#､#H:N#､#AMPM#の4種類です｡" + vbCrLf _
                            + "◆ﾃﾝﾌﾟﾚｰﾄにはﾃｷｽﾄだけでなく､画像を登録することもできます｡" + vbCrLf _
                            + "◆ｳｨﾝﾄﾞｳの位置とｻｲｽﾞは自由に設定できます。"
            Case 12
                Image11.Visible = True
                Label2.Text = "★30種類のお天気ﾏｰｸを用意しました。微妙なお天気は難しいかもしれませんが､おおよその天候であれば十分だろうと思います｡" + vbCrLf _
                            + "★気温は整数値､あるいは小数値で記録できます｡" + vbCrLf _
                            + "★ｺﾒﾝﾄはお天気に関する補足など自由に利用して下さい｡" + vbCrLf _
                            + "★入力したお天気は､ﾒｲﾝ画面の見出しとﾉｰﾄﾋﾞｭｰ､ﾏﾙﾁﾋﾞｭｰに表示され、日記帳にも印刷されます｡" + vbCrLf _
                            + "★お天気情報は､2001/1/2以降に限って入力することができます｡" + vbCrLf _
                            + "★より詳細な気象状況を記録したい場合は「気象状況の記録」機能を利用して下さい｡1日を6回に分けて記録できる他､ｸﾞﾗﾌ化等のﾋﾞｭｰｱ機能も装備しています｡"

        End Select
        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Opacity is set before the counter advances, so 40 ticks of 25 ms step it from 0 to 0.975
        ' over about a second before the timer stops.
        Me.Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If
    End Sub
    Private Sub frmHelp1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        HelpPaintSub(e)
    End Sub
    Private Sub HelpInitSub()
        Dim g As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        With g
            .StartFigure()
            ' The body ends XY above the form's bottom, leaving the lowest XY band for the tail.
            ' With XY at 40, the tail runs from the body's bottom at x 160 down to the form's
            ' bottom at x 120 and straight back up. The path then joins it to the bottom-left arc.
            .AddArc(New Rectangle(0, 0, XY, XY), 180, 90) ' StartAngle 180, SweepAngle 90
            .AddArc(New Rectangle(Me.Width - XY, 0, XY, XY), -90, 90) ' StartAngle -90, SweepAngle 90
            .AddArc(New Rectangle(Me.Width - XY, Me.Height - XY - XY, XY, XY), 0, 90) ' StartAngle 0, SweepAngle 90
            .AddLine(XY * 4, Me.Height - XY, XY * 3, Me.Height)
            .AddLine(XY * 3, Me.Height, XY * 3, Me.Height - XY)
            .AddArc(New Rectangle(0, Me.Height - XY - XY, XY, XY), 90, 90) ' StartAngle 90, SweepAngle 90
            .CloseFigure()
        End With
        Dim r As New Region(g)
        Me.Region = r

        r.Dispose()
        g.Dispose()
    End Sub
    Private Sub HelpPaintSub(ByRef e As System.Windows.Forms.PaintEventArgs)

        Dim g = e.Graphics
        Dim p As New Pen(Color.FromArgb(88, 88, 88), 3)
        ' Only the bottom edge, the tail's slant, the bottom-right corner and the right edge get a
        ' border. The -1 and -2 offsets pull the 3-pixel pen inward from the clipped outline.
        g.DrawLine(p, 0, Me.Height - XY - 2, XY * 3, Me.Height - XY - 2)
        g.DrawLine(p, XY * 3 - 2, Me.Height, XY * 4 - 1, Me.Height - XY - 2)
        g.DrawLine(p, XY * 4 - 1, Me.Height - XY - 2, Me.Width - CInt(XY / 2), Me.Height - XY - 2)
        g.DrawArc(p, Me.Width - XY - 1, Me.Height - XY - XY - 1, XY - 1, XY - 1, 0, 90)
        g.DrawLine(p, Me.Width - 2, Me.Height - XY - 1, Me.Width - 2, 0)


        p.Dispose()
    End Sub
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub frmHelp1_Click(sender As Object, e As EventArgs) Handles Me.Click
        Me.Close()
    End Sub
End Class
