'***************************************************************************
'   徒然メモの検索
'   メモフォルダのすべてのメモから文字列を探し、選んだメモを徒然メモで開く
'***************************************************************************
Public Class frmSearch

    Private Sub SearchBtn_Click(sender As Object, e As EventArgs) Handles SearchBtn.Click
        ' The list is cleared before the empty-text check, so a search with an empty box leaves an
        ' empty list.
        ResultListView.Items.Clear()
        If SearchTextBox.Text = "" Then Exit Sub

        '開いているメモの変更を先に保存
        Md暗号化復号化.encryptSub(Form1.RichTextBox1)

        Me.Cursor = Cursors.WaitCursor
        ' One hidden RichTextBox is reused for every memo during the recursive walk and is
        ' disposed once the walk ends.
        Using rtb As New RichTextBox
            MemoSearchSub(rtb, memoFolderPath, "")
        End Using
        Me.Cursor = Cursors.Default

        CountLabel.Text = ResultListView.Items.Count & "件見つかりました"
        ' Selecting the first hit lets OpenBtn act at once, without a click in the list.
        If ResultListView.Items.Count > 0 Then ResultListView.Items(0).Selected = True
    End Sub

    'フォルダを再帰的に検索（パスはツリーと同じ組み立て方）
    Private Sub MemoSearchSub(rtb As RichTextBox, fPath As String, dispPath As String)
        For Each itm1 As String In Directory.GetFiles(fPath)
            Dim mName As String = Path.GetFileNameWithoutExtension(itm1)
            ' The path is rebuilt from the bare name with a .dat extension, whatever extension the
            ' listed file has. This string is also stored as the item's Tag for opening.
            Dim mPath As String = fPath & "\" & mName & ".dat"
            Dim rtfData As String = Md暗号化復号化.CryptFunction(mPath)
            ' An empty result from CryptFunction, or text the RichTextBox rejects as RTF, skips
            ' the memo instead of stopping the search.
            If rtfData = "" Then Continue For
            Try
                rtb.Rtf = rtfData
            Catch ex As Exception
                Continue For
            End Try
            For Each ln As String In rtb.Lines
                ' Matching ignores case. Only the first matching line of a memo is listed, so each
                ' memo appears at most once.
                If InStr(ln, SearchTextBox.Text, CompareMethod.Text) > 0 Then
                    Dim itm As New ListViewItem(New String() {dispPath & mName, ln.Trim})
                    itm.Tag = mPath
                    ResultListView.Items.Add(itm)
                    Exit For
                End If
            Next
        Next
        For Each itm2 As String In Directory.GetDirectories(fPath)
            Dim fName As String = Path.GetFileName(itm2)
            ' Memos in a folder are listed before its subfolders. At each level the display path
            ' gains the folder name and "＞", so memo B in folder A shows as A＞B.
            MemoSearchSub(rtb, fPath & "\" & fName, dispPath & fName & "＞")
        Next
    End Sub

    Private Sub OpenBtn_Click(sender As Object, e As EventArgs) Handles OpenBtn.Click
        If ResultListView.SelectedItems.Count = 0 Then Exit Sub
        MemoOpenSub(CStr(ResultListView.SelectedItems(0).Tag))
    End Sub

    Private Sub ResultListView_DoubleClick(sender As Object, e As EventArgs) Handles ResultListView.DoubleClick
        OpenBtn.PerformClick()
    End Sub

    '見つかったメモを徒然メモで開く
    Private Sub MemoOpenSub(mPath As String)
        With Form1
            Md暗号化復号化.encryptSub(.RichTextBox1)
            .doUndoRedoSub("Clear")
            currentMemoPath = mPath
            ' The tree is walked with the new currentMemoPath. The memo is loaded only if that
            ' walk leaves a file node selected.
            .allNodeRecursiveSub3(.TreeView1.Nodes(0))
            If .TreeView1.SelectedNode IsNot Nothing AndAlso .TreeView1.SelectedNode.Tag = "File" Then
                .EnableChangeSub(True)
                .memoReadSub(.TreeView1.SelectedNode)
                .ssLabel1.Text = currentMemoPath
            End If
        End With
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
