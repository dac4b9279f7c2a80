' Stand-in: what Windows does to the other windows while a dialog is shown modally and Mono 6.8 does
' otherwise. Windows disables their windows for input only; their controls' Enabled stays as it was.
' Mono's Form.ShowDialog sets Enabled = False on every other open form (and OnFormClosed sets it True
' again), so every control of the main window reads as disabled while a dialog is up: code run from
' the dialog that keeps and later restores a button's Enabled (012 FadeBtnEnabledSub after the reader
' settings are saved) kept "disabled" for good. The two calls now disable and enable the form's window
' for input only, as Windows does (Mono's modal loop does so as well).
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Reflection
Imports System.Reflection.Emit

Public Module MonoModalEnabled
    Private done As Boolean = False
    Private enableWindow As MethodInfo

    Public Sub ModalEnabledFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        enableWindow = HarmonyLib.AccessTools.Method(GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI"), "EnableWindow")
        Dim h As New HarmonyLib.Harmony("MonoModalEnabled")
        Dim tr As New HarmonyLib.HarmonyMethod(GetType(MonoModalEnabled).GetMethod("EnabledTranspiler"))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Form), "ShowDialog", {GetType(IWin32Window)}), transpiler:=tr)
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Form), "OnFormClosed"), transpiler:=tr)
    End Sub

    ' Each "form.Enabled = value" of the method becomes WindowEnabledSub(form, value).
    Public Function EnabledTranspiler(ByVal instructions As IEnumerable(Of HarmonyLib.CodeInstruction)) As IEnumerable(Of HarmonyLib.CodeInstruction)
        Dim setEnabled = HarmonyLib.AccessTools.PropertySetter(GetType(Control), "Enabled")
        Dim windowOnly = GetType(MonoModalEnabled).GetMethod("WindowEnabledSub")
        Dim list = instructions.ToList()
        For Each i In list
            If setEnabled.Equals(i.operand) Then
                i.opcode = OpCodes.Call
                i.operand = windowOnly
            End If
        Next
        Return list
    End Function

    ' The form's window takes input or not; back on, only if the form itself is enabled.
    Public Sub WindowEnabledSub(ByVal c As Control, ByVal value As Boolean)
        If c.IsHandleCreated Then enableWindow.Invoke(Nothing, New Object() {c.Handle, value AndAlso c.Enabled})
    End Sub
End Module
