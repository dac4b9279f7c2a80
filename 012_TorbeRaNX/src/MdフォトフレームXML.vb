' Keeps each photo-frame picture's position and size in a Shift-JIS XML file, as one PFrameData
' element per picture keyed by its file name without extension, with Left, Top, Width and Height
' children. pfCreatePathAndFolderSub first picks the folders and XML path from pfCurGroup and
' creates the folders. pfDataGetSub then fills PfPicPath, chooses pfCurrent and calls
' PFrameXmlInitializeSub to create or load the file. After that, PFrameGetFunc reads stored
' bounds, while PFrameXmlUpdateSub and PFrameXmlDeleteSub change the document and save it. The
' document, root and working node are module state shared by all these calls, so loading must
' happen before any read or write.
Imports System.Xml

Namespace TorbeRa.NX
Module MdフォトフレームXML
  Public PFrameXmlFile As String
  Public PFrameXmlDoc As XmlDocument
  Public PFrameXmlRoot As XmlElement
  ''' <summary>
  ''' Working element shared by the get, update and delete routines; PFrameXmlWriteSub appends to
  ''' whatever this points at, so the update routine sets it to the new element before writing.
  ''' </summary>
  Public PFrameXmlNode As XmlElement
  Dim PFrameXmlAttr As XmlAttribute

  ''' <summary>
  ''' Each call replaces the document with a fresh XmlDocument, so the file on disk, not earlier
  ''' in-memory edits, is what gets loaded.
  ''' </summary>
  Public Sub PFrameXmlInitializeSub() '定義（新規）ファイルの読込み
    PFrameXmlDoc = New XmlDocument()

    ' Writing an empty PFrameRoot first means the read below always finds a file; if that write
    ' fails, the sub exits before PFrameXmlRoot is assigned.
    If Not IO.File.Exists(PFrameXmlFile) Then
      Try
        Dim xmlstr As String = "<?xml version='1.0' encoding='shift_jis'?><PFrameRoot></PFrameRoot>"
        PFrameXmlDoc.LoadXml(xmlstr)
        PFrameXmlDoc.Save(PFrameXmlFile)
      Catch Ex As XmlException
        MsgBox("フォトフレーム用XMLの初期化の際にエラーが発生しました。" + vbCrLf + Ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
        Exit Sub
      End Try
    End If

    ' Reads explicitly as Shift-JIS, the same encoding declared in the file created above.
    Using sr As New IO.StreamReader(PFrameXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
      Try
        PFrameXmlDoc.Load(sr)
      Catch Ex As System.Exception
        MsgBox("フォトフレーム用XMLファイルが壊れています。" + vbCrLf + "ファイルを開いて壊れた個所を修復するか、またはファイルを削除して下さい。" + vbCrLf + "削除した場合はフォトフレームの写真の位置と表示サイズﾞを設定し直す必要があります。" + vbCrLf + "ファイルのパスは「" + PFrameXmlFile + "」です" + vbCrLf + vbCrLf + Ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
      Finally
        sr.Close()
      End Try
    End Using

    PFrameXmlRoot = PFrameXmlDoc.DocumentElement
  End Sub
  ''' <summary>
  ''' Returns {Left, Top, Width, Height} in that order, matched by child name, so child order in the
  ''' file does not matter; a missing element or child leaves 0, e.g. only Left=10 and Top=20 gives
  ''' {10,20,0,0}.
  ''' </summary>
  Public Function PFrameGetFunc(FPath As String) As Integer()
    Dim FArray(3) As Integer
    FArray(0) = 0
    FArray(1) = 0
    FArray(2) = 0
    FArray(3) = 0

    Dim sKey As String = IO.Path.GetFileNameWithoutExtension(FPath)

    ' For "C:\p\3.jpg" the key is "3" and the XPath is //PFrameData[@name='3'], so pictures
    ' differing only in extension share one entry.
    PFrameXmlNode = CType(PFrameXmlDoc.SelectSingleNode("//PFrameData[@name='" + sKey + "']"), XmlElement)

    'ノードがあれば
    If IIf(PFrameXmlNode Is Nothing, False, True) Then
      For Each xmlElem As XmlElement In PFrameXmlNode.ChildNodes
        If xmlElem.Name = "Left" Then
          FArray(0) = xmlElem.InnerText
        End If
        If xmlElem.Name = "Top" Then
          FArray(1) = xmlElem.InnerText
        End If
        If xmlElem.Name = "Width" Then
          FArray(2) = xmlElem.InnerText
        End If
        If xmlElem.Name = "Height" Then
          FArray(3) = xmlElem.InnerText
        End If
      Next
    End If

    Return FArray
  End Function
  ''' <summary>
  ''' Removes and re-creates rather than editing, so the element ends up last under the root with
  ''' exactly four children taken from Form1.Image5's current bounds, and the whole document is
  ''' saved.
  ''' </summary>
  Public Sub PFrameXmlUpdateSub(FPath As String)
    Dim sKey As String = IO.Path.GetFileNameWithoutExtension(FPath)

    Try
      PFrameXmlNode = CType(PFrameXmlDoc.SelectSingleNode("//PFrameData[@name='" + sKey + "']"), XmlElement)
      If PFrameXmlNode IsNot Nothing Then
        PFrameXmlRoot.RemoveChild(PFrameXmlNode)
      End If
    Catch ex As Exception
      MsgBox("RemoveChild失敗 " + FPath + " " + PFrameXmlNode.ToString)
    End Try

    Try
      PFrameXmlNode = PFrameXmlDoc.CreateElement("PFrameData")
      PFrameXmlAttr = PFrameXmlDoc.CreateAttribute("name")
      PFrameXmlAttr.Value = sKey
      PFrameXmlNode.Attributes.Append(PFrameXmlAttr)
      PFrameXmlRoot.AppendChild(PFrameXmlNode)

      PFrameXmlWriteSub("Top", Form1.Image5.Top)
      PFrameXmlWriteSub("Left", Form1.Image5.Left)
      PFrameXmlWriteSub("Width", Form1.Image5.Width)
      PFrameXmlWriteSub("Height", Form1.Image5.Height)

      PFrameXmlDoc.Save(PFrameXmlFile)
    Catch Ex As System.Exception
      MsgBox("フォトフレーム用XMLファイルの更新の際エラーが発生しました。" + vbCrLf + Ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
    End Try
  End Sub
  ''' <summary>
  ''' Only indexes 0–9 are acted on, matching the single-digit keys pfDataGetSub accepts; the file
  ''' is saved even when no element was found.
  ''' </summary>
  Public Sub PFrameXmlDeleteSub(Idx As Integer)
    If Idx >= 0 AndAlso Idx <= 9 Then
      PFrameXmlNode = CType(PFrameXmlDoc.SelectSingleNode("//PFrameData[@name='" & Idx & "']"), XmlElement)
      If PFrameXmlNode IsNot Nothing Then
        PFrameXmlRoot.RemoveChild(PFrameXmlNode)
      End If

      Try
        PFrameXmlDoc.Save(PFrameXmlFile)
      Catch Ex As System.Exception
        MsgBox("フォトフレーム用XMLファイルの更新の際エラーが発生しました。" + vbCrLf + Ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Adds &lt;pSection&gt;pText&lt;/pSection&gt; under the current PFrameXmlNode.
  ''' </summary>
  Private Sub PFrameXmlWriteSub(pSection As String, pText As String)
    Dim fileElem As XmlElement = PFrameXmlDoc.CreateElement(pSection)
    fileElem.AppendChild(PFrameXmlDoc.CreateTextNode(pText))
    PFrameXmlNode.AppendChild(fileElem)
  End Sub
  ''' <summary>
  ''' Group 0 uses paths directly under TRZR_Path; group n≥1 uses pfDataFolder\G(n+1), e.g.
  ''' pfCurGroup 2 gives ...pfDataFolder\G3\PFrameXmlFile.xml.
  ''' </summary>
  Public Sub pfCreatePathAndFolderSub()
    If pfCurGroup = 0 Then
      pfPhotoFolder = TRZR_Path & "pfPhotoFolder"
      pfStringFolder = pfPhotoFolder & "\PfStringFolder"
      PFrameXmlFile = TRZR_Path & "PFrameXmlFile.xml"
    Else
      pfDataFolder = TRZR_Path & "pfDataFolder"
      pfPhotoFolder = pfDataFolder & "\G" & (pfCurGroup + 1).ToString & "\pfPhotoFolder"
      pfStringFolder = pfDataFolder & "\G" & (pfCurGroup + 1).ToString & "\pfStringFolder"
      PFrameXmlFile = pfDataFolder & "\G" & (pfCurGroup + 1).ToString & "\PFrameXmlFile.xml"
    End If

    Select Case pfCurGroup
      Case 0
        If Not IO.Directory.Exists(pfPhotoFolder) Then IO.Directory.CreateDirectory(pfPhotoFolder)
        If Not IO.Directory.Exists(pfStringFolder) Then IO.Directory.CreateDirectory(pfStringFolder)
      Case Else
        If Not IO.Directory.Exists(pfDataFolder) Then IO.Directory.CreateDirectory(pfDataFolder)
        If Not IO.Directory.Exists(pfPhotoFolder) Then IO.Directory.CreateDirectory(pfPhotoFolder)
        If Not IO.Directory.Exists(pfStringFolder) Then IO.Directory.CreateDirectory(pfStringFolder)

    End Select
  End Sub
  Public Sub pfDataGetSub()
    ' Cleared first so slots without a matching file read as Nothing rather than a path from an
    ' earlier group.
    Array.Clear(PfPicPath, 0, PfPicPath.Length)

    If IO.Directory.Exists(pfPhotoFolder) Then
      Dim picFiles() As String = IO.Directory.GetFiles(pfPhotoFolder)
      For Each stFile As String In picFiles
        Dim key As String = IO.Path.GetFileNameWithoutExtension(stFile)
        Dim extension As String = IO.Path.GetExtension(stFile).ToLower

        ' Only one-character numeric names with these extensions are kept, e.g. "7.PNG" lowers to
        ' ".png" and fills slot 7; if both 3.jpg and 3.png exist, whichever GetFiles lists last
        ' wins.
        If key.Length = 1 AndAlso IsNumeric(key) AndAlso Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png"}, extension) <> -1 Then
          PfPicPath(Int(key)) = stFile
        End If
      Next
    End If

    ' Starts from the index remembered for this group, then falls back to the next existing
    ' picture, or 0 when there are none.
    pfCurrent = pfOrder(pfCurGroup)

    '指定した番号のファイルがないときの対策
    If PfPicPath(pfCurrent) = "" Then pfCurrent = Form1.GetNextPfPicIdx(pfCurrent)

    '一枚もないときはidx=0
    If Form1.PfMaisuGet = 0 Then pfCurrent = 0

    ' Loaded last, after pfCreatePathAndFolderSub has set PFrameXmlFile for the current group.
    PFrameXmlInitializeSub()
  End Sub
End Module
End Namespace
