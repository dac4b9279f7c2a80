' Keeps a tree of memo folders and memo files in step with a folder on disk, and runs the memo
' editor's text box, right-click menu and auto-save countdown. memoFolderInitDispSub rebuilds the
' tree from memoFolderPath through the recursive TreeViewSub, and GetFullPath maps any node back
' to its disk path, which the drag-drop move, the name checks and the open-memo searches all rely
' on. A node drag moves the node's clone and then the folder or .dat file on disk, and updates
' currentMemoPath when needed. The editor handlers keep updateMemoSw, the undo buttons and the
' context menu state in step with the text box.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports TALNOREL_ClassLibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " ノードのドラッグドロップ "

    ''' <summary>
    ''' Runs only while SourceControl is this tree; DragLeave clears it, so a drop after leaving the
    ''' tree does nothing. Both disk paths are worked out before the node is removed, because the
    ''' node's FullPath stops showing its tree location once it is detached.
    ''' </summary>
    Private Sub TreeView1_DragDrop(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop

        If SourceControl Is sender Then ' ドラッグ＆ドロップ元と先が同じなら実行
            Dim targetPoint As Point = DirectCast(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim targetNode As TreeNode = DirectCast(sender, TreeView).GetNodeAt(targetPoint) ' 移動先ノードを取得
            Dim sourceNode As TreeNode = DirectCast(e.Data.GetData(GetType(TreeNode)), TreeNode) ' 移動元ノードを取得

            Dim srcfullPath, srcNodeText, destPath As String
            If sourceNode.Tag = "Fold" Then
                srcfullPath = GetFullPath("folder", sourceNode)
            Else
                srcfullPath = GetFullPath("file", sourceNode)
            End If
            srcNodeText = sourceNode.Text
            destPath = GetFullPath("folder", targetNode)

            ' Folders collide only with folder children and memos only with memo children, so a
            ' folder and a memo may share a name in one target. Memo tags are matched by their
            ' first four letters.
            If sourceNode.Tag = "Fold" Then ' 同名検索
                For Each nd As TreeNode In targetNode.Nodes
                    If nd.Tag = "Fold" Then
                        If nd.Text = sourceNode.Text Then
                            MsgBox("同名のフォルダが存在するためここにはドロップできません", MsgBoxStyle.Critical, "徒然メモ")
                            sourceNode.BackColor = System.Drawing.Color.White
                            Exit Sub
                        End If
                    End If
                Next
            Else
                For Each nd As TreeNode In targetNode.Nodes
                    If VB.Left(nd.Tag, 4) = "File" Then
                        If nd.Text = sourceNode.Text Then
                            MsgBox("同名のメモが存在するためここにはドロップできません", MsgBoxStyle.Critical, "徒然メモ")
                            sourceNode.BackColor = System.Drawing.Color.White
                            Exit Sub
                        End If
                    End If
                Next
            End If

            ' オープン中のシートの切り替え（移動元への移動時）
            If sourceNode.Tag = "Fold" Then
                ' フォルダへの移動の場合
                If GetFullPath("folder", sourceNode) = VB.Left(memoOpenKey, Len(GetFullPath("folder", sourceNode))) Then
                    ' 移動先のフォルダにオープン中のシートが存在すればリセットする。
                    If MsgBox("最初に開くシートがリセットされます。いいですか？", MsgBoxStyle.YesNo, "徒然メモ") = MsgBoxResult.No Then
                        sourceNode.BackColor = TreeView1.BackColor
                        Exit Sub
                    Else
                        cmReset.PerformClick()
                    End If
                End If
            Else
                ' メモの場合
                If GetFullPath("file", sourceNode) = memoOpenKey Then
                    ' 移動するメモがオープン中なら確認してからリセットする。
                    If MsgBox("最初に開くシートがリセットされます。いいですか？", MsgBoxStyle.YesNo, "徒然メモ") = MsgBoxResult.No Then
                        sourceNode.BackColor = TreeView1.BackColor
                        Exit Sub
                    Else
                        cmReset.PerformClick()
                    End If
                End If
            End If

            ' 表示
            Me.TreeView1.Cursor = Cursors.WaitCursor
            Me.TreeView1.BeginUpdate()

            ' The clone is added before the original is removed, and every child of the target is
            ' recoloured so that the highlight left from the drag is cleared.
            targetNode.Nodes.Add(sourceNode.Clone) ' ノードをコピー
            targetNode.Expand() ' 移動先ノードを展開

            For Each nd As TreeNode In targetNode.Nodes
                nd.BackColor = BaseMiddleColor2
            Next

            sourceNode.Remove() ' 移動元ノードを削除

            ' The disk move follows the tree change. A memo keeps its node text plus .dat as its
            ' file name, for example "A" moved into folder X becomes memoFolderPath\X\A.dat.
            If sourceNode.Tag = "Fold" Then
                System.IO.Directory.Move(srcfullPath, destPath & "\" & System.IO.Path.GetFileName(srcfullPath))
            Else
                ' オープン中のシートの切り替え（継続モードで開いてるメモがある場合）
                encryptSub(RichTextBox1)
                doUndoRedoSub("Clear")
                System.IO.File.Move(srcfullPath, destPath & "\" & srcNodeText & ".dat")
                If currentMemoPath = srcfullPath Then currentMemoPath = destPath & "\" & srcNodeText & ".dat"
                RichTextBox1.Focus()
            End If

            Me.TreeView1.EndUpdate()
            Me.TreeView1.Cursor = Cursors.Default

        End If
    End Sub

    ' ノードのドラッグドロップの準備
    Private Sub TreeView1_DragLeave(
    ByVal sender As Object,
    ByVal e As System.EventArgs
) Handles TreeView1.DragLeave
        ' Drag-drop state is reset when the pointer leaves the tree: the saved node loses its
        ' highlight and SourceControl is cleared.
        If SourceControl Is sender Then
            nodeSave.BackColor = Color.White
            SourceControl = Nothing
        End If
    End Sub

#End Region

    ' REフィールドと右クリックメニュー
    Private Sub RichTextBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseUp
        ' Panel2 is redrawn after clicks, text changes and scrolling so that whatever it paints
        ' stays in line with the text box.
        Panel2.Invalidate()
    End Sub

    ' テキスト変更
    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        ' updateMemoSw marks the memo as changed, and any edit turns on both the toolbar and the
        ' menu undo commands.
        updateMemoSw = True
        Me.tsUndo.Enabled = True
        Me.mnUndo.Enabled = tsUndo.Enabled
        Panel2.Invalidate()
    End Sub

    ' スクロール
    Private Sub RichTextBox1_VScroll(sender As Object, e As EventArgs) Handles RichTextBox1.VScroll
        Panel2.Invalidate()
    End Sub

    Private Sub RichTextBox1_LinkClicked(
    ByVal sender As Object,
    ByVal e As LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' The clicked link text is passed as-is to HtmlLinkClicked.
        Dim hc As New HtmlLinkClicked()
        hc.HtmlLinkClicked(e.LinkText)
    End Sub

    ''' <summary>
    ''' This is a second handler for the same MouseUp event as RichTextBox1_MouseUp, so both run on
    ''' every mouse release. With no selection, a right-click first moves the caret under the
    ''' pointer, and the menu then opens at the click point.
    ''' </summary>
    Private Sub RichTextBox1_ContextMenu2_MouseUp(
    ByVal sender As Object,
    ByVal e As MouseEventArgs) Handles RichTextBox1.MouseUp
        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then
            If DirectCast(sender, RichTextBox).SelectionLength = 0 Then
                DirectCast(sender, RichTextBox).Focus()

                ' The position of index TextLength is just past the last character. Clicks more
                ' than 40 pixels (scaled by perDPIY) below it, or below it and to its right, put
                ' the caret at the end. For example, with perDPIY 1.5 and the last character at
                ' Y=100, any click below Y=160 goes to the end.
                Dim myChr As Integer = DirectCast(sender, RichTextBox).TextLength
                Dim myPoint As Point = DirectCast(sender, RichTextBox).GetPositionFromCharIndex(myChr)
                If e.Y > (myPoint.Y + (40 * perDPIY)) Then ' 40ドットより下の場合
                    DirectCast(sender, RichTextBox).SelectionStart = DirectCast(sender, RichTextBox).TextLength
                Else
                    If e.Y > myPoint.Y AndAlso _
                        e.X >= myPoint.X Then
                        DirectCast(sender, RichTextBox).SelectionStart = DirectCast(sender, RichTextBox).TextLength
                    Else
                        DirectCast(sender, RichTextBox).SelectionStart = DirectCast(sender, RichTextBox).GetCharIndexFromPosition(e.Location)
                    End If
                End If
            End If

            ContextMenuStrip2.Show(DirectCast(sender, Control), New Point(e.X, e.Y))

        End If
    End Sub

    ''' <summary>
    ''' Every item starts enabled except the paste items. Cut, font, colour and delete are then
    ''' turned off when nothing is selected.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(
        sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

        ' 右クリックメニューの状態設定
        Me.cmCopy.Enabled = True
        Me.cmCut.Enabled = True
        Me.cmPaste.Enabled = False
        Me.cmPhotoPaste1.Enabled = False
        Me.cmPhotoPaste2.Enabled = False
        Me.cmPhotoPaste3.Enabled = False
        Me.cmAll_Select.Enabled = True
        Me.cmFont.Enabled = True
        Me.cmFontColor.Enabled = True
        Me.cmDelete2.Enabled = True

        If RichTextBox1.SelectionLength = 0 Then Me.cmCut.Enabled = False

        '  クリップボードにデータがあればペーストメニューをオン
        Dim clipdata As IDataObject
        clipdata = Clipboard.GetDataObject
        ' Text or RTF on the clipboard takes priority. The photo-paste items are considered only
        ' when neither is present.
        If clipdata.GetDataPresent(DataFormats.Text) _
            Or clipdata.GetDataPresent(DataFormats.Rtf) Then
            Me.cmPaste.Enabled = True
        Else
            If clipdata.GetDataPresent(DataFormats.FileDrop) Then ' クリップボードから画像取得
                Dim myFiles As String()
                myFiles = DirectCast _
                (clipdata.GetData(DataFormats.FileDrop), String())
                ' UBound 0 means exactly one dropped file. The items are enabled by extension, but
                ' the file is loaded whatever its extension. A load failure puts the loadFail
                ' resource in PhotoImage and turns the items off again.
                If VB.UBound(myFiles) = 0 Then ' 単一ファイルチェック
                    Dim ex As String = LCase(System.IO.Path.GetExtension(myFiles(0)))
                    If ex = ".jpg" Or ex = ".bmp" Or ex = ".gif" Or ex = ".png" Then
                        Me.cmPhotoPaste1.Enabled = True
                        Me.cmPhotoPaste2.Enabled = True
                        Me.cmPhotoPaste3.Enabled = True
                    End If
                    Try
                        Using stream As New System.IO.FileStream(
                        myFiles(0),
                        System.IO.FileMode.Open,
                        System.IO.FileAccess.Read)
                            Using src As Image = Image.FromStream(stream, True, True)
                                ' The image is copied into a new Bitmap so that PhotoImage does
                                ' not depend on the stream, which is closed when the Using block
                                ' ends.
                                PhotoImage = New Bitmap(src)
                            End Using
                        End Using
                    Catch exc As Exception
                        PhotoImage = My.Resources.loadFail
                        Me.cmPhotoPaste1.Enabled = False
                        Me.cmPhotoPaste2.Enabled = False
                        Me.cmPhotoPaste3.Enabled = False
                    End Try
                End If
            End If
        End If

        If RichTextBox1.SelectionLength = 0 Then _
            Me.cmFont.Enabled = False

        If RichTextBox1.SelectionLength = 0 Then _
            Me.cmFontColor.Enabled = False

        Me.csBullet.Visible = True

        '-----------------------------------
        ' 番号ふりが未設定ならリセットメニューを非表示
        '-----------------------------------
        Me.csBulletReset.Visible = IIf(
            getBulletNumbering(RichTextBox1) = 0, False, True)

        ' 和暦カレンダーの設定
        Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
        ' With the Japanese calendar set on this culture, "gg" prints the era name and "yy" the
        ' year within the era for cmDateAdd5. The other date items use the current culture.
        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        cmDateAdd1.Text = Today.ToString("yyyy/MM/dd")
        cmDateAdd2.Text = DateString
        cmDateAdd3.Text = FormatDateTime(Today, DateFormat.LongDate)
        cmDateAdd4.Text = Today.ToString("yyyy年M月d日（ddd）")
        cmDateAdd5.Text = Today.ToString("ggyy年M月d日dddd", ci)

        ' The "HH" string is always two digits, so comparing it as text works. For example, "09" <
        ' "12" gives AM and 午前, while "12" and above give PM and 午後.
        Dim m1 As String = IIf(Now.ToString("HH") >= "12", "PM", "AM")
        Dim m2 As String = IIf(Now.ToString("HH") >= "12", "午後", "午前")

        ' The time labels use unpadded fields, so 9:05:03 shows as 9:5:3. The labels are set when
        ' the menu opens, so cmTimeAdd_Click inserts the time as it was at that moment.
        cmTimeAdd1.Text = Now.ToString("H:m:s")
        cmTimeAdd2.Text = Now.ToString("h:m:s") & m1
        cmTimeAdd3.Text = m2 & Now.ToString("h時m分s秒")
        cmTimeAdd4.Text = Now.ToString("H:m")
        cmTimeAdd5.Text = Now.ToString("h:m") & m1
        cmTimeAdd6.Text = m2 & Now.ToString("h時m分")

        If RichTextBox1.SelectionLength = 0 Then
            Me.cmDelete2.Enabled = False
        End If

    End Sub

    ' コピー
    Private Sub cmCopy_Click(sender As Object, e As EventArgs) Handles cmCopy.Click
        ' With no selection, the whole text is copied and the selection is then collapsed to zero
        ' length again.
        If RichTextBox1.SelectionLength = 0 Then
            RichTextBox1.SelectAll()
            RichTextBox1.Copy()
            RichTextBox1.SelectionLength = 0
        Else
            RichTextBox1.Copy()
        End If
    End Sub

    Private Sub cmCut_Click(sender As Object, e As EventArgs) Handles cmCut.Click
        RichTextBox1.Copy()
        ' Assigning an empty string to SelectedRtf deletes the selection after it has been copied.
        RichTextBox1.SelectedRtf = ""
    End Sub

    Private Sub cmPaste_Click(sender As Object, e As EventArgs) Handles cmPaste.Click
        Dim clipdata As IDataObject = Clipboard.GetDataObject
        ' RTF is preferred so that formatting survives, and plain text is used only when no RTF is
        ' offered.
        If clipdata.GetDataPresent(DataFormats.Rtf) = True Then
            RichTextBox1.SelectedRtf = clipdata.GetData(DataFormats.Rtf)
        Else
            If clipdata.GetDataPresent(DataFormats.Text) = True Then
                RichTextBox1.SelectedText = clipdata.GetData(DataFormats.Text)
            End If
        End If
    End Sub

    Private Sub cmPhotoPaste1_Click(sender As Object, e As EventArgs) Handles cmPhotoPaste1.Click
        ' The three photo-paste commands differ only in the third argument passed to
        ' InsertImageIntoRtb, which is 70, 150 or 250.
        InsertImageIntoRtb(RichTextBox1, PhotoImage, 70)
    End Sub

    Private Sub cmPhotoPaste2_Click(sender As Object, e As EventArgs) Handles cmPhotoPaste2.Click
        InsertImageIntoRtb(RichTextBox1, PhotoImage, 150)
    End Sub

    Private Sub cmPhotoPaste3_Click(sender As Object, e As EventArgs) Handles cmPhotoPaste3.Click
        InsertImageIntoRtb(RichTextBox1, PhotoImage, 250)
    End Sub

    Private Sub cmAll_Select_Click(sender As Object, e As EventArgs) Handles cmAll_Select.Click
        RichTextBox1.SelectAll()
        Panel2.Invalidate()
    End Sub

    ' フォントダイアログの表示
    Private Sub cmFont_Click(sender As Object, e As EventArgs) Handles cmFont.Click
        Using FontDlg As New FontDialog
            FontDlg.FontMustExist = True
            FontDlg.ShowColor = False
            FontDlg.AllowVerticalFonts = False
            FontDlg.ShowEffects = True
            FontDlg.ShowApply = True
            ' SelectionFont is Nothing when the selection mixes fonts, and the dialog then opens
            ' with its own default.
            If Not RichTextBox1.SelectionFont Is Nothing Then
                ' デフォルトフォント
                FontDlg.Font = RichTextBox1.SelectionFont
            End If
            If FontDlg.ShowDialog = DialogResult.OK Then
                RichTextBox1.SelectionFont = FontDlg.Font
            End If
        End Using
    End Sub

    ' フォントカラーの表示
    Private Sub cmFontColor_Click(sender As Object, e As EventArgs) Handles cmFontColor.Click
        Dim myCDC As New ColorDialogClass(RichTextBox1.SelectionColor)
        ' The colour is applied only when ResultPro is 1.
        If myCDC.ResultPro = 1 Then
            RichTextBox1.SelectionColor = myCDC.newColorPro
        End If
        myCDC = Nothing
    End Sub

    ' ------------
    ' 自動段落番号
    ' ------------
    Private Sub csBullet_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles csBullet.DropDownItemClicked
        Dim bn As Integer = 0

        ' The names are matched in lower case and mapped to codes 1 to 7. An unknown item name
        ' leaves bn at 0, and 0 is still passed on.
        Select Case e.ClickedItem.Name.ToLower
            Case "csbullet1000"
                bn = 1
            Case "csbullet2000"
                bn = 2
            Case "csbullet2100"
                bn = 3
            Case "csbullet2200"
                bn = 4
            Case "csbullet3000"
                bn = 5
            Case "csbullet3100"
                bn = 6
            Case "csbullet3200"
                bn = 7
        End Select

        setBulletNumberingSub(RichTextBox1, bn, 1)

    End Sub

    ' 日時の追加
    Sub cmDateAdd_Click(sender As Object, e As EventArgs) Handles _
    cmDateAdd1.Click, cmDateAdd2.Click, cmDateAdd3.Click, cmDateAdd4.Click, cmDateAdd5.Click
        ' The menu item's own label, filled in by ContextMenuStrip2_Opening, is inserted at the
        ' caret, replacing any selection.
        RichTextBox1.SelectedText = sender.text
    End Sub

    Sub cmTimeAdd_Click(sender As Object, e As EventArgs) Handles _
    cmTimeAdd1.Click, cmTimeAdd2.Click, cmTimeAdd3.Click, cmTimeAdd4.Click, cmTimeAdd5.Click, cmTimeAdd6.Click
        RichTextBox1.SelectedText = sender.text
    End Sub

    Private Sub cmDelete2_Click(sender As Object, e As EventArgs) Handles cmDelete2.Click
        RichTextBox1.SelectedRtf = ""
    End Sub

    ' ++++++++++++
    ' 処理関連
    ' ++++++++++++

    ' 自動保存
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' ステータスの表示及び設定分数の自動保存

        If autoSaveInterval > 0 Then
            ' Each tick takes 5000 ms off the countdown. For example, 95000 becomes 90000, shown
            ' as 1分30秒. Below 60000 only seconds are shown, so 45000 shows as 45秒.
            autoSaveTimer -= 5000 ' 自動保存カウンターのデクリメント

            If autoSaveTimer >= 60000 Then
                Dim autoSec As Int16 = Math.Round(autoSaveTimer / 1000)
                Dim autoMin As Int16 = Int(autoSec / 60)
                autoSec = autoSec - (autoMin * 60)
                ssLabel2.Text = "自動保存まで" & autoMin & "分" & autoSec & "秒"

            ElseIf autoSaveTimer > 0 Then
                ssLabel2.Text = "自動保存まで" & (autoSaveTimer / 1000) & "秒"

            Else
                ' 自動保存実行
                encryptSub(RichTextBox1)
                ssLabel2.Text = "自動保存が完了しました"
                autoSaveTimer = (autoSaveInterval * 60 * 1000)

            End If

        End If

    End Sub

    '-----------------------------
    ' memoFolderとTreeViewの表示、読み込み、作成
    '-----------------------------

    Sub memoFolderInitDispSub()

        Dim myNodeTop As TreeNode

        ' TreeViewプロパティ
        TreeView1.Sorted = IIf(memoSort = 0, False, True)

        TreeView1.ImageList = ImageList2

        ' 画面クリア
        TreeView1.Nodes.Clear()

        ' ツリーの読み込み
        ' 基底フォルダ
        myNodeTop = New TreeNode
        myNodeTop.ImageIndex = FolderIcon_Close
        myNodeTop.SelectedImageIndex = FolderIcon_Close
        ' The root text 徒然メモ is four characters long, and GetFullPath relies on that by dropping
        ' the first four characters of FullPath.
        myNodeTop.Text = "徒然メモ"
        myNodeTop.Tag = "Fold"
        TreeView1.Nodes.Add(myNodeTop)

        ' フォルダ、ファイルのノード
        TreeViewSub(myNodeTop, memoFolderPath)

        ' memoExpand 1 opens every level. Any other value opens only the root's children.
        If memoExpand = 1 Then
            myNodeTop.ExpandAll()
        Else
            myNodeTop.Expand()
        End If

    End Sub

    ''' <summary>
    ''' Files are added before subfolders, and each subfolder is walked depth-first. Every file is
    ''' listed whatever its extension, shown without it and tagged "File".
    ''' </summary>
    Private Sub TreeViewSub(ByRef nd As TreeNode, ByRef fPath As String)
        Dim myNode As TreeNode

        For Each itm1 As String In System.IO.Directory.GetFiles(fPath)
            myNode = New TreeNode
            myNode.ImageIndex = MemoIcon_Normal
            myNode.SelectedImageIndex = MemoIcon_Normal
            myNode.Text = Path.GetFileNameWithoutExtension(itm1)
            myNode.Tag = "File"
            nd.Nodes.Add(myNode)
        Next itm1

        For Each itm2 As String In System.IO.Directory.GetDirectories(fPath)
            Dim myNode_d As New TreeNode
            myNode_d.ImageIndex = FolderIcon_Close
            myNode_d.SelectedImageIndex = FolderIcon_Close
            myNode_d.Text = Path.GetFileName(itm2)
            myNode_d.Tag = "Fold"
            nd.Nodes.Add(myNode_d)
            TreeViewSub(myNode_d, itm2)
        Next itm2
    End Sub

    Private Function memoNameCheckSub(ByRef para As Int16, ByRef fName As String, ByRef pathName As String) As Boolean
        ' フォルダ名、新規メモのファイル名に誤った文字が含まれていないかをチェックする
        ' para=1:フォルダ　para=2:メモ
        ' 戻り値　True:誤りあり　False:誤り無し

        Dim InvalidFn As Char() ' 不明なファイル名
        InvalidFn = System.IO.Path.GetInvalidFileNameChars

        memoNameCheckSub = False

        ' The checks run in order and stop at the first failure with a message, returning True. An
        ' empty name passes all three character checks.
        If VB.Left(fName, 1) = " " Then
            MsgBox("名前に誤った文字が含まれています", MsgBoxStyle.OkOnly, "徒然メモ")
            memoNameCheckSub = True
            Exit Function
        End If

        If fName.IndexOfAny(InvalidFn) <> -1 Then
            MsgBox("名前に不適切な文字が含まれています（\/:*?""<>|）", MsgBoxStyle.OkOnly, "徒然メモ")
            memoNameCheckSub = True
            Exit Function
        End If

        ' A name made only of a number, such as "123", is rejected.
        If IsNumeric(fName) Then
            MsgBox("数字だけでは名前を構成できません", MsgBoxStyle.OkOnly, "徒然メモ")
            memoNameCheckSub = True
            Exit Function
        End If

        ' 名前が一致するフォルダ、ファイルが既に存在する場合はエラー
        ' フォルダ
        If para = 1 Then
            If System.IO.Directory.Exists(pathName) = True Then
                MsgBox("同名のフォルダが存在します。再入力してください", MsgBoxStyle.OkOnly, "徒然メモ")
                memoNameCheckSub = True
            End If
            Exit Function
        End If

        ' ファイル
        If para = 2 Then
            If System.IO.File.Exists(pathName) = True Then
                MsgBox("同名のメモが存在します。再入力してください", MsgBoxStyle.OkOnly, "徒然メモ")
                memoNameCheckSub = True
            End If
            Exit Function
        End If

    End Function

    Private Function GetFullPath(
        ByVal para As String,
        ByVal nd As TreeNode) As String
        ' FullPath minus its first four characters is added to memoFolderPath. For example,
        ' 徒然メモ\A\B becomes memoFolderPath\A\B, with .dat added for a file. This assumes the
        ' backslash path separator and the root text set in memoFolderInitDispSub.
        If para.ToLower = "file" Then
            ' ファイル
            GetFullPath = memoFolderPath & Mid(nd.FullPath, 5) & ".dat"
        Else
            ' フォルダ
            GetFullPath = memoFolderPath & Mid(nd.FullPath, 5)
        End If
    End Function

    Private Function CatNameCreateSub(path As String) As String
        ' 新規フォルダの作成
        Dim str As String
        Dim newNameSeq As Integer = 0

        ' Disk folders named 新しいフォルダ_N are scanned, and the highest N plus one is returned. For
        ' example, _1, _3 and _x give _4, and a folder with none of these gives _1. Suffixes that
        ' are not numbers are ignored.
        For Each itm As String In System.IO.Directory.GetDirectories(path)
            str = System.IO.Path.GetFileName(itm)
            If str.Length > 8 AndAlso str.Substring(0, 8) = "新しいフォルダ_" Then
                Dim no As Integer
                If Integer.TryParse(str.Substring(8), no) AndAlso newNameSeq < no Then
                    newNameSeq = no
                End If
            End If
        Next

        newNameSeq += 1
        Return "新しいフォルダ_" & newNameSeq

    End Function

    Private Function SheetNameCreateSub(sn As System.Windows.Forms.TreeNode) As String
        Dim str As String
        Dim newNameSeq As Integer = 0

        ' This works like CatNameCreateSub, but it scans the node's "File" children in the tree
        ' rather than the disk. 新しいメモ_2 and 新しいメモ_5 give 新しいメモ_6.
        For Each nd As System.Windows.Forms.TreeNode In sn.Nodes
            If nd.Tag = "File" Then
                str = nd.Text
                If str.Length > 6 AndAlso str.Substring(0, 6) = "新しいメモ_" Then
                    Dim no As Integer
                    If Integer.TryParse(str.Substring(6), no) AndAlso newNameSeq < no Then
                        newNameSeq = no
                    End If
                End If
            End If
        Next

        newNameSeq += 1
        Return "新しいメモ_" & newNameSeq

    End Function

    ''' <summary>
    ''' Every node not tagged "Fold", at any depth, is given the normal memo icon.
    ''' </summary>
    Private Sub allNodeRecursiveSub(tn As TreeNode)
        For Each nd As TreeNode In tn.Nodes
            If nd.Tag = "Fold" Then
                allNodeRecursiveSub(nd)
            Else
                nd.ImageIndex = MemoIcon_Normal
                nd.SelectedImageIndex = MemoIcon_Normal
            End If
        Next
    End Sub

    Private Sub allNodeRecursiveSub2(tn As TreeNode)
        For Each nd As TreeNode In tn.Nodes
            If nd.Tag = "Fold" Then
                allNodeRecursiveSub2(nd)
            Else
                ' The memo whose path equals memoOpenKey gets the open icon, is selected and
                ' loaded through memoReadSub, and its path is shown in the status bar. Exit Sub
                ' leaves only the current level of recursion, so the levels above keep scanning
                ' their remaining nodes.
                If GetFullPath("file", nd) = memoOpenKey Then
                    nd.ImageIndex = MemoIcon_Open
                    nd.SelectedImageIndex = MemoIcon_Open
                    TreeView1.SelectedNode = nd
                    memoReadSub(nd)
                    ' When memoPosition is 0 the caret goes to the end, because the text box
                    ' clamps a SelectionStart of Rtf.Length, which is at least the text length.
                    ' Otherwise the caret goes to the start.
                    RichTextBox1.SelectionStart = IIf(memoPosition = 0, RichTextBox1.Rtf.Length, 0)
                    ssLabel1.Text = GetFullPath("file", nd)
                    nd.Parent.Expand()
                    Exit Sub
                End If
            End If
        Next
    End Sub

    Public Sub allNodeRecursiveSub3(tn As TreeNode)
        For Each nd As TreeNode In tn.Nodes
            If nd.Tag = "Fold" Then
                allNodeRecursiveSub3(nd)
            Else
                ' Only the memo matching currentMemoPath is selected and its parent expanded.
                ' Icons and text are left as they are.
                If GetFullPath("file", nd) = currentMemoPath Then
                    TreeView1.SelectedNode = nd
                    nd.Parent.Expand()
                    Exit Sub
                End If
            End If
        Next
    End Sub

End Class
