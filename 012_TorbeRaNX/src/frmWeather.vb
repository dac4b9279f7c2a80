Namespace TorbeRa.NX
Public Class frmWeather
    ''' <summary>
    ''' Stays False until the end of frmWeather_Shown, so that loading data into the combo boxes and
    ''' text box does not enable TsSave; the TsTool branch also turns it off while it restores the
    ''' typed texts.
    ''' </summary>
    Dim LoadSw As Boolean = False                       'フォームロード
    ''' <summary>
    ''' The day being edited. It is set through CurDateLink before the form is shown, and Next/Back
    ''' or the Up/Down keys move it by one day before the data is read again.
    ''' </summary>
    Dim WeaCurDate As Date
    ''' <summary>
    ''' 0 means no weather icon is chosen; otherwise it is the picture box index plus one. For
    ''' example, box 4 is stored as 5, and its icon file is "A04.png".
    ''' </summary>
    Dim WeatherIdx As Integer
    ''' <summary>
    ''' The icon image for the chosen weather, passed on by SaveAndDisplaySub when the edited day is
    ''' the main form's current day.
    ''' </summary>
    Dim WeatherMark As Image
    Dim KionL, KionH As String
    Dim KionComment As String
    ''' <summary>
    ''' Thirty boxes, indexes 0 to 29, filled by controlArrayDefineSub. The handlers recover a box's
    ''' index from the number after the underscore in its control name.
    ''' </summary>
    Dim Picture1(29) As PictureBox
    ''' <summary>
    ''' Created each time the mouse enters PictureBox1 and disposed when it leaves, so it is Nothing
    ''' between hovers.
    ''' </summary>
    Dim fmHelp1 As frmHelp1
    ''' <summary>
    ''' True only when closing was asked for by TsClose or Escape, so FormClosing asks for
    ''' confirmation only in those cases. Save-and-close paths leave it False and close without a
    ''' prompt.
    ''' </summary>
    Dim CloseBtnClick As Boolean

    Public WriteOnly Property CurDateLink() As Date
        Set(ByVal value As Date)
            WeaCurDate = value
        End Set
    End Property


    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：フォームロード
    '　＜機能＞　　　　　　　：初期処理
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2014.08.16＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub frmWeather_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Places the window at a fixed offset below the main form's second tool strip, with the
        ' offsets scaled by the DPI factors.
        Me.Location = New Point(Form1.Left + 40 * perDpiX, Form1.Top + Form1.ToolStrip2.Bottom + 114 * perDpiY)
        ' Must run before anything else reads the Picture1 array, because the paint, click and
        ' image-loading code all index into it.
        controlArrayDefineSub()
        ' Kept hidden here so that frmWeather_Shown can reveal it through the widening-region
        ' animation.
        Me.Visible = False
    End Sub
    'Backcolorが設定されているコントロールにグラデーションを掛ける
    Sub frmWeather_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim objGradation As New TRZR_ClassLibrary.Gradation
        objGradation.ControlGradation(Me, e.Graphics, Nothing, Nothing, BaseLightColor, Nothing)
    End Sub
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        DrawGradationSub(Panel1, e.Graphics, BaseMiddleColor, BaseLightColor)
    End Sub
    Private Sub Picture1_Paint(sender As Object, e As PaintEventArgs)
        ' Takes the digits after the first underscore of the sender's name, so "Picture1_12" gives
        ' 12.
        Dim i As Integer = CInt(Mid(sender.name, InStr(sender.name, "_") + 1))

        ' Highlights only the selected box. For example, WeatherIdx 13 draws the red frame on box
        ' 12.
        If WeatherIdx > 0 AndAlso WeatherIdx = i + 1 Then
            Using p As New Pen(Color.Red, 3)
                ' The 3-pixel pen is inset at (1,1) and reduced by 3 pixels so the whole frame
                ' stays inside the box.
                e.Graphics.DrawRectangle(p, New Rectangle(New Point(1, 1), New Size(CType(sender, PictureBox).Width - 3, CType(sender, PictureBox).Height - 3)))
            End Using
        Else
            Using p As New Pen(Color.Gray, 1)
                ' Draws the thin gray frame itself, because controlArrayDefineSub removed each
                ' box's BorderStyle.
                e.Graphics.DrawRectangle(p, New Rectangle(New Point(0, 0), New Size(CType(sender, PictureBox).Width - 1, CType(sender, PictureBox).Height - 1)))
            End Using

        End If
    End Sub
    Private Sub frmWeather_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        'アニメーションで、ウィンドウ表示
        Me.Visible = True
        ' At a DPI factor of 1 the region widens 200, 230, 260 and so on up to the form width,
        ' sleeping 15 ms per frame on the UI thread.
        Dim minwidth As Integer = 200 * perDpiX
        Dim maxwidth As Integer = Me.Width
        Dim stepwidth As Integer = 30 * perDpiX
        For i As Integer = minwidth To maxwidth Step stepwidth
            RegionCreateSub(i)
            Me.Refresh()
            System.Threading.Thread.Sleep(15)
        Next
        ' The stepped loop can stop short of the full width, so a final region at 800 scaled
        ' pixels makes sure the whole form is exposed.
        RegionCreateSub(800 * perDpiX)
        Me.Refresh()

        ' Icons are loaded first, then the temperature lists are built, then the day is read.
        ' LoadSw is set only afterwards, so that filling the controls does not mark the data as
        ' changed.
        ImageImportSub()
        KionHaniKumitateSub()
        WeatherDataReadSub()
        TextBox1.Focus()
        TextBox1.SelectionLength = 0
        LoadSw = True
    End Sub
    Private Sub frmWeather_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Asks only when there are unsaved changes and the close came from the close button or
        ' Escape. Answering No cancels the close and clears the flag.
        If TsSave.Enabled = True AndAlso CloseBtnClick Then
            If MsgBox("登録せずに画面を閉じてもいいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
                CloseBtnClick = False
            End If
        End If
    End Sub
    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：領域作成サブ
    '　＜機能＞　　　　　　　：ウィンドウ領域を作成する
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2014.08.23＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub RegionCreateSub(ByVal width1 As Integer)
        ' All sizes are scaled by the DPI factors. At a factor of 1, the body starts 32 pixels
        ' from the left and a tab reaches x=0 between y=65 and y=93.
        Dim navix As Integer = 32 * perDpiX
        Dim naviy As Integer = 28 * perDpiY
        Dim fh As Integer = 65 * perDpiY
        Dim r As Integer = 20 * perDpiX
        Dim _gPath As New System.Drawing.Drawing2D.GraphicsPath
        With _gPath
            .StartFigure()
            ' AddArc takes r as the bounding width and height, so each rounded corner has a
            ' diameter of r.
            .AddArc(navix, 0, r, r, 180, 90)
            .AddLine(width1 - r, 0, navix + r, 0)
            .AddArc(width1 - r, 0, r, r, 270, 90)
            .AddLine(width1, Me.Height - r, width1, r)
            .AddArc(width1 - r, Me.Height - r, r, r, 0, 90)
            .AddLine(navix + r, Me.Height, width1, Me.Height)
            .AddArc(navix, Me.Height - r, r, r, 90, 90)
            .AddLine(navix, Me.Height - r, navix, fh + naviy)
            .AddLine(navix, fh + naviy, 0, fh + naviy)
            .AddLine(0, fh + naviy, 0, fh)
            .AddLine(0, fh, navix, fh)
            .AddLine(navix, fh, navix, r)
            ' The figure runs clockwise from the top-left arc of the body, down the right side and
            ' across the bottom, then goes out and back around the left tab before closing.
            .CloseFigure()
            Me.Region = New Region(_gPath)
        End With
        _gPath.Dispose()
    End Sub

    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：コンボボックスルートクローズ
    '　＜機能＞　　　　　　　：
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2012.06.22＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub ComboBox1_Combobox2_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDownClosed, ComboBox2.DropDownClosed
        ' Choosing a temperature after loading enables saving and returns focus to the comment
        ' box.
        If LoadSw = True Then
            TsSave.Enabled = True
            TextBox1.Focus()
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        If LoadSw = True Then
            TsSave.Enabled = True
        End If
    End Sub
    Private Sub Picture1_Click(sender As Object, e As EventArgs)
        Dim id As Integer = CInt(Mid(sender.name, InStr(sender.name, "_") + 1))
        Dim fileName As String

        ' Clicking the icon that is already selected toggles it off and allows saving the cleared
        ' state.
        If id + 1 = WeatherIdx Then
            WeatherIdx = 0
            WeatherMark = Nothing
            TsSave.Enabled = True

        Else
            'ファイル有無確認
            fileName = splWeatherImageFolder & "\A" & Format(id, "00") & ".png"
            If IO.File.Exists(fileName) Then
                WeatherIdx = id + 1
                WeatherMark = Image.FromFile(fileName)
                TsSave.Enabled = True
            Else
                MsgBox("お天気の記録用アイコンが存在しません。" & vbCrLf & vbCrLf & _
                       "再インストールして、それでも駄目ならば作者に連絡して下さい", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "徒然Diary.NX")
                WeatherIdx = 0
                WeatherMark = Nothing
                ' When the icon file is missing, the selection is cleared and saving is disabled.
                TsSave.Enabled = False
            End If
        End If

        ' When MarkClick is False, all boxes repaint so the red frame moves. When it is True, a
        ' valid choice saves and closes at once through TsSave's click, since TsSave was just
        ' enabled.
        Select Case MarkClick
            Case False
                For i As Integer = 0 To Picture1.GetUpperBound(0)
                    Picture1(i).Invalidate()
                Next
            Case True
                If WeatherIdx > 0 Then
                    TsSave.PerformClick()
                End If
        End Select
    End Sub
    Private Sub Picture1_MouseEnter(sender As Object, e As EventArgs)
        ' The hover effect is applied only to boxes that have an icon loaded.
        If CType(sender, PictureBox).Image IsNot Nothing Then
            PicAlphaDispSub(CType(sender, PictureBox), 0.7, Color.Gray)

        End If
    End Sub
    Private Sub Picture1_MouseLeave(sender As Object, e As EventArgs)
        ' Restores InitialImage, which holds whatever image the box had when controlArrayDefineSub
        ' ran.
        CType(sender, PictureBox).Image = CType(sender, PictureBox).InitialImage
    End Sub

    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：マウススタート
    '　＜機能＞　　　　　　　：
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2014.03.22＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles TsNext.MouseEnter, TsBack.MouseEnter, _
                                                                                TsSave.MouseEnter, TsClose.MouseEnter, _
                                                                                TsClear.MouseEnter, TsTool.MouseEnter
        ' Both this handler and ToolStrip8Button_MouseEnter run for the same button events.
        Me.Cursor = Cursors.Hand
    End Sub
    'マウスリブオフ
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles TsNext.MouseLeave, TsBack.MouseLeave, _
                                                                                TsSave.MouseLeave, TsClose.MouseLeave, _
                                                                                TsClear.MouseLeave, TsTool.MouseLeave
        Me.Cursor = Cursors.Default

    End Sub
    'アイテムをクリック
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked


        ' Dispatches on the item's Name, so renaming a button in the designer breaks its case
        ' here.
        Select Case e.ClickedItem.Name
            Case "TsClose"
                CloseBtnClick = True
                Me.Close()

            Case "TsSave"
                ' CloseBtnClick is left False here, so FormClosing closes without asking even
                ' though TsSave is still enabled.
                SaveAndDisplaySub()
                Me.Close()

            Case "TsClear"
                ' Clears every field and enables saving, so an empty record can be stored for the
                ' day. The boxes are repainted afterwards to drop the red frame.
                WeatherIdx = 0
                WeatherMark = Nothing
                KionL = ""
                KionH = ""
                KionComment = ""
                ComboBox1.Text = ""
                ComboBox2.Text = ""
                TextBox1.Text = ""
                TsSave.Enabled = True

                'お天気のデータ
                For j As Integer = 0 To Picture1.GetUpperBound(0)
                    Picture1(j).Invalidate()
                Next

            Case "TsNext"
                ' Pending edits are saved automatically before moving. WeatherDataReadSub then
                ' disables TsSave again for the new day.
                If TsSave.Enabled = True Then
                    SaveAndDisplaySub()
                End If
                WeaCurDate = WeaCurDate.AddDays(1)
                WeatherDataReadSub()

            Case "TsBack"
                If TsSave.Enabled = True Then
                    SaveAndDisplaySub()
                End If
                WeaCurDate = WeaCurDate.AddDays(-1)
                WeatherDataReadSub()

            Case "TsTool"
                ' KionHaniKumitateSub rebuilds the combo lists from the new settings, so the typed
                ' texts are kept here and put back afterwards.
                Dim ComboBox1Bk As String = ComboBox1.Text
                Dim ComboBox2Bk As String = ComboBox2.Text
                Dim TextBox1Bk As String = TextBox1.Text

                Dim frmSet As New frmKionToroku
                frmSet.ShowDialog()
                frmSet.Dispose()

                KionHaniKumitateSub()

                ' LoadSw is turned off while the texts are restored, so putting back unchanged
                ' texts does not enable TsSave.
                LoadSw = False
                ComboBox1.Text = ComboBox1Bk
                ComboBox2.Text = ComboBox2Bk
                TextBox1.Text = TextBox1Bk
                LoadSw = True
        End Select
    End Sub
    Private Sub frmWeather_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                CloseBtnClick = True
                Me.Close()
            Case Keys.Enter
                ' Shift+Enter saves and closes only when there are changes, but the key press is
                ' suppressed in both cases. A plain Enter passes through unchanged.
                If (e.Modifiers And Keys.Shift) = Keys.Shift Then
                    If TsSave.Enabled = True Then
                        SaveAndDisplaySub()
                        Me.Close()
                    End If
                    e.SuppressKeyPress = True
                End If
            ' Up moves to the next day and Down to the previous day, mirroring TsNext and TsBack,
            ' with the same automatic save first.
            Case Keys.Up
                If TsSave.Enabled = True Then
                    SaveAndDisplaySub()
                End If
                WeaCurDate = WeaCurDate.AddDays(1)
                WeatherDataReadSub()

            Case Keys.Down
                If TsSave.Enabled = True Then
                    SaveAndDisplaySub()
                End If
                WeaCurDate = WeaCurDate.AddDays(-1)
                WeatherDataReadSub()
        End Select
    End Sub

    ''' <summary>
    ''' Each array slot must hold the control whose name ends in the same number, because the
    ''' handlers parse that number back out of the name.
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
        For i As Integer = 0 To Picture1.GetUpperBound(0)
            'Initial_image 枠用の背景画像設定
            Picture1(i).InitialImage = Picture1(i).Image
            Picture1(i).BorderStyle = BorderStyle.None
            'ツールチップ
            ToolTip1.SetToolTip(Picture1(i), splWeatherText(i))

            'イベント
            AddHandler Picture1(i).Click, AddressOf Picture1_Click
            ' The handlers are attached in code once per load. Calling this method again would
            ' attach them twice.
            AddHandler Picture1(i).MouseEnter, AddressOf Picture1_MouseEnter
            AddHandler Picture1(i).MouseLeave, AddressOf Picture1_MouseLeave
            AddHandler Picture1(i).Paint, AddressOf Picture1_Paint
        Next
    End Sub

    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：お天気読み込みサブ
    '　＜機能＞　　　　　　　：
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2012.06.21＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub WeatherDataReadSub()
        ' This Weather object is given both the data file and the image folder, while the one used
        ' for saving gets only the file.
        Dim objWeather As New TRZR_ClassLibrary.Weather(weatherFile, splWeatherImageFolder)
        Dim objKion As TRZR_ClassLibrary.KionInfo

        'お天気読み込み
        objWeather.weatherDataRead(WeaCurDate)
        ' An index of 0 means no weather is recorded for the day. Otherwise the icon file uses the
        ' index minus one, so 1 gives "A00.png".
        WeatherIdx = objWeather.WeatherMarkIdxPro
        If WeatherIdx = 0 Then
            WeatherMark = Nothing
        Else
            Dim MarkFile As String = splWeatherImageFolder & "\A" & Format(WeatherIdx - 1, "00") & ".png"
            If IO.File.Exists(MarkFile) Then
                WeatherMark = Image.FromFile(MarkFile)
            Else
                WeatherMark = Nothing
            End If
        End If


        '気温読み込み
        KionHaniKumitateSub()
        ' The season's lists are rebuilt first, so the new day's values are set against the right
        ' range.
        objKion = New TRZR_ClassLibrary.KionInfo(KionFile)
        ' The "/" in this format is replaced by the current culture's date separator. The weather
        ' save uses "yyyyMMdd" instead.
        objKion.KionDataRead(WeaCurDate.ToString("yyyy/MM/dd"))
        KionL = objKion.KionLStrLink
        KionH = objKion.KionHStrLink
        KionComment = objKion.CommentLink
        ComboBox1.Text = KionL
        ComboBox2.Text = KionH
        TextBox1.Text = KionComment

        ' "ddd" gives the abbreviated weekday name of the current culture.
        GroupBox1.Text = WeaCurDate.ToString("yyyy/MM/dd（ddd）")

        ' Setting the texts above fires TextChanged while LoadSw may already be True, so saving is
        ' disabled again after the day is loaded.
        TsSave.Enabled = False
        CloseBtnClick = False
    End Sub

    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：保存表示サブ
    '　＜機能＞　　　　　　　：
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2012.06.21＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub SaveAndDisplaySub()
        'コンボボックスのテキスト内容を格納
        KionL = ComboBox1.Text.Trim
        KionH = ComboBox2.Text.Trim
        KionComment = TextBox1.Text.Trim

        ' The two saves are in separate Try blocks, so a failure writing the weather still lets
        ' the temperature data be written. Each failure shows Err.Number and the exception text.
        Try
            'お天気データ保存
            Dim objWeather As New TRZR_ClassLibrary.Weather(weatherFile)
            ' The date is passed as eight digits, for example 20240105 for 5 January 2024,
            ' together with the icon index, where 0 means none.
            objWeather.weatherDataWrite(WeaCurDate.ToString("yyyyMMdd"), WeatherIdx)

        Catch ex As System.Exception
            MsgBox("お天気の保存が失敗しました。" & vbCrLf & "エラー番号：" & Err.Number & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try

        Try
            '気温データ保存
            Dim objKion As New TRZR_ClassLibrary.KionInfo(KionFile)
            objKion.KionDataWrite(WeaCurDate, KionL, KionH, KionComment)

        Catch ex As System.Exception
            MsgBox("気温データの保存が失敗しました。" & vbCrLf & "エラー番号：" & Err.Number & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try

        ' Only when the edited day is the main form's CurDate are the values passed to
        ' WeatherEditSub and KionEditSub.
        If WeaCurDate = CurDate Then
            WeatherEditSub(WeatherIdx, WeatherMark)
            KionEditSub(KionL, KionH, KionComment)
        End If

    End Sub
    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：気温範囲組み立てサブ
    '　＜機能＞　　　　　　　：
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2013.09.17＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub KionHaniKumitateSub()
        '--------------------------------------------
        'コンボボックス追加
        '--------------------------------------------
        Dim LimitLow, LimitHigh As Single
        ' Picks the limits by season: months 3–5 use set 1, 6–8 set 2, 9–11 set 3, and 12, 1 and 2
        ' set 4.
        Select Case WeaCurDate.Month
            Case 3, 4, 5
                LimitLow = KionLLimit1
                LimitHigh = KionHLimit1
            Case 6, 7, 8
                LimitLow = KionLLimit2
                LimitHigh = KionHLimit2
            Case 9, 10, 11
                LimitLow = KionLLimit3
                LimitHigh = KionHLimit3
            Case Else
                LimitLow = KionLLimit4
                LimitHigh = KionHLimit4
        End Select

        ComboBox1.Items.Clear()
        ' A leading blank item lets the user record no temperature.
        ComboBox1.Items.Add("")
        ' KionTani 0 lists whole degrees; any other value lists tenths. For example, limits -5 to
        ' 10 in tenths give s from -50 to 100, which is "-5.0" up to "10.0", 151 entries after the
        ' blank.
        Select Case KionTani
            Case 0
                For s As Integer = CInt(LimitLow) To CInt(LimitHigh)
                    ComboBox1.Items.Add(s.ToString("0"))
                Next
            Case Else
                ' CInt rounds half to even, so a limit of 12.25 becomes 122 tenths rather than
                ' 123.
                For s As Integer = CInt(LimitLow * 10) To CInt(LimitHigh * 10)
                    ComboBox1.Items.Add((s / 10).ToString("0.0"))
                Next
        End Select


        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("")
        Select Case KionTani
            Case 0
                ' The high-temperature list runs downward from the upper limit, so the warmest
                ' values appear first.
                For s As Integer = CInt(LimitHigh) To CInt(LimitLow) Step -1
                    ComboBox2.Items.Add(s.ToString("0"))
                Next
            Case Else
                For s As Integer = CInt(LimitHigh * 10) To CInt(LimitLow * 10) Step -1
                    ComboBox2.Items.Add((s / 10).ToString("0.0"))
                Next
        End Select
    End Sub
    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：気温画像読込サブ
    '　＜機能＞　　　　　　　：
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2012.06.20＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub ImageImportSub()
        Dim idx As Integer
        Try
            If System.IO.Directory.Exists(splWeatherImageFolder) Then
                For Each fileName As String In IO.Directory.GetFiles(splWeatherImageFolder)
                    ' Only names starting with an upper-case "A" are read, and the two characters
                    ' after it give the box index. For example, "A07.png" goes into box 7.
                    If IO.Path.GetFileName(fileName).Substring(0, 1) = "A" Then
                        ' A non-numeric index, or one outside 0 to 29, throws and ends the loop in
                        ' the Catch. Boxes filled before that point keep their images.
                        idx = CInt(IO.Path.GetFileName(fileName).Substring(1, 2))
                        Picture1(idx).Image = Image.FromFile(fileName)
                    End If
                Next fileName
            End If
        Catch ex As Exception
            MsgBox("読み込めないお天気画像がありました｡", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "徒然Diary.NX")
        End Try
    End Sub
    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        'ヘルプ用に画像変更
        PictureBox1.Image = My.Resources.OnePointOrange
        'ヘルプ表示
        fmHelp1 = New frmHelp1
        ' Passes 12 through syoriLink before showing the help form.
        fmHelp1.syoriLink = 12
        fmHelp1.Show()
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        'ヘルプ用に画像変更
        PictureBox1.Image = My.Resources.OnePointWhite
        'ヘルプ非表示処理
        fmHelp1.Dispose()
        fmHelp1 = Nothing
    End Sub
    '＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜＜
    '　＜プロシージャー名　　：ツールバーボタンマウスエンター
    '　＜機能＞　　　　　　　：
    '　＜備考＞　　　　　　　：
    '＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＜2015.03.22＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞＞
    Private Sub ToolStrip8Button_MouseEnter(sender As Object, e As EventArgs) Handles TsClose.MouseEnter, _
                                                                                        TsTool.MouseEnter, _
                                                                                        TsSave.MouseEnter, _
                                                                                        TsNext.MouseEnter, _
                                                                                        TsBack.MouseEnter, _
                                                                                        TsClear.MouseEnter
        ' The item's own tooltip text is cleared, so only ToolTip1's balloon on the whole strip
        ' shows. The text is chosen by the late-bound sender's name.
        sender.ToolTipText = ""
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.IsBalloon = True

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
            Case "TsTool"
                ToolTip1.SetToolTip(ToolStrip1, "環境設定ダイアログを開く")
        End Select
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        ' Every popup of ToolTip1 is forced to 500 by 50 pixels, including the weather box
        ' tooltips set in controlArrayDefineSub.
        e.ToolTipSize = New Size(500, 50)

    End Sub
End Class
End Namespace
