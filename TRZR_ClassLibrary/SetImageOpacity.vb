Imports System.Drawing.Imaging

''' <summary>
''' 画像を半透明にしたコピーを作るクラス（マウスが乗った写真の表示など）
''' </summary>
Public Class SetImageOpacity
    Implements IDisposable

    ''' <summary>
    ''' opacity（0～1）の不透明度で描いた新しい画像を返す
    ''' </summary>
    Public Function SetImageOpacity(ByVal img As Image, ByVal opacity As Single) As Image
        If img Is Nothing Then Return Nothing
        ' A new Bitmap has an alpha channel, so the reduced opacity is kept. The caller owns the
        ' returned image and must dispose it.
        Dim bmp As New Bitmap(img.Width, img.Height)
        Using gr As Graphics = Graphics.FromImage(bmp)
            Dim cm As New ColorMatrix()
            ' The identity matrix is kept apart from the alpha scale. A value of 0.5 halves every
            ' pixel's alpha, 1 copies the image unchanged and 0 makes it fully transparent.
            cm.Matrix33 = opacity
            Using ia As New ImageAttributes()
                ia.SetColorMatrix(cm, ColorMatrixFlag.Default, ColorAdjustType.Bitmap)
                ' Drawing at the source size copies pixel for pixel while applying the matrix.
                gr.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
            End Using
        End Using
        Return bmp
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
