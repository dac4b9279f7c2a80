' Shows a received photo as a modal dialog in three panels at once and lets the user rotate it,
' restore it, trim it, adjust it, or pick one of three sizes. The constructor stores the image and
' then calls ShowDialog itself, so the caller reads SizeFlagLink and PhotoImageLink once
' construction returns. Every image change goes through PhotoDrawSub, which applies a pending
' rotation and refits all three picture boxes. Dragging a panel or the status strip moves the
' window, while the wheel zooms a picture box and dragging an enlarged one pans it. Window state
' and location are read from saved settings on load and written back on closing.
Imports TALNOREL_ClassLibrary
Imports BrineDor.NX
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class Form1

    ''' <summary>
    ''' Stays False until the first draw in Form1_Shown, so Resize events raised during loading do
    ''' not call PhotoDrawSub.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' kakudo is 0 or 90, and 90 asks PhotoDrawSub for one clockwise turn, which it clears
    ''' afterwards. SizeFlag is 0, 1 or 2 for the small, middle or large button, and it stays 0 if
    ''' the form closes another way.
    ''' </summary>
    Dim kakudo, SizeFlag As Integer
    ''' <summary>
    ''' orgImgData keeps the image received at construction for TsOriginal, photoImage is the
    ''' current working image, and tmpImgData is the clone that is rotated and displayed.
    ''' </summary>
    Dim orgImgData, photoImage, tmpImgData As Image
    ''' <summary>
    ''' Anchor of a window drag, relative to the pressed control; (0,0) means no drag is in
    ''' progress.
    ''' </summary>
    Dim mousePoint As Point
    ''' <summary>
    ''' Pointer position where a picture-box pan step began; set to Nothing, which is (0,0), when no
    ''' pan is possible.
    ''' </summary>
    Dim StartPoint As New Point()
    ''' <summary>
    ''' Location of the picture box at the start of the current pan step.
    ''' </summary>
    Dim PicStartPoint As New Point()

    ''' <summary>
    ''' Blocks inside ShowDialog until the form closes, so the caller must read the result
    ''' properties only after New returns.
    ''' </summary>
    Public Sub New(ByVal cmdPicImagePro As Image)

        '====InitializeComponent()を実行して最初に行う処理を書く
        'この呼び出しは必須です。
        InitializeComponent()
        '---- InitializeComponent()を実行した後で追加を行う。

        '----外部から呼び出された時に元の写真のイメージを引数で受け取る
        Try
            photoImage = cmdPicImagePro
            Dim exif As New ExifInfo
            exif.SetAllExifInfo(cmdPicImagePro, photoImage)

        Catch ex As Exception
            '失敗したことをメインのテキストボックスにあたる領域に書いておく最後の手段
            photoImage = My.Resources.loadFail
        End Try

        ' Set after the Try so that the fallback image also becomes the image TsOriginal restores.
        orgImgData = photoImage

        'フォームを表示
        Me.ShowDialog()

    End Sub

    Public ReadOnly Property SizeFlagLink As Integer
        Get
            Return SizeFlag
        End Get
    End Property
    ''' <summary>
    ''' Nothing after TsExit, otherwise the image with every rotation, trim and adjustment applied.
    ''' </summary>
    Public ReadOnly Property PhotoImageLink As Image
        Get
            Return photoImage
        End Get
    End Property

    ''' <summary>
    ''' Restores the saved location before scaling the controls, and builds the rounded region last
    ''' so it uses the final Width and Height.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        '----前回閉じた時のウィンドウレジストリを反映する
        RegistryGetSub()

        '----各コントロールのサイズを画面設定に合う大きさに自動調整する
        CommonInitializeSub(Me)

        '----このウィンドウの外形を角丸にする
        RegionCreateSub()

        ' Clears the status label text.
        TsLabel1.Text = ""

    End Sub
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Redraws only after the first draw in Form1_Shown has run.
        If LoadSw Then PhotoDrawSub()
    End Sub

    Public Sub StatusStrip1_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip1.Paint
        Dim Gradation As New Gradation
        Gradation.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        kakudo = 0
        PhotoDrawSub()
        Me.BringToFront()
        ' Set after the first draw so later resizes refit the image.
        LoadSw = True
    End Sub
    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        RegistrySaveSub()
    End Sub

    Private Sub RegionCreateSub()

        '----このウィンドウの外形を角丸にする。
        Dim rad As Integer = 20 * perDPIX
        ' rad is the diameter of each corner arc, scaled by perDPIX; for example, a perDPIX of 1.5
        ' gives 30 pixels. The four arcs and four edges trace the outline clockwise from the
        ' top-left corner.
        Dim gp As New GraphicsPath
        gp.StartFigure()
        gp.AddArc(New Rectangle(0, 0, rad, rad), 180, 90)
        gp.AddLine(Me.Width - rad, 0, rad, 0)
        gp.AddArc(New Rectangle(Me.Width - rad, 0, rad, rad), 270, 90)
        gp.AddLine(Me.Width, Me.Height - rad, Me.Width, rad)
        gp.AddArc(New Rectangle(Me.Width - rad, Me.Height - rad, rad, rad), 0, 90)
        gp.AddLine(rad, Me.Height, Me.Width, Me.Height)
        gp.AddArc(New Rectangle(0, Me.Height - rad, rad, rad), 90, 90)
        gp.AddLine(0, Me.Height - rad, 0, rad)
        gp.CloseFigure()

        '----このフォームのフォーム外形に適用する
        Me.Region = New Region(gp)
        gp.Dispose()

    End Sub
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles ToolStrip1.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles ToolStrip1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Picks the action by the item's Name, so the names used here must match the tool strip items.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Select Case e.ClickedItem.Name
            Case "TsExit"
                '----写真イメージを空とにしてウィンドウを閉じる
                photoImage = Nothing
                Me.Close()
                Exit Sub

            Case "TsOriginal"
                '----最初の写真イメージに戻す
                photoImage = orgImgData
                kakudo = 0
                PhotoDrawSub()

            Case "TsTo90"
                '----写真を時計回りに90度回す
                kakudo = 90
                PhotoDrawSub()

            Case "TsTrimming"
                '----トリミング用のウィンドウを起動する
                Dim frmTrim = New frmTrimming(photoImage)
                If frmTrim.updateLink Then
                    photoImage = frmTrim.imageLink
                    PhotoDrawSub()
                End If

            Case "TsBrightDark"
                '----画質調整用ウィンドウを起動する
                Dim frmBrightDark = New frmBrightDark(photoImage)
                If frmBrightDark.updateLink Then
                    photoImage = frmBrightDark.imageLink
                    PhotoDrawSub()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Each size button records its index and closes, and Form1_Closing then saves the window
    ''' settings.
    ''' </summary>
    Private Sub SmallButton_Click(sender As Object, e As EventArgs) Handles SmallButton.Click
        SizeFlag = 0
        Me.Close()
    End Sub
    Private Sub MiddleButton_Click(sender As Object, e As EventArgs) Handles MiddleButton.Click
        SizeFlag = 1
        Me.Close()
    End Sub
    Private Sub LargeButton_Click(sender As Object, e As EventArgs) Handles LargeButton.Click
        SizeFlag = 2
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works on a clone so the object in orgImgData is never rotated. Each box is fitted into its
    ''' panel minus the button height and a 4*perDPIY gap, centred there, and its button is placed
    ''' just below it. For example, with a panel 300 high, a button 24 high, a perDPIY of 1 and a
    ''' fitted box 200 high, Top is (300-24-4-200)\2 = 36 and the button Top is 236+4 = 240.
    ''' </summary>
    Private Sub PhotoDrawSub()

        '----指定の大きさの枠内に収まるように画像を移し替える
        tmpImgData = photoImage.Clone()

        '----誤判定防止。外部から来た引数を保護する
        If kakudo = 90 Then
            tmpImgData.RotateFlip(RotateFlipType.Rotate90FlipNone)
            kakudo = 0
        End If
        ' Stores the rotated clone back so the next rotation or dialog starts from it.
        photoImage = tmpImgData

        Dim PhotoSizeFit = New PhotoSizeFit
        PhotoSizeFit.PhotoSizeFit(tmpImgData, PictureBox1, Me.Panel1.Width, Me.Panel1.Height - SmallButton.Height - 4 * perDPIY)
        PictureBox1.Location = New Point((Me.Panel1.Width - PictureBox1.Width) \ 2, (Me.Panel1.Height - SmallButton.Height - 4 * perDPIY - PictureBox1.Height) \ 2)
        SmallButton.Top = PictureBox1.Bottom + 4 * perDPIY

        PhotoSizeFit.PhotoSizeFit(tmpImgData, PictureBox2, Me.Panel2.Width, Me.Panel2.Height - MiddleButton.Height - 4 * perDPIY)
        PictureBox2.Location = New Point((Me.Panel2.Width - PictureBox2.Width) \ 2, (Me.Panel2.Height - MiddleButton.Height - 4 * perDPIY - PictureBox2.Height) \ 2)
        MiddleButton.Top = PictureBox2.Bottom + 4 * perDPIY

        PhotoSizeFit.PhotoSizeFit(tmpImgData, PictureBox3, Me.Panel3.Width, Me.Panel3.Height - LargeButton.Height - 4 * perDPIY)
        PictureBox3.Location = New Point((Me.Panel3.Width - PictureBox3.Width) \ 2, (Me.Panel3.Height - LargeButton.Height - 4 * perDPIY - PictureBox3.Height) \ 2)
        LargeButton.Top = PictureBox3.Bottom + 4 * perDPIY

        ' All three boxes show the same image object.
        PictureBox1.Image = tmpImgData
        PictureBox2.Image = tmpImgData
        PictureBox3.Image = tmpImgData

    End Sub

    ''' <summary>
    ''' Starts a window drag only when no other drag mode set the cursor, and not on a picture box
    ''' larger than its panel, because that box pans instead in PictureBox6_MouseDown_Scroll.
    ''' </summary>
    Private Sub Panel_MouseDown(sender As Object, e As MouseEventArgs) _
            Handles StatusStrip1.MouseDown, Panel1.MouseDown, PictureBox1.MouseDown, Panel2.MouseDown, PictureBox2.MouseDown, Panel3.MouseDown, PictureBox3.MouseDown
        If (Me.Cursor = Cursors.Default OrElse Me.Cursor = Cursors.IBeam) AndAlso Not (TypeOf sender Is PictureBox AndAlso (sender.Width > sender.Parent.Width OrElse sender.Height > sender.Parent.Height)) Then
            If ((e.Button And MouseButtons.Left) = MouseButtons.Left) Then
                'マウスポインタの位置を記憶する
                mousePoint = New Point(e.X, e.Y)
                Me.Cursor = Cursors.Hand
            End If
        End If
    End Sub
    Private Sub Panel_MouseMove(sender As Object, e As MouseEventArgs) _
            Handles StatusStrip1.MouseMove, Panel1.MouseMove, PictureBox1.MouseMove, Panel2.MouseMove, PictureBox2.MouseMove, Panel3.MouseMove, PictureBox3.MouseMove
        ' e is relative to the pressed control, which moves with the window, so adding the offset
        ' from the anchor keeps the pointer over the same spot.
        If ((e.Button And MouseButtons.Left) = MouseButtons.Left) AndAlso Me.Cursor = Cursors.Hand AndAlso mousePoint <> Point.Empty Then
            'マウスが動いた距離を計算し、ウィンドウを移動する
            Me.SetDesktopLocation( _
                Me.Left + e.X - mousePoint.X, _
                Me.Top + e.Y - mousePoint.Y)
        End If
    End Sub
    Private Sub Panel_MouseUp(sender As Object, e As MouseEventArgs) _
            Handles StatusStrip1.MouseUp, Panel1.MouseUp, PictureBox1.MouseUp, Panel2.MouseUp, PictureBox2.MouseUp, Panel3.MouseUp, PictureBox3.MouseUp

        ' Resetting to (0,0) stops Panel_MouseMove from moving the window.
        mousePoint = New Point(0, 0)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each wheel notch zooms by 5% around the box centre. For example, a width of 200 becomes 210
    ''' and Left moves 5 to the left. Zooming in stops at six times the panel width.
    ''' </summary>
    Private Sub PictureBox6_MouseWheel(sender As Object, e As MouseEventArgs) _
            Handles PictureBox1.MouseWheel, PictureBox2.MouseWheel, PictureBox3.MouseWheel
        Dim PBox1 As PictureBox = CType(sender, PictureBox)

        If e.Delta > 0 Then
            '----前方にスクロールされた時
            If PBox1.Width < PBox1.Parent.Width * 6 Then
                Dim origWidth As Integer = PBox1.Width
                Dim origHight As Integer = PBox1.Height
                PBox1.Width = PBox1.Width * 1.05
                PBox1.Height = PBox1.Height * 1.05
                PBox1.Left -= (PBox1.Width - origWidth) / 2
                PBox1.Top -= (PBox1.Height - origHight) / 2
                Application.DoEvents()
            End If
        End If

        If e.Delta < 0 Then
            '----後方にスクロールされた時
            If PBox1.Width > PBox1.Parent.Width * 0.5 OrElse PBox1.Height > PBox1.Parent.Height * 0.5 Then
                Dim origWidth As Integer = PBox1.Width
                Dim origHight As Integer = PBox1.Height
                PBox1.Width = PBox1.Width * 0.95
                PBox1.Height = PBox1.Height * 0.95
                Dim newLeft As Integer = PBox1.Left + (origWidth - PBox1.Width) / 2
                Dim newRight As Integer = newLeft + PBox1.Width
                If PBox1.Width <= PBox1.Parent.Width Then
                    PBox1.Left = (PBox1.Parent.Width - PBox1.Width) / 2
                ElseIf newLeft >= 0 Then
                    PBox1.Left = 0
                ElseIf newRight >= PBox1.Parent.Width Then
                    PBox1.Left = newLeft
                Else
                    PBox1.Left = PBox1.Parent.Width - PBox1.Width
                End If
                Dim newTop As Integer = PBox1.Top + (origHight - PBox1.Height) / 2
                Dim newBottom As Integer = newTop + PBox1.Height
                If PBox1.Height <= PBox1.Parent.Height Then
                    PBox1.Top = (PBox1.Parent.Height - PBox1.Height) / 2
                ElseIf newTop >= 0 Then
                    PBox1.Top = 0
                ElseIf newBottom >= PBox1.Parent.Height Then
                    PBox1.Top = newTop
                Else
                    PBox1.Top = PBox1.Parent.Height - PBox1.Height
                End If
                Application.DoEvents()
            End If
        End If

    End Sub
    Private Sub PictureBox6_MouseDown_Scroll(sender As Object, e As MouseEventArgs) _
            Handles PictureBox1.MouseDown, PictureBox2.MouseDown, PictureBox3.MouseDown
        Dim PBox1 As PictureBox = CType(sender, PictureBox)

        ' Panning is only armed when the box is larger than its panel; otherwise StartPoint is
        ' cleared so PictureBox6_MouseMove_Scroll does nothing.
        If Me.Cursor = Cursors.Default OrElse Me.Cursor = Cursors.IBeam Then
            If ((e.Button And MouseButtons.Left) = MouseButtons.Left) Then
                If PBox1.Width > PBox1.Parent.Width OrElse PBox1.Height > PBox1.Parent.Height Then
                    ' 初期マウスポインタの位置を組み込む
                    StartPoint = New Point(e.X, e.Y)
                    PicStartPoint = PBox1.Location
                    Me.Cursor = Cursors.Hand
                Else
                    StartPoint = Nothing
                End If
            End If
        End If
    End Sub
    Private Sub PictureBox6_MouseMove_Scroll(sender As Object, e As MouseEventArgs) _
            Handles PictureBox1.MouseMove, PictureBox2.MouseMove, PictureBox3.MouseMove
        Dim PBox1 As PictureBox = CType(sender, PictureBox)

        ' DoEvents below can deliver another MouseMove before this one finishes, so the
        ' PictureBox1 handler is detached while the step runs and attached again afterwards.
        If StartPoint <> Nothing Then
            'スクロール処理中にイベントが重複発生しないよう、一旦イベント設定を削除する
            RemoveHandler PictureBox1.MouseMove, AddressOf PictureBox6_MouseMove_Scroll

            'マウスの左ボタンが押されながら移動中のケース
            If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
                'マウスが50ピクセル移動してからスクロール処理を起動する
                If Math.Abs(e.X - StartPoint.X) > 50 OrElse Math.Abs(e.Y - StartPoint.Y) > 50 Then
                    Dim newLeft As Integer = PicStartPoint.X + (e.X - StartPoint.X)
                    Dim newRight As Integer = PicStartPoint.X + (e.X - StartPoint.X) + PBox1.Width
                    Dim newTop As Integer = PicStartPoint.Y + (e.Y - StartPoint.Y)
                    Dim newBottom As Integer = PicStartPoint.Y + (e.Y - StartPoint.Y) + PBox1.Height

                    'ウィンドウ枠内で動いていることを確認してからスクロールする
                    If newLeft < 0 AndAlso newRight > PBox1.Parent.Width Then
                        PBox1.Left = newLeft
                    End If
                    If newTop < 0 AndAlso newBottom > PBox1.Parent.Height Then
                        PBox1.Top = newTop
                    End If
                    Application.DoEvents()

                    StartPoint = e.Location
                    PicStartPoint = PBox1.Location
                End If
            End If
            'スクロール処理が終わればイベントを再設定する
            AddHandler PictureBox1.MouseMove, AddressOf PictureBox6_MouseMove_Scroll

        End If
    End Sub
    ''' <summary>
    ''' Returns the cursor so the next press can start a pan or a drag again.
    ''' </summary>
    Private Sub PictureBox6_MouseUp_Scroll(sender As Object, e As MouseEventArgs) _
            Handles PictureBox1.MouseUp, PictureBox2.MouseUp, PictureBox3.MouseUp
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each setting falls back to the default string when it is absent; for example, windowStatus
    ''' "0" gives a normal window, and windowLocation "0,0" puts the window at the top left.
    ''' </summary>
    Public Sub RegistryGetSub()
        '----前回閉じた時のウィンドウレジストリを反映する
        MainBgColor = ColorTranslator.FromWin32(CInt(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888")))
        Me.WindowState = GetSetting("TorbeRa.NP", "PhotoRtbPaste", "windowStatus", "0")
        Me.Location = StringToSizeType(GetSetting("TorbeRa.NP", "PhotoRtbPaste", "windowLocation", "0,0"))
    End Sub
    ''' <summary>
    ''' Writes the state as its integer text and the location as "left,top", the same formats
    ''' RegistryGetSub reads.
    ''' </summary>
    Public Sub RegistrySaveSub()
        '----このウィンドウの位置やサイズを記録しておく
        SaveSetting("TorbeRa.NP", "PhotoRtbPaste", "windowStatus", CStr(CInt(Me.WindowState)))
        SaveSetting("TorbeRa.NP", "PhotoRtbPaste", "windowLocation", Me.Left & "," & Me.Top)
    End Sub

End Class
