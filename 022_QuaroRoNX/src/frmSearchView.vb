Imports System.IO
Imports System.Xml

''' <summary>
''' 記念写真の検索：コメント（写真キーワードを含む）に検索語を含む写真を上限件数まで並べる
''' </summary>
Public Class frmSearchView
    Inherits Form
    Friend WithEvents ListView1 As ListView
    Friend PictureBox1 As PictureBox
    Friend Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents SearchBtn As Button
    Friend WithEvents ToolBtn As Button

    ''' <summary>
    ''' Like frmNormalView, it runs modally inside the constructor. AcceptButton makes Enter start a
    ''' search. Keywords are loaded before the form is shown.
    ''' </summary>
    Public Sub New()
        CommonInitializeSub(Me)
        Me.Text = "記念写真の検索"
        ViewerLayoutSub(Me, ListView1, PictureBox1, Label1)
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32 * perDPIY}
        ComboBox1 = New ComboBox With {.Width = 300 * perDPIX}
        SearchBtn = New Button With {.Text = "検索", .AutoSize = True}
        ToolBtn = New Button With {.Text = "設定", .AutoSize = True}
        pnl.Controls.AddRange(New Control() {ComboBox1, SearchBtn, ToolBtn})
        Me.Controls.Add(pnl)
        Me.AcceptButton = SearchBtn
        KeywordReadSub()
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    '写真キーワードを検索語の候補にする
    Private Sub KeywordReadSub()
        If Not File.Exists(PhotoKeywordXmlFile) Then Exit Sub
        Try
            Dim doc As New XmlDocument
            Using sr As New StreamReader(PhotoKeywordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                doc.Load(sr)
            End Using
            ' The text of each non-empty "Data" element under the root becomes a candidate. Any
            ' read or parse error leaves the list as it is.
            For Each nd As XmlElement In doc.DocumentElement.SelectNodes("Data")
                If nd.InnerText <> "" Then ComboBox1.Items.Add(nd.InnerText)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SearchBtn_Click(sender As Object, e As EventArgs) Handles SearchBtn.Click
        Dim findStr As String = ComboBox1.Text.Trim
        If findStr = "" Then
            MsgBox("検索する語を入力して下さい", MsgBoxStyle.Information, "徒然Diary.NX")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ListView1.BeginUpdate()
        ' Items, groups and images are cleared together, so new image indices start at 0 again for
        ' the new items.
        ListView1.Items.Clear()
        ListView1.Groups.Clear()
        ListView1.LargeImageList.Images.Clear()
        PictureBox1.Image = Nothing
        For Each ymd As String In PhotoDaysGetFunction()
            ' Stops scanning days once the limit is reached. PhotoListAddFunction also checks the
            ' limit before each photo.
            If ListView1.Items.Count >= PicDispMaxKensu Then Exit For
            PhotoListAddFunction(ymd, ListView1, findStr, PicDispMaxKensu)
        Next
        ListView1.EndUpdate()
        Me.Cursor = Cursors.Default
        If ListView1.Items.Count = 0 Then
            Label1.Text = ""
            MsgBox("「" & findStr & "」を含む記念写真はありません", MsgBoxStyle.Information, "徒然Diary.NX")
        Else
            ' The limit note appears when the count reached PicDispMaxKensu. With a limit of 100
            ' and 100 shown, more matches may exist.
            Label1.Text = ListView1.Items.Count & "枚見つかりました" & If(ListView1.Items.Count >= PicDispMaxKensu, "（上限" & PicDispMaxKensu & "枚）", "")
        End If
    End Sub

    Private Sub ToolBtn_Click(sender As Object, e As EventArgs) Handles ToolBtn.Click
        Using f As New frmTool2
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Shows the chosen photo in the right pane, replacing the found-count text in Label1.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then PhotoShowSub(ListView1.SelectedItems(0), PictureBox1, Label1)
    End Sub

    Private Sub frmSearchView_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
