' Copies the pixels of a form's client area into the shared HardCopyImage bitmap with a GDI block
' transfer, disposing any earlier capture first so only the latest one is held.
Imports System.Windows.Forms
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports System.Runtime.InteropServices

Namespace TorbeRa.NX
Module MdHardCopy
    Public HardCopyImage As Bitmap
    <DllImport("gdi32.dll")> _
    Private Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Int32, _
ByVal nYDest As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, _
ByVal hdcSrc As IntPtr, ByVal nXSrc As Int32, _
ByVal nYSrc As Int32, ByVal dwRop As Int32) As Boolean
    End Function
    Public Sub CaptureScreen(ByVal frm As Form)
        Dim gr As Graphics = frm.CreateGraphics()
        If HardCopyImage IsNot Nothing Then HardCopyImage.Dispose()
        ' The bitmap is as large as the whole form, but only the client rectangle's width and
        ' height are transferred, starting at 0,0.
        HardCopyImage = New Bitmap(frm.Size.Width, frm.Size.Height, gr)
        Dim mgr As Graphics = Graphics.FromImage(HardCopyImage)
        Dim dc1 As IntPtr = gr.GetHdc
        Dim dc2 As IntPtr = mgr.GetHdc
        BitBlt(dc2, 0, 0, frm.ClientRectangle.Width, _
               frm.ClientRectangle.Height, _
               dc1, 0, 0, 13369376)
        ' Both device contexts are released before the Graphics objects are disposed, because a
        ' Graphics cannot be used while its HDC is held.
        gr.ReleaseHdc(dc1)
        mgr.ReleaseHdc(dc2)
        mgr.Dispose()
        gr.Dispose()
    End Sub
End Module
End Namespace
