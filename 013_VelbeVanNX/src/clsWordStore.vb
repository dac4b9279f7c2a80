Imports System.Xml

''' <summary>
''' 単語ストアXMLファイル（frmWordStore が保存する &lt;単語ストアRoot&gt;&lt;単語Data 位置="n"&gt;単語&lt;/単語Data&gt;）を読み、
''' 単語を保存順に返す。1件もない場合、rWordString は Nothing
''' </summary>
Public Class clsWordStore
    Public rWordString() As String

    Public Sub WordXmlFileRead(ByVal xmlFile As String)
        ' Reset first, so a missing or broken file yields Nothing instead of the previous word
        ' list.
        rWordString = Nothing
        If IO.File.Exists(xmlFile) = False Then Exit Sub

        Dim xDoc As New XmlDocument
        Try
            Using sr As New IO.StreamReader(xmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xDoc.Load(sr)
            End Using
        Catch ex As Exception
            MsgBox("単語ストアXMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End Try

        Dim cnt As Integer = -1
        ' "*" selects every child element of the root, whatever its name, in document order. The
        ' 位置 attribute is not consulted.
        For Each xn As XmlElement In xDoc.DocumentElement.SelectNodes("*")
            ' Empty words are skipped without taking a slot: elements "a", "", "b" give {"a",
            ' "b"}.
            If xn.InnerText = "" Then Continue For
            cnt += 1
            ReDim Preserve rWordString(cnt)
            rWordString(cnt) = xn.InnerText
        Next
    End Sub
End Class
