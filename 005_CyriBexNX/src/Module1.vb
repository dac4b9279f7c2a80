Imports TRZR_ClassLibrary

''' <summary>
''' CyriBex.NX の共通変数（徒然Diary.NX のレジストリ TorbeRa.NP から取得する）
''' </summary>
Module Module1
    ''' <summary>
    ''' linkFolder is built by plain concatenation onto this value, so it is expected to end with a
    ''' backslash, as the default does.
    ''' </summary>
    Public TRZR_Path As String
    ''' <summary>
    ''' ファイルリンク情報（yyyyMMdd.txt）を格納するフォルダ。本体の FileLinkFolder と同じ「TRZR_Path\FileLinkFolder\」。
    ''' </summary>
    Public linkFolder As String
    Public MainBgColor As System.Drawing.Color
    Public BaseColor As System.Drawing.Color
    Public BaseMiddleColor As System.Drawing.Color
    Public BaseMiddleColor2 As System.Drawing.Color
    Public BaseLightColor As System.Drawing.Color
    Public DarkMode As Boolean
    Public perDPIX As Single
    Public perDPIY As Single

    'フォルダ選択画面（frmDirectory）の入力と結果
    Public SelectedPath As String
    Public TargetPath As String

    Public Sub registrySub()
        Dim rootDrive As String = IO.Path.GetPathRoot(System.Windows.Forms.Application.StartupPath)
        ' Without a stored value, the default is Diary_Folder under the root of the drive the
        ' program runs from, such as C:\Diary_Folder\.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", rootDrive + "Diary_Folder\")
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        ' The setting is a string such as the &H default. VB converts it implicitly to the Integer
        ' that FromWin32 reads in Win32 COLORREF order.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
    End Sub

    ''' <summary>
    ''' pnl is late-bound and only needs a ClientSize. The gradient runs top to bottom from
    ''' BaseColor to BaseLightColor, and these parameters hide the module fields of the same names.
    ''' </summary>
    Public Sub DrawGradationSub(ByRef pnl As Object, gr As System.Drawing.Graphics, BaseColor As System.Drawing.Color, BaseLightColor As System.Drawing.Color)
        Dim w As Integer = pnl.ClientSize.Width
        Dim h As Integer = pnl.ClientSize.Height

        Dim gb As New System.Drawing.Drawing2D.LinearGradientBrush(
            New Rectangle(0, 0, w, h),
            BaseColor, BaseLightColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)

        gr.FillRectangle(gb, New Rectangle(0, 0, w, h))
        gb.Dispose()
    End Sub
End Module
