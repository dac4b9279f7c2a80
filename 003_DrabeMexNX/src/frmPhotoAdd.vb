' Lets the user browse a folder tree, load the images of a clicked folder as thumbnails, and
' select up to MaxCtr of them, each with a size code and a comment. Selections are kept in SList,
' keyed by full path, so they survive switching folders, and each tree node shows how many of its
' files are selected. The constructor shows the form modally at once. On closing,
' SizeChangeAndLinkDataSub reads and resizes every selected file into picImageArray,
' picFullPathArray and picCommentArray. updateLink tells the caller whether the save button was
' used. Per-thumbnail data lives in parallel arrays sharing one index, and that index is also
' written into each control's name.
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports TALNOREL_ClassLibrary

Public Class frmPhotoAdd
    ''' <summary>
    ''' Stays False until the Shown handler has built the tree, so the resize, splitter, track bar
    ''' and expand handlers do nothing while designer layout and registry values are still being
    ''' applied.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' Upper limit on selected photos: PicSelBtn_Click refuses a new selection once SList.Count
    ''' equals it, and the output arrays are sized to it.
    ''' </summary>
    Dim MaxCtr As Integer
    ''' <summary>
    ''' Only passed through to frmSizeChange as CommentTypeLink.
    ''' </summary>
    Dim CommentType As Boolean
    ''' <summary>
    ''' Selected photos keyed by full path, each value being the size code and comment joined by
    ''' "|", e.g. "2|beach". Being a SortedList, output order follows the path strings, not the
    ''' order of clicks.
    ''' </summary>
    Dim SList As New SortedList
    Dim rn As TreeNode    'ルートノード用
    ''' <summary>
    ''' Result slot for LastNodeGetSub, which overwrites it on every child it visits.
    ''' </summary>
    Dim LastNode As TreeNode
    ''' <summary>
    ''' Folder whose thumbnails are shown, with ParentNode below; PhtoAddToCollectionSub uses both
    ''' to find the tree node whose count text must be redrawn.
    ''' </summary>
    Dim CurFolder As String
    Dim ParentNode As TreeNode
    ''' <summary>
    ''' Number of thumbnails loaded from CurFolder; every loop over the dt and control arrays runs 0
    ''' to imgCtr - 1, so it must be reset whenever those controls are disposed.
    ''' </summary>
    Dim imgCtr As Integer
    ''' <summary>
    ''' Per-thumbnail data, all indexed alike: the full image with rotation applied, a scaled
    ''' display copy, the path, the chosen size code and the comment.
    ''' </summary>
    Dim dtImageArray() As Image
    Dim dtThumbsArray() As Image
    Dim dtFullpathArray() As String
    Dim dtSizeArray() As Integer
    Dim dtCommentArray() As String
    '写真関連
    Dim Lbl1(), Lbl2() As Label
    ''' <summary>
    ''' Controls built for each thumbnail by ThumbsAreaCreateSub, sharing the index of the dt
    ''' arrays.
    ''' </summary>
    Dim PicBox() As PictureBox
    Dim PicSelBtn() As Button
    Dim PicHenBtn() As Button
    Dim Pnl() As Panel
    ''' <summary>
    ''' Results handed back through the Link properties; filled only when the form closes.
    ''' </summary>
    Dim picImageArray() As Image
    Dim picFullPathArray(), picCommentArray() As String
    ''' <summary>
    ''' Set only by the save button; read by the caller through updateLink and by the closing check
    ''' to decide whether to ask before discarding.
    ''' </summary>
    Dim updateFlag As Boolean
    ''' <summary>
    ''' Lowest bottom edge reached so far by the thumbnail panels, shared between successive
    ''' PanelPosSetSub calls to know where a new row starts.
    ''' </summary>
    Dim MaxBottom As Integer = 0
    Dim tempImage As Image
    Dim fmHelp As frmHelp
    ''' <summary>
    ''' Base thumbnail height, 80 pixels times the vertical DPI factor (120 at 144 DPI); set in the
    ''' Load handler.
    ''' </summary>
    Dim PnlIniHeight As Integer
    ''' <summary>
    ''' Zoom factor Value / 5 + 1 from the track bar: Value 0 gives 1, Value 5 gives 2; it
    ''' multiplies PnlIniHeight to give the thumbnail height.
    ''' </summary>
    Dim Ritu As Single
    Dim ToolTipText1 As String = "保存してこのウィンドウを閉じる"

    ''' <summary>
    ''' Shows the dialog modally from inside the constructor, so when New returns the user has
    ''' already closed it and the Link properties hold the results. The ByRef arguments are only
    ''' read.
    ''' </summary>
    Public Sub New(ByRef CommentTypeLink As Boolean, ByRef MaxCtrLink As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        CommentType = CommentTypeLink
        MaxCtr = MaxCtrLink
        Call ShowDialog()
    End Sub

    ''' <summary>
    ''' True only when the form was closed with the save button.
    ''' </summary>
    ReadOnly Property updateLink() As Boolean
        Get
            Return updateFlag
        End Get
    End Property
    ''' <summary>
    ''' Each output array has MaxCtr slots; slots beyond the photos that loaded stay Nothing.
    ''' </summary>
    ReadOnly Property picImageArrayLink() As Image()
        Get
            Return picImageArray
        End Get
    End Property
    ReadOnly Property picFullPathArrayLink() As String()
        Get
            Return picFullPathArray
        End Get
    End Property
    ReadOnly Property picCommentArrayLink() As String()
        Get
            Return picCommentArray
        End Get
    End Property

    ''' <summary>
    ''' Applies registry settings, colours and DPI factors, then restores the remembered import size
    ''' choice. RegistrySub("Get") must run first because it supplies MainBgColor for the colour
    ''' computation and sets window placement and the track bar value before the form appears.
    ''' </summary>
    Private Sub frmPhotoAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim PicSize As Integer

        Me.DoubleBuffered = True
        Call RegistrySub("Get")
        Dim ColorComp As New BaseColorComp(MainBgColor, "render")
        BaseColor = ColorComp.BaseColorPro
        BaseMiddleColor = ColorComp.BaseMiddleColorPro
        BaseMiddleColor2 = ColorComp.BaseMiddleColor2Pro
        BaseLightColor = ColorComp.BaseLightColorPro
        'DPI設定値の取得 
        With Me.CreateGraphics
            ' Ratio to the 96 DPI baseline, e.g. 1.25 at 120 DPI, used to scale fixed pixel sizes
            ' throughout the form.
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", CStr(False))
        Call New DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        If DarkMode = True Then
            Me.BackColor = BaseMiddleColor
            SplitContainer1.BackColor = BaseMiddleColor
            TextBox1.BackColor = BaseMiddleColor2
        End If

        'コレクションの初期化
        SList.Clear()
        updateFlag = False
        TrackBar1.Visible = False

        Me.BackColor = Color.Gray
        StatusStrip1.BackColor = BaseMiddleColor2
        ssLabel1.Text = ""
        ssLabel2.Text = ""
        ssLabel4.Text = "最大" & MaxCtr & "枚選択できます"
        tsSave.Enabled = False

        Label1.Text = ""
        Panel2.Parent = Me
        Panel2.Visible = False

        'グローバルマジックナンバー
        PnlIniHeight = 80 * perDPIY 'パネル高初期値

        '写真サイズの登録値の取得及び表示
        PicSize = GetSetting("TorbeRa.NP", "Photo", "picSize", "0")
        ' Stored codes 0 to 3 are fixed sizes; 4 to 7 are the dialog variants that open
        ' frmSizeChange for each photo selected.
        Select Case PicSize
            Case 0 : tsSizeOrg.Checked = True
            Case 1 : tsSize1024.Checked = True
            Case 2 : tsSize1536.Checked = True
            Case 3 : tsSize2048.Checked = True
            Case 4 : tsSizeDialog.Checked = True
            Case 5 : tsSizeDialog1024.Checked = True
            Case 6 : tsSizeDialog1536.Checked = True
            Case 7 : tsSizeDialog2048.Checked = True
        End Select
        ' Menu items for codes 4 and above sit one position further down the drop-down than their
        ' code, so 1 is added: code 5 reads item 6.
        ssLabel3.Text = "取り込み条件は【" & tsInputSize.DropDownItems.Item(IIf(PicSize >= 4, PicSize + 1, PicSize)).Text & "】"
        'ツールチップテキスト設定サブ
        Call toolTipTextSub()
    End Sub
    Sub StatusStrip1_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip1.Paint
        Dim Grad As New Gradation()
        Call Grad.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub
    ''' <summary>
    ''' Once loaded, keeps the two sort buttons side by side under the tree, each about half its
    ''' width, and reflows the thumbnail panels to the new width.
    ''' </summary>
    Private Sub frmPhotoAdd_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If LoadSw Then
            SortBtn1.Width = TreeView1.Width / 2 - (2 * perDPIX)
            SortBtn2.Width = SortBtn1.Width
            SortBtn2.Left = SortBtn1.Right + 1
            SortBtn1.Top = TreeView1.Bottom + 2
            SortBtn2.Top = SortBtn1.Top
            Call AllPanelPosSetSub()
        End If
    End Sub
    ''' <summary>
    ''' Runs once after the form appears: lays out the sort buttons, computes Ritu from the restored
    ''' track bar value, and builds the tree from picFolder. If that fails, for example because the
    ''' remembered folder no longer exists, only a warning is shown; LoadSw is set either way so the
    ''' other handlers start working.
    ''' </summary>
    Private Sub frmPhotoAdd_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        SortBtn1.Width = TreeView1.Width / 2 - (2 * perDPIX)
        SortBtn2.Width = SortBtn1.Width
        SortBtn2.Left = SortBtn1.Right + 1
        SortBtn1.Top = TreeView1.Bottom + 2
        SortBtn2.Top = SortBtn1.Top
        Ritu = ((TrackBar1.Value / 5) + 1)

        TextBox1.Text = ""
        Try
            TextBox1.Text = New CompactPath(picFolder, TextBox1, Me).CompactPathStringPro
            Call TreeViewInitSub()
        Catch ex As Exception
            MsgBox("取り込み元のフォルダが不正である可能性があります。" & vbCrLf & vbCrLf &
                "前回の取り込み元フォルダを再利用しようとしていますが、そのフォルダが存在しないためにこの警告メッセージが表示されました。" & vbCrLf &
                "フォルダが存在するか否か確認して下さい。", MsgBoxStyle.Critical, "徒然Diary.NX")
        End Try
        LoadSw = True
    End Sub
    Private Sub TreeView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Resize
        '少し非効率？だが…リサイズ中にステータス表示が崩れる現象を避けるため、ちらつきはあるがOkとする
        If LoadSw Then
            SortBtn1.Width = TreeView1.Width / 2
            SortBtn2.Width = SortBtn1.Width
            SortBtn2.Left = SortBtn1.Right + 1
        End If
    End Sub
    ''' <summary>
    ''' The handler unhooks itself while the panels are reflowed, so a splitter event raised during
    ''' that work cannot re-enter it, then hooks itself back.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If LoadSw Then
            RemoveHandler Me.SplitContainer1.SplitterMoved, AddressOf Me.SplitContainer1_SplitterMoved
            Call AllPanelPosSetSub()
            AddHandler Me.SplitContainer1.SplitterMoved, AddressOf Me.SplitContainer1_SplitterMoved
        End If
    End Sub
    ''' <summary>
    ''' When photos are selected but the save button was not used, the user is asked first, and
    ''' answering No cancels the close. Otherwise window settings are saved, three Photo values are
    ''' deleted and the output arrays are built. That last step runs whether or not save was used,
    ''' so callers must check updateLink.
    ''' </summary>
    Private Sub frmPhotoAdd_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If updateFlag = False Then
            If SList.Count > 0 Then
                If MsgBox("取り込んだ写真があります。掲載せずに終了しても良いですか？", CType(vbYesNo + vbInformation, MsgBoxStyle), "徒然Diary.NX") = vbNo Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        ' Reached only when the close goes ahead.
        Call RegistrySub("Save")

        'レジストリキー開く
        Dim MyRegKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Photo", True)
        If MyRegKey IsNot Nothing Then
            MyRegKey.DeleteValue("picSizeChange", False)
            MyRegKey.DeleteValue("SmoothScroll", False)
            MyRegKey.DeleteValue("AddThumbsSize", False)
            MyRegKey.Close()
        End If
        'regkey開く　ここまで

        '記録終了
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor appear before the possibly slow file reading and resizing.
        System.Windows.Forms.Application.DoEvents()
        Call SizeChangeAndLinkDataSub()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Turns each SList entry into output: the path, the comment, and a bitmap read from the file
    ''' and scaled by doSizeComp using the stored size code. Sctr advances only after a successful
    ''' load, so a file that fails is skipped and the next one takes its slot. PicSelBtn_Click stops
    ''' new selections at MaxCtr, matching the array size.
    ''' </summary>
    Private Sub SizeChangeAndLinkDataSub() 'In Photoadd_Closing

        ReDim picImageArray(MaxCtr - 1)
        ReDim picFullPathArray(MaxCtr - 1)
        ReDim picCommentArray(MaxCtr - 1)

        '配列の初期化
        Array.Clear(picImageArray, 0, picImageArray.Length)
        Array.Clear(picFullPathArray, 0, picFullPathArray.Length)
        Array.Clear(picCommentArray, 0, picCommentArray.Length)

        Dim Sctr As Integer = 0 'コレクション用の数え上げカウンター
        Dim DE As DictionaryEntry
        Dim CommentData, MyData As String
        Dim FSize As Integer
        Dim EditImage As Image

        For Each DE In SList
            picFullPathArray(Sctr) = DE.Key
            MyData = DE.Value.ToString 'Sizeデータ取得
            ' The comment is the text after the first "|", and the size code is the text before
            ' it.
            CommentData = MyData.Split("|")(1)
            FSize = Int(MyData.Split("|")(0))
            picCommentArray(Sctr) = CommentData
            Try
                ' Reading the whole file into memory first means the Image is built from a stream,
                ' not from the file path; the final False skips image data validation.
                EditImage = Image.FromStream(New MemoryStream(File.ReadAllBytes(picFullPathArray(Sctr))), True, False)
                Call New PhotoRotate().PhotoRotate(EditImage)
                ' Example: code 1 with a 4000×3000 photo gives 1024×768.
                Dim SizeP As Point = doSizeComp(FSize, EditImage)
                picImageArray(Sctr) = New Bitmap(EditImage, SizeP.X, SizeP.Y)
                Call New ExifInfo().SetAllExifInfo(EditImage, picImageArray(Sctr))
                Sctr += 1
            Catch ex As Exception
            End Try
        Next
    End Sub
    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsExit.MouseEnter, tsSave.MouseEnter, tsComboBox.MouseEnter, tsInputSize.MouseEnter, tsOnePoint.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave, tsComboBox.MouseLeave, tsInputSize.MouseLeave, tsOnePoint.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Save sets updateFlag before closing so the closing handler skips the discard prompt.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsExit" : Me.Close()
            Case "tsSave" : updateFlag = True : Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Maps each menu item name to its stored size code 0 to 7.
    ''' </summary>
    Private Sub tsInputSize_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsInputSize.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "tsSizeOrg" : Call tsInputSizeSub(0)
            Case "tsSize1024" : Call tsInputSizeSub(1)
            Case "tsSize1536" : Call tsInputSizeSub(2)
            Case "tsSize2048" : Call tsInputSizeSub(3)
            Case "tsSizeDialog" : Call tsInputSizeSub(4)
            Case "tsSizeDialog1024" : Call tsInputSizeSub(5)
            Case "tsSizeDialog1536" : Call tsInputSizeSub(6)
            Case "tsSizeDialog2048" : Call tsInputSizeSub(7)
        End Select
    End Sub
    ''' <summary>
    ''' SortBtn1 scrolls to the top node; SortBtn2 scrolls to the last node among expanded branches.
    ''' </summary>
    Private Sub SortBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortBtn1.Click, SortBtn2.Click
        TreeviewPositioningSub(IIf(sender Is SortBtn1, True, False))
    End Sub
    ''' <summary>
    ''' Unchecks every size item, checks the chosen one and saves its code immediately.
    ''' PicSelBtn_Click reads the setting back from the registry, so the next selection uses the new
    ''' choice.
    ''' </summary>
    Private Sub tsInputSizeSub(ByVal para As Integer)
        tsSizeOrg.Checked = False
        tsSize1024.Checked = False
        tsSize1536.Checked = False
        tsSize2048.Checked = False
        tsSizeDialog.Checked = False
        tsSizeDialog1024.Checked = False
        tsSizeDialog1536.Checked = False
        tsSizeDialog2048.Checked = False
        Select Case para
            Case 0 : tsSizeOrg.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "0")
            Case 1 : tsSize1024.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "1")
            Case 2 : tsSize1536.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "2")
            Case 3 : tsSize2048.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "3")
            Case 4 : tsSizeDialog.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "4")
            Case 5 : tsSizeDialog1024.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "5")
            Case 6 : tsSizeDialog1536.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "6")
            Case 7 : tsSizeDialog2048.Checked = True : SaveSetting("TorbeRa.NP", "Photo", "picSize", "7")
        End Select
        ssLabel3.Text = "取り込み条件は【" & tsInputSize.DropDownItems.Item(IIf(para >= 4, para + 1, para)).Text & "】"
    End Sub
    Private Sub frmPhotoAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Recomputes Ritu and resizes every thumbnail, hiding Panel1 meanwhile so the panels are not
    ''' repainted one by one. Example: Value 10 gives Ritu 3, so thumbnails are fitted to 240 pixels
    ''' high at 96 DPI.
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        If LoadSw = False Then
        Else
            Ritu = ((TrackBar1.Value / 5) + 1)

            Panel1.Visible = False
            Call AllPanelPosSetSub()
            For ii As Integer = 0 To imgCtr - 1
                Call ThumbsSizeLocationSub(ii)
            Next
            Panel1.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Lets the user choose a new source folder, stores it in picFolder and the registry, and
    ''' rebuilds the tree. imgCtr is reset first because TreeViewInitSub disposes the thumbnail
    ''' controls, and later loops must not reach them.
    ''' </summary>
    Private Sub selectBtn_Click(sender As Object, e As EventArgs) Handles selectBtn.Click
        Using dlg As New FolderBrowserDialog
            With dlg
                .RootFolder = Environment.SpecialFolder.MyComputer
                .SelectedPath = picFolder
                .ShowNewFolderButton = False
                .Description = "取り込む写真が入っているフォルダを指定して下さい"
                If .ShowDialog = DialogResult.OK Then
                    TextBox1.Text = New CompactPath(.SelectedPath, TextBox1, Me).CompactPathStringPro
                    ToolTip1.SetToolTip(TextBox1, .SelectedPath)
                    picFolder = .SelectedPath
                    SaveSetting("TorbeRa.NP", "Photo", "picFolder", picFolder)
                    Application.DoEvents()
                    Try
                        imgCtr = 0
                        Call TreeViewInitSub()
                        TrackBar1.Visible = False
                    Catch ex As Exception
                        MsgBox("取り込み元のフォルダが不正である可能性があります。" & vbCrLf & vbCrLf &
                               "選択したフォルダが正しいか否か確認して下さい。", MsgBoxStyle.Critical, "徒然Diary.NX")
                    End Try
                End If
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Replaces the node's children with a fresh listing, one level deep plus one placeholder
    ''' grandchild each, so deeper folders are listed only when a node is opened.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        If LoadSw = False Then
        Else
            Try
                e.Node.Nodes.Clear()
                Call TreeViewSub(e.Node, e.Node.Tag, 1)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Loads the clicked folder's images into thumbnails. Controls that could start another load or
    ''' close the form are disabled for the duration and re-enabled at the end; tsSave is restored
    ''' to its earlier state.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

        'マウス左クリックのみ処理
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            selectBtn.Enabled = False
            Dim updateSw As Boolean = tsSave.Enabled
            tsExit.Enabled = False
            tsSave.Enabled = False
            tsInputSize.Enabled = False
            tsOnePoint.Enabled = False
            TreeView1.Enabled = False

            TrackBar1.Visible = False
            'コメントデータなどはPhotoEdit側で取得のこと
            CurFolder = e.Node.Tag
            ' ParentNode is Nothing when the clicked node is the root.
            ParentNode = e.Node.Parent

            Call ControlDisposeSub() 'In ClickedSubからの移動
            imgCtr = 0
            '以降、クリックされたサブ
            ssLabel1.Text = ""
            ssLabel2.Text = "写真を読み込み中です"
            ' The combo box holds a number or the no-limit text, which becomes 99999.
            Dim picMax As Integer = IIf(tsComboBox.Text = "上限なし", 99999, tsComboBox.Text)
            StatusStrip1.Refresh()
            Me.Cursor = Cursors.WaitCursor

            If Directory.Exists(CurFolder) Then
                Dim ExtAry As String() = {".jpg", ".jpeg", ".bmp", ".png", ".gif"}
                Dim f As String
                ' Only files whose lower-case extension is in ExtAry count. On reaching picMax the
                ' user may lift the limit or stop; the check comes before adding, so stopping
                ' keeps exactly picMax files.
                For Each f In Directory.GetFiles(CurFolder)
                    If Array.IndexOf(ExtAry, Path.GetExtension(f).ToLower) >= 0 Then
                        If imgCtr = picMax Then
                            If MsgBox("表示できる最大枚数（" & picMax & "枚）に達しました。" &
                                       vbCrLf & """はい""の場合は「上限なし」として表示を続けます。" &
                                       vbCrLf & """いいえ""の場合は残りを表示しないで続けます。", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle)) = vbYes Then
                                picMax = 99999
                            Else
                                Exit For
                            End If
                        End If
                        ' Resized to exactly imgCtr + 1 slots on each match, so after the loop it
                        ' holds imgCtr paths.
                        ReDim Preserve dtFullpathArray(imgCtr)
                        dtFullpathArray(imgCtr) = f
                        imgCtr += 1
                    End If
                Next
            End If

            If imgCtr > 0 Then
                Panel2.Visible = True
                Panel2.BringToFront()
                ' Centres the progress panel on the form.
                Panel2.Location = New Point((Me.Width - Panel2.Width) \ 2, (Me.Height - Panel2.Height) \ 2)
                Label1.Text = imgCtr & "枚"
                Label1.Refresh()

                ReDim dtImageArray(imgCtr - 1)
                ReDim dtThumbsArray(imgCtr - 1)
                ReDim dtSizeArray(imgCtr - 1)
                ReDim dtCommentArray(imgCtr - 1)

                ReDim Lbl1(imgCtr - 1)
                ReDim Lbl2(imgCtr - 1)
                ReDim Pnl(imgCtr - 1)
                ReDim PicBox(imgCtr - 1)
                ReDim PicSelBtn(imgCtr - 1)
                ReDim PicHenBtn(imgCtr - 1)

                For i As Integer = 0 To imgCtr - 1
                    Try
                        ' A file that cannot be decoded is replaced by the loadFail resource
                        ' image, so every index still has an image for the loops below.
                        dtImageArray(i) = Image.FromStream(New MemoryStream(File.ReadAllBytes(dtFullpathArray(i))), True, False)
                    Catch ex As Exception
                        dtImageArray(i) = My.Resources.loadFail
                    End Try
                Next
                For i As Integer = 0 To imgCtr - 1
                    ' Property id 274 holds a code in its first value byte: 3, 6 and 8 turn the
                    ' image 180, 90 and 270 degrees, and other codes leave it unchanged. Images
                    ' without the property are not touched.
                    Dim Num As Integer = Array.IndexOf(dtImageArray(i).PropertyIdList, 274)
                    If Num <> -1 Then
                        Dim prop As PropertyItem = dtImageArray(i).PropertyItems(Num)
                        Dim rto As RotateFlipType = System.Drawing.RotateFlipType.RotateNoneFlipNone
                        Select Case prop.Value(0)
                            Case 3 : rto = System.Drawing.RotateFlipType.Rotate180FlipNone
                            Case 6 : rto = System.Drawing.RotateFlipType.Rotate90FlipNone
                            Case 8 : rto = System.Drawing.RotateFlipType.Rotate270FlipNone
                        End Select
                        dtImageArray(i).RotateFlip(rto)
                    End If
                Next
                'windowサイズ補正
                Dim PicW, PicH, picMaxHeight As Integer
                ' Thumbnails are at most three times the base panel height, 240 pixels at 96 DPI.
                ' A 4000×3000 photo therefore becomes 320×240, while a 200-pixel-high image keeps
                ' its size.
                picMaxHeight = PnlIniHeight * 3 'パネル高初期値
                For i As Integer = 0 To imgCtr - 1
                    If dtImageArray(i).Height < picMaxHeight Then
                        PicW = dtImageArray(i).Width
                        PicH = dtImageArray(i).Height
                    Else
                        PicH = picMaxHeight
                        PicW = dtImageArray(i).Width * (PicH / dtImageArray(i).Height)
                    End If
                    dtThumbsArray(i) = New Bitmap(dtImageArray(i), New Size(PicW, PicH))
                    ' Order matters: the controls must exist before they are sized, and placing
                    ' panel i relies on panel i - 1 already being placed.
                    Call ThumbsAreaCreateSub(i)
                    Call ThumbsSizeLocationSub(i)
                    Call ThumbsImageSetSub(i)

                    Pnl(i).Enabled = False 'パネル使用不可（連続クリック不具合対応）
                    Label1.Text = i & "枚" & "/" & imgCtr & "枚中"
                    If i Mod 3 = 0 Then Label1.Refresh() '3枚毎に表示（効果あり）

                Next

                For i As Integer = 0 To imgCtr - 1 'パネル使用許可（連続クリック不具合対応）
                    Pnl(i).Enabled = True
                Next

            End If

            Me.Cursor = Cursors.Default
            Panel2.Visible = False
            Label1.Text = ""
            ssLabel1.Text = imgCtr & "枚"
            ssLabel2.Text = ""

            TrackBar1.Visible = IIf(imgCtr > 0, True, False)
            tsExit.Enabled = True
            tsSave.Enabled = updateSw
            tsInputSize.Enabled = True
            tsOnePoint.Enabled = True
            TreeView1.Enabled = True
            selectBtn.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Clears and rebuilds the folder tree from picFolder, then disposes the old thumbnails and
    ''' scrolls to the top. Name and Tag of every node both hold the full path: Name lets
    ''' PhtoAddToCollectionSub find a node by key, and Tag supplies the folder on click and expand.
    ''' </summary>
    Private Sub TreeViewInitSub() 'In Photoadd_shown & FolderSelect_Click

        Cursor.Current = Cursors.WaitCursor

        TreeView1.Nodes.Clear()           'treeviewのクリア
        TreeView1.ImageList = ImageList1  '表示に使用するImageList
        TreeView1.ShowRootLines = False   'ルート上の線は所詮飾り
        TreeView1.HideSelection = False   '他にフォーカスがあってもハイライト表示
        TreeView1.HotTracking = True
        TreeView1.FullRowSelect = True
        rn = New TreeNode         'ルートノードインスタンス生成
        Call NodeDrawSub(rn, picFolder)
        rn.Name = picFolder
        rn.Tag = picFolder
        rn.ImageIndex = 0         'ノード(閉)
        rn.SelectedImageIndex = 1 'ノード(開)
        'ノードの追加
        TreeView1.Nodes.Add(rn)
        'ノードの追加ここまで
        Call TreeViewSub(rn, picFolder, 1)
        ' The old thumbnails belong to the previous tree and are removed; the selections in SList
        ' are kept.
        Call ControlDisposeSub() 'In ClickedSubからの移動

        Call TreeviewPositioningSub(True)  'TreeViewの表示位置を設定（先頭へ）

        ssLabel1.Text = ""
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Adds a node under nd for each subdirectory of fo. At level 1 each new node gets a level-2
    ''' call, which adds only the first subdirectory and stops, just enough for the node to show as
    ''' expandable. A directory that cannot be listed leaves nd with whatever was added before the
    ''' exception.
    ''' </summary>
    Private Sub TreeViewSub(ByRef nd As TreeNode, ByRef fo As String, ByVal Lvl As Integer)
        Dim sf As String      'サブディレクトリ用ワーク
        Dim st As TreeNode    'サブディレクトリノード用ワーク
        Try
            For Each sf In Directory.GetDirectories(fo)
                st = New TreeNode
                Call NodeDrawSub(st, sf)
                st.Name = sf
                st.Tag = sf
                st.ImageIndex = 0         'ノード(閉)
                st.SelectedImageIndex = 1 'ノード(開)
                'ノードの追加
                nd.Nodes.Add(st)
                'ノードの追加ここまで
                If Lvl = 2 Then
                    Exit For
                ElseIf Lvl = 1 Then
                    Call TreeViewSub(st, sf, 2)
                End If
                st = Nothing      'ループの最後でインスタンス破棄
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True expands the first root node and scrolls to it; False scrolls to the deepest last node
    ''' among expanded branches.
    ''' </summary>
    Private Sub TreeviewPositioningSub(ByVal TrueFalse As Boolean) 'TreeViewの表示位置を設定（先頭、最後尾へ）
        If TrueFalse = True Then '先頭へ
            If TreeView1.Nodes(0) IsNot Nothing Then
                TreeView1.Nodes(0).Expand()                     '一番上のノードを展開
                TreeView1.Nodes(0).EnsureVisible()              '一番上のノードまでスクロールを戻す
            End If
        Else '最後尾へ
            '最後のノードまで行く
            LastNode = Nothing
            Call LastNodeGetSub(rn)
            If LastNode IsNot Nothing Then
                LastNode.EnsureVisible()                         '一番下のノードまでスクロール
            End If
            '最後のノードまで行くここまで
        End If
    End Sub
    ''' <summary>
    ''' Walks children in order, descending only into expanded nodes, so LastNode ends as the
    ''' bottom-most node currently shown in the tree. It is left unchanged when nd has no children.
    ''' </summary>
    Private Sub LastNodeGetSub(ByRef nd As TreeNode)
        For Each ndn As TreeNode In nd.Nodes
            LastNode = ndn
            If ndn.IsExpanded Then
                Call LastNodeGetSub(ndn)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Toggles selection of one thumbnail, reading the state from the button image: PictureBox1's
    ''' image means unselected. A new selection is refused once MaxCtr is reached. For dialog codes
    ''' 4 to 7, frmSizeChange returns the size and comment, and a returned 99 abandons the
    ''' selection.
    ''' </summary>
    Private Sub PicSelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) '写真取り込み選択ボタンがクリックされた時の処理
        ' Control names end in the five-digit index written by ThumbsAreaCreateSub, e.g.
        ' PicSelBtn_00012 for index 12; findex comes from that suffix.
        Dim findex As Integer = RightStrGet(CType(sender, Button).Name, 5)
        If CType(sender, Button).Image Is PictureBox1.Image Then     '選択アイコンだったら
            If MaxCtr = SList.Count Then
                MsgBox("取り込み可能枚数に達しています。取り込みはできません。", MsgBoxStyle.Information, "徒然Diary.NX")
                Exit Sub
            End If
            'サイズ変更の有無
            Dim picSize As Integer = GetSetting("TorbeRa.NP", "Photo", "picSize", "0")
            Dim strComment As String
            ' Codes 0 to 3 are stored as they are with an empty comment; higher codes open
            ' frmSizeChange with code - 4 as its starting choice.
            If picSize <= 3 Then
                strComment = ""
            Else
                Dim fm As frmSizeChange
                fm = New frmSizeChange
                fm.DispOnlyLink = False
                fm.CommentTypeLink = CommentType
                fm.CommentDataLink = ""
                fm.PhotoImageLink = dtImageArray(findex)
                fm.sizeSwLink = picSize - 4
                Call fm.ShowDialog()
                picSize = fm.sizeSwLink
                strComment = fm.strCommentink
                fm.Dispose()
                If picSize = 99 Then Exit Sub
            End If
            Call PicBoxStyleSetSub("選択", findex)
            dtSizeArray(findex) = picSize
            dtCommentArray(findex) = strComment
            ToolTip1.SetToolTip(PicBox(findex), strComment)
            Call PhtoAddToCollectionSub("選択", findex)
        Else
            Call PicBoxStyleSetSub("解除", findex)
            dtSizeArray(findex) = 0
            dtCommentArray(findex) = ""
            ToolTip1.SetToolTip(PicBox(findex), "")
            Call PhtoAddToCollectionSub("削除", findex)
        End If
        tsSave.Enabled = IIf(SList.Count = 0, False, True)
        ' Shows the pixel size the photo will have after import.
        Dim MyPoint As Point = doSizeComp(dtSizeArray(findex), dtImageArray(findex))
        Lbl2(findex).Text = MyPoint.X & "×" & MyPoint.Y & "Pixel"
        ' With MaxCtr 5 and 2 selected this reads "2枚取り込みました。残り3枚選択できます"; with none selected only
        ' the remaining count is shown; at the limit a fixed message replaces both.
        ssLabel4.Text = IIf(MaxCtr = SList.Count, "これ以上取り込みできません", IIf(SList.Count > 0, SList.Count & "枚取り込みました。", "") & "残り" & (MaxCtr - SList.Count) & "枚選択できます")
    End Sub
    ''' <summary>
    ''' Reopens frmSizeChange on an already selected photo, since the edit button is enabled only in
    ''' the selected style. Unless it returns 99, the new size and comment replace the SList value
    ''' under the same path, so the count does not change.
    ''' </summary>
    Private Sub PicHenBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) '写真の再編集ボタンがクリックされた時の処理
        Dim findex As Integer = RightStrGet(CType(sender, Button).Name, 5)
        Dim fm As New frmSizeChange()
        fm.DispOnlyLink = False
        fm.CommentTypeLink = CommentType
        fm.CommentDataLink = dtCommentArray(findex)
        fm.PhotoImageLink = dtImageArray(findex)
        fm.sizeSwLink = dtSizeArray(findex)
        fm.ShowDialog()
        Dim Sizes As Integer = fm.sizeSwLink
        Dim strComment As String = fm.strCommentink
        fm.Dispose()
        If Sizes = 99 Then
        Else
            Call PicBoxStyleSetSub("選択", findex)
            dtSizeArray(findex) = Sizes
            dtCommentArray(findex) = strComment
            ToolTip1.SetToolTip(PicBox(findex), strComment)
            Call PhtoAddToCollectionSub("選択", findex)
            tsSave.Enabled = IIf(SList.Count = 0, False, True)
            Dim MyPoint As Point = doSizeComp(dtSizeArray(findex), dtImageArray(findex))
            Lbl2(findex).Text = MyPoint.X & "×" & MyPoint.Y & "Pixel"
            ssLabel4.Text = IIf(MaxCtr = SList.Count, "これ以上取り込みできません", IIf(SList.Count > 0, SList.Count & "枚取り込みました。", "") & "残り" & (MaxCtr - SList.Count) & "枚選択できます")
        End If

    End Sub
    ''' <summary>
    ''' Any state other than "選択" restores the unselected look. The select button image set here is
    ''' what PicSelBtn_Click reads to choose between selecting and deselecting.
    ''' </summary>
    Private Sub PicBoxStyleSetSub(ByVal state As String, ByVal Idx As Integer)
        Select Case state
            Case "選択"
                PicSelBtn(Idx).Image = PictureBox5.Image '選択解除アイコン
                ToolTip1.SetToolTip(PicSelBtn(Idx), "選択を取り消す")
                PicHenBtn(Idx).Enabled = True
                PicBox(Idx).Padding = New Padding(2)
                PicBox(Idx).BackColor = Color.Red
            Case Else
                PicSelBtn(Idx).Image = PictureBox1.Image '選択アイコン
                ToolTip1.SetToolTip(PicSelBtn(Idx), "この写真を選択して取り込む")
                PicHenBtn(Idx).Enabled = False
                PicBox(Idx).Padding = New Padding(2, 2, 0, 0)
                PicBox(Idx).BackColor = Color.Transparent
        End Select
    End Sub
    ''' <summary>
    ''' Adds, overwrites or removes the SList entry for the photo's path, then redraws CurFolder's
    ''' tree node so its count updates. The node is looked up by key among ParentNode's children, or
    ''' among the roots when no parent is known.
    ''' </summary>
    Private Sub PhtoAddToCollectionSub(ByVal AddDel As String, ByVal Idx As Integer)
        Select Case AddDel
            ' Item assignment adds a new key or replaces the value of an existing one.
            Case "選択" : SList.Item(dtFullpathArray(Idx)) = dtSizeArray(Idx) & "|" & dtCommentArray(Idx)
            Case Else : Call SList.Remove(dtFullpathArray(Idx))
        End Select
        '以降ツリービュー表示数表示
        If CurFolder <> "" Then
            If ParentNode IsNot Nothing Then
                Dim CliNode As TreeNode = ParentNode.Nodes.Item(CurFolder)
                If CliNode IsNot Nothing Then
                    Call NodeDrawSub(CliNode, CurFolder)
                End If
            Else
                Dim CliNode As TreeNode = TreeView1.Nodes.Item(CurFolder)
                If CliNode IsNot Nothing Then
                    Call NodeDrawSub(CliNode, CurFolder)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the node text to the folder name and appends the number of selected photos whose
    ''' directory equals folderPath exactly, e.g. "Trip（3）" in red; with zero the plain name keeps
    ''' the normal colour.
    ''' </summary>
    Private Sub NodeDrawSub(ByRef tn As TreeNode, ByVal folderPath As String)
        tn.Text = System.IO.Path.GetFileName(folderPath)
        tn.ForeColor = IIf(DarkMode, Color.White, Color.Black)
        Dim kosu As Integer = 0
        Dim DE As DictionaryEntry
        For Each DE In SList
            If System.IO.Path.GetDirectoryName(DE.Key.ToString) = folderPath Then
                kosu += 1
            End If
        Next
        If kosu > 0 Then
            tn.Text = tn.Text & "（" & kosu & "）"
            tn.ForeColor = Color.Red
        End If
    End Sub
    Private Sub PicBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'ポインターがあった時には明るく表示
        Call PicAlphaDispSub(CType(sender, PictureBox))
    End Sub
    Private Sub PicBox_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'ポインターがはなれた時には暗く表示
        CType(sender, PictureBox).Image = CType(sender, PictureBox).InitialImage
    End Sub
    ''' <summary>
    ''' Draws the thumbnail at half opacity over white straight onto the control's surface, which
    ''' looks lighter. The drawing is not kept: the next Paint, such as the one after MouseLeave
    ''' resets Image, draws the normal thumbnail again.
    ''' </summary>
    Private Sub PicAlphaDispSub(ByRef PicBox As PictureBox)
        tempImage = PicBox.InitialImage
        Dim G As Graphics = PicBox.CreateGraphics
        'イメージの作成
        Dim canvas As New Bitmap(PicBox.Width, PicBox.Height)
        Dim g2 As Graphics = Graphics.FromImage(canvas)
        'イメージの描画
        g2.Clear(Color.White)
        Dim cm As New ColorMatrix()
        cm.Matrix00 = 1
        cm.Matrix11 = 1
        cm.Matrix22 = 1
        ' Only the alpha channel is scaled, by 0.5; the colour channels stay at 1.
        cm.Matrix33 = 0.5F
        cm.Matrix44 = 1
        Dim ia As New ImageAttributes()
        ia.SetColorMatrix(cm)
        g2.DrawImage(tempImage,
            New Rectangle(0, 0, PicBox.Width, PicBox.Height),
            0, 0, tempImage.Width, tempImage.Height,
            GraphicsUnit.Pixel, ia)
        '画像を描画
        Call G.DrawImage(canvas, 0, 0)
        cm = Nothing
        ia.Dispose()
        g2.Dispose()
        canvas.Dispose()
        Call G.Dispose() 'これは最後に…
    End Sub
    ''' <summary>
    ''' A left click opens frmSizeChange read-only, with DispOnlyLink True and the stored size and
    ''' comment.
    ''' </summary>
    Private Sub PicBox_MouseUp(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        '表示用の写真取り込み情報を表示する
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Dim findex As Integer = RightStrGet(CType(sender, PictureBox).Name, 5)
            Dim fm As New frmSizeChange()
            fm.DispOnlyLink = True
            fm.CommentTypeLink = CommentType
            fm.CommentDataLink = dtCommentArray(findex)
            fm.PhotoImageLink = dtImageArray(findex)
            fm.sizeSwLink = dtSizeArray(findex)
            fm.ShowDialog()
            fm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Builds the panel for thumbnail ii with two labels, a picture box and two buttons, and resets
    ''' the photo's size code and comment. ThumbsSizeLocationSub positions the controls; the index
    ''' in the names is what the click handlers read back.
    ''' </summary>
    Private Sub ThumbsAreaCreateSub(ByVal ii As Integer)
        'サムネールスペースの作成
        dtSizeArray(ii) = 0 '初期化
        dtCommentArray(ii) = "" '初期化
        Pnl(ii) = New Panel
        Pnl(ii).BackColor = Color.Transparent
        Pnl(ii).BorderStyle = BorderStyle.None
        Pnl(ii).Margin = New Padding(0)

        Lbl2(ii) = New Label
        Lbl2(ii).Dock = DockStyle.Top
        Lbl2(ii).BackColor = Color.Transparent
        Lbl2(ii).ForeColor = Color.White
        Lbl2(ii).TextAlign = ContentAlignment.MiddleCenter
        Lbl2(ii).Font = New Font("メイリオ", 8)
        Lbl2(ii).AutoEllipsis = True
        Lbl2(ii).AutoSize = False
        Pnl(ii).Controls.Add(Lbl2(ii))

        Lbl1(ii) = New Label
        Lbl1(ii).Dock = DockStyle.Top
        Lbl1(ii).BackColor = Color.Transparent
        Lbl1(ii).ForeColor = Color.White
        Lbl1(ii).TextAlign = ContentAlignment.MiddleCenter
        Lbl1(ii).Font = New Font("メイリオ", 8)
        Lbl1(ii).AutoEllipsis = True
        Lbl1(ii).AutoSize = False
        Pnl(ii).Controls.Add(Lbl1(ii))

        PicBox(ii) = New PictureBox
        PicBox(ii).Name = "PicBox_" & ii.ToString("00000")
        PicBox(ii).SizeMode = PictureBoxSizeMode.StretchImage
        PicBox(ii).BorderStyle = BorderStyle.None
        PicBox(ii).Cursor = Cursors.Hand
        PicBox(ii).Padding = New Padding(2, 2, 0, 0)
        PicBox(ii).BackColor = Color.Transparent
        Pnl(ii).Controls.Add(PicBox(ii))

        PicSelBtn(ii) = New Button 'ボタンコントロール生成
        PicSelBtn(ii).AutoSize = True
        PicSelBtn(ii).Size = PictureBox1.Size
        PicSelBtn(ii).Image = PictureBox1.Image
        PicSelBtn(ii).Cursor = Cursors.Hand
        PicSelBtn(ii).UseVisualStyleBackColor = True
        PicSelBtn(ii).Name = "PicSelBtn_" & ii.ToString("00000")
        ToolTip1.SetToolTip(PicSelBtn(ii), "この写真を選択して取り込む")
        Pnl(ii).Controls.Add(PicSelBtn(ii))
        AddHandler PicSelBtn(ii).Click, AddressOf PicSelBtn_Click

        PicHenBtn(ii) = New Button 'ボタンコントロール生成
        PicHenBtn(ii).AutoSize = True
        PicHenBtn(ii).Size = PictureBox2.Size
        PicHenBtn(ii).Image = PictureBox2.Image
        PicHenBtn(ii).Cursor = Cursors.Hand
        PicHenBtn(ii).UseVisualStyleBackColor = True
        PicHenBtn(ii).Name = "PicHenBtn_" & ii.ToString("00000")
        ToolTip1.SetToolTip(PicHenBtn(ii), "取り込んだ写真のサイズとコメントを修正する")
        Pnl(ii).Controls.Add(PicHenBtn(ii))
        AddHandler PicHenBtn(ii).Click, AddressOf PicHenBtn_Click

        '全体を表示するグループボックスに配置
        Panel1.Controls.Add(Pnl(ii))
    End Sub

    ''' <summary>
    ''' Sizes and places one thumbnail's controls for the current Ritu: the picture box fitted to
    ''' PnlIniHeight * Ritu, the labels above it, the buttons below it and the panel around them. A
    ''' photo already in SList gets its selected look, size code and comment restored from the
    ''' stored "size|comment" text.
    ''' </summary>
    Private Sub ThumbsSizeLocationSub(ByVal ii As Integer)
        'サイズと位置設定
        Call New PhotoSizeFit().PhotoSizeFit2(dtThumbsArray(ii), PicBox(ii), (PnlIniHeight * Ritu))

        Lbl1(ii).Size = New Size(PicBox(ii).Width, 14 * perDPIY)
        Lbl1(ii).Left = 0
        Lbl1(ii).Text = System.IO.Path.GetFileName(dtFullpathArray(ii))

        Lbl2(ii).Size = New Size(PicBox(ii).Width, 14 * perDPIY)
        Lbl2(ii).Left = 0
        PicBox(ii).Location = New Point(0, Lbl2(ii).Bottom)

        '選択ボタン関連
        PicSelBtn(ii).Top = PicBox(ii).Bottom + (2 * perDPIY)
        ' If both buttons fit, the pair is centred: a 160-wide picture with 40-wide buttons gives
        ' Left 40. Otherwise the select button shrinks to half the picture width at the left edge.
        If PicBox(ii).Width >= PicSelBtn(ii).Width * 2 Then
            PicSelBtn(ii).Left = (PicBox(ii).Width - PicSelBtn(ii).Width * 2) / 2
        Else '既存値を縮小 
            PicSelBtn(ii).Width = PicBox(ii).Width / 2
            PicSelBtn(ii).Left = 0
        End If

        'ボタン関連
        PicHenBtn(ii).Top = PicSelBtn(ii).Top
        PicHenBtn(ii).Left = PicSelBtn(ii).Right
        PicHenBtn(ii).Enabled = False

        ' Covers photos selected on an earlier visit to this folder, and the re-run of this method
        ' after a zoom change.
        If SList.ContainsKey(dtFullpathArray(ii)) Then
            Call PicBoxStyleSetSub("選択", ii)
            Dim idx As Integer = SList.IndexOfKey(dtFullpathArray(ii))
            Dim myData As Object = SList.GetByIndex(idx)
            Dim MyStr As String = myData.ToString
            dtSizeArray(ii) = Int(MyStr.Split("|")(0))
            dtCommentArray(ii) = MyStr.Split("|")(1)
            ToolTip1.SetToolTip(PicBox(ii), MyStr.Split("|")(1))
        End If

        Dim MyPoint As Point = doSizeComp(dtSizeArray(ii), dtImageArray(ii))
        Lbl2(ii).Text = MyPoint.X & "×" & MyPoint.Y & "Pixel"


        ' The panel spans the picture's width and ends 8 DPI-scaled pixels below the buttons.
        Pnl(ii).Size = New Size(PicBox(ii).Right, (PicSelBtn(ii).Bottom + (8 * perDPIY)))

        Call PanelPosSetSub(ii)
    End Sub
    ''' <summary>
    ''' Keeps the thumbnail in InitialImage, which MouseLeave copies back to Image, and stores the
    ''' index in Tag for PicBox_Paint.
    ''' </summary>
    Private Sub ThumbsImageSetSub(ByVal ii As Integer)
        '写真の表示
        PicBox(ii).InitialImage = dtThumbsArray(ii)
        AddHandler PicBox(ii).MouseUp, AddressOf PicBox_MouseUp
        AddHandler PicBox(ii).MouseEnter, AddressOf PicBox_MouseEnter
        AddHandler PicBox(ii).MouseLeave, AddressOf PicBox_MouseLeave
        AddHandler PicBox(ii).Paint, AddressOf PicBox_Paint
        PicBox(ii).Tag = ii
        PicBox(ii).Invalidate()
    End Sub
    ''' <summary>
    ''' Draws the thumbnail stretched over the whole control on every paint, using the index held in
    ''' Tag.
    ''' </summary>
    Private Sub PicBox_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs)
        e.Graphics.DrawImage(dtThumbsArray(sender.tag), 0, 0, sender.Width, sender.Height)
    End Sub
    ''' <summary>
    ''' Unhooks the picture box events and disposes each thumbnail's controls, last index first. The
    ''' arrays keep the disposed references until they are re-dimensioned, so callers reset imgCtr
    ''' before any loop could reach them.
    ''' </summary>
    Private Sub ControlDisposeSub()

        If Pnl Is Nothing Then
        Else
            For i As Integer = Pnl.GetUpperBound(0) To 0 Step -1
                RemoveHandler PicBox(i).MouseUp, AddressOf PicBox_MouseUp
                RemoveHandler PicBox(i).MouseEnter, AddressOf PicBox_MouseEnter
                RemoveHandler PicBox(i).MouseLeave, AddressOf PicBox_MouseLeave
                RemoveHandler PicBox(i).Paint, AddressOf PicBox_Paint
                Lbl1(i).Dispose()
                Lbl2(i).Dispose()
                Pnl(i).Dispose()
                PicBox(i).Dispose()
                PicSelBtn(i).Dispose()
                PicHenBtn(i).Dispose()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Hides every panel, then places them in index order and shows each again. The order is
    ''' required because PanelPosSetSub positions panel i from panel i - 1 and MaxBottom.
    ''' </summary>
    Private Sub AllPanelPosSetSub()
        For i As Integer = 0 To imgCtr - 1
            Pnl(i).Visible = False
        Next
        For i As Integer = 0 To imgCtr - 1
            Call PanelPosSetSub(i)
            Pnl(i).Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Flows the panels left to right in rows with 8-pixel gaps. Panel 0 starts at (8, 8); each
    ''' later panel goes right of the previous one if it fits inside Panel1's width, otherwise it
    ''' starts a new row at MaxBottom + 8. Example with Panel1 300 wide and 100-wide panels: panel 1
    ''' goes to x 116, and panel 2 would end at 324, so it wraps to x 8.
    ''' </summary>
    Private Sub PanelPosSetSub(ByVal ii As Integer)

        Select Case ii
            Case 0
                Pnl(0).Location = New Point(8, 8)
                MaxBottom = Pnl(0).Bottom
            Case Else
                If Pnl(ii - 1).Right + 8 + Pnl(ii).Width < Panel1.Width Then
                    Pnl(ii).Location = New Point(Pnl(ii - 1).Right + 8, Pnl(ii - 1).Top)
                    If MaxBottom < Pnl(ii).Bottom Then MaxBottom = Pnl(ii).Bottom
                Else
                    Pnl(ii).Location = New Point(Pnl(0).Left, MaxBottom + 8)
                    ' MaxBottom is reset to the new row's first panel and raised later by any
                    ' taller panel in that row.
                    MaxBottom = Pnl(ii).Bottom
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Returns the pixel size a photo gets for a size code. Code 0 keeps the original; 1, 2 and 3
    ''' cap the longer side at 1024, 1536 and 2048, scaling and truncating the other side. Images
    ''' already within the cap keep their size. Example: code 2 with a 3000×4000 portrait gives
    ''' 1152×1536.
    ''' </summary>
    Private Function doSizeComp(ByVal siz As Integer, ByVal img As Image) As Point
        Dim posX As Integer = img.Width
        Dim posY As Integer = img.Height
        If siz > 0 Then
            Dim XX As Integer = 0 '計算用
            If siz = 1 Then XX = 1024
            If siz = 2 Then XX = 1536
            If siz = 3 Then XX = 2048
            If IIf(img.Width > img.Height, img.Width, img.Height) > XX Then 'イメージ幅or高さが指定サイズより大きいとき
                If img.Width > img.Height Then
                    posX = XX
                    posY = Int(XX * img.Height / img.Width)
                Else
                    posX = Int(XX * img.Width / img.Height)
                    posY = XX
                End If
            End If
        End If
        Return New Point(posX, posY)
    End Function

    ''' <summary>
    ''' While the pointer is over the help item, a frmHelp window is shown; it is disposed when the
    ''' pointer leaves.
    ''' </summary>
    Private Sub tsHelp_MouseEnter(sender As Object, e As EventArgs) Handles tsOnePoint.MouseEnter
        tsOnePoint.Image = My.Resources.OnePointOrange
        fmHelp = New frmHelp
        fmHelp.Show()
    End Sub
    Private Sub tsHelp_MouseLeave(sender As Object, e As EventArgs) Handles tsOnePoint.MouseLeave
        tsOnePoint.Image = My.Resources.OnePointWhite
        fmHelp.Dispose()
        fmHelp = Nothing
    End Sub
    ''' <summary>
    ''' "Get" reads the colour, source folder, window placement, track bar value and display limit;
    ''' placement is restored only for a normal window state. "Save" writes the window, track bar
    ''' and limit values back. The limit is stored as "0" for the no-limit text and turned back into
    ''' that text on "Get".
    ''' </summary>
    Private Sub RegistrySub(ByRef Syori As String)

        Select Case Syori
            Case "Get"
                ' Stored as a Win32 colour number; the default has equal red, green and blue
                ' parts.
                MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
                picFolder = GetSetting("TorbeRa.NP", "Photo", "picFolder", Application.StartupPath)
                Dim sz As Integer
                sz = CType(GetSetting("TorbeRa.NP", "PhotoAdd", "wState", CStr(Me.WindowState)), Integer)
                Me.WindowState = CType(sz, FormWindowState)
                If sz = FormWindowState.Normal Then
                    Me.Left = CType(GetSetting("TorbeRa.NP", "PhotoAdd", "meLeft", CStr(Me.Left)), Integer)
                    Me.Top = CType(GetSetting("TorbeRa.NP", "PhotoAdd", "meTop", CStr(Me.Top)), Integer)
                    Me.Width = CType(GetSetting("TorbeRa.NP", "PhotoAdd", "meWidth", CStr(Me.Width)), Integer)
                    Me.Height = CType(GetSetting("TorbeRa.NP", "PhotoAdd", "meHeight", CStr(Me.Height)), Integer)
                End If
                TrackBar1.Value = CType(GetSetting("TorbeRa.NP", "PhotoAdd", "TrackBar", CStr(0)), Integer)
                Dim MyMaisu As String = GetSetting("TorbeRa.NP", "PhotoAdd", "MaxMaisu", "200")
                ' With no stored value, the limit defaults to 200.
                tsComboBox.Text = IIf(MyMaisu = "0", "上限なし", MyMaisu)
            Case "Save"
                SaveSetting("TorbeRa.NP", "PhotoAdd", "wState", CStr(Me.WindowState)) '値を書き込む
                SaveSetting("TorbeRa.NP", "PhotoAdd", "meLeft", CStr(Me.Left)) '値を書き込む
                SaveSetting("TorbeRa.NP", "PhotoAdd", "meTop", CStr(Me.Top)) '値を書き込む
                SaveSetting("TorbeRa.NP", "PhotoAdd", "meWidth", CStr(Me.Width)) '値を書き込む
                SaveSetting("TorbeRa.NP", "PhotoAdd", "meHeight", CStr(Me.Height))
                SaveSetting("TorbeRa.NP", "PhotoAdd", "TrackBar", CStr(TrackBar1.Value))
                If tsComboBox.Text = "上限なし" Then
                    SaveSetting("TorbeRa.NP", "PhotoAdd", "MaxMaisu", "0")
                Else
                    SaveSetting("TorbeRa.NP", "PhotoAdd", "MaxMaisu", tsComboBox.Text)
                End If
        End Select

    End Sub
    Private Sub toolTipTextSub()
        ToolTip1.SetToolTip(SortBtn1, "先頭に位置付ける")
        ToolTip1.SetToolTip(SortBtn2, "最後尾に位置付ける")
        ToolTip1.SetToolTip(TrackBar1, "写真の表示サイズを変更する（小→大）")
        ToolTip1.SetToolTip(selectBtn, "写真が存在するフォルダを指定する")
    End Sub
    ''' <summary>
    ''' Clears the item's own tooltip text so ToolTip1's balloon, attached to the whole ToolStrip,
    ''' is used instead. The combo box instead gets an immediate balloon just above the strip at the
    ''' pointer's x position for 3 seconds.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter, tsInputSize.MouseEnter, tsComboBox.MouseEnter
        sender.tooltiptext = ""
        ToolTip1.AutoPopDelay = 2000
        ToolTip1.IsBalloon = True
        Dim MyPos As Point = ToolStrip1.PointToClient(Cursor.Position)
        Dim MyPos2 As New Point(MyPos.X, -10)
        Select Case sender.name
            Case "tsExit" : ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsSave" : ToolTip1.SetToolTip(ToolStrip1, "保存してウィンドウを閉じる")
            Case "tsInputSize" : ToolTip1.SetToolTip(ToolStrip1, "取り込みサイズを指定する" & vbCrLf & "またはサイズ指定の方法を選択する")
            Case "tsComboBox" : ToolTip1.Show("表示する写真枚数の最大値を指定する", ToolStrip1, MyPos2, 3000)
        End Select
    End Sub
    ''' <summary>
    ''' Clears the strip's tooltip whenever the pointer moves over the strip itself, so text set on
    ''' entering an item does not linger.
    ''' </summary>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub
    ''' <summary>
    ''' Every tooltip popup is given a fixed 500×50 size.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        '幅の拡大
        e.ToolTipSize = New Size(500, 50)
    End Sub

End Class
