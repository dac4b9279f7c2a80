Namespace TorbeRa.NX
''' <summary>
''' 記念日・予定表タブ（TabPage_Memorial）の設定。表示期間（intNisuS4/intNisuE4）、スクロール位置
''' （posiFlag4）、完了分を隠す（KanryoFlag4）、予定のない日も表示（NoDataFlag4）、祝日・記念日の表示
''' （iwaiDispSw/kinenDispSw）、予定のソフト（ScheduleSoft）を保存し、registrySub で読み直して表を作り直す。
''' </summary>
Public Class frmConfiguration5
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericS As NumericUpDown
    Friend WithEvents NumericE As NumericUpDown
    Friend WithEvents CheckPosi As CheckBox
    Friend WithEvents CheckKanryo As CheckBox
    Friend WithEvents CheckNoData As CheckBox
    Friend WithEvents CheckIwai As CheckBox
    Friend WithEvents CheckKinen As CheckBox
    Friend WithEvents RadioMyPlan As RadioButton
    Friend WithEvents RadioMySchedule As RadioButton
    Friend WithEvents tsSave As Button
    Friend WithEvents tsExit As Button

    ''' <summary>
    ''' Rows are stacked by y and Apply starts disabled. The period is limited to 365 days back
    ''' (NumericS, -365 to 0) and 365 days ahead (NumericE, 0 to 365).
    ''' </summary>
    Public Sub New()
        Dim y As Integer = 14
        Me.Controls.Add(New Label With {.Location = New Point(14, y + 3), .AutoSize = True, .Text = "表示期間（今日から）"})
        NumericS = New NumericUpDown With {.Location = New Point(170, y), .Size = New Size(60, 23), .Minimum = -365, .Maximum = 0, .Name = "NumericS"}
        Me.Controls.Add(New Label With {.Location = New Point(234, y + 3), .AutoSize = True, .Text = "日～"})
        NumericE = New NumericUpDown With {.Location = New Point(270, y), .Size = New Size(60, 23), .Minimum = 0, .Maximum = 365, .Name = "NumericE"}
        Me.Controls.Add(New Label With {.Location = New Point(334, y + 3), .AutoSize = True, .Text = "日"})
        y += 34
        CheckPosi = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "最後の行までスクロールする", .Name = "CheckPosi"}
        y += 28
        CheckKanryo = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "完了した予定は表示しない", .Name = "CheckKanryo"}
        y += 28
        CheckNoData = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "予定のない日も表示する", .Name = "CheckNoData"}
        y += 28
        CheckIwai = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "祝日を表示する", .Name = "CheckIwai"}
        y += 28
        CheckKinen = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "記念日を表示する", .Name = "CheckKinen"}
        y += 32
        RadioMyPlan = New RadioButton With {.Location = New Point(14, y), .AutoSize = True, .Text = "MyPlanの予定", .Name = "RadioMyPlan"}
        RadioMySchedule = New RadioButton With {.Location = New Point(170, y), .AutoSize = True, .Text = "MyScheduleの予定", .Name = "RadioMySchedule"}
        y += 36
        tsSave = New Button With {.Location = New Point(170, y), .Size = New Size(88, 28), .Text = "適用", .Name = "tsSave", .Enabled = False}
        tsExit = New Button With {.Location = New Point(262, y), .Size = New Size(88, 28), .Text = "閉じる", .Name = "tsExit"}
        Me.Controls.AddRange(New Control() {NumericS, NumericE, CheckPosi, CheckKanryo, CheckNoData, CheckIwai, CheckKinen, RadioMyPlan, RadioMySchedule, tsSave, tsExit})
        Me.ClientSize = New Size(366, y + 40)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "記念日・予定表の設定"
        Me.CancelButton = tsExit
    End Sub

    Private Sub frmConfiguration5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = BaseMiddleColor2
        ' Stored day counts are clamped into each control's range because assigning a Value
        ' outside Minimum..Maximum throws. For example, intNisuS4 = -400 shows as -365, and a
        ' later Apply writes -365.
        NumericS.Value = Math.Max(NumericS.Minimum, Math.Min(NumericS.Maximum, intNisuS4))
        NumericE.Value = Math.Max(NumericE.Minimum, Math.Min(NumericE.Maximum, intNisuE4))
        ' posiFlag4, KanryoFlag4, iwaiDispSw and kinenDispSw count as on only when equal to 1,
        ' while NoDataFlag4 counts any nonzero value as on.
        CheckPosi.Checked = (posiFlag4 = 1)
        CheckKanryo.Checked = (KanryoFlag4 = 1)
        CheckNoData.Checked = (NoDataFlag4 <> 0)
        CheckIwai.Checked = (iwaiDispSw = 1)
        CheckKinen.Checked = (kinenDispSw = 1)
        ' If ScheduleSoft is neither 0 nor 1, neither radio button is checked, and Apply then
        ' writes 0 because only RadioMySchedule maps to 1.
        RadioMyPlan.Checked = (ScheduleSoft = 0)
        RadioMySchedule.Checked = (ScheduleSoft = 1)
        ' Disabling Apply last undoes any enabling caused by the ValueChanged events that the
        ' Value assignments above raise.
        tsSave.Enabled = False
    End Sub

    Private Sub Changed(sender As Object, e As EventArgs) Handles NumericS.ValueChanged, NumericE.ValueChanged, CheckPosi.Click,
            CheckKanryo.Click, CheckNoData.Click, CheckIwai.Click, CheckKinen.Click, RadioMyPlan.Click, RadioMySchedule.Click
        ' Unlike the Click events, NumericUpDown.ValueChanged also fires on programmatic changes,
        ' so the Visible test limits enabling Apply to changes made while the dialog is on screen.
        If Me.Visible Then tsSave.Enabled = True
    End Sub

    Private Sub tsSave_Click(sender As Object, e As EventArgs) Handles tsSave.Click
        ' The controls have no decimal places, so CInt only converts the Decimal; both counts go
        ' to the StartUp section as plain integers.
        SaveSetting("TorbeRa.NP", "StartUp", "intNisuS4", CInt(NumericS.Value).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "intNisuE4", CInt(NumericE.Value).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "posiFlag4", IIf(CheckPosi.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "StartUp", "KanryoFlag4", IIf(CheckKanryo.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "StartUp", "NoDataFlag4", IIf(CheckNoData.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "StartUp", "iwaiDispSw", IIf(CheckIwai.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "StartUp", "kinenDispSw", IIf(CheckKinen.Checked, "1", "0"))
        ' ScheduleSoft is 1 for MySchedule and 0 otherwise.
        SaveSetting("TorbeRa.NP", "StartUp", "ScheduleSoft", IIf(RadioMySchedule.Checked, "1", "0"))
        ' The globals are reloaded from the saved settings first, then the schedule table is
        ' rebuilt from them; swapping these two calls would redraw with the old values.
        registrySub()
        ScheduleDispSub()
        tsSave.Enabled = False
        Me.Close()
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Me.Close()
    End Sub
End Class
End Namespace
