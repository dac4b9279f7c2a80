' Provides a settings dialog for a third diary view: the page shown at start-up, two numeric
' counts, a five-way list condition, and a date font with a position flag. On load,
' ItemInitializeSub copies shared global values into the controls and disables tsSave. The loadSw
' flag is raised only in Shown, so changes made during setup do not mark the form dirty. The
' enabled state of tsSave acts as the unsaved-changes flag that Closing checks. Choosing tsSave
' calls TekiyoSub, which writes every value through SaveSetting, refreshes through two shared
' routines, clears the flag and closes.
Namespace TorbeRa.NX
Public Class frmConfiguration3
    ''' <summary>
    ''' Stays False until the form is first shown, so the change handlers below ignore values set
    ''' while ItemInitializeSub fills the controls.
    ''' </summary>
    Dim loadSw As Boolean = False
    Dim ePos As Point

    Public WriteOnly Property ePosition As Point
        Set(value As Point)
            ePos = value
        End Set
    End Property

    Private Sub frmConfiguration3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' *******************************************************************************************************************************************
        ' * サブルーチン名：frmConfiguration3_Load
        ' * 機能　　　　　：フォーム初期表示前処理
        ' * 備考　　　　　：
        ' *******************************************************************************************************************************************
        Call New TALNOREL_ClassLibrary.DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        ' Places the form up and to the left of the mouse pointer. For example, a pointer at
        ' (900,700) with a 300x200 form gives a position of (592,460).
        Me.Location = New Point(Windows.Forms.Cursor.Position.X - Me.Width - 8, Windows.Forms.Cursor.Position.Y - Me.Height - 40)

        ' Runs before Shown, while loadSw is still False, so filling the controls here does not
        ' enable tsSave through the guarded handlers.
        Call ItemInitializeSub()    '項目初期化

    End Sub

    Sub frmConfiguration3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' ******************************************************************************
        ' * サブルーチン名：frmConfiguration3_Paint
        ' * 機能      　　：グラデーション設定
        ' * 備考　　　    ：
        ' ******************************************************************************
        Call New TALNOREL_ClassLibrary.Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 3)

    End Sub

    Private Sub frmConfiguration3_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' *******************************************************************************************************************************************
        ' * サブルーチン名：frmConfiguration3_Shown
        ' * 機能　　　　　：フォーム初期表示後処理
        ' * 備考　　　　　：
        ' *******************************************************************************************************************************************
        loadSw = True
    End Sub

    Private Sub frmConfiguration3_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' *******************************************************************************************************************************************
        ' * サブルーチン名：frmConfiguration3_Closing
        ' * 機能　　　　　：フォームクローズ時の処理
        ' * 備考　　　　　：
        ' *******************************************************************************************************************************************
        If tsSave.Enabled = True Then
            ' Answering No sets e.Cancel, so the form stays open. This check covers every way of
            ' closing: Escape, tsExit, and the Close that follows an apply. An apply does not
            ' prompt because TekiyoSub clears tsSave first.
            If MsgBox("適用されていない設定変更があります。このまま閉じてもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then e.Cancel = True
        End If
    End Sub

    Private Sub frmConfiguration3_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' *******************************************************************************************************************************************
        ' * サブルーチン名：frmConfiguration3_KeyDown
        ' * 機能　　　　　：キー押下処理
        ' * 備考　　　　　：
        ' *******************************************************************************************************************************************
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ItemInitializeSub()
        ' *******************************************************************************************************************************************
        ' * サブルーチン名：ItemInitializeSub
        ' * 機能　　　　　：項目初期化
        ' * 備考　　　　　：
        ' *******************************************************************************************************************************************

        CornerRoundSub(Me)

        ' A DispPage3 value of 0 selects RadioButton8. Any other value selects RadioButton9.
        ' TekiyoSub writes back only "0" or "1".
        RadioButton8.Checked = IIf(DispPage3 = 0, True, False)
        RadioButton9.Checked = Not RadioButton8.Checked
        NumericUpDown3.Value = intNisu3
        NumericUpDown4.Value = intNensu3
        ' Maps ListCond3 values 0 to 4 onto RadioButton3 to RadioButton7. TekiyoSub reverses the
        ' same mapping. A value outside 0 to 4 leaves every button in the group as it was.
        Select Case ListCond3
            Case 0
                RadioButton3.Checked = True
            Case 1
                RadioButton4.Checked = True
            Case 2
                RadioButton5.Checked = True
            Case 3
                RadioButton6.Checked = True
            Case 4
                RadioButton7.Checked = True
        End Select
        '書式設定
        Text13.Text = fontName3
        Text14.Text = fontSize3
        ' Shows today's date as a sample in the chosen font. The day name comes from the current
        ' culture, so the sample follows the system language.
        Label3.Text = "例：" + Today.ToString("yyyy/MM/dd") + " (" + Today.ToString("ddd") + ")"
        Label3.Font = New Font(fontName3, CSng(fontSize3), fontStyle3)
        ' CheckBox1's handler has no loadSw guard, so this assignment can enable tsSave. The reset
        ' below clears it again.
        CheckBox1.CheckState = posiFlag3

        ' Must stay after every control assignment above, otherwise a handler fired during setup
        ' would leave the form looking unsaved.
        tsSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Each guarded handler marks the form dirty only once loadSw is set. Changing a radio
    ''' selection fires CheckedChanged for both the old and the new button.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        If loadSw = True Then
            tsSave.Enabled = True
        End If
    End Sub

    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        If loadSw = True Then
            tsSave.Enabled = True
        End If
    End Sub

    Private Sub NumericUpDown3_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown3.ValueChanged
        If loadSw = True Then
            tsSave.Enabled = True
        End If
    End Sub

    Private Sub NumericUpDown4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4.ValueChanged
        If loadSw = True Then
            tsSave.Enabled = True
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged, _
                                                                                      RadioButton4.CheckedChanged, _
                                                                                      RadioButton5.CheckedChanged, _
                                                                                      RadioButton6.CheckedChanged, _
                                                                                      RadioButton7.CheckedChanged
        If loadSw = True Then
            tsSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Seeds the dialog with the current name, size and style. On OK it copies the result back and
    ''' marks the form dirty. Cancel changes nothing.
    ''' </summary>
    Private Sub fontBtn2_Click(sender As Object, e As EventArgs) Handles fontBtn2.Click
        ' ******************************************************************************
        ' * サブルーチン名：fontBtn2_Click
        ' * 機能      　　：フォント設定
        ' * 備考　　　    ：
        ' ******************************************************************************
        Using FontDialog1 As New FontDialog()           ' .NET Framework Ver2.0以降でないと実行できない
            With FontDialog1
                ' 事前にいくつかのプロパティを設定することができます。
                '存在しないフォントが選ばれた時、エラーメッセージを表示するかを設定します(初期設定はFalse)
                .FontMustExist = True
                .ShowColor = False
                .ShowEffects = False
                ' Limits the sizes the dialog offers to 8 through 16.
                .MinSize = 8
                .MaxSize = 16
                .AllowVerticalFonts = False         '縦書きフォントを表示しないようにする
                .FixedPitchOnly = False            '固定ピッチフォントのみ選択可能にする(初期設定はFalse)
                .AllowVectorFonts = True
                .ShowHelp = False                  'ヘルプボタンを表示する
                .Font = New Font(Text13.Text, CSng(Text14.Text), Label3.Font.Style)

                If .ShowDialog() = DialogResult.OK Then
                    Text13.Text = .Font.Name
                    ' CInt rounds to the nearest whole number, with halves going to the even
                    ' number. For example, 10.5 becomes 10 and 11.5 becomes 12, so the stored size
                    ' can differ from the one picked.
                    Text14.Text = CInt(.Font.Size)
                    Label3.Font = New Font(Text13.Text, CInt(Text14.Text), .Font.Style)
                    tsSave.Enabled = True
                End If
            End With
        End Using

    End Sub

    ''' <summary>
    ''' Unlike the other change handlers, this one does not check loadSw.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        tsSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Shares the MouseEnter events with ToolStrip1_MouseEnter_ToolTip, so both handlers run for
    ''' each entry.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter
        Me.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' ******************************************************************************
        ' * サブルーチン名：ToolStrip1_ItemClicked
        ' * 機能          ：ツールバーの契機
        ' * 備考　　　    ：
        ' ******************************************************************************
        Select Case e.ClickedItem.Name          'クリック項目名
            ' Both tsExit and the Close after an apply end in the Closing handler. Only tsExit can
            ' meet the prompt.
            Case "tsExit"                       '閉じる
                Me.Close()
            Case "tsSave"              '適用
                ' TekiyoSub clears tsSave before returning, so the Close that follows does not ask
                ' for confirmation.
                Call TekiyoSub()        '＜適用＞
                Me.Close()
        End Select
    End Sub

    Private Sub TekiyoSub()
        ' ******************************************************************************
        ' * サブルーチン名：TekiyoSub
        ' * 機能          ：ツールバー＜適用＞の契機
        ' * 備考　　　    ：
        ' ******************************************************************************
        SaveSetting("TorbeRa.NP", "StartUp", "DispPage3", IIf(RadioButton8.Checked = True, "0", "1"))
        SaveSetting("TorbeRa.NP", "StartUp", "intNisu3", System.Convert.ToInt32(NumericUpDown3.Value))
        SaveSetting("TorbeRa.NP", "StartUp", "intNensu3", System.Convert.ToInt32(NumericUpDown4.Value))
        ' Starts at 0, so if no button in the group is checked, condition 0 is saved. The checks
        ' run in order and the last checked button wins.
        Dim NewV As Integer = 0
        If RadioButton3.Checked = True Then
            NewV = 0
        End If
        If RadioButton4.Checked = True Then
            NewV = 1
        End If
        If RadioButton5.Checked = True Then
            NewV = 2
        End If
        If RadioButton6.Checked = True Then
            NewV = 3
        End If
        If RadioButton7.Checked = True Then
            NewV = 4
        End If

        SaveSetting("TorbeRa.NP", "StartUp", "ListCond3", NewV.ToString)

        SaveSetting("TorbeRa.NP", "StartUp", "fontName3", Text13.Text)
        SaveSetting("TorbeRa.NP", "StartUp", "fontSize3", Text14.Text)
        ' Stores the FontStyle enum as a number, which matches the fontStyle3 value used to build
        ' Label3's font on load.
        SaveSetting("TorbeRa.NP", "StartUp", "fontStyle3", Label3.Font.Style)

        ' Stores the CheckState as a number: Unchecked is 0, Checked is 1 and Indeterminate is 2.
        SaveSetting("TorbeRa.NP", "StartUp", "posiFlag3", CheckBox1.CheckState)

        ' Called only after every SaveSetting above has finished, followed by the diary list
        ' refresh.
        Call registrySub() '各種設定値の変更

        Call DiaryListEditAndDispSub()

        ' Clearing the flag here is what lets the Close after an apply pass the Closing check
        ' without a prompt.
        tsSave.Enabled = False

    End Sub

    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, _
                                                                                        tsSave.MouseEnter
        ' ******************************************************************************
        ' * サブルーチン名：ToolStrip1_MouseEnter_ToolTip
        ' * 機能      　　：ツールバーのツールチップ表示
        ' * 備考　　　    ：
        ' ******************************************************************************
        ToolStrip1.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ' Shows the balloon for 5000 milliseconds unless the pointer moves first.
        ToolTip1.SetToolTip(ToolStrip1, sender.tooltiptext)
    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' ******************************************************************************
        ' * サブルーチン名：ToolStrip1_MouseMove
        ' * 機能      　　：ツールバーのツールチップ制御
        ' * 備考　　　    ：
        ' ******************************************************************************
        ToolStrip1.ShowItemToolTips = True
        ToolTip1.SetToolTip(sender, "")
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        ' ******************************************************************************
        ' * サブルーチン名：ToolTip1_popup
        ' * 機能　　　　　：ツールチップ
        ' * 備考　　　　　：
        ' ******************************************************************************
        e.ToolTipSize = New Size(500, 50)
    End Sub
End Class
End Namespace
