''' <summary>
''' TorbeRaExternal.NX の共通変数（徒然Diary.NX のレジストリ TorbeRa.NP から取得する）
''' </summary>
Module Module1
    ''' <summary>
    ''' Diary root folder from registrySub. It is joined directly to the yyyyMM folder name, so it
    ''' needs a trailing backslash, as the default has.
    ''' </summary>
    Public TRZR_Path As String
    ''' <summary>
    ''' rtfFile and datFile are overwritten by every DiaryDataCheck call, and DiaryMergeSub then
    ''' loads and saves through them, so the check must run before the save.
    ''' </summary>
    Public rtfFile As String
    Public datFile As String
    Public cryptSw As Integer
    Public MainBgColor As System.Drawing.Color
    Public BaseColor As System.Drawing.Color
    Public BaseMiddleColor As System.Drawing.Color
    Public BaseMiddleColor2 As System.Drawing.Color
    Public BaseLightColor As System.Drawing.Color
    Public perDPIX As Single
    Public perDPIY As Single

    Public Sub registrySub()
        Dim rootDrive As String = IO.Path.GetPathRoot(System.Windows.Forms.Application.StartupPath)
        ' The default is the Diary_Folder folder on the drive the program starts from.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", rootDrive + "Diary_Folder\")
        cryptSw = CByte(GetSetting("TorbeRa.NP", "StartUp", "cryptSw", "0"))
        ' The stored string is converted implicitly to the Win32 color integer that FromWin32
        ' expects.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
    End Sub

    ''' <summary>
    ''' rtfFile と datFile も設定する。dateStr は yyyyMMdd。どちらかのファイルがあれば True
    ''' </summary>
    Public Function DiaryDataCheck(ByRef dateStr As String) As Boolean
        ' A date yyyyMMdd maps to TRZR_Path\yyyyMM\yyyyMMdd.rtf and .dat, one folder per month.
        Dim strYearAndMonth As String = TRZR_Path & Left(dateStr, 6) & "\"

        rtfFile = strYearAndMonth & dateStr & ".rtf"        '年月日.datにより作成
        datFile = strYearAndMonth & dateStr & ".dat"
        ' Or evaluates both File.Exists calls; the result is True when either file is present.
        Dim fileExists As Boolean = IIf(IO.File.Exists(rtfFile) Or IO.File.Exists(datFile), True, False)
        Return fileExists

    End Function

    ''' <summary>
    ''' Fills the whole client area with a top-to-bottom gradient from the first color to the
    ''' second; pnl is late-bound, so any object with ClientSize can be passed.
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
    ''' <summary>
    ''' 取り込んだ文章（RTF）を yyyyMMdd の日記の1ページ目の末尾（最初のページ区切り「=====###%%%」の前）に追加して保存する（frmPocket と同じ方法）
    ''' </summary>
    Public Sub DiaryMergeSub(ByVal yyyyMMdd As String, ByVal insertRtf As String)
        ' 保存先フォルダを作る
        Dim tpath As String = TRZR_Path & yyyyMMdd.Substring(0, 6)
        ' The month folder is created first so the save below has somewhere to write, even for a
        ' month with no diary yet.
        If IO.Directory.Exists(tpath) = False Then
            IO.Directory.CreateDirectory(tpath)
        End If

        ' Diaryの内容を読み込む
        Dim wbox As RichTextBox = New RichTextBox
        ' With neither file present the box stays empty and the inserted text becomes the whole
        ' first page.
        If DiaryDataCheck(yyyyMMdd) Then
            Try
                Dim clsDiaryReadWrite As DiaryReadWrite = New DiaryReadWrite()
                clsDiaryReadWrite.diaryLoad(wbox, rtfFile, datFile)
            Catch ex As Exception
                ' 読めない日記は上書きしない（呼び出し側が失敗を表示する）
                Throw
            End Try
        End If

        ' 現在のdiaryデータのEOFを確認
        Dim di As Integer = InStr(1, wbox.Text, "=====###%%%")
        ' InStr is 1-based, so di - 1 is the 0-based offset just before the separator; e.g.
        ' "abc=====###%%%" gives di 4 and the caret at 3. With no separator the caret goes to the
        ' end.
        wbox.SelectionStart = IIf(di = 0, Len(wbox.Text), di - 1)
        wbox.SelectionLength = 0

        ' 取り込むデータを挿入
        wbox.SelectedRtf = insertRtf

        ' 保存
        Dim clsSave As DiaryReadWrite = New DiaryReadWrite()
        ' The result is written to the paths DiaryDataCheck set, using the cryptSw read in
        ' registrySub.
        clsSave.diarySave(wbox, cryptSw, rtfFile, datFile)
        wbox.Dispose()
    End Sub
End Module
