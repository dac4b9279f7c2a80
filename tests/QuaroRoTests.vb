Imports System.IO
Imports Xunit
Imports QuaroRo.NX

' 022: 記念写真の全件ビューア（V8）と写真検索（V9）。写真は IMAGE\yyyyMMdd\、コメントと並び順は yyyyMMdd.txt（INI）。
Public Class QuaroRoTests
    ' 写真を1枚置き、コメントと並び順をその日のINIに加える
    Friend Shared Sub WritePhoto(root As String, ymd As String, name As String, comment As String, order As Integer)
        Dim dir = root & "IMAGE\" & ymd & "\"
        Directory.CreateDirectory(dir)
        ' A plain 40 by 30 bitmap is saved as JPEG through a memory stream. Its width of 40 is
        ' what the viewer test later checks on the shown picture.
        Using b As New Bitmap(40, 30), ms As New MemoryStream
            b.Save(ms, Imaging.ImageFormat.Jpeg)
            File.WriteAllBytes(dir & name, ms.ToArray())
        End Using
        Dim ini = dir & ymd & ".txt"
        Dim lines As New List(Of String)
        ' Lines already in the day's INI are kept, so several calls for one day add up in a single
        ' file.
        If File.Exists(ini) Then lines.AddRange(File.ReadAllLines(ini, Text.Encoding.GetEncoding("shift_jis")))
        Dim sec1 = lines.IndexOf("[記念写真コメント]")
        If sec1 < 0 Then lines.Insert(0, "[記念写真コメント]") : sec1 = 0
        ' Each comment goes right after the section header, so later photos sit above earlier ones
        ' there. Order lines are appended at the end after a single [並び順] header; for example, a
        ' then b gives the header, b.jpg, a.jpg, [並び順], 00=a.jpg, 01=b.jpg.
        lines.Insert(sec1 + 1, name & "=" & comment)
        If lines.IndexOf("[並び順]") < 0 Then lines.Add("[並び順]")
        ' The order is written with two digits, 0 as 00 and 11 as 11.
        lines.Add(order.ToString("00") & "=" & name)
        File.WriteAllLines(ini, lines, Text.Encoding.GetEncoding("shift_jis"))
    End Sub

    <Fact>
    Public Sub AllPhotoViewerListsThePhotosOfEveryDay()
        Dim root = NewRoot()
        WritePhoto(root, "20240101", "a.jpg", "初日の出", 0)
        WritePhoto(root, "20240101", "b.jpg", "お雑煮", 1)
        WritePhoto(root, "20240315", "c.jpg", "桜", 0)
        Dim groups = 0, items As New List(Of String), shown = "", photo As Image = Nothing
        OnShown(Of frmNormalView)(Sub(f)
                                      Pump(300)
                                      groups = f.ListView1.Groups.Count
                                      For Each it As ListViewItem In f.ListView1.Items
                                          items.Add(it.Group.Name & "/" & it.Text)
                                      Next
                                      ' Item 2 is c.jpg, the only photo of 20240315. Selecting it
                                      ' must fill the label with its comment and show that
                                      ' 40-pixel-wide picture.
                                      f.ListView1.Items(2).Selected = True
                                      shown = f.Label1.Text
                                      photo = f.PictureBox1.Image
                                  End Sub)
        Dim v As New frmNormalView()
        Assert.Null(Failure)
        Assert.Equal(2, groups)
        Assert.Equal({"20240101/a.jpg", "20240101/b.jpg", "20240315/c.jpg"}, items.ToArray())
        Assert.Contains("桜", shown)
        Assert.Equal(40, photo.Width)                   '選んだ写真そのもの
    End Sub

    <Fact>
    Public Sub PhotoSearchFindsACommentWordUpToTheCapSetInItsDialog()
        Dim root = NewRoot()
        WritePhoto(root, "20240101", "a.jpg", "海で泳いだ", 0)
        WritePhoto(root, "20240101", "b.jpg", "山", 1)
        For i = 0 To 11
            WritePhoto(root, "20240201", "f" & i & ".jpg", "花" & i, i)
        Next
        ' The cap is first stored as 100 so the earlier searches are not limited; the dialog later
        ' lowers it to 10.
        SaveSetting("TorbeRa.NP", "SearchView", "PicDispMaxKensu", "100")
        Dim sea = 0, flowers = 0, capLabel = "", none = 0
        OnShown(Of frmSearchView)(Sub(f)
                                      ' The kana word うみ must find nothing and give a message
                                      ' containing ありません, while 海 hits only a.jpg.
                                      f.ComboBox1.Text = "うみ"                 'かなでも漢字のコメントは当たらない
                                      f.SearchBtn.PerformClick()
                                      none = f.ListView1.Items.Count
                                      f.ComboBox1.Text = "海"
                                      f.SearchBtn.PerformClick()
                                      sea = f.ListView1.Items.Count
                                      '設定画面で上限を10枚にする
                                      OnShown(Of frmTool2)(Sub(t)
                                                               t.NumericUpDown1.Value = 10
                                                               t.kosinBtn.PerformClick()
                                                           End Sub, keepOpen:=True)
                                      f.ToolBtn.PerformClick()
                                      f.ComboBox1.Text = "花"
                                      f.SearchBtn.PerformClick()
                                      ' Twelve comments contain 花, but with the cap of 10 from
                                      ' frmTool2 only ten are listed, the label shows 上限10枚 and
                                      ' the stored setting reads 10.
                                      flowers = f.ListView1.Items.Count
                                      capLabel = f.Label1.Text
                                  End Sub)
        Dim v As New frmSearchView()
        Assert.Null(Failure)
        Assert.Equal(0, none)
        Assert.Contains(Messages, Function(m) m.Contains("ありません"))
        Assert.Equal(1, sea)
        Assert.Equal(10, flowers)
        Assert.Contains("上限10枚", capLabel)
        Assert.Equal("10", GetSetting("TorbeRa.NP", "SearchView", "PicDispMaxKensu"))
    End Sub
End Class
