' Stand-in: what Windows Forms does with a control's Region and Mono 6.8 lacks. On Windows the setter
' hands the window its own copy of the shape, so the caller may dispose its Region at once (the restart
' question frmRestart, the rounded panels of the main window ...); Mono keeps the caller's object and
' paints with it, and a disposed one ends the program at Region.Intersect in XplatUIX11.PaintEventStart.
' The setter now keeps a copy.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoRegionCopy
    Private done As Boolean = False

    Public Sub RegionCopyFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoRegionCopy")
        h.Patch(HarmonyLib.AccessTools.PropertySetter(GetType(Control), "Region"),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoRegionCopy).GetMethod("RegionPrefix")))
    End Sub

    Public Sub RegionPrefix(ByRef value As Region)
        If value IsNot Nothing Then value = value.Clone()
    End Sub
End Module
