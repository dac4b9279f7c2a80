''' <summary>
''' メインの背景色（MainBgColor）から、画面を構成する４つの基本色を作るクラス
''' BaseColor：メインの色そのもの、BaseMiddleColor：中間色（ツールバー等）、
''' BaseMiddleColor2：濃い中間色（見出し等）、BaseLightColor：淡い色（フォームの背景）
''' 暗いメインの色（ダークモード）では淡い色も暗い側に作る
''' mode が "render" の場合は、メニュー・ツールバーの描画（ToolStripManager.Renderer）もこの配色にする
''' </summary>
Public Class BaseColorComp
    Private _base As Color
    Private _middle As Color
    Private _middle2 As Color
    Private _light As Color

    Public Sub New(ByVal MainBgColor As Color, ByVal mode As String)
        ' Alpha is forced to 255, so a transparent setting still gives opaque colors.
        _base = Color.FromArgb(255, MainBgColor)
        ' GetBrightness is HSL lightness from 0 to 1. A base below 0.3 counts as dark, so its
        ' "light" color stays only 8% toward white.
        If _base.GetBrightness < 0.3F Then
            _middle = MixColor(_base, Color.White, 0.2)
            _middle2 = MixColor(_base, Color.Black, 0.3)
            _light = MixColor(_base, Color.White, 0.08)
        Else
            ' On a light base, the light color is 75% of the way to white, and the middle color is
            ' 35%.
            _middle = MixColor(_base, Color.White, 0.35)
            _middle2 = MixColor(_base, Color.Black, 0.25)
            _light = MixColor(_base, Color.White, 0.75)
        End If
        ' "render"：メニュー・ツールバーの描画もこの配色にする
        If mode = "render" Then
            ' The menu gradient runs from the dark middle color to white. Toolbars go middle →
            ' light → middle.
            Dim colorTable As New CustomProfessionalRenderer With {
                .MenuStripGradientBeginColor = _middle2,
                .MenuStripGradientEndColor = Color.White,
                .tsGradientBeginColor = _middle,
                .tsGradientMiddleColor = _light,
                .tsGradientEndColor = _middle,
                .ImagemarginGradientBeginColor = _light,
                .ImagemarginGradientMiddleColor = _middle2,
                .ImageMarginGradientEndColor = _middle}
            ' The renderer is global to ToolStripManager, so every later construction with
            ' "render" replaces it for all tool strips in the application.
            ToolStripManager.RenderMode = ToolStripManagerRenderMode.Professional
            ToolStripManager.Renderer = New ToolStripProfessionalRenderer(colorTable) With {.RoundedEdges = False}
        End If
    End Sub

    ''' <summary>
    ''' This is linear interpolation on each RGB channel: ratio 0 returns c1 and ratio 1 returns c2.
    ''' R 136 mixed toward white at 0.35 is 136 + 119 × 0.35 = 177.65, which CInt rounds to 178.
    ''' </summary>
    Private Function MixColor(ByVal c1 As Color, ByVal c2 As Color, ByVal ratio As Double) As Color
        Return Color.FromArgb(CInt(c1.R + (CInt(c2.R) - c1.R) * ratio), CInt(c1.G + (CInt(c2.G) - c1.G) * ratio), CInt(c1.B + (CInt(c2.B) - c1.B) * ratio))
    End Function

    Public ReadOnly Property BaseColorPro As Color
        Get
            Return _base
        End Get
    End Property
    Public ReadOnly Property BaseMiddleColorPro As Color
        Get
            Return _middle
        End Get
    End Property
    Public ReadOnly Property BaseMiddleColor2Pro As Color
        Get
            Return _middle2
        End Get
    End Property
    Public ReadOnly Property BaseLightColorPro As Color
        Get
            Return _light
        End Get
    End Property
End Class
