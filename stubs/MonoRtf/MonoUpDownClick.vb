' Stand-in: what Windows Forms does with a click on a NumericUpDown (and DomainUpDown) and Mono 6.8 lacks.
' On Windows a left click on the up/down buttons or on the text raises the control's own Click and
' MouseClick (a double click its DoubleClick and MouseDoubleClick), after the buttons changed the value:
' the main window's calendar moves to its year and month boxes in their Click handlers. Mono raised them
' on its inner buttons and text box only, so the calendar stayed where it was. A left click that Mono
' raises on them is now raised on the control too, at the point within it.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoUpDownClick
    Private done As Boolean = False

    Public Sub UpDownClickFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoUpDownClick")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Control), "HandleClick"),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoUpDownClick).GetMethod("HandleClickPostfix")))
    End Sub

    Public Sub HandleClickPostfix(ByVal __instance As Control, ByVal clicks As Integer, ByVal [me] As MouseEventArgs)
        If Not TypeOf __instance.Parent Is UpDownBase OrElse [me].Button <> MouseButtons.Left Then Exit Sub
        Dim e As New MouseEventArgs([me].Button, [me].Clicks, [me].X + __instance.Left, [me].Y + __instance.Top, [me].Delta)
        For Each name In If(clicks > 1, {"OnDoubleClick", "OnMouseDoubleClick"}, {"OnClick", "OnMouseClick"})
            HarmonyLib.AccessTools.Method(GetType(Control), name).Invoke(__instance.Parent, {e})
        Next
    End Sub
End Module
