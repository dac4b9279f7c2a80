Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports TALNOREL_ClassLibrary

''' <summary>
''' TelveVex.NX（健康の記録・気象状況の入力）の共通変数とデータの読み書き
''' </summary>
Module Module1
    ''' <summary>
    ''' CommonInitializeSub fills these from the TorbeRa.NP settings, and forms read them from here;
    ''' because they are module-wide, each call overwrites them for every open form.
    ''' </summary>
    Public DarkMode As Boolean
    Public MainBgColor As Color
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color
    Public perDPIX As Single
    Public perDPIY As Single
    ''' <summary>
    ''' The file paths below are built by plain concatenation onto this value, so it must end with a
    ''' backslash, as the default value does.
    ''' </summary>
    Public TRZR_Path As String

    '気温選択ウィンドウ(FrmKionSelect)用
    Public fmWeatherInput As frmWeatherInput
    ''' <summary>
    ''' KionBox_MouseClick in frmWeatherInput sets these just before it opens the temperature
    ''' window.
    ''' </summary>
    Public KionTextBox As TextBox
    Public pLocation2 As Point
    Public kionLLimit As Integer
    Public kionULimit As Integer
    ''' <summary>0:昇順 1:降順</summary>
    Public Order As Integer
    ''' <summary>
    ''' True while the temperature window is open, which blocks further clicks; frmWeatherInput_Load
    ''' resets it to False.
    ''' </summary>
    Public InputWinOpen As Boolean

    ''' <summary>健康記録ファイルの暗号化キー（健康記録変換と同じ）</summary>
    Private Const healthCryptKey As String = "CRYPT_KEY_PLACEHOLDER"

    Public Sub CommonInitializeSub(ByVal mme As Form) '共通　初期変数
        With mme.CreateGraphics
            ' Dividing by 96 gives the scale factor relative to standard DPI, e.g. 144 DPI gives
            ' 1.5; ToolStripDialogLocationSub uses perDPIX, so this must run first.
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        ' The default is the root of the startup drive plus "Diary_Folder\", e.g.
        ' "C:\Diary_Folder\".
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", Path.GetPathRoot(Application.StartupPath) & "Diary_Folder\")
        ' The stored text "True" or "False" is converted implicitly to Boolean.
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        ' The setting holds a Win32 colour value as text such as "&H888888", which is converted
        ' implicitly to an integer before FromWin32.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    ''' <summary>
    ''' ツールバー(ToolStrip3)のボタンの横に表示する
    ''' </summary>
    Public Sub ToolStripDialogLocationSub(ByVal mme As Form, ByVal TStrip3Loc As Point, ByVal pos As Integer)
        ' Manual start position is needed so the Location computed next takes effect.
        mme.StartPosition = FormStartPosition.Manual
        Dim wa As Rectangle = Screen.GetWorkingArea(TStrip3Loc)
        ' X is the toolbar point plus 30 pixels scaled by DPI, and Y is that point plus pos, each
        ' clamped to the working area; with a working area 1920 wide, a form 400 wide, X 1800 and
        ' scale 1, Min(1830, 1520) places the form at 1520.
        mme.Location = New Point(Math.Max(wa.Left, Math.Min(TStrip3Loc.X + 30 * perDPIX, wa.Right - mme.Width)),
                                 Math.Max(wa.Top, Math.Min(TStrip3Loc.Y + pos, wa.Bottom - mme.Height)))
    End Sub

    ''' <summary>
    ''' Reading and writing both call this, with the key and IV taken from the same Shift_JIS bytes
    ''' of the constant, so changing the constant or the resizing makes existing health files
    ''' unreadable.
    ''' </summary>
    Private Function HealthDes() As DESCryptoServiceProvider
        Dim des As New DESCryptoServiceProvider()
        Dim keyByte() As Byte = Encoding.GetEncoding("Shift_JIS").GetBytes(healthCryptKey)
        des.Key = ResizeBytesArray(keyByte, des.Key.Length)
        des.IV = ResizeBytesArray(keyByte, des.IV.Length)
        Return des
    End Function

    ''' <summary>
    ''' Folds the input into newSize bytes by XOR, wrapping around: 10 bytes into 8 XOR bytes 8 and
    ''' 9 onto positions 0 and 1, while a shorter input leaves the remaining positions zero; newSize
    ''' must be above zero for the Mod.
    ''' </summary>
    Private Function ResizeBytesArray(ByVal bytes() As Byte, ByVal newSize As Integer) As Byte()
        Dim newBytes(newSize - 1) As Byte
        Dim pointer As Integer = 0
        For i As Integer = 0 To bytes.Length - 1
            newBytes(pointer) = newBytes(pointer) Xor bytes(i)
            pointer = (pointer + 1) Mod newSize
        Next
        Return newBytes
    End Function

    ''' <summary>
    ''' 健康記録ファイル(HealthFolder\yyyyMMdd.dat)の平文。無ければ ""
    ''' </summary>
    Public Function HealthReadFunction(ByVal d As Date) As String
        Dim fName As String = TRZR_Path & "HealthFolder\" & d.ToString("yyyyMMdd") & ".dat"
        If Not File.Exists(fName) Then Return ""
        ' The bytes pass from the file through the DES decryptor into a Shift_JIS reader; a file
        ' not written by HealthWriteSub fails with an exception that is not caught here.
        Using fs As New FileStream(fName, FileMode.Open, FileAccess.Read),
              cs As New CryptoStream(fs, HealthDes().CreateDecryptor(), CryptoStreamMode.Read),
              sr As New StreamReader(cs, Encoding.GetEncoding("Shift_JIS"))
            Return sr.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' 健康記録ファイルを書く（"" なら削除）
    ''' </summary>
    Public Sub HealthWriteSub(ByVal d As Date, ByVal insText As String)
        ' CreateDirectory does nothing if the folder already exists, so the later FileStream never
        ' fails for a missing folder.
        Directory.CreateDirectory(TRZR_Path & "HealthFolder\")
        Dim fName As String = TRZR_Path & "HealthFolder\" & d.ToString("yyyyMMdd") & ".dat"
        ' File.Delete raises no error for a missing file; deleting first means "" input leaves no
        ' file and any other input fully replaces the old one.
        File.Delete(fName)
        If insText = "" Then Exit Sub
        Dim textByte() As Byte = Encoding.GetEncoding("Shift_JIS").GetBytes(insText)
        ' Disposing the CryptoStream at the end of Using writes the final padded block; without it
        ' the file could not be decrypted.
        Using fs As New FileStream(fName, FileMode.Create, FileAccess.Write),
              cs As New CryptoStream(fs, HealthDes().CreateEncryptor(), CryptoStreamMode.Write)
            cs.Write(textByte, 0, textByte.Length)
        End Using
    End Sub

    ''' <summary>
    ''' 気象状況ファイル(cWeatherFolder\yyyyMMdd.txt, Shift_JIS)。
    ''' 1行1項目「時刻(06,09,12,15,18,21) TAB 天気 TAB 風 TAB 気温」「MAX TAB 最高気温」「MIN TAB 最低気温」「COMMENT TAB コメント」
    ''' </summary>
    Public Function cWeatherFileFunction(ByVal d As Date) As String
        ' Only builds the path; callers check whether the file exists and create the folder
        ' themselves.
        Return TRZR_Path & "cWeatherFolder\" & d.ToString("yyyyMMdd") & ".txt"
    End Function
End Module
