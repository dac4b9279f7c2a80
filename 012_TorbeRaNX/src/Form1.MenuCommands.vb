' Routes the mnKankyo and mnHelp menu clicks and implements the commands that open the diary's
' secondary windows from menus and ToolStrip3 buttons. Many commands first call FileUpdateSub when
' textUpdateFlag1 is set, so pending edits are written before another window runs or CurDate
' moves. Date navigation and search change the shared CurDate and currTab2. They then sync
' NumericUpDown2 and NumericUpDown3, redraw the diary and calendar, and return focus through
' FocusSetSub. A button is checked while its window is open, and for print, export and the
' modeless template, word-store and face-mark windows that state also blocks a second opening.
' External programs go through doProcessStartExitSub, whose 'start' call disables the menu entry;
' the Exited handlers of pr_Operation and pr_NewPc pass 'exit' back to their menu routines.
Option Strict Off
Option Explicit On

Imports System.IO
Imports TorbeRa.NX.Module1

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub mnKankyo_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnKankyo.DropDownItemClicked

        ' Width1 and Height1 hold the primary screen's working area, which excludes the taskbar,
        ' so the preset window sizes below fit the usable desktop rather than the full display.
        Dim Width1 As Integer
        Dim Height1 As Integer

        Dim r As Rectangle = Screen.PrimaryScreen.WorkingArea
        Width1 = r.Width
        r = Screen.PrimaryScreen.WorkingArea
        Height1 = r.Height

        Select Case e.ClickedItem.Name
            Case "mnSet"
                mnEnvSetSub()

            Case "mnMainWinSize_0"
                ' Preset 0 takes 98% of the height and 90% of the width and centres the window;
                ' with Option Strict Off the Double products are rounded into Integer. Example: a
                ' 1920 by 1040 working area gives a 1728 by 1019 window at left 96 and top 10.
                Dim wrkH As Integer = Height1 * 0.98
                Dim wrkW As Integer = Width1 * 0.9
                LocationSizeResetSub(wrkW, wrkH,
                                     (Width1 - wrkW) \ 2, (Height1 - wrkH) \ 2)

            Case "mnMainWinSize_1"
                ' Preset 1 aims for a 3:2 landscape shape from 95% of the height and falls back to
                ' 95% of the width when that would be wider than the screen. Example: 1920 by 1040
                ' gives 1482 by 988 at left 219, top 26; 1280 by 1000 gives height 950, and since
                ' 1425 exceeds 1280 the width becomes 1216 at left 32, top 25.
                Dim wrkH As Integer = Height1 * 0.95
                Dim wrkW As Integer = wrkH * 1.5
                If wrkW > Width1 Then       '2013.12.11 
                    wrkW = Width1 * 0.95
                End If
                LocationSizeResetSub(wrkW, wrkH,
                                     (Width1 - wrkW) \ 2, (Height1 - wrkH) \ 2)

            Case "mnToolbar"
                frmToolBar.ShowDialog()
                frmToolBar.Dispose()

            Case "mnDesignSaveRestore"
                mnDesignSetSub()

        End Select

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub LocationSizeResetSub(ByVal wSize As Integer, ByVal hSize As Integer,
                                     ByVal lMargin As Integer, ByVal tMargin As Integer)

        ' A margin goes negative when the requested size exceeds the working area; clamping it to
        ' 0 keeps the top and left edges of the window on the screen.
        If tMargin < 0 Then
            tMargin = 0
        End If
        If lMargin < 0 Then
            lMargin = 0
        End If

        ' The form is restored to Normal first because Size and Location set on a maximized or
        ' minimized window do not give the requested on-screen bounds.
        Me.WindowState = FormWindowState.Normal 'おまじない・・・
        Me.Size = New System.Drawing.Size(wSize, hSize)
        Me.Location = New System.Drawing.Point(lMargin, tMargin)

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub mnHelp_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnHelp.DropDownItemClicked

        ' sender is late bound under Option Strict Off; closing the Help drop-down first keeps it
        ' from staying open over the dialogs that follow.
        sender.HideDropDown()

        Select Case e.ClickedItem.Name
            Case "mnOperation"
                mnOperationSub("start")
            Case "mnNewPC"
                mnNewPcHelpSub("start")
            Case "mnKeyHelp"
                mnKeyHelpSub()
            Case "mnShiharai"
                ' Each About window is placed from the current cursor position, shifted left by
                ' 400 or 200 pixels, through LocationXLink and LocationYLink before ShowDialog,
                ' and is disposed once it closes.
                frmAbout1.LocationXLink = Cursor.Position.X - 400
                frmAbout1.LocationYLink = Cursor.Position.Y
                frmAbout1.ShowDialog()
                frmAbout1.Dispose()
            Case "mnVersion"
                frmAbout3.LocationXLink = Cursor.Position.X - 200
                frmAbout3.LocationYLink = Cursor.Position.Y
                frmAbout3.ShowDialog()
                frmAbout3.Dispose()
        End Select


    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub pr_Operation_Exited(sender As Object, e As EventArgs) _
        Handles pr_Operation.Exited

        ' A process started through doProcessStartExitSub has this form as its
        ' SynchronizingObject, so Exited is marshalled to the UI thread and the 'exit' handling
        ' may touch menu items directly.
        mnOperationSub("exit")

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub pr_NewPc_Exited(sender As Object, e As EventArgs) _
        Handles pr_NewPc.Exited

        ' Counterpart of the pr_Operation handler for pr_NewPc, passing 'exit' so the help routine
        ' can undo what its 'start' call did.
        mnNewPcHelpSub("exit")

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub mnSaveSub(ByVal menutype As String)

        ' Acts only when the page has unsaved edits: FileUpdateSub writes them first, and the
        ' calendar is redrawn at the end so it reflects the saved state.
        If textUpdateFlag1 = True Then
            FileUpdateSub()
            ' frmSave appears for a main-menu save, and for other callers only when the 'save'
            ' value under TorbeRa.NP/Startup in the VB registry settings is False. A missing value
            ' defaults to the string False, which Option Strict Off converts for the Boolean
            ' comparison.
            If menutype = "mainmenu" Or
               GetSetting("TorbeRa.NP", "Startup", "save", "False") = False Then
                frmSave.MenuType = menutype
                frmSave.ShowDialog()
                frmSave.Dispose()
            End If
            CalendarReDrawSub()
        End If

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub mnDiaryCopySub()

        ' The dialog is built from ToolStrip3's screen origin and GetToolStrop3ItemPos for its
        ' button, the same pair the other tool-strip commands use to place their windows.
        Dim frmDiaryCopy As New frmDiaryCopy(Me.PointToScreen(ToolStrip3.Location),
                                             GetToolStrop3ItemPos("sbDiaryCopy"))

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub UndoSub()

        ' With no ActiveCtl there is nothing to undo. The undo/redo buttons and the font name and
        ' size display are refreshed afterwards because an undo can change both the history and
        ' the formatting at the caret.
        If ActiveCtl Is Nothing Then Exit Sub
        If ActiveCtl.CanUndo = True Then ActiveCtl.Undo()
        UndoRedoBtnSetSub()
        FontNameSizeDispSub(ActiveCtl)

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub RedoSub()

        ' Mirror of UndoSub using CanRedo and Redo, with the same button and font refresh.
        If ActiveCtl Is Nothing Then Exit Sub
        If ActiveCtl.CanRedo = True Then ActiveCtl.Redo()
        UndoRedoBtnSetSub()
        FontNameSizeDispSub(ActiveCtl)

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub yymmddGoBackSub(ByRef Index As Integer)

        ' Pending edits are written while CurDate still refers to the edited day, before any step
        ' below changes it.
        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        ' Index selects the step: 0/1 one year back or forward, 2/3 a month, 4/5 a day, 6 today,
        ' 7/8 five years, 9/10 six months, 11 the quick jump; any other value leaves CurDate as it
        ' is but still redisplays. AddMonths and AddYears clamp to the month's last day, so the
        ' 31st of March moved back one month lands on the 28th or 29th of February.
        Select Case Index
            Case 0 : CurDate = CurDate.AddYears(-1)
            Case 1 : CurDate = CurDate.AddYears(+1)
            Case 2 : CurDate = CurDate.AddMonths(-1)
            Case 3 : CurDate = CurDate.AddMonths(+1)
            Case 4 : CurDate = CurDate.AddDays(-1)
            Case 5 : CurDate = CurDate.AddDays(+1)
            Case 6 : CurDate = Today
            Case 7 : CurDate = CurDate.AddYears(-5)
            Case 8 : CurDate = CurDate.AddYears(+5)
            Case 9 : CurDate = CurDate.AddMonths(-6)
            Case 10 : CurDate = CurDate.AddMonths(+6)
            Case 11
                ' QuickDate is read after frmQuickJump is constructed. A value equal to the
                ' default Date (midnight of year 1) means no date was chosen, and the method
                ' returns before touching CurDate or the display.
                Dim frmQuickJump As New frmQuickJump
                If QuickDate = #12:00:00 AM# Then
                    Exit Sub
                End If
                CurDate = QuickDate
        End Select

        ' The year and month spinners are synced to the new CurDate before the diary and calendar
        ' are redrawn.
        NumericUpDown2.Value = CurDate.Year
        NumericUpDown3.Value = CurDate.Month
        DiaryReDisplaySub()
        CalendarReDrawSub()
        ' The file-link hint is shown only when no link file exists for the day. The name is
        ' FileLinkFolder joined directly to the yyyyMMdd date and .txt, so the folder string must
        ' already end with a path separator.
        FLinkGuideLabel.Visible = IIf(File.Exists(FileLinkFolder & CurDate.ToString("yyyyMMdd") & ".txt"), False, True)
        FocusSetSub()

    End Sub

    '--------------------------------------------------------------------------------------------
    Private Sub FocusSetSub()

        ' On the first tab a visible Topics1 gets focus; otherwise, including when Topics1 is
        ' hidden, Body1 does. In both cases the caret goes to the end of the text so typing
        ' continues after the existing content.
        Dim tabSelect As Integer = TabControl1.SelectedIndex

        If tabSelect = 0 Then
            If Topics1.Visible = True Then
                Topics1.Select()
                Topics1.SelectionStart = Topics1.TextLength
                Exit Sub
            End If
        End If

        Body1.Select()
        Body1.SelectionStart = Body1.TextLength

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub mnPhotoAddSub()

        sbPhoto.Checked = True

        ' The three staging arrays are cleared before the dialog so entries from an earlier add
        ' cannot reach photoAddSub.
        Array.Clear(picImageArray, 0, picImageArray.Length)
        Array.Clear(picFullPathArray, 0, picFullPathArray.Length)
        Array.Clear(picCommentArray, 0, picCommentArray.Length)

        ' kensu is the number of free photo slots: with PicMaxKensu 10 and 3 photos loaded, the
        ' dialog may supply up to 7. The staging arrays must have at least kensu elements.
        Dim kensu As Integer = PicMaxKensu - picKensu
        Dim frmPhotoAdd As New DrabeMex.NX.frmPhotoAdd(True, kensu)

        Dim i As Integer
        For i = 0 To kensu - 1
            picImageArray(i) = frmPhotoAdd.picImageArrayLink(i)
            picFullPathArray(i) = frmPhotoAdd.picFullPathArrayLink(i)
            ' Line breaks in comments are stored as tabs so each comment stays on one line;
            ' mnPhotoDisplaySub turns the tabs back into line breaks for the tooltip.
            picCommentArray(i) = Replace(frmPhotoAdd.picCommentArrayLink(i), vbCrLf, vbTab)
        Next

        Application.DoEvents()

        ' The staged photos are added only when the dialog reports an update; otherwise the arrays
        ' are left filled but unused.
        If frmPhotoAdd.updateLink = True Then
            photoAddSub()
        End If

        frmPhotoAdd.Dispose()
        sbPhoto.Checked = False


    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub mnFileLinkSub()
        sbFileLink.Checked = True   '2008/08/09 

        ' The dialog gets the current LinkLabel1 and LinkIcon1 arrays through cmdLinkLabel1 and
        ' cmdLinkIcon1. The form then takes the returned cmdLinkLabel2 and cmdLinkIcon2 arrays in
        ' their place, whether or not anything changed.
        Dim frmLinkUpdate As New TorbeRaOther.NX.frmLinkUpdate(
            Me.PointToScreen(ToolStrip3.Location), GetToolStrop3ItemPos("sbFileLink"))
        frmLinkUpdate.cmdLinkLabel1 = LinkLabel1
        frmLinkUpdate.cmdLinkIcon1 = LinkIcon1
        frmLinkUpdate.ShowDialog()

        If frmLinkUpdate.cmdBoolLink = True Then
            ' This method only ever sets boolLink to True, so a True value left from an earlier
            ' call also marks the page for saving further down.
            boolLink = True  '2008/08/07
        End If
        LinkLabel1 = frmLinkUpdate.cmdLinkLabel2
        LinkIcon1 = frmLinkUpdate.cmdLinkIcon2
        frmLinkUpdate.Dispose()
        ' Each of the three links shows its Tag as its tooltip, converted to text under Option
        ' Strict Off. clsFileLinkIconSet then sets the icons to match the new labels.
        ToolTip1.SetToolTip(LinkLabel1(0), LinkLabel1(0).Tag)
        ToolTip1.SetToolTip(LinkLabel1(1), LinkLabel1(1).Tag)
        ToolTip1.SetToolTip(LinkLabel1(2), LinkLabel1(2).Tag)
        Dim mdFileLinkIconSet As New CyriBex.NX.clsFileLinkIconSet
        mdFileLinkIconSet.FileLinkIconSetSub(LinkLabel1, LinkIcon1)

        If boolLink = True Then     '2009/12/02
            SaveFlagSetSub(True)
        End If

        ' The hint appears only when all three link labels are empty; yymmddGoBackSub sets the
        ' same label from whether the day's link file exists.
        FLinkGuideLabel.Visible = IIf(LinkLabel1(0).Text = "" _
                                  AndAlso LinkLabel1(1).Text = "" _
                                  AndAlso LinkLabel1(2).Text = "",
                                  True, False)
        sbFileLink.Checked = False
    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub mnWeatherSub()

        sbWeather.Checked = True

        '************************************************* 2009.11.14-1
        If CurDate > CDate("2001/01/01") Then
            '*********************************************************
            Dim frmWeather As New TorbeRaOther.NX.frmWeather(
                Me, Me.PointToScreen(ToolStrip3.Location),
                      GetToolStrop3ItemPos("sbWeather"))
            ' The weather dialog gets this form as owner and CurDate as its date; after it closes,
            ' WeatherMarkAndKionEditSub updates the main form.
            frmWeather.CurDateLink = CurDate
            frmWeather.ShowDialog(Me)
            frmWeather.Dispose()

            WeatherMarkAndKionEditSub()
            '************************************************* 2009.11.14-2
        Else
            ' Dates on or before the fixed cutoff in the comparison get this information message
            ' instead, because the test is strictly greater, so weather entry starts the day after
            ' the cutoff.
            MsgBox("お天気情報は2001年1月2日以降に限り入力できます", MsgBoxStyle.Information, "徒然Diary.NX")
        End If
        '*********************************************************

        sbWeather.Checked = False
    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub WeatherMarkAndKionEditSub_Form1() '2009.10.17

        ' Public wrapper that only forwards to WeatherMarkAndKionEditSub, so callers outside this
        ' file can request the same update.
        WeatherMarkAndKionEditSub()

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub mnHealthInputSub() '2008/07/21

        sbHealthInput.Checked = True
        Dim frmHealthInput As New TelveVex.NX.frmHealthInput(
            Me.PointToScreen(ToolStrip3.Location), GetToolStrop3ItemPos("sbHealthInput"))
        ' The date goes over as text in the yyyy/MM/dd pattern. In .NET the '/' in a custom format
        ' is replaced by the current culture's date separator, so the string follows the system
        ' culture.
        frmHealthInput.cmdTodayPro = CurDate.ToString("yyyy/MM/dd")
        frmHealthInput.ShowDialog()
        frmHealthInput.Dispose()
        sbHealthInput.Checked = False
    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Public Sub mncWeatherInputSub()

        sbcWeatherInput.Checked = True

        Dim frmWeatherInput As New TelveVex.NX.frmWeatherInput(
        Me.PointToScreen(ToolStrip3.Location), GetToolStrop3ItemPos("sbcWeatherInput"))
        ' Same date string as the health input dialog, with '/' replaced by the culture's date
        ' separator.
        frmWeatherInput.cmdTodayPro = CurDate.ToString("yyyy/MM/dd")
        frmWeatherInput.ShowDialog()
        frmWeatherInput.Dispose()

        sbcWeatherInput.Checked = False
    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Public Sub mnPOP3Sub()

        sbPOP3.Checked = True

        ' Edits are saved before the window is built, and MainDispSub redisplays the page
        ' afterwards with focus returned to Body1.
        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If
        Dim frmPOP3 As New TorbeRaExternal.NX.frmPOP3(
            Me.PointToScreen(ToolStrip3.Location), GetToolStrop3ItemPos("sbPOP3"))
        frmPOP3.Dispose()

        MainDispSub()
        Me.ActiveControl = Body1
        sbPOP3.Checked = False

    End Sub

    '------------------------------------------------------
    Public Sub mnPocketSub()

        sbPocket.Checked = True

        ' Same save, open and redisplay sequence as mnPOP3Sub, with sbPocket checked while the
        ' window exists.
        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If
        Dim frmPocket As New TorbeRaExternal.NX.frmPocket(
            Me.PointToScreen(ToolStrip3.Location), GetToolStrop3ItemPos("sbPocket"))
        frmPocket.Dispose()

        MainDispSub()
        Me.ActiveControl = Body1
        sbPocket.Checked = False

    End Sub

    '------------------------------------------------------
    Public Sub mnExternalSub()

        ' Follows the mnPOP3Sub sequence but has no tool-strip button, so no Checked state is
        ' toggled and the form gets no position arguments.
        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If
        Dim frmExternal As New TorbeRaExternal.NX.frmExternalData()
        frmExternal.Dispose()

        MainDispSub()
        Me.ActiveControl = Body1

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub mnNoteViewSub()

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        tsNoteView.Checked = True
        ' The view is built from CurDate, formatted by the VB Format function, and the current tab
        ' index currTab2; tsNoteView is checked only while that construction runs.
        Dim frmNoteView As New JaldaZa.NX.frmNoteView(Format(CurDate, "yyyy/MM/dd"), currTab2)
        tsNoteView.Checked = False

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub mnMultiViewSub()

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        tsMultiView.Checked = True
        ' Same pattern as mnNoteViewSub: save, then build the view from the date string and
        ' currTab2 while tsMultiView is checked.
        Dim frmMultiview As New JaldaZa.NX.frmMultiview(Format(CurDate, "yyyy/MM/dd"), currTab2)
        tsMultiView.Checked = False

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Public Sub mnTableViewSub()

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If
        ' Receives the same date string and currTab2 as the other views, but no button state is
        ' toggled here.
        Dim frmTableView As New JaldaZa.NX.frmTableView(Format(CurDate, "yyyy/MM/dd"), currTab2)

    End Sub

    '-----------------------------------------------------------1.13------------------------------
    Public Sub mnBatchViewSub()

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        ' The batch view gets only the year and month in yyyy/MM form, so neither the current day
        ' nor the tab is passed.
        Dim frmBatchView As New JaldaZa.NX.frmBatchView(CurDate.ToString("yyyy/MM"))

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub mnWeatherViewSub() '2009.11.18

        tsWeatherList.Checked = True

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        ' Unlike the other views, this one receives CurDate as a Date rather than a formatted
        ' string.
        Dim frmWeatherView As New JaldaZa.NX.frmWeatherView(CurDate)
        frmWeatherView.Dispose()

        tsWeatherList.Checked = False


    End Sub

    '------------------------------------------------------------------------
    Public Sub mnSearchSub(ByVal SearchString As String)
        ' Pending edits are written before SearchSub builds the search window from SearchString.
        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        SearchSub(SearchString)
    End Sub

    '-------------------------------------------------
    Private Sub SearchSub(ByVal SearchString As String)
        tsSearch.Checked = True

        ' The search window receives this form, the search text and sbFavorite; its DateLink and
        ' PageLink results are read once construction returns.
        Dim frmSearch As New JaldaZa.NX.frmSearch(Me, SearchString, sbFavorite)

        Dim DisplayDate As String = frmSearch.DateLink
        Dim DisplayTab As Integer = frmSearch.PageLink

        tsSearch.Checked = False

        ' An empty DateLink means no result was chosen and CurDate stays as it is. PageLink is
        ' 1-based while TabControl1 is 0-based, so page 2 selects tab index 1.
        If DisplayDate <> "" Then
            CurDate = CDate(DisplayDate)
            currTab2 = DisplayTab - 1
            NumericUpDown2.Value = CurDate.Year
            NumericUpDown3.Value = CurDate.Month
            ' The control that has focus before the redisplay is captured and restored afterwards,
            ' so jumping to a result does not leave focus elsewhere.
            Dim fCtl As Control = GetRealActiveControl(Me)
            DiaryReDisplaySub()
            CalendarReDrawSub()
            TabControl1.SelectedIndex = currTab2
            If fCtl IsNot Nothing Then
                Me.ActiveControl = fCtl
            End If
        End If

        ' Favourite marks and focus are refreshed whether or not a result was chosen.
        FavMarkSetSub()
        FocusSetSub()

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Public Sub mnPhotoDisplaySub()

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        sbPhotoList.Checked = True

        Dim i As Integer
        ' The current picKensu photos are handed to the list dialog as copies in fresh arrays.
        ' With no photos, Dim x(-1) creates empty arrays, so the loop and the dialog see zero
        ' items.
        Dim img(picKensu - 1) As Image
        Dim fileNm(picKensu - 1) As String
        Dim comment(picKensu - 1) As String
        Dim updateFlag(picKensu - 1) As Boolean

        For i = 0 To picKensu - 1
            img(i) = picImage(i)
            fileNm(i) = picFileName(i)
            comment(i) = Image1(i).Tag
            updateFlag(i) = picUpdateFlag(i)
        Next

        Using frmPhotoList As New BrineDor.NX.frmPhotoList(
            xmlPhotoKeywordDoc)

            frmPhotoList.CurDateLink = CurDate
            frmPhotoList.ImageKensuLink = picKensu
            frmPhotoList.ImageArrayLink = img
            frmPhotoList.FileNameArrayLink = fileNm
            frmPhotoList.CommentArrayLink = comment
            frmPhotoList.ImageUpdateFlagArrayLink = updateFlag

            frmPhotoList.ShowDialog()

            ' When images changed, the dialog may return fewer photos. Slots from the new count up
            ' to the old picKensu - 1 are cleared and hidden; for example, 5 photos reduced to 3
            ' empties slots 3 and 4. The remaining slots are then reloaded from the dialog's
            ' arrays.
            If frmPhotoList.GetImageUpdateFlagLink = True Then
                For i = frmPhotoList.ImageKensuLink To picKensu - 1
                    picImage(i) = Nothing
                    picFileName(i) = ""

                    Image1(i).Image = Nothing
                    Image1(i).InitialImage = Nothing

                    Image1(i).Visible = False
                Next
                picKensu = frmPhotoList.ImageKensuLink
                For i = 0 To picKensu - 1

                    ' A PhotoSizeFit is created for each photo, and PhotoSizeFit2 gets the image,
                    ' its picture box and Panel3.Height before the image is assigned to the box.
                    Dim mdPhotoSizeFit As New TRZR_ClassLibrary.PhotoSizeFit
                    mdPhotoSizeFit.PhotoSizeFit2(frmPhotoList.ImageArrayLink(i), Image1(i), Panel3.Height)

                    Image1(i).Image = frmPhotoList.ImageArrayLink(i)
                    Image1(i).InitialImage = frmPhotoList.ImageArrayLink(i)
                    Image1(i).Tag = frmPhotoList.CommentArrayLink(i)
                    Image1(i).Cursor = Cursors.Hand
                    picFileName(i) = frmPhotoList.FileNameArrayLink(i)
                    picImage(i) = frmPhotoList.ImageArrayLink(i)
                    picUpdateFlag(i) = frmPhotoList.ImageUpdateFlagArrayLink(i)
                Next

                ' Boxes 0 to picKensu - 1 are laid out again inside Panel3 because the count may
                ' have changed. picUpdateFlag1 records the image change, and SaveFlagSetSub(True)
                ' marks the page for saving.
                AllPicBoxLocationSetSub(0, picKensu - 1, Image1, Panel3)

                picUpdateFlag1 = True
                SaveFlagSetSub(True)
            End If

            ' Comment edits are applied separately from image edits. Tag keeps the tab-separated
            ' form while the tooltip gets its line breaks back, the reverse of mnPhotoAddSub, and
            ' picUpdateFlag2 records the comment change.
            If frmPhotoList.GetCommentUpdateFlagLink = True Then
                For i = 0 To picKensu - 1
                    Dim kekka As String

                    Image1(i).Tag = frmPhotoList.CommentArrayLink(i)

                    kekka = frmPhotoList.CommentArrayLink(i)
                    If kekka <> "" Then
                        kekka = kekka.Replace(vbTab, vbCrLf)
                    End If
                    ToolTip1.SetToolTip(Image1(i), kekka)
                Next

                picUpdateFlag2 = True
                SaveFlagSetSub(True)
            End If
        End Using

        ' After the Using block has disposed the dialog, the photo hint label and picture are
        ' shown only when no photos remain.
        PhotoGuideLabel.Visible = IIf(picKensu = 0, True, False)
        PhotoGuidePic.Visible = PhotoGuideLabel.Visible

        sbPhotoList.Checked = False


    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Public Sub mnPrintSub()
        '2016.11.12
        If tsPrint.Checked = True Then
            ' tsPrint stays checked while the print form exists, so a second call during that time
            ' returns here instead of creating another print form.
            Exit Sub
        End If


        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        tsPrint.Checked = True
        ' The print form is created and disposed in one step, and tsPrint is unchecked only after
        ' that.
        Dim frmPrint As New TorbeRaPrint.NX.frmPrint
        frmPrint.Dispose()
        tsPrint.Checked = False

    End Sub

    '-----------------------------------------------------------
    Public Sub mnVideoSearchSub()

        tsVideoSearch.Checked = True
        ' The video search neither saves pending edits nor redisplays the page; only tsVideoSearch
        ' is toggled around the form's lifetime.
        Dim frmVideoSearch As New TRZR_Video.NX.frmVideoSearch
        frmVideoSearch.Dispose()
        tsVideoSearch.Checked = False

    End Sub

    '-----------------------------------------0.98----------------
    Public Sub mnFileLinkSearchSub()

        tsFileLinkSearch.Checked = True ' 2016.8.4
        ' Same as the video search: no save or redisplay, only tsFileLinkSearch toggled around the
        ' form.
        Dim frmLinkSearch As New CyriBex.NX.frmLinkSearch
        frmLinkSearch.Dispose()
        tsFileLinkSearch.Checked = False ' 2016.8.4

    End Sub

    '-----------------------------------------------------
    Public Sub mnExportSub()

        '2016.11.12
        If tsExport.Checked = True Then
            ' Same re-entry guard as mnPrintSub, using tsExport.
            Exit Sub
        End If

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If

        tsExport.Checked = True
        Dim frmExport As New JaldaZa.NX.frmExport
        frmExport.Dispose()
        tsExport.Checked = False

    End Sub

    '2009.11.19 以下２ルーチン追加
    '-----------------------------------------------------
    Public Sub mncWeatherSub(ByVal para As Integer)

        ' 1 opens the weather list and 2 the weather graph, both for CurDate; any other value does
        ' nothing.
        Select Case para
            Case 1
                Dim frmWeatherList As New TorbeRaWeather.NX.frmList(CurDate)
                frmWeatherList.Dispose()

            Case 2
                Dim frmWeatherGraph As New TorbeRaWeather.NX.frmGraph(CurDate)
                frmWeatherGraph.Dispose()

        End Select

    End Sub

    '---------------------------------------------------------------------
    Public Sub doProcessStartExitSub(ByVal para As String, ByRef mnToolStripItem As ToolStripItem,
                                     ByRef tsToolStripButton As Object, ByRef objProcess As Process,
                                     ByVal progName As String, ByVal argString As String)

        ' para is matched case-insensitively. The 'start' branch saves pending edits, disables the
        ' menu entry and the optional tool-strip button, and starts progName with argString; the
        ' button is late bound, so any object with an Enabled property works.
        Select Case para.ToLower
            Case "start"
                If textUpdateFlag1 = True Then
                    FileUpdateSub()
                End If
                mnToolStripItem.Enabled = False
                If tsToolStripButton IsNot Nothing Then
                    tsToolStripButton.Enabled = False
                End If

                ' objProcess is ByRef, so the caller's variable holds the new Process for the
                ' later 'exit' call. EnableRaisingEvents is needed for Exited to fire at all, and
                ' SynchronizingObject = Me marshals that event onto the form's thread.
                objProcess = System.Diagnostics.Process.Start(progName, argString)
                objProcess.EnableRaisingEvents = True
                objProcess.SynchronizingObject = Me
            Case "exit"
                ' 'exit' re-enables both controls, and Close releases the Process object's
                ' resources; it expects objProcess to be the one set by 'start'.
                mnToolStripItem.Enabled = True
                If tsToolStripButton IsNot Nothing Then
                    tsToolStripButton.Enabled = True
                End If
                objProcess.Close()

        End Select

    End Sub

    '------------------------------------
    Private Sub mnBackupSub()

        ' Backup and restore both save pending edits before their forms are built; only the backup
        ' toggles a button.
        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If
        tsBackup.Checked = True
        Dim frmSBackup As New SelmeRix.NX.frmSBackup
        frmSBackup.Dispose()
        tsBackup.Checked = False

    End Sub

    '------------------------------------
    Private Sub mnRestoreSub()

        If textUpdateFlag1 = True Then
            FileUpdateSub()
        End If
        Dim frmSRestore As New SelmeRix.NX.frmSRestore
        frmSRestore.Dispose()

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Public Sub mnPhotoFrameUpdateSub() '2007/10/24

        sbPhotoFrame.Checked = True

        ' PathLink gets a clone of PfPicPath, so changes made in the dialog do not touch the live
        ' array unless they are copied back below. The dialog is placed from ToolStrip3's screen
        ' position and the button position.
        Dim frmPhotoFrameUpdate As New BrineDor.NX.frmPhotoFrame _
            With {.PathLink = CType(PfPicPath.Clone(), String()),
                  .TStrip3LocLink = Me.PointToScreen(ToolStrip3.Location),
                  .heightLink = GetToolStrop3ItemPos("sbPhotoFrame"),
                  .DataFolderLink = pfDataFolder,
                  .PhotoFolderLink = pfPhotoFolder,
                  .StringFolderLink = pfStringFolder,
                  .PFrameXmlLink = PFrameXmlFile,
                  .CurGroupLink = pfCurGroup}

        frmPhotoFrameUpdate.ShowDialog(Me)
        ' On update the frame XML is reinitialised, then only the entries flagged in
        ' UpdateArrayLink are copied from PathArrayLink. The next-photo search, frame preparation,
        ' layout and image display then run in that order so the frame uses the new paths.
        If frmPhotoFrameUpdate.UpdateLink = True Then
            PFrameXmlInitializeSub()
            For i As Integer = 0 To PfPicPath.GetUpperBound(0)
                If frmPhotoFrameUpdate.UpdateArrayLink(i) = True Then
                    PfPicPath(i) = frmPhotoFrameUpdate.PathArrayLink(i)
                End If
            Next
            PfNextPhotoSeatchSub()
            PhotoFramePrepareSub()
            PhotoFrameLocAndSizeSub()
            PhotoFrameImageDispSub(False)
        End If
        frmPhotoFrameUpdate.Dispose()

        sbPhotoFrame.Checked = False
        ' tsSelect5 is enabled only when PfMaisuGet returns more than 1; with one frame photo or
        ' none it stays disabled.
        tsSelect5.Enabled = IIf(PfMaisuGet() <= 1, False, True) '2009.12.02

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Public Sub mnFavoriteSub() '2008/01/07

        sbFavorite.Checked = True
        ' The favourite dialog gets the shown date, the selected tab index and the trimmed topic
        ' text, and FavMarkSetSub refreshes the marks after it closes.
        Dim frmFavorite As New TorbeRaPopup.NX.frmFavorite _
            With {.argDate = CurDate,
                  .argTab = TabControl1.SelectedIndex,
                  .argTopics = Topics1.Text.Trim}
        frmFavorite.ShowDialog(Me)
        frmFavorite.Dispose()
        sbFavorite.Checked = False

        FavMarkSetSub()

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    Public Sub mnStrTemplateSub() '2008.03.23

        ' The template window is modeless and owned by this form, so it stays in front of the form
        ' while the user keeps typing. A checked tsStrTemplate stops a second window from opening.
        If tsStrTemplate.Checked = False Then   '2012.13.32-1
            Dim frmStrTemplate As New TorbeRaOther.NX.frmStrTemplate(Me, strTemplateFolder)
            frmStrTemplate.Show(Me)
        End If

    End Sub

    '--------------------------------------------------------------2.26　単語ストア-add
    Public Sub mnWordStoreSub()

        ' Same modeless, owned pattern for the word store, passing wordXmlFile and gated by
        ' tsWordStoreAdd.
        If tsWordStoreAdd.Checked = False Then
            Dim frmWordStore As New VelbeVan.NX.frmWordStore(Me, wordXmlFile)
            frmWordStore.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Opens the face-mark window modelessly with FaceXmlFile and this form as owner, unless
    ''' tsFaceMarkAdd is already checked.
    ''' </summary>
    Public Sub mnFaceMarkSub()

        If tsFaceMarkAdd.Checked = False Then
            Dim frmFaceMarkAdd As New VelbeVan.NX.frmFaceMarkAdd(Me, FaceXmlFile)
            frmFaceMarkAdd.Show(Me)
        End If
    End Sub

End Class
End Namespace
