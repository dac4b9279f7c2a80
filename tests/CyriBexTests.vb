Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Xunit
Imports CyriBex.NX

' 005: file links of a day (shown by the main window and the viewers), link repair and link search.
Public Class CyriBexTests
    ''' <summary>
    ''' Link files are written and read in the same encoding, so the Japanese labels survive the
    ''' round trip.
    ''' </summary>
    Private Shared ReadOnly SJis As Encoding = Encoding.GetEncoding("Shift_JIS")

    ' One link file of a day as the main window writes it: type TAB label TAB path, Shift_JIS.
    Friend Shared Sub WriteLinks(root As String, ymd As String, ParamArray lines() As String)
        Directory.CreateDirectory(root & "FileLinkFolder")
        ' Lines are joined with CRLF and the file ends with one, so two links make two lines plus
        ' a final line break. The file is named by the day as yyyyMMdd.
        File.WriteAllText(root & "FileLinkFolder\" & ymd & ".txt", String.Join(vbCrLf, lines) & vbCrLf, SJis)
    End Sub

    Private Shared Function ReadLinks(root As String, ymd As String) As String
        Return File.ReadAllText(root & "FileLinkFolder\" & ymd & ".txt", SJis)
    End Function

    ' The window asks first and then searches (in Shown): act runs once the repair menu shows.
    Private Shared Sub OnSearched(act As Action(Of frmLinkRepair))
        ' A Windows Forms timer ticks on the UI thread, so it keeps polling while the repair
        ' window runs its own message loop.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As frmLinkRepair In Application.OpenForms.OfType(Of frmLinkRepair)()
                                    ' A visible GroupBox1 is taken as the sign that the search has
                                    ' finished and the repair menu shows.
                                    If f.GroupBox1.Visible Then
                                        ' The timer is stopped before act runs, so a later tick
                                        ' cannot run act a second time.
                                        tm.Stop()
                                        Try
                                            act(f)
                                        Catch ex As Exception
                                            ' An exception thrown inside a Tick handler would not
                                            ' reach the test method, so it is kept in Failure.
                                            ' Each test checks that Failure is Nothing once the
                                            ' window has closed.
                                            Failure = ex
                                        End Try
                                        ' act may already have closed the form. Closing it here
                                        ' ends the window, so the code waiting on it can continue.
                                        If Not f.IsDisposed Then f.Close()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ' A click on a grid row, as the mouse gives it.
    Private Shared Sub ClickRow(f As frmLinkRepair, row As Integer)
        ' OnCellMouseClick is protected, so it is reached through reflection. This raises
        ' CellMouseClick as a real click would: left button, one click, column 0 of the given row.
        Dim m = GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        m.Invoke(f.DataGridView1, {New DataGridViewCellMouseEventArgs(0, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
    End Sub

    <Fact>
    Public Sub LinksOfADayAreShownWithTheirIcons()
        Dim root = NewRoot()
        Dim folder = root & "docs"
        Directory.CreateDirectory(folder)
        ' The file holds two links for three labels: a diary link whose path is a date, and a link
        ' to a folder that exists.
        WriteLinks(root, "20240315", "diary" & vbTab & "お花見の日" & vbTab & "2023/04/01", "folder" & vbTab & "書類" & vbTab & folder)

        'as the main window's Module1 shows a day (FileLinkReadAndDisp, then FileLinkIconSetSub)
        Dim labels = {New LinkLabel With {.Text = "old", .Tag = "x"}, New LinkLabel, New LinkLabel}
        Dim icons = {New PictureBox, New PictureBox, New PictureBox}
        Dim tip As New ToolTip
        ' The first label starts with text and a Tag, to show that both are overwritten.
        Call New clsFileLinkReadAndDisp().FileLinkReadAndDisp("20240315", labels, icons, tip, root & "FileLinkFolder\")
        Call New clsFileLinkIconSet().FileLinkIconSetSub(labels, icons)

        ' The label's Text takes the link's label, its Tag takes the path, and the picture's Tag
        ' takes the link type. The folder's path appears as its tooltip.
        Assert.Equal("お花見の日", labels(0).Text)
        Assert.Equal("2023/04/01", labels(0).Tag)
        Assert.Equal("diary", icons(0).Tag)
        Assert.Equal("書類", labels(1).Text)
        Assert.Equal(folder, tip.GetToolTip(labels(1)))
        Assert.NotNull(icons(0).Image)
        Assert.NotNull(icons(1).Image)
        ' The third label has no line in the file, so it stays empty and gets no icon.
        Assert.Equal("", labels(2).Text)
        Assert.Null(icons(2).Image)

        'a day without a link file clears the labels
        Call New clsFileLinkReadAndDisp().FileLinkReadAndDisp("20240316", labels, icons, tip, root & "FileLinkFolder\")
        ' A day without a file clears both the text and the Tag left from the previous day.
        Assert.Equal("", labels(0).Text)
        Assert.Equal("", labels(1).Tag)
    End Sub

    <Fact>
    Public Sub ADiaryLinkOpensThatDayInThePopupAndABrokenLinkIsReported()
        NewRoot()
        Using owner As New Form()
            owner.Show()
            ' Type 1 with a date opens the popup window on that day. The popup is found by its
            ' full type name, and its PopupDate is read late-bound.
            Call New clsFileLinkClick().FileLinkClick("2023/04/01", 1, owner)
            Pump(500)
            Dim popup = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().FullName = "TorbeRaPopup.NX.FrmPopup")
            Assert.NotNull(popup)
            Assert.Equal(#2023/04/01#, CDate(CallByName(popup, "PopupDate", CallType.Get)))
            popup.Close()

            ' Type 0 with a path that does not exist only reports the missing target as a message.
            Call New clsFileLinkClick().FileLinkClick("/nowhere/missing.txt", 0, owner)
            Assert.Contains(UiDriver.Messages, Function(m) m.Contains("リンク先が見つかりません"))
        End Using
    End Sub

    <Fact>
    Public Sub RepairOfAMovedFolderRewritesTheLinkFiles()
        Dim root = NewRoot()
        ' Paths use forward slashes. Old is never created, so every link into it is broken, while
        ' New holds the same files.
        Dim oldDir = root.Replace("\", "/") & "Old"
        Dim newDir = root.Replace("\", "/") & "New"
        Directory.CreateDirectory(newDir & "/Sub")
        File.WriteAllText(newDir & "/a.txt", "a")
        File.WriteAllText(newDir & "/Sub/深い.txt", "b")
        WriteLinks(root, "20240101", "file" & vbTab & "メモ" & vbTab & oldDir & "/a.txt", "diary" & vbTab & "前の日" & vbTab & "2023/12/31")
        WriteLinks(root, "20240102", "folder" & vbTab & "下" & vbTab & oldDir & "/Sub", "file" & vbTab & "深い" & vbTab & oldDir & "/Sub/深い.txt")
        ' The window's questions are answered Yes, so it goes on to the search.
        UiDriver.Answer = DialogResult.Yes

        ' The folder dialog preselects the old folder, and confirming it leads on to the search.
        OnShown(Of frmDirectory)(Sub(d)
                                     Assert.Equal(oldDir, d.ListBox1.SelectedItem)
                                     d.OkBtn.PerformClick()
                                 End Sub, True)
        OnSearched(Sub(f)
                                      ' Three broken links are listed; the diary link, whose
                                      ' target is a date, is not.
                                      Assert.Equal(3, f.DataGridView1.RowCount)
                                      ' RadioButton1 replaces a folder. Clicking the first row
                                      ' puts the broken folder in Label1, and Label2 takes the
                                      ' folder to put in its place.
                                      f.RadioButton1.Checked = True
                                      ClickRow(f, 0)
                                      Assert.Equal(oldDir, f.Label1.Text)
                                      f.Label2.Text = newDir
                                      f.RepairBtn.PerformClick()
                                  End Sub)
        ' Constructing the window runs it until the timer's callback closes it, so the checks
        ' below see the rewritten files.
        Dim repair As New frmLinkRepair()

        Assert.Null(Failure)
        ' The old folder is replaced in every link that starts with it; for example,
        ' Old/Sub/深い.txt becomes New/Sub/深い.txt. The diary line is kept as it was, and the
        ' rewritten file ends without a final line break.
        Assert.Equal("file" & vbTab & "メモ" & vbTab & newDir & "/a.txt" & vbCrLf & "diary" & vbTab & "前の日" & vbTab & "2023/12/31",
                     ReadLinks(root, "20240101"))
        Assert.Equal("folder" & vbTab & "下" & vbTab & newDir & "/Sub" & vbCrLf & "file" & vbTab & "深い" & vbTab & newDir & "/Sub/深い.txt", ReadLinks(root, "20240102"))
        ' After the repair, the window reports that no link needs repair.
        Assert.Contains(UiDriver.Messages, Function(m) m.Contains("修復が必要なリンク情報は存在しません"))
    End Sub

    <Fact>
    Public Sub OneBrokenLinkIsChangedAndAnotherDeleted()
        Dim root = NewRoot()
        File.WriteAllText(root & "b.txt", "b")
        ' Both targets are missing; b.txt is the file that exists.
        WriteLinks(root, "20240201", "file" & vbTab & "一" & vbTab & root & "gone1.txt", "file" & vbTab & "二" & vbTab & root & "gone2.txt")
        UiDriver.Answer = DialogResult.Yes

        OnSearched(Sub(f)
                                      ' RadioButton2 changes one link: the first row's target is
                                      ' replaced by b.txt.
                                      f.RadioButton2.Checked = True
                                      ClickRow(f, 0)
                                      f.Label2.Text = root & "b.txt"
                                      f.RepairBtn.PerformClick()
                                      ' After the change, exactly one row of the grid has a value
                                      ' in its third column.
                                      Assert.Equal(1, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(2).Value IsNot Nothing))
                                      ' RadioButton3 deletes, so a click on the first row removes
                                      ' that link.
                                      f.RadioButton3.Checked = True
                                      ClickRow(f, 0)
                                  End Sub)
        Dim repair As New frmLinkRepair()

        Assert.Null(Failure)
        ' Only the changed link remains, and this file does end with a line break.
        Assert.Equal("file" & vbTab & "一" & vbTab & root & "b.txt" & Environment.NewLine, ReadLinks(root, "20240201"))
    End Sub

    <Fact>
    Public Sub LinkSearchFindsALabelAcrossDays()
        Dim root = NewRoot()
        ' The search term must match labels across different days' files. The file holding 家計簿
        ' also holds a matching diary link.
        WriteLinks(root, "20240301", "file" & vbTab & "旅行の写真" & vbTab & root & "p.jpg")
        WriteLinks(root, "20240405", "file" & vbTab & "家計簿" & vbTab & root & "k.xls", "diary" & vbTab & "旅行の前日" & vbTab & "2024/02/29")

        OnShown(Of frmLinkSearch)(Sub(f)
                                      f.TextBox1.Text = "旅行"
                                      f.SearchBtn.PerformClick()
                                      Assert.Equal(2, f.DataGridView1.RowCount)
                                      ' Column 0 gives the day as yyyy/MM/dd, and column 2 gives
                                      ' the label.
                                      Assert.Equal("2024/03/01", f.DataGridView1(0, 0).Value)
                                      Assert.Equal("旅行の前日", f.DataGridView1(2, 1).Value)
                                      f.TextBox1.Text = "ない言葉"
                                      f.SearchBtn.PerformClick()
                                      ' A search with no hit leaves the grid empty, so rows from
                                      ' the previous search are not kept.
                                      Assert.Equal(0, f.DataGridView1.RowCount)
                                  End Sub)
        Dim search As New frmLinkSearch()
        Assert.Null(Failure)
    End Sub
End Class
