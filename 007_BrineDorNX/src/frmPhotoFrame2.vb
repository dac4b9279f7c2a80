' Shows a modal picker of up to ten photo thumbnails, laid out as two rows of five, and records
' which one the user left-clicks, or -1 on cancel. The constructor stores the path and comment
' arrays, applies the shared settings, then blocks in ShowDialog, so the caller reads
' SelectedIdxLink once construction returns. Load builds the ten picture boxes hidden and takes
' the thumbnail geometry from the designer box. Shown then clips the form to rounded corners and
' fills each box. The hover handlers swap images through the shared tempImage.
Imports TALNOREL_ClassLibrary

Public Class frmPhotoFrame2

    Private pathSave(9) As String
    Private commentSave(9) As String
    ''' <summary>
    ''' Stays -1 unless a thumbnail holding an image is clicked; the close button and Escape reset
    ''' it to -1.
    ''' </summary>
    Private SelectedIdx As Integer = -1
    Dim ThumbsLeft As Integer
    Dim ThumbsTop1 As Integer
    Dim ThumbsTop2 As Integer
    Dim ThumbsWidth As Integer
    Dim ThumbsHeight As Integer
    ''' <summary>
    ''' Slot 0 is the designer's PicBox_0 and slots 1 to 9 are created in PhotoControlCreateSub.
    ''' </summary>
    Dim PicBox(9) As PictureBox
    Dim Label1(9) As Label

    Public Sub New(ByVal pathLink() As String, _
                    ByVal commentLink() As String)
        InitializeComponent()

        ' The caller's arrays are kept by reference. Index 0 to 9 are read inside a Try, so a
        ' shorter array makes that slot show the load-failure image.
        pathSave = pathLink
        commentSave = commentLink

        CommonRegistryGetSub()
        CommonInitializeSub(Me)

        ' Blocks until Close is called, so New only returns after a pick or a cancel.
        ShowDialog()


    End Sub
    'フォトフレームの写真のパスと現在の番号から（コメントなし）
    Public Sub New(ByVal pathLink() As String, ByVal CurIdx As Integer)
        ' Uses ten comments that are all Nothing; CurIdx is not passed on.
        Me.New(pathLink, New String(9) {})
    End Sub
    Public ReadOnly Property SelectedIdxLink As Integer
        Get
            Return SelectedIdx
        End Get
    End Property
    Private Sub frmPhotoFrame2_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        'フォトコントロールの配置
        PhotoControlCreateSub()

        'ダークモードの環境を得る（2015/01/25）
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
        With New DarkMode
            .ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        End With


        ' The second row starts 4 pixels below the first, and each box takes its size from the
        ' designer box.
        ThumbsLeft = 10
        ThumbsTop1 = PicBox_0.Top
        ThumbsTop2 = PicBox_0.Top + PicBox_0.Height + 4
        ThumbsWidth = PicBox_0.Width
        ThumbsHeight = PicBox_0.Height

        Me.BackColor = BaseMiddleColor2

        'FormPosition
        Me.Location = New Point(Cursor.Position.X - Me.Width, CInt(Cursor.Position.Y - 200 * perDPIY))

    End Sub

    Private Sub frmPhotoFrame2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The region is built from the form's size at this point, after Load has placed the form.
        RegionCreateSub()
        PhotoHensyuSub()
    End Sub
    Private Sub RegionCreateSub()
        ' Each corner arc is drawn inside a square of this side, so at perDPIX 1.5 the square is
        ' 30 pixels.
        Dim CurveRadius As Integer = CInt(20.0! * perDPIX)

        Dim grPath As New System.Drawing.Drawing2D.GraphicsPath

        '開始
        grPath.StartFigure()
        ' 左上の角丸
        grPath.AddArc(New Rectangle(0, 0, _
        CurveRadius, CurveRadius), 180, 90)
        ' 右上の角丸
        grPath.AddArc(New Rectangle(Me.Width - CurveRadius, 0, _
        CurveRadius, CurveRadius), 270, 90)
        ' 右下の角丸
        grPath.AddArc(New Rectangle(Me.Width - CurveRadius, Me.Height - CurveRadius, _
        CurveRadius, CurveRadius), 0, 90)
        ' 左下の角丸
        grPath.AddArc(New Rectangle(0, Me.Height - CurveRadius, _
        CurveRadius, CurveRadius), 90, 90)
        '閉じる
        grPath.CloseFigure()

        'フォームのRegionに設定
        Me.Region = New Region(grPath)

        ' The Region is built from the path when it is created, so the path can be released here.
        grPath.Dispose()

    End Sub
    Private Sub PicBox_MouseEnter(sender As Object, e As EventArgs)


        If DirectCast(sender, PictureBox).Image IsNot Nothing Then


            ' tempImage holds what PicAlphaDispFunction returns, and MouseLeave puts it back into
            ' the box; an empty box leaves nothing to restore.
            tempImage = PicAlphaDispFunction(DirectCast(sender, PictureBox))


        Else

            tempImage = Nothing

        End If

    End Sub

    Private Sub PicBox_MouseLeave(sender As Object, e As EventArgs)
        If tempImage IsNot Nothing Then
            DirectCast(sender, PictureBox).Image = tempImage
            tempImage = Nothing
        End If

    End Sub

    Private Sub PicBox_MouseClick(sender As Object, e As MouseEventArgs)

        ' Only boxes with an Image can be picked, so empty and failed slots, which never get an
        ' Image, are ignored.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso DirectCast(sender, PictureBox).Image IsNot Nothing Then

            'Idx
            SelectedIdx = CInt(Microsoft.VisualBasic.Strings.Right(DirectCast(sender, PictureBox).Name, 1))

            Me.Close()

        End If

    End Sub
    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click

        SelectedIdx = -1
        Me.Close()

    End Sub
    Private Sub frmPhotoFrame2_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            'キャンセル
            SelectedIdx = -1
            Close()
        End If

    End Sub
    Private Sub PhotoControlCreateSub()


        Dim i As Integer

        For i = 0 To PicBox.GetUpperBound(0)

            If i = 0 Then

                PicBox(0) = PicBox_0
                Label1(0) = Label1_0
                'Thumbs 1
                Label1(0).Parent = PicBox(0)

            Else

                PicBox(i) = New PictureBox
                PicBox(i).Name = "PicBox_" & i
                PicBox(i).SizeMode = PicBox(0).SizeMode
                PicBox(i).Size = PicBox(0).Size
                Me.Controls.Add(PicBox(i))


                Label1(i) = New Label
                Label1(i).Parent = PicBox(i)
                Label1(i).AutoSize = True
                Label1(i).Font = Label1(0).Font
                Label1(i).Text = (i + 1).ToString

            End If

            PicBox(i).BorderStyle = BorderStyle.None
            ' Boxes stay hidden until PhotoHensyuSub places them and shows them one by one.
            PicBox(i).Visible = False
            Label1(i).Visible = False

        Next

        For i = 0 To PicBox.GetUpperBound(0)

            ' Handlers are attached in code because the runtime boxes have no Handles clause; box
            ' 0 is wired the same way.
            AddHandler PicBox(i).MouseClick, New MouseEventHandler(AddressOf PicBox_MouseClick)
            AddHandler PicBox(i).MouseEnter, New EventHandler(AddressOf PicBox_MouseEnter)
            AddHandler PicBox(i).MouseLeave, New EventHandler(AddressOf PicBox_MouseLeave)

        Next

    End Sub

    Private Sub PhotoHensyuSub()

        Dim i As Integer

        For i = 0 To PicBox.GetUpperBound(0)

            PicBox(i).Image = Nothing

            PicBox(i).BackgroundImage = Nothing
            PicBox(i).BackgroundImageLayout = ImageLayout.Center
            PicBox(i).Cursor = Cursors.Default


            Try

                '画像あり

                If pathSave(i) <> "" Then


                    ' The file is copied into a MemoryStream, so the file closes at End Using
                    ' while the image keeps the memory stream it was decoded from.
                    Using fs As New IO.FileStream(pathSave(i), IO.FileMode.Open, IO.FileAccess.Read)

                        Dim ms As New IO.MemoryStream()
                        fs.CopyTo(ms)
                        ms.Position = 0
                        Dim pict As Image = Image.FromStream(ms, True, True)
                        With New TALNOREL_ClassLibrary.PhotoSizeFit
                            .PhotoSizeFit(pict, PicBox(i), ThumbsWidth, ThumbsHeight)
                        End With
                        PicBox(i).Image = pict

                        ToolTip1.SetToolTip(PicBox(i), commentSave(i))

                        PicBox(i).Cursor = Cursors.Hand

                    End Using

                Else
                    '画像なし

                    PicBox(i).BorderStyle = BorderStyle.FixedSingle

                    ' An empty slot shows its 1-based number, centred inside the bordered box.
                    Label1(i).Text = (i + 1).ToString


                    Label1(i).Visible = True
                    'センタリング
                    Label1(i).Location = New Point((PicBox(i).Width - Label1(i).Width) \ 2, (PicBox(i).Height - Label1(i).Height) \ 2)

                End If

            Catch ex As Exception
                ' A missing file or unreadable image data shows the failure picture as the
                ' background, and Image stays Nothing.
                PicBox(i).BackgroundImage = My.Resources.loadFail
            End Try

            'センタリング
            PicBox(i).Location = New Point(ThumbsLeft + (ThumbsWidth + 2) * IIf(i <= 4, i, i - 5) + (ThumbsWidth - PicBox(i).Width) / 2, _
                                           IIf(i <= 4, ThumbsTop1, ThumbsTop2) + (ThumbsHeight - PicBox(i).Height) / 2)

            PicBox(i).Visible = True

            ' Repainting after each slot lets the thumbnails appear one by one as they load.
            Refresh()

        Next

    End Sub
   
End Class
