' Stand-in: what Windows' DataGridViewCell.GetValue gives for the grid's new row and Mono 6.8 lacks.
' Windows returns the value stored in a cell of the new row while that row is not the current cell's
' row, and always in a column bound to no data outside virtual mode; so values a program puts into the
' new row show. Mono returns the cell's DefaultNewRowValue for every cell of that row: 010's 12-month
' calendar (RowCount 5 with AllowUserToAddRows left on, so its 5th row is the new row) showed no days
' 29 to 31. A stored value is now given back as on Windows; a cell of the new row that holds none still
' gives its DefaultNewRowValue (Windows puts that into the new row's cells).
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoNewRowValue
    Private done As Boolean = False

    Public Sub NewRowValueFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoNewRowValue")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(DataGridViewCell), "GetValue"),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoNewRowValue).GetMethod("GetValuePrefix")))
    End Sub

    Public Function GetValuePrefix(ByVal __instance As DataGridViewCell, ByVal ___valuex As Object, ByRef __result As Object) As Boolean
        Dim grid As DataGridView = __instance.DataGridView
        Dim row As DataGridViewRow = __instance.OwningRow
        If grid Is Nothing OrElse row Is Nothing OrElse ___valuex Is Nothing OrElse row.Index <> grid.NewRowIndex Then Return True
        If row.Index = grid.CurrentCellAddress.Y AndAlso
           (grid.VirtualMode OrElse __instance.OwningColumn Is Nothing OrElse __instance.OwningColumn.IsDataBound) Then Return True
        __result = ___valuex
        Return False
    End Function
End Module
