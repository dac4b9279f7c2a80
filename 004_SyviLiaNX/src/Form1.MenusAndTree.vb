' Handles the main form's menu, toolbar, tray icon and memo tree actions, and loads and saves
' print page settings in the registry. Menu items and toolbar buttons are routed by item name to
' shared do...Sub helpers, so both paths run the same code. The TreeView mirrors a folder tree on
' disk: nodes tagged "Fold" are directories and other nodes are .dat memo files. Context-menu add,
' rename and delete change disk and tree together, and tree drags are checked before a drop is
' allowed. Form-level fields such as currentMemoPath, memoOpenKey, TempFile, DataFile and
' pr_TextRtf carry state between these handlers, for example between starting an external editor
' and its Exited event.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'メモ保存・印刷設定用---------------------------------------

    Public WithEvents Label1 As System.Windows.Forms.Label

    '印刷設定の読込・保存（ｾｯｼｮﾝｽﾙ）-----------------------------------------------------------
    Private Sub Print_RegistrySub(ByRef Syori As String)
        ' Syori selects the direction: "Get" reads the saved values into
        ' PrintDocument1.DefaultPageSettings and "Save" writes them back under the same keys; any
        ' other text does nothing.
        Select Case Syori
            Case "Get"
                ' The current paper name is the fallback, so when nothing is stored yet the
                ' printer's own default paper stays in effect.
                PaperName = GetSetting("TorbeRa.NP", "Memo", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName) ' レジストリから用紙サイズを取得
                'プリンターの用紙設定
                For Each ps As System.Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                    ' The saved name is matched against the printer's paper list; if no entry
                    ' matches, the paper size is left unchanged.
                    If ps.PaperName = PaperName Then
                        PrintDocument1.DefaultPageSettings.PaperSize = ps
                        Exit For
                    End If
                Next
                ' GetSetting returns text, so the stored "True"/"False" string (default False) is
                ' converted to Boolean on assignment.
                PrintDocument1.DefaultPageSettings.Landscape = GetSetting("TorbeRa.NP", "Memo", "LandScp", False)  ' レジストリから印刷の向きを取得
                'プリンターの用紙余白設定
                PrintDocument1.DefaultPageSettings.Margins.Top = GetSetting("TorbeRa.NP", "Memo", "marginTop", "0")
                PrintDocument1.DefaultPageSettings.Margins.Bottom = GetSetting("TorbeRa.NP", "Memo", "marginBottom", "0")
                PrintDocument1.DefaultPageSettings.Margins.Left = GetSetting("TorbeRa.NP", "Memo", "marginLeft", "0")
                PrintDocument1.DefaultPageSettings.Margins.Right = GetSetting("TorbeRa.NP", "Memo", "marginRight", "0")
            Case "Save"
                ' Margins are integer hundredths of an inch stored as strings; Get converts them
                ' back and uses 0 for any missing key.
                SaveSetting("TorbeRa.NP", "Memo", "marginTop", PrintDocument1.DefaultPageSettings.Margins.Top)
                SaveSetting("TorbeRa.NP", "Memo", "marginBottom", PrintDocument1.DefaultPageSettings.Margins.Bottom)
                SaveSetting("TorbeRa.NP", "Memo", "marginLeft", PrintDocument1.DefaultPageSettings.Margins.Left)
                SaveSetting("TorbeRa.NP", "Memo", "marginRight", PrintDocument1.DefaultPageSettings.Margins.Right)
                SaveSetting("TorbeRa.NP", "Memo", "LandScp", PrintDocument1.DefaultPageSettings.Landscape)
                ' Paper is stored by name only, because Get can restore it only by finding a
                ' same-named entry in the printer's list.
                SaveSetting("TorbeRa.NP", "Memo", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
        End Select

    End Sub

    ''' <summary>
    ''' Only a left click restores the window, using the state kept in WindowStateSave.
    ''' </summary>
    Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            NotifyReturnSub(0)
        End If
    End Sub

    Private Sub cmNotifyReturn_Click(sender As Object, e As EventArgs) Handles cmNotifyReturn.Click
        NotifyReturnSub(0)
    End Sub

    Private Sub cmNotifyMax_Click(sender As Object, e As EventArgs) Handles cmNotifyMax.Click
        NotifyReturnSub(1)
    End Sub

    ''' <summary>
    ''' The tray icon is hidden before closing so it does not stay in the notification area after
    ''' the form is gone.
    ''' </summary>
    Private Sub cmNotifyClose_Click(sender As Object, e As EventArgs) Handles cmNotifyClose.Click
        NotifyIcon1.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Acts only while the tray icon is visible, that is while the form is hidden to the tray;
    ''' wSize 0 restores WindowStateSave and any other value, such as 1 from cmNotifyMax, maximizes.
    ''' </summary>
    Private Sub NotifyReturnSub(wSize As Integer)
        If NotifyIcon1.Visible Then
            Me.Visible = True
            NotifyIcon1.Visible = False
            '最大化されたものを元に戻す
            If wSize = 0 Then
                Me.WindowState = WindowStateSave
            Else
                Me.WindowState = Windows.Forms.FormWindowState.Maximized
            End If

        End If
    End Sub

    ''' <summary>
    ''' Dispatch is by the clicked item's Name, so renaming a menu item in the designer stops its
    ''' case here from matching.
    ''' </summary>
    Private Sub mnFile_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnFile.DropDownItemClicked
        'メニュー・ファイル
        Select Case e.ClickedItem.Name
            Case "mnEnd"
                ' The drop-down is closed first so it does not remain drawn while the form closes.
                mnFile.HideDropDown()
                Me.Close()
            Case "mnFdClose"
                ' Collapsing everything and then expanding only the top node leaves just the first
                ' level of the tree visible.
                TreeView1.CollapseAll()
                TreeView1.TopNode.Expand()
            Case "mnFdOpen"
                TreeView1.ExpandAll()
            Case "mnPreview"
                ' The matching toolbar button shows as pressed only while the helper runs, then is
                ' released.
                tsPreview.Checked = True
                doPreviewSub()
                tsPreview.Checked = False
            Case "mnPageSet"
                tsPageSet.Checked = True
                doPageSetSub()
                tsPageSet.Checked = False
        End Select

    End Sub

    Private Sub mnHensyu_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnHensyu.DropDownItemClicked
        '編集
        Select Case e.ClickedItem.Name
            Case "mnUndo"
                doUndoRedoSub("Undo")
            Case "mnRedo"
                doUndoRedoSub("Redo")
            Case "mnGrid"
                doGridControlSub()
        End Select
    End Sub

    Private Sub mnHojo_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnHojo.DropDownItemClicked
        '補助
        Select Case e.ClickedItem.Name
            Case "mnSearch"
                doSearchSub()
            Case "mnEditor"
                doEditorSub()
            Case "mnShortCut"
                doCreateShortcutSub()
        End Select
    End Sub

    ''' <summary>
    ''' Form2 is shown modally, so tsSettei stays checked until the settings dialog closes.
    ''' </summary>
    Public Sub mnSettei_Click(sender As Object, e As EventArgs) Handles mnSettei.Click
        '設定
        tsSettei.Checked = True
        Form2.ShowDialog()
        tsSettei.Checked = False
    End Sub

    ''' <summary>
    ''' Only these three buttons switch the form cursor to a hand while the pointer is over them;
    ''' MouseLeave restores the default.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles _
        tsSettei.MouseEnter, tsSearch.MouseEnter, tsOnePoint.MouseEnter
        '指カーソル（バルーン表示）
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles _
        tsSettei.MouseLeave, tsSearch.MouseLeave, tsOnePoint.MouseLeave
        'デフォルトカーソルにする（バルーン表示）
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Toolbar counterpart of the menu handlers: each button name maps to the same helper as its
    ''' menu item, so behaviour changes belong in the helpers.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        'メニュー・ボタン
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Me.Close()
            Case "tsClose"
                TreeView1.CollapseAll()
                TreeView1.TopNode.Expand()
            Case "tsOpen"
                TreeView1.ExpandAll()
            Case "tsPreview"
                doPreviewSub()
            Case "tsPageSet"
                doPageSetSub()
            Case "tsUndo"
                doUndoRedoSub("Undo")
            Case "tsRedo"
                doUndoRedoSub("Redo")
            Case "tsGrid"
                doGridControlSub()
            Case "tsSearch"
                doSearchSub()
            Case "tsEditor"
                doEditorSub()
            Case "tsShortCut"
                doCreateShortcutSub()
            Case "tsSettei"
                tsSettei.Checked = True
                Form2.ShowDialog()
                tsSettei.Checked = False
        End Select
    End Sub

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    'グリッドコントロール
    Private Sub doGridControlSub()
        ' Toggles between 0 and 1: 1 becomes 0, and 0 or any other value becomes 1.
        GridFlag = IIf(GridFlag = 1, 0, 1)                      'グリッドつなぎ線引き用
        ' The icon follows the new flag: Grid1_16 when 0, Grid2_16 when 1.
        tsGrid.Image = IIf(GridFlag = 0, _
                       My.Resources.Grid1_16, My.Resources.Grid2_16)  '表示状態
        mnGrid.Image = tsGrid.Image                             'メニューも同じアイコン
        ' Panel2 is repainted at once so its drawing reflects the new GridFlag.
        Panel2.Refresh()

    End Sub
    'メモのショートカット作成
    Private Sub doCreateShortcutSub()

        ' The button stays checked while the confirmation box is open and is cleared whether or
        ' not the user agrees.
        tsShortCut.Checked = True
        If MsgBox("徒然メモのショートカットをデスクトップ上に作成してもいいですか？", vbQuestion + vbYesNo, "徒然メモ") = MsgBoxResult.Yes Then
            createShortCutSub()     'ショートカット作成
        End If
        tsShortCut.Checked = False
    End Sub
    'メモのショートカット作成
    Private Sub createShortCutSub()
        Dim wsh As Object
        Dim sc As Object
        ' WScript.Shell is used late-bound through CreateObject, so the shortcut members below are
        ' resolved at run time and a misspelled member fails only when executed.
        wsh = CreateObject("WScript.Shell")
        Dim DTnam As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' The .lnk goes directly into the current user's desktop folder under a fixed file name;
        ' the target and icon are the program file in the startup folder.
        sc = wsh.CreateShortcut(DTnam & "\徒然メモ.NXへのショートカット.lnk")
        '日記メモへのショートカット作成 
        'リンク先
        sc.targetpath = Application.StartupPath & "\SyviLia.NX.exe"
        'リンクの説明
        sc.description = "徒然メモ.NXへのショートカット"
        '(省略可) アイコンの指定
        sc.iconlocation = Application.StartupPath & "\SyviLia.NX.exe"
        '(省略可) 作業フォルダの設定
        sc.workingdirectory = DTnam
        'ショートカットを保存 
        sc.save()
    End Sub

    '---------------------------------------------------------------
    Private Sub doEditorSub()
        ' One external edit at a time: while a previous editor process is tracked with events
        ' enabled, the call is ignored until pr_TextRtf_Exited clears the field.
        If pr_TextRtf IsNot Nothing AndAlso pr_TextRtf.EnableRaisingEvents Then Exit Sub
        ' memoEditor 0 exports plain text to a .txt file; any other value exports rich text to
        ' .rtf, which decides which associated program the shell opens.
        Select Case memoEditor
            Case 0
                ' GetTempFileName creates an empty .tmp file; ChangeExtension only derives a
                ' sibling path, so two files exist afterwards and both are deleted when the editor
                ' exits.
                TempFile = Path.GetTempFileName()           'file temp作成
                DataFile = Path.ChangeExtension(TempFile, ".txt")
                RichTextBox1.SaveFile(DataFile, RichTextBoxStreamType.PlainText)
            Case Else
                TempFile = Path.GetTempFileName()           'file temp作成
                DataFile = Path.ChangeExtension(TempFile, ".rtf")
                RichTextBox1.SaveFile(DataFile, RichTextBoxStreamType.RichText)
        End Select

        ' Process.Start opens the file with the program associated with its extension.
        pr_TextRtf = Process.Start(DataFile)
        ' With no process object returned there is nothing to track, so the .tmp placeholder is
        ' removed and the method ends.
        If pr_TextRtf Is Nothing Then
            File.Delete(TempFile)
            Exit Sub
        End If
        ' Exited fires only with EnableRaisingEvents on; SynchronizingObject makes the handler run
        ' on the form's UI thread.
        pr_TextRtf.EnableRaisingEvents = True   'ProcessExitedイベントを処理
        '終了イベントを受け取る
        pr_TextRtf.SynchronizingObject = Me
    End Sub

    ''' <summary>
    ''' Releases the process handle and clears pr_TextRtf so doEditorSub accepts a new request, then
    ''' deletes both temporary files.
    ''' </summary>
    Private Sub pr_TextRtf_Exited(sender As Object, e As EventArgs) Handles pr_TextRtf.Exited
        pr_TextRtf.Close()
        pr_TextRtf = Nothing
        File.Delete(TempFile)
        File.Delete(DataFile)
    End Sub

    '---------------------------------------------------------------
    '検索
    Private Sub doSearchSub()
        'ShowDialogでフォームを表示する
        Dim fr As New frmSearch
        ' The search form is modal; ShowDialog does not dispose a form on close, hence the
        ' explicit Dispose.
        fr.ShowDialog()
        'フォームを破棄する
        fr.Dispose()

    End Sub

    'TreeViewノードマウスクリック
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' Clicks are ignored until LoadSw is set.
        If LoadSw = False Then Exit Sub
        ' RichTextBox1 の変更を揮発させる
        Md暗号化復号化.encryptSub(RichTextBox1)
        ' Undo history is cleared after the current text is handed to encryptSub, so undo cannot
        ' reach into the previously shown memo.
        doUndoRedoSub("Clear")
        ' マウスが置かれている所の TreeNode を取得して選択
        TreeView1.SelectedNode = e.Node
        ' Tag "Fold" marks a folder: editing is disabled and the status bar shows the folder path;
        ' any other node is read as a memo.
        If e.Node.Tag = "Fold" Then
            EnableChangeSub(False)
            ssLabel1.Text = GetFullPath("folder", e.Node)
        Else
            EnableChangeSub(True)
            memoReadSub(e.Node) ' メモ読込
            ssLabel1.Text = GetFullPath("file", e.Node)
        End If

        ' クリックされたマウスボタンが左の場合
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            ' 起動時に最初にメモが読み込まれた時、メモ読込でメモの先頭にフォーカスを移した場合そ
            ' の後の左クリックでカーソル位置が先頭に移されなくなるため末尾にカーソルを移動／フ
            ' ォーカス
            RichTextBox1.SelectionStart = IIf(memoPosition = 0, RichTextBox1.Rtf.Length, 0)
            ' With memoPosition 0 the caret is placed at the RTF length, a position at or past the
            ' end of the text, and otherwise at the start, before the text box gets focus.
            RichTextBox1.Focus()

            ' クリックされたマウスボタンが右の場合
        ElseIf (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then
            ' コンテキストメニューの表示
            ContextMenuStrip1.Show(TreeView1, New Point(e.X, e.Y))
        End If

    End Sub

    '折り畳みアイコン（開）
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        ' SelectedImageIndex is set to the same image so a selected folder shows the matching open
        ' or closed icon.
        e.Node.ImageIndex = FolderIcon_Open
        e.Node.SelectedImageIndex = e.Node.ImageIndex
    End Sub

    '折り畳みアイコン（閉）
    Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
        e.Node.ImageIndex = FolderIcon_Close
        e.Node.SelectedImageIndex = e.Node.ImageIndex

    End Sub
    'コンテクストメニュー・オープン
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' A right click does not select a node by itself, so the node under the pointer is
        ' selected here and the menu items act on it.
        TreeView1.SelectedNode = _
                TreeView1.GetNodeAt(TreeView1.PointToClient(System.Windows.Forms.Cursor.Position))
        ' Over empty space the menu still opens, with item states left as they were.
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        If TreeView1.SelectedNode.Tag = "Fold" Then
            cmFolderAdd.Enabled = True
            cmMemoAdd.Enabled = True
            ' The root folder, recognized by its fixed label text, cannot be renamed or deleted.
            cmHenko.Enabled = IIf(TreeView1.SelectedNode.Text = "徒然メモ", False, True)
            cmDelete.Enabled = cmHenko.Enabled
            cmFirstOpen.Enabled = False
        Else
            cmFolderAdd.Enabled = False
            cmMemoAdd.Enabled = False
            cmHenko.Enabled = True
            cmDelete.Enabled = True
            ' Marking a memo as first-open is offered only when its path differs from the stored
            ' memoOpenKey.
            cmFirstOpen.Enabled = IIf(GetFullPath("file", TreeView1.SelectedNode) _
                                      <> memoOpenKey, True, False)
        End If
        ' Reset is disabled when memoOpenKey is empty; a Nothing string also compares equal to ""
        ' in VB, so it is disabled then too.
        cmReset.Enabled = IIf(memoOpenKey = "", False, True)

    End Sub

    'フォルダー追加
    Private Sub cmFolderAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmFolderAdd.Click
        ' The directory is created on disk at once under the name from CatNameCreateSub, so the
        ' label edit that follows acts as a rename of an existing folder.
        Dim fN As String = CatNameCreateSub(GetFullPath("folder", TreeView1.SelectedNode))
        Directory.CreateDirectory(GetFullPath("folder", TreeView1.SelectedNode) & "\" & fN)

        Dim fdNode As New TreeNode
        With fdNode
            .ImageIndex = FolderIcon_Close
            .SelectedImageIndex = FolderIcon_Close
            .Text = fN
            .Tag = "Fold"
        End With

        TreeView1.SelectedNode.Nodes.Add(fdNode)
        TreeView1.SelectedNode.Expand()
        TreeView1.LabelEdit = True
        ' BeginEdit needs LabelEdit on; treeView1_AfterLabelEdit turns it off again after a
        ' successful rename.
        fdNode.BeginEdit()

    End Sub

    'メモ追加
    Private Sub cmMemoAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmMemoAdd.Click
        Dim mN As String = SheetNameCreateSub(TreeView1.SelectedNode)
        ' encryptSub below writes the new memo's file at once, so the label edit can rename it.
        Dim mP As String = GetFullPath("folder", TreeView1.SelectedNode) & "\" & mN & ".dat"
        '新規メモ読込
        updateMemoSw = True                 '更新スイッチON
        ' currentMemoPath is set before encryptSub runs so that call works on the new memo's path.
        currentMemoPath = mP                 '選択したノードのメモパス
        EnableChangeSub(True)
        RichTextBox1.Clear()                'テキストをクリア
        ' The font is set before RTBLineSpaceSetSub applies lineSpace, so the new memo starts with
        ' the configured format.
        RichTextBox1.Font = New Font(memoFontName2, memoFontSize2) 'フォント設定後の
        RichTextBox1.Visible = True
        RTBLineSpaceSetSub(RichTextBox1, lineSpace)                 '行間を設定
        ' RichTextBox1 の変更を揮発させる
        Md暗号化復号化.encryptSub(RichTextBox1)
        doUndoRedoSub("Clear")
        ' Label1 shows the generated name until the user renames the node.
        Label1.Text = mN

        Dim mmNode As New TreeNode
        With mmNode
            .ImageIndex = MemoIcon_Normal
            .SelectedImageIndex = MemoIcon_Normal
            .Text = mN
            ' Tag "File" marks a memo; the tree code tests for "Fold" and treats every other tag
            ' as a memo.
            .Tag = "File"
        End With

        TreeView1.SelectedNode.Nodes.Add(mmNode)
        TreeView1.SelectedNode.Expand()
        TreeView1.LabelEdit = True
        mmNode.BeginEdit()

    End Sub

    'フォルダー変更
    Private Sub cmHenko_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmHenko.Click
        Dim nd1 As TreeNode = TreeView1.SelectedNode

        ' The root node has no parent and is never renamed; an edit already in progress is not
        ' restarted.
        If Not (nd1 Is Nothing) AndAlso Not (nd1.Parent Is Nothing) Then
            If nd1.IsEditing = False Then
                TreeView1.LabelEdit = True
                nd1.BeginEdit()

            End If
        End If

    End Sub

    'ファイル名の変更（フォルダー、ファイル共通）
    Private Sub treeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit
        ' キャンセルですか?
        If e.Label Is Nothing OrElse e.Label.Length = 0 Then
            ' 編集を取り消す
            e.CancelEdit = True
            ' A cancelled or emptied label leaves the name unchanged and keeps the node selected.
            TreeView1.SelectedNode = e.Node
            Exit Sub
        End If

        ' During this event e.Node.Text still holds the old name; the new one is only in e.Label.
        Dim nNameBefore As String = e.Node.Text     '変更前のノード名
        Dim nNameAfter As String = e.Label          '変更後のノード名
        Dim nFromFileName As String
        Dim nToFileName As String
        Dim sworCheck As Short

        ' Folders map to directories and memos to .dat files; sworCheck 1 or 2 tells
        ' memoNameCheckSub which kind of duplicate to look for.
        If e.Node.Tag = "Fold" Then
            sworCheck = 1
            nFromFileName = GetFullPath("folder", e.Node.Parent) & "\" & e.Node.Text
            nToFileName = GetFullPath("folder", e.Node.Parent) & "\" & nNameAfter
        Else
            sworCheck = 2
            nFromFileName = GetFullPath("folder", e.Node.Parent) & "\" & e.Node.Text & ".dat"
            nToFileName = GetFullPath("folder", e.Node.Parent) & "\" & nNameAfter & ".dat"
        End If

        '重複フォルダー名またはメモ名の発生
        '両方を同じ関数にする（フォルダー時はフォルダーのみ、メモ時はメモのみの重複チェックとする）
        If memoNameCheckSub(sworCheck, nNameAfter, nToFileName) Then  'ｺｰﾄﾞ整理20160308
            ' On a duplicate the edit is cancelled and restarted at once, so the user stays in
            ' edit mode until choosing a free name or cancelling.
            e.CancelEdit = True
            TreeView1.LabelEdit = True
            e.Node.BeginEdit()
            Exit Sub

        End If

        '文字列の比較
        If nNameAfter = nNameBefore Then
            ' 編集を取り消す
            e.CancelEdit = True
            ' An unchanged name touches no files.
            Exit Sub

        Else
            ' ノードのラベルを更新
            e.Node.EndEdit(False)       '編集モードを解除
            ' After ending the edit the text is assigned by hand, and LabelEdit is switched off so
            ' plain clicks do not start editing.
            TreeView1.LabelEdit = False
            e.Node.Text = nNameAfter
            ' RichTextBox1 の変更を揮発させる
            Md暗号化復号化.encryptSub(RichTextBox1)
            doUndoRedoSub("Clear")

            If e.Node.Tag = "Fold" Then
                ' Rename moves the directory with all its contents, so stored paths pointing
                ' inside it are rewritten.
                Rename(nFromFileName, nToFileName)          'フォルダーの変更（中にメモがあっても処理）
                ' The trailing backslash keeps siblings out: renaming C:\m\A to C:\m\B turns
                ' C:\m\A\x.dat into C:\m\B\x.dat, while C:\m\AB\y.dat does not match.
                If currentMemoPath IsNot Nothing AndAlso currentMemoPath.StartsWith(nFromFileName & "\") Then
                    currentMemoPath = nToFileName & currentMemoPath.Substring(nFromFileName.Length)
                End If
                If memoOpenKey IsNot Nothing AndAlso memoOpenKey.StartsWith(nFromFileName & "\") Then
                    memoOpenKey = nToFileName & memoOpenKey.Substring(nFromFileName.Length)
                End If
            Else
                ' A memo rename moves its .dat file and sets currentMemoPath to the new file.
                File.Move(nFromFileName, nToFileName)       'ファイル名を変更
                currentMemoPath = nToFileName               'オープンしたメモのパスを変更
                RichTextBox1.Focus()
                Label1.Text = nNameAfter
            End If
        End If
        TreeView1.SelectedNode = e.Node                     '選択ノードを最新にする2015/5/31

    End Sub

    'フォルダーまたはメモ名の削除
    Private Sub cmDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmDelete.Click
        Dim nd1 As TreeNode = TreeView1.SelectedNode
        ' For folders the prompt adds a line warning that its contents are deleted too.
        Dim msgAdd As String = IIf(nd1.Tag = "Fold", vbCrLf & "サブフォルダ・ファイルも削除されます", "")
        If MsgBox("「" & nd1.Text & "」を削除してもいいですか？" & msgAdd, _
                  vbQuestion + vbYesNo, "徒然メモ") = MsgBoxResult.Yes Then

            If nd1.Tag = "Fold" Then
                ' The delete is recursive, so subfolders and memos go with the folder.
                Directory.Delete(GetFullPath("folder", nd1), True)  'フォルダーの削除
            Else
                File.Delete(GetFullPath("file", nd1))               'ファイル（メモ）を削除
            End If

            ' The node is removed only after the disk delete; if that throws, the tree is left
            ' unchanged.
            TreeView1.SelectedNode.Remove()                         'Treeノードの削除
            TreeView1.Focus()
            Label1.Visible = False                                  'ファイル名ラベルの隠蔽

        End If
    End Sub

    'ファイルのオープン
    Private Sub cmFirstOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmFirstOpen.Click
        ' Icons are reset first, then the selected memo gets the open icon and its full path
        ' becomes memoOpenKey.
        allNodeRecursiveSub(TreeView1.Nodes(0))                     'すべてのアイコンノードをクローズに
        TreeView1.SelectedNode.ImageIndex = MemoIcon_Open           'ファイルをオープンアイコンに変更
        TreeView1.SelectedNode.SelectedImageIndex = _
                                    TreeView1.SelectedNode.ImageIndex
        memoOpenKey = GetFullPath("file", TreeView1.SelectedNode)

    End Sub

    'すべてのファイルアイコンをクローズまたは隠蔽キーのクリア
    Public Sub cmReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmReset.Click
        ' Same icon reset as cmFirstOpen, then memoOpenKey is emptied, which disables this item
        ' the next time the menu opens.
        allNodeRecursiveSub(TreeView1.Nodes(0))                     'すべてのアイコンノードをクローズに
        memoOpenKey = ""                                            'メモの隠蔽キーをクリア

    End Sub

    'ノードをドラッグ対象
    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        nodeSave = e.Item
        e.Item.BackColor = Color.LightBlue      'ドラッグ元はブルーにして目立たせる
        ' DoDragDrop blocks until the drag ends, so SourceControl marks this tree as the source
        ' only for that time; DragOver uses it to ignore drags from elsewhere.
        SourceControl = sender
        TreeView1.DoDragDrop(e.Item, DragDropEffects.Copy)
        SourceControl = Nothing
    End Sub

    'メモノードをドロップターゲット（転送先）
    Private Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver

        'メモのドラッグではない
        If SourceControl IsNot sender Then Exit Sub

        '移動の禁止
        e.Effect = DragDropEffects.None
        ' ターゲットノードを選択解除
        TreeView1.SelectedNode = Nothing
        ' ドラッグされているデータが TreeNode でなければ、終了する
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then Exit Sub

        ' Drag coordinates are screen-based and are converted to tree client coordinates before
        ' hit-testing.
        Dim p As Point = DirectCast(sender, TreeView).PointToClient(New Point(e.X, e.Y))

        ' ドロップ先の TreeNode を取得する
        Dim node As TreeNode = DirectCast(sender, TreeView).GetNodeAt(p.X, p.Y)
        ' ドロップ先にノードがない場合は、終了する
        If node Is Nothing Then Exit Sub

        ' ドラッグされた TreeNode の親であるか、自分である場合は、終了する
        If node.Tag <> "Fold" Then Exit Sub
        Dim sourceNode As TreeNode = DirectCast(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        ' Dropping into the folder the node already sits in is refused.
        If node Is sourceNode.Parent Then Exit Sub

        '自己コピーの禁止
        If sourceNode.Tag = "File" Then
            ' A memo may go onto any other folder; only folder drags need the ancestry checks
            ' below.
            e.Effect = DragDropEffects.Copy
            Exit Sub
        End If
        ' A folder cannot be dropped onto itself.
        If node Is sourceNode Then Exit Sub

        ' Full paths decide ancestry: the drop is refused when the target lies inside the source
        ' folder.
        Dim cFSorce As String = GetFullPath("folder", sourceNode)
        Dim cFTarget As String = GetFullPath("folder", node)

        '自己のフォルダーへのコピーの禁止
        If cFSorce <> Strings.Left(cFTarget, Len(cFSorce)) Then
            ' The target path does not start with the source path, so the folders are unrelated
            ' and the drop is allowed.
            e.Effect = DragDropEffects.Copy
        Else
            ' Prefix matched: source C:\m\A (6 characters) and target C:\m\AB give character 7 =
            ' "B", a sibling, so the target expands and the drop is allowed; target C:\m\A\s gives
            ' "\", a descendant, so Effect stays None.
            If Mid(cFTarget, Len(cFSorce) + 1, 1) <> "\" Then
                node.Expand()
                e.Effect = DragDropEffects.Copy
            End If
        End If

    End Sub

End Class
