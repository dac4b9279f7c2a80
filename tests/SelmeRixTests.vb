Imports System.IO
Imports System.Reflection
Imports Xunit
Imports SelmeRix.NX

' 019: back up the data root and restore it; back up the settings to a text file and restore them.
Public Class SelmeRixTests
    ' Mono's file dialog (a managed form): the path goes into the file name box, then the dialog's OK.
    Private Shared Sub AnswerFileDialog(path As String)
        ' Every 100 ms the timer looks for a visible form whose type name contains DialogForm. The
        ' path goes into the last control whose exact type is ComboBox, so derived combo boxes are
        ' passed over, and the AcceptButton must be a Button.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In New ArrayList(Application.OpenForms)
                                    If f.GetType().FullName.Contains("DialogForm") AndAlso f.Visible Then
                                        tm.Stop()
                                        f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = path
                                        CType(f.AcceptButton, Button).PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ' Like OnShown, but act runs once ready holds (the restore window loads its history in Shown).
    Private Shared Sub OnReady(Of T As Form)(ready As Func(Of T, Boolean), act As Action(Of T))
        ' Every 50 ms the open forms of type T are checked, and only the first that is visible and
        ' ready is acted on.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f In Application.OpenForms.OfType(Of T)()
                                    If f.Visible AndAlso ready(f) Then
                                        tm.Stop()
                                        Try
                                            act(f)
                                        Catch ex As Exception
                                            ' An exception in act is kept in Failure rather than
                                            ' left to escape the Tick handler, so the test can
                                            ' assert on it after the window is gone.
                                            Failure = ex
                                        End Try
                                        ' The form is closed afterwards unless act has already
                                        ' disposed it.
                                        If Not f.IsDisposed Then f.Close()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ' Restores the first backup of the restore window's history, as a click on its row and 開始 do; returns the rows listed.
    Private Shared Function RestoreFirstRow() As Integer
        Dim rows As Integer
        ' Ready needs a listed row and an enabled Start button. rows is read after the window is
        ' gone, so it holds the count act saw.
        OnReady(Of frmSRestore)(Function(f) f.DataGridView1.RowCount > 0 AndAlso f.StartBtn.Enabled,
                                Sub(f)
                                    rows = f.DataGridView1.RowCount
                                    ' The cell click is at column 1 of row 0, the first backup in
                                    ' the history.
                                    GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(1, 0)})
                                    f.StartBtn.PerformClick()
                                End Sub)
        Dim restore As New frmSRestore()
        restore.Dispose()
        Return rows
    End Function

    <Fact>
    Public Sub BackupThenRestoreBringsBackTheDataRoot()
        Dim root = NewRoot()
        ' A folder under the temp path named with a Guid in N form keeps each run's backups apart.
        Dim bk = Path.Combine(Path.GetTempPath(), "trzr_bk_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(bk)
        Directory.CreateDirectory(root & "202403")
        File.WriteAllText(root & "202403/20240301.rtf", "original")
        File.WriteAllText(root & "kinenbi.xml", "<記念日Root/>")
        SaveSetting("TorbeRa.NP", "Backup", "BkupFolder", bk)
        ' An empty history before the backup means the restore window lists exactly the one backup
        ' made here.
        SaveSetting("TorbeRa.NP", "Backup", "BkupHistory", "")
        UiDriver.Answer = DialogResult.Yes

        OnShown(Of frmSBackup)(Sub(f) f.StartBtn.PerformClick())
        Dim backup As New frmSBackup()
        backup.Dispose()
        Assert.Null(Failure)
        Assert.Contains(Messages, Function(m) m.StartsWith("バックアップ処理が正常に終了しました。"))

        ' After the backup one file changes and one is added. The restore must bring back the old
        ' text, remove the added day and keep kinenbi.xml.
        File.WriteAllText(root & "202403/20240301.rtf", "changed")
        File.WriteAllText(root & "202403/20240302.rtf", "new day")

        Assert.Equal(1, RestoreFirstRow())
        Assert.Null(Failure)
        Assert.Contains(Messages, Function(m) m = "復元処理が正常に終了しました。")
        Assert.Equal("original", File.ReadAllText(root & "202403/20240301.rtf"))
        Assert.False(File.Exists(root & "202403/20240302.rtf"))
        Assert.Equal("<記念日Root/>", File.ReadAllText(root & "kinenbi.xml"))
        Directory.Delete(bk, True)
    End Sub

    <Fact>
    Public Sub RestoreFromAFolderGivenWithATrailingSeparatorKeepsTheSubfolders()
        Dim root = NewRoot()
        Dim bk = Path.Combine(Path.GetTempPath(), "trzr_bk_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(bk & "/202403")
        File.WriteAllText(bk & "/202403/20240301.rtf", "backed up")
        ' The history line is a timestamp, a tab and the folder ending in a slash. The 202403
        ' subfolder must still land under the root.
        SaveSetting("TorbeRa.NP", "Backup", "BkupHistory", "2024/03/01 10:00:00" & vbTab & bk & "/")
        UiDriver.Answer = DialogResult.Yes

        RestoreFirstRow()
        Assert.Null(Failure)
        Assert.Equal("backed up", File.ReadAllText(root & "202403/20240301.rtf"))
        Directory.Delete(bk, True)
    End Sub

    <Fact>
    Public Sub RestoreWithoutABackupIsRefused()
        Dim root = NewRoot()
        File.WriteAllText(root & "keep.txt", "keep")
        SaveSetting("TorbeRa.NP", "Backup", "BkupHistory", "")

        ' With an empty history the grid has no rows but Start is enabled. Pressing it must give
        ' the message and leave keep.txt in place.
        OnReady(Of frmSRestore)(Function(f) f.StartBtn.Enabled,
                                Sub(f)
                                    Assert.Equal(0, f.DataGridView1.RowCount)
                                    f.StartBtn.PerformClick()
                                End Sub)
        Dim restore As New frmSRestore()
        restore.Dispose()

        Assert.Contains(Messages, Function(m) m.StartsWith("存在しないフォルダです"))
        Assert.True(File.Exists(root & "keep.txt"))
    End Sub

    <Fact>
    Public Sub SettingsBackedUpToAFileAreRestored()
        Dim root = NewRoot()
        Dim txt = root & "settings.txt"
        SaveSetting("TorbeRa.NP", "Memo", "GridFlag", "True")
        UiDriver.Answer = DialogResult.Yes

        AnswerFileDialog(txt)
        OnShown(Of frmRegBackup)(Sub(f) f.StartBtn.PerformClick())
        Dim backup As New frmRegBackup()
        backup.Dispose()
        Assert.Null(Failure)
        ' Each setting is written as its name, a backspace character and its value in a Shift_JIS
        ' file, as GridFlag then True.
        Assert.Contains("GridFlag" & ControlChars.Back & "True", File.ReadAllText(txt, System.Text.Encoding.GetEncoding("Shift_JIS")))

        ' Both values change after the backup. The restore must return GridFlag to True and
        ' StartUp PATH to root, the value the backup held.
        SaveSetting("TorbeRa.NP", "Memo", "GridFlag", "False")
        SaveSetting("TorbeRa.NP", "StartUp", "PATH", "elsewhere")

        AnswerFileDialog(txt)
        OnShown(Of frmRegRestore)(Sub(f) f.StartBtn.PerformClick())
        Dim restore As New frmRegRestore()
        restore.Dispose()

        Assert.Null(Failure)
        'read back under the names the program reads them by
        Assert.Equal("True", GetSetting("TorbeRa.NP", "Memo", "GridFlag"))
        Assert.Equal(root, GetSetting("TorbeRa.NP", "StartUp", "PATH"))
        Assert.Contains(Messages, Function(m) m.StartsWith("環境設定情報の復元が正常に終了しました。"))
    End Sub
End Class
