Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports TALNOREL_ClassLibrary

''' <summary>
''' 画質調整（コントラスト、色合い、ガンマ補正）。
''' コンストラクタが ShowDialog するので、New の後に updateLink と imageLink を読む（frmSizeChange と同じ）。
''' </summary>
Public Class frmBrightDark
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by TsSave_Click; the caller reads it through updateLink, and Closing reads it to
    ''' skip the unsaved-changes prompt.
    ''' </summary>
    Private picUpdate As Boolean                                        '更新スイッチ
    Private SrcImage As Image                                           '原画（編集依頼画像）
    ''' <summary>
    ''' Built in Load, so it is still Nothing when the constructor sets the trackbar values;
    ''' PreviewSub checks it for that reason.
    ''' </summary>
    Private PrvImage As Image                                           'プレビュー用の縮小画像
    ''' <summary>
    ''' Starts as SrcImage, so imageLink returns the unadjusted clone when the form closes without
    ''' saving.
    ''' </summary>
    Private WkImage As Image                                            '調整後の画像（保存時に作る）
    Private fmHelp As frmHelp

    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents TsExit As New ToolStripButton("閉じる")
    Friend WithEvents TsSave As New ToolStripButton("保存")
    Friend WithEvents TsOriginal As New ToolStripButton("原画に戻す")
    Friend WithEvents TsOnePoint As New ToolStripButton("？")
    Friend WithEvents PictureBox1 As New PictureBox
    Friend Panel1 As New FlowLayoutPanel
    Friend WithEvents TrackBar1 As New TrackBar                         'コントラスト -100～100
    Friend WithEvents TrackBar2 As New TrackBar                         '色合い（度） -180～180
    Friend WithEvents TrackBar3 As New TrackBar                         'ガンマ×100 10～300
    Friend Label1 As New Label, Label2 As New Label, Label3 As New Label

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

    Public Sub New(OriginalImageLink As Image)
        MyBase.New()
        ' The form works on a clone, so the caller's image is never changed by the preview or by
        ' saving.
        SrcImage = DirectCast(OriginalImageLink.Clone(), Image)
        WkImage = SrcImage
        ' Registry settings are read first because CommonInitializeSub derives its colours from
        ' them, and the DPI ratios it sets are used for the sizes below.
        Call CommonRegistryGetSub()
        Call CommonInitializeSub(Me)

        Me.Text = "画質調整"
        Me.Size = New Size(CInt(900 * perDPIX), CInt(600 * perDPIY))
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        PictureBox1.Dock = DockStyle.Fill
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.BackColor = Color.Black
        Panel1.Dock = DockStyle.Right
        Panel1.Width = CInt(220 * perDPIX)
        Panel1.FlowDirection = FlowDirection.TopDown
        ' Each entry gives a trackbar its range and neutral value; TrackBar3 holds gamma times
        ' 100, so its neutral value 100 means 1.00.
        For Each t In {New With {.tb = TrackBar1, .lb = Label1, .min = -100, .max = 100, .val = 0},
                       New With {.tb = TrackBar2, .lb = Label2, .min = -180, .max = 180, .val = 0},
                       New With {.tb = TrackBar3, .lb = Label3, .min = 10, .max = 300, .val = 100}}
            t.lb.AutoSize = True
            t.tb.Width = CInt(200 * perDPIX)
            t.tb.Minimum = t.min
            t.tb.Maximum = t.max
            t.tb.Value = t.val
            ' Ten tick intervals over each range: contrast (100 - -100) \ 10 = 20, hue 36, gamma
            ' 290 \ 10 = 29.
            t.tb.TickFrequency = (t.max - t.min) \ 10
            Panel1.Controls.Add(t.lb)
            Panel1.Controls.Add(t.tb)
        Next
        Me.Controls.Add(PictureBox1)
        Me.Controls.Add(Panel1)
        Me.Controls.Add(ToolStrip1)
        'ボタンはツールバーをフォームに載せてから並べる（Mono では、ShowInTaskbar がハンドルを作り直したフォームに載せる前に並べたボタンは位置が崩れ、描かれた所でクリックできない）
        ToolStrip1.Items.AddRange(New ToolStripItem() {TsExit, TsSave, TsOriginal, TsOnePoint})

        ' Load, the trackbar events, saving and Closing all run inside this call, so New returns
        ' only after the form has closed.
        ShowDialog()
    End Sub

    Private Sub frmBrightDark_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call New DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)
        'プレビューは長辺800Pixel以下の縮小画像で行う
        Dim ritu As Double = Math.Min(1, 800 / Math.Max(SrcImage.Width, SrcImage.Height))
        ' The preview scale keeps the long side at 800 or less: a 4000×3000 photo gives ritu 0.2
        ' and a preview of 800×600, a smaller photo keeps ritu 1, and Math.Max(1, …) keeps a very
        ' thin image from getting a zero side.
        PrvImage = New Bitmap(SrcImage, Math.Max(1, CInt(SrcImage.Width * ritu)), Math.Max(1, CInt(SrcImage.Height * ritu)))
        PreviewSub()
    End Sub

    Private Sub frmBrightDark_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' TsSave.Enabled is True only while a trackbar is off its neutral value, so closing with
        ' all neutral values, or right after saving, asks nothing.
        If Not picUpdate AndAlso TsSave.Enabled Then
            If MsgBox("更新されている可能性があります。保存せずに終了してもいいですか？", vbYesNo, "徒然Diary.NX") = vbNo Then e.Cancel = True
        End If
    End Sub

    Private Sub frmBrightDark_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub TrackBar_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged, TrackBar2.ValueChanged, TrackBar3.ValueChanged
        PreviewSub()
    End Sub

    Private Sub TsExit_Click(sender As Object, e As EventArgs) Handles TsExit.Click
        Me.Close()
    End Sub

    Private Sub TsSave_Click(sender As Object, e As EventArgs) Handles TsSave.Click
        ' The saved image is computed at full resolution from the original, using the same
        ' trackbar values the reduced preview showed.
        WkImage = AdjustFunction(SrcImage)
        picUpdate = True
        Me.Close()
    End Sub

    Private Sub TsOriginal_Click(sender As Object, e As EventArgs) Handles TsOriginal.Click
        ' Each assignment that changes a value raises ValueChanged, so the preview, labels and
        ' buttons refresh without an explicit PreviewSub call.
        TrackBar1.Value = 0
        TrackBar2.Value = 0
        TrackBar3.Value = 100
    End Sub

    Private Sub PreviewSub()
        Label1.Text = "コントラスト:" & TrackBar1.Value
        Label2.Text = "色合い:" & TrackBar2.Value & "°"
        Label3.Text = "ガンマ補正:" & (TrackBar3.Value / 100).ToString("0.00")
        ' 0, 0 and 100 are the neutral values, so both buttons are disabled exactly when the
        ' result would equal the original.
        Dim changed As Boolean = TrackBar1.Value <> 0 OrElse TrackBar2.Value <> 0 OrElse TrackBar3.Value <> 100
        TsSave.Enabled = changed
        TsOriginal.Enabled = changed
        If PrvImage IsNot Nothing Then PictureBox1.Image = AdjustFunction(PrvImage)
    End Sub

    ''' <summary>
    ''' 色合い（色相の回転）、コントラスト、ガンマ補正の順に画素ごとに調整した画像を返す
    ''' </summary>
    Private Function AdjustFunction(ByVal img As Image) As Bitmap
        ' Redrawing into a 32bpp ARGB bitmap fixes the byte layout at B, G, R, A per pixel
        ' whatever the source format, which the buffer loop below relies on.
        Dim bmp As New Bitmap(img.Width, img.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(img, 0, 0, img.Width, img.Height)
        End Using
        ' Contrast factor: 50 gives 1.5, 0 gives 1, and -100 gives 0, which maps every value to
        ' 128 (flat gray).
        Dim cf As Double = (100 + TrackBar1.Value) / 100
        Dim rad As Double = TrackBar2.Value * Math.PI / 180
        Dim c As Double = Math.Cos(rad), s As Double = Math.Sin(rad)
        ' Hue rotation matrix: at 0° (c = 1, s = 0) it is the identity, and each row sums to 1 at
        ' any angle, so grays stay gray while colours turn around them.
        Dim m(,) As Double = {{0.213 + c * 0.787 - s * 0.213, 0.715 - c * 0.715 - s * 0.715, 0.072 - c * 0.072 + s * 0.928},
                              {0.213 - c * 0.213 + s * 0.143, 0.715 + c * 0.285 + s * 0.14, 0.072 - c * 0.072 - s * 0.283},
                              {0.213 - c * 0.213 - s * 0.787, 0.715 - c * 0.715 + s * 0.715, 0.072 + c * 0.928 + s * 0.072}}
        Dim lut(255) As Byte                                             'コントラストとガンマの変換表
        For v As Integer = 0 To 255
            ' Contrast stretches each value around 128 and clamps it to 0–255, for example v = 200
            ' with factor 1.5 gives 236.
            Dim x As Double = Math.Max(0, Math.Min(255, (v - 128) * cf + 128))
            ' Gamma uses the exponent 100 / TrackBar3.Value, so 200 (gamma 2.00) gives 0.5 and
            ' brightens: x = 64 becomes 255 × √(64/255) ≈ 127.75, rounded to 128.
            lut(v) = CByte(Math.Round(255 * Math.Pow(x / 255, 100 / TrackBar3.Value)))
        Next
        ' The whole pixel buffer is copied out, edited in managed memory and copied back; with 4
        ' bytes per pixel the stride has no padding, so stepping by 4 visits every pixel.
        Dim data As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim buf(data.Stride * bmp.Height - 1) As Byte
        Marshal.Copy(data.Scan0, buf, 0, buf.Length)
        ' Hue is applied to the original R, G, B first and the lookup table (contrast, then gamma)
        ' to the result; the alpha byte at i + 3 is left as it was.
        For i As Integer = 0 To buf.Length - 4 Step 4
            Dim b As Integer = buf(i), gg As Integer = buf(i + 1), r As Integer = buf(i + 2)
            ' The matrix can push a channel outside 0–255, so it is clamped before indexing the
            ' 256-entry table.
            buf(i + 2) = lut(Math.Max(0, Math.Min(255, CInt(m(0, 0) * r + m(0, 1) * gg + m(0, 2) * b))))
            buf(i + 1) = lut(Math.Max(0, Math.Min(255, CInt(m(1, 0) * r + m(1, 1) * gg + m(1, 2) * b))))
            buf(i) = lut(Math.Max(0, Math.Min(255, CInt(m(2, 0) * r + m(2, 1) * gg + m(2, 2) * b))))
        Next
        Marshal.Copy(buf, 0, data.Scan0, buf.Length)
        ' The edited bytes must be copied back before UnlockBits, or the bitmap keeps its
        ' unadjusted pixels.
        bmp.UnlockBits(data)
        Return bmp
    End Function

    Private Sub TsOnePoint_MouseEnter(sender As Object, e As EventArgs) Handles TsOnePoint.MouseEnter
        ' The help window lives only while the pointer is over the button; MouseLeave disposes it.
        fmHelp = New frmHelp
        fmHelp.syoriLink = 11
        fmHelp.Show()
    End Sub

    Private Sub TsOnePoint_MouseLeave(sender As Object, e As EventArgs) Handles TsOnePoint.MouseLeave
        ' Checked because MouseLeave may arrive without a matching MouseEnter.
        If fmHelp IsNot Nothing Then fmHelp.Dispose()
        fmHelp = Nothing
    End Sub
End Class
