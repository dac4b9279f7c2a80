' Handles the note view's navigation and popups. Toolbar buttons, arrow and Home keys and the date
' picker move the shared currDate and redraw through Disp7And31Sub, while F1–F8 switch tabs and a
' tab switch moves Panel3 into the new page. Hovering a thumbnail builds the floating Panel7
' preview with EXIF details, and clicking it opens an enlarged view. File-link and video icons
' build context menus from per-day text and XML files. picPopupIndex (999 for no popup) and
' LinkPath are shared between handlers, and DataGridViewInitSub prepares the 31-row grid that
' DataGridView1_CellClick reads.
Imports System.IO
Imports System.Xml
Imports TALNOREL_ClassLibrary
Imports BelraRa.NX
Imports CyriBex.NX


Partial Public Class frmNoteView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the button's Name. Each case shifts currDate by a week, a month, one or five
    ''' years, or resets it to cmdToday, then redraws both views. AddMonths clamps the day, so the
    ''' 31st plus one month lands on the last day of a shorter month.
    ''' </summary>
    Private Sub ToolStrip3_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip3.ItemClicked
        'ToolStripの場合、e.ClickedItemにToolStripButtonオブジェクトが格納されている
        Select Case e.ClickedItem.Name
            Case "TssNextW"
                currDate = currDate.AddDays(7)
                Disp7And31Sub()
            Case "TssBackW"
                currDate = currDate.AddDays(-7)
                Disp7And31Sub()
            Case "TssNextM"
                currDate = currDate.AddMonths(1)
                Disp7And31Sub()
            Case "TssBackM"
                currDate = currDate.AddMonths(-1)
                Disp7And31Sub()
            Case "TssNextY"
                currDate = currDate.AddYears(1)
                Disp7And31Sub()
            Case "TssBackY"
                currDate = currDate.AddYears(-1)
                Disp7And31Sub()
            Case "TssNextY5"
                currDate = currDate.AddYears(5)
                Disp7And31Sub()
            Case "TssBackY5"
                currDate = currDate.AddYears(-5)
                Disp7And31Sub()
            Case "TssHome"
                currDate = cmdToday
                Disp7And31Sub()
        End Select
    End Sub

    ''' <summary>
    ''' Arrow keys step a week sideways or a year vertically. SuppressKeyPress keeps the key from
    ''' also reaching the focused control.
    ''' </summary>
    Private Sub frmNoteView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Close()
            Case Keys.Right
                currDate = currDate.AddDays(7)
                Disp7And31Sub()
                e.SuppressKeyPress = True
            Case Keys.Left
                currDate = currDate.AddDays(-7)
                Disp7And31Sub()
                e.SuppressKeyPress = True
            Case Keys.Up
                currDate = currDate.AddYears(1)
                Disp7And31Sub()
                e.SuppressKeyPress = True
            Case Keys.Down
                currDate = currDate.AddYears(-1)
                Disp7And31Sub()
                e.SuppressKeyPress = True
            Case Keys.Home
                currDate = cmdToday
                Disp7And31Sub()
                e.SuppressKeyPress = True
            Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8
                Dim selID As Integer
                ' Takes the tab index from the last character of the key name, so "F3" gives 3 - 1
                ' = 2; this works because F1–F8 each end in one digit.
                selID = CInt(e.KeyCode.ToString.Substring(e.KeyCode.ToString.Length - 1)) - 1
                ' Keys for the current tab or for a tab that does not exist are ignored; with
                ' three tabs, F5 gives selID 4, which is more than 2.
                If selID <> TabControl1.SelectedIndex AndAlso selID <= TabControl1.TabPages.Count - 1 Then
                    TabControl1.SelectTab(selID)
                End If
        End Select

    End Sub

    Private Sub DateTimePicker1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp
        ' Reads the value only when the dropdown closes, not on every change while it is open.
        currDate = DateTimePicker1.Value
        Disp7And31Sub()
    End Sub

    ''' <summary>
    ''' One Panel3 is shared by all tabs. It is hidden while it is reparented into the selected page
    ''' so a half-laid-out frame is never shown.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        'フレームを非表示にして付け替え
        Panel3.Visible = False
        Panel3.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)

        '「コントロールの移動および再調整は、自身の移動から始められます」とあるので、どこかで呼ばないとコントロールのレイアウトが整わない
        Call NoteViewHeightResetSub()

        ' Both views are redrawn for the newly selected tab before the frame is shown again.
        Disp7Sub()
        Disp31Sub()

        'フレーム表示、再描画
        Panel3.Visible = True
        Refresh()

    End Sub


    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Rows whose day cell is empty do not stand for a date and are ignored.
        If CType(DataGridView1.CurrentRow.Cells(0).Value, String) = "" Then
            Exit Sub
        End If
        ' Val takes the leading number of the day cell, which is appended to togetu and a "/" and
        ' parsed by CDate; togetu must therefore be a year/month prefix that CDate accepts in this
        ' form.
        currDate = CDate(CType(togetu & "/", String) & Val(DataGridView1.CurrentRow.Cells(0).Value))
        Disp7Sub()

        Dim sDate1 As Date
        ' Both dates are rebuilt without their time parts, so the difference is a whole number of
        ' days. A click three days after startDate passes 3 to NoteViewHeightLargeSub.
        sDate1 = New Date(CDate(startDate).Year, CDate(startDate).Month, CDate(startDate).Day)
        Dim sDate2 As Date
        sDate2 = New Date(currDate.Year, currDate.Month, currDate.Day)

        'TimeSpan型の変数daysに日付の引き算の結果を代入する
        Dim days As TimeSpan
        days = New TimeSpan
        days = sDate2 - sDate1

        'ノートビューのサイズ調整関数呼び出し
        Call NoteViewHeightLargeSub(days.Days)

        Me.Invalidate()

        ' Clears the row highlight left by the click.
        DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' The thumbnail index comes from the last three characters of the control's name.
    ''' </summary>
    Private Sub PictureBox4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim index As Short = CShort(Strings.Right(sender.name, 3))

        ' An empty Tag means the slot holds no photo, so no popup is shown.
        If PictureBox4(index).Tag = "" Then
            Exit Sub
        End If
        ' Hover can fire again on the same thumbnail; an open popup for that index is left as it
        ' is.
        If Panel7.Visible = True And index = picPopupIndex Then
            Exit Sub
        End If

        PictureBox4(index).BorderStyle = BorderStyle.FixedSingle
        picPopupIndex = index
        Panel7.Invalidate()
        ' Tag has the form "file name/caption". ReDim Preserve to two elements makes FileInfo(1)
        ' exist even without a "/" and drops any parts after the second.
        Dim FileInfo() As String = Split(PictureBox4(index).Tag, "/")
        ReDim Preserve FileInfo(1)

        Dim pathStr As String
        ' Thumbnails are laid out PicMaxKensu per day, so the integer part of index / PicMaxKensu
        ' is the day offset; with PicMaxKensu 5, index 12 gives 2.4, which becomes 2, so startDate
        ' + 2 days. The folder name is that date with the slashes removed.
        pathStr = Replace(DateAdd(DateInterval.Day, Int(index / PicMaxKensu), CDate(startDate)).ToString("yyyy/MM/dd"), "/", "")

        Dim photoImage As System.Drawing.Image = Nothing   '無い写真は Nothing のまま（下の Try で loadFail を表示）
        Call New PictureReadAndDisp2().NormalPicGetSub(ImageFolder & Replace(pathStr, "/", "") & "\" & FileInfo(0), photoImage)
        Dim exif As New ExifInfo
        exif.GetExifInfo(photoImage, "")
        Dim DateTimeOriginal As String = exif.DateTimeOriginal
        Dim CameraType As String = exif.CameraType
        Dim Exposure As String = exif.Exposure
        Dim FNumber As String = exif.FNumber
        Dim ISOSpeedRate As String = exif.ISOSpeedRate
        Dim ExposureBias As String = exif.ExposureBias

        Label3.Text = FileInfo(0)
        Label3.ForeColor = Color.White

        With New PhotoSizeFit
            Try
                ' When any EXIF field is present, the picture area is reduced by Label5's height
                ' and Label5 is shown. Otherwise a fixed 8-unit gap is kept and Label5 is hidden.
                If DateTimeOriginal <> "" Or CameraType <> "" Or Exposure <> "" Or FNumber <> "" Or ISOSpeedRate <> "" Or ExposureBias <> "" Then
                    .PhotoSizeFit(photoImage, PictureBox3, Panel7.Width - 20 * perDPIX, Panel7.Height - Label3.Height - Label4.Height - Label5.Height - 4 * perDPIY)
                    PictureBox3.Location = New Point((Panel7.Width - PictureBox3.Width) / 2, (Panel7.Height - Label5.Height - PictureBox3.Height) / 2)
                    Label5.Visible = True
                Else
                    .PhotoSizeFit(photoImage, PictureBox3, Panel7.Width - 20 * perDPIX, Panel7.Height - Label3.Height - Label4.Height - 8 * perDPIY - 4 * perDPIY)
                    PictureBox3.Location = New Point((Panel7.Width - PictureBox3.Width) / 2, (Panel7.Height - 8 * perDPIY - PictureBox3.Height) / 2)
                    Label5.Visible = False
                End If
                PictureBox3.Image = photoImage
            Catch ex As Exception
                PictureBox3.Image = My.Resources.loadFail
                PictureBox3.Location = New Point((Panel7.Width - PictureBox3.Width) / 2, (Panel7.Height - 8 * perDPIY - PictureBox3.Height) / 2)
                Label5.Visible = False
            End Try
        End With

        ' The caption sits 4 scaled pixels below the picture, wherever the fit placed it, and tabs
        ' in it become spaces.
        Label4.Top = PictureBox3.Bottom + 4 * perDPIY
        Label4.Text = Replace(FileInfo(1), vbTab, " ")
        Label4.ForeColor = Color.White

        Label5.Text = ""
        Label5.ForeColor = Color.White
        If Label5.Visible Then
            If DateTimeOriginal <> "" Then
                ' For a value in the EXIF form "YYYY:MM:DD hh:mm:ss", removing the last three
                ' characters drops the seconds. Positions 5 and 8 are the date's colons, and they
                ' become slashes.
                Dim s As String = DateTimeOriginal.Substring(0, DateTimeOriginal.Length - 3)
                Mid(s, 5, 1) = "/"
                Mid(s, 8, 1) = "/"
                Label5.Text = "撮影日時：" & s
            End If
            If CameraType <> "" Then
                Label5.Text &= "　カメラ：" & CameraType
            End If
            If Exposure <> "" Then
                Label5.Text &= vbCrLf & "露出：" & Exposure
            End If
            If FNumber <> "" Then
                Label5.Text &= "　F値：" & FNumber
            End If
            If ISOSpeedRate <> "" Then
                Label5.Text &= "　ISO感度：" & ISOSpeedRate
            End If
            If ExposureBias <> "" Then
                ' An exposure bias of "0" is shown as "無し" rather than as a number.
                Label5.Text &= "　露出補正：" & IIf(ExposureBias = "0", "無し", ExposureBias)
            End If
        End If

        ' The popup opens on whichever side of the cursor has more room. With a form 1000 wide and
        ' the cursor at X 700, EndX is 300, so the panel goes left, to 700 - width - 8.
        Dim StartX As Integer = Me.PointToClient(Cursor.Position).X
        Dim EndX As Integer = Me.Width - StartX

        Panel7.Left = CInt(IIf(StartX > EndX, StartX - Panel7.Width - 8, StartX + 8))

        Dim StartY As Integer = Me.PointToClient(Cursor.Position).Y
        Dim EndY As Integer = Me.Height - StartY

        ' Vertically it opens 24 scaled pixels above the cursor or 8 below, on the side with more
        ' room.
        Panel7.Top = CInt(IIf(StartY > EndY, StartY - Panel7.Height - 24 * perDPIY, StartY + 8 * perDPIY))
        Panel7.Visible = True
        PictureBox3.Visible = True
        Panel7.BringToFront()
    End Sub

    ''' <summary>
    ''' Resets the border and sets picPopupIndex to 999, so the next hover on the same thumbnail is
    ''' not skipped by the open-popup check.
    ''' </summary>
    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim index As Short = CShort(Strings.Right(sender.name, 3))
        PictureBox4(index).BorderStyle = BorderStyle.None
        Panel7.Visible = False
        picPopupIndex = 999
    End Sub

    ''' <summary>
    ''' Paints Panel7's background as a gradient from BaseMiddleColor to white.
    ''' </summary>
    Public Sub panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint
        With New Gradation
            .ControlGradation(Panel7, e.Graphics, BaseMiddleColor, Color.White, Color.White, 3)
        End With
    End Sub

    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only a left-button release on a slot that has an image opens the enlarged view.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Dim index As Short = CShort(Strings.Right(sender.name, 3))
            If (PictureBox4(index).Image Is Nothing) Then
                Exit Sub
            End If
            Panel7.Visible = False
            picPopupIndex = 999
            ' Hides the popup and lets the form repaint before PhotoEnlarge takes over.
            Application.DoEvents()

            With New PhotoEnlarge
                ' Splits the index into a day and a slot; with PicMaxKensu 5, index 12 gives day
                ' offset 2 and thumbnail 2 of that day.
                Dim setDate As Date = CDate(startDate).AddDays(index \ PicMaxKensu)
                Dim ThumbnumIndex As Integer = index - Int(index / PicMaxKensu) * PicMaxKensu
                .PhotoEnlarge(setDate, ThumbnumIndex)
            End With
        End If
    End Sub

    'ファイルリンク
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the last character of the name is used, so these icons are indexed 0–9 as day
        ' offsets from startDate.
        Dim index As Short = CShort(Strings.Right(sender.name, 1))

        ' A default cursor marks a day that has no links.
        If PictureBox2(index).Cursor Is Cursors.Default Then
            Exit Sub
        End If
        ' All three items are hidden first so that only entries read from this day's file are
        ' shown.
        Me.cmLink1.Visible = False
        Me.cmLink2.Visible = False
        Me.cmLink3.Visible = False

        Dim i As Integer = 0
        Dim str1 As String = DateAdd(DateInterval.Day, index, CDate(startDate)).ToString("yyyyMMdd")
        Dim str2 As String = FileLinkFolder & str1 & ".txt"

        If File.Exists(str2) Then
            Dim TextLine As String
            Dim sr As StreamReader
            ' Each line of the link file is tab-separated as type, label, path, and the file is
            ' read as Shift_JIS.
            sr = New StreamReader(str2, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Do
                Dim FileInfo() As String
                Dim linkIcon As System.Drawing.Image
                TextLine = sr.ReadLine()
                ' In VB a string equals Nothing when it is null or empty, so reading stops at the
                ' end of the file or at the first blank line.
                If TextLine = Nothing Then
                    Exit Do
                End If
                FileInfo = Split(TextLine, vbTab)
                ' Pads short lines to three fields so that FileInfo(1) and FileInfo(2) exist.
                If FileInfo.GetUpperBound(0) < 2 Then
                    ReDim Preserve FileInfo(2)
                End If

                linkIcon = Nothing
                ' "file" uses the target's associated icon, or no icon if extraction fails.
                ' "folder" and "diary" use built-in icons, and other types get none.
                Select Case FileInfo(0)
                    Case "file"
                        Try
                            linkIcon = System.Drawing.Icon.ExtractAssociatedIcon(FileInfo(2)).ToBitmap
                        Catch ex As Exception
                            linkIcon = Nothing
                        End Try
                    Case "folder"
                        linkIcon = My.Resources.folder.ToBitmap
                    Case "diary"
                        linkIcon = My.Resources.diary.ToBitmap
                End Select

                ' Only the first three entries fill the menu items. LinkPath holds each path so
                ' the click handlers can open it later.
                Select Case i
                    Case 0
                        cmLink1.Text = FileInfo(1) & "：" & FileInfo(2)
                        cmLink1.Visible = True
                        cmLink1.Image = linkIcon
                    Case 1
                        cmLink2.Text = FileInfo(1) & "：" & FileInfo(2)
                        cmLink2.Visible = True
                        cmLink2.Image = linkIcon
                    Case 2
                        cmLink3.Text = FileInfo(1) & "：" & FileInfo(2)
                        cmLink3.Visible = True
                        cmLink3.Image = linkIcon
                End Select
                LinkPath(i) = FileInfo(2)
                i += 1
            Loop
            sr.Close()
        End If

        ' The menu opens at the cursor even when the file is missing, with every item hidden.
        ContextMenuStrip1.Show(New Point(Cursor.Position.X, Cursor.Position.Y))

    End Sub

    Private Sub cmLink1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmLink1.Click
        With New clsFileLinkClick
            ' Opens the path stored for the first entry, passing the current tab index and this
            ' form.
            .FileLinkClick(LinkPath(0), Me.TabControl1.SelectedIndex, Me)
        End With
    End Sub

    Private Sub cmLink2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmLink2.Click
        With New clsFileLinkClick
            .FileLinkClick(LinkPath(1), Me.TabControl1.SelectedIndex, Me)
        End With
    End Sub

    Private Sub cmLink3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmLink3.Click
        With New clsFileLinkClick
            .FileLinkClick(LinkPath(2), Me.TabControl1.SelectedIndex, Me)
        End With
    End Sub

    'ビデオリンク
    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim setMenu As ToolStripMenuItem = Nothing
        Dim wImage As Image
        Dim index As Short = CShort(Strings.Right(sender.name, 1))
        Dim pathStr As String
        pathStr = Replace(DateAdd(DateInterval.Day, index, CDate(startDate)).ToString("yyyy/MM/dd"), "/", "")
        Dim VideoInfoFolder As String

        ' videoXmlFile is set here before the argument-less initialize and read calls below.
        VideoInfoFolder = VideoInfoFolderPath & pathStr
        videoXmlFile = VideoInfoFolder & "\" & pathStr & ".xml"

        If videoXmlInitializeFunction() Then
            ' VideoKensu is the number of entries, and imgFNameArray, videoTitleArray and
            ' videoPathArray are read at indexes 0 to VideoKensu - 1.
            VideoKensu = videoXmlReadFunction()
            If VideoKensu > 0 Then

                ' Each old menu image is detached and disposed by the Using block before the items
                ' are cleared.
                For Each oldItem As ToolStripItem In ContextMenuStrip2.Items
                    Using oldImage As Image = oldItem.Image
                        oldItem.Image = Nothing
                    End Using
                Next
                ContextMenuStrip2.Items.Clear()
                For i As Integer = 0 To VideoKensu - 1
                    Try
                        ' Scales the thumbnail to width 60 while keeping its proportions, so
                        ' 320×240 becomes 60×45. The source bitmap is disposed right away, and an
                        ' unreadable file leaves the item without an image.
                        Using srcBitmap As New System.Drawing.Bitmap(VideoInfoFolder & "\" & imgFNameArray(i))
                            wImage = New System.Drawing.Bitmap(srcBitmap, 60, 60 * (srcBitmap.Height / srcBitmap.Width))
                        End Using
                    Catch ex As System.Exception
                        wImage = Nothing
                    End Try
                    setMenu = New ToolStripMenuItem
                    setMenu.ImageScaling = ToolStripItemImageScaling.None
                    setMenu.Text = videoTitleArray(i)
                    setMenu.Image = wImage
                    ' The video path kept in Tag is what ContextMenuStrip2_ItemClicked starts.
                    setMenu.Tag = videoPathArray(i)
                    ContextMenuStrip2.Items.Add(setMenu)
                Next
                Dim Separator1 As System.Windows.Forms.ToolStripSeparator

                Separator1 = New System.Windows.Forms.ToolStripSeparator
                ' The separator and the cancel item have empty Tags, so clicking them starts
                ' nothing.
                Separator1.Tag = ""
                ContextMenuStrip2.Items.Add(Separator1)

                setMenu = New ToolStripMenuItem
                setMenu.Text = "キャンセル"
                setMenu.Tag = ""
                ContextMenuStrip2.Items.Add(setMenu)
                ContextMenuStrip2.Show(New Point(Cursor.Position.X, Cursor.Position.Y))
            End If
        End If
    End Sub
    Private Sub ContextMenuStrip2_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked
        ' Opens the video with the application associated with the file. A failure shows a
        ' critical message that includes the path.
        If e.ClickedItem.Tag <> "" Then
            Try
                System.Diagnostics.Process.Start(e.ClickedItem.Tag)
            Catch ex As Exception
                MsgBox("動画ファイルが異常なため、再生することができません" & vbCrLf & vbCrLf & e.ClickedItem.Tag, MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        End If
    End Sub

    Private Sub RichTextBox2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        ' Passes the clicked link text to HtmlLinkClicked.
        Call New HtmlLinkClicked().HtmlLinkClicked(e.LinkText)
    End Sub

    Private Sub DataGridViewInitSub()
        '毎回フォームイニシャライズ時に読んでいたのを、登録も含めて1回にした

        Dim dgic As New DataGridViewImageColumn
        dgic.Name = "天"
        dgic.ValuesAreIcons = False
        dgic.Image = Nothing
        dgic.ImageLayout = DataGridViewImageCellLayout.Normal
        dgic.Description = "イメージ"
        dgic.DefaultCellStyle.NullValue = Nothing


        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.MultiSelect = False
        ' Clearing the columns first lets the three columns be added in a known order: the day
        ' text (0), the "天" image (1) and a text column that fills the remaining width (2).
        DataGridView1.ColumnCount = 0
        DataGridView1.Columns.Add(New DataGridViewTextBoxColumn)
        DataGridView1.Columns.Add(dgic)
        DataGridView1.Columns.Add(New DataGridViewTextBoxColumn)
        ' There is one row for each possible day of a month.
        DataGridView1.RowCount = 31
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DataGridView1.ScrollBars = ScrollBars.Vertical

        '列ヘッダの非表示
        DataGridView1.ColumnHeadersVisible = False

        'セルに背景色（デフォルトサイズは20x20）
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.White
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


        DataGridView1.Columns(0).Width = 60 * perDPIX
        DataGridView1.Columns(1).Width = 25 * perDPIX

        ' Column 2 starts at its minimum width, and the Fill mode then stretches it to whatever
        ' width columns 0 and 1 leave.
        DataGridView1.Columns(2).Width = DataGridView1.Columns(2).MinimumWidth 'このままだと全体が表示されないので幅を決めてしまう
        DataGridView1.Columns(2).FillWeight = 100 'このままだと全体が表示されないので幅を決めてしまう

        '行ヘッダの非表示
        DataGridView1.RowHeadersVisible = False

        DataGridView1.ShowCellToolTips = False

        ' セル境界線のスタイルを設定
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.None

        'セル内容（日曜日-土曜日）の配置
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        'ソートしない
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            ' 各列のソートプログラム的は可能だが、手動はできない
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i

        ' Full-row selection gives CurrentRow.Cells(0), which CellClick reads, the day number of
        ' the clicked row.
        DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect

        '選択しない
        DataGridView1.ClearSelection()

    End Sub
End Class
