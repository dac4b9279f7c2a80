Imports System.IO
Imports System.Reflection
Imports Xunit
Imports LandeTo.NX

' Small helpers of the photo parts' tests (001, 003, 007, 018, 023).
Public NotInheritable Class PhotoKit
    ' A plain picture of one colour saved as JPEG (returns the path) or kept in memory.
    Public Shared Function Picture(w As Integer, h As Integer, c As Color, Optional file As String = Nothing) As Image
        Dim bmp As New Bitmap(w, h)
        Using g = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        If file IsNot Nothing Then
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            bmp.Save(file, Imaging.ImageFormat.Jpeg)
        End If
        Return bmp
    End Function

    ' Puts a camera's EXIF segment into a JPEG file (big-endian, made by exiftool): Model "EOS 5D",
    ' DateTimeOriginal 2024:04:06 10:20:30, ExposureTime 1/125, ISO 200.
    Public Shared Sub AddExif(file As String)
        Dim jpg = IO.File.ReadAllBytes(file)
        IO.File.WriteAllBytes(file, jpg.Take(2).Concat(Convert.FromBase64String(
            "/+EA7EV4aWYAAE1NACoAAAAIAAYBEAACAAAABwAAAFYBGgAFAAAAAQAAAF4BGwAFAAAAAQAAAGYBKAADAAAAAQACAAACEwADAAAAAQABAACHaQAEAAAAAQAAAG4AAAAARU9TIDVEAAAAAAABAAAAAQAAAAEAAAABAAeCmgAFAAAAAQAAAMiIJwADAAAAAQDIAACQAAAHAAAABDAyMzKQAwACAAAAFAAAANCRAQAHAAAABAECAwCgAAAHAAAABDAxMDCgAQADAAAAAf//AAAAAAAAAAAAAQAAAH0yMDI0OjA0OjA2IDEwOjIwOjMwAA==")).Concat(jpg.Skip(2)).ToArray())
    End Sub

    ' Calls a control's protected On<Event> method, so its handlers run as for a real mouse/key event.
    Public Shared Sub Raise(target As Object, onName As String, args As EventArgs)
        Dim t = target.GetType()
        Dim m As MethodInfo = Nothing
        While m Is Nothing AndAlso t IsNot Nothing
            m = t.GetMethod(onName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing)
            t = t.BaseType
        End While
        m.Invoke(target, {args})
    End Sub

    ' A tool strip button click as Windows Forms makes it: the item's Click and its strip's ItemClicked
    ' (Mono's PerformClick raises only the first).
    Public Shared Sub ClickItem(item As ToolStripItem)
        item.PerformClick()
        Raise(item.Owner, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    ' A left click of the mouse in the middle of where the item is drawn on its strip: the strip finds the item there.
    Public Shared Sub ClickWhereDrawn(item As ToolStripItem)
        Dim p = Mouse(item.Bounds.X + item.Width \ 2, item.Bounds.Y + item.Height \ 2)
        For Each ev In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            Raise(item.Owner, ev, p)
        Next
    End Sub

    Public Shared Function Mouse(x As Integer, y As Integer, Optional delta As Integer = 0) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, delta)
    End Function

    ' Presses OK in the next print dialog (Mono's own "Print" dialog form).
    Public Shared Sub AnswerPrintDialog()
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.Visible AndAlso f.Text = "Print" AndAlso f.AcceptButton IsNot Nothing Then
                                        tm.Stop()
                                        CType(f.AcceptButton, Button).PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ' PDF files the cups-pdf printer has written for this user.
    Public Shared Function PdfFiles() As String()
        Dim dir = "/var/spool/cups-pdf/" & Environment.UserName
        Return If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf"), New String() {})
    End Function
End Class

' 018: printing one photo (or a screen image) with its date, comment and EXIF line.
Public Class LandeToTests
    <Fact>
    Public Sub PrintsOnePhotoWithDateAndCommentToThePdfPrinter()
        NewRoot()
        Dim before = PhotoKit.PdfFiles().Length
        Dim label2 As String = Nothing
        OnShown(Of frmSinglePrint)(Sub(f)
                                       label2 = f.Label2.Text
                                       f.CheckBox1.Checked = True
                                       f.CheckBox2.Checked = True
                                       f.RadioButton3.Checked = True
                                       PhotoKit.AnswerPrintDialog()
                                       f.PrintBtn.PerformClick()
                                   End Sub)
        Dim frm As New frmSinglePrint With {.cmdImgTypePro = 0, .cmdImageDataPro = PhotoKit.Picture(640, 480, Color.SteelBlue),
                                            .cmdCommentDataPro = "家族で" & vbTab & "花見", .cmdDatePro = #4/6/2024#}
        frm.ShowDialog()
        frm.Dispose()

        Assert.Null(Failure)
        Assert.Equal("家族で 花見", label2)                 'a tab in the comment prints as a space
        Dim sw = Stopwatch.StartNew()
        While PhotoKit.PdfFiles().Length = before AndAlso sw.ElapsedMilliseconds < 60000
            Threading.Thread.Sleep(500)
        End While
        Assert.Equal(before + 1, PhotoKit.PdfFiles().Length)
        Assert.Equal("メイリオ", GetSetting("LandeTo.NX", "print", "FontName"))
    End Sub

    <Fact>
    Public Sub AScreenImageIsPrintedWithoutTheTextGroup()
        NewRoot()
        Dim textGroup As Boolean = True
        OnShown(Of frmSinglePrint)(Sub(f) textGroup = f.GroupBox2.Visible)
        Dim frm As New frmSinglePrint With {.cmdImgTypePro = 1, .cmdImageDataPro = PhotoKit.Picture(300, 200, Color.White)}
        frm.ShowDialog()
        frm.Dispose()
        Assert.Null(Failure)
        Assert.False(textGroup)
    End Sub
End Class
