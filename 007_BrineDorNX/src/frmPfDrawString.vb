' Lets the user place typed text on a photo and returns a separate text-only layer to the caller.
' The caller fills the write-only Link properties before showing the form. Load then composes the
' photo with any text layer passed in and shows it scaled in PictureBox1. Once a double-click has
' fixed a position, StringDrawSub redraws a full-resolution preview layer into Canvas1Save on
' every text, colour or font change. OK makes that preview the current layer in CurStringImage,
' and Cancel restores the layer saved before the preview. After closing, the caller reads
' UpdateFlagLink and CurStringImageLink; colour, font and window placement are kept in the
' registry between openings.
Imports System.ComponentModel

Public Class frmPfDrawString
    Private LoadSw As Boolean = False       ' フォーム読み込み中はfalse、読み込み完了でtrueに設定する（ラジオボタンの動作処理で使用）
    Private SrcImage As Image                           ' ベースとなる写真
    ''' <summary>
    ''' The text layer exactly as the caller passed it; it is never modified, so TsOriginal can
    ''' revert to it.
    ''' </summary>
    Private SrcStringImage As Image                     ' 【出力】文字を追加する前の写真
    ''' <summary>
    ''' The committed text layer drawn over the photo; Nothing means there is no text at all, as
    ''' after TsStringDelete.
    ''' </summary>
    Private CurStringImage As Image                     ' 【入出力】文字を追加する前の写真(SrcStringImageから更新される)
    Private PanelSizeSave As Point                      ' 写真を表示しているパネルのサイズ
    Private PicBoxLocationSave As Point                 ' 写真を表示しているピクチャボックスの位置
    Private PicBoxSizeSave As Point                     ' 写真を表示しているピクチャボックスのサイズ
    Private CommentSave As String                       ' 表題親画面で入力してあるコメント
    Private DateTimeStr As String                       ' ImageのExif情報から取得した撮影日時
    ''' <summary>
    ''' Counts strings committed with OK since the form opened; only CancelBtn_Click reads it, to
    ''' decide whether Save and Original stay enabled.
    ''' </summary>
    Private OkCtr As Integer                            ' 文字入れた都度プラス
    Private SaveBtnPush As Boolean                      ' 保存ボタンを押したか否か 
    Private fmHelp As frmHelp                           ' ヘルプフォーム
    ''' <summary>
    ''' Photo pixels per picture-box pixel, e.g. a 4000-pixel-wide photo in an 800-pixel-wide box
    ''' gives 5; mouse positions and font sizes are multiplied by it to work at full resolution.
    ''' </summary>
    Private pZoom As Single                             ' ピクチャーボックスと元写真の縮小率　元写真サイズ／ピクチャーボックスサイズ
    ''' <summary>
    ''' Serves as a sentinel: -1 means no drawing position is chosen, and every redraw path checks
    ''' LocX &gt;= 0 before calling StringDrawSub.
    ''' </summary>
    Private LocX As Integer = -1                        ' 描画する座標決定フラグとしても機能
    ''' <summary>
    ''' Only meaningful while LocX is not -1; it is never tested on its own.
    ''' </summary>
    Private LocY As Integer = -1
    Private FontName As String                          ' フォント名
    ''' <summary>
    ''' Holds a System.Drawing.FontStyle value as an integer; the drawing code maps only 0 to 3
    ''' (regular, bold, italic, bold italic).
    ''' </summary>
    Private FontStyle As Integer                        ' 書式ビットマップ
    Private FontSize As Integer                         ' サイズ
    ''' <summary>
    ''' Colour index 0 to 5 matching RadioButton1 to RadioButton6 and the colours in
    ''' SampleStringColorSetSub.
    ''' </summary>
    Private FColorType As Integer                       ' 文字色
    ''' <summary>
    ''' Preview text layer at photo size, rebuilt by each StringDrawSub call; OkBtn_Click adopts it
    ''' as CurStringImage.
    ''' </summary>
    Private Canvas1Save As Bitmap

    ''' <summary>
    ''' The committed layer as it stood before the current preview, restored by CancelBtn_Click.
    ''' </summary>
    Private StringImageSave As Image                    ' 文字を重ね合わせる時の操作戻る対応用

#Region "【プロパティ】"

    ' ********************************************************************************
    ' 変数名：SrcImage
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・ベースとなる画像データ
    '           
    Public WriteOnly Property SrcImageLink() As Image
        Set(ByVal Value As Image)
            ' Must be set before the form loads, because Load divides by nothing else to get pZoom
            ' and OverlapFunction sizes every bitmap from this image.
            SrcImage = Value
        End Set
    End Property
    ' ********************************************************************************
    ' 変数名：SrcStringImage
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・最初からある文字を書き込んだ画像(Nothing可)
    '           
    Public WriteOnly Property SrcStringImageLink() As Image
        Set(ByVal Value As Image)
            ' The layer is drawn from the top-left corner at its own size, so it is expected to
            ' match the photo's dimensions.
            SrcStringImage = Value
        End Set
    End Property
    ' ********************************************************************************
    ' 変数名：PanelSize
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・写真を表示しているパネルのサイズ
    '           
    Public WriteOnly Property PanelSizeLink() As Point
        Set(ByVal Value As Point)
            ' X and Y act as width and height when Load assigns this to Panel1.Size.
            PanelSizeSave = Value
        End Set
    End Property
    ' ********************************************************************************
    ' 変数名：PicBoxLocation
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・写真を表示しているPICBOXの位置
    '           
    Public WriteOnly Property PicBoxLocationLink() As Point
        Set(ByVal Value As Point)
            PicBoxLocationSave = Value
        End Set
    End Property
    ' ********************************************************************************
    ' 変数名：PicBoxSize
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・写真を表示しているPICBOXのサイズ
    '           
    Public WriteOnly Property PicBoxSizeLink() As Point
        Set(ByVal Value As Point)
            ' Like the panel size, X and Y become PictureBox1's width and height; pZoom is derived
            ' from the resulting width.
            PicBoxSizeSave = Value
        End Set
    End Property
    ' ********************************************************************************
    ' 変数名：CommentSave
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・親画面で入力してあるコメント
    '           
    Public WriteOnly Property CommentLink() As String
        Set(ByVal Value As String)
            ' A Nothing or empty comment leaves CommentBtn disabled after Load.
            CommentSave = Value
        End Set
    End Property
    ' ********************************************************************************
    ' 変数名：UpdateFlagLink()
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・保存ボタンを押したならtrue
    '       
    Public ReadOnly Property UpdateFlagLink() As Boolean
        Get
            ' True only when the form was closed through TsSave; closing any other way leaves it
            ' False.
            Return SaveBtnPush
        End Get
    End Property
    ' ********************************************************************************
    ' 変数名：CurStringImageLink()
    ' 機能　：★外部から呼び出されるプロパティ
    '       　・親画面で反映する文字列のみの画像（親が最初に渡す画像に更新している）
    '       
    Public ReadOnly Property CurStringImageLink() As Image
        Get
            ' Returns the committed layer, which is Nothing after all strings were deleted; the
            ' caller's own image is returned unchanged if nothing was committed or reverted.
            Return CurStringImage
        End Get
    End Property

#End Region

    ' ********************************************************************************
    ' 関数名:FrmPfDrawString_Load
    ' 機能　:ロード処理
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub FrmPfDrawString_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' フォーム共通配置プログラム
        Call CommonRegistryGetSub()
        Call CommonInitializeSub(Me)
        ' ダークモード用処理
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))  ' レジストリから取得する
        Dim BefChar As New TALNOREL_ClassLibrary.DarkMode           ' ダークモード用クラス
        With BefChar
            ' All controls are themed first, then the radio captions below are recoloured so each
            ' shows its own text colour against the chosen background.
            .ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
            RadioButton1.ForeColor = IIf(DarkMode, Color.Gray, Color.Black)
            RadioButton2.ForeColor = IIf(DarkMode, Color.LightGray, Color.White)
            RadioButton3.ForeColor = IIf(DarkMode, Color.Red, Color.Red)
            RadioButton4.ForeColor = IIf(DarkMode, Color.Yellow, Color.Yellow)
            RadioButton5.ForeColor = IIf(DarkMode, Color.LightGreen, Color.Green)
            RadioButton6.ForeColor = IIf(DarkMode, Color.LightBlue, Color.Blue)
            If DarkMode = True Then BasePanel.BackColor = BaseMiddleColor2
            OperationPanel.BackColor = IIf(DarkMode, BaseMiddleColor, BaseMiddleColor2)
            Panel2.BackColor = OperationPanel.BackColor
        End With

        ' Must run before the radio selection and sample label setup below, since those read
        ' FColorType, FontName, FontStyle and FontSize loaded here.
        Call FrmPfDrawString_RegistrySub("Get")
        ' ********** 画面初期化 **********
        LocX = -1
        OkCtr = 0
        TsExit.Enabled = True
        TsSave.Enabled = False
        TsOriginal.Enabled = False
        ' 重ね合わせ文字列が設定してあるならば
        TsStringDelete.Enabled = CBool(IIf(SrcStringImage Is Nothing, False, True))
        OkBtn.Enabled = False
        CancelBtn.Enabled = False
        SaveBtnPush = False                                 ' 保存ボタンを押したかオフに設定
        SsLabel1.Text = "[Esc]閉じる"
        SsLabel2.Text = ""
        ' 入力した文字表示レイベルのフォントサイズ設定
        TextBox1.Font = New Font(TextBox1.Font.Name, CInt(GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")))
        ' 【処理】文字を書き込んだ画像をコピーする（操作戻る用）
        CurStringImage = SrcStringImage
        ' ********** パネル操作 **********
        Panel1.Size = PanelSizeSave
        ' Centres Panel1 with integer division, e.g. a 1000-wide BasePanel and an 800-wide Panel1
        ' give Left = 100.
        Panel1.Location = New Point((BasePanel.Width - Panel1.Width) \ 2, (BasePanel.Height - Panel1.Height) \ 2)
        ' ********** ピクチャーボックス操作　**********
        PictureBox1.Size = PicBoxSizeSave
        PictureBox1.Location = PicBoxLocationSave
        ' The display always gets a new composite bitmap rather than the photo object itself, so
        ' later code may dispose what PictureBox1 shows.
        PictureBox1.Image = OverlapFunction(SrcStringImage)                     ' 一旦、重ね合わせのみの画像を格納しておく
        ' ピクチャーボックスと元写真の縮小率　元写真サイズ／ピクチャーボックスサイズ
        pZoom = SrcImage.Width / PictureBox1.Width
        '　前回終了時の色の設定
        Select Case FColorType
            ' Checking a button here raises RadioButton_CheckedChanged, which returns at once
            ' because LoadSw stays False until the Shown event.
            Case 0
                RadioButton1.Checked = True
            Case 1
                RadioButton2.Checked = True
            Case 2
                RadioButton3.Checked = True
            Case 3
                RadioButton4.Checked = True
            Case 4
                RadioButton5.Checked = True
            Case 5
                RadioButton6.Checked = True
        End Select
        ' VB string comparison treats Nothing as equal to "", so a missing comment also disables
        ' the button.
        CommentBtn.Enabled = CBool(IIf(CommentSave <> "", True, False))

        Call SampleStringFontSetSub()
        Call SampleStringColorSetSub()
        ' ２番目の描画位置
        LocLbl.Text = "指定されていません"
        ' Exifから撮影日時情報を取得する（ない場合StringイベントKEndは0）
        Dim ImgExif As New TALNOREL_ClassLibrary.ExifInfo                   ' 取得したExifデータの格納場所
        ' The date button is enabled only when the photo's metadata yields an original capture
        ' time.
        ImgExif.GetExifInfo(SrcImage, "")
        If ImgExif.DateTimeOriginal <> "" Then                       ' ＊＊＊exif情報取得できた時の処理
            ' For a value in the Exif form YYYY:MM:DD hh:mm:ss, dropping the last three characters
            ' removes the seconds, and the two 1-based Mid assignments turn the colons at
            ' positions 5 and 8 into slashes, giving YYYY/MM/DD hh:mm.
            DateTimeStr = ImgExif.DateTimeOriginal.Substring(0, ImgExif.DateTimeOriginal.Length - 3)
            Mid(DateTimeStr, 5, 1) = "/"
            Mid(DateTimeStr, 8, 1) = "/"
            DateTimeBtn.Cursor = Cursors.Hand
            ToolTip1.SetToolTip(DateTimeBtn, "撮影日時（" & DateTimeStr & "）を入力する")
        Else                                                         ' ＊＊＊exif情報取得できなかった時の処理（ngのデフォルトは０）
            DateTimeStr = ""
            DateTimeBtn.Enabled = False
            ToolTip1.SetToolTip(DateTimeBtn, "Exif情報から撮影日時を取得できませんでした")
        End If
        ImgExif = Nothing
    End Sub

    ' ********************************************************************************
    ' 関数名:FrmPfDrawString_Resize
    ' 機能　:サイズ変更なったとき
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub FrmPfDrawString_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' 全体のパネルに対してpanel1を真ん中に持ってくる
        Panel1.Location = New Point((BasePanel.Width - Panel1.Width) \ 2, (BasePanel.Height - Panel1.Height) \ 2)
        ' Centres the OK and Cancel pair with a 20-pixel gap, e.g. Panel2 width 400 and both
        ' buttons 80 wide: OkBtn.Left = (400 - 180) \ 2 = 110, Right = 190, CancelBtn.Left = 210.
        OkBtn.Left = (Panel2.Width - (OkBtn.Width + CancelBtn.Width + 20)) \ 2
        CancelBtn.Left = OkBtn.Right + 20
    End Sub

    ' ********************************************************************************
    ' 関数名:StatusStrip1_Paint
    ' 機能　:ステイタスラインのグラデーション
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Public Sub StatusStrip1_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip1.Paint
        Dim ImgEffects As New TALNOREL_ClassLibrary.Gradation     ' クラスのインスタンス作成
        ' A new gradation helper is created on every paint and fills the status strip background
        ' with the theme colours.
        Call ImgEffects.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    ' ********************************************************************************
    ' 関数名:frmPfDrawString_Shown
    ' 機能　:画面表示されたとき
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub frmPfDrawString_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBox1.Focus()                            ' フォーカスを設定する
        ' Set only here so that radio button changes made during Load are ignored by the
        ' CheckedChanged handler.
        LoadSw = True                               ' フォーム読み込み完了
    End Sub

    ' ********************************************************************************
    ' 関数名:FrmPfDrawString_Closing
    ' 機能　:このフォームが終了したとき
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub FrmPfDrawString_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Placement, colour and font are written before the confirmation below, so they are saved
        ' even when the close is then cancelled.
        Call FrmPfDrawString_RegistrySub("Save")
        ' Prompts only when leaving without TsSave while Save is enabled, i.e. when the layer may
        ' differ from what the caller passed in.
        If SaveBtnPush = False Then
            If TsSave.Enabled = True Then
                If MsgBox("更新されている可能性があります。保存せずに終了しても良いですか？", MsgBoxStyle.YesNo, "徒然Diary.NX") _
                    = MsgBoxResult.No Then
                    ' Cancelling the close keeps the form open with its current preview and
                    ' committed layer intact.
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ' ********************************************************************************
    ' 関数名:ToolStrip1_MouseEnter
    ' 機能　:マウスカーソルがオブジェクト内に入ってきた時の動作
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub ToolStrip1_MouseEnter(sender As System.Object, e As System.EventArgs) _
        Handles TsExit.MouseEnter, TsSave.MouseEnter, TsOriginal.MouseEnter, TsOnePoint.MouseEnter, TsStringDelete.MouseEnter
        ' TsOnePoint is also listed, and each of the other items also has
        ' ToolStrip1_MouseEnter_ToolTip attached to the same event.
        Me.Cursor = Cursors.Hand
    End Sub
    ' ********************************************************************************
    ' 関数名:ToolStrip1_MouseLeave
    ' 機能　:マウスカーソルがオブジェクト内から出たときの動作
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub ToolStrip1_MouseLeave(sender As System.Object, e As System.EventArgs) _
        Handles TsExit.MouseLeave, TsSave.MouseLeave, TsOriginal.MouseLeave, TsOnePoint.MouseLeave, TsStringDelete.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ' ********************************************************************************
    ' 関数名:ToolStrip1_ItemClicked
    ' 機能　:アイテムクリック時の処理
    ' 引数　: 省略
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub ToolStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles ToolStrip1.ItemClicked
        ' Items are told apart by their Name strings, so renaming a toolbar item in the designer
        ' requires changing the matching Case.
        Select Case e.ClickedItem.Name
            Case "TsExit"
                Me.Close()

            Case "TsSave"                           ' 上書保存ボタン
                ' The flag is set before Close so the Closing handler skips its unsaved-changes
                ' prompt and the caller sees UpdateFlagLink as True.
                SaveBtnPush = True
                Me.Close()

            Case "TsOriginal" ' もう一度
                If MsgBox("この画面を開いた時の写真に戻していいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' OkCtr is not reset, so a later Cancel may still enable Original and Save
                    ' from the earlier commits.
                    CurStringImage = SrcStringImage
                    PictureBox1.Image = OverlapFunction(SrcStringImage)
                    LocX = -1
                    TsSave.Enabled = False
                    TsOriginal.Enabled = False
                    ' 重ね合わせ文字列が設定してあるならば
                    TsStringDelete.Enabled = CBool(IIf(SrcStringImage Is Nothing, False, True))
                    SsLabel1.Text = "[Esc]閉じる"
                End If

            Case "TsStringDelete" ' 文字列の消去
                If MsgBox("全ての文字列を消去してもいいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    CurStringImage = Nothing
                    ' The photo object itself is displayed here with no text composite;
                    ' StringDrawSub checks for this and never disposes SrcImage.
                    PictureBox1.Image = SrcImage
                    LocX = -1
                    ' Save is enabled because an empty layer differs from the one passed in,
                    ' letting the caller clear all text.
                    TsSave.Enabled = True
                    TsOriginal.Enabled = False
                    TsStringDelete.Enabled = False
                    SsLabel1.Text = "[Esc]閉じる"
                End If

        End Select
    End Sub

    ' ********************************************************************************
    ' 関数名:OkBtn_Click
    ' 機能　:描画している文字列を入力し確定する
    ' 引数　: 省略
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        ' The preview layer becomes the committed one; the next StringDrawSub sees Canvas1Save Is
        ' CurStringImage and keeps it alive.
        CurStringImage = Canvas1Save            ' 文字追加した後の画像をコピーする（操作戻る用）
        PictureBox1.Image = OverlapFunction(CurStringImage)
        TextBox1.Text = ""
        LocX = -1
        ' OkCtr > 0 later tells CancelBtn_Click that something was committed since opening.
        OkCtr += 1                                      ' 文字を入れた都度アップ　保存機能を動作制限する
        Label6.Text = ""
        LocLbl.Text = "指定されていません"
        TsSave.Enabled = True
        TsOriginal.Enabled = True
        TsStringDelete.Enabled = True
        OkBtn.Enabled = False
        CancelBtn.Enabled = False
        SsLabel1.Text = "[Esc]閉じる"
        SsLabel2.Text = ""
    End Sub

    ' ********************************************************************************
    ' 関数名:CancelBtn_Click
    ' 機能　:描画している文字列とその描画準備をキャンセルする
    ' 引数　: 省略
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        ' StringImageSave holds the committed layer captured at the start of the last
        ' StringDrawSub, so the uncommitted preview text is dropped.
        CurStringImage = StringImageSave        ' ひとつ前の画像に操作もどる
        PictureBox1.Image = OverlapFunction(StringImageSave)
        TextBox1.Text = ""
        LocX = -1
        Label6.Text = ""
        LocLbl.Text = "指定されていません"
        ' After a cancel, Original stays enabled only if at least one string was committed since
        ' the window opened; Save also stays enabled when the layer differs from the one passed
        ' in, as after deleting all strings.
        TsSave.Enabled = CBool(IIf(OkCtr > 0 OrElse CurStringImage IsNot SrcStringImage, True, False))       ' 最初の文字を入れる前はオフ
        TsOriginal.Enabled = CBool(IIf(OkCtr > 0, True, False))
        ' With no committed layer there is nothing left to delete.
        TsStringDelete.Enabled = CBool(IIf(CurStringImage Is Nothing, False, True))
        OkBtn.Enabled = False
        CancelBtn.Enabled = False
        SsLabel1.Text = "[Esc]閉じる"
        SsLabel2.Text = ""

    End Sub

    ' ********************************************************************************
    ' 関数名:frmPfDrawString_KeyDown
    ' 機能　:キー操作
    ' 引数　: 省略
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub frmPfDrawString_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape first cancels a pending preview and keeps the form open; only when no
                ' preview is pending does it close the form.
                If CancelBtn.Enabled Then CancelBtn.PerformClick() : e.SuppressKeyPress = True : Exit Sub
                Me.Close()

            Case Keys.Enter
                ' Enter commits only while a preview is pending, which is when OkBtn is enabled.
                If OkBtn.Enabled = False Then Exit Sub
                OkBtn.PerformClick()

                e.SuppressKeyPress = True
        End Select
    End Sub

    ' ********************************************************************************
    ' 関数名:DateTimeBtn_Click
    ' 機能　: Imageのもつ撮影日時を文字列にコピーする
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub DateTimeBtn_Click(sender As Object, e As EventArgs) Handles DateTimeBtn.Click
        ' Normally unreachable, since Load disables the button when no capture time was found.
        If DateTimeStr = "" Then Exit Sub
        ' Each inserted value is separated from existing text by a single space, and the
        ' TextChanged handler redraws the preview if a position is set.
        If TextBox1.Text.Length > 0 Then TextBox1.Text &= " "
        TextBox1.Text &= DateTimeStr                ' 取得した発日をコピーする
        TextBox1.SelectionStart = TextBox1.Text.Length  ' カーソル位置を最後に設定する
        TextBox1.Focus()
    End Sub

    ' ********************************************************************************
    ' 関数名:TodayBtn_Click
    ' 機能　:TextBox1に今日の日付を文字列としてコピーする
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub TodayBtn_Click(sender As Object, e As EventArgs) Handles TodayBtn.Click
        If TextBox1.Text.Length > 0 Then TextBox1.Text &= " "
        ' The "/" in a .NET custom date format is replaced by the current culture's date
        ' separator.
        TextBox1.Text &= DateTime.Now.ToString("yyyy/MM/dd")       ' 今日の日付
        TextBox1.SelectionStart = TextBox1.Text.Length  ' カーソル位置を最後に設定する
        TextBox1.Focus()
    End Sub

    ' ********************************************************************************
    ' 関数名:CommentBtn_Click
    ' 機能　:TextBox1親画面で入力したコメントをc入力する
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub CommentBtn_Click(sender As Object, e As EventArgs) Handles CommentBtn.Click
        If TextBox1.Text.Length > 0 Then TextBox1.Text &= " "
        ' Appends the caller's comment verbatim, so line breaks in it reach the drawn string too.
        TextBox1.Text &= CommentSave
        TextBox1.SelectionStart = TextBox1.Text.Length  ' カーソル位置を最後に設定する
        TextBox1.Focus()
    End Sub


    ' ********************************************************************************
    ' 関数名:RadioButton_CheckedChanged
    ' 機能　:ラジオボタンイベント用
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged,
        RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        ' Ignores programmatic checks made during Load; after Shown, each change updates the
        ' colour index.
        If LoadSw = False Then Exit Sub
        Dim Senderx As RadioButton = sender
        Select Case Senderx.Name
            Case "RadioButton1" : FColorType = 0
            Case "RadioButton2" : FColorType = 1
            Case "RadioButton3" : FColorType = 2
            Case "RadioButton4" : FColorType = 3
            Case "RadioButton5" : FColorType = 4
            Case "RadioButton6" : FColorType = 5
        End Select
        ' 実際の処理
        Call SampleStringColorSetSub()
        ' 描画中の文字列があるならば、ここで文字列を再生する（あらかじめオリジナル画像が複製されているため）
        If TextBox1.Text.Trim <> "" And LocX >= 0 Then Call StringDrawSub()
    End Sub

    ' ********************************************************************************
    ' 関数名:FontBtn_Click
    ' 機能　:フォント選択のボタンが押されたとき
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub FontBtn_Click(sender As Object, e As EventArgs) Handles FontBtn.Click
        'フォントが存在しない時に警告を表示する
        FontDialog1.FontMustExist = True
        '色を指定するボックスを表示する
        FontDialog1.ShowColor = False
        '効果を指定するチェックボックスを表示する
        FontDialog1.ShowEffects = False
        '最小何ポイントから指定できるかを設定する
        FontDialog1.MinSize = 8
        '最大何ポイントまで指定できるかを設定する
        FontDialog1.MaxSize = 200
        '@で始まるフォント名を表示するかどうかを設定する
        FontDialog1.AllowVerticalFonts = False
        '固定ピッチフォントのみ表示することを設定する
        FontDialog1.FixedPitchOnly = False
        'TrueTypeフォントやOpenTypeフォントのみ表示する
        FontDialog1.AllowVectorFonts = True
        'フォントダイアログボックスの初期値を指定する
        FontDialog1.Font = New Font(FontName, FontSize)
        'ヘルプボタンを表示します
        FontDialog1.ShowHelp = True
        'ダイアログボックスを表示する
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            ' The dialog's limits of 8 to 200 points bound the size, though the help text notes
            ' the user may type a size directly.
            FontName = FontDialog1.Font.Name
            FontStyle = FontDialog1.Font.Style
            ' Font.Size is a Single and FontSize an Integer, so fractional sizes from the dialog
            ' are rounded to a whole number.
            FontSize = FontDialog1.Font.Size
            Call SampleStringFontSetSub()           ' 文字列の再描画
            Call SampleStringColorSetSub()
            ' Save is enabled after any font choice, even when no new string was committed.
            TsSave.Enabled = True    ' 保存可能にする
            ' 描画中の文字列があるならば、ここで文字列を再生する
            If TextBox1.Text.Trim <> "" And LocX >= 0 Then Call StringDrawSub()
        End If
    End Sub

    ' ********************************************************************************
    ' 関数名:FontDialog1_HelpRequest
    ' 機能　:フォントの選択でヘルプのリクエストがあったとき（ヘルプボタンが押されたとき）
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub FontDialog1_HelpRequest(sender As Object, e As EventArgs) Handles FontDialog1.HelpRequest
        ' Shown from the dialog's Help button, enabled by ShowHelp = True above.
        MsgBox("該当するフォントサイズの候補が存在しない場合は直接手入力することができます" & vbCrLf _
               & "手入力できる最大のフォントサイズは、200ptです")
    End Sub


    ' ********************************************************************************
    ' 関数名:TextBox1_TextChanged
    ' 機能　:文字入力したら、サンプルも合わせて変更する
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Label6.Text = TextBox1.Text
        ' Label6 always mirrors the text as a sample; the photo preview is redrawn only once a
        ' position has been chosen by double-click.
        If TextBox1.Text.Trim <> "" AndAlso LocX >= 0 Then Call StringDrawSub()        ' 描画中の文字列があるならば、ここで文字列を再生する
    End Sub

    ' ********************************************************************************
    ' 関数名:PictureBox1_MouseDoubleClick
    ' 機能　:左クリックした座標を保持しておく
    ' 引数　:Sender, e
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub PictureBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDoubleClick
        ' Double-clicking with blank text does nothing, so a position is only ever stored together
        ' with something to draw.
        If TextBox1.Text.Trim <> "" Then       ' マウスイベントと文字列がある時
            ' Converts box coordinates to photo coordinates, e.g. with pZoom 5 a double-click at
            ' (100, 50) gives LocX 500 and LocY 250 on the full-size photo.
            LocX = e.X * pZoom              ' 写真とピクチャーボックスゾーンのマウスクリック座標と、描画座標は一致する
            LocY = e.Y * pZoom
            LocLbl.Text = "X=" & LocX & ",Y=" & LocY
            Call StringDrawSub()
            OkBtn.Enabled = True
            CancelBtn.Enabled = True
            ' While a preview is pending, Save, Original and Delete are disabled, so the pending
            ' text must be confirmed or cancelled first.
            TsSave.Enabled = False
            TsOriginal.Enabled = False
            TsStringDelete.Enabled = False
            SsLabel2.Text = "[Enter]確定"
        End If
    End Sub

    ' ********************************************************************************
    ' 関数名:StringDrawSub
    ' 機能　:実際に描画するサブルーチン
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub StringDrawSub()
        ' Remembers the committed layer so Cancel can return to it; CurStringImage itself is not
        ' changed until OK.
        StringImageSave = CurStringImage
        ' A new Bitmap starts fully transparent, so the layer holds only text and earlier
        ' committed strings, not the photo.
        Dim dstBmp As New Bitmap(SrcImage.Width, SrcImage.Height)       ' 作成する画像の大きさを指定してBitmapオブジェクトを作成する
        Dim g As Graphics = Graphics.FromImage(dstBmp)                  ' 作成したBitmapオブジェクトから、Graphicsオブジェクトを作成する
        ' 重ね合わせ文字列が設定してあるならば
        If CurStringImage IsNot Nothing Then
            ' Earlier committed strings are copied into the new layer so that committing it keeps
            ' them.
            g.DrawImage(CurStringImage, 0, 0, SrcImage.Width, SrcImage.Height)
        End If
        '２．作成するフォント
        Dim fnt As Font = Nothing
        ' Scales the point size by pZoom so text drawn on the full-size photo looks, once shown in
        ' the box, the size the sample label shows, e.g. 20 points with pZoom 5 becomes 100.
        Dim FSizeP As Single = FontSize * pZoom
        Select Case FontStyle
            Case 0 : fnt = New Font(FontName, FSizeP, System.Drawing.FontStyle.Regular)
            Case 1 : fnt = New Font(FontName, FSizeP, System.Drawing.FontStyle.Bold)
            Case 2 : fnt = New Font(FontName, FSizeP, System.Drawing.FontStyle.Italic)
            Case 3 : fnt = New Font(FontName, FSizeP, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End Select

        '３．文字を書く
        Dim sb As New SolidBrush(Label6.ForeColor)
        ' LocX and LocY are photo coordinates, so the text's top-left corner falls where the user
        ' double-clicked in the scaled view.
        g.DrawString(TextBox1.Text, fnt, sb, LocX, LocY)
        '  ４．リソースを解放する
        fnt.Dispose()
        sb.Dispose()
        ' ３．　２つの画像をオーバーラップする
        If Canvas1Save IsNot Nothing AndAlso Canvas1Save IsNot CurStringImage Then Canvas1Save.Dispose()   ' 確定した文字列画像は残す
        Canvas1Save = dstBmp
        ' 文字追加する以前の写真
        Dim dstBmp2 As New Bitmap(SrcImage.Width, SrcImage.Height)       ' 作成する画像の大きさを指定してBitmapオブジェクトを作成する
        Dim g2 As Graphics = Graphics.FromImage(dstBmp2)
        g2.DrawImage(SrcImage, 0, 0, SrcImage.Width, SrcImage.Height)
        ' The display composite is the photo with the new layer drawn on top at its own size.
        g2.DrawImage(dstBmp, 0, 0)
        '  ４．リソースを解放する
        g.Dispose()
        g2.Dispose()
        Dim oldImg As Image = PictureBox1.Image
        PictureBox1.Image = dstBmp2
        ' The previous display bitmap is disposed unless it is the photo itself, which is shown
        ' directly after deleting all strings.
        If oldImg IsNot SrcImage Then oldImg.Dispose()              ' 写真そのものは残す
        SsLabel1.Text = "[Esc]取り消す"                      ' ステータスバー表示変更
    End Sub

    ' ********************************************************************************
    ' 関数名:OverlapFunction
    ' 機能　:与えられた文字画像をSrcImageにオーバーラップする
    ' 引数　:StringImage 描画してあるオーバーラップしたい文字列の画像（Nothing可）
    ' 戻り値:文字をオーバーラップした後の画像
    ' ********************************************************************************
    Private Function OverlapFunction(StringImage As Image) As Image
        ' ３．元の画像に重ねる
        Dim dstBmp As New Bitmap(SrcImage.Width, SrcImage.Height)       ' 作成する画像の大きさを指定してBitmapオブジェクトを作成する
        Dim g As Graphics = Graphics.FromImage(dstBmp)                  ' 作成したBitmapオブジェクトから、Graphicsオブジェクトを作成する
        ' The photo is drawn first, then the optional text layer on top; with Nothing the result
        ' is simply a copy of the photo.
        g.DrawImage(SrcImage, 0, 0, SrcImage.Width, SrcImage.Height)
        If StringImage IsNot Nothing Then
            g.DrawImage(StringImage, 0, 0, StringImage.Width, StringImage.Height)
        End If
        g.Dispose()
        ' Returns a new bitmap each call, and the caller becomes responsible for it, typically by
        ' assigning it to PictureBox1.Image.
        Return dstBmp
    End Function

    ' ********************************************************************************
    ' 関数名:SampleStringFontSetSub
    ' 機能　:サンプルラベルのフォントを設定する
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub SampleStringFontSetSub()
        '２．作成するフォント
        Dim fnt As Font = Nothing
        ' Unlike StringDrawSub, the sample uses the unscaled FontSize, so Label6 shows the size
        ' the text will appear at on screen.
        Select Case FontStyle
            Case 0 : fnt = New Font(FontName, FontSize, System.Drawing.FontStyle.Regular)
            Case 1 : fnt = New Font(FontName, FontSize, System.Drawing.FontStyle.Bold)
            Case 2 : fnt = New Font(FontName, FontSize, System.Drawing.FontStyle.Italic)
            Case 3 : fnt = New Font(FontName, FontSize, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End Select
        ' The sample label's font is what FontBtn_Click and Load refresh; StringDrawSub builds its
        ' own font and does not read Label6.Font.
        Label6.Font = fnt
    End Sub

    ' ********************************************************************************
    ' 関数名:SampleStringColorSetSub
    ' 機能　:サンプルラベルの文字色を設定する
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub SampleStringColorSetSub()
        ' Each index matches the radio button order; Label6.ForeColor set here is the colour
        ' StringDrawSub later draws with.
        Select Case FColorType
            Case 0 : Label6.ForeColor = Color.Black
            Case 1 : Label6.ForeColor = Color.White
            Case 2 : Label6.ForeColor = Color.Red
            Case 3 : Label6.ForeColor = Color.Yellow
            Case 4 : Label6.ForeColor = Color.Green
            Case 5 : Label6.ForeColor = Color.Blue
        End Select
        ' A gray background keeps both the black and the white sample text readable.
        Label6.BackColor = Color.Gray
    End Sub

    ' ********************************************************************************
    ' 関数名:FrmPfDrawString_RegistrySub
    ' 機能　:オプションをレジストリに保存する
    '      :またレジストリから取り出す
    ' 引数　:Syori　GetかSave
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub FrmPfDrawString_RegistrySub(ByRef Syori As String)
        ' "Get" restores settings during Load and "Save" stores them during Closing; any other
        ' value does nothing.
        Select Case Syori
            Case "Get"
                ' GetSetting returns a string, converted implicitly to the integer window state;
                ' the current state is the default when nothing is stored.
                Dim wState As Integer = GetSetting("TorbeRa.NP", "PfDrawString", "wState", CStr(WindowState))
                Me.WindowState = wState
                ' Saved bounds are applied only when the saved state is Normal, so bounds recorded
                ' while maximized or minimized are not used.
                If wState = FormWindowState.Normal Then
                    Me.Left = GetSetting("TorbeRa.NP", "PfDrawString", "meLeft", CStr(Me.Left))
                    Me.Top = GetSetting("TorbeRa.NP", "PfDrawString", "meTop", CStr(Me.Top))
                    Me.Width = GetSetting("TorbeRa.NP", "PfDrawString", "meWidth", CStr(Me.Width))
                    Me.Height = GetSetting("TorbeRa.NP", "PfDrawString", "meHeight", CStr(Me.Height))
                End If
                Me.WindowState = wState
                ' テキストボックスに色情報をセットする
                FColorType = GetSetting("TorbeRa.NP", "PfDrawString", "FColorType", "0")
                FontName = GetSetting("TorbeRa.NP", "PfDrawString", "FontName", "メイリオ")
                FontStyle = GetSetting("TorbeRa.NP", "PfDrawString", "FontStyle", "0")
                FontSize = GetSetting("TorbeRa.NP", "PfDrawString", "FontSize", "20")

            Case "Save"
                Dim reg As Microsoft.Win32.RegistryKey
                ' This is the key path SaveSetting writes to for this section, so the older
                ' "FontColor" value stored alongside can be removed.
                reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey( _
                   "Software\VB and VBA Program Settings\TorbeRa.NP\PfDrawString", True)
                If Not (reg Is Nothing) Then
                    ' Passing False means no exception is raised when the value is already absent.
                    reg.DeleteValue("FontColor", False)
                    reg.Close()
                End If
                ' Every value is written as a string, mirroring the implicit conversions used in
                ' the "Get" branch.
                SaveSetting("TorbeRa.NP", "PfDrawString", "wState", CStr(Me.WindowState))
                SaveSetting("TorbeRa.NP", "PfDrawString", "meLeft", CStr(Me.Left))
                SaveSetting("TorbeRa.NP", "PfDrawString", "meTop", CStr(Me.Top))
                SaveSetting("TorbeRa.NP", "PfDrawString", "meWidth", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "PfDrawString", "meHeight", CStr(Me.Height))
                ' テキストボックスに色情報をセットする
                SaveSetting("TorbeRa.NP", "PfDrawString", "FColorType", CStr(FColorType))
                SaveSetting("TorbeRa.NP", "PfDrawString", "FontName", FontName)
                SaveSetting("TorbeRa.NP", "PfDrawString", "FontStyle", CStr(FontStyle))
                SaveSetting("TorbeRa.NP", "PfDrawString", "FontSize", CStr(FontSize))
            Case Else
        End Select
    End Sub

    ' ********************************************************************************
    ' 関数名:TsOnePoint_MouseEnter
    ' 機能　:マウスカーソルがオブジェクト内に入ってきた時の動作
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub TsOnePoint_MouseEnter(sender As System.Object, e As System.EventArgs) Handles TsOnePoint.MouseEnter
        TsOnePoint.Image = My.Resources.OnePointOrange              'ワンポイントヘルプ表示中 
        ' A new help form is created on each entry and disposed in TsOnePoint_MouseLeave, which
        ' relies on this handler having run first.
        fmHelp = New frmHelp
        ' syoriLink selects what frmHelp displays; the value 2 is passed through unchanged.
        fmHelp.syoriLink = 2                                        ' rgyナンバーは２
        fmHelp.Show()
    End Sub
    ' ********************************************************************************
    ' 関数名:TsOnePoint_MouseLeave
    ' 機能　:マウスカーソルがオブジェクト内から出たときの動作
    ' 引数　: なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub TsOnePoint_MouseLeave(sender As System.Object, e As System.EventArgs) Handles TsOnePoint.MouseLeave
        TsOnePoint.Image = My.Resources.OnePointWhite               ' ワンポイントメニュー表示解除
        ' Disposing and clearing the reference ends the one-point help until the pointer enters
        ' the item again.
        fmHelp.Dispose()
        fmHelp = Nothing
    End Sub

    ' ********************************************************************************
    ' 関数名:ToolStrip1_MouseEnter_ToolTip
    ' 機能　:ツールチップヘルプ用
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As System.Object, e As System.EventArgs) _
        Handles TsExit.MouseEnter, TsSave.MouseEnter, TsOriginal.MouseEnter, TsStringDelete.MouseEnter
        ' Late-bound call clearing the item's own tooltip text, so only the balloon set on
        ' ToolStrip1 below is shown.
        sender.tooltiptext = ""
        ToolTip1.AutoPopDelay = 2000
        ToolTip1.IsBalloon = True
        ' Items are matched by Name, as in ToolStrip1_ItemClicked; TsOnePoint has no balloon text
        ' here.
        Select Case sender.name
            Case "TsExit"
                ToolTip1.SetToolTip(Me.ToolStrip1, "ウィンドウを閉じる")
            Case "TsSave"
                ToolTip1.SetToolTip(Me.ToolStrip1, "保存してウィンドウを閉じる")
            Case "TsOriginal"
                ToolTip1.SetToolTip(Me.ToolStrip1, "最初の写真に戻す")
            Case "TsStringDelete"
                ToolTip1.SetToolTip(Me.ToolStrip1, "描画してある全ての文字列を消去する")
        End Select
    End Sub

    ' ********************************************************************************
    ' 関数名:ToolStrip1_MouseMove
    ' 機能　:ツールチップヘルプ用
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Clears the strip-level tooltip on mouse movement over the strip, so the text set for one
        ' button does not stay attached.
        ToolTip1.SetToolTip(Me.ToolStrip1, "")
    End Sub

    ' ********************************************************************************
    ' 関数名:ToolTip1_Popup
    ' 機能　:ツールチップの幅を設定
    ' 引数　:なし
    ' 戻り値:なし
    ' ********************************************************************************
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' Forces every popup from ToolTip1 to a fixed 500 by 50 size, regardless of text length.
        e.ToolTipSize = New Size(500, 50)
    End Sub

End Class
