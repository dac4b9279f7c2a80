' Handles the form's second and third toolbars and the rich-text formatting they drive. Toolbar
' clicks are routed by item name to menu subroutines, while font name, size, style and color
' changes are applied to the RichTextBox held in ActiveCtl. Those changes walk the selection in
' runs of identical font, so each run keeps the attributes that are not being changed. A
' SelectionChanged handler on Topics1, Body1 and TZBoardRTB copies the current font back into the
' toolbar combos; the formatting routines detach it while they reselect text. Three one-touch font
' presets are kept in the registry as slash-separated strings: a right-click edits one and a
' left-click applies it.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports TALNOREL_ClassLibrary
Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The drop-down is hidden before either action runs. The second item opens a non-modal paste
    ''' form owned by this form, passing it "Main" and PhotoImage.
    ''' </summary>
    Private Sub tsPhotoPaste_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsPhotoPaste.DropDownItemClicked
        tsPhotoPaste.HideDropDown()
        Select Case e.ClickedItem.Name
            Case "tsPhotoPaste1"
                Call mnPhotoPasteSub()
            Case "tsPhotoPaste2"
                Call New VelbeVan.NX.frmPhotoRtbPaste(Me, "Main", PhotoImage).Show(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Index 0 of the combo is a placeholder entry, and entries 1..n map to bgmPos 0..n-1. For
    ''' example, picking index 3 while bgmPos is 1 sets bgmPos to 2. Every path resets the combo to
    ''' 0, which raises this event again; the index-0 check then ends that nested call.
    ''' </summary>
    Private Sub tsBGMSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsBGMSelect.SelectedIndexChanged
        If LoadSw = False Then Exit Sub
        If tsBGMSelect.SelectedIndex = 0 Then Exit Sub
        If tsBGMSelect.SelectedIndex = bgmPos + 1 Then
            tsBGMSelect.SelectedIndex = 0
            Exit Sub
        End If
        ' When playback is off, the choice is only recorded, and it takes effect when BGMStartSub
        ' next runs.
        If tsBGMControl.Checked = False Then
            bgmPos = tsBGMSelect.SelectedIndex - 1
            tsBGMSelect.SelectedIndex = 0
            Exit Sub
        End If
        ' The combo stays disabled across the restart. The MCI close is issued before the
        ' one-second Sleep, and that Sleep blocks the UI thread before the new track starts.
        tsBGMSelect.Enabled = False
        mciSendString("close """ & bgmCurFilePath & """", Nothing, 0, 0)
        tsBGMControl.Checked = False
        System.Threading.Thread.Sleep(1000)
        bgmPos = tsBGMSelect.SelectedIndex - 1
        bgmCtr = 0
        tsBGMSelect.SelectedIndex = 0
        Call BGMStartSub()
        tsBGMSelect.Enabled = True
        CalendarBase1.Focus()
    End Sub

    ''' <summary>
    ''' A left button applies a preset or the reset entry. A right button on one of the three preset
    ''' buttons opens an editor for that preset. The Add button is handled only for the left button.
    ''' </summary>
    Private Sub tsOneTouchFont_MouseDown(sender As Object, e As MouseEventArgs) Handles tsOneTouchFontAdd.MouseDown, tsOneTouchFont1.MouseDown, tsOneTouchFont2.MouseDown, tsOneTouchFont3.MouseDown, tsOneTouchFontUndo.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case DirectCast(sender, ToolStripButton).Name
                    Case "tsOneTouchFontAdd"
                        Call mnOneTouchFontAddSub()
                    Case "tsOneTouchFont1"
                        Call mnOneTouchFontSub(0)
                    Case "tsOneTouchFont2"
                        Call mnOneTouchFontSub(1)
                    Case "tsOneTouchFont3"
                        Call mnOneTouchFontSub(2)
                    Case "tsOneTouchFontUndo"
                        ' The reset entry returns the selection to regular fontName1/fontSize1.
                        ' Its color is white in dark mode and the system window text color
                        ' otherwise.
                        ActiveCtl.SelectionFont = New Font(fontName1, fontSize1, FontStyle.Regular)
                        ActiveCtl.SelectionColor = IIf(Module1.DarkMode, Color.White, SystemColors.WindowText)
                        tsFontName.Text = fontName1
                        tsFontSize.Text = fontSize1
                End Select
            Case Windows.Forms.MouseButtons.Right
                If (DirectCast(sender, ToolStripButton).Name = "tsOneTouchFont1" OrElse _
            DirectCast(sender, ToolStripButton).Name = "tsOneTouchFont2" OrElse _
            DirectCast(sender, ToolStripButton).Name = "tsOneTouchFont3") Then
                    Dim param(0) As String
                    ' The preset index comes from the last character of the button name, so
                    ' "tsOneTouchFont2" gives 2 - 1 = 1.
                    Dim idx As Integer = CInt(VB.Right(DirectCast(sender, ToolStripButton).Name, 1)) - 1
                    Select Case idx
                        Case 0
                            ' The stored format is name/size/bold/italic/underline/strikeout/Win32
                            ' color. The default "//////" splits into seven empty strings, so all
                            ' seven slots exist even for an unsaved preset.
                            param = GetSetting("TorbeRa.NP", "OneTouchFont", "Font1", "//////").Split("/"c)
                        Case 1
                            param = GetSetting("TorbeRa.NP", "OneTouchFont", "Font2", "//////").Split("/"c)
                        Case 2
                            param = GetSetting("TorbeRa.NP", "OneTouchFont", "Font3", "//////").Split("/"c)
                    End Select

                    ' An empty name means the preset was never saved. It is filled with the
                    ' default font at regular style in black, matching mnOneTouchFontSub.
                    If param(0) = "" Then
                        param(0) = fontName1
                        param(1) = fontSize1
                        param(2) = "0"
                        param(3) = "0"
                        param(4) = "0"
                        param(5) = "0"
                        param(6) = ColorTranslator.ToWin32(Color.Black).ToString
                    End If

                    ' The size is rounded to whole points by CInt. Each style flag equal to 1 is
                    ' ORed onto the style accumulated so far.
                    Dim fo As Font = New Font(param(0), CInt(param(1)))
                    If param(2) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Bold)
                    If param(3) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Italic)
                    If param(4) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Underline)
                    If param(5) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Strikeout)

                    ' The dialog is limited to 8–20 points and shows the color and effects
                    ' options. It opens on the preset's current font and color, so cancelling
                    ' leaves the saved string untouched.
                    Using fd As New FontDialog
                        fd.FontMustExist = True
                        fd.ShowColor = True
                        fd.ShowEffects = True
                        fd.MinSize = 8
                        fd.MaxSize = 20
                        fd.AllowVerticalFonts = False
                        fd.FixedPitchOnly = False
                        fd.AllowVectorFonts = True
                        fd.Font = fo
                        fd.Color = ColorTranslator.FromWin32(CInt(param(6)))
                        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' A 10.5-point bold font in red is saved as Name/10/1/0/0/0/255. CInt
                            ' rounds half to even, so 10.5 becomes 10, and ToWin32 of red is 255.
                            Dim r As String = fd.Font.Name & "/" & CInt(fd.Font.Size).ToString & "/"
                            r += If(fd.Font.Bold, "1/", "0/") & If(fd.Font.Italic, "1/", "0/") & If(fd.Font.Underline, "1/", "0/") & If(fd.Font.Strikeout, "1/", "0/") & ColorTranslator.ToWin32(fd.Color)
                            Select Case idx
                                Case 0
                                    SaveSetting("TorbeRa.NP", "OneTouchFont", "Font1", r)
                                Case 1
                                    SaveSetting("TorbeRa.NP", "OneTouchFont", "Font2", r)
                                Case 2
                                    SaveSetting("TorbeRa.NP", "OneTouchFont", "Font3", r)
                            End Select
                        End If
                    End Using
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The strip's own item tooltips are turned off, and a balloon tooltip bound to the whole strip
    ''' shows the hovered item's ToolTipText. That text is read late-bound from sender.
    ''' </summary>
    Private Sub ToolStrip2Button_MouseEnter(sender As Object, e As EventArgs) Handles tsBackDD.MouseEnter, tsNextDD.MouseEnter, tsToday.MouseEnter, tsUndo.MouseEnter, tsRedo.MouseEnter, tsBackYY.MouseEnter, tsNextYY.MouseEnter, tsBackMM.MouseEnter, tsNextMM.MouseEnter, tsFontName.MouseEnter, tsFontSize.MouseEnter, tsFontB.MouseEnter, tsFontI.MouseEnter, tsFontU.MouseEnter, tsFontFColor.MouseEnter, tsFontN.MouseEnter, tsFontX.MouseEnter, tsBackYY5.MouseEnter, tsNextYY5.MouseEnter, tsBackMM6.MouseEnter, tsNextMM6.MouseEnter, tsWordInsert.MouseEnter, tsFaceMark.MouseEnter, tsOneTouchFontAdd.MouseEnter, tsOneTouchFont1.MouseEnter, tsOneTouchFont2.MouseEnter, tsOneTouchFont3.MouseEnter, tsOneTouchFontUndo.MouseEnter, tsIconImageAdd.MouseEnter, tsIconImage.MouseEnter, tsWordStoreAdd.MouseEnter, tsFaceMarkAdd.MouseEnter, tsStrTemplate.MouseEnter, tsPhotoPaste.MouseEnter, tsQuickJump.MouseEnter
        ToolStrip2.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ToolStrip2, sender.ToolTipText)
    End Sub

    ''' <summary>
    ''' Any movement over the strip clears the balloon text and gives the items back their built-in
    ''' tooltips, so the balloon appears only on entering an item.
    ''' </summary>
    Private Sub ToolStrip2_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip2.MouseMove
        ToolTip1.SetToolTip(ToolStrip2, "")
        ToolStrip2.ShowItemToolTips = True
    End Sub

    ''' <summary>
    ''' Each ToolStrip3 button is dispatched by its Name to the matching menu subroutine; names
    ''' without a case are ignored.
    ''' </summary>
    Private Sub ToolStrip3_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip3.ItemClicked
        Select Case e.ClickedItem.Name
            Case "sbPhoto"
                Call mnPhotoAddSub()
            Case "sbFileLink"
                Call mnFileLinkSub()
            Case "sbWeather"
                Call mnWeatherSub()
            Case "sbHealthInput"
                Call mnHealthInputSub()
            Case "sbcWeatherInput"
                Call mncWeatherInputSub()
            Case "sbPOP3"
                Call mnPOP3Sub()
            Case "sbPocket"
                Call mnPocketSub()
            Case "sbPhotoList"
                Call mnPhotoDisplaySub()
            Case "sbPhotoFrame"
                Call mnPhotoFrameUpdateSub()
            Case "sbVideoInput"
                Call doVideoUpdateSub()
            Case "sbFavorite"
                Call mnFavoriteSub()
            Case "sbDiaryCopy"
                Call mnDiaryCopySub()
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same balloon-tooltip pattern as the ToolStrip2 handler, reset by
    ''' ToolStrip3_MouseMove.
    ''' </summary>
    Private Sub ToolStrip3Button_MouseEnter(sender As Object, e As EventArgs) Handles sbPhoto.MouseEnter, sbPhotoList.MouseEnter, sbPhotoFrame.MouseEnter, sbFileLink.MouseEnter, sbHealthInput.MouseEnter, sbcWeatherInput.MouseEnter, sbWeather.MouseEnter, sbPocket.MouseEnter, sbVideoInput.MouseEnter, sbPOP3.MouseEnter, sbFavorite.MouseEnter, sbDiaryCopy.MouseEnter
        ToolStrip3.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ToolStrip3, sender.ToolTipText)
    End Sub

    Private Sub ToolStrip3_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip3.MouseMove
        ToolTip1.SetToolTip(ToolStrip3, "")
        ToolStrip3.ShowItemToolTips = True
    End Sub

    ''' <summary>
    ''' Returns a vertical offset for the named item. It sums the heights of visible items up to and
    ''' including that item, then adds 100. Items whose Tag starts with the four-character marker
    ''' add height + 1; others add height + 3. For example, three 22-pixel buttons give 3 × 25 + 100
    ''' = 175. An unknown name yields the total for all visible items. Every visible item needs a
    ''' string Tag of at least four characters.
    ''' </summary>
    Public Function GetToolStrop3ItemPos(ByVal sbItem As String) As Integer
        Dim sbtitemPos As Integer = 0
        For Each tsi As ToolStripItem In ToolStrip3.Items
            If tsi.Visible = True Then
                If tsi.Tag.substring(0, 4) = "分離記号" Then
                    sbtitemPos += tsi.Height + 1
                Else
                    sbtitemPos += tsi.Height + 3
                End If
                If tsi.Name = sbItem Then Exit For
            End If
        Next
        Return sbtitemPos + 100
    End Function

    Private Sub tsFontName_DropDownClosed(sender As Object, e As EventArgs) Handles tsFontName.DropDownClosed
        ' Does nothing when no entry was picked, for example when the list is closed without a
        ' choice.
        If tsFontName.SelectedIndex < 0 Then Exit Sub
        If Not ActiveCtl Is Nothing = True Then
            Call doFontNameSizeSetSub("name")
        End If
    End Sub

    Private Sub tsFontSize_DropDownClosed(sender As Object, e As EventArgs) Handles tsFontSize.DropDownClosed
        If tsFontSize.SelectedIndex < 0 Then Exit Sub
        ' Blank entries in the size list are skipped.
        If Not tsFontSize.Items.Item(tsFontSize.SelectedIndex) = "" Then
            If Not ActiveCtl Is Nothing = True Then
                Call doFontNameSizeSetSub("size")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The SelectionChanged handler is detached before the change. Otherwise every per-character
    ''' Select in the run loop would rerun FontNameSizeDispSub and rewrite the toolbar text. The
    ''' user's selection is saved and restored because that loop leaves the selection on the last
    ''' run.
    ''' </summary>
    Private Sub doFontNameSizeSetSub(ByVal Tar As String)
        RemoveHandler Topics1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        RemoveHandler Body1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        RemoveHandler TZBoardRTB.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font

        Dim visibleStartPoint As Integer = ActiveCtl.SelectionStart
        Dim visibleSelectLength As Integer = ActiveCtl.SelectionLength

        If Tar = "name" Then
            Call FontNameSizeChangeSub(tsFontName.Items(tsFontName.SelectedIndex).ToString, 0)
        Else
            ' An empty name tells FontNameSizeChangeSub to keep each run's name and replace only
            ' its size.
            Call FontNameSizeChangeSub("", CSng(tsFontSize.Items(tsFontSize.SelectedIndex)))
        End If

        ' Topics1 is re-laid out because a size or name change can alter the height its text
        ' needs.
        If ActiveCtl Is Topics1 = True Then
            Call TopicsHeightLocationSetSub()
        End If

        ActiveCtl.Select(visibleStartPoint, visibleSelectLength)
        ActiveCtl.Focus()

        ' Reattached after the selection is restored. The restoring Select therefore ran without
        ' refreshing the toolbar, which already shows the chosen value.
        AddHandler Topics1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        AddHandler Body1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        AddHandler TZBoardRTB.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
    End Sub

    ''' <summary>
    ''' Splits the selection into runs of characters whose fonts are equal by value, then gives each
    ''' run a new font. A name change keeps each run's size and style; a size change keeps its name
    ''' and style. Example: with the selection at 5 and length 4, cEnd is 8. If characters 5–6 share
    ''' one font and 7–8 another, runs 5..6 and 7..8 are rewritten separately. An empty selection
    ''' makes cEnd less than the start, so nothing changes.
    ''' </summary>
    Private Sub FontNameSizeChangeSub(ByVal fName As String, ByVal fSize As Single)
        Dim cStrt As Integer
        Dim cEnd As Integer = ActiveCtl.SelectionStart + ActiveCtl.SelectionLength - 1

        Dim ii As Integer = ActiveCtl.SelectionStart
        While ii <= cEnd
            Dim cMax As Integer = ii
            For cStrt = ii + 1 To cEnd
                ' SelectedFont selects one character to read its font, so this scan itself moves
                ' the control's selection.
                If Not Object.Equals(SelectedFont(ActiveCtl, ii), SelectedFont(ActiveCtl, cStrt)) Then Exit For
                cMax = cStrt
            Next
            Dim fo As Font = SelectedFont(ActiveCtl, ii)
            ActiveCtl.Select(ii, cMax - ii + 1)
            If fName <> "" Then
                ActiveCtl.SelectionFont = New Font(fName, fo.Size, fo.Style)
            Else
                ActiveCtl.SelectionFont = New Font(fo.Name, fSize, fo.Style)
            End If
            ii = cMax + 1
        End While
    End Sub

    ''' <summary>
    ''' Maps N/B/I/U/X to a style change on ActiveCtl. Any other code changes nothing, but the saved
    ''' selection is still restored and focus returned.
    ''' </summary>
    Private Sub doFontBIUSub(ByVal BIU As String)
        If ActiveCtl Is Nothing = True Then Exit Sub
        Dim visibleStartPoint As Integer = ActiveCtl.SelectionStart
        Dim visibleSelectLength As Integer = ActiveCtl.SelectionLength

        Select Case BIU
            Case "N"
                Call FontBIUChangeSub(FontStyle.Regular)
            Case "B"
                Call FontBIUChangeSub(FontStyle.Bold)
            Case "I"
                Call FontBIUChangeSub(FontStyle.Italic)
            Case "U"
                Call FontBIUChangeSub(FontStyle.Underline)
            Case "X"
                Call FontBIUChangeSub(FontStyle.Strikeout)
        End Select

        ActiveCtl.Select(visibleStartPoint, visibleSelectLength)
        ActiveCtl.Focus()

    End Sub

    ''' <summary>
    ''' Walks the same equal-font runs as FontNameSizeChangeSub but detaches the SelectionChanged
    ''' handler itself. Regular clears every style flag, while any other flag is ORed in. A style is
    ''' therefore only added here, never toggled off.
    ''' </summary>
    Private Sub FontBIUChangeSub(ByVal fStyle As FontStyle)
        Dim cStrt As Integer

        RemoveHandler Topics1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        RemoveHandler Body1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        RemoveHandler TZBoardRTB.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font

        Dim cEnd As Integer = ActiveCtl.SelectionStart + ActiveCtl.SelectionLength - 1

        Dim ii As Integer = ActiveCtl.SelectionStart
        While ii <= cEnd
            Dim cMax As Integer = ii
            For cStrt = ii + 1 To cEnd
                If Not Object.Equals(SelectedFont(ActiveCtl, ii), SelectedFont(ActiveCtl, cStrt)) Then Exit For
                cMax = cStrt
            Next
            ActiveCtl.Select(ii, cMax - ii + 1)
            If fStyle = FontStyle.Regular Then
                ' The run was just selected and holds a single font, so SelectionFont describes
                ' the whole run.
                ActiveCtl.SelectionFont = New Font(ActiveCtl.SelectionFont.Name, ActiveCtl.SelectionFont.Size, FontStyle.Regular)
            Else
                ActiveCtl.SelectionFont = New Font(ActiveCtl.SelectionFont.Name, ActiveCtl.SelectionFont.Size, ActiveCtl.SelectionFont.Style Or fStyle)
            End If
            ii = cMax + 1
        End While

        AddHandler Topics1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        AddHandler Body1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        AddHandler TZBoardRTB.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font

    End Sub

    ''' <summary>
    ''' Opening the drop-down shows the library's color dialog, seeded with the button's current
    ''' color. A ResultPro of 1 stores the new color on the button and in the registry as a Win32
    ''' value. The button's color is then applied to the selection in either case.
    ''' </summary>
    Private Sub tsFontFColor_DropDownOpening(sender As Object, e As EventArgs) Handles tsFontFColor.DropDownOpening
        Dim colFColor As TALNOREL_ClassLibrary.ColorDialogClass = New TALNOREL_ClassLibrary.ColorDialogClass(tsFontFColor.ForeColor)
        If colFColor.ResultPro = 1 Then
            tsFontFColor.ForeColor = colFColor.newColorPro
            SaveSetting("TorbeRa.NP", "StartUp", "FontFColor", ColorTranslator.ToWin32(tsFontFColor.ForeColor))
        End If
        Call doFontColorSub()
    End Sub

    ''' <summary>
    ''' The button's ForeColor acts as the current text color and is applied to the whole selection
    ''' at once.
    ''' </summary>
    Private Sub doFontColorSub()
        If ActiveCtl Is Nothing = True Then Exit Sub
        ActiveCtl.SelectionColor = tsFontFColor.ForeColor
        ActiveCtl.Focus()
    End Sub

    ''' <summary>
    ''' Attached with AddHandler rather than Handles, so the formatting routines can detach it. It
    ''' acts only once LoadSw is True.
    ''' </summary>
    Private Sub Topics1_Body1_TZBoardRTB_SelectionChanged_Font(ByVal sender As Object, ByVal e As System.EventArgs)

        If LoadSw = True Then
            Call FontNameSizeDispSub(DirectCast(sender, RichTextBox))
        End If

    End Sub

    ''' <summary>
    ''' The font name shows blank when SelectionFont is Nothing. For selections of two or more
    ''' characters, the size is shown only if every character shares it; otherwise the size box is
    ''' cleared.
    ''' </summary>
    Private Sub FontNameSizeDispSub(ByRef RTB As RichTextBox)

        If Not RTB Is Topics1 AndAlso Not RTB Is Body1 AndAlso Not RTB Is TZBoardRTB Then Exit Sub

        If RTB.SelectionFont Is Nothing Then
            tsFontName.SelectedIndex = -1
        Else
            tsFontName.Text = RTB.SelectionFont.Name
        End If

        If RTB.SelectionLength >= 2 Then
            Dim sameFontSize As Single = FontSizeSameCheck(RTB)
            If sameFontSize > 0 Then
                Call FontSizeAddSub(sameFontSize)
                tsFontSize.Text = sameFontSize
            Else
                tsFontSize.SelectedIndex = -1
            End If
        Else
            ' With zero or one character selected, SelectionFont is the font at the caret or of
            ' that character.
            Dim sameFontSize As Single = RTB.SelectionFont.Size
            Call FontSizeAddSub(sameFontSize)
            tsFontSize.Text = sameFontSize
        End If

    End Sub

    ''' <summary>
    ''' Adds a size missing from the list in ascending position. It scans from the end down to index
    ''' 1, so index 0 is never compared. With entries 8, 9, 10, 12 and a size of 11, the first
    ''' smaller entry found is 10, and 11 is inserted after it. A size below every compared entry is
    ''' not added. The membership test compares text, so "10.5" and "10" differ.
    ''' </summary>
    Private Sub FontSizeAddSub(ByVal fSize As Single)

        If tsFontSize.Items.Contains(fSize.ToString) = False Then
            For ii As Integer = tsFontSize.Items.Count - 1 To 1 Step -1
                If fSize > CSng(tsFontSize.Items(ii)) Then
                    tsFontSize.Items.Insert(ii + 1, fSize.ToString)
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Copies the selected RTF into a temporary RichTextBox, so checking each character does not
    ''' move the source control's selection. It returns the common size, or -1 as soon as two sizes
    ''' differ. For example, sizes 10, 10, 12 give -1.
    ''' </summary>
    Private Function FontSizeSameCheck(ByVal SrcRTB As RichTextBox) As Single

        Dim newRTB As RichTextBox = New RichTextBox
        newRTB.Font = New Font(fontName1, CSng(fontSize1))
        newRTB.Rtf = SrcRTB.SelectedRtf

        Dim cSize As Single = CSng(SelectedFont(newRTB, 0).Size)
        For ii As Integer = 1 To newRTB.Text.Length - 1
            Dim nSize As Single = CSng(SelectedFont(newRTB, ii).Size)
            If cSize <> nSize Then
                cSize = -1 : Exit For
            End If
        Next
        newRTB.Dispose()
        Return cSize
    End Function

    ''' <summary>
    ''' Returns the font of the character at Idx but leaves that character selected in RTB as a side
    ''' effect.
    ''' </summary>
    Private Function SelectedFont(ByRef RTB As RichTextBox, ByVal Idx As Integer) As Font
        RTB.Select(Idx, 1)
        Return RTB.SelectionFont
    End Function

    ''' <summary>
    ''' Applies a stored preset to the current selection using the same string format and defaults
    ''' as the right-click editor. The toolbar combos are updated to match, and Topics1 is re-laid
    ''' out when it is the active control.
    ''' </summary>
    Private Sub mnOneTouchFontSub(ByVal Idx As Integer)
        Dim param(0) As String


        If ActiveCtl Is Nothing = True Then Exit Sub
        Select Case Idx
            Case 0
                param = GetSetting("TorbeRa.NP", "OneTouchFont", "Font1", "//////").Split("/"c)
            Case 1
                param = GetSetting("TorbeRa.NP", "OneTouchFont", "Font2", "//////").Split("/"c)
            Case 2
                param = GetSetting("TorbeRa.NP", "OneTouchFont", "Font3", "//////").Split("/"c)
        End Select
        If param(0) = "" Then
            param(0) = fontName1
            param(1) = fontSize1
            param(2) = "0"
            param(3) = "0"
            param(4) = "0"
            param(5) = "0"
            param(6) = ColorTranslator.ToWin32(Color.Black).ToString
        End If
        Dim fo As Font = New Font(param(0), CInt(param(1)))
        If param(2) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Bold)
        If param(3) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Italic)
        If param(4) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Underline)
        If param(5) = 1 Then fo = New Font(fo, fo.Style Or FontStyle.Strikeout)
        ActiveCtl.SelectionFont = fo
        ActiveCtl.SelectionColor = ColorTranslator.FromWin32(CInt(param(6)))
        tsFontName.Text = param(0)
        tsFontSize.Text = param(1)
        If Not ActiveCtl Is Topics1 = True Then Exit Sub
        Call TopicsHeightLocationSetSub()

    End Sub

    ''' <summary>
    ''' Keeps Topics1's height and layout in step with its text once LoadSw is True.
    ''' </summary>
    Public Sub Topics1_TextChanged_Height(ByVal sender As Object, ByVal e As System.EventArgs) Handles Topics1.TextChanged

        If LoadSw = True Then
            Call TopicsHeightLocationSetSub()
        End If

    End Sub

    ''' <summary>
    ''' Clears undo history for Topics1 and Body1, then refreshes the buttons so they show nothing
    ''' to undo or redo.
    ''' </summary>
    Public Sub UndoRedoInitSub()
        Topics1.ClearUndo()
        Body1.ClearUndo()
        Call UndoRedoBtnSetSub()
    End Sub

    ''' <summary>
    ''' Enables Undo and Redo from ActiveCtl's CanUndo and CanRedo and mirrors them onto the menu
    ''' items. With no active control, all four are disabled. The menu captions are reset to fixed
    ''' Undo/Redo texts with Z and Y access keys.
    ''' </summary>
    Public Sub UndoRedoBtnSetSub()

        tsUndo.AutoToolTip = False
        tsRedo.AutoToolTip = False

        If ActiveCtl Is Nothing = False Then
            tsUndo.Enabled = ActiveCtl.CanUndo
            tsRedo.Enabled = ActiveCtl.CanRedo
            mnUndo.Enabled = tsUndo.Enabled
            mnRedo.Enabled = tsRedo.Enabled
        Else
            tsUndo.Enabled = False
            tsRedo.Enabled = False
            mnUndo.Enabled = False
            mnRedo.Enabled = False
        End If

        mnUndo.Text = "操作を元に戻す（Undo）(&Z)"
        mnRedo.Text = "操作をやり直す（Redo）(&Y)"

    End Sub

    ''' <summary>
    ''' On a right click with nothing selected, the caret moves to the clicked point before the
    ''' context menu opens at the click location. An existing selection is left as it is.
    ''' </summary>
    Private Sub Topics1_Body1_TZBoardRTB_MouseUp(sender As Object, e As MouseEventArgs) Handles TZBoardRTB.MouseUp, Body1.MouseUp, Topics1.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            If DirectCast(sender, RichTextBox).SelectionLength = 0 Then
                DirectCast(sender, RichTextBox).Focus()
                Dim pt0 As Integer = DirectCast(sender, RichTextBox).TextLength
                Dim pt1 As Point = DirectCast(sender, RichTextBox).GetPositionFromCharIndex(pt0)
                ' pt1 is the screen position just past the last character. Example: if the text
                ' ends at y = 100, a click at y = 150 puts the caret at the end. A click at y =
                ' 120 at or right of pt1.X also goes to the end. Any other click takes the nearest
                ' character index.
                If e.Y > pt1.Y + 40 Then
                    DirectCast(sender, RichTextBox).SelectionStart = DirectCast(sender, RichTextBox).TextLength
                ElseIf e.Y > pt1.Y AndAlso e.X >= pt1.X Then
                    DirectCast(sender, RichTextBox).SelectionStart = DirectCast(sender, RichTextBox).TextLength
                Else
                    DirectCast(sender, RichTextBox).SelectionStart = DirectCast(sender, RichTextBox).GetCharIndexFromPosition(e.Location)
                End If
            End If

            ContextMenuStrip1.Show(DirectCast(sender, Control), New Point(e.X, e.Y))

        End If
    End Sub

End Class
End Namespace
