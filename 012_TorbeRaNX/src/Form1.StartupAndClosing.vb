' Sets up the main window's controls at load time, keeps layout and saved window bounds in step
' while it runs, and saves state when it closes. controlInitializeSub shapes tabs, editors,
' toolbars and the grid from settings already held in form fields, and Form1StartupSub then starts
' timers and shows first-run or caution dialogs. Resize and windowSaveSub share one set of
' per-user registry values: windowSaveSub writes the Normal-state bounds on close, and Resize
' reads them back when leaving a maximized state. The Resize, Activated and FormClosing handlers
' do nothing until LoadSw is True, so events raised while the form is still loading are ignored.
Imports System.Web.HttpUtility
Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Skipped while loading so that layout events raised during initialization neither read
        ' nor overwrite the stored window state.
        If LoadSw = True Then   '20171209
            ' FormWindowState values are Normal=0, Minimized=1, Maximized=2. If the last stored
            ' state is Maximized and the window is now Normal, the bounds last saved by
            ' windowSaveSub are applied. The fallbacks are 0 for Left and Top and the current size
            ' for Width and Height.
            If CDbl(GetSetting("TorbeRa.NP", "form1", "preWindowState", "0")) = 2 _
            And WindowState = 0 Then                  'preWindowStateが最大化で現状(最小化から戻った時)が最大化でない場合
                Location = New Point(CInt(GetSetting("TorbeRa.NP", "form1", "Left", CStr(0))), CInt(GetSetting("TorbeRa.NP", "form1", "Top", CStr(0))))
                Size = New Size(CInt(GetSetting("TorbeRa.NP", "form1", "Width", CStr(Width))), CInt(GetSetting("TorbeRa.NP", "form1", "Height", CStr(Height))))
            End If
            ' Minimized is never stored, so after minimizing from a maximized window the stored
            ' value stays 2, and the check above still sees it when the window comes back.
            If WindowState <> FormWindowState.Minimized Then
                SaveSetting("TorbeRa.NP", "form1", "preWindowState", CStr(WindowState))
            End If

            ' Minimizing stops the phrase slideshow and resets the photo-frame timer, but only for
            ' whichever of those tabs is showing.
            If WindowState = FormWindowState.Minimized Then
                If TabControl2.SelectedTab Is MyPhrasePage Then
                    PMyPhraseSlideShowStartStopSub(False)
                End If
                If TabControl3.SelectedTab Is TabPage_PFrame Then
                    PfTimerResetSub()
                    PfBtnTrueFalseSub(True)
                End If
            End If
            ' Pending messages are processed before the panels are invalidated, so they repaint at
            ' the new size.
            Application.DoEvents()
            BasePanel.Invalidate()
            If TabControl2.SelectedTab Is DiaryListPage Then
                ListBasePanel.Invalidate()
            End If
            If TabControl2.SelectedTab Is MyPhrasePage Then
                MyPhraseBasePanel.Invalidate()
            End If
            If TabControl3.SelectedTab Is TabPage_TZBoard Then
                TZBoardPanel.Invalidate()
            End If

            ' Shows the outer window size in the status bar, for example "1024×768Pixel".
            ssLabel9.Text = CStr(Me.Width) & "×" & CStr(Me.Height) & "Pixel"
            ' Converts a point in SplitContainer2 to form-client coordinates, because the buttons
            ' belong to the form. With a container width of 800 and a button width of 20, the
            ' button sits at x=740 of the container, on its top edge. Both buttons share the same
            ' spot.
            SpOpenBtn2.Location = Me.PointToClient(SplitContainer2.PointToScreen _
                (New Point(SplitContainer2.Width - SpOpenBtn2.Width * 3, 0)))
            SpCloseBtn2.Location = SpOpenBtn2.Location
        End If
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only after it is attached to
    ''' SystemEvents.PowerModeChanged with AddHandler. It only acts when autosave is on: the
    ''' autosave timer stops on suspend and restarts on resume, and the status text is cleared each
    ''' time.
    ''' </summary>
    Private Sub SystemEvents_PowerModeChanged(ByVal sender As Object, ByVal e As Microsoft.Win32.PowerModeChangedEventArgs)

        Select Case e.Mode
            ' コンピュータがスリープから復帰した場合 
            Case Microsoft.Win32.PowerModes.Resume
                If autoSaveSw = 1 Then
                    Timer2.Enabled = True
                    ssLabel1.Text = ""
                End If
                ' コンピュータがスリープに入ろうとしている場合 
            Case Microsoft.Win32.PowerModes.Suspend
                If autoSaveSw = 1 Then
                    Timer2.Enabled = False
                    ssLabel1.Text = ""
                End If
        End Select
    End Sub

    Private Sub Form1_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If LoadSw = True Then   '20171106
            ' Clears keyboard focus so that no control is focused when the form is activated.
            Me.ActiveControl = Nothing  '20171123
        End If
    End Sub
    Private Sub controlInitializeSub()

        ' Tab pages switched off in settings are removed outright, not hidden. Removing a page
        ' that is not in the collection does nothing.
        If PFrameVisibleFlag = False Then
            TabControl3.TabPages.Remove(TabPage_PFrame)
        End If
        If TzBoardVisibleFlag = False Then
            TabControl3.TabPages.Remove(TabPage_TZBoard)
        End If
        If KinenVisibleFlag = False Then
            TabControl3.TabPages.Remove(TabPage_Memorial)
        End If
        ' If the remembered current tab was one of the removed pages, selection and curTab3 fall
        ' back to the first remaining page. When no page is left, curTab3 keeps its old name.
        If TabControl3.TabCount > 0 Then
            If (PFrameVisibleFlag = False And curTab3 = "TabPage_PFrame") Or _
                    (TzBoardVisibleFlag = False And curTab3 = "TabPage_TZBoard") _
                Or (KinenVisibleFlag = False And curTab3 = "TabPage_Memorial") Then
                TabControl3.SelectedIndex = 0
                curTab3 = TabControl3.TabPages(0).Name
            End If
        End If
        ' The buttons are re-parented to the form so they can float above the split container. The
        ' Top/Right anchor keeps them a fixed distance from the right edge as the form resizes.
        SpOpenBtn1.Parent = Me
        SpCloseBtn1.Parent = Me
        SpOpenBtn1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        SpCloseBtn1.Anchor = AnchorStyles.Top Or AnchorStyles.Right         '20171118
        ' This sits two button widths in from SplitContainer1's right edge; Resize places the
        ' second pair three widths in.
        SpOpenBtn1.Location = Me.PointToClient _
                (SplitContainer1.PointToScreen(New Point(SplitContainer1.Width - SpOpenBtn1.Width * 2, 0)))   '20171002 20171104
        SpCloseBtn1.Location = SpOpenBtn1.Location
        SpOpenBtn1.BringToFront()                                         '20171110
        SpCloseBtn1.BringToFront()                                        '20171110
        If ListVisibleFlag = False Then
            TabControl2.TabPages.Remove(DiaryListPage)
        End If
        If MyPhraseVisibleFlag = False Then
            TabControl2.TabPages.Remove(MyPhrasePage)
        End If
        ' Same fallback as for TabControl3, using CurTab2 and the list and phrase pages.
        If TabControl2.TabCount > 0 Then                                    '20171208
            If (ListVisibleFlag = False And CurTab2 = "DiaryListPage") Or _
                (MyPhraseVisibleFlag = False And CurTab2 = "MyPhrasePage") Then
                TabControl2.SelectedIndex = 0
                CurTab2 = TabControl2.TabPages(0).Name
            End If
        End If
        'タイトルバーが非表示になった時の設定で辻褄を合わせています
        'Windows 8/10 (不確認)でタイトルバーを非表示にした場合+30e(2017/01/28)
        SpOpenBtn2.Parent = Me
        SpCloseBtn2.Parent = Me
        SpOpenBtn2.BringToFront()       ' 20171110
        SpCloseBtn2.BringToFront()      ' 20171110
        ' Each strip or panel overlaps the one above by one pixel. Panel1 then stretches 4 pixels
        ' past SplitContainer1's top: if Panel1.Top is 60 and SplitContainer1.Top is 100, the
        ' height is 44.
        ToolStrip2.Top = ToolStrip1.Bottom - 1
        Panel1.Top = ToolStrip2.Bottom - 1
        Panel1.Height = SplitContainer1.Top - Panel1.Top + 4
        'ToolStrip1 = +31(中身24)
        'ToolStrip2 = +28(中身25)
        '===================================================================

        Select Case tab2Position
            ' The setting names do not match the controls: tab2Position drives TabControl1,
            ' tab3Position drives TabControl2, tab1Position drives TabControl3 and tab4Position
            ' drives TabControl4. A value outside 0 to 3 leaves the designer alignment unchanged.
            Case 0
                TabControl1.Alignment = TabAlignment.Top
            Case 1
                TabControl1.Alignment = TabAlignment.Bottom
            Case 2
                TabControl1.Alignment = TabAlignment.Left
            Case 3
                TabControl1.Alignment = TabAlignment.Right
        End Select

        Select Case tab3Position
            Case 0
                TabControl2.Alignment = TabAlignment.Top
            Case 1
                TabControl2.Alignment = TabAlignment.Bottom
            Case 2
                TabControl2.Alignment = TabAlignment.Left
            Case 3
                TabControl2.Alignment = TabAlignment.Right
        End Select

        Select Case tab1Position
            Case 0
                TabControl3.Alignment = TabAlignment.Top
            Case 1
                TabControl3.Alignment = TabAlignment.Bottom
            Case 2
                TabControl3.Alignment = TabAlignment.Left
            Case 3
                TabControl3.Alignment = TabAlignment.Right
        End Select
        Select Case tab4Position
            Case 0
                TabControl4.Alignment = TabAlignment.Top
            Case 1
                TabControl4.Alignment = TabAlignment.Bottom
            Case 2
                TabControl4.Alignment = TabAlignment.Left
            Case 3
                TabControl4.Alignment = TabAlignment.Right
        End Select
        SplitContainer1.BorderStyle = BorderStyle.None
        MainThickBorderTop.BackColor = Color.Silver
        MainThickBorderBottom.BackColor = Color.Silver
        Image5.AllowDrop = True
        Image6.Visible = False
        Image5.Visible = False
        ' Indexes 0 to 2, so LinkLabel1 and LinkIcon1 must each have at least three elements.
        For n1 = 0 To 2     'チェックバンドの最大数に合わせる
            LinkLabel1(n1).Text = ""
            LinkLabel1(n1).BorderStyle = BorderStyle.None      '20171104
            LinkLabel1(n1).AutoEllipsis = True      '20180127
            LinkLabel1(n1).ContextMenuStrip = ContextMenuStrip4  'LF関係
            LinkIcon1(n1).ContextMenuStrip = ContextMenuStrip4   'LF関係20171202
        Next
        GroupBox2.ContextMenuStrip = ContextMenuStrip4
        GroupBox4.ContextMenuStrip = ContextMenuStrip4
        Panel7.Visible = False
        ' Panel7 is a hidden 480×480 panel, re-parented to the form and brought to the front so it
        ' can overlay any tab.
        Panel7.Size = New Size(480, 480)
        Panel7.Parent = Me          '20171028Form1に属させる
        Panel7.BringToFront()       '20171028
        ' Copies the first page's padding to every other page. With fewer than two pages the loop
        ' does not run.
        For n = 1 To TabControl1.TabPages.Count - 1
            TabControl1.TabPages(n).Padding = TabControl1.TabPages(0).Padding
        Next

        ' IIf returns Object, which is converted back to ImeMode here. An IMEStatus of 0 turns the
        ' IME on, and any other value turns it off.
        Topics1.ImeMode = IIf(IMEStatus = 0, ImeMode.On, ImeMode.Off)          'ImeMode為替エラー回避(1/16)
        Topics1.HideSelection = False
        Topics1.EnableAutoDragDrop = True
        Topics1.BorderStyle = BorderStyle.None
        Topics1.ContextMenuStrip = ContextMenuStrip1
        Body1.Parent = BasePanel
        Body1.BorderStyle = BorderStyle.None
        Body1.ImeMode = IIf(IMEStatus = 0, ImeMode.On, ImeMode.Off)         'ImeMode為替エラー回避(1/16)
        Body1.HideSelection = False
        Body1.EnableAutoDragDrop = True

        Body1.SelectionBullet = False
        Body1.ContextMenuStrip = ContextMenuStrip1
        ' Selecting everything first makes the zero indents apply to the whole text. Setting
        ' SelectionLength to 0 afterwards collapses the selection so nothing appears highlighted.
        Topics1.SelectAll()
        Topics1.SelectionIndent = 0
        Topics1.SelectionRightIndent = 0
        Topics1.SelectionLength = 0
        Body1.SelectAll()
        Body1.SelectionIndent = 0
        Body1.SelectionRightIndent = 0
        Body1.SelectionLength = 0
        Topics1.LanguageOption = RichTextBoxLanguageOptions.AutoFont
        Body1.LanguageOption = RichTextBoxLanguageOptions.AutoFont
        TabPosSetSub(Body1)
        ' AcceptsTab decides whether Tab inserts a tab character in the editors or moves focus to
        ' the next control.
        Topics1.AcceptsTab = tabStopFlag
        Body1.AcceptsTab = tabStopFlag
        Me.KeyPreview = True
        Label3.Text = ""
        RichTextBox1.Clear()
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.AutoFont   '20170113
        RichTextBox1.ScrollBars = RichTextBoxScrollBars.Vertical
        DiaryListThickTop.BackColor = Color.Silver
        DiaryListThickBottom.BackColor = Color.Silver
        PictureBox1.BringToFront()                 '20171112
        RichTextBox2.Clear()                                          '20171011
        RichTextBox2.ContextMenuStrip = ContextMenuStrip14            '20171011
        RichTextBox2.LanguageOption = RichTextBoxLanguageOptions.AutoFont   '20170113
        RichTextBox2.ScrollBars = RichTextBoxScrollBars.Vertical            '20171115
        MyPhraseThickTop.BackColor = Color.Silver
        MyPhraseThickBottom.BackColor = Color.Silver
        PictureBox2.BringToFront()                 '20171112
        TZBoardRTB.Clear()                                              '20171126
        TZBoardRTB.EnableAutoDragDrop = True                            '20171126
        TZBoardRTB.ScrollBars = RichTextBoxScrollBars.Vertical          '20171126
        TZBoardRTB.DetectUrls = True
        TZBoardRTB.ShowSelectionMargin = False          'VB2015で最初からチェックされている
        TZBoardRTB.HideSelection = False
        TZBoardRTB.SelectionBullet = False
        ' The board editor takes the same font name and size as the main editor, converted to
        ' Single.
        TZBoardRTB.Font = New Font(fontName1, CSng(fontSize1))
        TZBoardRTB.ForeColor = Color.Black
        TZBoardRTB.ImeMode = ImeMode.On
        TZBoardRTB.AcceptsTab = True                                     '20171112
        TZBoardRTB.SelectAll()                                           '20171206
        TZBoardRTB.SelectionIndent = 0                                   '20171206
        TZBoardRTB.SelectionStart = 0                                   '20171206
        TZBoardRTB.SelectionLength = 0                                   '20171206
        RTBHankakuSetSub(TZBoardRTB)
        TZBoardRTB.ContextMenuStrip = ContextMenuStrip1                 '20171113
        DataGridViewInitializeSub()
        ' The help buttons show only when the advice-icon option is off.
        HelpBtn9.Visible = Not OnePointAdviceIcon
        HelpBtn10.Visible = Not OnePointAdviceIcon
        HelpBtn12.Visible = Not OnePointAdviceIcon
        HelpBtn13.Visible = Not OnePointAdviceIcon           '20171209
        tsHelp8.Visible = Not OnePointAdviceIcon   '20170620
        TsHelp5.Visible = Not OnePointAdviceIcon   '20170620
        TsHelp9.Visible = Not OnePointAdviceIcon   '20170908
        tsHelp10.Visible = Not OnePointAdviceIcon   '20170908
        TsHelp11.Visible = Not OnePointAdviceIcon   '20171210
        ToolStrip1.ContextMenuStrip = ContextMenuStrip8     '20171123
        ToolStrip2.ContextMenuStrip = ContextMenuStrip8     '20171123
        ToolStrip3.ContextMenuStrip = ContextMenuStrip8     '20171123
        '文字書式の初期設定をする
        tsFontName.Items.Clear()
        ' Only families that support the Regular style are listed, since creating a Font with the
        ' default Regular style from other families fails.
        For Each ffam As FontFamily In FontFamily.Families
            If ffam.IsStyleAvailable(FontStyle.Regular) = True Then
                tsFontName.Items.Add(ffam.Name)
            End If
        Next
        ' A blank entry is added last in the font list and first in the size list. Sizes offered
        ' are 8 through 18.
        tsFontName.Items.Add("")
        tsFontName.Text = fontName1
        tsFontSize.Items.Clear()
        tsFontSize.Items.Add("")
        For H = 8 To 18
            tsFontSize.Items.Add(H.ToString)
        Next
        tsFontSize.Text = fontSize1
        tsWordInsert.Text = ""              '文字列挿入リストは初期設定で選択表示はなし
        tsWordInsert.DropDownItems.Clear()
        tsFaceMark.ForeColor = Color.Silver
        tsFaceMark.DropDownItems.Clear()
        tsIconImage.Text = ""               '20180112
        tsIconImage.DropDownItems.Clear()   '20180112
    End Sub

    ''' <summary>
    ''' The grid is a read-only, two-column list. The first column is fixed at 70 pixels and
    ''' centered, and the second fills the remaining width. Selection is single, full-row, with no
    ''' sorting, resizing, adding or deleting by the user.
    ''' </summary>
    Sub DataGridViewInitializeSub()
        DataGridView1.ColumnCount = 2
        DataGridView1.ColumnHeadersVisible = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        DataGridView1.Columns(0).Width = 70
        ' In Fill mode the displayed width is computed from the remaining space, so this only sets
        ' a starting value.
        DataGridView1.Columns(1).Width = DataGridView1.Columns(1).MinimumWidth
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.RowsDefaultCellStyle.Font = New Font("メイリオ", 9)
        DataGridView1.BackgroundColor = BaseLightColor
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.AllowUserToOrderColumns = False
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.ReadOnly = True
        DataGridView1.MultiSelect = False
        DataGridView1.AllowUserToResizeRows = False
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    ''' <summary>
    ''' Runs the steps that follow control setup: BGM, the autosave timer, the first-run dialog, the
    ''' weather check, the memo launcher, the caution window and the slideshow autostart.
    ''' </summary>
    Private Sub Form1StartupSub()

        BGMInitSub(True)

        If autoSaveSw = 1 Then
            ' Timer2 ticks every 5 seconds. autoSaveTimer holds the autosave period in
            ' milliseconds: an interval of 3 minutes gives 3 × 60 × 1000 = 180000.
            Timer2.Interval = 5000          '500から20171023
            Timer2.Enabled = True
            autoSaveTimer = autoSaveInterval * 60 * 1000    ' Minutes
        End If
        If fldCheck1 = 0 Then   '20101107 データ保存フォルダーがない時、文字列挿入を設定する
            ' ShowDialog blocks here until the startup form closes, so the steps below wait for
            ' it.
            FrmStartup.ShowDialog()                     '20171107Modalでロード
        End If
        If WeatherFlag = True Then          '20171221非表示にしている場合は上層検索しない
            Dim WX_1 As New TALNOREL_ClassLibrary.Weather(weatherFile, splWeatherImageFolder)
            ' The "yyyy/MM/dd" format uses the current culture's date separator for "/". If the
            ' weather mark index read for the current date is 0, mnWeatherSub is called.
            WX_1.weatherDataRead(CurDate.ToString("yyyy/MM/dd"))
            If WX_1.WeatherMarkIdxPro = 0 Then
                mnWeatherSub()
            End If
        End If
        If memoStartUp = 1 And mnMemo.Enabled = True Then    '20171107 20171110
            ' Launches a separate executable from the application's own folder when memo autostart
            ' is on and the memo menu is enabled.
            Process.Start(Application.StartupPath + "\SyviLia.NX.exe")
        End If
        '20180131 + 起動時メッセージ

        Dim selectedDay As Date = Today
        selectedDay = selectedDay.AddDays(-1)
        ' Dates are compared as formatted strings, so the time of day is ignored. The caution
        ' window appears only when the displayed date is exactly yesterday and the CautionWindow
        ' setting is still "0" (the default when unset).
        If selectedDay.ToString("yyyy/MM/dd") = CurDate.ToString("yyyy/MM/dd") Then     '20171106
            If GetSetting("TorbeRa.NP", "StartUp", "CautionWindow", "0") = "0" Then
                Dim NewForm As New FrmCaution
                ' The dialog is 70% of the main form's width, so a 1200-pixel form gives 840.
                NewForm.Width = CInt(Me.Width * 0.7)                'ダイアログの表示サイズ設定
                NewForm.ShowDialog()
                NewForm.Dispose()
            End If
        End If
        If pfSlideAutoStart = 1 Then                '20170628
            pfSlideShowStartSub()                       '2017073
        End If
    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadSw = True Then   '20171106
            ' Closes the first open form named frmHelp, if any. Leaving the loop right after Close
            ' avoids enumerating OpenForms after it has changed.
            For Each f As Form In Application.OpenForms     ' 終了時ヘルがあれば閉じる(20180203)
                If f.Name = "frmHelp" Then
                    f.Close()
                    Exit For
                End If
            Next

            Dim StartUpsafe As Boolean = False
            ' Closing goes ahead with only the main form open, or with exactly two forms when one
            ' of them is frmConfiguration. Any other count cancels the close and asks the user to
            ' close the other windows first.
            Select Case Application.OpenForms.Count                    '開いている帳票があれば中断する
                Case Is <= 1      '1.1ではメインのみなのでok
                    StartUpsafe = True
                Case 2      '20171224１.05c0では2になっていた
                    For Each ff As Form In Application.OpenForms
                        If ff.Name = "frmConfiguration" Then
                            StartUpsafe = True
                        End If
                    Next
            End Select
            If StartUpsafe = False Then
                e.Cancel = True
                MsgBox("開いているウィンドウを閉じてから再度操作して下さい", vbInformation + vbOKOnly, "徒然Diary.NX")
                Exit Sub
            End If
            ' Every timer is stopped before anything is saved, so no tick handler runs while state
            ' is being written and released.
            If Timer1.Enabled = True Then Timer1.Enabled = False 'タイマー1の停止（たぶん）
            If Timer2.Enabled = True Then Timer2.Enabled = False 'タイマー2の停止（タイマー１、２が起因するアプリケーションエラー防止)
            If Timer3.Enabled = True Then Timer3.Enabled = False 'タイマー3の停止

            If Timer_MpSlide.Enabled = True Then        ' MPのスライドタイマーを停止
                Timer_MpSlide.Enabled = False
            End If
            If Timer5.Enabled = True Then        ' BGMFADEOUTのタイマーを停止
                Timer5.Enabled = False
            End If
            If Timer_MpFadeOut.Enabled = True Then        ' MPのフェードアウトタイマーを停止
                Timer_MpFadeOut.Enabled = False
            End If
            If Timer7.Enabled = True Then        ' BGM FADEINのタイマーを停止
                Timer7.Enabled = False
            End If
            If Timer_MpFadeIn.Enabled = True Then        ' MPのフェードインのタイマーを停止
                Timer_MpFadeIn.Enabled = False
            End If
            'タイマーの停止、ウィンドウ数の確認はここで処理   '20171024 を動かす場所に注意(20180115)
            Try
                ' Tells the Windows multimedia control interface to close the current BGM file.
                ' Any exception here is ignored so it cannot stop shutdown.
                mciSendString("close """ & bgmCurFilePath & """", Nothing, 0, 0)
            Catch ex As Exception
            End Try
            ' Unsaved text is written first, then the board contents if that tab is showing, then
            ' the window state, before the registry cleanup.
            If textUpdateFlag1 = True Then FileUpdateSub()    '20171212ログに記録してからファイル更新する
            If TabControl3.SelectedTab Is TabPage_TZBoard Then TALNORELBoardUpdateSub()     '20171208
            windowSaveSub()
            RegistryDeleteSub()
            'アップデートインストールしたバージョン情報を記録する
            SaveSetting("TorbeRa.NP", "Info", "Version", CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart) + "." + CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart) + "." + CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart))   '20171121
            'アップデートインストール２段→追加するときここに追加
            If Newtab2PageSu <> 0 Then SaveSetting("TorbeRa.NP", "StartUp", "tab2PageSu", CStr(Newtab2PageSu))
        End If
    End Sub
    ''' <summary>
    ''' Writes the layout values that the next start and the Resize handler read back.
    ''' </summary>
    Private Sub windowSaveSub()
        SaveSetting("TorbeRa.NP", "form1", "wState", CStr(WindowState))
        ' Bounds are saved only in the Normal state (0), so maximized or minimized sizes never
        ' overwrite the restore bounds.
        If CInt(WindowState) = 0 Then           '20171101
            SaveSetting("TorbeRa.NP", "form1", "Left", CStr(Left))
            SaveSetting("TorbeRa.NP", "form1", "Top", CStr(Top))
            SaveSetting("TorbeRa.NP", "form1", "Width", CStr(Width))
            SaveSetting("TorbeRa.NP", "form1", "Height", CStr(Height))
        End If
        ' Splitter positions are skipped while minimized, when the layout does not reflect the
        ' real sizes.
        If WindowState <> FormWindowState.Minimized Then           '20171103
            SaveSetting("TorbeRa.NP", "design", "SpDisRightWidth1", SpDisRightWidth1.ToString)    'カレンダー一覧分割記録20171104
            SaveSetting("TorbeRa.NP", "design", "SpDisRightWidth2", SpDisRightWidth2.ToString)    '他分割記録　20171104
            SaveSetting("TorbeRa.NP", "design", "SplitterDistance3", SplitContainer3.SplitterDistance.ToString)    '20171112
        End If
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfCurGroup", pfCurGroup.ToString)
        ' The current photo position is stored in its group's slot, then every slot is joined with
        ' "/": {"3","0","5"} becomes "3/0/5".
        pfOrder(pfCurGroup) = pfCurrent.ToString()  '20171128　放置した時保存
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfOrderSave", String.Join("/", pfOrder))   '20170628
        ' SelectedTab is Nothing when every page was removed, so in that case the stored tab name
        ' is left as it was.
        If TabControl2.SelectedTab IsNot Nothing Then
            SaveSetting("TorbeRa.NP", "form1", "curTab2", TabControl2.SelectedTab.Name)
        End If
        If TabControl3.SelectedTab IsNot Nothing Then
            SaveSetting("TorbeRa.NP", "form1", "curTab3", TabControl3.SelectedTab.Name)  '20171122
        End If
    End Sub
End Class
End Namespace
