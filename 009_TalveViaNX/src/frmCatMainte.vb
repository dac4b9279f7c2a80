Imports System.IO
Imports TALNOREL_ClassLibrary

''' <summary>
''' 分類のメンテナンス（MoneyCatXmlFile：科目＝親key の無い分類、入出金理由＝科目を親key に持つ分類）
''' </summary>
Public Class frmCatMainte

    ''' <summary>
    ''' Applies the shared dark-mode palette from MdMain to the whole form, then sets the form
    ''' background and fills the tree from the in-memory category document.
    ''' </summary>
    Private Sub frmCatMainte_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DM As New DarkMode
        DM.ControlDarkMode(MdMain.DarkMode, Me, MdMain.BaseMiddleColor, MdMain.BaseMiddleColor2, Nothing)
        Me.BackColor = MdMain.BaseLightColor
        TreeSetSub()
    End Sub

    ''' <summary>
    ''' 科目の下に入出金理由を並べる（Tag は分類の key）
    ''' </summary>
    Private Sub TreeSetSub()
        ' Built in two passes. The first adds every element with an empty parent key as a root
        ' node. The second hangs each remaining element under the root whose Tag equals its parent
        ' key. Because all roots exist before any child is placed, a reason may come before its
        ' subject in the XML and still be attached.
        TreeView1.Nodes.Clear()
        For Each nd As Xml.XmlElement In MdMain.xmlRoot.ChildNodes
            If nd.GetAttribute("親key") = "" Then
                TreeView1.Nodes.Add(New TreeNode(nd.InnerText) With {.Tag = nd.GetAttribute("key")})
            End If
        Next
        For Each nd As Xml.XmlElement In MdMain.xmlRoot.ChildNodes
            If nd.GetAttribute("親key") <> "" Then
                ' Only root nodes are searched. A reason whose parent key matches no subject, or
                ' matches another reason, gets no node and is not shown.
                Dim oya As TreeNode = TreeView1.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(t) t.Tag = nd.GetAttribute("親key"))
                If oya IsNot Nothing Then oya.Nodes.Add(New TreeNode(nd.InnerText) With {.Tag = nd.GetAttribute("key")})
            End If
        Next
        TreeView1.ExpandAll()
    End Sub

    Private Function NameCheckFunction() As Boolean
        ' Rejects a name that is blank after trimming or that contains a tab or a comma. For
        ' example, "食費,外食" is refused with the warning.
        If TextBox1.Text.Trim = "" OrElse TextBox1.Text.IndexOfAny({vbTab(0), ","c}) >= 0 Then
            MsgBox("名前を入力して下さい（タブとカンマは使えません）。", MsgBoxStyle.Exclamation, "徒然マネー")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The key is one more than the largest existing key, formatted to five digits. For example,
    ''' existing keys 00001 and 00007 give 00008, and an empty document gives 00001. Val reads only
    ''' leading digits, so a non-numeric key counts as 0.
    ''' </summary>
    Private Sub CatAddSub(ByVal oyaKey As String)
        ' 新しい key は既存の最大値＋１（5桁）
        Dim maxKey As Integer = 0
        For Each nd As Xml.XmlElement In MdMain.xmlRoot.ChildNodes
            maxKey = Math.Max(maxKey, CInt(Val(nd.GetAttribute("key"))))
        Next
        ' The new element is appended at the end of the root, saved to disk and the tree rebuilt.
        ' An empty oyaKey makes it a subject.
        Dim el As Xml.XmlElement = MdMain.xmlDoc.CreateElement("分類")
        el.SetAttribute("key", (maxKey + 1).ToString("00000"))
        el.SetAttribute("親key", oyaKey)
        el.InnerText = TextBox1.Text.Trim
        MdMain.xmlRoot.AppendChild(el)
        XmlSaveSub()
    End Sub

    Private Sub AddOyaBtn_Click(sender As Object, e As EventArgs) Handles AddOyaBtn.Click
        If Not NameCheckFunction() Then Exit Sub
        CatAddSub("")
    End Sub

    Private Sub AddKoBtn_Click(sender As Object, e As EventArgs) Handles AddKoBtn.Click
        ' A reason can only be added under a subject. A selected node with a Parent is itself a
        ' reason and is refused, which keeps the tree at two levels.
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Parent IsNot Nothing Then
            MsgBox("科目を選択して下さい。", MsgBoxStyle.Exclamation, "徒然マネー")
            Exit Sub
        End If
        If Not NameCheckFunction() Then Exit Sub
        ' The selected subject's Tag is its key and becomes the new reason's parent key.
        CatAddSub(TreeView1.SelectedNode.Tag)
    End Sub

    Private Sub RenameBtn_Click(sender As Object, e As EventArgs) Handles RenameBtn.Click
        ' OrElse means the name check (and its warning) only runs once a node is selected. The
        ' element is then found anywhere in the document by its key.
        If TreeView1.SelectedNode Is Nothing OrElse Not NameCheckFunction() Then Exit Sub
        Dim nd As Xml.XmlNode = MdMain.xmlDoc.SelectSingleNode("//分類[@key='" & TreeView1.SelectedNode.Tag & "']")
        nd.InnerText = TextBox1.Text.Trim
        XmlSaveSub()
    End Sub

    Private Sub DeleteBtn_Click(sender As Object, e As EventArgs) Handles DeleteBtn.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        Dim key As String = TreeView1.SelectedNode.Tag
        ' The words about its reasons are added to the confirmation only when the selected node
        ' has child nodes.
        If MsgBox("「" & TreeView1.SelectedNode.Text & "」" & IIf(TreeView1.SelectedNode.Nodes.Count > 0, "とその入出金理由", "") &
                  "を分類マスターから削除します。よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "徒然マネー") = MsgBoxResult.No Then Exit Sub
        ' Matches the element itself plus every element whose parent key is that key. Deleting a
        ' subject therefore also removes its reasons, while deleting a reason matches only itself.
        For Each nd As Xml.XmlNode In MdMain.xmlDoc.SelectNodes("//分類[@key='" & key & "' or @親key='" & key & "']")
            MdMain.xmlRoot.RemoveChild(nd)
        Next
        XmlSaveSub()
    End Sub

    Private Sub XmlSaveSub()
        Try
            ' Resets file attributes first because XmlDocument.Save cannot overwrite a read-only
            ' file. A failed save is reported, but the in-memory change is kept.
            If File.Exists(MdMain.MoneyCatXmlFile) Then File.SetAttributes(MdMain.MoneyCatXmlFile, FileAttributes.Normal)
            MdMain.xmlDoc.Save(MdMain.MoneyCatXmlFile)
        Catch ex As Exception
            MsgBox("分類用Xmlファイルの保存の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然マネー")
        End Try
        ' Runs whether or not the save succeeded, so the tree always shows the in-memory document.
        ' Clearing the box stops the old name from being reused by accident.
        TextBox1.Text = ""
        TreeSetSub()
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Copying the node text into the box lets Rename start from the current name.
        TextBox1.Text = e.Node.Text
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Close()
    End Sub
End Class
