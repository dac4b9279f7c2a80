'***************************************************************************
'   徒然メモの設定
'   TorbeRa.NP\Memo\... に保存し、開いている徒然メモに反映する
'***************************************************************************
Public Class Form2

    ''' <summary>
    ''' Working copies of the font settings. The font dialog changes only these, so the shared
    ''' memoFontName2 and memoFontSize2 stay untouched until OkBtn_Click copies them back, and
    ''' closing without OK discards the choice.
    ''' </summary>
    Private memoFontName As String
    Private memoFontSize As Single

    '表示のたびに現在の設定値を表示
    Private Sub Form2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Hiding the form raises VisibleChanged too, so values are loaded only when it is shown.
        ' Any edits from a session closed without OK are overwritten by the stored values the next
        ' time the form opens.
        If Not Me.Visible Then Exit Sub

        FolderTextBox.Text = memoFolderPath
        memoFontName = memoFontName2
        memoFontSize = memoFontSize2
        FontLabel.Text = memoFontName & "  " & memoFontSize & "pt"
        SortCheck.Checked = (memoSort = 1)
        ExpandCheck.Checked = (memoExpand = 1)
        ' A stored tab setting outside 0..2 shows as the first entry, so memoTab 5 displays index
        ' 0 and OK then saves 0.
        TabCombo.SelectedIndex = IIf(memoTab >= 0 And memoTab <= 2, memoTab, 0)
        TabStopCheck.Checked = TabStopFlag
        ' Any nonzero memoEditor shows as the second entry, and saving writes back 1 in its place.
        EditorCombo.SelectedIndex = IIf(memoEditor = 0, 0, 1)
        CtrlCharCheck.Checked = memoCtrlChar
        PositionCombo.SelectedIndex = IIf(memoPosition = 0, 0, 1)
        ' Stored values are clamped before assignment, so a lineSpace of 50 shows as 40 and -2
        ' shows as 0; autoSaveInterval is clamped to 0..60 the same way.
        LineSpaceUpDown.Value = Math.Min(Math.Max(lineSpace, 0), 40)
        LineSpaceAutoCheck.Checked = (lineSpaceAutoSet = 1)
        AutoSaveUpDown.Value = Math.Min(Math.Max(autoSaveInterval, 0), 60)
        StartUpCheck.Checked = (memoStartUp = 1)
    End Sub

    'メモフォルダの選択
    Private Sub FolderBtn_Click(sender As Object, e As EventArgs) Handles FolderBtn.Click
        Using fbd As New FolderBrowserDialog
            ' The dialog opens on the folder typed in the text box, not necessarily the saved one.
            fbd.SelectedPath = FolderTextBox.Text
            If fbd.ShowDialog(Me) = DialogResult.OK Then
                FolderTextBox.Text = fbd.SelectedPath
            End If
        End Using
    End Sub

    'メモのフォント
    Private Sub FontBtn_Click(sender As Object, e As EventArgs) Handles FontBtn.Click
        Using fd As New FontDialog
            ' The dialog opens on the working font, which may already differ from the saved one in
            ' this session.
            fd.Font = New Font(memoFontName, memoFontSize)
            fd.ShowEffects = False
            If fd.ShowDialog(Me) = DialogResult.OK Then
                memoFontName = fd.Font.Name
                memoFontSize = fd.Font.Size
                FontLabel.Text = memoFontName & "  " & memoFontSize & "pt"
            End If
        End Using
    End Sub

    'OK：保存して反映
    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        Dim fPath As String = FolderTextBox.Text.Trim
        ' Only one trailing backslash is removed, so "D:\Memo\" becomes "D:\Memo", matching
        ' memoFolderPath's form with no trailing separator.
        If Strings.Right(fPath, 1) = "\" Then fPath = Strings.Left(fPath, Len(fPath) - 1)
        If fPath = "" Then
            MsgBox("メモフォルダを指定して下さい", MsgBoxStyle.Exclamation, "徒然メモ")
            Exit Sub
        End If
        Try
            ' All settings are assigned only after this point, so a folder that cannot be created
            ' leaves every setting and the registry unchanged.
            If Not Directory.Exists(fPath) Then Directory.CreateDirectory(fPath)
        Catch ex As Exception
            MsgBox("メモフォルダを作成できません。" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "徒然メモ")
            Exit Sub
        End Try

        ' This must be computed before memoFolderPath and memoSort are overwritten below, or both
        ' comparisons would always be equal; a new folder or sort order needs the tree rebuilt.
        Dim treeChange As Boolean = (fPath <> memoFolderPath) OrElse (memoSort <> IIf(SortCheck.Checked, 1, 0))

        memoFolderPath = fPath
        memoFontName2 = memoFontName
        memoFontSize2 = memoFontSize
        memoSort = IIf(SortCheck.Checked, 1, 0)
        memoExpand = IIf(ExpandCheck.Checked, 1, 0)
        memoTab = TabCombo.SelectedIndex
        TabStopFlag = TabStopCheck.Checked
        memoEditor = EditorCombo.SelectedIndex
        memoCtrlChar = CtrlCharCheck.Checked
        memoPosition = PositionCombo.SelectedIndex
        lineSpace = CInt(LineSpaceUpDown.Value)
        lineSpaceAutoSet = IIf(LineSpaceAutoCheck.Checked, 1, 0)
        autoSaveInterval = CInt(AutoSaveUpDown.Value)
        memoStartUp = IIf(StartUpCheck.Checked, 1, 0)

        ' Values go under TorbeRa.NP\Memo, where memoRegistryGetSub reads the same keys; Booleans
        ' are written as CStr text and read back with CBool.
        SaveSetting("TorbeRa.NP", "Memo", "memoFolderPath", memoFolderPath)
        SaveSetting("TorbeRa.NP", "Memo", "memoFontName2", memoFontName2)
        SaveSetting("TorbeRa.NP", "Memo", "memoFontSize2", CStr(memoFontSize2))
        SaveSetting("TorbeRa.NP", "Memo", "memoSort", CStr(memoSort))
        SaveSetting("TorbeRa.NP", "Memo", "memoExpand", CStr(memoExpand))
        SaveSetting("TorbeRa.NP", "Memo", "memoTab", CStr(memoTab))
        SaveSetting("TorbeRa.NP", "Memo", "TabStopFlag", CStr(TabStopFlag))
        SaveSetting("TorbeRa.NP", "Memo", "memoEditor", CStr(memoEditor))
        SaveSetting("TorbeRa.NP", "Memo", "memoCtrlChar", CStr(memoCtrlChar))
        SaveSetting("TorbeRa.NP", "Memo", "memoPosition", CStr(memoPosition))
        SaveSetting("TorbeRa.NP", "Memo", "lineSpace", CStr(lineSpace))
        SaveSetting("TorbeRa.NP", "Memo", "lineSpaceAutoSet", CStr(lineSpaceAutoSet))
        SaveSetting("TorbeRa.NP", "Memo", "autoSaveInterval", CStr(autoSaveInterval))
        SaveSetting("TorbeRa.NP", "memo", "memoStartUp", CStr(memoStartUp))

        '徒然メモに反映
        With Form1
            .RichTextBox1.AcceptsTab = TabStopFlag
            .TabPosSetSub()
            ' lineSpace was already updated above, and GetLineHeightFunction reads that global, so
            ' the new height reflects both the new font and the new spacing.
            defaultLineHeight = GetLineHeightFunction(memoFontName2, memoFontSize2)
            If treeChange Then
                ' The open memo is written out before the tree is rebuilt; encryptSub writes only
                ' if the memo was marked as changed.
                Md暗号化復号化.encryptSub(.RichTextBox1)
                .memoFolderInitDispSub()
                .allNodeRecursiveSub3(.TreeView1.Nodes(0))
                ' If the open memo is not in the rebuilt tree, currentMemoPath is cleared so that
                ' later saves do not write to the old path.
                If .TreeView1.SelectedNode Is Nothing Then
                    '開いていたメモは新しいツリーに無い
                    currentMemoPath = ""
                    .EnableChangeSub(False)
                    .TreeView1.SelectedNode = .TreeView1.Nodes(0)
                End If
            End If
            ' The remaining time is kept in milliseconds, e.g. 3 minutes gives 3 * 60 * 1000 =
            ' 180000; Timer1 ticks every 5000 ms and is disabled when the interval is 0.
            autoSaveTimer = autoSaveInterval * 60 * 1000
            .Timer1.Interval = 5000
            .Timer1.Enabled = (autoSaveInterval > 0)
            .ssLabel2.Text = IIf(autoSaveInterval > 0, "自動保存まで" & autoSaveInterval & "分", "")
            .Panel2.Invalidate()
        End With

        Me.DialogResult = DialogResult.OK
    End Sub

End Class
