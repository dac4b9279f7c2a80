Imports System.IO
Imports TRZR_ClassLibrary

''' <summary>
''' お天気ビューアのエクスポート：期間内の天気と気温・コメントを CSV（Shift_JIS）に書き出す
''' </summary>
Public Class FrmWeatherExport
    Inherits Form
    Friend WithEvents DateTimePicker1 As DateTimePicker, DateTimePicker2 As DateTimePicker
    Friend WithEvents StartBtn As Button, CloseBtn As Button
    Friend Label1 As Label

    Public Sub New()
        ' Both setup calls must run before layout: sizes use perDPIX and perDPIY, and the export
        ' uses splWeatherText.
        CommonInitializeSub(Me)
        splWeatherTextGetSub()
        Me.Text = "お天気データのエクスポート"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Sizes are scaled by DPI, so at 1.5 the client width is 540.
        Me.ClientSize = New Size(360 * perDPIX, 110 * perDPIY)
        Me.BackColor = BaseLightColor
        ' The default range runs from the first day of the current month to today.
        DateTimePicker1 = New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(8, 8), .Width = 150 * perDPIX, .Value = New Date(Today.Year, Today.Month, 1)}
        DateTimePicker2 = New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(180 * perDPIX, 8), .Width = 150 * perDPIX, .Value = Today}
        StartBtn = New Button With {.Text = "エクスポート", .Location = New Point(8, 40 * perDPIY), .AutoSize = True}
        CloseBtn = New Button With {.Text = "閉じる [Esc]", .Location = New Point(180 * perDPIX, 40 * perDPIY), .AutoSize = True}
        Label1 = New Label With {.Location = New Point(8, 80 * perDPIY), .AutoSize = True}
        Me.Controls.AddRange(New Control() {DateTimePicker1, DateTimePicker2, StartBtn, CloseBtn, Label1})
        ' Esc clicks CloseBtn.
        Me.CancelButton = CloseBtn
        ' The form is shown modally and then disposed inside the constructor, so the caller gets
        ' back an instance that is already disposed.
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    Private Sub StartBtn_Click(sender As Object, e As EventArgs) Handles StartBtn.Click
        ' Only the date parts are compared; the same day for start and end is allowed and exports
        ' at most one day.
        If DateTimePicker1.Value.Date > DateTimePicker2.Value.Date Then
            MsgBox("期間の指定が正しくありません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If
        Using sfd As New SaveFileDialog With {.Filter = "CSVファイル (*.csv)|*.csv", .FileName = "Weather.csv"}
            If sfd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The label shows the number of days actually written, not the length of the range.
            Label1.Text = WeatherCsvWriteFunction(sfd.FileName, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date) & "日分を書き出しました"
        End Using
    End Sub

    '天気か気温のある日だけ「日付,天気,最低気温,最高気温,コメント」の行にする。書き出した日数を返す
    Friend Function WeatherCsvWriteFunction(fileName As String, firstDay As Date, lastDay As Date) As Integer
        Dim ctr As Integer = 0
        ' False overwrites any existing file, which is encoded as Shift_JIS.
        Using sw As New StreamWriter(fileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
            sw.WriteLine("日付,天気,最低気温,最高気温,コメント")
            ' Weather and KionInfo are built once and then re-read for each day inside the loop.
            Dim w As New Weather(weatherFile, splWeatherImageFolder)
            Dim k As New KionInfo(KionFile)
            Dim d As Date = firstDay
            ' Both ends of the range are included: first day to last day gives last minus first
            ' plus one iterations.
            Do While d <= lastDay
                w.weatherDataRead(d.ToString("yyyy/MM/dd"))
                k.KionDataRead(d)
                Dim idx As Integer = w.WeatherMarkIdxPro
                ' A day is written if it has a weather mark (index above 0), either temperature,
                ' or a comment; other days are skipped.
                If idx > 0 OrElse k.KionLStrLink <> "" OrElse k.KionHStrLink <> "" OrElse k.CommentLink <> "" Then
                    ' The weather index is 1-based into splWeatherText, so index 3 reads element
                    ' 2. An index past the upper bound writes empty text.
                    Dim wText As String = If(idx > 0 AndAlso idx - 1 <= splWeatherText.GetUpperBound(0), splWeatherText(idx - 1), "")
                    ' Only the comment is quoted, with inner quotes doubled: he said "hi" becomes
                    ' "he said ""hi""". Date, weather and temperatures are written as they are.
                    sw.WriteLine(String.Join(",", d.ToString("yyyy/MM/dd"), wText, k.KionLStrLink, k.KionHStrLink, """" & Replace(k.CommentLink, """", """""") & """"))
                    ctr += 1
                End If
                d = d.AddDays(1)
            Loop
        End Using
        ' The count returned is the number of rows written.
        Return ctr
    End Function
End Class
