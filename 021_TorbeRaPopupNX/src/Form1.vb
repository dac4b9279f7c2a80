' Shows one day's diary entry in a popup: body pages in a tab control or group box, weather mark,
' temperatures, up to three link files, photo thumbnails with a hover preview, and a menu of that
' day's videos. Callers set the write-only arg properties before showing the form, and DataType (1
' to 6) then drives which saved bounds are used, which page opens first, which toolbar buttons
' exist and how back/next moves. Load restores bounds, derives colours, builds the control arrays,
' calls DiaryDispSub and fades the form in with Timer1. Every navigation path updates popupDate,
' and for types 2 and 4 to 6 also the owner's or host view's selection, before calling
' DiaryDispSub to reload. Closing clears the host view's highlight and its popup reference, saves
' the bounds under the same key Load read, and deletes several registry values.
Imports System.Xml
Imports System.IO
Imports System.Math
Imports JaldaZa.NX
Imports BelraRa.NX
Imports TRZR_ClassLibrary
Imports CyriBex
Imports Microsoft.Win32

Namespace TorbeRaPopup.NX
Partial Public Class Form1
#Region "変数定義..."
    ''' <summary>
    ''' Values 7 and 8 are folded into 3 and every other value is kept as given; a value outside 1
    ''' to 6 matches no branch in Load, so no saved bounds are applied and TabControlFlag keeps its
    ''' default of 0.
    ''' </summary>
    Public WriteOnly Property argKubun As Integer
        Set(ByVal value As Integer)
            DataType = IIf(value = 7 OrElse value = 8, 3, value)   '7=メイン画面の日付一覧、8=全文検索：日付一覧(3)と同じ
        End Set
    End Property
    ''' <summary>
    ''' The navigation context read by every Select Case in this class: 1 steps through the
    ''' calendar, 2 through tree nodes, 3 through DateArray, and 4, 5 and 6 through the FmTableView,
    ''' FmBatchView and FmWeatherView objects.
    ''' </summary>
    Private DataType As Integer
    ''' <summary>
    ''' Used only for DataType 4 to 6, where Load keeps the saved size but places the form at this
    ''' point.
    ''' </summary>
    Public WriteOnly Property argLocat As Point
        Set(ByVal value As Point)
            Locat = value
        End Set
    End Property
    ''' <summary>
    ''' Formatting to yyyy/MM/dd and parsing back drops any time of day, so a value with a time part
    ''' becomes midnight of that day; FirstDate keeps it for the Home button.
    ''' </summary>
    Public WriteOnly Property argDate As String
        Set(ByVal value As String)
            popupDate = CDate(CDate(value).ToString("yyyy/MM/dd"))
            FirstDate = popupDate
        End Set
    End Property
    Public WriteOnly Property argPage As Integer
        Set(ByVal value As Integer)
            popupPage = value
        End Set
    End Property
    ''' <summary>
    ''' The text must hold a date in characters 0 to 9, a one-digit page number at index 11 and an
    ''' optional comment from index 13; e.g. a 16-character string with digit 3 at index 11 gives
    ''' popupPage 2 and a three-character comment. Fewer than 12 characters makes Substring throw,
    ''' and exactly 13 leaves the comment empty because the check needs 14.
    ''' </summary>
    Public WriteOnly Property argText As String
        Set(ByVal value As String)
            If value.Length >= 14 Then
                popupComment = value.Substring(13)
            Else
                popupComment = ""
            End If
            popupDate = CDate(value.Substring(0, 10))
            popupPage = value.Substring(11, 1) - 1
        End Set
    End Property
    Private TabControlFlag As Integer  '1＝TabControl1、3=GroupBox2
    Private FirstDate As Date
    Public popupDate As Date
    ''' <summary>
    ''' Zero-based page index; Load copies it into curTabIdx when it picks the first page, and
    ''' NextBackSub2 and ReShow copy it again.
    ''' </summary>
    Private popupPage As Integer
    Private popupComment As String
    ''' <summary>
    ''' DateIdx is found with Array.IndexOf against popupDate, so argDate or argText must be set
    ''' before argDateArray; a date not in the array gives -1.
    ''' </summary>
    Private DateArray() As Date
    Public DateIdx As Integer
    Public WriteOnly Property argDateArray As Date()
        Set(ByVal value As Date())
            DateArray = value
            DateIdx = Array.IndexOf(DateArray, popupDate)
        End Set
    End Property
    ''' <summary>
    ''' The three host views are late-bound Objects whose members are resolved at run time; which
    ''' one is non-Nothing decides what FormClosing resets and which button states ReShow
    ''' recomputes.
    ''' </summary>
    Public WriteOnly Property argTableView As Object
        Set(ByVal value As Object)
            FmTableView = value
        End Set
    End Property
    Public WriteOnly Property argBatchView As Object
        Set(ByVal value As Object)
            FmBatchView = value
        End Set
    End Property
    Public WriteOnly Property argWeatherView As Object
        Set(ByVal value As Object)
            FmWeatherView = value
        End Set
    End Property
    Private Locat As Point
    ''' <summary>
    ''' Set only in Shown, so grid painting, resize handling, tab selection, VScroll repaint and the
    ''' thumbnail hover all do nothing while Load is still laying out controls.
    ''' </summary>
    Private LoadSw As Boolean = False
    Private mousePoint As Point
    ''' <summary>
    ''' Filled by DiarySplit with each page's own name; an empty element makes the tab caption fall
    ''' back to tabName, and the array is cleared when the day has no data so names from the
    ''' previous day are not shown.
    ''' </summary>
    Private curTabName(6) As String   '切り替え時の初期値はtabNameの内容。要素0は"本文"
    Private TabSu As Integer
    ''' <summary>
    ''' The larger of Tab2PageSu and the page count found in the loaded diary; tabs 1 to curTabSu-1
    ''' get captions and page icons.
    ''' </summary>
    Private curTabSu As Integer        '表示タブの数
    ''' <summary>
    ''' Index of the displayed page; it is mapped through pageOrder to find the RtfBuffer entry, and
    ''' 0 also shows the topics group above the text.
    ''' </summary>
    Private curTabIdx As Integer
    ''' <summary>
    ''' True when the strip below the text has anything to show (video icon, photos or links);
    ''' TabControlHeightSetSub then stops the text area above SplitContainer1.
    ''' </summary>
    Private TabHeightSw As Boolean
    ''' <summary>
    ''' Raised by 10 on each Timer1 tick; opacity is FadeInCtr/100 until it reaches 100.
    ''' </summary>
    Private FadeInCtr As Integer        '0で初期化
    ''' <summary>
    ''' Image returned by PicAlphaDispFunction on hover; MouseLeave puts it back on the thumbnail
    ''' and clears it.
    ''' </summary>
    Private tempImage As Image
    Private PicBox2InitWidth As Integer    '（サムネイル）ピクチャボックスの初期幅
    Private PicBox2InitHeight As Integer   '（サムネイル）ピクチャボックスの初期高さ
    ''' <summary>
    ''' Filled in controlArrayDefineSub so link labels and icons can be addressed by index 0 to 2;
    ''' the index also comes from the last character of a label's name.
    ''' </summary>
    Private LinkLabel1(2) As LinkLabel
    Private LinkIcon1(2) As PictureBox
    Private PictureBox2() As PictureBox
    Private PictureBox6() As PictureBox
    ''' <summary>
    ''' Full image paths indexed like the thumbnails; PhotoHensyuSub fills it and the hover preview
    ''' reads it by the thumbnail's three-digit name suffix.
    ''' </summary>
    Private picPath(PicMaxKensu - 1) As String
#End Region

#Region "FORM委譲イベント..."
    ''' <summary>
    ''' The order of steps matters: bounds are restored before the off-screen checks, the colours
    ''' and the control arrays are created before the first DiaryDispSub, and opacity is set to 0
    ''' only after content is loaded so the fade starts from a filled form.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Me.DoubleBuffered = True
        Dim g As Graphics = Me.CreateGraphics
        ' Scale factors against the 96 dpi baseline; at 144 dpi both are 1.5, so the 52 by 44
        ' thumbnail size becomes 78 by 66 and every pixel offset below grows the same way.
        perDPIX = g.DpiX / 96.0F
        perDPIY = g.DpiY / 96.0F
        g.Dispose()

        PicBox2InitWidth = CInt(52 * perDPIX)    'ｻﾑﾈｲﾙコントロール生成用
        PicBox2InitHeight = CInt(44 * perDPIY)   'ｻﾑﾈｲﾙコントロール生成用

        ' Defaults to 99 when no setting exists; the photo arrays and the runtime thumbnail boxes
        ' are all sized from this value, so thumbnails are numbered 000 up to PicMaxKensu-1.
        PicMaxKensu = GetSetting("TorbeRa.NP", "Photo", "PicMaxKensu", 99)
        ReDim picFileName(PicMaxKensu - 1)
        ReDim picThumbs(PicMaxKensu - 1)
        ReDim picComment(PicMaxKensu - 1)

        '前回の終了時のFormの位置とサイズを復元する
        Dim Bound1, Bound2, Bound3, Bound4, Bound5, Bound6 As String
        Dim arrBound1() As String, arrBound2() As String, arrBound3() As String
        Dim arrBound4() As String, arrBound5() As String, arrBound6() As String

        ' Types 1 to 3 store left,top,width,height, while 4 to 6 store only width,height and take
        ' their position from argLocat. The default is built from the current bounds, so the first
        ' run keeps the designer size; a stored value with fewer comma parts makes the array index
        ' throw.
        Select Case DataType
            Case 1
                Bound1 = GetSetting("TorbeRa.NP", "Popup", "meBound1", CStr(Me.Left) & "," & CStr(Me.Top) & "," & CStr(Me.Width) & "," & CStr(Me.Height))
                arrBound1 = Split(Bound1, ",")
                SetBounds(CInt(arrBound1(0)), CInt(arrBound1(1)), CInt(arrBound1(2)), CInt(arrBound1(3)))
            Case 2
                Bound2 = GetSetting("TorbeRa.NP", "Popup", "meBound2", CStr(Me.Left) & "," & CStr(Me.Top) & "," & CStr(Me.Width) & "," & CStr(Me.Height))
                arrBound2 = Split(Bound2, ",")
                SetBounds(CInt(arrBound2(0)), CInt(arrBound2(1)), CInt(arrBound2(2)), CInt(arrBound2(3)))
            Case 3
                Bound3 = GetSetting("TorbeRa.NP", "Popup", "meBound3", CStr(Me.Left) & "," & CStr(Me.Top) & "," & CStr(Me.Width) & "," & CStr(Me.Height))
                arrBound3 = Split(Bound3, ",")
                SetBounds(CInt(arrBound3(0)), CInt(arrBound3(1)), CInt(arrBound3(2)), CInt(arrBound3(3)))
            Case 4
                Bound4 = GetSetting("TorbeRa.NP", "Popup", "meBound4", CStr(Me.Width) & "," & CStr(Me.Height))
                arrBound4 = Split(Bound4, ",")
                Me.Size = New Point(CInt(arrBound4(0)), CInt(arrBound4(1)))
                Me.Location = Locat
            Case 5
                Bound5 = GetSetting("TorbeRa.NP", "Popup", "meBound5", CStr(Me.Width) & "," & CStr(Me.Height))
                arrBound5 = Split(Bound5, ",")
                Me.Size = New Point(CInt(arrBound5(0)), CInt(arrBound5(1)))
                Me.Location = Locat
            Case 6
                Bound6 = GetSetting("TorbeRa.NP", "Popup", "meBound6", CStr(Me.Width) & "," & CStr(Me.Height))
                arrBound6 = Split(Bound6, ",")
                Me.Size = New Point(CInt(arrBound6(0)), CInt(arrBound6(1)))
                Me.Location = Locat
        End Select

        'この実装を採用
        Dim rightEdge As Integer = Me.Right
        ' Checks against the primary screen's working area only. When the right edge overflows,
        ' the first move always lands left of the old position, so the form is then put fully to
        ' the left of where it was with a 30-pixel gap; e.g. width 1920, form width 400 at left
        ' 1700 gives right 2100, then left 1520, then 1700-400-30 = 1270.
        If rightEdge > Screen.PrimaryScreen.WorkingArea.Width Then
            'Window右下が作業領域右下からはみ出ていないかチェック
            Dim curLeft As Integer = Me.Left
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            If Me.Left < curLeft Then
                Me.Left = curLeft - Me.Width - 30 * perDPIX
            End If
        End If


        Dim Bottomother As Integer = Me.Bottom
        ' Only the bottom is pulled back; the form is raised until its bottom meets the
        ' working-area bottom.
        If Bottomother > Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If

        PopupRegistrySub()

        '背景色を決定
        Dim colorComp As New BaseColorComp(MainBgColor, "render")
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro
        '初期タブ位置を決定
        Select Case DataType
            Case 1
                TabControlFlag = 1
                curTabIdx = popupPage
            Case 2
                TabControlFlag = 3
                curTabIdx = popupPage
            Case 3
                TabControlFlag = IIf(popupPage = 9, 1, 3)
                curTabIdx = IIf(popupPage = 9, 0, popupPage)
            Case 4
                TabControlFlag = 3
                curTabIdx = popupPage
            Case 5
                TabControlFlag = 3
                curTabIdx = popupPage
            Case 6
                TabControlFlag = 1
                curTabIdx = 0
        End Select

        ' Only type 1 keeps all five buttons (day, month and home); the other types hide the month
        ' and home buttons and set back/next from their own position at either end of their
        ' sequence.
        Select Case DataType
            Case 2
                tsBack.ToolTipText = "前のお気に入りに戻る"
                tsNext.ToolTipText = "次のお気に入りに進む"
                TsHome.Visible = False
                TsBack2.Visible = False
                TsNext2.Visible = False
                Dim node As TreeNode = CurNodeGet(Me)
                If node.PrevNode Is Nothing Then tsBack.Enabled = False
                ' For tree navigation, next is disabled when there is no next sibling or it is
                ' tagged Root or Folder, so stepping stays among entry nodes.
                If node.NextNode Is Nothing OrElse node.NextNode.Tag = "Root" OrElse node.NextNode.Tag = "Folder" Then tsNext.Enabled = False
            Case 3
                tsBack.ToolTipText = "前に戻る"
                tsNext.ToolTipText = "次に進む"
                TsHome.Visible = False
                TsBack2.Visible = False
                TsNext2.Visible = False
                If DateIdx = 0 Then tsBack.Enabled = False
                If DateIdx = DateArray.GetUpperBound(0) Then tsNext.Enabled = False
            Case 4
                tsBack.Enabled = IIf(FmTableView.TvDateIdx = 0, False, True)
                tsNext.Enabled = IIf(FmTableView.TvDateIdx = FmTableView.CellPosArray.GetUpperBound(0), False, True)
                TsHome.Visible = False
                TsBack2.Visible = False
                TsNext2.Visible = False
            Case 5
                tsBack.Enabled = IIf(FmBatchView.RowIdx = 0, False, True)
                tsNext.Enabled = IIf(FmBatchView.RowIdx = FmBatchView.LastDay - 1, False, True)
                TsHome.Visible = False
                TsBack2.Visible = False
                TsNext2.Visible = False
            Case 6
                Dim tempInt As Integer = FmWeatherView.WPosArray(FmWeatherView.WPicIdx)
                tsBack.Enabled = IIf(FmWeatherView.WPicIdx = 0, False, True)
                tsNext.Enabled = IIf(FmWeatherView.WPicIdx = FmWeatherView.WPosArray.GetUpperBound(0), False, True)
                TsHome.Visible = False
                TsBack2.Visible = False
                TsNext2.Visible = False
        End Select

        'コントロール配列実体化
        controlArrayDefineSub()

        Me.BackColor = BaseLightColor
        GroupBox2.Visible = False
        PictureBox1.Visible = False
        RichTextBox1.ReadOnly = True
        RichTextBox1.TabStop = False
        RichTextBox1.Clear()
        Label7.Text = ""
        Label7.BorderStyle = BorderStyle.None
        PictureBox8.BringToFront()
        TsLabel2.Text = ""
        LinkLabel1_0.Text = ""
        LinkLabel1_1.Text = ""
        LinkLabel1_2.Text = ""

        'ディレクトリーセットサブ呼び出し
        PathSetSub()

        splWeatherTextGetSub()

        'Photo表示パネル設定
        Panel3.Parent = Me
        Panel3.Visible = False
        Label3.Text = ""
        Label4.Text = ""
        PhotoPanelInitSub(Panel3, 20)
        SplitContainer1.Panel1.AutoScrollMargin = New Size(20, 0)

        ' The first display also loads photos, header data and links; a 50 ms interval and ten
        ' steps of 10 give a fade of about half a second.
        DiaryDispSub(True)
        FadeInCtr = 0
        Me.Opacity = 0
        Timer1.Interval = 50
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' E.g. after five ticks FadeInCtr is 50 and opacity 0.5; at 100 the timer stops, the form
    ''' repaints so grid lines are drawn and the text box takes focus.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        FadeInCtr += 10
        If FadeInCtr >= 100 Then
            Me.Opacity = 100
            Timer1.Stop()
            Invalidate()
            RichTextBox1.Focus()
        Else
            Me.Opacity = (FadeInCtr / 100)
        End If
    End Sub
    ''' <summary>
    ''' Grid lines are drawn only after Shown, because the text box is still being sized during
    ''' Load.
    ''' </summary>
    Public Sub Form1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If LoadSw Then
            '罫線の描画
            GridDrawSub(RichTextBox1)
        End If
    End Sub
    Public Sub Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        Call New Gradation().ControlGradation(Panel2, e.Graphics, BaseMiddleColor2, BaseLightColor, SystemColors.Control, 1)
    End Sub
    ''' <summary>
    ''' Recomputes the text area height from the strip state kept in TabHeightSw; skipped before
    ''' Shown.
    ''' </summary>
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If LoadSw Then
            TabControlHeightSetSub()
            Invalidate()
        End If
    End Sub
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadSw = True
    End Sub
    ''' <summary>
    ''' For whichever host view is set, clears its highlighted cell or picture, sets its index to -1
    ''' so it knows nothing is selected, disposes and clears its FmPopup reference and re-enables
    ''' its toolbars. In the table view each logical cell spans two grid columns, hence X*2 and
    ''' X*2+1.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim keyDiary As Microsoft.Win32.RegistryKey

        If FmTableView IsNot Nothing Then
            Dim TempRowCol As Point = New Point(FmTableView.ColIdx, FmTableView.RowIdx)
            FmTableView.DataGridView1(TempRowCol.X * 2, TempRowCol.Y).Style.BackColor = Color.White
            FmTableView.DataGridView1(TempRowCol.X * 2 + 1, TempRowCol.Y).Style.BackColor = Color.White
            FmTableView.ColIdx = -1
            FmTableView.RowIdx = -1
            FmTableView.FmPopup.Dispose()
            FmTableView.FmPopup = Nothing
            FmTableView.ToolStrip1.Enabled = True
            FmTableView.ToolStrip2.Enabled = True
        End If
        If FmBatchView IsNot Nothing Then
            FmBatchView.DataGridViewEx1(FmBatchView.ColIdx, FmBatchView.RowIdx).Style.BackColor = Color.White
            FmBatchView.ColIdx = -1
            FmBatchView.RowIdx = -1
            FmBatchView.FmPopup.Dispose()
            FmBatchView.FmPopup = Nothing
            FmBatchView.ToolStrip1.Enabled = True
            FmBatchView.ToolStrip2.Enabled = True
        End If
        If FmWeatherView IsNot Nothing Then
            Dim TempInt As Integer = FmWeatherView.WPosArray(FmWeatherView.WPicIdx)
            FmWeatherView.WPicBox(TempInt).BackColor = Color.Transparent
            FmWeatherView.WPicIdx = -1
            FmWeatherView.FmPopup.Dispose()
            FmWeatherView.FmPopup = Nothing
            FmWeatherView.ToolStrip1.Enabled = True
        End If

        '現在のFormの位置とサイズを保存する
        Select Case DataType
            Case 1
                Call SaveSetting("TorbeRa.NP", "Popup", "meBound1", CStr(Me.Left) & "," & CStr(Me.Top) & "," & CStr(Me.Width) & "," & CStr(Me.Height))
            Case 2
                Call SaveSetting("TorbeRa.NP", "Popup", "meBound2", CStr(Me.Left) & "," & CStr(Me.Top) & "," & CStr(Me.Width) & "," & CStr(Me.Height))
            Case 3
                Call SaveSetting("TorbeRa.NP", "Popup", "meBound3", CStr(Me.Left) & "," & CStr(Me.Top) & "," & CStr(Me.Width) & "," & CStr(Me.Height))
            Case 4
                Call SaveSetting("TorbeRa.NP", "Popup", "meBound4", CStr(Me.Width) & "," & CStr(Me.Height))
            Case 5
                Call SaveSetting("TorbeRa.NP", "Popup", "meBound5", CStr(Me.Width) & "," & CStr(Me.Height))
            Case 6
                Call SaveSetting("TorbeRa.NP", "Popup", "meBound6", CStr(Me.Width) & "," & CStr(Me.Height))
        End Select

        ' DeleteValue with False does not throw when a value is missing, so closing works whether
        ' or not these values were ever written.
        keyDiary = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\StartUp", True)
        If keyDiary IsNot Nothing Then
            keyDiary.DeleteValue("PopupPanelWidth", False)
            keyDiary.DeleteValue("PopupPanelHeight", False)
            keyDiary.DeleteValue("PopupPanelLayoutFlag", False)
            keyDiary.DeleteValue("PopupPaneDistance", False)
            keyDiary.Close()
        End If
        keyDiary = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Popup", True)
        If keyDiary IsNot Nothing Then
            keyDiary.DeleteValue("PanelDistance", False)
            keyDiary.DeleteValue("LayoutFlag", False)
            keyDiary.DeleteValue("meTop", False)
            keyDiary.DeleteValue("meLeft", False)
            keyDiary.DeleteValue("meWidth", False)
            keyDiary.DeleteValue("meHeight", False)
            keyDiary.Close()
        End If
    End Sub
#End Region

#Region "FORM委譲イベント以外..."
    ''' <summary>
    ''' Lets a host reuse an open popup after it has changed its own index: the back/next states are
    ''' recomputed from the host and the day is redisplayed; only the batch view also resets the
    ''' page to popupPage.
    ''' </summary>
    Public Sub ReShow()
        If FmBatchView IsNot Nothing Then
            tsBack.Enabled = IIf(FmBatchView.RowIdx = 0, False, True)
            tsNext.Enabled = IIf(FmBatchView.RowIdx = FmBatchView.LastDay - 1, False, True)
            curTabIdx = popupPage
        End If
        If FmTableView IsNot Nothing Then
            tsBack.Enabled = IIf(FmTableView.TvDateIdx = 0, False, True)
            tsNext.Enabled = IIf(FmTableView.TvDateIdx = FmTableView.CellPosArray.GetUpperBound(0), False, True)
        End If
        If FmWeatherView IsNot Nothing Then
            tsBack.Enabled = IIf(FmWeatherView.WPicIdx = 0, False, True)
            tsNext.Enabled = IIf(FmWeatherView.WPicIdx = FmWeatherView.WPosArray.GetUpperBound(0), False, True)
        End If
        DiaryDispSub(True)
        RichTextBox1.Focus()
    End Sub
    ''' <summary>
    ''' The hand cursor also blocks dragging from the toolbar, because Panel_MouseDown starts a drag
    ''' only while the cursor is the default one.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsExit.MouseEnter, tsNext.MouseEnter, tsBack.MouseEnter, TsNext2.MouseEnter, TsBack2.MouseEnter, TsHome.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(sender As System.Object, e As System.EventArgs) Handles tsExit.MouseLeave, tsNext.MouseLeave, tsBack.MouseLeave, TsNext2.MouseLeave, TsBack2.MouseLeave, TsHome.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Exit closes at once; every other button is routed by DataType. Type 1 moves the date by
    ''' calendar arithmetic, where AddMonths clamps the day, so the 31st plus one month in a 30-day
    ''' month lands on the 30th, and Home returns to FirstDate.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Close()
                Exit Sub
            Case Else
                Select Case DataType
                    Case 1
                        Select Case e.ClickedItem.Name
                            Case "tsNext"
                                popupDate = popupDate.AddDays(1)
                                DiaryDispSub(True)
                                Invalidate()
                            Case "tsBack"
                                popupDate = popupDate.AddDays(-1)
                                DiaryDispSub(True)
                                Invalidate()
                            Case "TsNext2"
                                popupDate = popupDate.AddMonths(1)
                                DiaryDispSub(True)
                                Invalidate()
                            Case "TsBack2"
                                popupDate = popupDate.AddMonths(-1)
                                DiaryDispSub(True)
                                Invalidate()
                            Case "TsHome"
                                popupDate = FirstDate
                                DiaryDispSub(True)
                                Invalidate()
                        End Select

                    Case 2
                        Select Case e.ClickedItem.Name
                            Case "tsNext"
                                NextBackSub2("next", CurNodeGet(Me))
                            Case "tsBack"
                                NextBackSub2("back", CurNodeGet(Me))
                        End Select
                    Case 3
                        Select Case e.ClickedItem.Name
                            Case "tsNext"
                                NextBackSub3(1)
                                Invalidate()
                            Case "tsBack"
                                NextBackSub3(-1)
                                Invalidate()
                        End Select
                    Case 4
                        Select Case e.ClickedItem.Name
                            Case "tsNext"
                                NextBackSub4(1)
                            Case "tsBack"
                                NextBackSub4(-1)
                        End Select
                    Case 5
                        Select Case e.ClickedItem.Name
                            Case "tsNext"
                                NextBackSub5(1)
                            Case "tsBack"
                                NextBackSub5(-1)
                        End Select
                    Case 6
                        Select Case e.ClickedItem.Name
                            Case "tsNext"
                                NextBackSub6(1)
                            Case "tsBack"
                                NextBackSub6(-1)
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Left and Right mirror back and next for every type and are marked handled. For type 1 the
    ''' arrows step a day without checking button state, and F keys pick tabs only when the tab
    ''' control is shown.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
                Exit Sub
            Case Keys.Left
                Select Case DataType
                    Case 1
                        popupDate = popupDate.AddDays(-1)
                        DiaryDispSub(True)
                        Invalidate()
                    Case 2
                        NextBackSub2("back", CurNodeGet(Me))
                    Case 3
                        NextBackSub3(-1)
                        Invalidate()
                    Case 4
                        NextBackSub4(-1)
                    Case 5
                        NextBackSub5(-1)
                    Case 6
                        NextBackSub6(-1)
                End Select
                e.Handled = True
                Exit Sub
            Case Keys.Right
                Select Case DataType
                    Case 1
                        popupDate = popupDate.AddDays(1)
                        DiaryDispSub(True)
                        Invalidate()
                    Case 2
                        NextBackSub2("next", CurNodeGet(Me))
                    Case 3
                        NextBackSub3(1)
                        Invalidate()
                    Case 4
                        NextBackSub4(1)
                    Case 5
                        NextBackSub5(1)
                    Case 6
                        NextBackSub6(1)
                End Select
                e.Handled = True
                Exit Sub
            Case Keys.F1 To Keys.F8
                If TabControlFlag = 1 Then
                    ' The index comes from the last character of the key name, e.g. F3 gives 2; a
                    ' tab is selected only if it differs from the current one and has a caption,
                    ' because tabs without a caption are unused pages.
                    Dim idx As Integer = CInt(e.KeyCode.ToString.Substring(e.KeyCode.ToString.Length - 1)) - 1
                    If idx <> TabControl1.SelectedIndex AndAlso TabControl1.TabPages.Item(idx).Text <> "" Then
                        TabControl1.SelectTab(idx)
                        e.Handled = True
                        Exit Sub
                    End If
                Else
                    'ファンクションキーの利用が不可
                    MsgBox("このキーは利用できません", MsgBoxStyle.Information, "徒然Diary.NX")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Reads the neighbouring node's text in the same layout as argText, selects that node in the
    ''' owner's TreeView so the owner follows, clears two owner labels and recomputes back/next with
    ''' the same Root/Folder rule as Load. Any exception ends the step silently.
    ''' </summary>
    Private Sub NextBackSub2(ByVal val As String, ByRef sn As TreeNode)
        Try
            Dim node As TreeNode = Nothing
            If val = "back" Then node = sn.PrevNode
            If val = "next" Then node = sn.NextNode
            If node IsNot Nothing Then
                If node.Text.Length >= 14 Then
                    popupComment = node.Text.Substring(13)
                Else
                    popupComment = ""
                End If
                popupDate = CDate(node.Text.Substring(0, 10))
                popupPage = node.Text.Substring(11, 1) - 1
                CType(Me.Owner.Controls("Panel1").Controls("TreeView1"), TreeView).SelectedNode = node
                Me.Owner.Controls("Label1").Text = ""
                Me.Owner.Controls("Label3").Text = ""
                tsBack.Enabled = IIf(node.PrevNode Is Nothing, False, True)
                tsNext.Enabled = IIf(node.NextNode Is Nothing OrElse node.NextNode.Tag = "Root" OrElse node.NextNode.Tag = "Folder", False, True)

                curTabIdx = popupPage
                DiaryDispSub(True)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Requires the Owner to contain Panel1 holding TreeView1; if either is missing the chained
    ''' Controls lookup throws.
    ''' </summary>
    Private Function CurNodeGet(ByRef mee As Form) As TreeNode
        Return CType(mee.Owner.Controls("Panel1").Controls("TreeView1"), TreeView).SelectedNode
    End Function
    ''' <summary>
    ''' Refuses to step past either end, e.g. with five dates and DateIdx 4, a step of +1 returns at
    ''' once; otherwise the new date is taken from the array and both buttons are recomputed.
    ''' </summary>
    Private Sub NextBackSub3(ByVal val As Integer)
        If val < 0 AndAlso DateIdx = 0 Then Exit Sub
        If val > 0 AndAlso DateIdx = DateArray.GetUpperBound(0) Then Exit Sub
        Try
            DateIdx += val
            popupDate = DateArray(DateIdx)

            tsBack.Enabled = IIf(DateIdx = 0, False, True)
            tsNext.Enabled = IIf(DateIdx = DateArray.GetUpperBound(0), False, True)

            DiaryDispSub(True)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the button states as bounds, so a key press while a button is disabled does nothing.
    ''' The old cell pair is unhighlighted, TvDateIdx moves, the new cell comes from CellPosArray
    ''' and is highlighted, and popupDate moves by one day per step, keeping neighbouring
    ''' CellPosArray entries one day apart.
    ''' </summary>
    Private Sub NextBackSub4(ByVal val As Integer)
        If FmTableView Is Nothing Then Exit Sub
        If val = 1 AndAlso tsNext.Enabled = False Then Exit Sub
        If val = -1 AndAlso tsBack.Enabled = False Then Exit Sub
        FmTableView.DataGridView1(FmTableView.ColIdx * 2, FmTableView.RowIdx).Style.BackColor = Color.White
        FmTableView.DataGridView1(FmTableView.ColIdx * 2 + 1, FmTableView.RowIdx).Style.BackColor = Color.White
        FmTableView.TvDateIdx += val
        tsBack.Enabled = IIf(FmTableView.TvDateIdx = 0, False, True)
        tsNext.Enabled = IIf(FmTableView.TvDateIdx = FmTableView.CellPosArray.GetUpperBound(0), False, True)
        FmTableView.ColIdx = FmTableView.CellPosArray(FmTableView.TvDateIdx).X
        FmTableView.RowIdx = FmTableView.CellPosArray(FmTableView.TvDateIdx).Y
        Dim TempRowCol As Point = FmTableView.CellPosArray(FmTableView.TvDateIdx)
        FmTableView.DataGridView1(TempRowCol.X * 2, TempRowCol.Y).Style.BackColor = Color.Honeydew
        FmTableView.DataGridView1(TempRowCol.X * 2 + 1, TempRowCol.Y).Style.BackColor = Color.Honeydew
        popupDate = popupDate.AddDays(val)
        DiaryDispSub(True)
        Invalidate()
    End Sub
    ''' <summary>
    ''' One grid row per day, so with LastDay 30 the rows run 0 to 29 and next is disabled at row
    ''' 29; the column stays fixed while the highlight moves down or up.
    ''' </summary>
    Private Sub NextBackSub5(ByVal val As Integer)
        If FmBatchView Is Nothing Then Exit Sub
        If val = 1 AndAlso tsNext.Enabled = False Then Exit Sub
        If val = -1 AndAlso tsBack.Enabled = False Then Exit Sub
        FmBatchView.DataGridViewEx1(FmBatchView.ColIdx, FmBatchView.RowIdx).Style.BackColor = Color.White
        FmBatchView.RowIdx += val
        tsBack.Enabled = IIf(FmBatchView.RowIdx = 0, False, True)
        tsNext.Enabled = IIf(FmBatchView.RowIdx = FmBatchView.LastDay - 1, False, True)
        FmBatchView.DataGridViewEx1(FmBatchView.ColIdx, FmBatchView.RowIdx).Style.BackColor = Color.Azure
        popupDate = popupDate.AddDays(val)
        DiaryDispSub(True)
        Invalidate()
    End Sub
    ''' <summary>
    ''' WPosArray maps the step index to a WPicBox index, so the old box is cleared and the new one
    ''' highlighted through that mapping before the date moves by one day.
    ''' </summary>
    Private Sub NextBackSub6(val As Integer)
        If FmWeatherView Is Nothing Then Exit Sub
        If val = 1 AndAlso Me.tsNext.Enabled = False Then Exit Sub
        If val = -1 AndAlso Me.tsBack.Enabled = False Then Exit Sub
        Dim TempInt As Integer = FmWeatherView.WPosArray(FmWeatherView.WPicIdx)
        FmWeatherView.WPicBox(TempInt).BackColor = Color.Transparent
        FmWeatherView.WPicIdx = FmWeatherView.WPicIdx + val
        Me.tsBack.Enabled = IIf(FmWeatherView.WPicIdx = 0, False, True)
        Me.tsNext.Enabled = IIf(FmWeatherView.WPicIdx = FmWeatherView.WPosArray.GetUpperBound(0), False, True)
        TempInt = FmWeatherView.WPosArray(FmWeatherView.WPicIdx)
        FmWeatherView.WPicBox(TempInt).BackColor = Color.Honeydew
        popupDate = popupDate.AddDays(val)
        DiaryDispSub(True)
        Invalidate()
    End Sub
    ''' <summary>
    ''' Tabs with an empty caption cannot be chosen; for the others only the text page is reloaded
    ''' (False), leaving header, links and photos as they are.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        If LoadSw = False Then Exit Sub
        Dim str As String = TabControl1.TabPages.Item(e.TabPageIndex).Text
        If str = "" Then
            e.Cancel = True  '選択を無効にする
        Else
            curTabIdx = TabControl1.SelectedIndex
            DiaryDispSub(False)
            Me.Invalidate()

        End If
    End Sub
    ''' <summary>
    ''' Core redisplay used by every navigation path. The text page is always reloaded; with
    ''' PhotoYes it also refreshes the date header, weather, temperature, tab captions, links,
    ''' photos, videos and the text area height.
    ''' </summary>
    Public Sub DiaryDispSub(ByVal PhotoYes As Boolean)  ' TopMain HENSU
        Dim flagyesno As Boolean = False
        Dim tempBackF As Boolean, tempNextF As Boolean
        Dim ii As Integer

        Me.Cursor = Cursors.WaitCursor

        'カーソルの設定
        If DataType <> 1 Then
            tempBackF = tsBack.Enabled
            tempNextF = tsNext.Enabled
            tsBack.Enabled = False
            tsNext.Enabled = False
            Application.DoEvents()
        End If

        '終わったらギョウ番号を一番目に持って行き、それから再表示
        RichTextBox1.Visible = False
        PageSetSub()
        TopicsAndHonbunEditSub1() '//状態の本文指定
        SearchStringHighlightSub()
        RichTextBox1.Visible = True
        RichTextBox1.SelectionStart = 0

        '   ************天気、気温データを読み込み
        If PhotoYes Then
            Label1.Text = popupDate.ToString("yyyy/MM/dd")
            Label2.Text = "（" & popupDate.ToString("ddd") & "）"
            ' ToString("ddd") depends on the current culture; the red and blue branches match only
            ' Japanese day names, so under another culture the label stays black.
            Select Case popupDate.ToString("ddd")
                Case "日"
                    Label2.ForeColor = Color.Red
                Case "土"
                    Label2.ForeColor = Color.Blue
                Case Else
                    Label2.ForeColor = Color.Black
            End Select
            Label2.Left = Label1.Right


            '天気マーク表示
            Dim myWeather As Weather
            myWeather = New Weather(weatherFile, splWeatherImageFolder)

            With myWeather
                .weatherDataRead(popupDate.ToString("yyyy/MM/dd"))
                PictureBox1.Image = .WeatherMarkPro
                PictureBox1.Visible = True
            End With

            Dim myClass5 As KionInfo
            myClass5 = New KionInfo(KionFile)
            myClass5.KionDataRead(CDate(popupDate.ToString("yyyy/MM/dd")))
            ' Shows whichever of low and high is present, and clears the label when neither is.
            If myClass5.KionLStrLink <> "" AndAlso myClass5.KionHStrLink <> "" Then
                Label6.Text = "最低:" & myClass5.KionLStrLink & "℃、最高:" & myClass5.KionHStrLink & "℃"
            ElseIf myClass5.KionLStrLink <> "" AndAlso myClass5.KionHStrLink = "" Then
                Label6.Text = "最低:" & myClass5.KionLStrLink & "℃"
            ElseIf myClass5.KionLStrLink = "" AndAlso myClass5.KionHStrLink <> "" Then
                Label6.Text = "最高:" & myClass5.KionHStrLink & "℃"
            Else
                Label6.Text = ""
            End If
            Label10.Text = myClass5.CommentLink

            '   ************タブコントロール書き込み、表示、選択(終わりにIdx&キャレット状態復元)
            If TabControlFlag = 1 Then
                TabControl1.TabPages(0).Text = "トピックス/本文(F1)"
                For i As Integer = 1 To TabControl1.TabCount - 1
                    TabControl1.TabPages(i).Text = ""
                Next
                For ii = 1 To curTabSu - 1
                    Dim tempINT As Integer = pageOrder(ii) - 2
                    TabControl1.TabPages(ii).Text = IIf(curTabName(tempINT) = "", tabName(tempINT), curTabName(tempINT)) & "(F" & ii + 1 & ")"
                Next
                TabControl1.ImageList = ImageList1
                ' Page 0 also counts as filled when only the topics text is present.
                TabControl1.TabPages(0).ImageIndex = IIf(RtfBuffer(CInt(pageOrder(0)) - 1).Text <> "" Or Label7.Text <> "", 0, -1)
                For ii = 1 To curTabSu - 1
                    TabControl1.TabPages(ii).ImageIndex = IIf(RtfBuffer(CInt(pageOrder(ii)) - 1).Text <> "", 0, -1)
                Next
            Else
                If curTabIdx = 0 Then
                    GroupBox2.Text = "トピックス/本文"
                Else
                    GroupBox2.Text = curTabName(curTabIdx - 1)
                End If
            End If

            'リンクファイルの有無判定を行って、その内容を画面表示する
            flagyesno = IIf(File.Exists(linkFolder & popupDate.ToString("yyyyMMdd") & ".txt"), True, False)

            '動画データのチェック
            Dim VideoDateFolderPath As String = VideoInfoFolderPath & popupDate.ToString("yyyyMMdd")
            PictureBox5.Visible = Directory.Exists(VideoDateFolderPath)

            ' SplitContainer1 starts after the video icon when one is shown and otherwise takes
            ' its place; with links the link panel gets 200 scaled pixels and without them it is
            ' collapsed.
            SplitContainer1.Left = IIf(PictureBox5.Visible = False, PictureBox5.Left, PictureBox5.Right + 8 * perDPIX)
            SplitContainer1.Width = CInt(TabControl1.Width - SplitContainer1.Left - 8 * perDPIX)

            SplitContainer1.SplitterDistance = IIf(flagyesno = True, SplitContainer1.Width - 200 * perDPIX, SplitContainer1.Width)
            SplitContainer1.Panel2Collapsed = Not flagyesno
            ' LinkDataHensyuSub overwrites flagyesno with whether any link label got text, so the
            ' height decision below uses that result and not only the file check.
            LinkDataHensyuSub(Me, flagyesno, popupDate, ToolTip1)

            PhotoHensyuSub(PictureBox2, popupDate, ToolTip1)

            '高さ制御の設定
            TabHeightSw = IIf(PictureBox5.Visible = False AndAlso picKensu = 0 AndAlso flagyesno = False, False, True)
            TabControlHeightSetSub()
        End If

        If DataType <> 1 Then
            tsBack.Enabled = tempBackF
            tsNext.Enabled = tempNextF
        End If

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Moves the shared Panel1 with the text box into the selected tab page or into GroupBox2,
    ''' which is laid over the tab control's area, then positions the text below the topics group on
    ''' page 0 or near the top on other pages.
    ''' </summary>
    Private Sub PageSetSub()
        Select Case TabControlFlag
            Case 1
                TabControl1.Visible = True
                GroupBox2.Visible = False
                Panel1.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)
                Panel1.Location = New Point(0, 0)
                Panel1.Size = TabControl1.TabPages(TabControl1.SelectedIndex).Size
            Case 3
                GroupBox2.Parent = Me
                TabControl1.Visible = False
                GroupBox2.Visible = True
                GroupBox2.Location = New Point(8 * perDPIX, TabControl1.Top)
                GroupBox2.Width = CInt(TabControl1.Width - 16 * perDPIX)
                GroupBox2.Height = TabControl1.Height
                GroupBox2.BringToFront()
                Panel1.Parent = GroupBox2
                Panel1.Location = New Point(8 * perDPIX, 20 * perDPIY)
                Panel1.Width = CInt(GroupBox2.Width - 16 * perDPIX)
                Panel1.Height = CInt(GroupBox2.Height - 30 * perDPIY)
        End Select
        If curTabIdx = 0 Then 'トピックスの時
            GroupBox1.Visible = True
            RichTextBox1.Top = CInt(GroupBox1.Bottom + 8 * perDPIY)
            RichTextBox1.Height = CInt(Panel1.Height - RichTextBox1.Top - 16 * perDPIY)
        Else
            GroupBox1.Visible = False
            RichTextBox1.Top = CInt(16 * perDPIY)
            RichTextBox1.Height = CInt(Panel1.Height - RichTextBox1.Top - 16 * perDPIY)
        End If
    End Sub
    ''' <summary>
    ''' Loads the whole diary into a throwaway box, splits it into the topics text and per-page
    ''' buffers, and shows the page chosen by pageOrder(curTabIdx), whose values are one-based. A
    ''' trailing line feed is replaced by a null character, then font and indents are reset over the
    ''' whole text.
    ''' </summary>
    Private Sub TopicsAndHonbunEditSub1()   '//状態の本文指定
        Using TempRTFBox As New RichTextBox
            Label7.Text = ""
            RichTextBox1.Clear()

            If DiaryDataCheck(popupDate.ToString("yyyy/MM/dd")) Then     'データあり
                Call New DiaryReadWrite().diaryLoad(TempRTFBox, rtfFile, datFile)
                Call New DiaryReadWrite().DiarySplit(TempRTFBox, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu)
                curTabSu = IIf(Tab2PageSu > TabSu, Tab2PageSu, TabSu)
                Label7.Text = Replace(RtfTopics.Text, vbLf, "", 1, -1, vbBinaryCompare)
                RichTextBox1.Rtf = RtfBuffer(pageOrder(curTabIdx) - 1).Rtf
                If RichTextBox1.Text.EndsWith(vbLf) = True Then
                    ' 末尾\nは削除する。
                    RichTextBox1.SelectionStart = RichTextBox1.TextLength - 1
                    RichTextBox1.SelectionLength = 1
                    '選択されたテキストを置き換え
                    RichTextBox1.SelectedText = vbNullChar
                End If
                RichTextBox1.SelectAll()
                RichTextBox1.SelectionFont = New Font("Meiryo UI", 10)
                RichTextBox1.SelectionIndent = 0
                RichTextBox1.SelectionRightIndent = 0
            Else
                Array.Clear(curTabName, 0, curTabName.Length)
            End If
            Call dySpacingAndLineSpacingResetSub(RichTextBox1)
        End Using
    End Sub
    ''' <summary>
    ''' Without a lower strip the text area reaches down to the toolbar; with one it stops at the
    ''' top of SplitContainer1.
    ''' </summary>
    Private Sub TabControlHeightSetSub()
        If TabHeightSw = False Then
            Select Case TabControlFlag
                Case 1
                    TabControl1.Height = CInt(ToolStrip1.Top - TabControl1.Top - 4 * perDPIY)
                    TabControl1.BringToFront()
                Case 3
                    GroupBox2.Height = CInt(ToolStrip1.Top - GroupBox2.Top - 8 * perDPIY)
                    GroupBox2.BringToFront()
            End Select
        Else
            Select Case TabControlFlag
                Case 1
                    TabControl1.Height = CInt(SplitContainer1.Top - TabControl1.Top)
                Case 3
                    GroupBox2.Height = CInt(SplitContainer1.Top - GroupBox2.Top - 4 * perDPIY)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Attached at run time to each thumbnail. The index is the last three characters of the name,
    ''' e.g. PictureBox2_007 gives 7; nothing happens while picPopSw is 1 or the preview is already
    ''' shown.
    ''' </summary>
    Private Sub PictureBox2_MouseHover(sender As Object, e As EventArgs)
        If LoadSw = False Then Exit Sub
        Dim num As Short = Strings.Right(CStr(sender.name), 3)
        If picPopSw = 1 OrElse Panel3.Visible = True Then Exit Sub
        Dim picReader As PictureReadAndDisp2 = New PictureReadAndDisp2()
        Dim tempImage As Image = Nothing
        picReader.NormalPicGetSub(picPath(num), tempImage)
        CType(sender, PictureBox).Focus()
        '   ************************************EXIF情報の取得とセット
        Dim ExifClass As ExifInfo = New ExifInfo()
        ExifClass.GetExifInfo(tempImage, "")
        Dim TakingDate = ExifClass.DateTimeOriginal
        Dim CameraType = ExifClass.CameraType
        Dim Exposure = ExifClass.Exposure
        Dim FNumber = ExifClass.FNumber
        Dim ISO = ExifClass.ISOSpeedRate
        Dim Hoseiti = ExifClass.ExposureBias
        '   ************************************Panel表示
        Label3.Text = picFileName(num)
        Label3.ForeColor = picPopFrColor
        ' With any EXIF field the preview reserves room for the Label5 details; otherwise Label5
        ' is hidden and the image gets that height.
        If TakingDate <> "" Or CameraType <> "" Or Exposure <> "" Or FNumber <> "" Or ISO <> "" Or Hoseiti <> "" Then
            Dim myClass3 As PhotoSizeFit = New PhotoSizeFit()
            myClass3.PhotoSizeFit(tempImage, PictureBox3, Panel3.Width - 20 * perDPIX, Panel3.Height - Label3.Height - Label4.Height - Label5.Height - 4 * perDPIY)
            PictureBox3.Location = New Point(CInt((Panel3.Width - PictureBox3.Width) / 2), CInt((Panel3.Height - Label5.Height - PictureBox3.Height) / 2))
            Label5.Visible = True
            Label5.ForeColor = picPopFrColor
            If TakingDate <> "" Then
                ' Drops the last three characters and writes slashes at the 5th and 8th positions,
                ' so the EXIF form yyyy:MM:dd hh:mm:ss becomes yyyy/MM/dd hh:mm.
                Dim str As String = TakingDate.Substring(0, TakingDate.Length - 3)
                Mid(str, 5, 1) = "/"
                Mid(str, 8, 1) = "/"
                Label5.Text = "撮影日時：" & str
            End If
            If CameraType <> "" Then
                Label5.Text = Label5.Text & "　カメラ：" & CameraType
            End If
            If Exposure <> "" Then
                Label5.Text = Label5.Text & vbCrLf & "露出：" & Exposure
            End If
            If FNumber <> "" Then
                Label5.Text = Label5.Text & "　F値：" & FNumber
            End If
            If ISO <> "" Then
                Label5.Text = Label5.Text & "　ISO感度：" & ISO
            End If
            If Hoseiti <> "" Then
                Label5.Text &= "　露出補正：" & IIf(Hoseiti = "0", "無し", Hoseiti)
            End If
        Else
            Dim myClass3 As PhotoSizeFit = New PhotoSizeFit()
            myClass3.PhotoSizeFit(tempImage, PictureBox3, Panel3.Width - 20 * perDPIX, Panel3.Height - Label3.Height - Label4.Height - 8 * perDPIY - 4 * perDPIY)
            PictureBox3.Location = New Point(CInt((Panel3.Width - PictureBox3.Width) / 2), CInt((Panel3.Height - 8 * perDPIY - PictureBox3.Height) / 2))
            Label5.Visible = False

        End If
        PictureBox3.Image = tempImage
        Label4.Top = CInt(PictureBox3.Bottom + 4 * perDPIY)
        Label4.Text = Replace(CStr(CType(sender, PictureBox).Tag), vbTab, " ", 1, -1, vbBinaryCompare)
        Label4.ForeColor = picPopFrColor
        Dim tempInt As Integer = System.Windows.Forms.Cursor.Position.X - Me.Left
        ' Placed at the cursor but kept 20 scaled pixels inside the right edge, and put above the
        ' cursor by the panel height plus 40.
        Panel3.Left = IIf((tempInt + Panel3.Width > Me.Width - 20 * perDPIX), Me.Width - Panel3.Width - 20 * perDPIX, tempInt)
        Panel3.Top = CInt((System.Windows.Forms.Cursor.Position.Y - Me.Top - Panel3.Height - 40 * perDPIY))

        Panel3.BringToFront()
        Panel3.Invalidate()
        Panel3.Visible = True

        '   **************************************
        Me.tempImage = PicAlphaDispFunction(CType(sender, PictureBox))

    End Sub
    ''' <summary>
    ''' Puts back the image saved on hover and hides the preview.
    ''' </summary>
    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs)
        If tempImage IsNot Nothing Then
            CType(sender, PictureBox).Image = tempImage
            tempImage = Nothing
        End If
        Panel3.Visible = False
    End Sub
    Public Sub panel3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        If Panel3.Visible = False Then Exit Sub
        Call New Gradation().ControlGradation(Panel3, e.Graphics, BaseMiddleColor, Color.White, SystemColors.Control, 3)
        PhotoPanelPaintSub(Panel3, 20, e)
    End Sub
    ''' <summary>
    ''' Only the left button opens the enlarged view, which gets the day and the index from the
    ''' name's three-digit suffix.
    ''' </summary>
    Public Sub PictureBox2_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub
        Dim num As Short = Strings.Right(CStr(CType(sender, PictureBox).Name), 3)
        Call New PhotoEnlarge().PhotoEnlarge(popupDate, num)
    End Sub
    ''' <summary>
    ''' The label index is the last character of its name; its Tag holds the link data passed on
    ''' with the current tab index.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim linkTag As String
        linkTag = LinkLabel1(CInt(Strings.Right(CStr(sender.name), 1))).Tag
        Call New CyriBex.NX.clsFileLinkClick().FileLinkClick(linkTag, TabControl1.SelectedIndex, Me)
    End Sub
    Private Sub RichTextBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseDown
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip3.Show(New Point(Cursor.Position.X, Cursor.Position.Y))
        End If
    End Sub
    Private Sub ContextMenuStrip3_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip3.Opening
        csCopy.Enabled = True
    End Sub
    ''' <summary>
    ''' With no selection, Copy takes the whole text and then collapses the selection; otherwise it
    ''' copies only the selection.
    ''' </summary>
    Private Sub ContextMenuStrip3_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip3.ItemClicked
        Select Case e.ClickedItem.Name
            Case "csCopy"
                If RichTextBox1.SelectionLength = 0 Then
                    RichTextBox1.SelectAll()
                    RichTextBox1.Copy()
                    RichTextBox1.SelectionLength = 0
                Else
                    RichTextBox1.Copy()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The grid lines follow the text, so scrolling forces a full repaint.
    ''' </summary>
    Private Sub RichTextBox1_VScroll(sender As Object, e As EventArgs) Handles RichTextBox1.VScroll
        If LoadSw = False Then Exit Sub
        Invalidate()
    End Sub
    Private Sub RichTextBox1_MouseEnter(sender As System.Object, e As System.EventArgs) Handles RichTextBox1.MouseEnter
        Me.Focus()
    End Sub
    Private Sub RichtextBox1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        'クリックされたHTMLリンクのURLを取得する
        Call New HtmlLinkClicked().HtmlLinkClicked(e.LinkText)
    End Sub
    ''' <summary>
    ''' Starts a window drag from any of these controls with the left button, storing the grab point
    ''' in the sender's coordinates; the hand cursor then marks the drag as active.
    ''' </summary>
    Private Sub Panel_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown, GroupBox1.MouseDown, ToolStrip1.MouseDown, TabControl1.MouseDown, SplitContainer1.Panel1.MouseDown, LinkLabel1_0.MouseDown, LinkLabel1_1.MouseDown, LinkLabel1_2.MouseDown, Label7.MouseDown
        If Me.Cursor.Equals(Cursors.Default) AndAlso (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
            Me.Cursor = Cursors.Hand
        End If
    End Sub
    ''' <summary>
    ''' The form moves by the pointer's offset from the grab point; the sender moves with the form,
    ''' so its coordinates stay relative and the offset stays small.
    ''' </summary>
    Private Sub Panel_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove, GroupBox1.MouseMove, ToolStrip1.MouseMove, TabControl1.MouseMove, SplitContainer1.Panel1.MouseMove, LinkLabel1_0.MouseMove, LinkLabel1_1.MouseMove, LinkLabel1_2.MouseMove, Label7.MouseMove
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            Me.SetDesktopLocation(Me.Left + e.X - mousePoint.X, Me.Top + e.Y - mousePoint.Y)
        End If
    End Sub
    Private Sub Panel_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp, GroupBox1.MouseUp, ToolStrip1.MouseUp, TabControl1.MouseUp, SplitContainer1.Panel1.MouseUp, LinkLabel1_0.MouseUp, LinkLabel1_1.MouseUp, LinkLabel1_2.MouseUp, Label7.MouseUp
        mousePoint = New Point(0, 0)
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "関数・プロシザー群..."
    ''' <summary>
    ''' Creates an empty box for every RtfBuffer slot and one hidden thumbnail box per photo slot,
    ''' named with a three-digit suffix that the hover and click handlers turn back into an index.
    ''' </summary>
    Private Sub controlArrayDefineSub()
        '配列変数への代入
        For ii As Integer = 0 To UBound(RtfBuffer)
            RtfBuffer(ii) = New RichTextBox()
        Next
        LinkLabel1(0) = LinkLabel1_0
        LinkLabel1(1) = LinkLabel1_1
        LinkLabel1(2) = LinkLabel1_2
        AddHandler LinkLabel1_0.LinkClicked, AddressOf LinkLabel1_LinkClicked
        AddHandler LinkLabel1_1.LinkClicked, AddressOf LinkLabel1_LinkClicked
        AddHandler LinkLabel1_2.LinkClicked, AddressOf LinkLabel1_LinkClicked

        LinkIcon1(0) = LinkIcon1_0
        LinkIcon1(1) = LinkIcon1_1
        LinkIcon1(2) = LinkIcon1_2

        ReDim PictureBox2(PicMaxKensu - 1)
        For ii As Integer = 0 To PicMaxKensu - 1
            PictureBox2(ii) = New PictureBox()
            PictureBox2(ii).Name = "PictureBox2_" & ii.ToString("000")
            PictureBox2(ii).BorderStyle = BorderStyle.None
            PictureBox2(ii).Size = New Size(PicBox2InitWidth, PicBox2InitHeight)
            PictureBox2(ii).SizeMode = PictureBoxSizeMode.StretchImage
            SplitContainer1.Panel1.Controls.Add(PictureBox2(ii))
            AddHandler PictureBox2(ii).MouseClick, AddressOf PictureBox2_MouseClick
            AddHandler PictureBox2(ii).MouseHover, AddressOf PictureBox2_MouseHover
            AddHandler PictureBox2(ii).MouseLeave, AddressOf PictureBox2_MouseLeave
            ToolTip1.SetToolTip(PictureBox2(ii), "")
        Next
    End Sub
    ''' <summary>
    ''' Each mouse move over the video icon re-reads the day's XML and shows the menu again.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseMove
        ContextMenuStrip2CreateAndDispSub(ContextMenuStrip2, popupDate)
    End Sub
    ''' <summary>
    ''' Only video items carry a path in Tag; the separator and Cancel have an empty Tag and do
    ''' nothing. A failing start closes the menu and reports the path.
    ''' </summary>
    Private Sub ContextMenuStrip2_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked
        If e.ClickedItem.Tag <> "" Then
            Try
                Process.Start(e.ClickedItem.Tag)
            Catch ex As Exception
                ContextMenuStrip2.Close()
                MsgBox("動画ファイルが異常なため、再生することができません" & vbCrLf & vbCrLf & e.ClickedItem.Tag, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然DiaryPopup.NX")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The library fills up to three labels, tooltips and icons; a label whose tooltip parses as a
    ''' date gets this form's icon, any other gets the icon associated with that path, or none when
    ''' extraction fails. LinkUmuFlag becomes True if any label has text.
    ''' </summary>
    Private Sub LinkDataHensyuSub(ByRef mee As Form, ByRef LinkUmuFlag As Boolean, ByVal Hizuke As DateTime, ByRef tTip As ToolTip)
        Call New CyriBex.NX.clsFileLinkReadAndDisp().FileLinkReadAndDisp(Hizuke.ToString("yyyyMMdd"), LinkLabel1, LinkIcon1, tTip, linkFolder)
        LinkUmuFlag = False

        For ii As Integer = 0 To 2

            Dim fileIcon As Image = Nothing
            LinkIcon1(ii).Image = Nothing
            If LinkLabel1(ii).Text <> "" Then
                Dim mySt As String = tTip.GetToolTip(LinkLabel1(ii))
                If IsDate(mySt) Then
                    fileIcon = mee.Icon.ToBitmap()
                Else
                    Try
                        fileIcon = System.Drawing.Icon.ExtractAssociatedIcon(mySt).ToBitmap()
                    Catch ex As Exception
                        fileIcon = Nothing
                    End Try
                End If
                LinkIcon1(ii).Image = fileIcon
                LinkUmuFlag = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Hides every thumbnail, resets picKensu, lists the day's images and loads each thumbnail from
    ''' the thumbnail folder, falling back to the full image; a failed load shows the loadFail
    ''' resource. Comments from the day's text file become Tag and tooltip, with tabs turned into
    ''' line breaks.
    ''' </summary>
    Private Sub PhotoHensyuSub(ByRef PicBox As PictureBox(), ByVal Hizuke As DateTime, ByRef tTip As ToolTip)
        Dim imageDateFolder, thumbsDateFolder As String
        For ii As Integer = 0 To PicBox.GetUpperBound(0)
            PicBox(ii).Visible = False
        Next
        TsLabel2.Text = ""
        picKensu = 0
        imageDateFolder = ImageFolder & Hizuke.ToString("yyyyMMdd") & "\"
        thumbsDateFolder = ThumbsFolder & Hizuke.ToString("yyyyMMdd") & "\"
        If Directory.Exists(imageDateFolder) Then
            Call New PictureReadAndDisp2().PicPathAndNameGetSub(imageDateFolder, Hizuke.ToString("yyyyMMdd"), picKensu, picPath)
            For ii As Integer = 0 To picKensu - 1
                picThumbs(ii) = Nothing
                picFileName(ii) = Path.GetFileName(picPath(ii))
                Dim ss As String = thumbsDateFolder & Path.GetFileName(picPath(ii))
                If File.Exists(ss) Then
                    Try
                        'サムネイル用のファイルあり&表示
                        Using fs As New IO.FileStream(ss, IO.FileMode.Open, IO.FileAccess.Read)
                            picThumbs(ii) = Image.FromStream(fs, True, True)
                        End Using
                    Catch ex As Exception
                        'サムネイルのロード失敗
                        picThumbs(ii) = My.Resources.loadFail
                    End Try
                Else
                    Try
                        'サムネイル用のファイルが無いかロード失敗
                        Using fs As New IO.FileStream(picPath(ii), IO.FileMode.Open, IO.FileAccess.Read)
                            picThumbs(ii) = Image.FromStream(fs, True, True)
                        End Using
                    Catch ex As Exception
                        'サムネイルのロード失敗
                        picThumbs(ii) = My.Resources.loadFail
                    End Try
                End If
                'コメント取得
                Call New PictureReadAndDisp2().PicCommentGetSub(picFileName(ii), picComment(ii), imageDateFolder & Hizuke.ToString("yyyyMMdd") & ".txt")
                'サムネイル読み込み
                Call New PhotoSizeFit().PhotoSizeFit(picThumbs(ii), PicBox(ii), PicBox2InitWidth, PicBox2InitHeight)
                ThumbsPositioningSub(ii, PicBox)
                PicBox(ii).Image = picThumbs(ii)
                PicBox(ii).Tag = picComment(ii)
                PicBox(ii).Cursor = Cursors.Hand
                Dim myStr As String = ""
                If picComment(ii) <> "" Then
                    myStr = picComment(ii).Replace(vbTab, vbCrLf)
                End If
                tTip.SetToolTip(PicBox(ii), myStr)
                PicBox(ii).Visible = True
            Next
        End If
        If picKensu > 0 Then
            TsLabel2.Text = "写真をｸﾘｯｸすると拡大表示します"
        End If
    End Sub
    ''' <summary>
    ''' Thumbnails sit side by side with a 1-pixel gap and are centred vertically in the initial
    ''' height, e.g. a box fitted to 30 pixels high in a 44-pixel strip gets top 7.
    ''' </summary>
    Private Sub ThumbsPositioningSub(ByVal ii As Integer, ByRef PicBox As PictureBox())
        If ii = 0 Then
            PicBox(0).Left = 0
        Else
            PicBox(ii).Left = CInt(PicBox(ii - 1).Right + 1)
        End If
        PicBox(ii).Top = CInt((PicBox2InitHeight - PicBox(ii).Height) / 2)
    End Sub
    ''' <summary>
    ''' The XML is read as Shift_JIS; a parse failure shows the exception and returns False so no
    ''' menu is built.
    ''' </summary>
    Private Function VideoDomCreatefunction() As Boolean
        xmlVideoDoc = New XmlDocument()
        Try
            Using objSr As New System.IO.StreamReader(videoXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlVideoDoc.Load(objSr)
            End Using
        Catch ex As Exception
            MsgBox("動画用XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
            Return False        ' 読み込みエラー
        End Try
        xmlVideoRoot = xmlVideoDoc.DocumentElement
        Return True         ' 成功
    End Function
    ''' <summary>
    ''' Grows each parallel array by one per VideoData element and fills it from that element's
    ''' children; with no elements it returns 0 because the count starts at -1.
    ''' </summary>
    Private Function videoXmlReadFunction() As Integer
        Dim iiKensu As Integer = -1
        For Each xmlElement As XmlElement In xmlVideoRoot.SelectNodes("VideoData")
            If xmlElement IsNot Nothing Then
                iiKensu += 1
                ReDim Preserve videoBaseNameArray(iiKensu)
                ReDim Preserve videoPathArray(iiKensu)
                ReDim Preserve imgFNameArray(iiKensu)
                ReDim Preserve videoTitleArray(iiKensu)
                ReDim Preserve videoCommentArray(iiKensu)
                videoBaseNameArray(iiKensu) = xmlElement.GetAttribute("name").ToString()
                For Each xmlNode As XmlElement In xmlElement.ChildNodes
                    Select Case xmlNode.Name
                        Case "VideoPath"
                            videoPathArray(iiKensu) = xmlNode.InnerText
                        Case "ImageFileName"
                            imgFNameArray(iiKensu) = xmlNode.InnerText
                        Case "VideoTitle"
                            videoTitleArray(iiKensu) = xmlNode.InnerText
                        Case "VideoComment"
                            videoCommentArray(iiKensu) = xmlNode.InnerText
                    End Select
                Next
            End If
        Next
        Return iiKensu + 1
    End Function
    ''' <summary>
    ''' Builds the video menu for the day: old item images are disposed before the items are
    ''' cleared, each video gets a preview scaled to width 60 with its aspect kept, e.g. 320 by 240
    ''' becomes 60 by 45, or no image if loading fails, and a separator and Cancel are added last.
    ''' </summary>
    Private Sub ContextMenuStrip2CreateAndDispSub(ByRef cmStrip As ContextMenuStrip, ByVal Hizuke As DateTime)
        Dim Controlla As ToolStripMenuItem = Nothing
        Dim bmp As Image
        Dim VideoFileFolder As String

        VideoFileFolder = VideoInfoFolderPath & Hizuke.ToString("yyyyMMdd")
        videoXmlFile = VideoFileFolder & "\" & Hizuke.ToString("yyyyMMdd") & ".xml"
        If Not VideoDomCreatefunction() Then Exit Sub  ' XMLオープンできなければ処理中止
        VideoKensu = videoXmlReadFunction()
        ' Also returns without showing anything when the XML holds no VideoData entries.
        If VideoKensu <= 0 Then Exit Sub

        For Each oldItem As ToolStripItem In cmStrip.Items
            Using oldImage As Image = oldItem.Image
                oldItem.Image = Nothing
            End Using
        Next
        cmStrip.Items.Clear()
        For ii As Integer = 0 To VideoKensu - 1
            Try
                Using bmp1 As Bitmap = New Bitmap(VideoFileFolder & "\" & imgFNameArray(ii))
                    bmp = New Bitmap(bmp1, 60, CInt(60 * (bmp1.Height / bmp1.Width)))
                End Using
            Catch ex As Exception
                bmp = Nothing
            End Try
            Controlla = New ToolStripMenuItem()
            Controlla.ImageScaling = ToolStripItemImageScaling.None
            Controlla.Text = videoTitleArray(ii)
            Controlla.Image = bmp
            Controlla.Tag = videoPathArray(ii)
            cmStrip.Items.Add(Controlla)
        Next

        Dim tsContextMenuItem As ToolStripSeparator = New ToolStripSeparator
        tsContextMenuItem.Tag = ""
        cmStrip.Items.Add(tsContextMenuItem)

        Controlla = New ToolStripMenuItem()
        Controlla.Text = "キャンセル"
        Controlla.Tag = ""
        cmStrip.Items.Add(Controlla)


        cmStrip.Show(New Point(Cursor.Position.X, Cursor.Position.Y))
    End Sub
#End Region
End Class

End Namespace
