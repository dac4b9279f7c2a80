Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Xunit
Imports Memo = SyviLia.NX

' 004 徒然メモ (SyviLia.NX.exe): the program is started by its own entry point, as the main program's
' Process.Start does; each act drives the open window through its menus, toolbar and tree events.
Public Class SyviLiaTests

    ' A fresh data root with the memo settings at their defaults; the memo folder is root\MemoFolder.
    Private Function NewMemoRoot() As String
        Dim root = NewRoot()
        Try
            ' DeleteSetting raises an error when the section does not exist, so the delete is
            ' tried and any error ignored before autoSaveInterval 0 is stored.
            DeleteSetting("TorbeRa.NP", "Memo")
        Catch ex As Exception
        End Try
        SaveSetting("TorbeRa.NP", "Memo", "autoSaveInterval", "0")
        Directory.CreateDirectory(root & "MemoFolder")
        Return root
    End Function

    ' A memo file as the program writes it: the RTF in Shift_JIS, every byte inverted.
    Private Sub WriteMemo(file As String, text As String)
        Using rtb As New RichTextBox
            rtb.Text = text
            ' The text goes through a RichTextBox to get its RTF, then to Shift_JIS bytes, each
            ' XORed with FF. A leading { (7B) thus becomes 84, and XOR with FF again restores it,
            ' which ReadMemo relies on.
            Dim data = Encoding.GetEncoding("Shift_JIS").GetBytes(rtb.Rtf)
            For i = 0 To data.Length - 1
                data(i) = data(i) Xor &HFF
            Next
            ' Backslashes are turned into slashes before GetDirectoryName so the folder part is
            ' found even where only the slash is a separator.
            Directory.CreateDirectory(Path.GetDirectoryName(file.Replace("\", "/")))
            IO.File.WriteAllBytes(file, data)
        End Using
    End Sub

    ''' <summary>
    ''' Undoes WriteMemo: every byte is XORed with FF again and the bytes are decoded as Shift_JIS
    ''' RTF. The plain text is returned with trailing whitespace dropped, so a line end left by the
    ''' RTF round trip does not matter.
    ''' </summary>
    Private Function ReadMemo(file As String) As String
        Dim data = IO.File.ReadAllBytes(file)
        For i = 0 To data.Length - 1
            data(i) = data(i) Xor &HFF
        Next
        Using rtb As New RichTextBox
            rtb.Rtf = Encoding.GetEncoding("Shift_JIS").GetString(data)
            Return rtb.Text.TrimEnd()
        End Using
    End Function

    ' Starts SyviLia.NX.exe's Main in this process and runs act on its window, which then closes.
    Private Sub RunMemo(act As Action(Of Memo.Form1))
        ' The action is registered before Main is invoked with no arguments, and Main returns once
        ' the window has closed. A failure caught in the action is rethrown here wrapped, so the
        ' test fails with it as the inner exception.
        OnShown(Of Memo.Form1)(act)
        GetType(Memo.Form1).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        If Failure IsNot Nothing Then Throw New Exception("in the memo window", Failure)
    End Sub

    Private Sub Raise(target As Object, onName As String, args As EventArgs)
        ' The On method is looked up by name among non-public instance methods with one parameter
        ' of exactly args' runtime type, so OnNodeMouseClick, for example, is found with
        ' TreeNodeMouseClickEventArgs.
        Dim m = target.GetType().GetMethod(onName, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {args.GetType()}, Nothing)
        m.Invoke(target, New Object() {args})
    End Sub

    Private Sub ClickNode(f As Memo.Form1, nd As TreeNode)
        ' A single left click at 0,0 raises NodeMouseClick for nd, whatever its place on screen.
        Raise(f.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(nd, MouseButtons.Left, 1, 0, 0))
    End Sub

    ' The user types a new name into the label the program opened for editing and presses Enter.
    Private Sub TypeLabel(f As Memo.Form1, nd As TreeNode, name As String)
        ' The label editor is read from the TreeView's non-public field edit_text_box, so this
        ' works only where the TreeView has such a field.
        Dim box = CType(GetType(TreeView).GetField("edit_text_box", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.TreeView1), TextBox)
        box.Text = name
        nd.EndEdit(False)
    End Sub

    ' A click on a toolbar button: the strip raises ItemClicked, then the button its Click.
    Private Sub ClickTool(item As ToolStripItem)
        ' ItemClicked is raised on the owning strip first and the button's Click second, so
        ' handlers on either event run.
        Raise(item.Owner, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
        item.PerformClick()
    End Sub

    ''' <summary>
    ''' The tree is searched depth first, each node before its children. The first node whose text
    ''' equals text exactly is returned, or Nothing when none does.
    ''' </summary>
    Private Function FindNode(nodes As TreeNodeCollection, text As String) As TreeNode
        For Each nd As TreeNode In nodes
            If nd.Text = text Then Return nd
            Dim sub1 = FindNode(nd.Nodes, text)
            If sub1 IsNot Nothing Then Return sub1
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub NewFolderAndMemoAreWrittenEncryptedAndReopen()
        Dim root = NewMemoRoot()
        RunMemo(Sub(f)
                    Dim top = f.TreeView1.Nodes(0)
                    f.TreeView1.SelectedNode = top
                    ' A folder added under the top node is named 新しいフォルダ_1 and a memo added to it
                    ' 新しいメモ_1, and both names are typed over at once.
                    f.cmFolderAdd.PerformClick()
                    Dim fd = FindNode(top.Nodes, "新しいフォルダ_1")
                    TypeLabel(f, fd, "仕事")
                    f.TreeView1.SelectedNode = fd
                    f.cmMemoAdd.PerformClick()
                    Dim mm = FindNode(fd.Nodes, "新しいメモ_1")
                    TypeLabel(f, mm, "買い物")
                    f.RichTextBox1.Text = "牛乳を買う"
                    ClickNode(f, fd)                                'switching saves the memo
                    Assert.False(f.RichTextBox1.Visible)
                    ClickNode(f, mm)
                    Assert.Equal("牛乳を買う", f.RichTextBox1.Text.TrimEnd())
                    Assert.Equal("買い物", f.Label1.Text)
                End Sub)
        ' The folder and memo names become the path MemoFolder/仕事/買い物.dat.
        Dim file = root & "MemoFolder/仕事/買い物.dat"
        Assert.True(IO.File.Exists(file))
        ' Plain RTF would begin with { (code 123), so a differing first byte shows the inverted
        ' form on disk.
        Assert.NotEqual(AscW("{"c), CInt(IO.File.ReadAllBytes(file)(0)))   'not plain RTF on disk
        Assert.Equal("牛乳を買う", ReadMemo(file))
    End Sub

    <Fact>
    Public Sub RenamedMemoKeepsBeingSavedUnderItsNewName()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/旧名.dat", "first text")
        RunMemo(Sub(f)
                    Dim mm = FindNode(f.TreeView1.Nodes, "旧名")
                    ClickNode(f, mm)
                    f.cmHenko.PerformClick()
                    TypeLabel(f, mm, "新名")
                    f.RichTextBox1.Text = "second text"
                End Sub)
        ' The window closes after the typing, and the text must then be found under the new name
        ' with no file left under the old one.
        Assert.False(IO.File.Exists(root & "MemoFolder/旧名.dat"))
        Assert.Equal("second text", ReadMemo(root & "MemoFolder/新名.dat"))
    End Sub

    <Fact>
    Public Sub DraggedOpenMemoMovesAndIsSavedAtItsNewPlace()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/メモ.dat", "before")
        Directory.CreateDirectory(root & "MemoFolder/箱")
        RunMemo(Sub(f)
                    Dim mm = FindNode(f.TreeView1.Nodes, "メモ")
                    Dim box = FindNode(f.TreeView1.Nodes, "箱")
                    ClickNode(f, mm)
                    'the drag started in the tree (ItemDrag) and is dropped on the folder
                    GetType(Memo.Form1).GetField("SourceControl", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, f.TreeView1)
                    Dim p = f.TreeView1.PointToScreen(New Point(box.Bounds.X + 2, box.Bounds.Y + 2))
                    Raise(f.TreeView1, "OnDragDrop", New DragEventArgs(New DataObject(mm), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy))
                    ' The text typed after the move must be saved to 箱/メモ.dat, not to the old
                    ' place.
                    f.RichTextBox1.Text = "after the move"
                End Sub)
        Assert.False(IO.File.Exists(root & "MemoFolder/メモ.dat"))
        Assert.Equal("after the move", ReadMemo(root & "MemoFolder/箱/メモ.dat"))
    End Sub

    <Fact>
    Public Sub DeletingAFolderRemovesItsMemosAfterConfirmation()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/古い/a.dat", "a")
        RunMemo(Sub(f)
                    f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "古い")
                    ' Answer is set before the delete so the confirmation, whose text must mention
                    ' subfolders and files, is answered Yes.
                    Answer = DialogResult.Yes
                    f.cmDelete.PerformClick()
                    Assert.Null(FindNode(f.TreeView1.Nodes, "古い"))
                End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("サブフォルダ・ファイルも削除されます"))
        Assert.False(Directory.Exists(root & "MemoFolder/古い"))
    End Sub

    <Fact>
    Public Sub WordAndFaceMarkAreInsertedAtTheCaret()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/m.dat", "朝" & vbLf & "昼")
        ' Two faces are defined, the second with 表示 False, so the face menu must hold only (^_^).
        IO.File.WriteAllText(root & "faceXmlFile.xml", "<?xml version=""1.0"" encoding=""shift_jis""?><顔文字Root>" &
            "<faceData><顔文字>(^_^)</顔文字><読み>えがお</読み><表示>True</表示></faceData>" &
            "<faceData><顔文字>(T_T)</顔文字><読み>なみだ</読み><表示>False</表示></faceData></顔文字Root>", Encoding.GetEncoding("Shift_JIS"))
        Dim shown = ""
        IO.File.WriteAllText(root & "wordXmlFile.xml", "<?xml version=""1.0"" encoding=""shift_jis""?><WordRoot><Word>Hello</Word></WordRoot>", Encoding.GetEncoding("Shift_JIS"))
        RunMemo(Sub(f)
                    ClickNode(f, FindNode(f.TreeView1.Nodes, "m"))
                    f.RichTextBox1.Focus()
                    Pump(100)
                    ' The word and the face are both inserted after 昼 in click order, leaving the
                    ' two lines as they were, and the memo saved on close must read the same.
                    f.tsWordInsert.ShowDropDown()
                    f.tsWordInsert.DropDownItems(0).PerformClick()
                    Assert.Contains("Hello", f.RichTextBox1.Text)
                    f.tsFaceMark.ShowDropDown()
                    Assert.Equal(1, f.tsFaceMark.DropDownItems.Count)       'the hidden face is left out
                    f.tsFaceMark.DropDownItems(0).PerformClick()
                    Assert.Contains("(^_^)", f.RichTextBox1.Text)
                    shown = f.RichTextBox1.Text
                End Sub)
        Assert.Equal("朝" & vbLf & "昼Hello(^_^)", shown)
        Assert.Equal(shown, ReadMemo(root & "MemoFolder/m.dat"))      'reopened with the line breaks it showed
    End Sub

    ' The picture items open only for one picture file on the clipboard, and a paste returns (Mono's
    ' RichTextBox takes no bitmap paste and its clipboard does not hand the image back, so no picture
    ' can be seen in the memo here).
    <Fact>
    Public Sub PicturePasteIsOfferedOnlyForOnePictureFile()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/m.dat", "x")
        ' The trailing backslash is trimmed so Path.Combine adds a single separator.
        Dim png = Path.Combine(root.TrimEnd("\"c), "p.png")
        Dim txt = Path.Combine(root.TrimEnd("\"c), "t.txt")
        Using b As New Bitmap(300, 200)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        IO.File.WriteAllText(txt, "x")
        RunMemo(Sub(f)
                    ClickNode(f, FindNode(f.TreeView1.Nodes, "m"))
                    'a file copied in the file manager
                    Clipboard.SetDataObject(New DataObject(DataFormats.FileDrop, New String() {txt}))
                    ' Raising Opening by hand runs the check the menu makes before it shows.
                    Raise(f.ContextMenuStrip2, "OnOpening", New ComponentModel.CancelEventArgs)
                    Assert.False(f.cmPhotoPaste1.Enabled)
                    Clipboard.SetDataObject(New DataObject(DataFormats.FileDrop, New String() {png}))
                    Raise(f.ContextMenuStrip2, "OnOpening", New ComponentModel.CancelEventArgs)
                    Assert.True(f.cmPhotoPaste1.Enabled)
                    ' The paste is timed: it must come back within 5000 ms and show no message.
                    Dim sw = Stopwatch.StartNew()
                    f.cmPhotoPaste1.PerformClick()
                    Assert.True(sw.ElapsedMilliseconds < 5000)                'the wait for the clipboard ends
                    Assert.Empty(Messages)
                End Sub)
    End Sub

    <Fact>
    Public Sub SearchFindsTheMemoAndOpensIt()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/果物/買うもの.dat", "oranges" & vbLf & "three apples")
        WriteMemo(root & "MemoFolder/その他.dat", "other things")
        Dim hits As Integer = -1
        RunMemo(Sub(f)
                    ' The search window is registered before tsSearch opens it. APPLE in capitals
                    ' must hit the single memo holding three apples, and OpenBtn must select and
                    ' load 買うもの.
                    OnShown(Of Memo.frmSearch)(Sub(s)
                                                   s.SearchTextBox.Text = "APPLE"
                                                   s.SearchBtn.PerformClick()
                                                   hits = s.ResultListView.Items.Count
                                                   s.OpenBtn.PerformClick()
                                               End Sub)
                    ClickTool(f.tsSearch)
                    Assert.Equal("買うもの", f.Label1.Text)
                    Assert.Contains("three apples", f.RichTextBox1.Text)
                    Assert.Equal("買うもの", f.TreeView1.SelectedNode.Text)
                End Sub)
        Assert.Equal(1, hits)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndApplied()
        Dim root = NewMemoRoot()
        WriteMemo(root & "Other/別のメモ.dat", "x")
        RunMemo(Sub(f)
                    ' The settings window points the memo folder at Other with a trailing
                    ' backslash. The stored path must come without it, the tree must show the memo
                    ' found there, and a 5-minute interval gives 自動保存まで5分.
                    OnShown(Of Memo.Form2)(Sub(s)
                                               s.FolderTextBox.Text = root & "Other\"
                                               s.AutoSaveUpDown.Value = 5
                                               s.TabStopCheck.Checked = True
                                               s.OkBtn.PerformClick()
                                           End Sub)
                    f.mnSettei.PerformClick()
                    Assert.NotNull(FindNode(f.TreeView1.Nodes, "別のメモ"))
                    Assert.Equal("自動保存まで5分", f.ssLabel2.Text)
                    Assert.True(f.RichTextBox1.AcceptsTab)
                End Sub)
        Assert.Equal(root & "Other", GetSetting("TorbeRa.NP", "Memo", "memoFolderPath"))
        Assert.Equal("5", GetSetting("TorbeRa.NP", "Memo", "autoSaveInterval"))
        Assert.Equal("True", GetSetting("TorbeRa.NP", "Memo", "TabStopFlag"))
    End Sub

    <Fact>
    Public Sub PrintPreviewLaysOutTheMemoInPages()
        Dim root = NewMemoRoot()
        ' Two hundred lines are written, so pageCtr, read from the form's private field after
        ' Pump(1000) in the preview, must reach at least 2.
        WriteMemo(root & "MemoFolder/長い.dat", String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(i) "line " & i)))
        Dim pages As Integer = 0
        RunMemo(Sub(f)
                    ClickNode(f, FindNode(f.TreeView1.Nodes, "長い"))
                    OnShown(Of PrintPreviewDialog)(Sub(d)
                                                       Pump(1000)
                                                       pages = CInt(GetType(Memo.Form1).GetField("pageCtr", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                                   End Sub)
                    ClickTool(f.tsPreview)
                End Sub)
        Assert.DoesNotContain(Messages, Function(m) m.Contains("プレビュー中に異常"))
        Assert.True(pages >= 2, "pages: " & pages)
    End Sub

    <Fact>
    Public Sub ShortcutToTheProgramIsWrittenOnTheDesktop()
        NewMemoRoot()
        Dim desk = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim lnk = Path.Combine(desk, "徒然メモ.NXへのショートカット.lnk")
        ' Any shortcut left from before is deleted, so its presence afterwards shows this run
        ' wrote it. Its bytes, read as UTF-16, must name SyviLia.NX.exe.
        If IO.File.Exists(lnk) Then IO.File.Delete(lnk)
        RunMemo(Sub(f)
                    Answer = DialogResult.Yes
                    ClickTool(f.tsShortCut)
                End Sub)
        Assert.True(IO.File.Exists(lnk))
        Assert.Contains("SyviLia.NX.exe", Encoding.Unicode.GetString(IO.File.ReadAllBytes(lnk)))
    End Sub

    <Fact>
    Public Sub AutoSaveWritesTheMemoWhenTheIntervalRunsOut()
        Dim root = NewMemoRoot()
        ' One minute is stored before the start, so the status first reads 自動保存まで1分.
        SaveSetting("TorbeRa.NP", "Memo", "autoSaveInterval", "1")
        WriteMemo(root & "MemoFolder/日誌.dat", "old")
        Dim saved As String = ""
        RunMemo(Sub(f)
                    Assert.Equal("自動保存まで1分", f.ssLabel2.Text)
                    ClickNode(f, FindNode(f.TreeView1.Nodes, "日誌"))
                    f.RichTextBox1.Text = "new"
                    ' autoSaveTimer is a shared field, so the 5000 set here is what the running
                    ' window sees. After Pump(5500) the status must read 自動保存が完了しました and the file
                    ' must hold new.
                    Memo.Module1.autoSaveTimer = 5000           'the last tick of the minute
                    Pump(5500)
                    Assert.Equal("自動保存が完了しました", f.ssLabel2.Text)
                    saved = ReadMemo(root & "MemoFolder/日誌.dat")
                End Sub)
        Assert.Equal("new", saved)
    End Sub

    <Fact>
    Public Sub OnePointHelpOpensOverItsButton()
        NewMemoRoot()
        RunMemo(Sub(f)
                    ' Entering the button with the mouse must open frmHelp, whose label starts
                    ' with ★徒然メモ.
                    Raise(f.tsOnePoint, "OnMouseEnter", EventArgs.Empty)
                    Pump(100)
                    Dim help = Application.OpenForms.OfType(Of Memo.frmHelp)().FirstOrDefault()
                    Assert.NotNull(help)
                    Assert.StartsWith("★徒然メモ", help.Label1.Text)
                    help.Close()
                End Sub)
    End Sub

    ' Rules: a name of digits only or with a path character is refused and the file keeps its name.
    <Fact>
    Public Sub BadNamesAreRefused()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/メモ.dat", "x")
        RunMemo(Sub(f)
                    Dim mm = FindNode(f.TreeView1.Nodes, "メモ")
                    f.TreeView1.SelectedNode = mm
                    f.cmHenko.PerformClick()
                    ' Both names are typed into one open edit: 123 is refused as digits only and
                    ' a/b for its slash, each with its message, and メモ.dat keeps its name.
                    TypeLabel(f, mm, "123")
                    TypeLabel(f, mm, "a/b")
                    f.TreeView1.LabelEdit = False
                End Sub)
        Assert.Contains("数字だけでは名前を構成できません", Messages)
        Assert.Contains(Messages, Function(m) m.StartsWith("名前に不適切な文字が含まれています"))
        Assert.True(IO.File.Exists(root & "MemoFolder/メモ.dat"))
    End Sub

    ' Rules: the memo set as the start memo opens at the next start, and the grid state is kept.
    <Fact>
    Public Sub StartMemoAndGridStateCarryOverToTheNextStart()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/a.dat", "A")
        WriteMemo(root & "MemoFolder/b.dat", "B")
        RunMemo(Sub(f)
                    ClickNode(f, FindNode(f.TreeView1.Nodes, "b"))
                    ' cmFirstOpen marks b as the start memo and tsGrid toggles the grid. The
                    ' second start must open b with its text and have GridFlag at 1.
                    f.cmFirstOpen.PerformClick()
                    ClickTool(f.tsGrid)
                End Sub)
        RunMemo(Sub(f)
                    Assert.Equal("b", f.Label1.Text)
                    Assert.Equal("B", f.RichTextBox1.Text.TrimEnd())
                    Assert.Equal(1, Memo.Module1.GridFlag)
                End Sub)
    End Sub
    <Fact>
    Public Sub LineEndTabAndSpaceMarksAreDrawnWithoutAMessage()
        Dim root = NewMemoRoot()
        SaveSetting("TorbeRa.NP", "Memo", "memoCtrlChar", "True")          '改行・タブ・スペースの記号を表示する
        WriteMemo(root & "MemoFolder/a.dat", "一行目 と" & vbTab & "タブ" & vbLf & "最後の行　です")
        RunMemo(Sub(f)
                    ClickNode(f, FindNode(f.TreeView1.Nodes, "a"))
                    ' The paint handler is called directly with Nothing for its arguments, over a
                    ' text holding a half-width space, a tab, a line feed and a full-width space.
                    ' No drawing-failure message may result.
                    f.Panel2_Paint(f.Panel2, Nothing)
                    Pump(300)
                End Sub)
        Assert.DoesNotContain(Messages, Function(m) m.Contains("制御文字の描画に失敗しました"))
    End Sub
    <Fact>
    Public Sub StartMemoIsStillOpenedAfterItsFolderIsRenamed()
        Dim root = NewMemoRoot()
        WriteMemo(root & "MemoFolder/箱/b.dat", "B")
        RunMemo(Sub(f)
                    ClickNode(f, FindNode(f.TreeView1.Nodes, "b"))
                    ' b is set as the start memo while it sits in 箱. After 箱 is renamed to 棚 the
                    ' file must sit in 棚, and the next start must still open b.
                    f.cmFirstOpen.PerformClick()
                    Dim fd = FindNode(f.TreeView1.Nodes, "箱")
                    ClickNode(f, fd)
                    f.cmHenko.PerformClick()
                    TypeLabel(f, fd, "棚")
                End Sub)
        Assert.True(IO.File.Exists(root & "MemoFolder/棚/b.dat"))
        RunMemo(Sub(f)
                    Assert.Equal("b", f.Label1.Text)
                    Assert.Equal("B", f.RichTextBox1.Text.TrimEnd())
                End Sub)
    End Sub
End Class
