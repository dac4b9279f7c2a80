''' <summary>
''' ダークモードの配色をフォームやコントロールに反映するクラス（DarkModeがFalseなら何もしない）
''' </summary>
Public Class DarkMode

    ''' <summary>
    ''' フォーム（コンテナ）の配下すべてのコントロールにダークモードの配色を設定する
    ''' 入力欄は MiddleColor の背景に白文字、ボタンは MiddleColor2 の背景に白文字、
    ''' ラベル等は白文字。LightColor を指定した場合はパネル等の背景をその色にする
    ''' </summary>
    Public Sub ControlDarkMode(ByVal DarkMode As Boolean, ByVal ctl As Control, ByVal MiddleColor As Color,
                               Optional ByVal MiddleColor2 As Color = Nothing, Optional ByVal LightColor As Color = Nothing)
        ' When dark mode is off, no control is touched, so this can be called unconditionally.
        If DarkMode = False OrElse ctl Is Nothing Then Exit Sub
        ' An omitted Color parameter is Color.Empty. Without MiddleColor2, buttons share the
        ' input-field color.
        If MiddleColor2.IsEmpty Then MiddleColor2 = MiddleColor
        ' The root container's background changes only when LightColor is given, but its text
        ' always turns white.
        If Not LightColor.IsEmpty Then ctl.BackColor = LightColor
        ctl.ForeColor = Color.White
        ControlDarkModeSub(ctl, MiddleColor, MiddleColor2, LightColor)
    End Sub

    Private Sub ControlDarkModeSub(ByVal parent As Control, ByVal MiddleColor As Color, ByVal MiddleColor2 As Color, ByVal LightColor As Color)
        For Each c As Control In parent.Controls
            ' Input-like controls get the middle background with white text.
            If TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox OrElse TypeOf c Is ListBox OrElse
               TypeOf c Is NumericUpDown OrElse TypeOf c Is TreeView OrElse TypeOf c Is ListView OrElse
               TypeOf c Is DomainUpDown Then
                c.BackColor = MiddleColor
                c.ForeColor = Color.White
            ElseIf TypeOf c Is ButtonBase AndAlso Not (TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton) Then
                c.BackColor = MiddleColor2
                c.ForeColor = Color.White
            ElseIf TypeOf c Is DataGridView Then
                ' Grids are styled with the caller's colors. DarkMode is passed as True because
                ' the check was already done at the entry point.
                DarkMode_DataGridView_Sub(True, CType(c, DataGridView), MiddleColor, MiddleColor2)
            ElseIf TypeOf c Is ToolStrip Then
                Dim ts As ToolStrip = CType(c, ToolStrip)
                ts.ForeColor = Color.White
                ' Only the strip's text and its items are recolored. Its own background is left to
                ' the renderer.
                For Each item As ToolStripItem In ts.Items
                    ToolStripItemDarkSub(item, MiddleColor2)
                Next
            ElseIf TypeOf c Is LinkLabel Then
                Dim ll As LinkLabel = CType(c, LinkLabel)
                ' Links get a light blue color that stays readable on dark backgrounds.
                ll.LinkColor = Color.LightSkyBlue
                ll.ForeColor = Color.White
            Else
                c.ForeColor = Color.White
                ' Only Panel, TabPage and SplitContainer receive LightColor. Other containers,
                ' such as a GroupBox, keep their background.
                If Not LightColor.IsEmpty AndAlso (TypeOf c Is Panel OrElse TypeOf c Is TabPage OrElse TypeOf c Is SplitContainer) Then
                    c.BackColor = LightColor
                End If
            End If
            ' Children of DataGridView and NumericUpDown are their internal parts, so they are not
            ' recursed into.
            If c.HasChildren AndAlso Not (TypeOf c Is DataGridView OrElse TypeOf c Is NumericUpDown) Then
                ControlDarkModeSub(c, MiddleColor, MiddleColor2, LightColor)
            End If
        Next
    End Sub

    ''' <summary>
    ''' This recurses through nested drop-downs. The item's own BackColor is set by the caller, not
    ''' here.
    ''' </summary>
    Private Sub ToolStripItemDarkSub(ByVal item As ToolStripItem, ByVal BackColor As Color)
        item.ForeColor = Color.White
        If TypeOf item Is ToolStripDropDownItem Then
            Dim dd As ToolStripDropDownItem = CType(item, ToolStripDropDownItem)
            If dd.HasDropDownItems Then
                dd.DropDown.BackColor = BackColor
                dd.DropDown.ForeColor = Color.White
                For Each child As ToolStripItem In dd.DropDownItems
                    child.BackColor = BackColor
                    ToolStripItemDarkSub(child, BackColor)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' コンテキストメニューをダークモードの配色にする（サブメニューも含む）
    ''' </summary>
    Public Sub DarkMode_ContextMenuStrip_Sub(ByVal DarkMode As Boolean, ByVal cms As ToolStrip, ByVal BackColor As Color)
        ' Each top item gets the background color, and submenus are colored through
        ' ToolStripItemDarkSub.
        If DarkMode = False OrElse cms Is Nothing Then Exit Sub
        cms.BackColor = BackColor
        cms.ForeColor = Color.White
        For Each item As ToolStripItem In cms.Items
            item.BackColor = BackColor
            ToolStripItemDarkSub(item, BackColor)
        Next
    End Sub

    ''' <summary>
    ''' メニュー項目のドロップダウン（後から項目を追加したもの）をダークモードの配色にする
    ''' </summary>
    Public Sub DarkMode_DropDownItem_Sub(ByVal DarkMode As Boolean, ByVal item As ToolStripDropDownItem, ByVal BackColor As Color)
        ' This covers drop-down items added after ControlDarkMode has already run.
        If DarkMode = False OrElse item Is Nothing Then Exit Sub
        item.DropDown.BackColor = BackColor
        item.DropDown.ForeColor = Color.White
        For Each child As ToolStripItem In item.DropDownItems
            child.BackColor = BackColor
            ToolStripItemDarkSub(child, BackColor)
        Next
    End Sub

    ''' <summary>
    ''' DataGridViewをダークモードの配色にする（セルは MiddleColor、見出しは MiddleColor2、文字は白）
    ''' </summary>
    Public Sub DarkMode_DataGridView_Sub(ByVal DarkMode As Boolean, ByVal dgv As DataGridView,
                                         Optional ByVal MiddleColor As Color = Nothing, Optional ByVal MiddleColor2 As Color = Nothing)
        If DarkMode = False OrElse dgv Is Nothing Then Exit Sub
        ' Defaults of dark gray cells and a darker header are used when no colors are given.
        If MiddleColor.IsEmpty Then MiddleColor = Color.FromArgb(64, 64, 64)
        If MiddleColor2.IsEmpty Then MiddleColor2 = Color.FromArgb(32, 32, 32)
        ' Header visual styles are disabled, or the header BackColor settings below would not
        ' show.
        dgv.EnableHeadersVisualStyles = False
        dgv.BackgroundColor = MiddleColor
        dgv.GridColor = MiddleColor2
        dgv.DefaultCellStyle.BackColor = MiddleColor
        dgv.DefaultCellStyle.ForeColor = Color.White
        dgv.ColumnHeadersDefaultCellStyle.BackColor = MiddleColor2
        dgv.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        dgv.RowHeadersDefaultCellStyle.BackColor = MiddleColor2
        dgv.RowHeadersDefaultCellStyle.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' 表示用：ダークモードの場合、黒い文字を白にする（空のRTBは以後の入力が白になる）
    ''' </summary>
    Public Sub DarkMode_RichTextBox_Sub_1(ByVal DarkMode As Boolean, ByVal RTB As RichTextBox)
        If DarkMode = False OrElse RTB Is Nothing Then Exit Sub
        ColorSwapSub(RTB, Color.Black, Color.White)
    End Sub

    ''' <summary>
    ''' 元に戻す：ダークモードの場合、白い文字を黒に戻す（コピーや保存の前に使う）
    ''' </summary>
    Public Sub DarkMode_RichTextBox_Sub_2(ByVal DarkMode As Boolean, ByVal RTB As RichTextBox)
        If DarkMode = False OrElse RTB Is Nothing Then Exit Sub
        ColorSwapSub(RTB, Color.White, Color.Black)
    End Sub

    Private Sub ColorSwapSub(ByVal RTB As RichTextBox, ByVal fromColor As Color, ByVal toColor As Color)
        ' In an empty box, both SelectionColor and ForeColor are set so text typed later has the
        ' new color. Here the old color is not checked.
        If RTB.TextLength = 0 Then
            RTB.SelectAll()
            RTB.SelectionColor = toColor
            RTB.ForeColor = toColor
        Else
            ColorSwapRangeSub(RTB, 0, RTB.TextLength, fromColor, toColor)
        End If
        ' Selecting (0, 0) leaves the caret at the start without a highlighted range.
        RTB.Select(0, 0)
    End Sub

    ' 範囲の色が一様ならまとめて変え、混在していれば半分に分けて調べる
    Private Sub ColorSwapRangeSub(ByVal RTB As RichTextBox, ByVal start As Integer, ByVal length As Integer, ByVal fromColor As Color, ByVal toColor As Color)
        ' SelectionColor is Empty when the range has mixed colors. Ten characters, 4 black then 6
        ' red: the red half is left as is, and the black part turns white after further splits.
        ' Colors are compared with ToArgb, so a named color and an equal ARGB value match. A
        ' single character with an Empty color is skipped.
        If length <= 0 Then Exit Sub
        RTB.Select(start, length)
        Dim c As Color = RTB.SelectionColor
        If Not c.IsEmpty Then
            If c.ToArgb = fromColor.ToArgb Then RTB.SelectionColor = toColor
        ElseIf length = 1 Then
            Exit Sub
        Else
            Dim half As Integer = length \ 2
            ColorSwapRangeSub(RTB, start, half, fromColor, toColor)
            ColorSwapRangeSub(RTB, start + half, length - half, fromColor, toColor)
        End If
    End Sub
End Class
