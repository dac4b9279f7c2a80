Imports TALNOREL_ClassLibrary

Module Module1
    Public perDPIX As Single, perDPIY As Single
    Public MainBgColor As Color, BaseMiddleColor As Color, BaseLightColor As Color

    '共通　初期変数（MainBgColor は RegistryGetSub で取得済み）
    Public Sub CommonInitializeSub(ByRef mme As Form)
        With mme.CreateGraphics
            ' Scale factor against 96 dpi, e.g. 120 dpi gives 1.25; the Graphics is disposed at
            ' once because only its dpi is read.
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        ' The middle and light colors are derived from MainBgColor, so they are only as current as
        ' that value at call time.
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    '"x,y" を Point にする
    Public Function StringToSizeType(ByVal str As String) As Point
        ' Appending ",0" guarantees a second element, so "12" gives (12, 0) and "3,4" gives (3,
        ' 4); Val turns non-numeric parts into 0.
        Dim s() As String = (str & ",0").Split(",")
        Return New Point(Val(s(0)), Val(s(1)))
    End Function
End Module
