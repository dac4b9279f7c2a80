Imports TALNOREL_ClassLibrary

''' <summary>
''' 気象状況リスト（一か月分。一日一行：各時刻の天気・風・気温、最高・最低気温、コメント）
''' </summary>
Public Class frmList
    Private CurDate As Date

    Public Sub New(ByVal pDate As Date)
        InitializeComponent()
        CurDate = New Date(pDate.Year, pDate.Month, 1)
        ' 呼び出し元は New の後すぐに Dispose するので、ここでモーダル表示する
        ShowDialog()
    End Sub

    Private Sub frmList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CommonInitializeSub()
        DataGridView1.ColumnCount = 10
        DataGridView1.Columns(0).HeaderText = "日付"
        For ii As Integer = 0 To 5
            ' CInt drops the leading zero, so "06" heads its column as "6時".
            DataGridView1.Columns(ii + 1).HeaderText = CInt(Jikoku(ii)).ToString & "時"
        Next
        DataGridView1.Columns(7).HeaderText = "最高気温"
        DataGridView1.Columns(8).HeaderText = "最低気温"
        DataGridView1.Columns(9).HeaderText = "コメント"
        DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        For Each c As DataGridViewColumn In DataGridView1.Columns
            ' With sorting off, clicking a header never reorders the rows, which stay in date
            ' order.
            c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Dim dm As New DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        dm.DarkMode_DataGridView_Sub(DarkMode, DataGridView1, BaseMiddleColor, BaseMiddleColor2)
        ListEditSub()
    End Sub

    Private Sub ListEditSub()
        Label1.Text = CurDate.ToString("yyyy年M月") & "の気象状況"
        DataGridView1.Rows.Clear()
        For d As Integer = 0 To Date.DaysInMonth(CurDate.Year, CurDate.Month) - 1
            Dim rec As Dictionary(Of String, String()) = WeatherReadFunction(CurDate.AddDays(d))
            ' A day with no record file gets no row, so the grid can have fewer rows than the
            ' month has days.
            If rec Is Nothing Then Continue For
            Dim row(9) As String
            row(0) = CurDate.AddDays(d).ToString("M/d(ddd)")
            For ii As Integer = 0 To 5
                If rec.ContainsKey(Jikoku(ii)) Then
                    Dim w() As String = rec(Jikoku(ii))
                    ' 例：「晴れ 北 3.5℃」
                    row(ii + 1) = String.Join(" ", w.Take(2).Where(Function(s) s <> "")) &
                                  IIf(w.Length > 2 AndAlso w(2) <> "", " " & w(2) & "℃", "")
                End If
            Next
            ' Unlike the graph, this makes no numeric check, so any stored value is shown with ℃
            ' added.
            If rec.ContainsKey("MAX") Then row(7) = rec("MAX")(0) & "℃"
            If rec.ContainsKey("MIN") Then row(8) = rec("MIN")(0) & "℃"
            If rec.ContainsKey("COMMENT") Then row(9) = rec("COMMENT")(0)
            ' Cells not set above stay Nothing and show as empty.
            DataGridView1.Rows.Add(row)
        Next
    End Sub

    Private Sub tsBack_Click(sender As Object, e As EventArgs) Handles tsBack.Click
        CurDate = CurDate.AddMonths(-1)
        ' Changing the month clears and rebuilds the grid.
        ListEditSub()
    End Sub

    Private Sub tsNext_Click(sender As Object, e As EventArgs) Handles tsNext.Click
        CurDate = CurDate.AddMonths(1)
        ListEditSub()
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Close()
    End Sub
End Class
