' Stand-in: what Windows Forms does when a ContextMenuStrip is shown on a control and Mono 6.8 lacks.
' Windows sets SourceControl to the control of Show(control, point); Mono sets it only when the menu
' opens as the control's own ContextMenuStrip, so a menu shown by hand (the face mark and photo keyword
' panels, the tab menu of the diary list and the photo frame ...) had Nothing there, or the control it
' was last opened on. The control of Show(control, ...) now becomes the source before the menu opens.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoMenuSource
    Private done As Boolean = False
    Private ReadOnly setSource As Reflection.MethodInfo = HarmonyLib.AccessTools.Method(GetType(ContextMenuStrip), "SetSourceControl")

    Public Sub MenuSourceFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoMenuSource")
        Dim prefix As New HarmonyLib.HarmonyMethod(GetType(MonoMenuSource).GetMethod("ShowPrefix"))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(ToolStripDropDown), "Show", {GetType(Control), GetType(Point)}), prefix:=prefix)
        h.Patch(HarmonyLib.AccessTools.Method(GetType(ToolStripDropDown), "Show", {GetType(Control), GetType(Point), GetType(ToolStripDropDownDirection)}), prefix:=prefix)
    End Sub

    Public Sub ShowPrefix(ByVal __instance As ToolStripDropDown, ByVal control As Control)
        If TypeOf __instance Is ContextMenuStrip AndAlso control IsNot Nothing Then setSource.Invoke(__instance, {control})
    End Sub
End Module
