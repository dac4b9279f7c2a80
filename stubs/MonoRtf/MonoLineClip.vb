' Stand-in: what Windows' text drawing does for a box lower than one line and Mono 6.8 lacks. Windows
' Forms draws labels and grid cells with DrawText's edit-control rule (TextFormatFlags.TextBoxControl),
' which leaves out a partly visible last line but always draws the first one, clipped to the box. Mono
' draws them through Graphics.DrawString with StringFormatFlags.LineLimit (Label's own format, and
' TextRenderer for TextBoxControl), and libgdiplus then draws nothing when not one line fits: a 9 pt
' Japanese font (line about 18 px) in a 16 px label or a 21 px grid row showed no text. When no
' character of the text fits, the text is drawn as Windows does, without LineLimit, clipped to the box.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoLineClip
    Private done As Boolean = False

    Public Sub LineClipFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoLineClip")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Graphics), "DrawString",
                    {GetType(String), GetType(Font), GetType(Brush), GetType(RectangleF), GetType(StringFormat)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoLineClip).GetMethod("DrawStringPrefix")),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoLineClip).GetMethod("DrawStringPostfix")))
    End Sub

    Public Sub DrawStringPrefix(ByVal __instance As Graphics, ByVal s As String, ByVal font As Font,
                                ByVal layoutRectangle As RectangleF, ByRef format As StringFormat, ByRef __state As StringFormat)
        If format Is Nothing OrElse (format.FormatFlags And StringFormatFlags.LineLimit) = 0 OrElse String.IsNullOrEmpty(s) Then Exit Sub
        If layoutRectangle.Height <= 0 OrElse layoutRectangle.Height >= 2 * font.GetHeight(__instance) Then Exit Sub
        Dim fitted As Integer, lines As Integer
        __instance.MeasureString(s, font, layoutRectangle.Size, format, fitted, lines)
        If fitted > 0 Then Exit Sub
        __state = CType(format.Clone(), StringFormat)
        __state.FormatFlags = __state.FormatFlags And Not StringFormatFlags.LineLimit
        format = __state
    End Sub

    Public Sub DrawStringPostfix(ByVal __state As StringFormat)
        If __state IsNot Nothing Then __state.Dispose()
    End Sub
End Module
