' Edits an ordered list of photo keywords kept in an XML file whose path comes from the
' application's registry settings. On Shown the file is parsed and each element's text becomes a
' Label in FlowLayoutPanel1. The panel's child order is the list order, and saving writes the
' labels back in that order. Keywords are added, edited, pasted and deleted through the context
' menu, reordered by dragging labels, and added by dropping text from outside; each new or edited
' value first passes through a frmPhotoKeyWordInput dialog. The enabled state of tsSave acts as
' the unsaved-changes flag checked on closing, and window position and help-box layout are
' restored and stored through the same settings.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.ComponentModel

Public Class frmPhotoKeyWordAdd
    ''' <summary>
    ''' Set only at the end of Shown. Until then the Resize handler skips relayout, because Resize
    ''' also fires while Load restores the saved size.
    ''' </summary>
    Dim LoadSw As Boolean = False
    '  Xml関連
    Dim PhotoKeywordXmlFile As String
    Dim xmlPhotoKeywordDoc As XmlDocument
    Dim xmlPhotoKeywordRoot As XmlElement
    'リサイズ用
    Dim HelpVisible As Boolean
    ' ドラッグ&ドロップ関連
    Dim dragBox As Rectangle
    ''' <summary>
    ''' "SORT" while a label from this panel is being dragged, empty otherwise. The drag handlers
    ''' use it to tell a reorder from a drop of outside text.
    ''' </summary>
    Dim OperationFlag As String
    ''' <summary>
    ''' Child index of the dragged label, or -1 when no internal drag is active.
    ''' </summary>
    Dim MotoIndex As Integer
    Dim MotoPnl As Label
    Dim Dropping As Boolean
    ''' <summary>
    ''' The label the context menu was opened on, or Nothing when it was opened on the empty panel.
    ''' SelIdx keeps that label's child index so an edited keyword can be put back in the same
    ''' place.
    ''' </summary>
    Dim SelKeyWord As Label
    Dim SelIdx As Integer
    ''' <summary>
    ''' Design-time gaps captured in Load. Space1 is the gap between the panel's bottom and the help
    ''' box's top, and Space2 is the help box height minus its text label's height.
    ''' HelpSizeControlSub preserves both when refitting.
    ''' </summary>
    Dim Space1 As Integer
    Dim Space2 As Integer
    ''' <summary>
    ''' The bottom edge the help box grows upward from. It is restored from settings and refreshed
    ''' on every resize after loading.
    ''' </summary>
    Dim GroupBoxBottom As Integer
    ' その他
    Dim ToolTipText1 As String = "保存してウィンドウを閉じる"

    Private Sub frmPhotoKeyWordAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' 共通初期処理
        CommonInitializeSub(Me)

        ' 背景色の設定
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        ' The dark-mode setting is read as a string and converted on assignment to the shared
        ' DarkMode value. The theme helper then colors the form and the context menu.
        Dim DarkMd As New TRZR_ClassLibrary.DarkMode
        DarkMd.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        With DarkMd
            .DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)
        End With

        'リサイズ用
        Space1 = GroupBox1.Top - FlowLayoutPanel1.Bottom
        ' Like Space1, this is measured before WindowSizeSaveGetSub changes the window size, so
        ' both gaps reflect the designer layout.
        Space2 = GroupBox1.Height - Label6.Height
        Call WindowSizeSaveGetSub("Get")

        'ツールバー ラベル初期化
        tsLabel1.Text = ""

        'ドラッグ&ドロップ関連
        Dropping = False

        '外部データを受け付ける
        FlowLayoutPanel1.AutoScroll = True
        ' AllowDrop on the panel lets a drop on its free area append to the end. Each label
        ' enables its own dropping in KeyWordArrayCreate.
        FlowLayoutPanel1.AllowDrop = True
        '保存ボタン不活性
        tsSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Help layout is applied here rather than in Load so the restored window size is already in
    ''' effect. Data is read last, and setting LoadSw afterwards lets later resizes refit the help
    ''' box.
    ''' </summary>
    Private Sub frmPhotoKeyWordAdd_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'リサイズ用
        GroupBox1.Visible = HelpVisible
        Call HelpVisibleSub()
        Call HelpSizeControlSub()

        'データの読出し
        Call PhotoKeyWordDataReadAndDisplaySub()

        LoadSw = True

    End Sub

    ''' <summary>
    ''' The gradient background is redrawn on every paint from the shared theme colors.
    ''' </summary>
    Public Sub frmPhotoKeyWordAdd_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' グラデーション
        Dim Grad As New TRZR_ClassLibrary.Gradation
        With Grad
            .ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
        End With
    End Sub


    ''' <summary>
    ''' tsSave stays enabled after any change until a save. An enabled button therefore means
    ''' unsaved edits. Answering No cancels the close and also skips storing the window settings.
    ''' </summary>
    Private Sub frmPhotoKeyWordAdd_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        ' 保存されていないは警告を表示
        If tsSave.Enabled Then
            If MsgBox("更新されている可能性があります。" &
                      "保存せずに閉じてもいいですか？",
                       MsgBoxStyle.Question Or MsgBoxStyle.YesNo,
                       "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Window position and help state are stored only when the close actually proceeds.
        Call WindowSizeSaveGetSub("Save")

    End Sub


    ''' <summary>
    ''' Shares the tsExit and tsSave MouseEnter events with ToolStrip1Button_MouseEnter; both
    ''' handlers run.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter

        Cursor = Cursors.Hand
        Me.Activate()

    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave

        Cursor = Cursors.Default

    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Select Case e.ClickedItem.Name
            Case "tsExit"

                Me.Close()
                Exit Sub

            Case "tsSave"

                Call PhotoKeyWordDataSaveSub()

                ' The save runs first, then tsSave is disabled before closing, so Closing sees no
                ' pending change and does not prompt.
                tsSave.Enabled = False

                Me.Close()

        End Select

    End Sub


    Private Sub frmPhotoKeyWordAdd_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select e.KeyCode

            Case Keys.Escape
                ' Escape goes through the same unsaved-changes check in Closing as the exit
                ' button.
                Me.Close()


        End Select

    End Sub


    Private Sub FlowLayoutPanel1_MouseUp(sender As Object, e As MouseEventArgs) Handles FlowLayoutPanel1.MouseUp

        ' Shows the menu at the click point. This makes the panel the SourceControl, which Opening
        ' uses to offer only add and paste.
        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then

            ' コンテキストメニューを表示する
            ContextMenuStrip1.Show(DirectCast(sender, Control), New Point(e.X, e.Y))

        End If

    End Sub

    ''' <summary>
    ''' Attached to each keyword label in KeyWordArrayCreate. Opening the menu from a label makes
    ''' that label the SourceControl, so edit and delete act on it.
    ''' </summary>
    Private Sub KeyWordLbl_MouseUp(sender As Object, e As MouseEventArgs)

        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then

            ' コンテキストメニューを表示する
            ContextMenuStrip1.Show(DirectCast(sender, Control), New Point(e.X, e.Y))

        End If

    End Sub

    Private Sub ContextMenuStrip1_Opening(snder As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' ダークモード

        Dim DarkMd As New TRZR_ClassLibrary.DarkMode
        ' The theme is reapplied each time the menu opens.
        With DarkMd
            .DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)
        End With

        ' Opened on the panel's free area: only adding is offered, and pasting is offered only
        ' when the clipboard holds text.
        If ContextMenuStrip1.SourceControl Is FlowLayoutPanel1 Then

            'フロントパネルがメニュー発生元

            SelKeyWord = Nothing
            SelIdx = -1
            KeyWordAdd.Enabled = True
            KeyWordMainte.Enabled = False
            KeyWordDelete.Enabled = False

            If System.Windows.Forms.Clipboard.ContainsText() Then
                KeyWordPaste.Enabled = True
            Else
                KeyWordPaste.Enabled = False
            End If

        Else

            'キーワードラベル がメニュー発生元

            SelKeyWord = ContextMenuStrip1.SourceControl
            ' LightBlue marks the selected label while the menu is open. The hover handlers leave
            ' non-Silver colors alone, and the Closing handler or the chosen action resets the
            ' color to Transparent.
            SelKeyWord.BackColor = Color.LightBlue
            ' SelIdx lets an edit reinsert the replacement label where the old one was.
            SelIdx = FlowLayoutPanel1.Controls.GetChildIndex(SelKeyWord)

            KeyWordAdd.Enabled = False
            KeyWordMainte.Enabled = True
            KeyWordDelete.Enabled = True
            KeyWordPaste.Enabled = False

        End If

    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles _
    ContextMenuStrip1.ItemClicked

        'コンテクストメニューは閉じる
        ContextMenuStrip1.Close()

        Dim NewFrm As frmPhotoKeyWordInput

        Select Case e.ClickedItem.Name

            Case "KeyWordAdd"                           'キーワードの登録

                NewFrm = New frmPhotoKeyWordInput
                NewFrm.pKeyWord = ""
                NewFrm.ShowDialog()
                If NewFrm.rSaveFlag Then
                    ' Count is read before the new label is added, so Pos equals the index the
                    ' label already gets at the end. A cancelled dialog (rSaveFlag False) changes
                    ' nothing.
                    Call FlowPanelAppendSub(NewFrm.rKeyWord, FlowLayoutPanel1.Controls.Count)

                    tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
                End If
                NewFrm.Dispose()

            Case "KeyWordMainte"                        'キーワードの修正

                NewFrm = New frmPhotoKeyWordInput
                NewFrm.pKeyWord = SelKeyWord.Text
                NewFrm.ShowDialog()
                ' The old label is removed first so that SelIdx points at the gap it left;
                ' FlowPanelAppendSub then inserts the new label there. Example: editing index 2 of
                ' 5 labels leaves 4, and the replacement lands back at index 2. An empty result
                ' leaves the keyword removed, because FlowPanelAppendSub adds nothing for an empty
                ' string.
                If NewFrm.rSaveFlag Then
                    '一旦現在のキーワードを削除し、新規追加処理で再表示
                    FlowLayoutPanel1.Controls.Remove(SelKeyWord)
                    tsSave.Enabled = True
                    Call FlowPanelAppendSub(NewFrm.rKeyWord, SelIdx)
                End If
                SelKeyWord.BackColor = Color.Transparent
                NewFrm.Dispose()

            Case "KeyWordDelete"                        'キーワードの削除

                ' Only the label is removed here. The file changes on the next save.
                If MsgBox("削除すると元に戻すことはできません。いいですか？",
                          MsgBoxStyle.YesNo Or MsgBoxStyle.Question,
                          "徒然Diary.NX") = MsgBoxResult.Yes Then
                    FlowLayoutPanel1.Controls.Remove(SelKeyWord)

                    '保存ボタン活性
                    tsSave.Enabled = True

                    tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
                Else
                    ' Declining the delete restores the label's normal color.
                    SelKeyWord.BackColor = Color.Transparent
                End If


            Case "KeyWordPaste"                         'コピーしてる文字列がある場合

                ' The dialog is prefilled with the clipboard text so it can be edited before it is
                ' appended at the end.
                NewFrm = New frmPhotoKeyWordInput
                NewFrm.pKeyWord = System.Windows.Forms.Clipboard.GetText
                NewFrm.ShowDialog()
                If NewFrm.rSaveFlag Then
                    Call FlowPanelAppendSub(NewFrm.rKeyWord, FlowLayoutPanel1.Controls.Count)

                    tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)

                    'クリップボード元文字列クリア
                    If GetSetting("TorbeRa.NP", "StartUp", "ClipBoardClear", "True") Then
                        System.Windows.Forms.Clipboard.Clear()
                    End If

                End If
                NewFrm.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' KeyWordArrayCreate places the new label last, and this method then moves it to Pos, with
    ''' layout suspended so the panel reflows once. A Pos equal to the old count keeps the label
    ''' last; a smaller Pos shifts the labels from that index one place later. Any non-empty keyword
    ''' marks the list as changed.
    ''' </summary>
    Private Sub FlowPanelAppendSub(KeyWord As String, Pos As Integer)

        'キーワードが設定なしの場合は表示する必要なし
        If KeyWord = "" Then
            Exit Sub
        End If

        FlowLayoutPanel1.SuspendLayout()

        '表示
        Dim NewObject = KeyWordArrayCreate(KeyWord)

        '指定位置に配置
        FlowLayoutPanel1.Controls.SetChildIndex(NewObject, Pos)

        ' 保存ボタン活性
        tsSave.Enabled = True

        'レイアウトロジック 再開
        FlowLayoutPanel1.ResumeLayout()

    End Sub
    Private Sub ContextMenuStrip1_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing

        ' Clears the selection highlight however the menu closes, including when no item was
        ' chosen.
        If SelKeyWord IsNot Nothing Then SelKeyWord.BackColor = Color.Transparent

    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click

        GroupBox1.Visible = Not (GroupBox1.Visible)
        Call HelpVisibleSub()

    End Sub

    ''' <summary>
    ''' When the help box is hidden, the panel stretches down to just above HelpBtn. When it is
    ''' shown, HelpSizeControlSub fits the box to its text. The button image and tooltip switch to
    ''' match.
    ''' </summary>
    Private Sub HelpVisibleSub()

        If GroupBox1.Visible = False Then
            FlowLayoutPanel1.Height = HelpBtn.Top - FlowLayoutPanel1.Top - 2 * perDPIY
            HelpBtn.Image = My.Resources.Up
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を開く")
        Else
            Call HelpSizeControlSub()
            HelpBtn.Image = My.Resources.Down
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を閉じる")
        End If

    End Sub

    ''' <summary>
    ''' GroupBoxBottom takes the box's bottom as it stands after the form's resize. The box and
    ''' panel are then refitted around that edge.
    ''' </summary>
    Private Sub frmPhotoKeyWordAdd_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If LoadSw Then
            GroupBoxBottom = GroupBox1.Bottom
            Call HelpSizeControlSub()
        End If

    End Sub

    ''' <summary>
    ''' The box grows upward from GroupBoxBottom by as much as Label6's wrapped text needs. Example:
    ''' text measuring 60 high with perDPIY 1 gives Label6 a height of 64. With Space2 at 30 the box
    ''' is 94 high, and a bottom of 400 puts its top at 306. The panel then ends Space1 above that
    ''' top.
    ''' </summary>
    Private Sub HelpSizeControlSub()

        'ヘルプ 見切れ修正時に使う
        If GroupBox1.Visible Then
            ' Passing the label's width with a height of 0 and WordBreak measures the text as
            ' wrapped at that width.
            Dim SizeX As Size = TextRenderer.MeasureText(Label6.Text, Label6.Font, New Size(Label6.Width, 0), TextFormatFlags.WordBreak)
            Label6.Height = SizeX.Height + 4 * perDPIY
            GroupBox1.Height = Label6.Height + Space2
            GroupBox1.Top = GroupBoxBottom - GroupBox1.Height

            FlowLayoutPanel1.Height = GroupBox1.Top - FlowLayoutPanel1.Top - Space1

            FlowLayoutPanel1.Width = GroupBox1.Width

        Else
            FlowLayoutPanel1.Height = HelpBtn.Top - FlowLayoutPanel1.Top - 2 * perDPIY
        End If

    End Sub

    Private Sub PhotoKeyWordDataReadAndDisplaySub()

        ' If the stored path names no existing file, nothing is loaded, the panel stays empty and
        ' the count text is left blank.
        PhotoKeywordXmlFile = GetSetting("TorbeRa.NP", "PhotoKeyword", "xmlFilePath", "")

        FlowLayoutPanel1.Controls.Clear()

        Dim xmlDoc As New XmlDocument
        ' With no resolver, the parser fetches no external DTDs or entities referenced by the
        ' file.
        xmlDoc.XmlResolver = Nothing

        If IO.File.Exists(PhotoKeywordXmlFile) Then
            Try
                ' The file is read as Shift_JIS, matching the encoding PhotoKeyWordDataSaveSub
                ' declares when writing.
                Using sr As New System.IO.StreamReader(PhotoKeywordXmlFile, Encoding.GetEncoding("SHIFT_JIS"))
                    xmlDoc.Load(sr)
                    sr.Close()
                End Using
            Catch ex As Exception
                MsgBox("写真キーワードXMLデータが壊れているようです。" &
                            "処理を継続できませんのでウィンドウを閉じます。" & vbCrLf & vbCrLf & ex.ToString,
                            MsgBoxStyle.Exclamation,
                            "徒然Diary.NX")
                ' A parse failure closes the form. Because tsSave is still disabled at this point,
                ' Closing raises no save prompt.
                Me.Close()
                Exit Sub
            End Try

            'ルート要素を取得
            xmlPhotoKeywordRoot = xmlDoc.DocumentElement

            FlowLayoutPanel1.SuspendLayout()
            ' Each child of the root becomes one label, in document order. The position attribute
            ' written on save is not read, so order comes from element order alone.
            For Each Node As XmlElement In xmlPhotoKeywordRoot.ChildNodes
                Call KeyWordArrayCreate(Node.InnerText)
            Next
            FlowLayoutPanel1.ResumeLayout()

            tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
            tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)

        End If

    End Sub

    ''' <summary>
    ''' Builds a keyword label, wires the hover, drag and context-menu handlers to it, and appends
    ''' it as the panel's last child. Callers that need another position move the returned label.
    ''' </summary>
    Private Function KeyWordArrayCreate(pKeyWord As String) As Label

        Dim RetLabel As New Label

        With RetLabel
            .AutoSize = True
            .BackColor = Color.Transparent
            .Font = New Font("メイリオ", 10)
            .Text = pKeyWord
            .AllowDrop = True
            .ForeColor = IIf(DarkMode, Color.White, Color.Black)

            AddHandler .MouseEnter, AddressOf KeyWordLbl_MouseEnter
            AddHandler .MouseLeave, AddressOf KeyWordLbl_MouseLeave

            AddHandler .MouseDown, AddressOf KeyWordLbl_MouseDown_DragDrop
            AddHandler .MouseMove, AddressOf KeyWordLbl_MouseMove_DragDrop
            AddHandler .DragEnter, AddressOf KeyWordLbl_DragEnter
            AddHandler .DragDrop, AddressOf KeyWordLbl_DragDrop
            AddHandler .DragLeave, AddressOf KeyWordLbl_DragLeave

            AddHandler .MouseUp, AddressOf KeyWordLbl_MouseUp
        End With


        FlowLayoutPanel1.Controls.Add(RetLabel)
        ' The control at Count - 1 is the label just added.
        FlowLayoutPanel1.Controls(FlowLayoutPanel1.Controls.Count - 1).Anchor = AnchorStyles.None

        Return RetLabel

    End Function
    ''' <summary>
    ''' Silver marks hover only on an unselected label, so the LightBlue of a label under the
    ''' context menu is kept. MouseLeave undoes only Silver.
    ''' </summary>
    Private Sub KeyWordLbl_MouseEnter(sender As Object, e As EventArgs)

        If DirectCast(sender, Label).BackColor = Color.Transparent Then
            DirectCast(sender, Label).BackColor = Color.Silver
        End If

    End Sub

    Private Sub KeyWordLbl_MouseLeave(sender As Object, e As EventArgs)

        If DirectCast(sender, Label).BackColor = Color.Silver Then
            DirectCast(sender, Label).BackColor = Color.Transparent
        End If

    End Sub

    ''' <summary>
    ''' Records a rectangle of the system drag size centered on the press point. MouseMove starts a
    ''' drag only after the pointer leaves it, so small movements during a click start nothing.
    ''' Example: a DragSize of 4x4 and a press at (10, 10) give a 4x4 box starting at (8, 8).
    ''' </summary>
    Public Sub KeyWordLbl_MouseDown_DragDrop(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then

            ' マウスダウン時にドラッグアンドドロップ開始用の判定を行う
            Dim dragSize As Size = SystemInformation.DragSize

            dragBox = New Rectangle(New Point(e.X - (dragSize.Width / 2), e.Y - (dragSize.Height / 2)), dragSize)

            OperationFlag = ""
            MotoIndex = -1

        End If

    End Sub

    ''' <summary>
    ''' DoDragDrop blocks until the drop finishes. OperationFlag, MotoIndex and Dropping therefore
    ''' hold SORT, the source index and True only for the span of the drag, and are reset
    ''' afterwards.
    ''' </summary>
    Public Sub KeyWordLbl_MouseMove_DragDrop(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso
           dragBox <> Rectangle.Empty AndAlso
           Not dragBox.Contains(e.X, e.Y) Then

            ' キーワードボタンのドラッグ移動の場合
            OperationFlag = "SORT"
            MotoPnl = DirectCast(sender, Label)
            MotoIndex = FlowLayoutPanel1.Controls.GetChildIndex(DirectCast(sender, Label))
            Dropping = True

            Dim dataObject As DataObject = _
                  New DataObject(DataFormats.Text, DirectCast(sender, Label).Text)


            MotoPnl.DoDragDrop(dataObject, DragDropEffects.All)

            OperationFlag = ""
            MotoIndex = -1
            Dropping = False
        End If

    End Sub

    Public Sub KeyWordLbl_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs)

        ' The cursor effect and status text preview the result, which is always placement before
        ' the hovered label. A drop on the source itself or on the label right after it would
        ' leave the order unchanged, so both are refused. Example: with labels A, B and C,
        ' dragging A (index 0) over B (index 1) gives TmpIndex - 1 = MotoIndex, so no move is
        ' offered.
        Dim TmpIndex = FlowLayoutPanel1.Controls.GetChildIndex(DirectCast(sender, Label))
        Select Case OperationFlag
            Case "SORT"
                If e.Data.GetDataPresent(DataFormats.Text) Then
                    If TmpIndex = MotoIndex OrElse
                       TmpIndex - 1 = MotoIndex Then
                        '移動元と移動先が同じか1つ前（意味ないから）
                        e.Effect = DragDropEffects.None
                        tsLabel1.Text = "ここには移動できません"
                        tsLabel1.ForeColor = IIf(DarkMode, Color.Pink, Color.Red)
                    Else
                        e.Effect = DragDropEffects.Move
                        tsLabel1.Text = "この顔文字の前に移動します"
                        tsLabel1.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
                    End If
                Else
                    e.Effect = DragDropEffects.None
                    tsLabel1.Text = "ドロップできないデータを含んでいます"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.Pink, Color.Red)
                End If

            ' An empty flag means the drag began outside this panel. Only text is accepted, and
            ' only as a copy.
            Case ""
                '外部からのドロップ
                Dropping = True
                e.Effect = IIf(e.Data.GetDataPresent(DataFormats.Text), DragDropEffects.Copy, DragDropEffects.None)

                If e.Effect = DragDropEffects.Copy Then
                    tsLabel1.Text = "この顔文字の前にドロップします"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
                End If

        End Select

    End Sub
    Private Sub FlowLayoutPanel1_DragEnter(sender As Object, e As DragEventArgs) Handles FlowLayoutPanel1.DragEnter

        ' Over the panel's free area, a reorder moves the label to the end. This is refused when
        ' the label is already last (MotoIndex = Count - 1).
        Select Case OperationFlag
            Case "SORT"
                If e.Data.GetDataPresent(DataFormats.Text) Then
                    If MotoIndex <> FlowLayoutPanel1.Controls.Count - 1 Then
                        e.Effect = DragDropEffects.Move
                        tsLabel1.Text = "最後尾に移動します"
                        tsLabel1.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
                    Else
                        e.Effect = DragDropEffects.None
                        tsLabel1.Text = "ここには移動できません"
                        tsLabel1.ForeColor = IIf(DarkMode, Color.Pink, Color.Red)
                    End If
                Else
                    e.Effect = DragDropEffects.None
                    tsLabel1.Text = "ドロップできないデータを含んでいます"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.Pink, Color.Red)
                End If

            Case ""
                '外部からのドロップ
                Dropping = True
                e.Effect = IIf(e.Data.GetDataPresent(DataFormats.Text), DragDropEffects.Copy, DragDropEffects.None)

                If e.Effect = DragDropEffects.Copy Then
                    tsLabel1.Text = "最後尾に移動します"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
                End If

        End Select

    End Sub

    Private Sub FlowLayoutPanel1_DragDrop(sender As Object, e As DragEventArgs) Handles FlowLayoutPanel1.DragDrop

        Select Case OperationFlag

            Case "SORT"
                FlowLayoutPanel1.SuspendLayout()
                ' An index of Count lies past the last position, and
                ' ControlCollection.SetChildIndex moves the control to the end for such an index.
                FlowLayoutPanel1.Controls.SetChildIndex(MotoPnl, FlowLayoutPanel1.Controls.Count)
                tsSave.Enabled = True
                FlowLayoutPanel1.ResumeLayout()

            Case ""
                ' Outside text goes through the input dialog and, if confirmed, is appended at the
                ' end.
                Call doDropSub(sender, e, FlowLayoutPanel1.Controls.Count)
                Dropping = False
                Me.Select()

        End Select

        ' The count is refreshed after either kind of drop, replacing the hint text set in
        ' DragEnter.
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)

    End Sub

    Public Sub KeyWordLbl_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)

        Select Case OperationFlag
            Case "SORT"
                FlowLayoutPanel1.SuspendLayout()

                'キーワードの並び順変更　処理
                Dim TmpIndex = FlowLayoutPanel1.Controls.GetChildIndex(DirectCast(sender, Label))

                ' SetChildIndex counts positions with the moved label still in the list, so a
                ' forward move subtracts one to land just before the target. Example: with A, B,
                ' C, D, dropping A (0) on D (3) sets A to 2, giving B, C, A, D. Dropping D (3) on
                ' B (1) sets D to 1, giving A, D, B, C.
                If MotoIndex < TmpIndex Then
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPnl, TmpIndex - 1)
                Else
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPnl, TmpIndex)
                End If

                ' 保存ボタン活性
                tsSave.Enabled = True

                FlowLayoutPanel1.ResumeLayout()

            Case ""
                '外部からのドロップ
                Call doDropSub(sender, e, FlowLayoutPanel1.Controls.GetChildIndex(DirectCast(sender, Label)))
                Dropping = False
                ' コントロールのフォーカスを解除
                Me.Select()

        End Select

        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)

    End Sub

    ''' <summary>
    ''' The dropped text prefills the input dialog. Only a confirmed, non-empty result is inserted
    ''' at SakiIndex.
    ''' </summary>
    Private Sub doDropSub(sender As Object, e As System.Windows.Forms.DragEventArgs, SakiIndex As Integer)

        Dim NewFrm As New frmPhotoKeyWordInput

        With NewFrm
            .pKeyWord = e.Data.GetData(DataFormats.Text)
            .ShowDialog()

            If NewFrm.rSaveFlag Then
                Call FlowPanelAppendSub(NewFrm.rKeyWord, SakiIndex)

            End If

            NewFrm.Dispose()

        End With

    End Sub

    Private Sub KeyWordLbl_DragLeave(sender As Object, e As System.EventArgs)

        ' Leaving a target replaces the drag hint with the keyword count.
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)

    End Sub

    Private Sub FlowLayoutPanel1_DragLeave(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.DragLeave

        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)

    End Sub
    ''' <summary>
    ''' Rebuilds the document from scratch, so the file holds exactly the panel's labels in child
    ''' order. Each Data element carries the label's text and a 1-based position attribute. Example:
    ''' the third label is written with a position of 3.
    ''' </summary>
    Private Sub PhotoKeyWordDataSaveSub()

        Dim xmlDoc As New XmlDocument

        ' The declaration names shift_jis, which XmlDocument.Save uses as the file's encoding,
        ' matching the reader.
        xmlDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><写真キーワードRoot></写真キーワードRoot>")

        'ルート要素（Root）の設定
        Dim xRoot As XmlElement = xmlDoc.DocumentElement

        ' With no labels, only an empty root is written, clearing the saved list.
        For i = 0 To FlowLayoutPanel1.Controls.Count - 1

            '要素（Element）の作成
            Dim xItem As XmlElement = xmlDoc.CreateElement("Data")
            xItem.SetAttribute("位置", (i + 1).ToString)

            '要素へのテキストの追加
            Dim xText As XmlText = xmlDoc.CreateTextNode(FlowLayoutPanel1.Controls(i).Text)

            xItem.AppendChild(xText)

            xRoot.AppendChild(xItem)

        Next

        'ファイル属性を読み取り/書き込みに変更
        Try
            ' Normal clears read-only and other attributes so Save can overwrite an existing file.
            ' Errors are reported below and end this method.
            If System.IO.File.Exists(PhotoKeywordXmlFile) Then
                System.IO.File.SetAttributes(PhotoKeywordXmlFile, System.IO.FileAttributes.Normal)
                System.IO.File.SetAttributes(PhotoKeywordXmlFile, System.IO.FileAttributes.Archive)
            End If

            xmlDoc.Save(PhotoKeywordXmlFile)

        Catch ex As Exception
            MsgBox("写真キーワードXMLファイルの更新の際エラーが発生しました。" & vbCrLf &
                   ex.ToString,
                    MsgBoxStyle.Critical,
                    "徒然Diary.NX")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Get reads each value with the current one as the default, so a first run keeps the designer
    ''' layout. GetSetting returns strings that VB converts on assignment. Any exception ends the
    ''' remaining reads or writes without a message, leaving the remaining values as they are.
    ''' </summary>
    Public Sub WindowSizeSaveGetSub(ByRef GetSave As String)

        'ウィンドウサイズ取得、保存処理

        Try

            Select Case GetSave

                Case "Get"
                    Me.Left = GetSetting("TorbeRa.NP", "PhotoKeyword", "LeftPos", Me.Left.ToString)
                    Me.Top = GetSetting("TorbeRa.NP", "PhotoKeyword", "TopPos", Me.Top.ToString)
                    Me.Height = GetSetting("TorbeRa.NP", "PhotoKeyword", "Height", Me.Height)
                    Me.Width = GetSetting("TorbeRa.NP", "PhotoKeyword", "Width", Me.Width)

                    ' The help box starts out visible when nothing is stored.
                    HelpVisible = GetSetting("TorbeRa.NP", "PhotoKeyword", "HelpVisible", True)
                    ' The stored bottom lets HelpSizeControlSub place the box on the edge it had
                    ' when the window was last closed.
                    GroupBoxBottom = GetSetting("TorbeRa.NP", "PhotoKeyword", "GroupBoxBottom", GroupBox1.Bottom)
                Case "Save"
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "LeftPos", Me.Left.ToString)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "TopPos", Me.Top.ToString)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "Height", Me.Height)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "Width", Me.Width)

                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "HelpVisible", GroupBox1.Visible)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "GroupBoxBottom", GroupBox1.Bottom)
            End Select

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows a balloon tooltip on the whole strip naming the hovered button. The items' own
    ''' tooltips are turned off so two tips do not appear; ToolStrip1_MouseMove clears this text and
    ''' turns item tooltips back on.
    ''' </summary>
    Private Sub ToolStrip1Button_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter

        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 2000
        ToolStrip1.ShowItemToolTips = False

        '指定したコントロールのツールチップ文字列を表示する
        Select Case sender.name

            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")

            Case "tsSave"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText1)
        End Select

    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove

        ToolTip1.SetToolTip(ToolStrip1, "")
        ToolStrip1.ShowItemToolTips = True

    End Sub

    ''' <summary>
    ''' Sizes every ToolTip1 popup to its text as measured in a 30-point font. The font is disposed
    ''' right after measuring.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

        'フォント指定
        Using XXX As New Font("メイリオ", 30)

            'サイズを指定
            e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), XXX)
        End Using

    End Sub
End Class
