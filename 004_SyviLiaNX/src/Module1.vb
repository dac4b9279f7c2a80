Imports System.Xml

'***************************************************************************
'   徒然メモの共通変数とルーチン
'   設定値は TorbeRa.NP\Memo\... (Form2 で保存) から読み込む
'***************************************************************************
Module Module1

#Region "共通変数"
    '--- パス ---
    Public TRZR_Path As String                                  '日記データフォルダ（末尾は\）
    ''' <summary>
    ''' No trailing backslash here, so code that joins a file name to this path must add the
    ''' separator itself.
    ''' </summary>
    Public memoFolderPath As String                             'メモフォルダ（末尾に\を付けない）

    '--- メモの状態 ---
    Public currentMemoPath As String                            '開いているメモのパス
    ''' <summary>
    ''' encryptSub writes the memo only while this is True and clears it after a successful write.
    ''' </summary>
    Public updateMemoSw As Boolean                              'メモ更新スイッチ

    '--- メモの設定 ---
    Public memoFontName2 As String                              'メモフォント名
    Public memoFontSize2 As Single                              'メモフォントサイズ
    ''' <summary>
    ''' Set by GetLineHeightFunction in pixels for the current font and lineSpace.
    ''' </summary>
    Public defaultLineHeight As Integer                         '罫線の間隔
    Public memoSort As Integer                                  '0:ツリーを並べ替えない 1:名前順
    Public memoExpand As Integer                                '0:起動時ルートのみ開く 1:すべて開く
    Public memoTab As Integer                                   'タブ幅 0:半角4 1:半角6 2:半角8
    Public memoEditor As Integer                                '外部エディタ 0:テキスト それ以外:RTF
    Public memoCtrlChar As Boolean                              '制御文字を表示
    Public memoPosition As Integer                              'メモを開いた時のカーソル 0:末尾 1:先頭
    Public lineSpace As Integer                                 '行間
    Public lineSpaceAutoSet As Integer                          '1:メモを開く時に行間を設定
    Public memoStartUp As Integer                               '1:徒然Diary起動時に徒然メモも起動
    Public GridFlag As Integer                                  '罫線 0:非表示 1:表示
    Public autoSaveInterval As Integer                          '自動保存間隔（分）0:しない
    ''' <summary>
    ''' Loaded from autoSaveInterval in Form2 as minutes * 60000.
    ''' </summary>
    Public autoSaveTimer As Integer                             '自動保存までの残り（ミリ秒）
    Public TabStopFlag As Boolean                               'Tabキーでタブ文字を入力

    '--- デザイン ---
    Public perDPIX As Single, perDPIY As Single
    Public MainBgColor As Color, BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color

    '--- 単語ストア・顔文字・アイコン画像（徒然Diaryと共用のファイル） ---
    Public wordXmlFile As String
    Public xmlWordDoc As XmlDocument
    Public xmlWordRoot As XmlElement
    Public FaceXmlFile As String
    Public FaceMarkString() As String
    Public FaceMarkYomi() As String
    Public FaceMarkDisplay() As Boolean
    Public IconImageFolder As String
    Public IconImageXmlFile As String
    Public IconImageImg() As Image
    Public IconImageName() As String
    Public IconImageComment() As String
    Public IconImageDisplay() As Boolean

    ''' <summary>
    ''' The mask bit that makes EM_SETPARAFORMAT apply only the line-spacing fields.
    ''' </summary>
    Private Const PFM_LINESPACING As Integer = &H100
    Private Const EM_SETPARAFORMAT As Integer = 1095
#End Region

#Region "レジストリ"
    '***************************************************************************
    '   設定値の取得（起動時、設定変更後）
    '***************************************************************************
    Public Sub memoRegistryGetSub()
        ' The default is the root of the executable's drive plus Diary_Folder\, e.g. an app in
        ' C:\Apps gives C:\Diary_Folder\. The path ends with a backslash, so the file names below
        ' are appended directly.
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", Path.GetPathRoot(Application.StartupPath) & "Diary_Folder\")

        memoFolderPath = GetSetting("TorbeRa.NP", "Memo", "memoFolderPath", TRZR_Path & "MemoFolder")
        ' One trailing backslash is stripped so the path matches the form Form2 saves.
        If Right(memoFolderPath, 1) = "\" Then memoFolderPath = Left(memoFolderPath, Len(memoFolderPath) - 1)
        ' There is no handler here, so a folder that cannot be created raises its exception to the
        ' caller.
        If Not Directory.Exists(memoFolderPath) Then Directory.CreateDirectory(memoFolderPath)

        memoFontName2 = GetSetting("TorbeRa.NP", "Memo", "memoFontName2", "ＭＳ Ｐゴシック")
        ' CSng and CInt throw if the stored text is not numeric, and there is no handler in this
        ' routine.
        memoFontSize2 = CSng(GetSetting("TorbeRa.NP", "Memo", "memoFontSize2", "10"))
        memoSort = CInt(GetSetting("TorbeRa.NP", "Memo", "memoSort", "1"))
        memoExpand = CInt(GetSetting("TorbeRa.NP", "Memo", "memoExpand", "0"))
        memoTab = CInt(GetSetting("TorbeRa.NP", "Memo", "memoTab", "0"))
        memoEditor = CInt(GetSetting("TorbeRa.NP", "Memo", "memoEditor", "0"))
        ' Booleans are stored as CStr text ("True"/"False"), which CBool parses back.
        memoCtrlChar = CBool(GetSetting("TorbeRa.NP", "Memo", "memoCtrlChar", CStr(False)))
        memoPosition = CInt(GetSetting("TorbeRa.NP", "Memo", "memoPosition", "0"))
        lineSpace = CInt(GetSetting("TorbeRa.NP", "Memo", "lineSpace", "3"))
        lineSpaceAutoSet = CInt(GetSetting("TorbeRa.NP", "Memo", "lineSpaceAutoSet", "0"))
        autoSaveInterval = CInt(GetSetting("TorbeRa.NP", "Memo", "autoSaveInterval", "3"))
        TabStopFlag = CBool(GetSetting("TorbeRa.NP", "Memo", "TabStopFlag", CStr(False)))
        GridFlag = CInt(GetSetting("TorbeRa.NP", "Memo", "GridFlag", "0"))
        memoStartUp = CInt(GetSetting("TorbeRa.NP", "memo", "memoStartUp", "0"))

        wordXmlFile = TRZR_Path & "wordXmlFile.xml"
        FaceXmlFile = TRZR_Path & "faceXmlFile.xml"
        IconImageFolder = TRZR_Path & "IconImageFolder\"
        IconImageXmlFile = IconImageFolder & "IconImageXmlFile.xml"
    End Sub
#End Region

#Region "デザイン"
    '***************************************************************************
    '   配色（徒然Diaryのデザイン設定の基本色から）
    '***************************************************************************
    Public Sub designSetSub()
        ' The stored text is read as a Win32 color value; the default has equal channels, so byte
        ' order does not affect it.
        MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
        ' The four colors taken from BaseColorComp are applied to Form1's background, strips and
        ' labels below.
        Dim Bc As New BaseColorComp(MainBgColor, "render")
        BaseColor = Bc.BaseColorPro
        BaseMiddleColor = Bc.BaseMiddleColorPro
        BaseMiddleColor2 = Bc.BaseMiddleColor2Pro
        BaseLightColor = Bc.BaseLightColorPro

        With Form1
            .BackColor = BaseLightColor
            .MenuStrip1.BackColor = BaseLightColor
            .ToolStrip1.BackColor = BaseLightColor
            .StatusStrip1.BackColor = BaseLightColor
            .Label2.BackColor = BaseMiddleColor
            .Label3.BackColor = BaseMiddleColor
        End With
    End Sub
#End Region

#Region "RichTextBox"
    '入力中の RichTextBox（無ければ Nothing）
    Public Function getRtbActiveCtl() As Control
        ' Returns the focused control only when it is a visible RichTextBox, so callers must
        ' handle Nothing.
        Dim ctl As Control = Form1.ActiveControl
        If TypeOf ctl Is RichTextBox AndAlso ctl.Visible Then Return ctl
        Return Nothing
    End Function

    '行間の設定
    Public Sub RTBLineSpaceSetSub(ByRef RTB As RichTextBox, ByVal lineSpace As Integer)
        ' The fields are filled on buf.ParaFormat, then buf.SendMessageAPI sends EM_SETPARAFORMAT
        ' to RTB's handle with wParam 0. The new format applies to the current selection, so
        ' callers select the text first.
        Dim buf As New SendMessageAPI
        With buf.ParaFormat
            ' The control reads cbSize to know which structure layout it was given.
            .cbSize = Len(buf.ParaFormat)
            .dwMask = PFM_LINESPACING
            .bLineSpacingRule = 5
            ' The setting is offset by 20, e.g. the default lineSpace 3 sends 23.
            .dyLineSpacing = lineSpace + 20
        End With
        buf.SendMessageAPI(RTB.Handle.ToInt32, EM_SETPARAFORMAT, 0)
    End Sub

    '行の高さ（罫線の間隔）
    Public Function GetLineHeightFunction(ByVal fontName As String, ByVal fontSize As Single) As Integer
        Using RichTextBox1 As New RichTextBox, lineFont As New Font(fontName, fontSize)
            RichTextBox1.BorderStyle = BorderStyle.None
            RichTextBox1.Font = lineFont
            RichTextBox1.Text = "あ" & vbLf & "い" & vbLf & "う"
            RichTextBox1.SelectAll()
            RTBLineSpaceSetSub(RichTextBox1, lineSpace)
            Dim firstIndex As Integer = RichTextBox1.GetFirstCharIndexFromLine(1)
            Dim lineHeight As Integer = RichTextBox1.GetPositionFromCharIndex(firstIndex).Y
            Return lineHeight
        End Using
    End Function

    '段落番号の種類を取得
    Public Function getBulletNumbering(ByRef RTB As RichTextBox) As Integer
        Dim sma As New SendMessageAPI
        sma.ParaFormat.cbSize = Len(sma.ParaFormat)
        'PFM_NUMBERING Or PFM_NUMBERINGSTART Or PFM_NUMBERINGSTYLE
        sma.ParaFormat.dwMask = &H20 Or &H8000 Or &H2000
        'EM_GETPARAFORMAT
        sma.SendMessageAPI(RTB.Handle.ToInt32(), 1085, 0)
        ' The wNumbering value read by EM_GETPARAFORMAT is returned, which is the same field
        ' setBulletNumberingSub writes.
        getBulletNumbering = sma.ParaFormat.wNumbering
    End Function

    '段落番号の設定（bType 1～7、それ以外は解除）
    Public Sub setBulletNumberingSub(ByRef RTB As RichTextBox, bType As Integer, start As Integer)
        Dim num As Integer = 0
        Dim opt As Integer = 0
        ' bType 1 maps to numbering 1; 2 to 4 map to 2, and 5 to 7 map to 3, each with plain,
        ' lowercase-alpha or uppercase-alpha style. For example, bType 6 gives num 3 with style
        ' &H100 and offset 380, and any other value gives 0, which removes the numbering.
        Select Case bType
            Case 1 : num = 1 : opt = 0
            Case 2 : num = 2 : opt = 0
            Case 3 : num = 2 : opt = &H100   'PFNS_LCALPHA
            Case 4 : num = 2 : opt = &H200   'PFNS_UCALPHA
            Case 5 : num = 3 : opt = 0
            Case 6 : num = 3 : opt = &H100
            Case 7 : num = 3 : opt = &H200
            Case Else : num = 0 : opt = 0
        End Select

        Dim sma As New SendMessageAPI
        sma.ParaFormat.cbSize = Len(sma.ParaFormat)
        'PFM_NUMBERING Or PFM_NUMBERINGSTART Or PFM_NUMBERINGSTYLE Or PFM_OFFSET
        sma.ParaFormat.dwMask = &H20 Or &H8000 Or &H2000 Or &H4
        sma.ParaFormat.wNumbering = CShort(num)
        ' Sets the first number of the sequence; it is sent even when numbering is being removed.
        sma.ParaFormat.wNumberingStart = CShort(start)
        sma.ParaFormat.wNumberingStyle = CShort(opt)
        ' PFM_OFFSET in the mask makes this apply: 0 when numbering is removed, 305 for numbering
        ' 1 and 380 for the others.
        sma.ParaFormat.dxOffset = IIf(num = 0, 0, IIf(num = 1, 305, 380))
        'EM_SETPARAFORMAT
        sma.SendMessageAPI(RTB.Handle.ToInt32(), EM_SETPARAFORMAT, 0)
    End Sub
#End Region

#Region "顔文字"
    '***************************************************************************
    '   顔文字XMLファイル（<顔文字Root><faceData><顔文字/><読み/><表示/></faceData>...）を読む
    '   disp = "yes":すべて  "no":表示するものだけ
    '   戻り値 True:読めた
    '***************************************************************************
    Public Function FaceXmlFileRead(ByVal disp As String) As Boolean
        ' The arrays are reset first, so a missing file or a failed parse leaves them Nothing and
        ' callers must check before indexing.
        FaceMarkString = Nothing
        FaceMarkYomi = Nothing
        FaceMarkDisplay = Nothing
        If Not File.Exists(FaceXmlFile) Then Return False

        Try
            Dim xmlFaDoc As New XmlDocument
            ' The file is read through a Shift_JIS reader, so the document uses that decoding
            ' rather than detecting one itself.
            Using sr As New StreamReader(FaceXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlFaDoc.Load(sr)
            End Using

            Dim cnt As Integer = -1
            ' Every child is cast to XmlElement, so a non-element child such as a comment throws,
            ' and the whole read then returns False.
            For Each xe As XmlElement In xmlFaDoc.DocumentElement.ChildNodes
                Dim dispFlag As Boolean = True
                ' A missing 表示 element counts as displayed.
                If xe("表示") IsNot Nothing Then dispFlag = CBool(xe("表示").InnerText)
                ' "yes" keeps every entry, and any other value keeps only displayed ones; for
                ' example, three entries with the second hidden give two entries for "no".
                If disp = "yes" OrElse dispFlag Then
                    cnt += 1
                    ' The arrays grow by one for each kept entry, and cnt is always their last
                    ' index.
                    ReDim Preserve FaceMarkString(cnt), FaceMarkYomi(cnt), FaceMarkDisplay(cnt)
                    ' 顔文字 is required: if it is missing, the exception is caught and the function
                    ' returns False.
                    FaceMarkString(cnt) = xe("顔文字").InnerText
                    FaceMarkYomi(cnt) = If(xe("読み") Is Nothing, "", xe("読み").InnerText)
                    FaceMarkDisplay(cnt) = dispFlag
                End If
            Next
            Return True

        Catch ex As Exception
            MsgBox("顔文字XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然メモ")
            Return False
        End Try
    End Function
#End Region

#Region "アイコン画像"
    '***************************************************************************
    '   アイコン画像XMLファイルを読む　戻り値：読めた画像の数
    '***************************************************************************
    Public Function IconImageReadSub() As Integer
        IconImageImg = Nothing
        IconImageName = Nothing
        IconImageComment = Nothing
        IconImageDisplay = Nothing
        ' No XML file gives 0 with all arrays Nothing.
        If Not File.Exists(IconImageXmlFile) Then Return 0

        Dim IconImageCnt As Integer = -1
        Try
            Dim xmlIconImageDoc As New XmlDocument()
            ' Unlike the face file, this one is loaded by path, so XmlDocument picks the encoding
            ' itself.
            xmlIconImageDoc.Load(IconImageXmlFile)
            Dim xmlIconImageRoot As XmlElement = xmlIconImageDoc.DocumentElement

            For Each xeIconImage As XmlElement In xmlIconImageRoot.ChildNodes
                ' FileName and 意味 are required and are read outside the inner Try, so a missing
                ' one ends the whole read with the message and 0.
                Dim iconFile As String = xeIconImage("FileName").InnerText
                Dim iconMean As String = xeIconImage("意味").InnerText
                Dim iconDisp As String = If(xeIconImage("表示") Is Nothing, "True", xeIconImage("表示").InnerText)
                ' An image that fails to load is skipped silently, without advancing the count.
                Try
                    Dim img As Image
                    Using fs As New FileStream(IconImageFolder & iconFile, FileMode.Open, FileAccess.Read)
                        Using src As Image = Image.FromStream(fs, True, True)
                            ' Image.FromStream needs its stream for the image's lifetime, so a
                            ' Bitmap copy is kept and the file stream can be closed.
                            img = New Bitmap(src)
                        End Using
                    End Using
                    IconImageCnt += 1
                    ReDim Preserve IconImageImg(IconImageCnt), IconImageName(IconImageCnt), IconImageComment(IconImageCnt), IconImageDisplay(IconImageCnt)
                    IconImageImg(IconImageCnt) = img
                    IconImageName(IconImageCnt) = iconFile
                    IconImageComment(IconImageCnt) = iconMean
                    IconImageDisplay(IconImageCnt) = CBool(iconDisp)
                Catch ex As Exception
                End Try
            Next
            ' The count is the last index plus one, e.g. five images loaded gives 4 + 1 = 5.
            Return IconImageCnt + 1

        Catch ex As Exception
            MsgBox("アイコン画像XMLファイルが壊れているようです。アイコン画像を利用することができません。" & vbCrLf & vbCrLf & ex.ToString,
                   MsgBoxStyle.Exclamation, "徒然メモ")
            Return 0
        End Try
    End Function
#End Region

End Module
