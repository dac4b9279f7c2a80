Imports System.IO
Imports Xunit
Imports DrabeMex.NX

' 003: importing photos from a folder (frmPhotoAdd, as the main window and the photo frame open it).
Public Class DrabeMexTests
    ' A picture folder with a sub-folder "trip" of two 1600x1200 photos; picSize is the size rule.
    Private Function PictureFolder(picSize As String) As String
        ' Paths use forward slashes, and the returned folder is the start of every path the dialog
        ' hands back.
        Dim src = NewRoot().Replace("\", "/") & "pictures"
        PhotoKit.Picture(1600, 1200, Color.Red, src & "/trip/p1.jpg")
        PhotoKit.Picture(1600, 1200, Color.Blue, src & "/trip/p2.jpg")
        ' The picture folder and the size rule are read from the registry settings under
        ' "TorbeRa.NP", "Photo".
        SaveSetting("TorbeRa.NP", "Photo", "picFolder", src)
        SaveSetting("TorbeRa.NP", "Photo", "picSize", picSize)
        Return src
    End Function

    ' Clicks the folder "trip" in the tree, then the select buttons of the given thumbnails.
    Private Sub SelectPhotos(f As frmPhotoAdd, ParamArray idx() As Integer)
        Pump(200)
        ' The node is matched by the start of its text, because the tree appends the photo count,
        ' as in "trip（2）".
        Dim node = f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text.StartsWith("trip"))
        PhotoKit.Raise(f.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
        For Each i In idx
            ' Select buttons are named by the thumbnail index in five digits, so index 0 gives
            ' PicSelBtn_00000. Find also searches nested controls.
            CType(f.Panel1.Controls.Find("PicSelBtn_" & i.ToString("00000"), True)(0), Button).PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub ImportsTwoPhotosOfAFolderCappedAtTheChosenSize()
        Dim src = PictureFolder("1")
        Dim treeText As String = ""
        OnShown(Of frmPhotoAdd)(Sub(f)
                                    SelectPhotos(f, 0, 1)
                                    treeText = f.TreeView1.Nodes(0).Nodes(0).Text
                                    PhotoKit.ClickItem(f.tsSave)
                                End Sub)
        ' Constructing the dialog runs it. The callback above saves and closes it, and afterwards
        ' its arrays hold the result.
        Dim add As New frmPhotoAdd(True, 5)

        Assert.Null(Failure)
        Assert.True(add.updateLink)
        Assert.Equal("trip（2）", treeText)
        ' Size rule "1" caps 1600x1200 at 1024x768, keeping the 4:3 ratio.
        Assert.Equal(New Size(1024, 768), add.picImageArrayLink(0).Size)
        Assert.Equal(src & "/trip/p1.jpg", add.picFullPathArrayLink(0))
        Assert.Equal(src & "/trip/p2.jpg", add.picFullPathArrayLink(1))
        Assert.Equal("", add.picCommentArrayLink(1))
        ' Only two photos were chosen, so the third slot stays Nothing.
        Assert.Null(add.picImageArrayLink(2))
        Assert.NotEqual("", GetSetting("TorbeRa.NP", "PhotoAdd", "meWidth"))
        add.Dispose()
        ' File.Delete throws if a handle on the file is still held, so this line is itself the
        ' check.
        File.Delete(src & "/trip/p1.jpg")                   'the photo files are not left open
    End Sub

    <Fact>
    Public Sub TheImportedAndStoredPhotoKeepsItsExif()
        Dim src = PictureFolder("1")
        PhotoKit.AddExif(src & "/trip/p1.jpg")
        OnShown(Of frmPhotoAdd)(Sub(f)
                                    SelectPhotos(f, 0, 1)
                                    PhotoKit.ClickItem(f.tsSave)
                                End Sub)
        Dim add As New frmPhotoAdd(True, 5)
        ' The imported photo has been resized and is now saved again; both steps must carry the
        ' EXIF data that AddExif wrote.
        TorbeRa.NX.SavePictureSub(add.picImageArrayLink(0), src & "/stored.jpg")        'p1, as the main window stores it
        Dim exif As New TRZR_ClassLibrary.ExifInfo
        exif.GetExifInfo(Nothing, src & "/stored.jpg")

        Assert.Null(Failure)
        Assert.Equal("EOS 5D 2024:04:06 10:20:30 200", String.Join(" ", exif.CameraType, exif.DateTimeOriginal, exif.ISOSpeedRate))
    End Sub

    <Fact>
    Public Sub LeavingWithoutSavingReturnsNoUpdate()
        PictureFolder("0")
        ' Answers Yes when the dialog asks whether to leave with imported photos not yet posted.
        Answer = DialogResult.Yes
        OnShown(Of frmPhotoAdd)(Sub(f)
                                    SelectPhotos(f, 1)
                                    PhotoKit.ClickItem(f.tsExit)
                                End Sub)
        Dim add As New frmPhotoAdd(True, 5)

        Assert.Null(Failure)
        Assert.Contains("取り込んだ写真があります。掲載せずに終了しても良いですか？", Messages)
        ' Leaving this way reports no update.
        Assert.False(add.updateLink)
    End Sub

    <Fact>
    Public Sub TheSizeDialogSetsSizeAndCommentOfOnePhoto()
        PictureFolder("6")                                   'ask for each photo, 1536 offered
        Dim offered As Boolean
        OnShown(Of frmSizeChange)(Sub(d)
                                      ' The dialog preselects the third choice; picking the second
                                      ' gives width 1024.
                                      offered = d.RadioButton1(2).Checked
                                      d.RadioButton1(1).Checked = True
                                      d.TextBox1.Text = "海/空"
                                      d.OkBtn.PerformClick()
                                  End Sub, keepOpen:=True)
        OnShown(Of frmPhotoAdd)(Sub(f)
                                    SelectPhotos(f, 0)
                                    PhotoKit.ClickItem(f.tsSave)
                                End Sub)
        Dim add As New frmPhotoAdd(True, 5)

        Assert.Null(Failure)
        Assert.True(offered)
        Assert.Equal(1024, add.picImageArrayLink(0).Width)
        ' The half-width slash in the comment is stored as a full-width one.
        Assert.Equal("海／空", add.picCommentArrayLink(0))
    End Sub
End Class
