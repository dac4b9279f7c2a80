' Stand-in: what Windows Forms does with the text box of a NumericUpDown (and DomainUpDown) and Mono 6.8
' lacks. On Windows the text takes the width left of the up/down buttons; Mono docks both, the text box
' first, so it filled the whole width under the buttons, and a centred or right-aligned value was cut
' (the main window's calendar showed its year 2026 as "202" and its month 12 as "1"). The buttons are
' now laid out first, and the text box fills what is left.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoUpDownText
    Private done As Boolean = False

    Public Sub UpDownTextFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoUpDownText")
        h.Patch(HarmonyLib.AccessTools.Constructor(GetType(UpDownBase)),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoUpDownText).GetMethod("CtorPostfix")))
    End Sub

    ' Docking goes from the last control to the first: the text box, at index 0, now comes last.
    Public Sub CtorPostfix(ByVal __instance As UpDownBase)
        CType(HarmonyLib.AccessTools.Field(GetType(UpDownBase), "txtView").GetValue(__instance), Control).BringToFront()
    End Sub
End Module
