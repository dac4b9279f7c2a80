' Builds the right-click menu for the photo strip and runs the photo edit, print, comment and copy
' commands. It also lets photos be reordered by dragging them inside the strip, and lets image
' files from outside be dropped onto it. Displayed photos live in parallel form-level arrays
' indexed by photo slot: picFileName, picImage, picUpdateFlag and the Image1 picture boxes, whose
' Tag holds the comment. A second set of work arrays, picFullPathArray, picCommentArray and
' picImageArray, carries pending clipboard, dropped or moved data. That data goes from the
' menu-opening or DragEnter step to the later Click or DragDrop handler, so DragEnter must run
' before DragDrop reads those arrays. After any change the code relays out the picture boxes and
' raises the save flag through SaveFlagSetSub.
Imports System.IO
Imports TRZR_ClassLibrary

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '//==========================================================================
    '// Module名 : Form1.vb
    '//
    '//   機能   : Form1の処理
    '//
    '//   flow   : なし
    '//
    '//==========================================================================

#Region "変数定義"
    '//==============================================================================
    '//
    '// 変数定義
    '//
    '//==============================================================================

#End Region

#Region "写真ContextMenuS処理"
    '//==============================================================================
    '//<Sub>
    '//  <Name>ContextMenuStrip3Sub</Name>
    '//  <Title>
    '//       ●Subプロシージャ（ContextMenuStrip3Sub）
    '//       　処理 : 写真ContextMenuを開く前の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト
    '//   e       : マウスイベント引数
    '//   Index   : 対象のPictureBox番号
    '//  </Argument>
    '//==============================================================================
    Private Sub ContextMenuStrip3Sub(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal Index As Integer)

        ' Remembers the clicked slot so the menu Click handlers act on it. A negative Index means
        ' no photo was hit, and every per-photo item below is disabled in that case.
        curImageIdx = Index

        '//写真路線情報のクリア
        ReleaseWorkImagesSub()
        ' ReleaseWorkImagesSub runs first because clearing the arrays only drops references. Work
        ' images loaded on an earlier pass must be disposed before their references are lost.
        Array.Clear(picFullPathArray, 0, picFullPathArray.Length)
        Array.Clear(picCommentArray, 0, picCommentArray.Length)
        Array.Clear(picImageArray, 0, picImageArray.Length)

        ' Free slots left in the strip. For example, PicMaxKensu 10 and picKensu 8 give 2.
        Dim WorkPicMax As Integer = PicMaxKensu - picKensu  '追加可能な件数

        ' The clipboard items start disabled and are enabled again below only when the clipboard
        ' holds usable image data.
        csPhotoClipAdd.Enabled = False
        csPhotoClipInsert.Enabled = False
        csPhotoClipUpdate.Enabled = False

        Dim WorkPicCnt As Integer = 0
        Dim errflag As Boolean = False
        ' Get IDataObject from clipboard
        Dim obj As IDataObject = Clipboard.GetDataObject()

        ' A bitmap on the clipboard becomes one pending photo in work slot 0. It gets a generated
        ' .bmp name built from the current time, because it has no file of its own.
        If obj.GetDataPresent(DataFormats.Bitmap) Then
            Try
                picFullPathArray(0) = "img" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".bmp"
                picImageArray(0) = CType(obj.GetData(DataFormats.Bitmap), System.Drawing.Image)
                WorkPicCnt = 1
            Catch ex As Exception
                errflag = True
            End Try
        ElseIf obj.GetDataPresent(DataFormats.FileDrop) Then
            ' A file list is loaded into the work slots in list order. WorkPicCnt counts every
            ' listed file, including any that turn out unusable.
            Dim myFileName() As String = obj.GetData(DataFormats.FileDrop)
            WorkPicCnt = UBound(myFileName) + 1
            For i As Integer = 0 To UBound(myFileName)
                Dim fExt As String = LCase(Path.GetExtension(myFileName(i)))

                Select Case True
                    ' Only these extensions are loaded, compared in lower case. Any other file, or
                    ' a load failure, sets errflag, which keeps all three clipboard items
                    ' disabled.
                    Case Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png"}, fExt) <> -1
                        Try
                            picFullPathArray(i) = Path.GetFullPath(myFileName(i))
                            picImageArray(i) = System.Drawing.Image.FromFile(myFileName(i))
                            ''//写真を回転表示
                            Dim PhotoRotate As New PhotoRotate
                            ' The loaded image is rotated in place before it is stored, so every
                            ' pending photo matches what is displayed.
                            PhotoRotate.PhotoRotate(picImageArray(i))
                        Catch ex As Exception
                            errflag = True
                        End Try
                    Case Else
                        errflag = True
                End Select
            Next
        End If

        If errflag = False Then
            ' Add needs at least one pending image and WorkPicMax >= WorkPicCnt. With 2 free
            ' slots, 2 files give 2 > 1 and enable Add, while 3 files give 2 > 2 and leave it off.
            ' VB And evaluates both sides here, which is harmless because neither side has side
            ' effects.
            If WorkPicCnt > 0 And WorkPicMax > WorkPicCnt - 1 Then
                csPhotoClipAdd.Enabled = True
            End If

            ' Insert takes exactly one image, a free slot and a clicked photo to insert at.
            If WorkPicCnt = 1 And WorkPicMax > 0 And Index >= 0 Then
                csPhotoClipInsert.Enabled = True
            End If

            ' Update replaces the clicked photo, so it needs no free slot, only a single image and
            ' a valid Index.
            If WorkPicCnt = 1 And Index >= 0 Then
                csPhotoClipUpdate.Enabled = True
            End If
        End If

        ' Adding from a file is allowed while picKensu is below PicMaxKensu. Edit and Large only
        ' need at least one photo to exist.
        csPhotoAdd.Enabled = IIf(picKensu >= PicMaxKensu, False, True)
        csComment.Enabled = IIf(Index < 0, False, True)
        csPhotoDelete.Enabled = IIf(Index < 0, False, True)
        csPhotoEdit.Enabled = IIf(picKensu = 0, False, True)
        csPhotoLarge.Enabled = IIf(picKensu = 0, False, True)
        csPhotoPrint.Enabled = IIf(Index < 0, False, True)

        If Index < 0 Then
            csPhotoSize.Enabled = False
        Else
            ' Size is offered only when the stored file name ends in .jpg, .jpeg or .png, in any
            ' letter case. Other files, such as .bmp or .gif, leave it disabled.
            Select Case Path.GetExtension(picFileName(Index)).ToLower
                Case ".jpg", ".jpeg", ".png"
                    csPhotoSize.Enabled = True
                Case Else
                    csPhotoSize.Enabled = False
            End Select
        End If
        csPhotoTrim.Enabled = IIf(Index < 0, False, True)
        csPhotoContrast.Enabled = IIf(Index < 0, False, True)
        csPhotoString.Enabled = IIf(Index < 0, False, True)
        ' Copy is enabled only when the photo file exists at TRZR_Path & "IMAGE\" & the yyyyMMdd
        ' of CurDate & "\" & the file name. AndAlso stops picFileName from being read with a
        ' negative Index.
        csPhotoCopy.Enabled = IIf(Index >= 0 AndAlso File.Exists(TRZR_Path & "IMAGE\" & CurDate.ToString("yyyyMMdd") & "\" & picFileName(Index)), True, False)
        csClipCopy.Enabled = IIf(Index >= 0, True, False)

        '//フォーカスのあるPictureBoxの枠をなくす
        If Index >= 0 Then
            ' Removes the clicked box's border while the menu is up.
            Me.Image1(Index).BorderStyle = BorderStyle.None
        End If

        ' The dark-mode colours are applied to the menu on every opening, so they follow the
        ' current DarkMode setting.
        Dim DarkModeClass As New DarkMode
        Dim DarkModeFlag As Boolean = DarkMode
        DarkModeClass.DarkMode_ContextMenuStrip_Sub(DarkModeFlag, Me.ContextMenuStrip3, BaseMiddleColor2)

        ' The position is the mouse location relative to sender, the control that raised the
        ' event.
        Me.ContextMenuStrip3.Show(sender, New System.Drawing.Point(e.X, e.Y))
    End Sub

    ''' <summary>
    ''' Disposes each work image unless the same object is also held in picImage. After a reorder,
    ''' work slot 0 refers to a displayed photo, so disposing it would break the visible image.
    ''' Array.IndexOf compares references for Image, so only that exact object is spared.
    ''' </summary>
    Private Sub ReleaseWorkImagesSub()
        For i As Integer = 0 To picImageArray.Length - 1
            If picImageArray(i) IsNot Nothing AndAlso Array.IndexOf(picImage, picImageArray(i)) = -1 Then
                picImageArray(i).Dispose()
            End If
        Next
    End Sub

    Private Sub ContextMenuStrip3_Opened(sender As Object, e As EventArgs) Handles ContextMenuStrip3.Opened

        ' Panel7 is hidden whenever the photo menu actually opens.
        Panel7.Visible = False
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoAdd_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoAdd_Click）
    '//       　処理 : 「写真追加 …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト()
    '//   e       : イベント引数()
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoAdd_Click(sender As Object, e As EventArgs) Handles csPhotoAdd.Click

        mnPhotoAddSub()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoClipAdd_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoClipAdd_Click）
    '//       　処理 : 「写真追加（クリップボード） …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト()
    '//   e       : イベント引数()
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoClipAdd_Click(sender As Object, e As EventArgs) Handles csPhotoClipAdd.Click

        photoAddSub()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoClipInsert_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoClipInsert_Click）
    '//       　処理 : 「写真挿入（クリップボード） …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoClipInsert)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoClipInsert_Click(sender As Object, e As EventArgs) Handles csPhotoClipInsert.Click

        photoInsertSub()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoClipUpdate_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoClipUpdate_Click）
    '//       　処理 : 「写真更新（クリップボード） …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoClipUpdate)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoClipUpdate_Click(sender As Object, e As EventArgs) Handles csPhotoClipUpdate.Click

        photoUpdateSub()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoEdit_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoEdit_Click）
    '//       　処理 : 「写真編集 」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoEdit)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoEdit_Click(sender As Object, e As EventArgs) Handles csPhotoEdit.Click

        mnPhotoDisplaySub()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoLarge_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoLarge_Click）
    '//       　処理 : 「写真拡大表示 …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoLarge)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoLarge_Click(sender As Object, e As EventArgs) Handles csPhotoLarge.Click

        '//写真拡大表示
        Dim PhotoEnlarge As New BelraRa.NX.PhotoEnlarge
        ' A negative curImageIdx is clamped to 0, so the enlarged view starts at the first photo
        ' when the menu was opened on empty space.
        PhotoEnlarge.PhotoEnlarge(picFileName, Me.Image1, picImage, IIf(curImageIdx < 0, 0, curImageIdx), CurDate)
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoPrint_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoPrint_Click）
    '//       　処理 : 「写真印刷」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoPrint)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoPrint_Click(sender As Object, e As EventArgs) Handles csPhotoPrint.Click

        ''//写真を印刷
        Dim obj As New LandeTo.NX.frmSinglePrint With
            {
                .cmdImgTypePro = 0,
                .cmdImageDataPro = picImage(curImageIdx),
                .cmdCommentDataPro = Me.Image1(curImageIdx).Tag,
                .cmdDatePro = CurDate
            }
        ' The print form receives the clicked photo's image, its Tag comment and CurDate, and is
        ' disposed once the modal dialog closes.
        obj.ShowDialog()
        obj.Dispose()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoDelete_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoDelete_Click）
    '//       　処理 : 「写真削除」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoDelete)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoDelete_Click(sender As Object, e As EventArgs) Handles csPhotoDelete.Click

        '//写真削除処理
        PhotoDeleteSub(curImageIdx)
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csComment_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csComment_Click）
    '//       　処理 : 「コメント …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csComment)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csComment_Click(sender As Object, e As EventArgs) Handles csComment.Click

        '//Commentを入力する
        Dim frmComment As New BrineDor.NX.frmComment(picImage(curImageIdx), picFileName(curImageIdx), Me.Image1(curImageIdx).Tag)
        ' Changes are applied only when the comment form reports updateLink. The form is disposed
        ' afterwards either way.
        If frmComment.updateLink = True Then
            ' The Tag keeps the comment on one line, with each new line turned into a tab. The
            ' tooltip gets the multi-line text, and the reorder code converts tabs back to new
            ' lines when it rebuilds tooltips.
            Me.Image1(curImageIdx).Tag = Replace(frmComment.CommentLink, ControlChars.NewLine, vbTab)
            ToolTip1.SetToolTip(Me.Image1(curImageIdx), frmComment.CommentLink)

            ' Marks the comments as changed and raises the unsaved state.
            picUpdateFlag2 = True
            SaveFlagSetSub(True)
        End If

        frmComment.Dispose()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoSize_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoSize_Click）
    '//       　処理 : 「サイズ …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoSize)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoSize_Click(sender As Object, e As EventArgs) Handles csPhotoSize.Click

        ''//サイズ選択
        PhotoEditSub(1)
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoTrim_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoTrim_Click）
    '//       　処理 : 「トリミング …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoTrim)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoTrim_Click(sender As Object, e As EventArgs) Handles csPhotoTrim.Click

        'トリミング選択
        PhotoEditSub(2)
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoContrast_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoContrast_Click）
    '//       　処理 : 「明暗調整 …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoContrast)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoContrast_Click(sender As Object, e As EventArgs) Handles csPhotoContrast.Click

        ''//明暗選択
        PhotoEditSub(3)
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoString_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoString_Click）
    '//       　処理 : 「文字入れ …」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoString)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Public Sub csPhotoString_Click(sender As Object, e As EventArgs) Handles csPhotoString.Click

        ''//文字入れ選択
        PhotoEditSub(4)
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>PhotoEditSub</Name>
    '//  <Title>
    '//       ●Subプロシージャ（PhotoEditSub）
    '//       　処理 : 写真編集画面（サイズ・トリミング・明暗・文字入れ）を表示する処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   para    : 編集種別(1:サイズ 2:トリミング 3:明暗 4:文字入れ)
    '//  </Argument>
    '//==============================================================================
    Public Sub PhotoEditSub(ByVal para As Integer)

        ' tmpWClass is typed Object, so updateLink, imageLink and Dispose below are resolved late
        ' at run time. para must be 1 to 4; any other value leaves tmpWClass Nothing and the
        ' member access below throws.
        Dim tmpWClass As Object = Nothing

        ' 1 picks resize, 2 trim, 3 brightness and 4 text drawing. Each editor is built on the
        ' current photo's image, and text drawing also gets the Tag comment.
        Select Case para
            Case 1      '//サイズ
                tmpWClass = New BrineDor.NX.frmSizeChange(0, 0, picImage(curImageIdx), False)
            Case 2      '//トリミング
                tmpWClass = New BrineDor.NX.frmTrimming(0, 0, picImage(curImageIdx), False)
            Case 3      '//明暗
                tmpWClass = New BrineDor.NX.frmBrightDark(picImage(curImageIdx))
            Case 4      '//文字入れ
                tmpWClass = New BrineDor.NX.frmDrawString(picImage(curImageIdx), Me.Image1(curImageIdx).Tag)
        End Select

        '//タイトル追加依頼
        Dim updflag As Boolean = CType(tmpWClass.updateLink, Boolean)
        ' The result flag and edited image are read before Dispose, so they are taken from a live
        ' object.
        Dim LinkImage As System.Drawing.Image = CType(tmpWClass.imageLink, System.Drawing.Image)

        tmpWClass.Dispose()

        If updflag = True Then
            ''//サイズ合わせ
            Dim PhotoSizeFit As New PhotoSizeFit
            ' Fits the edited image to the strip height before it replaces the displayed photo.
            PhotoSizeFit.PhotoSizeFit2(LinkImage, Image1(curImageIdx), Panel3.Height)

            ' The edited image goes into picImage, Image and InitialImage together, so all three
            ' views of the slot stay the same.
            picImage(CurImageIdx) = LinkImage  '//オリジナル
            Image1(CurImageIdx).Image = LinkImage
            Image1(CurImageIdx).InitialImage = LinkImage '//オリジナル
            ' Flags only this slot as edited. The edited photo can change the box width, so the
            ' layout call just below respaces every box from this slot up to the last one.
            picUpdateFlag(CurImageIdx) = True

            '//入れ替え処理
            AllPicBoxLocationSetSub(CurImageIdx, picKensu - 1, Me.Image1, Me.Panel3)

            ' Marks photo content as changed and raises the unsaved state.
            picUpdateFlag1 = True
            SaveFlagSetSub(True)
        End If
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoCopy_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoCopy_Click）
    '//       　処理 : 「写真コピー…」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csPhotoCopy)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Private Sub csPhotoCopy_Click(sender As Object, e As EventArgs) Handles csPhotoCopy.Click

        ' Using disposes the copy form after its modal dialog closes.
        Using obj As New BrineDor.NX.frmPhotoCopy
            obj.CurDateLink = CurDate
            obj.OrgFNameLink = picFileName(curImageIdx)
            obj.imageLink = picImage(curImageIdx)
            obj.ShowDialog()
        End Using

    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csClipCopy_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csClipCopy_Click）
    '//       　処理 : 「クリップボードにコピー」ContextMenuを選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト(.csClipCopy)
    '//   e       : イベント引数(.Click)
    '//  </Argument>
    '//==============================================================================
    Private Sub csClipCopy_Click(sender As Object, e As EventArgs) Handles csClipCopy.Click

        ' A new Bitmap copy is put on the clipboard rather than the displayed picImage object
        ' itself.
        Clipboard.SetImage(New System.Drawing.Bitmap(picImage(curImageIdx)))

        ' Confirms the copy with a tooltip 20 pixels inside the photo's top-left corner, shown for
        ' 2000 ms.
        ToolTip1.Show("この写真をクリップボードにコピーしました", Panel3, Me.Image1(curImageIdx).Left + 20, _
                      Me.Image1(curImageIdx).Top + 20, 2000)


    End Sub

#End Region

#Region "ドラッグ＆ドロップ（写真）処理"
    '//━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━
    '//
    '//  写真ドラッグ＆ドロップ処理
    '//  １）ドラッグ開始
    '//  ２）ドラッグ開始情報
    '//  ３）ドロップ元情報
    '//  ４）ドロップ先情報（パネル）
    '//
    '//   作成日 : 2013/09/20
    '//   修正日 : 2013/10/05
    '//
    '//━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━


    '//==============================================================================
    '//
    '//  写真ドラッグ開始処理
    '//
    '//   MouseEventArgs.Button      マウスボタンの動作の列挙
    '//   MouseEventArgs.X           クリックされたマウスのイベントが発生したときの
    '//                              フォームまたはコントロールのマウス位置
    '//   MouseEventArgs.Y           クリックされたマウスのイベントが発生したときの
    '//                              フォームまたはコントロールのマウス位置
    '//
    '//   SystemInformation.DragSize マウスドラッグを許可するサイズの予想値を取得
    '//
    '//   Rectangle                  座標とサイズの4つの整数
    '//
    '//==============================================================================
    Public Sub Image1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Left press: stores a rectangle of the system drag size centred on the press point. With
        ' a 4x4 drag size and a press at (50,30), the box is (48,28) sized 4x4. Any other button
        ' empties the box, which blocks dragging.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' ドラッグを許可するサイズをdragSizeに取得する
            Dim dragSize As Size = SystemInformation.DragSize

            ' マウスが押された位置を中央とするマウスドラッグを許可する大きさの
            ' 四角を作成する
            MdRTBDragDrop処理.dragBox = New Rectangle( _
                                New Point(CInt(e.X - dragSize.Width / 2),  _
                                           CInt(e.Y - dragSize.Height / 2)), dragSize)
        Else
            ' マウスドラッグを許可するサイズを空にする
            MdRTBDragDrop処理.dragBox = Rectangle.Empty
        End If

    End Sub

    '//==============================================================================
    '//
    '//  写真ドラッグ開始情報
    '//
    '//   MouseEventArgs.Button      マウスボタンの動作の列挙
    '//   DataObject                 ClipBoardのデータから 取得可能なフォーマットを
    '//                              返す
    '//==============================================================================
    Public Sub Image1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The slot number is the last three characters of the control's name converted to Integer.
        ' A name ending in 005 gives slot 5.
        Dim intPicNo As Integer = Microsoft.VisualBasic.Right(sender.name, 3)
        '//ドラッグなしのマウスアクションを常にトラップ
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' マウスが押された位置がマウスドラッグを許可する大きさから外れたとき
            ' MouseDownイベントが起こったとき以外は(Empty)しばらくスタックを常にかける
            If MdRTBDragDrop処理.dragBox <> Rectangle.Empty Then
                ' The drag starts only when the left button is held and the pointer leaves the
                ' dragBox set on MouseDown. This keeps an ordinary click from starting a drag.
                If Not MdRTBDragDrop処理.dragBox.Contains(e.X, e.Y) Then

                    ' DataObjectを作成する（FileDrop MouseDownイベント時の画像ナンバー）
                    ' ドラッグデータとファイル名の2つを登録する
                    Dim obj As New DataObject(DataFormats.FileDrop, New String() {"SORT", intPicNo})
                    ' ドラッグ＆ドロップ操作を開始する
                    Image1(intPicNo).DoDragDrop(obj, DragDropEffects.All)
                End If
            End If
        End If

    End Sub

    '//==============================================================================
    '//
    '//  外枠のパネルへドラッグが入ってきた時のドロップ元情報　（１）  固定
    '//
    '//   DragEventArgs.Data         保持しているデータオブジェクトを返す
    '//                              e.Dataの型はIDataObject
    '//
    '//==============================================================================
    Private Sub Panel3_DragEnter(sender As Object, e As Windows.Forms.DragEventArgs) _
    Handles Panel3.DragEnter

        ' Dropping on the empty panel area and dropping on a photo share one DragEnter routine.
        ' The only difference is which control gets focus.
        Panel3.Focus()
        Image1DragEnterSub(e)
    End Sub

    '//==============================================================================
    '//
    '//  外枠のパネル以外、ダミーの色を置いている
    '//  ドラッグが入ってきた時のドロップ元情報　（２）可変
    '//
    '//   DragEventArgs.Data         保持しているデータオブジェクトを返す
    '//                              e.Dataの型はIDataObject
    '//
    '//==============================================================================
    Public Sub Image1_DragEnter(sender As Object, e As DragEventArgs)

        ' sender is late bound here; it is the picture box the drag entered.
        sender.Focus()
        Image1DragEnterSub(e)

    End Sub

    '//==============================================================================
    '//
    '//  写真のドラッグが入ってきた時のドロップ元情報
    '//
    '//   DragEventArgs.Data         保持しているデータオブジェクトを返す
    '//                              e.Dataの型はIDataObject
    '//
    '//==============================================================================
    Private Sub Image1DragEnterSub(ByRef e As System.Windows.Forms.DragEventArgs)

        ' Each new drag clears the work arrays and disposes earlier work images, so the following
        ' DragDrop sees only this drag's data.
        ReleaseWorkImagesSub()
        Array.Clear(picFullPathArray, 0, picFullPathArray.Length)
        Array.Clear(picCommentArray, 0, picCommentArray.Length)
        Array.Clear(picImageArray, 0, picImageArray.Length)

        ' The cursor shows no drop unless an entry below qualifies.
        e.Effect = DragDropEffects.None

        '//Fileドロップの場合
        'ファイル名を配列で取得
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim intCnt As Integer = 0
            For Each myFileName As String In e.Data.GetData(DataFormats.FileDrop)

                ' Select Case True runs the first branch whose condition holds. Entry 0 equal to
                ' SORT marks an internal reorder with a Move cursor. Entry 1 of a reorder is the
                ' source slot number. Any other entry is treated as a file path.
                Select Case True
                                                '//写真をドロップ⇒ソート
                    Case intCnt = 0 And myFileName = "SORT"
                        picFullPathArray(0) = myFileName
                        e.Effect = DragDropEffects.Move
                                                '//写真ソート
                    Case intCnt = 1 And picFullPathArray(0) = "SORT"
                        ' The source slot number is stored as text here. The DragDrop handlers
                        ' convert it back with CInt.
                        picFullPathArray(1) = myFileName
                                                '//1件目のみ Fileデータ以外はループ外
                                                '//写真ドロップ
                    Case File.Exists(myFileName)
                        Dim fExt As String = Path.GetExtension(myFileName).ToLower

                        Select Case True
                                                                '//中身チェック
                            Case Array.IndexOf(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png"}, fExt) <> -1
                                ' Each dropped image loads into the work slot matching its
                                ' position in the drop list. Only readable files with a listed
                                ' extension are loaded, and any other entry is skipped without a
                                ' message.
                                Try
                                    ''//ドロップ元写真保存
                                    picImageArray(intCnt) = System.Drawing.Image.FromFile(myFileName)
                                    '//写真を回転表示
                                    Dim PhotoRotate As New PhotoRotate
                                    PhotoRotate.PhotoRotate(picImageArray(intCnt))

                                    picFullPathArray(intCnt) = myFileName
                                    e.Effect = DragDropEffects.Copy
                                Catch ex As Exception
                                    ' One image that fails to load cancels the whole drop. Images
                                    ' already loaded stay in the work array until the next clear.
                                    MsgBox("ドロップデータに不適切なファイルが見つかりました。処理を中止します", _
                                           MsgBoxStyle.Exclamation, "徒然Diary.NX")
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End Try
                            Case Else
                        End Select
                End Select

                ' The counter moves on for every entry, including skipped ones, so work slot
                ' numbers always match positions in the drop list.
                intCnt = intCnt + 1
            Next
        End If

    End Sub

    '//==============================================================================
    '//
    '//  写真ドロップ処理
    '//
    '// Data.GetData(DataFormats)  指定されたデータフォーマット名に関連付けられた
    '//                            データを取得する
    '// DataFormats                標準のデータフォーマットを定義する
    '//  . FileDrop                ファイル名の配列が含まれています
    '//==============================================================================
    Private Sub Panel3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel3.DragDrop

        '//写真ソート
        If picFullPathArray(0) = "SORT" Then
            ' The SORT marker written during DragEnter tells a reorder apart from an external file
            ' drop.
            Panel3DragDropSortsub(sender, e)
            Exit Sub
        End If

        '//写真ドロップ
        Image1DragDropSub(sender, e)
    End Sub

    Private Sub Panel3DragDropSortsub(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Dropping on the empty panel moves the photo to the last slot, picKensu - 1.
        Dim WorkMoveCnt As Integer = picKensu - 1           '終了値（初期値）
        ' Source slot taken from the drag data. Its update flag is saved first because the shift
        ' below overwrites the slot.
        Dim WorkMoveNo As Integer = CInt(picFullPathArray(1))
        Dim tmpflag As Boolean = picUpdateFlag(WorkMoveNo)

        ''//写真配列に移動
        '//Full path
        picFullPathArray(0) = picFileName(WorkMoveNo)
        ' Slot 1 is cleared because Image1DragDropSub treats a non-empty slot 1 as a multi-file
        ' drop.
        picFullPathArray(1) = ""

        ''//Comment情報
        picCommentArray(0) = Me.Image1(WorkMoveNo).Tag

        ''//Image情報
        picImageArray(0) = picImage(WorkMoveNo)

        ' Each photo after the source moves one slot left, carrying its image, comment, tooltip,
        ' size, file name and flag. With 5 photos and source 1, slots 2, 3 and 4 move to 1, 2 and
        ' 3.
        For WorkCnt As Integer = WorkMoveNo + 1 To WorkMoveCnt
            Me.Image1(WorkCnt - 1).Image = Image1(WorkCnt).Image
            Me.Image1(WorkCnt - 1).InitialImage = Image1(WorkCnt).InitialImage
            Me.Image1(WorkCnt - 1).Tag = Image1(WorkCnt).Tag
            ToolTip1.SetToolTip(Me.Image1(WorkCnt - 1), Replace(Me.Image1(WorkCnt - 1).Tag, vbTab, vbNewLine))

            Me.Image1(WorkCnt - 1).Size = Image1(WorkCnt).Size
            picFileName(WorkCnt - 1) = picFileName(WorkCnt)
            picImage(WorkCnt - 1) = picImage(WorkCnt)
            picUpdateFlag(WorkCnt - 1) = picUpdateFlag(WorkCnt)
        Next

        ''//写真サイズを合わせる(デフォルトにもどす)
        Dim PhotoSizeFit As New PhotoSizeFit
        ' The moved photo is refitted to the strip height for the last slot.
        PhotoSizeFit.PhotoSizeFit2(picImageArray(0), Me.Image1(WorkMoveCnt), Panel3.Height)

        Me.Image1(WorkMoveCnt).Image = picImageArray(0)
        Me.Image1(WorkMoveCnt).InitialImage = picImageArray(0)
        Me.Image1(WorkMoveCnt).Tag = picCommentArray(0)
        ToolTip1.SetToolTip(Me.Image1(WorkMoveCnt), Replace(Me.Image1(WorkMoveCnt).Tag, vbTab, vbNewLine))

        ' picFileName holds only the file name. GetFileName keeps it that way, because this value
        ' already came from picFileName.
        picFileName(WorkMoveCnt) = Path.GetFileName(picFullPathArray(0))
        picImage(WorkMoveCnt) = picImageArray(0)
        picUpdateFlag(WorkMoveCnt) = tmpflag

        ''//入れ替え処理
        AllPicBoxLocationSetSub(0, WorkMoveCnt, Me.Image1, Me.Panel3)
        ' Respaces every box from slot 0 to the last, then raises the unsaved state.
        picUpdateFlag1 = True
        SaveFlagSetSub(True)

    End Sub

    '//==============================================================================
    '//  写真（内枠）ドロップ処理
    '//==============================================================================
    Private Sub Image1DragDropSub(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '//Contextmenuを開く前の設定
        Dim DarkModeClass As New DarkMode
        Dim DarkModeFlag As Boolean = DarkMode
        DarkModeClass.DarkMode_ContextMenuStrip_Sub(DarkModeFlag, Me.ContextMenuStrip7, BaseMiddleColor2)

        ' The drop menu is built here and its items are chosen afterwards in Click. Add is allowed
        ' while there is room for another photo.
        csPhotoDragDropAdd.Enabled = IIf(picKensu >= PicMaxKensu, False, True)

        ' Insert and Update need a photo to act on, so both are disabled when the drop landed on
        ' the empty panel.
        If sender Is Panel3 Then
            '//既存のPictureboxを除く
            csPhotoDragDropInsert.Enabled = False
        Else
            csPhotoDragDropInsert.Enabled = True

            '//ファイルＤ＆Ｄで表示件数を超えた時
            If picKensu >= PicMaxKensu Then
                csPhotoDragDropInsert.Enabled = False
            End If

            ''//クリップフォルダ情報が入っているとき 
            If Not picFullPathArray(1) = "" Then
                ' A filled work slot 1 means a second image from the drop list was loaded. Insert
                ' and Update each take a single image, so both turn off.
                csPhotoDragDropInsert.Enabled = False
            End If
        End If

        If sender Is Panel3 Then
            '//既存のPictureboxを除く
            csPhotoDragDropUpdate.Enabled = False
        Else
            ' Update replaces the target photo and needs no free slot, only a single dropped
            ' image.
            csPhotoDragDropUpdate.Enabled = IIf(picFullPathArray(1) = "", True, False)
        End If

        ' ContextMenuStrip7 is shown with its photo items, and its Pf items and second separator
        ' are hidden.
        csPhotoDragDropAdd.Visible = True
        csPhotoDragDropInsert.Visible = True
        csPhotoDragDropUpdate.Visible = True
        csSeparator1.Visible = True
        csPfDragDropAdd.Visible = False
        csPfDragDropUpdate.Visible = False
        csSeparator2.Visible = False

        ' DragEventArgs X and Y are screen coordinates, which is what this Show overload expects.
        Me.ContextMenuStrip7.Show(New System.Drawing.Point(e.X, e.Y))

    End Sub
    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoDragDropAdd_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoDragDropAdd_Click）
    '//       　処理 : 「追加」を選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト()
    '//   e       : イベント引数()
    '//  </Argument>
    '//  <返り値>
    '//    なし
    '//  </返り値>
    '//==============================================================================
    Public Sub csPhotoDragDropAdd_Click(sender As Object, e As EventArgs) Handles csPhotoDragDropAdd.Click

        photoAddSub()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoDragDropInsert_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoDragDropInsert_Click）
    '//       　処理 : 「挿入」を選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト()
    '//   e       : イベント引数()
    '//  </Argument>
    '//  <返り値>
    '//    なし
    '//  </返り値>
    '//==============================================================================
    Public Sub csPhotoDragDropInsert_Click(sender As Object, e As EventArgs) Handles csPhotoDragDropInsert.Click

        photoInsertSub()
    End Sub

    '//==============================================================================
    '//<Sub>
    '//  <Name>csPhotoDragDropUpdate_Click</Name>
    '//  <Title>
    '//       ●イベントプロシージャ（csPhotoDragDropUpdate_Click）
    '//       　処理 : 「更新」を選択した時の処理
    '//              :
    '//  </Title>
    '//  <Argument>
    '//   sender  : イベントを起こしたオブジェクト()
    '//   e       : イベント引数()
    '//  </Argument>
    '//  <返り値>
    '//    なし
    '//  </返り値>
    '//==============================================================================
    Public Sub csPhotoDragDropUpdate_Click(sender As Object, e As EventArgs) Handles csPhotoDragDropUpdate.Click

        photoUpdateSub()
    End Sub

    '//==============================================================================
    '//
    '//  ドロップされた時の処理
    '//
    '//  DragEventArgs.Data  保持しているデータオブジェクトを返す
    '//                      e.Dataの型はIDataObject
    '//
    '//  DragDropEffects　　 ドラッグ＆ドロップ操作の結果実行される場合のある操作を指定する。
    '//
    '//==============================================================================
    Public Sub Image1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '//ファイルドロップの場合
        If picFullPathArray(0) = "SORT" Then
            ' The drop target's slot comes from the last three characters of its name, as in
            ' Image1_MouseMove. It is needed both by the reorder and by the later menu Click
            ' handlers.
            curImageIdx = Microsoft.VisualBasic.Right(sender.name, 3)

            Image1DragDropSortSub(sender, e)
            Exit Sub
        End If

        curImageIdx = Microsoft.VisualBasic.Right(sender.name, 3)

        Image1DragDropSub(sender, e)
    End Sub

    Private Sub Image1DragDropSortSub(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Image1MoveNo1 is the slot that was dropped on, and Image1MoveNo2 is the slot being
        ' moved. The moved photo ends up just in front of the target photo.
        Dim Image1MoveNo1 As Integer = curImageIdx      '移動先
        Dim Image1MoveWKNo As Integer                   '文字⇒数字変換WK
        Dim Image1MoveNo2 As Integer = CInt(picFullPathArray(1))    '移動元
        ' Nothing happens when the target is the source itself or the photo right after it,
        ' because either drop would leave the order unchanged.
        Dim tmpflag As Boolean = picUpdateFlag(Image1MoveNo2)

        '//移動先と移動元が同じ場合は処理を抜ける
        If Not (Image1MoveNo1 = Image1MoveNo2) And Not (Image1MoveNo1 - 1 = Image1MoveNo2) Then

            ''//写真配列に移動
            '//Full pathを移動
            picFullPathArray(0) = picFileName(Image1MoveNo2)
            ' Slot 1 is cleared for the same reason as in the panel reorder.
            picFullPathArray(1) = ""

            ''//Comment情報
            picCommentArray(0) = Me.Image1(Image1MoveNo2).Tag

            ''//Image情報
            picImageArray(0) = picImage(Image1MoveNo2)

            ' Forward move: the photos between source and target shift one slot left, and the
            ' moved photo lands at target - 1. With source 1 and target 4, slots 2 and 3 move to 1
            ' and 2, the moved photo lands in slot 3, and slot 4 keeps its photo.
            If Image1MoveNo2 < Image1MoveNo1 Then

                '//移動元より大きい⇒前へ詰める
                For WorkCnt As Integer = Image1MoveNo2 + 1 To Image1MoveNo1 - 1
                    Me.Image1(WorkCnt - 1).Image = Image1(WorkCnt).Image
                    Me.Image1(WorkCnt - 1).InitialImage = Image1(WorkCnt).InitialImage
                    Me.Image1(WorkCnt - 1).Tag = Image1(WorkCnt).Tag
                    ToolTip1.SetToolTip(Me.Image1(WorkCnt - 1), Replace(Me.Image1(WorkCnt - 1).Tag, vbTab, vbNewLine))

                    Me.Image1(WorkCnt - 1).Size = Image1(WorkCnt).Size
                    picFileName(WorkCnt - 1) = picFileName(WorkCnt)
                    picImage(WorkCnt - 1) = picImage(WorkCnt)
                    picUpdateFlag(WorkCnt - 1) = picUpdateFlag(WorkCnt)
                Next

                Image1MoveWKNo = Image1MoveNo1 - 1
            Else
                '//移動元より小さい⇒後ろへ詰める
                For WorkCnt As Integer = Image1MoveNo2 - 1 To Image1MoveNo1 Step -1
                    ' Backward move: the loop counts down so each slot is copied before it is
                    ' overwritten. With source 4 and target 1, slots 3, 2 and 1 move to 4, 3 and
                    ' 2, and the moved photo lands in slot 1.
                    Me.Image1(WorkCnt + 1).Image = Image1(WorkCnt).Image
                    Me.Image1(WorkCnt + 1).InitialImage = Image1(WorkCnt).InitialImage
                    Me.Image1(WorkCnt + 1).Tag = Image1(WorkCnt).Tag
                    ToolTip1.SetToolTip(Me.Image1(WorkCnt + 1), Replace(Me.Image1(WorkCnt + 1).Tag, vbTab, vbNewLine))

                    Me.Image1(WorkCnt + 1).Size = Image1(WorkCnt).Size
                    picFileName(WorkCnt + 1) = picFileName(WorkCnt)
                    picImage(WorkCnt + 1) = picImage(WorkCnt)
                    picUpdateFlag(WorkCnt + 1) = picUpdateFlag(WorkCnt)
                Next

                ' When moving backward the moved photo takes the target's own slot. The target
                ' photo has already shifted one place right.
                Image1MoveWKNo = Image1MoveNo1
            End If

            ''//写真サイズを合わせる(デフォルトにもどす)
            Dim PhotoSizeFit As New PhotoSizeFit
            ' The moved photo is refitted to the strip height and placed with its comment,
            ' tooltip, file name and saved update flag.
            PhotoSizeFit.PhotoSizeFit2(picImageArray(0), Me.Image1(Image1MoveWKNo), Panel3.Height)

            Me.Image1(Image1MoveWKNo).Image = picImageArray(0)
            Me.Image1(Image1MoveWKNo).InitialImage = picImageArray(0)
            Me.Image1(Image1MoveWKNo).Tag = picCommentArray(0)
            ToolTip1.SetToolTip(Me.Image1(Image1MoveWKNo), Replace(Me.Image1(Image1MoveWKNo).Tag, vbTab, vbNewLine))

            picFileName(Image1MoveWKNo) = Path.GetFileName(picFullPathArray(0))
            picImage(Image1MoveWKNo) = picImageArray(0)
            picUpdateFlag(Image1MoveWKNo) = tmpflag

            ''//入れ替え処理
            AllPicBoxLocationSetSub(0, picKensu - 1, Me.Image1, Me.Panel3)

            ' The whole strip was respaced just above, and the unsaved state is raised.
            picUpdateFlag1 = True
            SaveFlagSetSub(True)
        End If
    End Sub

#End Region

End Class
End Namespace
