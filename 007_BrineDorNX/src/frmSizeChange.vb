' Shows a modal dialog that lets the user shrink, enlarge, set the pixel size of, or rotate a copy
' of a photo, and hands the result back to the caller through two read-only properties. The
' constructor copies the input image and opens the dialog itself, so the caller's New call returns
' only after the user closes the form. Three images flow through the form: SrcImage stays
' unchanged, CurImage takes rotations, and WkImage is CurImage resampled at the ratio sRitsu
' (30–200%). WkImage is what the PictureBox shows and what imageLink returns. Display zoom (pZoom,
' mouse wheel) and dragging only change the PictureBox size and position, never the pixels
' returned.
Imports TALNOREL_ClassLibrary

Public Class frmSizeChange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays False until the Shown event, so Panel2_Resize does not re-center the picture while
    ''' Load is still applying the size and position restored from the registry.
    ''' </summary>
    Private loadSw As Boolean                                           'FormLoadスイッチ
    ''' <summary>
    ''' Set to True only by the save button, just before the form closes; the caller reads it
    ''' through updateLink to decide whether to take imageLink.
    ''' </summary>
    Private picUpdate3 As Boolean                                       '更新スイッチ

    Private fmHelp As frmHelp                                           'ヘルプフォーム

    ''' <summary>
    ''' p1sw and p1sh are Integers, so the Double products assigned to them are rounded, e.g. 1001 ×
    ''' 0.9 = 900.9 becomes 901.
    ''' </summary>
    Private p1sw As Integer                                             '変更する幅
    Private p1sh As Integer                                             '変更する高さ
    ''' <summary>
    ''' Percent relative to CurImage. The toolbar buttons step it by 10 and keep it between 30 and
    ''' 200; the typed-size path rejects results outside that range.
    ''' </summary>
    Private sRitsu As Double                                            '縮小、拡大の比率
    ''' <summary>
    ''' Only scales the PictureBox on screen; it never changes the pixel size of WkImage.
    ''' </summary>
    Private pZoom As Double                                             'マウスホイールズーム値(%)
    ''' <summary>
    ''' The fit-to-panel zoom computed for the original image at load; "restore original" puts pZoom
    ''' back to this value.
    ''' </summary>
    Private pZoomIni As Double                                          'マウスホイールズーム値（初期値）
    ''' <summary>
    ''' Holds the enabled state of TsOriginal while the typed-size mode has it disabled, so it can
    ''' be restored exactly when that mode ends.
    ''' </summary>
    Private TsOriginalSave As Boolean                                   'TsOriginalのEnabledの現在の状態を保存しておく変数

    Private SrcImage As Image                                           '原画（編集依頼画像）
    ''' <summary>
    ''' CurImage is its own Bitmap, never SrcImage itself, so rotating it in place leaves the
    ''' original untouched.
    ''' </summary>
    Private CurImage As Image                                           '編集中の画像
    ''' <summary>
    ''' Rebuilt from CurImage on every resize or rotation, so repeated steps resample the same
    ''' source instead of compounding the loss of earlier resamples.
    ''' </summary>
    Private WkImage As Image                                            'CurImageに手を加える際の作業用画像
    Private PhotoType As Integer                                        '写真の種類：１ふぉとぶっくの写真ボックス上　２写真集の一覧　３新規写真
    Private PhotoIdx As Integer                                         '写真１～の通し番号
    Private XmlExistSw As Boolean                                       'Xmlの存在スイッチ
    Private TALNOREL_Path As String                                         'パス
    Private pfPhotoFolder As String                                     '写真置き場の在り場所の特定（写真が置かれている場所まで）パス
    Private PfStringFolder As String                                    '写真上に描かれる文字列を保存するフォルダーのフルパス
    Private PfStringPath As String                                      '写真上に描かれる文字列ファイルのフルパス

    ''' <summary>
    ''' Point.Empty means no drag is in progress. MouseDown sets it only when the picture overflows
    ''' the panel, and MouseUp clears it.
    ''' </summary>
    Private StartPoint As System.Drawing.Point = System.Drawing.Point.Empty    'ドラッグ始点

    ''' <summary>
    ''' 更新スイッチ
    ''' </summary>
    Public ReadOnly Property updateLink As Boolean
        Get
            ' Read by the caller after New has returned, because New does not return until the
            ' dialog closes.
            Return picUpdate3
        End Get
    End Property

    ''' <summary>
    ''' 呼出元に戻す編集後の写真のイメージ
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property imageLink As Image
        Get
            ' Runs on every read of the property, so Exif data from the original is applied to
            ' whatever WkImage holds at that moment: a resized or rotated bitmap, or SrcImage
            ' itself after a restore.
            Call New ExifInfo().SetAllExifInfo(SrcImage, WkImage)
            Return WkImage
        End Get
    End Property

    ''' <summary>
    ''' フォームの初期処理
    ''' </summary>
    ''' <param name="PhotoTypeLink">写真の種類：１ふぉとぶっくの写真ボックス上　２写真集の一覧　３新規写真</param>
    ''' <param name="PhotoIdxLink">写真１～の通し番号</param>
    ''' <param name="OriginalImageLink">原画（編集依頼画像）</param>
    ''' <param name="XmlExistSwLink">Xmlの存在スイッチ</param>
    ''' <remarks></remarks>
    Public Sub New(PhotoTypeLink As Integer, PhotoIdxLink As Integer,
                   OriginalImageLink As Image, XmlExistSwLink As Boolean)

        '個々の初期処理
        MyBase.New()
        InitializeComponent()

        '引数をローカル変数に代入
        SrcImage = DirectCast(OriginalImageLink.Clone(), Image)
        ' The fields are filled before ShowDialog at the end of this constructor, because the Load
        ' event that reads them fires inside that call.
        PhotoType = PhotoTypeLink
        PhotoIdx = PhotoIdxLink
        XmlExistSw = XmlExistSwLink

        'レジストリ取得（共通処理）
        Call CommonRegistryGetSub()

        '共通初期処理
        Call CommonInitializeSub(Me)

        '画面を前面表示
        ShowDialog()

    End Sub

    ''' <summary>
    ''' Form_Load時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSizeChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

        'ダークモード値
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")

        'フォームコントロール
        Call New TALNOREL_ClassLibrary.DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)

        'スイッチＯＦＦ
        loadSw = False                                                  'FormLoadスイッチ
        ' Form state is reset on every load. The working image starts as an unscaled copy of the
        ' original at a ratio of 100%.
        picUpdate3 = False                                              '更新スイッチ

        '編集中の画像
        CurImage = New Bitmap(SrcImage)

        'レジストリからパスを取得して写真を保存するフォルダー名を定める
        TALNOREL_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH")
        ' TALNOREL_Path is joined without a separator, so it must end with one. For PhotoIdx 3 the
        ' file name is 3.png inside PfStringFolder.
        pfPhotoFolder = TALNOREL_Path & "pfPhotoFolder"
        PfStringFolder = pfPhotoFolder & "\PfStringFolder"
        PfStringPath = PfStringFolder & "\" & PhotoIdx.ToString & ".png"

        '写真の表示方法
        Me.PictureBox4.SizeMode = PictureBoxSizeMode.Zoom

        'レジストリ操作
        frmSizeChange_RegistrySub("Get")

        'ツールストリップ
        tsSave.Enabled = False                                          '保存
        ' Save and restore stay disabled until the first edit, so an untouched photo cannot be
        ' marked as updated.
        TsOriginal.Enabled = False                                      '原画に戻す
        TsOriginalSave = False                                          'TsOriginalのEnabledの現在の状態を保存
        tsTextBox1.Enabled = False                                      '縮小拡大サイズ指定
        tsTextBox1.Text = ""                                            '縮小拡大サイズ指定
        ssLabel11.Text = ""                                             '原サイズ
        ssLabel12.Text = ""                                             '現サイズ
        ssLabel13.Text = ""                                             '拡大比率
        ssLabel3.Text = ""                                              'サイズ指定 
        sRitsu = 100                                                    '縮小拡大比率の初期値
        ' Fit-to-panel zoom, e.g. for a 1600×900 image in an 800×600 panel: min(50, 66.7) = 50%.
        pZoom = ZoomHiComp(SrcImage)                                    'マウスホイールズーム値(%)
        pZoomIni = pZoom                                                'マウスホイールズーム値（初期値）
        ssZoomHi.Text = "ズーム比：" & Math.Round(pZoom) & "%"               'メッセージ表示（現在のズーム値）
        ' WkImage and CurImage are the same object at first; the first resize or rotation gives
        ' WkImage a new Bitmap.
        WkImage = CurImage                                              '作業用画像レベル１（編集中の画像）を作業用画像レベル２にｺﾋﾟｰ
        ' False means the picture is centered inside Panel2 after sizing.
        Call SizeChangeAndDrawSub(False)                                '表示

    End Sub

    ''' <summary>
    ''' 外枠を描く
    ''' </summary>
    Public Sub frmSizeChange_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) _
        Handles MyBase.Paint
        ' The last argument differs between the form and the two status strips (3, 2, 1), so each
        ' surface is drawn with its own value.
        Call New TALNOREL_ClassLibrary.Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 3)
    End Sub

    ''' <summary>
    ''' StatusStrip1外枠を描く
    ''' </summary>
    Public Sub StatusStrip1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) _
        Handles StatusStrip1.Paint
        Call New TALNOREL_ClassLibrary.Gradation().ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 2)
    End Sub

    ''' <summary>
    ''' StatusStrip2外枠を描く
    ''' </summary>
    Public Sub StatusStrip2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) _
        Handles StatusStrip2.Paint
        Call New TALNOREL_ClassLibrary.Gradation().ControlGradation(StatusStrip2, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)
    End Sub


    ''' <summary>
    ''' Panel2の幅が変わる時の処理
    ''' </summary>
    Private Sub Panel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        'Form_Load完了後なら
        If loadSw Then
            ' Keeps the picture centered when the panel resizes. When the picture is larger than
            ' the panel the offset is negative, e.g. panel 800 and box 1000 give Left = -100.
            PictureBox4.Left = (Panel2.Width - PictureBox4.Width) / 2
            PictureBox4.Top = (Panel2.Height - PictureBox4.Height) / 2
        End If
    End Sub

    ''' <summary>
    ''' Form_Shown時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSizeChange_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Shown
        'ふぉとぶっくの写真の場合で、pfStringPath のxmlファイル が存在するばあい
        If PhotoType = 1 Then
            ' The notice appears only for photos of type 1, and only when the caller reported an
            ' XML file or the per-photo string PNG already exists. Setting loadSw afterwards
            ' enables resize re-centering.
            If XmlExistSw Or System.IO.File.Exists(PfStringPath) Then
                MessageBox.Show("この処理を行うと次の３種類の情報が取り消されます。" & vbNewLine & vbNewLine &
                            "①マウスホイール操作により拡大縮小した写真のサイズ" & vbNewLine &
                            "②マウスドラッグ操作により移動した写真の位置" & vbNewLine &
                            "③写真上に描画した文字列", "サイズ変更&回転", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        'Form_Shown完了
        loadSw = True
    End Sub

    ''' <summary>
    ''' フォームを閉じている時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmSizeChange_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'レジストリ操作
        frmSizeChange_RegistrySub("Save")

        '未更新チェック
        If Not picUpdate3 Then
            '未更新（または更新を破棄）をセットする
            If tsSave.Enabled Then
                ' Asked only when the user closes without saving while the save button is enabled,
                ' i.e. after an edit. Answering No cancels the close. The window bounds have
                ' already been written to the registry by then, even when the close is cancelled.
                Select Case MsgBox("更新されている可能性があります。保存せずに終了してもいいですか？", vbYesNo, "徒然Diary.NX")
                    Case vbNo
                        e.Cancel = True
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' キーダウン時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSizeChange_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'ESCキーを押す
        If e.KeyCode = Keys.Escape Then
            ' Goes through the same Closing handler, so Escape also gets the unsaved-changes
            ' prompt.
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' 押すことができるツールストリップの上にマウスがあるとき、カーソル形状をHANDにする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As System.EventArgs) _
    Handles tsSave.MouseEnter, tsExit.MouseEnter, tsLarge.MouseEnter, tsSmall.MouseEnter,
             tsSize.MouseEnter, TsOriginal.MouseEnter, tsRight90.MouseEnter, tsOnePoint.MouseEnter

        '所定の動作が可能な状態ならカーソル形状をHANDにする
        Me.Cursor = Cursors.Hand

    End Sub

    ''' <summary>
    ''' 押すことができるツールストリップの上からマウスを離れたら、カーソル形状をDefaultに戻す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As System.EventArgs) _
    Handles tsSave.MouseLeave, tsExit.MouseLeave, tsLarge.MouseLeave, tsSmall.MouseLeave,
             tsSize.MouseLeave, TsOriginal.MouseLeave, tsRight90.MouseLeave, tsOnePoint.MouseLeave

        '元に戻す
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' ToolStripの項目をクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles ToolStrip1.ItemClicked
        ' Dispatches on the item's Name string. Items not listed here, such as tsOnePoint or the
        ' text box, do nothing on click.
        Select Case e.ClickedItem.Name

            Case "tsExit"                                                       '終了
                Me.Close()
            Case "tsSave"                                                       '保存する
                picUpdate3 = True
                Me.Close()
            Case "tsSmall"                                                      '縮小
                Call mnSmallLargeSub(1)
            Case "tsLarge"                                                      '拡大
                Call mnSmallLargeSub(2)
            Case "tsSize"                                                       'サイズ指定
                Call mnToSizeFixSub()
            Case "tsRight90"                                                    '右へ90度回転
                Call mnkaitenSub(1)
            Case "TsOriginal"                                                   '原画に戻す
                Call mnOriginalSub()

        End Select

    End Sub

    ''' <summary>
    ''' サイズを縮小拡大する
    ''' </summary>
    ''' <param name="Idx">1:縮小,2:拡大</param>
    Private Sub mnSmallLargeSub(ByRef Idx As Integer)


        ' Each click moves the ratio 10 points within 30..200, e.g. 100 → 90 on shrink. At 30 a
        ' shrink leaves the ratio unchanged, and at 200 an enlarge does.
        Select Case Idx
            Case 1                                                              '縮小
                If sRitsu > 30 Then sRitsu = sRitsu - 10
            Case 2                                                              '拡大
                If sRitsu < 200 Then sRitsu = sRitsu + 10
        End Select

        ' Target size comes from CurImage, not from the current WkImage, e.g. 1000×800 at 90%
        ' gives 900×720.
        p1sw = CurImage.Width * (sRitsu / 100)
        p1sh = CurImage.Height * (sRitsu / 100)

        ' This Bitmap constructor resamples CurImage to exactly p1sw × p1sh pixels.
        WkImage = New Bitmap(CurImage, p1sw, p1sh)

        Call SizeChangeAndDrawSub(False)

        ' Disables the button that would push the ratio past its limit once that limit is reached.
        tsLarge.Enabled = IIf(sRitsu < 200, True, False)
        tsSmall.Enabled = IIf(sRitsu > 30, True, False)
        tsSave.Enabled = True
        TsOriginal.Enabled = True

    End Sub

    ''' <summary>
    ''' サイズを指定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnToSizeFixSub()

        'サイズ指定テキストボックスが不能な時
        If Not tsTextBox1.Enabled Then

            '保存を不能にする
            tsSave.Enabled = False

            '終了を不能にする
            tsExit.Enabled = False

            '縮小を不能にする
            tsSmall.Enabled = False

            '拡大を不能にする
            tsLarge.Enabled = False

            '右へ90度回転を不能にする
            tsRight90.Enabled = False

            'TsOriginalのEnabledの現在の状態を保存
            TsOriginalSave = TsOriginal.Enabled

            '原画に戻すを不能にする
            TsOriginal.Enabled = False

            '特定サイズ指定のツールチップ表示
            tsSize.ToolTipText = "サイズ指定不可に戻す"

            '特定サイズ指定を可能にする
            tsTextBox1.Enabled = True

            '特定サイズ指定の初期値として長い方の辺を設定
            tsTextBox1.Text = IIf(CurImage.Width > CurImage.Height, CStr(CurImage.Width), CStr(CurImage.Height))

            ' While this mode is active, every toolbar action except tsSize is disabled, so the
            ' only ways out are Enter in the text box or pressing tsSize again.
            ssLabel3.Text = "サイズをキーボードから入力後、Enterキーを押して下さい"

            ' The box starts with the longer side of CurImage, so pressing Enter at once keeps the
            ' ratio at 100%.
            tsTextBox1.Focus()

        Else

            '保存を可能にする
            tsSave.Enabled = True

            '終了を可能にする
            tsExit.Enabled = True

            '縮小を可能にする
            tsSmall.Enabled = True

            '拡大を可能にする
            tsLarge.Enabled = True

            '右へ90度回転を可能にする
            tsRight90.Enabled = True

            '原画に戻すを可能にする
            TsOriginal.Enabled = TsOriginalSave

            '特定サイズ指定のツールチップ表示
            tsSize.ToolTipText = "縮小拡大サイズを指定"

            '特定サイズ指定を不能にする
            tsTextBox1.Enabled = False

            '特定サイズ指定の初期値として長い方の辺を設定クリア
            tsTextBox1.Text = ""

            ' Leaving the mode restores the buttons; TsOriginal gets back the state saved when the
            ' mode began, not simply True.
            ssLabel3.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' 数字以外のものが入らないようにする
    ''' </summary>
    Private Sub tsTextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
    Handles tsTextBox1.KeyPress
        ' Backspace passes. Any other key outside '0'..'9', including other control keys, is
        ' swallowed.
        If CStr(e.KeyChar) <> vbBack Then
            ' Char comparison is by code point, so only the ten ASCII digits get through.
            If e.KeyChar < "0"c Or e.KeyChar > "9"c Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 指定されたピクセル数を比率に変換して画像を縮小拡大
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tsTextBox1.KeyDown

        'キーボードが[Enter]の時
        If e.KeyCode = Keys.Enter Then

            '数値でないとき
            If Not IsNumeric(tsTextBox1.Text) Then
                ' Empty text is not numeric and ends here. The mode stays active so the user can
                ' type again.
                MsgBox("サイズが不適切です", vbCritical, "徒然Diary.NX")
                Exit Sub
            End If

            '比率を計算
            sRitsu = IIf(CurImage.Width > CurImage.Height,
                            tsTextBox1.Text / CurImage.Width * 100,
                            tsTextBox1.Text / CurImage.Height * 100)

            '失当なサイズのとき
            If sRitsu < 30 Or sRitsu > 200 Then
                ' Ratio = typed value / longer side × 100, e.g. 600 for a 1200×800 image gives
                ' 50%. For that image only 360..2400 pixels are accepted. A square image uses its
                ' height, which gives the same ratio.
                MsgBox("サイズが不適切です", vbCritical, "徒然Diary.NX")
                Exit Sub
            End If

            '拡大縮小後の縦横幅
            p1sw = CurImage.Width * (sRitsu / 100)
            ' After a valid size the toolbar is restored the same way as leaving the mode through
            ' tsSize in mnToSizeFixSub.
            p1sh = CurImage.Height * (sRitsu / 100)

            '作業用画像レベル２に作業用画像レベル１を縮小拡大して代入
            WkImage = New Bitmap(CurImage, p1sw, p1sh)

            '表示
            Call SizeChangeAndDrawSub(False)

            ssLabel3.Text = "Enterキーを押すとサイズが確定します"

            '保存を可能にする
            tsSave.Enabled = True

            '終了を可能にする
            tsExit.Enabled = True

            '縮小を可能にする
            tsSmall.Enabled = True

            '拡大を可能にする
            tsLarge.Enabled = True

            '右へ90度回転を可能にする
            tsRight90.Enabled = True

            '原画に戻すを可能にする
            TsOriginal.Enabled = TsOriginalSave

            '特定サイズ指定のツールチップ表示
            tsSize.ToolTipText = "縮小拡大サイズを指定"

            '特定サイズ指定を不能にする
            tsTextBox1.Enabled = False

            '特定サイズ指定の初期値として長い方の辺を設定クリア
            tsTextBox1.Text = ""

            ssLabel3.Text = ""


        End If

    End Sub

    ''' <summary>
    ''' 右へ90度回転する
    ''' </summary>
    Private Sub mnkaitenSub(ByRef Index As Integer)

        ' RotateFlip rotates CurImage in place, so each click adds 90° to all later resizes and to
        ' the result.
        CurImage.RotateFlip(RotateFlipType.Rotate90FlipNone)

        'lkup(CurImage).回転させたwidthとheightからpw1,ph1を求める
        p1sw = CurImage.Width * (sRitsu / 100)
        ' Width and height swap after rotation, so the size at the current ratio is worked out
        ' again, e.g. 1000×800 at 50% becomes 400×500.
        p1sh = CurImage.Height * (sRitsu / 100)

        'lkup(WkImage)に(CurImage,pw1,ph1)を代入
        WkImage = New Bitmap(CurImage, p1sw, p1sh)

        'ズーム値
        pZoom = ZoomHiComp(WkImage)

        ' The zoom is fitted again for the new aspect, so any manual wheel zoom is replaced by the
        ' fit value.
        ssZoomHi.Text = "ズーム比：" & Math.Round(pZoom) & "%"               'メッセージ表示（現在のズーム値）

        Call SizeChangeAndDrawSub(False)

        tsSave.Enabled = True
        TsOriginal.Enabled = True

    End Sub

    ''' <summary>
    ''' 原画に戻す
    ''' </summary>
    Private Sub mnOriginalSub()

        '縮小拡大比率の初期値
        sRitsu = 100

        'マウスホイールズーム値(初期値)
        pZoom = pZoomIni

        '現在の作業用画像を原画にコピー
        CurImage = New Bitmap(SrcImage)
        ' WkImage points to SrcImage itself, so the displayed and returned image is the original
        ' object until the next edit. CurImage gets a new copy so that later rotations cannot
        ' change SrcImage.
        WkImage = SrcImage

        '表示（位置調整無しの表示）
        Call SizeChangeAndDrawSub(False)

        '保存を不能にする
        tsSave.Enabled = False

        '原画に戻すを不能にする
        TsOriginal.Enabled = False

    End Sub

    ''' <summary>
    ''' 現在のPictureBoxにイメージを表示したときのズーム値を求める
    ''' </summary>
    ''' <param name="img"></param>
    ''' <remarks></remarks>
    Private Function ZoomHiComp(ByVal img As Image) As Double

        'imgの幅と高さが両方ともPanel2より小さい時
        If img.Width < Panel2.Width AndAlso
            img.Height < Panel2.Height Then

            'Pictureboxの幅と高さでimgを表示するので、ズームは100%
            Return 100

        Else

            '横方向表示倍率
            Dim bairitsu1 As Single = Panel2.Width / img.Width * 100

            '縦方向表示倍率
            Dim bairitsu2 As Single = Panel2.Height / img.Height * 100

            'imgはアスペクト比が保たれ、width,height両値ともにPanel2からはみ出ない
            Return IIf(bairitsu1 < bairitsu2, bairitsu1, bairitsu2)

        End If

    End Function

    ''' <summary>
    ''' サイズ変更と表示
    ''' </summary>
    ''' <param name="TrueFalse">ドラッグ中呼び出しの時、True</param>
    Private Sub SizeChangeAndDrawSub(ByVal TrueFalse As Boolean)

        '作業用イメージlkup(WkImage)をpZoom比率にしたサイズをPictureBoxに設定
        PictureBox4.Width = WkImage.Width * (pZoom / 100)
        ' The PictureBox is in Zoom mode, so its size sets the on-screen scale, e.g. a 900×720
        ' image at pZoom 50 gives a 450×360 box.
        PictureBox4.Height = WkImage.Height * (pZoom / 100)
        PictureBox4.Image = WkImage

        'ドラッグ中の呼び出しでないなら、位置調整
        If Not TrueFalse Then
            ' Skipped during wheel zoom, which positions the picture itself after this call
            ' returns.
            PictureBox4.Left = (Panel2.Width - PictureBox4.Width) / 2
            PictureBox4.Top = (Panel2.Height - PictureBox4.Height) / 2
        End If

        ' The original size is always SrcImage's pixel size; the current size is what imageLink
        ' would return.
        ssLabel11.Text = " 原ｻｲｽﾞ " & SrcImage.Width & "×" & SrcImage.Height
        ssLabel12.Text = " 現ｻｲｽﾞ " & WkImage.Width & "×" & WkImage.Height
        ' Int truncates, so a typed ratio of 57.9 shows as 57%.
        ssLabel13.Text = " 拡大縮小率 " & Int(sRitsu) & "%"                              'メッセージ表示（サイズ）

    End Sub

    ''' <summary>
    ''' MouseEnter時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsOnepoint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsOnePoint.MouseEnter
        '画像の変更
        tsOnePoint.Image = My.Resources.OnePointOrange

        'ヘルプフォームオブジェクトの生成
        fmHelp = New frmHelp

        'Valueに情報を与える
        fmHelp.syoriLink = 9

        'ヘルプフォームの表示
        fmHelp.Show()
    End Sub

    ''' <summary>
    ''' MouseLeave時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsOnePoint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsOnePoint.MouseLeave
        '画像の変更
        tsOnePoint.Image = My.Resources.OnePointWhite

        'ヘルプフォームオブジェクトの開放
        fmHelp.Dispose()
        fmHelp = Nothing
    End Sub

    ''' <summary>
    ''' レジストリ操作
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmSizeChange_RegistrySub(ByRef Syori As String)

        '処理別
        Select Case Syori

            '取得時
            Case "Get"

                '前回のwindowStateをセット
                Dim intGetTmp As Integer
                ' Falls back to the current state when nothing is stored. The stored string
                ' converts back to a FormWindowState through its numeric value.
                intGetTmp = GetSetting("TorbeRa.NP", "PhotoSizeChange", "wState", CStr(WindowState))

                'windowStateをセット
                WindowState = intGetTmp

                ' Bounds are restored only when the saved state is 0 (Normal). Bounds saved while
                ' the window was minimized or maximized are therefore never applied.
                If intGetTmp = 0 Then

                    '前回のMeのLeftをセット
                    Left = GetSetting("TorbeRa.NP", "PhotoSizeChange", "meLeft", CStr(DirectCast(Me, Form).Left))

                    '前回のMeのTopをセット
                    Top = GetSetting("TorbeRa.NP", "PhotoSizeChange", "meTop", CStr(Top))

                    '前回のMeのWidthをセット
                    Width = GetSetting("TorbeRa.NP", "PhotoSizeChange", "meWidth", CStr(Width))

                    '前回のMeのHeightをセット
                    Height = GetSetting("TorbeRa.NP", "PhotoSizeChange", "meHeight", CStr(Height))

                End If

                'windowStateをセット
                WindowState = intGetTmp

                '保存時
            Case "Save"

                ' Writes the state and bounds as they are when the form closes; Get uses the
                ' bounds only if this state is Normal.
                SaveSetting("TorbeRa.NP", "PhotoSizeChange", "wState", CStr(WindowState))
                SaveSetting("TorbeRa.NP", "PhotoSizeChange", "meLeft", CStr(DirectCast(Me, Form).Left))
                SaveSetting("TorbeRa.NP", "PhotoSizeChange", "meTop", CStr(Top))
                SaveSetting("TorbeRa.NP", "PhotoSizeChange", "meWidth", CStr(Width))
                SaveSetting("TorbeRa.NP", "PhotoSizeChange", "meHeight", CStr(Height))
        End Select
    End Sub

    ''' <summary>
    ''' MouseDown時、ドラック始点セット
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        'sender を PictureBox にキャスト
        Dim picBox As PictureBox = DirectCast(sender, PictureBox)

        'ドラック始点クリア
        StartPoint = System.Drawing.Point.Empty

        '左ボタンクリック時で、カーソル形状が所定のDefaltであったなら
        If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso
            Me.Cursor = Cursors.Default Then

            'width,heightのうち少なくともどちらか一方が、フォームの物より大きいなら
            If picBox.Width > picBox.Parent.Width OrElse
                picBox.Height > picBox.Parent.Height Then

                'ドラック始点にｸﾘｯｸされたカーソルの位置を入れる
                StartPoint = New Point(e.X, e.Y)

                'Cursor は HAND
                Me.Cursor = Cursors.Hand

            End If
        End If
    End Sub

    ''' <summary>
    ''' MouseMove時、ドラッグで移動し、端を越えないようにスナップする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        'sender を PictureBox にキャスト
        Dim picBox As PictureBox = DirectCast(sender, PictureBox)

        'ドラックされている時
        If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso
            StartPoint <> System.Drawing.Point.Empty Then

            '移動点 = 親コントロール上のカーソル座標-ドラック始点
            Dim p2 As Point = picBox.Parent.PointToClient(System.Windows.Forms.Cursor.Position) - CType(StartPoint, Size)

            'PictureBox4:左上移動点は親の左上座標(0,0)を越さなければ更新
            'PictureBox4:右下移動点は親の右下座標より小さければ更新
            '_____________________________________________________________________
            'width(x)
            If picBox.Width > picBox.Parent.Width Then
                ' The drag target is limited to [parent width − box width, 0], e.g. parent 800 and
                ' box 1000 allow Left from -200 to 0. A target of 50 becomes 0 and -250 becomes
                ' -200. An axis moves only while the picture is wider than the parent on that
                ' axis.
                If p2.X > 0 Then
                    picBox.Left = 0
                ElseIf p2.X + picBox.Width < picBox.Parent.Width Then
                    picBox.Left = picBox.Parent.Width - picBox.Width
                Else
                    picBox.Left = p2.X
                End If
            End If

            'height(y)
            If picBox.Height > picBox.Parent.Height Then
                'PictureBox4:左上点は親の左上座標(0,0)を越さなければ更新
                If p2.Y >= 0 Then
                    ' Same limit vertically: a target above 0 pins the top edge, and one that
                    ' would lift the bottom edge above the parent's bottom pins the bottom edge.
                    picBox.Top = 0
                    'PictureBox4:右下点は親の右下座標より小さければ更新
                ElseIf p2.Y + picBox.Height <= picBox.Parent.Height Then
                    picBox.Top = picBox.Parent.Height - picBox.Height
                Else
                    picBox.Top = p2.Y
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' MouseUp時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        'カーソル形状を所定のDefaultに戻す
        Me.Cursor = Cursors.Default
        'ドラック始点クリア
        StartPoint = System.Drawing.Point.Empty
    End Sub

    ''' <summary>
    ''' マウスホイール発生時のズーム
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PictureBox4_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles PictureBox4.MouseWheel
        'ズームアップ
        If e.Delta > 0 Then
            ' Each notch up adds 3 zoom points, with no upper limit checked here.
            pZoom = pZoom + 3                                               '倍率アップ
            ssZoomHi.Text = "ズーム比：" & Math.Round(pZoom) & "%"               'メッセージ表示（現在のズーム値）

            ' The old box size is kept so the growth can be split evenly on both sides; growing
            ' from 900 to 930 wide moves Left 15 to the left, which keeps the center in place.
            Dim ipw1 As Integer = PictureBox4.Width
            Dim iph1 As Integer = PictureBox4.Height

            Call SizeChangeAndDrawSub(True)                                '表示（位置調整なし）

            PictureBox4.Left = PictureBox4.Left - (PictureBox4.Width - ipw1) / 2
            PictureBox4.Top = PictureBox4.Top - (PictureBox4.Height - iph1) / 2

        End If

        'ズームダウン
        If e.Delta < 0 Then
            ' The check comes before the subtraction, so zoom can still drop from 10 to 7; the
            ' next notch down is ignored.
            If pZoom < 10 Then Exit Sub                                     '10%より小さくはしない
            pZoom = pZoom - 3                                               '倍率ダウン
            ssZoomHi.Text = "ズーム比：" & Math.Round(pZoom) & "%"             'メッセージ表示（現在のズーム値）

            Dim ipw1 As Integer = PictureBox4.Width
            Dim iph1 As Integer = PictureBox4.Height

            Call SizeChangeAndDrawSub(True)                                '表示（位置調整なし）

            'ドラッグで移動場所確定後にマウスホイールでズームした場合の誤差修正
            Dim ipl As Integer = PictureBox4.Left + (ipw1 - PictureBox4.Width) / 2
            ' ipl is the left edge after shrinking around the old center. The checks that follow
            ' recenter a box that now fits, pin the left edge at 0, keep ipl while the right edge
            ' still reaches Panel2.Right, and otherwise align the right edge with Panel2's width.
            Dim ipr As Integer = ipl + PictureBox4.Width

            If PictureBox4.Width <= Panel2.Width Then
                PictureBox4.Left = (Panel2.Width - PictureBox4.Width) / 2
            ElseIf ipl >= 0 Then
                PictureBox4.Left = 0
            ElseIf ipr >= Panel2.Right Then
                PictureBox4.Left = ipl
            Else
                PictureBox4.Left = Panel2.Width - PictureBox4.Width
            End If

            ' The vertical axis follows the same four cases as the horizontal one, using
            ' Panel2.Height and Panel2.Bottom.
            Dim ipt As Integer = PictureBox4.Top + (iph1 - PictureBox4.Height) / 2
            Dim ipb As Integer = ipt + PictureBox4.Height

            If PictureBox4.Height <= Panel2.Height Then
                PictureBox4.Top = (Panel2.Height - PictureBox4.Height) / 2
            ElseIf ipt >= 0 Then
                PictureBox4.Top = 0
            ElseIf ipb >= Panel2.Bottom Then
                PictureBox4.Top = ipt
            Else
                PictureBox4.Top = Panel2.Height - PictureBox4.Height
            End If

            ' Forces an immediate repaint so each wheel notch shows before the next one is
            ' processed.
            PictureBox4.Invalidate()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' ToolStripのMouseEnter時のツールチップ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As System.EventArgs) _
        Handles tsExit.MouseEnter, tsSave.MouseEnter, tsSmall.MouseEnter, tsLarge.MouseEnter,
                tsSize.MouseEnter, TsOriginal.MouseEnter, tsRight90.MouseEnter

        ' Clears the item's own tooltip text so only the balloon set on ToolStrip1 below is shown.
        ' sender is late-bound here, so the item must expose ToolTipText and Name at run time.
        sender.tooltiptext = ""

        'その場合のディレイ        
        ToolTip1.AutoPopDelay = 2000

        'バルーン表示
        ToolTip1.IsBalloon = True

        ' The balloon is attached to the whole strip and chosen by item name. Any movement over
        ' the strip clears the text again through ToolStrip1_MouseMove.
        Select Case sender.name
            Case "tsExit"                                                       '終了
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsSave"                                                       '保存する
                ToolTip1.SetToolTip(ToolStrip1, "保存してウィンドウを閉じる")
            Case "tsSmall"                                                      '縮小
                ToolTip1.SetToolTip(ToolStrip1, "写真のサイズを10%縮小する")
            Case "tsLarge"                                                      '拡大
                ToolTip1.SetToolTip(ToolStrip1, "写真のサイズを10%拡大する")
            Case "tsSize"                                                       'サイズ指定
                ToolTip1.SetToolTip(ToolStrip1, "写真のサイズをPixel単位で指定できるようにする")
            Case "TsOriginal"                                                   '原画に戻す
                ToolTip1.SetToolTip(ToolStrip1, "変更前の写真に戻す")
            Case "tsRight90"
                ToolTip1.SetToolTip(ToolStrip1, "写真を右へ90度回転する")
        End Select
    End Sub

    ''' <summary>
    ''' ToolStripMouseMove時、tooltiptextを消す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStrip1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles ToolStrip1.MouseMove
        ' Clears the strip-level text each time the mouse moves over ToolStrip1.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    ''' <summary>
    ''' ツールチップポップアップ前
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        'サイズを任意サイズにする
        e.ToolTipSize = New Size(500, 50)
    End Sub

End Class
