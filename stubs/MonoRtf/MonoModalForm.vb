' Stand-in: what Windows Forms does with a dialog closed while its ShowDialog still runs and Mono 6.8
' does otherwise. Windows keeps the dialog in Application.OpenForms until its ShowDialog returns; Mono
' takes it out as soon as it closes, so a window that counts the open forms in the same turn (the main
' window's closing check) counted it no more and closed under the dialog's caller, which then went on
' with a disposed main window (the video list: NullReferenceException in VideoImageDrawSub). The
' dialog now leaves Application.OpenForms when its ShowDialog returns.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoModalForm
    Private done As Boolean = False
    Private ReadOnly showing As New HashSet(Of Form)
    Private ReadOnly removeForm As Reflection.MethodInfo = HarmonyLib.AccessTools.Method(GetType(Application), "RemoveForm")

    Public Sub ModalFormFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoModalForm")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Form), "ShowDialog", {GetType(IWin32Window)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoModalForm).GetMethod("ShowDialogPrefix")),
                finalizer:=New HarmonyLib.HarmonyMethod(GetType(MonoModalForm).GetMethod("ShowDialogFinalizer")))
        h.Patch(removeForm, prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoModalForm).GetMethod("RemoveFormPrefix")))
    End Sub

    Public Sub ShowDialogPrefix(ByVal __instance As Form)
        showing.Add(__instance)
    End Sub

    Public Function ShowDialogFinalizer(ByVal __instance As Form, ByVal __exception As Exception) As Exception
        showing.Remove(__instance)
        If Not __instance.Visible Then removeForm.Invoke(Nothing, {__instance})
        Return __exception
    End Function

    ' Mono's own removal is let through only for a form whose ShowDialog is not running.
    Public Function RemoveFormPrefix(ByVal f As Form) As Boolean
        Return Not showing.Contains(f)
    End Function
End Module
