Imports TRZR_ClassLibrary

''' <summary>
''' VelbeVan.NX の共通変数と共通処理（レジストリ "TorbeRa.NP" から取得する）
''' </summary>
Module Module1
    ''' <summary>
    ''' Shared state filled by CommonInitializeSub and CommonRegistrySub; forms read these values
    ''' after calling them.
    ''' </summary>
    Public perDpiX As Single, perDpiY As Single, TRZR_Path As String, MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color, fontName1 As String, fontSize1 As String
    Public DarkMode As Boolean

    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        With mme.CreateGraphics
            ' The DPI scale is relative to 96 dpi, so 144 dpi gives 1.5. The Graphics object is
            ' only needed for this reading and is disposed straight away.
            perDpiX = .DpiX / 96
            perDpiY = .DpiY / 96
            .Dispose()
        End With
        ' The registry value is text holding a Win32 colour integer. Win32 colours keep blue,
        ' green and red in reverse byte order, which FromWin32 converts.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        ' The four shared palette colours are all derived from the main background colour by
        ' BaseColorComp.
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
        ' The registry settings are read last, after the palette is ready.
        Call CommonRegistrySub()
    End Sub

    'レジストリ確認
    Public Sub CommonRegistrySub()
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
        fontName1 = GetSetting("TorbeRa.NP", "StartUp", "fontName1", "ＭＳ Ｐゴシック")
        ' CInt throws on a non-numeric registry value. The number ends up stored as text, because
        ' fontSize1 is a String.
        fontSize1 = CInt(GetSetting("TorbeRa.NP", "StartUp", "fontSize1", "10"))
        ' An empty default means no data path has been set.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", "")
    End Sub
End Module
