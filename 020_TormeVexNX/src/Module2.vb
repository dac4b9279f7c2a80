' Copies a form's client area into the shared HardCopyImage bitmap through the GDI BitBlt call.
' Each call replaces any earlier capture.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging

Module Module2
    Public HardCopyImage As Bitmap

    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr,
                                        ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer,
                                        ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer,
                                        ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

    'Print Photo
    Public Sub CaptureScreen(ByVal frm As System.Windows.Forms.Form)
        Dim objGraphicsSrc As Graphics = frm.CreateGraphics
        Dim ogFormSize As Size = frm.Size
        ' The old capture is disposed before the reference is overwritten, so only one bitmap is
        ' held at a time.
        If HardCopyImage IsNot Nothing Then HardCopyImage.Dispose()
        ' The bitmap matches the whole form size, but BitBlt fills only the client-area width and
        ' height from the origin.
        HardCopyImage = New Bitmap(ogFormSize.Width, ogFormSize.Height, objGraphicsSrc)
        Dim objGraphicsDest As Graphics
        objGraphicsDest = Graphics.FromImage(HardCopyImage)

        Dim localhDC As IntPtr = objGraphicsSrc.GetHdc()
        Dim localDestHDC As IntPtr = objGraphicsDest.GetHdc()
        ' &HCC0020 is SRCCOPY, a direct pixel copy.
        Call BitBlt(localDestHDC, 0, 0, frm.ClientRectangle.Width, frm.ClientRectangle.Height, localhDC, 0, 0, &HCC0020)
        ' Each device context is released before its Graphics object is disposed.
        objGraphicsSrc.ReleaseHdc(localhDC)
        objGraphicsDest.ReleaseHdc(localDestHDC)
        objGraphicsSrc.Dispose()
        objGraphicsDest.Dispose()

    End Sub
End Module
