Imports System.IO
Imports System.Xml

''' <summary>
''' 動画リンクの修復：すべての日の動画情報から、動画ファイルが見つからない動画を一覧にする。
''' 修復は、移動先のフォルダを選ぶと、そこに同じ名前のファイルがある動画のパスを書き換える。
''' 削除は、選択した動画の情報とサムネイルを削除する（その日の動画がなくなればフォルダも削除）。
''' コンストラクタでモーダル表示する
''' </summary>
Public Class frmVideoRepair
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single selection only; each row's Tag locates its entry in a day file.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
    Friend WithEvents RepairBtn As New Button With {.Text = "修復"}
    ''' <summary>
    ''' The button stays disabled until exactly one row is selected.
    ''' </summary>
    Friend WithEvents DeleteBtn As New Button With {.Text = "削除", .Enabled = False}
    Friend WithEvents CloseBtn As New Button With {.Text = "閉じる"}
    Friend tsLabel1 As New Label With {.AutoSize = True}

    Public Sub New()
        CommonRegistryGetSub()
        ' TRZR_Path is concatenated without a separator, so it has to end with one already.
        VideoInfoFolderPath = TRZR_Path & "VideoInfoFolder\"
        CommonInitializeSub(Me)
        Me.Text = "動画リンクの修復"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 380)
        Me.Font = New Font("メイリオ", 9)
        Me.KeyPreview = True
        Me.Controls.Add(New Label With {.Text = "動画ファイルが見つからない動画", .Location = New Point(12, 12), .AutoSize = True})
        ListView1.SetBounds(12, 36, 616, 290)
        ListView1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ListView1.Columns.Add("日付", 90)
        ListView1.Columns.Add("タイトル", 160)
        ListView1.Columns.Add("動画ファイル", 340)
        tsLabel1.Location = New Point(12, 342)
        For Each b As Button In {RepairBtn, DeleteBtn, CloseBtn}
            b.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Next
        RepairBtn.SetBounds(346, 336, 90, 28)
        DeleteBtn.SetBounds(442, 336, 90, 28)
        CloseBtn.SetBounds(538, 336, 90, 28)
        Me.Controls.AddRange(New Control() {ListView1, tsLabel1, RepairBtn, DeleteBtn, CloseBtn})
        Me.BackColor = BaseLightColor
        ' The dialog is shown modally inside the constructor, so New returns only after the window
        ' is closed.
        Me.ShowDialog()
    End Sub

    Private Sub frmVideoRepair_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The scan runs after the window has been shown, not during construction.
        Call SearchSub()
    End Sub

    Private Sub frmVideoRepair_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview lets the form see Esc before the focused control does.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>日の動画XMLを読む（読めない場合は Nothing）</summary>
    Private Function DayXmlLoad(ByVal dayXml As String) As XmlDocument
        ' Any failure (unreadable file or bad XML) yields Nothing; callers then skip that day or
        ' row.
        Dim xDoc As New XmlDocument
        Try
            Using sr As New StreamReader(dayXml, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xDoc.Load(sr)
            End Using
            Return xDoc
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>動画ファイルが見つからない動画を一覧にする（Tag：その日のXMLファイル TAB name属性）</summary>
    Friend Sub SearchSub()
        ListView1.Items.Clear()
        If Directory.Exists(VideoInfoFolderPath) Then
            ' Folders are sorted by name, so yyyyMMdd names come out in date order.
            For Each dayFolder As String In Directory.GetDirectories(VideoInfoFolderPath).OrderBy(Function(s) s)
                ' TrimEnd removes a trailing separator so that GetFileName returns the folder name
                ' itself.
                Dim dayName As String = Path.GetFileName(dayFolder.TrimEnd("\"c, "/"c))
                ' Each day's XML sits inside its own folder and carries the same name:
                ' VideoInfoFolder\yyyyMMdd\yyyyMMdd.xml.
                Dim dayXml As String = VideoInfoFolderPath & dayName & "\" & dayName & ".xml"
                If Not File.Exists(dayXml) Then Continue For
                Dim xDoc As XmlDocument = DayXmlLoad(dayXml)
                If xDoc Is Nothing Then Continue For
                For Each vn As XmlElement In xDoc.DocumentElement.SelectNodes("VideoData")
                    Dim vPath As String = If(vn("VideoPath") Is Nothing, "", vn("VideoPath").InnerText)
                    ' File.Exists is False for "", so entries with no VideoPath are listed too.
                    If File.Exists(vPath) Then Continue For
                    ' ParseExact needs the folder name to be exactly yyyyMMdd; it is redisplayed
                    ' as yyyy/MM/dd.
                    Dim item As ListViewItem = ListView1.Items.Add(DateTime.ParseExact(dayName, "yyyyMMdd", Nothing).ToString("yyyy/MM/dd"))
                    item.SubItems.Add(If(vn("VideoTitle") Is Nothing, "", vn("VideoTitle").InnerText))
                    item.SubItems.Add(vPath)
                    ' The Tag holds the day XML path and the name attribute, separated by a tab.
                    ' RepairSub and DeleteBtn split it to find the entry again.
                    item.Tag = dayXml & vbTab & vn.GetAttribute("name")
                Next
            Next
        End If
        ' The list is rebuilt with nothing selected, so Delete is disabled to match.
        tsLabel1.Text = ListView1.Items.Count & "件"
        DeleteBtn.Enabled = False
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        DeleteBtn.Enabled = (ListView1.SelectedItems.Count = 1)
    End Sub

    Private Sub RepairBtn_Click(sender As Object, e As EventArgs) Handles RepairBtn.Click
        Using fbd As New FolderBrowserDialog With {.Description = "動画ファイルの移動先のフォルダを選択して下さい"}
            If fbd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The number of repaired entries returned by RepairSub is reported.
            MsgBox(RepairSub(fbd.SelectedPath) & "件の動画を修復しました", MsgBoxStyle.Information, "徒然Diary.NX")
        End Using
    End Sub

    ''' <summary>一覧の動画のうち、folder に同じ名前のファイルがあるもののパスを書き換え、件数を返す</summary>
    Friend Function RepairSub(ByVal folder As String) As Integer
        ' Only entries whose path is actually rewritten are counted.
        Dim cnt As Integer = 0
        For Each item As ListViewItem In ListView1.Items
            ' The new path is the chosen folder plus the old file name. Backslashes become slashes
            ' first, so the name after the last separator is taken. For example, old
            ' ...\a\clip.mp4 with folder ...\b gives ...\b\clip.mp4.
            Dim newPath As String = Path.Combine(folder, Path.GetFileName(item.SubItems(2).Text.Replace("\", "/")))
            ' When no file of that name is in the chosen folder, the row is skipped and stays
            ' broken.
            If Not File.Exists(newPath) Then Continue For
            Dim tg() As String = CStr(item.Tag).Split(vbTab)
            ' Each row reloads its day file from disk, so several rows from one day each build on
            ' the previous row's saved change.
            Dim xDoc As XmlDocument = DayXmlLoad(tg(0))
            If xDoc Is Nothing Then Continue For
            For Each vn As XmlElement In xDoc.DocumentElement.SelectNodes("VideoData")
                ' A node matches only if both its name and the exact listed path match, so a node
                ' already repaired is not rewritten again.
                If vn.GetAttribute("name") = tg(1) AndAlso vn("VideoPath") IsNot Nothing AndAlso vn("VideoPath").InnerText = item.SubItems(2).Text Then
                    vn("VideoPath").InnerText = newPath
                    ' The name attribute follows the new file name, which has the same file-name
                    ' part as the old path.
                    vn.SetAttribute("name", Path.GetFileName(newPath))
                    cnt += 1
                    Exit For
                End If
            Next
            ' The read-only attribute is cleared so that Save can overwrite the file. The file is
            ' saved even when no node matched.
            File.SetAttributes(tg(0), FileAttributes.Normal)
            xDoc.Save(tg(0))
        Next
        ' A rescan drops repaired rows from the list before the count is returned.
        Call SearchSub()
        Return cnt
    End Function

    Private Sub DeleteBtn_Click(sender As Object, e As EventArgs) Handles DeleteBtn.Click
        If ListView1.SelectedItems.Count <> 1 Then Exit Sub
        ' Answering No aborts; the question names the video by its title column.
        If MsgBox(ListView1.SelectedItems(0).SubItems(1).Text & "の動画情報を削除してもいいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.No Then Exit Sub
        Dim tg() As String = CStr(ListView1.SelectedItems(0).Tag).Split(vbTab)
        Dim xDoc As XmlDocument = DayXmlLoad(tg(0))
        If xDoc Is Nothing Then Exit Sub
        For Each vn As XmlElement In xDoc.DocumentElement.SelectNodes("VideoData")
            If vn.GetAttribute("name") = tg(1) Then
                If vn("ImageFileName") IsNot Nothing AndAlso vn("ImageFileName").InnerText <> "" Then
                    ' The thumbnail sits beside the day XML, so its path is the XML's folder plus
                    ' ImageFileName.
                    File.Delete(Path.GetDirectoryName(tg(0).Replace("\", "/")) & "/" & vn("ImageFileName").InnerText)
                End If
                ' Only the first VideoData with that name is removed; the loop stops right after
                ' the removal.
                xDoc.DocumentElement.RemoveChild(vn)
                Exit For
            End If
        Next
        '動画がなくなった日はフォルダごと削除する
        If xDoc.DocumentElement.SelectNodes("VideoData").Count = 0 Then
            ' The whole day folder is deleted recursively, taking the XML, thumbnails and any
            ' other files in it.
            Directory.Delete(Path.GetDirectoryName(tg(0).Replace("\", "/")), True)
        Else
            File.SetAttributes(tg(0), FileAttributes.Normal)
            ' The read-only attribute is cleared before the remaining entries are saved.
            xDoc.Save(tg(0))
        End If
        ' A rescan removes the deleted row and disables Delete again.
        Call SearchSub()
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
