' Shows a help balloon for the phrase-recording feature. On load it applies the dark-mode colours,
' places the form just below the mouse pointer, and cuts the window to a rounded speech-balloon
' shape with a pointed tab at its top. It then fills two fixed labels and fades the form in with a
' timer. The Paint handler draws a gray edge along the bottom and right, and a click on the form
' or on the long label closes it. XY sets both the shape and the painted arc, so changing it
' changes both.
Imports System.Drawing.Drawing2D
Imports TALNOREL_ClassLibrary

Public Class frmHelp

    Dim XY As Integer = 40   'メニュー吹き出し部分の幅
    ''' <summary>
    ''' Tick counter for the fade-in; reset to 0 on load and counted up to 40 by the tick handler.
    ''' </summary>
    Dim Timer As Integer

    'メニュー吹き出し
    Private Sub frmHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim DarkMode1 As New DarkMode
        DarkMode1.ControlDarkMode(mdメイン.DarkMode, Me, mdメイン.BaseMiddleColor2, mdメイン.BaseMiddleColor2)
        ' Opacity starts at 0 so the balloon appears through the fade rather than at once.
        Me.Opacity = 0
        Me.Top = System.Windows.Forms.Cursor.Position.Y + 10 '+フォーム1の表示位置調整
        Me.Left = CInt(System.Windows.Forms.Cursor.Position.X - Me.Width / 2)
        HelpInitSub()

        Label1.BorderStyle = BorderStyle.None
        Label2.BorderStyle = BorderStyle.None

        Label1.Text = "★名言､俳句などの｢言葉｣を記録しておく機能です｡"
        Label2.Text = "★世の中には偉人の言葉､名言､お気に入りの俳句など､時に応じて思い出したい数多くの言葉があります。私事で恐縮ですが､歳のせいかそれらを記憶することが難しくなってきましたので､それを補助するためにこの機能を用意しました｡" & vbCrLf & "★ﾏｲﾌﾚｰｽﾞに登録した言葉は自身の機能で検索や印刷ができる他､ﾏｰｸをつけた言葉は､徒然Diary.NXの「ﾏｲﾌﾚｰｽﾞﾘｰﾀﾞ機能」を利用して､常時､繰り返し閲覧できるようにすることができます｡"

        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' 40 ticks of 25 ms take about one second: opacity goes 0, 0.025, 0.05 and so on, and the
        ' last tick, with Timer at 39, sets 0.975 before the timer stops.
        Me.Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub frmHelp1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        HelpPaintSub(e)
    End Sub

    Private Sub HelpInitSub()
        Dim gPath As GraphicsPath = New GraphicsPath
        gPath.StartFigure()
        ' The body begins at y = XY, and the band above it lies outside the region except for the
        ' tab. With XY = 40 the tab runs from (160, 40) up to its tip at (200, 0) and straight
        ' down to (200, 40).
        gPath.AddArc(New Rectangle(0, XY, XY, XY), 180, 90)
        gPath.AddLine(XY * 4, XY, XY * 5, 0)
        gPath.AddLine(XY * 5, 0, XY * 5, XY)
        gPath.AddArc(New Rectangle(Me.Width - XY, XY, XY, XY), -90, 90)
        gPath.AddArc(New Rectangle(Me.Width - XY, Me.Height - XY, XY, XY), 0, 90)
        gPath.AddArc(New Rectangle(0, Me.Height - XY, XY, XY), 90, 90)
        gPath.CloseFigure()
        Dim rgn As Region = New Region(gPath)
        Me.Region = rgn
        rgn.Dispose()
        gPath.Dispose()
    End Sub

    Private Sub HelpPaintSub(ByRef e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim p As Pen = New Pen(Color.Gray, 3)
        ' The lines sit 2 pixels inside the bottom and right edges, where a 3-pixel pen still
        ' falls within the window region; the top and left edges get no line.
        g.DrawLine(p, 0, Me.Height - 2, Me.Width - 0, Me.Height - 2)
        g.DrawArc(p, Me.Width - XY, Me.Height - XY - 2, XY, XY, 0, 90)
        g.DrawLine(p, Me.Width - 2, Me.Height - 0, Me.Width - 2, 0)
        p.Dispose()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub frmHelp_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        Me.Close()

    End Sub
End Class
