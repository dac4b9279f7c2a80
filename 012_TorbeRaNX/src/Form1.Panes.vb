' Manages the main form's pane layout and editor state. It rearranges the file-link controls and
' split panes, animates collapsing and reopening the two SplitContainers, and keeps the font and
' undo buttons in step with the rich text box that has focus. The four collapse and open
' animations share Timer_SpContainer and the counter SpDistanceCtr: each click attaches its own
' Tick handler, which moves the splitter 20 pixels per 50 ms tick, detaches itself at the end and
' stores the collapsed state with SaveSetting. SpDisRightWidth1 and SpDisRightWidth2 hold the
' width to the right of each splitter; the SplitterMoved handlers write them and the reopen code
' reads them. The code also clears obsolete stored settings from the registry, answers WM_COPYDATA
' and one custom window message, and dispatches File menu clicks.
Imports System.IO
Imports System.Windows.Forms.Application
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes stored values under HKCU\Software\VB and VBA Program Settings, the root that
    ''' SaveSetting writes to, grouped by section subkey. OpenSubKey with True opens each section
    ''' writable and returns Nothing when the section doesn't exist, so a missing section is
    ''' skipped. DeleteValue with False as its second argument ignores a value that is already gone,
    ''' so running this again, or with no stored settings, raises nothing. Some sections are opened
    ''' more than once, and each open is paired with its own Close.
    ''' </summary>
    Private Sub RegistryDeleteSub()
        Dim regkey As RegistryKey

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\oneEnv", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("oneFontName", False)
            regkey.DeleteValue("oneFontColor", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\OE", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("MailBox", False)
            regkey.DeleteValue("dbxFile", False)
            regkey.DeleteValue("kenmeiFlag", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\StartUp", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("topicsFontFlag", False)
            regkey.DeleteValue("ZennenDojitsu", False)
            regkey.DeleteValue("ZDFontStyle", False)
            regkey.DeleteValue("intNisuS2", False)
            regkey.DeleteValue("intNisuE2", False)
            regkey.DeleteValue("listFlag3", False)
            regkey.DeleteValue("crlfFlag3", False)
            regkey.DeleteValue("selTextFlag", False)
            regkey.DeleteValue("yyyy_PastDiary", False)
            regkey.DeleteValue("MyPhraseSw", False)
            regkey.DeleteValue("MyPlanInitOpenSw", False)
            regkey.DeleteValue("MyPlanInitOpenWinBg", False)
            regkey.DeleteValue("MyPlanInitOpenDate", False)
            regkey.DeleteValue("DialogAnime", False)
            regkey.DeleteValue("DialogGradation", False)
            regkey.DeleteValue("BaloonTip", False)
            regkey.DeleteValue("VideoAreaFlag", False)
            regkey.DeleteValue("frmAbout2DispSw", False)
            regkey.Close()
        End If
        '--------------------------------------------
        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\PhotoFrame", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("pfCmntColor", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\MyPhrase", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("tIcon", False)
            regkey.DeleteValue("meTop", False)
            regkey.DeleteValue("meLeft", False)
            regkey.DeleteValue("meWidth", False)
            regkey.DeleteValue("meHeight", False)
            regkey.DeleteValue("CSize", False)
            regkey.DeleteValue("uCRLF", False)
            regkey.Close()
        End If
        '-------------------------------------------------
        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\PhotoFrame", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("pfBorderWidth", False)
            regkey.DeleteValue("pfColor1", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\MyPhrase", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("DispMulti", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\fileLink", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("PATH", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Photo", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("picQuality", False)
            regkey.DeleteValue("picPopSw", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\design", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("caleColor1", False)
            regkey.DeleteValue("caleColor2", False)
            regkey.DeleteValue("caleColor3", False)
            regkey.Close()
        End If


        '----------v5.4.3で追加 ----
        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\StartUp", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("RealtimeFlag7", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Photo", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("picPopFrColor", False)
            regkey.Close()
        End If

        '-----------------v11.9.0で追加(すぐ消えるように...)---
        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\form1", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("currTab1", False)
            regkey.DeleteValue("currTab3", False)
            regkey.DeleteValue("SplitterVisible1", False)
            regkey.DeleteValue("SplitterVisible2", False)
            regkey.DeleteValue("SplitterDistance1", False)
            regkey.DeleteValue("SplitterDistance2", False)
            '11.12.4.削除
            regkey.DeleteValue("SplitDistance3", False)
            regkey.Close()
        End If

        '----------v11.7.0で追加 ----
        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\StartUp", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("MyPhraseFlag", False)
            regkey.DeleteValue("VideoUseFlag", False)
            regkey.Close()
        End If

        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\PhotoFrame", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("pfCurrent", False)
            regkey.Close()
        End If
        '11.7.1でカレンダー下の予定表は廃止 (YoteihyoVisibleFlag)
        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\design", True)
        If Not regkey Is Nothing Then
            '11.7.1でカレンダー下の予定表は廃止 
            regkey.DeleteValue("YoteihyoVisibleFlag", False)
            regkey.Close()
        End If
        '11.8.2でRSS関連は廃止------- ----
        regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\StartUp", True)
        If Not regkey Is Nothing Then
            regkey.DeleteValue("intNisu7", False)
            regkey.DeleteValue("fontName7", False)
            regkey.DeleteValue("fontSize7", False)
            regkey.DeleteValue("HyojiFlag7", False)
            regkey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Intercepts two messages ahead of default handling. MyBase.WndProc still runs afterwards for
    ''' every message, including these two, so normal processing is never skipped.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'Windows メッセージが配信される

        Select Case m.Msg

            Case WM_COPYDATA
                ' LParam points to a COPYDATASTRUCT owned by the sending process, and its data is
                ' only valid during this call, so the string is read here and not kept.
                Dim cd As COPYDATASTRUCT = Marshal.PtrToStructure(m.LParam, GetType(COPYDATASTRUCT))

                ' lpData is read as a null-terminated ANSI string. Only the exact text
                ' "MySchedule" triggers a refresh, and only while the Memorial tab is showing.
                If Marshal.PtrToStringAnsi(cd.lpData) = "MySchedule" Then
                    If TabControl3.SelectedTab Is TabPage_Memorial Then
                        ' Sleep blocks the UI thread for 500 ms before the schedule is reread, and
                        ' the form does not repaint or respond during that pause.
                        Threading.Thread.Sleep(500)
                        ScheduleDispSub()
                    End If
                End If

            Case Else

                ' Message number 953 with WParam 1 calls BGMFinalSUB. Any other WParam falls
                ' through to the default handling unchanged.
                If m.Msg = 953 Then
                    If m.WParam = 1 Then
                        '最後にゆっくり終わるため
                        BGMFinalSUB()
                    End If
                End If
        End Select

        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' msgFilter is installed only while Topics1 or Body1 has focus: Enter adds it and Leave
    ''' removes it, so it sees application messages only during editing in those two boxes.
    ''' </summary>
    Private Sub Topics1_Enter(sender As Object, e As EventArgs) Handles Topics1.Enter
        AddMessageFilter(msgFilter)
    End Sub

    Private Sub Topics1_Leave(sender As Object, e As EventArgs) Handles Topics1.Leave
        RemoveMessageFilter(msgFilter)
    End Sub

    Private Sub Body1_Enter(sender As Object, e As EventArgs) Handles Body1.Enter
        AddMessageFilter(msgFilter)
    End Sub

    Private Sub Body1_Leave(sender As Object, e As EventArgs) Handles Body1.Leave
        RemoveMessageFilter(msgFilter)
    End Sub

    '----------------------------
    '   SP関係
    '
    '----------------------------
    '---初期画面作製
    Public Sub titleBGCreateSub()
        ' Builds the bitmap at 100 pixels wide and Panel1's current height from BaseColor and
        ' BaseLightColor. The image is sized when this runs, so call it again after Panel1 is
        ' resized or the colours change.
        Panel1.BackgroundImage = BmpCreateFunction(100, Panel1.Height, 1, BaseColor, BaseLightColor)
    End Sub
    '-------------------------------------
    '   テキストのみの場合の初期化処理  8.2.4.
    '
    '--------------------------------------
    Public Sub TextOnlyChangeSub()
        ' When TextOnlyFlag is False, SplitContainer1 stops 4 pixels above SplitContainer3. When
        ' it is True, SplitContainer1 stretches down to the top of StatusStrip1. Example: with
        ' SplitContainer1.Top at 30 and SplitContainer3.Top at 400, the False case gives a height
        ' of 366.
        Select Case TextOnlyFlag
            Case False
                SplitContainer1.Height = SplitContainer3.Top - SplitContainer1.Top - 4
            Case True
                ''TextOnly表示の時は下部のTZ-Board時の高さに合わせる
                SplitContainer1.Height = StatusStrip1.Top - SplitContainer1.Top
        End Select
    End Sub
    '-----------------------------------------
    '   ファイルリンクエリアを出力する位置関連  9.12.0.
    '   splitContainer3.Panel2は使わないが存在する
    '------------------------------------------------
    Public Sub FileLinkAreaChangeSub()
        ' When fileLinkPlace is False, the three icon and label pairs go into GroupBox4 as a
        ' vertical list; when it is True, they go into GroupBox2 as one row. The same controls,
        ' plus FLinkGuideLabel and HelpBtn9, move between the boxes by changing Parent, so they
        ' appear only in the group box that is made visible.
        Select Case fileLinkPlace
            Case False
                'DiaryLabel123の最後までGroupBox4にする
                SplitContainer3.Width = ClientSize.Width - SplitContainer3.Left - GroupBox4.Width - 10

                GroupBox2.Visible = False
                GroupBox4.Visible = True
                LinkLabel1_0.Parent = GroupBox4
                LinkLabel1_1.Parent = GroupBox4
                LinkLabel1_2.Parent = GroupBox4
                LinkIcon1_0.Parent = GroupBox4
                LinkIcon1_1.Parent = GroupBox4
                LinkIcon1_2.Parent = GroupBox4
                '中身の大きさ位置調整
                LinkLabel1_0.Width = 218
                LinkLabel1_1.Width = 218
                LinkLabel1_2.Width = 218

                ' Rows are 20 pixels apart; icons sit at x 12 and the 218-pixel labels at x 36.
                LinkIcon1_0.Location = New Point(12, 16)
                LinkIcon1_1.Location = New Point(12, 36)
                LinkIcon1_2.Location = New Point(12, 56)

                LinkLabel1_0.Location = New Point(36, 16)
                LinkLabel1_1.Location = New Point(36, 36)
                LinkLabel1_2.Location = New Point(36, 56)

                FLinkGuideLabel.Parent = GroupBox4
                FLinkGuideLabel.Location = New Point(6, 16)
                FLinkGuideLabel.Size = New Point(GroupBox4.Width - 8, 40)
                ' The guide label appears only when FileLinkFolder has no file named after CurDate
                ' as yyyyMMdd plus .txt. FileLinkFolder is concatenated directly, so it must end
                ' with a path separator.
                FLinkGuideLabel.Visible = IIf(File.Exists(FileLinkFolder & CurDate.ToString("yyyyMMdd") & ".txt"), False, True)
                FLinkGuideLabel.BringToFront()

                HelpBtn9.Parent = GroupBox4
                ' Places the help button 20 pixels in from the group box's bottom-right corner.
                HelpBtn9.Location = New Point(GroupBox4.Width - 20, GroupBox4.Height - 20)
                HelpBtn9.BringToFront()
            Case True

                ' SplitContainer3 extends to GroupBox4's right edge, taking the space GroupBox4
                ' used, because GroupBox4 is hidden below.
                SplitContainer3.Width = GroupBox4.Right - SplitContainer3.Left

                GroupBox2.BackColor = SheetBgColor
                GroupBox2.Visible = True
                GroupBox4.Visible = False
                LinkLabel1_0.Parent = GroupBox2
                LinkLabel1_1.Parent = GroupBox2
                LinkLabel1_2.Parent = GroupBox2
                LinkIcon1_0.Parent = GroupBox2
                LinkIcon1_1.Parent = GroupBox2
                LinkIcon1_2.Parent = GroupBox2
                '幅に応じた中身の大きさ位置調整
                LinkLabel1_0.Width = ((GroupBox2.Width - 44 - (LinkIcon1_0.Width * 3)) / 3)
                LinkLabel1_1.Width = LinkLabel1_0.Width
                LinkLabel1_2.Width = LinkLabel1_1.Width

                LinkIcon1_0.Location = New Point(16, 15)
                ' Each control is placed 1 pixel right of the one before it. With the widths
                ' above: icon 0 at 16, label 0 at 33, icon 1 at 170, label 1 at 187, icon 2 at 324
                ' and label 2 at 341, ending at 477.
                LinkLabel1_0.Location = New Point(LinkIcon1_0.Right + 1, 15)
                LinkIcon1_1.Location = New Point(LinkLabel1_0.Left + LinkLabel1_0.Width + 1, 15)
                LinkLabel1_1.Location = New Point(LinkIcon1_1.Right + 1, 15)
                LinkIcon1_2.Location = New Point(LinkLabel1_1.Left + LinkLabel1_1.Width + 1, 15)
                LinkLabel1_2.Location = New Point(LinkIcon1_2.Right + 1, 15)

                FLinkGuideLabel.Parent = GroupBox2
                FLinkGuideLabel.Location = New Point(6, 14)
                FLinkGuideLabel.Size = New Point(GroupBox2.Width - 8, 20)
                FLinkGuideLabel.Visible = IIf(File.Exists(FileLinkFolder & CurDate.ToString("yyyyMMdd") & ".txt"), False, True)
                FLinkGuideLabel.BringToFront()

                HelpBtn9.Parent = GroupBox2
                HelpBtn9.Location = New Point(GroupBox2.Width - 20, 15)
                HelpBtn9.BringToFront()

        End Select

    End Sub

    '----------------------------------------------------
    '   SPコンテナ-1区切り矢印関連  2.2.0.{画面移動}
    '   各ボード(Tapsight)毎に算出
    '   splitcontainer2.Panel2Collapsedが標準（Trueは見えない)
    '---------------------------------------------------
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' LoadSw False means the form is still being set up, so splitter moves during setup are
        ' not recorded.
        If LoadSw = False Then Exit Sub

        If SpCloseBtn1.Visible = True OrElse SpOpenBtn1.Visible = True Then
            ' Stores the width to the right of the splitter rather than its position, so reopening
            ' keeps that right-hand width after the container has been resized. Example: width
            ' 1000 and SplitterDistance 700 store 300; at width 1200, SpOpenBtn1_Click reopens the
            ' pane at 900.
            SpDisRightWidth1 = SplitContainer1.Width - SplitContainer1.SplitterDistance
            '各Form連動  11.21.1 ここに
            AssortAreaUpdateSub()
            If SpCloseBtn2.Visible OrElse SpOpenBtn2.Visible Then
                ' SplitContainer2's open and close buttons sit three button widths left of its
                ' right edge. The point is mapped through screen coordinates into this form's
                ' client coordinates, since the form positions the buttons.
                SpOpenBtn2.Location = PointToClient(SplitContainer2.PointToScreen(New Point(SplitContainer2.Width - SpOpenBtn2.Width * 3, 0)))
                SpCloseBtn2.Location = SpOpenBtn2.Location
            End If
        End If
    End Sub

    Private Sub SplitContainer2_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        If LoadSw = False Then Exit Sub

        If SpCloseBtn2.Visible = True OrElse SpOpenBtn2.Visible = True Then
            ' Records the same right-hand width for SplitContainer2. SpOpenBtn2_Click and the end
            ' of both SplitContainer1 animations read it.
            SpDisRightWidth2 = SplitContainer2.Width - SplitContainer2.SplitterDistance
            '各Form連動 11.21.1.{SPURのグリッド移動防止}
            AssortAreaUpdateSub()
        End If
    End Sub
    '----------------------------------
    '   アサートエリアアップデートサブ  1.8.0.{最近Form}
    '
    '------------------------------------
    Private Sub AssortAreaUpdateSub()
        ' Flags are cleared, then set for the tabs selected at move time, so the deferred redraw
        ' covers only those panels. Index 0 is the diary list, 1 the MyPhrase panel and 2 the TZ
        ' board.
        Array.Clear(ReDrawType, 0, ReDrawType.Length)
        If TabControl2.SelectedTab Is DiaryListPage Then ReDrawType(0) = 1
        If TabControl2.SelectedTab Is MyPhrasePage Then ReDrawType(1) = 1
        If TabControl3.SelectedTab Is TabPage_TZBoard Then ReDrawType(2) = 1
        ' The redraw is deferred by 500 ms. Timer4_Tick stops the timer first, so each start
        ' produces a single redraw.
        Timer4.Interval = 500
        Timer4.Start()
    End Sub

    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        Timer4.Stop()
        'y軸は変わっていない
        BasePanel.Invalidate()
        If ReDrawType(0) = 1 Then DiaryListEditAndDispSub()
        If ReDrawType(1) = 1 Then MyPhraseBasePanel.Invalidate()
        If ReDrawType(2) = 1 Then TZBoardPanel.Invalidate()

    End Sub


    '--------------------------------
    'SpContainer1関連  2.2.0.
    '
    '-------------------------------
    Private Sub SpCloseBtn1_Click(sender As Object, e As EventArgs) Handles SpCloseBtn1.Click

        ' When those tabs are selected, the photo frame timer is reset and the MyPhrase slideshow
        ' is stopped before the pane starts closing.
        If TabControl3.SelectedTab Is TabPage_PFrame Then PfTimerResetSub()

        If TabControl2.SelectedTab Is MyPhrasePage Then
            PMyPhraseSlideShowStartStopSub(False)
        End If

        '左のみ閉じる 右優先
        SpDistanceCtr = SplitContainer1.SplitterDistance
        TabControl3.Visible = False
        SpCloseBtn1.Visible = False
        SpOpenBtn2.Visible = False
        SpCloseBtn2.Visible = False
        ListPanelEtcVisibleSub(False)
        ' Timer_SpContainer serves all four animations: each click attaches its own Tick handler,
        ' and that handler removes the same method when it finishes, leaving the timer with no
        ' handler.
        AddHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick1)
        Timer_SpContainer.Interval = 50
        Timer_SpContainer.Start()
    End Sub

    Private Sub Timer_SpContainer_Tick1(sender As Object, e As EventArgs)
        ' Moves the splitter 20 pixels right every 50 ms until it would reach the container width.
        ' Example: starting at 700 with width 1000, ticks 1 to 14 set 720 through 980, and the
        ' 15th tick finishes.
        SpDistanceCtr += 20
        If SpDistanceCtr < SplitContainer1.Width Then
            SplitContainer1.SplitterDistance = SpDistanceCtr
        Else
            Timer_SpContainer.Stop()
            RemoveHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick1)
            ' Panel2 is collapsed only after the splitter has reached the right edge.
            SplitContainer1.Panel2Collapsed = True
            SpOpenBtn1.Visible = True
            ' SplitContainer2's splitter is placed from its stored right-hand width. If that width
            ' is not smaller than the container, 78% of the width is used instead. Example: width
            ' 800 and SpDisRightWidth2 900 give -100, which is replaced by 624.
            Dim d As Integer = SplitContainer2.Width - SpDisRightWidth2  '2位置を復元
            If d <= 0 Then d = SplitContainer2.Width * 0.78
            SplitContainer2.SplitterDistance = d
            ' SplitContainer2's buttons are shown only when TabControl2 has tabs, and
            ' Panel2Collapsed decides whether the open or the close button appears.
            If TabControl2.TabCount > 0 Then
                SpOpenBtn2.Visible = IIf(SplitContainer2.Panel2Collapsed = True, True, False)
                SpCloseBtn2.Visible = Not SpOpenBtn2.Visible
                SpOpenBtn2.Location = PointToClient(SplitContainer2.PointToScreen(New Point(SplitContainer2.Width - SpOpenBtn2.Width * 3, 0)))
                SpCloseBtn2.Location = SpOpenBtn2.Location
            End If
            ListPanelEtcVisibleSub(True)
            ' SaveSetting writes under HKCU "Software\VB and VBA Program
            ' Settings\TorbeRa.NP\design", the same root that RegistryDeleteSub opens. The value
            ' is stored as the text "True" or "False".
            SaveSetting("TorbeRa.NP", "design", "SpCon1Collapsed", "True")
            ListPanelEtcReDrawSub()
        End If
    End Sub

    Private Sub SpOpenBtn1_Click(sender As Object, e As EventArgs) Handles SpOpenBtn1.Click

        ' The target position is the container width minus the stored right-hand width, but at
        ' least Panel1MinSize plus SplitterWidth, so the left panel keeps its minimum. Example:
        ' width 1000 and a stored 300 give 700.
        Dim aridx As Integer = SplitContainer1.Width - SpDisRightWidth1
        If aridx < SplitContainer1.Panel1MinSize + SplitContainer1.SplitterWidth Then aridx = SplitContainer1.Panel1MinSize + SplitContainer1.SplitterWidth
        SpDistanceSave1 = aridx
        SpDistanceCtr = SplitContainer1.Width
        TabControl3.Visible = False
        SpOpenBtn1.Visible = False
        SpOpenBtn2.Visible = False
        SpCloseBtn2.Visible = False
        ' The splitter is pushed to the far right before Panel2 is uncollapsed, so the right pane
        ' starts at almost no width and grows.
        SplitContainer1.SplitterDistance = SplitContainer1.Width
        SplitContainer1.Panel2Collapsed = False
        ListPanelEtcVisibleSub(False)
        AddHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick2)
        Timer_SpContainer.Interval = 50
        Timer_SpContainer.Start()
    End Sub

    Private Sub Timer_SpContainer_Tick2(sender As Object, e As EventArgs)
        ' Moves the splitter 20 pixels left per tick, and the last step sets SpDistanceSave1
        ' exactly. Example: going from 1000 to 700, ticks 1 to 14 set 980 down to 720, and the
        ' 15th tick sets 700.
        SpDistanceCtr -= 20
        If SpDistanceCtr > SpDistanceSave1 Then
            SplitContainer1.SplitterDistance = SpDistanceCtr
        Else
            Timer_SpContainer.Stop()
            RemoveHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick2)
            SplitContainer1.SplitterDistance = SpDistanceSave1
            SpCloseBtn1.Visible = True
            Dim d As Integer = SplitContainer2.Width - SpDisRightWidth2 '2位置を復元
            If d <= 0 Then d = SplitContainer2.Width * 0.78
            SplitContainer2.SplitterDistance = d
            If TabControl2.TabCount > 0 Then
                SpOpenBtn2.Visible = IIf(SplitContainer2.Panel2Collapsed = True, True, False)
                SpCloseBtn2.Visible = Not SpOpenBtn2.Visible
                SpOpenBtn2.Location = PointToClient(SplitContainer2.PointToScreen(New Point(SplitContainer2.Width - SpOpenBtn2.Width * 3, 0)))
                SpCloseBtn2.Location = SpOpenBtn2.Location
            End If
            ' TabControl3 stays hidden for the whole animation and reappears only after the final
            ' position is set.
            TabControl3.Visible = True
            ListPanelEtcVisibleSub(True)
            SaveSetting("TorbeRa.NP", "design", "SpCon1Collapsed", "False")
            ListPanelEtcReDrawSub()
            If TabControl3.SelectedTab Is TabPage_TZBoard Then TZBoardPanel.Invalidate()

        End If
    End Sub

    '----------------------------------------
    '   SPコンテナー-2関連
    '   9.6.1.{文書閲覧}  1.4.6.{Shift]も右にヨリ
    '---------------------------------------------
    Private Sub SpCloseBtn2_Click(sender As Object, e As EventArgs) Handles SpCloseBtn2.Click

        If TabControl2.SelectedTab Is MyPhrasePage Then
            PMyPhraseSlideShowStartStopSub(False)
        End If

        ' Closes SplitContainer2 the same way, at 20 pixels per 50 ms tick. TabControl2 as a whole
        ' is hidden here instead of calling ListPanelEtcVisibleSub.
        SpDistanceCtr = SplitContainer2.SplitterDistance
        SpCloseBtn2.Visible = False
        TabControl2.Visible = False
        AddHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick3)
        Timer_SpContainer.Interval = 50
        Timer_SpContainer.Start()
    End Sub

    Private Sub Timer_SpContainer_Tick3(sender As Object, e As EventArgs)
        SpDistanceCtr += 20
        If SpDistanceCtr < SplitContainer2.Width Then
            SplitContainer2.SplitterDistance = SpDistanceCtr
        Else
            Timer_SpContainer.Stop()
            RemoveHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick3)
            SplitContainer2.Panel2Collapsed = True
            ' The open button is positioned only after Panel2 collapses, three button widths from
            ' the right edge, mapped into form coordinates.
            SpOpenBtn2.Location = PointToClient(SplitContainer2.PointToScreen(New Point(SplitContainer2.Width - SpOpenBtn2.Width * 3, 0)))
            SpOpenBtn2.Visible = True
            SaveSetting("TorbeRa.NP", "design", "SpCon2Collapsed", "True")
            '--------------------------------------------------
            Application.DoEvents()
            BasePanel.Invalidate()

        End If
    End Sub

    Private Sub SpOpenBtn2_Click(sender As Object, e As EventArgs) Handles SpOpenBtn2.Click

        ' The target is clamped to at least Panel1MinSize plus SplitterWidth, as in
        ' SpOpenBtn1_Click.
        Dim aridx As Integer = SplitContainer2.Width - SpDisRightWidth2
        If aridx < SplitContainer2.Panel1MinSize + SplitContainer2.SplitterWidth Then aridx = SplitContainer2.Panel1MinSize + SplitContainer2.SplitterWidth
        SpDistanceSave2 = aridx
        SpDistanceCtr = SplitContainer2.Width
        TabControl2.Visible = False
        SpOpenBtn2.Visible = False
        AddHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick4)
        Timer_SpContainer.Interval = 50
        Timer_SpContainer.Start()
    End Sub

    Private Sub Timer_SpContainer_Tick4(sender As Object, e As EventArgs)

        ' Panel2 is uncollapsed inside the tick, so on the first tick it appears and the splitter
        ' is set to the container width minus 20. Later ticks repeat the assignment without
        ' effect.
        SplitContainer2.Panel2Collapsed = False

        SpDistanceCtr -= 20
        If SpDistanceCtr > SpDistanceSave2 Then
            SplitContainer2.SplitterDistance = SpDistanceCtr
        Else
            Timer_SpContainer.Stop()
            RemoveHandler Timer_SpContainer.Tick, New EventHandler(AddressOf Timer_SpContainer_Tick4)
            TabControl2.Visible = True
            SplitContainer2.SplitterDistance = SpDistanceSave2
            SpCloseBtn2.Visible = True
            SaveSetting("TorbeRa.NP", "design", "SpCon2Collapsed", "False")
            ListPanelEtcReDrawSub()
        End If

    End Sub

    ''' <summary>
    ''' Hides or shows only the panel of the selected TabControl2 page, and does nothing while
    ''' SplitContainer2's right pane is collapsed. The SplitContainer1 animations hide these panels
    ''' while the splitter moves and show them again at the end.
    ''' </summary>
    Private Sub ListPanelEtcVisibleSub(ByVal bool As Boolean)

        If SplitContainer2.Panel2Collapsed Then Exit Sub
        If TabControl2.SelectedTab Is DiaryListPage Then ListBasePanel.Visible = bool
        If TabControl2.SelectedTab Is MyPhrasePage Then MyPhraseBasePanel.Visible = bool
    End Sub

    Private Sub ListPanelEtcReDrawSub()

        ' DoEvents processes pending messages first, so the invalidations apply to the final
        ' layout. BasePanel is repainted even when the right pane is collapsed, and the MyPhrase
        ' page is reloaded through RichTextBox2LoadSub rather than just repainted.
        Application.DoEvents()
        BasePanel.Invalidate()

        If SplitContainer2.Panel2Collapsed Then Exit Sub
        If TabControl2.SelectedTab Is DiaryListPage Then ListBasePanel.Invalidate()
        If TabControl2.SelectedTab Is MyPhrasePage Then
            RichTextBox2LoadSub()
        End If

    End Sub


    ''' <summary>
    ''' The Handles clause attaches only TZBoardRTB.Enter, but the Name switch also covers Topics1
    ''' and Body1 when the method is called for them. ActiveCtl records the entered box for
    ''' FontBtnEnabledSub and Body1_SelectionChanged. The Select(0, 0) calls collapse the selection
    ''' in the other two boxes, so only the active box keeps one.
    ''' </summary>
    Public Sub Topics1_Body1_TZBoardRTB_Enter(sender As Object, e As EventArgs) Handles TZBoardRTB.Enter
        ' Skipped while loading, so focus changes during setup leave ActiveCtl and the buttons
        ' untouched.
        If LoadSw = False Then Exit Sub

        ActiveCtl = sender
        FontBtnEnabledSub()
        UndoRedoBtnSetSub()

        ' Matched by the control's Name. A box with any other name still sets ActiveCtl and the
        ' buttons, but no selection is cleared.
        Select Case CType(sender, RichTextBox).Name
            Case "Topics1"
                Body1.Select(0, 0)
                TZBoardRTB.Select(0, 0)
                Exit Sub
            Case "Body1"
                Topics1.Select(0, 0)
                TZBoardRTB.Select(0, 0)
                Exit Sub
            Case "TZBoardRTB"
                Topics1.Select(0, 0)
                Body1.Select(0, 0)
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Entering RichTextBox1 or RichTextBox2 clears ActiveCtl, which disables every font button and
    ''' the undo and redo items in both the toolbar and the menu.
    ''' </summary>
    Private Sub RichTextBox1_2_3_Enter(sender As Object, e As EventArgs) Handles RichTextBox1.Enter, RichTextBox2.Enter

        ActiveCtl = Nothing
        FontBtnEnabledSub()
        tsUndo.Enabled = False
        tsRedo.Enabled = False
        mnUndo.Enabled = False
        mnRedo.Enabled = False
    End Sub

    Private Sub FontBtnEnabledSub()
        ' With no active box, all font buttons are disabled. With an active box, only the buttons
        ' not tied to a selection are enabled; the selection-dependent ones are left for
        ' Body1_SelectionChanged.
        If ActiveCtl Is Nothing Then

            tsFontName.Enabled = False
            tsFontSize.Enabled = False
            tsIconImage.Enabled = False
            tsFaceMark.Enabled = False
            tsWordInsert.Enabled = False
            '下記の初期化
            tsFontN.Enabled = False
            tsFontB.Enabled = False
            tsFontI.Enabled = False
            tsFontU.Enabled = False
            tsFontX.Enabled = False
            tsFontFColor.Enabled = False

            tsOneTouchFont1.Enabled = False
            tsOneTouchFont2.Enabled = False
            tsOneTouchFont3.Enabled = False
            tsOneTouchFontUndo.Enabled = False

        Else

            tsFontName.Enabled = True
            tsFontSize.Enabled = True
            tsIconImage.Enabled = True
            tsFaceMark.Enabled = True
            tsWordInsert.Enabled = True

        End If

    End Sub
    Private Sub Body1_SelectionChanged(sender As Object, e As EventArgs) Handles TZBoardRTB.SelectionChanged, Body1.SelectionChanged, Topics1.SelectionChanged
        ' Reads ActiveCtl, not sender, so the buttons always follow the active box's selection.
        ' The formatting buttons are enabled only when at least one character is selected.
        If ActiveCtl Is Nothing Then Exit Sub

        Dim i As Boolean
        i = IIf((CType(ActiveCtl, RichTextBox).SelectionLength > 0), True, False)
        tsFontN.Enabled = i
        tsFontB.Enabled = i
        tsFontI.Enabled = i
        tsFontU.Enabled = i
        tsFontX.Enabled = i
        tsFontFColor.Enabled = i

        tsOneTouchFont1.Enabled = i
        tsOneTouchFont2.Enabled = i
        tsOneTouchFont3.Enabled = i
        tsOneTouchFontUndo.Enabled = i
    End Sub
    '--------------------------------------------
    '   メニューバー操作関連  5.9.3.全面裁きに
    '
    '   ツールバーは同一サブから始まらない
    '   同一項目でもクリックしてからとツールバーとで名前は違います
    '----------------------------------------------
    Private Sub mnFile_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnFile.DropDownItemClicked

        ' Dispatched by the clicked item's Name; items other than mnEnd and mnSave are ignored.
        Select Case e.ClickedItem.Name
            Case "mnEnd"
                ' The drop-down is hidden before Close so it is not left open while the form shuts
                ' down.
                mnFile.HideDropDown()
                Me.Close()
            Case "mnSave"
                mnSaveSub("mainmenu")
            Case Else
                Exit Sub
        End Select

    End Sub

End Class
End Namespace
