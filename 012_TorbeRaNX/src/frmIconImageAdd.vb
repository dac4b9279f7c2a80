' Lets the user manage a folder of small icon images: it shows them as PictureBoxes in a
' FlowLayoutPanel, adds image files dragged in from outside, reorders icons by dragging them
' inside the panel, and edits each icon's comment and menu visibility through a context menu. The
' panel's child controls are the working copy: each PictureBox's Tag holds a full file path and a
' comment separated by a tab, and a non-empty BackgroundImage marks a hidden icon. Shown reads the
' XML list and draws it; every edit enables tsSave and tsInit, and saving syncs the folder's files
' and rewrites the XML in panel order. OperationFlag, MotoIndex, MotoPicBox and Dropping carry
' drag state from the mouse handlers to the drag handlers and are reset once DoDragDrop returns.
Imports TALNOREL_ClassLibrary

Namespace TorbeRa.NX
Public Class frmIconImageAdd

#Region " 共通変数宣言 "
    Dim LoadSw As Boolean = False                           '画面ロード済フラグ

    Dim dragBox As Rectangle                                '左ボタンMouseDown入り枠
    ''' <summary>
    ''' "SORT" while an icon from this panel is being dragged, "" otherwise; the drag handlers
    ''' branch on it to tell a reorder from an external file drop, and ignore any other value.
    ''' </summary>
    Dim OperationFlag As String                             'Dragオペレーションフラグ
    ''' <summary>
    ''' Child index of the dragged icon, or -1 when no internal drag is running.
    ''' </summary>
    Dim MotoIndex As Integer                                '移動元INDEXバックアップ
    Dim MotoPicBox As PictureBox                            '移動元Objectバックアップ
    ''' <summary>
    ''' True while a drag is in progress over the panel; it suppresses the hover highlight in
    ''' PicBoxArray_MouseEnter.
    ''' </summary>
    Dim Dropping As Boolean
    ''' <summary>
    ''' Stored on right click because the context menu's click handler has no icon as sender.
    ''' </summary>
    Dim SelImageIdx As Integer                              '右クリック時に選択されたアイコン画像INDEX
    ''' <summary>
    ''' Screen coordinates of the right click; they are used to place the comment InputBox.
    ''' </summary>
    Dim pnt As Point                                        'ContextMenu表示位置


    ''' <summary>
    ''' Loaded from the saved settings and applied to GroupBox1 in Load.
    ''' </summary>
    Dim HelpVisible As Boolean
#End Region

#Region " フォームロード時処理 "
    Private Sub frmIconImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        IconImage_RegistrySub("Get")
        FlowLayoutPanel1.AllowDrop = True                   'FlowLayoutパネル コントロールの初期化
        tsLabel1.Text = ""
        tsSave.Enabled = False
        tsInit.Enabled = False
        Dropping = False
        ' Pins HelpBtn to GroupBox1's bottom-right corner, so it stays in place when the group box
        ' is hidden and HelpVisibleSub can size the panel up to the button's top.
        HelpBtn.Top = GroupBox1.Bottom - HelpBtn.Height
        HelpBtn.Left = GroupBox1.Right - HelpBtn.Width
        GroupBox1.Visible = HelpVisible
        HelpVisibleSub()
        HelpBtn.BringToFront()

    End Sub

#End Region

#Region " フォーム再描画処理 "
    Private Sub frmIconImage_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        '画面の描画
        IconImageReadSub()                                  'アイコン画像XMLファイルの読込
        IconImageDrawSub()                                  'アイコン画像の描画
        LoadSw = True

    End Sub

    Public Sub frmIconImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        'フォーム・パネルのグラデーション描画
        Dim oGradation As New Gradation
        oGradation.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)

    End Sub

    Private Sub FlowLayoutPanel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FlowLayoutPanel1.Scroll

        ' The gradient is painted on the form itself; invalidating after a panel scroll makes it
        ' redraw.
        Me.Invalidate()

    End Sub

#End Region

#Region " [保存せず]に閉じた時の処理 "
    Private Sub frmIconImage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' An enabled tsSave means there are unsaved edits; every edit path enables it, and the
        ' save path disables it before Close so saving does not trigger this prompt.
        If tsSave.Enabled Then
            If MsgBox("更新されている可能性があります。保存せずに終了してもいいですか？", vbYesNo, "徒然Diary.NX") = vbNo Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Reached only when the close goes ahead, so a cancelled close saves nothing.
        IconImage_RegistrySub("Save")                       'フォームのサイズ、位置をレジストリに保存
    End Sub

#End Region

#Region " ファンクションバー処理 "
#Region " ファンクションバーのマウスカーソル処理 "
    ''' <summary>
    ''' The same three events are also handled by ToolStrip8Button_MouseEnter, so both handlers run
    ''' on each enter.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter, tsInit.MouseEnter

        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave, tsInit.MouseLeave

        Me.Cursor = Cursors.Default

    End Sub

#End Region

    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Dim myStrip As ToolStripItem = e.ClickedItem
        Dim Idx As Integer

        Select Case myStrip.Name
            Case "tsExit"                                   '閉じる
                Me.Close()

            Case "tsSave"                                   '保存
                DataSaveSub()                               '設定内容の保存
                ' Disabled before Close so FormClosing does not ask about unsaved changes, and so
                ' a second DataSaveSub call would do nothing.
                tsSave.Enabled = False
                ' Reloads the module arrays from the XML just written; the value it returns is
                ' handed straight to Form1.
                Idx = IconImageReadSub()                    'XMLファイルから再表示
                Form1.ToolStripIconImageSetSub(Idx)         'ツールバーアイコン設定
                Me.Close()

            Case "tsInit"
                ' Discards unsaved panel edits by rebuilding every icon from the XML file.
                IconImageReadSub()                          'XMLファイルから再表示
                IconImageDrawSub()
                tsSave.Enabled = False
                tsInit.Enabled = False

        End Select
    End Sub

#Region " KeyDown時の処理 Esc:閉じる時の処理 "
    Private Sub frmIconImageAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

#End Region

#End Region

#Region " helpを隠す / 表示する "
    Private Sub HelpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn.Click

        GroupBox1.Visible = Not GroupBox1.Visible
        HelpVisibleSub()

    End Sub

#End Region

#Region " IconImageボックスコントロールのイベント処理 "
#Region " MouseEnter / MouseLeave イベント処理 "
    Private Sub PicBoxArray_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        ' No highlight while a drag is running, because the hover image would replace the icon's
        ' image during the drag.
        If Not Dropping Then

            'アイコン画像上にマウスが来たときに背景色を白くする
            If Not CType(sender, PictureBox).Image Is Nothing Then
                PicAlphaDispSub(CType(sender, PictureBox), 0.3, Color.White)   'イメージを半透明化して表示する
            End If
        End If
    End Sub

    ''' <summary>
    ''' InitialImage keeps the unaltered image (both properties are set when a box is filled), so
    ''' assigning it back undoes the semi-transparent highlight.
    ''' </summary>
    Private Sub PicBoxArray_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        'アイコン画像上からマウスが離れた時に半透明化を解除する
        CType(sender, PictureBox).Image = CType(sender, PictureBox).InitialImage
    End Sub

#End Region

#Region " 左ボタンClick時処理 "
    Public Sub PicBoxArray_Click(ByVal sender As Object, ByVal e As MouseEventArgs)

        ' Bitwise test, so the left button counts even if other buttons are also down.
        If (e.Button And System.Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then

            '入力場所 *** TopicsへのClick ***
            If Form1.ActiveCtl Is Form1.Topics1 Or Form1.ActiveCtl Is Form1.Body1 Then
                ' The icon is inserted into whichever of Form1's editors last had focus; the
                ' matching surface is then refreshed so the image appears.
                InsertImageIntoRtb(Form1.ActiveCtl, CType(sender, PictureBox).Image, 0)
                Form1.BasePanel.Refresh()

            ElseIf Form1.ActiveCtl Is Form1.TZBoardRTB Then
                InsertImageIntoRtb(Form1.ActiveCtl, CType(sender, PictureBox).Image, 0)
                Form1.TZBoardRTB.Refresh()
            Else
                MsgBox("マウスカーソルをトピックス、本文、徒然ボードのいずれかに置いて下さい", MsgBoxStyle.Information, "徒然Diary.NX")
            End If
        End If
    End Sub

#End Region

#Region " 左ボタンDrag＆Drop処理 "
    Public Sub PicBoxArray_MouseDown_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If (e.Button And System.Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then

            '左クリックされた時、Drag操作の始点の矩形を作成する
            Dim dragSize As Size = SystemInformation.DragSize

            ' A DragSize-sized box centred on the press point; e.g. with a 4x4 drag size and a
            ' press at (10,10) the box runs from (8,8) to (12,12), and a drag starts only once the
            ' pointer leaves it.
            dragBox = New Rectangle(New Point(CInt(e.X - (dragSize.Width / 2)), CInt(e.Y - (dragSize.Height / 2))), dragSize)
            OperationFlag = ""
            MotoIndex = -1

        End If
    End Sub

    Public Sub PicBoxArray_MouseMove_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If (e.Button And System.Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then

            ' Rectangle.Empty means no left press has been recorded on an icon yet.
            If Not (dragBox = Rectangle.Empty) Then
                '左ボタンMoveの時、マウスポインタがDragが開始される最小移動距離を超えたか調べる
                If Not dragBox.Contains(e.X, e.Y) Then

                    'オペレーションフラグ設定
                    OperationFlag = "SORT"
                    MotoPicBox = CType(sender, PictureBox)
                    ' The index is taken before the drag so the enter handlers can refuse drops
                    ' that would not move the icon.
                    MotoIndex = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))
                    ' Dropping suppresses hover highlighting during the drag. The data object
                    ' below is given the FileDrop format but carries only the flag string, so the
                    ' FileDrop checks in the enter handlers accept it, while the SORT branches
                    ' never read it as a file list.
                    Dropping = True

                    'DataObjectを作成する
                    Dim d As New DataObject(DataFormats.FileDrop, OperationFlag)

                    'Dragを開始する
                    MotoPicBox.DoDragDrop(d, DragDropEffects.All)

                    ' DoDragDrop blocks until the drop or cancel has been handled, so this reset
                    ' runs after the DragDrop handler and leaves the state ready for the next drag
                    ' or for an external file drop.
                    OperationFlag = ""
                    MotoIndex = -1
                    Dropping = False
                End If
            End If
        End If
    End Sub
#End Region

#Region " ファイルのドロップ関連処理 "

#Region "  画像上にIconImageがDrag＆Dropされている "
    Public Sub PicBoxArray_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Dim sakiIndex As Integer

        sakiIndex = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))
        Select Case OperationFlag
            Case "SORT"
                ' A drop on an icon means "insert before it". With MotoIndex 2, target 2 is the
                ' icon itself and target 3 would put it back at index 2, so both are refused.
                If sakiIndex = MotoIndex OrElse sakiIndex - 1 = MotoIndex Then
                    e.Effect = DragDropEffects.None
                    tsLabel1.Text = "ここには移動できません"
                    tsLabel1.ForeColor = Color.Red
                    Exit Sub
                End If
                If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                    e.Effect = DragDropEffects.Move
                    tsLabel1.Text = "このアイコン画像の前に移動します"
                    tsLabel1.ForeColor = Color.Blue
                    Exit Sub
                End If
                e.Effect = DragDropEffects.None
                tsLabel1.Text = "ドロップできないデータを含んでいます"
                tsLabel1.ForeColor = Color.Red
                Exit Sub
            ' An empty flag falls through to the external file check after End Select.
            Case ""
            Case Else
                Exit Sub

        End Select
        Dropping = True
        ' doDragEnter writes its own red message to tsLabel1 when it refuses; only success is
        ' reported here.
        e.Effect = IIf(doDragEnter(e) = True, DragDropEffects.Copy, DragDropEffects.None)
        If e.Effect = DragDropEffects.Copy Then
            tsLabel1.Text = "このアイコン画像の前にドロップします"
            tsLabel1.ForeColor = Color.Blue
        End If
    End Sub
#End Region

#Region " 枠内がDrag＆Dropされている処理 "

    Private Sub FlowLayoutPanel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FlowLayoutPanel1.DragEnter

        Select Case OperationFlag
            Case "SORT"
                If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                    ' Moving the last icon to the end would change nothing, so that case is
                    ' refused.
                    If Not MotoIndex = FlowLayoutPanel1.Controls.Count - 1 Then
                        e.Effect = DragDropEffects.Move
                        tsLabel1.Text = "最後尾に移動します"
                        tsLabel1.ForeColor = Color.Blue
                    Else
                        e.Effect = DragDropEffects.None
                        tsLabel1.Text = "ここには移動できません"
                        tsLabel1.ForeColor = Color.Red
                    End If
                Else
                    e.Effect = DragDropEffects.None
                    tsLabel1.Text = "ドロップできないデータを含んでいます"
                    tsLabel1.ForeColor = Color.Red
                End If
                Exit Sub
            Case ""
            Case Else
                Exit Sub

        End Select
        Dropping = True
        e.Effect = IIf(doDragEnter(e) = True, DragDropEffects.Copy, DragDropEffects.None)
        If e.Effect = DragDropEffects.Copy Then
            tsLabel1.Text = "最後尾に移動します"
            tsLabel1.ForeColor = Color.Blue
        End If
    End Sub

#End Region 'DragEnter

    Public Sub PicBoxArray_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Select Case OperationFlag
            Case "SORT"
                FlowLayoutPanel1.SuspendLayout()
                Dim sakiIndex As Integer = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))

                ' Example: moving index 1 before index 4 sets it to 3, because removing it first
                ' shifts the target down one; moving index 5 before index 2 sets it to 2 and
                ' pushes the old 2 to 3.
                If MotoIndex < sakiIndex Then
                    '移動先が昇順の時は、一つ前に
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPicBox, sakiIndex - 1)
                Else
                    '移動先が降順の時は、ソースのINDEXにコピーする
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPicBox, sakiIndex)
                End If
                tsSave.Enabled = True
                tsInit.Enabled = True
                FlowLayoutPanel1.ResumeLayout()

            Case ""
                ' New files are inserted in front of the icon they were dropped on.
                doDropSub(sender, e, FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox)))
                Dropping = False
                Me.Select()
        End Select
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = Color.Black
    End Sub

#Region " パネル上にIconImageがDrag＆Dropされている "
    Private Sub FlowLayoutPanel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FlowLayoutPanel1.DragDrop

        Select Case OperationFlag
            Case "SORT"
                FlowLayoutPanel1.SuspendLayout()
                ' An index of Count lies past the end, which places the dragged icon last.
                FlowLayoutPanel1.Controls.SetChildIndex(MotoPicBox, FlowLayoutPanel1.Controls.Count)
                tsSave.Enabled = True
                tsInit.Enabled = True
                FlowLayoutPanel1.ResumeLayout()
            Case ""
                ' Count is read before doDropSub appends each new box, so this index is the new
                ' box's own last position.
                doDropSub(sender, e, FlowLayoutPanel1.Controls.Count)
                Dropping = False
                Me.Select()

        End Select
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = Color.Black
    End Sub
#End Region

#Region " DragLeave事象処理 "
    Private Sub PicBoxArray_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        ' For an internal drag Dropping is reset after DoDragDrop returns instead, so leaving one
        ' icon mid-drag must not clear it.
        If OperationFlag = "" Then Dropping = False
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = Color.Black
    End Sub

    Private Sub FlowLayoutPanel1_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel1.DragLeave

        If OperationFlag = "" Then Dropping = False
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = Color.Black
    End Sub

#End Region

#Region " DragEnter時の受入れチェック "
    Private Function doDragEnter(ByVal e As DragEventArgs) As Boolean

        Dim rtnCD As Boolean = True
        Dim aFileName As String
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then
            tsLabel1.Text = "ドロップできないデータを含んでいます"
            tsLabel1.ForeColor = Color.Red
            Return False
        End If
        ' Paths are checked in order, and the first failure stops the loop and leaves its message
        ' in tsLabel1; an empty file list returns True.
        For Each aFileName In CType(e.Data.GetData(DataFormats.FileDrop), System.Collections.IEnumerable)
            Dim extDust As String = System.IO.Path.GetExtension(aFileName).ToLower()
            Dim okExts() As String = {".jpg", ".jpeg", ".bmp", ".gif", ".png", ".ico"}
            If Array.IndexOf(okExts, extDust) = -1 Then
                rtnCD = False
                tsLabel1.Text = "画像ではないデータを含んでいます"
                tsLabel1.ForeColor = Color.Red
                Exit For                                'ファイル拡張子チェック
            ElseIf Not System.IO.File.Exists(aFileName) Then
                rtnCD = False
                tsLabel1.Text = "実体がないデータを含んでいます"
                tsLabel1.ForeColor = Color.Red
                Exit For                                'ファイルの存在チェック
            Else
                For ix As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                    ' Icons whose Tag is an empty string are skipped from the name comparison.
                    If Not FlowLayoutPanel1.Controls(ix).Tag.ToString = "" Then
                        ' Only the file name is compared, case-insensitively, because saving
                        ' copies every icon into the one icon folder; e.g. a dropped C:\a\Star.png
                        ' clashes with an existing star.PNG.
                        If System.IO.Path.GetFileName(doGetFilePath(FlowLayoutPanel1.Controls(ix).Tag.ToString)).ToLower = System.IO.Path.GetFileName(aFileName).ToLower Then
                            rtnCD = False
                            tsLabel1.Text = "既に存在する名前のファイルを含んでいます"
                            tsLabel1.ForeColor = Color.Red
                            Exit For                        'ファイル名重複登録チェック
                        End If
                    End If
                Next
                If Not rtnCD Then Exit For
                Try
                    Using fs As New System.IO.FileStream(aFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        ' validateImageData forces a full decode, so a file with a valid extension
                        ' but bad content throws and is caught below.
                        Using myImage As Image = Image.FromStream(fs, True, True)
                        ' 16 * 8 is 128, so a width or height of 129 or more is refused and
                        ' exactly 128 passes.
                        If myImage.Size.Width > (16 * 8) Or myImage.Size.Height > (16 * 8) Then
                            rtnCD = False
                            tsLabel1.Text = "サイズが大きすぎる画像を含んでいます(128Pixel以上)"
                            tsLabel1.ForeColor = Color.Red
                            Exit For
                        End If
                        End Using
                    End Using
                Catch ex As Exception
                    ' Any failure to open or decode the file counts as "not an image" and refuses
                    ' the whole drop.
                    rtnCD = False
                    tsLabel1.Text = "画像ではないデータを含んでいます"
                    tsLabel1.ForeColor = Color.Red
                    Exit For
                End Try
            End If
        Next
        Return rtnCD

    End Function
#End Region

#Region " 画像がドロップされた時の処理 "
    Private Sub doDropSub(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs, ByVal SakiIndex As Integer)

        FlowLayoutPanel1.SuspendLayout()
        Dim aFileName As String
        ' Size and duplicate name are not checked again here; doDragEnter has refused such drops
        ' before the drop can happen. Files that vanished or have other extensions are skipped
        ' quietly.
        For Each aFileName In CType(e.Data.GetData(DataFormats.FileDrop), System.Collections.IEnumerable)

            If System.IO.File.Exists(aFileName) Then
                Dim ext As String = System.IO.Path.GetExtension(aFileName).ToLower()

                Dim okExts() As String = {".jpg", ".jpeg", ".bmp", ".gif", ".png", ".ico"}
                If Array.IndexOf(okExts, ext) = -1 Then
                    'ファイル拡張子チェック
                Else
                    Dim myImage As Image = Nothing
                    Try
                        Using fs As New System.IO.FileStream(aFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                            ' The whole file is copied into a MemoryStream so the file can be
                            ' closed at once; GDI+ needs the stream it decoded from to stay alive
                            ' as long as the image, and the memory copy serves that purpose.
                            myImage = Image.FromStream(New System.IO.MemoryStream(New System.IO.BinaryReader(fs).ReadBytes(CInt(fs.Length))), True, True)
                        End Using
                        Dim myPictureBox As PictureBox = PicBoxArrayCreateSub()
                        myPictureBox.Image = myImage
                        myPictureBox.InitialImage = myImage
                        ' Tag is the full source path, a tab and an empty comment; a path outside
                        ' the icon folder is what makes DataSaveSub copy the file in on save.
                        myPictureBox.Tag = aFileName & vbTab & ""
                        ToolTip1.SetToolTip(myPictureBox, System.IO.Path.GetFileName(aFileName))
                        ' Each file is added last and then moved to the same SakiIndex, so in a
                        ' multi-file drop later files end up ahead of earlier ones.
                        FlowLayoutPanel1.Controls.SetChildIndex(myPictureBox, SakiIndex)
                        ' Resized to the new panel count, which keeps later indexing such as
                        ' IconImageDisplay(SelImageIdx) in range; without Preserve their contents
                        ' are cleared, so from here on the panel is the only record of the icons.
                        ReDim IconImageImg(FlowLayoutPanel1.Controls.Count - 1)
                        ReDim IconImageName(FlowLayoutPanel1.Controls.Count - 1)
                        ReDim IconImageComment(FlowLayoutPanel1.Controls.Count - 1)
                        ReDim IconImageDisplay(FlowLayoutPanel1.Controls.Count - 1)

                        tsSave.Enabled = True
                        tsInit.Enabled = True
                    Catch ex As Exception
                    End Try
                End If
            End If
        Next
        ' Layout was suspended for the whole batch so the panel reflows once.
        FlowLayoutPanel1.ResumeLayout()

    End Sub

#End Region

#Region " DragDrop時の受入れ処理 "
    Function doGetFilePath(ByVal PathAndComment As String)


        ' Tags built in this form always contain a tab, so ary(1) in doGetComment exists; element
        ' 0 is the full path.
        Dim ary() As String = PathAndComment.Split(CType(vbTab, Char))
        Return ary(0)

    End Function
    Function doGetComment(ByVal PathAndComment As String)


        Dim ary() As String = PathAndComment.Split(CType(vbTab, Char))
        Return ary(1)

    End Function

#End Region

#End Region


#End Region

#Region " 右クリック時のメニュー表示処理 "
    Public Sub PicBoxArray_MouseUp_Right(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'マウスのボタンが押されている場合だけ、メニューを表示する
        '右クリックならば、ContextMenuStripを表示する
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' The child index identifies the icon for the later menu click, which depends on the
            ' panel not changing while the menu is open.
            SelImageIdx = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, PictureBox))
            pnt = CType(sender, PictureBox).PointToScreen(New Point(e.X, e.Y))

            ' The menu is shown at the click position relative to the icon that was clicked.
            ContextMenuStrip1.Show(sender, New Point(e.X, e.Y))
        End If

    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        Dim myStrip As ToolStripItem = e.ClickedItem

        Select Case myStrip.Name
            Case "csComment"                                'アイコン選択画像へのコメント入力
                IconCommentSub(SelImageIdx)
            Case "csDisplay"                                'メニュー表示・非表示の切り替え

                ' BackgroundImage doubles as the hidden flag: Nothing means shown, and the x_4
                ' resource drawn behind the icon marks it hidden. DataSaveSub reads this, not
                ' IconImageDisplay.
                If FlowLayoutPanel1.Controls(SelImageIdx).BackgroundImage Is Nothing Then
                    IconImageDisplay(SelImageIdx) = False
                    FlowLayoutPanel1.Controls(SelImageIdx).BackgroundImage = My.Resources.x_4
                Else
                    IconImageDisplay(SelImageIdx) = True
                    FlowLayoutPanel1.Controls(SelImageIdx).BackgroundImage = Nothing
                End If
                tsSave.Enabled = True
                tsInit.Enabled = True
            Case "csDelete"                                 'アイコン選択画像の削除
                IconDeleteSub(SelImageIdx)
                tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                tsLabel1.ForeColor = Color.Black
        End Select

    End Sub

#Region " アイコン選択画像へのコメント入力 "
    Sub IconCommentSub(ByVal Idx As Integer)

        ' The InputBox opens at the right-click screen position with the current comment as its
        ' default text.
        Dim sTitle As String = InputBox("このダイアログからアイコン画像のコメントを入力します。", "コメントの入力", doGetComment(CType(FlowLayoutPanel1.Controls(Idx), PictureBox).Tag.ToString), pnt.X, pnt.Y)

        ' An empty answer, which is also what Cancel returns, leaves the Tag and tooltip
        ' unchanged, so a comment cannot be cleared here.
        If Not sTitle = "" Then
            ' Rebuilds the Tag with the same path and the new comment, keeping the
            ' path-tab-comment form.
            CType(FlowLayoutPanel1.Controls(Idx), PictureBox).Tag = doGetFilePath(CType(FlowLayoutPanel1.Controls(Idx), PictureBox).Tag.ToString) & vbTab & sTitle
            ToolTip1.SetToolTip(CType(FlowLayoutPanel1.Controls(Idx), PictureBox), System.IO.Path.GetFileName(doGetFilePath(CType(FlowLayoutPanel1.Controls(Idx), PictureBox).Tag.ToString)) & vbCrLf & sTitle)
            tsSave.Enabled = True
            tsInit.Enabled = True
        End If
    End Sub
#End Region

#Region " '削除ボタンが押された時の処理 "
    Sub IconDeleteSub(ByVal Idx As Integer)

        FlowLayoutPanel1.SuspendLayout()                    'Formのサイズ変更イベントを発生させない
        ' Only the panel entry is removed; the file itself is deleted on save, because no Tag
        ' refers to it any more.
        FlowLayoutPanel1.Controls.RemoveAt(Idx)             '選択されたアイコン画像を削除
        tsSave.Enabled = True
        tsInit.Enabled = True
        FlowLayoutPanel1.ResumeLayout(True)                 'Formのサイズ変更イベントを発生させる
    End Sub

#End Region
#End Region

    Private Sub frmIconImage_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Me.Focus()

    End Sub

    Private Sub frmIconImage_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel

        Dim p As Point = Me.PointToClient(System.Windows.Forms.Control.MousePosition)
        ' Scrolls only when the pointer is over the panel.
        If Me.GetChildAtPoint(p, GetChildAtPointSkip.None) Is FlowLayoutPanel1 Then
            Dim ps As Point = FlowLayoutPanel1.AutoScrollPosition
            ' AutoScrollPosition reads back negative offsets but is set with positive ones, hence
            ' the negation.
            ps.Y = -ps.Y
            ' Example: at offset -200 with a wheel-up Delta of 120, ps.Y becomes 200 - 12 = 188,
            ' scrolling 12 pixels toward the top.
            ps.Y = CInt(ps.Y - (e.Delta / 10))
            FlowLayoutPanel1.AutoScrollPosition = ps
        End If

    End Sub

#Region " フォームのサイズ、位置をレジストリに保存 "
    Private Sub IconImage_RegistrySub(ByRef Syori As String)

        Select Case Syori
            Case Is = "Get"
                ' Each read defaults to the current value, so with nothing stored yet the designer
                ' layout is kept.
                Me.Left = CInt(GetSetting("TorbeRa.NP", "IconImage", "LeftPos", Me.Left))
                Me.Top = CInt(GetSetting("TorbeRa.NP", "IconImage", "TopPos", Me.Top))
                Me.Height = CInt(GetSetting("TorbeRa.NP", "IconImage", "meHeight", Me.Height))
                Me.Width = CInt(GetSetting("TorbeRa.NP", "IconImage", "meWidth", Me.Width))
                HelpVisible = CType(GetSetting("TorbeRa.NP", "IconImage", "HelpVisible", GroupBox1.Visible), Boolean)

            Case Is = "Save"
                ' Saved values come back as strings and are converted with CInt and CType when
                ' read.
                SaveSetting("TorbeRa.NP", "IconImage", "LeftPos", Me.Left)
                SaveSetting("TorbeRa.NP", "IconImage", "TopPos", Me.Top)
                SaveSetting("TorbeRa.NP", "IconImage", "meHeight", Me.Height)
                SaveSetting("TorbeRa.NP", "IconImage", "meWidth", Me.Width)
                SaveSetting("TorbeRa.NP", "IconImage", "HelpVisible", GroupBox1.Visible)
        End Select
    End Sub
    Private Sub HelpVisibleSub()

        If GroupBox1.Visible Then
            ' Leaves an 8-pixel gap, scaled by perDpiY, between the panel and the visible help
            ' box.
            FlowLayoutPanel1.Height = CInt(GroupBox1.Top - FlowLayoutPanel1.Top - 8 * perDpiY)
            HelpBtn.Image = My.Resources.toDown20
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を閉じる")
        Else
            ' With help hidden, the panel grows down to the top of HelpBtn.
            FlowLayoutPanel1.Height = HelpBtn.Top - FlowLayoutPanel1.Top
            HelpBtn.Image = My.Resources.toUp20
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を開く")
        End If
    End Sub

#End Region

#Region " PicBoxArray.Add "
    Private Function PicBoxArrayCreateSub() As PictureBox

        ' AutoSize makes each box match its image's size; AllowDrop lets icons be drop targets for
        ' both reorders and file drops.
        Dim myPicBox As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize,
                                             .BorderStyle = BorderStyle.None,
                                             .Cursor = Cursors.Hand,
                                             .Visible = True,
                                             .AllowDrop = True}

        ' Every icon shares the same handlers, and the sender tells them which icon fired.
        AddHandler myPicBox.MouseEnter, AddressOf PicBoxArray_MouseEnter
        AddHandler myPicBox.MouseLeave, AddressOf PicBoxArray_MouseLeave
        AddHandler myPicBox.MouseUp, AddressOf PicBoxArray_MouseUp_Right
        AddHandler myPicBox.MouseDown, AddressOf PicBoxArray_MouseDown_DragDrop
        AddHandler myPicBox.MouseMove, AddressOf PicBoxArray_MouseMove_DragDrop
        AddHandler myPicBox.DragEnter, AddressOf PicBoxArray_DragEnter
        AddHandler myPicBox.DragDrop, AddressOf PicBoxArray_DragDrop
        AddHandler myPicBox.DragLeave, AddressOf PicBoxArray_DragLeave
        AddHandler myPicBox.Click, AddressOf PicBoxArray_Click

        ' Appended last; callers that need another position move it with SetChildIndex afterwards.
        FlowLayoutPanel1.Controls.Add(myPicBox)
        FlowLayoutPanel1.Controls(FlowLayoutPanel1.Controls.Count - 1).Anchor = AnchorStyles.None

        Return myPicBox                                     '作成された‘PictureBox’を返す

    End Function
#End Region

#Region "アイコン画像の描画 "
    Sub IconImageDrawSub()

        ' Rebuilds the panel from the module arrays, which are indexed in parallel: IconImageName,
        ' IconImageComment and IconImageDisplay must be at least as long as IconImageImg.
        FlowLayoutPanel1.Controls.Clear()
        ' With no loaded images the panel stays empty and the count label is left as it was.
        If Not IconImageImg Is Nothing Then
            Me.Cursor = Cursors.WaitCursor
            FlowLayoutPanel1.SuspendLayout()
            For Idx As Integer = 0 To IconImageImg.GetUpperBound(0)
                Dim myPictureBox As PictureBox = PicBoxArrayCreateSub()
                myPictureBox.Image = IconImageImg(Idx)
                myPictureBox.InitialImage = IconImageImg(Idx)
                ' A False display flag hangs the x_4 marker behind the icon, the same marker
                ' csDisplay toggles.
                myPictureBox.BackgroundImage = CType(IIf(IconImageDisplay(Idx) = True, Nothing, My.Resources.x_4), Bitmap)
                ' Paths built here lie inside IconImageFolder, so DataSaveSub does not copy these
                ' files; the plain concatenation implies the folder string ends with a separator.
                myPictureBox.Tag = IconImageFolder & IconImageName(Idx) & vbTab & IconImageComment(Idx)
                ToolTip1.SetToolTip(myPictureBox, IconImageName(Idx) & vbCrLf & IconImageComment(Idx))
            Next
            FlowLayoutPanel1.ResumeLayout()
            Me.Cursor = Cursors.Default
            tsLabel1.Text = "登録数:" & IconImageImg.GetUpperBound(0) + 1 & "件"
            tsLabel1.ForeColor = Color.Black
        End If
    End Sub
#End Region

#Region "設定内容の保存"
    Private Sub DataSaveSub()

        ' Guarded by the unsaved-changes flag, so without edits nothing on disk is touched.
        If tsSave.Enabled = True Then
            '不要ファイルの削除（消したファイル）
            Dim OldFileNames As String() = System.IO.Directory.GetFiles(IconImageFolder)
            For Each OldFile As String In OldFileNames
                ' XML files in the icon folder are never deleted here.
                If Not System.IO.Path.GetExtension(OldFile).ToLower = ".xml" Then
                    Dim DeleteSw As Boolean = False
                    For ix As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                        ' DeleteSw True means some icon still refers to this file, so it is kept;
                        ' any non-XML file whose full path matches no icon is deleted.
                        If OldFile.ToLower = doGetFilePath(CType(FlowLayoutPanel1.Controls(ix), PictureBox).Tag.ToString).ToLower Then
                            DeleteSw = True
                            Exit For
                        End If
                    Next
                    If DeleteSw = False Then
                        Try
                            ' A failed delete is ignored, and the save carries on.
                            System.IO.File.Delete(OldFile)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Next

            'コピーが必要なものの転送
            For ix As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                Dim sBase As String = doGetFilePath(CType(FlowLayoutPanel1.Controls(ix), PictureBox).Tag.ToString)
                ' Example: with IconImageFolder "C:\icons\" both sides yield "C:\icons" for a file
                ' already in the folder, so only files from elsewhere are copied.
                If Not System.IO.Path.GetDirectoryName(sBase) = System.IO.Path.GetDirectoryName(IconImageFolder) Then
                    ' Copies without overwrite; a name clash has already been refused when the
                    ' file was dropped.
                    System.IO.File.Copy(sBase, IconImageFolder & System.IO.Path.GetFileName(sBase))
                End If
            Next

            'XMLの再生成
            xmlIconImageRoot.RemoveAll()                    'RootをCleanUp
            ' One IconImageData element per icon in current panel order, so the order on screen
            ' becomes the saved order.
            For ix As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
                Dim x1 As Xml.XmlElement = xmlIconImageDoc.CreateElement("FileName")
                Dim x2 As Xml.XmlElement = xmlIconImageDoc.CreateElement("意味")
                Dim x3 As Xml.XmlElement = xmlIconImageDoc.CreateElement("表示")

                Dim xt1 As Xml.XmlText = xmlIconImageDoc.CreateTextNode(System.IO.Path.GetFileName(doGetFilePath(CType(FlowLayoutPanel1.Controls(ix), PictureBox).Tag.ToString)))
                ' The comment is cleaned of line breaks, tabs and markup characters before it is
                ' stored.
                Dim xt2 As Xml.XmlText = xmlIconImageDoc.CreateTextNode(CrLfTabDeleteSub(doGetComment(CType(FlowLayoutPanel1.Controls(ix), PictureBox).Tag.ToString)))
                ' "True" means the icon is shown, matching an empty BackgroundImage.
                Dim xt3 As Xml.XmlText = xmlIconImageDoc.CreateTextNode(CStr(IIf(FlowLayoutPanel1.Controls(ix).BackgroundImage Is Nothing, "True", "False")))
                x1.AppendChild(xt1)
                x2.AppendChild(xt2)
                x3.AppendChild(xt3)

                Dim x0 As Xml.XmlElement = xmlIconImageDoc.CreateElement("IconImageData")
                x0.AppendChild(x1)
                x0.AppendChild(x2)
                x0.AppendChild(x3)

                xmlIconImageRoot.AppendChild(x0)
            Next

            'ファイルの更新
            Try
                ' Setting Normal clears attributes such as read-only before the save; Archive is
                ' then set on its own.
                System.IO.File.SetAttributes(IconImageXmlFile, IO.FileAttributes.Normal)
                System.IO.File.SetAttributes(IconImageXmlFile, IO.FileAttributes.Archive)
                xmlIconImageDoc.Save(IconImageXmlFile)

            Catch ex As Xml.XmlException

                MsgBox("アイコン画像XMLファイルの更新の際エラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try

        End If
    End Sub
#End Region

#Region "文字列整理処理 １：改行文字などの削除"
    Private Function CrLfTabDeleteSub(ByVal txt As String) As String

        ' CrLf pairs go first, then lone Cr and Lf. Tabs go too because a tab in the comment would
        ' break the path-tab-comment split of the Tag after a reload.
        txt = Replace(txt, vbCrLf, "")
        txt = Replace(txt, vbCr, "")
        txt = Replace(txt, vbLf, "")
        txt = Replace(txt, vbTab, "")
        'XML用の禁止文字の全角置き換え
        txt = Replace(txt, "&", "＆")
        ' Like the ampersand, angle brackets become their full-width forms, so the saved comment
        ' never contains these characters.
        txt = Replace(txt, "<", "＜")
        txt = Replace(txt, ">", "＞")
        Return txt

    End Function
#End Region

#Region " CommonToolTip "
    Private Sub ToolStrip8Button_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsInit.MouseEnter, tsExit.MouseEnter, tsSave.MouseEnter

        ' Clears the item's own tooltip so only the balloon tooltip set on the strip appears;
        ' sender and name are late-bound here.
        sender.ToolTipText = ""
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.IsBalloon = True

        Select Case sender.name
            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsSave"
                ToolTip1.SetToolTip(ToolStrip1, "保存してこのウィンドウを閉じる")
            Case "tsInit"
                ToolTip1.SetToolTip(ToolStrip1, "更新前のデータに戻す")
        End Select
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

        ' Every popup of ToolTip1, including the icon tooltips, gets this fixed 500x50 size.
        e.ToolTipSize = New System.Drawing.Size(500, 50)            '' 幅、高さを設定(以下略)

    End Sub
#End Region

End Class
End Namespace
