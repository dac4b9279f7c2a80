Imports System.IO
Imports System.Reflection
Imports Xunit
Imports JaldaZa.NX

' 016: ノート／マルチ／テーブル／バッチ／お天気ビューア、全文検索、エクスポート（V1-V7）。
Public Class JaldaZaTests
    ' 画面は Load の途中（DoEvents）から見えるので、表示が済んでから act を実行して閉じる
    Friend Shared Sub AfterShown(Of T As Form)(act As Action(Of T))
        ' The handler given to OnShown only starts a timer. act then runs on the first tick, 300
        ' ms later on the UI thread, after Load has finished. An exception thrown by act is stored
        ' in Failure instead of leaving the tick handler, and each test asserts that Failure is
        ' Nothing.
        OnShown(Of T)(Sub(f)
                          Dim tm As New Timer With {.Interval = 300}
                          AddHandler tm.Tick, Sub()
                                                  ' The timer is stopped before act runs, because act
                                                  ' may pump messages or open modal windows, and a
                                                  ' later tick would otherwise run act a second time.
                                                  tm.Stop()
                                                  Try
                                                      act(f)
                                                  Catch ex As Exception
                                                      Failure = ex
                                                  End Try
                                                  ' act may already have closed the form, for example
                                                  ' by a jump or a close button, so Close is called
                                                  ' only on a form that still exists.
                                                  If Not f.IsDisposed Then f.Close()
                                              End Sub
                          tm.Start()
                      End Sub, keepOpen:=True)
    End Sub

    ''' <summary>
    ''' Reads a non-public instance field by name. The views keep control arrays such as
    ''' RichTextBox2, Label1 and KionLabel in fields of this kind. A wrong name makes GetField
    ''' return Nothing, and the call then throws.
    ''' </summary>
    Private Shared Function Fld(o As Object, name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function
    ''' <summary>
    ''' Invokes a non-public event handler directly with a sender and event args built by the test,
    ''' in place of mouse and key input that the test cannot generate.
    ''' </summary>
    Private Shared Sub Handler(o As Object, name As String, ParamArray args() As Object)
        o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, args)
    End Sub

    ' 保存／フォルダ選択ダイアログ（Mono の管理コードの画面）に path を入れて確定する
    Private Shared Sub AnswerFileDialog(path As String)
        ' Every 100 ms this looks for a visible window whose type name contains DialogForm, which
        ' is how the managed file and folder dialogs of Mono appear. It is armed before the dialog
        ' opens and stops at the first match.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' OpenForms is copied into an ArrayList first, because pressing
                                ' the accept button closes the dialog and would change the
                                ' collection during the loop.
                                For Each f As Form In New ArrayList(Application.OpenForms)
                                    If f.GetType().FullName.Contains("DialogForm") AndAlso f.Visible Then
                                        tm.Stop()
                                        ' A FolderBrowserTreeView child marks the folder dialog.
                                        ' Its parentDialog field leads back to the
                                        ' FolderBrowserDialog, whose SelectedPath takes the path.
                                        Dim tree = f.Controls.Cast(Of Control).FirstOrDefault(Function(c) c.GetType().Name = "FolderBrowserTreeView")
                                        If tree IsNot Nothing Then
                                            Dim fbd = tree.GetType().GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(tree)
                                            CType(fbd, FolderBrowserDialog).SelectedPath = path          'フォルダを選んだ状態
                                        Else
                                            ' In the file dialog, the last control whose type is
                                            ' exactly ComboBox (subclasses excluded) takes the
                                            ' path as the file name.
                                            f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = path   'ファイル名の欄
                                        End If
                                        ' The accept button confirms the dialog as OK would, so
                                        ' the caller receives the path.
                                        CType(f.AcceptButton, Button).PerformClick()
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    <Fact>
    Public Sub NoteViewShowsTheWeekAndMonthAndItsSettingsAreReadBack()
        Dim root = NewRoot()
        ' A value of 0 starts the week on Sunday. The day index 5 for Friday 3/15 and the first
        ' day 3/10 depend on this.
        SaveSetting("TorbeRa.NP", "NoteView", "noteViewYobi", "0")
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "Hanami", "Cherry trees in full bloom.")
        QuaroRoTests.WritePhoto(root, "20240315", "a.jpg", "満開の桜", 0)
        Dim dayText = "", gridText = "", firstDay = "", firstDayAfter = "", photoPopup = ""
        AfterShown(Of frmNoteView)(Sub(f)
                                    Dim rtb = CType(Fld(f, "RichTextBox2"), RichTextBox())
                                    '写真のサムネイルを指すと拡大と名前・コメントが出る
                                    Dim thumb = CType(Fld(f, "PictureBox4"), PictureBox())(5 * JaldaZa.NX.Module1.PicMaxKensu)
                                    ' Index 5 × PicMaxKensu is the first thumbnail slot of the
                                    ' sixth day column, which is the 15th with a Sunday start. The
                                    ' hover handler is called with that thumbnail as sender.
                                    Handler(f, "PictureBox4_MouseHover", thumb, EventArgs.Empty)
                                    ' The popup panel's visibility, the file name, the comment and
                                    ' whether an enlarged image was loaded are joined into one
                                    ' string and checked in a single assert.
                                    photoPopup = f.Panel7.Visible & " " & f.Label3.Text & " " & f.Label4.Text & " " & (f.PictureBox3.Image IsNot Nothing)
                                    dayText = rtb(5).Text                    '日曜始まり：3/15(金)は6枚目
                                    ' Row 14 of the month grid is the 15th, and column 2 holds
                                    ' that day's topics.
                                    gridText = CStr(f.DataGridView1.Rows(14).Cells(2).Value)
                                    firstDay = CType(Fld(f, "Label1"), Label())(0).Text
                                    '設定：週の先頭を月曜日に
                                    AfterShown(Of frmTool2)(Sub(t)
                                                             ' Radio1_1 is checked and tekiyoBtn is enabled by
                                                             ' hand before its click, so that the change is
                                                             ' saved. This handler is registered before the tool
                                                             ' button below opens the settings window.
                                                             t.Radio1_1.Checked = True
                                                             t.tekiyoBtn.Enabled = True
                                                             t.tekiyoBtn.PerformClick()
                                                         End Sub)
                                    ' Clicking the tool strip item opens the settings window from
                                    ' inside the note view's act. The nested AfterShown runs 300
                                    ' ms after that window is shown.
                                    PopupFavoriteTests.ClickItem(f.tsTool)
                                End Sub)
        Dim v As New frmNoteView("2024/03/15", 0)
        Assert.Null(Failure)
        Assert.Contains("Hanami", dayText)
        Assert.Contains("full bloom", dayText)
        Assert.Equal("Hanami" & vbLf, gridText)                  'the topics line as the maker's reader takes it, with its line break
        ' Before the change the week starts on Sunday, so the first label is 3/10.
        Assert.StartsWith("3/10", firstDay)
        Assert.EndsWith(New TRZR_ClassLibrary.RokuyoClass(#2024/03/10#).RokuyoStringPro, firstDay)     'six-day name on, as the main program's setting says by default
        Assert.Equal("True a.jpg 満開の桜 True", photoPopup)
        ' A second view is opened to read the saved setting back. Its handler has to be registered
        ' before the constructor, because the view shows from within it.
        AfterShown(Of frmNoteView)(Sub(f) firstDayAfter = CType(Fld(f, "Label1"), Label())(0).Text)
        v = New frmNoteView("2024/03/15", 0)
        Assert.StartsWith("3/11", firstDayAfter)            '保存した設定が次に開いた時に効く
    End Sub

    <Fact>
    Public Sub NoteViewVideoMenuReleasesTheThumbnailsOfTheMenuBefore()
        Dim root = NewRoot()
        SaveSetting("TorbeRa.NP", "NoteView", "noteViewYobi", "0")
        ' Video information for a day sits in a folder named after the date. An XML index written
        ' in Shift_JIS names the thumbnail file t.jpg and a title.
        Dim dir = root & "VideoInfoFolder\20240315\"
        PhotoKit.Picture(32, 24, Color.Blue, (dir & "t.jpg").Replace("\", "/"))
        File.WriteAllText(dir & "20240315.xml", "<?xml version='1.0' encoding='shift_jis'?><VideoRoot><VideoData name='clip'><VideoPath>" & root & "clip.mp4" &
                          "</VideoPath><ImageFileName>t.jpg</ImageFileName><VideoTitle>運動会</VideoTitle><VideoComment></VideoComment></VideoData></VideoRoot>", Text.Encoding.GetEncoding("shift_jis"))
        Dim first As Image = Nothing
        AfterShown(Of frmNoteView)(Sub(f)
                                    Dim icon = CType(Fld(f, "PictureBox5"), PictureBox())(5)          '3/15 のビデオの印を二度指す
                                    ' Two MouseMove calls at different points over the same icon
                                    ' build the context menu twice. The first menu's item image is
                                    ' kept to see what the second build does to it.
                                    Handler(f, "PictureBox5_MouseMove", icon, New MouseEventArgs(MouseButtons.None, 0, 2, 2, 0))
                                    first = f.ContextMenuStrip2.Items(0).Image
                                    Handler(f, "PictureBox5_MouseMove", icon, New MouseEventArgs(MouseButtons.None, 0, 3, 3, 0))
                                    f.ContextMenuStrip2.Close()
                                End Sub)
        Dim v As New frmNoteView("2024/03/15", 0)
        Assert.Null(Failure)
        Assert.NotNull(first)
        ' A GDI+ image that has been disposed throws ArgumentException when its properties are
        ' read. This shows the earlier thumbnail was released when the menu was rebuilt.
        Assert.Throws(Of ArgumentException)(Function() first.Width)         '前のメニューの縮小画像は解放済み
    End Sub

    <Fact>
    Public Sub NoteViewMonthDrawsNothingForADayWithoutWeather()
        NewRoot()
        Dim cell As Rectangle, red = -1
        AfterShown(Of frmNoteView)(Sub(f)
                                    ' Column 1 of row 0 is the weather cell for 3/1. The new root
                                    ' holds no weather record for that day.
                                    cell = f.DataGridView1.GetCellDisplayRectangle(1, 0, False)       '3/1 の天気の欄（天気の記録なし）
                                    Using bmp As New Bitmap(f.DataGridView1.Width, f.DataGridView1.Height)
                                        f.DataGridView1.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                                        ' Counts strongly red pixels (R above 150, G and B below
                                        ' 100) inside the cell only. Pixel i maps to x = i Mod
                                        ' width and y = i \ width, offset by the cell's origin.
                                        ' For a 40×20 cell, i = 45 gives (5, 1).
                                        red = Enumerable.Range(0, cell.Width * cell.Height).Count(Function(i)
                                                                                                      Dim c = bmp.GetPixel(cell.X + i Mod cell.Width, cell.Y + i \ cell.Width)
                                                                                                      Return c.R > 150 AndAlso c.G < 100 AndAlso c.B < 100
                                                                                                  End Function)
                                    End Using
                                End Sub)
        Dim v As New frmNoteView("2024/03/15", 0)
        Assert.Null(Failure)
        ' A positive height shows the cell was on screen, so a count of zero does not just come
        ' from an empty rectangle.
        Assert.True(cell.Height > 0)
        Assert.Equal(0, red)
    End Sub

    <Fact>
    Public Sub NoteViewMonthListClickShowsThatWeek()
        NewRoot()
        SaveSetting("TorbeRa.NP", "NoteView", "noteViewYobi", "0")
        Dim firstDay = ""
        AfterShown(Of frmNoteView)(Sub(f)
                                    ' Row 13 is the 14th. CurrentCell is set as a click would set
                                    ' it, and OnCellClick is then raised by reflection, because no
                                    ' real click arrives.
                                    f.DataGridView1.CurrentCell = f.DataGridView1(0, 13)          '「14（木）」
                                    PhotoKit.Raise(f.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(0, 13))
                                    firstDay = CType(Fld(f, "Label1"), Label())(0).Text
                                End Sub)
        ' The view opens on 3/1. After the click, the week labels must start on 3/10, the Sunday
        ' before Thursday the 14th.
        Dim v As New frmNoteView("2024/03/01", 0)
        Assert.Null(Failure)
        Assert.StartsWith("3/10", firstDay)
    End Sub

    <Fact>
    Public Sub NoteViewSettingsStayOpenWhenCloseIsAnsweredNo()
        NewRoot()
        SaveSetting("TorbeRa.NP", "NoteView", "noteViewYobi", "0")
        Dim stillOpen = ""
        AfterShown(Of frmNoteView)(Sub(f)
                                    ' Answer is set to No before the close click, so the question
                                    ' about unapplied settings is refused. A second AfterShown
                                    ' then reads the same window after that refusal.
                                    OnShown(Of frmTool2)(Sub(t)
                                                          t.Radio1_1.PerformClick()
                                                          Answer = DialogResult.No
                                                          t.closeBtn.PerformClick()
                                                          AfterShown(Of frmTool2)(Sub(t2) stillOpen = t2.Visible & " " & t2.Radio1_1.Checked & " " & t2.tekiyoBtn.Enabled)
                                                      End Sub, keepOpen:=True)
                                    ' The settings window is opened from the note view's tool
                                    ' strip after its handler has been registered.
                                    PopupFavoriteTests.ClickItem(f.tsTool)
                                End Sub)
        Dim v As New frmNoteView("2024/03/15", 0)
        Assert.Null(Failure)
        Assert.Contains("更新されていない設定があります", String.Join("", Messages))
        ' The window is still visible, Radio1_1 is still checked and tekiyoBtn is still enabled,
        ' so the unapplied change survives the refused close.
        Assert.Equal("True True True", stillOpen)
    End Sub

    <Fact>
    Public Sub MultiViewShowsTheSameDaysOfSeveralYears()
        Dim root = NewRoot()
        ' With MultiViewRows at 1, the first dimension of CellRtb is expected to be 3.
        SaveSetting("TorbeRa.NP", "MultiView", "MultiViewRows", "1")
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "", "Blossoms this year.")
        PopupFavoriteTests.WriteDay(root, #2022/03/16#, "", "Blossoms two years ago.")
        Dim rows = 0, thisYear = "", twoYearsAgo = "", nextStep = ""
        AfterShown(Of frmMultiview)(Sub(f)
                                     rows = f.CellRtb.GetLength(0)
                                     thisYear = f.CellRtb(0, 0).Text
                                     ' CellRtb(2, 1) is expected to show 2022/03/16, two years
                                     ' back and one day on, where the second entry was written.
                                     twoYearsAgo = f.CellRtb(2, 1).Text
                                     ' TsNextY moves the whole grid a year forward, so the first
                                     ' cell's label then begins 2025/3/15.
                                     PopupFavoriteTests.ClickItem(f.ToolStrip1.Items("TsNextY"))
                                     nextStep = f.CellLabel(0, 0).Text
                                 End Sub)
        Dim v As New frmMultiview("2024/03/15", 0)
        Assert.Null(Failure)
        Assert.Equal(3, rows)
        Assert.Contains("this year", thisYear)
        Assert.Contains("two years ago", twoYearsAgo)
        Assert.StartsWith("2025/3/15", nextStep)
    End Sub

    <Fact>
    Public Sub TableViewListsTheDayAndItsPopupStepsThroughTheTable()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "", "Cherry trees in full bloom.")
        PopupFavoriteTests.WriteDay(root, #2024/03/16#, "", "A rainy day.")
        Dim cellText = "", popupDates As New List(Of String), printed As Image = Nothing, viewSize As Size
        AfterShown(Of frmTableView)(Sub(f)
                                     ' The table has two columns per month: a header column at c ×
                                     ' 2 whose text names the month, and its content at c × 2 + 1.
                                     ' First finds the pair headed 2024/3 and fails if there is
                                     ' none.
                                     Dim col = Enumerable.Range(0, f.DataGridView1.ColumnCount \ 2).First(Function(c) f.DataGridView1.Columns(c * 2).HeaderText = "2024/3")
                                     ' Row 14 is the 15th.
                                     cellText = CStr(f.DataGridView1(col * 2 + 1, 14).Value)
                                     Dim r = f.DataGridView1.GetCellDisplayRectangle(col * 2 + 1, 14, False)
                                     Handler(f, "DataGridView1_MouseClick", f.DataGridView1, New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
                                     ' Messages are pumped for 800 ms after the click, before the
                                     ' popup's date is read.
                                     Pump(800)
                                     popupDates.Add(f.FmPopup.Label1.Text)
                                     ' Stepping to the next day in the popup must show the 16th
                                     ' together with its text.
                                     PopupFavoriteTests.ClickItem(f.FmPopup.tsNext)
                                     popupDates.Add(f.FmPopup.Label1.Text & " " & f.FmPopup.RichTextBox1.Text)
                                     f.FmPopup.Close()
                                     Pump(200)
                                     ' Once the popup is closed, the view's tool strip must be
                                     ' enabled.
                                     popupDates.Add(CStr(f.ToolStrip1.Enabled))
                                     '画面の印刷：画面の画像が印刷画面（018）に渡る
                                     AfterShown(Of LandeTo.NX.frmSinglePrint)(Sub(pr) printed = CType(Fld(pr, "OrgImage"), Image))
                                     ' The print window's OrgImage is the image it was handed. Its
                                     ' size must match the table view's Size, which is read in the
                                     ' same act.
                                     PopupFavoriteTests.ClickItem(f.TsPrint)
                                     viewSize = f.Size
                                 End Sub)
        Dim v As New frmTableView("2024/03/15", 0)
        Assert.Null(Failure)
        Assert.Contains("full bloom", cellText)
        Assert.Equal("2024/03/15", popupDates(0))
        Assert.StartsWith("2024/03/16", popupDates(1))
        Assert.Contains("rainy day", popupDates(1))
        Assert.Equal("True", popupDates(2))
        Assert.Equal(viewSize, printed.Size)
    End Sub

    <Fact>
    Public Sub BatchViewListsDaysByPage()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "", "Cherry trees in full bloom.")
        PopupFavoriteTests.WriteDay(root, #2024/03/16#, "", "A rainy day.")
        Dim row15 = "", row16 = "x", popup As New List(Of String)
        AfterShown(Of frmBatchView)(Sub(f)
                                     ' Row 14 holds the 15th. Row 17 is a day without an entry,
                                     ' and its cell must be Nothing or empty.
                                     row15 = CStr(f.DataGridViewEx1(1, 14).Value)
                                     row16 = CStr(f.DataGridViewEx1(1, 17).Value)
                                     'セルをクリックするとその日のポップアップ、次へで次の日
                                     Dim r = f.DataGridViewEx1.GetCellDisplayRectangle(1, 14, False)
                                     Handler(f, "DataGridViewEx1_MouseClick", f.DataGridViewEx1, New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
                                     Pump(800)
                                     popup.Add(f.FmPopup.Label1.Text)
                                     PopupFavoriteTests.ClickItem(f.FmPopup.tsNext)
                                     ' RowIdx follows the popup: after stepping to the 16th it is
                                     ' 15, the 16th's zero-based row.
                                     popup.Add(f.FmPopup.Label1.Text & " " & f.FmPopup.RichTextBox1.Text & " row " & f.RowIdx)
                                     f.FmPopup.Close()
                                     Pump(200)
                                 End Sub)
        ' The batch view takes only a year and month.
        Dim v As New frmBatchView("2024/03")
        Assert.Null(Failure)
        Assert.Contains("full bloom", row15)
        Assert.Equal("", If(row16, ""))
        Assert.Equal("2024/03/15", popup(0))
        Assert.StartsWith("2024/03/16 A rainy day.", popup(1))
        Assert.EndsWith("row 15", popup(1))
    End Sub

    <Fact>
    Public Sub BatchViewKeepsItsMonthWhileADayPopupIsOpen()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/31#, "", "End of March.")
        Dim shown = ""
        AfterShown(Of frmBatchView)(Sub(f)
                                     ' Scrolling brings row 30, the 31st, into view so that it has
                                     ' a display rectangle to click.
                                     f.DataGridViewEx1.FirstDisplayedScrollingRowIndex = 30
                                     Dim r = f.DataGridViewEx1.GetCellDisplayRectangle(1, 30, False)
                                     Handler(f, "DataGridViewEx1_MouseClick", f.DataGridViewEx1, New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
                                     Pump(800)
                                     ' The Left key is sent while the popup for 3/31 is open. The
                                     ' view must still show March with 31 rows when the popup
                                     ' closes.
                                     Handler(f, "frmBatchView_KeyDown", f, New KeyEventArgs(Keys.Left))     '前月へ（ポップアップは 3/31 のまま）
                                     f.FmPopup.Close()
                                     Pump(200)
                                     shown = f.Label1.Text & " " & f.DataGridViewEx1.RowCount
                                 End Sub)
        Dim v As New frmBatchView("2024/03")
        Assert.Null(Failure)
        Assert.Equal("2024年3月 31", shown)
    End Sub

    <Fact>
    Public Sub BatchViewShowsTheMonthChosenInAnotherYear()
        NewRoot()
        Dim shown = ""
        AfterShown(Of frmBatchView)(Sub(f)
                                     f.tsYYYYMM.SelectedItem = "2025/12"          'the list was built around 2026
                                     shown = f.Label1.Text & " " & f.tsYYYYMM.Text & " " & CStr(f.DataGridViewEx1(0, 0).Tag)
                                 End Sub)
        ' The view opens on 2026/12, so choosing 2025/12 changes the year. The label, the list
        ' text and the first cell's Tag date must all agree.
        Dim v As New frmBatchView("2026/12")
        Assert.Null(Failure)
        Assert.Equal("2025年12月 2025/12 2025/12/01", shown)
    End Sub

    <Fact>
    Public Sub WeatherViewShowsTheMonthAndExportsItsDays()
        Dim root = NewRoot()
        ' A DataHani value of 0 makes the second label the previous month. After TsDataHani is
        ' clicked, it becomes the same month one year earlier.
        SaveSetting("TorbeRa.NP", "WeatherView", "DataHani", "0")
        ' The weather and temperatures for the 15th are written into the new root before the view
        ' opens.
        Call New TRZR_ClassLibrary.Weather(root & "Weather.dat").weatherDataWrite("20240315", 3)
        Call New TRZR_ClassLibrary.KionInfo(root & "Kion.dat").KionDataWrite(#2024/03/15#, "5", "15", "晴れて暖か")
        Dim cur = "", prev = "", prevAfter = "", kion = "", ink = 0
        Dim csv = root.TrimEnd("\"c) & "/w.csv"             'ダイアログには / 区切りのパス
        AfterShown(Of frmWeatherView)(Sub(f)
                                       cur = f.Label8.Text
                                       prev = f.Label9.Text
                                       kion = String.Join("|", CType(Fld(f, "KionLabel"), Label()).Where(Function(l) l IsNot Nothing).Select(Function(l) l.Text))
                                       '16 px のラベルでも（メイリオ 9 pt の行はそれより高い）文字が描かれる
                                       Dim lbl = CType(Fld(f, "KionLabel"), Label()).First(Function(l) l IsNot Nothing AndAlso l.Text.Contains("℃"))
                                       ' The label's rendering is drawn to a bitmap, and pixels
                                       ' with brightness below 0.35 are counted as ink. More than
                                       ' 20 means the text was drawn.
                                       Using bmp As New Bitmap(lbl.Width, lbl.Height)
                                           lbl.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                                           ink = Enumerable.Range(0, bmp.Width * bmp.Height).Count(Function(i) bmp.GetPixel(i Mod bmp.Width, i \ bmp.Width).GetBrightness() < 0.35)
                                       End Using
                                       PopupFavoriteTests.ClickItem(f.ToolStrip1.Items("TsDataHani"))
                                       prevAfter = f.Label9.Text
                                       ' The export window's handler is registered before TsExport
                                       ' opens it. AnswerFileDialog is armed before StartBtn, so
                                       ' its timer is already running when the save dialog
                                       ' appears.
                                       AfterShown(Of FrmWeatherExport)(Sub(x)
                                                                        x.DateTimePicker1.Value = #2024/03/01#
                                                                        x.DateTimePicker2.Value = #2024/03/31#
                                                                        AnswerFileDialog(csv)
                                                                        x.StartBtn.PerformClick()
                                                                    End Sub)
                                       PopupFavoriteTests.ClickItem(f.ToolStrip1.Items("TsExport"))
                                   End Sub)
        Dim v As New frmWeatherView(#2024/03/15#)         'メイン画面は日付を渡す
        v.Dispose()
        Assert.Null(Failure)
        Assert.Equal("2024/03（当月）", cur)
        Assert.Equal("2024/02（前月）", prev)
        Assert.Equal("2023/03（前年同月）", prevAfter)
        Assert.Contains("5℃/15℃", kion)
        Assert.True(ink > 20, "temperature text pixels: " & ink)
        Dim lines = File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift_jis"))
        ' Expects a header line plus one line for the only March day with data.
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("2024/03/15,", lines(1))
        ' The two temperatures follow the date as plain numbers, and the remark is quoted.
        Assert.Contains(",5,15,""晴れて暖か""", lines(1))
    End Sub

    ''' <summary>
    ''' Opens frmSearch with a shown form as its owner, searches for word with CheckBox2 checked and
    ''' adds the result text to hits. With jump set, it also right-clicks the first hit, adds that
    ''' day to the favourites (adding date#page to hits) and picks the jump command. The window
    ''' returned carries DateLink and PageLink.
    ''' </summary>
    Private Shared Function Search(word As String, jump As Boolean, hits As List(Of String)) As frmSearch
        Dim owner As New Form
        owner.Show()
        AfterShown(Of frmSearch)(Sub(f)
                                  f.CheckBox2.Checked = True
                                  f.Combo1.Text = word
                                  f.SearchBtn.PerformClick()
                                  hits.Add(f.RichTextBox1.Text)
                                  If jump Then
                                      '最初のヒットの語を右クリック（日付はその上の「□」の日付行から）
                                      Dim pt = f.RichTextBox1.GetPositionFromCharIndex(f.RichTextBox1.Text.IndexOf(word))
                                      f.Combo2.SelectedIndex = 1
                                      Handler(f, "RichTextBox1_MouseUp", f.RichTextBox1, New MouseEventArgs(MouseButtons.Right, 1, pt.X + 1, pt.Y + 1, 0))
                                      ' The menu opened by the right-click is closed, and its
                                      ' items are then clicked directly.
                                      f.ContextMenuStrip1.Close()
                                      'ヒットした日をお気に入りへ（先頭ページ）
                                      AfterShown(Of TorbeRaPopup.NX.frmFavorite)(Sub(fv) hits.Add(fv.Label1.Text & "#" & fv.Label3.Text))
                                      PopupFavoriteTests.ClickItem(f.cmFavorite1)
                                      PopupFavoriteTests.ClickItem(f.cmJumpToInput)
                                  End If
                              End Sub)
        ' The assertions after New rely on the window having been shown, acted on and closed by
        ' the time the constructor returns.
        Dim s As New frmSearch(owner, "", New ToolStripButton)
        owner.Close()
        Return s
    End Function

    <Fact>
    Public Sub FullTextSearchFindsAWordAndReturnsItsDateAndPage()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "", "Cherry trees in full bloom.")
        PopupFavoriteTests.WriteDay(root, #2024/03/20#, "", "Roses in bloom.")
        PopupFavoriteTests.WriteDay(root, #2024/04/01#, "", "New fiscal year.")
        Dim hits As New List(Of String)
        Dim s = Search("bloom", True, hits)
        Assert.Null(Failure)
        Assert.Contains("2024/03/15", hits(0))
        Assert.DoesNotContain("2024/04/01", hits(0))
        Assert.Contains("full bloom." & vbLf & vbLf & "□ 2024/03/20", hits(0))       '日付行は前のヒットの後の空行の次から
        Assert.Equal("2024/03/15#1", hits(1))                    'お気に入りの画面に日付とページ
        Assert.Equal("2024/03/15", s.DateLink)                   'メイン画面はこの日付とページへ戻る
        Assert.Equal(1, s.PageLink)
        ' The second search reuses hits. With jump False it adds only the result text, at index 2,
        ' and DateLink stays empty.
        s = Search("autumn", False, hits)
        Assert.Contains("該当する文字列は存在しませんでした", hits(2))
        Assert.Equal("", s.DateLink)
    End Sub

    <Fact>
    Public Sub ShortSearchResultJoinsHitsInsideAnotherHit()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "", "Cherry trees in full bloom.")
        Dim result = ""
        Dim owner As New Form
        owner.Show()
        AfterShown(Of frmSearch)(Sub(f)
                                  f.CheckBox2.Checked = True
                                  f.CheckBox1.Checked = True                 '結果を短縮表示する
                                  f.Combo1.Text = "bloom loo oo"             '後の二つは最初の語の中
                                  f.SearchBtn.PerformClick()
                                  result = f.RichTextBox1.Text
                              End Sub)
        Dim s As New frmSearch(owner, "", New ToolStripButton)
        owner.Close()
        Assert.Null(Failure)
        Assert.Contains("2024/03/15", result)
        ' The hits loo and oo fall inside bloom, so the day's line appears once in the shortened
        ' result and is not split around them.
        Assert.Contains("..........herry trees in full bloom." & vbLf, result)
    End Sub

    <Fact>
    Public Sub SearchResultsPreviewPrintsToThePdfPrinter()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "", "Cherry trees in full bloom.")
        ' The PDFs that exist before the test are recorded, so the new one can be found by
        ' difference.
        Dim before = PhotoKit.PdfFiles()
        Dim owner As New Form
        owner.Show()
        AfterShown(Of frmSearch)(Sub(f)
                                  f.CheckBox2.Checked = True
                                  f.Combo1.Text = "bloom"
                                  f.SearchBtn.PerformClick()
                                  OnShown(Of PrintPreviewDialog)(Sub(d)
                                                                     ' The preview is given a second before the first
                                                                     ' toolbar button, printing, is raised by reflection.
                                                                     Pump(1000)
                                                                     Dim bar = d.Controls.OfType(Of ToolBar)().Single()
                                                                     PhotoKit.Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(bar.Buttons(0)))    '印刷
                                                                 End Sub)
                                  PopupFavoriteTests.ClickItem(f.tsPreview)
                              End Sub)
        Dim s As New frmSearch(owner, "", New ToolStripButton)
        owner.Close()
        Assert.Null(Failure)
        Dim sw = Stopwatch.StartNew()
        ' Polls every 500 ms for up to 60 seconds for a new PDF. Single then requires that exactly
        ' one appeared.
        While PhotoKit.PdfFiles().Length = before.Length AndAlso sw.ElapsedMilliseconds < 60000
            Threading.Thread.Sleep(500)
        End While
        Dim pdf = PhotoKit.PdfFiles().Except(before).Single()
        Threading.Thread.Sleep(1000)                                 'cups-pdf finishes writing it
        Assert.Contains("full bloom", TorbeRaPrintTests.PdfText(pdf))
    End Sub

    <Fact>
    Public Sub ExportWritesOneFileOrAFilePerDay()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "晴れの日", "Cherry trees in full bloom.")
        PopupFavoriteTests.WriteDay(root, #2024/03/17#, "雨の日", "雨の一日。")
        ' The dialogs receive paths with / separators, as in the weather export.
        Dim one = root.TrimEnd("\"c) & "/all.txt", dir = root.TrimEnd("\"c) & "/days"
        Directory.CreateDirectory(dir)
        AfterShown(Of frmExport)(Sub(f)
                                  f.DateTimePicker1.Value = #2024/03/01#
                                  f.DateTimePicker2.Value = #2024/03/31#
                                  ' Three exports run in one act. Radio1 with Radio3 writes one
                                  ' text file, Radio4 writes the same range as RTF, and Radio2
                                  ' with Radio3 writes one file per day into dir. Each StartBtn
                                  ' click is preceded by AnswerFileDialog so that its dialog gets
                                  ' an answer.
                                  f.Radio1.Checked = True
                                  f.Radio3.Checked = True
                                  AnswerFileDialog(one)
                                  f.StartBtn.PerformClick()
                                  f.Radio4.Checked = True
                                  AnswerFileDialog(one & ".rtf")
                                  f.StartBtn.PerformClick()
                                  f.Radio2.Checked = True
                                  f.Radio3.Checked = True
                                  AnswerFileDialog(dir)
                                  f.StartBtn.PerformClick()
                              End Sub)
        Dim v As New frmExport
        Assert.Null(Failure)
        ' Code page 932 is Shift_JIS, the same encoding used for every read below.
        Dim sjis = Text.Encoding.GetEncoding(932)
        Dim all = File.ReadAllText(one, sjis)
        Assert.Contains("full bloom", all)
        Assert.Contains("雨の一日。", all)                        'Shift_JIS, as on a Japanese Windows
        Assert.StartsWith("■2024/03/15 (", all)                   'every day's date line, the first too
        Assert.Contains(vbCrLf & "■2024/03/17 (", all)
        Assert.Contains(vbCrLf & "Topics:晴れの日" & vbCrLf & "Cherry", all)        '見出しは欠けずに一行で
        Using rtb As New RichTextBox
            rtb.LoadFile(one & ".rtf", RichTextBoxStreamType.RichText)
            Assert.Equal(2, rtb.Lines.Count(Function(l) l.StartsWith("■2024/03/")))     '日付行はそれぞれ行頭から
            Assert.Contains("Topics:雨の日", rtb.Lines)
        End Using
        Assert.Contains(Messages, Function(m) m.Contains("2 日分のデータを出力しました"))
        ' Only the days with entries produce files, named yyyyMMdd.txt. The names are sorted so
        ' that the order returned by GetFiles does not matter.
        Assert.Equal({"20240315.txt", "20240317.txt"}, Directory.GetFiles(dir).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n).ToArray())
        Assert.StartsWith("Topics:雨の日" & vbCrLf & "雨の一日。", File.ReadAllText(dir & "\20240317.txt", sjis))
    End Sub

    <Fact>
    Public Sub ExportPerDayCountsOnlyTheDaysWritten()
        Dim root = NewRoot()
        PopupFavoriteTests.WriteDay(root, #2024/03/15#, "", "Cherry trees in full bloom.")
        PopupFavoriteTests.WriteDay(root, #2024/03/17#, "", "雨の一日。")
        Dim dir = root.TrimEnd("\"c) & "/days"
        Directory.CreateDirectory(dir & "/20240315.txt")                'the 15th's file cannot be written: a folder has its name
        Dim note = ""
        AfterShown(Of frmExport)(Sub(f)
                                  f.DateTimePicker1.Value = #2024/03/01#
                                  f.DateTimePicker2.Value = #2024/03/31#
                                  f.Radio2.Checked = True
                                  f.Radio3.Checked = True
                                  AnswerFileDialog(dir)
                                  f.StartBtn.PerformClick()
                                  note = f.Label4.Text
                              End Sub)
        Dim v As New frmExport
        Assert.Null(Failure)
        ' Label4 names the first date that failed and the number of days that failed. The count
        ' message only counts the day actually written.
        Assert.Equal("2024/03/15など、1日分が読み込めませんでした", note)
        Assert.Contains(Messages, Function(m) m.Contains("1 日分のデータを出力しました"))
        ' The 17th is still written even though the 15th failed before it.
        Assert.True(File.Exists(dir & "\20240317.txt"))
    End Sub
End Class
