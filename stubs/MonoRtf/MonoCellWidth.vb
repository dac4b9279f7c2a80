' Stand-in: the preferred width Windows' DataGridViewTextBoxCell gives a one-line cell and Mono 6.8
' lacks. Windows measures the text with TextRenderer (its only padding is the glyph overhang, a sixth
' of the font's height on each side) and adds the cell style's padding and the cell's own borders; with
' ShowCellErrors the cell is at least as wide as the error icon (12 px) with its 4 px margins. Mono's
' TextRenderer adds a fixed 9 px and its text box cell 2 px more, so a column sized by its cells came
' out 5 px wider: 010's 12-month calendar columns were 29 px, and 7 of them do not fit its 185 px
' grid (the 7th weekday was cut off). Cells that wrap keep Mono's width.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoCellWidth
    Private done As Boolean = False
    Private ReadOnly borderWidths As Reflection.MethodInfo = HarmonyLib.AccessTools.Method(GetType(DataGridViewCell), "BorderWidths")

    Public Sub CellWidthFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoCellWidth")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(DataGridViewTextBoxCell), "GetPreferredSize"),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoCellWidth).GetMethod("PreferredSizePostfix")))
    End Sub

    Public Sub PreferredSizePostfix(ByVal __instance As DataGridViewTextBoxCell, ByVal graphics As Graphics,
                                    ByVal cellStyle As DataGridViewCellStyle, ByRef __result As Size)
        Dim grid As DataGridView = __instance.DataGridView
        If grid Is Nothing OrElse cellStyle Is Nothing OrElse cellStyle.WrapMode = DataGridViewTriState.True Then Exit Sub
        Dim text As String = TryCast(__instance.FormattedValue, String)
        If String.IsNullOrEmpty(text) Then text = " "
        Dim font As Font = cellStyle.Font
        Dim measured As Size = TextRenderer.MeasureText(graphics, text, font, Size.Empty,
                                                        TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.NoPadding)
        ' the font's height as GDI gives it (ascent and descent), of which a sixth is the overhang
        Dim style As FontStyle = font.Style
        Dim fontHeight As Double = Math.Ceiling(font.SizeInPoints * graphics.DpiY / 72 *
            (font.FontFamily.GetCellAscent(style) + font.FontFamily.GetCellDescent(style)) / font.FontFamily.GetEmHeight(style))
        Dim overhang As Integer = CInt(Math.Ceiling(fontHeight / 6))
        Dim borders As Rectangle = CType(borderWidths.Invoke(__instance, {__instance.AdjustCellBorderStyle(grid.AdvancedCellBorderStyle,
            New DataGridViewAdvancedBorderStyle(), False, False, False, False)}), Rectangle)
        Dim bordersAndPadding As Integer = borders.Left + borders.Width + cellStyle.Padding.Horizontal
        Dim width As Integer = measured.Width + 2 * overhang + bordersAndPadding
        If grid.ShowCellErrors Then width = Math.Max(width, bordersAndPadding + 2 * 4 + 12)
        __result.Width = width
    End Sub
End Module
