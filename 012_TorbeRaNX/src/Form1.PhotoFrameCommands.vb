' Runs the photo-frame tab: context menus, clipboard and drag-and-drop adding or replacing,
' resize, trim, contrast and text editing, deletion, toolbar commands, group switching and a
' sliding slideshow. Most handlers share PfPicPath, an array of photo paths per slot where ""
' marks an empty slot, and pfCurrent, the index of the shown slot. A slot's text overlay is a PNG
' named after its index in pfStringFolder, and its saved layout is an XML node named after the
' index. Timer1 paces the slideshow and Timer5 animates a slide: PfSlidingMoveSub places the next
' image in Image6 off to one side, Timer5_Tick moves it until it reaches its target, and
' PfSlidingPostProcessSub moves the result into Image5.
Imports System.IO
Imports System.Drawing.Imaging


Imports TALNOREL_ClassLibrary.CalenderFight
Imports TALNOREL_ClassLibrary.PicBoxOnDisp
Imports TALNOREL_ClassLibrary.RclickCopy

Imports BrineDor.NX

Imports TALNOREL_ClassLibrary

Imports BelraRa.NX.PhotoEnlarge

Imports System.Web
Imports TorbeRa.NX.ChangeDisplayControl

Namespace TorbeRa.NX
Partial Public Class Form1

#Region "コンテキストメニュー(タブの移動)"
    ''' <summary>
    ''' On a right-click, shows a menu for moving the tab strip to another side. Top and Bottom
    ''' start enabled, while Left and Right are enabled only when VistaAnd7 is true.
    ''' </summary>
    Private Sub TabControl3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl3.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim DarkModeClass1 As New TALNOREL_ClassLibrary.DarkMode
            DarkModeClass1.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip10, BaseMiddleColor2)

            csTabTop2.Enabled = True '上
            csTabBottom2.Enabled = True '下
            csTabLeft2.Enabled = VistaAnd7 '左
            csTabRight2.Enabled = VistaAnd7 '右

            ' The side the tabs are on now is disabled. With Bottom alignment, for example, only
            ' the bottom item is greyed out and the others keep the values set above.
            Select Case TabControl3.Alignment
                Case TabAlignment.Top : csTabTop2.Enabled = False
                Case TabAlignment.Bottom : csTabBottom2.Enabled = False
                Case TabAlignment.Left : csTabLeft2.Enabled = False
                Case TabAlignment.Right : csTabRight2.Enabled = False
            End Select

            ContextMenuStrip10.Show(TabControl3, New Point(e.X, e.Y))
        End If
    End Sub
#End Region

#Region "コンテキストメニュー(フォトフレームに画像表示中に右クリックした場合)"

    ''' <summary>
    ''' Declared for pfNoPhotoLbl, and PhotoFrameNextDisplaySub also attaches it to Image5 at run
    ''' time. It enables each menu item from the current clipboard and display state, then shows the
    ''' menu.
    ''' </summary>
    Private Sub Image5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pfNoPhotoLbl.MouseUp
        ' Right-clicks are ignored while the slideshow or a slide animation runs, so the menu
        ' cannot act on a photo that is still changing.
        If Timer1.Enabled = True Then Exit Sub
        If Timer5.Enabled = True Then Exit Sub

        If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then

            ' Every item starts disabled and is turned on only by the checks below, so nothing
            ' carries over from the last time the menu opened.
            csPfClipAdd.Enabled = False
            csPfClipUpdate.Enabled = False

            csPfSize.Enabled = False
            csPfTrim.Enabled = False
            csPfContrast.Enabled = False
            csPfString.Enabled = False
            csPfDelete.Enabled = False

            Dim data As IDataObject

            data = Clipboard.GetDataObject()

            ' A bitmap on the clipboard is checked before a file list. In this branch pfPhotoFile
            ' is emptied, while the file branch below sets it to the file's path.
            If data.GetDataPresent(DataFormats.Bitmap) = True Then
                pfPhotoFile = ""

                ' Add is offered only when at least one slot is empty. If all slots hold a path,
                ' it stays disabled.
                For i As Integer = 0 To PfPicPath.GetUpperBound(0)
                    If PfPicPath(i) = "" Then
                        csPfClipAdd.Enabled = True
                        Exit For
                    End If
                Next

                If Image5.Image IsNot Nothing Then
                    csPfClipUpdate.Enabled = True
                End If

            ElseIf data.GetDataPresent(DataFormats.FileDrop) Then
                Dim FilePath() As String
                FilePath = DirectCast(data.GetData(DataFormats.FileDrop), String())
                Dim sFileExt As String

                ' UBound of 0 means exactly one file was copied. Copying several files enables
                ' neither Add nor Update.
                If UBound(FilePath) = 0 Then

                    sFileExt = LCase(Path.GetExtension(FilePath(0)))

                    ' The extension was lowercased above, so "PHOTO.JPG" matches ".jpg". An
                    ' unsupported type enables nothing.
                    If Array.IndexOf({".jpg", ".jpeg", ".bmp", ".gif", ".png"}, sFileExt) <> -1 Then 'サポートしている拡張子かチェック

                        pfPhotoFile = FilePath(0)

                        For i As Integer = 0 To PfPicPath.GetUpperBound(0)
                            If PfPicPath(i) = "" Then
                                csPfClipAdd.Enabled = True
                                Exit For
                            End If
                        Next

                        If Image5.Image IsNot Nothing Then
                            csPfClipUpdate.Enabled = True
                        End If

                    End If
                End If
            End If

            ' The edit and delete items depend only on whether a photo is displayed, not on what
            ' the clipboard holds.
            If Image5.Image IsNot Nothing Then
                csPfSize.Enabled = True
                csPfTrim.Enabled = True
                csPfContrast.Enabled = True
                csPfString.Enabled = True
                csPfDelete.Enabled = True
            End If

            Dim DarkModeClass1 As New TALNOREL_ClassLibrary.DarkMode
            DarkModeClass1.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip2, BaseMiddleColor2)
            ContextMenuStrip2.Show(Image5, New Point(e.X, e.Y))

        End If
    End Sub

#End Region

#Region "コンテキスト(スクリーンショットを取得)・・・コンテキスト(ドラッグアンドドロップ)"

    Sub csPfClipAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPfClipAdd.Click
        PhotoFrameAddSub()
        ' The select button is enabled only when PfMaisuGet returns more than 1.
        tsSelect5.Enabled = IIf(PfMaisuGet() <= 1, False, True)
    End Sub
    Sub csPfClipUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPfClipUpdate.Click
        PhotoFrameUpdateSub()
    End Sub

    Sub csPfDragDropAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csPfDragDropAdd.Click
        PhotoFrameAddSub()
        tsSelect5.Enabled = IIf(PfMaisuGet() <= 1, False, True)
    End Sub

    Sub csPfDragDropUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csPfDragDropUpdate.Click
        PhotoFrameUpdateSub()
    End Sub

#End Region

#Region "コンテキスト(サイズ変更)"
    ''' <summary>
    ''' Resizes the current photo through frmSizeChange. exTransLinkFlg becomes true when the slot
    ''' has a saved XML layout or a text overlay PNG. If the dialog reports a change, both are
    ''' removed before the new image is stored.
    ''' </summary>
    Sub csPfSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPfSize.Click
        Dim exTransLinkFlg As Boolean = False

        If File.Exists(PFrameXmlFile) = True Then
            ' The XPath matches a PFrameData node whose name attribute is the slot index. The
            ' result is also kept in the shared PFrameXmlNode.
            PFrameXmlNode = PFrameXmlDoc.SelectSingleNode("//PFrameData[@name='" & pfCurrent.ToString & "']")

            If (PFrameXmlNode IsNot Nothing) Then
                exTransLinkFlg = True
            End If
        End If

        If File.Exists(pfStringFolder & "\" & pfCurrent.ToString & ".png") = True Then
            exTransLinkFlg = True
        End If

        Dim srcImageLink As Image = Nothing
        ' The photo is read through a read-only stream that is closed right after loading.
        ' FromStream is called with embedded color management and image validation both turned on.
        Using fs As New IO.FileStream(PfPicPath(pfCurrent), FileMode.Open, FileAccess.Read)
            srcImageLink = Image.FromStream(fs, True, True)
        End Using

        Dim frmSizeChangeClass1 As New frmSizeChange(1, pfCurrent, srcImageLink, exTransLinkFlg)

        ' The source image is disposed as soon as the dialog object exists and before updateLink
        ' is read.
        srcImageLink.Dispose()

        If frmSizeChangeClass1.updateLink = True Then

            Dim exStrFilePath As String = pfStringFolder & "\" & CStr(pfCurrent) & ".png"
            ' When the dialog reports a change, the layout node and overlay file are removed
            ' whenever either was found, so a size change does not keep them.
            If exTransLinkFlg = True OrElse File.Exists(exStrFilePath) = True Then
                PFrameXmlDeleteSub(pfCurrent)
                If File.Exists(exStrFilePath) = True Then File.Delete(exStrFilePath)
            End If

            ' The edited image is stored with the original file's extension.
            PhotoFrameUpdateSub2(frmSizeChangeClass1.imageLink, Path.GetExtension(PfPicPath(pfCurrent)))

        End If

    End Sub
#End Region

#Region "コンテキスト(トリミング)"
    ''' <summary>
    ''' Trims the current photo through frmTrimming. It follows the same steps as csPfSize_Click:
    ''' detect the layout and overlay, run the dialog, and on update drop both and store the result.
    ''' </summary>
    Sub csPfTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPfTrim.Click
        Dim exTransLinkFlg As Boolean = False

        If File.Exists(PFrameXmlFile) = True Then
            PFrameXmlNode = PFrameXmlDoc.SelectSingleNode("//PFrameData[@name='" & pfCurrent.ToString & "']")

            If (PFrameXmlNode IsNot Nothing) Then
                exTransLinkFlg = True
            End If
        End If

        If File.Exists(pfStringFolder & "\" & pfCurrent.ToString & ".png") = True Then
            exTransLinkFlg = True
        End If

        Dim srcImageLink As Image = Nothing
        Using fs As New IO.FileStream(PfPicPath(pfCurrent), FileMode.Open, FileAccess.Read)
            srcImageLink = Image.FromStream(fs, True, True)
        End Using

        Dim frmTrimmingClass1 As New frmTrimming(1, pfCurrent, srcImageLink, exTransLinkFlg)

        srcImageLink.Dispose()

        If frmTrimmingClass1.updateLink = True Then

            Dim exStrFilePath As String = pfStringFolder & "\" & CStr(pfCurrent) & ".png"
            If exTransLinkFlg = True OrElse File.Exists(exStrFilePath) = True Then
                PFrameXmlDeleteSub(pfCurrent)
                If File.Exists(exStrFilePath) = True Then File.Delete(exStrFilePath)
            End If

            PhotoFrameUpdateSub2(frmTrimmingClass1.imageLink, Path.GetExtension(PfPicPath(pfCurrent)))

        End If

    End Sub

#End Region

#Region "コンテキスト(コントラスト)"
    ''' <summary>
    ''' Adjusts brightness and contrast through frmBrightDark. Unlike resize and trim, it leaves the
    ''' XML layout and the text overlay in place. The source is disposed only after the result has
    ''' been stored.
    ''' </summary>
    Sub csPfContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPfContrast.Click
        Dim srcImageLink As Image = Nothing
        Using fs As New IO.FileStream(PfPicPath(pfCurrent), FileMode.Open, FileAccess.Read)
            srcImageLink = Image.FromStream(fs, True, True)
        End Using

        Dim frmBrightDarkClass1 As New frmBrightDark(srcImageLink)

        If frmBrightDarkClass1.updateLink = True Then

            PhotoFrameUpdateSub2(frmBrightDarkClass1.imageLink, Path.GetExtension(PfPicPath(pfCurrent)))

        End If

        srcImageLink.Dispose()

    End Sub
#End Region

#Region "コンテキスト(文字入れ)"

    ''' <summary>
    ''' Opens the text dialog with the photo and its existing overlay. A file that is missing or
    ''' cannot be read is passed as Nothing, so the dialog still opens.
    ''' </summary>
    Sub csPfString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPfString.Click
        Dim cGetSFile As String = pfStringFolder & "\" & CStr(pfCurrent) & ".png"

        Using FrmPfDrawStringClass1 As New frmPfDrawString
            Try
                Using fs As New IO.FileStream(PfPicPath(pfCurrent), FileMode.Open, FileAccess.Read)
                    FrmPfDrawStringClass1.SrcImageLink = Image.FromStream(fs, True, True)
                End Using
            Catch ex As Exception
                FrmPfDrawStringClass1.SrcImageLink = Nothing
            End Try

            If Not File.Exists(cGetSFile) Then
                FrmPfDrawStringClass1.SrcStringImageLink = Nothing
            Else
                Try
                    Using fs As New IO.FileStream(cGetSFile, FileMode.Open, FileAccess.Read)
                        FrmPfDrawStringClass1.SrcStringImageLink = Image.FromStream(fs, True, True)
                    End Using
                Catch ex As Exception
                    FrmPfDrawStringClass1.SrcStringImageLink = Nothing
                End Try
            End If

            ' The panel's size and the picture box's position and size are passed so the dialog
            ' has the current display layout.
            FrmPfDrawStringClass1.PanelSizeLink = Panel6.Size                'パネルのサイズを渡す
            FrmPfDrawStringClass1.PicBoxLocationLink = Image5.Location       'ピクチャーボックスのロケーションを渡す
            FrmPfDrawStringClass1.PicBoxSizeLink = Image5.Size                  'ピクチャーボックスサイズを渡す
            FrmPfDrawStringClass1.ShowDialog()
            ' On accept, an overlay image is saved as the slot's PNG, and Nothing deletes the PNG.
            ' File.Delete does not throw when the file is already gone.
            If FrmPfDrawStringClass1.UpdateFlagLink = True Then
                If FrmPfDrawStringClass1.CurStringImageLink IsNot Nothing Then
                    FrmPfDrawStringClass1.CurStringImageLink.Save(cGetSFile, ImageFormat.Png)
                Else
                    File.Delete(cGetSFile)
                End If

                Dim srcImageLink As Image
                Try
                    Using fs As New IO.FileStream(PfPicPath(pfCurrent), FileMode.Open, FileAccess.Read)
                        srcImageLink = Image.FromStream(fs, True, True)
                    End Using
                Catch ex As Exception
                    srcImageLink = Nothing
                End Try

                ' The display is rebuilt from a fresh load of the photo plus the new overlay, not
                ' from the image shown before.
                Image5.Image = OverlayFunction(srcImageLink, FrmPfDrawStringClass1.CurStringImageLink)
            End If
        End Using

    End Sub

#End Region

#Region "コンテキスト(削除)"
    ''' <summary>
    ''' After a yes answer: drop the slot's XML layout, delete its files, choose the next photo,
    ''' recompute the layout and redraw. The select button is then re-enabled only if PfMaisuGet
    ''' returns more than 1.
    ''' </summary>
    Sub csPfDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csPfDelete.Click
        If MsgBox("削除してもいいですか？", vbQuestion + vbYesNo) = vbYes Then
            PFrameXmlDeleteSub(pfCurrent)
            PfDeleteSub(pfCurrent)
            PfNextPhotoSeatchSub()
            PhotoFramePrepareSub()                  '表示座標計算とか
            PhotoFrameLocAndSizeSub()
            PhotoFrameImageDispSub(False)

            tsSelect5.Enabled = IIf(PfMaisuGet() <= 1, False, True)
        End If
    End Sub
    ''' <summary>
    ''' Deletes every file in pfPhotoFolder whose base name equals the index, whatever its
    ''' extension. For Idx 3, both "3.jpg" and "3.png" go, and failures in this loop are ignored.
    ''' </summary>
    Private Sub PfDeleteSub(ByVal Idx As Integer)
        Dim foundFile_ As String() = System.IO.Directory.GetFiles(pfPhotoFolder)
        For i As Integer = 0 To foundFile_.Length - 1
            Dim foundFile As String = foundFile_(i)
            If Path.GetFileNameWithoutExtension(foundFile) = Idx.ToString Then
                Try
                    File.Delete(foundFile)
                Catch ex As Exception

                End Try
            End If
        Next
        ' Clearing the path marks the slot as empty for every other routine in this file.
        PfPicPath(Idx) = ""
        ' These two deletes are outside the Try, unlike the loop above.
        File.Delete(pfStringFolder & "\" & CStr(Idx) & ".png")
        File.Delete(pfPhotoFolder & "\" & CStr(Idx) & ".txt")
    End Sub

    '次の写真を検索
    Private Sub PfNextPhotoSeatchSub()
        ' The search starts at pfCurrent itself (i = 0) and wraps around the end of the array.
        ' After a delete the current slot is empty, so the first non-empty slot after it wins.
        Dim findOk_ As Boolean = False
        For i As Integer = 0 To PfPicPath.GetUpperBound(0)
            Dim c As Integer = (pfCurrent) + i
            If c > PfPicPath.GetUpperBound(0) Then
                ' Example: upper bound 9, pfCurrent 8, i = 3 gives c = 11, and 11 - 10 = 1, so
                ' slot 1 is checked.
                c = c - (PfPicPath.GetUpperBound(0) + 1)
            End If
            If PfPicPath(c) <> "" Then
                pfCurrent = c
                findOk_ = True
                Exit For
            End If
        Next
        If findOk_ = False Then
            ' If no slot holds a photo, the index falls back to 0.
            pfCurrent = 0
        End If
    End Sub

#End Region

#Region "【スライドショー】"
    'ドラッグアンドドロップ
    Private Sub Image5_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Image5.DragEnter, pfNoPhotoLbl.DragEnter
        ' Drops are refused while either timer runs.
        If Timer1.Enabled = True Then Exit Sub
        If Timer5.Enabled = True Then Exit Sub

        Image5.Focus()
        e.Effect = DragDropEffects.None 'いったん受け付けないにしておく

        ' The first dropped file that exists and has a supported extension allows a Copy effect
        ' and is kept in pfPhotoFile. Other files in the drop are not looked at.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then '選択されたのがファイルなら
            Dim droppedFile As String
            Dim sFileExt As String
            For Each droppedFile In e.Data.GetData(DataFormats.FileDrop)
                '実在するファイルかチェック
                If File.Exists(droppedFile) = True Then
                    '拡張子を調べてサポートしている形式かチェック
                    sFileExt = Path.GetExtension(droppedFile).ToLower
                    If Array.IndexOf({".jpg", ".jpeg", ".bmp", ".gif", ".png"}, sFileExt) <> -1 Then
                        e.Effect = DragDropEffects.Copy '受け付ける
                        pfPhotoFile = droppedFile  '操作中受渡フォトファイル
                        Exit Sub
                    End If
                End If
            Next droppedFile
        End If
    End Sub

    ''' <summary>
    ''' Reads nothing from the drop data itself and relies on the pfPhotoFile set in DragEnter.
    ''' ContextMenuStrip7 is shared with other drop items, so those are hidden and the photo-frame
    ''' items shown.
    ''' </summary>
    Private Sub Image5_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Image5.DragDrop, pfNoPhotoLbl.DragDrop
        csPfDragDropAdd.Enabled = False
        For i As Integer = 0 To PfPicPath.GetUpperBound(0)
            If PfPicPath(i) = "" Then
                csPfDragDropAdd.Enabled = True
                Exit For
            End If
        Next

        Dim DarkModeClass1 As New TALNOREL_ClassLibrary.DarkMode
        DarkModeClass1.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip7, BaseMiddleColor2)

        ' Update is offered only when a photo is displayed.
        csPfDragDropUpdate.Enabled = IIf(Image5.Image Is Nothing, False, True)

        csPhotoDragDropAdd.Visible = False
        csPhotoDragDropInsert.Visible = False
        csPhotoDragDropUpdate.Visible = False
        csSeparator1.Visible = False

        csPfDragDropAdd.Visible = True
        csPfDragDropUpdate.Visible = True
        csSeparator2.Visible = True

        ' Drag coordinates are screen-based, so they are converted to Image5's client coordinates
        ' before the menu is shown.
        ContextMenuStrip7.Show(Image5, Image5.PointToClient(New Point(e.X, e.Y)))
    End Sub

#End Region

#Region "ツールチップ"
    Private Sub ToolStrip5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNext5.MouseEnter, tsSlide5.MouseEnter, tsBack5.MouseEnter, tsLarge5.MouseEnter, TsInput5.MouseEnter, tsConfiguration5.MouseEnter, tsSelect5.MouseEnter, TsGroupSel5.MouseEnter, TsHelp5.MouseEnter
        ' Shows a hand cursor while the pointer is over any of the listed toolbar buttons.
        ToolStrip5.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNext5.MouseLeave, tsSlide5.MouseLeave, tsBack5.MouseLeave, tsLarge5.MouseLeave, TsInput5.MouseLeave, tsConfiguration5.MouseLeave, tsSelect5.MouseLeave, TsGroupSel5.MouseLeave, TsHelp5.MouseLeave
        ToolStrip5.Cursor = Cursors.Default
    End Sub
#End Region

#Region "ボタンクリック"
    Private Sub ToolStrip5_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip5.ItemClicked
        ' Dispatches on the clicked item's Name string. An item whose name matches no Case does
        ' nothing.
        Dim toolStripName As String = e.ClickedItem.Name

        Select Case toolStripName
#Region "フォトを次に送って次の情報を表示します。"
            Case "tsNext5"
                ' When PfLeftMoveSw is 0, the photo changes at once. Any other value animates a
                ' slide, and pfNextBackSw tells PfSlidingMoveSub the direction: 1 for next, 2 for
                ' back.
                Select Case PfLeftMoveSw
                    Case 0
                        PhotoFrameNextDisplaySub("Next")
                        Exit Select
                    Case Else
                        pfNextBackSw = 1
                        PfSlidingMoveSub()
                End Select

#End Region
#Region "フォトを前に戻して前の情報を表示します。"
            Case "tsBack5"

                Select Case PfLeftMoveSw
                    Case 0
                        PhotoFrameNextDisplaySub("Back")
                        Exit Select
                    Case Else
                        pfNextBackSw = 2
                        PfSlidingMoveSub()
                End Select

#End Region
#Region "スライドショーの開始または停止"
            Case "tsSlide5"
                'スライドショーの開始または停止ボタンをクリックした場合
                If Timer1.Enabled = True Then
                    tsSlide5.Image = My.Resources.SlideShow1
                    PfBtnTrueFalseSub(True)
                    Timer1.Enabled = False
                Else
                    pfSlideShowStartSub()
                End If
#End Region
#Region "写真を拡大表示します"
            Case "tsLarge5"
                PhotoFrameEnlargeSub()

#End Region
#Region "写真を入れ替える"
            Case "tsSelect5"
                Dim frmPhotoFrame2Class1 As New frmPhotoFrame2(PfPicPath, pfCurrent)
                ' The selection dialog returns -1 when nothing was chosen, and the display is left
                ' as it was.
                If frmPhotoFrame2Class1.SelectedIdxLink <> -1 Then
                    pfCurrent = frmPhotoFrame2Class1.SelectedIdxLink
                    PhotoFramePrepareSub()                  '表示座標計算とか
                    PhotoFrameLocAndSizeSub()
                    PhotoFrameImageDispSub(False)
                End If
                frmPhotoFrame2Class1.Dispose()
#End Region
#Region "ヘルプ"
            Case "TsHelp5"
                ' The help window opens without blocking, owned by this form, at the anchor given
                ' in cmdLinkAddress.
                Dim frmfrmHelp As New TALNOREL_Help.NX.frmHelp
                frmfrmHelp.cmdLinkAddress = "Benri.htm#0010"
                frmfrmHelp.Show(Me)

#End Region
#Region "基本設定を行います。"
            Case "tsConfiguration5"
                ' Opened modally and disposed as soon as it closes.
                frmConfiguration2.ShowDialog()
                frmConfiguration2.Dispose()


#End Region
#Region "フォトフレームを追加・更新します。"
            Case "TsInput5"
                mnPhotoFrameUpdateSub()

#End Region
        End Select
    End Sub

    Private Sub TsGroupSel_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TsGroupSel5.DropDownItemClicked
        ' Before switching, the current index of the old group is stored as text in pfOrder, so
        ' the group can reopen at the same photo.
        TsGroupSel5.HideDropDown()

        pfOrder(pfCurGroup) = pfCurrent.ToString
        ' Only the last character of the item text is read. A label ending in "3" gives "3" - 1 =
        ' 2 as a zero-based group index, so this scheme works only with single-digit labels.
        pfCurGroup = CInt(Microsoft.VisualBasic.Right(e.ClickedItem.Text, 1) - 1)
        ' The chosen group is saved to the user's VB application settings under TorbeRa.NP,
        ' PhotoFrame.
        SaveSetting("TorbeRa.NP", "PhotoFrame", "pfCurGroup", pfCurGroup.ToString)
        ' The stored text in pfOrder is converted implicitly back to the index. Paths and data for
        ' the new group are then rebuilt before the tab is redrawn.
        pfCurrent = pfOrder(pfCurGroup)

        pfCreatePathAndFolderSub()
        pfDataGetSub()
        tsSelect5.Enabled = IIf(PfMaisuGet() <= 1, False, True)
        TabControl3DisplaySub()
    End Sub
#End Region

#Region "スライドショー"
    Private Sub pfSlideShowStartSub()
        tsSlide5.Image = My.Resources.SlideShow_Anime
        PfBtnTrueFalseSub(False)
        ' pfSlideInterval is in seconds, so 5 gives a 5000 ms tick. Buttons are disabled while the
        ' show runs.
        Timer1.Interval = pfSlideInterval * 1000
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick advances the way the Next button does, either at once or as a slide depending
        ' on PfLeftMoveSw.
        Select Case PfLeftMoveSw
            Case 0
                PhotoFrameNextDisplaySub("Next")
                Exit Select
            Case Else
                pfNextBackSw = 1
                PfSlidingMoveSub()

        End Select

    End Sub

    ''' <summary>
    ''' Starts a slide. It moves pfCurrent in the direction set by pfNextBackSw, renders the new
    ''' photo with its overlay into Image6, and places Image6 outside the current photo so Timer5
    ''' can move it in.
    ''' </summary>
    Private Sub PfSlidingMoveSub()

        PfBtnTrueFalseSub(False)
        ssLabel6.Text = ""      '写真パスの表示部分を空文字化

        Dim tmpOverlayImage As Image

        Select Case pfNextBackSw
            Case 1 : pfCurrent = GetNextPfPicIdx(pfCurrent)
            Case 2 : pfCurrent = GetBackPfPicIdx(pfCurrent)
        End Select

        tmpOverlayImage = PfImageTextOverlayFunction()
        Image6.Image = tmpOverlayImage

        ' LocationSizeArray holds left, top, width and height for the photo's file name. A width
        ' of 0 means no saved layout, so the photo is fitted to the panel and centred. Example: a
        ' panel 800 wide with a fitted width of 600 gives left = 100.
        LocationSizeArray = PFrameGetFunc(Path.GetFileNameWithoutExtension(PfPicPath(pfCurrent)))
        If LocationSizeArray(2) = 0 Then '写真サイズ初期化(値ナシ)
            Dim PhotoSizeFitClass1 As New PhotoSizeFit
            PhotoSizeFitClass1.PhotoSizeFit(tmpOverlayImage, Image6, Panel6.Width, Panel6.Height)
            LocationSizeArray(0) = (Panel6.Width - Image6.Width) \ 2    '座標固定(左）
            LocationSizeArray(1) = (Panel6.Height - Image6.Height) \ 2  '座標固定(上)
            LocationSizeArray(2) = Image6.Width
            LocationSizeArray(3) = Image6.Height
        Else                            '写真サイズ初期化(値アリ)
            Image6.Width = LocationSizeArray(2)
            Image6.Height = LocationSizeArray(3)
        End If

        'フォトフレーム座標
        Dim tmpFPosX As Integer = IIf(Panel6.Width > Image5.Width, (Panel6.Width - Image5.Width) \ 2, 0)
        Dim tmpNPosX As Integer = IIf(Panel6.Width > Image6.Width, (Panel6.Width - Image6.Width) \ 2, 0)

        Select Case pfNextBackSw
            Case 1 : Image6.Location = New Point(Image5.Right + tmpFPosX + tmpNPosX, LocationSizeArray(1))
            Case 2 : Image6.Location = New Point(Image5.Left - tmpFPosX - tmpNPosX - Image6.Width, LocationSizeArray(1))
        End Select

        Image6.Visible = True
        ' Each 5 ms tick moves Image6 by 5 pixels.
        Timer5.Interval = 5
        Timer5.Enabled = True

        ' The slideshow button stays disabled until PfSlidingPostProcessSub re-enables it.
        tsSlide5.Enabled = False

    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Select Case pfNextBackSw
            Case 1
                ' Moves Image6 5 pixels toward the target left edge. When the next step would
                ' reach or pass the target, the slide is finished instead, and Image5 is snapped
                ' to the exact saved location. From left 1000 to target 100, that takes 180 ticks.
                Dim rWkInt As Integer = Image6.Left - 5
                If rWkInt <= LocationSizeArray(0) Then PfSlidingPostProcessSub() Else Image6.Left = rWkInt
            Case 2
                Dim rWkInt As Integer = Image6.Left + 5
                If rWkInt >= LocationSizeArray(0) Then PfSlidingPostProcessSub() Else Image6.Left = rWkInt
        End Select
    End Sub

    '文字が入ったイメージ作成関数
    Private Function PfImageTextOverlayFunction()
        Dim tmpOverlayImage As Image = Nothing
        Try
            Dim tmpPhotoImage As Image = Nothing 'フォトロード
            Using fs As New IO.FileStream(PfPicPath(pfCurrent), FileMode.Open, FileAccess.Read) 'フォトロード
                tmpPhotoImage = Image.FromStream(fs, True, True)
            End Using
            tmpOverlayImage = OverlayFunction(tmpPhotoImage, GetPfStringImage(pfCurrent))    '画像の重ね合わせ
            tmpPhotoImage.Dispose()
        Catch ex As Exception '空保険
            tmpOverlayImage = My.Resources.loadFail
        End Try
        Return tmpOverlayImage
    End Function

    Private Sub PfSlidingPostProcessSub()
        ' Stops the animation and hides Image6, then gives Image5 the final location, size and
        ' image. Buttons come back only if the slideshow is not running.
        Timer5.Enabled = False
        Image6.Visible = False
        Panel6AndCommentResizeSub()

        Image5.Location = New Point(LocationSizeArray(0), LocationSizeArray(1))
        Image5.Size = Image6.Size
        Image5.Image = Image6.Image

        PfBtnTrueFalseSub(Not Timer1.Enabled)
        tsSlide5.Enabled = True
    End Sub

    '拡大表示
    Private Sub PhotoFrameEnlargeSub()
        Dim enlargeImg As PictureBox() = Nothing
        Dim enlargeIdx As Integer = -1
        Dim tmpCurrent As Integer = pfCurrent

        For c As Integer = 0 To PfPicPath.GetUpperBound(0)
            If PfPicPath(c) <> "" Then
                enlargeIdx += 1
                ReDim Preserve enlargeImg(enlargeIdx)
                enlargeImg(enlargeIdx) = New PictureBox
                Try
                    Using FileStream As New IO.FileStream(PfPicPath(c), FileMode.Open, FileAccess.Read)
                        enlargeImg(enlargeIdx).Image = Image.FromStream(FileStream, True, True)
                    End Using

                    enlargeImg(enlargeIdx).Tag = If(Path.GetFileName(PfPicPath(c)) & "/", "")
                    enlargeImg(enlargeIdx).Image = OverlayFunction(enlargeImg(enlargeIdx).Image, GetPfStringImage(c))

                Catch ex As Exception
                    enlargeImg(enlargeIdx).Image = My.Resources.loadFail
                    enlargeImg(enlargeIdx).Tag = ""
                End Try
            Else
                If c < pfCurrent Then tmpCurrent -= 1
            End If
        Next

        Dim PhotoEnlargeClass1 As New BelraRa.NX.PhotoEnlarge
        PhotoEnlargeClass1.PhotoEnlarge(enlargeImg, tmpCurrent, Nothing)

    End Sub

    ''' <summary>
    ''' Changes the photo at once without a slide. Image5_MouseUp is detached during the redraw and
    ''' attached again afterwards, so each call removes one subscription and adds one and repeated
    ''' calls do not stack it.
    ''' </summary>
    Public Sub PhotoFrameNextDisplaySub(ByVal BackNext As String)
        RemoveHandler Image5.MouseUp, AddressOf Image5_MouseUp

        ' Any other string leaves pfCurrent as it is, but the display is still rebuilt.
        Select Case BackNext
            Case "Back" : pfCurrent = GetBackPfPicIdx(pfCurrent)
            Case "Next" : pfCurrent = GetNextPfPicIdx(pfCurrent)
        End Select

        PhotoFramePrepareSub()                  '表示座標計算とか
        PhotoFrameLocAndSizeSub()
        PhotoFrameImageDispSub(True)

        AddHandler Image5.MouseUp, AddressOf Image5_MouseUp

    End Sub
#End Region

End Class
End Namespace
