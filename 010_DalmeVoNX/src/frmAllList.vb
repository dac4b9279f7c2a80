' Shows every date's entries as one scrolling two-column list beside the main window: a date
' column and a text column coloured per entry. The form restores and saves its own size and
' position, and it publishes itself through fmAllList while open. AllListEditSub rebuilds the grid
' from XmlReadSub's shared arrays and returns to the row last scrolled to. CellPainting draws the
' dividers by hand. Mouse-down on an entry arms a drag, and moving past the system drag box sends
' a tab-separated string for the main window to accept.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class frmAllList
    ''' <summary>
    ''' Empty means no drag is armed; otherwise it is a DragSize rectangle centred on the last
    ''' mouse-down point.
    ''' </summary>
    Dim dragBox As Rectangle
    Dim DragData As String

    ''' <summary>
    ''' Top visible row, updated on mouse movement so AllListEditSub can scroll back to it after a
    ''' rebuild.
    ''' </summary>
    Dim TopRowPosition As Integer = 0

    Private Sub frmAllList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dm As New TALNOREL_ClassLibrary.DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        dm.DarkMode_DataGridView_Sub(DarkMode, DataGridView1, BaseMiddleColor, BaseMiddleColor2)

        Me.BackColor = BaseMiddleColor2
        Me.Label1.BackColor = Color.Transparent

        ' The global reference lets other forms reach this list; FormClosing sets it back to
        ' Nothing.
        fmAllList = Me

        ' Opens flush to the right edge of the main window, then shifts left if that would run
        ' past the primary screen's working area.
        Me.Left = fmMain.Right
        If Me.Right > Screen.PrimaryScreen.WorkingArea.Width Then Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        Me.Width = CInt(GetSetting("TorbeRa.NP", "KinenBi", "meWidth", Me.Width.ToString))
        Dim mt As Integer = CInt(GetSetting("TorbeRa.NP", "KinenBi", "meTop", "0"))
        ' A stored top of 0 (the default when nothing was saved) means use the main window's top
        ' and trim the height to fit the screen; otherwise the saved top and height are reused.
        If mt = 0 Then
            Me.Top = fmMain.Top
            If Me.Bottom > Screen.PrimaryScreen.WorkingArea.Height Then Me.Height = Screen.PrimaryScreen.WorkingArea.Height - Me.Top
        Else
            Me.Top = mt
            Me.Height = CInt(GetSetting("TorbeRa.NP", "KinenBi", "meHeight", "0"))
        End If

        DataGridViewInitializeSub()
        AllListEditSub()
    End Sub

    Private Sub frmAllList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Geometry is saved here so the next Load can restore it.
        SaveSetting("TorbeRa.NP", "KinenBi", "meTop", Me.Top.ToString)
        SaveSetting("TorbeRa.NP", "KinenBi", "meHeight", Me.Height.ToString)
        SaveSetting("TorbeRa.NP", "KinenBi", "meWidth", Me.Width.ToString)

        ' Re-enables the main window's buttons so the list can be opened again.
        fmMain.AllListBtn.Enabled = True
        fmMain.closeBtn.Enabled = True

        fmAllList = Nothing
    End Sub

    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles ToolStrip1.MouseEnter
        ToolStrip1.Focus()
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles ToolStrip1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Me.Close()
    End Sub

    Private Sub tsTop_Click(sender As Object, e As EventArgs) Handles tsTop.Click
        ' The guard avoids setting the scroll index on an empty grid.
        If DataGridView1.Rows.Count > 0 Then DataGridView1.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub tsBottom_Click(sender As Object, e As EventArgs) Handles tsBottom.Click
        If DataGridView1.Rows.Count > 0 Then DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows.Count - 1
    End Sub

    '全体データグリッドビューの初期設定
    Public Sub DataGridViewInitializeSub()
        With DataGridView1
            .ColumnCount = 2
            .ColumnHeadersVisible = False
            .RowHeadersVisible = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' 60 pixels scaled by perDPIX; the text column fills whatever width remains.
            .Columns(0).Width = CInt(60 * perDPIX)
            .Columns(1).Width = .Columns(1).MinimumWidth
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .RowsDefaultCellStyle.Font = New Font("メイリオ", 10)
            .BackgroundColor = BaseLightColor
            .BorderStyle = System.Windows.Forms.BorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .AllowUserToOrderColumns = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ReadOnly = True
            .MultiSelect = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .AllowDrop = True 'メインウィンドウにドロップするため
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

        End With
    End Sub

    '全体データ編集
    Public Sub AllListEditSub()
        ' Index of the last row filled; starts at -1 so the first day's date goes into row 0.
        Dim pos As Integer = -1
        DataGridView1.Rows.Clear()
        ' Day counts are fixed with February at 29, so 02/29 is always queried and every MM/dd
        ' code runs from 01/01 to 12/31.
        For m As Integer = 1 To 12
            Dim mDays As Integer = 31
            If m = 2 Then mDays = 29
            If m = 4 Then mDays = 30
            If m = 6 Then mDays = 30
            If m = 9 Then mDays = 30
            If m = 11 Then mDays = 30
            For d As Integer = 1 To mDays
                Dim dayCode As String = m.ToString("00") & "/" & d.ToString("00")
                ' Loads that day's entries into the shared DataArray, TextArray and ColorArray
                ' used below.
                XmlReadSub(dayCode)
                Dim editArray As New ArrayList
                If DataArray IsNot Nothing Then
                    For p As Integer = 0 To TextArray.GetUpperBound(0)
                        ' Each entry is packed as text, a tab, then its Win32 colour value, and is
                        ' split apart again when the rows are filled.
                        editArray.Add(RTrim(TextArray(p)) & vbTab & RTrim(ColorArray(p)))
                    Next
                End If

                ' A day with n entries adds n rows at once, but only the first gets the date, so
                ' column 0 is blank on continuation rows. Example: two entries on 01/01 fill rows
                ' 0–1 with the date on row 0, and one entry on 01/02 then fills row 2.
                If editArray.Count > 0 Then
                    DataGridView1.Rows.Add(editArray.Count)
                    DataGridView1(0, pos + 1).Value = dayCode
                    For Each lp As String In editArray
                        Dim splitArray() As String = lp.Split(vbTab)
                        pos += 1
                        DataGridView1(1, pos).Value = splitArray(0)
                        ' In dark mode, black text would vanish on the dark background, so black
                        ' is shown as white; every other colour is used as stored.
                        DataGridView1(1, pos).Style.ForeColor = IIf(DarkMode AndAlso ColorTranslator.FromWin32(splitArray(1)) = Color.Black, Color.White, ColorTranslator.FromWin32(splitArray(1)))
                        ' The Tag keeps the date on every row, including continuation rows, for
                        ' the drag data.
                        DataGridView1(1, pos).Tag = dayCode
                    Next
                End If
                editArray = Nothing
            Next
        Next
        DataGridView1.ClearSelection()
        If DataGridView1.Rows.Count > 0 Then
            ' Clamps the restored scroll position to the last row in case the list got shorter.
            If TopRowPosition > DataGridView1.Rows.Count - 1 Then
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows.Count - 1
            Else
                DataGridView1.FirstDisplayedScrollingRowIndex = TopRowPosition
            End If
        End If
    End Sub

    '日付と記事の間に線を引く(初期設定でAllCellsExceptHeadersに設定している)
    '境界線は既定のモードだと左右上下引かれてしまうので上下を消して手動で描く
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' The header row (-1) and the grid's last row are left out, so they get the grid's default
        ' painting; this also keeps the e.RowIndex + 1 lookups below in range.
        If e.RowIndex <> -1 AndAlso e.RowIndex <> DataGridView1.RowCount - 1 Then
            Dim currDate As String = DataGridView1(0, e.RowIndex).Value
            Dim nextDate As String = Nothing
            If e.RowIndex < DataGridView1.RowCount - 1 Then nextDate = DataGridView1(0, e.RowIndex + 1).Value
            Select Case e.ColumnIndex
                Case 0
                    ' The date column paints without the selection background, so only the text
                    ' column shows the highlight.
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.Background)
                    ' A non-blank date in the next row means the next day starts there, so the
                    ' date column is underlined only at day boundaries.
                    If DataGridView1(0, e.RowIndex + 1).Value <> "" Then hLineDrawSub(e, currDate, nextDate)
                    LeftLineDrawEngineSub(e, Pens.Silver)
                Case 1
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.Background Or DataGridViewPaintParts.SelectionBackground)
                    ' The text column gets a horizontal line after every row, separating
                    ' individual entries.
                    hLineDrawSub(e, currDate, nextDate)
                    RightLineDrawEngineSub(e, Pens.Silver)
            End Select
            ' Marks the cell as painted so the grid's default borders are not drawn over the
            ' manual lines.
            e.Handled = True
        End If
    End Sub

    Private Sub hLineDrawSub(e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, currDate As String, nextDate As String)
        ' Row 0 also gets a top border; it gets a bottom line only when the next row's date
        ' differs from its own.
        If e.RowIndex = 0 Then
            TopLineDrawEngineSub(e, Pens.Silver)
            If currDate <> nextDate Then
                BottomLineDrawEngineSub(e, Pens.Silver)
            End If
        Else
            If e.RowIndex = DataGridView1.RowCount - 1 Then
                BottomLineDrawEngineSub(e, Pens.Silver)
            Else
                BottomLineDrawEngineSub(e, Pens.Silver)
            End If
        End If
    End Sub
    Private Sub TopLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As System.Drawing.Pen)
        ' Right and Bottom lie one pixel outside the cell, so the lines end at Right - 1 and
        ' Bottom - 1 to stay inside the cell.
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Right - 1, e.CellBounds.Y)
    End Sub
    Private Sub BottomLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As System.Drawing.Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
    End Sub
    Private Sub LeftLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As System.Drawing.Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.X, e.CellBounds.Bottom - 1)
    End Sub
    Private Sub RightLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As System.Drawing.Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.Right - 1, e.CellBounds.Y, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
    End Sub

    '選択行のドラッグ開始
    Private Sub DataGridView1_MouseDown_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        doDragStartSub(e)
    End Sub

    Private Sub doDragStartSub(e As System.Windows.Forms.MouseEventArgs)
        Dim minHit As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        Dim hitIndex = minHit.RowIndex

        ' A drag is armed only when the press lands on a row whose text cell is not blank.
        If hitIndex <> -1 AndAlso DataGridView1(1, hitIndex).Value <> "" Then

            Dim dragSize As Size = SystemInformation.DragSize
            ' Example: with a 4×4 DragSize and a press at (100, 50), the box is (98, 48) to (102,
            ' 52).
            dragBox = New Rectangle(New Point(CInt(e.X - (dragSize.Width / 2)), CInt(e.Y - (dragSize.Height / 2))), dragSize)

            Dim getKinenbiDate As String = DataGridView1(1, hitIndex).Tag
            Dim getKinenbiString As String = DataGridView1(1, hitIndex).Value
            ' ForeColor is turned back into a Win32 colour integer, so dark-mode white is sent as
            ' white, not the stored black.
            Dim getNendoColor As String = ColorTranslator.ToWin32(DataGridView1(1, hitIndex).Style.ForeColor).ToString
            ' Drag payload: "*", date, text and colour, separated by tabs.
            DragData = "*" & vbTab & getKinenbiDate & vbTab & getKinenbiString & vbTab & getNendoColor
        Else
            ' Clearing both fields stops a later mouse move from starting a drag.
            dragBox = Rectangle.Empty
            DragData = ""
        End If
    End Sub

    '選択行のドラッグ
    Private Sub DataGridView1_MouseMove_Drag(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseMove
        doDragMoveSub(sender, e)
        ' Recorded on every move over the grid so the scroll position survives the next rebuild.
        If DataGridView1.FirstDisplayedScrollingRowIndex >= 0 Then TopRowPosition = DataGridView1.FirstDisplayedScrollingRowIndex
    End Sub

    Public Sub doDragMoveSub(DGView As DataGridView, e As MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The drag starts only after the pointer leaves the armed box, so small jitter during
            ' a click does not begin one.
            If Not dragBox = Rectangle.Empty AndAlso Not dragBox.Contains(e.X, e.Y) Then
                DGView.DoDragDrop(DragData, DragDropEffects.All)
            End If
        End If
    End Sub

    'ツールストリップのボタンにマウスカーソルが入った時にツールチップのプロパティを変更
    Private Sub ToolStrip1Button_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsTop.MouseEnter, tsBottom.MouseEnter
        ' Item tooltips are turned off and the button's own ToolTipText is shown through ToolTip1
        ' on the whole strip, so it can appear as a balloon.
        ToolStrip1.ShowItemToolTips = False
        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 5000
        ' sender is read late-bound, so this works for any of the handled buttons that has a
        ' ToolTipText property.
        ToolTip1.SetToolTip(ToolStrip1, sender.tooltiptext)
    End Sub
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Restores the strip's item tooltips and clears the balloon text.
        ToolStrip1.ShowItemToolTips = True
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    'ToolTipのサイズを拡大(Familyはtooltip用に別に用意済み(Formのプロパティ))
    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        Using popFont As Font = New Font("メイリオ", 30)
            ' The popup is sized to the text measured in a 30-point font; the Using block disposes
            ' the font after measuring.
            e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), popFont)
        End Using
    End Sub
End Class
