' Exports diary entries for a chosen date range, either merged into one text or RTF file or
' written as one file per day into a folder. StartBtn drives ExportSub, which picks goExportSub
' for the single file or goExportSub2 for the folder. Both walk the days twice: first they count
' the days DiaryDataCheck accepts, to size the progress bar, then they load each such day through
' diaryReadSub. The single-file path then calls diaryJointSub to append a date header and the
' day's text to RtfBuffer1, and saves that once at the end; the folder path saves RtfBuffer2 for
' each day. The date fields, pathString and outCtr are form state shared across these calls, and
' pathString is what EditorBtn later opens.
Imports System.IO
Imports TALNOREL_ClassLibrary

Public Class frmExport
    '****************************
    '* 日記エクスポートフォーム *
    '****************************

    '** フィールド
    Dim firstDate As String
    Dim lastDate As String
    ''' <summary>
    ''' currentDate holds the day being processed as a yyyy/MM/dd string; diaryJointSub reads it for
    ''' the header, so it must be set before that call.
    ''' </summary>
    Dim currentDate As String
    ''' <summary>
    ''' pathString is the chosen output file in single-file mode, or the folder without a trailing
    ''' backslash in per-day mode; it is cleared when the output mode is clicked.
    ''' </summary>
    Dim pathString As String
    ''' <summary>
    ''' outCtr counts the days actually written in the current run and feeds the completion message.
    ''' </summary>
    Dim outCtr As Integer
    Dim fmHelp As frmHelp
    ''' <summary>
    ''' RtfBuffer1 accumulates the whole single-file export, RtfBuffer2 holds one day's assembled
    ''' content, and RtfBuffer3 holds the date header before it is merged.
    ''' </summary>
    Dim RtfBuffer1 As New RichTextBox
    Dim RtfBuffer2 As New RichTextBox
    Dim RtfBuffer3 As New RichTextBox


    ''' <summary>
    ''' The form is shown modally from inside the constructor, so New returns only after the form
    ''' has closed.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
        '初期化
        Call CommonInitializeSub(Me)
        Me.ShowDialog()

    End Sub

    Private Sub frmExport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'インスタンスの適用
        fmExport = Me
        ProgressBar1.Visible = False
        Label4.Text = ""
        EditorBtn.Enabled = False
        ' PerformClick raises Radio1's Click event, so Radio1_2_Click runs and leaves pathString
        ' empty and EditorBtn disabled.
        Radio1.PerformClick()
        DateTimePicker1.Text = Today()
        DateTimePicker2.Text = Today()

        Radio3.Checked = True

        pathString = ""
        Label6.Text = ""
        Combo2.Items.Clear()
        Combo2.Items.Add("全ページ")
        Combo2.Items.Add("先頭ページ")
        Dim ctr01 As Integer
        ' Combo2 index 0 means all pages and index 1 means the first page, and index k from 2
        ' upward holds tabName(k-2); diaryReadSub maps that index to RtfBuffer(k-1), so the first
        ' tab name selects RtfBuffer(1).
        For ctr01 = 0 To tab2PageSu - 2
            Combo2.Items.Add(tabName(ctr01))
        Next
        Combo2.SelectedIndex = 0

        Call ToolTipTextSub()
    End Sub

    Sub frmExport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'フォーム全体へのグラデーション適用
        Dim Grad As New Gradation
        Grad.ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 1)
    End Sub

    ''' <summary>
    ''' This handler paints the status strip, not the form, with its own colour set.
    ''' </summary>
    Sub StatusStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles StatusStrip1.Paint
        'フォーム全体へのグラデーション適用
        Dim Grad As New Gradation
        Grad.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub


    Private Sub frmExport_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Releases the shared fmExport reference set in Load, so the global no longer points at
        ' this form once it closes.
        Call fmExport.Dispose()
        fmExport = Nothing
    End Sub

    Private Sub Radio1_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio1.Click, Radio2.Click
        ' sender is late-bound here; when either mode button becomes checked, the previous output
        ' path is forgotten so EditorBtn can't open a path produced in the other mode.
        If sender.Checked Then
            pathString = ""
            EditorBtn.Enabled = False
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' The picker texts are compared as strings, and whichever picker moves past the other
        ' drags it along; for example, moving the start past the end sets the end equal to the
        ' start.
        If DateTimePicker1.Text > DateTimePicker2.Text Then
            DateTimePicker2.Text = DateTimePicker1.Text
        End If
    End Sub
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If DateTimePicker1.Text > DateTimePicker2.Text Then
            DateTimePicker1.Text = DateTimePicker2.Text
        End If
    End Sub

    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub EditorBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditorBtn.Click
        Call EditorGoSub()
    End Sub

    Private Sub StartBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StartBtn.Click
        ' The export loops call Application.DoEvents, so StartBtn is disabled meanwhile to keep a
        ' second click from starting a nested export.
        StartBtn.Enabled = False
        Call ExportSub()
        StartBtn.Enabled = True
    End Sub


    ' エクスポート処理サブ　**********************************************************************
    Private Sub ExportSub()
        Label4.Text = ""
        Try
            firstDate = DateTimePicker1.Text
            lastDate = DateTimePicker2.Text

            ' Radio1 chooses the single merged file; only that path leaves EditorBtn enabled
            ' afterwards, because pathString then names a file that EditorGoSub can open.
            If Radio1.Checked = True Then
                EditorBtn.Enabled = False
                Call goExportSub()
                EditorBtn.Enabled = True
            Else
                ProgressBar1.Visible = True
                EditorBtn.Enabled = False
                Call goExportSub2()
                EditorBtn.Enabled = False
            End If
        Catch ex As Exception
            ' This catches failures outside the inner handlers, such as in goExportSub2's counting
            ' pass, and shows the message with the full exception text.
            MsgBox("エクスポートが異常終了しました。" & vbNewLine & vbNewLine & ex.Message & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
        End Try
    End Sub
    'エディタ起動サブ
    Private Sub EditorGoSub()
        Try
            ' In per-day mode pathString is a folder, so File.Exists fails and nothing is
            ' launched; otherwise the file opens with whatever application the shell associates
            ' with it.
            If IO.File.Exists(pathString) Then
                System.Diagnostics.Process.Start(pathString)
            End If
        Catch ex As Exception
            MsgBox("エデイタを起動できませんでした", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
        End Try
    End Sub

    'ポイントアドバイス　**********************************************************************
    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.Image = My.Resources.OnePointOrange
        ' A help window opens while the pointer is over the icon and is disposed on leave;
        ' MouseLeave relies on MouseEnter having set fmHelp.
        fmHelp = New frmHelp
        fmHelp.syoriLink = 1
        fmHelp.Show()
    End Sub
    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.Image = My.Resources.OnePointWhite
        fmHelp.Dispose()
        fmHelp = Nothing
    End Sub


    ' テキストファイル書込サブ　*****************************************************************
    Private Sub goExportSub()
        Application.DoEvents()

        Using OutputDialog As New SaveFileDialog()
            '出力ファイル名の指定
            ' ファイルが存在している場合は、上書きするかどうかを確認する
            OutputDialog.CheckFileExists = True
            ' The default name and filter follow the chosen format; FilterIndex 2 below selects
            ' the second filter entry, the .txt or .rtf one.
            If Radio3.Checked = True Then
                OutputDialog.FileName = "新しいファイル.txt"
                OutputDialog.Filter = _
                    "すべてのファイル (*.*)|*.*|" & _
                    "テキストファイル (*.txt)|*.txt"
            ElseIf Radio4.Checked = True Then
                OutputDialog.FileName = "新しいファイル.rtf"
                OutputDialog.Filter = _
                    "すべてのファイル (*.*)|*.*|" & _
                    "テキストファイル (*.rtf)|*.rtf"
            End If
            ' The dialog starts at the root of the drive the program runs from.
            OutputDialog.InitialDirectory = IO.Path.GetPathRoot(Application.StartupPath)
            '「ファイルの種類」に表示される選択肢の指定


            'ダイアログボックスのタイトルの指定
            OutputDialog.FilterIndex = 2
            OutputDialog.Title = "出力先ファイルを選択して下さい"
            'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする()
            OutputDialog.RestoreDirectory = True
            '[OK]ボタンがクリックされたとき、ファイルが存在しなければ自動的に拡張子を追加する True
            OutputDialog.AddExtension = True
            'ファイルが存在しているとき上書きするかどうかを確認する
            OutputDialog.OverwritePrompt = True

            ' This later assignment is the one that takes effect, so a file name that doesn't
            ' exist yet is accepted.
            OutputDialog.CheckFileExists = False
            OutputDialog.CheckPathExists = True
            '「ファイル名」で選択されているファイル名を表示する

            If OutputDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ProgressBar1.Visible = True
                '[保存]ボタンがクリックされたとき 
                '選択されたファイル名をタイトルバーに表示する
                pathString = OutputDialog.FileName
                Label4.Text = pathString
                Cursor.Current = Cursors.WaitCursor

                Dim errYear As String = ""
                Dim errCtr As Integer = 0
                Dim missCtr As Integer = 0
                Try
                    currentDate = firstDate
                    ' The first pass only counts the days DiaryDataCheck accepts, giving missCtr
                    ' as the progress total. Dates advance as zero-padded yyyy/MM/dd strings,
                    ' whose text order matches calendar order, and the <= loop test relies on
                    ' that.
                    Do While currentDate <= lastDate
                        If (DiaryDataCheck(currentDate) = True) Then
                            missCtr += 1
                        End If
                        currentDate = DateAdd(DateInterval.Day, 1, CDate(currentDate)).ToString("yyyy/MM/dd")
                    Loop

                    ' エラーが発生しても処理が終るように文字属性なしのrtfへの出力で処理する
                    RtfBuffer1.Rtf = ""
                    ' outCtr is raised only in diaryJointSub, so it counts the days that had
                    ' content, which can be fewer than missCtr.
                    outCtr = 0
                    Dim outCtr2 As Integer = 0
                    currentDate = firstDate
                    Do While currentDate <= lastDate
                        If DiaryDataCheck(currentDate) = True Then
                            outCtr2 += 1
                            Label6.Text = outCtr2 & "/" & missCtr
                            ' Percentage of checked days done; for example, the 3rd of 12 days
                            ' gives 300/12 = 25.
                            ProgressBar1.Value = CType((outCtr2 * 100) / missCtr, Integer)

                            ' A failing day is counted and the first failing date is kept, then
                            ' the loop moves on instead of aborting the whole export.
                            Try
                                ' 初期設定
                                Call diaryReadSub()
                                ' エクスポートデータの編集
                                Call diaryJointSub()                             ' ヘッダとデータを結合し、１ファイル書込データに積み重ねる
                            Catch ex As Exception
                                errCtr += 1
                                If errYear = "" Then
                                    errYear = currentDate
                                End If
                            End Try
                            ' Lets the counter label and progress bar repaint during the loop.
                            Application.DoEvents()
                        End If
                        currentDate = DateAdd(DateInterval.Day, 1, CDate(currentDate)).ToString("yyyy/MM/dd")
                    Loop

                    If IO.File.Exists(pathString) = True Then
                        ' Resets attributes such as read-only on an existing target so SaveFile
                        ' can overwrite it.
                        IO.File.SetAttributes(pathString, FileAttributes.Normal)
                    End If
                    ' rtfデータを生成ファイルへ出力
                    If Radio3.Checked = True Then
                        ' PlainText drops all formatting, while RichText keeps the fonts and the
                        ' RTF inserted by diaryJointSub.
                        RtfBuffer1.SaveFile(pathString, RichTextBoxStreamType.PlainText)
                    ElseIf Radio4.Checked = True Then
                        RtfBuffer1.SaveFile(pathString, RichTextBoxStreamType.RichText)
                    End If

                    Cursor.Current = Cursors.Default
                    If errCtr > 0 Then
                        ' Reports the first failing date and the number of days that failed.
                        Label4.Text = errYear & "など、" & errCtr & "日分が読み込めませんでした"
                    End If
                    MsgBox(IIf((outCtr > 0), outCtr & " 日分のデータを出力しました。", "該当するデータは存在しませんでした。"), MsgBoxStyle.Information, "徒然Diary.NX")
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MsgBox("エクスポートが異常終了しました。" & vbNewLine & vbNewLine & ex.Message & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
                Finally
                    ' The progress display is reset whether or not the export succeeded.
                    Label6.Text = ""
                    ProgressBar1.Value = 0
                End Try

                ProgressBar1.Visible = False
            End If
        End Using
    End Sub

    ' *************************************************************************************************
    ' エクスポートファイル編集 (単一ファイル出力時)
    Private Sub diaryReadSub()
        ' diaryReadSub takes no date; it loads from rtfFile and datFile, splits the result into
        ' RtfTopics and the RtfBuffer page array, then rebuilds RtfBuffer2 according to Combo2.
        Dim diaryRead As New DiaryReadWrite
        ' 指定された年月に該当するデータを読み込む
        diaryRead.diaryLoad(RtfBuffer2, rtfFile, datFile)
        Dim diaryEdit As New DiaryReadWrite
        'トピックス及び日記本文をRichTextBox配列に展開する
        diaryEdit.DiarySplit(RtfBuffer2, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu)
        ' RtfBuffer2 is cleared after splitting because it is reused as this method's output.
        RtfBuffer2.Clear()
        RtfBuffer3.Clear()
        If Combo2.SelectedIndex = 0 Then          ' 全ページ
            ' 指定日付のトピックスと日記本文を取り出し、一つのRich-Textに結合
            If RtfTopics.Text <> "" Then
                ' Topics are set as plain text and then given fontName1 at fontSize1, so their
                ' font is fixed before the pages are added.
                RtfBuffer2.Text = "Topics:" & RtfTopics.Text
                RtfBuffer2.SelectionStart = 0                             ' 配列の最後に復元
                RtfBuffer2.SelectAll()                                  ' テキストの全範囲を選択して書式詳細即解除
                RtfBuffer2.SelectionFont = New Font(fontName1, CType(fontSize1, Single))
                ' This removes the last character of the "Topics:" text: the line break that
                ' DiarySplit leaves at the end of the topics. The first-page branch below keeps it.
                RtfBuffer2.SelectionStart = RtfBuffer2.TextLength - 1
                RtfBuffer2.SelectionLength = 1
                RtfBuffer2.SelectedText = ""
            End If
            ' Each non-empty page is inserted as RTF at the end, keeping its formatting, with a
            ' line break before it whenever something precedes it.
            For ctr01 As Integer = 0 To UBound(RtfBuffer)
                If RtfBuffer(ctr01).Text <> "" Then
                    If RtfBuffer2.Text <> "" Then
                        RtfBuffer2.AppendText(vbNewLine)
                    End If
                    RtfBuffer2.SelectionStart = Len(RtfBuffer2.Text)                             ' 配列の最後に復元
                    RtfBuffer2.SelectionLength = 0
                    RtfBuffer2.SelectedRtf = RtfBuffer(ctr01).Rtf
                End If
            Next

        ElseIf Combo2.SelectedIndex = 1 Then
            ' 指定日付のトピックスと日記本文を取り出し、一つのRich-Textに結合
            If RtfTopics.Text <> "" Then
                ' Same assembly as the all-pages case, but limited to page 0.
                RtfBuffer2.Text = "Topics:" & RtfTopics.Text
                RtfBuffer2.SelectionStart = 0                             ' 配列の最後に復元
                RtfBuffer2.SelectAll()                                  ' テキストの全範囲を選択して書式詳細即解除

                RtfBuffer2.SelectionFont = New Font(fontName1, CType(fontSize1, Single))
            End If
            If RtfBuffer(0).Text <> "" Then
                If RtfBuffer2.Text <> "" Then
                    RtfBuffer2.AppendText(vbNewLine)
                End If
                RtfBuffer2.SelectionStart = Len(RtfBuffer2.Text)                             ' 配列の最後に復元
                RtfBuffer2.SelectionLength = 0
                RtfBuffer2.SelectedRtf = RtfBuffer(0).Rtf
            End If
        Else
            ' A specific page is copied as whole RTF, without topics.
            RtfBuffer2.Rtf = RtfBuffer(Combo2.SelectedIndex - 1).Rtf
        End If
    End Sub
    '　 エクスポートファイル編集 (単一ファイル出力時)　-----------------------------------------------
    Private Sub diaryJointSub()
        Try
            ' A day whose assembled content is empty or only a line break produces nothing and
            ' isn't counted in outCtr.
            If RtfBuffer2.Text <> "" And RtfBuffer2.Text <> vbNewLine Then
                ' The header is a ■ mark, the date and its abbreviated weekday name in the current
                ' culture.
                RtfBuffer3.Text = "■" & currentDate & " (" & CDate(currentDate).ToString("ddd") & ")" & vbNewLine
                If Radio4.Checked = True Then
                    RtfBuffer3.SelectionStart = 0
                    RtfBuffer3.SelectAll()
                    RtfBuffer3.SelectionFont = New Font(fontName1, CType(fontSize1, Single))
                    ' In RTF mode the header goes in at RtfBuffer1's current selection with its
                    ' font set; in text mode it is appended plainly.
                    RtfBuffer1.SelectedRtf = RtfBuffer3.Rtf
                Else
                    RtfBuffer1.AppendText(RtfBuffer3.Text)
                End If

                'rtfデータの結合
                'テキストボックスの末尾に結合
                If Radio4.Checked = True Then
                    ' Moving the caret to the end before inserting keeps each day's RTF after
                    ' everything written so far.
                    RtfBuffer1.SelectionStart = RtfBuffer1.TextLength         ' 配列の最後に復元
                    RtfBuffer1.SelectedRtf = RtfBuffer2.Rtf
                Else
                    RtfBuffer1.AppendText(RtfBuffer2.Text)
                    ' Plain mode adds a line break after each day to separate it from the next
                    ' header.
                    RtfBuffer1.AppendText(vbNewLine)
                End If
                outCtr += 1
            End If

        Catch ex As Exception
            ' Errors here are reported and passed on, so the caller's catch counts them in
            ' errCtr and errYear.
            MsgBox("エクスポートが異常終了しました。" & _
                   "出力するデータ量が多すぎる可能性がありますので" & _
                   "範囲を狭めて再度処理を行ってみて下さい。" & _
                   vbNewLine & vbNewLine & ex.ToString, _
                   MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Throw
        End Try
    End Sub

    ' テキストファイル書込（複数出力）サブ *****************************************************
    Private Sub goExportSub2()
        Using fb As New FolderBrowserDialog
            ' Browsing starts at My Computer and lets the user create a new folder.
            fb.RootFolder = Environment.SpecialFolder.MyComputer
            '最上部に「新しいフォルダを作成する」ボタンを表示する（Windows Vista以降）
            fb.ShowNewFolderButton = True
            '説明の設定
            fb.Description = "エクスポート先のフォルダを指定して下さい"
            'ダイアログを表示する
            If fb.ShowDialog() = DialogResult.OK Then
                ProgressBar1.Visible = True
                pathString = fb.SelectedPath
                Label4.Text = pathString
                ' Drops a trailing backslash, as on a drive root, so later joins with "\" don't
                ' double it.
                If Microsoft.VisualBasic.Right(pathString, 1) = "\" Then
                    pathString = Microsoft.VisualBasic.Left(pathString, Len(pathString) - 1)
                End If

                '既存のフォルダが選択された場合、削除の確認
                If Directory.GetFiles(pathString).GetLength(0) > 0 _
                    Or Directory.GetDirectories(pathString).GetLength(0) > 0 Then
                    ' If the chosen folder has any files or subfolders, the user may wipe it by
                    ' deleting and recreating it; if the user answers No, the contents stay and
                    ' same-named day files are overwritten.
                    If MsgBox("指定したフォルダ内のサブフォルダとファイルをすべて削除しますか？", _
                              MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.Yes Then
                        'フォルダの内容すべてを削除（第2引数をTrueにすること）
                        IO.Directory.Delete(pathString, True)
                        'フォルダを作り直す
                        IO.Directory.CreateDirectory(pathString)
                    End If
                End If

                Cursor.Current = Cursors.WaitCursor

                Dim errYear As String = ""
                Dim errCtr As Integer = 0
                Dim missCtr As Integer = 0
                ' Unlike goExportSub, this counting pass runs outside the Try, so its failures
                ' reach ExportSub's handler.
                currentDate = firstDate
                Do While currentDate <= lastDate
                    If (DiaryDataCheck(currentDate) = True) Then
                        missCtr += 1
                    End If
                    currentDate = DateAdd(DateInterval.Day, 1, CDate(currentDate)).ToString("yyyy/MM/dd")
                Loop
                Try

                    outCtr = 0

                    Dim outCtr2 As Integer = 0
                    currentDate = firstDate
                    Do While currentDate <= lastDate
                        If (DiaryDataCheck(currentDate) = True) Then
                            outCtr2 += 1
                            Label6.Text = outCtr2 & "/" & missCtr
                            ProgressBar1.Value = CType((outCtr2 * 100) / missCtr, Integer)

                            Dim fileName As String
                            Try
                                ' 初期設定
                                Call diaryReadSub()
                                'rtfデータをファイルへ出力
                                fileName = (pathString & "\" & Replace(currentDate, "/", ""))
                                If Radio3.Checked = True Then
                                    RtfBuffer2.SaveFile(fileName & ".txt", RichTextBoxStreamType.PlainText)
                                ElseIf Radio4.Checked = True Then
                                    RtfBuffer2.SaveFile(fileName & ".rtf", RichTextBoxStreamType.RichText)
                                End If
                                ' Here outCtr counts only the days whose read and save succeeded.
                                outCtr += 1
                            Catch ex As Exception
                                errCtr += 1
                                If errYear = "" Then
                                    errYear = currentDate
                                End If
                            End Try
                        End If
                        currentDate = DateAdd(DateInterval.Day, 1, CDate(currentDate)).ToString("yyyy/MM/dd")
                        ' Runs once per calendar day in the range, whether or not that day had
                        ' data.
                        Application.DoEvents()
                    Loop
                    Cursor.Current = Cursors.Default
                    If errCtr > 0 Then
                        Label4.Text = errYear & "など、" & errCtr & "日分が読み込めませんでした"
                    End If
                    MsgBox(IIf((outCtr > 0), outCtr & " 日分のデータを出力しました。", "該当するデータは存在しませんでした。"), MsgBoxStyle.Information, "徒然Diary.NX")
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MsgBox("エクスポートが異常終了しました。" & vbNewLine & vbNewLine & ex.Message & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
                Finally
                    Label6.Text = ""
                    ProgressBar1.Value = 0
                End Try
                ProgressBar1.Visible = False
            End If
        End Using
    End Sub


    ' ***********************************************************************************************
    ' ツールチップテキスト
    Private Sub ToolTipTextSub()
        ' Sets the tooltip delays from a 300 ms base.
        ToolTip1.AutomaticDelay = 300
        ToolTip1.SetToolTip(Radio1, "1個のファイルにまとめて出力する")
        ToolTip1.SetToolTip(Radio2, "日付ごとに別のファイルに出力する")
        ToolTip1.SetToolTip(Radio3, "文字属性の出力せず、プレーンテキストとして出力する")
        ToolTip1.SetToolTip(Radio4, "文字属性も含めたリッチテキストとして出力する")
        ToolTip1.SetToolTip(Frame1, "エクスポート対象の先頭年度と最終年度を指定する")
        ToolTip1.SetToolTip(GroupBox2, "エクスポート対象のページを指定する")
    End Sub

End Class
