Imports System.Drawing.Imaging
Imports System.Text

''' <summary>
''' 写真のExif情報を取り出す・別の画像に移すクラス
''' GetExifInfo の後、DateTimeOriginal（yyyy:MM:dd HH:mm:ss）、CameraType、Exposure、FNumber、
''' ISOSpeedRate、ExposureBias に文字列で入る（ない項目は空文字）
''' </summary>
Public Class ExifInfo
    Public Property DateTimeOriginal As String = ""
    Public Property CameraType As String = ""
    Public Property Exposure As String = ""
    Public Property FNumber As String = ""
    Public Property ISOSpeedRate As String = ""
    Public Property ExposureBias As String = ""

    ''' <summary>
    ''' 画像のExif情報を読み込む。画像が Nothing の場合は fileName の画像から読む
    ''' </summary>
    Public Sub GetExifInfo(ByVal img As Image, Optional ByVal fileName As String = "")
        ' Every field is cleared first, so a tag this image lacks never keeps the value read from
        ' a previous image.
        DateTimeOriginal = "" : CameraType = "" : Exposure = "" : FNumber = "" : ISOSpeedRate = "" : ExposureBias = ""
        Dim src As Image = img
        Dim loaded As Boolean = False
        If src Is Nothing Then
            ' With no image and no existing file, the method returns with every field empty and
            ' throws nothing.
            If fileName = "" OrElse Not IO.File.Exists(fileName) Then Exit Sub
            ' An image opened here is disposed in the Finally block, while an image passed in by
            ' the caller is left open for the caller.
            src = Image.FromFile(fileName)
            loaded = True
        End If
        Try
            Dim ids() As Integer = src.PropertyIdList
            If ids Is Nothing Then Exit Sub
            For Each id As Integer In ids
                Dim pi As PropertyItem = src.GetPropertyItem(id)
                ' Items without a value are skipped rather than parsed.
                If pi Is Nothing OrElse pi.Value Is Nothing Then Continue For
                Select Case id
                    Case &H9003         ' DateTimeOriginal
                        DateTimeOriginal = AsciiValue(pi)
                    Case &H110          ' Model
                        CameraType = AsciiValue(pi)
                    Case &H829A         ' ExposureTime
                        ' ExposureTime is an unsigned rational, with the numerator in bytes 0–3
                        ' and the denominator in bytes 4–7, widened to Long. Times of one second
                        ' or more print as a decimal, so 13/10 gives "1.3秒". Shorter times print
                        ' as a rounded reciprocal, so 10/2500 gives "1/250秒".
                        Dim n As Long = BitConverter.ToUInt32(pi.Value, 0), d As Long = BitConverter.ToUInt32(pi.Value, 4)
                        If n > 0 AndAlso d > 0 Then
                            If n >= d Then
                                Exposure = (n / d).ToString("0.#") & "秒"
                            Else
                                Exposure = "1/" & Math.Round(d / n).ToString("0") & "秒"
                            End If
                        End If
                    Case &H829D         ' FNumber
                        Dim n As Long = BitConverter.ToUInt32(pi.Value, 0), d As Long = BitConverter.ToUInt32(pi.Value, 4)
                        ' For example, 28/10 gives "2.8". A zero denominator leaves the field
                        ' empty.
                        If d > 0 Then FNumber = (n / d).ToString("0.0")
                    Case &H8827         ' ISOSpeedRatings
                        ' When the tag holds several values, only the first 16-bit value is used.
                        If pi.Value.Length >= 2 Then ISOSpeedRate = BitConverter.ToUInt16(pi.Value, 0).ToString
                    Case &H9204         ' ExposureBiasValue
                        ' ExposureBiasValue is a signed rational, so Int32 is used. For example,
                        ' -2/3 gives "-0.7EV", 1/3 gives "+0.3EV" and 0 gives "0EV".
                        Dim n As Integer = BitConverter.ToInt32(pi.Value, 0), d As Integer = BitConverter.ToInt32(pi.Value, 4)
                        If d <> 0 Then ExposureBias = (n / d).ToString("+0.0;-0.0;0") & "EV"
                End Select
            Next
        Catch ex As Exception
        Finally
            If loaded Then src.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Trailing NUL padding is removed from the Exif ASCII string before spaces are trimmed.
    ''' </summary>
    Private Function AsciiValue(ByVal pi As PropertyItem) As String
        Return Encoding.ASCII.GetString(pi.Value).TrimEnd(ChrW(0)).Trim
    End Function

    ''' <summary>
    ''' srcImage のExif情報をすべて destImage に写す（加工後の写真にも撮影情報を残す）
    ''' </summary>
    Public Sub SetAllExifInfo(ByVal srcImage As Image, ByVal destImage As Image)
        ' Copying an image onto itself is skipped.
        If srcImage Is Nothing OrElse destImage Is Nothing OrElse srcImage Is destImage Then Exit Sub
        For Each pi As PropertyItem In srcImage.PropertyItems
            ' Each item is set inside its own Try, so an item the destination rejects is skipped
            ' and the rest are still copied.
            Try
                destImage.SetPropertyItem(pi)
            Catch ex As Exception
            End Try
        Next
    End Sub
End Class
