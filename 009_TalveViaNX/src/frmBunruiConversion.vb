' Moves money records from one category to another across the wallet1 to wallet9 folders under the
' money folder. ComboBox1 lists the category keys actually found in the record files, and
' ComboBox2 lists the child categories of the shared XML category document. Parallel arrays map
' each combo index back to its key. A conversion rewrites the matching records, writes back only
' the changed files, logs a grid row, and can remove the old category node in memory. The XML
' document is written to disk only on close, and only after at least one conversion in this
' session.
Imports System.IO
Imports System.Xml

Imports TALNOREL_ClassLibrary

Public Class frmBunruiConversion

    ''' <summary>
    ''' Category key for each ComboBox1 item, in the same order as the sorted display list.
    ''' </summary>
    Dim IdArray() As String
    Dim NameArray() As String
    ''' <summary>
    ''' Category key for each ComboBox2 item, index-aligned with ComboBox2.Items.
    ''' </summary>
    Dim IdArray2() As String = Nothing
    ''' <summary>
    ''' Last selected indices of the two combos; -1 means nothing has been chosen since the lists
    ''' were last rebuilt.
    ''' </summary>
    Dim SelIdx1 As Integer
    Dim SelIdx2 As Integer
    ''' <summary>
    ''' Number of conversions run in this session; any nonzero value makes closing save the XML
    ''' document.
    ''' </summary>
    Dim DGVCtr As Integer = 0

    Private Sub frmBunruiConversion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '**********************************************************************
        'カラーセット
        '**********************************************************************
        Dim DM As New DarkMode
        DM.ControlDarkMode(MdMain.DarkMode, Me, MdMain.BaseMiddleColor, MdMain.BaseMiddleColor2, Nothing)
        DM.DarkMode_DataGridView_Sub(MdMain.DarkMode, DataGridView1, MdMain.BaseMiddleColor, MdMain.BaseMiddleColor2)
        '**********************************************************************
        Me.BackColor = MdMain.BaseLightColor


        ' Convert stays disabled until both combos hold different categories.
        HenkanBtn.Enabled = False
        MainteBtn.Enabled = True
        Call ComboBox1SetSub()
        Call ComboBox2SetSub()
        SelIdx1 = -1
        SelIdx2 = -1
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        ' The attribute reset clears read-only or hidden flags, so Save can overwrite the file.
        ' Only XmlException is caught here.
        If DGVCtr > 0 Then
            Try
                'ファイルの属性を変更する
                'アーカイブ属性の削除
                File.SetAttributes(MdMain.MoneyCatXmlFile, System.IO.FileAttributes.Normal)
                'アーカイブ属性を付加
                File.SetAttributes(MdMain.MoneyCatXmlFile, System.IO.FileAttributes.Archive)
                'ファイル保存
                MdMain.xmlDoc.Save(MdMain.MoneyCatXmlFile)
            Catch ex As System.Xml.XmlException
                MsgBox("分類用Xmlファイルへ戻す際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然マネー")
            End Try
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each file's text is split into lines on LF and each line into fields on tab. Only lines with
    ''' exactly five fields are records: field 0 is the category key and field 1 is its name text.
    ''' The first occurrence of each key decides its display text.
    ''' </summary>
    Private Sub ComboBox1SetSub()

        'Combobox1に値をセットする
        Dim MoneyReadData As String = ""
        Dim ListIdx As Integer = -1
        Dim ListArray As String
        Dim ListArray2() As String = Nothing
        Dim DateArray2() As String = Nothing
        Dim Am4 As String
        Dim Wal As Integer
        For Wal = 1 To 9
            Am4 = MdMain.MoneyFolderPath & "\wallet" & Wal.ToString
            If Directory.Exists(Am4) Then
                'ファイルの一覧を取得する
                Dim files As String() = System.IO.Directory.GetFiles(Am4, "*", System.IO.SearchOption.AllDirectories)
                For Each FileName As String In files
                    'ファイルを読み込む
                    Call cryptSub(FileName, MoneyReadData)

                    If MoneyReadData <> "" Then
                        Dim MoneyDataArray() As String = MoneyReadData.Split(Chr(&HA))

                        For i = 0 To MoneyDataArray.GetUpperBound(0)
                            Dim TextItem() As String = MoneyDataArray(i).Split(Chr(&H9))
                            If TextItem.GetUpperBound(0) = 4 Then
                                ' The ListIdx check comes first because ListArray2 is still
                                ' Nothing before the first key is stored.
                                If ListIdx = -1 OrElse Array.IndexOf(Of String)(ListArray2, TextItem(0)) = -1 Then
                                    ListIdx += 1
                                    ReDim Preserve ListArray2(ListIdx)
                                    ReDim Preserve DateArray2(ListIdx)
                                    ListArray2(ListIdx) = TextItem(0)

                                    ' Looks up the record's key. When it is absent from the XML, a
                                    ' placeholder replaces the parent name.
                                    Dim Parent_Node As System.Xml.XmlNode = xmlDoc.SelectSingleNode("//分類[@key='" & TextItem(0) & "']")
                                    Dim OyaName As String
                                    If Not Parent_Node Is Nothing Then
                                        OyaName = OyaNameGet(Parent_Node.Attributes("親key").Value)
                                    Else
                                        OyaName = "？入出金理由が不明"
                                    End If

                                    ' The length test keeps Substring in range. For example, with
                                    ' parent 食費, the name 昼食 becomes 食費－昼食, while 食費－昼食 is kept as
                                    ' is.
                                    If TextItem(1).Length > OyaName.Length AndAlso TextItem(1).Substring(0, OyaName.Length + 1) = OyaName & "－" Then
                                        ' Stored as display, key and name joined by tabs, so
                                        ' sorting orders by display text first.
                                        DateArray2(ListIdx) = TextItem(1) & vbTab & ListArray2(ListIdx) & vbTab & TextItem(1)
                                    Else
                                        DateArray2(ListIdx) = OyaName & "－" & TextItem(1) & vbTab & ListArray2(ListIdx) & vbTab & TextItem(1)
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next


        ' Sorting is skipped for zero or one entry; with none, DateArray2 is still Nothing.
        If ListIdx > 0 Then Array.Sort(Of String)(DateArray2)
        ComboBox1.Items.Clear()
        For i = 0 To ListIdx
            ListArray = DateArray2(i)
            Dim CatArray() As String = ListArray.Split(Chr(&H9))

            ReDim Preserve IdArray(i)
            ReDim Preserve NameArray(i)
            IdArray(i) = CatArray(1)
            NameArray(i) = CatArray(2)
            Call ComboBox1.Items.Add(CatArray(0))
        Next

    End Sub

    ''' <summary>
    ''' Only nodes with a non-empty parent key are listed, so top-level categories cannot be
    ''' targets. Any exception while walking the nodes shows a message and keeps the entries
    ''' gathered so far.
    ''' </summary>
    Private Sub ComboBox2SetSub()
        'ComboBox2用のコンボボックスにセットする値をセットする
        Dim DateArray2() As String = Nothing
        Dim ListIdx As Integer = -1

        Try
            For Each ChildNode As System.Xml.XmlElement In xmlRoot.ChildNodes
                If ChildNode.Attributes("親key").Value <> "" Then
                    Dim OyaName As String = OyaNameGet(ChildNode.Attributes("親key").Value)
                    ListIdx += 1
                    ReDim Preserve DateArray2(ListIdx)
                    DateArray2(ListIdx) = OyaName & "－" & ChildNode.InnerText & vbTab & ChildNode.Attributes("key").Value
                End If
            Next
        Catch ex As Exception
            MsgBox("分類の読み込みで異常が発生しました", MsgBoxStyle.OkOnly, "徒然マネー")
        End Try

        If ListIdx > 0 Then Array.Sort(Of String)(DateArray2)
        ComboBox2.Items.Clear()
        For i = 0 To ListIdx
            Dim CatArray() As String = DateArray2(i).Split(Chr(&H9))

            ReDim Preserve IdArray2(i)
            IdArray2(i) = CatArray(1)
            Call ComboBox2.Items.Add(CatArray(0))
        Next

    End Sub

    ''' <summary>
    ''' Returns the text of the node whose key matches, or a placeholder when no node matches.
    ''' </summary>
    Private Function OyaNameGet(OyaId As String) As String
        'Id=OyaIdの分類(親)の名前を返す（分類名のみ）
        Dim OyaNode As System.Xml.XmlNode = xmlDoc.SelectSingleNode("//分類[@key='" & OyaId & "']")
        Dim OyaName As String
        If Not OyaNode Is Nothing Then
            OyaName = OyaNode.InnerText
        Else
            OyaName = "？科目が不明"
        End If
        Return OyaName
    End Function

    ''' <summary>
    ''' Handles both combos, remembering which index changed, and re-decides the button states every
    ''' time.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        '変換を行うボタンの状態を決定

        If sender Is ComboBox1 Then
            SelIdx1 = ComboBox1.SelectedIndex
        End If

        If sender Is ComboBox2 Then
            SelIdx2 = ComboBox2.SelectedIndex
        End If

        HenkanBtn.Enabled = False
        ' Maintenance is turned off once any selection is made, and is turned back on only after a
        ' conversion or when the form loads.
        MainteBtn.Enabled = False
        If ComboBox1.Text <> "" AndAlso ComboBox2.Text <> "" Then
            ' The comparison is made on keys, because two different display texts can belong to
            ' the same key.
            If IdArray(ComboBox1.SelectedIndex) = IdArray2(ComboBox2.SelectedIndex) Then
                'Id（分類Id）が同じなので分類が一緒
                MsgBox("左右が同じ分類のため変換できません", MsgBoxStyle.Critical, "徒然マネー")
            Else
                HenkanBtn.Enabled = True
            End If
        End If

    End Sub

    Private Sub HenkanBtn_Click(sender As Object, e As EventArgs) Handles HenkanBtn.Click
        '科目の分類IDを変更するだけ（表示名はコンボボックスの値でよい）
        'また、備考が入っていない場合は備考に元の科目名－詳細を入れて置く

        '入出ファイルすべてを対象に入出金理由を置換を行う
        Dim MoneyReadData As String = ""
        Dim ReplaceFlg As Boolean = False
        Dim DaCounter As Integer
        Dim Am4 As String
        Dim Wal As Integer

        ' The counter is bumped before any work, so even a run that changes no records makes the
        ' close save the XML.
        DGVCtr += 1

        '今回処理する件数

        DaCounter = 0

        For Wal = 1 To 9

            Am4 = MdMain.MoneyFolderPath & "\wallet" & Wal.ToString

            If Directory.Exists(Am4) Then
                'ファイルの一覧を取得する
                Dim files As String() = System.IO.Directory.GetFiles(Am4, "*", System.IO.SearchOption.AllDirectories)
                For Each FileName As String In files
                    'ファイルを読み込む
                    Call cryptSub(FileName, MoneyReadData)

                    If MoneyReadData <> "" Then
                        '1.入金出金理由が変換対象と同じならbunruiIdの置換
                        '2.備考がない場合には備考を入力（今までの科目30jpy（備考なし）の場合）

                        ReplaceFlg = False
                        Dim MoneyDataArray() As String = MoneyReadData.Split(Chr(&HA))
                        For i = 0 To MoneyDataArray.GetUpperBound(0)
                            Dim TextItem() As String = MoneyDataArray(i).Split(Chr(&H9))

                            If TextItem.GetUpperBound(0) = 4 Then
                                '分類Id比較
                                If TextItem(0) = IdArray(SelIdx1) Then
                                    TextItem(0) = IdArray2(SelIdx2)
                                    ' The old name text is moved into the note field. A note of 会議
                                    ' with the name 昼食 becomes 会議 昼食; an empty note becomes just
                                    ' 昼食.
                                    TextItem(4) = IIf(TextItem(4) = "", TextItem(1), TextItem(4) & " " & TextItem(1))
                                    ' The new name is the ComboBox2 display text, which includes
                                    ' the parent prefix.
                                    TextItem(1) = ComboBox2.Text
                                    MoneyDataArray(i) = TextItem(0) & vbTab & TextItem(1) & vbTab & TextItem(2) & vbTab & TextItem(3) & vbTab & TextItem(4)
                                    DaCounter += 1
                                    ReplaceFlg = True
                                End If

                            End If
                        Next

                        If ReplaceFlg = True Then
                            'データの保存
                            Call DataSaveSub(MoneyDataArray, FileName)
                        End If
                    End If
                Next
            End If
        Next

        ' Each conversion adds one log row, numbered by the row count.
        DataGridView1.Rows.Add(1)
        DataGridView1.Item(0, DataGridView1.Rows.Count - 1).Value = DataGridView1.Rows.Count
        DataGridView1.Item(1, DataGridView1.Rows.Count - 1).Value = ComboBox1.Text
        DataGridView1.Item(2, DataGridView1.Rows.Count - 1).Value = ComboBox2.Text
        ' The custom format groups thousands, so 1234 shows as 1,234, while 0 produces an empty
        ' cell.
        DataGridView1.Item(3, DataGridView1.Rows.Count - 1).Value = DaCounter.ToString("##,###")

        Application.DoEvents()
        DataGridView1.ClearSelection()

        If MsgBox(DaCounter & "件の変換を行ないました。" & vbCrLf & vbCrLf & "変換した入出金理由「" & ComboBox1.Text & "」を分類マスターから削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "徒然マネー") = MsgBoxResult.Yes Then
            '変換する分類を削除
            Dim Target_Node As System.Xml.XmlNode = xmlDoc.SelectSingleNode("//分類[@key='" & IdArray(SelIdx1) & "']")
            If Not Target_Node Is Nothing Then
                xmlRoot.RemoveChild(Target_Node)
            End If
        End If

        'データの読み込み直し
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        HenkanBtn.Enabled = False
        ' Both lists are rebuilt, so converted keys and removed categories drop out, and the
        ' selection indices are reset.
        Call ComboBox1SetSub()
        Call ComboBox2SetSub()
        SelIdx1 = -1
        SelIdx2 = -1

        MainteBtn.Enabled = True

        CloseBtn.Select()
    End Sub

    ''' <summary>
    ''' Joins the lines back with LF and no separator after the last one, mirroring the earlier
    ''' Split. A file that ended in LF had an empty last element, so its trailing LF is restored.
    ''' </summary>
    Private Sub DataSaveSub(ByRef DataStringArray() As String, MoneyFile As String)
        'データの保存
        Dim DataStr As String = ""

        For i = 0 To DataStringArray.GetUpperBound(0)
            DataStr &= DataStringArray(i) & IIf(i < DataStringArray.GetUpperBound(0), vbLf, "")
        Next
        ' The joined text is written back to the same file through encryptSub.
        Call encryptSub(DataStr, MoneyFile)
    End Sub

    ''' <summary>
    ''' After the maintenance dialog, only ComboBox2 is refreshed, since ComboBox1 comes from the
    ''' record files, which the dialog does not touch here.
    ''' </summary>
    Private Sub MainteBtn_Click(sender As Object, e As EventArgs) Handles MainteBtn.Click
        'メンテナンスを行う
        Dim fb As New frmCatMainte
        fb.ShowDialog()
        fb.Dispose()
        Call ComboBox2SetSub()
        SelIdx2 = -1
    End Sub
End Class
