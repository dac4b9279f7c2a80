' Shows the words stored in an XML file as rows of a two-column grid, lets the user reorder, edit
' and sort them, and writes them back to the same file. The constructor loads the XML document,
' Shown fills the grid from the root's child elements, and DataSaveSub rebuilds those children
' from the grid. Clicking a first-column cell highlights one row in light blue and records it in
' SelRowIdx; the up and down buttons move that row, and editing is blocked while it is set. The
' Enabled state of the save button serves as the unsaved-changes flag that is checked when the
' form closes.
Imports TRZR_ClassLibrary

Public Class frmWordStore
    ''' <summary>
    ''' Stays False until Shown has filled the grid, so the click and hover handlers ignore events
    ''' raised while rows are being added.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' Holds the editing text box of the current cell, so its KeyDown handler can be detached in
    ''' CellEndEdit.
    ''' </summary>
    Dim DGVTextBox As DataGridViewTextBoxEditingControl = Nothing
    ''' <summary>
    ''' Index of the highlighted row, or -1 when there is none; it only ever points at a word row,
    ''' never at the trailing new-row placeholder.
    ''' </summary>
    Dim SelRowIdx As Integer
    ''' <summary>
    ''' Declared as Object, so FormClosing reaches the parent's menu items by late binding; the
    ''' parent must expose those members or the call fails at run time.
    ''' </summary>
    Dim OyaForm As Object
    Dim wordXmlFile As String
    Dim xmlWordDoc As New Xml.XmlDocument
    Dim xmlWordRoot As Xml.XmlElement

    Public Sub New(ByRef Oya As Form, ByVal xmlFile As String)
        InitializeComponent()
        CommonInitializeSub(Me)
        OyaForm = Oya
        wordXmlFile = xmlFile
        ' The file is read through a Shift_JIS reader, so that encoding is fixed here rather than
        ' taken from the file's declaration.
        Using sr As New IO.StreamReader(wordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
            xmlWordDoc.Load(sr)
        End Using
        xmlWordRoot = xmlWordDoc.DocumentElement
    End Sub

    Private Sub frmWordStore_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'ウィンドウ位置復元
        WindowSizeSaveGetSub("Get")

        ' The DPI ratios are computed here because DataGridViewCommonSub, called from Shown after
        ' Load, scales header and row heights by perDpiY; at 144 DPI the ratio is 1.5, so rows
        ' become 30 pixels high.
        Dim grfx As Graphics = Me.CreateGraphics
        perDpiX = grfx.DpiX / 96
        perDpiY = grfx.DpiY / 96
        grfx.Dispose()

        Me.BackColor = BaseLightColor
        Me.DataGridView1.BackgroundColor = BaseMiddleColor2
    End Sub

    Private Sub frmWordStore_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Call DataGridViewInitSub2()

        Call DataReadAndDisplaySub()

        ' Nothing has changed yet and no row is selected, so saving and moving start disabled;
        ' LoadSw is set last so the handlers only react once the grid is complete.
        Me.tsSave.Enabled = False
        Me.tsUpBtn.Enabled = False
        Me.tsDownBtn.Enabled = False
        LoadSw = True

    End Sub

    Private Sub frmWordStore_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' An enabled tsSave is the only dirty flag; answering No cancels the close and also skips
        ' saving the window size.
        If Me.tsSave.Enabled Then
            If MsgBox("更新されている可能性があります。保存せずに閉じてもいいですか？", vbQuestion Or vbYesNo, "徒然Diary.NX") = vbNo Then
                e.Cancel = True
                Exit Sub
            End If
        End If


        '位置を保存する
        WindowSizeSaveGetSub("Save")

        ' Re-enables the parent's entry point for this window.
        OyaForm.mnWordStoreAdd.Enabled = True
        OyaForm.tsWordStoreAdd.Checked = False
    End Sub

    Public Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim skygradation As New Gradation

        skygradation.ControlGradation(Me.Panel1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)

    End Sub

    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles tsDownBtn.MouseEnter,
        tsUpBtn.MouseEnter, tsSave.MouseEnter, tsExit.MouseEnter
        Me.Cursor = Cursors.Hand

    End Sub
    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles tsDownBtn.MouseLeave,
        tsUpBtn.MouseLeave, tsSave.MouseLeave, tsExit.MouseLeave
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Select Case e.ClickedItem.Name
            Case "tsExit"
                Me.Close()
            Case "tsSave"
                ' DataSaveSub does nothing unless tsSave is enabled, so it must run before tsSave
                ' is disabled; disabling it afterwards stops FormClosing from asking about unsaved
                ' changes.
                Call DataSaveSub()
                Me.tsSave.Enabled = False
                Me.Close()
                Exit Sub
            Case "tsDownBtn"
                ' Swaps only the text of the selected row and the row below, then moves the
                ' highlight along with it; the button is enabled only when a word row exists
                ' below, so SelRowIdx + 1 stays within the words.
                Dim CW_Text As String

                CW_Text = CType(Me.DataGridView1.Item(1, SelRowIdx).Value, String)
                Me.DataGridView1.Item(0, SelRowIdx).Style.BackColor = Color.White
                Me.DataGridView1.Item(1, SelRowIdx).Style.BackColor = Color.White
                Me.DataGridView1.Item(1, SelRowIdx).Value = Me.DataGridView1.Item(1, SelRowIdx + 1).Value
                Me.DataGridView1.Item(0, SelRowIdx + 1).Style.BackColor = Color.LightBlue
                Me.DataGridView1.Item(1, SelRowIdx + 1).Style.BackColor = Color.LightBlue
                Me.DataGridView1.Item(1, SelRowIdx + 1).Value = CW_Text

                SelRowIdx += 1

                Me.tsUpBtn.Enabled = False
                Me.tsDownBtn.Enabled = False
                If SelRowIdx > 0 Then Me.tsUpBtn.Enabled = True
                ' RowCount includes the placeholder row, so with 5 words RowCount is 6 and the
                ' down button stays enabled only while SelRowIdx is below 4; this keeps the last
                ' word from moving into the placeholder.
                If SelRowIdx < Me.DataGridView1.RowCount - 2 Then Me.tsDownBtn.Enabled = True

                Me.tsSave.Enabled = True

            Case "tsUpBtn"
                ' Mirror of the down move: the up button is enabled only when SelRowIdx is above
                ' 0, so SelRowIdx - 1 is never negative.
                Dim CW_Text As String

                CW_Text = CType(Me.DataGridView1.Item(1, SelRowIdx - 1).Value, String)
                Me.DataGridView1.Item(0, SelRowIdx - 1).Style.BackColor = Color.LightBlue
                Me.DataGridView1.Item(1, SelRowIdx - 1).Style.BackColor = Color.LightBlue
                Me.DataGridView1.Item(1, SelRowIdx - 1).Value = Me.DataGridView1.Item(1, SelRowIdx).Value
                Me.DataGridView1.Item(0, SelRowIdx).Style.BackColor = Color.White
                Me.DataGridView1.Item(1, SelRowIdx).Style.BackColor = Color.White
                Me.DataGridView1.Item(1, SelRowIdx).Value = CW_Text

                SelRowIdx -= 1

                Me.tsUpBtn.Enabled = False
                Me.tsDownBtn.Enabled = False
                If SelRowIdx > 0 Then Me.tsUpBtn.Enabled = True
                If SelRowIdx < Me.DataGridView1.RowCount - 2 Then Me.tsDownBtn.Enabled = True

                Me.tsSave.Enabled = True

        End Select

    End Sub

    Private Sub frmWordStore_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If LoadSw = False Then Exit Sub

        Me.DataGridView1.ClearSelection()  ' << 選択状態を全てクリヤ

        ' Only first-column cells of word rows act as row selectors; header clicks and clicks on
        ' the placeholder row are ignored.
        If e.ColumnIndex <> 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If e.RowIndex = Me.DataGridView1.RowCount - 1 Then Exit Sub

        ' Light blue marks the selected row. Clicking an unmarked row selects it and clears every
        ' other highlight, while clicking the marked row again deselects it and resets SelRowIdx
        ' to -1.
        If Me.DataGridView1.Item(0, e.RowIndex).Style.BackColor <> Color.LightBlue Then
            SelRowIdx = e.RowIndex

            Me.tsUpBtn.Enabled = False
            Me.tsDownBtn.Enabled = False
            If e.RowIndex > 0 Then Me.tsUpBtn.Enabled = True
            If e.RowIndex < Me.DataGridView1.RowCount - 2 Then Me.tsDownBtn.Enabled = True

            Me.DataGridView1.Item(0, e.RowIndex).Style.BackColor = Color.LightBlue
            Me.DataGridView1.Item(1, e.RowIndex).Style.BackColor = Color.LightBlue

            ' The loop stops at RowCount - 2, so the placeholder row is left untouched.
            For ii As Integer = 0 To Me.DataGridView1.RowCount - 2
                If ii <> e.RowIndex Then
                    Me.DataGridView1.Item(0, ii).Style.BackColor = Color.White
                    Me.DataGridView1.Item(1, ii).Style.BackColor = Color.White
                End If
            Next
        Else
            SelRowIdx = -1
            Me.DataGridView1.Item(0, e.RowIndex).Style.BackColor = Color.White
            Me.DataGridView1.Item(1, e.RowIndex).Style.BackColor = Color.White
            Me.tsUpBtn.Enabled = False
            Me.tsDownBtn.Enabled = False
        End If
    End Sub

    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles _
        DataGridView1.CellMouseEnter

        If LoadSw = False Then Exit Sub

        ' The hand cursor appears only over the cells that CellContentClick accepts as row
        ' selectors.
        If e.ColumnIndex <> 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If e.RowIndex = Me.DataGridView1.RowCount - 1 Then Exit Sub

        Me.DataGridView1.Cursor = Cursors.Hand

    End Sub
    Private Sub DataGridView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles _
        DataGridView1.CellMouseLeave
        Me.DataGridView1.Cursor = Cursors.Default

    End Sub

    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _
        DataGridView1.CellBeginEdit
        ' Editing is refused while a row is selected, so cell text cannot change underneath the up
        ' and down moves.
        If SelRowIdx >= 0 Then
            e.Cancel = True
            Me.DataGridView1.ClearSelection()
        End If
    End Sub
    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles _
        DataGridView1.EditingControlShowing
        ' The handler is attached each time an edit starts; any key pressed while editing marks
        ' the data as changed.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            DGVTextBox = CType(e.Control, DataGridViewTextBoxEditingControl)
            AddHandler DGVTextBox.KeyDown, AddressOf DGVTextBox_KeyDown
        End If
    End Sub
    Private Sub DGVTextBox_KeyDown(sender As Object, e As KeyEventArgs)
        Me.tsSave.Enabled = True
    End Sub
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles _
        DataGridView1.CellEndEdit
        ' Detaches the handler added in EditingControlShowing, so handlers do not pile up across
        ' successive edits of the word column.
        If e.ColumnIndex <> 1 Then Exit Sub

        RemoveHandler DGVTextBox.KeyDown, AddressOf DGVTextBox_KeyDown
        If Not DGVTextBox Is Nothing Then
            DGVTextBox = Nothing
        End If

    End Sub
    Private Sub DataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles _
        DataGridView1.RowPostPaint
        '行ヘッダーに行番号を表示する
        ' http://www.atmarkit.co.jp/bbs/phpBB/viewtopic.php?topic=63514&forum=8
        Dim r As New Rectangle(
            e.RowBounds.Location.X,
            e.RowBounds.Location.Y,
            Me.DataGridView1.RowHeadersWidth - 4,
            Me.DataGridView1.Rows(e.RowIndex).Height)

        ' The rectangle spans the row header minus 4 pixels, so the 1-based number is drawn
        ' right-aligned with a small margin; row index 0 shows 1.
        System.Windows.Forms.TextRenderer.DrawText(
            e.Graphics,
            (e.RowIndex + 1).ToString(),
            Me.DataGridView1.RowHeadersDefaultCellStyle.Font,
            r,
            Me.DataGridView1.RowHeadersDefaultCellStyle.ForeColor,
            System.Windows.Forms.TextFormatFlags.Right Or
            System.Windows.Forms.TextFormatFlags.VerticalCenter)

    End Sub
    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _
        DataGridView1.ColumnHeaderMouseClick
        ' Sorting reorders the rows and the save writes them in grid order, so a header click
        ' counts as a change.
        Me.tsSave.Enabled = True
        ' Sorting moves rows, so the chosen row is cleared.
        SelRowIdx = -1
        For ii As Integer = 0 To Me.DataGridView1.RowCount - 2
            Me.DataGridView1.Item(0, ii).Style.BackColor = Color.White
            Me.DataGridView1.Item(1, ii).Style.BackColor = Color.White
        Next
        Me.tsUpBtn.Enabled = False
        Me.tsDownBtn.Enabled = False
    End Sub

    Public Sub WindowSizeSaveGetSub(ByRef GetSave As String)
        'ウィンドウサイズを保存して標準Windovs郭弄うに見せる
        Try
            ' GetSetting and SaveSetting use the per-user Visual Basic settings store. The current
            ' size is the default when no value is stored, and any failure, such as a stored value
            ' that cannot be converted, is swallowed so the form keeps its size.
            Select Case GetSave

                Case "Get"
                    Me.Height = GetSetting(AppName:="TorbeRa.NP", Section:="WordStore", Key:="Height", Default:=Me.Height)
                    Me.Width = GetSetting(AppName:="TorbeRa.NP", Section:="WordStore", Key:="Width", Default:=Me.Width)
                Case "Save"
                    SaveSetting(AppName:="TorbeRa.NP", Section:="WordStore", Key:="Height", Setting:=Me.Height)
                    SaveSetting(AppName:="TorbeRa.NP", Section:="WordStore", Key:="Width", Setting:=Me.Width)
            End Select

        Catch ex As Exception
        End Try

    End Sub

    Private Sub DataGridViewInitSub2()
        Call DataGridViewCommonSub(Me.DataGridView1)

        Me.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2

        Me.DataGridView1.BorderStyle = BorderStyle.None
        Me.DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.White
        Me.DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.White
        Me.DataGridView1.Columns(1).DefaultCellStyle.ForeColor = Color.Black

        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect

        ' With AllowUserToAddRows on, the grid keeps a trailing blank row that the user types into
        ' to add a word; the rest of the code treats the last row as this placeholder.
        Me.DataGridView1.AllowUserToAddRows = True
        Me.DataGridView1.Rows.Clear()

        ' EditOnEnter starts editing as soon as a cell gets focus, and CellBeginEdit then vetoes
        ' the edit while a row is selected.
        Me.DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter

    End Sub

    Private Sub DataGridViewCommonSub(ByRef DataGridView As DataGridView)

        DataGridView.EnableHeadersVisualStyles = False
        DataGridView.RowHeadersVisible = True
        DataGridView.RowHeadersWidth = 40
        DataGridView.RowHeadersDefaultCellStyle.BackColor = BaseLightColor

        DataGridView.ColumnHeadersVisible = True
        DataGridView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
        DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridView.ColumnHeadersHeight = CInt(perDpiY * 22)
        DataGridView.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DataGridView.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 9)
        DataGridView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DataGridView.RowTemplate.Height = CInt(perDpiY * 20)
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

        ' Only the word column sorts on a header click.
        DataGridView.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic

    End Sub

    Private Sub DataReadAndDisplaySub()
        Me.DataGridView1.Rows.Clear()

        Dim ii As Integer = 0
        ' Each element child of the root becomes one row in document order.
        For Each xn As Xml.XmlElement In xmlWordRoot.SelectNodes("*")
            Dim wd = xn.InnerText
            ' Rows.Add(1) inserts one row before the placeholder, so index ii addresses the row
            ' just added.
            Me.DataGridView1.Rows.Add(1)
            Me.DataGridView1.Item(1, ii).Value = wd
            ii += 1
        Next

        ' Makes the placeholder's selector cell read-only; with exactly one word RowCount is 2, so
        ' that word's selector is locked too.
        Me.DataGridView1.Item(0, Me.DataGridView1.RowCount - 1).ReadOnly = True
        If Me.DataGridView1.RowCount = 2 Then
            Me.DataGridView1.Item(0, 0).ReadOnly = True
        End If

        Me.DataGridView1.ClearSelection()
        SelRowIdx = -1
    End Sub

    Private Sub DataSaveSub()
        ' Returns without writing anything when nothing is marked as changed.
        If Me.tsSave.Enabled = False Then Exit Sub

        ' EndEdit commits a cell that is still being edited, so its text is included in the save.
        Me.DataGridView1.EndEdit()

        ' RemoveAll clears the root's attributes as well as its children, so the saved content
        ' comes from the grid alone.
        xmlWordRoot.RemoveAll()

        ' Counts the blank rows at the end, placeholder included, so they are not written; an
        ' empty or Nothing cell compares equal to an empty string.
        Dim cntSpace As Integer = 0
        For hh As Integer = Me.DataGridView1.RowCount - 1 To 0 Step -1
            If Me.DataGridView1.Item(1, hh).Value <> "" Then Exit For
            cntSpace += 1
        Next


        ' Blank rows in the middle are skipped but still advance ii, so positions can have gaps.
        ' For example, words a, blank, b plus the placeholder give RowCount 4 and cntSpace 1,
        ' which writes a at position 1 and b at position 3.
        For ii As Integer = 0 To Me.DataGridView1.RowCount - 1 - cntSpace
            Dim xmlelem As Xml.XmlElement = xmlWordDoc.CreateElement("単語Data")
            Dim wd As String = CStr(Me.DataGridView1.Item(1, ii).Value)
            If wd <> "" Then

                ' Line breaks and tabs are stripped, so each stored word stays on a single line.
                wd = wd.Replace(vbCrLf, "")
                wd = wd.Replace(vbCr, "")
                wd = wd.Replace(vbLf, "")
                wd = wd.Replace(vbTab, "")

                Dim xmltext As Xml.XmlText = xmlWordDoc.CreateTextNode(wd)

                xmlelem.SetAttribute("位置", (ii + 1).ToString)

                xmlelem.AppendChild(xmltext)
                xmlWordRoot.AppendChild(xmlelem)
            End If
        Next

        Try
            ' Setting Normal first clears read-only and other flags so Save can overwrite the
            ' file. XML, file-system and access errors are caught here.
            System.IO.File.SetAttributes(wordXmlFile, System.IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(wordXmlFile, System.IO.FileAttributes.Archive)
            xmlWordDoc.Save(wordXmlFile)
        Catch ex As Exception When TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is System.IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
            MsgBox("単語ストアXmlファイルの更新の際エラーが発生しました。" & vbCrLf & ex.ToString, vbCritical, "徒然Diary.NX")
        End Try

    End Sub

End Class
