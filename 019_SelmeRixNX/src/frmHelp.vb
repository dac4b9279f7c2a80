' Shows a borderless help balloon above the mouse cursor that fades in and closes when clicked.
' Load clips the window to a rounded callout with a pointer near its lower left, picks a help text
' from the stored topic number, and starts the fade timer. Paint then outlines part of the
' callout. syoriLink must be set before the form loads, because Load reads the topic only once.
Imports TALNOREL_ClassLibrary
Imports System.Drawing.Drawing2D

Partial Public Class frmHelp
    ''' <summary>
    ''' Help topic number. Only 1 and 2 have text, so any other value leaves Label2's text as it
    ''' was.
    ''' </summary>
    Dim syoriLinkSave As Byte
    ''' <summary>
    ''' Size in pixels of each rounded corner and height of the pointer strip; the pointer tip sits
    ''' at x = XY*3 = 120.
    ''' </summary>
    Dim XY As Integer = 40
    Dim Timer As Integer
    Public mousePoint As Point

    Public WriteOnly Property syoriLink As Object
        Set(ByVal value As Object)
            ' The conversion from Object to Byte fails for values outside 0–255.
            syoriLinkSave = value
        End Set
    End Property

    Private Sub frmHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim DarkMode As New DarkMode
        Call DarkMode.ControlDarkMode(Module1.DarkMode, Me, Module1.BaseMiddleColor2, Module1.BaseMiddleColor2)

        Opacity = 0.0#
        ' Puts the balloon's bottom 8 pixels above the cursor and shifts it left by 120 DPI-scaled
        ' pixels, which brings the pointer tip near the cursor.
        Top = Cursor.Position.Y - Height - 8
        Left = Cursor.Position.X - 120 * perDPIX
        Call HelpInitSub()
        Label2.BorderStyle = BorderStyle.None
        Select Case syoriLinkSave
            Case (1)
                Label2.Text = "◆PCが故障してﾊｰﾄﾞﾃﾞｨｽｸを交換する羽目になった時､誰もがﾊﾞｯｸｱｯﾌﾟのありがたさを痛感します。「私のPCは大丈夫．．」それは単なる盲信に過ぎません。定期的に行うことをお勧めします。" & vbCrLf & "◆ﾊﾞｯｸｱｯﾌﾟ先は徒然Diary.NXが入っているﾊｰﾄﾞﾃﾞｨｽｸではなく他の媒体であるべきです。外付けHD､DVD等であれば最適なのですが､ﾃﾞｼﾞｶﾒなどに採用されているUSBﾒﾓﾘ等でも大丈夫です。" & vbCrLf & "◆「ﾊﾞｯｸｱｯﾌﾟ機能」は、本文・記念写真など全てのﾃﾞｰﾀをﾊﾞｯｸｱｯﾌﾟする機能を持ちます。" & vbCrLf & "◆「ﾊﾞｯｸｱｯﾌﾟ世代数」は、世代管理によってﾃﾞｰﾀの安全性を高めることが目的です。（安全性は落ちますが｢1｣でも構いません）"
            Case (2)
                Label2.Text = "◆この機能は｢ﾊﾞｯｸｱｯﾌﾟ機能｣で退避しておいたﾃﾞｰﾀをPCに復元する機能を持ちます｡一般的には､新規PCの購入､ﾊｰﾄﾞﾃﾞｨｽｸの交換､或いは何らかの理由でﾃﾞｰﾀが破損､消滅した時などに、それらを復元するために用います｡" & vbCrLf & "◆ﾘｽﾄｱ処理はPCのﾃﾞｰﾀを操作しますのである程度のﾘｽｸを伴ないます。方法が不適切であったりすると､復元とは逆にﾃﾞｰﾀの破損､消滅といった事故につながる危険がありますので目的と内容を理解した上で行なって下さい｡" & vbCrLf & "◆処理の妥当性を判断できない時はその時の状況を添えて作者までお問い合わせ下さい｡"
        End Select
        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Opacity rises by 0.025 on each 25 ms tick. The last tick sets 39 × 0.025 = 0.975, so the
        ' fade takes about one second and stops short of fully opaque.
        Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If

    End Sub
    Private Sub frmHelp1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Call HelpPaintSub(e)
    End Sub

    Private Sub HelpInitSub()
        Dim myPath As New GraphicsPath()
        myPath.StartFigure()
        myPath.AddArc(New Rectangle(0, 0, XY, XY), 180, 90)
        myPath.AddArc(New Rectangle(Me.Width - XY, 0, XY, XY), -90, 90)
        ' The bottom corners end XY above the form's bottom edge, so only the pointer triangle
        ' fills the lowest XY pixels.
        myPath.AddArc(New Rectangle(Me.Width - XY, Me.Height - XY - XY, XY, XY), 0, 90)
        myPath.AddLine(XY * 4, Me.Height - XY, XY * 3, Me.Height)
        myPath.AddLine(XY * 3, Me.Height, XY * 3, Me.Height - XY)
        myPath.AddArc(New Rectangle(0, Me.Height - XY - XY, XY, XY), 90, 90)
        myPath.CloseFigure()
        Dim myRegion As New Region(myPath)
        Me.Region = myRegion
        myRegion.Dispose()
        myPath.Dispose()
    End Sub
    Private Sub HelpPaintSub(ByRef e As PaintEventArgs)
        Dim myGraph As Graphics = e.Graphics
        Dim myPen As New Pen(Color.FromArgb(88, 88, 88), 3)
        ' Outlines only the bottom edge, the pointer, the bottom-right arc and the right edge,
        ' inset about 2 pixels so the 3-pixel pen is not clipped.
        myGraph.DrawLine(myPen, 0, Me.Height - XY - 2, XY * 3, Me.Height - XY - 2)
        myGraph.DrawLine(myPen, XY * 3 - 2, Me.Height, XY * 4 - 1, Me.Height - XY - 2)
        myGraph.DrawLine(myPen, XY * 4 - 1, Me.Height - XY - 2, Me.Width - CInt(XY / 2), Me.Height - XY - 2)
        myGraph.DrawArc(myPen, Me.Width - XY - 1, Me.Height - XY - XY - 1, XY - 1, XY - 1, 0, 90)
        myGraph.DrawLine(myPen, Me.Width - 2, Me.Height - XY - 1, Me.Width - 2, 0)

        myPen.Dispose()
    End Sub
    ''' <summary>
    ''' Clicking either the text or the form background closes the balloon.
    ''' </summary>
    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub frmHelp_Click(sender As System.Object, e As System.EventArgs) Handles MyBase.Click
        Me.Close()
    End Sub
End Class
