' Stand-in: what Windows' RichTextBox.GetPositionFromCharIndex does and Mono 6.8's lacks. On Windows
' an index outside the text (-1 from GetFirstCharIndexFromLine past the last line ...) gives an empty
' point, and a box whose window is not made yet (a work box on no form) gets its window first, so
' every line has its own position. Mono throws IndexOutOfRangeException for -1 (004's mark display
' showed it on every repaint), and lays no text out before the box has a window, so every line of
' such a box had the same Y (012's phrase reader divided by a line height of 0). And for a point past
' the end GetCharIndexFromPosition gives the last character on Windows, the text's length on Mono
' (004's mark display then read one character past the text).
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoCharPosition
    Private done As Boolean = False

    Public Sub CharPositionFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoCharPosition")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(RichTextBox), "GetPositionFromCharIndex", {GetType(Integer)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoCharPosition).GetMethod("PositionPrefix")))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(RichTextBox), "GetCharIndexFromPosition", {GetType(Point)}),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoCharPosition).GetMethod("CharIndexPostfix")))
    End Sub

    ' False (outside the text): Point.Empty, as on Windows. Else the window is made, then Mono's own answer.
    Public Function PositionPrefix(ByVal __instance As RichTextBox, ByVal index As Integer, ByRef __result As Point) As Boolean
        If index < 0 OrElse index > __instance.TextLength Then
            __result = Point.Empty
            Return False
        End If
        If Not __instance.IsHandleCreated Then
            Dim unused As IntPtr = __instance.Handle
        End If
        Return True
    End Function

    Public Sub CharIndexPostfix(ByVal __instance As RichTextBox, ByRef __result As Integer)
        If __result >= __instance.TextLength Then __result = Math.Max(__instance.TextLength - 1, 0)
    End Sub
End Module
