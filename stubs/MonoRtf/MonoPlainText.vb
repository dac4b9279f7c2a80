' Stand-in: what Windows' RichTextBox writes as plain text and Mono 6.8's lacks. On Windows
' SaveFile(..., PlainText) writes the text in the system's ANSI code page (Shift_JIS, CP932, on a
' Japanese Windows, as the program's other text files are) with CRLF line ends; Mono writes ASCII,
' every Japanese character a "?", with LF, and a line end at each wrap of a long line. The text is
' written as Windows writes it, in the ANSI code page of the running culture (CP932 under ja_JP).
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoPlainText
    Private done As Boolean = False

    Public Sub PlainTextFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoPlainText")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(RichTextBox), "SaveFile", {GetType(IO.Stream), GetType(RichTextBoxStreamType)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoPlainText).GetMethod("SaveFilePrefix")))
    End Sub

    ' False: the text is written here and Mono's own writing is skipped (other types go on to it).
    Public Function SaveFilePrefix(ByVal __instance As RichTextBox, ByVal data As IO.Stream, ByVal fileType As RichTextBoxStreamType) As Boolean
        If fileType <> RichTextBoxStreamType.PlainText Then Return True
        Dim t As String = __instance.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, vbCrLf)
        Dim b() As Byte = Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage).GetBytes(t)
        data.Write(b, 0, b.Length)
        Return False
    End Function
End Module
