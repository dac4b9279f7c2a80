Imports TALNOREL_ClassLibrary

''' <summary>
''' 記念写真の文字入れ機能。フォトフレームの文字入れ（frmPfDrawString）と同じ操作で文字列を描き、
''' 保存すると文字列を写真に直接書き込む。
''' コンストラクタが ShowDialog するので、New の後に updateLink と imageLink を読む（frmSizeChange と同じ）。
''' </summary>
Public Class frmDrawString
    Inherits frmPfDrawString

    ''' <summary>
    ''' Kept apart from the base class's source image so imageLink can draw the text onto an
    ''' unchanged copy of the photo.
    ''' </summary>
    Private OrgImage As Image                                           '原画（編集依頼画像）

    Public ReadOnly Property updateLink As Boolean
        Get
            Return UpdateFlagLink
        End Get
    End Property

    Public ReadOnly Property imageLink As Image
        Get
            '文字列の画像を写真に書き込む
            Dim dstBmp As New Bitmap(OrgImage)
            ' With no text drawn, the result is a plain copy of the original with its Exif data
            ' set.
            If CurStringImageLink IsNot Nothing Then
                Using g As Graphics = Graphics.FromImage(dstBmp)
                    ' The text layer is drawn at 0,0 at its own pixel size, so it has to be in the
                    ' photo's own coordinates.
                    g.DrawImage(CurStringImageLink, 0, 0, CurStringImageLink.Width, CurStringImageLink.Height)
                End Using
            End If
            Call New ExifInfo().SetAllExifInfo(OrgImage, dstBmp)
            Return dstBmp
        End Get
    End Property

    Public Sub New(ByVal ImageLink As Image, ByVal CommentStr As String)
        MyBase.New()
        OrgImage = ImageLink
        SrcImageLink = ImageLink
        SrcStringImageLink = Nothing
        ' Tabs are replaced by spaces before the comment is handed to the base form.
        CommentLink = Replace(CommentStr, vbTab, " ")
        '写真を縦横比率のまま表示域に収める
        Dim ritu As Double = Math.Min(BasePanel.Width / ImageLink.Width, BasePanel.Height / ImageLink.Height)
        ' Display size keeps the aspect ratio: a 4000×3000 photo in a 600×600 panel gives
        ' min(0.15, 0.2) = 0.15 and 600×450.
        Dim picSize As New Point(CInt(ImageLink.Width * ritu), CInt(ImageLink.Height * ritu))
        PanelSizeLink = picSize
        PicBoxSizeLink = picSize
        PicBoxLocationLink = New Point(0, 0)
        Me.Text = "記念写真の文字入れ機能"
        ShowDialog()
    End Sub
End Class
