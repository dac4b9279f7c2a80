' Edits one video entry. The caller writes the path, thumbnail, thumbnail file name, title and
' comment through the setters before showing the form, and Form1_Load copies them into the
' controls. After the form closes, the caller reads the results back from the controls and checks
' upDateFlagLink, which only doSaveSub sets. When a video is loaded it is played muted, and a
' second later Timer2 pauses it, rewinds it and grabs the player's screen area as the thumbnail.
' OpeBtn cycles through the Run, Pause and Restart states held in OpeBtnImage, doStopSub returns
' it to Run, and keywords read from an XML file appear as links that append themselves to the
' comment.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports System.Xml
Imports System.Linq
Imports TRZR_ClassLibrary

Friend Class frmVideoInput
    '-------------------------------------------
    '   動画取り込み・更新表示 (2015.08.03)
    '-------------------------------------------

    ''↓↓↓データの受け渡しを行なうための宣言↓↓↓
    Private LoadSw As Boolean = False
    Private VideoFilePath As String = ""
    Private VideoImgFName As String
    Private VideoImage As System.Drawing.Image
    Private VideoTitle As String
    Private VideoComment As String

    '再生ボタンの用途
    Private OpeBtnImage As String

    Private PicBox1Left As Integer
    Private PicBox1Top As Integer
    Private PicBox1Width As Integer
    Private PicBox1Height As Integer

    Private PicBox3Left As Integer
    Private PicBox3Top As Integer
    Private PicBox3Width As Integer
    Private PicBox3Height As Integer

    '編集（更新）フラグ
    Private upDateFlag As Boolean = False

    'キーワード
    Dim xmlPhotoKeywordDoc As System.Xml.XmlDocument
    Dim xmlPhotoKeywordRoot As System.Xml.XmlElement
    Private PhotoKeywordXmlFile As String

    ''↑↑↑データの受け渡しを行なうための宣言↑↑↑
    Public Property FilePathLink() As String
        Get
            Return VideoFilePath
        End Get
        Set(ByVal value As String)
            VideoFilePath = value
        End Set
    End Property
    ''' <summary>
    ''' The two sides are asymmetric: the setter only stores VideoImage for Form1_Load, while the
    ''' getter returns whatever PictureBox3 shows now, which Timer2_Tick or SelBtn_Click may have
    ''' replaced. The other Link properties pair their own field and control the same way.
    ''' </summary>
    Public Property imageLink() As Image
        Get
            Return PictureBox3.Image
        End Get
        Set(ByVal value As Image)
            VideoImage = value
        End Set
    End Property
    Public Property imgFileNameLink() As String
        Get
            ' Returns the tag set last, which after a capture is the video's base name plus .png
            ' (trip.mp4 gives trip.png).
            Return PictureBox3.Tag
        End Get
        Set(ByVal value As String)
            VideoImgFName = value
        End Set
    End Property
    Public Property titleLink() As String
        Get
            Return TextBox2.Text
        End Get
        Set(ByVal value As String)
            VideoTitle = value
        End Set
    End Property
    Public Property commentLink() As String
        Get
            Return TextBox3.Text
        End Get
        Set(ByVal value As String)
            VideoComment = value
        End Set
    End Property
    Public ReadOnly Property upDateFlagLink() As Boolean
        Get
            ' True only after doSaveSub has accepted the input and closed the form; closing by any
            ' other route leaves it False.
            Return upDateFlag
        End Get
    End Property

    '保存ボタン使用の有無
    Dim SaveBtnSave As Boolean

    ''' <summary>
    ''' Runs before the form is visible, so playback waits for frmVideoInput_Shown, and the play
    ''' button stays disabled until Timer2_Tick has grabbed a frame.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '動画のパス
        Label3.Text = VideoFilePath

        'イメージ
        PictureBox3.Image = VideoImage

        '画像名
        PictureBox3.Tag = VideoImgFName

        '動画のタイトル
        TextBox2.Text = VideoTitle

        '動画のコメント
        TextBox3.Text = VideoComment

        '再生ボタン
        OpeBtn.Image = My.Resources.RunBtn
        OpeBtnImage = "Run"

        ToolTip1.SetToolTip(OpeBtn, "再生を開始する")
        OpeBtn.Enabled = False

        TrackBar1.BackColor = BaseMiddleColor2
        TrackBar1.Value = 0
        TrackBar1.Enabled = False

        TextBox2.Enabled = True
        TextBox3.Enabled = True

        '枠なし、コントロールなし
        wmp.uiMode = "none"

        'ファイルが変わると自動的に再生してしまう動作を抑止
        wmp.settings.autoStart = False

        wmp.enableContextMenu = False

        ' The registry value is joined directly to the file name, so it must already end with a
        ' path separator for the path to be valid.
        PhotoKeywordXmlFile = GetSetting("TorbeRa.NP", "StartUp", "PATH") & "PhotoKeywordXmlFile.xml"

        StopBtn.Enabled = False
        SaveBtn.Enabled = False

        PicBox1Left = PictureBox1.Left
        PicBox1Top = PictureBox1.Top
        PicBox1Width = PictureBox1.Width
        PicBox1Height = PictureBox1.Height

        PicBox3Left = PictureBox3.Left
        PicBox3Top = PictureBox3.Top
        PicBox3Width = PictureBox3.Width
        PicBox3Height = PictureBox3.Height

        ' Reading must come first, because KeywordDisplaySub builds its links from the
        ' xmlPhotoKeywordRoot set here.
        Call PhotoKeywordXmlReadSub()
        Call KeywordDisplaySub()

        ' Timer1 moves the seek bar once a second during playback; Timer2 fires once, a second
        ' after a muted preview starts, to capture the thumbnail.
        Timer1.Interval = 1000
        Timer2.Interval = 1000

    End Sub
    ''' <summary>
    ''' Starts a muted play so that Timer2_Tick can capture a frame once the video is rendering. A
    ''' stored path whose file is gone leaves the play button disabled and is reported to the user.
    ''' </summary>
    Private Sub frmVideoInput_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If VideoFilePath <> "" Then
            If File.Exists(VideoFilePath) = True Then
                wmp.URL = VideoFilePath
                wmp.settings.volume = 0
                wmp.Ctlcontrols.play()
                Timer2.Start()
            Else
                OpeBtn.Enabled = False
                MsgBox("動画ファイルが存在しません。確認して下さい" & vbCrLf & VideoFilePath,
                        MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            End If
        Else
            wmp.Ctlcontrols.pause()     '動画が読み込まれない不具合対応
        End If

        '文字カーソル位置の設定
        TextBox2.Select()
        TextBox2.SelectionStart = TextBox2.Text.Length

        '読み込み終了フラグセット
        LoadSw = True

    End Sub

    ''' <summary>
    ''' Each paint redraws the gradient on the surface it is given; the form, StatusStrip1 and
    ''' StatusStrip2 pass different last arguments.
    ''' </summary>
    Public Sub frmVideoInput_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        'グラデーション処理
        Dim Grad As New Gradation

        Call Grad.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)

    End Sub

    Public Sub StatusStrip1_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip1.Paint
        'グラデーション処理
        Dim Grad As New Gradation

        Call Grad.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)

    End Sub

    Public Sub StatusStrip2_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip2.Paint
        'グラデーション処理
        Dim Grad As New Gradation

        Call Grad.ControlGradation(StatusStrip2, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 2)

    End Sub

    ''' <summary>
    ''' Closing is refused while OpeBtnImage is Pause, that is, while a video is playing. An enabled
    ''' Save button with upDateFlag still False means unsaved edits, so the user is asked. When
    ''' doSaveSub triggers the close, upDateFlag is already True and no question appears.
    ''' </summary>
    Private Sub frmVideoInput_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        '動画再生中の場合
        If OpeBtnImage = "Pause" Then
            '閉じるのを中止
            MsgBox("再生中のためウィンドウを閉じることはできません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            e.Cancel = True
            Exit Sub
        End If

        If SaveBtn.Enabled = True Then
            '保存前である
            If upDateFlag = False Then
                Dim MsgBoxMsg As String = "データが入力されています。保存せずに閉じてもいいですか？"

                If MsgBox(MsgBoxMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo +
                            MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX") = MsgBoxResult.No Then

                    '閉じるのを中止
                    e.Cancel = True
                Else

                    'YesならCancel指定されていないのでそのまま終了される
                End If
            Else
                'アップデートフラグが立っているのでそのまま終了
            End If
        Else
            'すでに保存されている（アップデート時）なので、そのまま終了されます
        End If
    End Sub

    ''' <summary>
    ''' Shared by the title and comment boxes. Any edit after loading enables Save, even one that
    ''' restores the original text.
    ''' </summary>
    Private Sub TextBox2_3_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged, TextBox3.TextChanged
        If LoadSw = False Then
            Exit Sub
        End If

        'テキストボックスに値があれば、保存ボタンをenableにする
        SaveBtn.Enabled = True

    End Sub
    ''' <summary>
    ''' Picking a file puts a placeholder image and tag in place, enables Save, and plays the video
    ''' muted so that Timer2_Tick soon replaces the placeholder with a captured frame.
    ''' </summary>
    Private Sub SelBtn_Click(sender As Object, e As EventArgs) Handles SelBtn.Click
        Using Ofd As New OpenFileDialog

            Ofd.AddExtension = True
            Ofd.CheckFileExists = True
            Ofd.CheckPathExists = True
            Ofd.Filter = "動画ファイル (*.mov;*.wmv;*.mpg;*.mpeg;*.mp4)|*.mov;*.wmv;*.mpg;*.mpeg;*.mp4|" &
                            "すべてのファイル(*.*)|*.*"
            Ofd.FilterIndex = 1
            Ofd.InitialDirectory = ""     '初期表示するディレクトリ
            Ofd.Multiselect = False      '複数ファイル取り込み
            Ofd.ReadOnlyChecked = False      '読み取り専用チェックの有無

            If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                VideoFilePath = Ofd.FileName

                '動画のパスをLabelに表示
                Label3.Text = Ofd.FileName

                'タイトルの設定がない場合は、ファイル名をセットする
                If TextBox2.Text = "" Then
                    ' Fills only an empty title, using the base name: C:\videos\trip.mp4 gives
                    ' trip.
                    TextBox2.Text = Path.GetFileNameWithoutExtension(Ofd.FileName)
                End If

                TextBox2.Enabled = True
                TextBox3.Enabled = True

                '動画のパスをToolTipに表示
                ToolTip1.SetToolTip(Label3, Ofd.FileName)

                If File.Exists(VideoFilePath) = True Then
                    Timer2.Start()
                    '動画表示域
                    TrackBar1.Value = 0         'シークバー
                    TrackBar1.Enabled = False

                    PictureBox3.Image = My.Resources.wmp
                    PictureBox3.Tag = "wmp.png"
                    SaveBtn.Enabled = True

                    wmp.URL = VideoFilePath
                    wmp.settings.volume = 0
                    wmp.Ctlcontrols.play()

                Else
                    OpeBtn.Enabled = False

                    MsgBox("動画ファイルが存在しません。確認して下さい" & vbCrLf & VideoFilePath,
                            MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                End If

                '文字カーソル位置の設定
                TextBox2.Select()
                TextBox2.SelectionStart = TextBox2.Text.Length

            End If

        End Using
    End Sub

    '閉じる
    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()

    End Sub

    '保存
    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        Call doSaveSub()
    End Sub

    ''' <summary>
    ''' Re-reads the keyword file and rebuilds the links, so changes made to the file since the form
    ''' opened show up.
    ''' </summary>
    Private Sub KeywordBtn_Click(sender As Object, e As EventArgs) Handles KeywordBtn.Click
        Dim temp_frmPhotoKeyword As New VelbeVan.NX.frmPhotoKeyword
        Call PhotoKeywordXmlReadSub()
        Call KeywordDisplaySub()
        temp_frmPhotoKeyword.Dispose()
    End Sub

    ''' <summary>
    ''' Validates the input, rewrites reserved characters and closes. Returning early keeps the form
    ''' open with the data unchanged.
    ''' </summary>
    Private Sub doSaveSub()
        '動画ファイルの指定がない場合
        If Label3.Text = "" Then
            MsgBox("動画ファイルを指定して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Exit Sub
        End If

        '動画のタイトルがない場合
        If TextBox2.Text = "" Then
            MsgBox("タイトルを入力して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Exit Sub
        Else
            ' Each listed ASCII character is swapped for a full-width counterpart (the hash
            ' becomes a sharp sign), so a/b<c> becomes a／b＜c＞. Both boxes get the same treatment,
            ' which also fires TextChanged and keeps Save enabled.
            TextBox2.Text = TextBox2.Text.Replace("|", "｜").Replace("/", "／").Replace("&", "＆").Replace("<", "＜").Replace(">", "＞").Replace("\", "￥")
            TextBox2.Text = TextBox2.Text.Replace("@", "＠").Replace("%", "％").Replace("#", "♯").Replace("?", "？")

            TextBox3.Text = TextBox3.Text.Replace("|", "｜").Replace("/", "／").Replace("&", "＆").Replace("<", "＜").Replace(">", "＞").Replace("\", "￥")
            TextBox3.Text = TextBox3.Text.Replace("@", "＠").Replace("%", "％").Replace("#", "♯").Replace("?", "？")
        End If

        ' Must be set before Close, so that frmVideoInput_FormClosing skips the unsaved-data
        ' prompt and the caller can see that the entry was saved.
        upDateFlag = True

        'ウィンドウを閉じる
        Me.Close()

    End Sub
    ''' <summary>
    ''' Escape goes through Close and therefore through the closing checks. Shift+Enter saves only
    ''' when Save is enabled, and the key press is swallowed either way, so no line break reaches a
    ''' text box.
    ''' </summary>
    Private Sub frmVideoInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape    'ESC
                Me.Close()
            Case Keys.Enter
                If (e.Modifiers And Keys.Shift) = Keys.Shift Then
                    '保存可能であれば
                    If SaveBtn.Enabled = True Then
                        Call doSaveSub()
                    End If
                    e.SuppressKeyPress = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Run starts playback, Pause pauses it and Restart resumes it. Run differs from Restart only
    ''' in also disabling SelBtn, which stays disabled until doStopSub, so no new file can be picked
    ''' mid-playback.
    ''' </summary>
    Private Sub OpeBtn_Click(sender As Object, e As EventArgs) Handles OpeBtn.Click
        Select Case OpeBtnImage
            Case "Run"
                Timer1.Start()
                OpeBtn.Image = My.Resources.PauseBtn
                OpeBtnImage = "Pause"

                ToolTip1.SetToolTip(OpeBtn, "再生を一時停止する")

                SelBtn.Enabled = False      '最初からの再生の場合
                StopBtn.Enabled = True
                TrackBar1.Enabled = True

                ' Keeps the Save button's state so that Pause and doStopSub can restore it after
                ' playback has locked it.
                SaveBtnSave = SaveBtn.Enabled

                SaveBtn.Enabled = False

                TextBox2.Enabled = False
                TextBox3.Enabled = False

                FlowLayoutPanel1.Enabled = False

                ' Playback is audible here, unlike the muted preview used for the thumbnail.
                wmp.settings.volume = 50
                wmp.Ctlcontrols.play()

            Case "Pause"
                ' The Pause branch restores Save from SaveBtnSave and re-enables editing, but
                ' leaves TrackBar1 enabled so the user can seek while paused.
                Timer1.Stop()       '①

                OpeBtnImage = "Restart"

                ToolTip1.SetToolTip(OpeBtn, "再開する")

                StopBtn.Enabled = True
                SaveBtn.Enabled = SaveBtnSave

                wmp.Ctlcontrols.pause()

                OpeBtn.Image = My.Resources.RunBtn

                TextBox2.Enabled = True
                TextBox3.Enabled = True

                FlowLayoutPanel1.Enabled = True

                'Pauseを実行すると、なぜか再生中のトラックバーが０になることがある為、この処理が必要、①も同じ
                TextBox2.Select()
                TextBox2.SelectionStart = TextBox2.Text.Length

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

        '文字カーソル位置の設定
        TextBox2.Select()
    End Sub

    Private Sub StopBtn_Click(sender As Object, e As EventArgs) Handles StopBtn.Click
        Call doStopSub()

        '文字カーソル位置の設定
        TextBox2.Select()
        TextBox2.SelectionStart = TextBox2.Text.Length

    End Sub

    ''' <summary>
    ''' State 1 is the control's stopped state. Handling it resets the buttons and seek bar the same
    ''' way the Stop button does, and every other state change is ignored.
    ''' </summary>
    Public Sub player_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles wmp.PlayStateChange

        Select Case e.newState
            Case 1
                Call doStopSub()

                '文字カーソル位置の設定
                TextBox2.Select()
                TextBox2.SelectionStart = TextBox2.Text.Length

            Case Else
                Exit Sub
        End Select

    End Sub

    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        '時間移動
        Try
            ' Seeks in proportion: with Maximum 100 and a 120 s video, Value 25 gives 25 / 100 *
            ' 120 = 30 s. The / operator divides as Double, so the ratio is not truncated, and
            ' errors such as having no media loaded are swallowed.
            wmp.Ctlcontrols.currentPosition = wmp.currentMedia.duration * (TrackBar1.Value / TrackBar1.Maximum)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Resets the UI to the Run state and starts a new muted preview, so Timer2_Tick pauses the
    ''' player again, rewinds it and re-captures the thumbnail.
    ''' </summary>
    Private Sub doStopSub()
        Timer1.Stop()
        wmp.Ctlcontrols.stop()

        '再生を開始する
        OpeBtn.Image = My.Resources.RunBtn
        OpeBtnImage = "Run"

        ToolTip1.SetToolTip(OpeBtn, "先頭から再生を開始する")

        SelBtn.Enabled = True       '特定の時点から再生を開始できる
        TrackBar1.Value = 0
        TrackBar1.Enabled = False

        SaveBtn.Enabled = SaveBtnSave       '保存時に後付けに対応
        StopBtn.Enabled = False

        TextBox2.Enabled = True
        TextBox3.Enabled = True

        FlowLayoutPanel1.Enabled = True

        Timer2.Start()
        wmp.settings.volume = 0
        wmp.Ctlcontrols.play()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' Detaches the seek handler while the bar follows the player, so this update does not
            ' send the player back to a rounded position. For example, 30 s of 120 s with Maximum
            ' 100 gives Value 25.
            RemoveHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged

            TrackBar1.Value = CInt(wmp.Ctlcontrols.currentPosition * TrackBar1.Maximum / wmp.currentMedia.duration)

            AddHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fires only once because it stops itself. It pauses and rewinds the player and enables the
    ''' play button, then copies the player's on-screen area into PictureBox3 as the thumbnail.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Stop()

        wmp.Ctlcontrols.pause()
        wmp.Ctlcontrols.currentPosition = 0

        '動画表示域
        TrackBar1.Value = 0         'シークバー
        TrackBar1.Enabled = False

        OpeBtn.Enabled = True
        StopBtn.Enabled = False

        'キャプチャー処理
        Dim bmp As Bitmap = New Bitmap(wmp.Width, wmp.Height)
        Dim g As Graphics = System.Drawing.Graphics.FromImage(bmp)

        'キャプチャーするWMPの位置をスクリーン上に変換
        Dim Pointz As Point = Me.PointToScreen(New Point(GroupBox1.Left + wmp.Left, GroupBox1.Top + wmp.Top))

        g.CopyFromScreen(Pointz, New Point(0, 0), bmp.Size)

        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom

        ' A copy is assigned so that bmp and its Graphics object can be disposed right afterwards.
        PictureBox3.Image = New Bitmap(bmp)
        PictureBox3.Tag = Path.GetFileNameWithoutExtension(VideoFilePath) & ".png"
        g.Dispose()
        bmp.Dispose()

    End Sub

    '=====================================
    '   キーワードのXMLをDOMに読み込む
    '=====================================
    Private Sub PhotoKeywordXmlReadSub()
        ' A fresh document is built on every call, so when the file is missing DocumentElement is
        ' Nothing and the panel shows no keywords instead of stale ones.
        xmlPhotoKeywordDoc = New System.Xml.XmlDocument()
        ' With no resolver, external resources the file refers to, such as DTDs or entities, are
        ' not fetched.
        xmlPhotoKeywordDoc.XmlResolver = Nothing

        'xmlファイルが存在していれば、それを読み込む
        If File.Exists(PhotoKeywordXmlFile) = True Then
            'xmlを読み込む場合は、必ず同じエンコード形式でないとエラーになる
            Try

                ' The file is read as Shift_JIS. A file saved in another encoding may fail to
                ' parse and end in the message below.
                Using srTemp As New StreamReader(PhotoKeywordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))


                    xmlPhotoKeywordDoc.Load(srTemp)
                    srTemp.Close()
                End Using

            Catch ex As Exception
                MsgBox("写真検索キーワードXMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")

            End Try
        End If

        '最上位要素(ROOT)を取得
        xmlPhotoKeywordRoot = xmlPhotoKeywordDoc.DocumentElement

    End Sub

    '======================================================================
    '   キーワードの表示（PhotoKeywordXmlFileから読み込まれた情報を表示）
    '======================================================================
    Private Sub KeywordDisplaySub()
        'キーワードウィンドウへの表示
        FlowLayoutPanel1.SuspendLayout()
        ' Controls and their fonts are captured before Clear so they can be disposed. Each link
        ' owns the Font created for it, and only fonts other than the panel's own are disposed, so
        ' the panel's font survives.
        Dim oldCtrls As Control() = FlowLayoutPanel1.Controls.Cast(Of Control)().ToArray()
        Dim oldFonts As Font() = oldCtrls.Select(Function(c) c.Font).ToArray()
        Dim panelFont As Font = FlowLayoutPanel1.Font
        FlowLayoutPanel1.Controls.Clear()
        For i As Integer = 0 To oldCtrls.Length - 1
            oldCtrls(i).Dispose()
            If oldFonts(i) IsNot panelFont Then
                oldFonts(i).Dispose()
            End If
        Next
        FlowLayoutPanel1.AutoScroll = True

        If xmlPhotoKeywordRoot IsNot Nothing Then
            'ROOT直下の要素（noteタグ）を取得
            For Each xmlKeyword As XmlElement In xmlPhotoKeywordRoot.ChildNodes
                Dim TempLnkLbl As LinkLabel

                TempLnkLbl = New LinkLabel()
                TempLnkLbl.AutoSize = True
                TempLnkLbl.Cursor = Cursors.Hand
                TempLnkLbl.LinkBehavior = LinkBehavior.HoverUnderline
                TempLnkLbl.Font = New Font("Meiryo UI", 9)

                TempLnkLbl.Text = xmlKeyword.InnerText

                ' Clicks go to LnkLabel_Click, which reads the mouse button from the event
                ' arguments.
                AddHandler TempLnkLbl.Click, AddressOf LnkLabel_Click

                FlowLayoutPanel1.Controls.Add(TempLnkLbl)
                FlowLayoutPanel1.Controls(FlowLayoutPanel1.Controls.Count - 1).Anchor = AnchorStyles.None
            Next
        End If

        FlowLayoutPanel1.ResumeLayout()

    End Sub

    '------------------------------------------------------------------------------
    'FlowLayoutPanel1にセットされたキーワードがクリックされたときの処理
    '------------------------------------------------------------------------------
    Public Sub LnkLabel_Click(sender As Object, e As MouseEventArgs)
        ' Only a left click appends the keyword, with a space before it unless the comment is
        ' empty: trip plus beach gives trip beach. The change also enables Save through
        ' TextChanged.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            TextBox3.Text &= IIf(TextBox3.Text = "", "", " ") & CType(sender, LinkLabel).Text
            TextBox3.SelectionStart = TextBox3.Text.Length
            TextBox3.Select()
        End If
    End Sub

End Class
