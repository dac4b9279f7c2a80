' Shows a table of editing shortcut keys in a window placed at the bottom-right corner of the
' primary screen's working area that fades in. The load handler applies the dark-mode colors,
' positions the window, fills two labels whose lines correspond one to one, and starts Timer2;
' closing restores the key-help controls on Form1.
Namespace TorbeRa.NX
Public Class frmHelp3
    Private Timer As Integer
    Private Sub frmHelp3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim darkModeObj As New TALNOREL_ClassLibrary.DarkMode
        darkModeObj.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        ' Starts fully transparent so the Tick handler can fade the window in.
        Opacity = 0.0#
        Location = New System.Drawing.Point(Screen.PrimaryScreen.WorkingArea.Right - Me.Width, Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height)
        BackColor = BaseLightColor
        ' Each line here, blank ones included, must line up with the same line of Label2.
        Label1.Text = "すべて選択" & vbCrLf &
         "切り取り" & vbCrLf &
         "コピー" & vbCrLf &
         "貼り付け" & vbCrLf & vbCrLf &
         "単語の先頭／末尾へ移動" & vbCrLf &
         "上の段落／下の段落へ移動" & vbCrLf &
         "行の先頭／末尾へ移動" & vbCrLf &
         "文書の先頭／末尾へ移動" & vbCrLf & vbCrLf &
         "一文字左／右まで選択" & vbCrLf &
         "一行上／下まで選択" & vbCrLf &
         "単語の先頭／末尾まで選択" & vbCrLf &
         "行の先頭／末尾まで選択" & vbCrLf &
         "段落の先頭／末尾まで選択" & vbCrLf &
         "文書の先頭／末尾まで選択" & vbCrLf & vbCrLf &
         "ｶｰｿﾙの左／右の単語を削除"

        Label2.Text = "Ctrl+A" & vbCrLf &
         "Ctrl+X" & vbCrLf &
         "Ctrl+C" & vbCrLf &
         "Ctrl+V" & vbCrLf & vbCrLf &
         "Ctrl+←／→" & vbCrLf &
         "Ctrl+↑／↓" & vbCrLf &
         "Home／End" & vbCrLf &
         "Ctrl+Home／End" & vbCrLf & vbCrLf &
         "Shift+←／→" & vbCrLf &
         "Shift+↑／↓" & vbCrLf &
         "Ctrl+Shift+←／→" & vbCrLf &
         "Shift+Home／End" & vbCrLf &
         "Ctrl+Shift+↑／↓" & vbCrLf &
         "Ctrl+Shift+Home／End" & vbCrLf & vbCrLf &
         "Ctrl+Bksp／Del"

        Timer2.Interval = 25
        Timer2.Enabled = True
        Timer = 0
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' With 25 ms ticks and a 0.025 step, opacity rises from 0 to 0.975 over 40 ticks, about
        ' one second, and the timer stops there.
        Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then
            Timer2.Enabled = False
        End If
    End Sub


    Private Sub frmHelp3_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Re-enables Form1's key-help menu item and clears its toolbar check as this window
        ' closes.
        Form1.mnKeyHelp.Enabled = True
        Form1.tsKeyHelp.Checked = False
        Dispose()
    End Sub
End Class
End Namespace
