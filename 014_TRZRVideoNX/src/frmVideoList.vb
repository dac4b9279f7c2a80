''' <summary>
''' Lists, adds, edits and deletes the video entries registered for one date, keeping each entry's
''' thumbnail, title, comment and file path in a per-date folder with an XML file. Shown reads the
''' saved entries into parallel arrays and builds one group of controls per entry, with slot 0 made
''' from the designer controls and later slots created in code by copying slot 0. Choosing a file or
''' the edit button loads the embedded player silently, and Timer2 grabs a still frame from the
''' screen as the thumbnail. Save or delete only changes memory and sets the toolbar save item. The
''' toolbar save writes the XML and rewrites the thumbnails, after which upDateFlagLink reports
''' True.
''' </summary>
Public Class frmVideoList
    ''' <summary>
    ''' Stays False until Shown has filled the list, so text changes made while loading do not
    ''' enable SaveBtn.
    ''' </summary>
    Private LoadSw As Boolean = False
    ''' <summary>
    ''' Set only by doSaveSub and exposed through upDateFlagLink; Closing also checks it to skip the
    ''' unsaved-changes prompt.
    ''' </summary>
    Private SaveFlag As Boolean = False

    Private GroupBox1() As GroupBox
    Private PictureBox1() As PictureBox
    Private PictureBox2() As PictureBox
    Private PictureBox3() As PictureBox
    Private TextBox1() As TextBox
    Private Label1() As Label
    Private Button1() As Button
    Private Button2() As Button

    Private vInfoFolder As String
    ''' <summary>
    ''' Index of the entry being edited, or -1 when the entry panel is adding a new video; doAddSub
    ''' or doMainteSub is picked on this value.
    ''' </summary>
    Private SelVideoIdx As Integer
    ''' <summary>
    ''' Size and position of the designer thumbnail box, taken before any image is loaded, used as
    ''' the fixed slot that each thumbnail is fitted and centred in.
    ''' </summary>
    Private PicBox1Width, PicBox1Height, PicBox1Left, PicBox1Top As Integer
    Private VideoFilePath As String = ""
    Private VideoImgFName As String
    Private VideoImage As Image
    Private VideoTitle, VideoComment As String
    ''' <summary>
    ''' Holds "Run", "Pause" or "Restart" and drives the three-state switch in OpeBtn_Click.
    ''' </summary>
    Private OpeBtnImage As String
    Private xmlPhotoKeywordDoc As System.Xml.XmlDocument
    Private xmlPhotoKeywordRoot As System.Xml.XmlElement
    Private PhotoKeywordXmlFile As String
    ''' <summary>
    ''' State of SaveBtn kept while playback disables it, put back on pause or stop.
    ''' </summary>
    Private SaveBtnSave As Boolean
    ''' <summary>
    ''' State of the toolbar save item kept while an entry is being edited, put back on cancel or on
    ''' a duplicate file name.
    ''' </summary>
    Private tsSaveEnabledSave As Boolean
    ''' <summary>
    ''' JPEG quality passed to the encoder by SaveImageSub; the default of 80 applies unless a
    ''' caller changes it.
    ''' </summary>
    Public picQuality As Integer = 80
    ''' <summary>
    ''' Screen point from the caller; together with pHeight it places the window in Load.
    ''' </summary>
    Private pTStrip3Loc As Point
    Private pHeight As Integer

    ''' <summary>
    ''' Lets the caller see, after the dialog has closed, whether the toolbar save ran.
    ''' </summary>
    Public ReadOnly Property upDateFlagLink As Boolean
        Get
            Return SaveFlag
        End Get
    End Property

    ''' <summary>
    ''' ShowDialog is called at the end of the constructor, so New returns only after the window has
    ''' closed. The location and height arguments are optional; a height below 0 leaves the restored
    ''' window position unchanged.
    ''' </summary>
    Public Sub New(ByVal DateLink As Date, Optional ByVal TStrip3Loc As Point = Nothing, Optional ByVal height As Integer = -1)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        hizuke = DateLink
        pTStrip3Loc = TStrip3Loc
        pHeight = height
        CommonRegistryGetSub()
        VideoInfoFolderPath = TRZR_Path & "VideoInfoFolder\"
        CommonInitializeSub(Me)

        PicBox1Width = PictureBox1_000.Width
        PicBox1Height = PictureBox1_000.Height
        PicBox1Left = PictureBox1_000.Left
        PicBox1Top = PictureBox1_000.Top
        GroupBox1_0.Visible = False
        ' The designer thumbnail metrics above must be read before this call, because Shown goes
        ' on to resize slot 0 from them.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets up theme, window position, fonts, the player and the keyword links; the entries
    ''' themselves are loaded later, in Shown.
    ''' </summary>
    Private Sub frmVideoList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", False)
        Dim dm As New TRZR_ClassLibrary.DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)

        If DarkMode Then
            Button1_000.FlatAppearance.BorderSize = 0
            Button2_000.FlatAppearance.BorderSize = 0
            Button1_000.BackColor = Color.Transparent
            Button2_000.BackColor = Color.Transparent
        End If

        ' The entry count starts at zero so that Closing can still remove the folder if Shown
        ' finds nothing.
        VideoKensu = 0
        tsSave.Enabled = False

        tsLabel1.Text = ""

        '---Windowサイズを復元する
        WindowSizeRestoreSaveSub("restore")
        ' Runs after the restore so that, when a height is passed, the window opens 30 DPI-scaled
        ' pixels right of the given point and pHeight pixels below it, overriding the saved
        ' position.
        If pHeight >= 0 Then Me.Location = New Point(pTStrip3Loc.X + 30 * perDPIX, pTStrip3Loc.Y + pHeight)

        TextBox3.Font = New Font(TextBox3.Font.Name,
                                     CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")))
        OpeBtn.Image = My.Resources.RunBtn
        OpeBtnImage = "Run"
        ToolTip1.SetToolTip(OpeBtn, "再生を開始する")

        TrackBar1.BackColor = BaseMiddleColor2
        '---Windows Media Playerの初期設定
        wmp.uiMode = "none"
        wmp.settings.autoStart = False
        wmp.enableContextMenu = False

        ' Leaves the entry panel in its idle state, with nothing selected and only the file picker
        ' usable.
        EntryInitSub1()

        '---写真検索キーワードXMLの読み込み
        PhotoKeywordXmlFile = GetSetting("TorbeRa.NP", "StartUp", "PATH", "") & "PhotoKeywordXmlFile.xml"
        PhotoKeywordXmlReadSub()

        KeywordDisplaySub()

        ' Timer1 updates the track bar once a second during playback; Timer2 waits one second
        ' after play starts before grabbing the thumbnail frame.
        Timer1.Interval = 1000
        Timer2.Interval = 1000

    End Sub

    ''' <summary>
    ''' Idle state of the entry panel: editing is off, the list is usable, and SelVideoIdx is -1 so
    ''' that the next SaveBtn click adds a new entry.
    ''' </summary>
    Private Sub EntryInitSub1()
        '---入力項目の初期化
        SelVideoIdx = -1
        Label3.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        wmp.URL = ""
        TrackBar1.Value = 0
        PictureBox4.Image = Nothing
        Panel1.Enabled = True
        SelBtn.Enabled = True
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        OpeBtn.Enabled = False
        StopBtn.Enabled = False
        TrackBar1.Enabled = False
        SaveBtn.Enabled = False
        CancelBtn.Enabled = False
        FlowLayoutPanel1.Enabled = False

    End Sub
    ''' <summary>
    ''' Both the folder and the XML file are named after the date in yyyyMMdd form, and the folder
    ''' is created at once. Each saved entry is then given its control slot, thumbnail, path and
    ''' comment in index order.
    ''' </summary>
    Private Sub frmVideoList_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Dim fNameDate As String = Hizuke.ToString("yyyyMMdd")
        ToolStripStatusLabel1.Text = Hizuke.ToString("yyyy/M/dd") & "の" & ToolStripStatusLabel1.Text

        '---vInfoFolderの設定
        vInfoFolder = VideoInfoFolderPath & fNameDate

        '---vInfoFolderがない場合、作成
        If Not System.IO.Directory.Exists(vInfoFolder) Then
            'ディレクトリを作成する
            System.IO.Directory.CreateDirectory(vInfoFolder)
        End If

        ' videoXmlFile is read by VideoXmlInitializeFunction and VideoXmlReadFunction, and is
        ' later written by doSaveSub.
        videoXmlFile = vInfoFolder & "\" & fNameDate & ".xml"

        '---画像の登録情報を取得する
        If VideoXmlInitializeFunction() Then
            ' The returned count sets how many control slots are built; the parallel arrays are
            ' indexed 0 to count minus 1.
            VideoKensu = VideoXmlReadFunction()

            ' Slots are built in ascending order because LayoutSetSub places each group below the
            ' one before it.
            For i = 0 To VideoKensu - 1

                '---GroupBox1ARrayの場所を確定後インスタンス化するものを全て行う
                If i = 0 Then
                    '---Box1_000を見えるようにする
                    GroupBox1_0.Visible = True
                End If

                '---Box1_,Panel1.Controls(1)から追加されたControlは、Panel1.Controls(),Panel1.Controls(0)には"System.Windows.Forms.HScrollbar"と"System.Windows.Forms.HScrollbar"が
                '---含まれているので注意が必要！！

                '---配列使用するForm上のコントロールの配列の初期化
                controlArrayDefineSub(i)

                '---グループボックスのタイトル設定
                GroupBox1(i).Text = videoTitleArray(i)

                '---画像を表示する
                Try
                    ' The thumbnail is read through a shared read stream and copied, so that the
                    ' image outlives the stream. If it cannot be opened, loadFail is shown instead.
                    Using fs As New IO.FileStream(vInfoFolder & "\" & imgFNameArray(i), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), src As Image = Image.FromStream(fs)
                        ' A missing or unreadable image file falls through to the Catch, so one
                        ' bad thumbnail does not stop the list from loading.
                        PictureBox1(i).Image = New Bitmap(src)
                        ToolTip1.SetToolTip(PictureBox1(i), "クリックすると再生します")
                    End Using
                Catch ex As Exception
                    PictureBox1(i).Image = My.Resources.loadFail
                    ToolTip1.SetToolTip(PictureBox1(i), "動画ファイルが存在しません")
                End Try

                '---動画ファイルパス
                Label1(i).Text = videoPathArray(i)
                ' The Tag holds the video path that PictureBox1_MouseUp opens on click.
                PictureBox1(i).Tag = videoPathArray(i)

                '---動画コメント
                TextBox1(i).Text = Replace(videoCommentArray(i), vbTab, vbCrLf)

                '---PictureBoxとTextBoxのサイズと位置を設定する
                ImageSizeSetSub(i)
                ImagePositionSetSub(i)

                '---レイアウト設定（Panel1 ......Group1 ......PictureBox1 ......etc.)
                LayoutSetSub(i)

            Next
        End If

        ' Count shown in the status bar; doAddSub and Button2_MouseClick refresh it the same way.
        tsLabel1.Text = "登録 " & VideoKensu & "件"

        ' From here on, edits to the title and comment boxes enable SaveBtn.
        LoadSw = True

    End Sub

    ''' <summary>
    ''' Paints the form background as a gradient between the theme colours on every repaint.
    ''' </summary>
    Public Sub frmVideoInput_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim g As New TRZR_ClassLibrary.Gradation
        g.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)

    End Sub

    Public Sub StatuStrip1_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip1.Paint
        Dim g As New TRZR_ClassLibrary.Gradation
        g.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    Public Sub StatuStrip2_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip2.Paint
        Dim g As New TRZR_ClassLibrary.Gradation
        g.ControlGradation(StatusStrip2, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
    End Sub

    ''' <summary>
    ''' A full form repaint on scroll keeps the gradient background from leaving trails behind the
    ''' scrolled groups.
    ''' </summary>
    Private Sub Panel1_Scroll(sender As Object, e As ScrollEventArgs) Handles Panel1.Scroll
        '---スクロールバー描画時の残像をなくす
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Closing is refused while playing, then unsaved changes are confirmed, then the window bounds
    ''' are stored and any open help window is closed.
    ''' </summary>
    Private Sub frmVideoList_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '---再生中の時はウィンドウを閉じることができないようにする
        If StopBtn.Enabled Then
            ' StopBtn is enabled only while playback is running or paused, so it serves as the
            ' playing flag here.
            MsgBox("再生中のためウィンドウを閉じることはできません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            e.Cancel = True
            Exit Sub

        End If

        '---保存で終了していない場合はMsgBoxを表示する
        If tsSave.Enabled And Not SaveFlag Then
            ' Saving through the toolbar sets SaveFlag before Close, so that route never shows
            ' this prompt.
            If MsgBox("更新されている可能性があります。保存せずに終了してもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        '---Windowサイズを保存する
        WindowSizeRestoreSaveSub("save")

        '---必要により写真用フォルダを削除する
        Try
            ' Shown always creates the day's folder, so it is removed here when no entry exists
            ' and none is saved. Failures are ignored so that closing still goes ahead.
            If VideoKensu = 0 And Not IO.File.Exists(videoXmlFile) Then
                IO.Directory.Delete(vInfoFolder, True)
            End If
        Catch ex As Exception

        End Try


        ' Only the first form named frmHelp is closed; the loop then stops.
        For Each frm As Form In Application.OpenForms
            '---Helpが開かれていたら、閉じる
            If frm.Name = "frmHelp" Then
                frm.Close()
                Exit For
            End If
        Next

    End Sub

    Private Sub frmVideoList_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '---ESCキーでWindowを閉じる
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both boxes share this handler; SaveBtn is enabled only when the entry boxes are editable,
    ''' and not while the player has them disabled.
    ''' </summary>
    Private Sub TextBox2_3_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged, TextBox3.TextChanged
        '---真に変更された時（Loadの時にも実施されるので）だけ処理する
        If LoadSw Then
            If TextBox2.Enabled Then SaveBtn.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives the hand cursor over the three toolbar items; ToolStrip1_MouseEnter_ToolTip handles
    ''' the same events for the balloon tip.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsClose.MouseEnter, tsSave.MouseEnter, tsHelp.MouseEnter
        Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsClose.MouseLeave, tsSave.MouseLeave, tsHelp.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The save item writes everything and then closes, so the Closing prompt is skipped because
    ''' SaveFlag is already True.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsSave"

                ' Must run before Close so that SaveFlag is set when Closing checks it.
                doSaveSub()

                Me.Close()


            Case "tsClose"

                Me.Close()


            Case "tsHelp"
                Dim frmHelp As New TRZR_Help.NX.frmHelp

                '---ローカルファイルaddressを設定する
                frmHelp.cmdLinkAddress = "Input.htm#0035"
                frmHelp.Show(Me)
        End Select

    End Sub

    '---Xmlファイルの書き込みサブrutine
    Private Sub doSaveSub()
        '---保存前に既存ファイルのファイル属性を変更
        If System.IO.File.Exists(videoXmlFile) Then
            ' Setting Normal then Archive clears a read-only flag, so the write that follows can
            ' overwrite the file.
            System.IO.File.SetAttributes(videoXmlFile, System.IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(videoXmlFile, System.IO.FileAttributes.Archive)
        End If

        '---動画の情報ファイルの保存
        If VideoKensu > 0 Then
            ' Only XML errors are caught here; a failure while writing an image is not handled in
            ' this block.
            Try
                VideoXmlWriteSub()

                ' Every jpg and png in the folder is removed first, so thumbnails of deleted
                ' entries do not stay behind; the images on screen are in-memory copies and
                ' survive the deletion.
                For Each fName As String In IO.Directory.GetFiles(vInfoFolder)
                    If IO.Path.GetExtension(fName).ToLower = ".jpg" Or IO.Path.GetExtension(fName).ToLower = ".png" Then
                        System.IO.File.Delete(fName)
                    End If
                Next

                ' Each thumbnail is written in the format given by the extension of its stored
                ' file name; a name with any other extension is skipped.
                For i As Integer = 0 To VideoKensu - 1
                    If IO.Path.GetExtension(imgFNameArray(i)).ToLower = ".jpg" Then
                        SaveImageSub(PictureBox1(i).Image, vInfoFolder & "\" & imgFNameArray(i))
                    ElseIf IO.Path.GetExtension(imgFNameArray(i)).ToLower = ".png" Then
                        Using fs As New IO.FileStream(vInfoFolder & "\" & imgFNameArray(i), IO.FileMode.Create)
                            PictureBox1(i).Image.Save(fs, System.Drawing.Imaging.ImageFormat.Png)
                        End Using
                    End If
                Next
            Catch ex As System.Xml.XmlException
                MsgBox("動画用XMLファイルの更新の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            End Try
        Else
            '---写真に一枚もない場合は、ファイルは削除し写真用フォルダも削除
            System.IO.File.Delete(videoXmlFile)

            ' With no entries left, the XML file, the thumbnails and then the whole folder are
            ' removed.
            For Each fName As String In IO.Directory.GetFiles(vInfoFolder)
                If IO.Path.GetExtension(fName).ToLower = ".jpg" Or IO.Path.GetExtension(fName).ToLower = ".png" Then
                    System.IO.File.Delete(fName)
                End If
            Next

            '---vInfoFolderを削除する
            IO.Directory.Delete(vInfoFolder, True)
        End If

        ' SaveFlag is set even when the XML write failed and its error was shown.
        SaveFlag = True

    End Sub
    ''' <summary>
    ''' Picks a video file for a new entry or as a replacement for the entry being edited, starts a
    ''' silent play to capture its thumbnail, then rejects a file name that another entry already
    ''' uses.
    ''' </summary>
    Private Sub SelBtn_Click(sender As Object, e As EventArgs) Handles SelBtn.Click

        Dim NewVideoFName As String
        Dim dupl As Boolean = False
        '---OpenFileDialogクラスのインスタンスを作成
        Using ofd As New OpenFileDialog()

            ofd.AddExtension = True
            '存在しないファイル名が指定されたとき警告を表示する
            ofd.CheckFileExists = True
            '存在しないパスが指定されたとき警告を表示する
            ofd.CheckPathExists = True

            '[ファイルの種類]ボックスに表示されるフィルタを設定する
            ofd.Filter = "動画ファイル (*.mov;*.wmv;*.mpg;*.mpeg;*.mp4)|*.mov;*.wmv;*.mpg;*.mpeg;*.mp4|すべてのファイル(*.*)|*.*"

            '[ファイルの種類]ボックスに表示されるフィルタのインデックスを設定
            ofd.FilterIndex = 1

            '[ファイル名]に表示される初期ディレクトリを指定
            ofd.InitialDirectory = ""

            ofd.Multiselect = False

            ofd.ReadOnlyChecked = False

            If ofd.ShowDialog() = DialogResult.OK Then
                '選択したファイルのフルパスを表示する


                VideoFilePath = ofd.FileName
                ' Duplicates are compared by file name with extension, not by full path, so
                ' clip.mp4 from two folders counts as a duplicate.
                NewVideoFName = IO.Path.GetFileName(ofd.FileName)
                Label3.Text = ofd.FileName
                TextBox2.Text = IO.Path.GetFileNameWithoutExtension(ofd.FileName)
                TextBox2.Select()
                TextBox2.SelectionStart = TextBox2.Text.Length
                TextBox3.Text = ""
                ToolTip1.SetToolTip(Label3, ofd.FileName)

                '---修正時に保存がまだされていない状態を保持する
                If SelVideoIdx = -1 Then
                    ' In edit mode Button1_MouseClick has already stored this state, so it is
                    ' stored here only when adding.
                    tsSaveEnabledSave = tsSave.Enabled
                    tsSave.Enabled = False
                End If

                '---------------------------追加時、画面をクリアする！！----------------------
                EntryInitSub2()

                SaveBtn.Enabled = True

                '---------------------------------------------------------------------------
                '---PictureBox4にキャプチャする
                Timer2.Start()
                ' Timer2 was started just before play; one second later it pauses the player and
                ' takes the visible frame as the thumbnail.
                wmp.URL = VideoFilePath
                wmp.settings.volume = 0
                wmp.Ctlcontrols.play()

                ' When adding, every entry is checked; when editing, the entry's own slot is
                ' skipped, so keeping the same file is allowed.
                Select Case SelVideoIdx
                    Case -1

                        '---同名ビデオをチェック
                        For i = 0 To VideoKensu - 1
                            If NewVideoFName = videoNameArray(i) Then
                                dupl = True
                                Exit For
                            End If
                        Next
                    Case Else
                        For i = 0 To VideoKensu - 1
                            If i = SelVideoIdx Then

                            Else
                                If NewVideoFName = videoNameArray(i) Then
                                    dupl = True
                                    Exit For
                                End If
                            End If
                        Next
                End Select

                ' On a duplicate the panel is reset and the toolbar save state is put back as it
                ' was before the pick.
                If dupl Then
                    MsgBox("同名のビデオがあるため登録できません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                    EntryInitSub1()
                    tsSave.Enabled = tsSaveEnabledSave
                    Exit Sub
                End If

            End If

        End Using
    End Sub

    ''' <summary>
    ''' Puts the entry panel into edit state and locks the list so that no other entry can be picked
    ''' until save or cancel.
    ''' </summary>
    Private Sub EntryInitSub2()
        Panel1.Enabled = False
        ' While adding, the file is already chosen so the picker is disabled; while editing it
        ' stays enabled so the video can be replaced.
        SelBtn.Enabled = IIf(SelVideoIdx = -1, False, True)
        CancelBtn.Enabled = True
        FlowLayoutPanel1.Enabled = True
        '---入力項目の初期化
        TextBox2.Enabled = True
        TextBox3.Enabled = True
        TrackBar1.Value = 0
        TrackBar1.Enabled = False
    End Sub

    ''' <summary>
    ''' Drops the pending input without touching the arrays and restores the toolbar save state from
    ''' before the edit began.
    ''' </summary>
    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        EntryInitSub1()
        tsSave.Enabled = tsSaveEnabledSave
    End Sub

    ''' <summary>
    ''' Checks that a file and a title are given, stores the entry as new or as an edit according to
    ''' SelVideoIdx, then resets the panel.
    ''' </summary>
    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        '---タイトル及びコメントに（記号を読み替えてデータファイルとして保存する
        If Label3.Text = "" Then
            MsgBox("動画ファイルを指定して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Exit Sub
        End If

        If TextBox2.Text = "" Then
            MsgBox("タイトルを入力して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Exit Sub
        End If

        ' Ampersand, angle brackets and backslash become their full-width forms in both boxes, so
        ' the text stored in the arrays holds none of these half-width characters.
        TextBox2.Text = TextBox2.Text.Replace("&", "＆").Replace("<", "＜").Replace(">", "＞").Replace("\", "￥")
        TextBox3.Text = TextBox3.Text.Replace("&", "＆").Replace("<", "＜").Replace(">", "＞").Replace("\", "￥")

        ' SelVideoIdx is -1 after EntryInitSub1 and is set to a slot index only by
        ' Button1_MouseClick.
        If SelVideoIdx = -1 Then
            '---新規写真の場合
            doAddSub()
        Else
            '---修正写真の場合
            doMainteSub()
        End If

        ' Marks unsaved changes, which both enables the toolbar save and arms the Closing prompt.
        tsSave.Enabled = True

        '-----入力項目の初期化
        EntryInitSub1()
    End Sub

    ''' <summary>
    ''' Appends a slot at index VideoKensu and fills it from the entry panel; the count must rise
    ''' first, because controlArrayDefineSub sizes the control arrays to that index.
    ''' </summary>
    Private Sub doAddSub()

        If VideoKensu = 0 Then
            '---Box1_000を見えるようにする
            GroupBox1_0.Visible = True
        End If

        '---VideoKensuの加算
        VideoKensu = VideoKensu + 1

        '---配列使用するForm上のコントロールの配列の初期化
        controlArrayDefineSub(VideoKensu - 1)

        ' The slot shares the captured image object with PictureBox4 instead of copying it.
        PictureBox1(VideoKensu - 1).Image = PictureBox4.Image
        GroupBox1(VideoKensu - 1).Text = TextBox2.Text
        Label1(VideoKensu - 1).Text = VideoFilePath
        PictureBox1(VideoKensu - 1).Tag = VideoFilePath
        TextBox1(VideoKensu - 1).Text = TextBox3.Text

        '---レイアウト設定
        LayoutSetSub(VideoKensu - 1)

        '---イメージおよびテキストボックスのサイズ設定
        ImageSizeSetSub(VideoKensu - 1)

        '---イメージのポジションの設定
        ImagePositionSetSub(VideoKensu - 1)

        '---Array数の変更
        ReDim Preserve videoNameArray(VideoKensu - 1)
        ' The data arrays grow by one to match the new control slot, keeping every array at
        ' VideoKensu elements.
        ReDim Preserve videoPathArray(VideoKensu - 1)
        ReDim Preserve imgFNameArray(VideoKensu - 1)
        ReDim Preserve videoTitleArray(VideoKensu - 1)
        ReDim Preserve videoCommentArray(VideoKensu - 1)

        '---情報を記録
        videoNameArray(VideoKensu - 1) = IO.Path.GetFileName(VideoFilePath)
        videoPathArray(VideoKensu - 1) = VideoFilePath
        ' The Tag is the video's base name with .png, set by Timer2_Tick or Button1_MouseClick, so
        ' doSaveSub writes a new entry's thumbnail as PNG.
        imgFNameArray(VideoKensu - 1) = PictureBox4.Tag
        videoTitleArray(VideoKensu - 1) = TextBox2.Text
        ' Line breaks are stored as tabs; Shown turns tabs back into CRLF when it fills the list.
        videoCommentArray(VideoKensu - 1) = TextBox3.Text.Replace(vbCrLf, vbTab)


        tsLabel1.Text = "登録 " & VideoKensu & "件"


    End Sub
    ''' <summary>
    ''' Overwrites slot SelVideoIdx in place; the group's position does not change, so only the
    ''' thumbnail size and centring are redone.
    ''' </summary>
    Private Sub doMainteSub()
        PictureBox1(SelVideoIdx).Image = PictureBox4.Image
        GroupBox1(SelVideoIdx).Text = TextBox2.Text
        Label1(SelVideoIdx).Text = VideoFilePath
        PictureBox1(SelVideoIdx).Tag = VideoFilePath
        TextBox1(SelVideoIdx).Text = TextBox3.Text
        ' Size before position, because ImagePositionSetSub centres using the size set here.
        ImageSizeSetSub(SelVideoIdx)
        ImagePositionSetSub(SelVideoIdx)

        '---該当イベント情報を更新
        videoNameArray(SelVideoIdx) = IO.Path.GetFileName(VideoFilePath)
        videoPathArray(SelVideoIdx) = VideoFilePath
        imgFNameArray(SelVideoIdx) = PictureBox4.Tag
        videoTitleArray(SelVideoIdx) = TextBox2.Text
        videoCommentArray(SelVideoIdx) = TextBox3.Text.Replace(vbCrLf, vbTab)

        tsSave.Enabled = True

    End Sub

    '---修正イベント
    Private Sub Button1_MouseClick(sender As Object, e As MouseEventArgs)

        ' The last three characters of the button name are the slot number, which is converted to
        ' Integer implicitly; for example Button1_012 gives 12 and the designer Button1_000 gives
        ' 0.
        SelVideoIdx = Microsoft.VisualBasic.Right(DirectCast(sender, Button).Name, 3)

        VideoFilePath = Label1(SelVideoIdx).Text

        '---修正時に保存がまだされていない状態を保持する
        tsSaveEnabledSave = tsSave.Enabled
        tsSave.Enabled = False

        Label3.Text = Label1(SelVideoIdx).Text

        TextBox2.Text = videoTitleArray(SelVideoIdx)
        TextBox2.Select()
        TextBox2.SelectionStart = TextBox2.Text.Length
        TextBox3.Text = TextBox1(SelVideoIdx).Text
        '---画像を表示する
        PictureBox4.Image = PictureBox1(SelVideoIdx).Image
        PictureBox4.Tag = imgFNameArray(SelVideoIdx)

        '---写真選択ボタンはクリックできないようにする
        EntryInitSub2()
        SaveBtn.Enabled = False

        OpeBtn.Enabled = False

        ' With an existing file the player runs silently and Timer2 takes a fresh thumbnail; if
        ' the file is gone only a message is shown and the stored thumbnail stays in PictureBox4.
        If VideoFilePath <> "" Then
            If IO.File.Exists(VideoFilePath) Then
                wmp.URL = VideoFilePath
                wmp.settings.volume = 0
                wmp.Ctlcontrols.play()
                Timer2.Start()
            Else
                MsgBox("動画ファイルが存在しません。確認して下さい" & vbCrLf & VideoFilePath, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            End If
        Else
            ' No path stored, so nothing is loaded and the player is just paused.
            wmp.Ctlcontrols.pause()
        End If


    End Sub

    '---削除イベント
    Private Sub Button2_MouseClick(sender As Object, e As MouseEventArgs)
        ' Asks first, then closes the gap by moving every later entry up one slot, shrinks the
        ' count and frees the last slot.
        Dim Answer As MsgBoxResult

        Answer = MsgBox("選択した動画情報を削除してもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo, "徒然Diary.NX")

        If Answer = MsgBoxResult.No Then
            Exit Sub
        End If

        '---PictureBoxのIndexを取得する。
        SelVideoIdx = Microsoft.VisualBasic.Right(DirectCast(sender, Button).Name, 3)

        '選択の場所が登録数より少ない場合は、控え配列を利用する
        If SelVideoIdx < VideoKensu - 1 Then
            ' For example, deleting slot 1 of 4 copies slot 2 into 1 and slot 3 into 2; slot 3 is
            ' then surplus and is removed below.
            For i = SelVideoIdx + 1 To VideoKensu - 1
                GroupBox1(i - 1).Text = GroupBox1(i).Text
                PictureBox1(i - 1).Image = PictureBox1(i).Image
                PictureBox1(i - 1).Tag = PictureBox1(i).Tag
                PictureBox1(i - 1).Size = PictureBox1(i).Size
                PictureBox1(i - 1).Location = PictureBox1(i).Location
                ImagePositionSetSub(i - 1)
                Label1(i - 1).Text = Label1(i).Text
                TextBox1(i - 1).Text = TextBox1(i).Text

                '---該当イベント情報の残った分をコピー
                videoNameArray(i - 1) = videoNameArray(i)
                imgFNameArray(i - 1) = imgFNameArray(i)
                videoTitleArray(i - 1) = videoTitleArray(i)
                videoPathArray(i - 1) = videoPathArray(i)
                videoCommentArray(i - 1) = videoCommentArray(i)

            Next i
        End If

        ' After this, VideoKensu is also the index of the surplus slot.
        VideoKensu = VideoKensu - 1

        ' If entries remain, the surplus last slot's controls are disposed and every array shrinks
        ' to the new count. If the only entry was deleted, slot 0 is the set of designer controls,
        ' and these are hidden instead and kept for the next add, whose controlArrayDefineSub
        ' attaches their handlers again.
        If VideoKensu > 0 Then
            '---控え位置のコントロール開放
            GroupBox1(VideoKensu).Dispose()
            Button1(VideoKensu).Dispose()
            Button2(VideoKensu).Dispose()
            PictureBox1(VideoKensu).Dispose()
            Label1(VideoKensu).Dispose()
            TextBox1(VideoKensu).Dispose()
            ReDim Preserve GroupBox1(VideoKensu - 1)
            ReDim Preserve Button1(VideoKensu - 1)
            ReDim Preserve Button2(VideoKensu - 1)
            ReDim Preserve PictureBox1(VideoKensu - 1)
            ReDim Preserve Label1(VideoKensu - 1)
            ReDim Preserve TextBox1(VideoKensu - 1)
            ReDim Preserve videoNameArray(VideoKensu - 1)
            ReDim Preserve videoPathArray(VideoKensu - 1)
            ReDim Preserve imgFNameArray(VideoKensu - 1)
            ReDim Preserve videoTitleArray(VideoKensu - 1)
            ReDim Preserve videoCommentArray(VideoKensu - 1)


        Else
            '---唯一一枚の場合は初期位置のコントロールを隠す
            GroupBox1(0).Visible = False

            '---初期位置のコントロールのイベントを外す
            RemoveHandler PictureBox1(0).MouseEnter, AddressOf PictureBox1_MouseEnter
            RemoveHandler PictureBox1(0).MouseLeave, AddressOf PictureBox1_MouseLeave
            RemoveHandler PictureBox1(0).MouseUp, AddressOf PictureBox1_MouseUp
            RemoveHandler TextBox1(0).GotFocus, AddressOf TextBox1_GotFocus
            RemoveHandler Button1(0).MouseClick, AddressOf Button1_MouseClick
            RemoveHandler Button2(0).MouseClick, AddressOf Button2_MouseClick

        End If

        '---Kensu表示
        tsLabel1.Text = "登録 " & VideoKensu & "件"

        tsSave.Enabled = True

        '-----入力項目の初期化
        EntryInitSub1()

    End Sub
    ''' <summary>
    ''' Run and Restart both start audible playback and lock editing; Pause stops it and unlocks
    ''' editing, leaving the state at Restart so the next click carries on from the same place.
    ''' </summary>
    Private Sub OpeBtn_Click(sender As Object, e As EventArgs) Handles OpeBtn.Click
        Select Case OpeBtnImage
            Case "Run"
                Timer1.Start()
                OpeBtn.Image = My.Resources.PauseBtn
                OpeBtnImage = "Pause"
                ToolTip1.SetToolTip(OpeBtn, "再生を一時停止する")
                StopBtn.Enabled = True
                TrackBar1.Enabled = True
                ' SaveBtn's current state is kept so that Pause or Stop can restore it.
                SaveBtnSave = SaveBtn.Enabled
                SaveBtn.Enabled = False
                TextBox2.Enabled = False
                TextBox3.Enabled = False
                FlowLayoutPanel1.Enabled = False
                ' Volume 50 is used for real playback; the thumbnail preview plays at volume 0.
                wmp.settings.volume = 50
                wmp.Ctlcontrols.play()
            ' The Pause image is swapped back to the Run image, but the state becomes Restart so
            ' the next click does not reset the position.
            Case "Pause"
                Timer1.Stop()
                OpeBtnImage = "Restart"
                ToolTip1.SetToolTip(OpeBtn, "再開する")
                StopBtn.Enabled = True
                SaveBtn.Enabled = SaveBtnSave
                wmp.Ctlcontrols.pause()
                OpeBtn.Image = My.Resources.RunBtn
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                FlowLayoutPanel1.Enabled = True
                TextBox2.Select()
                TextBox2.SelectionStart = TextBox2.Text.Length
            ' Same steps as Run; the player carries on from where it was paused.
            Case "Restart"
                Timer1.Start()
                OpeBtn.Image = My.Resources.PauseBtn
                OpeBtnImage = "Pause"
                ToolTip1.SetToolTip(OpeBtn, "再生を一時停止する")
                StopBtn.Enabled = True
                TrackBar1.Enabled = True
                SaveBtnSave = SaveBtn.Enabled
                SaveBtn.Enabled = False
                TextBox2.Enabled = False
                TextBox3.Enabled = False
                FlowLayoutPanel1.Enabled = False
                wmp.settings.volume = 50
                wmp.Ctlcontrols.play()
        End Select

        TextBox2.Select()

    End Sub
    ''' <summary>
    ''' Stops playback and puts the caret at the end of the title.
    ''' </summary>
    Private Sub StopBtn_Click(sender As Object, e As EventArgs) Handles StopBtn.Click
        doStopSub()
        '---tagデータをコントロールの最後に移動
        TextBox2.Select()
        TextBox2.SelectionStart = TextBox2.Text.Length
    End Sub

    '--- プレイヤーの状態が変化したときのイベント
    Public Sub player_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles wmp.PlayStateChange

        ' State 1 is the stopped state, so the end of a video resets the controls just as StopBtn
        ' does.
        Select Case e.newState
            Case 1 '停止中(wmppsStopped)
                doStopSub()
                '---tagデータをコントロールの最後に移動
                TextBox2.Select()
                TextBox2.SelectionStart = TextBox2.Text.Length
        End Select
    End Sub
    ''' <summary>
    ''' Seeks by the bar's fraction of the media length; with a 200 s video and the bar at 25 of 100
    ''' the position becomes 50 s. Errors, such as no media loaded, are ignored.
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        Try
            wmp.Ctlcontrols.currentPosition = wmp.currentMedia.duration * (TrackBar1.Value / TrackBar1.Maximum)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resets the player and controls to the Run state, then restarts a silent play so that Timer2
    ''' rewinds and recaptures the first frame.
    ''' </summary>
    Private Sub doStopSub()
        Timer1.Stop()
        wmp.Ctlcontrols.stop()
        OpeBtn.Image = My.Resources.RunBtn
        OpeBtnImage = "Run"
        ToolTip1.SetToolTip(OpeBtn, "先頭から再生を開始する")
        TrackBar1.Value = 0
        TrackBar1.Enabled = False
        SaveBtn.Enabled = SaveBtnSave
        StopBtn.Enabled = False
        TextBox2.Enabled = True
        TextBox3.Enabled = True
        FlowLayoutPanel1.Enabled = True

        ' The preview cycle also leaves OpeBtn enabled, after Timer2_Tick.
        Timer2.Start()
        wmp.settings.volume = 0
        wmp.Ctlcontrols.play()
    End Sub
    ''' <summary>
    ''' Moves the bar to match playback, the reverse of TrackBar1_ValueChanged.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' The seek handler is removed while the value is set, so this update does not seek the
            ' player; errors skip the AddHandler, leaving it detached.
            RemoveHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged
            TrackBar1.Value = wmp.Ctlcontrols.currentPosition * TrackBar1.Maximum / wmp.currentMedia.duration
            AddHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One-shot: it stops itself, pauses and rewinds the player, and takes the player's on-screen
    ''' area as the new thumbnail in PictureBox4.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        wmp.Ctlcontrols.pause()
        wmp.Ctlcontrols.currentPosition = 0
        TrackBar1.Value = 0
        TrackBar1.Enabled = False
        OpeBtn.Enabled = True
        StopBtn.Enabled = False
        ' The capture copies screen pixels, so it needs the player to be visible and not covered
        ' when the timer fires.
        Dim cap As New Bitmap(wmp.Width, wmp.Height)
        Dim gC As Graphics = Graphics.FromImage(cap)
        Dim tPos As Point
        ' The screen point assumes wmp sits inside GroupBox2, which sits directly on the form.
        tPos = PointToScreen(New Point(GroupBox2.Left + wmp.Left, GroupBox2.Top + wmp.Top))
        gC.CopyFromScreen(tPos, New Point(0, 0), cap.Size)
        Me.PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox4.Image = New Bitmap(cap)
        ' For example, clip.mp4 gives the thumbnail name clip.png, which doAddSub and doMainteSub
        ' copy into imgFNameArray.
        PictureBox4.Tag = IO.Path.GetFileNameWithoutExtension(VideoFilePath) & ".png"
        gC.Dispose()
        cap.Dispose()

    End Sub

    ''' <summary>
    ''' Resizes slot Idx's thumbnail box to fit its image within the fixed slot size; the fitting
    ''' itself is done by the library call.
    ''' </summary>
    Private Sub ImageSizeSetSub(ByVal Idx As Integer)

        Dim p As New TRZR_ClassLibrary.PhotoSizeFit
        p.PhotoSizeFit(PictureBox1(Idx).Image, PictureBox1(Idx), PicBox1Width, PicBox1Height)

    End Sub

    ''' <summary>
    ''' Centres the thumbnail inside the fixed slot and lays two 4-pixel strips, scaled by DPI,
    ''' along its right and bottom edges, each offset by 4 pixels.
    ''' </summary>
    Private Sub ImagePositionSetSub(ByVal Idx As Integer)

        ' For example, a slot 160 wide at left 10 holding a 120-wide image puts the image at left
        ' 30.
        PictureBox1(Idx).Location = New Point((PicBox1Width - PictureBox1(Idx).Width) / 2 + PicBox1Left,
                                              (PicBox1Height - PictureBox1(Idx).Height) / 2 + PicBox1Top)
        PictureBox2(Idx).Visible = True
        ' Strips follow the thumbnail's new bounds, so this must run after ImageSizeSetSub and
        ' again whenever the thumbnail moves.
        PictureBox2(Idx).Location = New Point(PictureBox1(Idx).Right, PictureBox1(Idx).Top + 4 * perDPIY)
        PictureBox2(Idx).Size = New Size(4 * perDPIX, PictureBox1(Idx).Height)
        PictureBox3(Idx).Visible = True
        PictureBox3(Idx).Location = New Point(PictureBox1(Idx).Left + 4 * perDPIX, PictureBox1(Idx).Bottom)
        PictureBox3(Idx).Size = New Size(PictureBox1(Idx).Width - 4 * perDPIX, 4 * perDPIY)

    End Sub

    ''' <summary>
    ''' Slot 0 keeps its designer position; each later group is placed 8 DPI-scaled pixels below the
    ''' bottom of the one before it.
    ''' </summary>
    Private Sub LayoutSetSub(ByVal Idx As Integer)

        '-GroupBoxの場所設定
        If Idx > 0 Then
            ' The slot before must already be placed, so slots are laid out in ascending index
            ' order.
            GroupBox1(Idx).Location = New Point(GroupBox1(0).Left, GroupBox1(Idx - 1).Bottom + 8 * perDPIY)
        End If

    End Sub

    ''' <summary>
    ''' restore reads the bounds from the settings store, defaulting top and left to 100 and size to
    ''' the designer size; save writes them back.
    ''' </summary>
    Private Sub WindowSizeRestoreSaveSub(ByVal RestoreSave As String)

        Select Case RestoreSave
            Case "restore"
                Me.Top = GetSetting("TorbeRa.NP", "VideoInfo", "MeTop", 100)
                Me.Left = GetSetting("TorbeRa.NP", "VideoInfo", "MeLeft", 100)
                Me.Width = GetSetting("TorbeRa.NP", "VideoInfo", "MeWidth", Me.Width)
                Me.Height = GetSetting("TorbeRa.NP", "VideoInfo", "MeHeight", Me.Height)
            Case "save"
                ' Bounds are stored only in the Normal state, so a maximized or minimized window
                ' does not overwrite the saved size.
                Select Case Me.WindowState
                    Case FormWindowState.Normal

                        SaveSetting("TorbeRa.NP", "VideoInfo", "MeTop", Me.Top)
                        SaveSetting("TorbeRa.NP", "VideoInfo", "MeLeft", Me.Left)
                        SaveSetting("TorbeRa.NP", "VideoInfo", "MeWidth", Me.Width)
                        SaveSetting("TorbeRa.NP", "VideoInfo", "MeHeight", Me.Height)
                End Select
        End Select

    End Sub


    '---画像保存時quality設定できるように
    Public Sub SaveImageSub(ByVal objImage As Image, ByVal photoFilePath As String)
        ' 保存時に既存ファイルのファイル属性を変更
        If System.IO.File.Exists(photoFilePath) Then
            ' The attribute reset lets a read-only thumbnail file be overwritten.
            System.IO.File.SetAttributes(photoFilePath, System.IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(photoFilePath, System.IO.FileAttributes.Archive)
        End If

        'JPEGのエンコーダを取得する
        Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")
        ' Without a JPEG encoder a message is shown and no file is written.
        If Not myImageCodecInfo Is Nothing Then
            'エンコーダのパラメータを作成する
            Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters()
            ' The quality parameter takes picQuality, where a lower value gives a smaller, lossier
            ' file.
            myEncoderParameters.Param(0) = _
                New System.Drawing.Imaging.EncoderParameter( _
                    System.Drawing.Imaging.Encoder.Quality, picQuality)
            '導出オブジェクトをファイル保存処理へ
            Using fs As New IO.FileStream(photoFilePath, IO.FileMode.Create)
                objImage.Save(fs, myImageCodecInfo, myEncoderParameters)
            End Using
        Else
            MsgBox("Jpegのエンコーダが存在しないため保存することができません。" & vbCrLf & photoFilePath, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Exit Sub
        End If

    End Sub
    '画像を保存する際の圧縮率の設定に使用
    Public Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        ' Returns the first installed encoder whose MIME type matches exactly, or Nothing when
        ' there is none.
        Dim j As Integer
        '導出オブジェクトを作成する
        Dim encoders As System.Drawing.Imaging.ImageCodecInfo()
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Grows every control array to hold index Idx. Slot 0 is bound to the designer controls; any
    ''' other slot gets new controls copied from slot 0, with the same handlers attached.
    ''' </summary>
    Private Sub controlArrayDefineSub(ByVal Idx As Integer)

        ' Preserve keeps the existing slots; callers call this with the next index in turn, so no
        ' slot is left empty.
        ReDim Preserve GroupBox1(Idx), PictureBox1(Idx), PictureBox2(Idx), PictureBox3(Idx), Label1(Idx), TextBox1(Idx), Button1(Idx), Button2(Idx)
        ' Slot 0 reuses the designer controls, so deleting the last entry only hides them, and
        ' they are bound again here when a new entry is added.
        If Idx = 0 Then '最初のコントロールはデザインする
            GroupBox1(0) = GroupBox1_0
            PictureBox1(0) = PictureBox1_000
            PictureBox1(0).Name = "PictureBox1_000"
            PictureBox1(0).SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox1(0).BorderStyle = BorderStyle.None
            ToolTip1.SetToolTip(PictureBox1(0), "クリックすると再生します")
            AddHandler PictureBox1(0).MouseEnter, AddressOf PictureBox1_MouseEnter
            AddHandler PictureBox1(0).MouseLeave, AddressOf PictureBox1_MouseLeave
            AddHandler PictureBox1(0).MouseUp, AddressOf PictureBox1_MouseUp
            Label1(0) = Label1_0
            TextBox1(0) = TextBox1_0
            TextBox1(0).BorderStyle = BorderStyle.None
            TextBox1(0).ShortcutsEnabled = False
            TextBox1(0).Font = New Font(TextBox1(0).Font.Name,
                                         CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")))
            AddHandler TextBox1(0).GotFocus, AddressOf TextBox1_GotFocus
            Button1(0) = Button1_000
            Button2(0) = Button2_000
            AddHandler Button1(0).MouseClick, AddressOf Button1_MouseClick
            AddHandler Button2(0).MouseClick, AddressOf Button2_MouseClick


            PictureBox2(0) = PictureBox2_000
            PictureBox3(0) = PictureBox3_000
        Else
            ' New slots copy size, anchor, colours and font from slot 0; LayoutSetSub sets their
            ' position later.
            GroupBox1(Idx) = New GroupBox()
            GroupBox1(Idx).Size = GroupBox1(0).Size
            GroupBox1(Idx).Anchor = GroupBox1(0).Anchor
            GroupBox1(Idx).BackColor = GroupBox1(0).BackColor
            GroupBox1(Idx).ForeColor = GroupBox1(0).ForeColor
            GroupBox1(Idx).Font = GroupBox1(0).Font
            Panel1.Controls.Add(GroupBox1(Idx))

            PictureBox1(Idx) = New PictureBox()
            GroupBox1(Idx).Controls.Add(PictureBox1(Idx))
            ' The three-digit suffix matches the designer name PictureBox1_000.
            PictureBox1(Idx).Name = "PictureBox1_" & Idx.ToString("000")
            PictureBox1(Idx).SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox1(Idx).BorderStyle = BorderStyle.None
            PictureBox1(Idx).Cursor = Cursors.Hand
            ToolTip1.SetToolTip(PictureBox1(Idx), "クリックすると再生します")
            AddHandler PictureBox1(Idx).MouseEnter, AddressOf PictureBox1_MouseEnter
            AddHandler PictureBox1(Idx).MouseLeave, AddressOf PictureBox1_MouseLeave
            AddHandler PictureBox1(Idx).MouseUp, AddressOf PictureBox1_MouseUp

            PictureBox2(Idx) = New PictureBox()
            PictureBox3(Idx) = New PictureBox()
            PictureBox2(Idx).BackgroundImage = PictureBox2(0).BackgroundImage
            PictureBox3(Idx).BackgroundImage = PictureBox3(0).BackgroundImage
            GroupBox1(Idx).Controls.Add(PictureBox2(Idx))
            GroupBox1(Idx).Controls.Add(PictureBox3(Idx))

            Label1(Idx) = New Label()
            GroupBox1(Idx).Controls.Add(Label1(Idx))
            Label1(Idx).Size = Label1(0).Size
            Label1(Idx).Location = Label1(0).Location
            Label1(Idx).Anchor = Label1(0).Anchor
            Label1(Idx).AutoSize = Label1(0).AutoSize
            Label1(Idx).AutoEllipsis = Label1(0).AutoEllipsis
            Label1(Idx).Font = Label1(0).Font
            Label1(Idx).BackColor = Label1(0).BackColor
            Label1(Idx).BorderStyle = Label1(0).BorderStyle

            TextBox1(Idx) = New TextBox()
            GroupBox1(Idx).Controls.Add(TextBox1(Idx))
            TextBox1(Idx).Size = TextBox1(0).Size
            TextBox1(Idx).Location = TextBox1(0).Location
            TextBox1(Idx).Anchor = TextBox1(0).Anchor
            TextBox1(Idx).Font = TextBox1(0).Font
            TextBox1(Idx).BackColor = TextBox1(0).BackColor
            TextBox1(Idx).ForeColor = TextBox1(0).ForeColor
            TextBox1(Idx).BorderStyle = TextBox1(0).BorderStyle
            TextBox1(Idx).Multiline = TextBox1(0).Multiline
            TextBox1(Idx).ScrollBars = TextBox1(0).ScrollBars
            TextBox1(Idx).BorderStyle = TextBox1(0).BorderStyle
            TextBox1(Idx).ShortcutsEnabled = False
            AddHandler TextBox1(Idx).GotFocus, AddressOf TextBox1_GotFocus

            Button1(Idx) = New Button()
            GroupBox1(Idx).Controls.Add(Button1(Idx))
            ' Button names end in the three-digit slot number that Button1_MouseClick and
            ' Button2_MouseClick read back as the index.
            Button1(Idx).Name = "Button1_" & Idx.ToString("000")
            Button1(Idx).Location = Button1(0).Location
            Button1(Idx).Size = Button1(0).Size
            Button1(Idx).Image = Button1(0).Image
            Button1(Idx).Cursor = Button1(0).Cursor
            If DarkMode Then
                Button1(Idx).BackColor = Button1(0).BackColor
                Button1(Idx).FlatStyle = FlatStyle.Flat
                Button1(Idx).FlatAppearance.BorderSize = 0
            End If
            ' Tooltips are copied from the designer buttons, so only those need a tooltip set in
            ' the designer.
            ToolTip1.SetToolTip(Button1(Idx), ToolTip1.GetToolTip(Button1(0)))
            AddHandler Button1(Idx).MouseClick, AddressOf Button1_MouseClick

            Button2(Idx) = New Button()
            GroupBox1(Idx).Controls.Add(Button2(Idx))
            Button2(Idx).Name = "Button2_" & Idx.ToString("000")
            Button2(Idx).Location = Button2(0).Location
            Button2(Idx).Size = Button2(0).Size
            Button2(Idx).Image = Button2(0).Image
            Button2(Idx).Cursor = Button2(0).Cursor
            If DarkMode Then
                Button2(Idx).BackColor = Button2(0).BackColor
                Button2(Idx).FlatStyle = FlatStyle.Flat
                Button2(Idx).FlatAppearance.BorderSize = 0
            End If
            ToolTip1.SetToolTip(Button2(Idx), ToolTip1.GetToolTip(Button2(0)))
            AddHandler Button2(Idx).MouseClick, AddressOf Button2_MouseClick


        End If
    End Sub

    ''' <summary>
    ''' Gives the form itself the focus whenever the window is activated.
    ''' </summary>
    Private Sub frmVideoList_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'フォームウィンドウをアクティブにする
        Me.Focus()
    End Sub

    ''' <summary>
    ''' The wheel scrolls Panel1 only when the pointer is over it; GetChildAtPoint looks only at the
    ''' form's direct children.
    ''' </summary>
    Private Sub frmVideoList_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        Dim pt As Point = Me.PointToClient(MousePosition)
        Dim c As Control = Me.GetChildAtPoint(pt, GetChildAtPointSkip.None)

        'スクロールバーがマウスカーソル下にある時
        If c Is Panel1 Then
            '現在のスクロール位置を取得する
            Dim scrollPos As Point = Panel1.AutoScrollPosition
            ' AutoScrollPosition reads back negative but is set with positive values, hence the
            ' sign flip. One notch, a Delta of 120, moves the view 12 pixels.
            scrollPos.Y = -scrollPos.Y
            'スクロールする
            'マウスホイール下側（e.Delta < 0 ）の時は down へ
            'マウスホイール上側（e.Delta > 0 ）の時は　up　へ
            scrollPos.Y -= e.Delta / 10
            'スクロール位置を設定する
            Panel1.AutoScrollPosition = scrollPos
        End If
    End Sub

    ''' <summary>
    ''' Resets the caret to the start and hands the focus back to the form, so the list's comment
    ''' boxes do not keep the focus for typing.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs)
        DirectCast(sender, TextBox).SelectionStart = 0
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Swaps the toolbar item tips for a balloon tip on the strip showing the hovered item's text;
    ''' ToolStrip1_MouseMove switches back.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles tsClose.MouseEnter, tsSave.MouseEnter, tsHelp.MouseEnter
        ToolStrip1.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ToolStrip1, sender.tooltiptext)
    End Sub

    ''' <summary>
    ''' Turns the normal item tips back on and clears the strip's balloon tip.
    ''' </summary>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ToolStrip1.ShowItemToolTips = True
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    ''' <summary>
    ''' Every popup of ToolTip1 is given a fixed size of 500 by 50, whatever its text.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        e.ToolTipSize = New Size(500, 50)
    End Sub


    ''' <summary>
    ''' After the modal keyword dialog closes, the keyword file is reread and the links rebuilt, so
    ''' changes made there show at once.
    ''' </summary>
    Private Sub KeywordBtn_Click(sender As Object, e As EventArgs) Handles KeywordBtn.Click
        Dim p As New VelbeVan.NX.frmPhotoKeyWordAdd
        p.ShowDialog()
        PhotoKeywordXmlReadSub()
        KeywordDisplaySub()
        p.Dispose()
    End Sub
    '---写真検索キーワードXMLの読み込みrutineを共通化する
    Private Sub PhotoKeywordXmlReadSub()
        ' A fresh document is made on each call, so when the file does not exist the root below is
        ' Nothing and no links are shown.
        xmlPhotoKeywordDoc = New System.Xml.XmlDocument
        '...ファイルが存在する時だけ処理する
        If System.IO.File.Exists(PhotoKeywordXmlFile) Then
            Try
                ' The file is read as Shift_JIS through an explicit reader.
                Using sr As New System.IO.StreamReader(PhotoKeywordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS")) '...文字コードを明示するとこSHIFT_JISでも読み込める
                    xmlPhotoKeywordDoc.Load(sr)
                End Using
            Catch ex As Exception
                MsgBox("写真検索キーワードXMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")

            End Try

        End If
        ' KeywordDisplaySub reads this root and treats Nothing as having no keywords.
        xmlPhotoKeywordRoot = xmlPhotoKeywordDoc.DocumentElement
    End Sub

    ''' <summary>
    ''' Rebuilds the keyword links: the old ones and their fonts are disposed, then one LinkLabel is
    ''' added per child element of the keyword root.
    ''' </summary>
    Private Sub KeywordDisplaySub()
        FlowLayoutPanel1.SuspendLayout()
        ' Disposing a control removes it from the panel, so the loop always takes index 0 until
        ' the panel is empty.
        Do While FlowLayoutPanel1.Controls.Count > 0
            Dim oldFont As Font = FlowLayoutPanel1.Controls(0).Font
            FlowLayoutPanel1.Controls(0).Dispose()
            ' Each link has its own Font, which is disposed with it; the panel's own font is never
            ' disposed.
            If oldFont IsNot FlowLayoutPanel1.Font Then oldFont.Dispose()
        Loop
        FlowLayoutPanel1.Controls.Clear()
        FlowLayoutPanel1.AutoScroll = True
        If xmlPhotoKeywordRoot Is Nothing Then FlowLayoutPanel1.ResumeLayout() : Exit Sub '写真キーワードXMLファイルがない場合

        'ノード一覧を一個ずつ処理する
        For Each xe As System.Xml.XmlElement In xmlPhotoKeywordRoot.ChildNodes
            ' Each link shows one keyword's inner text; clicking it adds that keyword to the
            ' comment box.
            Dim lnkLbl As New LinkLabel
            lnkLbl.AutoSize = True
            lnkLbl.Cursor = Cursors.Hand
            lnkLbl.LinkBehavior = LinkBehavior.HoverUnderline
            ' Font size comes from the same CmtFontSize setting as the comment boxes, defaulting
            ' to 10.
            lnkLbl.Font = New Font("Meiryo UI",
                                         CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")))
            lnkLbl.Text = xe.InnerText
            lnkLbl.LinkColor = IIf(DarkMode, Color.White, Color.Blue)
            AddHandler lnkLbl.Click, AddressOf LnkLabel_Click
            FlowLayoutPanel1.Controls.Add(lnkLbl)
            FlowLayoutPanel1.Controls(FlowLayoutPanel1.Controls.Count - 1).Anchor = AnchorStyles.None
        Next
        FlowLayoutPanel1.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Adds the keyword to TextBox3 on a left click: it is put in as is when the box is empty or
    ''' ends with a line break, and after a space otherwise, so "beach" then "sunset" gives "beach
    ''' sunset".
    ''' </summary>
    Public Sub LnkLabel_Click(sender As Object, e As MouseEventArgs)
        If e.Button And MouseButtons.Left Then
            If TextBox3.Text = "" Then
                TextBox3.Text = DirectCast(sender, LinkLabel).Text
            Else
                ' After a line break no space is added, so the keyword starts the new line.
                If TextBox3.Text.EndsWith(vbCrLf) Then
                    TextBox3.AppendText(DirectCast(sender, LinkLabel).Text)
                Else
                    TextBox3.AppendText(" " & DirectCast(sender, LinkLabel).Text)
                End If
            End If

            TextBox3.SelectionStart = TextBox3.Text.Length
            TextBox3.Select()

        End If
    End Sub

    ''' <summary>
    ''' A single-line border shows while the pointer is over a thumbnail and goes on MouseLeave.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs)
        DirectCast(sender, PictureBox).BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs)
        DirectCast(sender, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    '---サムネイルをクリックすると動画を再生する
    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs)
        ' Any press that does not include the left button is ignored.
        If (e.Button And MouseButtons.Left) <> MouseButtons.Left Then Exit Sub
        ' The Tag holds the video path, set by Shown, doAddSub or doMainteSub and moved along by
        ' deletion.
        Dim vPath As String = CStr(DirectCast(sender, PictureBox).Tag)
        If IO.File.Exists(vPath) Then
            Try
                ' The file is opened with the shell's default program for its type, outside the
                ' embedded player.
                Process.Start(vPath)
            Catch ex As Exception
                MsgBox("動画ファイルが異常なため、再生することができません" & vbCrLf & vbCrLf & vPath, MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        Else
            MsgBox("該当する動画ファイルが存在しません" & vbCrLf & vbCrLf & vPath, MsgBoxStyle.Critical, "徒然Diary.NX")
        End If
    End Sub



End Class
