Imports System.IO
Namespace TorbeRa.NX
''' <summary>
''' 環境設定の残りの部分：画面の構成（InitializeComponent）、コントロール配列、２～５ページ目の
''' 初期設定、変更時の処理と各ページの適用ボタン。適用すると registrySub が読むキーに保存し、
''' registrySub で読み直して画面に反映する。
''' </summary>
Partial Public Class frmConfiguration

    '２ページ目（デザイン）の作業用
    Private MainBgColorWork As Color
    ''' <summary>
    ''' The work copies hold page-two picks until tekiBtn2 saves them; tab2_InitializeSub reloads
    ''' them from the globals on each visit, discarding unapplied picks.
    ''' </summary>
    Private SheetBgColorWork As Color
    Private GridColorWork As Color
    ''' <summary>
    ''' FontPick replaces these with the dialog's Font object rather than changing them in place.
    ''' </summary>
    Private font4Work As Font
    Private fontColor4Work As Color
    Private font5Work As Font
    Private fontColor5Work As Color

#Region "画面の構成"
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.ToolTip2 = New ToolTip(Me.components)
        Me.ErrorProvider1 = New ErrorProvider(Me.components)
        Me.Timer_SpContainer1 = New Timer(Me.components) With {.Interval = 300}

        Me.TabControl1 = New TabControl With {.Location = New Point(8, 8), .Size = New Size(744, 540), .Name = "TabControl1"}
        Me.TabPage01 = New TabPage("基本") With {.Name = "TabPage01"}
        Me.TabPage02 = New TabPage("デザイン") With {.Name = "TabPage02"}
        Me.TabPage03 = New TabPage("パスワード") With {.Name = "TabPage03"}
        Me.TabPage04 = New TabPage("BGM") With {.Name = "TabPage04"}
        Me.TabPage05 = New TabPage("レイアウト") With {.Name = "TabPage05"}
        Me.TabControl1.TabPages.AddRange(New TabPage() {TabPage01, TabPage02, TabPage03, TabPage04, TabPage05})
        Me.CancelBtn = New Button With {.Location = New Point(652, 556), .Size = New Size(100, 28), .Text = "閉じる", .Name = "CancelBtn"}
        Me.StatusStrip1 = New StatusStrip With {.Name = "StatusStrip1"}
        Me.ssLabel1 = New ToolStripStatusLabel With {.Name = "ssLabel1"}
        Me.StatusStrip1.Items.Add(ssLabel1)

        '---- １ページ目（基本） ----
        Me.Frame3 = Grp(TabPage01, "日記用ルートフォルダ", 8, 6, 716, 52)
        Me.Image4 = New PictureBox With {.Location = New Point(8, 20), .Size = New Size(20, 20), .Name = "Image4"}
        Me.Text1 = New TextBox With {.Location = New Point(32, 20), .Size = New Size(580, 23), .ReadOnly = True, .Name = "Text1"}
        Me.rootBtn = New Button With {.Location = New Point(618, 18), .Size = New Size(90, 26), .Text = "変更...", .Name = "rootBtn"}
        Frame3.Controls.AddRange(New Control() {Image4, Text1, rootBtn})

        Me.Frame2 = Grp(TabPage01, "日記の書体", 8, 62, 352, 52)
        Me.Label1 = Lbl(Frame2, "書体", 8, 23) : Me.Label1.Name = "Label1"
        Me.Text4 = New TextBox With {.Location = New Point(44, 20), .Size = New Size(150, 23), .ReadOnly = True, .Name = "Text4"}
        Me.Label8 = Lbl(Frame2, "サイズ", 200, 23) : Me.Label8.Name = "Label8"
        Me.Text5 = New TextBox With {.Location = New Point(248, 20), .Size = New Size(40, 23), .ReadOnly = True, .Name = "Text5"}
        Me.fontBtn1 = New Button With {.Location = New Point(294, 18), .Size = New Size(50, 26), .Text = "...", .Name = "fontBtn1"}
        Frame2.Controls.AddRange(New Control() {Text4, Text5, fontBtn1})

        Me.GroupBox14 = Grp(TabPage01, "コメント欄の文字サイズ", 368, 62, 356, 52)
        Me.RadioButton4 = Rdo(GroupBox14, "9", 12, 22) : Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton5 = Rdo(GroupBox14, "10", 80, 22) : Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton6 = Rdo(GroupBox14, "11", 148, 22) : Me.RadioButton6.Name = "RadioButton6"

        Me.GroupBox12 = Grp(TabPage01, "入力", 8, 118, 352, 100)
        Me.Check15 = Chk(GroupBox12, "日記を暗号化して保存する", 10, 20) : Me.Check15.Name = "Check15"
        Me.Check11 = Chk(GroupBox12, "Tabキーで次の欄へ移動する", 10, 44) : Me.Check11.Name = "Check11"
        Me.CheckBox3 = Chk(GroupBox12, "ワンポイントアドバイスを表示する", 10, 68) : Me.CheckBox3.Name = "CheckBox3"

        Me.GroupBox2 = Grp(TabPage01, "起動", 368, 118, 356, 124)
        Me.Check16 = Chk(GroupBox2, "起動時の見出し画面を表示しない", 10, 20) : Me.Check16.Name = "Check16"
        Me.Check22 = Chk(GroupBox2, "深夜は前日の日付で開く", 10, 44) : Me.Check22.Name = "Check22"
        Me.CheckBox6 = Chk(GroupBox2, "IMEの制御をおこなう", 10, 68) : Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox4 = Chk(GroupBox2, "起動時にお天気の入力を促す", 10, 92) : Me.CheckBox4.Name = "CheckBox4"

        Me.Frame42 = Grp(TabPage01, "自動保存", 8, 222, 352, 52)
        Me.Check23 = Chk(Frame42, "自動保存する", 10, 22) : Me.Check23.Name = "Check23"
        Me.Label56 = Lbl(Frame42, "間隔", 140, 24) : Me.Label56.Name = "Label56"
        Me.NumericUpDown1 = New NumericUpDown With {.Location = New Point(180, 20), .Size = New Size(50, 23), .Minimum = 1, .Maximum = 60, .Value = 3, .Name = "NumericUpDown1"}
        Me.Label25 = Lbl(Frame42, "分", 236, 24) : Me.Label25.Name = "Label25"
        Frame42.Controls.Add(NumericUpDown1)

        Me.Frame24 = Grp(TabPage01, "行間（段落前・段落後・行間）", 8, 278, 352, 52)
        Me.Label15 = Lbl(Frame24, "前", 8, 24) : Me.Label15.Name = "Label15"
        Me.NumericUpDown4 = New NumericUpDown With {.Location = New Point(30, 20), .Size = New Size(56, 23), .DecimalPlaces = 1, .Increment = 0.1D, .Maximum = 10, .Name = "NumericUpDown4"}
        Me.Label36 = Lbl(Frame24, "後", 100, 24) : Me.Label36.Name = "Label36"
        Me.NumericUpDown2 = New NumericUpDown With {.Location = New Point(122, 20), .Size = New Size(56, 23), .DecimalPlaces = 1, .Increment = 0.1D, .Maximum = 10, .Name = "NumericUpDown2"}
        Me.Label46 = Lbl(Frame24, "行間", 192, 24) : Me.Label46.Name = "Label46"
        Me.NumericUpDown3 = New NumericUpDown With {.Location = New Point(230, 20), .Size = New Size(56, 23), .Maximum = 10, .Name = "NumericUpDown3"}
        Frame24.Controls.AddRange(New Control() {NumericUpDown4, NumericUpDown2, NumericUpDown3})

        Me.GroupBox1 = Grp(TabPage01, "タブの間隔", 368, 246, 356, 52)
        Me.RadioButton1 = Rdo(GroupBox1, "狭い", 12, 22) : Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton2 = Rdo(GroupBox1, "普通", 100, 22) : Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton3 = Rdo(GroupBox1, "広い", 188, 22) : Me.RadioButton3.Name = "RadioButton3"

        Me.Frame26 = Grp(TabPage01, "表示", 8, 334, 352, 124)
        Me.CheckBox7 = Chk(Frame26, "タブの記号を表示する", 10, 20) : Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox9 = Chk(Frame26, "カレンダーを月曜始まりにする", 10, 44) : Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox13 = Chk(Frame26, "本文に罫線を表示する", 10, 68) : Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox17 = Chk(Frame26, "終了時にクリップボードを空にする", 10, 92) : Me.CheckBox17.Name = "CheckBox17"

        Me.Frame39 = Grp(TabPage01, "誕生日", 368, 302, 356, 76)
        Me.DateTimePicker1 = New DateTimePicker With {.Location = New Point(10, 20), .Size = New Size(150, 23), .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy/MM/dd", .Name = "DateTimePicker1"}
        Me.Check31 = Chk(Frame39, "年齢を表示する", 10, 48) : Me.Check31.Name = "Check31"
        Frame39.Controls.Add(DateTimePicker1)

        Me.GroupBox13 = Grp(TabPage01, "色モード", 368, 382, 356, 52)
        Me.CheckBox16 = Chk(GroupBox13, "疑似ダークモードにする（再起動）", 10, 22) : Me.CheckBox16.Name = "CheckBox16"

        Me.tekiBtn1 = Btn(TabPage01, "適用", 624, 470) : Me.tekiBtn1.Name = "tekiBtn1"
        Me.HelpBtn1 = Hlp(TabPage01, 596, 474) : Me.HelpBtn1.Name = "HelpBtn1"

        '---- ２ページ目（デザイン） ----
        Me.GroupBox4 = Grp(TabPage02, "配色", 8, 6, 352, 124)
        Me.bgColorBtn1 = New Button With {.Location = New Point(10, 20), .Size = New Size(160, 26), .Text = "基本色...", .Name = "bgColorBtn1"}
        Me.colorBtn1 = New Button With {.Location = New Point(10, 52), .Size = New Size(160, 26), .Text = "用紙の色...", .Name = "colorBtn1"}
        Me.GridColorBtn = New Button With {.Location = New Point(10, 84), .Size = New Size(160, 26), .Text = "罫線の色...", .Name = "GridColorBtn"}
        Me.Panel2 = New Panel With {.Location = New Point(180, 20), .Size = New Size(160, 90), .BorderStyle = BorderStyle.FixedSingle, .Name = "Panel2"}
        Me.Panel3 = New Panel With {.Location = New Point(20, 24), .Size = New Size(120, 50), .Name = "Panel3"}
        Me.Panel4 = New Panel With {.Location = New Point(0, 38), .Size = New Size(120, 1), .Name = "Panel4"}
        Panel3.Controls.Add(Panel4)
        Panel2.Controls.Add(Panel3)
        GroupBox4.Controls.AddRange(New Control() {bgColorBtn1, colorBtn1, GridColorBtn, Panel2})

        Me.Frame13 = Grp(TabPage02, "日付の書体", 8, 134, 352, 100)
        Me.Label48 = Lbl(Frame13, "2026年1月1日", 10, 20) : Me.Label48.Name = "Label48"
        Me.Label48.AutoSize = False : Me.Label48.Size = New Size(250, 44)
        Me.fontBtn3 = New Button With {.Location = New Point(270, 20), .Size = New Size(70, 26), .Text = "書体...", .Name = "fontBtn3"}
        Me.Check8 = Chk(Frame13, "六曜を表示する", 10, 70) : Me.Check8.Name = "Check8"
        Me.Label18 = Lbl(Frame13, "", 200, 72) : Me.Label18.Name = "Label18"
        Frame13.Controls.Add(fontBtn3)

        Me.GroupBox15 = Grp(TabPage02, "記念日・祝日の表示", 368, 6, 356, 100)
        Me.Label3 = Lbl(GroupBox15, "記念日", 10, 20) : Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = False : Me.Label3.Size = New Size(250, 40)
        Me.fontBtn5 = New Button With {.Location = New Point(270, 20), .Size = New Size(70, 26), .Text = "書体...", .Name = "fontBtn5"}
        Me.CheckBox10 = Chk(GroupBox15, "タブの下に表示する（しない時はステータスバー）", 10, 70) : Me.CheckBox10.Name = "CheckBox10"
        GroupBox15.Controls.Add(fontBtn5)

        Me.Frame31 = Grp(TabPage02, "本文の構成", 368, 110, 356, 76)
        Me.CheckBox5 = Chk(Frame31, "見出し欄を隠す", 10, 20) : Me.CheckBox5.Name = "CheckBox5"
        Me.Check10 = Chk(Frame31, "ファイルリンクを本文の下に表示する", 10, 46) : Me.Check10.Name = "Check10"

        Me.GroupBox3 = Grp(TabPage02, "", 8, 238, 716, 0) : Me.GroupBox3.Visible = False
        Me.GroupBox5 = Grp(TabPage02, "", 8, 238, 716, 0) : Me.GroupBox5.Visible = False
        Me.GroupBox6 = Grp(TabPage02, "", 8, 238, 716, 0) : Me.GroupBox6.Visible = False
        Me.GroupBox7 = Grp(TabPage02, "", 8, 238, 716, 0) : Me.GroupBox7.Visible = False
        Me.GroupBox8 = Grp(TabPage02, "", 8, 238, 716, 0) : Me.GroupBox8.Visible = False
        Me.GroupBox9 = Grp(TabPage02, "", 8, 238, 716, 0) : Me.GroupBox9.Visible = False
        Me.GroupBox10 = Grp(TabPage02, "", 8, 238, 716, 0) : Me.GroupBox10.Visible = False
        Me.Label10 = Lbl(TabPage02, "", 8, 250) : Me.Label23 = Lbl(TabPage02, "", 8, 250)
        Me.Label28 = Lbl(TabPage02, "", 8, 250) : Me.Label29 = Lbl(TabPage02, "", 8, 250)
        Me.Label60 = Lbl(TabPage02, "", 8, 250) : Me.Label61 = Lbl(TabPage02, "", 8, 250) : Me.Label62 = Lbl(TabPage02, "", 8, 250)

        Me.tekiBtn2 = Btn(TabPage02, "適用", 624, 470) : Me.tekiBtn2.Name = "tekiBtn2"
        Me.HelpBtn2 = Hlp(TabPage02, 596, 474) : Me.HelpBtn2.Name = "HelpBtn2"

        '---- ３ページ目（パスワード） ----
        Me.Frame10 = Grp(TabPage03, "起動時のパスワード", 8, 6, 716, 220)
        Me.CheckBox1 = Chk(Frame10, "起動時にパスワードを入力する", 10, 22) : Me.CheckBox1.Name = "CheckBox1"
        Me.Image1 = New PictureBox With {.Location = New Point(680, 18), .Size = New Size(24, 24), .Name = "Image1"}
        Me.Label2 = Lbl(Frame10, "パスワード", 28, 56) : Me.Label2.Name = "Label2"
        Me.TextBox1 = New TextBox With {.Location = New Point(160, 52), .Size = New Size(200, 23), .PasswordChar = "*"c, .Name = "TextBox1"}
        Me.Label4 = Lbl(Frame10, "パスワード（確認）", 28, 88) : Me.Label4.Name = "Label4"
        Me.TextBox5 = New TextBox With {.Location = New Point(160, 84), .Size = New Size(200, 23), .PasswordChar = "*"c, .Name = "TextBox5"}
        Me.Label5 = Lbl(Frame10, "オーナーコード", 28, 120) : Me.Label5.Name = "Label5"
        Me.TextBox2 = New TextBox With {.Location = New Point(160, 116), .Size = New Size(200, 23), .Name = "TextBox2"}
        Me.CheckBox2 = Chk(Frame10, "ヒントでパスワードの文字の種類まで表示する", 28, 150) : Me.CheckBox2.Name = "CheckBox2"
        Me.Label7 = Lbl(Frame10, "", 380, 56) : Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = False : Me.Label7.Size = New Size(320, 110)
        Me.Label7.Text = "オーナーコードはパスワードを忘れた時のヒントを表示するために使います。"
        Frame10.Controls.AddRange(New Control() {Image1, TextBox1, TextBox5, TextBox2})
        Me.Text7 = New TextBox With {.Location = New Point(8, 232), .Size = New Size(716, 60), .Multiline = True, .ReadOnly = True, .Name = "Text7",
            .Text = "パスワードは次回の起動から有効になります。" & vbCrLf & "パスワードとオーナーコードは忘れないように控えておいて下さい。"}
        TabPage03.Controls.Add(Text7)
        Me.tekiBtn3 = Btn(TabPage03, "適用", 624, 470) : Me.tekiBtn3.Name = "tekiBtn3"
        Me.HelpBtn3 = Hlp(TabPage03, 596, 474) : Me.HelpBtn3.Name = "HelpBtn3"

        '---- ４ページ目（BGM） ----
        Me.Label32 = Lbl(TabPage04, "使う", 12, 10) : Me.Label6 = Lbl(TabPage04, "曲", 60, 10)
        Me.Label9 = Lbl(TabPage04, "ファイル", 110, 10) : Me.Label12 = Lbl(TabPage04, "回数", 520, 10) : Me.Label13 = Lbl(TabPage04, "", 600, 10)
        Me.Label14_0 = Lbl(TabPage04, "1", 60, 36) : Me.Label14_1 = Lbl(TabPage04, "2", 60, 66) : Me.Label14_2 = Lbl(TabPage04, "3", 60, 96)
        Me.Label14_3 = Lbl(TabPage04, "4", 60, 126) : Me.Label14_4 = Lbl(TabPage04, "5", 60, 156)
        Me.Check4_0 = Chk(TabPage04, "", 16, 34) : Me.Check4_1 = Chk(TabPage04, "", 16, 64) : Me.Check4_2 = Chk(TabPage04, "", 16, 94)
        Me.Check4_3 = Chk(TabPage04, "", 16, 124) : Me.Check4_4 = Chk(TabPage04, "", 16, 154)
        Me.Text9_0 = New TextBox : Me.Text9_1 = New TextBox : Me.Text9_2 = New TextBox : Me.Text9_3 = New TextBox : Me.Text9_4 = New TextBox
        Me.Btn2_0 = New Button : Me.Btn2_1 = New Button : Me.Btn2_2 = New Button : Me.Btn2_3 = New Button : Me.Btn2_4 = New Button
        Me.Combo1_0 = New ComboBox : Me.Combo1_1 = New ComboBox : Me.Combo1_2 = New ComboBox : Me.Combo1_3 = New ComboBox : Me.Combo1_4 = New ComboBox
        Me.clearBtn_0 = New Button : Me.clearBtn_1 = New Button : Me.clearBtn_2 = New Button : Me.clearBtn_3 = New Button : Me.clearBtn_4 = New Button
        Dim rowT() As TextBox = {Text9_0, Text9_1, Text9_2, Text9_3, Text9_4}
        Dim rowB() As Button = {Btn2_0, Btn2_1, Btn2_2, Btn2_3, Btn2_4}
        Dim rowC() As ComboBox = {Combo1_0, Combo1_1, Combo1_2, Combo1_3, Combo1_4}
        Dim rowX() As Button = {clearBtn_0, clearBtn_1, clearBtn_2, clearBtn_3, clearBtn_4}
        Dim chkRow() As CheckBox = {Check4_0, Check4_1, Check4_2, Check4_3, Check4_4}
        For i As Integer = 0 To 4
            Dim y As Integer = 32 + i * 30
            chkRow(i).Name = "Check4_" & i
            rowT(i).Name = "Text9_" & i : rowT(i).ReadOnly = True : rowT(i).Location = New Point(110, y) : rowT(i).Size = New Size(360, 23)
            rowB(i).Name = "Btn2_" & i : rowB(i).Text = "..." : rowB(i).Location = New Point(474, y - 1) : rowB(i).Size = New Size(36, 25)
            rowC(i).Name = "Combo1_" & i : rowC(i).DropDownStyle = ComboBoxStyle.DropDownList : rowC(i).Location = New Point(520, y) : rowC(i).Size = New Size(60, 23)
            For n As Integer = 1 To 10
                rowC(i).Items.Add(n.ToString)
            Next
            rowX(i).Name = "clearBtn_" & i : rowX(i).Text = "クリア" : rowX(i).Location = New Point(590, y - 1) : rowX(i).Size = New Size(70, 25)
            TabPage04.Controls.AddRange(New Control() {rowT(i), rowB(i), rowC(i), rowX(i)})
        Next
        Me.Check2 = Chk(TabPage04, "BGMを使う", 16, 200) : Me.Check2.Name = "Check2"
        Me.Check3 = Chk(TabPage04, "起動時に再生を始める", 16, 226) : Me.Check3.Name = "Check3"
        Me.Check21 = Chk(TabPage04, "ランダムに再生する", 16, 252) : Me.Check21.Name = "Check21"
        Me.GroupBox11 = Grp(TabPage04, "再生の続け方", 300, 196, 360, 80)
        Me.CheckBox14 = Chk(GroupBox11, "最後の曲の次は最初に戻る", 10, 22) : Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox15 = Chk(GroupBox11, "前回の曲の続きから再生する", 10, 48) : Me.CheckBox15.Name = "CheckBox15"
        Me.Image5 = New PictureBox With {.Location = New Point(16, 290), .Size = New Size(20, 20), .Name = "Image5"}
        TabPage04.Controls.Add(Image5)
        Me.Label57 = Lbl(TabPage04, "音楽ファイル（mp3, wav, mid など）を５曲まで登録できます。", 40, 292)
        Me.tekiBtn4 = Btn(TabPage04, "適用", 624, 470) : Me.tekiBtn4.Name = "tekiBtn4"
        Me.HelpBtn4 = Hlp(TabPage04, 596, 474) : Me.HelpBtn4.Name = "HelpBtn4"

        '---- ５ページ目（レイアウト） ----
        Me.GroupBox16 = Grp(TabPage05, "表示するエリア（再起動）", 8, 6, 352, 160)
        Me.CheckBox18 = Chk(GroupBox16, "日記リスト", 10, 22) : Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox20 = Chk(GroupBox16, "マイフレーズリーダ", 10, 48) : Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox21 = Chk(GroupBox16, "フォトフレーム", 10, 74) : Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox22 = Chk(GroupBox16, "TZボード", 10, 100) : Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox23 = Chk(GroupBox16, "記念日・予定表", 10, 126) : Me.CheckBox23.Name = "CheckBox23"
        Dim grpText As GroupBox = Grp(TabPage05, "本文エリア", 368, 6, 356, 80)
        Me.RadioButton7 = Rdo(grpText, "通常の表示", 10, 22) : Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton8 = Rdo(grpText, "テキストだけを表示（下部のエリアを閉じる）", 10, 48) : Me.RadioButton8.Name = "RadioButton8"
        Me.CheckBox11 = Chk(TabPage05, "起動時にメモ（SyviLia.NX）を開く", 16, 176) : Me.CheckBox11.Name = "CheckBox11"
        Me.Label11 = Lbl(TabPage05, "", 16, 206) : Me.Label16 = Lbl(TabPage05, "", 16, 230)
        Me.tekiBtn5 = Btn(TabPage05, "適用", 624, 470) : Me.tekiBtn5.Name = "tekiBtn5"

        '---- フォーム ----
        Me.Controls.AddRange(New Control() {TabControl1, CancelBtn, StatusStrip1})
        Me.ClientSize = New Size(760, 616)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font("メイリオ", 9)
        Me.Name = "frmConfiguration"
        Me.Text = "環境設定"
        Me.CancelButton = CancelBtn
    End Sub

    ''' <summary>
    ''' Each of these helpers adds the new control to its parent itself, so callers only keep the
    ''' returned reference.
    ''' </summary>
    Private Function Grp(parent As Control, text As String, x As Integer, y As Integer, w As Integer, h As Integer) As GroupBox
        Dim g As New GroupBox With {.Text = text, .Location = New Point(x, y), .Size = New Size(w, h)}
        parent.Controls.Add(g)
        Return g
    End Function
    Private Function Lbl(parent As Control, text As String, x As Integer, y As Integer) As Label
        ' AutoSize makes the width follow the text; a transparent back colour lets the page colour
        ' set in Load show through.
        Dim l As New Label With {.Text = text, .Location = New Point(x, y), .AutoSize = True, .BackColor = Color.Transparent}
        parent.Controls.Add(l)
        Return l
    End Function
    Private Function Chk(parent As Control, text As String, x As Integer, y As Integer) As CheckBox
        Dim c As New CheckBox With {.Text = text, .Location = New Point(x, y), .AutoSize = True, .BackColor = Color.Transparent}
        parent.Controls.Add(c)
        Return c
    End Function
    Private Function Rdo(parent As Control, text As String, x As Integer, y As Integer) As RadioButton
        Dim r As New RadioButton With {.Text = text, .Location = New Point(x, y), .AutoSize = True, .BackColor = Color.Transparent}
        parent.Controls.Add(r)
        Return r
    End Function
    Private Function Btn(parent As Control, text As String, x As Integer, y As Integer) As Button
        ' Every apply button has the same fixed size and sits at the same spot on its own page.
        Dim b As New Button With {.Text = text, .Location = New Point(x, y), .Size = New Size(100, 28)}
        parent.Controls.Add(b)
        Return b
    End Function
    Private Function Hlp(parent As Control, x As Integer, y As Integer) As PictureBox
        Dim p As New PictureBox With {.Location = New Point(x, y), .Size = New Size(22, 22), .BorderStyle = BorderStyle.FixedSingle}
        parent.Controls.Add(p)
        ' Depends on ToolTip1 already existing, so Hlp may only be called after
        ' InitializeComponent creates it.
        ToolTip1.SetToolTip(p, "ヘルプ")
        Return p
    End Function

    '実行時に作るコントロール直接参照用の定義
    Private Sub controlArrayDefineSub()
        ' Must run after InitializeComponent has created the _0 to _4 controls; array index i is
        ' the same number IndexOfName reads from the control name.
        Label14 = New Label() {Label14_0, Label14_1, Label14_2, Label14_3, Label14_4}
        clearBtn = New Button() {clearBtn_0, clearBtn_1, clearBtn_2, clearBtn_3, clearBtn_4}
        Check4 = New CheckBox() {Check4_0, Check4_1, Check4_2, Check4_3, Check4_4}
        Text9 = New TextBox() {Text9_0, Text9_1, Text9_2, Text9_3, Text9_4}
        Btn2 = New Button() {Btn2_0, Btn2_1, Btn2_2, Btn2_3, Btn2_4}
        Combo1 = New ComboBox() {Combo1_0, Combo1_1, Combo1_2, Combo1_3, Combo1_4}
    End Sub

    ''' <summary>
    ''' ボタン名などの末尾の番号（Btn2_3 なら 3）
    ''' </summary>
    Private Function IndexOfName(ByVal sender As Object) As Integer
        ' Assumes the sender is a Control; any other object makes CType throw.
        Dim nm As String = CType(sender, Control).Name
        ' Parses the text after the last underscore, so "clearBtn_3" gives 3; a name with no
        ' underscore is parsed whole and fails unless it is a number.
        Return CInt(nm.Substring(nm.LastIndexOf("_"c) + 1))
    End Function
#End Region

#Region "１ページ目の適用"
    Private Sub tekiBtn1_Click(sender As Object, e As EventArgs) Handles tekiBtn1.Click
        '保存先の変更（データを新しいフォルダへ複写する）
        If folderName <> TRZR_PathWork Then
            rootPathChangeSub(TRZR_PathWork, folderName, ssLabel1)
            ' PATH is stored only when rootPathChangeSub reports success; the other settings below
            ' are saved either way.
            If pathChangeSw Then
                SaveSetting("TorbeRa.NP", "StartUp", "PATH", folderName)
            End If
        End If

        SaveSetting("TorbeRa.NP", "StartUp", "fontName1", Text4.Text)
        SaveSetting("TorbeRa.NP", "StartUp", "fontSize1", Text5.Text)
        ' RadioButton4 saves "9", RadioButton6 saves "11", and anything else, including no radio
        ' checked, saves "10".
        SaveSetting("TorbeRa.NP", "StartUp", "CmtFontSize", IIf(RadioButton4.Checked, "9", IIf(RadioButton6.Checked, "11", "10")))
        ' CheckState converts to 0 for Unchecked, 1 for Checked and 2 for Indeterminate.
        SaveSetting("TorbeRa.NP", "StartUp", "cryptSw", CInt(Check15.CheckState).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "midashiSw", CInt(Check16.CheckState).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "kidoHizukeSw", CInt(Check22.CheckState).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "IMEStatus", CInt(CheckBox6.CheckState).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "WeatherFlag", CheckBox4.Checked.ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "autoSaveSw", CInt(Check23.CheckState).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "autoSaveInterval", CInt(NumericUpDown1.Value).ToString)
        ' Spacing is stored in tenths, so 1.5 is saved as "15"; this matches the division by 10 in
        ' tab1_InitializeSub.
        SaveSetting("TorbeRa.NP", "StartUp", "spaceBeforePx", CInt(NumericUpDown4.Value * 10).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "spaceAfterPx", CInt(NumericUpDown2.Value * 10).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "lineSpacing", CInt(NumericUpDown3.Value).ToString)
        ' RadioButton2 saves "1", RadioButton3 saves "2", and otherwise "0" is saved, the reverse
        ' of the Select in tab1_InitializeSub.
        SaveSetting("TorbeRa.NP", "StartUp", "TabSpan", IIf(RadioButton2.Checked, "1", IIf(RadioButton3.Checked, "2", "0")))
        SaveSetting("TorbeRa.NP", "StartUp", "TabStopFlag", Check11.Checked.ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "OnePointAdviceIcon", CheckBox3.Checked.ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "TabKigo", CheckBox7.Checked.ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "CalendarMon", CheckBox9.Checked.ToString)
        ' GridFlag is stored as "1" or "0" rather than as True or False.
        SaveSetting("TorbeRa.NP", "StartUp", "GridFlag", IIf(CheckBox13.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "StartUp", "ClipBoardClear", CheckBox17.Checked.ToString)
        SaveSetting("TorbeRa.NP", "startUp", "birthDay", DateTimePicker1.Value.ToString("yyyy/MM/dd"))
        SaveSetting("TorbeRa.NP", "startUp", "nenreiDispSw", CInt(Check31.CheckState).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "DarkMode", CheckBox16.Checked.ToString)
        ' Cleared before the restart check, so the page shows nothing pending whichever branch
        ' follows.
        tekiBtn1.Enabled = False

        '色モードの切り替えは再起動が必要
        If CheckBox16.Checked <> DarkModeSave Then
            Dim restart As New frmRestart(CheckBox16.Checked, 1)
            ' RestartSub ends the process in both cases, so nothing after this call runs.
            RestartSub(restart.ArgResult)
            Exit Sub
        End If

        ' registrySub reloads every global from the stored settings, DarkMode included; restoring
        ' it keeps the mode the open forms were drawn with.
        Dim saveDark As Boolean = Module1.DarkMode
        registrySub()
        Module1.DarkMode = saveDark
        '自動保存のタイマー（Form1 の起動時と同じ設定）
        If autoSaveSw = 1 Then
            Form1.Timer2.Interval = 5000
            Form1.Timer2.Enabled = True
            ' The interval is in minutes and the timer value in milliseconds, so 3 minutes gives
            ' 3*60*1000 = 180000.
            autoSaveTimer = autoSaveInterval * 60 * 1000
        End If
        MainDispSub()
        ' Re-reading the page shows the reloaded values and turns tekiBtn1 off again.
        Call tab1_InitializeSub()
    End Sub

    ''' <summary>
    ''' 再起動の確認の後：再起動するなら新しいプロセスを起動してから、どちらの場合も終了する。
    ''' </summary>
    Private Sub RestartSub(ByVal restart As Boolean)
        ' The new process is started before End; End stops this one at once, without running any
        ' Closing handler, including the unapplied-change prompt.
        If restart Then Process.Start(Application.ExecutablePath)
        End
    End Sub
#End Region

#Region "２ページ目（デザイン）"
    Private Sub tab2_InitializeSub()
        MainBgColorWork = MainBgColor
        SheetBgColorWork = SheetBgColor
        GridColorWork = GridColor
        ' Fonts are rebuilt from the stored name, size and style on each visit to the page.
        font4Work = New Font(fontName4, fontSize4, fontStyle4)
        fontColor4Work = fontColor4
        font5Work = New Font(fontName5, fontSize5, fontStyle5)
        fontColor5Work = fontColor5
        Label48.Font = font4Work : Label48.ForeColor = fontColor4Work : Label48.BackColor = BaseColor
        Label3.Font = font5Work : Label3.ForeColor = fontColor5Work
        ' Any nonzero rokuyoFlag counts as on.
        Check8.Checked = (rokuyoFlag <> 0)
        CheckBox10.Checked = KinenbiPlace
        CheckBox5.Checked = TopicsFlag
        Check10.Checked = fileLinkPlace
        Panel3.BackColor = SheetBgColorWork
        Panel4.BackColor = GridColorWork
        ' Forces Panel2_Paint to redraw the gradient with MainBgColorWork.
        Panel2.Invalidate()
        ' Kept last so the page opens with nothing pending, whatever the assignments above raised.
        tekiBtn2.Enabled = False
    End Sub

    ''' <summary>
    ''' 基本色のグラデーションの見本
    ''' </summary>
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        ' Vertical gradient running from the chosen base colour at the top to white at the bottom.
        Using br As New Drawing2D.LinearGradientBrush(Panel2.ClientRectangle, MainBgColorWork, Color.White, Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(br, Panel2.ClientRectangle)
        End Using
    End Sub

    Private Function ColorPick(ByVal c As Color) As Color
        Dim cd As New TALNOREL_ClassLibrary.ColorDialogClass(c)
        ' Only a ResultPro of 1 counts as a pick; any other result returns c unchanged and leaves
        ' tekiBtn2 as it was, so callers can assign the result unconditionally.
        If cd.ResultPro = 1 Then
            tekiBtn2.Enabled = True
            Return cd.newColorPro
        End If
        Return c
    End Function

    Private Sub bgColorBtn1_Click(sender As Object, e As EventArgs) Handles bgColorBtn1.Click
        MainBgColorWork = ColorPick(MainBgColorWork)
        Panel2.Invalidate()
    End Sub

    Private Sub colorBtn1_Click(sender As Object, e As EventArgs) Handles colorBtn1.Click
        SheetBgColorWork = ColorPick(SheetBgColorWork)
        Panel3.BackColor = SheetBgColorWork
    End Sub

    Private Sub GridColorBtn_Click(sender As Object, e As EventArgs) Handles GridColorBtn.Click
        GridColorWork = ColorPick(GridColorWork)
        Panel4.BackColor = GridColorWork
    End Sub

    ''' <summary>
    ''' Both ByRef values are replaced only on OK, and the True result tells the caller to refresh
    ''' its preview label.
    ''' </summary>
    Private Function FontPick(ByRef f As Font, ByRef c As Color) As Boolean
        Using fd As New FontDialog
            fd.ShowColor = True
            fd.Font = f
            fd.Color = c
            If fd.ShowDialog = DialogResult.OK Then
                f = fd.Font
                c = fd.Color
                tekiBtn2.Enabled = True
                Return True
            End If
        End Using
        Return False
    End Function

    Private Sub fontBtn3_Click(sender As Object, e As EventArgs) Handles fontBtn3.Click
        If FontPick(font4Work, fontColor4Work) Then
            Label48.Font = font4Work : Label48.ForeColor = fontColor4Work
        End If
    End Sub

    Private Sub fontBtn5_Click(sender As Object, e As EventArgs) Handles fontBtn5.Click
        If FontPick(font5Work, fontColor5Work) Then
            Label3.Font = font5Work : Label3.ForeColor = fontColor5Work
        End If
    End Sub

    Private Sub tab2Check_Click(sender As Object, e As EventArgs) Handles Check8.Click, CheckBox10.Click, CheckBox5.Click, Check10.Click
        tekiBtn2.Enabled = True
    End Sub

    Private Sub tekiBtn2_Click(sender As Object, e As EventArgs) Handles tekiBtn2.Click
        ' In dark mode the three colours are not written, so the stored light-mode colours
        ' survive; the colour buttons are also disabled in Load.
        If Module1.DarkMode = False Then
            SaveSetting("TorbeRa.NP", "design", "MainBgColor", ColorTranslator.ToWin32(MainBgColorWork).ToString)
            SaveSetting("TorbeRa.NP", "design", "SheetBgColor", ColorTranslator.ToWin32(SheetBgColorWork).ToString)
            SaveSetting("TorbeRa.NP", "design", "GridColor", ColorTranslator.ToWin32(GridColorWork).ToString)
        End If
        SaveSetting("TorbeRa.NP", "design", "fontName4", font4Work.Name)
        ' CInt on the Single size rounds half to even, so 10.5 is stored as 10 and 11.5 as 12.
        SaveSetting("TorbeRa.NP", "design", "fontSize4", CInt(font4Work.Size).ToString)
        ' The style is stored as its flag value; for example, Bold Or Italic is 3.
        SaveSetting("TorbeRa.NP", "design", "fontStyle4", CInt(font4Work.Style).ToString)
        ' ToWin32 gives a BGR value, so pure red is stored as 255 and pure blue as 16711680.
        SaveSetting("TorbeRa.NP", "design", "fontColor4", ColorTranslator.ToWin32(fontColor4Work).ToString)
        ' The second font goes under StartUp while the first goes under design; each must match
        ' the section registrySub reads.
        SaveSetting("TorbeRa.NP", "StartUp", "fontName5", font5Work.Name)
        SaveSetting("TorbeRa.NP", "StartUp", "fontSize5", CInt(font5Work.Size).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "fontStyle5", CInt(font5Work.Style).ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "fontColor5", ColorTranslator.ToWin32(fontColor5Work).ToString)
        SaveSetting("TorbeRa.NP", "design", "rokuyoFlag", IIf(Check8.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "StartUp", "KinenbiPlace", CheckBox10.Checked.ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "TopicsFlag", CheckBox5.Checked.ToString)
        SaveSetting("TorbeRa.NP", "fileLink", "LinkPlace", Check10.Checked.ToString)
        tekiBtn2.Enabled = False

        ' The globals are reloaded first so the redraw calls after it use the new values.
        registrySub()
        BaseColorCompAndRenderSub(MainBgColor)
        Form1DesignSub()
        Form1.FileLinkAreaChangeSub()
        MainDispSub()
    End Sub
#End Region

#Region "３ページ目（パスワード）"
    Private Sub tab3_InitializeSub()
        ' Any loginFlag other than IsNotLOGIN turns the box on.
        CheckBox1.Checked = (loginFlag <> LoginEnum.IsNotLOGIN)
        ' Both boxes get the stored password so they start out matching.
        TextBox1.Text = passWord
        TextBox5.Text = passWord
        TextBox2.Text = OrnerCode
        CheckBox2.Checked = DetailHint
        LoginCtlEnableSub()
        ErrorProvider1.Clear()
        ' Last, because the TextChanged handlers above enable it once loadSw is True.
        tekiBtn3.Enabled = False
    End Sub

    Private Sub LoginCtlEnableSub()
        ' Disabled boxes keep their text; apply then stores the password and owner code as empty
        ' while login is off.
        TextBox1.Enabled = CheckBox1.Checked
        TextBox5.Enabled = CheckBox1.Checked
        TextBox2.Enabled = CheckBox1.Checked
        CheckBox2.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        LoginCtlEnableSub()
        tekiBtn3.Enabled = True
    End Sub

    Private Sub CheckBox2_Click(sender As Object, e As EventArgs) Handles CheckBox2.Click
        tekiBtn3.Enabled = True
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' loadSw stays False until Shown, so text set during Load does not count as a change.
        If loadSw Then tekiBtn3.Enabled = True
        ' An edit in either password box clears the mismatch mark on TextBox5.
        ErrorProvider1.SetError(TextBox5, "")
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        If loadSw Then tekiBtn3.Enabled = True
        ErrorProvider1.SetError(TextBox5, "")
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        If loadSw Then tekiBtn3.Enabled = True
    End Sub

    Private Sub tekiBtn3_Click(sender As Object, e As EventArgs) Handles tekiBtn3.Click
        ' Checks run only while login is on, first for an empty password and then for a mismatch;
        ' either one stops before anything is saved.
        If CheckBox1.Checked Then
            If TextBox1.Text = "" Then
                ErrorProvider1.SetError(TextBox1, "パスワードを入力して下さい")
                MsgBox("パスワードを入力して下さい", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                Exit Sub
            End If
            If TextBox1.Text <> TextBox5.Text Then
                ErrorProvider1.SetError(TextBox5, "パスワードが一致しません")
                MsgBox("確認用のパスワードが一致しません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                Exit Sub
            End If
        End If
        ' IIf returns an Object, and ToString on it yields "1" or "0".
        SaveSetting("TorbeRa.NP", "login", "loginFlag", IIf(CheckBox1.Checked, CShort(LoginEnum.IsLOGIN), CShort(LoginEnum.IsNotLOGIN)).ToString)
        SaveSetting("TorbeRa.NP", "login", "password", IIf(CheckBox1.Checked, TextBox1.Text, ""))
        SaveSetting("TorbeRa.NP", "login", "OrnerCode", IIf(CheckBox1.Checked, TextBox2.Text, ""))
        SaveSetting("TorbeRa.NP", "login", "DetailHint", CheckBox2.Checked.ToString)
        registrySub()
        tekiBtn3.Enabled = False
    End Sub
#End Region

#Region "４ページ目（BGM）"
    Private Sub tab4_InitializeSub()
        Check2.Checked = (bgmFlag <> 0)
        Check3.Checked = (bgmIniStart = 1)
        Check21.Checked = (bgmRandom = 1)
        CheckBox14.Checked = (bgmLoopFlag = 1)
        CheckBox15.Checked = bgmRestart
        For i As Integer = 0 To 4
            bgmFileNameWork(i) = bgmFileName(i)
            ' A slot counts as in use only when its stored flag is exactly "1".
            Check4(i).Checked = (bgmYesNo(i) = "1")
            Text9(i).Text = Path.GetFileName(bgmFileName(i))
            ToolTip1.SetToolTip(Text9(i), bgmFileName(i))
            ' Val turns text that is not a number into 0; subtracting 1 and clamping to 0..9 maps
            ' "3" to index 2 (item "3"), "0" or "" to index 0, and "15" to index 9.
            Combo1(i).SelectedIndex = Math.Max(0, Math.Min(9, CInt(Val(bgmLoop(i))) - 1))
        Next
        ' Kept last because setting SelectedIndex above raises SelectedIndexChanged, which enables
        ' the button once loadSw is True.
        tekiBtn4.Enabled = False
    End Sub

    Private Sub Btn2_Click(sender As Object, e As EventArgs) Handles Btn2_0.Click, Btn2_1.Click, Btn2_2.Click, Btn2_3.Click, Btn2_4.Click
        ' The row comes from the sender's name suffix, so Btn2_2 edits slot 2.
        Dim i As Integer = IndexOfName(sender)
        Using ofd As New OpenFileDialog
            ofd.Title = "BGMにする音楽ファイルを選んで下さい"
            ofd.Filter = "音楽ファイル|*.mp3;*.wav;*.mid;*.midi;*.wma|すべてのファイル|*.*"
            ' The dialog opens in the folder of the slot's current file, if it has one.
            If bgmFileNameWork(i) <> "" Then ofd.InitialDirectory = Path.GetDirectoryName(bgmFileNameWork(i))
            If ofd.ShowDialog = DialogResult.OK Then
                '設定は「/」区切りで保存するので、パスの区切りは「\」にしておく（Mono は MONO_IOMAP で読める）
                bgmFileNameWork(i) = ofd.FileName.Replace("/", "\")
                Text9(i).Text = Path.GetFileName(ofd.FileName)
                ToolTip1.SetToolTip(Text9(i), ofd.FileName)
                ' Picking a file also ticks that row's use box.
                Check4(i).Checked = True
                tekiBtn4.Enabled = True
            End If
        End Using
    End Sub

    Private Sub clearBtn_Click(sender As Object, e As EventArgs) Handles clearBtn_0.Click, clearBtn_1.Click, clearBtn_2.Click, clearBtn_3.Click, clearBtn_4.Click
        Dim i As Integer = IndexOfName(sender)
        ' Clearing resets the slot to no file, not in use, and a loop count of "1".
        bgmFileNameWork(i) = ""
        Text9(i).Text = ""
        Check4(i).Checked = False
        Combo1(i).SelectedIndex = 0
        tekiBtn4.Enabled = True
    End Sub

    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1_0.SelectedIndexChanged, Combo1_1.SelectedIndexChanged, Combo1_2.SelectedIndexChanged, Combo1_3.SelectedIndexChanged, Combo1_4.SelectedIndexChanged
        If loadSw Then tekiBtn4.Enabled = True
    End Sub

    Private Sub tab4Check_Click(sender As Object, e As EventArgs) Handles Check4_0.Click, Check4_1.Click, Check4_2.Click, Check4_3.Click, Check4_4.Click,
            Check2.Click, Check3.Click, Check21.Click, CheckBox14.Click, CheckBox15.Click
        tekiBtn4.Enabled = True
    End Sub

    Private Sub tekiBtn4_Click(sender As Object, e As EventArgs) Handles tekiBtn4.Click
        Dim yesNo(4) As String
        Dim loops(4) As String
        For i As Integer = 0 To 4
            ' A ticked row with no file is saved as "0".
            yesNo(i) = IIf(Check4(i).Checked AndAlso bgmFileNameWork(i) <> "", "1", "0")
            ' The stored count is the combo index plus 1, and "0" for an empty slot.
            loops(i) = IIf(bgmFileNameWork(i) = "", "0", (Combo1(i).SelectedIndex + 1).ToString)
        Next
        SaveSetting("TorbeRa.NP", "bgm", "bgmFlag", IIf(Check2.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "bgm", "bgmIniStart", IIf(Check3.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "bgm", "bgmRandom", IIf(Check21.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "bgm", "bgmLoopFlag", IIf(CheckBox14.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "bgm", "bgmRestart", CheckBox15.Checked.ToString)
        ' Each five-slot value is saved as one "/"-joined string; for example, "1/0/1/0/0".
        SaveSetting("TorbeRa.NP", "bgm", "bgmYesNo", String.Join("/", yesNo))
        SaveSetting("TorbeRa.NP", "bgm", "bgmFileName", String.Join("/", bgmFileNameWork))
        SaveSetting("TorbeRa.NP", "bgm", "bgmLoop", String.Join("/", loops))
        registrySub()
        '再生中なら止めてから曲の一覧を作り直す（自動では再生しない）
        If Form1.tsBGMControl.Checked Then Form1.BGMInitSub(True)
        Form1.BGMInitSub(True)
        tekiBtn4.Enabled = False
    End Sub
#End Region

#Region "５ページ目（レイアウト）"
    Private Sub tab5_InitializeSub()
        ' Snapshots taken on entering the page; LayoutChangedFunction compares against them to
        ' decide both the button state and the restart.
        ListVisibleFlagSave = ListVisibleFlag
        MyPhraseVisibleFlagSave = MyPhraseVisibleFlag
        PFrameVisibleFlagSave = PFrameVisibleFlag
        TzBoardVisibleFlagSave = TzBoardVisibleFlag
        KinenVisibleFlagSave = KinenVisibleFlag
        TextOnlyFlagSave = TextOnlyFlag
        CheckBox18.Checked = ListVisibleFlag
        CheckBox20.Checked = MyPhraseVisibleFlag
        CheckBox21.Checked = PFrameVisibleFlag
        CheckBox22.Checked = TzBoardVisibleFlag
        CheckBox23.Checked = KinenVisibleFlag
        RadioButton8.Checked = TextOnlyFlag
        RadioButton7.Checked = Not TextOnlyFlag
        ' The string mirrors the radios; the assignments above also raise CheckedChanged, which
        ' starts the timer.
        TextOnlyDirection = IIf(TextOnlyFlag, "TextOnly", "Normal")
        CheckBox11.Checked = (memoStartUp = 1)
        ' The timer started by those assignments ticks about 300 ms later and recomputes the same
        ' state, which is False when nothing differs.
        tekiBtn5.Enabled = False
    End Sub

    Private Sub tab5Check_Click(sender As Object, e As EventArgs) Handles CheckBox18.Click, CheckBox20.Click, CheckBox21.Click, CheckBox22.Click, CheckBox23.Click, CheckBox11.Click
        ' The button state is not set here; it is decided on the tick by comparing against the
        ' snapshots, so undoing a change turns it off again.
        Timer_SpContainer1.Start()
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        ' CheckedChanged fires for both radios, but only the newly checked one writes
        ' TextOnlyDirection.
        If RadioButton7.Checked Then TextOnlyDirection = "Normal"
        Timer_SpContainer1.Start()
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        If RadioButton8.Checked Then TextOnlyDirection = "TextOnly"
        Timer_SpContainer1.Start()
    End Sub

    ''' <summary>
    ''' 変更が落ち着いた所で、開いた時の状態と違うかどうかで適用ボタンを切り替える。
    ''' </summary>
    Private Sub Timer_SpContainer1_Tick(sender As Object, e As EventArgs) Handles Timer_SpContainer1.Tick
        ' Stopped first so each Start gives a single tick.
        Timer_SpContainer1.Stop()
        ' The memo box is compared with the live memoStartUp, not with a snapshot.
        tekiBtn5.Enabled = LayoutChangedFunction() OrElse CheckBox11.Checked <> (memoStartUp = 1)
    End Sub

    Private Function LayoutChangedFunction() As Boolean
        Return CheckBox18.Checked <> ListVisibleFlagSave OrElse CheckBox20.Checked <> MyPhraseVisibleFlagSave OrElse
               CheckBox21.Checked <> PFrameVisibleFlagSave OrElse CheckBox22.Checked <> TzBoardVisibleFlagSave OrElse
               CheckBox23.Checked <> KinenVisibleFlagSave OrElse (TextOnlyDirection = "TextOnly") <> TextOnlyFlagSave
    End Function

    Private Sub tekiBtn5_Click(sender As Object, e As EventArgs) Handles tekiBtn5.Click
        ' All values are saved before the restart check, so they persist even if the restart is
        ' declined.
        SaveSetting("TorbeRa.NP", "memo", "memoStartUp", IIf(CheckBox11.Checked, "1", "0"))
        SaveSetting("TorbeRa.NP", "design", "ListVisibleFlag", CheckBox18.Checked.ToString)
        SaveSetting("TorbeRa.NP", "design", "MyPhraseVisibleFlag", CheckBox20.Checked.ToString)
        SaveSetting("TorbeRa.NP", "design", "PFrameVisibleFlag", CheckBox21.Checked.ToString)
        SaveSetting("TorbeRa.NP", "design", "TzBoardVisibleFlag", CheckBox22.Checked.ToString)
        SaveSetting("TorbeRa.NP", "design", "KinenVisibleFlag", CheckBox23.Checked.ToString)
        SaveSetting("TorbeRa.NP", "StartUp", "TextOnlyFlag", (TextOnlyDirection = "TextOnly").ToString)
        tekiBtn5.Enabled = False
        'エリアの構成の変更は再起動が必要
        If LayoutChangedFunction() Then
            Dim restart As New frmRestart(Module1.DarkMode, 2)
            RestartSub(restart.ArgResult)
            Exit Sub
        End If
        ' Updating the global makes the memo change take effect without a restart and gives later
        ' ticks the new value to compare against.
        memoStartUp = IIf(CheckBox11.Checked, 1, 0)
    End Sub
#End Region

#Region "ヘルプボタン"
    ''' <summary>
    ''' Page five has no help button, so only HelpBtn1 to HelpBtn4 are handled.
    ''' </summary>
    Private Sub HelpBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles HelpBtn1.MouseClick, HelpBtn2.MouseClick, HelpBtn3.MouseClick, HelpBtn4.MouseClick
        Dim frm As New TRZR_Help.NX.frmHelp
        ' The anchor comes from the tab index; for example, page two (index 1) gives
        ' "Tukaiyasuku.htm#0002".
        frm.cmdLinkAddress = "Tukaiyasuku.htm#00" & (TabControl1.SelectedIndex + 1).ToString("00")
        ' Modeless and owned by this form; the Closing handler looks it up by name and closes it.
        frm.Show(Me)
    End Sub
    Private Sub HelpBtn_MouseEnter(sender As Object, e As EventArgs) Handles HelpBtn1.MouseEnter, HelpBtn2.MouseEnter, HelpBtn3.MouseEnter, HelpBtn4.MouseEnter
        ' The hand cursor is set on the whole form while the mouse is over the picture; MouseLeave
        ' restores the default.
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub HelpBtn_MouseLeave(sender As Object, e As EventArgs) Handles HelpBtn1.MouseLeave, HelpBtn2.MouseLeave, HelpBtn3.MouseLeave, HelpBtn4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
End Namespace
