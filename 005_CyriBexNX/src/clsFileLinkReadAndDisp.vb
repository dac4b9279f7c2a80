''' <summary>
''' その日のファイルリンク情報（folder\yyyyMMdd.txt、Shift_JIS、1行「種類 TAB 見出し TAB パス」）を読み、
''' リンクラベル（Text=見出し、Tag=パス、ツールチップ=パス）とアイコン（Tag=種類）に設定する
''' </summary>
Public Class clsFileLinkReadAndDisp
    Public Sub FileLinkReadAndDisp(ByVal yyyyMMdd As String, ByVal LinkLabel1() As LinkLabel, ByVal LinkIcon1() As PictureBox, ByVal ToolTip1 As ToolTip, ByVal folder As String)
        'いったん全部のリンクをクリアする
        For i As Integer = 0 To LinkLabel1.GetUpperBound(0)
            LinkLabel1(i).Text = ""
            LinkLabel1(i).Tag = ""
            LinkIcon1(i).Tag = ""
            LinkIcon1(i).Image = Nothing
            ToolTip1.SetToolTip(LinkLabel1(i), "")
        Next

        ' folder is joined without a separator, so it must end with one.
        Dim txtFile As String = folder & yyyyMMdd & ".txt"
        If IO.File.Exists(txtFile) = False Then Exit Sub

        Dim idx As Integer = 0
        Dim sr As New System.IO.StreamReader(txtFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
        ' Reading stops at end of file or once every label is filled. With five labels and seven
        ' valid lines, only the first five show.
        While sr.Peek() <> -1 AndAlso idx <= LinkLabel1.GetUpperBound(0)
            Dim word() As String = Split(sr.ReadLine, vbTab) 'タブで区切って1行を取り出す
            ' Lines with fewer than three tab fields are skipped without using a slot, and any
            ' fields after the third are ignored.
            If word.GetUpperBound(0) >= 2 Then
                LinkIcon1(idx).Tag = word(0)
                LinkLabel1(idx).Text = word(1)
                LinkLabel1(idx).Tag = word(2)
                ToolTip1.SetToolTip(LinkLabel1(idx), word(2))
                idx += 1
            End If
        End While
        sr.Close()
    End Sub
End Class
