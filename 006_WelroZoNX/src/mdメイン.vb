''' <summary>
''' Holds the program-wide state shared between forms and modules: control arrays, paths, print
''' documents, and font, colour and display settings. It also has two helpers. One fills the
''' settings from the stored registry values, and the other loads an RTF file into a given
''' RichTextBox. RegistryGetSub fills fontName1 and fontSize1, which DataGetSub reads when it
''' prepares the box.
''' </summary>
Module mdメイン

#Region "テーブル,変数"

    '全体
    Public Frm1 As Form1
    ''' <summary>
    ''' An upper bound of 19 gives 20 boxes, indices 0 to 19, matching the cap of 20 placed on
    ''' AreaCtr.
    ''' </summary>
    Public RichTextBox1(19) As RichTextBox
    Public TALNOREL_Path As String
    Public Border1(21) As Label
    Public mLabel1(19) As Label
    Public MyPhraseFolderNP As String   'マイフレーズフォルダのパス
    Public currentSheetPath As String   '開いている日記ファイルのパス
    Public currentPage As Integer       '現在表示している日記ためぼいページ数
    ''' <summary>
    ''' 1000 entries, indices 0 to 999.
    ''' </summary>
    Public MarkTbl(999) As Byte         '「読むマーク」記録テーブル
    Public PageSetupDialog1 As PageSetupDialog
    Public PrintDocument1 As Printing.PrintDocument
    Public PrintDocument2 As Printing.PrintDocument
    Public PrintDocument3 As Printing.PrintDocument
    Public phraseOpenKey As String  'フレーズオープンキー(フォーム表示キー)


    'Form1
    Public AreaCtr As Integer    '現在の表示中のフレーズ枠数
    Public fontName1 As String
    Public fontSize1 As Integer
    Public EditorType As Integer    '編集窓タイプ(0:JTEch 1:Trendy 100:CalenderNX)
    Public EditorTypeWork As Integer '編集窓タイプ(0:JTEch 1:Trendy 100:CalenderNX)
    Public MarkColor As Color    'マーク色
    Public MainBgColor As Color   '背景色
    Public RichTextBoxCls2 As System.Users.RichTextBoxCls2

    '色
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color

    'ディスプレイ
    Public perDPIX As Single
    Public perDPIY As Single

    Public DarkMode As Boolean

#End Region

#Region "各種サブ"
    '------------------
    'レジストリ取得
    '------------------
    Public Sub RegistryGetSub()
        TALNOREL_Path = GetSetting("TorbeRa.NP", "Startup", "PATH", "")
        phraseOpenKey = GetSetting("WelroZo.NP", "Startup", "phraseOpenKey", "")
        ' A stored value that is not a number makes CInt throw. Values above 20 are cut to 20 so
        ' they fit the 20-slot control arrays, while zero or negative values pass unchanged.
        AreaCtr = CInt(GetSetting("WelroZo.NP", "Startup", "AreaCtr", "5"))
        If AreaCtr > 20 Then AreaCtr = 20
        fontName1 = GetSetting("WelroZo.NP", "Startup", "fontName1", "MS UI Gothic")
        fontSize1 = CInt(GetSetting("WelroZo.NP", "Startup", "fontSize1", "10"))
        EditorType = CInt(GetSetting("WelroZo.NP", "Startup", "EditorType", "0"))
        ' The stored integer is read as a Win32 COLORREF, with red in the low byte and blue in the
        ' third byte; CInt accepts the &H hex form used by the defaults.
        MarkColor = System.Drawing.ColorTranslator.FromWin32(CInt(GetSetting("WelroZo.NP", "Startup", "MarkColor", "&H6666CC")))
        MainBgColor = System.Drawing.ColorTranslator.FromWin32(CInt(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))) 'GrayText
    End Sub

    '------------------
    'データーロード
    '------------------
    Public Sub DataGetSub(RtfPath As String, ByRef RTFArea As RichTextBox)
        RTFArea.Clear()
        RTFArea.Select(0, 0)
        ' Setting the selection font on the emptied box makes text typed into it use the
        ' configured font. When the file exists, LoadFile replaces the content with the file's own
        ' formatting; when it does not, the box stays empty.
        RTFArea.SelectionFont = New Font(fontName1, fontSize1)  'あらかじめ入力フォントを設定
        If System.IO.File.Exists(RtfPath) = True Then
            RTFArea.LoadFile(RtfPath, RichTextBoxStreamType.RichText)
        End If
    End Sub

#End Region

End Module
