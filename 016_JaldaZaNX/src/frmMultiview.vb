Imports System.IO
Imports TRZR_ClassLibrary
Imports BelraRa.NX
Imports CyriBex.NX

''' <summary>
''' マルチビューア：同じ4日間を2～5年分並べて表示する（設定は frmTool1、説明は frmHelp の2）
''' </summary>
Public Class frmMultiview
    Inherits Form
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RichTextBox1 As RichTextBox           '拡大表示（入力したままの書式）
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip '外部ファイルリンク
    Friend ToolTip1 As New ToolTip
    ''' <summary>
    ''' DaySu is both the number of columns and the step for the 4-day back and forward buttons.
    ''' </summary>
    Private Const DaySu As Integer = 4
    ''' <summary>
    ''' The cell arrays are indexed (row, column): row r is r years before the base date, and column
    ''' c is c days after it.
    ''' </summary>
    Friend CellRtb(,) As RichTextBox, CellLabel(,) As Label, CellDate(,) As Date
    Private CellRtf(,) As String, CellThumbs(,) As FlowLayoutPanel, CellLink(,) As Label
    Private tabIdx As Integer

    ''' <summary>
    ''' The constructor shows the form modally and disposes it before returning, so creating the
    ''' form blocks until it closes. argToday must be parseable by CDate when Load runs.
    ''' </summary>
    Public Sub New(ByVal argToday As String, ByVal argTab As Integer)
        cmdToday = argToday
        cmdTab = CShort(argTab)
        ' CommonInitializeSub must run before sizing, because the size uses perDPIX and perDPIY.
        CommonInitializeSub(Me)
        Me.Text = "マルチビューア"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Size = New Size(1000 * perDPIX, 700 * perDPIY)
        Me.KeyPreview = True
        Me.BackColor = BaseLightColor
        ToolStrip1 = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
        ' Each pair is an item name and its caption. ToolStrip1_ItemClicked dispatches on the
        ' name.
        For Each s As String() In {New String() {"TsBackY5", "<<5年"}, New String() {"TsBackY", "<<年"}, New String() {"TsBackM", "<月"}, New String() {"TsBackD", "<4日"},
                                   New String() {"TsToday", "今日"}, New String() {"TsNextD", "4日>"}, New String() {"TsNextM", "月>"}, New String() {"TsNextY", "年>>"}, New String() {"TsNextY5", "5年>>"},
                                   New String() {"tsTool", "設定"}, New String() {"tsExit", "閉じる"}}
            ToolStrip1.Items.Add(New ToolStripButton(s(1)) With {.Name = s(0)})
        Next
        DateTimePicker1 = New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 120 * perDPIX}
        ' Index 5 places the date picker between "今日" and "4日>".
        ToolStrip1.Items.Insert(5, New ToolStripControlHost(DateTimePicker1))
        RichTextBox1 = New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .Visible = False, .BackColor = Color.White}
        ContextMenuStrip1 = New ContextMenuStrip
        TableLayoutPanel1 = New TableLayoutPanel With {.Dock = DockStyle.Fill, .CellBorderStyle = TableLayoutPanelCellBorderStyle.Single}
        ' The control added last docks first, so ToolStrip1 takes the top edge. The two Fill
        ' controls overlap, and BringToFront decides which one shows.
        Me.Controls.Add(RichTextBox1)
        Me.Controls.Add(TableLayoutPanel1)
        Me.Controls.Add(ToolStrip1)
        ' Load runs inside ShowDialog, after all the controls above exist.
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    Private Sub frmMultiview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' fmMultiView points to this form only while it is open; FormClosed clears it.
        fmMultiView = Me
        currDate = CDate(cmdToday)
        ' A tab outside tab2PageSu falls back to position 0.
        tabIdx = IIf(cmdTab < tab2PageSu, cmdTab, 0)
        ' The grid is built directly here, because Disp12Sub indexes CellRtb and fails if it is
        ' still Nothing.
        frmMultiview_Resize(Me, EventArgs.Empty)
        Disp12Sub(currDate)
    End Sub

    Private Sub frmMultiview_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        fmMultiView = Nothing
    End Sub

    ''' <summary>
    ''' 表示年数（multiViewRows＋2）に合わせて年×4日の枠を作り直す
    ''' </summary>
    Public Sub frmMultiview_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' For example, a multiViewRows of 1 gives 3 years.
        Dim rows As Integer = multiViewRows + 2
        ' The guard covers the Resize raised by setting Me.Size before TableLayoutPanel1 exists.
        ' Ordinary resizing keeps the existing cells, so the grid is rebuilt only when the row
        ' count differs.
        If TableLayoutPanel1 Is Nothing OrElse (CellRtb IsNot Nothing AndAlso CellRtb.GetLength(0) = rows) Then Exit Sub
        TableLayoutPanel1.SuspendLayout()
        TableLayoutPanel1.Controls.Clear()
        TableLayoutPanel1.RowStyles.Clear()
        TableLayoutPanel1.ColumnStyles.Clear()
        TableLayoutPanel1.RowCount = rows
        TableLayoutPanel1.ColumnCount = DaySu
        ReDim CellRtb(rows - 1, DaySu - 1), CellLabel(rows - 1, DaySu - 1), CellDate(rows - 1, DaySu - 1)
        ReDim CellRtf(rows - 1, DaySu - 1), CellThumbs(rows - 1, DaySu - 1), CellLink(rows - 1, DaySu - 1)
        For r As Integer = 0 To rows - 1
            ' Rows share the height equally, about 33.3 percent each with 3 rows.
            TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 100 / rows))
            For c As Integer = 0 To DaySu - 1
                If r = 0 Then TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100 / DaySu))
                Dim pnl As New Panel With {.Dock = DockStyle.Fill, .Margin = New Padding(0)}
                ' The Tag Point stores the row in X and the column in Y. The click handlers use it
                ' to index the cell arrays.
                CellRtb(r, c) = New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .BorderStyle = BorderStyle.None, .BackColor = Color.White, .Tag = New Point(r, c)}
                CellLabel(r, c) = New Label With {.Dock = DockStyle.Top, .Height = 18 * perDPIY, .Font = New Font("Meiryo UI", 9.0!, FontStyle.Bold)}
                CellLink(r, c) = New Label With {.Text = "◆", .ForeColor = Color.Brown, .AutoSize = True, .Cursor = Cursors.Hand, .Visible = False, .Tag = New Point(r, c)}
                CellThumbs(r, c) = New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34 * perDPIY, .Visible = False}
                CellLabel(r, c).Controls.Add(CellLink(r, c))
                CellLink(r, c).Dock = DockStyle.Right
                ' The last-added control docks first, so the label and the thumbnails take the top
                ' and bottom edges and the text box fills the rest.
                pnl.Controls.Add(CellRtb(r, c))
                pnl.Controls.Add(CellThumbs(r, c))
                pnl.Controls.Add(CellLabel(r, c))
                AddHandler CellRtb(r, c).MouseClick, AddressOf CellRtb_MouseClick
                AddHandler CellLink(r, c).MouseClick, AddressOf CellLink_MouseClick
                TableLayoutPanel1.Controls.Add(pnl, c, r)
            Next
        Next
        TableLayoutPanel1.ResumeLayout()
    End Sub

    ''' <summary>
    ''' baseDate からの4日間を、今年から multiViewRows＋2 年前まで表示する
    ''' </summary>
    Public Sub Disp12Sub(ByVal baseDate As Date)
        currDate = baseDate
        DateTimePicker1.Value = baseDate
        RichTextBox1.Visible = False
        Me.Cursor = Cursors.WaitCursor
        For r As Integer = 0 To CellRtb.GetUpperBound(0)
            For c As Integer = 0 To DaySu - 1
                ' For example, row 2, column 3 shows the base date two years back plus three days.
                ' AddYears turns 29 February into 28 February in a non-leap year.
                Dim d As Date = baseDate.AddYears(-r).AddDays(c)
                CellDate(r, c) = d
                CellLabel(r, c).Text = d.ToString("yyyy/M/d（ddd）")
                CellLabel(r, c).ForeColor = If(d.DayOfWeek = DayOfWeek.Sunday, Color.Red, If(d.DayOfWeek = DayOfWeek.Saturday, Color.Blue, Color.Black))
                ' CellRtf(r, c) is passed ByRef, so the formatted RTF lands in the array. It stays
                ' empty when the day has no diary.
                Dim txt As String = DiaryPageReadFunction(d.ToString("yyyy/MM/dd"), tabIdx, multiViewCrLf, CellRtf(r, c))
                CellRtb(r, c).Text = If(txt, "")
                CellLink(r, c).Visible = File.Exists(FileLinkFolder & d.ToString("yyyyMMdd") & ".txt")
                ThumbsSetSub(r, c, d)
            Next
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ThumbsSetSub(r As Integer, c As Integer, d As Date)
        Dim flp As FlowLayoutPanel = CellThumbs(r, c)
        flp.Controls.Clear()
        Dim dirDate As String = ImageFolder & d.ToString("yyyyMMdd") & "\"
        ' The strip shows only when thumbnails are enabled and the day's photo folder exists.
        flp.Visible = (multiViewThumb = 1 AndAlso Directory.Exists(dirDate))
        If Not flp.Visible Then Exit Sub
        ' New boxes are made on each call, because ThumbsDisplaySub needs PicMaxKensu slots
        ' starting at index 0.
        Dim pics(PicMaxKensu - 1) As PictureBox
        For k As Integer = 0 To PicMaxKensu - 1
            pics(k) = New PictureBox With {.Size = New Size(40 * perDPIX, 30 * perDPIY), .SizeMode = PictureBoxSizeMode.Zoom, .Margin = New Padding(1), .Cursor = Cursors.Hand, .Name = "Thumb_" & k.ToString("000")}
        Next
        ' The Left and Top values that ThumbsDisplaySub sets are overridden by the
        ' FlowLayoutPanel's layout. A thumbFlag of 1 is passed because multiViewThumb was already
        ' checked above.
        ThumbsDisplaySub(d.ToString("yyyy/MM/dd"), New Panel, 0, pics, ToolTip1, 1)
        For Each pb As PictureBox In pics
            If pb.Visible Then
                flp.Controls.Add(pb)
                ' The index comes from the three-digit name suffix. It is held in a local so each
                ' handler captures its own index together with d.
                Dim idx As Integer = CInt(Strings.Right(pb.Name, 3))
                AddHandler pb.MouseClick, Sub() Call New PhotoEnlarge().PhotoEnlarge(d, idx)
            End If
        Next
    End Sub

    '日記の枠をクリックすると入力したままの書式で拡大表示、拡大表示をクリックすると戻る
    Private Sub CellRtb_MouseClick(sender As Object, e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub
        Dim p As Point = CType(sender, RichTextBox).Tag
        ' An empty string means the day has no diary or an empty page, so there is nothing to
        ' enlarge.
        If CellRtf(p.X, p.Y) = "" Then Exit Sub
        RichTextBox1.Rtf = CellRtf(p.X, p.Y)
        RichTextBox1.Visible = True
        ' The enlarged RTF covers the grid until a left click hides it again.
        RichTextBox1.BringToFront()
    End Sub

    Private Sub RichTextBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseClick
        If e.Button = MouseButtons.Left Then RichTextBox1.Visible = False
    End Sub

    '茶色の記号：その日の外部ファイルリンク（種別<TAB>名前<TAB>パス）をメニューで開く
    Private Sub CellLink_MouseClick(sender As Object, e As MouseEventArgs)
        Dim p As Point = CType(sender, Label).Tag
        ContextMenuStrip1.Items.Clear()
        ' The brown mark is shown only when this file existed at display time.
        Dim linkFile As String = FileLinkFolder & CellDate(p.X, p.Y).ToString("yyyyMMdd") & ".txt"
        ' Each Shift_JIS line is "kind<TAB>name<TAB>path", and lines with fewer than three fields
        ' are skipped. The menu text is "name：path" and the item's Tag holds the path.
        For Each line As String In File.ReadAllLines(linkFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Dim f() As String = Split(line, vbTab)
            If f.Length < 3 Then Continue For
            ContextMenuStrip1.Items.Add(f(1) & "：" & f(2)).Tag = f(2)
        Next
        ContextMenuStrip1.Show(Cursor.Position)
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' The clicked item's path is passed along with the current tab position and this form.
        Call New clsFileLinkClick().FileLinkClick(e.ClickedItem.Tag, tabIdx, Me)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "TsBackY5" : Disp12Sub(currDate.AddYears(-5))
            Case "TsBackY" : Disp12Sub(currDate.AddYears(-1))
            ' AddMonths clamps the day to the end of the month, so stepping a month back from day
            ' 31 can land on day 28 to 30.
            Case "TsBackM" : Disp12Sub(currDate.AddMonths(-1))
            Case "TsBackD" : Disp12Sub(currDate.AddDays(-DaySu))
            Case "TsToday" : Disp12Sub(Today)
            Case "TsNextD" : Disp12Sub(currDate.AddDays(DaySu))
            Case "TsNextM" : Disp12Sub(currDate.AddMonths(1))
            Case "TsNextY" : Disp12Sub(currDate.AddYears(1))
            Case "TsNextY5" : Disp12Sub(currDate.AddYears(5))
            Case "tsTool"
                ' frmTool1 opens modally. The grid's row count changes only when the Resize
                ' handler next runs.
                Using f As New frmTool1
                    f.ShowDialog(Me)
                End Using
            Case "tsExit" : Me.Close()
        End Select
    End Sub

    Private Sub DateTimePicker1_CloseUp(sender As Object, e As EventArgs) Handles DateTimePicker1.CloseUp
        ' Disp12Sub sets DateTimePicker1.Value itself; handling CloseUp means that assignment
        ' starts no second redraw. A date typed without opening the dropdown is not shown until
        ' another action redraws.
        Disp12Sub(DateTimePicker1.Value.Date)
    End Sub

    Private Sub frmMultiview_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets Escape reach the form even while a cell text box has focus.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
