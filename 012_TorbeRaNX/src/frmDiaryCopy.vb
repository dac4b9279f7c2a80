Namespace TorbeRa.NX
''' <summary>
''' 過去の日記の再利用。日付を選ぶとその日の見出しと各ページを表示し、選んだページの本文を
''' 今開いている日の入力中の欄（見出しまたは本文）のカーソル位置に複写する。
''' コンストラクタの中で表示する（呼び出し側は New だけを行う）。
''' </summary>
Public Class frmDiaryCopy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Anchor point and height passed in by the caller; Load positions the window relative to them.
    ''' </summary>
    Private pTStrip3Loc As Point
    Private pHeight As Integer
    ''' <summary>
    ''' Buffers filled by DiarySplit: RtfTopicsW holds the heading and RtfBufferW(0..7) the pages,
    ''' while TitleW(i - 1) is the title used for page buffer i.
    ''' </summary>
    Private RtfTopicsW As New RichTextBox
    Private RtfBufferW(7) As RichTextBox
    Private TitleW(6) As String
    Private TabSuW As Integer

    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents CopyBtn As Button
    Friend WithEvents CloseBtn As Button
    Friend WithEvents Label1 As Label

    ''' <summary>
    ''' Builds the window and then shows it modally inside the constructor, so New returns only
    ''' after the dialog has closed.
    ''' </summary>
    Public Sub New(ByVal TStrip3Loc As Point, ByVal height As Integer)
        pTStrip3Loc = TStrip3Loc
        pHeight = height
        ' The buffers are created once here and reused; DiaryReadSub only clears them.
        For i As Integer = 0 To RtfBufferW.GetUpperBound(0)
            RtfBufferW(i) = New RichTextBox
        Next

        Label1 = New Label With {.Location = New Point(12, 14), .AutoSize = True, .Text = "再利用する日"}
        DateTimePicker1 = New DateTimePicker With {.Location = New Point(100, 10), .Size = New Size(140, 23), .Name = "DateTimePicker1",
                                                   .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy/MM/dd"}
        ComboBox1 = New ComboBox With {.Location = New Point(250, 10), .Size = New Size(190, 23), .Name = "ComboBox1",
                                       .DropDownStyle = ComboBoxStyle.DropDownList}
        RichTextBox1 = New RichTextBox With {.Location = New Point(12, 42), .Size = New Size(428, 260), .Name = "RichTextBox1", .ReadOnly = True}
        CopyBtn = New Button With {.Location = New Point(252, 312), .Size = New Size(90, 28), .Text = "複写", .Name = "CopyBtn"}
        CloseBtn = New Button With {.Location = New Point(350, 312), .Size = New Size(90, 28), .Text = "閉じる", .Name = "CloseBtn"}
        Me.Controls.AddRange(New Control() {Label1, DateTimePicker1, ComboBox1, RichTextBox1, CopyBtn, CloseBtn})
        Me.ClientSize = New Size(452, 352)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.Manual
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "過去の日記の再利用"
        Me.CancelButton = CloseBtn

        Me.ShowDialog()
    End Sub

    Private Sub frmDiaryCopy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = BaseLightColor
        ' Places the window 30 px right of the anchor and half its height above anchor Y plus the
        ' passed height, clamped at 0; e.g. anchor Y 100, height 200 and a form Height of 380 give
        ' Y = 110.
        Me.Location = New Point(pTStrip3Loc.X + 30, Math.Max(0, pTStrip3Loc.Y + pHeight - Me.Height \ 2))
        ' Defaults to the same day one year before CurDate.
        DateTimePicker1.Value = CurDate.AddYears(-1)
        DiaryReadSub()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        DiaryReadSub()
    End Sub

    ''' <summary>
    ''' 選ばれた日の日記を読み込んでページの一覧を作る。日記がなければ一覧は空になる。
    ''' </summary>
    Private Sub DiaryReadSub()
        ' Every list and buffer is reset first, so a date without a diary keeps nothing from the
        ' previously shown date.
        ComboBox1.Items.Clear()
        RichTextBox1.Clear()
        RtfTopicsW.Clear()
        For i As Integer = 0 To RtfBufferW.GetUpperBound(0)
            RtfBufferW(i).Clear()
        Next
        Array.Clear(TitleW, 0, TitleW.Length)
        TabSuW = 0
        ' The date is checked in yyyyMMdd form. With no diary the copy button is disabled and the
        ' combo stays empty.
        If DiaryDataCheck(DateTimePicker1.Value.ToString("yyyyMMdd")) = False Then
            RichTextBox1.Text = "この日の日記はありません"
            CopyBtn.Enabled = False
            Exit Sub
        End If
        Using work As New RichTextBox
            Dim diaryRW As New TRZR_ClassLibrary.DiaryReadWrite
            ' diaryLoad reads the diary from rtfFile and datFile into a scratch RichTextBox, and
            ' DiarySplit distributes it into the heading, page buffers and titles. The scratch box
            ' is disposed afterwards.
            diaryRW.diaryLoad(work, rtfFile, datFile)
            diaryRW.DiarySplit(work, RtfTopicsW, RtfBufferW, fontName1, fontSize1, TitleW, TabSuW)
            DeleteEndLfSub(RtfTopicsW)
        End Using
        ' Combo index 0 is the heading and index k (k ≥ 1) is page buffer k - 1; SelectedRtb
        ' relies on this mapping.
        ComboBox1.Items.Add("見出し")
        ComboBox1.Items.Add(Form1.TabControl1.TabPages(0).Text)
        For i As Integer = 1 To RtfBufferW.GetUpperBound(0)
            If RtfBufferW(i).Text <> "" Then
                ' A page with text shows its title, or mTabName when the title is empty. An empty
                ' page shows mTabName, or its page number if that is empty too; e.g. buffer 3
                ' becomes 4.
                ComboBox1.Items.Add(IIf(TitleW(i - 1) = "", mTabName(i - 1), TitleW(i - 1)))
            Else
                ComboBox1.Items.Add(IIf(mTabName(i - 1) = "", (i + 1).ToString, mTabName(i - 1)))
            End If
        Next
        CopyBtn.Enabled = True
        ' Selecting index 1 raises SelectedIndexChanged, which shows the first page in the
        ' preview.
        ComboBox1.SelectedIndex = 1
    End Sub

    Private Function SelectedRtb() As RichTextBox
        ' Index 0 and -1 (nothing selected) both fall back to the heading buffer.
        If ComboBox1.SelectedIndex <= 0 Then Return RtfTopicsW
        Return RtfBufferW(ComboBox1.SelectedIndex - 1)
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Items.Clear in DiaryReadSub raises this event with index -1; returning here keeps the
        ' preview cleared.
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        RichTextBox1.Rtf = SelectedRtb.Rtf
    End Sub

    ''' <summary>
    ''' 入力中の欄（ActiveCtl、なければ本文）のカーソル位置に複写し、保存が必要な状態にする。
    ''' </summary>
    Private Sub CopyBtn_Click(sender As Object, e As EventArgs) Handles CopyBtn.Click
        If SelectedRtb.Text = "" Then Exit Sub
        ' The heading box receives the copy only when it is the active control; in every other
        ' case the body is the target.
        Dim target As RichTextBox = IIf(Form1.ActiveCtl Is Form1.Topics1, Form1.Topics1, Form1.Body1)
        If target Is Form1.Topics1 Then target.SelectedText = Replace(Replace(SelectedRtb.Text, vbLf, ""), vbTab, "") Else target.SelectedRtf = SelectedRtb.Rtf     '見出しへは改行とタブのない文字だけ（定型文の挿入と同じ）
        ' The insertion changes the open diary, so the save flag is set.
        SaveFlagSetSub(True)
        Me.Close()
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
End Namespace
