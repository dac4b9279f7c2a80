' Stand-in: what Windows' DataGridView does when its own click handler closes its form and Mono 6.8 lacks.
' On Windows a CellMouseClick handler may close the form (017's temperature picker FrmKionSelect puts the
' value into its box and closes itself), and the grid's mouse click ends there. Mono's OnMouseClick goes
' on after the handler with the cell of the disposed grid, whose rows are gone, and threw
' ArgumentOutOfRangeException (Rows.SharedRow); Mono then called Application.Exit, and the main window
' refused to close with its open-window message. A click that disposed its grid now ends quietly.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoGridClose
    Private done As Boolean = False

    Public Sub GridCloseFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoGridClose")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(DataGridView), "OnMouseClick"),
                finalizer:=New HarmonyLib.HarmonyMethod(GetType(MonoGridClose).GetMethod("MouseClickFinalizer")))
    End Sub

    Public Function MouseClickFinalizer(ByVal __instance As DataGridView, ByVal __exception As Exception) As Exception
        Return If(__instance.IsDisposed, Nothing, __exception)
    End Function
End Module
