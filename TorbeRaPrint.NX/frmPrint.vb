Imports System.Drawing.Printing

''' <summary>
''' 日記帳の印刷：期間内の日記（見出し・選んだページ）を日付順に、各日の後にその日の選んだ写真を１枚１ページで印刷する。
''' 呼び出し元は New して Dispose するだけなので、New の中で表示する
''' </summary>
Public Class frmPrint
    Dim printRtb As Users.RichTextBoxCls2               '印刷する日記（全日分）
    ''' <summary>
    ''' dayStart, dayEnd and dayPhotos hold one entry per day that has a diary, at the same index;
    ''' dayEnd marks where that day's text stops in printRtb.
    ''' </summary>
    Dim dayStart As New List(Of Integer)                '各日の始まりの文字位置
    Dim dayEnd As New List(Of Integer)                  '各日の終わりの文字位置
    Dim dayPhotos As New List(Of List(Of Integer))      '各日の印刷する写真（写真の選択の番号）
    ''' <summary>
    ''' Print progress is reset in BeginPrint; photoIdx -1 means the day's diary text is still
    ''' printing, and 0 or more is the next index into that day's photos.
    ''' </summary>
    Dim printPosition As Integer, pageCtr As Integer, dayIdx As Integer, photoIdx As Integer

    Public Sub New()
        InitializeComponent()
        ' New returns only after the dialog has closed.
        ShowDialog()
    End Sub

    Private Sub frmPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call CommonInitializeSub(Me)
        Call New TALNOREL_ClassLibrary.DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = Today

        CheckedListBox1.Items.Add("トピックス／本文", True)
        ' Item i shows page pageOrder(i) under tabName(pageOrder(i)-2), since tabName(0) names
        ' page 2, and is printed from RtfBuffer(pageOrder(i)-1), so the list must keep pageOrder's
        ' order.
        For i As Integer = 1 To tab2PageSu - 1
            CheckedListBox1.Items.Add(tabName(CInt(pageOrder(i)) - 2), True)
        Next

        '写真の選択（JaldaZa.NX frmPrintPhotoSelect）は fmPrint の期間と JaldaZa.NX の共通変数を使い、選択を ImageCheck ほかに残す
        Call JaldaZa.NX.Module1.CommonInitializeSub(Me)
        ' The photo selection form reads the period from this form through fmPrint; ImageCheck
        ' starts as Nothing, so no photo is printed until one is chosen.
        JaldaZa.NX.Module1.fmPrint = Me
        JaldaZa.NX.Module1.ImageCheck = Nothing
    End Sub

    Private Sub PhotoBtn_Click(sender As Object, e As EventArgs) Handles PhotoBtn.Click
        Using frm As New JaldaZa.NX.frmPrintPhotoSelect
            frm.ShowDialog(Me)
        End Using
        Label4.Text = IIf(JaldaZa.NX.Module1.ImageCheck IsNot Nothing AndAlso JaldaZa.NX.Module1.ImageKensu > 0, JaldaZa.NX.Module1.ImageKensu & "枚の写真を選択しました", "")
    End Sub

    Private Sub PreviewBtn_Click(sender As Object, e As EventArgs) Handles PreviewBtn.Click
        If DiaryPrintReadyFunction() = False Then Exit Sub
        Using printPre As New PrintPreviewDialog
            printPre.Document = PrintDocument1
            printPre.StartPosition = FormStartPosition.CenterScreen
            printPre.ShowDialog(Me)
        End Using
    End Sub

    Private Sub PrintBtn_Click(sender As Object, e As EventArgs) Handles PrintBtn.Click
        If DiaryPrintReadyFunction() = False Then Exit Sub
        Using PrintDialog1 As New PrintDialog
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.UseEXDialog = True
            If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
                ' プレビューが文書に残した PrintController（Mono）ではなくプリンターへ出力する
                PrintDocument1.PrintController = New StandardPrintController
                PrintDocument1.Print()
            End If
        End Using
    End Sub

    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 期間内の日記を日付順に printRtb へ集め、その日の選んだ写真を dayPhotos に揃える。日記が１日もなければ知らせて False
    ''' </summary>
    Private Function DiaryPrintReadyFunction() As Boolean
        printRtb = New Users.RichTextBoxCls2
        dayStart.Clear()
        dayEnd.Clear()
        dayPhotos.Clear()
        Dim curDate As Date = DateTimePicker1.Value.Date
        While curDate <= DateTimePicker2.Value.Date
            If DiaryDataCheck(curDate.ToString("yyyyMMdd")) = True Then
                Using rtb As New RichTextBox
                    Dim drw As New DiaryReadWrite
                    drw.diaryLoad(rtb, rtfFile, datFile)
                    ' DiarySplit refills the shared RtfTopics and RtfBuffer for this day, and the
                    ' loop below reads them before the next day overwrites them.
                    drw.DiarySplit(rtb, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu)
                End Using
                ' Days are joined by a line feed, so the first day starts at 0 and every later day
                ' one character after the previous dayEnd.
                If printRtb.TextLength > 0 Then printRtb.AppendText(vbLf)
                dayStart.Add(printRtb.TextLength)
                printRtb.AppendText(curDate.ToString("yyyy/MM/dd (ddd)"))
                For i As Integer = 0 To CheckedListBox1.Items.Count - 1
                    If CheckedListBox1.GetItemChecked(i) = False Then Continue For
                    ' Topics, with trailing line feeds trimmed, come only with the first item,
                    ' whose page then follows with no heading line.
                    If i = 0 AndAlso RtfTopics.Text <> "" Then printRtb.AppendText(vbLf & "Topics:" & RtfTopics.Text.TrimEnd(CChar(vbLf)))
                    Dim page As RichTextBox = RtfBuffer(CInt(pageOrder(i)) - 1)
                    If page.Text = "" Then Continue For
                    printRtb.AppendText(vbLf & IIf(i = 0, "", "【" & CheckedListBox1.Items(i) & "】" & vbLf))
                    printRtb.Select(printRtb.TextLength, 0)
                    ' Inserting through SelectedRtf at an empty selection at the end keeps each
                    ' page's formatting, which AppendText of its Text would lose.
                    printRtb.SelectedRtf = page.Rtf
                Next
                dayEnd.Add(printRtb.TextLength)

                Dim photos As New List(Of Integer)
                If JaldaZa.NX.Module1.ImageCheck IsNot Nothing Then
                    For k As Integer = 0 To JaldaZa.NX.Module1.ImageCheck.GetUpperBound(0)
                        ' A photo belongs to the day when it is checked and dated that day; the
                        ' list is added even when empty to keep dayPhotos aligned with dayStart.
                        If JaldaZa.NX.Module1.ImageCheck(k) = True AndAlso JaldaZa.NX.Module1.ImageDate(k).Date = curDate Then photos.Add(k)
                    Next
                End If
                dayPhotos.Add(photos)
            End If
            curDate = curDate.AddDays(1)
        End While

        If dayStart.Count = 0 Then
            MsgBox("指定した範囲に日記は存在しませんでした", MsgBoxStyle.Information, "徒然Diary.NX")
            Return False
        End If
        Return True
    End Function

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        pageCtr = 0
        dayIdx = 0
        photoIdx = -1
        printPosition = dayStart(0)
        printRtb.Header = TextBox1.Text
        printRtb.Footer = "徒然Diary.NX"
        printRtb.PageYesNo = CheckBox1.Checked
        printRtb.TodayYesNo = CheckBox2.Checked
        printRtb.BorberType = 3
    End Sub

    ''' <summary>
    ''' １ページ：日記の続き（その日の終わりまで）か、その日の写真１枚。日記も写真もヘッダー・フッターは printRtb が描く
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        pageCtr += 1
        printRtb.PageNumber = pageCtr
        If photoIdx < 0 Then
            printRtb.FromCharPos = printPosition
            printRtb.ToCharPos = dayEnd(dayIdx)
            ' ToCharPos stops at the day's end, so each day starts on a new page; the returned
            ' position is where the next page continues.
            printPosition = printRtb.Print(e)
            If printPosition >= dayEnd(dayIdx) Then photoIdx = 0
        Else
            Dim k As Integer = dayPhotos(dayIdx)(photoIdx)
            ' With From and To both 0, printRtb draws a page with its header and footer but no
            ' diary text, and the photo is drawn on it.
            printRtb.FromCharPos = 0
            printRtb.ToCharPos = 0
            printRtb.Print(e)
            Dim img As Image = JaldaZa.NX.Module1.ImageSave(k)
            Dim body As Rectangle = e.MarginBounds
            Dim capFont As New Font(printRtb.Font.FontFamily, 10.0!)
            Dim capH As Single = capFont.GetHeight(e.Graphics) * 2
            ' The scale fits either the width or the height left after two caption lines,
            ' whichever is tighter: 4000×3000 in a 600×800 body with a 40 caption gives min(0.15,
            ' 0.253) = 0.15, so the photo is 600×450.
            Dim scale As Single = Math.Min(body.Width / img.Width, (body.Height - capH) / img.Height)
            e.Graphics.DrawImage(img, body.Left + (body.Width - img.Width * scale) / 2, body.Top, img.Width * scale, img.Height * scale)
            ' Tabs in the comment become spaces; the caption sits a quarter of its reserved height
            ' below the photo.
            e.Graphics.DrawString(JaldaZa.NX.Module1.ImageDate(k).ToString("yyyy/MM/dd") & "  " & Replace(JaldaZa.NX.Module1.ImageComment(k), vbTab, " "),
                                  capFont, Brushes.Black, body.Left, body.Top + img.Height * scale + capH / 4)
            capFont.Dispose()
            photoIdx += 1
        End If
        '写真まで終わったら次の日（新しいページから）
        If photoIdx >= dayPhotos(dayIdx).Count Then
            dayIdx += 1
            photoIdx = -1
            If dayIdx < dayStart.Count Then printPosition = dayStart(dayIdx)
        End If
        e.HasMorePages = dayIdx < dayStart.Count
    End Sub
End Class
