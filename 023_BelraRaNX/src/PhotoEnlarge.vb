Imports System.IO
Imports TRZR_ClassLibrary

''' <summary>
''' 写真の拡大表示（Form1）を開く。呼び出し元の形に合わせて、ファイル名・写真・コメントの配列を作る。
''' </summary>
Public Class PhotoEnlarge

    'PictureBoxの配列から（Tag = "ファイル名/コメント"）
    Public Sub PhotoEnlarge(ByVal PicBox As PictureBox(), ByVal StartIndex As Integer, ByVal CurDate As Date)
        ' A Nothing array counts as zero photos, and kensu - 1 = -1 then makes empty arrays.
        Dim kensu As Integer = If(PicBox Is Nothing, 0, PicBox.Length)
        Dim FileName(kensu - 1) As String, PicImage(kensu - 1) As Image, Comment(kensu - 1) As String
        For i As Integer = 0 To kensu - 1
            ' The appended "/" guarantees that IndexOf finds a slash. Tag "a.jpg/hello" becomes
            ' "a.jpg/hello/", giving FileName "a.jpg" and Comment "hello". Tag "a.jpg" gives
            ' Comment "". A Nothing Tag gives "" for both. TrimEnd also strips any slashes the
            ' comment itself ends with.
            Dim tagStr As String = CStr(PicBox(i).Tag) & "/"
            FileName(i) = tagStr.Substring(0, tagStr.IndexOf("/"))
            Comment(i) = tagStr.Substring(tagStr.IndexOf("/") + 1).TrimEnd("/"c)
            PicImage(i) = PicBox(i).Image
        Next
        ' Form1 receives three parallel arrays of equal length and is disposed as soon as its
        ' constructor returns.
        Dim NextForm As New Form1(FileName, PicImage, Comment, StartIndex, CurDate)
        NextForm.Dispose()
    End Sub

    'ファイル名・PictureBox（Tag = コメント）・写真の配列から（写真の無い所で終わる）
    Public Sub PhotoEnlarge(ByVal FileName As String(), ByVal PicBox As PictureBox(), ByVal PicImage As Image(), ByVal StartIndex As Integer, ByVal CurDate As Date)
        ' This counts only the leading run of images. {a, b, Nothing, d} gives kensu = 2, and d is
        ' dropped.
        Dim kensu As Integer = 0
        Do While kensu <= PicImage.GetUpperBound(0) AndAlso PicImage(kensu) IsNot Nothing
            kensu += 1
        Loop
        Dim Comment(kensu - 1) As String
        For i As Integer = 0 To kensu - 1
            ' PicBox needs at least kensu elements, in the same order as PicImage.
            Comment(i) = CStr(PicBox(i).Tag)
        Next
        ' ReDim Preserve makes new, shorter arrays for these parameters. The caller's arrays keep
        ' their length.
        ReDim Preserve FileName(kensu - 1)
        ReDim Preserve PicImage(kensu - 1)
        Dim NextForm As New Form1(FileName, PicImage, Comment, StartIndex, CurDate)
        NextForm.Dispose()
    End Sub

    '日付の記念写真を読み込んで（IMAGE\yyyyMMdd\、コメントは yyyyMMdd.txt）
    Public Sub PhotoEnlarge(ByVal CurDate As Date, ByVal StartIndex As Integer)
        ' The PATH setting is joined directly with "IMAGE\", so it is expected to end with a
        ' separator.
        Dim imageDateFolder As String = GetSetting("TorbeRa.NP", "StartUp", "PATH", "") & "IMAGE\" & CurDate.ToString("yyyyMMdd") & "\"
        Dim kensu As Integer = 0
        ' The capacity comes from PicMaxKensu: the default 99 allows indices 0 to 98.
        Dim picPath(GetSetting("TorbeRa.NP", "Photo", "PicMaxKensu", 99) - 1) As String
        If Directory.Exists(imageDateFolder) Then
            ' If the folder does not exist, kensu stays 0 and every array below is empty.
            Call New PictureReadAndDisp2().PicPathAndNameGetSub(imageDateFolder, CurDate.ToString("yyyyMMdd"), kensu, picPath)
        End If
        Dim FileName(kensu - 1) As String, PicImage(kensu - 1) As Image, Comment(kensu - 1) As String
        For i As Integer = 0 To kensu - 1
            FileName(i) = Path.GetFileName(picPath(i))
            Try
                ' The Using block closes the file handle after decoding. The last argument of
                ' FromStream validates the image data.
                Using fs As New FileStream(picPath(i), FileMode.Open, FileAccess.Read)
                    PicImage(i) = Image.FromStream(fs, True, True)
                End Using
            Catch ex As Exception
                ' Any open or decode failure puts the loadFail resource in that slot, so the three
                ' arrays stay aligned by index.
                PicImage(i) = My.Resources.loadFail
            End Try
            ' Each photo's comment is looked up by its file name in the date's .txt file, which
            ' sits in the same folder.
            Call New PictureReadAndDisp2().PicCommentGetSub(FileName(i), Comment(i), imageDateFolder & CurDate.ToString("yyyyMMdd") & ".txt")
        Next
        Dim NextForm As New Form1(FileName, PicImage, Comment, StartIndex, CurDate)
        NextForm.Dispose()
    End Sub
End Class
