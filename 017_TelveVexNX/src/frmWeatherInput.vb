Imports System.IO
Imports System.Text
Imports TALNOREL_ClassLibrary

''' <summary>
''' 気象状況の入力（午前６時から午後９時まで３時間毎の天気・風・気温、最高・最低気温、コメント）
''' </summary>
Public Class frmWeatherInput
    Private pTStrip3Loc As Point
    Private pPos As Integer
    Private CurDate As Date
    ''' <summary>
    ''' The two-digit hours are the first field of the file lines; an hour's index here also selects
    ''' its row in TenkiBox, KazeBox and KionBox.
    ''' </summary>
    Friend ReadOnly Jikoku() As String = {"06", "09", "12", "15", "18", "21"}
    Friend TenkiBox(5) As ComboBox
    Friend KazeBox(5) As ComboBox
    ''' <summary>0～5：各時刻の気温、6：最高気温、7：最低気温</summary>
    Friend KionBox(7) As TextBox
    Friend CommentBox As TextBox
    Private fmHelp As frmHelp1

    Public Sub New(ByVal TStrip3Loc As Point, ByVal pos As Integer)
        InitializeComponent()
        pTStrip3Loc = TStrip3Loc
        pPos = pos
    End Sub

    Public WriteOnly Property cmdTodayPro As String
        Set(ByVal value As String)
            CurDate = CDate(value)
        End Set
    End Property

    Private Sub frmWeatherInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CommonInitializeSub(Me)
        ToolStripDialogLocationSub(Me, pTStrip3Loc, pPos)
        fmWeatherInput = Me
        ' Reset here so the first click on a temperature box opens the selection window even if an
        ' earlier instance left the flag True.
        InputWinOpen = False
        Label1.Text = CurDate.ToString("yyyy年M月d日(ddd)")

        ' The leading "" entries allow a row to have no weather or wind; DropDownList limits the
        ' boxes to these values.
        Dim tenki() As String = {"", "快晴", "晴れ", "薄曇り", "曇り", "霧", "小雨", "雨", "大雨", "雷雨", "みぞれ", "雪", "大雪"}
        Dim kaze() As String = {"", "無風", "北", "北東", "東", "南東", "南", "南西", "西", "北西", "強風"}
        Controls.Add(New Label With {.Text = "時刻　　　天気　　　　　 風　　　　　　 気温(℃)", .Location = New Point(10, 60), .Size = New Size(400, 20)})
        For ii As Integer = 0 To 5
            ' CInt("06") is 6, so the label reads "6時".
            Controls.Add(New Label With {.Text = CInt(Jikoku(ii)).ToString & "時", .Location = New Point(10, 88 + ii * 30), .Size = New Size(50, 24)})
            TenkiBox(ii) = New ComboBox With {.Location = New Point(60, 84 + ii * 30), .Size = New Size(110, 24), .DropDownStyle = ComboBoxStyle.DropDownList}
            KazeBox(ii) = New ComboBox With {.Location = New Point(180, 84 + ii * 30), .Size = New Size(110, 24), .DropDownStyle = ComboBoxStyle.DropDownList}
            TenkiBox(ii).Items.AddRange(tenki)
            KazeBox(ii).Items.AddRange(kaze)
            KionBox(ii) = New TextBox With {.Location = New Point(300, 84 + ii * 30), .Size = New Size(70, 24)}
            Controls.AddRange({TenkiBox(ii), KazeBox(ii), KionBox(ii)})
        Next
        Controls.Add(New Label With {.Text = "最高気温", .Location = New Point(10, 272), .Size = New Size(70, 24)})
        KionBox(6) = New TextBox With {.Location = New Point(80, 268), .Size = New Size(70, 24)}
        Controls.Add(New Label With {.Text = "最低気温", .Location = New Point(180, 272), .Size = New Size(70, 24)})
        KionBox(7) = New TextBox With {.Location = New Point(250, 268), .Size = New Size(70, 24)}
        Controls.Add(New Label With {.Text = "コメント", .Location = New Point(10, 306), .Size = New Size(70, 24)})
        CommentBox = New TextBox With {.Location = New Point(80, 302), .Size = New Size(340, 24)}
        Controls.AddRange({KionBox(6), KionBox(7), CommentBox})
        ' All eight boxes, including the maximum and minimum, share one click handler, which finds
        ' the box from sender.
        For ii As Integer = 0 To 7
            AddHandler KionBox(ii).MouseClick, AddressOf KionBox_MouseClick
        Next

        Dim dm As New DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        DataReadSub()
    End Sub

    Private Sub DataReadSub()
        Dim fName As String = cWeatherFileFunction(CurDate)
        ' With no file, the boxes stay blank for a new entry.
        If Not File.Exists(fName) Then Exit Sub
        For Each ln As String In File.ReadAllLines(fName, Encoding.GetEncoding("Shift_JIS"))
            ' A line "09 TAB 晴れ TAB 北 TAB 12.5" gives idx 1 and needs four fields; MAX, MIN and
            ' COMMENT lines need two, and other lines are ignored.
            Dim w() As String = ln.Split(vbTab)
            Dim idx As Integer = Array.IndexOf(Jikoku, w(0))
            If idx >= 0 AndAlso w.Length >= 4 Then
                ' Setting SelectedItem to text not in the list leaves the box's selection
                ' unchanged.
                TenkiBox(idx).SelectedItem = w(1)
                KazeBox(idx).SelectedItem = w(2)
                KionBox(idx).Text = w(3)
            ElseIf w.Length >= 2 Then
                Select Case w(0)
                    Case "MAX" : KionBox(6).Text = w(1)
                    Case "MIN" : KionBox(7).Text = w(1)
                    Case "COMMENT" : CommentBox.Text = w(1)
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' 気温欄のクリックで気温選択ウィンドウを開く（範囲は季節毎の環境設定 splWeather\KionLHLimit）
    ''' </summary>
    Private Sub KionBox_MouseClick(sender As Object, e As MouseEventArgs)
        If InputWinOpen Then Exit Sub
        ' The default holds four lower/upper pairs, one per season, read at season * 2 and season
        ' * 2 + 1.
        Dim s() As String = Split(GetSetting("TorbeRa.NP", "splWeather", "KionLHLimit", "-30/50/-30/50/-30/50/-30/50"), "/")
        ' 3～5月：春、6～8月：夏、9～11月：秋、12～2月：冬
        Dim season As Integer = Choose(CurDate.Month, 3, 3, 0, 0, 0, 1, 1, 1, 2, 2, 2, 3)
        ' CSng first lets a stored limit with decimals be read; CInt then rounds it to a whole
        ' degree.
        kionLLimit = CInt(CSng(s(season * 2)))
        kionULimit = CInt(CSng(s(season * 2 + 1)))
        ' Only the minimum box (index 7) gets ascending order; all other boxes get descending
        ' order.
        Order = IIf(Array.IndexOf(KionBox, sender) = 7, 0, 1)
        KionTextBox = CType(sender, TextBox)
        ' The screen point at the box's lower-left corner, just below the box.
        pLocation2 = KionTextBox.PointToScreen(New Point(0, KionTextBox.Height))
        ' The flag and the disabled toolbar block another click or a save while the selection
        ' window is open.
        InputWinOpen = True
        ToolStrip1.Enabled = False
        Dim fk As New FrmKionSelect
        fk.Show(Me)
    End Sub

    Private Sub tsSave_Click(sender As Object, e As EventArgs) Handles tsSave.Click
        Dim lines As New List(Of String)
        For ii As Integer = 0 To 7
            ' All eight boxes are checked before anything is written, so a bad value leaves the
            ' existing file unchanged.
            If KionBox(ii).Text.Trim <> "" AndAlso Not IsNumeric(KionBox(ii).Text.Trim) Then
                MsgBox("気温には数値を入力して下さい。", MsgBoxStyle.Exclamation)
                KionBox(ii).Focus()
                Exit Sub
            End If
        Next
        For ii As Integer = 0 To 5
            ' A time row is written if any of its three values is set; the line always has four
            ' tab-separated fields, blanks included, which DataReadSub requires.
            If TenkiBox(ii).Text <> "" OrElse KazeBox(ii).Text <> "" OrElse KionBox(ii).Text.Trim <> "" Then
                lines.Add(Jikoku(ii) & vbTab & TenkiBox(ii).Text & vbTab & KazeBox(ii).Text & vbTab & KionBox(ii).Text.Trim)
            End If
        Next
        If KionBox(6).Text.Trim <> "" Then lines.Add("MAX" & vbTab & KionBox(6).Text.Trim)
        If KionBox(7).Text.Trim <> "" Then lines.Add("MIN" & vbTab & KionBox(7).Text.Trim)
        ' Tabs become spaces so the comment stays one field when DataReadSub splits on tabs.
        If CommentBox.Text.Trim <> "" Then lines.Add("COMMENT" & vbTab & CommentBox.Text.Trim.Replace(vbTab, " "))
        Dim fName As String = cWeatherFileFunction(CurDate)
        Directory.CreateDirectory(Path.GetDirectoryName(fName))
        ' With nothing entered, the file is deleted rather than left empty; Delete raises no error
        ' if it is missing.
        If lines.Count = 0 Then
            File.Delete(fName)
        Else
            File.WriteAllLines(fName, lines, Encoding.GetEncoding("Shift_JIS"))
        End If
        Close()
    End Sub

    Private Sub tsDelete_Click(sender As Object, e As EventArgs) Handles tsDelete.Click
        ' Answering No leaves the file as it was.
        If MsgBox("この日の気象状況を削除します。よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        File.Delete(cWeatherFileFunction(CurDate))
        Close()
    End Sub

    Private Sub tsExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click
        Close()
    End Sub

    Private Sub tsHelp_MouseEnter(sender As Object, e As EventArgs) Handles tsHelp.MouseEnter
        fmHelp = New frmHelp1
        fmHelp.syoriLink = 1
        fmHelp.Show(Me)
    End Sub

    Private Sub tsHelp_MouseLeave(sender As Object, e As EventArgs) Handles tsHelp.MouseLeave
        If fmHelp IsNot Nothing Then fmHelp.Dispose()
        fmHelp = Nothing
    End Sub
End Class
