Imports TALNOREL_ClassLibrary

''' <summary>
''' トリミング。写真の上をマウスでドラッグして切り取る範囲を決め、[トリミング]ボタンまたはEnterキーで切り取る。
''' コンストラクタが ShowDialog するので、New の後に updateLink と imageLink を読む（frmSizeChange と同じ）。
''' </summary>
Public Class frmTrimming
    Inherits System.Windows.Forms.Form

    Private picUpdate As Boolean                                        '更新スイッチ
    Private SrcImage As Image                                           '原画（編集依頼画像）
    Private WkImage As Image                                            '編集中の画像
    ''' <summary>
    ''' PhotoType and XmlExistSw are used only by the warning shown in Shown.
    ''' </summary>
    Private PhotoType As Integer                                        '写真の種類：１ふぉとぶっくの写真ボックス上　２写真集の一覧　３新規写真
    Private XmlExistSw As Boolean                                       'Xmlの存在スイッチ
    ''' <summary>
    ''' Both the range and the drag start are in image pixels, not screen pixels, so they stay valid
    ''' however the PictureBox is zoomed.
    ''' </summary>
    Private TrimRect As Rectangle = Rectangle.Empty                     '切り取る範囲（画像の座標）
    ''' <summary>
    ''' Point.Empty marks that no drag is in progress; MouseMove ignores movement while it is set.
    ''' </summary>
    Private StartPoint As Point = Point.Empty                           'ドラッグ始点（画像の座標）
    Private fmHelp As frmHelp

    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents TsExit As New ToolStripButton("閉じる")
    Friend WithEvents TsSave As New ToolStripButton("保存")
    Friend WithEvents TsTrimming As New ToolStripButton("トリミング")
    Friend WithEvents TsOriginal As New ToolStripButton("原画に戻す")
    Friend WithEvents TsOnePoint As New ToolStripButton("？")
    Friend WithEvents PictureBox1 As New PictureBox
    Friend StatusStrip1 As New StatusStrip
    Friend ssLabel1 As New ToolStripStatusLabel

    Public ReadOnly Property updateLink As Boolean
        Get
            Return picUpdate
        End Get
    End Property

    Public ReadOnly Property imageLink As Image
        Get
            Call New ExifInfo().SetAllExifInfo(SrcImage, WkImage)
            Return WkImage
        End Get
    End Property

    Public Sub New(PhotoTypeLink As Integer, PhotoIdxLink As Integer, OriginalImageLink As Image, XmlExistSwLink As Boolean)
        MyBase.New()
        ' SrcImage stays untouched so that "原画に戻す" can rebuild WkImage from it; every edit
        ' replaces WkImage only.
        SrcImage = DirectCast(OriginalImageLink.Clone(), Image)
        WkImage = New Bitmap(SrcImage)
        PhotoType = PhotoTypeLink
        XmlExistSw = XmlExistSwLink
        Call CommonRegistryGetSub()
        Call CommonInitializeSub(Me)

        Me.Text = "トリミング"
        Me.Size = New Size(CInt(800 * perDPIX), CInt(600 * perDPIY))
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        PictureBox1.Dock = DockStyle.Fill
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.BackColor = Color.Black
        PictureBox1.Cursor = Cursors.Cross
        StatusStrip1.Items.Add(ssLabel1)
        Me.Controls.Add(PictureBox1)
        Me.Controls.Add(ToolStrip1)
        'ボタンはツールバーをフォームに載せてから並べる（Mono では、ShowInTaskbar がハンドルを作り直したフォームに載せる前に並べたボタンは位置が崩れ、描かれた所でクリックできない）
        ToolStrip1.Items.AddRange(New ToolStripItem() {TsExit, TsSave, TsTrimming, TsOriginal, TsOnePoint})
        Me.Controls.Add(StatusStrip1)

        ShowDialog()
    End Sub

    Public Sub New(OriginalImageLink As Image)
        ' Type 0 never matches the check in Shown, so this constructor never shows the warning.
        Me.New(0, 0, OriginalImageLink, False)
    End Sub

    Private Sub frmTrimming_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call New DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)
        PictureBox1.Image = WkImage
        ' Every action button starts disabled; a drag enables Trim, and a completed trim enables
        ' Save and Original.
        TsSave.Enabled = False
        TsTrimming.Enabled = False
        TsOriginal.Enabled = False
        ssLabel1.Text = "切り取る範囲をマウスでドラッグして下さい（Enter:トリミング　Esc:閉じる）"
    End Sub

    Private Sub frmTrimming_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'ふぉとぶっくの写真の場合は位置・サイズ・文字列が取り消される
        If PhotoType = 1 AndAlso XmlExistSw Then
            MessageBox.Show("この処理を行うと次の３種類の情報が取り消されます。" & vbNewLine & vbNewLine &
                            "①マウスホイール操作により拡大縮小した写真のサイズ" & vbNewLine &
                            "②マウスドラッグ操作により移動した写真の位置" & vbNewLine &
                            "③写真上に描画した文字列", "トリミング", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub frmTrimming_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' TsSave is enabled only after a trim, so closing before any trim asks nothing.
        If Not picUpdate AndAlso TsSave.Enabled Then
            If MsgBox("更新されている可能性があります。保存せずに終了してもいいですか？", vbYesNo, "徒然Diary.NX") = vbNo Then e.Cancel = True
        End If
    End Sub

    Private Sub frmTrimming_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' Enter trims only when a non-empty range has been dragged, the same condition that
        ' enables the button.
        If e.KeyCode = Keys.Enter AndAlso TsTrimming.Enabled Then TrimmingSub()
    End Sub

    Private Sub TsExit_Click(sender As Object, e As EventArgs) Handles TsExit.Click
        Me.Close()
    End Sub

    Private Sub TsSave_Click(sender As Object, e As EventArgs) Handles TsSave.Click
        ' WkImage already holds the trimmed image, so saving only sets the flag; the caller then
        ' reads imageLink.
        picUpdate = True
        Me.Close()
    End Sub

    Private Sub TsTrimming_Click(sender As Object, e As EventArgs) Handles TsTrimming.Click
        TrimmingSub()
    End Sub

    Private Sub TsOriginal_Click(sender As Object, e As EventArgs) Handles TsOriginal.Click
        ' A fresh copy is made so that later trims never draw from, or replace, SrcImage itself.
        WkImage = New Bitmap(SrcImage)
        PictureBox1.Image = WkImage
        TrimRect = Rectangle.Empty
        TsTrimming.Enabled = False
        TsOriginal.Enabled = False
        TsSave.Enabled = False
    End Sub

    '表示上の位置を画像の座標に変換する（SizeMode = Zoom）
    Private Function ToImagePoint(p As Point) As Point
        ' Zoom mode scales by the smaller ratio and centres the image: a 1600×800 image in an
        ' 800×500 box gives ritu 0.5, offX 0 and offY 50, so a click at (400,300) maps to
        ' (800,500).
        Dim ritu As Double = Math.Min(PictureBox1.ClientSize.Width / WkImage.Width, PictureBox1.ClientSize.Height / WkImage.Height)
        Dim offX As Double = (PictureBox1.ClientSize.Width - WkImage.Width * ritu) / 2
        Dim offY As Double = (PictureBox1.ClientSize.Height - WkImage.Height * ritu) / 2
        ' Clamping to the image bounds lets a drag that leaves the image, or starts in the black
        ' margin, stop at the image edge.
        Return New Point(Math.Max(0, Math.Min(WkImage.Width, CInt((p.X - offX) / ritu))),
                         Math.Max(0, Math.Min(WkImage.Height, CInt((p.Y - offY) / ritu))))
    End Function

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If e.Button = MouseButtons.Left Then StartPoint = ToImagePoint(e.Location)
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        ' Movement counts only while the left button is held and a drag start has been recorded.
        If e.Button <> MouseButtons.Left OrElse StartPoint = Point.Empty Then Exit Sub
        Dim p As Point = ToImagePoint(e.Location)
        ' Taking the min and max of both points lets the drag go in any direction and still give a
        ' rectangle with positive size.
        TrimRect = Rectangle.FromLTRB(Math.Min(p.X, StartPoint.X), Math.Min(p.Y, StartPoint.Y), Math.Max(p.X, StartPoint.X), Math.Max(p.Y, StartPoint.Y))
        ' A click without movement gives zero width or height, which keeps Trim disabled.
        TsTrimming.Enabled = TrimRect.Width > 0 AndAlso TrimRect.Height > 0
        ssLabel1.Text = "範囲:" & TrimRect.Width & "×" & TrimRect.Height & "Pixel"
        PictureBox1.Invalidate()
    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        ' Only the drag ends here; TrimRect and the enabled Trim button stay, so the range can be
        ' trimmed after the button is released.
        StartPoint = Point.Empty
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        '切り取る範囲を黄色の太線で描く
        If TrimRect.IsEmpty Then Exit Sub
        ' The same scale and offsets as ToImagePoint are used in reverse to turn the image-space
        ' range back into screen coordinates.
        Dim ritu As Double = Math.Min(PictureBox1.ClientSize.Width / WkImage.Width, PictureBox1.ClientSize.Height / WkImage.Height)
        Dim offX As Double = (PictureBox1.ClientSize.Width - WkImage.Width * ritu) / 2
        Dim offY As Double = (PictureBox1.ClientSize.Height - WkImage.Height * ritu) / 2
        Using p As New Pen(Color.Yellow, 3)
            e.Graphics.DrawRectangle(p, CInt(offX + TrimRect.X * ritu), CInt(offY + TrimRect.Y * ritu), CInt(TrimRect.Width * ritu), CInt(TrimRect.Height * ritu))
        End Using
    End Sub

    ''' <summary>
    ''' The range is in WkImage coordinates, so repeated trims keep shrinking the current result,
    ''' not the original.
    ''' </summary>
    Private Sub TrimmingSub()
        '範囲を切り取る
        Dim bmp As New Bitmap(TrimRect.Width, TrimRect.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(WkImage, New Rectangle(0, 0, TrimRect.Width, TrimRect.Height), TrimRect, GraphicsUnit.Pixel)
        End Using
        WkImage = bmp
        PictureBox1.Image = WkImage
        ' The range is cleared after each cut, so a new drag is needed before the next trim.
        TrimRect = Rectangle.Empty
        TsTrimming.Enabled = False
        TsOriginal.Enabled = True
        TsSave.Enabled = True
        ssLabel1.Text = "トリミング後のサイズ:" & WkImage.Width & "×" & WkImage.Height & "Pixel"
    End Sub

    Private Sub TsOnePoint_MouseEnter(sender As Object, e As EventArgs) Handles TsOnePoint.MouseEnter
        fmHelp = New frmHelp
        ' The number is passed to frmHelp through syoriLink before Show.
        fmHelp.syoriLink = 10
        fmHelp.Show()
    End Sub

    Private Sub TsOnePoint_MouseLeave(sender As Object, e As EventArgs) Handles TsOnePoint.MouseLeave
        If fmHelp IsNot Nothing Then fmHelp.Dispose()
        fmHelp = Nothing
    End Sub
End Class
