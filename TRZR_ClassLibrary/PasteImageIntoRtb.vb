''' <summary>
''' RichTextBox のカーソル位置に画像を貼り付けるクラス
''' picHeight を指定すると縦横比を保ってその高さ（ピクセル）に縮小・拡大して貼る（0は元の大きさ）
''' クリップボードを経由するので、元のクリップボードの内容は戻す
''' </summary>
Public Class PasteImageIntoRtb

    Public Sub PasteImageIntoRtb(ByVal rtb As Object, ByVal img As Image, Optional ByVal picHeight As Integer = 0)
        ' rtb is typed Object, so passing anything other than a RichTextBox does nothing.
        If img Is Nothing OrElse Not TypeOf rtb Is RichTextBox Then Exit Sub
        Dim target As RichTextBox = CType(rtb, RichTextBox)
        Dim bmp As Bitmap
        If picHeight > 0 AndAlso img.Height > 0 Then
            ' The width follows the aspect ratio, so a 4000×3000 image with picHeight 150 becomes
            ' 200×150. The width is kept at least 1 pixel.
            bmp = New Bitmap(img, Math.Max(1, CInt(img.Width * picHeight / img.Height)), picHeight)
        Else
            bmp = New Bitmap(img)
        End If
        Dim saved As IDataObject = Nothing
        Try
            ' If the clipboard cannot be read, nothing is restored and the clipboard is cleared at
            ' the end.
            saved = Clipboard.GetDataObject()
        Catch ex As Exception
        End Try
        Try
            ' False keeps the bitmap off the clipboard once the application exits.
            Clipboard.SetDataObject(bmp, False)
            Dim fmt As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)
            If target.CanPaste(fmt) Then target.Paste(fmt)
        Finally
            Try
                ' The saved content is put back with copy set to True so it survives the
                ' application closing. This runs even when the paste throws.
                If saved IsNot Nothing Then Clipboard.SetDataObject(saved, True) Else Clipboard.Clear()
            Catch ex As Exception
            End Try
        End Try
    End Sub
End Class
