' A floating tool window for managing a folder of small icon images and their entries in an XML
' list. Each icon is shown as a PictureBox in FlowLayoutPanel1. Each PictureBox's Tag holds "full
' path<TAB>comment", and a non-null BackgroundImage marks the icon as hidden. Icons can be
' reordered by dragging inside the panel, added by dropping or pasting image files, commented,
' hidden, copied or deleted through the context menu, and clicked to paste into the parent form's
' active control. Edits stay in the controls until DataSaveSub runs. It syncs the folder's files
' to the panel, copies in new files and rewrites the XML in panel order. tsSave.Enabled doubles as
' the "unsaved changes" flag read by the save and close logic.
Imports System.IO
Imports System.Xml
Imports TRZR_ClassLibrary
Public Class frmIconImageAdd
    ''' <summary>
    ''' Stays False until the icons are drawn in Shown, so Resize events raised while Load restores
    ''' the saved size do not overwrite GroupBoxBottom or relayout the help area.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' The parent form, typed as Object, so tsIconImageAdd, ActiveCtl and Activate are resolved by
    ''' late binding at run time.
    ''' </summary>
    Dim OyaForm As Object
    Dim IconImageFolder As String
    Dim IconImageXmlFile As String
    ''' <summary>
    ''' Rectangle of the system drag size centred on the mouse-down point; the mouse must leave it
    ''' before a reorder drag starts.
    ''' </summary>
    Dim dragBox As Rectangle
    ''' <summary>
    ''' "SORT" while one of this panel's own icons is being dragged; "" otherwise, which the drag
    ''' handlers treat as a drop of external files.
    ''' </summary>
    Dim OperationFlag As String
    ''' <summary>
    ''' Child index of the icon being dragged during a sort, or -1 when no sort drag is active.
    ''' </summary>
    Dim MotoIndex As Integer
    Dim MotoPicBox As PictureBox
    ''' <summary>
    ''' True while any drag is over or inside the panel; PicBoxArray_MouseEnter checks it to skip
    ''' the hover highlight during drags.
    ''' </summary>
    Dim Dropping As Boolean

    ''' <summary>
    ''' Child index of the icon last right-clicked; every context-menu action on a single icon uses
    ''' it.
    ''' </summary>
    Dim SelImageIdx As Integer
    Dim pnt As Point

    Dim HelpVisible As Boolean

    Dim Space1 As Integer       'ヘルプが閉じている時の、PicBoxArrayと操作説明の空間（初期状態で決める）
    Dim Space2 As Integer       'ヘルプが開いている時の、GroupBox1の中のLabel2と操作説明グループボックスの空間（初期状態で決める）

    Dim GroupBoxBottom As Integer      'GroupBox1の高さは変化するのでBottom（初期状態で決める）
#Region "フォームイベント"
    ''' <summary>
    ''' Oya must be a TorbeRa.NX.Form1, since it is assigned to a field of that type.
    ''' </summary>
    Public Sub New(ByRef Oya As Form, ByVal imgFolder As String, ByVal xmlFile As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        CommonInitializeSub(Me)

        OyaForm = Oya
        IconImageFolder = imgFolder
        IconImageXmlFile = xmlFile
    End Sub

    Private Sub frmIconImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The dark-mode flag is read from the registry on every load, so a change made elsewhere
        ' applies the next time this window opens.
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
        Dim drmd As New TRZR_ClassLibrary.DarkMode
        drmd.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)
        drmd.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)

        ' Both gaps are measured from the designer layout before the registry restores the size,
        ' so they stay fixed spacing constants for HelpSizeControlSub.
        Space1 = GroupBox1.Top - FlowLayoutPanel1.Bottom   'ヘルプが閉じている時の、PicBoxArrayと操作説明の空間（初期状態で決める）
        Space2 = GroupBox1.Height - Label2.Height         'ヘルプが開いている時の、GroupBox1の中のLabel2と操作説明グループボックスの空間（初期状態で決める）

        ' Restores position, size, help visibility and GroupBoxBottom, using the current values as
        ' defaults on first run.
        IconImage_RegistrySub("Get")
        Me.BackColor = BaseMiddleColor2
        FlowLayoutPanel1.AllowDrop = True

        tsLabel1.Text = ""
        tsSave.Enabled = False
        Dropping = False
        ' Keeps the parent's menu check mark in step with this window being open; FormClosing
        ' clears it again.
        OyaForm.tsIconImageAdd.Checked = True

        ' HelpVisible comes from the registry read just above, so the help box opens in the state
        ' it had at the last close.
        GroupBox1.Visible = HelpVisible
        HelpVisibleSub()

        HelpSizeControlSub()
    End Sub

    Private Sub frmIconImage_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Icons are read after the form is shown, so the window appears first and the wait cursor
        ' in IconImageDrawSub covers the loading.
        Dim cIIAF As New clsIconImage
        cIIAF.IconImageRead(IconImageFolder, IconImageXmlFile)

        IconImageDrawSub(cIIAF.rIconImageImg, cIIAF.rIconImageName, cIIAF.rIconImageComment, cIIAF.rIconImageDisplay)
        ' From here on, Resize recomputes the help layout.
        LoadSw = True                 'ここでのリサイズはしない
    End Sub
    Private Sub FlowLayoutPanel1_Scroll(sender As Object, e As ScrollEventArgs) Handles FlowLayoutPanel1.Scroll
        ' Repaints the form after the panel scrolls.
        Invalidate()
    End Sub

    Private Sub frmIconImage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' An enabled Save button means there are unsaved edits, so the user is asked before
        ' discarding them; answering No cancels the close.
        If tsSave.Enabled = True Then
            If MsgBox("更新されている可能性があります。保存せずに終了してもいいですか？", vbYesNo, "徒然Diary.NX") = vbNo Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Window settings are saved on every close, whether or not the icon data was saved.
        IconImage_RegistrySub("Save")
        OyaForm.tsIconImageAdd.Checked = False
    End Sub

    ''' <summary>
    ''' Lets the window appear without taking focus from the parent editor.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Focus follows the mouse: entering this window activates it, and leaving hands activation
    ''' back to the parent so typing goes to the editor.
    ''' </summary>
    Private Sub frmWordStore_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, GroupBox1.MouseEnter, FlowLayoutPanel1.MouseEnter
        Activate()
    End Sub

    Private Sub frmWordStore_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        OyaForm.Activate()
    End Sub
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter
        Cursor = Cursors.Hand
        Activate()
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave
        Cursor = Cursors.Default
        OyaForm.Activate()
    End Sub

    Private Sub ToolStrip1_MouseMove_1(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        Activate()
    End Sub
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Close()
            Case "tsSave"
                ' DataSaveSub only saves while tsSave is enabled, so it must be disabled after the
                ' save. Disabling it before Close also stops FormClosing from prompting.
                DataSaveSub()
                tsSave.Enabled = False
                Close()
        End Select
    End Sub
    Private Sub frmIconImageAdd_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        GroupBox1.Visible = Not (GroupBox1.Visible)
        HelpVisibleSub()
    End Sub
#End Region
#Region "FlowLayoutPanel内PictureBox群の挙動(各PictureBox)"
    ''' <summary>
    ''' Hover highlight: PicAlphaDispSub is given 0.3 and white for the icon under the mouse,
    ''' skipped during drags and for empty boxes.
    ''' </summary>
    Private Sub PicBoxArray_MouseEnter(sender As Object, e As EventArgs)
        If Dropping = False Then
            If CType(sender, PictureBox).Image IsNot Nothing Then
                PicAlphaDispSub(CType(sender, PictureBox), 0.3, Color.White)  '通常のアイコン画像 
            End If
        End If
    End Sub
    ''' <summary>
    ''' InitialImage holds the icon's original image, set when the box was filled, so leaving
    ''' restores it after the highlight.
    ''' </summary>
    Private Sub PicBoxArray_MouseLeave(sender As Object, e As EventArgs)
        CType(sender, PictureBox).Image = CType(sender, PictureBox).InitialImage
    End Sub
    ''' <summary>
    ''' Left click inserts this icon's image into the parent's active control through
    ''' PasteImageIntoRtb. If the parent has no active control, the user is told where to put the
    ''' cursor.
    ''' </summary>
    Public Sub PicBoxArray_Click(sender As Object, e As MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then        'ドラッグが原因かどうか判定
            If OyaForm.ActiveCtl IsNot Nothing Then
                Dim pic2rtb As New PasteImageIntoRtb
                pic2rtb.PasteImageIntoRtb(OyaForm.ActiveCtl, CType(sender, PictureBox).Image, 0)

                OyaForm.ActiveCtl.Refresh()
            Else
                MsgBox($"マウスカーソルをトピックス、本文、徒然ボードのいずれかに置いて下さい", MsgBoxStyle.Information, "徒然Diary.NX")
            End If

            OyaForm.Activate()
        End If
    End Sub
    ''' <summary>
    ''' Only records where a possible drag started; the drag itself begins in MouseMove once the
    ''' mouse leaves dragBox.
    ''' </summary>
    Public Sub PicBoxArray_MouseDown_DragDrop(sender As Object, e As MouseEventArgs)
        '各ピクチャーの上でマウスダウンされた
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' For example, with a 4×4 drag size and mouse-down at (20,30), dragBox is (18,28) to
            ' (22,32).
            Dim dragSize As Size = SystemInformation.DragSize

            'ドラッグ操作を開始すると判断するマウスの移動距離。
            dragBox = New Rectangle(New Point(CInt(e.X - dragSize.Width / 2), CInt(e.Y - dragSize.Height / 2)), dragSize)
            ' Resets the sort state so a click that never turns into a drag is not treated as a
            ' sort.
            OperationFlag = ""
            MotoIndex = -1
        End If
    End Sub
    Public Sub PicBoxArray_MouseMove_DragDrop(sender As Object, e As MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            'マウスダウンされたまま移動している
            'ドラッグ開始位置から一定距離マウスが移動したらドラッグ開始
            If dragBox.Equals(Rectangle.Empty) = False Then
                ' Inside the rectangle the move is still treated as jitter, so nothing happens.
                If dragBox.Contains(e.X, e.Y) Then
                    '移動か開始位置からかった Rectangleの外に出たかどうか調べる
                    'まだ Rectangleの外に出ていない
                Else
                    ' Sort state is set before DoDragDrop because the DragEnter and DragDrop
                    ' handlers raised during the drag read these fields.
                    OperationFlag = "SORT"
                    MotoPicBox = CType(sender, PictureBox)
                    MotoIndex = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))
                    Dropping = True

                    Dim obj As New DataObject(DataFormats.Bitmap, CType(sender, PictureBox).Image)
                    ' DoDragDrop blocks until the drop or cancel finishes, so the resets below run
                    ' only after the whole sort is over.
                    MotoPicBox.DoDragDrop(obj, DragDropEffects.All)
                    OperationFlag = ""
                    MotoIndex = -1
                    Dropping = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Dropping on an icon means "insert before this icon". The handler sets the allowed effect and
    ''' a status message for either a sort drag or an external file drag.
    ''' </summary>
    Public Sub PicBoxArray_DragEnter(sender As Object, e As DragEventArgs)
        Dim SakiIndex As Integer = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))
        Select Case OperationFlag
            Case "SORT"         'Dropping = True     
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    ' Dropping before itself or before its immediate successor leaves the order
                    ' unchanged. For example, MotoIndex 1 and SakiIndex 2 would put the icon back
                    ' at index 1.
                    If SakiIndex = MotoIndex OrElse SakiIndex - 1 = MotoIndex Then   '配置換えの必要なしの場合（この場所か、一つ前） 
                        e.Effect = DragDropEffects.None
                        tsLabel1.Text = "ここには移動できません"
                        tsLabel1.ForeColor = Color.Red
                    Else
                        e.Effect = DragDropEffects.Move
                        tsLabel1.Text = "このアイコン画像の前に移動します"
                        tsLabel1.ForeColor = CType(IIf(DarkMode, Color.Aqua, Color.Blue), Color)
                    End If
                Else
                    e.Effect = DragDropEffects.None
                    tsLabel1.Text = "ドロップできないデータを含んでいます"
                    tsLabel1.ForeColor = Color.Red
                End If
            ' External drag: doDragEnter checks every file and writes its own red error text when
            ' one fails.
            Case ""           'OperationFlag=""
                Dropping = True
                e.Effect = CType(IIf(doDragEnter(e), DragDropEffects.Copy, DragDropEffects.None), DragDropEffects)
                If e.Effect = DragDropEffects.Copy Then
                    tsLabel1.Text = "このアイコン画像の前にドロップします"
                    tsLabel1.ForeColor = CType(IIf(DarkMode, Color.Aqua, Color.Blue), Color)
                End If
        End Select

    End Sub
#End Region
#Region "FlowLayoutPanel本体の挙動"
    ''' <summary>
    ''' Dropping on empty panel space means "append at the end"; a sort of the icon that is already
    ''' last is refused.
    ''' </summary>
    Private Sub FlowLayoutPanel1_DragEnter(sender As Object, e As DragEventArgs) Handles FlowLayoutPanel1.DragEnter
        Select Case OperationFlag
            Case "SORT"         'Dropping = True     
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    If MotoIndex = FlowLayoutPanel1.Controls.Count - 1 Then   'すでに最後に居る場合 
                        e.Effect = DragDropEffects.None
                        tsLabel1.Text = "ここには移動できません"
                        tsLabel1.ForeColor = Color.Red
                    Else
                        e.Effect = DragDropEffects.Move
                        tsLabel1.Text = "最後尾に移動します"
                        tsLabel1.ForeColor = CType(IIf(DarkMode, Color.Aqua, Color.Blue), Color)
                    End If
                Else
                    e.Effect = DragDropEffects.None
                    tsLabel1.Text = "ドロップできないデータを含んでいます"
                    tsLabel1.ForeColor = Color.Red
                End If
            Case ""           'OperationFlag=""
                Dropping = True
                e.Effect = CType(IIf(doDragEnter(e), DragDropEffects.Copy, DragDropEffects.None), DragDropEffects)
                If e.Effect = DragDropEffects.Copy Then
                    tsLabel1.Text = "最後尾に移動します"
                    tsLabel1.ForeColor = CType(IIf(DarkMode, Color.Aqua, Color.Blue), Color)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' On a sort drop the dragged box is moved in front of the target; on a file drop doDropSub
    ''' inserts new boxes at the target's index. The status line then returns to showing the count.
    ''' </summary>
    Public Sub PicBoxArray_DragDrop(sender As Object, e As DragEventArgs)

        Select Case OperationFlag
            Case "SORT"         'Dropping = True     
                Me.FlowLayoutPanel1.SuspendLayout()
                Dim SakiIndex As Integer = Me.FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))
                ' When moving forward, removing the source first shifts later items down by one.
                ' With A,B,C,D, dragging A (0) onto D (3) sets A's index to 2, giving B,C,A,D, so
                ' A lands just before D.
                If MotoIndex < SakiIndex Then
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPicBox, SakiIndex - 1)
                Else
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPicBox, SakiIndex)
                End If
                tsSave.Enabled = True
                FlowLayoutPanel1.ResumeLayout()
            Case ""           'OperationFlag=""
                ' New icons are inserted at the target's index, which places them before the icon
                ' they were dropped on.
                doDropSub(sender, e, FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox)))
                Dropping = False
                Me.Select()
        End Select
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = CType(IIf(DarkMode, Color.White, Color.Black), Color)
    End Sub
    Private Sub FlowLayoutPanel1_DragDrop(sender As Object, e As DragEventArgs) Handles FlowLayoutPanel1.DragDrop
        Select Case OperationFlag
            Case "SORT"         'Dropping = True     
                Me.FlowLayoutPanel1.SuspendLayout()
                ' An index of Count is beyond the last slot, so the dragged icon moves to the end
                ' of the panel.
                FlowLayoutPanel1.Controls.SetChildIndex(MotoPicBox, FlowLayoutPanel1.Controls.Count)
                tsSave.Enabled = True
                FlowLayoutPanel1.ResumeLayout()
            Case ""           'OperationFlag=""
                ' Count as the insert index puts the dropped files after all existing icons.
                doDropSub(sender, e, FlowLayoutPanel1.Controls.Count)
                Dropping = False
                Me.Select()
        End Select
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = CType(IIf(DarkMode, Color.White, Color.Black), Color)
    End Sub
    ''' <summary>
    ''' Leaving during a sort keeps Dropping True, because the sort is still in progress until
    ''' DoDragDrop returns.
    ''' </summary>
    Private Sub PicBoxArray_DragLeave(sender As Object, e As EventArgs)
        If OperationFlag = "" Then Dropping = False
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = CType(IIf(DarkMode, Color.White, Color.Black), Color)
    End Sub
    Private Sub FlowLayoutPanel1_DragLeave(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.DragLeave
        If OperationFlag = "" Then Dropping = False
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = CType(IIf(DarkMode, Color.White, Color.Black), Color)
    End Sub
#End Region
#Region "ドラッグドロップ処理共通"
    ''' <summary>
    ''' Returns True only if every dropped item is an existing file with an allowed image extension,
    ''' whose name matches no existing icon's file name (case-insensitive), that decodes as an image
    ''' and that is at most 128 pixels on each side. The first failure sets the status message and
    ''' stops the check.
    ''' </summary>
    Private Function doDragEnter(e As DragEventArgs) As Boolean
        Dim retSW As Boolean = True
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then
            tsLabel1.Text = "画像ではないデータを含んでいます"
            tsLabel1.ForeColor = Color.Red
            Return False
        End If
        ' Data without a FileDrop format, such as a bitmap or text dragged from another program,
        ' was already rejected above.
        For Each fname As String In CType(e.Data.GetData(DataFormats.FileDrop), IEnumerable)
            Dim ext As String = Path.GetExtension(fname).ToLower()
            If Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png", ".ico"}, ext) = -1 Then     '拡張子が適当でない場合
                retSW = False
                tsLabel1.Text = "画像ではないデータを含んでいます"
                tsLabel1.ForeColor = Color.Red
                Exit For
            End If
            If Not (File.Exists(fname)) Then
                retSW = False
                tsLabel1.Text = "実体がないデータを含んでいます"
                tsLabel1.ForeColor = Color.Red
                Exit For
            End If
            ' Exit For inside this loop only leaves the inner scan, so the retSW test below is
            ' needed to stop the outer loop too.
            For x As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                If FlowLayoutPanel1.Controls.Item(x).Tag.ToString <> "" Then
                    If Path.GetFileName(CType(doGetFilePath(FlowLayoutPanel1.Controls.Item(x).Tag.ToString), String)).ToLower() = Path.GetFileName(fname).ToLower() Then
                        retSW = False
                        tsLabel1.Text = "既に存在する名前のファイルを含んでいます"
                        tsLabel1.ForeColor = Color.Red
                        Exit For
                    End If
                End If
            Next
            If retSW = False Then
                Exit For
            End If

            Try
                ' Opening the file with image validation on throws if the file is locked or is not
                ' a decodable image; the Catch turns that into a rejection.
                Using fs As New System.IO.FileStream(fname, IO.FileMode.Open, IO.FileAccess.Read)
                    Using img As Image = Image.FromStream(fs, True, True)
                    'ファイルが開かれている場合は、ここで例外が発生する
                    '画像ファイルでなくても、ここで例外が発生する
                    If img.Size.Width > 128 Or img.Size.Height > 128 Then
                        retSW = False
                        tsLabel1.Text = "画像のｻｲｽﾞが大きすぎます(128Pixel以上)"
                        tsLabel1.ForeColor = Color.Red
                        Exit For
                    End If
                    End Using
                End Using
            Catch ex As Exception
                retSW = False
                tsLabel1.Text = "画像ではないデータを含んでいます"
                tsLabel1.ForeColor = Color.Red
                Exit For
            End Try
        Next
        Return retSW
    End Function
    ''' <summary>
    ''' Adds one PictureBox per dropped file that still exists and has an image extension. Files
    ''' that fail to load are skipped silently. The file stays outside the icon folder, referenced
    ''' by full path in the Tag, until DataSaveSub copies it in.
    ''' </summary>
    Private Sub doDropSub(sender As Object, e As DragEventArgs, SakiIndex As Integer)
        Me.FlowLayoutPanel1.SuspendLayout()
        'ドロップされたすべてのファイル名を配列に取得
        For Each fname As String In CType(e.Data.GetData(DataFormats.FileDrop), IEnumerable)
            If File.Exists(fname) Then 'ファイル名が存在するか調べる
                Dim ext As String = Path.GetExtension(fname).ToLower()
                If Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png", ".ico"}, ext) <> -1 Then    '拡張子が適当な場合
                    Dim img As Image = Nothing
                    Try
                        Using fs As New System.IO.FileStream(fname, IO.FileMode.Open, IO.FileAccess.Read)
                            ' The file is copied into a MemoryStream that is left open, because an
                            ' Image made by FromStream needs its stream for its lifetime. This
                            ' lets the file handle close without locking the file.
                            Dim ms As New MemoryStream
                            fs.CopyTo(ms)
                            ms.Position = 0
                            img = Image.FromStream(ms, True, True)
                        End Using
                        Dim Pictw As PictureBox = PicBoxArrayCreateSub()
                        Pictw.Image = img
                        Pictw.InitialImage = img
                        Pictw.Tag = fname & vbTab & ""
                        ToolTip1.SetToolTip(Pictw, Path.GetFileName(fname))
                        ' Each file is inserted at the same index, so with several files a later
                        ' one in the drop list ends up in front of earlier ones.
                        FlowLayoutPanel1.Controls.SetChildIndex(Pictw, SakiIndex)
                        tsSave.Enabled = True
                    Catch ex As Exception
                    End Try
                End If
            End If
        Next
        Me.FlowLayoutPanel1.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Returns the path part of a Tag ("path&lt;TAB&gt;comment").
    ''' </summary>
    Function doGetFilePath(PathAndComment As String)                        'ファイル名＋タブ＋コメント
        Return PathAndComment.Split(vbTab)(0)
    End Function
    ''' <summary>
    ''' Returns the comment part; every Tag built in this form contains a tab, so index 1 exists
    ''' even when the comment is empty.
    ''' </summary>
    Function doGetComment(PathAndComment As String)                        'ファイル名＋タブ＋コメント
        Return PathAndComment.Split(vbTab)(1)
    End Function
#End Region

    Dim Pointw As Point
    ''' <summary>
    ''' Right-click on empty panel space: only Paste can be enabled, and only when the first
    ''' clipboard file has an image extension. Pointw records where error tooltips will be shown.
    ''' </summary>
    Public Sub FlowLayoutPanel1_MouseUp_Right(sender As Object, e As MouseEventArgs) Handles FlowLayoutPanel1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Pointw = FlowLayoutPanel1.PointToClient(System.Windows.Forms.Cursor.Position)
            csComment.Enabled = False
            csDisplay.Enabled = False
            csCopy.Enabled = False
            If Clipboard.ContainsFileDropList Then
                Dim ext As String = Path.GetExtension(Clipboard.GetFileDropList.Item(0)).ToLower()
                If Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png", ".ico"}, ext) <> -1 Then    '拡張子が適当な場合
                    csPaste.Enabled = True
                Else
                    csPaste.Enabled = False
                End If
            Else
                csPaste.Enabled = False
            End If
            csDelete.Enabled = False

            ContextMenuStrip1.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub
    ''' <summary>
    ''' Right-click on an icon: all per-icon actions are enabled and the icon's index is stored in
    ''' SelImageIdx for ContextMenuStrip1_ItemClicked.
    ''' </summary>
    Public Sub PicBoxArray_MouseUp_Right(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            csComment.Enabled = True
            csDisplay.Enabled = True
            csCopy.Enabled = True
            csPaste.Enabled = False
            csDelete.Enabled = True

            SelImageIdx = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))
            pnt = CType(sender, PictureBox).PointToScreen(New Point(e.X, e.Y))

            ContextMenuStrip1.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub
    ''' <summary>
    ''' Runs the chosen context-menu action against SelImageIdx or the clipboard; every change
    ''' except Copy enables Save.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "csComment"                'Tooltipに表示
                IconCommentSub(SelImageIdx)
            Case "csDisplay"
                ' BackgroundImage is the hidden marker: setting the resource hides the icon and
                ' clearing it shows it. DataSaveSub writes 表示 as True only when it is Nothing.
                If FlowLayoutPanel1.Controls.Item(SelImageIdx).BackgroundImage Is Nothing Then
                    FlowLayoutPanel1.Controls.Item(SelImageIdx).BackgroundImage = My.Resources.x_4
                Else
                    FlowLayoutPanel1.Controls.Item(SelImageIdx).BackgroundImage = Nothing
                End If
                tsSave.Enabled = True
            Case "csCopy"
                Clipboard.SetImage(CType(FlowLayoutPanel1.Controls.Item(SelImageIdx), PictureBox).Image)
                ToolTip1.Show("アイコン画像をクリップボードにコピーしました", CType(FlowLayoutPanel1.Controls.Item(SelImageIdx), PictureBox), 2000)
                tsLabel1.Text = ""
            Case "csPaste"
                ' Paste takes only the first file in the clipboard's file-drop list and applies
                ' the same duplicate-name and 128-pixel rules as a drop.
                Dim fname As String = Clipboard.GetFileDropList.Item(0)
                ' Exit Select in this loop leaves the whole Case, so a duplicate name aborts the
                ' paste.
                For x As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                    If Path.GetFileName(CType(doGetFilePath(FlowLayoutPanel1.Controls.Item(x).Tag.ToString), String)).ToLower() = Path.GetFileName(fname).ToLower() Then
                        ToolTip1.Show("既に存在する名前のファイルです", FlowLayoutPanel1, Pointw, 2000)
                        tsLabel1.Text = ""
                        Exit Select
                    End If
                Next

                ' Loaded through an open MemoryStream, as in doDropSub, so the source file is not
                ' kept locked.
                Dim img As Image = Nothing
                Try
                    Using fs As New System.IO.FileStream(fname, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim ms As New MemoryStream
                        fs.CopyTo(ms)
                        ms.Position = 0
                        img = Image.FromStream(ms, True, True)
                    End Using
                Catch ex As Exception
                    ToolTip1.Show("画像ではないデータです", FlowLayoutPanel1, Pointw, 2000)
                    tsLabel1.Text = ""
                    Exit Select
                End Try

                '画像が128以上の場合のエラーメッセージ 
                If img.Size.Width > 128 OrElse img.Size.Height > 128 Then
                    ToolTip1.Show("画像のサイズが大きすぎます(128Pixel以下ならば可)", FlowLayoutPanel1, Pointw, 2000)
                    tsLabel1.Text = ""
                Else
                    ' The pasted icon is appended as the last icon.
                    Dim Pictw As PictureBox = PicBoxArrayCreateSub()
                    Pictw.Image = img
                    Pictw.InitialImage = img
                    Pictw.Tag = fname & vbTab & ""
                    ToolTip1.SetToolTip(Pictw, Path.GetFileName(fname))

                    FlowLayoutPanel1.Controls.SetChildIndex(Pictw, FlowLayoutPanel1.Controls.Count)
                    tsSave.Enabled = True
                End If
            Case "csDelete"
                IconDeleteSub(SelImageIdx)
                tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                tsLabel1.ForeColor = CType(IIf(DarkMode, Color.White, Color.Black), Color)
        End Select
        Activate()
    End Sub
    ''' <summary>
    ''' Edits the comment part of the Tag and refreshes the tooltip to "file name" plus a line break
    ''' plus the comment.
    ''' </summary>
    Sub IconCommentSub(Idx As Integer)
        Dim newCommentw As String
        newCommentw = InputBox("このダイアログからアイコン画像のコメントを入力します。",
                                "コメントの入力", doGetComment(CType(FlowLayoutPanel1.Controls.Item(Idx), PictureBox).Tag.ToString), Me.Right, Me.Top)

        ' InputBox returns "" on Cancel, so an empty result keeps the old comment; this dialog
        ' cannot clear a comment to empty.
        If newCommentw <> "" Then
            CType(FlowLayoutPanel1.Controls.Item(Idx), PictureBox).Tag = doGetFilePath(CType(FlowLayoutPanel1.Controls.Item(Idx), PictureBox).Tag.ToString) & vbTab & newCommentw
            ToolTip1.SetToolTip(CType(FlowLayoutPanel1.Controls.Item(Idx), PictureBox), Path.GetFileName(doGetFilePath(CType(FlowLayoutPanel1.Controls.Item(Idx), PictureBox).Tag.ToString)) & vbCrLf & newCommentw)
            tsSave.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Removes only the control; the image file on disk is deleted later by DataSaveSub because no
    ''' Tag refers to it any more.
    ''' </summary>
    Sub IconDeleteSub(Idx As Integer)
        FlowLayoutPanel1.SuspendLayout()
        FlowLayoutPanel1.Controls.RemoveAt(Idx)
        tsSave.Enabled = True
        FlowLayoutPanel1.ResumeLayout(True)
    End Sub
    Private Sub frmIconImage_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Focus()
    End Sub
    ''' <summary>
    ''' The panel is scrolled by hand from the form's wheel event when the cursor is over it.
    ''' </summary>
    Private Sub frmIconImage_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        Dim p As Point = PointToClient(MousePosition)
        'マウスの下にあるコントロールを取得
        If GetChildAtPoint(p) Is FlowLayoutPanel1 Then
            Dim sp As Point = FlowLayoutPanel1.AutoScrollPosition
            ' AutoScrollPosition reads back as negative offsets but is set with positive ones,
            ' hence the sign flip. A wheel delta of 120 then scrolls 12 pixels.
            sp.Y = -sp.Y
            'ホイールの回転方向に値を加算する
            sp.Y -= CInt(e.Delta / 10)
            'AutoScrollPositionプロパティに値を代入する
            FlowLayoutPanel1.AutoScrollPosition = sp
        End If
    End Sub
    ''' <summary>
    ''' GroupBox1.Bottom is captured before the layout is recomputed, so the help box keeps its
    ''' bottom edge as the form resizes.
    ''' </summary>
    Private Sub frmIconImageAdd_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If LoadSw = True Then
            GroupBoxBottom = GroupBox1.Bottom
            HelpSizeControlSub()
        End If
    End Sub
    ''' <summary>
    ''' With help open, the label height is fitted to its wrapped text, the group box is grown
    ''' upward from GroupBoxBottom, and the panel fills the space above it minus Space1. For
    ''' example, a 60-pixel label with Space2 30 and bottom 400 gives height 90 and top 310. With
    ''' help closed, the panel reaches down to just above HelpBtn.
    ''' </summary>
    Private Sub HelpSizeControlSub()
        If GroupBox1.Visible Then
            ' A height of 0 with WordBreak makes MeasureText wrap at the label's width and return
            ' the height the text needs.
            Dim sizeReSetLabeltext As Size = TextRenderer.MeasureText(Label2.Text, Label2.Font, New Size(Label2.Width, 0), TextFormatFlags.WordBreak)
            Label2.Height = CInt(sizeReSetLabeltext.Height + 4 * perDpiY)
            GroupBox1.Height = Label2.Height + Space2
            GroupBox1.Top = GroupBoxBottom - GroupBox1.Height

            FlowLayoutPanel1.Height = GroupBox1.Top - FlowLayoutPanel1.Top - Space1
            FlowLayoutPanel1.Width = GroupBox1.Width
        Else
            FlowLayoutPanel1.Height = CInt(HelpBtn.Top - FlowLayoutPanel1.Top - 2 * perDpiY)
        End If
    End Sub
#Region "IconImage情報のレジストリ登録・読み込み"
    ''' <summary>
    ''' "Get" restores window geometry and help state from the registry through the VB GetSetting
    ''' and SaveSetting functions; "Save" writes them back. Any other value does nothing.
    ''' </summary>
    Private Sub IconImage_RegistrySub(ByRef Syori As String)
        Select Case Syori
            Case "Get"
                Me.Left = CInt(GetSetting("TorbeRa.NP", "IconImage", "LeftPos", CStr(Me.Left)))
                Me.Top = CInt(GetSetting("TorbeRa.NP", "IconImage", "TopPos", CStr(Me.Top)))
                Me.Height = CInt(GetSetting("TorbeRa.NP", "IconImage", "meHeight", CStr(Me.Height)))
                Me.Width = CInt(GetSetting("TorbeRa.NP", "IconImage", "meWidth", CStr(Me.Width)))
                ' Only HelpVisible is set here; Load applies it to GroupBox1 afterward.
                HelpVisible = CBool(GetSetting("TorbeRa.NP", "IconImage", "HelpVisible", CStr(GroupBox1.Visible)))
                GroupBoxBottom = CInt(GetSetting("TorbeRa.NP", "IconImage", "GroupBoxBottom", CStr(GroupBox1.Bottom)))
            Case "Save"
                SaveSetting("TorbeRa.NP", "IconImage", "LeftPos", CStr(Me.Left))
                SaveSetting("TorbeRa.NP", "IconImage", "TopPos", CStr(Me.Top))
                SaveSetting("TorbeRa.NP", "IconImage", "meHeight", CStr(Me.Height))
                SaveSetting("TorbeRa.NP", "IconImage", "meWidth", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "IconImage", "HelpVisible", CStr(GroupBox1.Visible))
                SaveSetting("TorbeRa.NP", "IconImage", "GroupBoxBottom", CStr(GroupBox1.Bottom))
            Case Else
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Applies the current help visibility to the panel height and to the toggle button's arrow
    ''' image and tooltip.
    ''' </summary>
    Private Sub HelpVisibleSub()
        If GroupBox1.Visible = False Then
            FlowLayoutPanel1.Height = CInt(HelpBtn.Top - FlowLayoutPanel1.Top - 2 * perDpiY)
            HelpBtn.Image = My.Resources.toUp20
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を開く")
        Else
            HelpSizeControlSub()
            HelpBtn.Image = My.Resources.toDown20
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を閉じる")
        End If

    End Sub
    ''' <summary>
    ''' Creates an empty, auto-sized, droppable icon box with all per-icon handlers attached and
    ''' appends it to the panel. Callers set Image, InitialImage, Tag and tooltip afterward and move
    ''' it with SetChildIndex if needed.
    ''' </summary>
    Private Function PicBoxArrayCreateSub() As PictureBox
        Dim PicBoxArrayWork As New PictureBox
        PicBoxArrayWork.SizeMode = PictureBoxSizeMode.AutoSize
        PicBoxArrayWork.BorderStyle = BorderStyle.None
        PicBoxArrayWork.Cursor = Cursors.Hand
        PicBoxArrayWork.Visible = True
        'ドラッグアンドドロップ
        PicBoxArrayWork.AllowDrop = True

        AddHandler PicBoxArrayWork.MouseEnter, AddressOf PicBoxArray_MouseEnter
        AddHandler PicBoxArrayWork.MouseLeave, AddressOf PicBoxArray_MouseLeave
        AddHandler PicBoxArrayWork.MouseUp, AddressOf PicBoxArray_MouseUp_Right
        AddHandler PicBoxArrayWork.MouseDown, AddressOf PicBoxArray_MouseDown_DragDrop
        AddHandler PicBoxArrayWork.MouseMove, AddressOf PicBoxArray_MouseMove_DragDrop
        AddHandler PicBoxArrayWork.DragEnter, AddressOf PicBoxArray_DragEnter
        AddHandler PicBoxArrayWork.DragDrop, AddressOf PicBoxArray_DragDrop
        AddHandler PicBoxArrayWork.DragLeave, AddressOf PicBoxArray_DragLeave
        AddHandler PicBoxArrayWork.Click, AddressOf PicBoxArray_Click
        FlowLayoutPanel1.Controls.Add(PicBoxArrayWork)
        ' The box just added is the last child, so this index reaches the new control.
        FlowLayoutPanel1.Controls.Item(FlowLayoutPanel1.Controls.Count - 1).Anchor = AnchorStyles.None

        Return (PicBoxArrayWork)
    End Function
    ''' <summary>
    ''' Rebuilds the panel from parallel arrays of the same length, one entry per icon. If the image
    ''' array is Nothing, the panel is left empty and the count label is not updated.
    ''' </summary>
    Public Sub IconImageDrawSub(IconImageImg As Image(), IconImageName As String(), IconImageComment As String(), IconImageDisplay As Boolean())

        FlowLayoutPanel1.Controls.Clear()
        If IconImageImg IsNot Nothing Then
            Cursor = Cursors.WaitCursor
            Me.FlowLayoutPanel1.SuspendLayout()
            For x As Integer = 0 To IconImageImg.GetUpperBound(0)
                Dim PicBoxArrayWork As PictureBox = PicBoxArrayCreateSub()
                PicBoxArrayWork.Image = IconImageImg(x)
                PicBoxArrayWork.InitialImage = IconImageImg(x)
                ' Icons stored as not displayed get the marker background that csDisplay toggles.
                PicBoxArrayWork.BackgroundImage = CType(IIf(IconImageDisplay(x), Nothing, My.Resources.x_4), Image)
                ' Files already in the folder get a Tag path of IconImageFolder joined directly to
                ' the name, so the folder string must end with a separator.
                PicBoxArrayWork.Tag = IconImageFolder & IconImageName(x) & vbTab & IconImageComment(x)
                ToolTip1.SetToolTip(PicBoxArrayWork, IconImageName(x) & vbCrLf & IconImageComment(x))
            Next
            Me.FlowLayoutPanel1.ResumeLayout()
            Cursor = Cursors.Default
            tsLabel1.Text = "登録数:" & IconImageImg.GetUpperBound(0) + 1 & "件"
            tsLabel1.ForeColor = CType(IIf(DarkMode, Color.White, Color.Black), Color)
        End If
    End Sub
    ''' <summary>
    ''' Saves in three steps: delete folder files that no icon refers to, copy icons that come from
    ''' elsewhere into the folder, then rewrite the XML in panel order, so reordering is persisted
    ''' too. It does nothing unless tsSave is enabled.
    ''' </summary>
    Private Sub DataSaveSub()
        'Xmlﾌｧｲﾙに保存 
        If tsSave.Enabled = True Then
            ' XML files are skipped below, so the list file itself is never deleted.
            Dim ImgFiles() As String = System.IO.Directory.GetFiles(IconImageFolder)
            For Each FileNameDel As String In ImgFiles      'この時点で消す
                If Path.GetExtension(FileNameDel).ToLower() <> ".xml" Then   'XMLファイル以外のファイル名
                    Dim FileSW As Boolean = False
                    For x As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                        ' Both sides are normalised to forward slashes and lower case before
                        ' comparing. The folder side also collapses doubled slashes, so separator
                        ' and case differences do not cause a kept file to be deleted.
                        If FileNameDel.Replace("\", "/").Replace("//", "/").ToLower() = doGetFilePath(CType(FlowLayoutPanel1.Controls(x), PictureBox).Tag.ToString).Replace("\", "/").ToLower() Then
                            FileSW = True          'タグの先頭にこのファイル名がある　タグに何も入っていない場合は先頭にString.Empty
                            Exit For
                        End If
                    Next
                    If FileSW = False Then
                        Try
                            System.IO.File.Delete(FileNameDel)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Next

            For x As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                Dim FileFullNameCopy As String = doGetFilePath(CType(FlowLayoutPanel1.Controls.Item(x), PictureBox).Tag.ToString())
                ' A directory that differs from the icon folder's means the file was dropped or
                ' pasted in. It is copied by file name; duplicate names were refused when it was
                ' added.
                If Path.GetDirectoryName(FileFullNameCopy) <> Path.GetDirectoryName(IconImageFolder) Then  'すでに名前に修正は入っている
                    File.Copy(FileFullNameCopy, IconImageFolder & Path.GetFileName(FileFullNameCopy))
                End If
            Next

            'IconImageXmlFileの設定
            Dim xmlDoc As New XmlDocument
            ' Starts from an empty root element declared as Shift_JIS; each icon becomes one
            ' IconImageData holding FileName, 意味 (comment) and 表示 (display flag).
            xmlDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?>" & "<IconImageRoot>" & "</IconImageRoot>")
            Dim rootElement As XmlElement = xmlDoc.DocumentElement
            For x As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                Dim IconImageFileNameElementw As XmlElement = xmlDoc.CreateElement("FileName")
                Dim IconImageCommentElementw As XmlElement = xmlDoc.CreateElement("意味")
                Dim IconImageDisplayElementw As XmlElement = xmlDoc.CreateElement("表示")

                Dim xmlTextFileNameelm As XmlText = xmlDoc.CreateTextNode(Path.GetFileName(doGetFilePath(CType(FlowLayoutPanel1.Controls.Item(x), PictureBox).Tag.ToString)))
                Dim xmlTextCommentelm As XmlText = xmlDoc.CreateTextNode(CrLfTabDeleteSub(doGetComment(CType(FlowLayoutPanel1.Controls.Item(x), PictureBox).Tag.ToString)))
                ' 表示 is written as "True" when there is no hidden-marker background.
                Dim xmlTextDisplayelm As XmlText = xmlDoc.CreateTextNode(CStr(IIf(FlowLayoutPanel1.Controls.Item(x).BackgroundImage Is Nothing, "True", "False")))
                IconImageFileNameElementw.AppendChild(xmlTextFileNameelm)
                IconImageCommentElementw.AppendChild(xmlTextCommentelm)
                IconImageDisplayElementw.AppendChild(xmlTextDisplayelm)

                Dim item1w As Xml.XmlElement = xmlDoc.CreateElement("IconImageData")
                item1w.AppendChild(IconImageFileNameElementw)
                item1w.AppendChild(IconImageCommentElementw)
                item1w.AppendChild(IconImageDisplayElementw)
                rootElement.AppendChild(item1w)
            Next

            Try
                ' Resetting the attributes first clears read-only or hidden flags on the file, so
                ' the Save that follows can overwrite it.
                File.SetAttributes(IconImageXmlFile, FileAttributes.Normal)
                File.SetAttributes(IconImageXmlFile, FileAttributes.Archive)
                xmlDoc.Save(IconImageXmlFile)
            Catch ex As Exception
                MsgBox($"アイコン画像XMLファイルの更新の際エラーが発生しました。{vbCrLf}{ex.ToString}", MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Cleans a comment before it goes into the XML. Line breaks and tabs are removed, and &amp;,
    ''' &lt; and &gt; are replaced with their full-width forms.
    ''' </summary>
    Private Function CrLfTabDeleteSub(txt As String) As String                                     'CR、LF、Tabを削除
        txt = Replace(txt, vbCrLf, "")
        txt = Replace(txt, vbCr, "")
        txt = Replace(txt, vbLf, "")
        txt = Replace(txt, vbTab, "")

        txt = Replace(txt, "&", "＆")              'アンド記号は、置き換える
        txt = Replace(txt, "<", "＜")
        txt = Replace(txt, ">", "＞")

        Return (txt)
    End Function
#Region "TootTip"
    ''' <summary>
    ''' Clears the buttons' own tooltips and shows a balloon tooltip on the ToolStrip instead, with
    ''' text chosen by which button the mouse entered.
    ''' </summary>
    Private Sub ToolStrip8Button_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter
        sender.ToolTipText = ""
        ToolTip1.AutoPopDelay = 2000
        ToolTip1.IsBalloon = True
        Select Case sender.name
            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsSave"
                ToolTip1.SetToolTip(ToolStrip1, "保存してこのウィンドウを閉じる")
        End Select
    End Sub
    ''' <summary>
    ''' Any mouse movement over the ToolStrip clears its tooltip, so the balloon shows only briefly
    ''' after entering a button.
    ''' </summary>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' Every popup from ToolTip1 is given a fixed 500×50 size.
        e.ToolTipSize = New Size(500, 50)
    End Sub
#End Region


End Class
