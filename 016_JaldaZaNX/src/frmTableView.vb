' Shows diary entries as a read-only grid with 31 rows, one per day, and one column pair per
' month. Each pair holds the day label and text taken from that day's diary. The months are either
' the same month over several years or consecutive months, with the newest month in the rightmost
' pair. Load restores saved settings and builds the columns, Shown sizes the rows and fills the
' grid, and each navigation step moves curYYYY/curMM and calls DiaryDispSub. DiaryDispSub either
' rebuilds every pair or shifts the pairs and fills only the new edge one. A left click on a dated
' cell opens a popup that ColIdx/RowIdx track. While the popup is open, navigation is ignored and
' both toolbars are disabled. LoadSw keeps change handlers idle until the first fill is done.
Imports TALNOREL_ClassLibrary

Public Class frmTableView
    '１）日付表示を表形式にする
    '日付の新しい順に左から右へ表示する
    '日付のウィンドウ幅は月の日付を表示させるのに十分な幅があたえられている
    'さらに、余ったスペース（トピック用のスペース）は1つの月に正比例して等分してわりあてられている
    '列数（月数）は指定できる(MAX５年)
    '行数は31日である
    '２）スクロールバーはうれしい
    '３）トピックス表示・本文表示を指定できる
    '５）必要に応じて印刷できる
    '７)表示年月を移動させるスクロールボタンがある 

    Private LoadSw As Boolean = False '起動時にはスイッチをoffにしてプロシジャががある時にはコントロールできるようにする

    ''' <summary>
    ''' Created on entering PictureBox1 and disposed on leaving it, so it is Nothing whenever the
    ''' mouse is outside the picture.
    ''' </summary>
    Private fmHelp As frmHelp
    ''' <summary>
    ''' Count of years (same month) to show; exactly one of tableViewNensu and tableViewTukisu is
    ''' nonzero after tsNensu changes, and the saved defaults are 3 and 0.
    ''' </summary>
    Private tableViewNensu As Integer
    Private tableViewTukisu As Integer
    ''' <summary>
    ''' Text-selection mode 0, 1 or 2, mirrored from tsTopics.SelectedIndex and read by HensyuSub.
    ''' </summary>
    Private TopicsKubun As Integer
    ''' <summary>
    ''' Row of the day whose popup is open, or -1 when no popup cell is current.
    ''' </summary>
    Public RowIdx As Integer
    ''' <summary>
    ''' Column pair index (grid column \ 2) of the popup's day, not a grid column; -1 means no popup
    ''' cell, and nextback_Sub refuses to move while it is not -1.
    ''' </summary>
    Public ColIdx As Integer
    ''' <summary>
    ''' Year and month of the newest month shown, which sits in the rightmost column pair.
    ''' </summary>
    Private curYYYY As Integer
    Private curMM As Integer
    ''' <summary>
    ''' "yyyy/MM" text for each column pair, five slots for at most five pairs, kept in step with
    ''' the pairs when they shift.
    ''' </summary>
    Private tYYYYMM(4) As String
    ''' <summary>
    ''' Grid column and row from the last mouse hit test; the context menu handlers read them after
    ''' MouseDown sets them.
    ''' </summary>
    Private xIdx As Integer = 0
    Private yIdx As Integer = 0
    ''' <summary>
    ''' Set with Array.IndexOf over CellPosArray, so it is -1 when the point is not found.
    ''' </summary>
    Public TvDateIdx As Integer '表示された日付の連続数値表示
    Private PaperName As String
    Public FmPopup As TorbeRaPopup.NX.FrmPopup  '日記ポップアップウィンドウ
    ''' <summary>
    ''' Filled by DiaryDispSub in column-pair order, with rows from top to bottom inside each pair,
    ''' so in month mode the sequence runs in date order.
    ''' </summary>
    Public CellPosArray() As Point '表示された日付のセルの位置 祝日判定のためのアレイ
    ''' <summary>
    ''' Index of the last filled slot of CellPosArray; -1 means none yet.
    ''' </summary>
    Private Ctr1 As Integer
    ''' <summary>
    ''' Reused for every day HensyuSub reads; it is cleared before each load so one day's text
    ''' cannot carry into the next.
    ''' </summary>
    Private RtfBody As New RichTextBox
    Private RtfWork As New RichTextBox
    Private Hizuke As String
    ''' <summary>
    ''' Shared fonts assigned to day-label cell styles, so no font is created per cell.
    ''' </summary>
    Private ReadOnly DayFontBold As New Font("Meiryo UI", 9, FontStyle.Bold)
    Private ReadOnly DayFontRegular As New Font("Meiryo UI", 9, FontStyle.Regular)

    Public Sub New(ByVal argToday As String, ByVal argTab As Integer)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        cmdToday = argToday
        ' New returns only after the dialog closes, because ShowDialog runs inside the
        ' constructor.
        cmdTab = argTab
        Call CommonInitializeSub(Me)

        'モーダルウィンドウとして立ち上げる
        Me.ShowDialog()
    End Sub

    '（前提条件）
    '           *画面の閉じる操作はxボタンひとつである
    Private Sub frmTableView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' DoubleBuffered is non-public on DataGridView, so reflection turns it on to stop flicker
        ' while many cells repaint.
        GetType(DataGridView).GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).SetValue(DataGridView1, True, Nothing)

        Me.BackColor = BaseMiddleColor2

        'データグリッドビュー読み込み中画像設定
        Label1.BackColor = BaseMiddleColor2
        ' Parenting the loading label to the form lets DiaryDispSub centre it over the whole
        ' window and bring it above the tab control.
        Label1.Parent = Me
        Label1.Visible = False

        'レジストリから表示条件を取得
        Call TableView_RegistrySub("Get")

        ' Settings are read first so the restored window size and the Nensu/Tukisu counts exist
        ' before the grid is built from them.
        curYYYY = CDate(cmdToday).Year
        curMM = CDate(cmdToday).Month

        Call TableViewDataGridViewInitSub()

        ColIdx = -1
        RowIdx = -1
        ' Uses the same text pattern that tsNensu_SelectedIndexChanged parses, whose first
        ' character is read back as the count, e.g. "3年間（同月）" gives 3.
        tsNensu.Text = IIf(tableViewNensu > 0, tableViewNensu & "年間（同月）", tableViewTukisu & "か月間")
        ' Setting SelectedIndex raises SelectedIndexChanged, but that handler does nothing yet
        ' because LoadSw is still False.
        tsTopics.SelectedIndex = TopicsKubun

        TabControl1.TabPages.Item(0).Text = "トピックス／本文(F1)"

        ' Adds one tab per extra page, titled with the F key that KeyDown maps to it; tab i shows
        ' tabName(pageOrder(i) - 2).
        For i As Integer = 1 To tab2PageSu - 1
            TabControl1.TabPages.Add(tabName(CInt(pageOrder(i)) - 2) & "(F" & (i + 1) & ")")
        Next

        For i As Integer = 0 To tab2PageSu - 1
            TabControl1.TabPages.Item(i).BackColor = Color.White
        Next

        ' A cmdTab past the last tab falls back to the first tab.
        TabControl1.SelectedIndex = IIf(cmdTab < tab2PageSu, cmdTab, 0)

    End Sub

    Public Sub ToolStrip1_Paint(sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip1.Paint
        Dim grad As New Gradation
        grad.ControlGradation(ToolStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 3)
    End Sub

    '（前提条件）リサイズはツールボックスの位置決めとラインの高さの再設定を行う
    Public Sub frmTableView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Resize also fires during Load, when saved Width/Height are applied before rows exist, so
        ' the work waits until Shown sets LoadSw.
        If LoadSw = True Then
            ToolStrip2.Left = (Me.Width - ToolStrip2.Width) \ 2
            Call LineHeightSetSub()
        End If
    End Sub

    '（前提条件）表示直後はトピックスの表示である
    '            クリックされたセルのトピックス本文ペアの中で
    '            スクロール終点で本文が見えるセルがカレントセル条件である
    Private Sub frmTableView_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ToolStrip2.Left = (Me.Width - ToolStrip2.Width) \ 2
        ToolStrip2.BackColor = BaseLightColor

        Call LineHeightSetSub()

        ' Index 0 makes DiaryDispSub rebuild every pair instead of shifting.
        Call DiaryDispSub(0)

        ' From here on, resize, combo box and tab events are allowed to redraw the grid.
        LoadSw = True
        TabControl1.Focus()

    End Sub

    Private Sub frmTableView_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        'プリントプレビューウィンドウで閉じる抑制
        If ToolStrip1.Enabled = False Then
            ' ToolStrip1 is disabled only while the popup is open, so a close request then is
            ' refused; the popup is still reset below, which re-enables the toolbar so the next
            ' close succeeds and saves the settings.
            e.Cancel = True
        Else
            'レジストリに現在の表示条件を保存
            Call TableView_RegistrySub("Save")
        End If

        ' Closes the popup so it does not outlive this window, and clears the current cell.
        If FmPopup IsNot Nothing Then
            Call PopupResetSub()
        End If

    End Sub

    '（ツールバーボタン処理）
    '   *マウスエンター
    Private Sub tsExit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip1.MouseEnter, ToolStrip2.MouseEnter
        Me.Cursor = Cursors.Hand            'カーソルを指に設定
    End Sub

    '（ツールバーボタン処理）
    '   *マウスリーブ
    Private Sub tsExit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip1.MouseLeave, ToolStrip2.MouseLeave
        Me.Cursor = Cursors.Default          'マウス状態はポイント
    End Sub

    '（ツールバーボタン処理）
    '   *フォーム閉じる
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        ' Items are matched by control name, so renaming a ToolStrip item silently disables its
        ' action.
        Select Case e.ClickedItem.Name

            Case "tsExit"
                Me.Close()

            Case "TsPrint"

                TsPrint.Checked = True  'アイコン反応
                ' The image passed as cmdImageDataPro is HardCopyImage, read right after
                ' CaptureScreen(Me).
                Call CaptureScreen(Me)

                ' The print date is today with the time removed by the string round trip.
                Dim fmPrnt As New LandeTo.NX.frmSinglePrint With
                {
                    .cmdImgTypePro = 1,
                    .cmdImageDataPro = HardCopyImage,
                    .cmdDatePro = CDate(Today.ToString("yyyy/MM/dd")),
                    .cmdCommentDataPro = ""
                }

                fmPrnt.ShowDialog()
                fmPrnt.Dispose()

                TsPrint.Checked = False 'アイコン反応

        End Select

    End Sub

    '（ツールバーボタン処理）
    Private Sub ToolStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked

        ' Each button maps to a nextback_Sub code: 1/2 month forward/back, 3/4 year forward/back,
        ' 5/6 five years forward/back, 0 back to cmdToday.
        Select Case e.ClickedItem.Name
            Case "TssNextM"
                Call nextback_Sub(1)

            Case "TssBackM"
                Call nextback_Sub(2)

            Case "TssNextY"
                Call nextback_Sub(3)

            Case "TssBackY"
                Call nextback_Sub(4)

            Case "TssNextY5"
                Call nextback_Sub(5)

            Case "TssBackY5"
                Call nextback_Sub(6)

            Case "TssToday"
                Call nextback_Sub(0)

        End Select

    End Sub

    '（キー処理）キーボードでページを行き来する
    '*キーボードでページを行き来する
    Private Sub frmTablView_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()

            Case Keys.Right
                Call nextback_Sub(1)
                e.SuppressKeyPress = True

            Case Keys.Left
                Call nextback_Sub(2)
                e.SuppressKeyPress = True

            Case Keys.Up
                Call nextback_Sub(3)
                e.SuppressKeyPress = True

            Case Keys.Down
                Call nextback_Sub(4)
                e.SuppressKeyPress = True

            Case Keys.Home
                Call nextback_Sub(0)
                e.SuppressKeyPress = True

            Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8
                ' The last character of the key name gives the page number, e.g. F3 becomes "3"
                ' and then index 2; this works only because F1 to F8 have one digit, and keys past
                ' the last tab are ignored.
                Dim i As Integer = CInt(e.KeyCode.ToString.Substring(e.KeyCode.ToString.Length - 1)) - 1
                If i <> TabControl1.SelectedIndex AndAlso i <= TabControl1.TabPages.Count - 1 Then
                    TabControl1.SelectTab(i)
                End If

        End Select

    End Sub

    '（処理）cmdYear,cmdMonthを元に表示年月を現在に設定しなおし
    Private Sub nextback_Sub(ByRef Index As Integer)
        ' Navigation is blocked while a popup cell is current (ColIdx is not -1).
        If ColIdx <> -1 Then Exit Sub

        ' Built on day 1 so AddMonths/AddYears never clamp a day, e.g. 2024/1/01 with code 2
        ' becomes 2023/12/01.
        Dim D As Date = curYYYY & "/" & curMM & "/01"

        Select Case Index
            Case 0
                ' cmdToday keeps its own day, but only year and month are kept below.
                D = CDate(cmdToday)                                        '当月に戻る
            Case 1
                D = D.AddMonths(1)                                         '翌月に進む
            Case 2
                D = D.AddMonths(-1)                                        '前月に戻る
            Case 3
                D = D.AddYears(1)                                          '翌年に進む
            Case 4
                D = D.AddYears(-1)                                         '前年に戻る
            Case 5
                D = D.AddYears(5)
            Case 6
                D = D.AddYears(-5)
        End Select

        curYYYY = D.Year
        curMM = D.Month

        ' The same code is passed on so DiaryDispSub can shift pairs by one step instead of
        ' rebuilding when that fits.
        Call DiaryDispSub(Index)

    End Sub

    '*列数を選択
    Private Sub tsNensu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNensu.SelectedIndexChanged

        If LoadSw = True Then

            ' The first four entries are year counts and the rest are month counts; the count is
            ' the first character of the entry text.
            If tsNensu.SelectedIndex <= 3 Then
                tableViewNensu = CInt(Microsoft.VisualBasic.Left(tsNensu.Text, 1))
                tableViewTukisu = 0
            Else
                tableViewNensu = 0
                tableViewTukisu = CInt(Microsoft.VisualBasic.Left(tsNensu.Text, 1))
            End If

            ' The number of column pairs changes, so the columns are rebuilt, row heights are set
            ' again for the new rows, and every pair is refilled.
            Call TableViewDataGridViewInitSub() '列数が変わるので

            Call LineHeightSetSub()

            Call DiaryDispSub(0)

        End If

    End Sub

    '*表示内容の選択
    Private Sub tsTopics_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTopics.SelectedIndexChanged

        If LoadSw = True Then

            ' Only the text column changes, but all pairs are refilled because HensyuSub picks the
            ' text while filling.
            TopicsKubun = tsTopics.SelectedIndex

            Call DiaryDispSub(0)
        End If
    End Sub

    'ページが変わったときの処理
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        If LoadSw = True Then

            ' The popup belongs to the old page, so it is closed before the grid moves to the new
            ' page and is refilled with that page's text.
            If FmPopup IsNot Nothing Then
                Call PopupResetSub()
            End If

            Call DiaryDispSub(0)

        End If

    End Sub

    '行のラインの高さを設定する
    '（前提条件）ラインの高さは31日でちょうど収まるようにする
    Public Sub LineHeightSetSub()
        ' Divides the space below the header by 31, e.g. (700 - 24) \ 31 = 21 px; a smaller result
        ' is raised to 20 px at the current DPI, and the rows then overflow into the vertical
        ' scrollbar.
        Dim rwHeight As Integer = Int((DataGridView1.Height - DataGridView1.ColumnHeadersHeight) \ 31)
        Dim idx As Integer = IIf(rwHeight > 20.0F * perDPIY, rwHeight, 20.0F * perDPIY)

        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Height = idx
        Next

        ' Without a popup no cell is current, so any stale indexes are cleared.
        If FmPopup Is Nothing Then
            RowIdx = -1
            ColIdx = -1
        End If

    End Sub

    '（処理）初期表示（OR指定）
    Public Sub DiaryDispSub(ByVal Index As Integer)

        ' The loading label is shown and DoEvents lets it paint before the slow fill blocks the UI
        ' thread.
        Label1.Left = (Me.Width - Label1.Width) / 2
        Label1.Top = (Me.Height - Label1.Height) / 2
        Label1.BringToFront()
        Label1.Visible = True
        System.Windows.Forms.Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor

        '祝日判定用にアレイを再設定しておく
        ReDim CellPosArray(154)
        ' CellPosArray was just sized to 155 slots, five pairs times 31 days, and is trimmed to
        ' the used count after the scan.
        Ctr1 = -1

        ' One grid serves all tabs; it is moved onto the selected page before filling, and
        ' HensyuSub reads the selected tab to choose the text.
        DataGridView1.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)
        ' Codes 1 and 3 shift pairs left and fill the right edge, and codes 2 and 4 shift right
        ' and fill the left edge. The month codes use tableViewTukisu and the year codes use
        ' tableViewNensu, so the other mode sees 0 and rebuilds everything. Codes 0, 5 and 6
        ' always rebuild.
        Select Case Index
            Case 0
                Call AllEditAndDispSub()
            Case 1
                Call YokunenYokugetsuDispSub(tableViewTukisu)
            Case 2
                Call ZennenZengetsuDispSub(tableViewTukisu)
            Case 3
                Call YokunenYokugetsuDispSub(tableViewNensu)
            Case 4
                Call ZennenZengetsuDispSub(tableViewNensu)

            Case 5
                Call AllEditAndDispSub()
            Case 6
                Call AllEditAndDispSub()

        End Select

        '祝日判定用
        For i As Integer = 0 To DataGridView1.Columns.Count - 1 Step 2
            For j As Integer = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Item(i, j).Value <> "" Then
                    Ctr1 += 1
                    CellPosArray(Ctr1) = New Point(i \ 2, j)
                End If
            Next
        Next
        ' With no dated cell Ctr1 is still -1, which leaves an empty array.
        ReDim Preserve CellPosArray(Ctr1)

        Me.Cursor = Cursors.Default

        Label1.Visible = False
        Me.Focus()

    End Sub

    Public Sub AllEditAndDispSub()
        Dim Nensu As Integer

        ' Hiding the grid while every cell is rewritten avoids repainting on each change.
        DataGridView1.Visible = False '最初のＴＶ時には必要なし

        'まっさらにする
        For j As Integer = 0 To DataGridView1.Columns.Count - 1
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Item(j, i).Value = ""
            Next i
        Next j

        ' Number of column pairs, from whichever mode is active.
        Nensu = IIf(tableViewNensu > 0, tableViewNensu, tableViewTukisu)

        ' HensyuSub(k, n - 1 - k) puts the month k steps back into pair n - 1 - k, so the current
        ' month lands rightmost; pairs 0 and 1 are filled without a guard, and later pairs only
        ' when the count reaches 3, 4 or 5.
        Call HensyuSub(0, Nensu - 1)
        Call HensyuSub(1, Nensu - 2)
        If (tableViewNensu >= 3) Or (tableViewTukisu >= 3) Then Call HensyuSub(2, Nensu - 3)
        If (tableViewNensu >= 4) Or (tableViewTukisu >= 4) Then Call HensyuSub(3, Nensu - 4)
        If (tableViewNensu = 5) Or (tableViewTukisu >= 5) Then Call HensyuSub(4, Nensu - 5)

        DataGridView1.Visible = True

    End Sub

    Public Sub YokunenYokugetsuDispSub(ByVal TukisuNensu As Integer)

        If TukisuNensu > 0 Then

            ' Copies pair k+1 into pair k for pairs 1 to n-1, moving header, value, font and
            ' colour; e.g. with 3 months Jan/Feb/Mar, Feb and Mar move to pairs 0 and 1.
            ' Background colour and Tag are not copied.
            For cIdx As Integer = 2 To TukisuNensu * 2 - 1
                tYYYYMM(Int((cIdx - 2) / 2)) = tYYYYMM(Int(cIdx / 2))
                DataGridView1.Columns(cIdx - 2).HeaderText = DataGridView1.Columns(cIdx).HeaderText

                For idx2 As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Item(cIdx - 2, idx2).Value = DataGridView1.Item(cIdx, idx2).Value
                    DataGridView1.Item(cIdx - 2, idx2).Style.Font = DataGridView1.Item(cIdx, idx2).Style.Font
                    DataGridView1.Item(cIdx - 2, idx2).Style.ForeColor = DataGridView1.Item(cIdx, idx2).Style.ForeColor
                Next
            Next

            ' Clears the rightmost pair and anything after it, so a shorter new month leaves no
            ' stale days.
            For cIdx As Integer = (TukisuNensu - 1) * 2 To DataGridView1.Columns.Count - 1
                For idx As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Item(cIdx, idx).Value = ""
                Next idx
            Next cIdx

            ' Index 0 is the current month, which the caller has already moved forward, so it
            ' fills the rightmost pair.
            Call HensyuSub(0, TukisuNensu - 1)

        Else

            Call AllEditAndDispSub()

        End If

    End Sub

    Public Sub ZennenZengetsuDispSub(ByVal TukisuNensu As Integer)

        If TukisuNensu > 0 Then

            ' Runs from the highest column down so each column is copied right by two before it is
            ' overwritten; e.g. Jan/Feb/Mar going back becomes ?/Jan/Feb.
            For cIdx As Integer = (TukisuNensu - 1) * 2 - 1 To 0 Step -1
                tYYYYMM(Int((cIdx + 2) / 2)) = tYYYYMM(Int(cIdx / 2))
                DataGridView1.Columns(cIdx + 2).HeaderText = DataGridView1.Columns(cIdx).HeaderText

                For j As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Item(cIdx + 2, j).Value = DataGridView1.Item(cIdx, j).Value
                    DataGridView1.Item(cIdx + 2, j).Style.Font = DataGridView1.Item(cIdx, j).Style.Font
                    DataGridView1.Item(cIdx + 2, j).Style.ForeColor = DataGridView1.Item(cIdx, j).Style.ForeColor
                Next

            Next

            ' Clears the leftmost pair so the month filled there has no leftover days.
            For cIdx As Integer = 0 To 1
                For j As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Item(cIdx, j).Value = ""
                Next j
            Next cIdx

            ' The oldest month shown, n - 1 steps before the new current month, fills pair 0; e.g.
            ' with 3 months and a current month of Feb, pair 0 gets Dec of the year before.
            Call HensyuSub(TukisuNensu - 1, 0)

        Else

            Call AllEditAndDispSub()

        End If

    End Sub

    '（処理）指定年月の日記内容を指定させる
    Private Sub HensyuSub(ByVal Index As Integer, ByVal cIdx As Integer)

        Using TempRtfBody As New RichTextBox

            Dim Buff As String = ""
            Dim Dateall As Date

            ' In year mode pair k shows the same month k years back, e.g. 2024/05 with Index 2
            ' gives "2022/05"; in month mode it is Index months back, e.g. 2024/02 with Index 3
            ' gives "2023/11".
            If tableViewNensu > 0 Then
                Buff = CStr(curYYYY - Index) & "/" & curMM.ToString("00")
            Else
                Dateall = CDate(curYYYY & "/" & curMM & " /01")
                Dateall = Dateall.AddMonths(-Index)
                Buff = Dateall.ToString("yyyy/MM")
            End If

            tYYYYMM(cIdx) = Buff
            ' The header is "yyyy/M", e.g. "2024/5"; the click handlers append "/day" to this
            ' header to rebuild the date, so its format must stay parseable.
            DataGridView1.Columns(cIdx * 2).HeaderText = CDate(Buff & " /01").ToString("yyyy/M")

            For jdx As Integer = 1 To 31

                Dim d As String = Buff & "/" & jdx.ToString("00")

                ' IsDate skips days the month lacks, e.g. 2023/02/29 to 31, so those rows keep the
                ' blank value set before filling.
                If IsDate(d) = True Then

                    DataGridView1(cIdx * 2, jdx - 1).Value = CStr(jdx) & "（" & CDate(d).ToString("ddd") & "）"
                    DataGridView1(cIdx * 2, jdx - 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight

                    DataGridView1(cIdx * 2, jdx - 1).Tag = d          'カレントセル関係

                    ' The "ddd" name depends on the current culture; Sunday red and Saturday blue
                    ' apply only when it gives the Japanese day names, and otherwise every day is
                    ' black and regular.
                    Select Case CDate(d).ToString("ddd")
                        Case "日"
                            DataGridView1(cIdx * 2, jdx - 1).Style.ForeColor = Color.Red
                            DataGridView1(cIdx * 2, jdx - 1).Style.Font = DayFontBold
                        Case "土"
                            DataGridView1(cIdx * 2, jdx - 1).Style.ForeColor = Color.Blue
                            DataGridView1(cIdx * 2, jdx - 1).Style.Font = DayFontBold
                        Case Else
                            DataGridView1(cIdx * 2, jdx - 1).Style.ForeColor = Color.Black
                            DataGridView1(cIdx * 2, jdx - 1).Style.Font = DayFontRegular
                    End Select

                    ' Days for which DiaryDataCheck is False keep an empty text cell.
                    If DiaryDataCheck(d) = True Then

                        RtfBody.Clear()
                        RtfTopics.Clear()

                        Dim w As String = ""

                        Try
                            ' diaryLoad reads rtfFile and datFile as they stand after
                            ' DiaryDataCheck(d); this method sets neither of them.
                            Call New DiaryReadWrite().diaryLoad(RtfWork, rtfFile, datFile)

                            Dim drw As New DiaryReadWrite() '（関数）
                            drw.DiarySplit(RtfWork, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu)

                            ' Page 0 shows the first split buffer; any other tab shows buffer
                            ' pageOrder(tab) - 1, the same order Load used to title the tabs.
                            Select Case TabControl1.SelectedIndex
                                Case 0
                                    RtfBody.Rtf = RtfBuffer(0).Rtf
                                Case Else
                                    RtfBody.Rtf = RtfBuffer(CInt(pageOrder(TabControl1.SelectedIndex)) - 1).Rtf
                            End Select

                        Catch ex As Exception
                            ' On failure the body shows a message, while RtfTopics keeps whatever
                            ' the split had written before the error.
                            RtfBody.Text = "．．．読み込みが失敗しました"
                        End Try

                        ' Mode 0 shows topics on page 0, or the body when topics are empty, and
                        ' the body on other pages; mode 1 shows topics on page 0 and nothing
                        ' elsewhere; mode 2 always shows the body.
                        Select Case TopicsKubun
                            Case 0
                                Select Case TabControl1.SelectedIndex
                                    Case 0
                                        w = IIf(RtfTopics.Text <> "", RtfTopics.Text, RtfBody.Text)
                                    Case Else
                                        w = RtfBody.Text
                                End Select

                            Case 1
                                Select Case TabControl1.SelectedIndex
                                    Case 0
                                        w = RtfTopics.Text
                                    Case Else
                                        w = ""
                                End Select

                            Case 2
                                w = RtfBody.Text

                        End Select

                        ' The text goes in the odd column beside the day label.
                        DataGridView1(cIdx * 2 + 1, jdx - 1).Value = w

                    End If

                End If

            Next

        End Using

    End Sub


    '（処理）各種登録情報の保存・読み込み
    Private Sub TableView_RegistrySub(ByRef Syori As String)

        Select Case Syori

            Case "Get"

                ' The saved window state defaults to the current one; the saved position and size
                ' are applied only when that state is Normal.
                Dim wStateReg As Integer = GetSetting("TorbeRa.NP", "TableView", "wState", WindowState)
                If wStateReg = FormWindowState.Normal Then

                    Me.Left = GetSetting("TorbeRa.NP", "TableView", "LeftPos", Me.Left)
                    Me.Top = GetSetting("TorbeRa.NP", "TableView", "TopPos", Me.Top)
                    Me.Width = GetSetting("TorbeRa.NP", "TableView", "Width", Me.Width)
                    Me.Height = GetSetting("TorbeRa.NP", "TableView", "Height", Me.Height)

                End If
                WindowState = wStateReg
                tableViewNensu = GetSetting("TorbeRa.NP", "TableView", "tableViewNensu", 3)
                tableViewTukisu = GetSetting("TorbeRa.NP", "TableView", "tableViewTukisu", 0)
                TopicsKubun = GetSetting("TorbeRa.NP", "TableView", "TopicsKubun", 0)

                ' The saved paper is applied only if the current printer lists a size with the
                ' same name; otherwise the default paper stays.
                PaperName = GetSetting("TorbeRa.NP", "TableView", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
                For Each PS As System.Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                    If PS.PaperName = PaperName Then
                        PrintDocument1.DefaultPageSettings.PaperSize = PS
                        Exit For
                    End If
                Next

                PrintDocument1.DefaultPageSettings.Landscape = GetSetting("TorbeRa.NP", "TableView", "LandScp", False)

                ' Margins default to 0 when nothing is saved.
                PrintDocument1.DefaultPageSettings.Margins.Top = GetSetting("TorbeRa.NP", "TableView", "marginTop", "0")
                PrintDocument1.DefaultPageSettings.Margins.Bottom = GetSetting("TorbeRa.NP", "TableView", "marginBottom", "0")
                PrintDocument1.DefaultPageSettings.Margins.Left = GetSetting("TorbeRa.NP", "TableView", "marginLeft", "0")
                PrintDocument1.DefaultPageSettings.Margins.Right = GetSetting("TorbeRa.NP", "TableView", "marginRight", "0")

            Case "Save"

                ' Saved values are read back by the "Get" branch with the same section and key
                ' names, so the two branches must change together.
                Call SaveSetting("TorbeRa.NP", "TableView", "wState", WindowState)
                Call SaveSetting("TorbeRa.NP", "TableView", "LeftPos", Me.Left)
                Call SaveSetting("TorbeRa.NP", "TableView", "TopPos", Me.Top)
                Call SaveSetting("TorbeRa.NP", "TableView", "Width", Me.Width)
                Call SaveSetting("TorbeRa.NP", "TableView", "Height", Me.Height)
                Call SaveSetting("TorbeRa.NP", "TableView", "tableViewNensu", tableViewNensu)
                Call SaveSetting("TorbeRa.NP", "TableView", "tableViewTukisu", tableViewTukisu)
                Call SaveSetting("TorbeRa.NP", "TableView", "TopicsKubun", TopicsKubun)

                Call SaveSetting("TorbeRa.NP", "TableView", "marginTop", PrintDocument1.DefaultPageSettings.Margins.Top)
                Call SaveSetting("TorbeRa.NP", "TableView", "marginBottom", PrintDocument1.DefaultPageSettings.Margins.Bottom)
                Call SaveSetting("TorbeRa.NP", "TableView", "marginLeft", PrintDocument1.DefaultPageSettings.Margins.Left)
                Call SaveSetting("TorbeRa.NP", "TableView", "marginRight", PrintDocument1.DefaultPageSettings.Margins.Right)
                Call SaveSetting("TorbeRa.NP", "TableView", "LandScp", PrintDocument1.DefaultPageSettings.Landscape)
                Call SaveSetting("TorbeRa.NP", "TableView", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName)

        End Select

    End Sub

    '（処理）列の数の初期設定と幅設定
    Private Sub TableViewDataGridViewInitSub()

        Dim nensu As Integer
        nensu = IIf(tableViewNensu > 0, tableViewNensu, tableViewTukisu)

        '列を０に初期化 後はテを１月単位で作る
        DataGridView1.ColumnCount = 0

        ' Two columns per month: an even date column and the odd text column after it.
        For i As Integer = 0 To nensu - 1
            DataGridView1.Columns.Add(New DataGridViewTextBoxColumn())
            DataGridView1.Columns.Add(New DataGridViewTextBoxColumn())
        Next

        ' One row per possible day of a month, 31 in all.
        DataGridView1.RowCount = 31
        DataGridView1.EnableHeadersVisualStyles = False

        '列見出しボーダーを廃止する
        DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        '列見出し高さ設定
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridView1.ColumnHeadersHeight = 24.0F * perDPIY

        '列見出しフォントサイズ スタイル　書式のコピー
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 9.0!, FontStyle.Italic)
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.White

        '列１行目見出し設定 年月　2009/3 一列のリストにする 2009.2.27

        For i As Integer = 0 To nensu - 1
            DataGridView1.Columns(i * 2).HeaderText = ""
            DataGridView1.Columns(i * 2 + 1).HeaderText = ""
        Next

        '列幅を設定する
        '   *日付列幅は自動にしないと指定できない
        '   *トピックス本文列幅は　あたい - 日付列幅である
        For i As Integer = 0 To nensu - 1
            DataGridView1.Columns(i * 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(i * 2 + 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' Date columns have a fixed 60 px width at the current DPI; the text columns use Fill
            ' with equal weight, so they share the remaining width equally.
            DataGridView1.Columns(i * 2).Width = 60.0F * perDPIX
            DataGridView1.Columns(i * 2 + 1).FillWeight = 100
        Next

        '月の間のセパレータの意味
        For i As Integer = 0 To nensu - 1
            DataGridView1.Columns(i * 2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns(i * 2 + 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Next

        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DataGridView1.AllowUserToResizeRows = False

        'スクロールバーを設定する
        DataGridView1.ScrollBars = ScrollBars.Vertical

        DataGridView1.RowHeadersVisible = False
        DataGridView1.RowsDefaultCellStyle.Font = New Font("Meiryo UI", 10.0!)
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridView1.ShowCellToolTips = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' 行ヘッダ右部分とセルの下にラインを描画
    ''' </summary>
    Private Sub DataGridView1_CellPainting(
            ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) _
            Handles DataGridView1.CellPainting

        If e.ColumnIndex <> -1 Then

            ' The header row (index -1) gets a 2 px line and data rows a 1 px line.
            Dim p As Pen = New Pen(Color.Silver, IIf(e.RowIndex = -1, 2, 1))

            ' Everything except the cell border is painted, because the custom bottom line
            ' replaces the border.
            Call PaintPartSub(e, Not DataGridViewPaintParts.Border)

            ' Columns 0 to 9 cover at most five column pairs; date columns get a full-width line
            ' and text columns one that stops short.
            If e.ColumnIndex = 0 Or e.ColumnIndex = 2 Or e.ColumnIndex = 4 Or e.ColumnIndex = 6 Or e.ColumnIndex = 8 Then
                Call BottomLineDrawSub(e, p)
            ElseIf e.ColumnIndex = 1 Or e.ColumnIndex = 3 Or e.ColumnIndex = 5 Or e.ColumnIndex = 7 Or e.ColumnIndex = 9 Then
                Call BottomLineDrawSub2(e, p)
            End If
            p.Dispose()

            ' Handled stops the grid from painting the cell again over the custom drawing.
            e.Handled = True

        End If

    End Sub

    Private Sub BottomLineDrawSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)

        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1)

    End Sub

    Private Sub BottomLineDrawSub2(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)

        ' Stopping 8 px before the right edge leaves a gap that separates one month pair from the
        ' next.
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right - 8, e.CellBounds.Bottom - 1)

    End Sub

    Private Sub PaintPartSub(e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, _
                            PaintPartsBool As DataGridViewPaintParts)

        ' Not Border clears only the border flag, so all other requested parts are still painted.
        Dim paintParts2 As DataGridViewPaintParts = e.PaintParts And PaintPartsBool
        e.Paint(e.ClipBounds, paintParts2)

    End Sub

    'A：　右クリックしてカレントを移動する
    'B-1：　右クリックした瞬間はカーソルの位置が変わるだけ
    Private Sub DataGridView1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown

        ' Right-click handling is skipped while a popup is open.
        If FmPopup Is Nothing Then
            If e.Button = Windows.Forms.MouseButtons.Right Then

                Dim HTI As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)

                yIdx = HTI.RowIndex
                xIdx = HTI.ColumnIndex

                ' Only non-empty text cells (odd columns) open the menu; AndAlso keeps Item from
                ' being read when the hit is outside a cell.
                If HTI.Type = DataGridViewHitTestType.Cell AndAlso DataGridView1.Item(xIdx, yIdx).Value <> "" Then
                    If HTI.ColumnIndex = 1 OrElse HTI.ColumnIndex = 3 OrElse HTI.ColumnIndex = 5 OrElse HTI.ColumnIndex = 7 OrElse HTI.ColumnIndex = 9 Then
                        If HTI.RowIndex >= 0 Then
                            ' + binds tighter than &, so the day is yIdx + 1, e.g. "2024/5" & "/"
                            ' & 7 gives "2024/05/07".
                            Hizuke = CDate(DataGridView1.Columns(xIdx - 1).HeaderText & "/" & yIdx + 1).ToString("yyyy/MM/dd")
                            ContextMenuStrip4.Show(sender, e.X, e.Y)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    '（コンテキストメニュー）
    '   *起動可能確認
    Private Sub ContextMenuStrip4_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip4.Opening

        ' Copy is always enabled, since MouseDown shows the menu only over a cell with text.
        csCopy.Enabled = True

    End Sub

    '（コンテキストメニュー）
    '   *各項目の実行（選択）
    Private Sub ContextMenuStrip4_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip4.ItemClicked
        Select Case e.ClickedItem.Name
            Case "csCopy"
                ' Copies the month header, "/", the day label, a line break and the text; the
                ' False argument keeps the data off the clipboard once the application exits.
                Clipboard.SetDataObject(DataGridView1.Columns(xIdx - 1).HeaderText & "/" & DataGridView1.Item(xIdx - 1, yIdx).Value & vbCrLf & DataGridView1.Item(xIdx, yIdx).Value, False)
            Case Else
        End Select
    End Sub

    '（コンテキストメニュー）
    '   *メニュー項目選択
    Private Sub ContextMenuStrip4_Closing(sender As System.Object, e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip4.Closing

        ' Clears any highlight left on the right-clicked pair, because CellMouseLeave skips the
        ' reset while the menu is visible.
        DataGridView1.Item(xIdx, yIdx).Style.BackColor = Color.White
        DataGridView1.Item(xIdx - 1, yIdx).Style.BackColor = Color.White
        TsLabel3.Text = ""

    End Sub

    '（マウス処理）ワンポイントアドバイス　エンター
    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        ' The help window is created on each enter and disposed on the matching leave.
        PictureBox1.Image = My.Resources.OnePointOrange              'ワンポイントアドバイス
        fmHelp = New frmHelp                                          'ワンポイントアドバイスの欄（ビュワー・ライター）
        fmHelp.syoriLink = 06                                         'テーブルビューアにコードを渡す
        fmHelp.Show()

    End Sub

    '（マウス処理）ワンポイントアドバイス　リーブ
    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = My.Resources.OnePointWhite               'ワンポイントアドバイス
        ' Relies on the enter handler having run first, since fmHelp is Nothing otherwise.
        fmHelp.Dispose()
        fmHelp = Nothing
    End Sub

    '（マウス処理）
    '   *マウスムーブではカレントカラーの設定だけ
    Private Sub DataGridView1_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove

        If LoadSw = True Then

            If e.RowIndex <> -1 Then

                ' Works per column pair, so hovering either column highlights the day label and
                ' the text together.
                Dim cIdx As Integer = e.ColumnIndex \ 2


                If DataGridView1(cIdx * 2, e.RowIndex).Value <> "" Then    'コメントがあるならカレントセル標識 
                    ' The current popup pair is skipped because it is already highlighted.
                    If ColIdx = -1 OrElse ColIdx <> cIdx OrElse RowIdx <> e.RowIndex Then
                        DataGridView1(cIdx * 2, e.RowIndex).Style.BackColor = Color.Honeydew
                        DataGridView1(cIdx * 2 + 1, e.RowIndex).Style.BackColor = Color.Honeydew
                        TsLabel3.Text = "クリックするとポップアップビューアが開きます"
                    End If
                End If

            End If

        End If

    End Sub

    '（マウス処理）
    '   *マウスリーブでは標識のリセット（カレントセル以外）
    'フォーカスがあたらないとリーブ動作が発生しないので工夫した
    Private Sub DataGridView1_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave

        ' The reset waits while the context menu is visible, so the right-clicked pair stays
        ' highlighted until the menu's Closing handler clears it.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso ContextMenuStrip4.Visible = False Then

            Dim cIdx As Integer = e.ColumnIndex \ 2

            ' The popup's own pair keeps its highlight; any other pair is reset.
            If ColIdx = -1 OrElse ColIdx <> cIdx OrElse RowIdx <> e.RowIndex Then
                DataGridView1(cIdx * 2, e.RowIndex).Style.BackColor = Color.White
                DataGridView1(cIdx * 2 + 1, e.RowIndex).Style.BackColor = Color.White
                TsLabel3.Text = ""
            End If

        End If

    End Sub

    '（マウス処理）クリックでカレントセルの現在化
    Private Sub DataGridView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick

        '左クリックの場合

        If e.Button = Windows.Forms.MouseButtons.Left Then

            Dim HTI As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)

            yIdx = HTI.RowIndex
            xIdx = HTI.ColumnIndex

            Dim cIdx As Integer = xIdx \ 2

            ' The cell check reads the pair's date column, so clicking either column of a dated
            ' day works.
            If HTI.Type = DataGridViewHitTestType.Cell _
            AndAlso DataGridView1.Item(cIdx * 2, yIdx).Value <> "" Then 'セルチェック

                ' Builds the "yyyy/MM/dd" date from the pair's header and the row, as in
                ' MouseDown.
                Hizuke = CDate(DataGridView1.Columns(cIdx * 2).HeaderText & "/" & yIdx + 1).ToString("yyyy/MM/dd")

                ' Three cases. With no popup, a new one opens for this day. Clicking the current
                ' day again closes it. Clicking any other day moves the highlight and points the
                ' open popup at that date. In each case TvDateIdx gives the day's position in
                ' CellPosArray.
                If ColIdx = -1 Then
                    ColIdx = xIdx \ 2
                    RowIdx = yIdx
                    FmPopup = New TorbeRaPopup.NX.FrmPopup  '日記ポップアップウィンドウ
                    FmPopup.argKubun = 4
                    FmPopup.argTableView = Me
                    FmPopup.argDate = Hizuke
                    FmPopup.argPage = TabControl1.SelectedIndex

                    '表示された日付の連続数値表示
                    TvDateIdx = Array.IndexOf(CellPosArray, New Point(ColIdx, RowIdx))

                    ' The handler resets this form when the popup closes itself.
                    AddHandler FmPopup.FormClosed, New FormClosedEventHandler(AddressOf FmPopup_FormClosed)
                    FmPopup.Show(Me)

                    ' Disabling the toolbars blocks navigation and makes the Closing handler
                    ' refuse to close while the popup is open.
                    ToolStrip1.Enabled = False
                    ToolStrip2.Enabled = False

                ElseIf ColIdx = xIdx \ 2 AndAlso RowIdx = yIdx Then

                    ' RemoveHandler with a new delegate works because delegates to the same method
                    ' on the same instance compare equal; removing it first keeps Dispose from
                    ' running the close reset a second time.
                    RemoveHandler FmPopup.FormClosed, New FormClosedEventHandler(AddressOf FmPopup_FormClosed)
                    FmPopup.Dispose()
                    FmPopup = Nothing
                    ColIdx = -1
                    RowIdx = -1

                    ToolStrip1.Enabled = True
                    ToolStrip2.Enabled = True

                Else
                    ' Clears the old pair's highlight before the new pair is marked.
                    DataGridView1(ColIdx * 2, RowIdx).Style.BackColor = Color.White
                    DataGridView1(ColIdx * 2 + 1, RowIdx).Style.BackColor = Color.White

                    ColIdx = xIdx \ 2
                    RowIdx = yIdx

                    DataGridView1(ColIdx * 2, RowIdx).Style.BackColor = Color.Honeydew
                    DataGridView1(ColIdx * 2 + 1, RowIdx).Style.BackColor = Color.Honeydew

                    ' The open popup is reused and only given the new date.
                    FmPopup.argDate = Hizuke

                    '表示された日付の連続数値表示
                    TvDateIdx = Array.IndexOf(CellPosArray, New Point(ColIdx, RowIdx))

                    FmPopup.ReShow()
                    FmPopup.BringToFront()


                End If

                ' Clears the grid's own selection so only the Honeydew highlight marks the day.
                DataGridView1.ClearSelection()
            End If

        End If

    End Sub

    '（イベント処理）ポップアップウンドウがクローズしたときに発生するイベント
    Private Sub FmPopup_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If FmPopup Is Nothing Then Exit Sub     'ポップアップ側（argTableView 等を受けた FrmPopup の FormClosing）で後始末済み

        ' ColIdx/RowIdx are valid here because they are set whenever FmPopup is created.
        Dim pt As Point = New Point(ColIdx, RowIdx)

        DataGridView1(pt.X * 2, pt.Y).Style.BackColor = Color.White
        DataGridView1(pt.X * 2 + 1, pt.Y).Style.BackColor = Color.White

        DataGridView1.ClearSelection()

        ' After disposing, the indexes go back to -1 and the toolbars are enabled again, the same
        ' state as before any click.
        FmPopup.Dispose()
        FmPopup = Nothing
        ColIdx = -1
        RowIdx = -1

        ToolStrip1.Enabled = True
        ToolStrip2.Enabled = True

    End Sub

    ' The popup is closed from this window: the same reset as when it closes itself, without the
    ' FormClosed event that disposing it might raise.
    Private Sub PopupResetSub()
        ' FmPopup must not be Nothing here, since RemoveHandler reads it; both callers check
        ' first, and the sender and event arguments are unused.
        RemoveHandler FmPopup.FormClosed, New FormClosedEventHandler(AddressOf FmPopup_FormClosed)
        Call FmPopup_FormClosed(FmPopup, Nothing)
    End Sub

    'ツールチップの自動的に消える値を設定
    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseEnter,
    TsPrint.MouseEnter, tsNensu.MouseEnter, tsTopics.MouseEnter

        ToolTip1.AutoPopDelay = 3000
        ToolTip1.IsBalloon = True

        ' A balloon shown with Show sits 30 px above the strip at the cursor's x position.
        Dim posi As Point = ToolStrip1.PointToClient(Cursor.Position)
        Dim pos As Point = New Point(posi.X, -30)

        ' The exit and print items attach text to the whole strip, while the two combo boxes show
        ' a timed balloon.
        Select Case sender.name

            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "TsPrint"
                ToolTip1.SetToolTip(ToolStrip1, "このウィンドウを印刷する")
            Case "tsNensu"
                ToolTip1.Show("表示範囲を月数で指定する", ToolStrip1, pos, 3000)
            Case "tsTopics"
                ToolTip1.Show("表示するトピックス･本文を指定する", ToolStrip1, pos, 3000)

        End Select

    End Sub

    Private Sub ToolStrip1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Each move over the strip clears the strip-wide text that an item's MouseEnter set.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    Private Sub ToolStrip2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TssNextY5.MouseEnter,
    TssNextY.MouseEnter, TssNextM.MouseEnter, TssToday.MouseEnter, TssBackM.MouseEnter, TssBackY.MouseEnter, TssBackY5.MouseEnter

        ToolTip2.AutoPopDelay = 3000
        ToolTip2.IsBalloon = True

        ' All texts are attached to ToolStrip2 as a whole, because ToolStrip items are not
        ' controls.
        Select Case sender.name

            Case "TssNextY5"
                ToolTip2.SetToolTip(ToolStrip2, "5年後に進む")
            Case "TssNextY"
                ToolTip2.SetToolTip(ToolStrip2, "翌年に進む")
            Case "TssNextM"
                ToolTip2.SetToolTip(ToolStrip2, "翌月に進む")
            Case "TssToday"
                ToolTip2.SetToolTip(ToolStrip2, "当日に戻る")
            Case "TssBackM"
                ToolTip2.SetToolTip(ToolStrip2, "前月に戻る")
            Case "TssBackY"
                ToolTip2.SetToolTip(ToolStrip2, "前年に戻る")
            Case "TssBackY5"
                ToolTip2.SetToolTip(ToolStrip2, "5年前に戻る")

        End Select

    End Sub
    Private Sub ToolStrip2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip2.MouseMove
        ToolTip2.SetToolTip(ToolStrip2, "")
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

        'ToolTipのサイズをToolTipに表示する文字列のサイズに合わせる
        If ToolTip1.GetToolTip(e.AssociatedControl) = "" Then Exit Sub
        ' Sizes the balloon to its text measured in a 10 pt font; text shown through Show has no
        ' GetToolTip value and keeps its default size.
        Using toolTipFont As New Font("メイリオ", 10.0!)
            e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), toolTipFont)
        End Using

    End Sub

    Private Sub ToolTip2_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip2.Popup
        ' Every ToolStrip2 tip uses a fixed 500 x 50 size, whatever its text.
        e.ToolTipSize = New System.Drawing.Size(500, 50)
    End Sub

End Class
