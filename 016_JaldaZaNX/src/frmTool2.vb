' A dialog for three note view settings: the week title style, how line break codes are handled,
' and whether commemorative photos show as thumbnails. On load it reads the shared values into the
' controls and disables 適用. Any user click enables 適用 again. 適用 writes the controls back to the
' shared values, saves them with SaveSetting and redraws fmNoteView. 閉じる asks for confirmation
' while 適用 is still enabled.
Imports TALNOREL_ClassLibrary

Public Class frmTool2

    Private Sub frmTool2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Places the window's bottom-right corner at the cursor, raised by a further 30 times
        ' perDPIY; e.g. cursor (800,600), size 300×200 and perDPIY 1 give (500,370).
        Me.Location = New System.Drawing.Point(System.Windows.Forms.Cursor.Position.X - Me.Width, System.Windows.Forms.Cursor.Position.Y - Me.Height - (30 * perDPIY))
        ' 閉じる closes by its Click (Me.Close), so that No at its question keeps the window open.
        Me.closeBtn.DialogResult = DialogResult.None

        With Me
            Call CornerRoundSub(Me)
            ' Must run before the Radio1 and Radio2 indexing below, or those slots are Nothing;
            ' noteViewYobi and noteViewCrLf must be 0 or 1 to index them.
            Call Me.controlArrayDefineSub()

            'ノート表示
            '･週間タイトル
            Radio1(noteViewYobi).Checked = True
            '･改行コードの扱い
            Radio2(noteViewCrLf).Checked = True
            '･記念写真をサムネールで表示する
            CheckBox1.Checked = IIf(noteViewThumb = 0, False, True)
            ' An enabled 適用 marks settings that are not yet saved, which closeBtn_Click checks.
            tekiyoBtn.Enabled = False

        End With
    End Sub

    Public Sub frmTool2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim gr As New Gradation()

        gr.ControlGradation(Me, e.Graphics, BaseMiddleColor2, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Control, 3)

    End Sub

    ''' <summary>
    ''' Attached by AddHandler in controlArrayDefineSub rather than Handles.
    ''' </summary>
    Private Sub Radio1_Click(sender As System.Object, e As System.EventArgs)
        tekiyoBtn.Enabled = True
    End Sub
    Private Sub Radio2_Click(sender As System.Object, e As System.EventArgs)
        tekiyoBtn.Enabled = True
    End Sub
    Private Sub CheckBox1_Click(sender As System.Object, e As System.EventArgs) Handles CheckBox1.Click
        tekiyoBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Maps the first radio button to 0 and the second to 1, and a checked box to 1; the order of
    ''' the values matches the indexing in frmTool2_Load.
    ''' </summary>
    Private Sub tekiyoBtn_Click(sender As System.Object, e As System.EventArgs) Handles tekiyoBtn.Click

        'ノート表示
        '･週間タイトル
        noteViewYobi = IIf(Radio1(0).Checked, 0, 1)
        '･改行コードの扱い
        noteViewCrLf = IIf(Radio2(0).Checked, 0, 1)
        '･記念写真をサムネールで表示する
        noteViewThumb = IIf(CheckBox1.Checked, 1, 0)
        '************************************************************************************************************************

        SaveSetting("TorbeRa.NP", "NoteView", "noteViewYobi", noteViewYobi)
        SaveSetting("TorbeRa.NP", "NoteView", "noteViewCrLf", noteViewCrLf)
        SaveSetting("TorbeRa.NP", "NoteView", "noteViewThumb", noteViewThumb)

        ' Marks the saved state so that closing no longer asks.
        Me.tekiyoBtn.Enabled = False

        Call fmNoteView.ColorSetSub()
        Call fmNoteView.Disp7Sub()
        Call fmNoteView.Disp31Sub()
    End Sub

    Private Sub closeBtn_Click(sender As System.Object, e As System.EventArgs) Handles closeBtn.Click
        ' With AndAlso the question appears only while unsaved changes remain.
        If Me.tekiyoBtn.Enabled = True AndAlso _
            MsgBox("更新されていない設定があります。終了しても良いですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.No Then

            Exit Sub
        End If

        Me.Close()

    End Sub

    Private Sub controlArrayDefineSub()
        Radio1(0) = Radio1_0
        Radio1(1) = Radio1_1
        AddHandler Radio1_0.Click, AddressOf Radio1_Click
        AddHandler Radio1_1.Click, AddressOf Radio1_Click

        Radio2(0) = Radio2_0
        Radio2(1) = Radio2_1
        AddHandler Radio2_0.Click, AddressOf Radio2_Click
        AddHandler Radio2_1.Click, AddressOf Radio2_Click

    End Sub

    ''' <summary>
    ''' Upper bound 1 gives two slots, one per radio button, filled by controlArrayDefineSub.
    ''' </summary>
    Dim Radio1(1) As System.Windows.Forms.RadioButton
    Dim Radio2(1) As System.Windows.Forms.RadioButton
    Dim Radio3(1) As System.Windows.Forms.RadioButton
End Class
