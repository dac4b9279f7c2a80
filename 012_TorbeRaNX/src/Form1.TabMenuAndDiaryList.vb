' Form1 menu, context-menu, tab and diary-list handlers. One rewrite walks every six-digit-named
' folder under TRZR_Path and changes one stored page title in every diary file, with the UI locked
' and auto-save suspended. Tab-position and mark choices are saved to the registry through
' SaveSetting under fixed section and key names. A shared context menu serves both TabControl2 and
' TabControl3. Right and left clicks on RichTextBox1 find the date of the entry under the pointer
' through DateGetFunction. That date drives the context menu, or it retargets or closes the open
' popup viewer in FmPopup.
Imports System.IO
Imports TRZR_ClassLibrary

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits Form

    '----------------------------------------------------------------
    'メニューバーの「タブや変更」をクリックしたときのサブルーチン
    '----------------------------------------------------------------
    Private Sub csTabHenko3_Click(sender As Object, e As EventArgs) Handles csTabHenko3.Click
        ' Holds the comma-separated page titles read from the end of each diary file.
        Dim field As String()
        Dim RichTextBox1 As New RichTextBox
        ' RichTextBoxA(7) declares eight boxes, indexes 0 through 7, and each is created in the
        ' loop below.
        Dim RichTextBoxA(7) As RichTextBox
        Dim RichTextBox2 As New RichTextBox
        Dim PageT As String

        'インスタンスを作成
        '配列の各要素にインスタンスを作成
        For i As Integer = 0 To RichTextBoxA.GetUpperBound(0)
            RichTextBoxA(i) = New RichTextBox
        Next

        ' The title to write everywhere is picked from mTabName. pageOrder(SelTabIndex) minus 2 is
        ' its index, so a pageOrder value of 3 gives index 1, the second title slot.
        PageT = mTabName(CInt(pageOrder(SelTabIndex)) - 2)
        ' AndAlso short-circuits the checks. The second prompt appears only after Yes, and only
        ' when the diary root folder exists.
        If MsgBox("「" + TabControl1.TabPages(SelTabIndex).Text + "」ページについて、" + ControlChars.CrLf +
               "入力済みのページのタイトルを「" + PageT + "」に一括変更しますか？", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "徒然Diary.NX") = MsgBoxResult.Yes AndAlso
           Directory.Exists(TRZR_Path) AndAlso
           MsgBox("「OK」をクリックすると開始します。" + ControlChars.CrLf + ControlChars.CrLf +
               "変更中はいかなる操作も行わないで下さい。" + ControlChars.CrLf + ControlChars.CrLf +
               "日記の記録日数が多いと時間がかかることがあります。", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Question, MsgBoxStyle), "徒然Diary.NX") = MsgBoxResult.Ok Then

            ' Unsaved edits are written first, so the bulk rewrite cannot be overwritten by the
            ' pending text later.
            If textUpdateFlag1 = True Then
                FileUpdateSub()
            End If

            ' Every menu, toolbar, calendar and tab control is disabled for the whole rewrite.
            ' Application.DoEvents below would otherwise let the user act on half-changed files.
            MenuStrip1.Enabled = False
            ToolStrip1.Enabled = False
            ToolStrip2.Enabled = False
            ToolStrip3.Enabled = False
            CalendarBase1.Enabled = False
            TabControl1.Enabled = False
            TabControl2.Enabled = False
            TabControl3.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            ' The current auto-save switch is kept in ansi1 and auto-save is turned off. The value
            ' is restored only after the loop finishes.
            Dim ansi1 As Integer = autoSaveSw
            If autoSaveSw = 1 Then
                ssLabel1.Text = ""
                autoSaveSw = 0
            End If

            ' Only subfolders whose name is numeric and exactly six characters long, such as
            ' 123456, are treated as diary folders. Other folders are ignored.
            For Each dirName As String In Directory.GetDirectories(TRZR_Path)
                Dim filename1 As String = Path.GetFileNameWithoutExtension(dirName)
                If IsNumeric(filename1) And filename1.Length = 6 Then
                    ssLabel1.Text = filename1 & "を変更中です"
                    ' DoEvents repaints the status text for each folder, and the wait cursor is
                    ' then set again.
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    For Each f As String In Directory.GetFiles(dirName)
                        Dim filename2 As String = Path.GetFileNameWithoutExtension(f)
                        Dim extension As String = Path.GetExtension(f)
                        ' Both .rtf and .dat files are accepted, and either one leads to loading
                        ' the diary from the matching pair of paths built below.
                        If (extension.ToLower() = ".rtf" Or extension.ToLower() = ".dat") Then
                            RichTextBox1.Clear()
                            RichTextBox1.Font = New Font(fontName1, CSng(fontSize1))
                            For ia As Integer = 0 To RichTextBoxA.GetUpperBound(0)
                                RichTextBoxA(ia).Clear()
                                RichTextBoxA(ia).Font = New Font(fontName1, CSng(fontSize1))
                            Next

                            ' An exception in loading, parsing or saving one file is swallowed, so
                            ' that file is left as it was and the loop moves on.
                            Try
                                Dim ExtRich As String
                                Dim ExtDat As String
                                ExtRich = Path.ChangeExtension(f, ".rtf")
                                ExtDat = Path.ChangeExtension(f, ".dat")
                                Dim DiaryReadWrite1 As New DiaryReadWrite
                                Dim ret1 As Byte = 0
                                ' diaryLoad receives both the .rtf and the .dat path of the same
                                ' base name and fills RichTextBox2.
                                ret1 = DiaryReadWrite1.diaryLoad(RichTextBox2, ExtRich, ExtDat)

                                ' The title list follows the marker "=====###%%%9" plus a line
                                ' feed, which is 13 characters. When the marker is absent the file
                                ' is left unchanged.
                                Dim pages1 As Integer = RichTextBox2.Text.IndexOf("=====###%%%9" + vbLf)
                                If pages1 <> -1 Then
                                    ' Index pages1 + 13 is the first character after the marker,
                                    ' so only the comma list is selected.
                                    RichTextBox2.SelectionStart = pages1 + 13
                                    RichTextBox2.SelectionLength = RichTextBox2.Text.Length - (pages1 + 12)
                                    field = Split(RichTextBox2.SelectedText, ",")
                                    ' ReDim Preserve forces exactly seven slots, 0 through 6. A
                                    ' shorter list is padded with Nothing and a longer one is cut.
                                    ReDim Preserve field(6)
                                    ' The file is rewritten only when the target slot differs, so
                                    ' files that already carry the new title are not saved again.
                                    If field(CInt(pageOrder(SelTabIndex)) - 2) <> PageT Then
                                        field(CInt(pageOrder(SelTabIndex)) - 2) = PageT
                                        Dim delimited_field As String = ""
                                        For i As Integer = 0 To field.GetUpperBound(0)
                                            If delimited_field <> "" Then
                                                delimited_field += ","
                                            End If
                                            ' Empty slots, including the padded Nothing ones, are
                                            ' filled with the default mTabName entry. For "A,,C",
                                            ' slot 1 becomes mTabName(1) and slots 3 to 6 become
                                            ' mTabName(3) to mTabName(6).
                                            delimited_field &= IIf(field(i) <> "", field(i), mTabName(i))
                                        Next
                                        ' Everything from the marker to the end of the text is
                                        ' replaced with the marker plus the rebuilt list.
                                        RichTextBox2.SelectionStart = pages1
                                        RichTextBox2.SelectionLength = RichTextBox2.Text.Length - pages1
                                        RichTextBox2.SelectedText = "=====###%%%9" + vbLf + delimited_field
                                        Dim DiaryReadWrite2 As New DiaryReadWrite
                                        Dim ret2 As Byte = 0
                                        ' The diary is saved back to the same pair of paths.
                                        ' cryptSw is passed, so the current encryption switch
                                        ' applies.
                                        ret2 = DiaryReadWrite2.diarySave(RichTextBox2, cryptSw, ExtRich, ExtDat)

                                    End If
                                End If
                            Catch ex As Exception
                            End Try

                        End If
                    Next
                End If
            Next

            MenuStrip1.Enabled = True
            ToolStrip1.Enabled = True
            ToolStrip2.Enabled = True
            ToolStrip3.Enabled = True
            CalendarBase1.Enabled = True
            TabControl1.Enabled = True
            TabControl2.Enabled = True
            TabControl3.Enabled = True
            ' The controls are re-enabled, and MainDispSub runs so the displayed diary shows the
            ' new title.
            MainDispSub()
            Cursor.Current = Cursors.Default
            ssLabel1.Text = ""
            MsgBox("変更が終了しました。", CType(MsgBoxStyle.Information, MsgBoxStyle), "徒然Diary.NX")
            autoSaveSw = CByte(ansi1)
        End If

        ' These disposals run whether the user confirmed or cancelled.
        RichTextBox1.Dispose()
        RichTextBox2.Dispose()
        For i As Integer = 0 To RichTextBoxA.GetUpperBound(0)
            RichTextBoxA(i).Dispose()
        Next

    End Sub
    '-------------------------------------------------------------------------
    'メニューバーの「表示」―「タブの表示」―「タブの位置」をクリックしたとき
    '-------------------------------------------------------------------------
    Private Sub csTabTop_Click(sender As Object, e As EventArgs) _
            Handles csTabTop.Click, csTabBottom.Click, csTabLeft.Click, csTabRight.Click
        Dim TabNo As Integer = 0

        ' Each of the four menu items maps to an alignment for TabControl1 and to a stored index:
        ' 0 top, 1 bottom, 2 left, 3 right.
        Select Case CType(sender, ToolStripMenuItem).Name
            Case "csTabTop"
                TabNo = 0
                TabControl1.Alignment = TabAlignment.Top
            Case "csTabBottom"
                TabNo = 1
                TabControl1.Alignment = TabAlignment.Bottom
            Case "csTabLeft"
                TabNo = 2
                TabControl1.Alignment = TabAlignment.Left
            Case "csTabRight"
                TabNo = 3
                TabControl1.Alignment = TabAlignment.Right
        End Select

        ' The index is written to the StartUp section as tab2Position through the VB registry
        ' settings.
        SaveSetting("TorbeRa.NP", "StartUp", "tab2Position", CStr(TabNo))

    End Sub

    '-------------------------------------------------------------------------------------------
    'メニューバーの「表示」―「表示項目」―「日記の種類を表示」-「付加する印」をクリックしたとき
    '-------------------------------------------------------------------------------------------
    Private Sub csTabMarkW_Click(sender As Object, e As EventArgs) Handles csTabMarkW.Click, csTabMarkY.Click, csTabMarkG.Click
        ' The three mark items map to 0, 1 and 2.
        Dim parent As Integer = 0
        Select Case CType(sender, ToolStripMenuItem).Name
            Case "csTabMarkW"
                parent = 0
            Case "csTabMarkY"
                parent = 1
            Case "csTabMarkG"
                parent = 2
        End Select

        ' Nothing is saved or redrawn when the already active mark is chosen again.
        If parent <> tab2Mark Then
            tab2Mark = parent
            SaveSetting("TorbeRa.NP", "StartUp", "tab2Mark", CStr(tab2Mark))
            TabControl1NameAndMarkSub2()
        End If

    End Sub

    '-------------------------------------------------------------------------
    '「表示」－「タブの表示」－「ページ数」をクリックしたとき
    '-------------------------------------------------------------------------
    Private Sub csTabPage1_Click(sender As Object, e As EventArgs) _
            Handles csTabPage1.Click, csTabPage2.Click, csTabPage3.Click, csTabPage4.Click, csTabPage5.Click, csTabPage6.Click, csTabPage7.Click, csTabPage0.Click
        Dim parent As Integer = 0
        ' Item csTabPageN maps to N, so the page count stored below is N + 1, from 1 for
        ' csTabPage0 up to 8 for csTabPage7.
        Select Case CType(sender, ToolStripMenuItem).Name
            Case "csTabPage0"
                parent = 0
            Case "csTabPage1"
                parent = 1
            Case "csTabPage2"
                parent = 2
            Case "csTabPage3"
                parent = 3
            Case "csTabPage4"
                parent = 4
            Case "csTabPage5"
                parent = 5
            Case "csTabPage6"
                parent = 6
            Case "csTabPage7"
                parent = 7
        End Select

        ' Newtab2PageSu only records the new count. The message tells the user that it takes
        ' effect after a restart.
        Newtab2PageSu = parent + 1

        If MsgBox("設定したページ数は徒然Diary.NXを再起動すると有効になります。" + ControlChars.CrLf + ControlChars.CrLf +
                  "「OK」をクリックして下さい。然Diary.NXが終了します。", CType(MsgBoxStyle.Information, MsgBoxStyle), "再起動の確認") = MsgBoxResult.Ok Then
            ' The form closes after the user confirms with OK, which ends the program so the new
            ' count can be applied at the next start.
            Me.Close()
        End If

    End Sub
    '-------------------------------------------------------------------------
    '「表示」－「タブの表示」－「表示順設定」をクリックしたとき
    '-------------------------------------------------------------------------
    Private Sub csTabOrder_Click(sender As Object, e As EventArgs) Handles csTabOrder.Click

        'メニューバーの「表示タ順に関する設定」処理
        'メニューの「表示」－「タブの表示」－「表示順設定」
        Dim frmPageOrder1 As New frmPageOrder
        ' The order dialog is modal. It is disposed explicitly because ShowDialog does not dispose
        ' the form on close.
        frmPageOrder1.ShowDialog()
        frmPageOrder1.Dispose()

    End Sub

    '-------------------------------------------------- --------------------------------------
    '【キャンセルボタン】
    'カレンダーの上部のタブコントロールの右部に表示されるキャンセルボタンを
    'クリックしたときに起動される。
    '-------------------------------------------------------------------------
    Private Sub csCancel9_Click(sender As Object, e As EventArgs) Handles csCancel9.Click

    End Sub

    '-------------------------------------------------------------------------
    '左上カレンダー上部の「日記」タブをクリックしたとき
    '日記の枠の形を変える
    '-------------------------------------------------------------------------
    Sub MainSheetBorderSub()
        ' PictureBox6 is moved onto the tab page at index currTab2 and brought in front of that
        ' page's other controls.
        PictureBox6.Parent = TabControl1.TabPages(CType(currTab2, Integer))
        PictureBox6.BringToFront()
    End Sub

    Private Sub HelpBtn10_MouseEnter(sender As Object, e As EventArgs) Handles HelpBtn10.MouseEnter
        ' ErrorImage and InitialImage are used here as the hover image and the normal image.
        HelpBtn10.Image = HelpBtn10.ErrorImage

    End Sub

    Private Sub HelpBtn10_MouseLeave(sender As Object, e As EventArgs) _
        Handles HelpBtn10.MouseLeave
        HelpBtn10.Image = HelpBtn10.InitialImage

    End Sub
    '--------------------------------------------------------------------------------
    'ヘルプボタン
    '--------------------------------------------------------------------------------
    Private Sub HelpBtn10_MouseClick(sender As Object, e As MouseEventArgs) Handles HelpBtn10.MouseClick
        ' Help opens modeless and owned by this form, at the anchor for this screen.
        Dim FmHelp1 As New TRZR_Help.NX.frmHelp()

        FmHelp1.cmdLinkAddress = "First.htm#0030"
        FmHelp1.Show(Me)

    End Sub

    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged

        ' Tab changes raised while the form is still loading are ignored.
        If LoadSw = False Then
            Exit Sub
        End If

        '　直前のタブページを記録しておく
        If CurTab2 = "MyPhrasePage" Then
            ' The phrase slideshow is stopped when leaving the phrase page. CurTab2 still holds
            ' the page being left at this point.
            PMyPhraseSlideShowStartStopSub(False)
        End If
        CurTab2 = TabControl2.SelectedTab.Name

        ' The list page is rebuilt each time it is shown. The phrase page is re-initialised and
        ' starts the slideshow only if auto-slide is on.
        Select Case TabControl2.SelectedTab.Name
            Case "DiaryListPage"
                DiaryListEditAndDispSub()
            Case "MyPhrasePage"
                MyPhraseInitializeSub()
                '　スライドショーの設定がONのときはスライドショーを開始
                If MyPhraseAutoSlide = True Then
                    PMyPhraseSlideShowStartStopSub(True)
                End If
        End Select

    End Sub

    Private Sub TabControl2_MouseUp(sender As Object, e As MouseEventArgs) Handles TabControl2.MouseUp

        ' Only a right-button release opens the position menu.
        If e.Button <> MouseButtons.Right Then
            Exit Sub
        End If

        Dim DarkMode1 As New DarkMode
        DarkMode1.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip10, BaseMiddleColor2)

        ' Top and bottom are always offered. Left and right depend on VistaAnd7. The alignment
        ' already in use is then disabled.
        csTabTop2.Enabled = True
        csTabBottom2.Enabled = True
        csTabLeft2.Enabled = VistaAnd7
        csTabRight2.Enabled = VistaAnd7
        Select Case TabControl2.Alignment
            Case TabAlignment.Top
                csTabTop2.Enabled = False
            Case TabAlignment.Bottom
                csTabBottom2.Enabled = False
            Case TabAlignment.Left
                csTabLeft2.Enabled = False
            Case TabAlignment.Right
                csTabRight2.Enabled = False
        End Select
        ' Showing the menu with TabControl2 as the control makes TabControl2 its SourceControl,
        ' which the click handler below checks.
        ContextMenuStrip10.Show(TabControl2, New Point(e.X, e.Y))
    End Sub

    Private Sub csTabTop2_Click(sender As Object, e As EventArgs) Handles csTabTop2.Click, csTabBottom2.Click, csTabLeft2.Click, csTabRight2.Click
        Dim TabNo As Integer = 0

        ' ContextMenuStrip10 is shared. SourceControl decides whether TabControl2 or TabControl3
        ' is re-aligned, and which key, tab3Position or tab1Position, stores the 0 to 3 index.
        If ContextMenuStrip10.SourceControl Is TabControl2 Then
            Select Case CType(sender, ToolStripMenuItem).Name
                Case "csTabTop2"
                    TabNo = 0
                    TabControl2.Alignment = TabAlignment.Top
                Case "csTabBottom2"
                    TabNo = 1
                    TabControl2.Alignment = TabAlignment.Bottom
                Case "csTabLeft2"
                    TabNo = 2
                    TabControl2.Alignment = TabAlignment.Left
                Case "csTabRight2"
                    TabNo = 3
                    TabControl2.Alignment = TabAlignment.Right
            End Select

            SaveSetting("TorbeRa.NP", "form1", "tab3Position", CStr(TabNo))
            ' DoEvents lets the new tab layout settle before the visible panel is invalidated and
            ' repainted at its new size.
            Application.DoEvents()

            If TabControl2.SelectedTab Is DiaryListPage Then
                ListBasePanel.Invalidate()
            End If
            If TabControl2.SelectedTab Is MyPhrasePage Then
                MyPhraseBasePanel.Invalidate()
            End If

        Else

            Select Case CType(sender, ToolStripMenuItem).Name
                Case "csTabTop2"
                    TabNo = 0
                    TabControl3.Alignment = TabAlignment.Top
                Case "csTabBottom2"
                    TabNo = 1
                    TabControl3.Alignment = TabAlignment.Bottom
                Case "csTabLeft2"
                    TabNo = 2
                    TabControl3.Alignment = TabAlignment.Left
                Case "csTabRight2"
                    TabNo = 3
                    TabControl3.Alignment = TabAlignment.Right
            End Select

            SaveSetting("TorbeRa.NP", "form1", "tab1Position", CStr(TabNo))

            If TabControl3.SelectedTab Is TabPage_TZBoard Then
                ' The TZBoard panel is repainted only when its page is the selected one.
                Application.DoEvents()
                TZBoardPanel.Invalidate()
            End If
        End If

    End Sub

    Private Sub ToolStrip8_MouseEnter(sender As Object, e As EventArgs) Handles tsConfiguration8.MouseEnter, tsHelp8.MouseEnter, tsPopup8.MouseEnter, tsYear8.MouseEnter, tsDay8.MouseEnter
        ' The hand cursor is shown over these five toolbar buttons and reset on leave.
        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub ToolStrip8_MouseLeave(sender As Object, e As EventArgs) Handles tsConfiguration8.MouseLeave, tsHelp8.MouseLeave, tsPopup8.MouseLeave, tsYear8.MouseLeave, tsDay8.MouseLeave
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub RichTextBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseDown

        '右クリックのときはカーソル位置を保持する
        If e.Button <> MouseButtons.Right Then
            Me.ActiveControl = Nothing
            e = Nothing
        End If

    End Sub

    Public Sub RichTextBox1_SelectionChanged(sender As Object, e As EventArgs) Handles RichTextBox1.SelectionChanged
        ' Selection changes during loading do not trigger repaints.
        If LoadSw = False Then
            Exit Sub
        End If
        ' ListBasePanel is repainted on selection, scroll and wheel events, so its drawing follows
        ' the text's current position.
        ListBasePanel.Invalidate()

    End Sub

    Public Sub RichTextBox1_VScroll(sender As Object, e As EventArgs) Handles RichTextBox1.VScroll
        ListBasePanel.Invalidate()

    End Sub

    Public Sub RichTextBox1_MouseWheel(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseWheel
        ListBasePanel.Invalidate()

    End Sub

    Private Sub ToolStrip8_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip8.ItemClicked

        Select Case e.ClickedItem.Name

            Case "tsDay8"
                '--------------------------------------------------------------
                'ボタンをクリックしたときのイベント（一日版）
                '--------------------------------------------------------------
                DayYearChangeSub("0")

            Case "tsYear8"
                '--------------------------------------------------------------
                'ボタンをクリックしたときのイベント（年間版）
                '--------------------------------------------------------------
                DayYearChangeSub("1")

            Case "tsConfiguration8"
                ' The configuration form is shown modally and disposed afterwards.
                frmConfiguration3.ShowDialog()
                frmConfiguration3.Dispose()

            Case "tsPopup8"
                ' The last entry of DateArray is formatted as a date string and parsed back, which
                ' drops any time part before the popup opens.
                FmPopupOpenSub(CDate(DateArray(DateArray.GetUpperBound(0)).ToString("yyyy/MM/dd")))

            Case "tsHelp8"
                Dim FmHelp1 As New TRZR_Help.NX.frmHelp()

                FmHelp1.cmdLinkAddress = "Benri.htm#0014"
                FmHelp1.Show(Me)

        End Select
    End Sub

    '--------------------------------------------------------------------------
    'リストを日別にするか、年別にするかのフラグを更新する
    '--------------------------------------------------------------------------
    Private Sub DayYearChangeSub(para As String)
        ' The flag is written first, then registrySub and DiaryListEditAndDispSub run in that
        ' order to rebuild the list.
        SaveSetting("TorbeRa.NP", "StartUp", "DayYearFlag3", para)
        registrySub()
        DiaryListEditAndDispSub()
    End Sub

    Private Sub RichTextBox1_MouseUp_Right(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseUp
        ' Left-button releases are handled by the MouseClick handler instead.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        ' The context menu is suppressed while a popup viewer is open, because clicks then
        ' retarget the popup.
        If FmPopup Is Nothing Then
            ContextMenuStrip12.Show(DirectCast(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub ContextMenuStrip12_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip12.Opening

        Dim DarkMode1 As New DarkMode
        DarkMode1.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip12, BaseMiddleColor2)

        ' Search is enabled only when text is selected.
        If RichTextBox1.SelectionLength > 0 Then
            csSearch12.Enabled = True
        Else
            csSearch12.Enabled = False
        End If

        ' The date under the pointer is stored in ClickDate for the item handlers. When it is
        ' empty, the date items show generic text and are disabled.
        ClickDate = DateGetFunction()
        If ClickDate <> "" Then
            csPopup12.Text = ClickDate + "の日記をポップアップビューアで開く"
            csDate12.Text = ClickDate + "の日記に変更する"
            csPopup12.Enabled = True
            csDate12.Enabled = True
        Else
            ClickDate = DateGetFunction()
            csPopup12.Text = "日記をポップアップビューアで開く"
            csDate12.Text = "日記の日付を変更する"
            csPopup12.Enabled = False
            csDate12.Enabled = False
        End If

    End Sub

    Private Function DateGetFunction() As String
        Dim Pos1 As Integer
        Dim pos2 As Integer
        Dim wStr As String

        ' The pointer position is converted to a character index in RichTextBox1. The search then
        ' runs backwards from that index to find the nearest preceding "◆".
        Pos1 = RichTextBox1.GetCharIndexFromPosition(RichTextBox1.PointToClient(Cursor.Position))
        pos2 = RichTextBox1.Find("◆", 0, Pos1, RichTextBoxFinds.Reverse + RichTextBoxFinds.NoHighlight)

        If pos2 <> -1 Then
            ' Up to 11 characters after the mark are taken and trimmed. Math.Min keeps Substring
            ' inside the text, so a mark at index 40 in 45 characters yields 4 characters.
            wStr = Trim(RichTextBox1.Text.Substring(pos2 + 1, Math.Min(11, RichTextBox1.Text.Length - pos2 - 1)))
            ' Text that IsDate cannot parse gives an empty result, as does a missing mark.
            If IsDate(wStr) = False Then wStr = ""
            DateGetFunction = wStr
        Else
            DateGetFunction = ""
        End If
    End Function

    Private Sub ContextMenuStrip12_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip12.ItemClicked
        Dim RichTextBoxW As RichTextBox
        Dim wStr As String

        Select Case e.ClickedItem.Name
            Case "csCopy12"
                '---------------------------------------------------
                '選択されたテキストをコピーする
                '---------------------------------------------------
                If RichTextBox1.SelectionLength = 0 Then
                    RichTextBox1.SelectAll()
                    RichTextBox1.Copy()
                    RichTextBox1.SelectionLength = 0
                Else
                    RichTextBox1.Copy()
                End If

                ' The clipboard content is pasted into a scratch box, passed through
                ' DarkMode_RichTextBox_Sub_2, and copied again. The clipboard therefore ends up
                ' holding the processed copy.
                RichTextBoxW = New RichTextBox
                RichTextBoxW.Paste()
                Dim DarkMode1 As New DarkMode
                DarkMode1.DarkMode_RichTextBox_Sub_2(DarkMode, RichTextBoxW)
                RichTextBoxW.SelectAll()
                RichTextBoxW.Copy()
                RichTextBoxW.Dispose()

            Case "csSearch12"
                '---------------------------------------------------
                '選択された単語を徒然Diary.NX全体から検索する
                '---------------------------------------------------
                If textUpdateFlag1 = True Then
                    ' Pending edits are saved before searching. Line breaks and tabs are stripped
                    ' from the selection so the search term is a single line.
                    FileUpdateSub()
                End If
                wStr = Replace(Replace(Replace(Replace(RichTextBox1.SelectedText, vbCrLf, ""), vbCr, ""), vbLf, ""), vbTab, "")
                SearchSub(wStr)

            Case "csTextEditor12"
                '---------------------------------------------------
                '「メモ帳」を使って日記を開く
                '---------------------------------------------------
                Dim TextFileName As String
                ' GetTempFileName creates an empty file. It is deleted and its name reused with a
                ' .txt extension, so Process.Start opens the text with the program associated with
                ' that extension.
                Dim TempBase As String = Path.GetTempFileName()
                File.Delete(TempBase)
                TextFileName = TempBase + ".txt"
                RichTextBox1.SaveFile(TextFileName, RichTextBoxStreamType.PlainText)
                Process.Start(TextFileName)

            Case "csRtfEditor12"
                '--------------------------------------------------
                '「ワードパッド」を使って日記を開く
                '--------------------------------------------------
                Dim RtfFileName As String
                Dim TempBase As String = Path.GetTempFileName()
                File.Delete(TempBase)
                RtfFileName = TempBase + ".rtf"
                ' The RTF is copied into a scratch box, so the DarkMode adjustment applies to the
                ' exported file and not to RichTextBox1.
                RichTextBoxW = New RichTextBox
                RichTextBoxW.Rtf = RichTextBox1.Rtf
                Dim DarkMode1 As New DarkMode
                DarkMode1.DarkMode_RichTextBox_Sub_2(DarkMode, RichTextBoxW)
                RichTextBoxW.SaveFile(RtfFileName, RichTextBoxStreamType.RichText)
                RichTextBoxW.Dispose()
                Process.Start(RtfFileName)

            Case "csDate12"
                If textUpdateFlag1 = True Then
                    FileUpdateSub()
                End If

                ' ClickDate was set when the menu opened. The calendar spinners, diary view and
                ' calendar are updated in this order to match the new date.
                CurDate = CDate(ClickDate)
                NumericUpDown2.Value = CurDate.Year
                NumericUpDown3.Value = CurDate.Month
                DiaryReDisplaySub()
                CalendarReDrawSub()
                FocusSetSub()

            Case "csPopup12"
                ' The clicked date is normalised to a time-free date before the popup opens.
                FmPopupOpenSub(CDate(CDate(ClickDate).ToString("yyyy/MM/dd")))

        End Select
    End Sub


    Private Sub RichTextBox1_MouseClick_Left(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' Left clicks matter only while a popup viewer is open.
        If FmPopup Is Nothing Then
            Exit Sub
        End If

        ClickDate = DateGetFunction()
        If ClickDate = "" Then
            Exit Sub
        End If

        ' Clicking the date the popup already shows closes it. The FormClosed handler is detached
        ' first, so FmPopup_FormClosed does not run on Dispose, and the controls are re-enabled
        ' here.
        If ClickDate = FmPopup.PopupDate.ToString("yyyy/MM/dd") Then
            RemoveHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed
            FmPopup.Dispose()
            FmPopup = Nothing
            MenuStrip1.Enabled = True
            ToolStrip1.Enabled = True
            ToolStrip2.Enabled = True
            ToolStrip3.Enabled = True
            ToolStrip8.Enabled = True
            CalendarBase1.Enabled = True
            Exit Sub
        End If

        ' Otherwise the popup is retargeted. The page is currTab2 when DispPage3 is 0 and 9
        ' otherwise, then the popup redraws and is brought to the front.
        FmPopup.argDate = CDate(ClickDate).ToString("yyyy/MM/dd")
        FmPopup.argDateArray = DateArray
        FmPopup.argPage = CInt(IIf(DispPage3 = 0, currTab2, 9))

        FmPopup.ReShow()
        FmPopup.BringToFront()

    End Sub

End Class
End Namespace
