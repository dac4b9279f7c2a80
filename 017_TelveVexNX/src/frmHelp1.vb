' Shows a speech-balloon help popup above the mouse cursor, fades it in, and closes it on a click.
' The caller sets syoriLink before the form loads. Load then picks the picture and text for that
' value, cuts the window to the balloon shape through HelpInitSub, and starts Timer2, whose ticks
' raise the opacity. Paint draws a grey outline along the lower and right edges of that shape.
Option Explicit On
Imports TALNOREL_ClassLibrary

Public Class frmHelp1

    '画面ヘルプ用(対象箇所が塗りつぶされているモノ)
    Dim syoriLinkSave As Integer
    '吹き出し用の数値
    Dim XY As Integer = 40
    Dim Timer As Integer

    ''' <summary>
    ''' Must be set before the form is shown, because Load reads the stored value only once; CInt
    ''' throws if the value cannot be converted.
    ''' </summary>
    Public WriteOnly Property syoriLink() As Object
        Set(ByVal value As Object)
            syoriLinkSave = CInt(value)
        End Set
    End Property

    Private Sub frmHelp1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ダークモード対応
        Dim m_DarkMode As New DarkMode
        m_DarkMode.ControlDarkMode(DarkMode, Me, BaseMiddleColor2, BaseMiddleColor2)

        ' Starts fully transparent so the fade-in driven by Timer2 begins from zero.
        Me.Opacity = 0
        ' Puts the balloon's bottom 8 px above the cursor and shifts it left by 120 times perDPIX,
        ' which matches the x position of the tail tip.
        Me.Location = New System.Drawing.Point((Cursor.Position.X - 120 * perDPIX), (Cursor.Position.Y - Me.Height - 8))
        HelpInitSub()

        Label2.BorderStyle = BorderStyle.None
        '各種の処理
        Select Case syoriLinkSave
            ' Only value 1 is handled; any other value leaves Image4 hidden and the label text as
            ' it was.
            Case 1
                Image4.Visible = True
                Label2.Text = "◆午前６時から午後９時まで、３時間毎の気象状況を記録することができます。お天気の記録についてはもう一つ､簡易的な「お天気の記録機能｣がありますので、お好みに合わせてご利用下さい。" & vbCrLf & "◆天気、風はボックスから選択して下さい。気温、最低気温、最低気温はボックスからの選択に加え、手入力することもできます。コメントは適宜利用して下さい。" & vbCrLf & "◆気温の範囲は環境設定ダイアログであらかじめ設定しておくことができます。春夏秋冬、季節に合わせて設定し直して下さい。" & vbCrLf & "◆入力した気象状況はビューアで閲覧できる他、気温の推移をグラフ表示したりすることができます。"
        End Select

        'タイマースタート
        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Opacity steps through 0, 0.025 … 0.975 over 40 ticks, about one second at 25 ms per
        ' tick.
        Me.Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub frmHelp1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        HelpPaintSub(e)
    End Sub

    Private Sub HelpInitSub()
        Dim pt0 As New System.Drawing.Drawing2D.GraphicsPath
        pt0.StartFigure()
        ' With XY = 40 the body is a rounded rectangle whose lower edge lies at Height - 40. The
        ' tail is a triangle running from (160, Height - 40) down to the tip at (120, Height) and
        ' back up to (120, Height - 40).
        pt0.AddArc(New Rectangle(0, 0, XY, XY), 180, 90)
        pt0.AddArc(New Rectangle(Me.Width - XY, 0, XY, XY), -90, 90)
        pt0.AddArc(New Rectangle(Me.Width - XY, Me.Height - XY - XY, XY, XY), 0, 90)
        pt0.AddLine(XY * 4, Me.Height - XY, XY * 3, Me.Height)
        pt0.AddLine(XY * 3, Me.Height, XY * 3, Me.Height - XY)
        pt0.AddArc(New Rectangle(0, Me.Height - XY - XY, XY, XY), 90, 90)
        pt0.CloseFigure()

        Dim r0 As New System.Drawing.Region(pt0)
        Me.Region = r0

        r0.Dispose()
        pt0.Dispose()
    End Sub

    Private Sub HelpPaintSub(ByRef e As System.Windows.Forms.PaintEventArgs)
        Dim g As System.Drawing.Graphics = e.Graphics
        ' A 3 px grey pen traces only the lower body edge, both tail edges, the lower right corner
        ' and the right side, so the top and left edges get no outline.
        Dim p As New System.Drawing.Pen(System.Drawing.Color.FromArgb(88, 88, 88), 3)

        'Lower Left Line
        g.DrawLine(p, 0, Me.Height - XY - 2, XY * 3, Me.Height - XY - 2)
        'Lower (Center) Line
        g.DrawLine(p, XY * 3 - 2, Me.Height, XY * 4 - 1, Me.Height - XY - 2)
        'Lower Right Line
        g.DrawLine(p, XY * 4 - 1, Me.Height - XY - 2, Me.Width - CInt(XY / 2), Me.Height - XY - 2)
        'Right Bottom Arc
        g.DrawArc(p, Me.Width - XY - 1, Me.Height - XY - XY - 1, XY - 1, XY - 1, 0, 90)
        'Right Side Line
        g.DrawLine(p, Me.Width - 2, Me.Height - XY - 1, Me.Width - 2, 0)

        p.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking either the text or the balloon itself dismisses the popup.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub frmHelp1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub
End Class
