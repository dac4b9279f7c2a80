''' <summary>
''' Hides file contents by flipping every bit of the Shift_JIS bytes with XOR &amp;HFF. The same
''' transform undoes itself, so encryptSub writes the text and cryptSub reads it back through the
''' identical loop. Both routines report failures in a message box and do not pass them to the
''' caller.
''' </summary>
Module Md暗号化複合化
    Public Sub encryptSub(ByVal outString As String, ByVal fName As String)
        '暗号化処理
        Try
            ' An empty string deletes the file instead of writing zero bytes; a later cryptSub
            ' then finds no file and returns "", so the empty value survives the round trip.
            If outString <> "" Then
                Dim fs As System.IO.FileStream
                Dim data As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(outString)
                Dim i As Integer

                For i = 0 To data.Length - 1
                    ' Byte XOR Integer produces an Integer that always stays within 0 to 255, so
                    ' storing it back into the byte cannot overflow. For example, &H41 becomes
                    ' &HBE, and applying the XOR again gives &H41.
                    data(i) = data(i) Xor &HFF
                Next i

                ' FileMode.Create truncates an existing file, so the old contents are fully
                ' replaced.
                fs = New System.IO.FileStream( _
                    fName, System.IO.FileMode.Create, System.IO.FileAccess.Write)

                Try
                    fs.Write(data, 0, data.Length)
                Finally
                    ' Disposing in Finally releases the file handle even when Write throws; the
                    ' exception then goes on to the outer Catch.
                    fs.Dispose()
                End Try
            Else
                If System.IO.File.Exists(fName) Then
                    System.IO.File.Delete(fName)
                End If
            End If
        Catch ex As System.Exception
            Dim errMsg As String
            errMsg = "財布ファイルの書き込み中に異常が発生しました。" & fName
            errMsg = errMsg & vbCrLf & vbCrLf & ex.ToString
            MsgBox(errMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "徒然マネー")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' DataString is ByRef. It is set to "" when the file is missing, and on a read error it keeps
    ''' whatever value the caller passed in.
    ''' </summary>
    Public Sub cryptSub(ByVal fName As String, ByRef DataString As String)
        '複合化処理
        If System.IO.File.Exists(fName) = True Then
            ' A file the process cannot change attributes on makes SetAttributes throw, which ends
            ' up in the Catch below.
            Try
                'ファイル属性をノーマルに設定（ディレクトリは無視）
                System.IO.File.SetAttributes(fName, System.IO.FileAttributes.Normal)
                'ファイル属性をアーカイブに設定
                System.IO.File.SetAttributes(fName, System.IO.FileAttributes.Archive)

                Dim fs As New System.IO.FileStream( _
                    fName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim data As Byte() = Nothing
                Try
                    ' The argument is the upper bound, so the array length equals the file length;
                    ' an empty file gives a zero-length array and decodes to "".
                    data = New Byte(fs.Length - 1) {}
                    fs.Read(data, 0, data.Length)
                Finally
                    fs.Close()
                End Try

                ' The same XOR loop as in encryptSub restores the original bytes.
                For i = 0 To data.Length - 1
                    data(i) = data(i) Xor &HFF
                Next i
                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                DataString = enc.GetString(data)

            Catch ex As System.Exception
                Dim errMsg As String
                errMsg = "財布ファイルの読み込み中に異常が発生しました。"
                errMsg = errMsg & vbCrLf & vbCrLf & ex.ToString
                MsgBox(errMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "徒然マネー")
            End Try
        Else
            DataString = ""
            Exit Sub
        End If
    End Sub

End Module
