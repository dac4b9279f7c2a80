''' <summary>
''' A modal dialog that shows a photo fitted into a panel and lets the user edit its comment, with
''' keywords from an XML file offered as links that append to the text. The constructor stores the
''' image, file name and comment, then blocks in ShowDialog, so the caller reads updateLink and
''' CommentLink only after New returns. Load fits the picture and fills the text box, and Shown
''' loads the keyword XML and builds the links. SaveBtn.Enabled doubles as the unsaved-edits marker
''' checked on closing, while SaveSub sanitizes the text and sets the update flag.
''' </summary>
Public Class frmComment
    Dim form1ImageSave As Image
    Dim form1FileNameSave, form1CommentSave As String
    Dim updateFlag As Boolean
    Dim mousePoint As Point

    Sub New(ByVal ImageLink As Image, ByVal FileNameLink As String, ByVal CommentLink As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        form1ImageSave = ImageLink
        form1FileNameSave = FileNameLink
        form1CommentSave = CommentLink

        'レジストリ取得
        CommonRegistryGetSub()
        '画面位置復元
        CommonInitializeSub(Me)

        ' The fields above must be set before this call because Load reads them, and New does not
        ' return until the dialog has closed.
        ShowDialog()

    End Sub

    Public ReadOnly Property updateLink As Boolean
        Get
            ' True only after SaveSub ran; discarding edits on close resets it to False.
            updateLink = updateFlag
        End Get
    End Property

    Public ReadOnly Property CommentLink As String
        Get
            ' After a save this is the sanitized text; after discarding on close it is an empty
            ' string.
            CommentLink = TextBox1.Text
        End Get
    End Property

    Private Sub frmComment_Load(sender As Object, e As EventArgs) Handles Me.Load

        'ダークモード
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        '画面変更
        Dim CONTROL_DarkMode As New TALNOREL_ClassLibrary.DarkMode
        '変更ページ呼出
        CONTROL_DarkMode.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseMiddleColor2)


        '#####################################################################################################################
        '写真編集画面（子画面）イベント
        '#####################################################################################################################

        Dim intWidth As Integer

        Dim Photo_SizeFit As New TALNOREL_ClassLibrary.PhotoSizeFit
        intWidth = Me.Panel1.Width
        ' The fit height leaves a DPI-scaled margin, e.g. with perDPIY at 1.5 the picture gets the
        ' panel height minus 30 pixels.
        Photo_SizeFit.PhotoSizeFit(form1ImageSave, PictureBox1, intWidth, CInt(Me.Panel1.Height - 20 * perDPIY)) '高さから20ピクセル引く
        ' Centers the fitted picture, e.g. a 300-wide picture in a 400-wide panel is placed at x =
        ' 50.
        PictureBox1.Location = New Point(CInt((Me.Panel1.Width - Me.PictureBox1.Width) / 2), CInt((Me.Panel1.Height - Me.PictureBox1.Height) / 2))
        PictureBox1.Image = form1ImageSave

        Me.Text = "記念写真／コメント入力（" & System.IO.Path.GetFileName(form1FileNameSave) & "）"

        '文字の大きさ 6-24
        TextBox1.Font = New Font(TextBox1.Font.Name, GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10"))

        ' MaxLength limits typing and pasting only, so the comment assigned below can still exceed
        ' 600 characters.
        TextBox1.MaxLength = 600
        ' Tab characters in the stored comment are shown as line breaks.
        TextBox1.Text = Replace(form1CommentSave, vbTab, vbNewLine)

        TextBox1.ContextMenuStrip = ContextMenuStrip1
        ' Assigning Text above fires TextChanged, which enables SaveBtn, so it is disabled
        ' afterwards so the loaded comment does not count as an edit.
        SaveBtn.Enabled = False

    End Sub

    Private Sub frmComment_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' On failure PhotoKeywordDocCreate has already closed the form, so the caret is placed
        ' only on success.
        If PhotoKeywordDocCreate() = True Then  'キーワードXMLデータロード
            KeywordDisplaySub()
            TextBox1.SelectionStart = TextBox1.Text.Length
            TextBox1.Select()
        End If

    End Sub

    Private Sub frmComment_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled SaveBtn means unsaved edits; SaveSub disables it before closing, so a save
        ' never triggers this prompt.
        If SaveBtn.Enabled = True Then
            If MsgBox("コメントが入力されています。保存しないで閉じてもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = vbNo Then
                e.Cancel = True
                Exit Sub
            Else
                ' Clearing the text and flag makes the caller see no update and an empty comment.
                TextBox1.Text = ""
                updateFlag = False
            End If
        End If

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        ' Fires for every change, including keyword appends, cut, paste and delete.
        SaveBtn.Enabled = True

    End Sub
    '閉じるボタン
    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click

        Me.Close()

    End Sub
    '登録ボタン
    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click

        SaveSub()
        Me.Close()

    End Sub

    Private Sub KeywordBtn_Click(sender As Object, e As EventArgs) Handles KeywordBtn.Click

        Dim KeywordAddDialog As New VelbeVan.NX.frmPhotoKeyWordAdd
        KeywordAddDialog.ShowDialog()
        KeywordAddDialog.Dispose()

        If PhotoKeywordDocCreate() = True Then
            KeywordDisplaySub()
        End If

    End Sub

    Private Sub SaveSub()

        ' Reserved ASCII characters become full-width or similar symbols, e.g. "a<b/c" becomes
        ' "a＜b／c", "#" becomes "♯" and "\" becomes "￥". Reassigning Text fires TextChanged, so
        ' SaveBtn is disabled only after both replacements.
        TextBox1.Text = TextBox1.Text.Replace("|", "｜").Replace("/", "／").Replace("&", "＆").Replace("<", "＜").Replace(">", "＞").Replace("\", "￥")
        TextBox1.Text = TextBox1.Text.Replace("@", "＠").Replace("%", "％").Replace("#", "♯").Replace("?", "？")
        'コミット
        SaveBtn.Enabled = False
        updateFlag = True

    End Sub

    Private Sub frmComment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ' Shift+Enter saves and closes only when there are edits, and the key press is
                ' suppressed either way so no line break is inserted; plain Enter passes through.
                If (e.Modifiers And Keys.Shift) = Keys.Shift Then
                    '保存
                    If SaveBtn.Enabled = True Then
                        SaveSub()
                        Me.Close()
                    End If
                    e.SuppressKeyPress = True
                End If

            Case Keys.Escape
                '閉じる
                Me.Close()

        End Select

    End Sub

    ''' <summary>
    ''' Item states are recomputed at each opening: cut and delete need a selection, and paste needs
    ''' text on the clipboard.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        '#################################################################################################################
        'コンテクストメニュー
        '#################################################################################################################
        Dim ClipboardData As System.Windows.Forms.IDataObject

        ''ダークモード
        Dim DarkMode_ContextMenuStrip As New TALNOREL_ClassLibrary.DarkMode
        '変更ページ呼出
        DarkMode_ContextMenuStrip.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)

        'コピー
        cmCopy.Enabled = True
        '切り取り
        cmCut.Enabled = If(TextBox1.SelectionLength = 0, False, True)
        'クリップボードからコピー
        '作成したDataObjectを取得
        ClipboardData = Clipboard.GetDataObject
        'DataObjectにテキスト形式のデータがあるか調べる
        cmPaste.Enabled = If(ClipboardData.GetDataPresent(DataFormats.Text), True, False)
        'すべて選択
        cmAll_Select.Enabled = True
        '削除
        cmDelete2.Enabled = If(TextBox1.SelectionLength = 0, False, True)

    End Sub

    Private Sub cmCopy_Click(sender As Object, e As EventArgs) Handles cmCopy.Click

        ' With nothing selected the whole comment is copied, and the selection is then collapsed,
        ' leaving the caret at the start.
        If TextBox1.SelectionLength = 0 Then
            'コメント欄が全選択されていない場合は全選択とする
            TextBox1.SelectAll()
            TextBox1.Copy()
            TextBox1.SelectionLength = 0
        Else
            TextBox1.Copy()
        End If
    End Sub

    Private Sub cmCut_Click(sender As Object, e As EventArgs) Handles cmCut.Click

        TextBox1.Copy()
        TextBox1.SelectedText = ""
        SaveBtn.Enabled = True

    End Sub

    Private Sub cmPaste_Click(sender As Object, e As EventArgs) Handles cmPaste.Click

        Dim d As System.Windows.Forms.IDataObject
        d = System.Windows.Forms.Clipboard.GetDataObject()
        If d.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            ' Inserts at the caret, replacing any selected text.
            TextBox1.SelectedText = CType(d.GetData(System.Windows.Forms.DataFormats.Text), String)
            SaveBtn.Enabled = True
        End If

    End Sub

    Private Sub cmAll_Select_Click(sender As Object, e As EventArgs) Handles cmAll_Select.Click

        TextBox1.SelectAll()

    End Sub

    Private Sub cmDelete2_Click(sender As Object, e As EventArgs) Handles cmDelete2.Click

        'テキストボックスのテキストを削除
        TextBox1.SelectedText = ""
        SaveBtn.Enabled = True

    End Sub
    Private PhotoKeywordXmlFile As String                                   '保存ファイルパス
    Private xmlPhotoKeywordDoc As System.Xml.XmlDocument                    'XMLファイルを宣言
    Private xmlPhotoKeywordRoot As System.Xml.XmlElement                    'XMLのルートエレメントを宣言

    ''' <summary>
    ''' Reads the file path from settings and parses the file into a fresh document. Any failure,
    ''' such as an empty path, a missing file or invalid XML, shows the error, disables SaveBtn so
    ''' closing skips the unsaved prompt, closes the form and returns False.
    ''' </summary>
    Private Function PhotoKeywordDocCreate() As Boolean

        PhotoKeywordXmlFile = GetSetting("TorbeRa.NP", "PhotoKeyword", "xmlFilePath", "")
        'XMLクラスのインスタンスを作成
        xmlPhotoKeywordDoc = New System.Xml.XmlDocument

        Try
            'XMLの読み込み
            Using sw As New System.IO.StreamReader(PhotoKeywordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlPhotoKeywordDoc.Load(sw)
            End Using
            'Mainタグの取得
            xmlPhotoKeywordRoot = xmlPhotoKeywordDoc.DocumentElement

            Return True

        Catch ex As Exception
            MsgBox("写真キーワードXMLデータが壊れているようです。処理を中断します" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            SaveBtn.Enabled = False
            Me.Close()
            Return False
        End Try

    End Function
    Private Sub KeywordDisplaySub()

        FlowLayoutPanel1.SuspendLayout()    '表示させるコントロールの追加前に呼ぶ
        ' Disposing a child removes it from Controls, so the loop ends when the panel is empty.
        ' Each label's font is disposed too unless it is the panel's own inherited font.
        Do While FlowLayoutPanel1.Controls.Count > 0
            Dim oldFont As Font = FlowLayoutPanel1.Controls(0).Font
            FlowLayoutPanel1.Controls(0).Dispose()
            If oldFont IsNot FlowLayoutPanel1.Font Then oldFont.Dispose()
        Loop
        FlowLayoutPanel1.Controls.Clear()   'コントロールをすべて削除する
        FlowLayoutPanel1.AutoScroll = True

        ' One link label is built per child element of the root, showing that element's inner
        ' text.
        For Each NName As System.Xml.XmlElement In xmlPhotoKeywordRoot.ChildNodes

            '##################################################################
            'キーワードラベルリンク
            '##################################################################
            Dim Name_LinkLabel As New LinkLabel
            Name_LinkLabel.AutoSize = True
            '編集カーソル
            Name_LinkLabel.Cursor = Cursors.Hand
            '下線
            Name_LinkLabel.LinkBehavior = LinkBehavior.HoverUnderline
            'フォント
            Name_LinkLabel.Font = New Font("Meiryo UI", CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")))
            '文字
            Name_LinkLabel.Text = NName.InnerText
            If DarkMode = True Then
                Name_LinkLabel.LinkColor = Color.Aqua
            End If
            'クリックイベント
            AddHandler Name_LinkLabel.Click, AddressOf LnkLabel_Click
            FlowLayoutPanel1.Controls.Add(Name_LinkLabel)
            ' In a FlowLayoutPanel, Anchor None centers each label vertically within its row.
            FlowLayoutPanel1.Controls(FlowLayoutPanel1.Controls.Count - 1).Anchor = AnchorStyles.None

        Next

        FlowLayoutPanel1.ResumeLayout()     '表示させるコントロールをすべて追加した後に呼ぶ

    End Sub

    Public Sub LnkLabel_Click(sender As Object, e As MouseEventArgs)
        ' Only a left click appends the keyword.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then

            ' An empty comment takes the keyword as is, text ending in a line break gets it
            ' appended directly, and otherwise a space separates it, e.g. "sunny" plus "beach"
            ' gives "sunny beach".
            If TextBox1.Text = "" Then
                TextBox1.Text = CType(sender, Windows.Forms.LinkLabel).Text
            Else
                If TextBox1.Text.EndsWith(vbNewLine) = True Then
                    TextBox1.AppendText(CType(sender, Windows.Forms.LinkLabel).Text)
                Else
                    TextBox1.AppendText(" " & CType(sender, Windows.Forms.LinkLabel).Text)
                End If
            End If

            ' The caret moves to the end so typing continues after the appended keyword.
            TextBox1.SelectionStart = TextBox1.Text.Length
            TextBox1.Select()
        End If

    End Sub

End Class
