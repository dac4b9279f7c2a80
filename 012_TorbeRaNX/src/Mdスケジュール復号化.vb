' Reads one day's schedule entries from a byte-inverted data file into four parallel arrays
' supplied by the caller. ScheduleReadFunction picks the data folder from ScheduleSoft, builds a
' per-month file path and calls ScheduleCryptSub, which fills the shared dataArray with the
' decoded lines or leaves it Nothing. The reader then walks marker lines, each followed by its
' value line, and returns the index of the last entry read, so -1 means none.
Imports System.IO
Imports System.Text
Namespace TorbeRa.NX
Module Mdスケジュール復号化 'Form1, frmScheduleQuick
    Public dataArray() As String
    Public Function ScheduleReadFunction(ByVal strYyyymmdd As String, ByRef titleData() As String, _
    ByRef timeData() As String, ByRef colorData() As Integer, ByRef kanryoData() As Integer) As Integer
        'Form1.ScheduleReadFunctionから呼ばれる
        'スケジュールデータを直接読み込む。
        Dim strPath As String = ""
        Dim j As Integer
        ' A ScheduleSoft other than 0 or 1 leaves strPath empty, and the function returns -1.
        Select Case ScheduleSoft
            Case 0 : strPath = MyPlanPath
            Case 1 : strPath = MySchedulePath 'schpath
        End Select
        j = -1
        Try
            If strPath <> "" Then
                If Directory.Exists(strPath) Then
                    ' e.g. 20100414 maps to strPath\201004\20100414.dat.
                    Dim fname As String = strPath & "\" & Left(strYyyymmdd, 6) & "\" & strYyyymmdd & ".dat"
                    '
                    ScheduleCryptSub(fname)
                    '
                    If IsArray(dataArray) Then
                        Dim i As Integer = -1
                        Do While i < dataArray.GetUpperBound(0)
                            ' Only the first six characters are compared; a marker is consumed
                            ' together with the value line after it, and other lines are skipped.
                            i += 1 : Select Case Left(dataArray(i), 6)
                                Case "##titl"
                                    j += 1
                                    ' ##titl starts a new entry and grows all four arrays
                                    ' together; the other markers write into index j, so they must
                                    ' follow a ##titl line.
                                    ReDim Preserve titleData(j), timeData(j), colorData(j), kanryoData(j)
                                    i += 1 : titleData(j) = dataArray(i)
                                Case "##time"
                                    i += 1
                                    Select Case ScheduleSoft
                                        Case 0 : timeData(j) = dataArray(i)
                                        ' For ScheduleSoft 1 the stored value is a row number
                                        ' turned into text by TimeHensyuFunction; an empty value
                                        ' stays empty.
                                        Case 1 : timeData(j) = If(dataArray(i) = "", "", TimeHensyuFunction(dataArray(i)))
                                    End Select
                                Case "##colo"
                                    i += 1 : Dim n As Integer = dataArray(i)
                                    ' Color numbers above 6 become 0; e.g. 9 gives 0 and 4 stays
                                    ' 4.
                                    colorData(j) = IIf(n > 6, 0, n)
                                Case "##kanr"
                                    Try
                                        ' A missing or non-numeric completion value is ignored,
                                        ' leaving kanryoData(j) at the 0 the ReDim gave it.
                                        i += 1 : kanryoData(j) = dataArray(i)
                                    Catch ex As Exception
                                    End Try
                            End Select
                        Loop
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("スケジュールデータ読み込み中に異常が発生しました。" & vbCrLf & vbCrLf & ex.ToString, _
            MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
        Finally
            ' Assigned in Finally, so even after an error the index of the last entry already read
            ' is returned.
            ScheduleReadFunction = j
        End Try
    End Function
    Public Sub ScheduleCryptSub(ByRef fName As String)
        'Schedule.exeとの互換性のため
        'Form1.ScheduleReadFunctionから呼ばれる
        dataArray = Nothing
        If File.Exists(fName) Then
            Try
                Dim wFile As New IO.FileStream(fName, IO.FileMode.Open, IO.FileAccess.Read)
                If wFile.Length > 0 Then
                    ' The whole file is read at once; a zero-length file leaves dataArray Nothing.
                    Dim wBytes(0 To wFile.Length - 1) As Byte
                    wFile.Read(wBytes, 0, wBytes.Length) : wFile.Close()
                    For i As Integer = 0 To wBytes.Length - 1
                        ' Each byte is inverted with XOR &HFF, an operation that is its own
                        ' inverse.
                        wBytes(i) = wBytes(i) Xor &HFF
                    Next i
                    ' Carriage returns are dropped before splitting on line feeds, so CRLF and LF
                    ' files both give one element per line, plus an empty last element when the
                    ' file ends with a break.
                    dataArray = Encoding.GetEncoding(932).GetString(wBytes).Replace(vbCr, "").Split(vbLf)
                End If
            Catch ex As Exception
                MsgBox("スケジュールデータ読み込み中に異常が発生しました。" & vbCrLf & vbCrLf & ex.ToString, _
                       MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                Exit Sub
            End Try
        End If
    End Sub
    Private Function TimeHensyuFunction(ByVal RowPos As Integer) As String
        Try
            ' RowPos counts quarter hours from midnight; e.g. 38 gives hour 9 and minute 30,
            ' returned as "am 9:30".
            Dim ampm As String = "" : Dim hour As Integer = Int(RowPos / 4) : Dim Min As Integer = (RowPos Mod 4) * 15
            If hour >= 12 Then ampm = "pm" : hour -= 12 Else ampm = "am"
            ' Only row 96 (24:00) reaches hour 12 after the subtraction with minute 0, and it is
            ' shown as pm11:55 instead of pm12:00.
            If ampm = "pm" And hour = 12 And Min = 0 Then hour = 11 : Min = 55
            Return ampm & Right(" " & hour.ToString, 2) & ":" & Min.ToString("00")
        Catch ex As Exception : Return ""
        End Try
    End Function
End Module
End Namespace
