Imports System.IO
Imports System.Text
Imports TALNOREL_ClassLibrary

''' <summary>
''' TorbeRaWeather.NX（気象状況のリストとグラフ）の共通変数と気象状況ファイルの読み込み
''' </summary>
Module Module1
    Public DarkMode As Boolean
    Public MainBgColor As Color
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color
    Public TRZR_Path As String
    ''' <summary>記録の時刻（午前６時から午後９時まで３時間毎）</summary>
    Public ReadOnly Jikoku() As String = {"06", "09", "12", "15", "18", "21"}

    Public Sub CommonInitializeSub()
        ' The default is Diary_Folder on the exe's drive, and paths below are built by plain
        ' concatenation, so a stored path needs its trailing backslash.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", Path.GetPathRoot(Application.StartupPath) & "Diary_Folder\")
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    ''' <summary>
    ''' 一日分の気象状況（cWeatherFolder\yyyyMMdd.txt）。
    ''' キー：時刻(06～21) ＝ {天気, 風, 気温}、MAX ＝ {最高気温}、MIN ＝ {最低気温}、COMMENT ＝ {コメント}。記録が無ければ Nothing
    ''' </summary>
    Public Function WeatherReadFunction(ByVal d As Date) As Dictionary(Of String, String())
        Dim fName As String = TRZR_Path & "cWeatherFolder\" & d.ToString("yyyyMMdd") & ".txt"
        If Not File.Exists(fName) Then Return Nothing
        Dim rec As New Dictionary(Of String, String())
        ' The first tab-separated field is the key and the rest are the values, with empty ones
        ' kept: "15", "", "", "12.5" gives key "15" = {"", "", "12.5"}; lines with one field are
        ' skipped, and a later duplicate key replaces the earlier one.
        For Each ln As String In File.ReadAllLines(fName, Encoding.GetEncoding("Shift_JIS"))
            Dim w() As String = ln.Split(vbTab)
            If w.Length >= 2 Then rec(w(0)) = w.Skip(1).ToArray
        Next
        Return rec
    End Function
End Module
