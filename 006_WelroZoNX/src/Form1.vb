Imports System.IO
Imports System.Drawing.Printing
Imports TALNOREL_ClassLibrary

''' <summary>
''' 徒然マイフレーズ：シート（MyPhraseFolderNP\…\sheet_名前 フォルダ）のフレーズ（001.rtf～999.rtf）を、
''' 1ページに AreaCtr 個の入力域で表示・編集する。マークを付けたフレーズの番号は ReaderMark.txt に記録し、
''' 徒然Diary.NX のマイフレーズリーダが読む。
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Sheet folder passed to New. An empty string means Load falls back to phraseOpenKey.
    ''' </summary>
    Private openFolder As String
    ''' <summary>
    ''' Full sheet paths in the same order as the tsSheet items, so a combo index maps straight to a
    ''' path.
    ''' </summary>
    Private sheetPaths As New List(Of String)
    ''' <summary>
    ''' False while the form loads or while SheetOpenSub sets tsSheet itself. The resize, tsArea and
    ''' tsSheet handlers do nothing while it is False.
    ''' </summary>
    Private loadSw As Boolean = False
    Private fmHelp As frmHelp

    ''' <summary>
    ''' folder：開くシートのフォルダ（"" の時は前回のシート）。ダイアログ（モーダル）を開き、閉じるまで戻らない
    ''' </summary>
    Public Sub New(folder As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        openFolder = folder
        ' The dialog is shown from the constructor, so the caller's New returns only after the
        ' window closes.
        Me.ShowDialog()

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Frm1 = Me
        '前に開いたウィンドウのシートは引き継がない
        currentSheetPath = ""
        currentPage = 0
        RegistryGetSub()
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")

        Dim colorComp As New BaseColorComp(MainBgColor, "render")
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro

        Dim gr As Graphics = Me.CreateGraphics()
        perDPIX = gr.DpiX / 96
        perDPIY = gr.DpiY / 96
        gr.Dispose()

        Dim DC As New DarkMode
        DC.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        Panel2.BackColor = BaseLightColor

        'マイフレーズフォルダ
        MyPhraseFolderNP = TALNOREL_Path & "MyPhraseFolderNP"
        If Not Directory.Exists(MyPhraseFolderNP) Then Directory.CreateDirectory(MyPhraseFolderNP)

        '印刷
        PageSetupDialog1 = New PageSetupDialog
        PrintDocument1 = New PrintDocument
        AddHandler PrintDocument1.BeginPrint, AddressOf PrintDocument1_BeginPrint
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage

        For i As Integer = 1 To 20
            tsArea.Items.Add(i.ToString)
        Next
        ' tsArea holds 1 to 20, so AreaCtr is kept at 1 or more before it becomes an item index.
        If AreaCtr < 1 Then AreaCtr = 1
        tsArea.SelectedIndex = AreaCtr - 1

        ' The input areas must exist before a sheet is opened, because DataReadSub and
        ' SheetOpenSub fill them.
        ItemMaxDispSub()
        SheetListSub()

        'シートを開く（引数のフォルダ、なければ前回のシート）
        Dim sheet As String = IIf(openFolder <> "", openFolder, phraseOpenKey)
        If sheet <> "" AndAlso Directory.Exists(sheet) Then
            SheetOpenSub(sheet)
        Else
            ' With no sheet to open, DataReadSub clears every editor because currentSheetPath is
            ' empty, and editing is then disabled.
            DataReadSub()
            EnableChangeSub(False)
        End If
        ResizeSub()
        loadSw = True
    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The page on screen is written before closing. The open sheet, or an empty string when
        ' none is open, is stored under phraseOpenKey.
        DataSaveSub()
        SaveSetting("WelroZo.NP", "Startup", "phraseOpenKey", currentSheetPath)
    End Sub

    Private Sub Panel2_Resize(sender As Object, e As EventArgs) Handles Panel2.Resize
        If loadSw Then ResizeSub()
    End Sub

    Private Function PhrasePath(no As Integer) As String
        ' Phrase numbers are padded to three digits, so number 7 is 007.rtf in the sheet folder.
        Return currentSheetPath & "\" & no.ToString("000") & ".rtf"
    End Function

#Region "入力域"
    '------------------
    '入力域（エディタ、マーク、区切り線）を AreaCtr 個作る
    '------------------
    Public Sub ItemMaxDispSub()
        For i As Integer = 0 To AreaCtr - 1
            ' Names end in the area index, which mLabel1_Click reads back to find the phrase
            ' number.
            RichTextBox1(i) = New RichTextBox With {.Name = "RichTextBox1_" & i, .BorderStyle = BorderStyle.None,
                .Font = New Font(fontName1, fontSize1), .ScrollBars = RichTextBoxScrollBars.Vertical}
            mLabel1(i) = New Label With {.Name = "mLabel1_" & i, .Cursor = Cursors.Hand}
            AddHandler mLabel1(i).Click, AddressOf mLabel1_Click
            ToolTip1.SetToolTip(mLabel1(i), "クリックでマークを付ける／外す（マークした言葉はマイフレーズリーダで閲覧できます）")
            Panel2.Controls.Add(RichTextBox1(i))
            Panel2.Controls.Add(mLabel1(i))
        Next
        ' There are AreaCtr + 1 border lines: one above each area and one below the last.
        For i As Integer = 0 To AreaCtr
            Border1(i) = New Label With {.Name = "Border1_" & i, .BackColor = BaseMiddleColor}
            Panel2.Controls.Add(Border1(i))
        Next
    End Sub

    '------------------
    '入力域を Panel2 の大きさに合わせて並べる
    '------------------
    Public Sub ResizeSub()
        Dim w As Integer = Panel2.ClientSize.Width
        Dim bh As Integer = CInt(2 * perDPIY)
        Dim markW As Integer = CInt(14 * perDPIX)
        ' Each area gets an equal share of the height left after the borders. With a height of
        ' 500, a DPI factor of 1 and AreaCtr 4, areaH is (500 - 2*5) \ 4 = 122. Areas start at y
        ' 0, 124, 248 and 372, and the last border sits at 496.
        Dim areaH As Integer = Math.Max((Panel2.ClientSize.Height - bh * (AreaCtr + 1)) \ AreaCtr, 1)
        For i As Integer = 0 To AreaCtr - 1
            Dim y As Integer = i * (areaH + bh)
            Border1(i).SetBounds(0, y, w, bh)
            mLabel1(i).SetBounds(0, y + bh, markW, areaH)
            ' The editor starts 2 pixels right of the mark strip, and Math.Max keeps its width at
            ' least 1.
            RichTextBox1(i).SetBounds(markW + 2, y + bh, Math.Max(w - markW - 2, 1), areaH)
        Next
        Border1(AreaCtr).SetBounds(0, AreaCtr * (areaH + bh), w, bh)
    End Sub

    '------------------
    '表示中のページのフレーズを読み込む
    '------------------
    Public Sub DataReadSub()
        For i As Integer = 0 To AreaCtr - 1
            ' Phrase numbers run on across pages: with AreaCtr 5, page index 2 shows phrases 11 to
            ' 15.
            Dim no As Integer = currentPage * AreaCtr + i + 1
            If currentSheetPath <> "" AndAlso no <= 999 Then
                DataGetSub(PhrasePath(no), RichTextBox1(i))
            Else
                RichTextBox1(i).Clear()
            End If
            ' Slots past 999 and unmarked phrases get the plain background.
            mLabel1(i).BackColor = IIf(no <= 999 AndAlso MarkTbl(Math.Min(no, 999)) = 1, MarkColor, BaseLightColor)
        Next
        ' With AreaCtr 20, page index 49 starts at 981 and is capped at 999, so tsNext turns off
        ' there.
        Dim lastNo As Integer = Math.Min((currentPage + 1) * AreaCtr, 999)
        tsPageLabel.Text = (currentPage + 1) & "ページ（" & (currentPage * AreaCtr + 1) & "～" & lastNo & "）"
        tsBack.Enabled = currentSheetPath <> "" AndAlso currentPage > 0
        tsNext.Enabled = currentSheetPath <> "" AndAlso lastNo < 999
    End Sub

    '------------------
    '表示中のページのフレーズとマークを保存する（空のフレーズはファイルを削除）
    '------------------
    Public Sub DataSaveSub()
        If currentSheetPath = "" OrElse Not Directory.Exists(currentSheetPath) Then Exit Sub
        For i As Integer = 0 To AreaCtr - 1
            Dim no As Integer = currentPage * AreaCtr + i + 1
            If no > 999 Then Exit For
            ' An emptied area deletes its file, so the numbering can have gaps and only numbers
            ' with a file count as phrases.
            If RichTextBox1(i).TextLength = 0 Then
                If File.Exists(PhrasePath(no)) Then File.Delete(PhrasePath(no))
            ElseIf EditorType = 0 Then
                'プレーンテキスト：書式を付けずに保存する
                Using work As New RichTextBox With {.Font = New Font(fontName1, fontSize1)}
                    ' Copying only the Text into a fresh box with the default font drops any
                    ' formatting from the saved RTF.
                    work.Text = RichTextBox1(i).Text
                    work.SaveFile(PhrasePath(no), RichTextBoxStreamType.RichText)
                End Using
            Else
                RichTextBox1(i).SaveFile(PhrasePath(no), RichTextBoxStreamType.RichText)
            End If
        Next

        '「読むマーク」を ReaderMark.txt に書く（1行「番号/」）
        Dim markStr As String = ""
        ' Marks for the whole sheet are written, not just this page. A mark whose phrase file is
        ' missing is left out of the file but stays set in MarkTbl.
        For no As Integer = 1 To 999
            If MarkTbl(no) = 1 AndAlso File.Exists(PhrasePath(no)) Then markStr &= no & "/" & vbCrLf
        Next
        Dim markFile As String = currentSheetPath & "\ReaderMark.txt"
        If markStr = "" Then
            If File.Exists(markFile) Then File.Delete(markFile)
        Else
            ' Code page 932 is Shift_JIS, the same encoding SheetOpenSub uses to read this file.
            File.WriteAllText(markFile, markStr, System.Text.Encoding.GetEncoding(932))
        End If
    End Sub

    '------------------
    'シートを開いていない時は操作を無効にする
    '------------------
    Public Sub EnableChangeSub(TrueFalse As Boolean)
        For i As Integer = 0 To AreaCtr - 1
            RichTextBox1(i).Enabled = TrueFalse
        Next
        tsSave.Enabled = TrueFalse
        tsPreview.Enabled = TrueFalse
        ' Disabling also turns off paging. Enabling leaves tsBack and tsNext to DataReadSub, which
        ' sets them from the page position.
        If Not TrueFalse Then
            tsBack.Enabled = False
            tsNext.Enabled = False
        End If
    End Sub

    Private Sub mLabel1_Click(sender As Object, e As EventArgs)
        If currentSheetPath = "" Then Exit Sub
        ' The area index is the text after the 8-character prefix mLabel1_. So mLabel1_3 on page
        ' index 1 with AreaCtr 5 is phrase 9.
        Dim no As Integer = currentPage * AreaCtr + CInt(Strings.Mid(sender.Name, 9)) + 1
        If no > 999 Then Exit Sub
        ' The toggle changes only MarkTbl. It reaches ReaderMark.txt at the next DataSaveSub.
        MarkTbl(no) = IIf(MarkTbl(no) = 1, 0, 1)
        CType(sender, Label).BackColor = IIf(MarkTbl(no) = 1, MarkColor, BaseLightColor)
    End Sub

    Private Sub tsArea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsArea.SelectedIndexChanged
        ' Re-selecting the current count, or the change made during Load, does nothing.
        If Not loadSw OrElse tsArea.SelectedIndex + 1 = AreaCtr Then Exit Sub
        '表示数を変えたら入力域を作り直す（先頭のフレーズが含まれるページを表示）
        DataSaveSub()
        ' This is computed before AreaCtr changes so the first phrase on screen stays in view.
        ' With AreaCtr 5 on page index 3 it is 16; with a new count of 7 the page becomes 15 \ 7 =
        ' 2, which shows 15 to 21.
        Dim firstNo As Integer = currentPage * AreaCtr + 1
        For i As Integer = 0 To AreaCtr - 1
            Panel2.Controls.Remove(RichTextBox1(i))
            Panel2.Controls.Remove(mLabel1(i))
        Next
        For i As Integer = 0 To AreaCtr
            Panel2.Controls.Remove(Border1(i))
        Next
        AreaCtr = tsArea.SelectedIndex + 1
        SaveSetting("WelroZo.NP", "Startup", "AreaCtr", AreaCtr)
        currentPage = (firstNo - 1) \ AreaCtr
        ItemMaxDispSub()
        DataReadSub()
        ResizeSub()
        ' Without an open sheet the new editors are disabled again, since ItemMaxDispSub creates
        ' them enabled.
        If currentSheetPath = "" Then EnableChangeSub(False)
    End Sub
#End Region

#Region "シート"
    '------------------
    'シートの一覧（sheet_ で始まるフォルダ）
    '------------------
    Private Sub SheetListSub()
        sheetPaths.Clear()
        tsSheet.Items.Clear()
        SheetFindSub(MyPhraseFolderNP)
        For Each p As String In sheetPaths
            tsSheet.Items.Add(SheetTitle(p))
        Next
    End Sub

    Private Sub SheetFindSub(fPath As String)
        ' Subfolders are visited in name order at every depth, including inside sheet folders, so
        ' nested sheets are listed after their parent.
        For Each did As String In Directory.GetDirectories(fPath).OrderBy(Function(d) d)
            If Path.GetFileName(did).StartsWith("sheet_") Then sheetPaths.Add(did)
            SheetFindSub(did)
        Next
    End Sub

    Private Function SheetTitle(sheetPath As String) As String
        If sheetPath.Length <= MyPhraseFolderNP.Length Then Return sheetPath
        ' The root part and the separator after it are cut off, every sheet_ is removed, and
        ' separators become ＞. So root\group\sheet_A shows as group＞A.
        Return sheetPath.Substring(MyPhraseFolderNP.Length + 1).Replace("sheet_", "").Replace("\", "＞").Replace("/", "＞")
    End Function

    Private Sub SheetOpenSub(sheetPath As String)
        ' The previous sheet's page is saved before currentSheetPath changes; otherwise its text
        ' would be written into the new sheet's files.
        DataSaveSub()
        currentSheetPath = sheetPath
        currentPage = 0

        '「読むマーク」を読み込む
        Array.Clear(MarkTbl, 0, MarkTbl.Length)
        Dim markFile As String = currentSheetPath & "\ReaderMark.txt"
        If File.Exists(markFile) Then
            For Each line As String In File.ReadAllLines(markFile, System.Text.Encoding.GetEncoding(932))
                Dim no As Integer
                ' Only the number before the first slash counts. Lines that do not parse, or fall
                ' outside 1 to 999, are ignored.
                If Integer.TryParse(Split(line, "/")(0), no) AndAlso no >= 1 AndAlso no <= 999 Then MarkTbl(no) = 1
            Next
        End If

        DataReadSub()
        EnableChangeSub(True)
        ssLabel1.Text = SheetTitle(sheetPath)
        Me.Text = "徒然マイフレーズ － " & ssLabel1.Text

        ' Full paths are compared, so a differently spelled path to the same sheet still finds its
        ' entry. A path not in the list gives -1, which clears the combo selection.
        Dim idx As Integer = sheetPaths.FindIndex(Function(p) Path.GetFullPath(p) = Path.GetFullPath(sheetPath))
        ' loadSw is dropped while the combo is set, so tsSheet_SelectedIndexChanged does not
        ' reopen the same sheet.
        loadSw = False
        tsSheet.SelectedIndex = idx
        loadSw = True
    End Sub

    Private Sub tsSheet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsSheet.SelectedIndexChanged
        If Not loadSw OrElse tsSheet.SelectedIndex < 0 Then Exit Sub
        SheetOpenSub(sheetPaths(tsSheet.SelectedIndex))
    End Sub

    Private Sub tsNewSheet_Click(sender As Object, e As EventArgs) Handles tsNewSheet.Click
        Dim sheetName As String = InputBox("新しいシートの名前を入力して下さい", "徒然マイフレーズ")
        If sheetName = "" Then Exit Sub
        ' Separators are rejected as well, so the new folder is created directly under
        ' MyPhraseFolderNP.
        If sheetName.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse sheetName.IndexOfAny({"\"c, "/"c}) >= 0 Then
            MsgBox("シートの名前に使えない文字が含まれています", MsgBoxStyle.Exclamation, "徒然マイフレーズ")
            Exit Sub
        End If
        Dim sheetPath As String = MyPhraseFolderNP & "\sheet_" & sheetName
        If Directory.Exists(sheetPath) Then
            MsgBox("同じ名前のシートがあります", MsgBoxStyle.Exclamation, "徒然マイフレーズ")
            Exit Sub
        End If
        Directory.CreateDirectory(sheetPath)
        DataSaveSub()
        ' The page was just saved, so clearing the path makes the DataSaveSub inside SheetOpenSub
        ' do nothing. The list is rebuilt so the new sheet has a combo entry.
        currentSheetPath = ""
        SheetListSub()
        SheetOpenSub(sheetPath)
    End Sub
#End Region

#Region "ツールバー"
    Private Sub tsSave_Click(sender As Object, e As EventArgs) Handles tsSave.Click
        DataSaveSub()
    End Sub

    Private Sub tsBack_Next_Click(sender As Object, e As EventArgs) Handles tsBack.Click, tsNext.Click
        DataSaveSub()
        ' Pages move by one, and the buttons are enabled only where the neighbouring page exists.
        currentPage += IIf(sender Is tsNext, 1, -1)
        DataReadSub()
    End Sub

    Private Sub tsPreview_Click(sender As Object, e As EventArgs) Handles tsPreview.Click
        ' Printing reads the phrase files from disk, so the page on screen is saved first.
        DataSaveSub()
        doPreviewSub("Main")
    End Sub

    Private Sub tsPageSet_Click(sender As Object, e As EventArgs) Handles tsPageSet.Click
        doPageSetSub("Main")
    End Sub

    Private Sub tsTool_Click(sender As Object, e As EventArgs) Handles tsTool.Click
        Using fm As New frmTool
            fm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub tsHelp_MouseEnter(sender As Object, e As EventArgs) Handles tsHelp.MouseEnter
        fmHelp = New frmHelp
        fmHelp.Show(Me) 'モードレスダイアログを開く
    End Sub

    Private Sub tsHelp_MouseLeave(sender As Object, e As EventArgs) Handles tsHelp.MouseLeave
        If fmHelp IsNot Nothing Then
            ' The balloon lives only while the cursor is on the help button; leaving the button
            ' disposes it.
            fmHelp.Dispose()
            fmHelp = Nothing
        End If
    End Sub

    Private Sub tsClose_Click(sender As Object, e As EventArgs) Handles tsClose.Click
        Me.Close()
    End Sub
#End Region

#Region "印刷"
    ''' <summary>
    ''' シートのすべてのフレーズを番号順に並べて印刷する
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs)
        RichTextBoxCls2 = New System.Users.RichTextBoxCls2 With {.Font = New Font(fontName1, fontSize1)}
        ' All 999 numbers are tried and only existing files are added. Each becomes its
        ' three-digit number, its text with trailing blanks removed, and a blank line.
        For no As Integer = 1 To 999
            If File.Exists(PhrasePath(no)) Then
                Using work As New RichTextBox
                    work.LoadFile(PhrasePath(no), RichTextBoxStreamType.RichText)
                    RichTextBoxCls2.AppendText(no.ToString("000") & vbLf & work.Text.TrimEnd() & vbLf & vbLf)
                End Using
            End If
        Next
        ' The whole text is printable, and page numbering restarts at 1 for each print job.
        RichTextBoxCls2.FromCharPos = 0
        RichTextBoxCls2.ToCharPos = RichTextBoxCls2.TextLength
        RichTextBoxCls2.Header = "徒然マイフレーズ － " & SheetTitle(currentSheetPath)
        RichTextBoxCls2.PageYesNo = True
        RichTextBoxCls2.TodayYesNo = True
        RichTextBoxCls2.PageNumber = 1
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs)
        Dim nextPos As Integer = RichTextBoxCls2.Print(e)
        ' Print returns the first character not yet printed. While that is before the end, the
        ' next page starts there with the next page number.
        If nextPos < RichTextBoxCls2.TextLength Then
            RichTextBoxCls2.FromCharPos = nextPos
            RichTextBoxCls2.PageNumber += 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
#End Region

End Class
