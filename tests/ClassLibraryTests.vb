Imports System.IO
Imports Xunit

' TRZR_ClassLibrary: the diary file (save, load, split into topics/pages/tab names), the weather and
' temperature records, and the national holidays that the parts rest on.
Public Class ClassLibraryTests
    ' A day as the main program assembles it: "Topics:" line, page 1, marked page 3, tab count, tab names.
    Private Shared Function DayBox() As RichTextBox
        ' The markers decide where the following lines go, as the split test expects. Text after
        ' "%%%2" lands in pages(2), the third page, so pages(1) stays empty. After "%%%8" comes
        ' the tab count, and after "%%%9" come the seven comma-separated tab names.
        Dim rtb As New RichTextBox
        rtb.Text = "Topics:海へ旅行" & vbLf & "一ページ目" & vbLf & "=====###%%%2" & vbLf & "Third page" & vbLf &
                   "=====###%%%8" & vbLf & "4" & vbLf & "=====###%%%9" & vbLf & "Work,Memo,C,D,E,F,G"
        Return rtb
    End Function

    ''' <summary>
    ''' Loads what diarySave wrote, from whichever of the two files exists, and checks the split
    ''' against DayBox. The plain save and the encrypted save must both give back the same day.
    ''' </summary>
    Private Shared Sub AssertSplitDay(rtfFile As String, datFile As String)
        Dim rw As New DiaryReadWrite
        Dim loaded As New RichTextBox
        Assert.Equal(CByte(0), rw.diaryLoad(loaded, rtfFile, datFile))
        ' pages(7) and names(6) are upper bounds, giving the eight page boxes and seven name slots
        ' that DiarySplit fills.
        Dim topics As New RichTextBox, pages(7) As RichTextBox, names(6) As String, tabSu As Integer
        For i = 0 To 7 : pages(i) = New RichTextBox : Next
        rw.DiarySplit(loaded, topics, pages, "Sans", 10, names, tabSu)
        Assert.Equal("海へ旅行" & vbLf, topics.Text)                'the topics line with its line break, as its readers take it
        Assert.Equal("一ページ目", pages(0).Text)
        Assert.Equal("", pages(1).Text)
        Assert.Equal("Third page", pages(2).Text)
        Assert.Equal(4, tabSu)
        Assert.Equal({"Work", "Memo", "C", "D", "E", "F", "G"}, names)
    End Sub

    <Fact>
    Public Sub DiaryRoundTripPlainAndEncrypted()
        ' NewRoot ends in a separator, so the month folder "202403\" is appended directly. The
        ' folder must exist before diarySave writes into it.
        Dim dir = NewRoot() & "202403\"
        Directory.CreateDirectory(dir)
        Dim rtf = dir & "20240315.rtf", dat = dir & "20240315.dat"

        ' without cryptSw: plain RTF in .rtf, no .dat
        Call New DiaryReadWrite().diarySave(DayBox(), 0, rtf, dat)
        Assert.True(File.Exists(rtf))
        Assert.False(File.Exists(dat))
        Assert.StartsWith("{\rtf", File.ReadAllText(rtf))
        AssertSplitDay(rtf, dat)

        ' with cryptSw: encrypted .dat only, the old .rtf is removed
        Call New DiaryReadWrite().diarySave(DayBox(), 1, rtf, dat)
        Assert.False(File.Exists(rtf))
        Assert.True(File.Exists(dat))
        ' The encrypted file must not contain the text "rtf" anywhere, yet it must still load back
        ' to the same day below.
        Assert.DoesNotContain("rtf", File.ReadAllText(dat))
        AssertSplitDay(rtf, dat)
    End Sub

    <Fact>
    Public Sub MissingDiaryLoadsNothingAndSplitsIntoEmptyPages()
        Dim dir = NewRoot() & "202403\"
        Dim rw As New DiaryReadWrite
        Dim loaded As New RichTextBox With {.Text = "old"}
        ' A day with neither file returns 1 and empties the box, so text left from a previous day
        ' does not survive.
        Assert.Equal(CByte(1), rw.diaryLoad(loaded, dir & "20240316.rtf", dir & "20240316.dat"))
        Assert.Equal("", loaded.Text)
        ' Every target starts filled ("old", tab count 9) to show that the split clears it rather
        ' than leaving it untouched.
        Dim topics As New RichTextBox With {.Text = "old"}, pages(7) As RichTextBox, names(6) As String, tabSu As Integer = 9
        For i = 0 To 7 : pages(i) = New RichTextBox With {.Text = "old"} : Next
        rw.DiarySplit(loaded, topics, pages, "Sans", 10, names, tabSu)
        Assert.Equal("", topics.Text)
        Assert.All(pages, Sub(p) Assert.Equal("", p.Text))
        Assert.Equal(0, tabSu)
    End Sub

    <Fact>
    Public Sub WeatherAndTemperatureRecordsAreReadBack()
        Dim root = NewRoot()
        Dim marks = root & "marks\"
        Directory.CreateDirectory(marks)
        ' Only the image for mark 5 exists, so one read below finds a picture and the other does
        ' not.
        Using bmp As New Bitmap(16, 16), fs As New FileStream(marks & "A04.png", FileMode.Create)
            bmp.Save(fs, Imaging.ImageFormat.Png)
        End Using

        ' Records are written by date as yyyyMMdd but read back by a "yyyy/MM/dd" string or a
        ' Date. Each write goes through a fresh Weather, so the values read back come from the
        ' file.
        Call New Weather(root & "Weather.dat").weatherDataWrite("20240315", 5)
        Call New Weather(root & "Weather.dat").weatherDataWrite("20240316", 12)
        Dim w As New Weather(root & "Weather.dat", marks)
        w.weatherDataRead("2024/03/15")
        Assert.Equal(5, w.WeatherMarkIdxPro)
        Assert.NotNull(w.WeatherMarkPro)                 'A04.png is mark 5
        w.weatherDataRead(#3/16/2024#)
        Assert.Equal(12, w.WeatherMarkIdxPro)
        Assert.Null(w.WeatherMarkPro)                    'no A11.png
        ' Writing 0 for a date already in the file replaces its record, and the read gives 0.
        Call New Weather(root & "Weather.dat").weatherDataWrite("20240315", 0)
        w.weatherDataRead("2024/03/15")
        Assert.Equal(0, w.WeatherMarkIdxPro)

        Call New KionInfo(root & "Kion.dat").KionDataWrite(#3/15/2024#, "3.5", "12.0", "晴れのち曇り")
        Dim k As New KionInfo(root & "Kion.dat")
        k.KionDataRead("2024/03/15")
        Assert.Equal("3.5", k.KionLStrLink)
        Assert.Equal("12.0", k.KionHStrLink)
        Assert.Equal("晴れのち曇り", k.CommentLink)
        ' A date with no record reads back as three empty strings.
        k.KionDataRead(#3/14/2024#)
        Assert.Equal("", k.KionLStrLink & k.KionHStrLink & k.CommentLink)
    End Sub

    <Fact>
    Public Sub NationalHolidaysFixedSubstituteAndPlainDay()
        ' 2024/02/11 falls on a Sunday, so the following Monday, 2024/02/12, is the substitute
        ' holiday. 2019/04/30 lies between two holidays. 2024/02/13 is an ordinary weekday and
        ' gives an empty name.
        Assert.Equal("建国記念の日", New KokuminSyukujitsu("2024/02/11").SyukujitsuPro)     'a Sunday
        Assert.Equal("振替休日", New KokuminSyukujitsu("2024/02/12").SyukujitsuPro)
        Assert.Equal("成人の日", New KokuminSyukujitsu("2024/01/08").SyukujitsuPro)         'second Monday
        Assert.Equal("国民の休日", New KokuminSyukujitsu("2019/04/30").SyukujitsuPro)
        Assert.Equal("", New KokuminSyukujitsu("2024/02/13").SyukujitsuPro)
    End Sub
End Class
