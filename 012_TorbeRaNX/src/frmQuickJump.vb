' Shows a modal year-at-a-glance date picker shaped like a speech bubble, with twelve month labels
' and twelve 7×7 grids built in code for the year chosen in ComboBox1. Load clears QuickDate,
' hides the designer controls and cuts the window region. Shown animates the height, then builds,
' draws and wires the grids, and only after that lets LoadSw enable the combo and hover handlers.
' Clicking a valid day cell copies its date string into QuickDate and closes the form, so
' QuickDate stays Nothing if the form closes any other way.
Namespace TorbeRa.NX
Public Class frmQuickJump

    ''' <summary>
    ''' Stays False until Shown has finished building the grids, and the combo and hover handlers do
    ''' nothing while it is False. Without it, setting ComboBox1.Text in ScreenEditsUb would trigger
    ''' a redraw of grids that do not exist yet.
    ''' </summary>
    Private LoadSw As Boolean = False

    'ラベルの位置
    Private TopPos As Integer
    ''' <summary>
    ''' TopPos and LeftPos are the top-left corner of the January label, taken from ComboBox1 in
    ''' ScreenEditsUb; every other label and grid is placed relative to it.
    ''' </summary>
    Private LeftPos As Integer

    'ラベルの幅
    Private mmWidth As Integer = 176

    'ラベル、データグリッドのインスタンス生成
    Private mmLabel(11) As Label
    ''' <summary>
    ''' One grid per month, from index 0 for January to 11 for December, each paired with the
    ''' mmLabel of the same index.
    ''' </summary>
    Private DataGridView1(11) As DataGridView

    ''' <summary>
    ''' Arrow geometry for RegionCreateSub: the tip is at (ArmTopX, 0), and its base, ArmBottomWidth
    ''' wide, is centred on ArmBottomX on the line y = ArmHeight, where the rounded body begins.
    ''' </summary>
    Private ArmTopX As Integer
    Private ArmBottomX As Integer
    Private ArmBottomWidth As Integer
    Private ArmHeight As Integer
    ''' <summary>
    ''' Width and height of the square that bounds each corner arc, so the body corners have a
    ''' radius of XY / 2.
    ''' </summary>
    Private XY As Integer

    ''' <summary>
    ''' The constructor itself shows the form modally, so the statement that creates it blocks until
    ''' the form closes; the caller can then read QuickDate.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' The controls are hidden so they stay out of sight during the height animation, and
    ''' ScreenEditsUb shows them again. QuickDate is cleared so that closing with Esc, the close
    ''' button or an invalid click leaves it Nothing.
    ''' </summary>
    Private Sub frmQuickJump_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mmDarkMode As New TALNOREL_ClassLibrary.DarkMode
        mmDarkMode.ControlDarkMode(DarkMode, Me, BaseMiddleColor2, BaseMiddleColor2, BaseLightColor)

        'QuickJump用日付
        QuickDate = Nothing

        ComboBox1.Visible = False
        Label1.Visible = False
        Label2.Visible = False
        HelpBtn.Visible = False

        ' With these values the arrow base runs from x = 40 to x = 100 (70 ∓ 60 \ 2) at y = 90,
        ' and the tip is at the form's top-left corner (0, 0).
        ArmBottomWidth = 60
        ArmHeight = 90
        ArmBottomX = 70
        ArmTopX = 0
        XY = 30
        ' Places the bubble 30 px right of and 100 px below the top-left corner of the Form1
        ' default instance.
        Me.Location = New Point(Form1.Left + 30, Form1.Top + 100)
        ' The region is cut once from the designer height, before Shown shrinks and regrows the
        ' form, so the outline matches the final size.
        RegionCreateSub(Me.Height)
    End Sub

    ''' <summary>
    ''' The background gradient is drawn on every paint through the library's Gradation class.
    ''' </summary>
    Private Sub frmQuickJump_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim clsGradation As New TALNOREL_ClassLibrary.Gradation
        clsGradation.ControlGradation(CType(Me, Object), e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 1)
    End Sub

    ''' <summary>
    ''' The height grows from 100 in steps of 60 px with a 20 ms pause on the UI thread each time; a
    ''' designer height of 400, for example, gives 100, 160, 220, 280, 340, 400.
    ''' </summary>
    Private Sub frmQuickJump_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim scnHeight As Integer = Me.Height
        Dim mmstep As Integer = 60

        For X As Integer = 100 To scnHeight Step mmstep
            Me.Height = X
            System.Threading.Thread.Sleep(20)
        Next

        ScreenEditsUb()

        ' Set last, so the handlers stay idle until the labels, grids and year list all exist.
        LoadSw = True
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub frmQuickJump_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmQuickJump_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        '操作説明書を開いていれば閉じる
        For Each crntForm As Form In Application.OpenForms
            ' Closes the first open form named frmHelp and leaves at once, so the loop does not
            ' keep enumerating OpenForms after Close has changed it.
            If crntForm.Name = "frmHelp" Then
                crntForm.Close()
                Exit Sub
            End If
        Next

    End Sub

    'これ以降併用処理 -----------------------------------------------------------------------------------------------------

    'フォーム初期処理
    Private Sub ScreenEditsUb()

        ' The order matters here. Items must be loaded before Text can select the current year,
        ' and TopPos and LeftPos must be read before the grids are laid out. GetudoAreaInitSub
        ' must run before DataGridViewInitSub because the latter positions the labels, and the
        ' handlers can be attached only once the grids exist.
        ComboBox1.Visible = True
        Label1.Visible = True
        Label2.Visible = True
        HelpBtn.Visible = True

        ComboBox1.Items.Clear()
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList

        ' Lists every year from 1950 to the current one; setting Text to Now.Year then selects the
        ' last item.
        For X As Integer = 1950 To Now.Year
            ComboBox1.Items.Add(X.ToString)
        Next

        ComboBox1.Text = Now.Year

        ' Moves the focus off the drop-down list after setup; the year change handler does the
        ' same after each redraw.
        Label1.Select()

        '位置の基準となる座標をコントロールから取得
        TopPos = ComboBox1.Top + 34
        ' The January label starts 34 px below the top of the combo, in line with its left edge.
        LeftPos = ComboBox1.Left

        '地図設定、DataGridView表示
        GetudoAreaInitSub()
        DataGridViewInitSub()

        '表示
        DatagridViewDrawSub()

        'イベント追加処理---------------------------------------------------

        For mmCount As Integer = 0 To 11
            ' The same three handlers serve all twelve grids, and each one finds its grid through
            ' sender.
            AddHandler DataGridView1(mmCount).CellMouseEnter, AddressOf DataGridView1_CellMouseEnter
            AddHandler DataGridView1(mmCount).CellMouseLeave, AddressOf DataGridView1_CellMouseLeave
            AddHandler DataGridView1(mmCount).CellMouseClick, AddressOf DataGridView1_CellMouseClick
        Next

    End Sub

    'フォーム吹き出し成形要素座標設定
    Private Sub RegionCreateSub(ByVal height1 As Integer)
        Dim mmGraphicsPath As New System.Drawing.Drawing2D.GraphicsPath

        ' The body outline is traced from the top-left corner arc, down the left edge, across the
        ' bottom, up the right edge and back along the top edge to the arrow.
        mmGraphicsPath.StartFigure()
        mmGraphicsPath.AddArc(New System.Drawing.Rectangle(0, ArmHeight, XY, XY), -90, -90)
        mmGraphicsPath.AddLine(0, ArmHeight + XY, 0, height1 - XY)
        mmGraphicsPath.AddArc(New System.Drawing.Rectangle(0, height1 - XY, XY, XY), -180, -90)
        mmGraphicsPath.AddLine(XY, height1, Me.Width - XY, height1)
        mmGraphicsPath.AddArc(New System.Drawing.Rectangle(Me.Width - XY, height1 - XY, XY, XY), -270, -90)
        mmGraphicsPath.AddLine(Me.Width, height1 - XY, Me.Width, ArmHeight + XY)
        mmGraphicsPath.AddArc(New System.Drawing.Rectangle(Me.Width - XY, ArmHeight, XY, XY), 0, -90)
        ' The top edge stops at Width − 100, the mirror of the arrow's right base point x = 100.
        ' GraphicsPath joins this end point to the start of the next line, so the top edge stays
        ' continuous.
        mmGraphicsPath.AddLine(Me.Width - XY, ArmHeight, Me.Width - ArmBottomX - (ArmBottomWidth \ 2), ArmHeight)

        '矢印部
        mmGraphicsPath.AddLine(ArmBottomX + (ArmBottomWidth \ 2), ArmHeight, ArmTopX, 0)
        mmGraphicsPath.AddLine(ArmTopX, 0, ArmBottomX - (ArmBottomWidth \ 2), ArmHeight)

        mmGraphicsPath.AddLine(ArmBottomX - (ArmBottomWidth \ 2), ArmHeight, XY, ArmHeight)
        mmGraphicsPath.CloseFigure()

        'フォームに領域を設定する
        Me.Region = New System.Drawing.Region(mmGraphicsPath)

        'GraphicsPathオブジェクトの破棄
        mmGraphicsPath.Dispose()
    End Sub

    '地図設定初期処理
    Private Sub GetudoAreaInitSub()

        ' Labels get only size and style here; DataGridViewInitSub sets their positions and
        ' DatagridViewDrawSub their text.
        For Lp As Integer = 0 To 11
            mmLabel(Lp) = New Label()                                                           'ラベルインスタンス生成
            mmLabel(Lp).Size = New Size(mmWidth, 20)                                            'ラベルのサイズ(横の大きさは予め定義しておく)
            mmLabel(Lp).BackColor = BaseMiddleColor2                                            'ラベルの色 
            mmLabel(Lp).ForeColor = IIf(DarkMode, Color.White, Color.Black)
            mmLabel(Lp).BorderStyle = BorderStyle.None                                          'ボーダーの形状
            mmLabel(Lp).TextAlign = ContentAlignment.MiddleCenter                               '表示文字を中央に寄せる
            mmLabel(Lp).Font = New Font("Arial", 10)                                            'フォント設定
            Me.Controls.Add(mmLabel(Lp))                                                        'ラベルコントロール追加
        Next

    End Sub

    'DataGridView設定初期処理
    Private Sub DataGridViewInitSub()

        For Lp As Integer = 0 To 11
            DataGridView1(Lp) = New DataGridView()                                              'データグリッドビューインスタンス生成
            ' The name carries a two-digit month index, for example DataGridView1_00 for January.
            DataGridView1(Lp).Name = "DataGridView1_" & Lp.ToString("00")                       'インスタンス名設定
            DataGridView1(Lp).Size = New Size(mmWidth, 113)                                     'データグリッドビューのサイズ
            DataGridView1(Lp).DefaultCellStyle.BackColor = IIf(DarkMode, BaseMiddleColor, Color.White)
            DataGridView1(Lp).DefaultCellStyle.ForeColor = IIf(DarkMode, Color.White, Color.Black)
            Me.Controls.Add(DataGridView1(Lp))                                                  'データグリッドコントロール追加
            DataGridView1(Lp).DefaultCellStyle.Font = New Font("Arial", 10)
            DataGridView1(Lp).DefaultCellStyle.Padding = Nothing
            DataGridView1(Lp).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1(Lp).RowHeadersVisible = False                                         '行ヘッダは表示しない
            DataGridView1(Lp).ColumnHeadersVisible = False                                      '列ヘッダは表示しない
            DataGridView1(Lp).ScrollBars = ScrollBars.None                                      'スクロールバーを表示しない
            DataGridView1(Lp).SelectionMode = DataGridViewSelectionMode.CellSelect              'セルの選択モードはセル選択
            DataGridView1(Lp).AllowUserToOrderColumns = False                                   'カラムの入れ替えはできない
            DataGridView1(Lp).AllowUserToAddRows = False                                        '新しい行の追加をさせない
            DataGridView1(Lp).AllowUserToDeleteRows = False                                     '行の削除はできない
            DataGridView1(Lp).ReadOnly = True                                                   'データグリッドビューセルの編集は不可
            DataGridView1(Lp).MultiSelect = False                                               '複数の行指定をさせない
            DataGridView1(Lp).AllowUserToResizeRows = False                                     'ユーザーによる行の高さの変更をさせない
            DataGridView1(Lp).AllowUserToResizeColumns = False                                  'ユーザーによる列幅の変更をさせない
            DataGridView1(Lp).AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None              '行の自動サイズを無効とする
            DataGridView1(Lp).AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None        '列の自動サイズを無効とする
            DataGridView1(Lp).ShowCellToolTips = False
            DataGridView1(Lp).CellBorderStyle = DataGridViewCellBorderStyle.None                'セルの罫線を無し
            DataGridView1(Lp).BorderStyle = BorderStyle.None

            DataGridView1(Lp).ColumnCount = 7                                      '列数
            DataGridView1(Lp).RowCount = 7                                         '行数

            For Lp1 As Integer = 0 To 6
                ' A 176 × 113 px grid gives column widths of 176 / 7 ≈ 25.1 and row heights of 113
                ' / 7 ≈ 16.1. The Double result is rounded to 25 and 16 when it is stored in the
                ' Integer properties.
                DataGridView1(Lp).Columns.Item(Lp1).Width = DataGridView1(Lp).Width / 7    '列幅は7等分
                DataGridView1(Lp).Rows.Item(Lp1).Height = DataGridView1(Lp).Height / 7  '行幅は7等分
            Next

            For Lp2 As Integer = 0 To 6
                DataGridView1(Lp).Columns(Lp2).SortMode = DataGridViewColumnSortMode.NotSortable    'ソートを禁止する
            Next

            For Lp3 As Integer = 0 To 6
                ' Row 0 is the weekday header and gets a smaller font; every cell handler skips
                ' row 0 for that reason.
                DataGridView1(Lp).Rows(0).Cells(Lp3).Style.Font = New System.Drawing.Font("メイリオ", 8.0!, FontStyle.Regular)
            Next

        Next

        ' Lays the months out as a 3 × 4 block. mmLoopCntT is the block row, mmLoopCnt the column,
        ' and mmIX = row * 4 + column is the month index; June (5), for example, is row 1, column
        ' 1.
        For mmLoopCntT As Integer = 0 To 2
            For mmLoopCnt As Integer = 0 To 3
                Dim mmIX As Integer
                mmIX = (mmLoopCntT * 4) + mmLoopCnt
                If mmIX = 0 Then                                '最初のコントロールの位置を設定
                    mmLabel(0).Left = LeftPos
                    mmLabel(0).Top = TopPos

                    DataGridView1(0).Left = mmLabel(0).Left
                    DataGridView1(0).Top = mmLabel(0).Bottom + 1
                Else

                    If mmLoopCnt = 0 Then                       '最初の右位置を設定
                        mmLabel(mmIX).Left = mmLabel(0).Left
                        DataGridView1(mmIX).Left = mmLabel(0).Left
                    Else
                        ' Each later column starts 4 px right of the previous label, so with
                        ' mmWidth 176 the columns start at LeftPos, +180, +360 and +540.
                        mmLabel(mmIX).Left = mmLabel(mmIX - 1).Right + 4
                        DataGridView1(mmIX).Left = mmLabel(mmIX).Left
                    End If

                    If mmLoopCntT = 0 Then
                        mmLabel(mmIX).Top = mmLabel(0).Top
                        DataGridView1(mmIX).Top = DataGridView1(0).Top
                    Else
                        ' Lower rows start 4 px below the grid directly above (index − 4), and
                        ' each grid sits 1 px under its own label.
                        mmLabel(mmIX).Top = DataGridView1(mmIX - 4).Bottom + 4
                        DataGridView1(mmIX).Top = mmLabel(mmIX).Bottom + 1
                    End If
                End If
            Next
        Next

    End Sub

    '日付設定処理    【併用】
    Sub DatagridViewDrawSub()
        ' Redraws all twelve months for the year in ComboBox1.Text. It is called from
        ' ScreenEditsUb and again on each year change, and it reuses the same grids, so rows 1–6
        ' are reset before the new days are written.
        Dim mmLp As Integer
        Dim mmLp1 As Integer
        Dim mmLp2 As Integer
        Dim mmDateStr As String
        Dim mmWeekday1 As Integer
        Dim mmEndDay As Integer
        Dim mmStartCol As Integer
        Dim mmStartRow As Integer
        Dim mmDayCount As Integer

        '始期設定
        For mmLp = 0 To 11
            ' mmDateStr is the year and a two-digit month joined by "/". Appending "/01" gives the
            ' first of the month for CDate and Weekday.
            mmDateStr = ComboBox1.Text & "/" & (mmLp + 1).ToString("00")      '日付文字列として年月を設定
            mmLabel(mmLp).Text = mmDateStr                                  'ラベルに年月を表示

            '曜日設定
            mmWeekday1 = Weekday(CDate(mmDateStr & "/01"), FirstDayOfWeek.Sunday)

            '月曜開始の場合、曜日を変換
            If CalendarMon Then
                ' Weekday returns 1 for Sunday through 7 for Saturday. For a Monday-first
                ' calendar, Sunday becomes 7 and every other day drops by one, so in both layouts
                ' mmWeekday1 is the 1-based column of the first day of the month.
                If mmWeekday1 = 1 Then mmWeekday1 = 7 Else mmWeekday1 = mmWeekday1 - 1
            End If

            '日曜開始の時の日曜土曜の色指定
            If CalendarMon = False Then
                ' Header colours follow the layout: Sunday is red in column 0 or 6, and Saturday
                ' is blue or aqua in column 6 or 5.
                DataGridView1(mmLp).Rows(0).Cells(0).Style.ForeColor = Color.Red
                DataGridView1(mmLp).Rows(0).Cells(6).Style.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)

            Else        '月曜始まりの場合、土曜が日付列の最後になる

                DataGridView1(mmLp).Rows(0).Cells(5).Style.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
                DataGridView1(mmLp).Rows(0).Cells(6).Style.ForeColor = Color.Red

            End If

            '曜日設定
            If CalendarMon = False Then
                DataGridView1(mmLp).Rows(0).Cells(0).Value = "日"
                DataGridView1(mmLp).Rows(0).Cells(1).Value = "月"
                DataGridView1(mmLp).Rows(0).Cells(2).Value = "火"
                DataGridView1(mmLp).Rows(0).Cells(3).Value = "水"
                DataGridView1(mmLp).Rows(0).Cells(4).Value = "木"
                DataGridView1(mmLp).Rows(0).Cells(5).Value = "金"
                DataGridView1(mmLp).Rows(0).Cells(6).Value = "土"
            Else
                DataGridView1(mmLp).Rows(0).Cells(0).Value = "月"
                DataGridView1(mmLp).Rows(0).Cells(1).Value = "火"
                DataGridView1(mmLp).Rows(0).Cells(2).Value = "水"
                DataGridView1(mmLp).Rows(0).Cells(3).Value = "木"
                DataGridView1(mmLp).Rows(0).Cells(4).Value = "金"
                DataGridView1(mmLp).Rows(0).Cells(5).Value = "土"
                DataGridView1(mmLp).Rows(0).Cells(6).Value = "日"
            End If

            'クリア
            For mmLp1 = 0 To 6
                For mmLp2 = 1 To 6
                    DataGridView1(mmLp)(mmLp1, mmLp2).Value = Nothing
                    DataGridView1(mmLp)(mmLp1, mmLp2).Style.BackColor = Nothing
                Next
            Next

            '日付表示
            Dim mmdate2 As Date = CDate(mmDateStr & "/01")
            ' Adding one month to the first and stepping back one day gives the last day of the
            ' month, so mmEndDay is 28 to 31, with leap years handled by Date.
            mmdate2 = mmdate2.AddMonths(1)
            mmdate2 = mmdate2.AddDays(-1)
            mmEndDay = mmdate2.Day

            mmDayCount = 0
            ' Cells are numbered row by row from 0 with row 0 as the header, so index 7 +
            ' mmWeekday1 − 1 is the first day's cell in row 1. With mmWeekday1 = 4 and 31 days,
            ' the indexes run from 10 to 40: day 1 lands at row 1, column 3 and day 31 at row 5,
            ' column 5. The latest start (mmWeekday1 = 7 with 31 days) ends at index 43, which is
            ' row 6, column 1, still inside the seven rows.
            For mmLp1 = 7 + mmWeekday1 - 1 To 7 + mmWeekday1 - 1 + mmEndDay - 1
                mmStartRow = Int(mmLp1 / 7)
                mmStartCol = mmLp1 - (mmStartRow * 7)
                mmDayCount = mmDayCount + 1         '日付カウンタ
                DataGridView1(mmLp)(mmStartCol, mmStartRow).Value = mmDayCount.ToString
                ' Tag holds the full date string, year/MM/dd. It is what a click returns and what
                ' is compared with CurDate.
                DataGridView1(mmLp)(mmStartCol, mmStartRow).Tag = mmDateStr & "/" & mmDayCount.ToString("00")

                DataGridView1(mmLp).Rows(mmStartRow).Cells(mmStartCol).Style.ForeColor = IIf(DarkMode, Color.White, Color.Black)

                ' The cell matching CurDate gets an Aqua background, and the hover and click
                ' handlers recognise that cell by the colour alone.
                If CDate(DataGridView1(mmLp)(mmStartCol, mmStartRow).Tag) = CurDate Then   'フォームの日付と同じ時、背景色を水色化
                    DataGridView1(mmLp).Rows(mmStartRow).Cells(mmStartCol).Style.BackColor = IIf(DarkMode, Color.Aqua, Color.Aqua)
                End If

            Next

            ' Removes the default current-cell selection so that no day looks selected after
            ' drawing.
            DataGridView1(mmLp).ClearSelection()       'セルの選択を解除する

        Next

    End Sub

    '年月コンボボックス
    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged
        ' Ignored during setup (see LoadSw). After a redraw, the focus is moved off the combo
        ' again.
        If LoadSw = True Then
            DatagridViewDrawSub()
            Label1.Select()
        End If
    End Sub

    'CellMouseEnter
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs)

        ' The hover highlight applies only to non-header cells that show a day and have no
        ' background yet. Comparing an empty Value with "" counts as equal, so blank cells are
        ' skipped, and the Aqua current-date cell keeps its colour and gets no hand cursor.
        If LoadSw = True Then
            If e.RowIndex <> 0 Then

                Dim mmDataGridView As DataGridView = CType(sender, DataGridView)

                mmDataGridView.Cursor = Cursors.Default
                If mmDataGridView(e.ColumnIndex, e.RowIndex).Value <> "" Then
                    If mmDataGridView(e.ColumnIndex, e.RowIndex).Style.BackColor = Nothing Then
                        mmDataGridView(e.ColumnIndex, e.RowIndex).Style.BackColor = IIf(DarkMode, Color.Lime, Color.GreenYellow)
                        mmDataGridView.Cursor = Cursors.Hand
                    End If
                End If
            End If
        End If

    End Sub

    'CellMouseLeave
    Private Sub DataGridView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)

        If LoadSw = True Then
            If e.RowIndex <> 0 Then

                Dim mmDataGridView As DataGridView = CType(sender, DataGridView)

                ' On leave, a day cell's background is reset to none, except for the Aqua
                ' current-date cell, which undoes the hover highlight.
                If mmDataGridView(e.ColumnIndex, e.RowIndex).Value <> Nothing Then
                    If mmDataGridView(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Aqua Then
                        'このセルは本日Cellため、色を戻さない
                    Else
                        mmDataGridView(e.ColumnIndex, e.RowIndex).Style.BackColor = Nothing
                    End If
                End If
            End If
        End If

    End Sub

    'CellMouseClick
    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        ' Clicking a blank cell or the current-date cell is rejected with a message. Any other day
        ' writes its Tag to QuickDate and closes the form, which returns control to the code that
        ' created it.
        If Not e.RowIndex = 0 Then

            Dim mmDataGridView As DataGridView = CType(sender, DataGridView)

            If mmDataGridView(e.ColumnIndex, e.RowIndex).Value = Nothing _
            OrElse mmDataGridView(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Aqua Then
                mmDataGridView(e.ColumnIndex, e.RowIndex).Selected = False
                MsgBox("このセルの選択は無効です", MsgBoxStyle.Information, "徒然Diary.NX")
            Else
                'クリック時日付を設定して閉じる
                QuickDate = mmDataGridView(e.ColumnIndex, e.RowIndex).Tag

                Close()
            End If

        End If
    End Sub

    '操作説明 ----------------------------------------------------------------------------------

    '■フォームコントロールマウスオーバー処理
    Private Sub HelpBtn_MouseEnter(sender As Object, e As EventArgs) Handles HelpBtn.MouseEnter
        ' Swaps in ErrorImage as the hover image; the leave handler restores InitialImage.
        HelpBtn.Image = HelpBtn.ErrorImage
    End Sub

    '■フォームコントロールマウスオーバー処理
    Private Sub HelpBtn_MouseLeave(sender As Object, e As EventArgs) Handles HelpBtn.MouseLeave
        HelpBtn.Image = HelpBtn.InitialImage
    End Sub

    '■フォームコントロールクリック
    Private Sub HelpBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles HelpBtn.MouseClick
        ' Opens the help page at this anchor as a non-modal window owned by this form; FormClosing
        ' closes it when this form closes.
        Dim Help1Form As New TALNOREL_Help.NX.frmHelp
        Help1Form.cmdLinkAddress = "Benri.htm#0090"
        Help1Form.Show(Me)
    End Sub

End Class
End Namespace
