''' <summary>
''' ワンポイントヘルプ（写真の取り込み）。マウスポインターが[?]ボタンにある間だけ表示する。
''' </summary>
Public Class frmHelp
    Inherits Form

    ''' <summary>
    ''' The label fills the form, so a click anywhere on the help closes it.
    ''' </summary>
    Friend WithEvents Label1 As New Label

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.TopMost = True
        ' Manual positioning lets Load place the form next to the pointer.
        Me.StartPosition = FormStartPosition.Manual
        Me.BackColor = Color.LightYellow
        Me.ClientSize = New Size(420, 150)
        Label1.Dock = DockStyle.Fill
        Label1.Padding = New Padding(8)
        Label1.Text = "◆左のツリーで写真のあるフォルダをクリックすると、写真が一覧表示されます。" & vbCrLf &
                      "◆写真の下の左ボタンで取り込む写真を選択（解除）します。右ボタンでサイズとコメントを修正します。" & vbCrLf &
                      "◆取り込みサイズは[取り込み条件]で指定します。「サイズ指定」では写真ごとにサイズとコメントを指定できます。" & vbCrLf &
                      "◆選択が終わったら[保存]ボタンで取り込みます。"
        Me.Controls.Add(Label1)
    End Sub

    Private Sub frmHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The right edge sits 20 px right of the pointer and the top 20 px below it. With no
        ' border the width is 420, so a pointer at (500, 300) gives (100, 320).
        Me.Location = New Point(Cursor.Position.X - Me.Width + 20, Cursor.Position.Y + 20)
    End Sub

    ''' <summary>
    ''' Clicking the text closes the form.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Me.Close()
    End Sub
End Class
