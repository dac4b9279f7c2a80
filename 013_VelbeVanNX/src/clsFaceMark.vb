Imports System.Xml

''' <summary>
''' 顔文字XMLファイル（frmFaceMarkAdd が保存する &lt;顔文字Root&gt;&lt;faceData&gt;&lt;顔文字/&gt;&lt;読み/&gt;&lt;表示/&gt;&lt;Color/&gt;）を読み、
''' 表示する（表示=True）顔文字を保存順に返す。1件もない場合、配列は Nothing
''' </summary>
Public Class clsFaceMark
    ''' <summary>
    ''' FaceMarkString, FaceMarkYomi and FaceMarkColor are parallel arrays: the same index describes
    ''' one face mark.
    ''' </summary>
    Public FaceMarkString() As String
    Public FaceMarkYomi() As String
    Public FaceMarkColor() As Color

    Public Sub FaceXmlFileRead(ByVal xmlFile As String)
        ' All three arrays are cleared first, so a missing or unreadable file leaves Nothing
        ' rather than the results of an earlier read.
        FaceMarkString = Nothing
        FaceMarkYomi = Nothing
        FaceMarkColor = Nothing
        If IO.File.Exists(xmlFile) = False Then Exit Sub

        Dim xDoc As New XmlDocument
        Try
            ' The XmlDocument reads through a Shift_JIS StreamReader, so the file's bytes are
            ' decoded as Shift_JIS.
            Using sr As New IO.StreamReader(xmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xDoc.Load(sr)
            End Using
        Catch ex As Exception
            MsgBox("顔文字XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End Try

        Dim cnt As Integer = -1
        For Each pNode As XmlElement In xDoc.DocumentElement.ChildNodes
            '表示がない場合は表示する、Colorがない場合は黒（frmFaceMarkAdd と同じ）
            If pNode("表示") IsNot Nothing AndAlso pNode("表示").InnerText = "False" Then Continue For
            ' Only the exact text False hides an entry. A missing 表示 element, or any other text,
            ' counts as shown.
            cnt += 1
            ' The arrays grow by one slot for each shown entry, so indices stay compact: five
            ' entries with two hidden give indices 0 to 2.
            ReDim Preserve FaceMarkString(cnt), FaceMarkYomi(cnt), FaceMarkColor(cnt)
            FaceMarkString(cnt) = pNode("顔文字").InnerText
            FaceMarkYomi(cnt) = pNode("読み").InnerText
            ' Color holds a Win32 colour integer. For example, "255" becomes red, because red is
            ' in the low byte.
            FaceMarkColor(cnt) = If(pNode("Color") Is Nothing, Color.Black, ColorTranslator.FromWin32(CInt(pNode("Color").InnerText)))
        Next
    End Sub
End Class
