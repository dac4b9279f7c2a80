Imports Xunit
Imports TorbeRaWeather.NX

' TorbeRaWeather.NX: list and graph of the weather-condition records that the input (017 frmWeatherInput) saves.
Public Class TorbeRaWeatherTests
    ''' <summary>
    ''' Fills row 1 of frmWeatherInput for one day and saves it. In kion + 2, VB converts the string
    ''' to a number and adds, so "8.5" gives 10.5 and "6" gives 8.
    ''' </summary>
    Private Shared Sub InputWeather(day As String, tenki As String, kion As String, max As String, min As String)
        OnShown(Of TelveVex.NX.frmWeatherInput)(Sub(f)
                                                     f.TenkiBox(1).SelectedItem = tenki
                                                     f.KazeBox(1).SelectedItem = "南"
                                                     f.KionBox(1).Text = kion
                                                     f.KionBox(2).Text = kion + 2
                                                     f.KionBox(6).Text = max
                                                     f.KionBox(7).Text = min
                                                     f.tsSave.PerformClick()
                                                 End Sub)
        Dim frmWeatherInput As New TelveVex.NX.frmWeatherInput(New Point(0, 100), 60)
        frmWeatherInput.cmdTodayPro = day
        frmWeatherInput.ShowDialog()
        frmWeatherInput.Dispose()
    End Sub

    <Fact>
    Public Sub InputConditionsAreListedAndGraphedForTheMonth()
        Dim root = NewRoot()
        InputWeather("2026/12/02", "曇り", "8.5", "12.0", "3.0")
        InputWeather("2026/12/10", "雨", "6", "9.5", "")
        InputWeather("2027/01/01", "晴れ", "1", "", "")
        Dim rows As New List(Of String)
        OnShown(Of frmList)(Sub(f)
                                For Each r As DataGridViewRow In f.DataGridView1.Rows
                                    ' Reads columns 0, 2, 7 and 8 of each row: the date with
                                    ' weekday, the weather/wind/temperature text, the high and the
                                    ' low.
                                    rows.Add(r.Cells(0).Value & "|" & r.Cells(2).Value & "|" & r.Cells(7).Value & "|" & r.Cells(8).Value)
                                Next
                            End Sub)
        ' Both windows open on December 2026, so the January record is reached only through
        ' tsNext.
        Dim CurDate = #12/15/2026#
        Dim frmWeatherList As New TorbeRaWeather.NX.frmList(CurDate)
        frmWeatherList.Dispose()

        Dim graphed As String = ""
        OnShown(Of frmGraph)(Sub(f)
                                 ' Rendering the panel off-screen runs its painting before the
                                 ' point lists are read.
                                 f.Panel1.DrawToBitmap(New Bitmap(f.Panel1.Width, f.Panel1.Height), f.Panel1.ClientRectangle)
                                 graphed = String.Join(" ", f.KionPoints.Select(Function(p) p.X & ":" & p.Y)) & " / " &
                                           String.Join(" ", f.MaxPoints.Select(Function(p) p.Y)) & " / " & String.Join(" ", f.MinPoints.Select(Function(p) p.Y))
                                 f.tsNext.PerformClick()
                                 graphed &= " / next " & f.KionPoints.Count
                             End Sub)
        Dim frmWeatherGraph As New TorbeRaWeather.NX.frmGraph(CurDate)
        frmWeatherGraph.Dispose()

        Assert.Null(Failure)
        ' Only December rows are listed. A blank low gives an empty cell, and "12.0" keeps the
        ' form it was typed in.
        Assert.Equal({"12/2(水)|曇り 南 8.5℃|12.0℃|3.0℃", "12/10(木)|雨 南 6℃|9.5℃|"}, rows)
        ' Rows 1 and 2 of a day sit at X = day - 1 + 0.375 and day - 1 + 0.5, so 12/2 gives 1.375
        ' and 1.5, and Y is the temperature. The low list has only 12/2, because 12/10's low was
        ' blank, and January shows its two points.
        Assert.Equal("1.375:8.5 1.5:10.5 9.375:6 9.5:8 / 12 9.5 / 3 / next 2", graphed)
    End Sub
End Class
