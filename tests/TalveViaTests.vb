Imports System.IO
Imports System.Text
Imports System.Xml
Imports Xunit
Imports TalveVia.NX

' 009: the money book as the main window opens it (New Form1(date) shows itself): records per wallet and day,
' category change, category upkeep, CSV export, settings.
Public Class TalveViaTests
    ''' <summary>
    ''' Answers the next file dialog without blocking the test. It must be called before the click
    ''' that opens the dialog, because that click does not return until the dialog closes. A 100 ms
    ''' timer looks for a visible form whose type name contains DialogForm and stops at the first
    ''' one, so each call answers one dialog. Nothing presses the cancel button; a path is typed
    ''' into the last plain ComboBox and the accept button is pressed.
    ''' </summary>
    Private Shared Sub AnswerFileDialog(path As String)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' OpenForms is copied because pressing a button closes the dialog,
                                ' which would change the live collection during the loop.
                                For Each f As Form In New ArrayList(Application.OpenForms)
                                    If f.GetType().FullName.Contains("DialogForm") AndAlso f.Visible Then
                                        tm.Stop()
                                        If path Is Nothing Then
                                            CType(f.CancelButton, Button).PerformClick()
                                        Else
                                            ' The exact type test skips ComboBox subclasses, so
                                            ' only a plain ComboBox receives the path.
                                            f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = path
                                            CType(f.AcceptButton, Button).PerformClick()
                                        End If
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ' (Nothing: the dialog is cancelled)
    ' A day file as the money book keeps it: Shift_JIS bytes XOR FF.
    Private Shared Function ReadDay(file As String) As String
        ' XOR with FF is its own inverse, so ReadDay undoes WriteDay; for example, the character
        ' "0" (&H30) is stored as &HCF.
        Return Encoding.GetEncoding("Shift_JIS").GetString(IO.File.ReadAllBytes(file).Select(Function(b) CByte(b Xor &HFF)).ToArray)
    End Function

    ''' <summary>
    ''' Creates the wallet and month folders first, because the file is written straight to its
    ''' final path.
    ''' </summary>
    Private Shared Sub WriteDay(file As String, text As String)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, Encoding.GetEncoding("Shift_JIS").GetBytes(text).Select(Function(b) CByte(b Xor &HFF)).ToArray)
    End Sub

    ''' <summary>
    ''' The constructor shows the money book for that day and returns once it closes; any handler
    ''' set with OnShown acts inside this call.
    ''' </summary>
    Private Shared Sub OpenMoney(day As String)
        Dim NextForm As New TalveVia.NX.Form1(day)
        NextForm.Dispose()
    End Sub

    ''' <summary>
    ''' Income is cleared so that each record carries only an outgo.
    ''' </summary>
    Private Shared Sub AddRecord(f As Form1, cat As String, outgo As String, note As String)
        f.CatComboBox.SelectedItem = cat
        f.InTextBox.Text = ""
        f.OutTextBox.Text = outgo
        f.BikoTextBox.Text = note
        f.AddBtn.PerformClick()
    End Sub

    <Fact>
    Public Sub RecordsAddedToTheSecondWalletAreKeptAndShownAgain()
        Dim root = NewRoot()
        ' The file lists two wallets, so the second tab is 家計.
        File.WriteAllText(root & "WalletXmlFile.xml", "<?xml version='1.0' encoding='shift_jis'?><財布Root><財布数>2</財布数><財布名>自分の財布</財布名><財布名>家計</財布名></財布Root>", Encoding.GetEncoding("Shift_JIS"))
        OnShown(Of Form1)(Sub(f)
                              f.TabControl1.SelectedIndex = 1
                              AddRecord(f, "飲食費－お昼代", "850", "定食")
                              ' The second record is dated the day before, so it goes into another
                              ' day file.
                              f.DateTimePicker1.Value = #11/30/2026#
                              AddRecord(f, "飲食費－コーヒー", "300", "")
                          End Sub)
        OpenMoney("2026/12/01")
        Dim shown As New List(Of String)
        OnShown(Of Form1)(Sub(f)
                              ' Reading the grid of whichever tab is selected after reopening also
                              ' checks that 家計 is selected again.
                              For Each r As DataGridViewRow In f.MoneyGrid(f.TabControl1.SelectedIndex).Rows
                                  shown.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value)))
                              Next
                              shown.Add(f.TabControl1.SelectedTab.Text & " " & f.Label1.Text.Contains("支出 1,150 円"))
                          End Sub)
        OpenMoney("2026/12/01")

        Assert.Null(Failure)
        ' Opened on 12/01, the grid shows both 11/30 and 12/01, and the label totals 850 + 300 =
        ' 1,150 yen.
        Assert.Equal({"2026/11/30|飲食費－コーヒー||300|", "2026/12/01|飲食費－お昼代||850|定食", "家計 True"}, shown)
        ' A day file holds only that day's records, one per line, as key, category, income, outgo
        ' and note separated by tabs. The second wallet's folder is wallet2.
        Assert.Equal("00004" & vbTab & "飲食費－お昼代" & vbTab & vbTab & "850" & vbTab & "定食" & vbLf, ReadDay(root & "MoneyFolder\wallet2\202612\20261201.dat"))
        ' Nothing was written for the first wallet.
        Assert.False(File.Exists(root & "MoneyFolder\wallet1\202612\20261201.dat"))
    End Sub

    <Fact>
    Public Sub CategoryChangeRewritesTheRecordsOnceAndDropsTheOldCategory()
        Dim root = NewRoot()
        Dim day1 = root & "MoneyFolder\wallet1\202612\20261201.dat"
        Dim day2 = root & "MoneyFolder\wallet3\202611\20261102.dat"
        ' The first record carries key 00004 with the short text お昼代. The two files are in
        ' different wallets and months, so the conversion has to cover both.
        WriteDay(day1, "00004" & vbTab & "お昼代" & vbTab & vbTab & "850" & vbTab & vbLf & "00002" & vbTab & "図書費－本" & vbTab & vbTab & "1200" & vbTab & vbLf)
        WriteDay(day2, "00004" & vbTab & "飲食費－お昼代" & vbTab & vbTab & "700" & vbTab & "弁当" & vbLf)
        ' Yes is set before the window opens, so any confirmation during the conversion is
        ' accepted.
        Answer = DialogResult.Yes
        OnShown(Of Form1)(Sub(f)
                              ' The inner handler is registered before tsBunrui opens the
                              ' conversion dialog.
                              OnShown(Of frmBunruiConversion)(Sub(fb)
                                                                  fb.ComboBox1.SelectedItem = "飲食費－お昼代"
                                                                  fb.ComboBox2.SelectedItem = "飲食費－コーヒー"
                                                                  fb.HenkanBtn.PerformClick()
                                                                  fb.CloseBtn.PerformClick()
                                                              End Sub)
                              f.tsBunrui.PerformClick()
                          End Sub)
        OpenMoney("2026/12/01")

        Assert.Null(Failure)
        ' Two records were converted, one in each file; the 00002 record is left untouched.
        Assert.Contains("2件の変換を行ないました。", Messages.First())
        ' The key and text become 00006 飲食費－コーヒー, and the empty note takes the record's old text
        ' お昼代.
        Assert.Equal("00006" & vbTab & "飲食費－コーヒー" & vbTab & vbTab & "850" & vbTab & "お昼代" & vbLf & "00002" & vbTab & "図書費－本" & vbTab & vbTab & "1200" & vbTab & vbLf, ReadDay(day1))
        ' A note that is not empty gets the old full name appended after a space.
        Assert.Equal("00006" & vbTab & "飲食費－コーヒー" & vbTab & vbTab & "700" & vbTab & "弁当 飲食費－お昼代" & vbLf, ReadDay(day2))
        Dim cat As New XmlDocument
        cat.Load(root & "MoneyCatXmlFile.xml")
        ' The old category is removed from MoneyCatXmlFile.xml.
        Assert.Null(cat.SelectSingleNode("//分類[@key='00004']"))
    End Sub

    <Fact>
    Public Sub CategoriesAreAddedRenamedAndDeleted()
        Dim root = NewRoot()
        Answer = DialogResult.Yes
        Dim choices As New List(Of String)
        OnShown(Of Form1)(Sub(f)
                              OnShown(Of frmCatMainte)(Sub(fc)
                                                           fc.TextBox1.Text = "光熱費"
                                                           fc.AddOyaBtn.PerformClick()
                                                           ' The new parent is found by its text, and then 電気
                                                           ' is added under it.
                                                           fc.TreeView1.SelectedNode = fc.TreeView1.Nodes.Cast(Of TreeNode).Single(Function(t) t.Text = "光熱費")
                                                           fc.TextBox1.Text = "電気"
                                                           fc.AddKoBtn.PerformClick()
                                                           ' The new parent is the fourth top node, after the
                                                           ' three that already exist, so Nodes(3).Nodes(0) is
                                                           ' 電気.
                                                           fc.TreeView1.SelectedNode = fc.TreeView1.Nodes(3).Nodes(0)
                                                           fc.TextBox1.Text = "電気代"
                                                           fc.RenameBtn.PerformClick()
                                                           fc.TreeView1.SelectedNode = fc.TreeView1.Nodes(0)      '飲食費 and its reasons
                                                           ' Deleting 飲食費 removes its child categories too, as
                                                           ' the final key list shows.
                                                           fc.DeleteBtn.PerformClick()
                                                       End Sub)
                              f.tsCatMainte.PerformClick()
                              choices.AddRange(f.CatComboBox.Items.Cast(Of String))
                          End Sub)
        OpenMoney("2026/12/01")

        Assert.Null(Failure)
        ' The choice list holds only parent－child pairs: 図書費 and 交通費 have no children and are not
        ' offered.
        Assert.Equal({"光熱費－電気代"}, choices)
        Dim cat As New XmlDocument
        cat.Load(root & "MoneyCatXmlFile.xml")
        ' Each category reads key:parent key:text. The new ones take keys 00007 and 00008, and the
        ' child carries its parent's key.
        Assert.Equal({"00002::図書費", "00003::交通費", "00007::光熱費", "00008:00007:電気代"},
                     cat.DocumentElement.ChildNodes.Cast(Of XmlElement).Select(Function(e) e.GetAttribute("key") & ":" & e.GetAttribute("親key") & ":" & e.InnerText))
    End Sub

    <Fact>
    Public Sub TheSelectedWalletIsExportedToCsvAndSettingsAreSaved()
        Dim root = NewRoot()
        ' The note contains a comma, which lets the test check how the CSV export handles it.
        WriteDay(root & "MoneyFolder\wallet1\202611\20261130.dat", "00005" & vbTab & "お菓子" & vbTab & vbTab & "150" & vbTab & "おやつ,駄菓子" & vbLf)
        WriteDay(root & "MoneyFolder\wallet1\202612\20261201.dat", "00001" & vbTab & "飲食費－給付" & vbTab & "5000" & vbTab & vbTab & vbLf)
        Dim csv = root & "out.csv"
        Dim editorAfter As New List(Of Boolean)
        Dim period As String = ""
        OnShown(Of Form1)(Sub(f)
                              OnShown(Of frmExport)(Sub(fe)
                                                        ' The start date is 11/25, so both 11/30 and 12/01
                                                        ' fall inside the exported span.
                                                        fe.DateTimePicker1.Value = #11/25/2026#
                                                        ' This is set before StartBtn, which opens the save
                                                        ' dialog.
                                                        AnswerFileDialog(csv)
                                                        fe.StartBtn.PerformClick()
                                                        editorAfter.Add(fe.EditorBtn.Enabled)
                                                        fe.CheckBox1.Checked = True
                                                        ' The second export is cancelled at the dialog.
                                                        AnswerFileDialog(Nothing)            'cancelled
                                                        fe.StartBtn.PerformClick()
                                                        editorAfter.Add(fe.EditorBtn.Enabled)
                                                    End Sub)
                              f.tsExport.PerformClick()
                              OnShown(Of frmConfiguration)(Sub(fc)
                                                               ' With one day before and one day after, the label
                                                               ' for 12/01 shows 11/30 to 12/02.
                                                               fc.NumericUpDown1.Value = 1
                                                               fc.NumericUpDown2.Value = 1
                                                               fc.SaveBtn.PerformClick()
                                                           End Sub)
                              f.tsConfig.PerformClick()
                              period = f.Label1.Text
                          End Sub)
        OpenMoney("2026/12/01")

        Assert.Null(Failure)
        ' The comma in the note becomes a dot, so the field count stays fixed. The record 00005 is
        ' written with its full name 飲食費－お菓子 instead of its short text お菓子, and the record under
        ' key 00001 gets the ？科目が不明 prefix before its stored text.
        Assert.Equal({"日付,ID,科目-入出金理由,収入,支出,摘要", "2026/11/30,00005,飲食費－お菓子,,150,おやつ.駄菓子", "2026/12/01,00001,？科目が不明－飲食費－給付,5000,,"},
                     File.ReadAllLines(csv, Encoding.GetEncoding("Shift_JIS")))
        ' The editor button is enabled after the saved export and disabled after the cancelled
        ' one.
        Assert.Equal({True, False}, editorAfter)
        ' GetSetting reads Visual Basic's registry settings for TalveVia.NX, so both values were
        ' stored by SaveBtn.
        Assert.Equal("1", GetSetting("TalveVia.NX", "StartUp", "MoneyNisu1"))
        Assert.Equal("1", GetSetting("TalveVia.NX", "StartUp", "MoneyNisu2"))
        Assert.Contains("2026/11/30～2026/12/02", period)
    End Sub
End Class
