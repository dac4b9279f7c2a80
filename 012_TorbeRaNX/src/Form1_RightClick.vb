' Runs the right-click menu shared by the form's rich text boxes. The Opening handler stores the
' clicked box in the form field objRTB and sets which items show and are enabled from that box,
' its selection, the clipboard and undo state. It also rebuilds the dropdowns for stored words,
' face marks, icon images, dates and times on every opening. The click handlers then act on
' objRTB, and several set it back to Nothing, so they rely on Opening having run first. The
' spacing submenus read the current paragraph format through EM_GETPARAFORMAT, or scan the
' selected RTF, before they offer a reset item.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Security.Permissions
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms.ToolStripMenuItem

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs before every display of the menu, so every dropdown built here holds values read at
    ''' that moment, such as the current time, the word file and the icon folder.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal snder As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        '表示しない項目を非表示にすることが主な役割。

        'RichTextBoxのバックコントロールは二種類なので以下はシンプル化しても仕方ない
        Dim DM As New TRZR_ClassLibrary.DarkMode
        Call DM.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip1, BaseMiddleColor2)

        ' SourceControl is the control that was right-clicked. CType throws if it is not a
        ' RichTextBox, and objRTB stays a form-level field that the item handlers below read
        ' later.
        objRTB = CType(ContextMenuStrip1.SourceControl, RichTextBox)

        ' Items that only make sense in Body1 or TZBoardRTB (photo paste, file path, paragraph and
        ' line spacing, bullets) are hidden for any other box through this flag.
        Dim flag_Body1 As Boolean = objRTB Is Body1 OrElse objRTB Is TZBoardRTB

        Dim objRTBName As Control = objRTB 'デバック実行時に変数名をカウントするために暗黙宣言
        Dim Body1Name As Control = Body1 'デバック実行時に変数名をカウントするために暗黙宣言

        ' Copy stays enabled without a selection because csCopy_Click then copies the whole text,
        ' while cut needs selected text.
        csCopy.Enabled = True
        csCut.Enabled = objRTB.SelectionLength > 0

        ' Paste is enabled when the clipboard holds plain text or RTF; each format is checked on
        ' its own, and either one is enough.
        Dim idataObj As IDataObject = Clipboard.GetDataObject
        csPaste.Enabled = False
        If idataObj.GetDataPresent(DataFormats.Text) Then
            csPaste.Enabled = True
        End If
        If idataObj.GetDataPresent(DataFormats.Rtf) Then
            csPaste.Enabled = True
        End If

        csPhotoPaste.Visible = flag_Body1

        ' PhotoImage is the field that csPhotoPaste2's handler later passes to frmPhotoRtbPaste,
        ' so that item is enabled only when GetPastePhoto returned an image.
        PhotoImage = GetPastePhoto() '解放はこのイベントの前後にて実行されている
        csPhotoPaste2.Enabled = CBool(IIf(PhotoImage Is Nothing, False, True))

        csInsertFilePath.Visible = flag_Body1

        csFontSetting.Enabled = objRTB.SelectionLength > 0

        csFont.Enabled = objRTB.SelectionLength > 0
        csFontColor.Enabled = csFont.Enabled
        csOneTouchFont1.Enabled = csFont.Enabled
        csOneTouchFont2.Enabled = csFont.Enabled
        csOneTouchFont3.Enabled = csFont.Enabled
        csOneTouchFontUndo.Enabled = csFont.Enabled

        csParaBeforeSet.Visible = flag_Body1
        csParaAfterSet.Visible = flag_Body1
        csLineSpaceSet.Visible = flag_Body1

        csBullet1.Visible = flag_Body1
        ' The bullet item is enabled only while the box is still empty (TextLength 0).
        csBullet1.Enabled = CBool(IIf(objRTB.TextLength = 0, True, False))

        ' Body1 keeps bullet state per page, in Bullet9Flag indexed by pageOrder(currTab2) minus
        ' 1; for example, pageOrder 3 reads Bullet9Flag(2). Other boxes use the single BulletFlag.
        ' IIf evaluates both arguments, so that array index is computed for every box.
        Dim Bullet As Integer = CInt(IIf(objRTB Is Body1, Bullet9Flag(CInt(pageOrder(currTab2)) - 1), BulletFlag))

        csBullet1Reset.Visible = CBool(IIf(Bullet = 0, False, True))
        'Bulletの種類を把握して該当するタグレットに印をつける
        csBullet11000.Checked = False
        csBullet12000.Checked = False
        csBullet12100.Checked = False
        csBullet12200.Checked = False
        csBullet13000.Checked = False
        csBullet13100.Checked = False
        csBullet13200.Checked = False

        Select Case Bullet
            Case 1
                csBullet11000.Checked = True
            Case 2
                csBullet12000.Checked = True
            Case 3
                csBullet12100.Checked = True
            Case 4
                csBullet12200.Checked = True
            Case 5
                csBullet13000.Checked = True
            Case 6
                csBullet13100.Checked = True
            Case 7
                csBullet13200.Checked = True
        End Select

        csBullet.Visible = flag_Body1
        ' The bullet reset item shows whenever getBulletNumbering reports a nonzero numbering for
        ' the clicked box.
        csBulletReset.Visible = CBool(IIf(getBulletNumbering(objRTB) = 0, False, True))

        csSeparator10.Visible = flag_Body1
        csSeparator14.Visible = flag_Body1
        csSeparator15.Visible = flag_Body1

        csAll_Select.Visible = True

        csSearch2.Enabled = objRTB.SelectionLength > 0

        csSearch2.Text = CStr(IIf(objRTB Is TZBoardRTB, "全文検索", "日記の全文検索"))

        '以下単語記憶貼付けメニュー
        Dim ws As New VelbeVan.NX.clsWordStore
        ' The word file is read again on every opening, and the menu is enabled only when
        ' rWordString is not Nothing.
        Call ws.WordXmlFileRead(wordXmlFile)

        csWordPaste.Enabled = CBool(IIf(ws.rWordString Is Nothing, False, True))

        'ドロップダウンコレクションの作成
        If csWordPaste.Enabled Then
            ' A fresh strip is built each time. Assigning it to DropDown replaces the previous
            ' one, which ReleaseOldDropDown then disposes. Words are trimmed here, and the click
            ' handler inserts the item Text, so the trimmed form is what gets pasted.
            Dim cs2 As New ContextMenuStrip
            cs2.ShowImageMargin = False

            Dim i As Integer
            For i = 0 To ws.rWordString.GetUpperBound(0)
                cs2.Items.Add(New ToolStripMenuItem(Trim(ws.rWordString(i))))
            Next i

            csWordPaste.DropDown = cs2
            ' Each dropdown gets its own Font instance, because ReleaseOldDropDown disposes the
            ' replaced dropdown's font together with it.
            csWordPaste.DropDown.Font = New System.Drawing.Font("Meiryo UI", 10)
            Call ReleaseOldDropDown(csWordPaste)
            Call DM.DarkMode_DropDownItem_Sub(DarkMode, csWordPaste, BaseMiddleColor2)
        End If

        '以下顔文字メニュー
        Dim fc As New VelbeVan.NX.clsFaceMark
        Call fc.FaceXmlFileRead(FaceXmlFile)
        csFaceMark.Enabled = CBool(IIf(fc.FaceMarkString Is Nothing, False, True))

        'ドロップダウンコレクションの作成
        If csFaceMark.Enabled Then
            Dim cs3 As New ContextMenuStrip
            cs3.ShowImageMargin = False

            Dim j As Integer
            For j = 0 To fc.FaceMarkString.GetUpperBound(0)
                ' The caption adds the reading after ideographic spaces for display only. Tag
                ' holds the bare mark that csFaceMark_DropDownItemClicked inserts, and ForeColor
                ' carries the colour it applies.
                Dim tmp As Integer = cs3.Items.Add(New ToolStripMenuItem(fc.FaceMarkString(j) & "　　　" & fc.FaceMarkYomi(j)))
                With cs3.Items(tmp)
                    .ForeColor = fc.FaceMarkColor(j)
                    .Tag = fc.FaceMarkString(j)
                End With
            Next j

            csFaceMark.DropDown = cs3
            csFaceMark.DropDown.Font = New Font("Meiryo UI", 10)
            Call ReleaseOldDropDown(csFaceMark)
            Call DM.DarkMode_DropDownItem_Sub(DarkMode, csFaceMark, BaseMiddleColor2)
        End If

        '以下アイコン画像貼付けメニュー
        'ドロップダウンアイテムが作成されている場合はクリア
        Dim ii As New TorbeRaOther.NX.clsIconImage

        ' A return code of 0 disables the icon menu; any other value lets the items be rebuilt
        ' from the rIconImage arrays.
        Dim rCode As Integer = ii.IconImageRead(IconImageFolder, IconImageXmlFile)

        ' The old items are copied out before Clear so they are not disposed while the live
        ' collection is being walked. Their images are disposed too, since the previous opening
        ' loaded them. With no items the array's upper bound is -1, and the loop does nothing.
        Dim oldIcons(csIconImage.DropDownItems.Count - 1) As ToolStripItem
        csIconImage.DropDownItems.CopyTo(oldIcons, 0)
        csIconImage.DropDownItems.Clear()
        For Each oldIcon As ToolStripItem In oldIcons
            Dim oldImg As Image = oldIcon.Image
            oldIcon.Dispose()
            If oldImg IsNot Nothing Then oldImg.Dispose()
        Next
        csIconImage.Enabled = CBool(IIf(rCode = 0, False, True))

        'ドロップダウンコレクションの作成
        If csIconImage.Enabled Then
            For j As Integer = 0 To ii.rIconImageImg.GetUpperBound(0)
                ' Only images flagged for display become menu items. The others are disposed at
                ' once because no item will own them; the displayed ones are freed by the loop
                ' above on the next opening.
                If ii.rIconImageDisplay(j) = True Then
                    csIconImage.DropDownItems.Add(ii.rIconImageComment(j), ii.rIconImageImg(j))
                ElseIf ii.rIconImageImg(j) IsNot Nothing Then
                    ii.rIconImageImg(j).Dispose()
                End If
            Next

            Call DM.DarkMode_DropDownItem_Sub(DarkMode, csIconImage, BaseMiddleColor2)
        End If

        csDateAdd.Visible = True
        csTimeAdd.Visible = True
        csSeparator12.Visible = True

        'Create Calendar Object
        Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
        'Create a Japanese Calendar Object
        culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

        Dim cs4 As New ContextMenuStrip
        cs4.ShowImageMargin = False

        cs4.Items.Add(New ToolStripMenuItem(Today.ToString("yyyy/MM/dd")))
        cs4.Items.Add(New ToolStripMenuItem(Today.ToString("yy/M/d")))
        cs4.Items.Add(New ToolStripMenuItem(FormatDateTime(Today, DateFormat.LongDate)))
        cs4.Items.Add(New ToolStripMenuItem(Today.ToString("yyyy年M月d日（ddd）")))
        cs4.Items.Add(New ToolStripMenuItem(Today.ToString("ggyy年M月d日dddd", culture)))

        csDateAdd.DropDown = cs4
        csDateAdd.DropDown.Font = New Font("Meiryo UI", 9)
        Call ReleaseOldDropDown(csDateAdd)

        Call DM.DarkMode_DropDownItem_Sub(DarkMode, csDateAdd, BaseMiddleColor2)

        Dim ampm, apm As String
        ' "HH" is always two digits, so comparing the strings orders them like numbers: "09" is
        ' before "12" and gives AM, while "13" gives PM.
        ampm = CStr(IIf(Now.ToString("HH") >= "12", "PM", "AM"))
        apm = CStr(IIf(Now.ToString("HH") >= "12", "午後", "午前"))

        Dim cs5 As New ContextMenuStrip
        cs5.ShowImageMargin = False

        cs5.Items.Add(New ToolStripMenuItem(Now.ToString("H:m:s")))
        ' "h" is the 12-hour value without padding; at 14:05:09 these items read "2:5:9PM" and
        ' "午後2時5分9秒".
        cs5.Items.Add(New ToolStripMenuItem(Now.ToString("h:m:s") & ampm))
        cs5.Items.Add(New ToolStripMenuItem(apm & Now.ToString("h時m分s秒")))
        cs5.Items.Add(New ToolStripMenuItem(Now.ToString("H:m")))
        cs5.Items.Add(New ToolStripMenuItem(Now.ToString("h:m") & ampm))
        cs5.Items.Add(New ToolStripMenuItem(apm & Now.ToString("h時m分")))

        csTimeAdd.DropDown = cs5
        csTimeAdd.DropDown.Font = New Font("Meiryo UI", 9)
        Call ReleaseOldDropDown(csTimeAdd)

        Call DM.DarkMode_DropDownItem_Sub(DarkMode, csTimeAdd, BaseMiddleColor2)

        csDelete.Enabled = objRTB.SelectionLength > 0

        ' The favorite item and its separator are hidden only for the board box.
        csFavorite.Visible = CBool(IIf(objRTB Is TZBoardRTB, False, True))
        ToolStripSeparator80.Visible = csFavorite.Visible


        csRtfEditor.Enabled = True
        csTextEditor.Enabled = True

        ' An undo name of "不明" is blanked so the caption shows only the generic text; the same
        ' applies to redo below.
        Dim s_UndoActionName As String = CStr(IIf(objRTB.UndoActionName = "不明", "", objRTB.UndoActionName))
        csUndo2.Enabled = objRTB.CanUndo
        csUndo2.Text = s_UndoActionName & "操作を元に戻す（Undo）"

        Dim s_RedoActionName As String = CStr(IIf(objRTB.RedoActionName = "不明", "", objRTB.RedoActionName))
        csRedo2.Enabled = objRTB.CanRedo
        csRedo2.Text = s_RedoActionName & "操作をやり直す（Redo）"

    End Sub

    ''' <summary>
    ''' Maps each dynamically filled menu item to the dropdown last registered for it, so the
    ''' replaced dropdown can be found and disposed.
    ''' </summary>
    Private ReadOnly builtDropDowns As New Dictionary(Of ToolStripMenuItem, ToolStripDropDown)

    ''' <summary>
    ''' Must be called after the new DropDown has been assigned. If the stored dropdown differs from
    ''' the current one, it and its font are disposed, and the current one is then recorded. The
    ''' first call for an item only records it, and a repeat call with the same dropdown disposes
    ''' nothing.
    ''' </summary>
    Private Sub ReleaseOldDropDown(ByVal item As ToolStripMenuItem)
        Dim old As ToolStripDropDown = Nothing
        If builtDropDowns.TryGetValue(item, old) AndAlso old IsNot item.DropDown Then
            Dim oldFont As Font = old.Font
            old.Dispose()
            oldFont.Dispose()
        End If
        builtDropDowns(item) = item.DropDown
    End Sub


    Private Sub csWordPaste_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles csWordPaste.DropDownItemClicked
        ' The order of these replacements matters when the markers touch. For example, "#YMD##"
        ' becomes the date followed by "#", whereas replacing "##" first would give "#YMD"
        ' followed by a line break.
        Dim cs As String = e.ClickedItem.Text
        'テキスト内置換え文字の置き換え
        cs = cs.Replace("#YMD#", Today.ToString("yyyy/MM/dd"))
        cs = cs.Replace("##", vbCrLf)
        objRTB.SelectedText = cs
        ' After the insertion the selection is empty at the end of the new text, so this colour
        ' applies at the caret.
        objRTB.SelectionColor = e.ClickedItem.ForeColor
        objRTB.SelectionLength = 0
        objRTB = Nothing
    End Sub

    Private Sub csFaceMark_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles csFaceMark.DropDownItemClicked
        ' The start index is saved before inserting so the inserted mark can be reselected by its
        ' Tag length and coloured. Marks whose colour is Black are left as inserted.
        Dim idx As Integer = objRTB.SelectionStart
        objRTB.SelectedText = CStr(e.ClickedItem.Tag)
        If e.ClickedItem.ForeColor <> Color.Black Then
            objRTB.Select(idx, e.ClickedItem.Tag.ToString.Length)
            objRTB.SelectionColor = e.ClickedItem.ForeColor
            objRTB.SelectionLength = 0
        End If
        objRTB = Nothing
    End Sub

    Private Sub csIconImage_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles csIconImage.DropDownItemClicked
        ' Pastes into ActiveCtl rather than objRTB. New Bitmap hands over a copy, so the item's
        ' own image, which is disposed on the next opening, is not passed on.
        If ActiveCtl IsNot Nothing Then '展開元が日記本文欄に限る
            'RtfEditorからの呼び出し時も当方から直接呼ぶ為、展開元（RTB）のデスティネーションはDocumentEnd属性が必要（画像デスト）。
            Dim piir As New TRZR_ClassLibrary.PasteImageIntoRtb
            Call piir.PasteImageIntoRtb(ActiveCtl, New Bitmap(e.ClickedItem.Image))
        End If
    End Sub

    Private Sub csInsertFilePath_Click(sender As Object, e As EventArgs) Handles csInsertFilePath.Click
        Dim rtn As MsgBoxResult = MsgBox("OKボタンをクリックするとファイルを選択するダイアログが開きます。" & vbCrLf & vbCrLf &
                "全角文字やスペースなど、半角の英字、数字、幾つかの特殊文字を除く文字はURLエンコードされます。" & vbCrLf & vbCrLf &
                "挿入されたパスをクリックすると該当する文書や画像などが開きます。",
                MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "徒然Diary.NX")
        If rtn <> MsgBoxResult.Ok Then Exit Sub

        Dim myOpenFileDialog As New OpenFileDialog
        myOpenFileDialog.Filter = "すべてのファイル (*.*)|*.*|テキストファイル (*.txt)|*.txt|画像ファイル (*.jpg)|*.jpg"
        myOpenFileDialog.FilterIndex = 1
        myOpenFileDialog.Title = "挿入するファイルを選択してください"
        myOpenFileDialog.RestoreDirectory = True
        myOpenFileDialog.CheckFileExists = True
        myOpenFileDialog.CheckPathExists = True
        myOpenFileDialog.Multiselect = False
        myOpenFileDialog.ReadOnlyChecked = True

        If myOpenFileDialog.ShowDialog() = DialogResult.OK Then
            objRTB.SelectedText = "file://" & System.Web.HttpUtility.UrlEncode(myOpenFileDialog.FileName) & " "
            objRTB = Nothing
        End If

    End Sub

    '右クリック２
    Public Sub csCopy_Click(sender As Object, e As EventArgs) Handles csCopy.Click
        ' Without a selection the whole text is copied. SelectAll puts SelectionStart at 0, so
        ' setting the length to 0 leaves the caret at the start of the text.
        If objRTB.SelectionLength = 0 Then
            objRTB.SelectAll()
            objRTB.Copy()
            objRTB.SelectionLength = 0
        Else
            objRTB.Copy()
        End If
        objRTB = Nothing

        'WordPad対応にするために以下が必要
        Dim rt As New System.Windows.Forms.RichTextBox
        ' The clipboard contents go through a hidden box: they are pasted in, passed to
        ' DarkMode_RichTextBox_Sub_2, and copied back. The clipboard therefore ends up holding
        ' what that box produces.
        rt.Paste()
        Dim DM As New TRZR_ClassLibrary.DarkMode
        Call DM.DarkMode_RichTextBox_Sub_2(DarkMode, rt)
        rt.SelectAll()
        rt.Copy()
        rt.Dispose()

    End Sub

    Public Sub csCut_Click(sender As Object, e As EventArgs) Handles csCut.Click
        objRTB.Cut()
        objRTB = Nothing

        'WordPad対応にするために以下が必要
        Dim rt As New System.Windows.Forms.RichTextBox
        rt.Paste()
        Dim DM As New TRZR_ClassLibrary.DarkMode
        Call DM.DarkMode_RichTextBox_Sub_2(DarkMode, rt)
        rt.SelectAll()
        rt.Copy()
        rt.Dispose()
    End Sub

    Public Sub csPaste_Click(sender As Object, e As EventArgs) Handles csPaste.Click

        ' Paste tries the formats in priority order: RTF first, then plain text, then bitmap.
        Dim frm1 As DataFormats.Format = DataFormats.GetFormat(DataFormats.Rtf)
        Dim frm2 As DataFormats.Format = DataFormats.GetFormat(DataFormats.Text)
        Dim frm4 As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)

        '書式編集ができれば貼付け時にする(画素のあるquill編集RTBに限る)
        If objRTB.CanPaste(frm1) Then

            '以下はパス付き図形、リンクが貼付けられた時の一時対応
            Dim rtbtmp As New System.Windows.Forms.RichTextBox
            ' RTF goes through a temporary box and DarkMode_RichTextBox_Sub_1 and is copied back
            ' to the clipboard before objRTB.Paste(). The clipboard keeps that processed content
            ' unless ClipBoardClear then empties it.
            rtbtmp.Paste(frm1)

            Dim DM As New TRZR_ClassLibrary.DarkMode
            Call DM.DarkMode_RichTextBox_Sub_1(DarkMode, rtbtmp)
            rtbtmp.SelectAll()
            rtbtmp.Copy()
            objRTB.Paste()
            rtbtmp.Dispose()

            '以上を削除すれば当初の状態に戻る

        ElseIf objRTB.CanPaste(frm2) Then
            objRTB.Paste(frm2)
        ElseIf objRTB.CanPaste(frm4) Then
            objRTB.Paste(frm4)
        End If

        'ClipBoardClear = True: FormLoad段階での設定
        If ClipBoardClear = True Then Clipboard.Clear()

        objRTB = Nothing

    End Sub

    Private Sub cmPhotoPaste1_Click(sender As Object, e As EventArgs) Handles csPhotoPaste1.Click
        Call mnPhotoPasteSub()
    End Sub

    Private Sub cmPhotoPaste2_Click(sender As Object, e As EventArgs) Handles csPhotoPaste2.Click
        Dim f As Form = Me
        Dim objReference As New VelbeVan.NX.frmPhotoRtbPaste(f, "Main", PhotoImage)
        objReference.Show(Me)
    End Sub

    Private Sub csParaBeforeSet_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csParaBeforeSet.DropDownOpening

        Dim linesta As Integer = objRTB.GetLineFromCharIndex(objRTB.SelectionStart)
        Dim linecnt As Integer = objRTB.GetLineFromCharIndex(objRTB.SelectionStart + objRTB.SelectionLength) - linesta + 1
        If objRTB.SelectionLength > 0 AndAlso linecnt > 1 Then
            Me.csParaBeforeSet1.Visible = True
            Me.csParaBeforeSepa1.Visible = True
            Me.csParaBeforeSet1.Text = "段落前の間隔をリセット（又はﾘｾｯﾄ不要）"
        Else
            Dim sp As New TRZR_ClassLibrary.SendMessageAPI
            ' EM_GETPARAFORMAT needs cbSize set to the structure size, and the mask limits the
            ' query to the space-before value. That value is shown divided by 10, so 200 displays
            ' as 20, and 0 hides the reset item.
            sp.ParaFormat.cbSize = Len(sp.ParaFormat)
            sp.ParaFormat.dwMask = PFM_SPACEBEFORE
            Call sp.SendMessageAPI(objRTB.Handle.ToInt32, EM_GETPARAFORMAT, 0)

            If sp.ParaFormat.dySpaceBefore = 0 Then
                Me.csParaBeforeSet1.Visible = False
                Me.csParaBeforeSepa1.Visible = False
            Else
                Me.csParaBeforeSet1.Visible = True
                Me.csParaBeforeSepa1.Visible = True
                Me.csParaBeforeSet1.Text = "段落前の間隔をリセット（現在の設定値：" & sp.ParaFormat.dySpaceBefore / 10 & "）"
            End If
        End If

        Dim DM As New TRZR_ClassLibrary.DarkMode
        Call DM.DarkMode_DropDownItem_Sub(DarkMode, csParaBeforeSet, BaseMiddleColor2)
    End Sub


    Private Sub cmParaBeforeSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csParaBeforeSet1.Click, csParaBeforeSet2.Click, csParaBeforeSet3.Click, csParaBeforeSet4.Click
        Dim space As Integer = 0
        ' sender.name is resolved late-bound. A name not listed leaves space at 0, which is the
        ' same value the reset item sends; items 2 to 4 send 100, 200 and 300.
        Select Case sender.name
            Case "csParaBeforeSet1"
                space = 0
            Case "csParaBeforeSet2"
                space = 100
            Case "csParaBeforeSet3"
                space = 200
            Case "csParaBeforeSet4"
                space = 300
        End Select
        Call RTBSpaceBeforeSetSub(objRTB, space)

        objRTB = Nothing

    End Sub

    Private Sub csParaAfterSet_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csParaAfterSet.DropDownOpening

        Dim linesta As Integer = objRTB.GetLineFromCharIndex(objRTB.SelectionStart)
        Dim linecnt As Integer = objRTB.GetLineFromCharIndex(objRTB.SelectionStart + objRTB.SelectionLength) - linesta + 1
        ' Uses the same line count and query as the space-before submenu, here with PFM_SPACEAFTER
        ' and dySpaceAfter.
        If objRTB.SelectionLength > 0 AndAlso linecnt > 1 Then
            Me.csParaAfterSet1.Visible = True
            Me.csParaAfterSepa1.Visible = True
            Me.csParaAfterSet1.Text = "段落後の間隔をリセット（又はﾘｾｯﾄ不要）"
        Else
            Dim sp As New TRZR_ClassLibrary.SendMessageAPI
            sp.ParaFormat.cbSize = Len(sp.ParaFormat)
            sp.ParaFormat.dwMask = PFM_SPACEAFTER
            Call sp.SendMessageAPI(objRTB.Handle.ToInt32, EM_GETPARAFORMAT, 0)

            If sp.ParaFormat.dySpaceAfter = 0 Then
                Me.csParaAfterSet1.Visible = False
                Me.csParaAfterSepa1.Visible = False
            Else
                Me.csParaAfterSet1.Visible = True
                Me.csParaAfterSepa1.Visible = True
                Me.csParaAfterSet1.Text = "段落後の間隔をリセット（現在の設定値：" & sp.ParaFormat.dySpaceAfter / 10 & "）"
            End If
        End If

        Dim DM As New TRZR_ClassLibrary.DarkMode
        Call DM.DarkMode_DropDownItem_Sub(DarkMode, csParaAfterSet, BaseMiddleColor2)
    End Sub

    Private Sub cmParaAfterset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csParaAfterSet1.Click, csParaAfterSet2.Click, csParaAfterSet3.Click, csParaAfterSet4.Click

        Dim space As Integer = 0
        ' Items 2 to 4 pass 100, 200 and 300 to RTBSpaceAfterSetSub, and the reset item or any
        ' unlisted name passes 0.
        Select Case sender.name
            Case "csParaAfterSet1"
                space = 0
            Case "csParaAfterSet2"
                space = 100
            Case "csParaAfterSet3"
                space = 200
            Case "csParaAfterSet4"
                space = 300
        End Select
        Call RTBSpaceAfterSetSub(objRTB, space)
        objRTB = Nothing

    End Sub


    Private Sub csLineSpaceSet_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csLineSpaceSet.DropDownOpening '行間隔リセットメニュー

        If objRTB.SelectionLength > 0 Then
            ' Collects the distinct \sl values in the selected RTF. With one value it is shown as
            ' value/12 - 20; for example, \sl360 gives 10, and \sl240 gives 0, which hides the
            ' reset item. Several values show a mixed-reset caption, and none hides the item.
            Dim sWordPattern As String = "\\sl(-?\d+)"
            Dim objMatch As MatchCollection = Regex.Matches(objRTB.SelectedRtf, sWordPattern)

            Dim Col1 As New HashSet(Of String)
            For Each oneMatch As Match In objMatch
                Col1.Add(oneMatch.Groups(1).Value)
            Next

            Dim Cnt1 As Integer = Col1.Count

            '選択範囲に行間隔パラメータが含まれない又は含まれてはいるがいずれも同じ値
            If Cnt1 = 1 Then
                Dim _sp As Integer = CInt(CInt(Col1.First) / 12 - 20)
                Me.csLineSpaceSet1.Visible = CBool(IIf(_sp = 0, False, True))
                Me.csLineSpaceSepa1.Visible = CBool(IIf(_sp = 0, False, True))
                Me.csLineSpaceSet1.Text = CStr(IIf(_sp = 0, "", "行間隔をリセット（現在の設定値：" & _sp & "）"))

                '選択範囲に複数の行間隔パラメータが含まれている場合
            ElseIf Cnt1 > 1 Then
                Me.csLineSpaceSet1.Visible = True
                Me.csLineSpaceSepa1.Visible = True
                Me.csLineSpaceSet1.Text = "行間隔をリセット（複数の行間隔が混在している）"
            Else
                Me.csLineSpaceSet1.Visible = False
                Me.csLineSpaceSepa1.Visible = False
            End If

        Else
            ' With no selection the paragraph's dyLineSpacing is queried instead. A value of 20 or
            ' below hides the reset item, and 25 displays as 5.
            Dim sp As New TRZR_ClassLibrary.SendMessageAPI
            sp.ParaFormat.cbSize = Len(sp.ParaFormat)
            sp.ParaFormat.dwMask = PFM_LINESPACING
            Call sp.SendMessageAPI(objRTB.Handle.ToInt32, EM_GETPARAFORMAT, 0)

            If sp.ParaFormat.dyLineSpacing <= 20 Then
                Me.csLineSpaceSet1.Visible = False
                Me.csLineSpaceSepa1.Visible = False
            Else
                Me.csLineSpaceSet1.Visible = True
                Me.csLineSpaceSepa1.Visible = True
                Me.csLineSpaceSet1.Text = "行間隔をリセット（現在の設定値：" & sp.ParaFormat.dyLineSpacing - 20 & "）"
            End If
        End If

        Dim DM As New TRZR_ClassLibrary.DarkMode
        Call DM.DarkMode_DropDownItem_Sub(DarkMode, csLineSpaceSet, BaseMiddleColor2)
    End Sub

    Private Sub cmLineSpaceSet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csLineSpaceSet1.Click, csLineSpaceSet2.Click, csLineSpaceSet3.Click, csLineSpaceSet4.Click

        Dim space As Integer = 0
        ' Items 2 to 4 pass 3, 5 and 7 to RTBLineSpaceSetSub, and the reset item or any unlisted
        ' name passes 0.
        Select Case sender.name
            Case "csLineSpaceSet1"
                space = 0
            Case "csLineSpaceSet2"
                space = 3
            Case "csLineSpaceSet3"
                space = 5
            Case "csLineSpaceSet4"
                space = 7
        End Select
        Call RTBLineSpaceSetSub(objRTB, space)
        objRTB = Nothing

    End Sub

End Class
End Namespace
