' Shows one month as a grid, with one row per day and one column per visible page, and lets the
' user step between months and open a popup viewer for a clicked cell. The constructor stores the
' requested month and shows the form modally. Load restores the saved window bounds and column
' widths and sets up the columns; Shown fills the grid through EditAndDispSub and only then sets
' LoadSw, so the month combo starts reacting to changes. Toolbar buttons, keys and the combo all
' lead into nextback_Sub or EditAndDispSub, which rebuild the month. ColIdx and RowIdx hold the
' cell whose popup is open, with -1 meaning none, and navigation is ignored while they are set.
Imports TALNOREL_ClassLibrary
Imports TorbeRaPopup.NX
Imports BelraRa.NX
Imports CyriBex.NX
Imports System.ComponentModel
Public Class frmBatchView
    '-------------------------------------------------------------------------------
    '　クラス変数の宣言
    '-------------------------------------------------------------------------------
    Dim LoadSw As Boolean                                               'False=ロード中

    ''' <summary>
    ''' Month passed to the constructor; the Today button and the Home key return here, not to the
    ''' system date. It must be in yyyy/MM form, because later code appends "/01" for CDate and
    ''' reads Substring(5, 2) as the month.
    ''' </summary>
    Dim cmdYYMM As String
    ''' <summary>
    ''' Month currently displayed. nextback_Sub writes it with ToString("yyyy/MM"), and the combo
    ''' items use the same layout, so the substring offsets in EditAndDispSub stay valid.
    ''' </summary>
    Dim curYYMM As String                                               '表示されている年月
    ''' <summary>
    ''' Eight saved widths, indexes 0 to 7, for grid columns 1 to 8; column 0 holds the day labels
    ''' and is not stored. They are filled by BatchView_RegistrySub("Get") and applied in Load.
    ''' </summary>
    Dim intColWidth(7) As Integer                                       '各列の幅


    ''' <summary>
    ''' Number of days in the displayed month, set from the row count at the end of each
    ''' EditAndDispSub rebuild.
    ''' </summary>
    Public LastDay As Integer

    ''' <summary>
    ''' RowIdx and ColIdx are both -1 when no popup is open; otherwise they hold the grid cell whose
    ''' popup is showing.
    ''' </summary>
    Public RowIdx As Integer
    Public ColIdx As Integer
    Public BtDateIdx As Integer

    ''' <summary>
    ''' The single popup window. It is created on the first cell click, reused for later cells, and
    ''' disposed on a second click of the same cell, when it closes, or when this form closes.
    ''' </summary>
    Public FmPopup As FrmPopup
    ''' <summary>
    ''' Both fonts are created once and shared by every day-label cell, so a rebuild does not
    ''' allocate a font per row.
    ''' </summary>
    Private ReadOnly DayFontBold As New System.Drawing.Font("メイリオ", 9.0F, FontStyle.Bold)
    Private ReadOnly DayFontRegular As New System.Drawing.Font("メイリオ", 9.0F, FontStyle.Regular)

    '-------------------------------------------------------------------------------
    '　Name： frmBatchView　
    '　Function:オーバーロード
    '-------------------------------------------------------------------------------
    Public Sub New(argYYMM As String)
        InitializeComponent()
        '---------------------------------
        '起動area
        '---------------------------------
        '開くべき年月を取得
        '-------------

        cmdYYMM = argYYMM
        'Registry
        '-------------
        CommonInitializeSub(Me)

        ' ShowDialog is modal, so New returns only after the window has been closed; Load, Shown
        ' and Closing all run during construction.
        Me.ShowDialog()
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：frmWeekView_Load
    '　Function:ウィンドウのロード
    '-------------------------------------------------------------------------------
    Private Sub frmBatchview_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' While LoadSw is False, combo changes made by Load and by the first rebuild are ignored
        ' by tsYYYYMM_SelectedIndexChanged. Shown sets it to True.
        LoadSw = False
        Label1.Text = ""
        ' Index 0 makes each rebuild scroll to the first day; any other index scrolls to the last
        ' day.
        tsPosSet.SelectedIndex = 0
        TsLabel3.Text = ""
        RowIdx = -1
        ColIdx = -1

        Dim cmd As String

        '---------------------------------
        '履歴clear
        '---------------------------------

        cmd = "Get" : BatchView_RegistrySub(cmd)

        ' Label3 is the wait overlay shown during EditAndDispSub. It is reparented to the form so
        ' it can sit above the grid, and stays hidden until needed.
        Label3.BackColor = BaseMiddleColor2
        Label3.Parent = Me
        Label3.Visible = False

        '前回表示していた月を表示
        '-------------------------------
        curYYMM = cmdYYMM
        Me.BackColor = BaseMiddleColor2
        ToolStrip2.BackColor = BaseLightColor
        ' Centring runs after the "Get" call above has restored the saved width, so it uses the
        ' restored size. It runs only once and does not follow later resizes.
        ToolStrip2.Left = (Me.Width - ToolStrip2.Width) \ 2

        '---------------------------
        '保存された列幅を設定
        '---------------------------
        If intColWidth(0) > 0 Then
            For Idx As Integer = 0 To 7
                DataGridViewEx1.Columns(Idx + 1).Width = intColWidth(Idx)
            Next
        End If

        '表示ページ数以降の列の表示を取り消す
        '-------------------------------------

        '2-8表示
        If tab2PageSu < 8 Then DataGridViewEx1.Columns(8).Visible = False
        ' tab2PageSu is the number of page columns to keep. With 3, columns 4 to 8 are hidden and
        ' columns 1 to 3 stay; column 1 is never hidden here.
        If tab2PageSu < 7 Then DataGridViewEx1.Columns(7).Visible = False
        If tab2PageSu < 6 Then DataGridViewEx1.Columns(6).Visible = False
        If tab2PageSu < 5 Then DataGridViewEx1.Columns(5).Visible = False
        If tab2PageSu < 4 Then DataGridViewEx1.Columns(4).Visible = False
        If tab2PageSu < 3 Then DataGridViewEx1.Columns(3).Visible = False
        If tab2PageSu < 2 Then DataGridViewEx1.Columns(2).Visible = False

        ' Page columns start at index 1, so index tab2PageSu is the last visible one. It fills the
        ' remaining width.
        DataGridViewEx1.Columns(tab2PageSu).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        '----------------------------------------------------------
        '見出し名、ソート不許可、ヘッダーの「＞」を非表示に設定
        '----------------------------------------------------------
        DataGridViewEx1.ShowCellToolTips = False
        For Idx As Integer = 0 To DataGridViewEx1.ColumnCount - 1
            ' Sorting is disabled on every column, so rows always stay in day order and row index
            ' + 1 is always the day of the month.
            DataGridViewEx1.Columns(Idx).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridViewEx1.Columns(1).HeaderText = "トピックス／本文"
        ' Columns 2 onward take their headers from tabName through pageOrder, offset by 2. For
        ' example, Idx 1 labels column 2 with tabName(CInt(pageOrder(1)) - 2), so each pageOrder
        ' entry used must be at least 2.
        For Idx As Integer = 1 To tab2PageSu - 1
            DataGridViewEx1.Columns(Idx + 1).HeaderText = tabName(CInt(pageOrder(Idx)) - 2)
        Next
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：Toolstrip1_Paint                 
    '　Function: ツールバーのペイント
    '-------------------------------------------------------------------------------
    Public Sub ToolStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip1.Paint
        Dim gg As New Gradation
        ' On every Paint event, the Gradation helper draws the ToolStrip1 background from the
        ' shared base colours.
        gg.ControlGradation(Me.ToolStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：frmBatchView_Shown
    '　Function:ウィンドウシェイプ
    '-------------------------------------------------------------------------------
    Private Sub frmBatchView_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The grid is filled in Shown rather than Load, so the window is already visible and the
        ' wait label can paint. LoadSw is set only after this, because EditAndDispSub itself
        ' changes the combo.
        EditAndDispSub()
        LoadSw = True
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：frmBatchView_Closing    
    '　Function:ウィンドウクロージング   
    '-------------------------------------------------------------------------------
    Private Sub frmBatchView_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        'ウィンドウの位置等を記録
        '-------------------
        Dim cmd As String
        ' Closing runs for Escape, the exit button and the window's close box alike, so the layout
        ' is saved on every path.
        cmd = "Save" : BatchView_RegistrySub(cmd)


        ' The popup was shown with this form as its owner and holds a reference back to it through
        ' argBatchView, so it is disposed and cleared here.
        If FmPopup IsNot Nothing Then
            FmPopup.Dispose()
            FmPopup = Nothing
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '　Name：tsExit_MouseEnter          
    '　Function:マウスイベント              
    '-------------------------------------------------------------------------------
    Private Sub tsExit_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, TsNextY5.MouseEnter, TsNextY.MouseEnter, TsNextM.MouseEnter, TsBackM.MouseEnter, TsBackY.MouseEnter, TsBackY5.MouseEnter
        ' One handler serves the exit button and all six step buttons, showing a hand cursor while
        ' the pointer is over them.
        Me.Cursor = Cursors.Hand
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：tsExit_MouseLeave          
    '　Function:マウスイベント           
    '-------------------------------------------------------------------------------
    Private Sub tsExit_MouseLeave(sender As Object, e As EventArgs) Handles tsExit.MouseLeave, TsNextY5.MouseLeave, TsNextY.MouseLeave, TsNextM.MouseLeave, TsBackM.MouseLeave, TsBackY.MouseLeave, TsBackY5.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    '-------------------------------------------------------------------------------
    '　Name： ToolStrip1_ItemClicked 
    '　Function: ツールバーのクリック               
    '-------------------------------------------------------------------------------
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        '何のボタンがクリックされたか調べる
        Select Case e.ClickedItem.Name
            Case "tsExit"
                ' Close raises Closing, which saves the layout.
                Me.Close()
        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '　Name： ToolStrip2_ItemClicked 
    '　Function: ツールバーのクリック               
    '-------------------------------------------------------------------------------
    Private Sub ToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked
        '何のボタンがクリックされたか調べる
        Select Case e.ClickedItem.Name
            Case "TsNextM"
                ' Each button maps to an index of nextback_Sub; TsToday maps to 0, the month the
                ' form was opened with.
                nextback_Sub(1)                                                 '翌月に進む
            Case "TsBackM"
                nextback_Sub(2)                                                 '前月に戻る
            Case "TsNextY"
                nextback_Sub(3)                                                 '翌年に進む
            Case "TsBackY"
                nextback_Sub(4)                                                 '前年に戻る
            Case "TsNextY5"
                nextback_Sub(5)                                                 '5年後に進む
            Case "TsBackY5"
                nextback_Sub(6)                                                 '5年前に戻る
            Case "TsToday"
                nextback_Sub(0)                                                 '常用日に戻る
        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：　frmBatchView_KeyDown
    '　Function: キーダウン　
    '-------------------------------------------------------------------------------
    Private Sub frmBatchView_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Right and Left step by a month, Up and Down by a year, and Home returns to the opening
        ' month. SuppressKeyPress stops the key from being processed further once the month has
        ' changed.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Right
                nextback_Sub(1)                                                 '翌月に進む
                e.SuppressKeyPress = True
            Case Keys.Left
                nextback_Sub(2)                                                 '前月に戻る
                e.SuppressKeyPress = True
            Case Keys.Up
                nextback_Sub(3)                                                 '翌年に進む
                e.SuppressKeyPress = True
            Case Keys.Down
                nextback_Sub(4)                                                 '前年に戻る
                e.SuppressKeyPress = True
            Case Keys.Home
                nextback_Sub(0)                                                 '常用日に戻る
                e.SuppressKeyPress = True
        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：　tsYYYYMM_SelectedIndexChanged
    '　Function: 年月の変更
    '-------------------------------------------------------------------------------
    Private Sub tsYYYYMM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsYYYYMM.SelectedIndexChanged
        ' The LoadSw check ignores changes made during load. The comparison skips a rebuild when
        ' nextback_Sub or EditAndDispSub set Text to the month already shown.
        If LoadSw AndAlso curYYMM <> tsYYYYMM.Text Then            'ロード後、前回表示年月と異なる場合
            '指定された年月を表示する
            '-------------------
            curYYMM = tsYYYYMM.Text
            EditAndDispSub()
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　Name： nextback_Sub 
    '　Function:  指定年月を表示
    '   Argument: Index 0=当月を表示 1=翌月に進む 2=前月に戻る 3=翌年に進む 4=前年に戻る 5=5年後に進む 6=5年前に戻る
    '-------------------------------------------------------------------------------
    Private Sub nextback_Sub(ByVal Index As Integer)
        ' Navigation is refused while a popup is open, because the popup shows a date of the
        ' current month. The keys still arrive here even though both toolbars are disabled.
        If ColIdx <> -1 Then Exit Sub

        '次・前へ呼び出し
        '-------------------------
        Select Case Index
            Case 0            '当月
                ' Index 0 returns to the constructor's month, not the system date.
                curYYMM = cmdYYMM
            Case 1            '翌月
                ' The day is fixed at 01, so AddMonths never clamps. Month 12 rolls over to 01 of
                ' the next year. The "/" in the format string is the culture's date separator, and
                ' Substring(5, 2) later assumes it is a single character.
                curYYMM = CDate(curYYMM + "/01").AddMonths(1).ToString("yyyy/MM")
            Case 2            '前月
                curYYMM = CDate(curYYMM + "/01").AddMonths(-1).ToString("yyyy/MM")
            Case 3            '翌年
                curYYMM = CDate(curYYMM + "/01").AddYears(1).ToString("yyyy/MM")
            Case 4            '前年
                curYYMM = CDate(curYYMM + "/01").AddYears(-1).ToString("yyyy/MM")
            Case 5            '5年後
                ' Five-year steps keep the same month number.
                curYYMM = CDate(curYYMM + "/01").AddYears(5).ToString("yyyy/MM")
            Case 6            '5年前
                curYYMM = CDate(curYYMM + "/01").AddYears(-5).ToString("yyyy/MM")
        End Select
        ' Setting Text fires the combo handler, but curYYMM already matches, so that handler does
        ' not rebuild a second time.
        tsYYYYMM.Text = curYYMM
        '指定された年月を表示する
        '-------------------
        EditAndDispSub()
    End Sub
    '------------------------------------------------------------------------------
    '　Name：EditAndDispSub
    '　Function: バッチビューの新規作成
    '------------------------------------------------------------------------------
    Public Sub EditAndDispSub()

        ' "/" produces a Double, which is implicitly converted back to Integer for the position.
        Label3.Left = (Me.Width - Label3.Width) / 2
        Label3.Top = (Me.Height - Label3.Height) / 2
        Label3.BringToFront()
        Label3.Visible = True

        ' DoEvents lets the wait label paint before the slow reading loop, and also processes any
        ' other queued messages at that moment.
        System.Windows.Forms.Application.DoEvents()


        '画面表示
        '--------------
        Label1.Text = curYYMM.Substring(0, 4) & "年" & CInt(curYYMM.Substring(5, 2)).ToString("0") & "月"

        '視点used　-10 to +10　year
        '-----------------------
        tsYYYYMM.Items.Clear()
        ' Implicit string-to-Integer conversion relies on curYYMM starting with a four-digit year.
        ' The combo is rebuilt on every call with 21 years × 12 months = 252 entries, centred on
        ' the shown year, so the range moves with navigation.
        Dim Hyoji_Year As Integer = curYYMM.Substring(0, 4)
        Dim Hyoji_Month As Integer = curYYMM.Substring(5, 2)           '表示する年月
        Dim sYyyy As Integer = Hyoji_Year - 10
        Dim eYyyy As Integer = Hyoji_Year + 10

        For yyyy As Integer = sYyyy To eYyyy
            For mm As Integer = 1 To 12
                tsYYYYMM.Items.Add(CStr(yyyy) & "/" & mm.ToString("00"))
            Next
        Next
        tsYYYYMM.Text = curYYMM

        '-------------------------

        Cursor.Current = Cursors.WaitCursor

        ' Clearing and then setting RowCount gives one row per day. The count is the first of next
        ' month minus one day, for example 29 for a leap-year February and 31 for month 12.
        DataGridViewEx1.Rows.Clear()
        DataGridViewEx1.RowCount = CDate(curYYMM + "/01").AddMonths(1).AddDays(-1).Day
        For idx As Integer = 0 To DataGridViewEx1.RowCount - 1
            Dim curYYMMDD = curYYMM & "/" & (idx + 1).ToString("00")
            ' The cell shows the day number and the short weekday name; Tag keeps the full
            ' yyyy/MM/dd date for that row.
            DataGridViewEx1(0, idx).Value = CStr(idx + 1) & "（" & CDate(curYYMMDD).ToString("ddd") & "）"
            DataGridViewEx1(0, idx).Tag = curYYMMDD
            ' The match relies on the current culture giving the short names 日 and 土. Sunday is
            ' red bold, Saturday blue bold, and every other day, or every day under another
            ' culture, is black regular.
            Select Case CDate(curYYMMDD).ToString("ddd")
                Case "日"
                    DataGridViewEx1(0, idx).Style.ForeColor = Color.Red
                    DataGridViewEx1(0, idx).Style.Font = DayFontBold
                Case "土"
                    DataGridViewEx1(0, idx).Style.ForeColor = Color.Blue
                    DataGridViewEx1(0, idx).Style.Font = DayFontBold
                Case Else
                    DataGridViewEx1(0, idx).Style.ForeColor = Color.Black
                    DataGridViewEx1(0, idx).Style.Font = DayFontRegular
            End Select
        Next
        '今月データを読む
        '-------------------
        For Idx As Integer = 0 To DataGridViewEx1.RowCount - 1
            ' The seven-element array is replaced by the function's result. Only its first
            ' tab2PageSu entries are copied, into columns 1 to tab2PageSu, so the result must have
            ' at least that many. Hidden columns stay empty after Rows.Clear.
            Dim rda(7) As String
            Dim curYYMMDD = curYYMM & "/" & (Idx + 1).ToString("00")

            rda = DiaryReadAndDispForBatchFunc(curYYMMDD, multiViewCrLf)
            For Idx2 As Integer = 0 To tab2PageSu - 1
                DataGridViewEx1(Idx2 + 1, Idx).Value = rda(Idx2)
            Next
        Next
        LastDay = DataGridViewEx1.RowCount
        DataGridViewEx1.ClearSelection()
        ' Scrolls to the top or bottom according to tsPosSet. IIf returns Object, which is
        ' implicitly converted to the Integer row index.
        DataGridViewEx1.FirstDisplayedScrollingRowIndex = IIf(tsPosSet.SelectedIndex = 0, 0, DataGridViewEx1.RowCount - 1)
        DataGridViewEx1.Focus()
        Cursor.Current = Cursors.Default

        ' Hiding the wait label here means it only disappears when the whole rebuild completes
        ' without an exception.
        Label3.Visible = False
    End Sub

    '-------------------------------------------------------------------------------
    '   Name：   BatchView_RegistrySub　 
    '   Function: レジストリからレイアウト情報を読込
    '-------------------------------------------------------------------------------
    Private Sub BatchView_RegistrySub(ByRef Syori As String)
        Dim intWSt As Integer                                       'ウィンドウステイト
        Dim iArr() As String                                        'レジストリデータを入れる配列
        Select Case Syori
            Case "Get"
                'レジストリから読込
                '---------------------
                intWSt = GetSetting("TorbeRa.NP", "BatchView", "wState", CStr(Me.WindowState)) '最後の表示状態
                ' 0 is FormWindowState.Normal. The saved bounds are restored only when the last
                ' saved state was Normal.
                If intWSt = 0 Then
                    Me.Left = CInt(GetSetting("TorbeRa.NP", "BatchView", "LeftPos", CStr(Me.Left)))
                    Me.Top = CInt(GetSetting("TorbeRa.NP", "BatchView", "TopPos", CStr(Me.Top)))
                    Me.Width = CInt(GetSetting("TorbeRa.NP", "BatchView", "Width", CStr(Me.Width)))
                    Me.Height = CInt(GetSetting("TorbeRa.NP", "BatchView", "Height", CStr(Me.Height)))
                End If

                '各列の幅を取得
                '------------------
                iArr = GetSetting("TorbeRa.NP", "BatchView", "ColWidth", "0/0/0/0/0/0/0/0").Split("/"c)
                For Idx As Integer = 0 To 7
                    intColWidth(Idx) = CInt(iArr(Idx))
                Next

                ' The state is applied after the bounds, so a saved maximised state opens
                ' maximised over the restored normal bounds.
                Me.WindowState = intWSt

            Case "Save"
                '現在のレイアウトをレジストリに書込
                '----------------------------------------------

                SaveSetting("TorbeRa.NP", "BatchView", "wState", CStr(Me.WindowState)) 'WindowState
                SaveSetting("TorbeRa.NP", "BatchView", "LeftPos", CStr(Me.Left))    'Left offset
                SaveSetting("TorbeRa.NP", "BatchView", "TopPos", CStr(Me.Top))    'Top　offset
                SaveSetting("TorbeRa.NP", "BatchView", "Width", CStr(Me.Width))    'Width　
                SaveSetting("TorbeRa.NP", "BatchView", "Height", CStr(Me.Height))    'Height

                Dim sData As String
                ' Widths are written in the order columns 1 to 8, matching the order "Get" parses
                ' them, and hidden columns are included.
                sData = CStr(DataGridViewEx1.Columns(1).Width)
                sData = sData & "/" & CStr(DataGridViewEx1.Columns(2).Width)
                sData = sData & "/" & CStr(DataGridViewEx1.Columns(3).Width)
                sData = sData & "/" & CStr(DataGridViewEx1.Columns(4).Width)
                sData = sData & "/" & CStr(DataGridViewEx1.Columns(5).Width)
                sData = sData & "/" & CStr(DataGridViewEx1.Columns(6).Width)
                sData = sData & "/" & CStr(DataGridViewEx1.Columns(7).Width)
                sData = sData & "/" & CStr(DataGridViewEx1.Columns(8).Width)
                SaveSetting("TorbeRa.NP", "BatchView", "ColWidth", sData)     '各列の幅
        End Select
    End Sub

    '-------------------------------------------------------------------------------
    '　Name：　DataGridViewEx1_CellMouseMove
    '-------------------------------------------------------------------------------
    Private Sub DataGridViewEx1_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewEx1.CellMouseMove


        ' Hover highlighting runs only after load, and only on data cells; header rows and the
        ' day-label column are excluded.
        If LoadSw = True AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex > 0 Then
            ' This condition is true for every cell except the one whose popup is open, so that
            ' cell keeps its Azure highlight.
            If ColIdx = -1 OrElse
                (ColIdx <> e.ColumnIndex OrElse RowIdx <> e.RowIndex) Then            'どのセルもクリックされていない
                DataGridViewEx1(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Azure
                TsLabel3.Text = "クリックするとポップアップビューアが開きます"
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　Name：　DataGridViewEx1_CellMouseLeave
    '-------------------------------------------------------------------------------
    Private Sub DataGridViewEx1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewEx1.CellMouseLeave
        ' Leaving a data cell resets it to White, except for the open popup's cell. Unlike the
        ' move handler, this one has no LoadSw check.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex > 0 Then               'Header以外
            If ColIdx = -1 OrElse
                (ColIdx <> e.ColumnIndex OrElse RowIdx <> e.RowIndex) Then            'どのセルもクリックされていない
                DataGridViewEx1(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
                TsLabel3.Text = ""
            End If
        End If
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：　DataGridViewEx1_MouseClick
    '-------------------------------------------------------------------------------
    Private Sub DataGridViewEx1_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridViewEx1.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Left Then '左クリック以外はreturn
            ' HitTest turns the click position into a cell; only left clicks on data cells, not
            ' column 0, go on.
            Dim info As DataGridView.HitTestInfo = DataGridViewEx1.HitTest(e.X, e.Y) 'クリックされた場所

            If (info.Type = DataGridViewHitTestType.Cell) AndAlso (info.ColumnIndex <> 0) Then
                ' Row index + 1 is the day, which holds because sorting is disabled.
                Dim curYYMMDD As String = curYYMM & "/" & (info.RowIndex + 1).ToString("00")
                If ColIdx = -1 Then                                                 'どのセルもクリックされていない
                    ColIdx = info.ColumnIndex
                    RowIdx = info.RowIndex

                    ' The first click opens a modeless popup owned by this form. Its page is the
                    ' column minus 1, so column 1 is page 0. Both toolbars are disabled while it
                    ' is open.
                    FmPopup = New FrmPopup With {
                    .argKubun = 5,
                    .argBatchView = Me,
                    .argDate = curYYMMDD,
                    .argPage = info.ColumnIndex - 1
                        }
                    AddHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed
                    FmPopup.Show(Me)
                    ToolStrip1.Enabled = False
                    ToolStrip2.Enabled = False
                ElseIf (ColIdx = info.ColumnIndex AndAlso RowIdx = info.RowIndex) Then          '既に選択されているセルと同一のセル
                    ' A second click on the same cell closes the popup. The handler is detached
                    ' before Dispose, so the cleanup in this branch is the only one that runs.
                    RemoveHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed
                    FmPopup.Dispose()
                    FmPopup = Nothing
                    ColIdx = -1
                    RowIdx = -1
                    ToolStrip1.Enabled = True
                    ToolStrip2.Enabled = True
                Else                                                                '開いているセルと異なるセルを指定した場合　　
                    ' A click on a different cell moves the highlight and reuses the open popup
                    ' via ReShow, with the new date and page, instead of opening a second window.
                    DataGridViewEx1(ColIdx, RowIdx).Style.BackColor = Color.White
                    ColIdx = info.ColumnIndex
                    RowIdx = info.RowIndex
                    DataGridViewEx1(ColIdx, RowIdx).Style.BackColor = Color.Azure

                    FmPopup.argDate = curYYMMDD
                    FmPopup.argPage = info.ColumnIndex - 1
                    FmPopup.ReShow()
                    FmPopup.BringToFront()
                End If
                ' Clearing the selection keeps the grid's selection colour from covering the Azure
                ' and White cell colours set above.
                DataGridViewEx1.ClearSelection()
            End If
        End If
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：　FmPopup_FormClosed
    '-------------------------------------------------------------------------------
    Private Sub FmPopup_FormClosed(sender As Object, e As FormClosedEventArgs)
        If FmPopup Is Nothing Then Exit Sub     'ポップアップ側（argTableView 等を受けた FrmPopup の FormClosing）で後始末済み
        ' Clears the open cell's highlight and resets the state to -1, so navigation and the
        ' toolbars work again after the user closes the popup.
        DataGridViewEx1(ColIdx, RowIdx).Style.BackColor = Color.White
        FmPopup.Dispose()
        FmPopup = Nothing
        ColIdx = -1
        RowIdx = -1
        ToolStrip1.Enabled = True
        ToolStrip2.Enabled = True
    End Sub

    '-------------------------------------------------------------------------------
    '　Name：ToolStrip1_MouseEnter
    '　Function: ツールチップ表示（ToolStrip1）
    '-------------------------------------------------------------------------------
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsYYYYMM.MouseEnter, tsPosSet.MouseEnter
        ' For the exit button the tip is attached to the whole strip, and ToolTip1_Popup sizes it.
        ' The combo items are instead shown 30 px above the strip at the pointer's X position,
        ' because items are not controls. sender.name is resolved late-bound.
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.IsBalloon = True

        Dim nPos As Point = ToolStrip1.PointToClient(Cursor.Position)
        Dim tPos As Point = New Point(nPos.X, -30)

        Select Case sender.name
            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")

            Case "tsYYYYMM"
                ToolTip1.Show("表示する年月を指定する", ToolStrip1, tPos, 3000)
            Case "tsPosSet"
                ToolTip1.Show("開く際の表示位置を指定する", ToolStrip1, tPos, 3000)

        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：ToolStrip1_MouseMove
    '　Function: ToolTipをfalseに（ToolStrip1）
    '-------------------------------------------------------------------------------
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Any movement over the strip clears the strip-wide tip set for the exit button.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    '-------------------------------------------------------------------------------
    '　Name：ToolStrip2_MouseEnter
    '　Function: ツールチップ表示（ToolStrip2）
    '-------------------------------------------------------------------------------
    Private Sub ToolStrip2_MouseEnter(sender As Object, e As EventArgs) Handles TsNextY5.MouseEnter, TsNextY.MouseEnter, TsNextM.MouseEnter, TsToday.MouseEnter, TsBackM.MouseEnter, TsBackY.MouseEnter, TsBackY5.MouseEnter
        ' ToolTip2 tips are always attached to the whole strip, and ToolTip2_Popup gives them a
        ' fixed size.
        ToolTip2.AutoPopDelay = 3000
        ToolTip2.IsBalloon = True
        Dim sName = sender.name
        Select Case sName
            Case "TsNextY5"
                ToolTip2.SetToolTip(ToolStrip2, "5年後に進む")
            Case "TsNextY"
                ToolTip2.SetToolTip(ToolStrip2, "翌年に進む")
            Case "TsNextM"
                ToolTip2.SetToolTip(ToolStrip2, "翌月に進む")
            Case "TsToday"
                ToolTip2.SetToolTip(ToolStrip2, "当日に戻る")
            Case "TsBackM"
                ToolTip2.SetToolTip(ToolStrip2, "前月に戻る")
            Case "TsBackY"
                ToolTip2.SetToolTip(ToolStrip2, "前年に戻る")
            Case "TsBackY5"
                ToolTip2.SetToolTip(ToolStrip2, "5年前に戻る")

        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：ToolStrip2_MouseMove
    '　Function: ToolTipをfalseに（ToolStrip2）
    '-------------------------------------------------------------------------------
    Private Sub ToolStrip2_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip2.MouseMove
        ToolTip2.SetToolTip(ToolStrip2, "")
    End Sub
    '-------------------------------------------------------------------------------
    '　Name：ToolTip1_Popup        
    '　Function: ToolTip1ポップアップイベントハンドラ
    '-------------------------------------------------------------------------------
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

        'ToolTipのfont、size
        If ToolTip1.GetToolTip(e.AssociatedControl) = "" Then Exit Sub
        ' Sizes the tip to its text as measured in this 10-point font. An empty tip returns early
        ' above, and the Using block disposes the font after each measurement.
        Using tooltipFont As New System.Drawing.Font("メイリオ", 10)
            e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), tooltipFont)
        End Using

    End Sub

    '-------------------------------------------------------------------------------
    '　Name：ToolTip2_Popup        
    '　Function: ToolTip2ポップアップイベントハンドラ
    '-------------------------------------------------------------------------------
    Private Sub ToolTip2_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip2.Popup
        'ToolTipのsize
        e.ToolTipSize = New System.Drawing.Size(500, 50)
    End Sub
End Class
