' Shows a borderless help balloon just above the mouse cursor, with its text chosen by syoriLink.
' That value must be set before the form loads, because Load reads it. Load applies dark-mode
' colours, positions the form, cuts its outline into a rounded box with a downward tail, fills
' Label2, then starts Timer2, whose ticks raise Opacity from zero. Paint draws a gray edge along
' the bottom, tail and right side, and a click on the form or the label closes it.
Imports TALNOREL_ClassLibrary


Public Class frmHelp
    '処理内容⇒0.処理なし  1.正常範囲設定 2.目盛設定 3.3汎用項目設定
    Private SyoriLinkSave As Byte

    ''' <summary>
    ''' Diameter of each rounded corner arc and height of the tail below the body; the tail spans x
    ''' from 3*XY to 4*XY, that is 120 to 160 pixels.
    ''' </summary>
    Private XY As Integer = 40
    ''' <summary>
    ''' Fade-in tick counter, reset to 0 in Load and stopped when it reaches 40.
    ''' </summary>
    Private Timer As Integer

    'ポイント
    Public MousePoint As Point

    Public WriteOnly Property syoriLink As Object   '処理内容⇒0.処理なし  1.正常範囲設定 2.目盛設定 3.3汎用項目設定
        Set(value As Object)
            ' The Object value converts to Byte here; in Load, 1 and 2 select help text and any
            ' other value leaves Label2 as designed.
            SyoriLinkSave = value
        End Set
    End Property


    Private Sub FrmHelp_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        Dim DarkMode1 As New DarkMode
        With DarkMode1
            Call .ControlDarkMode(DarkMode, Me, BaseMiddleColor2, BaseMiddleColor2)
        End With

        'カーソル位置からフォームの高さ分を差し引いた値がフォームの上端位置になる
        Me.Opacity = 0
        ' With Opacity at 0 the form moves before it shows; its bottom, where the tail tip is,
        ' lands 8 pixels above the cursor.
        Me.Top = System.Windows.Forms.Cursor.Position.Y - Me.Height - 8
        Me.Left = System.Windows.Forms.Cursor.Position.X - (140 * perDPIX)

        Call HelpInitSub()
        Label2.BorderStyle = BorderStyle.None
        Select Case SyoriLinkSave   '処理内容⇒0.処理なし  1.正常範囲設定 2.目盛設定 3.3汎用項目設定
            Case 1
                Label2.Text = "★目盛の最大値と最小値は環境設定ﾀﾞｲｱﾛｸﾞで適宜設定し直すことができます｡自分の状態に合わせて適切な値を設定して下さい｡" &
                                vbNewLine & "★正常値には個人差があるため、正常範囲の初期値はあくまでも参考値です｡自分の健康状態に合わせて設定し直して下さい。" &
                                vbNewLine & "★3個の汎用項目は､例えば血糖値､歩行数などといったような任意のﾃﾞｰﾀを記録することができます｡" &
                                vbNewLine & "★週平均は「週の合計値÷値が入力されている日数」で算出(四捨五入)した値であり､未入力の日は含みません｡" &
                                vbNewLine & "また週のはじまりは月曜日に固定であり､｢服用薬｣と｢体調｣はその週で最初にあらわれた日のものです。"
            Case 2
                Label2.Text = "★この機能により外部媒体に出力したﾃﾞｰﾀはそのまま他のｿﾌﾄで利用することができます｡一般のｱﾌﾟﾘｹｰｼｮﾝｿﾌﾄで処理する場合はそのｿﾌﾄが扱えるﾌｫｰﾏｯﾄでなければなりませんがMS-Excelなどのｵﾌｨｽｿﾌﾄの場合はそのまま利用可能です｡" &
                                vbNewLine & "★拡張子が「csv」のﾌｧｲﾙとして出力されますので、MS-Excelがｲﾝｽﾄｰﾙされているのであれば､ﾌｧｲﾙをﾀﾞﾌﾞﾙｸﾘｯｸするだけでExcelが起動します｡「ｴﾃﾞｨﾀで開く」機能を利用しても同じです｡" &
                                vbNewLine & "★印刷して医療機関へお持ちになる場合などは､一旦､MS-Excelなどのｵﾌｨｽｿﾌﾄで開いた後､必要に応じて成形→印刷､といった方法をお勧めします｡"
        End Select

        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' Opacity rises by 0.025 on each 25 ms tick, so the 40 ticks take about one second.
        Me.Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If

    End Sub

    'フォームエリアを描画
    Private Sub frmHelp1_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        Call HelpPaintSub(e)       'フォームエリアを描画

    End Sub

    Private Sub HelpInitSub()

        'フォームエリアを作成(三角)
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath
        gp.StartFigure()
        gp.AddArc(New Rectangle(0, 0, XY, XY), 180, 90)     '楕円図形を追加　XYのArc⇒左上、右上、右下、左下
        gp.AddArc(New Rectangle(Me.Width - XY, 0, XY, XY), -90, 90)   '楕円図形を追加
        ' Bottom corners sit at Height - 2*XY, leaving the lowest XY pixels for the tail alone.
        gp.AddArc(New Rectangle(Me.Width - XY, Me.Height - XY - XY, XY, XY), 0, 90)     '楕円図形を追加
        gp.AddLine(XY * 4, Me.Height - (XY), XY * 3, Me.Height)     '直線図形を追加｜┘
        gp.AddLine(XY * 3, Me.Height, XY * 3, Me.Height - (XY))     '直線図形を追加└┘
        gp.AddArc(New Rectangle(0, Me.Height - XY - XY, XY, XY), 90, 90)     '楕円図形を追加
        gp.CloseFigure()
        Dim MovableRoundedRectangle As Region = New Region(gp)
        'この領域をコントロールに適用する
        Me.Region = MovableRoundedRectangle
        MovableRoundedRectangle.Dispose()
        gp.Dispose()
    End Sub
    Private Sub HelpPaintSub(ByRef e As PaintEventArgs)

        Dim g As Graphics = e.Graphics
        ' A 3-pixel gray pen; only the bottom edge, tail, lower-right corner and right side are
        ' drawn, and the other edges show just the region cut.
        Dim p As Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(88, Byte), Integer)), 3)

        'コントロールの枠を描画
        g.DrawLine(p, 0, (Me.Height - (XY)) - 2, XY * 3, (Me.Height - (XY)) - 2)      '直線描画
        g.DrawLine(p, (XY * 3) - 2, Me.Height, (XY * 4) - 1, Me.Height - (XY) - 2)    '直線描画
        g.DrawLine(p, (XY * 4) - 1, Me.Height - (XY) - 2, Me.Width - CInt(XY / 2), Me.Height - (XY) - 2) '直線描画
        g.DrawArc(p, Me.Width - XY - 1, Me.Height - XY - XY - 1, XY - 1, XY - 1, 0, 90)  '楕円描画
        g.DrawLine(p, Me.Width - 2, Me.Height - (XY) - 1, Me.Width - 2, 0)   '直線描画

        p.Dispose()

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Call Me.Close()
    End Sub

    Private Sub FrmHelp_Click(sender As Object, e As EventArgs) Handles Me.Click
        Call Me.Close()
    End Sub
End Class
