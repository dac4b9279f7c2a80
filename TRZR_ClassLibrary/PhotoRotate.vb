Imports System.Drawing.Imaging

''' <summary>
''' Exifの向き情報（Orientation 0x0112）に従って写真を正しい向きに回転するクラス
''' 回転後は向き情報を「1（正常）」にして、二重に回転しないようにする
''' </summary>
Public Class PhotoRotate

    Public Sub PhotoRotate(ByRef img As Image)
        If img Is Nothing Then Exit Sub
        ' GetPropertyItem throws for an absent tag, so the id list is checked first.
        If Array.IndexOf(img.PropertyIdList, &H112) < 0 Then Exit Sub
        Dim pi As PropertyItem = img.GetPropertyItem(&H112)
        If pi Is Nothing OrElse pi.Value Is Nothing OrElse pi.Value.Length < 2 Then Exit Sub
        Dim rf As RotateFlipType
        ' The orientation is a 16-bit value, and each case applies the turn or mirror that undoes
        ' how the picture was stored. For example, 6 is undone with a 90° clockwise turn.
        Select Case BitConverter.ToUInt16(pi.Value, 0)
            Case 2 : rf = RotateFlipType.RotateNoneFlipX
            Case 3 : rf = RotateFlipType.Rotate180FlipNone
            Case 4 : rf = RotateFlipType.Rotate180FlipX
            Case 5 : rf = RotateFlipType.Rotate90FlipX
            Case 6 : rf = RotateFlipType.Rotate90FlipNone
            Case 7 : rf = RotateFlipType.Rotate270FlipX
            Case 8 : rf = RotateFlipType.Rotate270FlipNone
            ' A value of 1, meaning already upright, and any unknown value leave the image
            ' untouched.
            Case Else : Exit Sub
        End Select
        img.RotateFlip(rf)
        ' Writing 1 as a little-endian 16-bit value marks the image upright, so a second call does
        ' nothing.
        pi.Value = New Byte() {1, 0}
        pi.Len = 2
        ' If the image refuses the property item, the pixels stay rotated but the tag keeps its
        ' old value.
        Try
            img.SetPropertyItem(pi)
        Catch ex As Exception
        End Try
    End Sub
End Class
