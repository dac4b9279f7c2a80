' Shows one day's photos as a scrollable grid of cards and lets the user reorder, edit, delete,
' print and copy them. The caller fills the Link properties before showing the form. Load then
' sizes five parallel control arrays to ImageKensu and fills one card per photo. Shown does the
' first layout, and later TrackBar and Resize events rescale the cards. Every operation keeps
' ImageArray, FileNameArray, CommentArray, ImageUpdateFlagArray and the control arrays aligned by
' index. On close, the caller reads the arrays and the two update flags back, and the flags are
' cleared unless the form was closed with the save button.
Imports System.IO
Public Class frmPhotoList
    ''' <summary>
    ''' Stays False until Shown has done the first layout. Resize and TrackBar changes raised while
    ''' Load restores the window size and TrackBar value therefore skip SizeChangeSub, which needs
    ''' the control arrays built.
    ''' </summary>
    Private LoadSw As Boolean = False       'ロード中はサイズ変更処理を行わない
    ''' <summary>
    ''' True only when the save button closed the form, so Closing keeps the update flags for the
    ''' caller.
    ''' </summary>
    Private ExitSw As Boolean               'フォームが終了する理由
    Private CurDate As Date                 '当日の日付
    Private ImageKensu As Integer           '画像の総数
    Private ImageArray As Image()           '写真・再設定
    Private FileNameArray As String()       'ファイル名再設定
    Private CommentArray As String()        'コメント再設定
    ''' <summary>
    ''' Set by a reorder, an edit or a delete, and read by the caller through
    ''' GetImageUpdateFlagLink.
    ''' </summary>
    Private ImageUpdateFlag As Boolean      '写真の更新があったかどうかのフラグ（更新前の呼びだし元が複数の写真を操作しているため）
    Private CommentUpdateFlag As Boolean    'コメントの更新があったかどうかのフラグ（更新前の呼びだし元が複数の写真を操作しているため）
    ''' <summary>
    ''' Parallel to ImageArray. PhotoEditSub sets an entry, and reorder and delete move the entries
    ''' along with their images.
    ''' </summary>
    Private ImageUpdateFlagArray As Boolean() '個々の写真の更新フラグ
    Private TrackBarValue As Integer        'TrackBarの初期値

    ''' <summary>
    ''' Element 0 of each control array is the designer control and the rest are created at runtime.
    ''' Index i in every array shows photo i of ImageArray.
    ''' </summary>
    Private GroupBox1() As GroupBox         '壱のコントロール配列
    Private PictureBox1() As PictureBox     '壱のコントロール配列
    Private PictureBox2() As PictureBox     '壱のコントロール配列
    Private PictureBox3() As PictureBox     '壱のコントロール配列
    Private Label1() As Label               '壱のコントロール配列

    ''' <summary>
    ''' Ritu1 scales card width and the picture height limit, and Ritu2 scales card height. For
    ''' example, TrackBar value 5 gives Ritu1 2 and Ritu2 1.5.
    ''' </summary>
    Private Ritu1 As Single = 1
    Private Ritu2 As Single = 1
    ''' <summary>
    ''' These are captured once from the designer controls, so each rescale starts from the design
    ''' size and factors never compound.
    ''' </summary>
    Private GrpIniWidth As Integer          'GroupBoxの初期値Width（PhotoPanel部品の設定値）
    Private GrpIniHeight As Integer         'GroupBoxの初期値Length（同上）
    Private PicBoxIniWidth As Integer       'PictureBoxの初期値Width（同上）
    Private PicBoxIniHeight As Integer      'PictureBoxの初期値Length（同上）

    ''' <summary>
    ''' A system drag-size square centred on the mouse-down point. Leaving it starts a drag, and a
    ''' non-empty value also tells DragEnter that a drag began on a picture.
    ''' </summary>
    Dim dragBox As Rectangle                'ドラッグする項目を決定するのに使う

    ''' <summary>
    ''' True during layout and drops, so the hover handlers do nothing while pictures move under the
    ''' cursor.
    ''' </summary>
    Dim DispReadyFlag As Boolean = False
    ''' <summary>
    ''' Set to "SORT" when a drag starts from a picture, and DragDrop reorders only while it holds
    ''' that value.
    ''' </summary>
    Private OperationFlag As String         'DragDRopのタイプ（DragEnterに通知）
    Private MotoIndex As Integer             'DragDRopの移動元インデックス（DragEnterに通知）
    ''' <summary>
    ''' Index of the right-clicked picture. Every context-menu action works on it.
    ''' </summary>
    Private SelImageIndex As Integer

    '写真・コメントのキーワードチェック用 
    Private xmlPhotoKeywordDoc As Xml.XmlDocument

    ''' <summary>
    ''' The keyword document is kept by reference. The two shared setup routines run after
    ''' InitializeComponent in the order their comment requires.
    ''' </summary>
    Public Sub New(ByRef xmlDoc As Xml.XmlDocument)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。
        '写真・コメントのキーワードチェック用XMLデータ
        xmlPhotoKeywordDoc = xmlDoc

        'アプリケーション設定フォルダーとファイル名設定（最初にコールする必要有り）
        CommonRegistryGetSub()

        '初期処理
        CommonInitializeSub(Me)

    End Sub

    ''' <summary>
    ''' Shown in the status bar and passed to the enlarge, print and copy dialogs.
    ''' </summary>
    Public WriteOnly Property CurDateLink() As Date
        Set(ByVal value As Date)
            CurDate = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before Load, because every control array is sized from it. PhotoDeleteSub lowers
    ''' it, so the caller should read it back after closing.
    ''' </summary>
    Public Property ImageKensuLink() As Integer
        Set(ByVal value As Integer)
            ImageKensu = value
        End Set
        Get
            Return ImageKensu
        End Get
    End Property
    ''' <summary>
    ''' Edits and reorders write into the caller's array. A delete's ReDim Preserve replaces it with
    ''' a new shorter array, so read the property back after closing instead of keeping the old
    ''' reference.
    ''' </summary>
    Public Property ImageArrayLink() As Image()
        Set(ByVal value As Image())
            ImageArray = value
        End Set
        Get
            Return ImageArray
        End Get
    End Property
    Public Property FileNameArrayLink() As String()
        Set(ByVal value As String())
            FileNameArray = value
        End Set
        Get
            Return FileNameArray
        End Get
    End Property
    ''' <summary>
    ''' Comments are held with tabs as line breaks. Load turns the tabs into CRLF for the labels,
    ''' and the comment editor turns them back.
    ''' </summary>
    Public Property CommentArrayLink() As String()
        Set(ByVal value As String())
            CommentArray = value
        End Set
        Get
            Return CommentArray
        End Get
    End Property
    ''' <summary>
    ''' Needs at least ImageKensu entries, because reorder and delete index into it directly.
    ''' </summary>
    Public Property ImageUpdateFlagArrayLink() As Boolean()
        Set(ByVal value As Boolean())
            ImageUpdateFlagArray = value
        End Set
        Get
            Return ImageUpdateFlagArray
        End Get
    End Property
    ''' <summary>
    ''' True after a save-close following a reorder, edit or delete. Any other close forces it to
    ''' False.
    ''' </summary>
    Public ReadOnly Property GetImageUpdateFlagLink() As Boolean
        Get
            Return ImageUpdateFlag
        End Get
    End Property
    Public ReadOnly Property GetCommentUpdateFlagLink() As Boolean
        Get
            Return CommentUpdateFlag
        End Get
    End Property

    ''' <summary>
    ''' Runs in this order: colours, restored geometry and TrackBar (ignored while LoadSw is False),
    ''' design sizes, arrays, controls, and then one pass filling each card.
    ''' </summary>
    Private Sub frmPhotoList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ダークモードの色を設定する
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", CStr(False))
        Dim cDarkMd = New TALNOREL_ClassLibrary.DarkMode
        cDarkMd.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        cDarkMd.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)

        'フォーム表示位置とサイズ復帰
        frmPhotoList_RegistrySub("Get")

        ' Read before ControlArrayCreateSub and SizeChangeSub so the values are still the designer
        ' sizes.
        GrpIniWidth = GroupBox1_0.Width
        GrpIniHeight = GroupBox1_0.Height
        PicBoxIniWidth = PictureBox1_000.Width
        PicBoxIniHeight = PictureBox1_000.Height

        'コントロール配列確保
        ReDim GroupBox1(ImageKensu - 1)
        ReDim PictureBox1(ImageKensu - 1)
        ReDim PictureBox2(ImageKensu - 1)
        ReDim PictureBox3(ImageKensu - 1)
        ReDim Label1(ImageKensu - 1)

        'コントロール配列
        ControlArrayCreateSub()

        TsLabel11.Text = ""
        TsLabel13.Text = ""
        TsLabel12.Text = ""
        ImageUpdateFlag = False
        ' Save stays disabled until a reorder, edit, delete or comment change enables it. Closing
        ' also uses this as its unsaved-changes test.
        TsSave.Enabled = False
        TsLabel2.Text = CurDate.ToString("yyyy/MM/dd")

        '写真・コメントを貼り付ける
        For ii As Integer = 0 To ImageKensu - 1
            Label1(ii).Text = ""
            Try
                ' Per photo, any exception while reading the arrays or assigning the image
                ' switches that card to the load-failure picture and a default cursor. It also
                ' sets the status warning, and the other cards carry on.
                GroupBox1(ii).Text = Path.GetFileName(FileNameArray(ii))
                PictureBox1(ii).Image = ImageArray(ii)
                Label1(ii).Text = Replace(CommentArray(ii), vbTab, vbCrLf)
                PictureBox1(ii).Cursor = Cursors.Hand
                PictureBox1(ii).Visible = True

            Catch ex As Exception
                PictureBox1(ii).Image = My.Resources.loadFail
                PictureBox1(ii).Cursor = Cursors.Default
                PictureBox1(ii).Visible = True
                TsLabel11.Text = "存在しないか壊れている写真があります"
            End Try
        Next ii
        TsLabel12.Text = "写真枚数:" & ImageKensu & "枚"
    End Sub
    Private Sub frmPhotoList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Ignored until Shown has finished the first layout.
        If LoadSw = False Then Return
        'サイズ調整
        SizeChangeSub()

    End Sub
    ''' <summary>
    ''' Paints a gradient behind the status strip on every repaint.
    ''' </summary>
    Public Sub StatusStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles StatusStrip1.Paint
        Dim gGrad = New TALNOREL_ClassLibrary.Gradation
        gGrad.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub
    Private Sub frmPhotoList_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The window size is final here. DispReadyFlag silences the hover handlers while the first
        ' layout moves pictures, and LoadSw is only set afterwards, so later resizes rescale.
        DispReadyFlag = True
        'Windowsサイズ設定後、サイズ調整
        SizeChangeSub()
        DispReadyFlag = False

        'ロード中はTrackﾊﾞｰ処理を行わない
        LoadSw = True
        Me.Focus()

    End Sub

    Private Sub frmPhotoList_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'フォームの位置とサイズを記録
        frmPhotoList_RegistrySub("Save")

        ' The save button leaves both update flags set so the caller applies the changes.
        If ExitSw = True Then Exit Sub          '保存ボタンを押した時はここで終了
        '保存していない時
        If TsSave.Enabled = True Then
            ' "Yes" clears both flags so the caller ignores the changes, and any other answer
            ' cancels the close.
            If MsgBox("更新されている可能性があります。保存せずに終了してもいいですか？", MsgBoxStyle.YesNo, "徒然Diary.NX") <> MsgBoxResult.Yes Then
                '終了を取り消す
                e.Cancel = True
            Else
                '保存せずに終了
                ImageUpdateFlag = False
                CommentUpdateFlag = False
            End If
        Else
            '保存せずに終了
            ImageUpdateFlag = False
            CommentUpdateFlag = False
        End If

    End Sub
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles TsSave.MouseEnter, TsExit.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles TsSave.MouseLeave, TsExit.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub TsExit_Click(sender As Object, e As EventArgs) Handles TsExit.Click
        ExitSw = False
        Me.Close()
    End Sub
    Private Sub TsSave_Click(sender As Object, e As EventArgs) Handles TsSave.Click
        ExitSw = True
        Me.Close()
    End Sub

    Private Sub frmPhotoList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Up
                ' The AutoScrollPosition getter returns negative offsets, so negating Y gives the
                ' current scroll distance. At 120 pixels down, Up scrolls to 90 and Down to 150.
                Panel1.AutoScrollPosition = New Point(0, -Panel1.AutoScrollPosition.Y - 30)
                ' Stops the arrow key reaching the focused control.
                e.SuppressKeyPress = True
            Case Keys.Down
                Panel1.AutoScrollPosition = New Point(0, -Panel1.AutoScrollPosition.Y + 30)
                e.SuppressKeyPress = True
        End Select
    End Sub
    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs)
        If DispReadyFlag = True Then Exit Sub
        ' PicAlphaDispFunction receives the hovered box, and its result is kept in tempImage.
        ' MouseLeave puts tempImage back into the box.
        If CType(sender, PictureBox).Image IsNot Nothing Then
            '黒く重ねるバージョン
            tempImage = PicAlphaDispFunction(CType(sender, PictureBox))
            TsLabel13.Text = ""
        Else
            tempImage = Nothing
            TsLabel13.Text = ""
        End If
    End Sub
    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs)
        If DispReadyFlag = True Then Exit Sub
        ' Nothing is held when no hover image was stored, or after a drop cleared it.
        If tempImage Is Nothing Then Exit Sub

        '写真を元に戻す
        CType(sender, PictureBox).Image = tempImage
        tempImage = Nothing
        TsLabel13.Text = ""
    End Sub
    Private Sub PictureBox1_MouseUp_Left(sender As Object, e As MouseEventArgs)
        ' The index comes from the last three characters of the name ControlArrayCreateSub gives
        ' each picture, so "PictureBox1_012" gives 12.
        Dim idx As Integer = CInt(Strings.Right(sender.name, 3))         'phtoNo

        ' Both MouseUp handlers are attached to every picture, and each one acts only on its own
        ' button.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            If PictureBox1(idx).Image Is Nothing Then Exit Sub

            ' Every Tag is rebuilt as "file/comment" just before the enlarge viewer receives the
            ' whole PictureBox array and the clicked index, because reorders and edits may have
            ' changed them.
            For ii As Integer = 0 To PictureBox1.GetUpperBound(0)
                PictureBox1(ii).Tag = FileNameArray(ii) & "/" & CommentArray(ii)
            Next ii

            Dim Photo = New BelraRa.NX.PhotoEnlarge
            Photo.PhotoEnlarge(PictureBox1, idx, CurDate)
        End If
    End Sub
    Public Sub PictureBox1_MouseDown_DragDrop(sender As Object, e As MouseEventArgs)
        Dim collapsedSize As Size

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            '---------------------------------------------------------------------------------------------------------
            ' ドラッグ項目を判断し、DragBoxを設定する。（DragBoxにマウスIN＝ドラッグ準備…という一種のフラグ）
            '---------------------------------------------------------------------------------------------------------
            collapsedSize = System.Windows.Forms.SystemInformation.DragSize
            ' With a 4x4 drag size and a click at (50,30), the box is the 4x4 square at (48,28).
            dragBox = New Rectangle(New Point(CInt(e.X - collapsedSize.Width / 2), CInt(e.Y - collapsedSize.Height / 2)), collapsedSize)
            OperationFlag = ""
            MotoIndex = 0           'DragDRopの移動元インデックス（DragEnterに通知）

        End If
    End Sub
    Public Sub PictureBox1_MouseMove_DragDrop(sender As Object, e As MouseEventArgs)
        ' The drag source index is parsed from the name as in MouseUp.
        Dim idx As Integer = CInt(Strings.Right(sender.name, 3))         'phtoNo

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            '-------------------------------------------------------------------------------------------------------------
            ' DragBoxにマウスいれば何もせず、いなければドラッグ開始…の流し方
            '-------------------------------------------------------------------------------------------------------------
            If dragBox <> Rectangle.Empty AndAlso Not dragBox.Contains(e.X, e.Y) Then
                OperationFlag = "SORT"
                MotoIndex = idx         'DragDRopの移動元インデックス（DragEnterに通知）

                ' The data is in FileDrop format holding "SORT", which is the format DragEnter
                ' checks for. DoDragDrop returns only after the drop or a cancel.
                Dim dObj As New DataObject(DataFormats.FileDrop, "SORT")        'DragDropでのファイル移動はSystem.Windows.Forms.DataFormats.FileDrop
                PictureBox1(idx).DoDragDrop(dObj, DragDropEffects.All)

            Else
                OperationFlag = ""
                MotoIndex = 0           'DragDRopの移動元インデックス（DragEnterに通知）

            End If
        End If
    End Sub
    ''' <summary>
    ''' Allows Copy only when a picture drag is active, the data is FileDrop and the target is
    ''' neither the source nor the slot right after it. Those two positions would leave the order
    ''' unchanged, so with MotoIndex 3, targets 3 and 4 get None.
    ''' </summary>
    Public Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs)
        Dim idx As Integer = CInt(Strings.Right(sender.name, 3))         'phtoNo

        If dragBox <> Rectangle.Empty Then      'PICTUREBOXドラッグ指定内…という一種のフラグ
            If idx <> MotoIndex And idx - 1 <> MotoIndex Then
                If e.Data.GetDataPresent(DataFormats.FileDrop) Then       'DragDropでのファイル移動ならファイル移動を指示
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the source photo to just before the target photo. Data, captions, images, picture
    ''' sizes, positions and labels shift together, and each touched card is laid out again.
    ''' </summary>
    Public Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs)
        DispReadyFlag = True

        If OperationFlag = "SORT" Then
            Dim idx As Integer = CInt(Strings.Right(sender.name, 3))         'phtoNo

            If idx <> MotoIndex And idx - 1 <> MotoIndex Then       '同じ位置に移動なら何もしない
                Dim ii As Integer

                '旧情報退避
                Dim tempArrayImage As Image = ImageArray(MotoIndex)
                Dim tempFileName As String = FileNameArray(MotoIndex)
                Dim tempComment As String = CommentArray(MotoIndex)
                Dim tempFlag As Boolean = ImageUpdateFlagArray(MotoIndex)
                Dim tempText1 As String = GroupBox1(MotoIndex).Text
                Dim tempImage1 As Image = PictureBox1(MotoIndex).Image
                Dim tempSize1 As Size = PictureBox1(MotoIndex).Size
                Dim tempLoc1 As Point = PictureBox1(MotoIndex).Location
                Dim tempText2 As String = Label1(MotoIndex).Text
                Dim tempLoc2 As Point = Label1(MotoIndex).Location

                ' Moving back, MotoIndex 1 to idx 4: items 2 and 3 shift to slots 1 and 2, and the
                ' source lands in slot 3, just before the old item 4.
                If MotoIndex < idx Then                         '後ろへ移動
                    For ii = MotoIndex + 1 To idx - 1
                        ImageArray(ii - 1) = ImageArray(ii)
                        FileNameArray(ii - 1) = FileNameArray(ii)
                        CommentArray(ii - 1) = CommentArray(ii)
                        ImageUpdateFlagArray(ii - 1) = ImageUpdateFlagArray(ii)
                        GroupBox1(ii - 1).Text = GroupBox1(ii).Text
                        PictureBox1(ii - 1).Image = PictureBox1(ii).Image
                        PictureBox1(ii - 1).Size = PictureBox1(ii).Size
                        PictureBox1(ii - 1).Location = PictureBox1(ii).Location
                        Label1(ii - 1).Text = Label1(ii).Text
                        Label1(ii - 1).Location = Label1(ii).Location

                        PhotoLayoutSub(ii - 1)
                    Next ii
                    ' ii is left at the slot the moved item takes: idx - 1 when moving back and
                    ' idx when moving forward.
                    ii = idx - 1
                Else                                            '前へ移動
                    ' Moving forward, MotoIndex 4 to idx 1: items 3, 2 and 1 shift to slots 4, 3
                    ' and 2, and the source lands in slot 1.
                    For ii = MotoIndex - 1 To idx Step -1
                        ImageArray(ii + 1) = ImageArray(ii)
                        FileNameArray(ii + 1) = FileNameArray(ii)
                        CommentArray(ii + 1) = CommentArray(ii)
                        ImageUpdateFlagArray(ii + 1) = ImageUpdateFlagArray(ii)
                        GroupBox1(ii + 1).Text = GroupBox1(ii).Text
                        PictureBox1(ii + 1).Image = PictureBox1(ii).Image
                        PictureBox1(ii + 1).Size = PictureBox1(ii).Size
                        PictureBox1(ii + 1).Location = PictureBox1(ii).Location
                        Label1(ii + 1).Text = Label1(ii).Text
                        Label1(ii + 1).Location = Label1(ii).Location

                        PhotoLayoutSub(ii + 1)
                    Next ii
                    ii = idx
                End If

                '退避情報を所定の位置に
                ImageArray(ii) = tempArrayImage
                FileNameArray(ii) = tempFileName
                CommentArray(ii) = tempComment
                ImageUpdateFlagArray(ii) = tempFlag
                GroupBox1(ii).Text = tempText1
                PictureBox1(ii).Image = tempImage1
                PictureBox1(ii).Size = tempSize1
                PictureBox1(ii).Location = tempLoc1
                Label1(ii).Text = tempText2
                Label1(ii).Location = tempLoc2

                PhotoLayoutSub(ii)

                '後ろへ移動の時
                If ii = idx - 1 Then
                    If tempImage IsNot Nothing Then
                        PictureBox1(idx).Image = tempImage
                    End If
                End If

                ImageUpdateFlag = True
                TsSave.Enabled = True
            End If
            ' Clearing the held hover image makes a later MouseLeave a no-op instead of restoring
            ' a stale picture.
            tempImage = Nothing
            TsLabel13.Text = ""
        End If

        DispReadyFlag = False

    End Sub

    Public Sub PictureBox1_MouseUp_Right(sender As Object, e As MouseEventArgs)
        Dim file_ext As String

        ' Both MouseUp handlers fire on every release, so this one returns for anything but the
        ' right button.
        If e.Button <> MouseButtons.Right Then Return

        SelImageIndex = CInt(Strings.Right(sender.name, 3))         'phtoNo
        ' Comparing in lower case means "A.PNG" enables size change like ".png", while ".gif"
        ' disables it.
        file_ext = Path.GetExtension(FileNameArray(SelImageIndex)).ToLower()

        csPhotoSize.Enabled = IIf(file_ext <> ".jpg" And file_ext <> ".jpeg" And file_ext <> ".png", False, True)

        ContextMenuStrip1.Show(sender, New Point(e.X, e.Y))

    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        ' Items are dispatched by the Name of the clicked menu item.
        Dim selMenuName As String = e.ClickedItem.Name

        Select Case selMenuName
            Case "csComment"        'コメント
                '項目内にコメント入れ＆コメント変更フラグセット
                Using frm2 = New frmComment(ImageArray(SelImageIndex), FileNameArray(SelImageIndex), CommentArray(SelImageIndex))
                    If frm2.updateLink Then
                        Label1(SelImageIndex).Text = frm2.CommentLink
                        CommentArray(SelImageIndex) = Replace(frm2.CommentLink, vbCrLf, vbTab)
                        CommentUpdateFlag = True
                        TsSave.Enabled = True
                    End If
                End Using

            Case "csPhotoSize"      'サイズ・縦横変換
                ' Codes 1 to 4 select the editor dialog inside PhotoEditSub.
                PhotoEditSub(1)

            Case "csPhotoTrim"      'トリミング
                PhotoEditSub(2)

            Case "csPhotoContrast"  '画質調整
                PhotoEditSub(3)

            Case "csPhotoString"    '文字入れ
                PhotoEditSub(4)

            Case "csPhotoDelete"        '削除
                PhotoDeleteSub(SelImageIndex)

            Case "csPhotoLarge"     '写真拡大
                ' Lets the context menu close and the form repaint before the viewer opens. The
                ' Tags are then refreshed as in the left-click path.
                Application.DoEvents()
                If PictureBox1(SelImageIndex).Image Is Nothing Then Exit Sub
                For ii As Integer = 0 To PictureBox1.GetUpperBound(0)
                    PictureBox1(ii).Tag = FileNameArray(ii) & "/" & CommentArray(ii)
                Next ii
                Dim Photo = New BelraRa.NX.PhotoEnlarge
                Photo.PhotoEnlarge(PictureBox1, SelImageIndex, CurDate)

            Case "csPhotoPrint"     '印刷
                Application.DoEvents()
                If PictureBox1(SelImageIndex).Image Is Nothing Then Exit Sub
                Dim frm3 = New LandeTo.NX.frmSinglePrint With {
                    .cmdImgTypePro = CmdImageType.OneImagePrint,
                    .cmdImageDataPro = ImageArray(SelImageIndex),
                    .cmdCommentDataPro = CommentArray(SelImageIndex),
                    .cmdDatePro = CurDate
                }

                frm3.ShowDialog()
                frm3.Dispose()

            Case "csPhotoCopy"      '他の日へコピーする
                Using frm2 = New frmPhotoCopy
                    frm2.CurDateLink = CurDate
                    frm2.OrgFNameLink = Path.GetFileName(FileNameArray(SelImageIndex))
                    frm2.imageLink = ImageArray(SelImageIndex)
                    frm2.ShowDialog()
                End Using

            Case "csClipCopy"        'クリップボードへコピーする
                ' The clipboard receives a new Bitmap built from the stored image. The
                ' confirmation balloon shows for 2000 ms at the picture's centre, in GroupBox
                ' coordinates because the picture sits inside the group box.
                Clipboard.SetImage(New Bitmap(ImageArray(SelImageIndex)))

                Dim X As Integer = PictureBox1(SelImageIndex).Left + PictureBox1(SelImageIndex).Width \ 2
                Dim Y As Integer = PictureBox1(SelImageIndex).Top + PictureBox1(SelImageIndex).Height \ 2
                ToolTip1.Show("この写真をクリップボードにコピーしました", GroupBox1(SelImageIndex), X, Y, 2000)

        End Select
    End Sub

    ''' <summary>
    ''' frm2 is typed Object, so updateLink and imageLink are read by late binding, and each of the
    ''' four dialogs must expose them. On a change, the new image replaces both the box image and
    ''' the array entry, and the card is refitted and marked changed.
    ''' </summary>
    Public Sub PhotoEditSub(ByVal para As Integer)
        Dim frm2 = CType(Nothing, Object)

        Select Case para
            Case 1          'サイズ変更＆縦横変換
                frm2 = New frmSizeChange(Nothing, Nothing, ImageArray(SelImageIndex), False)
            Case 2          'トリミング
                frm2 = New frmTrimming(Nothing, Nothing, ImageArray(SelImageIndex), False)
            Case 3          '画像調整
                frm2 = New frmBrightDark(ImageArray(SelImageIndex))
            Case 4          '文字入れ
                frm2 = New frmDrawString(ImageArray(SelImageIndex), CommentArray(SelImageIndex))
        End Select

        If frm2.updateLink Then
            PictureBox1(SelImageIndex).Image = frm2.imageLink
            ImageArray(SelImageIndex) = frm2.imageLink

            ' The size is fitted before layout, because PhotoLayoutSub centres the picture using
            ' its new width.
            PhotoSizeSetSub(SelImageIndex)
            PhotoLayoutSub(SelImageIndex)

            ImageUpdateFlagArray(SelImageIndex) = True
            ImageUpdateFlag = True
            TsSave.Enabled = True
        End If

        '一旦解放
        frm2.Dispose()
        frm2 = Nothing

    End Sub

    ''' <summary>
    ''' Shifts every later photo left by one, so deleting 2 of 5 moves 3 and 4 into 2 and 3. The
    ''' last card, now a duplicate, is disposed, and all arrays are shrunk by one.
    ''' </summary>
    Public Sub PhotoDeleteSub(ByVal Index As Integer)
        Dim ii As Integer

        For ii = Index + 1 To ImageKensu - 1
            ImageArray(ii - 1) = ImageArray(ii)
            FileNameArray(ii - 1) = FileNameArray(ii)
            CommentArray(ii - 1) = CommentArray(ii)
            ImageUpdateFlagArray(ii - 1) = ImageUpdateFlagArray(ii)
            GroupBox1(ii - 1).Text = GroupBox1(ii).Text
            PictureBox1(ii - 1).Image = PictureBox1(ii).Image
            PictureBox1(ii - 1).Size = PictureBox1(ii).Size
            PictureBox1(ii - 1).Location = PictureBox1(ii).Location

            Label1(ii - 1).Text = Label1(ii).Text

            PhotoLayoutSub(ii - 1)
        Next

        ' After the shift, index ImageKensu is the surplus last slot, so its controls are the ones
        ' disposed.
        ImageKensu -= 1
        TsLabel12.Text = "写真枚数:" & ImageKensu & "枚"

        GroupBox1(ImageKensu).Dispose()
        PictureBox1(ImageKensu).Dispose()
        PictureBox2(ImageKensu).Dispose()
        PictureBox3(ImageKensu).Dispose()
        Label1(ImageKensu).Dispose()

        ' ReDim Preserve keeps the surviving entries in place and drops only the last slot.
        If ImageKensu > 0 Then
            ReDim Preserve ImageArray(ImageKensu - 1)
            ReDim Preserve FileNameArray(ImageKensu - 1)
            ReDim Preserve CommentArray(ImageKensu - 1)
            ReDim Preserve ImageUpdateFlagArray(ImageKensu - 1)

            ReDim Preserve GroupBox1(ImageKensu - 1)
            ReDim Preserve PictureBox1(ImageKensu - 1)
            ReDim Preserve PictureBox2(ImageKensu - 1)
            ReDim Preserve PictureBox3(ImageKensu - 1)
            ReDim Preserve Label1(ImageKensu - 1)
        End If

        ImageUpdateFlag = True
        TsSave.Enabled = True

    End Sub

    ''' <summary>
    ''' "Get" restores the window and TrackBar from the application's PhotoList settings, and "Save"
    ''' writes them. Each read defaults to the current value, so a first run keeps the designer
    ''' layout.
    ''' </summary>
    Private Sub frmPhotoList_RegistrySub(ByRef Syori As String) '単語の意味：@保存・A復帰
        Select Case Syori
            Case "Get"
                Dim winstate As Integer = CInt(GetSetting("TorbeRa.NP", "PhotoList", "wState", CStr(Me.WindowState)))
                ' Position and size are applied only when the saved state was Normal. A saved
                ' Maximized state restores just the state.
                If winstate = FormWindowState.Normal Then
                    Me.Left = CInt(GetSetting("TorbeRa.NP", "PhotoList", "LeftPos", CStr(Me.Left)))
                    Me.Top = CInt(GetSetting("TorbeRa.NP", "PhotoList", "TopPos", CStr(Me.Top)))
                    Me.Width = CInt(GetSetting("TorbeRa.NP", "PhotoList", "Width", CStr(Me.Width)))
                    Me.Height = CInt(GetSetting("TorbeRa.NP", "PhotoList", "Height", CStr(Me.Height)))
                End If
                Me.WindowState = winstate
                ' Setting the TrackBar raises ValueChanged, which LoadSw blocks here, so this
                ' value takes effect at the first layout in Shown.
                TrackBar1.Value = CInt(GetSetting("TorbeRa.NP", "PhotoList", "TrackBar", CStr(0)))

            Case "Save"
                SaveSetting("TorbeRa.NP", "PhotoList", "wState", CStr(Me.WindowState))
                SaveSetting("TorbeRa.NP", "PhotoList", "LeftPos", CStr(Me.Left))
                SaveSetting("TorbeRa.NP", "PhotoList", "TopPos", CStr(Me.Top))
                SaveSetting("TorbeRa.NP", "PhotoList", "Width", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "PhotoList", "Height", CStr(Me.Height))
                SaveSetting("TorbeRa.NP", "PhotoList", "TrackBar", CStr(TrackBar1.Value))
        End Select
    End Sub
    ''' <summary>
    ''' With TrackBar 3, Ritu1 is 1.6 and Ritu2 is 1.3, so a 200x250 design card becomes 320x325.
    ''' The cards stay hidden while each picture is refitted and its label placed, and then
    ''' GroupBoxLayoutSub positions and shows them.
    ''' </summary>
    Private Sub SizeChangeSub()
        Ritu1 = CSng(TrackBar1.Value / 5 + 1)
        Ritu2 = CSng(TrackBar1.Value / 10 + 1)
        GroupBox1(0).Width = CInt(GrpIniWidth * Ritu1)
        GroupBox1(0).Height = CInt(GrpIniHeight * Ritu2)
        GroupBox1(0).Visible = False
        For ii As Integer = 1 To ImageKensu - 1
            GroupBox1(ii).Size = GroupBox1(0).Size
            GroupBox1(ii).Visible = False
        Next

        For ii As Integer = 0 To ImageKensu - 1
            PhotoSizeSetSub(ii)
            PhotoLayoutSub(ii)

            ' The label fills the card below the picture, with 8-pixel margins scaled by the DPI
            ' factors.
            Label1(ii).Top = CInt(PictureBox1(ii).Bottom + 8 * perDPIY)
            Label1(ii).Height = CInt(GroupBox1(ii).Height - Label1(ii).Top - 8 * perDPIY)
            Label1(ii).Left = CInt(8 * perDPIX)
            Label1(ii).Width = CInt(GroupBox1(ii).Width - 16 * perDPIX)
        Next ii
        GroupBoxLayoutSub()
    End Sub

    Private Sub PhotoSizeSetSub(ByVal Idx As Integer)
        Dim pfCls As New TALNOREL_ClassLibrary.PhotoSizeFit()
        ' Passes the image and its box with a width limit of the card width less 15 scaled pixels,
        ' and a height limit of the design picture height times Ritu1.
        pfCls.PhotoSizeFit(PictureBox1(Idx).Image, PictureBox1(Idx), CInt(GroupBox1(Idx).Width - 15 * perDPIX), CInt(PicBoxIniHeight * Ritu1))

    End Sub

    Private Sub PhotoLayoutSub(ByVal ii As Integer)
        ' Centres the picture across the card, 25 scaled pixels below the top.
        PictureBox1(ii).Location = New Point(CInt((GroupBox1(ii).Width - PictureBox1(ii).Width) / 2), CInt(25 * perDPIY))

        PictureBox2(ii).Visible = True
        ' Two 4-pixel strips are placed along the picture's right edge, offset 5 down, and along
        ' its bottom edge, offset 7 right.
        PictureBox2(ii).Location = New Point(PictureBox1(ii).Right, PictureBox1(ii).Top + 5)
        PictureBox2(ii).Size = New Size(CInt(4 * perDPIX), PictureBox1(ii).Height)

        PictureBox3(ii).Visible = True
        PictureBox3(ii).Location = New Point(PictureBox1(ii).Left + 7, PictureBox1(ii).Bottom)
        PictureBox3(ii).Size = New Size(CInt(PictureBox1(ii).Width - 2 * perDPIX), CInt(4 * perDPIY))
        ' Repaints after each card so long lists update visibly during layout.
        Application.DoEvents()
    End Sub

    Private Sub GroupBoxLayoutSub()
        GroupBox1(0).Location = New Point(0, 0)
        GroupBox1(0).Visible = True
        For ii As Integer = 1 To ImageKensu - 1
            ' Cards flow left to right with 8-pixel gaps and wrap to a new row at x 0. In a
            ' 700-wide panel with 200-wide cards, the cards sit at 0, 208 and 416, and the fourth
            ' wraps because 616 + 8 + 200 is not less than 700.
            If GroupBox1(ii - 1).Right + 8 + GroupBox1(ii).Width < Panel1.ClientSize.Width Then
                GroupBox1(ii).Location = New Point(GroupBox1(ii - 1).Right + 8, GroupBox1(ii - 1).Top)
            Else
                GroupBox1(ii).Location = New Point(0, GroupBox1(ii - 1).Bottom + 8)
            End If
            GroupBox1(ii).Visible = True
        Next
    End Sub

    Private Sub ControlArrayCreateSub()
        '-----------------------------------------------------------------------------
        '写真枚数よりコントロール配列確保
        '-----------------------------------------------------------------------------
        'GroupBox
        GroupBox1(0) = GroupBox1_0
        GroupBox1(0).Visible = False
        For ii As Integer = 1 To ImageKensu - 1
            GroupBox1(ii) = New GroupBox()
            GroupBox1(ii).BackColor = GroupBox1(0).BackColor
            GroupBox1(ii).ForeColor = GroupBox1(0).ForeColor
            GroupBox1(ii).Font = GroupBox1(0).Font
            Panel1.Controls.Add(GroupBox1(ii))
        Next
        'PictureBox1
        PictureBox1(0) = PictureBox1_000
        For ii As Integer = 1 To ImageKensu - 1
            PictureBox1(ii) = New PictureBox()
            GroupBox1(ii).Controls.Add(PictureBox1(ii))
        Next
        For ii As Integer = 0 To ImageKensu - 1
            ' Index 7 gives "PictureBox1_007". Every handler recovers the index from these last
            ' three digits, so the name format must not change.
            PictureBox1(ii).Name = "PictureBox1_" & ii.ToString("000")
            PictureBox1(ii).SizeMode = PictureBoxSizeMode.Zoom
            PictureBox1(ii).BorderStyle = BorderStyle.None
            AddHandler PictureBox1(ii).MouseEnter, AddressOf PictureBox1_MouseEnter
            AddHandler PictureBox1(ii).MouseLeave, AddressOf PictureBox1_MouseLeave
            AddHandler PictureBox1(ii).MouseUp, AddressOf PictureBox1_MouseUp_Left      '拡大表示
            AddHandler PictureBox1(ii).MouseUp, AddressOf PictureBox1_MouseUp_Right     'コンテキストメニュー表示

            ' Each picture can be both a drag source and a drop target.
            PictureBox1(ii).AllowDrop = True
            AddHandler PictureBox1(ii).MouseDown, AddressOf PictureBox1_MouseDown_DragDrop
            AddHandler PictureBox1(ii).MouseMove, AddressOf PictureBox1_MouseMove_DragDrop
            AddHandler PictureBox1(ii).DragEnter, AddressOf PictureBox1_DragEnter
            AddHandler PictureBox1(ii).DragDrop, AddressOf PictureBox1_DragDrop
        Next

        'PictureBox2
        PictureBox2(0) = PictureBox2_000
        PictureBox3(0) = PictureBox3_000
        For ii As Integer = 1 To ImageKensu - 1
            PictureBox2(ii) = New PictureBox()
            PictureBox3(ii) = New PictureBox()
            PictureBox2(ii).BackgroundImage = PictureBox2(0).BackgroundImage
            PictureBox3(ii).BackgroundImage = PictureBox3(0).BackgroundImage
            GroupBox1(ii).Controls.Add(PictureBox2(ii))
            GroupBox1(ii).Controls.Add(PictureBox3(ii))
        Next

        'Label
        Label1(0) = Label1_000
        For ii As Integer = 1 To ImageKensu - 1
            Label1(ii) = New Label()
            Label1(ii).Anchor = Label1(0).Anchor
            Label1(ii).Font = Label1(0).Font
            GroupBox1(ii).Controls.Add(Label1(ii))
        Next
        For ii As Integer = 0 To ImageKensu - 1
            Label1(ii).AutoSize = False
            Label1(ii).BackColor = Color.Transparent
            Label1(ii).ForeColor = Color.White
            Label1(ii).BorderStyle = BorderStyle.None
            Label1(ii).TextAlign = ContentAlignment.TopCenter
            ' Keeps the font family and uses the saved comment size, 10 if none is saved.
            Label1(ii).Font = New Font(Label1(ii).Font.Name, CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", CStr(10))))
            Label1(ii).Visible = True
        Next

    End Sub

    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        ' Ignored until the first layout in Shown.
        If LoadSw = False Then Return
        'サイズ調整
        SizeChangeSub()

    End Sub
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles TsExit.MouseEnter, TsSave.MouseEnter
        ' Clears the button's own tooltip so only the balloon set on the ToolStrip shows, with
        ' text chosen by button name.
        sender.tooltiptext = ""
        ToolTip1.AutoPopDelay = 2000
        ToolTip1.IsBalloon = True
        Select Case sender.name
            Case "TsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "TsSave"
                ToolTip1.SetToolTip(ToolStrip1, "保存してウィンドウを閉じる")
        End Select
    End Sub
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Any movement over the strip clears the balloon text set on entering a button.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' Every balloon popup is given a fixed 500x50 size.
        e.ToolTipSize = New Size(500, 50)
    End Sub

End Class
