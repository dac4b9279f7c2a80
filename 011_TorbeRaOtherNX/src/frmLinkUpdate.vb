Imports System.IO

''' <summary>
''' その日のファイルリンク（3件）の登録・修正。行ごとに種類（ファイル／フォルダ／日記）を選び、
''' リンク先（ファイル・フォルダは参照ボタン、日記は日付）と見出しを設定する。クリアでその行を消去する。
''' 呼び出し元のリンクラベル（Text=見出し、Tag=リンク先）とアイコン（Tag=file/folder/diary）を受け取り、
''' 登録でそれらを書き換えて返す（cmdBoolLink：変更あり）
''' </summary>
Public Class frmLinkUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matches the combo items, so a combo index maps straight to the tag stored on a
    ''' link icon.
    ''' </summary>
    Private ReadOnly KindTag() As String = {"file", "folder", "diary"}
    ''' <summary>
    ''' Three rows of controls. Each row's combo, picker and buttons carry the row number in Tag, so
    ''' one shared handler serves all three rows.
    ''' </summary>
    Friend ComboBox1(2) As ComboBox          '種類
    Friend TextBox1(2) As TextBox            'リンク先（ファイル・フォルダ）
    Friend DateTimePicker1(2) As DateTimePicker   'リンク先（日記）
    Friend RefBtn(2) As Button               '参照
    Friend TextBox2(2) As TextBox            '見出し
    Friend ClearBtn(2) As Button             'クリア
    Friend WithEvents OkBtn As New Button With {.Text = "登録"}
    Friend WithEvents CancelBtn As New Button With {.Text = "キャンセル"}
    Friend WithEvents PictureBox1 As New PictureBox With {.Size = New Size(16, 16), .Cursor = Cursors.Help}

    ''' <summary>
    ''' The caller's own arrays. OkBtn changes their labels and icons in place.
    ''' </summary>
    Private LinkLabelArray() As LinkLabel
    Private LinkIconArray() As PictureBox
    ''' <summary>
    ''' Becomes True when OkBtn changes any row.
    ''' </summary>
    Private boolLink As Boolean = False
    Private pTStrip3Loc As Point
    Private pHeight As Integer
    ''' <summary>
    ''' Help form that exists only while the pointer is over PictureBox1.
    ''' </summary>
    Private fmHelp1 As frmHelp1

    ''' <summary>
    ''' Both input arrays must be set before the form loads, because Load reads elements 0 to 2 of
    ''' each.
    ''' </summary>
    Public WriteOnly Property cmdLinkLabel1 As LinkLabel()
        Set(value As LinkLabel())
            LinkLabelArray = value
        End Set
    End Property
    Public WriteOnly Property cmdLinkIcon1 As PictureBox()
        Set(value As PictureBox())
            LinkIconArray = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the same array references that were passed in, so the caller also sees the changes
    ''' through its original arrays.
    ''' </summary>
    Public ReadOnly Property cmdLinkLabel2 As LinkLabel()
        Get
            Return LinkLabelArray
        End Get
    End Property
    Public ReadOnly Property cmdLinkIcon2 As PictureBox()
        Get
            Return LinkIconArray
        End Get
    End Property
    Public ReadOnly Property cmdBoolLink As Boolean
        Get
            Return boolLink
        End Get
    End Property

    ''' <summary>
    ''' TStrip3Loc and height are kept and used in Load to place the dialog below the caller's tool
    ''' strip.
    ''' </summary>
    Public Sub New(ByVal TStrip3Loc As Point, ByVal height As Integer)
        CommonInitializeSub(Me)
        pTStrip3Loc = TStrip3Loc
        pHeight = height
        Me.Text = "ファイルリンクの登録"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(560, 270)
        Me.Font = New Font("メイリオ", 9)
        For i As Integer = 0 To 2
            ' Each row is 74 px high: kind and target on the first line, caption 33 px lower.
            Dim y As Integer = 12 + i * 74
            Me.Controls.Add(New Label With {.Text = "リンク" & (i + 1), .Location = New Point(12, y + 4), .AutoSize = True})
            ComboBox1(i) = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(70, y), .Width = 90, .Tag = i}
            ComboBox1(i).Items.AddRange(New String() {"ファイル", "フォルダ", "日記"})
            TextBox1(i) = New TextBox With {.Location = New Point(168, y), .Width = 300, .ReadOnly = True}
            ' The picker sits exactly over TextBox1; ComboBox1_SelectedIndexChanged shows only one
            ' of the two, depending on the kind.
            DateTimePicker1(i) = New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(168, y), .Width = 130, .Visible = False, .Tag = i}
            RefBtn(i) = New Button With {.Text = "参照", .Location = New Point(476, y - 1), .Width = 72, .Tag = i}
            Me.Controls.Add(New Label With {.Text = "見出し", .Location = New Point(12, y + 36), .AutoSize = True})
            TextBox2(i) = New TextBox With {.Location = New Point(70, y + 33), .Width = 398}
            ClearBtn(i) = New Button With {.Text = "クリア", .Location = New Point(476, y + 32), .Width = 72, .Tag = i}
            Me.Controls.AddRange(New Control() {ComboBox1(i), TextBox1(i), DateTimePicker1(i), RefBtn(i), TextBox2(i), ClearBtn(i)})
            AddHandler ComboBox1(i).SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
            AddHandler DateTimePicker1(i).ValueChanged, AddressOf DateTimePicker1_ValueChanged
            AddHandler RefBtn(i).Click, AddressOf RefBtn_Click
            AddHandler ClearBtn(i).Click, AddressOf ClearBtn_Click
        Next
        PictureBox1.Location = New Point(12, 240)
        PictureBox1.Image = My.Resources.OnePointWhite
        OkBtn.SetBounds(380, 234, 80, 28)
        CancelBtn.SetBounds(468, 234, 80, 28)
        Me.Controls.AddRange(New Control() {PictureBox1, OkBtn, CancelBtn})
        Me.AcceptButton = OkBtn
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmLinkUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Position is set here because StartPosition is Manual. X is offset by 30 px scaled by
        ' perDpiX, and Y by the height given to the constructor.
        Me.Location = New Point(pTStrip3Loc.X + 30 * perDpiX, pTStrip3Loc.Y + pHeight)
        Me.BackColor = BaseLightColor
        For i As Integer = 0 To 2
            ' The kind comes from the icon's Tag. A row with an empty link target or an unknown
            ' tag is left with no kind.
            Dim kind As Integer = Array.IndexOf(KindTag, CStr(LinkIconArray(i).Tag))
            If CStr(LinkLabelArray(i).Tag) = "" OrElse kind = -1 Then
                ComboBox1(i).SelectedIndex = -1
                Continue For
            End If
            ' Setting the kind raises the combo handler, which clears both boxes; for a diary, the
            ' picker handler also fills them from a date. The stored values are therefore written
            ' after these steps.
            ComboBox1(i).SelectedIndex = kind
            If kind = 2 AndAlso IsDate(LinkLabelArray(i).Tag) Then DateTimePicker1(i).Value = CDate(LinkLabelArray(i).Tag)
            TextBox1(i).Text = CStr(LinkLabelArray(i).Tag)
            TextBox2(i).Text = LinkLabelArray(i).Text
        Next
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim i As Integer = CInt(CType(sender, ComboBox).Tag)
        ' Choosing a diary shows the date picker and disables Browse. Any other kind shows the
        ' path box. Both boxes are cleared so an old target never carries over to a new kind.
        DateTimePicker1(i).Visible = (ComboBox1(i).SelectedIndex = 2)
        TextBox1(i).Visible = Not DateTimePicker1(i).Visible
        RefBtn(i).Enabled = TextBox1(i).Visible
        TextBox1(i).Text = ""
        TextBox2(i).Text = ""
        ' For a diary, the target and caption are filled at once from the picker's current date.
        If ComboBox1(i).SelectedIndex = 2 Then Call DateTimePicker1_ValueChanged(DateTimePicker1(i), EventArgs.Empty)
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs)
        Dim i As Integer = CInt(CType(sender, DateTimePicker).Tag)
        ' Ignores date changes while the row is not a diary, such as when Load sets the picker
        ' value.
        If ComboBox1(i).SelectedIndex <> 2 Then Exit Sub
        ' A diary target is stored as yyyy/MM/dd, and the caption defaults to the same text.
        TextBox1(i).Text = DateTimePicker1(i).Value.ToString("yyyy/MM/dd")
        TextBox2(i).Text = TextBox1(i).Text
    End Sub

    Private Sub RefBtn_Click(sender As Object, e As EventArgs)
        Dim i As Integer = CInt(CType(sender, Button).Tag)
        Select Case ComboBox1(i).SelectedIndex
            Case 0
                Using ofd As New OpenFileDialog With {.Title = "リンクするファイルを選択して下さい", .CheckFileExists = True}
                    If ofd.ShowDialog(Me) = DialogResult.OK Then
                        TextBox1(i).Text = ofd.FileName
                        ' The caption defaults to the file name without its extension; for
                        ' example, C:\Docs\plan.xlsx gives "plan".
                        TextBox2(i).Text = Path.GetFileNameWithoutExtension(ofd.FileName)
                    End If
                End Using
            Case 1
                Using fbd As New FolderBrowserDialog With {.Description = "リンクするフォルダを選択して下さい"}
                    If fbd.ShowDialog(Me) = DialogResult.OK Then
                        TextBox1(i).Text = fbd.SelectedPath
                        ' The trailing separator is trimmed first so that a path such as
                        ' D:\Photos\ still yields "Photos".
                        TextBox2(i).Text = Path.GetFileName(fbd.SelectedPath.TrimEnd("\"c, "/"c))
                    End If
                End Using
            Case Else
                MsgBox("最初にリンクの種類を選択して下さい", MsgBoxStyle.Information, "徒然Diary.NX")
        End Select
    End Sub

    Private Sub ClearBtn_Click(sender As Object, e As EventArgs)
        Dim i As Integer = CInt(CType(sender, Button).Tag)
        ' Clearing the boxes explicitly covers the case where the kind was already -1, since then
        ' no change event fires.
        ComboBox1(i).SelectedIndex = -1
        TextBox1(i).Text = ""
        TextBox2(i).Text = ""
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        For i As Integer = 0 To 2
            ' A row with no kind counts as empty whatever its text. Tabs are removed from the
            ' caption, and an empty caption falls back to the target.
            Dim linkPath As String = If(ComboBox1(i).SelectedIndex = -1, "", TextBox1(i).Text.Trim)
            Dim title As String = If(linkPath = "", "", TextBox2(i).Text.Replace(vbTab, "").Trim)
            If linkPath <> "" AndAlso title = "" Then title = linkPath
            ' An empty row has empty tags, so a cleared row blanks the caller's label, target and
            ' icon tag.
            Dim kind As String = If(linkPath = "", "", KindTag(ComboBox1(i).SelectedIndex))
            ' Only rows that differ from the caller's current values are written. If any row is
            ' written, cmdBoolLink returns True; Cancel leaves everything untouched.
            If CStr(LinkLabelArray(i).Tag) <> linkPath OrElse LinkLabelArray(i).Text <> title OrElse CStr(LinkIconArray(i).Tag) <> kind Then
                LinkLabelArray(i).Text = title
                LinkLabelArray(i).Tag = linkPath
                LinkIconArray(i).Tag = kind
                boolLink = True
            End If
        Next
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        ' Entering shows help topic 5 in a new frmHelp1. MouseLeave disposes it and swaps the icon
        ' image back, so the two handlers must stay paired.
        PictureBox1.Image = My.Resources.OnePointOrange
        fmHelp1 = New frmHelp1
        fmHelp1.syoriLink = 5
        fmHelp1.Show()
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = My.Resources.OnePointWhite
        fmHelp1.Dispose()
        fmHelp1 = Nothing
    End Sub
End Class
