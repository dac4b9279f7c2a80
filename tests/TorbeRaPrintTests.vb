Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit
Imports TorbeRaPrint.NX

' TorbeRaPrint.NX: printing the diary book (M23) from the main window's mnPrintSub (New frmPrint, Dispose).
Public Class TorbeRaPrintTests
    ' One day as the main window saves it: the topics line and the first page, in yyyyMM\yyyyMMdd.rtf.
    Private Sub WriteDay(root As String, d As Date, topics As String, body As String)
        ' Uses the same folder and file layout that ReadDiary in the external tests loads.
        Dim folder = root & d.ToString("yyyyMM") & "\"
        Directory.CreateDirectory(folder)
        Using rtb As New RichTextBox With {.Text = "Topics:" & topics & vbLf & body}
            Call New TRZR_ClassLibrary.DiaryReadWrite().diarySave(rtb, 0, folder & d.ToString("yyyyMMdd") & ".rtf", "")
        End Using
    End Sub

    ' Ticks the first photo in 016's photo selection once its thumbnails are loaded, and presses OK.
    Private Sub ChooseFirstPhoto()
        ' The selection window blocks the caller, so the check runs from a WinForms Timer, whose
        ' Tick is raised on the UI thread while a modal loop runs. It polls every 100 ms and waits
        ' until closeBtn is enabled. It stops the timer first, so no later tick acts while OK
        ' closes the window.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    Dim sel = TryCast(f, JaldaZa.NX.frmPrintPhotoSelect)
                                    If sel IsNot Nothing AndAlso sel.Visible AndAlso sel.closeBtn.Enabled Then
                                        tm.Stop()
                                        sel.Panel1.Controls.OfType(Of CheckBox)().First().Checked = True
                                        sel.OkBtn.PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ' The text of a PDF (Ghostscript, which cups-pdf brings).
    Friend Shared Function PdfText(file As String) As String
        ' txtwrite writes the PDF's text to stdout ("-"). Stdout is read to the end before
        ' WaitForExit, because waiting first could block once the pipe buffer fills.
        Dim psi As New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- """ & file & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            Dim s = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return s
        End Using
    End Function

    <Fact>
    Public Sub PrintsThreeDaysAndTheChosenPhotoToThePdfPrinter()
        Dim root = NewRoot()
        Dim days = {"Walked in the park", "Read at the library", "Cooked curry for dinner"}
        For i As Integer = 0 To 2
            ' This writes 2024/05/01 to 05/03 with topics Topic A, B and C, since Chr(65) is A.
            WriteDay(root, #5/1/2024#.AddDays(i), "Topic " & Chr(65 + i), days(i))
        Next
        ' The photo goes with the middle day, 20240502, and the Shift_JIS comment file maps p1.jpg
        ' to its comment.
        PhotoKit.Picture(320, 240, Color.SteelBlue, root.Replace("\", "/") & "IMAGE/20240502/p1.jpg")
        File.WriteAllText(root & "IMAGE\20240502\20240502.txt", "[記念写真コメント]" & vbCrLf & "p1.jpg=Cherry blossoms" & vbCrLf,
                          Text.Encoding.GetEncoding("shift_jis"))
        ' The existing PDFs are recorded so the one this print adds can be singled out.
        Dim before = PhotoKit.PdfFiles()
        Dim chosen As String = Nothing, book As RichTextBox = Nothing
        OnShown(Of frmPrint)(Sub(f)
                                 f.DateTimePicker1.Value = #5/1/2024#
                                 f.DateTimePicker2.Value = #5/3/2024#
                                 f.CheckBox2.Checked = True                 '印刷日
                                 ' The timer is started before PhotoBtn, because that click only
                                 ' returns once the selection window closes.
                                 ChooseFirstPhoto()
                                 f.PhotoBtn.PerformClick()
                                 chosen = f.Label4.Text
                                 PhotoKit.AnswerPrintDialog()
                                 f.PrintBtn.PerformClick()
                                 ' printRtb is private, so reflection reads the book text that
                                 ' frmPrint built.
                                 book = CType(GetType(frmPrint).GetField("printRtb", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), RichTextBox)
                             End Sub)
        Dim frmPrint As New frmPrint
        frmPrint.Dispose()

        Assert.Null(Failure)
        Assert.Equal("1枚の写真を選択しました", chosen)
        Assert.Contains(vbLf & "Topics:Topic A" & vbLf & "Walked in the park", book.Text)        'the topics on its own line, the page right below
        Dim sw = Stopwatch.StartNew()
        ' Checks every half second, for up to 60 seconds, for a PDF that was not there before.
        ' Single then fails if none or more than one appeared.
        While PhotoKit.PdfFiles().Length = before.Length AndAlso sw.ElapsedMilliseconds < 60000
            Threading.Thread.Sleep(500)
        End While
        Dim pdf = PhotoKit.PdfFiles().Except(before).Single()
        Threading.Thread.Sleep(1000)
        Dim printed = PdfText(pdf)
        For i As Integer = 0 To 2                               '(digits do not come back from the PDF text)
            Assert.Contains(days(i), printed)
            Assert.Contains("Topics:Topic " & Chr(65 + i), printed)
        Next
        Assert.Contains("Cherry blossoms", printed)                'the photo page with its comment
        ' There are four pages, three days and one photo page, each with the footer and a
        ' one-digit page number.
        Assert.Equal(4, Regex.Matches(printed, "Diary\.NX +- \d -").Count)        'footer and page number inside each page
        ' With CheckBox2 ticked, today's date must appear once on each of the four pages.
        Assert.Equal(4, Regex.Matches(printed, Today.ToString("yyyy/MM/dd")).Count)   'print date at the header's right
    End Sub

    <Fact>
    Public Sub ARangeWithoutDiaryPrintsNothing()
        Dim root = NewRoot()
        ' The only diary day, 5/10, lies outside 5/1 to 5/3, so the message must appear and the
        ' PDF count must stay the same.
        WriteDay(root, #5/10/2024#, "Later", "Outside the range")
        Dim before = PhotoKit.PdfFiles().Length
        OnShown(Of frmPrint)(Sub(f)
                                 f.DateTimePicker1.Value = #5/1/2024#
                                 f.DateTimePicker2.Value = #5/3/2024#
                                 f.PrintBtn.PerformClick()
                             End Sub)
        Dim frmPrint As New frmPrint
        frmPrint.Dispose()

        Assert.Null(Failure)
        Assert.Contains("指定した範囲に日記は存在しませんでした", Messages)
        Assert.Equal(before, PhotoKit.PdfFiles().Length)
    End Sub
End Class
