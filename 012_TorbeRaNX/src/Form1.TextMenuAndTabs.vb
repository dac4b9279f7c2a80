' Handlers for the editor context menu, the holiday and anniversary banner, editor text and mouse
' events, and the page tabs with their right-click menu. Most context-menu handlers work on the
' shared field objRTB, which must already point at the editor the menu was opened on; most set it
' back to Nothing when done. Bullet choices, the current tab and tab titles are saved with
' SaveSetting under "TorbeRa.NP"/"StartUp". iwaiSub builds the banner text and starts Timer3,
' whose ticks first scroll the text and then blink it. Changing tabs goes through
' TabControl1_SelectedIndexChanged, which moves BasePanel and Body1 onto the new page and redraws
' it.
Imports System.Xml

Namespace TorbeRa.NX
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

''' <summary>
''' Maps the clicked item's name, compared in lower case, to bullet style 1–7; any other name gives
''' 0.
''' </summary>
Private Sub csBullet1_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csBullet1.DropDownItemClicked
    Dim Mark As Integer
    Select Case e.ClickedItem.Name.ToLower
        Case "csbullet11000" : Mark = 1
        Case "csbullet12000" : Mark = 2
        Case "csbullet12100" : Mark = 3
        Case "csbullet12200" : Mark = 4
        Case "csbullet13000" : Mark = 5
        Case "csbullet13100" : Mark = 6
        Case "csbullet13200" : Mark = 7
        Case Else : Mark = 0
    End Select
    If objRTB Is Body1 Then
        ' For Body1 the style is stored per page, indexed by pageOrder(currTab2) - 1; for example,
        ' pageOrder "3" writes Bullet9Flag(2). The whole array is then saved as one comma-joined
        ' string.
        Bullet9Flag(CInt(pageOrder(currTab2)) - 1) = Mark.ToString
        SaveSetting(appName:="TorbeRa.NP", section:="StartUp", key:="Bullet9Flag", setting:=String.Join(",", Bullet9Flag))
    Else
        ' Editors other than Body1 share a single BulletFlag value.
        BulletFlag = Mark
        SaveSetting(appName:="TorbeRa.NP", section:="StartUp", key:="BulletFlag", setting:=Mark.ToString)
    End If
    ' The style is applied to the editor the menu was opened on, and the shared reference is then
    ' cleared.
    setBulletNumberingSub(objRTB, Mark, 1)
    objRTB = Nothing
End Sub
''' <summary>
''' Uses the same name-to-style mapping as csBullet1, but applies the style without saving it.
''' </summary>
Private Sub csBullet_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csBullet.DropDownItemClicked
    Dim Mark As Integer
    Select Case e.ClickedItem.Name.ToLower
        Case "csbullet1000" : Mark = 1
        Case "csbullet2000" : Mark = 2
        Case "csbullet2100" : Mark = 3
        Case "csbullet2200" : Mark = 4
        Case "csbullet3000" : Mark = 5
        Case "csbullet3100" : Mark = 6
        Case "csbullet3200" : Mark = 7
        Case Else : Mark = 0
    End Select
    setBulletNumberingSub(objRTB, Mark, 1)
    objRTB = Nothing
End Sub
Public Sub csAll_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csAll_Select.Click
    objRTB.SelectAll()
    objRTB = Nothing
End Sub
''' <summary>
''' The dialog limits sizes to 8–18 and hides the color choice. SelectionFont is Nothing when the
''' selection mixes fonts, so the dialog is preset only when the selection has one font.
''' </summary>
Public Sub csFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csFont.Click
    Using fontDlg As New FontDialog
        With fontDlg
            'フォントダイアログの各種設定
            .FontMustExist = True                                      '存在するフォント以外指定された場合のエラー表示
            .ShowColor = False                                         '色の設定表示
            .MinSize = 8                                               '表示可能な最小フォントサイズ
            .MaxSize = 18                                              '表示可能な最大フォントサイズ
            .AllowVerticalFonts = False                                '縦書きフォントの表示
            .ShowEffects = True                                        '色、下線などの効果の表示
            .FixedPitchOnly = False                                    '等間隔フォント以外の表示
            .AllowVectorFonts = True
            If objRTB.SelectionFont IsNot Nothing Then
                .Font = objRTB.SelectionFont
            End If
            If .ShowDialog() = DialogResult.OK Then
                objRTB.SelectionFont = .Font
                tsFontName.Text = .Font.Name
                ' CInt rounds half to even, so the toolbar shows 10 for a 10.5 pt font.
                tsFontSize.Text = CInt(.Font.Size)
            End If
            ' Cleared whether the dialog was accepted or cancelled.
            objRTB = Nothing
        End With
    End Using
End Sub
Public Sub csFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csFontColor.Click
    ' The color form is seeded with the selection's current color, and its result is applied only
    ' when ResultPro is 1.
    Dim formColor As New TALNOREL_ClassLibrary.ColorDialogClass(objRTB.SelectionColor)
    If formColor.ResultPro = 1 Then
        objRTB.SelectionColor = formColor.newColorPro
    End If
    objRTB = Nothing
End Sub
''' <summary>
''' The three one-touch items pass preset indexes 0, 1 and 2 to mnOneTouchFontSub.
''' </summary>
Private Sub csOneTouchFont1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csOneTouchFont1.Click
    mnOneTouchFontSub(0)
End Sub
Private Sub csOneTouchFont2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csOneTouchFont2.Click
    mnOneTouchFontSub(1)
End Sub
Private Sub csOneTouchFont3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csOneTouchFont3.Click
    mnOneTouchFontSub(2)
End Sub
Private Sub csOneTouchFontUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csOneTouchFontUndo.Click
    ' Resets the selection to fontName1/fontSize1, regular style, with white text in dark mode and
    ' the system window text color otherwise.
    objRTB.SelectionFont = New Font(fontName1, CSng(fontSize1), FontStyle.Regular)
    objRTB.SelectionColor = IIf(DarkMode, Color.White, SystemColors.WindowText)
End Sub
Public Sub csSearch2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csSearch2.Click
    Dim Word1 As String = objRTB.SelectedText
    ' CRLF pairs are removed first, then any lone CR, LF or tab, so a multi-line selection becomes
    ' one search term; "ab" CRLF "cd" becomes "abcd".
    Word1 = Replace(Word1, vbCrLf, "")
    Word1 = Replace(Word1, vbCr, "")
    Word1 = Replace(Word1, vbLf, "")
    Word1 = Replace(Word1, Chr(9), "")
    SearchSub(Word1)
    objRTB = Nothing
End Sub
Private Sub csDateAdd_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csDateAdd.DropDownItemClicked
    ' The clicked item's text replaces the current selection, or is inserted at the caret when
    ' nothing is selected.
    objRTB.SelectedText = e.ClickedItem.Text
    objRTB = Nothing
End Sub
Private Sub csTimeAdd_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csTimeAdd.DropDownItemClicked
    objRTB.SelectedText = e.ClickedItem.Text
    objRTB = Nothing
End Sub
Public Sub csDeletet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csDelete.Click
    ' Setting SelectedRtf to empty deletes the selected text together with its formatting.
    objRTB.SelectedRtf = ""
    objRTB = Nothing
End Sub
Public Sub csFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csFavorite.Click
    mnFavoriteSub()
End Sub
Public Sub csTextEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTextEditor.Click
    ' The whole editor, not just the selection, is written as plain text to a temp file with a
    ' GUID name, then opened with the shell's associated program.
    Dim txtTempfile = System.IO.Path.Combine(System.IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".txt")
    objRTB.SaveFile(txtTempfile, RichTextBoxStreamType.PlainText)
    Process.Start(txtTempfile)
    ' Afterwards the selection collapses to the start of the text.
    objRTB.SelectionStart = 0
    objRTB.SelectionLength = 0
    objRTB = Nothing
End Sub
Public Sub csRtfEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csRtfEditor.Click
    Dim rtfTempfile = System.IO.Path.Combine(System.IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".rtf")
    ' The RTF is copied into a throwaway RichTextBox so the dark-mode adjustment changes only the
    ' exported copy, not the editor on screen; the copy is disposed once saved.
    Dim rtb As New RichTextBox
    rtb.Rtf = objRTB.Rtf
    Dim dk As New TALNOREL_ClassLibrary.DarkMode
    dk.DarkMode_RichTextBox_Sub_2(DarkMode, rtb)
    rtb.SaveFile(rtfTempfile, RichTextBoxStreamType.RichText)
    rtb.Dispose()
    Process.Start(rtfTempfile)
    objRTB.SelectionStart = 0
    objRTB.SelectionLength = 0
    objRTB = Nothing
End Sub
Public Sub csUndo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csUndo2.Click
    ' Chooses the editor by its Name; any other name does nothing except clear objRTB.
    ' UndoRedoBtnSetSub runs after each undo to refresh the undo/redo buttons.
    Select Case objRTB.Name
        Case "Topics1"
            If Topics1.CanUndo Then Topics1.Undo()
            Call UndoRedoBtnSetSub()
        Case "Body1"
            If Body1.CanUndo Then Body1.Undo()
            Call UndoRedoBtnSetSub()
        Case "TZBoardRTB"
            If TZBoardRTB.CanUndo Then TZBoardRTB.Undo()
            Call UndoRedoBtnSetSub()
    End Select
    objRTB = Nothing
End Sub
Public Sub csRedo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csRedo2.Click
    ' Same dispatch as csUndo2, but for redo.
    Select Case objRTB.Name
        Case "Topics1"
            If Topics1.CanRedo Then Topics1.Redo()
            Call UndoRedoBtnSetSub()
        Case "Body1"
            If Body1.CanRedo Then Body1.Redo()
            Call UndoRedoBtnSetSub()
        Case "TZBoardRTB"
            If TZBoardRTB.CanRedo Then TZBoardRTB.Redo()
            Call UndoRedoBtnSetSub()
    End Select
    objRTB = Nothing
End Sub
Public Sub csCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csCancel.Click
    ' Cancelling only drops the shared editor reference.
    objRTB = Nothing
End Sub
Public Sub csToolbarCustomize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csToolBarCustomize.Click
    ' The toolbar form is disposed once its modal dialog closes.
    frmToolBar.ShowDialog()
    frmToolBar.Dispose()
End Sub
Public Sub iwaiSub()
    ' The national holiday for CurDate is the starting value.
    Dim ii As New TALNOREL_ClassLibrary.KokuminSyukujitsu(CurDate.ToString("yyyy/MM/dd"))
    kinenbiData = ii.SyukujitsuPro '国民の祝日はそのまま

    'XMLの休日を反映
    Dim xK2 As XmlElement = xmlHoseiDoc.SelectSingleNode("//祝日[@date='" & CurDate.ToString("yyyyMMdd") & "']")
    ' An XML 祝日 entry for the exact date (yyyyMMdd) replaces the national holiday.
    If xK2 IsNot Nothing Then kinenbiData = xK2.InnerText.Trim

    'XMLの記念日を反映
    xmlKiNode = xmlKiDoc.SelectSingleNode("//記念日[@date='" & CurDate.ToString("MM/dd") & "']")
    If xmlKiNode IsNot Nothing Then
        ' 記念日 entries are keyed by MM/dd, so they repeat every year. Only the text before the
        ' first tab is used, split on commas, and each part is appended with "、". For example,
        ' holiday "H" and node text "A,B", tab, "memo" give "H、A、B".
        Dim arr As String() = xmlKiNode.FirstChild.Value.Split(vbTab)(0).Split(",")
        For i As Integer = 0 To arr.GetUpperBound(0)
            kinenbiData = IIf(kinenbiData = "", arr(i), kinenbiData & "、" & arr(i))
        Next
    End If

    If kinenbiData <> "" Then
        ' When KinenbiPlace is False the text goes in status label ssLabel8; when True it goes in
        ' KinenbiLabel under the ribbon tabs. The other label is blanked.
        If Not KinenbiPlace Then
            'タイトルバー上、スタートメニュー下
            kinenbiCtr = 100
            ssLabel8.Font = New Font("メイリオ", 9)
            ssLabel8.ForeColor = fontColor5
            ssLabel8.Text = Space(kinenbiCtr) & kinenbiData
            KinenbiLabel.Text = ""
        Else
            'リボンタブ下
            KinenbiLabel.AutoSize = True
            KinenbiLabel.Font = New Font(fontName5, CSng(fontSize5), fontStyle5)
            KinenbiLabel.ForeColor = fontColor5
            KinenbiLabel.Text = kinenbiData
            ' Placed 20 px above the bottom of Panel1 and 500 px right of Label40; Timer3 then
            ' moves it left.
            KinenbiLabel.Top = Panel1.Height - KinenbiLabel.Height - 20
            KinenbiLabel.Left = Label40.Left + 500
            KinenbiLabel.Visible = True
            ssLabel8.Text = ""
        End If
        ' A 30 ms interval drives the scroll phase; kinenbiMoveBlinkSw False selects scrolling.
        Timer3.Interval = 30
        Timer3.Enabled = True
        kinenbiMoveBlinkSw = False
    Else
        ' With no banner text, both labels are cleared and any running animation stops.
        ssLabel8.Text = ""
        KinenbiLabel.Text = ""
        KinenbiLabel.Visible = False
        Timer3.Stop()
    End If
End Sub
''' <summary>
''' Runs a two-phase animation: scroll, then blink. In status-bar mode each tick removes one leading
''' space, so 100 ticks at 30 ms take about 3 s. In label mode each tick moves KinenbiLabel 2 px
''' left until its left edge passes TabControl1.Right.
''' </summary>
Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
    Select Case KinenbiPlace
        Case False
            Select Case kinenbiMoveBlinkSw
                Case False
                    kinenbiCtr = kinenbiCtr - 1
                    If kinenbiCtr > 0 Then
                        ssLabel8.Text = Space(kinenbiCtr) & kinenbiData
                    Else
                        ' The timer is stopped before changing Interval, then restarted for the
                        ' blink phase: 500 ms here, 300 ms in label mode.
                        Timer3.Enabled = False
                        Timer3.Interval = 500
                        kinenbiMoveBlinkSw = True
                        kinenbiBlinkCtr = 0
                        Timer3.Start()
                    End If
                Case True
                    ' Each blink tick toggles visibility. After 10 toggles (five off/on cycles)
                    ' the label is forced visible and the timer stops.
                    ssLabel8.Visible = Not ssLabel8.Visible
                    kinenbiBlinkCtr += 1
                    If kinenbiBlinkCtr = 10 Then
                        ssLabel8.Visible = True
                        Timer3.Enabled = False
                    End If
            End Select
        Case True
            Select Case kinenbiMoveBlinkSw
                Case False
                    If KinenbiLabel.Left >= TabControl1.Right Then
                        KinenbiLabel.Left -= 2
                    Else
                        Timer3.Enabled = False
                        Timer3.Interval = 300
                        kinenbiMoveBlinkSw = True
                        kinenbiBlinkCtr = 0
                        Timer3.Start()
                    End If
                Case True
                    KinenbiLabel.Visible = Not KinenbiLabel.Visible
                    kinenbiBlinkCtr += 1
                    If kinenbiBlinkCtr = 10 Then
                        KinenbiLabel.Visible = True
                        Timer3.Enabled = False
                    End If
            End Select
    End Select
End Sub
''' <summary>
''' Has no Handles clause, so it runs only for events it is attached to at runtime. It marks the
''' document changed only after loading ends and while TextEventIgnore is False, so text set by the
''' program does not count as an edit.
''' </summary>
Public Sub Topics1_Body1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If LoadSw = True Then
        If TextEventIgnore = False Then Call SaveFlagSetSub(TrueFalse:=True)
    End If
End Sub
Public Sub Topics1_TextChanged_UndoRedo(ByVal sender As Object, ByVal e As System.EventArgs) Handles Topics1.TextChanged
    If LoadSw = True Then
        Call UndoRedoBtnSetSub()
    End If
End Sub
Public Sub Body1_TextChanged_UndoRedo(ByVal sender As Object, ByVal e As System.EventArgs) Handles Body1.TextChanged
    If LoadSw = True Then
        Call UndoRedoBtnSetSub()
    End If
End Sub

Public Sub Body1_TextChanged_Grid(ByVal sender As Object, ByVal e As System.EventArgs)
    If LoadSw = True Then
        ' DoEvents handles pending messages first so the editor has finished updating before
        ' BasePanel repaints over it.
        Application.DoEvents()
        BasePanel.Invalidate()
    End If
End Sub
Public Sub Body1_SelectionChanged_Grid(ByVal sender As Object, ByVal e As System.EventArgs)
    If LoadSw = True Then
        BasePanel.Invalidate()
    End If
End Sub

''' <summary>
''' Scrolling and wheel events always repaint BasePanel, even before loading ends.
''' </summary>
Public Sub Body1_VScroll_Grid(ByVal sender As Object, ByVal e As System.EventArgs)
    BasePanel.Invalidate()
End Sub

Public Sub Body1_MouseWheel_Grid(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Body1.MouseWheel
    BasePanel.Invalidate()
End Sub
Private Sub Topics1_Body1_KeyDown_Grid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Topics1.KeyDown, Body1.KeyDown
    ' IMEmihenkan tracks IME composition: ProcessKey means the key went to the IME, and Return
    ' ends the composition. A mouse press also clears it.
    Select Case e.KeyCode
        Case Keys.Return
            IMEmihenkan = False
        Case Keys.ProcessKey
            IMEmihenkan = True
    End Select
End Sub
Private Sub Body1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Body1.MouseDown, Topics1.MouseDown
    IMEmihenkan = False
End Sub
Private Sub Topics1_Body1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Topics1.MouseMove, Body1.MouseMove
    If IMEmihenkan = False Then
        ' Shows an arrow over selected text and an I-beam elsewhere, comparing 1-based positions.
        ' For example, SelectionStart 4 and length 3 give range 5–7, and the character at index 5
        ' gives 6, so the arrow shows.
        If CType(sender, RichTextBox).SelectionLength > 0 Then
            Dim indexnow As Integer = CType(sender, RichTextBox).GetCharIndexFromPosition(CType(sender, RichTextBox).PointToClient(Cursor.Position)) + 1
            Dim indexstart As Integer = CType(sender, RichTextBox).SelectionStart + 1
            Dim indexend As Integer = CType(sender, RichTextBox).SelectionStart + CType(sender, RichTextBox).SelectionLength
            Cursor.Current = IIf(indexnow >= indexstart And indexnow <= indexend, Cursors.Arrow, Cursors.IBeam)
        Else
            Cursor.Current = Cursors.IBeam
        End If
    End If
End Sub
Public Sub TopicsAndBodySetSub()
    ' BasePanel is moved into the selected page, so one editor set serves every tab.
    BasePanel.Parent = TabControl1.TabPages(currTab2)
    ' Body1 starts at y 92 on the first page when TopicsFlag is False, otherwise at y 40. It
    ' leaves 76 px at the bottom for the file-link area, or 36 px without it; for example, panel
    ' height 600 and top 40 give 524.
    Body1.Location = New System.Drawing.Point(26, IIf(TopicsFlag = False AndAlso currTab2 = 0, 92, 40))
    Body1.Height = BasePanel.Height - Body1.Top - IIf(fileLinkPlace, 76, 36)
    Body1.Visible = True
End Sub

Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' F1–F8 select tabs 0–7; 99 means no tab key. The index is set only when it differs, so
    ' SelectedIndexChanged is not raised for the current tab.
    Dim tb As Integer = 99
    Select Case e.KeyCode
        Case Keys.F1 : tb = 0
        Case Keys.F2 : tb = 1
        Case Keys.F3 : tb = 2
        Case Keys.F4 : tb = 3
        Case Keys.F5 : tb = 4
        Case Keys.F6 : tb = 5
        Case Keys.F7 : tb = 6
        Case Keys.F8 : tb = 7
    End Select
    If tb <> 99 Then
        If TabControl1.SelectedIndex <> tb Then
            TabControl1.SelectedIndex = tb
        End If
    End If
End Sub
Public Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
    If LoadSw = True Then
        ' Body1 and GroupBox2 are hidden during the switch and shown again once the new page is
        ' laid out.
        GroupBox2.Visible = False
        Body1.Visible = False
        IMEmihenkan = False
        ' PageUpdateSub runs while currTab2 still holds the previous tab; the new index is stored
        ' and saved only after it.
        Call PageUpdateSub()
        currTab2 = CType(TabControl1.SelectedIndex, Short)
        SaveSetting(appName:="TorbeRa.NP", section:="StartUp", key:="currTab2", setting:=currTab2)
        TopicsAndBodySetSub()
        Call MainSheetBorderSub()
        Call HonbunDisplaySub1()
        If fileLinkPlace = True Then GroupBox2.Visible = True
        Call TabControl1NameAndMarkSub2()
        Call FavMarkSetSub()
        Dim tbName As String
        If TabControl2.TabCount > 0 Then
            tbName = TabControl2.SelectedTab.Name
            Select Case tbName
                Case "DiaryListPage"
                    ' The diary list is rebuilt only when its tab is showing in TabControl2 and
                    ' DispPage3 is 0.
                    If DispPage3 = 0 Then
                        Call DiaryListEditAndDispSub()
                    End If
                Case Else
            End Select
        End If
        ' The first page takes focus in Topics1; every other page takes it in Body1.
        Select Case currTab2
            Case 0
                Topics1.Focus()
            Case Else
                Body1.Focus()
        End Select
    End If
End Sub

Private Sub TabControl1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseUp
    If e.Button = Windows.Forms.MouseButtons.Right Then
        Dim dk As New TALNOREL_ClassLibrary.DarkMode
        dk.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip9, BaseMiddleColor2)
        ' SelTabIndex stays -1 when the click misses every tab. The title items are enabled only
        ' for tabs after the first, which keeps the pageOrder - 2 index used by the title handlers
        ' in range.
        SelTabIndex = -1
        For i As Integer = 0 To TabControl1.TabCount - 1
            If TabControl1.GetTabRect(i).Contains(e.X, e.Y) Then
                SelTabIndex = i
                Exit For
            End If
        Next
        csTabHenko1.Enabled = IIf(SelTabIndex <= 0, False, True)
        csTabHenko2.Enabled = IIf(SelTabIndex <= 0, False, True)
        csTabHenko3.Enabled = IIf(SelTabIndex <= 0, False, True)
        csTabTop.Enabled = True
        csTabBottom.Enabled = True
        csTabLeft.Enabled = True
        csTabRight.Enabled = True
        csTabLeft.Enabled = VistaAnd7 '2014/11/5'リボン化でInvisibleがうまく行っていないので暫定措置
        csTabRight.Enabled = VistaAnd7 '2014/11/5'リボン化でInvisibleがうまく行っていないので暫定措置
        ' The item for the current tab position is disabled, since choosing it would change
        ' nothing.
        Select Case TabControl1.Alignment
            Case TabAlignment.Top
                csTabTop.Enabled = False
            Case TabAlignment.Bottom
                csTabBottom.Enabled = False
            Case TabAlignment.Left
                csTabLeft.Enabled = False
            Case TabAlignment.Right
                csTabRight.Enabled = False
        End Select
        csTabMark.Visible = True
        csTabMarkW.Checked = False : csTabMarkY.Checked = False : csTabMarkG.Checked = False
        ' Check marks follow tab2Mark values 0–2 and tab2PageSu values 1–8, with page items
        ' numbered from 0, so 3 pages checks csTabPage2.
        Select Case tab2Mark
            Case 0 : csTabMarkW.Checked = True
            Case 1 : csTabMarkY.Checked = True
            Case 2 : csTabMarkG.Checked = True
        End Select
        csTabPageSu.Visible = True
        csTabPage0.Checked = False : csTabPage1.Checked = False : csTabPage2.Checked = False
        csTabPage3.Checked = False : csTabPage4.Checked = False : csTabPage5.Checked = False : csTabPage6.Checked = False : csTabPage7.Checked = False

        Select Case tab2PageSu
            Case 1 : csTabPage0.Checked = True
            Case 2 : csTabPage1.Checked = True
            Case 3 : csTabPage2.Checked = True
            Case 4 : csTabPage3.Checked = True
            Case 5 : csTabPage4.Checked = True
            Case 6 : csTabPage5.Checked = True
            Case 7 : csTabPage6.Checked = True
            Case 8 : csTabPage7.Checked = True
        End Select

        ContextMenuStrip9.Show(TabControl1, New System.Drawing.Point(e.X, e.Y))
    End If
End Sub

Private Sub csTabHenko1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTabHenko1.Click
    Dim areUSure1 As String
    ' Edits the default title for new entries on the clicked page, indexed by pageOrder - 2; for
    ' example, pageOrder "3" uses mTabName(1). InputBox returns an empty string on Cancel, so
    ' nothing changes then.
    areUSure1 = InputBox("「" & TabControl1.TabPages(SelTabIndex).Text & "」ページについて、" & vbCrLf & _
                         "これから新たに入力する日記のタイトルを設定することができます。" & vbCrLf & _
                         "（"",""(コンマ) は利用できません）", "最新タイトルの変更", mTabName(CInt(pageOrder(SelTabIndex)) - 2))
    If areUSure1 <> "" Then
        ' Commas become periods, following the rule stated in the prompt.
        SaveSetting(appName:="TorbeRa.NP", section:="StartUp", key:="tabName" & CInt(pageOrder(SelTabIndex)) - 2, setting:=areUSure1.Replace(",", "."))
        registrySub() '最新タイトル
        ' The visible tab text changes only when the page has no title of its own for the day yet.
        If curTabName(CInt(pageOrder(SelTabIndex)) - 2) = "" Then
            curTabName(CInt(pageOrder(SelTabIndex)) - 2) = mTabName(CInt(pageOrder(SelTabIndex)) - 2)
            TabControl1.TabPages(SelTabIndex).Text = areUSure1.Replace(",", ".")
        End If
    End If
End Sub
Private Sub csTabHenko2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTabHenko2.Click
    Dim areUSure1 As String
    ' Changes only the current day's title. The tab text and curTabName receive the same
    ' comma-free value, and textUpdateFlag1 records that something changed.
    areUSure1 = InputBox("「" & TabControl1.TabPages(SelTabIndex).Text & "」ページについて、" & vbCrLf & _
                         "この日のタイトルだけを変更することができます。" & vbCrLf & _
                         "（"",""(コンマ) は利用できません）", "タイトルの変更", TabControl1.TabPages(SelTabIndex).Text)
    If areUSure1 <> "" Then
        TabControl1.TabPages(SelTabIndex).Text = areUSure1.Replace(",", ".")
        curTabName(CInt(pageOrder(SelTabIndex)) - 2) = areUSure1.Replace(",", ".")
        textUpdateFlag1 = True
    End If
End Sub
End Class
End Namespace
