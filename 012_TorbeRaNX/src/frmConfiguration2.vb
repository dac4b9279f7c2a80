' Settings dialog for the photo frame. On load it copies the shared pf values into its controls.
' The user can change the frame design, the mat colour, the slide interval, auto-start and one of
' two mutually exclusive transition options. On apply it writes them back to the shared values,
' redraws the frame through Form1 and stores them with SaveSetting. tsSave.Enabled doubles as the
' unsaved-changes flag: edits set it, loading or applying clears it, and closing asks for
' confirmation while it is set. tsSave, tsExit and Esc all end in Me.Close, so they share that
' confirmation check.
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Imports TALNOREL_ClassLibrary
Namespace TorbeRa.NX
Public Class frmConfiguration2

    ''' <summary>
    ''' Stays False through Load and becomes True only in Shown, so change events raised while
    ''' ItemInitializeSub fills the controls do not enable tsSave.
    ''' </summary>
    Dim loadSw As Boolean
    ''' <summary>
    ''' Slots 1 to 3 hold the design radio buttons so the index matches the design number; slot 0
    ''' stays Nothing.
    ''' </summary>
    Dim RadioButton1(3) As RadioButton

    Private Sub frmConfiguration2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ----------------------------------------------------------
        ' Purpose: フォームと子コントロールのダークモードを設定
        ' ----------------------------------------------------------
        Dim DMClass As New DarkMode
        ' The colour arguments come from shared values that are not declared in this class.
        DMClass.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        ' In dark mode Panel2 is given a fixed gray instead of a colour derived from the base
        ' colours.
        If DarkMode Then
            Panel2.BackColor = Color.Gray
        End If

        ' Places the form up and to the left of the mouse. With the cursor at (800, 600) and a 300
        ' x 200 form, the top-left is (520, 360), so the right edge sits 20 px right of the cursor
        ' and the bottom edge 40 px above it.
        Me.Location = New Point(Cursor.Position.X - Me.Width + 20, Cursor.Position.Y - Me.Height - 40)

        ' The radio buttons are wired before ItemInitializeSub checks one of them; loadSw is still
        ' False, so that check does not mark the form dirty.
        Call controlArrayDefineSub()

        Call ItemInitializeSub()

        '適用ボタンを使用不可にする
        tsSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on every repaint with the event's Graphics, so the background is redrawn whenever the
    ''' form is invalidated.
    ''' </summary>
    Public Sub frmConfiguration2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' ----------------------------------------------------------
        ' Purpose: フォームの背景を描画
        ' ----------------------------------------------------------
        Dim Gradation As New Gradation
        Gradation.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    Private Sub frmConfiguration2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' ----------------------------------------------------------
        ' Purpose: フォームの表示
        ' ----------------------------------------------------------
        loadSw = True
    End Sub

    ''' <summary>
    ''' tsSave is enabled only while there are unapplied edits. Answering No cancels the close,
    ''' which also stops the Me.Close calls from Esc and tsExit.
    ''' </summary>
    Private Sub frmConfiguration2_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' ----------------------------------------------------------
        ' Purpose: フォームのクローズ
        ' ----------------------------------------------------------
        If tsSave.Enabled Then
            If MsgBox("適用されていない設定変更があります。このまま閉じてもいいですか？", MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub frmConfiguration2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' ----------------------------------------------------------
        ' Purpose: キーダウンイベント
        ' ----------------------------------------------------------
        ' Escキーを押したとき
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the shared pf values into the controls and then clears tsSave, because setting Value
    ''' and Checked here may raise change events.
    ''' </summary>
    Private Sub ItemInitializeSub()
        ' ----------------------------------------------------------
        ' Purpose: 写真フレームのオプション設定をロード
        ' ----------------------------------------------------------
        '基本色をセット
        Panel3.BackColor = BaseLightColor

        'ユーザー設定色をセット
        Panel1.BackColor = pfColor2
        Label4.BackColor = pfColor2

        'フレームオプションをロード
        Select Case pfDesign
            Case 1
                RadioButton1_1.Checked = True
            Case 2
                RadioButton1_2.Checked = True
            Case 3
                RadioButton1_3.Checked = True
        End Select

        ' Only design 1 (the mat) uses a colour, so the colour label and its button are hidden for
        ' other designs. A pfDesign outside 1 to 3 checks no radio button and also hides them.
        If pfDesign <> 1 Then
            Label3.Visible = False
            Label4.Visible = False
            ColorSelBtn2.Visible = False
        End If

        'コーナーをすべて丸くする　2013/09/14
        Call CornerRoundSub(Me)

        '設定をコントロールにセット
        NumericUpDown2.Value = pfSlideInterval
        CheckBox3.CheckState = pfSlideAutoStart
        CheckBox1.CheckState = pfFadeinFlag
        CheckBox2.CheckState = PfLeftMoveSw
        ' Mirrors the click handlers: a checked fade-in hides the sliding option and vice versa,
        ' so at most one of the two can be switched on.
        CheckBox1.Visible = Not CheckBox2.Checked
        CheckBox2.Visible = Not CheckBox1.Checked

        '適用ボタンを使用不可にする
        tsSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Both the unchecked and the newly checked button raise CheckedChanged; only the checked one
    ''' updates the form.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1_1.CheckedChanged, RadioButton1_2.CheckedChanged, RadioButton1_3.CheckedChanged
        ' ----------------------------------------------------------
        ' Purpose: RadioButtonのCheckedChangedイベント
        ' ----------------------------------------------------------
        If loadSw = False Then Exit Sub
        ' Takes the design number from the last character of the control name, e.g.
        ' "RadioButton1_2" gives 2, so names must end in a single digit.
        Dim index As Integer = CInt(Microsoft.VisualBasic.Right(sender.name, 1))
        If DirectCast(sender, RadioButton).Checked Then
            ' Design 1 gives True and shows the mat colour controls; design 2 or 3 gives False and
            ' hides them.
            Dim visibleSW As Boolean = CBool(IIf(index = 1, True, False))
            Label3.Visible = visibleSW
            Label4.Visible = visibleSW
            ColorSelBtn2.Visible = visibleSW
            tsSave.Enabled = True
            If visibleSW Then
                ' Returning to the mat choice puts the previewed colour back into the colour label.
                Label4.BackColor = Panel1.BackColor
            End If
        End If
    End Sub

    Private Sub ColorSelBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSelBtn2.Click
        ' ----------------------------------------------------------
        ' Purpose: マットの色選択ボタンをクリック
        ' ----------------------------------------------------------
        If loadSw = False Then Exit Sub
        ' Opens the colour chooser seeded with the current mat colour. Only when ResultPro is 1 is
        ' the picked colour copied to Label4 and Panel1 and the form marked dirty.
        With New ColorDialogClass(Label4.BackColor)
            If .ResultPro = 1 Then
                Label4.BackColor = .newColorPro
                Panel1.BackColor = .newColorPro
                tsSave.Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only the change is noted here; the value itself is read as text in TekiyoSub.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        ' ----------------------------------------------------------
        ' Purpose: 秒数アップダウンボタンの値が変更
        ' ----------------------------------------------------------
        If loadSw = False Then Exit Sub
        tsSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Click is raised by the user and not by setting CheckState in code, so this handler needs no
    ''' loadSw guard. Checking fade-in hides and clears the sliding option.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        ' ----------------------------------------------------------
        ' Purpose: チェックボックスのクリック
        ' ----------------------------------------------------------
        CheckBox2.Visible = Not CheckBox1.Checked
        If CheckBox1.Checked Then
            CheckBox2.CheckState = CheckState.Unchecked
        End If
        tsSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Same rule in reverse: checking sliding hides and clears fade-in.
    ''' </summary>
    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        ' ----------------------------------------------------------
        ' Purpose: チェックボックスのクリック
        ' ----------------------------------------------------------
        CheckBox1.Visible = Not CheckBox2.Checked
        If CheckBox2.Checked Then
            CheckBox1.CheckState = CheckState.Unchecked
        End If
        tsSave.Enabled = True
    End Sub

    Private Sub CheckBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        ' ----------------------------------------------------------
        ' Purpose: チェックボックスのクリック
        ' ----------------------------------------------------------
        tsSave.Enabled = True
    End Sub

    ''' <summary>
    ''' tsExit and tsSave also raise MouseEnter_ToolTip, so entering either item both sets the hand
    ''' cursor and shows the balloon tip.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter
        ' ----------------------------------------------------------
        ' Purpose: ツールストリップのマウスエンター処理
        ' ----------------------------------------------------------
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseLeave, tsSave.MouseLeave
        ' ----------------------------------------------------------
        ' Purpose: ツールストリップのマウスリーブ処理
        ' ----------------------------------------------------------
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' tsSave falls through to the Close below after applying. Because TekiyoSub has already
    ''' disabled tsSave, Closing does not prompt. Other items exit without closing.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' ----------------------------------------------------------
        ' Purpose: ツールストリップのアイテムをクリック
        ' ----------------------------------------------------------
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Me.Close()
                Exit Sub
            Case "tsSave"
                Call TekiyoSub()
            Case Else
                Exit Sub
        End Select

        '閉じる
        Me.Close()
    End Sub

    ''' <summary>
    ''' The shared values are written before the frame routines run, and the registry is written
    ''' last.
    ''' </summary>
    Private Sub TekiyoSub()
        ' ----------------------------------------------------------
        ' Purpose: 写真フレームのオプションを適用
        ' ----------------------------------------------------------
        'フレームの表示
        If RadioButton1_1.Checked Then
            ' If no radio button is checked, none of the three Ifs fires and pfDesign keeps its
            ' previous value.
            pfDesign = 1
        End If

        If RadioButton1_2.Checked Then
            pfDesign = 2
        End If

        If RadioButton1_3.Checked Then
            pfDesign = 3
        End If

        ' The stored mat colour comes from Label4, which holds the colour last picked even when
        ' design 2 or 3 is chosen.
        pfColor2 = Label4.BackColor '色変更

        ' The value is parsed from the control's text, e.g. "5" gives 5.
        pfSlideInterval = CInt(NumericUpDown2.Text)     '秒数の指定を更新
        pfSlideAutoStart = CheckBox3.CheckState         'スライドショー自動開始の更新
        pfFadeinFlag = CheckBox1.CheckState             'フェードインの変更
        PfLeftMoveSw = CheckBox2.CheckState             'スライディングの変更

        '写真フレームの再設定
        Call PhotoFrameDesignSub()          '再表示
        ' These run after every shared pf value has been assigned, so whichever of them they read
        ' already holds the applied setting.
        Form1.PhotoFramePrepareSub()        'フレーム準備
        Form1.PhotoFrameLocAndSizeSub()     'フレームの位置と大きさ
        Form1.PhotoFrameImageDispSub(False) '表示

        'レジストリを更新
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfDesign", CStr(pfDesign))
        ' ToWin32 turns the colour into a COLORREF integer with red in the low byte. Pure red
        ' (255, 0, 0) is stored as "255".
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfColor2", CStr(ColorTranslator.ToWin32(pfColor2)))
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfSlideInterval", CStr(pfSlideInterval))
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfSlideAutoStart", CStr(pfSlideAutoStart))
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfFadeinFlag", CStr(pfFadeinFlag))
        SaveSetting("TorbeRa.NP", "PhotoFrame", "PfLeftMove", CStr(PfLeftMoveSw))

        'レジストリキーを削除
        Dim reg As RegistryKey
        ' This is the key where SaveSetting keeps the "TorbeRa.NP" app, "PhotoFrame" section
        ' under HKEY_CURRENT_USER.
        reg = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\PhotoFrame", True)
        If reg IsNot Nothing Then
            ' Passing False means a missing value is ignored instead of raising an exception.
            reg.DeleteValue("pfCmntFontName", False)        '削除する値の名前
            reg.DeleteValue("pfCmntFontSize", False)        '削除する値の名前
        End If
        reg.Close()

        '適用ボタンを使用不可にする
        tsSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Called from Load before ItemInitializeSub, so the array and handlers exist before any button
    ''' is checked.
    ''' </summary>
    Private Sub controlArrayDefineSub()
        ' ----------------------------------------------------------
        ' Purpose: 配列の定義
        ' ----------------------------------------------------------
        RadioButton1(1) = RadioButton1_1
        RadioButton1(2) = RadioButton1_2
        RadioButton1(3) = RadioButton1_3

        'フォーム上のコントロールのイベントを定義
        AddHandler RadioButton1_1.CheckedChanged, AddressOf RadioButton1_CheckedChanged
        AddHandler RadioButton1_2.CheckedChanged, AddressOf RadioButton1_CheckedChanged
        AddHandler RadioButton1_3.CheckedChanged, AddressOf RadioButton1_CheckedChanged

    End Sub

    ''' <summary>
    ''' Item tooltips are turned off and the balloon ToolTip1 shows the entered item's ToolTipText
    ''' on the whole strip for up to 5 seconds.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsSave.MouseEnter
        ' ----------------------------------------------------------
        ' Purpose: ToolStripの項目にマウスが移動した時の動作
        ' ----------------------------------------------------------
        ToolStrip1.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(ToolStrip1, sender.tooltiptext)
    End Sub
    ''' <summary>
    ''' Moving over the strip turns item tooltips back on and clears the balloon text until an item
    ''' is entered again.
    ''' </summary>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' ----------------------------------------------------------
        ' Purpose: ステータスバーにマウスが移動したときのヘルプ表示
        ' ----------------------------------------------------------
        ToolStrip1.ShowItemToolTips = True
        ToolTip1.SetToolTip(sender, "")
    End Sub

    ''' <summary>
    ''' Every ToolTip1 balloon is given a fixed 500 x 50 size, whatever the length of its text.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' ----------------------------------------------------------
        ' Purpose: ToolTipのフキダシのサイズ
        ' ----------------------------------------------------------
        e.ToolTipSize = New System.Drawing.Size(500, 50)
    End Sub


End Class
End Namespace
