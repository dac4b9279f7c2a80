Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Xunit
Imports DalmeVo.NX

' 010: anniversaries of the year (frmMain as the main window opens it): enter one for a date, list all, drag it to another date.
Public Class DalmeVoTests
    ' Raises a control event the way Windows Forms does (through its protected On... method).
    Private Shared Sub Raise(ctl As Control, name As String, args As EventArgs)
        ' Looks up the protected handler by name and by the exact type of args, so the overload
        ' for that event-args type is invoked.
        ctl.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(ctl, {args})
    End Sub

    <Fact>
    Public Sub EnterListAndDragAnAnniversaryThenTheXmlIsSavedAndHandedBack()
        Dim root = NewRoot()
        Dim xmlFile = root & "kinenbiXmlFile.xml"
        ' Values read inside the callback are collected here and compared only after the window
        ' has closed.
        Dim listed As New List(Of String)
        OnShown(Of frmMain)(
            Sub(f)
                ' 3/5 clicked in the March grid: the input dialog takes one entry
                OnShown(Of frmInput)(Sub(fi)
                                         ' This handler is registered before the click below, so
                                         ' the input dialog that the click opens gets its text and
                                         ' OK.
                                         fi.Controls.OfType(Of TextBox)().First().Text = "結婚記念日"
                                         fi.okBtn.PerformClick()
                                     End Sub)
                ' DataGridView1 holds one grid per month, with index 2 for March; in it, column 4
                ' of row 0 is the 5th.
                Dim march = f.DataGridView1(2)
                march.CurrentCell = march(4, 0)
                Raise(march, "OnCellClick", New DataGridViewCellEventArgs(4, 0))
                ' A date with an anniversary is coloured pink.
                Assert.Equal(Color.Pink, march(4, 0).Style.BackColor)

                f.AllListBtn.PerformClick()
                Pump(300)
                Dim list = Application.OpenForms.OfType(Of frmAllList)().Single().DataGridView1
                ' Each list row gives the date and the text, here "03/05" and "結婚記念日".
                listed.Add(list(0, 0).Value & " " & list(1, 0).Value)

                ' dragged from the list onto 4/10 (without Ctrl: moved)
                Dim april = f.DataGridView1(3)
                ' Column 2 of row 1 in April is the 10th. The drop point is the centre of that
                ' cell in screen coordinates, as DragEventArgs carries them.
                Dim r = april.GetCellDisplayRectangle(2, 1, False)
                Dim p = april.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
                ' The dragged text is "*", the source date, the entry text and its number,
                ' separated by tabs.
                Dim data = New DataObject(DataFormats.Text, "*" & vbTab & "03/05" & vbTab & "結婚記念日" & vbTab & "0")
                ' Key state 0 means no modifier key is held, so the drag over moves the entry.
                Raise(april, "OnDragEnter", New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None))
                Dim over = New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None)
                Raise(april, "OnDragOver", over)
                Assert.Equal(DragDropEffects.Move, over.Effect)
                Raise(april, "OnDragDrop", New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
                ' After the move, the list holds one entry, under 04/10.
                listed.Add(list(0, 0).Value & " " & list(1, 0).Value & " " & list.RowCount)
                ' The source date loses its colour once its only entry has moved away.
                Assert.Equal(Color.Empty, march(4, 0).Style.BackColor)
            End Sub)
        ' as the main window opens it (mnMemorialSub)
        Dim NextForm As New frmMain
        ' KinenbiXMLPath names the file saved on closing, and xmlDocLink is the document handed
        ' back. ShowDialog returns only after the window has closed, and the document is read
        ' after that.
        NextForm.KinenbiXMLPath = xmlFile
        NextForm.xmlDocLink = New XmlDocument
        NextForm.ShowDialog()
        Dim doc = NextForm.xmlDocLink
        NextForm.Dispose()

        Assert.Null(Failure)
        Assert.Equal({"03/05 結婚記念日", "04/10 結婚記念日 1"}, listed)
        ' The node is keyed by its date attribute and holds the text and the number, separated by
        ' a tab.
        Assert.Equal("結婚記念日" & vbTab & "0", doc.SelectSingleNode("//記念日[@date='04/10']").InnerText)
        Dim saved As New XmlDocument
        saved.Load(xmlFile)
        ' The file on disk matches the document handed back: no 03/05, and the entry under 04/10.
        Assert.Null(saved.SelectSingleNode("//記念日[@date='03/05']"))
        Assert.Equal("結婚記念日" & vbTab & "0", saved.SelectSingleNode("//記念日[@date='04/10']").InnerText)
    End Sub
    <Fact>
    Public Sub ADropIsRefusedOnAFullDateAndWhereTheSameTextIs()
        Dim root = NewRoot()
        Dim xmlFile = root & "kinenbiXmlFile.xml"
        ' 01/02 holds five comma-separated entries with five numbers, and 01/03 holds one entry.
        File.WriteAllText(xmlFile, "<?xml version='1.0' encoding='shift_jis'?><記念日Root><記念日 date=""01/02"">a,b,c,d,e" & vbTab & "0,0,0,0,0</記念日>" &
                          "<記念日 date=""01/03"">誕生日" & vbTab & "255</記念日></記念日Root>", Text.Encoding.GetEncoding("Shift_JIS"))
        Dim results As New List(Of String)
        OnShown(Of frmMain)(
            Sub(f)
                Dim jan = f.DataGridView1(0)
                Dim data = New DataObject(DataFormats.Text, "*" & vbTab & "01/03" & vbTab & "誕生日" & vbTab & "255")
                ' In this January grid, columns 1 to 3 of row 0 are 1/2 to 1/4.
                For Each col In {1, 2, 3}          '1/2 (five entries), 1/3 (the source), 1/4 (free)
                    Dim r = jan.GetCellDisplayRectangle(col, 0, False)
                    Dim p = jan.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
                    ' Key state 8 is the Ctrl key, so an allowed drop copies instead of moving.
                    Raise(jan, "OnDragEnter", New DragEventArgs(data, 8, p.X, p.Y, DragDropEffects.All, DragDropEffects.None))
                    Dim over = New DragEventArgs(data, 8, p.X, p.Y, DragDropEffects.All, DragDropEffects.None)
                    Raise(jan, "OnDragOver", over)
                    ' Label1 states why a drop is refused and stays empty when the drop is
                    ' allowed.
                    results.Add(over.Effect.ToString & " " & f.Label1.Text)
                Next
            End Sub)
        Dim NextForm As New frmMain
        NextForm.KinenbiXMLPath = xmlFile
        NextForm.ShowDialog()
        NextForm.Dispose()

        Assert.Null(Failure)
        ' A date already holding five entries refuses the drop. So does the source date, or any
        ' date holding the same text. A free date accepts a copy.
        Assert.Equal({"None ５件登録済みです", "None ドラッグ元、又は同じテキストがあります", "Copy "}, results)
    End Sub
    <Fact>
    Public Sub TheCalendarShowsItsDaysAndTheListItsEntries()
        Dim root = NewRoot()
        Dim xmlFile = root & "kinenbiXmlFile.xml"
        File.WriteAllText(xmlFile, "<?xml version='1.0' encoding='shift_jis'?><記念日Root><記念日 date=""03/05"">結婚記念日" & vbTab & "0</記念日>" &
                          "<記念日 date=""04/10"">誕生日" & vbTab & "0</記念日></記念日Root>", Text.Encoding.GetEncoding("Shift_JIS"))
        Dim width = 0, gridWidth = 0, ink = 0, day31 = ""
        OnShown(Of frmMain)(
            Sub(f)
                Dim jan = f.DataGridView1(0)
                width = jan.Columns.Cast(Of DataGridViewColumn)().Sum(Function(c) c.Width) 'AllCells: as wide as their days, all 7 in the grid
                gridWidth = jan.ClientSize.Width
                day31 = jan(2, 4).FormattedValue                     'the 5th row is the grid's new row: its days show
                f.AllListBtn.PerformClick()
                Pump(300)
                Dim list = Application.OpenForms.OfType(Of frmAllList)().Single().DataGridView1
                'the list painted as on the screen (its CellPainting paints each cell): dark pixels of the first entry
                Dim r = list.GetCellDisplayRectangle(1, 0, False)
                ' Painting into a bitmap through OnPaint runs the list's own cell painting off
                ' screen. Pixels darker than brightness 0.35 inside the first entry's cell are
                ' counted as text.
                Using bmp As New Bitmap(list.Width, list.Height), g = Graphics.FromImage(bmp)
                    list.GetType().GetMethod("OnPaint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {New PaintEventArgs(g, list.ClientRectangle)})
                    For x = r.Left To r.Right - 1
                        For y = r.Top To r.Bottom - 1
                            If bmp.GetPixel(x, y).GetBrightness() < 0.35 Then ink += 1
                        Next
                    Next
                End Using
            End Sub)
        Dim NextForm As New frmMain
        NextForm.KinenbiXMLPath = xmlFile
        NextForm.ShowDialog()
        NextForm.Dispose()

        Assert.Null(Failure)
        ' The summed width must be at least 20 for each of the seven columns and no more than the
        ' grid's client width.
        Assert.InRange(width, 7 * 20, gridWidth)
        Assert.Equal("31", day31)
        ' More than 20 dark pixels shows that the entry text was actually drawn.
        Assert.True(ink > 20, "entry text pixels: " & ink)
    End Sub
    <Fact>
    Public Sub TheDroppedDayKeepsItsColourWhenTheNextDragPassesOver()
        Dim root = NewRoot()
        Dim xmlFile = root & "kinenbiXmlFile.xml"
        File.WriteAllText(xmlFile, "<?xml version='1.0' encoding='shift_jis'?><記念日Root><記念日 date=""01/03"">誕生日" & vbTab & "255</記念日></記念日Root>",
                          Text.Encoding.GetEncoding("Shift_JIS"))
        Dim colour As Color
        OnShown(Of frmMain)(
            Sub(f)
                ' The list is open during the drags, as in normal use.
                f.AllListBtn.PerformClick()
                Pump(300)
                Dim jan = f.DataGridView1(0)
                Dim data = New DataObject(DataFormats.Text, "*" & vbTab & "01/03" & vbTab & "誕生日" & vbTab & "255")
                ' Only the first pass drops; the second only enters 1/5 and drags over it.
                For Each col In {3, 4}             'dropped on 1/4, then the next drag passes over 1/5
                    Dim r = jan.GetCellDisplayRectangle(col, 0, False)
                    Dim p = jan.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
                    Raise(jan, "OnDragEnter", New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None))
                    Raise(jan, "OnDragOver", New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None))
                    If col = 3 Then Raise(jan, "OnDragDrop", New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
                Next
                ' Read after the second pass, so the colour set by the drop on 1/4 must survive a
                ' drag over the next cell.
                colour = jan(3, 0).Style.BackColor
            End Sub)
        Dim NextForm As New frmMain
        NextForm.KinenbiXMLPath = xmlFile
        NextForm.ShowDialog()
        NextForm.Dispose()

        Assert.Null(Failure)
        Assert.Equal(Color.Pink, colour)
    End Sub
End Class
