Namespace TorbeRa.NX
''' <summary>
''' 初めての起動時（StartUp/fldCheck1 = 0）に表示する案内。日記の保存先を示し、閉じると
''' fldCheck1 を 1 にして次回からは表示しない。
''' </summary>
Public Class FrmStartup
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As Label
    Friend WithEvents CloseBtn As Button

    Public Sub New()
        Label1 = New Label With {.Location = New Point(16, 16), .Size = New Size(480, 110)}
        CloseBtn = New Button With {.Location = New Point(196, 136), .Size = New Size(120, 28), .Text = "閉じる", .Name = "CloseBtn"}
        Me.Controls.AddRange(New Control() {Label1, CloseBtn})
        Me.ClientSize = New Size(512, 176)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "徒然Diary.NXへようこそ"
        ' Enter closes the form through CloseBtn, which also runs the FormClosed handler below.
        Me.AcceptButton = CloseBtn
    End Sub

    Private Sub FrmStartup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Colour and text are set in Load, so they use the values of BaseLightColor and TRZR_Path
        ' at the time the form opens.
        Me.BackColor = BaseLightColor
        Label1.Text = "徒然Diary.NXをご利用いただきありがとうございます。" & vbCrLf & vbCrLf &
                      "日記のデータは次のフォルダに保存されます。" & vbCrLf & "　" & TRZR_Path & vbCrLf & vbCrLf &
                      "保存先は「環境設定」の「基本」タブで変更できます。"
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handled on FormClosed rather than on the button, so any way of closing marks the guide as
    ''' seen, both in memory and in the stored setting.
    ''' </summary>
    Private Sub FrmStartup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        fldCheck1 = 1
        SaveSetting("TorbeRa.NP", "StartUp", "fldCheck1", "1")
    End Sub
End Class
End Namespace
