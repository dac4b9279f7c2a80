' Runs a text search over diary entries stored in six-digit year-month folders and lets the user
' page through, print or export the hits, or open a hit's date in another window. The form is
' modal: the constructor shows it, Load restores settings and history, and Shown scans the folders
' to find the searchable month range. SearchSub then walks each day in the range. It highlights
' matches in the off-screen RTFWorkArea, appends the full entry or a shortened excerpt to
' RichTextBox1, and writes each 10,000-character page to a numbered .rtf file in tempFolder.
' Paging, the text export, printing and the right-click date lookup all read back from those page
' files and from RichTextBox1. Closing deletes the folder and saves the settings.
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Globalization
Imports TRZR_ClassLibrary


Partial Public Class frmSearch

    ''' <summary>
    ''' Stays False until Shown has finished computing the month range, so paint, resize and scroll
    ''' events skip grid drawing and the range buttons ignore clicks before the form is ready.
    ''' </summary>
    Private loadSw As Boolean

    ''' <summary>
    ''' Holds CheckBox2's CheckState as a number (0 or 1) so it can be stored in the registry and
    ''' restored in Load.
    ''' </summary>
    Private target As Short                              'トラックバーの値
    ''' <summary>
    ''' Raw tab-joined search history as read from the registry; an empty value means no history
    ''' exists and stringTbl is not valid.
    ''' </summary>
    Private SString As String                     '登録文字列
    ''' <summary>
    ''' Search history split on tabs, newest first, capped at 20 entries by StringRegistrySaveSub.
    ''' </summary>
    Private stringTbl() As String

    ''' <summary>
    ''' Set by SearchBtn while a search runs; the day loop checks it once per date, so a stop takes
    ''' effect only between dates.
    ''' </summary>
    Private stopFlag As Boolean                 '中止フラグ
    ''' <summary>
    ''' Number of dates with at least one hit in the current search; zero after the loop means the
    ''' no-result message is shown.
    ''' </summary>
    Private Kensu As Short              '検索件数
    Private selTextSw As Boolean                                '検索終了時の選択状態
    ''' <summary>
    ''' Date text taken from the result header under the mouse; it feeds the context menu captions
    ''' and every menu action.
    ''' </summary>
    Private ClickDate As String                     'クリックした日付

    ''' <summary>
    ''' Help window that lives only while the mouse is over PictureBox5.
    ''' </summary>
    Private fmHelp As frmHelp
    ''' <summary>
    ''' Toolbar button of the calling form; it is shown checked while the favourite dialog opened
    ''' from here is on screen.
    ''' </summary>
    Dim cmdButton As ToolStripButton                  '呼び出し元のボタンオブジェクト

    ''' <summary>
    ''' The constructor shows the form modally, so New returns only after the window closes.
    ''' DateLink and PageLink are read afterwards.
    ''' </summary>
    Public Sub New(ByRef argForm As Form, ByVal argString As String, ByRef argButton As ToolStripButton)
        InitializeComponent()
        ' cmdString is not declared in this form; Load copies it into Combo1 as the initial search
        ' text.
        cmdString = argString
        cmdButton = argButton
        ' Must run before ShowDialog, because ShowDialog blocks and fires Load and Shown before
        ' this constructor returns.
        CommonInitializeSub(Me)

        Me.ShowDialog(argForm)
    End Sub

    Private hWnd As Integer

    ''' <summary>
    ''' Binds to the ANSI SendMessage entry point; the structure is passed by reference so the
    ''' marshaller lays it out in native memory for the call.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SendMessageA", ExactSpelling:=True, SetLastError:=True, CharSet:=CharSet.Ansi)> _
    Public Shared Function SendMessage(ByVal hwnd As Int32, ByVal msg As Int32, ByVal wparam As Int32, _
            ByRef lparam As COPYDATASTRUCT) As Int32
    End Function
    ''' <summary>
    ''' Message payload layout: dwData is a caller-defined tag, lpData is a string marshalled as
    ''' ANSI, and cbData is filled in by the code below with the string length plus one.
    ''' </summary>
    Public Structure COPYDATASTRUCT
        Public dwData As Int32
        Public cbData As Int32
        Public lpData As String
    End Structure

    ''' <summary>
    ''' Start offsets of every hit in the current day's RTFWorkArea text, kept in parallel with
    ''' HitLength; the short view sorts and merges these pairs.
    ''' </summary>
    Private HitPos() As Integer
    Private HitLength() As Integer
    ''' <summary>
    ''' Index of the last hit stored for the current day; reset to -1 before each day so that ReDim
    ''' Preserve trims the arrays to this day's hits only.
    ''' </summary>
    Private HitCtr As Integer
    Private HitPos2() As Integer
    Private HitLength2() As Integer
    Private HitCtr2 As Integer
    ''' <summary>
    ''' Hidden RichTextBox that holds one day's text while it is searched and formatted, so the
    ''' visible box is only touched when a finished entry is appended.
    ''' </summary>
    Private RTFWorkArea As New RichTextBox
    Private tempFolder As String            'テンポラリフォルダ
    ''' <summary>
    ''' Created once and reused for every hit's selection, instead of allocating a font per match.
    ''' </summary>
    Private ReadOnly BoldFont As New Font("メイリオ", 9, FontStyle.Bold)    'ヒットの太字（ヒットごとに作らない）
    ''' <summary>
    ''' Number of result page files written to tempFolder; files are named 1.rtf through PgCtr.rtf.
    ''' </summary>
    Private PgCtr As Integer
    ''' <summary>
    ''' Page currently loaded into RichTextBox1, from 1 to PgCtr; paging never moves it outside that
    ''' range.
    ''' </summary>
    Private curPage As Integer
    Private LinkDate As String
    Private LinkPage As Integer                                'リンクページ（1から）
    Public ReadOnly Property PageLink() As Integer
        Get
            Return LinkPage
        End Get
    End Property
    ''' <summary>
    ''' Sentinels that compare greater or smaller than any real folder year or year-month string, so
    ''' the first real folder replaces both; a first year-month still at "999999" after the scan
    ''' means no folder was found.
    ''' </summary>
    Private dtFirstYY As String = "9999"
    Private dtLastYY As String = "0000"
    Private dtFirstYYMM As String = "999999"
    Private dtLastYYMM As String = "000000"
    ''' <summary>
    ''' Range chosen last time, restored from the registry as "yyyy/MM" text; empty means default to
    ''' the full range found on disk.
    ''' </summary>
    Private selFirstYYMM As String                             '選択した起点
    Private selLastYYMM As String                              '選択した終端
    ''' <summary>
    ''' Mirrors CheckBox1: True shows only excerpts around hits instead of whole entries.
    ''' </summary>
    Private ShortString As Boolean
    ''' <summary>
    ''' Non-modal popup viewer opened from the context menu; while it exists the search controls
    ''' stay disabled, and left clicks in the results move it to another date.
    ''' </summary>
    Public FmPopup As TorbeRaPopup.NX.FrmPopup
    ''' <summary>
    ''' Dates that had hits, in search order, handed to the popup viewer; DateCtr is the index of
    ''' the last entry and is -1 when empty.
    ''' </summary>
    Private DateArray() As Date
    Private DateCtr As Integer = -1
    ''' <summary>
    ''' Print helper that holds a copy of the displayed page between BeginPrint and EndPrint.
    ''' </summary>
    Private RichTextBoxCls2 As Users.RichTextBoxCls2
    Private pageCtr As Integer
    ''' <summary>
    ''' Character index where the next printed page starts; each PrintPage call advances it to the
    ''' value returned by the print helper.
    ''' </summary>
    Private printPosition As Integer
    Private PrintDocument1 As New PrintDocument
    Private PaperName As String

    'ツールチップ用
    Private ToolTipText1 As String = "用紙サイズや用紙の向きなどを設定する"
    Private ToolTipText2 As String = "印刷用のプレビュー画面を開く"
    Private ToolTipText3 As String = "検索結果をエディタで開く"

    ''' <summary>
    ''' Date chosen through "open input screen" as yyyy/MM/dd; empty unless that menu item closed
    ''' the form.
    ''' </summary>
    Public ReadOnly Property DateLink() As String           'リンク日付
        Get
            Return LinkDate
        End Get
    End Property

    '画面構築時に中央表示を指定するのでここでは書かない
    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Painting and range clicks stay disabled until Shown sets this back to True.
        loadSw = False
        ' Loads target, the saved range, the short-view flag, the window placement and the print
        ' settings before the controls are set from them.
        Call Search_RegistrySub("Get")
        ' Publishes this instance through the shared fmSearch reference used elsewhere in the
        ' program.
        fmSearch = Me
        FmPopup = Nothing
        LinkDate = ""                          '先頭に戻した場合
        PictureBox4.Visible = False
        ' The two picture boxes share one spot; SearchSub swaps their visibility to show the busy
        ' state.
        PictureBox2.Location = PictureBox4.Location

        Option1.Checked = True                             'デフォルトはＯｒ
        ' The export, preview and page-setup buttons stay off until a search produces results.
        tsPageSet.Enabled = False
        tsPreview.Enabled = False
        tsEditor.Enabled = False
        tsPageSet.ToolTipText = ToolTipText1
        tsPreview.ToolTipText = ToolTipText2
        tsEditor.ToolTipText = ToolTipText3

        RichTextBox1.Clear()
        RichTextBox1.BorderStyle = BorderStyle.None 'デフォルト
        tsLabel1.Text = ""
        tsLabel2.Text = ""
        tsLabel3.Text = ""

        GroupBox4.Visible = False                               'ページ制御非表示

        Call HistoryRefreshSub()                                      '履歴を反映

        Combo1.Text = cmdString

        ' Restores the "search all diaries" check from the saved numeric state; when checked, the
        ' range buttons and their label are hidden because they do not apply.
        CheckBox2.CheckState = target                           '検索範囲のトラックバー
        If CheckBox2.CheckState = CheckState.Checked Then        '検索範囲のトラックバーメニューを隠す
            Button1.Visible = False
            Button2.Visible = False
            Label3.Visible = False
        End If

        ' Index 0 means all pages, index 1 means the first page only, and each later index is one
        ' of the tab names; SearchSub and the menu actions map these indexes to page numbers.
        Combo2.Items.Clear()
        Combo2.Items.Add("全ページ")
        Combo2.Items.Add("先頭ページ")
        For i As Integer = 0 To UBound(tabName)
            Combo2.Items.Add(tabName(i))
        Next
        Combo2.SelectedIndex = 0

        CheckBox1.Checked = ShortString       '短縮表示

        Call ToolTipTextSetSub()
        ' Handlers are attached here because PrintDocument1 is created in code, not in the
        ' designer.
        AddHandler PrintDocument1.BeginPrint, AddressOf PrintDocument1_BeginPrint
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
        AddHandler PrintDocument1.EndPrint, AddressOf PrintDocument1_EndPrint
   
    End Sub

    Private Sub frmSearch_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Only numeric six-character folder names count, read as year and month; string comparison
        ' of equal-length digit strings orders them by date, so the loop keeps the smallest and
        ' largest year and year-month.
        For Each Dir As String In System.IO.Directory.GetDirectories(TRZR_Path)
            Dim DirName As String = System.IO.Path.GetFileNameWithoutExtension(Dir)
            If IsNumeric(DirName) And DirName.Length = 6 Then
                If DirName.Substring(0, 4) > dtLastYY Then dtLastYY = DirName.Substring(0, 4)
                If DirName.Substring(0, 4) < dtFirstYY Then dtFirstYY = DirName.Substring(0, 4)
                If DirName > dtLastYYMM Then dtLastYYMM = DirName
                If DirName < dtFirstYYMM Then dtFirstYYMM = DirName
            End If
        Next Dir

        ' The sentinel survived the scan, so there is nothing to search.
        If dtFirstYYMM = "999999" Then
            MsgBox("検索対象のデータが存在しません", vbOKOnly + vbInformation)
            Me.Close()
        End If

        ' With no saved range the buttons show the full range on disk, for example a folder
        ' "YYYYMM" becomes "YYYY/MM".
        If selFirstYYMM = "" Then
            Button1.Text = dtFirstYYMM.Substring(0, 4) & "/" & dtFirstYYMM.Substring(4, 2)
            Button2.Text = dtLastYYMM.Substring(0, 4) & "/" & dtLastYYMM.Substring(4, 2)
        Else                                    '前回起動時の指定
            Button1.Text = selFirstYYMM
            Button2.Text = selLastYYMM
        End If

        SearchBtn.Select()                          '検索開始ボタン
        ' From here on the paint handlers and range buttons become active.
        loadSw = True

    End Sub
    Public Sub ToolStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip1.Paint
        Dim PaintGradation As New Gradation
        PaintGradation.ControlGradation(ToolStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    Public Sub StatusStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles StatusStrip1.Paint
        Dim PaintGradation As New Gradation
        PaintGradation.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    Private Sub RichTextBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Resize
        ' The grid lines are drawn directly on the text box surface, so any size or scroll change
        ' must trigger a fresh draw through Panel1's paint.
        If loadSw Then Panel1.Invalidate()
    End Sub

    Private Sub RichTextBox1_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.VScroll
        If loadSw Then Panel1.Invalidate()
    End Sub
    Public Sub frmSearch_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim PaintGradation As New Gradation
        PaintGradation.ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 3)

        ' Redraws the ruled lines over RichTextBox1 after the form background is painted.
        Call GridDrawSub()

    End Sub

    Public Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        If loadSw Then Call GridDrawSub()
    End Sub

    Private Sub frmSearch_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Result pages exist only for this session, so the whole folder goes when the form closes.
        If System.IO.Directory.Exists(tempFolder) Then System.IO.Directory.Delete(tempFolder, True)        'テンポラリフォルダを削除
        Call Search_RegistrySub("Save")

        ' Clears values other windows leave for this search session; a missing key or value is
        ' ignored, and any registry error is swallowed so closing always goes on.
        Try         'お気に入りのレジストリキーを削除
            Dim regkey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Favorite", True)
            If Not regkey Is Nothing Then
                regkey.DeleteValue("Date_Page", False)
                regkey.Close()
            End If
            regkey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Search", True)
            If Not regkey Is Nothing Then
                regkey.DeleteValue("firstDate", False)
                regkey.DeleteValue("lastDate", False)
                regkey.DeleteValue("LinkDate", False)
                regkey.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        SearchBtn.Select()
    End Sub

    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        ' Stores the check as a Boolean from the CheckState number, so Checked (1) becomes True.
        ShortString = CheckBox1.CheckState
    End Sub

    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        ' Persisted on close; the same value decides whether the range buttons are shown.
        target = CheckBox2.CheckState
        If CheckBox2.CheckState = CheckState.Checked Then
            Button1.Visible = False
            Button2.Visible = False
            Label3.Visible = False
        Else
            Button1.Visible = True
            Button2.Visible = True
            Label3.Visible = True
        End If
        SearchBtn.Select()
    End Sub


    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        SearchBtn.Select()
    End Sub

    Private Sub Option1_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        SearchBtn.Select()
    End Sub

    ''' <summary>
    ''' Both range buttons open the same year-month picker; sender tells which button's text is
    ''' passed in and replaced.
    ''' </summary>
    Private Sub Button1_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click

        If loadSw Then
            ' When all diaries are searched, the range does not apply, so the picker is not
            ' opened.
            If CheckBox2.CheckState = CheckState.Checked Then Exit Sub      '全ての日記を対象にしている場合は選択不可

            Dim f As New frmYMSelect()
            f.argFirstYYLink = dtFirstYY
            f.argEndYYLink = dtLastYY

            f.argYYMMLink = IIf(CType(sender, Button) Is Button1, Button1.Text, Button2.Text)
            ' Places the picker right above the clicked button, converting from GroupBox2
            ' coordinates to screen coordinates.
            Dim pos As Point = GroupBox2.PointToScreen(New Point(CType(sender, Button).Left, CType(sender, Button).Top - f.Height))

            f.Location = pos
            f.ShowDialog()
            ' An empty result means the picker was cancelled and both buttons stay as they were.
            If Not f.newYYMMLink = "" Then
                If CType(sender, Button) Is Button1 Then
                    Button1.Text = f.newYYMMLink
                Else
                    Button2.Text = f.newYYMMLink
                End If
                ' "yyyy/MM" strings sort like dates, so if the start passes the end the end is
                ' moved up to the start.
                If Button1.Text > Button2.Text Then         '起点と終端の整合性チェック
                    Button2.Text = Button1.Text
                End If
            End If

                
            f.Dispose()
        End If
    End Sub

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        SearchBtn.Select()
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        SearchBtn.Select()
    End Sub

    Private Sub ToolStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseEnter, _
tsPreview.MouseEnter, tsEditor.MouseEnter, tsSetting.MouseEnter, tsPageSet.MouseEnter
        Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseLeave, _
tsPreview.MouseLeave, tsEditor.MouseLeave, tsSetting.MouseLeave, tsPageSet.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsExit"
                Me.Close()
            Case "tsSetting"
                ' Clearing the history empties the combo, the in-memory copy and the registry
                ' value; the next search starts a new list.
                If MessageBox.Show("検索文字列の履歴を削除します。よろしいですか？", "徒然Diary.NX", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                    Combo1.Items.Clear()
                    Combo1.Text = ""
                    SString = ""
                    Dim RegKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Search", True)
                    If Not RegKey Is Nothing Then                       'キーが存在する場合
                        RegKey.DeleteValue("SString", False)               '該当するレジストリー値を削除
                        RegKey.Close()
                    End If
                End If
            Case "tsEditor"
                Call EditorSub()
            Case "tsPreview"
                Call doPreviewSub()
            Case "tsPageSet"
                Call doPageSetSub()
        End Select
    End Sub

    Private Sub SearchBtn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchBtn.MouseEnter
        SearchBtn.Focus()
    End Sub
    Private Sub SearchBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchBtn.Click
        ' The button's caption doubles as the run state: one caption starts a search, the other
        ' only raises stopFlag for the running loop.
        Select Case SearchBtn.Text
            Case "検索開始"
                Call SearchSub()
            Case "検索中断"
                stopFlag = True
        End Select
    End Sub

    ''' <summary>
    ''' Runs one full search. It normalizes the query, fixes the date range and makes a fresh temp
    ''' folder, then reads every day in the range. Each day is searched, highlighted and appended to
    ''' RichTextBox1, and full pages are spilled to numbered .rtf files. At the end the last page is
    ''' saved, page 1 is shown, the controls are re-enabled and the query is added to the history.
    ''' All controls that could change the criteria are locked for the run.
    ''' </summary>
    Private Sub SearchSub()

        selTextSw = False
        stopFlag = False
        Kensu = 0
        tsLabel1.Text = ""
        tsLabel2.Text = ""
        tsLabel3.Text = ""
        GroupBox4.Visible = False                  'ページ制御
        DateCtr = -1

        ' Lets the cleared labels and the hidden page group repaint before the long loop starts.
        System.Windows.Forms.Application.DoEvents()

        ' Full-width spaces become plain spaces and runs of the same whitespace collapse to one,
        ' so "a   b" splits into exactly two terms below.
        Combo1.Text = Combo1.Text.Replace("　", " ").Trim                         '全角スペースごと削除
        Dim reg As New System.Text.RegularExpressions.Regex("(\s)\1{1,}")       '複数のスペースを１に変える
        Combo1.Text = reg.Replace(Combo1.Text, " ")
        If Combo1.Text = "" Then
            MsgBox("検索文字列が指定されていません", vbOKOnly + vbExclamation, "徒然Diary.NX")
            selTextSw = True
            Combo1.Focus()
            Exit Sub
        End If

        RichTextBox1.Cursor = Cursors.WaitCursor                                                'マウスポインタを待機中にする

        '検索条件にかかる部分を使えなくする
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        GroupBox3.Enabled = False

        tsEditor.Enabled = False
        tsPreview.Enabled = False
        tsPageSet.Enabled = False
        tsExit.Enabled = False
        Combo2.Enabled = False
        ' Hiding the control box, together with disabling exit, keeps the form from closing while
        ' the loop still uses tempFolder.
        Me.ControlBox = False

        If System.IO.Directory.Exists(tempFolder) Then System.IO.Directory.Delete(tempFolder, True)        'テンポラリフォルダを削除
        ' The folder is named after the current time down to the second and ends with a separator,
        ' so page files are just tempFolder plus a number plus ".rtf".
        tempFolder = System.IO.Path.GetTempPath & Now.ToString("yyyyMMddHHmmss") & "\"        'テンポラリフォルダを作成
        If System.IO.Directory.Exists(tempFolder) = False Then
            System.IO.Directory.CreateDirectory(tempFolder)
        End If

        ' Each space-separated word is a separate term; Option1 means any term matches and Option2
        ' means every term must appear.
        Dim SearchString() As String = Split(Combo1.Text, " ")
        Dim FirstDate As String
        Dim LastDate As String

        If CheckBox2.CheckState = CheckState.Checked Then       '全ての日記が検索対象
            ' The start is day one of the first month; the end is found by moving to the next
            ' month's first day and going back one day, so a February in a leap year ends on the
            ' 29th.
            FirstDate = CDate(dtFirstYYMM.Substring(0, 4) & "/" & dtFirstYYMM.Substring(4, 2) & "/01").ToString("yyyy/MM/dd")
            LastDate = DateAdd("d", -1, DateAdd("m", 1, CDate(dtLastYYMM.Substring(0, 4) & "/" & dtLastYYMM.Substring(4, 2) & "/01"))).ToString("yyyy/MM/dd")
        Else
            FirstDate = CDate(Button1.Text & "/01").ToString("yyyy/MM/dd")
            LastDate = DateAdd("d", -1, DateAdd("m", 1, CDate(Button2.Text & "/01"))).ToString("yyyy/MM/dd")
        End If

        PictureBox4.Visible = True
        PictureBox2.Visible = False
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        SearchBtn.Text = "検索中断"
        SearchBtn.ForeColor = Color.Red

        RichTextBox1.Clear()
        PgCtr = 0

        Dim NoHitFirst As String = ""                                               '検索対象が読み込めない日付
        Dim nohitCtr As Integer = 0
        Dim SearchDate As String = FirstDate

        ' Dates stay as "yyyy/MM/dd" strings, whose text order matches date order, so this string
        ' comparison is a date comparison.
        Do Until SearchDate > LastDate

            tsLabel2.Text = ""
            ' The stop request is checked once per day; a day already being processed is finished
            ' first.
            If stopFlag Then Exit Do
            If DiaryDataCheck(SearchDate) Then
                Try                                                                 'テキストボックスでロード可能か確認
                    tsLabel2.Text = SearchDate & "を検索中です"

                    Dim DiaryReadWrite As New DiaryReadWrite
                    ' Loads the entry into the work box and splits it into the shared topics and
                    ' page buffers; line feeds are then removed from each part.
                    DiaryReadWrite.diaryLoad(RTFWorkArea, rtfFile, datFile)                          '日記の読み込み
                    DiaryReadWrite.DiarySplit(RTFWorkArea, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu)
                    RtfTopics.Text = Replace(RtfTopics.Text, vbLf, "")

                    ' Text is rebuilt below with CRLF separators, so stray LF characters are
                    ' removed first.
                    For i1 As Integer = 0 To UBound(RtfBuffer)
                        If RtfBuffer(i1).Text <> "" Then
                            RtfBuffer(i1).Text = Replace(RtfBuffer(i1).Text, vbLf, "")
                        End If
                    Next

                    RTFWorkArea.Clear()
                    ' Only the selected part becomes searchable text: all pages with the topics,
                    ' the topics with page 1, or for index n of 2 or more RtfBuffer(n - 1) alone,
                    ' so index 2 reads RtfBuffer(1).
                    Select Case Combo2.SelectedIndex                                        '検索対象本文ページ
                        Case 0                                                              '全ページ
                            RTFWorkArea.Text = IIf(RtfTopics.Text <> "", "Topics:" & RtfTopics.Text, "")
                            For i As Integer = 0 To UBound(RtfBuffer)
                                If RtfBuffer(i).Text <> "" Then
                                    If RTFWorkArea.Text <> "" Then RTFWorkArea.Text = RTFWorkArea.Text & vbCrLf
                                    RTFWorkArea.Text = RTFWorkArea.Text & RtfBuffer(i).Text & vbCrLf
                                End If
                            Next
                        Case 1                                                              '先頭ページのみ
                            RTFWorkArea.Text = IIf(RtfTopics.Text <> "", "Topics:" & RtfTopics.Text, "")
                            If RtfBuffer(0).Text <> "" Then
                                If RTFWorkArea.Text <> "" Then RTFWorkArea.Text = RTFWorkArea.Text & vbCrLf
                                RTFWorkArea.Text = RTFWorkArea.Text & RtfBuffer(0).Text & vbCrLf
                            End If
                        Case Else
                            RTFWorkArea.Text = RtfBuffer(Combo2.SelectedIndex - 1).Text & vbCrLf
                    End Select

                    '検索中は RichTextBox1 を使わない
                   
                    RTFWorkArea.SelectAll()
                    ' Resets the whole work text to the plain face first, so only the hit ranges
                    ' set below end up bold and red.
                    RTFWorkArea.SelectionFont = New Font("メイリオ", 9, FontStyle.Regular)    '標準の書式
                    Dim compInf As System.Globalization.CompareInfo = System.Globalization.CultureInfo.CurrentCulture.CompareInfo

                    Dim strPos As Integer
                    Dim HitCount As Integer = 0
                    ' One counter per search term, indexed like SearchString, used to apply the
                    ' AND rule.
                    Dim ArrFoundCount(UBound(SearchString) - LBound(SearchString)) As Integer '検索結果を格納
                    Array.Clear(ArrFoundCount, 0, ArrFoundCount.Length)

                    HitCtr = -1
                    ' Each term is scanned from the start; the next scan starts one character
                    ' after the previous hit, so overlapping matches all count, e.g. "aa" in "aaa"
                    ' hits at 0 and 1.
                    For j As Short = LBound(SearchString) To UBound(SearchString)
                        Dim jikkenStartPos As Integer = 0
                        Do
                            ' When checked, the culture-aware search keeps its default
                            ' case-sensitive compare; otherwise it ignores case, hiragana versus
                            ' katakana, and full- versus half-width forms.
                            If CheckBox3.CheckState = CheckState.Checked Then
                                strPos = compInf.IndexOf(RTFWorkArea.Text, SearchString(j), jikkenStartPos)
                            Else                                                    '大文字小文字と全半角を同一視
                                strPos = compInf.IndexOf(RTFWorkArea.Text, SearchString(j), jikkenStartPos, CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth)
                            End If

                            If strPos <> -1 Then                  'ヒット数のカウント
                                ArrFoundCount(j) += 1
                            End If
                            ' In AND mode, a term that fails on its first scan means this day
                            ' cannot match, so the day is skipped before anything is written for
                            ' it.
                            If Option2.Checked And ArrFoundCount(j) = 0 And strPos = -1 Then GoTo NextDate

                            If strPos <> -1 Then
                                HitCount += 1

                                ' Highlights the matched span in the work box; this formatting is
                                ' what gets copied into the results.
                                RTFWorkArea.Select(strPos, SearchString(j).Length)      '大文字小文字を識別、全ての文字列で検索
                                RTFWorkArea.SelectionFont = BoldFont  '太字
                                RTFWorkArea.SelectionColor = Color.Red

                                HitCtr += 1
                                ' Grows the parallel arrays by one slot per hit; they always have
                                ' HitCtr + 1 entries.
                                ReDim Preserve HitPos(HitCtr), HitLength(HitCtr)

                                HitPos(HitCtr) = strPos                                 'ヒットアレイに格納（開始位置）
                                HitLength(HitCtr) = Len(SearchString(j))                'ヒットアレイに格納（文字列の長さ）
                                jikkenStartPos = strPos + 1
                            End If
                        Loop While strPos <> -1 AndAlso (strPos + 1) < RTFWorkArea.Text.Length
                    Next

                    If HitCount > 0 Then               'ヒットがあった場合
                        ' Header line "□ yyyy/MM/dd (weekday)"; DateGetFunction later finds the □
                        ' and reads the 11 characters after it back as a date.
                        Dim PrepString As String = "□ " & SearchDate & " (" & CDate(SearchDate).ToString("ddd") & ")" & vbCrLf
                        DateCtr += 1
                        ReDim Preserve DateArray(DateCtr)                                   '日付配列に日付を入れる
                        DateArray(DateCtr) = CDate(CDate(SearchDate).ToString("yyyy/MM/dd"))

                        ' The check runs before appending, so a page is only spilled once it
                        ' already holds more than 10,000 characters and an entry is never split
                        ' across two files.
                        If RichTextBox1.TextLength > 10000 Then                             'テキストサイズが１万を超えた場合はファイルを出力
                            PgCtr = PgCtr + 1
                            RichTextBox1.SaveFile(tempFolder & PgCtr & ".rtf", RichTextBoxStreamType.RichText)

                            RichTextBox1.Clear()
                        End If

                        If CheckBox1.Checked = False Then
                            RichTextBox1.SelectionStart = RichTextBox1.TextLength
                            RichTextBox1.SelectedText = PrepString
                            ' Long view: the header goes in as plain text and then the whole
                            ' highlighted work RTF is inserted at the end.
                            RichTextBox1.SelectedRtf = RTFWorkArea.Rtf
                        Else                    '短縮形のため、ヒットアレイを整理する
                            ' Short view: first sorts the hit pairs by start position with an
                            ' exchange sort, swapping lengths together with positions.
                            If HitPos.GetUpperBound(0) > 0 Then
                                For i2 As Integer = 0 To HitPos.GetUpperBound(0) - 1
                                    For j As Integer = i2 + 1 To HitPos.GetUpperBound(0)
                                        If HitPos(i2) > HitPos(j) Then
                                            Dim wPos As Integer = HitPos(i2)
                                            Dim wLen As Integer = HitLength(i2)
                                            HitPos(i2) = HitPos(j)
                                            HitLength(i2) = HitLength(j)
                                            HitPos(j) = wPos
                                            HitLength(j) = wLen
                                        End If
                                    Next
                                Next
                            End If

                            ' Merges each hit that overlaps or touches the next one, e.g. (5,3)
                            ' and (7,4) become (5,6), then shifts the later pairs down and shrinks
                            ' both arrays by one; the index only moves on when no merge happened.
                            If HitPos.GetUpperBound(0) > 0 Then                         '連続ヒットのチェック
                                Dim i2 As Integer = 0
                                Do
                                    If HitPos(i2) + HitLength(i2) >= HitPos(i2 + 1) Then
                                        If HitPos(i2) + HitLength(i2) < HitPos(i2 + 1) + HitLength(i2 + 1) Then
                                            HitLength(i2) = HitPos(i2 + 1) + HitLength(i2 + 1) - HitPos(i2)
                                        End If

                                        If HitPos.GetUpperBound(0) > 1 Then
                                            For i3 As Integer = i2 + 1 To HitPos.GetUpperBound(0) - 1
                                                HitPos(i3) = HitPos(i3 + 1)
                                                HitLength(i3) = HitLength(i3 + 1)
                                            Next
                                        End If
                                        Dim newHitCtr As Integer = HitPos.GetUpperBound(0) - 1
                                        ReDim Preserve HitPos(newHitCtr)                           '配列を縮小
                                        ReDim Preserve HitLength(newHitCtr)
                                    Else
                                        i2 += 1
                                    End If
                                Loop While i2 < HitPos.GetUpperBound(0)
                            End If

                            Dim RTFWorkArea2 As New RichTextBox
                            ' Leading context: a hit at 0 starts bare, a hit within the first 20
                            ' characters includes everything before it, and a later hit gets a dot
                            ' run plus the 20 preceding characters, e.g. start 50 with length 3
                            ' copies characters 30 to 52.
                            If HitPos(0) = 0 Then           '短縮イメージを作成
                                RTFWorkArea.Select(0, HitLength(0))
                                Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                            Else
                                If HitPos(0) <= 20 Then
                                    RTFWorkArea.Select(0, HitPos(0) + HitLength(0))
                                    Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                                Else
                                    RTFWorkArea2.Text = ".........."
                                    RTFWorkArea.Select(HitPos(0) - 20, 20 + HitLength(0))
                                    Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                                End If
                            End If

                            If HitPos.GetUpperBound(0) > 0 Then

                                ' Bridges consecutive hits: a gap of 40 characters or less is
                                ' copied whole, while a longer gap keeps 20 characters after the
                                ' first hit, a dot run, and 20 before the next.
                                For i2 As Integer = 0 To HitPos.GetUpperBound(0) - 1
                                    Dim nextlen As Integer = HitPos(i2 + 1) - (HitPos(i2) + HitLength(i2))

                                    If nextlen <= 40 Then
                                        RTFWorkArea.Select(HitPos(i2) + HitLength(i2), nextlen + HitLength(i2 + 1))
                                        Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                                    Else
                                        RTFWorkArea.Select(HitPos(i2) + HitLength(i2), 20)
                                        Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                                        RTFWorkArea2.AppendText("..........")
                                        RTFWorkArea.Select(HitPos(i2 + 1) - 20, 20 + HitLength(i2 + 1))
                                        Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                                    End If
                                Next
                            End If

                            ' Trailing context: up to 20 characters after the last merged hit,
                            ' followed by dots only if more text remains.
                            Dim ctr As Integer = HitPos.GetUpperBound(0)
                            Dim nextLen2 As Integer = RTFWorkArea.TextLength - (HitPos(ctr) + HitLength(ctr))
                            If nextLen2 <= 20 Then
                                RTFWorkArea.Select(HitPos(ctr) + HitLength(ctr), nextLen2)
                                Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                            Else
                                RTFWorkArea.Select(HitPos(ctr) + HitLength(ctr), 20)
                                Call AppendRtfSub(RTFWorkArea2, RTFWorkArea)
                                RTFWorkArea2.AppendText("..........")
                            End If

                            RTFWorkArea2.SelectAll()
                            ' Resets the whole excerpt to the plain face; font size and face
                            ' change, while the red color from the copied hit spans is kept.
                            RTFWorkArea2.SelectionFont = New Font("メイリオ", 9, FontStyle.Regular)    '標準の書式

                            RichTextBox1.Select(RichTextBox1.TextLength, 0)
                            RichTextBox1.SelectedText = PrepString
                            RichTextBox1.SelectedRtf = RTFWorkArea2.Rtf
                            RTFWorkArea2.Dispose()
                        End If

                        ' Moves the caret to the end so the view scrolls to the newest result
                        ' while the search is still running.
                        RichTextBox1.SelectionStart = RichTextBox1.TextLength       '最後に飛ばして書き込み後に表示することに対応
                        RichTextBox1.ScrollToCaret()
                        Kensu += 1
                        tsLabel3.Text = Kensu & "日分がヒットしました"
                        Panel1.Refresh()
                    End If
                Catch ex As Exception
                    nohitCtr = nohitCtr + 1
                    If NoHitFirst = "" Then NoHitFirst = SearchDate
                    System.Diagnostics.Trace.WriteLine("読み込み不可能  " & SearchDate)
                End Try
            End If
' Target of the AND-mode skip; every day, matched or not, passes here so the UI keeps responding
' and the date advances.
NextDate:
            System.Windows.Forms.Application.DoEvents()

            SearchDate = DateAdd("d", 1, CDate(SearchDate)).ToString("yyyy/MM/dd")
        Loop

        ' The last page still in the box is saved even if it is short, so PgCtr counts every page
        ' file when there were hits.
        If Kensu > 0 Then
            PgCtr = PgCtr + 1

            RichTextBox1.SaveFile(tempFolder & PgCtr & ".rtf", RichTextBoxStreamType.RichText)     'ファイルの保存

        End If
        If PgCtr > 0 Then
            ' Display always restarts at page 1 once the files exist, and the counter label shows
            ' the page number out of PgCtr.
            RichTextBox1.LoadFile(tempFolder & "1.rtf", RichTextBoxStreamType.RichText)          '最初のページを表示
            Label4.Text = "1／" & PgCtr
            Label2.Left = Label4.Right
            curPage = 1
        End If

        PictureBox2.Visible = True
        PictureBox4.Visible = False
        SearchBtn.Text = "検索開始"
        SearchBtn.ForeColor = Color.Black

        RichTextBox1.Cursor = Cursors.IBeam
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        GroupBox3.Enabled = True
        tsPreview.Enabled = True
        tsPageSet.Enabled = True
        tsExit.Enabled = True
        Combo2.Enabled = True
        Me.ControlBox = True
        tsLabel2.Text = ""

        If nohitCtr > 0 Then
            tsLabel1.Text = NoHitFirst & "など、" & nohitCtr & "日分が読み込めませんでした"
        End If
        selTextSw = True
        ' With no hit the output buttons stay disabled and the box shows a message instead of
        ' results.
        If Kensu = 0 Then
            tsEditor.Enabled = False
            tsPreview.Enabled = False
            tsPageSet.Enabled = False

            tsEditor.ToolTipText = ToolTipText3
            tsPreview.ToolTipText = ToolTipText2
            tsPageSet.ToolTipText = ToolTipText1
            tsLabel3.Text = ""
            RichTextBox1.Clear()
            RichTextBox1.Text = "．．．該当する文字列は存在しませんでした。"
            Combo1.Focus()
        Else
            tsEditor.Enabled = True
            tsPreview.Enabled = True
            tsPageSet.Enabled = True

            tsLabel3.Text = Kensu & "日分がヒットしました"
            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
            ' Page controls appear only when the results span more than one file.
            GroupBox4.Visible = IIf(PgCtr > 1, True, False)
        End If

        ' The query is saved to the history and the combo is reloaded from the registry, so the
        ' list order matches what is stored.
        Call StringRegistrySaveSub()
        Call HistoryRefreshSub()

        RichTextBox1.ScrollToCaret()
        RichTextBox1.Focus()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Appends the source's current selection, formatting included, to the end of the target, the
    ''' way excerpts are put together piece by piece.
    ''' </summary>
    Private Sub AppendRtfSub(ByRef TarRTF As RichTextBox, ByRef OrgRTF As RichTextBox)
        TarRTF.SelectionStart = TarRTF.TextLength
        TarRTF.SelectedRtf = OrgRTF.SelectedRtf
    End Sub
    ''' <summary>
    ''' Rebuilds all pages as plain text by reading 1.rtf, 2.rtf and so on until a number is
    ''' missing, writes them in Shift_JIS to a new temp .txt file, and opens that file with the
    ''' program registered for .txt.
    ''' </summary>
    Private Sub EditorSub()
        Dim RTF As New RichTextBox
        ' A fresh name in the temp folder with ".txt", so the file opens in the .txt program.
        Dim FilePath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".txt")  '一時保存の名前
        Dim wStreamWriter As New System.IO.StreamWriter(FilePath, True, System.Text.Encoding.GetEncoding("Shift_JIS"))

        Dim ctr As Integer = 0
        Do
            ctr += 1
            Dim wRtfFile As String = tempFolder & ctr & ".rtf"
            If System.IO.File.Exists(wRtfFile) = False Then       'すべてのファイルを処理したので抜ける
                Exit Do
            End If
            RTF.LoadFile(wRtfFile, RichTextBoxStreamType.RichText)
            wStreamWriter.Write(RTF.Text)
        Loop

        wStreamWriter.Close()
        If System.IO.File.Exists(FilePath) Then Process.Start(FilePath)
    End Sub

    Private Sub frmSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape closes the form only when the control box is showing, which is not the
                ' case during a search.
                If Me.ControlBox Then Me.Close()
            Case Keys.Enter
                ' Shift+Enter starts or stops the search from any control; a plain Enter is left
                ' to the focused control.
                If (e.Modifiers And Keys.Shift) = Keys.Shift Then
                    SearchBtn.PerformClick()
                    e.SuppressKeyPress = True
                End If
            Case Keys.Right
                ' Left and right arrows page through the results unless the search combo has
                ' focus, where they move the caret.
                If Not Me.ActiveControl Is Combo1 Then
                    Call ToNextPageSub()
                    e.SuppressKeyPress = True
                End If
            Case Keys.Left
                If Not Me.ActiveControl Is Combo1 Then
                    Call ToBackPageSub()
                    e.SuppressKeyPress = True
                End If

        End Select
    End Sub

    <System.Security.Permissions.UIPermission(System.Security.Permissions.SecurityAction.Demand, Window:=System.Security.Permissions.UIPermissionWindow.AllWindows)> _
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If (keyData And Keys.KeyCode) = Keys.Right Then
            Call ToNextPageSub()
            Return True
        ElseIf (keyData And Keys.KeyCode) = Keys.Left Then
            Call ToBackPageSub()
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    Private Sub ToNextPageSub()
        ' At the last page the key only returns the caret to the top; curPage never goes past
        ' PgCtr.
        If curPage < PgCtr Then
            curPage += 1
            Call RTBLoadSub()
            Label4.Text = curPage & "／" & PgCtr
            Label2.Left = Label4.Right
        Else
            RichTextBox1.SelectionStart = 0
        End If
    End Sub

    Private Sub ToBackPageSub()
        ' At page 1 the key only returns the caret to the top; curPage never drops below 1.
        If curPage > 1 Then
            curPage -= 1
            Call RTBLoadSub()
            Label4.Text = curPage & "／" & PgCtr
            Label2.Left = Label4.Right
        Else
            RichTextBox1.SelectionStart = 0
        End If
    End Sub
    Private Sub RTBLoadSub()
        ' Page numbers map straight to the file names written by SearchSub; Panel1 is invalidated
        ' so the grid is redrawn for the new text.
        RichTextBox1.LoadFile(tempFolder & curPage & ".rtf", RichTextBoxStreamType.RichText)
        RichTextBox1.SelectionStart = 0
        RichTextBox1.ScrollToCaret()
        Panel1.Invalidate()
    End Sub


    Private Sub RichTextBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseUp

        ' The left button is left to the popup viewer's click handling; other buttons show the
        ' date menu only when no popup is open.
        If Not e.Button = Windows.Forms.MouseButtons.Left Then         '左クリックの場合はクリックポップアップビュアーが起動している

            If FmPopup Is Nothing Then
                'クリックした場所の属する日付を取り出す
                ClickDate = DateGetFunction(e)
                If ClickDate <> "" Then
                    '右クリックメニューのテキストを作成
                    cmJumpToInput.Text = ClickDate & "の入力画面を開く"
                    cmPopup.Text = ClickDate & "の日記をポップアップビューアで開く"

                    ' The menu is attached only for this one Show call and detached right after,
                    ' so it never appears for clicks that are not on a dated result.
                    RichTextBox1.ContextMenuStrip = Me.ContextMenuStrip1
                    RichTextBox1.ContextMenuStrip.Show(RichTextBox1, New System.Drawing.Point(e.X, e.Y))
                    RichTextBox1.ContextMenuStrip = Nothing
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the date of the result under the pointer by searching backwards from the clicked
    ''' character for the nearest "□" header marker, then reading the 11 characters after it (a
    ''' space and "yyyy/MM/dd"). It returns an empty string when no header is found before the click
    ''' or the text is not a date.
    ''' </summary>
    Private Function DateGetFunction(ByVal e As System.Windows.Forms.MouseEventArgs) As String
        RichTextBox1.Select(RichTextBox1.GetCharIndexFromPosition(New Point(e.X, e.Y)), 1)
        Dim pos As Integer = RichTextBox1.Find("□", 0, RichTextBox1.SelectionStart, RichTextBoxFinds.NoHighlight Or RichTextBoxFinds.Reverse)
        If pos <> -1 Then
            Dim wDate As String = Trim(RichTextBox1.Text.Substring(pos + 1, 11))
            If Not IsDate(wDate) Then wDate = ""
            Return wDate
        Else
            Return ""
        End If

    End Function
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "cmJumpToInput"
                ' Combo index 0 (all pages) opens page 1; other indexes open that page number, but
                ' only while it is not above tab2PageSu.
                If Combo2.SelectedIndex > 0 Then
                    Select Case Combo2.SelectedIndex
                        Case Is <= tab2PageSu
                            Dim hWnd As System.Int32 = Me.Owner.Handle.ToInt32
                            ' 送りつける構造体
                            Dim cds As New COPYDATASTRUCT()
                            cds.dwData = 0
                            cds.lpData = CDate(ClickDate).ToString("yyyy/MM/dd") & "#" & Combo2.SelectedIndex
                            cds.cbData = cds.lpData.Length + 1
                            ' The date and page are stored for the caller, which reads DateLink
                            ' and PageLink after the form closes.
                            LinkDate = CDate(ClickDate).ToString("yyyy/MM/dd") : LinkPage = Combo2.SelectedIndex  '閉じた後に呼び出し元が DateLink/PageLink を読む
                        Case Else
                            CType(sender, ContextMenuStrip).Close()
                            MsgBox(Combo2.SelectedIndex & "ページ目が非表示のため入力画面を開くことができません", vbOKOnly + vbCritical, "徒然Diary.NX")
                    End Select
                Else
                    CType(sender, ContextMenuStrip).Close()
                    MsgBox("全ページが検索対象のため、入力画面の先頭ページを開きます", vbOKOnly + vbCritical, "徒然Diary.NX")

                    Dim hWnd As System.Int32 = Me.Owner.Handle.ToInt32
                    ' 送りつける構造体
                    Dim cds As New COPYDATASTRUCT()
                    cds.dwData = 0
                    cds.lpData = CDate(ClickDate).ToString("yyyy/MM/dd") & "#1"
                    cds.cbData = cds.lpData.Length + 1
                    LinkDate = CDate(ClickDate).ToString("yyyy/MM/dd") : LinkPage = 1
                End If
                ' The window closes after either branch; the caller then reads the date and page set here.
                Me.Close()
            ' Registers the clicked date as a favourite; the page index passed is the combo index
            ' minus one, or 0 when all pages were searched, after the user confirms.
            Case "cmFavorite1"
                If Combo2.SelectedIndex > 0 Then
                    ' The caller's button shows as checked only while the favourite dialog is
                    ' open.
                    cmdButton.Checked = True
                    Dim f As New TorbeRaPopup.NX.frmFavorite
                    f.argDate = CDate(ClickDate).ToString("yyyy/MM/dd")
                    f.argTab = Combo2.SelectedIndex - 1
                    f.ShowDialog(Me)
                    f.Dispose()
                    cmdButton.Checked = False
                Else
                    ContextMenuStrip1.Close()
                    Dim msg As String = "全ページが検索対象のため、先頭ページだけをお気に入りに登録します。よろしいですか？"
                    If MsgBox(msg, vbOKCancel + vbQuestion, "徒然Diary.NX") <> MsgBoxResult.Cancel Then
                        cmdButton.Checked = True
                        Dim f As New TorbeRaPopup.NX.frmFavorite
                        f.argDate = CDate(ClickDate).ToString("yyyy/MM/dd")
                        f.argTab = 0
                        f.ShowDialog(Me)
                        f.Dispose()
                        cmdButton.Checked = False
                    End If
                End If

            ' Opens the popup viewer on the clicked date with the full hit-date list and the
            ' search settings; index 0 passes page 9 and other indexes pass the index minus one.
            Case "cmPopup"
                FmPopup = New TorbeRaPopup.NX.FrmPopup
                FmPopup.argKubun = 8
                FmPopup.argDate = CDate(ClickDate).ToString("yyyy/MM/dd")
                FmPopup.argDateArray = DateArray
                FmPopup.argPage = IIf(Combo2.SelectedIndex = 0, 9, Combo2.SelectedIndex - 1)
                FmPopup.argSearchString = Combo1.Text
                FmPopup.argCheckState = CheckBox3.Checked
                ' The closed handler re-enables the controls that are locked below.
                AddHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed
                FmPopup.Show(Me)

                ' Locks the search controls while the popup is open; re-enabling happens when the
                ' popup closes or when the same date is clicked again.
                RichTextBox1.SelectionLength = 0
                ToolStrip1.Enabled = False
                GroupBox1.Enabled = False       '検索欄
                GroupBox2.Enabled = False       '検索範囲
                GroupBox3.Enabled = False       '設定・ファイル
                GroupBox4.Enabled = False       '先頭末尾
                SearchBtn.Enabled = False       '検索ボタン
        End Select
    End Sub

    Private Sub RichTextBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseClick
        ' Left clicks with a popup open retarget it: the same date closes it, any other date
        ' reloads it in place.
        If Not e.Button = Windows.Forms.MouseButtons.Right Then               'ポップアップメニューが設定されてる場合ここを通ると違う動作
            If Not FmPopup Is Nothing Then                                          ' ポップアップビューアを起動している場合
                'クリックした場所の属する日付を取り出す
                ClickDate = DateGetFunction(e)
                If ClickDate <> "" Then
                    If CDate(ClickDate) = FmPopup.PopupDate Then                    '同じ日付のクリックなら閉じる
                        ' The handler is detached before Dispose, because disposing the popup
                        ' raises its closed event, and that handler would dispose it a second time
                        ' and clear FmPopup.
                        RemoveHandler FmPopup.FormClosed, AddressOf FmPopup_FormClosed
                        FmPopup.Dispose()
                        FmPopup = Nothing
                        ToolStrip1.Enabled = True
                        GroupBox1.Enabled = True       '検索欄
                        GroupBox2.Enabled = True       '検索範囲
                        GroupBox3.Enabled = True       '設定・ファイル
                        GroupBox4.Enabled = True       '先頭末尾
                        SearchBtn.Enabled = True       '検索ボタン
                        Exit Sub
                    End If

                    With FmPopup
                        .argDate = CDate(ClickDate).ToString("yyyy/MM/dd")
                        .argDateArray = DateArray
                        .argPage = IIf(Combo2.SelectedIndex = 0, 9, Combo2.SelectedIndex - 1)

                        .ReShow()
                        .BringToFront()
                    End With
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user closes the popup itself: releases it and unlocks the controls disabled
    ''' while it was open.
    ''' </summary>
    Private Sub FmPopup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        FmPopup.Dispose()
        FmPopup = Nothing
        ToolStrip1.Enabled = True
        GroupBox1.Enabled = True       '検索欄
        GroupBox2.Enabled = True       '検索範囲
        GroupBox3.Enabled = True       '設定・ファイル
        GroupBox4.Enabled = True       '先頭末尾
        SearchBtn.Enabled = True       '検索ボタン
    End Sub

    ''' <summary>
    ''' Moves the current query to the front of the history. An existing match is shifted to index 0
    ''' with the entries before it moved down one, e.g. [A,B,C] searching C gives [C,A,B]. A new
    ''' query is inserted at the front and the list is cut to 20. The table is then written back as
    ''' one tab-joined registry value.
    ''' </summary>
    Private Sub StringRegistrySaveSub()
        'レジストリ登録対象をコンボボックスに登録
        Dim iDoka As Boolean = False
        ' An empty SString means stringTbl was never filled, so the lookup is skipped.
        If SString <> "" Then                      '前回の登録あり
            For i As Integer = 0 To stringTbl.Length - 1
                If Combo1.Text = stringTbl(i) Then         '同一文字列が存在する場合
                    If i > 0 Then                          '見つかったのが先頭ではない場合
                        For j As Integer = i - 1 To 0 Step -1
                            stringTbl(j + 1) = stringTbl(j)
                        Next
                        stringTbl(0) = Combo1.Text      '先頭に挿入
                    End If
                    iDoka = True
                    Exit For
                End If
            Next
        End If
        If Not iDoka Then
            If SString <> "" Then
                Dim uBnd As Integer = stringTbl.Length - 1
                ReDim Preserve stringTbl(uBnd + 1)                  '配列サイズを拡張
                For j As Integer = stringTbl.Length - 2 To 0 Step -1
                    stringTbl(j + 1) = stringTbl(j)
                Next
                stringTbl(0) = Combo1.Text
            Else
                ReDim stringTbl(0)
                stringTbl(0) = Combo1.Text
            End If
            ' After the insert the oldest entry beyond the twentieth is dropped.
            If UBound(stringTbl) > 19 Then ReDim Preserve stringTbl(19)  '要素は20まで
        End If

        SaveSetting("TorbeRa.NP", "Search", "SString", String.Join(vbTab, stringTbl))
    End Sub

    Private Sub HistoryRefreshSub()
        ' Reads the history fresh from the registry each time so the combo shows exactly what is
        ' stored.
        SString = GetSetting("TorbeRa.NP", "Search", "SString", "")
        Combo1.Items.Clear()
        If SString <> "" Then
            stringTbl = Split(SString, vbTab)
            For i As Integer = 0 To stringTbl.Length - 1
                Combo1.Items.Add(stringTbl(i))
            Next

        End If
    End Sub

    Private Sub ToolTipTextSetSub()
        ToolTip1.SetToolTip(Combo1, "検索文字列を指定する")
        ToolTip1.SetToolTip(Option1, "複数の検索文字列を指定した場合、OR条件を適用する")
        ToolTip1.SetToolTip(Option2, "複数の検索文字列を指定した場合、AND条件を適用する")
        ToolTip1.SetToolTip(CheckBox3, "チェックすると、アルファベットの場合は全半角を問わず、大文字小文字を区別する")
        ToolTip1.SetToolTip(CheckBox2, "チェックすると、すべての日記を検索対象とする")
        ToolTip1.SetToolTip(Button1, "クリックすると選択することができる")
        ToolTip1.SetToolTip(Button2, "クリックすると選択することができる")
        ToolTip1.SetToolTip(Combo2, "検索対象の本文ページを指定する")
        ToolTip1.SetToolTip(CheckBox1, "チェックすると、検索結果を短縮して表示する")
    End Sub
    ''' <summary>
    ''' Draws a horizontal rule under each text line of RichTextBox1 directly on its surface. For
    ''' lines that exist, the rule sits 2 pixels above the top of the next line's first character.
    ''' Once GetFirstCharIndexFromLine reports no such line (-1) or returns 0, rules keep stepping
    ''' down by the font height plus 7 times perDPIY until they pass the bottom of the client area,
    ''' which ends the loop.
    ''' </summary>
    Private Sub GridDrawSub()
        Dim blueP As New Pen(BaseMiddleColor2)
        Dim FontM9 As New Font("メイリオ", 9)
        Dim g As Graphics = RichTextBox1.CreateGraphics

        Dim recentTop As Integer = 0
        Dim i3 As Integer = 0
        Do
            i3 += 1
            '線の引き始めは各行の左下
            Dim CharIndexTop As Integer = RichTextBox1.GetFirstCharIndexFromLine(i3)
            If CharIndexTop > 0 Then
                Dim Btm As Integer = RichTextBox1.GetPositionFromCharIndex(CharIndexTop).Y - 2
                recentTop = Btm             'グリッド罫線の高さを記録
            Else                            '行前のものが空の場合
                '行ごとに線をひいているので、CharIndexTopがゼロの場合
                recentTop = recentTop + FontM9.Height + (7 * perDPIY)
                If recentTop >= RichTextBox1.ClientSize.Height Then Exit Do
            End If
            g.DrawLine(blueP, 1, recentTop, RichTextBox1.ClientSize.Width - 2, recentTop)
        Loop
        g.Dispose()
        FontM9.Dispose()
        blueP.Dispose()
    End Sub

    ''' <summary>
    ''' "Get" restores the saved options, window placement and print page settings; "Save" writes
    ''' the same keys back. Missing values fall back to the current or default settings.
    ''' </summary>
    Private Sub Search_RegistrySub(ByRef Syori As String)
        Select Case Syori
            Case "Get"
                target = GetSetting("TorbeRa.NP", "Search", "target", "0")
                selFirstYYMM = GetSetting("TorbeRa.NP", "Search", "selFirstYYMM", "")
                selLastYYMM = GetSetting("TorbeRa.NP", "Search", "selLastYYMM", "")
                ShortString = CBool(GetSetting("TorbeRa.NP", "Search", "ShortString", "False"))
                ' The saved state is read before placement; position and size are restored only
                ' for a normal window (0), so maximized bounds do not overwrite it.
                Dim wState As Integer = GetSetting("TorbeRa.NP", "Search", "wState", WindowState)
                If wState = 0 Then
                    Me.Left = GetSetting("TorbeRa.NP", "Search", "LeftPos", Me.Left)
                    Me.Top = GetSetting("TorbeRa.NP", "Search", "TopPos", Me.Top)
                    Me.Width = GetSetting("TorbeRa.NP", "Search", "Width", Me.Width)
                    Me.Height = GetSetting("TorbeRa.NP", "Search", "Height", Me.Height)
                End If
                Me.WindowState = wState

                ' The saved paper name is matched against the current printer's sizes; if none
                ' matches, the printer's default size is kept.
                PaperName = GetSetting("TorbeRa.NP", "Search", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
                For Each wSize As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                    If wSize.PaperName = PaperName Then
                        PrintDocument1.DefaultPageSettings.PaperSize = wSize
                        Exit For
                    End If
                Next
                PrintDocument1.DefaultPageSettings.Landscape = CBool(GetSetting("TorbeRa.NP", "Search", "LandScp", CStr(False)))
                PrintDocument1.DefaultPageSettings.Margins.Top = CInt(GetSetting("TorbeRa.NP", "Search", "marginTop", "0"))
                PrintDocument1.DefaultPageSettings.Margins.Bottom = CInt(GetSetting("TorbeRa.NP", "Search", "marginBottom", "0"))
                PrintDocument1.DefaultPageSettings.Margins.Left = CInt(GetSetting("TorbeRa.NP", "Search", "marginLeft", "0"))
                PrintDocument1.DefaultPageSettings.Margins.Right = CInt(GetSetting("TorbeRa.NP", "Search", "marginRight", "0"))

            Case "Save"
                SaveSetting("TorbeRa.NP", "Search", "target", CStr(target))
                SaveSetting("TorbeRa.NP", "Search", "selFirstYYMM", Button1.Text)
                SaveSetting("TorbeRa.NP", "Search", "selLastYYMM", Button2.Text)
                SaveSetting("TorbeRa.NP", "Search", "ShortString", ShortString.ToString)
                SaveSetting("TorbeRa.NP", "Search", "wState", CStr(Me.WindowState))
                SaveSetting("TorbeRa.NP", "Search", "LeftPos", CStr(Me.Left))
                SaveSetting("TorbeRa.NP", "Search", "TopPos", CStr(Me.Top))
                SaveSetting("TorbeRa.NP", "Search", "Width", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "Search", "Height", CStr(Me.Height))
                SaveSetting("TorbeRa.NP", "Search", "marginTop", CStr(PrintDocument1.DefaultPageSettings.Margins.Top))
                SaveSetting("TorbeRa.NP", "Search", "marginBottom", CStr(PrintDocument1.DefaultPageSettings.Margins.Bottom))
                SaveSetting("TorbeRa.NP", "Search", "marginLeft", CStr(PrintDocument1.DefaultPageSettings.Margins.Left))
                SaveSetting("TorbeRa.NP", "Search", "marginRight", CStr(PrintDocument1.DefaultPageSettings.Margins.Right))
                SaveSetting("TorbeRa.NP", "Search", "LandScp", CStr(PrintDocument1.DefaultPageSettings.Landscape))
                SaveSetting("TorbeRa.NP", "Search", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
        End Select
    End Sub

    Private Sub PictureBox5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.Image = My.Resources.OnePointOrange
        ' The help window lives only while the pointer is over the icon; MouseLeave disposes it.
        fmHelp = New frmHelp
        fmHelp.syoriLink = 5
        fmHelp.Show()
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.Image = My.Resources.OnePointWhite
        fmHelp.Dispose()
        fmHelp = Nothing
    End Sub
    Private Sub doPreviewSub()
        Using printPre As New PrintPreviewDialog
            Try
                printPre.Document = PrintDocument1                                     'プレビューで表示するドキュメントを設定
                printPre.StartPosition = FormStartPosition.CenterScreen
                ' The preview is sized to half the primary screen's width and 80 percent of its
                ' height.
                printPre.Size = New Size(Screen.PrimaryScreen.Bounds.Width * 0.5, Screen.PrimaryScreen.Bounds.Height * 0.8)
                printPre.ShowDialog()
            Catch ex As Exception
                MsgBox("プレビュー中に異常が発生しました。" & ex.ToString, vbCritical, "徒然メモ")
            End Try
        End Using
    End Sub
    Private Sub doPageSetSub()
        Using pdlg As New PageSetupDialog                               '印刷ボタン
            Try
                pdlg.PageSettings = New PageSettings
                ' Assigning Document makes the dialog work on PrintDocument1's default page
                ' settings, so accepted changes apply to later previews and are saved on close.
                pdlg.Document = PrintDocument1
                pdlg.AllowMargins = True
                pdlg.AllowOrientation = True
                pdlg.AllowPaper = True
                pdlg.AllowPrinter = True
                pdlg.ShowHelp = True                                            'ヘルプボタンを表示
                If pdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' In metric regions each margin is scaled by 2.54 and rounded to the nearest
                    ' ten, e.g. 100 becomes 25.4, then 25, then 250.
                    If System.Globalization.RegionInfo.CurrentRegion.IsMetric Then          'メートル法の場合
                        pdlg.PageSettings.Margins.Top = CInt(pdlg.PageSettings.Margins.Top * 2.54 / 10) * 10            '10の位を四捨五入する
                        pdlg.PageSettings.Margins.Bottom = CInt(pdlg.PageSettings.Margins.Bottom * 2.54 / 10) * 10
                        pdlg.PageSettings.Margins.Left = CInt(pdlg.PageSettings.Margins.Left * 2.54 / 10) * 10
                        pdlg.PageSettings.Margins.Right = CInt(pdlg.PageSettings.Margins.Right * 2.54 / 10) * 10
                    End If
                End If

            Catch ex As Exception
                MsgBox("プリンタ設定中に異常が発生しました。" & ex.ToString, vbCritical, "徒然メモ")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Starts each print job from the first character, with a fresh print helper holding a copy of
    ''' the page currently shown in RichTextBox1; only that page is printed.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        printPosition = 0
        pageCtr = 0
        RichTextBoxCls2 = New Users.RichTextBoxCls2
        RichTextBoxCls2.SelectionStart = 0
        RichTextBoxCls2.SelectionLength = 0
        RichTextBoxCls2.SelectedRtf = RichTextBox1.Rtf
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        pageCtr += 1
        RichTextBoxCls2.FromCharPos = printPosition
        RichTextBoxCls2.ToCharPos = RichTextBoxCls2.TextLength
        RichTextBoxCls2.Header = "検索結果"
        RichTextBoxCls2.Footer = "徒然Diary.NX"
        RichTextBoxCls2.PageYesNo = True
        RichTextBoxCls2.PageNumber = pageCtr
        RichTextBoxCls2.BorberType = 3
        RichTextBoxCls2.TodayYesNo = False

        ' Print draws as much as fits on this sheet and returns the next character to print; more
        ' pages follow while text remains.
        printPosition = RichTextBoxCls2.Print(e)
        e.HasMorePages = IIf(printPosition < RichTextBoxCls2.TextLength, True, False)
    End Sub
    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        RichTextBoxCls2.Dispose()
    End Sub
    Private Sub ToolStrip1_MouseEnter_ToolTip(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsExit.MouseEnter, tsSetting.MouseEnter, tsPageSet.MouseEnter, tsPreview.MouseEnter, tsEditor.MouseEnter
        ' The item's own tooltip is cleared and a balloon on the ToolStrip is used instead, so the
        ' text shown per item is chosen here by item name.
        sender.ToolTipText = ""
        ToolTip1.AutoPopDelay = 3000                        '表示時間を３秒にする

        ToolTip1.IsBalloon = True                           '吹き出し表示
        'ツールチップテキストの表示を書く
        Select Case sender.name
            Case "tsExit"
                ToolTip1.SetToolTip(ToolStrip1, "ウィンドウを閉じる")
            Case "tsSetting"
                ToolTip1.SetToolTip(ToolStrip1, "検索文字の履歴をすべて消去する")
            Case "tsPageSet"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText1)
            Case "tsPreview"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText2)
            Case "tsEditor"
                ToolTip1.SetToolTip(ToolStrip1, ToolTipText3)
        End Select
    End Sub

    Private Sub ToolStrip1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Clearing on move over the strip keeps a balloon from staying up after the pointer leaves
        ' an item.
        ToolTip1.SetToolTip(ToolStrip1, "")
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        e.ToolTipSize = New Size(500, 50)
    End Sub
End Class
