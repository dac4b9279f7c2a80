Imports TRZR_ClassLibrary

Module Module1
    Public perDPIX As Single, perDPIY As Single
    Public MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color
    'ビューアの設定（TorbeRa.NP\PhotoViewer）
    Public windowStatus As FormWindowState, windowSize As Size, windowLocation As Point
    Public dispCycle As Integer, fadeFlag As Integer, CmtSlide As Boolean

    '印刷する写真の種類（0:ファイル、1:オブジェクト）
    Public Enum PrintImageType
        Img_TypeFile = 0
    End Enum

    ''' <summary>
    ''' CornerRoundSub scales its corner size by perDPIX, so call this first. Until then perDPIX is
    ''' 0 and the corners get size 0. The Graphics object is created only to read the screen DPI:
    ''' DPI 120 gives 120 / 96 = 1.25.
    ''' </summary>
    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        With mme.CreateGraphics
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        ' The setting is stored as a Win32 color number, which is converted to Integer before
        ' FromWin32. The four derived colors below then come from BaseColorComp.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        ' The "render" mode also replaces the application-wide ToolStrip renderer with one that
        ' uses these colors.
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    'ウィンドウの前回の状態・大きさ・位置（大きさの幅0は保存なし）
    Public Sub RegistryGetSub1()
        ' The default "0" is FormWindowState.Normal.
        windowStatus = CInt(GetSetting("TorbeRa.NP", "PhotoViewer", "windowStatus", "0"))
        ' The size is stored as "width,height". For example, "800,600" gives Size(800, 600). A
        ' value without a comma makes s(1) out of range.
        Dim s() As String = GetSetting("TorbeRa.NP", "PhotoViewer", "windowSize", "0,0").Split(",")
        windowSize = New Size(CInt(s(0)), CInt(s(1)))
        Dim p() As String = GetSetting("TorbeRa.NP", "PhotoViewer", "windowLocation", "0,0").Split(",")
        windowLocation = New Point(CInt(p(0)), CInt(p(1)))
    End Sub

    'スライドショーの間隔（秒）・フェードイン・コメントのスクロール
    Public Sub RegistryGetSub2()
        ' These are read as strings and converted. A non-numeric or non-boolean stored value
        ' throws here.
        dispCycle = CInt(GetSetting("TorbeRa.NP", "PhotoViewer", "dispCycle", "5"))
        fadeFlag = CInt(GetSetting("TorbeRa.NP", "PhotoViewer", "fadeFlag", "1"))
        CmtSlide = CBool(GetSetting("TorbeRa.NP", "PhotoViewer", "CmtSlide", "False"))
    End Sub

    ''' <summary>
    ''' The region uses the form's Width and Height at the time of the call. A later resize does not
    ''' update it, so call this after the final size is set.
    ''' </summary>
    Public Sub CornerRoundSub(ByRef Frm As Form)
        ' Each corner is a quarter arc of an XY-sized square: 20 px at 96 DPI, 25 px at 120 DPI
        ' (20 × 1.25).
        Dim XY As Integer = 20 * perDPIX
        Dim g As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        With g
            .StartFigure()
            ' The four arcs are joined by the straight edges. CloseFigure joins the last edge back
            ' to the first arc.
            .AddArc(New Rectangle(0, 0, XY, XY), 180, 90)
            .AddLine(Frm.Width - XY, 0, XY, 0)
            .AddArc(New Rectangle(Frm.Width - XY, 0, XY, XY), 270, 90)
            .AddLine(Frm.Width, Frm.Height - XY, Frm.Width, XY)
            .AddArc(New Rectangle(Frm.Width - XY, Frm.Height - XY, XY, XY), 0, 90)
            .AddLine(XY, Frm.Height, Frm.Width - XY, Frm.Height)
            .AddArc(New Rectangle(0, Frm.Height - XY, XY, XY), 90, 90)
            .AddLine(0, Frm.Height - XY, 0, XY)
            .CloseFigure()
        End With
        Frm.Region = New Region(g)
        ' The path is disposed only after the Region has been built from it.
        g.Dispose()
    End Sub
End Module
