Imports System.IO
Imports Xunit
Imports TRZR_Video.NX

' 014 TRZR_Video.NX (TALNOREL_Video.NX): videos of a day, video search, video link repair.
Public Class TRZRVideoTests
    ''' <summary>
    ''' Adds one entry through the form's own controls: the file is chosen and selected first, and
    ''' the 1500 ms pump lets the thumbnail be taken before the title and comment are typed and
    ''' saved. The later check that the PNG exists relies on that wait.
    ''' </summary>
    Private Sub AddVideo(f As frmVideoList, file As String, title As String, comment As String)
        PickFile(file)
        f.SelBtn.PerformClick()
        Pump(1500)                  'Timer2 takes the thumbnail from the player
        f.TextBox2.Text = title
        f.TextBox3.Text = comment
        f.SaveBtn.PerformClick()
    End Sub

    ''' <summary>
    ''' Builds the path of a day's XML, using the date for both the folder and the file name. For
    ''' #8/1/2024# it is root &amp; "VideoInfoFolder\20240801\20240801.xml". root is joined without
    ''' a separator, so it has to end with one, as every root &amp; "name" in these tests also
    ''' assumes.
    ''' </summary>
    Private Function DayXml(root As String, d As Date) As String
        Return root & "VideoInfoFolder\" & d.ToString("yyyyMMdd") & "\" & d.ToString("yyyyMMdd") & ".xml"
    End Function

    <Fact>
    Public Sub VideosOfADayAreAddedSavedReopenedAndDeleted()     'D1, M17
        Dim root = NewRoot()
        File.WriteAllText(root & "運動会.mp4", "v1")
        File.WriteAllText(root & "花火.mp4", "v2")
        ' The handler is set up before the form is constructed in the next statement; it adds two
        ' videos and saves the day.
        OnShown(Of frmVideoList)(Sub(f)
                                     AddVideo(f, root & "運動会.mp4", "運動会", "リレー" & vbCrLf & "一等")
                                     AddVideo(f, root & "花火.mp4", "花火大会", "夏の夜")
                                     ClickItem(f.tsSave)
                                 End Sub)
        Dim v As New frmVideoList(#8/1/2024#, New Point(0, 0), 10)   'as the main window's doVideoUpdateSub
        Assert.Null(Failure)
        ' After a save the form's upDateFlagLink is True, and a caller can read it once the
        ' constructor has returned.
        Assert.True(v.upDateFlagLink)
        v.Dispose()
        Dim d = ReadXml(DayXml(root, #8/1/2024#))
        Assert.Equal(2, d.DocumentElement.SelectNodes("VideoData").Count)
        Dim first = CType(d.DocumentElement.SelectSingleNode("VideoData"), Xml.XmlElement)
        ' The line break typed into the comment comes back as a tab, and the name attribute is the
        ' bare file name. The image name is the base name plus .png; here the base name and the
        ' title are both 運動会, so this case does not tell them apart.
        Assert.Equal({"運動会.mp4", root & "運動会.mp4", "運動会.png", "運動会", "リレー" & vbTab & "一等"},
                     {first.GetAttribute("name"), first("VideoPath").InnerText, first("ImageFileName").InnerText, first("VideoTitle").InnerText, first("VideoComment").InnerText})
        Assert.True(File.Exists(root & "VideoInfoFolder\20240801\運動会.png"))

        Dim titles As String = ""
        ' On the second opening of the same day, the first group's title and the status label are
        ' read before anything changes. Then the first entry's delete button is clicked with the
        ' confirmation answered Yes.
        OnShown(Of frmVideoList)(Sub(f)
                                     titles = f.GroupBox1_0.Text & "/" & f.tsLabel1.Text
                                     Answer = DialogResult.Yes
                                     Raise(f.Button2_000, "MouseClick", LeftClick())
                                     ClickItem(f.tsSave)
                                 End Sub)
        v = New frmVideoList(#8/1/2024#)
        v.Dispose()
        Assert.Null(Failure)
        ' The status label counts the two entries read back from the saved file, and the first
        ' group shows the first video saved.
        Assert.Equal("運動会/登録 2件", titles)
        d = ReadXml(DayXml(root, #8/1/2024#))
        Assert.Equal("花火大会", d.DocumentElement.SelectSingleNode("VideoData/VideoTitle").InnerText)
        Assert.Equal(1, d.DocumentElement.SelectNodes("VideoData").Count)
        ' Saving the deletion removes the entry's thumbnail as well as its XML node, which leaves
        ' only 花火大会.
        Assert.False(File.Exists(root & "VideoInfoFolder\20240801\運動会.png"))
    End Sub

    <Fact>
    Public Sub ADayWithoutVideosKeepsNoFolder()
        Dim root = NewRoot()
        ' The form is closed at once without adding anything.
        OnShown(Of frmVideoList)(Sub(f) f.tsClose.PerformClick())
        Dim v As New frmVideoList(#8/2/2024#)
        v.Dispose()
        Assert.Null(Failure)
        ' Opening a day does not create its folder; the folder only appears once something is
        ' saved.
        Assert.False(Directory.Exists(root & "VideoInfoFolder\20240802"))
    End Sub

    ''' <summary>
    ''' Writes a day file straight to disk; each entry is {video path, title, comment}. The image
    ''' name is the title plus .png, and no image file is written. Values go into the XML unescaped,
    ''' so they must not hold markup characters. Backslashes become "/" so that Path.GetFileName
    ''' splits on a separator every platform accepts.
    ''' </summary>
    Private Sub WriteDay(root As String, d As Date, ParamArray videos()() As String)
        Directory.CreateDirectory(root & "VideoInfoFolder\" & d.ToString("yyyyMMdd"))
        Dim s = "<?xml version='1.0' encoding='shift_jis'?><VideoRoot>"
        For Each vd In videos
            s &= "<VideoData name=""" & Path.GetFileName(vd(0).Replace("\", "/")) & """><VideoPath>" & vd(0) & "</VideoPath><ImageFileName>" & vd(1) & ".png</ImageFileName><VideoTitle>" & vd(1) & "</VideoTitle><VideoComment>" & vd(2) & "</VideoComment></VideoData>"
        Next
        ' The bytes are written as Shift_JIS to match the encoding declared in the prolog.
        File.WriteAllText(DayXml(root, d), s & "</VideoRoot>", Text.Encoding.GetEncoding("shift_jis"))
    End Sub

    <Fact>
    Public Sub DeletingEveryVideoAndLeavingWithoutSavingKeepsTheSavedDay()
        Dim root = NewRoot()
        WriteDay(root, #8/4/2024#, {root & "a.mp4", "運動会", "リレー"})
        OnShown(Of frmVideoList)(Sub(f)
                                     Answer = DialogResult.Yes          'delete, then leave without saving
                                     Raise(f.Button2_000, "MouseClick", LeftClick())
                                     f.tsClose.PerformClick()
                                 End Sub)
        Dim v As New frmVideoList(#8/4/2024#)
        v.Dispose()
        Assert.Null(Failure)
        ' Only the unsaved list in the open form was emptied, so the day file written by WriteDay
        ' must still exist.
        Assert.True(File.Exists(DayXml(root, #8/4/2024#)))
    End Sub

    <Fact>
    Public Sub AVideoAddedAfterTheOnlyOneWasDeletedIsShown()
        Dim root = NewRoot()
        File.WriteAllText(root & "a.mp4", "v1")
        File.WriteAllText(root & "b.mp4", "v2")
        Dim shown As String = ""
        OnShown(Of frmVideoList)(Sub(f)
                                     AddVideo(f, root & "a.mp4", "運動会", "")
                                     Answer = DialogResult.Yes
                                     Raise(f.Button2_000, "MouseClick", LeftClick())
                                     AddVideo(f, root & "b.mp4", "花火", "")
                                     ' After the only entry is deleted, the first group can be
                                     ' used again: it is not disposed, it is visible again and it
                                     ' shows the newly added title.
                                     shown = (Not f.GroupBox1_0.IsDisposed) & "/" & f.GroupBox1_0.Visible & "/" & f.GroupBox1_0.Text
                                     Answer = DialogResult.No           'asked once, not once per handler
                                     Raise(f.Button2_000, "MouseClick", LeftClick())
                                     ClickItem(f.tsSave)
                                 End Sub)
        Dim v As New frmVideoList(#8/6/2024#)
        v.Dispose()
        Assert.Null(Failure)
        Assert.Equal("True/True/花火", shown)
        ' There are exactly two confirmations, one for each click on the delete button, whatever
        ' the answer.
        Assert.Equal(2, Messages.Where(Function(m) m.Contains("削除してもいいですか")).Count)
        ' The second deletion was declined, so only 花火 is saved.
        Assert.Equal("花火", ReadXml(DayXml(root, #8/6/2024#)).DocumentElement.SelectSingleNode("VideoData/VideoTitle").InnerText)
    End Sub

    <Fact>
    Public Sub VideoSearchFindsTitleOrCommentWords()     'D2
        Dim root = NewRoot()
        ' With the word 夏, 花火 matches through its comment 夏の夜 and 夏祭り through its title, while 運動会
        ' with リレー matches neither. Hits are listed as date, then title.
        WriteDay(root, #8/1/2024#, {root & "a.mp4", "運動会", "リレー"}, {root & "b.mp4", "花火", "夏の夜"})
        WriteDay(root, #8/3/2024#, {root & "c.mp4", "夏祭り", "盆踊り"})
        Dim hits As New List(Of String)
        OnShown(Of frmVideoSearch)(Sub(f)
                                       f.TextBox1.Text = "夏"
                                       f.SearchBtn.PerformClick()
                                       For Each it As ListViewItem In f.ListView1.Items
                                           hits.Add(it.Text & " " & it.SubItems(1).Text)
                                       Next
                                   End Sub)
        Dim s As New frmVideoSearch                'as the main window's mnVideoSearchSub
        s.Dispose()
        Assert.Null(Failure)
        Assert.Equal({"2024/08/01 花火", "2024/08/03 夏祭り"}, hits)
    End Sub

    <Fact>
    Public Sub VideoRepairFindsMovedFilesAndRewritesTheirPaths()     'D3
        Dim root = NewRoot()
        Directory.CreateDirectory(root & "moved")
        File.WriteAllText(root & "moved\a.mp4", "v")
        File.WriteAllText(root & "b.mp4", "v")
        ' a.mp4 is recorded under old\, which does not exist, while b.mp4 sits at its recorded
        ' place, so only the missing one is listed.
        WriteDay(root, #8/1/2024#, {root & "old\a.mp4", "運動会", ""}, {root & "b.mp4", "花火", ""})
        Dim listed As Integer, repaired As Integer, left As Integer
        OnShown(Of frmVideoRepair)(Sub(f)
                                       listed = f.ListView1.Items.Count
                                       ' RepairSub searches the given folder, returns the number
                                       ' of entries fixed and takes them off the list, giving 1
                                       ' listed, 1 repaired and 0 left.
                                       repaired = f.RepairSub(root & "moved")
                                       left = f.ListView1.Items.Count
                                   End Sub)
        Dim r As New TALNOREL_Video.NX.frmVideoRepair      'as the main window's mnVideoMainte
        r.Dispose()
        Assert.Null(Failure)
        Assert.Equal({1, 1, 0}, {listed, repaired, left})
        ' The first entry's path now points at the file found under moved\.
        Dim vp = ReadXml(DayXml(root, #8/1/2024#)).DocumentElement.SelectSingleNode("VideoData/VideoPath").InnerText
        Assert.True(File.Exists(vp))
        Assert.EndsWith("a.mp4", vp)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowUnderTheVideoListIsRefusedWithoutAnException()
        Using fx As New MainWindowFixture()
            OnShown(Of frmVideoList)(Sub(f)
                                         f.Close()                   'as a shutdown closes the windows, the list first
                                         fx.Main.Close()
                                     End Sub, keepOpen:=True)
            ' Opening the video list through fx.Main.sbVideoInput runs the handler, which closes
            ' the list and then tries to close the main window.
            PopupFavoriteTests.ClickItem(fx.Main.sbVideoInput)
            Assert.Null(Failure)
            ' The main window's close is refused with a message asking to close the open windows
            ' first, and Failure records no exception.
            Assert.False(fx.Main.IsDisposed)
            Assert.Contains(Messages, Function(m) m.Contains("開いているウィンドウを閉じてから"))
        End Using
    End Sub
End Class
