' Lets the user edit a day count, a font and a checkbox flag for a schedule display, previewing
' today's date in the chosen font. The Apply button's Enabled state doubles as the unsaved-changes
' flag: edits turn it on, and initialization and Apply turn it off. The closing handler checks it
' before letting the form close. Apply writes the values with SaveSetting, calls registrySub, then
' rebuilds the RTF for upcoming days into Form1.RichTextBox3.
Namespace TorbeRa.NX
Public Class frmConfiguration6
    ''' <summary>
    ''' Stays False until Shown, so changes made while loading do not count as user edits.
    ''' </summary>
    Private loadSw As Boolean = False

    '位置
    Private ePos As Point
    Public WriteOnly Property ePosition() As Point
        Set(ByVal value As Point)
            ePos = value
        End Set
    End Property

    Private Sub frmConfiguration6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DarkMode As New TRZR_ClassLibrary.DarkMode()
        DarkMode.ControlDarkMode(Module1.DarkMode, Me, Module1.BaseMiddleColor, Module1.BaseMiddleColor2, Module1.BaseLightColor)

        ' Puts the form just up and to the left of the cursor, e.g. cursor (1000,700) and a
        ' 300x200 form give (692,472).
        Me.Location = New Point(Cursor.Position.X - Me.Width - 8, Cursor.Position.Y - Me.Height - 28)

        Call ItemInitializeSub()
    End Sub

    Public Sub frmConfiguration6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Grad As New TRZR_ClassLibrary.Gradation
        Grad.ControlGradation(Me, e.Graphics, _
                              Module1.BaseMiddleColor, _
                              Module1.BaseLightColor, _
                              SystemColors.Control, 3)
    End Sub

    Private Sub frmConfiguration6_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        loadSw = True
    End Sub
    Private Sub frmConfiguration6_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If tekiBtn.Enabled Then
            ' Answering No cancels the close, keeping the unapplied edits on screen.
            If MsgBox("適用されていない設定変更があります。このまま閉じてもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub ItemInitializeSub()
        Call CornerRoundSub(Me)

        NumericUpDown1.Value = intNisu7
        TextBox1.Text = fontName7
        TextBox2.Text = fontSize7

        ' Formats the date as year/month/day with no zero padding, followed by the culture's
        ' abbreviated weekday.
        Label3.Text = "例：" & Today.ToString("yyyy/M/d") & " (" & Today.ToString("ddd") & ")"
        Label3.Font = New Font(fontName7, CSng(fontSize7), FontStyle.Italic)

        CheckBox1.Checked = HyojiFlag7

        ' Runs last, because setting CheckBox1.Checked above can fire its handler and enable
        ' Apply.
        tekiBtn.Enabled = False
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' NumericUpDown1.Value is set during initialization, before Shown, so that change must not
        ' enable Apply.
        If loadSw Then
            tekiBtn.Enabled = True
        End If
    End Sub

#Region "フォント設定"
    Private Sub fontBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontBtn1.Click
        Using cd1 = New FontDialog()

            cd1.FontMustExist = True
            cd1.ShowColor = False
            cd1.ShowEffects = False
            cd1.MinSize = 8
            cd1.MaxSize = 16
            cd1.AllowVerticalFonts = False
            cd1.FixedPitchOnly = False
            cd1.AllowVectorFonts = True
            cd1.ShowHelp = False
            cd1.Font = New System.Drawing.Font(TextBox1.Text, CSng(TextBox2.Text), FontStyle.Italic)
            If cd1.ShowDialog() = DialogResult.OK Then
                TextBox1.Text = cd1.Font.Name
                ' CInt rounds fractional sizes such as 10.5 to the nearest even number (10). The
                ' size stays within the dialog's 8–16 limits.
                TextBox2.Text = CStr(CInt(cd1.Font.Size))

                Label3.Font = New Font(TextBox1.Text, CInt(TextBox2.Text), FontStyle.Italic)

                tekiBtn.Enabled = True
            End If
        End Using
    End Sub

#End Region

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tekiBtn.Enabled = True
    End Sub

    Private Sub tekiBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tekiBtn.Click
        '日記本体――――――――――――――――――――――――――――
        Call SaveSetting("TorbeRa.NP", "StartUp", "intNisu7", Convert.ToInt32(NumericUpDown1.Value))

        Call SaveSetting("TorbeRa.NP", "StartUp", "fontName7", TextBox1.Text)
        Call SaveSetting("TorbeRa.NP", "StartUp", "fontSize7", TextBox2.Text)

        Call SaveSetting("TorbeRa.NP", "StartUp", "HyojiFlag7", CStr(CheckBox1.Checked))

        'レジストリに書込む
        registrySub()

        ' Fresh buffer that YoteihyoHensyuSub fills. It is disposed once its Rtf has been copied
        ' to the main form.
        Md日記リストと簡易予定表.RTFArea = New RichTextBox
        ' Uses intNisu7 as it stands after registrySub; for 3 it passes dates CurDate+1 to +3 with
        ' indexes 0 to 2. At 0 the loop is skipped.
        For i As Integer = 1 To intNisu7
            Md日記リストと簡易予定表.YoteihyoHensyuSub(CurDate.AddDays(i), i - 1)
        Next

        'もう一表示
        Form1.RichTextBox3.Clear()
        Form1.RichTextBox3.Rtf = Md日記リストと簡易予定表.RTFArea.Rtf
        Md日記リストと簡易予定表.RTFArea.Dispose()

        'ボタン
        tekiBtn.Enabled = False

        ' Lets pending window messages run before the base panel is invalidated.
        System.Windows.Forms.Application.DoEvents()

        'ベースパネル
        Form1.YoteihyoBasePanel.Invalidate()
    End Sub
End Class
End Namespace
