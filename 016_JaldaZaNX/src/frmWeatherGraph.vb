' Shows a modal chart of daily temperatures over a 62-column window ending on the selected date,
' with the same calendar days from that year and the four years before it drawn as separate
' series. Load reads the saved high/low choice, fixes the chart geometry, creates the labels once
' and then runs DateSetSub, MemoriDrawSub and KionDataReadSub in that order. Navigation by toolbar
' or arrow keys only moves CurDate and reruns those three steps through ReDrawSub. Panel3's Paint
' handler draws the grid and then either the HData or the LData series, depending on MaxMinFlag,
' which is saved again when the form closes.
Option Explicit On

Imports TALNOREL_ClassLibrary
Imports LandeTo.NX

Public Class frmWeatherGraph
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' Rightmost day of the displayed window; DateSetSub fills DateArray backwards from this date.
    ''' </summary>
    Dim CurDate As Date     '選択中の日付
    '最高最低気温フラグ
    Dim MaxMinFlag As Integer
    '月表示用
    Dim ChartLeft As Integer        'グラフ用Left座標
    Dim ChartTop As Integer         'グラフ用Top座標
    Dim ChartWidth As Integer       'グラフ用Width座標
    Dim ChartHeight As Integer      'グラフ用Height座標
    Dim ColWidth As Integer         'グラフの縦線間隔
    Dim RowHeight As Integer        'グラフの横線間隔
    ''' <summary>
    ''' Pixels per degree before DPI scaling; with RowHeight at 10 times this value, each grid row
    ''' spans 10 degrees.
    ''' </summary>
    Dim PixelSu As Integer          '1度の間隔単位
    Dim MaxValue As Integer         'グラフの最高気温値 40度
    Dim MinValue As Integer         'グラフの最低気温値 -20度
    Dim Label20(6) As Label         '左上気温値用ラベル
    ''' <summary>
    ''' One day label per column, indices 0 to 61, matching DateArray and the second dimension of
    ''' HData and LData.
    ''' </summary>
    Dim Label21(61) As Label         '日付位置用ラベル
    Dim Label22(6) As Label         '右上気温値用ラベル
    ''' <summary>
    ''' Month captions, up to three. DateSetSub and MemoriDrawSub both treat a lower index as
    ''' further left, which keeps each text aligned with its position.
    ''' </summary>
    Dim Label23(2) As Label         '年月用ラベル

    Dim mmCtr As Integer        '現在の月分数

    ''' <summary>
    ''' First index is years back (0 for the displayed dates, 4 for four years earlier) and second
    ''' is the DateArray column; 999 marks a day with no reading. LData uses the same layout for
    ''' lows.
    ''' </summary>
    Dim HData(4, 61) As Integer
    Dim LData(4, 61) As Integer
    ''' <summary>
    ''' Dates as "yyyy/MM/dd" strings. A slot can hold "yyyy/02/29" in a non-leap year, which fails
    ''' IsDate and so yields a hidden label and no data.
    ''' </summary>
    Dim DateArray(61) As String
    Public Sub New()

        ' この呼び出しは ﾃﾞｻﾞｲﾅｰで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        'フォームの表示
        CommonInitializeSub(Me)
        ' The constructor shows the form itself, so constructing it blocks the caller until the
        ' dialog closes.
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Geometry must be set before controlCreateSub and MemoriDrawSub, and the labels must exist
    ''' before DateSetSub writes the Label23 texts.
    ''' </summary>
    Private Sub frmWeatherGraph_Load(sender As Object, e As EventArgs) Handles _
        MyBase.Load

        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        Dim DarkMode_Class As New TALNOREL_ClassLibrary.DarkMode
        DarkMode_Class.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        Me.BackColor = IIf(DarkMode = True, BaseMiddleColor, BaseLightColor)
        Label1.BackColor = IIf(DarkMode = True, Color.White, BaseLightColor)
        Label2.BackColor = Label1.BackColor

        CurDate = Today       '初期値設定

        '最高最低気温フラグ取得
        Call WeatherView_RegistrySub("Get")

        ' The button for the active mode is checked and disabled, so the two buttons act as a
        ' toggle. Any stored value other than 1 or 2 checks neither, and GraphDrawSub then draws
        ' no series.
        Select Case MaxMinFlag
            Case 1
                TsGraphBarRed.Checked = True
                TsGraphBarRed.Enabled = False
            Case 2
                TsGraphBarBlue.Checked = True
                TsGraphBarBlue.Enabled = False
        End Select

        'グラフ位置と大きさの設定
        Call GraphLocationSizeSetSub()
        '各コントロールの作成
        Call controlCreateSub()
        '日付配列のセット
        Call DateSetSub()
        'メモリと日付ラベルの作成
        Call MemoriDrawSub()
        '気温データの取得
        Call KionDataReadSub()

    End Sub

    Private Sub frmWeatherGraph_Shown(sender As Object, e As EventArgs) Handles _
        Me.Shown

        LoadSw = True   'ロード終了
    End Sub

    ''' <summary>
    ''' The grid is painted first so that the temperature points and lines land on top of it.
    ''' </summary>
    Public Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles _
        Panel3.Paint

        Call TateYokoBarDrawSub(e)  'メモリグラフと横棒グラフ描画
        Call GraphDrawSub(e)        '気温グラフの描画

    End Sub

    Private Sub frmWeatherGraph_FormClosing(sender As Object,
        e As FormClosingEventArgs) Handles Me.FormClosing
        '最高最低気温フラグの保存
        Call WeatherView_RegistrySub("Save")

    End Sub

    ''' <summary>
    ''' MaxMinFlag is 1 for highs and 2 for lows. GetSetting returns a string that is converted
    ''' implicitly to Integer, and it defaults to "1" when nothing is stored. Any other Syori value
    ''' does nothing.
    ''' </summary>
    Private Sub WeatherView_RegistrySub(ByRef Syori As String)

        Select Case Syori

            Case "Get"

                MaxMinFlag = GetSetting("TorbeRa.NP",
                    "WeatherGraph", "MaxMinFlag", "1")

            Case "Save"

                SaveSetting("TorbeRa.NP",
                    "WeatherGraph", "MaxMinFlag", CStr(MaxMinFlag))

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Handles the same MouseEnter events as the tooltip handler further down; this one only
    ''' switches the cursor.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As Object,
      e As EventArgs) Handles _
        TsClose.MouseEnter,
        TsMMBack.MouseEnter, TsMMNext.MouseEnter,
        TsYYBack.MouseEnter, TsYYNext.MouseEnter,
        TsHome.MouseEnter,
        TsGraphBarRed.MouseEnter, TsGraphBarBlue.MouseEnter,
        TsPrint.MouseEnter

        Cursor = Cursors.Hand

    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object,
        e As EventArgs) Handles _
        TsClose.MouseLeave,
        TsMMBack.MouseLeave, TsMMNext.MouseLeave,
        TsYYBack.MouseLeave, TsYYNext.MouseLeave,
        TsHome.MouseLeave,
        TsGraphBarRed.MouseLeave, TsGraphBarBlue.MouseLeave,
        TsPrint.MouseLeave

        Cursor = Cursors.Default

    End Sub
    '======================================================================
    '                ツールバークリック時の処理
    '======================================================================
    Private Sub ToolStrip1_ItemClicked(sender As Object,
        e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        ' Items are told apart by their Name strings, so renaming a toolbar item breaks its case
        ' here.
        Select Case e.ClickedItem.Name

            Case "TsClose"          '閉じる
                Call Close()

            Case "TsMMBack"         '前月
                ' AddMonths clamps the day to the target month's length: for example, March 31
                ' minus one month gives the last day of February. Repeated navigation can
                ' therefore drift the window's end day.
                CurDate = CurDate.AddMonths(-1)
                '再描画
                ReDrawSub()

            Case "TsMMNext"         '翌月
                CurDate = CurDate.AddMonths(1)
                '再描画
                ReDrawSub()

            Case "TsYYBack"         '前年
                CurDate = CurDate.AddYears(-1)
                '再描画
                ReDrawSub()

            Case "TsYYNext"         '翌年
                CurDate = CurDate.AddYears(1)
                '再描画
                ReDrawSub()

            Case "TsHome"           '当月
                CurDate = Today
                '再描画
                ReDrawSub()

            ' Switching between highs and lows only repaints; the data arrays already hold both
            ' series, so nothing is reread.
            Case "TsGraphBarRed"    '最高
                MaxMinFlag = 1       '最高
                TsGraphBarRed.Checked = True
                TsGraphBarBlue.Checked = False
                TsGraphBarRed.Enabled = False
                TsGraphBarBlue.Enabled = True
                Panel3.Invalidate()

            Case "TsGraphBarBlue"   '最低
                MaxMinFlag = 2       '最低
                TsGraphBarRed.Checked = False
                TsGraphBarBlue.Checked = True
                TsGraphBarRed.Enabled = True
                TsGraphBarBlue.Enabled = False
                Panel3.Invalidate()

            Case "TsPrint"          '印刷
                TsPrint.Checked = True
                ' CaptureScreen runs before HardCopyImage is read, and TsPrint stays checked until
                ' the print dialog is closed and disposed.
                Call CaptureScreen(Me)
                With New frmSinglePrint
                    .cmdImgTypePro = 1                   'ｲﾒｰｼﾞの種類(0:ファイル、1:オブジェクト)
                    .cmdImageDataPro = HardCopyImage    '印刷するイメージオブジェクト
                    .cmdDatePro = Today.ToString("yyyy/MM/dd")  '印刷する日付
                    .cmdCommentDataPro = ""                '印刷するコメント
                    .ShowDialog()
                    .Dispose()
                End With
                TsPrint.Checked = False

        End Select

    End Sub

    Private Sub frmWeatherGraph_KeyDown(sender As Object,
        e As KeyEventArgs) Handles Me.KeyDown

        ' Up and Down move by a year, Left and Right by a month. SuppressKeyPress stops the key
        ' from also reaching a focused control.
        Select Case e.KeyCode
            Case Keys.Escape    '閉じる
                Call Close()

            Case Keys.Right
                CurDate = CurDate.AddMonths(1)
                e.SuppressKeyPress = True
                ReDrawSub()

            Case Keys.Left
                CurDate = CurDate.AddMonths(-1)
                e.SuppressKeyPress = True
                ReDrawSub()

            Case Keys.Up
                CurDate = CurDate.AddYears(1)
                e.SuppressKeyPress = True
                ReDrawSub()

            Case Keys.Down
                CurDate = CurDate.AddYears(-1)
                e.SuppressKeyPress = True
                ReDrawSub()

            Case Keys.Home
                CurDate = Today
                e.SuppressKeyPress = True
                ReDrawSub()

        End Select

    End Sub
    '======================================================================
    '                        再描画処理
    '======================================================================
    Private Sub ReDrawSub()
        '日付配列のセット
        Call DateSetSub()
        'メモリと日付ラベルの作成
        Call MemoriDrawSub()
        '気温データの取得
        Call KionDataReadSub()

        ' Invalidating only after DateSetSub, MemoriDrawSub and KionDataReadSub have run ensures
        ' Paint reads the refreshed DateArray, HData and LData.
        Panel3.Invalidate()

    End Sub
    '======================================================================
    '               グラフ位置と大きさの設定サブルーチン
    '======================================================================
    Private Sub GraphLocationSizeSetSub()

        ' All positions are relative to Panel3, because both the labels and the painting use that
        ' panel.
        ChartLeft = 44 * perDPIX        'グラフ用Left座標
        ChartTop = 5 * perDPIY          'グラフ用Top座標
        ColWidth = 15 * perDPIX         'グラフの縦線間隔
        PixelSu = 8     '1度の間隔単位
        RowHeight = PixelSu * 10 * perDPIY     'グラフの横線間隔
        ' 62 columns, one per DateArray slot; at perDPIX 1 this is 15 * 62 = 930 pixels.
        ' ChartHeight is 6 rows, covering 40 down to -20 degrees.
        ChartWidth = ColWidth * 62
        ChartHeight = RowHeight * 6
        MaxValue = 40   'グラフの最高気温値 40度
        MinValue = -20  'グラフの最低気温値 -20度
    End Sub
    '======================================================================
    '                   各コントロールの作成サブルーチン
    '======================================================================
    Private Sub controlCreateSub()
        ' Creates the labels once per form instance. ReDrawSub only changes their text and
        ' position, so calling this again would add duplicate controls to Panel3.
        Dim rr As Integer

        '日付ラベル
        For rr = 0 To Label21.GetUpperBound(0)   '0 ～ 61
            Label21(rr) = New Label

            Panel3.Controls.Add(Label21(rr))

            Label21(rr).AutoSize = False
            Label21(rr).BorderStyle = BorderStyle.None
            '透過
            Label21(rr).BackColor = Color.Transparent
            Label21(rr).ForeColor =
                IIf(DarkMode = True, Color.White, Color.Black)
            Label21(rr).Size = New Size(20 * perDPIX, 12 * perDPIY)
            Label21(rr).TextAlign = ContentAlignment.BottomCenter

        Next

        For rr = 0 To Label20.GetUpperBound(0)   '0 ～ 6
            Label20(rr) = New Label

            Panel3.Controls.Add(Label20(rr))

            Label20(rr).AutoSize = False
            Label20(rr).BorderStyle = BorderStyle.None
            '透過
            Label20(rr).BackColor = Color.Transparent
            Label20(rr).ForeColor =
                IIf(DarkMode = True, Color.White, Color.Black)
            Label20(rr).Size = New Size(32 * perDPIX, 12 * perDPIY)
            Label20(rr).TextAlign = ContentAlignment.MiddleRight

        Next

        For rr = 0 To Label22.GetUpperBound(0)   '0 ～ 6
            Label22(rr) = New Label

            Panel3.Controls.Add(Label22(rr))

            Label22(rr).AutoSize = False
            Label22(rr).BorderStyle = BorderStyle.None
            '透過
            Label22(rr).BackColor = Color.Transparent
            Label22(rr).ForeColor =
                IIf(DarkMode = True, Color.White, Color.Black)
            Label22(rr).Size = New Size(32 * perDPIX, 12 * perDPIY)
            Label22(rr).TextAlign = ContentAlignment.MiddleLeft

        Next

        For rr = 0 To Label23.GetUpperBound(0)   '0 ～ 2
            Label23(rr) = New Label

            Panel3.Controls.Add(Label23(rr))

            ' AutoSize lets the month captions fit their "yyyy/MM" text, unlike the fixed-size day
            ' and scale labels.
            Label23(rr).AutoSize = True
            Label23(rr).Font = New Drawing.Font("Arial", 12)
            Label23(rr).ForeColor =
                IIf(DarkMode = True, Color.White, Color.Black)

        Next

    End Sub
    '======================================================================
    '                     日付配列をセットするサブルーチン
    '======================================================================
    Private Sub DateSetSub()
        ' Walks back from CurDate one day per slot, from slot 61 down to 0. It also assigns each
        ' first-of-month found to the next free month caption from right to left.
        Dim ddate As Date
        Dim pDate As String
        Dim mm As Integer
        Dim dd As Integer    'コントロールのインデックス

        ' pDate always holds a real date; only the string written into DateArray can be a
        ' non-existent February 29.
        pDate = CurDate.ToString("yyyy/MM/dd")     '表示月初日

        '当月開始月用変数
        mm = 2

        '配列61個分まで設定
        For dd = 61 To 0 Step -1
            '日付設定
            DateArray(dd) = pDate
            '開始月のラベルを設定
            If IsDate(pDate) = True Then
                ddate = CDate(pDate)
                ' The first month start found, the rightmost one, goes to Label23(2), the next to
                ' Label23(1), and so on.
                If ddate.Day = 1 Then
                    Label23(mm).Text = pDate.Substring(0, 7)
                    '開始月なので開始月用変数を１減らす(0番まで)
                    mm -= 1
                End If
                '閏年の対応（３/１の一つ前が２/２９になっていない対策）
                '３/１の場合、配列とその前を
                'アプリに合わせて２月２９日にする
                ddate = CDate(pDate)
                ' Every year reserves a February 29 column. On reaching March 1, the slot before
                ' it gets "yyyy/02/29" and pDate jumps to February 28; Continue For then moves dd
                ' down once more. In a leap year this stays in calendar order, and in other years
                ' it leaves one blank column.
                If ddate.Month = 3 AndAlso ddate.Day = 1 Then
                    ' If March 1 falls in slot 0, there is no slot left for the inserted day, so
                    ' the walk stops.
                    If dd <= 0 Then Exit For
                    dd -= 1
                    DateArray(dd) = CStr(CDate(pDate).Year) & "/02/29"
                    pDate = CStr(CDate(pDate).Year) & "/02/28"
                    Continue For
                End If
                pDate = CDate(pDate).AddDays(-1).ToString("yyyy/MM/dd")
            End If
        Next

        ' When a caption slot is still free and the leftmost day is not a first, Label23(0) names
        ' the partial month at the left edge. Otherwise it is blanked so that old text cannot
        ' reappear.
        If mm < 0 Then
            ' All three month labels already hold month starts, so slot 0 gets none of its own.
        ElseIf IsDate(DateArray(0)) = True Then
            If CDate(DateArray(0)).Day > 1 Then
                Label23(0).Text = DateArray(0).Substring(0, 7)
            Else
                Label23(0).Text = ""
            End If
        Else
            Label23(0).Text = ""
        End If

    End Sub
    '======================================================================
    '                  メモリと日付ラベルの作成サブルーチン
    '======================================================================
    Private Sub MemoriDrawSub()
        ' Positions the scale labels from MaxValue downwards, then the day labels, and finally
        ' moves each month caption under its day-1 label.
        Dim ss As Integer       'メモリラベルのコントロール用インデックス
        Dim xx As Integer      '表示ラベルのLeft座標
        Dim yy As Integer       '表示ラベルのTop座標
        Dim pDate As String
        Dim mm As Integer
        Dim dd As Integer       '日分のラベルのインデックス
        Dim vv As Integer

        ''配置していく（左上のメモリ40度～ -20度）
        For ss = 0 To Label20.GetUpperBound(0)    '0 ～ 6

            xx = ChartLeft - Label20(ss).Width - 4 * perDPIX 'ChartLeft - Label20(ss).Width - 4ピクセル
            ' The -4 raises the label so that its text sits roughly on the grid line. For example,
            ' ss = 3 gives vv = 40 - 30 = 10 on the fourth line.
            yy = ChartTop - 4 + (ss * RowHeight)  '10度単位で計算

            'ラベルの表示テキストの生成
            vv = MaxValue - (ss * 10)
            Label20(ss).Text = vv.ToString & IIf(ss = 0, "℃", "")

            Label20(ss).Location = New Point(xx, yy)

        Next

        '右上段のラベルの位置と値のコピー
        For dd = 0 To Label22.GetUpperBound(0)
            Label22(dd).Text = Label20(dd).Text
            ' The right-hand scale copies the left one and sits 8 pixels past the chart's right
            ' edge.
            Label22(dd).Location = New Point(ChartLeft + ChartWidth + 8,
                                             Label20(dd).Top)
        Next

        '日付用ラベルを配置していく
        For dd = 0 To Label21.GetUpperBound(0) '0～61
            ' Day labels sit at each column's left edge, just below the bottom scale label.
            Label21(dd).Location = New Point(ChartLeft + dd * ColWidth, Label20(6).Bottom)
            If IsDate(DateArray(dd)) Then
                Label21(dd).Text = CDate(DateArray(dd)).Day
                Label21(dd).Visible = True
            Else
                Label21(dd).Text = ""
                Label21(dd).Visible = False
            End If

        Next

        '当月の毎月一日のラベルの位置を開始月のラベルの下に移動(移動前は非表示)
        mm = 0
        For dd = 0 To Label21.GetUpperBound(0) '0～61
            ' A caption goes to column 0 only when Label23(0) holds DateArray(0)'s month, which is
            ' the partial-month case set in DateSetSub. This keeps the left-to-right count of mm
            ' in step with the caption order.
            If Label21(dd).Text = "1" OrElse (dd = 0 AndAlso Label23(0).Text = DateArray(0).Substring(0, 7)) Then
                Label23(mm).Location =
                            New Point(Label21(dd).Left, Label21(dd).Bottom + 5 * perDPIY)
                mm += 1
            End If
        Next

    End Sub
    '======================================================================
    '                   気温データの取得
    '======================================================================
    Private Sub KionDataReadSub()
        ' Fills five years of highs and lows for the current DateArray. Row ss reads each date
        ' shifted back ss years, so the columns stay aligned by calendar day.
        Dim ss As Integer
        Dim ss2 As Integer
        Dim ss3 As Integer
        Dim pDate As String
        Dim KionInf As KionInfo

        For ss = 0 To HData.GetUpperBound(0)  '0 ～ 4
            For ss2 = 0 To HData.GetUpperBound(1)      '0～61
                ' Both arrays are reset to 999 first, so days that are not read, including invalid
                ' date slots, are skipped when drawing.
                HData(ss, ss2) = 999
                LData(ss, ss2) = 999
            Next
        Next

        ' KionFile is opened once per refresh, and each date is then looked up by KionDataRead.
        KionInf = New KionInfo(KionFile)    '気温ファイル.datパス

        For ss = 0 To HData.GetUpperBound(0)   '0 ～ 4
            For ss2 = 0 To DateArray.GetUpperBound(0)    '0～61
                If IsDate(DateArray(ss2)) = True Then
                    '日付データのセット
                    pDate = CDate(DateArray(ss2)).AddYears(-ss).ToString("yyyy/MM/dd")
                    '対応日がない場合の処理はClassのファイルを作るときに設定
                    KionInf.KionDataRead(CDate(pDate))

                    ' An empty result string leaves the 999 marker in place; any other text is
                    ' converted with CInt.
                    If KionInf.KionHStrLink <> "" Then
                        HData(ss, ss2) = CInt(KionInf.KionHStrLink)
                    End If

                    If KionInf.KionLStrLink <> "" Then
                        LData(ss, ss2) = CInt(KionInf.KionLStrLink)
                    End If

                End If
            Next
        Next


    End Sub

    '======================================================================
    '                 メモリグラフと横棒グラフを描画する
    '======================================================================
    Private Sub TateYokoBarDrawSub(ByRef e As PaintEventArgs)
        ' Draws the background: a shaded band below zero degrees, then the 10-degree horizontal
        ' lines and one vertical line per column.
        Using GridPen = New Pen(Color.Silver, 1)
            Dim ss As Integer
            Dim yy As Integer
            Dim brush1 As New SolidBrush(
                IIf(DarkMode = True, Color.Gray, Color.LightGray))

            ' Row 4 from the top is 40 - 4 * 10 = 0 degrees, so the shaded rectangle covers 0 down
            ' to -20.
            yy = ChartTop + 4 * RowHeight
            e.Graphics.FillRectangle(brush1,
                ChartLeft, yy, ChartWidth, ChartTop + ChartHeight - yy)
            brush1.Dispose()

            '縦線
            For ss = 0 To HData.GetUpperBound(1)  '0～61
                ' Each line marks the left edge of a column; the data points sit half a column to
                ' the right of it.
                e.Graphics.DrawLine(GridPen,
                        New Point(ChartLeft + (ss * ColWidth), ChartTop),
                        New Point(ChartLeft + (ss * ColWidth), ChartTop +
                                ChartHeight))
            Next

            '横線
            For ss = 0 To 6  '0～6
                yy = ChartTop + ss * RowHeight
                e.Graphics.DrawLine(GridPen,
                        New Point(ChartLeft, yy),
                        New Point(ChartLeft + ChartWidth, yy))     '（右方向のラインを引く）
            Next

        End Using


    End Sub
    '======================================================================
    '                     気温グラフの描画
    '======================================================================
    Private Sub GraphDrawSub(ByRef e As PaintEventArgs)

        ' Year 0 is drawn first, so the older years are painted over it. Case Else leaves only the
        ' grid.
        Select Case MaxMinFlag

            '****************************************************************
            Case 1 '赤、ピンク、オレンジ、金色、白
                '****************************************************************

                Call GraphDrawCommonSub(e, 0, Color.Red, HData)
                Call GraphDrawCommonSub(e, 1, Color.Pink, HData)
                Call GraphDrawCommonSub(e, 2, Color.Orange, HData)
                Call GraphDrawCommonSub(e, 3, Color.Gold, HData)
                Call GraphDrawCommonSub(e, 4, Color.White, HData)

            '****************************************************************
            Case 2  '青水色
            '****************************************************************
                Dim col0 As Color = IIf(DarkMode = True, Color.Aqua, Color.Blue)
                Dim col1 As Color = IIf(DarkMode = True, Color.White, Color.Aqua)
                Dim col2 As Color = IIf(DarkMode = True, Color.White, Color.Aqua)
                Dim col3 As Color = IIf(DarkMode = True, Color.White, Color.Aqua)
                Dim col4 As Color = IIf(DarkMode = True, Color.White, Color.Aqua)
                Call GraphDrawCommonSub(e, 0, col0, LData)
                Call GraphDrawCommonSub(e, 1, col1, LData)
                Call GraphDrawCommonSub(e, 2, col2, LData)
                Call GraphDrawCommonSub(e, 3, col3, LData)
                Call GraphDrawCommonSub(e, 4, col4, LData)

            Case Else

        End Select

    End Sub
    '======================================================================
    '                   グラフC描画共通処理
    '======================================================================
    Private Sub GraphDrawCommonSub(ByRef e As PaintEventArgs,
            ii As Integer, GColor As Color, ByRef Data(,) As Integer)
        ' Sized for every column; it is trimmed later to the number of points actually used.
        Dim pp1(61) As Point

        Using GridPen = New Pen(GColor, 1)

            Dim ss2 As Integer
            Dim ss As Integer
            Dim cc As Integer
            Dim xx As Integer
            Dim yy As Integer

            For ss2 = 0 To Data.GetUpperBound(1)  '0 ～ 61　日
                If Data(ii, ss2) <> 999 Then
                    ' Circles are drawn only for values at or above MinValue, while the connecting
                    ' line below still includes colder values, which plot under the chart's bottom
                    ' edge.
                    If Data(ii, ss2) >= MinValue Then
                        ' Centres the point in its column. With ColWidth 15, CInt(7.5) rounds to
                        ' 8, so column 2 has its point at ChartLeft + 8 + 30.
                        xx = ChartLeft + CInt(ColWidth / 2) + ss2 * ColWidth
                        ' Maps degrees to pixels from the top line. At perDPIY 1, 25 degrees gives
                        ' (40 - 25) * 8 = 120, which is 1.5 rows down.
                        yy = ChartTop + (MaxValue - Data(ii, ss2)) * PixelSu * perDPIY
                        e.Graphics.DrawEllipse(GridPen, xx - 2, yy - 2, 3, 3)
                    End If
                End If
            Next

            cc = 0
            'もともと「ss < 030　日」に設定されていたが、配列数の変更に対応した
            For ss = 0 To Data.GetUpperBound(1)  '0 ～ 61　日
                ' Days with no reading are skipped rather than splitting the line, so the line
                ' joins across gaps.
                If Data(ii, ss) <> 999 Then
                    xx = ChartLeft + CInt(ColWidth / 2) + ss * ColWidth
                    yy = ChartTop + (MaxValue - Data(ii, ss)) * PixelSu * perDPIY
                    pp1(cc) = New Point(xx, yy - 1)
                    cc += 1
                End If
            Next

            'データがあれば折れ線グラフ
            If cc >= 2 Then
                '終わった後使われなかった配列の領域を削除(並んで欲しいため)
                ReDim Preserve pp1(cc - 1)
                e.Graphics.DrawLines(GridPen, pp1)
            End If

        End Using

    End Sub
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles _
        TsClose.MouseEnter, TsYYNext.MouseEnter, TsMMNext.MouseEnter,
        TsHome.MouseEnter, TsYYBack.MouseEnter, TsMMBack.MouseEnter,
        TsGraphBarRed.MouseEnter, TsGraphBarBlue.MouseEnter,
        TsPrint.MouseEnter

        ' On hover, the item tooltips are turned off and a single balloon tooltip on the whole
        ' ToolStrip shows text for the hovered item.
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.IsBalloon = True
        ToolStrip1.ShowItemToolTips = False

        Select Case sender.name
            Case "TsClose"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "ウィンドウを閉じる")
            Case "TsYYNext"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "翌年へ進む")

            Case "TsMMNext"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "翌月へ進む")

            Case "TsHome"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "当月に戻る")

            Case "TsMMBack"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "前月に戻る")

            Case "TsYYBack"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "前年に戻る")

            Case "TsGraphBarRed"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "最高気温を棒グラフで表示する")

            Case "TsGraphBarBlue"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "最低気温を棒グラフで表示する")

            Case "TsPrint"
                ToolTip1.SetToolTip(ToolStrip1,
                                    "このウィンドウを印刷する")

        End Select

    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object,
        e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Moving over the strip clears that balloon text and turns the per-item tooltips back on.
        ToolTip1.SetToolTip(ToolStrip1, "")
        ToolStrip1.ShowItemToolTips = True
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

        ' Forces a fixed 500 by 50 size for every tooltip popup.
        e.ToolTipSize = New Size(500, 50)

    End Sub

End Class
