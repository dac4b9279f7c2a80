Imports System.IO
Imports Xunit
Imports TRZR_HealthDataConv.NX

' 008: the old health record file (VB Random file, one record a day from 2000/01/01) becomes HealthFolder\yyyyMMdd.dat.
Public Class HealthDataConvTests
    ''' <summary>
    ''' Three records go into one file, each padded to 94 characters, so the day counted from
    ''' 2000/01/01 sits at offset (day − 1) × 94. Day 1 has its readings filled in and a value of 5
    ''' as its last field.
    ''' </summary>
    <Fact>
    Public Sub OkConvertsEachFilledDayIntoItsOwnFile()
        Dim root = NewRoot()
        'records of 94 space-padded characters: date(10) time(5) max(3) min(3) pulse(3) drug(20) condition(20) weight(3) ...
        Dim day1 = "2000/01/01" & "08:00" & "120" & " 80" & " 60" & "".PadRight(40) & " 65" & "  " & "5"
        ' Day 2 holds only its date and is padded with blanks, which makes it the empty day that
        ' must produce no file.
        Dim day2 = "2000/01/02"
        ' Day 3 has a blank time, blank readings and blank text fields, but a weight of 70, and
        ' that alone is enough for it to be converted.
        Dim day3 = "2000/01/03" & "".PadRight(11) & "".PadRight(40) & " 70"
        File.WriteAllText(root & "healthFile.dat", day1.PadRight(94) & day2.PadRight(94) & day3.PadRight(94))

        ' The click handler is registered before New, because the conversion window is shown while
        ' it is being constructed and the assertions follow directly after the constructor.
        OnShown(Of Form1)(Sub(f) f.okBtn.PerformClick())
        Dim conv As New Form1()

        Assert.Null(Failure)
        Assert.True(File.Exists(root & "HealthFolder\20000101.dat"))
        Assert.True(File.Exists(root & "HealthFolder\20000103.dat"))
        Assert.False(File.Exists(root & "HealthFolder\20000102.dat"))        'an empty day gives no file
        ' A converted file's length must be a whole multiple of 8 bytes.
        Assert.Equal(0L, New FileInfo(root & "HealthFolder\20000101.dat").Length Mod 8)
        ' On success the setting holds "Y" followed by today's date.
        Assert.Equal("Y" & Today, GetSetting("TorbeRa.NP", "DataConv", "HealthConvDate"))
    End Sub

    <Fact>
    Public Sub WithoutOldFileNothingIsConvertedNorMarked()
        Dim root = NewRoot()
        ' The mark is cleared first, so any value found afterwards could only come from this run.
        SaveSetting("TorbeRa.NP", "DataConv", "HealthConvDate", "")
        Dim shown As String = ""
        OnShown(Of Form1)(Sub(f)
                              f.okBtn.PerformClick()
                              shown = f.Label1.Text
                          End Sub)
        Dim conv As New Form1()
        Assert.Null(Failure)
        Assert.StartsWith("何らかの理由により徒然Diary.NX用に変換することができませんでした。", shown)
        Assert.False(Directory.Exists(root & "HealthFolder"))
        Assert.Equal("", GetSetting("TorbeRa.NP", "DataConv", "HealthConvDate"))
    End Sub
End Class
