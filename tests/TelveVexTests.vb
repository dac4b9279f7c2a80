Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Xunit
Imports TelveVex.NX

' 017: health record and weather-condition input of a day, as the main window's side toolbar opens them.
Public Class TelveVexTests
    ''' <summary>
    ''' Finds the non-public instance method with this name whose single parameter is exactly the
    ''' runtime type of args, then invokes it. This lets a test raise protected handlers such as
    ''' OnMouseClick as if the user acted. If the name or type does not match, GetMethod returns
    ''' Nothing and the Invoke call throws.
    ''' </summary>
    Private Shared Sub Raise(ctl As Control, name As String, args As EventArgs)
        ctl.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(ctl, {args})
    End Sub

    ''' <summary>
    ''' Opens the health input for one day, as the side toolbar does. cmdTodayPro must be set before
    ''' ShowDialog, and the OnShown action that the caller set up beforehand does the typing and
    ''' clicking.
    ''' </summary>
    Private Shared Sub OpenHealthInput(day As String)
        Dim frmHealthInput As New TelveVex.NX.frmHealthInput(New Point(0, 100), 60)
        frmHealthInput.cmdTodayPro = day
        frmHealthInput.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        frmHealthInput.Dispose()
    End Sub

    <Fact>
    Public Sub HealthInputIsSavedAndShownAgainWithTheGeneralItemName()
        Dim root = NewRoot()
        ' The item name holds a slash, and the label check below expects only the part before it,
        ' 血糖値, as the shown item name.
        SaveSetting("TorbeRa.NP", "health", "healthName1", "血糖値/食前")
        OnShown(Of frmHealthInput)(Sub(f)
                                       f.DataBox(0).Text = "07:30"
                                       f.DataBox(1).Text = "128"
                                       f.DataBox(2).Text = "82"
                                       f.DataBox(7).Text = "105"
                                       f.DrugBox.Text = "降圧剤,朝"
                                       f.okBtn.PerformClick()
                                   End Sub)
        OpenHealthInput("2026/12/01")
        Dim shown As String = ""
        ' The second opening of the same day reads back all DataBox texts, the drug text and
        ' whether that label exists, joined with "|".
        OnShown(Of frmHealthInput)(Sub(f) shown = String.Join("|", f.DataBox.Select(Function(b) b.Text)) & "|" & f.DrugBox.Text & "|" &
                                       f.Controls.OfType(Of Label)().Any(Function(l) l.Text = "血糖値"))
        OpenHealthInput("2026/12/01")

        Assert.Null(Failure)
        Assert.True(File.Exists(root & "HealthFolder\20261201.dat"))
        ' Boxes 0, 1, 2 and 7 come back as typed and the six others come back empty. The comma in
        ' the drug text comes back as a full stop.
        Assert.Equal("07:30|128|82|||||105|||降圧剤.朝|True", shown)
    End Sub

    <Fact>
    Public Sub ARecordConvertedFromTheOldFileIsReadAndThePreviousDayFillsAnEmptyDay()
        Dim root = NewRoot()
        ' This is a fixed-width old record: a 10-character date, a 5-character time, three
        ' 3-character values, 40 blanks, " 65", two blanks and "5", padded to 94. The expected
        ' fifth box, 65.5, is built from the " 65" and the "5".
        Dim day1 = "2000/01/01" & "08:00" & "120" & " 80" & " 60" & "".PadRight(40) & " 65" & "  " & "5"
        File.WriteAllText(root & "healthFile.dat", day1.PadRight(94))
        OnShown(Of TRZR_HealthDataConv.NX.Form1)(Sub(f) f.okBtn.PerformClick())
        Dim conv As New TRZR_HealthDataConv.NX.Form1()
        Dim shown As String = ""
        OnShown(Of frmHealthInput)(Sub(f)
                                       ' The day 2000/01/05 has no record, so the previous-day
                                       ' button has to fill it from 2000/01/01, four days earlier.
                                       f.prevBtn.PerformClick()
                                       shown = String.Join("|", f.DataBox.Take(5).Select(Function(b) b.Text))
                                   End Sub)
        OpenHealthInput("2000/01/05")
        Assert.Null(Failure)
        Assert.Equal("08:00|120|80|60|65.5", shown)
        Assert.False(File.Exists(root & "HealthFolder\20000105.dat"))     'closed without 登録
    End Sub

    <Fact>
    Public Sub WeatherInputWithTheTemperaturePickerIsSaved()
        Dim root = NewRoot()
        ' There are four low/high pairs, one per season. December uses the last pair, -5 to 20.
        SaveSetting("TorbeRa.NP", "splWeather", "KionLHLimit", "0/35/0/35/0/35/-5/20")
        OnShown(Of frmWeatherInput)(
            Sub(f)
                f.TenkiBox(0).SelectedItem = "晴れ"
                f.KazeBox(0).SelectedItem = "北"
                f.KionBox(0).Text = "3.5"
                f.CommentBox.Text = "霜"
                ' winter range -5..20, the high highest first: its second cell is 19.9; the low lowest first: -4.8
                For Each pick In {6, 7}
                    ' The mouse handler opens the temperature picker. Pump lets it appear before
                    ' the grid is looked up, and Single fails if none or more than one picker is
                    ' open.
                    Raise(f.KionBox(pick), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
                    Pump(300)
                    Dim grid = Application.OpenForms.OfType(Of FrmKionSelect)().Single().DataGridView1
                    ' The form's toolbar stays disabled while the picker is open, and it must be
                    ' enabled again after both picks.
                    Assert.False(f.ToolStrip1.Enabled)
                    ' The column is pick - 5, so box 6 takes column 1 and box 7 takes column 2.
                    ' The high list runs 20.0, 19.9 and the low list runs -5.0, -4.9, -4.8, so the
                    ' picks are 19.9 and -4.8.
                    Dim cell = grid.GetCellDisplayRectangle(pick - 5, 0, False)
                    Raise(grid, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0))   'closes the picker
                Next
                Assert.Equal("19.9/-4.8", f.KionBox(6).Text & "/" & f.KionBox(7).Text)
                Assert.True(f.ToolStrip1.Enabled)
                f.tsSave.PerformClick()
            End Sub)
        Dim frmWeatherInput As New TelveVex.NX.frmWeatherInput(New Point(0, 100), 60)
        frmWeatherInput.cmdTodayPro = "2026/12/01"
        frmWeatherInput.ShowDialog()
        frmWeatherInput.Dispose()

        Assert.Null(Failure)
        ' Only the filled row 0 is written, as "06" and its tab-separated values. MAX, MIN and
        ' COMMENT lines follow, and the whole file is read back as Shift_JIS.
        Assert.Equal({"06" & vbTab & "晴れ" & vbTab & "北" & vbTab & "3.5", "MAX" & vbTab & "19.9", "MIN" & vbTab & "-4.8", "COMMENT" & vbTab & "霜"},
                     File.ReadAllLines(root & "cWeatherFolder\20261201.txt", Encoding.GetEncoding("Shift_JIS")))
    End Sub
    <Fact>
    Public Sub ANonNumericHealthValueIsRefusedAndNothingIsWritten()
        Dim root = NewRoot()
        Dim stillOpen As Boolean
        OnShown(Of frmHealthInput)(Sub(f)
                                       ' Box 4 is the one the weight message below names. A
                                       ' non-numeric entry must keep the form open and create no
                                       ' HealthFolder.
                                       f.DataBox(4).Text = "六十"
                                       f.okBtn.PerformClick()
                                       stillOpen = f.Visible
                                   End Sub)
        OpenHealthInput("2026/12/01")
        Assert.Null(Failure)
        Assert.True(stillOpen)
        Assert.Contains("体重(kg)には数値を入力して下さい。", Messages)
        Assert.False(Directory.Exists(root & "HealthFolder"))
    End Sub
End Class
