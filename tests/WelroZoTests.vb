Imports System.IO
Imports System.Reflection
Imports Xunit
Imports WelroZo.NX

' 006: the MyPhrase window (phrases of a sheet as NNN.rtf, reader marks in ReaderMark.txt), its settings and print preview.
' (Phrase text is ASCII here: Mono's RTF writer garbles non-ASCII characters.)
Public Class WelroZoTests
    Private Shared Function NewSheet(root As String) As String
        ' The returned path has no trailing separator, which is why the tests append "/001.rtf".
        Dim sheet = root & "MyPhraseFolderNP\sheet_words"
        Directory.CreateDirectory(sheet)
        ' An AreaCtr of 5 gives the five editors asserted below.
        SaveSetting("WelroZo.NP", "Startup", "AreaCtr", "5")
        SaveSetting("WelroZo.NP", "Startup", "EditorType", "0")
        SaveSetting("WelroZo.NP", "Startup", "fontName1", "DejaVu Sans")
        SaveSetting("WelroZo.NP", "Startup", "fontSize1", "10")
        Return sheet
    End Function

    Private Shared Function Editors(f As Form1) As List(Of RichTextBox)
        ' Only RichTextBoxes placed directly in Panel2 are counted.
        Return f.Panel2.Controls.OfType(Of RichTextBox)().ToList()
    End Function

    <Fact>
    Public Sub PhrasesWrittenAndMarkedAreKeptForTheReader()
        Dim root = NewRoot()
        Dim sheet = NewSheet(root)

        OnShown(Of Form1)(Sub(f)
                              Assert.Equal(5, Editors(f).Count)
                              mdメイン.RichTextBox1(0).Text = "Time is money."
                              mdメイン.RichTextBox1(1).Text = "Seeing is believing."
                              ' Control's protected OnClick is invoked so the label's click
                              ' handler marks the second phrase, which ReaderMark.txt records as
                              ' "2/".
                              GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mdメイン.mLabel1(1), {EventArgs.Empty})
                              f.tsSave.PerformClick()
                          End Sub)
        ' The constructor shows the window modally, so the armed action runs inside New.
        Dim fm As New Form1(sheet)
        fm.Dispose()
        Assert.Null(Failure)
        ' Phrases are saved one file each, numbered from 001.
        Assert.True(File.Exists(sheet & "/001.rtf"))
        Assert.True(File.Exists(sheet & "/002.rtf"))
        Assert.Equal("2/", File.ReadAllText(sheet & "/ReaderMark.txt").Trim())

        'opened again without a folder, it shows the last sheet
        Dim shown As String = Nothing, marked As Boolean
        OnShown(Of Form1)(Sub(f)
                              shown = mdメイン.RichTextBox1(0).Text & "|" & mdメイン.RichTextBox1(1).Text
                              marked = mdメイン.mLabel1(1).BackColor = mdメイン.MarkColor AndAlso mdメイン.mLabel1(0).BackColor <> mdメイン.MarkColor
                          End Sub)
        ' An empty folder argument reopens the last sheet.
        fm = New Form1("")
        fm.Dispose()
        Assert.Null(Failure)
        ' Line feeds are removed before comparing.
        Assert.Equal("Time is money.|Seeing is believing.", shown.Replace(vbLf, ""))
        Assert.True(marked)
    End Sub

    <Fact>
    Public Sub AreaCountAndFontSettingsRebuildTheWindow()
        Dim root = NewRoot()
        Dim sheet = NewSheet(root)
        ' With three phrases a page, the second page starts with phrase 4.
        File.WriteAllText(sheet & "/004.rtf", "{\rtf1\ansi Fourth phrase\par}")

        OnShown(Of frmTool)(Sub(t)
                                t.TextBox2.Text = "14"
                                ' The count is changed after the tool window has opened, so
                                ' applying it picks up both the new count and the font size 14.
                                SaveSetting("WelroZo.NP", "Startup", "AreaCtr", "2")   'the area count changed meanwhile
                                ' The apply button is enabled directly, so the click takes effect.
                                t.tekiyoBtn.Enabled = True
                                t.tekiyoBtn.PerformClick()
                            End Sub)
        Dim counts As New List(Of Integer), page As String = Nothing, size As Single
        OnShown(Of Form1)(Sub(f)
                              f.tsArea.SelectedIndex = 2                   '3 phrases a page
                              counts.Add(Editors(f).Count)
                              f.tsNext.PerformClick()
                              page = mdメイン.RichTextBox1(0).Text
                              f.tsTool.PerformClick()                      'settings: font size 14 (and the count of 2)
                              counts.Add(Editors(f).Count)
                              size = mdメイン.RichTextBox1(1).Font.Size
                          End Sub)
        Dim fm As New Form1(sheet)
        fm.Dispose()

        Assert.Null(Failure)
        Assert.Equal({3, 2}, counts.ToArray())
        Assert.Equal("Fourth phrase", page.Trim())
        Assert.Equal(14.0F, size)
        Assert.Equal("14", GetSetting("WelroZo.NP", "Startup", "fontSize1"))
    End Sub

    <Fact>
    Public Sub PrintPreviewProducesAPage()
        Dim root = NewRoot()
        Dim sheet = NewSheet(root)
        File.WriteAllText(sheet & "/001.rtf", "{\rtf1\ansi First phrase\par}")
        Dim pages As Integer = 0

        ' The preview is pumped for a second so its pages are produced before it closes.
        OnShown(Of PrintPreviewDialog)(Sub(d) Pump(1000))
        OnShown(Of Form1)(Sub(f)
                              ' When printing ends, the page count is read from the print helper.
                              AddHandler mdメイン.PrintDocument1.EndPrint, Sub(s, e) pages = mdメイン.RichTextBoxCls2.PageNumber
                              f.tsPreview.PerformClick()
                          End Sub)
        Dim fm As New Form1(sheet)
        fm.Dispose()

        Assert.Null(Failure)
        Assert.Equal(1, pages)
        Assert.Contains("First phrase", mdメイン.RichTextBoxCls2.Text)
    End Sub
End Class
