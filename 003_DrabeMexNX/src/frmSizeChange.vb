''' <summary>
''' 取り込む写真のサイズ（0:オリジナル 1:1024 2:1536 3:2048）とコメントを指定する。
''' 呼び出し側が ShowDialog し、閉じた後に sizeSwLink（99 = 取り消し）と strCommentink を読む。
''' DispOnlyLink = True のときは表示のみ。
''' </summary>
Public Class frmSizeChange
    Inherits Form

    ''' <summary>
    ''' The caller sets the Link fields before ShowDialog; Load reads them.
    ''' </summary>
    Public DispOnlyLink As Boolean
    Public CommentTypeLink As Boolean       'True:記念写真のコメント（複数行） False:フォトフレーム（1行）
    Public CommentDataLink As String
    Public PhotoImageLink As Image
    ''' <summary>
    ''' On input this selects the starting radio (0 to 3, any other value picks 0); on output it
    ''' holds the chosen index, or 99 if the form was not closed with OK.
    ''' </summary>
    Public sizeSwLink As Integer
    ''' <summary>
    ''' Set to CommentDataLink on load and replaced with the escaped text only by OK.
    ''' </summary>
    Public strCommentink As String

    Friend WithEvents PictureBox1 As New PictureBox
    ''' <summary>
    ''' Four radios, indexed by the size option.
    ''' </summary>
    Friend RadioButton1() As RadioButton
    Friend WithEvents TextBox1 As New TextBox
    Friend WithEvents OkBtn As New Button
    Friend WithEvents CancelBtn As New Button

    Public Sub New()
        Me.Text = "写真のサイズとコメント"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(440, 420)
        Me.KeyPreview = True
        PictureBox1.SetBounds(10, 10, 420, 240)
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.BackColor = Color.Black
        Me.Controls.Add(PictureBox1)
        ' ReDim (3) gives four elements, 0 to 3, laid out 105 px apart.
        ReDim RadioButton1(3)
        For i As Integer = 0 To 3
            RadioButton1(i) = New RadioButton With {.AutoSize = True, .Location = New Point(10 + i * 105, 258)}
            Me.Controls.Add(RadioButton1(i))
        Next
        TextBox1.SetBounds(10, 288, 420, 80)
        Me.Controls.Add(TextBox1)
        OkBtn.SetBounds(230, 380, 95, 30) : OkBtn.Text = "取り込む"
        CancelBtn.SetBounds(335, 380, 95, 30) : CancelBtn.Text = "キャンセル"
        Me.Controls.Add(OkBtn)
        Me.Controls.Add(CancelBtn)
        ' Enter triggers OK and Esc triggers Cancel.
        Me.AcceptButton = OkBtn
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmSizeChange_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = PhotoImageLink
        Dim sizeName() As String = {"オリジナル", "1024", "1536", "2048"}
        For i As Integer = 0 To 3
            '指定サイズに収めた場合の大きさ（縮小のみ）
            Dim XX As Integer = Choose(i + 1, 0, 1024, 1536, 2048)
            Dim w As Integer = PhotoImageLink.Width, h As Integer = PhotoImageLink.Height
            ' Images are only shrunk: the long side becomes the limit and the other side is scaled
            ' and truncated by Int, e.g. 4000×3000 at 1024 gives 1024×768, while 800×600 is left
            ' as is.
            If XX > 0 AndAlso Math.Max(w, h) > XX Then
                If w > h Then h = Int(XX * h / w) : w = XX Else w = Int(XX * w / h) : h = XX
            End If
            RadioButton1(i).Text = sizeName(i) & vbCrLf & w & "×" & h
            RadioButton1(i).Enabled = Not DispOnlyLink
        Next
        ' An out-of-range incoming value selects option 0.
        RadioButton1(IIf(sizeSwLink >= 0 AndAlso sizeSwLink <= 3, sizeSwLink, 0)).Checked = True
        TextBox1.Multiline = CommentTypeLink
        TextBox1.ScrollBars = IIf(CommentTypeLink, ScrollBars.Vertical, ScrollBars.None)
        TextBox1.Height = 80
        TextBox1.Text = CommentDataLink
        TextBox1.ReadOnly = DispOnlyLink
        OkBtn.Visible = Not DispOnlyLink
        CancelBtn.Text = IIf(DispOnlyLink, "閉じる", "キャンセル")
        ' Set after the radio has been chosen, so 99 only marks cancellation; OkBtn_Click
        ' overwrites it.
        sizeSwLink = 99             '取り込むボタン以外で閉じた時は取り消し
        strCommentink = CommentDataLink
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        For i As Integer = 0 To 3
            ' The radios share one container, so only one is checked and its index is taken.
            If RadioButton1(i).Checked Then sizeSwLink = i
        Next
        '区切り文字に使われる文字は全角にする（記念写真は frmComment、フォトフレームは frmComment2 と同じ）
        Dim cmt As String = TextBox1.Text.Replace("/", "／").Replace("&", "＆").Replace("<", "＜").Replace(">", "＞")
        If CommentTypeLink Then cmt = cmt.Replace("|", "｜").Replace("\", "￥").Replace("@", "＠").Replace("%", "％").Replace("#", "♯").Replace("?", "？")
        strCommentink = cmt
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub
End Class
