' Shows a modal note-viewer window and manages its lifecycle from construction to close. The
' constructor stores the requested day and tab, then blocks in ShowDialog, so Load and Shown run
' inside it. Load sets loadSw to False, restores settings, builds the control arrays and tabs, and
' draws the first views. Shown then sets loadSw to True. The paint, resize, scroll and splitter
' handlers do nothing until that flag is set. Closing saves settings, deletes three old registry
' values and clears the shared fmNoteView reference.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Microsoft.Win32
Imports TALNOREL_ClassLibrary

Partial Public Class frmNoteView
    Inherits System.Windows.Forms.Form

    Private LinkPath(2) As String

    ''' <summary>
    ''' An upper bound of 6 gives seven slots (0 to 6), which matches the 0 To 6 loop in Load that
    ''' runs after controlArrayDefineSub.
    ''' </summary>
    Private Panel1(6) As Panel
    Private RichTextBox2(6) As RichTextBox
    Private Label1(6) As Label
    Private Label6(6) As Label
    Private Label7(6) As Label
    Private image5(6) As PictureBox
    Private PicBase(6) As Panel
    Private PictureBox2(6) As PictureBox
    Private PictureBox5(6) As PictureBox
    Private PictureBox9(6) As PictureBox
    Private SelIdx As Integer = 0
    Private xIdx As Integer = 0
    Private yIdx As Integer = 0


    ''' <summary>
    ''' The CShort conversion throws an overflow error for tab numbers above 32767.
    ''' </summary>
    Public Sub New(ByVal argToday As String, argTab As Integer)
        InitializeComponent()
        cmdToday = argToday
        cmdTab = CShort(argTab)
        CommonInitializeSub(Me)

        'ここにSubForm処理を記述
        Panel7.Visible = False

        ' These labels stay hidden while the form is being built, and frmNoteview_Shown makes them
        ' visible once the window first appears.
        PictureBox3.Visible = False
        Label14_0.Visible = False
        Label14_1.Visible = False
        Label14_2.Visible = False
        Label15_0.Visible = False
        Label15_1.Visible = False
        Label15_2.Visible = False
        Label15_3.Visible = False
        Label15_4.Visible = False
        Label15_5.Visible = False
        Label16.Visible = False
        Label17_0.Visible = False
        Label17_1.Visible = False
        Label17_2.Visible = False
        Label17_3.Visible = False

        ' This is a modal call, so New returns only after the form has closed.
        Me.ShowDialog()

    End Sub

    Private Sub frmNoteview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing loadSw keeps Paint, Resize, VScroll and splitter handlers from laying out or
        ' drawing while the controls are incomplete.
        loadSw = False
        NoteView_RegistrySub("Get")
        '------ ControlArrayを接続 ------  
        ReDim PictureBox4(PicMaxKensu * 7 - 1)
        ReDim RtfCurrent(6)
        ReDim RtfOriginal(6)
        controlArrayDefineSub()

        '------ スタート ------
        fmNoteView = Me
        ' DoubleBuffered is protected, so it is set through reflection with the NonPublic and
        ' Instance flags.
        GetType(DataGridView).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(DataGridView1, True, Nothing)

        Label2.Text = ""
        '--- 本日の取得
        currDate = CDate(cmdToday)
        '------ 本日の年-月 
        togetu = currDate.ToString("yyyy/MM")

        Label8_0.Text = ""
        Label8_1.Text = ""

        '--- 最大数ループ
        For idx As Integer = 0 To 6
            '------ 新規追加
            RichTextBox2(idx).Clear()
            RichTextBox2(idx).ReadOnly = True
            RichTextBox2(idx).TabStop = False

            Label1(idx).Text = ""
            '------ 空にする。
            image5(idx).Image = Nothing
        Next
        ' Panel7 is hidden in the constructor and reparented to the form itself here.
        Panel7.Parent = Me
        Panel7.Width = 440
        Panel7.Height = 440
        picPopupIndex = 999

        Label3.Text = ""
        Label4.Text = ""

        '--- フォントの初期化
        ColorSetSub()

        DateTimePicker1.Value = currDate
        toolTipTextSub()

        DataGridViewInitSub()

        splWeatherTextGetSub()

        '----- 初期表示時のタブ数はデフォルトの２
        '--- タブページの名称をセット

        TabControl1.TabPages(0).Text = "トピックス／本文(F1)"

        ' The loop runs for tab indexes 1 to tab2PageSu - 1. If pageOrder(1) is 3, tab 1 is named
        ' tabName(1) & "(F2)". Because + binds tighter than &, idx + 1 is added before it is
        ' joined to the text.
        For idx As Integer = 1 To tab2PageSu - 1
            TabControl1.TabPages.Add(tabName(CInt(pageOrder(idx)) - 2) & "(F" & idx + 1 & ")")
        Next

        '--- TabPageの追加に伴って背景色が変わってしまうので設定する
        For i As Integer = 0 To tab2PageSu - 1
            ' This reapplies the same white background and zero padding to every tab, including
            ' tab 0.
            TabControl1.TabPages(i).BackColor = Color.White
            TabControl1.TabPages(i).Padding = New Padding(0, 0, 0, 0)
        Next i
        '---- 呼び出し時にTABが設定されていない場合は先頭にするの処理
        TabControl1.SelectedIndex = CType(IIf(cmdTab < tab2PageSu, cmdTab, 0), Integer)

        NoteViewNormalSizeSub()

        ' Setting LargeIdx to -1 keeps the LargeIdx >= 0 test in Resize false until a panel is
        ' enlarged.
        InitialHeight = Panel1(0).Height
        LargeIdx = -1

        Disp7Sub()

        Disp31Sub()

    End Sub


    Private Sub frmNoteview_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' No grid drawing happens before Shown has set loadSw.
        If loadSw = True Then

            GridDrawSub()

        End If
    End Sub


    Public Sub ToolStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip1.Paint

        ' A new Gradation object is made on every paint to fill the toolbar background.
        Dim g As Gradation = New Gradation()

        g.ControlGradation(ToolStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)

    End Sub

    Private Sub RichTextBox2_VScroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If loadSw = True Then
            GridDrawSub()
        End If
    End Sub


    ''' <summary>
    ''' Panel3 is hidden during relayout. Any enlarged panel is reset first, then the normal size is
    ''' recomputed and InitialHeight is captured again.
    ''' </summary>
    Private Sub frmNoteview_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If loadSw = True Then
            Panel3.Visible = False
            If LargeIdx >= 0 Then

                NoteViewHeightResetSub()

            End If

            NoteViewNormalSizeSub()
            InitialHeight = Panel1(0).Height
            Panel3.Visible = True
        End If

    End Sub

    Private Sub frmNoteview_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Label14_0.Visible = True
        Label14_1.Visible = True
        Label14_2.Visible = True
        Label15_0.Visible = True
        Label15_1.Visible = True
        Label15_2.Visible = True
        Label15_3.Visible = True
        Label15_4.Visible = True
        Label15_5.Visible = True
        Label16.Visible = True
        Label17_0.Visible = True
        Label17_1.Visible = True
        Label17_2.Visible = True
        Label17_3.Visible = True

        ' This is set last, so the gated handlers start only after the labels are visible.
        loadSw = True

    End Sub

    Private Sub frmNoteview_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim convert As RegistryKey

        NoteView_RegistrySub("Save")

        ' OpenSubKey returns Nothing if the key is absent. Opening it writable is required by
        ' DeleteValue, and passing False means missing values do not throw.
        convert = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\NoteView", True)
        If convert IsNot Nothing Then
            convert.DeleteValue("noteViewToolTip", False)
            convert.DeleteValue("noteViewFont", False)
            convert.DeleteValue("noteViewText", False)

            convert.Close()
        End If

        '--- 初期化  
        fmNoteView = Nothing

    End Sub


    ''' <summary>
    ''' Draws a silver border with rounded top corners and a rounded bottom-left corner, but no
    ''' bottom-right arc. The right and bottom lines stop 16 pixels short, scaled by the DPI
    ''' factors; with perDPIX = 1.5 the bottom line ends 24 pixels before the right edge. sender is
    ''' late-bound.
    ''' </summary>
    Private Sub Label12_13_14_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label12.Paint, Label13.Paint, Label14.Paint
        If loadSw = True Then
            e.Graphics.DrawLine(Pens.Silver, 0, sender.Height - 10, 0, 10)
            e.Graphics.DrawArc(Pens.Silver, 0, 0, 20, 20, 180, 90)
            e.Graphics.DrawLine(Pens.Silver, 10, 0, sender.Width - 10, 0)
            e.Graphics.DrawArc(Pens.Silver, sender.Width - 20, 0, 20, 26, 270, 90)
            e.Graphics.DrawLine(Pens.Silver, sender.Width - 1, 10, sender.Width - 1, sender.Height - (16 * perDPIY))

            e.Graphics.DrawArc(Pens.Silver, 0, sender.Height - 20, 26, 20, 90, 90)
            e.Graphics.DrawLine(Pens.Silver, 10, sender.Height - 1, sender.Width - (16 * perDPIX), sender.Height - 1)
        End If
    End Sub

    Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
        If loadSw = True Then
            ' Moving the splitter changes the available space, so the normal layout is recomputed
            ' and the form repainted.
            NoteViewNormalSizeSub()
            Me.Refresh()
        End If
    End Sub


    ''' <summary>
    ''' Both toolbars share these handlers, so the hand cursor shows over either one.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip1.MouseEnter, ToolStrip3.MouseEnter
        Me.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip1.MouseLeave, ToolStrip3.MouseLeave
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Me.Close()
            Case "tsTool"

                ' tsTool stays checked while frmTool2 is open modally, and the dialog is disposed
                ' once it closes.
                tsTool.Checked = True
                Dim frmTool As New frmTool2
                frmTool.ShowDialog()
                frmTool.Dispose()
                tsTool.Checked = False
        End Select
    End Sub

End Class
