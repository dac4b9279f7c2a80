Imports TALNOREL_ClassLibrary

''' <summary>
''' 気象状況グラフ（一か月分の気温の推移：３時間毎の気温を線で、最高気温を赤、最低気温を青の点で）
''' </summary>
Public Class frmGraph
    Private CurDate As Date
    ''' <summary>３時間毎の気温（X：月初からの日数、Y：気温）</summary>
    Friend KionPoints As New List(Of PointF)
    ''' <summary>
    ''' The daily maximum and minimum sit at midday of their day, X = d + 0.5.
    ''' </summary>
    Friend MaxPoints As New List(Of PointF)
    Friend MinPoints As New List(Of PointF)

    Public Sub New(ByVal pDate As Date)
        InitializeComponent()
        ' Keeping CurDate on the 1st lets AddMonths move by whole months without clamping a day
        ' such as the 31st.
        CurDate = New Date(pDate.Year, pDate.Month, 1)
        ' 呼び出し元は New の後すぐに Dispose するので、ここでモーダル表示する
        ShowDialog()
    End Sub

    Private Sub frmGraph_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CommonInitializeSub()
        Dim dm As New DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        DataReadSub()
    End Sub

    Private Sub DataReadSub()
        Label1.Text = CurDate.ToString("yyyy年M月") & "の気温の推移"
        KionPoints.Clear()
        MaxPoints.Clear()
        MinPoints.Clear()
        For d As Integer = 0 To Date.DaysInMonth(CurDate.Year, CurDate.Month) - 1
            Dim rec As Dictionary(Of String, String()) = WeatherReadFunction(CurDate.AddDays(d))
            If rec Is Nothing Then Continue For
            For ii As Integer = 0 To 5
                ' Only a numeric third field, the temperature, is plotted; missing or blank hours
                ' are skipped, so the line runs straight between neighbouring readings.
                If rec.ContainsKey(Jikoku(ii)) AndAlso rec(Jikoku(ii)).Length > 2 AndAlso IsNumeric(rec(Jikoku(ii))(2)) Then
                    ' For 15 o'clock on the 3rd, X is 2 + 15/24 = 2.625.
                    KionPoints.Add(New PointF(d + CInt(Jikoku(ii)) / 24, CSng(rec(Jikoku(ii))(2))))
                End If
            Next
            ' Index 0 always exists, because every stored record has at least one value.
            If rec.ContainsKey("MAX") AndAlso IsNumeric(rec("MAX")(0)) Then MaxPoints.Add(New PointF(d + 0.5, CSng(rec("MAX")(0))))
            If rec.ContainsKey("MIN") AndAlso IsNumeric(rec("MIN")(0)) Then MinPoints.Add(New PointF(d + 0.5, CSng(rec("MIN")(0))))
        Next
        Panel1.Invalidate()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics = e.Graphics
        Dim days As Integer = Date.DaysInMonth(CurDate.Year, CurDate.Month)
        Dim left As Integer = 40, top As Integer = 10
        ' The plot area leaves 40 pixels on the left for temperature labels, 10 at the top and
        ' right, and 24 below for day numbers.
        Dim w As Integer = Panel1.ClientSize.Width - left - 10, h As Integer = Panel1.ClientSize.Height - top - 24
        Dim vals = KionPoints.Concat(MaxPoints).Concat(MinPoints).Select(Function(p) p.Y).ToList
        ' 目盛は５度単位で、値の範囲を含む
        Dim vMax As Single = IIf(vals.Count = 0, 40, Math.Ceiling(vals.DefaultIfEmpty.Max / 5 + 0.01) * 5)
        Dim vMin As Single = IIf(vals.Count = 0, -10, Math.Floor(vals.DefaultIfEmpty.Min / 5 - 0.01) * 5)
        ' toPt spreads the day offset across w for the whole month and maps temperature from vMax
        ' at the top down to vMin at the bottom.
        Dim toPt = Function(p As PointF) New PointF(left + w * p.X / days, top + h * (vMax - p.Y) / (vMax - vMin))
        Using pn As New Pen(Color.Silver), f As New Font("Arial", 8)
            For v As Single = vMin To vMax Step 5
                Dim y As Single = toPt(New PointF(0, v)).Y
                g.DrawLine(pn, left, y, left + w, y)
                g.DrawString(v.ToString("0"), f, Brushes.Black, 2, y - 6)
            Next
            For d As Integer = 1 To days
                ' Each vertical line marks the start of day d (offset d-1); labels go under day 1
                ' and every fifth day.
                Dim x As Single = toPt(New PointF(d - 1, 0)).X
                g.DrawLine(pn, x, top, x, top + h)
                If d = 1 OrElse d Mod 5 = 0 Then g.DrawString(d.ToString, f, Brushes.Black, x, top + h + 4)
            Next
        End Using
        Using pn As New Pen(Color.DarkGreen, 2)
            ' DrawLines needs at least two points; the points keep the order they were read, day
            ' by day and hour by hour.
            If KionPoints.Count > 1 Then g.DrawLines(pn, KionPoints.Select(toPt).ToArray)
        End Using
        For Each p As PointF In MaxPoints.Select(toPt)
            g.FillEllipse(Brushes.Red, p.X - 3, p.Y - 3, 6, 6)
        Next
        For Each p As PointF In MinPoints.Select(toPt)
            g.FillEllipse(Brushes.Blue, p.X - 3, p.Y - 3, 6, 6)
        Next
    End Sub

    Private Sub tsBack_Click(sender As Object, e As EventArgs) Handles tsBack.Click
        CurDate = CurDate.AddMonths(-1)
        ' Changing the month rebuilds the points and repaints.
        DataReadSub()
    End Sub

    Private Sub tsNext_Click(sender As Object, e As EventArgs) Handles tsNext.Click
        CurDate = CurDate.AddMonths(1)
        DataReadSub()
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Close()
    End Sub
End Class
