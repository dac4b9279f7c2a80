' Shows a weather calendar for a chosen month next to a comparison month, with each day's weather
' mark, low/high temperature and comment, plus a temperature chart for each of the two months. The
' constructor normalises the month to "yyyy/MM" and opens the form modally; Load builds all 84
' calendar cells and both sets of chart axis labels once. Shown, and AllDispSub after every
' toolbar or arrow-key navigation, derive YYYYMM2 and call EditAndDispSub. That method refills the
' cells through EditSub and fills Data and Data2, which the Panel3 and Panel4 paint handlers then
' plot. Ctr1, WPosArray and each picture box's Name link a day to its cell, and WPicIdx records
' which day's popup is open. Window bounds, comparison mode and graph type persist through
' GetSetting and SaveSetting under "TorbeRa.NP", section "WeatherView".
Imports TALNOREL_ClassLibrary
Imports TorbeRaPopup.NX
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

'*******************************************************************************
'   お天気ビューア【frmWeatherView】
'*******************************************************************************
Public Class frmWeatherView
    '変数定義
    Private LoadSw As Boolean = False
    ''' <summary>
    ''' Displayed month as "yyyy/MM". Every navigation step rebuilds it by appending "/01", shifting
    ''' with AddMonths or AddYears and formatting again, so no month-end day can clamp; for example,
    ''' January minus one month gives December of the year before.
    ''' </summary>
    Private YYYYMM As String
    ''' <summary>
    ''' Comparison month. With DataHani 0 it is the month before YYYYMM, and with 1 it is the same
    ''' month one year earlier, as computed in Shown and AllDispSub.
    ''' </summary>
    Private YYYYMM2 As String
    ''' <summary>
    ''' The four 84-element arrays are parallel cells. Indexes 0–41 are the comparison month's 6×7
    ''' grid, placed on Panel2, and 42–83 are the displayed month's grid, placed on Panel1. Each
    ''' cell stacks a day label, a picture box, a temperature label and a comment label.
    ''' </summary>
    Private DDLabel(83) As Label
    ''' <summary>
    ''' Public. EditSub sets each box's Name to its running day number formatted "00", and sets its
    ''' Tag to the date string only for days that have a weather mark.
    ''' </summary>
    Public WPicBox(83) As PictureBox
    Private KionLabel(83) As Label
    Private CommentLabel(83) As Label
    ''' <summary>
    ''' Tooltip text for the day being filled. WeatherMarkEditSub starts it, KionEditSub appends the
    ''' temperature line, and EditSub appends the comment and the click hint.
    ''' </summary>
    Private WToolTip As String
    ''' <summary>
    ''' Output of KionEditSub, read by EditSub right after that call.
    ''' </summary>
    Private KionStr As String = ""

    ''' <summary>
    ''' Chart origin and size, set once by GraphLocationSizeSetSub; the axis labels, the grid and
    ''' the plotted values all take their positions from these.
    ''' </summary>
    Private ChartLeft As Integer
    Private ChartTop As Integer
    Private ChartWidth As Integer
    Private ChartHeight As Integer
    '定数定義
    Private ColWidth As Integer
    Private RowHeight As Integer
    ''' <summary>
    ''' Pixels per degree before DPI scaling.
    ''' </summary>
    Private PixelSu As Integer
    ''' <summary>
    ''' Top and bottom of the vertical temperature scale in °C.
    ''' </summary>
    Private MaxValue As Integer
    Private MinValue As Integer

    ''' <summary>
    ''' Panel3 axis labels: 7 on the left axis, 31 day numbers under the chart and 7 on the right
    ''' axis. Label30–Label32 do the same for Panel4.
    ''' </summary>
    Private Label20(6) As Label
    Private Label21(30) As Label
    Private Label22(6) As Label
    Private Label30(6) As Label
    Private Label31(30) As Label
    Private Label32(6) As Label
    ''' <summary>
    ''' Displayed month's temperatures. Row 0 holds daily highs and row 1 daily lows, with column =
    ''' day − 1; the value 999 means no data, and the graph skips it.
    ''' </summary>
    Private Data(1, 30) As Integer
    ''' <summary>
    ''' Same layout as Data, for the comparison month YYYYMM2.
    ''' </summary>
    Private Data2(1, 30) As Integer
    ''' <summary>
    ''' The open day popup, or Nothing when no popup is open.
    ''' </summary>
    Public FmPopup As FrmPopup
    ''' <summary>
    ''' -1 when no popup is open. Otherwise it holds the running day number (the picture box Name)
    ''' of the day shown, which indexes WPosArray to find that day's cell.
    ''' </summary>
    Public WPicIdx As Integer
    ''' <summary>
    ''' Maps running day number to cell index; rebuilt on every render and trimmed to the count of
    ''' valid days in both months.
    ''' </summary>
    Public WPosArray() As Integer
    ''' <summary>
    ''' Running day counter shared by both EditSub calls. It starts at -1, so the first valid day
    ''' gets number 0.
    ''' </summary>
    Private Ctr1 As Integer

    '-------------------------------------------------------------------------------
    ' 処理概要 :  コンストラクタ
    ' 　 引　数 :  argYYYYMM…表示する年月
    ' 戻 り 値 :    
    '-------------------------------------------------------------------------------
    Public Sub New(ByVal argYYYYMM As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        '-------------------------------------------
        YYYYMM = CDate(argYYYYMM).ToString("yyyy/MM")   '日付（メイン画面）も"yyyy/MM"（お天気入力）も受ける
        '-------------------------------------------
        CommonInitializeSub(Me)
        '-------------------------------------------
        ShowDialog()
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 :  フォームのLoad処理
    ' 　 引　数 :  なし
    ' 戻 り 値 :  なし
    '-------------------------------------------------------------------------------
    Private Sub frmWeatherView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------
        '画面作成
        AddHandler Panel1.Paint, AddressOf Panel1_Paint
        ' The paint handlers are attached in code; EditAndDispSub and the graph paint handlers
        ' detach and re-attach these same delegates.
        AddHandler Panel2.Paint, AddressOf Panel2_Paint
        AddHandler Panel3.Paint, AddressOf Panel3_Paint
        AddHandler Panel4.Paint, AddressOf Panel4_Paint
        '-------------------------------------------
        Panel1.Visible = False
        ' Both calendar panels stay hidden until Shown has filled them, so the empty grid is never
        ' displayed.
        Panel2.Visible = False
        Panel3.BackColor = BaseLightColor
        Panel4.BackColor = BaseLightColor
        ' No popup is open at start; KeyDown and the click handler test this value.
        WPicIdx = -1
        ' Month captions stay empty until EditAndDispSub writes them.
        Label8.Text = ""
        Label9.Text = ""
        '-------------------------------------------
        '環境設定取得
        WeatherView_RegistrySub("Get")
        '---------------------------------------------------------------------------------------
        '説明　：　テキスト定型文取込み
        '---------------------------------------------------------------------------------------
        splWeatherTextGetSub()
        '-------------------------------------------
        '条件のお天気を全てコントロール生成
        ControlCreateSub(DDLabel, WPicBox, KionLabel, CommentLabel)
        ' Creation must come before allocation, because ControlAllocateSub places each row below
        ' the comment label of the row above and so needs every control to exist already.
        ControlAllocateSub(DDLabel, WPicBox, KionLabel, CommentLabel)
        '--------------------------------------------------------------
        Select Case CInt(Int(GetSetting("TorbeRa.NP", "WeatherView", "DataHani", "0")))
            ' DataHani defaults to "0" when unset, and Int then CInt turn the stored text into a
            ' whole number. Values other than 0 or 1 leave the button's icon and tooltip
            ' unchanged; a TsDataHani click flips the value between 0 and 1.
            Case 0  '前年同月
                TsDataHani.Image = My.Resources.WeatherGraph2
                TsDataHani.ToolTipText = "当月と前年同月のデータを表示する"
            Case 1  '前月
                TsDataHani.Image = My.Resources.WeatherGraph1
                TsDataHani.ToolTipText = "当月と前月のデータを表示する"
        End Select
        '-------------------------------------------
        'グラフ用パネル設定
        '基本となる(0,0)や、セルの幅や高さ、何ピクセルで1を表すかの情報を取得する
        GraphLocationSizeSetSub()
        ' The axis labels are created on each graph panel and then positioned from the chart
        ' geometry, so GraphLocationSizeSetSub must run first.
        MemoriCreateSub(Panel3, Label20, Label21, Label22)
        MemoriCreateSub(Panel4, Label30, Label31, Label32)

        ' Positions only; the day-number texts are written later by DateDrawSub, once the months
        ' are known.
        MemoriDrawSub(Label20, Label21, Label22)
        MemoriDrawSub(Label30, Label31, Label32)


        ' The stored graph type checks its toolbar button and disables it, the same exclusive
        ' state that ToolStrip1_ItemClicked sets. GraphDrawSub reads these Checked flags at paint
        ' time.
        Select Case CInt(Int(GetSetting("TorbeRa.NP", "WeatherView", "GraphType", "0")))
            Case 0  '折れ線
                TsGraphLine.Checked = True
                TsGraphLine.Enabled = False
            Case 1  '赤
                TsGraphBarRed.Checked = True
                TsGraphBarRed.Enabled = False
            Case 2  '青
                TsGraphBarBlue.Checked = True
                TsGraphBarBlue.Enabled = False
        End Select

    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 :  フォームのResize処理
    ' 　 引　数 :  なし
    ' 戻 り 値 :  なし
    '-------------------------------------------------------------------------------
    Private Sub frmWeatherView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        '---------------------------------------------------------------------------------------
        'ベースパネルの幅設定
        If ClientSize.Width > Panel1.Right - Panel2.Left + 20 * perDPIX Then
            ' When the client is wider than the calendar span plus a margin, the base panel is
            ' centred using its current width and then widened to reach Panel1's right edge plus a
            ' margin; otherwise it is pinned to the left edge.
            BasePanel.Left = (ClientSize.Width - BasePanel.Width) \ 2
            BasePanel.Width = Panel1.Right + 10 * perDPIX
        Else
            BasePanel.Left = 0
            BasePanel.Width = ClientSize.Width - 10 * perDPIX
        End If
        'ベースパネルの高さ
        If ClientSize.Height > BasePanel.Height + ToolStrip1.Height Then
            ' The vertical space counted here excludes the toolbar height. The panel is centred
            ' when there is room and then takes the full height under ToolStrip1.
            BasePanel.Top = (ClientSize.Height - BasePanel.Height - ToolStrip1.Height) \ 2
            BasePanel.Height = ClientSize.Height - ToolStrip1.Height
        Else
            BasePanel.Top = 0
            BasePanel.Height = ClientSize.Height - ToolStrip1.Height
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 :  フォームのShown処理
    ' 　 引　数 :  なし
    ' 戻 り 値 :    
    '-------------------------------------------------------------------------------
    Private Sub frmWeatherView_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'データ描画
        Select Case CInt(Int(GetSetting("TorbeRa.NP", "WeatherView", "DataHani", "0")))
            ' The comparison month comes from DataHani: 0 steps back one month and 1 steps back
            ' one year, both counted from day 1 of YYYYMM.
            Case 0  '前月
                YYYYMM2 = CDate(YYYYMM & "/01").AddMonths(-1).ToString("yyyy/MM")
            Case 1  '前年同月
                YYYYMM2 = CDate(YYYYMM & "/01").AddYears(-1).ToString("yyyy/MM")
        End Select
        ' Fills both calendars and Data and Data2 before the panels become visible.
        EditAndDispSub()

        '---------------------------------------------------------------------------------------
        DateDrawSub(YYYYMM, Label21)
        ' Day numbers under each graph: YYYYMM labels Panel3's axis and YYYYMM2 labels Panel4's.
        ' This matches GraphDrawSub, which plots Data on Panel3 and Data2 on Panel4.
        DateDrawSub(YYYYMM2, Label31)
        ' The calendars are revealed only after EditAndDispSub has filled them.
        Panel1.Visible = True
        Panel2.Visible = True
        ' From here on, WPicBox_MouseMove highlights the box under the mouse.
        LoadSw = True
    End Sub

    '------------------------------------------------------------------------------
    '処理概要　：　フォームのPaintイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Public Sub fmWeatherView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        '---------------------------------------------------------------------------------------
        'グラデーション色取得
        Dim GradationClass As New Gradation
        ' Paints the form background through the library's gradation helper, using the base middle
        ' and light colours.
        GradationClass.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
    End Sub

    '------------------------------------------------------------------------------
    '処理概要　：　パネル１(前月)のPaintイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Public Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Draws the grid: a rule under each of the six week rows and rules down the left and right
        ' edges. Coordinates come from cells 0–41, which ControlAllocateSub places at the same
        ' positions as cells 42–83, so the lines fit this panel too.
        Using p As New Pen(BaseLightColor, 1)
            p.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            ' Indexes 0, 7, …, 35 are the first cells of the six rows; each rule lies 4 px under
            ' that row's comment label.
            For ii = 0 To 35 Step 7
                e.Graphics.DrawLine(p, Label1.Left - 3, CommentLabel(ii).Bottom + 4, Label7.Right + 2, CommentLabel(ii).Bottom + 4)
            Next
            ' Left edge, from the top of the first day label down to the bottom of the last row.
            e.Graphics.DrawLine(p, Label1.Left - 3, DDLabel(0).Top, Label1.Left - 3, CommentLabel(35).Bottom + 4)
            ' Right edge, from the top of column 6 in row 0 down to the last cell, index 41.
            e.Graphics.DrawLine(p, Label7.Right + 2, DDLabel(6).Top, Label7.Right + 2, CommentLabel(41).Bottom + 4)
        End Using
    End Sub
    '------------------------------------------------------------------------------
    '処理概要　：　パネル(当月)のPaintイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Public Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Same grid as Panel1_Paint, using the cells of the 42–83 half.
        Using p As New Pen(BaseLightColor, 1)
            p.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            For ii = 0 To 35 Step 7
                e.Graphics.DrawLine(p, Label15.Left - 3, CommentLabel(ii + 42).Bottom + 4, Label10.Right + 2, CommentLabel(ii + 42).Bottom + 4)
            Next
            ' Cells 42, 48, 77 and 83 are the corners of this half's grid.
            e.Graphics.DrawLine(p, Label15.Left - 3, DDLabel(42).Top, Label15.Left - 3, CommentLabel(77).Bottom + 4)
            e.Graphics.DrawLine(p, Label10.Right + 2, DDLabel(48).Top, Label10.Right + 2, CommentLabel(83).Bottom + 4)
        End Using
    End Sub
    '------------------------------------------------------------------------------
    '処理概要　：　グラフパネル(前月)のPaintイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Public Sub Panel3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The handler is detached while the grid and the data draw, then attached again.
        RemoveHandler Panel3.Paint, AddressOf Panel3_Paint
        ' The grid comes first, so the plotted points and bars are drawn on top of it.
        TateYokoBarDrawSub(e, Panel3)
        GraphDrawSub(e, Panel3)
        AddHandler Panel3.Paint, AddressOf Panel3_Paint
    End Sub

    '------------------------------------------------------------------------------
    '処理概要　：　グラフパネル(当月)のPaintイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Public Sub Panel4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Same sequence as Panel3_Paint, for the second graph panel.
        RemoveHandler Panel4.Paint, AddressOf Panel4_Paint
        TateYokoBarDrawSub(e, Panel4)
        GraphDrawSub(e, Panel4)
        AddHandler Panel4.Paint, AddressOf Panel4_Paint
    End Sub

    ''' <summary>
    ''' After the base panel scrolls, a positive delta (scrolling down) refreshes the boxes from 42
    ''' to the array's upper bound, which sit on Panel1; any other delta refreshes boxes 0–41 on
    ''' Panel2.
    ''' </summary>
    Private Sub BasePanel_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles BasePanel.Scroll
        'スクロール位置（下段をスクロールすると全ての PictureBox が見えていないのでリフレッシュする必要あり)

        Dim ichi As Integer = e.NewValue - e.OldValue
        If ichi > 0 Then
            '下へスクロール
            Dim iValue As Integer = WPicBox.GetUpperBound(0)
            For iYhyouji = 42 To iValue
                ' Skips slots that were never created.
                If WPicBox(iYhyouji) IsNot Nothing Then
                    WPicBox(iYhyouji).Refresh()
                End If
            Next
        Else
            For ii = 0 To 41
                If WPicBox(ii) IsNot Nothing Then
                    WPicBox(ii).Refresh()
                End If
            Next
        End If
    End Sub


    '-------------------------------------------------------------------------------
    ' 処理概要 :  フォームのClosing処理
    ' 　 引　数 :  なし
    ' 戻 り 値 :  なし
    '-------------------------------------------------------------------------------
    Private Sub frmWeatherView_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '--------------------------------------------------------------
        '環境設定書込
        WeatherView_RegistrySub("Save")

        '--------------------------------------------------------------
        If FmPopup IsNot Nothing Then
            ' A popup still open when this form closes is disposed with it.
            FmPopup.Dispose()
            FmPopup = Nothing
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 :  環境設定処理
    ' 　 引　数 :  なし　　戻 り 値 :  なし
    '-------------------------------------------------------------------------------
    Private Sub WeatherView_RegistrySub(ByRef Syori As String)
        ' Syori "Get" restores the saved settings and "Save" writes them; any other value does
        ' nothing. Each GetSetting default is the property's current value, so a missing key
        ' leaves that property unchanged.
        Select Case Syori
            Case "Get"
                '----------------------------
                '開いたときの状態(初期は「NORMAL」)
                Dim iState As Integer = CInt(GetSetting("TorbeRa.NP", _
                        "WeatherView", "wState", CStr(Me.WindowState)))
                ' 0 is FormWindowState.Normal. Position and size are restored only for a normal
                ' window; a maximised or minimised state keeps the current bounds.
                If iState = 0 Then
                    '----------------------------
                    '開いた時の位置 & サイズ
                    Me.Left = CInt(GetSetting("TorbeRa.NP", _
                            "WeatherView", "LeftPos", CStr(Me.Left)))
                    Me.Top = CInt(GetSetting("TorbeRa.NP", _
                            "WeatherView", "TopPos", CStr(Me.Top)))
                    Me.Width = CInt(GetSetting("TorbeRa.NP", _
                            "WeatherView", "Width", CStr(Me.Width)))
                    Me.Height = CInt(GetSetting("TorbeRa.NP", _
                            "WeatherView", "Height", CStr(Me.Height)))
                End If
                '----------------------------
                '開いた時の状態
                Me.WindowState = iState

            ' Called from FormClosing, so the state and bounds are those at the moment the form
            ' closes.
            Case "Save"
                '----------------------------
                '開いたときの状態(終了時にこれを記録)
                SaveSetting("TorbeRa.NP", "WeatherView", "wState", CStr(Me.WindowState))
                '----------------------------
                '開いた時の位置、サイズ(終了時にこれを記録)
                SaveSetting("TorbeRa.NP", "WeatherView", "LeftPos", CStr(Me.Left))
                ' Bounds are written whatever the window state is, but Get applies them only when
                ' the saved state is Normal.
                SaveSetting("TorbeRa.NP", "WeatherView", "TopPos", CStr(Me.Top))
                SaveSetting("TorbeRa.NP", "WeatherView", "Width", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "WeatherView", "Height", CStr(Me.Height))

            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The hand cursor shows while the mouse is over any toolbar item; MouseLeave restores the
    ''' default cursor.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsClose.MouseEnter, TsYYBack.MouseEnter, TsYYNext.MouseEnter, TsMMBack.MouseEnter, TsMMNext.MouseEnter, TsHome.MouseEnter, TsDataHani.MouseEnter, TsGraphLine.MouseEnter, TsGraphBarRed.MouseEnter, TsGraphBarBlue.MouseEnter, TsPrint.MouseEnter, TsExport.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsClose.MouseLeave, TsYYBack.MouseLeave, TsYYNext.MouseLeave, TsMMBack.MouseLeave, TsMMNext.MouseLeave, TsHome.MouseLeave, TsDataHani.MouseLeave, TsGraphLine.MouseLeave, TsGraphBarRed.MouseLeave, TsGraphBarBlue.MouseLeave, TsPrint.MouseLeave, TsExport.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name. Navigation items change YYYYMM and then call
    ''' AllDispSub, which derives YYYYMM2 again from the new month.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "TsClose"
                Me.Close()
            ' Each step starts from day 1 of the current month, so the result is always a valid
            ' "yyyy/MM".
            Case "TsMMBack"
                '前月へ
                YYYYMM = CDate(YYYYMM & "/01").AddMonths(-1).ToString("yyyy/MM")
                'データ描画
                AllDispSub()
            Case "TsMMNext"
                '翌月へ
                YYYYMM = CDate(YYYYMM & "/01").AddMonths(1).ToString("yyyy/MM")
                AllDispSub()
            Case "TsYYBack"
                '前年へ
                YYYYMM = CDate(YYYYMM & "/01").AddYears(-1).ToString("yyyy/MM")
                AllDispSub()
            Case "TsYYNext"
                '翌年へ
                YYYYMM = CDate(YYYYMM & "/01").AddYears(1).ToString("yyyy/MM")
                AllDispSub()
            ' Returns to the month containing today's date.
            Case "TsHome"
                '今月
                YYYYMM = Today.ToString("yyyy/MM")
                AllDispSub()
            ' Flips the stored DataHani between 0 and 1 before redrawing, because AllDispSub reads
            ' the setting again to compute YYYYMM2. The icon and tooltip change with it.
            Case "TsDataHani"
                Select Case CInt(Int(GetSetting("TorbeRa.NP", "WeatherView", "DataHani", "0")))
                    Case 0  '前年同月
                        SaveSetting("TorbeRa.NP", "WeatherView", "DataHani", "1")
                        TsDataHani.Image = My.Resources.WeatherGraph1
                        TsDataHani.ToolTipText = "当月と前月のデータを表示する"
                    Case 1  '前月
                        SaveSetting("TorbeRa.NP", "WeatherView", "DataHani", "0")
                        TsDataHani.Image = My.Resources.WeatherGraph2
                        TsDataHani.ToolTipText = "当月と前年同月のデータを表示する"
                End Select
                AllDispSub()
            ' Exactly one graph button is checked and disabled at a time, and the setting keeps
            ' the choice for the next Load. Only the graph panels are invalidated, because the
            ' calendar cells do not change.
            Case "TsGraphLine"
                SaveSetting("TorbeRa.NP", "WeatherView", "GraphType", "0")
                TsGraphLine.Checked = True
                TsGraphBarRed.Checked = False
                TsGraphBarBlue.Checked = False
                TsGraphLine.Enabled = False
                TsGraphBarRed.Enabled = True
                TsGraphBarBlue.Enabled = True
                Panel3.Invalidate()
                Panel4.Invalidate()
            ' Same pattern, showing only the highs (row 0) as red bars.
            Case "TsGraphBarRed"
                SaveSetting("TorbeRa.NP", "WeatherView", "GraphType", "1")
                TsGraphLine.Checked = False
                TsGraphBarRed.Checked = True
                TsGraphBarBlue.Checked = False
                TsGraphLine.Enabled = True
                TsGraphBarRed.Enabled = False
                TsGraphBarBlue.Enabled = True
                Panel3.Invalidate()
                Panel4.Invalidate()
            ' Same pattern, showing only the lows (row 1) as blue bars.
            Case "TsGraphBarBlue"
                SaveSetting("TorbeRa.NP", "WeatherView", "GraphType", "2")
                TsGraphLine.Checked = False
                TsGraphBarRed.Checked = False
                TsGraphBarBlue.Checked = True
                TsGraphLine.Enabled = True
                TsGraphBarRed.Enabled = True
                TsGraphBarBlue.Enabled = False
                Panel3.Invalidate()
                Panel4.Invalidate()
            ' TsPrint stays checked while the print dialog is open and is cleared after the dialog
            ' is disposed.
            Case "TsPrint"
                TsPrint.Checked = True

                'ハードコピー処理
                CaptureScreen(Me)
                '印刷チェック事前処理
                With New LandeTo.NX.frmSinglePrint
                    '前処理データ設定
                    .cmdImgTypePro = 1  'イメージファイルデータの 1:PictureBox 0:StrImageファイル
                    ' HardCopyImage is the capture CaptureScreen just took of this form, so the
                    ' capture has to come first.
                    .cmdImageDataPro = HardCopyImage
                    .cmdDatePro = CDate(Today.ToString("yyyy/MM/dd"))
                    .cmdCommentDataPro = ""

                    ' Modal; the print form is disposed as soon as it closes.
                    .ShowDialog()
                    .Dispose()
                End With
                TsPrint.Checked = False
            Case "TsExport"
                Dim ActionFm As New FrmWeatherExport

        End Select
    End Sub

    ''' <summary>
    ''' While a popup is open (WPicIdx is not -1), every key except Escape is ignored, so the month
    ''' cannot change under the popup. Right and Left move one month, Up and Down one year, and Home
    ''' returns to today's month; SuppressKeyPress stops the key from going on to a control.
    ''' </summary>
    Private Sub frmWeatherView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '------------------------------------------
        If WPicIdx <> -1 AndAlso e.KeyCode <> Keys.Escape Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Escape    '終了
                Me.Close()
            Case Keys.Right 'キーの矢印が右
                '翌月へ
                YYYYMM = CDate(YYYYMM & "/01").AddMonths(1).ToString("yyyy/MM")
                ' Suppressed so the arrow key does not also act on the focused control.
                e.SuppressKeyPress = True
                'データ描画
                AllDispSub()
            Case Keys.Left 'キーの矢印が左
                '前月へ
                YYYYMM = CDate(YYYYMM & "/01").AddMonths(-1).ToString("yyyy/MM")
                e.SuppressKeyPress = True
                'データ描画
                AllDispSub()
            Case Keys.Up 'キーの矢印が上
                '翌年へ
                YYYYMM = CDate(YYYYMM & "/01").AddYears(1).ToString("yyyy/MM")
                e.SuppressKeyPress = True
                'データ描画
                AllDispSub()
            Case Keys.Down 'キーの矢印が下
                '前年へ
                YYYYMM = CDate(YYYYMM & "/01").AddYears(-1).ToString("yyyy/MM")
                e.SuppressKeyPress = True
                'データ描画
                AllDispSub()
            Case Keys.Home 'HOME
                '今月
                YYYYMM = Today.ToString("yyyy/MM")
                e.SuppressKeyPress = True
                'データ描画
                AllDispSub()
        End Select
    End Sub
    ''' <summary>
    ''' Shared redraw after YYYYMM or the comparison mode changes. It recomputes YYYYMM2, refills
    ''' both calendars and the data arrays, relabels the graph day axes and invalidates both graph
    ''' panels so they repaint from the new Data and Data2.
    ''' </summary>
    Private Sub AllDispSub()

        '----------------------------------------------------------------------------
        Select Case CInt(Int(GetSetting("TorbeRa.NP", "WeatherView", "DataHani", "0")))
            Case 0  '前月
                YYYYMM2 = CDate(YYYYMM & "/01").AddMonths(-1).ToString("yyyy/MM")
            Case 1  '前年同月
                YYYYMM2 = CDate(YYYYMM & "/01").AddYears(-1).ToString("yyyy/MM")
        End Select
        EditAndDispSub()

        DateDrawSub(YYYYMM, Label21)
        DateDrawSub(YYYYMM2, Label31)
        ' Invalidate queues a repaint, which runs GraphDrawSub on the freshly filled arrays.
        Panel3.Invalidate()
        Panel4.Invalidate()
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 : お天気編集とクリアー
    '　 引　数 :  なし　
    '　戻り値 :  なし　
    '-------------------------------------------------------------------------------
    Private Sub EditAndDispSub()
        ' The paint handlers are detached while the cells and arrays are rebuilt, so a paint
        ' raised mid-rebuild draws no grid or graph from half-filled state; they are re-attached
        ' at the end.
        RemoveHandler Panel1.Paint, AddressOf Panel1_Paint
        RemoveHandler Panel2.Paint, AddressOf Panel2_Paint
        RemoveHandler Panel3.Paint, AddressOf Panel3_Paint
        RemoveHandler Panel4.Paint, AddressOf Panel4_Paint
        '--------------------------------------------------------------------
        'ポップアップ関連をクリアー
        ToolTip1.RemoveAll()
        '--------------------------------------------------------------------
        Ctr1 = -1
        ' Together with Ctr1 = -1, this resets the day mapping. 84 entries cover the largest
        ' possible case, and the array is trimmed after both EditSub calls.
        ReDim WPosArray(83)
        '--------------------------------------------------------------------
        '前月（前年同月）
        Select Case CInt(Int(GetSetting("TorbeRa.NP", "WeatherView", "DataHani", "0")))
            ' The caption follows the same DataHani value used to compute YYYYMM2.
            Case 0  '前月
                Label9.Text = YYYYMM2 & "（前月）"
            Case 1  '前年同月
                Label9.Text = YYYYMM2 & "（前年同月）"
        End Select
        ' Every slot is first marked 999, so days with no stored temperature, and slots past the
        ' end of the month, stay out of the graph.
        For ii = 0 To Data2.GetUpperBound(1)
            Data2(0, ii) = 999
            Data2(1, ii) = 999
        Next
        ' The comparison month is filled first, so its days take the lower running numbers in Ctr1
        ' and WPosArray.
        EditSub(1, YYYYMM2)
        '--------------------------------------------------------------------
        '当月
        Label8.Text = YYYYMM & "（当月）"
        ' Same reset for the displayed month's array.
        For ii = 0 To Data.GetUpperBound(1)
            Data(0, ii) = 999
            Data(1, ii) = 999
        Next
        ' After both calls, Ctr1 is the last running number. For example, a 30-day comparison
        ' month followed by a 31-day displayed month ends at 60, and WPosArray is then trimmed to
        ' 61 entries.
        EditSub(2, YYYYMM)
        '--------------------------------------------------------------------
        ReDim Preserve WPosArray(Ctr1)
        '--------------------------------------------------------------------
        AddHandler Panel1.Paint, AddressOf Panel1_Paint
        AddHandler Panel2.Paint, AddressOf Panel2_Paint
        AddHandler Panel3.Paint, AddressOf Panel3_Paint
        AddHandler Panel4.Paint, AddressOf Panel4_Paint
    End Sub
    ''' <summary>
    ''' Kubun 1 fills cells 0–41 and Data2 for month YYYYMM3; any other value fills cells 42–83 and
    ''' Data. Every cell of the half is reset first, then each valid day is filled.
    ''' </summary>
    Private Sub EditSub(ByVal Kubun As Integer, ByVal YYYYMM3 As String)
        '---------------------------------------------------------
        Dim DD3 As Integer
        For ii = 0 To 41
            ' The same loop index addresses either half by adding 42.
            Dim iControlIdx As Integer = IIf(Kubun = 1, ii, ii + 42)
            DDLabel(iControlIdx).Text = ""
            WPicBox(iControlIdx).Image = Nothing
            ' Cells that never receive a day keep this dash; filled days overwrite it with
            ' KionStr.
            KionLabel(iControlIdx).Text = "―"
            CommentLabel(iControlIdx).Text = ""

            WPicBox(iControlIdx).Cursor = Cursors.Default
            WPicBox(iControlIdx).Tag = ""
            ' Handlers are removed before they may be added again below, so repeated renders never
            ' stack duplicate subscriptions on the same box.
            RemoveHandler WPicBox(iControlIdx).MouseMove, AddressOf WPicBox_MouseMove
            RemoveHandler WPicBox(iControlIdx).MouseLeave, AddressOf WPicBox_MouseLeave
            RemoveHandler WPicBox(iControlIdx).MouseClick, AddressOf WPicBox_MouseClick
        Next

        DD3 = 0
        ' The first cell is the weekday of day 1 (DayOfWeek has Sunday = 0), so column 0 is
        ' Sunday. If day 1 is a Wednesday, days 1–31 go to cells 3–33; later cells try day 32
        ' onward, fail IsDate and stay blank.
        For ww As Integer = CInt(CDate(YYYYMM3 & "/1").DayOfWeek) To 41
            Dim iControlIdx As Integer = IIf(Kubun = 1, ww, ww + 42)
            '日にちの処理、空いたところの処理などを行う
            DD3 = DD3 + 1
            Dim W32 As String = YYYYMM3 & "/" & DD3

            ' IsDate rejects days past the month's end, so 28-, 29-, 30- and 31-day months all
            ' need no explicit length.
            If IsDate(W32) Then
                ' Each valid day gets the next running number, which is recorded against its cell
                ' index.
                Ctr1 += 1
                WPosArray(Ctr1) = iControlIdx
                '有効な日のみ
                WToolTip = ""
                ' The Name holds the running number, which the mouse handlers read back with CInt.
                WPicBox(iControlIdx).Name = (Ctr1).ToString("00")

                '------------------------------------------------------------
                DDLabel(iControlIdx).Text = CStr(DD3)
                '------------------------------------------------------------
                'Weatherマークの編集、出力
                Dim WeatherClass3 As New Weather(weatherFile, splWeatherImageFolder)
                ' Reads the weather entry for this day's date string; the mark image and its index
                ' come back through the properties passed on the next line.
                WeatherClass3.weatherDataRead(W32)
                ' Also starts WToolTip again, so text from the previous day does not carry over.
                WeatherMarkEditSub(WPicBox(iControlIdx), WeatherClass3.WeatherMarkPro, WeatherClass3.WeatherMarkIdxPro)
                '------------------------------------------------------------
                '気温編集
                Dim klass As New KionInfo(KionFile)
                ' Loads low, high and comment for the day; the same object supplies the graph
                ' values below.
                klass.KionDataRead(CDate(W32))
                ' Fills KionStr and appends the temperature line to the WToolTip just started by
                ' WeatherMarkEditSub.
                KionEditSub(klass.KionLStrLink, klass.KionHStrLink)
                KionLabel(iControlIdx).Text = KionStr
                '--------------------------------------------------------
                'コメント
                CommentLabel(iControlIdx).Text = klass.CommentLink
                ' The comment line is appended to the tooltip after the temperature line.
                WToolTip &= klass.CommentLink & vbCrLf
                '------------------------------------------------------------
                WToolTip &= "※クリックするとポップアップビューアが開きます"
                '天気マーク
                If WeatherClass3.WeatherMarkPro IsNot Nothing Then
                    '----------------------------
                    'ポップアップ表示
                    ToolTip1.SetToolTip(WPicBox(iControlIdx), WToolTip)
                    ' The tooltip, hand cursor, Tag and mouse handlers are set only for days whose
                    ' weather mark exists. Days without a mark still show their temperature and
                    ' comment but cannot open the popup.
                    ToolTip1.SetToolTip(KionLabel(iControlIdx), WToolTip)
                    ToolTip1.SetToolTip(CommentLabel(iControlIdx), WToolTip)
                    '------------------------------------------------------------
                    WPicBox(iControlIdx).Cursor = Cursors.Hand
                    ' The date stored here is the one the popup receives when this box is clicked.
                    WPicBox(iControlIdx).Tag = YYYYMM3 & "/" & CStr(DD3)
                    AddHandler WPicBox(iControlIdx).MouseMove, AddressOf WPicBox_MouseMove
                    AddHandler WPicBox(iControlIdx).MouseLeave, AddressOf WPicBox_MouseLeave
                    AddHandler WPicBox(iControlIdx).MouseClick, AddressOf WPicBox_MouseClick
                End If
                ' High and low are stored with CInt into column DD3 − 1; an empty string leaves
                ' the 999 marker in place.
                If Kubun = 1 Then
                    If klass.KionHStrLink <> "" Then Data2(0, DD3 - 1) = CInt(klass.KionHStrLink)
                    If klass.KionLStrLink <> "" Then Data2(1, DD3 - 1) = CInt(klass.KionLStrLink)
                Else
                    If klass.KionHStrLink <> "" Then Data(0, DD3 - 1) = CInt(klass.KionHStrLink)
                    If klass.KionLStrLink <> "" Then Data(1, DD3 - 1) = CInt(klass.KionLStrLink)
                End If
            End If
        Next
    End Sub


    '-------------------------------------------------------------------------------
    ' 処理概要 : お天気マークの処理
    '　 引　数 : WItem WPIcBOX名　WMarkIdx マーク位置
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub WeatherMarkEditSub(ByRef WPic As PictureBox, ByRef WMark As Image, ByRef WMarkIdx As Integer)
        ' Sets the image and starts WToolTip again. A mark index above 0 selects entry index − 1
        ' of splWeatherText; 0 or less leaves the first tooltip line empty.
        WPic.Image = WMark
        If WMarkIdx > 0 Then
            WToolTip = splWeatherText(WMarkIdx - 1) & vbCrLf
        Else
            WToolTip = vbCrLf
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 : 気温の処理
    '　 引　数 : KionL 最低気温　KionH 最高気温
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub KionEditSub(ByRef KionL As String, ByRef KionH As String)
        ' Builds "low℃/high℃" with "-" for a missing side; for example, low "3" and high "" give
        ' "3℃/-". When both are empty, KionStr stays empty and nothing is appended to WToolTip.
        KionStr = ""
        If KionL <> "" AndAlso KionH = "" Then
            KionStr = KionL & "℃" & "/" & "-"
            '-----------------------------------
            WToolTip &= "最低:" & KionL & "℃" & vbCrLf
        ElseIf KionL = "" AndAlso KionH <> "" Then
            KionStr = "-" & "/" & KionH & "℃"
            '-----------------------------------
            WToolTip &= "最高:" & KionH & "℃" & vbCrLf
        ElseIf KionL <> "" AndAlso KionH <> "" Then
            KionStr = KionL & "℃" & "/" & KionH & "℃"
            '-----------------------------------
            WToolTip &= "最低:" & KionL & "℃、" & "最高:" & KionH & "℃" & vbCrLf
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 : 日付、天気マーク、
    '　 引　数 :    
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub ControlCreateSub(ByRef DD() As Label, ByRef WPic() As PictureBox, ByRef Kion() As Label, ByRef Comment() As Label)
        ' Cells 0–41 are added to Panel2 and 42–83 to Panel1. Every control takes Label1's width
        ' so it lines up with the weekday heading columns.
        For ii = 0 To DD.GetUpperBound(0)
            Dim AProPnl As Panel = IIf(ii <= 41, Panel2, Panel1)
            '------------------------------------------------------------------------------
            DD(ii) = New Label
            DD(ii).BorderStyle = BorderStyle.None
            DD(ii).BackColor = Color.Transparent
            DD(ii).AutoSize = False
            ' Heights scale with perDPIY; the stacked heights are what ControlAllocateSub chains
            ' together.
            DD(ii).Size = New Size(Label1.Width, 16 * perDPIY)
            DD(ii).Font = New Font("メイリオ", 9)
            DD(ii).TextAlign = ContentAlignment.MiddleLeft
            DD(ii).ForeColor = Color.Black
            AProPnl.Controls.Add(DD(ii))
            '------------------------------------------------------------------------------
            WPic(ii) = New PictureBox
            WPic(ii).BorderStyle = BorderStyle.None
            WPic(ii).BackColor = Color.Transparent
            WPic(ii).AutoSize = False
            ' Zoom keeps the weather mark's aspect ratio inside the 32-px-high box.
            WPic(ii).Size = New Size(Label1.Width, 32 * perDPIY)
            WPic(ii).SizeMode = PictureBoxSizeMode.Zoom
            AProPnl.Controls.Add(WPic(ii))
            '------------------------------------------------------------------------------
            Kion(ii) = New Label
            Kion(ii).BorderStyle = BorderStyle.None
            Kion(ii).BackColor = Color.Transparent
            Kion(ii).AutoSize = False
            Kion(ii).Size = New Size(Label1.Width, 16 * perDPIY)
            Kion(ii).Font = New Font("メイリオ", 9)
            Kion(ii).TextAlign = ContentAlignment.MiddleCenter
            Kion(ii).ForeColor = Color.Black
            AProPnl.Controls.Add(Kion(ii))
            '------------------------------------------------------------------------------
            Comment(ii) = New Label
            Comment(ii).BorderStyle = BorderStyle.None
            Comment(ii).BackColor = Color.Transparent
            Comment(ii).AutoSize = False
            Comment(ii).Size = New Size(Label1.Width, 16 * perDPIY)
            Comment(ii).Font = New Font("メイリオ", 8)
            Comment(ii).TextAlign = ContentAlignment.MiddleCenter
            ' A long comment is cut with an ellipsis within the one-line label; the full text
            ' stays in the tooltip.
            Comment(ii).AutoEllipsis = True
            Comment(ii).ForeColor = Color.Black
            AProPnl.Controls.Add(Comment(ii))
        Next
    End Sub
    ''' <summary>
    ''' Lays out each half as 6 rows by 7 columns. jj is the index within the half, row = jj \ 7,
    ''' column = jj − row × 7, and the column's x comes from the Left of Label1–Label7.
    ''' </summary>
    Private Sub ControlAllocateSub(ByRef DD() As Label, ByRef WPic() As PictureBox, ByRef Kion() As Label, ByRef Comment() As Label)
        ' Top of the first row, in unscaled pixels.
        Dim iTouStock As Integer = 22
        Dim iAdd As Integer
        '「日付」「お天気マーク」「気温」「コメント」を順次作成
        For ii = 0 To DD.GetUpperBound(0)
            Dim jj As Integer = IIf(ii <= 41, ii, ii - 42)
            ' For example, ii = 58 gives jj = 16, row 2 and column 2, so the cell takes
            ' Label3.Left and sits 8 px under Comment(51).
            iAdd = CInt(Int(jj / 7))
            Dim w32 As Integer = CInt(jj - (iAdd * 7))
            Dim wWYO As Integer = 0
            Select Case CInt(w32)
                Case 0
                    wWYO = CInt(Label1.Left)
                Case 1
                    wWYO = CInt(Label2.Left)
                Case 2
                    wWYO = CInt(Label3.Left)
                Case 3
                    wWYO = CInt(Label4.Left)
                Case 4
                    wWYO = CInt(Label5.Left)
                Case 5
                    wWYO = CInt(Label6.Left)
                Case 6
                    wWYO = CInt(Label7.Left)
            End Select
            '-------------------------------------------
            If iAdd = 0 Then
                ' The day number is inset 4 px from the column edge.
                DD(ii).Location = New Point(wWYO + 4, iTouStock)
            Else
                ' Comment(ii − 7) is the same column one row up. It was placed earlier in this
                ' loop, so processing in index order is required.
                DD(ii).Location = New Point(wWYO + 4, Comment(ii - 7).Bottom + 8)
            End If
            '-------------------------------------------
            WPic(ii).Location = New Point(wWYO, DD(ii).Bottom + 1)
            Kion(ii).Location = New Point(wWYO, WPic(ii).Bottom + 1)
            Comment(ii).Location = New Point(wWYO, Kion(ii).Bottom)
        Next
    End Sub
    '-------------------------------------------------------------------------------
    ' 処理概要 :　グラフの位置とサイズ設定
    '　 引　数 : なし
    '　戻り値 : なし
    '-------------------------------------------------------------------------------
    Private Sub GraphLocationSizeSetSub()
        ' At scale 1: left 44, top 14, columns 15 wide, 3 px per °C, so a 10 °C row is 30 px. 31
        ' columns give 465 px and 6 rows give 180 px, spanning 40 °C down to −20 °C.
        ChartLeft = 44 * perDPIX
        ChartTop = 14 * perDPIY
        ColWidth = 15 * perDPIX  '横幅15
        PixelSu = 3
        ' RowHeight covers 10 °C, so the axis labels step by 10.
        RowHeight = PixelSu * 10 * perDPIY  '1℃あたり10とする
        '----------------------------------------
        ChartWidth = ColWidth * 31      '465
        ChartHeight = RowHeight * 6     '180
        '----------------------------------------
        MaxValue = 40
        MinValue = -20
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 : メモリのラベルを作成する
    '　 引　数 : Pnl 作成するパネル
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub MemoriCreateSub(ByRef Pnl As Panel, _
                            ByRef Label40() As Label, _
                            ByRef Label41() As Label, _
                            ByRef Label42() As Label)
        '---------------------------------------------------------
        For ii = 0 To Label41.GetUpperBound(0)
            ' Day-number labels, 20×12 each, bottom-centred under their column.
            Label41(ii) = New Label
            Pnl.Controls.Add(Label41(ii))
            Label41(ii).AutoSize = False
            Label41(ii).BorderStyle = BorderStyle.None
            Label41(ii).BackColor = Color.Transparent
            Label41(ii).ForeColor = Color.DimGray
            Label41(ii).Size = New Size(20 * perDPIX, 12 * perDPIY)
            Label41(ii).TextAlign = ContentAlignment.BottomCenter
        Next
        ' Left-axis labels, right-aligned so the numbers end next to the chart.
        For ii = 0 To Label40.GetUpperBound(0)
            Label40(ii) = New Label
            Pnl.Controls.Add(Label40(ii))
            Label40(ii).AutoSize = False
            Label40(ii).BorderStyle = BorderStyle.None
            Label40(ii).BackColor = Color.Transparent
            Label40(ii).ForeColor = Color.DimGray
            Label40(ii).Size = New Size(32 * perDPIX, 12 * perDPIY)
            Label40(ii).TextAlign = ContentAlignment.MiddleRight
        Next
        ' Right-axis labels, left-aligned so the numbers start next to the chart.
        For ii = 0 To Label42.GetUpperBound(0)
            Label42(ii) = New Label
            Pnl.Controls.Add(Label42(ii))
            Label42(ii).AutoSize = False
            Label42(ii).BorderStyle = BorderStyle.None
            Label42(ii).BackColor = Color.Transparent
            Label42(ii).ForeColor = Color.DimGray
            Label42(ii).Size = New Size(32 * perDPIX, 12 * perDPIY)
            Label42(ii).TextAlign = ContentAlignment.MiddleLeft
        Next
    End Sub

    '-------------------------------------------------------------------------------
    ' 処理概要 : メモリのラベルを描写する
    '　 引　数 : 
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub MemoriDrawSub(ByRef Label40() As Label, _
                            ByRef Label41() As Label, _
                            ByRef Label42() As Label)
        ' Left label ii sits on grid line ii and reads MaxValue − 10·ii, giving 40℃, 30, … −20,
        ' with ℃ only on the top label. The right labels copy text and top and sit 8 px right of
        ' the chart; the day labels go one per column under the bottom left label.
        Dim W_Left As Integer, W_Top As Integer, _
            MemoriNo As Integer
        '---------------------------------------------------------
        For ii = 0 To Label40.GetUpperBound(0)
            ' The right-aligned label ends 4 px, scaled, left of the chart edge.
            W_Left = ChartLeft - Label40(ii).Width - 4 * perDPIX
            ' The −4 lifts the 12-px label so it straddles its grid line.
            W_Top = ChartTop - 4 + (ii * RowHeight)
            Label40(ii).Text = (MaxValue - (ii * 10)).ToString & IIf(ii = 0, "℃", "")

            Label40(ii).Location = New Point(W_Left, W_Top)
            Label40(ii).Visible = True
        Next
        '-------------------------------
        MemoriNo = Label42.GetUpperBound(0)
        For ii = 0 To MemoriNo
            Label42(ii).Text = Label40(ii).Text
            Label42(ii).Location = New Point(ChartLeft + ChartWidth + 8, Label40(ii).Top)
            Label42(ii).Visible = Label40(ii).Visible
        Next
        '-------------------------------
        For ii = 0 To Label41.GetUpperBound(0)
            ' Each day label starts at its column's left edge.
            Label41(ii).Location = New Point(ChartLeft + (ii * ColWidth), Label40(6).Bottom)
        Next
    End Sub
    '-------------------------------------------------------------------------------
    ' 処理概要 : 日付を描写する
    '　 引　数 :    
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub DateDrawSub(ByRef YYYYMM4 As String, ByRef Label41() As Label)
        '------------------------------
        For ii = 0 To Label41.GetUpperBound(0)
            ' Label ii shows ii + 1 only if that day exists in the month; for a 30-day month,
            ' label 30 (day 31) is hidden.
            If IsDate(YYYYMM4 & "/" & CStr(ii + 1)) Then
                Label41(ii).Text = (ii + 1).ToString
                Label41(ii).Visible = True
            Else
                Label41(ii).Visible = False
            End If
        Next
    End Sub
    '-------------------------------------------------------------------------------
    ' 処理概要 : グラフの横棒、縦棒を描画する
    '　 引　数 : Pnl 作成するパネル
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub TateYokoBarDrawSub(ByRef e As PaintEventArgs, ByRef Pnl As Panel)
        '-------------------------------
        Using p As New Pen(Color.DarkGray, 1)
            ' Shades the below-zero band. Row 4 is the 0 °C line (40 − 4×10), and the band runs
            ' two rows down to the −20 °C bottom.
            Dim W_Top As Integer = ChartTop + (4 * RowHeight)
            e.Graphics.FillRectangle(Brushes.LightGray, ChartLeft, W_Top, ChartWidth, ChartTop + ChartHeight - W_Top)
            '-------------------------------
            For ii = 0 To 31
                e.Graphics.DrawLine(p, New Point(ChartLeft + (ii * ColWidth), ChartTop), _
                                       New Point(ChartLeft + (ii * ColWidth), ChartTop + ChartHeight))
            Next
            '-------------------------------
            For ii = 0 To 6
                Dim W_Y As Integer = ChartTop + (ii * RowHeight)
                e.Graphics.DrawLine(p, New Point(ChartLeft, W_Y), New Point(ChartLeft + ChartWidth, W_Y))
            Next
        End Using

    End Sub
    '-------------------------------------------------------------------------------
    ' 処理概要 : グラフの描写を行う
    '　 引　数 : Pnl 作成するパネル
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub GraphDrawSub(ByRef e As PaintEventArgs, ByRef Pnl As Panel)
        ' Line mode draws both series, with highs (row 0) in red and lows (row 1) in blue; the red
        ' bar mode shows only highs and the blue bar mode only lows. Panel3 plots Data, the
        ' displayed month, and the other panel plots Data2.
        If TsGraphLine.Checked = True Then
            If Pnl Is Panel3 Then
                GraphDrawCommonSub(e, 0, Color.Red, Data)
                GraphDrawCommonSub(e, 1, Color.Blue, Data)
            Else
                GraphDrawCommonSub(e, 0, Color.Red, Data2)
                GraphDrawCommonSub(e, 1, Color.Blue, Data2)
            End If
        ElseIf TsGraphBarRed.Checked = True Then
            If Pnl Is Panel3 Then
                GraphDrawCommonSub(e, 0, Color.Red, Data)
            Else
                GraphDrawCommonSub(e, 0, Color.Red, Data2)
            End If
        ElseIf TsGraphBarBlue.Checked = True Then
            If Pnl Is Panel3 Then
                GraphDrawCommonSub(e, 1, Color.Blue, Data)
            Else
                GraphDrawCommonSub(e, 1, Color.Blue, Data2)
            End If
        End If
    End Sub
    '-------------------------------------------------------------------------------
    ' 処理概要 : グラフの線、点、バーを描画する
    '　 引　数 : ii 1:最低気温　0:最高気温
    '　引　数 : GColor 色
    '　戻り値 :  　　　　　 
    '-------------------------------------------------------------------------------
    Private Sub GraphDrawCommonSub(ByRef e As PaintEventArgs, ByVal ii As Integer, ByVal GColor As Color, ByRef Data4(,) As Integer)
        ' ii selects row 0 (high) or row 1 (low) of Data4. X is the centre of column ii2,
        ' ChartLeft + CInt(ColWidth/2) + ii2·ColWidth, and Y is ChartTop + (MaxValue −
        ' value)·PixelSu·perDPIY. At scale 1, day 1 at 25 °C gives X = 44 + 8 = 52 and Y = 14 +
        ' 15×3 = 59.
        Dim kanou(30) As Point
        Dim Kai As Integer
        If TsGraphLine.Checked = True Then
            Using GBrush As New Pen(GColor, 1)
                '点の処理
                For ii2 = 0 To Data4.GetUpperBound(1)
                    ' A dot is drawn only for days holding a value that is not below MinValue.
                    If Data4(ii, ii2) <> 999 Then
                        If Data4(ii, ii2) >= MinValue Then
                            Dim WX As Integer = ChartLeft + CInt(ColWidth / 2) + (ii2 * ColWidth)
                            Dim WY As Integer = ChartTop + ((MaxValue - Data4(ii, ii2)) * PixelSu * perDPIY)
                            e.Graphics.DrawEllipse(GBrush, WX - 2, WY - 2, 3, 3)
                        End If
                    End If
                Next

                '線は2つ以上有る必要あり
                Kai = 0
                ' The line takes every non-999 value in day order, joining across missing days;
                ' unlike the dots, it has no MinValue check.
                For ii2 = 0 To Data.GetUpperBound(1)
                    If Data4(ii, ii2) <> 999 Then
                        Dim WX As Integer = ChartLeft + CInt(ColWidth / 2) + (ii2 * ColWidth)
                        Dim WY As Integer = ChartTop + (((MaxValue - Data4(ii, ii2))) * PixelSu * perDPIY)
                        kanou(Kai) = New Point(WX, WY - 1)
                        Kai += 1
                    End If
                Next
                ' DrawLines needs at least two points. The unused tail of kanou is trimmed first,
                ' so default points are not drawn.
                If Kai >= 2 Then
                    ReDim Preserve kanou(Kai - 1)
                    e.Graphics.DrawLines(GBrush, kanou)
                End If
            End Using
        Else
            ' Alpha 200 makes the bars slightly translucent over the grid.
            Using GBrush As New SolidBrush(Color.FromArgb(200, GColor))
                For ii2 = 0 To Data4.GetUpperBound(1)
                    If Data4(ii, ii2) <> 999 Then
                        If Data4(ii, ii2) >= MinValue Then
                            Dim WX As Integer = ChartLeft + CInt(ColWidth / 2) + (ii2 * ColWidth)
                            Dim WY As Integer = ChartTop + ((MaxValue - Data4(ii, ii2)) * PixelSu * perDPIY)
                            ' Bars grow from the 0 °C line, ChartTop + MaxValue·PixelSu·perDPIY,
                            ' which is 134 at scale 1. A value of 10 gives Y = 104 and height 30,
                            ' ending at the zero line; −5 starts at 134 and runs down to Y = 149,
                            ' height 15; zero draws a 1-px mark.
                            If Data4(ii, ii2) > 0 Then
                                e.Graphics.FillRectangle(GBrush, _
                                                            WX - 3, WY, _
                                                            6, (Data4(ii, ii2) * PixelSu * perDPIY))
                            ElseIf Data4(ii, ii2) < 0 Then
                                e.Graphics.FillRectangle(GBrush, _
                                                            WX - 3, ChartTop + (MaxValue * PixelSu * perDPIY), _
                                                            6, WY - ChartTop - (MaxValue * PixelSu * perDPIY))
                            Else
                                e.Graphics.FillRectangle(GBrush, _
                                                            WX - 3, ChartTop + (MaxValue * PixelSu * perDPIY), _
                                                            6, 1)
                            End If
                        End If
                    End If
                Next
            End Using
        End If
    End Sub

    '------------------------------------------------------------------------------
    '処理概要　：　お天気のラベルのMousemoveイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Private Sub WPicBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Hover highlighting waits until Shown has set LoadSw.
        If LoadSw = False Then Return
        Dim objPictureBox As PictureBox = DirectCast(sender, PictureBox)
        objPictureBox.BackColor = Color.Honeydew

    End Sub
    '------------------------------------------------------------------------------
    '処理概要　：　お天気のラベルのMouseleaveイベント
    '   引数　：　ByVal sender As System.Object,ByVal e As System.EventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Private Sub WPicBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Name is read back as the running day number; the box keeps its highlight only if it
        ' is the day whose popup is open.
        Dim Hikaku As Integer = CInt(DirectCast(sender, PictureBox).Name)
        If WPicIdx = -1 OrElse WPicIdx <> Hikaku Then
            DirectCast(sender, PictureBox).BackColor = Color.Transparent
        End If

    End Sub
    '------------------------------------------------------------------------------
    '処理概要　：　お天気のラベルのバックグランドをクリックするといイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Private Sub WPicBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A click other than a right click does one of three things: opens the popup when none is
        ' open, closes it when the same day is clicked again, or moves the popup and the highlight
        ' to the clicked day.
        If e.Button <> MouseButtons.Right Then
            Dim objPictureBox As PictureBox = DirectCast(sender, PictureBox)
            Dim w_Tag As String = CStr(objPictureBox.Tag)
            ' The running number from the Name is what WPicIdx stores.
            Dim WPicIdx2 As Integer = CInt(DirectCast(sender, PictureBox).Name)
            '----------------------------
            Dim WData As Integer
            ' No popup yet: open one for this day.
            If WPicIdx = -1 Then
                WPicIdx = WPicIdx2
                '----------------------------
                FmPopup = New FrmPopup
                FmPopup.argKubun = 6
                FmPopup.argWeatherView = Me
                ' Tag goes through CDate and back to a string before it is handed to the popup.
                FmPopup.argDate = CStr(CDate(objPictureBox.Tag))
                FmPopup.argPage = 0
                ' This handler cleans up when the popup closes itself rather than through a second
                ' click here.
                AddHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed

                ' Modeless and owned by this form, so the calendar stays clickable while the popup
                ' is open.
                FmPopup.Show(Me)

                ' The toolbar is disabled while the popup is open; with the KeyDown filter, this
                ' keeps the month fixed.
                ToolStrip1.Enabled = False

            ElseIf WPicIdx = WPicIdx2 Then
                ' Detached first, so FmPopup_FormClosed does not also run for this close.
                RemoveHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed
                FmPopup.Dispose()
                FmPopup = Nothing
                WPicIdx = -1
                ToolStrip1.Enabled = True
            Else
                ' WPosArray turns the old and new running numbers into cell indexes, so the
                ' highlight moves from the old box to the new one.
                WData = WPosArray(WPicIdx)
                WPicBox(WData).BackColor = Color.Transparent
                WPicIdx = WPicIdx2
                WData = WPosArray(WPicIdx)
                WPicBox(WData).BackColor = Color.Honeydew

                '指定年月日のデータ再表示(コメントのボタン(fmPopup))
                FmPopup.argDate = w_Tag
                ' The same popup instance shows the newly chosen date instead of a new popup being
                ' opened.
                FmPopup.ReShow()

                'Form の一番手前に持ってくる
                FmPopup.BringToFront()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs when the popup closes itself; it clears the highlight and restores the no-popup state.
    ''' </summary>
    Private Sub FmPopup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If FmPopup Is Nothing Then Exit Sub     'ポップアップ側（argTableView 等を受けた FrmPopup の FormClosing）で後始末済み
        ' WPicIdx still holds the open day here, so its cell can be found before the value is
        ' reset.
        Dim WData As Integer = WPosArray(WPicIdx)
        WPicBox(WData).BackColor = Color.Transparent
        '----------------------------------------
        FmPopup.Dispose()
        FmPopup = Nothing
        '----------------------------------------
        WPicIdx = -1
        ' Re-enabled together with WPicIdx = -1, so navigation resumes.
        ToolStrip1.Enabled = True
    End Sub

    '------------------------------------------------------------------------------
    '処理概要　：　ボタンのMouseEnterイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.EventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Private Sub ToolStrip1_MouseEnter_ToolTip(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsClose.MouseEnter, TsYYNext.MouseEnter, TsMMNext.MouseEnter, TsHome.MouseEnter, TsYYBack.MouseEnter, TsMMBack.MouseEnter, TsDataHani.MouseEnter, TsGraphLine.MouseEnter, TsGraphBarRed.MouseEnter, TsGraphBarBlue.MouseEnter, TsPrint.MouseEnter, TsExport.MouseEnter
        ' A balloon tooltip that stays up for 5 seconds.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True

        ' Late-bound access to the hovered item's Name. A single tooltip attached to ToolStrip1
        ' gets its text swapped according to which item the mouse entered.
        Select Case sender.name
            Case ("TsClose")
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case ("TsYYNext")
                ToolTip1.SetToolTip(ToolStrip1, "翌年へ進む")
                '---------------------------------------------
            Case ("TsMMNext")
                ToolTip1.SetToolTip(ToolStrip1, "翌月へ進む")
                '---------------------------------------------
            Case ("TsHome")
                ToolTip1.SetToolTip(ToolStrip1, "当月に戻る")
                '---------------------------------------------
            Case ("TsMMBack")
                ToolTip1.SetToolTip(ToolStrip1, "前月に戻る")
                '---------------------------------------------
            Case ("TsYYBack")
                ToolTip1.SetToolTip(ToolStrip1, "前年に戻る")
                '---------------------------------------------
            Case ("TsDataHani")
                ToolTip1.SetToolTip(ToolStrip1, "当月と前年同月分、又は当月と前月分を並べて表示する")
                '---------------------------------------------
            Case ("TsGraphLine")
                ToolTip1.SetToolTip(ToolStrip1, "最低･最高気温を折れ線グラフで表示する")
                '---------------------------------------------
            Case ("TsGraphBarRed")
                ToolTip1.SetToolTip(ToolStrip1, "最高気温を棒グラフで表示する")
                '---------------------------------------------
            Case ("TsGraphBarBlue")
                ToolTip1.SetToolTip(ToolStrip1, "最低気温を棒グラフで表示する")
                '---------------------------------------------
            Case ("TsPrint")
                ToolTip1.SetToolTip(ToolStrip1, "このウィンドウを印刷する")
            Case ("TsExport")
                ToolTip1.SetToolTip(ToolStrip1, "気温データをエクスポートする")
        End Select

    End Sub

    '------------------------------------------------------------------------------
    '処理概要　：　ボタンのMouseMoveイベント
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs
    '　戻り値　：　なし
    '------------------------------------------------------------------------------
    Private Sub ToolStrip1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Each mouse move over the strip blanks the text set by ToolStrip1_MouseEnter_ToolTip.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub


    '-------------------------------------------------------------------
    '　処理概要　：　ツールチップのポップアップイベント処理
    '   引数　：　ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs
    '　戻り値　：　なし
    '-------------------------------------------------------------------
    Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        '----------------------------
        e.ToolTipSize = New System.Drawing.Size(500, 50)
    End Sub


End Class
