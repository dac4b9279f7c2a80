''' <summary>
''' Holds the application's shared state as module-level globals: file paths, fixed-size data
''' arrays, the two loaded XML documents, theme colours, DPI factors and flags. The other modules
''' and forms read and write these globals directly. RegistryGetSub loads the startup values from
''' the registry, and RegistrySaveSub writes back which wallet tab was selected.
''' CustomRendererSetSub paints menus and tool strips from the Base colours, so those colours must
''' be assigned before it runs.
''' </summary>
Module MdMain
    Public frm1 As Form1

    Public TRZR_Path As String
    Public MoneyCatXmlFile As String
    Public WalletXmlFile As String
    Public MoneyFolderPath As String
    ''' <summary>
    ''' Each array has an upper bound of 1000, giving 1001 slots indexed 0 to 1000, and all of them
    ''' have the same bound.
    ''' </summary>
    Public DateData(1000) As String
    Public WalletName(1000) As String
    Public CatCode(1000) As String
    Public CatName(1000) As String
    Public InData(1000) As Integer
    Public OutData(1000) As Integer
    Public Biko(1000) As String
    Public MoneyFile As String
    Public xmlDoc As System.Xml.XmlDocument
    Public xmlDoc2 As System.Xml.XmlDocument
    Public xmlRoot As System.Xml.XmlElement
    Public xmlRoot2 As System.Xml.XmlElement
    Public CurTabIndex As Integer
    ''' <summary>
    ''' Starts at DateTime.MinValue, so until something assigns it, it holds that sentinel instead
    ''' of a real date.
    ''' </summary>
    Public cmdToday As DateTime = DateTime.MinValue
    Public Tojitsu As DateTime
    Public WalletSu As Integer
    Public WalletNameTbl() As String
    Public FirstWallet As Integer
    Public MoneyNisu1 As Integer
    Public MoneyNisu2 As Integer
    Public MainBgColor As Color
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color
    ''' <summary>
    ''' These are scale factors multiplied into pixel offsets; for example, frmConfiguration
    ''' multiplies its 10-pixel gap below the cursor by perDPIY.
    ''' </summary>
    Public perDPIX, perDPIY As Single
    Public updateFlag As Boolean
    Public ErrFlag As Boolean
    Public DarkMode As Boolean

    '---レジストリ取得処理（共通）
    Public Sub RegistryGetSub()

        'ベースパス（絶対パス）
        TRZR_Path = GetSetting("TorbeRa.NP", "Startup", "PATH", "")

        'デザイン設定
        MainBgColor = ColorTranslator.FromWin32(CInt(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888")))

        ' CInt parses the stored registry text, using 10 and 3 when the key is absent; a stored
        ' value that is not numeric throws here because nothing catches it.
        MoneyNisu1 = CInt(GetSetting("TalveVia.NX", "StartUp", "MoneyNisu1", "10"))
        MoneyNisu2 = CInt(GetSetting("TalveVia.NX", "StartUp", "MoneyNisu2", "3"))
        '前回終了時の財布
        FirstWallet = CInt(GetSetting("TalveVia.NX", "StartUp", "FirstWallet", "0"))
    End Sub

    '---レジストリ書き込み処理
    Public Sub RegistrySaveSub()

        ' frm1 must already be assigned. The tab index is stored as text and comes back as
        ' FirstWallet on the next RegistryGetSub; with no tab selected, SelectedIndex is -1 and
        ' that value is saved.
        SaveSetting("TalveVia.NX", "StartUp", "FirstWallet", frm1.TabControl1.SelectedIndex.ToString())

    End Sub

    Public Sub CustomRendererSetSub()

        'メニューレンダラー設定
        Dim renderer As New CustomProfessionalRenderer
        renderer.MenuStripGradientBeginColor = BaseMiddleColor2
        renderer.MenuStripGradientEndColor = Color.White
        renderer.tsGradientBeginColor = BaseMiddleColor
        renderer.tsGradientMiddleColor = BaseLightColor
        renderer.tsGradientEndColor = BaseMiddleColor
        renderer.ImagemarginGradientBeginColor = BaseLightColor
        renderer.ImagemarginGradientMiddleColor = BaseMiddleColor2
        renderer.ImageMarginGradientEndColor = BaseMiddleColor

        ToolStripManager.RenderMode = ToolStripManagerRenderMode.Professional
        ' Assigning ToolStripManager.Renderer changes the look of every ToolStrip and MenuStrip
        ' that uses manager render mode; RoundedEdges False gives them square corners.
        ToolStripManager.Renderer = New ToolStripProfessionalRenderer(renderer) With {
            .RoundedEdges = False
        }
    End Sub
End Module
