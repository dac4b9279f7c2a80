' Lets the user define three combination fonts (name, size, bold/italic/underline/strikeout flags
' and colour), stored with GetSetting/SaveSetting under the OneTouchFont section as keys Font1 to
' Font3. The constructor shows the form modally. Load builds rows 1 and 2 by cloning the
' designer's row 0 controls, reads each slash-separated string into FontData and pushes it into
' the controls. After Shown sets LoadSw, an edit to a row refreshes that row's preview through
' Label1FontSetSub, Label1PosSetSub and LinkLabelVisibleSub and enables SaveBtn. Each style flag
' lives only in its button's BackColor (White off, Orange on), which SaveBtn_Click reads back when
' writing.
Imports TRZR_ClassLibrary

''' -------------------------------------------------------------------------------------------
'''     <summary>
'''         One touchフォントクラス
'''     </summary>
''' -------------------------------------------------------------------------------------------
Public Class frmOneTouchFont
    '読込終了スイッチ
    Dim LoadSw As Boolean = False
    'グループボックス配列
    Dim GroupBox1() As GroupBox = New GroupBox(2) {}
    'フォント配列
    Dim ComboBox1() As ComboBox = New ComboBox(2) {}
    ''' <summary>
    ''' All control arrays are indexed 0 to 2 by row: element 0 is the designer control and elements
    ''' 1 and 2 are created in ControlArrayCreateSub.
    ''' </summary>
    Dim ComboBox2() As ComboBox = New ComboBox(2) {}
    'フォントボタン配列
    Dim BBtn() As Button = New Button(2) {}
    ''' <summary>
    ''' These toggle buttons keep no separate flag. Their BackColor is the state, so any code that
    ''' recolours them also changes what is previewed and saved.
    ''' </summary>
    Dim IBtn() As Button = New Button(2) {}
    Dim UBtn() As Button = New Button(2) {}
    Dim XBtn() As Button = New Button(2) {}
    Dim ColorBtn() As Button = New Button(2) {}
    'ラベル配列
    Dim Label1() As Label = New Label(2) {}
    Dim Label2() As Label = New Label(2) {}
    Dim Label3() As Label = New Label(2) {}
    'リンクラベル配列
    Dim LinkLabel1() As LinkLabel = New LinkLabel(2) {}
    'フォント情報配列
    Dim FontData(2, 6) As String

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         コンストラクタ
    ''' </summary>
    ''' -------------------------------------------------------------------------------------------
    Public Sub New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' ShowDialog runs inside the constructor, so New frmOneTouchFont() opens the form modally
        ' and returns only after it closes. Load and Shown run during this call.
        ShowDialog()
    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         フォームロード処理
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub frmOneTouchFont_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Each stored string splits into seven fields, copied into FontData(row, 0..6): name,
        ' size, bold, italic, underline, strikeout and Win32 colour.
        Dim FontData1() As String, FontData2() As String, FontData3() As String

        'レジストリ確認
        CommonRegistrySub()

        '初期処理
        CommonInitializeSub(Me)

        'フォームの位置復元
        Me.Left = CType(GetSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="MeLeft", Default:=CStr(Me.Left)), Integer)
        ' A stored position is used if present. Otherwise the current position goes through CStr
        ' and back unchanged.
        Me.Top = CType(GetSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="MeTop", Default:=CStr(Me.Top)), Integer)

        'コントロール配列の作成
        ControlArrayCreateSub()

        'ダークモード取得
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))

        'ダークモード対応
        Dim DarkModeObj As New DarkMode
        ' DarkMode here is the shared flag just read, not the local object. It is passed along
        ' with the form to ControlDarkMode.
        DarkModeObj.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)

        'ボタンカラー調整
        For Idx = 0 To 2
            ' The style buttons are forced back to exactly Color.White after the dark-mode pass,
            ' because every later check compares against White or Orange to know whether a style
            ' is on.
            BBtn(Idx).BackColor = Color.White
            IBtn(Idx).BackColor = Color.White
            UBtn(Idx).BackColor = Color.White
            XBtn(Idx).BackColor = Color.White
        Next

        ' IIf returns Object, so the chosen colour is cast back to Color.
        Me.BackColor = CType(IIf(DarkMode, BaseMiddleColor, BaseLightColor), Color)

        'フォントデータの取得
        FontData1 = GetSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="Font1",
            Default:=fontName1 & "/" & CStr(fontSize1) & "/0/0/0/0/" & CStr(ColorTranslator.ToWin32(Color.Black))).Split("/"c)
        ' The default for a missing key is the default font and size, four "0" flags and
        ' ToWin32(Color.Black), which is 0, giving seven fields.
        For n As Integer = 0 To FontData1.GetUpperBound(0)
            FontData(0, n) = FontData1(n)
        Next
        FontData2 = GetSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="Font2",
            Default:=fontName1 & "/" & CStr(fontSize1) & "/0/0/0/0/" & CStr(ColorTranslator.ToWin32(Color.Black))).Split("/"c)
        For n As Integer = 0 To FontData2.GetUpperBound(0)
            FontData(1, n) = FontData2(n)
        Next
        FontData3 = GetSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="Font3",
            Default:=fontName1 & "/" & CStr(fontSize1) & "/0/0/0/0/" & CStr(ColorTranslator.ToWin32(Color.Black))).Split("/"c)
        For n As Integer = 0 To FontData3.GetUpperBound(0)
            FontData(2, n) = FontData3(n)
        Next

        ' Each row's stored values go into its controls and preview. Flags are compared
        ' numerically, so "1" turns the style on and "0" leaves it off.
        For Idx = 0 To 2
            'フォント名とフォントサイズを選択する
            ComboBox1(Idx).Text = FontData(Idx, 0)
            ComboBox2(Idx).Text = FontData(Idx, 1)

            'フォントボタン設定
            If CDbl(FontData(Idx, 2)) = 1 Then BBtn(Idx).BackColor = Color.Orange
            If CDbl(FontData(Idx, 3)) = 1 Then IBtn(Idx).BackColor = Color.Orange
            If CDbl(FontData(Idx, 4)) = 1 Then UBtn(Idx).BackColor = Color.Orange
            If CDbl(FontData(Idx, 5)) = 1 Then XBtn(Idx).BackColor = Color.Orange
            ' FontData(Idx, 6) is a Win32 colour value, for example 255 for red, turned back into
            ' a Color for the button face.
            ColorBtn(Idx).BackColor = ColorTranslator.FromWin32(CInt(FontData(Idx, 6)))

            'ラベル２設定
            Label2(Idx).Font = New Font(fontName1, CSng(fontSize1))
            ' Label2 shows the sample text in the default font. Its Top is set so its bottom sits
            ' on ColorBtn's bottom edge, e.g. Bottom 40 and text height 16 give Top 24.
            Label2(Idx).Top = ColorBtn(Idx).Bottom - TextHeightComp(Label2(Idx).Text, Label2(Idx).Font)

            'ラベル1設定
            Label1(Idx).Font = New Font(FontData(Idx, 0), CInt(FontData(Idx, 1)))
            'ボタン状態に応じてフォント設定
            If CDbl(FontData(Idx, 2)) = 1 Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Bold)
            If CDbl(FontData(Idx, 3)) = 1 Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Italic)
            If CDbl(FontData(Idx, 4)) = 1 Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Underline)
            If CDbl(FontData(Idx, 5)) = 1 Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Strikeout)
            Label1(Idx).ForeColor = ColorTranslator.FromWin32(CInt(FontData(Idx, 6)))
            'ラベル1位置設定
            Label1(Idx).Left = Label2(Idx).Right
            ' Label1 sits directly right of Label2 and is bottom-aligned to the same edge. Its Top
            ' therefore moves with the font size while the base line stays fixed.
            Label1(Idx).Top = ColorBtn(Idx).Bottom - TextHeightComp(Label1(Idx).Text, Label1(Idx).Font)

            'ラベル3設定
            Label3(Idx).Size = New Size(Label1(Idx).Right - Label2(Idx).Left, 1)
            ' Label3 is a one-pixel-high rule under both samples. It runs from Label2's left edge
            ' to Label1's right edge, so its width must be recomputed whenever Label1's font
            ' changes.
            Label3(Idx).Location = New Point(Label2(Idx).Left, ColorBtn(Idx).Bottom)

            ToolTip1.SetToolTip(Label2(Idx), "デフォルトフォントのテキストです")
            ToolTip1.SetToolTip(Label1(Idx), "組み合わせフォントを設定したテキストです")
        Next

        'フォント名とフォントサイズを選択する
        For n As Integer = 0 To 2
            ' The lists are filled only after the values were first set above. Setting Text again
            ' afterwards makes the stored name and size show against the filled lists.
            ComboBox1(n).Items.Clear()
            For Each fm As System.Drawing.FontFamily In System.Drawing.FontFamily.Families
                ' Only families that support the Regular style are listed. A Font created from the
                ' name alone asks for Regular, and styles are added later from the buttons.
                If fm.IsStyleAvailable(FontStyle.Regular) Then
                    ComboBox1(n).Items.Add(fm.Name)
                End If
            Next
            ComboBox1(n).Text = FontData(n, 0)
            ComboBox2(n).Items.Clear()
            ' The size list offers whole numbers from 8 to 18. Other sizes can still be typed,
            ' since Text is set directly.
            For j As Integer = 8 To 18
                ComboBox2(n).Items.Add(j)
            Next
            ComboBox2(n).Text = FontData(n, 1)
        Next

        'Linkラベル表示設定
        For Idx = 0 To 2
            ' The "restore default" link is hidden only when the row matches the defaults exactly:
            ' default name and size, all four flags "0" and a black colour.
            If FontData(Idx, 0) = fontName1 AndAlso
                    CInt(FontData(Idx, 1)) = fontSize1 AndAlso
                    FontData(Idx, 2) = "0" AndAlso
                    FontData(Idx, 3) = "0" AndAlso
                    FontData(Idx, 4) = "0" AndAlso
                    FontData(Idx, 5) = "0" AndAlso
                    ColorTranslator.FromWin32(CInt(FontData(Idx, 6))) = Color.Black Then
                LinkLabel1(Idx).Visible = False
            Else
                LinkLabel1(Idx).Visible = True
            End If
        Next

        '登録ボタン無効
        SaveBtn.Enabled = False

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         Panel1、Panel2描画処理（グラデーション）
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

        'Panel1 グラデーション
        Dim Grad As New Gradation()
        ' The last argument picks the gradation mode: 3 in dark mode, 1 otherwise. Panel2 uses 2
        ' instead of 1.
        Grad.ControlGradation(Panel1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, CType(IIf(DarkMode, 3, 1), Integer))

        'パネル１境界線
        Using LinePen As New Pen(BackColor, 5)
            ' A 5-pixel line in the form's back colour is drawn along the panel's bottom edge,
            ' marking the border between the panel and the form.
            e.Graphics.DrawLine(LinePen, New Point(0, Panel1.Height), New Point(Panel1.Width, Panel1.Height))
        End Using

    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

        'Panel2 グラデーション
        Dim Grad2 As New Gradation()
        Grad2.ControlGradation(Panel2, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, CType(IIf(DarkMode, 3, 2), Integer))

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         フォームシェイン処理
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub frmOneTouchFont_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        'フォーカス設定
        ExitBtn.Select()

        'ロード処理終了
        LoadSw = True

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         登録ボタンを押されたとき
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click

        ' Each row is written back in the same seven-field layout that Load parses.
        Dim FontString As String

        For Idx = 0 To 2
            ' A size that is not numeric is saved as fontSize1, so a stored size always converts
            ' with CInt on the next load.
            FontString = ComboBox1(Idx).Text & "/" & If(IsNumeric(ComboBox2(Idx).Text), ComboBox2(Idx).Text, CStr(fontSize1)) & "/"
            ' Any colour other than White counts as on and writes "1", matching the Orange check
            ' in Label1FontSetSub.
            If BBtn(Idx).BackColor = Color.White Then
                FontString &= "0/"
            Else
                FontString &= "1/"
            End If
            If IBtn(Idx).BackColor = Color.White Then
                FontString &= "0/"
            Else
                FontString &= "1/"
            End If
            If UBtn(Idx).BackColor = Color.White Then
                FontString &= "0/"
            Else
                FontString &= "1/"
            End If
            If XBtn(Idx).BackColor = Color.White Then
                FontString &= "0/"
            Else
                FontString &= "1/"
            End If
            ' The colour is written as the Win32 integer, e.g. black as 0, so a row saved as
            ' "name/12/1/0/0/0/255" loads as bold red.
            FontString &= ColorTranslator.ToWin32(ColorBtn(Idx).BackColor).ToString

            ' Rows 0, 1 and 2 go to keys Font1, Font2 and Font3.
            SaveSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="Font" & (Idx + 1).ToString, setting:=FontString)

        Next

        '登録ボタン無効
        SaveBtn.Enabled = False

        'Windows 終了処理
        Me.Close()

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         閉じるボタン上でキーを押されたとき
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub ExitBtn_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ExitBtn.PreviewKeyDown, SaveBtn.PreviewKeyDown
        ' Marking every key as an input key lets keys such as Escape reach the buttons' KeyDown
        ' handler instead of being taken as dialog keys first.
        e.IsInputKey = True
    End Sub
    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         キーを押されたとき
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub frmOneTouchFont_KeyDown(sender As Object, e As KeyEventArgs) Handles ExitBtn.KeyDown, SaveBtn.KeyDown
        ' Escape goes through ExitBtn, so it passes the same FormClosing check for unsaved
        ' changes.
        If e.KeyCode = Keys.Escape Then ExitBtn.PerformClick()

    End Sub
    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         閉じるボタンを押されたとき
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub ExitBtn_Click(sender As Object, e As EventArgs) Handles ExitBtn.Click

        'Windows 終了処理
        Me.Close()

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         フォームクロージング処理
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub frmOneTouchFont_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'フォームの位置保存
        SaveSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="MeLeft", setting:=CStr(Me.Left))
        SaveSetting(appname:="TorbeRa.NP", section:="OneTouchFont", key:="MeTop", setting:=CStr(Me.Top))

        '中断処理
        If SaveBtn.Enabled Then
            ' SaveBtn stays enabled from the first edit until saving, so it doubles as the
            ' "unsaved changes" flag. SaveBtn_Click disables it before Close so that no prompt
            ' appears. The window position is saved even if the close is cancelled.
            If MsgBox("更新を無視して閉じてもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If


    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         フォンコンボボックスの中身が変わった時
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub Font_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim Idx As Integer

        ' LoadSw is false until Shown, so selection changes caused by Load setting combo text and
        ' filling the lists neither rebuild the preview nor enable SaveBtn.
        If LoadSw Then
            'Label1のインデックスを求める
            Idx = CInt(Strings.Right(CStr(sender.name), 1))
            'Label1にフォントを設定
            Label1FontSetSub(Idx)
            'Label1のポジションのセット
            Label1PosSetSub(Idx)
            'LinkLabelの表示非表示
            LinkLabelVisibleSub(Idx)
            '登録ボタン有効
            SaveBtn.Enabled = True
            SaveBtn.Select()
        End If
    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         フォントボタンを押されたとき
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub FontBtn_Click(sender As Object, e As EventArgs)
        Dim Btn As Button, Idx As Integer

        Btn = CType(sender, Button)
        ' The button toggles between White and Orange. A face in any other colour becomes White.
        Btn.BackColor = CType(IIf(CType(sender, Button).BackColor = Color.White, Color.Orange, Color.White), Color)
        'Label1のインデックスを求める
        Idx = CInt(Strings.Right(CStr(sender.name), 1))
        'Label1にフォントを設定
        Label1FontSetSub(Idx)
        'Label1のポジションのセット
        Label1PosSetSub(Idx)
        'LinkLabelの表示非表示
        LinkLabelVisibleSub(Idx)
        '登録ボタン有効
        SaveBtn.Enabled = True
        SaveBtn.Select()

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         Label1にフォントを設定
    ''' </summary>
    ''' <param name="Idx">インデックス</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub Label1FontSetSub(Idx As Integer)

        ' A typed size that is not a number counts as fontSize1, as SaveBtn_Click stores it. The styles
        ' are then added according to the button colours.
        Label1(Idx).Font = New Font(ComboBox1(Idx).Text, CInt(If(IsNumeric(ComboBox2(Idx).Text), ComboBox2(Idx).Text, fontSize1)))

        ' Styles are added one by one with Or on the current style, so several can combine, e.g.
        ' Bold and Underline together.
        If BBtn(Idx).BackColor = Color.Orange Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Bold)
        If IBtn(Idx).BackColor = Color.Orange Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Italic)
        If UBtn(Idx).BackColor = Color.Orange Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Underline)
        If XBtn(Idx).BackColor = Color.Orange Then Label1(Idx).Font = New Font(Label1(Idx).Font, Label1(Idx).Font.Style Or FontStyle.Strikeout)

        ' The rule under the samples is resized because a new font changes Label1's right edge.
        Label3(Idx).Size = New Size(Label1(Idx).Right - Label2(Idx).Left, 1)

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         Label1のポジションのセット
    ''' </summary>
    ''' <param name="Idx">インデックス</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub Label1PosSetSub(Idx As Integer)

        ' Position is separate from font setting because it needs the new font's height from
        ' TextHeightComp to keep Label1 bottom-aligned.
        Label1(Idx).Left = Label2(Idx).Right
        Label1(Idx).Top = ColorBtn(Idx).Bottom - TextHeightComp(Label1(Idx).Text, Label1(Idx).Font)

    End Sub
    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         色ボタンを押されたとき
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub ColorBtn_Click(sender As Object, e As EventArgs)
        Dim Idx As Integer

        ' The row comes from the last character of the sender's Name, e.g. "ColorBtn_2" gives 2.
        ' This works only while rows are numbered with one digit.
        Idx = CInt(Strings.Right(CStr(sender.name), 1))
        ' ColorDialogClass is given the current button colour as its starting value. Nothing
        ' changes unless its result is OK.
        With New ColorDialogClass(CType(sender, Button).BackColor)
            If .ResultPro = DialogResult.OK Then
                CType(sender, Button).BackColor = .newColorPro
                Label1(Idx).ForeColor = .newColorPro
                'LinkLabelの表示非表示
                LinkLabelVisibleSub(Idx)
                '登録ボタン有効
                SaveBtn.Enabled = True
                SaveBtn.Select()
            End If
        End With
    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         デフォルトのフォントに戻すを押されたとき
    ''' </summary>
    ''' <param name="sender">イベント送信元</param>
    ''' <param name="e">イベントデータ</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim Idx As Integer

        ' Any answer other than No goes ahead with the reset.
        If MsgBox("デフォルトのフォントに戻してもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX") <> MsgBoxResult.No Then

            ' The row index is read from the link's Name, e.g. "LinkLabel1_1" gives 1.
            Idx = CInt(Strings.Right(CStr(sender.name), 1))

            '何かと相殺する作戦
            RemoveHandler ComboBox1(Idx).SelectedIndexChanged, AddressOf Font_SelectedIndexChanged
            ' The combo handlers are detached while the combo text is reset. Otherwise a selection
            ' change could rebuild Label1 from this half-reset row before the buttons and colour
            ' are back to defaults.
            RemoveHandler ComboBox2(Idx).SelectedIndexChanged, AddressOf Font_SelectedIndexChanged
            'デフォルトのフォントに戻す
            ComboBox1(Idx).Text = fontName1
            ComboBox2(Idx).Text = CStr(fontSize1)
            BBtn(Idx).BackColor = Color.White
            IBtn(Idx).BackColor = Color.White
            UBtn(Idx).BackColor = Color.White
            XBtn(Idx).BackColor = Color.White
            ColorBtn(Idx).BackColor = Color.Black
            ' The preview is set straight to the default font, matching what Label2 shows.
            Label1(Idx).Font = New Font(fontName1, CSng(fontSize1))
            Label1(Idx).ForeColor = Color.Black

            'Label1のポジションのセット
            Label1PosSetSub(Idx)
            Label3(Idx).Size = New Size(Label1(Idx).Right - Label2(Idx).Left, 1)
            'LinkLabel非表示
            LinkLabel1(Idx).Visible = False
            ' Hiding the link directly matches what LinkLabelVisibleSub would decide for a row now
            ' at defaults.
            LinkLabel1(Idx).ForeColor = Color.Black
            '登録ボタン有効
            SaveBtn.Enabled = True
            SaveBtn.Select()
            ' The handlers are attached again so later edits to this row update the preview. Each
            ' was removed once above, so this restores a single subscription.
            AddHandler ComboBox1(Idx).SelectedIndexChanged, AddressOf Font_SelectedIndexChanged
            AddHandler ComboBox2(Idx).SelectedIndexChanged, AddressOf Font_SelectedIndexChanged

        End If

    End Sub

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         フォントの高さを求める（モノスペースフォント用）
    ''' </summary>
    ''' <param name="txt">文字列</param>
    ''' <param name="fnt">フォント</param>
    ''' <returns></returns>
    ''' -------------------------------------------------------------------------------------------
    Private Function TextHeightComp(txt As String, fnt As Font) As Integer
        Dim fntHeight As SizeF
        ' The bitmap serves only as a drawing surface for MeasureString and is released before
        ' returning.
        Dim bm As New Bitmap(30, 500)
        Dim g As Graphics = Graphics.FromImage(bm)
        Dim w1 As SizeF = g.MeasureString(txt, fnt)
        ' The text is measured first for its width, then again within that width using
        ' GenericTypographic, which leaves out the extra padding the default format adds. The
        ' returned height is used to bottom-align labels.
        fntHeight = g.MeasureString(txt, fnt, CInt(w1.Width), StringFormat.GenericTypographic)

        bm.Dispose()
        g.Dispose()

        ' The height is truncated to whole pixels by CInt for use in Top.
        Return CInt(fntHeight.Height)
    End Function

    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         LinkLabelの表示非表示
    ''' </summary>
    ''' <param name="Idx">インデックス</param>
    ''' -------------------------------------------------------------------------------------------
    Private Sub LinkLabelVisibleSub(Idx As Integer)
        ' This checks the same defaults as Load does, but from the live controls. A non-numeric
        ' size counts as fontSize1, as it will be saved.
        If ComboBox1(Idx).Text = fontName1 AndAlso
                CInt(If(IsNumeric(ComboBox2(Idx).Text), ComboBox2(Idx).Text, fontSize1)) = fontSize1 AndAlso
                BBtn(Idx).BackColor = Color.White AndAlso
                IBtn(Idx).BackColor = Color.White AndAlso
                UBtn(Idx).BackColor = Color.White AndAlso
                XBtn(Idx).BackColor = Color.White AndAlso
                ColorBtn(Idx).BackColor = Color.Black Then
            LinkLabel1(Idx).Visible = False
        Else
            LinkLabel1(Idx).Visible = True
        End If
    End Sub
    ''' -------------------------------------------------------------------------------------------
    '''     <summary>
    '''         コントロール配列を作る
    ''' </summary>
    ''' -------------------------------------------------------------------------------------------
    Private Sub ControlArrayCreateSub()

        'コントロールの配列登録
        GroupBox1(0) = Me.GroupBox1_0

        'グループボックス作成
        For Idx = 1 To 2
            ' Rows 1 and 2 are new group boxes stacked below the previous one, 82 pixels apart
            ' scaled by perDPIY. For example, a top of 10 with perDPIY 1 gives 92 and 174.
            GroupBox1(Idx) = New GroupBox With {
                .BackColor = Color.Transparent,
                .Size = GroupBox1(0).Size,
                .Location = New Point(GroupBox1(0).Left, CInt(GroupBox1(Idx - 1).Top + 82 * perDPIY))
            }
            Me.Controls.Add(GroupBox1(Idx))
        Next

        GroupBox1(1).Text = "組み合わせフォント（2）"
        GroupBox1(2).Text = "組み合わせフォント（3）"

        'コンボボックス作成
        ComboBox1(0) = ComboBox1_0
        ' Child locations are copied from row 0 because each group box has its own coordinates, so
        ' the same position lands in the matching place in each row.
        For Idx = 1 To 2
            ComboBox1(Idx) = New ComboBox With {
                .Name = "ComboBox1_" & Idx,
                .Size = ComboBox1(0).Size,
                .Location = ComboBox1(0).Location
            }
            ' Names end in the row digit because the event handlers read the row from the last
            ' character of sender.Name.
            GroupBox1(Idx).Controls.Add(ComboBox1(Idx))
        Next
        ComboBox2(0) = ComboBox2_0
        For Idx = 1 To 2
            ComboBox2(Idx) = New ComboBox With {
                .Name = "ComboBox2_" & Idx,
                .Size = ComboBox2(0).Size,
                .Location = New Point(ComboBox2(0).Left, ComboBox2(Idx - 1).Top)
            }
            GroupBox1(Idx).Controls.Add(ComboBox2(Idx))
        Next

        'ボタン作成
        BBtn(0) = BBtn_0
        For Idx = 1 To 2
            ' New style buttons start White (off), share row 0's image and size, and show a hand
            ' cursor like the designer buttons.
            BBtn(Idx) = New Button With {
                .Name = "BBtn_" & Idx,
                .Cursor = Cursors.Hand,
                .Image = BBtn(0).Image,
                .Size = BBtn(0).Size,
                .BackColor = Color.White,
                .Location = New Point(BBtn(0).Left, BBtn(Idx - 1).Top)
            }
            GroupBox1(Idx).Controls.Add(BBtn(Idx))
        Next
        IBtn(0) = IBtn_0
        For Idx = 1 To 2
            IBtn(Idx) = New Button With {
                .Name = "IBtn_" & Idx,
                .Cursor = Cursors.Hand,
                .Image = IBtn(0).Image,
                .Size = IBtn(0).Size,
                .BackColor = Color.White,
                .Location = New Point(IBtn(0).Left, IBtn(Idx - 1).Top)
            }
            GroupBox1(Idx).Controls.Add(IBtn(Idx))
        Next
        UBtn(0) = UBtn_0
        For Idx = 1 To 2
            UBtn(Idx) = New Button With {
                .Name = "UBtn_" & Idx,
                .Cursor = Cursors.Hand,
                .Image = UBtn(0).Image,
                .Size = UBtn(0).Size,
                .BackColor = Color.White,
                .Location = New Point(UBtn(0).Left, UBtn(Idx - 1).Top)
            }
            GroupBox1(Idx).Controls.Add(UBtn(Idx))
        Next
        XBtn(0) = XBtn_0
        For Idx = 1 To 2
            XBtn(Idx) = New Button With {
                .Name = "XBtn_" & Idx,
                .Cursor = Cursors.Hand,
                .Image = XBtn(0).Image,
                .Size = XBtn(0).Size,
                .BackColor = Color.White,
                .Location = New Point(XBtn(0).Left, XBtn(Idx - 1).Top)
            }
            GroupBox1(Idx).Controls.Add(XBtn(Idx))
        Next
        ColorBtn(0) = ColorBtn_0
        For Idx = 1 To 2
            ' The colour button copies row 0's face colour only as a start; Load then replaces it
            ' with the stored colour.
            ColorBtn(Idx) = New Button With {
                .Name = "ColorBtn_" & Idx,
                .Cursor = Cursors.Hand,
                .BackColor = ColorBtn(0).BackColor,
                .Size = ColorBtn(0).Size,
                .Location = New Point(ColorBtn(0).Left, ColorBtn(Idx - 1).Top)
            }
            GroupBox1(Idx).Controls.Add(ColorBtn(Idx))
        Next

        'ラベル作成
        Label2(0) = Label2_0
        For Idx = 1 To 2
            ' Only Left is set here; Top is set in Load from the text height. These labels get no
            ' Name because no handler needs their row.
            Label2(Idx) = New Label With {
                .AutoSize = Label2(Idx - 1).AutoSize,
                .BackColor = Color.Transparent,
                .TextAlign = Label2(Idx - 1).TextAlign,
                .Text = Label2(Idx - 1).Text,
                .Size = Label2(0).Size,
                .Left = Label2(0).Left
            }
            GroupBox1(Idx).Controls.Add(Label2(Idx))
        Next
        Label1(0) = Label1_0
        For Idx = 1 To 2
            Label1(Idx) = New Label With {
                .AutoSize = Label1(Idx - 1).AutoSize,
                .BackColor = Color.Transparent,
                .TextAlign = Label1(Idx - 1).TextAlign,
                .Text = Label1(Idx - 1).Text,
                .Size = Label1(0).Size,
                .Left = Label1(0).Left
            }
            GroupBox1(Idx).Controls.Add(Label1(Idx))
        Next
        Label3(0) = Label3_0
        For Idx = 1 To 2
            ' The rule gets no size or position here. Load sets both once Label1 and Label2 are
            ' placed.
            Label3(Idx) = New Label With {
                .AutoSize = False,
                .BackColor = Label3(0).BackColor,
                .Text = ""
            }
            GroupBox1(Idx).Controls.Add(Label3(Idx))
            ' The rule is brought to the front so the one-pixel line is drawn over the sample
            ' labels.
            Label3(Idx).BringToFront()
        Next

        'リンクラベル作成
        LinkLabel1(0) = LinkLabel1_0
        For Idx = 1 To 2
            ' The link copies row 0's text, font and behaviour, and gets a row-numbered Name for
            ' LinkLabel1_LinkClicked.
            LinkLabel1(Idx) = New LinkLabel With {
                .Name = "LinkLabel1_" & Idx,
                .BackColor = Color.Transparent,
                .Text = LinkLabel1(Idx - 1).Text,
                .LinkBehavior = LinkLabel1(Idx - 1).LinkBehavior,
                .Font = LinkLabel1(Idx - 1).Font,
                .Location = New Point(LinkLabel1(0).Left, LinkLabel1(Idx - 1).Top)
            }
            GroupBox1(Idx).Controls.Add(LinkLabel1(Idx))
        Next

        'イベントの設定
        For Idx = 0 To 2
            ' These handlers have no Handles clause, so this loop is their only wiring. It covers
            ' the designer's row 0 as well as the created rows.
            AddHandler ComboBox1(Idx).SelectedIndexChanged, AddressOf Font_SelectedIndexChanged
            AddHandler ComboBox2(Idx).SelectedIndexChanged, AddressOf Font_SelectedIndexChanged

            AddHandler BBtn(Idx).Click, AddressOf FontBtn_Click
            AddHandler IBtn(Idx).Click, AddressOf FontBtn_Click
            AddHandler UBtn(Idx).Click, AddressOf FontBtn_Click
            AddHandler XBtn(Idx).Click, AddressOf FontBtn_Click
            AddHandler ColorBtn(Idx).Click, AddressOf ColorBtn_Click
            AddHandler LinkLabel1(Idx).LinkClicked, AddressOf LinkLabel1_LinkClicked
        Next


    End Sub

End Class
