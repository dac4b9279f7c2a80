''' <summary>
''' Shows a help popup above the mouse cursor that fades in and closes when it or its label is
''' clicked. Load positions the form, fills the label and starts Timer2. Each tick raises the
''' opacity, while Paint draws the picture box's image stretched over the whole form, with white
''' made transparent.
''' </summary>
Public Class frmHelp
    Dim Timer As Integer
    Private Sub frmHelp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        ' The form's bottom edge sits 8 pixels above the cursor, and its left edge sits 180 pixels
        ' times perDPIX to the cursor's left.
        Me.Location = New Point(Cursor.Position.X - 180 * perDPIX, Cursor.Position.Y - Me.Height - 8)
        Me.BackColor = Color.White
        PictureBox1.BackColor = Color.White
        Me.TransparencyKey = Me.BackColor
        Label2.BorderStyle = BorderStyle.None

        Label2.Text = ""
        Label2.Text = Label2.Text & "◆記念写真とフォトフレームに掲載した写真のビューアです。印刷､スライドショーなどの機能もついています｡" & vbCrLf
        Label2.Text = Label2.Text & "◆マウスホイールを操作してズームイン、ズームアウトすることができます｡" & vbCrLf
        Label2.Text = Label2.Text & "◆マウスでドラッグして拡大した写真の表示範囲を変えることができます｡" & vbCrLf
        Label2.Text = Label2.Text & "◆スライドショー機能では指定間隔で写真が切り替わります｡" & vbCrLf
        Label2.Text = Label2.Text & "◆印刷機能にはプレビュー､ページ設定機能も付属しています。" & vbCrLf
        Label2.Text = Label2.Text & "◆90度単位で縦横変換することができます。（殆どお遊びです）" & vbCrLf

        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' Timer counts ticks and opacity is Timer times 0.025, so the first tick gives 0 and the
        ' 40th tick (Timer 39) gives 0.975, after which the timer stops; 40 ticks at 25 ms take
        ' about one second.
        Me.Opacity = Timer * 0.025
        Timer = Timer + 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub frmHelp1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics
        g = e.Graphics
        g.DrawImage(PictureBox1.Image, 0, 0, Me.Width, Me.Height)
    End Sub

    Private Sub Label2_Click(sender As Object, e As System.EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub frmHelp_Click(sender As Object, e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub
End Class
