Imports System.IO
Imports System.Text
Imports Xunit
Imports TormeVex.NX

' 020: the health graph window (as the main window's 健康の記録 menu opens it) reads the records the input (017) saved.
Public Class TormeVexTests
    ' Mono's file dialog (a managed form): the path goes into the file name box, then the dialog's OK.
    Private Shared Sub AnswerFileDialog(path As String)
        ' The timer's ticks run inside the file dialog's own modal loop, so this must be armed
        ' before the click that opens the dialog, and it polls every 100 ms until the dialog is
        ' visible.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' The open forms are copied first, so clicking OK, which closes
                                ' the dialog and changes Application.OpenForms, cannot disturb the
                                ' loop.
                                For Each f As Form In New ArrayList(Application.OpenForms)
                                    If f.GetType().FullName.Contains("DialogForm") AndAlso f.Visible Then
                                        ' Stopping before acting means a tick during the OK
                                        ' processing cannot type into the dialog a second time.
                                        tm.Stop()
                                        ' The exact-type filter leaves out ComboBox subclasses,
                                        ' and Last takes the final plain ComboBox of the form's
                                        ' controls as the file name box.
                                        f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = path
                                        CType(f.AcceptButton, Button).PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' The handler is armed before ShowDialog because ShowDialog blocks until the armed action
    ''' clicks OK. Values fill DataBox slots in order, so the two-value call below leaves the later
    ''' boxes empty.
    ''' </summary>
    Private Shared Sub InputHealth(day As String, values As String())
        OnShown(Of TelveVex.NX.frmHealthInput)(Sub(f)
                                                    For i = 0 To values.Length - 1
                                                        f.DataBox(i).Text = values(i)
                                                    Next
                                                    f.okBtn.PerformClick()
                                                End Sub)
        Dim frmHealthInput As New TelveVex.NX.frmHealthInput(New Point(0, 100), 60)
        ' The day passed here is the date each record is saved under, as the CSV rows asserted
        ' below show.
        frmHealthInput.cmdTodayPro = day
        frmHealthInput.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        frmHealthInput.Dispose()
    End Sub

    <Fact>
    Public Sub InputRecordsAreListedGraphedAndWrittenToCsv()
        ' A fresh data root means records from other tests are not counted.
        Dim root = NewRoot()
        InputHealth("2026/11/03", {"07:00", "130", "85", "70", "60.5"})
        InputHealth("2026/11/20", {"07:10", "124", "80", "", "60.1"})
        ' This record lies in a later month than the day the main window opens on, and the
        ' assertions expect only the first two records in the grid and in the CSV.
        InputHealth("2026/12/01", {"07:10", "120"})
        Dim csv = root & "health.csv"
        Dim rows As Integer, graphed As String = ""
        ' Everything happens in one callback, because the modal window is closed once the callback
        ' returns.
        OnShown(Of frmMain)(Sub(f)
                                rows = f.DataGridView1.RowCount
                                f.tsItem.SelectedIndex = 2          '体重
                                graphed = String.Join(",", f.GraphColumns())
                                ' Drawing the panel into a bitmap makes the graph paint, so a
                                ' drawing error is caught as Failure.
                                f.Panel1.DrawToBitmap(New Bitmap(f.Panel1.Width, f.Panel1.Height), f.Panel1.ClientRectangle)
                                ' Armed before the CSV click, since the save dialog opens inside
                                ' PerformClick.
                                AnswerFileDialog(csv)
                                f.tsCSV.PerformClick()
                            End Sub)
        Dim NextForm As New TormeVex.NX.frmMain
        NextForm.cmdTodayPro = "2026/11/25"
        NextForm.ShowDialog()
        NextForm.Dispose()

        ' Failure holds any exception from a callback, including a failed assertion inside one.
        Assert.Null(Failure)
        Assert.Equal(2, rows)
        Assert.Equal("5", graphed)
        Dim lines = File.ReadAllLines(csv, Encoding.GetEncoding("Shift_JIS"))
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("日付,時刻,最高血圧,最低血圧,脈拍,体重", lines(0))
        ' The empty pulse stays an empty field, and the columns after weight are written empty.
        Assert.Equal("2026/11/03,07:00,130,85,70,60.5,,,,,,,", lines(1))
        Assert.Equal("2026/11/20,07:10,124,80,,60.1,,,,,,,", lines(2))
        Assert.Contains("2 件のデータを出力しました。", Messages)
        ' The weight item chosen above is kept as the GraphItem setting.
        Assert.Equal("2", GetSetting("TorbeRa.NP", "health", "GraphItem"))
    End Sub
    <Fact>
    Public Sub PrintHandsTheCapturedWindowToThePrintDialog()
        Dim root = NewRoot()
        Dim panel, form As Color
        Dim drawn As Stopwatch = Nothing
        ' The capture copies the screen, so the print is clicked 200 ms after the graph panel last drew.
        OnShown(Of frmMain)(Sub(f)
                                OnShown(Of LandeTo.NX.frmSinglePrint)(Sub(p)
                                                                          ' Pixels 2 px inside the panel's top-left corner and
                                                                          ' 3 px below its bottom, in the form's client
                                                                          ' coordinates, sample the panel and the window
                                                                          ' background.
                                                                          panel = HardCopyImage.GetPixel(f.Panel1.Left + 2, f.Panel1.Top + 2)
                                                                          form = HardCopyImage.GetPixel(f.Panel1.Left + 2, f.Panel1.Bottom + 3)
                                                                      End Sub)
                                f.tsPrint.PerformClick()
                            End Sub, ready:=Function(f)
                                                ' Ready is called on each 50 ms tick. The first call
                                                ' hooks Paint and forces a repaint, and each paint
                                                ' restarts the watch, so ready turns true once 200
                                                ' ms pass with no paint.
                                                If drawn Is Nothing Then
                                                    drawn = New Stopwatch()
                                                    AddHandler f.Panel1.Paint, Sub() drawn.Restart()
                                                    f.Refresh()
                                                End If
                                                Return drawn.ElapsedMilliseconds > 200
                                            End Function)
        Dim NextForm As New TormeVex.NX.frmMain
        NextForm.cmdTodayPro = "2026/11/25"
        NextForm.ShowDialog()
        NextForm.Dispose()
        Assert.Null(Failure)
        Assert.Equal(Color.White.ToArgb(), panel.ToArgb())            'the graph panel where it is in the window
        Assert.Equal(NextForm.BackColor.ToArgb(), form.ToArgb())
    End Sub
End Class
