' Stand-in: what Windows' RichTextBox does when .Rtf is set to no text and Mono 6.8's does otherwise.
' On Windows the box is then empty with the caret in it; Mono empties its document but leaves the
' caret on the line it threw away, so the next AppendText went there and was lost (016's .txt export
' set RtfBuffer1.Rtf = "" and lost the first day's date line). The caret is put back at the start.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoRtfEmpty
    Private done As Boolean = False

    Public Sub RtfEmptyFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoRtfEmpty")
        h.Patch(HarmonyLib.AccessTools.PropertySetter(GetType(RichTextBox), "Rtf"),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoRtfEmpty).GetMethod("RtfPostfix")))
    End Sub

    Public Sub RtfPostfix(ByVal __instance As RichTextBox)
        If __instance.TextLength = 0 Then __instance.Select(0, 0)
    End Sub
End Module
