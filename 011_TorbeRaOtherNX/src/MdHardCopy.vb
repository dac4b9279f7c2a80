' Captures a form's on-screen pixels into the module-level bitmap HardCopyImage, which other code
' can read once CaptureScreen returns. CaptureScreen builds a bitmap compatible with the form's
' display surface, takes raw device-context handles from both surfaces, and copies pixels between
' them with the GDI BitBlt function.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Module MdHardCopy
    Public HardCopyImage As Bitmap
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, _
                                             ByVal nXDest As Integer, _
                                             ByVal nYDest As Integer, _
                                             ByVal nWidth As Integer, _
                                             ByVal nHeight As Integer, _
                                             ByVal hdcSrc As IntPtr, _
                                             ByVal nXSrc As Integer, _
                                             ByVal nYSrc As Integer, _
                                             ByVal dwRop As Integer) As Boolean
    'ディスプレイ装置のデバイスコンテキストの取得
    Public Sub CaptureScreen(ByVal frm As Form)
        'ディスプレイにある描画域（Graphics）を作成する
        Dim dispGrpC As Graphics = frm.CreateGraphics
        Dim frmSize As System.Drawing.Size = frm.Size
        'メモリ上に描画域（Graphics）を作成する
        HardCopyImage = New Bitmap(frmSize.Width, frmSize.Height, dispGrpC)
        Dim memGrpC As Graphics = Graphics.FromImage(HardCopyImage)

        'ディスプレイのコンテキストを取得する
        Dim dispGrpD As IntPtr = dispGrpC.GetHdc()
        'メモリ上のコンテキストを取得する
        Dim memGrpC_D As IntPtr = memGrpC.GetHdc()

        'メモリビットマップにディスプレイの内容に等しいビットマップ（コピー）を作成する
        BitBlt(memGrpC_D, 0, 0, frm.ClientRectangle.Width, frm.ClientRectangle.Height, _
              dispGrpD, 0, 0, CType((13369376), Integer))

        'コンテキストの開放
        dispGrpC.ReleaseHdc(dispGrpD)
        ' Each handle is released before its Graphics object is disposed, because a Graphics
        ' cannot be drawn through while its handle is held.
        memGrpC.ReleaseHdc(memGrpC_D)
        memGrpC.Dispose()
        dispGrpC.Dispose()
    End Sub
End Module
