Imports System.IO
Imports System.Xml
Imports TRZR_ClassLibrary

''' <summary>
''' TRZR_Video.NX の共通変数と共通処理。動画情報は VideoInfoFolder\yyyyMMdd\yyyyMMdd.xml に
''' &lt;VideoData name="動画ファイル名"&gt;&lt;VideoPath/&gt;&lt;ImageFileName/&gt;&lt;VideoTitle/&gt;&lt;VideoComment/&gt;&lt;/VideoData&gt;
''' として保存する（本体の Module1.videoXmlReadFunction が読む形式）
''' </summary>
Module Module1
    Public hizuke As Date
    Public perDpiX As Single, perDpiY As Single, TRZR_Path As String, MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color
    Public DarkMode As Boolean
    Public VideoInfoFolderPath As String
    ''' <summary>
    ''' VideoXmlWriteSub writes exactly this many entries, so it must not exceed the length of the
    ''' arrays.
    ''' </summary>
    Public VideoKensu As Integer                '表示された動画合計数
    Public videoXmlFile As String               'videoXMLﾌｧｲﾙのパス
    ''' <summary>
    ''' The document and root are shared by the init and read routines; VideoXmlWriteSub replaces
    ''' both.
    ''' </summary>
    Public xmlVideoDoc As XmlDocument
    Public xmlVideoRoot As XmlElement
    ''' <summary>
    ''' Five parallel arrays filled by VideoXmlReadFunction: index i in each of them describes the
    ''' same VideoData element.
    ''' </summary>
    Public videoNameArray() As String           '動画のファイル名配列（name属性）
    Public videoPathArray() As String           '動画のフルパス配列
    Public imgFNameArray() As String            'サムネイル画像のファイル名配列
    Public videoTitleArray() As String          '動画のタイトル配列
    Public videoCommentArray() As String        '動画のコメント配列　改行は\t

    Public Sub CommonRegistryGetSub()
        ' Only the path and dark mode are read here; colours and DPI come from
        ' CommonInitializeSub.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", "")
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
    End Sub

    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        With mme.CreateGraphics
            ' The DPI scale is relative to 96 dpi, so 120 dpi gives 1.25.
            perDpiX = .DpiX / 96
            perDpiY = .DpiY / 96
            .Dispose()
        End With
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
    End Sub

    ''' <summary>videoXmlFile を読み込む（ない場合は空のルート）。壊れている場合は False</summary>
    Public Function VideoXmlInitializeFunction() As Boolean
        ' A fresh document is created on every call. When the file is missing, an empty VideoRoot
        ' is used instead, so a read returns 0 and a later write creates the file.
        xmlVideoDoc = New XmlDocument()
        Try
            If File.Exists(videoXmlFile) Then
                Using sr As New StreamReader(videoXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                    xmlVideoDoc.Load(sr)
                End Using
            Else
                xmlVideoDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><VideoRoot></VideoRoot>")
            End If
        Catch ex As Exception
            ' Returning False here happens before xmlVideoRoot is assigned, so the root keeps
            ' whatever it held before. Callers must stop on False.
            MsgBox("動画用XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Return False
        End Try
        xmlVideoRoot = xmlVideoDoc.DocumentElement
        Return True
    End Function

    ''' <summary>xmlVideoRoot の VideoData を配列に読み込み、件数を返す</summary>
    Public Function VideoXmlReadFunction() As Integer
        ' cnt starts at -1 so that the first node lands at index 0 and cnt + 1 is the count.
        Dim cnt As Integer = -1
        ' Only direct VideoData children of the root are read.
        For Each videoNode As XmlElement In xmlVideoRoot.SelectNodes("VideoData")
            cnt += 1
            ' All five arrays grow together. With no VideoData at all they are not touched and
            ' keep earlier contents, while 0 is returned.
            ReDim Preserve videoNameArray(cnt), videoPathArray(cnt), imgFNameArray(cnt), videoTitleArray(cnt), videoCommentArray(cnt)
            ' A missing name attribute reads as an empty string.
            videoNameArray(cnt) = videoNode.GetAttribute("name")
            ' A missing child element reads as "", so every slot holds a string.
            videoPathArray(cnt) = If(videoNode("VideoPath") Is Nothing, "", videoNode("VideoPath").InnerText)
            imgFNameArray(cnt) = If(videoNode("ImageFileName") Is Nothing, "", videoNode("ImageFileName").InnerText)
            videoTitleArray(cnt) = If(videoNode("VideoTitle") Is Nothing, "", videoNode("VideoTitle").InnerText)
            videoCommentArray(cnt) = If(videoNode("VideoComment") Is Nothing, "", videoNode("VideoComment").InnerText)
        Next
        ' For example, three nodes leave cnt at 2, and 3 is returned.
        Return cnt + 1
    End Function

    ''' <summary>配列の VideoKensu 件を videoXmlFile に保存する</summary>
    Public Sub VideoXmlWriteSub()
        ' The document is rebuilt from the arrays rather than edited in place, so only the name
        ' attribute and the four child elements survive a save.
        xmlVideoDoc = New XmlDocument()
        xmlVideoDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><VideoRoot></VideoRoot>")
        xmlVideoRoot = xmlVideoDoc.DocumentElement
        ' Only the first VideoKensu entries are written; a VideoKensu of 0 saves an empty
        ' VideoRoot.
        For i As Integer = 0 To VideoKensu - 1
            Dim videoNode As XmlElement = xmlVideoDoc.CreateElement("VideoData")
            videoNode.SetAttribute("name", videoNameArray(i))
            ' The children are written in a fixed order: VideoPath, ImageFileName, VideoTitle,
            ' VideoComment. The reader looks them up by name.
            For Each kv In {New String() {"VideoPath", videoPathArray(i)}, New String() {"ImageFileName", imgFNameArray(i)},
                            New String() {"VideoTitle", videoTitleArray(i)}, New String() {"VideoComment", videoCommentArray(i)}}
                ' AppendChild returns the node it appended, so InnerText is set on the new element
                ' directly.
                videoNode.AppendChild(xmlVideoDoc.CreateElement(kv(0))).InnerText = kv(1)
            Next
            xmlVideoRoot.AppendChild(videoNode)
        Next
        ' Saving to a path uses the shift_jis encoding from the declaration, matching the
        ' Shift_JIS reader used on load.
        xmlVideoDoc.Save(videoXmlFile)
    End Sub
End Module
