' Stand-in: the line Windows draws through text in a strikeout font and Mono 6.8 lacks. Mono draws the
' text of grid cells, labels and other boxes through Graphics.DrawString into a rectangle, and libgdiplus
' leaves the line to Pango, which draws it for some sizes and texts only: none through "会議の準備" in 9 pt
' (012's memorial tab gives a done MySchedule entry a strikeout font, and it looked not done). The text is
' now drawn without the strikeout by libgdiplus, and the line through each of its lines here, where the
' usual fonts' tables put it: a quarter of the em above the baseline, a twentieth of the em thick (at
' least one pixel), as wide as the line's characters.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoStrikeout
    Private done As Boolean = False

    Public Sub StrikeoutFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoStrikeout")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Graphics), "DrawString",
                    {GetType(String), GetType(Font), GetType(Brush), GetType(RectangleF), GetType(StringFormat)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoStrikeout).GetMethod("DrawStringPrefix")),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoStrikeout).GetMethod("DrawStringPostfix")))
    End Sub

    Public Sub DrawStringPrefix(ByVal s As String, ByRef font As Font, ByRef __state As Font)
        If font Is Nothing OrElse Not font.Strikeout OrElse String.IsNullOrEmpty(s) Then Exit Sub
        __state = New Font(font, font.Style And Not FontStyle.Strikeout)
        font = __state
    End Sub

    Public Sub DrawStringPostfix(ByVal __instance As Graphics, ByVal s As String, ByVal brush As Brush, ByVal layoutRectangle As RectangleF,
                                 ByVal format As StringFormat, ByVal __state As Font)
        If __state Is Nothing Then Exit Sub
        Dim family As FontFamily = __state.FontFamily, style As FontStyle = __state.Style
        Dim lineSpacing As Single = __state.GetHeight(__instance)
        Dim em As Single = lineSpacing * family.GetEmHeight(style) / family.GetLineSpacing(style)
        Dim descent As Single = em * family.GetCellDescent(style) / family.GetEmHeight(style)
        Dim thickness As Single = Math.Max(em / 20, em / (__state.SizeInPoints * __instance.DpiY / 72))
        Dim clip As Boolean = layoutRectangle.Width > 0 AndAlso layoutRectangle.Height > 0 AndAlso
                              (format Is Nothing OrElse (format.FormatFlags And StringFormatFlags.NoClip) = 0)
        Using f As StringFormat = If(format Is Nothing, New StringFormat(), CType(format.Clone(), StringFormat))
            f.SetMeasurableCharacterRanges({New CharacterRange(0, s.Length)})
            For Each r As Region In __instance.MeasureCharacterRanges(s, __state, layoutRectangle, f)
                For Each band As RectangleF In r.GetRegionScans(New Drawing2D.Matrix())
                    Dim lines As Integer = Math.Max(1, CInt(Math.Round(band.Height / lineSpacing)))
                    For i As Integer = 1 To lines
                        Dim baseline As Single = band.Top + band.Height * i / lines - descent
                        Dim line As New RectangleF(band.Left, baseline - em / 4 - thickness / 2, band.Width, thickness)
                        If clip Then line.Intersect(layoutRectangle)
                        If line.Width > 0 AndAlso line.Height > 0 Then __instance.FillRectangle(brush, line)
                    Next
                Next
                r.Dispose()
            Next
        End Using
        __state.Dispose()
    End Sub
End Module
