' Manages the memo editor part of the main form. It sets up the RichTextBox and its companion
' controls once at startup, loads a tree node's memo into the editor, and keeps the Undo, Redo and
' other toolbar buttons in step with their menu items. Printing and preview both drive
' PrintDocument1, whose BeginPrint, PrintPage and EndPrint handlers are attached at startup. Each
' job loads the editor's RTF into a RichTextBoxCls2 and prints it page by page, with printPosition
' carrying the next start index from one page to the next. The editor also gets drawn overlays:
' ruled grid lines and marks for whitespace and end of text. Tab stops come from the average digit
' width, and drop-downs insert words from an XML file, face marks, or icon images pasted through
' the clipboard.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Text
Imports System.Globalization
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '印刷関連

    Public WithEvents Picture6 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Shown and hidden together with the editor by EnableChangeSub.
    ''' </summary>
    Public WithEvents Picture7 As System.Windows.Forms.PictureBox

#Region "起動時の初期化処理"
    ''' <summary>
    ''' Each call adds another set of print handlers with AddHandler, so this runs once at startup.
    ''' </summary>
    Private Sub ControlInitSub()

        'コントロールの初期化
        RichTextBox1.ContextMenuStrip = ContextMenuStrip2
        ContextMenuStrip1.Opacity = 0.95
        ContextMenuStrip2.Opacity = 0.95
        RichTextBox1.Clear()

        RichTextBox1.ScrollBars = RichTextBoxScrollBars.Vertical
        RichTextBox1.DetectUrls = True
        RichTextBox1.ShowSelectionMargin = False
        RichTextBox1.EnableAutoDragDrop = True
        RichTextBox1.HideSelection = False
        RichTextBox1.SelectionBullet = False

        RichTextBox1.Font = New System.Drawing.Font(memoFontName2, memoFontSize2)        'メモフォント
        RichTextBox1.ForeColor = System.Drawing.Color.Black                              'メモ文字色
        RichTextBox1.ImeMode = ImeMode.On                                                'IME制御
        RichTextBox1.AcceptsTab = TabStopFlag                                            'タブを許可
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts                 'フォントを統一して表示
        ' Selecting all, setting the indent and then collapsing the selection applies a 5 pixel
        ' indent without leaving the whole text highlighted.
        RichTextBox1.SelectAll()
        RichTextBox1.SelectionIndent = 5
        RichTextBox1.SelectionLength = 0

        '選択中
        ssLabel1.Text = ""                                          '更新状態
        ssLabel2.Text = ""                                          '編集日時
        ssLabel3.Text = ""                                          '文字数

        ' Clearing here keeps the startup Clear out of the undo history and starts both Undo and
        ' Redo disabled.
        Call doUndoRedoSub("Clear")

        'グリッドタイプ
        tsGrid.Image = IIf(GridFlag = 0, My.Resources.Grid1_16, My.Resources.Grid2_16)
        ' The menu item copies the toolbar image, which is Grid1_16 when GridFlag is 0 and
        ' Grid2_16 for any other value.
        mnGrid.Image = tsGrid.Image

        '印刷関連
        AddHandler PrintDocument1.BeginPrint, AddressOf PrintDocument1_BeginPrint
        ' Print and preview both raise these three events, so both share the same page logic.
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
        AddHandler PrintDocument1.EndPrint, AddressOf PrintDocument1_EndPrint

        'タスクトレイ関連
        NotifyIcon1.Text = Me.Text
        ' The tray icon reuses the form's caption and icon and stays hidden here.
        NotifyIcon1.Icon = Me.Icon
        NotifyIcon1.ContextMenuStrip = ContextMenuStrip4
        NotifyIcon1.Visible = False

    End Sub
#End Region

#Region "メモ読込サブ"
    '---------------------------------------------------------------------------
    ' メモ読込サブ
    '---------------------------------------------------------------------------
    Public Sub memoReadSub(ByVal nd As TreeNode)

        '全体スクロールバーの再描画に問題があるための付焼刃
        RemoveHandler RichTextBox1.TextChanged, AddressOf RichTextBox1_TextChanged
        ' Both handlers are detached while the content is replaced, so that loading does not run
        ' the change and scroll handlers. They are reattached after the If block, which every path
        ' reaches because load errors are caught.
        RemoveHandler RichTextBox1.VScroll, AddressOf RichTextBox1_VScroll

        ' Holds the string CryptFunction returns for the node's full file path. A non-empty value
        ' is inserted as RTF, and an empty one gives a blank memo.
        Dim rtfData As String

        'タブストップ位置の設定
        TabPosSetSub()

        '暗号化解除後のメモ
        rtfData = Md暗号化復号化.CryptFunction(GetFullPath("file", nd))

        'ノードに文字列がプールされていないことが要件
        updateMemoSw = False

        ' updateMemoSw was just set False and becomes True again only when line spacing is applied
        ' below.
        If rtfData <> "" Then
            Try
                'フォントを指定する書式が無くても個別に先頭へ指定されるので
                'いったん総てのフォントを消す
                RichTextBox1.Clear()
                ' With the box cleared and all of it selected, assigning SelectedRtf makes the
                ' loaded RTF the whole content.
                RichTextBox1.SelectAll()                                         '総選択
                RichTextBox1.SelectedRtf = rtfData
                ' Line spacing is applied only when lineSpaceAutoSet is exactly 1, and that branch
                ' alone sets updateMemoSw.
                If lineSpaceAutoSet = 1 Then
                    RTBLineSpaceSetSub(RichTextBox1, lineSpace)
                    updateMemoSw = True
                End If
            Catch ex As Exception
                ' The full exception text is shown, and the method still continues to reattach the
                ' handlers and update the label and path.
                MsgBox("メモを正常に読み込むことができません。" & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "徒然メモ")
            End Try
        Else
            ' An empty memo starts with the configured memo font and black text.
            RichTextBox1.Clear()

            'メモフォント
            RichTextBox1.Font = New System.Drawing.Font(memoFontName2, memoFontSize2)
            'メモ文字色
            RichTextBox1.ForeColor = System.Drawing.Color.Black
        End If

        AddHandler RichTextBox1.TextChanged, AddressOf RichTextBox1_TextChanged
        AddHandler RichTextBox1.VScroll, AddressOf RichTextBox1_VScroll

        ' Panel2 is repainted only after the handlers are back in place.
        Panel2.Refresh()

        ' The label shows the node's text, while currentMemoPath below records the full file path
        ' used for loading.
        Label1.Text = nd.Text
        Label1.Visible = True
        'フルパス
        currentMemoPath = GetFullPath("file", nd)

        ' Clearing last keeps the load itself out of the undo history and disables Undo and Redo.
        Call doUndoRedoSub("Clear")

    End Sub
#End Region

#Region "各部品のON/OFF制御サブ"
    '---------------------------------------------------------------------------
    ' 各部品のON/OFF制御サブ
    '   TrueFalse    :true:表示 false:非表示
    '---------------------------------------------------------------------------
    Public Sub EnableChangeSub(ByVal TrueFalse As Boolean)

        ' One flag shows or hides the editing area and enables or disables its commands. Passing
        ' True also enables Undo and Redo whether or not the box can undo.
        RichTextBox1.Visible = TrueFalse
        Label1.Visible = TrueFalse
        Label2.Visible = TrueFalse
        Label3.Visible = TrueFalse

        PictureBox1.Visible = TrueFalse
        Picture6.Visible = TrueFalse
        Picture7.Visible = TrueFalse

        tsPreview.Enabled = TrueFalse
        tsPageSet.Enabled = TrueFalse
        tsUndo.Enabled = TrueFalse
        tsRedo.Enabled = TrueFalse
        tsGrid.Enabled = TrueFalse
        tsEditor.Enabled = TrueFalse

        ' Each menu item copies its toolbar button's state, so the two never differ after this
        ' call.
        mnPreview.Enabled = tsPreview.Enabled
        mnPageSet.Enabled = tsPageSet.Enabled
        mnUndo.Enabled = tsUndo.Enabled
        mnRedo.Enabled = tsRedo.Enabled
        mnGrid.Enabled = tsGrid.Enabled
        mnEditor.Enabled = tsEditor.Enabled

    End Sub
#End Region

#Region "アンドゥ・リドゥー制御サブ"
    '---------------------------------------------------------------------------
    ' アンドゥ・リドゥー制御サブ
    '---------------------------------------------------------------------------
    Public Sub doUndoRedoSub(ByVal UndoRedo As String)

        ' The command is matched in lower case, so "Clear" and "clear" are the same; any other
        ' string does nothing.
        Select Case UndoRedo.ToLower
            Case "clear"   'クリア
                RichTextBox1.ClearUndo()
                tsUndo.Enabled = False
                tsRedo.Enabled = False
                mnUndo.Enabled = tsUndo.Enabled
                mnRedo.Enabled = tsRedo.Enabled
            Case "undo"
                RichTextBox1.Undo()
                ' After undo or redo, each button reflects what the box can still do, for example
                ' Redo becomes enabled after the first Undo.
                tsUndo.Enabled = IIf(RichTextBox1.CanUndo, True, False)
                tsRedo.Enabled = IIf(RichTextBox1.CanRedo, True, False)
                mnUndo.Enabled = tsUndo.Enabled
                mnRedo.Enabled = tsRedo.Enabled
            Case "redo"
                RichTextBox1.Redo()
                tsUndo.Enabled = IIf(RichTextBox1.CanUndo, True, False)
                tsRedo.Enabled = IIf(RichTextBox1.CanRedo, True, False)
                mnUndo.Enabled = tsUndo.Enabled
                mnRedo.Enabled = tsRedo.Enabled
        End Select

    End Sub
#End Region

#Region "印刷制御サブ"
    '---------------------------------------------------------------------------
    'メニューバーから選択された印刷メニューを制御
    '---------------------------------------------------------------------------
    Private Sub doPrintSub()

        ' A new dialog is created and disposed on each call. Binding it to PrintDocument1 lets the
        ' chosen printer and page range apply to that document.
        Using PrintDialog1 As System.Windows.Forms.PrintDialog = New System.Windows.Forms.PrintDialog()
            Try
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.UseEXDialog = True                             '新印刷ダイアログの設定
                PrintDialog1.AllowPrintToFile = True                        'ファイルへ出力を許可
                PrintDialog1.AllowSelection = True                          '選択された部分を指定オン
                PrintDialog1.AllowSomePages = True                          '任意ページ指定オン
                PrintDialog1.ShowHelp = True

                'print実行
                If (PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                    ' Print raises BeginPrint, then PrintPage until HasMorePages is False, then
                    ' EndPrint. Exceptions from those handlers reach the Catch below.
                    PrintDocument1.Print()
                End If
            Catch ex As Exception
                MsgBox("印刷中に異常が発生しました。" & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "徒然メモ")
            End Try
        End Using

    End Sub
#End Region

#Region "印刷プレビュー制御サブ"
    '---------------------------------------------------------------------------
    'メニューバーから選択された印刷プレビューメニューを制御
    '---------------------------------------------------------------------------
    Private Sub doPreviewSub()

        Using PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
            Try
                ' The preview renders through the same PrintDocument1 handlers. The window is half
                ' the primary screen's width and 80 percent of its height, for example 960 by 864
                ' on a 1920 by 1080 screen.
                PrintPreviewDialog1.Document = PrintDocument1

                'プレビューウィンドウの位置
                PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen

                'プレビューウィンドウのサイズ指定
                PrintPreviewDialog1.Size = New Size(CInt(Screen.PrimaryScreen.Bounds.Width * 0.5), CInt(Screen.PrimaryScreen.Bounds.Height * 0.8))

                'プレビューの表示メソッド
                PrintPreviewDialog1.ShowDialog()
            Catch ex As Exception
                MsgBox("プレビュー中に異常が発生しました。" & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "徒然メモ")
            End Try
        End Using

    End Sub
#End Region

#Region "プリンタ設定制御サブ"
    '---------------------------------------------------------------------------
    ' メニューバーから選択されたプリンタ設定メニューを制御
    ' 単位はハンドレッドインチ（１ハンドレッドインチ＝1/100インチ）
    '---------------------------------------------------------------------------
    Private Sub doPageSetSub()

        ' Settings are saved through Print_RegistrySub only when the user confirms with OK.
        Using PageSetupDialog1 As System.Windows.Forms.PageSetupDialog = New System.Windows.Forms.PageSetupDialog()
            Try
                'ページ関連オブジェクトをインスタンス化
                PageSetupDialog1.PageSettings = New Drawing.Printing.PageSettings

                ' The dialog first receives a fresh PageSettings object and then the document to
                ' edit.
                PageSetupDialog1.Document = PrintDocument1
                PageSetupDialog1.AllowMargins = True            '余白を許可
                PageSetupDialog1.AllowOrientation = True        '印刷の向きを許可
                PageSetupDialog1.AllowPaper = True              '用紙を許可
                PageSetupDialog1.AllowPrinter = True            'プリンタ選択を許可
                PageSetupDialog1.ShowHelp = True                '状況に応じてヘルプボタンを表示

                'PageSetupDialog画面を表示
                If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    'ここで余白調整を行う（ミリメートル小数点以下を調整）
                    If RegionInfo.CurrentRegion.IsMetric Then

                        'メートルはここで処理
                        'https://msdn.microsoft.com/ja-jp/library/system.globalization.regioninfo.ismetric(v=vs.110).aspx
                        PageSetupDialog1.PageSettings.Margins.Top =
                            (CInt(PageSetupDialog1.PageSettings.Margins.Top * 2.54 / 10)) * 10
                        ' On metric regions, each margin is multiplied by 2.54, divided by 10,
                        ' rounded with CInt (half to even) and multiplied by 10. For example, Top
                        ' 100 becomes 25.4, then 25, and is stored as 250.
                        PageSetupDialog1.PageSettings.Margins.Bottom =
                            (CInt(PageSetupDialog1.PageSettings.Margins.Bottom * 2.54 / 10)) * 10
                        PageSetupDialog1.PageSettings.Margins.Left =
                            (CInt(PageSetupDialog1.PageSettings.Margins.Left * 2.54 / 10)) * 10
                        PageSetupDialog1.PageSettings.Margins.Right =
                            (CInt(PageSetupDialog1.PageSettings.Margins.Right * 2.54 / 10)) * 10
                    End If

                    'レジストリに保存
                    Print_RegistrySub("Save")
                End If
            Catch ex As Exception
                MsgBox("プリンタ設定中に異常が発生しました。" & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "徒然メモ")
            End Try
        End Using

    End Sub
#End Region

#Region "印刷サブ"
    '--------------------------------------------------------------------
    ' Sub：Startイベントハンドラー
    '--------------------------------------------------------------------
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        ' Resetting these makes every print or preview job start at character 0 and page 1.
        printPosition = 0
        pageCtr = 0
        ' A new RichTextBoxCls2 is created for each job and loaded with the editor's RTF, so pages
        ' come from what the editor held when the job began.
        RichTextBoxCls2 = New System.Users.RichTextBoxCls2

        '開始位置
        RichTextBoxCls2.SelectionStart = 0
        ' With the caret at 0 and nothing selected, SelectedRtf inserts the editor's RTF at the
        ' start of the empty box.
        RichTextBoxCls2.SelectionLength = 0

        '印刷するテキストを設定
        RichTextBoxCls2.SelectedRtf = RichTextBox1.Rtf

    End Sub

    '--------------------------------------------------------------------
    ' 印刷イベント発生：PrintDocument1
    '--------------------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        'ページカウント
        pageCtr += 1

        '開始文字列位置
        RichTextBoxCls2.FromCharPos = printPosition
        'テキストボックスの文字列・最後に表示した文字列の次の文字列位置を指定
        RichTextBoxCls2.ToCharPos = RichTextBoxCls2.TextLength

        'ヘッダー
        RichTextBoxCls2.Header = TreeView1.SelectedNode.Text

        'フッター
        RichTextBoxCls2.Footer = "徒然メモ"

        'ページ
        RichTextBoxCls2.PageYesNo = True
        'ページ番号
        RichTextBoxCls2.PageNumber = pageCtr

        '境界線
        '0.実線
        '1.隙間なし
        '2.ダッシュ
        '3.点線
        '4.ダットダッシュ
        '5.ダットダットダッシュ
        RichTextBoxCls2.BorberType = 3

        '日付
        RichTextBoxCls2.TodayYesNo = False

        '印刷メソッド
        '開始文字列位置を取得
        printPosition = RichTextBoxCls2.Print(e)

        'まだ印刷する場合はTrue
        e.HasMorePages = IIf(printPosition < RichTextBoxCls2.TextLength, True, False)

    End Sub

    '--------------------------------------------------------------------
    ' 印刷終了
    '--------------------------------------------------------------------
    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        ' Between BeginPrint and here, each PrintPage call prints from printPosition and stores
        ' the returned index as the next start. It asks for another page while that index is below
        ' TextLength. Disposing the object here pairs with its creation in BeginPrint.
        RichTextBoxCls2.Dispose()

    End Sub
#End Region

#Region "グリッドの描画"
    ''' <summary>
    ''' Draws light gray horizontal rules straight onto the editor's surface with CreateGraphics.
    ''' These lines are not kept by the control and are lost on its next repaint.
    ''' </summary>
    Private Sub GridDrawSub()

        '罫線グリッドサイズ＝デフォルトfontの高さ
        Dim retXpos As Integer
        Dim lineHeight As Integer
        Dim ln_no As Integer
        Dim cIdx As Integer

        ' Rules are drawn only when GridFlag is exactly 1.
        If GridFlag = 1 Then

            Dim cg As System.Drawing.Graphics = RichTextBox1.CreateGraphics

            ' The starting value -2 matches the 2 pixel upward offset applied to every text line's
            ' position.
            retXpos = -2
            ln_no = 0
            Do
                ln_no = ln_no + 1
                ' Lines are counted from 1, so each rule lies just above the next line's first
                ' character. Past the last line GetFirstCharIndexFromLine returns -1, which fails
                ' the test.
                cIdx = RichTextBox1.GetFirstCharIndexFromLine(ln_no)
                If cIdx > 0 Then
                    '行頭文字座標
                    retXpos = RichTextBox1.GetPositionFromCharIndex(cIdx).Y - 2
                Else
                    retXpos += defaultLineHeight
                    ' Only this branch can exit the loop. Once the text runs out, rules continue
                    ' every defaultLineHeight pixels, for example 38, 56, 74 with a height of 18,
                    ' until they reach the client height.
                    If retXpos >= RichTextBox1.ClientSize.Height Then Exit Do
                End If

                cg.DrawLine(Pens.LightGray, 1, retXpos, RichTextBox1.ClientSize.Width, retXpos)
            Loop

            ' The Graphics from CreateGraphics is released once the rules are drawn.
            cg.Dispose()

        End If

    End Sub
#End Region

#Region "制御文字の描画"
    ''' <summary>
    ''' When memoCtrlChar is set, draws small images over LF, tab, half-width and full-width spaces
    ''' in the visible part of the text, then an end mark after that range.
    ''' </summary>
    Private Sub ControlCharacterDrawSub()

        If memoCtrlChar Then

            Dim cg As System.Drawing.Graphics = RichTextBox1.CreateGraphics
            Dim i As Integer
            Dim endIdx As Integer
            Dim txt As String

            Try
                '表示されている描画開始文字位置を取得する
                Dim cStartIdx As Integer = RichTextBox1.GetCharIndexFromPosition(New Point(0, 0))

                '表示されている描画終了文字位置を取得する（最右下の文字位置）
                Dim cEndIdx As Integer = RichTextBox1.GetCharIndexFromPosition(New Point(RichTextBox1.ClientSize.Width - 1, RichTextBox1.ClientSize.Height - 1))
                ' The visible range runs from the character at the top-left corner to the one at
                ' the bottom-right. If that index is 0, rtxt stays empty and only the end mark is
                ' drawn, at cStartIdx. Otherwise the end mark goes at cStartIdx plus rtxt.Length,
                ' one past the last visible character taken.
                Dim rtxt As String = ""
                If cEndIdx > 0 Then
                    '描画開始文字位置から最右下の文字位置までを取得し保持
                    rtxt = RichTextBox1.Text.Substring(cStartIdx, cEndIdx - cStartIdx + 1)
                    ' Each character's index in the box is cStartIdx plus its offset in rtxt,
                    ' which DrawMarkEngineSub uses to find its position on screen.
                    For i = 0 To rtxt.Length - 1
                        '特殊文字（スペース文字、半角スペース、タブ文字の場合は描画）
                        txt = rtxt.Substring(i, 1)

                        Select Case txt
                            Case ControlChars.Lf, ControlChars.Tab, " ", "　"

                                ' 特殊記号の描画サブの呼び出し
                                DrawMarkEngineSub(cg, rtxt.Substring(i, 1), cStartIdx + i, RichTextBox1)
                        End Select
                    Next
                End If

                'EOF文字
                endIdx = cStartIdx + rtxt.Length
                ' 特殊記号の描画サブの呼び出し
                DrawMarkEngineSub(cg, "』", endIdx, RichTextBox1)

            Catch ex As Exception
                MsgBox("制御文字の描画に失敗しました。" & ex.ToString, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End Try
            ' The Graphics is released after the Try block, whether or not drawing failed.
            cg.Dispose()

        End If

    End Sub

    ' 特殊記号の描画サブ
    Private Sub DrawMarkEngineSub(ByRef g As Graphics, ByRef txt As String, ByRef cIdx As Integer, ByRef RTB As RichTextBox)

        ' 』 here is a marker for the end image, not a character from the text. It is placed at
        ' cIdx's own position and returns before the line lookups.
        If txt = "』" Then
            'EOF文字の描画
            Dim rtbPos1 As Point = RichTextBox1.GetPositionFromCharIndex(cIdx)
            g.DrawImage(My.Resources.Eof_12, New Point(rtbPos1.X, rtbPos1.Y))
            Return
        End If

        ' Marks take their X from the character itself and their Y from the top of the following
        ' line minus 16 scaled by perDPIY. For example, a next line at Y 100 with perDPIY 1.25
        ' puts the mark at Y 80.
        Dim lineNumber As Integer = RTB.GetLineFromCharIndex(cIdx)
        '行末のLF文字描画開始X座標
        Dim fstCIdx As Integer = RTB.GetFirstCharIndexFromLine(lineNumber + 1)
        '行末のLF文字描画開始Y座標
        Dim rtbPos2 As Point = RTB.GetPositionFromCharIndex(fstCIdx)
        '行末のLF・スペースの描画位置補正
        Dim ctlDrawY As Integer = CInt(rtbPos2.Y - (16 * perDPIY))
        Dim rtbPos As Point = RTB.GetPositionFromCharIndex(cIdx)

        Select Case txt
            Case ControlChars.Lf        'LFの描画
                ' LF and tab marks are moved 2 pixels right of the character position, while the
                ' space marks are not.
                g.DrawImage(My.Resources.Lf_12, New Point(rtbPos.X + 2, ctlDrawY))
            Case ControlChars.Tab       'タブの描画
                g.DrawImage(My.Resources.Tab_12, New Point(rtbPos.X + 2, ctlDrawY))
            Case " "        '半角スペースの描画
                g.DrawImage(My.Resources.Space1_12, New Point(rtbPos.X, ctlDrawY))
            Case "　"       '全角スペースの描画
                g.DrawImage(My.Resources.Space2_12, New Point(rtbPos.X, ctlDrawY))
        End Select

    End Sub
#End Region

#Region "Tab間隔の設定サブ"
    '--------------------------------------------------------------------
    ' Tab間隔の設定サブ
    '　呼び出し関連：セーブ時及び起動時に呼ばれる模様
    '--------------------------------------------------------------------
    Public Sub TabPosSetSub()

        'タブの幅指定
        Dim intArray(31) As Integer
        ' The tab width is the rounded-up average digit width multiplied by 4, 6 or 8 for memoTab
        ' 0, 1 or 2. Any other memoTab value leaves a single average width.
        Dim tabCntInt As Integer

        Dim cg As System.Drawing.Graphics
        cg = RichTextBox1.CreateGraphics
        Dim cf As System.Drawing.Font
        ' For example, digits measuring 72.4 pixels give an average of 7.24, rounded up to 8, so
        ' memoTab 0 gives a tab width of 32.
        tabCntInt = CInt(Math.Ceiling(aveCharWidth(cg, RichTextBox1.Font)))
        cg.Dispose()

        Select Case memoTab
            Case 0
                tabCntInt *= 4          '4つのスペースの数×平均英数字幅
            Case 1
                tabCntInt *= 6          '6つのスペースの数×平均英数字幅
            Case 2
                tabCntInt *= 8          '8つのスペースの数×平均英数字幅
        End Select

        ' 32 stops are set at multiples of the width starting from 0, for example 0, 32, 64 up to
        ' 992 for a width of 32.
        For i As Integer = 0 To intArray.GetUpperBound(0)
            intArray(i) = CInt(tabCntInt * (i + 0))
        Next

        '開始位置を先頭に指定
        RichTextBox1.SelectAll()
        'Tabストップ位置を設定
        RichTextBox1.SelectionTabs = intArray
        '選択解除
        RichTextBox1.SelectionLength = 0

    End Sub

    '平均文字列幅を取得
    Private Function aveCharWidth(ByRef g As Graphics, ByRef f As System.Drawing.Font) As Single
        ' Ten digits are measured with GenericTypographic so padding is left out, and the width is
        ' divided by 10.
        Return CSng(g.MeasureString("0123456789", f, 0, StringFormat.GenericTypographic).Width / "0123456789".Length)
    End Function
#End Region

#Region "単語の挿入"
    ''' <summary>
    ''' The clicked item's text is the word that gets inserted.
    ''' </summary>
    Private Sub tsWordInsert_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsWordInsert.DropDownItemClicked

        InsertFaceMarkIntoRtbSub(e.ClickedItem.Text)
    End Sub

    ''' <summary>
    ''' When getRtbActiveCtl returns Nothing, nothing is inserted and the user is told to place the
    ''' cursor in an input area.
    ''' </summary>
    Public Sub InsertFaceMarkIntoRtbSub(ByVal txt As String)

        'カーソル位置に文字列を挿入
        Dim ctl = getRtbActiveCtl()

        If ctl IsNot Nothing Then
            ' SelectedText replaces the current selection, or inserts at the caret when nothing is
            ' selected, and focus then returns to the box.
            DirectCast(ctl, RichTextBox).SelectedText = txt
            DirectCast(ctl, RichTextBox).Focus()
        Else
            MsgBox("マウスカーソルを入力域に置いて下さい", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然メモ")
        End If
        Return

    End Sub

    ''' <summary>
    ''' The XML file is read again every time the drop-down opens, so file edits show up without a
    ''' restart. If reading fails, the existing items are left as they are.
    ''' </summary>
    Private Sub tsWordInsert_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsWordInsert.DropDownOpening

        If WordXmlFileRead() = False Then
            Return
        End If
        ' A root without child nodes greys out and disables the button instead of leaving the list
        ' empty.
        xmlWordRoot = xmlWordDoc.DocumentElement

        If xmlWordRoot.ChildNodes.Count > 0 Then
            'XmlNodeの一覧を取得
            Me.tsWordInsert.DropDownItems.Clear()
            ' Only element children are taken, and elements with empty text are skipped.
            For Each xnode As XmlElement In xmlWordRoot.SelectNodes("*")
                Dim WordImportStr As String = xnode.InnerText
                If WordImportStr <> "" Then
                    Me.tsWordInsert.DropDownItems.Add(WordImportStr)
                End If
            Next xnode
            Me.tsWordInsert.Enabled = True
        Else
            'ドロップダウンボタン文字列
            Me.tsWordInsert.ForeColor = Color.Gray
            'ドロップダウンボタンツールチップ
            Me.tsWordInsert.ToolTipText = "利用できる単語はありません"
            Me.tsWordInsert.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and loads. A missing file returns False with no
    ''' message, and a damaged one shows the error first. xmlWordDoc is replaced in every case.
    ''' </summary>
    Public Function WordXmlFileRead() As Boolean

        Dim retBool As Boolean = False

        xmlWordDoc = New XmlDocument
        ' With no resolver, no external resources are fetched while loading.
        xmlWordDoc.XmlResolver = Nothing

        If File.Exists(wordXmlFile) Then                                '単語XMLファイル

            Try

                ' The reader decodes the file as Shift_JIS before the XML parser sees it.
                Using XmlFileReader = New System.IO.StreamReader(wordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                    xmlWordDoc.Load(XmlFileReader)
                    XmlFileReader.Close()
                End Using
                retBool = True

            Catch ex As Exception
                MsgBox("単語ストアXMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "徒然メモ")
            End Try

        End If
        Return retBool

    End Function

#End Region

#Region "顔文字の挿入"
    ''' <summary>
    ''' FaceXmlFileRead rebuilds the face mark arrays before each opening, and the menu is then
    ''' filled from them.
    ''' </summary>
    Private Sub tsFaceMark_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsFaceMark.DropDownOpening

        Call FaceXmlFileRead("no")      '利用中の顔文字配列をXMLから生成する

        'ToolStrip 顔文字の設定をする
        ToolStripFaceMarkSetSub()

    End Sub

    Private Sub tsFaceMark_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsFaceMark.DropDownItemClicked

        ' The Tag holds the mark and its reading separated by a tab, and only the part before the
        ' first tab is inserted.
        Dim txtArry As String() = e.ClickedItem.Tag.ToString.Split(vbTab)
        InsertFaceMarkIntoRtbSub(txtArry(0))

    End Sub

    ' ToolStripFaceMark 顔文字の設定をするサブ
    Public Sub ToolStripFaceMarkSetSub()

        '初期化
        tsFaceMark.DropDownItems.Clear()

        ' FaceMarkString and FaceMarkYomi are read with the same index, so FaceMarkYomi must have
        ' at least as many entries.
        If FaceMarkString IsNot Nothing Then
            For i As Integer = 0 To FaceMarkString.GetUpperBound(0)
                ' The menu shows the mark, three full-width spaces and the reading, while the Tag
                ' keeps both parts tab-separated for the click handler.
                tsFaceMark.DropDownItems.Add(FaceMarkString(i) & "　　　" & FaceMarkYomi(i)).Tag =
                    FaceMarkString(i) & ControlChars.Tab & FaceMarkYomi(i)
            Next
            'ドロップダウンボタン文字列
            tsFaceMark.ForeColor = Color.Black
            tsFaceMark.Enabled = True
        Else
            'ドロップダウンボタン文字列
            tsFaceMark.ForeColor = Color.Gray
            'ドロップダウンボタンツールチップ
            tsFaceMark.ToolTipText = "利用できる顔文字はありません"
            tsFaceMark.Enabled = False
        End If

    End Sub
#End Region

#Region "アイコン画像の挿入"
    Private Sub tsIconImage_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsIconImage.DropDownOpening

        Dim kensu As Integer
        ' kensu is the count returned by IconImageReadSub and decides whether the menu is enabled.
        kensu = IconImageReadSub()

        'ToolStripIconImage アイコン画像の設定をする
        ToolStripIconImageSetSub(kensu)

    End Sub

    Private Sub tsIconImage_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsIconImage.DropDownItemClicked

        'カーソル位置に文字列を挿入
        Dim ctl = getRtbActiveCtl()

        If ctl IsNot Nothing Then
            ' A copy of the item's image is inserted at original size (width 0) and disposed
            ' afterward.
            Using iconBmp As New Bitmap(e.ClickedItem.Image)
                InsertImageIntoRtb(DirectCast(ctl, RichTextBox), iconBmp, 0)
            End Using
            ' The parent is repainted after the paste.
            ctl.Parent.Refresh()

        Else
            MsgBox("マウスカーソルを入力域に置いて下さい", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "徒然メモ")
        End If

    End Sub

    ' ToolStripIconImage アイコン画像の設定をするサブ
    Public Sub ToolStripIconImageSetSub(ByVal kensu As Integer)

        '初期化
        tsIconImage.DropDownItems.Clear()

        ' kensu only decides whether the list is built; each entry of IconImageImg whose
        ' IconImageDisplay flag is True becomes an item.
        If kensu > 0 Then
            For i As Integer = 0 To IconImageImg.GetUpperBound(0)
                If IconImageDisplay(i) = True Then
                    tsIconImage.DropDownItems.Add(IconImageComment(i), IconImageImg(i))
                End If
            Next
            tsIconImage.Enabled = True
        Else
            'ドロップダウンボタン文字列
            tsIconImage.ForeColor = Color.Gray
            'ドロップダウンボタンツールチップ
            tsIconImage.ToolTipText = "利用できるアイコン画像はありません"
            tsIconImage.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Width 0 keeps the original size. A positive width smaller than the image scales it and keeps
    ''' the aspect ratio, for example 400 by 300 with width 100 gives 100 by 75.
    ''' </summary>
    Public Sub InsertImageIntoRtb(ByVal rtb As RichTextBox, ByVal sourceImg As Image, ByVal width As Integer)

        Dim insBmp As Bitmap = Nothing
        Select Case width
            Case 0
                insBmp = New Bitmap(sourceImg)
            Case Else
                If sourceImg.Width > width Then
                    Dim width2 As Integer = CInt(width)
                    Dim height2 As Integer = CInt(sourceImg.Height * (width / sourceImg.Width))
                    insBmp = New Bitmap(sourceImg, width2, height2)
                Else
                    insBmp = New Bitmap(sourceImg)
                End If
        End Select

        ' The image is drawn over a bitmap filled with the box's BackColor and copied back, so
        ' transparent pixels show the box's background after pasting.
        Using richTextBoxGrph As Graphics = Graphics.FromImage(insBmp)
            Dim bgBmp As Bitmap = New Bitmap(insBmp.Width, insBmp.Height)
            Using g As Graphics = Graphics.FromImage(bgBmp)
                g.Clear(rtb.BackColor)
                g.DrawImage(insBmp, 0, 0)
                richTextBoxGrph.DrawImage(bgBmp, 0, 0)

                ' ペースト対象のImageクラスを、クリップボードへ書き込む
                Clipboard.SetImage(New Bitmap(insBmp))   ' クリップボードへ渡す
                ' Clipboard.SetImage replaces whatever the user had on the clipboard; this loop
                ' waits (at most 2 seconds) until the clipboard reports an image.
                Dim waitSw As Stopwatch = Stopwatch.StartNew()
                Do Until Clipboard.ContainsImage() OrElse waitSw.ElapsedMilliseconds > 2000 ' クリップボード書き込み完了待機
                Loop

                ' ペースト対象データがクリップボードに書き込まれるか、書式判定

                Dim format As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)

                ' If no image appears within the wait, this check decides whether anything is
                ' pasted. A zero-length selection makes the paste insert at the caret instead of
                ' replacing selected text.
                If rtb.CanPaste(format) Then   ' 貼り付け可能であれば、ペーストする

                    rtb.SelectionLength = 0
                    rtb.Paste(format)

                End If
            End Using
            ' Both bitmaps created here are disposed, while the Bitmap copy handed to the
            ' clipboard is not.
            bgBmp.Dispose()
        End Using
        insBmp.Dispose()

    End Sub

#End Region

#Region "ヘルプフォーム表示"
    ''' <summary>
    ''' Each time the pointer enters, a new frmHelp is created, stored in fmHelp and shown.
    ''' </summary>
    Private Sub tsOnePoint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsOnePoint.MouseEnter

        '配色
        tsOnePoint.Image = My.Resources.OnePointOrange
        'ヘルプフォーム顔
        fmHelp = New frmHelp
        fmHelp.Show()

    End Sub

    ''' <summary>
    ''' Leaving only restores the white image and does not close the help form.
    ''' </summary>
    Private Sub tsOnePoint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsOnePoint.MouseLeave

        '配色
        tsOnePoint.Image = My.Resources.OnePointWhite

    End Sub
#End Region

End Class
