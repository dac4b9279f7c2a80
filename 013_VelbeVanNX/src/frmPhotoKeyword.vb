' Edits a list of photo keywords held in an XML file whose path is read from the registry, showing
' them one per row in DataGridView1 and saving them back on request. Loading runs in the Shown
' handler: PhotoKeywordDocCreate parses the file into xmlPhotoKeywordDoc, DataReadAndDisplaySub
' fills the grid, and each row's Tag holds the 位置 attribute that links it to its Data element.
' Edits, moves and sorts change the in-memory XML at once, through DOMUpdateSub, the up/down
' toolbar cases or ColumnHeaderMouseClick, and only the save button writes the file. An enabled
' tsSave doubles as the unsaved-changes flag checked on closing, and SelRowIdx plus a LightBlue
' back colour in column 0 carry the chosen row.
Imports System.Drawing.Text
Imports System.Text
Imports TALNOREL_ClassLibrary

Public Class frmPhotoKeyword
    ''' <summary>
    ''' Stays False until the Shown handler has filled the grid, so the grid's click, mouse-enter
    ''' and rows-added handlers ignore events raised during loading.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' Editing control captured in EditingControlShowing; CellEndEdit and DOMUpdateSub read its
    ''' text, and DOMUpdateSub sets it back to Nothing.
    ''' </summary>
    Dim DGVTextBox As DataGridViewTextBoxEditingControl = Nothing
    ''' <summary>
    ''' Index of the row highlighted in column 0, or -1 when none is; the up and down toolbar cases
    ''' move this row past its neighbour.
    ''' </summary>
    Dim SelRowIdx As Integer
    ''' <summary>
    ''' Help panel visibility restored from the registry in WindowSizeSaveGetSub("Get") and applied
    ''' in the Load handler.
    ''' </summary>
    Dim HelpVisible As Boolean
    ''' <summary>
    ''' Highest 位置 value read from the file; DOMUpdateSub increments it to number each new keyword,
    ''' e.g. values 3, 7 and 5 give 7 and the next keyword gets 8.
    ''' </summary>
    Dim MaxNo As Integer
    Dim PhotoKeywordXmlFile As String
    ''' <summary>
    ''' Parsed keyword file; all edits are applied here first and the save button writes it back to
    ''' PhotoKeywordXmlFile.
    ''' </summary>
    Dim xmlPhotoKeywordDoc As System.Xml.XmlDocument
    ''' <summary>
    ''' Document element whose child Data elements are the keywords, kept in the same order as the
    ''' grid rows.
    ''' </summary>
    Dim xmlPhotoKeywordRoot As System.Xml.XmlElement
    ''' <summary>
    ''' Tooltip texts for the save, move-down and move-up buttons, used for the balloon tooltips and
    ''' restored onto buttons when they become disabled.
    ''' </summary>
    Dim ToolTipText1 As String = "保存してウィンドウを閉じる"
    Dim ToolTipText2 As String = "選択した行を下に移動する"
    Dim ToolTipText3 As String = "選択した行を上に移動する"

    ''' <summary>
    ''' ウィンドウの作成
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' ShowDialog runs from the constructor, so New blocks until the window closes and the
        ' caller receives an already closed form.
        ShowDialog()

    End Sub

    ''' <summary>
    ''' ロード時に行う処理
    ''' </summary>
    Private Sub frmPhotoKeyword_Load(sender As Object, e As EventArgs) Handles Me.Load

        CommonRegistrySub()
        CommonInitializeSub(Me)
        'ウィンドウサイズ調整
        WindowSizeSaveGetSub("Get")
        'フォームの設定をする
        Me.BackColor = BaseLightColor
        'DataGridViewの設定をする
        Me.DataGridView1.BackgroundColor = BaseMiddleColor2
        'キー操作を検知する
        Me.KeyPreview = True
        'ヘルプボタン
        HelpBtn.Parent = Me
        ' Places the help button 24 DPI-scaled pixels in from the right edge and 8 above the
        ' toolbar; making the form its parent lets it sit over other controls, and BringToFront
        ' below keeps it on top.
        HelpBtn.Location = New Point(Me.Width - HelpBtn.Width - 24 * perDPIX, ToolStrip1.Top - HelpBtn.Height - 8 * perDPIY)
        'ヘルプの表示・非表示
        GroupBox1.Visible = HelpVisible
        ' GroupBox1's visibility must be set before HelpVisibleSub, which sizes the grid from it.
        HelpVisibleSub()
        HelpBtn.BringToFront()

    End Sub

    ''' <summary>
    ''' データグリッドビューに行を追加
    ''' </summary>
    Private Sub frmPhotoKeyword_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' If the file cannot be loaded nothing in the If block runs and LoadSw stays False, while
        ' PhotoKeywordDocCreate has already asked the form to close.
        Dim h As Integer

        'データグリッドビュー行の幅設定
        DataGridViewInitSub2()

        'データグリッドビューの行追加
        If PhotoKeywordDocCreate() = True Then
            'データの表示
            DataReadAndDisplaySub()
            'データグリッドビュー高さの設定
            h = GroupBox1.Top - DataGridView1.Top - 8 * perDPIY
            ' Only shrinks the grid so it ends 8 DPI-scaled pixels above the help panel; it is
            ' never grown here.
            If DataGridView1.Height > h Then
                DataGridView1.Height = h
            End If
            '各ボタンの設定
            tsSave.Enabled = False
            tsUpBtn.Enabled = False
            tsDownBtn.Enabled = False
            tsSave.ToolTipText = ToolTipText1
            tsDownBtn.ToolTipText = ToolTipText2
            tsUpBtn.ToolTipText = ToolTipText3
            ' Set last, so the rows added by DataReadAndDisplaySub did not trigger
            ' DataGridView1_RowsAdded.
            LoadSw = True
        End If
    End Sub

    ''' <summary>
    ''' ウィンドウの最大化・元に戻す時に行う処理
    ''' </summary>
    Private Sub frmPhotoKeyword_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Same shrink-only rule as in the Shown handler, reapplied whenever the window is resized.
        Dim h As Integer
        'DataGridViewの高さ設定
        h = GroupBox1.Top - DataGridView1.Top - 8 * perDPIY
        If DataGridView1.Height > h Then
            DataGridView1.Height = h
        End If
    End Sub

    ''' <summary>
    ''' ウィンドウを閉じる前に行う処理
    ''' </summary>
    Private Sub frmPhotoKeyword_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled save button means unsaved changes; answering No cancels the close and also
        ' skips saving the window position.
        If tsSave.Enabled = True Then
            If MsgBox("更新されている可能性があります。保存せずに閉じてもいいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
                Return
            End If
        End If
        'ウィンドウサイズ、位置の保存
        WindowSizeSaveGetSub("Save")
    End Sub

    ''' <summary>
    ''' タイトルバー表示部をグラデーション描画
    ''' </summary>
    Public Sub Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

        Dim g As New Gradation
        Call g.ControlGradation(Panel1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)

    End Sub

    ''' <summary>
    ''' ツールバー ﾏｳｽｶｰｿﾙが入ったときをカーソルを変更する
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter, tsDownBtn.MouseEnter, tsUpBtn.MouseEnter
        ' This and ToolStrip1Button_MouseEnter both handle the same MouseEnter events, one for the
        ' cursor and one for the tooltip.
        Me.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    '''ツールバー ﾏｳｽｶｰｿﾙが抜けたときにカーソルを変更する
    ''' </summary>
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave, tsDownBtn.MouseLeave, tsUpBtn.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' ツールバーをクリックしたときの操作
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Dispatches on the clicked item's Name, so renaming a toolbar item silently drops its
        ' case.
        Dim ctl As ToolStripItem = e.ClickedItem
        Select Case ctl.Name

            Case "tsExit"

                'ウィンドウを閉じる
                Me.Close()

            Case "tsSave"

                'xmlファイルの保存(値はDataGridView上でやっているため、ここではファイルへの保存だけ行う)
                'フォーカスをはずしてデータ更新
                Me.Validate()

                Try
                    ' Setting Normal and then Archive leaves only the Archive attribute, so a
                    ' ReadOnly flag on the file cannot make the Save below fail.
                    System.IO.File.SetAttributes(PhotoKeywordXmlFile, IO.FileAttributes.Normal)
                    System.IO.File.SetAttributes(PhotoKeywordXmlFile, IO.FileAttributes.Archive)
                    xmlPhotoKeywordDoc.Save(PhotoKeywordXmlFile)
                Catch ex As Exception
                    ' On failure the save button stays enabled, so the document remains marked
                    ' unsaved and closing will still ask.
                    MsgBox("写真キーワードXmlファイルの更新の際エラーが発生しました。" & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
                    Return
                End Try
                ' Cleared only after a successful save, so the Close that follows never prompts.
                tsSave.Enabled = False
                Close()

            Case "tsDownBtn"

                '選択した写真キーワードを下に移動
                Dim ClickedNode As Xml.XmlNode = xmlPhotoKeywordDoc.SelectSingleNode("//Data[@位置='" & DataGridView1.Rows(SelRowIdx).Tag & "']")
                ' Finds the Data elements for the selected row and the one below by matching their
                ' 位置 attribute against the rows' Tags.
                Dim DownNode As Xml.XmlNode = xmlPhotoKeywordDoc.SelectSingleNode("//Data[@位置='" & DataGridView1.Rows(SelRowIdx + 1).Tag & "']")
                If ClickedNode IsNot Nothing AndAlso DownNode IsNot Nothing Then
                    ' InsertAfter on a node already in the tree moves it, so the element swaps
                    ' places with its lower neighbour; if either lookup failed only the grid
                    ' changes.
                    xmlPhotoKeywordRoot.InsertAfter(ClickedNode, DownNode)
                End If

                'DataGridView上で移動実行
                Dim dgvRow As DataGridViewRow = DataGridView1.Rows(SelRowIdx)
                ' Removing and reinserting the same row object keeps its cells, Tag and LightBlue
                ' highlight; column 0 gets the Arrow image again at its new index.
                DataGridView1.Rows.Remove(dgvRow)
                DataGridView1.Rows.Insert(SelRowIdx + 1, dgvRow)
                DataGridView1(0, SelRowIdx + 1).Value = My.Resources.Arrow
                DataGridView1.ClearSelection()
                SelRowIdx = SelRowIdx + 1
                'ボタンの使用可能設定
                tsUpBtn.Enabled = IIf(SelRowIdx > 0, True, False)
                ' The last row is the grid's empty new-row placeholder, so moving down needs
                ' SelRowIdx < RowCount - 2; e.g. with 4 keywords RowCount is 5 and only rows 0 to
                ' 2 can move down.
                tsDownBtn.Enabled = IIf(SelRowIdx < DataGridView1.RowCount - 2, True, False)
                If tsDownBtn.Enabled = False Then
                    ' Puts back the button's own tooltip text, which ToolStrip1Button_MouseEnter
                    ' blanks while it uses the balloon tooltip.
                    tsDownBtn.ToolTipText = ToolTipText2
                End If
                If tsUpBtn.Enabled = False Then
                    tsUpBtn.ToolTipText = ToolTipText3
                End If

                '保存ボタン着色
                tsSave.Enabled = True

            Case "tsUpBtn"

                '選択した写真キーワードを上に移動
                Dim ClickedNode As Xml.XmlNode = xmlPhotoKeywordDoc.SelectSingleNode("//Data[@位置='" & DataGridView1.Rows(SelRowIdx).Tag & "']")
                Dim UpNode As Xml.XmlNode = xmlPhotoKeywordDoc.SelectSingleNode("//Data[@位置='" & DataGridView1.Rows(SelRowIdx - 1).Tag & "']")
                If ClickedNode IsNot Nothing AndAlso UpNode IsNot Nothing Then
                    ' InsertBefore moves the element ahead of its upper neighbour, mirroring the
                    ' down case.
                    xmlPhotoKeywordRoot.InsertBefore(ClickedNode, UpNode)
                End If

                'DataGridView上で移動実行
                Dim dgvRow As DataGridViewRow = DataGridView1.Rows(SelRowIdx)
                DataGridView1.Rows.Remove(dgvRow)
                DataGridView1.Rows.Insert(SelRowIdx - 1, dgvRow)
                DataGridView1(0, SelRowIdx - 1).Value = My.Resources.Arrow
                DataGridView1.ClearSelection()
                SelRowIdx = SelRowIdx - 1
                'ボタンの使用可能設定
                tsUpBtn.Enabled = IIf(SelRowIdx > 0, True, False)
                ' E.g. moving row 1 up makes SelRowIdx 0, which disables the up button and leaves
                ' down enabled.
                tsDownBtn.Enabled = IIf(SelRowIdx < DataGridView1.RowCount - 2, True, False)
                If tsDownBtn.Enabled = False Then
                    tsDownBtn.ToolTipText = ToolTipText2
                End If
                If tsUpBtn.Enabled = False Then
                    tsUpBtn.ToolTipText = ToolTipText3
                End If

                '保存ボタン着色
                tsSave.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' キー操作を検知する
    ''' </summary>
    Private Sub frmPhotoKeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview, set in the Load handler, lets Escape close the window from any control, and
        ' the close still goes through the unsaved-changes prompt.
        If e.KeyCode = Keys.Escape Then
            'ｳｨﾝﾄﾞｳを閉じる
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' データグリッドビューをクリックしたときの操作
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicks before loading, on headers (index -1) and on the placeholder's column 0 are
        ' ignored; only column 0 clicks change the highlighted row.
        If LoadSw = False Then
            Return
        End If
        If e.RowIndex = -1 Then
            Return
        End If
        If e.ColumnIndex = -1 Then
            Return
        End If

        ' The grid's own selection is cleared on every click; the chosen row is shown by the
        ' LightBlue back colour instead.
        DataGridView1.ClearSelection()

        If e.RowIndex = DataGridView1.RowCount - 1 AndAlso e.ColumnIndex = 0 Then
            Return
        End If

        If e.ColumnIndex = 0 Then

            'クリックした行の選択オンオフ
            If DataGridView1(0, e.RowIndex).Style.BackColor = Color.LightBlue Then
                ' Clicking the highlighted row again clears it and leaves no selection.
                DataGridView1(0, e.RowIndex).Style.BackColor = Color.White
                DataGridView1(1, e.RowIndex).Style.BackColor = Color.White
                SelRowIdx = -1
            Else
                ' Only one row is highlighted at a time: the previous one is reset to white before
                ' the new one is marked.
                If SelRowIdx >= 0 Then
                    DataGridView1(0, SelRowIdx).Style.BackColor = Color.White
                    DataGridView1(1, SelRowIdx).Style.BackColor = Color.White
                End If

                DataGridView1(0, e.RowIndex).Style.BackColor = Color.LightBlue
                DataGridView1(1, e.RowIndex).Style.BackColor = Color.LightBlue
                SelRowIdx = e.RowIndex
            End If

            '選択した行の上下ボタンの使用可状態設定
            tsUpBtn.Enabled = IIf(SelRowIdx > 0, True, False)
            ' With no selection (-1) both buttons end disabled; e.g. with 3 keywords plus the
            ' placeholder (RowCount 4), row 0 allows only down and row 2 only up.
            tsDownBtn.Enabled = IIf(SelRowIdx >= 0 AndAlso SelRowIdx < DataGridView1.RowCount - 2, True, False)
            If tsDownBtn.Enabled = False Then
                tsDownBtn.ToolTipText = ToolTipText2
            End If
            If tsUpBtn.Enabled = False Then
                tsUpBtn.ToolTipText = ToolTipText3
            End If
        End If
    End Sub
    ''' <summary>
    ''' データグリッドビュー ﾏｳｽｶｰｿﾙが入ったときをカーソルを変更する
    ''' </summary>
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter

        ' Hand cursor only over column 0 of real rows after loading, matching the cells CellClick
        ' reacts to.
        If LoadSw = False Then
            Return
        End If
        If e.RowIndex = -1 Then
            Return
        End If
        If e.ColumnIndex = -1 Then
            Return
        End If
        If e.RowIndex = DataGridView1.RowCount - 1 AndAlso e.ColumnIndex = 0 Then
            Return
        End If
        If e.ColumnIndex = 0 Then
            DataGridView1.Cursor = Cursors.Hand
        End If
    End Sub

    ''' <summary>
    '''データグリッドビュー　ﾏｳｽｶｰｿﾙが抜けたときにカーソルを変更する
    ''' </summary>
    Private Sub DataGridView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        DataGridView1.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' データグリッドビューに行追加時の操作
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Fires when typing into the placeholder makes the grid add a fresh one below: e.g. with 3
        ' keywords, editing row 3 adds row 4, which gets the blank image while row 3, now a real
        ' row, gets the arrow.
        If LoadSw = False Then
            Return
        End If
        DataGridView1(0, e.RowIndex).Value = My.Resources.Brank
        If e.RowIndex > 0 Then
            DataGridView1(0, e.RowIndex - 1).Value = My.Resources.Arrow
        End If

    End Sub

    ''' <summary>
    ''' コントロール表示時
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' Attaches the key, text and end-edit handlers for one edit; DataGridView1_CellEndEdit
        ' removes all three, so each edit session adds them once.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            DGVTextBox = CType(e.Control, DataGridViewTextBoxEditingControl)
            AddHandler DGVTextBox.KeyDown, AddressOf DGVTextBox_KeyDown
            AddHandler DGVTextBox.TextChanged, AddressOf DGVTextBox_TextChanged
            AddHandler DataGridView1.CellEndEdit, AddressOf DataGridView1_CellEndEdit
        End If
    End Sub

    ''' <summary>
    ''' キー操作時
    ''' </summary>
    Private Sub DGVTextBox_KeyDown(sender As Object, e As KeyEventArgs)
        '保存ボタンを着色する
        tsSave.Enabled = True
    End Sub

    ''' <summary>
    ''' テキスト変更時
    ''' </summary>
    Private Sub DGVTextBox_TextChanged(sender As Object, e As EventArgs)
        '保存ボタンを着色する
        tsSave.Enabled = True
    End Sub
    ''' <summary>
    ''' セル編集完了時
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        'イベントハンドラを削除する
        RemoveHandler DGVTextBox.KeyDown, AddressOf DGVTextBox_KeyDown
        ' Handlers come off before CharaConvSub rewrites the text, and the end-edit handler
        ' removes itself so it only runs for edits that EditingControlShowing registered.
        RemoveHandler DGVTextBox.TextChanged, AddressOf DGVTextBox_TextChanged
        RemoveHandler DataGridView1.CellEndEdit, AddressOf DataGridView1_CellEndEdit

        'コントロールのスペース､文字を置き換える
        If DGVTextBox IsNot Nothing Then
            CharaConvSub()
            ' The placeholder row is not written; once typing has started the edited row is no
            ' longer the new row, so its cell gets the cleaned text.
            If Not DataGridView1.Rows(e.RowIndex).IsNewRow Then
                DataGridView1(e.ColumnIndex, e.RowIndex).Value = DGVTextBox.Text
            End If
            DOMUpdateSub()
        End If

    End Sub

    ''' <summary>
    ''' 文字変換
    ''' </summary>
    Private Sub CharaConvSub()
        'スペース削除
        If DGVTextBox.Text <> "" Then
            ' Only leading and trailing whitespace is trimmed; inner spaces stay.
            DGVTextBox.Text = DGVTextBox.Text.Trim()
        End If

        If DGVTextBox.Text <> "" Then
            'タブ・改行削除
            DGVTextBox.Text = _
                DGVTextBox.Text.Replace(vbNewLine, "").Replace(vbCr, "").Replace(vbLf, "").Replace(vbTab, "")
            ' Replaces the three markup characters with full-width forms, e.g. " a<b&c " becomes
            ' "a＜b＆c".
            DGVTextBox.Text = _
                DGVTextBox.Text.Replace("&", "＆").Replace("<", "＜").Replace(">", "＞")
        End If
    End Sub

    ''' <summary>
    ''' DOM更新
    ''' </summary>
    Private Sub DOMUpdateSub()

        ' Decides by the current row's Tag: an untagged row (Nothing compares equal to "" here) is
        ' new, anything else names an existing Data element.
        If DGVTextBox Is Nothing Then
            Return
        End If

        If DataGridView1.CurrentRow.Tag = "" Then
            '行の追加の場合
            If DGVTextBox.Text <> "" Then
                ' A new keyword with text becomes a Data element appended to the root with 位置 =
                ' MaxNo + 1, and the row is tagged with that number so later edits find it; empty
                ' text on a new row adds nothing.
                Dim NewXmlElem As System.Xml.XmlElement = xmlPhotoKeywordDoc.CreateElement("Data")
                Dim NewXmlText As System.Xml.XmlText = xmlPhotoKeywordDoc.CreateTextNode(DGVTextBox.Text)
                MaxNo += 1
                NewXmlElem.SetAttribute("位置", MaxNo.ToString)
                NewXmlElem.AppendChild(NewXmlText)
                xmlPhotoKeywordRoot.AppendChild(NewXmlElem)
                DataGridView1.CurrentRow.Tag = MaxNo.ToString
            End If
        Else
            '既存行の上書きの場合
            Dim xmlNode As System.Xml.XmlElement = xmlPhotoKeywordDoc.SelectSingleNode("//Data[@位置='" & DataGridView1.CurrentRow.Tag & "']")
            If xmlNode IsNot Nothing Then
                ' Non-empty text replaces the element's text; empty text removes the element from
                ' the document while the grid row stays.
                Select Case DGVTextBox.Text
                    Case <> ""
                        xmlNode.InnerText = DGVTextBox.Text
                    Case Else
                        xmlPhotoKeywordRoot.RemoveChild(xmlNode)
                End Select
            End If
        End If
        ' Clearing it makes a second call do nothing until EditingControlShowing captures the
        ' control again.
        DGVTextBox = Nothing

    End Sub

    ''' <summary>
    ''' データグリッドビューの行タイトル設定
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint

        ' Row headers show 1-based row numbers, right aligned within the header width less 4
        ' pixels; the placeholder row is numbered too.
        Dim rect As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, DataGridView1.RowHeadersWidth - 4, DataGridView1.Rows(e.RowIndex).Height)
        TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
            DataGridView1.RowHeadersDefaultCellStyle.Font, rect, DataGridView1.RowHeadersDefaultCellStyle.ForeColor, _
            TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
    End Sub

    ''' <summary>
    ''' データグリッドビューのカラムヘッダーをクリックしたときの操作
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick

        ' Runs on any column header click; with column 1 sorting automatically, it renumbers the
        ' rows in their displayed order and rebuilds the XML to match.
        SelRowIdx = -1
        ' Stops at Rows.Count - 2 to skip the placeholder; each Tag becomes the row's position,
        ' e.g. the third row gets "3", and the LightBlue row gives back SelRowIdx.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).Tag = (i + 1).ToString
            If DataGridView1(0, i).Style.BackColor = Color.LightBlue Then
                SelRowIdx = i
            End If
        Next

        DataGridView1.ClearSelection()
        'ボタンの使用可能設定
        tsUpBtn.Enabled = IIf(SelRowIdx > 0, True, False)
        tsDownBtn.Enabled = IIf(SelRowIdx >= 0 AndAlso SelRowIdx < DataGridView1.RowCount - 2, True, False)
        If tsDownBtn.Enabled = False Then
            tsDownBtn.ToolTipText = ToolTipText2
        End If
        If tsUpBtn.Enabled = False Then
            tsUpBtn.ToolTipText = ToolTipText3
        End If

        ' RemoveAll clears the root's children and its attributes, then the loop recreates one
        ' Data element per row with its new 位置.
        xmlPhotoKeywordRoot.RemoveAll()

        For i As Integer = 0 To DataGridView1.Rows.Count - 2

            Dim txt As String = DataGridView1(1, i).Value

            'XMLへのノード追加
            Dim NewXmlElem As System.Xml.XmlElement = xmlPhotoKeywordDoc.CreateElement("Data")
            Dim NewXmlText As System.Xml.XmlText = xmlPhotoKeywordDoc.CreateTextNode(txt)
            NewXmlElem.SetAttribute("位置", DataGridView1.Rows(i).Tag)
            NewXmlElem.AppendChild(NewXmlText)
            xmlPhotoKeywordRoot.AppendChild(NewXmlElem)
        Next

        '保存ボタンを着色する
        tsSave.Enabled = True

    End Sub

    ''' <summary>
    ''' ヘルプ表示・非表示
    ''' </summary>
    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        ' Toggles the help panel and lets HelpVisibleSub resize the grid; the new state is saved
        ' on closing.
        GroupBox1.Visible = Not GroupBox1.Visible
        'ヘルプの表示・非表示
        HelpVisibleSub()
    End Sub


    ''' <summary>
    ''' ウィンドウの位置を記録、復元する
    ''' </summary>
    ''' <param name="GetSave">GetかSaveを指定</param>
    ''' <remarks></remarks>
    Public Sub WindowSizeSaveGetSub(ByRef GetSave As String)

        ' Values go through VB GetSetting and SaveSetting under the PhotoKeyword section, with the
        ' current size and position as defaults. Any exception is swallowed, so one unconvertible
        ' value stops the remaining reads and HelpVisible then keeps False. Arguments other than
        ' "Get" or "Save" do nothing.
        Try
            Select Case GetSave
                Case "Get"
                    Me.Left = GetSetting("TorbeRa.NP", "PhotoKeyword", "LeftPos", Me.Left.ToString)
                    Me.Top = GetSetting("TorbeRa.NP", "PhotoKeyword", "TopPos", Me.Top.ToString)
                    Me.Height = GetSetting("TorbeRa.NP", "PhotoKeyword", "Height", Me.Height)
                    Me.Width = GetSetting("TorbeRa.NP", "PhotoKeyword", "Width", Me.Width)
                    HelpVisible = GetSetting("TorbeRa.NP", "PhotoKeyword", "HelpVisible", True)


                Case "Save"
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "LeftPos", Me.Left.ToString)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "TopPos", Me.Top.ToString)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "Height", Me.Height)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "Width", Me.Width)
                    SaveSetting("TorbeRa.NP", "PhotoKeyword", "HelpVisible", GroupBox1.Visible)

            End Select


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' データグリッドビュー行の幅設定
    ''' </summary>
    Private Sub DataGridViewInitSub2()
        ' Rows.Clear with AllowUserToAddRows leaves only the placeholder row, and EditOnEnter
        ' starts editing as soon as a cell gets focus.
        DataGridViewCommonSub(DataGridView1)
        'DataGridViewの設定をする
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.White
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.White
        DataGridView1.Columns(1).DefaultCellStyle.ForeColor = Color.Black
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.AllowUserToAddRows = True
        DataGridView1.Rows.Clear()
        DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter

    End Sub

    ''' <summary>
    ''' データグリッドビューの設定
    ''' </summary>
    ''' <param name="DataGridView"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewCommonSub(ByRef DataGridView As DataGridView)

        'ColumnHeaderの色を変更できるようにする
        DataGridView.EnableHeadersVisualStyles = False
        ' Header and row heights are scaled by perDPIY; sorting on column 1 is what triggers the
        ' renumbering in DataGridView1_ColumnHeaderMouseClick.
        DataGridView.RowHeadersVisible = True
        DataGridView.RowHeadersWidth = 40
        DataGridView.RowHeadersDefaultCellStyle.BackColor = BaseLightColor
        DataGridView.ColumnHeadersVisible = True
        DataGridView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
        DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridView.ColumnHeadersHeight = CInt(22 * perDPIY)
        DataGridView.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DataGridView.ColumnHeadersDefaultCellStyle.Font = New Font("Yu Gothic UI", 8)
        DataGridView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DataGridView.RowTemplate.Height = CInt(20 * perDPIY)
        DataGridView.CellBorderStyle = DataGridViewCellBorderStyle.Single
        DataGridView.AllowUserToResizeColumns = False
        DataGridView.AllowUserToResizeRows = False
        DataGridView.BackgroundColor = BaseLightColor
        DataGridView.Margin = New Padding(0, 0, 0, 0)
        DataGridView.MultiSelect = False
        DataGridView.ScrollBars = ScrollBars.Vertical
        DataGridView.RowsDefaultCellStyle.Font = New Font("メイリオ", 9)
        DataGridView.ShowCellToolTips = False
        DataGridView.AllowDrop = False

        'キーワード列を並び替え可能にする
        DataGridView.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic

    End Sub
    ''' <summary>
    ''' 写真キーワードXmlオブジェクト作成
    ''' </summary>
    Private Function PhotoKeywordDocCreate() As Boolean

        ' The path comes from the registry value xmlFilePath, and the file is read as Shift_JIS
        ' through a StreamReader.
        PhotoKeywordXmlFile = GetSetting("TorbeRa.NP", "PhotoKeyword", "xmlFilePath", "")
        xmlPhotoKeywordDoc = New System.Xml.XmlDocument

        Try
            Using srPhotoKeyword As New System.IO.StreamReader(PhotoKeywordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlPhotoKeywordDoc.Load(srPhotoKeyword)
                srPhotoKeyword.Close()
            End Using
            xmlPhotoKeywordRoot = xmlPhotoKeywordDoc.DocumentElement
            Return True

        Catch ex As Exception
            ' Any failure (empty or missing path, unreadable or malformed XML) shows the error,
            ' disables save so closing does not prompt, closes the form and returns False so the
            ' Shown handler skips display.
            MsgBox("写真キーワードXMLデータが壊れているようです。処理を中断します" & vbNewLine & vbNewLine & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            tsSave.Enabled = False
            Me.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 写真キーワードデータの読み込みと表示
    ''' </summary>
    Private Sub DataReadAndDisplaySub()

        ' LoadSw is still False here, so Rows.Add does not trigger the rows-added image handling.
        DataGridView1.Rows.Clear()
        Dim i As Integer = 0
        MaxNo = 0

        ' Each child of the root is cast to XmlElement and becomes one row: the arrow image, its
        ' text, and its 位置 as Tag.
        For Each xElem As System.Xml.XmlElement In xmlPhotoKeywordRoot.ChildNodes
            DataGridView1.Rows.Add(1)
            DataGridView1(0, i).Value = My.Resources.Arrow
            DataGridView1(1, i).Value = xElem.InnerText
            DataGridView1.Rows(i).Tag = xElem.GetAttribute("位置")
            ' MaxNo tracks the largest 位置, not the number of keywords.
            If MaxNo < CType(xElem.GetAttribute("位置"), Integer) Then
                MaxNo = CType(xElem.GetAttribute("位置"), Integer)
            End If
            i = i + 1
        Next
        ' The last row is the placeholder; it shows the blank image and its column 0 is read-only.
        DataGridView1(0, DataGridView1.RowCount - 1).Value = My.Resources.Brank
        DataGridView1(0, DataGridView1.RowCount - 1).ReadOnly = True
        ' RowCount 2 means a single keyword, whose column 0 is also made read-only.
        If DataGridView1.RowCount = 2 Then
            'キーワードが一つだけ登録されている場合
            DataGridView1(0, 0).ReadOnly = True
        End If

        DataGridView1.ClearSelection()
        SelRowIdx = -1
    End Sub

    ''' <summary>
    ''' ヘルプの表示・非表示
    ''' </summary>
    Private Sub HelpVisibleSub()
        ' With help hidden the grid reaches down to the toolbar; otherwise it stops 8 DPI-scaled
        ' pixels above the help button, and the button image and tooltip show which way it
        ' toggles.
        If GroupBox1.Visible = False Then
            DataGridView1.Height = ToolStrip1.Top - DataGridView1.Top
            HelpBtn.Image = My.Resources.Up
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を開く")
        Else
            DataGridView1.Height = HelpBtn.Top - DataGridView1.Top - 8 * perDPIY
            HelpBtn.Image = My.Resources.Down
            ToolTip1.SetToolTip(HelpBtn, "操作方法の説明を閉じる")
        End If
    End Sub

    ''' <summary>
    ''' ツールバーのボタン　マウスが入った時のツールチップの処理
    ''' </summary>
    Private Sub ToolStrip1Button_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter, tsDownBtn.MouseEnter, tsUpBtn.MouseEnter
        ' Blanks the item's own tooltip and shows the text as a balloon on ToolStrip1 for 3
        ' seconds, chosen by the late-bound sender's Name.
        sender.ToolTipText = ""
        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 3000
        Select Case sender.name
            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsSave"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText1)
            Case "tsDownBtn"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText2)
            Case "tsUpBtn"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText3)
        End Select
    End Sub

    ''' <summary>
    ''' ツールバーのボタン　マウスが抜けた時のツールチップの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove

        'ToolStripでの不具合を回避するため、いったんヌルにする
        '表示されるまでのデレイを変えることはできないみたいでした
        ToolTip1.SetToolTip(ToolStrip1, "")

    End Sub

    ''' <summary>
    ''' ツールチップの表示タイミング
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' The popup size is measured from the tooltip text in a 30 point font, which the Using
        ' block disposes.
        Using font As New Font("メイリオ", 30)
            'ツールチップ文字列を取得し、大きさを計測する
            e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), font)
        End Using
    End Sub

End Class
