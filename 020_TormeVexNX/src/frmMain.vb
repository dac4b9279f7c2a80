Imports System.IO
Imports System.Text
Imports TALNOREL_ClassLibrary
Imports LandeTo.NX

''' <summary>
''' 健康の記録（一か月分の一覧とグラフ、CSV出力、印刷）
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' After Load this is always the 1st of the displayed month, so AddMonths and the AddDays loop
    ''' stay inside whole months.
    ''' </summary>
    Private CurDate As Date
    ''' <summary>表示中の月の記録（日付順）。項目は HealthReadFunction の並び</summary>
    Friend Records As New List(Of String())
    ''' <summary>
    ''' There are 13 names, one per HealthReadFunction field. Entries 8 to 10 are replaced at load
    ''' by user-set names.
    ''' </summary>
    Private ReadOnly ColName() As String = {"日付", "時刻", "最高血圧", "最低血圧", "脈拍", "体重", "体脂肪率", "体温", "汎用項目1", "汎用項目2", "汎用項目3", "服用薬", "体調・生活状況"}
    ''' <summary>
    ''' This exists only while the mouse is over a help button.
    ''' </summary>
    Private fmHelp As frmHelp

    Public WriteOnly Property cmdTodayPro As String
        Set(ByVal value As String)
            ' Must be set before the form loads. CDate parses with the current culture, and Load
            ' then moves the date to the 1st of the month.
            CurDate = CDate(value)
        End Set
    End Property

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CommonInitializeSub(Me)
        For ii As Integer = 0 To 2
            ' 汎用項目の名称（環境設定：TorbeRa.NP\health\healthName1～3 ＝ 名称/コメント）
            Dim nm As String = Split(GetSetting("TorbeRa.NP", "health", "healthName" & (ii + 1).ToString, "/") & "/", "/")(0)
            ' The setting holds "name/comment". Appending "/" guarantees Split returns an element
            ' 0. "Steps/count" gives "Steps", while the default "/" gives "" and the built-in name
            ' is kept.
            If nm <> "" Then ColName(8 + ii) = nm
        Next
        ' One column per record field, so Rows.Add(rec) fills the cells in order. Sorting is
        ' turned off so rows stay in date order.
        DataGridView1.ColumnCount = ColName.Length
        For ii As Integer = 0 To ColName.Length - 1
            DataGridView1.Columns(ii).HeaderText = ColName(ii)
            DataGridView1.Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' The order matters to GraphColumns. Index 0 is blood pressure (fields 2 and 3), and index
        ' k from 1 plots field k+3, so index 2 plots field 5.
        tsItem.Items.AddRange({"血圧", ColName(4), ColName(5), ColName(6), ColName(7), ColName(8), ColName(9), ColName(10)})
        ' Restored only after the items exist. Selecting it raises SelectedIndexChanged, which
        ' just invalidates the panel.
        tsItem.SelectedIndex = CInt(GetSetting("TorbeRa.NP", "health", "GraphItem", "0"))

        Dim dm As New DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        dm.DarkMode_DataGridView_Sub(DarkMode, DataGridView1, BaseMiddleColor, BaseMiddleColor2)

        CurDate = New Date(CurDate.Year, CurDate.Month, 1)
        DataReadSub()
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveSetting("TorbeRa.NP", "health", "GraphItem", tsItem.SelectedIndex.ToString)
    End Sub

    ''' <summary>
    ''' 表示中の月の記録を読んで一覧に表示する
    ''' </summary>
    Private Sub DataReadSub()
        Label1.Text = CurDate.ToString("yyyy年M月") & "の健康の記録"
        Records.Clear()
        DataGridView1.Rows.Clear()
        ' One file read per day of the month. Days without a file leave a gap in Records, and
        ' Records may end up empty.
        For d As Integer = 0 To Date.DaysInMonth(CurDate.Year, CurDate.Month) - 1
            Dim rec() As String = HealthReadFunction(CurDate.AddDays(d))
            If rec IsNot Nothing Then
                Records.Add(rec)
                DataGridView1.Rows.Add(rec)
            End If
        Next
        Panel1.Invalidate()
    End Sub

    Private Sub tsBack_Click(sender As Object, e As EventArgs) Handles tsBack.Click
        CurDate = CurDate.AddMonths(-1)
        DataReadSub()
    End Sub

    Private Sub tsNext_Click(sender As Object, e As EventArgs) Handles tsNext.Click
        CurDate = CurDate.AddMonths(1)
        DataReadSub()
    End Sub

    Private Sub tsItem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsItem.SelectedIndexChanged
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' グラフに描く項目の列（血圧は最高と最低の２本）
    ''' </summary>
    Friend Function GraphColumns() As Integer()
        ' An index of -1 (nothing selected) is treated like 0, blood pressure.
        If tsItem.SelectedIndex <= 0 Then Return {2, 3}
        Return {tsItem.SelectedIndex + 3}
    End Function

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics = e.Graphics
        Dim days As Integer = Date.DaysInMonth(CurDate.Year, CurDate.Month)
        ' The 40-pixel left margin holds the scale labels, and the 24 pixels at the bottom hold
        ' the day numbers.
        Dim left As Integer = 40, top As Integer = 10
        Dim w As Integer = Panel1.ClientSize.Width - left - 10, h As Integer = Panel1.ClientSize.Height - top - 24
        ' Values from every plotted field go into one list, so the two blood-pressure lines share
        ' a single scale.
        Dim vals As New List(Of Single)
        For Each rec As String() In Records
            For Each c As Integer In GraphColumns()
                If IsNumeric(rec(c)) Then vals.Add(CSng(rec(c)))
            Next
        Next
        ' 目盛：値の範囲の上下に少し余裕を持たせる
        Dim vMax As Single = IIf(vals.Count = 0, 100, vals.DefaultIfEmpty.Max + 5)
        Dim vMin As Single = IIf(vals.Count = 0, 0, vals.DefaultIfEmpty.Min - 5)
        Using pn As New Pen(Color.Silver), f As New Font("Arial", 8)
            ' Five gridlines at quarter heights, each labelled with its value. On the empty scale
            ' the labels read 100, 75, 50, 25 and 0.
            For i As Integer = 0 To 4
                Dim y As Integer = top + h * i \ 4
                g.DrawLine(pn, left, y, left + w, y)
                g.DrawString((vMax - (vMax - vMin) * i / 4).ToString("0"), f, Brushes.Black, 2, y - 6)
            Next
            For d As Integer = 1 To days
                ' Day 1 sits at the left edge and the last day at the right edge, using integer
                ' division. With 30 days and w = 290, day 16 is at 40 + 290*15\29 = 190.
                Dim x As Integer = left + w * (d - 1) \ Math.Max(1, days - 1)
                If d = 1 OrElse d Mod 5 = 0 Then g.DrawString(d.ToString, f, Brushes.Black, x - 6, top + h + 4)
            Next
        End Using
        ' The first field plotted is red; with blood pressure, the second (minimum) is blue.
        Dim lineColor() As Color = {Color.Red, Color.Blue}
        Dim ci As Integer = 0
        For Each c As Integer In GraphColumns()
            Dim pts As New List(Of PointF)
            For Each rec As String() In Records
                If IsNumeric(rec(c)) Then
                    ' The x position comes from the record's own date, so missing days leave gaps.
                    ' The line joins the neighbouring days.
                    Dim d As Integer = CDate(rec(0)).Day
                    ' vMax maps to the top of the plot area and vMin to the bottom.
                    pts.Add(New PointF(left + w * (d - 1) / Math.Max(1, days - 1), top + h * (vMax - CSng(rec(c))) / (vMax - vMin)))
                End If
            Next
            Using pn As New Pen(lineColor(ci), 2)
                ' DrawLines needs at least two points. A single reading is shown only as its dot.
                If pts.Count > 1 Then g.DrawLines(pn, pts.ToArray)
                For Each p As PointF In pts
                    g.FillEllipse(New SolidBrush(lineColor(ci)), p.X - 3, p.Y - 3, 6, 6)
                Next
            End Using
            ci += 1
        Next
    End Sub

    Private Sub tsCSV_Click(sender As Object, e As EventArgs) Handles tsCSV.Click
        Using sf As New SaveFileDialog
            sf.Filter = "CSVファイル(*.csv)|*.csv"
            sf.FileName = "健康の記録" & CurDate.ToString("yyyyMM") & ".csv"
            If sf.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The header uses ColName, including renamed general items. Fields are joined with
            ' commas as they stand and written in Shift_JIS.
            Dim lines As New List(Of String) From {String.Join(",", ColName)}
            For Each rec As String() In Records
                lines.Add(String.Join(",", rec))
            Next
            File.WriteAllLines(sf.FileName, lines, Encoding.GetEncoding("Shift_JIS"))
            MsgBox(Records.Count.ToString & " 件のデータを出力しました。", MsgBoxStyle.Information)
        End Using
    End Sub

    Private Sub tsPrint_Click(sender As Object, e As EventArgs) Handles tsPrint.Click
        ' CaptureScreen runs before frmSinglePrint is created, while this form is still the one on
        ' screen.
        Call CaptureScreen(Me)
        With New frmSinglePrint
            .cmdImgTypePro = 1                   'ｲﾒｰｼﾞの種類(0:ファイル、1:オブジェクト)
            .cmdImageDataPro = HardCopyImage    '印刷するイメージオブジェクト
            .cmdDatePro = Today.ToString("yyyy/MM/dd")
            .cmdCommentDataPro = Label1.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Close()
    End Sub

    Private Sub tsHelp_MouseEnter(sender As Object, e As EventArgs) Handles tsHelp1.MouseEnter, tsHelp2.MouseEnter
        ' A new help window is made on each MouseEnter and disposed on MouseLeave. syoriLink is 1
        ' for tsHelp1 and 2 for tsHelp2.
        fmHelp = New frmHelp
        fmHelp.syoriLink = IIf(sender Is tsHelp1, 1, 2)
        fmHelp.Show(Me)
    End Sub

    Private Sub tsHelp_MouseLeave(sender As Object, e As EventArgs) Handles tsHelp1.MouseLeave, tsHelp2.MouseLeave
        If fmHelp IsNot Nothing Then fmHelp.Dispose()
        fmHelp = Nothing
    End Sub
End Class
