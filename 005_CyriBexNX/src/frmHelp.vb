' Shows a shaped help balloon above a point given by the caller, fades it in, and closes it on a
' click. Callers must set syoriLink and PositionLink before the form loads, because Load reads
' both saved fields to choose the text and place the window. Load builds the balloon outline as
' the window Region through HelpInitSub, then starts Timer2 for the fade. Paint draws part of the
' border using the same XY size, so the drawn lines follow the clipped shape.
Option Strict Off
Option Explicit On

Imports TALNOREL_ClassLibrary
Public Class frmHelp

    Private syoriLinkSave As Integer
    Private positionSave As System.Drawing.Point

    ''' <summary>
    ''' XY is both the diameter of the corner arcs and the height of the pointer strip along the
    ''' bottom, so the region and the painted outline both scale from it.
    ''' </summary>
    Private XY As Integer = 35     'ヘルプのカーブの大きさ

    Private Timer As Integer

    Private Sub frmHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim DarkModeClass As New DarkMode
        DarkModeClass.ControlDarkMode(DarkMode, Me, BaseMiddleColor2, BaseMiddleColor2)

        Me.Opacity = 0
        ' The form's bottom edge sits at the saved Y, and the form is shifted left by 100 scaled
        ' by perDPIX; if PositionLink was never set, the default point (0,0) is used.
        Me.Location = New System.Drawing.Point(positionSave.X - (100 * perDPIX), positionSave.Y - Me.Height)
        Call HelpInitSub()
        Label2.BorderStyle = BorderStyle.None
        ' Only value 1 replaces the text; any other value keeps Label2's existing text.
        Select Case syoriLinkSave
            Case 1
                Label2.Text = "◆意識するしないに関わらず､いつの間にか外部ﾌｧｲﾙのﾘﾝｸが切れていた経験をお持ちではありませんか。ﾘﾝｸ情報の棚卸でもしない限りこのような事態はいつか発生するでしょう。そのような時､この機能を使って切れていたﾘﾝｸ情報を削除したり､あるいは正しいﾘﾝｸ情報に修正したりすることができます。" & vbCrLf & "◆修復方法は次の3種類です。" & vbCrLf & "①ﾘﾝｸ情報のﾌｫﾙﾀﾞを一括して変更する方法です。1件ずつ修正するのではなく､複数のﾘﾝｸ情報をまとめて修正することができます。" & vbCrLf & "②ﾘﾝｸ情報のﾊﾟｽを1件ずつ変更する方法です。" & vbCrLf & "③不要になったﾘﾝｸ情報を1件ずつ削除する方法です。"
            Case Else
        End Select

        Me.Timer2.Interval = 25
        Me.Timer2.Enabled = True
        Timer = 0
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Opacity starts at 0 on the first tick and rises by 0.025 every 25 ms; at Timer 39 it is
        ' 0.975, then Timer reaches 40 and the timer stops after about one second.
        Me.Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Me.Timer2.Enabled = False
        End If
    End Sub

    Private Sub frmHelp_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Call HelpPaintSub(e)
    End Sub

    '*********************************************************************************
    '   機能: HelpウィンドウのRegionを作成
    ' 引数: なし
    ' 戻値: なし
    '*********************************************************************************
    Private Sub HelpInitSub()
        Dim rgn As System.Drawing.Region
        Dim grPath As New System.Drawing.Drawing2D.GraphicsPath()

        grPath.StartFigure()

        'パスを作成
        '最初の左上の角丸四角形を描く
        grPath.AddArc(New System.Drawing.Rectangle(0, 0, XY, XY), 180, 90)
        '次の右上の角丸四角形を描く
        grPath.AddArc(New System.Drawing.Rectangle( _
            Me.Width - XY, 0, XY, XY), -90, 90)
        '次の右下の角丸四角形を描く
        grPath.AddArc(New System.Drawing.Rectangle( _
            Me.Width - XY, _
            Me.Height - XY - XY, _
            XY, XY), 0, 90)

        ' The body ends XY above the bottom, and these lines cut the pointer. With XY 35 they run
        ' from (140, H-35) down to the tip (105, H), then straight up to (105, H-35).
        grPath.AddLine(XY * 4, Me.Height - XY, XY * 3, Me.Height)
        grPath.AddLine(XY * 3, Me.Height, XY * 3, Me.Height - XY)

        ' The X value Me.Width - Me.Width is 0, so this is the bottom-left arc; CloseFigure joins
        ' it back to the top-left arc.
        grPath.AddArc(New System.Drawing.Rectangle(Me.Width - Me.Width, Me.Height - XY - XY, XY, XY), 90, 90)
        grPath.CloseFigure()

        'パスが表す領域の作成
        rgn = New System.Drawing.Region(grPath)

        'フォームのRegionプロパティに設定する
        Me.Region = rgn

        '後始末
        rgn.Dispose()
        grPath.Dispose()
    End Sub

    '*********************************************************************************
    '   機能: Helpウィンドウの矢印などを表示する
    ' 引数: e 描画イベントの引数
    ' 戻値: なし
    '*********************************************************************************
    Private Sub HelpPaintSub(ByRef e As System.Windows.Forms.PaintEventArgs)
        Dim g As System.Drawing.Graphics
        Dim p As Pen

        g = e.Graphics

        p = New Pen(Color.FromArgb(88, 88, 88), 3)

        ' Only the bottom, pointer and right edges are drawn, set about two pixels inward so the
        ' 3-pixel pen stays inside the clipped region.
        g.DrawLine(p, 0, Me.Height - XY - 2, XY * 3, Me.Height - XY - 2)
        g.DrawLine(p, XY * 3 - 2, Me.Height, XY * 4 - 1, Me.Height - XY - 2)
        g.DrawLine(p, XY * 4 - 1, Me.Height - XY - 2, Me.Width - (XY \ 2), Me.Height - XY - 2)
        g.DrawArc(p, Me.Width - XY - 1, Me.Height - XY - XY - 1, XY - 1, XY - 1, 0, 90)
        g.DrawLine(p, Me.Width - 2, Me.Height - XY - 1, Me.Width - 2, 0)

        'リソースを解放
        p.Dispose()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Me.Close()
    End Sub
    Private Sub frmHelp_Click(sender As Object, e As EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is a write-only input, read only when the form loads.
    ''' </summary>
    Public WriteOnly Property syoriLink() As Integer
        Set(value As Integer)
            syoriLinkSave = value
        End Set
    End Property

    Public WriteOnly Property PositionLink() As System.Drawing.Point
        Set(value As System.Drawing.Point)
            positionSave = value
        End Set
    End Property
End Class
