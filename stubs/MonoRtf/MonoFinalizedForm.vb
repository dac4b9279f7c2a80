' Stand-in: what Windows Forms does for a form finalized without Dispose and Mono 6.8 lacks. Windows does
' the owner and layout work of Form.Dispose only when disposing is True, so a form never disposed (012's
' quick jump shows itself from its constructor) goes quietly at its finalizer. Mono did that work on the
' finalizer thread too: after the main window had closed, its layout ended the program (GDI+
' InvalidParameter). Form.Dispose(False) now does nothing. At the program's end Mono finalizes the forms
' still left (the quick jump, dialogs closed after ShowDialog, its own message boxes and file dialogs) and
' their controls' double buffers after these patches have undone themselves and its X11 driver is gone,
' which ended the program as well (NullReferenceException, InvalidParameter). So when the main message
' loop has ended (Application.ApplicationExit), every form made and not disposed is disposed, while the
' patches and the driver are still there.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoFinalizedForm
    Private done As Boolean = False
    Private ReadOnly made As New List(Of WeakReference)

    Public Sub FinalizedFormFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoFinalizedForm")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Form), "Dispose", {GetType(Boolean)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoFinalizedForm).GetMethod("DisposePrefix")))
        h.Patch(HarmonyLib.AccessTools.Constructor(GetType(Form)),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoFinalizedForm).GetMethod("FormPostfix")))
        AddHandler Application.ApplicationExit, AddressOf LeftFormsDisposeSub
    End Sub

    Public Function DisposePrefix(ByVal disposing As Boolean) As Boolean
        Return disposing
    End Function

    Public Sub FormPostfix(ByVal __instance As Form)
        made.Add(New WeakReference(__instance))
    End Sub

    Private Sub LeftFormsDisposeSub(ByVal sender As Object, ByVal e As EventArgs)
        For Each w As WeakReference In made.ToArray()
            Dim f As Form = TryCast(w.Target, Form)
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
        Next
    End Sub
End Module
