' Edits the photo viewer's slideshow settings: the display interval, the fade state and the
' comment-slide option. Load copies the current shared values into the controls and only then sets
' loadSw, so any later change event enables the update button. Updating writes the values with
' SaveSetting, calls RegistryGetSub2, repaints the owner and closes, and closing with changes not
' yet saved asks for confirmation.
Imports TALNOREL_ClassLibrary

Public Class frmTool
    Dim loadSw As Boolean = False

    Private Sub frmTool_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(Cursor.Position.X - Me.Width / 2, Cursor.Position.Y - Me.Height - 20 * perDPIY)
        Call CornerRoundSub(Me)
        CheckBox1.Checked = CmtSlide

        CheckBox2.CheckState = fadeFlag
        kosinBtn.Enabled = False
        Combo1.Items.Clear()
        ' Offers display intervals from 3 to 30, added as strings.
        For i As Integer = 3 To 30
            Combo1.Items.Add(CStr(i))
        Next
        Combo1.Text = CStr(dispCycle)
        ' This is set last because the assignments above can raise the change handlers, and until
        ' this point those handlers leave kosinBtn disabled.
        loadSw = True
    End Sub
    Public Sub frmTool_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As New Gradation
        g.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub
    Private Sub endBtn_Click(sender As System.Object, e As System.EventArgs) Handles endBtn.Click
        ' An enabled kosinBtn serves as the flag for changes that have not been saved.
        If kosinBtn.Enabled = True Then
            If MsgBox("更新されていない設定があります。終了してもいいですか？", MsgBoxStyle.YesNo, "徒然Diary.NX") = vbNo Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    Private Sub kosinbtn_Click(sender As System.Object, e As System.EventArgs) Handles kosinBtn.Click
        Call SaveSetting("TorbeRa.NP", "PhotoViewer", "dispCycle", Me.Combo1.Text)
        Call SaveSetting("TorbeRa.NP", "PhotoViewer", "fadeFlag", CStr(CheckBox2.CheckState))
        Call SaveSetting("TorbeRa.NP", "PhotoViewer", "CmtSlide", CStr(CheckBox1.Checked))
        Call RegistryGetSub2()

        kosinBtn.Enabled = False

        ' The dialog must have a Form1 as its Owner, or this line fails before Close runs.
        CType(Me.Owner, Form1).Invalidate()

        Me.Close()
    End Sub

    Private Sub combo1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        If loadSw = True Then kosinBtn.Enabled = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If loadSw = True Then kosinBtn.Enabled = True
    End Sub

    Private Sub CheckBox2_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckStateChanged
        If loadSw = True Then kosinBtn.Enabled = True
    End Sub
End Class
