Imports System.IO
Imports TRZR_ClassLibrary

''' <summary>
''' SelmeRix.NX の共通変数（徒然Diary.NX のレジストリ TorbeRa.NP から取得する）
''' </summary>
Module Module1
    ''' <summary>
    ''' 日記データのフォルダ（TorbeRa.NP\StartUp\PATH）。リストアはこのフォルダを削除してから復元する
    ''' </summary>
    Public TALNOREL_Path As String
    ''' <summary>
    ''' Set by frmSBackup from settings or the folder dialog.
    ''' </summary>
    Public BkupFolder As String
    Public fmSRestore As frmSRestore
    Public DarkMode As Boolean
    Public MainBgColor As Color
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color
    Public perDPIX As Single
    Public perDPIY As Single

    ''' <summary>
    ''' The backup and restore forms call this in Load; CommonInitializeSub does not read the path
    ''' or DarkMode, so both calls are needed.
    ''' </summary>
    Public Sub registrySub()
        Dim rootDrive As String = Path.GetPathRoot(Application.StartupPath)
        TALNOREL_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", rootDrive + "Diary_Folder\")
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
    End Sub

    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        With mme.CreateGraphics
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    Public Function getFolderSize(ByVal fo As String) As Long
        Dim folderSz As Long = 0
        ' Recurses into every subfolder and sums file lengths in bytes; a missing or unreadable
        ' folder throws.
        Dim files() As String = Directory.GetFiles(fo, "*", SearchOption.AllDirectories)

        For Each file As String In files
            Dim fInfo As New FileInfo(file)
            folderSz += fInfo.Length
        Next
        Return folderSz

    End Function

    ''' <summary>
    ''' 特定のフォルダ以下のすべてのファイル数
    ''' </summary>
    Public Function FileCount(ByVal fo As String) As Long
        ' LongLength counts every file at all depths, giving frmSBackup's progress bar its total.
        Return Directory.GetFiles(fo, "*", SearchOption.AllDirectories).LongLength
    End Function

    ''' <summary>
    ''' バックアップ履歴（TorbeRa.NP\Backup\BkupHistory：「日時 TAB フォルダ」を「|」で区切って新しい順）を
    ''' DataGridView に表示する。sizeOption が "size" の時はフォルダ数・ファイル数・サイズ(MB)も求める
    ''' </summary>
    Public Sub bkupHistoryReadSub(ByVal sizeOption As String, ByVal dgv As DataGridView)
        dgv.Rows.Clear()
        Dim history As String = GetSetting("TorbeRa.NP", "Backup", "BkupHistory", "")
        If history = "" Then Exit Sub
        ' Each entry is "date/time TAB folder"; entries with fewer than two fields are skipped.
        For Each entry As String In Split(history, "|")
            Dim word() As String = Split(entry, vbTab)
            If word.GetUpperBound(0) < 1 Then Continue For
            ' 削除されたバックアップは表示しない
            If Not Directory.Exists(word(1)) Then Continue For
            ' The size columns stay "-" unless sizeOption is "size".
            Dim i As Integer = dgv.Rows.Add(word(0), word(1), "-", "-", "-")
            If sizeOption = "size" Then
                ' Counts subfolders at every depth, not counting the backup folder itself.
                dgv.Rows(i).Cells(2).Value = Directory.GetDirectories(word(1), "*", SearchOption.AllDirectories).Length.ToString("#,##0")
                dgv.Rows(i).Cells(3).Value = FileCount(word(1)).ToString("#,##0")
                ' Bytes / 1024 / 1024 gives megabytes with one decimal, e.g. 5,242,880 bytes shows
                ' as "5.0".
                dgv.Rows(i).Cells(4).Value = (getFolderSize(word(1)) / 1024 / 1024).ToString("#,##0.0")
                ' Lets the grid repaint between folders, since each scan walks a whole backup.
                Application.DoEvents()
            End If
        Next
        ' Clears the row selection the grid makes after loading, so no backup appears chosen.
        dgv.ClearSelection()
    End Sub
End Module
