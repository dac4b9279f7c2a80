' Builds two read-only views in the main form from stored diary entries. The first is a look-back
' list of past days, or of the same day in past years, written into RichTextBox1. The second is a
' schedule of the coming days, written into RichTextBox3. Each public routine creates the module's
' scratch RichTextBoxes, calls the per-date helpers in date order so each appends a dated header
' and the entry's text to RTFArea, copies RTFArea into the form control and then disposes the
' scratch boxes, so the helpers may only run between that creation and disposal. The look-back
' list pastes status icons through the clipboard, so it saves the clipboard's RTF, text and image
' first and puts them back afterwards.
Imports TALNOREL_ClassLibrary
Imports TorbeRaPopup.NX

Namespace TorbeRa.NX
Module Md日記リストと簡易予定表

    ''' <summary>
    ''' Dates of the look-back entries, rebuilt on each run and reversed so the oldest comes first;
    ''' DateCtr holds its last index and is -1 before any date is added.
    ''' </summary>
    Public DateArray() As Date

    ''' <summary>
    ''' Eight page buffers, indexes 0 to 7, that DiarySplit fills from one loaded entry, with
    ''' RtfTopics3 receiving the topics part; each public routine recreates them at its start and
    ''' disposes them at its end.
    ''' </summary>
    Dim RtfBuffer3(7) As RichTextBox
    Dim RtfTopics3 As RichTextBox
    ''' <summary>
    ''' One slot per schedule day, indexes 0 to 29, where slot i-1 holds the day CurDate+i; the
    ''' slots are created once and only emptied afterwards, so intNisu7 must stay at or below 30.
    ''' </summary>
    Public RTFTopicsArray(29) As RichTextBox
    Public RTFBodyArray(29) As RichTextBox
    ''' <summary>
    ''' Per-date staging boxes for the topics and body chosen from one entry before formatting and
    ''' appending; every date reuses them without recreating them.
    ''' </summary>
    Dim RTFTopics1 As RichTextBox
    Dim RTFBody1 As RichTextBox
    ''' <summary>
    ''' Composition buffer that every per-date helper appends to; it is disposed at the end of each
    ''' public routine, so it is usable only while one of them runs.
    ''' </summary>
    Public RTFArea As RichTextBox
    Public ClickDate As String
    Public DateCtr As Integer = -1
    Public FmPopup As FrmPopup = Nothing

    Public Sub DiaryListEditAndDispSub()

        ' Reentrancy guard: a second call made while a rebuild is in progress returns at once.
        If ListRunFlag = True Then Exit Sub
        ListRunFlag = True

        ' The handlers are detached so the selection and scroll changes caused by rebuilding never
        ' reach the form's handlers; the Finally block reattaches them.
        RemoveHandler Form1.RichTextBox1.SelectionChanged, AddressOf Form1.RichTextBox1_SelectionChanged
        RemoveHandler Form1.RichTextBox1.VScroll, AddressOf Form1.RichTextBox1_VScroll

        Try

        ' The clipboard contents are captured because IconPasteSub overwrites the clipboard with
        ' icon images.
        Dim ClipWork As String = ""
        If Clipboard.ContainsData(DataFormats.Rtf) Then
            ClipWork = CType(Clipboard.GetData(DataFormats.Rtf), String)
        End If
        Dim ClipTxt As String = ""
        If Clipboard.ContainsText Then
            ClipTxt = Clipboard.GetText
        End If
        Dim ClipImg As Bitmap = Nothing
        If Clipboard.ContainsImage Then
            ClipImg = CType(Clipboard.GetImage, Bitmap)
        End If

        ' Resetting to -1 makes the first ReDim Preserve below shrink DateArray to a single
        ' element, which discards the previous run's dates.
        DateCtr = -1

        RtfTopics3 = New RichTextBox
        For i = 0 To RtfBuffer3.GetUpperBound(0)
            RtfBuffer3(i) = New RichTextBox
        Next i

        RTFTopics1 = New RichTextBox
        RTFBody1 = New RichTextBox
        RTFArea = New RichTextBox

        ' With DayYearFlag3 = 0 the loop walks back intNisu3 days; otherwise it walks back
        ' intNensu3 years on the same month and day. For example, intNisu3 = 3 visits CurDate
        ' minus 1, 2 and 3 days, newest first.
        For j = 1 To CInt(IIf(DayYearFlag3 = 0, intNisu3, intNensu3))

            Dim workDate As Date = CDate(IIf(DayYearFlag3 = 0,
                                           CurDate.AddDays(-j),
                                           CurDate.AddYears(-j)))
            If Date.IsLeapYear(CInt(workDate.ToString("yyyy"))) = False _
               AndAlso workDate.ToString("MM/dd") = "02/29" Then
                workDate = CDate(workDate.ToString("yyyy/MM/") & "28")
            End If

            ' Appends this date's header and entry to RTFArea, so the text list shows the newest
            ' date at the top.
            DiaryHensyuSub(workDate)

            DateCtr += 1
            ReDim Preserve DateArray(DateCtr)
            ' Only the date part is stored, and the Reverse below leaves DateArray oldest first,
            ' which is the opposite of the text list's order.
            DateArray(DateCtr) = CDate(workDate.ToString("yyyy/MM/dd"))

        Next j
        Array.Reverse(DateArray)

        ' tday1 is the newest date visited and tday2 the oldest, so the label runs from newest to
        ' oldest; year mode shows years only.
        Dim tday1 As Date = CDate(IIf(DayYearFlag3 = 0,
                                   CurDate.AddDays(-1),
                                   CurDate.AddYears(-1)))
        Dim tday2 As Date = CDate(IIf(DayYearFlag3 = 0,
                                   CurDate.AddDays(-intNisu3),
                                   CurDate.AddYears(-intNensu3)))

        If DayYearFlag3 = 0 Then
            Form1.Label3.Text = "表示範囲（" & tday1.ToString("yyyy/MM/dd") _
                           & "～" & tday2.ToString("yyyy/MM/dd") & "）"

        Else
            Form1.Label3.Text = "表示範囲（" & tday1.ToString("yyyy") _
                          & "～" & tday2.ToString("yyyy") & "）"
        End If

        Dim objDarkMode = New DarkMode
        ' Dark-mode colouring is applied to the composed buffer before it is copied into the
        ' visible box.
        objDarkMode.DarkMode_RichTextBox_Sub_1(DarkMode, RTFArea)

        Form1.RichTextBox1.Clear()

        AppendToRTBSub(Form1.RichTextBox1, RTFArea)
        ' A trailing line feed left by the last appended block is overwritten with a null
        ' character, so the list does not end on an empty line.
        If Form1.RichTextBox1.Text.EndsWith(vbLf) Then
            Form1.RichTextBox1.Select(Form1.RichTextBox1.TextLength - 1, 1)
            Form1.RichTextBox1.SelectedText = Chr(0)
        End If

        ' Indents are zeroed over the whole text so no paragraph keeps margins carried in by the
        ' appended fragments.
        Form1.RichTextBox1.SelectAll()
        Form1.RichTextBox1.SelectionIndent = 0
        Form1.RichTextBox1.SelectionRightIndent = 0

        RtfTopics3.Dispose()
        For i = 0 To RtfBuffer3.GetUpperBound(0)
            RtfBuffer3(i).Dispose()
        Next i
        RTFTopics1.Dispose()
        RTFBody1.Dispose()
        RTFArea.Dispose()

        ' The toolbar button for the mode already shown is disabled: day mode enables only
        ' tsYear8, and year mode enables only tsDay8.
        Form1.tsDay8.Enabled = CBool(IIf(DayYearFlag3 = 0, False, True))
        Form1.tsYear8.Enabled = Not Form1.tsDay8.Enabled
        ' posiFlag3 = 1 puts the caret at the end and any other value puts it at the start;
        ' ScrollToCaret then brings that position into view.
        Form1.RichTextBox1.Select(CInt(IIf(posiFlag3 = 1, Form1.RichTextBox1.TextLength, 0)), 0)
        Form1.RichTextBox1.Focus()
        Form1.RichTextBox1.ScrollToCaret()

        ' Only the RTF, plain text and bitmap captured earlier are restored, and the clipboard is
        ' emptied even when nothing was saved; passing True to SetDataObject keeps the data after
        ' the application exits.
        Clipboard.Clear()
        Dim objClip As DataObject = New DataObject
        If String.IsNullOrEmpty(ClipWork) = False Then
            objClip.SetData(DataFormats.Rtf, ClipWork)
        End If
        If String.IsNullOrEmpty(ClipTxt) = False Then
            objClip.SetData(DataFormats.Text, ClipTxt)
        End If
        If ClipImg IsNot Nothing Then
            objClip.SetData(DataFormats.Bitmap, ClipImg)
        End If
        Clipboard.SetDataObject(objClip, True)

        Finally
        ' Runs even when the rebuild throws, so the guard is always released and the handlers
        ' always come back.
        ListRunFlag = False

        AddHandler Form1.RichTextBox1.SelectionChanged, AddressOf Form1.RichTextBox1_SelectionChanged
        AddHandler Form1.RichTextBox1.VScroll, AddressOf Form1.RichTextBox1_VScroll
        End Try

        ' Pending messages are processed before the panel behind the list is repainted.
        Application.DoEvents()
        Form1.ListBasePanel.Invalidate()

    End Sub

    ''' <summary>
    ''' Builds one look-back entry. It creates a coloured header line with icons for existing image,
    ''' video and file-link data. When diary data exists for the date, it adds the topics and body
    ''' chosen by DispPage3 and styled by ListCond3, appending everything to RTFArea.
    ''' </summary>
    Private Sub DiaryHensyuSub(ByRef ymdw As Date)

        Dim RTBwork1 As New RichTextBox

        RTBwork1.Text = "◆ " & ymdw.ToString("yyyy/MM/dd") &
                        " (" & ymdw.ToString("ddd") & ") "

        ' Any failure while checking folders or pasting icons is swallowed, and the header keeps
        ' whatever icons were pasted before the failure.
        Try

            ' Each check keys on the date as yyyyMMdd: a folder under ImageFolder, a folder under
            ' VideoInfoFolderPath and a .txt file in FileLinkFolder, with matching icons added in
            ' that order.
            If System.IO.Directory.Exists(ImageFolder & ymdw.ToString("yyyyMMdd") & "\") Then
                ' The resource bitmap is copied, and both the resource and the copy are disposed
                ' when the Using block ends.
                Using resBmp As Bitmap = My.Resources.Camera6, copyBmp As New Bitmap(resBmp)
                    IconPasteSub(copyBmp, RTBwork1)
                End Using
            End If
            If System.IO.Directory.Exists(VideoInfoFolderPath & ymdw.ToString("yyyyMMdd")) Then
                Using resBmp As Bitmap = My.Resources.Video1, copyBmp As New Bitmap(resBmp)
                    IconPasteSub(copyBmp, RTBwork1)
                End Using
            End If
            If System.IO.File.Exists(FileLinkFolder & ymdw.ToString("yyyyMMdd") & ".txt") Then
                Using resBmp As Bitmap = My.Resources.FileLink, copyBmp As New Bitmap(resBmp)
                    IconPasteSub(copyBmp, RTBwork1)
                End Using
            End If

        Catch ex As Exception
        End Try

        ' The font and the weekend colours cover the whole header, icons included; 土 and 日 match
        ' only when the current culture gives Japanese abbreviated day names.
        RTBwork1.SelectAll()
        RTBwork1.SelectionFont = New Font(fontName3,
                                          CSng(fontSize3),
                                          fontStyle3)

        Select Case ymdw.ToString("ddd")
            Case "土"
                RTBwork1.SelectionColor = CType(IIf(DarkMode,
                                                    Color.Aqua,
                                                    Color.Blue), Color)
            Case "日"
                RTBwork1.SelectionColor = Color.Red
        End Select

        RTBwork1.SelectAll()
        RTBSpaceBeforeSetSub(RTBwork1, 120)

        AppendToRTBSub(RTFArea, RTBwork1)

        RTBwork1.Dispose()

        ' DiarySplit fills TopicsArray with page titles; the separators below pair page buffer i
        ' with TopicsArray(i - 1).
        Dim TopicsArray(6) As String
        RTFTopics1.Clear()
        RTFBody1.Clear()

        ' A date without diary data is listed with its header only.
        If DiaryDataCheck(ymdw.ToString("yyyyMMdd")) = True Then

            ' DispPage3 = 0 shows only the currently selected page; any other value joins every
            ' non-empty page.
            If DispPage3 = 0 Then
                Try

                    Using RTFRead1 As New RichTextBox
                        Dim DiaryReadWrite1 As New DiaryReadWrite

                        ' The date is not passed to the load, which reads from whatever rtfFile
                        ' and datFile hold at this point.
                        DiaryReadWrite1.diaryLoad(RTFRead1, rtfFile, datFile)

                        DiaryReadWrite1.DiarySplit(RTFRead1, RtfTopics3, RtfBuffer3, fontName1, fontSize1, TopicsArray, TabSu)

                        DeleteEndLfSub(RtfTopics3)

                        ' pageOrder(currTab2) is used as a 1-based page number, so a value of 3
                        ' selects RtfBuffer3(2).
                        DeleteEndLfSub(RtfBuffer3(CInt(pageOrder(currTab2)) - 1))

                    End Using

                    ' Topics are listed only when currTab2 is 0.
                    Select Case currTab2
                        Case 0
                            RTFTopics1.Rtf = RtfTopics3.Rtf
                        Case Else
                            RTFTopics1.Text = ""
                    End Select

                    RTFBody1.Rtf =
                        RtfBuffer3(CInt(pageOrder(currTab2)) - 1).Rtf

                Catch ex As Exception
                    ' On failure an error text becomes the body, so the entry is still listed and
                    ' shows the message.
                    RTFTopics1.Text = ""
                    RTFBody1.Text = ".....読み込みが失敗しました"
                End Try

            Else
                Try

                    Using RTFRead1 As New RichTextBox
                        Dim DiaryReadWrite1 As New DiaryReadWrite

                        DiaryReadWrite1.diaryLoad(RTFRead1, rtfFile, datFile)

                        DiaryReadWrite1.DiarySplit(RTFRead1, RtfTopics3, RtfBuffer3, fontName1, fontSize1, TopicsArray, TabSu)

                        DeleteEndLfSub(RtfTopics3)

                        For i As Integer = 0 To RtfBuffer3.GetUpperBound(0)
                            DeleteEndLfSub(RtfBuffer3(i))
                        Next i
                    End Using

                    RTFTopics1.Rtf = RtfTopics3.Rtf

                    ' Page 0 is appended as it stands, and each later non-empty page i gets a
                    ' ---title--- line first; for example, page 2 is headed by TopicsArray(1).
                    For i As Integer = 0 To RtfBuffer3.GetUpperBound(0)
                        If RtfBuffer3(i).Text <> "" Then
                            If i > 0 Then
                                RTFBody1.AppendText("---" & TopicsArray(i - 1) & "---" & vbCrLf)
                            End If
                            AppendToRTBSub(RTFBody1, RtfBuffer3(i))
                        End If
                    Next i

                    ' Removes the line feed left after the last appended page.
                    DeleteEndLfSub(RTFBody1)

                Catch ex As Exception
                    RTFTopics1.Text = ""
                    RTFBody1.Text = ".....読み込みが失敗しました 2"
                End Try

            End If

            ' Styling runs only when something was loaded; a failed read still passes this check
            ' because its message is in the body.
            If RTFTopics1.Text <> "" Or RTFBody1.Text <> "" Then

                ' ListCond3 picks the style: 1 numbers the body and removes line feeds, 2 sets
                ' both parts to the list font, 3 does both, 0 keeps the entry as loaded, and any
                ' other value reduces the entry to one line.
                Select Case ListCond3

                    Case 1
                        RTFBody1.SelectAll()
                        setBulletNumberingSub(RTFBody1, 0, 1)
                        RTFBody1.Select(0, 0)
                        DeleteAllLfSub(RTFTopics1)
                        DeleteAllLfSub(RTFBody1)

                    Case 2
                        RTFTopics1.SelectAll()
                        RTFTopics1.SelectionFont = New Font(fontName3,
                                                            CSng(fontSize3))
                        RTFTopics1.Select(0, 0)
                        RTFBody1.SelectAll()
                        RTFBody1.SelectionFont = New Font(fontName3,
                                                          CSng(fontSize3))
                        RTFBody1.Select(0, 0)

                    Case 3
                        RTFBody1.SelectAll()
                        setBulletNumberingSub(RTFBody1, 0, 1)
                        RTFBody1.Select(0, 0)
                        DeleteAllLfSub(RTFTopics1)
                        DeleteAllLfSub(RTFBody1)

                        RTFTopics1.SelectAll()
                        RTFTopics1.SelectionFont = New Font(fontName3,
                                                            CSng(fontSize3))
                        RTFTopics1.Select(0, 0)
                        RTFBody1.SelectAll()
                        RTFBody1.SelectionFont = New Font(fontName3,
                                                          CSng(fontSize3))
                        RTFBody1.Select(0, 0)

                    Case 0

                    Case Else

                        ' In one-line style the topics alone are shown when they exist. Otherwise
                        ' the body is flattened and shortened with an ellipsis to the width of
                        ' RichTextBox1 less 20 scaled by perDpiX.
                        If RTFTopics1.Text <> "" Then
                            RTFBody1.Clear()
                            RTFTopics1.SelectAll()
                            RTFTopics1.SelectionFont = New Font(fontName3,
                                                                CSng(fontSize3))
                        Else
                            ' Assigning Text drops the body's RTF formatting, which is why the
                            ' font is set again below.
                            RTFBody1.Text = RTFBody1.Text.Replace(vbLf, "")
                            RTFBody1.Text =
                                 New AutoEllipsis(
                                     RTFBody1.Text,
                                     New Font(fontName3, CSng(fontSize3)),
                                     CInt(Form1.RichTextBox1.Width - (20 * perDpiX)), Form1).AutoEllipsisPro

                            RTFBody1.SelectAll()
                            RTFBody1.SelectionFont = New Font(fontName3,
                                                              CSng(fontSize3))
                            RTFBody1.Select(0, 0)
                        End If

                End Select

                If RTFTopics1.Text <> "" Then
                    dySpacingAndLineSpacingResetSub(RTFTopics1)
                    AppendToRTBSub(RTFArea, RTFTopics1)
                End If

                If RTFBody1.Text <> "" Then
                    dySpacingAndLineSpacingResetSub(RTFBody1)
                    AppendToRTBSub(RTFArea, RTFBody1)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Appends an icon to the end of RTBwork1 by way of the clipboard. The icon is first drawn over
    ''' a bitmap filled with RichTextBox1's background colour, so its transparent pixels take that
    ''' colour. Because the clipboard is overwritten, the look-back routine saves and restores it,
    ''' and when ClipBoardClear is True the clipboard is also emptied after each paste.
    ''' </summary>
    Private Sub IconPasteSub(ByVal orgBmp As Bitmap,
                             ByRef RTBwork1 As RichTextBox)

        Dim workBmp As New Bitmap(orgBmp.Width, orgBmp.Height)

        Using g As Graphics = Graphics.FromImage(workBmp)
            g.Clear(Form1.RichTextBox1.BackColor)

            g.DrawImage(orgBmp, 0, 0)
        End Using

        Clipboard.SetImage(workBmp)
        workBmp.Dispose()

        Dim fmt As DataFormats.Format =
            DataFormats.GetFormat(DataFormats.Bitmap)
        ' Nothing is pasted when the box will not accept bitmap data.
        If RTBwork1.CanPaste(fmt) = True Then

            ' Collapsing the selection at the end makes the paste append instead of replacing
            ' text.
            RTBwork1.Select(RTBwork1.Text.Length, 0)

            RTBwork1.Paste()

            If ClipBoardClear = True Then Clipboard.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the schedule for the next intNisu7 days. For each day it fills the day's slot and
    ''' then appends that slot to RTFArea, which is copied into RichTextBox3 at the end;
    ''' YoteihyoRunFlag blocks reentrant calls.
    ''' </summary>
    Public Sub YoteihyoEditAndDispSub()

        If YoteihyoRunFlag = True Then Exit Sub
        YoteihyoRunFlag = True

        RtfTopics3 = New RichTextBox
        For i As Integer = 0 To RtfBuffer3.GetUpperBound(0)
            RtfBuffer3(i) = New RichTextBox
        Next i
        RTFTopics1 = New RichTextBox
        RTFBody1 = New RichTextBox
        RTFArea = New RichTextBox

        ' The 30 slots are created only on the first call, which is detected through slot 0, and
        ' every call empties them.
        If RTFTopicsArray(0) Is Nothing Then
            For i As Integer = 0 To RTFTopicsArray.GetUpperBound(0)
                RTFTopicsArray(i) = New RichTextBox
                RTFBodyArray(i) = New RichTextBox
            Next i
        End If
        For i As Integer = 0 To RTFTopicsArray.GetUpperBound(0)
            RTFTopicsArray(i).Text = ""
            RTFBodyArray(i).Text = ""
        Next i

        ' The range runs from tomorrow to intNisu7 days ahead, and the label shows the year on the
        ' first date only.
        Dim tday1 As Date = CurDate.AddDays(1)
        Dim tday2 As Date = CurDate.AddDays(intNisu7)

        Form1.Label2.Text = "表示範囲（" & tday1.ToString("yyyy/M/d") _
                       & "～" & tday2.ToString("M/d") & "）"

        ' The read fills slot i-1 before the edit step reads that slot, so the two calls must stay
        ' in this order.
        For i As Integer = 1 To intNisu7
            YoteihyoReadSub(CurDate.AddDays(i), i - 1)
            YoteihyoHensyuSub(CurDate.AddDays(i), i - 1)
        Next i

        Form1.RichTextBox3.Clear()
        ' When anything was listed, the final character is replaced with a null character.
        If RTFArea.TextLength > 0 Then
            AppendToRTBSub(Form1.RichTextBox3, RTFArea)

            Form1.RichTextBox3.SelectionStart =
                Form1.RichTextBox3.TextLength - 1
            Form1.RichTextBox3.SelectionLength = 1
            Form1.RichTextBox3.SelectedText = Chr(0)
        End If

        Dim objDarkMode = New DarkMode
        ' Here dark mode is applied to the visible box after the copy, not to the buffer.
        objDarkMode.DarkMode_RichTextBox_Sub_1(DarkMode, Form1.RichTextBox3)

        RtfTopics3.Dispose()
        For i As Integer = 0 To RtfBuffer3.GetUpperBound(0)
            RtfBuffer3(i).Dispose()
        Next i
        RTFTopics1.Dispose()
        RTFBody1.Dispose()
        RTFArea.Dispose()

        ' Indents are zeroed over the whole text, and the caret then goes back to the start.
        Form1.RichTextBox3.SelectAll()
        Form1.RichTextBox3.SelectionIndent = 0
        Form1.RichTextBox3.SelectionRightIndent = 0
        Form1.RichTextBox3.SelectionLength = 0

        Form1.RichTextBox3.Focus()
        Form1.RichTextBox3.SelectionStart = 0

        YoteihyoRunFlag = False

        Application.DoEvents()
        Form1.YoteihyoBasePanel.Invalidate()

    End Sub

    ''' <summary>
    ''' Loads the entry for ymdw and stores the current page's topics and body in slot Idx, choosing
    ''' the page as the one-page look-back list does. A day without data, or a part that is blank
    ''' after trimming, leaves its slot empty as the caller cleared it, while a failed read stores
    ''' the error message as the body.
    ''' </summary>
    Private Sub YoteihyoReadSub(ByRef ymdw As Date,
                                ByVal Idx As Integer)

        If DiaryDataCheck(ymdw.ToString("yyyyMMdd")) = False Then

        Else

            Try

                Using RTFRead1 As New RichTextBox
                    Dim DiaryReadWrite1 As New DiaryReadWrite
                    DiaryReadWrite1.diaryLoad(RTFRead1, rtfFile, datFile)

                    Dim TopicsArray(6) As String

                    DiaryReadWrite1.DiarySplit(RTFRead1, RtfTopics3, RtfBuffer3, fontName1, fontSize1, TopicsArray, TabSu)

                    DeleteEndLfSub(RtfTopics3)

                    DeleteEndLfSub(RtfBuffer3(CInt(pageOrder(currTab2)) - 1))

                End Using

                Select Case currTab2
                    Case 0
                        RTFTopics1.Rtf = RtfTopics3.Rtf

                    Case Else
                        RTFTopics1.Text = ""
                End Select

                RTFBody1.Rtf =
                    RtfBuffer3(CInt(pageOrder(currTab2)) - 1).Rtf

            Catch ex As Exception
                RTFTopics1.Text = ""
                RTFBody1.Text = ".....読み込みが失敗しました"
            End Try

            If RTFTopics1.Text.Trim <> "" Then
                RTFTopicsArray(Idx).Rtf = RTFTopics1.Rtf
            End If
            If RTFBody1.Text.Trim <> "" Then
                RTFBodyArray(Idx).Rtf = RTFBody1.Rtf
            End If

        End If
    End Sub

    ''' <summary>
    ''' Appends one schedule day to RTFArea. The header is added when HyojiFlag7 is False or the
    ''' slot has content, so HyojiFlag7 = True hides days with nothing stored; the slot's topics and
    ''' body follow when they are not blank.
    ''' </summary>
    Public Sub YoteihyoHensyuSub(ByRef ymdw As Date,
                                 ByVal Idx As Integer)

        If HyojiFlag7 = False _
            OrElse RTFTopicsArray(Idx).Text <> "" _
            OrElse RTFBodyArray(Idx).Text <> "" Then

            Dim RTBwork1 As New RichTextBox

            RTBwork1.Text = "◆ " & ymdw.ToString("yyyy/M/d") & " (" & ymdw.ToString("ddd") & ")"

            RTBwork1.SelectAll()
            RTBwork1.SelectionFont = New Font(fontName7,
                                              CSng(fontSize7),
                                              Drawing.FontStyle.Italic)

            ' Weekday headers are forced to white in dark mode, and Saturday and Sunday get the
            ' same colours as in the look-back list.
            Select Case ymdw.ToString("ddd")
                Case "土"
                    RTBwork1.SelectionColor = CType(IIf(DarkMode,
                                                        Color.Aqua,
                                                        Color.Blue), Color)
                Case "日"
                    RTBwork1.SelectionColor = Color.Red
                Case Else
                    If DarkMode Then RTBwork1.SelectionColor = Color.White
            End Select

            AppendToRTBSub(RTFArea, RTBwork1)

            RTBwork1.Dispose()

        End If

        If RTFTopicsArray(Idx).Text.Trim <> "" Then
            dySpacingAndLineSpacingResetSub(RTFTopicsArray(Idx))
            AppendToRTBSub(RTFArea, RTFTopicsArray(Idx))
        End If

        If RTFBodyArray(Idx).Text.Trim <> "" Then
            dySpacingAndLineSpacingResetSub(RTFBodyArray(Idx))
            AppendToRTBSub(RTFArea, RTFBodyArray(Idx))
        End If

    End Sub

End Module

End Namespace
