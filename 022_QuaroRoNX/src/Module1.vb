Imports System.IO
Imports TRZR_ClassLibrary

'QuaroRo.NX 共通変数（記念写真の全件ビューアと検索ウィンドウ）
Module Module1
    ''' <summary>
    ''' Filled by CommonInitializeSub, which both viewer forms call before ViewerLayoutSub uses the
    ''' scale factors and colours.
    ''' </summary>
    Public perDPIX As Single, perDPIY As Single, TRZR_Path As String, DarkMode As Boolean
    Public MainBgColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color
    Public ImageFolder As String, ThumbsFolder As String, PhotoKeywordXmlFile As String
    Public PicDispMaxKensu As Integer          '写真検索の上限件数（10～2000）

    Public Sub CommonInitializeSub(ByRef mme As Form) '共通　初期変数
        With mme.CreateGraphics
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        Dim Bc = New BaseColorComp(MainBgColor, "render")
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", "")
        ImageFolder = TRZR_Path & "IMAGE\"
        ThumbsFolder = TRZR_Path & "IMAGE\Thumbs\"
        PhotoKeywordXmlFile = TRZR_Path & "PhotoKeywordXmlFile.xml"
        ' Implicit conversion from the stored text to Integer, with a default of 100.
        PicDispMaxKensu = GetSetting("TorbeRa.NP", "SearchView", "PicDispMaxKensu", "100")
    End Sub

    Public Sub CornerRoundSub(ByRef Frm As Form)
        ' The corner arc size is 20 pixels scaled by DPI, so 30 at 144 DPI. The lines join the
        ' arcs into one outline that becomes the form's clip region.
        Dim XY As Integer = 20 * perDPIX
        Dim g As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        With g
            .StartFigure()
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
        Frm.Region = New Region(g)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' 記念写真のある日（IMAGE\yyyyMMdd）を古い順に返す
    ''' </summary>
    Public Function PhotoDaysGetFunction() As String()
        ' A missing folder yields an empty array, so callers loop zero times.
        If Not Directory.Exists(ImageFolder) Then Return New String() {}
        ' Only 8-digit numeric folder names count. For yyyyMMdd, sorting as text is the same as
        ' sorting by date.
        Dim days = (From d In Directory.GetDirectories(ImageFolder) Let n = Path.GetFileName(d)
                    Where n.Length = 8 AndAlso IsNumeric(n) Order By n Select n).ToArray()
        Return days
    End Function

    ''' <summary>
    ''' 一日分の写真（並び順）とコメントを読み、ListViewに日付グループとして加える。
    ''' findStr が空でなければコメントに含む写真だけ。加えた枚数を返す（上限 maxKensu）
    ''' </summary>
    Public Function PhotoListAddFunction(ymd As String, lv As ListView, findStr As String, maxKensu As Integer) As Integer
        Dim dirDate As String = ImageFolder & ymd & "\"
        Dim kensu As Integer = 0, photoList() As String = Nothing, added As Integer = 0
        Dim reader As New PictureReadAndDisp2
        ' The loop below uses kensu and photoList as this call leaves them.
        reader.PicPathAndNameGetSub(dirDate, ymd, kensu, photoList)
        Dim grp As ListViewGroup = Nothing
        For i As Integer = 0 To kensu - 1
            ' The limit counts every item already in the ListView, not just this day's, so a limit
            ' passed on each call caps the whole list.
            If lv.Items.Count >= maxKensu Then Exit For
            Dim fName As String = Path.GetFileName(photoList(i)), comment As String = ""
            reader.PicCommentGetSub(fName, comment, dirDate & ymd & ".txt")
            ' Tabs in the comment become line breaks for the tooltip and the label.
            comment = If(comment, "").Replace(vbTab, vbCrLf)
            ' An empty findStr adds every photo. Otherwise the match ignores case, kana type and
            ' width.
            If findStr <> "" AndAlso Globalization.CultureInfo.CurrentCulture.CompareInfo.IndexOf(comment, findStr,
                Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) < 0 Then Continue For
            ' The group is created only when the first photo passes, so days without a match add
            ' no empty group. The header shows the date with the day of the week in the current
            ' culture.
            If grp Is Nothing Then
                grp = New ListViewGroup(ymd, Date.ParseExact(ymd, "yyyyMMdd", Nothing).ToString("yyyy/MM/dd (ddd)"))
                lv.Groups.Add(grp)
            End If
            Dim thumbFile As String = ThumbsFolder & ymd & "\" & fName
            Dim img As Image = Nothing
            Try
                ' The thumbnail is preferred over the photo. The image is copied into a new Bitmap
                ' of the ImageList size, so the file is closed when Using ends.
                Using fs As New FileStream(If(File.Exists(thumbFile), thumbFile, photoList(i)), FileMode.Open, FileAccess.Read), src As Image = Image.FromStream(fs)
                    img = New Bitmap(src, lv.LargeImageList.ImageSize)
                End Using
            Catch ex As Exception
                ' A blank image on failure still takes a slot, so item image indices stay in step
                ' with the ImageList.
                img = New Bitmap(lv.LargeImageList.ImageSize.Width, lv.LargeImageList.ImageSize.Height)
            End Try
            lv.LargeImageList.Images.Add(img)
            Dim item As New ListViewItem(fName, lv.LargeImageList.Images.Count - 1, grp)
            ' The full path is kept here, and PhotoShowSub opens it.
            item.Tag = photoList(i)
            item.ToolTipText = comment
            lv.Items.Add(item)
            added += 1
        Next
        Return added
    End Function

    ''' <summary>
    ''' 選んだ写真を右の枠に表示し、日付・ファイル名・コメントをラベルに出す
    ''' </summary>
    Public Sub PhotoShowSub(item As ListViewItem, pic As PictureBox, lbl As Label)
        ' The previous picture is disposed before the next one loads. A load failure leaves the
        ' box empty, but the label is still updated.
        If pic.Image IsNot Nothing Then pic.Image.Dispose()
        pic.Image = Nothing
        Try
            Using fs As New FileStream(item.Tag, FileMode.Open, FileAccess.Read), src As Image = Image.FromStream(fs)
                pic.Image = New Bitmap(src)
            End Using
        Catch ex As Exception
        End Try
        ' Shows the date group header and the file name, then the comment on the next line.
        lbl.Text = item.Group.Header & "  " & item.Text & vbCrLf & item.ToolTipText
    End Sub

    ''' <summary>
    ''' 全件ビューアと検索ウィンドウ共通の画面（左に一覧、右に写真とコメント）
    ''' </summary>
    Public Sub ViewerLayoutSub(ByRef mme As Form, ByRef lv As ListView, ByRef pic As PictureBox, ByRef lbl As Label)
        ' The arguments are ByRef so the caller's fields receive the new controls. WithEvents
        ' fields then wire their handlers.
        Dim spl As New SplitContainer With {.Dock = DockStyle.Fill, .SplitterDistance = 420}
        lv = New ListView With {.Dock = DockStyle.Fill, .View = View.LargeIcon, .MultiSelect = False, .ShowItemToolTips = True,
                                .LargeImageList = New ImageList With {.ImageSize = New Size(80 * perDPIX, 60 * perDPIY), .ColorDepth = ColorDepth.Depth24Bit}}
        pic = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = BaseLightColor}
        lbl = New Label With {.Dock = DockStyle.Bottom, .Height = 60 * perDPIY, .Font = New Font("Meiryo UI", 9.0!)}
        spl.Panel1.Controls.Add(lv)
        spl.Panel2.Controls.Add(pic)
        spl.Panel2.Controls.Add(lbl)
        mme.Controls.Add(spl)
        mme.Size = New Size(900 * perDPIX, 600 * perDPIY)
        mme.StartPosition = FormStartPosition.CenterScreen
        ' KeyPreview lets the form's KeyDown see Escape whichever control has focus.
        mme.KeyPreview = True
        mme.BackColor = BaseMiddleColor2
    End Sub
End Module
