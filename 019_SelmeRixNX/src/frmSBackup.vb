Imports System.IO

''' <summary>
''' 日記データのバックアップ：日記データのフォルダ（TALNOREL_Path）を、バックアップ先フォルダ（TorbeRa.NP\Backup\BkupFolder）の
''' 「DiaryBackup_yyyyMMdd_HHmmss」にコピーし、リストア機能（frmSRestore）が表示する履歴に加える
''' </summary>
Public Class frmSBackup
    'コピーファイルの数
    Private fCtr1 As Long
    ''' <summary>
    ''' fCtr1 is the total file count and fCtr2 the files copied so far; they drive the progress bar
    ''' and label.
    ''' </summary>
    Private fCtr2 As Long

    Public Sub New()
        InitializeComponent()
        ' New returns only after the dialog has closed.
        ShowDialog()
    End Sub

    Private Sub frmSBackup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        registrySub()
        CommonInitializeSub(Me)
        Call New TALNOREL_ClassLibrary.DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        ' The last folder used for a successful backup, or "" if none; the tooltip shows a path
        ' too long for the box.
        BkupFolder = GetSetting("TorbeRa.NP", "Backup", "BkupFolder", "")
        TextBox1.Text = BkupFolder
        ToolTip1.SetToolTip(TextBox1, BkupFolder)
        Label2.Text = ""
    End Sub

    Private Sub frmSBackup_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Call New Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 1)
    End Sub

    Private Sub folderBtn_Click(sender As Object, e As EventArgs) Handles folderBtn.Click
        Using fbd As New FolderBrowserDialog
            fbd.Description = "バックアップ先のフォルダを指定して下さい"
            If fbd.ShowDialog() = DialogResult.OK Then
                ' The chosen folder is saved to the settings only after a successful backup.
                BkupFolder = fbd.SelectedPath
                TextBox1.Text = BkupFolder
                ToolTip1.SetToolTip(TextBox1, BkupFolder)
            End If
        End Using
    End Sub

    Private Sub StartBtn_Click(sender As Object, e As EventArgs) Handles StartBtn.Click
        If BkupFolder = "" OrElse Not Directory.Exists(BkupFolder) Then
            MsgBox("存在しないフォルダです。正しいバックアップ先フォルダを指定して下さい", vbExclamation, "徒然Diary.NX")
            Exit Sub
        End If
        ' Strips one trailing backslash, e.g. "C:\Diary_Folder\" becomes "C:\Diary_Folder", for
        ' the checks and the copy below.
        Dim srcFolder As String = IIf(Strings.Right(TALNOREL_Path, 1) = "\", TALNOREL_Path.Substring(0, TALNOREL_Path.Length - 1), TALNOREL_Path)
        If Not Directory.Exists(srcFolder) Then
            MsgBox("日記データのフォルダが存在しません" & vbCrLf & vbCrLf & TALNOREL_Path, vbCritical, "徒然Diary.NX")
            Exit Sub
        End If
        ' 日記データのフォルダの中へはバックアップできない
        If (Path.GetFullPath(BkupFolder) & Path.DirectorySeparatorChar).StartsWith(Path.GetFullPath(srcFolder) & Path.DirectorySeparatorChar) Then
            MsgBox("日記データのフォルダの中にはバックアップできません。他のフォルダ（できれば他の媒体）を指定して下さい", vbExclamation, "徒然Diary.NX")
            Exit Sub
        End If

        Try
            'ドライブの空き容量チェック
            Dim di As New DriveInfo(BkupFolder)
            ' Both sizes are compared in whole kilobytes; getFolderSize or DriveInfo can throw,
            ' which the Catch reports.
            If Int(di.AvailableFreeSpace / 1024) < Int(getFolderSize(srcFolder) / 1024) Then
                MsgBox("バックアップ先のディスクに十分な空き容量がないためバックアップすることができません。", vbCritical, "徒然Diary.NX")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("空き容量をチェックできませんでした。" & vbCrLf & ex.Message, vbCritical, "徒然Diary.NX")
            Exit Sub
        End Try

        StartBtn.Enabled = False
        CloseBtn.Enabled = False
        Label2.Text = "バックアップ処理を実行中です。暫くお待ち下さい。"
        ' Lets the label repaint before the copy blocks the UI.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim bkupDate As Date = Now
        ' The name has one-second resolution; File.Copy does not overwrite, so copying onto
        ' existing files throws and goes to the Catch.
        Dim destFolder As String = Path.Combine(BkupFolder, "DiaryBackup_" & bkupDate.ToString("yyyyMMdd_HHmmss"))
        Try
            ' Counted before copying; with no files the progress division never runs.
            fCtr1 = FileCount(srcFolder)
            fCtr2 = 0
            FolderFileCopySub(srcFolder, destFolder)

            'バックアップ先と履歴（新しい順）を保存する
            SaveSetting("TorbeRa.NP", "Backup", "BkupFolder", BkupFolder)
            Dim history As String = GetSetting("TorbeRa.NP", "Backup", "BkupHistory", "")
            ' The new entry goes in front, joined by "|", keeping the newest-first order
            ' bkupHistoryReadSub expects.
            history = bkupDate.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & destFolder & IIf(history = "", "", "|" & history)
            SaveSetting("TorbeRa.NP", "Backup", "BkupHistory", history)

            MsgBox("バックアップ処理が正常に終了しました。" & vbCrLf & vbCrLf & destFolder, vbInformation, "徒然Diary.NX")
        Catch ex As Exception
            MsgBox("バックアップ処理が異常終了しました。" & vbCrLf & vbCrLf & ex.Message, vbCritical, "徒然Diary.NX")
        End Try

        ' Runs after success or failure and returns the form to its idle state.
        Me.Cursor = Cursors.Default
        Label2.Text = ""
        ProgressBar1.Value = 0
        StartBtn.Enabled = True
        CloseBtn.Enabled = True
    End Sub

    Private Sub FolderFileCopySub(fo As String, dest As String)
        ' Subfolders are copied recursively before the files of the current folder.
        Directory.CreateDirectory(dest)
        For Each stf As String In Directory.GetDirectories(fo)
            FolderFileCopySub(stf, Path.Combine(dest, Path.GetFileName(stf)))
        Next
        For Each stf2 As String In Directory.GetFiles(fo)
            File.Copy(stf2, Path.Combine(dest, Path.GetFileName(stf2)))
            fCtr2 = fCtr2 + 1
            ' The percentage of files copied, e.g. 50 of 200 sets 25.
            ProgressBar1.Value = fCtr2 * 100 / fCtr1
            Label2.Text = fCtr2.ToString("#,##0") & "/" & fCtr1.ToString("#,##0")
            Application.DoEvents()
        Next
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        Dim fm As New TALNOREL_Help.NX.frmHelp
        fm.cmdLinkAddress = "Benri.htm#0080"
        fm.Show(Me)
    End Sub
End Class
