' Saves the current colour and design settings under a name in an XML file, and restores or
' deletes saved sets. On load the file is created if absent and read into xmlDsDoc, whose root is
' shared by every later step. Each saved set is a SaveData element whose children each hold one
' setting, tagged by section and carrying a name attribute. Save, restore and delete all find a
' set by an XPath query on its name. Save and delete write the document back and refill the combo
' box through ComboBoxSetSub, while restore copies the set into registry settings. Two radio
' buttons switch the combo between typing a new name and picking a saved one.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports TRZR_ClassLibrary
Namespace TorbeRa.NX
Public Class frmDesignSave
    ''' <summary>
    ''' Stays False until the form is shown and the list is first filled, so the selection and radio
    ''' handlers ignore events raised during setup.
    ''' </summary>
    Dim loadSw As Boolean = False
    Private xmlDsDoc As XmlDocument
    Private xmlDsRoot As XmlElement
    Private xmlDsNode As XmlElement
    ''' <summary>
    ''' The SaveData element that goSaveSub is building; xmlDsWriteSub appends every setting to it,
    ''' so it must be created before any write call.
    ''' </summary>
    Private xmlDsNode1 As XmlElement
    Private xmlDsNode2 As XmlElement
    Private xmlDsAttr1 As XmlAttribute
    Private xmlDsAttr2 As XmlAttribute
    ''' <summary>
    ''' Filled by ComboBoxSetSub in list order, one entry per item, and read back by SelectedIndex
    ''' and by DrawItem.
    ''' </summary>
    Private ColorArray() As Color
    ''' <summary>
    ''' List index of the entry whose colour is being stored, reset to -1 before each refill.
    ''' </summary>
    Private cIdx As Integer

    Private Sub frmDesignSave_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label2.Text = "" : tsLabel1.Text = "" : GroupBox1.Text = "" : Me.BackColor = BaseMiddleColor2
        xmlDsDoc = New XmlDocument
        If Not File.Exists(designSaveXml) Then '保存ファイルがない場合は保存ファイルを作る
            Try
                ' A minimal document with an empty root, declared as Shift_JIS to match the
                ' encoding used by the reader below.
                Dim s As String = "<?xml version='1.0' encoding='shift_jis'?><designSaveRoot/>"
                xmlDsDoc.LoadXml(s)
                xmlDsDoc.Save(designSaveXml)
            Catch ex As XmlException
                MsgBox("designSave.xmlの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, vbCritical, "徒然Diary.NX") : Me.Close() : Exit Sub
            End Try
        End If
        ' SetAttributes replaces all attributes at once, so after these two calls only Archive
        ' remains and any read-only flag is gone before later saves.
        File.SetAttributes(designSaveXml, FileAttributes.Normal)
        File.SetAttributes(designSaveXml, FileAttributes.Archive)
        Try
            Using objSr As StreamReader = New StreamReader(designSaveXml, Encoding.GetEncoding("SHIFT_JIS"))
                xmlDsDoc.Load(objSr) : objSr.Close()
            End Using
        Catch ex As Exception
            ' Any read or parse failure closes the form, since every later step depends on
            ' xmlDsRoot.
            MsgBox("配色とデザインを保存したデータが壊れているようです。データを読み取ることができません。", vbCritical, "徒然Diary.NX") : Me.Close() : Exit Sub
        End Try
        xmlDsRoot = xmlDsDoc.DocumentElement
    End Sub

    Public Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint 'Panel1の色
        Dim g As New Gradation
        g.ControlGradation(Panel1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    Private Sub frmDesignSave_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' loadSw is set only after the list is filled, and the radio button is checked after that
        ' so its handler runs and puts the combo into new-name mode.
        ComboBoxSetSub() : loadSw = True : RadioButton1.Checked = True
    End Sub

    Private Sub frmDesignSave_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Text left in the entry area triggers a confirmation, and answering No cancels the close.
        If Not ComboBox1.Text.Trim = "" Then 'コンボ入力域にデータが残っている場合
            If MsgBox("入力域に残っています。入力域の内容を無視して終了してもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then e.Cancel = True : Exit Sub
        End If
        ' Only the first open help window found is closed.
        For Each f As Form In Application.OpenForms
            If f.Name = "frmHelp" Then f.Close() : Exit Sub
        Next
    End Sub
    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If Not loadSw Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        ' New-name mode uses the Simple style so any text can be typed; otherwise DropDownList
        ' limits the choice to saved names.
        If sender Is RadioButton1 Then
            GroupBox1.Text = "保存する配色・デザインの名前の入力域"
            Label2.BackColor = MainBgColor
            ComboBox1.DropDownStyle = ComboBoxStyle.Simple : ComboBox1.Visible = True : ComboBox1.Select()
        Else
            GroupBox1.Text = "復元、削除する配色・デザインの選択域"
            Label2.BackColor = Color.Transparent
            ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList : ComboBox1.Visible = True : ComboBox1.Select()
        End If
    End Sub

    Private Sub ComboBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyUp
        ' Typing means the text no longer matches a selected set, so only Save can be enabled, and
        ' only when the text is non-empty.
        tsSave.Enabled = IIf(ComboBox1.Text = "", False, True)
        ' Keeps the caret at the end of the typed text.
        ComboBox1.Select(ComboBox1.Text.Length, 0)
        tsRestore.Enabled = False : tsDelete.Enabled = False
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If loadSw = False Then Exit Sub
        If ComboBox1.Text.Trim = "" Then Exit Sub
        ' Shows the chosen set's main background colour as a preview, read from the array filled
        ' in list order.
        Label2.BackColor = ColorArray(ComboBox1.SelectedIndex)
        tsSave.Enabled = False
        tsRestore.Enabled = True : tsDelete.Enabled = True
    End Sub

    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsSave.MouseEnter, tsRestore.MouseEnter, tsDelete.MouseEnter, tsExit.MouseEnter, tsHelp.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsSave.MouseLeave, tsRestore.MouseLeave, tsDelete.MouseLeave, tsExit.MouseLeave, tsHelp.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsExit" : Me.Close()
            Case "tsSave" : goSaveSub()
            Case "tsRestore" : goRestoreSub()
            Case "tsDelete" : goDeleteSub()
            Case "tsHelp" : Dim frm As New TRZR_Help.NX.frmHelp : frm.cmdLinkAddress = "Tukaiyasuku.htm#0030" : frm.Show(Me)
        End Select
    End Sub

    Private Sub frmDesignSave_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub goSaveSub()
        If ComboBox1.Text.Trim = "" Then MsgBox("名前が未入力です", , "徒然Diary.NX") : Exit Sub
        ' Markup characters and the apostrophe become full-width forms; the apostrophe matters
        ' because the name is placed inside single quotes in each XPath query, so "A's" is stored
        ' as "A’s".
        ComboBox1.Text = Replace(ComboBox1.Text, "&", "＆") : ComboBox1.Text = Replace(ComboBox1.Text, "<", "＜") : ComboBox1.Text = Replace(ComboBox1.Text, ">", "＞")
        ComboBox1.Text = Replace(ComboBox1.Text, "'", "’")
        Dim xDsSvDt As XmlElement, wSw As Boolean = True
        xDsSvDt = xmlDsDoc.SelectSingleNode("//SaveData[@name='" & ComboBox1.Text & "']")
        If xDsSvDt Is Nothing Then
            If MsgBox(ComboBox1.Text & "という名前で現在の配色とデザインを保存します。いいですか?", vbQuestion + vbYesNo, "徒然Diary.NX") = vbNo Then wSw = False
        Else
            If MsgBox("同じ名前が存在します。上書きしてもいいですか?", vbQuestion + vbYesNo, "徒然Diary.NX") = vbNo Then wSw = False
            ' Overwriting removes the old set, and the new one is then appended at the end of the
            ' root.
            If wSw = True Then xmlDsRoot.RemoveChild(xDsSvDt)
        End If
        If wSw = True Then
            Try
                xmlDsNode1 = xmlDsDoc.CreateElement("SaveData")
                xmlDsAttr1 = xmlDsDoc.CreateAttribute("name") : xmlDsAttr1.Value = ComboBox1.Text : xmlDsNode1.Attributes.Append(xmlDsAttr1)
                xmlDsRoot.AppendChild(xmlDsNode1)
                ' Colours are stored as Win32 integers (pure red becomes 255), and FromWin32 turns
                ' them back when the list is built.
                xmlDsWriteSub("design", "MainBgColor", ColorTranslator.ToWin32(MainBgColor))
                xmlDsWriteSub("StartUp", "fontName1", fontName1) : xmlDsWriteSub("StartUp", "fontSize1", fontSize1)
                xmlDsWriteSub("design", "fontName4", fontName4) : xmlDsWriteSub("design", "fontSize4", CStr(fontSize4)) : xmlDsWriteSub("design", "fontStyle4", fontStyle4) : xmlDsWriteSub("design", "fontColor4", ColorTranslator.ToWin32(fontColor4))
                xmlDsWriteSub("design", "SheetBgColor", ColorTranslator.ToWin32(SheetBgColor)) : xmlDsWriteSub("design", "GridColor", ColorTranslator.ToWin32(GridColor))
                xmlDsWriteSub("StartUp", "spaceBeforePx", CStr(spaceBeforePx)) : xmlDsWriteSub("StartUp", "spaceAfterPx", CStr(spaceAfterPx)) : xmlDsWriteSub("StartUp", "lineSpacing", CStr(lineSpacing))
                xmlDsWriteSub("design", "rokuyoFlag", CStr(rokuyoFlag)) : xmlDsWriteSub("StartUp", "GridFlag", GridFlag)
                xmlDsWriteSub("StartUp", "ClipBoardClear", ClipBoardClear) : xmlDsWriteSub("StartUp", "TextOnlyFlag", TextOnlyFlag) : xmlDsWriteSub("StartUp", "TopicsFlag", TopicsFlag)
                xmlDsWriteSub("fileLink", "LinkPlace", CStr(fileLinkPlace))
                xmlDsWriteSub("design", "ListVisibleFlag", ListVisibleFlag.ToString) : xmlDsWriteSub("design", "MyPhraseVisibleFlag", MyPhraseVisibleFlag.ToString) : xmlDsWriteSub("design", "PFrameVisibleFlag", PFrameVisibleFlag.ToString)
                xmlDsWriteSub("design", "TzBoardVisibleFlag", TzBoardVisibleFlag.ToString) : xmlDsWriteSub("design", "KinenVisibleFlag", KinenVisibleFlag.ToString)
                xmlDsWriteSub("PhotoFrame", "pfDesign", CStr(pfDesign)) : xmlDsWriteSub("PhotoFrame", "pfColor2", ColorTranslator.ToWin32(pfColor2))
                xmlDsWriteSub("PhotoFrame", "pfSlideInterval", CStr(pfSlideInterval)) : xmlDsWriteSub("PhotoFrame", "pfFadeinFlag", pfFadeinFlag) : xmlDsWriteSub("PhotoFrame", "PfLeftMove", PfLeftMoveSw)
                xmlDsWriteSub("StartUp", "OnePointAdviceIcon", OnePointAdviceIcon)
                xmlDsDoc.Save(designSaveXml)
            Catch ex As XmlException
                MsgBox("XMLファイルの更新の際エラーが発生しました。" & vbCrLf & ex.ToString, vbCritical, "徒然Diary.NX")
            End Try
            ' Runs even after a failed save, clearing the entry and refilling the list from the
            ' document in memory.
            ComboBoxSetSub() : tsLabel1.Text = "保存が終了しました"
        End If
    End Sub

    Private Sub goRestoreSub()
        If MsgBox(ComboBox1.Text & "に復元してもいいですか?", vbQuestion + vbYesNo, "徒然Diary.NX") = vbNo Then Exit Sub
        Dim xDsRsDt As XmlElement, xDsRsDns As XmlElement
        Try
            xDsRsDt = xmlDsDoc.SelectSingleNode("//SaveData[@name='" & ComboBox1.Text & "']")
            ' Each child becomes a registry setting: the tag is the section, the name attribute is
            ' the key, and the text is the value. If no set matches, xDsRsDt is Nothing, the loop
            ' throws, and the catch reports damaged data.
            For Each xDsRsDns In xDsRsDt.ChildNodes
                SaveSetting("TorbeRa.NP", xDsRsDns.Name, xDsRsDns.GetAttribute("name"), xDsRsDns.InnerText)
            Next
            registrySub() : BaseColorCompAndRenderSub(MainBgColor) : Form1DesignSub() : PhotoFrameDesignSub() : ComboBoxSetSub()
            Form1.TextOnlyChangeSub() : Form1.FileLinkAreaChangeSub() : Form1.TopicsAndBodySetSub() : MainDispSub() : Form1.titleBGCreateSub() : Me.BackColor = BaseMiddleColor2
            ' End stops the whole process right after the restart prompt.
            tsLabel1.Text = "復元が終了しました" : MsgBox("再起動して下さい") : End
        Catch ex As Exception
            MsgBox("配色とデザインを保存したデータが壊れているようです。復元することができません。", vbCritical, "徒然Diary.NX")
        End Try
    End Sub

    Private Sub goDeleteSub()
        If MsgBox(ComboBox1.Text & "を削除してもいいですか?", vbQuestion + vbYesNo, "徒然Diary.NX") = vbNo Then Exit Sub
        Dim xDsDelDt As XmlElement
        xDsDelDt = xmlDsDoc.SelectSingleNode("//SaveData[@name='" & ComboBox1.Text & "']")
        If Not xDsDelDt Is Nothing Then xmlDsRoot.RemoveChild(xDsDelDt)
        ' The file is rewritten even when no matching set was found.
        xmlDsDoc.Save(designSaveXml) : ComboBoxSetSub() : tsLabel1.Text = "削除しました"
    End Sub

    Private Sub ComboBoxSetSub()
        cIdx = -1
        ComboBox1.DrawMode = DrawMode.OwnerDrawVariable
        ComboBox1.Items.Clear()
        ' One slot per SaveData element; with no saved sets this gives an empty array.
        ReDim ColorArray(xmlDsRoot.ChildNodes.Count - 1)
        For Each xDsCbxDt As XmlElement In xmlDsRoot.ChildNodes
            ComboBox1.Items.Add(xDsCbxDt.GetAttribute("name"))
        Next
        ' The list is Sorted, so each colour goes to the index its name got in the list.
        For Each xDsCbxDt As XmlElement In xmlDsRoot.ChildNodes
            cIdx = ComboBox1.Items.IndexOf(xDsCbxDt.GetAttribute("name"))
            For Each xDsClr As XmlElement In xDsCbxDt.GetElementsByTagName("design")
                ' Exit For leaves only the inner loop; a set with no MainBgColor entry keeps a
                ' default Color in its slot.
                If xDsClr.GetAttribute("name") = "MainBgColor" Then ColorArray(cIdx) = ColorTranslator.FromWin32(CInt(xDsClr.InnerText)) : Exit For
            Next
        Next
        ComboBox1.Text = "" : Label2.BackColor = Color.Transparent
        tsSave.Enabled = False : tsRestore.Enabled = False : tsDelete.Enabled = False : tsExit.Enabled = True
    End Sub

    Private Sub ComboBox1_MeasureItem(sender As Object, e As MeasureItemEventArgs) Handles ComboBox1.MeasureItem
        Using fnt As New Font("メイリオ", 9, FontStyle.Regular)
            ' Measured with the same font and size that DrawItem uses, so each item's height fits
            ' its drawn text.
            Dim stringSize As SizeF = e.Graphics.MeasureString(ComboBox1.Items(e.Index), fnt)
            e.ItemHeight = stringSize.Height : e.ItemWidth = stringSize.Width
        End Using
    End Sub

    Private Sub ComboBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox1.DrawItem
        Dim xds As XmlElement
        If e.Index >= 0 Then
            e.DrawBackground()
            ' The lookup only checks that the set has a MainBgColor entry; the swatch colour
            ' itself comes from ColorArray at the same index.
            xds = xmlDsDoc.SelectSingleNode("//SaveData[@name='" & ComboBox1.Items(e.Index) & "']")
            For Each xDs1 As XmlElement In xds.GetElementsByTagName("design")
                If xDs1.GetAttribute("name") = "MainBgColor" Then
                    With e.Graphics
                        Using bKiro As New SolidBrush(ColorArray(e.Index))
                        .FillRectangle(bKiro, New Rectangle(e.Bounds.X, e.Bounds.Y + 1, 30, e.Bounds.Height - 2))
                        End Using
                        ' The bitwise And tests the Selected flag, so the highlighted row gets
                        ' white text.
                        Dim brs As Brush = IIf(CBool(DrawItemState.Selected And e.State), Brushes.White, Brushes.Black)
                        Using fnt As New Font("メイリオ", 9, FontStyle.Regular)
                        .DrawString(ComboBox1.Items(e.Index), fnt, brs, 35, e.Bounds.Y)
                        End Using
                    End With
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub xmlDsWriteSub(ByVal pSection As String, ByVal pValue As String, ByVal pText As String)
        ' Builds an element such as <design name="GridColor">255</design> under the current
        ' SaveData element.
        xmlDsNode2 = xmlDsDoc.CreateElement(pSection)
        xmlDsAttr2 = xmlDsDoc.CreateAttribute("name") : xmlDsAttr2.Value = pValue : xmlDsNode2.Attributes.Append(xmlDsAttr2)
        xmlDsNode2.AppendChild(xmlDsDoc.CreateTextNode(pText))
        xmlDsNode1.AppendChild(xmlDsNode2)
    End Sub

    Private Sub ToolStrip1Button_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter, tsRestore.MouseEnter, tsDelete.MouseEnter, tsHelp.MouseEnter
        ' Both MouseEnter handlers run for the same buttons. This one turns off the strip's own
        ' tips and shows a balloon with the hovered item's ToolTipText.
        ToolStrip1.ShowItemToolTips = False : ToolTip1.AutoPopDelay = 5000 : ToolTip1.IsBalloon = True : ToolTip1.SetToolTip(ToolStrip1, sender.tooltiptext)
    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Moving over the strip clears the balloon text and brings back the strip's own item tips.
        ToolTip1.SetToolTip(ToolStrip1, "") : ToolStrip1.ShowItemToolTips = True
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' Every balloon is given a fixed 500 by 50 size.
        e.ToolTipSize = New Size(500, 50)
    End Sub

End Class
End Namespace
