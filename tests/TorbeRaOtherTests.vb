Imports System.IO
Imports System.Xml
Imports Xunit
Imports TorbeRaOther.NX

' 011 TorbeRaOther.NX: text templates, weather mark and temperatures, icon image panel, biorhythm, file links of a day.
Public Class TorbeRaOtherTests
    Implements IClassFixture(Of MainWindowFixture)

    ''' <summary>
    ''' IClassFixture shares one instance across all tests of this class, so the main window stays
    ''' open between them.
    ''' </summary>
    Private ReadOnly fx As MainWindowFixture         'the main window that opens these windows

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. It clears the
    ''' collected messages and failure and points the StartUp PATH back at the fixture's root.
    ''' </summary>
    Public Sub New(f As MainWindowFixture)
        fx = f
        Messages.Clear()
        SaveSetting("TorbeRa.NP", "StartUp", "PATH", f.Root)      'its data root (some tests here take their own)
        Failure = Nothing
    End Sub

    ' The main window's weather button on the day d.
    Private Sub WeatherOf(d As Date)
        ' CurDate must be set before the click, because the weather window opens on that day.
        TorbeRa.NX.CurDate = d
        ClickItem(fx.Main.sbWeather)
    End Sub

    <Fact>
    Public Sub TemplateIsInsertedWithTodaysDateAndNewOnesAreKept()     'O1
        Dim folder = fx.Root & "strTemplateFolder\"
        Directory.CreateDirectory(folder)
        ' The placeholders #YY/M/D# and #H:N# must be replaced by today's date as yyyy/M/d and the
        ' time as HH:mm.
        Using rtb As New RichTextBox With {.Text = "Today #YY/M/D# at #H:N#"}
            rtb.SaveFile(folder & "挨拶.rtf", RichTextBoxStreamType.RichText)
        End Using
        ' firstTab names the template selected when the window opens, so insertBtn inserts 挨拶.
        SaveSetting("TorbeRa.NP", "StrTemplate", "firstTab", "挨拶")
        fx.Main.Body1.Text = ""
        ' Body1 gets its Enter event before the template window opens, and the insert is expected
        ' in Body1.
        Raise(fx.Main.Body1, "Enter", EventArgs.Empty)
        ClickItem(fx.Main.tsStrTemplate)                'the main window's button
        Dim f = Opened(Of frmStrTemplate)()
        Assert.True(fx.Main.tsStrTemplate.Checked)
        f.insertBtn.PerformClick()
        Assert.StartsWith("Today " & Now.ToString("yyyy/M/d") & " at " & Now.ToString("HH:mm"), fx.Main.Body1.Text)
        Assert.Equal("本文に挿入しました", f.ssLabel1.Text)
        f.csTbAdd.PerformClick()
        ' EndEdit(False) ends the new node's label edit without cancelling it, keeping the default
        ' name. The template must then be saved as 新しいテンプレート_1.rtf and appended to the order file.
        f.TreeView1.Nodes(0).LastNode.EndEdit(False)
        Pump(200)
        f.Close()
        ' The main window's button is checked only while the template window is open.
        Assert.False(fx.Main.tsStrTemplate.Checked)
        Assert.True(File.Exists(folder & "新しいテンプレート_1.rtf"))
        Assert.Equal({"挨拶", "新しいテンプレート_1"}, File.ReadAllLines(folder & "strOrderFile.txt", Text.Encoding.GetEncoding("shift_jis")))
    End Sub

    ''' <summary>
    ''' Makes sure the mark file A plus a two-digit number exists (3 gives A03.png), creating a PNG
    ''' if it is missing. It returns the weather image folder under the startup path.
    ''' </summary>
    Private Function WeatherIcon(n As Integer) As String
        Dim folder = Application.StartupPath & "\ImportDataFolder\splWeatherImageFolder\"
        If Not File.Exists(folder & "A" & n.ToString("00") & ".png") Then
            Directory.CreateDirectory(folder)
            SavePng(folder & "A" & n.ToString("00") & ".png")
        End If
        Return folder
    End Function

    <Fact>
    Public Sub WeatherMarkAndTemperaturesAreSavedForTheDay()     'O2
        Dim folder = WeatherIcon(3)
        Dim tip As String = ""
        OnShown(Of frmWeather)(Sub(f)
                                   ' The tooltip is read first, so it can be compared with the
                                   ' main window's tooltip and with the text file.
                                   tip = f.ToolTip1.GetToolTip(f.Picture1_3)
                                   Raise(f.Picture1_3, "Click", EventArgs.Empty)
                                   f.ComboBox1.Text = "5"
                                   f.ComboBox2.Text = "15"
                                   f.TextBox1.Text = "快晴"
                                   ClickItem(f.TsSave)
                               End Sub)
        ' Opens the weather window on 2024/05/03. After the save, the main window must show the
        ' saved mark and temperatures.
        WeatherOf(#5/3/2024#)
        Assert.Null(Failure)
        'the main window shows the day's saved mark (the 4th) and temperatures
        Assert.True(fx.Main.Image11.Visible)
        Assert.Equal(tip, fx.Main.ToolTip1.GetToolTip(fx.Main.Image11))
        Assert.Equal({"最低:5℃", "最高:15℃", "快晴"}, {fx.Main.Label5.Text, fx.Main.Label4.Text, fx.Main.Label6.Text})
        'the mark's tooltip is its line in splWeatherTextFile.txt
        Dim line = File.ReadAllLines(folder & "splWeatherTextFile.txt", Text.Encoding.GetEncoding("shift_jis")).FirstOrDefault(Function(s) s.StartsWith("3" & vbTab))
        Assert.NotNull(line)
        Assert.Equal(line.Split(vbTab)(1).Trim, tip)
    End Sub

    <Fact>
    Public Sub WeatherViewerOpensOnTheMonthAfterTheDayIsSaved()
        WeatherIcon(0)
        Dim viewerText As String = Nothing, shown As String = Nothing
        ' This is set up before the weather window opens, so it catches the viewer that
        ' TsWeatherList opens and what Label6 shows at that moment.
        OnShown(Of JaldaZa.NX.frmWeatherView)(Sub(v)
                                                  viewerText = v.Text
                                                  shown = fx.Main.Label6.Text      'the main window redraws the day's weather first
                                              End Sub)
        OnShown(Of frmWeather)(Sub(f)
                                   f.TextBox1.Text = "雨"
                                   ClickItem(f.TsWeatherList)
                               End Sub)
        WeatherOf(#6/9/2024#)
        Assert.Null(Failure)
        Assert.NotNull(viewerText)
        Assert.Equal("雨", shown)
    End Sub

    <Fact>
    Public Sub TemperatureRangeSettingsRebuildTheListsOfTheSeason()
        WeatherIcon(0)
        ' All four seasons start wide, and then only the spring pair is narrowed to 0..20.
        SaveSetting("TorbeRa.NP", "splWeather", "KionLHLimit", "-30/50/-30/50/-30/50/-30/50")
        Dim items As Integer, first As String = ""
        OnShown(Of frmKionToroku)(Sub(k)
                                      k.KionL(0).Value = 0      'spring
                                      k.KionH(0).Value = 20
                                      k.OkBtn.PerformClick()
                                  End Sub, True)
        OnShown(Of frmWeather)(Sub(f)
                                   ClickItem(f.TsTool)
                                   items = f.ComboBox1.Items.Count
                                   first = CStr(f.ComboBox2.Items(1))
                                   ClickItem(f.TsClose)
                               End Sub, True)
        ' 2024/04/10 is in spring, so the rebuilt lists use the new range, and only the first pair
        ' of the stored setting changes.
        WeatherOf(#4/10/2024#)
        Assert.Null(Failure)
        Assert.Equal(22, items)               'blank + 0..20
        Assert.Equal("20", first)             'the high list runs from the top
        Assert.Equal("0/20/-30/50/-30/50/-30/50", GetSetting("TorbeRa.NP", "splWeather", "KionLHLimit"))
    End Sub

    <Fact>
    Public Sub IconPanelDeletesAnIconAndKeepsTheRest()     'O3
        Dim folder = fx.Root & "IconImageFolder\"
        Directory.CreateDirectory(folder)
        For Each n In {"a.png", "b.png"}
            SavePng(folder & n)
        Next
        Dim xml = folder & "IconImageXmlFile.xml"
        File.WriteAllText(xml, "<?xml version='1.0' encoding='shift_jis'?><IconImageRoot><IconImageData><FileName>a.png</FileName><意味>笑</意味><表示>True</表示></IconImageData>" &
                          "<IconImageData><FileName>b.png</FileName><意味>泣</意味><表示>False</表示></IconImageData></IconImageRoot>", Text.Encoding.GetEncoding("shift_jis"))
        ClickItem(fx.Main.tsIconImageAdd)               'the main window's button
        Dim f = Opened(Of frmIconImageAdd)()
        Assert.True(fx.Main.tsIconImageAdd.Checked)
        ' Both icons are listed, including b.png, whose display flag is False.
        Assert.Equal(2, f.FlowLayoutPanel1.Controls.Count)
        ' Deleting the first icon and saving must remove a.png from disk and from the XML. b.png
        ' must keep its comment 泣 and its False display flag.
        f.IconDeleteSub(0)
        ClickItem(f.tsSave)
        Pump(200)
        Assert.False(fx.Main.tsIconImageAdd.Checked)
        Assert.False(File.Exists(folder & "a.png"))
        Assert.True(File.Exists(folder & "b.png"))
        Dim ii As New clsIconImage
        Assert.Equal(1, ii.IconImageRead(folder, xml))
        Assert.Equal({"b.png", "泣"}, {ii.rIconImageName(0), ii.rIconImageComment(0)})
        Assert.False(ii.rIconImageDisplay(0))
    End Sub

    <Fact>
    Public Sub TemplateEndingInALineFeedOpensWithItOnce()
        Dim folder = NewRoot() & "strTemplateFolder\"
        Directory.CreateDirectory(folder)
        ' The text ends in one line feed, and the window must show exactly one, neither dropped
        ' nor doubled.
        Using rtb As New RichTextBox With {.Text = "行" & vbLf}
            rtb.SaveFile(folder & "改行.rtf", RichTextBoxStreamType.RichText)
        End Using
        SaveSetting("TorbeRa.NP", "StrTemplate", "firstTab", "改行")
        ' Opening through the constructor that the main window's button uses, but on a fresh
        ' folder, leaves the fixture's templates untouched.
        Dim f As New frmStrTemplate(fx.Main, folder)       'as the main window's button, on another folder
        f.Show(fx.Main)
        Pump(300)
        Dim text = f.RichTextBox1.Text
        f.Close()
        Assert.Equal("行" & vbLf, text)
    End Sub

    <Fact>
    Public Sub BiorhythmShowsTheThreeCyclesForTheBirthDate()     'O9
        NewRoot()
        Dim text As String = ""
        OnShown(Of frmBiorhythm)(Sub(f)
                                     f.DateTimePicker1.Value = #1/1/2000#
                                     f.DateTimePicker2.Value = #1/8/2000#
                                     text = f.Label1.Text
                                 End Sub)
        Dim b As New frmBiorhythm
        b.ShowDialog()
        b.Dispose()
        Assert.Null(Failure)
        ' The birth date and the target date are 7 days apart. The expected 94, 100 and 97 equal
        ' 100·sin(2π·7/23), 100·sin(2π·7/28) and 100·sin(2π·7/33), which are 0.942, 1 and 0.972
        ' before scaling.
        Assert.Equal("2000/01/08　身体：94　感情：100　知性：97　", text)
        ' The chosen birth date must be kept in the settings.
        Assert.Equal("2000/01/01", GetSetting("TorbeRa.NP", "Biorhythm", "BirthDay"))
    End Sub

    <Fact>
    Public Sub FileLinksOfTheDayAreSetAndCleared()     'O10
        Dim root = NewRoot()
        ' Three link slots are built as the main window holds them, with empty tags. Slot 2 starts
        ' as a file link to old.txt.
        Dim labels = {New LinkLabel, New LinkLabel, New LinkLabel}
        Dim icons = {New PictureBox, New PictureBox, New PictureBox}
        For i = 0 To 2
            labels(i).Tag = "" : icons(i).Tag = ""
        Next
        labels(2).Text = "古いリンク" : labels(2).Tag = root & "old.txt" : icons(2).Tag = "file"
        OnShown(Of frmLinkUpdate)(Sub(f)
                                      Assert.Equal(0, f.ComboBox1(2).SelectedIndex)
                                      ' Slot 0 becomes a diary link to 2024/05/01, slot 1 becomes
                                      ' a folder link to the root titled データ, and slot 2 is
                                      ' cleared.
                                      f.ComboBox1(0).SelectedIndex = 2
                                      f.DateTimePicker1(0).Value = #5/1/2024#
                                      f.ComboBox1(1).SelectedIndex = 1
                                      f.TextBox1(1).Text = root
                                      f.TextBox2(1).Text = "データ"
                                      f.ClearBtn(2).PerformClick()
                                      f.OkBtn.PerformClick()
                                  End Sub, True)
        ' The arrays are handed in as the main window does, and the window edits those controls in
        ' place. cmdLinkLabel2 must return the same label instances, and cmdBoolLink must report
        ' the change.
        Dim lu As New frmLinkUpdate(New Point(0, 0), 0)      'as the main window's mnFileLinkSub
        lu.cmdLinkLabel1 = labels
        lu.cmdLinkIcon1 = icons
        lu.ShowDialog()
        Assert.Null(Failure)
        Assert.True(lu.cmdBoolLink)
        Assert.Same(labels(0), lu.cmdLinkLabel2(0))
        ' A diary link shows and stores the date with icon tag "diary". A folder link stores the
        ' path with "folder". A cleared slot has empty text and tags.
        Assert.Equal({"2024/05/01", "2024/05/01", "diary"}, {labels(0).Text, CStr(labels(0).Tag), CStr(icons(0).Tag)})
        Assert.Equal({"データ", root, "folder"}, {labels(1).Text, CStr(labels(1).Tag), CStr(icons(1).Tag)})
        Assert.Equal({"", "", ""}, {labels(2).Text, CStr(labels(2).Tag), CStr(icons(2).Tag)})
        lu.Dispose()
    End Sub

    ' The next day, in another season, shows its stored high temperature, outside the first day's range.
    <Fact>
    Public Sub TemperatureOfTheNextDayInAnotherSeasonIsShown()
        WeatherIcon(0)
        ' Spring runs 0..30 and winter -10..15. The high of 25 saved on 2024/03/01 lies outside
        ' 2024/02/29's winter range, so TsNext must rebuild the lists for the next day before
        ' showing the stored value.
        SaveSetting("TorbeRa.NP", "splWeather", "KionLHLimit", "0/30/0/30/0/30/-10/15")
        OnShown(Of frmWeather)(Sub(f)
                                   f.ComboBox2.Text = "25"
                                   ClickItem(f.TsSave)
                               End Sub)
        WeatherOf(#3/1/2024#)
        Dim high As String = Nothing
        OnShown(Of frmWeather)(Sub(f)
                                   ClickItem(f.TsNext)
                                   high = f.ComboBox2.Text
                               End Sub)
        WeatherOf(#2/29/2024#)
        Assert.Null(Failure)
        Assert.Equal("25", high)
    End Sub
End Class
