Imports System.IO
Imports TALNOREL_ClassLibrary

''' <summary>
''' 徒然マネー（財布毎のタブに、指定日の前後の入出金を一覧・入力する）。
''' 一日分のファイル：MoneyFolderPath\wallet(N)\yyyyMM\yyyyMMdd.dat（1行＝分類ID TAB 入出金理由 TAB 収入 TAB 支出 TAB 摘要、LF区切り）
''' </summary>
Public Class Form1
    ''' <summary>財布毎の一覧（TabControl1 のタブと同じ並び）</summary>
    Friend MoneyGrid() As DataGridView
    ''' <summary>CatComboBox の並びの分類ID</summary>
    Private CatKeys As New List(Of String)

    ''' <summary>
    ''' CDate throws when pDate is not a date it can parse.
    ''' </summary>
    Public Sub New(ByVal pDate As String)
        InitializeComponent()
        cmdToday = CDate(pDate)
        ' 呼び出し元は New の後すぐに Dispose するので、ここでモーダル表示する
        ShowDialog()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' RegistryGetSub runs before the paths and colours below are derived from the values it
        ' leaves.
        frm1 = Me
        Tojitsu = cmdToday
        RegistryGetSub()
        ' The stored text is converted to Boolean implicitly; the default "False" gives False.
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        Dim Bc As New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
        With CreateGraphics()
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        CustomRendererSetSub()

        ' The file paths have to be set before the two XML initialisers run.
        MoneyFolderPath = TRZR_Path & "MoneyFolder"
        MoneyCatXmlFile = TRZR_Path & "MoneyCatXmlFile.xml"
        WalletXmlFile = TRZR_Path & "WalletXmlFile.xml"
        MoneyCatXmlInitializeSub()
        WalletXmlInitializeSub()

        ' 財布の名前（財布Xml の 財布名 の並び）
        Dim names As Xml.XmlNodeList = xmlDoc2.SelectNodes("//財布名")
        ' The number of wallet-name nodes sets the number of tabs and grids; with none, both
        ' arrays become empty and no tab is added.
        WalletSu = names.Count
        ReDim WalletNameTbl(WalletSu - 1)
        ReDim MoneyGrid(WalletSu - 1)
        For ii As Integer = 0 To WalletSu - 1
            WalletNameTbl(ii) = names(ii).InnerText
            Dim tp As New TabPage(WalletNameTbl(ii))
            ' The grids are read-only; rows are changed only through the input fields and the Add,
            ' Update and Delete buttons.
            MoneyGrid(ii) = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                   .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}
            MoneyGrid(ii).ColumnCount = 5
            Dim hd() As String = {"日付", "科目－入出金理由", "収入", "支出", "摘要"}
            For c As Integer = 0 To 4
                MoneyGrid(ii).Columns(c).HeaderText = hd(c)
                MoneyGrid(ii).Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            MoneyGrid(ii).Columns(1).Width = 200
            MoneyGrid(ii).Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MoneyGrid(ii).Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MoneyGrid(ii).Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' All grids share one handler, which finds its grid through sender.
            AddHandler MoneyGrid(ii).SelectionChanged, AddressOf MoneyGrid_SelectionChanged
            tp.Controls.Add(MoneyGrid(ii))
            TabControl1.TabPages.Add(tp)
        Next
        ' The guard keeps a stored wallet number beyond the current wallets from selecting a
        ' missing tab.
        If FirstWallet < WalletSu Then TabControl1.SelectedIndex = FirstWallet

        Dim dm As New DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        ' The date and the category list are set before the first list is built.
        DateTimePicker1.Value = Tojitsu
        CatComboSetSub()
        MoneyListSub()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RegistrySaveSub()
    End Sub

    ''' <summary>
    ''' 入出金理由（親key のある分類）を「科目－理由」で並べる
    ''' </summary>
    Private Sub CatComboSetSub()
        ' CatKeys is rebuilt alongside the items, so an item index always gives the matching
        ' category key.
        CatComboBox.Items.Clear()
        CatKeys.Clear()
        For Each nd As Xml.XmlElement In xmlRoot.ChildNodes
            ' Only categories with a parent key are reasons; for example a reason "昼食" whose
            ' parent category is "食費" becomes "食費－昼食".
            If nd.GetAttribute("親key") <> "" Then
                Dim oya As Xml.XmlNode = xmlDoc.SelectSingleNode("//分類[@key='" & nd.GetAttribute("親key") & "']")
                CatComboBox.Items.Add(IIf(oya Is Nothing, "？科目が不明", oya?.InnerText) & "－" & nd.InnerText)
                CatKeys.Add(nd.GetAttribute("key"))
            End If
        Next
    End Sub

    Private Function DayFile(ByVal d As Date) As String
        ' The wallet folder number is the tab index plus 1, so the first tab reads wallet1, then a
        ' yyyyMM folder and a yyyyMMdd.dat file, and each date has its own file.
        Return MoneyFolderPath & "\wallet" & (TabControl1.SelectedIndex + 1).ToString & "\" & d.ToString("yyyyMM") & "\" & d.ToString("yyyyMMdd") & ".dat"
    End Function

    ''' <summary>
    ''' 選択中の財布の、当日の前 MoneyNisu1 日から後 MoneyNisu2 日までの入出金を一覧にする
    ''' </summary>
    Private Sub MoneyListSub()
        If TabControl1.SelectedIndex < 0 Then Exit Sub
        Dim grid As DataGridView = MoneyGrid(TabControl1.SelectedIndex)
        grid.Rows.Clear()
        Dim inSum As Long = 0, outSum As Long = 0
        ' The range counts both ends and today, for example MoneyNisu1 = 3 and MoneyNisu2 = 3
        ' reads 7 day files.
        For n As Integer = -MoneyNisu1 To MoneyNisu2
            Dim d As Date = Tojitsu.AddDays(n)
            Dim data As String = ""
            cryptSub(DayFile(d), data)
            For Each ln As String In data.Split(vbLf)
                Dim w() As String = ln.Split(vbTab)
                ' Only lines with exactly five tab-separated fields are listed; the empty piece
                ' after the last LF and any malformed line are skipped.
                If w.GetUpperBound(0) <> 4 Then Continue For
                ' The date column comes from the loop, not from the file, and the category ID w(0)
                ' is not shown.
                Dim r As Integer = grid.Rows.Add(d.ToString("yyyy/MM/dd"), w(1), w(2), w(3), w(4))
                ' The raw line in Tag is what Update and Delete search the day file for, and what
                ' fills the input fields.
                grid.Rows(r).Tag = ln
                ' Val gives 0 for an empty amount, so a line with only an expense adds nothing to
                ' income.
                inSum += Val(w(2))
                outSum += Val(w(3))
            Next
        Next
        Label1.Text = WalletNameTbl(TabControl1.SelectedIndex) & "　" & Tojitsu.AddDays(-MoneyNisu1).ToString("yyyy/MM/dd") & "～" &
                      Tojitsu.AddDays(MoneyNisu2).ToString("yyyy/MM/dd") & "　収入 " & inSum.ToString("#,0") & " 円　支出 " & outSum.ToString("#,0") & " 円"
        ' Clearing the selection leaves the input fields unchanged after a rebuild.
        grid.ClearSelection()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        MoneyListSub()
    End Sub

    Private Sub MoneyGrid_SelectionChanged(sender As Object, e As EventArgs)
        Dim grid As DataGridView = sender
        ' 一覧の作成中（Tag が未設定の行）は入力欄に写さない
        If grid.SelectedRows.Count = 0 OrElse grid.SelectedRows(0).Tag Is Nothing Then Exit Sub
        Dim w() As String = CStr(grid.SelectedRows(0).Tag).Split(vbTab)
        DateTimePicker1.Value = CDate(grid.SelectedRows(0).Cells(0).Value)
        ' A category key that is no longer in the list gives -1, which clears the combo box, so
        ' InputLineFunction then refuses the entry.
        CatComboBox.SelectedIndex = CatKeys.IndexOf(w(0))
        InTextBox.Text = w(2)
        OutTextBox.Text = w(3)
        BikoTextBox.Text = w(4)
    End Sub

    ''' <summary>
    ''' 入力欄の1行（入力に誤りがあれば Nothing）
    ''' </summary>
    Private Function InputLineFunction() As String
        If CatComboBox.SelectedIndex < 0 Then
            MsgBox("入出金理由を選択して下さい。", MsgBoxStyle.Exclamation, "徒然マネー")
            Return Nothing
        End If
        For Each tb As TextBox In {InTextBox, OutTextBox}
            ' Empty amounts are allowed and commas are dropped, so "1,200" passes, but a value
            ' beyond the Integer range fails TryParse.
            If tb.Text.Trim <> "" AndAlso Not Integer.TryParse(tb.Text.Trim.Replace(",", ""), Nothing) Then
                MsgBox("金額は整数で入力して下さい。", MsgBoxStyle.Exclamation, "徒然マネー")
                tb.Focus()
                Return Nothing
            End If
        Next
        ' The second field stores the displayed "科目－理由" text; tabs and line breaks in the memo are
        ' replaced so one entry always stays one five-field line.
        Return CatKeys(CatComboBox.SelectedIndex) & vbTab & CatComboBox.Text & vbTab & InTextBox.Text.Trim.Replace(",", "") & vbTab &
               OutTextBox.Text.Trim.Replace(",", "") & vbTab & BikoTextBox.Text.Replace(vbTab, " ").Replace(vbLf, " ").Replace(vbCr, "")
    End Function

    ''' <summary>
    ''' 一日分のファイルの oldLine を newLine に置き換える（oldLine が Nothing なら追加、newLine が Nothing なら削除）
    ''' </summary>
    Private Sub DayDataUpdateSub(ByVal d As Date, ByVal oldLine As String, ByVal newLine As String)
        Dim fName As String = DayFile(d)
        Dim data As String = ""
        cryptSub(fName, data)
        ' Empty pieces are dropped, so the trailing LF never becomes a blank line.
        Dim lines As List(Of String) = data.Split(vbLf).Where(Function(s) s <> "").ToList
        ' IndexOf matches the whole line and takes the first match, so of two identical entries
        ' only the first is replaced or removed.
        Dim idx As Integer = IIf(oldLine Is Nothing, -1, lines.IndexOf(oldLine))
        If idx >= 0 Then lines.RemoveAt(idx)
        ' A replacement goes back to the old position, so the day's order is kept; with no match
        ' it is added at the end.
        If newLine IsNot Nothing Then lines.Insert(IIf(idx >= 0, idx, lines.Count), newLine)
        Directory.CreateDirectory(Path.GetDirectoryName(fName))
        ' Every line is written followed by LF, and removing the last entry writes an empty file.
        encryptSub(String.Concat(lines.Select(Function(s) s & vbLf)), fName)
        ' The change is flagged and the list is rebuilt at once, so the grid shows the file as
        ' written.
        updateFlag = True
        MoneyListSub()
    End Sub

    Private Sub AddBtn_Click(sender As Object, e As EventArgs) Handles AddBtn.Click
        Dim ln As String = InputLineFunction()
        If ln Is Nothing Then Exit Sub
        DayDataUpdateSub(DateTimePicker1.Value.Date, Nothing, ln)
    End Sub

    Private Sub UpdateBtn_Click(sender As Object, e As EventArgs) Handles UpdateBtn.Click
        Dim grid As DataGridView = MoneyGrid(TabControl1.SelectedIndex)
        If grid.SelectedRows.Count = 0 Then Exit Sub
        Dim ln As String = InputLineFunction()
        If ln Is Nothing Then Exit Sub
        Dim oldDate As Date = CDate(grid.SelectedRows(0).Cells(0).Value)
        Dim oldLine As String = grid.SelectedRows(0).Tag
        ' When the date is unchanged the entry is replaced in place and keeps its position in the
        ' day file.
        If oldDate = DateTimePicker1.Value.Date Then
            DayDataUpdateSub(oldDate, oldLine, ln)
        Else
            ' 日付を変えた時は元の日から消して新しい日に追加する
            DayDataUpdateSub(oldDate, oldLine, Nothing)
            ' The old day's file is written first, then the entry is added at the end of the new
            ' day's file.
            DayDataUpdateSub(DateTimePicker1.Value.Date, Nothing, ln)
        End If
    End Sub

    Private Sub DeleteBtn_Click(sender As Object, e As EventArgs) Handles DeleteBtn.Click
        Dim grid As DataGridView = MoneyGrid(TabControl1.SelectedIndex)
        If grid.SelectedRows.Count = 0 Then Exit Sub
        If MsgBox("選択した入出金を削除します。よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "徒然マネー") = MsgBoxResult.No Then Exit Sub
        ' The row's date picks the day file and its Tag gives the exact line to remove.
        DayDataUpdateSub(CDate(grid.SelectedRows(0).Cells(0).Value), grid.SelectedRows(0).Tag, Nothing)
    End Sub

    Private Sub tsBunrui_Click(sender As Object, e As EventArgs) Handles tsBunrui.Click
        Dim fb As New frmBunruiConversion
        fb.ShowDialog()
        fb.Dispose()
        ' Categories may have changed in the dialog, so the combo box and key list are rebuilt
        ' before the grid.
        CatComboSetSub()
        MoneyListSub()
    End Sub

    Private Sub tsCatMainte_Click(sender As Object, e As EventArgs) Handles tsCatMainte.Click
        Dim fb As New frmCatMainte
        fb.ShowDialog()
        fb.Dispose()
        CatComboSetSub()
        MoneyListSub()
    End Sub

    Private Sub tsExport_Click(sender As Object, e As EventArgs) Handles tsExport.Click
        Dim fb As New frmExport
        fb.ShowDialog()
        fb.Dispose()
    End Sub

    Private Sub tsConfig_Click(sender As Object, e As EventArgs) Handles tsConfig.Click
        Dim fb As New frmConfiguration
        fb.ShowDialog()
        fb.Dispose()
        ' The list is rebuilt after the settings dialog closes.
        MoneyListSub()
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Close()
    End Sub
End Class
