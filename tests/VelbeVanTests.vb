Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Xunit
Imports VelbeVan.NX

''' <summary>
''' These helpers reach protected event raisers and Mono's managed dialogs through reflection, so
''' tests can act as a user would without real input.
''' </summary>
Public Module Drive
    ' Raises a control's protected On<Event> (for handlers attached with AddHandler to Click/MouseClick).
    Public Sub Raise(c As Object, evName As String, e As EventArgs)
        ' The parameter list is the runtime type of e. The default binder also accepts an
        ' On<Event> declared for a base class of it, so a MouseEventArgs reaches
        ' OnClick(EventArgs). If no method matches, GetMethod returns Nothing and Invoke throws.
        c.GetType().GetMethod("On" & evName, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub
    ' A click on a tool strip or menu item as the strip's ItemClicked handlers receive it.
    Public Sub ClickItem(item As ToolStripItem)
        ' Only the owner strip's ItemClicked runs, with the item as ClickedItem. The item's own
        ' Click event is not raised.
        Raise(item.Owner, "ItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub
    ' A blank picture file (through a managed stream: libgdiplus takes a backslash path literally).
    Public Sub SavePng(file As String)
        ' FileMode.Create overwrites an existing file of that name.
        Using b As New Bitmap(16, 16), fs As New FileStream(file, FileMode.Create)
            b.Save(fs, Imaging.ImageFormat.Png)
        End Using
    End Sub
    Public Function LeftClick() As MouseEventArgs
        ' One left click at point (1, 1) with no wheel delta.
        Return New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
    End Function
    Public Function RightClick() As MouseEventArgs
        ' One right click at point (2, 2), as the context menu handlers receive it.
        Return New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0)
    End Function
    ' Answers the next file dialog (Mono's managed one) with the given file.
    Public Sub PickFile(file As String)
        ' Unlike the form-control search in the health tests, this finds the FileDialog that the
        ' dialog form holds in a private field, then that dialog's own private box and button.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.GetType().Name <> "DialogForm" OrElse Not f.Visible Then Continue For
                                    tm.Stop()
                                    ' Takes the first non-public field whose value is a
                                    ' FileDialog. First throws if there is none, and that surfaces
                                    ' in the tick handler.
                                    Dim fd = f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.FlattenHierarchy).
                                        Select(Function(x) x.GetValue(f)).OfType(Of FileDialog)().First()
                                    Dim fl = GetType(FileDialog).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                                    CType(fl.First(Function(x) x.Name = "fileNameComboBox").GetValue(fd), Control).Text = file
                                    CType(fl.First(Function(x) x.Name = "openSaveButton").GetValue(fd), Button).PerformClick()
                                    Exit For
                                Next
                            End Sub
        tm.Start()
    End Sub
    ' The window of type T that a click has just shown (modeless).
    Public Function Opened(Of T As Form)() As T
        ' Pump gives the click 300 ms to show and lay out the window. Single throws when none or
        ' more than one is open, so a window of that type left open by an earlier test fails the
        ' call.
        Pump(300)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function
    Public Function ReadXml(file As String) As XmlDocument
        Dim d As New XmlDocument
        ' XmlDocument.Load with a TextReader decodes through the reader, so Shift_JIS is used
        ' whatever the file's declaration says.
        Using sr As New StreamReader(file, Text.Encoding.GetEncoding("shift_jis"))
            d.Load(sr)
        End Using
        Return d
    End Function
End Module

' 013 VelbeVan.NX: face mark panel, word store, one-touch fonts, photo paste, photo keywords.
Public Class VelbeVanTests
    Implements IClassFixture(Of MainWindowFixture)

    ''' <summary>
    ''' One fixture instance is shared by every test in this class, so the main window and its state
    ''' carry over from test to test.
    ''' </summary>
    Private ReadOnly fx As MainWindowFixture         'the main window that opens these panels

    Public Sub New(f As MainWindowFixture)
        fx = f
        ' xUnit makes a new instance for each test, so these module-wide records are cleared
        ' before each one while the main window stays open.
        Messages.Clear()
        Failure = Nothing
    End Sub

    <Fact>
    Public Sub FaceMarkPanelAddsSavesAndInsertsMarks()      'O4
        Dim xml = fx.Root & "faceXmlFile.xml"
        ' Two seed marks, the first displayed and the second hidden. The final assertion expects
        ' the first mark's Color value 255 to read back as red.
        File.WriteAllText(xml, "<?xml version='1.0' encoding='shift_jis'?><顔文字Root><faceData><顔文字>(^^)</顔文字><読み>えがお</読み><表示>True</表示><Color>255</Color></faceData>" &
                          "<faceData><顔文字>(;_;)</顔文字><読み>なき</読み><表示>False</表示><Color>0</Color></faceData></顔文字Root>", Text.Encoding.GetEncoding("shift_jis"))
        ' With keepOpen True, the input form's own OK handling is left to close it.
        OnShown(Of frmFaceMarkInput)(Sub(i)
                                         i.TextBox1.Text = "(*_*)"
                                         i.TextBox2.Text = "びっくり"
                                         i.OkBtn.PerformClick()
                                     End Sub, True)
        fx.Main.Body1.Text = ""
        ' Entering the diary box makes it the box that a clicked mark is inserted into.
        Raise(fx.Main.Body1, "Enter", EventArgs.Empty)
        ClickItem(fx.Main.tsFaceMarkAdd)                'the main window's button
        Dim f = Opened(Of frmFaceMarkAdd)()
        Assert.True(fx.Main.tsFaceMarkAdd.Checked)
        ' The panel lists both seed marks, hidden or not.
        Assert.Equal(2, f.FlowLayoutPanel1.Controls.Count)
        'a click on an enabled mark inserts it into the diary box in its colour
        Raise(f.FlowLayoutPanel1.Controls(0).Controls(1), "Click", LeftClick())
        Assert.Equal("(^^)", fx.Main.Body1.Text)
        'a right click on the panel offers adding, whose item opens frmFaceMarkInput
        Raise(f.FlowLayoutPanel1, "MouseUp", RightClick())
        Assert.True(f.FaceMarkAdd.Enabled)
        ' The add item opens the input form modally. It is answered by the handler armed above,
        ' and Pump lets the new entry appear.
        ClickItem(f.ContextMenuStrip1.Items("FaceMarkAdd"))
        Pump(300)
        Assert.Equal(3, f.FlowLayoutPanel1.Controls.Count)
        ClickItem(f.tsSave)
        Pump(200)
        Assert.Null(Failure)
        ' Saving ends the panel, and the main window's button is unchecked again.
        Assert.False(fx.Main.tsFaceMarkAdd.Checked)
        Assert.Equal(3, ReadXml(xml).DocumentElement.ChildNodes.Count)
        ' The reader keeps only marks whose 表示 is True, so the hidden (;_;) is dropped and the
        ' added mark follows the first seed mark.
        Dim fc As New clsFaceMark          'the main window's menu shows the enabled marks only
        fc.FaceXmlFileRead(xml)
        Assert.Equal({"(^^)", "(*_*)"}, fc.FaceMarkString)
        Assert.Equal({"えがお", "びっくり"}, fc.FaceMarkYomi)
        Assert.Equal(Color.Red.ToArgb, fc.FaceMarkColor(0).ToArgb)
    End Sub

    <Fact>
    Public Sub FaceMarkEditedAndDeletedFromItsRightClickMenu()
        Dim xml = fx.Root & "faceXmlFile.xml"
        File.WriteAllText(xml, "<?xml version='1.0' encoding='shift_jis'?><顔文字Root><faceData><顔文字>(^^)</顔文字><読み>えがお</読み><表示>True</表示><Color>0</Color></faceData>" &
                          "<faceData><顔文字>(;_;)</顔文字><読み>なき</読み><表示>True</表示><Color>0</Color></faceData></顔文字Root>", Text.Encoding.GetEncoding("shift_jis"))
        ' Both seed marks here are displayed.
        ClickItem(fx.Main.tsFaceMarkAdd)
        Dim f = Opened(Of frmFaceMarkAdd)()
        ' Only TextBox1 is changed, so editing keeps the reading already stored.
        OnShown(Of frmFaceMarkInput)(Sub(i)
                                         i.TextBox1.Text = "(^o^)"
                                         i.OkBtn.PerformClick()
                                     End Sub, True)
        Raise(f.FlowLayoutPanel1.Controls(0).Controls(1), "MouseUp", RightClick())
        ' Editing the first mark replaces (^^) with (^o^).
        ClickItem(f.ContextMenuStrip1.Items("FaceMarkMainte"))
        Pump(300)
        ' The delete confirmation box is answered Yes by UiDriver's box timer.
        Answer = DialogResult.Yes
        Raise(f.FlowLayoutPanel1.Controls(1).Controls(1), "MouseUp", RightClick())
        ClickItem(f.ContextMenuStrip1.Items("FaceMarkDelete"))
        ClickItem(f.tsSave)
        Pump(200)
        Assert.Null(Failure)
        Dim d = ReadXml(xml)
        ' One faceData remains, and its first child, the 顔文字 element, holds the edited text.
        Assert.Equal(1, d.DocumentElement.ChildNodes.Count)
        Assert.Equal("(^o^)", d.DocumentElement.FirstChild.FirstChild.InnerText)
    End Sub

    <Fact>
    Public Sub WordStoreReordersAndSavesWords()         'O5
        File.WriteAllText(fx.Root & "wordXmlFile.xml", "<?xml version='1.0' encoding='shift_jis'?><単語ストアRoot><単語Data 位置=""1"">朝</単語Data><単語Data 位置=""2"">夜</単語Data></単語ストアRoot>", Text.Encoding.GetEncoding("shift_jis"))
        ClickItem(fx.Main.tsWordStoreAdd)
        Dim f = Opened(Of frmWordStore)()
        ' Two words plus the grid's new-row line.
        Assert.Equal(3, f.DataGridView1.RowCount)
        ' A click on column 0 of row 1 selects the second word, and the up button moves it above
        ' the first, giving 夜 before 朝.
        Raise(f.DataGridView1, "CellContentClick", New DataGridViewCellEventArgs(0, 1))
        ClickItem(f.tsUpBtn)
        ClickItem(f.tsSave)
        Pump(200)
        Assert.Null(Failure)
        Assert.False(f.Visible)
        ' Opening the drop-down makes the main window read the saved list, and Pump lets it fill.
        fx.Main.tsWordInsert.ShowDropDown()            'the main window's word list reads the new order
        Pump(200)
        Assert.Equal({"夜", "朝"}, fx.Main.tsWordInsert.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        fx.Main.tsWordInsert.HideDropDown()
    End Sub

    <Fact>
    Public Sub OneTouchFontSavesThePresets()            'O6
        ' Defaults for preset fonts come from fontName1 and fontSize1, and clearing the
        ' OneTouchFont section makes every preset start from them.
        NewRoot()
        SaveSetting("TorbeRa.NP", "StartUp", "fontName1", "Sans")
        SaveSetting("TorbeRa.NP", "StartUp", "fontSize1", "10")
        DeleteAll("OneTouchFont")
        OnShown(Of frmOneTouchFont)(Sub(f)
                                        ' The first button changes only Font1's third field from 0
                                        ' to 1, and Font2 keeps the defaults.
                                        f.BBtn_0.PerformClick()
                                        f.SaveBtn.PerformClick()
                                    End Sub)
        ' The constructor shows the form modally itself, so the armed action runs before New
        ' returns.
        Dim fc = New frmOneTouchFont
        fc.Dispose()
        Assert.Null(Failure)
        Assert.Equal("Sans/10/1/0/0/0/0", GetSetting("TorbeRa.NP", "OneTouchFont", "Font1"))
        Assert.Equal("Sans/10/0/0/0/0/0", GetSetting("TorbeRa.NP", "OneTouchFont", "Font2"))
    End Sub

    <Fact>
    Public Sub PhotoPasteInsertsThePhotoAtTheChosenSize()   'O7
        ' 400 × 300 scaled so the shorter side is 60 gives a factor of 1/5, so the box is 80 × 60.
        Dim f = PastePhoto(400, 300)
        Assert.Equal(60, f.PictureBox1.Height)
        Assert.Equal(80, f.PictureBox1.Width)
        Assert.False(fx.Main.tsPhotoPaste.Enabled)
        ' While the paste window is open, the main window's menu and paste button stay disabled.
        Assert.False(fx.Main.MenuStrip1.Enabled)         'the main window waits for the paste
        ' Pasting disposes the paste window and enables the main window's controls again.
        f.MiddleButton.PerformClick()
        Pump(200)
        Assert.Null(Failure)
        Assert.True(f.IsDisposed)
        Assert.True(fx.Main.MenuStrip1.Enabled)
        Assert.True(fx.Main.tsPhotoPaste.Enabled)
    End Sub

    <Fact>
    Public Sub JpegTurnsOnceAPressAlsoAfterBrightness()
        Dim f = PastePhoto(400, 300)
        ' Turning 80 × 60 by 90 degrees gives width 60.
        ClickItem(f.TsTo90)                  'the drawn JPEG turns (libgdiplus ended the program)
        Pump(200)
        Assert.Equal(60, f.PictureBox1.Width)
        ' With keepOpen True, the brightness window's own save is left to close it.
        OnShown(Of BrineDor.NX.frmBrightDark)(Sub(b) b.TsSave.PerformClick(), True)
        ClickItem(f.TsBrightDark)
        Pump(200)
        Assert.Null(Failure)
        Assert.Equal(60, f.PictureBox1.Width)     'and does not turn again
        f.Close()
    End Sub

    <Fact>
    Public Sub TopicsRefuseAPhotoAndTheDialogStaysOpen()
        ' 40 × 80 puts the shorter side, the width, at 60.
        Dim f = PastePhoto(40, 80)
        Assert.Equal(60, f.PictureBox1.Width)      'the shorter side gets the size
        ' With the Topics box active, the paste is refused with a message box, and the paste
        ' window stays visible.
        Raise(fx.Main.Topics1, "Enter", EventArgs.Empty)
        f.SmallButton.PerformClick()
        Pump(200)
        Assert.Contains("トピックスには貼り付けできません", Messages)
        Assert.True(f.Visible)
        f.Close()
    End Sub

    ' The main window's photo paste button with a photo file of that size chosen in its file dialog, the diary box active.
    Private Function PastePhoto(w As Integer, h As Integer) As frmPhotoRtbPaste
        ' A new file name on each call keeps photos from different tests in the shared root apart.
        Dim file = fx.Root & Guid.NewGuid().ToString("N") & ".jpg"
        PhotoKit.Picture(w, h, Color.Red, file)
        Raise(fx.Main.Body1, "Enter", EventArgs.Empty)
        ' Armed before the click, because the file dialog opens inside PerformClick.
        PickFile(file)
        fx.Main.tsPhotoPaste1.PerformClick()
        Return Opened(Of frmPhotoRtbPaste)()
    End Function

    <Fact>
    Public Sub KeywordsAddedInOneFormAreReadByTheOther()     'O8
        Dim root = NewRoot()
        Dim xml = root & "PhotoKeywordXmlFile.xml"
        File.WriteAllText(xml, "<?xml version='1.0' encoding='shift_jis'?><写真キーワードRoot></写真キーワードRoot>", Text.Encoding.GetEncoding("shift_jis"))
        ' Both keyword windows find the file through this setting.
        SaveSetting("TorbeRa.NP", "PhotoKeyword", "xmlFilePath", xml)
        OnShown(Of frmPhotoKeyWordInput)(Sub(i)
                                             i.TextBox1.Text = "海"
                                             i.OkBtn.PerformClick()
                                         End Sub, True)
        OnShown(Of frmPhotoKeyWordAdd)(Sub(f)
                                           Raise(f.FlowLayoutPanel1, "MouseUp", RightClick())     'a right click on the panel: add
                                           ClickItem(f.ContextMenuStrip1.Items("KeyWordAdd"))
                                           Pump(300)
                                           ' Each armed handler stops after one match, so a second
                                           ' input form needs its own handler, armed only after
                                           ' the first has fired.
                                           OnShown(Of frmPhotoKeyWordInput)(Sub(i)
                                                                                i.TextBox1.Text = "山"
                                                                                i.OkBtn.PerformClick()
                                                                            End Sub, True)
                                           ' Editing the first keyword replaces 海 with 山, so the
                                           ' file ends with a single Data element, 山 at position
                                           ' 1.
                                           Raise(f.FlowLayoutPanel1.Controls(0), "MouseUp", RightClick())   'on a keyword: edit
                                           ClickItem(f.ContextMenuStrip1.Items("KeyWordMainte"))
                                           Pump(300)
                                           ClickItem(f.tsSave)
                                       End Sub, True)
        ' Because keepOpen is True, ShowDialog returns only once the save closes the window.
        Dim p As New frmPhotoKeyWordAdd           'as 014 frmVideoList.KeywordBtn and 007 frmComment open it
        p.ShowDialog()
        p.Dispose()
        Assert.Null(Failure)
        Dim d = ReadXml(xml)
        Assert.Equal("山", d.DocumentElement.FirstChild.InnerText)
        Assert.Equal("1", CType(d.DocumentElement.FirstChild, XmlElement).GetAttribute("位置"))
        Dim rows As Integer = 0
        OnShown(Of frmPhotoKeyword)(Sub(k) rows = k.DataGridView1.RowCount)
        Dim g As New frmPhotoKeyword
        g.Dispose()
        Assert.Null(Failure)
        Assert.Equal(2, rows)                     'the keyword and the new-row line
        ' No message box appeared during the whole run.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub KeywordMovedUpToTheTopIsSavedFirst()
        Dim xml = NewRoot() & "PhotoKeywordXmlFile.xml"
        File.WriteAllText(xml, "<?xml version='1.0' encoding='shift_jis'?><写真キーワードRoot><Data 位置=""1"">海</Data><Data 位置=""2"">山</Data></写真キーワードRoot>", Text.Encoding.GetEncoding("shift_jis"))
        SaveSetting("TorbeRa.NP", "PhotoKeyword", "xmlFilePath", xml)
        OnShown(Of frmPhotoKeyword)(Sub(k)
                                        ' Row 1 holds 山, which is moved up and saved first.
                                        Raise(k.DataGridView1, "CellClick", New DataGridViewCellEventArgs(0, 1))
                                        ClickItem(k.tsUpBtn)
                                        ClickItem(k.tsSave)
                                    End Sub)
        Dim g As New frmPhotoKeyword
        g.Dispose()
        Assert.Null(Failure)
        Assert.Equal({"山", "海"}, ReadXml(xml).DocumentElement.ChildNodes.Cast(Of XmlNode)().Select(Function(n) n.InnerText))
    End Sub

    <Fact>
    Public Sub OneTouchFontTakesTheDefaultForASizeThatIsNoNumber()
        NewRoot()
        SaveSetting("TorbeRa.NP", "StartUp", "fontName1", "Sans")
        SaveSetting("TorbeRa.NP", "StartUp", "fontSize1", "10")
        DeleteAll("OneTouchFont")
        OnShown(Of frmOneTouchFont)(Sub(f)
                                        ' 大 is not a number, so the preset takes the default size
                                        ' 10 from fontSize1.
                                        f.ComboBox2_0.Text = "大"
                                        f.BBtn_0.PerformClick()
                                        f.SaveBtn.PerformClick()
                                    End Sub)
        Dim fc = New frmOneTouchFont
        fc.Dispose()
        Assert.Null(Failure)
        Assert.Equal("Sans/10/1/0/0/0/0", GetSetting("TorbeRa.NP", "OneTouchFont", "Font1"))
    End Sub

    Private Sub DeleteAll(section As String)
        Try
            ' DeleteSetting throws when the section does not exist, which is ignored here.
            DeleteSetting("TorbeRa.NP", section)
        Catch ex As Exception
        End Try
    End Sub
End Class
