Imports System.IO
Imports System.Text

''' <summary>
''' その日の記念写真を読み込むクラス
''' 写真：ImageFolder\yyyyMMdd\、サムネイル：ThumbsFolder\yyyyMMdd\（同じファイル名）、
''' コメントと並び順：ImageFolder\yyyyMMdd\yyyyMMdd.txt（INI形式、[記念写真コメント] ファイル名=コメント、
''' [並び順] 00=ファイル名 …）
''' </summary>
Public Class PictureReadAndDisp2

    ''' <summary>
    ''' Reads one value from an INI-format file through the Windows API.
    ''' </summary>
    <Runtime.InteropServices.DllImport("KERNEL32.DLL", CharSet:=Runtime.InteropServices.CharSet.Auto)>
    Private Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Extensions are compared after lowercasing, so ".JPG" matches too.
    ''' </summary>
    Private Shared ReadOnly PicExtensions() As String = {".jpg", ".jpeg", ".png", ".bmp", ".gif", ".tif", ".tiff"}

    ''' <summary>
    ''' 写真フォルダ（dirDate、末尾に\）の写真のフルパスを並び順に photoList に入れ、件数を kensu に返す
    ''' 並び順にない写真はファイル名順で後に付ける。photoList が渡された場合はその大きさまで
    ''' </summary>
    Public Sub PicPathAndNameGetSub(ByVal dirDate As String, ByVal yyyyMMdd As String, ByRef kensu As Integer, ByRef photoList() As String)
        ' kensu stays zero when the folder is missing or holds no pictures.
        kensu = 0
        If Not Directory.Exists(dirDate) Then Exit Sub
        ' folder gets a trailing separator so that file names and the comment file can be appended
        ' directly.
        Dim folder As String = If(dirDate.EndsWith("\") OrElse dirDate.EndsWith("/"), dirDate, dirDate & "\")
        Dim files As New List(Of String)
        For Each f As String In Directory.GetFiles(dirDate)
            If Array.IndexOf(PicExtensions, Path.GetExtension(f).ToLower) >= 0 Then files.Add(Path.GetFileName(f))
        Next
        ' A case-insensitive ordinal sort gives the order used for pictures that the ordering
        ' section does not name.
        files.Sort(StringComparer.OrdinalIgnoreCase)

        Dim ordered As New List(Of String)
        Dim iniFile As String = folder & yyyyMMdd & ".txt"
        If File.Exists(iniFile) Then
            ' Keys 00 to 99 are read in turn, and the first empty one ends the list, so a gap in
            ' the numbering cuts the ordering short there.
            For i As Integer = 0 To 99
                Dim name As String = ProfileString("並び順", i.ToString("00"), iniFile)
                If name = "" Then Exit For
                ' Names match case-insensitively, and each match is removed from files. A name
                ' listed twice, or a file that no longer exists, is therefore ignored.
                Dim hit As Integer = files.FindIndex(Function(s) String.Compare(s, name, True) = 0)
                If hit >= 0 Then
                    ordered.Add(files(hit))
                    files.RemoveAt(hit)
                End If
            Next
        End If
        ' Pictures that are not listed follow the ordered ones, in name order.
        ordered.AddRange(files)

        Dim maxKensu As Integer = ordered.Count
        ' A caller-supplied array caps how many paths are returned. Otherwise a new array is sized
        ' to the count, leaving one empty slot when there are no pictures.
        If photoList IsNot Nothing AndAlso photoList.Length > 0 Then
            maxKensu = Math.Min(maxKensu, photoList.Length)
        Else
            ReDim photoList(Math.Max(0, maxKensu - 1))
        End If
        For i As Integer = 0 To maxKensu - 1
            photoList(i) = folder & ordered(i)
        Next
        ' kensu is the number of filled entries, which is less than the number of pictures when
        ' the supplied array was too small.
        kensu = maxKensu
    End Sub

    ''' <summary>
    ''' 写真ファイルを読み込む（ファイルはロックしない）
    ''' </summary>
    Public Sub NormalPicGetSub(ByVal picPath As String, ByRef picImage As Image)
        ' Set to Nothing first, so a missing file returns Nothing.
        picImage = Nothing
        If picPath = "" OrElse Not File.Exists(picPath) Then Exit Sub
        ' The file is opened with sharing, so other programs can still read or write it during
        ' decoding, and the stream is closed when the method returns.
        Using fs As New FileStream(picPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            picImage = Image.FromStream(fs, True, True)
        End Using
    End Sub

    ''' <summary>
    ''' 写真のコメントをコメントファイル（INI）から読む（改行はタブのまま）
    ''' </summary>
    Public Sub PicCommentGetSub(ByVal picFileName As String, ByRef picComment As String, ByVal commentFile As String)
        picComment = ""
        If picFileName = "" OrElse commentFile = "" OrElse Not File.Exists(commentFile) Then Exit Sub
        ' The picture's file name is the key in the comment section.
        picComment = ProfileString("記念写真コメント", picFileName, commentFile)
    End Sub

    ''' <summary>
    ''' その日（yyyyMMdd）の写真・サムネイル（なければ写真）・ファイル名・コメントを配列に読み込む
    ''' </summary>
    Public Sub PictureReadAndDisp2(ByRef picKensu As Integer, ByRef picFileName() As String, ByRef picImage() As Image,
                                   ByRef picThumbs() As Image, ByRef picComment() As String,
                                   ByVal yyyyMMdd As String, ByVal ImageFolder As String, ByVal ThumbsFolder As String)
        ' ImageFolder and ThumbsFolder are concatenated directly, so both must end with a
        ' separator.
        Dim dirDate As String = ImageFolder & yyyyMMdd & "\"
        Dim thumbsDate As String = ThumbsFolder & yyyyMMdd & "\"
        ' Passing Nothing makes PicPathAndNameGetSub size the list to hold every picture found.
        Dim photoList() As String = Nothing
        PicPathAndNameGetSub(dirDate, yyyyMMdd, picKensu, photoList)
        ' With no pictures, the caller's arrays are left exactly as they were.
        If picKensu = 0 Then Exit Sub
        ' Arrays are only ever enlarged with ReDim Preserve, so slots past picKensu keep their
        ' earlier contents.
        If picFileName Is Nothing OrElse picFileName.Length < picKensu Then ReDim Preserve picFileName(picKensu - 1)
        If picImage Is Nothing OrElse picImage.Length < picKensu Then ReDim Preserve picImage(picKensu - 1)
        If picThumbs Is Nothing OrElse picThumbs.Length < picKensu Then ReDim Preserve picThumbs(picKensu - 1)
        If picComment Is Nothing OrElse picComment.Length < picKensu Then ReDim Preserve picComment(picKensu - 1)
        For i As Integer = 0 To picKensu - 1
            picFileName(i) = Path.GetFileName(photoList(i))
            picImage(i) = Nothing
            picThumbs(i) = Nothing
            Try
                ' A picture that fails to load leaves Nothing in its slot and does not stop the
                ' other pictures from loading.
                NormalPicGetSub(photoList(i), picImage(i))
            Catch ex As Exception
                picImage(i) = Nothing
            End Try
            Try
                If File.Exists(thumbsDate & picFileName(i)) Then
                    NormalPicGetSub(thumbsDate & picFileName(i), picThumbs(i))
                Else
                    ' Without a thumbnail, the same Image object is stored in both arrays, so it
                    ' must be disposed only once.
                    picThumbs(i) = picImage(i)
                End If
            Catch ex As Exception
                picThumbs(i) = picImage(i)
            End Try
            ' The comment file is the same yyyyMMdd.txt that supplies the ordering.
            PicCommentGetSub(picFileName(i), picComment(i), dirDate & yyyyMMdd & ".txt")
        Next
    End Sub

    Private Function ProfileString(ByVal section As String, ByVal key As String, ByVal iniFile As String) As String
        ' Values longer than the 8192-character buffer come back cut short.
        Dim sb As New StringBuilder(8192)
        GetPrivateProfileString(section, key, "", sb, sb.Capacity, iniFile)
        Return sb.ToString
    End Function
End Class
