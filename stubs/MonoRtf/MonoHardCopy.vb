' Stand-in: what Windows does when a window's picture is taken and Mono 6.8 lacks. Mono's
' Control.DrawToBitmap draws only the control's own background (no child control, no text), and gdi32
' BitBlt from a window's CreateGraphics() had no screen behind it (the stand-in in stubs/win32 copied
' nothing), so the print of a window (016's and 011/012/020's CaptureScreen) was an empty rectangle.
' Both now copy the window's client area as it is on the screen (Graphics.CopyFromScreen):
' DrawToBitmap over Mono's own drawing; BitBlt from a window's device context into the one it was given,
' when that one is released (until then its Graphics is busy). stubs/win32's BitBlt calls BitBltCopy.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Public Module MonoHardCopy
    Private done As Boolean = False
    Private ReadOnly windowGraphics As New ConditionalWeakTable(Of Graphics, Control)
    Private ReadOnly windowDCs As New Dictionary(Of IntPtr, Control)
    Private ReadOnly pending As New Dictionary(Of IntPtr, Action(Of Graphics))

    Private Delegate Function BitBltCopier(hdcDest As IntPtr, x As Integer, y As Integer, w As Integer, h As Integer,
                                           hdcSrc As IntPtr, sx As Integer, sy As Integer, rop As Integer) As Boolean
    Private ReadOnly copier As BitBltCopier = AddressOf BitBltCopy
    <DllImport("gdi32.dll")> Private Sub SetBitBltCopier(f As BitBltCopier)
    End Sub

    Public Sub HardCopyFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoHardCopy")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Control), "DrawToBitmap"), postfix:=Fix("DrawToBitmapPostfix"))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Control), "CreateGraphics"), postfix:=Fix("CreateGraphicsPostfix"))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Graphics), "GetHdc"), postfix:=Fix("GetHdcPostfix"))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(Graphics), "ReleaseHdc", {GetType(IntPtr)}), postfix:=Fix("ReleaseHdcPostfix"))
        SetBitBltCopier(copier)
    End Sub

    Private Function Fix(name As String) As HarmonyLib.HarmonyMethod
        Return New HarmonyLib.HarmonyMethod(GetType(MonoHardCopy).GetMethod(name))
    End Function

    Public Sub DrawToBitmapPostfix(ByVal __instance As Control, ByVal bitmap As Bitmap, ByVal targetBounds As Rectangle)
        If Not __instance.IsHandleCreated OrElse Not __instance.Visible Then Exit Sub
        Dim client As Point = __instance.PointToScreen(Point.Empty)
        Dim origin As Point = If(__instance.Parent Is Nothing, __instance.Location, __instance.Parent.PointToScreen(__instance.Location))
        Using g As Graphics = Graphics.FromImage(bitmap)
            g.CopyFromScreen(client, targetBounds.Location + New Size(client.X - origin.X, client.Y - origin.Y),
                             New Size(Math.Min(__instance.ClientSize.Width, targetBounds.Width), Math.Min(__instance.ClientSize.Height, targetBounds.Height)))
        End Using
    End Sub

    Public Sub CreateGraphicsPostfix(ByVal __instance As Control, ByVal __result As Graphics)
        windowGraphics.Add(__result, __instance)
    End Sub

    Public Sub GetHdcPostfix(ByVal __instance As Graphics, ByVal __result As IntPtr)
        Dim c As Control = Nothing
        If windowGraphics.TryGetValue(__instance, c) Then windowDCs(__result) = c
    End Sub

    Public Sub ReleaseHdcPostfix(ByVal __instance As Graphics, ByVal __0 As IntPtr)
        windowDCs.Remove(__0)
        Dim copy As Action(Of Graphics) = Nothing
        If pending.TryGetValue(__0, copy) Then
            pending.Remove(__0)
            copy(__instance)
        End If
    End Sub

    Private Function BitBltCopy(hdcDest As IntPtr, x As Integer, y As Integer, w As Integer, h As Integer,
                                hdcSrc As IntPtr, sx As Integer, sy As Integer, rop As Integer) As Boolean
        Dim c As Control = Nothing
        If Not windowDCs.TryGetValue(hdcSrc, c) Then Return False
        Dim from As Point = c.PointToScreen(New Point(sx, sy))
        pending(hdcDest) = Sub(g) g.CopyFromScreen(from, New Point(x, y), New Size(w, h))
        Return True
    End Function
End Module
