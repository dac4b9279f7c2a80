' Keeps a photo-frame tab on the form. PfPicPath is a fixed array of slot paths, and an empty
' string marks a free slot. Navigation wraps around the occupied slots. Adding or replacing a
' photo shrinks it, rotates it and saves it in the photo folder, named by its slot number. After
' every save the same three calls run in order: prepare (load the file and add the text overlay),
' locate and size (use the stored placement or fit to the panel), then display (rebuild the group
' menu and optionally fade in through Timer7). The mouse wheel zooms and a drag pans the picture
' inside Panel6, and both report the current path to PFrameXmlUpdateSub. The remaining handlers
' manage toolbar tooltips, board tab titles and tab alignment, saving choices with SaveSetting.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports TorbeRa.NX.Form1
Imports System.Web
Imports System.IO
Imports TALNOREL_ClassLibrary

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "フォトフレーム system"

    ''' <summary>
    ''' Searches forward from the slot after PfCurIdx for the first non-empty path, then wraps to
    ''' search from 0. Example: slots 0 and 3 filled and PfCurIdx 3 gives no hit in 4..upper, so the
    ''' wrap returns 0. If every slot is empty, the input index comes back unchanged.
    ''' </summary>
    Public Function GetNextPfPicIdx(ByVal PfCurIdx As Integer) As Integer
        Dim NextFlag As Boolean = False

        '********************以降へ写真があれば移動**********************
        For i As Integer = PfCurIdx + 1 To PfPicPath.GetUpperBound(0)
            If PfPicPath(i) <> "" Then
                PfCurIdx = i
                NextFlag = True
                Exit For
            End If
        Next
        '********************以降に写真がなければ先頭へ移動**************
        If NextFlag = False Then
            ' The wrap range includes PfCurIdx itself, so with a single photo the current index is
            ' returned.
            For i As Integer = 0 To PfCurIdx
                If PfPicPath(i) <> "" Then
                    PfCurIdx = i
                    Exit For
                End If
            Next
        End If

        Return PfCurIdx
    End Function

    ''' <summary>
    ''' Mirror of GetNextPfPicIdx. From slot 0 it jumps to the last filled slot. Otherwise it looks
    ''' backward, and if nothing is found it wraps to search down from the upper bound. Example:
    ''' slots 2 and 5 filled with current 2 finds nothing at 1 or 0, then finds 5.
    ''' </summary>
    Public Function GetBackPfPicIdx(ByVal PfCurIdx As Integer) As Integer

        '****************************先頭にいるなら最後を表示********************
        If PfCurIdx = 0 Then
            '***********************最後に写真があればそこ*********************
            For i As Integer = PfPicPath.GetUpperBound(0) To 0 Step -1
                If PfPicPath(i) <> "" Then
                    PfCurIdx = i
                    Exit For
                End If
            Next
        Else
            '********************************以前へ写真があれば移動**********************
            Dim BackFlag As Boolean = False
            For i As Integer = PfCurIdx - 1 To 0 Step -1
                If PfPicPath(i) <> "" Then
                    PfCurIdx = i
                    BackFlag = True
                    Exit For
                End If
            Next
            '********************以前に写真がなければ最後へ移動**************************
            If BackFlag = False Then
                ' This stops at PfCurIdx, so a lone photo returns its own index and an all-empty
                ' array returns the input.
                For i As Integer = PfPicPath.GetUpperBound(0) To PfCurIdx Step -1
                    If PfPicPath(i) <> "" Then
                        PfCurIdx = i
                        Exit For
                    End If
                Next
            End If
        End If

        Return PfCurIdx
    End Function

#End Region

    ''' <summary>
    ''' Enables or disables the photo-frame controls together; tsSlide5 and TsHelp5 are not part of
    ''' this set.
    ''' </summary>
    Private Sub PfBtnTrueFalseSub(ByVal TrueFalse As Boolean)
        TsInput5.Enabled = TrueFalse
        tsLarge5.Enabled = TrueFalse
        tsNext5.Enabled = TrueFalse
        tsBack5.Enabled = TrueFalse
        tsSelect5.Enabled = TrueFalse
        tsConfiguration5.Enabled = TrueFalse
        mnPfDialogUpdateMain.Enabled = TrueFalse
        sbPhotoFrame.Enabled = TrueFalse
        TsGroupSel5.Enabled = TrueFalse
    End Sub

    ''' <summary>
    ''' Touches each timer only if it is running. Stopping Timer1 restores the slideshow icon, and
    ''' stopping Timer5 hides Image6.
    ''' </summary>
    Private Sub PfTimerResetSub()
        If Timer1.Enabled = True Then
            Timer1.Enabled = False
            tsSlide5.Image = My.Resources.SlideShow1
        End If
        If Timer5.Enabled = True Then
            Timer5.Enabled = False
            Image6.Visible = False
        End If
    End Sub

    Private Sub ToolStrip5Button_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBack5.MouseEnter, tsNext5.MouseEnter, tsLarge5.MouseEnter, tsSlide5.MouseEnter, tsConfiguration5.MouseEnter, TsHelp5.MouseEnter, TsInput5.MouseEnter, tsSelect5.MouseEnter, TsGroupSel5.MouseEnter
        ' Item tooltips are switched off while the hovered item's text is shown as one balloon on
        ' the whole strip; ToolStrip5_MouseMove clears the balloon and turns item tooltips back
        ' on.
        ToolStrip5.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ' sender is Object, so tooltiptext is resolved late-bound at run time.
        ToolTip1.SetToolTip(ToolStrip5, sender.tooltiptext)
    End Sub

    Private Sub ToolStrip5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip5.MouseMove
        ToolTip1.SetToolTip(ToolStrip5, "")
        ToolStrip5.ShowItemToolTips = True
    End Sub

    ''' <summary>
    ''' Uses the first empty slot as the new pfCurrent. The source is pfPhotoFile when it is set,
    ''' otherwise the clipboard bitmap. When no slot is empty, nothing is saved or redisplayed.
    ''' </summary>
    Public Sub PhotoFrameAddSub()
        For i As Integer = 0 To PfPicPath.GetUpperBound(0)
            If PfPicPath(i) = "" Then
                pfCurrent = i
                If pfPhotoFile <> "" Then
                    Using SrcImg As Image = Image.FromFile(pfPhotoFile)
                        Dim Img As Image = PhotoToSmall(SrcImg)
                        Try
                            PhotoFramePhotoSaveEngineSub(Img, pfCurrent.ToString & IO.Path.GetExtension(pfPhotoFile), pfCurrent)
                        Finally
                            ' PhotoToSmall returns the same object when no shrink was needed, so
                            ' only a newly made bitmap is disposed here; the Using block disposes
                            ' the source.
                            If Not Img Is SrcImg Then Img.Dispose()
                        End Try
                    End Using
                Else
                    Dim data As IDataObject = Clipboard.GetDataObject()
                    ' The clipboard path always saves under the .bmp extension, whatever format
                    ' the data came in.
                    Dim Img As Image = PhotoToSmall(data.GetData(DataFormats.Bitmap))
                    PhotoFramePhotoSaveEngineSub(Img, pfCurrent.ToString & ".bmp", pfCurrent)
                End If
                PhotoFramePrepareSub()
                PhotoFrameLocAndSizeSub()
                PhotoFrameImageDispSub(False)
                ' Records the new slot in the order list of the current group after display.
                pfOrder(pfCurGroup) = pfCurrent.ToString
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the photo in the current slot. The slot's XML entry and data are removed first,
    ''' then the same load, shrink and save flow as adding runs at pfCurrent.
    ''' </summary>
    Public Sub PhotoFrameUpdateSub()
        PFrameXmlDeleteSub(pfCurrent)
        PfDeleteSub(pfCurrent)
        If pfPhotoFile <> "" Then
            Using SrcImg As Image = Image.FromFile(pfPhotoFile)
                Dim Img As Image = PhotoToSmall(SrcImg)
                Try
                    PhotoFramePhotoSaveEngineSub(Img, pfCurrent.ToString & IO.Path.GetExtension(pfPhotoFile), pfCurrent)
                Finally
                    If Not Img Is SrcImg Then Img.Dispose()
                End Try
            End Using
        Else
            Dim data As IDataObject = Clipboard.GetDataObject()
            Dim Img As Image = PhotoToSmall(data.GetData(DataFormats.Bitmap))
            PhotoFramePhotoSaveEngineSub(Img, pfCurrent.ToString & ".bmp", pfCurrent)
        End If
        PhotoFramePrepareSub()
        PhotoFrameLocAndSizeSub()
        PhotoFrameImageDispSub(False)
    End Sub

    Public Sub PhotoFrameUpdateSub2(ByRef img As Image, ByVal Ext As String)
        ' Ext must include the leading dot, because the name is built as slot number plus Ext and
        ' the save step switches on Path.GetExtension.
        PhotoFramePhotoSaveEngineSub(img, pfCurrent & Ext, pfCurrent)
        PhotoFramePrepareSub()
        PhotoFrameLocAndSizeSub()
        PhotoFrameImageDispSub(False)
    End Sub

    ''' <summary>
    ''' Writes one slot's image file and records its path. The caller supplies the final file name,
    ''' and pfPos picks the slot.
    ''' </summary>
    Public Sub PhotoFramePhotoSaveEngineSub(ByVal img As Image, ByVal fName As String, ByVal pfPos As Integer)
        If Directory.Exists(pfPhotoFolder) = False Then
            Directory.CreateDirectory(pfPhotoFolder)
        End If

        ' All known extensions for the slot are deleted first, so replacing 3.png with 3.jpg does
        ' not leave two files for slot 3. File.Delete does not throw for a missing file.
        IO.File.Delete(pfPhotoFolder & "\" & pfPos.ToString & ".jpg")
        IO.File.Delete(pfPhotoFolder & "\" & pfPos.ToString & ".jpeg")
        IO.File.Delete(pfPhotoFolder & "\" & pfPos.ToString & ".bmp")
        IO.File.Delete(pfPhotoFolder & "\" & pfPos.ToString & ".gif")
        IO.File.Delete(pfPhotoFolder & "\" & pfPos.ToString & ".png")

        Dim saveFName As String = pfPhotoFolder & "\" & fName
        Dim PhotoRotate As New PhotoRotate
        ' The rotation is applied to img itself before saving, so the caller's image object is the
        ' one changed.
        PhotoRotate.PhotoRotate(img)
        Select Case IO.Path.GetExtension(fName).ToLower
            Case ".jpg"
                img.Save(saveFName, ImageFormat.Jpeg)
            ' Without an explicit format, Save picks the encoder from the image rather than from
            ' the file name; this includes .jpeg.
            Case Else
                img.Save(saveFName)
        End Select
        ' A non-empty entry is what navigation, PfMaisuGet and PhotoFramePrepareSub treat as an
        ' occupied slot.
        PfPicPath(pfPos) = saveFName
    End Sub

    ''' <summary>
    ''' Caps the longer side at 1200 pixels and keeps the aspect ratio. Example: 3000x2000 gives a
    ''' scale of 0.4 and 1200x800; 1000x1600 gives 0.75 and 750x1200.
    ''' </summary>
    Private Function PhotoToSmall(ByVal Img As Image) As Image
        If Img.Width > 1200 OrElse Img.Height > 1200 Then
            ' IIf evaluates both divisions; neither can divide by zero here because the larger
            ' side already exceeds 1200.
            Dim PhotoScale As Single = IIf(Img.Width > Img.Height, 1200 / Img.Width, 1200 / Img.Height)
            Dim bmp As New Bitmap(Img, CInt(Img.Width * PhotoScale), CInt(Img.Height * PhotoScale))
            ' Copies the property items such as Exif onto the resized bitmap, which a Bitmap
            ' resize drops. Items the bitmap refuses are skipped one by one.
            For Each itm As PropertyItem In Img.PropertyItems
                Try
                    bmp.SetPropertyItem(itm)
                Catch ex As Exception
                End Try
            Next
            Return bmp
        Else
            Return Img
        End If
    End Function

    ''' <summary>
    ''' Resets the display state, loads the current slot into pfImage with its text overlay, and
    ''' updates the button states from the photo count.
    ''' </summary>
    Public Sub PhotoFramePrepareSub()
        '*****************************変数クリア*************************
        Image5.Visible = True
        Image5.Image = Nothing
        Image5.Cursor = Cursors.Default
        PfOriginalImage = Nothing
        ssLabel6.Text = ""
        pfImage = Nothing
        '***********************イメージセット*************************
        If PfPicPath(pfCurrent) <> "" Then
            Try
                Dim OrgImg As Image = Nothing
                ' The file is copied to a MemoryStream and the image is built from that.
                ' FromStream needs its stream alive for the image's lifetime, so this lets the
                ' file close at once.
                Using fs As IO.FileStream = New IO.FileStream(PfPicPath(pfCurrent), IO.FileMode.Open, IO.FileAccess.Read)
                    Dim ms As New IO.MemoryStream()
                    fs.CopyTo(ms)
                    ms.Position = 0
                    OrgImg = Image.FromStream(ms, True, True)
                End Using
                ' pfImage is the overlaid copy for display, while PfOriginalImage keeps the plain
                ' photo.
                pfImage = OverlayFunction(OrgImg, GetPfStringImage(pfCurrent))
                PfOriginalImage = OrgImg
                Image5.Cursor = Cursors.Hand
            Catch ex As Exception
                ' On a load failure the placeholder resource is shown, PfOriginalImage stays
                ' Nothing and the cursor stays default.
                pfImage = My.Resources.loadFail
            End Try
        End If
        '*************************************************************
        Dim LastIdx As Integer = 0
        LastIdx = PfMaisuGet()
        pfNoPhotoLbl.Visible = IIf(LastIdx = 0, True, False)
        Panel6AndCommentResizeSub()

        ' Button states are left alone while the slideshow runs. Large needs at least one photo;
        ' next, back and slideshow need at least two.
        If Timer1.Enabled = False Then
            mnPfDialogUpdateMain.Enabled = True
            sbPhotoFrame.Enabled = True
            TsInput5.Enabled = True
            tsLarge5.Enabled = IIf(LastIdx = 0, False, True)
            tsNext5.Enabled = IIf(LastIdx <= 1, False, True)
            tsBack5.Enabled = tsNext5.Enabled
            tsSlide5.Enabled = tsNext5.Enabled
            tsConfiguration5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Places Image5 in Panel6. PFrameGetFunc is given the slot's file name without extension and
    ''' returns x, y, width and height.
    ''' </summary>
    Public Sub PhotoFrameLocAndSizeSub()
        Dim pfSizeLoc(3) As Integer
        pfSizeLoc = PFrameGetFunc(IO.Path.GetFileNameWithoutExtension(PfPicPath(pfCurrent)))
        ' With no image, the picture box simply fills the panel.
        If pfImage Is Nothing Then
            Image5.Width = Panel6.Width
            Image5.Height = Panel6.Height
            Image5.Location = New Point(0, 0)
            Exit Sub
        End If
        ' A stored width of 0 means no saved placement, so the image is fitted to the panel and
        ' centred. Example: an 800x600 panel and a fitted 600x600 box give x=100, y=0.
        If pfSizeLoc(2) = 0 Then
            Dim PhotoSizeFit As New PhotoSizeFit
            PhotoSizeFit.PhotoSizeFit(pfImage, Image5, Panel6.Width, Panel6.Height)
            '********************************************************************************
            pfSizeLoc(0) = (Panel6.Width - Image5.Width) / 2
            pfSizeLoc(1) = (Panel6.Height - Image5.Height) / 2
            pfSizeLoc(2) = Image5.Width
            pfSizeLoc(3) = Image5.Height
        Else
            Image5.Width = pfSizeLoc(2)
            Image5.Height = pfSizeLoc(3)
        End If

        Image5.Location = New Point(pfSizeLoc(0), pfSizeLoc(1))
    End Sub

    ''' <summary>
    ''' Rebuilds the five-entry group menu on every call, then shows pfImage either at once or
    ''' through the Timer7 fade.
    ''' </summary>
    Public Sub PhotoFrameImageDispSub(ByVal fadeSw As Boolean)
        TsGroupSel5.DropDownItems.Clear()
        For i As Integer = 1 To 5
            Dim myItem As ToolStripMenuItem = TsGroupSel5.DropDownItems.Add("グループ" & i.ToString)
            If DarkMode = True Then
                myItem.BackColor = BaseMiddleColor2
                myItem.ForeColor = System.Drawing.Color.White
            End If
            '**************************************************************
            If i = 1 Then
                ' Group 1 lives directly under TALNOREL_Path and gets its mark only when more than
                ' one entry exists. Groups 2 to 5 are under pfDataFolder\G<n> and get it when any
                ' entry exists.
                myItem.Image = IIf(Directory.EnumerateFileSystemEntries(TRZR_Path & "pfPhotoFolder").Count > 1, PictureBox5.Image, Nothing)
            Else
                ' Group folders that do not exist leave that menu item without a mark.
                Dim FolPath As String = TRZR_Path & "pfDataFolder\G" & i.ToString & "\pfPhotoFolder"
                If Directory.Exists(FolPath) = True Then
                    myItem.Image = IIf(Directory.EnumerateFileSystemEntries(FolPath).Any, PictureBox5.Image, Nothing)
                End If
            End If
            ' pfCurGroup is zero-based while the menu numbering starts at 1.
            If i = pfCurGroup + 1 Then
                myItem.Checked = True
            End If
        Next
        TsGroupSel5.Text = "G" & (pfCurGroup + 1).ToString
        If Not pfImage Is Nothing Then
            ' The fade runs only when LoadSw is True, pfFadeinFlag is non-zero and the caller
            ' asked for it with fadeSw.
            If LoadSw = False OrElse pfFadeinFlag = 0 OrElse fadeSw = False Then
                '***********************************淡と出ない
                Image5.Image = pfImage
            Else
                '**************************************************出る
                PfFadeImage = New Bitmap(pfImage, Image5.Width, Image5.Height)
                ' The counter restarts at 0 so each fade begins fully transparent.
                Timer7Ctr = 0
                Timer7.Interval = 40
                Timer7.Start()
            End If

        End If
    End Sub
#Region "フェイドイン用変数"
#End Region
    ''' <summary>
    ''' Each tick raises alpha by 0.05, from 0.05 at tick 1 to 0.95 at tick 19. At tick 19 the
    ''' unblended PfFadeImage replaces the last frame, so the picture ends fully opaque after about
    ''' 19 x 40 ms.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        Timer7Ctr += 1
        PhotoFadedInOutEngineSub(PfFadeImage, Image5, Timer7Ctr * 0.05F)
        If Timer7Ctr = 19 Then
            Timer7.Enabled = False
            Image5.Image = PfFadeImage
        End If
    End Sub
    ''' <summary>
    ''' Draws Img into a new bitmap with its alpha scaled by the colour matrix and shows the result
    ''' in Image5; picBox supplies only the target size. Errors are swallowed, so a failed tick just
    ''' leaves the previous frame.
    ''' </summary>
    Private Sub PhotoFadedInOutEngineSub(ByVal Img As Image, ByRef picBox As PictureBox, ByVal alpha As Single)
        Try
            ' Static, so the frame from the previous call survives and can be disposed once it is
            ' replaced.
            Static LastFrame As Bitmap = Nothing
            Dim bmp As New Bitmap(Img.Width, Img.Height)
            Using g As Graphics = Graphics.FromImage(bmp)

            '透明度を指定するためのカラーマトリックスオブジェクトを作成
            Dim cm As New System.Drawing.Imaging.ColorMatrix()
            'アルファ値以外は1を指定
            cm.Matrix00 = 1
            cm.Matrix11 = 1
            cm.Matrix22 = 1
            ' Matrix33 multiplies each pixel's alpha. At 0.5 the photo is drawn half-transparent
            ' over the new bitmap's transparent background.
            cm.Matrix33 = alpha   'アルファ値
            cm.Matrix44 = 1

            'ImageAttributesオブジェクトの作成
            Dim ia As New System.Drawing.Imaging.ImageAttributes()
            'ColorMatrixを設定する
            ia.SetColorMatrix(cm)

            g.DrawImage(Img, New Rectangle(0, 0, picBox.Width, picBox.Height), _
                0, 0, Img.Width, Img.Height, GraphicsUnit.Pixel, ia)

            End Using

            Image5.Image = bmp
            ' The frame shown by the previous tick is no longer displayed.
            If Not LastFrame Is Nothing Then LastFrame.Dispose()
            LastFrame = bmp
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Counts the non-empty slots; 0 shows the no-photo label and 1 keeps the navigation buttons
    ''' disabled.
    ''' </summary>
    Public Function PfMaisuGet() As Integer
        Dim CuTMaisu As Integer = 0

        For i As Integer = 0 To PfPicPath.GetUpperBound(0)
            If PfPicPath(i) <> "" Then
                CuTMaisu += 1
            End If
        Next

        Return CuTMaisu
    End Function

    ''' <summary>
    ''' Returns a new bitmap the size of the photo, with the photo drawn first and the text image on
    ''' top at the origin in its own size. Property items are copied across as in PhotoToSmall.
    ''' Neither input is disposed here.
    ''' </summary>
    Private Function OverlayFunction(ByVal PhotoImage As Image, ByVal StringImage As Image) As Image
        Dim Bmp As New Bitmap(PhotoImage.Width, PhotoImage.Height)
        Dim g As Graphics = Graphics.FromImage(Bmp)
        '******************************フォトスコア
        g.DrawImage(PhotoImage, 0, 0, PhotoImage.Width, PhotoImage.Height)

        If Not StringImage Is Nothing Then
            g.DrawImage(StringImage, 0, 0, StringImage.Width, StringImage.Height)
        End If

        g.Dispose()
        '******************************Exif引継ぎ**************************
        For Each itm As PropertyItem In PhotoImage.PropertyItems
            Try
                Bmp.SetPropertyItem(itm)
            Catch ex As Exception
            End Try
        Next

        Return Bmp
    End Function

    Private Function GetPfStringImage(ByVal Idx As Integer) As Image

        ' The text image for a slot is a PNG named by the slot index; a missing or unreadable file
        ' gives Nothing, meaning no overlay.
        Dim pfStringImageName As String = pfStringFolder & "\" & Idx & ".png"
        Dim pfStringImage As Image = Nothing
        If File.Exists(pfStringImageName) = True Then
            Try
                Dim fs As New FileStream(pfStringImageName, FileMode.Open, FileAccess.Read)
                pfStringImage = Image.FromStream(fs, True, True)

                fs.Dispose()
            Catch ex As Exception
                pfStringImage = Nothing
            End Try
        End If
        Return pfStringImage
    End Function

    ''' <summary>
    ''' Sizes Panel6 to the tab from pfDesign. Designs 1 and 3 leave an 8-pixel margin, design 2
    ''' fills the area, and any other value leaves the panel unchanged.
    ''' </summary>
    Private Sub Panel6AndCommentResizeSub()
        ' The Resize handler is detached so these assignments do not fire Panel6_Resize, then
        ' reattached afterwards.
        RemoveHandler Panel6.Resize, AddressOf Panel6_Resize
        Select Case pfDesign
            Case 1, 3
                Panel6.Location = New Point(8, 8)
                Panel6.Width = TabPage_PFrame.Width - 16
                Panel6.Height = TabPage_PFrame.Height - ToolStrip5.Height - 16
            Case 2
                Panel6.Location = New Point(0, 0)
                Panel6.Width = TabPage_PFrame.Width
                Panel6.Height = TabPage_PFrame.Height - ToolStrip5.Height
        End Select
        AddHandler Panel6.Resize, AddressOf Panel6_Resize
    End Sub

    ''' <summary>
    ''' Zooms in steps of 5 percent, ignored while Timer1 or Timer5 runs. Example: zooming in on a
    ''' 400x300 box gives 420x315 and moves it left by 10 and up by 7.5, rounded, so the centre
    ''' stays put.
    ''' </summary>
    Private Sub Image5_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Image5.MouseWheel
        If Timer1.Enabled Then Exit Sub
        If Timer5.Enabled Then Exit Sub
        Dim pB As PictureBox = CType(sender, PictureBox)

        ' Zoom-in stops once the width reaches six times the parent's width.
        If (e.Delta > 0) AndAlso (pb.Width < pb.Parent.Width * 6) Then
            Dim pbW As Integer = pb.Width
            Dim pbH As Integer = pb.Height

            pb.Width = CInt(pb.Width * 1.05)
            pb.Height = CInt(pb.Height * 1.05)

            pb.Left = CInt(pb.Left - ((pb.Width - pbW) / 2))
            pb.Top = CInt(pb.Top - ((pb.Height - pbH) / 2))

            Application.DoEvents()
        End If
        If e.Delta < 0 Then
            ' Zoom-out continues while either side is still larger than half of the parent.
            If (pb.Width > pb.Parent.Width * 0.5) OrElse _
               (pb.Height > pb.Parent.Height * 0.5) Then

                Dim pbW As Integer = pb.Width
                Dim pbH As Integer = pb.Height
                pb.Width = CInt(pb.Width * 0.95)
                pb.Height = CInt(pb.Height * 0.95)
                '**************************************************
                Dim pbL As Integer = CInt(pb.Left + ((pbW - pb.Width) / 2))
                Dim pbR As Integer = pbL + pb.Width
                ' If the picture fits it is centred. If the shrunken left edge would leave a gap
                ' it is pinned to 0. If the right edge still reaches past the parent it keeps the
                ' centred position. Otherwise the right edge is pinned to the parent. Example:
                ' parent 500, new width 950, pbL -460 gives pbR 490, so Left becomes 500-950 =
                ' -450.
                If pb.Width <= pb.Parent.Width Then
                    pb.Left = CInt((pb.Parent.Width - pb.Width) / 2)
                ElseIf pbL >= 0 Then
                    pb.Left = 0
                ElseIf pbR >= pb.Parent.Width Then
                    pb.Left = pbL
                Else
                    pb.Left = pb.Parent.Width - pb.Width
                End If
                '*************************************************
                Dim pbT As Integer = CInt(pb.Top + ((pbH - pb.Height) / 2))
                Dim pbB As Integer = pbT + pb.Height
                If pb.Height <= pb.Parent.Height Then
                    pb.Top = CInt((pb.Parent.Height - pb.Height) / 2)
                ElseIf pbT >= 0 Then
                    pb.Top = 0
                ElseIf pbB >= pb.Parent.Height Then
                    pb.Top = pbT
                Else
                    pb.Top = pb.Parent.Height - pb.Height
                End If
                Application.DoEvents()
            End If
        End If
        ' Any non-zero wheel delta reports the placement, even when a size limit stopped the zoom.
        If e.Delta <> 0 Then
            PFrameXmlUpdateSub(PfPicPath(pfCurrent))
        End If
    End Sub

    ''' <summary>
    ''' StartPoint is cleared first so every early exit leaves dragging off. A drag starts only with
    ''' the left button, a default form cursor and a picture larger than the panel on some axis.
    ''' </summary>
    Private Sub Image5_MouseDown_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Image5.MouseDown
        Dim pb As PictureBox = CType(sender, PictureBox)
        StartPoint = Point.Empty
        If Timer1.Enabled Then Exit Sub
        If Timer5.Enabled Then Exit Sub
        If (e.Button And MouseButtons.Left) <> MouseButtons.Left Then Exit Sub
        If Me.Cursor = Cursors.Default AndAlso _
           (pb.Width > pb.Parent.Width OrElse pb.Height > pb.Parent.Height) Then
            ' StartPoint is the grab point inside the picture, and the Hand cursor marks a drag in
            ' progress.
            StartPoint = New Point(e.X, e.Y)
            Me.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub Image5_MouseMove_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Image5.MouseMove
        Dim pb As PictureBox = CType(sender, PictureBox)

        If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso _
            StartPoint <> Point.Empty Then

            ' Parent coordinates of the cursor minus the grab offset give the top-left corner that
            ' keeps the grabbed point under the pointer.
            Dim pickUpPoint As Point = (pb.Parent.PointToClient(Cursor.Position) - StartPoint)
            ' Each axis moves only when the picture is larger than the panel on it, and is clamped
            ' so no edge comes inside the panel. Example: parent width 500 and picture width 800
            ' limit Left to -300..0.
            If pb.Width > pb.Parent.Width Then
                If pickUpPoint.X > 0 Then
                    pb.Left = 0
                ElseIf pickUpPoint.X + pb.Width < pb.Parent.Width Then
                    pb.Left = pb.Parent.Width - pb.Width
                Else
                    pb.Left = pickUpPoint.X
                End If
            End If
            If pb.Height > pb.Parent.Height Then
                If pickUpPoint.Y >= 0 Then
                    pb.Top = 0
                ElseIf pickUpPoint.Y + pb.Height <= pb.Parent.Height Then
                    pb.Top = pb.Parent.Height - pb.Height
                Else
                    pb.Top = pickUpPoint.Y
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag only if MouseDown started one, restoring the cursor and reporting the new
    ''' position.
    ''' </summary>
    Private Sub Image5_MouseUp_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Image5.MouseUp
        If StartPoint <> Point.Empty Then
            Me.Cursor = Cursors.Default
            StartPoint = Point.Empty
            PFrameXmlUpdateSub(PfPicPath(pfCurrent))
        End If
    End Sub

    ''' <summary>
    ''' Shows the hand cursor only while the pointer is over TsHelp11.
    ''' </summary>
    Private Sub ToolStrip11_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsHelp11.MouseEnter
        Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStrip11_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsHelp11.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Public Sub tBoardTitleSub()

        ' TALNORELBoardTitle must have at least as many entries as TabControl4 has tabs.
        For i = 0 To TabControl4.TabPages.Count - 1
            ' Tab titles are taken from TRZRBoardTitle by position.
            TabControl4.TabPages(i).Text = TRZRBoardTitle(i)
        Next
    End Sub

    ''' <summary>
    ''' Right-click menu for the board tabs. SelTabIndex is the tab under the pointer, or -1 when
    ''' the click misses every tab, which disables renaming.
    ''' </summary>
    Private Sub TabControl4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl4.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        SelTabIndex = -1
        '*****************************************************
        For TabIndex As Integer = 0 To TabControl4.TabCount - 1
            If TabControl4.GetTabRect(TabIndex).Contains(e.X, e.Y) Then
                SelTabIndex = TabIndex
                Exit For
            End If
        Next
        Dim DarkMode As New DarkMode
        DarkMode.DarkMode_ContextMenuStrip_Sub(Module1.DarkMode, Me.ContextMenuStrip13, BaseMiddleColor2)
        csTabTitle13.Enabled = IIf(SelTabIndex = -1, False, True)
        csTabTop13.Enabled = True
        csTabBottom13.Enabled = True
        csTabLeft13.Enabled = True
        csTabRight13.Enabled = True
        ' These overwrite the two lines above, so left and right alignment are offered only when
        ' VistaAnd7 is True.
        csTabLeft13.Enabled = VistaAnd7
        csTabRight13.Enabled = VistaAnd7
        ' The current alignment's own item is disabled.
        Select Case TabControl4.Alignment
            Case TabAlignment.Top
                csTabTop13.Enabled = False
            Case TabAlignment.Bottom
                csTabBottom13.Enabled = False
            Case TabAlignment.Left
                csTabLeft13.Enabled = False
            Case TabAlignment.Right
                csTabRight13.Enabled = False
        End Select
        ContextMenuStrip13.Show(TabControl4, New Point(e.X, e.Y))
    End Sub

    Private Sub ContextMenuStrip13_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip13.ItemClicked
        Select Case e.ClickedItem.Name
            Case "csTabTitle13"
                ' InputBox returns an empty string on cancel, so cancelling and entering nothing
                ' are treated the same.
                Dim Ret As String = InputBox("ページのタイトルを変更することができます。（,(ｺﾝﾏ) は利用できません）", _
                                             "タイトルの変更", TRZRBoardTitle(SelTabIndex))
                If Ret = TRZRBoardTitle(SelTabIndex) OrElse Ret = "" Then Exit Select
                ' Commas become periods because all titles are saved joined by commas; a title
                ' such as A,B would otherwise split into an extra entry when read back.
                TRZRBoardTitle(SelTabIndex) = Ret.Replace(",", ".")
                SaveSetting("TorbeRa.NP", "form1", "TRZRBoardTitle", String.Join(",", TRZRBoardTitle))
                tBoardTitleSub()
            Case "csTabTop13"
                TabControl4.Alignment = TabAlignment.Top
                ' Alignment is saved as 0 to 3 for top, bottom, left and right.
                SaveSetting("TorbeRa.NP", "form1", "tab4Position", "0")
            Case "csTabBottom13"
                TabControl4.Alignment = TabAlignment.Bottom
                SaveSetting("TorbeRa.NP", "form1", "tab4Position", "1")
            Case "csTabLeft13"
                TabControl4.Alignment = TabAlignment.Left
                SaveSetting("TorbeRa.NP", "form1", "tab4Position", "2")
            Case "csTabRight13"
                TabControl4.Alignment = TabAlignment.Right
                SaveSetting("TorbeRa.NP", "form1", "tab4Position", "3")
        End Select
    End Sub

    Private Sub TabControl4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl4.SelectedIndexChanged
        ' This runs before curTBoardIdx changes, so it still sees the previously selected board's
        ' index; the new index is then shown and saved.
        TALNORELBoardUpdateSub()
        curTBoardIdx = TabControl4.SelectedIndex
        TALNORELBoardDispSub()
        SaveSetting("TorbeRa.NP", "form1", "curTBoardIdx", curTBoardIdx)
    End Sub
End Class
End Namespace
