' Drives the diary window's side features: background music playback through MCI, the countdown
' for automatic saving, link clicks in the text boxes, which tools the menus and toolbars offer,
' and the month calendar. The calendar is a 7×7 grid. CalendarInitSub sets it up once.
' CalendarReDrawSub then fills it for the year in NumericUpDown2 and the month in NumericUpDown3.
' It calls DateAndPropertyEditSub for each cell, which stores the cell's date in its Tag. Clicks
' and month changes save pending edits through FileUpdateSub, set the shared CurDate, then
' redisplay the diary and redraw the calendar in that order. Playback shares bgmPos, bgmCtr and
' bgmCurFilePath between BGMStartSub and BGMFinalSUB.
Option Explicit On

Imports System.ComponentModel
Imports System.Xml
Imports TALNOREL_ClassLibrary
Imports System.IO
Imports System.Web
Imports System.IO.Path
Imports System.Drawing.Drawing2D

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plays the track at bgmPos. It sets bgmCurFilePath first, because BGMFinalSUB later closes
    ''' the MCI device by that same path string.
    ''' </summary>
    Public Sub BGMStartSub() 'BGM再生
        bgmCurFilePath = bgmFileNameArray(bgmPos)
        'ラベルに曲のタイトルを表示
        ssLabel4.Text = System.IO.Path.GetFileName(bgmCurFilePath) & " " & CStr(bgmCtr + 1) & "/" & CInt(bgmLoopArray(bgmPos))
        tsBGMControl.Checked = True 'BGMフラグON　終わりチェック対策

        'BGM再生開始

        Dim intPtr As IntPtr = Me.Handle
        Dim intH As Integer = intPtr.ToInt32

        ' The path is wrapped in double quotes so that MCI treats a path with spaces as a single
        ' device name.
        Dim stlTmp1 As String = "open " & Chr(34) & bgmCurFilePath & Chr(34)        'オープン
        mciSendString(stlTmp1, Nothing, Nothing, Nothing)
        ' With "notify", MCI posts its completion message to the window whose handle is passed
        ' here.
        Dim stlTmp2 As String = "play " & Chr(34) & bgmCurFilePath & Chr(34) & " notify"    '再生
        mciSendString(stlTmp2, Nothing, Nothing, intH)
        ' Saves the current track name to the per-user VB settings store; BGMFinalSUB stores an
        ' empty name when playback stops for good.
        SaveSetting("徒然Diary.NP", "bgm", "bgmName", bgmFileNameArray(bgmPos))


    End Sub

    ''' <summary>
    ''' Closes the finished track and chooses what plays next. The track repeats until bgmCtr
    ''' reaches its loop count. Then it moves on, randomly or in order, and resets bgmCtr to 0.
    ''' </summary>
    Private Sub BGMFinalSUB() 'BGM自動再生時，曲が終わった時に次の曲を再生する

        Dim stlTmp1 As String = "close " & Chr(34) & bgmCurFilePath & Chr(34)        'クローズ
        mciSendString(stlTmp1, Nothing, Nothing, Nothing)
        tsBGMControl.Checked = False

        bgmCtr += 1 'プレイカウンタアップ

        ' bgmCtr was already incremented, so with a loop count of 2 the track replays once (bgmCtr
        ' 1) and moves on at bgmCtr 2.
        If bgmCtr < CInt(bgmLoopArray(bgmPos)) Then
            'プレイ回数未満
            BGMStartSub()

        ElseIf bgmCtr = CInt(bgmLoopArray(bgmPos)) Then
            'プレイ回数を超えた場合
            If bgmRandom = 1 Then
                'ランダム再生時
                Dim temp As Integer = bgmPos

                Randomize() '乱数を発生させる 
                ' Rnd returns a value in [0,1), so the result ranges from -1 to bgmKensu-1. The
                ' clamp below folds -1 onto 0, so index 0 is picked from two raw values.
                bgmPos = Int((bgmKensu + 1) * Rnd()) - 1
                If bgmPos < 0 Then bgmPos = 0

                ' Avoids replaying the same track by stepping to the next index, wrapping to 0
                ' past the last one.
                If bgmPos = temp Then
                    bgmPos += 1
                    If bgmPos >= bgmKensu Then bgmPos = 0
                End If

                bgmCtr = 0 'プレイカウンタクリア

                BGMStartSub()
                Exit Sub
            Else
                '通常再生時
                bgmPos += 1 '曲をとばす　0始まり
                bgmCtr = 0 'プレイカウンタクリア

                ' bgmPos is 0-based, so it equals bgmKensu once every track has played.
                If bgmPos < bgmKensu Then
                    BGMStartSub()

                ElseIf bgmLoopFlag = 1 Then
                    '全曲再生終わりでループ再生時
                    bgmPos = 0 '先頭へ
                    BGMStartSub()

                Else
                    '全曲再生終わりでループなしの時
                    '画面上のコントロールを初期化
                    ssLabel4.Text = ""
                    ' Resets the BGM selector to its first entry and clears the saved track, so
                    ' nothing resumes.
                    tsBGMSelect.SelectedIndex = 0
                    bgmPos = 0 'クリア
                    SaveSetting("徒然Diary.NP", "bgm", "bgmName", "")
                End If


            End If

        End If


    End Sub

    ''' <summary>
    ''' Counts down to the next automatic save, 5000 ms per tick, and shows the remaining time. It
    ''' does nothing while autoSaveSw is 0.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim intResult As Boolean = True

        If autoSaveSw = 0 Then Exit Sub

        autoSaveTimer = autoSaveTimer - 5000
        Select Case autoSaveTimer
            Case Is >= 60000
                ' Example: 125000 ms becomes 125 s, shown as 2 minutes (billions) and 5 seconds
                ' (tens_place).
                Dim TmpVal As Short = CShort(autoSaveTimer / 1000)
                Dim billions As Short = Int(TmpVal / 60)
                Dim tens_place As Short = TmpVal - (billions * 60)

                ssLabel1.Text = "自動保存まで" & billions & "分" & tens_place & "秒"
            Case Is > 0
                ssLabel1.Text = "自動保存まで" & CStr(autoSaveTimer / 1000) & "秒"
            ' Only an exact zero reaches the save branch. A save is attempted only when
            ' textUpdateFlag1 marks unsaved text and ImeCondition is False; while ImeCondition is
            ' True the save is skipped.
            Case 0
                Select Case textUpdateFlag1
                    Case intResult
                        Try
                            Select Case ImeCondition
                                Case False
                                    FileUpdateSub()
                                    ssLabel1.Text = "自動保存が終了"
                                Case intResult
                                    ssLabel1.Text = "自動保存をスキップ"
                            End Select
                        Catch ex As Exception
                            ssLabel1.Text = "自動保存が失敗"
                        End Try
                        ' The dirty flag is cleared after a save, a skip or a failure alike.
                        SaveFlagSetSub(False)
                    Case False
                        ssLabel1.Text = "自動保存は不要"
                End Select

                ' Reloads the countdown in milliseconds from the interval in minutes, e.g. 5
                ' minutes gives 300000.
                autoSaveTimer = autoSaveInterval * 60 * 1000  'autoSaveTimerは常に分単位
                Timer2.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Body1 link text is URL-decoded before it is opened; the other two text boxes pass it
    ''' unchanged.
    ''' </summary>
    Private Sub Body1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles Body1.LinkClicked
        'リンクをクリックした時
        Call New HtmlLinkClicked().HtmlLinkClicked(HttpUtility.UrlDecode(e.LinkText))
    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        Call New HtmlLinkClicked().HtmlLinkClicked(e.LinkText)
    End Sub

    Private Sub TZBoardRTB_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles TZBoardRTB.LinkClicked
        Call New HtmlLinkClicked().HtmlLinkClicked(e.LinkText)
    End Sub

    ''' <summary>
    ''' Enables each menu entry for an external program only when its exe exists at the folder saved
    ''' in that program's settings.
    ''' </summary>
    Public Sub menuBarSub()

        'ここに含まれていないメニューのThe NX Softはすべてインストール依存でインストールしている場合は押下可
        If ScheduleSoft = 0 Then
            ' The NX install path is preferred. If it is empty or lacks the exe, the older
            ' TALNOREL_MyPlan path is tried.
            Dim TmpVal As String = GetSetting("TALNOREL_MyPlan.NX", "Startup", "App_Path", "")
            MyPlanProgName = TmpVal & "\TALNOREL_MyPlan.NX.exe"
            If TmpVal = "" OrElse File.Exists(MyPlanProgName) = False Then MyPlanProgName = GetSetting("TALNOREL_MyPlan", "startUp", "App_Path", "") & "\TALNOREL_MyPlan.exe"
            mnMyPlan.Enabled = File.Exists(MyPlanProgName)

        Else

            mnMyPlan.Enabled = False
        End If
        ' ScheduleSoft is converted to Boolean, so any nonzero value enables the schedule menu.
        mnMySchedule.Enabled = ScheduleSoft

        MyGardenProgName = GetSetting("TALNOREL_MyGarden.NX", "startUp", "App_Path", "") & "\TALNOREL_MyGarden.NX.exe"
        mnMyGarden.Enabled = File.Exists(MyGardenProgName)

        IDKeeperNPProgName = GetSetting("TALNOREL_IDKeeper.NP", "Startup", "App_Path", "") & "\TALNOREL_IDKeeper.NX.exe"
        mnIDKeeperNX.Enabled = File.Exists(IDKeeperNPProgName)
    End Sub

    ''' <summary>
    ''' Applies the user's hidden-tool list to the three toolbars, then ties some ToolStrip1 buttons
    ''' to their menu entries. The menu states must be set first by menuBarSub.
    ''' </summary>
    Public Sub ToolbarUnVisibleSub()
        '表示しないツールが指定されている場合，そのツールをunvisibleにする
        'tagが表示非対象のツール
        Call ToolbarUnVisibleEngineSub(ToolStrip1)

        ' This runs after the engine call, which resets every item to visible. A button hidden by
        ' the list stays hidden, and a visible one is hidden when its program is missing.
        If tsMyPlan.Visible = True Then
            tsMyPlan.Visible = mnMyPlan.Enabled
        End If

        If tsMySchedule.Visible = True Then
            ' The schedule buttons are enabled or disabled rather than hidden.
            tsMySchedule.Enabled = mnMySchedule.Enabled
        End If


        tsMySchedule10.Enabled = mnMySchedule.Enabled


        If tsMyGarden.Visible = True Then
            tsMyGarden.Visible = mnMyGarden.Enabled
        End If

        If tsIDKeeperNX.Visible = True Then
            tsIDKeeperNX.Visible = mnIDKeeperNX.Enabled
        End If

        Call ToolbarUnVisibleEngineSub(ToolStrip2)
        Call ToolbarUnVisibleEngineSub(ToolStrip3)

    End Sub

    ''' <summary>
    ''' Makes every item on the strip visible, then hides each item whose Tag equals an entry in
    ''' ToolbarArray.
    ''' </summary>
    Private Sub ToolbarUnVisibleEngineSub(ByRef ToolStrip As ToolStrip)
        For cnt As Integer = 0 To ToolStrip.Items.Count - 1
            ToolStrip.Items.Item(cnt).Visible = True
            ' When ToolbarArray is not an array, or its first entry is empty, nothing is hidden.
            If IsArray(ToolbarArray) Then
                If ToolbarArray(0) <> "" Then
                    For i As Integer = 0 To UBound(ToolbarArray)
                        If ToolStrip.Items.Item(cnt).Tag = ToolbarArray(i) Then
                            ToolStrip.Items.Item(cnt).Visible = False
                            Exit For
                        End If
                    Next
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' L1 and L2 are stacked at the same location (see CalendarInitSub). Entering L1 swaps in L2,
    ''' and leaving L2 swaps back, giving a hover look.
    ''' </summary>
    Private Sub ArrowBtnL_MouseEnterLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrowBtnL1.MouseEnter, _
                                                                                                               ArrowBtnL2.MouseLeave
        ArrowBtnL1.Visible = Not ArrowBtnL1.Visible
        ArrowBtnL2.Visible = Not ArrowBtnL2.Visible
    End Sub

    ''' <summary>
    ''' Only the hover button takes clicks, because it is the one visible while the pointer is over
    ''' the arrow.
    ''' </summary>
    Private Sub ArrowBtnL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrowBtnL2.Click
        Call CalendarMonthCompSub("back")
        Call CalendarMonthNextBackSub()
    End Sub

    Private Sub ArrowBtnR_MouseEnterLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrowBtnR1.MouseEnter, _
                                                                                                              ArrowBtnR2.MouseLeave
        ArrowBtnR1.Visible = Not ArrowBtnR1.Visible
        ArrowBtnR2.Visible = Not ArrowBtnR2.Visible
    End Sub

    Private Sub ArrowBtnR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrowBtnR2.Click
        Call CalendarMonthCompSub("Next")
        Call CalendarMonthNextBackSub()
    End Sub

    ''' <summary>
    ''' Typing or spinning a new year or month only redraws on a click, through the same month
    ''' routine the arrows use.
    ''' </summary>
    Private Sub NumericUpDown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.Click
        Call CalendarMonthNextBackSub()
    End Sub

    Private Sub NumericUpDown3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.Click
        Call CalendarMonthNextBackSub()
    End Sub

    ''' <summary>
    ''' A left click on row 0 (the weekday names) only clears the selection. A click on a day opens
    ''' that day.
    ''' </summary>
    Private Sub Calendar1_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Calendar1.CellMouseClick
        'ちょっと見栄えが良くないので，曜日行を選択不可
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If e.RowIndex = 0 Then
                Calendar1.ClearSelection()
            Else

                If textUpdateFlag1 = True Then
                    Call FileUpdateSub()      '更新判断
                End If
                ' The Tag holds the "yyyy/MM/dd" string written by DateAndPropertyEditSub. A grey
                ' day of the next or previous month sets CurDate to that date, but the grid keeps
                ' the month shown in the spinners.
                CurDate = CDate(Calendar1.CurrentCell.Tag)    'セルのtagプロパティから日付を取得
                DiaryReDisplaySub()
                CalendarReDrawSub()
                ' The guide label is shown only when no "yyyyMMdd.txt" link file exists for the
                ' day in FileLinkFolder.
                FLinkGuideLabel.Visible = IIf(System.IO.File.Exists(FileLinkFolder & CurDate.ToString("yyyyMMdd") & ".txt"), False, True)
                FocusSetSub()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Moves to the year and month in the spinners, keeping CurDate's day where the month allows.
    ''' Pending edits are saved first so that they go to the old date.
    ''' </summary>
    Private Sub CalendarMonthNextBackSub() '月送り戻しルーチン
        If textUpdateFlag1 = True Then
            Call FileUpdateSub()     '更新判断
        End If

        '指定月の最終日を求める　始まり

        Dim startDate As Date
        Dim nextMonth As Date
        Dim lastDay As Integer

        ' The date is built from a "year/month/01" string, which relies on it being read as year,
        ' month, day.
        startDate = CStr(CInt(NumericUpDown2.Value)) & "/" & CStr(CInt(NumericUpDown3.Value)) & "/01"

        '翌月1日から1日戻すことによって指定月末日を算出
        nextMonth = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, startDate))
        ' The last day is the day before the first of the next month. Example: CurDate 2024/03/31
        ' moving to February 2024 gives a last day of 29, so CurDate becomes 2024/2/29.
        lastDay = nextMonth.Day
        '指定月の最終日を求める　終わり

        CurDate = NumericUpDown2.Value & "/" & NumericUpDown3.Value & "/" & IIf(CurDate.Day <= lastDay, CurDate.Day, lastDay)

        '指定月の表示日にうまくいくように修正

        DiaryReDisplaySub()
        CalendarReDrawSub()
        FLinkGuideLabel.Visible = IIf(System.IO.File.Exists(FileLinkFolder & CurDate.ToString("yyyyMMdd") & ".txt"), False, True)
        FocusSetSub()
    End Sub

    ''' <summary>
    ''' Steps the spinners one month, carrying into the year, e.g. back from 2023/1 gives 2022/12.
    ''' Only "back" goes backward; any other value goes forward.
    ''' </summary>
    Private Sub CalendarMonthCompSub(ByVal para As String) '年月の送り戻し
        Select Case para
            Case "back"
                '前月へ
                If NumericUpDown3.Value = 1 Then
                    NumericUpDown2.Value -= 1
                    NumericUpDown3.Value = 12
                Else
                    NumericUpDown3.Value -= 1
                End If
            Case Else
                '翌月へ
                If NumericUpDown3.Value = 12 Then
                    NumericUpDown2.Value += 1
                    NumericUpDown3.Value = 1
                Else
                    NumericUpDown3.Value += 1
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Row 0 holds the weekday names and rows 1 to 6 hold 42 day cells, enough for any month
    ''' layout.
    ''' </summary>
    Private Sub CalendarInitSub()
        'Calendar1の行と列を作成し，行と列の数や幅を変更する
        '行や列の作成には少し時間が掛かるため，それを防ぐための処置
        '空行を事前に作っており，必要な行数だけ表示するようにしている

        '7日表示行　始まり
        'まずはフォントを設定しておく
        Calendar1.DefaultCellStyle.Font = New Drawing.Font("Arial", 10)

        'デフォルトのセルパディングをゼロにする
        Calendar1.DefaultCellStyle.Padding = New Padding(0)

        'デフォルトの中央配置
        Calendar1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        '行・列の基本設定
        Calendar1.RowHeadersVisible = False         '行ヘッダの非表示
        Calendar1.ColumnHeadersVisible = False                 '列ヘッダの非表示
        Calendar1.ScrollBars = ScrollBars.None      'スクロールの非表示
        Calendar1.SelectionMode = DataGridViewSelectionMode.CellSelect      '行選択なしセル単位選択
        Calendar1.AllowUserToOrderColumns = False   'ユーザーによる列の順番入れ替えを禁止する
        Calendar1.AllowUserToAddRows = False        'ユーザーによる行の追加を禁止する
        Calendar1.AllowUserToDeleteRows = False     'ユーザーによる行の削除を禁止する
        Calendar1.ReadOnly = True                   'セルの編集を許可しない
        Calendar1.MultiSelect = False               '複数行の選択を禁止する
        Calendar1.AllowUserToResizeRows = False     'ユーザーによる行のリサイズ許可しない
        Calendar1.AllowUserToResizeColumns = False  'ユーザーによる列のリサイズ許可しない
        Calendar1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None '自動サイズ調整は固定無効
        Calendar1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None '自動サイズ調整は固定無効
        Calendar1.ShowCellToolTips = False          'ヒントを表示しない
        Calendar1.CellBorderStyle = DataGridViewCellBorderStyle.None

        ' CalendarReDrawSub writes to rows 0 to 6 and columns 0 to 6, so these counts must stay at
        ' 7.
        Calendar1.ColumnCount = 7                   '列数を7に
        Calendar1.RowCount = 7                      '行数を7に

        '幅と高さの設定
        For i As Integer = 0 To 6 Step 1
            Calendar1.Columns(i).Width = 32
            Calendar1.Rows(i).Height = 20

        Next


        '並べ替え禁止
        For i As Integer = 0 To 6
            Calendar1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable      '並べ替え禁止
        Next

        '曜日行の設定
        For i As Integer = 0 To 6
            Calendar1.Rows(0).Cells(i).Style.Font = New Font("メイリオ", 8, FontStyle.Regular)
        Next

        ' Stacks each hover arrow on its normal arrow and hides it until the pointer enters.
        ArrowBtnL2.Location = ArrowBtnL1.Location
        ArrowBtnR2.Location = ArrowBtnR1.Location
        ArrowBtnL2.Visible = False
        ArrowBtnR2.Visible = False
        '7日表示行　終わり

    End Sub

    Private Sub Calendar1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendar1.MouseEnter
        ' Shows the month's anniversaries and holidays at the bottom of the grid for 10 seconds.
        ToolTip2.Show(SetToolTip2Function(NumericUpDown2.Value, NumericUpDown3.Value), Calendar1, 0, (Calendar1.Height) - 12, 10000)
    End Sub

    Private Sub Calendar1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calendar1.MouseLeave
        Call ToolTip2.Hide(Me)
    End Sub


    ''' <summary>
    ''' Fills the 49 cells as a single index from 0 to 48, where row = index \ 7 and column = index
    ''' mod 7. Day d of the month sits at index 7 + firstWeekdayNo - 1 + d - 1. The cells before it
    ''' get the previous month's last days and the cells after it get the next month's first days,
    ''' both in grey.
    ''' </summary>
    Public Sub CalendarReDrawSub() 'カレンダー描画ルーチン
        Try

            Dim Tmp As String
            Dim firstWeekdayNo As Integer

            Tmp = NumericUpDown2.Value & "/" & Strings.Format(NumericUpDown3.Value, "00")
            ' Weekday counts from Sunday, so 1 is Sunday and 7 is Saturday. The value is used as
            ' the 1-based column of day 1.
            firstWeekdayNo = (Weekday(CDate(Tmp & "/01"), FirstDayOfWeek.Sunday))

            ' In the Monday-first layout Sunday moves to column 7 and every other day shifts left
            ' by one.
            If CalendarMon = True Then
                If firstWeekdayNo = 1 Then
                    firstWeekdayNo = 7
                Else
                    firstWeekdayNo = firstWeekdayNo - 1
                End If
            End If

            Dim dateS As Date     'その月の初日が格納される変数
            Dim dateE As Date     'その月の末日が格納される変数
            Dim Bdate As Date     '翌月の年月日値

            Dim lastDay As Integer
            Dim loopCtr As Integer
            Dim colCtr As Integer
            Dim rowCtr As Integer

            If CalendarMon = False Then
                'カレンダーの表示順設定　始まり()
                Calendar1.Rows(0).Cells(0).Style.ForeColor = Color.Red
                Calendar1.Rows(0).Cells(5).Style.ForeColor = Color.White
                '土曜
                Calendar1.Rows(0).Cells(6).Style.ForeColor = IIf(DarkMode = True, Color.Aqua, Color.Blue)
            Else
                Calendar1.Rows(0).Cells(0).Style.ForeColor = Color.White

                Calendar1.Rows(0).Cells(5).Style.ForeColor = IIf(DarkMode = True, Color.Aqua, Color.Blue)


                Calendar1.Rows(0).Cells(6).Style.ForeColor = Color.Red
            End If

            If CalendarMon = False Then
                Calendar1.Rows(0).Cells(0).Value = "日"
                Calendar1.Rows(0).Cells(1).Value = "月"
                Calendar1.Rows(0).Cells(2).Value = "火"
                Calendar1.Rows(0).Cells(3).Value = "水"
                Calendar1.Rows(0).Cells(4).Value = "木"
                Calendar1.Rows(0).Cells(5).Value = "金"
                Calendar1.Rows(0).Cells(6).Value = "土"
            Else
                Calendar1.Rows(0).Cells(0).Value = "月"
                Calendar1.Rows(0).Cells(1).Value = "火"
                Calendar1.Rows(0).Cells(2).Value = "水"
                Calendar1.Rows(0).Cells(3).Value = "木"
                Calendar1.Rows(0).Cells(4).Value = "金"
                Calendar1.Rows(0).Cells(5).Value = "土"
                Calendar1.Rows(0).Cells(6).Value = "日"
            End If

            ' Example: June 2024 starts on Saturday, so firstWeekdayNo is 7. Indices 7 to 12 get
            ' May 26 to 31 (lastDay starts at 31 - 6 = 25 and is incremented before use). No cells
            ' are filled when day 1 is in the first column.
            If firstWeekdayNo > 1 Then  '前月分が必要なら
                'その月の初日の前日が終了日
                'その前日を最終日とする
                dateE = CDate(Tmp & "/01").AddDays(-1)
                '月の最終日は初日の前日の日にち
                lastDay = dateE.Day - (firstWeekdayNo - 1)
                For loopCtr = 7 To 7 + firstWeekdayNo - 2 Step 1
                    lastDay = lastDay + 1
                    'セルのデフォルト値はtext,値は日,tagプロパティに日付を追加(祝日の判定のため)
                    DateAndPropertyEditSub(1, loopCtr - 7, lastDay, dateE.ToString("yyyy/MM") & "/" & Strings.Format(lastDay, "00"))
                    'セルをグレーで表示
                    Calendar1.Rows(1).Cells(loopCtr - 7).Style.ForeColor = Color.Gray
                Next
            End If

            dateS = CDate(CStr(CInt(NumericUpDown2.Value)) & "/" & CStr(CInt(NumericUpDown3.Value)) & "/01")
            dateE = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dateS))
            lastDay = dateE.Day
            loopCtr = 0

            ' Continuing the June 2024 example, days 1 to 30 fill indices 13 to 42, so day 1 lands
            ' in row 1, column 6.
            For loopCtr2 As Integer = 7 + firstWeekdayNo - 1 To 7 + firstWeekdayNo - 1 + lastDay - 1 Step 1
                rowCtr = CInt(Int(loopCtr2 / 7))
                colCtr = loopCtr2 - (rowCtr * 7)
                loopCtr = loopCtr + 1

                DateAndPropertyEditSub(rowCtr, colCtr, loopCtr, Tmp & "/" & Strings.Format(loopCtr, "00"))
                Calendar1.Rows(rowCtr).Cells(colCtr).Style.ForeColor = IIf(DarkMode = True, Color.White, Color.Black)
            Next

            Bdate = CDate(Tmp & "/01").AddMonths(1)
            loopCtr = 0

            ' The remaining indices, up to 48, get the next month's days from 1, e.g. July 1 to 6
            ' at indices 43 to 48.
            For loopCtr2 As Integer = 7 + firstWeekdayNo - 1 + lastDay To 48 Step 1
                rowCtr = CInt(Int(loopCtr2 / 7))
                colCtr = loopCtr2 - (rowCtr * 7)
                loopCtr = loopCtr + 1

                DateAndPropertyEditSub(rowCtr, colCtr, loopCtr, Bdate.ToString("yyyy/MM") & "/" & Strings.Format(loopCtr, "00"))
                Calendar1.Rows(rowCtr).Cells(colCtr).Style.ForeColor = Color.Gray
            Next

            Calendar1.ClearSelection()

        Catch ex As Exception
            MsgBox("カレンダー描画中に異常が発生しました", vbCritical, "徒然Diary.NX")
        End Try

    End Sub


    ''' <summary>
    ''' Writes one day cell. It resets the font, stores the day number as text and the date string
    ''' in Tag, and highlights CurDate in pink. Bold marks a day with diary data and underline marks
    ''' a day with an image or video folder. A leading "*" marks an anniversary or holiday.
    ''' </summary>
    Private Sub DateAndPropertyEditSub(ByVal row As Integer, ByVal col As Integer, ByVal day As Integer, ByVal hizuke As String)

        'セルのFONTを再設定
        Calendar1(col, row).Style.Font = New Font(Calendar1.DefaultCellStyle.Font, FontStyle.Regular)

        'セルのデフォルト値はtext,値は日,tagプロパティに日付を追加(祝日の判定のため)
        Calendar1(col, row).Value = CStr(day)
        ' The Tag is read back by the click handler as the cell's date and is the key for every
        ' check below.
        Calendar1(col, row).Tag = hizuke

        '当日を強調　始まり
        Calendar1(col, row).Style.BackColor = IIf(CDate(hizuke) = CurDate, Color.Pink, IIf(DarkMode = True, BaseMiddleColor, Color.White))

        Dim Nen As String
        Dim hizukeTmp As String
        Dim TmpFont As Font

        Nen = CDate(hizuke).ToString("yyyyMMdd")

        ' The style flags are combined with Or, so a day can be both bold and underlined.
        If DiaryDataCheck(Nen) = True Then
            TmpFont = Calendar1(col, row).Style.Font
            Calendar1(col, row).Style.Font = New Font(TmpFont, TmpFont.Style Or FontStyle.Bold)
        End If

        If Directory.Exists(ImageFolder & CDate(hizuke).ToString("yyyyMMdd")) Then
            TmpFont = Calendar1(col, row).Style.Font
            Calendar1(col, row).Style.Font = New Font(TmpFont, TmpFont.Style Or FontStyle.Underline)
        ElseIf Directory.Exists(VideoInfoFolderPath & CDate(hizuke).ToString("yyyyMMdd")) Then
            TmpFont = Calendar1(col, row).Style.Font
            Calendar1(col, row).Style.Font = New Font(TmpFont, TmpFont.Style Or FontStyle.Underline)
        End If

        hizukeTmp = CDate(hizuke).ToString("MM/dd")

        '当日を強調　終わり
        xmlKiNode = xmlKiDoc.SelectSingleNode("//記念日[@date='" & hizukeTmp & "']")
        ' Anniversaries match on month and day only, so they recur every year. They take
        ' precedence, so a cell gets at most one "*".
        If Not (xmlKiNode Is Nothing) Then
            Calendar1(col, row).Value = "*" & Calendar1(col, row).Value
        Else

            Dim xmlHoseiNode As XmlElement
            Dim KokumineigouSyukujitsu As String = New KokuminSyukujitsu(hizuke).SyukujitsuPro

            ' An entry in the correction file for the exact yyyyMMdd date replaces the computed
            ' holiday name with its trimmed text.
            xmlHoseiNode = xmlHoseiDoc.SelectSingleNode("//祝日[@date='" & CDate(hizuke).ToString("yyyyMMdd") & "']")

            If Not (xmlHoseiNode Is Nothing) Then KokumineigouSyukujitsu = xmlHoseiNode.InnerText.Trim
            If KokumineigouSyukujitsu <> "" Then '祝日の場合

                Calendar1(col, row).Value = "*" & Calendar1(col, row).Value
            End If
        End If


    End Sub


    ''' <summary>
    ''' Refreshes the schedule pane only while the memorial tab is selected, then the main display.
    ''' On the first tab it focuses Topics1 if shown, otherwise Body1.
    ''' </summary>
    Public Sub DiaryReDisplaySub()

        If TabControl3.TabCount > 0 Then

            Select Case TabControl3.SelectedTab.Name
                Case Is = "TabPage_Memorial"
                    '再掲示　スケジュール()
                    Call ScheduleDispSub()

            End Select
        End If


        ' This runs after the schedule refresh and before the focus change; both callers redraw
        ' the calendar only after this returns.
        Call MainDispSub()

        Select Case TabControl1.SelectedIndex

            Case Is = 0
                If Topics1.Visible = True Then
                    Topics1.Focus()
                Else
                    Body1.Focus()
                End If
            Case Else
                Body1.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' 国民の祝日とか，登録している記念日をカレンダーの指定した年月にツールチップで表示する
    ''' </summary>
    Function SetToolTip2Function(ByVal nen As String, ByVal tuki As String) As String

        ToolTip2.IsBalloon = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ToolTip2.ToolTipTitle = "記念日と祝日"

        Dim Msg3 As String = ""

        Dim loopCtr As Integer


        ' The day count comes from the spinners, so the loop covers the month currently shown.
        Dim tmpMonth As Integer = Date.DaysInMonth(Convert.ToInt32(NumericUpDown2.Value), Convert.ToInt32(NumericUpDown3.Value))


        For loopCtr = 1 To tmpMonth Step 1 '毎月1日から月末日までループ

            Dim HizukeKiAttribute As String
            Dim MyArrayListKi As New ArrayList

            Dim mydayKi As Integer

            '掲示する日時を変換

            mydayKi = CInt(tuki)
            ' The anniversary key is "MM/dd", the same form DateAndPropertyEditSub looks up.
            HizukeKiAttribute = mydayKi.ToString("00") & "/" & loopCtr.ToString("00")     '属性を設定

            xmlKiNode = xmlKiDoc.SelectSingleNode("//記念日[@date='" & HizukeKiAttribute & "']")

            If Not (xmlKiNode Is Nothing) Then  '記念日が登録されている場合は配列に追加

                Dim tmpArray() As String

                ' Only the text before the first tab is used, and it is split at commas into
                ' separate anniversaries, each right-trimmed.
                tmpArray = xmlKiNode.FirstChild.Value.Split(Microsoft.VisualBasic.vbTab)(0).Split(",") '記念日の内容の部分にはTABは入ってはいけない
                For cntKigou As Integer = 0 To tmpArray.GetUpperBound(0) '記念日と記念日の間はカンマで区切らなければならない
                    MyArrayListKi.Add(RTrim(tmpArray(cntKigou)))
                Next

            End If

            ' The computed holiday gets the "(祝)" prefix, and a correction entry keyed as yyyyMMdd
            ' replaces it with its own name.
            Dim syukujitsu As New KokuminSyukujitsu(nen & "/" & tuki & "/" & loopCtr.ToString("00"))
            Dim KokumineigouSyukujitsu As String = IIf(syukujitsu.SyukujitsuPro = "", "", "(祝)" & syukujitsu.SyukujitsuPro)

            '祝日追加条件式　始まり()
            Dim xmlHoseiNode As XmlElement

            xmlHoseiNode = xmlHoseiDoc.SelectSingleNode("//祝日[@date='" & CInt(nen).ToString("0000") & CInt(tuki).ToString("00") & loopCtr.ToString("00") & "']")

            '祝日追加条件式　終わり
            If Not (xmlHoseiNode Is Nothing) Then KokumineigouSyukujitsu = "(祝)" & xmlHoseiNode.InnerText.Trim
            If KokumineigouSyukujitsu <> "" Then '祝日の場合

                MyArrayListKi.Add(KokumineigouSyukujitsu)

            End If

            '記念日や祝日が存在する場合は実行
            If MyArrayListKi.Count > 0 Then

                ' Each day with entries adds a heading such as "5/3", with each entry below it
                ' indented by five spaces. A month with none returns an empty string.
                Msg3 = Msg3 & tuki & "/" & loopCtr.ToString & vbNewLine

                For Each tmpStr As String In MyArrayListKi


                    Msg3 = Msg3 & New String(" "c, 5) & tmpStr & vbNewLine


                Next tmpStr

            End If

            MyArrayListKi = Nothing

        Next

        Return Msg3

    End Function


End Class
End Namespace
