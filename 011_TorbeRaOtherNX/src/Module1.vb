' Holds application-wide display state (DPI factors, theme colours, font settings and paragraph
' spacing) plus helpers that depend on it. CommonInitializeSub loads this state from the user's
' stored settings and must run first, because PicAlphaDispSub and CornerRoundSub scale by perDpiX
' and perDpiY, and MdRichTextBox and frmHelp1 read GridColor, lineSpacing and the base colours.
' The other routines draw a semi-transparent picture, read and write RichTextBox numbering through
' SendMessageAPI, and clip a form to rounded corners.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports TRZR_ClassLibrary

Module Module1
    Public perDpiX As Single, perDpiY As Single, TRZR_Path As String, MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color, fontName1 As String, fontSize1 As String, GridColor As Color
    Public spaceAfterPx As Short, lineSpacing As Short, fmWeather As frmWeather, DarkMode As Boolean
    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        With mme.CreateGraphics
            ' Each factor is the screen DPI over 96, so 144 DPI gives 1.5.
            perDpiX = .DpiX / 96
            perDpiY = .DpiY / 96
            .Dispose()
        End With
        ' Colours are stored as Win32 values, whose low byte is red, so stored values are in
        ' blue-green-red order. The grey defaults read the same either way.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
        GridColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "GridColor", "&HCCCCCC"))
        fontName1 = GetSetting("TorbeRa.NP", "StartUp", "fontName1", "ＭＳ Ｐゴシック")
        ' The stored size is parsed with CInt, so a non-numeric setting throws here.
        fontSize1 = CInt(GetSetting("TorbeRa.NP", "StartUp", "fontSize1", "10"))
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", "")

    End Sub

    Public Sub PicAlphaDispSub(ByRef PicBox As PictureBox, Alpha As Single, BgColor As Color)
        Try
            Using MyImage As Image = New Bitmap(PicBox.Image)
            Using g As Graphics = PicBox.CreateGraphics
                ' The canvas is the image size plus 2 pixels each way, scaled by DPI; a 100×50
                ' image at 1.5 gives 153×78.
                Dim canvas As New Bitmap(CInt((MyImage.Width + 2) * perDpiX), CInt((MyImage.Height + 2) * perDpiY))
                Using g2 As Graphics = Graphics.FromImage(canvas)
                    g2.Clear(BgColor)
                    Dim CM As ColorMatrix = New ColorMatrix()
                    CM.Matrix00 = 1
                    CM.Matrix11 = 1
                    CM.Matrix22 = 1
                    ' Only the alpha entry is scaled, so colours stay unchanged and each pixel's
                    ' opacity is multiplied by Alpha. At 0.5, an opaque pixel blends half-and-half
                    ' with BgColor.
                    CM.Matrix33 = Alpha
                    CM.Matrix44 = 1
                    Dim IA As ImageAttributes = New ImageAttributes()
                    IA.SetColorMatrix(CM)
                    g2.DrawImage(MyImage, New Rectangle(0, 0, PicBox.Width, PicBox.Height), 0.0F, 0.0F, (MyImage.Width + 2) * perDpiX, (MyImage.Height + 2) * perDpiY, GraphicsUnit.Pixel, IA)

                    ' The canvas is drawn straight onto the PictureBox's screen surface, so the
                    ' result lasts only until the control next repaints.
                    g.DrawImage(canvas, 0, 0)
                    CM = Nothing
                    IA.Dispose()
                End Using

                canvas.Dispose()
            End Using
            End Using
        Catch EX As Exception

        End Try
    End Sub
    Public Function getBulletNumbering(ByRef RTB As RichTextBox) As Integer

        Dim sndMeg As SendMessageAPI = New SendMessageAPI
        sndMeg.ParaFormat.cbSize = Len(sndMeg.ParaFormat)
        sndMeg.ParaFormat.dwMask = 40992
        sndMeg.SendMessageAPI(RTB.Handle.ToInt32, 1085, 0)
        ' The result is whatever SendMessageAPI left in ParaFormat.wNumbering after message 1085.
        getBulletNumbering = sndMeg.ParaFormat.wNumbering

    End Function
    Public Sub setBulletNumberingSub(ByRef RTB As RichTextBox, ByVal bType As Integer, ByVal start As Integer) '1:ノーマル 2:英 3:ローマ.語頭大文字 4:ローマ 5:漢数字 6:漢数字.位取り 7:漢数字一.二

        Dim wNumbering As Integer = 0 '0:しない 1:パーセント 2:アラビア数字 3:漢数字
        Dim wNumberingStyle As Integer = 0 'ぶら下げ,整列 0:無 256:右整列 512:中央寄せ

        ' Types 1 to 7 map to a numbering kind and a style, and any other value clears numbering.
        ' For example, bType 6 sends wNumbering 3 with style 256 and dxOffset 380.
        Select Case bType
            Case 1 : wNumbering = 1 : wNumberingStyle = 0 'ノーマル
            Case 2 : wNumbering = 2 : wNumberingStyle = 0 '英
            Case 3 : wNumbering = 2 : wNumberingStyle = 256 'ローマ.語頭大文字
            Case 4 : wNumbering = 2 : wNumberingStyle = 512 'ローマ
            Case 5 : wNumbering = 3 : wNumberingStyle = 0 '漢数字
            Case 6 : wNumbering = 3 : wNumberingStyle = 256 '漢数字.位取り
            Case 7 : wNumbering = 3 : wNumberingStyle = 512 '漢数字一.二
            Case Else : wNumbering = 0 : wNumberingStyle = 0
        End Select
        Dim sndMeg As New SendMessageAPI
        sndMeg.ParaFormat.cbSize = Len(sndMeg.ParaFormat)
        sndMeg.ParaFormat.dwMask = 40996 '現在のスタイル＆マスクの合計値
        sndMeg.ParaFormat.wNumbering = wNumbering
        sndMeg.ParaFormat.wNumberingStart = start
        sndMeg.ParaFormat.wNumberingStyle = wNumberingStyle
        ' The indent depends only on the kind: 0 when there is no numbering, 305 for kind 1, and
        ' 380 for kinds 2 and 3.
        sndMeg.ParaFormat.dxOffset = IIf(wNumbering = 0, 0, IIf(wNumbering = 1, 305, 380))
        sndMeg.SendMessageAPI(RTB.Handle.ToInt32, 1095, 0)
    End Sub

    Public Sub CornerRoundSub(ByRef Frm As Form)
        ' The corner size is 20 pixels scaled by DPI, e.g. 30 at 1.5. The path uses the form's
        ' size at call time, so a resized form needs another call.
        Dim XY As Integer = 20 * perDpiX
        Dim g As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        With g
            .StartFigure()
            .AddArc(New Rectangle(0, 0, XY, XY), 180, 90) ' StartAngle 180, SweepAngle 90
            .AddLine(Frm.Width - XY, 0, XY, 0)
            .AddArc(New Rectangle(Frm.Width - XY, 0, XY, XY), 270, 90) ' StartAngle -90, SweepAngle 90
            .AddLine(Frm.Width, Frm.Height - XY, Frm.Width, XY)
            .AddArc(New Rectangle(Frm.Width - XY, Frm.Height - XY, XY, XY), 0, 90) ' StartAngle 0, SweepAngle 90
            .AddLine(XY, Frm.Height, Frm.Width - XY, Frm.Height)
            .AddArc(New Rectangle(0, Frm.Height - XY, XY, XY), 90, 90) ' StartAngle 90, SweepAngle 90
            .AddLine(0, Frm.Height - XY, 0, XY)
            .CloseFigure()
        End With
        Frm.Region = New Region(g)

        g.Dispose()
    End Sub

End Module
