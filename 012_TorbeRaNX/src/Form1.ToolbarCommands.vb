' Runs the main form's toolbar and menu commands. ToolStrip1 and ToolStrip2 route each click by
' the item's Name to a command routine, and the photo, weather and paste drop-downs are handled
' separately. Toolbar Checked and Enabled flags mark a tool that is open. For the helper processes
' started here, Exited is raised on this form's thread, which lets the handler reset those flags
' safely. The paste drop-down reads the clipboard image each time it opens, and the hover handlers
' switch between a balloon ToolTip and the strip's own item tooltips.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Collections.Specialized
Imports System.Web
Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The icon image form opens only while tsIconImageAdd is unchecked. It is shown modeless and
    ''' owned by this form, and gets this form plus the icon folder and XML file paths.
    ''' </summary>
    Public Sub mnIconImageSub()
        If tsIconImageAdd.Checked = False Then
            Dim fc = New TorbeRaOther.NX.frmIconImageAdd(Me, IconImageFolder, IconImageXmlFile)
            fc.Show(Me)
        End If
    End Sub
    ''========================================================================================
    ''  Class NAME      : 
    ''      Private mnOneTouchFontAddSub()
    ''
    ''  Function        : ワンタッチフォントボタンの登録
    ''
    ''========================================================================================
    Private Sub mnOneTouchFontAddSub()
        ' The button shows as checked only while the form is being constructed, because the
        ' instance is disposed straight after construction.
        tsOneTouchFontAdd.Checked = True
        Dim fc = New VelbeVan.NX.frmOneTouchFont
        fc.Dispose()
        tsOneTouchFontAdd.Checked = False
    End Sub
    ''========================================================================================
    ''  Class NAME      : 
    ''      Public BGMVolControlSub()
    ''
    ''  Function        : BGM用音声ミキサーの起動
    ''
    ''  Argument : 
    ''========================================================================================
    Public Sub BGMVolControlSub()
        ' The button is checked and the menu item disabled while the mixer process runs, and
        ' pr_sndVol_Exited undoes both. ToolStrip1_ItemClicked only calls this routine while
        ' tsBGMVolume is unchecked, so a second mixer is not launched.
        tsBGMVolume.Checked = True
        mnBGMVolume.Enabled = False
        Dim osinfo As System.OperatingSystem = System.Environment.OSVersion()
        ' A Win32NT platform with major version 6 starts SndVol.exe. Any other combination, for
        ' example major version 5, starts sndvol32.exe. Both get the argument "1".
        If osinfo.Platform.ToString = "Win32NT" And osinfo.Version.Major = 6 Then   'windows7/8/10
            pr_sndVol = System.Diagnostics.Process.Start("SndVol.exe", "1")
        Else    'windows xp
            pr_sndVol = Process.Start("sndvol32.exe", "1")
        End If
        ' WaitForInputIdle blocks until the mixer's message loop is idle, and the 200 ms timer
        ' then adds a short delay before its window is looked up.
        pr_sndVol.WaitForInputIdle()
        sndVolTimer.Interval = 200
        sndVolTimer.Start()
    End Sub
    Private Sub sndVolTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles sndVolTimer.Tick
        ' The timer is stopped first so this handler runs once for each launch.
        sndVolTimer.Stop()
        ' FindWindow needs the exact window title. If no window has that title, the move and
        ' topmost steps are skipped.
        Dim lngRet As IntPtr = FindWindow(Nothing, "音量ミキサー - ライン (Cmedia Audio)") 'Windowを探す 
        If lngRet <> IntPtr.Zero Then
            ' Windowの位置を変更する 
            SetWindowPos(lngRet, IntPtr.Zero, Cursor.Position.X - 100, Cursor.Position.Y + 10, 0, 0, SWP_NOSIZE Or SWP_NOZORDER)
            ' Windowを最前面にする 
            SetWindowPos(lngRet, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
        End If
        ' Exit notification is turned on here, after the window is placed, and it happens whether
        ' or not the window was found. SynchronizingObject makes Exited run on this form's UI
        ' thread, where the toolbar can be changed.
        pr_sndVol.EnableRaisingEvents = True
        pr_sndVol.SynchronizingObject = Me
    End Sub
    ''プロセスの終了を検知したら呼び出されるイベントハンドラ 
    Private Sub pr_sndVol_Exited(ByVal sender As Object, ByVal e As EventArgs) Handles pr_sndVol.Exited
        tsBGMVolume.Checked = False
        mnBGMVolume.Enabled = True
        ' Close frees the Process object's resources. The next BGMVolControlSub assigns a new
        ' process to the field.
        pr_sndVol.Close()
    End Sub
    Public Sub mnEnvSetSub()
        ' Pending text changes are saved before the modal dialog opens. The same check appears in
        ' mnDesignSetSub.
        If textUpdateFlag1 Then
            Call FileUpdateSub()
        End If
        ' tsTool stays checked only while the modal configuration dialog is open.
        tsTool.Checked = True
        Dim fc = New frmConfiguration
        fc.ShowDialog()
        fc.Dispose()
        tsTool.Checked = False
    End Sub
    Public Sub mnDesignSetSub()
        If textUpdateFlag1 Then
            Call FileUpdateSub()
        End If
        ' tsDesign stays checked only while the modal design dialog is open.
        tsDesign.Checked = True
        Dim fc = New frmDesignSave
        fc.ShowDialog()
        fc.Dispose()
        tsDesign.Checked = False
    End Sub
    Public Sub mnOperationSub(ByVal para As String)
        Select Case para
            Case "start"
                ' The help page is opened through its file association. Process.Start can return
                ' Nothing when no new process is started, and in that case the menu and button
                ' stay enabled.
                pr_Operation = System.Diagnostics.Process.Start(Application.StartupPath & "\Html\Help.htm")
                If Not pr_Operation Is Nothing Then
                    mnOperation.Enabled = False
                    tsHelp.Enabled = False
                    pr_Operation.EnableRaisingEvents = True
                    pr_Operation.SynchronizingObject = Me
                    'プロセスの終了を検知したら呼び出されるイベントハンドラを追加する 
                End If
            ' "exit" reverses what "start" did and closes pr_Operation directly, so it needs a
            ' process stored by an earlier "start".
            Case "exit"
                mnOperation.Enabled = True
                tsHelp.Enabled = True
                pr_Operation.Close()
        End Select
    End Sub
    Public Sub mnNewPcHelpSub(ByVal para As String)
        Select Case para
            Case "start"
                ' This follows the same start/exit pattern as mnOperationSub, here for the NewPc
                ' HTML page with mnNewPC, tsNewPcHelp and pr_NewPc.
                pr_NewPc = System.Diagnostics.Process.Start(Application.StartupPath & "\NewPcHtml\NewPc.html")
                If pr_NewPc Is Nothing = False Then
                    mnNewPC.Enabled = False
                    tsNewPcHelp.Enabled = False
                    pr_NewPc.EnableRaisingEvents = True
                    pr_NewPc.SynchronizingObject = Me
                    'プロセスの終了を検知したら呼び出されるイベントハンドラを追加する 
                End If
            Case "exit"
                mnNewPC.Enabled = True
                tsNewPcHelp.Enabled = True
                pr_NewPc.Close()
        End Select
    End Sub
    ''========================================================================================
    ''  Class NAME      : 
    ''      Public Sub mnKeyHElpSub()
    ''
    ''  Function        : ホットキー一覧画面の呼び出し
    ''
    ''  Argument RC     : 
    ''========================================================================================
    Public Sub mnKeyHelpSub()
        ' The menu item is disabled and the button checked while the hotkey list is open. The list
        ' is shown modeless and owned by this form, and focus is then handed back to the main
        ' form.
        mnKeyHelp.Enabled = False
        tsKeyHelp.Checked = True
        frmHelp3.Show(Me)
        Me.Focus()
    End Sub

    Private Sub mnPhotoPasteSub()
        Dim fDialog As New OpenFileDialog
        fDialog.FileName = ""
        fDialog.Filter =
            "画像ファイル(*.jpg;*.jpeg;*.png;*.gif;*.bmp)|*.jpg;*.jpeg;*.png;*.gif;*.bmp|" &
            "すべてのファイル(*.*)|*.*"
        ' FilterIndex 1 selects the image filter by default, and the "all files" entry comes
        ' second.
        fDialog.FilterIndex = 1
        fDialog.Title = "写真ファイルを選択してください"
        fDialog.RestoreDirectory = True
        fDialog.CheckFileExists = True
        fDialog.CheckPathExists = True
        fDialog.Multiselect = False
        Dim selImage As Image
        If fDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try    'イメージファイルを取得する
                Using fs As New FileStream(fDialog.FileName, FileMode.Open, FileAccess.Read)
                    ' The two True arguments turn on embedded colour management and image-data
                    ' validation. Any failure to open or decode the file goes to the Catch and
                    ' shows the failure message.
                    selImage = Image.FromStream(fs, True, True)
                    ' The paste form is shown modeless with this form as owner and gets "Main" and
                    ' the decoded image.
                    Dim fc = New VelbeVan.NX.frmPhotoRtbPaste(Me, "Main", selImage)
                    fc.Show(Me)
                End Using
            Catch ex As Exception
                MsgBox("写真の取り込みに失敗しました", MsgBoxStyle.Information, "徒然Diary.NX")
            End Try
        End If
        ' The dialog is disposed whether or not a file was chosen.
        fDialog.Dispose()
    End Sub

    'クリップボード上のイメージデータを取り出す
    Private Function GetPastePhoto() As System.Drawing.Image
        Dim ret As Image = Nothing
        ' A bitmap on the clipboard comes first. A file list is checked only when no bitmap is
        ' there.
        If Clipboard.ContainsImage() = True Then
            ret = Clipboard.GetImage()
        Else
            If Clipboard.ContainsFileDropList() = True Then
                Dim files As StringCollection = Clipboard.GetFileDropList()
                ' Only a list of exactly one file is considered. With two or more files the
                ' function returns Nothing.
                If files.Count = 1 Then
                    ' The extension is lower-cased before the lookup, so "Photo.JPG" gives ".jpg"
                    ' and matches, while ".txt" does not match and leaves ret as Nothing.
                    Dim ext As String = Path.GetExtension(files(0)).ToLower
                    If Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png"}, ext) <> -1 Then
                        'イメージファイルをコピーした場合
                        Try
                            ' The whole file is read into memory and decoded from a MemoryStream.
                            ' A file that can't be read or decoded gives Nothing and raises no
                            ' error.
                            ret = Image.FromStream(New MemoryStream(File.ReadAllBytes(files(0))), True, True)
                        Catch ex As Exception
                            ret = Nothing
                        End Try
                    End If
                Else
                    ret = Nothing
                End If
            End If
        End If
        Return ret
    End Function


    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Each case matches the clicked item's Name, so a renamed button stops matching and the
        ' click is ignored.
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Me.Close()
            Case "tsSave"
                mnSaveSub("toolbar")
            Case "tsNoteView"
                mnNoteViewSub()
            Case "tsMultiView"
                mnMultiViewSub()
            Case "tsTableView"
                mnTableViewSub()
            Case "tsBatchView"
                mnBatchViewSub()
            Case "tsSearch"
                mnSearchSub("")
            Case "tsPhoto"
                ' The list and enlarge items are enabled only when picKensu is non-zero. IIf
                ' returns Object, and Option Strict Off lets that be assigned to Enabled.
                tsPhotoList.Enabled = IIf(picKensu = 0, False, True)
                tsPhotoLarge.Enabled = tsPhotoList.Enabled
            Case "tsPrint"
                mnPrintSub()
            Case "tsVideoSearch"
                mnVideoSearchSub()
            Case "tsFileLinkSearch"
                mnFileLinkSearchSub()
            Case "tsExport"
                mnExportSub()
            Case "tsWeatherList"
                mnWeatherViewSub()
            Case "tsHealth"
                Dim newFm = New TormeVex.NX.frmMain
                ' In the "yyyy/MM/dd" custom format each "/" is replaced by the current culture's
                ' date separator.
                newFm.cmdTodayPro = CurDate.ToString("yyyy/MM/dd")
                newFm.ShowDialog()
                newFm.Dispose()
            ' A click on the weather button itself does nothing. Its drop-down entries are handled
            ' in tscWeather_DropDownItemClicked.
            Case "tscWeather"
            Case "tsBackup"
                mnBackupSub()
            Case "tsMemorial"
                ' File watch 3 is started just before mnMemorialSub is called and stopped right
                ' after it returns.
                FileSystemWatchStartSub3()      '2013.05.02
                mnMemorialSub()
                FileSystemWatchStopSub3()      '2013.05.02
            Case "tsMySchedule"
                doMyScheduleStartSub()
            Case "tsTool"
                mnEnvSetSub()
            Case "tsDesign"
                mnDesignSetSub()
            Case "tsMoney"
                Dim newForm2 = New TalveVia.NX.Form1(CurDate.ToString("yyyy/MM/dd"))
                newForm2.Dispose()
            Case "tsMemo"
                Call doProcessStartExitSub("start", mnMemo, tsMemo, pr_Memo, Application.StartupPath & "\SyviLia.NX.exe", "")
            Case "tsMyPhrase"
                Dim newForm As New WelroZo.NX.Form1("")
                newForm.Dispose()
            Case "tsBiorhythm"
                Dim fc = New TorbeRaOther.NX.frmBiorhythm
                fc.ShowDialog()
                fc.Dispose()
            Case "tsMyPlan"     ''ツールバー・myPlan
                ' File watch 1 is started before MyPlan is launched and is not stopped in this
                ' handler.
                FileSystemWatchStartSub1()      '2013.05.02
                doProcessStartExitSub("start", mnMyPlan, tsMyPlan, pr_MyPlan, MyPlanProgName, "NoSplash")
            Case "tsMyGarden"   ''ツールバー・myGarden
                doProcessStartExitSub("start", mnMyGarden, tsMyGarden, pr_MyGarden, MyGardenProgName, "Form6")
            Case "tsIDKeeperNX"   ''ツールバー・IDKeeper
                doProcessStartExitSub("start", mnIDKeeperNX, tsIDKeeperNX, pr_IDKeeper, IDKeeperNPProgName, "")
            Case "tsHelp"
                mnOperationSub("start")
            Case "tsNewPcHelp"
                mnNewPcHelpSub("start")
            Case "tsKeyHelp"
                mnKeyHelpSub()
            Case "tsBGMControl"
                BGMInitSub(False)
            Case "tsBGMVolume"
                ' While tsBGMVolume is checked a mixer is already running, so the click is
                ' ignored.
                If tsBGMVolume.Checked = False Then
                    BGMVolControlSub()
                End If
        End Select
    End Sub

    Private Sub tsPhoto_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsPhoto.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "tsPhotoList"
                mnPhotoDisplaySub()
            Case "tsPhotoLarge"
                Dim pe As New BelraRa.NX.PhotoEnlarge
                ' The stored picture's file name, the Image1 control, picImage, 0 and the current
                ' date are passed as they are.
                pe.PhotoEnlarge(picFileName, Image1, picImage, 0, CurDate)
            Case "tsPhotoView1"
                Dim newFm = New QuaroRo.NX.frmNormalView()
            Case "tsPhotoView2"
                Dim newFm = New QuaroRo.NX.frmSearchView()

        End Select
    End Sub

    Private Sub tscWeather_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tscWeather.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "tscWeatherList"
                ' 1 selects the weather list and 2 the weather graph.
                mncWeatherSub(1)
            Case "tscWeatherGraph"
                mncWeatherSub(2)
        End Select
    End Sub

    Private Sub ToolStrip1Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    tsNoteView.MouseEnter, tsMultiView.MouseEnter, tsWeatherList.MouseEnter, _
    tsTableView.MouseEnter, tsBatchView.MouseEnter, tsSearch.MouseEnter, tsPhoto.MouseEnter, tsPrint.MouseEnter, _
    tsVideoSearch.MouseEnter, tsFileLinkSearch.MouseEnter, tsExport.MouseEnter, tscWeather.MouseEnter, tsHealth.MouseEnter, _
    tsBackup.MouseEnter, tsMemorial.MouseEnter, tsMySchedule.MouseEnter, tsTool.MouseEnter, tsDesign.MouseEnter, tsMoney.MouseEnter, _
    tsMemo.MouseEnter, tsMyPhrase.MouseEnter, tsBiorhythm.MouseEnter, tsMyPlan.MouseEnter, tsMyGarden.MouseEnter, tsIDKeeperNX.MouseEnter, tsHelp.MouseEnter, tsNewPcHelp.MouseEnter, tsKeyHelp.MouseEnter, _
    tsBGMControl.MouseEnter, tsBGMSelect.MouseEnter, tsBGMVolume.MouseEnter, tsExit.MouseEnter, tsSave.MouseEnter
        ''ツールチップの表示設定を行う
        ToolStrip1.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ' The tooltip is attached to the whole ToolStrip because a ToolStripItem is not a Control
        ' that ToolTip can target.
        ToolTip1.SetToolTip(ToolStrip1, sender.ToolTipText)
    End Sub
    Private Sub ToolStrip1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Moving over the strip clears the balloon text and turns the built-in item tooltips back
        ' on, which undoes the MouseEnter setup.
        ToolTip1.SetToolTip(ToolStrip1, "")
        ToolStrip1.ShowItemToolTips = True
    End Sub
    ''' <summary>
    ''' Every popup from ToolTip1 is forced to 500 x 50 pixels.
    ''' </summary>
    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        ''ツールチップの表示サイズを変更する
        e.ToolTipSize = New Size(500, 50)
    End Sub

    Private Sub ToolStrip2_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsUndo"
                UndoSub()
            Case "tsRedo"
                RedoSub()
            Case "tsQuickJump"
                ' The date buttons map to fixed codes for yymmddGoBackSub: year 0/1, month 2/3,
                ' day 4/5, today 6, tsBackYY5/tsNextYY5 7/8, tsBackMM6/tsNextMM6 9/10 and quick
                ' jump 11.
                yymmddGoBackSub(11)
            Case "tsBackYY"
                yymmddGoBackSub(0)
            Case "tsNextYY"
                yymmddGoBackSub(1)
            Case "tsBackMM"
                yymmddGoBackSub(2)
            Case "tsNextMM"
                yymmddGoBackSub(3)
            Case "tsBackDD"
                yymmddGoBackSub(4)
            Case "tsNextDD"
                yymmddGoBackSub(5)
            Case "tsToday"
                yymmddGoBackSub(6)
            Case "tsBackYY5"
                yymmddGoBackSub(7)
            Case "tsNextYY5"
                yymmddGoBackSub(8)
            Case "tsBackMM6"
                yymmddGoBackSub(9)
            Case "tsNextMM6"
                yymmddGoBackSub(10)
            Case "tsStrTemplate"
                mnStrTemplateSub()
            Case "tsWordStoreAdd"
                mnWordStoreSub()
            Case "tsFaceMarkAdd"
                mnFaceMarkSub()
            Case "tsIconImageAdd"
                mnIconImageSub()
            Case "tsFontN"
                ' The letter N, B, I, U or X is passed unchanged to doFontBIUSub.
                doFontBIUSub("N")
            Case "tsFontB"
                doFontBIUSub("B")
            Case "tsFontI"
                doFontBIUSub("I")
            Case "tsFontU"
                doFontBIUSub("U")
            Case "tsFontX"
                doFontBIUSub("X")

            Case "tsFontFColor"
                doFontColorSub()

        End Select
    End Sub
    Private Sub tsPhotoPaste_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsPhotoPaste.DropDownOpening
        ' The clipboard is read again each time the drop-down opens, so tsPhotoPaste2 is enabled
        ' only when GetPastePhoto finds an image at that moment. The image is kept in PhotoImage.
        PhotoImage = GetPastePhoto()
        tsPhotoPaste2.Enabled = IIf(PhotoImage Is Nothing, False, True)
    End Sub

End Class
End Namespace
