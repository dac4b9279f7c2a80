Imports System.IO
Imports TRZR_ClassLibrary
Imports TRZR_Help.NX

''' <summary>
''' 外部の日記データの取り込み：フォルダ内の1日1ファイルの日記（ファイル名の先頭8桁 yyyyMMdd が日付、.txt/.rtf）を
''' その日の日記の1ページ目に追加する（frmPocket と同じ取り込み方）
''' </summary>
Public Class frmExternalData
    ''' <summary>
    ''' Source folder: restored from the registry on load, replaced by the folder dialog and saved
    ''' back after an import.
    ''' </summary>
    Private externalFolderName As String

    ''' <summary>
    ''' The constructor shows the form modally, so New returns only after the dialog closes, and
    ''' Load runs inside this call.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ShowDialog()
    End Sub

    Private Sub frmExternalData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim gr As Graphics = Me.CreateGraphics()
        ' Dpi scale relative to 96, stored in the shared module fields.
        Module1.perDPIX = gr.DpiX / 96
        Module1.perDPIY = gr.DpiY / 96
        gr.Dispose()

        ' レジストリから各種設定をモジュールの変数に代入
        registrySub()
        ' registrySub has just filled MainBgColor; the four derived colors are computed from it,
        ' so this order must stay.
        Dim colorComp As BaseColorComp = New BaseColorComp(MainBgColor, "render")
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro

        ' A missing key defaults to False.
        Dim DM As Boolean = CBool(GetSetting("TorbeRa.NP", "StartUp", "DarkMode", CStr(False)))
        Dim myDarkMode = New DarkMode()
        myDarkMode.ControlDarkMode(DM, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)
        Me.BackColor = BaseLightColor

        ' 前回のフォルダを復元する
        externalFolderName = GetSetting("TorbeRa.NP", "External", "inFile", "")
        TextBox1.Text = externalFolderName
        ToolTip1.SetToolTip(TextBox1, externalFolderName)
    End Sub

    Private Sub selBtn_Click(sender As Object, e As EventArgs) Handles selBtn.Click
        ' If the dialog is cancelled the previous folder stays selected.
        Using inFileDialog As New FolderBrowserDialog()
            inFileDialog.ShowNewFolderButton = False
            inFileDialog.Description = "日記データが入っているフォルダを指定して下さい"
            If inFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            externalFolderName = inFileDialog.SelectedPath
        End Using
        TextBox1.Text = externalFolderName
        ToolTip1.SetToolTip(TextBox1, externalFolderName)
    End Sub

    Private Sub inputBtn_Click(sender As Object, e As EventArgs) Handles inputBtn.Click
        If externalFolderName = "" Then
            MsgBox("取り込み元フォルダを指定して下さい", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If
        If Not Directory.Exists(externalFolderName) Then
            MsgBox("指定したフォルダは存在しません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If

        ' Both buttons are disabled during the import; only closeBtn is re-enabled afterwards, so
        ' inputBtn stays disabled.
        closeBtn.Enabled = False
        inputBtn.Enabled = False
        dataMergeSub()
        ' 選択フォルダを保存
        SaveSetting("TorbeRa.NP", "External", "inFile", externalFolderName)
        closeBtn.Enabled = True
    End Sub

    Private Sub dataMergeSub()
        Dim cnt As Integer = 0
        Dim fromDT As String = "99999999"
        Dim toDT As String = ""
        ' Only files directly in the folder are listed. Sorting the paths merges them in name
        ' order, and each merge inserts before the page separator, so files for the same day end
        ' up in that order.
        Dim files() As String = Directory.GetFiles(externalFolderName)
        Array.Sort(files)
        For Each f As String In files
            Dim ext As String = Path.GetExtension(f).ToLower
            ' The first 8 characters of the name must form a numeric, valid yyyyMMdd date; a
            ' shorter name yields fewer characters and fails the checks below.
            Dim bareFile As String = Strings.Left(Path.GetFileNameWithoutExtension(f), 8)
            ' 日付（yyyyMMdd）で始まる .txt / .rtf だけを取り込む
            If (ext <> ".txt" AndAlso ext <> ".rtf") OrElse Not IsDate(Strings.Left(bareFile, 4) & "/" & Mid(bareFile, 5, 2) & "/" & Mid(bareFile, 7, 2)) _
                OrElse Not IsNumeric(bareFile) Then Continue For
            ' The box is created inside the Try, so a failing file is reported and the loop moves
            ' on to the next one.
            Try
                Dim dataBox As New RichTextBox
                If ext = ".rtf" Then
                    ' LoadFile reads the file as RTF; a .rtf file that is not valid RTF throws and
                    ' ends up in the Catch.
                    dataBox.LoadFile(f)
                Else
                    ' テキストは Shift_JIS（BOM があればその符号化）
                    dataBox.Text = File.ReadAllText(f, System.Text.Encoding.GetEncoding("Shift_JIS"))
                End If
                ' Each file is merged and saved at once, so files handled before a later failure
                ' remain saved.
                DiaryMergeSub(bareFile, dataBox.Rtf)
                dataBox.Dispose()

                ' fromDT starts at "99999999" and toDT at "", so the first imported date sets
                ' both; plain string comparison works because every value has 8 digits.
                If fromDT > bareFile Then fromDT = bareFile
                If toDT < bareFile Then toDT = bareFile
                ' cnt counts imported files, so two files for the same day add 2.
                cnt = cnt + 1
            Catch ex As Exception
                MsgBox("取り込むことができませんでした" & vbCrLf & vbCrLf & f & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        Next

        Dim log As String = cnt & " 日分のデータを取り込みました。" & vbCrLf & vbCrLf
        ' toDT is still empty only when nothing was imported, and then the range sentence is left
        ' out.
        If toDT <> "" Then
            log = log & "取り込んだデータは" & fromDT.Substring(0, 4) & "/" & fromDT.Substring(4, 2) & "/" & fromDT.Substring(6, 2) &
                "～" & toDT.Substring(0, 4) & "/" & toDT.Substring(4, 2) & "/" & toDT.Substring(6, 2) & "の範囲内でした。"
        End If
        MsgBox(log, MsgBoxStyle.Information, "徒然Diary.NX")
    End Sub

    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub

    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        Dim f As New frmHelp()
        f.cmdLinkAddress = "Input.htm#0200"
        f.Show(Me)
    End Sub
End Class
