''' <summary>
''' バイオリズム（身体 23日、感情 28日、知性 33日の周期）を、生年月日から基準日の前後各15日について
''' グラフ表示する。生年月日はレジストリ（Biorhythm / BirthDay）に保存する
''' </summary>
Public Class frmBiorhythm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changing either picker raises DateTimePicker_ValueChanged, which saves the birth date and
    ''' redraws.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As New DateTimePicker With {.Format = DateTimePickerFormat.Short}   '生年月日
    Friend WithEvents DateTimePicker2 As New DateTimePicker With {.Format = DateTimePickerFormat.Short}   '基準日
    Friend WithEvents PictureBox1 As New PictureBox With {.BackColor = Color.White}
    Friend Label1 As New Label With {.AutoSize = True}
    Friend WithEvents CloseBtn As New Button With {.Text = "閉じる"}

    ''' <summary>周期（日）と線の色：身体、感情、知性</summary>
    Private ReadOnly Cycle() As Integer = {23, 28, 33}
    ''' <summary>
    ''' Index i in Cycle, CycleName and CycleColor describes the same rhythm.
    ''' </summary>
    Private ReadOnly CycleName() As String = {"身体", "感情", "知性"}
    Private ReadOnly CycleColor() As Color = {Color.Blue, Color.Red, Color.Green}

    ''' <summary>
    ''' All controls are created and placed in code; the graph area is 616×280 px.
    ''' </summary>
    Public Sub New()
        Me.Text = "バイオリズム"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 400)
        Me.Font = New Font("メイリオ", 9)
        Me.Controls.Add(New Label With {.Text = "生年月日", .Location = New Point(12, 15), .AutoSize = True})
        DateTimePicker1.SetBounds(80, 12, 130, 24)
        Me.Controls.Add(New Label With {.Text = "基準日", .Location = New Point(230, 15), .AutoSize = True})
        DateTimePicker2.SetBounds(290, 12, 130, 24)
        PictureBox1.SetBounds(12, 48, 616, 280)
        Label1.Location = New Point(12, 336)
        CloseBtn.SetBounds(548, 362, 80, 28)
        Me.Controls.AddRange(New Control() {DateTimePicker1, DateTimePicker2, PictureBox1, Label1, CloseBtn})
        ' Esc closes the form through CloseBtn.
        Me.CancelButton = CloseBtn
    End Sub

    ''' <summary>生年月日から d までの日数による周期 n の値（-100～100）</summary>
    Public Function BiorhythmValue(ByVal birth As Date, ByVal d As Date, ByVal n As Integer) As Integer
        ' Value is 100·sin(2π·days/n), rounded, with time of day dropped. For example, with n =
        ' 28: 7 days gives 100, 14 days gives 0 and 21 days gives -100.
        Return CInt(Math.Round(100 * Math.Sin(2 * Math.PI * (d.Date - birth.Date).TotalDays / n)))
    End Function

    Private Sub frmBiorhythm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reads the saved birth date, falling back to 1980/01/01. Setting both pickers here also
        ' raises their ValueChanged handler.
        DateTimePicker1.Value = CDate(GetSetting("TorbeRa.NP", "Biorhythm", "BirthDay", "1980/01/01"))
        DateTimePicker2.Value = Today
        Call ValueDispSub()
    End Sub

    Private Sub DateTimePicker_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged
        ' Saves on every change to either picker, including base-date changes, in yyyy/MM/dd form
        ' so CDate can read it back.
        SaveSetting("TorbeRa.NP", "Biorhythm", "BirthDay", DateTimePicker1.Value.ToString("yyyy/MM/dd"))
        Call ValueDispSub()
        PictureBox1.Invalidate()
    End Sub

    Private Sub ValueDispSub()
        ' Label text is the base date followed by each rhythm's value on that date.
        Dim s As String = DateTimePicker2.Value.ToString("yyyy/MM/dd") & "　"
        For i As Integer = 0 To 2
            s &= CycleName(i) & "：" & BiorhythmValue(DateTimePicker1.Value, DateTimePicker2.Value, Cycle(i)) & "　"
        Next
        Label1.Text = s
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Dim g As Graphics = e.Graphics
        Dim w As Integer = PictureBox1.Width, h As Integer = PictureBox1.Height
        ' The width is split into 30 steps for 31 daily points. amp leaves a 10 px margin, so with
        ' h = 280, mid = 140 and a value of 100 plots at y = 10.
        Dim dx As Single = CSng(w / 30), mid As Single = CSng(h / 2), amp As Single = CSng(h / 2 - 10)
        g.DrawLine(Pens.Gray, 0, mid, w, mid)                           '0の線
        ' The base date is point k = 15, the centre column.
        g.DrawLine(Pens.Orange, 15 * dx, 0, 15 * dx, h)                  '基準日
        For i As Integer = 0 To 2
            Dim pts(30) As PointF
            For k As Integer = 0 To 30
                ' k - 15 runs from -15 to +15 days around the base date.
                Dim d As Date = DateTimePicker2.Value.AddDays(k - 15)
                pts(k) = New PointF(k * dx, mid - amp * BiorhythmValue(DateTimePicker1.Value, d, Cycle(i)) / 100.0F)
            Next
            Using p As New Pen(CycleColor(i), 2)
                g.DrawLines(p, pts)
            End Using
            ' Legend labels are drawn in each line's colour, 50 px apart along the top.
            g.DrawString(CycleName(i), Me.Font, New SolidBrush(CycleColor(i)), 4 + i * 50, 4)
        Next
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
