Imports TRZR_ClassLibrary

''' <summary>
''' 外部リンク先の検索：全日付のリンク情報（FileLinkFolder\yyyyMMdd.txt）から、見出しかパスに
''' 検索文字列を含むものを一覧する。行のダブルクリックでリンク先を開く。
''' </summary>
Public Class frmLinkSearch

    ''' <summary>
    ''' ShowDialog is called inside the constructor, so New returns only after the dialog closes.
    ''' The registry values, colours, DPI scale and linkFolder must be set before that call, because
    ''' Load, Paint and the search use them.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        registrySub()

        Dim BaseColorCont As New BaseColorComp(MainBgColor, "render")
        BaseColor = BaseColorCont.BaseColorPro
        BaseMiddleColor = BaseColorCont.BaseMiddleColorPro
        BaseMiddleColor2 = BaseColorCont.BaseMiddleColor2Pro
        BaseLightColor = BaseColorCont.BaseLightColorPro

        Dim colorGraphic As Graphics = Me.CreateGraphics
        ' Scale factors are measured against 96 DPI: at 144 DPI each becomes 1.5.
        perDPIX = colorGraphic.DpiX / 96
        perDPIY = colorGraphic.DpiY / 96
        colorGraphic.Dispose()

        'フォルダリンクを保存するフォルダ名を作る
        linkFolder = TRZR_Path & "FileLinkFolder\"

        'ダイアログ（モーダル）を開く
        Me.ShowDialog()

    End Sub

    Private Sub frmLinkSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'このフォームのコントロールの色を一括設定する
        Dim DC As New DarkMode
        DC.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        DC.DarkMode_DataGridView_Sub(DarkMode, Me.DataGridView1, BaseMiddleColor, BaseMiddleColor2)

        DataGridView1.EnableHeadersVisualStyles = False
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2
        ' Row height scales with DPI: at a factor of 1.5, rows are 36 pixels high.
        DataGridView1.RowTemplate.Height = 24 * perDPIY

        ToolTip1.SetToolTip(Me.TextBox1, "リンクの見出しまたはリンク先のパスに含まれる文字列")
        ToolTip1.SetToolTip(Me.DataGridView1, "ダブルクリックでリンク先を開く")
    End Sub

    Private Sub frmLinkSearch_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim GradationCont As New Gradation
        GradationCont.ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 3)
    End Sub

    Private Sub SearchBtn_Click(sender As Object, e As EventArgs) Handles SearchBtn.Click
        DataGridView1.Rows.Clear()
        Label2.Text = ""
        If TextBox1.Text = "" Then
            MsgBox("検索する文字列を入力して下さい", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If
        ' A missing link folder gives the same message as a search with no hits.
        If IO.Directory.Exists(linkFolder) = False Then
            Label2.Text = "該当するリンク情報は見つかりませんでした"
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim files() As String = IO.Directory.GetFiles(linkFolder, "*.txt")
        ' File names are yyyyMMdd, so sorting by name puts the results in date order.
        Array.Sort(files)
        For Each FILE As String In files
            Dim fileNameStr As String = IO.Path.GetFileNameWithoutExtension(FILE)
            ' Names shorter than eight characters are skipped, because the date column below takes
            ' the first eight characters with Substring.
            If fileNameStr.Length < 8 Then Continue For
            Dim sr As New System.IO.StreamReader(FILE, System.Text.Encoding.GetEncoding("Shift_JIS"))
            While sr.Peek() <> -1
                Dim word() As String = Split(sr.ReadLine, vbTab) 'タブで区切って1行を取り出す
                If word.GetUpperBound(0) < 2 Then Continue While
                ' Matching ignores case and looks at the heading or the path only. The kind field
                ' is not searched.
                If InStr(word(1), TextBox1.Text, CompareMethod.Text) > 0 OrElse InStr(word(2), TextBox1.Text, CompareMethod.Text) > 0 Then
                    ' The grid columns are date, kind, heading and path. A name of the form
                    ' yyyyMMdd is shown as yyyy/MM/dd.
                    DataGridView1.Rows.Add(fileNameStr.Substring(0, 4) & "/" & fileNameStr.Substring(4, 2) & "/" & fileNameStr.Substring(6, 2), word(0), word(1), word(2))
                End If
            End While
            sr.Close()
        Next
        Cursor.Current = Cursors.Default

        ' ClearSelection removes the default selection of the first row.
        DataGridView1.ClearSelection()
        If DataGridView1.RowCount > 0 Then
            Label2.Text = "該当するリンク情報は、" & DataGridView1.RowCount & "件です"
        Else
            Label2.Text = "該当するリンク情報は見つかりませんでした"
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        '列ヘッダーのクリックは無視する
        If e.RowIndex < 0 Then Exit Sub
        Dim FileLinkClickSub As New clsFileLinkClick
        ' Column 3 holds the path. Tab index 0 is passed, so a diary link opens with page 0.
        FileLinkClickSub.FileLinkClick(DataGridView1(3, e.RowIndex).Value, 0, Me)
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
