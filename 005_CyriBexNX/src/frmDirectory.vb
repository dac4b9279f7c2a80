''' <summary>
''' フォルダ選択画面：リンク先パス（SelectedPath）の親フォルダを一覧し、選んだフォルダを TargetPath に返す。
''' キャンセルのときは TargetPath = ""
''' </summary>
Public Class frmDirectory
    Private Sub frmDirectory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TargetPath = ""
        ListBox1.Items.Clear()

        '親フォルダをドライブ（ルート）までさかのぼる
        Dim fp As String = SelectedPath
        Do
            fp = IO.Path.GetDirectoryName(fp)
            If fp Is Nothing OrElse fp = "" Then Exit Do
            ListBox1.Items.Insert(0, fp)
        Loop

        'カーソル位置はリンク先のすぐ上のフォルダ
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = ListBox1.Items.Count - 1
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        ' With nothing selected, OK just closes and TargetPath stays empty.
        If ListBox1.SelectedIndex >= 0 Then
            TargetPath = ListBox1.SelectedItem
        End If
        Me.Close()
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        OkBtn.PerformClick()
    End Sub
End Class
