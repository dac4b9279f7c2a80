' Stand-in: what Windows Forms does for a form finalized without Dispose and Mono 6.8 lacks. Windows does
' the owner and layout work of Form.Dispose only when disposing is True, so a form never disposed (012's
' quick jump shows itself from its constructor) goes quietly at its finalizer. Mono did that work on the
' finalizer thread too: after the main window had closed, its layout ended the program (GDI+
' InvalidParameter). Form.Dispose(False) now does nothing.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoFinalizedForm
    Private done As Boolean = False

    Public Sub FinalizedFormFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoFinalizedForm")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Form), "Dispose", {GetType(Boolean)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoFinalizedForm).GetMethod("DisposePrefix")))
    End Sub

    Public Function DisposePrefix(ByVal disposing As Boolean) As Boolean
        Return disposing
    End Function
End Module
