' Draws and lays out the note view and fills it with dates, diary text and weather. A custom
' CellPainting handler draws the month grid with only silver horizontal rules.
' NoteViewNormalSizeSub sizes the grid and places the week panels and labels using the DPI
' factors, and ColorSetSub sets the background colours. Disp7And31Sub is the refresh entry point:
' it moves the picker to currDate, resets heights, rebuilds the week with Disp7Sub, and calls
' Disp31Sub only when the year or month differs from YearSave/MonthSave, which Disp31Sub then
' updates. NoteView_RegistrySub loads or saves the window bounds, window state and splitter
' position.
Imports TALNOREL_ClassLibrary

Partial Public Class frmNoteView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints each data cell without its border, then draws a one-pixel silver line at the bottom
    ''' of every cell and at the top of row 0. Columns 0 and 1 get full-width lines; the other
    ''' columns stop 8 pixels short. Setting Handled keeps the grid from doing its own default
    ''' painting afterwards.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        'Note一覧画面を最大化した状態で、セルに日記の中身が見えます。

        If e.ColumnIndex = -1 Then
            ' Row-header cells (column -1) return with Handled still False, so the grid paints
            ' them normally.
            Exit Sub
        End If

        Dim MyPen As New Pen(Color.Silver, 1)
        ' Applying Not to the Border flag gives a mask with every other paint-part bit set.
        Dim ColorPart As DataGridViewPaintParts = Not DataGridViewPaintParts.Border

        PaintPartSub(e, ColorPart)

        ' Only row 0 draws a top line; each lower row gets its upper rule from the bottom line of
        ' the row above.
        If e.RowIndex = 0 Then
            '中央の日付グレー罫線
            If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then
                TopLineDrawSub(False, e, MyPen)
            Else
                TopLineDrawSub(True, e, MyPen)
            End If
        End If

        If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then
            '中央の日付グレー罫線
            BottomLineDrawSub(False, e, MyPen)
        Else
            BottomLineDrawSub(True, e, MyPen)
        End If

        ' A new pen is created on every cell paint, so it is disposed here each time.
        MyPen.Dispose()

        e.Handled = True
    End Sub
    ''' <summary>
    ''' When rightCol is True the line is shortened by 8 pixels; for example, a cell with X=100 and
    ''' Right=300 gets a line from 100 to 292.
    ''' </summary>
    Private Sub TopLineDrawSub(rightCol As Boolean, e As DataGridViewCellPaintingEventArgs, pn As Pen)

        If Not rightCol Then
            e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Top, e.CellBounds.Right, e.CellBounds.Top)
        Else
            e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Top, e.CellBounds.Right - 8, e.CellBounds.Top)
        End If

    End Sub
    Private Sub BottomLineDrawSub(rightCol As Boolean, e As DataGridViewCellPaintingEventArgs, pn As Pen)

        If Not rightCol Then
            ' Bottom is one past the last pixel row, so Bottom - 1 keeps the line inside the cell.
            e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1)
        Else
            e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right - 8, e.CellBounds.Bottom - 1)
        End If

    End Sub

    Private Sub PaintPartSub(e As DataGridViewCellPaintingEventArgs, PaintPartsBool As DataGridViewPaintParts)
        Dim ColorPart As DataGridViewPaintParts
        ' A part is painted only if the grid requested it and the mask also allows it.
        ColorPart = e.PaintParts And PaintPartsBool

        e.Paint(e.ClipBounds, ColorPart)
    End Sub
    Private Sub NoteViewNormalSizeSub()

        Dim dv As Integer
        ' Gives one row per possible day of the month: the space below the header is divided by
        ' 31, for example (651 - 31) / 31 = 20. The Integer assignment rounds the result, so the
        ' grid height is reset below to an exact multiple of the row height.
        dv = (DataGridView1.Height - DataGridView1.ColumnHeadersHeight) / 31
        For i As Integer = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(i).Height = dv
        Next i

        ' Anchoring is cleared while the height is set, then restored so the grid still resizes
        ' with the form.
        DataGridView1.Anchor = AnchorStyles.None
        DataGridView1.Height = dv * 31 + DataGridView1.ColumnHeadersHeight
        DataGridView1.Anchor = AnchorStyles.Top + AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right

        ' Label12 and Label13 share the space left of the splitter equally on either side of
        ' Label16, with 4-pixel gaps between them.
        Label12.Width = (Splitter1.Left - Label12.Left - Label16.Width - 10 * perDPIX) / 2
        Label16.Left = Label12.Right + 4
        Label13.Left = Label16.Right + 4
        Label13.Width = Label12.Width

        ' The four left panels share one height: a quarter of Label12's height after a DPI-scaled
        ' 46-unit margin. They are stacked below Label8_0 with 2-pixel gaps.
        Panel1_0.Size = New Size(Label12.Width - 36 * perDPIX, (Label12.Height - 46 * perDPIX) / 4)

        Panel1_1.Size = New Size(Panel1_0.Width, Panel1_0.Height)
        Panel1_2.Size = New Size(Panel1_0.Width, Panel1_0.Height)
        Panel1_3.Size = New Size(Panel1_0.Width, Panel1_0.Height)
        Panel1_0.Top = Label8_0.Bottom
        Panel1_1.Top = Panel1_0.Bottom + 2
        Panel1_2.Top = Panel1_1.Bottom + 2
        Panel1_3.Top = Panel1_2.Bottom + 2

        ' The three right panels line up with the tops of the first three left panels.
        Panel1_4.Location = New Point(Label13.Left + 22 * perDPIX, Panel1_0.Top)
        Panel1_4.Size = New Size(Label13.Width - 32 * perDPIX, Panel1_0.Height)
        Panel1_5.Location = New Point(Panel1_4.Left, Panel1_1.Top)
        Panel1_5.Size = New Size(Panel1_4.Width, Panel1_1.Height)
        Panel1_6.Location = New Point(Panel1_4.Left, Panel1_2.Top)
        Panel1_6.Size = New Size(Panel1_4.Width, Panel1_2.Height)

        ' The Label14 labels sit across the right edge of Label12, at heights taken from the left
        ' panels. The Label15 and Label17 labels are then placed relative to them.
        Label14_0.Top = Panel1_0.Top + Panel1_0.Height / 2
        Label14_0.Left = Label12.Right - 12 * perDPIX
        Label14_0.Width = 56 * perDPIX
        Label14_1.Top = Panel1_2.Top - 8 * perDPIX
        Label14_1.Left = Label14_0.Left
        Label14_1.Width = 56 * perDPIX
        Label14_2.Top = Panel1_3.Top + Panel1_3.Height / 3
        Label14_2.Left = Label14_0.Left
        Label14_2.Width = 56 * perDPIX

        Label15_0.Top = Label14_0.Top - 4
        Label15_0.Left = Label14_0.Left - 9 * perDPIX
        Label15_1.Top = Label14_1.Top - 4
        Label15_1.Left = Label15_0.Left
        Label15_2.Top = Label14_2.Top - 4
        Label15_2.Left = Label15_0.Left

        Label15_3.Top = Label15_0.Top
        Label15_3.Left = Label13.Left + 4
        Label15_4.Top = Label15_1.Top
        Label15_4.Left = Label15_3.Left
        Label15_5.Top = Label15_2.Top
        Label15_5.Left = Label15_3.Left

        Label17_0.Top = Label16.Top + 30 * perDPIY
        Label17_0.Left = Label16.Left + 8

        ' Label17_1 and Label17_2 sit halfway between consecutive Label14 labels.
        Label17_1.Top = Label14_0.Top + (Label14_1.Top - Label14_0.Top) / 2
        Label17_1.Left = Label17_0.Left
        Label17_2.Top = Label14_1.Top + (Label14_2.Top - Label14_1.Top) / 2
        Label17_2.Left = Label17_0.Left

        Label17_3.Top = Label16.Top + Label16.Height - 30 * perDPIY - Label17_3.Height
        Label17_3.Left = Label17_0.Left

        For i As Integer = 1 To 6
            Label7(i).BringToFront()
        Next

        'PictureBox位置再設定
        For i As Integer = 0 To 6
            ' PictureBox4 is a flat array holding PicMaxKensu boxes per day. Day i starts at index
            ' i*PicMaxKensu, with its first box at the origin and each following box 1 pixel right
            ' of the one before. For example, with PicMaxKensu = 5, day 2 uses indices 10 to 14.
            PictureBox4(i * PicMaxKensu).Location = New Point(0, 0)
            For j As Integer = 1 To PicMaxKensu - 1
                PictureBox4(i * PicMaxKensu + j).Location = New Point(PictureBox4(i * PicMaxKensu + j - 1).Right + 1, 0)
            Next
        Next

        ' PictureBox7 and PictureBox8 are pinned to the bottom-right corners of Label12 and
        ' Label13.
        PictureBox7.Location = New Point(Label12.Right - PictureBox7.Width, Label12.Bottom - PictureBox7.Height)
        PictureBox8.Location = New Point(Label13.Right - PictureBox8.Width, Label13.Bottom - PictureBox8.Height)

        Label8_0.Left = Panel1(0).Right - 50 * perDPIX
        Label8_1.Left = Panel1(4).Right - 60 * perDPIX

        ' Integer division centres ToolStrip3 horizontally over Label13.
        ToolStrip3.Left = Label13.Left + (Label13.Width - ToolStrip3.Width) \ 2

    End Sub
    Sub ColorSetSub()

        BackColor = BaseMiddleColor2

        Panel4.BackColor = Color.White
        Panel5.BackColor = Color.White

        Label8_0.BackColor = Color.White
        Label8_1.BackColor = Color.White

        For i As Integer = 0 To 6
            Panel1(i).BackColor = Color.White
            RichTextBox2(i).BackColor = Color.White
        Next

        Label12.BackColor = Color.White
        Label13.BackColor = Color.White

        PictureBox7.BackColor = Color.White
        PictureBox8.BackColor = Color.White

        For i As Integer = 0 To 6
            Label6(i).BackColor = Color.Silver
        Next

        Label14.BackColor = Color.White
        PictureBox1.BackColor = Color.White
        DataGridView1.BackColor = Color.White

    End Sub

    Private Sub Disp7And31Sub()

        ' The picker must hold currDate before the month check, because both the comparison and
        ' Disp31Sub read their year and month from it.
        DateTimePicker1.Value = currDate

        NoteViewHeightResetSub()

        Disp7Sub()

        If YearSave <> Format(DateTimePicker1.Value, "yyyy") Or MonthSave <> Format(DateTimePicker1.Value, "MM") Then
            Disp31Sub()
        End If

    End Sub

    ''' <summary>
    ''' Column 0 gets the day label, column 1 a weather thumbnail, and column 2 the diary text for
    ''' the selected tab.
    ''' </summary>
    Sub Disp31Sub()

        Dim rtf As New RichTextBox

        ' These saved values let Disp7And31Sub skip the rebuild while the displayed month stays
        ' the same.
        YearSave = Format(DateTimePicker1.Value, "yyyy")
        MonthSave = Format(DateTimePicker1.Value, "MM")

        togetu = YearSave & "/" & MonthSave
        Label2.Text = togetu

        Dim wk01 As Date

        wk01 = CType("" & togetu & "/1", Date)
        Dim dt2 As Date = DateAdd(DateInterval.Month, 1, CType(togetu & "/01", Date))
        ' edz is the number of days in the month, taken as the day number of the day before the
        ' first of the next month; for a leap-year February this gives 29.
        Dim edz As Integer = DateAndTime.Day(DateAdd(DateInterval.Day, CDbl(-1), dt2))

        DataGridView1.RowsDefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 9)

        'まず、行クリア
        For idx As Integer = 0 To 30
            ' All 31 rows are cleared first, so a shorter month shows nothing left over from the
            ' previous one. This requires the grid to have at least 31 rows.
            DataGridView1.Rows(idx).Cells(0).Value = ""
            DataGridView1.Rows(idx).Cells(1).Value = Nothing
            DataGridView1.Rows(idx).Cells(1).Tag = Nothing
            DataGridView1.Rows(idx).Cells(2).Value = ""
        Next

        For i As Integer = 1 To edz
            DataGridView1.Rows(i - 1).Cells(0).Value = i.ToString + "（" + CType(togetu & "/" & i, Date).ToString("ddd") + "）"

            ' The day name comes from the current culture, so the red and blue colouring applies
            ' only when it yields the Japanese abbreviations compared here.
            Select Case CType(togetu & "/" & i, Date).ToString("ddd")
                Case "日"
                    DataGridView1.Rows(i - 1).Cells(0).Style.ForeColor = Color.Red
                Case "土"
                    DataGridView1.Rows(i - 1).Cells(0).Style.ForeColor = Color.Blue
                Case Else
                    DataGridView1.Rows(i - 1).Cells(0).Style.ForeColor = Color.Black
            End Select
        Next

        Dim wk02 As Date
        '日記が存在する場合は書き込む
        For i As Integer = 1 To edz
            wk02 = CType(togetu & "/" & i, Date)
            Dim wk03 As String = wk02.ToString("yyyy/MM/dd")
            ' Diary text is loaded and split only for days that DiaryDataCheck accepts.
            If DiaryDataCheck(wk03) = True Then
                Try
                    Dim t01 As New DiaryReadWrite
                    t01.diaryLoad(rtf, rtfFile, datFile)

                    Dim t02 As New DiaryReadWrite
                    t02.DiarySplit(rtf, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu)
                    rtf.Font = New System.Drawing.Font("メイリオ", 9)

                    Select Case TabControl1.SelectedIndex
                        Case 0
                            ' Tab 0 shows the topics text when it is non-empty, otherwise the
                            ' first page. Other tabs go through pageOrder, whose values are
                            ' 1-based, hence the -1.
                            rtf.Text = IIf(RtfTopics.Text <> "", RtfTopics.Text, RtfBuffer(0).Text)
                        Case Else
                            rtf.Text = RtfBuffer(pageOrder(TabControl1.SelectedIndex) - 1).Text
                    End Select

                Catch ex As Exception
                    ' A failure to load or split puts a fixed message in the cell, and the rest of
                    ' the month is still filled.
                    rtf.Text = "．．読み込みができませんでした"
                End Try
                DataGridView1.Rows(i - 1).Cells(2).Value = rtf.Text
            End If

            ' The weather lookup runs for every day, whether or not a diary exists for it.
            If IsDate(wk03) Then

                Dim wp01 As New Weather(weatherFile, splWeatherImageFolder)

                wp01.weatherDataRead(wk03)

                If wp01.WeatherMarkPro IsNot Nothing Then
                    ' The cell stores a 24×24 thumbnail, with the date string in Tag so the cell
                    ' can be traced back to its day.
                    Dim bmpE01 = wp01.WeatherMarkPro.GetThumbnailImage(24, 24, Nothing, IntPtr.Zero)
                    DataGridView1.Rows(i - 1).Cells(1).Value = bmpE01
                    DataGridView1.Rows(i - 1).Cells(1).Tag = wk03
                End If

                wp01 = Nothing
            End If
        Next

    End Sub

    Sub Disp7Sub()

        ' Fills the seven-day strip that starts at startDate. For each day it sets the diary text
        ' box, the date label, the weather image, thumbnails, linked-file images and video icons.
        Dim rtf As New RichTextBox

        ' Weekday with Sunday as the first day gives 1–7. Mode 0 goes back Weekday-1 days to reach
        ' Sunday; otherwise it goes back Weekday-2 days to reach Monday, and a Sunday goes back 6.
        ' For a Wednesday (4) that means 3 days back, or 2.
        If noteViewYobi = 0 Then
            startDate = DateAdd(DateInterval.Day, 0 - (Weekday(currDate, FirstDayOfWeek.Sunday) - 1), currDate).ToString("yyyy/MM/dd")
        Else
            If Weekday(currDate, FirstDayOfWeek.Sunday) >= 2 Then
                startDate = DateAdd(DateInterval.Day, 0 - (Weekday(currDate, FirstDayOfWeek.Sunday) - 2), currDate).ToString("yyyy/MM/dd")
            Else
                startDate = DateAdd(DateInterval.Day, -6, currDate).ToString("yyyy/MM/dd")

            End If
        End If

        Label8_0.Text = CDate(startDate).ToString("yyyy/M")
        ' Label8_1 shows the year and month of startDate + 4, the day whose panel, Panel1(4), the
        ' layout method aligns Label8_1 to.
        Label8_1.Text = DateAdd(DateInterval.Day, 4, CDate(startDate)).ToString("yyyy/M")

        For i As Integer = 0 To 6
            Dim wy As String = DateAdd(DateInterval.Day, i, CDate(startDate)).ToString("yyyy/MM/dd")
            DiaryReadAndDispSub(wy, RichTextBox2(i), TabControl1.SelectedIndex, noteViewCrLf, i) 'RichTextBoxに中身を書き込む

            '曜日を表示
            Label1(i).Text = CDate(wy).ToString("M/d") + "（" + CDate(wy).ToString("ddd") + "）"
            Select Case CDate(wy).ToString("ddd")
                Case "日"
                    Label1(i).ForeColor = Color.Red
                Case "土"
                    Label1(i).ForeColor = Color.Blue
                Case Else
                    Label1(i).ForeColor = Color.Black
            End Select

            '六曜取得
            Dim T1 As New RokuyoClass(wy)
            ' The extra text follows a full-width space and is added only when rokuyoFlag is
            ' non-zero.
            Label1(i).Text = Label1(i).Text + "　" & IIf(rokuyoFlag <> 0, T1.RokuyoStringPro, "")

            '天気表示
            image5(i).Image = Nothing
            ' image5(i) was just cleared, so a day with no weather data does not keep the previous
            ' icon.
            Dim P1 As New Weather(weatherFile, splWeatherImageFolder)
            P1.weatherDataRead(wy)
            If P1.WeatherMarkPro IsNot Nothing Then
                image5(i).Image = P1.WeatherMarkPro
            End If

            'サムネール表示
            ThumbsDisplaySub(wy, PicBase(i), i * PicMaxKensu, PictureBox4, ToolTip1, noteViewThumb)

            'リンクファイルの添付画像表示
            FileLinkDisplaySub(wy, i, PictureBox2)

            'PictureBox5にビデオアイコンを表示
            VideoLinkDisplaySub(wy, i, PictureBox5)

        Next

    End Sub

    ''' <summary>
    ''' "Get" restores the settings and "Save" stores them; any other value does nothing. Bounds are
    ''' restored only when the saved state is 0 (Normal), and the saved state defaults to the
    ''' current WindowState.
    ''' </summary>
    Private Sub NoteView_RegistrySub(ByRef Syori As String)

        Select Case Syori
            Case "Get"
                Dim WS As Integer = GetSetting("TorbeRa.NP", "NoteView", "wState", WindowState)
                If WS = 0 Then
                    Me.Left = GetSetting("TorbeRa.NP", "NoteView", "LeftPos", 0)
                    Me.Top = GetSetting("TorbeRa.NP", "NoteView", "TopPos", 0)
                    Me.Width = GetSetting("TorbeRa.NP", "NoteView", "Width", 760)
                    Me.Height = GetSetting("TorbeRa.NP", "NoteView", "Height", 640)
                End If
                Me.WindowState = WS
                ' Panel4.Width is restored from the value saved from Splitter1.Left, defaulting to
                ' 560.
                Panel4.Width = GetSetting("TorbeRa.NP", "NoteView", "SplitterLeft", 560)
            Case "Save"
                SaveSetting("TorbeRa.NP", "NoteView", "wState", WindowState)
                SaveSetting("TorbeRa.NP", "NoteView", "LeftPos", Me.Left)
                SaveSetting("TorbeRa.NP", "NoteView", "TopPos", Me.Top)
                SaveSetting("TorbeRa.NP", "NoteView", "Width", Me.Width)
                SaveSetting("TorbeRa.NP", "NoteView", "Height", Me.Height)
                SaveSetting("TorbeRa.NP", "NoteView", "SplitterLeft", Splitter1.Left)
        End Select

    End Sub

End Class
