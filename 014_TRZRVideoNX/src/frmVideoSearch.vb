Imports System.IO
Imports System.Xml

''' <summary>
''' 動画の検索：すべての日の動画情報（VideoInfoFolder\yyyyMMdd\yyyyMMdd.xml）から、タイトルかコメントに
''' 検索語を含む動画を一覧にする。選択した動画は再生するか、その日の動画一覧（frmVideoList）を開く。
''' コンストラクタでモーダル表示する
''' </summary>
Public Class frmVideoSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As New TextBox
    Friend WithEvents SearchBtn As New Button With {.Text = "検索"}
    Friend WithEvents ListView1 As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
    Friend WithEvents PlayBtn As New Button With {.Text = "再生", .Enabled = False}
    Friend WithEvents DayBtn As New Button With {.Text = "その日の動画", .Enabled = False}
    Friend WithEvents CloseBtn As New Button With {.Text = "閉じる"}
    Friend tsLabel1 As New Label With {.AutoSize = True}

    Public Sub New()
        ' The registry must be read before the folder path is built, because the path depends on
        ' TRZR_Path.
        CommonRegistryGetSub()
        VideoInfoFolderPath = TRZR_Path & "VideoInfoFolder\"
        CommonInitializeSub(Me)
        Me.Text = "動画の検索"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(680, 420)
        Me.Font = New Font("メイリオ", 9)
        Me.KeyPreview = True
        Me.Controls.Add(New Label With {.Text = "検索語（タイトル・コメント）", .Location = New Point(12, 15), .AutoSize = True})
        TextBox1.SetBounds(190, 12, 360, 24)
        SearchBtn.SetBounds(560, 11, 108, 26)
        ListView1.SetBounds(12, 46, 656, 320)
        ListView1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ListView1.Columns.Add("日付", 90)
        ListView1.Columns.Add("タイトル", 160)
        ListView1.Columns.Add("コメント", 220)
        ListView1.Columns.Add("動画ファイル", 180)
        tsLabel1.Location = New Point(12, 382)
        For Each b As Button In {PlayBtn, DayBtn, CloseBtn}
            b.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Next
        PlayBtn.SetBounds(376, 376, 90, 28)
        DayBtn.SetBounds(472, 376, 100, 28)
        CloseBtn.SetBounds(578, 376, 90, 28)
        Me.Controls.AddRange(New Control() {TextBox1, SearchBtn, ListView1, tsLabel1, PlayBtn, DayBtn, CloseBtn})
        ' Enter in the text box runs the search.
        Me.AcceptButton = SearchBtn
        Me.BackColor = BaseLightColor
        ' The dialog is shown modally inside the constructor; New returns after it closes.
        Me.ShowDialog()
    End Sub

    Private Sub frmVideoSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SearchBtn_Click(sender As Object, e As EventArgs) Handles SearchBtn.Click
        ' The list is cleared before the empty check, so an empty search also wipes the previous
        ' results.
        Dim word As String = TextBox1.Text.Trim
        ListView1.Items.Clear()
        If word = "" Then
            MsgBox("検索語を入力して下さい", MsgBoxStyle.Information, "徒然Diary.NX")
            Exit Sub
        End If
        If Directory.Exists(VideoInfoFolderPath) Then
            ' Days are walked in name order, which puts yyyyMMdd folders in date order; missing or
            ' unreadable day files are skipped.
            For Each dayFolder As String In Directory.GetDirectories(VideoInfoFolderPath).OrderBy(Function(s) s)
                Dim dayName As String = Path.GetFileName(dayFolder.TrimEnd("\"c, "/"c))
                Dim dayXml As String = VideoInfoFolderPath & dayName & "\" & dayName & ".xml"
                If Not File.Exists(dayXml) Then Continue For
                Dim xDoc As New XmlDocument
                Try
                    Using sr As New StreamReader(dayXml, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                        xDoc.Load(sr)
                    End Using
                Catch ex As Exception
                    Continue For                    '読めない日は飛ばす
                End Try
                For Each vn As XmlElement In xDoc.DocumentElement.SelectNodes("VideoData")
                    Dim title As String = If(vn("VideoTitle") Is Nothing, "", vn("VideoTitle").InnerText)
                    Dim cmt As String = If(vn("VideoComment") Is Nothing, "", vn("VideoComment").InnerText)
                    ' OrdinalIgnoreCase compares characters without culture rules, so "Trip"
                    ' matches "trip". Full-width and half-width forms of the same letter do not
                    ' match each other.
                    If title.IndexOf(word, StringComparison.OrdinalIgnoreCase) >= 0 OrElse cmt.IndexOf(word, StringComparison.OrdinalIgnoreCase) >= 0 Then
                        ' The date column is rebuilt from the folder name, which must be yyyyMMdd.
                        Dim item As ListViewItem = ListView1.Items.Add(DateTime.ParseExact(dayName, "yyyyMMdd", Nothing).ToString("yyyy/MM/dd"))
                        item.SubItems.Add(title)
                        ' Tabs stored in comments are shown as spaces. The search above runs on
                        ' the tabbed text, so a word spanning a stored tab is not found.
                        item.SubItems.Add(cmt.Replace(vbTab, " "))
                        ' Column 3 holds the path that PlayBtn opens.
                        item.SubItems.Add(If(vn("VideoPath") Is Nothing, "", vn("VideoPath").InnerText))
                    End If
                Next
            Next
        End If
        tsLabel1.Text = ListView1.Items.Count & "件"
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        ' Both buttons need exactly one selected row.
        PlayBtn.Enabled = (ListView1.SelectedItems.Count = 1)
        DayBtn.Enabled = PlayBtn.Enabled
    End Sub

    ''' <summary>
    ''' Double-clicking a row runs the same handler.
    ''' </summary>
    Private Sub PlayBtn_Click(sender As Object, e As EventArgs) Handles PlayBtn.Click, ListView1.DoubleClick
        If ListView1.SelectedItems.Count <> 1 Then Exit Sub
        Dim vPath As String = ListView1.SelectedItems(0).SubItems(3).Text
        ' A missing file is reported with its path. An existing file goes to Process.Start, and
        ' any exception there is reported as an unplayable file.
        If File.Exists(vPath) Then
            Try
                Process.Start(vPath)
            Catch ex As Exception
                MsgBox("動画ファイルが異常なため、再生することができません" & vbCrLf & vbCrLf & vPath, MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        Else
            MsgBox("該当する動画ファイルが存在しません" & vbCrLf & vbCrLf & vPath, MsgBoxStyle.Critical, "徒然Diary.NX")
        End If
    End Sub

    Private Sub DayBtn_Click(sender As Object, e As EventArgs) Handles DayBtn.Click
        If ListView1.SelectedItems.Count <> 1 Then Exit Sub
        ' Column 0 holds yyyy/MM/dd text, which CDate turns back into the day's date.
        Dim f As New frmVideoList(CDate(ListView1.SelectedItems(0).Text))
        f.Dispose()
        ' The search re-runs with whatever text is in TextBox1 at that moment.
        Call SearchBtn_Click(SearchBtn, EventArgs.Empty)     '変更を反映する
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
