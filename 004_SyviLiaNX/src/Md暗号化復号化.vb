'***************************************************************************
'   メモファイル（.dat）の暗号化・復号化
'   .dat はメモの RTF を Shift_JIS にして各バイトを反転（Xor &HFF）したもの
'***************************************************************************
Module Md暗号化復号化

    '復号化：メモファイルの RTF を返す（ファイルが無い時は ""）
    Public Function CryptFunction(ByVal fName As String) As String
        ' A missing file and a failed read both return "", so callers cannot tell them apart.
        If Not File.Exists(fName) Then Return ""
        Try
            Dim data As Byte() = File.ReadAllBytes(fName)
            ' Each byte is inverted with Xor &HFF, and inverting twice restores it, so this loop
            ' and the one in encryptSub undo each other.
            For i As Integer = 0 To data.Length - 1
                data(i) = data(i) Xor &HFF
            Next i
            Return System.Text.Encoding.GetEncoding("Shift_JIS").GetString(data)

        Catch ex As Exception
            MsgBox("メモファイルの読み込み中に異常が発生しました。" & fName & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "徒然メモ")
            Return ""
        End Try
    End Function

    '暗号化：更新されたメモを currentMemoPath に書き込む
    Public Sub encryptSub(ByVal rtb As RichTextBox)
        ' Nothing is written unless the memo is marked as changed and one is open; the flag is
        ' cleared only after a successful write, so it stays set after a failed write.
        If updateMemoSw = False OrElse currentMemoPath = "" Then Exit Sub
        Try
            Dim data As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(rtb.Rtf)
            For i As Integer = 0 To data.Length - 1
                data(i) = data(i) Xor &HFF
            Next i
            File.WriteAllBytes(currentMemoPath, data)
            updateMemoSw = False

        Catch ex As Exception
            MsgBox("メモファイルの書き込み中に異常が発生しました。" & currentMemoPath & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "徒然メモ")
        End Try
    End Sub

End Module
