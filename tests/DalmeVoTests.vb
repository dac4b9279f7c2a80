Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Xunit
Imports DalmeVo.NX

' 010: anniversaries of the year (frmMain as the main window opens it): enter one for a date, list all, drag it to another date.
Public Class DalmeVoTests
    ' Raises a control event the way Windows Forms does (through its protected On... method).
    Private Shared Sub Raise(ctl As Control, name As String, args As EventArgs)
        ctl.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(ctl, {args})
    End Sub

    <Fact>
    Public Sub EnterListAndDragAnAnniversaryThenTheXmlIsSavedAndHandedBack()
        Dim root = NewRoot()
        Dim xmlFile = root & "kinenbiXmlFile.xml"
        Dim listed As New List(Of String)
        OnShown(Of frmMain)(
            Sub(f)
                ' 3/5 clicked in the March grid: the input dialog takes one entry
                OnShown(Of frmInput)(Sub(fi)
                                         fi.Controls.OfType(Of TextBox)().First().Text = "結婚記念日"
                                         fi.okBtn.PerformClick()
                                     End Sub)
                Dim march = f.DataGridView1(2)
                march.CurrentCell = march(4, 0)
                Raise(march, "OnCellClick", New DataGridViewCellEventArgs(4, 0))
                Assert.Equal(Color.Pink, march(4, 0).Style.BackColor)

                f.AllListBtn.PerformClick()
                Pump(300)
                Dim list = Application.OpenForms.OfType(Of frmAllList)().Single().DataGridView1
                listed.Add(list(0, 0).Value & " " & list(1, 0).Value)

                ' dragged from the list onto 4/10 (without Ctrl: moved)
                Dim april = f.DataGridView1(3)
                Dim r = april.GetCellDisplayRectangle(2, 1, False)
                Dim p = april.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
                Dim data = New DataObject(DataFormats.Text, "*" & vbTab & "03/05" & vbTab & "結婚記念日" & vbTab & "0")
                Raise(april, "OnDragEnter", New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None))
                Dim over = New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None)
                Raise(april, "OnDragOver", over)
                Assert.Equal(DragDropEffects.Move, over.Effect)
                Raise(april, "OnDragDrop", New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
                listed.Add(list(0, 0).Value & " " & list(1, 0).Value & " " & list.RowCount)
                Assert.Equal(Color.Empty, march(4, 0).Style.BackColor)
            End Sub)
        ' as the main window opens it (mnMemorialSub)
        Dim NextForm As New frmMain
        NextForm.KinenbiXMLPath = xmlFile
        NextForm.xmlDocLink = New XmlDocument
        NextForm.ShowDialog()
        Dim doc = NextForm.xmlDocLink
        NextForm.Dispose()

        Assert.Null(Failure)
        Assert.Equal({"03/05 結婚記念日", "04/10 結婚記念日 1"}, listed)
        Assert.Equal("結婚記念日" & vbTab & "0", doc.SelectSingleNode("//記念日[@date='04/10']").InnerText)
        Dim saved As New XmlDocument
        saved.Load(xmlFile)
        Assert.Null(saved.SelectSingleNode("//記念日[@date='03/05']"))
        Assert.Equal("結婚記念日" & vbTab & "0", saved.SelectSingleNode("//記念日[@date='04/10']").InnerText)
    End Sub
End Class
