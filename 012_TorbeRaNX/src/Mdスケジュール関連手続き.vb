' Builds the schedule list shown in Form1.DataGridView1 for the days from CurDate plus intNisuS4
' through CurDate plus intNisuE4. ScheduleDispSub loads six class colours, stores the date range
' in the module fields and calls DataEditSub. DataEditSub walks the range day by day and, through
' yymmddSetSub, appends one tab-separated line per grid row to dataTbl while counting them in
' dataKensu. Each line holds eight fields: row kind, yyyy/MM/dd, weekday abbreviation, time,
' title, class number, a value where 1 draws strikeout, and a Win32 colour. ScheduleDispSub then
' turns each line into a styled row and blanks repeated dates; DataSortSub orders one day's items.
Imports System.IO

Namespace TorbeRa.NX
Module Mdスケジュール関連手続き
    ''' <summary>
    ''' Kept as yyyy/MM/dd so the plain string comparison ending DataEditSub's loop follows date
    ''' order.
    ''' </summary>
    Dim firstYMD As String, lastYMD As String   'スケジュール表示の年月日
    Dim dataKensu As Integer    '表示データの件数
    ''' <summary>
    ''' Only the first dataKensu entries are valid; the array is not cleared between runs, and
    ''' yymmddSetSub resizes it with ReDim Preserve as rows are added.
    ''' </summary>
    Dim dataTbl(0) As String    '表示データ
    ''' <summary>
    ''' Indexed by class number minus one, so class 1 uses element 0 and class 6 uses element 5.
    ''' </summary>
    Dim classIdColor(5) As Color

    'スケジュール
    'コメント行と区分行も含めて表を作る　優先順位もこの段階で決める
    Public Sub ScheduleDispSub()

        'スケジュール区分の表示色
        If ScheduleSoft = 0 Then
            ' With ScheduleSoft 0 the colours come from GetRegInfo's XML file, with 1 from
            ' GetSetting; any other value keeps the colours from the previous call.
            classIdColor(0) = ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor0", "#FFCCCC"))  '0:赤
            classIdColor(1) = ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor1", "#CCFFCC"))  '1:緑
            classIdColor(2) = ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor2", "#CCCCFF"))  '2:青
            classIdColor(3) = ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor3", "#FFFF99"))  '3:黄
            classIdColor(4) = ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor4", "#FFCC99"))  '4:橙
            classIdColor(5) = ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor5", "#99FF99"))  '5:草
        ElseIf ScheduleSoft = 1 Then
            classIdColor(0) = ColorTranslator.FromHtml(GetSetting("TorbeRa.NP", "MySchedule", "ClassColor0", "#FFCCCC")) '0:赤
            classIdColor(1) = ColorTranslator.FromHtml(GetSetting("TorbeRa.NP", "MySchedule", "ClassColor1", "#CCFFCC")) '1:緑
            classIdColor(2) = ColorTranslator.FromHtml(GetSetting("TorbeRa.NP", "MySchedule", "ClassColor2", "#CCCCFF")) '2:青
            classIdColor(3) = ColorTranslator.FromHtml(GetSetting("TorbeRa.NP", "MySchedule", "ClassColor3", "#FFFF99")) '3:黄
            classIdColor(4) = ColorTranslator.FromHtml(GetSetting("TorbeRa.NP", "MySchedule", "ClassColor4", "#FFCC99")) '4:橙
            classIdColor(5) = ColorTranslator.FromHtml(GetSetting("TorbeRa.NP", "MySchedule", "ClassColor5", "#99FF99")) '5:黄緑
        End If

        firstYMD = CurDate.AddDays(intNisuS4).ToString("yyyy/MM/dd")  '表示の開始年月日
        lastYMD = CurDate.AddDays(intNisuE4).ToString("yyyy/MM/dd")   '表示の終了年月日

        ' Must be reset before DataEditSub, because yymmddSetSub increments it once for every row
        ' it starts.
        dataKensu = 0   'データの件数

        '1.表示データの作成
        DataEditSub()

        If dataKensu = 0 Then
            ' With no rows, the grid is cut to one row showing today's MM/dd, and the full date is
            ' kept in the Tag.
            Form1.DataGridView1.RowCount = 1    '表示件数設定
            Form1.DataGridView1(0, 0).Value = Today.ToString("yyyy/MM/dd").Substring(5, 5)
            Form1.DataGridView1(0, 0).Tag = Today.ToString("yyyy/MM/dd")
        Else

            '明細の作成
            Form1.DataGridView1.Rows.Clear()         '表示データの消去
            Form1.DataGridView1.Rows.Add(dataKensu)  '表示件数設定
            For gyo As Integer = 0 To dataKensu - 1

                Try
                    ' Field order: 0 kind, 1 yyyy/MM/dd, 2 weekday, 3 time, 4 title, 5 class, 6
                    ' strikeout flag, 7 Win32 colour.
                    Dim strSplit() As String = Split(dataTbl(gyo), vbTab)
                    ' Only the date column is coloured by weekday: Saturday blue (aqua in dark
                    ' mode), Sunday red, other days the grid default.
                    Dim wColor As Color = Form1.DataGridView1.DefaultCellStyle.ForeColor
                    If Weekday(CDate(strSplit(1)), FirstDayOfWeek.Sunday) = vbSaturday Then
                        wColor = IIf(DarkMode = True, Color.Aqua, Color.Blue)
                    End If
                    If Weekday(CDate(strSplit(1)), FirstDayOfWeek.Sunday) = vbSunday Then
                        wColor = Color.Red
                    End If
                    Form1.DataGridView1.Rows(gyo).Cells(0).Style.ForeColor = wColor 'セルフォントカラー設定
                    Form1.DataGridView1.Rows(gyo).Cells(1).Style.ForeColor = Form1.DataGridView1.DefaultCellStyle.ForeColor 'セルフォントカラー設定
                    Form1.DataGridView1.Rows(gyo).Tag = strSplit(0) 'データ区分
                    ' Mid from character 6 for 5 characters takes MM/dd out of yyyy/MM/dd, then
                    ' the weekday is appended in parentheses.
                    Form1.DataGridView1(0, gyo).Value = Mid(strSplit(1), 6, 5) & "(" & strSplit(2) & ")"       '日にち
                    Form1.DataGridView1(0, gyo).Tag = strSplit(1) 'ＹＹＹＹ／ＭＭ／ＤＤ
                    Form1.DataGridView1.Rows(gyo).Cells(1).Value = strSplit(4)
                    If strSplit(3) <> "" Then   '時刻
                        Form1.DataGridView1.Rows(gyo).Cells(1).Value &= "（" & strSplit(3) & "～）"
                    End If
                    Form1.DataGridView1.Rows(gyo).Cells(1).ToolTipText = Form1.DataGridView1.Rows(gyo).Cells(1).Value.trim

                    ' A positive field 7 is read as a Win32 colour; among the rows DataEditSub
                    ' builds, only anniversary rows can carry a nonzero value here.
                    If CInt(strSplit(7)) > 0 Then   '色が設定無し（0）以外
                        Form1.DataGridView1.Rows(gyo).Cells(1).Style.ForeColor = System.Drawing.ColorTranslator.FromWin32(CInt(strSplit(7)))
                    Else
                        Form1.DataGridView1.Rows(gyo).Cells(1).Style.ForeColor = Form1.DataGridView1.DefaultCellStyle.ForeColor
                    End If
                    If strSplit(6) = "1" Then
                        Form1.DataGridView1.Rows(gyo).Cells(1).Style.Font = New System.Drawing.Font(Form1.DataGridView1.RowsDefaultCellStyle.Font, FontStyle.Strikeout)
                    Else
                        Form1.DataGridView1.Rows(gyo).Cells(1).Style.Font = New System.Drawing.Font(Form1.DataGridView1.RowsDefaultCellStyle.Font, FontStyle.Regular)
                    End If
                    ' String bounds select class 1 to 6: "3" gives classIdColor(2) as background
                    ' and forces black text, replacing any field 7 colour set above.
                    If strSplit(5) >= "1" And strSplit(5) <= "6" Then
                        Form1.DataGridView1.Rows(gyo).Cells(1).Style.BackColor = classIdColor(CInt(strSplit(5)) - 1) '赤・青・黄・緑
                        Form1.DataGridView1.Rows(gyo).Cells(1).Style.ForeColor = Color.Black 'セルフォントカラー設定
                    Else
                        Form1.DataGridView1.Rows(gyo).Cells(1).Style.BackColor = Form1.DataGridView1.DefaultCellStyle.BackColor
                    End If
                    ' Kinds 0 and 5 are the thin bars DataEditSub puts before and after today's
                    ' rows.
                    If strSplit(0) = "0" Or strSplit(0) = "5" Then
                        Form1.DataGridView1.Rows(gyo).Height = 7 '行の高さ設定
                    Else
                        Form1.DataGridView1.Rows(gyo).Height = 21 '行の高さ設定
                    End If
                Catch ex As Exception
                End Try
            Next


            ' The bars carry today's date, so clearing it stops them from showing a date and
            ' breaks the run of equal dates in the next loop.
            For gyo As Integer = 0 To Form1.DataGridView1.RowCount - 1   '区切り行の日にちクリア
                If Form1.DataGridView1.Rows(gyo).Tag = "0" Then    '区切り行の場合、日にちセルクリア
                    Form1.DataGridView1.Rows(gyo).Cells(0).Value = ""    '表示データの消去
                ElseIf Form1.DataGridView1.Rows(gyo).Tag = "5" Then
                    Form1.DataGridView1.Rows(gyo).Cells(0).Value = ""    '表示データの消去
                End If
            Next gyo


            ' Keeps only the first date of each run: rows showing 05/03(Fri), 05/03(Fri),
            ' 05/04(Sat) end as 05/03(Fri), blank, 05/04(Sat).
            For gyo As Integer = 0 To Form1.DataGridView1.RowCount - 2   '日にちの2件目以降クリア
                If Form1.DataGridView1.Rows(gyo).Cells(0).Value <> "" Then    '日にちセルに値が有る場合
                    Dim Ymd As String = Form1.DataGridView1.Rows(gyo).Cells(0).Value
                    For gyo2 As Integer = gyo + 1 To Form1.DataGridView1.RowCount - 1
                        If Ymd = Form1.DataGridView1.Rows(gyo2).Cells(0).Value Then    '同じ日にちの場合、日にちセルクリア
                            Form1.DataGridView1.Rows(gyo2).Cells(0).Value = ""    '表示データの消去
                        Else
                            ' Moves the outer index so the following Next resumes at the first row
                            ' with a different date.
                            gyo = gyo2 - 1
                            Exit For
                        End If
                    Next
                End If
            Next gyo

            Dim Last As Integer = Form1.DataGridView1.RowCount - 1
            ' posiFlag4 = 1 scrolls to the last row; any other value scrolls to the top.
            Form1.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(posiFlag4 = 1, Last, 0)
        End If

        Form1.DataGridView1.ClearSelection()

    End Sub

    Private Sub DataEditSub()

        ' Filled ByRef by ScheduleReadFunction and reused for each day.
        Dim timeData() As String = Nothing, titleData() As String = Nothing, colorData() As Integer = Nothing, kanryoData() As Integer = Nothing

        Dim Ymd As String = firstYMD

        ' Runs its body before checking the range, so at least one day is processed. Per day the
        ' order is: top bar for today, holiday, anniversaries, schedule items, empty placeholder,
        ' bottom bar for today.
        Do
            Dim Flag As Boolean = False

            If CDate(Ymd) = Today Then
                Call yymmddSetSub(Ymd, "0")
                ' Empty time and title, with class 0, no strikeout and no colour.
                dataTbl(dataKensu - 1) &= vbTab & vbTab & vbTab & "0" & vbTab & "0" & vbTab & "0"
            End If

            If iwaiDispSw = 1 Then
                '祝日名称の設定
                Dim seekWord As String = New TALNOREL_ClassLibrary.KokuminSyukujitsu(Ymd).SyukujitsuPro
                ' An entry in xmlHoseiDoc for the yyyyMMdd date replaces the computed holiday
                ' name; if its text is empty, no holiday row is added.
                Dim xmlNode As Xml.XmlElement = xmlHoseiDoc.SelectSingleNode("//祝日[@date='" & CDate(Ymd).ToString("yyyyMMdd") & "']")
                If xmlNode IsNot Nothing Then
                    seekWord = xmlNode.InnerText.Trim
                End If

                If seekWord <> "" Then
                    Call yymmddSetSub(Ymd, "1")
                    dataTbl(dataKensu - 1) &= vbTab & vbTab & ChrW(&H3000) & ChrW(&H3000) & seekWord & vbTab & "0" & vbTab & "0" & vbTab & "0"
                    Flag = True
                End If
            End If

            'カレンダの表作成
            If kinenDispSw = 1 Then   '記念日表示
                If File.Exists(kinenbiXmlFile) Then
                    '記念日XMLの呼込み
                    xmlKiNode = xmlKiDoc.SelectSingleNode("//記念日[@date='" & Right(Ymd, 5) & "']") 'Dateをもとに記念日Nodeをセット
                    If xmlKiNode IsNot Nothing Then
                        Dim strSplit() As String = xmlKiNode.FirstChild.Value.Split(vbTab)  'タブで２分割
                        ' A value without a tab gets a default colour list so that strSplit(1)
                        ' exists.
                        If strSplit.GetUpperBound(0) = 0 Then
                            ReDim Preserve strSplit(1)
                            strSplit(1) = "0,0,0,0,0"
                        End If

                        ' Names and colours pair up by position; names beyond the colour list get
                        ' colour "0".
                        Dim strSplit0() As String = strSplit(0).Split(",")  'カンマで分割
                        Dim strSplit1() As String = strSplit(1).Split(",")  'カンマで分割
                        For bun As Integer = 0 To strSplit0.GetUpperBound(0)
                            Call yymmddSetSub(Ymd, "2")
                            dataTbl(dataKensu - 1) &= vbTab & vbTab & ChrW(&H3000) & ChrW(&H3000) & strSplit0(bun).Trim & vbTab & "0" & vbTab & "0" & vbTab & If(bun <= strSplit1.GetUpperBound(0), strSplit1(bun), "0")
                            Flag = True
                        Next
                    End If
                End If
            End If

            ' The result is used as the highest index; a negative value means the day has no
            ' items.
            Dim Kensu As Integer = ScheduleReadFunction(CDate(Ymd).ToString("yyyyMMdd"), titleData, timeData, colorData, kanryoData)
            If Kensu >= 0 Then
                Call DataSortSub(Kensu + 1, timeData, titleData, colorData, kanryoData)
                For gyo As Integer = 0 To Kensu

                    ' With KanryoFlag4 = 1, items whose kanryoData is nonzero are left out.
                    If KanryoFlag4 = 0 OrElse (KanryoFlag4 = 1 AndAlso kanryoData(gyo) = 0) Then
                        Call yymmddSetSub(Ymd, "3")
                        dataTbl(dataKensu - 1) &= vbTab & timeData(gyo) & vbTab & titleData(gyo) & vbTab & colorData(gyo) & vbTab & kanryoData(gyo) & vbTab & "0"
                        Flag = True
                    End If
                Next
            End If

            ' When NoDataFlag4 is nonzero, or the day is today, a day with no other rows still
            ' gets an empty kind 4 row so its date appears.
            If NoDataFlag4 <> 0 OrElse CDate(Ymd) = Today Then
                If Flag = False Then
                    Call yymmddSetSub(Ymd, "4")
                    dataTbl(dataKensu - 1) &= vbTab & vbTab & vbTab & "0" & vbTab & "0" & vbTab & "0"
                End If
            End If

            If CDate(Ymd) = Today Then
                Call yymmddSetSub(Ymd, "5")
                dataTbl(dataKensu - 1) &= vbTab & vbTab & vbTab & "0" & vbTab & "0" & vbTab & "0"
            End If


            ' Advancing through the fixed yyyy/MM/dd format keeps the string test in Loop Until
            ' consistent with date order.
            Ymd = DateAdd("d", 1, CDate(Ymd)).ToString("yyyy/MM/dd")
        Loop Until Ymd > lastYMD
    End Sub


    ''' <summary>
    ''' Exchange sort on all four arrays in parallel, so each time, title, colour and strikeout
    ''' value stay together.
    ''' </summary>
    Public Sub DataSortSub(ByVal kensu As Integer,
                          ByRef timeData() As String, ByRef titleData() As String, ByRef colorData() As Integer, ByRef kanryoData() As Integer)
        For shot As Integer = 0 To kensu - 1
            If shot + 1 <= kensu - 1 Then
                For shot2 As Integer = shot + 1 To kensu - 1
                    ' Keys are time joined to title as strings: "10:00B" against "09:30A" swaps,
                    ' because "1" sorts after "0".
                    If timeData(shot) & titleData(shot) > timeData(shot2) & titleData(shot2) Then

                        Dim ws1 As String = timeData(shot), ws2 As String = titleData(shot), ws3 As Integer = colorData(shot), ws4 As String = kanryoData(shot)
                        timeData(shot) = timeData(shot2) : titleData(shot) = titleData(shot2) : colorData(shot) = colorData(shot2) : kanryoData(shot) = kanryoData(shot2)
                        timeData(shot2) = ws1 : titleData(shot2) = ws2 : colorData(shot2) = ws3 : kanryoData(shot2) = ws4
                    End If
                Next shot2
            End If
        Next shot
    End Sub

    ''' <summary>
    ''' Starts a new row with kind, date and weekday; callers then append the remaining five fields
    ''' to dataTbl(dataKensu - 1).
    ''' </summary>
    Private Sub yymmddSetSub(ByRef ymdw As String, ByVal type As String)
        dataKensu += 1
        ReDim Preserve dataTbl(dataKensu - 1)
        dataTbl(dataKensu - 1) = type & vbTab & ymdw & vbTab & CDate(ymdw).ToString("ddd")
    End Sub

    ''' <summary>
    ''' Reads MyPlanNxRegInfoXmlFile.xml only when ScheduleSoft is 0 and MyPlanPath is an existing
    ''' directory; otherwise, or when the file or node is missing, it returns pValue. The file is
    ''' loaded again on every call.
    ''' </summary>
    Private Function GetRegInfo(ByVal pSection As String, ByVal pKey As String, ByVal pValue As String) As String
        If MyPlanPath <> "" AndAlso Directory.Exists(MyPlanPath) AndAlso ScheduleSoft = 0 Then
            Dim xmlPath As String = MyPlanPath & "\" & "MyPlanNxRegInfoXmlFile.xml"

            Dim xdc As New Xml.XmlDocument
            If File.Exists(xmlPath) Then
                ' The file is read as Shift_JIS text.
                Dim fs As New StreamReader(xmlPath, System.Text.Encoding.GetEncoding("SHIFT_JIS"))  '(2) StreamReaderオブジェクトを作成する
                xdc.Load(fs)  '(3) XMLファイルをロードする
                fs.Close()   '(4) 閉じる
                ' For the section "Startup" and the key "ClassColor0", the query is
                ' //Startup[@key='ClassColor0'] and returns the first matching element.
                Dim xmlNode As Xml.XmlElement = xdc.SelectSingleNode("//" & pSection & "[@key='" & pKey & "']") 'ノードの取得
                xdc = Nothing
                If xmlNode Is Nothing Then
                    GetRegInfo = pValue  'データがないものは初期値で表示する
                Else
                    GetRegInfo = xmlNode.InnerText
                End If
            Else
                xdc = Nothing
                GetRegInfo = pValue  'データがないものは初期値で表示する
            End If
        Else
            GetRegInfo = pValue
        End If
    End Function
End Module
End Namespace
