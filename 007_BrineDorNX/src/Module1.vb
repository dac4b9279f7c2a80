Imports TALNOREL_ClassLibrary

Module Module1
    Public perDPIX As Single, perDPIY As Single                         'DPIの倍率（96DPI = 1）
    Public TRZR_Path As String                                          'データフォルダー（StartUp\PATH）
    Public DarkMode As Boolean
    Public MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color
    Public tempImage As Image                                           'マウスが乗った写真の元画像（frmPhotoList、frmPhotoFrame2）

    '印刷する写真の種類（LandeTo.NX.frmSinglePrint.cmdImgTypePro　0:ファイル、1:オブジェクト）
    Public Enum CmdImageType
        OneImagePrint = 0
    End Enum

    'アプリケーション設定フォルダーとファイル名設定（最初にコールする必要有り）
    Public Sub CommonRegistryGetSub()
        ' TRZR_Path is only a prefix; other code builds data paths by appending to it (for example
        ' TRZR_Path & "IMAGE\"), so this Sub has to run before any of those paths are built.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", "")
        ' CBool converts the stored text, so a stored value that is neither "True" nor "False" nor
        ' a number makes this line throw.
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
        ' The stored value is a Win32 colour value (red in the low byte), so it goes through
        ' FromWin32; the default gray has equal bytes, so it reads the same in either byte order.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
    End Sub

    '共通　初期変数
    Public Sub CommonInitializeSub(ByRef mme As Form)
        With mme.CreateGraphics
            ' The ratio is used to scale the pixel sizes of forms and controls, for example 144
            ' DPI gives 1.5, so a 900-pixel width becomes 1350.
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        ' The derived colours come from MainBgColor, so CommonRegistryGetSub must be called before
        ' this Sub or they are derived from an unset colour.
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    ''' <summary>
    ''' 写真を黒く重ねて表示し、元の画像を返す（MouseLeaveで元に戻す）
    ''' </summary>
    Public Function PicAlphaDispFunction(ByRef PicBox As PictureBox) As Image
        Dim orgImage As Image = PicBox.Image
        ' The overlay is drawn on a copy, so orgImage stays untouched and can be put back on
        ' MouseLeave.
        Dim canvas As New Bitmap(orgImage)
        Using g As Graphics = Graphics.FromImage(canvas)
            ' Alpha 96 of 255 darkens each pixel by about 38 percent while the photo stays
            ' visible.
            Using br As New SolidBrush(Color.FromArgb(96, Color.Black))
                g.FillRectangle(br, 0, 0, canvas.Width, canvas.Height)
            End Using
        End Using
        PicBox.Image = canvas
        Return orgImage
    End Function
End Module
