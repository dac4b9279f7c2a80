' Shows the emoticon list from the emoticon XML file in a four-column grid (load number, emoticon
' text, reading, display state), lets the user edit it, and writes it back. On Shown the rows come
' from the shared arrays FaceMarkString, FaceMarkYomi and FaceMarkDisplay once
' FaceXmlFileRead("yes") returns True. Any keystroke in a cell editor, or a click on a display
' cell, enables tsSave and tsInit, and tsSave.Enabled doubles as the unsaved-changes flag checked
' on closing. Saving validates the rows, sorts them by reading, rebuilds the children of
' xmlFaRoot, saves xmlFaDoc, re-reads the file with "no" and refreshes the main form's emoticon
' toolbar. Window bounds and help visibility persist through GetSetting/SaveSetting.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.DataGridView
Imports System.ComponentModel
Imports System.Xml
Imports System.IO
Imports TRZR_ClassLibrary.Gradation
Imports Microsoft.VisualBasic.FileIO
Namespace TorbeRa.NX
Public Class frmFaceMarkAdd

    '===================================================================
    'グローバル変数                                                      
    '===================================================================
    Dim DGVTextBox As DataGridViewTextBoxEditingControl = Nothing
    ''' <summary>
    ''' Background color of the row under the mouse, saved on CellMouseEnter so CellMouseLeave can
    ''' restore it; a display toggle updates it so leaving restores the new color, not the one
    ''' before the toggle.
    ''' </summary>
    Dim ColorSave As System.Drawing.Color = Nothing
    ''' <summary>
    ''' Help panel visibility read from the registry in Load and applied to GroupBox1 there.
    ''' </summary>
    Dim HelpVisible As Boolean
    ''' <summary>
    ''' Set by DataSaveSub when writing the file throws, so the save path stops before rereading and
    ''' closing.
    ''' </summary>
    Dim SaveError As Boolean

    ''' <summary>
    ''' Order matters: the registry read must come before GroupBox1.Visible = HelpVisible, and
    ''' HelpBtn must be placed at GroupBox1's bottom-right before HelpVisibleSub sizes the grid from
    ''' HelpBtn.Top.
    ''' </summary>
    Private Sub frmFaceMarkAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '顔文字設定画面情報レジストリから取得
        Dim Syori As String = "Get"
        ' Each GetSetting falls back to the current designer value when the key is absent.
        FaceMarkAdd_RegistrySub(Syori)

        'DatagridViewの初期化
        DataGridViewInitSub()

        '右下状態表示部クリア
        tsLabel1.Text = ""
        ' Both buttons stay disabled until an edit or a display toggle re-enables them.
        tsSave.Enabled = False
        tsInit.Enabled = False

        '利用方法（ヘルプ）の表示位置調整
        HelpBtn.Top = GroupBox1.Bottom - HelpBtn.Height
        HelpBtn.Left = GroupBox1.Right - HelpBtn.Width

        '利用方法（ヘルプ）可視設定
        '　※ツールチップ表示を開閉に変更のため
        GroupBox1.Visible = HelpVisible

        '利用方法（ヘルプ）の表示状態により位置を調整
        HelpVisibleSub()

        '利用方法（ヘルプ）を最前面に
        HelpBtn.BringToFront()

    End Sub

    ''' <summary>
    ''' Loading the data here rather than in Load; FaceDataReadAndDisplaySub may call Close when the
    ''' read fails.
    ''' </summary>
    Private Sub frmFaceMarkAdd_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        '顔文字XMLファイル読み込み&表示
        FaceDataReadAndDisplaySub()

    End Sub

    ''' <summary>
    ''' Repaints the form background as a gradation between the shared base colors on every Paint.
    ''' </summary>
    Public Sub frmFaceMarkAdd_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint

        Dim graGradation As New TRZR_ClassLibrary.Gradation
        graGradation.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)

    End Sub

    ''' <summary>
    ''' The prompt appears only while tsSave is enabled; the save path disables it first, so a
    ''' successful save closes without asking. Answering No cancels the close, skipping the registry
    ''' write and leaving the main form's emoticon buttons disabled.
    ''' </summary>
    Private Sub frmFaceMarkAdd_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing

        '修正がある場合確認メッセージ
        If tsSave.Enabled = True Then
            Dim rtn As Microsoft.VisualBasic.MsgBoxResult =
                MsgBox("更新されている可能性があります。保存せずに閉じてもいいですか？", vbYesNo + vbQuestion, "徒然Diary.NX")
            If rtn = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        '顔文字設定画面情報レジストリ書き込み
        Dim Syori As String = "Save"
        ' Stores the current bounds and help visibility for the next Load.
        FaceMarkAdd_RegistrySub(Syori)

        'ボタン復旧
        Form1.tsFaceMark.Enabled = True
        Form1.mnFaceMarkAdd.Enabled = True

    End Sub

    ''' <summary>
    ''' Hand cursor while over the three toolbar buttons, restored by the MouseLeave handler below.
    ''' </summary>
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) _
        Handles tsSave.MouseEnter, tsExit.MouseEnter, tsInit.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) _
        Handles tsSave.MouseLeave, tsExit.MouseLeave, tsInit.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name, so renaming a toolbar item silently disables its
    ''' branch.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Select Case e.ClickedItem.Name
            Case "tsExit"
                '終了
                Me.Close()
            Case "tsSave"
                'データグリッドビュー値読込み
                DataGridView1.EndEdit()

                '顔文字が設定されていないのに、読みが設定されている場合エラー
                Dim chkrow As Integer
                ' Rejects any row with only one of emoticon and reading filled, e.g. "(^^)" with
                ' an empty reading, before anything is written. Under late binding a Nothing cell
                ' value compares equal to "", so the blank new-row placeholder passes the check.
                For chkrow = 0 To DataGridView1.Rows.Count - 1
                    If (DataGridView1.Item(1, chkrow).Value <> "" And DataGridView1.Item(2, chkrow).Value = "") _
                        Or (DataGridView1.Item(1, chkrow).Value = "" And DataGridView1.Item(2, chkrow).Value <> "") Then
                        MsgBox("顔文字と読みの両方が揃っていないデータがあります", vbCritical, "徒然Diary.NX")
                        Return
                    End If
                Next chkrow

                '読み昇順
                DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

                '顔文字XMLファイル書き込み
                DataSaveSub()
                ' On a write failure the form stays open with tsSave still enabled, so the user
                ' can retry or close with the prompt.
                If SaveError Then Return
                ' Disabled before Close so the Closing handler does not ask about unsaved changes.
                tsSave.Enabled = False
                tsInit.Enabled = False

                '新規に顔文字XMLファイル読込み
                Dim Rtn As Boolean = FaceXmlFileRead("no")

                '顔文字ツールバー表示更新
                If Rtn = True Then Form1.ToolStripFaceMarkSetSub()

                '終了
                Me.Close()
            ' Discards edits by reloading the grid from the file.
            Case "tsInit"
                '顔文字XMLファイル読み込み&表示
                FaceDataReadAndDisplaySub()
                tsSave.Enabled = False
                tsInit.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Escape goes through the normal close, including the unsaved-changes prompt.
    ''' </summary>
    Private Sub frmFaceMarkAdd_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the help panel, then resizes the grid and swaps the tooltip text to match.
    ''' </summary>
    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click

        '利用方法（ヘルプ）表示開閉
        If GroupBox1.Visible = True Then
            GroupBox1.Visible = False
        Else
            GroupBox1.Visible = True
        End If
        HelpVisibleSub()

    End Sub

    ''' <summary>
    ''' The editing TextBox is reused between cells, so the KeyDown handler attached here is removed
    ''' again in CellEndEdit to avoid stacking duplicate handlers.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
        Handles DataGridView1.EditingControlShowing

        '現在のコントロールがDataGridViewのテキストボックスの場合、
        'DGVTextBoxという変数にコントロールを格納する
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            DGVTextBox = CType(e.Control, DataGridViewTextBoxEditingControl)

            'KeyDownイベントハンドラを追加
            AddHandler DGVTextBox.KeyDown, AddressOf DGVTextBox_KeyDown

        End If
    End Sub

    ''' <summary>
    ''' Any key in a cell editor, even an arrow key, marks the data as changed.
    ''' </summary>
    Private Sub DGVTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        tsSave.Enabled = True
        tsInit.Enabled = True

    End Sub

    ''' <summary>
    ''' Detaches the editor's KeyDown handler, then normalizes the display column of the edited row.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        'KeyDownイベントハンドラを削除する
        RemoveHandler DGVTextBox.KeyDown, AddressOf DGVTextBox_KeyDown

        If Not DGVTextBox Is Nothing Then
            DGVTextBox = Nothing
        End If

        '・両項目ともNullの場合、表示の影響を無くす
        If DataGridView1.Item(1, e.RowIndex).Value = "" _
            And DataGridView1.Item(2, e.RowIndex).Value = "" Then
            ' A row emptied of both emoticon and reading gets an empty display cell and white
            ' background, so DataSaveSub skips it.
            DisplaySetSub("", e.RowIndex)
            DataGridView1.Item(3, e.RowIndex).Style.Font = New Font("MS UI Gothic", 8)

            '非表示項目の場合、設定を継承させる
        ElseIf DataGridView1.Item(3, e.RowIndex).Value = "" Then
            ' A newly typed row has an empty display cell; it is set to "非表示", which DataSaveSub
            ' writes as "True".
            DisplaySetSub("非表示", e.RowIndex)
            DataGridView1.Item(3, e.RowIndex).Style.Font = New Font("MS UI Gothic", 8)
        End If

    End Sub

    ''' <summary>
    ''' Highlights all four cells of a row that has emoticon text; header cells (RowIndex -1) and
    ''' empty rows are ignored. Only column 0's color is saved, which works because DisplaySetSub
    ''' gives all four cells the same color.
    ''' </summary>
    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter

        'ヘッダー以外
        'データが存在する場合
        If e.RowIndex >= 0 Then
            If DataGridView1.Item(1, e.RowIndex).Value <> "" Then
                'マウスポインタが載っている背景色変更　色を保持
                ColorSave = DataGridView1.Item(0, e.RowIndex).Style.BackColor

                DataGridView1.Item(0, e.RowIndex).Style.BackColor = BaseMiddleColor2
                DataGridView1.Item(1, e.RowIndex).Style.BackColor = BaseMiddleColor2
                DataGridView1.Item(2, e.RowIndex).Style.BackColor = BaseMiddleColor2
                DataGridView1.Item(3, e.RowIndex).Style.BackColor = BaseMiddleColor2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the color saved on enter, under the same row conditions, so enter and leave stay
    ''' paired.
    ''' </summary>
    Private Sub DataGridView1_CellMouseLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        'ヘッダー以外
        'データが存在する場合
        If e.RowIndex >= 0 Then
            If DataGridView1.Item(1, e.RowIndex).Value <> "" Then
                'マウスポインタが載っている背景色の戻し　保持した色
                DataGridView1.Item(0, e.RowIndex).Style.BackColor = ColorSave
                DataGridView1.Item(1, e.RowIndex).Style.BackColor = ColorSave
                DataGridView1.Item(2, e.RowIndex).Style.BackColor = ColorSave
                DataGridView1.Item(3, e.RowIndex).Style.BackColor = ColorSave
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 0 inserts the current row's emoticon at the selection of the RichTextBox returned by
    ''' getRtbActiveCtl and focuses it. Column 3 toggles 表示/非表示 and marks the data changed. An empty
    ''' display cell (blank or new row) does nothing.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

        'ヘッダー以外
        If e.RowIndex >= 0 Then

            Select Case e.ColumnIndex
                Case 0
                    If DataGridView1.CurrentRow.Cells(1).Value <> "" Then
                        Dim rtb As System.Object = getRtbActiveCtl()
                        If rtb IsNot Nothing Then
                            CType(rtb, RichTextBox).SelectedText = DataGridView1.CurrentRow.Cells(1).Value.ToString
                            CType(rtb, RichTextBox).Focus()
                            DataGridView1.ClearSelection()

                        Else
                            MsgBox("マウスカーソルをトピックス、本文、徒然ボードのいずれかに置いて下さい",
                                MsgBoxStyle.Information, "徒然Diary.NX")
                            Exit Sub
                        End If
                    End If
                Case 3
                    Select Case DataGridView1.CurrentRow.Cells(3).Value
                        Case ""
                            Exit Sub
                        Case "表示"
                            DisplaySetSub("非表示", DataGridView1.CurrentRow.Index)
                            ColorSave = DataGridView1.CurrentRow.Cells(0).Style.BackColor
                            tsSave.Enabled = True
                            tsInit.Enabled = True
                        Case "非表示"
                            DisplaySetSub("表示", DataGridView1.CurrentRow.Index)
                            ColorSave = DataGridView1.CurrentRow.Cells(0).Style.BackColor
                            tsSave.Enabled = True
                            tsInit.Enabled = True
                    End Select
            End Select
        End If

    End Sub

    ''' <summary>
    ''' The grid's bottom follows HelpBtn.Top when help is hidden, or stops 8 pixels scaled by
    ''' perDpiY above GroupBox1 when it is shown, e.g. 12 pixels at perDpiY 1.5.
    ''' </summary>
    Private Sub HelpVisibleSub()

        If GroupBox1.Visible = False Then
            DataGridView1.Height = HelpBtn.Top - DataGridView1.Top
            ToolTip1.SetToolTip(HelpBtn, "利用方法（ヘルプ）を開く")
        Else
            DataGridView1.Height = GroupBox1.Top - DataGridView1.Top - 8 * perDpiY
            ToolTip1.SetToolTip(HelpBtn, "利用方法（ヘルプ）を閉じる")
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the shared arrays filled by the read. If the read returns False the
    ''' form closes instead.
    ''' </summary>
    Private Sub FaceDataReadAndDisplaySub()

        'データ初期化
        DataGridView1.Rows.Clear()

        '顔文字XMLファイル読み込み&表示
        Dim Result As Boolean = FaceXmlFileRead("yes")

        If Result = True Then

            'データグリッドビュー表示
            If FaceMarkString IsNot Nothing Then

                ' Rows are added in array order, so row i matches index i when the display style
                ' is applied; column 0 keeps that load number even after the sort below reorders
                ' rows.
                For i As Integer = 0 To FaceMarkString.GetUpperBound(0)
                    Dim DGVDat(3) As String
                    DGVDat(0) = i + 1
                    DGVDat(1) = FaceMarkString(i)
                    DGVDat(2) = FaceMarkYomi(i)
                    DGVDat(3) = ""
                    DataGridView1.Rows.Add(DGVDat)

                    '表示を設定
                    Select Case FaceMarkDisplay(i)
                        ' Stored "True" maps to 非表示 (white) and "False" to 表示 (pink), the reverse
                        ' of DataSaveSub's mapping. Any other value leaves the display cell empty.
                        Case "True"
                            DisplaySetSub("非表示", i)
                        Case "False"
                            DisplaySetSub("表示", i)
                    End Select

                    DataGridView1.Item(3, i).Style.Font = New Font("メイリオ", 7)

                Next
            End If

            '行追加許可
            DataGridView1.AllowUserToAddRows = True

            '読み昇順
            DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

            '左下状態表示部
            Me.tsLabel1.Text = "登録数:" + (DataGridView1.RowCount - 1).ToString() + "件"
            ' RowCount - 1 leaves out the new-row placeholder enabled just above, e.g. 5 entries
            ' give RowCount 6 and "登録数:5件".
            DataGridView1.ClearSelection()

        Else
            '顔文字XMLファイルorスキーマファイルがない場合
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Writes disp into the display column and colors all four cells: "表示" pink (#FFDDDD), "非表示" or
    ''' "" white. Any other string sets the text only.
    ''' </summary>
    Private Sub DisplaySetSub(ByVal disp As String, ByVal row As Integer)

        DataGridView1.Item(3, row).Value = disp

        Select Case disp
            Case "表示"
                DataGridView1.Item(0, row).Style.BackColor = Drawing.ColorTranslator.FromHtml("#FFDDDD")
                DataGridView1.Item(1, row).Style.BackColor = Drawing.ColorTranslator.FromHtml("#FFDDDD")
                DataGridView1.Item(2, row).Style.BackColor = Drawing.ColorTranslator.FromHtml("#FFDDDD")
                DataGridView1.Item(3, row).Style.BackColor = Drawing.ColorTranslator.FromHtml("#FFDDDD")
            Case "非表示"
                DataGridView1.Item(0, row).Style.BackColor = Color.White
                DataGridView1.Item(1, row).Style.BackColor = Color.White
                DataGridView1.Item(2, row).Style.BackColor = Color.White
                DataGridView1.Item(3, row).Style.BackColor = Color.White

            Case ""
                DataGridView1.Item(0, row).Style.BackColor = Color.White
                DataGridView1.Item(1, row).Style.BackColor = Color.White
                DataGridView1.Item(2, row).Style.BackColor = Color.White
                DataGridView1.Item(3, row).Style.BackColor = Color.White

        End Select

    End Sub

    ''' <summary>
    ''' Exits unless tsSave is enabled. Clears every child and attribute of xmlFaRoot, then appends
    ''' one faceData element per non-empty row, in current grid order.
    ''' </summary>
    Private Sub DataSaveSub()
        '顔文字ドキュメントの再設定

        If tsSave.Enabled = False Then Exit Sub

        'DataGridView値読込み
        DataGridView1.EndEdit()

        'XMLのRootのChildをすべて削除
        xmlFaRoot.RemoveAll()

        '空行数カウント
        Dim KuuGyo As Integer = 0
        ' Counts blank rows from the bottom up to the last row with emoticon text, e.g. 10 rows
        ' whose last two are empty give KuuGyo 2, so the loop below covers rows 0 to 7.
        Dim cnt As Integer
        For cnt = DataGridView1.RowCount - 1 To 0 Step -1
            If DataGridView1.Item(1, cnt).Value <> "" Then
                Exit For
            End If
            KuuGyo += 1
        Next cnt

        ''DataGridView行数で顔文字ドキュメントを再設定
        For cnt = 0 To DataGridView1.RowCount - 1 - KuuGyo

            ' Blank rows in the middle are skipped here; the validation in ItemClicked guarantees
            ' their reading is empty too.
            If DataGridView1.Item(1, cnt).Value <> "" Then

                'XmlDocument要素作成
                Dim xmlFaceData As XmlElement = xmlFaDoc.CreateElement("faceData")
                Dim xmlFace As XmlElement = xmlFaDoc.CreateElement("顔文字")
                Dim xmlFaceYomi As XmlElement = xmlFaDoc.CreateElement("読み")
                Dim xmlDisp As XmlElement = xmlFaDoc.CreateElement("表示")

                'XmlDocumentテキスト作成
                Dim xwrFace As XmlText = xmlFaDoc.CreateTextNode(CrLfTabDeleteSub(DataGridView1.Item(1, cnt).Value.ToString))
                Dim xwrFaceYomi As XmlText = xmlFaDoc.CreateTextNode(CrLfTabDeleteSub(DataGridView1.Item(2, cnt).Value.ToString))
                Dim xwrDisp As XmlText
                ' 非表示 is stored as "True"; 表示 and anything else as "False".
                If DataGridView1.Item(3, cnt).Value = "非表示" Then
                    xwrDisp = xmlFaDoc.CreateTextNode("True")
                Else
                    xwrDisp = xmlFaDoc.CreateTextNode("False")
                End If


                '要素にテキストを追加
                xmlFace.AppendChild(xwrFace)
                xmlFaceYomi.AppendChild(xwrFaceYomi)
                xmlDisp.AppendChild(xwrDisp)

                '要素をルート要素に追加
                xmlFaceData.AppendChild(xmlFace)
                xmlFaceData.AppendChild(xmlFaceYomi)
                xmlFaceData.AppendChild(xmlDisp)
                xmlFaRoot.AppendChild(xmlFaceData)

            End If

        Next

        'ファイルへ出力
        SaveError = False
        ' Resets the file attributes to plain Archive before saving. Any exception, including a
        ' missing file, sets SaveError and shows the details; by then xmlFaDoc has already been
        ' rebuilt in memory.
        Try
            IO.File.SetAttributes(FaceXmlFile, FileAttributes.Normal)
            IO.File.SetAttributes(FaceXmlFile, FileAttributes.Archive)
            xmlFaDoc.Save(FaceXmlFile)
        Catch ex As Exception
            SaveError = True
            MsgBox("顔文字XMLファイルの更新の際エラーが発生しました。" & vbNewLine + ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
        End Try

    End Sub

    ''' <summary>
    ''' Strips CR/LF pairs first, then lone CR, LF and tabs, and replaces &amp;, &lt; and &gt; with
    ''' full-width characters, e.g. "a&lt;b&gt;" + Tab + "c" becomes "a＜b＞c".
    ''' </summary>
    Private Function CrLfTabDeleteSub(ByVal txt As String) As String

        Dim rtn As String
        rtn = Replace(txt, vbCrLf, "")
        rtn = Replace(rtn, vbCr, "")
        rtn = Replace(rtn, vbLf, "")

        rtn = Replace(rtn, vbTab, "")

        rtn = Replace(rtn, "&", "＆")
        rtn = Replace(rtn, "<", "＜")
        rtn = Replace(rtn, ">", "＞")

        Return rtn

    End Function

    ''' <summary>
    ''' Only column 2 (reading) is programmatically sortable, so rows reorder only through the Sort
    ''' calls in code. Header and row heights scale with perDpiY, e.g. 20 × 1.25 = 25 pixels. Adding
    ''' rows stays off until data has loaded.
    ''' </summary>
    Private Sub DataGridViewInitSub()

        'データグリッドビュー 初期化
        DataGridView1.EnableHeadersVisualStyles = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.ColumnHeadersVisible = True
        DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridView1.ColumnHeadersHeight = 20 * perDpiY
        DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DataGridView1.RowTemplate.Height = 20 * perDpiY
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        DataGridView1.AllowUserToResizeColumns = False   '列幅変更禁止。
        DataGridView1.AllowUserToResizeRows = False      '行高変更禁止。
        DataGridView1.BackgroundColor = BaseLightColor
        DataGridView1.Margin = New Padding(0, 0, 0, 0)
        DataGridView1.MultiSelect = False
        DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridView1.RowsDefaultCellStyle.Font = New Font("メイリオ", 8)
        DataGridView1.ShowCellToolTips = False               'ツールチップ
        DataGridView1.AllowDrop = False                  'ドラッグ&ドロップ
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.Programmatic

        'ヘッダ形式
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2

        '通常データ形式

        DataGridView1.ReadOnly = False
        DataGridView1.BorderStyle = BorderStyle.None

        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.White
        DataGridView1.Columns(1).DefaultCellStyle.ForeColor = Color.Black
        DataGridView1.Columns(1).DefaultCellStyle.Padding = New Padding(5, 0, 0, 0)
        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.White
        DataGridView1.Columns(2).DefaultCellStyle.ForeColor = Color.Gray
        DataGridView1.Columns(2).DefaultCellStyle.Padding = New Padding(5, 0, 0, 0)

        'セル単位で選択する
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.Rows.Clear()

        'DataguridViewの編集のタイミングを、セルをクリックした直後にする
        DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter

    End Sub

    ''' <summary>
    ''' Syori selects reading ("Get") or writing ("Save") the bounds and help visibility under the
    ''' FaceMarkAdd section; any other value does nothing. GetSetting returns strings, converted
    ''' implicitly to Integer and Boolean under Option Strict Off.
    ''' </summary>
    Private Sub FaceMarkAdd_RegistrySub(ByRef Syori As String)

        Select Case Syori
            Case "Get"
                'レジストリから座標取得　ない場合はデフォルト値
                Me.Left = GetSetting("TorbeRa.NP", "FaceMarkAdd", "LeftPos", Me.Left)
                Me.Top = GetSetting("TorbeRa.NP", "FaceMarkAdd", "TopPos", Me.Top)
                Me.Height = GetSetting("TorbeRa.NP", "FaceMarkAdd", "meHeight", Me.Height)
                Me.Width = GetSetting("TorbeRa.NP", "FaceMarkAdd", "meWidth", Me.Width)
                HelpVisible = GetSetting("TorbeRa.NP", "FaceMarkAdd", "HelpVisible", GroupBox1.Visible)
            Case "Save"
                'レジストリに座標保存
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "LeftPos", Me.Left)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "TopPos", Me.Top)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "meHeight", Me.Height)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "meWidth", Me.Width)
                SaveSetting("TorbeRa.NP", "FaceMarkAdd", "HelpVisible", GroupBox1.Visible)
        End Select

    End Sub

End Class
End Namespace
