''' <summary>
''' Exports one wallet's stored daily records to a Shift_JIS CSV file and can then open that file.
''' Load sets both pickers to MdMain.Tojitsu and caps them there, the picker handlers keep From no
''' later than To, and the checkbox swaps the range for a fixed span. StartBtn asks for a target
''' path, then DataExportSub walks each day, decrypts that day's file for the wallet of the tab
''' selected in MdMain.frm1 and appends CSV rows, getting parent category names from OyaNameGet.
''' StartBtn and EditorBtn form a small state: every settings change re-arms StartBtn and disables
''' EditorBtn, and every run of DataExportSub disables StartBtn.
''' </summary>
Public Class frmExport
    '***********************************************************************
    '*
    '*  ファイル名　：　frmExport.vb
    '*
    '*　機能　：　データをCSV形式でエクスポートする
    '*
    '***********************************************************************
    Dim LoadSw As Boolean = False       'True:起動処理が完了していること

    ''' <summary>
    ''' Kept in step with the pickers by Load and the ValueChanged handlers; DataExportSub ignores
    ''' them when CheckBox1 is checked.
    ''' </summary>
    Private FromDate As Date            'エクスポートする日(From)
    Private ToDate As Date              'エクスポートする日(End)
    ''' <summary>
    ''' Set only when the save dialog returns OK; EditorGoSub checks File.Exists first, so an empty
    ''' path opens nothing.
    ''' </summary>
    Private outFileName As String       '出力するファイルのフルパスを作成
    ''' <summary>
    ''' Read after each cryptSub call as that day's text, with records split by line feeds and
    ''' fields by tabs.
    ''' </summary>
    Private DataString As String        '読み込んだデータ


    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call New TALNOREL_ClassLibrary.DarkMode().ControlDarkMode(MdMain.DarkMode, Me,
           MdMain.BaseMiddleColor, MdMain.BaseMiddleColor2, Nothing)

        '日付欄を初期化
        Label2.Text = ""
        ' No file has been written yet, so only export is offered.
        StartBtn.Enabled = True
        EditorBtn.Enabled = False

        '本日を「開始年月日」「終了年月日」にセット
        DateTimePicker1.Value = MdMain.Tojitsu
        DateTimePicker2.Value = MdMain.Tojitsu

        ' Both pickers stop at MdMain.Tojitsu, so later days cannot be chosen.
        DateTimePicker1.MaxDate = MdMain.Tojitsu
        DateTimePicker2.MaxDate = MdMain.Tojitsu

        ' Set directly because ValueChanged fires only when the assigned value differs from the
        ' picker's previous one.
        FromDate = MdMain.Tojitsu
        ToDate = MdMain.Tojitsu

        CheckBox1.Checked = False

        '出力ファイル名を初期化
        outFileName = ""
    End Sub

    Public Sub frmExport_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        'グラデーションを描く
        Call New TALNOREL_ClassLibrary.Gradation().ControlGradation(Me, e.Graphics,
           MdMain.BaseMiddleColor, SystemColors.Control, SystemColors.Control, 1)
    End Sub

    Private Sub frmExport_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'フォーカスを設定
        StartBtn.Select()

        '起動処理が完了
        LoadSw = True
    End Sub

    Private Sub frmExport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Raising DateTimePicker2's MinDate to the new From day, together with the MaxDate set in the
    ''' other handler, keeps From no later than To.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        '選択された日付を取得
        FromDate = DateTimePicker1.Value

        '右の日付は左の日付より後ろでないといけない-->その制約を行う
        DateTimePicker2.MinDate = FromDate

        '日付欄を初期化
        Label2.Text = ""
        ' A settings change invalidates the last result, so StartBtn is re-armed and EditorBtn
        ' disabled until a new export succeeds.
        StartBtn.Enabled = True
        EditorBtn.Enabled = False

        'フォーカスを設定
        StartBtn.Select()
    End Sub

    ''' <summary>
    ''' Lowering DateTimePicker1's MaxDate to the To day keeps From from passing it.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        '選択された日付を取得
        ToDate = DateTimePicker2.Value

        '左の日付は右の日付より前でないといけない-->その制約を行う
        DateTimePicker1.MaxDate = ToDate

        '日付欄を初期化
        Label2.Text = ""
        StartBtn.Enabled = True
        EditorBtn.Enabled = False

        'フォーカスを設定
        StartBtn.Select()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' While checked, the pickers are disabled and DataExportSub uses its fixed span instead of
        ' FromDate and ToDate.
        If CheckBox1.Checked = True Then
            '「全てのデータを対象とする」がチェックされた場合、日付選択は不可
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        Else
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        End If

        '日付欄を初期化
        Label2.Text = ""
        StartBtn.Enabled = True
        EditorBtn.Enabled = False

        'フォーカスを設定
        StartBtn.Select()
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub StartBtn_Click(sender As Object, e As EventArgs) Handles StartBtn.Click
        'エクスポート
        ExportGoSub()


    End Sub

    Private Sub EditorBtn_Click(sender As Object, e As EventArgs) Handles EditorBtn.Click
        EditorGoSub()

    End Sub

    ''' <summary>
    ''' DoEvents lets pending window messages, such as the repaint after the click, run before the
    ''' modal dialog opens.
    ''' </summary>
    Private Sub ExportGoSub()
        Application.DoEvents()

        '日付欄を初期化
        Label2.Text = ""


        ' DataExportSub runs only on OK, so cancelling leaves outFileName and both buttons as they
        ' were.
        Using saveFileDialog1 As New SaveFileDialog
            ' The later assignment of False overrides this, so a file name that does not yet exist
            ' is accepted as the target.
            saveFileDialog1.CheckFileExists = True
            'はじめに表示するファイル名を指定する
            saveFileDialog1.FileName = "新しいファイル.csv"
            'はじめに表示されるフォルダを指定する
            saveFileDialog1.InitialDirectory = System.IO.Path.GetPathRoot(Application.StartupPath)
            '[ファイルの種類]に表示される選択肢を指定する
            saveFileDialog1.Filter = "すべてのファイル (*.*)|*.*|" & "テキストファイル (*.csv)|*.csv"

            '初期表示するフィルタの番号を指定
            saveFileDialog1.FilterIndex = 2
            'タイトルを設定する
            saveFileDialog1.Title = "出力先ファイルを選択して下さい"
            'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
            saveFileDialog1.RestoreDirectory = True
            '拡張子が指定されていないとき拡張子を付加する
            saveFileDialog1.AddExtension = True
            '既に存在するファイルを上書きするときに警告する
            'デフォルトでTrueなので指定する必要はない
            saveFileDialog1.OverwritePrompt = True
            'ファイルが存在しなくても警告しない
            saveFileDialog1.CheckFileExists = False
            'パスが存在しないときに警告する
            'デフォルトでTrueなので指定する必要はない
            saveFileDialog1.CheckPathExists = True
            'ダイアログボックスを表示する
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                '出力ファイルを特定する（ファイルパスを取得する）
                outFileName = saveFileDialog1.FileName

                '指定したファイルに書き込む
                Call DataExportSub()
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Process.Start with a document path opens it in the program associated with its extension;
    ''' any failure is shown in a message box instead of propagating.
    ''' </summary>
    Private Sub EditorGoSub()
        Try
            If System.IO.File.Exists(outFileName) = True Then
                System.Diagnostics.Process.Start(outFileName)
            End If
        Catch ex As Exception
            MsgBox("エデイタを起動できませんでした", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然マネー")
        End Try
    End Sub

    ''' <summary>
    ''' Builds every CSV record in memory first and writes the file only if at least one record was
    ''' found, so an empty result never creates or overwrites the target.
    ''' </summary>
    Private Sub DataExportSub()
        '出力ファイル用の配列を作成する
        Dim arrayW As New Text.StringBuilder()
        Dim arrayBufCnt As Integer = 0

        '処理中を意味するマウスポインタにする
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        '日付欄を初期化
        Label2.Text = "エクスポート中です"


        arrayW.Remove(0, arrayW.Length)

        ' With CheckBox1 checked the loop covers every day of the fixed span, 36,890 iterations,
        ' each with a File.Exists check.
        Dim PrmDate1 As Date = IIf(CheckBox1.Checked = True, CDate("2000/01/01"), FromDate)
        Dim PrmDate2 As Date = IIf(CheckBox1.Checked = True, CDate("2100/12/31"), ToDate)

        Dim datei As Date = PrmDate1
        ' Both ends are inclusive, so From equal to To runs once. Each day maps to key yyyyMMdd
        ' and file MoneyFolderPath\walletN\yyyyMM\yyyyMMdd.dat, where N is the selected tab index
        ' plus one, so tab index 0 reads wallet1.
        Do While datei <= PrmDate2

            '処理対象キーを作成
            Dim key As String = Replace(datei.ToString("yyyy/MM/dd"), "/", "")
            '財布情報を読込
            Dim InFile As String =
               MdMain.MoneyFolderPath &
               "\wallet" &
               (MdMain.frm1.TabControl1.SelectedIndex + 1).ToString &
               "\" & key.Substring(0, 6) &
               "\" & key &
               ".dat"

            ' Days without a file contribute nothing.
            If System.IO.File.Exists(InFile) Then
                Call Md暗号化複合化.cryptSub(InFile, DataString)

                If DataString = "" Then
                    '該当データなし
                Else
                    'CSVデータを行毎に分解して配列に格納する
                    Dim data1() As String = DataString.Split(vbLf)
                    ' The For statement reuses this variable as its counter, but the end bound is
                    ' evaluated once before the loop starts, so every line from 0 to this upper
                    ' bound is visited.
                    Dim data1_cnt As Integer = data1.GetUpperBound(0)

                    For data1_cnt = 0 To data1_cnt
                        Dim data2() As String = data1(data1_cnt).Split(vbTab)
                        ' Only lines with exactly five tab-separated fields become records;
                        ' others, such as an empty piece after a final line feed, are skipped.
                        If data2.GetUpperBound(0) = 4 Then
                            ' Line breaks go between records only, so the output has no trailing
                            ' newline; the header gets its own from WriteLine.
                            If arrayW.Length <> 0 Then
                                arrayW.Append(vbCrLf)
                            End If

                            'CSVの1レコードを作る
                            arrayW.Append(datei.ToString("yyyy/MM/dd") & ",")
                            ' Columns follow the header: date, ID from field 0, category, income,
                            ' expense, memo.
                            arrayW.Append(data2(0) & ",")

                            Dim OyaName As String = OyaNameGet(data2(0))

                            ' The parent name is prefixed with a full-width dash unless field 1
                            ' already starts with that prefix; the Length test keeps Substring,
                            ' which reads OyaName.Length + 1 characters, in range. Example: parent
                            ' AB, field AB－C (length 4 > 2) is kept, field C becomes AB－C. Commas
                            ' become periods because fields are not quoted.
                            If data2(1).Length > OyaName.Length Then
                                If data2(1).Substring(0, OyaName.Length + 1) = OyaName & "－" Then
                                    arrayW.Append(Replace(data2(1), ",", ".") & ",")
                                Else
                                    arrayW.Append(Replace(OyaName & "－" & data2(1), ",", ".") & ",")
                                End If
                            Else
                                arrayW.Append(Replace(OyaName & "－" & data2(1), ",", ".") & ",")
                            End If

                            arrayW.Append(data2(2) & ",")
                            arrayW.Append(data2(3) & ",")
                            arrayW.Append(Replace(data2(4), ",", "."))

                            ' The count decides whether a file is written and feeds the status
                            ' text.
                            arrayBufCnt += 1
                        End If
                    Next
                End If
            End If

            datei = datei.AddDays(1)
        Loop

        If arrayBufCnt > 0 Then
            'ファイルに書き込む
            Try
                Dim sw As System.IO.StreamWriter
                ' False overwrites rather than appends; text is encoded as Shift_JIS.
                sw = New System.IO.StreamWriter(
                    outFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))

                '項目名の行
                sw.WriteLine("日付,ID,科目-入出金理由,収入,支出,摘要")

                sw.Write(arrayW)

                '閉じる
                sw.Close()

                '正常終了メッセージ
                Label2.Text = arrayBufCnt & " 件のデータを出力しました"

                ' After success only the editor is offered; StartBtn stays disabled until a
                ' setting changes.
                EditorBtn.Enabled = True

                StartBtn.Enabled = False


            Catch ex As Exception
                MsgBox("エクスポート処理が異常終了しました" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然マネー")
                ' On failure both buttons are disabled and the message shows the full exception
                ' text.
                EditorBtn.Enabled = False
                StartBtn.Enabled = False
            End Try
        Else
            ' No record matched: nothing is written and both buttons stay disabled until a setting
            ' changes.
            Label2.Text = "該当するデータは存在しませんでした"

            EditorBtn.Enabled = False
            StartBtn.Enabled = False
        End If

        '通常のマウスポインタに戻す
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Finds the 分類 element whose key equals KoId, reads its 親key attribute and returns the text of
    ''' the 分類 element with that key. If either lookup finds nothing, the placeholder ？科目が不明 is
    ''' returned, so the category column always gets a prefix.
    ''' </summary>
    Private Function OyaNameGet(KoId As String) As String
        Dim xmlNode As System.Xml.XmlNode = MdMain.xmlDoc.SelectSingleNode("//分類[@key='" & KoId & "']")
        If xmlNode IsNot Nothing Then
            Dim xmlNode2 As System.Xml.XmlNode = MdMain.xmlDoc.SelectSingleNode("//分類[@key='" & xmlNode.Attributes("親key").Value & "']")
            If xmlNode2 IsNot Nothing Then
                Return xmlNode2.InnerText
            Else
                Return "？科目が不明"
            End If
        Else
            Return "？科目が不明"
        End If
    End Function
End Class
