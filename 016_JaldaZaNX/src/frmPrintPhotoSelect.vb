' Builds a scrollable grid of photo thumbnails for every day from the print form's start date to
' its end date and lets the user tick the photos to print. Shown does the loading: it creates one
' date label per day that has photos, then one checkbox and picture box per thumbnail, and fills
' the shared ImageSave, ImageDate, ImageName, ImageComment and ImageCheck arrays at the same index
' as each box. Resize re-lays the existing controls from the per-day counts in picMaisu, and the
' mouse handlers show a full-size preview panel. The OK button copies the tick states into
' ImageCheck, while Close empties the shared arrays.
Imports System.Drawing.Drawing2D

Public Class frmPrintPhotoSelect
    ''' <summary>
    ''' Stays False until Shown has built every control, so Resize and the preview handler do
    ''' nothing while the arrays are still being filled.
    ''' </summary>
    Dim LoadSw As Boolean = False
    '   起動時及びリサイズ時読み込み準備
    Dim startDate As Date = "2007/6/1"     '初期値：読み込み開始日  
    ''' <summary>
    ''' These initial values are always replaced in Load by the print form's two date pickers.
    ''' </summary>
    Dim endDate As Date = "2007/10/30"     '初期値：読み込み終了日
    Dim curDate As Date     '現在処理している日付

    ' 写真に関する変数
    Dim tempImage As Image  '一時的にイメージを保存
    ''' <summary>
    ''' Filled by the photo reader for the current day; only the first picKensu entries of the four
    ''' arrays below are valid for that day.
    ''' </summary>
    Dim picKensu As Integer     '当日の記念写真数　
    Dim picFileName(PicMaxKensu - 1) As String      '記念写真ファイル名　
    Dim picImage(PicMaxKensu - 1) As Image  '記念写真イメージ
    Dim picThumbs(PicMaxKensu - 1) As Image     '記念写真縮小イメージ
    Dim picComment(PicMaxKensu - 1) As String       '記念写真のコメント

    ''' <summary>
    ''' Next free slot in SelBox, PicBox and the shared Image* arrays; after loading it equals the
    ''' number of thumbnails shown.
    ''' </summary>
    Dim picBoxIdx As Integer        'ピクチャーボックスインデクス

    ''' <summary>
    ''' Number of date labels created so far; picMaisu and DateLabel both have lCtr entries.
    ''' </summary>
    Dim lCtr As Integer         '日付の処理回数
    ''' <summary>
    ''' Current grid row; each row is vHeight pixels tall, and both Shown and Resize advance it.
    ''' </summary>
    Dim vCtr As Integer         '縦の処理回数
    Dim DateLabel() As Label        '日付に関する変数
    Dim SelBox() As CheckBox        'チェックボックスインスタンス　
    Dim PicBox() As PictureBox      'ピクチャーボックスインスタンス
    Dim picMaisu() As Integer       'その日の写真の枚数
    ''' <summary>
    ''' Thumbnails per row, derived from the panel width in Load and again on every resize.
    ''' </summary>
    Dim xKensu As Integer

    ''' <summary>
    ''' Row pitch: a box in row r is placed at Top = 60 * r, and a date label at 60 * r + 10.
    ''' </summary>
    Const vHeight As Integer = 60       'サムネイル領域の縦サイズ
    ''' <summary>
    ''' Column pitch is hWidth plus a 10-pixel gap, so a checkbox in column c sits at Left = 80 +
    ''' 100 * c.
    ''' </summary>
    Const hWidth As Integer = 90        'サムネイル領域の横サイズ
    Const PicBoxInitHeight As Integer = 50      'ピクチャーボックス初期高さ
    Const PicBoxInitWidth As Integer = 75       'ピクチャーボックス初期幅

    Private Sub frmPrintPhotoSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Reparenting onto PictureBox2 makes these controls draw over the gradient it paints
        ' instead of over the form background.
        Label1.Parent = PictureBox2
        PictureBox1.Parent = PictureBox2
        MinimizeBox = False                                                 '最小化ボタンの無効化
        MaximizeBox = False                                                 '最大化ボタンの無効化
        Call RegistrySub("Get")                                             '共通レジストリ処理
        Me.BackColor = BaseMiddleColor2

        startDate = fmPrint.DateTimePicker1.Value                           '読み込み開始日
        endDate = fmPrint.DateTimePicker2.Value                             '読み込み終了日
        ' All selection controls stay disabled until Shown has finished loading; Close is enabled
        ' only at the end of the load.
        OkBtn.Enabled = False                                               '決定ボタンの無効化
        closeBtn.Enabled = False                                            '閉じるボタンの無効化
        allClearBtn.Enabled = False                                         '選択解除ボタンの無効化
        Panel1.Enabled = False                                              '写真選択パネルの無効化
        ssLabel1.Text = ""                                                  '写真枚数ラベル初期化
        ssLabel2.Text = ""                                                  '選択数ラベル初期化

        '   写真プレビューパネル初期処理
        Panel3.Parent = Me
        Panel3.BackColor = BaseMiddleColor2
        Panel3.Visible = False                                              'ラベルの表示部分の非表示
        Label5.Text = ""                                                    'ラベルの初期化　
        Label6.Text = ""                                                    'ラベルの初期化　

        '   横縦処理個数計算部
        xKensu = (Panel1.Width - 80 - 20) / (hWidth + 11)       '横処理数計算
    End Sub

    Private Sub frmPrintPhotoSelect_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' The panel is hidden while hundreds of controls are added, so it is not repainted after
        ' every single addition.
        Panel1.Visible = False                                              '写真パネルの見えないようにする
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor                                 'カーソルを待機状態にする

        curDate = startDate                                                 'カレンとの日付を初日に初期化
        picBoxIdx = 0                                                       'ピクチャーボックスの番号初期化
        lCtr = 0                                                            '横向きの処理数　
        vCtr = 0                                                            '縦向きの処理数

        ' Walks day by day, including endDate itself; a day whose folder yyyyMMdd does not exist
        ' under ImageFolder adds no label and no row.
        While curDate <= endDate
            '   ステータスバーに読み込み中の表示
            ssLabel1.Text = curDate.ToString("yyyy/MM/dd") & "の記念写真を読み込み中です"
            Application.DoEvents()

            '   当日写真ありの場合の処理
            If IO.Directory.Exists(ImageFolder & curDate.ToString("yyyyMMdd")) = True Then
                Dim readAndDisp2 As New TRZR_ClassLibrary.PictureReadAndDisp2
                '   対象日付の写真読み込み処理
                Call readAndDisp2.PictureReadAndDisp2(picKensu, picFileName, picImage, picThumbs, picComment, _
                                                       curDate.ToString("yyyyMMdd"), ImageFolder, ThumbsFolder)    '写真読み込み
                ' A date label and a picMaisu slot are created only when the day actually has
                ' photos, so label index aa and picMaisu(aa) always refer to the same day.
                If picKensu > 0 Then
                    ReDim Preserve picMaisu(lCtr)                               '横処理回数ごとの写真枚数配列再定義
                    picMaisu(lCtr) = 0
                    Call DateLabelReadySub()                                    '日付ラベル作成サブルーチン
                    lCtr += 1                                                   '横向き処理回数加算
                    For ii As Integer = 0 To picKensu - 1
                        ' Photos without a thumbnail get no box and no shared-array slot, so
                        ' picBoxIdx can be smaller than the total number of files read.
                        If picThumbs(ii) IsNot Nothing Then                     'ビットマップが作成されている場合は
                            Call PicAreaReadySub()                              'チェックボックス、写真ピクチャーボックス作成サブルーチン
                            Dim photoSizeFit As New TRZR_ClassLibrary.PhotoSizeFit
                            ' PhotoSizeFit sizes the new box to fit the thumbnail inside 75 x 50
                            ' before it is positioned.
                            Call photoSizeFit.PhotoSizeFit(picThumbs(ii), PicBox(picBoxIdx), PicBoxInitWidth, PicBoxInitHeight)
                            ' The day's running count is passed as the position within the day, so
                            ' the column is count Mod xKensu and a new row starts at each multiple
                            ' of xKensu.
                            Call ThumbsPositioningSub(picMaisu(lCtr - 1))       '写真のサムネイルの位置決めサブルーチン
                            PicBox(picBoxIdx).Image = picThumbs(ii)
                            SelBox(picBoxIdx).Visible = True
                            PicBox(picBoxIdx).Visible = True

                            'レジスト時に使用する共有変数にデータをセットする
                            ImageCheck(picBoxIdx) = False           'レジストに使用する変数を初期化
                            ImageSave(picBoxIdx) = picImage(ii)
                            ImageDate(picBoxIdx) = curDate
                            ImageName(picBoxIdx) = picFileName(ii)
                            ImageComment(picBoxIdx) = picComment(ii)
                            ' Advances only for photos that got a box, so the resize pass, which walks the
                            ' picMaisu counts, reaches the same indexes.
                            picMaisu(lCtr - 1) += 1
                            picBoxIdx += 1
                        End If
                    Next
                    ' Moves to a fresh row after each day, so the next date label never shares a
                    ' row with the previous day's photos.
                    vCtr += 1            '縦処理回数加算
                End If
            End If

            curDate = curDate.AddDays(1)                                        '処理日付を一日加算
        End While

        closeBtn.Enabled = True
        Cursor.Current = Cursors.Default
        Panel1.Visible = True
        ' When no thumbnail at all was created the form closes straight away, which also runs the
        ' Closing handler that saves the window settings.
        If picBoxIdx > 0 Then
            ' Scrolling to the last box lets the panel work out its scroll range for the whole
            ' grid; the scroll position is then reset to the origin below.
            Panel1.ScrollControlIntoView(PicBox(picBoxIdx - 1))
            Panel1.Enabled = True
            ssLabel1.Text = "写真は" & picBoxIdx & "枚です"
            MaximizeBox = True                                         '写真が有れば最大化ボタンを有効にする
        Else
            ssLabel1.Text = ""
            MsgBox("指定した範囲に記念写真は存在しませんでした", MsgBoxStyle.Information, "徒然Diary.NX")
            Call Me.Close()
        End If

        Panel1.AutoScrollPosition = New System.Drawing.Point(0, 0)
        ' Set only after every array and control exists; from here on Resize and MouseEnter act.
        LoadSw = True
    End Sub

    ' グラディエーション描画
    Private Sub PictureBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        Call DrawGradationSub(PictureBox2, e.Graphics, BaseMiddleColor, BaseLightColor)
    End Sub

    '***********************************************************************
    '   リサイズ時の動作用サブルーチン
    '***********************************************************************
    Private Sub frmPrintPhotoSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If LoadSw = True Then
            ' Scrolling to the origin first matters because control locations inside an
            ' auto-scroll panel are relative to the visible area, so new positions must be set
            ' while unscrolled.
            Panel1.AutoScrollPosition = New System.Drawing.Point(0, 0)  '自動スクロールの原点をスクロールの原点へ
            Application.DoEvents()

            '***************************************************************************
            '   前回から移してきた処理
            '***************************************************************************
            '   横縦サイズ再計算
            xKensu = (Panel1.Width - 80 - 20) / (hWidth + 11)       '横処理数計算

            Panel1.Visible = False                                  '写真パネルの見えないようにする

            '   必要な初期化
            picBoxIdx = 0                                           'ピクチャーボックスの番号初期化
            lCtr = 0                                                '横向きの処理数　
            vCtr = 0                                                '縦向きの処理数

            ' Replays the load layout without creating anything: DateLabel and picMaisu are walked
            ' in step, and picBoxIdx is advanced in the same order the boxes were created.
            For aa As Integer = 0 To DateLabel.GetUpperBound(0)
                picKensu = picMaisu(aa)

                '   日付ラベルの高さ決定
                DateLabel(aa).Location = New Point(0, vCtr * vHeight + 10)

                '   写真の処理
                For ii As Integer = 0 To picKensu - 1
                    ' Passing ii reproduces the day-relative position used during loading, so row
                    ' breaks fall at the same multiples of xKensu.
                    Call ThumbsPositioningSub(ii)                       '写真のサムネイルの位置決めサブルーチン
                    picBoxIdx += 1                                      'ピクチャーボックスインデクスの加算
                Next
                Application.DoEvents()

                vCtr += 1                                               '縦向き処理数の加算
            Next

            '   スクロールと可視化部分
            Panel1.AutoScrollPosition = New System.Drawing.Point(0, 0)  '自動スクロールの原点をスクロールの原点へ
            Panel1.Visible = True                                       '写真パネルの見えるようにする
            Me.Invalidate()
        End If

    End Sub
    Private Sub frmPrintPhotoSelect_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Runs on every close path, including OK, Close and the automatic close when nothing was
        ' found.
        Call RegistrySub("Save")            '共通レジストリ処理
    End Sub

    '   閉じる　→　ボタン
    Private Sub closeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeBtn.Click
        ' OK is enabled only while at least one box is ticked, so the confirmation appears only
        ' when there is a selection to lose.
        If OkBtn.Enabled = True Then                '途中で止める場合の確認ダイアログ
            Dim ret = MsgBox("選択を無視しても宜しいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然Diary.NX")
            If ret = MsgBoxResult.No Then Exit Sub
        End If
        ' Emptying the shared arrays and setting the count to 0 tells the calling form that
        ' nothing was chosen.
        ImageCheck = Nothing                        'レジストする場合に使用する変数の解放
        ImageSave = Nothing                         'レジストする場合に使用する変数の解放
        ImageDate = Nothing                         'レジストする場合に使用する変数の解放
        ImageName = Nothing                         'レジストする場合に使用する変数の解放
        ImageComment = Nothing                      'レジストする場合に使用する変数の解放
        ImageKensu = 0                              'レジストする場合に使用する変数の解放
        Call Me.Close()
    End Sub

    '   決定   →　ボタン
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        ' ImageCheck was grown alongside SelBox, so each index copies the tick of the matching
        ' photo.
        For ii As Integer = 0 To SelBox.GetUpperBound(0)
            ImageCheck(ii) = SelBox(ii).Checked
        Next
        Call Me.Close()
    End Sub

    '   選択をクリア　→　ボタン
    Private Sub allClearBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allClearBtn.Click
        ' Each uncheck raises Selbox_CheckedChanged, which recounts each time; the lines below
        ' then set the same final state directly.
        For ii As Integer = 0 To SelBox.GetUpperBound(0)
            SelBox(ii).Checked = False
        Next
        ImageKensu = 0
        ssLabel2.Text = ""
        allClearBtn.Enabled = False
        OkBtn.Enabled = False
    End Sub

    '   チェックボックスの状態が変化したときの処理
    Private Sub Selbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        '   チェックされている件数をサマリー
        ImageKensu = 0
        ' Recounts every box on each change instead of adding or subtracting one, so the count
        ' stays right whatever sequence of changes occurs.
        For ii As Integer = 0 To SelBox.GetUpperBound(0)
            If SelBox(ii).Checked = True Then
                ImageKensu += 1
            End If
        Next

        '   選択件数の表示と選択解除ボタンと決定ボタンの処理
        If ImageKensu > 0 Then
            ssLabel2.Text = ImageKensu & "件を選択しました"
            allClearBtn.Enabled = True
            OkBtn.Enabled = True
        Else
            ssLabel2.Text = ""
            allClearBtn.Enabled = False
            OkBtn.Enabled = False
        End If
    End Sub

    Private Sub DateLabelReadySub()
        ' Grows the arrays by one element, keeping earlier labels; lCtr is the index of the new
        ' label.
        ReDim Preserve DateLabel(lCtr)                          'ラベル配列を再定義する
        DateLabel(lCtr) = New Label
        DateLabel(lCtr).Name = "DateLabel_" & curDate.ToString("yyyyMMdd")
        DateLabel(lCtr).BorderStyle = BorderStyle.None
        DateLabel(lCtr).AutoSize = True
        DateLabel(lCtr).Font = New Font("メイリオ", 9)
        DateLabel(lCtr).Text = curDate.ToString("yyyy/MM/dd")
        Panel1.Controls.Add(DateLabel(lCtr))
        ' Placed at the current row plus 10 pixels, so it lines up with the first row of that
        ' day's thumbnails.
        DateLabel(lCtr).Location = New Point(0, vCtr * vHeight + 10)    '日付表示があるので　位置決定だけ取り出し
    End Sub

    Private Sub PicAreaReadySub()
        '   チェックボックスパネル
        ReDim Preserve SelBox(picBoxIdx)                        'チェックボックス配列を再定義する
        SelBox(picBoxIdx) = New CheckBox
        ' The four-digit suffix is the box index; the preview handler reads the matching PicBox
        ' suffix back to find the photo's shared-array entries.
        SelBox(picBoxIdx).Name = "SelBox_" & picBoxIdx.ToString("0000")
        SelBox(picBoxIdx).AutoSize = True
        SelBox(picBoxIdx).Text = ""
        SelBox(picBoxIdx).Visible = False
        Panel1.Controls.Add(SelBox(picBoxIdx))
        ' One shared handler serves every checkbox, and it recounts all of them.
        AddHandler SelBox(picBoxIdx).CheckedChanged, AddressOf Selbox_CheckedChanged

        '   写真表示ボックス
        ReDim Preserve PicBox(picBoxIdx)                        'ピクチャーボックス配列を再定義する
        PicBox(picBoxIdx) = New PictureBox
        PicBox(picBoxIdx).Name = "PicBox_" & picBoxIdx.ToString("0000")
        PicBox(picBoxIdx).BorderStyle = BorderStyle.None
        ' StretchImage draws the thumbnail at whatever size PhotoSizeFit gave the box.
        PicBox(picBoxIdx).SizeMode = PictureBoxSizeMode.StretchImage
        PicBox(picBoxIdx).Cursor = Cursors.Hand
        PicBox(picBoxIdx).Visible = False
        Panel1.Controls.Add(PicBox(picBoxIdx))
        AddHandler PicBox(picBoxIdx).MouseEnter, AddressOf PicBox_MouseEnter
        AddHandler PicBox(picBoxIdx).MouseLeave, AddressOf PicBox_MouseLeave

        '   関連する配列の再定義処理　　Ver2.06
        ReDim Preserve ImageSave(picBoxIdx)
        ReDim Preserve ImageDate(picBoxIdx)
        ReDim Preserve ImageName(picBoxIdx)
        ReDim Preserve ImageComment(picBoxIdx)
        ReDim Preserve ImageCheck(picBoxIdx)
    End Sub

    '   写真の位置決め
    Private Sub ThumbsPositioningSub(ByVal ii As Integer)
        '   横処理個数算出
        Dim iLCtr As Integer = ii Mod xKensu                'Ver2.01            '横向き処理回数
        SelBox(picBoxIdx).Left = 80 + hWidth * iLCtr + 10 * iLCtr

        ' The photo sits one pixel to the right of its checkbox, whose width depends on AutoSize.
        PicBox(picBoxIdx).Left = (SelBox(picBoxIdx).Right) + 1      '写真表示パネルの表示
        ' Moves down one row at each multiple of xKensu after the first; ii = 5 with 5 columns
        ' starts the second row of that day, while ii = 0 stays on the date label's row.
        If ii > 0 And ii Mod xKensu = 0 Then vCtr += 1       '縦処理回数カウンタインクリメント

        SelBox(picBoxIdx).Top = vHeight * vCtr
        PicBox(picBoxIdx).Top = vHeight * vCtr
    End Sub

    '   PicBox に Mouse カーソルが乗ったとき(名前の最後につながった番号を取り出してインデクスとして使用している)
    Private Sub PicBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Visible check keeps a second enter event from rebuilding the preview while one is
        ' already showing.
        If LoadSw = True Then
            If Panel3.Visible = False Then      'ピクチャーパネルのVisibleが確実にfalseになってからこのルーチンに入る
                'ラベル等を表示せずにペイント
                Dim boxIndex As Integer = Strings.Right(sender.name, 4)
                Dim cursorPosition As Point     'カーソルの位置を記録
                Dim ptop As Integer             'パネル表示上端決定用

                If CType(sender, PictureBox).Image IsNot Nothing Then
                    ' The image returned here is put back into the box by MouseLeave.
                    tempImage = PicAlphaDispFunction(CType(sender, PictureBox))
                Else
                    tempImage = Nothing
                End If

                Label5.Text = ImageName(boxIndex)
                Label5.ForeColor = Color.Black
                Label6.Text = ImageComment(boxIndex)

                Dim photoSizeFit As New TRZR_ClassLibrary.PhotoSizeFit
                ' Fits the full-size image inside the preview panel, leaving margins scaled by
                ' perDPIX and perDPIY, and the next line centres it.
                Call photoSizeFit.PhotoSizeFit(ImageSave(boxIndex), PictureBox3, Panel3.Width - 20 * perDPIX, Panel3.Height - 48 * perDPIY)
                PictureBox3.Location = New Point((Panel3.Width - PictureBox3.Width) / 2, (Panel3.Height - PictureBox3.Height) / 2)

                PictureBox3.Image = ImageSave(boxIndex)

                cursorPosition = Me.PointToClient(Cursor.Position)                          '現在のカーソルポジションをフォームの座標系へ変換

                ' Shows the panel 40 pixels to the right of the cursor unless it would pass the
                ' form edge; with form width 800, panel width 300 and cursor X 500, 840 > 800, so
                ' Left becomes 500 - 300 - 40 = 160.
                Panel3.Left = IIf(cursorPosition.X + Panel3.Width + 40 > Me.Width, cursorPosition.X - Panel3.Width - 40, cursorPosition.X + 40)
                ' Puts the panel above the cursor when it would come within 40 pixels of the form
                ' bottom, then clamps it to 0 so it never starts above the form.
                ptop = IIf(cursorPosition.Y + Panel3.Height > Me.Height - 40, cursorPosition.Y - Panel3.Height, cursorPosition.Y)
                If ptop < 0 Then ptop = 0
                Panel3.Top = ptop
                Panel3.BringToFront()
                Panel3.Visible = True
            End If
        End If
    End Sub

    '   PicBox から Mouse カーソルが外れたとき
    Private Sub PicBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        '   一時的にセーブされている写真データをPicboxに復帰させてから
        If tempImage IsNot Nothing Then
            ' Restores the image that MouseEnter saved, and clearing it keeps a later leave from
            ' restoring the same image into another box.
            CType(sender, PictureBox).Image = tempImage
            tempImage = Nothing
        End If
        Panel3.Visible = False
    End Sub

    Sub panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        Dim gradation As New TRZR_ClassLibrary.Gradation
        Call gradation.ControlGradation(Panel3, e.Graphics, BaseMiddleColor2, Color.White, SystemColors.Control, 3)

    End Sub

    '   共通レジストリ処理
    Private Sub RegistrySub(ByRef Syori As String)
        ' Values are read and written with GetSetting and SaveSetting, which keep them in the
        ' current user's registry settings for the application and section names given.
        Select Case Syori
            Case "Get"
                Dim n As Integer
                n = GetSetting(AppName:="TorbeRa.NP", _
                                    Section:="PrintPhotoSelect", _
                                    Key:="wState", _
                                    Default:=CStr(Me.WindowState))
                ' The position and size are restored only when the saved state is Normal; a saved
                ' Maximized state skips them and just sets WindowState. Each default is the form's
                ' current value, so the first run keeps the designer layout.
                If n = FormWindowState.Normal Then
                    Me.Left = GetSetting(AppName:="TorbeRa.NP", _
                                    Section:="PrintPhotoSelect", _
                                    Key:="LeftPos", _
                                    Default:=CStr(Me.Left))
                    Me.Top = GetSetting(AppName:="TorbeRa.NP", _
                                    Section:="PrintPhotoSelect", _
                                    Key:="TopPos", _
                                    Default:=CStr(Me.Top))
                    Me.Width = GetSetting(AppName:="TorbeRa.NP", _
                                    Section:="PrintPhotoSelect", _
                                    Key:="Width", _
                                    Default:=CStr(Me.Width))
                    Me.Height = GetSetting(AppName:="TorbeRa.NP", _
                                    Section:="PrintPhotoSelect", _
                                    Key:="Height", _
                                    Default:=CStr(Me.Height))
                End If
                Me.WindowState = n

            Case "Save"
                SaveSetting(AppName:="TorbeRa.NP", _
                                Section:="PrintPhotoSelect", _
                                Key:="wState", _
                                Setting:=CStr(Me.WindowState))
                SaveSetting(AppName:="TorbeRa.NP", _
                                Section:="PrintPhotoSelect", _
                                Key:="LeftPos", _
                                Setting:=CStr(Me.Left))
                SaveSetting(AppName:="TorbeRa.NP", _
                                Section:="PrintPhotoSelect", _
                                Key:="TopPos", _
                                Setting:=CStr(Me.Top))
                SaveSetting(AppName:="TorbeRa.NP", _
                                Section:="PrintPhotoSelect", _
                                Key:="Width", _
                                Setting:=CStr(Me.Width))
                SaveSetting(AppName:="TorbeRa.NP", _
                                Section:="PrintPhotoSelect", _
                                Key:="Height", _
                                Setting:=CStr(Me.Height))
            Case Else               'abort routine
                Exit Sub
        End Select
    End Sub

End Class
