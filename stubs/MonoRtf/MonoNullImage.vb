' Stand-in: what Windows' DataGridViewImageCell draws for a cell without a value and Mono 6.8 lacks.
' Windows shows a cell whose value is Nothing (or DBNull) as the NullValue its style inherits, taking a
' style's NullValue only where it is set to something other than the default "" (the cell's, its row's,
' the odd rows', the rows', its column's, else the grid's), and an image cell whose NullValue is Nothing
' draws nothing: 016's note viewer sets its weather column's NullValue to Nothing for the days without
' weather. Mono takes every NullValue that is not Nothing (the rows' default "" won over the column's
' Nothing) and draws its missing-image picture, a red X, in every image cell without a value. An image
' cell without a value whose NullValue, inherited as on Windows, is Nothing now draws nothing.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoNullImage
    Private done As Boolean = False

    Public Sub NullImageFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoNullImage")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(DataGridViewImageCell), "PaintPartContent"),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoNullImage).GetMethod("PaintContentPrefix")))
    End Sub

    Public Function PaintContentPrefix(ByVal __instance As DataGridViewImageCell, ByVal rowIndex As Integer, ByVal formattedValue As Object) As Boolean
        Dim grid As DataGridView = __instance.DataGridView
        If formattedValue IsNot Nothing OrElse grid Is Nothing OrElse rowIndex < 0 Then Return True
        Dim value As Object = __instance.Value
        If value IsNot Nothing AndAlso Not TypeOf value Is DBNull Then Return True
        Dim row As DataGridViewRow = grid.Rows.SharedRow(rowIndex)
        Dim styles As New List(Of DataGridViewCellStyle)
        If __instance.HasStyle Then styles.Add(__instance.Style)
        If row.HasDefaultCellStyle Then styles.Add(row.DefaultCellStyle)
        If rowIndex Mod 2 = 1 Then styles.Add(grid.AlternatingRowsDefaultCellStyle)
        styles.Add(grid.RowsDefaultCellStyle)
        If __instance.OwningColumn IsNot Nothing AndAlso __instance.OwningColumn.HasDefaultCellStyle Then styles.Add(__instance.OwningColumn.DefaultCellStyle)
        Dim style As DataGridViewCellStyle = styles.FirstOrDefault(Function(s) Not s.IsNullValueDefault)
        Dim nullValue As Object = If(style Is Nothing, grid.DefaultCellStyle.NullValue, style.NullValue)
        Return nullValue IsNot Nothing
    End Function
End Module
