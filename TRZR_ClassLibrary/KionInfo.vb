Imports System.IO
Imports System.Text

''' <summary>
''' 気温データ（TRZR_Path\Kion.dat）の読み書きクラス
''' ファイルは１日１行「yyyyMMdd[TAB]最低気温[TAB]最高気温[TAB]コメント」（Shift_JIS、日付順）
''' 全部が空の日は行がない
''' </summary>
Public Class KionInfo
    Private kionFile As String
    Private kionL As String = ""
    Private kionH As String = ""
    Private comment As String = ""

    Public Sub New(ByVal kionFileName As String)
        kionFile = kionFileName
    End Sub

    ''' <summary>
    ''' 指定日の最低・最高気温とコメントを読み込む（なければ空文字）
    ''' </summary>
    Public Sub KionDataRead(ByVal targetDate As Date)
        ' Clearing first means that a date with no record reads back as three empty strings.
        kionL = "" : kionH = "" : comment = ""
        Dim key As String = targetDate.ToString("yyyyMMdd")
        For Each rec As String In ReadLines()
            ' Matching on the date plus a tab stops the key from matching any other text, and only
            ' the first matching line is used.
            If rec.StartsWith(key & vbTab) Then
                Dim f() As String = rec.Split(CChar(vbTab))
                ' Missing trailing fields leave those values empty. A line holding only the date
                ' and "3" gives a minimum of "3" with an empty maximum and comment.
                If f.Length > 1 Then kionL = f(1)
                If f.Length > 2 Then kionH = f(2)
                If f.Length > 3 Then comment = f(3)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 指定日の最低・最高気温とコメントを書き込む（すべて空なら削除する）
    ''' </summary>
    Public Sub KionDataWrite(ByVal targetDate As Date, ByVal KionLStr As String, ByVal KionHStr As String, ByVal CommentStr As String)
        Dim key As String = targetDate.ToString("yyyyMMdd")
        Dim lines As New List(Of String)
        ' Every existing line for the date is dropped, duplicates included, so a write replaces
        ' the day instead of appending to it.
        For Each rec As String In ReadLines()
            If Not rec.StartsWith(key & vbTab) Then lines.Add(rec)
        Next
        KionLStr = OneLine(KionLStr) : KionHStr = OneLine(KionHStr) : CommentStr = OneLine(CommentStr)
        ' If all three values are empty after cleaning, no line is added, which deletes the day.
        If KionLStr <> "" OrElse KionHStr <> "" OrElse CommentStr <> "" Then
            lines.Add(key & vbTab & KionLStr & vbTab & KionHStr & vbTab & CommentStr)
        End If
        ' Because the keys are fixed-width yyyyMMdd, ordinal order is also date order.
        lines.Sort(StringComparer.Ordinal)
        Dim dir As String = Path.GetDirectoryName(kionFile)
        ' The folder is created on the first write.
        If dir <> "" AndAlso Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
        ' The whole file is rewritten on every write.
        File.WriteAllLines(kionFile, lines.ToArray, Encoding.GetEncoding("shift_jis"))
    End Sub

    ' 区切りのタブと改行は１行の記録に入れられないので空白にする
    Private Function OneLine(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
    End Function

    ''' <summary>
    ''' A missing file reads as no lines, so the first write creates the file.
    ''' </summary>
    Private Function ReadLines() As String()
        If kionFile = "" OrElse Not File.Exists(kionFile) Then Return New String() {}
        Return File.ReadAllLines(kionFile, Encoding.GetEncoding("shift_jis"))
    End Function

    ''' <summary>最低気温（文字列、なしは空）</summary>
    Public ReadOnly Property KionLStrLink As String
        Get
            Return kionL
        End Get
    End Property

    ''' <summary>最高気温（文字列、なしは空）</summary>
    Public ReadOnly Property KionHStrLink As String
        Get
            Return kionH
        End Get
    End Property

    ''' <summary>その日のコメント</summary>
    Public ReadOnly Property CommentLink As String
        Get
            Return comment
        End Get
    End Property
End Class
