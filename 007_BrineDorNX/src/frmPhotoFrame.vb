' Shows up to ten photo slots in two rows of five, lets the user add photos into empty slots or
' delete checked ones, and on save writes the changed slots into a photo folder and removes their
' entries from an XML file. The caller passes in paths, comments and an anchor position in one of
' two ways: through the parameterised constructor, which opens the dialog itself, or by setting
' the properties and calling ShowDialog. Three parallel arrays indexed 0 to 9 hold each slot's
' path, comment and updated flag. The control arrays for boxes, number labels, comment labels and
' check boxes use the same index. Load builds the control arrays and records the first box's
' geometry, Shown animates the window shape and then places each photo, and every later layout
' step computes positions from that recorded geometry.
Option Strict Off
Option Explicit On
Imports System.IO
Imports TRZR_ClassLibrary                 'オリジナルクラスライブラリ

Public Class frmPhotoFrame

    ''' <summary>
    ''' Set True only after Shown has finished placing every photo.
    ''' </summary>
    Private LoadSw As Boolean = False                                       'ウィンドウロード完了スイッチ
    ''' <summary>
    ''' Stays False unless the save item is clicked; the caller reads it through updateLink to tell
    ''' a save from a plain close.
    ''' </summary>
    Private UpdateFlag As Boolean                                           '更新フラグ

    '-----------------------------------------------------------------
    '写真状態設定をサブ間で受け渡す配列
    '-----------------------------------------------------------------
    Private PfUpdateArray(9) As Boolean                                     '更新情報
    ''' <summary>
    ''' An empty slot holds an empty string or Nothing; VB's = comparison treats Nothing as equal to
    ''' "", so every emptiness test in this form catches either.
    ''' </summary>
    Private PfPathArray(9) As String                                        '写真ファイルパス
    Private PfCommentArray(9) As String                                     '写真に付記するコメント

    '-----------------------------------------------------------------
    'コントロール配列定義
    '-----------------------------------------------------------------
    Private Label1(9) As Label
    ''' <summary>
    ''' Element ii of Label1, Label7, PicBox and CheckBox1 belongs to slot ii of the state arrays;
    ''' element 0 is the designer control and elements 1 to 9 are created in controlArrayDefineSub.
    ''' </summary>
    Private Label7(9) As Label
    Private PicBox(9) As PictureBox
    Private CheckBox1(9) As CheckBox

    '-----------------------------------------------------------------
    '写真関連
    '-----------------------------------------------------------------
    Private IniTop As Integer                                               '行１の縦位置
    ''' <summary>
    ''' Top of the second row, 140*perDPIY below the first; slots 0 to 4 use IniTop and slots 5 to 9
    ''' use IniTop2.
    ''' </summary>
    Private IniTop2 As Integer                                              '行２の縦位置
    Private IniLeft As Integer                                              '列の横位置の初期値
    ''' <summary>
    ''' Width of the designer box; columns are this width plus 12*perDPIX apart, and a narrower box
    ''' is centred within its cell.
    ''' </summary>
    Private IniWidth As Integer                                             '写真の幅の初期値
    Private IniHeight As Integer                                            '写真の高さの初期値

    '-----------------------------------------------------------------
    '見た目提供用の変数
    '-----------------------------------------------------------------
    Private sizez As Integer                                                 'ウィンドウ高さ（右側）
    ''' <summary>
    ''' In RegionCreateSub this is the x where the window body begins; the pointer tab's tip lies to
    ''' its left at x 0.
    ''' </summary>
    Private sizex As Integer                                                 'ウィンドウ高さ（左側）
    ''' <summary>
    ''' Height of the pointer tab's base, which spans sizey/2 above and below sizez; sizez is the y
    ''' of the tab's tip.
    ''' </summary>
    Private sizey As Integer                                                 'ウィンドウ高さ（中央部）
    ''' <summary>
    ''' Anchor point from the caller; Load places the window relative to it.
    ''' </summary>
    Private pTStrip3Loc As Point                                             '呼び出しTStrip3の位置情報受け渡し用
    Private pHeight As Integer                                               '呼び出しFrmViewerウィンドウの高さ受け渡し用

    '=================================================================
    'メンバー変数受け渡し用
    '=================================================================

    '-----------------------------------------------------------------
    ' 　更新フラグ
    '-----------------------------------------------------------------
    Public ReadOnly Property updateLink As Boolean
        Get
            Return UpdateFlag
        End Get
    End Property

    '-----------------------------------------------------------------
    '　写真状態設定配列:更新情報
    '-----------------------------------------------------------------
    Public ReadOnly Property pfUpdateArrayLink As Boolean()

        Get
            ' Returns the form's own array rather than a copy, so the caller sees later changes
            ' and can alter the form's state through it.
            Return PfUpdateArray
        End Get

    End Property

    '-----------------------------------------------------------------
    '　写真状態設定配列:写真ファイルパス
    '-----------------------------------------------------------------
    Public Property pathLink As String()

        Get
            Return PfPathArray
        End Get
        Set(value As String())
            ' Clears first, so slots beyond a shorter input become Nothing, then copies at most
            ' ten entries and ignores any extra; a three-item array fills slots 0 to 2 and leaves
            ' slots 3 to 9 empty.
            Array.Clear(PfPathArray, 0, PfPathArray.Length)
            Array.Copy(value, PfPathArray, Math.Min(value.Length, PfPathArray.Length))
        End Set

    End Property

    '-----------------------------------------------------------------
    '　写真状態設定配列:写真に付記するコメント
    '-----------------------------------------------------------------
    Public ReadOnly Property commentLink As String()

        Get
            Return PfCommentArray
        End Get

    End Property

    '=================================================================
    'メンバー変数受け渡し用（フォトフレームのフォルダーに保存する版）
    '=================================================================
    Public Property DataFolderLink As String                                'pfDataFolder
    Public Property PhotoFolderLink As String                               '写真を保存するフォルダー（n.jpg）
    Public Property StringFolderLink As String                              '写真上の文字列のフォルダー（n.png）
    Public Property PFrameXmlLink As String                                 '写真の位置とサイズのXMLファイル
    Public Property CurGroupLink As Integer                                 '現在のグループ

    ''' <summary>
    ''' Write-only inputs, read once in Load to position the window.
    ''' </summary>
    Public WriteOnly Property TStrip3LocLink As Point
        Set(value As Point)
            pTStrip3Loc = value
        End Set
    End Property

    Public WriteOnly Property heightLink As Integer
        Set(value As Integer)
            pHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Same arrays as pfUpdateArrayLink and pathLink, exposed under second names.
    ''' </summary>
    Public ReadOnly Property UpdateArrayLink As Boolean()
        Get
            Return PfUpdateArray
        End Get
    End Property

    Public ReadOnly Property PathArrayLink As String()
        Get
            Return PfPathArray
        End Get
    End Property

    '=================================================================
    'コンストラクタ（呼び出し側がプロパティを設定して ShowDialog する）
    '=================================================================
    Sub New()
        InitializeComponent()
        CommonRegistryGetSub()
        Call CommonInitializeSub(Me)
    End Sub

    '=================================================================
    'コンストラクタ
    '=================================================================
    Sub New(ByVal PathLink() As String, ByVal CommentLink() As String,
            ByVal TStrip3Loc As Point, ByVal height As Integer)

        '-----------------------------------------------------------------
        '  デザイナでの作成を実行（必須）
        '-----------------------------------------------------------------
        InitializeComponent()

        '-----------------------------------------------------------------
        '  メンバー配列を初期化してから Form1より受け取る
        '-----------------------------------------------------------------
        Array.Clear(PfPathArray, 0, PfPathArray.Length)
        ' Copies each entry up to the input's upper bound; slots past it keep the cleared value.
        For ii = 0 To PathLink.GetUpperBound(0)
            PfPathArray(ii) = PathLink(ii)
        Next ii

        '-----------------------------------------------------------------
        '  メンバー配列を初期化してから Form1より受け取る
        '-----------------------------------------------------------------
        Array.Clear(PfCommentArray, 0, PfCommentArray.Length)
        For ii = 0 To CommentLink.GetUpperBound(0)
            PfCommentArray(ii) = CommentLink(ii)
        Next ii

        '-----------------------------------------------------------------
        ' 画面上の位置情報を受け取る（FrmEntry上の位置に提示用）
        '-----------------------------------------------------------------
        pTStrip3Loc = TStrip3Loc
        pHeight = height

        '-----------------------------------------------------------------
        '  初期設定処理
        '-----------------------------------------------------------------
        ' レジストリ設定初期化処理
        '-----------------------------------------------------------------
        CommonRegistryGetSub()

        '-----------------------------------------------------------------
        ' その他---共通操作
        '-----------------------------------------------------------------
        Call CommonInitializeSub(Me)

        ' The dialog opens from inside the constructor, so New returns only after the window
        ' closes; the caller then reads the result properties on the returned instance.
        Me.ShowDialog()

    End Sub

    '=================================================================
    'フォームロード時
    '=================================================================
    Private Sub frmPhotoFrame_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '-----------------------------------------------------------------
        ' フォーム全体のビジュアル設定処理---ここから
        '-----------------------------------------------------------------
        ' （１）フォーム全体の色を設定
        '-----------------------------------------------------------------
        DarkMode = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False"))
        ' GetSetting falls back to "False" when the registry value is absent.
        Dim gr As New TRZR_ClassLibrary.DarkMode
        gr.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)

        '-----------------------------------------------------------------
        '  ウィンドウのボーダー部シェイプを設定
        '-----------------------------------------------------------------
        sizex = CInt(32 * perDPIX)                       'ウィンドウ高さ（左側）
        sizey = CInt(28 * perDPIY)                       'ウィンドウ高さ（中央部）
        sizez = CInt(110 * perDPIY)                      'ウィンドウ高さ（右側）
        ' Puts the window 30*perDPIX right of the anchor and raises it by sizez, so the tab tip,
        ' drawn at y sizez, lands at anchor Y plus pHeight. At 100% scale sizez is 110, so the
        ' window top sits 110 px above that point.
        Me.Location = New Point(CInt(pTStrip3Loc.X + 30 * perDPIX), pTStrip3Loc.Y + pHeight - sizez)

        '-----------------------------------------------------------------
        ' コントロール配列定義
        '-----------------------------------------------------------------
        controlArrayDefineSub()

        '-----------------------------------------------------------------
        '  ウィンドウの動き、色設定
        '-----------------------------------------------------------------
        UpdateFlag = False                                               '更新フラグ
        PhotoBtn.BackColor = BaseLightColor

        '-----------------------------------------------------------------
        ' 写真類
        '-----------------------------------------------------------------
        IniTop = PicBox(0).Top
        ' These reads need controlArrayDefineSub to have run, because PicBox(0) is Nothing until
        ' then. They capture the designer box's geometry before any slot is moved, and every later
        ' position is derived from it.
        IniTop2 = CInt(PicBox(0).Top + 140 * perDPIY)
        IniLeft = PicBox(0).Left
        IniWidth = PicBox(0).Width
        IniHeight = PicBox(0).Height

        '-----------------------------------------------------------------
        ' 選択した写真の更新状況を全てクリア
        '-----------------------------------------------------------------
        For ii = 0 To PicBox.GetUpperBound(0)
            ' A slot set True later is rewritten by PfFolderSaveSub on save.
            PfUpdateArray(ii) = False
        Next

        '-----------------------------------------------------------------
        ' 選択ボタン系を初期化
        '-----------------------------------------------------------------
        SelBtnEnabledSub()
        ' Delete stays off until a check box is ticked; SelBtnEnabledSub has already turned import
        ' on only if an empty slot exists.
        DeleteBtn.Enabled = False

        '-----------------------------------------------------------------
        ' ボタン初期化
        '-----------------------------------------------------------------
        TsSave.Enabled = False
        ' Save starts disabled and is enabled by an import or a delete; its enabled state also
        ' serves as the unsaved-changes marker checked on closing.
        TsExit.Enabled = True

    End Sub

    '=================================================================
    '背景をグラデーションで描画する
    '=================================================================
    Sub frmPhotoFrame_Paint(sender As System.Object,
                            e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' Repaints the gradient on each Paint event using a new helper instance.
        Dim gr As New Gradation                                         'class化
        gr.ControlGradation(Me, e.Graphics, BaseMiddleColor,
                            BaseLightColor, SystemColors.Control, 3)

    End Sub

    '=================================================================
    'フォームシェイプギミック
    '=================================================================
    Private Sub frmPhotoFrame_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Grows the window shape from 200*perDPIX up to the form width in 60*perDPIX steps,
        ' pausing 15 ms and pumping messages at each step so every stage is painted. At 100% scale
        ' a 500 px form goes through widths 200, 260 and so on up to 500, six steps in all; a form
        ' narrower than the start width skips the loop.
        Dim ShapeWidth As Integer = CInt(200 * perDPIX)
        Dim dx As Integer = CInt(60 * perDPIX)                     'ウィンドウの幅増加値
        For width1 = ShapeWidth To Me.Width Step dx
            RegionCreateSub(width1)
            Application.DoEvents()
            Threading.Thread.Sleep(15)
        Next

        ' The final shape is 1000*perDPIX wide, so on a form narrower than that the right edge and
        ' its rounded corners fall outside the window and only the left side keeps its shaped
        ' outline.
        RegionCreateSub(CInt(1000 * perDPIX))
        Me.Refresh()

        '-----------------------------------------------------------------
        ' 写真を取り込んでフォトフレームに配置
        '-----------------------------------------------------------------
        For ii = 0 To PicBox.GetUpperBound(0)
            ' Each slot has its own Try, so one unreadable file shows the load-failure image while
            ' the other slots load normally.
            Try
                If PfPathArray(ii) = "" Then                                    '写真ファイルへのパスがなければ
                    ' The number label is a child of the box, so these coordinates are relative to
                    ' it; a 120x90 box and a 10x15 label give (55, 37).
                    Label1(ii).Location = New Point((PicBox(ii).Width - Label1(ii).Width) \ 2,
                                                   (PicBox(ii).Height - Label1(ii).Height) \ 2)
                    Label1(ii).Visible = True
                    PicBox(ii).BorderStyle = BorderStyle.FixedSingle
                    PicBox(ii).Image = Nothing                                  '写真ボックスに写真を消去
                    PicBoxLocationSetSub1(ii)                                   '写真ボックスの位置をセット
                    Label7(ii).Location = New Point(PicBox(ii).Left, CInt(PicBox(ii).Bottom + 4 * perDPIY))
                Else
                    '---------------------------------------------------------
                    '  写真読み込みトライ
                    '---------------------------------------------------------
                    Using FileStream As New FileStream(PfPathArray(ii),
                                                       IO.FileMode.Open,
                                                       IO.FileAccess.Read)
                        ' Image.FromStream needs its stream open for as long as the image lives.
                        ' Copying into a new Bitmap gives an image that outlives both Using
                        ' blocks, which then close the file and dispose the source.
                        Using srcImg As Image = Image.FromStream(FileStream, True, True)
                            PhotoEditAndSetSub(New Bitmap(srcImg), ii)
                        End Using
                    End Using

                    PicBox(ii).BorderStyle = BorderStyle.None
                    CheckBox1(ii).Visible = True
                    Label7(ii).Text = PfCommentArray(ii)
                    ' The comment label aligns with the cell's left edge, not with the centred
                    ' box. For slot 7 the column is 7-5 = 2, so left = IniLeft + 2*(IniWidth +
                    ' 12*perDPIX); with a 120 px width at 100% scale that is IniLeft + 264.
                    Dim PicBoxLeft As Integer = IniLeft + (IniWidth + 12 * perDPIX) * IIf(ii <= 4, ii, ii - 5)
                    Label7(ii).Location = New Point(PicBoxLeft, CInt(PicBox(ii).Bottom + 4 * perDPIY))

                End If
            Catch ex As Exception
                ' On any failure, including a missing file, the slot shows the load-failure
                ' resource at its cell position and keeps its check box so it can still be
                ' deleted; the path stays as given.
                PicBox(ii).BorderStyle = BorderStyle.None
                PicBox(ii).Image = My.Resources.loadFail
                PicBoxLocationSetSub1(ii)
                Label7(ii).Location = New Point(PicBox(ii).Left, CInt(PicBox(ii).Bottom + 4 * perDPIY))
                CheckBox1(ii).Visible = True
            End Try
            ' Boxes start hidden in controlArrayDefineSub and are shown only after their content
            ' and position are set.
            PicBox(ii).Visible = True
            PicBox(ii).Refresh()
        Next

        LoadSw = True

    End Sub

    '=================================================================
    'フォームクロージング確認
    '=================================================================
    Private Sub frmPhotoFrame_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '-----------------------------------------------------------------
        ' 保存されていない場合の処理
        '-----------------------------------------------------------------
        If TsSave.Enabled = True Then
            ' Answering No cancels the close. The save path disables TsSave before closing, so
            ' saving never reaches this prompt.
            If MsgBox("更新を無視してダイアログを閉じてもいいですか。", MsgBoxStyle.YesNo,
                      "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub frmPhotoFrame_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through Close, so the unsaved-changes prompt still applies.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPhotoFrame_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Each image is detached from its box before being disposed, so no box is left holding a
        ' disposed image.
        For ii = 0 To PicBox.GetUpperBound(0)
            If PicBox(ii) IsNot Nothing AndAlso PicBox(ii).Image IsNot Nothing Then
                Dim oldImg As Image = PicBox(ii).Image
                PicBox(ii).Image = Nothing
                oldImg.Dispose()
            End If
        Next
    End Sub

    '=================================================================
    'フォームシェイプ作成
    '=================================================================
    Private Sub RegionCreateSub(ByVal width1 As Integer)

        ' measure is the width and height of each corner arc's bounding square. At 100% scale
        ' measure is 20, sizex 32, sizey 28 and sizez 110, giving a body from x 32 to width1 and a
        ' tab whose tip is at (0, 110), with its base running from y 96 to 124.
        Dim measure As Integer = CInt(20 * perDPIX)                     '丸部の横幅
        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath
        myPath.StartFigure()
        myPath.AddArc(New Rectangle(sizex, 0, measure, measure), 180, 90)               '.左上
        myPath.AddLine(width1 - measure, 0, sizex + measure, 0)                         '.上部
        myPath.AddArc(New Rectangle(width1 - measure, 0, measure, measure), 270, 90)    '右上
        myPath.AddLine(width1, Me.Height - measure, width1, measure)                    '右横
        myPath.AddArc(New Rectangle(width1 - measure, Me.Height - measure,
                                    measure, measure), 0, 90)                           '右下
        myPath.AddLine(sizex + measure, Me.Height, width1, Me.Height)                   '底部
        myPath.AddArc(New Rectangle(sizex, Me.Height - measure,
                             measure, measure), 90, 90)                                 '左下
        ' These four lines form the tab: up from the bottom-left arc to y sizez + sizey/2, out to
        ' the tip at (0, sizez), back in at y sizez - sizey/2, then up to the top-left arc.
        myPath.AddLine(sizex, Me.Height - measure, sizex, sizez + sizey \ 2)            '.左横上側
        myPath.AddLine(sizex, sizez + sizey \ 2, 0, sizez)                              '.左横下側-1
        myPath.AddLine(0, sizez, sizex, sizez - sizey \ 2)                              '.左横下側-2
        myPath.AddLine(sizex, sizez - sizey \ 2, sizex, measure)                        '.左横下側-3
        myPath.CloseFigure()

        ' The path is disposed once the Region has been built from it; each call replaces the
        ' window's previous shape.
        Me.Region = New System.Drawing.Region(myPath)
        myPath.Dispose()

    End Sub

    '=================================================================
    'カーソル形状指定
    '=================================================================
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles TsSave.MouseEnter,
                                                                               TsExit.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles TsSave.MouseLeave,
                                                                                TsExit.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    '=================================================================
    '保存して閉じるボタン
    '=================================================================
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) _
                                        Handles ToolStrip1.ItemClicked

        ' Items are matched by Name, so renaming either item in the designer leaves its click with
        ' no effect.
        Select Case e.ClickedItem.Name

            '-----------------------------------------------------------------
            '  ウィンドウを閉じる
            '-----------------------------------------------------------------
            Case "TsExit"
                Me.Close()

                '-----------------------------------------------------------------
                ' 保存
                '-----------------------------------------------------------------
            Case "TsSave"
                ' Disabling save first tells the Closing handler there is nothing unsaved, so the
                ' Close below runs without the prompt.
                TsSave.Enabled = False                              '保存ボタンを禁止
                UpdateFlag = True                                   '更新スイッチON
                ' Without a photo folder, only UpdateFlag and the in-memory arrays record the
                ' change; files are written only when a folder is set.
                If PhotoFolderLink <> "" Then PfFolderSaveSub()     'フォトフレームのフォルダーに保存
                Me.Close()                                          '終了

        End Select

    End Sub

    '=================================================================
    '写真の取り込み
    '=================================================================
    Private Sub PhotoBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles PhotoBtn.MouseClick

        ' Only left clicks import; the button itself is enabled only while some slot is empty.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Counts the empty slots and passes the count to the add form; its results are then
            ' read at indices 0 to count-1.
            Dim blankCount As Integer = 0
            For ii = 0 To PfPathArray.GetUpperBound(0)
                If PfPathArray(ii) = "" Then
                    blankCount = blankCount + 1
                End If
            Next ii

            Dim frmAdd As New DrabeMex.NX.frmPhotoAdd(False, blankCount)

            '-----------------------------------------------------------------
            ' 現在空きの多き数分ループ
            '-----------------------------------------------------------------
            For ii = 0 To blankCount - 1
                '-----------------------------------------------------------------
                ' 写真ボックスに写真がある場合
                '-----------------------------------------------------------------
                If frmAdd.updateLink AndAlso frmAdd.picFullPathArrayLink(ii) <> "" Then
                    '-----------------------------------------------------------------
                    '  格納してある配列数を参照
                    '-----------------------------------------------------------------
                    For jj = 0 To PfPathArray.GetUpperBound(0)
                        ' Each returned photo goes into the lowest empty slot, and because the
                        ' number of empty slots was counted up front, a slot is found for each.
                        ' With slots 2 and 6 empty, the first result lands in 2 and the second in
                        ' 6.
                        If PfPathArray(jj) = "" Then
                            PfPathArray(jj) = frmAdd.picFullPathArrayLink(ii)       '格納
                            PfCommentArray(jj) = frmAdd.picCommentArrayLink(ii)     'コメント格納
                            PfUpdateArray(jj) = True                                '現在  frmPP00 に格納されている配列の更新状況
                            PicBox(jj).BorderStyle = BorderStyle.None               '写真ボックスの枠線を消去
                            Label1(jj).Visible = False
                            Label7(jj).Text = PfCommentArray(jj)                    '写真下部コメント
                            CheckBox1(jj).Visible = True
                            ' The add form's image object becomes the box's image directly;
                            ' FormClosed or a later delete disposes it.
                            PhotoEditAndSetSub(frmAdd.picImageArrayLink(ii), jj)    '写真編集加工
                            '-----------------------------------------------------------------
                            '  写真下部位置
                            '-----------------------------------------------------------------
                            Dim PicBoxLeft As Integer = IniLeft + (IniWidth + 12 * perDPIX) * IIf(jj <= 4, jj, jj - 5)
                            Label7(jj).Location = New Point(PicBoxLeft, CInt(PicBox(jj).Bottom + 4 * perDPIY))
                            ' Enabled only when at least one photo was actually placed.
                            TsSave.Enabled = True                                   '保存ボタンを表示
                            Exit For
                        End If
                    Next jj
                End If
            Next ii

            ' Re-checks for empty slots so import turns off once all ten are filled.
            SelBtnEnabledSub()

        End If

    End Sub

    '=================================================================
    ' 更新した枠の写真をフォトフレームのフォルダーに保存する
    ' （写真は n.jpg / n.png、その枠の文字列 n.png と XML の位置・サイズは消す）
    '=================================================================
    Private Sub PfFolderSaveSub()

        ' Creates the folder if it is missing; the XML is loaded only if the file exists, and is
        ' read as Shift_JIS.
        Directory.CreateDirectory(PhotoFolderLink)
        Dim xmlDoc As New Xml.XmlDocument
        If File.Exists(PFrameXmlLink) Then
            Using sr As New StreamReader(PFrameXmlLink, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlDoc.Load(sr)
            End Using
        End If

        For ii = 0 To PfPathArray.GetUpperBound(0)
            If PfUpdateArray(ii) Then
                ' Every file named after the slot number is removed whatever its extension, so
                ' switching a slot between .jpg and .png leaves no stale copy.
                For Each f As String In Directory.GetFiles(PhotoFolderLink, ii & ".*")
                    File.Delete(f)
                Next
                ' The slot's text image and its XML entry are removed as well, so nothing stored
                ' for the old photo stays tied to the slot.
                If File.Exists(StringFolderLink & "\" & ii & ".png") Then File.Delete(StringFolderLink & "\" & ii & ".png")
                ' Finds the PFrameData element, at any depth, whose name attribute equals the slot
                ' number.
                Dim node As Xml.XmlNode = xmlDoc.SelectSingleNode("//PFrameData[@name='" & ii & "']")
                If node IsNot Nothing Then node.ParentNode.RemoveChild(node)
                ' A deleted slot ends here, with its files removed and nothing written.
                If PfPathArray(ii) <> "" Then
                    ' The format follows the original file's extension, ignoring case: "a.PNG" is
                    ' saved as n.png, anything else as n.jpg.
                    Dim isPng As Boolean = (Path.GetExtension(PfPathArray(ii)).ToLower = ".png")
                    ' The slot's path is rewritten to the saved file, so a caller reading pathLink
                    ' after the dialog sees the folder copy.
                    PfPathArray(ii) = PhotoFolderLink & "\" & ii & IIf(isPng, ".png", ".jpg")
                    Using fs As New FileStream(PfPathArray(ii), FileMode.Create)
                        ' Saves the image the box currently shows, which is the image handed to
                        ' PhotoEditAndSetSub.
                        PicBox(ii).Image.Save(fs, IIf(isPng, Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
                    End Using
                End If
            End If
        Next

        ' The XML is written back only when it has a root element; when the file was absent, the
        ' document stays empty and no file is written.
        If xmlDoc.DocumentElement IsNot Nothing Then xmlDoc.Save(PFrameXmlLink)

    End Sub

    '=================================================================
    ' 現在の写真の使用状況
    '=================================================================
    Private Sub SelBtnEnabledSub()

        ' Import is enabled when any slot is empty, and a Nothing path counts as empty.
        PhotoBtn.Enabled = False
        For ii = 0 To PfPathArray.GetUpperBound(0)
            If PfPathArray(ii) = "" Then                                '空きがあれば取り込みボタンを有効
                PhotoBtn.Enabled = True
            End If
        Next

    End Sub

    '=================================================================
    ' 写真を読み込んで編集して掲載
    '=================================================================
    Private Sub PhotoEditAndSetSub(ByVal Img As Image, ByVal ii As Integer)

        '-----------------------------------------------------------------
        '  写真のサイズを適正サイズに
        '-----------------------------------------------------------------
        Dim photoFit As New PhotoSizeFit

        ' PhotoSizeFit receives the box and the designer size IniWidth x IniHeight. The centring
        ' step after it uses the box's width as it stands at that point, which is why it must run
        ' second.
        photoFit.PhotoSizeFit(Img, PicBox(ii), IniWidth, IniHeight)

        '-----------------------------------------------------------------
        ' 写真をセット
        '-----------------------------------------------------------------
        PicBoxLocationSetSub2(ii)
        PicBox(ii).Image = Img

    End Sub

    Private Sub PicBoxLocationSetSub1(ByVal ii As Integer)
        ' Places a box at its cell's top-left corner. The five columns repeat for both rows, so
        ' slot 7 shares slot 2's left edge.
        Dim PicBoxLeft As Integer = IniLeft + (IniWidth + 12 * perDPIX) *
                                    IIf(ii <= 4, ii, ii - 5)
        Dim PicBoxTop As Integer = IIf(ii <= 4, IniTop, IniTop2)
        PicBox(ii).Location = New Point(PicBoxLeft, PicBoxTop)
    End Sub
    Private Sub PicBoxLocationSetSub2(ByVal ii As Integer)
        ' Uses the same cell as PicBoxLocationSetSub1, shifted right by half the unused width; a
        ' 100 px box in a 120 px cell moves 10 px right.
        Dim PicBoxLeft As Integer = (IniLeft + (IniWidth + 12 * perDPIX) *
                                    IIf(ii <= 4, ii, ii - 5)) + ((IniWidth - PicBox(ii).Width) \ 2)
        Dim PicBoxTop As Integer = IIf(ii <= 4, IniTop, IniTop2)
        PicBox(ii).Location = New Point(PicBoxLeft, PicBoxTop)
    End Sub

    '=================================================================
    ' 選択コントロールの選択状況
    '=================================================================
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)


        ' Resets both buttons, then lets any ticked box override them: while a box is checked,
        ' delete is on and import is off, so the two actions never overlap.
        DeleteBtn.Enabled = False
        SelBtnEnabledSub()

        For ii = 0 To CheckBox1.GetUpperBound(0)
            If CheckBox1(ii).Checked = True Then
                DeleteBtn.Enabled = True
                PhotoBtn.Enabled = False
                Exit For
            End If
        Next

    End Sub

    '=================================================================
    ' チェックした写真を削除
    '=================================================================
    Private Sub DeleteBtn_Click(sender As Object, e As EventArgs) Handles DeleteBtn.Click

        ' Nothing changes unless the user confirms.
        If MsgBox("削除してもいいですか？", MsgBoxStyle.YesNo +
            MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            For ii = 0 To CheckBox1.GetUpperBound(0)
                ' The handlers are removed first because clearing Checked below would raise
                ' CheckedChanged for each slot and re-run the button logic mid-loop; they are
                ' added back at the end.
                RemoveHandler CheckBox1(ii).CheckedChanged, AddressOf CheckBox1_CheckedChanged
            Next

            For ii = 0 To CheckBox1.GetUpperBound(0)
                If CheckBox1(ii).Checked Then                               '選択されていれば

                    PfPathArray(ii) = ""                                    '写真ファイルへのパス
                    PfCommentArray(ii) = ""                                 '写真に付記するコメント
                    PfUpdateArray(ii) = True                                '現在  frmPP00 に格納されている配列の更新状況
                    PicBox(ii).BorderStyle = BorderStyle.FixedSingle        '写真ボックスに枠線を追加
                    ' Restores the designer size before centring, so PicBoxLocationSetSub2 shifts
                    ' by zero and the empty box fills its whole cell.
                    PicBox(ii).Size = New Point(IniWidth, IniHeight)
                    PicBoxLocationSetSub2(ii)
                    Dim oldImg As Image = PicBox(ii).Image
                    PicBox(ii).Image = Nothing                              '写真ボックスに写真を消去
                    If oldImg IsNot Nothing Then oldImg.Dispose()
                    ' Resets the label to the one-based slot number, so slot 0 shows "1".
                    Label1(ii).Text = (ii + 1).ToString
                    Label1(ii).Location = New Point((PicBox(ii).Width - Label1(ii).Width) \ 2,
                                                   (PicBox(ii).Height - Label1(ii).Height) \ 2)
                    Label1(ii).Visible = True
                    Label7(ii).Text = ""
                    Label7(ii).Location = New Point(PicBox(ii).Left, CInt(PicBox(ii).Bottom + 4 * perDPIY))
                    CheckBox1(ii).Visible = False                           '背景を消してチェックボックスを非表示
                    CheckBox1(ii).Checked = False
                End If
            Next ii
            ' Save now marks the delete as unsaved. Import is re-enabled because delete can only
            ' run while a box is checked, so at least one slot has just been emptied.
            TsSave.Enabled = True
            PhotoBtn.Enabled = True
            DeleteBtn.Enabled = False

            For ii = 0 To CheckBox1.GetUpperBound(0)
                AddHandler CheckBox1(ii).CheckedChanged, AddressOf CheckBox1_CheckedChanged
            Next

        End If

    End Sub

    '=================================================================
    '  コントロール配列定義
    '=================================================================
    Private Sub controlArrayDefineSub()

        '-----------------------------------------------------------------
        '　本体
        '-----------------------------------------------------------------
        PicBox(0) = PicBox_00
        ' The designer box is moved into GroupBox1 so that all ten boxes share one parent and one
        ' coordinate space.
        PicBox(0).Parent = GroupBox1                                    '写真ボックスを追加
        PicBox(0).Visible = False
        ToolTip1.SetToolTip(PicBox(0), "")

        ' Boxes 1 to 9 copy the designer box's size mode and size; their locations are set later,
        ' when photos are placed.
        For ii = 1 To PicBox.GetUpperBound(0)
            PicBox(ii) = New PictureBox()
            PicBox(ii).Parent = GroupBox1
            PicBox(ii).SizeMode = PicBox(0).SizeMode
            PicBox(ii).Size = PicBox(0).Size
            PicBox(ii).Visible = False
            ToolTip1.SetToolTip(PicBox(ii), "")
        Next ii

        '-----------------------------------------------------------------
        '  写真番号
        '-----------------------------------------------------------------
        Label1(0) = Label1_00
        ' Each number label is a child of its box, so it moves with the box and is positioned
        ' relative to it.
        Label1(0).Parent = PicBox(0)
        Label1(0).Text = "1"
        Label1(0).Visible = False

        For ii = 1 To Label1.GetUpperBound(0)
            Label1(ii) = New Label
            Label1(ii).Parent = PicBox(ii)
            Label1(ii).Text = (ii + 1).ToString
            Label1(ii).Font = Label1(0).Font
            Label1(ii).AutoSize = True
            Label1(ii).Visible = False
        Next ii

        '-----------------------------------------------------------------
        '  写真下部コメント
        '-----------------------------------------------------------------
        Label7(0) = Label7_00
        Label7(0).Parent = GroupBox1
        Label7(0).Text = ""

        For ii = 1 To Label7.GetUpperBound(0)
            Label7(ii) = New Label
            Label7(ii).Parent = GroupBox1
            Label7(ii).Size = Label7(0).Size
            Label7(ii).TextAlign = Label7(0).TextAlign
            Label7(ii).Text = ""
            Label7(ii).Font = Label7(0).Font
            Label7(ii).AutoEllipsis = Label7(0).AutoEllipsis
        Next ii

        '-----------------------------------------------------------------
        '  写真左上チェックボックス
        '-----------------------------------------------------------------
        CheckBox1(0) = CheckBox1_0
        ' The check box sits at its box's top-left corner and, as a child, moves with the box.
        CheckBox1(0).Parent = PicBox(0)
        CheckBox1(0).Location = New Point(0, 0)
        CheckBox1(0).Checked = False
        CheckBox1(0).Visible = False
        ' Every check box shares this one handler; DeleteBtn_Click detaches it and attaches it
        ' again.
        AddHandler CheckBox1(0).CheckedChanged, AddressOf CheckBox1_CheckedChanged      'チェックボックスの選択
        For ii = 1 To CheckBox1.GetUpperBound(0)
            CheckBox1(ii) = New CheckBox()
            CheckBox1(ii).Parent = PicBox(ii)
            CheckBox1(ii).Location = New Point(0, 0)
            CheckBox1(ii).AutoSize = True
            CheckBox1(ii).Text = ""
            CheckBox1(ii).Checked = False
            CheckBox1(ii).Visible = False
            AddHandler CheckBox1(ii).CheckedChanged, AddressOf CheckBox1_CheckedChanged  'チェックボックスの選択
        Next ii

    End Sub

    '=================================================================
    'ToolTip対応
    '=================================================================
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles TsExit.MouseEnter,
                                                                                        TsSave.MouseEnter

        '-----------------------------------------------------------------
        ' ツールチップテキストをクリア
        '-----------------------------------------------------------------
        sender.tooltiptext = ""
        ' The item's own tooltip text is cleared above through a late-bound call, which Option
        ' Strict Off allows, so only this balloon shows, for 2000 ms.
        ToolTip1.AutoPopDelay = 2000
        ToolTip1.IsBalloon = True

        '-----------------------------------------------------------------
        ' ツールチップ表示
        '-----------------------------------------------------------------
        Select Case sender.name
            Case "TsExit"
                ' The tooltip is set on the whole strip, with its text chosen by the name of the
                ' item being hovered.
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "TsSave"
                ToolTip1.SetToolTip(ToolStrip1, "保存してウィンドウを閉じる")
        End Select

    End Sub

    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' Every balloon is drawn at a fixed 500x50 size, whatever its text.
        e.ToolTipSize = New Size(500, 50)
    End Sub

End Class
