' Stand-in: what Windows Forms does when DialogResult is set on a dialog shown with ShowDialog and Mono
' 6.8 does otherwise. Windows only stores the value; its modal loop closes the dialog after the message
' being handled, so a handler that sets DialogResult back to None (016 frmTool2's 閉じる answered No,
' after the button's own DialogResult Cancel) keeps it open. Mono's setter raised the closing events at
' once and marked the dialog closed, which None did not undo. The setter now only stores the value, the
' modal loop closes a dialog whose DialogResult is set, and ShowDialog starts with None, as on Windows.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Reflection
Imports System.Reflection.Emit

Public Module MonoDialogResult
    Private done As Boolean = False
    Private ReadOnly dialogResultField As FieldInfo = HarmonyLib.AccessTools.Field(GetType(Form), "dialog_result")
    Private ReadOnly closingField As FieldInfo = HarmonyLib.AccessTools.Field(GetType(Form), "closing")
    Private ReadOnly raiseCloseEvents As MethodInfo = HarmonyLib.AccessTools.Method(GetType(Form), "RaiseCloseEvents")

    Public Sub DialogResultFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoDialogResult")
        h.Patch(HarmonyLib.AccessTools.PropertySetter(GetType(Form), "DialogResult"),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoDialogResult).GetMethod("DialogResultPrefix")))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Form), "ShowDialog", {GetType(IWin32Window)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoDialogResult).GetMethod("ShowDialogPrefix")))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Application), "RunLoop"),
                transpiler:=New HarmonyLib.HarmonyMethod(GetType(MonoDialogResult).GetMethod("RunLoopTranspiler")))
    End Sub

    ' On a shown dialog a valid value is only stored; Mono's setter runs for the rest.
    Public Function DialogResultPrefix(ByVal __instance As Form, ByVal value As DialogResult) As Boolean
        If Not __instance.Modal OrElse value < DialogResult.None OrElse value > DialogResult.No Then Return True
        dialogResultField.SetValue(__instance, value)
        Return False
    End Function

    Public Sub ShowDialogPrefix(ByVal __instance As Form)
        dialogResultField.SetValue(__instance, DialogResult.None)
    End Sub

    ' The loop's read of "form.closing" after each message becomes ClosingFunction(form).
    Public Function RunLoopTranspiler(ByVal instructions As IEnumerable(Of HarmonyLib.CodeInstruction)) As IEnumerable(Of HarmonyLib.CodeInstruction)
        Dim list = instructions.ToList()
        For Each i In list
            If i.opcode = OpCodes.Ldfld AndAlso closingField.Equals(i.operand) Then
                i.opcode = OpCodes.Call
                i.operand = GetType(MonoDialogResult).GetMethod("ClosingFunction")
            End If
        Next
        Return list
    End Function

    ' A dialog whose DialogResult is set gets its closing events now; one that cancels them stays open
    ' (Mono's RaiseCloseEvents then sets DialogResult back to None).
    Public Function ClosingFunction(ByVal f As Form) As Boolean
        If Not CBool(closingField.GetValue(f)) AndAlso f.Modal AndAlso f.DialogResult <> DialogResult.None Then
            raiseCloseEvents.Invoke(f, New Object() {False, False})
        End If
        Return CBool(closingField.GetValue(f))
    End Function
End Module
