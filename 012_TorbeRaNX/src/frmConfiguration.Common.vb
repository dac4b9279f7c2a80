' Runs the shared parts of a tabbed settings dialog with five tabs, each with its own apply button
' (tekiBtn1 to tekiBtn5). The Enabled state of those buttons is the only record of pending,
' unapplied changes. Load applies colours and dark mode, disables all apply buttons and fills the
' first tab. Tab switches and closing are blocked or confirmed while any apply button is enabled.
' tab1_InitializeSub copies the global settings into the first tab's controls, and the first tab's
' control handlers mark a change by enabling tekiBtn1.
Namespace TorbeRa.NX
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fifth apply button, checked together with the other four by the Closing and tab-switch
    ''' guards.
    ''' </summary>
    Public WithEvents tekiBtn5 As System.Windows.Forms.Button

    ''' <summary>
    ''' Set from TRZR_Path each time the first tab is initialized.
    ''' </summary>
    Private TRZR_PathWork As String       '日記データ（TorbeRa）用の作業用ファイル名

#Region "共通 ------------------------------------------------------------------------------"
    ''' <summary>
    ''' The default colours are assigned before the dark-mode pass, so anything that pass sets on
    ''' this form is not overwritten afterwards.
    ''' </summary>
    Private Sub frmConfiguration_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '' フォームの背景色を規定値とする
        Me.BackColor = BaseMiddleColor2                            '2017.6.1 コメントを一桁左へシフト

        '' 2015.10.8 ユーザーの趣味でタブページの背景色を可変にしていたが元に戻す
        TabPage01.BackColor = BaseMiddleColor2
        TabPage02.BackColor = BaseMiddleColor2
        TabPage03.BackColor = BaseMiddleColor2
        TabPage04.BackColor = BaseMiddleColor2
        TabPage05.BackColor = BaseMiddleColor2

        '' All Form Dark Mode Control
        Dim DarkMode As New TRZR_ClassLibrary.DarkMode
        DarkMode.ControlDarkMode(Module1.DarkMode, Me, Module1.BaseMiddleColor, Module1.BaseMiddleColor2, Module1.BaseLightColor)

        '' 2019.11.25 色を変更するダイアログ表示のコードを全てのフォームから抹消するため、該当ボタンにガード
        If Module1.DarkMode = True Then
            ' In dark mode the three colour-choosing buttons cannot be used.
            colorBtn1.Enabled = False
            bgColorBtn1.Enabled = False
            GridColorBtn.Enabled = False
        End If

        '' ダークモード時の色設定（グローバル変数から読み込み）
        tBoxBgColorSave = TextBox1.BackColor          '' 保存先変更タブで使うテキストボックスの背景色（前景色は白固定）
        ' Snapshot of the dark mode setting as it stood when the dialog opened.
        DarkModeSave = Module1.DarkMode

        ' All apply buttons start disabled, so a freshly opened dialog has no pending changes for
        ' Closing or TabControl1_Click to complain about.
        tekiBtn1.Enabled = False
        tekiBtn2.Enabled = False
        tekiBtn3.Enabled = False
        tekiBtn4.Enabled = False
        tekiBtn5.Enabled = False

        Call controlArrayDefineSub()                                        '実行時に作るコントロール直接参照用の定義

        '' 各タブの初期設定を行う 
        currentTab = 0
        ' Assigning SelectedIndex in code does not raise TabControl1.Click, so the first tab's
        ' initializer has to be called directly.
        Me.TabControl1.SelectedIndex() = 0
        Call tab1_InitializeSub()

    End Sub

    Private Sub frmConfiguration_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Frame3.Select()
        ' loadSw becomes True only after Load has filled the controls, so the ValueChanged raised
        ' when tab1_InitializeSub sets DateTimePicker1 during loading does not count as a user
        ' change.
        loadSw = True
    End Sub

    ''' <summary>
    ''' MsgBox style 68 is Yes/No with an information icon. Answering No cancels the close.
    ''' Answering Yes closes and discards the unapplied edits.
    ''' </summary>
    Private Sub frmConfiguration_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        '' 有効にしているチェックボックスで、更新を適用していない物があったら抜ける
        If Me.tekiBtn1.Enabled = True Or tekiBtn2.Enabled = True Or tekiBtn3.Enabled = True Or tekiBtn4.Enabled = True Or tekiBtn5.Enabled = True Then
            If MsgBox("適用されていない設定変更があります。このまま閉じてもいいですか？", 68, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            Else
                ''変更を適用していないので前の状態のままで良い
            End If
        End If

        '' 2020.1.31 ARコード追加
        For Each fm As Form In Application.OpenForms
            ' Only the first form named frmHelp is closed. Exit For stops enumerating OpenForms
            ' right after Close changes that collection.
            If fm.Name = "frmHelp" Then
                fm.Close()                               '' Closeイベントコードの中で「frmDiary」に制御を戻す
                Exit For
            End If
        Next

    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        ' Goes through Close, so the Closing handler's unsaved-change prompt also applies to
        ' Cancel.
        Me.Close()

    End Sub

    ''///////////////////////////////////////////////////////////////////////////////////////////////////////
    '' タブが切り替えられた時
    ''///////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub TabControl1_Click(sender As Object, e As System.EventArgs) Handles TabControl1.Click

        '' タブ変更前にどかれられていない設定変更があったらタブ移動を許可しない
        If Me.tekiBtn1.Enabled = True Or tekiBtn2.Enabled = True Or tekiBtn3.Enabled = True Or tekiBtn4.Enabled = True Or tekiBtn5.Enabled = True Then
            ' Click fires after the tab has already changed, so the selection is pushed back to
            ' currentTab. For example, on tab 0 with tekiBtn1 enabled, clicking tab 3 shows the
            ' message and returns to tab 0.
            MsgBox("更新されている項目があります。先に適用ボタンをクリックして下さい", MsgBoxStyle.Critical, "徒然Diary.NX")
            Me.TabControl1.SelectedIndex() = currentTab            '現在のタブインデックスに戻す
            Exit Sub
        End If

        ' currentTab is updated only when the switch is allowed. With nothing pending, clicking
        ' the tab already shown re-runs its initializer.
        currentTab = Me.TabControl1.SelectedIndex '選択されているタブページ

        ''タブが切り替えられた時の初期設定
        Select Case Me.TabControl1.SelectedIndex
            ' Indexes 0 to 4 map to the five tab initializers. Any other index initializes
            ' nothing.
            Case 0
                Call tab1_InitializeSub()
            Case 1
                Call tab2_InitializeSub()
            Case 2
                Call tab3_InitializeSub()
            Case 3
                Call tab4_InitializeSub()
            Case 4
                Call tab5_InitializeSub()
        End Select

    End Sub

    '********************************************************************************************************
    '　１ページ目
    '********************************************************************************************************
    Private Sub tab1_InitializeSub()

        TRZR_PathWork = TRZR_Path                               '' 日記データ保存用ルートパスを保存用変数に一時保管

        ' folderName is shared with rootBtn_Click, which overwrites it when a new folder is
        ' chosen.
        folderName = TRZR_Path
        ' Text1 shows a shortened form of the path, and the tooltip keeps the full string.
        Text1.Text = (New TRZR_ClassLibrary.CompactPath(folderName, Text1, Me)).CompactPathStringPro      '' パス文字列をコンパクト表示

        Me.ToolTip1.SetToolTip(Text1, folderName)               '' パス文字列のフルネームを表示

        ssLabel1.Text = ""

        Text4.Text = fontName1                                  '現在のフォント名を表示
        ' CInt rounds to even, so a size of 10.5 shows as 10 and 11.5 as 12.
        Text5.Text = CInt(fontSize1)                            '現在のフォントサイズを表示

        ' If CmtFontSize is not 9, 10 or 11, none of the three radio buttons is checked here.
        If CmtFontSize = 9 Then                                 'コメント欄フォントが９なら
            RadioButton4.Checked = True
        End If
        If CmtFontSize = 10 Then                                'コメント欄フォントが１０なら
            RadioButton5.Checked = True
        End If
        If CmtFontSize = 11 Then                                'コメント欄フォントが１１なら
            RadioButton6.Checked = True
        End If

        Check15.CheckState = cryptSw                            ''[備考]暗号化しない、するのチェックボックス初期値設定（黒塗りかどうかはここでおこなう） 
        Check16.CheckState = midashiSw                          ''[備考]見出しを設ける、のチェックボックス初期値設定（黒塗りかどうかはここでおこなう） 
        Check22.CheckState = kidoHizukeSw                       ''[備考]季節移り変わり日を表示する、のチェックボックス初期値設定（黒塗りかどうかはここでおこなう） 
        CheckBox6.CheckState = IMEStatus                        ''[備考]ＩＭＥの制御をおこなう、のチェックボックス初期値設定（黒塗りかどうかはここでおこなう） 

        CheckBox4.Checked = WeatherFlag                         'お天気状態の初期値設定

        Check23.CheckState = autoSaveSw                         '自動保存のチェックボックス初期値設定（黒塗りかどうかはここでおこなう）
        NumericUpDown1.Text = autoSaveInterval                  ''[備考]自動保存の際の時間間隔の初期値設定
        ' This only disables the control. Re-enabling it is left to Check23_Click.
        If Check23.CheckState = CheckState.Unchecked Then
            NumericUpDown1.Enabled = False
        End If

        '空白行の大きさを表示  2015.8.20  -----------------------------------------------------------------------------------
        NumericUpDown4.Text = CDbl(CStr(spaceBeforePx) / 10)
        ' Stored values are tenths, shown after dividing by 10. For example, spaceBeforePx 60
        ' becomes the string "60", and "60" / 10 gives 6.
        NumericUpDown2.Text = CDbl(CStr(spaceAfterPx) / 10)
        NumericUpDown3.Text = CInt(lineSpacing)                 '2015.8.20 追加

        '' 2016.8.20 -----------------------------------------------------------------------------------
        Select Case TabSpan
            ' TabSpan 0, 1 or 2 selects RadioButton1, 2 or 3, and 1 converts to True. Any other
            ' value leaves the three radio buttons as they were.
            Case 0
                RadioButton1.Checked = 1
            Case 1
                RadioButton2.Checked = 1
            Case 2
                RadioButton3.Checked = 1
        End Select
        Check11.Checked = TabStopFlag
        CheckBox3.Checked = OnePointAdviceIcon
        '' 2017.5.29 
        CheckBox7.Checked = TabKigo
        '' 2020.11.17 
        CheckBox9.Checked = CalendarMon

        ' CheckBox13 simply mirrors GridFlag.
        CheckBox13.Checked = If(GridFlag = False, False, True)     '' 2017.6.1
        CheckBox17.Checked = ClipBoardClear                        '' 2017.7.11 
        DateTimePicker1.Value = birthDay                           '' 2017.11.12 
        Check31.CheckState = nenreiDispSw                          '' 2018.1.11 
        CheckBox16.Checked = DarkMode                              '' 2020.12.31 

        ' This must stay last. The assignments above raise CheckedChanged and ValueChanged
        ' handlers that enable tekiBtn1, so it is reset after all of them.
        tekiBtn1.Enabled = False        '１ページ目の適用ボタンを一時的に使えないようにする

    End Sub

    Private Sub rootBtn_Click(sender As Object, e As EventArgs) Handles rootBtn.Click

        Using fbd As New FolderBrowserDialog()

            '初期フォルダの選択
            fbd.RootFolder = System.Environment.SpecialFolder.MyComputer

            'ユーザーが新しいフォルダを作成可能
            fbd.ShowNewFolderButton = True

            '上部に表示するコメントを設定する
            fbd.Description = "日記用ルートフォルダを指定して下さい。"

            ' Cancelling the dialog changes nothing.
            If fbd.ShowDialog() = DialogResult.OK Then

                ' Requires the second character to be a colon, or a path from the root ("/..."). A UNC
                ' path such as \\server\share fails this test and leaves folderName unchanged.
                If Mid(fbd.SelectedPath, 2, 1) <> ":" AndAlso Not fbd.SelectedPath.StartsWith("/") Then
                    MsgBox("パスの先頭にドライブ文字が必要です。先頭2文字が「C:」といった形式でなければなりません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                    Exit Sub
                End If

                '選択されたパス名の取得
                folderName = fbd.SelectedPath

                '選択されたパスが「\」で終わっていなかったら追加する
                If Microsoft.VisualBasic.Right(folderName, 1) <> "\" Then
                    ' This guarantees a trailing separator, so C:\Diary becomes C:\Diary\, while a
                    ' drive root such as C:\ is left as is. Only folderName and the display change
                    ' here, not TRZR_Path.
                    folderName = folderName & "\"
                End If

                Text1.Text = (New TRZR_ClassLibrary.CompactPath(folderName, Text1, Me)).CompactPathStringPro '' パス文字列をコンパクト表示

                Me.ToolTip1.SetToolTip(Text1, folderName)    '' パス文字列のフルネームを表示

                ' The apply button is enabled only after OK on a path that passes that test.
                ' Cancelling leaves the previous folder shown.
                tekiBtn1.Enabled = True

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Click rather than CheckedChanged, so the programmatic selection in tab1_InitializeSub does
    ''' not mark a change.
    ''' </summary>
    Private Sub RadioButton4_5_6_Click(sender As Object, e As EventArgs) Handles RadioButton4.Click, RadioButton5.Click, RadioButton6.Click
        '適用ボタンの有効性
        tekiBtn1.Enabled = True
    End Sub

    Private Sub fontBtn1_Click(sender As Object, e As EventArgs) Handles fontBtn1.Click

        Using fontDlg1 As New FontDialog()

            fontDlg1.FontMustExist = True
            fontDlg1.ShowColor = False
            fontDlg1.ShowEffects = False
            fontDlg1.MinSize = 8
            fontDlg1.MaxSize = 24
            fontDlg1.AllowVerticalFonts = False
            fontDlg1.FixedPitchOnly = False
            fontDlg1.AllowVectorFonts = True

            ' The dialog opens on the font currently shown in Text4 and Text5, not the saved
            ' global.
            fontDlg1.Font = New Font(Text4.Text, CSng(Text5.Text))
            If fontDlg1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Text4.Text = fontDlg1.Font.Name                   '選択されているフォント名
                ' Sizes come back within the dialog's 8 to 24 range, and CInt rounds them to even,
                ' so 10.5 is shown as 10.
                Text5.Text = CInt(fontDlg1.Font.Size)     '選択されているフォントサイズ

                tekiBtn1.Enabled = True

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Click handlers react only to user interaction, unlike the CheckedChanged handlers further
    ''' down.
    ''' </summary>
    Private Sub Check15_Click(sender As Object, e As EventArgs) Handles Check15.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub Check16_Click(sender As Object, e As EventArgs) Handles Check16.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub Check22_Click(sender As Object, e As EventArgs) Handles Check22.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    ''' <summary>
    ''' Along with marking a change, this keeps the interval control enabled only while auto-save is
    ''' not Unchecked.
    ''' </summary>
    Private Sub Check23_Click(sender As Object, e As EventArgs) Handles Check23.Click
        '自動実行が外されたら時間長さのコントロールも非アクティブにする
        NumericUpDown1.Enabled = IIf(Check23.CheckState = System.Windows.Forms.CheckState.Unchecked, False, True)
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    ''' <summary>
    ''' Any click on the control counts as a change. The value itself is not compared with the saved
    ''' one.
    ''' </summary>
    Private Sub NumericUpDown1_Click(sender As Object, e As EventArgs) Handles NumericUpDown1.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub NumericUpDown4_Click(sender As Object, e As EventArgs) Handles NumericUpDown4.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub NumericUpDown2_Click(sender As Object, e As EventArgs) Handles NumericUpDown2.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub NumericUpDown3_Click(sender As Object, e As EventArgs) Handles NumericUpDown3.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being checked, and also
    ''' when tab1_InitializeSub sets them.
    ''' </summary>
    Private Sub RadioButton1_3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged, RadioButton2.CheckedChanged, RadioButton1.CheckedChanged
        tekiBtn1.Enabled = True                         '適用ボタンの有効性
    End Sub

    Private Sub Check11_Click(sender As Object, e As EventArgs) Handles Check11.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub CheckBox3_Click(sender As Object, e As EventArgs) Handles CheckBox3.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub CheckBox6_Click(sender As Object, e As EventArgs) Handles CheckBox6.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub CheckBox4_Click(sender As Object, e As EventArgs) Handles CheckBox4.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    ''' <summary>
    ''' This also fires from the assignment in tab1_InitializeSub, which is why that method disables
    ''' tekiBtn1 at its end.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox7.CheckedChanged
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub CheckBox9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox9.CheckedChanged
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub CheckBox13_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox13.CheckedChanged
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub CheckBox17_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox17.CheckedChanged
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' This skips the ValueChanged raised while the form is still loading, before Shown sets
        ' loadSw.
        If loadSw = True Then
            tekiBtn1.Enabled = True
        End If
    End Sub

    Private Sub Check31_Click(sender As Object, e As EventArgs) Handles Check31.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub

    ''' <summary>
    ''' CheckBox16 is loaded from DarkMode. Toggling it here only marks the first tab as changed.
    ''' </summary>
    Private Sub CheckBox16_Click(sender As Object, e As EventArgs) Handles CheckBox16.Click
        tekiBtn1.Enabled = True                       'チェックした時点で適用ボタンを有効にする
    End Sub
#End Region

End Class
End Namespace
