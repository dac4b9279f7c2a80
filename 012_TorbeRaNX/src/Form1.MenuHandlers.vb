' Partial form code that turns menu clicks into actions, mostly by matching the clicked item's
' Name in a Select Case and calling a worker routine or opening another form. Some handlers also
' set which items are enabled when a menu opens or is clicked, using shared fields such as
' picKensu and PhotoImage. External programs are started with their menu and toolbar entries
' turned off, and the entries are turned back on in the matching Exited handler. File watchers are
' started before launching the memorial dialog or the MyPlan program and stopped once that dialog
' closes or that program exits.
Imports System.Xml.XPath

Imports VelbeVan.NX
Imports BelraRa.NX
Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each edit-menu item either calls undo or redo, or passes a fixed integer code to
    ''' yymmddGoBackSub. An item name that is not listed matches no Case and does nothing.
    ''' </summary>
    Private Sub mnHensyu_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnHensyu.DropDownItemClicked

        Select Case e.ClickedItem.Name

            Case "mnUndo"
                UndoSub()
            Case "mnRedo"
                RedoSub()
            Case "mnQuickJump"
                yymmddGoBackSub(11)
            Case "mnBackYear"
                yymmddGoBackSub(0)
            Case "mnNextYear"
                yymmddGoBackSub(1)
            Case "mnBackMonth"
                yymmddGoBackSub(2)
            Case "mnNextMonth"
                yymmddGoBackSub(3)
            Case "mnBackDay"
                yymmddGoBackSub(4)
            Case "mnNextDay"
                yymmddGoBackSub(5)
            Case "mnToHome"
                yymmddGoBackSub(6)
            Case "mnBackYear5"
                yymmddGoBackSub(7)
            Case "mnNextYear5"
                yymmddGoBackSub(8)
            Case "mnBackMonth6"
                yymmddGoBackSub(9)
            Case "mnNextMonth6"
                yymmddGoBackSub(10)
        End Select

    End Sub

    Private Sub mnInput_Click(sender As Object, e As System.EventArgs) Handles mnInput.Click

        ' Runs when the top Input item is clicked, before its drop-down is used. Adding a photo is
        ' allowed only while picKensu is below PicMaxKensu; for example, with a limit of 5 and 5
        ' photos already present, the item is disabled.
        mnPhotoAddMain.Enabled = IIf(picKensu >= PicMaxKensu, False, True)

    End Sub

    Private Sub mnInput_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnInput.DropDownItemClicked
        ' sender is typed Object, so HideDropDown is a late-bound call. The menu is closed before
        ' the chosen routine runs, so it does not stay open over any window that routine opens.
        sender.HideDropDown()
        Select Case e.ClickedItem.Name

            Case "mnPhotoAddMain"

                mnPhotoAddSub()

            Case "mnLinkMain"

                mnFileLinkSub()

            Case "mnWeather"

                mnWeatherSub()


            Case "mnHealthInput"

                mnHealthInputSub()

            Case "mncWeatherInput"

                mncWeatherInputSub()


            Case "mnVideoInput"

                doVideoUpdateSub()

            Case "mnPOP3"

                mnPOP3Sub()

            Case "mnPocket"

                mnPocketSub()

            Case "mnExternal"

                mnExternalSub()

            Case "mnDiaryCopy"

                mnDiaryCopySub()


        End Select

    End Sub

    Private Sub mnPhotoPaste_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPhotoPaste.DropDownOpening

        ' The image is fetched once, when the submenu opens, and kept in PhotoImage for the
        ' mnPhotoPaste2 case below. When there is no image, the second paste item is disabled.
        PhotoImage = GetPastePhoto()
        mnPhotoPaste2.Enabled = IIf(PhotoImage Is Nothing, False, True)

    End Sub

    Private Sub mnPhotoPaste_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnPhotoPaste.DropDownItemClicked
        ' This is a nested submenu, so the parent Input menu is hidden rather than this one.
        mnInput.HideDropDown()
        Select Case e.ClickedItem.Name

            Case "mnPhotoPaste1"

                mnPhotoPasteSub()

            Case "mnPhotoPaste2"

                ' The new form receives the image captured when the submenu opened. It is shown
                ' modeless, with this form as its owner.
                Dim NextForm As New frmPhotoRtbPaste(Me, "Main", PhotoImage)
                NextForm.Show(Me)

        End Select
    End Sub

    Private Sub mnViewer_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnViewer.DropDownOpening

        ' Both photo items depend only on whether any photo is counted; with zero photos, both are
        ' disabled.
        mnPhotoDisplayMain.Enabled = IIf(picKensu = 0, False, True)
        mnPhotoListMain.Enabled = mnPhotoDisplayMain.Enabled

    End Sub

    Private Sub mnViewer_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnViewer.DropDownItemClicked
        Select Case e.ClickedItem.Name

            Case "mnNoteView"

                ' The views close the drop-down first, so it does not remain visible while the
                ' view's window opens.
                mnViewer.DropDown.Close()
                mnNoteViewSub()


            Case "mnMultiView"

                mnViewer.DropDown.Close()
                mnMultiViewSub()

            Case "mnTableView"

                mnViewer.DropDown.Close()
                mnTableViewSub()

            Case "mnBatchView"

                mnViewer.DropDown.Close()
                mnBatchViewSub()

            Case "mnPhotoListMain"

                mnPhotoDisplaySub()

            Case "mnPhotoDisplayMain"

                Dim NextForm As New PhotoEnlarge
                ' The enlarged view is given the current photo's file name, both image fields and
                ' CurDate.
                NextForm.PhotoEnlarge(picFileName, Image1, picImage, 0, CurDate)

            Case "mnPhotoView1"

                Dim NewForm As New QuaroRo.NX.frmNormalView
            Case "mnPhotoView2"

                Dim NewForm As New QuaroRo.NX.frmSearchView

            Case "mnWeatherList"

                mnWeatherViewSub()


            Case "mnHealth"
                Dim NextForm As New TormeVex.NX.frmMain
                ' The date is passed as a yyyy/MM/dd string. The form is shown modally and
                ' disposed once it returns.
                NextForm.cmdTodayPro = CurDate.ToString("yyyy/MM/dd")
                NextForm.ShowDialog()
                NextForm.Dispose()
            Case "mnCWeatherList"

                mncWeatherSub(1)

            Case "mnCWeatherGraph"

                mncWeatherSub(2)

        End Select

    End Sub

    Private Sub mnAllSearch_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnAllSearch.DropDownItemClicked

        Select Case e.ClickedItem.Name

            Case "mnDiarySearch"

                ' An empty string is passed as the search argument.
                mnSearchSub("")

            Case "mnPhotoSearch"

                Dim NextForm As New QuaroRo.NX.frmSearchView

            Case "mnVideoSearch"

                mnVideoSearchSub()

            Case "mnFileLinkSearch"

                Dim NextForm As New CyriBex.NX.frmLinkSearch


        End Select

    End Sub

    Private Sub mnDiary_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnDiary.DropDownItemClicked

        Select Case e.ClickedItem.Name

            Case "mnDiaryPrint"

                mnPrintSub()

            Case "mnDiaryExport"

                mnExportSub()


        End Select

    End Sub

    Private Sub mnBackupRestore_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnBackupRestore.DropDownItemClicked

        Select Case e.ClickedItem.Name

            Case "mnBackup"

                mnBackupSub()

            Case "mnRestore"

                mnRestoreSub()

            Case "mnRegBackup"

                ' Pending text edits are written out with FileUpdateSub before the registration
                ' backup form is created, so that form works with the saved state.
                If textUpdateFlag1 = True Then
                    FileUpdateSub()
                End If

                Dim NextForm As New SelmeRix.NX.frmRegBackup
                NextForm.Dispose()


            Case "mnRegRestore"

                If textUpdateFlag1 = True Then
                    FileUpdateSub()
                End If

                Dim NextForm As New SelmeRix.NX.frmRegRestore
                NextForm.Dispose()


        End Select

    End Sub

    Private Sub mnSupport_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnSupport.DropDownItemClicked
        sender.HideDropDown()
        Select Case e.ClickedItem.Name

            Case "mnPfDialogUpdateMain"

                mnPhotoFrameUpdateSub()

            Case "mnFavorite"
                mnFavoriteSub()

            Case "mnStrTemplate"

                mnStrTemplateSub()

            Case "mnMySchedule"

                doMyScheduleStartSub()

            Case "mnWordStoreAdd"

                mnWordStoreSub()

            Case "mnFaceMarkAdd"

                mnFaceMarkSub()

            Case "mnIconImageAdd"

                mnIconImageSub()

            Case "mnOneTouchFontAdd"

                mnOneTouchFontAddSub()

            Case "mnBGMControl"

                BGMInitSub(False)

            Case "mnBGMVolume"

                ' When tsBGMVolume is already checked, the handler returns without calling the
                ' volume control.
                If tsBGMVolume.Checked Then Exit Sub
                BGMVolControlSub()

            Case "mnMemorial"

                ' Watcher 3 is active only while the memorial dialog is open; the start, the
                ' dialog and the stop must stay in this order.
                FileSystemWatchStartSub3()
                mnMemorialSub()
                FileSystemWatchStopSub3()

            Case "mnLinkMainte"

                ' Unsaved text is written out before the link repair form is created, just as it
                ' is before the video repair form below.
                If textUpdateFlag1 = True Then
                    FileUpdateSub()
                End If

                Dim NextForm As New CyriBex.NX.frmLinkRepair
                NextForm.Dispose()

            Case "mnVideoMainte"

                If textUpdateFlag1 = True Then
                    FileUpdateSub()
                End If

                Dim NextForm As New TALNOREL_Video.NX.frmVideoRepair
                NextForm.Dispose()

            Case "mnIwaiHosei"

                Dim NextForm As New frmIwaiHosei
                ' After the correction dialog closes, the correction document is reloaded before
                ' the calendar is redrawn and iwaiSub runs, so both use the new data. The schedule
                ' is redisplayed only when the memorial tab is the one showing.
                NextForm.hoseiXmlPath = hoseiXmlFile
                NextForm.ShowDialog()
                NextForm.Dispose()

                My.Application.hoseiDocInitializeSub()

                CalendarReDrawSub()
                iwaiSub()

                If TabControl3.SelectedTab Is TabPage_Memorial Then
                    ScheduleDispSub()
                End If

        End Select

    End Sub

    Public Sub doMyScheduleStartSub()
        ' Both entries stay disabled until pr_MySchedule_Exited turns them back on, which keeps a
        ' second instance from being started from the menu or toolbar.
        mnMySchedule.Enabled = False
        tsMySchedule.Enabled = False
        pr_MySchedule = System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\TALNOREL_MySchedule.NX.exe", "")
        ' Without EnableRaisingEvents, Exited is never raised. SynchronizingObject = Me makes the
        ' handler run on the form's thread, where it can change the Enabled state of controls.
        pr_MySchedule.EnableRaisingEvents = True
        pr_MySchedule.SynchronizingObject = Me

    End Sub

    Private Sub pr_MySchedule_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles pr_MySchedule.Exited
        mnMySchedule.Enabled = True
        tsMySchedule.Enabled = True
        ' Close frees the resources held by the Process object once the program has ended.
        pr_MySchedule.Close()

    End Sub

    Private Sub mnMemorialSub()

        Dim NextForm As New DalmeVo.NX.frmMain
        NextForm.KinenbiXMLPath = kinenbiXmlFile
        ' The document is handed to the dialog and then read back after it closes, because the
        ' dialog may give the property a different document.
        NextForm.xmlDocLink = xmlKiDoc
        NextForm.ShowDialog()
        xmlKiDoc = NextForm.xmlDocLink
        NextForm.Dispose()
        ' The file is written as the dialog closes, which the watcher may see only after it is stopped.
        FileSystemWatcher3_Changed(Nothing, Nothing)

    End Sub

    Private Sub mnOption_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnOption.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "mnMoney"

                Dim NextForm As New TalveVia.NX.Form1(CurDate.ToString("yyyy/MM/dd"))
                NextForm.Dispose()

            Case "mnMemo"
                ' doProcessStartExitSub is given "start", the menu and toolbar items, the process
                ' field, the program path and the arguments. The matching Exited handler below
                ' calls it again with "exit" and empty strings.
                doProcessStartExitSub("start", mnMemo, tsMemo, pr_Memo, Application.StartupPath & "\SyviLia.NX.exe", "")

            Case "mnMyPhrase"

                Dim NextForm As New WelroZo.NX.Form1("")
                NextForm.Dispose()

            Case "mnBiorhythm"

                Dim NewForm As New TorbeRaOther.NX.frmBiorhythm
                NewForm.ShowDialog()
                NewForm.Dispose()

            Case "mnMyPlan"
                ' Watcher 1 is started before MyPlan is launched and stopped in pr_MyPlan_Exited,
                ' so it runs for the whole life of that program.
                FileSystemWatchStartSub1()
                doProcessStartExitSub("start", mnMyPlan, tsMyPlan, pr_MyPlan, MyPlanProgName, "NoSplash")


            Case "mnMyGarden"

                doProcessStartExitSub("start", mnMyGarden, tsMyGarden, pr_MyGarden, MyGardenProgName, "Form6")

            Case "mnIDKeeperNX"

                doProcessStartExitSub("start", mnIDKeeperNX, tsIDKeeperNX, pr_IDKeeper, IDKeeperNPProgName, "")

        End Select
    End Sub

    Private Sub pr_Memo_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles pr_Memo.Exited
        ' Every Exited handler passes "exit" and the same item and process references that were
        ' used at start, with an empty path and arguments.
        doProcessStartExitSub("exit", mnMemo, tsMemo, pr_Memo, "", "")
    End Sub

    Private Sub pr_MyPlan_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles pr_MyPlan.Exited
        doProcessStartExitSub("exit", mnMyPlan, tsMyPlan, pr_MyPlan, "", "")
        ' The watcher is stopped only after the exit handling has run.
        FileSystemWatchStopSub1()
    End Sub

    Private Sub pr_MyGarden_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles pr_MyGarden.Exited
        doProcessStartExitSub("exit", mnMyGarden, tsMyGarden, pr_MyGarden, "", "")
    End Sub

    Private Sub pr_IDKeeper_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles pr_IDKeeper.Exited
        doProcessStartExitSub("exit", mnIDKeeperNX, tsIDKeeperNX, pr_IDKeeper, "", "")
    End Sub

End Class
End Namespace
