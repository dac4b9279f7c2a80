Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' 日記ファイル（TRZR_Path\yyyyMM\yyyyMMdd.rtf／.dat）の読み書きと、ページへの分割を行うクラス
''' 日記の中身（１つのRTF）は次の並び：
'''   "Topics:"＋見出し（１行）、１ページ目、"=====###%%%n"＋改行＋ｎページ目（n=1～7）…、
'''   "=====###%%%8"＋改行＋タブ数＋改行、"=====###%%%9"＋改行＋７つのページ名（カンマ区切り）
''' 暗号化しない（cryptSw=0）場合は .rtf にそのままのRTFを、暗号化する場合は .dat に
''' 各バイトを反転（Xor &HFF）したRTFを保存し、もう一方のファイルは削除する
''' </summary>
Public Class DiaryReadWrite
    ''' <summary>
    ''' A page marker is this text followed by one digit from 0 to 9.
    ''' </summary>
    Private Const PageMark As String = "=====###%%%"

    ''' <summary>
    ''' The RTF string and the bytes on disk are converted with the Shift_JIS code page in both
    ''' directions.
    ''' </summary>
    Private Shared Function FileEncoding() As Encoding
        Return Encoding.GetEncoding("shift_jis")
    End Function

    ''' <summary>
    ''' 日記を RTB に読み込む。.rtf と .dat の新しい方を読む。戻り値：0＝読み込んだ、1＝ファイルなし
    ''' </summary>
    Public Function diaryLoad(ByVal RTB As RichTextBox, ByVal rtfFile As String, ByVal datFile As String) As Byte
        ' The box is cleared first, so a return value of 1 leaves it empty.
        RTB.Clear()
        ' An empty path counts as a missing file.
        Dim rtfExists As Boolean = rtfFile <> "" AndAlso File.Exists(rtfFile)
        Dim datExists As Boolean = datFile <> "" AndAlso File.Exists(datFile)
        If rtfExists AndAlso datExists Then
            ' When both files exist, the one written later wins, and equal times choose the .rtf.
            ' Inverting each byte with Xor &HFF is its own inverse, so the same loop serves load
            ' and save.
            If File.GetLastWriteTime(datFile) > File.GetLastWriteTime(rtfFile) Then rtfExists = False Else datExists = False
        End If
        If rtfExists Then
            RTB.Rtf = FileEncoding.GetString(File.ReadAllBytes(rtfFile))
        ElseIf datExists Then
            Dim b() As Byte = File.ReadAllBytes(datFile)
            For i As Integer = 0 To b.Length - 1
                b(i) = b(i) Xor CByte(&HFF)
            Next
            RTB.Rtf = FileEncoding.GetString(b)
        Else
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' RTB の内容を日記ファイルに保存する（cryptSw=0：.rtf、それ以外：暗号化して .dat）。戻り値：0＝保存した
    ''' </summary>
    Public Function diarySave(ByVal RTB As RichTextBox, ByVal cryptSw As Integer, ByVal rtfFile As String, ByVal datFile As String) As Byte
        ' The save always returns 0. A write error surfaces as an exception, not as a return code.
        Dim b() As Byte = FileEncoding.GetBytes(RTB.Rtf)
        If cryptSw = 0 Then
            File.WriteAllBytes(rtfFile, b)
            ' The other format's file is deleted, so diaryLoad cannot later pick a stale copy by
            ' its write time.
            If datFile <> "" AndAlso File.Exists(datFile) Then File.Delete(datFile)
        Else
            For i As Integer = 0 To b.Length - 1
                b(i) = b(i) Xor CByte(&HFF)
            Next
            File.WriteAllBytes(datFile, b)
            If rtfFile <> "" AndAlso File.Exists(rtfFile) Then File.Delete(rtfFile)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' 読み込んだ日記（RTB）を見出し（RtfTopics、見出し行の改行まで）と８ページ（RtfBuffer(0～7)）、ページ名（TabName(0～6)、
    ''' ページ2～8の名前）、タブ数（TabSu、記録がなければ0）に分ける。空のページは fontName・fontSize の書式で空にする
    ''' </summary>
    Public Sub DiarySplit(ByVal RTB As RichTextBox, ByVal RtfTopics As RichTextBox, ByVal RtfBuffer() As RichTextBox,
                          ByVal fontName As String, ByVal fontSize As Single, ByVal TabName() As String, ByRef TabSu As Integer)
        ' The default font is set before any content is copied. Copied RTF brings its own
        ' formatting, so only empty pages show this font.
        Dim fnt As New Font(fontName, fontSize)
        RtfTopics.Clear()
        RtfTopics.Font = fnt
        For i As Integer = 0 To RtfBuffer.GetUpperBound(0)
            RtfBuffer(i).Clear()
            RtfBuffer(i).Font = fnt
        Next
        TabSu = 0

        Dim txt As String = RTB.Text
        ' ページ区切りの位置（区切りの前の改行は前のページに含めない）
        Dim marks As MatchCollection = Regex.Matches(txt, Regex.Escape(PageMark) & "(\d)\r?\n?")
        ' Without any marker, everything after the header line is page 1.
        Dim firstMark As Integer = If(marks.Count > 0, marks(0).Index, txt.Length)

        ' 見出しと１ページ目
        Dim pos As Integer = 0
        If txt.StartsWith("Topics:") Then
            ' The search starts at 7, the length of "Topics:". The header keeps its line feed (eol
            ' + 1) unless no line feed comes before the first marker. For "Topics:Trip\nDay
            ' one\n=====###%%%1\nPage two", the header is "Trip\n", page 1 is "Day one", and
            ' RtfBuffer(1) is "Page two".
            Dim eol As Integer = txt.IndexOf(vbLf, 7)
            If eol < 0 OrElse eol > firstMark Then eol = firstMark Else eol += 1
            CopyPartSub(RTB, 7, eol, RtfTopics, True)
            pos = eol
        End If
        CopyPartSub(RTB, pos, firstMark, RtfBuffer(0))

        For k As Integer = 0 To marks.Count - 1
            ' Digit 0 matches no case and its text is ignored.
            Dim no As Integer = CInt(marks(k).Groups(1).Value)
            Dim st As Integer = marks(k).Index + marks(k).Length
            Dim en As Integer = If(k + 1 < marks.Count, marks(k + 1).Index, txt.Length)
            Select Case no
                Case 1 To 7
                    ' A buffer array shorter than 8 simply drops the higher pages.
                    If no <= RtfBuffer.GetUpperBound(0) Then CopyPartSub(RTB, st, en, RtfBuffer(no))
                Case 8
                    ' Only the first line after marker 8 is read. Val returns 0 for non-numeric
                    ' text instead of throwing.
                    Dim line As String = txt.Substring(st, en - st).Split(CChar(vbLf))(0)
                    TabSu = CInt(Val(line.Trim))
                Case 9
                    If TabName IsNot Nothing Then
                        ' Line breaks are removed before the split. Extra names are ignored, and
                        ' entries beyond the supplied names keep their previous values.
                        Dim names() As String = txt.Substring(st, en - st).Replace(vbCr, "").Replace(vbLf, "").Split(","c)
                        For i As Integer = 0 To Math.Min(names.GetUpperBound(0), TabName.GetUpperBound(0))
                            TabName(i) = names(i)
                        Next
                    End If
            End Select
        Next
    End Sub

    ' RTB の [st, en) の部分を書式ごと dest に写す（末尾の改行１つは区切りの一部なので含めない。lineEnd＝True の
    ' 見出しは行の改行まで写す：読む側はそれで終わることを前提に取り除く）。挿入は最後の \par の改行も入れる
    Private Sub CopyPartSub(ByVal RTB As RichTextBox, ByVal st As Integer, ByVal en As Integer, ByVal dest As RichTextBox, Optional ByVal lineEnd As Boolean = False)
        Dim txt As String = RTB.Text
        ' The line break before the next marker belongs to the separator, so a trailing LF and
        ' then a CR are dropped from the range.
        If Not lineEnd AndAlso en > st AndAlso txt(en - 1) = vbLf Then en -= 1
        If Not lineEnd AndAlso en > st AndAlso txt(en - 1) = vbCr Then en -= 1
        If en <= st Then Exit Sub
        RTB.Select(st, en - st)
        ' SelectedRtf carries the formatting. The destination was cleared, so the text is inserted
        ' at its start.
        dest.SelectedRtf = RTB.SelectedRtf
        RTB.Select(0, 0)
        ' RTFの最後の段落記号が改行として付いた場合は取り除く
        Do While dest.TextLength > en - st AndAlso dest.Text.EndsWith(vbLf)
            dest.Select(dest.TextLength - 1, 1)
            dest.SelectedText = ""
        Loop
        dest.Select(0, 0)
    End Sub
End Class
