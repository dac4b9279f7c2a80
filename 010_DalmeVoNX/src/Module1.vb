''' <summary>
''' DalmeVo.NX（記念日・年中行事の登録）の共通変数と記念日XMLの読み書き
''' </summary>
Module Module1
    ''' <summary>
    ''' References to the open main and all-list forms, used by other forms such as frmInput to
    ''' update their displays.
    ''' </summary>
    Public fmMain As frmMain
    Public fmAllList As frmAllList
    ''' <summary>記念日XML（&lt;記念日Root&gt;&lt;記念日 date="MM/dd"&gt;t1,t2 TAB c1,c2&lt;/記念日&gt;）</summary>
    Public xmlDoc As System.Xml.XmlDocument
    ''' <summary>
    ''' Root element under which each date's element is appended or removed.
    ''' </summary>
    Public xmlRoot As System.Xml.XmlElement
    ''' <summary>
    ''' Set by XmlReadSub to the element found for the last date read, or Nothing.
    ''' </summary>
    Public xmlNode As System.Xml.XmlNode
    Public kinenbiXmlFile As String
    ''' <summary>XMLを更新した時 True（閉じる時に保存する）</summary>
    Public updateSw As Boolean
    ''' <summary>一覧からのドラッグデータ（"*" TAB MM/dd TAB テキスト TAB 色）</summary>
    Public dragData As String
    Public MMDDSave As String
    ''' <summary>
    ''' Filled only by XmlReadSub. TextArray and ColorArray are parallel by index.
    ''' </summary>
    Public TextArray() As String
    Public ColorArray() As String
    Public DataArray() As String

    Public DarkMode As Boolean
    Public MainBgColor As Color
    Public BaseColor As Color
    Public BaseMiddleColor As Color
    Public BaseMiddleColor2 As Color
    Public BaseLightColor As Color
    Public perDPIX As Single
    Public perDPIY As Single

    ''' <summary>
    ''' 指定日(MM/dd)の記念日を TextArray, ColorArray, DataArray に読む。登録の無い日は全て Nothing
    ''' </summary>
    Public Sub XmlReadSub(ByVal mmdd As String)
        ' A date counts as unregistered both when no element has that date attribute and when the
        ' element has no child text.
        xmlNode = xmlDoc.SelectSingleNode("//記念日[@date='" & mmdd & "']")
        If xmlNode Is Nothing OrElse xmlNode.FirstChild Is Nothing Then
            DataArray = Nothing
            TextArray = Nothing
            ColorArray = Nothing
            Exit Sub
        End If
        ' The stored text is split on the tab. Texts come from the first field and colours from
        ' the last. For example, "A,B<TAB>255,0" gives TextArray {"A","B"} and ColorArray
        ' {"255","0"}. With no tab, ColorArray becomes a single empty string.
        DataArray = xmlNode.FirstChild.Value.Split(vbTab)
        TextArray = DataArray(0).Split(",")
        ColorArray = IIf(DataArray.GetUpperBound(0) > 0, DataArray(DataArray.GetUpperBound(0)), "").Split(",")
    End Sub

    ''' <summary>
    ''' 指定日(MM/dd)の記念日を "t1,t2" TAB "c1,c2" で書く。テキストが空ならその日の登録を削除する
    ''' </summary>
    Public Sub XmlWriteSub(ByVal mmdd As String, ByVal data As String)
        ' An empty text part means delete. frmInput sends just a tab when every box is empty,
        ' which removes that date's element. Otherwise the element is created if needed and its
        ' whole text replaced.
        Dim node As System.Xml.XmlElement = xmlDoc.SelectSingleNode("//記念日[@date='" & mmdd & "']")
        If data.Split(vbTab)(0) = "" Then
            If node IsNot Nothing Then xmlRoot.RemoveChild(node)
        Else
            If node Is Nothing Then
                node = xmlDoc.CreateElement("記念日")
                node.SetAttribute("date", mmdd)
                xmlRoot.AppendChild(node)
            End If
            node.InnerText = data
        End If
        ' Set even when there was nothing to remove, so any write call marks the document for
        ' saving on close.
        updateSw = True
    End Sub
End Module
