' Stand-in: what Windows' RichTextBox does with its caret when its whole text is replaced and Mono
' 6.8's does otherwise. On Windows the caret and selection are then at the start of the new text.
' Mono empties its document but leaves the caret (.Rtf set to no text) or the selection's end and
' anchor (LoadFile) on the lines it threw away: the next AppendText went there and was lost (016's
' .txt export set RtfBuffer1.Rtf = "" and lost the first day's date line), and in a box that had a
' selection before the load, Select(i, 1) on a line end selected nothing, so 012's phrase reader
' looped for good removing the phrase's trailing empty lines. Both are put back at the start.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoLoadCaret
    Private done As Boolean = False

    Public Sub LoadCaretFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoLoadCaret")
        h.Patch(HarmonyLib.AccessTools.PropertySetter(GetType(RichTextBox), "Rtf"),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoLoadCaret).GetMethod("RtfPostfix")))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(RichTextBox), "LoadFile", {GetType(IO.Stream), GetType(RichTextBoxStreamType)}),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoLoadCaret).GetMethod("LoadFilePostfix")))
    End Sub

    Public Sub RtfPostfix(ByVal __instance As RichTextBox)
        If __instance.TextLength = 0 Then __instance.Select(0, 0)
    End Sub

    Public Sub LoadFilePostfix(ByVal __instance As RichTextBox)
        __instance.Select(0, 0)
    End Sub
End Module
