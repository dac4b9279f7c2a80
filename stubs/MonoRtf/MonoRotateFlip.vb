' Stand-in: what Windows' GDI+ does in Image.RotateFlip and Mono 6.8's libgdiplus lacks. A bitmap of
' 24 bpp RGB, 32 bpp RGB or 32 bpp PARGB (every JPEG) keeps the surface it was last drawn with, and
' turning it then breaks the heap (SIGSEGV or "double free" in GdipImageRotateFlip: the turn of the
' photo to paste, of the day's photos ...). Selecting its one frame again drops that surface first,
' as a fresh bitmap has none; the picture, its format and EXIF items stay.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Drawing.Imaging

Public Module MonoRotateFlip
    Private done As Boolean = False

    Public Sub RotateFlipFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoRotateFlip")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Image), "RotateFlip"),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoRotateFlip).GetMethod("RotateFlipPrefix")))
    End Sub

    Public Sub RotateFlipPrefix(ByVal __instance As Image)
        If Array.IndexOf({PixelFormat.Format24bppRgb, PixelFormat.Format32bppRgb, PixelFormat.Format32bppPArgb}, __instance.PixelFormat) < 0 Then Exit Sub
        Dim fd As New FrameDimension(__instance.FrameDimensionsList(0))
        If __instance.GetFrameCount(fd) = 1 Then __instance.SelectActiveFrame(fd, 0)
    End Sub
End Module
