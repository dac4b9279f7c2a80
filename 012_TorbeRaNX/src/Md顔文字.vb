' Prepares the face-mark XML shared through xmlFaDoc and xmlFaRoot and inserts a chosen face mark
' into the form's active control. If the file does not exist, it is first written from a bundled
' copy or from an empty Shift_JIS root. It is then always read back as Shift_JIS.
Namespace TorbeRa.NX
Module Md顔文字
  '=== xmlのLoad(変数) ===
  Public xmlFaDoc As Xml.XmlDocument
  Public xmlFaRoot As Xml.XmlElement

  Public Sub faceXmlInitializeSub()

    xmlFaDoc = New Xml.XmlDocument

    If IO.File.Exists(FaceXmlFile) = False Then
      Try

        Dim OrgFace As String = Application.StartupPath & "\faceXmlFile_org.xml"
        If IO.File.Exists(OrgFace) Then
          xmlFaDoc.Load(OrgFace)
        Else
          Dim strEncodingDecl As String = "<?xml version='1.0' encoding='shift_jis'?>"
          Dim emptyDoc As String = strEncodingDecl & "<顔文字Root></顔文字Root>"
          xmlFaDoc.LoadXml(emptyDoc)
        End If
        ' The file is saved before the read below, so the later load always reads from
        ' FaceXmlFile.
        xmlFaDoc.Save(FaceXmlFile)

      Catch ex As Xml.XmlException
        MsgBox("顔文字XMlの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
      End Try

    End If


    Try
      ' Decodes explicitly as Shift_JIS, which matches the encoding declared for the empty
      ' document.
      Using sr As New IO.StreamReader(FaceXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
        xmlFaDoc.Load(sr)
      End Using

    Catch ex As Exception
      MsgBox("顔文字XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString,
             MsgBoxStyle.Exclamation, "徒然Diary.NX")
    End Try
    '=== xmlRoot ===
    xmlFaRoot = xmlFaDoc.DocumentElement


  End Sub

  Public Sub InsertFaceMarkIntoRtbSub(txt As String)

    If Form1.ActiveCtl IsNot Nothing Then
      ' Replaces the current selection, or inserts at the caret when nothing is selected. Focus
      ' then returns to the control.
      Form1.ActiveCtl.SelectedText = txt
      Form1.ActiveCtl.Focus()
    End If

  End Sub

End Module
End Namespace
