''' <summary>
''' リンクの種類（アイコンのTag：diary / folder / file）に合わせてアイコン画像を設定する
''' </summary>
Public Class clsFileLinkIconSet
    ''' <summary>
    ''' Both arrays are walked by the label index, so LinkIcon1 needs at least as many elements as
    ''' LinkLabel1.
    ''' </summary>
    Public Sub FileLinkIconSetSub(ByVal LinkLabel1() As LinkLabel, ByVal LinkIcon1() As PictureBox)
        For i As Integer = 0 To LinkLabel1.GetUpperBound(0)
            Dim linkIcon As Image = Nothing
            If LinkLabel1(i).Text <> "" Then
                Select Case LinkIcon1(i).Tag
                    Case "file"
                        Try
                            ' For a file link the label's Tag holds the path. If no icon can be
                            ' extracted, for example because the file is missing, the slot gets no
                            ' image.
                            linkIcon = System.Drawing.Icon.ExtractAssociatedIcon(LinkLabel1(i).Tag).ToBitmap
                        Catch ex As Exception
                            linkIcon = Nothing
                        End Try
                    Case "folder"
                        linkIcon = My.Resources.folder.ToBitmap
                    Case "diary"
                        linkIcon = My.Resources.diary.ToBitmap
                End Select
            End If
            LinkIcon1(i).Image = linkIcon
        Next
    End Sub
End Class
