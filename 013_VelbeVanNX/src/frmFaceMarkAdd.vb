' Keeps an editable list of text marks, each with a reading and a color, stored in an XML file,
' and inserts a clicked mark into the owner form's active control. Shown reads the XML, and
' FacePnlArrayCreate turns each entry into a small panel in FlowLayoutPanel1; the panel's Tag
' keeps mark, reading and Win32 color, and its BackColor keeps visibility (Transparent shown,
' LightGray hidden). The context menu, internal drag sorting and external text drops all edit that
' panel list. FaceDataSaveSub rebuilds the XML from panel order and Tags. tsSave.Enabled serves as
' the unsaved-changes flag checked on Closing, and window layout persists through settings read in
' Load and written on Closing.
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Xml
Imports TRZR_ClassLibrary
Imports TorbeRa.NX
Imports WelroZo.NX

Public Class frmFaceMarkAdd
    ''' <summary>
    ''' Set True only at the end of Shown, so Resize events raised while Load restores Height and
    ''' Width from settings do not run HelpSizeControlSub before its layout data is ready.
    ''' </summary>
    Private LoadSw As Boolean = False
    ''' <summary>
    ''' Declared as Object, so tsFaceMarkAdd, ActiveCtl and Activate are resolved late, at run time,
    ''' on whatever form the constructor receives.
    ''' </summary>
    Private OyaForm As Object
    Private FaceXmlFile As String

    ''' <summary>
    ''' Read from settings in Load and applied to GroupBox1.Visible in Shown.
    ''' </summary>
    Private HelpVisible As Boolean

    '**********************************************************************************
    '*フォームのサイズ変更時にコントロールの再配置を行う際の前提データ
    '**********************************************************************************
    Private Space1 As Integer
    ''' <summary>
    ''' Space1 is the gap between the list and the help group box; Space2 is the group box height
    ''' not taken by Label6. Both are reused when Label6 grows or shrinks.
    ''' </summary>
    Private Space2 As Integer
    ''' <summary>
    ''' Bottom edge the help group box keeps. The box is resized upward from here, so its top moves
    ''' and its bottom stays fixed.
    ''' </summary>
    Private GroupBoxBottom As Integer

    Private ToolTipText1 As String = "保存してウィンドウを閉じる"

    '**********************************************************
    'ドラッグアンドドロップ処理で使用する変数
    Private dragBox As Rectangle
    ''' <summary>
    ''' "SORT" while a drag that started on one of this form's marks is in progress; "" otherwise.
    ''' Drops that arrive while it is "" therefore come from outside and are handled as new entries.
    ''' </summary>
    Private OperationFlag As String
    ''' <summary>
    ''' Child index of the dragged panel, or -1 when no internal drag is running.
    ''' </summary>
    Private MotoIndex As Integer
    Private MotoPnl As Panel
    Private Dropping As Boolean

    'フラグで考えると、一度で済むドラッグアンドドロップ以外のマウス処理は
    'フローコントロール上でのドラッグムーブでイベント発生しないので
    'イベントが発生したら、別のイベントでは動作しない設計にしても支障の発生はない。
    '（フローレイアウトパネルもフォーム上にあるので、同時発生は起こりえない）
    Private SelFaceMark As Label
    ''' <summary>
    ''' Child index of the panel under the context menu, or -1 when the menu was opened on the empty
    ''' list area.
    ''' </summary>
    Private SelIdx As Integer
    ''' <summary>
    ''' Panel color before the LightGreen highlight. Only LightGray (hidden) matters when restoring:
    ''' any other saved value, including the Pink hover color, is restored as Transparent.
    ''' </summary>
    Private BkColorSave As Color

    ''' <summary>
    ''' Oya must expose tsFaceMarkAdd, ActiveCtl and Activate, because this form calls them
    ''' late-bound.
    ''' </summary>
    Public Sub New(ByRef Oya As System.Windows.Forms.Form, xmlFile As String)
        Call InitializeComponent()
        Call CommonInitializeSub(Me)
        OyaForm = Oya
        FaceXmlFile = xmlFile
    End Sub

    Private Sub frmFaceMarkAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Dark mode comes from a stored setting and defaults to False. It is read on each load, so
        ' a change takes effect the next time the form opens.
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
        Dim TrzrDark As New DarkMode
        Call TrzrDark.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)

        '**********************************************************************************
        '*フォームのサイズ変更時にコントロールの再配置を行う際の前提データ
        '**********************************************************************************
        Space1 = GroupBox1.Top - FlowLayoutPanel1.Bottom
        ' Space1 and Space2 are taken from the designer layout here, before anything has resized
        ' the controls. HelpSizeControlSub relies on these constant gaps.
        Space2 = GroupBox1.Height - Label6.Height

        'フォームの座標・サイズを復元する
        Call FaceMarkAdd_RegistrySub("Get")

        ' Cleared here; the entry count is written after the data has been read in Shown.
        tsLabel1.Text = ""

        'ドラッグスクロールの初期設定
        Dropping = False
        FlowLayoutPanel1.AutoScroll = True
        FlowLayoutPanel1.AllowDrop = True

        'タスクバーから開いた時にメニューバーのチェックマークを入れて連続起動を許さない
        OyaForm.tsFaceMarkAdd.Checked = True

        ' Starts disabled, so closing without any edit does not ask about unsaved changes.
        tsSave.Enabled = False
    End Sub

    Private Sub frmFaceMarkAdd_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Applies the persisted help visibility before the layout below is computed.
        GroupBox1.Visible = HelpVisible
        Call HelpVisibleSub()

        Call HelpSizeControlSub()

        'データは、アクセスに時間がかかる可能性に配慮して
        '画面表示完了後に取得するようにした
        Call FaceDataReadAndDisplaySub()

        ' From here on, Resize events recompute the help layout.
        LoadSw = True
    End Sub

    Sub frmFaceMarkAdd_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim ImgSvc As New Gradation
        ' Paints the form background as a gradient on every Paint event.
        ImgSvc.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
    End Sub

    Private Sub frmFaceMarkAdd_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' An enabled save button means edits since load or since the last successful save.
        If tsSave.Enabled = True Then
            If MsgBox("更新されている可能性があります。保存せずに閉じてもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then
                ' Cancelling also skips saving the settings and clearing the owner's menu check,
                ' because both come after this point.
                e.Cancel = True
                Exit Sub
            End If
        End If

        'フォームの座標・サイズを登録する
        Call FaceMarkAdd_RegistrySub("Save")

        'タスクバーから開いた時にメニューバーのチェックマークを入れて連続起動を許さない
        OyaForm.tsFaceMarkAdd.Checked = False
    End Sub

    ''' <summary>
    ''' The form appears without taking focus from the owner, so the owner's active editor keeps its
    ''' selection; focus then follows the mouse through the MouseEnter and MouseLeave handlers.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub frmFaceMarkAdd_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, GroupBox1.MouseEnter, FlowLayoutPanel1.MouseEnter
        ' Hovering over the form, the help box or the list brings this window forward.
        Me.Activate()
    End Sub

    Private Sub frmFaceMarkAdd_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        ' Leaving the form hands focus back to the owner, so typing continues there.
        OyaForm.Activate()
    End Sub

    '************************************************************************************
    'フォームの閉じるボタンをToolStrip1のタスクバーにコピーして
    '閉じる予告をするとともにマウスが来たらウインドウのアクティブ化を行う
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter
        ' This and ToolStrip1Button_MouseEnter both handle the same two items; this one changes
        ' the cursor and activation, the other sets the balloon tooltip.
        Me.Cursor = Cursors.Hand
        Me.Activate
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave
        Me.Cursor = Cursors.Default
        OyaForm.Activate
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Me.Close
            Case "tsSave"
                ' tsSave.Enabled is cleared before the save and set again only when the write
                ' fails, so Closing asks about unsaved changes only in that case.
                tsSave.Enabled = False
                FaceDataSaveSub

                Me.Close
        End Select
    End Sub

    ''' <summary>
    ''' Second handler of ToolStrip1.MouseMove; ToolStrip1_MouseMove also handles it and clears the
    ''' tooltip text.
    ''' </summary>
    Private Sub ToolStrip1_MouseMove_1(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        Me.Activate
    End Sub

    Private Sub frmFaceMarkAdd_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close
        End If
    End Sub

    Private Sub FlowLayoutPanel1_MouseUp(sender As Object, e As MouseEventArgs) Handles FlowLayoutPanel1.MouseUp
        ' Bit test on the button flags, so a right press counts even when other buttons are held
        ' as well.
        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then
            ContextMenuStrip1.Show(sender, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Attached to every mark label in FacePnlArrayCreate. The menu opens with the label as
    ''' SourceControl, which Opening uses to tell an entry from the empty list area.
    ''' </summary>
    Private Sub FaceMark_MouseUp(sender As Object, e As MouseEventArgs)
        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then
            ContextMenuStrip1.Show(sender, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(snder As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        'Menuのダークモード
        Dim TrzrColor As New DarkMode
        TrzrColor.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)

        ' Empty area: only adding, and pasting when text is present, make sense, and the selection
        ' state is reset.
        If ContextMenuStrip1.SourceControl Is FlowLayoutPanel1 Then
            SelFaceMark = Nothing
            BkColorSave = Nothing
            SelIdx = -1

            FaceMarkAdd.Enabled = True
            FaceMarkMainte.Enabled = False
            FaceMarkDelete.Enabled = False
            FaceMarkPaste.Enabled = IIf(Clipboard.ContainsText, True, False)
            FaceMarkDisp.Enabled = False
        Else
            ' SourceControl is the mark label, because only mark labels are wired to
            ' FaceMark_MouseUp. Its Tag holds the reading and its Parent is the entry panel.
            SelFaceMark = ContextMenuStrip1.SourceControl
            BkColorSave = SelFaceMark.Parent.BackColor
            ' Highlights the target entry while the menu is open; ContextMenuStrip1_Closing
            ' restores it.
            SelFaceMark.Parent.BackColor = Color.LightGreen

            ' Edit uses this index to put the rebuilt panel back in the same position.
            SelIdx = FlowLayoutPanel1.Controls.GetChildIndex(SelFaceMark.Parent)

            FaceMarkAdd.Enabled = False
            FaceMarkMainte.Enabled = True
            FaceMarkDelete.Enabled = True
            FaceMarkPaste.Enabled = False
            FaceMarkDisp.Enabled = True
        End If


    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim FaceMarkInput As frmFaceMarkInput

        ' Closing the menu first raises Closing, which restores the highlight before a dialog
        ' opens or the visibility toggle below runs.
        ContextMenuStrip1.Close

        Select Case e.ClickedItem.Name
            Case "FaceMarkAdd"
                '実験中メニューからフォームを呼んで直接入力可能な構造である
                FaceMarkInput = New frmFaceMarkInput
                FaceMarkInput.pFaceMark = ""
                FaceMarkInput.pFaceYomi = ""
                FaceMarkInput.pFaceColor = Color.Black
                FaceMarkInput.ShowDialog
                If FaceMarkInput.rSaveFlag = True Then
                    ' Position is the count before the add, so the new panel ends up last. With 4
                    ' panels it is added at index 4 and stays there.
                    Call FlowPanelAppendSub(FaceMarkInput.rFaceMark, FaceMarkInput.rFaceYomi, FaceMarkInput.rFaceColor, FlowLayoutPanel1.Controls.Count, "True")
                    FaceMarkInput.Dispose
                    
                    ' Refreshes the entry count shown in the status label.
                    tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
                End If

                FaceMarkInput.Dispose
            Case "FaceMarkMainte"
                FaceMarkInput = New frmFaceMarkInput
                ' The mark label's Tag holds the reading.
                FaceMarkInput.pFaceMark = SelFaceMark.Text
                FaceMarkInput.pFaceYomi = SelFaceMark.Tag
                FaceMarkInput.pFaceColor = SelFaceMark.ForeColor
                FaceMarkInput.ShowDialog
                If FaceMarkInput.rSaveFlag = True Then
                    ' The old panel is removed and a new one is built at SelIdx. A LightGray
                    ' BkColorSave yields "False", so a hidden entry stays hidden after editing.
                    FlowLayoutPanel1.Controls.Remove(SelFaceMark.Parent)

                    Call FlowPanelAppendSub(FaceMarkInput.rFaceMark, FaceMarkInput.rFaceYomi, FaceMarkInput.rFaceColor, SelIdx, IIf(BkColorSave = Color.LightGray, "False", "True"))

                    FaceMarkInput.Dispose
                End If
                SelFaceMark.Parent.BackColor = IIf(BkColorSave = Color.LightGray, Color.LightGray, Color.Transparent)
                ' After a save the old panel has been removed from the list, so its own Parent is
                ' Nothing and it is disposed. On cancel it is still listed and only gets its color
                ' back.
                If SelFaceMark.Parent.Parent Is Nothing Then
                    SelFaceMark.Parent.Dispose()
                    SelFaceMark = Nothing
                End If
                FaceMarkInput.Dispose
            Case "FaceMarkDelete"
                ' Asks for confirmation, because deleting an entry cannot be undone.
                If MsgBox("削除すると元に戻すことはできません。いいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.Yes Then
                    FlowLayoutPanel1.Controls.Remove(SelFaceMark.Parent)
                    SelFaceMark.Parent.Dispose()
                    SelFaceMark = Nothing
                    ' Marks the list as changed so Closing warns when it is not saved.
                    tsSave.Enabled = True

                    tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
                Else
                    ' A declined delete only restores the entry's color.
                    SelFaceMark.Parent.BackColor = IIf(BkColorSave = Color.LightGray, Color.LightGray, Color.Transparent)

                End If
            Case "FaceMarkPaste"
                FaceMarkInput = New frmFaceMarkInput
                FaceMarkInput.pFaceMark = Clipboard.GetText
                FaceMarkInput.pFaceYomi = ""
                ' Pasted marks default to white in dark mode and to black otherwise.
                FaceMarkInput.pFaceColor = IIf(DarkMode, Color.White, Color.Black)
                FaceMarkInput.ShowDialog

                If FaceMarkInput.rSaveFlag = True Then
                    FlowPanelAppendSub(FaceMarkInput.rFaceMark, FaceMarkInput.rFaceYomi, FaceMarkInput.rFaceColor, FlowLayoutPanel1.Controls.Count, "True")

                    FaceMarkInput.Dispose
                    tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)

                    '貼り付け産の保存設定がONの時手動クリア
                    If CBool(GetSetting("TorbeRa.NP", "StartUp", "ClipBoardClear", "True")) Then
                        Clipboard.Clear
                    End If
                End If

                FaceMarkInput.Dispose

            Case "FaceMarkDisp"
                ' Toggles visibility against the pre-menu color: LightGray becomes Transparent
                ' (shown); Transparent or Pink becomes LightGray (hidden).
                SelFaceMark.Parent.BackColor = IIf(BkColorSave = Color.LightGray, Color.Transparent, Color.LightGray)
                tsSave.Enabled = True
        End Select
    End Sub

    Private Sub FlowPanelAppendSub(Mark As String, Yomi As String, Colorw As Color, Pos As Integer,  TrueFalse As String)
        ' An empty mark or reading adds nothing and leaves tsSave unchanged, so a dialog that
        ' returns blanks leaves no trace.
        If Mark = "" OrElse Yomi = "" Then GoTo PROC_EXIT

        FlowLayoutPanel1.SuspendLayout

        Dim TempP As Panel = FacePnlArrayCreate(Mark, Yomi, Colorw, TrueFalse)
        ' FacePnlArrayCreate appends the panel at the end, and this moves it to Pos. With 5 panels
        ' and Pos 2, the new panel goes from index 5 to 2, and the old entries 2 to 4 move to 3 to
        ' 5.
        FlowLayoutPanel1.Controls.SetChildIndex(TempP, Pos)

        tsSave.Enabled = True

        FlowLayoutPanel1.ResumeLayout

PROC_EXIT:
    End Sub

    Private Sub ContextMenuStrip1_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing
        ' Nothing when the menu was opened on the empty area, or after a delete, so no highlight
        ' is left to undo.
        If SelFaceMark Is Nothing Then Exit Sub

        SelFaceMark.Parent.BackColor = IIf(BkColorSave = Color.LightGray, Color.LightGray, Color.Transparent)
    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        GroupBox1.Visible = Not GroupBox1.Visible

        Call HelpVisibleSub()
    End Sub

    Private Sub HelpVisibleSub()
        If GroupBox1.Visible = False Then
            ' With help hidden, the list stretches down to the help button, leaving a gap of 2 ×
            ' perDPIY.
            FlowLayoutPanel1.Height = HelpBtn.Top - FlowLayoutPanel1.Top - (2 * perDPIY)
            HelpBtn.Image = My.Resources.Up
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を開く")
        Else
            Call HelpSizeControlSub()
            HelpBtn.Image = My.Resources.Down

            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を閉じる")
        End If
    End Sub

    Private Sub frmFaceMarkAdd_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If LoadSw = True Then
           ' Records the group box bottom after each user resize, so HelpSizeControlSub grows the
           ' box upward from the new edge.
           GroupBoxBottom = GroupBox1.Bottom

           Call HelpSizeControlSub()
        End If
    End Sub

    Private Sub HelpSizeControlSub()
        If GroupBox1.Visible = True Then
            'Label6の高さをMaxにしてフォントサイズを取得　　2025-7-12
            Dim sz As Size = TextRenderer.MeasureText(Label6.Text, Label6.Font, New Size(Label6.Width, 0), TextFormatFlags.WordBreak)
            Label6.Height = sz.Height + (4 * perDPIY)

            ' Example with perDPIY 1: text needing 60 px gives Label6 64; with Space2 20 the box
            ' is 84 high; with GroupBoxBottom 400 its top is 316, and the list ends Space1 above
            ' that.
            GroupBox1.Height = Label6.Height + Space2
            GroupBox1.Top = GroupBoxBottom - GroupBox1.Height
            FlowLayoutPanel1.Height = GroupBox1.Top - FlowLayoutPanel1.Top - Space1
            FlowLayoutPanel1.Width = GroupBox1.Width
        Else
            FlowLayoutPanel1.Height = HelpBtn.Top - FlowLayoutPanel1.Top - (2 * perDPIY)
        End If
    End Sub

    Private Sub FaceDataReadAndDisplaySub()
        Dim DispFlag As String = ""
        Dim ColorN As Color

        Dim xDoc As New XmlDocument
        ' Clears the list so a reread never duplicates entries.
        Call FlowLayoutPanel1.Controls.Clear()

        If IO.File.Exists(FaceXmlFile) Then
            Try
                ' Read as Shift_JIS to match the shift_jis declaration that FaceDataSaveSub
                ' writes.
                Using sr As New IO.StreamReader(FaceXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                    xDoc.Load(sr)
                    sr.Close()
                End Using
            Catch ex As Exception
                ' Unreadable XML closes the form. Closing then runs without a prompt, because
                ' tsSave is still disabled.
                MsgBox("顔文字XMLデータが壊れているようです。処理を継続できないのでウィンドウを閉じます。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
                Me.Close
                Exit Sub
            End Try
        Else
            ' A missing file gives an empty root: the loop adds nothing, and the first save
            ' creates the file.
            xDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><顔文字Root></顔文字Root>")
        End If

        Dim Root As XmlElement = xDoc.DocumentElement
        Dim xNodes As XmlNodeList = Root.ChildNodes

        FlowLayoutPanel1.SuspendLayout

        ' 表示 and Color are optional and default to shown and black. 顔文字 and 読み are read directly,
        ' so each entry is expected to carry both.
        For Each pNode As XmlElement In xNodes

            DispFlag = If(pNode("表示") Is Nothing, "True", pNode("表示").InnerText)
            ' Color is stored as the integer from ColorTranslator.ToWin32, so it is converted back
            ' with FromWin32.
            ColorN = If(pNode("Color") Is Nothing, Color.Black, ColorTranslator.FromWin32(pNode("Color").InnerText))

            Call FacePnlArrayCreate(pNode("顔文字").InnerText, pNode("読み").InnerText, ColorN, DispFlag)
        Next

        FlowLayoutPanel1.ResumeLayout

        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
    End Sub

    ''' <summary>
    ''' Builds one entry panel with the reading in small type on top and the mark below, appends it
    ''' to the list and returns it. The Tag has the form mark, tab, reading, tab, Win32 color;
    ''' FaceMark_Click and FaceDataSaveSub split it on tabs.
    ''' </summary>
    Private Function FacePnlArrayCreate(ByVal pFaceMark As String, ByVal pFaceYomi As String, pFaceColor As Color, FaceDisp As String) As Panel
        Dim FacePnl As New Panel
        Dim FaceMark As New Label
        Dim FaceYomi As New Label

        FaceYomi.Parent = FacePnl
        FaceYomi.AutoSize = True
        FaceYomi.BackColor = Color.Transparent
        FaceYomi.Font = New Font("メイリオ", 6)
        FaceYomi.Text = pFaceYomi
        FaceYomi.AllowDrop = True
        ' Only the mark label's Tag carries the reading; the edit menu reads it from there.
        FaceYomi.Tag = ""
        FaceYomi.Location = New Point(0, 0)
        FaceYomi.ForeColor = IIf(DarkMode, Color.White, Color.Black)

        FaceMark.Parent = FacePnl
        FaceMark.AutoSize = True
        FaceMark.BackColor = Color.Transparent
        FaceMark.Font = IIf(DarkMode, New Font("メイリオ", 9, FontStyle.Bold), New Font("メイリオ", 9))
        FaceMark.Text = pFaceMark
        FaceMark.AllowDrop = True
        FaceMark.Tag = pFaceYomi
        FaceMark.Location = New Point(0, FaceYomi.Bottom + 1)

        ' In dark mode black is shown as white, and in light mode white is shown as black. The Tag
        ' keeps pFaceColor, so saving writes the original color.
        If DarkMode = True Then
            FaceMark.ForeColor = IIf(pFaceColor = Color.Black, Color.White, pFaceColor)
        Else
            FaceMark.ForeColor = IIf(pFaceColor = Color.White, Color.Black, pFaceColor)
        End If

        FacePnl.Margin = New Padding(0, 0, 15, 5)
        ' The panel takes its width from the mark label and its height down to the mark label's
        ' bottom.
        FacePnl.Size = New Size(FaceMark.Size.Width, FaceMark.Bottom)
        FacePnl.Tag = pFaceMark & vbTab & pFaceYomi & vbTab & ColorTranslator.ToWin32(pFaceColor)

        Select Case FaceDisp
            Case "True"
                FacePnl.BackColor = Color.Transparent
                FacePnl.Cursor = Cursors.Hand
            Case "False"
                FacePnl.BackColor = Color.LightGray
                FacePnl.Cursor = Cursors.Default
        End Select

        ' The reading label gets only Click. Right-click menus, hover, dragging and drop targets
        ' all go through the mark label.
        AddHandler FaceMark.Click, AddressOf FaceMark_Click
        AddHandler FaceYomi.Click, AddressOf FaceMark_Click
        AddHandler FaceMark.MouseEnter, AddressOf FaceMark_MouseEnter
        AddHandler FaceMark.MouseLeave, AddressOf FaceMark_MouseLeave
        AddHandler FaceMark.MouseDown, AddressOf FaceMark_MouseDown_DragDrop
        AddHandler FaceMark.MouseMove, AddressOf FaceMark_MouseMove_DragDrop
        AddHandler FaceMark.DragEnter, AddressOf FaceMark_DragEnter
        AddHandler FaceMark.DragDrop, AddressOf FaceMark_DragDrop
        AddHandler FaceMark.DragLeave, AddressOf FaceMark_DragLeave
        AddHandler FaceMark.MouseUp, AddressOf FaceMark_MouseUp

        FlowLayoutPanel1.Controls.Add(FacePnl)

        'Documentきまり良すぎ
        'https://docs.microsoft.com/ja-jp/dotnet/api/system.windows.forms.flowlayoutpanel.anchor?view=net-5.0
        'これを知らないとFlowLayoutPanelを使いこなせない。Anchor使って当然・・らしい。
        FlowLayoutPanel1.Controls.Item(FlowLayoutPanel1.Controls.Count - 1).Anchor = AnchorStyles.None

        Return FacePnl
    End Function

    '********************************************************************************
    'MarkとYomiの、文字の色やサイズが微妙に違う。何故だ❓
    '両方ともLabelやけど。
    '********************************************************************************
    Private Sub FaceMark_MouseEnter(sender As Object, e As EventArgs)
        ' Hover tint applies only to shown entries, so the LightGray of a hidden entry and the
        ' LightGreen menu highlight stay as they are.
        If CType(sender, Label).Parent.BackColor = Color.Transparent Then CType(sender, Label).Parent.BackColor = Color.Pink
    End Sub

    Private Sub FaceMark_MouseLeave(sender As Object, e As EventArgs)
        If CType(sender, Label).Parent.BackColor = Color.Pink Then CType(sender, Label).Parent.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Inserts the entry into the owner's active control at its selection. Hidden (LightGray)
    ''' entries insert nothing, and focus always returns to the owner afterwards.
    ''' </summary>
    Public Sub FaceMark_Click(sender As Object, e As MouseEventArgs)
        Dim SelPos As Integer

        If (e.Button And MouseButtons.Left) <> MouseButtons.Left Then Exit Sub

        If CType(sender, Label).Parent.BackColor <> Color.LightGray Then
            If OyaForm.ActiveCtl IsNot Nothing Then
                ' The insertion point is saved before SelectedText replaces the selection and
                ' moves it.
                SelPos = OyaForm.ActiveCtl.SelectionStart

                'TabがTagにメモされているので分離
                Dim MarkArray As String() = CType(sender, Label).Parent.Tag.ToString.Split(vbTab.ToCharArray)
                OyaForm.ActiveCtl.SelectedText = MarkArray(0)
                ' Black inserts with the control's current formatting. Any other color reselects
                ' the inserted text and colors it: SelPos 10 with a 5-character mark colors
                ' characters 10 to 14, then collapses the selection.
                If ColorTranslator.FromWin32(MarkArray(2)) <> Color.Black Then
                    '一度色を選択してから挿入仕切った後にフォントサイズがデフォルトに戻らないのを修正　2025-7-12
                    OyaForm.ActiveCtl.SelectionStart = SelPos
                    OyaForm.ActiveCtl.SelectionLength = MarkArray(0).Length()
                    OyaForm.ActiveCtl.SelectionColor = ColorTranslator.FromWin32(MarkArray(2))
                    OyaForm.ActiveCtl.SelectionLength = 0
                End If

                OyaForm.ActiveCtl.Focus
            Else
                MsgBox("トピックス、本文、徒然ボードのいずれかをマウスカーソルで選択して下さい", MsgBoxStyle.Information, "徒然Diary.NX")
            End If
        End If

        OyaForm.Activate()
    End Sub

    Public Sub FaceMark_MouseDown_DragDrop(sender As Object, e As MouseEventArgs)
        If (e.Button And MouseButtons.Left) <> MouseButtons.Left Then Exit Sub

        ' A DragSize-sized box centered on the press point. Pressing at (20,10) with a 4×4
        ' DragSize gives a box at (18,8); the drag starts once the pointer leaves it.
        Dim dragSize As Size = SystemInformation.DragSize

        ' ドラッグボックス内でマウスがドロップされた時にドラッグを開始する
        dragBox = New Rectangle(New Point(e.X - (dragSize.Width / 2), _
                                          e.Y - (dragSize.Height / 2)), dragSize)

        ' Resets the drag state, so a plain click never counts as a sort.
        OperationFlag = ""
        MotoIndex = -1
    End Sub

    Public Sub FaceMark_MouseMove_DragDrop(sender As Object, e As MouseEventArgs)
        If (e.Button And MouseButtons.Left) <> MouseButtons.Left Then Exit Sub

        ' マウスボタンが押されている場合にのみ、ドラッグを開始するか調べる
        If (Not (dragBox = Rectangle.Empty)) AndAlso (Not dragBox.Contains(e.X, e.Y)) Then
            OperationFlag = "SORT"
            MotoPnl = CType(sender, Label).Parent
            MotoIndex = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, Label).Parent)
            Dropping = True

            ' Carrying the mark as text lets DragEnter's text check accept the data.
            Dim dataObj As New DataObject(DataFormats.Text, CType(sender, Label).Text)
            ' DoDragDrop returns only after the drop or cancel. The DragEnter and DragDrop
            ' handlers see "SORT" meanwhile, and the state is reset right after.
            MotoPnl.DoDragDrop(dataObj, DragDropEffects.All)

            OperationFlag = ""
            MotoIndex = -1
            Dropping = False
        End If
    End Sub

    Public Sub FaceMark_DragEnter(sender As Object, e As DragEventArgs)
        ' Index of the panel under the pointer; a drop inserts before it.
        Dim i As Integer = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, Label).Parent)

        Select Case OperationFlag
            Case "SORT"
                If e.Data.GetDataPresent(DataFormats.Text) Then
                    ' Dropping on itself or on the next panel leaves the order unchanged. With
                    ' MotoIndex 3, targets 3 and 4 both land the panel back at 3, so they are
                    ' refused.
                    If i = MotoIndex OrElse i - 1 = MotoIndex Then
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

            ' No internal drag is running, so the data comes from outside. Text is accepted as a
            ' copy and offered as a new entry.
            Case ""
                Dropping = True

                e.Effect = IIf(e.Data.GetDataPresent(DataFormats.Text), DragDropEffects.Copy, DragDropEffects.None)

                If e.Effect = DragDropEffects.Copy Then
                    tsLabel1.Text = "この顔文字の前にドロップします"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
                End If
        End Select
    End Sub

    Private Sub FlowLayoutPanel1_DragEnter(sender As Object, e As DragEventArgs) Handles FlowLayoutPanel1.DragEnter
        Select Case OperationFlag
            Case "SORT"
                If e.Data.GetDataPresent(DataFormats.Text) Then
                    ' Moving the last panel to the end changes nothing, so the move is refused.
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
                Dropping = True
                e.Effect = IIf(e.Data.GetDataPresent(DataFormats.Text), DragDropEffects.Copy, DragDropEffects.None)
                If e.Effect = DragDropEffects.Copy Then
                    tsLabel1.Text = "最後尾に移動します"
                    tsLabel1.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
                End If
        End Select
    End Sub

    Public Sub FaceMark_DragDrop(sender As Object, e As DragEventArgs)
        Select Case OperationFlag
            Case "SORT"
                FlowLayoutPanel1.SuspendLayout

                Dim SakiIndex As Integer = FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, Label).Parent)

                ' Moving forward, taking the panel out shifts the target down by one. Moto 1 and
                ' Saki 4 give index 3, just before the former item 4; Moto 4 and Saki 1 give index
                ' 1.
                If MotoIndex < SakiIndex Then
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPnl, SakiIndex - 1)
                Else
                    FlowLayoutPanel1.Controls.SetChildIndex(MotoPnl, SakiIndex)
                End If

                tsSave.Enabled = True

                FlowLayoutPanel1.ResumeLayout

            Case ""
                ' An external drop opens the input dialog, and a saved result goes in before the
                ' target panel.
                Call doDropSub(sender, e, FlowLayoutPanel1.Controls.GetChildIndex(CType(sender, Label).Parent))

                Dropping = False
                ' Takes focus back after the modal dialog.
                Me.Select()
        End Select

        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
    End Sub

    Private Sub FlowLayoutPanel1_DragDrop(sender As Object, e As DragEventArgs) Handles FlowLayoutPanel1.DragDrop
        Select Case OperationFlag
            Case "SORT"
                FlowLayoutPanel1.SuspendLayout

                ' Dropping on the empty area targets the end of the list, with the panel count as
                ' the index.
                FlowLayoutPanel1.Controls.SetChildIndex(MotoPnl, FlowLayoutPanel1.Controls.Count)

                tsSave.Enabled = True

                FlowLayoutPanel1.ResumeLayout

            Case ""
                ' An external drop on the empty area adds the new entry after all others.
                doDropSub(sender, e, FlowLayoutPanel1.Controls.Count)

                Dropping = False
                Me.Select()
        End Select

        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
    End Sub

    ''' <summary>
    ''' Prefills only the mark with the dropped text; the reading and color are left to the dialog.
    ''' A result is added at SakiIndex only if the dialog reports it saved.
    ''' </summary>
    Private Sub doDropSub(sender As Object, e As DragEventArgs, SakiIndex As Integer)
        Dim FaceMarkInput As New frmFaceMarkInput
        FaceMarkInput.pFaceMark = e.Data.GetData(DataFormats.Text)
        FaceMarkInput.ShowDialog

        If FaceMarkInput.rSaveFlag = True Then
            Call FlowPanelAppendSub(FaceMarkInput.rFaceMark, FaceMarkInput.rFaceYomi, FaceMarkInput.rFaceColor, SakiIndex, "True")
        End If

        FaceMarkInput.Dispose
    End Sub

    Private Sub FaceMark_DragLeave(sender As Object, e As EventArgs)
        ' Puts the entry count back in the status label after a drag hint.
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
    End Sub

    Private Sub FlowLayoutPanel1_DragLeave(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.DragLeave
        tsLabel1.Text = "登録数:" & FlowLayoutPanel1.Controls.Count & "件"
        tsLabel1.ForeColor = IIf(DarkMode, Color.White, Color.Black)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole file from the current panel order, with the same element names that
    ''' FaceDataReadAndDisplaySub reads.
    ''' </summary>
    Private Sub FaceDataSaveSub()
        Dim xDoc As New XmlDocument
        xDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><顔文字Root></顔文字Root>")

        Dim Root As XmlElement = xDoc.DocumentElement

        For i As Integer = 0 To FlowLayoutPanel1.Controls.Count - 1
            Dim faceDataE As XmlElement = xDoc.CreateElement("faceData")
            Dim faceMarkE As XmlElement = xDoc.CreateElement("顔文字")
            Dim faceYomiE As XmlElement = xDoc.CreateElement("読み")
            Dim faceDispE As XmlElement = xDoc.CreateElement("表示")
            Dim faceColorE As XmlElement = xDoc.CreateElement("Color")

            ' A Tag must split into exactly three fields, mark, reading and color (upper bound 2);
            ' other panels are skipped.
            Dim temp As String() = FlowLayoutPanel1.Controls.Item(i).Tag.split(vbTab)
            If temp.GetUpperBound(0) <> 2 Then Continue For

            Dim faceMark As XmlText = xDoc.CreateTextNode(temp(0))
            Dim faceYomi As XmlText = xDoc.CreateTextNode(temp(1))
            ' Visibility is derived from BackColor: Transparent is written as "True", any other
            ' color as "False".
            Dim faceDisp As XmlText = xDoc.CreateTextNode(IIf(FlowLayoutPanel1.Controls.Item(i).BackColor = Color.Transparent, "True", "False"))
            ' Writes the original Win32 color from the Tag, not the color adjusted for dark mode.
            Dim faceColor As XmlText = xDoc.CreateTextNode(temp(2))

            faceMarkE.AppendChild(faceMark)
            faceYomiE.AppendChild(faceYomi)
            faceDispE.AppendChild(faceDisp)
            faceColorE.AppendChild(faceColor)

            faceDataE.AppendChild(faceMarkE)
            faceDataE.AppendChild(faceYomiE)
            faceDataE.AppendChild(faceDispE)
            faceDataE.AppendChild(faceColorE)

            Root.AppendChild(faceDataE)
        Next

        Try
            If IO.File.Exists(FaceXmlFile) Then
                ' Resets attributes such as ReadOnly or Hidden on an existing file before it is
                ' overwritten.
                IO.File.SetAttributes(FaceXmlFile, IO.FileAttributes.Normal)
                IO.File.SetAttributes(FaceXmlFile, IO.FileAttributes.Archive)
            End If
            ' The file is written with the shift_jis encoding from the declaration, which the
            ' reader expects.
            xDoc.Save(FaceXmlFile)
        Catch ex As Exception
            MsgBox("顔文字XMLファイルの更新の際エラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
            ' A failed write re-enables the save button, so Closing asks before the edits are
            ' discarded.
            tsSave.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' "Get" restores layout and help state, with the current values as defaults so a first run
    ''' keeps the designer layout; "Save" stores them. Any other value does nothing.
    ''' </summary>
    Private Sub FaceMarkAdd_RegistrySub(ByRef Syori As String)
        Select Case Syori
            Case "Get"
                Left = CInt(GetSetting("TorbeRa.NP", "FaceMarkAdd", "LeftPos", Left))
                Top = CInt(GetSetting("TorbeRa.NP", "FaceMarkAdd", "TopPos", Top))
                Height = CInt(GetSetting("TorbeRa.NP", "FaceMarkAdd", "meHeight", Height))
                Width = CInt(GetSetting("TorbeRa.NP", "FaceMarkAdd", "meWidth", Width))
                ' The default follows the designer's Label6 visibility; Shown applies the value to
                ' GroupBox1.
                HelpVisible = CBool(GetSetting("TorbeRa.NP", "FaceMarkAdd", "HelpVisible", Label6.Visible))
                GroupBoxBottom = CInt(GetSetting("TorbeRa.NP", "FaceMarkAdd", "GroupBoxBottom", GroupBox1.Bottom))
            Case "Save"
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "LeftPos", Left)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "TopPos", Top)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "meHeight", Height)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "meWidth", Width)
                ' Label6 sits in GroupBox1, so its Visible reads False when the group box is
                ' hidden; this records whether help was open.
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "HelpVisible", Label6.Visible)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "GroupBoxBottom", GroupBox1.Bottom)
        End Select

    End Sub

    ''' <summary>
    ''' The item's own tooltip is cleared, and ToolTip1 shows a balloon on the whole strip instead;
    ''' sender is late-bound as a ToolStripItem.
    ''' </summary>
    Private Sub ToolStrip1Button_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter

        sender.ToolTipText = ""
        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 2000

        Select Case sender.name
            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsSave"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText1)
        End Select
    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Clears the strip's balloon text on each mouse move over the strip.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        Dim fntP As New Font("メイリオ", 30)

        ' Sizes the balloon as if its text were drawn in a 30-point font, making it larger than
        ' its default text size; the measuring font is disposed at once.
        e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), fntP)
        fntP.Dispose()
    End Sub

End Class
