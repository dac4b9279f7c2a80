'***************************************************************************
'   ワンポイントヘルプ（吹き出し）
'   マウスカーソルの下に表示し、クリックするかカーソルが離れると閉じる
'***************************************************************************
Public Class frmHelp

    Private Sub frmHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the balloon 10 pixels below the cursor and centres it horizontally on the cursor:
        ' with a width of 300 and the cursor at X 500, Left becomes 350.
        Me.Top = Cursor.Position.Y + 10
        Me.Left = CInt(Cursor.Position.X - Me.Width / 2)

        Label1.Text = "★徒然メモはフォルダに分けたメモを書きためる機能です。"
        Label2.Text = "★左のツリーを右クリックすると、フォルダやメモの追加・名前の変更・削除、起動時に開くメモの設定ができます。" & vbCrLf &
                      "★フォルダやメモはドラッグして別のフォルダに移せます。" & vbCrLf &
                      "★メモの中を右クリックすると、コピー・貼り付け、写真の貼り付け、フォント、段落番号、日付・時刻の挿入ができます。" & vbCrLf &
                      "★メモは切り替えた時、閉じた時、設定した間隔で自動的に保存されます。"

        '一定時間マウスが離れていれば閉じる
        Timer1.Interval = 500
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim r As Rectangle = Me.Bounds
        ' The bounds grow by 20 pixels above and below. The 10-pixel gap between the cursor and
        ' the balloon's top therefore still counts as inside, so the balloon does not close at
        ' once.
        r.Inflate(0, 20)
        If Not r.Contains(Cursor.Position) Then
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub

    Private Sub frmHelp_Click(sender As Object, e As EventArgs) Handles MyBase.Click, Label1.Click, Label2.Click
        Me.Close()
    End Sub

End Class
