' Stand-in: what Windows' GDI+ does with text on a printed page and Mono 6.8 lacks. A printed page's
' Graphics is in hundredths of an inch (PageUnit Display) over libgdiplus' PDF/PostScript surface in
' points (1/72 inch). libgdiplus turns lines, shapes and pictures from the page unit into points, but
' draws a string (its place, its layout box and its font size) as if the page unit were points, so
' printed text came out 100/72 times too large and too far right and down (the diary book's footer, page
' number and print date fell off the page). DrawString on a page of the printer (StandardPrintController)
' now draws under a scale of 72/100, clipped first to its layout box (whose own clip libgdiplus would
' scale twice). MeasureString needs nothing: it measures in the page unit throughout.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices

Public Module MonoPrintText
    Private done As Boolean = False
    Private ReadOnly printerPages As New ConditionalWeakTable(Of Graphics, Object)

    Public Sub PrintTextFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoPrintText")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(StandardPrintController), "OnStartPage"),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoPrintText).GetMethod("OnStartPagePostfix")))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Graphics), "DrawString", {GetType(String), GetType(Font), GetType(Brush), GetType(RectangleF), GetType(StringFormat)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoPrintText).GetMethod("DrawStringPrefix")),
                finalizer:=New HarmonyLib.HarmonyMethod(GetType(MonoPrintText).GetMethod("DrawStringFinalizer")))
    End Sub

    Public Sub OnStartPagePostfix(ByVal __result As Graphics)
        Dim o As Object = Nothing
        If __result IsNot Nothing AndAlso Not printerPages.TryGetValue(__result, o) Then printerPages.Add(__result, Nothing)
    End Sub

    Public Sub DrawStringPrefix(ByVal __instance As Graphics, ByVal __3 As RectangleF, ByRef __4 As StringFormat, ByRef __state As GraphicsState)
        Dim o As Object = Nothing
        If __instance.PageUnit <> GraphicsUnit.Display OrElse Not printerPages.TryGetValue(__instance, o) Then Exit Sub
        __state = __instance.Save()
        If __3.Width > 0 AndAlso __3.Height > 0 AndAlso (__4 Is Nothing OrElse (__4.FormatFlags And StringFormatFlags.NoClip) = 0) Then
            __instance.IntersectClip(__3)
            __4 = If(__4 Is Nothing, New StringFormat(), CType(__4.Clone(), StringFormat))
            __4.FormatFlags = __4.FormatFlags Or StringFormatFlags.NoClip
        End If
        __instance.ScaleTransform(72 / 100, 72 / 100, MatrixOrder.Prepend)
    End Sub

    Public Sub DrawStringFinalizer(ByVal __instance As Graphics, ByVal __state As GraphicsState)
        If __state IsNot Nothing Then __instance.Restore(__state)
    End Sub
End Module
