Imports System.IO
Imports System.Text

''' <summary>
''' 環境設定情報の復元：frmRegBackup が書いたファイル（Shift_JIS、1行「セクション BS 名前 BS 値」）を読み、
''' 1行ずつ TorbeRa.NP のレジストリに書き戻す
''' </summary>
Public Class frmRegRestore
    ''' <summary>
    ''' Set in StartBtn_Click before ImportEngineSub reads it.
    ''' </summary>
    Dim FileName As String

    ''' <summary>
    ''' Callers only need to construct the form; the Load handler runs inside ShowDialog.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ' New only returns after the user closes this dialog.
        ShowDialog()

    End Sub

    Private Sub frmRegRestore_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' registrySub sets DarkMode and CommonInitializeSub sets the colours, and both must run
        ' before the dark-mode call below uses them.
        Call registrySub()
        Call CommonInitializeSub(Me)
        Call New TALNOREL_ClassLibrary.DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
    End Sub

    Public Sub frmRegRestore_Paint(ByVal sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Redraws the gradient background on every paint.
        Call New Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 1)
    End Sub

    Private Sub frmRegRestore_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Label1.Select()
    End Sub

    Private Sub StartBtn_Click(sender As Object, e As EventArgs) Handles StartBtn.Click
        ' The form closes at the end whatever the outcome, so each opening allows one restore
        ' attempt.
        StartBtn.Enabled = False
        Using MyOFD As New OpenFileDialog()
            MyOFD.FileName = "レジストリ情報のバックアップファイル.txt"
            MyOFD.InitialDirectory = Path.GetPathRoot(Application.StartupPath)
            MyOFD.Filter = "テキストファイル (*.txt)|*.txt"
            MyOFD.FilterIndex = 1
            MyOFD.Title = "環境設定情報のバックアップファイルを指定して下さい"
            MyOFD.RestoreDirectory = True
            MyOFD.CheckFileExists = True

            If MyOFD.ShowDialog() = DialogResult.OK Then
                FileName = MyOFD.FileName
                ' Answering No, or cancelling the file dialog, closes the form without changing
                ' any setting.
                If MsgBox("現在の環境設定情報をバックアップファイルの内容で置き換えます。いいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    Call ImportEngineSub()
                    Cursor.Current = Cursors.Default
                End If
            End If
        End Using
        Close()
    End Sub

    Private Sub ImportEngineSub()
        Try
            Dim cnt As Integer = 0
            Dim sr As New StreamReader(FileName, Encoding.GetEncoding("Shift_JIS"))
            While sr.Peek() <> -1
                ' 「セクション BS 名前 BS 値」の1行を1つの設定に戻す
                Dim word() As String = Split(sr.ReadLine, ControlChars.Back, 3)
                If word.GetUpperBound(0) = 2 AndAlso word(0) <> "" AndAlso word(1) <> "" Then
                    ' Each line is written immediately, so an error partway leaves the earlier
                    ' lines already restored.
                    SaveSetting("TorbeRa.NP", word(0), word(1), word(2))
                    cnt += 1
                End If
            End While
            sr.Close()

            MsgBox("環境設定情報の復元が正常に終了しました。（" & cnt & "件）" & vbCrLf & "徒然Diary.NXを再起動して下さい。", MsgBoxStyle.Information, "徒然Diary.NX")

        Catch ex As Exception
            ' Any exception, such as an unreadable file, ends the import here.
            MsgBox("環境設定情報の復元中に異常が発生しました。" & vbCrLf & "原因を修復後、再度処理を行って下さい。", MsgBoxStyle.Critical, "徒然Diary.NX")
        End Try
    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        ' The help window is modeless, with this form as owner.
        Dim DialogForm As Form = New TALNOREL_Help.NX.frmHelp With {.cmdLinkAddress = "Benri.htm#0082"}
        DialogForm.Show(Me)
    End Sub
End Class
