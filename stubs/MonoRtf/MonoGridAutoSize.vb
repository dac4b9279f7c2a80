' Stand-in: what Windows' DataGridView does when a cell's value changes and Mono 6.8 lacks. Windows
' sizes a column again whose AutoSizeMode follows its cells (AllCells, DisplayedCells and their
' ExceptHeader kinds) when one of its values changes; Mono sizes columns only when rows or columns are
' added or the grid is laid out, so a column made before its values were put in kept its minimum
' width of 5 px (010's 12-month calendar: no day readable). OnCellValueChanged now sizes the column.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoGridAutoSize
    Private done As Boolean = False
    Private ReadOnly resizeColumn As Reflection.MethodInfo = HarmonyLib.AccessTools.Method(GetType(DataGridView), "AutoResizeColumnInternal")

    Public Sub GridAutoSizeFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoGridAutoSize")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(DataGridView), "OnCellValueChanged"),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoGridAutoSize).GetMethod("CellValueChangedPostfix")))
    End Sub

    Public Sub CellValueChangedPostfix(ByVal __instance As DataGridView, ByVal e As DataGridViewCellEventArgs)
        If e.ColumnIndex < 0 OrElse e.ColumnIndex >= __instance.Columns.Count Then Exit Sub
        Dim mode As DataGridViewAutoSizeColumnMode = __instance.Columns(e.ColumnIndex).InheritedAutoSizeMode
        Select Case mode
            Case DataGridViewAutoSizeColumnMode.AllCells, DataGridViewAutoSizeColumnMode.AllCellsExceptHeader,
                 DataGridViewAutoSizeColumnMode.DisplayedCells, DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
                resizeColumn.Invoke(__instance, New Object() {e.ColumnIndex, mode})
        End Select
    End Sub
End Module
