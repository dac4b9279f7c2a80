Imports System.IO

''' <summary>
''' お天気データ（TRZR_Path\Weather.dat）の読み書きクラス
''' ファイルは１日１行「yyyyMMdd,番号」（番号は天気マーク 1～30、日付順）。マークのない日は行がない
''' 天気マークの画像は splWeatherImageFolder\A00.png～A29.png（番号－１）
''' </summary>
Public Class Weather
    Private weatherFile As String
    Private imageFolder As String
    ''' <summary>
    ''' 0 means the loaded date has no mark.
    ''' </summary>
    Private markIdx As Integer = 0
    Private markImage As Image = Nothing

    Public Sub New(ByVal weatherFileName As String, Optional ByVal weatherImageFolder As String = "")
        weatherFile = weatherFileName
        imageFolder = weatherImageFolder
    End Sub

    ''' <summary>
    ''' 指定日の天気マーク番号（なければ0）と画像を読み込む
    ''' </summary>
    Public Sub weatherDataRead(ByVal targetDate As Date)
        ' Reset first, so a date without a record reads as 0 and Nothing.
        markIdx = 0
        markImage = Nothing
        Dim key As String = targetDate.ToString("yyyyMMdd")
        For Each rec As String In ReadLines()
            ' The comma after the key keeps one date from matching a longer prefix, and only the
            ' first matching line counts.
            If rec.StartsWith(key & ",") Then
                ' The text after the 9-character "yyyyMMdd," prefix is parsed with Val, so "05"
                ' gives 5 and non-numeric text gives 0.
                markIdx = CInt(Val(rec.Substring(9)))
                Exit For
            End If
        Next
        If markIdx > 0 AndAlso imageFolder <> "" Then
            ' The file number is one less than the mark, so mark 5 loads A04.png. A trailing
            ' separator on the folder is tolerated.
            Dim fileName As String = imageFolder.TrimEnd("\"c, "/"c) & "\A" & (markIdx - 1).ToString("00") & ".png"
            If File.Exists(fileName) Then
                Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    ' Copying into a new Bitmap makes the image independent of the stream, which
                    ' is closed at the end of the Using block.
                    markImage = New Bitmap(Image.FromStream(fs))
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' 指定日（yyyyMMdd）の天気マーク番号を書き込む（0なら削除する）
    ''' </summary>
    Public Sub weatherDataWrite(ByVal yyyyMMdd As String, ByVal WeatherIdx As Integer)
        ' Slashes are removed, so "2024/05/06" and "20240506" give the same key.
        Dim key As String = Replace(yyyyMMdd, "/", "")
        Dim lines As New List(Of String)
        For Each rec As String In ReadLines()
            ' All lines for the date are dropped, so the day is replaced rather than duplicated.
            If Not rec.StartsWith(key & ",") Then lines.Add(rec)
        Next
        ' The number is padded to two digits, such as "05". A value of 0 or less adds no line,
        ' which deletes the day.
        If WeatherIdx > 0 Then lines.Add(key & "," & WeatherIdx.ToString("00"))
        ' Fixed-width date keys make ordinal order the same as date order.
        lines.Sort(StringComparer.Ordinal)
        Dim dir As String = Path.GetDirectoryName(weatherFile)
        If dir <> "" AndAlso Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
        ' The whole file is rewritten on every write.
        File.WriteAllLines(weatherFile, lines.ToArray)
    End Sub

    Private Function ReadLines() As String()
        If weatherFile = "" OrElse Not File.Exists(weatherFile) Then Return New String() {}
        Return File.ReadAllLines(weatherFile)
    End Function

    ''' <summary>天気マーク番号（1～30、なしは0）</summary>
    Public ReadOnly Property WeatherMarkIdxPro As Integer
        Get
            Return markIdx
        End Get
    End Property

    ''' <summary>天気マークの画像（なしは Nothing）</summary>
    Public ReadOnly Property WeatherMarkPro As Image
        Get
            Return markImage
        End Get
    End Property
End Class
