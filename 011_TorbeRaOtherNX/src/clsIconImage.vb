Imports System.IO
Imports System.Xml

''' <summary>
''' アイコン画像フォルダとそのXML（frmIconImageAdd が保存する &lt;IconImageRoot&gt;&lt;IconImageData&gt;&lt;FileName/&gt;&lt;意味/&gt;&lt;表示/&gt;）を読み、
''' 画像・ファイル名・意味・表示を保存順に返す。戻り値は件数（0件の場合、配列は Nothing）
''' </summary>
Public Class clsIconImage
    ''' <summary>
    ''' Four parallel arrays; the same index describes the same icon, in the order the entries
    ''' appear in the XML.
    ''' </summary>
    Public rIconImageImg() As Image
    Public rIconImageName() As String
    Public rIconImageComment() As String
    Public rIconImageDisplay() As Boolean

    Public Function IconImageRead(ByVal imgFolder As String, ByVal xmlFile As String) As Integer
        ' Cleared first so that a missing file, a load error or zero readable images all leave
        ' every array Nothing.
        rIconImageImg = Nothing
        rIconImageName = Nothing
        rIconImageComment = Nothing
        rIconImageDisplay = Nothing
        If File.Exists(xmlFile) = False Then Return 0

        Dim xDoc As New XmlDocument
        Try
            ' The XML is decoded as Shift_JIS through the reader.
            Using sr As New StreamReader(xmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xDoc.Load(sr)
            End Using
        Catch ex As Exception
            MsgBox("アイコン画像XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Return 0
        End Try

        ' Starts at -1 so the first accepted image lands at index 0 and the return value is cnt +
        ' 1.
        Dim cnt As Integer = -1
        For Each xe As XmlElement In xDoc.DocumentElement.SelectNodes("IconImageData")
            Dim img As Image
            Try
                '画像ファイルは保存時に削除・コピーされるので、開いたままにしない
                Using fs As New FileStream(imgFolder & xe("FileName").InnerText, FileMode.Open, FileAccess.Read)
                    ' Copying into a new Bitmap detaches the image from the stream, which
                    ' Image.FromStream would otherwise need kept open.
                    img = New Bitmap(Image.FromStream(fs))
                End Using
            Catch ex As Exception
                ' A skipped entry takes no index, so the arrays stay dense and the count covers
                ' only loaded images.
                Continue For                 '読み込めない画像は飛ばす
            End Try
            cnt += 1
            ' All four arrays grow together by one slot per accepted entry.
            ReDim Preserve rIconImageImg(cnt), rIconImageName(cnt), rIconImageComment(cnt), rIconImageDisplay(cnt)
            rIconImageImg(cnt) = img
            rIconImageName(cnt) = xe("FileName").InnerText
            rIconImageComment(cnt) = If(xe("意味") Is Nothing, "", xe("意味").InnerText)
            ' Display is True unless the 表示 text is exactly "False"; a missing element also gives
            ' True.
            rIconImageDisplay(cnt) = (xe("表示") Is Nothing OrElse xe("表示").InnerText <> "False")
        Next
        Return cnt + 1
    End Function
End Class
