' Backs up this program's per-user registry settings to a text file and styles the dialog that
' does it. Constructing the form shows it modally. Start asks for a save path, exports, then
' closes the form. The export reads every direct subkey of the program's settings key under the
' current user and writes one line per value. Loading applies the shared initialisation and a
' stored dark-mode choice. Closing also closes an open help window, which the help button opens as
' an owned, non-modal form.
Imports TALNOREL_ClassLibrary
Imports TALNOREL_Help.NX
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Public Class frmRegBackup

    Private fmRegBackup As frmRegBackup
    Dim FileName As String
    Dim MsgResult As Boolean

    ''' <summary>
    ''' Because ShowDialog runs here, a caller's New does not return until the user closes the
    ''' dialog.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ShowDialog()

    End Sub

    Private Sub frmRegBackup_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        fmRegBackup = Me
        Call registrySub()
        Call CommonInitializeSub(Me)
        ' GetSetting reads the StartUp section of the same settings tree that ExportEngineSub
        ' exports, so this value appears in the backup file.
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        Call New TALNOREL_ClassLibrary.DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

    End Sub

    Public Sub frmRegBackup_Paint(ByVal sender As Object, e As PaintEventArgs) Handles Me.Paint

        Call New Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 1)

    End Sub

    Private Sub frmRegBackup_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Label1.Select()

    End Sub

    Private Sub frmRegBackup_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        Dim frm As Form
        ' The loop stops at the first help form, so it does not keep enumerating OpenForms after
        ' Close removes that form.
        For Each frm In Application.OpenForms
            If frm.Name = "frmHelp" Then
                frm.Close()
                Exit For
            End If
        Next frm

    End Sub

    Private Sub StartBtn_Click(sender As Object, e As EventArgs) Handles StartBtn.Click

        ' The button stays disabled because the form closes after this handler, whether the user
        ' saved or cancelled.
        StartBtn.Enabled = False
        Using MySFD As New SaveFileDialog()

            MySFD.CheckFileExists = True
            MySFD.FileName = "レジストリ情報のバックアップファイル.txt"
            MySFD.InitialDirectory = Path.GetPathRoot(Application.StartupPath)
            MySFD.Filter = "テキストファイル (*.txt)|*.txt"
            MySFD.FilterIndex = 1
            MySFD.Title = "レジストリ情報をバックアップするファイルを指定して下さい"
            MySFD.RestoreDirectory = True
            MySFD.AddExtension = True
            MySFD.OverwritePrompt = True
            ' This later assignment overrides the earlier True, so a file name that does not exist
            ' yet is accepted.
            MySFD.CheckFileExists = False
            MySFD.CheckPathExists = True

            If MySFD.ShowDialog() = DialogResult.OK Then
                FileName = MySFD.FileName
                Cursor.Current = Cursors.WaitCursor
                Call ExportEngineSub()
                Cursor.Current = Cursors.Default
            End If
        End Using
        Close()

    End Sub

    Private Sub ExportEngineSub()

        Try
            Const DiaryStr As String = "Software\VB and VBA Program Settings\TorbeRa.NP"

            'テキストファイルに書込
            Using sw As New StreamWriter(FileName, False, Encoding.GetEncoding("Shift_JIS"))

            'キー(RegistryKey)を開く
            Using regkey As RegistryKey = Registry.CurrentUser.OpenSubKey(DiaryStr, False)

            'すべてのサブキー名を取得する
            If regkey IsNot Nothing Then
                ' Only one level is walked. Values stored directly on the root key, and keys
                ' nested deeper, are not written.
                For Each subkeyName As String In regkey.GetSubKeyNames()
                    Using regkey2 As RegistryKey = Registry.CurrentUser.OpenSubKey(DiaryStr & "\" & subkeyName, False)
                    If regkey2 Is Nothing Then Continue For

                    'すべての値名を取得する
                    For Each valueName As String In regkey2.GetValueNames()
                        Dim value As String = CType(regkey2.GetValue(valueName), String)
                        ' テキストファイルに書き込み
                        sw.WriteLine(subkeyName & ControlChars.Back & valueName & ControlChars.Back & value)
                    Next valueName
                    'キーを閉じる
                    regkey2.Close()
                    End Using
                Next subkeyName
                'キーを閉じる
                regkey.Close()
            End If
            End Using
            'ファイルを閉じる
            sw.Close()
            End Using

            MsgBox("レジストリ情報のバックアップが正常に終了しました。", MsgBoxStyle.Information, "徒然Diary.NX")

        Catch ex As Exception
            ' Any failure ends up here, whether opening the file, reading the registry or
            ' converting a value, so the user sees a single generic error.
            MsgBox("レジストリ情報のバックアップ中に異常が発生しました。" & vbCrLf & "原因を修復後、再度処理を行って下さい。", MsgBoxStyle.Critical, "徒然Diary.NX")

        End Try

    End Sub

    'ヘルプ・ボタン関連の設定
    Private Sub HelpBtn_MouseEnter(sender As Object, e As EventArgs) Handles HelpBtn.MouseEnter
        'マウスが上に乗ったらヘルプ画像のエラー設定したものに切り替える
        HelpBtn.Image = HelpBtn.ErrorImage
    End Sub

    Private Sub HelpBtn_MouseLeave(sender As Object, e As EventArgs) Handles HelpBtn.MouseLeave
        'マウスが外れたらヘルプ画像をもとに戻す
        HelpBtn.Image = HelpBtn.InitialImage
    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click

        ' The help page is shown with this form as its owner, and the Closing handler later finds
        ' it by its name, frmHelp.
        Dim DialogForm As Form = New TALNOREL_Help.NX.frmHelp With {.cmdLinkAddress = "Benri.htm#0083"} 'ダイアログのインスタンスを生成

        DialogForm.Show(Me)

    End Sub

End Class
