''' <summary>
''' 写真の縦横比を保ったまま、ピクチャーボックスの大きさを決めるクラス（画像の設定は呼び出し側で行う）
''' </summary>
Public Class PhotoSizeFit

    ''' <summary>
    ''' 幅 maxWidth・高さ maxHeight の枠に収まる最大の大きさにする
    ''' </summary>
    Public Sub PhotoSizeFit(ByVal img As Image, ByVal pic As Control, ByVal maxWidth As Double, ByVal maxHeight As Double)
        If img Is Nothing OrElse pic Is Nothing Then Exit Sub
        If img.Width <= 0 OrElse img.Height <= 0 OrElse maxWidth <= 0 OrElse maxHeight <= 0 Then Exit Sub
        ' Taking the smaller scale factor makes both sides fit. A 4000×3000 photo in a 320×320
        ' frame gives min(0.08, 0.1067) = 0.08, so the box becomes 320×240.
        Dim ritu As Double = Math.Min(maxWidth / img.Width, maxHeight / img.Height)
        ' Sizes are rounded down so the box never exceeds the frame, but each side is kept at
        ' least 1 pixel.
        pic.Size = New Size(Math.Max(1, CInt(Math.Floor(img.Width * ritu))), Math.Max(1, CInt(Math.Floor(img.Height * ritu))))
    End Sub

    ''' <summary>
    ''' 高さを picHeight に合わせ、幅を縦横比から決める（横に並べるサムネイル用）
    ''' </summary>
    Public Sub PhotoSizeFit2(ByVal img As Image, ByVal pic As Control, ByVal picHeight As Double)
        If img Is Nothing OrElse pic Is Nothing Then Exit Sub
        If img.Width <= 0 OrElse img.Height <= 0 OrElse picHeight <= 0 Then Exit Sub
        ' The width follows the aspect ratio, so a height of 100 with a 4000×3000 photo gives
        ' 133×100.
        pic.Size = New Size(Math.Max(1, CInt(Math.Floor(picHeight * img.Width / img.Height))), CInt(Math.Floor(picHeight)))
    End Sub
End Class
