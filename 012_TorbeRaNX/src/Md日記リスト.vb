' Rebuilds the diary list in Form1.RichTextBox1 from past entries, counted back either by days or
' by years from CurDate. DiaryListEditAndDispSub builds a set of scratch RichTextBoxes and calls
' DiaryHensyuSub once per date. DiaryHensyuSub appends a header line for that date, then the
' styled topics and body, into the shared RTFArea. That area is then copied into the visible box.
' IconPasteSub inserts icons by pasting through the clipboard, so the clipboard's RTF, text and
' image are saved first and put back afterwards.
Option Explicit On
Imports TRZR_ClassLibrary
Imports JaldaZa.NX.FrmViewer
Imports TorbeRaPopup.NX
Imports System.IO
Namespace TorbeRa.NX
Module Md日記リスト
    Public FmPopup As FrmPopup = Nothing
    Dim RtfTopics3 As RichTextBox
    Dim RTFTopics1 As RichTextBox
    Dim RTFBody1 As RichTextBox
    ''' <summary>
    ''' Collects every date block in loop order, most recent date first, and is disposed once its
    ''' content has been copied to the form.
    ''' </summary>
    Public RTFArea As RichTextBox
    ''' <summary>
    ''' After Array.Reverse, holds the listed dates as yyyy/MM/dd, oldest first; DateCtr is its last
    ''' index, and -1 means none.
    ''' </summary>
    Public DateArray() As Date
    ''' <summary>
    ''' Eight page buffers, indexes 0 to 7, that DiarySplit fills for each date; index 0 has no
    ''' title separator.
    ''' </summary>
    Dim RtfBuffer3(7) As RichTextBox
    Public ClickDate As String
    Public DateCtr As Integer = -1
#Region "変数"
#End Region
    Public Sub DiaryListEditAndDispSub()
        ' ListRunFlag blocks re-entry while a rebuild is running; the Finally block always resets
        ' it.
        If ListRunFlag Then Exit Sub

        ListRunFlag = True
        ' Both handlers are detached so that clearing and refilling the box does not fire them,
        ' and they are reattached in Finally.
        RemoveHandler Form1.RichTextBox1.SelectionChanged, AddressOf Form1.RichTextBox1_SelectionChanged
        RemoveHandler Form1.RichTextBox1.VScroll, AddressOf Form1.RichTextBox1_VScroll
        Try

        '↓クリップボードの一時退避
        Dim rtf As String = ""
        ' IconPasteSub overwrites the clipboard, so the user's current RTF, text and bitmap are
        ' kept here and restored at the end.
        If Clipboard.ContainsData(DataFormats.Rtf) Then
            rtf = CStr(Clipboard.GetData(DataFormats.Rtf))
        End If

        Dim text As String = ""
        If Clipboard.ContainsText() Then
            text = Clipboard.GetText()
        End If

        Dim bmp As Bitmap = Nothing
        If Clipboard.ContainsImage() Then
            bmp = CType(Clipboard.GetImage(), Bitmap)
        End If
        '↑クリップボードの一時退避

        DateCtr = -1
        RtfTopics3 = New RichTextBox()
        For i = 0 To RtfBuffer3.GetUpperBound(0)
            RtfBuffer3(i) = New RichTextBox()
        Next

        RTFTopics1 = New RichTextBox()
        RTFBody1 = New RichTextBox()
        RTFArea = New RichTextBox()

        ' Runs intNisu3 times in day mode (DayYearFlag3 = 0), otherwise intNensu3 times; i starts
        ' at 1, so CurDate itself is never listed.
        For i = 1 To CInt(IIf(DayYearFlag3 = 0, intNisu3, intNensu3))
            Dim workDate As Date = IIf(DayYearFlag3 = 0, CurDate.AddDays(-i), CurDate.AddYears(-i))
            If Not DateTime.IsLeapYear(workDate.ToString("yyyy")) Then
                If workDate.ToString("MM/dd") = "02/29" Then workDate = workDate.ToString("yyyy/MM/") & "28"
            End If
            DiaryHensyuSub(workDate)
            DateCtr += 1
            ReDim Preserve DateArray(DateCtr)
            DateArray(DateCtr) = workDate.ToString("yyyy/MM/dd")
        Next
        Array.Reverse(DateArray)

        ' dt1 is the nearest listed date and dt2 the farthest; with intNisu3 = 3 the label spans
        ' CurDate minus 1 day to CurDate minus 3 days, and year mode shows only years.
        Dim dt1 As Date = IIf(DayYearFlag3 = 0, CurDate.AddDays(-1), CurDate.AddYears(-1))
        Dim dt2 As Date = IIf(DayYearFlag3 = 0, CurDate.AddDays(-intNisu3), CurDate.AddYears(-intNensu3))
        If DayYearFlag3 = 0 Then
            Form1.Label3.Text = "表示範囲（" & dt1.ToString("yyyy/MM/dd") & "～" & dt2.ToString("yyyy/MM/dd") & "）"
        Else
            Form1.Label3.Text = "表示範囲（" & dt1.ToString("yyyy") & "～" & dt2.ToString("yyyy") & "）"
        End If

        Dim DarkModeClass As New DarkMode
        DarkModeClass.DarkMode_RichTextBox_Sub_1(DarkMode, RTFArea)

        Form1.RichTextBox1.Clear()
        AppendToRTBSub(Form1.RichTextBox1, RTFArea)
        ' A trailing line feed is overwritten with a null character, so the list does not end with
        ' an empty line.
        If Form1.RichTextBox1.Text.EndsWith(vbLf) Then
            Form1.RichTextBox1.Select(Form1.RichTextBox1.TextLength - 1, 1)
            Form1.RichTextBox1.SelectedText = ChrW(0)
        End If
        Form1.RichTextBox1.SelectAll()
        Form1.RichTextBox1.SelectionIndent = 0
        Form1.RichTextBox1.SelectionRightIndent = 0

        RtfTopics3.Dispose()
        For i = 0 To RtfBuffer3.GetUpperBound(0)
            RtfBuffer3(i).Dispose()
        Next
        RTFTopics1.Dispose()
        RTFBody1.Dispose()
        RTFArea.Dispose()

        ' Day mode enables tsYear8 and year mode enables tsDay8, so only the switch to the other
        ' mode is offered.
        Form1.tsDay8.Enabled = CBool(IIf(DayYearFlag3 = 0, False, True))
        Form1.tsYear8.Enabled = Not Form1.tsDay8.Enabled

        ' posiFlag3 = 1 puts the caret at the end of the list, and any other value puts it at the
        ' start; ScrollToCaret then brings it into view.
        Form1.RichTextBox1.Select(CInt(IIf(posiFlag3 = 1, Form1.RichTextBox1.TextLength, 0)), 0)

        Form1.RichTextBox1.Focus()
        Form1.RichTextBox1.ScrollToCaret()

        '↓クリップボードに戻す
        Clipboard.Clear()

        ' Only the formats that were present are put back; passing True to SetDataObject keeps
        ' them on the clipboard after the application exits.
        Dim data As New DataObject()

        If Not String.IsNullOrEmpty(rtf) Then
            data.SetData(DataFormats.Rtf, rtf)
        End If

        If Not String.IsNullOrEmpty(text) Then
            data.SetData(DataFormats.Text, text)
        End If

        If bmp IsNot Nothing Then
            data.SetData(DataFormats.Bitmap, bmp)
        End If

        Clipboard.SetDataObject(data, True)
        '↑クリップボードに戻す

        Finally
        ListRunFlag = False
        AddHandler Form1.RichTextBox1.SelectionChanged, AddressOf Form1.RichTextBox1_SelectionChanged
        AddHandler Form1.RichTextBox1.VScroll, AddressOf Form1.RichTextBox1_VScroll
        End Try
        ' Pending messages are processed before ListBasePanel is repainted.
        Application.DoEvents()
        Form1.ListBasePanel.Invalidate()
    End Sub
    Private Sub DiaryHensyuSub(ByRef ymdw As Date)
        ' The header reads "◆ yyyy/MM/dd (ddd) ", followed by one icon each for an image folder, a
        ' video info folder or a file-link text file that exists for that date.
        Dim RTFwork1 As New RichTextBox
        RTFwork1.Text = "◆ " & ymdw.ToString("yyyy/MM/dd") & " (" & ymdw.ToString("ddd") & ") "
        Try
            ' Errors while checking folders or pasting icons are ignored, so the header is still
            ' added, just without the icons.
            If System.IO.Directory.Exists(ImageFolder & ymdw.ToString("yyyyMMdd") & "\") Then IconPasteSub(New Bitmap(My.Resources.Camera6), RTFwork1)
            If System.IO.Directory.Exists(VideoInfoFolderPath & ymdw.ToString("yyyyMMdd")) Then
                IconPasteSub(New Bitmap(My.Resources.Video1), RTFwork1)
            End If
            If File.Exists(FileLinkFolder & ymdw.ToString("yyyyMMdd") & ".txt") Then IconPasteSub(New Bitmap(My.Resources.FileLink), RTFwork1)
        Catch ex As Exception
        End Try

        RTFwork1.SelectAll()
        RTFwork1.SelectionFont = New Font(fontName3, fontSize3, fontStyle3)

        ' Weekday names come from the current culture; the Japanese names colour Saturday blue
        ' (aqua in dark mode) and Sunday red.
        Select Case ymdw.ToString("ddd")
            Case "土"
                RTFwork1.SelectionColor = CType(IIf(DarkMode, Color.Aqua, Color.Blue), Color)
            Case "日"
                RTFwork1.SelectionColor = Color.Red
        End Select
        RTFwork1.SelectAll()
        RTBSpaceBeforeSetSub(RTFwork1, 120)
        AppendToRTBSub(RTFArea, RTFwork1)
        RTFwork1.Dispose()

        ' Seven titles; the page in buffer i uses TitleArray(i - 1) as its separator.
        Dim TitleArray(6) As String
        ' Both work boxes are shared across dates and are cleared here, so a date without diary
        ' data adds only its header.
        RTFTopics1.Clear()
        RTFBody1.Clear()
        If DiaryDataCheck(ymdw.ToString("yyyyMMdd")) = False Then Exit Sub

        ' DispPage3 = 0 shows only the page chosen by currTab2, and any other value joins all
        ' non-empty pages.
        If DispPage3 = 0 Then
            Try
                Using RTFwork2 As New RichTextBox
                    With New DiaryReadWrite
                        .diaryLoad(RTFwork2, rtfFile, datFile)
                        Call .DiarySplit(RTFwork2, RtfTopics3, RtfBuffer3, fontName1, fontSize1, TitleArray, TabSu)
                    End With
                    DeleteEndLfSub(RtfTopics3)
                    ' pageOrder holds 1-based page numbers: pageOrder(currTab2) = 3 selects
                    ' RtfBuffer3(2).
                    DeleteEndLfSub(RtfBuffer3(CInt(pageOrder(currTab2)) - 1))
                End Using
                ' Topics are shown only when currTab2 is 0.
                Select Case currTab2
                    Case 0
                        RTFTopics1.Rtf = RtfTopics3.Rtf
                    Case Else
                        RTFTopics1.Text = ""
                End Select
                RTFBody1.Rtf = RtfBuffer3(CInt(pageOrder(currTab2)) - 1).Rtf
            Catch ex As Exception
                RTFTopics1.Text = ""
                RTFBody1.Text = ".....読み込みが失敗しました"
            End Try
        Else

            Try
                Using RTFwork2 As New RichTextBox
                    With New DiaryReadWrite
                        .diaryLoad(RTFwork2, rtfFile, datFile)
                        Call .DiarySplit(RTFwork2, RtfTopics3, RtfBuffer3, fontName1, fontSize1, TitleArray, TabSu)
                    End With
                    DeleteEndLfSub(RtfTopics3)
                    For i = 0 To RtfBuffer3.GetUpperBound(0)
                        DeleteEndLfSub(RtfBuffer3(i))
                    Next
                End Using
                RTFTopics1.Rtf = RtfTopics3.Rtf
                For i = 0 To RtfBuffer3.GetUpperBound(0)
                    If RtfBuffer3(i).Text <> "" Then
                        ' Example: non-empty buffers 0 and 2 give the buffer 0 text, then "---" &
                        ' TitleArray(1) & "---", then the buffer 2 text.
                        If i > 0 Then RTFBody1.AppendText("---" & TitleArray(i - 1) & "---" & ControlChars.CrLf)
                        AppendToRTBSub(RTFBody1, RtfBuffer3(i))
                    End If
                Next
                DeleteEndLfSub(RTFBody1)
            Catch ex As Exception
                RTFTopics1.Text = ""
                RTFBody1.Text = ".....読み込みが失敗しました 2"
            End Try
        End If

        If RTFTopics1.Text <> "" Or RTFBody1.Text <> "" Then
            ' ListCond3 1 adds bullets and removes line feeds, 2 applies the list font, 3 does
            ' both, and 0 leaves the text as is. Any other value shows the topics alone in the
            ' list font, or, if there are no topics, a one-line body cut to the box width.
            Select Case ListCond3
                Case 1
                    RTFBody1.SelectAll()
                    setBulletNumberingSub(RTFBody1, 0, 1)
                    RTFBody1.Select(0, 0)
                    DeleteAllLfSub(RTFTopics1)
                    DeleteAllLfSub(RTFBody1)
                Case 2
                    RTFTopics1.SelectAll()
                    RTFTopics1.SelectionFont = New Font(fontName3, fontSize3)
                    RTFTopics1.Select(0, 0)
                    RTFBody1.SelectAll()
                    RTFBody1.SelectionFont = New Font(fontName3, fontSize3)
                    RTFBody1.Select(0, 0)
                Case 3
                    RTFBody1.SelectAll()
                    setBulletNumberingSub(RTFBody1, 0, 1)
                    RTFBody1.Select(0, 0)
                    DeleteAllLfSub(RTFTopics1)
                    DeleteAllLfSub(RTFBody1)
                    RTFTopics1.SelectAll()
                    RTFTopics1.SelectionFont = New Font(fontName3, fontSize3)
                    RTFTopics1.Select(0, 0)
                    RTFBody1.SelectAll()
                    RTFBody1.SelectionFont = New Font(fontName3, fontSize3)
                    RTFBody1.Select(0, 0)
                Case 0
                Case Else
                    If RTFTopics1.Text <> "" Then
                        RTFBody1.Clear()
                        RTFTopics1.SelectAll()
                        RTFTopics1.SelectionFont = New Font(fontName3, fontSize3)
                    Else
                        RTFBody1.Text = RTFBody1.Text.Replace(vbLf, "")
                        ' The ellipsis width is the list box width less 20, measured with the list
                        ' font.
                        Dim AutoEllipsis1 As New AutoEllipsis(RTFBody1.Text, New Font(fontName3, fontSize3), Form1.RichTextBox1.Width - 20, Form1)
                        RTFBody1.Text = AutoEllipsis1.AutoEllipsisPro

                        RTFBody1.SelectAll()
                        RTFBody1.SelectionFont = New Font(fontName3, CSng(fontSize3))
                        RTFBody1.Select(0, 0)
                    End If
            End Select
            ' Only non-empty parts are appended, after their paragraph spacing is reset.
            If RTFTopics1.Text <> "" Then
                dySpacingAndLineSpacingResetSub(RTFTopics1)
                AppendToRTBSub(RTFArea, RTFTopics1)
            End If
            If RTFBody1.Text <> "" Then
                dySpacingAndLineSpacingResetSub(RTFBody1)
                AppendToRTBSub(RTFArea, RTFBody1)
            End If
        End If

    End Sub
    Private Sub IconPasteSub(ByVal orgBmp As Bitmap, ByRef RTBwork1 As RichTextBox)
        ' The icon is drawn over the list box's background colour, so any transparent pixels match
        ' the list.
        Dim bmp As New Bitmap(orgBmp.Width, orgBmp.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Form1.RichTextBox1.BackColor)
            g.DrawImage(orgBmp, 0, 0)
        End Using
        ' The icon goes in through the clipboard and a paste, which is why the caller saves and
        ' restores the clipboard.
        Clipboard.SetImage(bmp)
        bmp.Dispose()
        ' The source bitmap is disposed here, so each caller passes a new Bitmap.
        orgBmp.Dispose()

        Dim f As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)
        If RTBwork1.CanPaste(f) Then
            ' The caret is moved to the end so the icon follows the header text.
            RTBwork1.Select(RTBwork1.Text.Length, 0)
            RTBwork1.Paste()
            ' When ClipBoardClear is set, the icon image is removed from the clipboard after each
            ' paste.
            If ClipBoardClear Then Clipboard.Clear()
        End If

    End Sub
End Module 'RichTextBoxを使う日記一覧クラス
End Namespace
