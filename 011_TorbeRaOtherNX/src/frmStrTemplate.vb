' Keeps a folder of rich-text templates, one .rtf file per template, and lets the user browse,
' edit, rename, reorder and delete them and then copy or insert them into the parent form. A
' TreeView with a single root node lists the templates, and the template name is both the node's
' Name key and the file name, so renames and deletes act on the disk directly. Selecting a node
' saves the open template, then loads the chosen file into RichTextBox1, which is edited in place.
' Copy and insert build a converted copy in the hidden RichtextBox2, replacing date and time
' placeholders with the current values. Closing saves the open template, the node order file and
' the window layout.
Imports System.IO
Imports System.Text
Imports TRZR_ClassLibrary
Imports TorbeRa.NX
Imports VelbeVan.NX

Public Class frmStrTemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Becomes True only at the end of the Shown handler; the grid checkbox handler and the
    ''' TextChanged repaint do nothing until then, so the work done during load does not trigger
    ''' them.
    ''' </summary>
    Dim loadSw As Boolean = False
    Private fmHelp1 As frmHelp1
    ''' <summary>
    ''' Typed Object, so members such as tsStrTemplate, ActiveCtl and Activate are resolved late at
    ''' run time and fail only then if the parent form lacks them.
    ''' </summary>
    Dim OyaForm As Object
    ''' <summary>
    ''' Template file paths are built by plain concatenation with the name and ".rtf", so this
    ''' folder string is expected to end with a path separator.
    ''' </summary>
    Private strTemplateFolder As String
    Private strOrderFile As String
    ''' <summary>
    ''' The single root node; every template is a direct child. Its Name is left empty, which is how
    ''' the drag code tells it apart, and keyed lookups by template name never return it.
    ''' </summary>
    Dim rn As New TreeNode
    ''' <summary>
    ''' Name of the template opened automatically when the form is shown; it is drawn with image 2/3
    ''' instead of 0/1 and is kept in the registry.
    ''' </summary>
    Dim firstTab As String
    ''' <summary>
    ''' Name of the template currently in RichTextBox1, or empty when none is open; save and read
    ''' both use it to build the file path.
    ''' </summary>
    Dim curTemplateName As String
    ''' <summary>
    ''' Hidden work buffer: it holds the converted copy for copy and insert, the colour-converted
    ''' copy for saving, and the empty document written when a new template file is created.
    ''' </summary>
    Dim RichtextBox2 As New RichTextBox
    Private mousePoint As Point
    ''' <summary>
    ''' True while the label edit of a node just added by csTbAdd is running, so AfterLabelEdit
    ''' creates the file even when the default name is kept.
    ''' </summary>
    Private AddChangeSw As Boolean
    ''' <summary>
    ''' Image offered by the second photo-paste menu item; filled when the editor's context menu
    ''' opens.
    ''' </summary>
    Private PhotoImage As Image
    ''' <summary>
    ''' Node being dragged, together with SourceControl; both are only meaningful while DoDragDrop
    ''' is running.
    ''' </summary>
    Private orgNode As TreeNode
    Private SourceControl As Object
    ''' <summary>
    ''' Node last painted red as a drop target, so the highlight can be reset when the pointer moves
    ''' to another node.
    ''' </summary>
    Dim sNdOld As TreeNode = Nothing


    ''' <summary>
    ''' Stores the parent form and the template folder; nothing is read from disk until the Load
    ''' event.
    ''' </summary>
    Public Sub New(ByRef Oya As Form, ByVal strFolder As String)

        InitializeComponent()

        CommonInitializeSub(Me)

        OyaForm = Oya
        strTemplateFolder = strFolder


    End Sub
    Private Sub frmStrTemplate_Load(sender As Object, e As EventArgs) Handles Me.Load
        '設定の取り込み

        'ダークモードの設定
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
        'DarkModeの設定
        Dim dm As New DarkMode()
        ' Dark mode is applied to the whole form and to the node context menu before the
        ' individual colours below are set, and those colours then override what it chose for the
        ' form, the split panel and the status strip.
        Call dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        Call dm.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip2, BaseMiddleColor2)


        '旧形式を変換する
        Call TemplateConversionSub()

        '登録値の読込関数
        Call registrySub("Get")

        RichTextBox1.ShowSelectionMargin = False
        RichTextBox1.EnableAutoDragDrop = True
        RichTextBox1.ContextMenuStrip = ContextMenuStrip1
        Me.BackColor = BaseLightColor
        Me.TreeView1.BackColor = CType(IIf(DarkMode, BaseMiddleColor, BaseLightColor), Drawing.Color)
        Me.SplitContainer1.BackColor = BaseLightColor

        Me.StatusStrip1.BackColor = BaseMiddleColor
        ssLabel1.Text = ""

        ' Checks the parent's menu item while this window is open; the Closing handler clears it
        ' again.
        OyaForm.tsStrTemplate.Checked = True

        ' Makes sure the folder exists before the order file path is built and the folder is
        ' listed.
        If Directory.Exists(strTemplateFolder) = False Then
            Directory.CreateDirectory(strTemplateFolder)
        End If

        'テンプレートの順番を記録したcsvファイル名を作っておく
        strOrderFile = strTemplateFolder + "strOrderFile.txt"

        Call TreeviewInitSub()
        Call toolTipTextSub()

    End Sub

    ''' <summary>
    ''' Opens the start-up template if one is recorded; otherwise the editor is left empty and
    ''' read-only with copy and insert disabled.
    ''' </summary>
    Private Sub frmStrTemplate_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        RichTextBox1.Clear()
        If firstTab <> "" Then
            curTemplateName = firstTab
            ' Looks the node up by its Name key; if the recorded name has no node, the lookup
            ' gives Nothing and strTemplateReadSub then clears the editor.
            TreeView1.SelectedNode = rn.Nodes(firstTab)
            Call strTemplateReadSub()
            copyBtn.Enabled = True
            insertBtn.Enabled = True
            Call CaretMoveSub()
        Else
            curTemplateName = ""
            TreeView1.SelectedNode = Nothing
            RichTextBox1.ReadOnly = True
            copyBtn.Enabled = False
            insertBtn.Enabled = False
        End If

        loadSw = True

    End Sub
    ''' <summary>
    ''' Draws the horizontal ruled lines behind the editor when CheckBox1 is checked; the editor's
    ''' text, selection, scroll and wheel events invalidate this panel so the lines follow the text.
    ''' </summary>
    Private Sub SplitContainer1_Panel1_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer1.Panel1.Paint

        ' Processes pending window messages before the grid is drawn.
        System.Windows.Forms.Application.DoEvents()

        If CheckBox1.CheckState = CheckState.Checked Then
            Call GridDrawEngineSub(RichTextBox1, fontName1, fontSize1, 2, 2)
        End If

    End Sub
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        Call New Gradation().ControlGradation(Panel2, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
    End Sub
    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint
        Call New Gradation().ControlGradation(Panel3, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 2)
    End Sub
    Private Sub CheckBox1_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckStateChanged
        If loadSw = False Then Exit Sub

        ' On uncheck a white panel is placed over the editor's bounds, brought to the front and
        ' disposed at once, so the area is repainted without the grid; on check the panel is just
        ' invalidated so the paint handler draws the grid.
        If CheckBox1.CheckState = CheckState.Unchecked Then

            'これでいけた
            Dim p As New Panel
            p.Parent = SplitContainer1.Panel1
            p.BackColor = Color.White
            p.Location = RichTextBox1.Location
            p.Size = RichTextBox1.Size
            p.BringToFront()
            p.Dispose()

        Else


            SplitContainer1.Panel1.Invalidate()


        End If
    End Sub

    Private Sub closeBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closeBtn.Click

        Me.Close()


    End Sub
    ''' <summary>
    ''' Order matters: the open template is saved first, then the order file is written from rn, and
    ''' only after that is rn released.
    ''' </summary>
    Private Sub frmStrTemplate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Call strTemplateSaveSub()
        Call strOrderSaveSub()
        rn = Nothing

        Call registrySub("Save")

        '親フォームのメニューを解除する
        OyaForm.tsStrTemplate.Checked = False

    End Sub
    ''' <summary>
    ''' Writes one line per child node in current tree order, overwriting the file; TreeviewInitSub
    ''' reads it back with the same Shift_JIS encoding to restore the order.
    ''' </summary>
    Private Sub strOrderSaveSub()

        Dim w As New StreamWriter(strOrderFile, False, Encoding.GetEncoding("shift_jis"))
        Dim nd As TreeNode

        For Each nd In rn.Nodes
            w.WriteLine(nd.Text)
        Next

        w.Close()

    End Sub

    ''' <summary>
    ''' The form is shown without taking focus away from the parent form.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub frmStrTemplate_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, TreeView1.MouseEnter, RichTextBox1.MouseEnter, Panel3.MouseEnter, Panel2.MouseEnter     'フォームがオフならアクティブにする
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Leaving the form hands activation back to the parent form; entering it (handler above)
    ''' activates this form again.
    ''' </summary>
    Private Sub frmStrTemplate_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave, SplitContainer1.MouseLeave    'フォームからカーソルが離れると日記フォームをアクティブにする

        OyaForm.Activate()

    End Sub
    ''' <summary>
    ''' The form has no usable title bar for dragging, so a left-button drag on the form, the tree
    ''' or the two panels moves it. The press point is remembered in client coordinates.
    ''' </summary>
    Private Sub Form1_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, TreeView1.MouseDown, Panel3.MouseDown, Panel2.MouseDown

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New System.Drawing.Point(e.X, e.Y)
            Me.Cursor = Cursors.Hand
        End If

    End Sub
    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, TreeView1.MouseMove, Panel3.MouseMove, Panel2.MouseMove

        If (e.Button And System.Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then
            ' Shifts the window by the pointer's offset from the press point; pressing at (10,5)
            ' and moving to (30,5) moves the form 20 pixels right.
            Me.SetDesktopLocation(Me.Left + e.X - mousePoint.X, Me.Top + e.Y - mousePoint.Y)
        End If

    End Sub
    Private Sub Form1_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, TreeView1.MouseUp, Panel3.MouseUp, Panel2.MouseUp

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The open template is saved before anything else, so switching nodes or opening a menu never
    ''' loses edits.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

        Call strTemplateSaveSub()

        If (e.Button And System.Windows.Forms.MouseButtons.Right) = System.Windows.Forms.MouseButtons.Right Then

            TreeView1.SelectedNode = e.Node

            ' Adding is offered only on the root; renaming, deleting and marking as start-up
            ' template only on a template node.
            csTbAdd.Enabled = IIf(e.Node Is rn, True, False)
            csTbHenko.Enabled = IIf(e.Node Is rn, False, True)
            csTbDelete.Enabled = IIf(e.Node Is rn, False, True)
            csTbOpen.Enabled = IIf(e.Node Is rn, False, True)

            ContextMenuStrip2.Show(TreeView1, New System.Drawing.Point(e.X, e.Y))

        ElseIf (e.Button And MouseButtons.Left) = MouseButtons.Left Then    '左ボタンの時

            ' Clicking the root closes the open template and locks the editor rather than loading
            ' anything.
            If e.Node Is rn Then
                TreeView1.SelectedNode = Nothing
                curTemplateName = ""
                RichTextBox1.ReadOnly = True
                RichTextBox1.Clear()
                copyBtn.Enabled = False
                insertBtn.Enabled = False
            Else
                TreeView1.SelectedNode = e.Node
                curTemplateName = e.Node.Text
                Call strTemplateReadSub()
                copyBtn.Enabled = True
                insertBtn.Enabled = True
                Call CaretMoveSub()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds a template with a generated unique name, opens an empty editor for it and starts label
    ''' editing at once; the file itself is created by AfterLabelEdit, or by the first save if the
    ''' editor is modified.
    ''' </summary>
    Private Sub csTbAdd_Click(sender As Object, e As EventArgs) Handles csTbAdd.Click

        '末尾にノードを追加する
        Dim fileName = SheetNameCreateFunction(rn)
        Dim filePath As String = strTemplateFolder + fileName + ".rtf"

        '項目名を編集モードにする

        curTemplateName = fileName

        insertBtn.Enabled = True
        copyBtn.Enabled = True
        RichTextBox1.Clear()
        ' Resets the editor's modified flag, undo buffer, indents and font, so the new template
        ' starts from the default formatting.
        Call RichtextBoxInitSub()

        Dim nd As New TreeNode With {
            .ImageIndex = 0,
            .SelectedImageIndex = 1,
            .Text = fileName,
            .Name = fileName
        }

        rn.Nodes.Add(nd)
        rn.Expand()

        ' Marks this edit as an add, so that AfterLabelEdit writes the file even if the user keeps
        ' the default name.
        AddChangeSw = True
        TreeView1.LabelEdit = True
        nd.BeginEdit()

    End Sub
    ''' <summary>
    ''' Returns the default name prefix followed by the smallest positive number that no child of sn
    ''' already uses. With children "..._1" and "..._3", number 1 is taken and 2 is free, so "..._2"
    ''' is returned.
    ''' </summary>
    Private Function SheetNameCreateFunction(ByVal sn As TreeNode) As String

        Dim cNumber As Integer = 0
        Dim cName As String

        Do
            cNumber += 1
            Dim sw As Boolean = False
            Dim nd As TreeNode
            cName = ""
            For Each nd In sn.Nodes
                ' The prefix is 10 characters long; only names longer than that whose remainder is
                ' numeric can block a number, and "..._01" also blocks 1 because the remainder is
                ' converted with CInt.
                If nd.Text.Length > 10 AndAlso nd.Text.Substring(0, 10) = "新しいテンプレート_" Then
                    If IsNumeric(nd.Text.Substring(10)) AndAlso cNumber = CInt(nd.Text.Substring(10)) Then
                        sw = True
                        Exit For
                    End If
                End If
            Next nd
            If sw = False Then
                cName = "新しいテンプレート_" & cNumber
            End If
        Loop Until cName <> ""

        Return cName

    End Function

    ''' <summary>
    ''' Starts renaming the selected node, but only if it is not already in edit mode. AddChangeSw
    ''' is cleared so AfterLabelEdit treats this as a rename of an existing file.
    ''' </summary>
    Private Sub csTbHenko_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csTbHenko.Click    'ノードの名前の変更をスタート

        Dim nd As TreeNode = TreeView1.SelectedNode

        'すでに編集モードかどうか確認する
        If nd.IsEditing = False Then    '他で変更しているかもしれないので　またAddした直後の為
            AddChangeSw = False
            TreeView1.LabelEdit = True
            nd.BeginEdit()    '編集モードにする　.EndEditは無理に走らせる必要はない
        End If

    End Sub
    ''' <summary>
    ''' Deselects the tree while a label is edited; AfterLabelEdit selects the node again when the
    ''' edit is accepted.
    ''' </summary>
    Private Sub TreeView1_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit

        TreeView1.SelectedNode = Nothing

    End Sub
    ''' <summary>
    ''' Validates the edited label and keeps node text, node Name and file name equal. Empty names
    ''' and names with characters not allowed in file names reopen the editor. A name already used
    ''' by another file is also rejected. Otherwise the file is renamed, or created empty for a new
    ''' template.
    ''' </summary>
    Private Sub TreeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit

        'ノードの名前とテキストファイル名を一致させておく
        Dim NdText As String = e.Node.Text

        ' e.Label is Nothing when the user kept the text unchanged, so the current text is used;
        ' leading and trailing spaces are trimmed either way.
        Dim strNewNdText As String = Trim(CStr(IIf(e.Label Is Nothing, NdText, e.Label)))
        If strNewNdText.Length = 0 Then
            e.CancelEdit = True
            e.Node.BeginEdit()      'キャンセルしても、自動編集モードウヌ用だ
            Exit Sub
        End If
        Dim InvalChar As Char() = System.IO.Path.GetInvalidFileNameChars()
        If strNewNdText.IndexOfAny(InvalChar) <> -1 Then
            e.CancelEdit = True
            e.Node.BeginEdit()      'キャンセルしても、自動編集モードになる？
            Exit Sub
        End If

        Dim OldFilePath As String = strTemplateFolder & NdText & ".rtf"
        Dim NewFilePath As String = strTemplateFolder & strNewNdText & ".rtf"

        'どうもこれがふざけてる 変更してないのと同じなので
        If AddChangeSw = False AndAlso NdText.ToLower() = strNewNdText.ToLower() Then   '大文字小文字のみ変換する

            e.Node.EndEdit(False)
            e.CancelEdit = True
            TreeView1.LabelEdit = False
            TreeView1.SelectedNode = e.Node
            Exit Sub

        Else
            ' The target file already exists, so the name belongs to another template; the edit is
            ' refused and reopened.
            If File.Exists(NewFilePath) Then
                e.CancelEdit = True             'なんとはなしに...
                e.Node.BeginEdit()
                Exit Sub
            Else

                e.Node.EndEdit(False)
                If e.Label IsNot Nothing Then
                    ' The trimmed text is assigned by hand and the tree's own update is cancelled,
                    ' so untrimmed input never reaches the node.
                    e.CancelEdit = True
                    e.Node.Text = strNewNdText
                End If
                TreeView1.LabelEdit = False

                ' The Name key must follow the text, because nodes are looked up, deleted and
                ' saved by Name.
                e.Node.Name = strNewNdText
                curTemplateName = strNewNdText

                TreeView1.SelectedNode = rn.Nodes(curTemplateName)

                ' An existing file is renamed, with its attributes cleared first so the move is
                ' not blocked. For a newly added node no file exists yet, so an empty RTF document
                ' is written under the new name.
                If File.Exists(OldFilePath) Then
                    File.SetAttributes(OldFilePath, FileAttributes.Normal)
                    File.Move(OldFilePath, NewFilePath)
                Else
                    RichtextBox2.Clear()
                    RichtextBox2.SaveFile(NewFilePath, RichTextBoxStreamType.RichText)
                End If

                'firstTabが変更項目の場合は・・・レジストリに書いておく
                If NdText = firstTab Then
                    firstTab = strNewNdText
                    SaveSetting("TorbeRa.NP", "StrTemplate", "firstTab", firstTab)
                End If

            End If
        End If

        Call CaretMoveSub()

    End Sub
    ''' <summary>
    ''' Deletes both the file and the node after confirmation; the removal from the order file
    ''' happens when strOrderSaveSub rewrites it on close.
    ''' </summary>
    Private Sub csTbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csTbDelete.Click

        If MsgBox(TreeView1.SelectedNode.Name & "を削除してもいいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.Yes Then
            Dim pathN As String = strTemplateFolder & TreeView1.SelectedNode.Name & ".rtf"
            If File.Exists(pathN) Then
                File.SetAttributes(pathN, FileAttributes.Normal)
                File.Delete(pathN)
            End If
            TreeView1.SelectedNode.Remove()
            TreeView1.SelectedNode = Nothing
            curTemplateName = ""
            RichTextBox1.ReadOnly = True
            RichTextBox1.Clear()
            copyBtn.Enabled = False
            insertBtn.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Marks the selected template as the one opened at start-up: the previous one gets the normal
    ''' images 0/1 back, the new one gets 2/3, and the name is stored at once. The If guards the
    ''' case where no node has the old name.
    ''' </summary>
    Private Sub csTbOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csTbOpen.Click

        '前の処理
        If rn.Nodes(firstTab) IsNot Nothing Then
            rn.Nodes(firstTab).ImageIndex = 0
            rn.Nodes(firstTab).SelectedImageIndex = 1
        End If

        '新しい処理
        firstTab = TreeView1.SelectedNode.Name
        rn.Nodes(firstTab).ImageIndex = 2
        rn.Nodes(firstTab).SelectedImageIndex = 3

        SaveSetting("TorbeRa.NP", "StrTemplate", "firstTab", firstTab)

    End Sub

    '今はドラッグするのとクリックで表示は同時にできない クリック後ドラッグするとクリックは無視される
    Private Sub TreeView1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeView1.ItemDrag

        ' The root cannot be dragged. SourceControl records the tree so that drag events coming
        ' from anywhere else are ignored.
        If e.Item IsNot rn Then
            SourceControl = sender
            orgNode = e.Item
            e.Item.BackColor = Color.LightPink
            TreeView1.SelectedNode = Nothing

            ' DoDragDrop blocks until the drop finishes or is cancelled, so the colour reset and
            ' the clearing of SourceControl below run only after the drag is over.
            TreeView1.DoDragDrop(e.Item, DragDropEffects.Move)

            orgNode.BackColor = TreeView1.BackColor

            SourceControl = Nothing

        End If

    End Sub

    Private Sub TreeView1_DragOver(sender As Object, e As DragEventArgs) Handles TreeView1.DragOver

        If SourceControl Is sender Then

            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then

                'Pointの宣言　　　　：Dim p as 変数　= new Point(x座標、y座標)
                'position as point ：X座標とY座標を示す構造体

                'TreeView1上のマウスポインタの位置を調べる
                Dim p As System.Drawing.Point = CType(sender, TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))

                'マウスポインタの下のノードを取得する
                Dim dndNode As TreeNode = CType(sender, TreeView).GetNodeAt(p.X, p.Y)
                ' Resets the red highlight when the pointer leaves the previously highlighted
                ' node.
                If sNdOld IsNot Nothing AndAlso dndNode IsNot sNdOld Then
                    sNdOld.ForeColor = Color.Black
                    sNdOld = Nothing
                End If

                'ノードが取得でき、かつドラッグされているノードでないことを確認
                If dndNode Is Nothing OrElse dndNode.Name = "" OrElse dndNode.Index = orgNode.Index - 1 Then
                    e.Effect = DragDropEffects.None
                Else
                    dndNode.ForeColor = Color.Red
                    sNdOld = dndNode
                    e.Effect = DragDropEffects.Move

                End If
            Else
                e.Effect = DragDropEffects.None
            End If

        End If
    End Sub

    ''' <summary>
    ''' Moves a template by inserting a copy of the dragged node directly after the node it was
    ''' dropped on and then removing the original; the new order reaches disk only through
    ''' strOrderSaveSub on close.
    ''' </summary>
    Private Sub TreeView1_DragDrop(sender As Object, e As DragEventArgs) Handles TreeView1.DragDrop

        If SourceControl Is sender Then
            'TreeView1上のマウスポインタの位置を調べる
            Dim p As System.Drawing.Point = CType(sender, TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))

            'マウスポインタの下のノードを取得する
            Dim dropNode As TreeNode = CType(sender, TreeView).GetNodeAt(p)
            dropNode.ForeColor = Color.Black
            '新たなノードを作って、オリジナルノードの文字列を取得する
            Dim newNode As TreeNode = New TreeNode(orgNode.Text, orgNode.ImageIndex, orgNode.SelectedImageIndex)
            newNode.Name = orgNode.Text

            'ドロップ位置にノード挿入
            dropNode.Parent.Nodes.Insert(dropNode.Index + 1, newNode)
            TreeView1.SelectedNode = newNode
            ' curTemplateName still names the template open before the drop, so this saves that
            ' one before the moved template is loaded.
            Call strTemplateSaveSub()
            curTemplateName = newNode.Text

            Call strTemplateReadSub()
            'ドラッグされたオリジナルノードを削除する
            orgNode.Remove()
        End If

    End Sub

    ''' <summary>
    ''' Copies the open template, or only its selection, to the clipboard after the date and time
    ''' placeholders are replaced, and then returns activation to the parent form.
    ''' </summary>
    Private Sub copyBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copyBtn.Click

        Call kigoHenkanSub()

        '文字の色を戻す（私に限ってだけど：Topics1なら色付きが可）

        Call New DarkMode().DarkMode_RichTextBox_Sub_2(DarkMode, RichtextBox2)

        RichtextBox2.SelectAll()
        RichtextBox2.Copy()

        ssLabel1.Text = "クリップボードにコピーしました"

        OyaForm.Activate()

    End Sub
    ''' <summary>
    ''' Inserts the converted template at the caret of the parent's active control, chosen by its
    ''' name. The topics control gets plain text with line feeds and tabs removed, and the body and
    ''' board controls get RTF. Any other control name inserts nothing, and no active control shows
    ''' a message box.
    ''' </summary>
    Private Sub insertBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles insertBtn.Click

        ssLabel1.Text = ""
        If OyaForm.ActiveCtl IsNot Nothing Then
            '記号変換
            Call kigoHenkanSub()

            If RichtextBox2.Text <> "" Then

                ' The parent's line spacing settings are applied to the converted copy before it
                ' is inserted.
                Call RTBLineSpaceSetSub(RichtextBox2)

                Select Case OyaForm.ActiveCtl.Name.ToLower
                    Case "topics1"
                        'まず、改行だけ削っておくか

                        OyaForm.ActiveCtl.SelectionLength = 0
                        OyaForm.ActiveCtl.SelectedText = Replace(Replace(RichtextBox2.Text, vbLf, ""), vbTab, "")
                        OyaForm.ActiveCtl.Focus()

                        ssLabel1.Text = "トピックスに挿入しました"

                    Case "body1"

                        OyaForm.ActiveCtl.SelectionLength = 0
                        OyaForm.ActiveCtl.SelectedRtf = RichtextBox2.Rtf
                        OyaForm.ActiveCtl.Focus()

                        ssLabel1.Text = "本文に挿入しました"

                    Case "tzboardrtb"

                        OyaForm.ActiveCtl.SelectionLength = 0
                        OyaForm.ActiveCtl.SelectedRtf = RichtextBox2.Rtf
                        OyaForm.ActiveCtl.Focus()

                        ssLabel1.Text = "徒然ボードに挿入しました"


                End Select

            End If

        Else
            MsgBox("トピックス、本文、あるいは徒然ボードのいずれかにカーソルを置いて下さい", MsgBoxStyle.Information, "徒然Diary.NX")
        End If

        OyaForm.Activate()

    End Sub
    ''' <summary>
    ''' Fills RichtextBox2 with the selection, or with the whole template when nothing is selected.
    ''' It then replaces each placeholder with the current date or time and copies the left and
    ''' right indents of RichTextBox1's current selection onto the whole copy.
    ''' </summary>
    Private Sub kigoHenkanSub()

        '２つのリッチテキストのフォント等の変換（日付、時刻と記号）をする

        If RichTextBox1.SelectionLength = 0 Then
            RichtextBox2.Rtf = RichTextBox1.Rtf
        Else
            RichtextBox2.Rtf = RichTextBox1.SelectedRtf
        End If

        '文字列並びに注意
        Call HenkanEngineSub("#YY/M/D#", "yyyy/M/d")
        Call HenkanEngineSub("#Y/M/D#", "yy/M/d")
        Call HenkanEngineSub("#H:N#", "HH:mm")
        ' The format "ttHH:mm" gives the AM/PM designator followed by a 24-hour time.
        Call HenkanEngineSub("#AMPM#", "ttHH:mm")

        RichtextBox2.SelectAll()
        RichtextBox2.SelectionIndent = RichTextBox1.SelectionIndent
        RichtextBox2.SelectionRightIndent = RichTextBox1.SelectionRightIndent
        RichtextBox2.SelectionLength = 0


    End Sub
    ''' <summary>
    ''' Replaces every occurrence of str1 in RichtextBox2 with the current time formatted by str2.
    ''' Matching ignores case, so "#h:n#" also matches. InStr is 1-based and Select is 0-based,
    ''' hence the minus one. In "A#H:N#" the match is at 2, so characters 1 to 5 are replaced, for
    ''' example with "14:05". The next search starts one position further on in the changed text,
    ''' and the loop ends when InStr returns 0.
    ''' </summary>
    Private Sub HenkanEngineSub(ByVal str1 As String, ByVal str2 As String)

        Dim intLen As Integer = 0
        Do
            intLen += 1
            intLen = InStr(intLen, RichtextBox2.Text, str1, CompareMethod.Text)
            If intLen > 0 Then
                RichtextBox2.Select(intLen - 1, str1.Length)
                RichtextBox2.SelectedText = Now.ToString(str2)
            End If
        Loop Until intLen = 0

    End Sub

    ''' <summary>
    ''' A right click with no selection first moves the caret, because the menu would otherwise not
    ''' appear when clicking past the end of the last line. A click more than 40 pixels (scaled by
    ''' perDpiY) below the last character, or on its line but to its right, puts the caret at the
    ''' end of the text. Any other click puts it at the clicked character.
    ''' </summary>
    Private Sub RichTextBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseUp

        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then

            'SelectionLength=0の時に行末を右クリックするとコンテキストメニューが出ない
            If CType(sender, RichTextBox).SelectionLength = 0 Then

                CType(sender, RichTextBox).Focus()

                Dim idx As Integer = CType(sender, RichTextBox).TextLength
                Dim pos As Point = CType(sender, RichTextBox).GetPositionFromCharIndex(idx)
                If e.Y > pos.Y + (40 * perDpiY) Then
                    CType(sender, RichTextBox).SelectionStart = CType(sender, RichTextBox).TextLength
                ElseIf e.Y > pos.Y AndAlso e.X >= pos.X Then
                    CType(sender, RichTextBox).SelectionStart = CType(sender, RichTextBox).TextLength
                Else
                    'カレットを移動
                    CType(sender, RichTextBox).SelectionStart = CType(sender, RichTextBox).GetCharIndexFromPosition(CType(e, MouseEventArgs).Location)
                End If
            End If

            ContextMenuStrip1.Show(CType(sender, RichTextBox), New System.Drawing.Point(e.X, e.Y))

        End If

    End Sub

    ''' <summary>
    ''' Enables the editor's menu items to match the current selection, clipboard and paragraph
    ''' state each time the menu opens.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        'DarkModeの設定
        Call New DarkMode().DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)

        csCopy.Enabled = True
        csCut.Enabled = CBool(IIf(RichTextBox1.SelectionLength = 0, False, True))

        Dim iData As System.Windows.Forms.IDataObject = System.Windows.Forms.Clipboard.GetDataObject()
        csPaste.Enabled = False
        ' Paste is offered when the clipboard holds text, RTF or a bitmap.
        If iData.GetDataPresent(DataFormats.Text) Then
            csPaste.Enabled = True
        End If
        If iData.GetDataPresent(DataFormats.Rtf) Then
            csPaste.Enabled = True
        End If
        If iData.GetDataPresent(DataFormats.Bitmap) Then
            csPaste.Enabled = True
        End If

        csPhotoPaste2.Enabled = False

        ' The second photo-paste item is enabled for an image on the clipboard, or for exactly one
        ' copied file with an image extension, compared in lower case.
        If Clipboard.ContainsImage Then              'image
            PhotoImage = Clipboard.GetImage

            csPhotoPaste2.Enabled = True

        ElseIf Clipboard.ContainsFileDropList Then
            Dim col As System.Collections.Specialized.StringCollection
            Dim ext As String
            Dim fst As System.IO.FileStream
            col = Clipboard.GetFileDropList()

            If col.Count = 1 Then

                ' 拡張子をチェック（大文字を小文字に変換）
                ext = LCase(System.IO.Path.GetExtension(col(0)))

                ' 拡張子と一致するか
                If Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png"}, ext) <> -1 Then
                    Try

                        ' イメージを生成
                        fst = System.IO.File.OpenRead(col(0))
                        ' The file is copied into memory and closed before decoding. The image
                        ' then depends only on the memory stream and the file on disk stays free,
                        ' and a file that cannot be read or decoded just leaves the item disabled.
                        Dim ms As New System.IO.MemoryStream()
                        Try
                            fst.CopyTo(ms)
                        Finally
                            fst.Close()
                        End Try
                        ms.Position = 0
                        PhotoImage = Image.FromStream(ms, False, False)

                        csPhotoPaste2.Enabled = True
                    Catch ex As Exception
                        PhotoImage = Nothing
                        csPhotoPaste2.Enabled = False
                        '例外が発生した時の処理
                    End Try
                End If

            Else
                PhotoImage = Nothing
                csPhotoPaste2.Enabled = False

            End If

        End If

        csFontSetting.Enabled = CBool(IIf(RichTextBox1.SelectionLength = 0, False, True))

        csFont.Enabled = csFont.Enabled
        csOneTouchFont1.Enabled = csFont.Enabled
        csOneTouchFont2.Enabled = csFont.Enabled
        csOneTouchFont3.Enabled = csFont.Enabled
        csOneTouchFontUndo.Enabled = csFont.Enabled


        csParaSet.Visible = True
        csLineSpaceSet.Visible = True
        csBullet.Visible = True
        ' The bullet reset item is shown only when the current paragraph already has bullets or
        ' numbering.
        csBulletReset.Visible = CBool(IIf(getBulletNumbering(RichTextBox1) = 0, False, True))

        csSelect.Enabled = True

        csUndo.Enabled = RichTextBox1.CanUndo
        csRedo.Enabled = RichTextBox1.CanRedo
        csDelete.Enabled = CBool(IIf(RichTextBox1.SelectionLength = 0, False, True))

    End Sub

    ''' <summary>
    ''' With no selection the whole text is copied and the selection collapsed again. The clipboard
    ''' content is then passed through a hidden RichTextBox, where DarkMode_RichTextBox_Sub_2
    ''' converts the colours, and copied back, so dark-mode display colours do not leave the editor.
    ''' </summary>
    Public Sub csCopy_Click(sender As Object, e As EventArgs) Handles csCopy.Click

        If RichTextBox1.SelectionLength = 0 Then
            RichTextBox1.SelectAll()
            RichTextBox1.Copy()
            RichTextBox1.SelectionLength = 0
        Else
            RichTextBox1.Copy()
        End If

        Dim myRichTextBox As New RichTextBox

        myRichTextBox.Paste()                                                   'その文字列を隠しテキストボックスにペースト
        Call New DarkMode().DarkMode_RichTextBox_Sub_2(DarkMode, myRichTextBox) 'ダークモードの場合文字色を変換する
        myRichTextBox.SelectAll()                                               'そのすべてを選択
        myRichTextBox.Copy()                                                    'それをコピー

        myRichTextBox.Dispose()


    End Sub
    ''' <summary>
    ''' Cuts, then applies the same clipboard colour conversion as csCopy_Click.
    ''' </summary>
    Public Sub csCut_Click(sender As Object, e As EventArgs) Handles csCut.Click

        RichTextBox1.Cut()
        RichTextBox1.SelectionLength = 0

        Dim myRichTextBox As New System.Windows.Forms.RichTextBox

        myRichTextBox.Paste()
        Call New DarkMode().DarkMode_RichTextBox_Sub_2(DarkMode, myRichTextBox)
        myRichTextBox.SelectAll()
        myRichTextBox.Copy()

        myRichTextBox.Dispose()

    End Sub

    ''' <summary>
    ''' Works the other way from copy: incoming clipboard content goes through
    ''' DarkMode_RichTextBox_Sub_1 in a hidden box and is re-copied before it is pasted into the
    ''' editor.
    ''' </summary>
    Public Sub csPaste_Click(sender As Object, e As EventArgs) Handles csPaste.Click

        Dim myRichTextBox As New System.Windows.Forms.RichTextBox

        '今コピーされているのがテキストボックスからなのかエクセルや当アプリなのか知る術はない
        myRichTextBox.Paste()
        Call New DarkMode().DarkMode_RichTextBox_Sub_1(DarkMode, myRichTextBox)
        myRichTextBox.SelectAll()
        myRichTextBox.Copy()
        RichTextBox1.Paste()

        'ペーストと同時に全選択されてしまうのか？　解除
        RichTextBox1.SelectionLength = 0


        myRichTextBox.Dispose()

        'ペースト後にコピーするかどうか・・
        'レジストリに書くことにした
        If CBool(GetSetting("TorbeRa.NP", "StartUp", "ClipBoardClear", "True")) Then Clipboard.Clear()

    End Sub

    ''' <summary>
    ''' The dialog is limited to 8 to 18 point sizes. It starts from the selection's font only when
    ''' there is one, because SelectionFont is Nothing when the selection mixes fonts.
    ''' </summary>
    Public Sub csFont_Click(sender As Object, e As EventArgs) Handles csFont.Click
        Using FontDialog1 As FontDialog = New FontDialog()
            ' Fontダイアログボックスの初期設定
            FontDialog1.FontMustExist = True
            FontDialog1.ShowColor = True
            FontDialog1.MinSize = 8
            FontDialog1.MaxSize = 18
            FontDialog1.AllowVerticalFonts = False
            FontDialog1.ShowEffects = True
            FontDialog1.FixedPitchOnly = False
            FontDialog1.AllowVectorFonts = True

            FontDialog1.Color = RichTextBox1.SelectionColor

            If Not (RichTextBox1.SelectionFont Is Nothing) Then
                FontDialog1.Font = RichTextBox1.SelectionFont
            End If

            If FontDialog1.ShowDialog() = DialogResult.OK Then
                RichTextBox1.SelectionFont = FontDialog1.Font
                RichTextBox1.SelectionColor = FontDialog1.Color
                RichTextBox1.Focus()
            End If
        End Using

    End Sub
    Private Sub csOneTouchFont1_Click(sender As Object, e As EventArgs) Handles csOneTouchFont1.Click
        Call OneTouchFontSub(0)
    End Sub
    Private Sub csOneTouchFont2_Click(sender As Object, e As EventArgs) Handles csOneTouchFont2.Click
        Call OneTouchFontSub(1)
    End Sub
    Private Sub csOneTouchFont3_Click(sender As Object, e As EventArgs) Handles csOneTouchFont3.Click
        Call OneTouchFontSub(2)
    End Sub
    ''' <summary>
    ''' Returns the selection to the default font in regular style, with white or the system text
    ''' colour depending on dark mode.
    ''' </summary>
    Private Sub csOneTouchFontUndo_Click(sender As Object, e As EventArgs) Handles csOneTouchFontUndo.Click

        RichTextBox1.SelectionFont = New Drawing.Font(fontName1, CSng(fontSize1), FontStyle.Regular)
        RichTextBox1.SelectionColor = CType(IIf(DarkMode, Color.White, SystemColors.WindowText), System.Drawing.Color)

    End Sub

    ''' <summary>
    ''' Lets the user choose an image file and passes the decoded image, with this form and the
    ''' "StrTemplate" identifier, to a frmPhotoRtbPaste window shown as an owned form; any failure
    ''' to open or decode shows a message box.
    ''' </summary>
    Private Sub cmPhotoPaste1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPhotoPaste1.Click
        '写真をペースト

        Dim OpenFD As New OpenFileDialog

        OpenFD.FileName = ""
        OpenFD.Filter = "画像ファイル(*.jpg;*.jpeg;*.png;*.gif;*.bmp)|*.jpg;*.jpeg;*.png;*.gif;*.bmp|すべてのファイル(*.*)|*.*"
        OpenFD.FilterIndex = 1
        OpenFD.Title = "写真ファイルを選択してください"
        OpenFD.RestoreDirectory = True
        OpenFD.CheckFileExists = True
        OpenFD.CheckPathExists = True
        OpenFD.Multiselect = False

        If OpenFD.ShowDialog() = DialogResult.OK Then

            Try


                Dim img As Image

                Using fst As New FileStream(OpenFD.FileName, System.IO.FileMode.Open,
                                    System.IO.FileAccess.Read)

                    img = Image.FromStream(fst, True, True)

                    'imgを外に出す必要あり　一瞬でも表示になるので
                    Dim f As New frmPhotoRtbPaste(Me, "StrTemplate", img)
                    f.Show(Me)

                End Using

            Catch ex As Exception
                MsgBox("写真の取り込みに失敗しました", MsgBoxStyle.Information, "徒然Diary.NX")
            End Try

        End If

        OpenFD.Dispose()

    End Sub
    ''' <summary>
    ''' Uses the image found by ContextMenuStrip1_Opening; this item is enabled only when that image
    ''' was loaded.
    ''' </summary>
    Private Sub cmPhotoPaste2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPhotoPaste2.Click
        '写真をペースト
        Dim f As New frmPhotoRtbPaste(Me, "StrTemplate", PhotoImage)
        f.Show(Me)
    End Sub

    ''' <summary>
    ''' Reads the current paragraph's space-after value through SendMessageAPI into PA.ParaFormat.
    ''' The "release" item is shown only when a value is set, and it displays a tenth of the stored
    ''' number, so 100 shows as 10.
    ''' </summary>
    Private Sub csParaSet_DropDownOpening(sender As Object, e As EventArgs) Handles csParaSet.DropDownOpening

        Dim PA As New SendMessageAPI

        '段落情報取得
        PA.ParaFormat.cbSize = Len(PA.ParaFormat)
        PA.ParaFormat.dwMask = 128
        PA.SendMessageAPI(RichTextBox1.Handle.ToInt32, 1085, 0)

        If PA.ParaFormat.dySpaceAfter = 0 Then
            CSParaSet1.Visible = False
            csParaSetSepa1.Visible = False
        Else
            CSParaSet1.Visible = True
            csParaSetSepa1.Visible = True
            CSParaSet1.Text = "解除（現在の設定値：" & CStr(PA.ParaFormat.dySpaceAfter / 10) & "）"
        End If


    End Sub
    ''' <summary>
    ''' Maps the clicked item to a space-after value: the first item, the "release" entry, sends 0
    ''' and the others send 100, 200 or 300. The item is found by its Name through late binding on
    ''' sender.
    ''' </summary>
    Private Sub cmParaset1_Click(sender As Object, e As EventArgs) Handles CSParaSet1.Click, csParaSet2.Click, csParaSet3.Click, csParaSet4.Click
        Dim j As Integer = 0
        Select Case sender.name
            Case "csParaSet1"
                j = 0
            Case "csParaSet2"
                j = 100
            Case "csParaSet3"
                j = 200
            Case "csParaSet4"
                j = 300
        End Select

        Call RTBSpaceAfterSetSub(RichTextBox1, j)
    End Sub

    ''' <summary>
    ''' Like the space-after menu but reads the line spacing field. The "release" item appears only
    ''' above 20 and shows the value minus 20, so 27 shows as 7.
    ''' </summary>
    Private Sub csLineSpaceSet_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles csLineSpaceSet.DropDownOpening

        Dim PA As New SendMessageAPI

        '段落情報取得
        PA.ParaFormat.cbSize = Len(PA.ParaFormat)
        PA.ParaFormat.dwMask = 256
        PA.SendMessageAPI(RichTextBox1.Handle.ToInt32, 1085, 0)

        If PA.ParaFormat.dyLineSpacing <= 20 Then
            csLineSpaceSet1.Visible = False
            csLineSpaceSepa1.Visible = False
        Else
            csLineSpaceSet1.Visible = True
            csLineSpaceSepa1.Visible = True
            csLineSpaceSet1.Text = "解除（現在の設定値：" & PA.ParaFormat.dyLineSpacing - 20 & "）"
        End If

    End Sub
    ''' <summary>
    ''' Maps the clicked item to 0 (release), 3, 5 or 7 and passes it to RTBLineSpaceSetSub for the
    ''' editor.
    ''' </summary>
    Private Sub cmLineSpaceSet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csLineSpaceSet1.Click, csLineSpaceSet2.Click, csLineSpaceSet3.Click, csLineSpaceSet4.Click

        Dim j As Integer = 0
        Select Case sender.name
            Case "csLineSpaceSet1"
                j = 0
            Case "csLineSpaceSet2"
                j = 3
            Case "csLineSpaceSet3"
                j = 5
            Case "csLineSpaceSet4"
                j = 7
        End Select

        Call RTBLineSpaceSetSub(RichTextBox1, j)

    End Sub

    ''' <summary>
    ''' Maps the clicked bullet or numbering item to a style number from 1 to 7; an unknown item
    ''' name leaves 0.
    ''' </summary>
    Private Sub csBullet_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles csBullet.DropDownItemClicked
        Dim i As Integer = 0
        Select Case e.ClickedItem.Name.ToLower
            Case "csbullet1000"
                i = 1
            Case "csbullet2000"
                i = 2
            Case "csbullet2100"
                i = 3
            Case "csbullet2200"
                i = 4
            Case "csbullet3000"
                i = 5
            Case "csbullet3100"
                i = 6
            Case "csbullet3200"
                i = 7
        End Select
        Call setBulletNumberingSub(RichTextBox1, i, 1)

    End Sub

    Public Sub csSelect_Click(sender As Object, e As EventArgs) Handles csSelect.Click
        RichTextBox1.SelectAll()
    End Sub
    Public Sub csUndo_Click(sender As Object, e As EventArgs) Handles csUndo.Click
        RichTextBox1.Undo()
        RichTextBox1.SelectionLength = 0
    End Sub
    Public Sub csRedo_Click(sender As Object, e As EventArgs) Handles csRedo.Click
        RichTextBox1.Redo()
        RichTextBox1.SelectionLength = 0
    End Sub
    ''' <summary>
    ''' Assigning an empty RTF to the selection deletes it without going through the clipboard.
    ''' </summary>
    Public Sub csDeletet_Click(sender As Object, e As EventArgs) Handles csDelete.Click
        RichTextBox1.SelectedRtf = ""
        RichTextBox1.SelectionLength = 0
    End Sub

    Private Sub RichTextBox1_TextChanged_Grid(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

        If loadSw = True Then
            SplitContainer1.Panel1.Invalidate()
        End If

    End Sub
    Private Sub RichTextBox1_SelectionChanged(sender As Object, e As EventArgs) Handles RichTextBox1.SelectionChanged
        SplitContainer1.Panel1.Invalidate()
    End Sub
    Private Sub RichTextBox1_VScroll(sender As Object, e As EventArgs) Handles RichTextBox1.VScroll
        '表示域改行の場合
        SplitContainer1.Panel1.Invalidate()
    End Sub
    Private Sub RichTextBox1_MouseWheel(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseWheel
        SplitContainer1.Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' "Get" restores position, size, splitter and grid setting, and by default centres the window
    ''' on the primary screen. It also reads the shared space-after and line spacing values. "Save"
    ''' writes the window values back. Both then remove the obsolete RTB1Width value, ignoring the
    ''' error raised when it is already gone.
    ''' </summary>
    Public Sub registrySub(ByRef GetSave As String)

        Select Case GetSave

            Case "Get"

                Me.Top = CInt(GetSetting("TorbeRa.NP", "StrTemplate", "Top", CStr((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)))
                Me.Left = CInt(GetSetting("TorbeRa.NP", "StrTemplate", "Left", CStr((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)))
                Me.Height = CInt(GetSetting("TorbeRa.NP", "StrTemplate", "Height", CStr(Me.Height)))
                Me.Width = CInt(GetSetting("TorbeRa.NP", "StrTemplate", "Width", CStr(Me.Width)))
                SplitContainer1.SplitterDistance = CInt(GetSetting("TorbeRa.NP", "StrTemplate", "SplDistance", CStr(SplitContainer1.SplitterDistance)))
                CheckBox1.Checked = CBool(GetSetting("TorbeRa.NP", "StrTemplate", "Grid", "True"))
                spaceAfterPx = CShort(GetSetting("TorbeRa.NP", "StartUp", "spaceAfterPx", "0"))
                lineSpacing = CShort(GetSetting("TorbeRa.NP", "StartUp", "lineSpacing", "0"))

            Case "Save"

                SaveSetting("TorbeRa.NP", "StrTemplate", "Top", CStr(Me.Top))
                SaveSetting("TorbeRa.NP", "StrTemplate", "Left", CStr(Me.Left))
                SaveSetting("TorbeRa.NP", "StrTemplate", "Height", CStr(Me.Height))
                SaveSetting("TorbeRa.NP", "StrTemplate", "Width", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "StrTemplate", "SplDistance", CStr(SplitContainer1.SplitterDistance))
                SaveSetting("TorbeRa.NP", "StrTemplate", "Grid", CStr(CheckBox1.Checked))

        End Select

        '一時的な
        Try
            DeleteSetting("TorbeRa.NP", "StrTemplate", "RTB1Width")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds the tree: names listed in the order file come first, kept only if their .rtf file
    ''' still exists. Any other .rtf files in the folder are appended in the order the directory
    ''' listing returns them. Each name becomes a node under a fresh root, and the start-up template
    ''' gets images 2/3.
    ''' </summary>
    Private Sub TreeviewInitSub()

        'Treeview1の内容を設定する

        firstTab = GetSetting("TorbeRa.NP", "StrTemplate", "firstTab", "")
        '記録したcsvファイルを開く
        Dim FileNames() As String = Nothing
        Dim cnt As Integer = -1
        If File.Exists(strOrderFile) Then

            Dim myStr As String
            Dim tr As New StreamReader(strOrderFile, Encoding.GetEncoding("shift_jis"))
            '項目を開く   1行ずつ読み込む
            Do While tr.Peek() > -1
                myStr = tr.ReadLine
                ' Names without a file are dropped here, so a template deleted outside the program
                ' disappears from the order on the next save.
                If File.Exists(strTemplateFolder & myStr & ".rtf") Then
                    cnt += 1
                    ReDim Preserve FileNames(cnt)
                    FileNames(cnt) = myStr
                End If

            Loop
            tr.Close()

        End If

        Dim pathName As String = strTemplateFolder
        Dim FileName As String
        For Each FileName In System.IO.Directory.GetFiles(pathName)

            If System.IO.Path.GetExtension(FileName).ToLower() = ".rtf" Then
                'ファイル名（拡張子なし）を取得
                Dim FileTitle As String = System.IO.Path.GetFileNameWithoutExtension(FileName)

                Dim intIdx As Integer

                If FileNames IsNot Nothing Then
                    intIdx = Array.IndexOf(FileNames, FileTitle)
                Else
                    intIdx = -1
                End If

                If intIdx = -1 Then
                    cnt += 1
                    ReDim Preserve FileNames(cnt)
                    FileNames(cnt) = FileTitle    '末尾に加える
                End If

            End If
        Next FileName

        TreeView1.ImageList = ImageList1
        TreeView1.Nodes.Clear()

        rn.Text = "テンプレート"
        ' An empty Name keeps the root out of every lookup by template name and marks it as not a
        ' drop target.
        rn.Name = ""
        rn.ImageIndex = 5
        rn.SelectedImageIndex = 5
        TreeView1.Nodes.Add(rn)

        Dim i As Integer

        If Not FileNames Is Nothing Then
            For i = 0 To FileNames.GetUpperBound(0)
                Dim nd As New TreeNode With {
                    .ImageIndex = CInt(IIf(FileNames(i) = firstTab, 2, 0)),
                    .SelectedImageIndex = CInt(IIf(FileNames(i) = firstTab, 3, 1)),
                    .Text = FileNames(i),
                    .Name = FileNames(i)
                }
                rn.Nodes.Add(nd)
                nd = Nothing
            Next
            TreeView1.ExpandAll()
        End If


    End Sub
    ''' <summary>
    ''' Prepares the editor for a new template. It becomes editable with no modified flag and no
    ''' undo history, gets 8-pixel left and right indents on all text, gets the default font, and
    ''' has the shared character and paragraph settings applied.
    ''' </summary>
    Private Sub RichtextBoxInitSub()

        RichTextBox1.ReadOnly = False
        RichTextBox1.Modified = False
        RichTextBox1.ClearUndo()

        If RichTextBox1.SelectionIndent <> 8 Then
            RichTextBox1.Select(0, Len(RichTextBox1.Text))
            RichTextBox1.SelectionIndent = 8
            RichTextBox1.SelectionRightIndent = 8
            RichTextBox1.Select(0, 0)
        End If
        RichTextBox1.Font = New Drawing.Font(fontName1, CSng(fontSize1))

        Call RTBHankakuSetSub(RichTextBox1)
        Call RTBSpaceAfterSetSub(RichTextBox1)
        Call RTBLineSpaceSetSub(RichTextBox1)

    End Sub
    'ノードをクリックでノードをリッチテキストボックスへ
    Private Sub strTemplateReadSub()

        '実際読み込む
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode Is rn Then    '設定されていなかったら取りやめ
            RichTextBox1.Clear()
            RichTextBox1.ReadOnly = True
            insertBtn.Enabled = False
            copyBtn.Enabled = False
        Else
            Dim FF As String = strTemplateFolder & curTemplateName & ".rtf"

            RichTextBox1.ReadOnly = False

            If File.Exists(FF) Then
                RichTextBox1.LoadFile(FF, RichTextBoxStreamType.RichText)
            Else
                RichTextBox1.Clear()
            End If

            ' A trailing line feed is removed and then appended again through AppendText.
            If RichTextBox1.Text.EndsWith(vbLf) Then
                RichTextBox1.Select(RichTextBox1.TextLength - 1, 1)
                RichTextBox1.SelectedText = ""
                RichTextBox1.AppendText(vbLf)
            End If

            '行間表示の場合
            Call New DarkMode().DarkMode_RichTextBox_Sub_1(DarkMode, RichTextBox1)

            ' Loading counts as an edit for the RichTextBox, so the flag and the undo history are
            ' reset; otherwise switching nodes would rewrite the file, and undo could bring back
            ' the previous template.
            RichTextBox1.Modified = False
            RichTextBox1.ClearUndo()
            insertBtn.Enabled = True
            copyBtn.Enabled = True

        End If

        ssLabel1.Text = ""

    End Sub
    ''' <summary>
    ''' Writes the editor back to its file only when it was modified and a template is open. Saving
    ''' goes through RichtextBox2 with the dark-mode colour conversion, so the display colours in
    ''' RichTextBox1 are never written to disk.
    ''' </summary>
    Private Sub strTemplateSaveSub()    'リッチテキストボックスからノードへ

        If RichTextBox1.Modified AndAlso curTemplateName <> "" Then
            Dim FF As String = strTemplateFolder & curTemplateName & ".rtf"

            If File.Exists(FF) Then
                ' Resetting the attributes to Normal and then to Archive clears a read-only flag
                ' that would make SaveFile fail.
                File.SetAttributes(FF, FileAttributes.Normal)
                File.SetAttributes(FF, FileAttributes.Archive)
            End If
            RichtextBox2.Rtf = RichTextBox1.Rtf
            Call New DarkMode().DarkMode_RichTextBox_Sub_2(DarkMode, RichtextBox2)
            RichtextBox2.SaveFile(FF, RichTextBoxStreamType.RichText)
        End If

    End Sub
    ''' <summary>
    ''' Gives the editor focus only when it is editable.
    ''' </summary>
    Private Sub CaretMoveSub()

        'カレットをタイトルにおいて移動させる
        If RichTextBox1.ReadOnly Then Exit Sub

        RichTextBox1.Select()

    End Sub

    Private Sub toolTipTextSub()
        ToolTip1.SetToolTip(TreeView1, "ノードを右クリックするとコンテキストメニューが開き" & Chr(13) & Chr(10) & _
            "テンプレート名の設定などの操作が可能です")
        ToolTip1.SetToolTip(copyBtn, "開いているテンプレートをクリップボードにコピーする")
        ToolTip1.SetToolTip(insertBtn, "開いているテンプレートをカーソルがあるトピックス、日記本文、徒然ボードのいずれかに挿入する")
        ToolTip1.SetToolTip(closeBtn, "このウィンドウを閉じる")
        ToolTip1.SetToolTip(RichTextBox1, "右クリックするとコンテキストメニューが開き" & Chr(13) & Chr(10) & _
            "フォント変更などの操作が可能です")
        ToolTip1.SetToolTip(CheckBox1, "チェックすると横罫線を表示する")

    End Sub

    ''' <summary>
    ''' Applies one of three stored quick fonts to the selection. Each is stored as seven
    ''' "/"-separated fields: name, size, bold, italic, underline, strikeout and Win32 colour. The
    ''' default "//////" splits into seven empty fields, and an empty name means the default font in
    ''' plain black is used.
    ''' </summary>
    Private Sub OneTouchFontSub(ByVal Idx As Integer)
        Dim FontArray() As String = New String(0) {}

        Select Case Idx

            Case 0

                FontArray = GetSetting("TorbeRa.NP", "OneTouchFont", "Font1", "//////").Split("/"c)

            Case 1

                FontArray = GetSetting("TorbeRa.NP", "OneTouchFont", "Font2", "//////").Split("/"c)

            Case 2

                FontArray = GetSetting("TorbeRa.NP", "OneTouchFont", "Font3", "//////").Split("/"c)

        End Select

        If FontArray(0) = "" Then
            FontArray(0) = fontName1
            FontArray(1) = fontSize1
            FontArray(2) = "0"
            FontArray(3) = "0"
            FontArray(4) = "0"
            FontArray(5) = "0"
            FontArray(6) = ColorTranslator.ToWin32(Color.Black).ToString
        End If

        ' A stored value like "Name/12/1/0/1/0/255" gives a 12-point bold underlined font in the
        ' colour that FromWin32(255) returns, which is red; the size is rounded to a whole number
        ' by CInt.
        Dim newFont As Drawing.Font = New Drawing.Font(FontArray(0), CInt(FontArray(1)))
        If CDbl(FontArray(2)) = 1 Then newFont = New Drawing.Font(newFont, newFont.Style Or FontStyle.Bold)
        If CDbl(FontArray(3)) = 1 Then newFont = New Drawing.Font(newFont, newFont.Style Or FontStyle.Italic)
        If CDbl(FontArray(4)) = 1 Then newFont = New Drawing.Font(newFont, newFont.Style Or FontStyle.Underline)
        If CDbl(FontArray(5)) = 1 Then newFont = New Drawing.Font(newFont, newFont.Style Or FontStyle.Strikeout)

        RichTextBox1.SelectionFont = newFont
        RichTextBox1.SelectionColor = ColorTranslator.FromWin32(CInt(FontArray(6)))

    End Sub

    ''' <summary>
    ''' Shows a help window while the pointer is over the icon; MouseLeave disposes it again.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter

        PictureBox1.Image = My.Resources.OnePointOrange

        fmHelp1 = New frmHelp1

        fmHelp1.syoriLink = 11
        fmHelp1.Show()

    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave

        PictureBox1.Image = My.Resources.OnePointWhite

        fmHelp1.Dispose()
        fmHelp1 = Nothing

    End Sub


    ''' <summary>
    ''' Converts the older scheme, where templates were files named "1.rtf", "2.rtf" and so on and
    ''' their titles were kept as one "/"-separated registry value. Each numbered file is renamed to
    ''' its title unless a file with that title already exists. The registry value is then deleted
    ''' so the conversion runs only once.
    ''' </summary>
    Private Sub TemplateConversionSub()

        Dim tabName As String = GetSetting("TorbeRa.NP", "StrTemplate", "TabName", "")

        If tabName = "" Then Exit Sub

        '゛配列で
        Dim str As String() = Split(tabName, "/")
        Dim InvalChar As Char() = System.IO.Path.GetInvalidFileNameChars()
        Dim i As Integer, ii As Integer, iii As Integer

        For i = 0 To str.GetUpperBound(0)
            ' Empty titles become their own position number, and characters not allowed in file
            ' names become "_". So "Greeting//A?B" turns into "Greeting", "2" and "A_B".
            If str(i) = "" Then
                str(i) = CStr(i + 1)
            End If
            For ii = 1 To str(i).Length
                If Mid(str(i), ii, 1).IndexOfAny(InvalChar) <> -1 Then
                    Mid(str(i), ii, 1) = "_"
                End If
            Next
        Next

        Dim pathName As String = strTemplateFolder
        Dim FileName As String, FileTitle As String
        For Each FileName In System.IO.Directory.GetFiles(pathName)

            If System.IO.Path.GetExtension(FileName).ToLower() = ".rtf" Then
                'ファイル名（拡張子なし）を取得
                FileTitle = System.IO.Path.GetFileNameWithoutExtension(FileName)

                If IsNumeric(FileTitle) Then
                    iii = CInt(FileTitle)
                    ' Only numbers from 1 up to the number of titles are renamed. In the example
                    ' above "1.rtf" becomes "Greeting.rtf" and "3.rtf" becomes "A_B.rtf", while
                    ' "2.rtf" keeps its name because the target already exists.
                    If iii >= 1 And iii <= str.GetUpperBound(0) + 1 Then
                        Dim FileName2 As String = strTemplateFolder & str(iii - 1) & ".rtf"
                        If File.Exists(FileName2) = False Then
                            System.IO.File.SetAttributes(FileName, System.IO.FileAttributes.Normal)
                            System.IO.File.Move(FileName, FileName2)
                        End If
                    End If
                End If
            End If
        Next

        DeleteSetting("TorbeRa.NP", "StrTemplate", "TabName")   'この方が存在しない場合に落ちる


    End Sub


End Class
