' Shows a speech-balloon help popup above the mouse cursor, fades it in, and closes it on a click.
' The caller sets syoriLink before the form loads. Load uses that value to pick the picture and
' build the help text line by line, cuts the window to a balloon shape in HelpInitSub, and starts
' Timer2 to raise the opacity. Each Paint draws a grey outline along the lower and right edges of
' that shape.
Option Explicit On
Imports TALNOREL_ClassLibrary

Public Class frmHelp2

    '画面ヘルプ用(対象箇所が塗りつぶされているモノ)
    Dim syoriLinkSave As Integer
    '吹き出し用の数値
    Dim XY As Integer = 40
    Dim Timer As Integer

    ''' <summary>
    ''' Must be assigned before the form is shown, since Load reads the stored value once; CInt
    ''' throws on a value it cannot convert.
    ''' </summary>
    Public WriteOnly Property syoriLink() As Object
        Set(ByVal value As Object)
            syoriLinkSave = CInt(value)
        End Set
    End Property

    Private Sub frmHelp2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ダークモード対応
        Dim m_DarkMode As New DarkMode
        m_DarkMode.ControlDarkMode(DarkMode, Me, BaseMiddleColor2, BaseMiddleColor2)

        ' Hidden at first so Timer2 can fade the window in from zero.
        Me.Opacity = 0
        ' Places the balloon's bottom 8 px above the cursor and moves it left by 120 times
        ' perDPIX, which is where the tail tip sits on the form.
        Me.Location = New System.Drawing.Point((Cursor.Position.X - 120 * perDPIX), (Cursor.Position.Y - Me.Height - 8))
        HelpInitSub()

        Label2.BorderStyle = BorderStyle.None

        '各種の処理
        Select Case syoriLinkSave
            ' Only value 7 is handled; other values leave Image7 hidden and Label2 unchanged.
            Case 7 '汎用
                Image7.Visible = True

                ' Cleared first so the appended lines below start from an empty label.
                Label2.Text = ""
                Label2.Text = Label2.Text + "◆必要な項目だけを記録することができます｡" & vbCrLf
                Label2.Text = Label2.Text + "◆記録したﾃﾞｰﾀはﾋﾞｭｰｱにより時系列で確認することができる他､" & vbCrLf
                Label2.Text = Label2.Text + "外部ﾌｧｲﾙに出力して印刷や他のｿﾌﾄで加工することなどもできます｡" & vbCrLf
                Label2.Text = Label2.Text + "◆汎用項目を利用する際は予め環境設定ﾀﾞｲｱﾛｸﾞで名称登録します｡" & vbCrLf
                Label2.Text = Label2.Text + "◆血圧測定時刻はｺﾝﾎﾞﾎﾞｯｸｽからの選択､汎用項目はｷｰﾎﾞｰﾄﾞ入力します｡"
                Label2.Text = Label2.Text + "他の項目はｺﾝﾎﾞﾎﾞｯｸｽからの選択に加えｷｰﾎﾞｰﾄﾞ入力もできます｡" & vbCrLf
                Label2.Text = Label2.Text + "◆服用薬と体調･生活状況は､ｷｰﾎﾞｰﾄﾞ入力の他､環境設定ﾀﾞｲｱﾛｸﾞで" & vbCrLf
                Label2.Text = Label2.Text + "事前登録しておいた文字列を選択入力できます｡更に前回の入力ﾃﾞｰﾀ" & vbCrLf
                Label2.Text = Label2.Text + "をﾜﾝｸﾘｯｸで入力することもできます｡" & vbCrLf
                Label2.Text = Label2.Text + "◆入力数値の初期値は環境設定ｳｨﾝﾄﾞｳで設定することができます｡"
        End Select

        'タイマースタート
        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each 25 ms tick adds 0.025 to the opacity; the timer stops once the counter reaches 40,
        ' about one second later.
        Me.Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub frmHelp2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        HelpPaintSub(e)
    End Sub

    Private Sub HelpInitSub()
        Dim pt0 As New System.Drawing.Drawing2D.GraphicsPath
        pt0.StartFigure()
        ' With XY = 40 this traces a rounded rectangle whose bottom edge is at Height - 40, plus a
        ' downward tail between x = 120 and x = 160 whose point touches the form's bottom at x =
        ' 120.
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
        ' Draws in 3 px grey the lower body edge, the two tail edges, the lower right corner and
        ' the right side, so the top and left edges stay unoutlined.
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
    ''' Clicking the text or the balloon closes the popup.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub frmHelp1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

End Class
