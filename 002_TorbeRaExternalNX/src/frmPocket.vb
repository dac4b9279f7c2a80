' Shows a pop-out dialog for choosing a folder exported by the Pocket tool and merging its per-day
' RTF files into the diary. Load sizes and places the form, loads colours and the last folder from
' settings, and keeps the form hidden; Shown then reveals it with a widening animation. An import
' first checks the folder and then runs the merge. For each day, the merge loads the existing
' entry, inserts the Pocket text before the end marker, saves the entry and counts it. It then
' reports how many days were imported and their date range.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports TRZR_ClassLibrary
Imports TRZR_Help.NX

Public Class frmPocket
    Private pocketFolderName As String
    ' ウィンドウの大きさ設定用変数
    Dim sizez As Integer
    ''' <summary>
    ''' sizex and sizey are the width and half-height of the arrow on the form's left edge, and
    ''' sizez is the arrow tip's distance from the top. At 96 DPI these are 32, 14 and 94.
    ''' </summary>
    Dim sizex As Integer '三角の大きさ
    Dim sizey As Integer '三角の大きさ
    Dim pTStrip3Loc As Point
    Dim pHeight As Integer

    ''' <summary>
    ''' Calls ShowDialog, so creating the form shows it modally and blocks the caller until it
    ''' closes.
    ''' </summary>
    Public Sub New(TStrip3Loc As Point, height As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pTStrip3Loc = TStrip3Loc
        pHeight = height
        ShowDialog()
    End Sub

    Private Sub frmPocket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DPIを取得してモジュールの変数に代入
        Dim gr As Graphics = Me.CreateGraphics()
        Module1.perDPIX = gr.DpiX / 96
        Module1.perDPIY = gr.DpiY / 96
        gr.Dispose()

        sizex = 32 * perDPIX
        sizey = 14 * perDPIY
        sizez = 94 * perDPIY
        ' The arrow tip sits at y = sizez inside the form, so subtracting sizez puts the tip level
        ' with TStrip3Loc.Y + height. The form also starts 30 scaled pixels to the right of that
        ' point.
        Me.Location = New Point(pTStrip3Loc.X + 30 * perDPIX, pTStrip3Loc.Y + pHeight - sizez)

        ' レジストリから各種設定をモジュールの変数に代入
        registrySub()
        ' ベースカラーを指定する
        Dim colorComp As BaseColorComp = New BaseColorComp(MainBgColor, "render")
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro
        colorComp = Nothing

        ' ダークモードかどうかを取得する
        Dim DM As Boolean = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", CStr(False)))

        ' 色を反映させたいコントロール達
        Dim myDarkMode = New DarkMode()
        myDarkMode.ControlDarkMode(DM, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)

        ' 背景をベースカラーに設定
        Me.BackColor = BaseLightColor

        ' The empty default leaves TextBox1 blank, which makes goInputSub ask for a folder.
        pocketFolderName = GetSetting("TorbeRa.NP", "Pocket", "inFile", "")
        Dim compact As CompactPath = New CompactPath(pocketFolderName, TextBox1, Me)
        TextBox1.Text = compact.CompactPathStringPro
        ToolTip1.SetToolTip(TextBox1, pocketFolderName)
        compact = Nothing
        ' 表示しない
        Me.Visible = False
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        DrawGradationSub(Panel1, e.Graphics, BaseMiddleColor, BaseLightColor)
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        DrawGradationSub(Panel2, e.Graphics, BaseLightColor, BaseMiddleColor)
    End Sub

    Private Sub frmPocket_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' The 600-pixel shadow edge stays inside the 616-pixel region set at the end of Shown.
        ShadowPaintSub(e, 600 * perDPIX)
    End Sub

    Private Sub frmPocket_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' 表示する
        Me.Visible = True
        Dim w As Integer = 200 * Module1.perDPIX
        Dim wo As Integer = Me.Width
        Dim s As Integer = 60 * Module1.perDPIX
        ' At 96 DPI the region grows 200, 260, 320 and so on up to the form width. DoEvents
        ' repaints each step, and the sleep paces the animation.
        For w = w To wo Step s
            RegionCreateSub(w)
            Application.DoEvents()
            Threading.Thread.Sleep(15)
        Next
        ' Sets the final width regardless of where the stepped loop stopped.
        RegionCreateSub(616 * Module1.perDPIX)
        Application.DoEvents()
    End Sub

    Private Sub frmPocket_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' 他のフォームを終了する
        For Each f As Form In Application.OpenForms()
            If f.Name = "frmHelp" Then
                f.Close()
                Exit For
            End If
        Next
    End Sub

    Private Sub RegionCreateSub(width1 As Integer)
        ' フォームの形
        Dim userPath As New Drawing2D.GraphicsPath()
        userPath.StartFigure()

        ' 図形を作成する
        userPath.AddLine(sizex, 0, sizex, sizez - sizey)
        ' These three lines draw the arrow: in to (sizex, sizez - sizey), out to the tip (0,
        ' sizez) and back to (sizex, sizez + sizey). At 96 DPI that is (32,80), (0,94) and
        ' (32,108).
        userPath.AddLine(sizex, sizez - sizey, 0, sizez)
        userPath.AddLine(0, sizez, sizex, sizez + sizey)
        userPath.AddLine(sizex, sizez + sizey, sizex, Me.Height)
        userPath.AddLine(sizex, Me.Height, width1, Me.Height)
        userPath.AddLine(width1, Me.Height, width1, 0)
        userPath.AddLine(width1, 0, 0, 0)

        userPath.CloseFigure()
        ' フォームに領域を設定する
        Me.Region = New Region(userPath)
        userPath.Dispose()
    End Sub

    Private Sub ShadowPaintSub(ByRef e As PaintEventArgs, width1 As Integer)
        Dim g As Graphics = e.Graphics
        ' カラーのインスタンス化
        Dim col As Color = Color.FromArgb(100, 100, 100)
        ' ペンのインスタンス化
        Dim myPen As Pen = New Pen(col, 4)
        ' 直線を引く
        g.DrawLine(myPen, sizex + 4 * perDPIX, Me.Height, width1, Me.Height)
        g.DrawLine(myPen, width1, Me.Height, width1, 4 * perDPIY)
        myPen.Dispose()
    End Sub

    Private Sub selBtn_Click(sender As Object, e As EventArgs) Handles selBtn.Click
        Using inFileDialog As New FolderBrowserDialog()

            With inFileDialog
                .RootFolder = Environment.SpecialFolder.MyComputer
                .ShowNewFolderButton = False
                .Description = "徒然DiaryPocket.NXのデータが入っているフォルダを指定して下さい"
                ' Cancelling keeps the previous folder and display unchanged.
                If .ShowDialog() <> DialogResult.OK Then Exit Sub
                pocketFolderName = .SelectedPath
            End With
            ' 文字列の圧縮
            Dim compact As CompactPath = New CompactPath(pocketFolderName, TextBox1, Me)
            TextBox1.Text = compact.CompactPathStringPro
            compact = Nothing
            ToolTip1.SetToolTip(TextBox1, pocketFolderName)

        End Using

    End Sub

    Private Sub inputBtn_Click(sender As Object, e As EventArgs) Handles inputBtn.Click
        goInputSub()
    End Sub

    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub

    Private Sub goInputSub()
        ' Tests the displayed text, but the later checks use pocketFolderName.
        If TextBox1.Text = "" Then
            MsgBox("取り込み元フォルダを指定して下さい", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If
        If Not Directory.Exists(pocketFolderName) Then
            MsgBox("指定したフォルダは存在しません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If

        Dim chkSw As Boolean = False
        Dim files As String() = Directory.GetFiles(pocketFolderName)
        For Each f As String In files
            ' The file name is compared in lowercase, so any casing of pocket.txt marks the folder
            ' as a Pocket export.
            If Path.GetFileName(f).ToLower = "pocket.txt" Then
                chkSw = True
            End If
        Next
        If Not chkSw Then
            MsgBox("徒然DiaryPocketで出力したフォルダではありません", MsgBoxStyle.Critical, "徒然Diary.NX")
            Exit Sub
        End If

        closeBtn.Enabled = False
        ' inputBtn is never re-enabled below, so the same folder cannot be imported twice while
        ' this dialog is open.
        inputBtn.Enabled = False
        dataMergeSub()
        ' 選択フォルダを保存
        SaveSetting("TorbeRa.NP", "Pocket", "inFile", pocketFolderName)
        closeBtn.Enabled = True

    End Sub

    Private Sub dataMergeSub()

        ' Diaryの内容を一時的に退避
        Dim wbox As RichTextBox = New RichTextBox
        ' Pocketのデータ
        Dim pocketData As RichTextBox = New RichTextBox
        ' ログ
        Dim log As String

        ' 取り込み件数
        Dim cnt As Integer = 0
        ' 最小日付
        Dim fromDT As String = "99999999"
        ' 最大日付
        Dim toDT As String = ""
        ' File names are treated as yyyyMMdd dates. The first six characters name the month
        ' folder, and all eight are formatted in the summary.
        For Each f As String In Directory.GetFiles(pocketFolderName)

            If Path.GetExtension(f).ToLower = ".rtf" Then
                Try
                    ' 保存先フォルダを作る
                    Dim tpath As String = TRZR_Path & Path.GetFileName(f).Substring(0, 6)
                    If Directory.Exists(tpath) = False Then
                        Directory.CreateDirectory(tpath)
                    End If

                    Dim bareFile As String = Path.GetFileNameWithoutExtension(f)
                    ' These are plain string comparisons, which order fixed-width digit names by
                    ' date. The starting value "99999999" is beaten by any real date, and "" loses
                    ' to any name. The range is updated before loading, so files that later fail
                    ' still widen it.
                    If fromDT > bareFile Then
                        fromDT = bareFile
                    End If
                    If toDT < bareFile Then
                        toDT = bareFile
                    End If

                    ' Diaryの内容を読み込む
                    wbox.Clear()
                    ' When this check fails, wbox stays cleared and the saved day holds only the
                    ' Pocket text.
                    If DiaryDataCheck(bareFile) Then
                        Try
                            Dim clsDiaryReadWrite As DiaryReadWrite = New DiaryReadWrite()
                            clsDiaryReadWrite.diaryLoad(wbox, rtfFile, datFile)
                            clsDiaryReadWrite = Nothing
                        Catch ex As Exception
                            ' A failed load goes on to the per-file Catch below, so the day's
                            ' diary is not saved over and the failure is shown.
                            Throw
                        End Try
                    End If

                    ' 該当ファイルを読み込む
                    pocketData.LoadFile(f)

                    ' 現在のdiaryデータのEOFを確認
                    Dim di As Integer = InStr(1, wbox.Text, "=====###%%%")

                    ' InStr is 1-based and SelectionStart is 0-based. A marker found at position
                    ' 11 gives a caret at 10, just before it. Without a marker, the caret goes to
                    ' the end of the text.
                    wbox.SelectionStart = IIf(di = 0, Len(wbox.Text), di - 1)
                    wbox.SelectionLength = 0

                    ' 移動したデータを挿入
                    wbox.SelectedRtf = pocketData.Rtf

                    ' 保存
                    Dim clsSave As DiaryReadWrite = New DiaryReadWrite()
                    clsSave.diarySave(wbox, cryptSw, rtfFile, datFile)
                    clsSave = Nothing

                    ' Counts only files that reach this point after saving. A failure jumps to the
                    ' Catch below, which reports that file and continues with the next one.
                    cnt = cnt + 1

                Catch ex As Exception
                    log = "取り込むことができませんでした" & vbCrLf & vbCrLf & f & vbCrLf & vbCrLf & ex.ToString()
                    MsgBox(log, MsgBoxStyle.Critical, "徒然Diary.NX")
                End Try

            End If
        Next

        Dim fDT As String = ""
        Dim tDT As String = ""
        ' toDT stays "" when no .rtf file was found, so the summary gives only the count.
        If toDT <> "" Then
            fDT = fromDT.Substring(0, 4) & "/" & fromDT.Substring(4, 2) & "/" & fromDT.Substring(6, 2)
            tDT = toDT.Substring(0, 4) & "/" & toDT.Substring(4, 2) & "/" & toDT.Substring(6, 2)
        End If
        log = cnt & " 日分のデータを取り込みました。" & vbCrLf & vbCrLf
        If toDT <> "" Then
            log = log & "取り込んだデータは" & fDT & "～" & tDT & "の範囲内でした。"
        End If
        MsgBox(log, MsgBoxStyle.Information, "徒然Diary.NX")


    End Sub

    Private Sub HelpBtn_MouseEnter(sender As Object, e As EventArgs) Handles HelpBtn.MouseEnter
        ' HelpBtnにマウスが入った時の処理
        ' 画像を変更する
        HelpBtn.Image = HelpBtn.ErrorImage
    End Sub

    Private Sub HelpBtn_MouseLeave(sender As Object, e As EventArgs) Handles HelpBtn.MouseLeave
        ' HelpBtnからカーソルが外へ出た時の処理
        ' 画像を変更する
        HelpBtn.Image = HelpBtn.InitialImage

    End Sub

    Private Sub HelpBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles HelpBtn.MouseClick
        ' クリックした時の処理
        ' ヘルプ起動
        Dim f As New frmHelp()
        f.cmdLinkAddress = "Input.htm#0200"
        ' Showing the help modelessly with this form as owner lets FormClosing find it and close
        ' it.
        f.Show(Me)
    End Sub
End Class
