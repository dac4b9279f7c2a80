''' <summary>
''' 写真の縦横比率を変えないで、指定領域（maxW×maxH）に収まる幅と高さを求める。
''' </summary>
Public Class clsPictureSizeFit
	''' <summary>
	''' The scale is the smaller of the two ratios so both sides fit: 4000×3000 into 800×800 gives
	''' 0.2, and CInt rounds the result to 800×600.
	''' </summary>
	Public Sub PhotoSizeFit(ByVal SrcImage As Image, ByRef PicWidth As Integer, ByRef PicHeight As Integer, ByVal maxWidth As Integer, ByVal maxHeight As Integer)
		'横と縦の倍率の小さい方に合わせる
		Dim ritu As Double = Math.Min(maxWidth / SrcImage.Width, maxHeight / SrcImage.Height)
		PicWidth = CInt(SrcImage.Width * ritu)
		PicHeight = CInt(SrcImage.Height * ritu)
	End Sub
End Class
