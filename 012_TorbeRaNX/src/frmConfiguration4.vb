Namespace TorbeRa.NX
''' <summary>
''' マイフレーズリーダ（MyPhrasePage）の設定。MyPhrase/Order, Interval, Font, fontName6, fontSize6,
''' Fade, Title, Position, Grid, AutoSlide を保存し、registrySub で読み直してリーダを初期化し直す。
''' </summary>
Public Class frmConfiguration4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only user actions change the settings shown; Load fills every control from the current
    ''' globals, and Apply is the only path that writes anything back.
    ''' </summary>
    Friend WithEvents ComboOrder As ComboBox
    Friend WithEvents ComboInterval As ComboBox
    Friend WithEvents CheckFont As CheckBox
    Friend WithEvents fontBtn As Button
    Friend WithEvents TextFont As TextBox
    Friend WithEvents CheckFade As CheckBox
    Friend WithEvents CheckTitle As CheckBox
    Friend WithEvents CheckPos As CheckBox
    Friend WithEvents CheckGrid As CheckBox
    Friend WithEvents CheckAutoSlide As CheckBox
    Friend WithEvents tsSave As Button
    Friend WithEvents tsExit As Button
    ''' <summary>
    ''' Working copy of the unified font, filled from fontName6/fontSize6 in Load and changed only
    ''' by the font dialog. It reaches the settings only through Apply, so closing with 閉じる discards
    ''' a font choice.
    ''' </summary>
    Private fontNameW As String
    Private fontSizeW As Integer

    ''' <summary>
    ''' Builds the dialog in code, stacking rows from y downward. Apply starts disabled, and the
    ''' client height follows the final y, so adding a row only needs another y step.
    ''' </summary>
    Public Sub New()
        Dim y As Integer = 14
        Me.Controls.Add(New Label With {.Location = New Point(14, y + 3), .AutoSize = True, .Text = "表示の順序"})
        ComboOrder = New ComboBox With {.Location = New Point(150, y), .Size = New Size(180, 23), .DropDownStyle = ComboBoxStyle.DropDownList, .Name = "ComboOrder"}
        ComboOrder.Items.AddRange(New Object() {"先頭から", "しおり順（前回の続き）", "ランダム"})
        y += 32
        Me.Controls.Add(New Label With {.Location = New Point(14, y + 3), .AutoSize = True, .Text = "スライドの間隔"})
        ComboInterval = New ComboBox With {.Location = New Point(150, y), .Size = New Size(180, 23), .DropDownStyle = ComboBoxStyle.DropDownList, .Name = "ComboInterval"}
        ComboInterval.Items.AddRange(New Object() {"5秒", "10秒", "15秒", "30秒", "1分", "5分"})
        y += 34
        CheckFont = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "フォントを統一する", .Name = "CheckFont"}
        TextFont = New TextBox With {.Location = New Point(150, y - 2), .Size = New Size(140, 23), .ReadOnly = True, .Name = "TextFont"}
        fontBtn = New Button With {.Location = New Point(296, y - 3), .Size = New Size(34, 25), .Text = "...", .Name = "fontBtn"}
        y += 32
        CheckFade = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "フェードイン・アウトする", .Name = "CheckFade"}
        y += 28
        CheckTitle = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "タイトルを表示する", .Name = "CheckTitle"}
        y += 28
        CheckPos = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "しおりの位置に合わせる", .Name = "CheckPos"}
        y += 28
        CheckGrid = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "罫線を表示する", .Name = "CheckGrid"}
        y += 28
        CheckAutoSlide = New CheckBox With {.Location = New Point(14, y), .AutoSize = True, .Text = "起動時にスライドを開始する", .Name = "CheckAutoSlide"}
        y += 36
        tsSave = New Button With {.Location = New Point(150, y), .Size = New Size(88, 28), .Text = "適用", .Name = "tsSave", .Enabled = False}
        tsExit = New Button With {.Location = New Point(242, y), .Size = New Size(88, 28), .Text = "閉じる", .Name = "tsExit"}
        Me.Controls.AddRange(New Control() {ComboOrder, ComboInterval, CheckFont, TextFont, fontBtn, CheckFade, CheckTitle, CheckPos, CheckGrid, CheckAutoSlide, tsSave, tsExit})
        Me.ClientSize = New Size(346, y + 40)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "マイフレーズリーダの設定"
        Me.CancelButton = tsExit
    End Sub

    Private Sub frmConfiguration4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = BaseMiddleColor2
        ' Stored values are clamped to the list's index range because an out-of-range
        ' SelectedIndex throws; e.g. an order of 7 selects 2 (ランダム) and -1 selects 0. The index
        ' itself is what gets saved, so the item order here must match the meaning the rest of the
        ' program gives each number.
        ComboOrder.SelectedIndex = Math.Max(0, Math.Min(2, MyPhraseOrder))
        ' Same clamping against the six interval entries: index 0 is 5秒 and index 5 is 5分.
        ComboInterval.SelectedIndex = Math.Max(0, Math.Min(5, MyPhraseInterval))
        ' Only the stored value 1 turns the unified font on; any other number shows unchecked.
        CheckFont.Checked = (MyPhraseFont = 1)
        fontNameW = fontName6
        fontSizeW = fontSize6
        TextFont.Text = fontNameW & " " & fontSizeW.ToString
        CheckFade.Checked = MyPhraseFade
        CheckTitle.Checked = MyPhraseTitle
        CheckPos.Checked = MyPhrasePos
        CheckGrid.Checked = MyPhraseGrid
        CheckAutoSlide.Checked = MyPhraseAutoSlide
        ' Apply stays disabled until the user changes something.
        tsSave.Enabled = False
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted and Click fire only on user action, not when Load assigns
    ''' SelectedIndex or Checked, so the values loaded in Load never enable Apply by themselves.
    ''' </summary>
    Private Sub Changed(sender As Object, e As EventArgs) Handles ComboOrder.SelectionChangeCommitted, ComboInterval.SelectionChangeCommitted,
            CheckFont.Click, CheckFade.Click, CheckTitle.Click, CheckPos.Click, CheckGrid.Click, CheckAutoSlide.Click
        tsSave.Enabled = True
    End Sub

    Private Sub fontBtn_Click(sender As Object, e As EventArgs) Handles fontBtn.Click
        Using fd As New FontDialog
            fd.ShowEffects = False
            ' The dialog opens on the working font rather than the saved one, so a second pick
            ' before Apply continues from the first.
            fd.Font = New Font(fontNameW, fontSizeW)
            If fd.ShowDialog = DialogResult.OK Then
                fontNameW = fd.Font.Name
                ' CInt rounds the point size to an integer using banker's rounding, so 10.5
                ' becomes 10 and 11.5 becomes 12; fractional sizes are not kept.
                fontSizeW = CInt(fd.Font.Size)
                TextFont.Text = fontNameW & " " & fontSizeW.ToString
                tsSave.Enabled = True
            End If
        End Using
    End Sub

    Private Sub tsSave_Click(sender As Object, e As EventArgs) Handles tsSave.Click
        SaveSetting("TorbeRa.NP", "MyPhrase", "Order", ComboOrder.SelectedIndex.ToString)
        SaveSetting("TorbeRa.NP", "MyPhrase", "Interval", ComboInterval.SelectedIndex.ToString)
        ' Font is written as 1 or 0, matching the = 1 test in Load.
        SaveSetting("TorbeRa.NP", "MyPhrase", "Font", IIf(CheckFont.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "MyPhrase", "fontName6", fontNameW)
        SaveSetting("TorbeRa.NP", "MyPhrase", "fontSize6", fontSizeW.ToString)
        ' This switch and the ones after it are written with Boolean.ToString, i.e. True or False,
        ' not 1 or 0.
        SaveSetting("TorbeRa.NP", "MyPhrase", "Fade", CheckFade.Checked.ToString)
        SaveSetting("TorbeRa.NP", "MyPhrase", "Title", CheckTitle.Checked.ToString)
        SaveSetting("TorbeRa.NP", "MyPhrase", "Position", CheckPos.Checked.ToString)
        SaveSetting("TorbeRa.NP", "MyPhrase", "Grid", CheckGrid.Checked.ToString)
        SaveSetting("TorbeRa.NP", "MyPhrase", "AutoSlide", CheckAutoSlide.Checked.ToString)
        ' registrySub must run after every SaveSetting so the globals hold the new values, and
        ' before MyPhraseInitializeSub, which rebuilds the reader from those globals.
        registrySub()
        Form1.MyPhraseInitializeSub()
        tsSave.Enabled = False
        Me.Close()
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Me.Close()
    End Sub
End Class
End Namespace
