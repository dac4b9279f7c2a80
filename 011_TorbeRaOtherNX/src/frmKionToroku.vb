''' <summary>
''' お天気の環境設定（frmWeather の TsTool から開く）：気温の単位、季節ごとの気温の範囲、
''' お天気マーククリックで閉じるかどうか。開いている frmWeather（Module1.fmWeather）の値を編集し、
''' 登録するとその値とレジストリ（splWeather の KionTani / KionLHLimit / MarkClick）を更新する
''' </summary>
Public Class frmKionToroku
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both radio buttons sit directly on the form, so checking one clears the other.
    ''' </summary>
    Friend WithEvents RadioButton1 As New RadioButton With {.Text = "摂氏（℃）", .AutoSize = True}
    Friend WithEvents RadioButton2 As New RadioButton With {.Text = "華氏（°F）", .AutoSize = True}
    Friend WithEvents CheckBox1 As New CheckBox With {.Text = "お天気マークをクリックしたら登録してウィンドウを閉じる", .AutoSize = True}
    ''' <summary>
    ''' Index 0 to 3 means spring, summer, autumn and winter, matching fmWeather's KionL/HLimit1 to
    ''' 4.
    ''' </summary>
    Friend KionL(3) As NumericUpDown
    Friend KionH(3) As NumericUpDown
    Friend WithEvents OkBtn As New Button With {.Text = "登録"}
    Friend WithEvents CancelBtn As New Button With {.Text = "キャンセル"}

    Public Sub New()
        Me.Text = "お天気の環境設定"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 280)
        Me.Font = New Font("メイリオ", 9)
        RadioButton1.Location = New Point(16, 12)
        RadioButton2.Location = New Point(150, 12)
        Dim season() As String = {"春（3～5月）", "夏（6～8月）", "秋（9～11月）", "冬（12～2月）"}
        For i As Integer = 0 To 3
            Me.Controls.Add(New Label With {.Text = season(i), .Location = New Point(16, 52 + i * 34), .AutoSize = True})
            ' The -100 to 150 range allows limits in either Celsius or Fahrenheit.
            KionL(i) = New NumericUpDown With {.Minimum = -100, .Maximum = 150, .Location = New Point(150, 48 + i * 34), .Width = 70}
            Me.Controls.Add(New Label With {.Text = "～", .Location = New Point(226, 52 + i * 34), .AutoSize = True})
            KionH(i) = New NumericUpDown With {.Minimum = -100, .Maximum = 150, .Location = New Point(250, 48 + i * 34), .Width = 70}
            Me.Controls.Add(KionL(i))
            Me.Controls.Add(KionH(i))
        Next
        CheckBox1.Location = New Point(16, 190)
        OkBtn.SetBounds(220, 236, 80, 28)
        CancelBtn.SetBounds(308, 236, 80, 28)
        Me.Controls.AddRange(New Control() {RadioButton1, RadioButton2, CheckBox1, OkBtn, CancelBtn})
        Me.AcceptButton = OkBtn
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmKionToroku_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' KionTani 0 means Celsius; any other value shows Fahrenheit.
        RadioButton1.Checked = (fmWeather.KionTani = 0)
        RadioButton2.Checked = (fmWeather.KionTani <> 0)
        CheckBox1.Checked = fmWeather.MarkClick
        ' The limits are flattened into low/high pairs. Season i reads v(i*2) and v(i*2+1); for
        ' example, autumn (i = 2) takes v(4) and v(5).
        Dim v() As Integer = {fmWeather.KionLLimit1, fmWeather.KionHLimit1, fmWeather.KionLLimit2, fmWeather.KionHLimit2,
                              fmWeather.KionLLimit3, fmWeather.KionHLimit3, fmWeather.KionLLimit4, fmWeather.KionHLimit4}
        For i As Integer = 0 To 3
            KionL(i).Value = v(i * 2)
            KionH(i).Value = v(i * 2 + 1)
        Next
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        For i As Integer = 0 To 3
            ' Every season is checked before anything is written, so an equal or inverted pair
            ' changes neither fmWeather nor the registry.
            If KionL(i).Value >= KionH(i).Value Then
                MsgBox("気温の範囲は、下限を上限より小さくして下さい", MsgBoxStyle.Information, "徒然Diary.NX")
                Exit Sub
            End If
        Next
        With fmWeather
            ' Fahrenheit is stored as 1.
            .KionTani = If(RadioButton1.Checked, 0, 1)
            .MarkClick = CheckBox1.Checked
            .KionLLimit1 = KionL(0).Value : .KionHLimit1 = KionH(0).Value
            .KionLLimit2 = KionL(1).Value : .KionHLimit2 = KionH(1).Value
            .KionLLimit3 = KionL(2).Value : .KionHLimit3 = KionH(2).Value
            .KionLLimit4 = KionL(3).Value : .KionHLimit4 = KionH(3).Value
            SaveSetting("TorbeRa.NP", "splWeather", "KionTani", CStr(.KionTani))
            SaveSetting("TorbeRa.NP", "splWeather", "MarkClick", CStr(.MarkClick))
            ' Saved as eight slash-separated numbers in L1,H1,…,L4,H4 order, for example
            ' "10/25/20/35/5/22/-5/12".
            SaveSetting("TorbeRa.NP", "splWeather", "KionLHLimit", String.Join("/", New Integer() {.KionLLimit1, .KionHLimit1, .KionLLimit2, .KionHLimit2, .KionLLimit3, .KionHLimit3, .KionLLimit4, .KionHLimit4}))
        End With
        ' Closes without a DialogResult; the caller sees the new values directly on fmWeather.
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub
End Class
