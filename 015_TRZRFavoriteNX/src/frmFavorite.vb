' Lets the user file diary entries, each named by a date-and-page string, into a tree of folders
' that is read from and written back to an XML file in the program's data folder. On load the form
' reads its switches and colors from the registry, builds the TreeView from the XML document,
' copies the file to a backup and restores the window size, splitter width and last open folder.
' On close it regenerates the XML only if an edit set updateFlag, then saves geometry and the open
' folder and deletes the backup. Nodes carry a Tag of Root, Folder or Date, and the context menu,
' drag-and-drop and XML conversion all branch on that tag. The wNode field is shared scratch state
' for the recursive helpers, so each caller clears it before use.
Option Explicit On

Imports TRZR_ClassLibrary
Imports Microsoft.Win32
Imports System.Xml
Imports TorbeRaPopup.NX
Imports System.Text
Imports System.IO

Namespace Global.TorbeRaPopup.NX
Public Class frmFavorite
    ''' <summary>
    ''' Read from the StartUp PATH setting; the XML and backup file names are appended to it with no
    ''' separator, so it must already end in one for the files to land inside that folder.
    ''' </summary>
    Dim TRZR_Path As String

    'お気に入りXMLファイル処理関係
    Dim Tab2PageSu As Int32
    ''' <summary>
    ''' Both paths are set in Load. The backup is copied right after the tree is built, copied back
    ''' by favoriteXmlRebuildSub when a rebuild fails, and deleted on close.
    ''' </summary>
    Dim favoriteXmlFile As String
    Dim favoriteXmlBackupFile As String
    ''' <summary>
    ''' The document is created in favoriteXmlInitializeSub and reused by favoriteXmlRebuildSub to
    ''' parse and save the regenerated text. xmlFvRoot stays Nothing when reading fails, which
    ''' leaves the tree with only its root.
    ''' </summary>
    Dim xmlFvDoc As System.Xml.XmlDocument
    Dim xmlFvRoot As XmlElement
    ''' <summary>
    ''' Shared buffer for favoriteXmlRebuildSub and the recursive XmlStructureSub; every level
    ''' appends to this one field, so it is recreated at the start of each rebuild.
    ''' </summary>
    Dim strXml As StringBuilder

    'お気に入り一覧用treeview用アイコン
    Private ReadOnly FolderIcon_Close As Integer = 2
    Private ReadOnly FolderIcon_Open As Integer = 3
    Private ReadOnly MemoIcon_Normal As Integer = 4

#Region "ベースカラー関係"
    ''' <summary>
    ''' MainBgColor comes from the registry in registrySub; the other four are derived from it
    ''' through BaseColorComp in Load.
    ''' </summary>
    Dim MainBgColor As Color
    Dim BaseColor As Color
    Dim BaseMiddleColor As Color
    Dim BaseMiddleColor2 As Color
    Dim BaseLightColor As Color
#End Region
#Region "FORMのサイズ、位置関係"
    ''' <summary>
    ''' Both are -1 when no position has been saved yet, and Load treats that as a request to center
    ''' the form.
    ''' </summary>
    Dim meTop As Int32
    Dim meLeft As Int32
    ''' <summary>
    ''' Tree width used while the help panel is visible; stored by the splitter handler, not by
    ''' FormSizeLocationSub.
    ''' </summary>
    Dim TreeviewWidth As Integer
    ''' <summary>
    ''' Accordion mode from the check box: when True, opening a folder closes the others, and the
    ''' last open folder is restored the next time the form is shown.
    ''' </summary>
    Dim OpenSw As Boolean
    ''' <summary>
    ''' True means the tree filled the whole window, with the help panel hidden, when the setting
    ''' was last saved.
    ''' </summary>
    Dim ExpandSw As Boolean
    ''' <summary>
    ''' FullPath, including the root text, of the folder that was open when the form last closed;
    ''' empty when none was recorded.
    ''' </summary>
    Dim OpenNodeText As String
#End Region
#Region "変数取り扱い関係"
    ''' <summary>
    ''' Stored through CDate and CStr, so any string CDate accepts becomes the current culture's
    ''' date text; Load parses it again for Label1.
    ''' </summary>
    Dim crDate As String        '日付
    Dim crTab As Integer
    ''' <summary>
    ''' Rebuilt on every mouse-up in the tree as date plus "#" plus page, for example "yyyy/MM/dd#1"
    ''' for tab 0. That is 12 characters, which is why the add and comment handlers compare or cut
    ''' the first 12.
    ''' </summary>
    Dim DataStr As String
    ''' <summary>
    ''' Node being dragged, kept so DragLeave can clear its highlight.
    ''' </summary>
    Dim nodeSave As TreeNode
    ''' <summary>
    ''' False until Shown finishes; the expand, collapse and splitter handlers ignore events until
    ''' then.
    ''' </summary>
    Dim LoadSw As Boolean
#End Region
    ''' <summary>
    ''' データベースが更新された場合はXMLファィルも再構築する
    ''' </summary>
    ''' <remarks></remarks>
    Dim updateFlag As Boolean

    ''' <summary>
    ''' Must be set before the form is shown, and must hold a valid date, because Load converts
    ''' crDate with CDate again.
    ''' </summary>
    Public WriteOnly Property argDate() As String
        Set(ByVal 値 As String)
            crDate = CStr(CDate(値))
        End Set
    End Property

    Public WriteOnly Property argTab() As Integer
        Set(ByVal 値 As Integer)
            crTab = 値
        End Set
    End Property

    'その日のトピックス（コメントをつけて登録する時の初期値）
    Dim crTopics As String = ""
    ''' <summary>
    ''' Becomes the default text of the comment box when an entry is registered with a comment.
    ''' </summary>
    Public WriteOnly Property argTopics() As String
        Set(ByVal 値 As String)
            crTopics = 値
        End Set
    End Property

    ''' <summary>
    ''' Order matters: registrySub runs first because the path, color and switches it reads feed
    ''' every later step, and favoriteXmlInitializeSub must run before FolderInitDispSub, which
    ''' reads xmlFvRoot.
    ''' </summary>
    Private Sub frmFavorite_Load(
                    ByVal sender As System.Object,
                    ByVal e As System.EventArgs
                ) Handles MyBase.Load

        '読み込み終わっているか？
        LoadSw = False

        registrySub()

        Dim [myBase] = New BaseColorComp(MainBgColor, "render")
        BaseColor = [myBase].BaseColorPro
        BaseMiddleColor = [myBase].BaseMiddleColorPro
        BaseMiddleColor2 = [myBase].BaseMiddleColor2Pro
        BaseLightColor = [myBase].BaseLightColorPro
        BackColor = BaseMiddleColor2

        ' Setting Checked from code does not raise MouseClick, so this does not save OpenSw again.
        CheckBox1.Checked = OpenSw

        ' These labels are the source of DataStr; the tab index is zero-based, so tab 0 is shown
        ' as page 1.
        Label1.Text = CDate(crDate).ToString("yyyy/MM/dd")
        Label3.Text = CStr(crTab + 1)

        favoriteXmlFile = TRZR_Path & "favoriteXmlFile.xml"
        favoriteXmlBackupFile = TRZR_Path & "favoriteXmlBackupFile.txt"

        'サイズ及び位置を復元
        FormSizeLocationSub("get")
        If meTop = -1 Then
            ' Centers on the primary working area; for a width of 1920 and a form 600 wide, Left
            ' becomes 960 - 300 = 660.
            Me.Left = CInt(Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2)
            Me.Top = CInt(Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2)
        Else
            Me.Location = New System.Drawing.Point(meLeft, meTop) '新しい位置を設定
        End If

        'お気に入りXMLファイル処理
        favoriteXmlInitializeSub()
        ' Sorted is set before the nodes are added, so each node is placed in order as it is
        ' inserted.
        TreeView1.Sorted = True
        FolderInitDispSub()

        '一番上の「お気に入り」フォルダが開かれるようにする
        TreeView1.Nodes.Item(0).Expand()

        'お気に入りファイルの緊急用のバックアップファイルを作成する
        Try
            ' Overwrites any older backup. Errors are ignored so a missing or locked file does not
            ' stop the form from opening, but then no backup exists for a failed rebuild to
            ' restore.
            File.Copy(favoriteXmlFile, favoriteXmlBackupFile, True)
        Catch ex As Exception
        End Try
        ' ExpandSub toggles, so passing ">" when ExpandSw is True ends in the full-width tree with
        ' a "<" button, and passing "<" shows the help panel; either way the saved state is
        ' reproduced.
        ExpandBtn.Text = CStr(IIf(ExpandSw = True, ">", "<"))
        ExpandSub(ExpandBtn.Text)

        Label5.Text = vbCrLf & "1.最上位の「お気に入り」フォルダの下にサブフォルダを作り、そこに日記を登録します。登録した日記はポップアップビューアで閲覧することができます。これらの操作は右クリックすると開くコンテキストメニューから行ないます。" & vbCrLf & vbCrLf &
                  "2.登録操作は登録先のフォルダ上で開いたコンテキストメニューから行ない、コメントをつけない状態とつけた状態のいずれかを選択できます。登録した日記は日付とページを示す文字列で表します。例えば｢2023/03/31#1｣は3/31の1ページ目という意味です｡" & vbCrLf & vbCrLf &
                  "3.この画面はメイン画面のメニュー、入力域のコンテキストメニュー、及び全文検索結果から開くことができます。" & vbCrLf & vbCrLf &
                  "4.フォルダは階層構造にでき、名前の変更、削除もできます。" & vbCrLf & vbCrLf &
                  "5.日記は複数のフォルダへ重複して登録することができます。" & vbCrLf & vbCrLf &
                  "6.フォルダも日記を示す文字列もドラグ＆ドロップ操作により他の場所へ移動することができます｡" & vbCrLf & vbCrLf &
                  "7.画面下のチェックボックスにチェックすると、あるフォルダを開くと他の開いていたフォルダが自動的に閉じるようになり、この画面を開いた時には直前に閉じた時の状態が復元されます。" & vbCrLf & vbCrLf &
                  "8.左右の領域は境界部分をドラグして変更することができます。"
        ' Reset after favoriteXmlInitializeSub set it, so only edits made after loading cause the
        ' file to be rewritten at close.
        updateFlag = False
    End Sub

    Private Sub frmFavorite_MouseMove(
                    ByVal sender As Object,
                    ByVal e As System.Windows.Forms.MouseEventArgs
                ) Handles MyBase.MouseMove
        '画面全体にフォーカスを設定して、マウスポインタが 
        '移動した時にコントロールが MouseLeave イベントを 
        '発生できるようにします
        MyBase.Select()
    End Sub

    Private Sub frmFavorite_Resize(
                    ByVal sender As Object,
                    ByVal e As System.EventArgs
                ) Handles MyBase.Resize
        ' "<" means the tree fills the window, so it keeps following the client width; while the
        ' help panel shows, the tree keeps its own width.
        If ExpandBtn.Text = "<" Then
            TreeView1.Width = ClientSize.Width
        End If
    End Sub

    ''' <summary>
    ''' The open folder is restored while LoadSw is still False, so BeforeExpand neither swaps icons
    ''' nor collapses other folders during the restore; setting LoadSw at the end turns those
    ''' handlers on.
    ''' </summary>
    Private Sub frmFavorite_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ''レイアウト処理中のちらつきが起きないように、ここで表示する
        If OpenSw = True Then
            ' OpenNodeText is matched against each folder's FullPath by NodeExpandSub.
            If OpenNodeText <> "" Then
                NodeExpandSub(TreeView1.Nodes.Item(0))
            Else
                TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
            End If
        End If

        Label5.BackColor = BaseLightColor
        Panel1.BackColor = BaseLightColor
        Panel2.BackColor = BaseLightColor
        LoadSw = True

    End Sub

    ''' <summary>
    ''' The rebuild runs before the backup is deleted, so a failed rebuild can still copy the backup
    ''' back over the XML file.
    ''' </summary>
    Private Sub frmFavorite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ''データベースが更新された場合はXMLファィルも再構築する
        If updateFlag = True Then
            favoriteXmlRebuildSub()
        End If

        'サイズ及び位置を記憶させる
        FormSizeLocationSub("set")

        '先にレジストリ上の設定を削除してから…
        Dim regkey1 As RegistryKey

        regkey1 = Registry.CurrentUser.OpenSubKey _
            ("Software\VB And VBA Program Settings\TorbeRa.NP\Favorite", True)
        ' These values sit in the same key that SaveSetting uses for the
        ' "TorbeRa.NP"/"Favorite" settings. With False, a value that is absent is not an error.
        If regkey1 IsNot Nothing Then
        ' The form's own position is saved under meLeft and meTop, so deleting Left and Top here
        ' leaves it intact.
        regkey1.DeleteValue("Handle", False)
        regkey1.DeleteValue("Date_Page", False)
        regkey1.DeleteValue("Left", False)
        regkey1.DeleteValue("Top", False)

        'キーを閉じる
        regkey1.Close()
        End If

        'お気に入りファイルの緊急用のバックアップファイルを削除する
        If File.Exists(favoriteXmlBackupFile) = True Then
            File.Delete(favoriteXmlBackupFile)
        End If

        ' ExpandNodeGetSub leaves in wNode the last expanded folder met in a depth-first walk, and
        ' its FullPath is what the next Shown looks for; outside accordion mode the value is
        ' cleared.
        If OpenSw = True Then
            wNode = Nothing
            ExpandNodeGetSub(TreeView1.Nodes(0))
            If wNode Is Nothing Then
                SaveSetting("TorbeRa.NP", "Favorite", "OpenNode", "")
            Else
                SaveSetting("TorbeRa.NP", "Favorite", "OpenNode", wNode.FullPath)
            End If
        Else
            SaveSetting("TorbeRa.NP", "Favorite", "OpenNode", "")
        End If

    End Sub

    Private Sub Splitter1_SplitterMoved(
                    ByVal sender As System.Object,
                    ByVal e As System.Windows.Forms.SplitterEventArgs
                    ) Handles Splitter1.SplitterMoved
        ' Only moves made after Shown are stored, so width changes made while the form is set up
        ' are not saved as the user's choice.
        If LoadSw = True Then
            TreeviewWidth = TreeView1.Width
            SaveSetting("TorbeRa.NP", "Favorite", "TreeviewWidth", CStr(TreeviewWidth))
        End If
    End Sub

    ''' <summary>
    ''' In accordion mode this first collapses every expanded top-level folder except the one
    ''' containing e.Node, then collapses expanded sibling folders of e.Node. With A\X open, opening
    ''' B collapses A; opening A\Y collapses A\X but keeps A open.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(
                sender As Object,
                e As TreeViewCancelEventArgs
            ) Handles TreeView1.BeforeExpand
        If LoadSw = True Then
            e.Node.ImageIndex = FolderIcon_Open
            e.Node.SelectedImageIndex = FolderIcon_Open
            If OpenSw = True Then
                allNodeCollapseSub(TreeView1.Nodes(0), e.Node)
                ' The root has no Parent, so the sibling pass is skipped for it.
                If e.Node.Tag <> "Root" Then
                    For Each n As TreeNode In e.Node.Parent.Nodes
                        If n.Tag = "Folder" Then
                            If n IsNot e.Node Then
                                If n.IsExpanded = True Then
                                    n.Collapse()
                                End If
                            End If
                        End If
                    Next n
                End If
            End If
        End If

    End Sub

    Private Sub TreeView1_BeforeCollapse(
                sender As Object,
                e As TreeViewCancelEventArgs
            ) Handles TreeView1.BeforeCollapse
        If LoadSw = True Then
            e.Node.ImageIndex = FolderIcon_Close
            e.Node.SelectedImageIndex = FolderIcon_Close
        End If
    End Sub

    Private Sub frmFavorite_KeyDown(
                    ByVal sender As Object,
                    ByVal e As System.Windows.Forms.KeyEventArgs
                ) Handles MyBase.KeyDown
        'ESCキーで終了
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub ExitBtn_Click(
                    ByVal sender As System.Object,
                    ByVal e As System.EventArgs
                ) Handles ExitBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' MouseClick rather than CheckedChanged, so only a user click updates the switch, and the new
    ''' value is written to the registry at once.
    ''' </summary>
    Private Sub CheckBox1_MouseClick(
            sender As Object,
            e As System.Windows.Forms.MouseEventArgs
        ) Handles CheckBox1.MouseClick
        OpenSw = CheckBox1.Checked
        SaveSetting("TorbeRa.NP", "Favorite", "OpenSw", CStr(CheckBox1.Checked))
    End Sub

    ''' <summary>
    ''' DataStr is rebuilt here so the add handlers use the current labels; the node under the
    ''' pointer becomes the selection on any button, or Nothing over empty space.
    ''' </summary>
    Private Sub TreeView1_MouseUp(
                sender As Object,
                e As System.Windows.Forms.MouseEventArgs
            ) Handles TreeView1.MouseUp
        '押されたボタンが右ボタンの時、右クリックメニューを表示する
        If Label1.Text <> "" Then
            DataStr = CDate(Label1.Text).ToString("yyyy/MM/dd") & "#" & Label3.Text
        Else
            DataStr = ""
        End If
        TreeView1.SelectedNode = TreeView1.GetNodeAt(e.X, e.Y)
        If Not IsNothing(TreeView1.SelectedNode) Then
            ' 押されたボタンが右ボタンの時、右クリックメニューを表示する
            If e.Button = MouseButtons.Right Then
                ' Root and folders: adding is disabled on the node whose text is "お気に入り" and when
                ' no date is given, and rename and delete are disabled on that node.
                If TreeView1.SelectedNode.Tag = "Root" Or TreeView1.SelectedNode.Tag = "Folder" Then
                    csAdd.Enabled = CBool(IIf(TreeView1.SelectedNode.Text = "お気に入り" OrElse Label1.Text = "", False, True))
                    csAdd2.Enabled = csAdd.Enabled
                    csFolderAdd.Enabled = True
                    csHenko.Enabled = CBool(IIf(TreeView1.SelectedNode.Text = "お気に入り", False, True))
                    csComment.Enabled = False
                    csDelete.Enabled = csHenko.Enabled
                    csPopup.Enabled = False
                    csFolderOpen.Enabled = True
                    csFolderClose.Enabled = True
                    csAdd.Text = "コメント無しで登録する"
                    csAdd2.Text = "コメントをつけて登録する"
                    ' The captions show the exact string that will be added.
                    If csAdd.Enabled Then csAdd.Text = "コメント無しで" & DataStr & "の日記を登録する"
                    If csAdd2.Enabled Then csAdd2.Text = "コメントをつけて" & DataStr & "の日記を登録する"
                Else
                    ' Date nodes allow only comment editing, deletion and the popup viewer.
                    csAdd.Enabled = False
                    csAdd2.Enabled = False
                    csFolderAdd.Enabled = False
                    csHenko.Enabled = False
                    csComment.Enabled = True
                    csDelete.Enabled = True
                    csPopup.Enabled = True
                    csFolderOpen.Enabled = False
                    csFolderClose.Enabled = False
                    ' Substring(0, 10) takes the date part of text such as "yyyy/MM/dd#1 comment";
                    ' entry text shorter than 10 characters would throw here.
                    csPopup.Text = TreeView1.SelectedNode.Text.Substring(0, 10) & " の日記をポップアップビューアで開く"
                End If
                ContextMenuStrip1.Show(TreeView1, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Duplicates are checked only among the direct children of the selected folder and only on the
    ''' first 12 characters, so an entry with or without a comment counts as the same; the same
    ''' entry may still be filed in other folders.
    ''' </summary>
    Private Sub csAdd_Click(
                sender As Object,
                e As EventArgs
            ) Handles csAdd.Click
        Dim n As Integer
        Dim tn1 As TreeNode = TreeView1.SelectedNode
        For Each tn2 As TreeNode In tn1.Nodes
            If Microsoft.VisualBasic.Left(tn2.Text, 12) = Microsoft.VisualBasic.Left(DataStr, 12) Then
                MsgBox("この日付とページの組み合わせは登録済みです", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                Exit Sub
            End If
        Next

        ''お気に入りノードを表示する
        AddSub(DataStr)

        ' Lets the tree repaint with the new node before the modal question blocks the thread.
        Application.DoEvents()
        n = CInt(MessageBox.Show("登録しました。この画面を閉じてもいいですか？", "徒然Diary.NX", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
        If n = DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub csAdd2_Click(
                sender As Object,
                e As EventArgs
            ) Handles csAdd2.Click
        Dim n As Integer
        Dim tn1 As TreeNode = TreeView1.SelectedNode
        Dim X As Int32
        Dim Y As Int32
        Dim memo As String

        For Each tn2 As TreeNode In tn1.Nodes
            If Microsoft.VisualBasic.Left(tn2.Text, 12) = Microsoft.VisualBasic.Left(DataStr, 12) Then
                MsgBox("この日付とページの組み合わせは登録済みです", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                Exit Sub
            End If
        Next

        ' Places the input box up and to the left of the pointer, clamped at 0; a pointer at (200,
        ' 100) gives (0, 0).
        X = Cursor.Position.X - 350
        If X < 0 Then X = 0
        Y = Cursor.Position.Y - 170
        If Y < 0 Then Y = 0
        ' Cancel returns an empty string, which, like a blank entry after Trim, ends at the
        ' not-registered message.
        memo = Trim(InputBox("お気に入りに登録する日記のコメントを入力して下さい", "コメントの入力", crTopics, X, Y))
        memo = Replace(memo, "&", "&")
        memo = Replace(memo, "<", "<")
        memo = Replace(memo, ">", ">")
        ' The stored text is DataStr, one space, then the comment; csComment_Click depends on that
        ' layout.
        If memo <> "" Then
            ''お気に入りノードを表示する
            AddSub(DataStr & " " & memo)

            Application.DoEvents()
            n = CInt(MessageBox.Show("登録しました。この画面を閉じてもいいですか？", "徒然Diary.NX", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
            If n = DialogResult.Yes Then
                Me.Close()
            End If
            Exit Sub
        End If
        MsgBox("コメントが未入力のため登録されませんでした", MsgBoxStyle.Critical, "徒然Diary.NX")

    End Sub

    ''' <summary>
    ''' Adds under the selected node, which the context menu has set to the folder that was
    ''' right-clicked.
    ''' </summary>
    Private Sub AddSub(str As String)

        Dim nd As New TreeNode
        nd.ImageIndex = MemoIcon_Normal
        nd.SelectedImageIndex = MemoIcon_Normal
        nd.Text = str
        nd.Tag = "Date"

        ' Expanding raises BeforeExpand, so in accordion mode other folders close as well.
        TreeView1.SelectedNode.Nodes.Add(nd)
        TreeView1.SelectedNode.Expand()
        updateFlag = True
    End Sub

    Private Sub csFolderAdd_Click(
                sender As Object,
                e As EventArgs
            ) Handles csFolderAdd.Click
        ' A blank name or Cancel does nothing; memoNameCheckSub returns True to reject a name
        ' after showing its own message, and the new folder becomes the selection.
        Dim newNodeName As String = Trim(InputBox("カテゴリ（フォルダ）の名前を入力して下さい。" & vbCrLf, "新規フォルダの作成"))
        If newNodeName <> "" Then
            ' With "お気に入り\A" selected and the name "B", this is "お気に入り\A\B", compared with the
            ' FullPath of each child of A.
            Dim PathName As String = TreeView1.SelectedNode.FullPath & "\" & newNodeName
            If memoNameCheckSub(newNodeName, PathName, TreeView1.SelectedNode) = False Then
                Dim nd As New TreeNode
                nd.ImageIndex = FolderIcon_Close
                nd.SelectedImageIndex = FolderIcon_Close
                nd.Text = newNodeName
                nd.Tag = "Folder"
                TreeView1.SelectedNode.Nodes.Add(nd)
                TreeView1.SelectedNode.Expand()
                TreeView1.SelectedNode = nd
                updateFlag = True
            End If
        End If
    End Sub

#Region "ラベルの編集"
    ''' <summary>
    ''' The menu enables this only for non-root folders; label editing is switched on for this edit
    ''' and switched off again in AfterLabelEdit.
    ''' </summary>
    Private Sub csHenko_Click(
        ByVal sender As Object,
                    ByVal e As System.EventArgs
                ) Handles csHenko.Click
        Dim node As TreeNode = TreeView1.SelectedNode

        If Not node Is Nothing And node.Parent IsNot Nothing Then
            If Not node.IsEditing Then
                TreeView1.LabelEdit = True
                node.BeginEdit()
            End If
        End If
    End Sub

    '''<summary>ノード名が編集された後のイベント</summary>
    Private Sub treeView1_AfterLabelEdit(
                sender As Object,
                e As System.Windows.Forms.NodeLabelEditEventArgs
            ) Handles TreeView1.AfterLabelEdit
        ' e.Label is Nothing when the edit is cancelled, and the root must keep its name, since
        ' other code finds it by its text.
        If e.Label Is Nothing OrElse e.Node.Parent Is Nothing Then
            e.CancelEdit = True
            Exit Sub
        ElseIf e.Label.Length = 0 Then
            e.CancelEdit = True
            Exit Sub
        End If

        Dim OldNodeName As String
        Dim NewNodeName As String
        Dim OldPathName As String
        Dim PathName As String

        OldNodeName = e.Node.Text
        OldPathName = WithoutRoot(e.Node.FullPath)
        NewNodeName = e.Label
        PathName = e.Node.Parent.FullPath & "\" & NewNodeName

        ' Cancelling keeps the old text, both when nothing changed and when memoNameCheckSub
        ' rejects the new name.
        If NewNodeName = OldNodeName Then
            e.CancelEdit = True
            Exit Sub
        ElseIf memoNameCheckSub(NewNodeName, PathName, e.Node.Parent) = True Then
            e.CancelEdit = True
            Exit Sub
        End If

        ' Commits the new label and leaves edit mode.
        e.Node.EndEdit(False)
        TreeView1.LabelEdit = False
        updateFlag = True
    End Sub
#End Region
    '日付のコメントを編集する
    Private Sub csComment_Click(
                    ByVal sender As Object,
                    ByVal e As System.EventArgs
                ) Handles csComment.Click
        ' An entry without a comment is exactly 12 characters; otherwise s1 is the first 12 and s2
        ' starts at character 14, skipping the space, so "yyyy/MM/dd#1 memo" splits into the key
        ' and "memo".
        Dim strMain As String = TreeView1.SelectedNode.Text
        Dim strComment As String
        Dim s1 As String
        Dim s2 As String
        Dim X As Int32
        Dim Y As Int32

        If Len(strMain) <> 12 Then
            s1 = Microsoft.VisualBasic.Left(strMain, 12)
            s2 = Mid(strMain, 14)
        Else
            s1 = strMain
            s2 = ""
        End If

        X = Cursor.Position.X - 350
        If X < 0 Then X = 0
        Y = Cursor.Position.Y - 170
        If Y < 0 Then Y = 0
        strComment = Trim(InputBox("お気に入りに登録する日記のコメントを入力して下さい", "コメントの入力", s2, X, Y))
        strComment = Replace(strComment, "&", "&")
        strComment = Replace(strComment, "<", "<")
        strComment = Replace(strComment, ">", ">")
        ' A blank result leaves the text unchanged, so a comment cannot be removed this way.
        If strComment <> "" Then
            TreeView1.SelectedNode.Text = s1 & " " & strComment
        End If
        updateFlag = True
    End Sub

    'お気に入り一覧小窓の各階層のノードを並び替える
    Private Sub csSort_Click(
            sender As Object,
            e As EventArgs
            ) Handles csSort.Click
        ' TreeView.Sort re-sorts every level of the tree.
        TreeView1.Sort()
    End Sub

    Private Sub csDelete_Click(
                    ByVal sender As Object,
                    ByVal e As System.EventArgs
                ) Handles csDelete.Click
        ' Date nodes are deleted without asking; folders are removed, with everything under them,
        ' only when the answer is not No.
        If TreeView1.SelectedNode.Tag <> "Folder" OrElse
            MsgBox("「" & TreeView1.SelectedNode.Text & "」を削除してもいいですか？取り消しはできません。" & vbCrLf & "属するフォルダ、日付も削除されます。", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") <> MsgBoxResult.No Then
            TreeView1.SelectedNode.Remove()
            TreeView1.Focus()
            updateFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Opens Form1 modally with argKubun 2 and the entry text, then disposes it once it closes.
    ''' </summary>
    Private Sub csPopup_Click(sender As Object, e As EventArgs) Handles csPopup.Click
        '指定日付 + page 、ポップアップビューアで開く（自動終了型・ビューアは専用）
        Dim popupForm = New Form1 With {.argKubun = 2, .argText = TreeView1.SelectedNode.Text}
        popupForm.ShowDialog(Me)
        popupForm.Dispose()
    End Sub

    ''' <summary>
    ''' The handler is detached so ExpandAll does not run the accordion collapse or icon swap for
    ''' each descendant, then reattached.
    ''' </summary>
    Private Sub csFolderOpen_Click(sender As Object, e As EventArgs) Handles csFolderOpen.Click
        RemoveHandler TreeView1.BeforeExpand, AddressOf TreeView1_BeforeExpand
        TreeView1.SelectedNode.ExpandAll()
        AddHandler TreeView1.BeforeExpand, AddressOf TreeView1_BeforeExpand
    End Sub

    ''' <summary>
    ''' Collapse(False) also collapses every descendant; the handler is detached for that one call.
    ''' </summary>
    Private Sub csFolderClose_Click(sender As Object, e As EventArgs) Handles csFolderClose.Click
        RemoveHandler TreeView1.BeforeCollapse, AddressOf TreeView1_BeforeCollapse
        TreeView1.SelectedNode.Collapse(False)
        AddHandler TreeView1.BeforeCollapse, AddressOf TreeView1_BeforeCollapse
    End Sub

    ''' <summary>
    ''' Drops the text up to and including the first separator: "お気に入り\A\B" gives "A\B", and a path
    ''' with no separator gives "".
    ''' </summary>
    Private Function WithoutRoot(ByVal FullPath As String) As String

        If InStr(FullPath, "\") > 0 Then
            WithoutRoot = Mid(FullPath, InStr(FullPath, "\") + 1)
        Else
            WithoutRoot = ""
        End If
    End Function

    ''' <summary>
    ''' Only Date nodes open on double-click, with the same viewer call as the popup menu item.
    ''' </summary>
    Private Sub TreeView1_MouseDoubleClick(
                    ByVal sender As Object,
                    ByVal e As System.Windows.Forms.MouseEventArgs
                ) Handles TreeView1.MouseDoubleClick
        If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso TreeView1.SelectedNode IsNot Nothing Then
            If TreeView1.SelectedNode.Tag = "Date" Then
                Dim popupForm = New Form1 With {.argKubun = 2, .argText = TreeView1.SelectedNode.Text}
                popupForm.ShowDialog(Me)
                popupForm.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Highlights the dragged node. The Copy effect is used throughout, but DragDrop removes the
    ''' original, so the result is a move.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(
                    ByVal sender As System.Object,
                    ByVal e As System.Windows.Forms.ItemDragEventArgs
                ) Handles TreeView1.ItemDrag
        'ドラッグされているノードを保存しておく
        nodeSave = CType(e.Item, TreeNode)
        e.Item.BackColor = Color.LightBlue
        'ドラッグを開始する
        TreeView1.DoDragDrop(e.Item, DragDropEffects.Copy)
        'なぜかこの後でコントロールがドラッグ＆ドロップされたことになる…
    End Sub

    '''<summary>ドラッグ中にドロップ載すべきかを決定します
    Private Sub TreeView1_DragOver(
                    ByVal sender As Object,
                    ByVal e As System.Windows.Forms.DragEventArgs
                ) Handles TreeView1.DragOver
        '何も選択されていないようにする
        e.Effect = DragDropEffects.None
        ' Clears the selection on every DragOver so no node stays highlighted as selected while
        ' the pointer moves.
        TreeView1.SelectedNode = Nothing
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            'ドロップ地点にあるノードを取得
            Dim sp As Point = CType(sender.PointToClient(New Point(e.X, e.Y)), Point)
            Dim droppedNode As TreeNode = CType(sender.GetNodeAt(sp.X, sp.Y), TreeNode)
            Dim dragNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' Only folders and the root accept drops, and never the dragged node's current parent,
            ' where the drop would change nothing.
            If droppedNode IsNot Nothing AndAlso (droppedNode.Tag = "Folder" Or droppedNode.Tag = "Root") Then
                'ドラッグされたノードがドロップ載するノードの親であるときは
                'ドロップできない
                If (droppedNode IsNot dragNode.Parent) Then
                    'またドラッグされたノードがドロップ先のノードやその子である場合と
                    'ドロップ先のノードと同じ階層の時もドロップできない
                    If dragNode.Tag = "Date" Then
                        ' A Date node may go into any other folder.
                        e.Effect = DragDropEffects.Copy
                    Else
                        If (dragNode IsNot droppedNode) Then
                            ' Prefix test on paths: dragging "お気に入り\A" onto "お気に入り\A\B" matches
                            ' and the next character is "\", so the drop is refused; onto
                            ' "お気に入り\AB" the next character is "B", so it is allowed and the
                            ' target is expanded.
                            If dragNode.FullPath <> Microsoft.VisualBasic.Left(droppedNode.FullPath, Len(dragNode.FullPath)) Then
                                e.Effect = DragDropEffects.Copy
                            ElseIf Mid(droppedNode.FullPath, Len(dragNode.FullPath) + 1, 1) <> "\" Then
                                droppedNode.Expand()
                                e.Effect = DragDropEffects.Copy
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    '''<summary>ドラッグされたノードをドロップされた位置へ移動する
    Private Sub TreeView1_DragDrop(
                    ByVal sender As Object,
                    ByVal e As System.Windows.Forms.DragEventArgs
                ) Handles TreeView1.DragDrop
        'ドロップ地点にあるノードを取得する
        Dim sp As Point = CType(sender.PointToClient(New Point(e.X, e.Y)), Point)
        ' DragDrop fires only where DragOver set an effect other than None, so droppedNode is a
        ' folder or the root. Folders clash on name alone, Date nodes on their full text, so the
        ' same date with a different comment may coexist.
        Dim droppedNode As TreeNode = CType(sender.GetNodeAt(sp), TreeNode)
        Dim dragNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        If dragNode.Tag = "Folder" Then
            '移動先に同じ名前のフォルダがある場合は移動できない
            For Each tn As TreeNode In droppedNode.Nodes
                If tn.Tag = "Folder" Then
                    If tn.Text = dragNode.Text Then
                        MsgBox("同名のフォルダが存在するためここにはドロップできません", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                        dragNode.BackColor = Color.White
                        Exit Sub
                    End If
                End If
            Next
        Else
            For Each tn As TreeNode In droppedNode.Nodes
                If tn.Tag = "Date" Then
                    If tn.Text = dragNode.Text Then
                        MsgBox("同名のファイル存在するためここにはドロップできません", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                        dragNode.BackColor = Color.White
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' Clone copies the whole subtree, including the LightBlue back color, which is why the
        ' loop below resets the children to white; removing the original afterwards completes the
        ' move.
        droppedNode.Nodes.Add(dragNode.Clone())
        '追加先のノードを展開する
        droppedNode.Expand()
        Dim kobetuNode As TreeNode
        For Each kobetuNode In droppedNode.Nodes
            kobetuNode.BackColor = Color.White
        Next
        'ドラッグしたノードを削除する
        dragNode.Remove()
        updateFlag = True
    End Sub

    '''<summary>ドラッグされたデータがコントロールの管理する領域内からでた
    Private Sub TreeView1_DragLeave(
                    ByVal sender As Object,
                    ByVal e As System.EventArgs
                ) Handles TreeView1.DragLeave
        ' Restores the highlight set in ItemDrag when the pointer leaves the tree mid-drag.
        nodeSave.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Every value has a default for first runs: an empty path, a single page, a default color, no
    ''' open folder and both switches False; the switches round-trip as "True" or "False" text
    ''' through CStr and CBool.
    ''' </summary>
    Public Sub registrySub()
        TRZR_Path = CStr(GetSetting("TorbeRa.NP", "StartUp", "PATH", ""))

        Tab2PageSu = CInt(GetSetting("TorbeRa.NP", "StartUp", "tab2PageSu", CStr(1)))
        MainBgColor = ColorTranslator.FromWin32(CInt(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888")))
        OpenNodeText = GetSetting("TorbeRa.NP", "Favorite", "OpenNode", "")
        OpenSw = CBool(GetSetting("TorbeRa.NP", "Favorite", "OpenSw", CStr(False)))
        ExpandSw = CBool(GetSetting("TorbeRa.NP", "Favorite", "ExpandSw", CStr(False)))

    End Sub

    ''' <summary>
    ''' "get" falls back to the current size so a first run keeps the designer size, and to -1 for
    ''' the position, which Load uses to center. "set" skips TreeviewWidth because the splitter
    ''' handler saves it.
    ''' </summary>
    Public Sub FormSizeLocationSub(para As String)
        Select Case para.ToLower
            Case "get"
                'レジストリに保存された情報を復元する
                Me.Width = CInt(GetSetting("TorbeRa.NP", "Favorite", "meWidth", CStr(Me.Width)))
                Me.Height = CInt(GetSetting("TorbeRa.NP", "Favorite", "meHeight", CStr(Me.Height)))
                meTop = CInt(GetSetting("TorbeRa.NP", "Favorite", "meTop", CStr(-1)))
                meLeft = CInt(GetSetting("TorbeRa.NP", "Favorite", "meLeft", CStr(-1)))
                TreeviewWidth = CInt(GetSetting("TorbeRa.NP", "Favorite", "TreeviewWidth", CStr(Splitter1.Left)))
            Case "set"
                'レジストリに情報を記録する
                SaveSetting("TorbeRa.NP", "Favorite", "meWidth", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "Favorite", "meHeight", CStr(Me.Height))
                SaveSetting("TorbeRa.NP", "Favorite", "meTop", CStr(Me.Top))
                SaveSetting("TorbeRa.NP", "Favorite", "meLeft", CStr(Me.Left))
        End Select
    End Sub

#Region "favoriteXML関係処理"
    ''' <summary>
    ''' Creates a minimal document on disk when the file is missing; if that fails, the method exits
    ''' with xmlFvRoot still Nothing.
    ''' </summary>
    Private Sub favoriteXmlInitializeSub()
        Dim tst As String

        'XMLを入れるDOMオブジェクト
        xmlFvDoc = New Xml.XmlDocument

        If File.Exists(favoriteXmlFile) = False Then
            tst = "<?xml version='1.0' encoding='shift_jis'?><お気に入りRoot></お気に入りRoot>"
            '最低限の構成を記述
            Try
                xmlFvDoc.LoadXml(tst)
                xmlFvDoc.Save(favoriteXmlFile)
            Catch ex As XmlException
                MsgBox("お気に入りXMlの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString(), MsgBoxStyle.Critical, "徒然Diary.NX")
                Exit Sub
            End Try
        End If

        Try
            'XMLファイルから読み込み
            Dim semen As StreamReader
            ' Read with SHIFT_JIS to match the declaration written here and by
            ' favoriteXmlRebuildSub; Finally closes the reader even when Load throws.
            semen = New StreamReader(favoriteXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
            Try
                xmlFvDoc.Load(semen)
            Finally
                semen.Close()
            End Try
            '全体を取得
            xmlFvRoot = xmlFvDoc.DocumentElement
            '強制的に更新する
            updateFlag = True
        Catch ex As Exception
            ' A file that cannot be parsed only produces a message; xmlFvRoot stays Nothing, so
            ' the tree starts with just the root.
            MsgBox("お気に入りXMLファィルが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString(), MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try
    End Sub

    ''' <summary>
    ''' Serializes the tree to text, then parses it with LoadXml, so malformed output throws before
    ''' the file is touched; Save writes it with the declared encoding.
    ''' </summary>
    Private Sub favoriteXmlRebuildSub()

        strXml = New StringBuilder
        strXml.Append("<?xml version='1.0' encoding='shift_jis'?>" & vbCrLf)
        strXml.Append("<お気に入りRoot>" & vbCrLf)

        For Each tRootNode As TreeNode In TreeView1.Nodes
            XmlStructureSub(tRootNode)      'XMLを構成する
        Next

        strXml.Append("</お気に入りRoot>")
        Try
            If File.Exists(favoriteXmlFile) = True Then
                ' Resets the file's attributes so that, for example, a read-only flag does not
                ' block Save; the second call leaves only Archive set.
                File.SetAttributes(favoriteXmlFile, FileAttributes.Normal)
                File.SetAttributes(favoriteXmlFile, FileAttributes.Archive)
            End If
            xmlFvDoc.LoadXml(strXml.ToString)
            xmlFvDoc.Save(favoriteXmlFile)
        Catch ex As Exception
            MsgBox("お気に入りXMlの再構築時にエラーが発生しました。" & vbCrLf &
                    "更新を無視して更新前のお気に入りに戻します。" & vbCrLf & vbCrLf &
                    ex.ToString,
                    MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground,
                    "徒然Diary.NX"
                   )
            Try
                ' Copies the backup back; a failure here, for example when no backup was made at
                ' load, is ignored.
                File.Copy(favoriteXmlBackupFile, favoriteXmlFile, True)
            Catch ex2 As Exception
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Folder nodes become Title elements with the name in the ID attribute and their children
    ''' inside; every other node becomes a Date element. Escape replaces the characters special in
    ''' XML, quotes included, so the single-quoted attribute stays well formed.
    ''' </summary>
    Private Sub XmlStructureSub(tn As TreeNode)

        For Each wNode As TreeNode In tn.Nodes
            If wNode.Tag = "Folder" Then
                strXml.Append("<Title ID='" & System.Security.SecurityElement.Escape(wNode.Text) & "'>" & vbCrLf)
            Else
                strXml.Append("<Date>" & System.Security.SecurityElement.Escape(wNode.Text) & "</Date>" & vbCrLf)
            End If

            ' GetNodeCount(True) counts all descendants, so this is true exactly when the node has
            ' children.
            If wNode.GetNodeCount(True) > 0 Then
                XmlStructureSub(wNode)
            End If
            If wNode.Tag = "Folder" Then
                strXml.Append("</Title>" & vbCrLf)
            End If
        Next

    End Sub

    ''' <summary>
    ''' XMLファィルの内容からフォルダ一覧treeviewを作成する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FolderInitDispSub()

        ' Rebuilds the tree from scratch with a single root tagged Root; that root is not written
        ' to the file, and its children are the top-level elements.
        Dim tNode As TreeNode

        TreeView1.ImageList = ImageList1
        TreeView1.Nodes.Clear()

        tNode = New TreeNode
        tNode.ImageIndex = FolderIcon_Close
        tNode.SelectedImageIndex = FolderIcon_Close
        tNode.Text = "お気に入り"
        tNode.Tag = "Root"

        TreeView1.Nodes.Add(tNode)

        If xmlFvRoot IsNot Nothing Then
            Call TreeExtendSub(xmlFvRoot, tNode)
        End If

    End Sub

    ''' <summary>
    ''' Inverse of XmlStructureSub: Title becomes a folder named by its ID attribute, Date becomes
    ''' an entry holding its inner text, and elements with other names are skipped.
    ''' </summary>
    Private Sub TreeExtendSub(xmlNode As XmlElement, trNode As TreeNode)
        Dim tNode As TreeNode
        Dim nd2 As TreeNode = trNode

        For Each xnode As XmlElement In xmlNode.ChildNodes
            If xnode.Name = "Title" Then
                tNode = New TreeNode
                tNode.ImageIndex = FolderIcon_Close
                tNode.SelectedImageIndex = FolderIcon_Close
                tNode.Text = xnode.Attributes("ID").Value
                tNode.Tag = "Folder"
                nd2.Nodes.Add(tNode)

                If xnode.HasChildNodes Then
                    TreeExtendSub(xnode, tNode)
                End If
            ElseIf xnode.Name = "Date" Then
                tNode = New TreeNode
                tNode.ImageIndex = MemoIcon_Normal
                tNode.SelectedImageIndex = MemoIcon_Normal
                tNode.Text = xnode.InnerText
                tNode.Tag = "Date"
                nd2.Nodes.Add(tNode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Depth-first search by FullPath. Exit For leaves only the current level; the ancestors are
    ''' then expanded so the match is visible.
    ''' </summary>
    Private Sub NodeExpandSub(rNode As TreeNode)

        For Each wNode As TreeNode In rNode.Nodes
            If wNode.Tag = "Folder" Then
                If wNode.FullPath = OpenNodeText Then
                    wNode.Expand()
                    allParentNodeExpanSub(wNode)
                    Exit For
                Else
                    NodeExpandSub(wNode)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks up to the root, expanding each ancestor in turn.
    ''' </summary>
    Private Sub allParentNodeExpanSub(tNode As TreeNode)

        If tNode.Parent IsNot Nothing Then
            tNode.Parent.Expand()
            allParentNodeExpanSub(tNode.Parent)
        End If
    End Sub

    ''' <summary>
    ''' Looks only at the direct children of rNode, the top-level folders when called with the root;
    ''' the top-level ancestor of tNode found by getParentNodeSub is the one left open.
    ''' </summary>
    Private Sub allNodeCollapseSub(rNode As TreeNode, ByRef tNode As TreeNode)
        For Each cNode As TreeNode In rNode.Nodes
            If cNode.Tag = "Folder" Then
                If cNode.IsExpanded = True Then
                    wNode = Nothing
                    getParentNodeSub(tNode)
                    If cNode IsNot wNode Then
                        cNode.Collapse(False)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Result slot shared by getParentNodeSub, allNodeCollapseSub, ExpandNodeGetSub and the Closing
    ''' handler.
    ''' </summary>
    Private wNode As TreeNode   'グローバルで宣言するべし

    ''' <summary>
    ''' Climbs until the node has no parent or its parent is titled "お気に入り"; for "お気に入り\A\B\C" the
    ''' result is A.
    ''' </summary>
    Private Sub getParentNodeSub(TarNode As TreeNode)

        If TarNode.Parent Is Nothing = True OrElse TarNode.Parent.Text = "お気に入り" Then
            wNode = TarNode
        Else
            getParentNodeSub(TarNode.Parent)
        End If
    End Sub

    ''' <summary>
    ''' Records in wNode each expanded folder it meets and descends into every folder, so the last
    ''' one in depth-first order wins.
    ''' </summary>
    Private Sub ExpandNodeGetSub(rNode As TreeNode)

        For Each tNode As TreeNode In rNode.Nodes
            If tNode.Tag = "Folder" Then
                If tNode.IsExpanded = True Then
                    wNode = tNode
                End If
                ExpandNodeGetSub(tNode)
            End If
        Next
    End Sub

    '名前の禁則および重複をチェックするサブルーチン'
    Private Function memoNameCheckSub(fName As String,
                                     pathName As String,
                                     nd As TreeNode) As Boolean
        ' Returns True to reject: names containing &, < or >, names IsNumeric accepts ("12" yes,
        ' "12a" no), and names whose full path matches a child of nd.
        If fName.IndexOfAny(New Char() {CChar("&"), CChar("<"), CChar(">")}) <> -1 Then
            MsgBox("名前に不適切な文字が含まれています（&<>）", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Return True
        ElseIf IsNumeric(fName) = True Then
            MsgBox("数字だけでは名前を構成できません", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Return True
        Else
            For Each n As TreeNode In nd.Nodes
                If n.FullPath = pathName Then
                    MsgBox("同名のフォルダが存在します。再入力してください", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                    Return True
                End If
            Next
        End If
        Return False
    End Function

#End Region

    Private Sub ExpandBtn_Click(sender As Object, e As EventArgs) Handles ExpandBtn.Click
        ExpandSub(ExpandBtn.Text)
    End Sub

    ''' <summary>
    ''' "&gt;" hides the help panel by widening the tree to the full client area, and "&lt;"
    ''' restores the saved width; the resulting state is written as ExpandSw so Load can reproduce
    ''' it.
    ''' </summary>
    Private Sub ExpandSub(txt As String)
        Select Case txt
            Case ">"
                TreeView1.Width = ClientSize.Width
                ExpandBtn.Text = "<"
                ToolTip1.SetToolTip(ExpandBtn, "クリックすると説明書が表示されます")
                SaveSetting("TorbeRa.NP", "Favorite", "ExpandSw", CStr(True))

            Case "<"
                TreeView1.Width = TreeviewWidth
                ExpandBtn.Text = ">"
                ToolTip1.SetToolTip(ExpandBtn, "クリックすると説明書が表示されなくなります")
                SaveSetting("TorbeRa.NP", "Favorite", "ExpandSw", CStr(False))

        End Select
    End Sub

End Class
End Namespace
