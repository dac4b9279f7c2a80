Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports TALNOREL_ClassLibrary

''' <summary>
''' TormeVex.NX（健康の記録のグラフ）の共通変数と健康記録の読み込み
''' </summary>
Module Module1
    ''' <summary>
    ''' Settings shared with frmMain. They hold nothing useful until CommonInitializeSub has run,
    ''' which frmMain_Load does first.
    ''' </summary>
    Public DarkMode As Boolean
    Public MainBgColor As Color
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color
    ''' <summary>
    ''' Scale factors against 96 DPI. For example, a 144 DPI screen gives 1.5.
    ''' </summary>
    Public perDPIX As Single
    Public perDPIY As Single
    Public TRZR_Path As String

    ''' <summary>健康記録ファイルの暗号化キー（健康記録変換・入力と同じ）</summary>
    Private Const healthCryptKey As String = "CRYPT_KEY_PLACEHOLDER"

    ''' <summary>
    ''' Reads the DPI from a temporary Graphics of the given form, then the TorbeRa.NP registry
    ''' settings. From MainBgColor it derives the four shades through BaseColorComp.
    ''' </summary>
    Public Sub CommonInitializeSub(ByVal mme As Form) '共通　初期変数
        With mme.CreateGraphics
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        ' By default this is the root of the drive the program starts from plus "Diary_Folder\". A
        ' program under C:\Apps gives C:\Diary_Folder\.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", Path.GetPathRoot(Application.StartupPath) & "Diary_Folder\")
        ' The stored text "True" or "False" becomes a Boolean by implicit conversion.
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        ' The colour is stored as Win32 colour text, and "&H888888" is read as hex by implicit
        ' conversion to Integer.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    ''' <summary>
    ''' 一日分の健康記録(HealthFolder\yyyyMMdd.dat)。
    ''' 0:日付 1:時刻 2:最高血圧 3:最低血圧 4:脈拍 5:体重 6:体脂肪率 7:体温 8～10:汎用項目 11:服用薬 12:体調・生活状況。記録が無ければ Nothing
    ''' </summary>
    Public Function HealthReadFunction(ByVal d As Date) As String()
        ' The path is TRZR_Path + "HealthFolder\" + the date as yyyyMMdd + ".dat", so TRZR_Path
        ' must already end with a backslash.
        Dim fName As String = TRZR_Path & "HealthFolder\" & d.ToString("yyyyMMdd") & ".dat"
        ' No file means no record for that day. DataReadSub skips a day that returns Nothing.
        If Not File.Exists(fName) Then Return Nothing
        Dim des As New DESCryptoServiceProvider()
        Dim keyByte() As Byte = Encoding.GetEncoding("Shift_JIS").GetBytes(healthCryptKey)
        ' The key string's bytes are folded by XOR into the provider's key length. With an 8-byte
        ' DES key, byte 8 of the string is XORed into key(0), byte 9 into key(1), and so on.
        Dim key(des.Key.Length - 1) As Byte
        For i As Integer = 0 To keyByte.Length - 1
            key(i Mod key.Length) = key(i Mod key.Length) Xor keyByte(i)
        Next
        des.Key = key
        ' The same bytes also serve as the IV. Both must match whatever wrote the file, or
        ' decryption fails or yields garbage.
        des.IV = key
        Dim healthText As String
        Using fs As New FileStream(fName, FileMode.Open, FileAccess.Read),
              cs As New CryptoStream(fs, des.CreateDecryptor(), CryptoStreamMode.Read),
              sr As New StreamReader(cs, Encoding.GetEncoding("Shift_JIS"))
            healthText = sr.ReadToEnd()
        End Using
        ' All 13 fields start as "", so columns missing from the file show blank and are skipped
        ' by the graph's IsNumeric test.
        Dim rec(12) As String
        For i As Integer = 0 To 12
            rec(i) = ""
        Next
        ' Field 0 comes from the requested date, not from the file.
        rec(0) = d.ToString("yyyy/MM/dd")
        Dim sect As String = ""
        ' A line beginning "%%%===" switches the current section, and the lines after it belong to
        ' that section. Lines outside sections 01, 03 and 05 are ignored.
        For Each ln As String In healthText.Split(New String() {vbCrLf}, StringSplitOptions.None)
            If ln.StartsWith("%%%===") Then
                sect = ln
                Continue For
            End If
            Select Case sect
                Case "%%%===01"
                    Dim w() As String = ln.Split(",")
                    ' Index 0 of the comma list is skipped because field 0 is already set.
                    ' Math.Min stops short lines from overrunning: "x,08:00,120,80" has upper
                    ' bound 3, so only rec(1) to rec(3) are filled.
                    For i As Integer = 1 To Math.Min(10, w.GetUpperBound(0))
                        rec(i) = w(i)
                    Next
                Case "%%%===03"
                    ' Each line of the section overwrites the field, so the last line read is the
                    ' one kept.
                    rec(11) = ln
                Case "%%%===05"
                    rec(12) = ln
            End Select
        Next
        Return rec
    End Function
End Module
