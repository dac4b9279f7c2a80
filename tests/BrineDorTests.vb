Imports System.IO
Imports System.Reflection
Imports Xunit
Imports BrineDor.NX

' 007: editing a day's photos (frmPhotoList and its edit windows) and the photo frame (frmPhotoFrame, frmPhotoFrame2).
Public Class BrineDorTests
    ' Opens frmPhotoList as the main window does (Form1.MenuCommands mnPhotoDisplaySub) with photos a, b, c of 2024/04/06,
    ' and acts once its Shown has laid the photos out (their layout runs DoEvents, where the timer could tick).
    Private Function OpenList(act As Action(Of frmPhotoList), Optional first As Image = Nothing) As frmPhotoList
        ' An optional first photo replaces the red one, as ResizeAndRotateFromTheList does with
        ' its EXIF photo. Red, green and blue differ in colour and size, so a pixel's colour tells
        ' which photo ended up where.
        Dim img = {If(first, PhotoKit.Picture(400, 300, Color.Red)), PhotoKit.Picture(300, 400, Color.Green), PhotoKit.Picture(200, 200, Color.Blue)}
        OnShown(Of frmPhotoList)(Sub(f)
                                     ' Pump(300) lets the laid-out list settle after LoadSw turns
                                     ' True and before act runs.
                                     Pump(300)
                                     act(f)
                                     ' Every run ends with TsSave, so the results land in the Link
                                     ' properties that the tests read after ShowDialog returns.
                                     f.TsSave.PerformClick()
                                 End Sub, ready:=Function(f) CBool(GetType(frmPhotoList).GetField("LoadSw", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
        Dim list As New frmPhotoList(Nothing)
        list.CurDateLink = #4/6/2024#
        ' ImageKensuLink and the five arrays below are parallel, three entries each. A count that
        ' disagrees with the array lengths would index past them.
        list.ImageKensuLink = 3
        list.ImageArrayLink = img
        list.FileNameArrayLink = {"a.jpg", "b.jpg", "c.jpg"}
        list.CommentArrayLink = {"", "", ""}
        list.ImageUpdateFlagArrayLink = {False, False, False}
        ' The list is returned undisposed so its Link properties can be read, and each test
        ' disposes it.
        list.ShowDialog()
        Return list
    End Function

    ' The photo's context menu item, after a right click on photo idx.
    Private Sub Menu(f As frmPhotoList, idx As Integer, item As ToolStripItem)
        ' The boxes are named PictureBox1_ plus a three-digit index, for example PictureBox1_002
        ' for photo 2. The true argument searches nested controls too.
        Dim box = f.Panel1.Controls.Find("PictureBox1_" & idx.ToString("000"), True)(0)
        ' The right-button mouse-up on the box comes first, so the list knows which photo the menu
        ' is for. The strip is then closed, and the item's click is raised on it directly instead
        ' of through an open menu.
        PhotoKit.Raise(box, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        f.ContextMenuStrip1.Close()
        PhotoKit.Raise(f.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    <Fact>
    Public Sub ListReorderAndDeleteADaysPhotos()
        NewRoot()
        Dim list = OpenList(Sub(f)
                                'drag photo 0 onto photo 2 (DoDragDrop's drop, from a drag started on photo 0)
                                Dim t = GetType(frmPhotoList)
                                ' OperationFlag "SORT" and MotoIndex 0 are set by reflection as a
                                ' drag started on photo 0 would leave them.
                                t.GetField("OperationFlag", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, "SORT")
                                t.GetField("MotoIndex", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 0)
                                Dim target = f.Panel1.Controls.Find("PictureBox1_002", True)(0)
                                ' The drop on photo 2 carries a FileDrop of "SORT". With a, b, c,
                                ' moving photo 0 there gives b, a, c.
                                PhotoKit.Raise(target, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, "SORT"), 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy))
                                ' After the move, index 0 holds b, so b is the one deleted.
                                Menu(f, 0, f.csPhotoDelete)
                            End Sub)
        Assert.Null(Failure)
        Assert.True(list.GetImageUpdateFlagLink)
        Assert.Equal(2, list.ImageKensuLink)
        Assert.Equal({"a.jpg", "c.jpg"}, list.FileNameArrayLink)     'b, a, c after the move; b deleted
        ' Pixel (1,1) of the first image is red, so the image array was moved along with the
        ' names.
        Assert.Equal(Color.Red.ToArgb(), CType(list.ImageArrayLink(0), Bitmap).GetPixel(1, 1).ToArgb())
        list.Dispose()
    End Sub

    <Fact>
    Public Sub CommentWithAKeywordLink()
        Dim root = NewRoot().Replace("\", "/")
        ' The keyword file is written in code page 932 to match its shift_jis declaration. It has
        ' two keywords, and the comment window shows one link for each.
        File.WriteAllText(root & "keyword.xml", "<?xml version=""1.0"" encoding=""shift_jis""?><Keywords><Keyword>京都</Keyword><Keyword>紅葉</Keyword></Keywords>", Text.Encoding.GetEncoding(932))
        ' The comment window finds the keyword file through this setting.
        SaveSetting("TorbeRa.NP", "PhotoKeyword", "xmlFilePath", root & "keyword.xml")
        Dim links As Integer
        OnShown(Of frmComment)(Sub(c)
                                   links = c.FlowLayoutPanel1.Controls.Count
                                   ' Controls(1) is the second link, 紅葉. The photo's comment
                                   ' starts as "", so the click leaves 紅葉 as the text.
                                   PhotoKit.Raise(c.FlowLayoutPanel1.Controls(1), "OnClick", PhotoKit.Mouse(2, 2))
                                   ' A half-width "/" is typed; the saved comment has the
                                   ' full-width "／". So 紅葉, CRLF, 嵐山/渡月橋 comes back as 紅葉, a tab,
                                   ' then 嵐山／渡月橋.
                                   c.TextBox1.AppendText(vbCrLf & "嵐山/渡月橋")
                                   c.SaveBtn.PerformClick()
                               End Sub, keepOpen:=True)
        ' The menu opens for photo 1, so the comment lands in CommentArrayLink(1).
        Dim list = OpenList(Sub(f) Menu(f, 1, f.csComment))

        Assert.Null(Failure)
        Assert.Equal(2, links)
        Assert.True(list.GetCommentUpdateFlagLink)
        Assert.Equal("紅葉" & vbTab & "嵐山／渡月橋", list.CommentArrayLink(1))    'line breaks kept as tabs
        list.Dispose()
    End Sub

    <Fact>
    Public Sub ResizeAndRotateFromTheList()
        Dim jpg = NewRoot().Replace("\", "/") & "p.jpg"
        PhotoKit.Picture(400, 300, Color.Red, jpg)
        PhotoKit.AddExif(jpg)
        ' The bytes are read into a MemoryStream so the file isn't held open. The 400x300 Bitmap
        ' drawn from src is given src's EXIF on the next line, which the asserts expect to survive
        ' the rotation.
        Dim src = Image.FromStream(New MemoryStream(File.ReadAllBytes(jpg))), photo As Image = New Bitmap(src, 400, 300)   'as 003 frmPhotoAdd imports it
        Call New TRZR_ClassLibrary.ExifInfo().SetAllExifInfo(src, photo)
        OnShown(Of frmSizeChange)(Sub(s)
                                      ' A right turn of 90 degrees makes the 400x300 photo
                                      ' 300x400.
                                      PhotoKit.ClickItem(s.tsRight90)
                                      PhotoKit.ClickItem(s.tsSave)
                                  End Sub, keepOpen:=True)
        Dim list = OpenList(Sub(f) Menu(f, 0, f.csPhotoSize), photo)
        Dim exif As New TRZR_ClassLibrary.ExifInfo
        ' The EXIF is read back from the rotated image, not from the file.
        exif.GetExifInfo(list.ImageArrayLink(0))
        Assert.Null(Failure)
        Assert.True(list.ImageUpdateFlagArrayLink(0))
        Assert.Equal(New Size(300, 400), list.ImageArrayLink(0).Size)
        Assert.Equal("EOS 5D 2024:04:06 10:20:30 200", String.Join(" ", exif.CameraType, exif.DateTimeOriginal, exif.ISOSpeedRate))
        list.Dispose()
    End Sub

    ' The edit windows as the main window's PhotoEditSub (Form1.PhotoMenu) opens them: New, then updateLink and imageLink.
    <Fact>
    Public Sub TrimAPhoto()
        NewRoot()
        OnShown(Of frmTrimming)(Sub(t)
                                    Dim pb = t.PictureBox1
                                    ' r is the scale at which the 400x300 picture fits the box,
                                    ' and ox, oy are the margins that centre it. For a 600x300
                                    ' box, r = min(1.5, 1) = 1, ox = 100, oy = 0.
                                    Dim r = Math.Min(pb.ClientSize.Width / 400, pb.ClientSize.Height / 300)
                                    Dim ox = (pb.ClientSize.Width - 400 * r) / 2, oy = (pb.ClientSize.Height - 300 * r) / 2
                                    ' The drag runs from picture point (100,50) to (300,250), a
                                    ' 200x200 selection. The range 198..202 allows for rounding
                                    ' through r.
                                    PhotoKit.Raise(pb, "OnMouseDown", PhotoKit.Mouse(CInt(ox + 100 * r), CInt(oy + 50 * r)))
                                    PhotoKit.Raise(pb, "OnMouseMove", PhotoKit.Mouse(CInt(ox + 300 * r), CInt(oy + 250 * r)))
                                    PhotoKit.Raise(pb, "OnMouseUp", PhotoKit.Mouse(CInt(ox + 300 * r), CInt(oy + 250 * r)))
                                    t.TsTrimming.PerformClick()
                                    PhotoKit.ClickWhereDrawn(t.TsSave)
                                End Sub, keepOpen:=True)
        ' No ShowDialog follows, yet act has run by the time New returns: the window shows itself
        ' from within this constructor.
        Dim w As New frmTrimming(0, 0, PhotoKit.Picture(400, 300, Color.Red), False)
        Assert.Null(Failure)
        Assert.True(w.updateLink)
        Assert.InRange(w.imageLink.Width, 198, 202)
        Assert.InRange(w.imageLink.Height, 198, 202)
        w.Dispose()
    End Sub

    <Fact>
    Public Sub OnePointHelpOfTheTrimmingWindow()
        NewRoot()
        Dim errs As New List(Of Exception), helpText As String = ""
        ' Exceptions raised on the UI thread, for example while painting, go to ThreadException
        ' and would not fail the test, so they are collected here. The handler is removed
        ' afterwards so later tests don't add to errs.
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errs.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        OnShown(Of frmTrimming)(Sub(t)
                                    PhotoKit.Raise(t.TsOnePoint, "OnMouseEnter", EventArgs.Empty)
                                    ' Pump(600) lets the hover's help popup appear before it is
                                    ' looked up among the open forms.
                                    Pump(600)
                                    helpText = Application.OpenForms.OfType(Of frmHelp)().First().Label2.Text
                                    PhotoKit.Raise(t.TsOnePoint, "OnMouseLeave", EventArgs.Empty)
                                End Sub)
        ' The window is only hovered and closed, never saved, so updateLink stays False.
        Dim w As New frmTrimming(PhotoKit.Picture(100, 100, Color.Red))
        RemoveHandler Application.ThreadException, onError
        Assert.Null(Failure)
        Assert.Empty(errs)                                   'the shaped popup paints
        Assert.StartsWith("◆写真から気に入った部分だけを切り取りたい", helpText)
        Assert.False(w.updateLink)
        w.Dispose()
    End Sub

    <Fact>
    Public Sub AdjustContrastOfAPhoto()
        NewRoot()
        OnShown(Of frmBrightDark)(Sub(b)
                                      b.TrackBar1.Value = 50
                                      PhotoKit.ClickWhereDrawn(b.TsSave)
                                  End Sub, keepOpen:=True)
        ' The picture is a uniform grey with R = G = B = 100, so any pixel shows the contrast
        ' change.
        Dim w As New frmBrightDark(PhotoKit.Picture(100, 80, Color.FromArgb(100, 100, 100)))
        Assert.Null(Failure)
        Assert.True(w.updateLink)
        Assert.Equal(86, CType(w.imageLink, Bitmap).GetPixel(10, 10).R)       '128 + (100 - 128) x 1.5
        w.Dispose()
    End Sub

    <Fact>
    Public Sub DrawTextIntoAPhoto()
        NewRoot()
        Dim deleteAfterCancel As Boolean
        OnShown(Of frmDrawString)(Sub(d)
                                      d.TextBox1.Text = "桜"
                                      ' The first string is placed by a double click at (10,10)
                                      ' and kept with OK. The second, at (50,50), is cancelled.
                                      PhotoKit.Raise(d.PictureBox1, "OnMouseDoubleClick", PhotoKit.Mouse(10, 10))
                                      d.OkBtn.PerformClick()
                                      d.TextBox1.Text = "花"
                                      PhotoKit.Raise(d.PictureBox1, "OnMouseDoubleClick", PhotoKit.Mouse(50, 50))
                                      d.CancelBtn.PerformClick()
                                      deleteAfterCancel = d.TsStringDelete.Enabled        'a string is still on the photo
                                      PhotoKit.ClickItem(d.TsSave)
                                  End Sub, keepOpen:=True)
        Dim org = PhotoKit.Picture(400, 300, Color.White)
        ' Like frmTrimming, frmDrawString shows itself inside its constructor.
        Dim w As New frmDrawString(org, "")
        Assert.Null(Failure)
        Assert.True(deleteAfterCancel)
        Assert.True(w.updateLink)
        Dim img = CType(w.imageLink, Bitmap)
        Dim changed = 0
        ' Every second pixel in each direction, 200 x 150 = 30000 samples, is enough to find drawn
        ' text on the white picture.
        For x = 0 To 399 Step 2
            For y = 0 To 299 Step 2
                If img.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then changed += 1
            Next
        Next
        Assert.True(changed > 0)
        w.Dispose()
    End Sub

    ' The photo frame's text window as the main window opens it (Form1.PhotoFrameCommands csPfString), with a text layer.
    Private Function OpenPfDrawString(act As Action(Of frmPfDrawString)) As frmPfDrawString
        OnShown(Of frmPfDrawString)(act)
        ' A white base with a red text layer, both 400x300. The panel, box size and origin match
        ' them, so the box covers the panel exactly.
        Dim w As New frmPfDrawString With {.SrcImageLink = PhotoKit.Picture(400, 300, Color.White), .SrcStringImageLink = PhotoKit.Picture(400, 300, Color.Red),
                                           .PanelSizeLink = New Point(400, 300), .PicBoxSizeLink = New Point(400, 300), .PicBoxLocationLink = New Point(0, 0)}
        w.ShowDialog()
        Return w
    End Function

    <Fact>
    Public Sub ACancelledPreviewKeepsTheDeletionOfAllStringsToSave()
        NewRoot()
        ' Yes is the answer given to the question asked when the window closes.
        Answer = DialogResult.Yes
        Dim saveOffered As Boolean
        Dim w = OpenPfDrawString(Sub(d)
                                     ' All strings are deleted first. The preview placed after
                                     ' that is cancelled, and the deletion alone must still leave
                                     ' Save enabled.
                                     PhotoKit.ClickItem(d.TsStringDelete)
                                     d.TextBox1.Text = "桜"
                                     PhotoKit.Raise(d.PictureBox1, "OnMouseDoubleClick", PhotoKit.Mouse(10, 10))
                                     d.CancelBtn.PerformClick()
                                     saveOffered = d.TsSave.Enabled
                                 End Sub)
        Assert.Null(Failure)
        Assert.True(saveOffered)
        Assert.Contains(Messages, Function(m) m.StartsWith("更新されている可能性があります"))     'asked on close
        w.Dispose()
    End Sub

    <Fact>
    Public Sub TypingOverAPreviewFreesTheReplacedImage()
        NewRoot()
        Dim shown As Image = Nothing, freed As Boolean
        Dim w = OpenPfDrawString(Sub(d)
                                     d.TextBox1.Text = "桜"
                                     PhotoKit.Raise(d.PictureBox1, "OnMouseDoubleClick", PhotoKit.Mouse(10, 10))
                                     shown = d.PictureBox1.Image
                                     d.TextBox1.AppendText("花")
                                     ' Reading Width of a disposed Image throws, so a non-Nothing
                                     ' result from Record.Exception means the replaced preview was
                                     ' disposed when the text changed.
                                     freed = Record.Exception(Function() shown.Width) IsNot Nothing
                                 End Sub)
        Assert.Null(Failure)
        Assert.True(freed)
        w.Dispose()
    End Sub

    <Fact>
    Public Sub CopyAPhotoToAnotherDay()
        Dim root = NewRoot().Replace("\", "/")
        ' x.jpg already exists on 2024/04/10, so the copied x.jpg must get the new name x_1.jpg.
        PhotoKit.Picture(50, 50, Color.Red, root & "IMAGE/20240410/x.jpg")
        OnShown(Of frmPhotoCopy)(Sub(c)
                                     c.DateTimePicker1.Value = #4/10/2024#
                                     c.CopyBtn.PerformClick()
                                 End Sub, keepOpen:=True)
        Using obj As New frmPhotoCopy
            obj.CurDateLink = #4/6/2024#
            obj.OrgFNameLink = "x.jpg"
            ' The image copied is green, unlike the red x.jpg already on the target day.
            obj.imageLink = PhotoKit.Picture(400, 300, Color.Green)
            obj.ShowDialog()
        End Using
        Assert.Null(Failure)
        Assert.True(File.Exists(root & "IMAGE/20240410/x_1.jpg"))
        ' The copy also gets a thumbnail under IMAGE/Thumbs with the same day folder and name.
        Assert.True(File.Exists(root & "IMAGE/Thumbs/20240410/x_1.jpg"))
        ' paths has ten slots. PicPathAndNameGetSub fills kensu and paths from the day folder:
        ' here x.jpg and x_1.jpg, with x_1 second.
        Dim kensu As Integer, paths(9) As String
        Call New TRZR_ClassLibrary.PictureReadAndDisp2().PicPathAndNameGetSub(root & "IMAGE/20240410/", "20240410", kensu, paths)
        Assert.Equal(2, kensu)
        Assert.EndsWith("x_1.jpg", paths(1))
        Assert.Contains(Messages, Function(m) m.Contains("x_1.jpg"))
    End Sub

    ' The photo frame as the main window opens it (Form1.MenuCommands mnPhotoFrameUpdateSub), for group 2.
    Private Function OpenFrame(root As String, act As Action(Of frmPhotoFrame)) As frmPhotoFrame
        ' g keeps backslashes, as the main window passes the folders. CurGroupLink 1 is the second
        ' group, matching G2.
        Dim g = root & "pfDataFolder\G2\"
        OnShown(Of frmPhotoFrame)(Sub(f)
                                      ' Pump(1000) gives the frame time to load its group before
                                      ' act runs.
                                      Pump(1000)
                                      act(f)
                                  End Sub)
        ' PathLink starts with ten empty slots, so no slot holds a photo yet.
        Dim frame As New frmPhotoFrame With {.PathLink = New String(9) {}, .TStrip3LocLink = New Point(0, 0), .heightLink = 200,
                                             .DataFolderLink = root & "pfDataFolder", .PhotoFolderLink = g & "pfPhotoFolder",
                                             .StringFolderLink = g & "pfStringFolder", .PFrameXmlLink = g & "PFrameXmlFile.xml", .CurGroupLink = 1}
        frame.ShowDialog()
        Return frame
    End Function

    ' Photos p1, p2 to import, and frmPhotoAdd answered with both selected, then closed with save or exit.
    Private Sub ImportTwo(root As String, save As Boolean)
        PhotoKit.Picture(800, 600, Color.Red, root.Replace("\", "/") & "pictures/trip/p1.jpg")
        PhotoKit.Picture(800, 600, Color.Blue, root.Replace("\", "/") & "pictures/trip/p2.jpg")
        ' picFolder points the import window at pictures, and its first child node is the trip
        ' folder.
        SaveSetting("TorbeRa.NP", "Photo", "picFolder", root.Replace("\", "/") & "pictures")
        SaveSetting("TorbeRa.NP", "Photo", "picSize", "0")
        ' frmPhotoAdd is opened from inside the frame by PhotoBtn, so its handler must be
        ' registered before OpenFrame.
        OnShown(Of DrabeMex.NX.frmPhotoAdd)(Sub(a)
                                                Pump(200)
                                                PhotoKit.Raise(a.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(a.TreeView1.Nodes(0).Nodes(0), MouseButtons.Left, 1, 0, 0))
                                                ' The select buttons are named PicSelBtn_ with a
                                                ' five-digit index, one for each listed photo.
                                                CType(a.Panel1.Controls.Find("PicSelBtn_00000", True)(0), Button).PerformClick()
                                                CType(a.Panel1.Controls.Find("PicSelBtn_00001", True)(0), Button).PerformClick()
                                                ' tsSave hands both photos to the frame; tsExit
                                                ' leaves without them.
                                                PhotoKit.ClickItem(If(save, a.tsSave, a.tsExit))
                                            End Sub, keepOpen:=True)
    End Sub

    <Fact>
    Public Sub PhotoFrameImportIntoAGroupAndChooseASlot()
        Dim root = NewRoot()
        ImportTwo(root, True)
        Dim frame = OpenFrame(root, Sub(f)
                                        PhotoKit.Raise(f.PhotoBtn, "OnMouseClick", PhotoKit.Mouse(5, 5))
                                        PhotoKit.ClickItem(f.TsSave)
                                    End Sub)
        Assert.Null(Failure)
        Assert.True(frame.updateLink)
        Assert.True(frame.UpdateArrayLink(1))
        Dim paths = frame.PathArrayLink
        ' The second imported photo is copied as 1.jpg into the group's photo folder, and the path
        ' keeps the backslashes of g.
        Assert.Equal(root & "pfDataFolder\G2\pfPhotoFolder\1.jpg", paths(1))
        ' Backslashes are turned to "/" only to check that the files exist on this system.
        Assert.True(File.Exists(paths(0).Replace("\", "/")) AndAlso File.Exists(paths(1).Replace("\", "/")))
        frame.Dispose()

        'the frame's slot picker (Form1.PhotoFrameCommands tsSelect5)
        OnShown(Of frmPhotoFrame2)(Sub(f)
                                       Pump(300)
                                       ' Clicking PicBox_1 picks slot 1.
                                       PhotoKit.Raise(f.Controls.Find("PicBox_1", True)(0), "OnMouseClick", PhotoKit.Mouse(5, 5))
                                   End Sub)
        ' frmPhotoFrame2 also shows itself inside its constructor, starting at slot 0 of paths.
        Dim picker As New frmPhotoFrame2(paths, 0)
        Assert.Null(Failure)
        Assert.Equal(1, picker.SelectedIdxLink)
        picker.Dispose()
    End Sub

    <Fact>
    Public Sub ACancelledImportLeavesTheFrameEmpty()
        Dim root = NewRoot()
        ImportTwo(root, False)
        ' Yes is set for any question asked while this run closes.
        Answer = DialogResult.Yes
        Dim saveOffered As Boolean = True
        Dim frame = OpenFrame(root, Sub(f)
                                        PhotoKit.Raise(f.PhotoBtn, "OnMouseClick", PhotoKit.Mouse(5, 5))
                                        ' With the import left through tsExit, the frame got no
                                        ' photos, so Save must stay disabled.
                                        saveOffered = f.TsSave.Enabled
                                    End Sub)
        Assert.Null(Failure)
        Assert.False(saveOffered)
        Assert.False(frame.updateLink)
        Assert.Null(frame.PathArrayLink(0))
        frame.Dispose()
    End Sub

    <Fact>
    Public Sub TheSlotPickerClosedWithoutAChoiceChoosesNone()
        NewRoot()
        OnShown(Of frmPhotoFrame2)(Sub(f) Pump(100))      'closed from its title bar, not its close button
        ' With ten empty paths and no click, SelectedIdxLink keeps -1.
        Dim picker As New frmPhotoFrame2(New String(9) {}, 0)
        Assert.Null(Failure)
        Assert.Equal(-1, picker.SelectedIdxLink)
        picker.Dispose()
    End Sub
End Class
