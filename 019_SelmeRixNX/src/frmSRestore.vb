' Restores a backup folder into the application's data folder by deleting that folder and copying
' the backup back in. Loading reads settings and applies the color scheme, and Shown then fills
' the grid with the backup history. The user picks a source either from the folder dialog or by
' clicking a grid row; both set folderName, which every later step reads. The Start button runs
' RestoreGoSub, which checks that the folder exists, checks free space in step1Sub, asks for
' confirmation, and then runs step2Sub. step2Sub clears the target, sets TALNORELFolder and counts
' the files, and FolderFileCopySub copies them recursively while updating fCtr2 and the progress
' display.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports TALNOREL_ClassLibrary

Public Class frmSRestore
    '復元場所となるDiary.NXフォルダ名
    Private TALNORELFolder As String
    '選択された復元用フォルダ名（DiaryBackupフォルダ）
	Private folderName As String
    'コピーファイルの数
    Private fCtr2 As Long

    ''' <summary>
    ''' The constructor shows the form modally, so creating a frmSRestore blocks until the user
    ''' closes it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ShowDialog()
    End Sub
#Disable Warning BC42105
    ''' <summary>
    ''' Publishing the form in fmSRestore lets module-level code reach this instance, and the data
    ''' folder is created here so later steps can rely on TALNOREL_Path existing.
    ''' </summary>
    Private Sub Form12_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
		'使用するフォームをモジュール内で使用するため必要
		fmSRestore = Me
        registrySub()
        'レジストリへの書き込み
        If Directory.Exists(TALNOREL_Path) = False Then Directory.CreateDirectory(TALNOREL_Path)
        '内部文字列の表示
        CommonInitializeSub(Me)
        'レジストリからの読み込み=HKEY_CURRENT_USERを使う
		DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")

        Dim clsDm As New DarkMode
        'ダークモード色合い変更（コントロール）
        clsDm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        'ダークモード色合い変更（DataGridView個別）
        clsDm.DarkMode_DataGridView_Sub(DarkMode, DataGridView1, BaseMiddleColor, BaseMiddleColor2)
        '入力欄ダークモード
        TextBox1.BackColor = IIf(DarkMode = True, BaseLightColor, Color.White)

        'レジストリーからの読み込み
        BkupFolder = GetSetting("TorbeRa.NP", "Backup", "BkupFolder", "")

        '入力欄の初期化
        TextBox1.Text = ""
        ' folderName is filled only by folderBtn_Click or a grid row click; until then
        ' RestoreGoSub's existence check refuses to start.
        folderName = ""
        Label12.Text = ""
        Label2.Text = ""

        '説明書き
        toolTipSub()
    End Sub
#Enable Warning BC42105
    '背景のグラデーション（フォーム）
    Public Sub frmSRestore_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
		' A new Gradation is built on every paint, so the background always follows the current
		' colors.
		Dim clsGr As New Gradation
		clsGr.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
	End Sub
    '背景のグラデーション（ツールストリップ）
    Public Sub StatuStrip1_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip1.Paint
        Dim clsGr As New Gradation
        clsGr.ControlGradation(StatusStrip1, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub
    '置かれたフォームがアクティブになった時
    Private Sub frmSRestore_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The history is loaded in Shown rather than Load so the form is already visible while the
        ' wait cursor and status label are displayed; the empty option skips size calculation,
        ' which only SizeBtn requests with "size".
        DataGridView1.ClearSelection()
        BkupHistoryReadAndDispSub("") 'フォルダ数は表示しない
        TextBox1.SelectionLength = 0
        Label2.Select()
    End Sub
    'このフォームが閉じられる直前
    Private Sub frmSRestore_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Clearing the module reference keeps module code from reaching a closed form, and any
		' help window opened from here is closed with it.
		fmSRestore = Nothing
        For Each f As Form In Application.OpenForms
            If f.Name = "frmHelp" Then
                f.Close()
                Exit For
            End If
        Next
    End Sub
    Private Sub folderBtn_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles folderBtn.Click
        Using fbd As New FolderBrowserDialog

            'マイコンピュータから選択させる
            fbd.RootFolder = System.Environment.SpecialFolder.MyComputer
            '[新しいフォルダ作成する]ボタンの表示する・しない
            fbd.ShowNewFolderButton = False

            fbd.Description = "バックアップ先のフォルダを指定して下さい"

            'ダイアログを表示する
            If fbd.ShowDialog() = DialogResult.OK Then
                ' Cancelling the dialog leaves folderName and the text box unchanged.
                folderName = fbd.SelectedPath
                ' The text box shows the string CompactPath produces from the full path, while the
                ' tooltip keeps the full path.
                TextBox1.Text = New CompactPath(folderName, TextBox1, Me).CompactPathStringPro
                ToolTip1.SetToolTip(TextBox1, folderName)
            End If
        End Using
        DataGridView1.ClearSelection()
    End Sub
    Private Sub DataGridView1_RowPostPaint(sender As System.Object, e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        'データグリッドビューの行にナンバリングする
        Dim rect As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, DataGridView1.RowHeadersWidth - 4, DataGridView1.Rows(e.RowIndex).Height)
        ' Row numbers are 1-based: the row at index 0 is labeled "1", right-aligned in the row
        ' header.
        TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), DataGridView1.RowHeadersDefaultCellStyle.Font, rect, DataGridView1.DefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
    End Sub

  ''' <summary>
  ''' A click on the column header (RowIndex -1) only clears the selection and leaves folderName as
  ''' it was.
  ''' </summary>
  Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        'クリック時の行番号取得

        If e.RowIndex = -1 Then
            DataGridView1.ClearSelection()
            DataGridView1.CurrentCell = Nothing
            Exit Sub
        End If

        ' Column 1 of each history row holds the backup folder path used as the restore source.
        folderName = DataGridView1.Rows(e.RowIndex).Cells(1).Value
        TextBox1.Text = New CompactPath(folderName, TextBox1, Me).CompactPathStringPro
        ToolTip1.SetToolTip(TextBox1, folderName)
    End Sub
    'サイズボタン
    Private Sub SizeBtn_Click(sender As System.Object, e As System.EventArgs) Handles SizeBtn.Click

        'コントロールを使用不可にする
        ControlEnabledSub(False)

        Label2.Text = ""
        Label12.Text = ""

        Me.Cursor = Cursors.WaitCursor
        'バックアップフォルダ履歴を読み込みと表示
        BkupHistoryReadAndDispSub("size")

        'コントロールを再度使用可能にする
        ControlEnabledSub(True)

        ' The progress bar and labels are reset because the history reading may have changed them.
        ProgressBar1.Value = 0
        Label12.Text = ""
        Label2.Text = ""

        Me.Cursor = Cursors.Default

    End Sub
    '閉じるボタン
    Private Sub CloseBtn_Click(sender As System.Object, e As System.EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    '実行ボタン
    Private Sub StartBtn_Click(sender As System.Object, e As System.EventArgs) Handles StartBtn.Click
        RestoreGoSub()
    End Sub
    'ESCキー（キャンセルに該当）で閉じる
    Private Sub frmSRestore_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' While work is running, ControlEnabledSub(False) has disabled StartBtn, so Esc cannot
        ' close the form mid-restore.
        If e.KeyCode = Keys.Escape Then
            'OKボタンが使用不可（つまり実行中）の時は閉じさせない
            If StartBtn.Enabled = False Then Exit Sub
            Me.Close()
        End If
    End Sub
    '処理開始
    Private Sub RestoreGoSub()

        If Not Directory.Exists(folderName) Then
            MsgBox("存在しないフォルダです。正しいフォルダ名を指定して下さい", vbExclamation, "徒然Diary.NX")
            Exit Sub
        End If

        '容量チェック
        Call step1Sub()
        ' step1Sub reports a failed check only by disabling StartBtn, so this test decides whether
        ' to go on; the button stays disabled until ControlEnabledSub(True) runs again, for
        ' example through the size button.
        If StartBtn.Enabled = True Then
            If MsgBox("これから復元処理を開始します。" & vbCrLf & vbCrLf _
                & "復元先のフォルダが存在した場合はそれを削除してから復元処理を行います。" & vbCrLf & vbCrLf _
                & "開始してもよろしいですか？", vbQuestion + vbYesNo, "徒然Diary.NX") = MsgBoxResult.No Then
                Exit Sub
            End If
            Call step2Sub()
        End If
    End Sub
    'ヘルプボタン
    Private Sub HelpBtn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles HelpBtn.MouseEnter
        ' ErrorImage and InitialImage serve as the hover and normal pictures of the help button.
        HelpBtn.Image = HelpBtn.ErrorImage
    End Sub
    Private Sub HelpBtn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles HelpBtn.MouseLeave
        HelpBtn.Image = HelpBtn.InitialImage
    End Sub
    Private Sub HelpBtn_Click(sender As System.Object, e As System.EventArgs) Handles HelpBtn.Click
        Dim fm As New TALNOREL_Help.NX.frmHelp
        fm.cmdLinkAddress = "Benri.htm#0082"
        ' The help window is modeless with this form as owner, and the Closing handler closes it
        ' by its name.
        fm.Show(Me)
    End Sub
    Private Sub step1Sub()
        Try
            'ドライブの空き容量チェック
            Dim di As New IO.DriveInfo(TALNOREL_Path)
            ' Both sizes are compared in whole KiB after truncation, for example 10,240 bytes free
            ' gives 10 and a 10,000 byte folder gives 9, so the restore may proceed; the free
            ' space is measured before the old data is deleted.
            If Int(di.AvailableFreeSpace / 1024) < Int(getFolderSize(folderName) / 1024) Then
                MsgBox("復元先のディスクに十分な空き容量がないためリストアすることができません。", vbCritical, "徒然Diary.NX")
                StartBtn.Enabled = False
            End If

        Catch ex As Exception
            ' Any exception, including one from getFolderSize, disables StartBtn in the same way
            ' as too little space.
            MsgBox("空き容量をチェックできませんでした。" & vbCrLf & ex.Message & vbCrLf & "（空のフォルダが影響している可能性があります）" & vbCrLf & vbCrLf & "キャンセルボタンを押して下さい。", vbCritical, "徒然Diary.NX")
            StartBtn.Enabled = False
        End Try
    End Sub

  Private Sub step2Sub()

        'ここでは削除も行う

        'コントロールを使用不可にする
        ControlEnabledSub(False)

        '実行中表示
        Label2.Text = "復元処理を実行中です。暫くお待ち下さい。"
        ' DoEvents lets the status label repaint before the long blocking work starts.
        System.Windows.Forms.Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor

        Try
            '復元先フォルダまでのパスを取得
            TALNORELFolder = IIf(Strings.Right(TALNOREL_Path, 1) = "\", TALNOREL_Path.Substring(0, TALNOREL_Path.Length - 1), TALNOREL_Path)

            'Diary.NPフォルダとその下位フォルダ、ファイルをすべて削除する（アンドゥ無し）
            If Directory.Exists(TALNORELFolder) Then
                ' The deletion bypasses the recycle bin, and DoNothing means cancelling an error
                ' dialog does not throw.
                My.Computer.FileSystem.DeleteDirectory(TALNORELFolder, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently, UICancelOption.DoNothing)
            End If

            '削除後空の状態となったDiary.NXフォルダを再度作成
            Directory.CreateDirectory(TALNORELFolder)
            System.Windows.Forms.Application.DoEvents()

            '特定のフォルダ以下のすべてのファイル数のカウント
            Dim fCtr1 As Long
            ' The total file count is the denominator of the progress percentage.
            fCtr1 = FileCount(folderName)
            System.Windows.Forms.Application.DoEvents()

            fCtr2 = 0
            'フォルダとファイルのコピーサブ

            FolderFileCopySub(folderName, fCtr1)

            TextBox1.Text = ""
            Label2.Text = ""

            ' This line is reached only when no exception was thrown; an exception stops copying
            ' where it is, so the target may hold only part of the files.
            MsgBox("復元処理が正常に終了しました。", vbInformation, "徒然Diary.NX")

        Catch ex As Exception
            MsgBox("復元処理が異常終了しました。" & vbCrLf & vbCrLf & ex.Message & vbCrLf & ex.ToString, vbCritical, "徒然Diary.NX")

        End Try

        'コントロールを再度使用可能にする
        ControlEnabledSub(True)

        Label2.Text = ""
        ProgressBar1.Value = 0
        Label12.Text = ""

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' The walk is depth-first: subfolders are copied before the files of fo, and a target folder
    ''' is created only when a file goes into it, so folders without files are not recreated.
    ''' </summary>
    Private Sub FolderFileCopySub(fo As String, fCtr1 As Long)
        Dim stf As String
        For Each stf In Directory.GetDirectories(fo)
            FolderFileCopySub(stf, fCtr1)
        Next
        Dim stf2 As String
        For Each stf2 In Directory.GetFiles(fo)
            Dim fi As String
            ' The target path is the restore folder plus the part of fo after folderName. For
            ' example, folderName "D:\B" and fo "D:\B\x" give TALNORELFolder & "\x". A trailing
            ' separator of folderName (a drive root such as "D:\") is not counted, so the part
            ' keeps its leading separator.
            fi = TALNORELFolder & Mid(fo, Len(folderName.TrimEnd("\"c, "/"c)) + 1)
            If Not Directory.Exists(fi) Then Directory.CreateDirectory(fi)
            fCtr2 = fCtr2 + 1
            ' File.Copy without overwrite throws if the file exists, which the emptied target
            ' folder avoids.
            File.Copy(stf2, fi & "\" & Path.GetFileName(stf2))
            ' For example, the 3rd of 12 files gives 3 * 100 / 12 = 25.
            ProgressBar1.Value = fCtr2 * 100 / fCtr1
            ' The "##,###" format groups digits, so 1234 shows as "1,234".
            Label12.Text = fCtr2.ToString("##,###") & "/" & fCtr1.ToString("##,###")
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub
    'バックアップ履歴検索と履歴表示
    Private Sub BkupHistoryReadAndDispSub(sizeOption As String)
        Me.Cursor = Cursors.WaitCursor
        'コントロールを使用不可にする
        ControlEnabledSub(False)
        Dim i As Integer
        ' Columns 2 to 4 are reset to "-" so stale values are not shown while bkupHistoryReadSub
        ' refills the grid.
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells(2).Value = "-"
            DataGridView1.Rows(i).Cells(3).Value = "-"
            DataGridView1.Rows(i).Cells(4).Value = "-"
        Next i
        Label2.Text = "バックアップ履歴を読み込み中です"
        System.Windows.Forms.Application.DoEvents()
        bkupHistoryReadSub(sizeOption, DataGridView1)
        'コントロールを再度使用可能にする
        ControlEnabledSub(True)
        Me.Cursor = Cursors.Default
        Label2.Text = ""
    End Sub

    'コントロールの非アクティブ・アクティブ化サブ
    Public Sub ControlEnabledSub(TrueFalse As Boolean)
        'ウインドウ閉じる・最小化ボタン
        ControlBox = TrueFalse
        'ボタンなど
        CloseBtn.Enabled = TrueFalse
        ' ControlBox is switched together with the buttons, so the title-bar close button is also
        ' hidden while work runs.
        StartBtn.Enabled = TrueFalse
        HelpBtn.Enabled = TrueFalse
        DataGridView1.Enabled = TrueFalse
        folderBtn.Enabled = TrueFalse
        TextBox1.Enabled = TrueFalse
        TextBox1.Enabled = TrueFalse
        SizeBtn.Enabled = TrueFalse
    End Sub


    Private Sub toolTipSub()
        ' At load the text box has just been cleared, so the hint tooltip is set; a chosen folder
        ' later replaces it with the full path.
        If TextBox1.Text = "" Then
            ToolTip1.SetToolTip(TextBox1, "リストアするデータが入ったフォルダを指定する")
        End If
        ToolTip1.SetToolTip(folderBtn, "リストアするデータが入ったフォルダを選択する")
        ToolTip1.SetToolTip(SizeBtn, "バックアップしたサイズを計算する")
    End Sub

End Class
