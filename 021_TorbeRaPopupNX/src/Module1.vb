Imports System.IO
Imports System.Xml
Imports System.Drawing.Imaging
Imports TRZR_ClassLibrary

Namespace TorbeRaPopup.NX
'ポップアップビューア共通変数（レジストリ TorbeRa.NP から読む）
Module Module1
    ''' <summary>
    ''' Filled by PathSetSub and PopupRegistrySub and read by the popup forms.
    ''' </summary>
    Public perDPIX As Single, perDPIY As Single, TRZR_Path As String
    Public MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color
    Public fontName1 As String, fontSize1 As String
    Public ImageFolder As String, ThumbsFolder As String, linkFolder As String, VideoInfoFolderPath As String
    Public weatherFile As String, KionFile As String, splWeatherImageFolder As String, splWeatherTextFile As String
    ''' <summary>
    ''' Indexed 0 to 29 by the numbers in splWeatherTextFile.
    ''' </summary>
    Public splWeatherText(29) As String
    Public rtfFile As String, datFile As String
    Public RtfTopics As New RichTextBox
    Public RtfBuffer(7) As RichTextBox
    Public Tab2PageSu As Integer
    Public pageOrder(7) As String
    Public tabName(6) As String

    ''記念写真
    Public PicMaxKensu As Integer = CInt(GetSetting("TorbeRa.NP", "Photo", "PicMaxKensu", "99"))
    Public picKensu As Integer
    Public picFileName() As String, picThumbs() As Image, picComment() As String
    Public picPopSw As Integer = 0                  '1=写真のポップアップ表示をしない
    Public picPopFrColor As Color = Color.Black     'ポップアップ表示の文字色

    ''動画
    Public VideoKensu As Integer, videoXmlFile As String
    Public xmlVideoDoc As XmlDocument, xmlVideoRoot As XmlElement
    Public videoBaseNameArray() As String, videoPathArray() As String, imgFNameArray() As String
    Public videoTitleArray() As String, videoCommentArray() As String

    ''' <summary>
    ''' All diary folders hang off TRZR_Path. With the default "" they become paths relative to the
    ''' current directory. The weather image files sit under the program folder instead.
    ''' </summary>
    Public Sub PathSetSub()
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", "")
        ImageFolder = TRZR_Path & "IMAGE\"
        ThumbsFolder = TRZR_Path & "IMAGE\Thumbs\"
        linkFolder = TRZR_Path & "FileLinkFolder\"      'リンクの txt ファイル
        VideoInfoFolderPath = TRZR_Path & "VideoInfoFolder\"
        weatherFile = TRZR_Path & "Weather.dat"
        KionFile = TRZR_Path & "Kion.dat"
        splWeatherImageFolder = Application.StartupPath & "\ImportDataFolder\splWeatherImageFolder"
        splWeatherTextFile = splWeatherImageFolder & "\splWeatherTextFile.txt"
    End Sub

    Public Sub PopupRegistrySub()
        PathSetSub()
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        fontName1 = GetSetting("TorbeRa.NP", "StartUp", "fontName1", "ＭＳ Ｐゴシック")
        fontSize1 = GetSetting("TorbeRa.NP", "StartUp", "fontSize1", "10")
        ' Implicit conversion from the stored text to Integer.
        Tab2PageSu = GetSetting("TorbeRa.NP", "StartUp", "tab2PageSu", "5")
        ' The array is replaced by the split result, so its length is the number of comma items.
        ' The default gives 8.
        pageOrder = GetSetting("TorbeRa.NP", "StartUp", "pageOrder", "1,2,3,4,5,6,7,8").Split(","c)
        For i As Integer = 0 To 6
            ' The default tab names are "2" to "8" for i = 0 to 6.
            tabName(i) = GetSetting("TorbeRa.NP", "StartUp", "tabName" & i, CStr(i + 2))
        Next
    End Sub

    Public Sub splWeatherTextGetSub()
        ' Clears old text first so that slots missing from a new file read as Nothing.
        Array.Clear(splWeatherText, 0, splWeatherText.Length)
        If File.Exists(splWeatherTextFile) = True Then
            For Each line As String In File.ReadAllLines(splWeatherTextFile, System.Text.Encoding.GetEncoding("shift_jis"))
                ' Each line is "index<TAB>text". Indices above 29 are ignored, while "3<TAB>text"
                ' fills slot 3.
                Dim str() As String = line.Split(vbTab)
                If CInt(str(0)) <= splWeatherText.GetUpperBound(0) Then splWeatherText(CInt(str(0))) = str(1).Trim
            Next
        End If
    End Sub

    ''' <summary>
    ''' dateStr は yyyy/MM/dd（または yyyyMMdd）。rtfFile と datFile を設定し、どちらかがあれば True
    ''' </summary>
    Public Function DiaryDataCheck(ByVal dateStr As String) As Boolean
        ' "yyyy/MM/dd" becomes yyyyMMdd, and its first six characters name the month folder.
        dateStr = Replace(dateStr, "/", "")
        Dim strYearAndMonth As String = TRZR_Path & Left(dateStr, 6) & "\"
        ' rtfFile and datFile are set even when the function returns False. Callers read them
        ' after the call.
        rtfFile = strYearAndMonth & dateStr & ".rtf"
        datFile = strYearAndMonth & dateStr & ".dat"
        Return File.Exists(rtfFile) Or File.Exists(datFile)
    End Function

    Private Const EM_SETPARAFORMAT As Integer = 1095, PFM_SPACEBEFORE As Integer = &H40, PFM_SPACEAFTER As Integer = &H80, PFM_LINESPACING As Integer = &H100
    ''' <summary>
    ''' Sends three EM_SETPARAFORMAT messages, each with one mask bit. Message 177 is EM_SETSEL, and
    ''' (0, -1) selects all text so each change reaches every paragraph.
    ''' </summary>
    Public Sub dySpacingAndLineSpacingResetSub(ByRef RTBox As RichTextBox)
        'RichTextBoxのLineSpace等をリセット（段落前後の余白と行間を標準に）
        With RTBox
            .SelectAll()
            Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI
            buf.SendMessageAPI(.Handle.ToInt32, 177, 0, -1) 'select all
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_SPACEBEFORE
                .dySpaceBefore = 0
            End With
            buf.SendMessageAPI(.Handle.ToInt32, EM_SETPARAFORMAT, 0)
            buf.SendMessageAPI(.Handle.ToInt32, 177, 0, -1) 'select all
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_SPACEAFTER
                .dySpaceAfter = 0
            End With
            buf.SendMessageAPI(.Handle.ToInt32, EM_SETPARAFORMAT, 0)
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_LINESPACING
                ' Rule 5 reads dyLineSpacing in twentieths of a line, so 20 means single spacing.
                .bLineSpacingRule = 5
                .dyLineSpacing = 20
            End With
            buf.SendMessageAPI(.Handle.ToInt32, 177, 0, -1) 'select all
            buf.SendMessageAPI(.Handle.ToInt32, EM_SETPARAFORMAT, 0)
            .SelectionLength = 0
        End With
    End Sub

    ''' <summary>
    ''' Draws directly on the control through CreateGraphics. Nothing is kept, so it has to be
    ''' called again after each repaint.
    ''' </summary>
    Public Sub GridDrawSub(ByRef RTB As RichTextBox)
        '各行の下に罫線を描く
        Dim blueP As New Pen(BaseMiddleColor2)
        Dim g As Graphics = RTB.CreateGraphics
        Dim recentTop As Integer = 0, i3 As Integer = 0
        Do
            i3 += 1
            ' Lines that hold text use their own top minus 2. Past the last line the index comes
            ' back ≤ 0, and spacing is extrapolated as font height + 7*perDPIY until the client
            ' bottom. A 16-pixel font at 96 DPI gives lines every 23 pixels.
            Dim CharIndexTop As Integer = RTB.GetFirstCharIndexFromLine(i3)
            If CharIndexTop > 0 Then
                recentTop = RTB.GetPositionFromCharIndex(CharIndexTop).Y - 2
            Else
                recentTop = recentTop + RTB.Font.Height + (7 * perDPIY)
                If recentTop >= RTB.ClientSize.Height Then Exit Do
            End If
            g.DrawLine(blueP, 1, recentTop, RTB.ClientSize.Width - 2, recentTop)
        Loop
        g.Dispose()
        blueP.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a clip region with an arc of size Hankei at each corner, the bottom arcs slightly
    ''' widened. It uses the current panel size, so a resized panel needs it run again.
    ''' </summary>
    Public Sub PhotoPanelInitSub(ByRef Pnl As Panel, ByRef Hankei As Integer)
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        gp.StartFigure()
        gp.AddArc(New Rectangle(0, 0, Hankei, Hankei), 180, 90)
        gp.AddArc(New Rectangle(Pnl.Width - Hankei, 0, Hankei, Hankei), -90, 90)
        gp.AddArc(New Rectangle(Pnl.Width - Hankei - 4, Pnl.Height - Hankei - 4, Hankei + 4, Hankei + 4), 0, 90)
        gp.AddArc(New Rectangle(0, Pnl.Height - Hankei, Hankei + 4, Hankei), 90, 90)
        gp.CloseFigure()
        Dim myRegion As New Region(gp)
        Pnl.Region = myRegion
        gp.Dispose()
    End Sub

    ''' <summary>
    ''' Traces the corner arcs in BaseMiddleColor just inside the clip region that PhotoPanelInitSub
    ''' set.
    ''' </summary>
    Public Sub PhotoPanelPaintSub(ByRef Pnl As Panel, ByRef Hankei As Integer, ByRef e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim pen0 As New Pen(BaseMiddleColor, 1)
        g.DrawArc(pen0, New Rectangle(0, 0, Hankei - 4, Hankei - 4), 180, 90)
        g.DrawArc(pen0, New Rectangle(Pnl.Width - Hankei, 0, Hankei, Hankei), -90, 90)
        g.DrawArc(pen0, New Rectangle(Pnl.Width - Hankei - 2, Pnl.Height - Hankei - 2, Hankei, Hankei), 0, 90)
        g.DrawArc(pen0, New Rectangle(0, Pnl.Height - Hankei, Hankei + 4, Hankei), 90, 90)
        pen0.Dispose()
    End Sub

    ''' <summary>
    ''' PictureBoxの画像を半透明にしたものに替え、元の画像を返す（MouseLeaveで戻す）
    ''' </summary>
    Public Function PicAlphaDispFunction(ByRef PicBox As PictureBox) As Image
        ' With no image, nothing changes and Nothing is returned. Otherwise the caller gets the
        ' original back to restore later, while the box shows the copy.
        Dim orgImage As Image = PicBox.Image
        If orgImage Is Nothing Then Return Nothing
        Dim canvas As New Bitmap(orgImage.Width, orgImage.Height)
        Using g As Graphics = Graphics.FromImage(canvas)
            ' Matrix33 scales alpha, so 0.5 draws every pixel at half opacity.
            Dim CM As New ColorMatrix With {.Matrix33 = 0.5F}
            Dim IA As New ImageAttributes()
            IA.SetColorMatrix(CM)
            g.DrawImage(orgImage, New Rectangle(0, 0, canvas.Width, canvas.Height), 0, 0, orgImage.Width, orgImage.Height, GraphicsUnit.Pixel, IA)
            IA.Dispose()
        End Using
        PicBox.Image = canvas
        Return orgImage
    End Function
End Module
End Namespace
