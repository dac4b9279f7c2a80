Imports TALNOREL_ClassLibrary

''' <summary>
''' 一日分の記念日・行事予定の入力（５件まで。テキストと文字色）
''' </summary>
Public Class frmInput
    ''' <summary>
    ''' Month and day are set through the write-only Tuki and Hi properties before the form loads;
    ''' Load and MMDD both rely on them.
    ''' </summary>
    Private TukiSave As Integer
    Private HiSave As Integer
    Private InputBox(4) As TextBox
    Private ColorBtn(4) As Button

    Public WriteOnly Property Tuki As Integer
        Set(ByVal value As Integer)
            TukiSave = value
        End Set
    End Property

    Public WriteOnly Property Hi As String
        Set(ByVal value As String)
            ' The day arrives as a string and is stored as an integer, so MMDD can zero-pad it.
            HiSave = CInt(value)
        End Set
    End Property

    Private Sub frmInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = TukiSave.ToString & "月" & HiSave.ToString & "日"
        For ii As Integer = 0 To 4
            ' Builds five text box and colour button pairs, 30 px apart. Tab indexes 0,1,2,…
            ' interleave them, so Tab moves from a text to its colour button and then to the next
            ' text.
            InputBox(ii) = New TextBox With {.Location = New Point(12, 60 + ii * 30), .Size = New Size(250, 24), .TabIndex = ii * 2}
            ColorBtn(ii) = New Button With {.Location = New Point(268, 59 + ii * 30), .Size = New Size(74, 26), .Text = "色", .TabIndex = ii * 2 + 1}
            AddHandler ColorBtn(ii).Click, AddressOf ColorBtn_Click
            Controls.Add(InputBox(ii))
            Controls.Add(ColorBtn(ii))
            InputBox(ii).ForeColor = IIf(DarkMode, Color.White, Color.Black)
        Next

        Dim dm As New DarkMode
        dm.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        ' Shows at most the first five stored texts; any beyond index 4 are not loaded.
        XmlReadSub(MMDD())
        If TextArray IsNot Nothing Then
            For ii As Integer = 0 To Math.Min(TextArray.GetUpperBound(0), 4)
                InputBox(ii).Text = TextArray(ii)
                ' A colour is applied only when the colour list has a non-empty entry at the same
                ' index. The stored Win32 value is turned back into a Color, and black is shown as
                ' white in dark mode so it stays readable.
                If ii <= ColorArray.GetUpperBound(0) AndAlso ColorArray(ii) <> "" Then
                    Dim c As Color = ColorTranslator.FromWin32(ColorArray(ii))
                    InputBox(ii).ForeColor = IIf(DarkMode AndAlso c = Color.Black, Color.White, c)
                End If
            Next
        End If
    End Sub

    Private Function MMDD() As String
        Return TukiSave.ToString("00") & "/" & HiSave.ToString("00")
    End Function

    Private Sub ColorBtn_Click(sender As Object, e As EventArgs)
        ' The shared handler finds its row from the sender's position in ColorBtn.
        Dim ii As Integer = Array.IndexOf(ColorBtn, sender)
        Using cd As New ColorDialog With {.Color = InputBox(ii).ForeColor}
            If cd.ShowDialog(Me) = DialogResult.OK Then InputBox(ii).ForeColor = cd.Color
        End Using
    End Sub

    Private Sub okBtn_Click(sender As Object, e As EventArgs) Handles okBtn.Click
        Dim texts As New List(Of String)
        Dim colors As New List(Of String)
        For ii As Integer = 0 To 4
            ' 区切り文字（カンマ・タブ）はテキストに使えない
            Dim t As String = InputBox(ii).Text.Replace(",", "、").Replace(vbTab, " ").Trim
            ' Blank boxes are skipped, so entries are compacted. For example, boxes 1 and 3 filled
            ' are saved as entries 0 and 1, with colours kept in step.
            If t <> "" Then
                texts.Add(t)
                ' ダークモードの白は黒として保存する（一覧・ドラッグと同じ規則）
                Dim c As Color = InputBox(ii).ForeColor
                ' Saved as the decimal Win32 value; for example, Color.Red becomes "255".
                colors.Add(ColorTranslator.ToWin32(IIf(DarkMode AndAlso c = Color.White, Color.Black, c)).ToString)
            End If
        Next
        ' With no texts the string is just a tab, which XmlWriteSub treats as deleting the date.
        XmlWriteSub(MMDD(), String.Join(",", texts) & vbTab & String.Join(",", colors))

        ' カレンダーの日付セルの色（祝日：緑、記念日：ピンク、両方：水色）
        Dim cell As DataGridViewCell = fmMain.DataGridView1(TukiSave - 1).Rows((HiSave - 1) \ 7).Cells((HiSave - 1) Mod 7)
        ' The holiday check uses the current year with this month and day.
        Dim holiday As Boolean = New KokuminSyukujitsu(Today.Year.ToString & "/" & MMDD()).SyukujitsuPro <> ""
        If texts.Count > 0 Then
            cell.Style.BackColor = IIf(holiday, Color.Aqua, Color.Pink)
        Else
            cell.Style.BackColor = IIf(holiday, Color.LightGreen, Color.Empty)
        End If
        ' Refreshes the all-dates list when it is open, then closes without a DialogResult.
        If fmAllList IsNot Nothing Then fmAllList.AllListEditSub()
        Close()
    End Sub
End Class
