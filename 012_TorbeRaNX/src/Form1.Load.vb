' Prepares Form1 for display at startup and draws frames and grid lines around its editor panels.
' The Load handler applies dark-mode colours and icons, turns on double-buffered painting and
' picks the diary date to open. It then hides the editors, restores window geometry and layout
' from settings stored with GetSetting and SaveSetting under "TorbeRa.NP", and attaches runtime
' event handlers. The Shown handler closes the splash form, shows the editors again, sets up the
' calendar and main display, sets LoadSw, and puts the caret at the end of the active editor. The
' Paint handlers draw optional grid lines and then a silver border on each panel.
Option Explicit On
Imports JaldaZa.NX
Imports TALNOREL_ClassLibrary.AppInfo
Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '起動－終了　////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub Form1_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles MyBase.Load


        BaseColorCompAndRenderSub(MainBgColor)
        Dim dmd = New TALNOREL_ClassLibrary.DarkMode
        dmd.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        dmd.DarkMode_DataGridView_Sub(DarkMode, DataGridView1, BaseMiddleColor, BaseMiddleColor2)
        ' In dark mode the design save/restore menu and design toolbar are disabled, and the
        ' toolbar icons are replaced with white versions so they stay visible on dark backgrounds.
        If DarkMode Then
            mnDesignSaveRestore.Enabled = False
            tsDesign.Enabled = False
            ArrowBtnL1.BackColor = Color.LightBlue
            ArrowBtnR1.BackColor = Color.LightBlue
            Label4.ForeColor = Color.Red
            Label5.ForeColor = Color.Aqua
            GridColor = Color.Silver
            SheetBgColor = BaseMiddleColor
            SpOpenBtn1.BackColor = BaseLightColor
            SpOpenBtn2.BackColor = BaseLightColor
            SpCloseBtn1.BackColor = BaseLightColor
            SpCloseBtn2.BackColor = BaseLightColor
            ''ダークモード    
            Try
                ' Each icon is read from ToolStripIconFolder under the startup folder. If one file
                ' is missing or unreadable, the exception ends the whole block, so that item and
                ' every item after it keep their designer images.
                tsUndo.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\Undo_white.png")
                tsRedo.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\Redo_white.png")
                tsFontN.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\FontNormal_white.png")
                tsFontB.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\FontBold_white.png")
                tsFontI.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\FontItalic_white.png")
                tsFontU.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\FontUline_white.png")
                tsFontX.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\FontXline_white.png")
                tsOneTouchFontAdd.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\FontAdd_white.png")
                tsOneTouchFont1.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\Font11_white.png")
                tsOneTouchFont2.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\Font12_white.png")
                tsOneTouchFont3.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\Font13_white.png")
                tsOneTouchFontUndo.Image = Image.FromFile(Application.StartupPath + _
                    "\ToolStripIconFolder\Font14_white.png")
            Catch ex As System.Exception
            End Try
        End If
        'SetStyleによって、コントロールのスタイルを指定出来る。  
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        'ダブルバッファリングを有効にする  
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        'ユーザーカスタムデザインを設定する  
        'OnPaint内のコードで描画を行う  
        Me.SetStyle(ControlStyles.UserPaint, True)
        '基本的に Paint イベントで処理が行われるべきであることを指定  
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        'OnPaintBackground が呼ばれ、さらに背景に 透明色 が設定されていた場合、  
        '親コントロールに設定された背景を描画する  
        '※ ただし、DoubleBuffer と UserPaint がtrueであることが必須条件  
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        '************************************************************************
        If kidoHizukeSw = 0 Then
            ' When kidoHizukeSw is 0 the diary always opens on today's date, in yyyy/MM/dd form.
            CurDate = Today.ToString("yyyy/MM/dd")
        Else
            ' Otherwise the diary opens on yesterday, but only if DiaryDataCheck finds no entry
            ' for yesterday. The check uses the yyyyMMdd key, while CurDate uses the slashed form.
            Dim yesterday As Date = Today.AddDays(-1)
            Dim ymd As String = yesterday.ToString("yyyyMMdd")
            CurDate = IIf(DiaryDataCheck(ymd), Today.ToString("yyyy/MM/dd"), yesterday.ToString("yyyy/MM/dd"))
        End If
        ' These controls stay hidden during loading and are made visible again in Form1_Shown.
        Body1.Visible = False
        GroupBox1.Visible = False
        RichTextBox1.Visible = False
        RichTextBox2.Visible = False
        SplitContainer3.Visible = False
        SaveFlagSetSub(False)
        Panel7.BackColor = Color.Transparent
        FileSystemWatcher1 = Nothing
        FileSystemWatcher3 = Nothing
        GroupBox1.BackColor = SheetBgColor
        Label4.Text = ""
        Label5.Text = ""
        Label6.Text = ""
        Label7.Text = ""
        If currTab2 > 0 Then
            GroupBox1.Visible = False
        End If
        FavMarkImg.Visible = False
        AddHandler Panel6.Resize, AddressOf Panel6_Resize
        pfNoPhotoLbl.Visible = False
        pfNoPhotoLbl.Dock = DockStyle.Fill
        SplitContainer1.BringToFront()
        SplitContainer3.SendToBack()
        GroupBox2.Visible = False
        GroupBox4.Visible = False
        GroupBox2.AllowDrop = True
        GroupBox4.AllowDrop = True
        GroupBox4.SendToBack()
        Topics1.Font = New Font(fontName1, fontSize1)
        Body1.Font = New Font(fontName1, fontSize1)
        TZBoardRTB.Font = New Font(fontName1, fontSize1)
        TZBoardPanel.Height = TabPage1.Height - 16
        tsFontFColor.ForeColor = FontFColor
        SplitContainer1.Panel1MinSize = 200
        CalendarInitSub()
        Form1DesignSub()
        PhotoFrameDesignSub()
        Dim ii As Integer
        ' Page 0 keeps its caption and every later page's caption is cleared.
        For ii = 1 To TabControl1PageMax - 1
            TabControl1.TabPages(ii).Text = ""
        Next
        ' Trims TabControl1 down to tab2PageSu pages. Removal runs from the highest index downward
        ' so lower indexes stay valid. With a maximum of 7 and tab2PageSu of 4, indexes 6, 5 and 4
        ' are removed, leaving 0 to 3.
        If tab2PageSu < TabControl1PageMax Then
            For i As Integer = TabControl1PageMax - 1 To tab2PageSu Step -1
                TabControl1.TabPages.RemoveAt(i)
            Next
        End If


        controlArrayDefineSub()
        controlInitializeSub()
        PhotoPanelInitSub(Panel7, 20)
        Panel3.AutoScroll = True
        ' These panels scroll horizontally only; the 20-pixel right margin leaves room past the
        ' last item.
        Panel3.VerticalScroll.Visible = False
        Panel4.AutoScroll = True
        Panel4.VerticalScroll.Visible = False
        Panel3.AutoScrollMargin = New Size(20, 0)
        Panel4.AutoScrollMargin = New Size(20, 0)
        PhotoGuideLabel.Text = ""
        PhotoGuideLabel.BorderStyle = BorderStyle.None
        PhotoGuidePic.Image = Nothing
        VideoGuideLabel.Text = ""
        VideoGuideLabel.BorderStyle = BorderStyle.None
        VideoGuidePic.Image = Nothing
        FLinkGuideLabel.Text = ""
        FLinkGuideLabel.BorderStyle = BorderStyle.None
        ' A value of 9 is the default, used when no window state has been saved yet. The string
        ' setting converts implicitly to Integer.
        Dim WinState As Integer = GetSetting(appName:="TorbeRa.NP", section:="form1",
            key:="wState", Default:="9")
        Select Case WinState
            ' With no saved state, the form takes 90% of the primary working area's width and 98%
            ' of its height, and is centred. For a 1920×1040 area: ww=1728, hh=1019, xx=96, yy=10.
            Case 9
                Dim ggg = Screen.PrimaryScreen.WorkingArea
                Dim hh As Integer = ggg.Height * 0.98
                ggg = Screen.PrimaryScreen.WorkingArea
                Dim ww As Integer = ggg.Width * 0.9
                Size = New Size(ww, hh)
                ggg = Screen.PrimaryScreen.WorkingArea
                Dim xx As Integer = (ggg.Width - ww) \ 2
                ggg = Screen.PrimaryScreen.WorkingArea
                Dim yy As Integer = (ggg.Height - hh) \ 2
                Location = New Size(xx, yy)
                WinState = 0 'FormWindowState.Normal
                ' Saving state 0 and this geometry means later launches take the Normal branch
                ' below.
                SaveSetting(appName:="TorbeRa.NP", section:="form1", key:="wState", setting:=0)
                SaveSetting(appName:="TorbeRa.NP", section:="form1", key:="Left", setting:=Left)
                SaveSetting(appName:="TorbeRa.NP", section:="form1", key:="Top", setting:=Top)
                SaveSetting(appName:="TorbeRa.NP", section:="form1", key:="Width", setting:=Width)
                SaveSetting(appName:="TorbeRa.NP", section:="form1", key:="Height", setting:=Height)
                SaveSetting(appName:="TorbeRa.NP", section:="form1",
                    key:="preWindowState", setting:=0)
            ' Restores the saved position and size. A missing key falls back to 0,0 or to the
            ' current size.
            Case FormWindowState.Normal
                Location = New Point(GetSetting(appName:="TorbeRa.NP", section:="form1",
                    key:="Left", Default:=0),
                    GetSetting(appName:="TorbeRa.NP", section:="form1", key:="Top", Default:=0))
                Size = New Size(GetSetting(appName:="TorbeRa.NP", section:="form1",
                    key:="Width", Default:=Width),
                    GetSetting(appName:="TorbeRa.NP", section:="form1", key:="Height", Default:=Height))
                SaveSetting(appName:="TorbeRa.NP", section:="form1",
                    key:="preWindowState", setting:=0)
            ' A maximized form keeps its stored geometry untouched; only preWindowState is
            ' recorded as 2.
            Case FormWindowState.Maximized
                SaveSetting(appName:="TorbeRa.NP", section:="form1",
                    key:="preWindowState", setting:=2)
            ' The form never starts minimized. It returns to the state saved in preWindowState: 0
            ' gives Normal with the saved geometry, and anything else gives Maximized.
            Case FormWindowState.Minimized
                If CInt(GetSetting(appName:="TorbeRa.NP", section:="form1",
                       key:="preWindowState", Default:="0")) = 0 Then
                    Location = New Point(GetSetting(appName:="TorbeRa.NP", section:="form1",
                        key:="Left", Default:=0),
                        GetSetting(appName:="TorbeRa.NP", section:="form1", key:="Top", Default:=0))
                    Size = New Size(GetSetting(appName:="TorbeRa.NP", section:="form1",
                        key:="Width", Default:=Width),
                        GetSetting(appName:="TorbeRa.NP", section:="form1", key:="Height", Default:=Height))
                    WinState = 0 'FormWindowState.Normal
                    SaveSetting(appName:="TorbeRa.NP", section:="form1",
                        key:="preWindowState", setting:=0)
                Else
                    WinState = 2 'FormWindowState.Maximized
                    SaveSetting(appName:="TorbeRa.NP", section:="form1",
                        key:="preWindowState", setting:=2)
                End If
        End Select
        ' The integer maps onto FormWindowState, where 0 is Normal and 2 is Maximized.
        WindowState = WinState

        ' Status bar shows the size, e.g. "1728×1019Pixel".
        ssLabel9.Text = CStr(Me.Width) + "×" + CStr(Me.Height) + "Pixel"

        ' The setting is "/"-separated. Its default gives an array of five "0" strings.
        pfOrder = GetSetting(appName:="TorbeRa.NP", section:="PhotoFrame",
                             key:="pfOrderSave", Default:="0/0/0/0/0").Split("/"c)

        MdフォトフレームXML.pfDataGetSub()
        TsGroupSel5.Text = ""
        ' The selector is enabled only when PfMaisuGet returns more than 1.
        tsSelect5.Enabled = IIf(PfMaisuGet() <= 1, False, True)

        menuBarSub()
        ToolbarUnVisibleSub()
        titleBGCreateSub()
        tBoardTitleSub()
        TextOnlyChangeSub()
        FileLinkAreaChangeSub()

        ''日記本体スプリットコンテナ
        SplitContainer3.SplitterDistance = GetSetting(appName:="TorbeRa.NP",
             section:="design",
             key:="SplitterDistance3",
            Default:=SplitContainer3.SplitterDistance)
        TopicsAndBodySetSub()

        MainSheetBorderSub()

        ' The right pane opens only if at least one of the three flags is set. The splitter leaves
        ' SpDisRightWidth1 pixels for that pane; if this is not less than the container width, 78%
        ' is used instead. Width 1000 and 300 give 700; width 1000 and 1200 give 780.
        If PFrameVisibleFlag OrElse TzBoardVisibleFlag OrElse KinenVisibleFlag Then
            Dim val As Integer
            val = SplitContainer1.Width - SpDisRightWidth1
            If val <= 0 Then
                val = SplitContainer1.Width * 0.78
            End If
            SplitContainer1.SplitterDistance = val
            ' The saved "False"/"True" string converts to Boolean. The open button shows only
            ' while the pane is collapsed, and the close button only while it is expanded.
            Dim tf As Boolean = GetSetting(appName:="TorbeRa.NP",
                                           section:="design", key:="SpCon1Collapsed", Default:="False")
            SplitContainer1.Panel2Collapsed = tf
            SpOpenBtn1.Visible = tf
            SpCloseBtn1.Visible = Not (tf)
        Else
            ' With nothing to show in the right pane, it stays collapsed and neither button
            ' appears.
            SplitContainer1.Panel2Collapsed = True
            SpOpenBtn1.Visible = False
            SpCloseBtn1.Visible = False
        End If

        ' Same logic as SplitContainer1, driven by the list and MyPhrase flags and by
        ' SpDisRightWidth2.
        If ListVisibleFlag OrElse MyPhraseVisibleFlag Then
            Dim val As Integer
            val = SplitContainer2.Width - SpDisRightWidth2
            If val <= 0 Then
                val = SplitContainer2.Width * 0.78
            End If
            SplitContainer2.SplitterDistance = val
            Dim tf As Boolean = GetSetting(appName:="TorbeRa.NP",
                                           section:="design", key:="SpCon2Collapsed", Default:="False")
            SplitContainer2.Panel2Collapsed = tf
            SpOpenBtn2.Visible = tf
            SpCloseBtn2.Visible = Not (tf)
        Else
            SplitContainer2.Panel2Collapsed = True
            SpOpenBtn2.Visible = False
            SpCloseBtn2.Visible = False
        End If
        ' The point three button widths left of SplitContainer2's top-right corner is converted to
        ' screen coordinates and then to form coordinates. The close button shares this spot,
        ' since only one of the two is ever visible.
        SpOpenBtn2.Location = Me.PointToClient(SplitContainer2.PointToScreen(
                                               New Point(SplitContainer2.Width - SpOpenBtn2.Width * 3, 0)))
        SpCloseBtn2.Location = SpOpenBtn2.Location
        TabControl1.SelectedIndex = currTab2
        ' The saved tab is looked up by page name. If it no longer exists, the first page is
        ' chosen and its name stored back. The TabCount check guards the TabPages(0) access.
        If TabControl2.TabCount > 0 Then
            If Not TabControl2.TabPages.ContainsKey(CurTab2) Then
                CurTab2 = TabControl2.TabPages(0).Name
            End If
            TabControl2.SelectedTab = TabControl2.TabPages(CurTab2)
        End If
        ' Same name-based fallback as above, applied to TabControl3 and curTab3.
        If TabControl3.TabCount > 0 Then
            If Not TabControl3.TabPages.ContainsKey(curTab3) Then
                curTab3 = TabControl3.TabPages(0).Name
            End If
            TabControl3.SelectedTab = TabControl3.TabPages(curTab3)
        End If
        TabControl4.SelectedIndex = curTBoardIdx
        AddHandler Image5.MouseUp, AddressOf Image5_MouseUp

        ' Handlers are attached here at runtime. Body1's TextChanged and SelectionChanged events
        ' each get two handlers, which run in the order they are attached.
        AddHandler Topics1.Enter, AddressOf Topics1_Body1_TZBoardRTB_Enter
        AddHandler Topics1.TextChanged, AddressOf Topics1_Body1_TextChanged
        AddHandler Topics1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        AddHandler Body1.Enter, AddressOf Topics1_Body1_TZBoardRTB_Enter
        AddHandler Body1.TextChanged, AddressOf Topics1_Body1_TextChanged
        AddHandler Body1.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font
        AddHandler Body1.TextChanged, AddressOf Body1_TextChanged_Grid
        AddHandler Body1.VScroll, AddressOf Body1_VScroll_Grid
        AddHandler Body1.SelectionChanged, AddressOf Body1_SelectionChanged_Grid
        AddHandler TZBoardRTB.TextChanged, AddressOf TZBoardRTB_TextChanged_UndoRedo
        AddHandler TZBoardRTB.SelectionChanged, AddressOf Topics1_Body1_TZBoardRTB_SelectionChanged_Font

        ' PowerModeChanged is a static system event, so this subscription keeps the form
        ' referenced until it is removed.
        AddHandler Microsoft.Win32.SystemEvents.PowerModeChanged,
                AddressOf SystemEvents_PowerModeChanged

    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Handles pending window messages so the form has painted before the splash form is
        ' closed.
        Application.DoEvents()
        If My.Forms.frmSplash.Visible Then
            My.Forms.frmSplash.Close()
            My.Forms.frmSplash.Dispose()
        End If
        ' Reveals the controls hidden during Form1_Load, now that the form is on screen.
        Body1.Visible = True
        GroupBox1.Visible = True
        RichTextBox1.Visible = True
        RichTextBox2.Visible = True
        SplitContainer3.Visible = True

        '日記帳のカレンダー初期化
        ''年／月
        Me.NumericUpDown2.Value = CDec(Year(Now))
        ' The calendar starts on the clock's current year and month, not on CurDate, even when
        ' CurDate was set to yesterday.
        Me.NumericUpDown3.Value = CDec(Month(Now))

        CalendarReDrawSub()
        TabControl3DisplaySub()
        MainDispSub()
        ' MyPhrase is initialised only if its page is the selected tab. The slideshow starts only
        ' when auto-slide is on and MarkCtr is at least 1.
        If TabControl2.SelectedTab Is MyPhrasePage Then
            MyPhraseInitializeSub()
            If MyPhraseAutoSlide And MarkCtr >= 1 Then
                PMyPhraseSlideShowStartStopSub(True)
            End If
        End If
        Form1StartupSub()
        ' LoadSw becomes True only after every startup step above has run.
        LoadSw = True

        ' Tab 0 focuses Topics1 and any other tab focuses Body1, with the caret placed after the
        ' last character.
        Select Case currTab2
            Case 0
                Topics1.Select()
                Topics1.SelectionStart = Topics1.Text.Length
            Case Else
                Body1.Select()
                Body1.SelectionStart = Body1.Text.Length
        End Select

    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Public Sub BasePanel_Paint(sender As Object, e As PaintEventArgs) Handles _
        BasePanel.Paint
        ' While ImeCondition is set, nothing on this panel is drawn, not even the frame.
        If ImeCondition Then
            Return
        End If

        ' The grid is drawn only when GridFlag is 1. It uses Body1's font settings, so the lines
        ' follow that text.
        If GridFlag = 1 Then
            GridDrawEngineSub(Body1, fontName1, fontSize1, 2, 2)
        End If
        TabKeyDrawSub()
        RectframeDrawSub(e, BasePanel, 1)
    End Sub

    Public Sub ListBasePanel_Paint(sender As Object, e As PaintEventArgs) Handles _
        ListBasePanel.Paint
        ' The list panel grid uses the third font setting, fontName3 and fontSize3.
        If GridFlag = 1 Then
            GridDrawEngineSub(RichTextBox1, fontName3, fontSize3, 2, 2)
        End If
        RectframeDrawSub(e, ListBasePanel, 1)
    End Sub

    Public Sub MyPhraseBasePanel_Paint(sender As Object, e As PaintEventArgs) Handles _
        MyPhraseBasePanel.Paint
        ' MyPhrase has its own grid switch, MyPhraseGrid, independent of GridFlag.
        If MyPhraseGrid Then
            GridDrawEngineSub(RichTextBox2, fontName1, fontSize1, 2, 2)
        End If
        RectframeDrawSub(e, MyPhraseBasePanel, 1)
    End Sub

    Private Sub TZBoardPanel_Paint(sender As Object, e As PaintEventArgs) Handles TZBoardPanel.Paint
        If GridFlag = 1 Then
            GridDrawEngineSub(TZBoardRTB, fontName1, fontSize1, 2, 2)
        End If
        RectframeDrawSub(e, TZBoardPanel, 1)
    End Sub

    ''' <summary>
    ''' Draws a border of the given pen width around the control's edge. One pixel is subtracted
    ''' because DrawRectangle covers width+1 by height+1 pixels, so a 200×100 panel gets a rectangle
    ''' from 0,0 to 199,99. TarRect is typed Object, so Width and Height are resolved by late
    ''' binding. The Using block disposes the pen.
    ''' </summary>
    Private Sub RectframeDrawSub(ByVal e As System.Windows.Forms.PaintEventArgs, ByRef TarRect As Object, ByVal Widthw As Integer)
        Using framePen As New Pen(Color.Silver, Widthw)
            e.Graphics.DrawRectangle(framePen,
                New Rectangle(0, 0, TarRect.Width - 1, TarRect.Height - 1))
        End Using
    End Sub

End Class
End Namespace
