' Stand-in: what Windows' clipboard does and Mono 6.8 lacks. On Windows Clipboard.GetDataObject() gives
' an empty data object when nothing is copied; Mono gives Nothing, and every menu that asks it what can
' be pasted (the text and photo context menus ...) fails. Nothing becomes an empty DataObject.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoClipboard
    Private done As Boolean = False

    Public Sub ClipboardFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoClipboard")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Clipboard), "GetDataObject", Type.EmptyTypes),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoClipboard).GetMethod("GetDataObjectPostfix")))
    End Sub

    Public Sub GetDataObjectPostfix(ByRef __result As IDataObject)
        If __result Is Nothing Then __result = New DataObject()
    End Sub
End Module
