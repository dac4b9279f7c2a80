' Manages rich-text templates, each stored as a .rtf file whose name is the text of a child node
' under the single tree root rn. Load renames legacy numbered files, restores window settings, and
' builds the tree from a saved order file plus any unlisted .rtf files. Shown opens the template
' named by firstTab. curTemplateName binds the editor to one file; every switch of template saves
' the editor first. Copy and insert both go through kigoHenkanSub, which copies the editor content
' into the hidden RichtextBox2 and replaces date and time placeholders with the current time.
' Closing saves the editor, the node order and the window settings.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports TRZR_ClassLibrary

Namespace TorbeRa.NX
Public Class frmStrTemplate
  ''' <summary>
  ''' False until Shown finishes; it keeps repaints from CheckBox1 and TextChanged from firing while
  ''' Load restores settings.
  ''' </summary>
  Private loadSw As Boolean = False
  Private fmHelp1 As frmHelp1
  ''' <summary>
  ''' Root node with an empty Name, so it can never match a template file. Each child has Name and
  ''' Text equal to its file name without the .rtf extension.
  ''' </summary>
  Private rn As New TreeNode
  ''' <summary>
  ''' Name of the template opened on Shown, persisted under the registry value firstTab; its node
  ''' uses images 2 and 3 instead of 0 and 1.
  ''' </summary>
  Private firstTab As String
  ''' <summary>
  ''' File stem the editor is bound to; an empty value means no template is open, and
  ''' strTemplateSaveSub then writes nothing.
  ''' </summary>
  Private curTemplateName As String
  ''' <summary>
  ''' Off-screen scratch box used for placeholder substitution and for writing empty .rtf files.
  ''' </summary>
  Private RichtextBox2 As New RichTextBox
  Private mousePoint As Point              'マウスのクリック位置
  ''' <summary>
  ''' True when the rename follows an add, so accepting the unchanged default name still creates the
  ''' file instead of ending the edit early.
  ''' </summary>
  Private AddChangeSw As Boolean           'テンプレートの追加の時は真
  Private PhotoImage As Image              '写真イメージ
  Private strOrderFile As String           '文字列テンプレート表示順を保存したファイル
  Private orgNode As TreeNode              'D&Dで選択されたノード
  ''' <summary>
  ''' Set only during TreeView1_ItemDrag; DragOver and DragDrop act only when their sender is this
  ''' object.
  ''' </summary>
  Private SourceControl As Object          'D&Dのソース（Me以外ならばD&D不可）
  ''' <summary>
  ''' Node last coloured red as a drop target during a drag; reset to black when the pointer moves
  ''' off it.
  ''' </summary>
  Private sNdOld As TreeNode = Nothing

  ''' <summary>
  ''' Lets the window appear without taking activation from the window that is currently active.
  ''' </summary>
  Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
    Get
      Return True
    End Get
  End Property

#Region "フォームロード時の処理"
  Private Sub frmStrTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Legacy files are renamed before TreeviewInitSub lists the folder, so they show up under
    ' their new names.
    TemplateConversionSub()
    Me.ControlBox = True
    Me.Text = "文字列テンプレート"
    registrySub("Get")

    RichTextBox1.ShowSelectionMargin = False        'RichTextBox1の余白
    RichTextBox1.EnableAutoDragDrop = True          'RichTextBox1でドラッグ＆ドロップ・入力補助
    RichTextBox1.ContextMenuStrip = ContextMenuStrip1            'コンテクストメニューは自分で設定
    RichTextBox1.Font = New Font(fontName1, fontSize1)          'RichTextBoxのフォント

    Me.BackColor = BaseLightColor                        '背景色
    TreeView1.BackColor = BaseLightColor
    SplitContainer1.BackColor = BaseLightColor
    StatusStrip1.BackColor = BaseMiddleColor

    ssLabel1.Text = ""

    ' The folder must exist before TreeviewInitSub calls Directory.GetFiles on it. Paths are built
    ' by plain concatenation, so strTemplateFolder is expected to end with a separator.
    If Directory.Exists(strTemplateFolder) = False Then
      System.IO.Directory.CreateDirectory(strTemplateFolder)
    End If

    ' Must be set before TreeviewInitSub, which reads this file to order the nodes.
    strOrderFile = strTemplateFolder & "strOrderFile.txt"

    Call TreeviewInitSub()

    Call toolTipTextSub()

  End Sub
#End Region

#Region "フォームShown時の処理"
  Private Sub frmStrTemplate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    RichTextBox1.Clear()

    'テンプレート名がある場合（テンプレートディレクトリにルートテンプレートが存在する場合はその名が返されている）
    If firstTab <> "" Then
      curTemplateName = firstTab
      ' Looks up the child node by its key (Name). If no template has that name, SelectedNode
      ' becomes Nothing and strTemplateReadSub clears and disables the editor.
      TreeView1.SelectedNode = rn.Nodes(firstTab)       'firstTab の表示名を取り出す
      Call strTemplateReadSub()                         'テンプレートファイルを読み込む
      copyBtn.Enabled = True
      insertBtn.Enabled = True

      Me.Select() : Call CaretMoveSub()

      '本文なし
    Else
      curTemplateName = ""
      TreeView1.SelectedNode = Nothing
      RichTextBox1.Enabled = False
      copyBtn.Enabled = False
      insertBtn.Enabled = False
    End If


    ' Set last, so repaint handlers triggered during setup are skipped.
    loadSw = True

  End Sub
#End Region

#Region "横罫線表示"
  Private Sub SplitContainer1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Paint
    Application.DoEvents()
    ' Horizontal ruled lines are drawn over the editor only while CheckBox1 is checked.
    If CheckBox1.CheckState = CheckState.Checked Then Call GridDrawEngineSub(RichTextBox1, RichTextBox1.Font.Name, RichTextBox1.Font.Size, 0, 5)
  End Sub
#End Region

#Region "ボタンパネル背景描画"
  Private Sub Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
    With New Gradation
      Call .ControlGradation(Panel2, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
    End With
  End Sub

  Private Sub Panel3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
    With New Gradation
      Call .ControlGradation(Panel3, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 2)
    End With
  End Sub
#End Region

#Region "横罫線の設定"
  Private Sub CheckBox1_CheckStateChanged(sender As Object, e As System.EventArgs) Handles CheckBox1.CheckStateChanged
    If loadSw = True Then
      ' Both controls are invalidated so the ruled lines are drawn or removed at once. The loadSw
      ' gate skips the change made by registrySub during Load.
      RichTextBox1.Invalidate() : SplitContainer1.Invalidate()
    End If
  End Sub
#End Region

#Region "ウィンドウを閉じる"
  Private Sub closeBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closeBtn.Click
    Me.Close()
  End Sub

  Private Sub frmStrTemplate_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    ' The editor is saved before the order file is written. rn is released only after
    ' strOrderSaveSub, because that method walks rn.Nodes.
    Call strTemplateSaveSub()
    Call strOrderSaveSub()
    rn = Nothing
    registrySub("Save")

    Form1.mnStrTemplate.Enabled = True : Form1.sbStrTemplate.Checked = False
  End Sub
#End Region

#Region "文字列テンプレート表示順の保存"

  Private Sub strOrderSaveSub()

    ' Overwrites the file with one line per child node text, in tree order, using Shift_JIS;
    ' TreeviewInitSub reads it back with the same encoding.
    Dim objWriter As New System.IO.StreamWriter(strOrderFile, False, System.Text.Encoding.GetEncoding("shift_jis"))

    For Each nd As TreeNode In rn.Nodes
      objWriter.WriteLine(nd.Text)
    Next

    objWriter.Close()

  End Sub

#End Region

#Region "フォーム移動"
  Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, TreeView1.MouseDown, Panel2.MouseDown, Panel3.MouseDown
    ' The press point is kept in the sender's client coordinates. Only differences between it and
    ' later MouseMove points are used, so the form, the tree and both panels can all start a drag.
    If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
      '左ボタンが押されている場合
      mousePoint = New Point(e.X, e.Y)              'マウス位置を記録
      Me.Cursor = Cursors.Hand
    End If
  End Sub

  Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, TreeView1.MouseMove, Panel2.MouseMove, Panel3.MouseMove
    If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
      '左ボタンが押されている場合は移動
      Me.SetDesktopLocation(Me.Left + e.X - mousePoint.X, Me.Top + e.Y - mousePoint.Y)
    End If
  End Sub

  Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, TreeView1.MouseUp, Panel2.MouseUp, Panel3.MouseUp
    Me.Cursor = Cursors.Default
  End Sub
#End Region

#Region "TreeView1内でのノードクリック"
  '※TreeViewインスタンス内ではソートしない。削除すれば自動的にソートされる。
  Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

    ' Saves before curTemplateName changes, so pending edits go to the old template's file.
    strTemplateSaveSub()
    If e.Node Is rn Then
      TreeView1.SelectedNode = Nothing : curTemplateName = "" : RichTextBox1.Enabled = False : RichTextBox1.Clear()
      copyBtn.Enabled = False : insertBtn.Enabled = False
    Else
      TreeView1.SelectedNode = e.Node : curTemplateName = e.Node.Text : Call strTemplateReadSub()
      copyBtn.Enabled = True : insertBtn.Enabled = True
    End If

    ' A left click only moves the caret to the end of the template; a right click opens the node
    ' menu.
    If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
      '左ボタンクリックの場合

      Call CaretMoveSub()

    ElseIf (e.Button And MouseButtons.Right) = MouseButtons.Right Then
      '右ボタンクリックの場合

      csTbAdd.Enabled = True
      ' Renaming, deleting and marking as first need a template node, so these items are disabled
      ' on the root.
      csTbHenko.Enabled = IIf(e.Node Is rn, False, True)
      csTbDelete.Enabled = IIf(e.Node Is rn, False, True)
      csTbOpen.Enabled = IIf(e.Node Is rn, False, True)

      ContextMenuStrip2.Show(TreeView1, New Point(e.X, e.Y))

    End If

  End Sub

#End Region

#Region "テンプレートの追加"

  Private Sub csTbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTbAdd.Click

    ' The node is added with a generated name but no file yet. The file is created in
    ' TreeView1_AfterLabelEdit once the label edit ends.
    Dim sname As String = SheetNameCreateFunction(rn)                '文字列テンプレート名
    Dim str1 As String = strTemplateFolder & sname & ".rtf"          '文字列テンプレートのフルパス

    curTemplateName = sname : insertBtn.Enabled = True : copyBtn.Enabled = True
    ' Clearing the editor and then initialising it resets Modified, so nothing is written until
    ' the user edits.
    RichTextBox1.Clear() : Call RichtextBoxInitSub()

    Dim nd As New TreeNode
    nd.ImageIndex = 0 : nd.SelectedImageIndex = 1
    nd.Text = sname : nd.Name = sname

    rn.Nodes.Add(nd)
    rn.Expand()

    ' Marks this edit as an add, so TreeView1_AfterLabelEdit creates the file even if the name is
    ' left unchanged.
    AddChangeSw = True
    TreeView1.LabelEdit = True : nd.BeginEdit()

  End Sub

  ''' <summary>
  ''' Returns the fixed 10-character prefix followed by the smallest j ≥ 1 that no child uses as a
  ''' numeric suffix. Example: children with suffixes 1 and 3 make j=1 taken and j=2 free, giving
  ''' suffix 2. A suffix such as "01" counts as 1.
  ''' </summary>
  Private Function SheetNameCreateFunction(ByVal sn As TreeNode) As String
    Dim j As Integer = 0
    Do
      ' The function name serves as the result variable and is reset to "" on each pass; the loop
      ' ends once a free number sets it.
      j += 1 : Dim h As Boolean = False : SheetNameCreateFunction = ""

      For Each nd As TreeNode In sn.Nodes
        Dim k As String = nd.Text

        If k.Length > 10 Then
          If k.Substring(0, 10) = "新しいテンプレート_" Then
            If IsNumeric(k.Substring(10)) AndAlso j = CInt(k.Substring(10)) Then h = True : Exit For
          End If
        End If

      Next

      If h = False Then SheetNameCreateFunction = "新しいテンプレート_" & j
    Loop Until SheetNameCreateFunction <> ""
  End Function

#End Region

#Region "テンプレートの変更"
  Private Sub csTbHenko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTbHenko.Click

    Dim nd As TreeNode = TreeView1.SelectedNode
    If nd.IsEditing = False Then
      ' A rename, so an unchanged name just ends the edit in TreeView1_AfterLabelEdit.
      AddChangeSw = False
      Me.TreeView1.LabelEdit = True : nd.BeginEdit()
    End If

  End Sub


  Private Sub TreeView1_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
    ' The selection stays cleared during the edit; TreeView1_AfterLabelEdit selects the node again
    ' by its new name.
    TreeView1.SelectedNode = Nothing
  End Sub

  Private Sub TreeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit

    Dim oldName As String = e.Node.Text
    ' e.Label is Nothing when the edit ended without a change, so the old name is used. Leading
    ' and trailing blanks are trimmed.
    Dim newName As String = Trim(IIf(e.Label Is Nothing, oldName, e.Label))

    If newName.Length = 0 Then
      ' An empty name or one with characters not allowed in file names cancels the change and
      ' reopens the editor on the node.
      e.CancelEdit = True : e.Node.BeginEdit() : Exit Sub
    End If

    Dim invalidChars As Char() = System.IO.Path.GetInvalidFileNameChars

    If newName.IndexOfAny(invalidChars) <> -1 Then
      e.CancelEdit = True : e.Node.BeginEdit() : Exit Sub
    End If

    Dim rtfFullPath As String = strTemplateFolder & oldName & ".rtf"
    Dim newPath As String = strTemplateFolder & newName & ".rtf"

    ' The names are compared ignoring case, so a case-only rename ends here with the node keeping
    ' its old text and the file untouched. Otherwise the exists check below would find the file
    ' itself.
    If AddChangeSw = False AndAlso oldName.ToLower = newName.ToLower Then
      e.Node.EndEdit(False) : e.CancelEdit = True
      TreeView1.LabelEdit = False : TreeView1.SelectedNode = e.Node
      Exit Sub
    End If

    ' The name of an existing template reopens editing, so no file is overwritten.
    If System.IO.File.Exists(newPath) Then
      e.CancelEdit = True : e.Node.BeginEdit() : Exit Sub
    End If

    ' The label is cancelled and the trimmed name is written into Text and Name by hand, so the
    ' node shows the name the file actually gets.
    e.Node.EndEdit(False) : e.CancelEdit = True : e.Node.Text = newName
    TreeView1.LabelEdit = False : e.Node.Name = newName
    curTemplateName = newName : TreeView1.SelectedNode = rn.Nodes(curTemplateName)


    ' Renames the existing file after clearing attributes such as read-only. A node that has no
    ' file yet, as after an add, gets an empty RTF written from the cleared scratch box.
    If File.Exists(rtfFullPath) Then
      File.SetAttributes(rtfFullPath, FileAttributes.Normal)
      File.Move(rtfFullPath, newPath)
    Else
      RichtextBox2.Clear()
      RichtextBox2.SaveFile(newPath, RichTextBoxStreamType.RichText)
    End If

    ' Keeps the first-open marker on the renamed node for this session.
    If oldName = firstTab Then firstTab = newName

    Call CaretMoveSub()

  End Sub

#End Region

#Region "テンプレートの削除"
  Private Sub csTbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTbDelete.Click
    If MsgBox(TreeView1.SelectedNode.Name & "を削除してもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.Yes Then
      ' Node Name is the file stem; the file is deleted before the node, and the editor is then
      ' unbound without saving.
      Dim strFullPath As String = strTemplateFolder & TreeView1.SelectedNode.Name & ".rtf"

      If System.IO.File.Exists(strFullPath) Then
        File.SetAttributes(strFullPath, FileAttributes.Normal)
        File.Delete(strFullPath)
      End If

      TreeView1.SelectedNode.Remove() : TreeView1.SelectedNode = Nothing : curTemplateName = ""
      RichTextBox1.Enabled = False : RichTextBox1.Clear() : copyBtn.Enabled = False : insertBtn.Enabled = False
    End If
  End Sub
#End Region

#Region "このテンプレートを最初に開く"
  Private Sub csTbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTbOpen.Click

    ' Resets the icons of the previous first node if it is still in the tree, then marks the
    ' selected one. The choice is written to the registry at once rather than on close.
    If rn.Nodes(firstTab) IsNot Nothing Then rn.Nodes(firstTab).ImageIndex = 0 : rn.Nodes(firstTab).SelectedImageIndex = 1
    firstTab = TreeView1.SelectedNode.Name : rn.Nodes(firstTab).ImageIndex = 2 : rn.Nodes(firstTab).SelectedImageIndex = 3
    SaveSetting("TorbeRa.NP", "StrTemplate", "firstTab", firstTab)
  End Sub
#End Region

#Region "ドラッグ&ドロップによる順序変更機能"
  Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
    ' The root cannot be dragged.
    If e.Item IsNot rn Then
      SourceControl = sender : orgNode = e.Item : e.Item.BackColor = Color.LightPink

      TreeView1.SelectedNode = Nothing
      ' DoDragDrop returns only when the drag ends, dropped or cancelled, so the next line always
      ' restores the colour and clears SourceControl.
      TreeView1.DoDragDrop(e.Item, DragDropEffects.Move)

      orgNode.BackColor = TreeView1.BackColor : SourceControl = Nothing
    End If
  End Sub

  Private Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver
    If SourceControl Is sender Then
      If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) = True Then
        Dim cp As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        Dim tn As TreeNode = CType(sender, TreeView).GetNodeAt(cp.X, cp.Y)

        If Not (sNdOld Is Nothing) Then
          ' Removes the red mark from the previous target once the pointer leaves it.
          If Not (tn Is sNdOld) Then sNdOld.ForeColor = Color.Black : sNdOld = Nothing
        End If

        ' Empty space, the root (empty Name) and the node just above the dragged one are refused.
        ' Dropping inserts after the target, so a drop on the node above would leave the order
        ' unchanged: dragging index 3 onto 2 inserts at 3, and the original then drops out.
        If tn Is Nothing OrElse tn.Name = "" OrElse tn.Index = orgNode.Index - 1 Then
          e.Effect = DragDropEffects.None
        Else
          tn.ForeColor = Color.Red : sNdOld = tn : e.Effect = DragDropEffects.Move
        End If
      Else
        e.Effect = DragDropEffects.None
      End If
    End If

  End Sub

  Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
    If SourceControl Is sender Then
      Dim p As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
      Dim tn As TreeNode = CType(sender, TreeView).GetNodeAt(p)
      tn.ForeColor = Color.Black
      ' A new node is built instead of moving the original, because the original must stay in the
      ' tree until the copy is placed.
      Dim nNode As New TreeNode(orgNode.Text, orgNode.ImageIndex, orgNode.SelectedImageIndex)
      nNode.Name = orgNode.Text
      ' Inserts after the target in the root's children; DragOver refuses the root, so tn.Parent
      ' exists. Example: A,B,C with A dropped on C gives A,B,C,A', then removing A leaves B,C,A.
      tn.Parent.Nodes.Insert(tn.Index + 1, nNode)
      ' Saves the editor before it is rebound to the moved template.
      Call strTemplateSaveSub()
      TreeView1.SelectedNode = nNode : curTemplateName = nNode.Text : Call strTemplateReadSub()
      orgNode.Remove()
    End If

  End Sub
#End Region

#Region "クリップボードにコピー"
  Private Sub copyBtn_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles copyBtn.MouseClick
    copyBtn.Focus()
  End Sub

  Private Sub copyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyBtn.Click
    ' Only the substituted copy in RichtextBox2 reaches the clipboard, so the placeholders stay in
    ' the template itself.
    Call kigoHenkanSub()
    RichtextBox2.SelectAll()
    RichtextBox2.Copy()

    ssLabel1.Text = "クリップボードにコピーしました"
  End Sub
#End Region

#Region "文字列を挿入"

  Private Sub insertBtn_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles insertBtn.MouseEnter
    insertBtn.Focus()
  End Sub

  Private Sub insertBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles insertBtn.Click

    ssLabel1.Text = ""

    If Form1.ActiveCtl IsNot Nothing Then

      Call kigoHenkanSub()

      ' An empty result after substitution inserts nothing.
      If RichtextBox2.Text <> "" Then

        Call RTBLineSpaceSetSub(RichtextBox2)

        ' The target is chosen by the name of Form1's active control, ignoring case; any other
        ' name inserts nothing and leaves the status text empty.
        Select Case Form1.ActiveCtl.Name.ToLower
          Case "topics1"

            ' Setting SelectionLength to 0 keeps the target's selected text and inserts at its
            ' start.
            Form1.Topics1.SelectionLength = 0
            ' The topics field gets plain text with line feeds and tabs removed, so a multi-line
            ' template becomes one line; the other targets get full RTF.
            Form1.Topics1.SelectedText = Replace(Replace(RichtextBox2.Text, vbLf, ""), vbTab, "")
            Form1.Topics1.Focus()                             'トピックスにフォーカス設定
            ssLabel1.Text = "トピックスに挿入しました"

          Case "body1"

            '本文RTB1
            Form1.Body1.SelectionLength = 0
            Form1.Body1.SelectedRtf = RichtextBox2.Rtf
            Form1.Body1.Focus()                             '本文にフォーカス設定
            ssLabel1.Text = "本文に挿入しました"

          Case "tzboardrtb"
            Form1.TZBoardRTB.SelectionLength = 0
            Form1.TZBoardRTB.SelectedRtf = RichtextBox2.Rtf
            Form1.TZBoardRTB.Focus()                             '徒然ボードにフォーカス設定

            ' Marks the board as changed.
            TRZRBoardUpdateSw = True

            ssLabel1.Text = "徒然ボードに挿入しました"

        End Select
      End If

    Else
      MsgBox("トピックス、本文、あるいは徒然ボードのいずれかにカーソルを置いて下さい", vbInformation, "徒然Diary.NX")
    End If

  End Sub

#End Region

#Region "キー置換（#YY/M/D#、#Y/M/D#、#H:N#、#AMPM#）"

  Private Sub kigoHenkanSub()
    ' With no selection the whole template is used; otherwise only the selected part.
    If RichTextBox1.SelectionLength = 0 Then
      RichtextBox2.Rtf = RichTextBox1.Rtf
    Else
      RichtextBox2.Rtf = RichTextBox1.SelectedRtf
    End If

    HenkanEngineSub("#YY/M/D#", "yyyy/M/d")
    HenkanEngineSub("#Y/M/D#", "yy/M/d")
    HenkanEngineSub("#H:N#", "HH:mm")
    ' Each placeholder becomes the current time in the given format. Example: at 9:05, #H:N#
    ' becomes 09:05. #AMPM# gives the culture's AM/PM designator followed directly by 24-hour
    ' time.
    HenkanEngineSub("#AMPM#", "ttHH:mm")

    With RichtextBox2
      .SelectAll()
      ' The editor's indents at its current selection are applied to the whole copy.
      .SelectionIndent = RichTextBox1.SelectionIndent
      .SelectionRightIndent = RichTextBox1.SelectionRightIndent
      .SelectionLength = 0
    End With

  End Sub

  Private Sub HenkanEngineSub(ByVal str1 As String, ByVal str2 As String)
    Dim i As Integer

    Do
      i += 1
      ' InStr is 1-based and ignores case, so "#h:n#" also matches. Select is 0-based, hence i - 1
      ' below.
      i = InStr(i, RichtextBox2.Text, str1, CompareMethod.Text)

      If i > 0 Then
        RichtextBox2.Select(i - 1, str1.Length)
        ' The next search starts one character past this match. The inserted time has no '#', so
        ' it is not matched again. Example: "a#H:N#b" matches at 2, becomes "a09:05b", and the
        ' search from 3 finds nothing and ends the loop.
        RichtextBox2.SelectedText = Now.ToString(str2)
      End If

    Loop Until i = 0
  End Sub

#End Region

#Region "コンテキストメニュー表示"
  Private Sub RichTextBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseUp

    If (e.Button And MouseButtons.Right) = MouseButtons.Right Then
      ' With no selection, the caret moves to the clicked spot first, so paste and image insertion
      ' from the menu land there.
      If CType(sender, RichTextBox).SelectionLength = 0 Then             '選択されていない場合
        CType(sender, RichTextBox).Focus()

        Dim iLast As Integer = CType(sender, RichTextBox).TextLength
        Dim pLast As Point = CType(sender, RichTextBox).GetPositionFromCharIndex(iLast)

        ' Clicks well below the last character's position (40 pixels scaled by perDpiY), or below
        ' it and to its right, put the caret at the end. Example: last character at y=100 with
        ' perDpiY 1, click at y=150, which is past 140, so the caret goes to the end.
        If e.Y > pLast.Y + 40 * perDpiY Then
          '左端だけど、最後の行よりも大幅に下にマウスポインターがある時
          CType(sender, RichTextBox).SelectionStart = CType(sender, RichTextBox).TextLength

        ElseIf e.Y > pLast.Y AndAlso e.X >= pLast.X Then
          '最後の行で最後の文字の右側にマウスポインターがある時
          CType(sender, RichTextBox).SelectionStart = CType(sender, RichTextBox).TextLength

        Else
          'それ以外の時
          CType(sender, RichTextBox).SelectionStart = CType(sender, RichTextBox).GetCharIndexFromPosition(e.Location)
        End If
      End If

      ContextMenuStrip1.Show(CType(sender, Control), New Point(e.X, e.Y))

    End If

  End Sub

  Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
    csCopy.Enabled = True
    csCut.Enabled = IIf(RichTextBox1.SelectionLength = 0, False, True)

    Dim oD As IDataObject = Clipboard.GetDataObject()
    ' Paste is offered when the clipboard holds plain text or RTF.
    csPaste.Enabled = IIf(oD.GetDataPresent(DataFormats.Text) Or oD.GetDataPresent(DataFormats.Rtf), True, False)

    csPhotoPaste.Enabled = False

    ' An image on the clipboard, or a single copied file with an image extension, enables photo
    ' paste.
    If Clipboard.ContainsImage Then               '画像がある？
      '----------------------------------------------------画像の貼り付け
      PhotoImage = Clipboard.GetImage()
      csPhotoPaste.Enabled = True
      '-------------------------------------------------------------------------
    ElseIf Clipboard.ContainsFileDropList Then

      Dim dropList As Specialized.StringCollection = Clipboard.GetFileDropList()

      If dropList.Count = 1 Then
        Dim extLower As String = LCase(Path.GetExtension(dropList(0)))
        Dim myExt = New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png"}

        If Array.IndexOf(myExt, extLower) <> -1 Then
          Try
            ' The file is decoded through a stream and copied into a new Bitmap, so the file is
            ' not held open after both Using blocks close.
            Using fs As System.IO.FileStream = System.IO.File.OpenRead(dropList(0))
              Using img As Image = Image.FromStream(fs, False, False)
                PhotoImage = New Bitmap(img)
              End Using
            End Using
            csPhotoPaste.Enabled = True
          Catch ex As Exception
            ' On a load error, photo paste stays disabled and a fallback resource image is kept.
            PhotoImage = My.Resources.loadFail
          End Try
        End If
      End If
    End If

    csFont.Enabled = IIf(RichTextBox1.SelectionLength = 0, False, True)
    csOneTouchFont1.Enabled = csFont.Enabled
    csOneTouchFont2.Enabled = csFont.Enabled
    csOneTouchFont3.Enabled = csFont.Enabled
    csOneTouchFontUndo.Enabled = csFont.Enabled

    csParaSet.Visible = True
    csLineSpaceSet.Visible = True
    csBullet.Visible = True
    ' Bullet reset is shown only when the current paragraph reports a numbering other than 0.
    csBulletReset.Visible = IIf(getBulletNumbering(RichTextBox1) = 0, False, True)

    csSelect.Enabled = True
    csUndo.Enabled = RichTextBox1.CanUndo
    csRedo.Enabled = RichTextBox1.CanRedo
    csDelete.Enabled = IIf(RichTextBox1.SelectionLength = 0, False, True)

  End Sub
#End Region

#Region "テキスト範囲の取消し、やり直し、クリップボードへのコピー、切り取り等12個"
  Public Sub csCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csCopy.Click
    ' With no selection, the whole text is copied; the caret then ends up at the start, because
    ' SelectAll selects from position 0.
    If RichTextBox1.SelectionLength = 0 Then
      RichTextBox1.SelectAll()
      RichTextBox1.Copy()
      RichTextBox1.SelectionLength = 0
    Else
      RichTextBox1.Copy()
    End If
  End Sub

  Public Sub csCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csCut.Click
    RichTextBox1.Cut()
    RichTextBox1.SelectionLength = 0
  End Sub

  Public Sub csPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csPaste.Click
    RichTextBox1.Paste()
    RichTextBox1.SelectionLength = 0
  End Sub

  Public Sub csFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csFont.Click
    Using fd As New FontDialog
      fd.FontMustExist = True          '存在しないフォントをユーザーが選択したときにエラー通知を行うか
      fd.ShowColor = True              '色の選択可否
      fd.MinSize = 8                   '表示できるフォントの最小サイズ
      fd.MaxSize = 18                  '表示できるフォントの最大サイズ
      fd.AllowVerticalFonts = False    '縦書きフォントの表示可否
      fd.ShowEffects = True            '下線・取り消し線・文字色の表示可否
      fd.FixedPitchOnly = False        '等幅フォントのみ選択できるようにする
      fd.AllowVectorFonts = True      'ベクタ フォントの表示可否
      fd.Color = RichTextBox1.SelectionColor

      If RichTextBox1.SelectionFont IsNot Nothing Then
        fd.Font = RichTextBox1.SelectionFont
      End If

      'フォント設定を行った時、表示する
      If fd.ShowDialog() = DialogResult.OK Then

        'TextFontを設定
        RichTextBox1.SelectionFont = fd.Font
        RichTextBox1.SelectionColor = fd.Color
        RichTextBox1.Focus()
      End If
    End Using
  End Sub

  Private Sub csOneTouchFont1_Click(sender As System.Object, e As System.EventArgs) Handles csOneTouchFont1.Click
    OneTouchFontSub(0)
  End Sub

  Private Sub csOneTouchFont2_Click(sender As System.Object, e As System.EventArgs) Handles csOneTouchFont2.Click
    OneTouchFontSub(1)
  End Sub

  Private Sub csOneTouchFont3_Click(sender As System.Object, e As System.EventArgs) Handles csOneTouchFont3.Click
    OneTouchFontSub(2)
  End Sub

  Private Sub csOneTouchFontUndo_Click(sender As System.Object, e As System.EventArgs) Handles csOneTouchFontUndo.Click
    RichTextBox1.SelectionFont = New Drawing.Font(fontName1, fontSize1, FontStyle.Regular)
    RichTextBox1.SelectionColor = SystemColors.WindowText
  End Sub


  Private Sub cmPhotoPaste_Click(sender As System.Object, e As System.EventArgs) Handles csPhotoPaste.Click

    Dim fm As New VelbeVan.NX.frmPhotoRtbPaste(PhotoImage)
    If fm.PhotoImageLink IsNot Nothing Then
      ' The cloned image passed to InsertImageIntoRtb is a separate copy from the one held by the
      ' dialog. SizeFlagLink 0, 1 and 2 pick 60, 120 and 180; any other value inserts nothing.
      Dim cpImage As Image = CType(fm.PhotoImageLink.Clone, Image)

      Select Case fm.SizeFlagLink
        Case 0
          Call InsertImageIntoRtb(RichTextBox1, cpImage, 60)
        Case 1
          Call InsertImageIntoRtb(RichTextBox1, cpImage, 120)
        Case 2
          Call InsertImageIntoRtb(RichTextBox1, cpImage, 180)
      End Select

    End If

  End Sub

#End Region

#Region "段落間隔-解除、小、中、大"
  Private Sub csParaSet_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles csParaSet.DropDownOpening
    Dim smes As New SendMessageAPI
    ' Per the Win32 PARAFORMAT convention, cbSize must hold the structure size and dwMask selects
    ' which field the control fills in.
    smes.ParaFormat.cbSize = Len(smes.ParaFormat)
    smes.ParaFormat.dwMask = &H80                                         'PFM_SPACEAFTER
    smes.SendMessageAPI(RichTextBox1.Handle.ToInt32, 1085, 0)             'EM_GETPARAFORMAT

    ' With no space after the paragraph, the reset item and its separator are hidden. Otherwise
    ' the label shows the value divided by 10, for example 200 shown as 20.
    If smes.ParaFormat.dySpaceAfter = 0 Then
      CSParaSet1.Visible = False : csParaSetSepa1.Visible = False
    Else
      CSParaSet1.Visible = True : csParaSetSepa1.Visible = True
      CSParaSet1.Text = "解除（現在の設定値：" & smes.ParaFormat.dySpaceAfter / 10 & "）"
    End If
  End Sub


  Private Sub cmParaset1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CSParaSet1.Click, csParaSet2.Click, csParaSet3.Click, csParaSet4.Click
    Dim sp As Integer = 0
    ' The sender's name is read late-bound. The four items map to 0, 100, 200 and 300; any other
    ' name gives 0.
    Select Case sender.name
      Case "csParaSet1"
        sp = 0
      Case "csParaSet2"
        sp = 100
      Case "csParaSet3"
        sp = 200
      Case "csParaSet4"
        sp = 300
    End Select
    Call RTBSpaceAfterSetSub(RichTextBox1, sp)
  End Sub

#End Region

#Region "行の間隔-解除、小、中、大"
  Private Sub csLineSpaceSet_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles csLineSpaceSet.DropDownOpening
    Dim smes As New SendMessageAPI
    smes.ParaFormat.cbSize = Len(smes.ParaFormat)
    ' PFM_LINESPACING
    smes.ParaFormat.dwMask = &H100
    smes.SendMessageAPI(RichTextBox1.Handle.ToInt32, 1085, 0)             'EM_GETPARAFORMAT

    ' Spacing of 20 or less counts as none; otherwise the label shows the excess, for example 25
    ' shown as 5.
    If smes.ParaFormat.dyLineSpacing <= 20 Then
      csLineSpaceSet1.Visible = False : csLineSpaceSepa1.Visible = False
    Else
      csLineSpaceSet1.Visible = True : csLineSpaceSepa1.Visible = True
      csLineSpaceSet1.Text = "解除（現在の設定値：" & smes.ParaFormat.dyLineSpacing - 20 & "）"
    End If
  End Sub


  Private Sub cmLineSpaceSet1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csLineSpaceSet1.Click, csLineSpaceSet2.Click, csLineSpaceSet3.Click, csLineSpaceSet4.Click
    Dim sp As Integer = 0
    Select Case sender.name
      Case "csLineSpaceSet1"
        sp = 0
      Case "csLineSpaceSet2"
        sp = 3
      Case "csLineSpaceSet3"
        sp = 5
      Case "csLineSpaceSet4"
        sp = 7
    End Select
    Call RTBLineSpaceSetSub(RichTextBox1, sp)
  End Sub
#End Region

#Region "箇条書き設定・解除"
  Private Sub csBullet_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csBullet.DropDownItemClicked
    Dim numbering As Integer = 0
    ' Item names are compared in lower case and map to numbering styles 1 to 7; any other item
    ' gives 0.
    Select Case e.ClickedItem.Name.ToLower

      Case "csbullet1000"
        numbering = 1
      Case "csbullet2000"
        numbering = 2
      Case "csbullet2100"
        numbering = 3
      Case "csbullet2200"
        numbering = 4
      Case "csbullet3000"
        numbering = 5
      Case "csbullet3100"
        numbering = 6
      Case "csbullet3200"
        numbering = 7
    End Select

    setBulletNumberingSub(RichTextBox1, numbering, 1)

  End Sub

#End Region

#Region "コンテキストメニューSub"
  Public Sub csSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csSelect.Click
    RichTextBox1.SelectAll()
  End Sub

  Public Sub csUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csUndo.Click
    RichTextBox1.Undo() : RichTextBox1.SelectionLength = 0
  End Sub

  Public Sub csRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csRedo.Click
    RichTextBox1.Redo() : RichTextBox1.SelectionLength = 0
  End Sub

  Public Sub csDeletet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csDelete.Click
    RichTextBox1.SelectedRtf = ""
    RichTextBox1.SelectionLength = 0
  End Sub

#End Region

#Region "横罫線を描画する"
  Private Sub RichTextBox1_TextChanged_Grid(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
    ' Refresh repaints at once, so the ruled lines follow typed text; it is skipped until Shown
    ' has finished.
    If loadSw = True Then SplitContainer1.Refresh()
  End Sub

  Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
    SplitContainer1.Invalidate()
  End Sub

  Private Sub RichTextBox1_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.VScroll
    ' Only scrolling while the left button is held, as when dragging the scroll bar, triggers a
    ' repaint; the wheel is handled separately below.
    If (sender.MouseButtons And MouseButtons.Left) = MouseButtons.Left Then
      SplitContainer1.Invalidate()
    End If
  End Sub

  Private Sub RichTextBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseWheel
    SplitContainer1.Invalidate()
  End Sub
#End Region

#Region "レジストリ読込・保存"
  Sub registrySub(ByRef GetSave As String)

    Select Case GetSave
      Case "Get"
        ' Values come back from the registry as strings and are converted on assignment. With no
        ' saved value, the window is centred on the primary screen.
        Me.Top = GetSetting("TorbeRa.NP", "StrTemplate", "Top", (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
        Me.Left = GetSetting("TorbeRa.NP", "StrTemplate", "Left", (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)
        Me.Height = GetSetting("TorbeRa.NP", "StrTemplate", "Height", Me.Height)
        Me.Width = GetSetting("TorbeRa.NP", "StrTemplate", "Width", Me.Width)
        SplitContainer1.SplitterDistance = GetSetting("TorbeRa.NP", "StrTemplate", "SplDistance", SplitContainer1.SplitterDistance)
        CheckBox1.Checked = GetSetting("TorbeRa.NP", "StrTemplate", "Grid", "True")
      Case "Save"
        Call SaveSetting("TorbeRa.NP", "StrTemplate", "Top", Me.Top)
        Call SaveSetting("TorbeRa.NP", "StrTemplate", "Left", Me.Left)

        Call SaveSetting("TorbeRa.NP", "StrTemplate", "Height", Me.Height)
        Call SaveSetting("TorbeRa.NP", "StrTemplate", "Width", Me.Width)

        Call SaveSetting("TorbeRa.NP", "StrTemplate", "SplDistance", SplitContainer1.SplitterDistance)
        Call SaveSetting("TorbeRa.NP", "StrTemplate", "Grid", CheckBox1.Checked)
    End Select

    Try
      ' Runs on every call; any error from deleting this value, such as when it is already gone,
      ' is ignored.
      DeleteSetting("TorbeRa.NP", "StrTemplate", "RTB1Width")
    Catch ex As Exception
    End Try

  End Sub
#End Region

#Region "ツリービューコントロールの初期化"
  Private Sub TreeviewInitSub()

    firstTab = GetSetting("TorbeRa.NP", "StrTemplate", "firstTab", "")

    Dim sTemplateOrder() As String = Nothing 'テンプレート表示順を保持する文字列を格納する文字列配列
    Dim i As Integer = -1

    ' Names in the order file are kept only if their .rtf file still exists; lines for missing
    ' files are dropped.
    If System.IO.File.Exists(strOrderFile) = True Then

      Dim objReader As New System.IO.StreamReader(strOrderFile, System.Text.Encoding.GetEncoding("shift_jis"))
      Dim tmp As String

      While objReader.Peek() > -1

        tmp = objReader.ReadLine()

        If System.IO.File.Exists(strTemplateFolder & tmp & ".rtf") = True Then
          i += 1
          ReDim Preserve sTemplateOrder(i)
          sTemplateOrder(i) = tmp
        End If

      End While

      objReader.Close()

    End If

    ' Templates not named in the order file are appended in the order GetFiles returns them.
    ' Example: order file B, X, A with files A, B and C gives B, A, C.
    For Each sFullPath As String In Directory.GetFiles(strTemplateFolder)

      If Path.GetExtension(sFullPath).ToLower = ".rtf" Then

        Dim sName As String = Path.GetFileNameWithoutExtension(sFullPath)

        Dim iIndex As Integer

        'テキストの存在する位置を調べる
        If Not sTemplateOrder Is Nothing Then
          ' IndexOf needs an exact, case-sensitive match to treat a file as already listed.
          iIndex = Array.IndexOf(sTemplateOrder, sName)
        Else
          iIndex = -1
        End If

        'データがない場合
        If iIndex = -1 Then
          i += 1 '挿入する場所を決める
          ReDim Preserve sTemplateOrder(i) '配列を一つ増やす
          sTemplateOrder(i) = sName
        End If

      End If

    Next

    TreeView1.ImageList = ImageList1
    ' The tree is rebuilt from scratch with one root; all templates become its direct children.
    TreeView1.Nodes.Clear()

    rn.Text = "テンプレート" : rn.Name = ""
    rn.ImageIndex = 5 : rn.SelectedImageIndex = 5
    TreeView1.Nodes.Add(rn)

    If Not sTemplateOrder Is Nothing Then
      For j As Integer = 0 To sTemplateOrder.GetUpperBound(0)

        Dim nd As New TreeNode
        nd.ImageIndex = IIf(sTemplateOrder(j) = firstTab, 2, 0)
        nd.SelectedImageIndex = IIf(sTemplateOrder(j) = firstTab, 3, 1)
        nd.Text = sTemplateOrder(j) : nd.Name = sTemplateOrder(j)

        rn.Nodes.Add(nd)
        nd = Nothing

      Next

      TreeView1.ExpandAll()
    End If

  End Sub

#End Region

#Region "リッチテキストボックスのコントロール初期設定ルーチン"
  Private Sub RichtextBoxInitSub()
    ' Resetting Modified stops a freshly loaded template from being written back unedited, and
    ' clearing undo keeps Undo from reaching into the previous template.
    RichTextBox1.Enabled = True : RichTextBox1.Modified = False : RichTextBox1.ClearUndo()

    If RichTextBox1.SelectionIndent <> 8 Then
      ' When the indent differs from 8, the indent of 8 is applied to the whole text and the caret
      ' goes back to the start.
      RichTextBox1.Select(0, Len(RichTextBox1.Text)) : RichTextBox1.SelectionIndent = 8
      RichTextBox1.SelectionRightIndent = 8 : RichTextBox1.Select(0, 0)
    End If

    Call RTBHankakuSetSub(RichTextBox1)
    Call RTBSpaceAfterSetSub(RichTextBox1)
    Call RTBLineSpaceSetSub(RichTextBox1)
  End Sub
#End Region

#Region "テンプレートの読込"
  ''' <summary>
  ''' Loads the file named by curTemplateName, not by the selected node, so callers set
  ''' curTemplateName first. A template whose file is missing opens empty.
  ''' </summary>
  Private Sub strTemplateReadSub()
    If TreeView1.SelectedNode Is Nothing Then
      RichTextBox1.Clear() : RichTextBox1.Enabled = False : insertBtn.Enabled = False : copyBtn.Enabled = False
    Else
      If TreeView1.SelectedNode Is rn Then
        RichTextBox1.Clear() : RichTextBox1.Enabled = False : insertBtn.Enabled = False : copyBtn.Enabled = False
      Else
        Dim strShiftJIS As String = strTemplateFolder & curTemplateName & ".rtf"
        RichTextBox1.Enabled = True

        If System.IO.File.Exists(strShiftJIS) Then
          RichTextBox1.LoadFile(strShiftJIS, RichTextBoxStreamType.RichText)
        Else
          RichTextBox1.Clear()
        End If

        Call RichtextBoxInitSub()
        insertBtn.Enabled = True : copyBtn.Enabled = True

      End If
    End If
    ssLabel1.Text = ""
  End Sub
#End Region

#Region "テンプレートの保存"
  Private Sub strTemplateSaveSub()
    ' Writes only when the editor was changed and a template is bound.
    If RichTextBox1.Modified = True AndAlso curTemplateName <> "" Then

      Dim strShiftJIS As String = strTemplateFolder & curTemplateName & ".rtf"

      If System.IO.File.Exists(strShiftJIS) Then
        ' Resetting the attributes clears a read-only flag so SaveFile can overwrite the file.
        File.SetAttributes(strShiftJIS, FileAttributes.Normal)
        File.SetAttributes(strShiftJIS, FileAttributes.Archive)
      End If

      RichTextBox1.SaveFile(strShiftJIS, RichTextBoxStreamType.RichText)
    End If
  End Sub
#End Region

#Region "文字列末尾にカーソルを移動します"
  Private Sub CaretMoveSub()
    If RichTextBox1.Enabled = True Then
      ' Gives the editor focus, then places the caret after the last character.
      RichTextBox1.Select()
      RichTextBox1.Select(Len(RichTextBox1.Text), 0)
    End If
  End Sub
#End Region

#Region "ツールチップのセットはこちらでどうぞ"
  Private Sub toolTipTextSub()
    ToolTip1.SetToolTip(TreeView1, "ノードを右クリックするとコンテキストメニューが開き" & vbCrLf & "テンプレート名の設定などの操作が可能です")
    ToolTip1.SetToolTip(copyBtn, "開いているテンプレートをクリップボードにコピーする")
    ToolTip1.SetToolTip(insertBtn, "開いているテンプレートをカーソルがあるトピックス、日記本文、徒然ボードのいずれかに挿入する")
    ToolTip1.SetToolTip(closeBtn, "このウィンドウを閉じる")
    ToolTip1.SetToolTip(RichTextBox1, "右クリックするとコンテキストメニューが開き" & vbCrLf & "フォント変更などの操作が可能です")
    ToolTip1.SetToolTip(CheckBox1, "チェックすると横罫線を表示する")
  End Sub
#End Region

#Region "組み合わせフォントをテキストボックスに適用するサブルーチン"
  '引数は組み合わせフォント(1～3)を指示するインデックス（0～2）
  Private Sub OneTouchFontSub(ByVal Idx As Integer)

    ' The registry value holds seven slash-separated fields: name, size, bold, italic, underline,
    ' strikeout and Win32 colour. The default "//////" splits into seven empty strings, so indices
    ' 0 to 6 always exist. Idx must be 0 to 2; otherwise myVar keeps one element.
    Dim myVar(0) As String
    Select Case Idx
      Case 0
        myVar = GetSetting("TorbeRa.NP", "OneTouchFont", "Font1", _
                           "//////").Split("/")
      Case 1
        myVar = GetSetting("TorbeRa.NP", "OneTouchFont", "Font2", _
                           "//////").Split("/")
      Case 2
        myVar = GetSetting("TorbeRa.NP", "OneTouchFont", "Font3", _
                           "//////").Split("/")
    End Select

    'デフォルトを設定する
    If myVar(0) = "" Then
      myVar(0) = fontName1
      myVar(1) = fontSize1
      myVar(2) = "0"
      myVar(3) = "0"
      myVar(4) = "0"
      myVar(5) = "0"
      myVar(6) = System.Drawing.ColorTranslator.ToWin32(Color.Black).ToString
    End If

    ' CInt rounds the size to an integer using banker's rounding. Example: 10.5 becomes 10.
    Dim cfont As New System.Drawing.Font(myVar(0), CInt(myVar(1)))

    ' Each flag equal to 1 adds its style to those already set, so bold and underline can combine.
    If CDbl(myVar(2)) = 1 Then
      cfont = New Font(cfont, cfont.Style Or FontStyle.Bold)
    End If

    If CDbl(myVar(3)) = 1 Then
      cfont = New Font(cfont, cfont.Style Or FontStyle.Italic)
    End If

    If CDbl(myVar(4)) = 1 Then
      cfont = New Font(cfont, cfont.Style Or FontStyle.Underline)
    End If

    If CDbl(myVar(5)) = 1 Then
      cfont = New Font(cfont, cfont.Style Or FontStyle.Strikeout)
    End If

    '文字列へのフォント設定
    With RichTextBox1
      .SelectionFont = cfont
      ' The colour is stored as a Win32 COLORREF integer. Example: 255 gives red.
      .SelectionColor = System.Drawing.ColorTranslator.FromWin32(CInt(myVar(6)))
    End With

  End Sub
#End Region

#Region "用語集のPictureBox1へのマウスエンターイベント"
  Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
    PictureBox1.Image = My.Resources.OnePointOrange
    ' A new help window is shown on each enter. The leave handler below disposes it, which assumes
    ' this handler ran first.
    fmHelp1 = New frmHelp1
    fmHelp1.syoriLink = 11
    fmHelp1.Show()
  End Sub
#End Region

#Region "用語集のPictureBox1へのマウスリブリーブイベント"
  Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
    PictureBox1.Image = My.Resources.OnePointWhite : fmHelp1.Dispose() : fmHelp1 = Nothing
  End Sub
#End Region

#Region "テンプレート変換Sub"
  Private Sub TemplateConversionSub()

    ' TabName is a legacy slash-separated list of template names. The files "1.rtf", "2.rtf" and
    ' so on are renamed to the matching names once, and the value is then deleted.
    Dim TabStr As String = GetSetting("TorbeRa.NP", "StrTemplate", "TabName", "")
    If TabStr <> "" Then

      Dim str1 As String() = Split(TabStr, "/")

      Dim invalidChars As Char() = System.IO.Path.GetInvalidFileNameChars

      For i As Integer = 0 To str1.GetUpperBound(0)
        ' An empty entry takes its 1-based position as its name, and characters not allowed in
        ' file names become "_". Example: "Memo//a:b" gives Memo, 2 and a_b.
        If str1(i) = "" Then str1(i) = i + 1
        For j As Integer = 1 To str1(i).Length
          If Mid(str1(i), j, 1).IndexOfAny(invalidChars) <> -1 Then
            Mid(str1(i), j, 1) = "_"
          End If
        Next
      Next

      For Each sFullPath As String In Directory.GetFiles(strTemplateFolder)

        If Path.GetExtension(sFullPath).ToLower = ".rtf" Then

          Dim sName As String = Path.GetFileNameWithoutExtension(sFullPath)

          If IsNumeric(sName) Then

            Dim iName As Integer = CInt(sName)

            ' Only numbers from 1 to the count of names are renamed. A target that already exists
            ' is left alone, and so is the numbered file. Example: 2.rtf maps to itself and stays;
            ' 4.rtf is out of range for three names.
            If iName >= 1 And iName <= str1.GetUpperBound(0) + 1 Then

              Dim newPath As String = strTemplateFolder & str1(iName - 1) & ".rtf"

              If Not System.IO.File.Exists(newPath) Then
                System.IO.File.SetAttributes(sFullPath, FileAttributes.Normal)
                System.IO.File.Move(sFullPath, newPath)
              End If
            End If
          End If
        End If

      Next
      DeleteSetting("TorbeRa.NP", "StrTemplate", "TabName")
    End If
  End Sub
#End Region

End Class
End Namespace
