Imports TALNOREL_ClassLibrary

''' <summary>
''' 健康の記録の入力（一日分。HealthFolder\yyyyMMdd.dat：%%%===01 CSV、%%%===03 服用薬、%%%===05 体調・生活状況）
''' </summary>
Public Class frmHealthInput
    ''' <summary>
    ''' Saved by the constructor and used in the Load handler to place the form beside the toolbar
    ''' button.
    ''' </summary>
    Private pTStrip3Loc As Point
    Private pPos As Integer
    ''' <summary>
    ''' Must be set through cmdTodayPro before the form loads; CDate throws for text it cannot parse
    ''' as a date.
    ''' </summary>
    Private CurDate As Date
    ''' <summary>CSVの日付の後の10項目：時刻、最高血圧、最低血圧、脈拍、体重、体脂肪率、体温、汎用項目１～３</summary>
    Friend DataBox(9) As ComboBox
    Friend DrugBox As ComboBox
    Friend ConditionBox As ComboBox
    ''' <summary>
    ''' Exists only while the mouse is over HelpLabel; a new window is created on each entry and
    ''' disposed on leave.
    ''' </summary>
    Private fmHelp As frmHelp2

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

    Private Sub frmHealthInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This call must come first: ToolStripDialogLocationSub uses perDPIX, and
        ' HealthReadFunction builds its path from TRZR_Path.
        CommonInitializeSub(Me)
        ToolStripDialogLocationSub(Me, pTStrip3Loc, pPos)
        Label1.Text = CurDate.ToString("yyyy年M月d日(ddd)")

        Dim caption() As String = {"測定時刻", "最高血圧", "最低血圧", "脈拍", "体重(kg)", "体脂肪率(%)", "体温(℃)", "", "", ""}
        For ii As Integer = 0 To 2
            ' 汎用項目の名称（環境設定：TorbeRa.NP\health\healthName1～3 ＝ 名称/コメント）
            caption(7 + ii) = Split(GetSetting("TorbeRa.NP", "health", "healthName" & (ii + 1).ToString, "/") & "/", "/")(0)
            If caption(7 + ii) = "" Then caption(7 + ii) = "汎用項目" & (ii + 1).ToString
        Next
        For ii As Integer = 0 To 9
            ' Each label is added just before its box, so the control just before a box is its
            ' label; okBtn_Click relies on this order to name the field in its error message.
            Controls.Add(New Label With {.Text = caption(ii), .Location = New Point(10, 44 + ii * 30), .Size = New Size(130, 24)})
            DataBox(ii) = New ComboBox With {.Location = New Point(150, 40 + ii * 30), .Size = New Size(120, 24), .DropDownStyle = ComboBoxStyle.DropDown}
            Controls.Add(DataBox(ii))
        Next
        For t As Integer = 0 To 47
            ' 48 half-hour entries: t \ 2 gives the hour and odd t gives ":30", e.g. t = 19 gives
            ' "09:30".
            DataBox(0).Items.Add(Format(t \ 2, "00") & ":" & IIf(t Mod 2 = 0, "00", "30"))
        Next
        ' The lists are only suggestions; DropDown style lets the user type other values, which
        ' okBtn_Click checks. The three general items get no list.
        ItemsSetSub(DataBox(1), 80, 220, 1, "0")
        ItemsSetSub(DataBox(2), 40, 150, 1, "0")
        ItemsSetSub(DataBox(3), 40, 150, 1, "0")
        ItemsSetSub(DataBox(4), 30, 120, 0.1, "0.0")
        ItemsSetSub(DataBox(5), 5, 50, 0.1, "0.0")
        ItemsSetSub(DataBox(6), 35, 42, 0.1, "0.0")

        Controls.Add(New Label With {.Text = "服用薬", .Location = New Point(10, 344), .Size = New Size(130, 24)})
        DrugBox = New ComboBox With {.Location = New Point(150, 340), .Size = New Size(270, 24)}
        Controls.Add(New Label With {.Text = "体調・生活状況", .Location = New Point(10, 374), .Size = New Size(130, 24)})
        ConditionBox = New ComboBox With {.Location = New Point(150, 370), .Size = New Size(270, 24)}
        Controls.Add(DrugBox)
        Controls.Add(ConditionBox)
        ' 事前登録の文字列（環境設定：TorbeRa.NP\health\healthDrug, healthCondition ＝ "/" 区切り）
        For Each s As String In Split(GetSetting("TorbeRa.NP", "health", "healthDrug", "////"), "/")
            If s <> "" Then DrugBox.Items.Add(s)
        Next
        For Each s As String In Split(GetSetting("TorbeRa.NP", "health", "healthCondition", "/////"), "/")
            If s <> "" Then ConditionBox.Items.Add(s)
        Next

        Dim dm As New DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        DataDispSub(HealthReadFunction(CurDate))
    End Sub

    Private Sub ItemsSetSub(ByVal cb As ComboBox, ByVal lo As Single, ByVal hi As Single, ByVal stp As Single, ByVal fmt As String)
        ' The item count is (hi - lo) / stp rounded, plus one: 35 to 42 in steps of 0.1 gives 71
        ' items, "35.0" to "42.0", and the format hides Single rounding errors.
        For v As Integer = 0 To CInt((hi - lo) / stp)
            cb.Items.Add((lo + v * stp).ToString(fmt))
        Next
    End Sub

    ''' <summary>
    ''' 記録の平文を画面に表示
    ''' </summary>
    Private Sub DataDispSub(ByVal healthText As String)
        Dim sect As String = ""
        ' Splits only on CRLF, matching how okBtn_Click joins the sections; a marker line switches
        ' the section, and lines before the first marker are ignored.
        For Each ln As String In healthText.Split(New String() {vbCrLf}, StringSplitOptions.None)
            If ln.StartsWith("%%%===") Then
                sect = ln
                Continue For
            End If
            Select Case sect
                Case "%%%===01"
                    Dim w() As String = ln.Split(",")
                    ' w(0) is the date, so fields start at w(1); the bound Min(9, count - 2) fills
                    ' only the boxes present, e.g. "date,07:00,120" sets boxes 0 and 1, and an
                    ' empty line sets none.
                    For ii As Integer = 0 To Math.Min(9, w.GetUpperBound(0) - 1)
                        DataBox(ii).Text = w(ii + 1)
                    Next
                Case "%%%===03"
                    ' Every line in this section overwrites the box, so the last line wins.
                    DrugBox.Text = ln
                Case "%%%===05"
                    ConditionBox.Text = ln
            End Select
        Next
    End Sub

    Private Sub prevBtn_Click(sender As Object, e As EventArgs) Handles prevBtn.Click
        ' 前回（この日より前で最も新しい記録）の入力データ
        Dim folder As String = TRZR_Path & "HealthFolder\"
        If Not IO.Directory.Exists(folder) Then Exit Sub
        Dim prev As String = ""
        For Each f As String In IO.Directory.GetFiles(folder, "*.dat")
            Dim nm As String = IO.Path.GetFileNameWithoutExtension(f)
            ' yyyyMMdd names sort as strings in date order, so the largest name below the current
            ' day is the most recent earlier record.
            If nm < CurDate.ToString("yyyyMMdd") AndAlso nm > prev Then prev = nm
        Next
        If prev = "" Then
            MsgBox("前回の入力データがありません。", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Only shows that record's values in the boxes; pressing OK saves them under CurDate.
        DataDispSub(HealthReadFunction(Date.ParseExact(prev, "yyyyMMdd", Nothing)))
    End Sub

    Private Sub okBtn_Click(sender As Object, e As EventArgs) Handles okBtn.Click
        ' The date comes first, then ten comma-prefixed values, so the line always has eleven
        ' fields, even when some are empty, matching the w(ii + 1) offset in DataDispSub.
        Dim csv As String = CurDate.ToString("yyyy/MM/dd")
        Dim anyData As Boolean = False
        For ii As Integer = 0 To 9
            Dim v As String = DataBox(ii).Text.Trim
            ' 時刻以外は数値項目
            If ii > 0 AndAlso v <> "" AndAlso Not IsNumeric(v) Then
                ' Controls(index - 1) is the label added just before this box in the Load handler.
                MsgBox(CType(Controls(Controls.IndexOf(DataBox(ii)) - 1), Label).Text & "には数値を入力して下さい。", MsgBoxStyle.Exclamation)
                DataBox(ii).Focus()
                Exit Sub
            End If
            anyData = anyData OrElse v <> ""
            csv = csv & "," & v
        Next
        Dim drug As String = DrugBox.Text.Trim.Replace(",", ".")
        Dim condition As String = ConditionBox.Text.Trim.Replace(",", ".")
        ' 何も入力が無い日はファイルを作らない（既存の記録は削除）
        If anyData OrElse drug <> "" OrElse condition <> "" Then
            ' Writes the three sections in the order DataDispSub expects, each marker followed by
            ' one line.
            HealthWriteSub(CurDate, "%%%===01" & vbCrLf & csv & vbCrLf & "%%%===03" & vbCrLf & drug & vbCrLf & "%%%===05" & vbCrLf & condition)
        Else
            ' Passing "" makes HealthWriteSub delete any existing record for the day and write
            ' nothing.
            HealthWriteSub(CurDate, "")
        End If
        Close()
    End Sub

    Private Sub HelpLabel_MouseEnter(sender As Object, e As EventArgs) Handles HelpLabel.MouseEnter
        fmHelp = New frmHelp2
        fmHelp.syoriLink = 7
        fmHelp.Show(Me)
    End Sub

    Private Sub HelpLabel_MouseLeave(sender As Object, e As EventArgs) Handles HelpLabel.MouseLeave
        If fmHelp IsNot Nothing Then fmHelp.Dispose()
        fmHelp = Nothing
    End Sub
End Class
