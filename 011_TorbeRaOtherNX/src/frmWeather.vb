' A pop-up window for one day's record: a mark chosen from thirty picture boxes, two combo-box
' values and a comment, read and written through the library Weather and KionInfo classes. The
' constructor loads the hover texts and limit settings. Load wires up the box array. Shown then
' reveals the window by growing its region, loads the images, builds the combo lists and reads the
' day's data. WeaCurDate, which CurDateLink must set before the form is shown, is the day every
' read and write uses. TsSave.Enabled serves as the unsaved-changes flag: edits set it, reads and
' saves clear it, and closing or moving to another day checks it.
Imports System.IO
Imports System.Threading

Public Class frmWeather
    ''' <summary>
    ''' Stays False until Shown finishes its first read, and is briefly cleared in the TsTool case.
    ''' While it is False, TextChanged and DropDownClosed leave TsSave alone, so filling the
    ''' controls from code does not count as an edit.
    ''' </summary>
    Private LoadSw As Boolean = False
    Private CurDate As Date
    ''' <summary>
    ''' The day being shown. It starts equal to CurDate and moves one day at a time through
    ''' TsNext/TsBack or the Up/Down keys, while CurDate keeps the value given through CurDateLink.
    ''' </summary>
    Private WeaCurDate As Date

    Private ImportDataFolder As String       'インポートデータフォルダ
    Private weatherFile As String            'データファイル名
    Private KionFile As String               'データファイル名

    Private splWeatherImageFolder As String 'スプリットお天気イメージフォルダ
    Private splWeatherTextFile As String    '読み上げテキスト

    ''' <summary>
    ''' The mark number stored with the day: 0 means no mark, otherwise it is the box index plus
    ''' one, so box Picture1_5 and file A05.png go with WeatherIdx 6.
    ''' </summary>
    Private WeatherIdx As Integer
    Private WeatherMark As Image

    Private KionL As String
    Private KionH As String
    Private KionComment As String

    ''' <summary>
    ''' Filled by controlArrayDefineSub with the designer boxes Picture1_0 to Picture1_29; the
    ''' indexes 0 to 29 match the loops and the file names A00 to A29.
    ''' </summary>
    Private Picture1() As PictureBox = New PictureBox(29) {}

    Private fmHelp1 As frmHelp1

    ''' <summary>
    ''' Set True by TsClose and Escape, and reset to False by WeatherDataReadSub.
    ''' </summary>
    Private CloseBtnClick As Boolean

    ''' <summary>
    ''' The main window that opened this form (set by the constructor); its members are called late-bound.
    ''' </summary>
    Dim OyaForm As Object

    '保存用画面表示用の項目
    Public KionTani As Integer                     '気温の単位 0:摂氏(℃) 1:華氏(°F) 
    Public MarkClick As Boolean                     'お天気マーククリック時に画面を閉じる
    Public KionLLimit1 As Integer                 '気温の範囲（℃）
    Public KionHLimit1 As Integer
    Public KionLLimit2 As Integer
    Public KionHLimit2 As Integer
    Public KionLLimit3 As Integer
    Public KionHLimit3 As Integer
    Public KionLLimit4 As Integer
    Public KionHLimit4 As Integer

    'お天気マウスオーバー時のテキスト
    Public splWeatherText(29) As String

    ''' <summary>
    ''' Sizes scaled by DPI in the constructor. sizex is the width of the pointer strip on the left
    ''' of the region, sizey the height of the pointer's base, and sizez the distance from the top
    ''' to the pointer tip; Load also uses sizez to place the form.
    ''' </summary>
    Dim sizez As Integer                'フォームサイズ
    Dim sizex As Integer                'フォームサイズ
    Dim sizey As Integer                'フォームサイズ

    ''' <summary>
    ''' Location and height passed in by the opening form; Load combines them to place the pointer
    ''' tip.
    ''' </summary>
    Dim pTStrip3Loc As Point
    Dim pHeight As Integer

    ''' <summary>
    ''' Runs before Load, so the hover texts and pixel sizes set here are ready when Load builds the
    ''' tooltips and positions the form.
    ''' </summary>
    Public Sub New(ByRef Oya As Form, ByVal TStrip3Loc As Point, ByVal height As Integer)
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponentの後で初期化処理を追加します。
        ' *** 共通の初期化処理 ***
        Call CommonInitializeSub(CType(Me, Form))
        '******

        OyaForm = Oya
        pTStrip3Loc = TStrip3Loc
        pHeight = height

        'データファイルのセット
        ImportDataFolder = Application.StartupPath & "\ImportDataFolder"
        weatherFile = TRZR_Path & "Weather.dat"
        KionFile = TRZR_Path & "Kion.dat"

        splWeatherImageFolder = ImportDataFolder & "\splWeatherImageFolder"
        splWeatherTextFile = splWeatherImageFolder & "\splWeatherTextFile.txt"
        ' Each line holds a box index, a tab and the text. The text is trimmed and stored, and
        ' lines whose index is above 29 are ignored; for example "3<tab>text" fills
        ' splWeatherText(3).
        If File.Exists(splWeatherTextFile) Then           'お天気マウスオーバー時のテキスト（行：番号 TAB テキスト）
            For Each s1 As String In File.ReadAllLines(splWeatherTextFile, System.Text.Encoding.GetEncoding("shift_jis"))
                If CInt(s1.Split(vbTab)(0)) <= splWeatherText.GetUpperBound(0) Then splWeatherText(CInt(s1.Split(vbTab)(0))) = s1.Split(vbTab)(1).Trim
            Next
        End If

        '----------------------------------------------------------------------
        KionTani = GetSetting("TorbeRa.NP", "splWeather", "KionTani", "0")
        Dim s() As String
        ' Eight slash-separated numbers forming low/high pairs, one pair per month group used by
        ' KionHaniKumitateSub. Each number passes through CSng and then CInt, so stored decimals
        ' are accepted: "12.7" becomes 13, and "12.5" becomes 12 because CInt rounds half to even.
        s = Split(GetSetting("TorbeRa.NP", "splWeather", "KionLHLimit", "-30/50/-30/50/-30/50/-30/50"), "/")
        KionLLimit1 = CInt(CSng(s(0)))
        KionHLimit1 = CInt(CSng(s(1)))
        KionLLimit2 = CInt(CSng(s(2)))
        KionHLimit2 = CInt(CSng(s(3)))
        KionLLimit3 = CInt(CSng(s(4)))
        KionHLimit3 = CInt(CSng(s(5)))
        KionLLimit4 = CInt(CSng(s(6)))
        KionHLimit4 = CInt(CSng(s(7)))

        ' The setting is stored as text; converting "True" or "False" to Boolean drives the Select
        ' in Picture1_Click.
        MarkClick = GetSetting("TorbeRa.NP", "splWeather", "MarkClick", "False")

        ' With perDpiX 1 these come to 32, 28 and 65 pixels.
        sizex = 32 * perDpiX
        sizey = 28 * perDpiY
        sizez = 65 * perDpiY

    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, because Shown reads WeaCurDate to build the lists and
    ''' load the day.
    ''' </summary>
    Public WriteOnly Property CurDateLink() As Date
        Set(ByVal Value As Date)
            CurDate = Value
            WeaCurDate = Value
        End Set
    End Property

    Private Sub frmWeather_Load(sender As Object, e As EventArgs) Handles Me.Load
        '---------------------------------------------------

        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", False)
        Dim dm As New TRZR_ClassLibrary.DarkMode
        Dim dc As New Color
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, dc)
        If DarkMode = True Then
            TextBox1.BackColor = BaseMiddleColor
        End If

        '---------------------------------------------------

        fmWeather = Me

        Me.BackColor = BaseLightColor

        ' With perDpiX 1, X is 30 to the right of the passed location and Y is pTStrip3Loc.Y +
        ' pHeight - 65, so the pointer tip, 65 pixels below the form top, lands level with
        ' pTStrip3Loc.Y + pHeight.
        Me.Location = New Point(pTStrip3Loc.X + 30 * perDpiX, pTStrip3Loc.Y + pHeight - sizez)

        '--------------------------------------------------------------------------------------
        'コントロール配列化
        Call controlArrayDefineSub()


        TextBox1.Font = New Font(TextBox1.Font.Name, CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")))

        ' The form stays hidden through Load; Shown makes it visible and then widens its region.
        Me.Visible = False

    End Sub
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim gr As New TRZR_ClassLibrary.Gradation
        gr.ControlGradation(Panel1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
    End Sub

    Private Sub Picture1_Paint(sender As Object, e As PaintEventArgs)
        ' The box index is taken from the control name after the underscore, e.g. "Picture1_12"
        ' gives 12, so the controls must keep this naming.
        Dim sd As Integer = CInt(Mid(sender.name, InStr(sender.name, "_") + 1))

        ' The selected box gets a 3-pixel red frame inset by one pixel, and every other box a
        ' 1-pixel gray frame at its edge. Picture1_Click and TsClear invalidate all thirty boxes
        ' so the frame follows WeatherIdx.
        If WeatherIdx > 0 AndAlso WeatherIdx = sd + 1 Then
            Using p As New Pen(Color.Red, 3)
                e.Graphics.DrawRectangle(p, New Rectangle(New Point(1, 1), New Size(CType(sender, PictureBox).Width - 3, CType(sender, PictureBox).Height - 3)))
            End Using
        Else
            Using p As New Pen(Color.Gray, 1)
                e.Graphics.DrawRectangle(p, New Rectangle(New Point(0, 0), New Size(CType(sender, PictureBox).Width - 1, CType(sender, PictureBox).Height - 1)))
            End Using
        End If
    End Sub

    Private Sub frmWeather_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'このウィンドウが開く時のイベント
        Me.Visible = True

        ' Reveals the window by widening its region from 200 scaled pixels up to the form width in
        ' 30-pixel steps, refreshing and sleeping 15 ms per step on the UI thread; a 500-pixel
        ' form goes 200, 230 and so on to 500 in 11 steps.
        Dim w0 As Integer = 200 * perDpiX
        Dim w1 As Integer = CInt(30 * perDpiX)
        Dim w2 As Integer = Me.Width

        For w As Integer = w0 To w2 Step w1
            RegionCreateSub(w)
            Me.Refresh()
            Thread.Sleep(15)
        Next

        ' A final region 800 scaled pixels wide; on a narrower form its right edge and rounded
        ' corners fall outside the form, so the right side shows square.
        RegionCreateSub(800 * perDpiX)
        Me.Refresh()

        '画像イノポート
        Call ImageImportSub()

        ' Built before WeatherDataReadSub, which rebuilds the lists again and then sets the combo
        ' texts.
        Call KionHaniKumitateSub()

        '------------------------------------------------------------------------------------------

        Call WeatherDataReadSub()

        '------------------------------------------------------------------------------------------

        TextBox1.Select()
        TextBox1.SelectionStart = TextBox1.Text.Length

        ' Only from this point do edits enable TsSave.
        LoadSw = True

    End Sub

    ''' <summary>
    ''' An enabled TsSave means unsaved changes, and answering No cancels the close. Paths that save
    ''' first disable TsSave, so they close without asking.
    ''' </summary>
    Private Sub frmWeather_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'このウィンドウが閉じる時のイベント
        If TsSave.Enabled = True Then
            If MsgBox("登録せずにウィンドウを閉じてもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds a rectangle from x = sizex to width1 with 20-pixel corner arcs plus a triangular
    ''' pointer on the left, and sets it as the window region so only that shape is drawn and
    ''' receives clicks. With perDpiX 1 the pointer runs from (32,51) to the tip at (0,65) and back
    ''' to (32,79). The shape uses Me.Height, so it depends on the form's current size.
    ''' </summary>
    Private Sub RegionCreateSub(ByVal width1 As Integer)
        'Panelのリージョンを確定
        Dim sz2 As Integer = 20 * perDpiX
        Dim rPath As New System.Drawing.Drawing2D.GraphicsPath()

        rPath.StartFigure()
        rPath.AddArc(New Rectangle(sizex, 0, sz2, sz2), 180, 90)

        rPath.AddLine(width1 - sz2, 0, sizex + sz2, 0)
        rPath.AddArc(New Rectangle(width1 - sz2, 0, sz2, sz2), 270, 90)

        rPath.AddLine(width1, Me.Height - sz2, width1, sz2)
        rPath.AddArc(New Rectangle(width1 - sz2, Me.Height - sz2, sz2, sz2), 0, 90)

        rPath.AddLine(sizex + sz2, Me.Height, width1, Me.Height)
        rPath.AddArc(New Rectangle(sizex, Me.Height - sz2, sz2, sz2), 90, 90)

        rPath.AddLine(sizex, Me.Height - sz2, sizex, sizez + sizey \ 2)
        rPath.AddLine(sizex, sizez + sizey \ 2, 0, sizez)
        rPath.AddLine(0, sizez, sizex, sizez - sizey \ 2)
        rPath.AddLine(sizex, sizez - sizey \ 2, sizex, sz2)

        rPath.CloseFigure()
        'フォームではなく、決められた範囲だけ再描画する

        '作成したRegionオブジェクトをフォームやコントロールのRegionプロパティに設定すると、その部分だけが表示される
        Me.Region = New System.Drawing.Region(rPath)

        'リソースを解放する
        'regionや他のフォームに割り当てた場合は、ここでDisposeしない
        rPath.Dispose()

    End Sub


    ''' <summary>
    ''' Choosing from either list marks the day as changed and returns focus to the comment box, but
    ''' only after loading has finished.
    ''' </summary>
    Private Sub ComboBox1_Combobox2_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed, ComboBox2.DropDownClosed
        If LoadSw = True Then
            TsSave.Enabled = True
            TextBox1.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If LoadSw = True Then
            TsSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking the selected box clears the mark. Clicking another box selects it only if its file
    ''' exists in the image folder; for example box 4 needs A04.png and sets WeatherIdx 5. A missing
    ''' file shows a message, clears the mark and disables TsSave.
    ''' </summary>
    Private Sub Picture1_Click(sender As Object, e As EventArgs)
        Dim FileName As String
        Dim IP1 As Integer
        Dim pr As Boolean = True

        IP1 = CInt(Mid(sender.name, InStr(sender.name, "_") + 1))
        If WeatherIdx = IP1 + 1 Then
            WeatherIdx = 0
            WeatherMark = Nothing

            TsSave.Enabled = True

        Else
            FileName = splWeatherImageFolder & "\A" & Format(IP1, "00") & ".png"

            If System.IO.File.Exists(FileName) = True Then
                WeatherIdx = IP1 + 1
                ' Reading the bytes into a MemoryStream first means no file handle stays open
                ' while the image is in use.
                WeatherMark = Image.FromStream(New MemoryStream(File.ReadAllBytes(FileName)))

                TsSave.Enabled = True

            Else
                MsgBox("お天気の記録用アイコンが存在しません。" & vbCrLf & vbCrLf & "再インストールして、それでも駄目ならば作者に連絡して下さい", vbCritical, "徒然Diary.NX")

                WeatherIdx = 0
                WeatherMark = Nothing

                TsSave.Enabled = False

            End If

        End If

        ' When MarkClick is False, the boxes repaint to move the red frame. When it is True and a
        ' mark is selected, PerformClick runs the TsSave case of ToolStrip1_ItemClicked, which
        ' saves and closes. pr is always True here.
        Select Case MarkClick
            Case False
                Dim i As Integer

                For i = 0 To 29
                    Picture1(i).Invalidate()
                Next

            Case pr
                If WeatherIdx > 0 Then
                    TsSave.PerformClick()
                End If
        End Select

    End Sub


    ''' <summary>
    ''' PicAlphaDispSub is called with 0.7 and gray only for boxes that show an image. MouseLeave
    ''' puts back InitialImage, which controlArrayDefineSub captured.
    ''' </summary>
    Private Sub Picture1_MouseEnter(sender As Object, e As EventArgs)
        If CType(sender, PictureBox).Image IsNot Nothing Then
            Call PicAlphaDispSub(CType(sender, PictureBox), 0.7, Color.Gray)
        End If

    End Sub

    Private Sub Picture1_MouseLeave(sender As Object, e As EventArgs)
        CType(sender, PictureBox).Image = CType(sender, PictureBox).InitialImage
    End Sub

    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles TsClose.MouseEnter, TsSave.MouseEnter, TsClear.MouseEnter, TsNext.MouseEnter, TsBack.MouseEnter, TsWeatherList.MouseEnter, TsTool.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles TsClose.MouseLeave, TsSave.MouseLeave, TsClear.MouseLeave, TsNext.MouseLeave, TsBack.MouseLeave, TsWeatherList.MouseLeave, TsTool.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Select Case e.ClickedItem.Name
            Case "TsClose"
                CloseBtnClick = True
                Me.Close()

            Case "TsSave"
                'データの保存・更新
                Call WeatherAndKionSaveSub()
                ' Saving has already disabled TsSave, so FormClosing does not prompt.
                Me.Close()

            Case "TsClear"
                'データの消去
                WeatherIdx = 0
                WeatherMark = Nothing

                ' Empties the fields and controls and enables TsSave, so a later save writes mark
                ' 0 and empty texts for the day.
                KionL = ""
                KionH = ""
                KionComment = ""
                ComboBox1.Text = ""
                ComboBox2.Text = ""
                TextBox1.Text = ""

                TsSave.Enabled = True

                Dim i As Integer

                For i = 0 To 29
                    Picture1(i).Invalidate()
                Next

            Case "TsNext"
                ' Unsaved edits are written to the current day before WeaCurDate moves. The read
                ' then refills the controls and disables TsSave again.
                If TsSave.Enabled = True Then
                    Call WeatherAndKionSaveSub()

                End If

                WeaCurDate = WeaCurDate.AddDays(1)
                Call WeatherDataReadSub()

            Case "TsBack"
                If TsSave.Enabled = True Then
                    Call WeatherAndKionSaveSub()

                End If

                WeaCurDate = WeaCurDate.AddDays(-1)
                Call WeatherDataReadSub()

            Case "TsWeatherList"

                ' Saves even with no changes, then calls WeatherMarkAndKionEditSub_Form1
                ' late-bound on the opening form.
                Call WeatherAndKionSaveSub()

                OyaForm.WeatherMarkAndKionEditSub_Form1()
                Dim fmw As New JaldaZa.NX.frmWeatherView(WeaCurDate.ToString("yyyy/MM"))
                fmw.Dispose()

            Case "TsTool"
                ' The typed texts are copied before the dialog and put back after
                ' KionHaniKumitateSub rebuilds the lists. LoadSw is False while they are restored,
                ' so restoring them does not enable TsSave.
                Dim cmb1 As String = ComboBox1.Text
                Dim cmb2 As String = ComboBox2.Text
                Dim txt1 As String = TextBox1.Text

                Dim tf As New frmKionToroku
                tf.ShowDialog()
                tf.Dispose()
                Call KionHaniKumitateSub()

                LoadSw = False
                ComboBox1.Text = cmb1
                ComboBox2.Text = cmb2
                TextBox1.Text = txt1
                LoadSw = True

        End Select

    End Sub


    ''' <summary>
    ''' Escape closes, with the usual prompt for unsaved changes. Shift+Enter saves and closes only
    ''' when there are changes, and its key press is always suppressed. Up moves to the next day and
    ''' Down to the previous one, saving changes first as TsNext and TsBack do.
    ''' </summary>
    Private Sub frmWeather_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                CloseBtnClick = True
                Me.Close()

            Case Keys.Enter
                If (e.Modifiers And Keys.Shift) = Keys.Shift Then
                    If TsSave.Enabled = True Then
                        Call WeatherAndKionSaveSub()
                        Me.Close()
                    End If
                    e.SuppressKeyPress = True
                End If

            Case Keys.Up
                If TsSave.Enabled = True Then
                    Call WeatherAndKionSaveSub()

                End If
                WeaCurDate = WeaCurDate.AddDays(1)
                Call WeatherDataReadSub()

            Case Keys.Down
                If TsSave.Enabled = True Then
                    Call WeatherAndKionSaveSub()

                End If
                WeaCurDate = WeaCurDate.AddDays(-1)
                Call WeatherDataReadSub()

        End Select
    End Sub

    ''' <summary>
    ''' Maps the designer boxes into Picture1 so loops and indexes can reach them. The tooltip texts
    ''' come from splWeatherText, so the constructor must already have read the hover text file.
    ''' </summary>
    Private Sub controlArrayDefineSub()

        Picture1(0) = Picture1_0
        Picture1(1) = Picture1_1
        Picture1(2) = Picture1_2
        Picture1(3) = Picture1_3
        Picture1(4) = Picture1_4
        Picture1(5) = Picture1_5
        Picture1(6) = Picture1_6
        Picture1(7) = Picture1_7
        Picture1(8) = Picture1_8
        Picture1(9) = Picture1_9
        Picture1(10) = Picture1_10
        Picture1(11) = Picture1_11
        Picture1(12) = Picture1_12
        Picture1(13) = Picture1_13
        Picture1(14) = Picture1_14
        Picture1(15) = Picture1_15
        Picture1(16) = Picture1_16
        Picture1(17) = Picture1_17
        Picture1(18) = Picture1_18
        Picture1(19) = Picture1_19
        Picture1(20) = Picture1_20
        Picture1(21) = Picture1_21
        Picture1(22) = Picture1_22
        Picture1(23) = Picture1_23
        Picture1(24) = Picture1_24
        Picture1(25) = Picture1_25
        Picture1(26) = Picture1_26
        Picture1(27) = Picture1_27
        Picture1(28) = Picture1_28
        Picture1(29) = Picture1_29


        'picture1の各要素にイベントを割り当てる
        Dim i As Integer

        For i = 0 To 29
            ' InitialImage keeps the image the box holds at this moment, and MouseLeave restores
            ' it.
            Picture1(i).InitialImage = Picture1(i).Image
            Picture1(i).BorderStyle = BorderStyle.None
            ToolTip1.SetToolTip(Picture1(i), splWeatherText(i))

            AddHandler Picture1(i).Click, New EventHandler(AddressOf Picture1_Click)
            AddHandler Picture1(i).MouseEnter, New EventHandler(AddressOf Picture1_MouseEnter)
            AddHandler Picture1(i).MouseLeave, New EventHandler(AddressOf Picture1_MouseLeave)
            AddHandler Picture1(i).Paint, AddressOf Picture1_Paint
        Next

    End Sub


    ''' <summary>
    ''' Loads the mark for WeaCurDate through the Weather class, and the two values and the comment
    ''' through KionInfo, keyed by "yyyy/MM/dd". The mark's image is reloaded from the A file whose
    ''' number is the index minus one. Setting the control texts fires TextChanged, so TsSave is
    ''' disabled at the end to mark the freshly read day as unchanged.
    ''' </summary>
    Private Sub WeatherDataReadSub()
        Dim wt As New TRZR_ClassLibrary.Weather(weatherFile, splWeatherImageFolder)
        wt.weatherDataRead(WeaCurDate)
        WeatherIdx = wt.WeatherMarkIdxPro

        If WeatherIdx = 0 Then
            WeatherMark = Nothing
        Else
            Dim FileName As String
            FileName = splWeatherImageFolder & "\A" & Format(WeatherIdx - 1, "00") & ".png"

            If System.IO.File.Exists(FileName) = True Then
                WeatherMark = Image.FromStream(New MemoryStream(File.ReadAllBytes(FileName)))
            End If

        End If


        ' Rebuilt on every read so that moving across a month-group boundary switches to that
        ' group's limit pair.
        Call KionHaniKumitateSub()
        Dim ki As New TRZR_ClassLibrary.KionInfo(KionFile)
        ki.KionDataRead(WeaCurDate.ToString("yyyy/MM/dd"))
        KionL = ki.KionLStrLink
        KionH = ki.KionHStrLink
        KionComment = ki.CommentLink

        ComboBox1.Text = KionL
        ComboBox2.Text = KionH
        TextBox1.Text = KionComment

        GroupBox1.Text = WeaCurDate.ToString("yyyy/MM/dd（ddd）")

        TsSave.Enabled = False

        CloseBtnClick = False

    End Sub

    ''' <summary>
    ''' Writes the trimmed control texts: the mark index keyed by "yyyyMMdd", and the other values
    ''' keyed by the Date itself. Each write has its own Try, so a failure in the first still lets
    ''' the second run, and TsSave is disabled after both.
    ''' </summary>
    Private Sub WeatherAndKionSaveSub()
        KionL = ComboBox1.Text.Trim
        KionH = ComboBox2.Text.Trim
        KionComment = TextBox1.Text.Trim

        'お天気データ書き込み
        Try
            Dim wt As New TRZR_ClassLibrary.Weather(weatherFile)
            Dim WeaCurDateStr As String = WeaCurDate.ToString("yyyyMMdd")
            wt.weatherDataWrite(WeaCurDateStr, WeatherIdx)

        Catch ex As Exception
            MsgBox("お天気の保存が失敗しました。" & vbCrLf & "エラー番号：" & Err.Number & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")

        End Try

        '気温の書き込み
        Try
            Dim ki As New TRZR_ClassLibrary.KionInfo(KionFile)
            ki.KionDataWrite(WeaCurDate, KionL, KionH, KionComment)

        Catch ex As Exception
            MsgBox("気温データの保存が失敗しました。" & vbCrLf & "エラー番号：" & Err.Number & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")

        End Try

        TsSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 ascending and ComboBox2 descending between the group's low and high limits,
    ''' each list starting with an empty item. With KionTani 0 the steps are whole numbers,
    ''' otherwise tenths: limits -30 and 50 give 81 entries from "-30" to "50", or 801 entries from
    ''' "-30.0" to "50.0".
    ''' </summary>
    Private Sub KionHaniKumitateSub()

        Dim wkLmin As Single
        Dim wkLmax As Single
        ' Seasons map to limit pairs: March to May uses 1, June to August uses 2, September to
        ' November uses 3, and December to February uses 4. The month is read at the time of the
        ' call, which happens in Shown, on each day read and after the settings dialog.
        Select Case WeaCurDate.Month
            Case 3, 4, 5
                wkLmin = CSng(KionLLimit1)
                wkLmax = CSng(KionHLimit1)
            Case 6, 7, 8
                wkLmin = CSng(KionLLimit2)
                wkLmax = CSng(KionHLimit2)
            Case 9, 10, 11
                wkLmin = CSng(KionLLimit3)
                wkLmax = CSng(KionHLimit3)
            Case Else
                wkLmin = CSng(KionLLimit4)
                wkLmax = CSng(KionHLimit4)
        End Select

        Dim i As Integer

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("")
        Select Case KionTani
            Case 0 '摂氏の場合
                For i = CInt(wkLmin) To CInt(wkLmax)
                    ComboBox1.Items.Add(CInt(i).ToString("0"))
                Next

            Case Else
                ' Scaling by 10 lets an integer loop produce tenths: i = -300 gives "-30.0" and i
                ' = 1 gives "0.1".
                For i = CInt(wkLmin * 10) To CInt(wkLmax * 10)
                    ComboBox1.Items.Add((i / 10).ToString("0.0"))
                Next

        End Select

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("")
        Select Case KionTani
            Case 0 '摂氏の場合
                For i = CInt(wkLmax) To CInt(wkLmin) Step -1
                    ComboBox2.Items.Add(CInt(i).ToString("0"))
                Next
            Case Else
                For i = CInt(wkLmax * 10) To CInt(wkLmin * 10) Step -1
                    ComboBox2.Items.Add((i / 10).ToString("0.0"))
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Loads each file in the image folder whose name starts with an uppercase "A" into the box
    ''' numbered by the next two characters, e.g. A07.png into Picture1(7). Any exception ends the
    ''' loop with a single message, and boxes loaded before it keep their images.
    ''' </summary>
    Private Sub ImageImportSub()

        Try

            If Directory.Exists(splWeatherImageFolder) Then
                Dim fileArray() As String = Directory.GetFiles(splWeatherImageFolder)
                Dim fn As String

                For Each fn In fileArray
                    If Path.GetFileName(fn).Substring(0, 1) = "A" Then
                        Picture1(CInt(Path.GetFileName(fn).Substring(1, 2))).Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(fn)))
                    End If

                Next
            End If

        Catch ex As Exception
            MsgBox("読み込めないお天気画像がありました｡", MsgBoxStyle.Critical, "徒然Diary.NX")

        End Try

    End Sub

    ''' <summary>
    ''' Shows a help form with syoriLink 12 while the pointer is over PictureBox1 and disposes it on
    ''' leave, swapping the icon between two resources meanwhile.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.Image = My.Resources.OnePointOrange

        fmHelp1 = New frmHelp1
        fmHelp1.syoriLink = 12
        fmHelp1.Show()

    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = My.Resources.OnePointWhite

        fmHelp1.Dispose()
        fmHelp1 = Nothing

    End Sub

    ''' <summary>
    ''' Turns off the strip's own item tooltips and shows a balloon tooltip on the whole strip, with
    ''' text for the button under the pointer. ToolStrip1_MouseMove turns item tooltips back on and
    ''' clears the strip text.
    ''' </summary>
    Private Sub ToolStrip8Button_MouseEnter(sender As Object, e As EventArgs) Handles TsClose.MouseEnter, TsSave.MouseEnter, TsClear.MouseEnter, TsNext.MouseEnter, TsBack.MouseEnter, TsWeatherList.MouseEnter, TsTool.MouseEnter
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.IsBalloon = True
        ToolStrip1.ShowItemToolTips = False

        Select Case sender.name
            Case "TsClose"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")

            Case "TsSave"
                ToolTip1.SetToolTip(ToolStrip1, "保存してこのウィンドウを閉じる")

            Case "TsClear"
                ToolTip1.SetToolTip(ToolStrip1, "入力したデータをクリアする")

            Case "TsNext"
                ToolTip1.SetToolTip(ToolStrip1, "翌日に進む")

            Case "TsBack"
                ToolTip1.SetToolTip(ToolStrip1, "前日に戻る")

            Case "TsWeatherList"
                ToolTip1.SetToolTip(ToolStrip1, "お天気ビューアを開く")

            Case "TsTool"
                ToolTip1.SetToolTip(ToolStrip1, "環境設定ダイアログを開く")

        End Select

    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ToolStrip1.ShowItemToolTips = True
        ToolTip1.SetToolTip(ToolStrip1, "")

    End Sub

    ''' <summary>
    ''' Every popup of ToolTip1, including the box hover texts, is sized to 500 by 50 pixels
    ''' regardless of DPI.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        e.ToolTipSize = New Size(500, 50)

    End Sub

End Class
