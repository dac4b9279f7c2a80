' Lets the user choose which buttons on the main form's three tool strips are hidden. Load copies
' each strip into its own grid, one row per item, and marks each row ○ or × from the hidden-tag
' list in ToolbarArray. Clicking a row flips its mark, greys or restores its icon and enables
' TsSave, which doubles as the unsaved-changes flag checked on closing. Saving joins the tags of
' every × row into one slash-separated setting, calls registrySub and Form1.ToolbarUnVisibleSub,
' then closes. Every grid uses the same six columns: number, mark, shown icon, tooltip text,
' hidden original icon and hidden tag.
Namespace TorbeRa.NX
Public Class frmToolBar

    Private Sub frmToolBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim DarkMode As New TALNOREL_ClassLibrary.DarkMode

        ' Styling is applied before the grids are filled, so the rows added later take the themed
        ' default cell style.
        DarkMode.ControlDarkMode(Module1.DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        DarkMode.DarkMode_DataGridView_Sub(Module1.DarkMode,
                                           DataGridView1,
                                           BaseMiddleColor, BaseMiddleColor2)

        DarkMode.DarkMode_DataGridView_Sub(Module1.DarkMode,
                                           DataGridView2,
                                           BaseMiddleColor, BaseMiddleColor2)

        DarkMode.DarkMode_DataGridView_Sub(Module1.DarkMode,
                                           DataGridView3,
                                           BaseMiddleColor, BaseMiddleColor2)

        'ツールバーを表に表示する
        DataGridViewInitializeSub(DataGridView1, Form1.ToolStrip1)
        DataGridViewInitializeSub(DataGridView2, Form1.ToolStrip2)
        DataGridViewInitializeSub(DataGridView3, Form1.ToolStrip3)

        ' Cleared after filling so that no row starts highlighted over its shown or hidden back
        ' colour.
        DataGridView1.ClearSelection()
        DataGridView2.ClearSelection()
        DataGridView3.ClearSelection()

        ' Nothing has been toggled yet, so the unsaved-changes prompt in Closing stays off until a
        ' row is clicked.
        TsSave.Enabled = False

    End Sub

    'フォームにグラデーションをかける
    Public Sub frmToolBar_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim gradation As New TALNOREL_ClassLibrary.Gradation
        gradation.ControlGradation(Me, e.Graphics, BaseMiddleColor2, BaseLightColor, SystemColors.Control, 3)
    End Sub

    ''' <summary>
    ''' Runs on every close path, including TsExit, Escape and the save handler. The save handler
    ''' disables TsSave first, so only unsaved toggles trigger the Yes/No prompt.
    ''' </summary>
    Private Sub frmToolBar_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'データグリッドビューをクリックして、○⇔×の切り替え後、閉じようとしている場合
        If TsSave.Enabled = True Then
            '保存されていないままのデータがある場合、警告メッセージを出す
            If MsgBox("設定が完了せずに残っています。このまま閉じてもいいですか？", vbQuestion + vbYesNo, "徒然Diary.NX") = vbNo Then
                ' Answering No keeps this form open and also skips closing the help window below.
                e.Cancel = True
                Exit Sub
            End If
        End If

        'ヘルプフォームを開いている場合は、閉じる
        For Each frm As Form In Application.OpenForms
            ' Help windows are found by form name, and only the first match is closed.
            If frm.Name = "frmHelp" Then
                frm.Close()
                Exit For
            End If
        Next

    End Sub

    '表(テーブルビュー)のアイテムをクリックする度に、選択されたツールバーの使用可と使用不可を反転させる
    '使用可と使用不可を反転させる際にセルの色も併せて反転させる
    Private Sub DataGridView_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick, DataGridView2.CellMouseClick, DataGridView3.CellMouseClick

        ' One handler serves all three grids, and the sender tells which grid was clicked.
        Dim DataGridView As System.Windows.Forms.DataGridView = sender
        Dim ImageW As Image 'ツールバーボタン用の（白い）アイコン
        Dim CellColor As Color

        ' Column 4 keeps the full-colour original icon, so each toggle starts from it rather than
        ' from an already greyed copy.
        ImageW = DataGridView.Rows(e.RowIndex).Cells(4).Value

        '使用不可に設定する
        If DataGridView.Rows(e.RowIndex).Cells(1).Value = "○" Then
            DataGridView.Rows(e.RowIndex).Cells(1).Value = "×"

            '白いアイコンをグレースケールへ変換(表示用）
            Dim bmp As New Bitmap(16, 16)
            Dim g As Graphics = Graphics.FromImage(bmp)
            ControlPaint.DrawImageDisabled(g, ImageW, 0, 0, Me.BackColor)
            DataGridView.Rows(e.RowIndex).Cells(2).Value = New Bitmap(bmp)

            g.Dispose()
            bmp.Dispose()

            CellColor = Color.LightSlateGray

            '使用可に設定する
        ElseIf DataGridView.Rows(e.RowIndex).Cells(1).Value = "×" Then
            DataGridView.Rows(e.RowIndex).Cells(1).Value = "○"
            DataGridView.Rows(e.RowIndex).Cells(2).Value = ImageW '白いアイコンを表示する
            CellColor = DataGridView.DefaultCellStyle.BackColor 'フォームテーマの、標準時のセルの背景色
        End If

        'すべての列の背景色を変更する
        DataGridView.Rows(e.RowIndex).Cells(0).Style.BackColor = CellColor
        ' Columns 4 and 5 are hidden, so only the four visible cells are recoloured.
        DataGridView.Rows(e.RowIndex).Cells(1).Style.BackColor = CellColor
        DataGridView.Rows(e.RowIndex).Cells(2).Style.BackColor = CellColor
        DataGridView.Rows(e.RowIndex).Cells(3).Style.BackColor = CellColor

        ' Clearing the selection lets the new back colour show instead of the selection highlight.
        DataGridView.ClearSelection()

        TsSave.Enabled = True 'データグリッドビューをクリックしてる状態

    End Sub

    'ツールバーの各ボタンにマウスが入ると外見上もボタンであることがわかるようにマウスカーソルを変化させる
    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles TsSave.MouseEnter, TsHelp.MouseEnter, TsExit.MouseEnter
        ' Both this handler and ToolStrip1Button_MouseEnter run on the same MouseEnter events.
        Cursor = Cursors.Hand
    End Sub

    '■ツールバーの各ボタンからマウスが出ると、マウスカーソルを標準に戻す
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles TsHelp.MouseLeave, TsSave.MouseLeave, TsExit.MouseLeave
        Cursor = Cursors.Default
    End Sub

    'ツールバーに表示するアイテムの保存処理
    Private Sub TsSave_Click(sender As Object, e As EventArgs) Handles TsSave.Click
        Dim i As Integer
        Dim vStr As String = ""

        ' The grids are read in the order 1, 2, 3, so tags from ToolStrip1 come first in the saved
        ' string.
        For i = 0 To DataGridView1.RowCount - 1 'データグリッドビュー1の行数分繰り返す
            If DataGridView1.Rows(i).Cells(1).Value = "×" Then
                ' IIf adds a slash only when vStr already has content. For example, hidden tags A
                ' then B give "A" and then "A/B". With no hidden rows, vStr stays empty and an
                ' empty setting is saved.
                vStr = IIf(vStr = "", "", vStr & "/") & DataGridView1.Rows(i).Cells(5).Value
            End If
        Next
        For i = 0 To DataGridView2.RowCount - 1 'データグリッドビュー2の行数分繰り返す
            If DataGridView2.Rows(i).Cells(1).Value = "×" Then
                vStr = IIf(vStr = "", "", vStr & "/") & DataGridView2.Rows(i).Cells(5).Value
            End If
        Next
        For i = 0 To DataGridView3.RowCount - 1 'データグリッドビュー3の行数分繰り返す
            If DataGridView3.Rows(i).Cells(1).Value = "×" Then
                vStr = IIf(vStr = "", "", vStr & "/") & DataGridView3.Rows(i).Cells(5).Value
            End If
        Next

        ' The setting is stored under application TorbeRa.NP, section StartUp, key ToolbarArray,
        ' and is written before registrySub and Form1.ToolbarUnVisibleSub are called.
        SaveSetting(AppName:="TorbeRa.NP",
                    Section:="StartUp",
                    Key:="ToolbarArray",
                    Setting:=vStr)

        registrySub() 'レジストリをチェックして設定内容に反映する

        Form1.ToolbarUnVisibleSub()

        ' This must happen before Me.Close; otherwise Closing would ask about unsaved changes that
        ' were just saved.
        TsSave.Enabled = False '保存したので保存ボタンは再び無効にする（何度も保存処理が行われることを防止する）

        '保存処理が終わったら画面を閉じる
        Me.Close()
    End Sub

    'ツールバーの設定を変更せず単にフォームを閉じる場合
    Private Sub TsExit_Click(sender As Object, e As EventArgs) Handles TsExit.Click
        ' This goes through frmToolBar_Closing, so unsaved toggles still prompt.
        Me.Close()
    End Sub

    'Helpを開く
    Private Sub TsHelp_Click(sender As Object, e As EventArgs) Handles TsHelp.Click
        Dim ShowForm As New TALNOREL_Help.NX.frmHelp
        ShowForm.cmdLinkAddress = "Tukaiyasuku.htm#0040"
        ' The help form is owned by this form, and Closing also closes any open frmHelp.
        ShowForm.Show(owner:=Me)
    End Sub

    Private Sub frmToolBar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '閉じるキーが押されたとき
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    '処理
    Public Sub DataGridViewInitializeSub(ByRef DataGridView As DataGridView, ByRef ToolStrip As ToolStrip)
        ' Rebuilds the grid from scratch. ColumnCount = 0 drops earlier columns so a repeated call
        ' does not stack a second set, then six columns are added. Every other method here
        ' addresses them by index 0–5, so their order must not change.
        Dim i As Integer

        '設定
        DataGridView.ColumnCount = 0 'データグリッドビューのカラム数をリセットする
        DataGridView.Columns.Add(New DataGridViewTextBoxColumn()) 'データグリッドビューに列を追加する（NCo）
        DataGridView.Columns.Add(New DataGridViewTextBoxColumn()) 'データグリッドビューに列を追加する（STo）
        DataGridView.Columns.Add(New DataGridViewImageColumn()) 'データグリッドビューに列を追加する（IcoC）
        DataGridView.Columns.Add(New DataGridViewTextBoxColumn()) 'データグリッドビューに列を追加する（TTx）
        DataGridView.Columns.Add(New DataGridViewImageColumn()) 'データグリッドビューに列を追加する（IcoW）
        DataGridView.Columns.Add(New DataGridViewTextBoxColumn()) 'データグリッドビューに列を追加する（Tag）
        DataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None 'データグリッドビューの行の高さが自動的に変わらないように設定する
        DataGridView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'データグリッドビューの列が自動でリサイズされないように設定する
        DataGridView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'データグリッドビューの列が自動でリサイズされないように設定する
        DataGridView.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'データグリッドビューの列が自動でリサイズされないように設定する
        DataGridView.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill '説明文列は残りの幅いっぱいに表示する
        DataGridView.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'データグリッドビューの列が自動でリサイズされないように設定する
        DataGridView.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'データグリッドビューの列が自動でリサイズされないように設定する
        DataGridView.Columns(0).Width = 28 '通し番号列の幅
        DataGridView.Columns(1).Width = 24 '表示・非表示を示す列の幅
        DataGridView.Columns(2).Width = 20 'アイコン列の幅
        ' MinimumWidth is only the starting width, because column 3 is set to Fill and takes the
        ' space left after the fixed 28, 24 and 20 pixel columns.
        DataGridView.Columns(3).Width = DataGridView.Columns(3).MinimumWidth '説明文列の幅
        DataGridView.Columns(4).Width = DataGridView.Columns(4).MinimumWidth '高コントラストのアイコンはここに表示する
        DataGridView.Columns(5).Width = DataGridView.Columns(5).MinimumWidth '名前を表示する列
        DataGridView.Columns(4).Visible = False '高コントラストのアイコンをデータグリッドビューに表示することで、それを読み込んでテーマ色を反転して表示するWindowsのハイコントラストテーマに対応している（参考:（ＮCo 0010～0019））
        ' Column 5 carries the item's Tag, which TsSave_Click reads, but it stays hidden from the
        ' user.
        DataGridView.Columns(5).Visible = False
        DataGridView.RowsDefaultCellStyle.Font = New Font("メイリオ", 9.0!) 'データグリッドビューのフォントを設定する
        DataGridView.ColumnHeadersVisible = False 'データグリッドビューの列ヘッダを非表示にする
        DataGridView.RowHeadersVisible = False 'データグリッドビューの行ヘッダを非表示にする
        DataGridView.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドビューのセル内データの表示位置を指定する
        DataGridView.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドビューのセル内データの表示位置を指定する
        DataGridView.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドビューのセル内データの表示位置を指定する
        DataGridView.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft 'データグリッドビューのセル内データの表示位置を指定する
        DataGridView.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft 'データグリッドビューのセル内データの表示位置を指定する
        DataGridView.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft 'データグリッドビューのセル内データの表示位置を指定する 
        DataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect 'データグリッドビューで行選択モードをオン
        DataGridView.AllowUserToOrderColumns = False 'データグリッドビューの列の順序を変える操作を禁止
        DataGridView.AllowUserToAddRows = False ' データグリッドビューへの行の追加を禁止
        DataGridView.AllowUserToDeleteRows = False ' データグリッドビューからの行の削除を禁止
        ' With ReadOnly set, users cannot edit the marks directly, and the ○/× value changes only
        ' through the click handler.
        DataGridView.ReadOnly = True 'データグリッドビューへの読み込み専用を設定
        DataGridView.MultiSelect = False 'データグリッドビューの複数行選択を禁止
        DataGridView.AllowUserToResizeRows = False '行の幅を変えられないようにする
        DataGridView.AllowUserToResizeColumns = False '列の幅を変えられないようにする
        DataGridView.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable '列のソートのタイプを変更する
        DataGridView.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable '列のソートのタイプを変更する
        DataGridView.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable '列のソートのタイプを変更する
        DataGridView.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable '列のソートのタイプを変更する
        DataGridView.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable '列のソートのタイプを変更する
        DataGridView.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable '列のソートのタイプを変更する

        ' RowCount grows by one before each row is filled, so Rows(i) exists when
        ' DataGridViewLineInitSub writes to it. A strip with no items leaves the grid with columns
        ' but no rows.
        For i = 0 To ToolStrip.Items.Count - 1
            DataGridView.RowCount = i + 1
            DataGridViewLineInitSub(ii:=i,
                                    ToolStrip:=ToolStrip,
                                    Tag:=ToolStrip.Items.Item(i).Tag,
                                    ToolTip:=ToolStrip.Items.Item(i).ToolTipText,
                                    vImage:=ToolStrip.Items(i).Image,
                                    DataGridView:=DataGridView)
        Next

    End Sub

    '一行ごとの処理
    Private Sub DataGridViewLineInitSub(ByRef ii As Integer, ByRef ToolStrip As ToolStrip, ByRef Tag As String, ByRef ToolTip As String, vImage As Image, ByRef DataGridView As DataGridView)

        Dim ToolStripItemW As Image 'アイコン
        ' Starts as the strip item's own image, and a few tags swap in a picture box image below.
        ToolStripItemW = vImage

        '分離記号の場合区切りとなる記号をアイコンにする
        If Strings.Left(Tag, 4) = "分離記号" Then
            ToolStripItemW = IIf(DarkMode = True, PictureBox4.Image, PictureBox1.Image)
        ElseIf Tag = "BGM選択" Then
            ToolStripItemW = PictureBox2.Image
        ElseIf Tag = "FontName" Then
            ToolStripItemW = PictureBox2.Image
        ElseIf Tag = "FontSize" Then
            ToolStripItemW = PictureBox2.Image
        ElseIf Tag = "FontColor" Then
            ToolStripItemW = PictureBox3.Image
        End If

        'レジストリに保存されてある場合はツールバーに表示しない
        Dim vTest As Integer = 0 'レジストリ（StartUp.ToolbarArray）に記載されている場合に使用
        ' The list is searched only when it is an array with a non-empty first element; otherwise
        ' every row starts as ○. For example, with ToolbarArray = {"A","B"}, an item tagged B sets
        ' vTest to 1, and its row starts as × with a grey icon and grey cells.
        If IsArray(ToolbarArray) = True AndAlso ToolbarArray(0) <> "" Then
            For j = 0 To UBound(ToolbarArray)
                If ToolStrip.Items(ii).Tag = ToolbarArray(j) Then
                    vTest = 1
                    Exit For
                End If
            Next j
        End If

        DataGridView.Rows(ii).Cells(0).Value = ii + 1 '行番号
        DataGridView.Rows(ii).Cells(1).Value = IIf(vTest = 0, "○", "×") '表示・非表示用の「○」「×」

        Select Case vTest
            Case 0
                DataGridView.Rows(ii).Cells(2).Value = ToolStripItemW 'ボタンのアイコン
            Case 1
                'ボタンのアイコン（グレースケール）
                Dim bmp As New Bitmap(16, 16)
                Dim g As Graphics = Graphics.FromImage(bmp)
                ControlPaint.DrawImageDisabled(g, ToolStripItemW, 0, 0, Me.BackColor)
                DataGridView.Rows(ii).Cells(2).Value = New Bitmap(bmp)

                g.Dispose()
                bmp.Dispose()
        End Select

        DataGridView.Rows(ii).Cells(3).Value = ToolTip 'ボタンの説明文
        ' Column 4 holds the ungreyed icon even for hidden rows, and the click handler restores
        ' from it.
        DataGridView.Rows(ii).Cells(4).Value = ToolStripItemW 'ボタンのアイコン（高コントラスト表示用）
        DataGridView.Rows(ii).Cells(5).Value = Tag 'ToolStripItem名

        'すべての列の背景色を変更する
        DataGridView.Rows(ii).Cells(0).Style.BackColor = IIf(vTest = 0, DataGridView1.DefaultCellStyle.BackColor, Color.LightSlateGray) '表示・非表示（0・1）のレジストリ値にあわせてセルの背景色をグレーにする
        DataGridView.Rows(ii).Cells(1).Style.BackColor = DataGridView.Rows(ii).Cells(0).Style.BackColor
        DataGridView.Rows(ii).Cells(2).Style.BackColor = DataGridView.Rows(ii).Cells(0).Style.BackColor
        DataGridView.Rows(ii).Cells(3).Style.BackColor = DataGridView.Rows(ii).Cells(0).Style.BackColor

        ' A fixed 18-pixel height fits the 16-pixel icons, and AutoSizeRowsMode None keeps it from
        ' changing.
        DataGridView.Rows(ii).Height = 18

    End Sub
    '■ツールバーの各ボタンにマウスが入った時に、ツールバーの説明を行うツールチップを表示する
    Private Sub ToolStrip1Button_MouseEnter(sender As Object, e As EventArgs) Handles TsSave.MouseEnter, TsHelp.MouseEnter, TsExit.MouseEnter
        ' Automatic item tooltips are turned off so that only the balloon set on ToolStrip1
        ' appears. It shows the entered button's ToolTipText and stays up for 5000 ms.
        ToolStrip1.ShowItemToolTips = False '自動的なツールチップの表示をオフ
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True ' 引き出し線付の吹き出し型のツールチップ
        ToolTip1.SetToolTip(ToolStrip1, sender.tooltiptext)

    End Sub

    '■マウスがボタンから外れたらツールチップを削除して自動的なツールチップの表示をまた有効にする
    Private Sub ToolStrip1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Any mouse move over the strip clears the balloon and turns automatic tooltips back on,
        ' undoing what MouseEnter set.
        ToolTip1.SetToolTip(ToolStrip1, "") 'ツールチップを削除
        ToolStrip1.ShowItemToolTips = True '自動的なツールチップの表示をオンに戻す
    End Sub

    'ツールチップの表示サイズ
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' Every popup of ToolTip1 is forced to 500×50 pixels, whatever the length of the text.
        e.ToolTipSize = New Size(500, 50) '第1引数はツールチップの表示サイズの横幅、第2引数は高さ
    End Sub

End Class
End Namespace
