Imports System.IO
Imports Xunit
Imports Viewer = BelraRa.NX.Form1

' 023: the enlarged photo viewer (BelraRa.NX.PhotoEnlarge → Form1), its slideshow and settings.
Public Class BelraRaTests
    ' A day with two photos stored as the main window stores them: IMAGE\yyyyMMdd\ and the INI comment file.
    Private Function DayWithTwoPhotos() As Date
        ' NewRoot's path is turned to forward slashes so the files below land under it on a system
        ' that splits paths at "/"; the concatenations take it to end with a separator.
        Dim root = NewRoot().Replace("\", "/")
        ' A landscape 400x300 and a portrait 300x400 file in different colours, so the two photos
        ' can be told apart.
        PhotoKit.Picture(400, 300, Color.Red, root & "IMAGE/20240406/a.jpg")
        PhotoKit.Picture(300, 400, Color.Green, root & "IMAGE/20240406/b.jpg")
        ' The [並び順] section puts b.jpg at 00 and a.jpg at 01, so index 0 shows b. The [記念写真コメント]
        ' section gives only a.jpg a comment, 桜, which the first test reads after stepping to a.
        File.WriteAllText(root & "IMAGE/20240406/20240406.txt",
                          "[記念写真コメント]" & vbCrLf & "a.jpg=桜" & vbCrLf & "[並び順]" & vbCrLf & "00=b.jpg" & vbCrLf & "01=a.jpg" & vbCrLf,
                          Text.Encoding.GetEncoding(932))
        ' Fade and comment slideshow are saved off on every call, so a setting left by an earlier
        ' test can't change how the photos are drawn.
        SaveSetting("TorbeRa.NP", "PhotoViewer", "fadeFlag", "0")
        SaveSetting("TorbeRa.NP", "PhotoViewer", "CmtSlide", "False")
        Return #4/6/2024#
    End Function

    ' Runs act once the viewer's Shown has drawn the first photo (or 5 s after the first look). The
    ' timer looks again rather than act waiting: its tick can come inside the DoEvents of the viewer's
    ' loading, and the photo is drawn only after that returns.
    Private Sub OnDrawn(act As Action(Of Viewer))
        ' sw is captured by the lambda and created on its first call, so each OnDrawn has its own
        ' timer.
        Dim sw As Stopwatch = Nothing
        OnShown(Of Viewer)(act, ready:=Function(f)
                                           If sw Is Nothing Then sw = Stopwatch.StartNew()
                                           ' ssLabel5 holds the count text, for example "枚数:1/2",
                                           ' once a photo is drawn. After 5 s act runs anyway, so
                                           ' a viewer that never draws fails the asserts instead
                                           ' of hanging.
                                           Return f.ssLabel5.Text <> "" OrElse sw.ElapsedMilliseconds > 5000
                                       End Function)
    End Sub

    <Fact>
    Public Sub EnlargesADaysPhotosAndStepsToTheNext()
        Dim day = DayWithTwoPhotos()
        Dim first As String = "", second As String = "", comment As String = ""
        OnDrawn(Sub(f)
                    first = f.ssLabel4.Text & " " & f.ssLabel5.Text
                    ' A left click on PictureBox5 steps to the next photo. Pump(300) gives the
                    ' viewer time to draw it before the labels and Label1's comment are read.
                    PhotoKit.Raise(f.PictureBox5, "OnMouseClick", PhotoKit.Mouse(5, 5))
                    Pump(300)
                    second = f.ssLabel4.Text & " " & f.ssLabel5.Text
                    comment = f.Label1.Text
                End Sub)
        ' The asserts read values that act set, so act has run and the viewer has closed by the
        ' time this call returns.
        Call New BelraRa.NX.PhotoEnlarge().PhotoEnlarge(day, 0)

        Assert.Null(Failure)
        Assert.Equal("ファイル名:b.jpg 枚数:1/2", first)           'the order of the comment file
        Assert.Equal("ファイル名:a.jpg 枚数:2/2", second)
        Assert.Equal("桜", comment)
        ' The viewer leaves its window size in the settings as two whole numbers joined by a
        ' comma.
        Assert.Matches("^\d+,\d+$", GetSetting("TorbeRa.NP", "PhotoViewer", "windowSize"))
    End Sub

    <Fact>
    Public Sub ShowsTheExifLinesOfAPhoto()
        Dim day = DayWithTwoPhotos()
        ' The EXIF goes into b.jpg because the order file makes b the photo drawn first at index
        ' 0. The root is read back from the StartUp PATH setting.
        PhotoKit.AddExif(GetSetting("TorbeRa.NP", "StartUp", "PATH").Replace("\", "/") & "IMAGE/20240406/b.jpg")
        Dim lines As String = ""
        OnDrawn(Sub(f)
                    lines = String.Join(" ", f.tsLabel1.Text, f.tsLabel2.Text, f.tsLabel3.Text, f.tsLabel5.Text)
                End Sub)
        Call New BelraRa.NX.PhotoEnlarge().PhotoEnlarge(day, 0)

        Assert.Null(Failure)
        ' The time is shown to the minute: the 10:20:30 original time that AddExif writes (see
        ' BrineDorTests) appears as 10:20.
        Assert.Equal("撮影日時：2024/04/06 10:20 ｶﾒﾗ：EOS 5D 露出：1/125秒 ISO感度：200", lines)
    End Sub

    <Fact>
    Public Sub SlideshowAdvancesEveryCycle()
        Dim day = DayWithTwoPhotos()
        ' The cycle is set so that each 1300 ms pump below sees exactly one step, as the expected
        ' list shows.
        SaveSetting("TorbeRa.NP", "PhotoViewer", "dispCycle", "1")
        Dim shown As New List(Of String)
        OnDrawn(Sub(f)
                    PhotoKit.ClickItem(f.tsSlide)
                    For i = 1 To 2
                        Pump(1300)
                        shown.Add(f.ssLabel5.Text)
                    Next
                    ' The second click on tsSlide ends the slideshow before act returns.
                    PhotoKit.ClickItem(f.tsSlide)
                End Sub)
        Call New BelraRa.NX.PhotoEnlarge().PhotoEnlarge(day, 0)

        Assert.Null(Failure)
        ' From b (1/2), the first step shows a (2/2), and the second wraps back to b (1/2).
        Assert.Equal({"枚数:2/2", "枚数:1/2"}, shown.ToArray())     'after the last photo it starts again
    End Sub

    <Fact>
    Public Sub ViewerSettingsAreSaved()
        Dim day = DayWithTwoPhotos()
        ' frmTool opens from the viewer's tsTool inside act, so its handler is registered first.
        ' It picks a cycle of 7 and ticks CheckBox1, which the asserts find as dispCycle and
        ' CmtSlide, then saves through kosinBtn.
        OnShown(Of BelraRa.NX.frmTool)(Sub(t)
                                           t.Combo1.SelectedItem = "7"
                                           t.CheckBox1.Checked = True
                                           t.kosinBtn.PerformClick()
                                       End Sub, keepOpen:=True)
        OnDrawn(Sub(f)
                    PhotoKit.ClickItem(f.tsTool)
                End Sub)
        Call New BelraRa.NX.PhotoEnlarge().PhotoEnlarge(day, 1)

        Assert.Null(Failure)
        Assert.Equal("7", GetSetting("TorbeRa.NP", "PhotoViewer", "dispCycle"))
        Assert.Equal("True", GetSetting("TorbeRa.NP", "PhotoViewer", "CmtSlide"))
        ' Nothing in the tool window touches the fade, so the "0" that DayWithTwoPhotos saved is
        ' still there.
        Assert.Equal("0", GetSetting("TorbeRa.NP", "PhotoViewer", "fadeFlag"))
    End Sub

    <Fact>
    Public Sub ADayWithoutPhotosShowsItsMessage()
        ' The root has no IMAGE folder for 20240407, so there is nothing to view.
        NewRoot()
        Call New BelraRa.NX.PhotoEnlarge().PhotoEnlarge(#4/7/2024#, 0)
        Assert.Null(Failure)
        ' Instead of a viewer, the missing photos are reported by a message, collected in
        ' Messages.
        Assert.Contains("閲覧対象の写真が存在しません", Messages)
    End Sub

    <Fact>
    Public Sub TheOriginalButtonShowsTheZoomOfTheFittedPhoto()
        Dim day = DayWithTwoPhotos()
        ' b.jpg is replaced by a 2000x1500 picture, so fitting it to the window needs a zoom below
        ' 100%.
        PhotoKit.Picture(2000, 1500, Color.Green, GetSetting("TorbeRa.NP", "StartUp", "PATH").Replace("\", "/") & "IMAGE/20240406/b.jpg")
        Dim fitted As String = "", original As String = ""
        OnDrawn(Sub(f)
                    fitted = f.ssLabel3.Text
                    ' The Original button is clicked while the photo is fitted; ssLabel3 is read
                    ' again straight after.
                    PhotoKit.ClickItem(f.tsToOriginal)
                    original = f.ssLabel3.Text
                End Sub)
        Call New BelraRa.NX.PhotoEnlarge().PhotoEnlarge(day, 0)

        Assert.Null(Failure)
        Assert.NotEqual("ズーム比:100%", fitted)                   'the photo is larger than the window
        Assert.Equal(fitted, original)                            'drawn fitted again, so the same zoom
    End Sub
End Class
