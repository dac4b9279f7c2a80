' Builds seven parallel day panels as control arrays and handles their mouse interaction: index 0
' of each array is the designer control, and indexes 1 to 6 are created at run time by copying its
' layout properties, then added to the matching Panel1 or PicBase. Shared handlers recover the
' panel index from the suffix of the sender's Name, so controlArrayDefineSub must run before any
' of these events can fire. Clicking a note enlarges it within its group (0–3 or 4–6), tracked in
' LargeIdx and undone by NoteViewHeightResetSub, while loadSw gates the hover handlers. The
' remaining handlers set and size tooltips for the toolbars, the grid and the weather icons.
Partial Class frmNoteView
    Inherits System.Windows.Forms.Form

    Private Sub controlArrayDefineSub()
        '1行目
        Panel1(0) = Panel1_0
        Panel1(1) = Panel1_1
        Panel1(2) = Panel1_2
        Panel1(3) = Panel1_3
        Panel1(4) = Panel1_4
        Panel1(5) = Panel1_5
        Panel1(6) = Panel1_6
        Label1(0) = Label1_0
        For i As Integer = 1 To 6
            ' Each copy takes position, border, alignment, font and auto-size from Label1(0), so
            ' changing the designer label changes all seven.
            Label1(i) = New System.Windows.Forms.Label
            Label1(i).Location = Label1(0).Location
            Label1(i).BorderStyle = Label1(0).BorderStyle
            Label1(i).TextAlign = Label1(0).TextAlign
            Label1(i).Font = Label1(0).Font
            Label1(i).AutoSize = Label1(0).AutoSize
            Panel1(i).Controls.Add(Label1(i))
        Next

        image5(0) = Image5_0
        '画像コントロール(天気表示用)複写
        For i = 1 To 6
            image5(i) = New System.Windows.Forms.PictureBox
            image5(i).Size = image5(0).Size
            image5(i).Location = image5(0).Location
            image5(i).Anchor = image5(0).Anchor
            image5(i).SizeMode = image5(0).SizeMode
            ' The name "Image5_" plus one digit is what Image5_MouseEnter reads back with
            ' Substring(7, 1); a two-digit index would break that lookup.
            image5(i).Name = "Image5_" & i.ToString("0")
            Panel1(i).Controls.Add(image5(i))
        Next
        For i = 0 To 6
            ' The loop starts at 0 so the designer control gets the same shared handlers as its
            ' copies.
            AddHandler image5(i).MouseEnter, AddressOf Image5_MouseEnter
            AddHandler image5(i).MouseLeave, AddressOf Image5_MouseLeave
        Next

        PictureBox9(0) = PictureBox9_0
        For i As Integer = 1 To 6
            PictureBox9(i) = New System.Windows.Forms.PictureBox
            PictureBox9(i).Size = PictureBox9(0).Size
            PictureBox9(i).Location = PictureBox9(0).Location
            PictureBox9(i).Anchor = PictureBox9(0).Anchor
            PictureBox9(i).SizeMode = PictureBox9(0).SizeMode
            ' Unlike the other clones, these also copy the image and cursor, so all seven icons
            ' start out looking identical.
            PictureBox9(i).Image = PictureBox9(0).Image
            PictureBox9(i).Cursor = PictureBox9(0).Cursor
            ' PictureBox9_MouseEnter and PictureBox9_MouseClick read the index as the single
            ' character at position 12, right after "PictureBox9_".
            PictureBox9(i).Name = "PictureBox9_" & i.ToString("0")
            Panel1(i).Controls.Add(PictureBox9(i))
        Next

        For i As Integer = 0 To 6
            AddHandler PictureBox9(i).MouseEnter, AddressOf PictureBox9_MouseEnter
            AddHandler PictureBox9(i).MouseLeave, AddressOf PictureBox9_MouseLeave
            AddHandler PictureBox9(i).MouseClick, AddressOf PictureBox9_MouseClick
        Next

        RichTextBox2(0) = RichTextBox2_0
        ' UIFonts is set on index 0 before the loop so that the copies inherit it through
        ' LanguageOption.
        RichTextBox2(0).LanguageOption = RichTextBoxLanguageOptions.UIFonts
        AddHandler RichTextBox2(0).LinkClicked, AddressOf RichTextBox2_LinkClicked
        AddHandler RichTextBox2(0).VScroll, AddressOf RichTextBox2_VScroll
        AddHandler RichTextBox2(0).MouseDown, AddressOf RichTextBox2_MouseDown
        AddHandler RichTextBox2(0).MouseUp, AddressOf RichTextBox2_MouseUp
        AddHandler RichTextBox2(0).MouseEnter, AddressOf RichTextBox2_MouseEnter
        AddHandler RichTextBox2(0).MouseLeave, AddressOf RichTextBox2_MouseLeave
        For i As Integer = 1 To 6
            RichTextBox2(i) = New System.Windows.Forms.RichTextBox
            ' The handlers below parse everything after the 13-character prefix "RichTextBox2_" as
            ' the index that SelIdx, LargeIdx and Panel1 are looked up by.
            RichTextBox2(i).Name = "RichTextBox2_" & CStr(i)
            RichTextBox2(i).Size = RichTextBox2(0).Size
            RichTextBox2(i).Location = RichTextBox2(0).Location
            RichTextBox2(i).Anchor = RichTextBox2(0).Anchor
            RichTextBox2(i).BorderStyle = RichTextBox2(0).BorderStyle
            RichTextBox2(i).DetectUrls = RichTextBox2(0).DetectUrls
            RichTextBox2(i).LanguageOption = RichTextBox2(0).LanguageOption
            Panel1(i).Controls.Add(RichTextBox2(i))
            AddHandler RichTextBox2(i).LinkClicked, AddressOf RichTextBox2_LinkClicked
            AddHandler RichTextBox2(i).VScroll, AddressOf RichTextBox2_VScroll
            AddHandler RichTextBox2(i).MouseDown, AddressOf RichTextBox2_MouseDown
            AddHandler RichTextBox2(i).MouseUp, AddressOf RichTextBox2_MouseUp
            AddHandler RichTextBox2(i).MouseEnter, AddressOf RichTextBox2_MouseEnter
            AddHandler RichTextBox2(i).MouseLeave, AddressOf RichTextBox2_MouseLeave
        Next

        Label7(0) = Label7_0
        For i As Integer = 1 To 6
            Label7(i) = New System.Windows.Forms.Label
            Label7(i).Size = Label7(0).Size
            Label7(i).Location = Label7(0).Location
            Label7(i).Anchor = Label7(0).Anchor
            Label7(i).BackColor = Label7(0).BackColor
            Panel1(i).Controls.Add(Label7(i))
        Next

        Label6(0) = Label6_0
        For i As Integer = 1 To 6
            Label6(i) = New System.Windows.Forms.Label
            Label6(i).Size = Label6(0).Size
            Label6(i).Location = Label6(0).Location
            Label6(i).Anchor = Label6(0).Anchor
            Label6(i).BackColor = Label6(0).BackColor
            Panel1(i).Controls.Add(Label6(i))
        Next

        PicBase(0) = PicBase_0
        '(※) FnshLine_Click .MouseEnter 中でImageを使う時にControl変数で対応するので配列にした
        'この方式では$0で外観状態が決まる
        For i As Integer = 1 To 6
            ' PicBase copies are Panels rather than PictureBoxes because they act as containers
            ' for the PictureBox4 and PictureBox5 copies added below.
            PicBase(i) = New System.Windows.Forms.Panel
            PicBase(i).Name = "PicBase_" & CStr(i)
            PicBase(i).BorderStyle = PicBase(0).BorderStyle
            PicBase(i).Location = PicBase(0).Location
            PicBase(i).Anchor = PicBase(0).Anchor
            PicBase(i).BackColor = PicBase(0).BackColor
            PicBase(i).Visible = True
            Panel1(i).Controls.Add(PicBase(i))
        Next

        PictureBox2(0) = PictureBox2_0
        PictureBox2(0).Image = My.Resources.rectangle_w_12
        '枠線の表示はマウスで触ったとき   (2015/08/01)
        AddHandler PictureBox2(0).MouseMove, AddressOf PictureBox2_MouseMove

        'Panel数繰り返し
        For i As Integer = 1 To 6
            PictureBox2(i) = New System.Windows.Forms.PictureBox
            PictureBox2(i).Name = "PictureBox2_" & CStr(i)
            PictureBox2(i).BorderStyle = PictureBox2(0).BorderStyle
            PictureBox2(i).Anchor = PictureBox2(0).Anchor
            PictureBox2(i).Location = PictureBox2(0).Location
            PictureBox2(i).Size = PictureBox2(0).Size
            Panel1(i).Controls.Add(PictureBox2(i))
            AddHandler PictureBox2(i).MouseMove, AddressOf PictureBox2_MouseMove
        Next

        PictureBox4(0) = PictureBox4_000
        ' Index 0 gets its own image and handlers here because the nested loop below skips slot 0.
        PictureBox4(0).Image = My.Resources.loadFail2
        '(変更 20150915) リストにするため、マウスイベントでvoidする 
        '-------------------------------------------------
        AddHandler PictureBox4(0).MouseHover, AddressOf PictureBox4_MouseHover
        AddHandler PictureBox4(0).MouseLeave, AddressOf PictureBox4_MouseLeave
        AddHandler PictureBox4(0).MouseUp, AddressOf PictureBox4_MouseUp
        '-------------------------------------------------

        'Panel数繰り返し
        For i As Integer = 0 To 6
            For ii As Integer = 0 To PicMaxKensu - 1
                ' The flat index is panel × PicMaxKensu + slot; for example, if PicMaxKensu were
                ' 4, panel 2 slot 1 would be PictureBox4(9). Flat index 0 is the designer control,
                ' so it is not recreated.
                If (i * PicMaxKensu + ii) > 0 Then
                    PictureBox4(i * PicMaxKensu + ii) = New PictureBox
                    ' The index is padded to three digits, so slot 9 becomes "PictureBox4_009".
                    PictureBox4(i * PicMaxKensu + ii).Name = "PictureBox4_" & (i * PicMaxKensu + ii).ToString("000")
                    PictureBox4(i * PicMaxKensu + ii).BorderStyle = PictureBox4(0).BorderStyle
                    PictureBox4(i * PicMaxKensu + ii).Size = PictureBox4(0).Size
                    PictureBox4(i * PicMaxKensu + ii).SizeMode = PictureBoxSizeMode.StretchImage
                    ' Each picture is parented to its own day's PicBase, not to Panel1.
                    PicBase(i).Controls.Add(PictureBox4(i * PicMaxKensu + ii))
                    '(変更 20150915) リストにするため、マウスイベントでvoidする 
                    '-------------------------------------------------
                    AddHandler PictureBox4(i * PicMaxKensu + ii).MouseHover, AddressOf PictureBox4_MouseHover
                    AddHandler PictureBox4(i * PicMaxKensu + ii).MouseLeave, AddressOf PictureBox4_MouseLeave
                    AddHandler PictureBox4(i * PicMaxKensu + ii).MouseUp, AddressOf PictureBox4_MouseUp
                    '-------------------------------------------------
                End If
            Next
        Next

        PictureBox5(0) = PictureBox5_0
        ' Only the designer control is hidden here; the copies do not take Visible from it.
        PictureBox5(0).Visible = False '20170601
        AddHandler PictureBox5(0).MouseMove, AddressOf PictureBox5_MouseMove

        For i As Integer = 1 To 6
            PictureBox5(i) = New System.Windows.Forms.PictureBox
            PictureBox5(i).Name = "PictureBox5_" & CStr(i)
            PictureBox5(i).BorderStyle = PictureBox5(0).BorderStyle
            PictureBox5(i).Anchor = PictureBox5(0).Anchor
            PictureBox5(i).Location = PictureBox5(0).Location
            PictureBox5(i).Size = PictureBox5(0).Size
            PictureBox5(i).SizeMode = PictureBox5(0).SizeMode
            PictureBox5(i).Image = PictureBox5(0).Image
            PictureBox5(i).Cursor = PictureBox5(0).Cursor
            PicBase(i).Controls.Add(PictureBox5(i))
            AddHandler PictureBox5(i).MouseMove, AddressOf PictureBox5_MouseMove
        Next
        For i As Integer = 0 To 6
            ' Every day gets two empty holders, because the enlarge and reset code reads their Rtf
            ' for indexes 0 to 6.
            RtfOriginal(i) = New RichTextBox
            RtfCurrent(i) = New RichTextBox
        Next
    End Sub


    ''' <summary>
    ''' Draws dotted ruled lines across each day's note box directly on its surface, and continues
    ''' them past the end of the text down to the bottom of the box.
    ''' </summary>
    Private Sub GridDrawSub()
        Dim DashV As New Pen(System.Drawing.Color.Silver, 1)
        DashV.DashStyle = Drawing2D.DashStyle.Dot
        For jj As Integer = 0 To Panel1.GetUpperBound(0)
            ' This font is used only for its Height, which sets the spacing of the lines drawn
            ' below the last line of text.
            Dim FontB As New Font(RichTextBox2(jj).Font.FontFamily, RichTextBox2(jj).Font.Size)
            Dim xPen As Graphics = RichTextBox2(jj).CreateGraphics
            Dim Yy As Integer = 0
            Dim Y2 As Integer = 0
            Do
                Y2 += 1
                Dim sel As Integer = RichTextBox2(jj).GetFirstCharIndexFromLine(Y2)
                If sel > 0 Then
                    ' The rule sits 2 pixels above the start of the next line, that is, under the
                    ' previous line.
                    Yy = RichTextBox2(jj).GetPositionFromCharIndex(sel).Y - 2
                Else
                    ' Past the text, each rule goes one font height plus 4 × perDPIY pixels lower,
                    ' and the loop ends only once that passes the client height.
                    Yy = Yy + FontB.Height + 4 * perDPIY
                    If Yy >= RichTextBox2(jj).ClientSize.Height Then Exit Do
                End If
                xPen.DrawLine(DashV, 1, Yy, RichTextBox2(jj).ClientSize.Width - 2, Yy)
            Loop
            xPen.Dispose()
            FontB.Dispose()
        Next
        DashV.Dispose()
    End Sub

    Private Sub toolTipTextSub()

        ToolTip1.SetToolTip(DateTimePicker1, "表示する年月日を指定する")

        '境界線にマウスポインタを移動したときに表示するツールチップ   2015/08/07
        ToolTip1.SetToolTip(Splitter1, "ここを左右にドラッグして領域サイズを変更することができます")
    End Sub

    ''' <summary>
    ''' 表示している７日間毎日のウェザーコードを表示する
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub Image5_MouseEnter(sender As Object, e As System.EventArgs)
        ' loadSw stops tooltips from appearing while the form is still being filled.
        If loadSw = False Then Exit Sub
        ' Reads the digit after "Image5_" as the day offset; for "Image5_3" with startDate 1
        ' March, the tooltip is for 4 March.
        Dim i As Integer = CType(sender, PictureBox).Name.Substring(7, 1)
        Dim pt As Point
        Dim xDate As Date = CDate(startDate)
        Dim wDate As Date = xDate.AddDays(i)
        pt = CType(sender, PictureBox).PointToClient(New Point(0, 0))
        WeatherToolTipSub(wDate, CType(sender, PictureBox), pt, ToolTip1)
    End Sub

    Private Sub Image5_MouseLeave(sender As Object, e As System.EventArgs)
        ToolTip1.Hide(CType(sender, PictureBox))
    End Sub

    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        Dim pt As Point
        Dim wDate As Date
        If loadSw = False Then Exit Sub
        ' Row -1 is the header row, which has no date or note.
        If e.RowIndex = -1 Then Exit Sub
        Select Case e.ColumnIndex
            Case 1
                If DataGridView1.Item(e.ColumnIndex, e.RowIndex).Tag Is Nothing Then Exit Sub
                ' The cell's Tag carries the date as text; cells without a Tag show no weather
                ' tooltip.
                wDate = CDate(DataGridView1.Item(e.ColumnIndex, e.RowIndex).Tag.ToString)
                Dim rect As Rectangle = DataGridView1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
                '   セルの中心の位置を計算する
                pt = New Point(rect.Location.X + (rect.Width / 2), rect.Location.Y + (rect.Height / 2))
                WeatherToolTipSub(wDate, DataGridView1, pt, ToolTip1)
                Exit Sub
            ' Column 2 falls through to the row highlighting below; every other column leaves the
            ' handler.
            Case 2
            Case Else
                Exit Sub
        End Select
        ' Only rows with text in column 0 are highlighted, so blank rows stay white.
        If DataGridView1.Item(0, e.RowIndex).Value <> "" Then
            DataGridView1.Item(0, e.RowIndex).Style.BackColor = Color.Lavender
            DataGridView1.Item(1, e.RowIndex).Style.BackColor = Color.Lavender
            DataGridView1.Item(2, e.RowIndex).Style.BackColor = Color.Lavender
        End If
    End Sub

    Private Sub DataGridView1_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        ' All three cells of the row are reset whichever column the pointer left, which undoes the
        ' highlight from CellMouseEnter.
        If e.RowIndex <> -1 Then
            DataGridView1.Item(0, e.RowIndex).Style.BackColor = Color.White
            DataGridView1.Item(1, e.RowIndex).Style.BackColor = Color.White
            DataGridView1.Item(2, e.RowIndex).Style.BackColor = Color.White
        End If
        ToolTip1.Hide(DataGridView1)
    End Sub

    Private Sub RichTextBox2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            ' SelIdx remembers which day's box opened the menu, because
            ' ContextMenuStrip3_ItemClicked has no other way to tell.
            SelIdx = CType(sender, RichTextBox).Name.Substring(13)

            ContextMenuStrip3.Show(New Point(Cursor.Position.X, Cursor.Position.Y))
        End If
    End Sub

    Private Sub ContextMenuStrip3_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip3.ItemClicked
        Select Case e.ClickedItem.Name
            Case "csCopy"
                ' With nothing selected, Copy would copy nothing, so the whole text is selected,
                ' copied, and the selection cleared again.
                If RichTextBox2(SelIdx).SelectionLength = 0 Then
                    RichTextBox2(SelIdx).SelectAll()
                    RichTextBox2(SelIdx).Copy()
                    RichTextBox2(SelIdx).SelectionLength = 0
                Else
                    RichTextBox2(SelIdx).Copy()
                End If
        End Select
    End Sub

    Private Sub PictureBox6_MouseEnter(sender As Object, e As System.EventArgs) Handles PictureBox6.MouseEnter
        ' Hovering opens a fresh help window, and leaving disposes it, so the MouseLeave handler
        ' depends on the Enter handler having run first.
        PictureBox6.Image = My.Resources.OnePointOrange

        fmHelp = New frmHelp
        fmHelp.syoriLink = 3
        fmHelp.Show()
    End Sub

    Private Sub PictureBox6_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.Image = My.Resources.OnePointWhite
        fmHelp.Dispose()
        fmHelp = Nothing
    End Sub

    Private Sub PictureBox9_MouseEnter(sender As Object, e As System.EventArgs)
        If loadSw = False Then Exit Sub
        ' The index is the character after "PictureBox9_"; comparing it with LargeIdx picks which
        ' hint to show.
        Dim i As Integer = CType(sender, PictureBox).Name.Substring(12, 1)
        Dim pt As Point = CType(sender, PictureBox).PointToClient(New Point(0, 0))
        ' These settings are on the shared ToolTip1, so they stay in effect for later tooltips
        ' shown through it.
        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.None
        ToolTip1.ToolTipTitle = ""
        If i = LargeIdx Then
            ToolTip1.Show("クリックすると元の大きさに戻ります", CType(sender, PictureBox), pt, 10000)
        Else
            ToolTip1.Show("クリックするとこの日の日記を拡大表示します" & vbCrLf & "日記の領域をクリックしても同じです", CType(sender, PictureBox), pt, 5000)
        End If
        ' The icon is swapped for PictureBox11's image while hovered and back to PictureBox10's on
        ' leave.
        CType(sender, PictureBox).Image = PictureBox11.Image
    End Sub

    Private Sub PictureBox9_MouseLeave(sender As Object, e As System.EventArgs)
        CType(sender, PictureBox).Image = PictureBox10.Image
        ToolTip1.Hide(CType(sender, PictureBox))
    End Sub

    Private Sub PictureBox9_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim i As Integer = CType(sender, PictureBox).Name.Substring(12, 1)
        ' Clicking the icon toggles the same enlargement as clicking the note text, and Invalidate
        ' repaints the form afterwards.
        Call NoteViewHeightLargeSub(i)
        Me.Invalidate()
    End Sub

    Private Sub RichTextBox2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub    'マウス右ボタンは除く
        ' A click that leaves a selection is a drag to select text, so it does not resize the
        ' panel.
        If CType(sender, RichTextBox).SelectionLength > 0 Then Exit Sub
        Dim i As Integer = CType(sender, RichTextBox).Name.Substring(13)
        Call NoteViewHeightLargeSub(i)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' 日記の領域をマウスでクリックしたときの処理
    ''' </summary>
    ''' <param name="Idx">RichTextBox2のインデックス</param>
    ''' <remarks></remarks>
    Private Sub NoteViewHeightLargeSub(ByVal Idx As Integer)
        ' Clicking the panel that is already enlarged shrinks it back, so repeated clicks toggle.
        If Idx = LargeIdx Then
            Call NoteViewHeightResetSub()
            Exit Sub
        End If
        Dim lHei As Integer
        ' With InitialHeight 100, the chosen panel becomes 300 and the other three become 33 each,
        ' so a four-panel group takes 399 instead of 400.
        lHei = InitialHeight \ 3
        Select Case Idx
            Case 0, 1, 2, 3
                For ii As Integer = 0 To 3
                    If ii = Idx Then
                        Panel1(ii).Height = InitialHeight * 3
                        Panel1(ii).BackColor = Color.Lavender
                        RichTextBox2(ii).BackColor = Color.Lavender
                        ' The enlarged box gets RtfOriginal with language option 0, while the
                        ' smaller ones get RtfCurrent with UIFonts.
                        RichTextBox2(ii).LanguageOption = CType(0, RichTextBoxLanguageOptions)
                        RichTextBox2(ii).Rtf = RtfOriginal(ii).Rtf
                        RichTextBox2(ii).SelectionStart = 0
                        RichTextBox2(ii).Focus()
                    Else
                        Panel1(ii).Height = lHei
                        Panel1(ii).BackColor = Color.White
                        RichTextBox2(ii).BackColor = Color.White
                        RichTextBox2(ii).LanguageOption = RichTextBoxLanguageOptions.UIFonts
                        RichTextBox2(ii).Rtf = RtfCurrent(ii).Rtf
                    End If
                Next
                ' Panels are restacked with a 2-pixel gap; Panel1(0) keeps its Top, so the group
                ' grows downward.
                Panel1(1).Top = Panel1(0).Bottom + 2
                Panel1(2).Top = Panel1(1).Bottom + 2
                Panel1(3).Top = Panel1(2).Bottom + 2

                ' If the previously enlarged panel is in the other group, that group is reset.
                ' This must happen before LargeIdx is overwritten, because the reset branches on
                ' the old value.
                If LargeIdx >= 4 Then Call NoteViewHeightResetSub()
            Case 4, 5, 6
                For ii As Integer = 4 To 6
                    If ii = Idx Then
                        Panel1(ii).Height = InitialHeight * 3
                        Panel1(ii).BackColor = Color.Lavender
                        RichTextBox2(ii).BackColor = Color.Lavender
                        RichTextBox2(ii).LanguageOption = CType(0, RichTextBoxLanguageOptions)
                        RichTextBox2(ii).Rtf = RtfOriginal(ii).Rtf
                        RichTextBox2(ii).SelectionStart = 0
                        RichTextBox2(ii).Focus()
                    Else
                        Panel1(ii).Height = lHei
                        Panel1(ii).BackColor = Color.White
                        RichTextBox2(ii).BackColor = Color.White
                        RichTextBox2(ii).LanguageOption = RichTextBoxLanguageOptions.UIFonts
                        RichTextBox2(ii).Rtf = RtfCurrent(ii).Rtf
                    End If
                Next
                Panel1(5).Top = Panel1(4).Bottom + 2
                Panel1(6).Top = Panel1(5).Bottom + 2

                If LargeIdx <= 3 Then Call NoteViewHeightResetSub()
        End Select
        ' Set last, because the reset calls above clear LargeIdx to -1 and read its previous
        ' value.
        LargeIdx = Idx
    End Sub

    ''' <summary>
    ''' 日記の領域の大きさを元に戻す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NoteViewHeightResetSub()
        ' With LargeIdx at -1, neither case matches and nothing changes.
        Select Case LargeIdx
            Case 0, 1, 2, 3
                LargeIdx = -1
                ' Heights are restored before the Tops are recomputed, because each Top is derived
                ' from the Bottom of the panel above it.
                Panel1(0).Height = InitialHeight
                Panel1(1).Height = InitialHeight
                Panel1(2).Height = InitialHeight
                Panel1(3).Height = InitialHeight
                Panel1(1).Top = Panel1(0).Bottom + 2
                Panel1(2).Top = Panel1(1).Bottom + 2
                Panel1(3).Top = Panel1(2).Bottom + 2
                For ii As Integer = 0 To 3
                    Panel1(ii).BackColor = Color.White
                    RichTextBox2(ii).BackColor = Color.White
                    RichTextBox2(ii).LanguageOption = RichTextBoxLanguageOptions.UIFonts
                    RichTextBox2(ii).Rtf = RtfCurrent(ii).Rtf
                Next
            Case 4, 5, 6
                LargeIdx = -1
                Panel1(4).Height = InitialHeight
                Panel1(5).Height = InitialHeight
                Panel1(6).Height = InitialHeight
                Panel1(5).Top = Panel1(4).Bottom + 2
                Panel1(6).Top = Panel1(5).Bottom + 2
                For ii As Integer = 4 To 6
                    Panel1(ii).BackColor = Color.White
                    RichTextBox2(ii).BackColor = Color.White
                    RichTextBox2(ii).LanguageOption = RichTextBoxLanguageOptions.UIFonts
                    RichTextBox2(ii).Rtf = RtfCurrent(ii).Rtf
                Next
        End Select
    End Sub

    Private Sub RichTextBox2_MouseEnter(sender As Object, e As System.EventArgs)
        If loadSw = False Then Exit Sub
        Dim i As Integer = CType(sender, RichTextBox).Name.Substring(13)
        Panel1(i).BackColor = Color.Lavender
        RichTextBox2(i).BackColor = Color.Lavender
    End Sub

    Private Sub RichTextBox2_MouseLeave(sender As Object, e As System.EventArgs)
        If loadSw = False Then Exit Sub
        ' While the context menu is open, the pointer leaving the box does not clear the
        ' highlight, so the user can still see which note the menu acts on.
        If ContextMenuStrip3.Visible = True Then Exit Sub 'コンテキストメニュー対応（20170421)
        Dim i As Integer = CType(sender, RichTextBox).Name.Substring(13)
        ' The enlarged panel keeps its Lavender background after the pointer leaves.
        If LargeIdx <> i Then
            Panel1(i).BackColor = Color.White
            RichTextBox2(i).BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' カーソルがツールストリップの上に来たらポップアップをセットする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>ボタンにカーソルが来ただけで表示する（クリックせずに）</remarks>
    Private Sub ToolStrip1_MouseEnter_Popup(sender As Object, e As System.EventArgs) Handles tsTool.MouseEnter, tsExit.MouseEnter
        ToolTip1.AutoPopDelay = 3000
        ToolTip1.IsBalloon = True
        Select Case sender.name
            Case "tsExit"
                ' ToolStrip buttons are not Controls, so the tooltip text is attached to the whole
                ' ToolStrip and changed according to which button raised the event.
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsTool"
                ToolTip1.SetToolTip(ToolStrip1, "環境設定ダイアログを開く")
        End Select
    End Sub
    ''' <summary>
    ''' カーソルがツールストリップの上ならツールチップを消す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Clearing the text means a button's tooltip does not stay attached to the strip once the
        ' pointer moves on.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    ''' <summary>
    ''' カーソルがツールストリップの上に来たらポップアップをセットする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>ボタンにカーソルが来ただけで表示する（クリックせずに）</remarks>
    Private Sub ToolStrip3_MouseEnter(sender As Object, e As System.EventArgs) Handles TssNextY5.MouseEnter, TssBackW.MouseEnter, TssBackY5.MouseEnter,
        TssBackY.MouseEnter, TssBackM.MouseEnter, TssNextY.MouseEnter, TssNextM.MouseEnter, TssNextW.MouseEnter, TssHome.MouseEnter
        ToolTip2.AutoPopDelay = 3000
        ToolTip2.IsBalloon = True
        Select Case sender.name
            Case "TssNextY5"
                ' Every navigation button shares ToolStrip3's single tooltip, which is re-texted
                ' here by sender name.
                ToolTip2.SetToolTip(ToolStrip3, "5年後に進む")
            Case "TssNextY"
                ToolTip2.SetToolTip(ToolStrip3, "翌年に進む")
            Case "TssNextM"
                ToolTip2.SetToolTip(ToolStrip3, "翌月に進む")
            Case "TssNextW"
                ToolTip2.SetToolTip(ToolStrip3, "翌週に進む")
            Case "TssHome"
                ToolTip2.SetToolTip(ToolStrip3, "当日に戻る")
            Case "TssBackW"
                ToolTip2.SetToolTip(ToolStrip3, "前週に戻る")
            Case "TssBackM"
                ToolTip2.SetToolTip(ToolStrip3, "前月に戻る")
            Case "TssBackY"
                ToolTip2.SetToolTip(ToolStrip3, "前年に戻る")
            Case "TssBackY5"
                ToolTip2.SetToolTip(ToolStrip3, "5年前に戻る")
        End Select
    End Sub

    ''' <summary>
    ''' カーソルがツールストリップの上ならツールチップを消す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ToolStrip2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip3.MouseMove
        ToolTip2.SetToolTip(ToolStrip3, "")
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' An empty tooltip text is left at its default size and not measured.
        If ToolTip1.GetToolTip(e.AssociatedControl) = "" Then Exit Sub
        Using FontA As New Font("メイリオ", 12)
            ' The popup is sized to the text measured in a 12-point font, which makes it fit the
            ' longer multi-line hints.
            e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), FontA)
        End Using
    End Sub

    Private Sub ToolTip2_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip2.Popup
        ' Every ToolTip2 popup gets the same 500 × 50 size, whatever its text.
        e.ToolTipSize = New Size(500, 50)
    End Sub

End Class
