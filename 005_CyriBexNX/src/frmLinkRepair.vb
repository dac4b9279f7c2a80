' Scans the link files in linkFolder, lists folder and file links whose targets no longer exist,
' and lets the user repair or delete them. Each link file is Shift_JIS text with one link per line
' in three tab fields (type, heading, path), and its name starts with a yyyyMMdd stamp that
' becomes the date column. The constructor shows the form modally. Shown runs SearchSub, then the
' user picks a radio button and clicks a row. That click stores the row's fields in form
' variables, which RepairSub and RemoveSub use to find and rewrite lines. Every edit reads a whole
' file, deletes it and writes it back, then SearchSub rebuilds the list.
Imports Microsoft.Win32
Imports TRZR_ClassLibrary
Imports System.Text

Public Class frmLinkRepair
    ''' <summary>
    ''' loadSw stays False until Shown finishes, so Resize events raised while the form is laid out
    ''' do not touch the grid selection.
    ''' </summary>
    Dim loadSw As Boolean
    ''' <summary>
    ''' YymmddSave, TypeSave, MidashiSave and PathSave hold the clicked row's four cells; RepairSub
    ''' and RemoveSub find the file from the first and match lines on the other three.
    ''' </summary>
    Dim YymmddSave As String
    ''' <summary>
    ''' FileStr holds the link file built from the clicked row's date; RemoveSub reads it, while the
    ''' bulk branch of RepairSub reuses it for each file it scans.
    ''' </summary>
    Dim FileStr As String
    Dim TypeSave As String
    Dim MidashiSave As String
    Dim PathSave As String
    Dim DefaultRows As Integer
    ''' <summary>
    ''' A new frmHelp is created on each hover over PictureBox3 and disposed when the pointer
    ''' leaves, so one help window exists at a time.
    ''' </summary>
    Dim fmHelp As frmHelp ' モードレフレスダイアログ

    ''' <summary>
    ''' Sets colors, DPI ratios and the link folder, then calls ShowDialog itself, so the caller's
    ''' New returns only after the dialog closes; Load, Shown and every handler run inside this
    ''' call.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        registrySub()

        ' The four shades derived here from MainBgColor are used by both Paint handlers, the
        ' dark-mode setup and DataGridViewInitSub.
        Dim BaseColorCont As New BaseColorComp(MainBgColor, "render")

        'ベースの色（日付、曜日部分）を設定する
        BaseColor = BaseColorCont.BaseColorPro

        'ベースの濃い色を設定する
        BaseMiddleColor = BaseColorCont.BaseMiddleColorPro

        'ベースのやや濃い色を設定する
        BaseMiddleColor2 = BaseColorCont.BaseMiddleColor2Pro

        'ベースの淡い色を設定する
        BaseLightColor = BaseColorCont.BaseLightColorPro

        ''現在使っているディスプレイのDPIを算出し把握，比率を計算しておく
        Dim colorGraphic As Graphics = Me.CreateGraphics
        ' Ratios against the 96 DPI baseline; at 144 DPI perDPIY is 1.5, so DataGridViewInitSub
        ' scales the row height from 24 to 36 pixels.
        perDPIX = colorGraphic.DpiX / 96
        perDPIY = colorGraphic.DpiY / 96
        colorGraphic.Dispose()

        'フォルダリンクを保存するフォルダ名を作る
        linkFolder = TRZR_Path & "FileLinkFolder\"

        'ダイアログ（モーダル）を開く
        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' Dark mode is read first because the color setup below depends on it; then saved geometry is
    ''' restored and both option panels stay hidden until Shown completes the first search.
    ''' </summary>
    Private Sub frmLinkRepair_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ダークモードの取得
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")

        'このフォームのコントロールの色を一括設定する
        Dim DC As New DarkMode
        DC.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)

        'DataGridViewの色を設定する
        DC.DarkMode_DataGridView_Sub(DarkMode, Me.DataGridView1, BaseMiddleColor, BaseMiddleColor2)

        loadSw = False

        'フォームの位置とサイズを復元する
        Me.Width = GetSetting("TorbeRa.NP", "FileLinkRepair", "meWidth", Me.Width)
        ' GetSetting returns a string that is converted to Integer; the current size and position
        ' are the defaults when nothing was saved.
        Me.Height = GetSetting("TorbeRa.NP", "FileLinkRepair", "meHeight", Me.Height)
        Me.Top = GetSetting("TorbeRa.NP", "FileLinkRepair", "meTop", Me.Top)
        Me.Left = GetSetting("TorbeRa.NP", "FileLinkRepair", "meLeft", Me.Left)

        'DataGreedViewを初期化
        DataGridViewInitSub()

        '補助エリア、不要ボタンを隠す
        CloseBtn.Enabled = True
        SelResetBtn.Enabled = False
        RepairBtn.Enabled = False
        GroupBox1.Visible = False
        GroupBox2.Visible = False

        'ラベルを初期化
        Label1.Text = ""
        Label2.Text = ""
        Label5.Text = ""

        'ガイドラベルの初期設定
        GuideLabel.BackColor = BaseLightColor
        GuideLabel.ForeColor = Color.Red
        GuideLabel.Text = ""

        ToolTipTextSub()

        ' Reparenting makes these controls' positions relative to PictureBox1, so they sit inside
        ' it and are drawn over its gradient.
        Label6.Parent = PictureBox1
        PictureBox2.Parent = PictureBox1


    End Sub

    ''' <summary>
    ''' Repaints the form background as a gradient from BaseMiddleColor toward the system control
    ''' color.
    ''' </summary>
    Public Sub frmLinkRepair_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim GradationCont As New Gradation

        GradationCont.ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 3)
    End Sub
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        DrawGradationSub(PictureBox1, e.Graphics, BaseMiddleColor2, BaseLightColor)
    End Sub

    ''' <summary>
    ''' The grid selection is cleared on resize only after loadSw has been set at the end of Shown.
    ''' </summary>
    Private Sub frmLinkRepair_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If loadSw Then
            DataGridView1.ClearSelection()
        End If

    End Sub

    ''' <summary>
    ''' Runs once the form is visible so the question appears over it. On Yes the grid is filled and
    ''' the method panel GroupBox1 appears, with the grid disabled until a radio button is checked;
    ''' on No the form closes, and SearchSub also closes it when nothing is found.
    ''' </summary>
    Private Sub frmLinkRepair_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If MsgBox("修復が必要なリンク情報を検索します。いいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.Yes Then
            GuideLabel.Text = "検索中です"
            Me.SearchSub()
            GuideLabel.Text = "３種類の修復方法のうちの一つを選択して下さい"

            'メニューを表示する
            GroupBox1.Visible = True
            GroupBox2.Visible = False
            SelResetBtn.Enabled = False
            RepairBtn.Enabled = False
            DataGridView1.Enabled = False

        Else
            Me.Close()
        End If
        ' Reached even after Close above, so loadSw is set in both outcomes.
        loadSw = True
    End Sub
    ''' <summary>
    ''' Geometry is saved before the confirmation check, so it is written even when the close is
    ''' then cancelled; the meWindowState value is removed from the key where SaveSetting stores
    ''' this section.
    ''' </summary>
    Private Sub frmLinkRepair_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'フォームの位置とサイズを保存する
        SaveSetting("TorbeRa.NP", "FileLinkRepair", "meWidth", Me.Width)
        SaveSetting("TorbeRa.NP", "FileLinkRepair", "meHeight", Me.Height)
        SaveSetting("TorbeRa.NP", "FileLinkRepair", "meTop", Me.Top)
        SaveSetting("TorbeRa.NP", "FileLinkRepair", "meLeft", Me.Left)

        'ウィンドウの状態を保存するレジストリを削除する
        Dim FileLinkRepairKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\FileLinkRepair", True)
        If Not FileLinkRepairKey Is Nothing Then
            FileLinkRepairKey.DeleteValue("meWindowState", False)
            FileLinkRepairKey.Close()
        End If

        '作業中にやめようとする時は、確認。
        If SelResetBtn.Enabled = True Or RepairBtn.Enabled = True Then
            ' Either button being enabled means a row is chosen and a repair is pending; answering
            ' No cancels the close.
            If MsgBox("処理の途中ですが、修復処理を終了してもいいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然Diary.NX") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Escape goes through the same Closing handler, so a pending repair still asks for
    ''' confirmation.
    ''' </summary>
    Private Sub frmLinkRepair_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every .txt file in linkFolder, one row per folder or file link whose
    ''' target is missing, holding date, type, heading and path. With hits the row count equals the
    ''' hit count; with none a message is shown and the form closes.
    ''' </summary>
    Private Sub SearchSub()
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer

        ' Re-initializing also discards the LightCyan tint set by a bulk selection.
        DataGridViewInitSub()

        i = 0
        For Each FILE As String In IO.Directory.GetFiles(linkFolder)

            If LCase(IO.Path.GetExtension(FILE)) = ".txt" Then
                Dim sr As New System.IO.StreamReader(FILE, System.Text.Encoding.GetEncoding("Shift_JIS"))
                While sr.Peek() <> -1
                    Dim word() = Split(sr.ReadLine, vbTab) 'タブで区切って1行を取り出す

                    ' Lines typed "diary" are skipped; of the rest only "folder" and "file" lines
                    ' can be listed.
                    If word(0) <> "diary" Then '日記と友達リンクの大項目
                        ' AndAlso binds tighter than OrElse, so this reads as (folder and
                        ' directory missing) or (file and file missing).
                        If word(0) = "folder" AndAlso IO.Directory.Exists(word(2)) = False _
                            OrElse word(0) = "file" AndAlso IO.File.Exists(word(2)) = False Then

                            ' The first hit sets RowCount to 1, dropping the blank filler rows
                            ' made by DataGridViewInitSub; each later hit adds one row.
                            DataGridView1.RowCount = i + 1

                            Dim fileNameStr = IO.Path.GetFileNameWithoutExtension(FILE)
                            ' The first eight characters of the name are split as yyyyMMdd: a name
                            ' "12345678" gives "1234/56/78", and CellMouseClick strips the slashes
                            ' to rebuild the file name.
                            DataGridView1(0, i).Value = fileNameStr.Substring(0, 4) & "/" & fileNameStr.Substring(4, 2) & "/" & fileNameStr.Substring(6, 2)
                            DataGridView1(1, i).Value = word(0)
                            DataGridView1(2, i).Value = word(1)
                            DataGridView1(3, i).Value = word(2)
                            DataGridView1(3, i).Style.ForeColor = Color.Red 'パスの文字色を赤にする

                            i = i + 1

                        End If
                    End If
                End While
                sr.Close()
            End If
        Next

        Cursor.Current = Cursors.Default

        If i > 0 Then
            Label5.Text = "修復が必要なリンク情報は、" & i & "件です"
        Else
            Label5.Text = ""
            GuideLabel.Text = ""
            ' Refills blank rows to the grid height before closing; both buttons end disabled, so
            ' Closing asks no question.
            DataGridView1.RowCount = DataGridView1.Height / DataGridView1.RowTemplate.Height
            MsgBox("修復が必要なリンク情報は存在しません", MsgBoxStyle.Information, "徒然Diary.NX")
            SelResetBtn.Enabled = False
            RepairBtn.Enabled = False
            Me.Close()
        End If
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancels the current pick by searching again, which also clears row tints, and returns to the
    ''' method panel with the grid enabled.
    ''' </summary>
    Private Sub SelResetBtn_Click(sender As Object, e As EventArgs) Handles SelResetBtn.Click
        SearchSub()
        DataGridView1.Enabled = True
        DataGridView1.ClearSelection()

        GroupBox1.Enabled = True
        GroupBox2.Visible = False
        SelResetBtn.Enabled = False
        RepairBtn.Enabled = False

        GuideLabel.Text = "修復対象のリンク情報の選択を継続できます。修復方法を選択し直すこともできます"
    End Sub

    ''' <summary>
    ''' Trailing backslashes are trimmed before comparing, so "D:\Old\" and "D:\Old" count as equal
    ''' and RepairSub's prefix length excludes the separator.
    ''' </summary>
    Private Sub RepairBtn_Click(sender As Object, e As EventArgs) Handles RepairBtn.Click
        If Label2.Text = "" Then
            MsgBox("修復後のリンク情報が入力されていません", MsgBoxStyle.Critical, "徒然Diary.NX")
            Exit Sub
        End If

        Label1.Text = Label1.Text.TrimEnd("\")
        Label2.Text = Label2.Text.TrimEnd("\")

        If Label1.Text = Label2.Text Then
            MsgBox("修復前と後のリンク情報が同じです", MsgBoxStyle.Critical, "徒然Diary.NX")
            Exit Sub
        End If

        RepairSub()
    End Sub

    ''' <summary>
    ''' Applies the chosen repair. The bulk branch scans every link file and swaps the Label1 prefix
    ''' for Label2 in each path whose folder starts with that prefix; the individual branch replaces
    ''' only lines in the clicked row's file that match all three saved fields. Both refresh the
    ''' list with SearchSub.
    ''' </summary>
    Private Sub RepairSub()
        Dim repairCount As Integer

        If RadioButton1.Checked Then
            '１項目単位の文字列の長さを求める
            repairCount = 0
            For Each FILE As String In IO.Directory.GetFiles(linkFolder)
                If LCase(IO.Path.GetExtension(FILE)) = ".txt" Then
                    Dim j As Integer
                    'txtファイルの読み込み(Shift JISで書かれている)
                    FileStr = FILE
                    Dim readFlag As Boolean = False
                    Dim repairStr As String = ""

                    'ファイルを開く
                    Dim sr As New System.IO.StreamReader(FileStr, System.Text.Encoding.GetEncoding("Shift_JIS"))
                    While sr.Peek() <> -1
                        Dim word() = Split(sr.ReadLine, vbTab) 'タブで区切って1行を取り出す
                        ' readFlag True means the line is written back unchanged.
                        readFlag = False
                        '修復の必要がないフォルダやファイルをスキップする
                        If IsDate(word(2)) Then readFlag = True '日記や友達リンクの場合
                        ' Paths that parse as dates and paths starting with "http" in any letter
                        ' case are never rewritten.
                        If LCase(Microsoft.VisualBasic.Left(word(2), 4)) = "http" Then readFlag = True 'ネットワークリンクの場合

                        'パスが一致するデータかどうか
                        If readFlag = False Then
                            ' j is the old prefix length and also the cut point used when the path
                            ' is rebuilt below.
                            j = Len(Label1.Text)
                            ' Testing the folder part lets a link directly inside the old folder
                            ' match with equal lengths: "D:\Old\a.txt" gives fp "D:\Old".
                            Dim fp As String = IO.Path.GetDirectoryName(word(2)) '最後の\までを切り取る
                            If Microsoft.VisualBasic.Left(fp, j) <> Label1.Text Then '最初からpathstrと一致しない
                                readFlag = True
                            End If
                            ' The test reads as (Len(fp) = Len(Label1.Text)) = False, so it runs
                            ' only when the lengths differ; it then requires a "\" or "/" right after
                            ' the prefix, so "D:\Old" does not match "D:\Older".
                            If Len(fp) = Len(Label1.Text) = False Then '文字数が同じ場合は「\」でケツを止めない
                                If Mid(fp, j + 1, 1) <> "\" AndAlso Mid(fp, j + 1, 1) <> "/" Then
                                    readFlag = True
                                End If
                            End If
                        End If

                        ' Lines are joined with CRLF, with no break after the last one.
                        If repairStr <> "" Then

                            repairStr = repairStr & vbCrLf
                        End If

                        ' Only the first three tab fields are written back. A rewrite keeps the
                        ' full path after j characters: with Label1 "D:\Old" and Label2 "E:\New",
                        ' "D:\Old\Sub\a.txt" has fp "D:\Old\Sub", passes both tests and becomes
                        ' "E:\New\Sub\a.txt".
                        If readFlag Then
                            'そのまま通す
                            repairStr = repairStr & word(0) & vbTab & word(1) & vbTab & word(2)
                        Else
                            'パスを組み替える
                            repairStr = repairStr & word(0) & vbTab & word(1) & vbTab & Label2.Text & Mid(word(2), j + 1)
                            repairCount = repairCount + 1
                            readFlag = True
                        End If

                    End While
                    sr.Close()

                    ' Both branches leave readFlag True, so any file with at least one line is
                    ' rewritten, changed or not.
                    If readFlag Then
                        '処理をしたファイルは、元のファイルを削除してから上書きする
                        IO.File.SetAttributes(FileStr, IO.FileAttributes.Normal)
                        ' Clearing attributes lets Delete remove read-only files; the file is
                        ' recreated only when text remains.
                        IO.File.Delete(FileStr)

                        If repairStr <> "" Then
                            Dim sw As New System.IO.StreamWriter(FileStr, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                            sw.Write(repairStr)
                            sw.Close()

                        End If

                    End If


                End If

            Next
            GuideLabel.Text = ""

            ' The new search drops repaired rows from the list; repairCount counts changed lines
            ' across all files.
            SearchSub()
            GuideLabel.Text = repairCount & "件のリンク情報を修復しました。一括修復を継続できます。修復方法を選択し直すこともできます"
            GroupBox1.Enabled = True
            GroupBox2.Visible = False
            SelResetBtn.Enabled = False
            RepairBtn.Enabled = False
            DataGridView1.Enabled = True

        ElseIf RadioButton2.Checked Then
            ' The file name is rebuilt from the clicked row's date; if that file is gone, nothing
            ' changes and the panels stay as they are.
            Dim flName As String = linkFolder & Replace(YymmddSave, "/", "") & ".txt"
            If IO.File.Exists(flName) Then

                'txtファイルの読み込み(Shift JISで書かれている)
                FileStr = flName
                Dim replaceStr As String = ""

                'ファイルを開く
                Dim sr As New System.IO.StreamReader(FileStr, System.Text.Encoding.GetEncoding("Shift_JIS"))
                While sr.Peek() <> -1
                    Dim readStr As String = sr.ReadLine
                    Dim word() = Split(readStr, vbTab) 'タブで区切って1行を取り出す

                    If replaceStr <> "" Then
                        replaceStr = replaceStr & vbCrLf
                    End If

                    ' Every line equal to the saved row in all three fields gets Label2 as its
                    ' path, so exact duplicates are all replaced.
                    If word(0) = TypeSave AndAlso word(1) = MidashiSave AndAlso word(2) = PathSave Then
                        replaceStr = replaceStr & word(0) & vbTab & word(1) & vbTab & Label2.Text
                    Else
                        replaceStr = replaceStr & word(0) & vbTab & word(1) & vbTab & word(2)
                    End If

                End While
                sr.Close()

                ' As in the bulk branch, the file is deleted and rewritten with Write, so it ends
                ' without a line break.
                IO.File.SetAttributes(flName, IO.FileAttributes.Normal)
                IO.File.Delete(flName)

                If replaceStr <> "" Then
                    Dim sw As New System.IO.StreamWriter(flName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                    sw.Write(replaceStr)
                    sw.Close()
                End If

                GuideLabel.Text = ""
                SearchSub()
                GuideLabel.Text = "リンク情報を修復しました。ファイルパスの修復を継続できます。修復方法を選択し直すこともできます"
                GroupBox1.Enabled = True
                GroupBox2.Visible = False
                SelResetBtn.Enabled = False
                RepairBtn.Enabled = False
                DataGridView1.Enabled = True
                DataGridView1.ClearSelection()
            End If

            Return

        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons; the event also fires for the button being unchecked,
    ''' so only the one now checked enables the grid. Checked is resolved at run time because sender
    ''' is an Object.
    ''' </summary>
    Private Sub RadioButton1_2_3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged

        If sender.Checked = True Then
            DataGridView1.Enabled = True
            GuideLabel.Text = "行をクリックして修復対象のリンク情報を選択して下さい"
        End If

    End Sub

    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub DataGridView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the saved fields, then acts on the chosen method: bulk asks for
    ''' the old folder prefix, individual shows the row's path as the one to replace, and delete
    ''' removes the line after confirmation.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        '列ヘッダーのクリックは無視する
        If e.RowIndex < 0 Then Exit Sub

        YymmddSave = DataGridView1(0, e.RowIndex).Value
        FileStr = linkFolder & Replace(YymmddSave, "/", "") & ".txt"
        TypeSave = DataGridView1(1, e.RowIndex).Value
        MidashiSave = DataGridView1(2, e.RowIndex).Value
        PathSave = DataGridView1(3, e.RowIndex).Value

        ' SelectedPath goes in to frmDirectory and TargetPath is read after it closes; an empty
        ' TargetPath is treated as cancel.
        If RadioButton1.Checked Then
            '一括修復

            SelectedPath = PathSave 'フォルダ選択画面でのカーソル位置

            GuideLabel.Text = ""


            Dim frmDirectoryCont As New frmDirectory
            frmDirectoryCont.ShowDialog()
            frmDirectoryCont.Dispose()

            If TargetPath <> "" Then
                'フォルダが選択された場合

                '同じパスを持つ行を着色する
                For i = 0 To DataGridView1.RowCount - 1
                    ' Rows whose path starts with the chosen prefix are tinted; the length check
                    ' stops Substring from throwing on shorter paths.
                    If DataGridView1(3, i).Value.Length >= TargetPath.Length Then
                        If DataGridView1(3, i).Value.Substring(0, TargetPath.Length) = TargetPath Then
                            DataGridView1(0, i).Style.BackColor = Color.LightCyan
                            DataGridView1(1, i).Style.BackColor = Color.LightCyan
                            DataGridView1(2, i).Style.BackColor = Color.LightCyan
                            DataGridView1(3, i).Style.BackColor = Color.LightCyan
                        End If
                    End If
                Next

                '選択して色を付けた行のラインを必要に応じて消す
                DataGridView1.Enabled = False
                ' With the grid disabled no other row can be picked while the repair panel is
                ' open; SelResetBtn or a repair enables it again.
                DataGridView1.ClearSelection()

                'メニューを表示する
                SelResetBtn.Enabled = True
                RepairBtn.Enabled = True
                GroupBox1.Enabled = False
                GroupBox2.Visible = True

                'txtでのパスはそのまま表示
                Label1.Text = TargetPath
                ' Label2 is filled through lookBtn, and RepairBtn refuses to run while it is
                ' empty.
                Label2.Text = ""
                GuideLabel.Text = "修復後のフォルダを指定して「修復」ボタンを押して下さい"

            Else
                'フォルダ選択がキャンセルされた場合

                DataGridView1.ClearSelection() 'ラインを消す
                GuideLabel.Text = ""
            End If

        ElseIf RadioButton2.Checked Then
            '個別修復

            'txtファイルでのパスはそのまま表示
            Label1.Text = PathSave
            ' Here Label1 holds the whole old path, and the individual repair swaps it for Label2
            ' with no prefix logic.
            Label2.Text = ""

            'メニューを表示する
            SelResetBtn.Enabled = True
            RepairBtn.Enabled = True
            GroupBox1.Enabled = False
            GroupBox2.Visible = True

            'ガイドラベル
            GuideLabel.Text = "修復後のバスを指定して「修復」ボタンを押して下さい"

        ElseIf RadioButton3.Checked Then
            '削除

            GuideLabel.Text = ""
            ' RemoveSub uses FileStr and the saved fields set at the top of this handler.
            If MsgBox("このリンク情報を削除してもいいですか？", MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.Yes Then
                Me.RemoveSub()
                Me.SearchSub()
                DataGridView1.Enabled = True
            End If

            DataGridView1.ClearSelection() 'ラインを消す
            GuideLabel.Text = "リンク情報の削除を継続できます。修復方法を選択し直すこともできます"

        End If

    End Sub

    ''' <summary>
    ''' Rewrites FileStr, keeping each line that differs from the saved row in at least one of the
    ''' three fields, so every exact duplicate of the row is dropped. When no line remains, the file
    ''' stays deleted.
    ''' </summary>
    Private Sub RemoveSub()
        'txtファイルの読み込み(Shift JISで書かれている)

        Dim StrX As String = ""

        'セパレータtabで区切って必要な数値を取り出して行くしかない
        Dim sr As New System.IO.StreamReader(FileStr, System.Text.Encoding.GetEncoding("Shift_JIS"))
        While sr.Peek() <> -1
            Dim word() = Split(sr.ReadLine, vbTab) 'タブで区切って1行を取り出す
            If word(0) <> TypeSave OrElse word(1) <> MidashiSave OrElse word(2) <> PathSave Then
                If StrX <> "" Then
                    StrX = StrX & vbCrLf
                End If
                StrX = StrX & word(0) & vbTab & word(1) & vbTab & word(2)
            End If
        End While
        sr.Close()

        IO.File.SetAttributes(FileStr, IO.FileAttributes.Normal)
        IO.File.Delete(FileStr)

        If StrX <> "" Then
            Dim sw As New System.IO.StreamWriter(FileStr, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
            ' Unlike the repair branches, WriteLine ends the file with a line break.
            sw.WriteLine(StrX)
            sw.Close()
        End If


    End Sub

    ''' <summary>
    ''' Picks the new path for Label2: a folder dialog for bulk repair or a folder link, a file
    ''' dialog for a file link. AndAlso binds tighter than OrElse, so bulk mode always gets the
    ''' folder dialog.
    ''' </summary>
    Private Sub lookBtn_Click(sender As Object, e As EventArgs) Handles lookBtn.Click

        If RadioButton1.Checked OrElse RadioButton2.Checked AndAlso TypeSave = "folder" Then
            Using FBD As New FolderBrowserDialog
                FBD.RootFolder = System.Environment.SpecialFolder.MyComputer
                FBD.ShowNewFolderButton = False
                FBD.Description = "リンク情報が入っているフォルダを指定して下さい"

                If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Label2.Text = FBD.SelectedPath
                    ToolTip1.SetToolTip(Label2, Label2.Text)
                End If
            End Using
        ElseIf RadioButton2.Checked AndAlso TypeSave = "file" Then
            Using OFD As New OpenFileDialog
                OFD.AddExtension = True
                OFD.CheckFileExists = True
                OFD.CheckPathExists = True   'パスが存在しない場合は警告する
                OFD.Filter = "すべてのファイル (*.*)|*.*"    'ファイルフィルタ
                OFD.FilterIndex = 2 'フィルタの2番目に指定されているアイテムがデフォルトで選択されている
                OFD.InitialDirectory = ""
                OFD.Multiselect = False    '複数選択の禁止
                OFD.ReadOnlyChecked = False

                If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Label2.Text = OFD.FileName
                    ToolTip1.SetToolTip(Label2, Label2.Text)
                End If

            End Using
        End If

    End Sub

    ''' <summary>
    ''' Resets the grid to an empty, disabled state filled with blank rows. Row height is 24 times
    ''' perDPIY, and RowCount is the grid height divided by it, rounded when stored as Integer: a
    ''' 240-pixel grid at 96 DPI gets 10 rows.
    ''' </summary>
    Private Sub DataGridViewInitSub()
        DataGridView1.Enabled = False

        DataGridView1.Rows.Clear()
        '列ヘッダーの見た目をMyコントロールと同じにする
        DataGridView1.EnableHeadersVisualStyles = False
        ' Row height must be set before RowCount, because the count divides by it and new rows
        ' take the template height.
        DataGridView1.RowTemplate.Height = 24 * perDPIY '縦幅
        DataGridView1.RowCount = DataGridView1.Height / DataGridView1.RowTemplate.Height
        DataGridView1.RowHeadersVisible = False
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2
        DataGridView1.RowTemplate.DefaultCellStyle.Font = New Font("メイリオ", 9) '全体のフォントスタイルを変更する
        DataGridView1.ClearSelection()
    End Sub

    Private Sub ToolTipTextSub()
        ToolTip1.SetToolTip(Me.RadioButton1, "該当する全てのリンク先を対象として､親のパス（ドライブとフォルダ）を正しいパスに変更する")
        ToolTip1.SetToolTip(Me.RadioButton2, "指定したリンク情報を正しいパスに変更する")
        ToolTip1.SetToolTip(Me.RadioButton3, "指定したリンク情報を削除する")
        ToolTip1.SetToolTip(Me.Label1, "修復前のリンク情報のパスを示す")
        ToolTip1.SetToolTip(Me.Label2, "修復後のパス（新しいパス）を示す")
        ToolTip1.SetToolTip(Me.SelResetBtn, "リンク情報の選択を取り消す")
        ToolTip1.SetToolTip(Me.RepairBtn, "フォルダ、パスを修復する")
        ToolTip1.SetToolTip(Me.CloseBtn, "ウィンドウを閉じる")
    End Sub

    Private Sub PictureBox3_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox3.MouseEnter
        'ワンポイントアドバイス
        'この／これらの..にホバーでイベント発報
        PictureBox3.Image = My.Resources.OnePointOrange
        ' syoriLink and PositionLink are set before Show, and the help window opens at the
        ' pointer's screen position.
        fmHelp = New frmHelp
        fmHelp.syoriLink = 1
        fmHelp.PositionLink = New Point(Cursor.Position.X, Cursor.Position.Y)
        fmHelp.Show() 'モードレスダイアログを開く
    End Sub

    Private Sub PictureBox3_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox3.MouseLeave
        'ワンポイントアドバイス｢×｣をマウスポインタがフォーカス外したとき
        PictureBox3.Image = My.Resources.OnePointWhite

        'モードレスダイアログを閉じる
        fmHelp.Dispose()
        ' The field is cleared after Dispose, so it stays empty until the next hover creates a new
        ' window.
        fmHelp = Nothing
    End Sub
End Class
