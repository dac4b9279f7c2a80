Imports System.IO
Imports System.Xml
Imports System.Drawing.Imaging
Imports TRZR_ClassLibrary

'JaldaZa.NX（ビューア群）共通変数と共通処理。値はレジストリ TorbeRa.NP から読む
Public Module Module1
    Public perDPIX As Single, perDPIY As Single, TRZR_Path As String, DarkMode As Boolean
    Public MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color
    Public fontName1 As String, fontSize1 As String, rokuyoFlag As Short

    '呼び出し元から渡された値
    Public cmdToday As String, cmdTab As Short, cmdString As String
    Public currDate As Date                     'ノートビューア／マルチビューアの表示日

    'ページ（タブ）
    Public tab2PageSu As Integer
    Public tabName(6) As String, curTabName(6) As String, TabSu As Integer
    Public pageOrder(7) As String
    Public RtfTopics As New RichTextBox
    Public RtfBuffer(7) As RichTextBox
    Public RtfCurrent() As RichTextBox, RtfOriginal() As RichTextBox
    Public rtfFile As String, datFile As String

    'フォルダ・ファイル
    Public ImageFolder As String, ThumbsFolder As String, FileLinkFolder As String, VideoInfoFolderPath As String
    Public weatherFile As String, KionFile As String, splWeatherImageFolder As String, splWeatherTextFile As String
    Public splWeatherText(29) As String

    '記念写真
    Public PicMaxKensu As Integer = CInt(GetSetting("TorbeRa.NP", "Photo", "PicMaxKensu", "99"))
    Public picPopupIndex As Integer = 999
    Public ImageCheck() As Boolean, ImageSave() As Image, ImageDate() As Date, ImageName() As String, ImageComment() As String, ImageKensu As Integer

    '動画
    Public VideoKensu As Integer, videoXmlFile As String
    Public xmlVideoDoc As XmlDocument, xmlVideoRoot As XmlElement
    Public videoBaseNameArray() As String, videoPathArray() As String, imgFNameArray() As String
    Public videoTitleArray() As String, videoCommentArray() As String

    'ビューアの設定（frmTool2：ノートビューア、frmTool1：マルチビューア）
    Public noteViewYobi As Integer, noteViewCrLf As Integer, noteViewThumb As Integer
    Public multiViewRows As Integer, multiViewCrLf As Integer, multiViewThumb As Integer

    '開いている画面
    Public fmNoteView As frmNoteView, fmMultiView As frmMultiview, fmSearch As frmSearch, fmExport As frmExport
    Public fmPrint As Object            '印刷画面（TorbeRaPrint.NX frmPrint：DateTimePicker1/2）

    Public HardCopyImage As Bitmap

    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        With mme.CreateGraphics
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        ' TRZR_Path is joined directly to folder and file names, so it must end with a backslash.
        ' With the empty default, every derived path is relative to the current directory.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", "")
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        ' The setting holds a Win32 color value. The "&H888888" default is a hex string that VB
        ' converts to an Integer before FromWin32 reads it.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        ' All four theme colors are derived from MainBgColor through BaseColorComp, so changing
        ' the main color changes them together.
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
        fontName1 = GetSetting("TorbeRa.NP", "StartUp", "fontName1", "ＭＳ Ｐゴシック")
        fontSize1 = GetSetting("TorbeRa.NP", "StartUp", "fontSize1", "10")
        rokuyoFlag = GetSetting("TorbeRa.NP", "design", "rokuyoFlag", "1")
        tab2PageSu = GetSetting("TorbeRa.NP", "StartUp", "tab2PageSu", "5")
        ' Split replaces the declared array, so pageOrder has one entry per comma-separated value.
        ' Each entry is a 1-based index into RtfBuffer; the default gives "1" to "8".
        pageOrder = GetSetting("TorbeRa.NP", "StartUp", "pageOrder", "1,2,3,4,5,6,7,8").Split(","c)
        For i As Integer = 0 To 6
            tabName(i) = GetSetting("TorbeRa.NP", "StartUp", "tabName" & i, CStr(i + 2))
        Next
        ' Boxes are created only when missing, so repeated calls from each form's constructor
        ' reuse the same eight boxes.
        For i As Integer = 0 To 7
            If RtfBuffer(i) Is Nothing Then RtfBuffer(i) = New RichTextBox
        Next
        ' The setting is read again here, so a value changed after the module was first loaded is
        ' picked up.
        PicMaxKensu = GetSetting("TorbeRa.NP", "Photo", "PicMaxKensu", "99")

        ' For example, a TRZR_Path of C:\Data\ gives an ImageFolder of C:\Data\IMAGE\ and a
        ' ThumbsFolder of C:\Data\IMAGE\Thumbs\.
        ImageFolder = TRZR_Path & "IMAGE\"
        ThumbsFolder = TRZR_Path & "IMAGE\Thumbs\"
        FileLinkFolder = TRZR_Path & "FileLinkFolder\"
        VideoInfoFolderPath = TRZR_Path & "VideoInfoFolder\"
        weatherFile = TRZR_Path & "Weather.dat"
        KionFile = TRZR_Path & "Kion.dat"
        ' Unlike the paths above, this folder sits under the program's own folder, not under
        ' TRZR_Path.
        splWeatherImageFolder = Application.StartupPath & "\ImportDataFolder\splWeatherImageFolder"
        splWeatherTextFile = splWeatherImageFolder & "\splWeatherTextFile.txt"

        '各ビューアの設定（frmTool1/frmTool2 が保存したもの）
        noteViewYobi = GetSetting("TorbeRa.NP", "NoteView", "noteViewYobi", "0")
        noteViewCrLf = GetSetting("TorbeRa.NP", "NoteView", "noteViewCrLf", "0")
        noteViewThumb = GetSetting("TorbeRa.NP", "NoteView", "noteViewThumb", "1")
        multiViewRows = GetSetting("TorbeRa.NP", "MultiView", "MultiViewRows", "1")
        multiViewCrLf = GetSetting("TorbeRa.NP", "MultiView", "MultiViewCrlf", "0")
        multiViewThumb = GetSetting("TorbeRa.NP", "MultiView", "MultiViewThumb", "1")
    End Sub

    ''' <summary>
    ''' The corner diameter is 20 pixels scaled by DPI, so it becomes 30 at perDPIX 1.5. The region
    ''' is built from the current Width and Height, so it has to be rebuilt after a resize.
    ''' </summary>
    Public Sub CornerRoundSub(ByRef Frm As Form)
        Dim XY As Integer = 20 * perDPIX
        Dim g As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        With g
            .StartFigure()
            ' The four arcs run clockwise from the top-left corner, and the lines join them into
            ' one closed outline.
            .AddArc(New Rectangle(0, 0, XY, XY), 180, 90)
            .AddLine(Frm.Width - XY, 0, XY, 0)
            .AddArc(New Rectangle(Frm.Width - XY, 0, XY, XY), 270, 90)
            .AddLine(Frm.Width, Frm.Height - XY, Frm.Width, XY)
            .AddArc(New Rectangle(Frm.Width - XY, Frm.Height - XY, XY, XY), 0, 90)
            .AddLine(XY, Frm.Height, Frm.Width - XY, Frm.Height)
            .AddArc(New Rectangle(0, Frm.Height - XY, XY, XY), 90, 90)
            .AddLine(0, Frm.Height - XY, 0, XY)
            .CloseFigure()
        End With
        ' The Region keeps its own copy of the shape, which is why the path can be disposed
        ' straight after.
        Frm.Region = New Region(g)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' pnl is late-bound and only needs a ClientSize. The gradient runs from BaseColor at the top
    ''' to BaseLightColor at the bottom. A client area of zero width or height cannot be used,
    ''' because LinearGradientBrush rejects an empty rectangle.
    ''' </summary>
    Public Sub DrawGradationSub(ByRef pnl As Object, gr As System.Drawing.Graphics, BaseColor As System.Drawing.Color, BaseLightColor As System.Drawing.Color)
        Dim w As Integer = pnl.ClientSize.Width
        Dim h As Integer = pnl.ClientSize.Height
        Dim gb As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, w, h), BaseColor, BaseLightColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        gr.FillRectangle(gb, New Rectangle(0, 0, w, h))
        gb.Dispose()
    End Sub

    '印刷用に画面の画像を HardCopyImage に取る
    Public Sub CaptureScreen(ByVal frm As Form)
        ' Each call replaces HardCopyImage with a new bitmap covering the whole window, borders
        ' included.
        HardCopyImage = New Bitmap(frm.Width, frm.Height)
        frm.DrawToBitmap(HardCopyImage, New Rectangle(0, 0, frm.Width, frm.Height))
    End Sub

    Public Sub splWeatherTextGetSub()
        ' All 30 slots are cleared first, so a missing file leaves every description empty.
        Array.Clear(splWeatherText, 0, splWeatherText.Length)
        If File.Exists(splWeatherTextFile) = True Then
            For Each line As String In File.ReadAllLines(splWeatherTextFile, System.Text.Encoding.GetEncoding("shift_jis"))
                ' Each Shift_JIS line is "number<TAB>text". For example, a line "3<TAB>text"
                ' stores "text" in slot 3. Numbers above 29 are skipped. A line with no tab or
                ' with a non-numeric first field throws.
                Dim str() As String = line.Split(vbTab)
                If CInt(str(0)) <= splWeatherText.GetUpperBound(0) Then splWeatherText(CInt(str(0))) = str(1).Trim
            Next
        End If
    End Sub

    ''' <summary>
    ''' dateStr は yyyy/MM/dd（または yyyyMMdd）。rtfFile と datFile を設定し、どちらかがあれば True
    ''' </summary>
    Public Function DiaryDataCheck(ByVal dateStr As String) As Boolean
        ' A date such as yyyy/MM/dd becomes yyyyMMdd. Its first six characters, yyyyMM, name the
        ' month folder under TRZR_Path.
        dateStr = Replace(dateStr, "/", "")
        Dim strYearAndMonth As String = TRZR_Path & Left(dateStr, 6) & "\"
        rtfFile = strYearAndMonth & dateStr & ".rtf"
        datFile = strYearAndMonth & dateStr & ".dat"
        ' Or evaluates both checks. rtfFile and datFile are set even when the result is False, and
        ' DiaryPageReadFunction relies on them being set.
        Return File.Exists(rtfFile) Or File.Exists(datFile)
    End Function

    ''' <summary>
    ''' 一日分の日記を読み、タブ位置 tabIdx のページ（0はトピックスと本文）を返す。crlf=1 なら改行を詰める。
    ''' 読めなければ Nothing。rtfOrg には入力したままの書式の RTF が入る
    ''' </summary>
    Public Function DiaryPageReadFunction(dateStr As String, tabIdx As Integer, crlf As Integer, ByRef rtfOrg As String) As String
        ' rtfOrg is reset first, so a caller never keeps a previous day's RTF when this returns
        ' Nothing.
        rtfOrg = ""
        If Not DiaryDataCheck(dateStr) Then Return Nothing
        Using rtb As New RichTextBox
            ' The temporary box is disposed after the split, but its results stay in the shared
            ' RtfTopics and RtfBuffer. Those hold only the day read most recently.
            Call New DiaryReadWrite().diaryLoad(rtb, rtfFile, datFile)
            Call New DiaryReadWrite().DiarySplit(rtb, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu)
        End Using
        ' tabIdx picks a position in pageOrder, and that 1-based value picks the buffer. With
        ' pageOrder "3,1,2,…", tabIdx 0 reads RtfBuffer(2).
        Dim page As RichTextBox = RtfBuffer(CInt(pageOrder(tabIdx)) - 1)
        ' rtfOrg holds only the page's formatted RTF. The topics are added to the plain text
        ' below, not to rtfOrg.
        rtfOrg = page.Rtf
        Dim txt As String = page.Text
        ' Only display position 0 gets the topics, which are put first and separated by a line
        ' feed.
        If tabIdx = 0 AndAlso RtfTopics.Text.Trim <> "" Then txt = RtfTopics.Text.Trim & vbLf & txt
        ' With crlf 1, CR is removed and LF becomes a space, so "a" CR LF "b" becomes "a b".
        If crlf = 1 Then txt = Replace(Replace(txt, vbCr, ""), vbLf, " ")
        ' With crlf 1 no CR or LF is left, so trailing breaks survive only as trailing spaces.
        Return txt.TrimEnd(vbLf, vbCr)
    End Function

    ''' <summary>
    ''' ノートビューアの一日分：RichTextBox に本文を表示し、拡大表示用に RtfOriginal/RtfCurrent(dayIdx) も埋める
    ''' </summary>
    Public Sub DiaryReadAndDispSub(dateStr As String, rtb As RichTextBox, tabIdx As Integer, crlf As Integer, dayIdx As Integer)
        Dim rtfOrg As String = ""
        Dim txt As String = DiaryPageReadFunction(dateStr, tabIdx, crlf, rtfOrg)
        ' Both boxes are cleared first, so a day with no diary shows empty and loses no earlier
        ' day's text.
        rtb.Clear()
        RtfOriginal(dayIdx).Clear()
        If txt IsNot Nothing Then
            rtb.Text = txt
            ' RtfOriginal gets the formatted page only when there is one. RtfCurrent always
            ' mirrors the plain text shown in rtb.
            If rtfOrg <> "" Then RtfOriginal(dayIdx).Rtf = rtfOrg
        End If
        RtfCurrent(dayIdx).Rtf = rtb.Rtf
    End Sub

    ''' <summary>
    ''' バッチビューアの一日分：表示順の各ページの本文（tab2PageSu 個以上の配列）
    ''' </summary>
    Public Function DiaryReadAndDispForBatchFunc(dateStr As String, crlf As Integer) As String()
        ' The result always has eight slots. Slots past tab2PageSu stay Nothing, and an invalid
        ' date or a day with no files returns all Nothing.
        Dim rda(7) As String
        If Not IsDate(dateStr) OrElse Not DiaryDataCheck(dateStr) Then Return rda
        ' The count is capped at 8 to fit rda. For example, a tab2PageSu of 5 reads positions 0 to
        ' 4.
        For i As Integer = 0 To Math.Min(tab2PageSu, 8) - 1
            ' The "" literal is passed as a temporary, so the page RTF is discarded. Each call
            ' reloads and splits the whole day again.
            rda(i) = DiaryPageReadFunction(dateStr, i, crlf, "")
        Next
        Return rda
    End Function

    ''' <summary>
    ''' 一日分の記念写真のサムネイルを PicBox(firstIdx～) に並べる。Tag は「ファイル名/コメント」
    ''' </summary>
    Public Sub ThumbsDisplaySub(dateStr As String, basePanel As Panel, firstIdx As Integer, PicBox() As PictureBox, tTip As ToolTip, thumbFlag As Integer)
        Dim ymd As String = Replace(dateStr, "/", "")
        Dim dirDate As String = ImageFolder & ymd & "\"
        Dim kensu As Integer = 0, photoList() As String = Nothing
        ' Every slot from firstIdx to firstIdx + PicMaxKensu - 1 is reset, even with no photos.
        ' PicBox must therefore hold at least that many entries.
        For k As Integer = 0 To PicMaxKensu - 1
            PicBox(firstIdx + k).Visible = False
            PicBox(firstIdx + k).Image = Nothing
            PicBox(firstIdx + k).Tag = ""
        Next
        If thumbFlag = 0 OrElse Not Directory.Exists(dirDate) Then Exit Sub
        Dim reader As New PictureReadAndDisp2
        ' The loop below uses kensu as the day's photo count and photoList as their paths.
        reader.PicPathAndNameGetSub(dirDate, ymd, kensu, photoList)
        Dim x As Integer = 0
        ' Only the first PicMaxKensu photos are shown; any further ones are ignored.
        For k As Integer = 0 To Math.Min(kensu, PicMaxKensu) - 1
            Dim pb As PictureBox = PicBox(firstIdx + k)
            Dim fName As String = Path.GetFileName(photoList(k)), comment As String = ""
            reader.PicCommentGetSub(fName, comment, dirDate & ymd & ".txt")
            Dim thumbFile As String = ThumbsFolder & ymd & "\" & fName
            Try
                ' The thumbnail is used when it exists, otherwise the full photo. Copying into a
                ' new Bitmap inside Using lets the stream close, so the file is not left open.
                Using fs As New FileStream(If(File.Exists(thumbFile), thumbFile, photoList(k)), FileMode.Open, FileAccess.Read), src As Image = Image.FromStream(fs)
                    ' The image is scaled to exactly pb.Size, without keeping its aspect ratio.
                    pb.Image = New Bitmap(src, pb.Size)
                End Using
            Catch ex As Exception
                ' A file that cannot be read leaves an empty box, but the slot is still tagged,
                ' placed and shown.
                pb.Image = Nothing
            End Try
            ' File names cannot contain "/", so splitting the Tag at its first "/" gives back the
            ' name.
            pb.Tag = fName & "/" & comment
            ' Boxes are placed left to right with 2-pixel gaps. With a width of 40, the lefts are
            ' 0, 42 and 84.
            pb.Left = x
            pb.Top = 0
            x += pb.Width + 2
            ' Tabs in the comment become line breaks in the tooltip.
            tTip.SetToolTip(pb, Replace(If(comment, ""), vbTab, vbCrLf))
            pb.Visible = True
        Next
    End Sub

    ''' <summary>
    ''' その日にファイルリンク（FileLinkFolder\yyyyMMdd.txt）があれば記号を表示し、手のカーソルにする
    ''' </summary>
    Public Sub FileLinkDisplaySub(dateStr As String, i As Integer, PicBox() As PictureBox)
        Dim linkYes As Boolean = File.Exists(FileLinkFolder & Replace(dateStr, "/", "") & ".txt")
        PicBox(i).Visible = linkYes
        PicBox(i).Cursor = If(linkYes, Cursors.Hand, Cursors.Default)
    End Sub

    ''' <summary>
    ''' その日に動画（VideoInfoFolder\yyyyMMdd）があれば動画アイコンを表示する
    ''' </summary>
    Public Sub VideoLinkDisplaySub(dateStr As String, i As Integer, PicBox() As PictureBox)
        PicBox(i).Visible = Directory.Exists(VideoInfoFolderPath & Replace(dateStr, "/", ""))
    End Sub

    ''' <summary>
    ''' 天気マークの説明と気温をツールチップで表示する
    ''' </summary>
    Public Sub WeatherToolTipSub(wDate As Date, ctl As Control, pt As Point, tTip As ToolTip)
        Dim w As New Weather(weatherFile, splWeatherImageFolder)
        w.weatherDataRead(wDate.ToString("yyyy/MM/dd"))
        Dim str As String = ""
        ' WeatherMarkIdxPro is 1-based against splWeatherText, so mark 1 reads slot 0. A value of
        ' 0 or one past slot 29 adds no description. splWeatherText must already be loaded by
        ' splWeatherTextGetSub.
        If w.WeatherMarkIdxPro > 0 AndAlso w.WeatherMarkIdxPro - 1 <= splWeatherText.GetUpperBound(0) Then str = splWeatherText(w.WeatherMarkIdxPro - 1)
        Dim k As New KionInfo(KionFile)
        k.KionDataRead(wDate)
        If k.KionLStrLink <> "" Then str &= vbCrLf & "最低:" & k.KionLStrLink & "℃"
        If k.KionHStrLink <> "" Then str &= vbCrLf & "最高:" & k.KionHStrLink & "℃"
        If k.CommentLink <> "" Then str &= vbCrLf & k.CommentLink
        ' Trim drops the leading line break when there is no description. Nothing is shown when
        ' all the parts are empty.
        If str.Trim <> "" Then tTip.Show(str.Trim, ctl, pt)
    End Sub

    ''' <summary>
    ''' videoXmlFile must be set before this is called. When loading fails, a message is shown and
    ''' False is returned, and xmlVideoRoot is not updated.
    ''' </summary>
    Public Function videoXmlInitializeFunction() As Boolean
        xmlVideoDoc = New XmlDocument()
        Try
            Using str As New StreamReader(videoXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlVideoDoc.Load(str)
            End Using
        Catch ex As Exception
            MsgBox("ビデオ用XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Return False
        End Try
        xmlVideoRoot = xmlVideoDoc.DocumentElement
        Return True
    End Function

    ''' <summary>
    ''' This needs a successful videoXmlInitializeFunction first. The returned count equals the
    ''' number of VideoData elements. With none, it returns 0 and leaves the arrays as they were.
    ''' </summary>
    Public Function videoXmlReadFunction() As Integer
        Dim fNameCtr As Integer = -1
        For Each videoNode As XmlElement In xmlVideoRoot.SelectNodes("VideoData")
            fNameCtr += 1
            ' All five arrays grow together, so index k in each describes the k-th VideoData
            ' element. A child element that is missing leaves Nothing in its slot.
            ReDim Preserve videoBaseNameArray(fNameCtr)
            ReDim Preserve videoPathArray(fNameCtr)
            ReDim Preserve imgFNameArray(fNameCtr)
            ReDim Preserve videoTitleArray(fNameCtr)
            ReDim Preserve videoCommentArray(fNameCtr)
            videoBaseNameArray(fNameCtr) = videoNode.GetAttribute("name")
            For Each xmlPhoto As XmlElement In videoNode.ChildNodes
                Select Case xmlPhoto.Name
                    Case "VideoPath" : videoPathArray(fNameCtr) = xmlPhoto.InnerText
                    Case "ImageFileName" : imgFNameArray(fNameCtr) = xmlPhoto.InnerText
                    Case "VideoTitle" : videoTitleArray(fNameCtr) = xmlPhoto.InnerText
                    Case "VideoComment" : videoCommentArray(fNameCtr) = xmlPhoto.InnerText
                End Select
            Next
        Next
        Return fNameCtr + 1
    End Function

    ''' <summary>
    ''' PictureBoxの画像を半透明にしたものに替え、元の画像を返す
    ''' </summary>
    Public Function PicAlphaDispFunction(ByRef PicBox As PictureBox) As Image
        Dim orgImage As Image = PicBox.Image
        If orgImage Is Nothing Then Return Nothing
        Dim canvas As New Bitmap(orgImage.Width, orgImage.Height)
        Using g As Graphics = Graphics.FromImage(canvas)
            Dim IA As New ImageAttributes()
            ' A new ColorMatrix starts as identity, so setting Matrix33 to 0.5 only halves each
            ' pixel's alpha.
            IA.SetColorMatrix(New ColorMatrix With {.Matrix33 = 0.5F})
            g.DrawImage(orgImage, New Rectangle(0, 0, canvas.Width, canvas.Height), 0, 0, orgImage.Width, orgImage.Height, GraphicsUnit.Pixel, IA)
            IA.Dispose()
        End Using
        ' The box now shows the translucent copy. The caller receives the original to restore
        ' later; the result is Nothing when the box had no image.
        PicBox.Image = canvas
        Return orgImage
    End Function
End Module
