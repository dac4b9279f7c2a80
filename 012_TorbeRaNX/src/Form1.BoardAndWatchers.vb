' Keeps a rich-text board in numbered RTF files, paints a date-grouped DataGridView, runs two file
' watchers that are created on demand, and shows a photo detail panel for thumbnails.
' TALNORELBoardDispSub loads the file for curTBoardIdx with the edit handler detached, so only
' later edits set TRZRBoardUpdateSw, and TALNORELBoardUpdateSub writes only when that flag is set.
' Each watcher is built only when its field is Nothing and its folder exists; stopping disposes it
' and sets the field back to Nothing, so it can be started again. Thumbnail handlers dim on enter,
' fill and show Panel7 on click, and restore and hide on leave.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.IO
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging
Imports TALNOREL_ClassLibrary

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the board panel and PictureBox4 onto the selected tab, then loads
    ''' "&lt;curTBoardIdx+1&gt;.rtf" from tBoardFolder (index 0 gives "1.rtf"). If there is no file,
    ''' it starts an empty box with fontName1/fontSize1 and the BulletFlag setting.
    ''' </summary>
    Sub TALNORELBoardDispSub()

        Try
            'ボード表示
            TZBoardPanel.Parent = TabControl4.SelectedTab
            PictureBox4.Parent = TabControl4.SelectedTab
            PictureBox4.BringToFront()

            ' The handler is detached while the content is replaced, so loading or clearing
            ' neither marks the board dirty nor touches the undo/redo buttons; it is attached
            ' again further down.
            RemoveHandler TZBoardRTB.TextChanged, AddressOf TZBoardRTB_TextChanged_UndoRedo

            If File.Exists(tBoardFolder & "\" & (curTBoardIdx + 1).ToString & ".rtf") Then
                TZBoardRTB.LoadFile(tBoardFolder & "\" & (curTBoardIdx + 1).ToString & ".rtf", RichTextBoxStreamType.RichText)
            Else
                TZBoardRTB.Clear()
                TZBoardRTB.Font = New Font(fontName1, fontSize1)
                setBulletNumberingSub(TZBoardRTB, BulletFlag, 1)
            End If

            AddHandler TZBoardRTB.TextChanged, AddressOf TZBoardRTB_TextChanged_UndoRedo

            ' The box is hidden while the library's dark-mode routine runs on it, and shown again
            ' afterwards.
            TZBoardRTB.Visible = False
            Call New TALNOREL_ClassLibrary.DarkMode().DarkMode_RichTextBox_Sub_1(DarkMode, TZBoardRTB)
            TZBoardRTB.Visible = True

            ' The handler is already attached again, so a TextChanged from the dark-mode step
            ' would have set the flag; resetting it here means only later user edits mark the
            ' board for saving.
            TRZRBoardUpdateSw = False

            ' Clears the undo history so Undo cannot bring back the previous board's content.
            TZBoardRTB.ClearUndo()

            Application.DoEvents()

            TZBoardPanel.Invalidate()

        Catch ex As Exception
            ' Remove followed by Add leaves the handler attached once, whether the failure came
            ' before or after it was re-added; RemoveHandler on a handler that is not attached
            ' does nothing.
            RemoveHandler TZBoardRTB.TextChanged, AddressOf TZBoardRTB_TextChanged_UndoRedo
            AddHandler TZBoardRTB.TextChanged, AddressOf TZBoardRTB_TextChanged_UndoRedo
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing unless an edit has set TRZRBoardUpdateSw. An empty box deletes the file instead
    ''' of writing it, so an empty board has no file and TALNORELBoardDispSub falls back to a
    ''' cleared box.
    ''' </summary>
    Private Sub TALNORELBoardUpdateSub()

        If TRZRBoardUpdateSw = False Then Exit Sub

        If Not Directory.Exists(tBoardFolder) Then
            Directory.CreateDirectory(tBoardFolder)
        End If

        Dim TZRBoardFileName = tBoardFolder & "\" & (curTBoardIdx + 1).ToString & ".rtf"

        If File.Exists(TZRBoardFileName) Then
            ' Replaces whatever attributes the file had, such as ReadOnly, with Archive alone, so
            ' SaveFile or File.Delete is not refused.
            File.SetAttributes(TZRBoardFileName, FileAttributes.Normal)
            File.SetAttributes(TZRBoardFileName, FileAttributes.Archive)
        End If

        Call New TALNOREL_ClassLibrary.DarkMode().DarkMode_RichTextBox_Sub_2(DarkMode, TZBoardRTB)

        If TZBoardRTB.TextLength > 0 Then
            TZBoardRTB.SaveFile(TZRBoardFileName, RichTextBoxStreamType.RichText)
        Else
            ' File.Delete does not throw when the file is absent, so an empty board that never had
            ' a file passes through; the folder was created above.
            File.Delete(TZRBoardFileName)
        End If

    End Sub

    ''' <summary>
    ''' Attached with AddHandler rather than Handles so the display routine can suspend it during
    ''' loads. Each edit refreshes the undo/redo buttons and marks the board for saving.
    ''' </summary>
    Private Sub TZBoardRTB_TextChanged_UndoRedo(sender As System.Object, e As System.EventArgs)
        UndoRedoBtnSetSub()
        TRZRBoardUpdateSw = True
    End Sub

    ''' <summary>
    ''' This Handles subscription runs alongside the handler above and is not suspended during
    ''' loads. It does nothing until LoadSw is True, and then forces the panel to repaint after each
    ''' text change.
    ''' </summary>
    Private Sub TZBoardRTB_TextChanged(sender As System.Object, e As System.EventArgs) Handles TZBoardRTB.TextChanged

        If LoadSw = False Then Exit Sub

        Application.DoEvents()
        TZBoardPanel.Invalidate()    'Panelを強制的に再描画

    End Sub

    ''' <summary>
    ''' Selection changes and vertical scrolling also repaint the panel once LoadSw is True, so it
    ''' is redrawn whenever the visible text or the selection moves.
    ''' </summary>
    Sub TZBoardRTB_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles TZBoardRTB.SelectionChanged

        If LoadSw = False Then Exit Sub

        TZBoardPanel.Invalidate()    'Panelを強制的に再描画

    End Sub

    Private Sub TZBoardRTB_VScroll(sender As System.Object, e As System.EventArgs) Handles TZBoardRTB.VScroll

        If LoadSw = False Then Exit Sub

        TZBoardPanel.Invalidate()    'Panelを強制的に再描画

    End Sub

    Private Sub TsHelp11_Click(sender As Object, e As EventArgs) Handles TsHelp11.Click

        Dim frmHelpFrm As New TALNOREL_Help.NX.frmHelp
        ' Opens the help form at this anchor, modeless and owned by this form.
        frmHelpFrm.cmdLinkAddress = "Benri.htm#0015"

        frmHelpFrm.Show(Me)

    End Sub

    Private Sub ToolStrip10_MouseEnter(sender As Object, e As EventArgs) Handles tsMemorial10.MouseEnter, tsConfiguration10.MouseEnter, tsHelp10.MouseEnter

        ToolStrip10.Cursor = Cursors.Hand

    End Sub

    Private Sub ToolStrip10_MouseLeave(sender As Object, e As EventArgs) Handles tsMemorial10.MouseLeave, tsConfiguration10.MouseLeave, tsHelp10.MouseLeave

        ToolStrip10.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The first ten characters of column 0's cell Tag are parsed as this row's date, and the next
    ''' row's date is read the same way. Horizontal rules then mark date boundaries, and rows dated
    ''' today get thicker Lime (dark mode) or Green lines. Cells in columns other than 0 and 1 reach
    ''' e.Handled with nothing painted.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        Dim hLineColor As Color
        If DarkMode Then
            hLineColor = Color.Lime
        Else
            hLineColor = Color.Green
        End If

        ' Header cells (RowIndex -1) return before e.Handled is set, so they keep the grid's
        ' default painting.
        If e.RowIndex = -1 Then Exit Sub

        Dim Date1 As Date = CDate(DataGridView1.Item(0, e.RowIndex).Tag.ToString.Substring(0, 10))
        Dim Date2 As Date = Date.MinValue
        ' The last row has no successor, so Date2 stays Date.MinValue; hLineDrawSub gives the last
        ' row its own branch anyway.
        If e.RowIndex < DataGridView1.RowCount - 1 Then
            Date2 = CDate(DataGridView1.Item(0, e.RowIndex + 1).Tag.ToString.Substring(0, 10))
        End If

        Select Case e.ColumnIndex

            Case 0
                '左行
                If DarkMode Then
                    ' Column 0 paints its own gradient and only the content foreground, so no
                    ' selection highlight appears there.
                    Call GradientBrushEngineSub(e, BaseMiddleColor, BaseMiddleColor2)
                Else
                    Call GradientBrushEngineSub(e, BaseMiddleColor2, BaseLightColor)
                End If

                e.Paint(e.ClipBounds, DataGridViewPaintParts.ContentForeground)
                Call hLineDrawSub(e, Date1, Date2)

                ' The left border is 3px in the highlight colour for today's rows and 1px
                ' GridColor otherwise. Pens are created per call because each engine routine
                ' disposes the pen it receives.
                Call LeftLineDrawEngineSub(e, If(Date1 = Today, New Pen(hLineColor, 3), New Pen(GridColor, 1)))

            Case 1
                '中行 (Deed)
                e.Paint(e.ClipBounds, (DataGridViewPaintParts.SelectionBackground Or DataGridViewPaintParts.Background Or DataGridViewPaintParts.ContentForeground))

                ' A row Tag of "1" or "2" draws the matching resource image at the cell's top-left
                ' corner; any other Tag adds no image.
                Select Case DataGridView1.Rows(e.RowIndex).Tag

                    Case "1"
                        Dim picImage1 As Image = My.Resources.hata1
                        e.Graphics.DrawImage(picImage1, e.CellBounds.Left, e.CellBounds.Top)

                    Case "2"
                        Dim picImage1 As Image = My.Resources.leaf1
                        e.Graphics.DrawImage(picImage1, e.CellBounds.Left, e.CellBounds.Top)

                End Select

                Call hLineDrawSub(e, Date1, Date2)

                Call RightLineDrawEngineSub(e, If(Date1 = Today, New Pen(hLineColor, 2), New Pen(GridColor, 1)))

        End Select

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Decides the horizontal rules for one cell. Row 0 always gets a top line, and the last row
    ''' always gets a bottom line. Any other row gets a bottom line only when the next row's date
    ''' differs, so rows with the same date look like one block. For example, a row dated today
    ''' followed by a later date gets a 2px highlight bottom line; two non-today dates get a 1px
    ''' GridColor line.
    ''' </summary>
    Private Sub hLineDrawSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal currDate As Date, ByVal nextDate As Date)

        Dim hLineColor As Color
        If DarkMode Then
            hLineColor = Color.Lime
        Else
            hLineColor = Color.Green
        End If

        If e.RowIndex = 0 Then
            Call TopLineDrawEngineSub(e, If(currDate = Today, New Pen(hLineColor, 3), New Pen(GridColor, 1)))
            If currDate <> nextDate Then
                Call BottomLineDrawEngineSub(e, If(currDate = Today Or nextDate = Today, New Pen(hLineColor, 2), New Pen(GridColor, 1)))
            End If
        ElseIf e.RowIndex = DataGridView1.RowCount - 1 Then
            Call BottomLineDrawEngineSub(e, If(currDate = Today, New Pen(hLineColor, 2), New Pen(GridColor, 1)))
        ElseIf currDate <> nextDate Then
            Call BottomLineDrawEngineSub(e, If(currDate = Today Or nextDate = Today, New Pen(hLineColor, 2), New Pen(GridColor, 1)))
        End If

    End Sub

    '水平方向にグラデーションブラシを描く
    Private Sub GradientBrushEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal color1 As Color, ByVal color2 As Color)
        ' The brush covers the whole cell, but the fill starts one pixel in from X, leaving the
        ' leftmost pixel column for the left border line.
        Dim b As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(e.CellBounds, color1, color2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        '描く
        e.Graphics.FillRectangle(b, e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height)
        b.Dispose()
    End Sub

    '上線を描くエンジン

    Private Sub TopLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)

        '線を描く
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Right - 1, e.CellBounds.Y)
        ' Each engine routine disposes the pen it is given, so callers must pass a newly created
        ' pen, never a shared one. Right-1 and Bottom-1 are used because Rectangle.Right and
        ' Bottom lie just outside the cell.
        pn.Dispose()

    End Sub

    '下線を描くエンジン
    Private Sub BottomLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)

        '線を描く
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
        pn.Dispose()

    End Sub


    '左線を描くエンジン
    Private Sub LeftLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)

        '線を描く
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.X, e.CellBounds.Bottom - 1)
        pn.Dispose()

    End Sub

    '右線を描くエンジン
    Private Sub RightLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)

        '線を描く
        e.Graphics.DrawLine(pn, e.CellBounds.Right - 1, e.CellBounds.Y, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
        pn.Dispose()

    End Sub

    Private Sub ToolStrip10_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip10.ItemClicked

        ' Dispatches on the clicked item's Name string, so renaming an item in the designer
        ' silently breaks its case here.
        Select Case e.ClickedItem.Name

            Case "tsConfiguration10"
                '環境設定ボタン

                frmConfiguration5.ShowDialog()
                ' ShowDialog blocks until the dialog closes, and the form is disposed right after
                ' it returns.
                frmConfiguration5.Dispose()

            Case "tsMemorial10"

                ' Watcher 3 exists only while mnMemorialSub runs, so writes to the watched XML
                ' file during that call trigger FileSystemWatcher3_Changed; it is disposed
                ' straight afterwards.
                Call FileSystemWatchStartSub3()

                '記念日
                Call mnMemorialSub()

                Call FileSystemWatchStopSub3()

            Case "tsMySchedule10"

                '予定表
                Call doMyScheduleStartSub()

            Case "tsHelp10"

                Dim frmHelpFrm As New TALNOREL_Help.NX.frmHelp
                frmHelpFrm.cmdLinkAddress = "Hojo.htm#0020"

                frmHelpFrm.Show(Me)

        End Select

    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

        ' Clearing on every selection change keeps the grid from ever showing a selected row.
        DataGridView1.ClearSelection()

    End Sub

    Private Sub ToolStrip10Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsConfiguration10.MouseEnter, tsHelp10.MouseEnter, tsMemorial10.MouseEnter, tsMySchedule10.MouseEnter

        ' The strip's own item tooltips are turned off, and the hovered item's ToolTipText is
        ' shown as a balloon on the whole strip. It is read late-bound from sender. MouseMove
        ' below clears it and turns item tooltips back on.
        ToolStrip10.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ToolStrip10, sender.tooltiptext)

    End Sub

    Private Sub ToolStrip10_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip10.MouseMove

        ToolTip1.SetToolTip(ToolStrip10, "")
        ToolStrip10.ShowItemToolTips = True

    End Sub


    ''' <summary>
    ''' Builds watcher 1 lazily. It exits when ScheduleSoft is 1, a watcher already exists, or
    ''' MyPlanPath is empty or missing. It watches .dat files in MyPlanPath and its subfolders for
    ''' name and last-write changes.
    ''' </summary>
    Sub FileSystemWatchStartSub1()

        'ファイルの変更、削除を監視する。
        'メモリ量の関係で実行時に追加する事にしました。

        If ScheduleSoft = 1 Then Exit Sub

        If FileSystemWatcher1 IsNot Nothing Then Exit Sub

        If MyPlanPath = "" Then Exit Sub

        If Directory.Exists(MyPlanPath) = False Then Exit Sub

        FileSystemWatcher1 = New FileSystemWatcher()

        FileSystemWatcher1.Path = MyPlanPath
        FileSystemWatcher1.IncludeSubdirectories = True
        FileSystemWatcher1.Filter = "*.dat"
        FileSystemWatcher1.NotifyFilter = (NotifyFilters.FileName Or NotifyFilters.LastWrite)

        ' SynchronizingObject makes events run on this form's UI thread, so the handlers can touch
        ' controls directly.
        FileSystemWatcher1.SynchronizingObject = Me

        ' Events are enabled only after Path, Filter and NotifyFilter are set.
        FileSystemWatcher1.EnableRaisingEvents = True

    End Sub

    ''' <summary>
    ''' Setting the field to Nothing lets the Nothing check in FileSystemWatchStartSub1 build a new
    ''' watcher later; calling this when no watcher exists returns at once.
    ''' </summary>
    Sub FileSystemWatchStopSub1()

        If FileSystemWatcher1 Is Nothing Then Exit Sub

        FileSystemWatcher1.EnableRaisingEvents = False
        FileSystemWatcher1.Dispose()
        FileSystemWatcher1 = Nothing

    End Sub

    ''' <summary>
    ''' Runs for both changes and deletions, but refreshes the schedule only while the Memorial tab
    ''' is selected.
    ''' </summary>
    Private Sub FileSystemWatcher1_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) _
         Handles FileSystemWatcher1.Changed, FileSystemWatcher1.Deleted

        If TabControl3.SelectedTab IsNot TabPage_Memorial Then Exit Sub

        ' Events arrive on the UI thread, so this half-second pause blocks the form, and a burst
        ' of events runs the pause and refresh once per event.
        System.Threading.Thread.Sleep(500)   '0.5sec

        Mdスケジュール関連手続き.ScheduleDispSub()

    End Sub

    ''' <summary>
    ''' Watches only kinenbiXmlFile.xml directly in TRZR_Path, for last-write changes, with no
    ''' subfolders; unlike watcher 1, it has no ScheduleSoft or empty-path check.
    ''' </summary>
    Sub FileSystemWatchStartSub3()

        'ファイルの変更、削除を監視する。
        'メモリ量の関係で実行時に追加する事にしました。

        If FileSystemWatcher3 IsNot Nothing Then Exit Sub

        If Directory.Exists(TRZR_Path) = False Then Exit Sub

        FileSystemWatcher3 = New FileSystemWatcher()

        FileSystemWatcher3.Path = TRZR_Path
        FileSystemWatcher3.IncludeSubdirectories = False
        FileSystemWatcher3.Filter = "kinenbiXmlFile.xml"
        FileSystemWatcher3.NotifyFilter = (NotifyFilters.LastWrite)

        FileSystemWatcher3.SynchronizingObject = Me

        FileSystemWatcher3.EnableRaisingEvents = True

    End Sub

    Sub FileSystemWatchStopSub3()

        If FileSystemWatcher3 Is Nothing Then Exit Sub

        FileSystemWatcher3.EnableRaisingEvents = False
        FileSystemWatcher3.Dispose()
        FileSystemWatcher3 = Nothing

    End Sub

    Private Sub FileSystemWatcher3_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) _
        Handles FileSystemWatcher3.Changed

        ' The calendar and iwaiSub are refreshed on every change whichever tab is open; the
        ' schedule display is refreshed only on the Memorial tab.
        Call CalendarReDrawSub()
        Call iwaiSub()

        If TabControl3.SelectedTab IsNot TabPage_Memorial Then Exit Sub

        System.Threading.Thread.Sleep(500)   '0.5sec

        Mdスケジュール関連手続き.ScheduleDispSub()


    End Sub

    ''' <summary>
    ''' These thumbnail handlers have no Handles clause, so they run only for PictureBoxes they are
    ''' attached to at run time. On enter, the image becomes a half-opacity copy of InitialImage,
    ''' unless the detail panel is already open.
    ''' </summary>
    Public Sub Image1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        If Panel7.Visible Then Exit Sub

        Dim it As PictureBox = CType(sender, PictureBox)

        If it.Image IsNot Nothing Then
            Dim img As New SetImageOpacity
            it.Image = CType(img.SetImageOpacity(it.InitialImage, 0.5), Image)
            img.Dispose()
        End If
        it.Focus()

    End Sub

    Public Sub Image1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim it As PictureBox = CType(sender, PictureBox)

        Dim oldImage As Image = it.Image
        it.Image = it.InitialImage
        ' Disposes the dimmed copy made on enter, but never InitialImage itself, which the
        ' PictureBox keeps showing.
        If oldImage IsNot Nothing AndAlso oldImage IsNot it.InitialImage Then oldImage.Dispose()
        ' Leaving a thumbnail closes the detail panel and repaints BasePanel underneath it.
        Panel7.Visible = False
        Application.DoEvents()
        BasePanel.Invalidate()

    End Sub

    Private Sub Image1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If Panel7.Visible Then Exit Sub

        ' The index is the last three characters of the control's name, implicitly converted to
        ' Integer; a name ending in "012" gives 12. It indexes picImage, picFileName and Image1.
        Dim picIdx As Integer = Microsoft.VisualBasic.Right(sender.name, 3)

        'Exifデータ
        Dim uwm As New ExifInfo
        uwm.GetExifInfo(picImage(picIdx), "")

        Dim DateTimeOriginal As String = uwm.DateTimeOriginal  ' Exif取得(DateTimeOriginal0x9003)
        Dim CameraType As String = uwm.CameraType  ' Exif取得(Model0x0110)
        Dim Exposure As String = uwm.Exposure  ' Exif取得(ExposureTime0x829a)露光時間
        Dim FNumber As String = uwm.FNumber  ' Exif取得(FNumber0x829d)     'F値
        Dim ISOSpeedRate As String = uwm.ISOSpeedRate  ' Exif取得(ISOSpeedRatings0x8827)
        Dim ExposureBias As String = uwm.ExposureBias  ' Exif取得(ExposureBiasValue0x9204)露出補正

        Label26.Text = picFileName(picIdx)
        Label26.ForeColor = Color.White

        Dim DispExifSw As Boolean
        Dim sf As New PhotoSizeFit
        ' Any non-empty Exif field selects the layout that reserves Label28's height below the
        ' photo; otherwise a fixed 8px margin is used instead.
        If DateTimeOriginal <> "" Or CameraType <> "" Or Exposure <> "" Or FNumber <> "" Or ISOSpeedRate <> "" Or ExposureBias <> "" Then

            'Exifが存在する場合
            sf.PhotoSizeFit(picImage(picIdx), Image27, Panel7.Width - 20, Panel7.Height - Label26.Height - Label27.Height - Label28.Height - 4)
            ' Centres the fitted photo; "/" yields a Double that is implicitly rounded to Integer
            ' for the Point.
            Image27.Location = New System.Drawing.Point((Panel7.Width - Image27.Width) / 2, (Panel7.Height - Label28.Height - Image27.Height) / 2)
            Label28.Visible = True
            DispExifSw = True
        Else
            'Exifが存在しない場合
            sf.PhotoSizeFit(picImage(picIdx), Image27, Panel7.Width - 20, Panel7.Height - Label26.Height - Label27.Height - 8 - 4)
            Image27.Location = New System.Drawing.Point((Panel7.Width - Image27.Width) / 2, (Panel7.Height - 8 - Image27.Height) / 2)
            Label28.Visible = False
            DispExifSw = False
        End If
        sf = Nothing


        Image27.Image = picImage(picIdx)
        If DispExifSw = True Then
            Label27.Top = Label28.Top - Label27.Height
        Else
            Label27.Top = Panel7.Height - Label27.Height - 4
        End If

        Label27.Text = Replace(Image1(picIdx).Tag, vbTab, " ")
        Label27.ForeColor = Color.White

        If DispExifSw = True Then
            Label28.Text = ""
            Label28.ForeColor = Color.White
            If DateTimeOriginal <> "" Then
                ' Exif stores DateTimeOriginal as "YYYY:MM:DD HH:MM:SS". Dropping the last three
                ' characters removes ":SS", and Mid at 1-based positions 5 and 8 turns the date
                ' colons into slashes, giving "YYYY/MM/DD HH:MM".
                Dim DateTimeOriginal2 As String = DateTimeOriginal.Substring(0, DateTimeOriginal.Length - 3)
                Mid(DateTimeOriginal2, 5, 1) = "/"
                Mid(DateTimeOriginal2, 8, 1) = "/"
                Label28.Text = "撮影日時：" & DateTimeOriginal2
            End If
            If CameraType <> "" Then Label28.Text &= "　カメラ：" & CameraType
            If Exposure <> "" Then Label28.Text &= vbCrLf & "露出：" & Exposure
            If FNumber <> "" Then Label28.Text &= "　F値：" & FNumber
            If ISOSpeedRate <> "" Then Label28.Text &= "　ISO感度：" & ISOSpeedRate
            ' An exposure bias of exactly "0" is shown as 無し instead of the number.
            If ExposureBias <> "" Then Label28.Text &= "　露出補正：" & IIf(ExposureBias = "0", "無し", ExposureBias)
        End If

        ' Places the panel 20px left of the thumbnail, clamped so its right edge stays inside the
        ' client area, and 12px above SplitContainer3. For example, with ClientSize.Width 800,
        ' Panel7.Width 300 and a computed left of 600, 900 exceeds 800, so Left becomes 500.
        Dim Label6Left As Integer = Image1(picIdx).Left + SplitContainer3.Left - 20
        Panel7.Left = IIf(Label6Left + Panel7.Width > ClientSize.Width, ClientSize.Width - Panel7.Width, Label6Left)
        Panel7.Top = SplitContainer3.Top - Panel7.Height - 12
        Panel7.Visible = True
        Panel7.BringToFront()

    End Sub

    ''' <summary>
    ''' Clips the panel to a rounded outline built from four arcs of diameter Hankei, top-left,
    ''' top-right, bottom-right and bottom-left; the bottom arcs use rectangles widened by 4px. The
    ''' Region is cloned before disposal, so the panel keeps its own copy.
    ''' </summary>
    Private Sub PhotoPanelInitSub(ByRef Pnl As Panel, ByRef Hankei As Integer)

        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        gp.StartFigure()
        gp.AddArc(New Rectangle(0, 0, Hankei, Hankei), 180, 90)
        gp.AddArc(New Rectangle(Pnl.Width - Hankei, 0, Hankei, Hankei), -90, 90)
        gp.AddArc(New Rectangle(Pnl.Width - Hankei - 4, Pnl.Height - Hankei - 4, Hankei + 4, Hankei + 4), 0, 90)
        gp.AddArc(New Rectangle(0, Pnl.Height - Hankei, Hankei + 4, Hankei), 90, 90)
        gp.CloseFigure()

        Dim myRegion As New Region(gp)
        Pnl.Region = myRegion.Clone()
        myRegion.Dispose()
        gp.Dispose()

    End Sub

    Public Sub panel7_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint

        Dim grd As New Gradation
        ' The library gradient is painted first, and the corner arcs (Hankei 20) are drawn over
        ' it.
        grd.ControlGradation(Panel7, e.Graphics, BaseMiddleColor, Color.White, SystemColors.Control, 3)
        grd = Nothing

        Call PhotoPanelPaintSub(Panel7, 20, e)

    End Sub

    Public Sub PhotoPanelPaintSub(ByRef Pnl As Panel, ByRef Hankei As Integer, ByRef e As System.Windows.Forms.PaintEventArgs)

        Dim g As Graphics = e.Graphics
        Dim pen0 As New Pen(BaseMiddleColor, 1)

        ' These outline arcs use slightly different rectangles from the clipping arcs in
        ' PhotoPanelInitSub, so they sit just inside the clipped edge.
        g.DrawArc(pen0, New Rectangle(0, 0, Hankei - 4, Hankei - 4), 180, 90)
        g.DrawArc(pen0, New Rectangle(Pnl.Width - Hankei, 0, Hankei, Hankei), -90, 90)
        g.DrawArc(pen0, New Rectangle(Pnl.Width - Hankei - 2, Pnl.Height - Hankei - 2, Hankei, Hankei), 0, 90)
        g.DrawArc(pen0, New Rectangle(0, Pnl.Height - Hankei, Hankei + 4, Hankei), 90, 90)

        pen0.Dispose()
        g.Dispose()

    End Sub

    Private Sub Panel3_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel3.MouseUp
        ' A right-click on the empty panel or the guide label opens context menu 3 with index -1,
        ' meaning no thumbnail.
        If e.Button = MouseButtons.Right Then ContextMenuStrip3Sub(sender, e, -1)
    End Sub

    Private Sub PhotoGuideLabel_MouseUp(sender As Object, e As MouseEventArgs) Handles PhotoGuideLabel.MouseUp
        If e.Button = MouseButtons.Right Then ContextMenuStrip3Sub(sender, e, -1)
    End Sub

    Public Sub Image1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A thumbnail passes the index taken from the last three characters of its name, the same
        ' rule as the click handler.
        If e.Button = MouseButtons.Right Then ContextMenuStrip3Sub(sender, e, Microsoft.VisualBasic.Right(sender.name, 3))
    End Sub

End Class
End Namespace
