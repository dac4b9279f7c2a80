Imports System.IO
Imports TRZR_ClassLibrary
Imports TRZR_Help.NX

''' <summary>
''' eメールからの取り込み：POP3 サーバーのメールを、送信日の日記の1ページ目に追加する（frmPocket と同じ取り込み方）
''' </summary>
Public Class frmPOP3
    ' ウィンドウの大きさ設定用変数
    Dim sizez As Integer
    ''' <summary>
    ''' sizex is the arrow's width and sizey half its height, scaled by dpi in Load; sizez is the
    ''' distance from the top of the form to the arrow tip.
    ''' </summary>
    Dim sizex As Integer '三角の大きさ
    Dim sizey As Integer '三角の大きさ
    ''' <summary>
    ''' Anchor point and height passed by the caller; Load places the form so that the arrow tip
    ''' lands 30 scaled pixels right of the anchor, at anchor Y + height.
    ''' </summary>
    Dim pTStrip3Loc As Point
    Dim pHeight As Integer

    ''' <summary>
    ''' The constructor shows the form modally, so New returns only after it closes.
    ''' </summary>
    Public Sub New(TStrip3Loc As Point, height As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pTStrip3Loc = TStrip3Loc
        pHeight = height
        ShowDialog()
    End Sub

    Private Sub frmPOP3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DPIを取得してモジュールの変数に代入
        Dim gr As Graphics = Me.CreateGraphics()
        Module1.perDPIX = gr.DpiX / 96
        Module1.perDPIY = gr.DpiY / 96
        gr.Dispose()

        ' At 96 dpi the arrow is 32 wide, 14 half-high with its tip 94 down; at 144 dpi these
        ' become 48, 21 and 141.
        sizex = 32 * perDPIX
        sizey = 14 * perDPIY
        sizez = 94 * perDPIY
        ' The tip is at form Y sizez, so subtracting sizez puts it at pTStrip3Loc.Y + pHeight; the
        ' tip is at form X 0, which lands at pTStrip3Loc.X + 30 × perDPIX.
        Me.Location = New Point(pTStrip3Loc.X + 30 * perDPIX, pTStrip3Loc.Y + pHeight - sizez)

        ' レジストリから各種設定をモジュールの変数に代入
        registrySub()
        ' ベースカラーを指定する
        Dim colorComp As BaseColorComp = New BaseColorComp(MainBgColor, "render")
        ' registrySub must run first so MainBgColor is loaded before the colors are derived from
        ' it.
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro

        ' ダークモードかどうかを取得する
        Dim DM As Boolean = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", CStr(False)))
        Dim myDarkMode = New DarkMode()
        myDarkMode.ControlDarkMode(DM, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)
        Me.BackColor = BaseLightColor

        ' 前回のサーバー設定を復元する
        ServerText.Text = GetSetting("TorbeRa.NP", "POP3", "Server", "")
        ' The port defaults to 110 when nothing has been saved.
        PortText.Text = GetSetting("TorbeRa.NP", "POP3", "Port", "110")
        UserText.Text = GetSetting("TorbeRa.NP", "POP3", "User", "")
        PassText.Text = GetSetting("TorbeRa.NP", "POP3", "Password", "")
        DeleteCheck.Checked = CBool(GetSetting("TorbeRa.NP", "POP3", "Delete", CStr(False)))

        ' フォームの形（左に矢印）
        Dim userPath As New Drawing2D.GraphicsPath()
        ' The outline runs from the top of the arrow strip down to the arrow base, out to the tip
        ' at the left edge, back, down to the bottom, then round the right corners; CloseFigure
        ' returns to the start, so the strip left of sizex is cut away except for the arrow.
        userPath.AddLines(New Point() {New Point(sizex, 0), New Point(sizex, sizez - sizey), New Point(0, sizez), New Point(sizex, sizez + sizey),
                                       New Point(sizex, Me.Height), New Point(Me.Width, Me.Height), New Point(Me.Width, 0)})
        userPath.CloseFigure()
        ' The Region clips both drawing and mouse input to that outline.
        Me.Region = New Region(userPath)
        userPath.Dispose()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        ' The two panels use opposite gradients: Panel1 runs from middle to light and Panel2 from
        ' light to middle.
        DrawGradationSub(Panel1, e.Graphics, BaseMiddleColor, BaseLightColor)
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        DrawGradationSub(Panel2, e.Graphics, BaseLightColor, BaseMiddleColor)
    End Sub

    Private Sub inputBtn_Click(sender As Object, e As EventArgs) Handles inputBtn.Click
        ' The password may be empty; the port only has to be numeric, so the CInt in mailMergeSub
        ' gets a number.
        If ServerText.Text = "" OrElse UserText.Text = "" OrElse Not IsNumeric(PortText.Text) Then
            MsgBox("サーバー名、ポート番号、ユーザー名を指定して下さい", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If

        ' サーバー設定を保存
        SaveSetting("TorbeRa.NP", "POP3", "Server", ServerText.Text)
        SaveSetting("TorbeRa.NP", "POP3", "Port", PortText.Text)
        SaveSetting("TorbeRa.NP", "POP3", "User", UserText.Text)
        SaveSetting("TorbeRa.NP", "POP3", "Password", PassText.Text)
        SaveSetting("TorbeRa.NP", "POP3", "Delete", CStr(DeleteCheck.Checked))

        closeBtn.Enabled = False
        inputBtn.Enabled = False
        ' The wait cursor is set directly because the whole import runs on the UI thread and
        ' blocks it.
        Cursor.Current = Cursors.WaitCursor
        mailMergeSub()
        Cursor.Current = Cursors.Default
        closeBtn.Enabled = True
    End Sub

    Private Sub mailMergeSub()
        Dim cnt As Integer = 0
        Dim fromDT As String = "99999999"
        Dim toDT As String = ""
        Try
            Using client As New MailKit.Net.Pop3.Pop3Client()
                ' Auto lets the library decide whether and how to use TLS for the given port.
                client.Connect(ServerText.Text, CInt(PortText.Text), MailKit.Security.SecureSocketOptions.Auto)
                client.Authenticate(UserText.Text, PassText.Text)

                ' Messages are read by index 0 to Count - 1. Under POP3, DeleteMessage only marks
                ' a message, and the marks take effect when Disconnect(True) ends the session, so
                ' the indexes stay valid during the loop.
                For i As Integer = 0 To client.Count - 1
                    Dim msg As MimeKit.MimeMessage = client.GetMessage(i)
                    ' 日付のないメールは今日の日記へ
                    Dim mailDate As Date = IIf(msg.Date = DateTimeOffset.MinValue, Today, msg.Date.LocalDateTime)
                    Dim bareFile As String = mailDate.ToString("yyyyMMdd")
                    ' The range is updated before the merge, so it can include a mail whose merge
                    ' then throws.
                    If fromDT > bareFile Then fromDT = bareFile
                    If toDT < bareFile Then toDT = bareFile

                    ' 件名と本文
                    Dim mailBox As New RichTextBox
                    ' The subject goes on the first line, then the plain-text body with CRLF
                    ' turned into LF and trailing LFs trimmed, then one LF; a mail with no text
                    ' part adds only its subject.
                    mailBox.Text = msg.Subject & vbLf & If(msg.TextBody, "").Replace(vbCrLf, vbLf).TrimEnd(vbLf) & vbLf
                    DiaryMergeSub(bareFile, mailBox.Rtf)
                    mailBox.Dispose()
                    cnt = cnt + 1

                    If DeleteCheck.Checked Then client.DeleteMessage(i)
                Next
                client.Disconnect(True)
            End Using
        Catch ex As Exception
            MsgBox("メールを取り込むことができませんでした" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "徒然Diary.NX")
        End Try

        ' cnt counts mails, so several mails on one day each add 1.
        Dim log As String = cnt & " 件のメールを取り込みました。" & vbCrLf & vbCrLf
        If toDT <> "" Then
            log = log & "取り込んだデータは" & fromDT.Substring(0, 4) & "/" & fromDT.Substring(4, 2) & "/" & fromDT.Substring(6, 2) &
                "～" & toDT.Substring(0, 4) & "/" & toDT.Substring(4, 2) & "/" & toDT.Substring(6, 2) & "の範囲内でした。"
        End If
        MsgBox(log, MsgBoxStyle.Information, "徒然Diary.NX")
    End Sub

    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        ' ヘルプ起動
        Dim f As New frmHelp()
        f.cmdLinkAddress = "Input.htm#0200"
        f.Show(Me)
    End Sub
End Class
