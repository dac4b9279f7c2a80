' Builds this form's photo and video thumbnail boxes, and lets the user import, delete and play
' videos from a right-click menu on the video strip. It also fills drop-down menus of stock words,
' face marks and icon images and inserts the chosen item into the active rich text box. It draws
' tab marks over Body1, disables the main menus and toolbars while modeless windows are open, and
' filters IME messages. controlArrayDefineSub must run before any thumbnail handler fires, because
' it creates the boxes and sizes the arrays they use. ContextMenuStrip6Sub stores curVideoIdx,
' which the update, delete and play routines read later. The three insert menus are rebuilt from
' their files each time they open, and the previous items are disposed.
Imports TRZR_ClassLibrary
Imports System.IO
Imports System.Xml
Imports System.Drawing.Imaging
Imports System

Namespace TorbeRa.NX
Partial Public Class Form1

    ''' <summary>
    ''' Creates the runtime control arrays. The RtfBuffer rich text boxes are created but never
    ''' added to any Controls collection. The three link labels share one click handler. Photo boxes
    ''' go on Panel3 and accept drops, while video boxes go on Panel4 and do not. All boxes start
    ''' hidden until something draws into them.
    ''' </summary>
    Private Sub controlArrayDefineSub()

        For ii As Integer = 0 To RtfBuffer.GetUpperBound(0)
            RtfBuffer(ii) = New RichTextBox
        Next

        LinkLabel1(0) = LinkLabel1_0
        LinkLabel1(1) = LinkLabel1_1
        LinkLabel1(2) = LinkLabel1_2
        AddHandler LinkLabel1_0.LinkClicked, AddressOf LinkLabel1_LinkClicked
        AddHandler LinkLabel1_1.LinkClicked, AddressOf LinkLabel1_LinkClicked
        AddHandler LinkLabel1_2.LinkClicked, AddressOf LinkLabel1_LinkClicked

        LinkIcon1(0) = LinkIcon1_0
        LinkIcon1(1) = LinkIcon1_1
        LinkIcon1(2) = LinkIcon1_2

        ' The photo name, image and update-flag arrays are sized to PicMaxKensu so they line up
        ' index for index with the Image1 boxes.
        ReDim picFileName(PicMaxKensu - 1)
        ReDim picImage(PicMaxKensu - 1)
        ReDim picUpdateFlag(PicMaxKensu - 1)

        ReDim Image1(PicMaxKensu - 1)
        For ii As Integer = 0 To PicMaxKensu - 1
            Image1(ii) = New PictureBox
            Image1(ii).SizeMode = PictureBoxSizeMode.StretchImage
            ' The index is padded to three digits, for example 7 becomes "Image1_007", so handlers
            ' can recover it from the last three characters. That holds only for indexes 0 through
            ' 999.
            Image1(ii).Name = "Image1_" & ii.ToString("000")
            Image1(ii).AllowDrop = True
            Image1(ii).BorderStyle = BorderStyle.None
            Image1(ii).Cursor = Cursors.Hand
            Image1(ii).Visible = False
            Image1(ii).BringToFront()
            AddHandler Image1(ii).MouseClick, AddressOf Image1_MouseClick
            AddHandler Image1(ii).MouseEnter, AddressOf Image1_MouseEnter
            AddHandler Image1(ii).MouseDown, AddressOf Image1_MouseDown
            AddHandler Image1(ii).MouseMove, AddressOf Image1_MouseMove
            AddHandler Image1(ii).MouseUp, AddressOf Image1_MouseUp
            AddHandler Image1(ii).MouseLeave, AddressOf Image1_MouseLeave
            AddHandler Image1(ii).DragEnter, AddressOf Image1_DragEnter
            AddHandler Image1(ii).DragDrop, AddressOf Image1_DragDrop
            Panel3.Controls.Add(CType(Image1(ii), Control))
        Next

        ReDim Image2(VideoMaxKensu - 1)
        For ii As Integer = 0 To VideoMaxKensu - 1
            Image2(ii) = New PictureBox
            Image2(ii).SizeMode = PictureBoxSizeMode.StretchImage
            ' Image2_MouseUp turns this three-digit suffix back into the video index.
            Image2(ii).Name = "Image2_" & ii.ToString("000")
            Image2(ii).AllowDrop = False
            Image2(ii).BorderStyle = BorderStyle.None
            Image2(ii).Cursor = Cursors.Hand
            Image2(ii).Visible = False
            Image2(ii).BringToFront()
            AddHandler Image2(ii).MouseEnter, AddressOf Image2_MouseEnter
            AddHandler Image2(ii).MouseUp, AddressOf Image2_MouseUp
            AddHandler Image2(ii).MouseLeave, AddressOf Image2_MouseLeave
            Panel4.Controls.Add(CType(Image2(ii), Control))
        Next

    End Sub

    ''' <summary>
    ''' Shows a hover effect by replacing the displayed image with a half-opacity copy of
    ''' InitialImage, which holds the normal thumbnail. Empty slots are skipped.
    ''' </summary>
    Private Sub Image2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CType(sender, PictureBox).Image Is Nothing Then Exit Sub
        Dim cSetImageOpacity As New SetImageOpacity
        CType(sender, PictureBox).Image = cSetImageOpacity.SetImageOpacity(CType(sender, PictureBox).InitialImage, 0.5)
        cSetImageOpacity.Dispose()
    End Sub

    ''' <summary>
    ''' Restores InitialImage and disposes the faded copy made on enter, but never disposes the
    ''' InitialImage itself.
    ''' </summary>
    Private Sub Image2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim oldImage As Image = CType(sender, PictureBox).Image
        CType(sender, PictureBox).Image = CType(sender, PictureBox).InitialImage
        If oldImage IsNot Nothing AndAlso oldImage IsNot CType(sender, PictureBox).InitialImage Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Clicks on the empty panel or the guide label pass -1, meaning no video is selected.
    ''' </summary>
    Private Sub Panel4_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel4.MouseUp
        ContextMenuStrip6Sub(sender, e, -1)
    End Sub

    Private Sub VideoGuideLabel_MouseUp(sender As Object, e As MouseEventArgs) Handles VideoGuideLabel.MouseUp
        ContextMenuStrip6Sub(sender, e, -1)
    End Sub

    ''' <summary>
    ''' For example, "Image2_012" yields index 12.
    ''' </summary>
    Public Sub Image2_MouseUp(sender As Object, e As MouseEventArgs)
        '右クリックメニュー
        ContextMenuStrip6Sub(sender, e, CInt(Strings.Right(sender.name, 3)))
    End Sub

    ''' <summary>
    ''' Stores the index before acting so the menu handlers invoked later know which video to use. A
    ''' right click opens the themed menu, and Delete and Play are available only when a real
    ''' thumbnail was clicked. A left click on a thumbnail plays it at once, while a left click on
    ''' the panel does nothing.
    ''' </summary>
    Private Sub ContextMenuStrip6Sub(sender As Object, e As MouseEventArgs, Index As Integer)

        curVideoIdx = Index

        If e.Button = MouseButtons.Right Then
            Dim cDarkMode As New DarkMode
            cDarkMode.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip6, BaseMiddleColor2)
            csVideoUpdate.Enabled = True
            csVideoDelete.Enabled = CBool(IIf(curVideoIdx = -1, False, True))
            csVideoPlay.Enabled = csVideoDelete.Enabled
            ContextMenuStrip6.Show(CType(sender, Control), New Point(e.X, e.Y))
        ElseIf e.Button = MouseButtons.Left And curVideoIdx <> -1 Then
            doVideoPlaySub()
        End If

    End Sub

    Public Sub csVideoUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csVideoUpdate.Click
        doVideoUpdateSub()
    End Sub

    Public Sub csVideoDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csVideoDelete.Click

        ' Asks for confirmation using the video's base name, and answering No leaves everything
        ' untouched.
        If MsgBox(videoBaseNameArray(curVideoIdx) & "を削除してもいいですか？", vbQuestion + vbYesNo, "徒然Diary.NX") = vbNo Then Exit Sub

        doVideoDeleteSub()

    End Sub

    Public Sub csVideoPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csVideoPlay.Click
        doVideoPlaySub()
    End Sub

    ''' <summary>
    ''' Saves pending text edits first, then keeps the toolbar button checked while the video list
    ''' form is used. The date is CurDate with its time part stripped through the "yyyy/MM/dd" round
    ''' trip. The form is disposed as soon as its constructor returns, and the thumbnails are then
    ''' redrawn.
    ''' </summary>
    Private Sub doVideoUpdateSub()

        If textUpdateFlag1 Then FileUpdateSub()

        sbVideoInput.Checked = True
        Dim frmVideoList As New TRZR_Video.NX.frmVideoList(CDate(CurDate.ToString("yyyy/MM/dd")), PointToScreen(ToolStrip3.Location), GetToolStrop3ItemPos("sbVideoInput"))
        frmVideoList.Dispose()
        sbVideoInput.Checked = False
        VideoImageDrawSub()

    End Sub

    ''' <summary>
    ''' Removes the selected video in three steps. First it removes its XML record, matching the
    ''' first VideoData element whose name attribute equals the base name. Then it deletes its title
    ''' image from that day's folder. Finally it redraws the strip.
    ''' </summary>
    Private Sub doVideoDeleteSub()

        If textUpdateFlag1 Then FileUpdateSub()

        Dim xmlDelNode As XmlElement = Nothing
        For Each videoNode As XmlElement In xmlVideoDoc.SelectNodes("//VideoData[@name]")
            If videoNode.GetAttribute("name") = videoBaseNameArray(curVideoIdx) Then
                xmlDelNode = videoNode
                Exit For
            End If
        Next
        If Not xmlDelNode Is Nothing Then xmlVideoRoot.RemoveChild(xmlDelNode)
        ' The XML file is saved even when no matching element was found.
        xmlVideoDoc.Save(videoXmlFile)

        ' The day folder is VideoInfoFolderPath followed by the date as yyyyMMdd. A failed image
        ' delete is reported, but the routine still continues.
        Dim imgDstFolder As String = VideoInfoFolderPath & CurDate.ToString("yyyyMMdd")
        Try
            File.Delete(imgDstFolder & "\" & imgFNameArray(curVideoIdx))
        Catch ex As System.Exception
            MsgBox("タイトル画像を削除できませんでした" & vbCrLf & ex.ToString)
        End Try
        ' When this was the day's only video, the whole day folder is removed along with anything
        ' left in it.
        If VideoKensu = 1 Then Directory.Delete(imgDstFolder, True)

        VideoImageDrawSub()

    End Sub

    ''' <summary>
    ''' Opens the video with the application the shell associates with its file type. A missing file
    ''' and a failure to start produce separate messages, and each message shows the path.
    ''' </summary>
    Private Sub doVideoPlaySub()

        If File.Exists(videoPathArray(curVideoIdx)) Then
            Try
                System.Diagnostics.Process.Start(videoPathArray(curVideoIdx))
            Catch ex As System.Exception
                MsgBox("動画ファイルが異常なため、再生することができません" & vbCrLf & vbCrLf & videoPathArray(curVideoIdx), vbCritical + vbMsgBoxSetForeground, "徒然Diary.NX")
            End Try
        Else
            MsgBox("該当する動画ファイルが存在しません" & vbCrLf & vbCrLf & videoPathArray(curVideoIdx), vbCritical + vbMsgBoxSetForeground, "徒然Diary.NX")
        End If

    End Sub

    ''' <summary>
    ''' ErrorImage holds the highlighted button picture shown on hover, and InitialImage holds the
    ''' normal one.
    ''' </summary>
    Private Sub HelpBtn13_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn13.MouseEnter
        HelpBtn13.Image = HelpBtn13.ErrorImage
    End Sub

    Private Sub HelpBtn13_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn13.MouseLeave
        HelpBtn13.Image = HelpBtn13.InitialImage
    End Sub

    ''' <summary>
    ''' Opens help at a fixed page anchor as a modeless window owned by this form.
    ''' </summary>
    Private Sub HelpBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles HelpBtn13.MouseClick
        Dim cHelp As New TRZR_Help.NX.frmHelp
        cHelp.cmdLinkAddress = "Input.htm#0035"
        cHelp.Show(Me)
    End Sub

    ''' <summary>
    ''' Shows the guide text and icon only while the pointer is over the label.
    ''' </summary>
    Private Sub VideoGuideLabel_MouseEnter(sender As Object, e As EventArgs) Handles VideoGuideLabel.MouseEnter
        VideoGuideLabel.Text = "◇コンテキストメニューから動画の取り込み等を行います"
        VideoGuidePic.Image = VideoGuidePic.InitialImage
    End Sub

    Private Sub VideoGuideLabel_MouseLeave(sender As Object, e As EventArgs) Handles VideoGuideLabel.MouseLeave
        VideoGuideLabel.Text = ""
        VideoGuidePic.Image = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the word list from the word XML file each time the menu opens, so changes to the
    ''' file show up without a restart. The new strip replaces the drop-down, and the previous one
    ''' is then released. When there are no words, a message is shown and the old drop-down is kept.
    ''' </summary>
    Private Sub tsWordInsert_DropDownOpening(sender As Object, e As EventArgs) Handles tsWordInsert.DropDownOpening

        Dim clsWordStore As New VelbeVan.NX.clsWordStore
        clsWordStore.WordXmlFileRead(wordXmlFile)
        If clsWordStore.rWordString IsNot Nothing Then
            Dim contWordString As New ContextMenuStrip
            contWordString.ShowImageMargin = False
            For ii As Integer = 0 To clsWordStore.rWordString.GetUpperBound(0)
                Dim jj As Integer = contWordString.Items.Add(New ToolStripMenuItem(Trim(clsWordStore.rWordString(ii))))
                ' Each item gets its own Font instance, which ReleaseToolDropDownSub disposes when
                ' the strip is replaced.
                contWordString.Items(jj).Font = New Font("Meiryo UI", 10)
            Next
            Dim oldDropDown As ToolStripDropDown = tsWordInsert.DropDown
            tsWordInsert.DropDown = contWordString
            ReleaseToolDropDownSub(oldDropDown)
            If DarkMode Then
                tsWordInsert.DropDown.BackColor = BaseMiddleColor2
                tsWordInsert.DropDown.ForeColor = Color.White
            End If
        Else
            MsgBox("利用できる単語はありません", vbInformation, "徒然Diary.NX")
        End If

    End Sub

    ''' <summary>
    ''' Replaces the current selection in the active box with the chosen word after expanding
    ''' placeholders. For example, "Memo##Today #YMD#" becomes "Memo", a line break, then "Today "
    ''' followed by today's date in yyyy/MM/dd form.
    ''' </summary>
    Private Sub tsWordInsert_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsWordInsert.DropDownItemClicked

        If ActiveCtl Is Nothing = True Then
            MsgBox("挿入個所にカーソルを置いて下さい", vbInformation, "徒然Diary.NX")
        Else
            Dim SelText As String = e.ClickedItem.Text
            SelText = SelText.Replace("#YMD#", Today.ToString("yyyy/MM/dd"))
            SelText = SelText.Replace("##", vbCrLf)
            ActiveCtl.SelectedText = SelText
            ActiveCtl.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The face-mark menu is rebuilt on every opening, just as the word menu is. Each item displays
    ''' the mark and its reading separated by full-width spaces, and is drawn in the mark's own
    ''' colour.
    ''' </summary>
    Private Sub tsFaceMark_DropDownOpening(sender As Object, e As EventArgs) Handles tsFaceMark.DropDownOpening

        Dim clsFaceMark As New VelbeVan.NX.clsFaceMark
        clsFaceMark.FaceXmlFileRead(FaceXmlFile)
        If clsFaceMark.FaceMarkString IsNot Nothing Then
            Dim contFaceMarkString As New ContextMenuStrip
            contFaceMarkString.ShowImageMargin = False
            For ii As Integer = 0 To clsFaceMark.FaceMarkString.GetUpperBound(0)
                Dim jj As Integer = contFaceMarkString.Items.Add(New ToolStripMenuItem(Trim(clsFaceMark.FaceMarkString(ii) & "　　　" & clsFaceMark.FaceMarkYomi(ii))))
                With contFaceMarkString.Items(jj)
                    ' The Tag keeps the mark and its reading separated by a tab, so the click
                    ' handler can take the bare mark from the first field.
                    .Tag = clsFaceMark.FaceMarkString(ii) & vbTab & clsFaceMark.FaceMarkYomi(ii)
                    .ForeColor = clsFaceMark.FaceMarkColor(ii)
                    .Font = New Font("Meiryo UI", 10)
                    If DarkMode Then
                        .BackColor = BaseMiddleColor2
                        If .ForeColor = Color.Black Then .ForeColor = Color.White
                    End If
                End With
            Next
            Dim oldDropDown As ToolStripDropDown = tsFaceMark.DropDown
            tsFaceMark.DropDown = contFaceMarkString
            ReleaseToolDropDownSub(oldDropDown)
        Else
            MsgBox("利用できる顔文字はありません", vbInformation, "徒然Diary.NX")
        End If

    End Sub

    ' The strip built at the last opening and the fonts of its items, once a new strip replaces it.
    ' The designer's first drop-down is not one of these and is left alone.
    Private Sub ReleaseToolDropDownSub(ByVal oldDropDown As ToolStripDropDown)
        ' Only strips built by these openings are ContextMenuStrips, so anything else is returned
        ' untouched.
        If Not TypeOf oldDropDown Is ContextMenuStrip Then Exit Sub
        Dim oldFonts As New List(Of Font)
        For Each oldItem As ToolStripItem In oldDropDown.Items
            oldFonts.Add(oldItem.Font)
        Next
        oldDropDown.Dispose()
        oldFonts.ForEach(Sub(f) f.Dispose())
    End Sub

    ''' <summary>
    ''' Inserts only the mark, without its reading. For a coloured mark, the inserted range starting
    ''' at the remembered SelectionStart is reselected and coloured, and the selection is then
    ''' collapsed so that typing does not overwrite the mark. Black marks keep the surrounding
    ''' colour.
    ''' </summary>
    Private Sub tsFaceMark_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsFaceMark.DropDownItemClicked

        Dim sAry() As String = e.ClickedItem.Tag.ToString.Split(vbTab)
        If ActiveCtl IsNot Nothing Then
            Dim selIdx As Integer = ActiveCtl.SelectionStart
            ActiveCtl.SelectedText = sAry(0)
            If e.ClickedItem.ForeColor <> Color.Black Then
                ActiveCtl.Select(selIdx, sAry(0).Length)
                ActiveCtl.SelectionColor = e.ClickedItem.ForeColor
                ActiveCtl.SelectionLength = 0
            End If
            ActiveCtl.Focus()
        Else
            MsgBox("挿入個所にカーソルを置いて下さい", vbInformation, "徒然Diary.NX")
        End If

    End Sub

    Private Sub tsIconImage_DropDownOpening(sender As Object, e As EventArgs) Handles tsIconImage.DropDownOpening

        Dim clsIconImage As New TorbeRaOther.NX.clsIconImage
        Dim iconNum As Integer = clsIconImage.IconImageRead(IconImageFolder, IconImageXmlFile)
        ' The items are copied into an array first because the loop below disposes each one, and
        ' items should not be disposed while the collection is being walked.
        Dim oldIcons(tsIconImage.DropDownItems.Count - 1) As ToolStripItem
        tsIconImage.DropDownItems.CopyTo(oldIcons, 0)
        tsIconImage.DropDownItems.Clear()
        For Each oldIcon As ToolStripItem In oldIcons
            Dim oldImg As Image = oldIcon.Image
            Dim oldFont As Font = oldIcon.Font
            oldIcon.Dispose()
            oldFont.Dispose()
            If oldImg IsNot Nothing Then oldImg.Dispose()
        Next
        ' Only icons whose display flag is set become menu items. The images of hidden icons are
        ' disposed at once, since no menu item will hold them.
        If iconNum > 0 Then
            For ii As Integer = 0 To clsIconImage.rIconImageImg.GetUpperBound(0)
                If clsIconImage.rIconImageDisplay(ii) Then
                    With tsIconImage.DropDownItems.Add(clsIconImage.rIconImageComment(ii), clsIconImage.rIconImageImg(ii))
                        .Font = New Font("メイリオ", 9)
                        If DarkMode Then
                            .BackColor = BaseMiddleColor2
                            .ForeColor = Color.White
                        End If
                    End With
                ElseIf clsIconImage.rIconImageImg(ii) IsNot Nothing Then
                    clsIconImage.rIconImageImg(ii).Dispose()
                End If
            Next
        Else
            MsgBox("利用できるアイコン画像はありません", vbInformation, "徒然Diary.NX")
        End If

    End Sub

    Private Sub tsIconImage_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsIconImage.DropDownItemClicked

        If ActiveCtl IsNot Nothing Then
            ' Pastes a separate Bitmap copy, because the menu item's image is disposed the next
            ' time the menu opens.
            Dim mImage As Image = New Bitmap(e.ClickedItem.Image)
            Dim cPasteImageIntoRtb As New PasteImageIntoRtb
            cPasteImageIntoRtb.PasteImageIntoRtb(ActiveCtl, mImage)
            ActiveCtl.Parent.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Draws a mark over each tab character, but only within the visible part of Body1. The visible
    ''' part is found from the character indexes at the top-left and bottom-right pixels of the
    ''' client area. Its length is clamped to the text end: with sIdx 100, eIdx 250 and TextLength
    ''' 200, it reads min(151, 100) = 100 characters. When eIdx is 0, nothing is drawn.
    ''' </summary>
    Private Sub TabKeyDrawSub()
        If TabKigo Then
            Dim g As Graphics = Body1.CreateGraphics
            Try
                Dim sIdx As Integer = Body1.GetCharIndexFromPosition(New Point(0, 0))
                Dim eIdx As Integer = Body1.GetCharIndexFromPosition(New Point(Body1.ClientSize.Width - 1, Body1.ClientSize.Height - 1))
                Dim txt As String = ""
                If eIdx > 0 Then
                    txt = Body1.Text.Substring(sIdx, Math.Min(eIdx - sIdx + 1, Body1.TextLength - sIdx))
                    For ii As Integer = 0 To txt.Length - 1
                        Dim aa As String = txt.Substring(ii, 1)
                        ' Passes the absolute index, which is the visible start plus the offset,
                        ' so the mark is positioned from the box's own coordinates.
                        If aa = vbTab Then DrawMarkEngineSub(g, txt.Substring(ii, 1), (sIdx + ii), Body1)
                    Next
                End If
            Catch ex As System.Exception
                MsgBox("タブキーの描画に失敗しました。" & ex.ToString, vbInformation, "徒然Diary.NX")
            End Try
            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The mark is placed at the tab's X plus 2 pixels. Its Y is taken from the first character of
    ''' the tab's line plus 8 pixels, so every mark on a line sits at the same height.
    ''' </summary>
    Private Sub DrawMarkEngineSub(ByRef g As Graphics, ByRef txt As String, ByRef cIdx As Integer, ByRef RTB As RichTextBox)

        Dim sIdx As Integer = RTB.GetLineFromCharIndex(cIdx)
        Dim linehead As Integer = RTB.GetFirstCharIndexFromLine(sIdx)
        Dim pt4 As Point = RTB.GetPositionFromCharIndex(linehead)
        Dim lineTop As Integer = pt4.Y + 8

        Dim pt As Point = RTB.GetPositionFromCharIndex(cIdx)
        g.DrawImage(My.Resources.Tab_12, New Point(pt.X + 2, lineTop))

    End Sub

    ''' <summary>
    ''' Walks down through nested ContainerControls to the innermost focused control. If a container
    ''' has no active control, that container itself is returned.
    ''' </summary>
    Public Shared Function GetRealActiveControl(ByVal parentControl As ContainerControl) As Control
        Dim activeCtrl As Control
        activeCtrl = parentControl.ActiveControl
        If activeCtrl Is Nothing Then
            GetRealActiveControl = parentControl
        Else
            If TypeOf activeCtrl Is ContainerControl Then
                GetRealActiveControl = GetRealActiveControl(CType(activeCtrl, ContainerControl))
            Else
                GetRealActiveControl = activeCtrl
            End If
        End If
    End Function

    ''' <summary>
    ''' When tab input is turned off, Tab is not treated as an input key, so the box does not insert
    ''' it. The user is told why.
    ''' </summary>
    Private Sub Body1_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Body1.PreviewKeyDown
        If e.KeyCode = Keys.Tab AndAlso TabStopFlag = False Then
            e.IsInputKey = False
            MsgBox("Tabキーは環境設定で入力できないよう設定されています", vbInformation, "徒然Diary.NX")
        End If
    End Sub

    ''' <summary>
    ''' Pressing Alt by itself turns the IME off in both Topics1 and Body1 and marks the key as
    ''' handled.
    ''' </summary>
    Private Sub Form1_KeyDown_1(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Menu Then '←＃＃＃20161231　Alt単独で押下された場合(F10キー→Altキー変更）
            Topics1.ImeMode = ImeMode.Off
            Body1.ImeMode = ImeMode.Off
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps a count of open modeless windows. Passing False increments it and True decrements it,
    ''' so calls must come in pairs. The controls are disabled only when the count reaches 1 and
    ''' enabled again only when it returns to 0. With two windows open, closing one leaves the count
    ''' at 1 and the controls stay disabled.
    ''' </summary>
    Public Sub ModeLessCtrSub(ByVal bool As Boolean)

        Const Done As Boolean = True
        Select Case bool
            Case False
                ModeLessCtr += 1
                If ModeLessCtr = 1 Then
                    MenuStrip1.Enabled = False
                    ToolStrip1.Enabled = False
                    ToolStrip3.Enabled = False
                    CalendarBase1.Enabled = False
                End If
            Case Done
                ModeLessCtr -= 1
                If ModeLessCtr = 0 Then
                    MenuStrip1.Enabled = True
                    ToolStrip1.Enabled = True
                    ToolStrip3.Enabled = True
                    CalendarBase1.Enabled = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Applies the dark-mode colours every time the menu opens, so a theme change takes effect
    ''' without rebuilding it.
    ''' </summary>
    Private Sub ContextMenuStrip8_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip8.Opening
        Dim cDarkMode As New DarkMode
        cDarkMode.DarkMode_ContextMenuStrip_Sub(DarkMode, ContextMenuStrip8, BaseMiddleColor2)
    End Sub

    ''' <summary>
    ''' Tracks IME state from the message stream: message 269 sets Form1.ImeCondition and message
    ''' 270 clears it. Returning False never swallows a message, so normal dispatch continues for
    ''' all of them.
    ''' </summary>
    Public Class MyMessageFilter
        Implements System.Windows.Forms.IMessageFilter

        Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean _
            Implements System.Windows.Forms.IMessageFilter.PreFilterMessage

            Select Case m.Msg
                Case 269
                    Form1.ImeCondition = True
                Case 270
                    Form1.ImeCondition = False
            End Select
            Return False
        End Function
    End Class



End Class
End Namespace
