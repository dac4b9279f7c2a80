''' <summary>
''' A modal dialog shows an image next to an editable comment and reports back whether the comment
''' was saved. The constructor stores the image and text, runs the shared registry and form setup,
''' and then blocks in ShowDialog, so the caller reads updateLink and CommentLink as soon as New
''' returns. The enabled state of TsSave doubles as the unsaved-changes flag: Load clears it, any
''' edit sets it, SaveSub clears it, and FormClosing checks it. Closing without saving, after the
''' user confirms, empties the text box and leaves updateFlag False.
''' </summary>
Public Class frmComment2
    '-------------------------------------------
    'プロパティの定義
    '-------------------------------------------
    Private ImageSave As Image
    ''' <summary>
    ''' Only Load reads this, to fill TextBox1; the edited text is read back from the control, not
    ''' from this field.
    ''' </summary>
    Private CommentSave As String
    ''' <summary>
    ''' Only SaveSub sets this True, and the discard branch of FormClosing resets it to False.
    ''' </summary>
    Private updateFlag As Boolean '2017.08.01(Vis.2.0.0)
    Private mousePoint As Point

    '-------------------------------------------
    'イニシャライズ
    '-------------------------------------------
    Public Sub New(ByVal ImageLink As Image, ByVal CommentLink As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ImageSave = ImageLink
        CommentSave = CommentLink
        Call Module1.CommonRegistryGetSub()
        Call Module1.CommonInitializeSub(Me)

        ' The dialog runs inside the constructor, so every handler below has finished by the time
        ' the caller gets the new instance.
        Me.ShowDialog()
    End Sub

    '-------------------------------------------
    '保存状況を返す
    '-------------------------------------------
    Public ReadOnly Property updateLink() As Boolean
        Get
            Return updateFlag
        End Get
    End Property

    '-------------------------------------------
    '変更したコメントを返す
    '-------------------------------------------
    Public ReadOnly Property CommentLink() As String
        Get
            ' This returns the live control text: after a save it holds the converted text, and
            ' after a confirmed discard it is empty.
            Return TextBox1.Text
        End Get
    End Property

    Private Sub frmComment2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' GetSetting reads the per-user registry value and falls back to "False" when none is
        ' stored.
        Module1.DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        Dim clsDarkMode As New TALNOREL_ClassLibrary.DarkMode
        clsDarkMode.ControlDarkMode(Module1.DarkMode, Me, Module1.BaseMiddleColor, Module1.BaseMiddleColor2)
        clsDarkMode.DarkMode_ContextMenuStrip_Sub(Module1.DarkMode, Me.ContextMenuStrip1, Module1.BaseMiddleColor2)


        Dim fitClass As New TALNOREL_ClassLibrary.PhotoSizeFit
        ' The image is fitted within 97% of the panel, and the next line centres it. For example,
        ' in a 400x300 panel a 388x200 picture box is placed at ((400-388)/2, (300-200)/2) = (6,
        ' 50).
        Call fitClass.PhotoSizeFit(ImageSave, Me.PictureBox1, Me.Panel1.Width * 0.97, Me.Panel1.Height * 0.97)
        Me.PictureBox1.Location = New Point((Me.Panel1.Width - Me.PictureBox1.Width) / 2, (Me.Panel1.Height - Me.PictureBox1.Height) / 2)
        Me.PictureBox1.Image = ImageSave
        ' The font keeps its name and takes its size from the stored setting, which defaults to
        ' 10.
        Me.TextBox1.Font = New Font(TextBox1.Font.Name, CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")))
        ' CRLF, LF and tab are removed, so the comment is shown as a single run of text.
        Me.TextBox1.Text = Replace(Replace(Replace(CommentSave, vbCrLf, ""), vbLf, ""), vbTab, "")

        ' Setting Text on the line above raises TextChanged, which enables Save. It is disabled
        ' again here so that an untouched comment does not count as edited.
        TsSave.Enabled = False

    End Sub

    '背景のグラデーション描画
    Public Sub frmComment_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim gradationMain As New TALNOREL_ClassLibrary.Gradation ''2019.01.04(Vis.3.7.0)
        gradationMain.ControlGradation(Me, e.Graphics, Module1.BaseMiddleColor, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Control, 3) '2019.01.04(Vis.3.7.0)


    End Sub

    Private Sub frmComment_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' This puts the caret after the last character, so typing continues the existing comment.
        TextBox1.SelectionStart = TextBox1.Text.Length
        TextBox1.Select()
    End Sub

    Private Sub frmComment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means there has been an edit since Load or since the last save.
        If TsSave.Enabled = True Then
            ' Only the No answer cancels the close; any other result falls through to the discard
            ' steps.
            Select Case MsgBox("コメントが入力されています。保存しないで閉じてもいいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "徒然Diary.NX")
                Case MsgBoxResult.No
                    e.Cancel = True
                    Exit Sub
                Case Else
            End Select
            TextBox1.Text() = ""
            updateFlag = False    '2017.08.01(Vis.2.0.0)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        TsSave.Enabled = True
    End Sub

    '各種ツール（マウスカーソルの形状）
    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsExit.MouseEnter, TsSave.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    ' 各種ツール（マウスカーソルの形状）
    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsExit.MouseLeave, TsSave.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    'ツールボタンの処理
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Save runs SaveSub before Close, and SaveSub disables TsSave, so FormClosing does not ask
        ' for confirmation.
        Select Case (e.ClickedItem.Name)
            Case "TsExit"
                Me.Close()
            Case "TsSave"
                SaveSub()
                Me.Close()
            Case Else
        End Select
    End Sub

    Private Sub SaveSub()

        '特殊記号変換
        Me.TextBox1.Text = Me.TextBox1.Text.Replace("/", "／").Replace("&", "＆").Replace("<", "＜").Replace(">", "＞")

        ' The assignment to Text just above raises TextChanged and re-enables Save. Disabling it
        ' only after the conversion is what lets the form close without the discard prompt.
        TsSave.Enabled = False
        updateFlag = True


    End Sub

    'キー操作
    Private Sub frmComment2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Return
                ' Shift+Enter saves and closes, but only when there are unsaved edits. The key
                ' press is suppressed either way, so it does not change the text. A plain Enter is
                ' left alone.
                If (e.Modifiers And Keys.Shift) = Keys.Shift Then
                    If TsSave.Enabled = True Then
                        Call SaveSub()
                        Me.Close()
                    End If
                    e.SuppressKeyPress = True
                End If
            Case Keys.Escape
                ' Escape goes through FormClosing, so unsaved edits still bring up the
                ' confirmation.
                Me.Close()
            Case Else

        End Select


    End Sub


    ''' <summary>
    ''' This draws workImg onto a white bitmap with its alpha scaled by val, then draws that bitmap
    ''' directly onto PictureBox1's surface.
    ''' </summary>
    Private Sub PicAlphaDispFunction2(ByRef PicBox As PictureBox, ByVal val As Single, ByVal workImg As Image)
        Dim g As System.Drawing.Graphics = PictureBox1.CreateGraphics()
        Dim bmp As New System.Drawing.Bitmap(workImg.Width, workImg.Height)
        Dim g2 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
        Dim cm As System.Drawing.Imaging.ColorMatrix
        Dim ia As System.Drawing.Imaging.ImageAttributes
        'クリアする
        g2.Clear(Color.White)
        '行列の作成
        cm = New System.Drawing.Imaging.ColorMatrix()
        cm.Matrix00 = 1
        cm.Matrix11 = 1
        cm.Matrix22 = 1
        ' Matrix33 scales each pixel's alpha. With val = 0.5, every pixel is drawn half
        ' transparent over the white background.
        cm.Matrix33 = val
        cm.Matrix44 = 1
        'ImageAttributesオブジェクトの作成
        ia = New System.Drawing.Imaging.ImageAttributes()
        'ColorMatrixを設定する
        ia.SetColorMatrix(cm)
        '描画
        g2.DrawImage(workImg, New Rectangle(0, 0, PicBox.Width, PicBox.Height), 0, 0, _
            workImg.Width, workImg.Height, GraphicsUnit.Pixel, ia)
        g.DrawImage(bmp, 0, 0)
        'リソースを解放する
        cm = Nothing
        ia.Dispose()
        g2.Dispose()
        bmp.Dispose()
        g.Dispose()

    End Sub

    '-------------------------------------------
    'ContextMenuStripアイテムの処理
    '-------------------------------------------
    'コンテキストメニュー表示
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Every item is re-enabled first and then narrowed down by the current selection and the
        ' clipboard. Copy always stays enabled, because with no selection it copies the whole
        ' text.
        cmCopy.Enabled = True
        cmCut.Enabled = True
        cmPaste.Enabled = False
        cmAll_Select.Enabled = True
        cmDelete2.Enabled = True

        If TextBox1.SelectionLength = 0 Then
            cmCut.Enabled = False
        End If

        ' Paste is offered only when the clipboard holds data in Text format.
        Dim d As System.Windows.Forms.IDataObject = System.Windows.Forms.Clipboard.GetDataObject()

        If d.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            cmPaste.Enabled = True
        End If

        If TextBox1.SelectionLength = 0 Then
            cmDelete2.Enabled = False
        End If

    End Sub

    '-------------------------------------------
    '選択部分をコピーする
    '-------------------------------------------
    Private Sub cmCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCopy.Click
        ' With no selection, the whole text is copied and the selection is then collapsed, which
        ' leaves the caret at the start.
        If TextBox1.SelectionLength = 0 Then
            TextBox1.SelectAll()
            TextBox1.Copy()
            TextBox1.SelectionLength = 0
        Else
            TextBox1.Copy()
        End If
    End Sub

    '-------------------------------------------
    '選択部分を切り取る
    '-------------------------------------------
    Private Sub cmCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCut.Click
        TextBox1.Copy()
        ' Cut is only enabled when something is selected, so this copies the selection and then
        ' removes it.
        TextBox1.SelectedText = ""
    End Sub

    '-------------------------------------------
    '選択部分を置き換える
    '-------------------------------------------
    Private Sub cmPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmPaste.Click
        Dim d As System.Windows.Forms.IDataObject = System.Windows.Forms.Clipboard.GetDataObject()
        'Textフォーマットのデータがあるかどうか
        If d.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            ' Pasting replaces the selection, or inserts at the caret when nothing is selected.
            TextBox1.SelectedText = CStr(d.GetData(System.Windows.Forms.DataFormats.Text))
        End If
    End Sub

    '-------------------------------------------
    '全選択
    '-------------------------------------------
    Private Sub cmAll_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAll_Select.Click
        TextBox1.SelectAll()
    End Sub

    '-------------------------------------------
    '削除
    '-------------------------------------------
    Private Sub cmDelete2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDelete2.Click
        TextBox1.SelectedText = ""
    End Sub


    'ToolTipの処理
    Private Sub ToolStrip1_MouseEnter_ToolTip(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsExit.MouseEnter, TsSave.MouseEnter

        ' sender is used late-bound here. Clearing the item's own tooltip text leaves only the
        ' balloon from ToolTip1. This handler runs alongside the cursor handler for the same
        ' MouseEnter events.
        sender.tooltiptext = ""
        ToolTip1.AutoPopDelay = 2000
        ToolTip1.IsBalloon = True

        ' The balloon text is chosen by the hovered item's name and attached to the whole
        ' ToolStrip1, not to the item.
        Select Case sender.name
            Case "TsExit"
                ToolTip1.SetToolTip(Me.ToolStrip1, "ウィンドウを閉じる")
            Case "TsSave"
                ToolTip1.SetToolTip(Me.ToolStrip1, "保存してウィンドウを閉じる")
        End Select

    End Sub

    'Toolstripから離れたらTooltipを重ねて表示しない
    Private Sub ToolStrip1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Any mouse movement over the strip clears the balloon text set on MouseEnter.
        ToolTip1.SetToolTip(Me.ToolStrip1, "")
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

        ' Every popup from ToolTip1 is forced to a fixed 500x50 size, whatever its text.
        e.ToolTipSize = New Size(500, 50)

    End Sub

End Class
