' Shows a photo at three preview sizes and pastes it into a rich text box on the owner form that
' opened this window. The constructor turns the image upright from its EXIF data and keeps a clone
' for reset. Shown draws the previews and sets LoadSw, which the size buttons and the focus
' handoff check first. Toolbar edits replace photoImage and call PhotoDrawSub to redraw and re-lay
' out the window. A size button passes photoImage and 60, 120 or 180 to PasteImageIntoRtb and
' closes the window. When opened from "Main", the owner's modeless menu stays disabled until
' Closing.
Imports BrineDor.NX
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports TorbeRa.NX
Imports TorbeRaOther.NX
Imports SyviLia.NX
Imports WelroZo.NX
Imports TALNOREL_ClassLibrary

Public Class frmPhotoRtbPaste
    ''' <summary>
    ''' Stays False until Shown has drawn once, so mouse leave and the size buttons do nothing
    ''' before then.
    ''' </summary>
    Dim LoadSw As Boolean = False '読込済スイッチ
    Dim OyaFormSave As Form '親フォーム名称変数
    ''' <summary>
    ''' Decides which of OyaForm1 to OyaForm4 holds the owner. Those are typed Object, so members
    ''' such as ModeLessCtrSub, ActiveCtl and RichTextBox1 are looked up late-bound at run time.
    ''' </summary>
    Dim OyaIdSave As String '親フォームID変数
    '該当するフォームのみオブジェクト化
    Dim OyaForm1 As Object
    Dim OyaForm2 As Object
    Dim OyaForm3 As Object
    Dim OyaForm4 As Object
    ''' <summary>
    ''' Only 0 or 90 is ever set. A 90 is a single request that PhotoDrawSub carries out and then
    ''' resets to 0.
    ''' </summary>
    Dim kakudo As Integer ' 角度設定
    ''' <summary>
    ''' The size in pixels handed to PasteImageIntoRtb; it is the same number used for the matching
    ''' preview box.
    ''' </summary>
    Dim SizeFlag As Integer
    ''' <summary>
    ''' Cloned after the EXIF rotation, so TsOriginal brings back the upright picture, not the raw
    ''' input.
    ''' </summary>
    Dim orgImgData As Image '元の写真
    Dim photoImage As Image
    Dim tmpImgData As Image
    ''' <summary>
    ''' Client coordinates of the left-button press; MouseMove measures the drag from this point.
    ''' </summary>
    Dim mousepoint As Point '左ボタンを押した位置を保持する変数

    Sub New(ByRef OyaForm As Form, ByVal OyaId As String, ByVal cmdPicImagePro As Image)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        CommonInitializeSub(Me)

        OyaFormSave = OyaForm
        OyaIdSave = OyaId
        '該当するフォームのみオブジェクト化
        Select Case OyaIdSave
            Case "Main"
                OyaForm1 = OyaForm
            Case "StrTemplate"
                OyaForm2 = OyaForm
            Case "Memo"
                OyaForm3 = OyaForm
            Case "MyPhrase"
                OyaForm4 = OyaForm
        End Select

        Try
            ' At this point photoImage and the caller's image are the same object.
            photoImage = cmdPicImagePro
            'EXIFに記録している場合があるので回転
            Dim PhotoRotate As New TALNOREL_ClassLibrary.PhotoRotate
            PhotoRotate.PhotoRotate(photoImage)
            'EXIFに記録していない場合があるので張替
            Dim ExifInfo As New TALNOREL_ClassLibrary.ExifInfo
            ExifInfo.SetAllExifInfo(cmdPicImagePro, photoImage)
        Catch ex As Exception
            ' Any failure in rotation or EXIF handling puts a resource image in place, so the form
            ' still has something to draw.
            photoImage = My.Resources.loadFail
        End Try

        orgImgData = photoImage
        ' Cloned so that the in-place RotateFlip in PhotoDrawSub never changes the copy used for
        ' reset.
        If photoImage IsNot Nothing Then orgImgData = CType(photoImage.Clone(), Image)
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The registry value is read as a string with "False" as the default, then passed to the
        ' DarkMode helper to colour the controls.
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        Dim ColorChg As New DarkMode
        ColorChg.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        Me.DoubleBuffered = True '描画のちらつきを抑える
        TsLabel1.Text = ""
        Me.BackColor = BaseMiddleColor2 'フォーム色
        If OyaIdSave = "Main" Then
            ' These stay off while this window is open and are turned back on in Form1_Closing.
            OyaForm1.ModeLessCtrSub(False) 'モードレスメニュー無効化
            OyaForm1.tsPhotoPaste.Enabled = False 'トレイ(モードレス)メニュー操作不可
        End If

    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Drawing runs in Shown, and LoadSw is set only after the first layout is done.
        kakudo = 0
        Call PhotoDrawSub() '描画
        LoadSw = True '読込済
    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Deletes the saved window position and state, then the whole PhotoRtbPaste key, under
            ' the path VB GetSetting uses. Errors are swallowed so the Main re-enable below still
            ' runs.
            Dim reg1 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\PhotoRtbPaste", True)
            If reg1 IsNot Nothing Then
                reg1.DeleteValue("windowLocation", False)
                reg1.DeleteValue("windowStatus", False)
                reg1.Close()
            End If

            Dim reg2 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP", True)
            If reg2 IsNot Nothing Then
                reg2.DeleteSubKey("PhotoRtbPaste", False)
                reg2.Close()
            End If

        Catch ex As Exception

        End Try
        If OyaIdSave = "Main" Then
            OyaForm1.ModeLessCtrSub(True) 'モードレスメニュー有効化
            OyaForm1.tsPhotoPaste.Enabled = True 'トレイ(モードレス)メニュー操作可
        End If
    End Sub

    '-------------------------------------------------------------------------------
    'フォームにMouseEnterイベントが発生
    '-------------------------------------------------------------------------------
    Private Sub frmPhotoRtbPaste_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter,
         Panel1.MouseEnter
        'フォームがアクティブになる
        Me.Activate()
    End Sub
    '-------------------------------------------------------------------------------
    'フォームにMouseLeaveイベントが発生
    '-------------------------------------------------------------------------------
    Private Sub frmPhotoRtbPaste_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave,
             Panel1.MouseLeave
        ' After loading, leaving the window gives focus back to the owner, so typing goes on there
        ' while this window stays visible.
        If LoadSw = True Then
            '該当するフォームのみフォーカスを受け取る
            Select Case OyaIdSave
                Case "Main"
                    OyaForm1.Select()
                Case "StrTemplate"
                    OyaForm2.Select()
                Case "Memo"
                    OyaForm3.Select()
                Case "MyPhrase"
                    OyaForm4.Select()
            End Select
        End If
    End Sub

    ' マウスカーソルが枠へ入っての処理
    '----------------------------------------------------------------
    '　対象：全てのToolStrip要素(共通処理)
    '　機能：ToolStripのMouseEnterイベントにハンドラを指定
    '----------------------------------------------------------------
    Private Sub ToolStrip1_MouseEnter_focus(sender As Object, e As EventArgs) _
        Handles TsOriginal.MouseEnter, TsExit.MouseEnter, TsTo90.MouseEnter, TsTrimming.MouseEnter,
                TsBrightDark.MouseEnter
        'フォームがアクティブになる
        Me.Activate()
    End Sub

    '----------------------------------------------------------------
    '　対象：全てのToolStrip要素(共通処理)
    '　機能：ToolStripのMouseEnterイベントにハンドラを指定
    '----------------------------------------------------------------
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) _
        Handles TsOriginal.MouseEnter, TsExit.MouseEnter, TsTo90.MouseEnter, TsTrimming.MouseEnter,
                TsBrightDark.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    '----------------------------------------------------------------
    '　対象：全てのToolStrip要素(共通処理)
    '　機能：ToolStripのMouseLeaveイベントにハンドラを指定
    '----------------------------------------------------------------
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) _
             Handles TsOriginal.MouseLeave, TsExit.MouseLeave, TsTo90.MouseLeave, TsTrimming.MouseLeave,
                     TsBrightDark.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "TsExit"
                ' photoImage is cleared before closing; Escape does the same in Form1_KeyDown.
                photoImage = Nothing
                Me.Close()
            Case "TsOriginal"
                ' Each reset takes a new clone, so a later rotation never reaches orgImgData
                ' itself.
                photoImage = CType(orgImgData.Clone(), Image)
                kakudo = 0
                Call PhotoDrawSub() '描画
            Case "TsTo90"
                kakudo = 90
                Call PhotoDrawSub() '描画
            Case "TsTrimming"
                'トリミング
                Dim w As Object
                ' frmTrimming is made by reflection from the BrineDor.NX assembly with arguments
                ' 0, 0, the image and False. Its updateLink and imageLink are read late-bound, and
                ' only a True updateLink replaces the photo and redraws.
                w = Activator.CreateInstance(Reflection.Assembly.Load("BrineDor.NX").GetType("BrineDor.NX.frmTrimming"), 0, 0, photoImage, False)
                If w.updateLink Then
                    photoImage = w.imageLink
                    Call PhotoDrawSub() '描画
                End If
            Case "TsBrightDark"
                '画質調整
                Dim w As Object
                ' Same pattern as trimming, but frmBrightDark's constructor takes only the image.
                w = Activator.CreateInstance(Reflection.Assembly.Load("BrineDor.NX").GetType("BrineDor.NX.frmBrightDark"), photoImage)
                If w.updateLink Then
                    photoImage = w.imageLink
                    Call PhotoDrawSub() '描画
                End If
        End Select
    End Sub

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'ESCボタンが押されたときは終了する
        If e.KeyCode = Keys.Escape Then
            photoImage = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub SmallButton_Click(sender As Object, e As EventArgs) _
                Handles SmallButton.Click, MiddleButton.Click, LargeButton.Click
        ' 60, 120 and 180 are the same sizes PhotoDrawSub gives PictureBox1 to PictureBox3, so
        ' each button matches the preview above it.
        If LoadSw = True Then
            'サイズ設定
            Select Case DirectCast(sender, Button).Name
                Case "SmallButton"
                    SizeFlag = 60
                Case "MiddleButton"
                    SizeFlag = 120
                Case "LargeButton"
                    SizeFlag = 180
            End Select

            Select Case OyaIdSave
                Case "Main"
                    ' The paste goes to the owner's ActiveCtl. With no active control, or with
                    ' Topics1 active, a message is shown and this window stays open.
                    If OyaForm1.ActiveCtl IsNot Nothing Then
                        If OyaForm1.ActiveCtl.Name <> "Topics1" Then
                            '写真貼付処理(モジュールで処理します)
                            Dim w1 As New PasteImageIntoRtb
                            w1.PasteImageIntoRtb(OyaForm1.ActiveCtl, photoImage, SizeFlag)
                            '終了する
                            Me.Close()
                        Else
                            MsgBox("トピックスには貼り付けできません", MsgBoxStyle.Information, "徒然Diary.NX")
                        End If
                    Else
                        MsgBox("マウスカーソルを、本文、徒然ボードのいずれかに置いて下さい", MsgBoxStyle.Information, "徒然Diary.NX")
                    End If
                Case "StrTemplate"
                    '写真貼付処理(モジュールで処理します)
                    Dim w1 As New PasteImageIntoRtb
                    ' For StrTemplate and Memo the target is always RichTextBox1, with no check of
                    ' which control is active.
                    w1.PasteImageIntoRtb(OyaForm2.RichTextBox1, photoImage, SizeFlag)
                    '終了する
                    Me.Close()
                Case "Memo"
                    '写真貼付処理(モジュールで処理します)
                    Dim w1 As New PasteImageIntoRtb
                    w1.PasteImageIntoRtb(OyaForm3.RichTextBox1, photoImage, SizeFlag)
                    '終了する
                    Me.Close()
                Case "MyPhrase"
                    ' Any exception from the paste shows the message, and the window stays open
                    ' for another try.
                    Try
                        '写真貼付処理(モジュールで処理します)
                        Dim w1 As New PasteImageIntoRtb
                        w1.PasteImageIntoRtb(OyaForm4.ActiveControl, photoImage, SizeFlag)
                        '終了する
                        Me.Close()
                    Catch ex As Exception
                        MsgBox("マウスカーソルを入力域に置いて下さい", MsgBoxStyle.Information, "徒然Diary.NX")
                    End Try
            End Select
        End If
    End Sub

    Private Sub PhotoDrawSub()
        tmpImgData = photoImage
        ' RotateFlip turns the image in place, so tmpImgData and photoImage are one object. kakudo
        ' goes back to 0 after the turn, so only a press of TsTo90 turns it another quarter.
        If kakudo = 90 Then
            tmpImgData.RotateFlip(RotateFlipType.Rotate90FlipNone)
            kakudo = 0
        End If
        photoImage = tmpImgData
        ' Panel1 is hidden while sizes and positions change and shown again once the images are
        ' assigned.
        Panel1.Visible = False
        'ピクチャーボックスの描画サイズを設定
        Call PicBoxSizeSetSub(60, photoImage, PictureBox1)
        Call PicBoxSizeSetSub(120, photoImage, PictureBox2)
        Call PicBoxSizeSetSub(180, photoImage, PictureBox3)
        'ピクチャーボックスの配置位置計算
        PictureBox1.Left = (12.0F * perDPIX)
        PictureBox2.Left = PictureBox1.Right + (12.0F * perDPIX)
        PictureBox3.Left = PictureBox2.Right + (12.0F * perDPIX)
        PictureBox1.Top = (40.0F * perDPIY) + (PictureBox3.Height - PictureBox1.Height)
        PictureBox2.Top = (40.0F * perDPIY) + (PictureBox3.Height - PictureBox2.Height)
        PictureBox3.Top = (40.0F * perDPIY)
        'ボタンの上下左右位置計算
        SmallButton.Width = (PictureBox1.Width + (6.0F * perDPIX))
        SmallButton.Left = (PictureBox1.Left - (3.0F * perDPIX))
        ' All three buttons use PictureBox1.Bottom, which equals the other bottoms because of the
        ' alignment above.
        SmallButton.Top = (PictureBox1.Bottom + (8.0F * perDPIY))
        MiddleButton.Width = PictureBox2.Width
        MiddleButton.Left = PictureBox2.Left
        MiddleButton.Top = (PictureBox1.Bottom + (8.0F * perDPIY))
        LargeButton.Width = PictureBox3.Width
        LargeButton.Left = PictureBox3.Left
        LargeButton.Top = (PictureBox1.Bottom + (8.0F * perDPIY))
        'フォームの幅高さを決定
        Me.Height = (PictureBox3.Height + (130.0F * perDPIX))
        ' The width is the three box widths plus four 12-unit gaps plus 16. For the 400x300
        ' example at scale 1 this is 80 + 160 + 240 + 48 + 16 = 544.
        Me.Width = ((PictureBox1.Width + PictureBox2.Width + PictureBox3.Width) _
                    + (((12.0F * perDPIX) * 4) + (16.0F * perDPIX)))

        PictureBox1.Image = tmpImgData
        PictureBox2.Image = tmpImgData
        PictureBox3.Image = tmpImgData
        Panel1.Visible = True
    End Sub

    ''' <summary>
    ''' Sets the shorter side of the box to Siz and scales the longer side to keep the aspect ratio;
    ''' the Double result is rounded when assigned. For 400x300 with Siz 60, Height = 60 and Width =
    ''' 400 * (60 / 300) = 80, and a square image gets Siz for both sides.
    ''' </summary>
    Private Sub PicBoxSizeSetSub(ByVal Siz As Integer, ByVal Img As Image, ByRef PicBox As PictureBox)
        '幅高さの大きい方に規準を合わせ他もまわす
        If Img.Width > Img.Height Then
            PicBox.Height = Siz
            PicBox.Width = (Img.Width * (Siz / Img.Height))
        Else
            PicBox.Width = Siz
            PicBox.Height = (Img.Height * (Siz / Img.Width))
        End If
    End Sub

    '====================
    'フォームの描画処理
    '====================
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, Panel1.MouseDown
        '左ボタンのときは、カーソル位置を変数に記録し、カーソルを変更する
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            mousepoint = New Point(e.X, e.Y)
            Me.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, Panel1.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Moves the window by the cursor's offset from the press point. A press at (50,20) and
            ' a move to (55,22) shift it 5 right and 2 down, after which the cursor is back at
            ' that client point.
            Me.SetDesktopLocation(
                Me.Left + e.X - mousepoint.X,
                Me.Top + e.Y - mousepoint.Y)
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, Panel1.MouseUp
        'カーソルを元に戻す
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStrip1Button_MouseEnter(sender As Object, e As EventArgs) Handles TsExit.MouseEnter, TsOriginal.MouseEnter,
        TsTo90.MouseEnter, TsTrimming.MouseEnter, TsBrightDark.MouseEnter
        ' Item tooltips are switched off, and the one ToolTip1 text on the whole ToolStrip is
        ' chosen by the entered item's Name, which is read late-bound.
        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 3000
        ToolStrip1.ShowItemToolTips = False
        Select Case sender.name
            Case "TsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "TsOriginal"
                ToolTip1.SetToolTip(ToolStrip1, "最初の写真に戻す")
            Case "TsTo90"
                ToolTip1.SetToolTip(ToolStrip1, "時計回りに90度回転する")
            Case "TsTrimming"
                ToolTip1.SetToolTip(ToolStrip1, "トリミング用ウィンドウを開く")
            Case "TsBrightDark"
                ToolTip1.SetToolTip(ToolStrip1, "画質を調整するウィンドウを開く")
        End Select
    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Clears the ToolTip1 text and turns the ToolStrip's own item tooltips back on.
        ToolTip1.SetToolTip(ToolStrip1, "")
        ToolStrip1.ShowItemToolTips = True
    End Sub

    '↓ツールチップスタイル設定
    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        '表示するフォント設定
        Dim fnt As New Font("メイリオ", 30)
        'ツールチップのサイズ設定
        e.ToolTipSize =
            TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), fnt)
        ' The font is only used to measure the tooltip size, so it is disposed right after.
        fnt.Dispose()
    End Sub

End Class
