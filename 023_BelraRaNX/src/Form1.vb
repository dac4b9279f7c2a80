' Shows a set of photos in a modal viewer: a scrolling column of thumbnails in Panel2 and one
' enlarged photo in PictureBox6, with back/next navigation, right-angle rotation, wheel zoom, drag
' panning, a timed slideshow, fade-in and a sliding caption. The constructor copies the images in
' and then opens the form as a dialog. Shown builds and positions the thumbnails and draws the
' start photo. Every change of photo sets currIndex, orgImgData and orgPhotoComment, resets pZoom
' and CurAngle, and calls PhotoDrawSub, which clones the photo into tmpImgData, sizes PictureBox6,
' fills the status labels and hands off to the fade and caption timers. Timer1 and Timer2 drive
' the slideshow, Timer3 the fade and Timer4 the caption scroll, and PhotoDrawSub stops a running
' caption scroll before it redraws.
Imports TALNOREL_ClassLibrary
Imports LandeTo.NX
Imports System.Drawing.Printing
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Stays False until Shown has finished its first draw, so Resize events raised while Load
    ''' sizes the form do nothing; without it WinFitZoomHi would read orgImgData before it is set.
    ''' </summary>
    Private LoadSw As Boolean = False

    Private commandStr As String
    Private cmdTable As String()
    Private cmdDataFile As String
    ''' <summary>
    ''' Number of photos, taken from the length of the image array; every per-photo array below is
    ''' sized to it and indexed 0 to cmdKensu - 1.
    ''' </summary>
    Private cmdKensu As Integer
    ''' <summary>
    ''' Requested start position; Shown falls back to 0 when it is past the last photo.
    ''' </summary>
    Private cmdStartIndex As Integer
    ''' <summary>
    ''' Set to 1 in the constructor; Shown disables the slideshow button only when it is 0.
    ''' </summary>
    Private cmdNextOk As Integer
    Private cmdDate As Date
    ''' <summary>
    ''' Index of the photo in the main view; navigation wraps it from the last photo to 0 and from 0
    ''' back to the last.
    ''' </summary>
    Private currIndex As Integer
    ''' <summary>
    ''' Rotation of the displayed copy in degrees, one of 0, 90, 180 or 270.
    ''' </summary>
    Private CurAngle As Integer

    ''' <summary>
    ''' Zoom percentage shown in the status bar; WinFitZoomHi sets it for each new photo, and wheel
    ''' zoom recomputes it from the box width.
    ''' </summary>
    Private pZoom As Integer

    'ヘルプ
    Private fmHelp As frmHelp
    'オリジナル画像・オリジナルコメント
    Private orgImgData As Image
    ''' <summary>
    ''' Together with orgImgData, the stored image and comment of the current photo. orgImgData
    ''' points at an entry of photoImage, so the main view never disposes it and works on the
    ''' tmpImgData clone instead.
    ''' </summary>
    Private orgPhotoComment As String
    ''' <summary>
    ''' Size of the designer's first thumbnail box, recorded before any image is fitted so every
    ''' thumbnail is fitted within the same bounds.
    ''' </summary>
    Private PictureBox1IniWidth As Integer
    Private PictureBox1IniHeight As Integer
    ''' <summary>
    ''' Running total of thumbnail heights plus gaps, built in ThumbsSizeSetSub.
    ''' </summary>
    Private ThumbsHeight As Integer
    '表示用
    Private PictureBox1() As PictureBox
    ''' <summary>
    ''' PictureBox1 holds the thumbnails; PictureBox2 and PictureBox3 hold the narrow strips placed
    ''' along each thumbnail's right and bottom edges. Element 0 of each array is the designer
    ''' control, and the rest are created at run time.
    ''' </summary>
    Private PictureBox2() As PictureBox
    Private PictureBox3() As PictureBox

    Private photoPathTbl() As String
    Private PhotoCmtTbl() As String
    Private photoImage() As Image
    ''' <summary>
    ''' One flag per thumbnail; True makes the next paint of that thumbnail dimmed.
    ''' </summary>
    Private opaFlag() As Boolean

    ''' <summary>
    ''' Seconds elapsed in the current slideshow cycle, counted by Timer2.
    ''' </summary>
    Private mCtr As Integer
    ''' <summary>
    ''' Fade opacity in percent, stepped from 30 to 98 by Timer3.
    ''' </summary>
    Private fadeCt1 As Integer
    ''' <summary>
    ''' True only when the next PhotoDrawSub should fade in; navigation sets it, while resize,
    ''' rotate and reset clear it.
    ''' </summary>
    Private fadeSw As Boolean
    ''' <summary>
    ''' tmpImgData is the clone shown in PictureBox6 and is disposed on the next draw; tmpImgData2,
    ''' fadeBmp and fadeGr exist only while a fade runs.
    ''' </summary>
    Private tmpImgData As Image
    Private tmpImgData2 As Image
    Private fadeBmp As Bitmap
    Private fadeGr As Graphics

    Private mStartPoint As New Point
    Private verticalTop As Integer
    Private horizontalTop As Integer

    Private SlideFlag As Boolean = False
    Private CmtString As String
    ''' <summary>
    ''' Grab offset inside PictureBox6 while a drag-pan is in progress; Point.Empty means no drag.
    ''' </summary>
    Private StartPoint As Point = Point.Empty

    ''' <summary>
    ''' Copies each image into its own Bitmap, records paths and comments, and then shows the form
    ''' modally, so the constructor returns only after the viewer is closed. The name and tag arrays
    ''' must have at least as many elements as the image array, since all three are indexed over its
    ''' range.
    ''' </summary>
    Public Sub New(ByVal cmdFileNamePro As String(), ByVal cmdPicImagePro As Image(), ByVal cmdTagPro As String(),
                   ByVal cmdStartIndexPro As Integer, ByVal cmdDatePro As Date)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Call RegistryGetSub1()
        Call RegistryGetSub2()

        Call CommonInitializeSub(Me)

        '
        cmdKensu = cmdPicImagePro.GetUpperBound(0) + 1
        'Listviewの開始位置（先頭ならば０）
        cmdStartIndex = cmdStartIndexPro

        cmdNextOk = 1
        cmdDate = cmdDatePro
        ' The date goes into the status bar, and an unset Date value is blanked instead of shown.
        SsLabel0.Text = cmdDate.ToString("yyyy/MM/dd")
        If SsLabel0.Text = "0001/01/01" Then
            SsLabel0.Text = ""
        End If


        '表示用PictureBoxの作成（カメラアイコンの画像を引き伸ばして表示）
        Call PictureBox1SetSub()


        ' Per-photo tables parallel to PictureBox1; index i in each describes the same photo.
        ReDim photoPathTbl(cmdKensu - 1) '格納された写真のファイルパスを記録 
        ReDim PhotoCmtTbl(cmdKensu - 1) '格納された写真のコメントを記録
        ReDim photoImage(cmdKensu - 1) '格納された写真
        ReDim opaFlag(cmdKensu - 1)
        For i As Integer = 0 To cmdKensu - 1
            Try
                ' New Bitmap gives the viewer its own image. If reading the source throws, the
                ' load-failure resource is used for both the thumbnail and the stored image, and
                ' the path and comment are still recorded.
                PictureBox1(i).Image = New Bitmap(cmdPicImagePro(i))

                photoImage(i) = PictureBox1(i).Image
                Dim phoInfo As New ExifInfo
                Call phoInfo.SetAllExifInfo(cmdPicImagePro(i), photoImage(i))

            Catch ex As Exception
                PictureBox1(i).Image = My.Resources.loadFail
                photoImage(i) = My.Resources.loadFail

            End Try
            photoPathTbl(i) = cmdFileNamePro(i)
            PhotoCmtTbl(i) = cmdTagPro(i)


        Next i

        '2019.08.17
        Me.ShowDialog()
    End Sub


    ''' <summary>
    ''' Resets timers, hides the thumbnail panel and navigation arrows, clears the labels and
    ''' restores the saved window size; Panel2 stays hidden until Shown has laid out the thumbnails.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SlideFlag = False
        tsSlideStop.Enabled = False
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer4.Enabled = False
        Panel2.Visible = False

        ssLabel1.Text = ""
        ssLabel2.Text = ""
        ssLabel3.Text = ""
        ssLabel4.Text = ""
        ssLabel5.Text = ""
        ssLabel16.Text = ""

        Label1.Text = ""

        ' Label2 is reparented onto PictureBox6, so the sliding caption moves over the photo with
        ' coordinates relative to the photo box.
        Label2.Parent = PictureBox6
        Label2.Text = ""
        Label2.Visible = False
        tsLabel8.Text = ""
        tsLabel1.Text = ""
        tsLabel2.Text = ""
        tsLabel3.Text = ""
        tsLabel4.Text = ""
        tsLabel5.Text = ""
        tsLabel6.Text = ""
        PictureBox4.Visible = False
        PictureBox5.Visible = False

        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom

        '以前に保存されたウィンドウの大きさ
        If windowSize.Width = 0 Then
            'スクリーンの中央に画面を表示
            Me.Size = New System.Drawing.Size(CInt(Screen.PrimaryScreen.WorkingArea.Width * 0.95),
                                              CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.95))
            ' A zero saved width means no size was stored, so the form takes 95% of the working
            ' area and is centered: a 1920×1040 area gives 1824×988 at (48, 26).
            Me.Location = New Point(CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2),
                                    CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2))
        Else
            Me.WindowState = windowStatus
            Me.Size = windowSize
            Me.Location = windowLocation

        End If

    End Sub

    ''' <summary>
    ''' After Shown, refits the photo to the new Panel1 size without fading and re-lays the
    ''' thumbnails; pZoom is recomputed first because PhotoDrawSub prints it.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        If LoadSw = False Then
            Exit Sub
        End If

        pZoom = WinFitZoomHi()

        fadeSw = False
        Call PhotoDrawSub(False)
        Call ThumbsPositioningSub()


        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Both strips repaint their background through Gradation using the base colors; the last
    ''' argument is 3 for the tool strip and 1 for the status strip.
    ''' </summary>
    Public Sub ToolStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip1.Paint
        Dim ClsGradation As New Gradation
        Call ClsGradation.ControlGradation(ToolStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 3)
    End Sub
    Public Sub StatusStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles StatusStrip1.Paint
        Dim ClsGradation As New Gradation
        Call ClsGradation.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 1)
    End Sub
    ''' <summary>
    ''' Paint handler attached to every thumbnail in PictureBox1SetSub; the index comes from the
    ''' last three digits of the control name, so PictureBox1_012 gives 12. The photo is drawn
    ''' stretched over the whole box, either as it is or, when MouseEnter has set opaFlag, through a
    ''' color matrix that halves red, green, blue and alpha for a dimmed hover look.
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs)

        Try

            Dim Ordinal As Integer = Strings.Right(sender.name, 3)

            Select Case opaFlag(Ordinal)
                Case False
                    e.Graphics.DrawImage(photoImage(Ordinal), 0, 0, PictureBox1(Ordinal).Width, PictureBox1(Ordinal).Height)
                Case True
                    Dim mColorMatrix As New Imaging.ColorMatrix()

                    ' 透明度を指定
                    mColorMatrix.Matrix00 = 0.5
                    mColorMatrix.Matrix11 = 0.5
                    mColorMatrix.Matrix22 = 0.5
                    mColorMatrix.Matrix33 = 0.5
                    mColorMatrix.Matrix44 = 0.5

                    ' 分離情報を指定
                    Dim mImageAttrib As New Imaging.ImageAttributes()
                    mImageAttrib.SetColorMatrix(mColorMatrix)

                    ' 描画
                    e.Graphics.DrawImage(photoImage(Ordinal), New System.Drawing.Rectangle(0, 0, PictureBox1(Ordinal).Width, PictureBox1(Ordinal).Height),
                                0,
                                0,
                                photoImage(Ordinal).Width,
                                photoImage(Ordinal).Height,
                                GraphicsUnit.Pixel,
                                mImageAttrib)
            End Select
            ' The flag is cleared after drawing, so only the paint triggered by MouseEnter is
            ' dimmed and later repaints draw normally.
            opaFlag(Ordinal) = False

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs once the dialog is visible. It closes at once when there are no photos; otherwise it
    ''' picks the start index, fits and stacks the thumbnails, scrolls the chosen one into view and
    ''' draws it with a fade. LoadSw is set only here, which turns on Resize handling.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown


        If cmdNextOk = 0 Then
            tsSlide.Enabled = False
        End If

        If cmdKensu = 0 Then
            MsgBox("閲覧対象の写真が存在しません", vbInformation, "徒然Diary.NX")
            Me.Close()
        Else
            ' 初期表示
            currIndex = IIf(((cmdKensu - 1) < cmdStartIndex), 0, cmdStartIndex)

            'Picture1枚分のサイズをセットする
            Call ThumbsSizeSetSub()
            '表示位置
            Call ThumbsPositioningSub()
            ' Adds 20 pixels of horizontal margin to the thumbnail panel's scroll range.
            Panel2.AutoScrollMargin = New Size(20, 0)
            'スクリーンの中央に画面を表示
            Panel2.ScrollControlIntoView(PictureBox1(currIndex))
            orgImgData = photoImage(currIndex)
            orgPhotoComment = PhotoCmtTbl(currIndex)

            If Not orgImgData Is Nothing Then

                pZoom = WinFitZoomHi()
                CurAngle = 0
                fadeSw = True
                Call PhotoDrawSub(False)

            End If
            Panel2.Visible = True
        End If
        LoadSw = True

        ' Focus on PictureBox6 lets it receive the MouseWheel events used for zoom.
        PictureBox6.Focus()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Stores the window state, the size as "width,height" and the position as "left,top" through
    ''' SaveSetting, then stops Timer1, Timer2 and Timer4 so no tick touches controls during close.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        SaveSetting("TorbeRa.NP", "PhotoViewer", "windowStatus", Me.WindowState)
        SaveSetting("TorbeRa.NP", "PhotoViewer", "windowSize", Me.Width & "," & Me.Height)
        SaveSetting("TorbeRa.NP", "PhotoViewer", "windowLocation", Me.Left & "," & Me.Top)
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer4.Enabled = False

    End Sub

    ''' <summary>
    ''' Escape closes the form. Left and Right step back and forward with wrap-around unless a
    ''' slideshow is running, and SuppressKeyPress keeps the arrow key from being passed on after it
    ''' is handled.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim i As Integer

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
                Exit Sub
            Case Keys.Left
                If SlideFlag = True Then Exit Sub
                i = 1
                Call doBackNextSub(i)
                e.SuppressKeyPress = True
            Case Keys.Right
                If SlideFlag = True Then Exit Sub
                i = 2
                Call doBackNextSub(i)
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Hand cursor over toolbar items. MouseDown on the photo starts a drag only when the cursor is
    ''' Default, so the cursor state also serves as the drag marker.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseEnter,
    tsToOriginal.MouseEnter, tsTo90.MouseEnter, tsSlide.MouseEnter, tsPrint.MouseEnter, tsTool.MouseEnter, tsSlideStop.MouseEnter, tsOnePoint.MouseEnter

        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseLeave,
    tsToOriginal.MouseLeave, tsTo90.MouseLeave, tsSlide.MouseLeave, tsPrint.MouseLeave, tsTool.MouseLeave, tsSlideStop.MouseLeave, tsOnePoint.MouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            '拡大画面を閉じる
            Case tsExit.Name
                Me.Close()
                Exit Sub
            'オリジナル写真に
            Case tsToOriginal.Name
                Call doOriginalSub()
                Exit Sub
            '右に90度回転
            Case tsTo90.Name
                Call doKaitenSub()
                Exit Sub
            'ススライドショーの開始と停止を指示する
            Case tsSlide.Name
                Call doSlideSub()
                Exit Sub
            'ススライドショーの停止を指示する
            Case tsSlideStop.Name
                '一時停止中（ON)なら
                Timer1.Enabled = Not Timer2.Enabled
                ' Pause toggle: Timer1 was just set to the opposite of Timer2's old state, and
                ' Timer2 flips now, so both end in the same state. On resume Timer1 gets only the
                ' seconds left in the cycle, so dispCycle 10 and mCtr 4 give 6000 ms; Timer1_Tick
                ' restores the full interval.
                Timer2.Enabled = Not Timer2.Enabled
                tsSlide.Enabled = True
                tsSlideStop.ToolTipText = IIf(Timer2.Enabled, "スライドショー一時停止", "スライドショー再開")
                If Timer2.Enabled = True Then
                    Timer1.Interval = (dispCycle - mCtr) * 1000
                End If

            '印刷
            Case tsPrint.Name
                ' Prints orgImgData, the stored image, so on-screen rotation or zoom is not passed
                ' on; Checked marks the button while the modal dialog is open.
                Dim fm As frmSinglePrint
                tsPrint.Checked = True
                fm = New frmSinglePrint()
                fm.cmdImgTypePro = PrintImageType.Img_TypeFile
                fm.cmdImageDataPro = orgImgData
                fm.cmdCommentDataPro = orgPhotoComment
                fm.cmdDatePro = cmdDate
                fm.ShowDialog()
                fm.Dispose()
                tsPrint.Checked = False
                Exit Sub
            '環境設定
            Case tsTool.Name
                ' The settings dialog opens modally with this form as its owner.
                Dim fm As frmTool
                tsTool.Checked = True
                fm = New frmTool
                fm.ShowDialog(Me)
                fm.Dispose()
                tsTool.Checked = False
        End Select

    End Sub
    ''' <summary>
    ''' Rotates by another 90 degrees without fading; pZoom keeps its previous value.
    ''' </summary>
    Private Sub doKaitenSub()
        fadeSw = False
        PhotoDrawSub(True)
    End Sub
    ''' <summary>
    ''' Returns to the unrotated photo, fitted to Panel1, without fading.
    ''' </summary>
    Private Sub doOriginalSub()
        pZoom = WinFitZoomHi()
        CurAngle = 0
        fadeSw = False
        PhotoDrawSub(False)

    End Sub

    ''' <summary>
    ''' Toggles the slideshow. While it runs, rotation, reset, print, settings and thumbnail clicks
    ''' are disabled and the arrows are hidden. Timer1 advances one photo every dispCycle seconds
    ''' (dispCycle 5 gives 5000 ms), and Timer2 ticks each second for the countdown in ssLabel16.
    ''' </summary>
    Private Sub doSlideSub()

        SlideFlag = Not SlideFlag
        tsToOriginal.Enabled = Not SlideFlag
        tsTo90.Enabled = Not SlideFlag
        tsPrint.Enabled = Not SlideFlag
        tsTool.Enabled = Not SlideFlag

        For i As Integer = 0 To cmdKensu - 1
            PictureBox1(i).Enabled = Not SlideFlag
        Next i

        'オフ
        If SlideFlag = False Then
            tsSlide.Image = My.Resources.toDown20
            tsSlide.ToolTipText = "スライドショー開始"
            ssLabel16.Text = ""
            Timer1.Enabled = False
            Timer2.Enabled = False
        Else
            Timer1.Interval = dispCycle * 1000
            Timer2.Interval = 1000
            tsSlide.ToolTipText = "スライドショー停止"
            mCtr = 0
            ssLabel16.Text = "残り" & dispCycle & "秒"
            Timer1.Enabled = True
            Timer2.Enabled = True
            PictureBox4.Visible = False
            PictureBox5.Visible = False
        End If
        tsSlideStop.Enabled = SlideFlag
        tsSlideStop.ToolTipText = IIf(SlideFlag, "スライドショー一時停止", "")

    End Sub
    ''' <summary>
    ''' Slideshow step: advances with wrap, redraws with fade and moves the thumbnail border. The
    ''' status text is set after PhotoDrawSub because that routine clears ssLabel16. The interval is
    ''' reset to the full cycle because a resume after pause shortens it, and Timer2 is restarted so
    ''' its one-second ticks line up with the new cycle.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        PictureBox1(currIndex).BorderStyle = BorderStyle.None
        currIndex += 1
        If currIndex > (cmdKensu - 1) Then
            ' ループとする（先頭行に戻る）
            currIndex = 0
        End If

        orgImgData = photoImage(currIndex)
        orgPhotoComment = PhotoCmtTbl(currIndex)

        If Not orgImgData Is Nothing Then
            pZoom = WinFitZoomHi()
            CurAngle = 0
            fadeSw = True
            Call PhotoDrawSub(False)
            'スクリーンの中央に画面を表示
            Panel2.ScrollControlIntoView(PictureBox1(currIndex))

            PictureBox1(currIndex).BorderStyle = BorderStyle.Fixed3D

        End If
        Timer1.Interval = dispCycle * 1000
        Timer2.Enabled = False
        tsSlide.Image = My.Resources.toDown20
        Timer2.Enabled = True
        ssLabel16.Text = "残り" & dispCycle & "秒"
        mCtr = 0

    End Sub

    ''' <summary>
    ''' Counts down the seconds left and swaps the slideshow button image between even and odd
    ''' seconds.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        mCtr += 1
        ssLabel16.Text = "残り" & dispCycle - mCtr & "秒"
        tsSlide.Image = IIf(mCtr Mod 2 = 0, My.Resources.toDown20, My.Resources.toDown21)

    End Sub

    ''' <summary>
    ''' Shows the back arrow when the pointer is within 100 pixels of Panel1's left edge and the
    ''' forward arrow when it is within 100 pixels of the right edge; nothing changes during a
    ''' slideshow.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseMove
        If SlideFlag = True Then
            Exit Sub
        End If

        PictureBox4.Visible = IIf((e.X < 100) And (e.X > PictureBox4.Left), True, False)
        PictureBox5.Visible = IIf(((Panel1.Width - e.X) < 100) And (e.X < PictureBox5.Right), True, False)
    End Sub

    ''' <summary>
    ''' Same test as Panel1_MouseMove while the pointer is over the photo. e.X is relative to
    ''' PictureBox6, so its Left is added to get the Panel1 position: Left 50 and e.X 30 give 80,
    ''' which shows the back arrow.
    ''' </summary>
    Private Sub PictureBoX6_MouseMove_NextBack(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox6.MouseMove


        If SlideFlag = True Then
            Exit Sub
        End If

        PictureBox4.Visible = IIf(((PictureBox6.Left + e.X) < 100), True, False)
        PictureBox5.Visible = IIf(((Panel1.Width - e.X - PictureBox6.Left) < 100), True, False)

    End Sub
    Private Sub PictureBox5_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox5.MouseClick
        doBackNextSub(2)
    End Sub
    Private Sub PictureBox4_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox4.MouseClick
        doBackNextSub(1)
    End Sub
    ''' <summary>
    ''' Index 1 steps back and 2 steps forward, wrapping at both ends. With one photo the index
    ''' comes back to its old value and nothing is redrawn. On a change the new photo is drawn with
    ''' fade and scrolled into view, and the 3D border moves from the old thumbnail to the new one.
    ''' </summary>
    Private Sub doBackNextSub(ByRef Index As Integer)

        If Timer4.Enabled = True Then Timer4.Enabled = False
        Dim wx1 As Integer = currIndex
        Select Case Index
            Case 1
                currIndex -= 1
                If currIndex < 0 Then
                    ' ループとする
                    currIndex = cmdKensu - 1
                End If

            Case 2
                currIndex += 1
                If currIndex > (cmdKensu - 1) Then
                    ' ループとする
                    currIndex = 0
                End If
        End Select
        If currIndex = wx1 Then Exit Sub

        orgImgData = photoImage(currIndex)
        orgPhotoComment = PhotoCmtTbl(currIndex)

        If IsNothing(orgImgData) Then Exit Sub

        pZoom = WinFitZoomHi()
        CurAngle = 0
        fadeSw = True
        Call PhotoDrawSub(False)
        'スクリーンの中央に画面を表示
        Panel2.ScrollControlIntoView(PictureBox1(currIndex))
        PictureBox1(wx1).BorderStyle = BorderStyle.None
        PictureBox1(currIndex).BorderStyle = BorderStyle.Fixed3D

    End Sub
    ''' <summary>
    ''' A left-click on a thumbnail shows that photo; as in PictureBox1_Paint, the index comes from
    ''' the last three digits of the name.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then

            If Timer4.Enabled = True Then Timer4.Enabled = False

            PictureBox1(currIndex).BorderStyle = BorderStyle.None
            'クリックした画像を表示する
            currIndex = Strings.Right(sender.name, 3)
            orgImgData = photoImage(currIndex)
            orgPhotoComment = PhotoCmtTbl(currIndex)


            If Not orgImgData Is Nothing Then
                pZoom = WinFitZoomHi()
                CurAngle = 0
                fadeSw = True
                Call PhotoDrawSub(False)
                DirectCast(sender, PictureBox).BorderStyle = BorderStyle.Fixed3D
            End If
            'スクリーンの中央に画面を表示
            Panel2.ScrollControlIntoView(PictureBox1(currIndex))

        End If

    End Sub
    ''' <summary>
    ''' Marks the hovered thumbnail for a dimmed paint and repaints it; MouseLeave clears the mark
    ''' and repaints it normally.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)

        Dim Ordinal As Integer = Strings.Right(sender.name, 3)

        opaFlag(Ordinal) = True

        DirectCast(sender, PictureBox).Invalidate()

    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)

        Dim Ordinal As Integer = Strings.Right(sender.name, 3)

        opaFlag(Ordinal) = False
        DirectCast(sender, PictureBox).Invalidate()

    End Sub
    ''' <summary>
    ''' Builds the thumbnail arrays. Element 0 reuses the designer controls. Each other thumbnail
    ''' copies their size, size mode, border and cursor, is named PictureBox1_ plus a three-digit
    ''' index so handlers can recover it, and is added to Panel2. Every thumbnail, the first
    ''' included, gets the click, hover and paint handlers here.
    ''' </summary>
    Private Sub PictureBox1SetSub()
        If cmdKensu = 0 Then Exit Sub

        ReDim PictureBox1(cmdKensu - 1)

        ReDim PictureBox2(cmdKensu - 1)
        ReDim PictureBox3(cmdKensu - 1)

        For pCtr As Integer = 0 To cmdKensu - 1

            If pCtr = 0 Then
                ' The designer size is recorded before fitting changes it.
                PictureBox1IniWidth = PictureBox1_000.Width
                PictureBox1IniHeight = PictureBox1_000.Height
                PictureBox1(0) = PictureBox1_000
            Else
                PictureBox1(pCtr) = New PictureBox
                PictureBox1(pCtr).Name = "PictureBox1_" & pCtr.ToString("000")
                PictureBox1(pCtr).Size = New Size(PictureBox1(0).Width, PictureBox1(0).Height)
                PictureBox1(pCtr).SizeMode = PictureBox1(0).SizeMode

                PictureBox1(pCtr).BorderStyle = PictureBox1(0).BorderStyle
                PictureBox1(pCtr).Cursor = PictureBox1(0).Cursor
                Panel2.Controls.Add(PictureBox1(pCtr))
            End If
            AddHandler PictureBox1(pCtr).Click, AddressOf PictureBox1_MouseClick
            AddHandler PictureBox1(pCtr).MouseEnter, AddressOf PictureBox1_MouseEnter
            AddHandler PictureBox1(pCtr).MouseLeave, AddressOf PictureBox1_MouseLeave
            AddHandler PictureBox1(pCtr).Paint, AddressOf PictureBox1_Paint

        Next
        PictureBox2(0) = PictureBox2_000
        PictureBox3(0) = PictureBox3_000
        For i As Integer = 1 To cmdKensu - 1

            PictureBox2(i) = New PictureBox
            PictureBox3(i) = New PictureBox
            PictureBox2(i).BackgroundImage = PictureBox2(0).BackgroundImage
            PictureBox3(i).BackgroundImage = PictureBox3(0).BackgroundImage
            Panel2.Controls.Add(PictureBox2(i))
            Panel2.Controls.Add(PictureBox3(i))
        Next i

    End Sub
    ''' <summary>
    ''' Fits each stored image into a thumbnail box no larger than the recorded designer size and
    ''' sets its tooltip, with tabs in the comment turned into line breaks. A photo that fails
    ''' reports its file name and the error, and the loop goes on. DoEvents lets the form repaint
    ''' between photos, and the current thumbnail gets the 3D border at the end.
    ''' </summary>
    Private Sub ThumbsSizeSetSub()
        'サムネイル１枚の高さ（ヘッダー分を含む）の累計
        ThumbsHeight = 0

        For ct As Integer = 0 To cmdKensu - 1
            Try
                Dim ClsFit As New PhotoSizeFit
                Call ClsFit.PhotoSizeFit(photoImage(ct), PictureBox1(ct), PictureBox1IniWidth, PictureBox1IniHeight)

                PictureBox1(ct).Image = photoImage(ct)
                ToolTip1.SetToolTip(PictureBox1(ct), Replace(PhotoCmtTbl(ct), vbTab, vbCrLf))
                'サムネイル１枚の高さ（ヘッダー分を含む）の累計
                ThumbsHeight += PictureBox1(ct).Height + 6 * perDPIY
            Catch ex As Exception
                MsgBox("サムネール表示ができない写真が存在しました。" & Path.GetFileName(photoPathTbl(ct)) & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            End Try
            Application.DoEvents()
        Next
        PictureBox1(currIndex).BorderStyle = BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' Stacks the thumbnails top to bottom with a 6-unit gap scaled by perDPIY and centers each one
    ''' in Panel2 after reserving 16 + 6 units scaled by perDPIX. With both factors at 1, a 200-wide
    ''' panel and a 120-wide thumbnail give Left (200 - 16 - 120 - 6) / 2 = 29, and a first
    ''' thumbnail 100 high at Top 6 puts the second at Top 112.
    ''' </summary>
    Private Sub ThumbsPositioningSub()
        'Picture1の表示位置
        For i As Integer = 0 To cmdKensu - 1
            If i = 0 Then
                PictureBox1(0).Top = 6 * perDPIY
            Else
                PictureBox1(i).Top = PictureBox1(i - 1).Top + PictureBox1(i - 1).Height + 6 * perDPIY
            End If
            PictureBox1(i).Left = (Panel2.Width - 16 * perDPIX - PictureBox1(i).Width - 6 * perDPIX) / 2
            PictureBox1(i).Visible = True
        Next

        ' Each thumbnail gets a strip 5 units wide down its right side, starting 2 pixels lower,
        ' and a strip 5 units high under its bottom, starting 2 pixels in.
        For i As Integer = 0 To cmdKensu - 1
            PictureBox2(i).Visible = True
            PictureBox2(i).Location = New Point(PictureBox1(i).Right, PictureBox1(i).Top + 2)
            PictureBox2(i).Size = New Size(5 * perDPIX, PictureBox1(i).Height)

            PictureBox3(i).Visible = True
            PictureBox3(i).Location = New Point(PictureBox1(i).Left + 2, PictureBox1(i).Bottom)
            PictureBox3(i).Size = New Size(PictureBox1(i).Width - 2 * perDPIX, 5 * perDPIY)
        Next
    End Sub
    ''' <summary>
    ''' Percentage that fits orgImgData inside Panel1, never above 100. Each axis is scaled down
    ''' only when the image is larger than the panel, and the smaller of the two values wins. A
    ''' 2000×1000 image in a 1000×600 panel gives 60 for height and 50 for width, so 50; an image
    ''' smaller than the panel gives 100. orgImgData must be set before this is called.
    ''' </summary>
    Private Function WinFitZoomHi() As Integer
        Dim hZoom As Integer = IIf(Panel1.Height < orgImgData.Height, Int((Panel1.Height * 100) / orgImgData.Height), 100)
        Dim wZoom As Integer = IIf(Panel1.Width < orgImgData.Width, Int((Panel1.Width * 100) / orgImgData.Width), 100)
        Return IIf(hZoom < wZoom, hZoom, wZoom)
    End Function

    ''' <summary>
    ''' Redraws the main view for currIndex. The working copy is always cloned fresh from orgImgData
    ''' after the previous copy is disposed, so rotation applies CurAngle to the unrotated photo
    ''' instead of stacking on the last copy. Rotate advances CurAngle 0, 90, 180, 270, 0, and at 0
    ''' the clone is left as it is. The copy is fitted to Panel1 and centered, shown directly or
    ''' faded in, and the status and Exif labels are refilled.
    ''' </summary>
    Private Sub PhotoDrawSub(ByVal Rotate As Boolean)

        ' The box is hidden while it is resized and moved, and shown again once placed.
        PictureBox6.Visible = False
        PictureBox6.Image = Nothing


        If Timer4.Enabled = True Then
            Timer4.Enabled = False
        End If

        If tmpImgData IsNot Nothing Then tmpImgData.Dispose()
        tmpImgData = orgImgData.Clone

        '表示時は回転を加える
        If Rotate Then
            CurAngle = IIf(CurAngle = 270, 0, CurAngle + 90)

            Select Case CurAngle
                Case 90
                    tmpImgData.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 180
                    tmpImgData.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 270
                    tmpImgData.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select
        End If
        Dim ClsFit As New PhotoSizeFit
        Call ClsFit.PhotoSizeFit(tmpImgData, PictureBox6, Panel1.Width, Panel1.Height)

        '全体の表示位置指定
        PictureBox6.Location = New Point((Panel1.Width - PictureBox6.Width) / 2,
                                         (Panel1.Height - PictureBox6.Height) / 2)
        PictureBox6.Visible = True

        Label1.Text = ""
        Label2.Text = ""
        Label2.Visible = False

        ' Tabs are stripped for the caption, while the thumbnail tooltips turn them into line
        ' breaks.
        If Not PhotoCmtTbl(currIndex) = "" Then
            CmtString = Replace(PhotoCmtTbl(currIndex), vbTab, "")
        Else
            CmtString = ""
        End If

        Call PhotoFrameImageDispSub()

        ' With a single photo, index 0 is matched first, so it is labelled as the first image.
        Select Case currIndex
            Case 0
                tsLabel8.Text = "先頭画像です"
            Case cmdKensu - 1
                tsLabel8.Text = "最終画像です"
            Case Else
                tsLabel8.Text = ""
        End Select
        ssLabel1.Text = "実サイズ:" & orgImgData.Width & "×" & orgImgData.Height & "pixel"
        ssLabel2.Text = "表示サイズ:" & PictureBox6.Width & "×" & PictureBox6.Height & "pixel"
        ssLabel3.Text = "ズーム比:" & Int(pZoom) & "%"
        ssLabel16.Text = ""

        ssLabel4.Text = "ファイル名:" & Path.GetFileName(photoPathTbl(currIndex))
        ssLabel5.Text = "枚数:" & currIndex + 1 & "/" & cmdKensu

        tsLabel1.Text = ""
        tsLabel2.Text = ""
        tsLabel3.Text = ""
        tsLabel4.Text = ""
        tsLabel5.Text = ""
        tsLabel6.Text = ""

        ' Reads the Exif values from the stored image; each field is shown only when it is
        ' non-empty.
        Dim phoInfo As New ExifInfo
        Call phoInfo.GetExifInfo(orgImgData, "")


        If Not phoInfo.DateTimeOriginal = "" Then
            ' Drops the last three characters and writes '/' at 1-based positions 5 and 8, so a
            ' year:month:day hour:minute:second value becomes year/month/day hour:minute.
            Dim wk As String = phoInfo.DateTimeOriginal.Substring(0, phoInfo.DateTimeOriginal.Length - 3)
            Mid(wk, 5, 1) = "/"
            Mid(wk, 8, 1) = "/"
            tsLabel1.Text = "撮影日時：" & wk
        End If
        If Not phoInfo.CameraType = "" Then
            tsLabel2.Text = "ｶﾒﾗ：" & phoInfo.CameraType
        End If

        If Not phoInfo.Exposure = "" Then
            tsLabel3.Text = "露出：" & phoInfo.Exposure
        End If

        If Not phoInfo.FNumber = "" Then
            tsLabel4.Text = "F値：" & phoInfo.FNumber
        End If
        If Not phoInfo.ISOSpeedRate = "" Then
            tsLabel5.Text = "ISO感度：" & phoInfo.ISOSpeedRate
        End If

        If Not phoInfo.ExposureBias = "" Then
            ' A bias of exactly "0" is shown as a word instead of the number.
            tsLabel6.Text = "露出補正：" & IIf(phoInfo.ExposureBias = "0", "無し", phoInfo.ExposureBias)
        End If
        phoInfo = Nothing

    End Sub
    ''' <summary>
    ''' Shows tmpImgData directly and the caption at once when fading is off for this draw or
    ''' fadeFlag is 0. Otherwise it stops any fade still running and frees that fade's buffers,
    ''' makes a copy scaled to the box size, and starts Timer3 at 30% opacity; the caption waits
    ''' until the fade ends.
    ''' </summary>
    Public Sub PhotoFrameImageDispSub()

        If fadeSw = False Or fadeFlag = 0 Then
            PictureBox6.Image = tmpImgData
            Call CmtDispSub()
            Exit Sub
        End If
        If Timer3.Enabled Then
            Timer3.Enabled = False
            fadeBmp.Dispose()
            fadeGr.Dispose()
            tmpImgData2.Dispose()
        End If
        tmpImgData2 = New Bitmap(tmpImgData, PictureBox6.Width, PictureBox6.Height)
        fadeBmp = New Bitmap(tmpImgData2.Width, tmpImgData2.Height)
        ' Fade frames are drawn straight onto the control's surface; the Image property is set
        ' only when the fade ends.
        fadeGr = PictureBox6.CreateGraphics()
        Timer3.Interval = 15
        Timer3.Enabled = True
        fadeCt1 = 30

    End Sub

    ''' <summary>
    ''' Each 15 ms tick draws one frame and adds 2 to the opacity, so 30, 32 … 98 is 35 frames,
    ''' about half a second nominally. At 100 the real image is assigned so normal painting takes
    ''' over, the fade objects are disposed and the caption is shown.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        If fadeCt1 < 100 Then
            Call PhotoFadedInOutEngineSub(tmpImgData2, PictureBox6, fadeCt1 * 0.01F)
            fadeCt1 = fadeCt1 + 2

            Exit Sub

        End If
        PictureBox6.Image = tmpImgData
        Timer3.Enabled = False
        fadeBmp.Dispose()
        fadeGr.Dispose()
        tmpImgData2.Dispose()
        Call CmtDispSub()

    End Sub
    ''' <summary>
    ''' Draws one fade frame: clears fadeBmp to the control color, draws Img over it with alpha as
    ''' the matrix's alpha scale, then copies fadeBmp onto the control. Clearing each time makes
    ''' every frame a single blend of the photo over the plain background instead of an
    ''' accumulation. fadeBmp and fadeGr must already exist, which holds while Timer3 runs.
    ''' </summary>
    Public Sub PhotoFadedInOutEngineSub(ByVal Img As Image, ByVal picBox As PictureBox, ByVal alpha As Single)
        ' image1の描画先とするImageオブジェクトを作成する
        Dim gs As Graphics = Graphics.FromImage(fadeBmp)
        gs.Clear(SystemColors.Control)
        Dim cm As New System.Drawing.Imaging.ColorMatrix()
        cm.Matrix00 = 1.0F
        cm.Matrix11 = 1.0F
        cm.Matrix22 = 1.0F
        cm.Matrix33 = alpha
        cm.Matrix44 = 1.0F
        Dim ia As New System.Drawing.Imaging.ImageAttributes()
        ia.SetColorMatrix(cm)

        'Pictureboxポイント
        gs.DrawImage(Img,
                     New Rectangle(0, 0, picBox.Width, picBox.Height),
                     0, 0, Img.Width, Img.Height, GraphicsUnit.Pixel, ia)
        fadeGr.DrawImage(fadeBmp, 0, 0)

        'リソースを解放する
        cm = Nothing
        ia.Dispose()
        gs.Dispose()

    End Sub

    ''' <summary>
    ''' Puts the caption in the static Label1 when sliding is off or the photo is at most 200 units
    ''' high. Otherwise Label2 starts just past the photo's right edge near its bottom, and Timer4
    ''' moves it left 5 pixels every 40 ms, about 125 pixels a second. An empty caption keeps Label2
    ''' hidden, though the timer still runs.
    ''' </summary>
    Private Sub CmtDispSub()

        If CmtSlide = False Then

            Label1.Text = CmtString
            Exit Sub
        End If

        If PictureBox6.Height <= 200 * perDPIY Then
            Label1.Text = CmtString
        Else
            Label2.Location = New Point(PictureBox6.Width, PictureBox6.Height - Label2.Height - 1 * perDPIY)
            Label2.Text = CmtString
            Label2.Visible = IIf((CmtString = ""), False, True)

            Timer4.Interval = 40
            Timer4.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Once the sliding caption has fully passed the photo's left edge, the text moves to Label1
    ''' below Panel1 and the timer stops.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Label2.Left -= 5
        If Label2.Right < 0 Then
            Label1.Text = CmtString
            Label1.Top = Panel1.Bottom + 4 * perDPIY
            Label2.Text = ""
            Label2.Visible = False
            Timer4.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Wheel zoom on the photo; any sliding caption is first stopped and shown statically. Each
    ''' forward notch grows the box by 5% until its width reaches six times the parent's, moving it
    ''' back by half the growth so the center stays fixed: 800 wide becomes 840, and Left drops by
    ''' 20.
    ''' </summary>
    Private Sub PictureBox6_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox6.MouseWheel

        If Timer4.Enabled = True Then
            Timer4.Enabled = False
            Label1.Text = CmtString
            Label2.Text = ""
            Label2.Visible = False
        End If

        Dim pb As PictureBox = DirectCast(sender, PictureBox)

        'ホイール前進:拡大
        If e.Delta > 0 Then
            If pb.Width < pb.Parent.Width * 6 Then
                Dim prevWidth As Integer = pb.Width
                Dim prevHeight As Integer = pb.Height

                pb.Width *= 1.05
                pb.Height *= 1.05

                pb.Left -= (pb.Width - prevWidth) / 2
                pb.Top -= (pb.Height - prevHeight) / 2

                Application.DoEvents()
            End If
        End If

        'ホイール後進:縮小 
        If e.Delta < 0 Then

            ' Shrinks by 5% while either side is more than half the parent's. Horizontally, a box
            ' no wider than the parent is centered. Otherwise the centered position is kept unless
            ' it would leave a gap: Left is pinned to 0 when the left edge would show, and the
            ' right edge is pinned to the parent's when the right would. Vertical placement
            ' follows the same rules.
            If pb.Width > pb.Parent.Width * 0.5 OrElse pb.Height > pb.Parent.Height * 0.5 Then
                Dim prevWidth As Integer = pb.Width
                Dim prevHeight As Integer = pb.Height

                pb.Width *= 0.95
                pb.Height *= 0.95

                Dim posL As Integer = pb.Left + (prevWidth - pb.Width) / 2
                Dim posR As Integer = posL + pb.Width

                If pb.Width <= pb.Parent.Width Then
                    '写真の幅が全幅より小さい
                    pb.Left = (pb.Parent.Width - pb.Width) / 2
                ElseIf posL >= 0 Then
                    '左マージンが出ている
                    pb.Left = 0
                ElseIf posR >= pb.Parent.Width Then
                    pb.Left = posL
                Else
                    pb.Left = pb.Parent.Width - pb.Width
                End If
                ' 縦方向、空白部ができないようにする
                Dim posT As Integer = pb.Top + (prevHeight - pb.Height) / 2
                Dim posB As Integer = posT + pb.Height

                If pb.Height <= pb.Parent.Height Then
                    'PictureBox幅が全幅より小さい
                    pb.Top = (pb.Parent.Height - pb.Height) / 2
                ElseIf posT >= 0 Then
                    pb.Top = 0
                ElseIf posB >= pb.Parent.Height Then
                    pb.Top = posT
                Else
                    pb.Top = pb.Parent.Height - pb.Height
                End If

                Application.DoEvents()

            End If
        End If

        ' Any nonzero delta counts as True. The zoom shown is measured against tmpImgData, the
        ' rotated but unscaled copy: 840 wide over 4000 gives 21%.
        If e.Delta Then
            pZoom = CInt(pb.Width * 100 / tmpImgData.Width)
            ssLabel3.Text = "ズーム比 " & pZoom & "%"
            ssLabel2.Text = "表示サイズ " & pb.Width & "×" & pb.Height
        End If

    End Sub
    ''' <summary>
    ''' Starts a drag-pan only with the left button, only while the cursor is Default, and only when
    ''' the photo is larger than Panel1 on some side. StartPoint keeps the grab point inside the
    ''' box, and the hand cursor marks the drag.
    ''' </summary>
    Private Sub PictureBox6_MouseDown_Scroll(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox6.MouseDown
        Dim pb As PictureBox = DirectCast(sender, PictureBox)
        'スクロール開始
        StartPoint = Point.Empty

        If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso Me.Cursor = Cursors.Default Then
            'マウスの滑らかな移動をする場合必要
            If pb.Width > pb.Parent.Width OrElse
                   pb.Height > pb.Parent.Height Then
                StartPoint = New Point(e.X, e.Y)
                Me.Cursor = Cursors.Hand
            End If
        End If
    End Sub
    ''' <summary>
    ''' While dragging, the cursor position in parent coordinates minus the grab point gives the
    ''' box's new top-left, clamped on each overflowing axis so no gap opens. A grab at (100, 50)
    ''' with the cursor at (300, 200) gives (200, 150), and since 200 &gt; 0 the left edge is pinned
    ''' to 0. Axes where the box fits are left where they are.
    ''' </summary>
    Private Sub PictureBox6_MouseMove_Scroll(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox6.MouseMove


        Dim pb As PictureBox = DirectCast(sender, PictureBox)

        'マウスの滑らかな移動
        If StartPoint <> Point.Empty AndAlso (e.Button And MouseButtons.Left) = MouseButtons.Left Then

            Dim pos As Point = pb.Parent.PointToClient(Cursor.Position) - StartPoint

            If pb.Width > pb.Parent.Width Then

                If pos.X > 0 Then
                    ' 左マージンが出ている
                    pb.Left = 0
                ElseIf pos.X + pb.Width < pb.Parent.Width Then
                    ' 右側に空白部が発生してしまう
                    pb.Left = pb.Parent.Width - pb.Width
                Else
                    pb.Left = pos.X
                End If
            End If

            ' 縦方向、空白部ができないようにする
            If pb.Height > pb.Parent.Height Then
                If pos.Y >= 0 Then
                    ' 上マージンが出ている
                    pb.Top = 0
                ElseIf pos.Y + pb.Height <= pb.Parent.Height Then
                    ' 下部に空白部が発生してしまう
                    pb.Top = pb.Parent.Height - pb.Height
                Else
                    pb.Top = pos.Y
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Ends any drag and restores the cursor that MouseDown checks.
    ''' </summary>
    Private Sub PictureBox6_MouseUp_Scroll(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox6.MouseUp
        Me.Cursor = Cursors.Default
        StartPoint = Point.Empty
    End Sub
    ''' <summary>
    ''' The help form lives only while the pointer is over the hint button: it is created on enter
    ''' and disposed on leave.
    ''' </summary>
    Private Sub tsOnePoint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsOnePoint.MouseEnter

        tsOnePoint.Image = My.Resources.OnePointOrange

        fmHelp = New frmHelp
        fmHelp.Show()

    End Sub
    Private Sub tsOnePoint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsOnePoint.MouseLeave

        tsOnePoint.Image = My.Resources.OnePointWhite

        fmHelp.Dispose()
        fmHelp = Nothing

    End Sub

    ''' <summary>
    ''' All items share the strip's tooltip, so the text is chosen by the hovered item's name and
    ''' shown as a balloon with a 5-second display.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter_ToolTip(ByVal sender As Object, ByVal e As EventArgs) Handles tsExit.MouseEnter,
            tsToOriginal.MouseEnter, tsTo90.MouseEnter, tsSlideStop.MouseEnter, tsSlide.MouseEnter, tsPrint.MouseEnter, tsTool.MouseEnter
        '全般設定
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True

        Select Case sender.name
            Case tsExit.Name
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case tsToOriginal.Name
                ToolTip1.SetToolTip(ToolStrip1, "元の写真に戻す")
            Case tsTo90.Name
                ToolTip1.SetToolTip(ToolStrip1, "写真を右へ90度回転する")
            Case tsSlideStop.Name
                ToolTip1.SetToolTip(ToolStrip1, "スライドショーを一時停止する")
            Case tsSlide.Name
                ToolTip1.SetToolTip(ToolStrip1, "ススライドショーの開始と停止を指示する")
            Case tsPrint.Name
                ToolTip1.SetToolTip(ToolStrip1, "写真の印刷用ダイアログを開く")
            Case tsTool.Name
                ToolTip1.SetToolTip(ToolStrip1, "環境設定ダイアログを開く")

        End Select

    End Sub

    ''' <summary>
    ''' Any movement over the strip clears the shared tooltip text.
    ''' </summary>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    ''' <summary>
    ''' Every popup gets a fixed 500×50 size.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        e.ToolTipSize = New System.Drawing.Size(500, 50)
    End Sub
End Class
