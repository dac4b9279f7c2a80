' Manages the photo strip, the three external file link slots and background music setup on the
' main form. The photo routines keep parallel per-slot state in step: the Image1 picture boxes,
' picFileName, picImage and picUpdateFlag, with picKensu counting the filled slots from index 0.
' New photos arrive through the staging arrays picFullPathArray, picImageArray and
' picCommentArray, which ChangeExtensionSub normalises first. Add, insert, update and delete then
' refresh the guide label, the photo buttons and the save flag in the same way. Link slots are
' filled by drag and drop or the context menu and store the full path in each label's Tag.
Imports TorbeRa.NX.DrabeMex.NX
Imports TRZR_Help.NX
Imports TRZR_PhotoPrnt.NX
Imports TorbeRa.NX.BrineDor.NX
Imports CyriBex.NX

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "写真掲載操作"
    ''' <summary>
    ''' Appends every staged photo with a non-empty path to the end of the strip, starting at slot
    ''' picKensu, until PicMaxKensu is reached; the rest of the staged entries are then dropped
    ''' after one warning. Each added slot is marked updated so it will be saved.
    ''' </summary>
    Private Sub photoAddSub()
        Dim PhotoDuplicateCtr As Integer = 0
        Call ChangeExtensionSub(0, picFullPathArray.GetUpperBound(0))
        For i = 0 To picFullPathArray.GetUpperBound(0)
            If picFullPathArray(i) <> "" Then
                ' The limit is checked before each photo, so with PicMaxKensu 10, picKensu 8 and
                ' three staged photos, two are added and the loop stops on the third.
                If picKensu >= PicMaxKensu Then
                    MsgBox("写真の最大枚数を超えました。超えた分は無視します。", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                    Exit For
                End If
                Dim PhotoSizeFit As New TRZR_ClassLibrary.PhotoSizeFit
                PhotoSizeFit.PhotoSizeFit2(picImageArray(i), Image1(picKensu), Panel3.Height)
                Image1(picKensu).Image = picImageArray(i)
                Image1(picKensu).InitialImage = picImageArray(i)  'この設定を行なわないとコントロール枠からドラッグした時写真が複写されない。
                Image1(picKensu).Tag = picCommentArray(i)
                ' Tabs in a comment become line breaks so a multi-part comment shows on separate
                ' tooltip lines.
                ToolTip1.SetToolTip(Image1(picKensu), Replace(picCommentArray(i), vbTab, vbCrLf))
                Call PicBoxLocationSetSub(picKensu, Image1, Panel3)
                Image1(picKensu).Visible = True
                Dim PhotoFileName As String = System.IO.Path.GetFileName(picFullPathArray(i))
                '写真のパスの管理に使っている"picFileName"から
                'PhotoFileName と同じものがないか調べて、あったらフラグにtrueを返す
                '同じ名前の写真が入っていた場合はユニークなファイル名に書き換える
                If TableExistCheck(picFileName, picKensu, PhotoFileName) = True Then
                    PhotoDuplicateCtr += 1
                    Dim PhotoFileNameWOE As String = System.IO.Path.GetFileNameWithoutExtension(PhotoFileName)
                    Dim Ext As String = System.IO.Path.GetExtension(PhotoFileName)
                    Dim DupChangeCtr As Integer = 0
                    ' The counter restarts at 1 for each clash and rises until a free name is
                    ' found: if cat.jpg and cat_1.jpg are taken, the new photo becomes cat_2.jpg.
                    Do
                        DupChangeCtr += 1
                        PhotoFileName = PhotoFileNameWOE & "_" & CStr(DupChangeCtr) & Ext
                    Loop While TableExistCheck(picFileName, picKensu, PhotoFileName) = True
                End If
                picFileName(picKensu) = PhotoFileName
                picImage(picKensu) = picImageArray(i)
                Dim ExifSaveClass As New TRZR_ClassLibrary.ExifInfo
                ExifSaveClass.SetAllExifInfo(picImageArray(i), picImage(picKensu)) 'Exifをピクチャーに格納
                picUpdateFlag(picKensu) = True
                picKensu += 1
            End If
        Next
        ' The guide is shown only when the strip is empty, adding is disabled once the limit is
        ' reached, and the list button needs at least one photo.
        PhotoGuideLabel.Visible = IIf(picKensu = 0, True, False)
        PhotoGuidePic.Visible = PhotoGuideLabel.Visible
        ' Scrolls so that the last photo added is visible.
        If picKensu > 0 Then Panel3.ScrollControlIntoView(Image1(picKensu - 1))
        sbPhoto.Enabled = IIf(picKensu >= PicMaxKensu, False, True)
        sbPhotoList.Enabled = IIf(picKensu = 0, False, True)
        picUpdateFlag1 = True
        Call SaveFlagSetSub(True)
        ' A single summary message covers all renamed photos instead of one message per clash.
        If PhotoDuplicateCtr > 0 Then
            MsgBox(PhotoDuplicateCtr & "件の同じファイル名の写真が見つかりましたので、それらをユニークなファイル名に変換しました。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
        End If
    End Sub

    ''' <summary>
    ''' Returns True when tarStr matches any of the first kensu entries of srcStr, ignoring case, so
    ''' PIC.JPG clashes with pic.jpg. With kensu 0 nothing is searched and the result is False.
    ''' </summary>
    Private Function TableExistCheck(ByRef srcStr() As String, ByVal kensu As Integer, ByVal tarStr As String) As Boolean
        'Boolean値にFalseを代入（戻りデータとしてデフォルト動作）
        TableExistCheck = False
        If kensu > 0 Then
            For i = 0 To kensu - 1
                '追加時にファイル名がまだ存在しないかチェックする
                If srcStr(i).ToLower = tarStr.ToLower Then
                    TableExistCheck = True
                    GoTo FuncEndLabel
                End If
            Next
        End If
        '関数の抜け
FuncEndLabel:
    End Function

    ''' <summary>
    ''' Returns a file name that is not among the first kensu entries of picFileName, adding a
    ''' counter suffix to the base name when needed, in the same way as the add path.
    ''' </summary>
    Private Function UniquePhotoFileName(ByVal PhotoFileName As String, ByVal kensu As Integer) As String
        If TableExistCheck(picFileName, kensu, PhotoFileName) = True Then
            Dim PhotoFileNameWOE As String = System.IO.Path.GetFileNameWithoutExtension(PhotoFileName)
            Dim Ext As String = System.IO.Path.GetExtension(PhotoFileName)
            Dim DupChangeCtr As Integer = 0
            Do
                DupChangeCtr += 1
                PhotoFileName = PhotoFileNameWOE & "_" & CStr(DupChangeCtr) & Ext
            Loop While TableExistCheck(picFileName, kensu, PhotoFileName) = True
        End If
        Return PhotoFileName
    End Function

    ''' <summary>
    ''' Inserts staged photo 0 at curImageIdx and moves every photo from that slot onward one place
    ''' to the right. The loop writes to slot picKensu, so that slot must exist.
    ''' </summary>
    Private Sub photoInsertSub()
        Call ChangeExtensionSub(0, 0)
        Dim kk As Integer
        ' Runs from the last photo down to curImageIdx so that each slot is copied before it is
        ' overwritten; with picKensu 4 and curImageIdx 1, slots 3, 2 and 1 move to 4, 3 and 2.
        For kk = picKensu - 1 To curImageIdx Step -1
            Image1(kk + 1).Size = Image1(kk).Size
            Image1(kk + 1).Image = Image1(kk).Image
            Image1(kk + 1).InitialImage = Image1(kk).InitialImage
            Image1(kk + 1).Tag = Image1(kk).Tag
            ToolTip1.SetToolTip(Image1(kk + 1), Image1(kk + 1).Tag)
            Image1(kk + 1).Visible = True
            picUpdateFlag(kk + 1) = picUpdateFlag(kk)
            picFileName(kk + 1) = picFileName(kk)
            picImage(kk + 1) = picImage(kk)
        Next
        Try
            Dim PhotoSizeFit As New TRZR_ClassLibrary.PhotoSizeFit
            PhotoSizeFit.PhotoSizeFit2(picImageArray(0), Image1(curImageIdx), Panel3.Height)
            Image1(curImageIdx).Image = picImageArray(0)
            Image1(curImageIdx).InitialImage = picImageArray(0)
            Image1(curImageIdx).Tag = picCommentArray(0)
            ToolTip1.SetToolTip(Image1(curImageIdx), Image1(curImageIdx).Tag)
            Image1(curImageIdx).Cursor = Cursors.Hand
            Dim NewFileName As String = System.IO.Path.GetFileName(picFullPathArray(0))
            ' The old name at curImageIdx was already copied one slot to the right, so it is
            ' cleared here to keep the new photo from clashing with that stale copy.
            picFileName(curImageIdx) = ""
            ' picKensu+1 covers every slot now in use, because the shift has made the strip one
            ' longer than picKensu.
            picFileName(curImageIdx) = UniquePhotoFileName(NewFileName, picKensu + 1)
            picImage(curImageIdx) = picImageArray(0)
            picUpdateFlag(curImageIdx) = True
            Dim ExifSaveClass As New TRZR_ClassLibrary.ExifInfo
            ExifSaveClass.SetAllExifInfo(picImageArray(0), picImage(curImageIdx)) 'Exifをピクチャーに格納
        Catch ex As Exception
            MsgBox("写真の取り込み時に異常が発生しました。処理を続けます", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            ' The shift has already opened a gap, so the count is raised before PhotoDeleteSub
            ' closes the gap at curImageIdx and brings the count back down.
            picKensu += 1
            Call PhotoDeleteSub(curImageIdx)
            Exit Sub
        End Try
        picKensu += 1
        ' Lays out the boxes again from the inserted slot to the new last one, since all of them
        ' have moved.
        Call AllPicBoxLocationSetSub(curImageIdx, picKensu - 1, Image1, Panel3)
        PhotoGuideLabel.Visible = IIf(picKensu = 0, True, False)
        PhotoGuidePic.Visible = PhotoGuideLabel.Visible
        sbPhoto.Enabled = IIf(picKensu >= PicMaxKensu, False, True)
        sbPhotoList.Enabled = IIf(picKensu = 0, False, True)
        picUpdateFlag1 = True
        Call SaveFlagSetSub(True)
    End Sub

    ''' <summary>
    ''' Replaces the photo in slot curImageIdx with staged photo 0 and leaves the count unchanged.
    ''' On failure it shows a message and still lays out the boxes again and sets the save flag.
    ''' </summary>
    Private Sub photoUpdateSub()
        Call ChangeExtensionSub(0, 0)
        Try
            Dim PhotoSizeFit As New TRZR_ClassLibrary.PhotoSizeFit
            PhotoSizeFit.PhotoSizeFit2(picImageArray(0), Image1(curImageIdx), Panel3.Height)
            Image1(curImageIdx).Image = picImageArray(0)
            Image1(curImageIdx).InitialImage = picImageArray(0)
            Image1(curImageIdx).Tag = picCommentArray(0)
            ToolTip1.SetToolTip(Image1(curImageIdx), Image1(curImageIdx).Tag)
            Image1(curImageIdx).Cursor = Cursors.Hand
            Dim NewFileName As String = System.IO.Path.GetFileName(picFullPathArray(0))
            ' Clearing the slot's old name first lets a replacement with the same file name keep
            ' that name instead of getting a suffix.
            picFileName(curImageIdx) = ""
            picFileName(curImageIdx) = UniquePhotoFileName(NewFileName, picKensu)
            picImage(curImageIdx) = picImageArray(0)
            picUpdateFlag(curImageIdx) = True
            Dim ExifSaveClass As New TRZR_ClassLibrary.ExifInfo
            ExifSaveClass.SetAllExifInfo(picImageArray(0), picImage(curImageIdx)) 'Exifをピクチャーに格納
        Catch ex As Exception
            MsgBox("写真の取り込み時に異常が発生しました。処理を続けます", MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try
        Call AllPicBoxLocationSetSub(curImageIdx, picKensu - 1, Image1, Panel3)
        picUpdateFlag1 = True
        Call SaveFlagSetSub(True)
    End Sub

    ''' <summary>
    ''' Removes the photo at index by moving each later slot one place to the left, then clears the
    ''' slot that has become free at the end.
    ''' </summary>
    Private Sub PhotoDeleteSub(ByVal index As Integer)
        Image1(index).Cursor = Cursors.Hand
        If index < picKensu - 1 Then
            For i = index + 1 To picKensu - 1
                Image1(i - 1).Image = Image1(i).Image
                Image1(i - 1).InitialImage = Image1(i).InitialImage
                Image1(i - 1).Tag = Image1(i).Tag
                ToolTip1.SetToolTip(Image1(i - 1), Image1(i - 1).Tag)
                Image1(i - 1).Size = Image1(i).Size
                ' Each moved box is positioned again at its new index as it is shifted.
                Call PicBoxLocationSetSub(i - 1, Image1, Panel3)
                picFileName(i - 1) = picFileName(i)
                picImage(i - 1) = picImage(i)
                picUpdateFlag(i - 1) = picUpdateFlag(i)
            Next
        End If
        picKensu -= 1
        Image1(picKensu).Visible = False
        Image1(picKensu).Image = Nothing
        Image1(picKensu).InitialImage = Nothing
        picFileName(picKensu) = ""
        picImage(picKensu) = Nothing
        picUpdateFlag(picKensu) = False
        PhotoGuideLabel.Visible = IIf(picKensu = 0, True, False)
        PhotoGuidePic.Visible = PhotoGuideLabel.Visible
        ' A deletion always frees a slot, so adding is enabled again without checking the limit.
        sbPhoto.Enabled = True
        sbPhotoList.Enabled = IIf(picKensu = 0, False, True)
        picUpdateFlag1 = True
        Call SaveFlagSetSub(True)
    End Sub

    ''' <summary>
    ''' Rewrites the extension of .jpeg, .bmp and .gif staged paths to .jpg, ignoring case, so that
    ''' a stored file name matches the JPEG the photo is saved as. Only the path string changes:
    ''' photo.GIF becomes photo.jpg and the base name keeps its case. Empty paths are skipped.
    ''' </summary>
    Private Sub ChangeExtensionSub(ByVal startIdx As Integer, ByVal endIdx As Integer)
        For i = startIdx To endIdx
            If picFullPathArray(i) <> "" Then
                ' After one match the extension is already .jpg, so the two checks that follow
                ' cannot match again.
                If System.IO.Path.GetExtension(picFullPathArray(i).ToLower) = ".jpeg" Then
                    picFullPathArray(i) = System.IO.Path.ChangeExtension(picFullPathArray(i), ".jpg")
                End If
                If System.IO.Path.GetExtension(picFullPathArray(i).ToLower) = ".bmp" Then
                    picFullPathArray(i) = System.IO.Path.ChangeExtension(picFullPathArray(i), ".jpg")
                End If
                If System.IO.Path.GetExtension(picFullPathArray(i).ToLower) = ".gif" Then
                    picFullPathArray(i) = System.IO.Path.ChangeExtension(picFullPathArray(i), ".jpg")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' While the pointer is over it, the help button shows the image held in its ErrorImage
    ''' property; MouseLeave restores InitialImage.
    ''' </summary>
    Private Sub HelpBtn12_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn12.MouseEnter
        HelpBtn12.Image = HelpBtn12.ErrorImage
    End Sub

    Private Sub HelpBtn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn12.MouseLeave
        HelpBtn12.Image = HelpBtn12.InitialImage
    End Sub

    ''' <summary>
    ''' Opens the help window at the photo section, owned by this form and without blocking it.
    ''' </summary>
    Private Sub HelpBtn12_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HelpBtn12.MouseClick
        Dim NewfrmHelp As New TRZR_Help.NX.frmHelp
        NewfrmHelp.cmdLinkAddress = "Photo.htm#0010"
        NewfrmHelp.Show(Me)
    End Sub
#End Region

#Region "写真掲載案内ラベル操作"
    ''' <summary>
    ''' The guide text is filled in only while the pointer is over the label. A doubled ampersand
    ''' makes the label show a literal ampersand instead of treating it as a mnemonic.
    ''' </summary>
    Private Sub PhotoGuideLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhotoGuideLabel.MouseEnter
        PhotoGuideLabel.Text = "◇記念写真の掲載方法は、専用ダイアログからの取り込み、クリップボードからの貼り付け、ドラッグ&&ドロップによる取り込みの3種類です" & vbNewLine
        PhotoGuideLabel.Text += "◇コンテキストメニューから写真の取り込みや加工などの操作を行なうことができます。コンテキストメニューは右クリックすると開きます" & vbNewLine
        PhotoGuideLabel.Text += "◇ドラッグ&&ドロップ操作により掲載した記念写真の位置を変更することができます"

        PhotoGuidePic.Image = PhotoGuidePic.InitialImage

    End Sub

    Private Sub PhotoGuideLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhotoGuideLabel.MouseLeave
        PhotoGuideLabel.Text = ""
        PhotoGuidePic.Image = Nothing
    End Sub

#End Region

#Region "外部ファイルリンク操作"
    ''' <summary>
    ''' Accepts a file drop on either link group box only when every dropped path exists as a file
    ''' or folder and the number of paths fits the empty slots among the three link labels.
    ''' </summary>
    Private Sub GroupBox2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GroupBox4.DragEnter, GroupBox2.DragEnter
        Dim f As String

        GroupBox2.Focus()

        ' Counts the filled link labels so that the number of free slots is 3 minus LinkCtr.
        LinkCtr = 0
        If LinkLabel1_0.Text <> "" Then LinkCtr += 1
        If LinkLabel1_1.Text <> "" Then LinkCtr += 1
        If LinkLabel1_2.Text <> "" Then LinkCtr += 1

        'ファイルを選択し、マウスの左ボタンが離された（ドロップされた）時 
        FileCtr = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            '特定の形式のデータが伴って、ドラッグアンドドロップ操作が行われている 
            'DataFormats.FileDropは、ドロップされたファイル名の配列を扱うためのもの 
            'ファイルやフォルダの存在チェック
            For Each f In e.Data.GetData(DataFormats.FileDrop)
                If System.IO.File.Exists(f) = True OrElse
                    System.IO.Directory.Exists(f) = True Then
                    FileCtr += 1
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                    ' One missing path rejects the whole drop, and the count check that follows
                    ' cannot turn the effect back to Copy.
                    GoTo FuncEndLabel
                End If
            Next
        Else
            'ドラッグされたデータがファイルでない場合はドロップできない 
            e.Effect = DragDropEffects.None
        End If
FuncEndLabel:
        ' With two labels filled, dropping two files gives 2 > 1, so the drop is refused. For data
        ' that is not a file list FileCtr stays 0 and this check changes nothing.
        If FileCtr > 3 - LinkCtr Then
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Places each dropped path in the first empty link label: the label shows the base name
    ''' without extension, while its Tag and tooltip hold the full path. A path with no empty slot
    ''' left is skipped, since the inner loop finds nowhere to put it.
    ''' </summary>
    Private Sub GroupBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GroupBox4.DragDrop, GroupBox2.DragDrop
        'ドラッグ＆ドロップされたファイルの一覧を取得する 
        Dim dragFilename() As String
        dragFilename = _
        CType(e.Data.GetData(DataFormats.FileDrop, False),  _
                            String())
        Dim i As Integer = 0
        For Each DropFileFullPathName As String In dragFilename
            ' DropFileName grows by one element per dropped path so that its indexes line up with
            ' dragFilename.
            ReDim Preserve DropFileName(i)
            DropFileName(i) = System.IO.Path.GetFileNameWithoutExtension(DropFileFullPathName)
            i += 1
        Next
        For j = 0 To dragFilename.GetUpperBound(0)
            For i = 0 To (2)
                If LinkLabel1(i).Text = "" Then
                    LinkLabel1(i).Text = DropFileName(j)
                    LinkLabel1(i).Tag = dragFilename(j)
                    ToolTip1.SetToolTip(LinkLabel1(i), dragFilename(j))
                    Dim attr As System.IO.FileAttributes
                    attr = System.IO.File.GetAttributes(dragFilename(j))
                    ' The icon Tag records whether the path is a folder or a file by testing the
                    ' Directory attribute flag.
                    LinkIcon1(i).Tag = IIf((attr And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory, "folder", "file")
                    Exit For
                End If
            Next
        Next
        Dim FileLinkIconSet As New CyriBex.NX.clsFileLinkIconSet
        FileLinkIconSet.FileLinkIconSetSub(LinkLabel1, LinkIcon1)

        ' The link guide stays visible only while all three slots are empty.
        FLinkGuideLabel.Visible = IIf(LinkLabel1(0).Text = "" AndAlso LinkLabel1(1).Text = "" AndAlso LinkLabel1(2).Text = "", True, False)

        Call SaveFlagSetSub(True)
        boolLink = True

    End Sub

    ''' <summary>
    ''' Styles the menu for dark mode, then decides whether Delete applies to the control the menu
    ''' was opened on. SIdx is set here and read later by CsLinkDelete_Click.
    ''' </summary>
    Private Sub ContextMenuStrip4_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip4.Opening
        Dim DarkModeClass As New TRZR_ClassLibrary.DarkMode
        DarkModeClass.DarkMode_ContextMenuStrip_Sub(DarkMode, Me.ContextMenuStrip4, BaseMiddleColor2)

        SControl = ContextMenuStrip4.SourceControl

        ' Opened on a group box rather than on a specific slot, the menu has nothing to delete.
        CsLinkDelete.Enabled = IIf(SControl.Name = "GroupBox2" Or SControl.Name = "GroupBox4", False, True)

        If CsLinkDelete.Enabled = True Then
            ' The slot index is the last character of the control name, so a name ending in _2
            ' gives slot 2.
            SIdx = CInt(Microsoft.VisualBasic.Strings.Right(SControl.Name, 1))
        End If
        ' Delete is also disabled when the chosen slot's label is empty, whether the menu was
        ' opened on the label or on its icon.
        If CsLinkDelete.Enabled = True AndAlso
           SControl.Name.Substring(0, 10).ToLower = "linklabel1" AndAlso
           SControl.Text = "" Then CsLinkDelete.Enabled = False
        If CsLinkDelete.Enabled = True AndAlso
           SControl.Name.Substring(0, 9).ToLower = "linkicon1" AndAlso
           LinkLabel1(SIdx).Text = "" Then CsLinkDelete.Enabled = False
    End Sub

    Public Sub csLinkAdd_Click(sender As Object, e As EventArgs) Handles csLinkAdd.Click
        Call mnFileLinkSub()
    End Sub


    ''' <summary>
    ''' After confirmation, empties slot SIdx (icon image, text, path and type tags, and tooltip),
    ''' marks the document changed and updates the guide label.
    ''' </summary>
    Public Sub CsLinkDelete_Click(sender As Object, e As EventArgs) Handles CsLinkDelete.Click
        If MsgBox(LinkLabel1(SIdx).Text & "を削除してもいいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "徒然Diary.NX") = MsgBoxResult.Yes Then
            LinkIcon1(SIdx).Image = Nothing
            LinkLabel1(SIdx).Text = ""
            LinkLabel1(SIdx).Tag = ""
            LinkIcon1(SIdx).Tag = ""
            ToolTip1.SetToolTip(LinkLabel1(SIdx), "")
            Call SaveFlagSetSub(True)
            boolLink = True
            FLinkGuideLabel.Visible = IIf(LinkLabel1(0).Text = "" AndAlso LinkLabel1(1).Text = "" AndAlso LinkLabel1(2).Text = "", True, False)

        End If
    End Sub

    ''' <summary>
    ''' Opens the linked path on a left click only; the slot index comes from the last character of
    ''' the sender's name, and the full path is read from that label's Tag.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        If e.Button = MouseButtons.Left Then
            Dim ClickIdx As Integer = CInt(Microsoft.VisualBasic.Strings.Right(sender.name, 1))
            Dim FileLinkClickSub As New CyriBex.NX.clsFileLinkClick
            FileLinkClickSub.FileLinkClick(LinkLabel1(ClickIdx).Tag, CInt(currTab2), Me)
        End If
    End Sub

    Private Sub HelpBtn9_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn9.MouseEnter
        HelpBtn9.Image = HelpBtn9.ErrorImage
    End Sub

    Private Sub HelpBtn9_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn9.MouseLeave
        HelpBtn9.Image = HelpBtn9.InitialImage
    End Sub

    ''' <summary>
    ''' Opens the help window at the section on input links.
    ''' </summary>
    Private Sub HelpBtn9_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HelpBtn9.MouseClick
        Dim NewfrmHelp As New TRZR_Help.NX.frmHelp
        NewfrmHelp.cmdLinkAddress = "Input.htm#0040"
        NewfrmHelp.Show(Me)
    End Sub

    ''' <summary>
    ''' fileLinkPlace True means the links sit on the right and False means at the bottom. The
    ''' bottom layout splits the guide over two lines, while the right layout keeps it on one line
    ''' after a full-width space.
    ''' </summary>
    Private Sub flinkGuideLabel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FLinkGuideLabel.MouseEnter
        Const Input_place_Right As Boolean = True
        Const Input_place_Bottom As Boolean = False
        Select Case fileLinkPlace
            Case Input_place_Bottom
                FLinkGuideLabel.Text = "◇コンテキストメニューから外部ﾌｧｲﾙをリンクします" & vbNewLine
                FLinkGuideLabel.Text += "◇ドラッグ&&ドロップでも可能です"
            Case Input_place_Right
                FLinkGuideLabel.Text = "◇コンテキストメニューから外部ファイルをリンクします　"
                FLinkGuideLabel.Text += "◇ドラッグ&&ドロップでも可能です"
        End Select

    End Sub

    Private Sub flinkGuideLabel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FLinkGuideLabel.MouseLeave
        FLinkGuideLabel.Text = ""
    End Sub
#End Region

#Region "BGM操作"
    ''' <summary>
    ''' Acts as a toggle on the play control. When it is unchecked, the BGM state is reset and the
    ''' playlist is rebuilt from the five configured entries marked "1" whose files exist, and
    ''' playback may start. When it is checked, the current track is closed through MCI and the
    ''' controls are reset.
    ''' </summary>
    Public Sub BGMInitSub(ByVal IniStart As Boolean)
        Try
            If tsBGMControl.Checked = False Then
                bgmKensu = 0
                ssLabel4.Text = ""
                bgmCurFilePath = ""
                bgmPos = 0
                bgmCtr = 0
                tsBGMControl.Enabled = False
                tsBGMVolume.Enabled = False
                mnBGMControl.Enabled = False
                mnBGMVolume.Enabled = False
                tsBGMSelect.Items.Clear()
                tsBGMSelect.Enabled = False
                ' A configured file that is missing is reported and left out, so bgmFileNameArray
                ' holds only existing files, packed from index 0.
                For i = 0 To 4
                    If bgmYesNo(i) = "1" Then
                        If System.IO.File.Exists(bgmFileName(i)) = False Then
                            MsgBox("BGMファイル「" & System.IO.Path.GetFileName(bgmFileName(i)) & "」が存在しません", MsgBoxStyle.Critical, "徒然Diary.NX")
                        Else
                            bgmFileNameArray(bgmKensu) = bgmFileName(i)
                            bgmLoopArray(bgmKensu) = bgmLoop(i)
                            bgmKensu += 1
                        End If
                    End If
                Next
                tsBGMSelect.Items.Clear()
                ' Item 0 is a placeholder, so combo item i+1 matches bgmFileNameArray(i).
                tsBGMSelect.Items.Add("BGM選択")
                For i = 0 To bgmKensu - 1
                    tsBGMSelect.Items.Add(" " & System.IO.Path.GetFileName(bgmFileNameArray(i)))
                Next
                tsBGMSelect.SelectedIndex = 0
                ' Playback is refused, with the controls left disabled, when music is turned off
                ' or no file survived the check.
                If bgmFlag = 0 Then Exit Sub
                If bgmKensu = 0 Then Exit Sub
                tsBGMControl.Enabled = True
                tsBGMVolume.Enabled = True
                mnBGMControl.Enabled = True
                mnBGMVolume.Enabled = True
                tsBGMSelect.Enabled = True
                ' Playback starts on every call that is not the startup call; at startup it starts
                ' only when bgmIniStart is 1.
                If (IniStart = True AndAlso bgmIniStart = 1) OrElse IniStart = False Then
                    Call BGMPositionSetSub()
                    bgmCtr = 0
                    Call BGMStartSub()
                End If
            Else
                ' Closes the MCI device that was opened under the current file path.
                mciSendString("close """ & bgmCurFilePath & """", Nothing, 0, 0)
                tsBGMControl.Checked = False
                tsBGMSelect.SelectedIndex = 0
                ssLabel4.Text = ""
            End If
        Catch ex As Exception
            tsBGMControl.Checked = False
            MsgBox("BGMに関する原因不明のエラーが発生しました。（" & ex.Message & "）", MsgBoxStyle.OkOnly, "徒然Diary.NX")
        End Try
    End Sub

    ''' <summary>
    ''' Picks the starting track index bgmPos for the rebuilt playlist.
    ''' </summary>
    Public Sub BGMPositionSetSub()
        If bgmRandom = 1 Then
            Randomize()
            ' Int((n+1)*Rnd()) gives 0 to n, so subtracting 1 gives -1 to n-1; with three tracks
            ' the raw values -1 to 2 become 0 to 2 after the clamp below.
            bgmPos = CShort(Int((bgmKensu + 1) * Rnd()) - 1)
            If bgmPos < 0 Then bgmPos = 0
        Else
            Select Case bgmRestart
                Case True
                    bgmPos = 0
                    ' Looks up the last played full path in the saved user settings and starts
                    ' there if it is still in the playlist, otherwise at track 0.
                    Dim LastBgmName As String = GetSetting("徒然Diary.NP", "bgm", "bgmName", "")
                    For i = 0 To bgmKensu - 1
                        If LastBgmName = bgmFileNameArray(i) Then
                            bgmPos = i
                            Exit For
                        End If
                    Next
                Case False
                    bgmPos = 0
            End Select
        End If
    End Sub
#End Region

End Class
End Namespace
