Imports System.IO
Imports TRZR_ClassLibrary

'TorbeRaPrint.NX（日記帳の印刷）共通変数と共通処理。値はレジストリ TorbeRa.NP から読む
Module Module1
    Public TRZR_Path As String, DarkMode As Boolean
    Public MainBgColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color
    Public fontName1 As String, fontSize1 As String

    'ページ（タブ）
    Public tab2PageSu As Integer
    Public tabName(6) As String, curTabName(6) As String, TabSu As Integer
    Public pageOrder(7) As String
    Public RtfTopics As New RichTextBox
    Public RtfBuffer(7) As RichTextBox
    Public rtfFile As String, datFile As String

    ''' <summary>
    ''' Fills the shared values from the TorbeRa.NP registry settings; frmPrint calls it in Load
    ''' before it reads tab2PageSu, tabName or pageOrder.
    ''' </summary>
    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        Dim rootDrive As String = Path.GetPathRoot(Application.StartupPath)
        ' The default is Diary_Folder on the exe's drive; DiaryDataCheck appends to this path
        ' directly, so a stored path needs its trailing backslash.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", rootDrive + "Diary_Folder\")
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
        fontName1 = GetSetting("TorbeRa.NP", "StartUp", "fontName1", "ＭＳ Ｐゴシック")
        fontSize1 = GetSetting("TorbeRa.NP", "StartUp", "fontSize1", "10")
        tab2PageSu = GetSetting("TorbeRa.NP", "StartUp", "tab2PageSu", "5")
        ' Split replaces the declared array, so pageOrder has as many entries as the setting
        ' lists, each a 1-based page number kept as text.
        pageOrder = GetSetting("TorbeRa.NP", "StartUp", "pageOrder", "1,2,3,4,5,6,7,8").Split(","c)
        For i As Integer = 0 To 6
            ' Missing names default to "2" through "8", the number i + 2.
            tabName(i) = GetSetting("TorbeRa.NP", "StartUp", "tabName" & i, CStr(i + 2))
        Next
        For i As Integer = 0 To 7
            ' The boxes are created only once, so repeated calls keep the same ones for DiarySplit
            ' to refill.
            If RtfBuffer(i) Is Nothing Then RtfBuffer(i) = New RichTextBox
        Next
    End Sub

    ''' <summary>
    ''' dateStr は yyyyMMdd。rtfFile と datFile を設定し、どちらかがあれば True
    ''' </summary>
    Public Function DiaryDataCheck(ByRef dateStr As String) As Boolean
        ' The first six characters (yyyyMM) name the month folder, so both files are
        ' TRZR_Path\yyyyMM\yyyyMMdd with .rtf or .dat.
        Dim strYearAndMonth As String = TRZR_Path & Left(dateStr, 6) & "\"

        rtfFile = strYearAndMonth & dateStr & ".rtf"        '年月日.datにより作成
        datFile = strYearAndMonth & dateStr & ".dat"
        Return File.Exists(rtfFile) Or File.Exists(datFile)
    End Function
End Module
