' Loads icon images listed in an XML file into four index-aligned public arrays holding each
' image, its file name, its meaning text and its display flag. IconImageFolderCreateSub fills in
' the icon folder from a copy beside the executable when the folder is missing. IconImageReadSub
' then reads the XML and loads each listed image. It skips entries whose image cannot be opened,
' then trims the arrays to the loaded count. The arrays are set to Nothing when nothing loads.
Namespace TorbeRa.NX
Module Mdアイコン画像
  Public xmlIconImageDoc As Xml.XmlDocument
  Public xmlIconImageRoot As Xml.XmlElement

  Public IconImageImg() As Image
  Public IconImageName() As String
  Public IconImageComment() As String
  Public IconImageDisplay() As Boolean

  Public Sub IconImageFolderCreateSub()

    ' Only a missing folder is copied from IconImageFolder_org; an existing folder, even an
    ' incomplete one, is left as it is.
    If Not IO.Directory.Exists(IconImageFolder) Then
      Dim OrgFolder As String
      OrgFolder = Application.StartupPath & "\IconImageFolder_org"
      My.Computer.FileSystem.CopyDirectory(OrgFolder, IconImageFolder)

    End If

  End Sub
  ''' <summary>
  ''' Returns the number of loaded icons, or 0 when the XML cannot be read.
  ''' </summary>
  Public Function IconImageReadSub() As Integer

    IconImageImg = Nothing
    IconImageName = Nothing
    IconImageComment = Nothing
    IconImageDisplay = Nothing
    Dim IconImageCnt As Integer

    xmlIconImageDoc = New Xml.XmlDocument()
    Try
      xmlIconImageDoc.Load(IconImageXmlFile)
      xmlIconImageRoot = xmlIconImageDoc.DocumentElement

      IconImageCnt = -1
      If xmlIconImageRoot.ChildNodes.Count > 0 Then

        ReDim IconImageImg(xmlIconImageRoot.ChildNodes.Count - 1)
        ReDim IconImageName(xmlIconImageRoot.ChildNodes.Count - 1)
        ReDim IconImageComment(xmlIconImageRoot.ChildNodes.Count - 1)
        ReDim IconImageDisplay(xmlIconImageRoot.ChildNodes.Count - 1)

        ' A child lacking FileName or 意味 throws outside the inner Try, so the outer handler
        ' reports the file as broken and returns 0.
        For Each xeIconImage As Xml.XmlElement In xmlIconImageRoot.ChildNodes

          Dim iconiconiconFile As String = xeIconImage("FileName").InnerText
          Dim iconiconiconmean As String = xeIconImage("意味").InnerText
          ' When 表示 is absent, indexing gives Nothing and InnerText throws; the empty Catch keeps
          ' the "True" default.
          Dim iconiconiconDisp As String = "True"
          Try
            iconiconiconDisp = xeIconImage("表示").InnerText
          Catch ex As Exception
          End Try


          ' This is a plain concatenation, so IconImageFolder must already end with a path
          ' separator.
          Dim FileName As String = IconImageFolder & iconiconiconFile

          Dim img As Image = Nothing
          Try
            Using fs As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
              Using src As Image = Image.FromStream(fs, True, True)
                ' Copying into a new Bitmap lets the stream and source image be disposed, so the
                ' file is not left locked.
                img = New Bitmap(src)
              End Using
            End Using
            ' An image that fails to open or decode throws before this increment, so its slot is
            ' reused by the next entry. For example, with 5 entries and the 2nd missing, data
            ' fills indices 0 to 3.
            IconImageCnt += 1

            IconImageImg(IconImageCnt) = img
            IconImageName(IconImageCnt) = iconiconiconFile
            IconImageComment(IconImageCnt) = iconiconiconmean
            IconImageDisplay(IconImageCnt) = CType(iconiconiconDisp, Boolean)
          Catch ex As Exception
          End Try
        Next

      End If
      ' Trims the arrays to the filled slots, so each array's length equals the return value.
      If IconImageCnt >= 0 Then
        ReDim Preserve IconImageImg(IconImageCnt)
        ReDim Preserve IconImageName(IconImageCnt)
        ReDim Preserve IconImageComment(IconImageCnt)
        ReDim Preserve IconImageDisplay(IconImageCnt)
      Else
        IconImageImg = Nothing
        IconImageName = Nothing
        IconImageComment = Nothing
        IconImageDisplay = Nothing
      End If
      IconImageReadSub = IconImageCnt + 1

    Catch ex As Exception
      MsgBox("アイコン画像XMLファイルが壊れているようです。アイコン画像を利用することができません。" & vbCrLf & vbCrLf & ex.ToString,
             MsgBoxStyle.Exclamation, "徒然Diary.NX")
      IconImageReadSub = 0

    End Try

  End Function

End Module
End Namespace
