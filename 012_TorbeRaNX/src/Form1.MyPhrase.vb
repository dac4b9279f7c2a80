' Drives the phrase reader pane of the main form, plus a few neighbouring popup, toolbar and tab
' handlers. MyPhraseInitializeSub rebuilds the reader from MarkCtr, MarkPathTbl and MarkTitleTbl:
' it fills the selection drop-down, then RichTextBox2LoadSub prepares the current phrase in the
' hidden RTBwork1 and either copies it straight to RichTextBox2 or starts Timer_MpFadeIn. Next,
' back and slide-show ticks either move at once or start Timer_MpFadeOut, whose last tick moves
' the position and reloads. FadeBtnEnabledSub and PMyPhraseSlideShowStartStopSub share the toolbar
' button states, and the slide-show flag takes precedence. The remaining handlers open the diary
' popup while locking the main toolbars, manage tooltips and cursors, and switch the photo frame,
' board and memorial tabs.
Imports System.IO

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''--------------------------------------------------------------------------------
    ''　関数名 : FmPopupOpenSub
    ''　機能   : 日記ポップアップフォームオープン
    ''　備考   :
    ''--------------------------------------------------------------------------------
    Private Sub FmPopupOpenSub(ByVal Hizuke As Date)
        ' The new popup is held in the shared FmPopup field, which FmPopup_FormClosed later
        ' disposes and clears.
        FmPopup = New TorbeRaPopup.NX.FrmPopup  '0=エラー 1=通常ライン 2=ブックマークライン 3=新規ライン 4=旧版ライン 5=日記（本文）を開く 6=日記（本文）を閉じる
        FmPopup.argKubun = 7                       '7=画面横の天気マーククリック
        FmPopup.argDate = Hizuke

        FmPopup.argDateArray = DateArray

        ' The page passed is currTab2 when DispPage3 is 0 and the fixed 9 otherwise; for example,
        ' DispPage3 = 1 sends 9 whatever tab is current.
        FmPopup.argPage = IIf(DispPage3 = 0, currTab2, 9)

        ' The handler is attached before Show, so the close cannot be missed; it is what
        ' re-enables the controls disabled below.
        AddHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed
        ' Show(Me) is modeless with this form as owner, so the following lines disable the menu,
        ' four toolbars and the calendar by hand to block those parts of the main form until the
        ' popup closes.
        FmPopup.Show(Me)
        MenuStrip1.Enabled = False
        ToolStrip1.Enabled = False
        ToolStrip2.Enabled = False
        ToolStrip3.Enabled = False
        ToolStrip8.Enabled = False
        CalendarBase1.Enabled = False

    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : FmPopup_FormClosed
    ''　機能   : FmPopupフォームの閉じるボタンを押したとき
    ''　機能　 : 
    ''--------------------------------------------------------------------------------
    Private Sub FmPopup_FormClosed(sender As Object, e As FormClosedEventArgs)
        ' Disposes and clears the shared popup, then enables exactly the controls FmPopupOpenSub
        ' disabled; the two lists must be kept in step.
        FmPopup.Dispose()
        FmPopup = Nothing
        MenuStrip1.Enabled = True
        ToolStrip1.Enabled = True
        ToolStrip2.Enabled = True
        ToolStrip3.Enabled = True
        ToolStrip8.Enabled = True
        CalendarBase1.Enabled = True
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : ToolStrip8Button_MouseEnter
    ''　機能   : ボタンの上にマウスカーソルを置いたとき
    ''　備考   : ボタンにはイベントはないのでtoolstripのイベントを使う
    ''--------------------------------------------------------------------------------
    Private Sub ToolStrip8Button_MouseEnter(sender As Object, e As EventArgs) Handles tsPopup8.MouseEnter, tsHelp8.MouseEnter, tsYear8.MouseEnter, tsDay8.MouseEnter, tsConfiguration8.MouseEnter
        ' Item tooltips are switched off and the whole strip gets a balloon tooltip lasting five
        ' seconds, with the hovered item's ToolTipText read late-bound from sender;
        ' ToolStrip8_MouseMove clears it again.
        ToolStrip8.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ToolStrip8, sender.ToolTipText)
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : ToolStrip8_MouseMove
    ''　機能   : マウスカーソルがoff
    ''　備考   :
    ''--------------------------------------------------------------------------------
    Private Sub ToolStrip8_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip8.MouseMove
        ' Moving over the strip clears the balloon text set on entry and hands tooltips back to
        ' the items.
        ToolTip1.SetToolTip(ToolStrip8, "")
        ToolStrip8.ShowItemToolTips = True
    End Sub


    ''--------------------------------------------------------------------------------
    ''　関数名 : ToolStrip9_MouseEnter
    ''　機能   : ボタンの上にマウスカーソルを置いたとき
    ''　備考　 : 
    ''--------------------------------------------------------------------------------
    Private Sub ToolStrip9_MouseEnter(sender As Object, e As EventArgs) Handles TsBack9.MouseEnter, TsNext9.MouseEnter, TsSlide9.MouseEnter, TsTool9.MouseEnter, TsMyPhraseOpen9.MouseEnter, TsPhraseSel9.MouseEnter, TsHelp9.MouseEnter
        ' Shows a hand cursor while the pointer is over any of the seven ToolStrip9 buttons;
        ' ToolStrip9_MouseLeave puts the default back.
        ToolStrip9.Cursor = Cursors.Hand
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : ToolStrip9_MouseLeave
    ''　機能   : マウスカーソルがoff
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Private Sub ToolStrip9_MouseLeave(sender As Object, e As EventArgs) Handles TsBack9.MouseLeave, TsNext9.MouseLeave, TsSlide9.MouseLeave, TsTool9.MouseLeave, TsMyPhraseOpen9.MouseLeave, TsPhraseSel9.MouseLeave, TsHelp9.MouseLeave
        ToolStrip9.Cursor = Cursors.Default
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : RichTextBox2_MouseDown
    ''　機能   : マウスがクリックされたとき
    ''　備考　 : 
    ''--------------------------------------------------------------------------------
    Private Sub RichTextBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles RichTextBox2.MouseDown
        ' Any button other than the right one takes focus away from the reader box; right clicks
        ' are left as they are.
        If e.Button <> Windows.Forms.MouseButtons.Right Then '右ボタンのクリックでない場合
            Me.ActiveControl = Nothing
            e = Nothing
            Exit Sub
        End If
    End Sub


    ''--------------------------------------------------------------------------------
    ''　関数名 : MyPhraseInitializeSub
    ''　機能   : マイフレーズリーダー初期化処理
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Public Sub MyPhraseInitializeSub()
        ' MarkCtr is read afterwards as the index of the last phrase, so -1 means none; it is
        ' reset first so that a missing folder leaves the reader empty, and FolderTenkaiSub runs
        ' only when the folder exists.
        MarkCtr = -1  'マーク配列を初期化する
        If Directory.Exists(MyPhraseFolder) Then FolderTenkaiSub(MyPhraseFolder)

        ' Every timer is stopped before the display is rebuilt, so no fade or slide tick acts on
        ' the old list; the slide interval set here is replaced by PMyPhraseSlideShowStartStopSub
        ' when a show starts.
        MyPhraseSlideShow = False
        MyPhraseNextFlag = True
        Timer_MpSlide.Enabled = False
        Timer_MpSlide.Interval = 1000
        Timer_MpFadeOut.Enabled = False
        Timer_MpFadeOut.Interval = 40
        Timer_MpFadeIn.Enabled = False
        Timer_MpFadeIn.Interval = 40

        TsSlide9.Image = My.Resources.SlideShow1
        ' Stepping, the slide show and the drop-down need at least two phrases: MarkCtr 1 (two
        ' phrases) enables them, while 0 or -1 disables them.
        TsSlide9.Enabled = IIf(MarkCtr <= 0, False, True)
        TsNext9.Enabled = IIf(MarkCtr <= 0, False, True)
        TsBack9.Enabled = IIf(MarkCtr <= 0, False, True)
        TsPhraseSel9.Enabled = IIf(MarkCtr <= 0, False, True)

        TsTool9.Enabled = True
        TsMyPhraseOpen9.Enabled = True
        RichTextBox2.Clear()

        'スライド期間の設定
        Select Case MyPhraseInterval
            ' MyPhraseInterval is a setting index mapped to seconds: 0 to 5 give 5, 10, 15, 30, 60
            ' and 300, and any other value keeps the previous MyPhraseSlideInterval. For example,
            ' 3 gives 30, which later becomes a 30000 ms timer interval.
            Case 0 : MyPhraseSlideInterval = 5
            Case 1 : MyPhraseSlideInterval = 10
            Case 2 : MyPhraseSlideInterval = 15
            Case 3 : MyPhraseSlideInterval = 30
            Case 4 : MyPhraseSlideInterval = 60
            Case 5 : MyPhraseSlideInterval = 300
        End Select

        'プルダウンの設定
        MyPhraseSelSub()

        ' MarkCtr picks the start: -1 shows a fixed message, 0 shows the only phrase, and anything
        ' larger lets doFirstPhraseSub set the starting position before loading.
        Select Case MarkCtr
            Case -1 'フレーズが登録されていないとき
                MyPhraseCurPos = -1
                Label7.Text = ""
                RichTextBox2.Text = vbLf & vbLf & vbLf & "フレーズが登録されていません"
                RichTextBox2.SelectAll()
                RichTextBox2.SelectionFont = New Drawing.Font("Meiryo UI", 14, FontStyle.Regular)

                ' With nothing to show, the stored last path is emptied so no earlier file stays
                ' recorded.
                SaveSetting("TorbeRa.NP", "MyPhrase", "LastPath", "")

                Dim dk As New TALNOREL_ClassLibrary.DarkMode
                dk.DarkMode_RichTextBox_Sub_1(DarkMode, RichTextBox2)

                MyPhraseBasePanel.Invalidate()

            Case 0 'フレーズが１つのとき
                MyPhraseCurPos = 0

                ' A single phrase never fades, because RichTextBox2LoadSub takes its direct path
                ' whenever MarkCtr is 0 or less.
                RichTextBox2LoadSub()

            Case Else
                'フレーズが複数ある場合

                'マイフレーズの先頭を読み込む
                Call doFirstPhraseSub()
                RichTextBox2LoadSub()

                ' If the load started a fade-in, the buttons are locked until the fade's last tick
                ' calls FadeBtnEnabledSub(True).
                If Timer_MpFadeIn.Enabled Then FadeBtnEnabledSub(False) 'スライドショーボタンを使用不能にする

        End Select
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : MyPhraseSelSub
    ''　機能   : プルダウンのフレーズを登録する呼びフレーズ選択プルダウン メニューアイテムの 1 つを選択できます
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Private Sub MyPhraseSelSub()
        ' Builds one drop-down item per phrase, from index 0 to MarkCtr, each tagged with its
        ' index; ToolStrip9_ItemClicked and TsPhraseSel9_DropDownItemClicked rely on item i
        ' belonging to phrase i.
        Dim i As Integer
        Dim wk As String

        '（初期化）
        TsPhraseSel9.DropDownItems.Clear()

        For i = 0 To MarkCtr
            Dim RTB As New RichTextBox
            ' A file that fails to load is ignored and still gets an item with empty text, so item
            ' positions stay aligned with MarkPathTbl.
            Try
                RTB.LoadFile(MarkPathTbl(i), RichTextBoxStreamType.RichText)
            Catch ex As Exception
            End Try
            ' The label is the text with line feeds, half-width spaces and full-width spaces
            ' removed; beyond 15 characters it is cut and marked, so a 20-character text shows its
            ' first 15 characters followed by " .....".
            wk = RTB.Text.Replace(vbLf, "").Replace(" ", "").Replace("　", "").Trim
            If wk.Length > 15 Then
                wk = Strings.Left(wk, 15) & " ....."
            End If

            Dim TSI As ToolStripMenuItem = DirectCast(TsPhraseSel9.DropDownItems.Add(wk), ToolStripMenuItem)
            TSI.Tag = i
            ' The temporary box is only needed for reading, so it is disposed on each pass.
            RTB.Dispose()

            ' In dark mode each item takes the shared dark background colour and white text.
            If DarkMode Then
                TSI.BackColor = BaseMiddleColor2
                TSI.ForeColor = Color.White
            End If
        Next i
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : RichTextBox2LoadSub
    ''　機能   : リッチテキストボックス読み込み処理
    ''　備考   :
    ''--------------------------------------------------------------------------------
    Private Sub RichTextBox2LoadSub()
        Try
            ' With no phrase (position -1) nothing is loaded, and the screen keeps whatever the
            ' caller set.
            If MyPhraseCurPos < 0 Then Exit Sub

            ' The phrase is prepared in the hidden RTBwork1, sized like RichTextBox2 so text wraps
            ' at the same width, and only the finished RTF is moved to the visible box.
            RTBwork1.Size = RichTextBox2.Size

            ' Label7 shows the phrase title only when MyPhraseTitle is on.
            Label7.Text = IIf(MyPhraseTitle = False, "", MarkTitleTbl(MyPhraseCurPos))
            RTBwork1.LoadFile(MarkPathTbl(MyPhraseCurPos), RichTextBoxStreamType.RichText)

            '末尾の空行を詰める
            Do While RTBwork1.Text.EndsWith(vbLf)
                RTBwork1.Select(RTBwork1.TextLength - 1, 1)
                RTBwork1.SelectedText = ""
            Loop

            '文字の大きさが標準の場合
            If MyPhraseFont = 1 Then
                ' When MyPhraseFont is 1, the whole text is forced to fontName6 and fontSize6,
                ' replacing the file's own fonts, and then RTBLineSpaceSetSub is called with 3 and
                ' the selection is collapsed.
                RTBwork1.SelectAll()
                RTBwork1.SelectionFont = New Drawing.Font(fontName6, fontSize6, FontStyle.Regular)

                Call RTBLineSpaceSetSub(RTBwork1, 3) '文字詰めを行う

                RTBwork1.SelectionLength = 0
            End If

            ' Vertical placement runs only when MyPhrasePos is on, after the font changes so it
            ' works on the final text.
            If MyPhrasePos = True Then Call VirticalPosSetSub() '最後にリッチテキストボックスを縦位置を開いたものに合わせる

            SaveSetting("TorbeRa.NP", "MyPhrase", "LastPath", MarkPathTbl(MyPhraseCurPos))

            ' Fading is skipped when it is off or there is at most one phrase. In that case the
            ' dark-mode colours are applied and the RTF is copied at once, and MyPhraseOriginal is
            ' emptied so the slide-show stop in ToolStrip9_ItemClicked does not restore an old
            ' phrase.
            If MyPhraseFade = False OrElse MarkCtr <= 0 Then
                Dim dk As New TALNOREL_ClassLibrary.DarkMode
                dk.DarkMode_RichTextBox_Sub_1(DarkMode, RTBwork1)

                RichTextBox2.Clear()
                RichTextBox2.Rtf = RTBwork1.Rtf
                MyPhraseOriginal.Text = ""
                Application.DoEvents() '描画を優先（動作を軽くする）

                MyPhraseBasePanel.Invalidate()
            Else
                'フェードインカウント
                Dim dk As New TALNOREL_ClassLibrary.DarkMode
                dk.DarkMode_RichTextBox_Sub_1(DarkMode, RTBwork1)

                ' For a fade, the finished RTF is kept in MyPhraseOriginal as the target colours;
                ' Timer_MpFadeIn counts MyPhraseCtr down from 20 and builds each frame in
                ' RTBwork1.
                MyPhraseOriginal.Rtf = RTBwork1.Rtf
                MyPhraseCtr = 20
                Timer_MpFadeIn.Enabled = True
            End If
        Catch ex As Exception
            ' On any failure the buttons are re-enabled if they are locked and no fade-in is
            ' running, so a failed load after a fade-out does not leave the toolbar disabled.
            If Not Timer_MpFadeIn.Enabled AndAlso Not TsTool9.Enabled Then FadeBtnEnabledSub(True)
        End Try
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : Timer_MpFadeIn_Tick
    ''　機能   : タイマー　フェードイン
    ''　備考　 : 
    ''--------------------------------------------------------------------------------
    Private Sub Timer_MpFadeIn_Tick(sender As Object, e As EventArgs) Handles Timer_MpFadeIn.Tick
        '白いところから徐々に文字色を濃くする
        Dim i As Integer, color1 As Color, r As Integer, g As Integer, b As Integer

        ' In dark mode, colours rise from black: each channel is scaled by (20 - MyPhraseCtr) /
        ' 20, so a channel of 200 is 0 at count 20, 100 at count 10 and 200 at count 0.
        If DarkMode Then
            ' Per-character colouring is used only for texts under 100 characters, because it
            ' selects and recolours each character on every tick. Longer texts get one grey for
            ' the whole box and regain their own colours only when the original RTF is restored at
            ' the end.
            If MyPhraseOriginal.TextLength < 100 Then
                For i = 0 To MyPhraseOriginal.Text.Length - 1
                    MyPhraseOriginal.Select(i, 1)
                    color1 = MyPhraseOriginal.SelectionColor

                    r = color1.R * ((20 - (MyPhraseCtr)) / 20) '文字色を変える
                    g = color1.G * ((20 - (MyPhraseCtr)) / 20) '文字色を変える
                    b = color1.B * ((20 - (MyPhraseCtr)) / 20) '文字色を変える

                    RTBwork1.Select(i, 1)
                    RTBwork1.SelectionColor = Drawing.Color.FromArgb(r, g, b)

                Next i
            Else
                Dim l As Integer
                ' Long text in dark mode goes from grey 0 up to 255; at count 15 that is 255 * 5 /
                ' 20 = 63.75, stored as 64.
                l = 255 * ((20 - (MyPhraseCtr)) / 20) '文字色を変える

                RTBwork1.SelectAll()
                RTBwork1.SelectionColor = Drawing.Color.FromArgb(l, l, l)
            End If
        Else
            ' In light mode, colours start white and move toward the original by channel + (255 -
            ' channel) * MyPhraseCtr / 20. A black channel is therefore 255 at count 20, 191 at
            ' count 15 (191.25 rounded) and 0 at count 0.
            If MyPhraseOriginal.TextLength < 100 Then
                For i = 0 To MyPhraseOriginal.Text.Length - 1
                    MyPhraseOriginal.Select(i, 1)
                    color1 = MyPhraseOriginal.SelectionColor

                    r = color1.R + (255 - color1.R) * (MyPhraseCtr / 20) '文字色を変える
                    g = color1.G + (255 - color1.G) * (MyPhraseCtr / 20) '文字色を変える
                    b = color1.B + (255 - color1.B) * (MyPhraseCtr / 20) '文字色を変える

                    RTBwork1.Select(i, 1)
                    RTBwork1.SelectionColor = Drawing.Color.FromArgb(r, g, b)

                Next i
            Else
                Dim l As Integer
                ' Long light text goes from 255 down to 0, ending black whatever the original
                ' colours were, until the final restore.
                l = 255 * (MyPhraseCtr / 20) '文字色を変える

                RTBwork1.SelectAll()
                RTBwork1.SelectionColor = Drawing.Color.FromArgb(l, l, l)
            End If
        End If

        ' Counting from 20, the ticks at counts 20 to 1 each show a frame. The tick at count 0
        ' paints the full colours, drops the count to -1 and then shows MyPhraseOriginal instead,
        ' so 21 ticks of 40 ms take about 0.84 s.
        MyPhraseCtr -= 1

        Select Case MyPhraseCtr
            Case -1 '20コマで終わり
                ' The exact original RTF replaces the last frame, the timer stops, and the buttons
                ' come back through FadeBtnEnabledSub.
                RichTextBox2.Rtf = MyPhraseOriginal.Rtf
                Timer_MpFadeIn.Enabled = False

                FadeBtnEnabledSub(True) 'スライドショーボタンを使用可能にする

            Case Else
                RichTextBox2.Rtf = RTBwork1.Rtf

        End Select
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : ToolStrip9_ItemClicked
    ''　機能   : ボタンをクリックしたとき
    ''　備考   :
    ''--------------------------------------------------------------------------------
    Private Sub ToolStrip9_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip9.ItemClicked
        ' Buttons are told apart by Name, so renaming one in the designer silently disables its
        ' case.
        Select Case e.ClickedItem.Name
            Case "TsSlide9"
                ' A running show is stopped, and MyPhraseOriginal is then put back so that a fade
                ' cut off halfway does not leave faded colours. This is skipped when the last load
                ' took the direct path and emptied it.
                If MyPhraseSlideShow = True Then
                    PMyPhraseSlideShowStartStopSub(False)
                    If MyPhraseOriginal.Text = "" Then Exit Sub
                    RichTextBox2.Rtf = MyPhraseOriginal.Rtf
                Else
                    PMyPhraseSlideShowStartStopSub(True)
                End If

            Case "TsNext9" '次
                ' MyPhraseNextFlag is True for forward and False for back, and it is set before
                ' doNextBackPhraseSub runs, either at once or from the last fade-out tick.
                MyPhraseNextFlag = True
                Select Case MyPhraseFade
                    Case False
                        Call doNextBackPhraseSub()
                        RichTextBox2LoadSub()
                    Case True

                        ' With fading, the move is deferred: the buttons are locked, the count
                        ' starts at 20, and Timer_MpFadeOut moves and reloads when the count
                        ' reaches 0.
                        FadeBtnEnabledSub(False) 'スライドショーボタンを使用不能にする

                        MyPhraseCtr = 20
                        Timer_MpFadeOut.Enabled = True
                End Select

            Case "TsBack9" '前
                MyPhraseNextFlag = False
                Select Case MyPhraseFade
                    Case False
                        Call doNextBackPhraseSub()
                        RichTextBox2LoadSub()
                    Case True

                        FadeBtnEnabledSub(False) 'スライドショーボタンを使用不能にする

                        MyPhraseCtr = 20
                        Timer_MpFadeOut.Enabled = True
                End Select

            Case "TsTool9" 'スパナマーク（設定）
                ' All three timers stop before the modal settings dialog, and none is restarted
                ' here.
                Timer_MpSlide.Enabled = False
                Timer_MpFadeOut.Enabled = False
                Timer_MpFadeIn.Enabled = False
                frmConfiguration4.ShowDialog()
                frmConfiguration4.Dispose()

            Case "TsMyPhraseOpen9" 'ドキュメントを開く
                ' With no phrases the other form gets an empty folder string, otherwise the folder
                ' of the current phrase. Either way it is created and disposed in place, and
                ' MyPhraseInitializeSub then rebuilds the reader from the folder.
                If MarkCtr = -1 Then
                    'フレーズが登録されていないとき
                    Dim MpMake As New WelroZo.NX.Form1("")
                    MpMake.Dispose()
                Else
                    Dim MpMake As New WelroZo.NX.Form1(IO.Path.GetDirectoryName(MarkPathTbl(MyPhraseCurPos)))
                    MpMake.Dispose()
                End If
                MyPhraseInitializeSub()

            Case "TsPhraseSel9"
                ' Before the drop-down opens, the item for the current phrase is checked and the
                ' others are cleared; the loop assumes one item per phrase, as MyPhraseSelSub
                ' builds them.
                Dim i As Integer
                For i = 0 To MarkCtr
                    Dim TSI As ToolStripMenuItem = DirectCast(TsPhraseSel9.DropDownItems(i), ToolStripMenuItem)
                    TSI.Checked = (i = MyPhraseCurPos)
                Next i

            Case "TsHelp9" 'ヘルプ
                Dim fmHelp As New TALNOREL_Help.NX.frmHelp
                ' Help opens modeless, owned by this form, at a fixed page anchor.
                fmHelp.cmdLinkAddress = "Futai.htm#3006"
                fmHelp.Show(Me)

        End Select
    End Sub

    ''' <summary>
    ''' Jumps straight to the chosen phrase using the index stored in the item's Tag, with no
    ''' fade-out; the load itself may still fade in.
    ''' </summary>
    Private Sub TsPhraseSel9_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TsPhraseSel9.DropDownItemClicked
        TsPhraseSel9.HideDropDown()

        MyPhraseCurPos = e.ClickedItem.Tag
        RichTextBox2LoadSub()
        ' The buttons are locked only if that load actually started a fade-in, matching the unlock
        ' on the fade's last tick.
        If Timer_MpFadeIn.Enabled Then FadeBtnEnabledSub(False) 'スライドショーボタンを使用不能にする

        Dim i As Integer
        ' The check marks are then moved to the new phrase.
        For i = 0 To MarkCtr
            Dim TSI As ToolStripMenuItem = DirectCast(TsPhraseSel9.DropDownItems(i), ToolStripMenuItem)
            TSI.Checked = (i = MyPhraseCurPos)
        Next i
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : Timer_MpFadeOut_Tick
    ''　機能   : タイマー　フェードアウト
    ''　備考　 : 
    ''--------------------------------------------------------------------------------
    Private Sub Timer_MpFadeOut_Tick(sender As Object, e As EventArgs) Handles Timer_MpFadeOut.Tick
        Dim i As Integer, color1 As Color, r As Integer, g As Integer, b As Integer
        ' Fading out reverses the fade-in, reading target colours from MyPhraseOriginal and
        ' writing straight into RichTextBox2. In dark mode each channel becomes channel *
        ' MyPhraseCtr / 20, so 200 falls to 100 at count 10.
        If DarkMode Then
            If MyPhraseOriginal.TextLength < 100 Then
                For i = 0 To MyPhraseOriginal.Text.Length - 1
                    MyPhraseOriginal.Select(i, 1)
                    color1 = MyPhraseOriginal.SelectionColor

                    r = color1.R * (MyPhraseCtr / 20) '文字色を変える
                    g = color1.G * (MyPhraseCtr / 20) '文字色を変える
                    b = color1.B * (MyPhraseCtr / 20) '文字色を変える

                    RichTextBox2.Select(i, 1)
                    RichTextBox2.SelectionColor = Drawing.Color.FromArgb(r, g, b)

                Next i
            Else
                Dim l As Integer
                l = 255 * (MyPhraseCtr / 20) '文字色を変える

                RichTextBox2.SelectAll()
                RichTextBox2.SelectionColor = Drawing.Color.FromArgb(l, l, l)
            End If
            ' The caret is collapsed to the start so the last recoloured character does not stay
            ' selected.
            RichTextBox2.Select(0, 0)
        Else
            ' In light mode each channel moves toward white by (20 - MyPhraseCtr) / 20. A black
            ' channel is 0 at count 20, 128 at count 10 (127.5 rounded to even) and 242 at count 1
            ' (242.25).
            If MyPhraseOriginal.TextLength < 100 Then
                For i = 0 To MyPhraseOriginal.Text.Length - 1
                    MyPhraseOriginal.Select(i, 1)
                    color1 = MyPhraseOriginal.SelectionColor

                    r = color1.R + (255 - color1.R) * ((20 - MyPhraseCtr) / 20) '文字色を変える
                    g = color1.G + (255 - color1.G) * ((20 - MyPhraseCtr) / 20) '文字色を変える
                    b = color1.B + (255 - color1.B) * ((20 - MyPhraseCtr) / 20) '文字色を変える

                    RichTextBox2.Select(i, 1)
                    RichTextBox2.SelectionColor = Drawing.Color.FromArgb(r, g, b)

                Next i
            Else
                Dim l As Integer
                l = 255 * ((20 - MyPhraseCtr) / 20) '文字色を変える

                RichTextBox2.SelectAll()
                RichTextBox2.SelectionColor = Drawing.Color.FromArgb(l, l, l)
            End If
            RichTextBox2.Select(0, 0)
        End If

        ' The frame at count 1 is the last one, so 20 ticks of 40 ms take about 0.8 s. When the
        ' count reaches 0 the timer stops, the position moves, and RichTextBox2LoadSub loads the
        ' next phrase, which can start the fade-in.
        MyPhraseCtr -= 1

        Select Case MyPhraseCtr
            Case 0
                Timer_MpFadeOut.Enabled = False
                Call doNextBackPhraseSub()
                RichTextBox2LoadSub()
        End Select
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : Timer_MpSlide_Tick
    ''　機能   : 
    ''　備考　 : 
    ''--------------------------------------------------------------------------------
    Private Sub Timer_MpSlide_Tick(sender As Object, e As EventArgs) Handles Timer_MpSlide.Tick
        ' Each slide tick moves forward, either at once or after a fade-out; the slide timer keeps
        ' running meanwhile.
        MyPhraseNextFlag = True
        Select Case MyPhraseFade
            Case False
                Call doNextBackPhraseSub()
                RichTextBox2LoadSub()
            Case True
                MyPhraseCtr = 20
                Timer_MpFadeOut.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Dark-mode colours are applied each time the menu opens, and the menu is cancelled while the
    ''' slide show runs.
    ''' </summary>
    Private Sub ContextMenuStrip14_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip14.Opening
        Dim dk As New TALNOREL_ClassLibrary.DarkMode
        dk.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip14, BaseMiddleColor2)
        If Timer_MpSlide.Enabled Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub


    ''--------------------------------------------------------------------------------
    ''　関数名 : ContextMenuStrip14_ItemClicked
    ''　機能   : 右クリックメニューのコピー
    ''　備考　 : 
    ''--------------------------------------------------------------------------------
    Private Sub ContextMenuStrip14_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip14.ItemClicked
        Select Case e.ClickedItem.Name
            Case "CsCopy14"
                ' With no selection the whole phrase is copied; with a selection, only that part
                ' is copied.
                If RichTextBox2.SelectionLength = 0 Then
                    Select Case MyPhrasePos
                        Case False
                            RichTextBox2.SelectAll()
                            RichTextBox2.Copy()
                            RichTextBox2.SelectionLength = 0
                        Case True
                            ' When MyPhrasePos is on, the RTF goes through a temporary box that
                            ' drops leading line feeds, so the copy starts at the first text line;
                            ' an empty box clears the clipboard instead.
                            If RichTextBox2.TextLength > 0 Then '0以外は、行頭の空白を詰める
                                Dim rtb5 As New RichTextBox
                                rtb5.SelectionStart = 0
                                rtb5.SelectedRtf = RichTextBox2.Rtf
                                While rtb5.Text.StartsWith(vbLf)
                                    rtb5.Select(0, 1)
                                    rtb5.SelectedText = ""
                                End While
                                rtb5.SelectAll()
                                rtb5.Copy()
                                rtb5.Dispose()
                            Else
                                Clipboard.Clear()
                            End If
                            Exit Select
                    End Select
                Else
                    RichTextBox2.Copy()
                End If

                ' Whatever was copied is pasted into a scratch box, passed to
                ' DarkMode_RichTextBox_Sub_2 and copied again, so the clipboard ends up with the
                ' processed RTF rather than the on-screen one.
                Dim RTB12 As New RichTextBox
                RTB12.Paste()

                Dim dk As New TALNOREL_ClassLibrary.DarkMode
                dk.DarkMode_RichTextBox_Sub_2(DarkMode, RTB12)

                RTB12.SelectAll()
                RTB12.Copy()
                RTB12.Dispose()

        End Select
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : ToolStrip9Button_MouseEnter
    ''　機能   : ボタンの上にマウスカーソルを置いたとき
    ''　備考   : ボタンにはイベントはないのでtoolstripのイベントを使う
    ''--------------------------------------------------------------------------------
    Private Sub ToolStrip9Button_MouseEnter(sender As Object, e As EventArgs) Handles TsTool9.MouseEnter, TsMyPhraseOpen9.MouseEnter, TsPhraseSel9.MouseEnter, TsHelp9.MouseEnter, TsNext9.MouseEnter, TsSlide9.MouseEnter, TsBack9.MouseEnter
        ' This handler shares its events with ToolStrip9_MouseEnter, so hovering a button both
        ' sets the hand cursor and shows the strip-wide balloon tooltip.
        ToolStrip9.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ToolStrip9, sender.tooltiptext)
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : ToolStrip9_MouseMove
    ''　機能   : マウスカーソルがoff
    ''　備考   :
    ''--------------------------------------------------------------------------------
    Private Sub ToolStrip9_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip9.MouseMove
        ToolTip1.SetToolTip(ToolStrip9, "")
        ToolStrip9.ShowItemToolTips = True
    End Sub


    ''--------------------------------------------------------------------------------
    ''　関数名 : RichTextBox2_SelectionChanged_Grid
    ''　機能   : マイフレーズのテキストに変化があったとき
    ''　備考   : 
    '''--------------------------------------------------------------------------------
    Private Sub RichTextBox2_SelectionChanged_Grid(sender As Object, e As EventArgs) Handles RichTextBox2.SelectionChanged
        ' The base panel is redrawn whenever the selection moves, the box scrolls or the wheel
        ' turns, so whatever it paints keeps pace with the text.
        MyPhraseBasePanel.Invalidate()
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : RichTextBox2_VScroll
    ''　機能   : マイフレーズのテキストに変化があったとき
    ''　備考   : 
    '''--------------------------------------------------------------------------------
    Private Sub RichTextBox2_VScroll(sender As Object, e As EventArgs) Handles RichTextBox2.VScroll
        MyPhraseBasePanel.Invalidate()
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : RichTextBox2_MouseWheel
    ''　機能   : マウスホイールを回したとき
    ''　備考   : 
    '''--------------------------------------------------------------------------------
    Private Sub RichTextBox2_MouseWheel(sender As Object, e As MouseEventArgs) Handles RichTextBox2.MouseWheel
        MyPhraseBasePanel.Invalidate()
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : PMyPhraseSlideShowStartStopSub
    ''　機能   : スライドショーの開始停止
    ''　備考　 : 
    ''--------------------------------------------------------------------------------
    Private Sub PMyPhraseSlideShowStartStopSub(ByVal StartStop As Boolean)
        ' Starting converts MyPhraseSlideInterval seconds to milliseconds (60 becomes 60000) and
        ' leaves TsSlide9 as the only usable step control on the toolbar, so it can stop the show.
        ' Stopping halts every timer and enables all the phrase buttons.
        Select Case StartStop
            Case True
                MyPhraseSlideShow = True
                Timer_MpSlide.Interval = MyPhraseSlideInterval * 1000
                Timer_MpSlide.Enabled = True
                TsSlide9.Image = My.Resources.SlideShow_Anime
                TsSlide9.Enabled = True
                TsNext9.Enabled = False
                TsBack9.Enabled = False
                TsPhraseSel9.Enabled = False

                TsTool9.Enabled = False
                TsMyPhraseOpen9.Enabled = False

                mnMyPhrase.Enabled = False
                tsMyPhrase.Enabled = False
            Case False
                MyPhraseSlideShow = False
                Timer_MpSlide.Enabled = False
                Timer_MpFadeOut.Enabled = False
                Timer_MpFadeIn.Enabled = False
                TsSlide9.Image = My.Resources.SlideShow1
                TsSlide9.Enabled = True
                TsNext9.Enabled = True
                TsBack9.Enabled = True
                TsPhraseSel9.Enabled = True

                TsTool9.Enabled = True
                TsMyPhraseOpen9.Enabled = True

                mnMyPhrase.Enabled = True
                tsMyPhrase.Enabled = True

        End Select
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : FadeBtnEnabledSub
    ''　機能   : フェードボタン使用可能Flag
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Public Sub FadeBtnEnabledSub(ByVal bool As Boolean)
        ' During a slide show the buttons belong to PMyPhraseSlideShowStartStopSub, so fade
        ' locking and unlocking are skipped.
        If MyPhraseSlideShow = True Then Exit Sub

        Select Case bool
            Case False
                ' Locking saves the four step buttons' states before disabling them, and unlocking
                ' restores those saved states, so buttons that were off because there are fewer
                ' than two phrases stay off. Calls must pair up: a second False before a True
                ' would save the already-disabled states.
                TsSlideSave = TsSlide9.Enabled
                TsNextSave = TsNext9.Enabled
                TsBackSave = TsBack9.Enabled
                TsPhraseSelSave = TsPhraseSel9.Enabled

                TsSlide9.Enabled = False
                TsNext9.Enabled = False
                TsBack9.Enabled = False
                TsPhraseSel9.Enabled = False

                TsTool9.Enabled = False
                TsMyPhraseOpen9.Enabled = False

                mnMyPhrase.Enabled = False
                tsMyPhrase.Enabled = False
            Case True
                TsSlide9.Enabled = TsSlideSave
                TsNext9.Enabled = TsNextSave
                TsBack9.Enabled = TsBackSave
                TsPhraseSel9.Enabled = TsPhraseSelSave

                ' The settings and open buttons and both phrase menu entries are always re-enabled
                ' on unlock, whatever the phrase count.
                TsTool9.Enabled = True
                TsMyPhraseOpen9.Enabled = True

                mnMyPhrase.Enabled = True
                tsMyPhrase.Enabled = True

        End Select

    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : Panel6_Resize
    ''　機能   : 
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Private Sub Panel6_Resize(sender As Object, e As EventArgs)

        ' Resizes are ignored until LoadSw is set. After that, the photo frame timers are reset
        ' and, if its tab is showing, the frame is prepared, placed and redrawn for the new size.
        If LoadSw = True Then '動作中の妨げになるため
            Call PfTimerResetSub()

            If TabControl3.SelectedTab Is TabPage_PFrame Then
                Call PhotoFramePrepareSub()
                Call PhotoFrameLocAndSizeSub()
                Call PhotoFrameImageDispSub(False)
            End If
        End If
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : TabControl3_Selecting
    ''　機能   : 擬似アニメーション処理中タブの切り替えを許可するか
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Private Sub TabControl3_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl3.Selecting
        ' Tab changes are refused while Timer5 runs, with a two-second tooltip placed 150 pixels
        ' right of and 30 pixels above the tab control's origin.
        If Timer5.Enabled Then
            e.Cancel = True
            ToolTip1.Show("写真の移動中は別のページに切り替えることはできません", TabControl3, 150, -30, 2000)
        End If
    End Sub


    ''--------------------------------------------------------------------------------
    ''　関数名 : TabControl3_SelectedIndexChanged
    ''　機能   : タブを変更したとき
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Private Sub TabControl3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl3.SelectedIndexChanged
        If LoadSw = True Then

            ' curTab3 still names the tab being left, so this block tidies it up: the photo frame
            ' records whether Timer1 was running before its timers reset, and the board is
            ' updated.
            Select Case curTab3
                Case "TabPage_PFrame"
                    pfTimer1Save = Timer1.Enabled
                    Call PfTimerResetSub()

                Case "TabPage_TZBoard"
                    Call TALNORELBoardUpdateSub()
                Case Else
            End Select

            Call TabControl3DisplaySub()

            ' curTab3 is updated only after the new tab has been drawn.
            curTab3 = TabControl3.SelectedTab.Name

            ' Returning to the photo frame restarts its slide show only if it was running when the
            ' tab was left, and the flag is cleared so this happens once.
            If TabControl3.SelectedTab Is TabPage_PFrame Then
                If pfTimer1Save = True Then
                    Call pfSlideShowStartSub()
                    pfTimer1Save = False
                End If
            End If
        End If
    End Sub

    ''--------------------------------------------------------------------------------
    ''　関数名 : TabControl3DisplaySub
    ''　機能   : タブを変更したときの処理
    ''　備考   : 
    ''--------------------------------------------------------------------------------
    Private Sub TabControl3DisplaySub()

        ' These two items are disabled on every tab change, and nothing in this method enables
        ' them again.
        mnPfDialogUpdateMain.Enabled = False
        sbPhotoFrame.Enabled = False

        ' The TabCount check keeps SelectedTab from being read when there are no pages; tabs other
        ' than the three named ones get no extra work.
        If TabControl3.TabCount > 0 Then
            Select Case TabControl3.SelectedTab.Name

                Case "TabPage_PFrame"
                    Call PhotoFramePrepareSub()
                    Call PhotoFrameLocAndSizeSub()
                    Call PhotoFrameImageDispSub(False)

                Case "TabPage_TZBoard"
                    Call TALNORELBoardDispSub()

                Case "TabPage_Memorial"
                    Call ScheduleDispSub()
            End Select
        End If

    End Sub

End Class
End Namespace
