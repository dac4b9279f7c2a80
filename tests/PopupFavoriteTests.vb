Imports System.IO
Imports System.Reflection
Imports Xunit
Imports TorbeRaPopup.NX

' 021 日記ポップアップビューア（V10）と 015 お気に入り（V11）。
Public Class PopupFavoriteTests
    ' 一日分の日記を本体と同じ形（"Topics:"行、本文、ページ数の区切り）で書く
    Friend Shared Sub WriteDay(root As String, d As Date, topics As String, body As String)
        ' The month folder is root plus yyyyMM and a backslash, so root must already end in a
        ' separator. For example, 2024/03/15 gives root\202403\ holding 20240315.rtf and
        ' 20240315.dat.
        Dim dir = root & d.ToString("yyyyMM") & "\"
        Directory.CreateDirectory(dir)
        Using rtb As New RichTextBox
            ' With an empty topics string no Topics line is written at all, so the day starts
            ' straight with its body, as the 2024/03/16 day below does.
            rtb.Text = If(topics = "", "", "Topics:" & topics & vbLf) & body & vbLf & "=====###%%%8" & vbLf & "5" & vbLf
            Call New TRZR_ClassLibrary.DiaryReadWrite().diarySave(rtb, 0, dir & d.ToString("yyyyMMdd") & ".rtf", dir & d.ToString("yyyyMMdd") & ".dat")
        End Using
    End Sub

    ' ツールバー項目のクリック：クリックと同じく持ち主のツールバーが ItemClicked を起こす
    Friend Shared Sub ClickItem(item As ToolStripItem)
        ' The non-public OnItemClicked is invoked on the item's owner, so the item must already
        ' sit on a ToolStrip.
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    ' InputBox（本文入力欄とOKだけの素のForm）に text を入れてOKを押す
    Friend Shared Sub AnswerInput(text As String)
        ' The timer is armed before the action that raises the input box and polls every 50 ms, so
        ' it is already running when the box appears.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' OpenForms is copied first because forms can open or close while
                                ' the loop runs, which would change the collection under the
                                ' enumeration.
                                For Each f As Form In New ArrayList(Application.OpenForms)
                                    ' Only a form whose exact type is Form counts, so the
                                    ' program's own derived windows are passed over even when they
                                    ' hold a TextBox and an OK button.
                                    If f.GetType() Is GetType(Form) AndAlso f.Visible Then
                                        Dim tb = f.Controls.OfType(Of TextBox).FirstOrDefault()
                                        Dim ok = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = DialogResult.OK)
                                        If tb IsNot Nothing AndAlso ok IsNot Nothing Then
                                            tm.Stop()
                                            tb.Text = text
                                            ok.PerformClick()
                                        End If
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' The arguments are set before Show so they are in place when the window loads. Pump(800) then
    ''' lets it settle before the caller reads its controls.
    ''' </summary>
    Private Shared Function OpenPopup(kubun As Integer, d As String, page As Integer, Optional dates As Date() = Nothing, Optional word As String = "") As FrmPopup
        Dim p As New FrmPopup
        p.argKubun = kubun
        p.argDate = d
        If dates IsNot Nothing Then p.argDateArray = dates
        p.argPage = page
        ' A search word also sets argCheckState to False. An empty word leaves argSearchString and
        ' argCheckState as the form has them.
        If word <> "" Then p.argSearchString = word : p.argCheckState = False
        p.Show()
        Pump(800)
        Return p
    End Function

    <Fact>
    Public Sub PopupOnAWrittenDayStepsToTheNextDayAndMonth()
        Dim root = NewRoot()
        WriteDay(root, #2024/03/15#, "Hanami", "Cherry trees in full bloom.")
        WriteDay(root, #2024/03/16#, "", "A rainy day.")
        Dim p = OpenPopup(1, "2024/03/15", 0)         'ファイルリンクの日記リンク（005）と同じ開き方
        Try
            Assert.Equal("2024/03/15", p.Label1.Text)
            Assert.Equal("Hanami", p.Label7.Text)
            Assert.Contains("full bloom", p.RichTextBox1.Text)
            ' tsNext steps one day (03/15 to 03/16) and TsNext2 one month (03/16 to 04/16). The
            ' unwritten 04/16 shows an empty text, and TsHome goes back to the day it was opened
            ' on.
            ClickItem(p.tsNext)
            Assert.Equal("2024/03/16", p.Label1.Text)
            Assert.Contains("rainy day", p.RichTextBox1.Text)
            ClickItem(p.TsNext2)
            Assert.Equal("2024/04/16", p.Label1.Text)
            Assert.Equal("", p.RichTextBox1.Text)
            ClickItem(p.TsHome)
            Assert.Equal(#2024/03/15#, p.PopupDate)
        Finally
            p.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PopupVideoMenuReleasesTheThumbnailsOfTheMenuBefore()
        Dim root = NewRoot()
        WriteDay(root, #2024/03/15#, "", "Sports day.")
        Dim dir = root & "VideoInfoFolder\20240315\"
        PhotoKit.Picture(32, 24, Color.Blue, (dir & "t.jpg").Replace("\", "/"))
        File.WriteAllText(dir & "20240315.xml", "<?xml version='1.0' encoding='shift_jis'?><VideoRoot><VideoData name='clip'><VideoPath>" & root & "clip.mp4" &
                          "</VideoPath><ImageFileName>t.jpg</ImageFileName><VideoTitle>運動会</VideoTitle><VideoComment></VideoComment></VideoData></VideoRoot>", Text.Encoding.GetEncoding("shift_jis"))
        Dim p = OpenPopup(1, "2024/03/15", 0)
        Try
            PhotoKit.Raise(p.PictureBox5, "OnMouseMove", PhotoKit.Mouse(2, 2))       'ビデオの印を二度指す
            Dim first = p.ContextMenuStrip2.Items(0).Image
            ' The second hover builds the menu again, and the first menu's thumbnail must by then
            ' be disposed, which System.Drawing reports by an ArgumentException when Width is
            ' read.
            PhotoKit.Raise(p.PictureBox5, "OnMouseMove", PhotoKit.Mouse(3, 3))
            p.ContextMenuStrip2.Close()
            Assert.NotNull(first)
            Assert.Throws(Of ArgumentException)(Function() first.Width)         '前のメニューの縮小画像は解放済み
        Finally
            p.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PopupFromADateListAndFromASearchHitStepsThroughTheList()
        Dim root = NewRoot()
        WriteDay(root, #2024/03/15#, "", "Went to the sea. The sea is blue.")
        WriteDay(root, #2024/05/01#, "", "Went to the hills.")
        Dim list = {#2024/03/15#, #2024/05/01#}
        ' Kind 7 walks the given date list: at its first date tsBack is disabled, and after one
        ' step to its last date tsNext is disabled too.
        Dim p = OpenPopup(7, "2024/03/15", 9, list)    'メイン画面の日付一覧（ページ9＝タブ表示）
        Try
            Assert.False(p.tsBack.Enabled)
            ClickItem(p.tsNext)
            Assert.Equal("2024/05/01", p.Label1.Text)
            Assert.False(p.tsNext.Enabled)
        Finally
            p.Close()
        End Try
        ' Kind 8 opens from a search hit with the word SEA in capitals, yet the lower-case sea in
        ' the body must be coloured red, while blue, which is no hit, must not be.
        p = OpenPopup(8, "2024/03/15", 0, list, "SEA")  '全文検索のヒットから
        Try
            Assert.Equal("2024/03/15", p.Label1.Text)
            Dim pos = p.RichTextBox1.Text.IndexOf("sea", 12)          '2つ目の sea（大小文字を区別しない）
            p.RichTextBox1.Select(pos, 1)
            Assert.Equal(Color.Red.ToArgb(), p.RichTextBox1.SelectionColor.ToArgb())
            p.RichTextBox1.Select(p.RichTextBox1.Text.IndexOf("blue"), 1)
            Assert.NotEqual(Color.Red.ToArgb(), p.RichTextBox1.SelectionColor.ToArgb())
        Finally
            p.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The path is split at backslashes and its first part, naming the root node, is skipped. Each
    ''' later part is matched by StartsWith in node order, so the first node whose text begins with
    ''' it wins, and First throws InvalidOperationException when none does.
    ''' </summary>
    Private Shared Function Node(f As frmFavorite, path As String) As TreeNode
        Dim n As TreeNode = f.TreeView1.Nodes(0)
        For Each part In path.Split("\"c).Skip(1)
            n = n.Nodes.Cast(Of TreeNode).First(Function(x) x.Text.StartsWith(part))
        Next
        Return n
    End Function

    ' メイン画面と同じく日付とページを渡して開き、右クリックメニューの項目を選ぶ
    Private Shared Sub Menu(f As frmFavorite, n As TreeNode, item As ToolStripMenuItem)
        ' The private MouseUp handler gets a right button two pixels inside the selected node's
        ' bounds, the point a right click on it reports. The strip it opens is closed before the
        ' item's PerformClick runs the menu action.
        f.TreeView1.SelectedNode = n
        Dim mi = GetType(frmFavorite).GetMethod("TreeView1_MouseUp", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim r = n.Bounds
        mi.Invoke(f, {f.TreeView1, New MouseEventArgs(MouseButtons.Right, 1, r.X + 2, r.Y + 2, 0)})
        f.ContextMenuStrip1.Close()
        item.PerformClick()
    End Sub

    <Fact>
    Public Sub FavouritesAreFiledRenamedSortedMovedAndKeptInTheXml()
        Dim root = NewRoot()
        WriteDay(root, #2024/03/15#, "", "Cherry trees in full bloom.")
        Answer = DialogResult.No                       '「登録しました。閉じてもいいですか？」には No
        Dim popupDate = ""
        OnShown(Of frmFavorite)(Sub(f)
                                    ' Each AnswerInput is armed just before the menu item whose
                                    ' box it fills. 旅行 and 国内 become folders, csAdd2 under 旅行
                                    ' files the entry 2024/03/15#1 花見 & <桜>, and csAdd under 国内
                                    ' files plain 2024/03/15#1 with no input.
                                    AnswerInput("旅行")
                                    Menu(f, f.TreeView1.Nodes(0), f.csFolderAdd)
                                    AnswerInput("国内")
                                    Menu(f, f.TreeView1.Nodes(0), f.csFolderAdd)
                                    AnswerInput("花見 & <桜>")
                                    Menu(f, Node(f, "お気に入り\旅行"), f.csAdd2)
                                    Menu(f, Node(f, "お気に入り\国内"), f.csAdd)
                                    '名前の変更（ラベル編集）
                                    Menu(f, Node(f, "お気に入り\国内"), f.csHenko)
                                    Dim ed = f.TreeView1.Controls.OfType(Of TextBox).FirstOrDefault()
                                    If ed IsNot Nothing Then ed.Text = "近場"
                                    ' The node is still found by its old name 国内, since the new
                                    ' text is taken only when EndEdit(False) ends the edit without
                                    ' cancelling.
                                    Node(f, "お気に入り\国内").EndEdit(False)
                                    Pump(100)
                                    '日記を「近場」から「旅行」へドラッグ
                                    Dim dragged = Node(f, "お気に入り\近場\2024/03/15#1")
                                    Dim target = Node(f, "お気に入り\旅行")
                                    ' DragEventArgs carry screen coordinates, so the point two
                                    ' pixels inside the 旅行 node is converted with PointToScreen.
                                    Dim pt = f.TreeView1.PointToScreen(New Point(target.Bounds.X + 2, target.Bounds.Y + 2))
                                    Dim dd = GetType(frmFavorite).GetMethod("TreeView1_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance)
                                    dd.Invoke(f, {f.TreeView1, New DragEventArgs(New DataObject(dragged), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
                                    Menu(f, f.TreeView1.Nodes(0), f.csSort)
                                    'ポップアップで開く
                                    OnShown(Of Form1)(Sub(p)
                                                          '表示は Load の途中（DoEvents）で始まるので、読み終わってから見る
                                                          Dim tm As New Timer With {.Interval = 500}
                                                          AddHandler tm.Tick, Sub()
                                                                                  tm.Stop()
                                                                                  popupDate = p.Label1.Text
                                                                                  p.Close()
                                                                              End Sub
                                                          tm.Start()
                                                      End Sub, keepOpen:=True)
                                    ' The timer set above reads the popup's label into popupDate,
                                    ' which must be the filed date 2024/03/15.
                                    Menu(f, Node(f, "お気に入り\旅行\2024/03/15#1 花見"), f.csPopup)
                                    '「近場」を削除（確認に Yes）
                                    Answer = DialogResult.Yes
                                    ' With Answer at Yes, deleting 近場 removes the renamed folder,
                                    ' while the entry dragged from it to 旅行 stays there.
                                    Menu(f, Node(f, "お気に入り\近場"), f.csDelete)
                                End Sub)
        Dim fav As New frmFavorite With {.argDate = #2024/03/15#, .argTab = 0, .argTopics = "花見"}
        fav.ShowDialog()
        fav.Dispose()
        Assert.Null(Failure)
        Assert.Equal("2024/03/15", popupDate)
        ' The file is read as Shift_JIS. Single quotes are turned into double ones so the title
        ' check holds for either attribute quoting, and the name typed with & < > must be stored
        ' escaped.
        Dim xml = File.ReadAllText(root & "favoriteXmlFile.xml", Text.Encoding.GetEncoding("shift_jis"))
        Assert.Contains("<Title ID=""旅行"">", xml.Replace("'", """"))
        Assert.Contains("<Date>2024/03/15#1 花見 &amp; &lt;桜&gt;</Date>", xml)
        Assert.Contains("<Date>2024/03/15#1</Date>", xml)
        Assert.DoesNotContain("近場", xml)
        Assert.DoesNotContain("国内", xml)
        '読み直すと同じ木になる
        Dim names As New List(Of String)
        OnShown(Of frmFavorite)(Sub(f)
                                    For Each n As TreeNode In Node(f, "お気に入り\旅行").Nodes
                                        names.Add(n.Text)
                                    Next
                                End Sub)
        ' A new window on the same file must rebuild 旅行 with the plain entry sorted ahead of the
        ' longer 花見 & <桜> one.
        fav = New frmFavorite With {.argDate = #2024/03/15#, .argTab = 0}
        fav.ShowDialog()
        fav.Dispose()
        Assert.Equal({"2024/03/15#1", "2024/03/15#1 花見 & <桜>"}, names.ToArray())
    End Sub

    <Fact>
    Public Sub DraggingOverTheTreeBelowItsNodesIsNoDrop()
        NewRoot()
        Dim effect = DragDropEffects.Copy
        OnShown(Of frmFavorite)(Sub(f)
                                    '木の下の空いた所（ノードのない所）の上をドラッグ
                                    Dim pt = f.TreeView1.PointToScreen(New Point(5, f.TreeView1.ClientSize.Height - 5))
                                    Dim args As New DragEventArgs(New DataObject(f.TreeView1.Nodes(0)), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)
                                    Dim dov = GetType(frmFavorite).GetMethod("TreeView1_DragOver", BindingFlags.NonPublic Or BindingFlags.Instance)
                                    dov.Invoke(f, {f.TreeView1, args})
                                    effect = args.Effect
                                End Sub)
        Dim fav As New frmFavorite With {.argDate = #2024/03/15#, .argTab = 0}
        fav.ShowDialog()
        fav.Dispose()
        Assert.Null(Failure)
        Assert.Equal(DragDropEffects.None, effect)
    End Sub
End Class
