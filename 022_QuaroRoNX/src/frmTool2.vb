''' <summary>
''' Dialog for editing the shared picture display limit PicDispMaxKensu. On load it places itself
''' above the cursor, fills the spinner from that value and disables the update button. LoadSw
''' becomes True only once the form is shown, so only later spinner changes enable updating.
''' Updating saves the value to the settings store, reads it back into the shared variable and
''' closes.
''' </summary>
Friend Class frmTool2
    Dim LoadSw As Boolean = False
    Private Sub frmTool2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'レイアウト設定
        Dim myDarkMode As New TALNOREL_ClassLibrary.DarkMode
        myDarkMode.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)

        ' Centres the form on the cursor with its bottom edge 20 scaled pixels above it; cursor
        ' (500,400), size 300x200, perDPIY 1 gives (350,180).
        Me.Location = New Point(Cursor.Position.X - Me.Width / 2, Cursor.Position.Y - Me.Height - 20 * perDPIY)
        With Me
            Call CornerRoundSub(Me)
            ' This can raise ValueChanged, but LoadSw is still False, so kosinBtn stays disabled.
            Me.NumericUpDown1.Value = PicDispMaxKensu
            kosinBtn.Enabled = False
        End With
    End Sub
    Public Sub frmTool2_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim myGradation As New TALNOREL_ClassLibrary.Gradation
        With Me
            myGradation.ControlGradation(Me, e.Graphics, BaseMiddleColor2, BaseLightColor, SystemColors.Control, 1)
        End With
    End Sub
    Private Sub frmTool2_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        LoadSw = True
    End Sub
    Private Sub frmTool2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub endBtn_Click(sender As Object, e As EventArgs) Handles endBtn.Click
        ' An enabled update button means the spinner holds an unsaved change; answering No keeps
        ' the form open.
        If kosinBtn.Enabled = True Then
            If MsgBox("更新されていない設定があります。終了してもいいですか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX") = MsgBoxResult.No Then Exit Sub
        End If

        Me.Close()
    End Sub
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If LoadSw = True Then
            kosinBtn.Enabled = True
        End If
    End Sub
    Private Sub kosinbtn_Click(sender As Object, e As EventArgs) Handles kosinBtn.Click
        SaveSetting("TorbeRa.NP", "SearchView", "PicDispMaxKensu", Me.NumericUpDown1.Value)
        ' The shared value is reread from the store just written, so it matches the saved setting.
        PicDispMaxKensu = GetSetting("TorbeRa.NP", "SearchView", "PicDispMaxKensu", "")
        Me.Close()
    End Sub
End Class
