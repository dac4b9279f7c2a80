Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit
Imports TorbeRa.NX

' 012: the main program started the way My.MyApplication starts it (Startup, then the main window
' as My.Forms.Form1), and the main window's own jobs driven through its menus and dialogs.
Public Class MainWindowFixture
    Implements IDisposable

    ''' <summary>
    ''' Data root made for this fixture by NewRoot; the tests append names such as "IMAGE\" straight
    ''' onto it, so it is used as already ending in a separator.
    ''' </summary>
    Public ReadOnly Root As String
    ''' <summary>
    ''' Set from inside the licence window's shown callback, so M1 can check afterwards that a start
    ''' on a fresh machine showed that window.
    ''' </summary>
    Public LicenceShown As Boolean
    ''' <summary>
    ''' Text of the splash window's Label2, captured while startup runs; it starts empty, so a
    ''' splash that never appears compares as "".
    ''' </summary>
    Public SplashText As String = ""
    ''' <summary>
    ''' One main window shared by every test of MainWindowTests through the class fixture, so a test
    ''' that changes the day, a tab or a setting leaves that state to the next test unless it puts
    ''' it back.
    ''' </summary>
    Public ReadOnly Main As Form1

    ''' <summary>
    ''' Builds a fresh-machine start once per test class: stored settings are cleared, callbacks are
    ''' armed for the windows that startup opens, the startup handler runs, and then the main window
    ''' is shown.
    ''' </summary>
    Public Sub New()
        Root = NewRoot()
        ' Deletes the whole key tree; the False argument makes a missing key no error, so the
        ' first run on a machine gets through this line as well.
        Registry.CurrentUser.DeleteSubKeyTree("Software\SYTATIA", False)
        ' Leaves no licence user stored, the same value WrongLicenceKeyIsRefusedAndNothingStored
        ' later expects to find unchanged.
        SaveSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", "LicenseUser", "")
        ' fldCheck1 starts as "0" so that M1 can see startup change it to "1".
        SaveSetting("TorbeRa.NP", "StartUp", "fldCheck1", "0")
        ' Login flag off, the same value M10 writes back after it has switched login on.
        SaveSetting("TorbeRa.NP", "login", "loginFlag", "0")
        ' Armed before Startup runs, because the licence, splash and startup windows open from
        ' inside it; the licence window is answered with its trial button.
        OnShown(Of frmLicense)(Sub(f)
                                   LicenceShown = True
                                   f.TrialBtn.PerformClick()
                               End Sub, keepOpen:=True)
        ' Only records the splash label text, which M1 compares with the trial marker.
        OnShown(Of frmSplash)(Sub(f) SplashText = f.Label2.Text, keepOpen:=True)
        ' Runs the application's own startup handler, so the windows it opens and the settings it
        ' writes are the program's real ones.
        Startup()
        ' Armed after Startup and before the main window is created and shown; the callback closes
        ' that window with its close button.
        OnShown(Of FrmStartup)(Sub(f) f.CloseBtn.PerformClick(), keepOpen:=True)
        ' Taken as the default instance, the way the program itself refers to its main window, so
        ' code that reaches the window through My.Forms finds this same object.
        Main = MainForm()
        Main.Show()
        ' Gives the main window time to finish loading before any test touches it.
        Pump(1500)
    End Sub

    ' The application's own Startup handler (My/MyApplication.vb), as WindowsFormsApplicationBase runs it.
    Public Shared Sub Startup()
        ' My.MyApplication is not public, so it is looked up by name in the program's assembly.
        Dim t = GetType(Form1).Assembly.GetType("My.MyApplication")
        ' The True argument allows a non-public constructor to be used.
        Dim app = Activator.CreateInstance(t, True)
        ' An empty command line, as for a start with no arguments.
        Dim args As New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))
        ' The handler is a private instance method taking (sender, e); the new application object
        ' is passed as both its instance and its sender.
        t.GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, New Object() {app, args})
    End Sub

    ' The main window the program uses: the default instance My.Forms.Form1 (OnCreateMainForm).
    Public Shared Function MainForm() As Form1
        ' My.MyProject is looked up by name in the same way.
        Dim proj = GetType(Form1).Assembly.GetType("My.MyProject")
        ' Forms is a static property, so GetValue gets Nothing as its instance; it returns the
        ' object that holds the default form instances.
        Dim forms = proj.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        ' Reading the Form1 property creates the default instance on first use and returns that
        ' same one afterwards, so calling MainForm again gives back the window already shown.
        Return CType(forms.GetType().GetProperty("Form1", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(forms), Form1)
    End Function

    ''' <summary>
    ''' Runs once, after the last test of the class.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' A test may already have closed the window; Close is followed by a pause so its closing
        ' handlers can run.
        If Not Main.IsDisposed Then
            Main.Close()
            Pump(300)
        End If
        ' Disposed explicitly when Close alone left the window undisposed.
        If Not Main.IsDisposed Then Main.Dispose()      'its timers and watchers stop with it
    End Sub
End Class

Partial Public Class MainWindowTests
    Implements IClassFixture(Of MainWindowFixture)

    ''' <summary>
    ''' The shared fixture that xUnit passes to each new instance of the test class.
    ''' </summary>
    Private ReadOnly fx As MainWindowFixture
    ''' <summary>
    ''' Shortcut the tests use for the fixture's one main window.
    ''' </summary>
    Private ReadOnly Property Main As Form1
        Get
            Return fx.Main
        End Get
    End Property

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor runs before every test.
    ''' </summary>
    Public Sub New(f As MainWindowFixture)
        fx = f
        ' Clears any failure that a callback of an earlier test recorded, so
        ' Assert.Null(UiDriver.Failure) only sees failures from this test.
        UiDriver.Failure = Nothing
        ' Default answer OK; tests that need Yes set it themselves after this point.
        UiDriver.Answer = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Two photos named 花.jpg, one added and one inserted, must both be kept on save, the second
    ''' one as 花_1.jpg. Both photos are then deleted and the day saved again before the assertion,
    ''' so even a failing check leaves the shared day without photos.
    ''' </summary>
    <Fact>
    Public Sub M16_PhotoOfTheSameNameInsertedIsSavedBesideTheFirst()
        ' Back to today first, so the photos belong to today's folder.
        Menu(Main.mnHensyu, "mnToHome")
        ' A drop on Panel3 followed by csPhotoDragDropAdd takes the add path; the later drop on
        ' the first thumbnail followed by csPhotoDragDropInsert takes the insert path.
        DropPhoto(Main.Panel3, "花.jpg", Color.Red)
        Main.csPhotoDragDropAdd.PerformClick()
        DropPhoto(Main.Image1(0), "花.jpg", Color.Blue)
        Main.csPhotoDragDropInsert.PerformClick()
        ' Gives the insert time to finish before the save.
        Pump(300)
        ' The save confirmation is answered by a callback armed before the menu click that opens
        ' it.
        OnShown(Of frmSave)(Sub(s) s.OkBtn.PerformClick(), keepOpen:=True)
        Menu(Main.mnFile, "mnSave")
        ' A day's photos live under IMAGE\yyyyMMdd of the data root, for example IMAGE\20240406.
        Dim dir = fx.Root & "IMAGE\" & Today.ToString("yyyyMMdd")
        ' The results are taken now and checked only at the end, after the cleanup below has run.
        Dim saved = {File.Exists(dir & "\花.jpg"), File.Exists(dir & "\花_1.jpg")}
        ' Each pass right-clicks the first thumbnail and deletes the photo there, so two passes
        ' remove both photos.
        For i = 1 To 2
            PhotoKit.Raise(Main.Image1(0), "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Pump(200)
            ' The photo menu is closed again; its delete item is clicked directly instead.
            Main.ContextMenuStrip3.Close()
            Main.csPhotoDelete.PerformClick()
        Next
        ' Saves the day with no photos left.
        OnShown(Of frmSave)(Sub(s) s.OkBtn.PerformClick(), keepOpen:=True)
        Menu(Main.mnFile, "mnSave")
        Assert.Equal({True, True}, saved)
    End Sub

    <Fact>
    Public Sub M12_DiaryListMenuOpensOverAMarkNearTheEndOfTheList()
        ' Keeps the list's RTF so it can be put back, because the list belongs to the shared
        ' window.
        Dim list = Main.RichTextBox1.Rtf
        ' A date line, then a second line that holds a ◆ mark inside its text.
        Main.RichTextBox1.Text = "◆ " & Today.ToString("yyyy/MM/dd") & " (月) " & vbLf & "旅行の準備◆持ち物"
        ' Puts the mouse on the list's last character, the end of the second line, where the menu
        ' looks for a day.
        Cursor.Position = Main.RichTextBox1.PointToScreen(Main.RichTextBox1.GetPositionFromCharIndex(Main.RichTextBox1.TextLength - 1))
        ' A right-button MouseUp is what opens the list's menu; the coordinates inside the args
        ' are not where it looks.
        PhotoKit.Raise(Main.RichTextBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Pump(200)
        Main.ContextMenuStrip12.Close()
        Main.RichTextBox1.Rtf = list
        ' Checked after the list is restored: the mark near the end is not taken as a day, so the
        ' item that opens a day stays disabled.
        Assert.False(Main.csDate12.Enabled)
    End Sub

    <Fact>
    Public Sub X6_MyPhraseButtonsComeBackWhenTheNextPhraseFileIsGone()
        ' A phrase sheet folder with two numbered RTF files; the first three characters of each
        ' entry give the file number and the rest is the phrase text.
        Dim sheet = fx.Root & "MyPhraseFolderNP/sheet_ことば/"
        Directory.CreateDirectory(sheet)
        For Each p In {"001継続は力なり。", "002急がば回れ"}
            Using r As New RichTextBox With {.Text = p.Substring(3)}
                r.SaveFile(sheet & p.Substring(0, 3) & ".rtf", RichTextBoxStreamType.RichText)
            End Using
        Next
        ' ReaderMark.txt lists "1/" and "2/", one per line, the same marks the other MyPhrase test
        ' writes.
        File.WriteAllText(sheet & "ReaderMark.txt", "1/" & vbCrLf & "2/" & vbCrLf)
        Main.TabControl2.SelectedTab = Main.MyPhrasePage
        ' The reader settings window saves order and fade; tsSave is enabled before the click so
        ' the save runs without a real edit in the window.
        OnShown(Of frmConfiguration4)(Sub(c)
                                          c.ComboOrder.SelectedIndex = 0
                                          c.CheckFade.Checked = True
                                          c.tsSave.Enabled = True
                                          c.tsSave.PerformClick()
                                      End Sub, keepOpen:=True)
        ' Opening the settings from the tool bar starts the reader on phrase 001.
        ClickItem(Main.ToolStrip9, "TsTool9")
        Pump(1500)
        File.Move(sheet & "002.rtf", sheet & "002.bak")      'removed while the reader shows 001
        ' Stepping on to a phrase whose file is gone must not leave the tool bar buttons disabled.
        ClickItem(Main.ToolStrip9, "TsNext9")
        Pump(2500)
        ' Put back before the assertions, so a failure still leaves the sheet whole.
        File.Move(sheet & "002.bak", sheet & "002.rtf")
        Assert.True(Main.TsNext9.Enabled)
        Assert.True(Main.TsTool9.Enabled)
    End Sub

    ' A tool bar button as the user clicks it: the strip's ItemClicked (Mono's PerformClick does not raise it).
    Private Sub ClickItem(strip As ToolStrip, item As String)
        ' Calls ToolStrip's own protected OnItemClicked, so the strip's ItemClicked handlers run
        ' with the named item as their item.
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(strip, New Object() {New ToolStripItemClickedEventArgs(strip.Items(item))})
        ' Gives whatever the click opens time to start.
        Pump(200)
    End Sub

    ''' <summary>
    ''' Clicks one item of a main-menu drop-down by name without opening the drop-down, then waits;
    ''' items that need their menu opened first go through OpenedBy instead.
    ''' </summary>
    Private Sub Menu(owner As ToolStripMenuItem, item As String)
        ' A name that is not found gives Nothing here, and the call then fails with a null
        ' reference.
        owner.DropDownItems(item).PerformClick()
        Pump(200)
    End Sub

    ''' <summary>
    ''' Checks what the fixture's start left behind: the licence and splash windows seen, today
    ''' shown, the word, face and photo keyword files written to the root, the first-start flag set,
    ''' and no licence Option key.
    ''' </summary>
    <Fact>
    Public Sub M1_StartOnFreshMachineOpensTodayBehindTrialLicence()
        Assert.True(fx.LicenceShown)
        Assert.Equal("(試用中)", fx.SplashText)
        Assert.True(Main.Visible)
        Assert.Equal(Today, CurDate.Date)
        Assert.True(File.Exists(fx.Root & "wordXmlFile.xml"))
        Assert.True(File.Exists(fx.Root & "faceXmlFile.xml"))
        Assert.True(File.Exists(fx.Root & "PhotoKeywordXmlFile.xml"))
        Assert.Equal("1", GetSetting("TorbeRa.NP", "StartUp", "fldCheck1"))
        ' No licence was entered, so the Option key was never created.
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\SYTATIA\Application\Option"))
    End Sub

    <Fact>
    Public Sub WrongLicenceKeyIsRefusedAndNothingStored()
        ' The window is created here and shown modally below; the callback runs while it is up.
        Using f As New frmLicense
            OnShown(Of frmLicense)(Sub(l)
                                       l.UserText.Text = "山田"
                                       ' A sixteen-digit key that the window refuses.
                                       l.KeyText.Text = "1234567890123456"
                                       l.OkBtn.PerformClick()
                                       ' A refused key leaves the window open, showing the error
                                       ' text.
                                       Assert.True(l.Visible)
                                       Assert.Equal("ライセンスキーが正しくありません", l.Label4.Text)
                                   End Sub)
            f.ShowDialog()
        End Using
        Assert.Null(UiDriver.Failure)
        ' Neither the Option key nor the licence user gets written.
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\SYTATIA\Application\Option"))
        Assert.Equal("", GetSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", "LicenseUser", ""))
    End Sub

    <Fact>
    Public Sub M2_LoginRefusesWrongPasswordAndOpensOnRightOne()
        ' The stored password the login window compares the typed one against.
        SaveSetting("TorbeRa.NP", "login", "password", "abc1")
        Dim wrongText As String = Nothing
        Using f As New frmLogin
            ' Both attempts happen in one callback: the wrong one records the label text, the
            ' right one lets the window close and ShowDialog return.
            OnShown(Of frmLogin)(Sub(l)
                                     l.TextBox1.Text = "zzz"
                                     l.loginBtn.PerformClick()
                                     wrongText = l.Label3.Text
                                     l.TextBox1.Text = "abc1"
                                     l.loginBtn.PerformClick()
                                 End Sub, keepOpen:=True)
            f.ShowDialog()
        End Using
        Assert.Null(UiDriver.Failure)
        ' The error message is the text the label showed after the wrong attempt.
        Assert.Equal("パスワードが間違っています", wrongText)
    End Sub

    <Fact>
    Public Sub M3_M4_DayWrittenSavedLeftAndReloaded()
        Menu(Main.mnHensyu, "mnToHome")
        Main.Topics1.Text = "晴れの日"
        ' Body text with two line breaks, the last one at the very end of the page.
        Main.Body1.Text = "今日は晴れ" & vbLf & "Second line" & vbLf         'a page ending with a line break keeps it
        OnShown(Of frmSave)(Sub(s) s.OkBtn.PerformClick(), keepOpen:=True)
        Menu(Main.mnFile, "mnSave")
        Dim day = Today.ToString("yyyyMMdd")
        ' A day is stored in a yyyyMM month folder under the name yyyyMMdd with either extension,
        ' for example 202404\20240406.rtf.
        Assert.True(File.Exists(fx.Root & day.Substring(0, 6) & "\" & day & ".rtf") OrElse
                    File.Exists(fx.Root & day.Substring(0, 6) & "\" & day & ".dat"))
        ' The next day shows no text; going back then reloads the saved day from its file.
        Menu(Main.mnHensyu, "mnNextDay")
        Assert.Equal(Today.AddDays(1), CurDate.Date)
        Assert.Equal("", Main.Body1.Text)
        Menu(Main.mnHensyu, "mnBackDay")
        Assert.Equal(Today, CurDate.Date)
        Assert.Equal("晴れの日", Main.Topics1.Text)
        Assert.Equal("今日は晴れ" & vbLf & "Second line" & vbLf, Main.Body1.Text)
        ' No message about a page that did not show properly during the reload.
        Assert.DoesNotContain(Messages, Function(m) m.Contains("正常に表示されなかった"))
        Assert.False(Main.tsSave.Enabled)                     'the load itself changes nothing
        Main.Body1.AppendText("!")                            'typing on the reloaded day makes it savable again
        Assert.True(Main.tsSave.Enabled)
    End Sub

    ' Which characters of the box are red, e.g. "...RRR..".
    Private Shared Function RedMarks(rtb As RichTextBox) As String
        ' Builds one character for each position of the box: "R" for red, "." for any other
        ' colour.
        Dim s = ""
        For i = 0 To rtb.TextLength - 1
            ' Selects one character at a time, so the box's selection is left on its last
            ' character afterwards.
            rtb.Select(i, 1)
            ' Compared as ARGB values, because Color equality also compares whether a colour is a
            ' named one, and a colour read back from the box would not match Color.Red that way.
            s &= If(rtb.SelectionColor.ToArgb() = Color.Red.ToArgb(), "R", ".")
        Next
        Return s
    End Function

    <Fact>
    Public Sub M3_RedOnJapaneseTextCoversTheSameCharactersAfterReloadAndInTheRtfEditorFile()
        Menu(Main.mnHensyu, "mnToHome")
        ' Eight characters; Select(3, 3) makes positions 3 to 5 red, which gives the expected
        ' pattern "...RRR..".
        Main.Body1.Text = "今日は青い空の下"
        Main.Body1.Select(3, 3)
        Main.Body1.SelectionColor = Color.Red
        OnShown(Of frmSave)(Sub(s) s.OkBtn.PerformClick(), keepOpen:=True)
        Menu(Main.mnFile, "mnSave")
        Menu(Main.mnHensyu, "mnNextDay")
        Menu(Main.mnHensyu, "mnBackDay")
        ' After the save, the move to the next day and the move back, the reloaded text has red on
        ' the same three characters.
        Assert.Equal("...RRR..", RedMarks(Main.Body1))
        ' The RTF editor item writes the body to an .rtf file and opens it, which shows up in the
        ' log.
        RightClickMenu(Main.ContextMenuStrip1, Main.Body1)
        Main.csRtfEditor.PerformClick()
        Assert.True(Logged(".rtf"))
        ' The last logged line that ends in .rtf, with its "xdg-open " prefix removed, is the file
        ' that was opened.
        Dim rtfFile = File.ReadAllLines(OpenedLog).Last(Function(l) l.EndsWith(".rtf")).Substring("xdg-open ".Length)
        Using rtb As New RichTextBox
            rtb.LoadFile(rtfFile, RichTextBoxStreamType.RichText)
            ' The same three characters are red in the file the editor receives.
            Assert.Equal("...RRR..", RedMarks(rtb))
        End Using
    End Sub

    <Fact>
    Public Sub M5_PageOrderSavedInSettings()
        Using f As New frmPageOrder
            OnShown(Of frmPageOrder)(Sub(p)
                                         ' Selects the first entry and moves it down one place.
                                         p.ListBox1.SelectedIndex = 0
                                         p.DownBtn.PerformClick()
                                         p.OkBtn.PerformClick()
                                     End Sub, keepOpen:=True)
            f.ShowDialog()
        End Using
        Assert.Null(UiDriver.Failure)
        ' The stored order must begin 1,3,2, and pageOrder(1) must hold "3" after the move.
        Assert.StartsWith("1,3,2,", GetSetting("TorbeRa.NP", "StartUp", "pageOrder"))
        Assert.Equal("3", pageOrder(1))
        ' Back to the order 1 to 8 and read again, so the shared window's page order is as it was
        ' before.
        SaveSetting("TorbeRa.NP", "StartUp", "pageOrder", "1,2,3,4,5,6,7,8")
        registrySub()
    End Sub

    <Fact>
    Public Sub M5_PageTitleOfTheDaySavedAndReloaded()
        Menu(Main.mnHensyu, "mnToHome")
        ' Header rectangle of tab 1; the right click lands 3 pixels inside it.
        Dim r = Main.TabControl1.GetTabRect(1)
        PhotoKit.Raise(Main.TabControl1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, r.X + 3, r.Y + 3, 0))
        Pump(200)
        ' The tab menu is closed; its rename item is clicked directly below.
        Main.ContextMenuStrip9.Close()
        ' Polls every 50 ms for the input box by its title, types a title containing a comma and
        ' clicks OK; the timer keeps ticking while the input box runs its modal loop.
        Dim tm As New Timer With {.Interval = 50}          'the input box: a plain Form under Mono
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.GetType() Is GetType(Form) AndAlso f.Text = "タイトルの変更" AndAlso f.Visible Then
                                        tm.Stop()
                                        f.Controls.OfType(Of TextBox)().First().Text = "旅行,記"
                                        f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Main.csTabHenko2.PerformClick()
        ' Stopped again in case the box was never found.
        tm.Stop()
        ' The comma typed comes back as a full stop in the tab title.
        Assert.Equal("旅行.記", Main.TabControl1.TabPages(1).Text)
        OnShown(Of frmSave)(Sub(s) s.OkBtn.PerformClick(), keepOpen:=True)
        Menu(Main.mnFile, "mnSave")
        Menu(Main.mnHensyu, "mnNextDay")
        ' Another day shows a different title.
        Assert.NotEqual("旅行.記", Main.TabControl1.TabPages(1).Text)
        Menu(Main.mnHensyu, "mnBackDay")
        ' The title is stored with the day and comes back when the day is reloaded.
        Assert.Equal("旅行.記", Main.TabControl1.TabPages(1).Text)
    End Sub

    <Fact>
    Public Sub M10_SettingsAppliedAreReadBackByRegistrySub()
        ' Settings on two tabs of the same window: the first tab is applied with tekiBtn1 (auto
        ' save on, interval 7, CheckBox9), the third with tekiBtn3 (login on, with password and
        ' confirmation matching).
        OnShown(Of frmConfiguration)(Sub(c)
                                         c.Check23.Checked = True
                                         c.NumericUpDown1.Value = 7
                                         c.CheckBox9.Checked = True
                                         ' The apply buttons are enabled by hand, so they act even
                                         ' though no change event enabled them.
                                         c.tekiBtn1.Enabled = True
                                         c.tekiBtn1.PerformClick()
                                         c.TabControl1.SelectedIndex = 2
                                         c.CheckBox1.Checked = True
                                         c.TextBox1.Text = "pw9"
                                         c.TextBox5.Text = "pw9"
                                         c.tekiBtn3.PerformClick()
                                     End Sub)
        ' The settings window is opened from the mnKankyo menu's mnSet item.
        Menu(Main.mnKankyo, "mnSet")
        Assert.Null(UiDriver.Failure)
        ' Read again from storage, so the values below are the ones that were written.
        registrySub()
        Assert.Equal(1, CInt(autoSaveSw))
        Assert.Equal(7, CInt(autoSaveInterval))
        Assert.True(CalendarMon)
        Assert.Equal(1, CInt(loginFlag))
        Assert.Equal("pw9", passWord)
        ' Puts login, auto save and the calendar start day back and reads them again, for the
        ' tests that follow.
        SaveSetting("TorbeRa.NP", "login", "loginFlag", "0")
        SaveSetting("TorbeRa.NP", "StartUp", "autoSaveSw", "0")
        SaveSetting("TorbeRa.NP", "StartUp", "CalendarMon", "False")
        registrySub()
    End Sub

    <Fact>
    Public Sub M11_VersionWindowOpensFromHelpMenu()
        Dim text As String = Nothing
        ' Captures the version text while the window is shown.
        OnShown(Of frmAbout3)(Sub(a) text = a.Label1.Text)
        Menu(Main.mnHelp, "mnVersion")
        ' The trial state the fixture started shows in the version window.
        Assert.Contains("(試用中)", text)
    End Sub

    <Fact>
    Public Sub M20_HolidayCorrectionSavedAndShownForTheDay()
        ' A day three days ahead gets a correction entry named テスト休日.
        Dim d = Today.AddDays(3)
        OnShown(Of frmIwaiHosei)(Sub(h)
                                     h.DataGridView1.Rows.Add(d.ToString("yyyy/MM/dd"), "テスト休日")
                                     h.SaveBtn.PerformClick()
                                 End Sub, keepOpen:=True)
        Menu(Main.mnSupport, "mnIwaiHosei")
        Assert.Null(UiDriver.Failure)
        ' The correction file is written in Shift JIS.
        Assert.Contains("テスト休日", File.ReadAllText(fx.Root & "hoseiXmlFile.xml", Text.Encoding.GetEncoding("shift_jis")))
        ' CurDate is set by hand to that day and the ticker rebuilt; the name may sit in either of
        ' the two labels.
        CurDate = d
        Main.iwaiSub()
        Assert.Contains("テスト休日", Main.ssLabel8.Text & Main.KinenbiLabel.Text)
        ' Back to today for the tests that follow.
        CurDate = Today
    End Sub

    <Fact>
    Public Sub M21_CautionNotShownAgainWhenChecked()
        ' Set to "0" first, so the test sees the change to "1".
        SaveSetting("TorbeRa.NP", "StartUp", "CautionWindow", "0")
        Using f As New FrmCaution
            OnShown(Of FrmCaution)(Sub(c)
                                       ' The controls are found by name in the window's own
                                       ' control list.
                                       CType(c.Controls("CheckBox1"), CheckBox).Checked = True
                                       CType(c.Controls("CloseBtn"), Button).PerformClick()
                                   End Sub, keepOpen:=True)
            f.ShowDialog()
        End Using
        Assert.Equal("1", GetSetting("TorbeRa.NP", "StartUp", "CautionWindow"))
    End Sub
End Class

' Each menu item of the main window that names a part opens that part's window (the parts' own tests check what it does).
Partial Public Class MainWindowTests

    ' Clicks the item and returns the type of the first window that opens over the main window (closed again).
    Private Function OpenedBy(owner As String, item As String) As String
        ' The owner menu is opened first, because it sets which items are enabled when it opens; a
        ' disabled item returns False, and OpenedBy then reports "(disabled)".
        Return OpenedBy(Function()
                            ' Looked up by name among the menu strip's items; the cast fails if
                            ' that name is not a drop-down menu item.
                            Dim menu = CType(fx.Main.MenuStrip1.Items(owner), ToolStripMenuItem)
                            menu.ShowDropDown()          'the menu sets which items can be used when it opens
                            Pump(200)
                            If Not menu.DropDownItems(item).Enabled Then
                                menu.HideDropDown()
                                Return False
                            End If
                            menu.DropDownItems(item).PerformClick()
                            Return True
                        End Function)
    End Function

    Private Function OpenedBy(click As Func(Of Boolean)) As String
        Directory.CreateDirectory(fx.Root & Today.ToString("yyyyMM"))     'a month of diary, else the search window closes at once
        ' Full type name of the first new window; it stays Nothing when none opens, which the
        ' theories then see as a mismatch.
        Dim seen As String = Nothing
        ' Snapshot of the windows open before the click, so only windows that the click opens are
        ' counted.
        Dim before As New List(Of Form)
        For Each f As Form In Application.OpenForms
            before.Add(f)
        Next
        Dim tm As New Timer With {.Interval = 50}
        ' Every 50 ms, including while a new modal window runs its own loop, this closes the first
        ' new visible window it finds.
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    ' Message boxes are skipped, so a warning that comes up first
                                    ' is not counted as the window opened.
                                    If Not before.Contains(f) AndAlso Not f.GetType().FullName.Contains("MessageBox") Then
                                        ' The type is taken the first time the window is seen,
                                        ' even before it is visible; later windows do not replace
                                        ' it.
                                        If seen Is Nothing Then seen = f.GetType().FullName
                                        If f.Visible Then
                                            ' Closing the window ends its modal loop, so the click
                                            ' returns.
                                            f.Close()
                                            Exit For
                                        End If
                                    End If
                                Next
                            End Sub
        tm.Start()
        fx.Main.TabControl3.SelectedTab = fx.Main.TabPage_PFrame     'the photo frame menu works on its tab
        ' The click runs only after the timer has started, since a modal window blocks here until
        ' it is closed.
        If Not click() Then
            tm.Stop()
            Return "(disabled)"
        End If
        ' Time for windows that open later than the click itself.
        Pump(1500)
        tm.Stop()
        Return seen
    End Function

    ''' <summary>
    ''' Each row gives the menu, the item name and the full type name of the window the item must
    ''' open, or "(disabled)" when the item must be disabled once its menu is open.
    ''' </summary>
    <Theory>
    <InlineData("mnInput", "mnPhotoAddMain", "DrabeMex.NX.frmPhotoAdd")>
    <InlineData("mnInput", "mnLinkMain", "TorbeRaOther.NX.frmLinkUpdate")>
    <InlineData("mnInput", "mnWeather", "TorbeRaOther.NX.frmWeather")>
    <InlineData("mnInput", "mnHealthInput", "TelveVex.NX.frmHealthInput")>
    <InlineData("mnInput", "mncWeatherInput", "TelveVex.NX.frmWeatherInput")>
    <InlineData("mnInput", "mnVideoInput", "TRZR_Video.NX.frmVideoList")>
    <InlineData("mnInput", "mnPocket", "TorbeRaExternal.NX.frmPocket")>
    <InlineData("mnInput", "mnPOP3", "TorbeRaExternal.NX.frmPOP3")>
    <InlineData("mnInput", "mnExternal", "TorbeRaExternal.NX.frmExternalData")>
    <InlineData("mnInput", "mnDiaryCopy", "TorbeRa.NX.frmDiaryCopy")>
    <InlineData("mnViewer", "mnNoteView", "JaldaZa.NX.frmNoteView")>
    <InlineData("mnViewer", "mnMultiView", "JaldaZa.NX.frmMultiview")>
    <InlineData("mnViewer", "mnTableView", "JaldaZa.NX.frmTableView")>
    <InlineData("mnViewer", "mnBatchView", "JaldaZa.NX.frmBatchView")>
    <InlineData("mnViewer", "mnPhotoListMain", "(disabled)")>
    <InlineData("mnViewer", "mnPhotoView1", "QuaroRo.NX.frmNormalView")>
    <InlineData("mnViewer", "mnWeatherList", "JaldaZa.NX.frmWeatherView")>
    <InlineData("mnViewer", "mnHealth", "TormeVex.NX.frmMain")>
    <InlineData("mnViewer", "mnCWeatherList", "TorbeRaWeather.NX.frmList")>
    <InlineData("mnViewer", "mnCWeatherGraph", "TorbeRaWeather.NX.frmGraph")>
    <InlineData("mnAllSearch", "mnDiarySearch", "JaldaZa.NX.frmSearch")>
    <InlineData("mnAllSearch", "mnPhotoSearch", "QuaroRo.NX.frmSearchView")>
    <InlineData("mnAllSearch", "mnVideoSearch", "TRZR_Video.NX.frmVideoSearch")>
    <InlineData("mnAllSearch", "mnFileLinkSearch", "CyriBex.NX.frmLinkSearch")>
    <InlineData("mnDiary", "mnDiaryPrint", "TorbeRaPrint.NX.frmPrint")>
    <InlineData("mnDiary", "mnDiaryExport", "JaldaZa.NX.frmExport")>
    <InlineData("mnBackupRestore", "mnBackup", "SelmeRix.NX.frmSBackup")>
    <InlineData("mnBackupRestore", "mnRestore", "SelmeRix.NX.frmSRestore")>
    <InlineData("mnBackupRestore", "mnRegBackup", "SelmeRix.NX.frmRegBackup")>
    <InlineData("mnBackupRestore", "mnRegRestore", "SelmeRix.NX.frmRegRestore")>
    <InlineData("mnSupport", "mnPfDialogUpdateMain", "BrineDor.NX.frmPhotoFrame")>
    <InlineData("mnSupport", "mnFavorite", "TorbeRaPopup.NX.frmFavorite")>
    <InlineData("mnSupport", "mnStrTemplate", "TorbeRaOther.NX.frmStrTemplate")>
    <InlineData("mnSupport", "mnWordStoreAdd", "VelbeVan.NX.frmWordStore")>
    <InlineData("mnSupport", "mnFaceMarkAdd", "VelbeVan.NX.frmFaceMarkAdd")>
    <InlineData("mnSupport", "mnIconImageAdd", "TorbeRaOther.NX.frmIconImageAdd")>
    <InlineData("mnSupport", "mnOneTouchFontAdd", "VelbeVan.NX.frmOneTouchFont")>
    <InlineData("mnSupport", "mnMemorial", "DalmeVo.NX.frmMain")>
    <InlineData("mnSupport", "mnLinkMainte", "CyriBex.NX.frmLinkRepair")>
    <InlineData("mnSupport", "mnVideoMainte", "TRZR_Video.NX.frmVideoRepair")>
    <InlineData("mnOption", "mnMoney", "TalveVia.NX.Form1")>
    <InlineData("mnOption", "mnMyPhrase", "WelroZo.NX.Form1")>
    <InlineData("mnOption", "mnBiorhythm", "TorbeRaOther.NX.frmBiorhythm")>
    <InlineData("mnKankyo", "mnToolbar", "TorbeRa.NX.frmToolBar")>
    <InlineData("mnKankyo", "mnDesignSaveRestore", "TorbeRa.NX.frmDesignSave")>
    <InlineData("mnHelp", "mnKeyHelp", "TorbeRa.NX.frmHelp3")>
    <InlineData("mnHelp", "mnShiharai", "TorbeRa.NX.frmAbout1")>
    Public Sub MenuItemOpensItsWindow(owner As String, item As String, expected As String)
        ' Opens the item through its menu and compares the type of the window that appears.
        Assert.Equal(expected, OpenedBy(owner, item))
    End Sub

    ''' <summary>
    ''' The buttons of ToolStrip1 and ToolStrip3, each with the window it must open.
    ''' </summary>
    <Theory>
    <InlineData("ToolStrip1", "tsNoteView", "JaldaZa.NX.frmNoteView")>
    <InlineData("ToolStrip1", "tsMultiView", "JaldaZa.NX.frmMultiview")>
    <InlineData("ToolStrip1", "tsTableView", "JaldaZa.NX.frmTableView")>
    <InlineData("ToolStrip1", "tsBatchView", "JaldaZa.NX.frmBatchView")>
    <InlineData("ToolStrip1", "tsSearch", "JaldaZa.NX.frmSearch")>
    <InlineData("ToolStrip1", "tsPrint", "TorbeRaPrint.NX.frmPrint")>
    <InlineData("ToolStrip1", "tsVideoSearch", "TRZR_Video.NX.frmVideoSearch")>
    <InlineData("ToolStrip1", "tsFileLinkSearch", "CyriBex.NX.frmLinkSearch")>
    <InlineData("ToolStrip1", "tsExport", "JaldaZa.NX.frmExport")>
    <InlineData("ToolStrip1", "tsWeatherList", "JaldaZa.NX.frmWeatherView")>
    <InlineData("ToolStrip1", "tsHealth", "TormeVex.NX.frmMain")>
    <InlineData("ToolStrip1", "tsBackup", "SelmeRix.NX.frmSBackup")>
    <InlineData("ToolStrip1", "tsMemorial", "DalmeVo.NX.frmMain")>
    <InlineData("ToolStrip1", "tsTool", "TorbeRa.NX.frmConfiguration")>
    <InlineData("ToolStrip1", "tsMoney", "TalveVia.NX.Form1")>
    <InlineData("ToolStrip1", "tsMyPhrase", "WelroZo.NX.Form1")>
    <InlineData("ToolStrip1", "tsBiorhythm", "TorbeRaOther.NX.frmBiorhythm")>
    <InlineData("ToolStrip1", "tsKeyHelp", "TorbeRa.NX.frmHelp3")>
    <InlineData("ToolStrip3", "sbPhoto", "DrabeMex.NX.frmPhotoAdd")>
    <InlineData("ToolStrip3", "sbFileLink", "TorbeRaOther.NX.frmLinkUpdate")>
    <InlineData("ToolStrip3", "sbWeather", "TorbeRaOther.NX.frmWeather")>
    <InlineData("ToolStrip3", "sbHealthInput", "TelveVex.NX.frmHealthInput")>
    <InlineData("ToolStrip3", "sbcWeatherInput", "TelveVex.NX.frmWeatherInput")>
    <InlineData("ToolStrip3", "sbPOP3", "TorbeRaExternal.NX.frmPOP3")>
    <InlineData("ToolStrip3", "sbPocket", "TorbeRaExternal.NX.frmPocket")>
    <InlineData("ToolStrip3", "sbPhotoFrame", "BrineDor.NX.frmPhotoFrame")>
    <InlineData("ToolStrip3", "sbVideoInput", "TRZR_Video.NX.frmVideoList")>
    <InlineData("ToolStrip3", "sbFavorite", "TorbeRaPopup.NX.frmFavorite")>
    <InlineData("ToolStrip3", "sbDiaryCopy", "TorbeRa.NX.frmDiaryCopy")>
    Public Sub ToolbarButtonOpensItsWindow(strip As String, item As String, expected As String)
        ' The strip is read by name through reflection on the main window type, whether its
        ' property is public or not.
        Dim ts = CType(GetType(Form1).GetProperty(strip, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Main), ToolStrip)
        ' ClickItem raises the strip's ItemClicked; the lambda always reports the button as
        ' usable.
        Assert.Equal(expected, OpenedBy(Function()
                                            ClickItem(ts, item)
                                            Return True
                                        End Function))
    End Sub
End Class

' The side tabs, settings dialogs of the side tabs, BGM, reuse of a past diary and the memo program.
Partial Public Class MainWindowTests
    <Fact>
    Public Sub M12_DiaryListShowsThePastDays()
        ' The list shows the date of the day before today.
        Assert.Contains(Today.AddDays(-1).ToString("yyyy/MM/dd"), Main.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub M12_DayPointedInTheDiaryListIsShown()
        Menu(Main.mnHensyu, "mnToHome")
        Dim d = Today.AddDays(-2)
        ' Position of the date two days back in the list text.
        Dim i = Main.RichTextBox1.Text.IndexOf(d.ToString("yyyy/MM/dd"))
        ' The mouse is put two characters into that date, where the menu reads the day from.
        Cursor.Position = Main.RichTextBox1.PointToScreen(Main.RichTextBox1.GetPositionFromCharIndex(i + 2))
        PhotoKit.Raise(Main.RichTextBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Pump(200)
        Main.ContextMenuStrip12.Close()
        Assert.True(Main.csDate12.Enabled)
        ' Clicked the way the user would, raising both the item's Click and its strip's
        ' ItemClicked.
        PhotoKit.ClickItem(Main.csDate12)
        Pump(200)
        ' The main window has moved to that day.
        Assert.Equal(d, CurDate.Date)
        ' Back to today for the tests that follow.
        Menu(Main.mnHensyu, "mnToHome")
    End Sub

    <Fact>
    Public Sub M13_BoardPageSavedWhenLeavingTheTab()
        ' Entering the board tab loads its page; leaving it for the photo frame tab saves the
        ' page.
        Main.TabControl3.SelectedTab = Main.TabPage_TZBoard
        Pump(300)
        Main.TZBoardRTB.Text = "掲示板のメモ"
        Main.TabControl3.SelectedTab = Main.TabPage_PFrame
        Pump(300)
        ' The page file is numbered from 1, one more than the zero-based curTBoardIdx: index 0
        ' gives 1.rtf.
        Dim f = fx.Root & "tBoardFolder\" & (curTBoardIdx + 1) & ".rtf"
        Assert.True(File.Exists(f))
        Dim r As New RichTextBox
        r.LoadFile(f)
        Assert.Contains("掲示板のメモ", r.Text)
    End Sub

    <Fact>
    Public Sub M14_MemorialTabSettingsSaved()
        ' The memorial tab's settings window opens from its own tool bar; the value 14 must be
        ' saved as intNisuE4, both in the settings and in the module variable.
        Main.TabControl3.SelectedTab = Main.TabPage_Memorial
        Pump(300)
        OnShown(Of frmConfiguration5)(Sub(c)
                                          c.NumericE.Value = 14
                                          c.tsSave.PerformClick()
                                      End Sub, keepOpen:=True)
        ClickItem(Main.ToolStrip10, "tsConfiguration10")
        Assert.Null(UiDriver.Failure)
        Assert.Equal("14", GetSetting("TorbeRa.NP", "StartUp", "intNisuE4"))
        Assert.Equal(14, intNisuE4)
    End Sub

    <Fact>
    Public Sub X6_MyPhraseReaderShowsAndStepsThePhrasesAfterSettingsAndThePhraseWindow()
        Dim sheet = fx.Root & "MyPhraseFolderNP/sheet_ことば/"
        Directory.CreateDirectory(sheet)
        ' The second phrase's text ends with two line breaks.
        For Each p In {"001継続は力なり。" & vbLf & "毎日少しずつ。", "002急がば回れ" & vbLf & vbLf}
            Using r As New RichTextBox With {.Text = p.Substring(3)}
                r.SaveFile(sheet & p.Substring(0, 3) & ".rtf", RichTextBoxStreamType.RichText)
            End Using
        Next
        ' The same reader marks as in the other MyPhrase test.
        File.WriteAllText(sheet & "ReaderMark.txt", "1/" & vbCrLf & "2/" & vbCrLf)
        Main.TabControl2.SelectedTab = Main.MyPhrasePage
        OnShown(Of frmConfiguration4)(Sub(c)
                                          c.ComboOrder.SelectedIndex = 0
                                          c.CheckPos.Checked = True          'default: centred, measured in the work box
                                          c.CheckFade.Checked = True
                                          c.tsSave.Enabled = True
                                          c.tsSave.PerformClick()
                                      End Sub, keepOpen:=True)
        ClickItem(Main.ToolStrip9, "TsTool9")
        Pump(1500)
        ' The first phrase's two lines come back with the line break between them.
        Assert.Contains("継続は力なり。" & vbLf & "毎日少しずつ。", Main.RichTextBox2.Text)
        Assert.True(Main.TsNext9.Enabled)                      'not kept disabled from the modal settings window
        ' Next shows the second phrase once the step time has passed.
        ClickItem(Main.ToolStrip9, "TsNext9")
        Pump(2500)
        Assert.Contains("急がば回れ", Main.RichTextBox2.Text)
        ' The phrase window opened from the reader tool bar is closed at once by its callback.
        OnShown(Of WelroZo.NX.Form1)(Sub(w) w.Close(), keepOpen:=True)
        ClickItem(Main.ToolStrip9, "TsMyPhraseOpen9")          'the phrase window opened and closed: the reader loads again
        Pump(1500)
        Assert.Contains("毎日少しずつ。", Main.RichTextBox2.Text)
        Using r As New RichTextBox                             'the phrase window saved the file without an added empty line
            r.LoadFile(sheet & "001.rtf")
            Assert.Equal("継続は力なり。" & vbLf & "毎日少しずつ。", r.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Both tab controls use ContextMenuStrip10; its items act on whichever control had its header
    ''' right-clicked.
    ''' </summary>
    <Fact>
    Public Sub TabMenuMovesTheTabsOfTheHeaderRightClicked()
        For Each t In {Main.TabControl2, Main.TabControl3}
            PhotoKit.Raise(t, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Pump(200)
            ' The menu is closed and csTabBottom2 clicked directly.
            Main.ContextMenuStrip10.Close()
            Main.csTabBottom2.PerformClick()
            Assert.Equal(TabAlignment.Bottom, t.Alignment)
        Next
        Assert.Equal("1", GetSetting("TorbeRa.NP", "form1", "tab3Position"))     'TabControl2's own key
        ' TabControl3's position is kept under tab1Position.
        Assert.Equal("1", GetSetting("TorbeRa.NP", "form1", "tab1Position"))
        ' Both controls are put back on top in the same order; only TabControl2 is checked
        ' afterwards.
        For Each t In {Main.TabControl2, Main.TabControl3}
            PhotoKit.Raise(t, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Main.ContextMenuStrip10.Close()
            Main.csTabTop2.PerformClick()
        Next
        Assert.Equal(TabAlignment.Top, Main.TabControl2.Alignment)
    End Sub

    <Fact>
    Public Sub RestartQuestionShowsAndAnswers()
        ' The callback waits for the painting, then answers with Button2.
        OnShown(Of frmRestart)(Sub(r)
                                   Pump(300)                      'painted in its rounded outline
                                   r.Button2.PerformClick()
                               End Sub, keepOpen:=True)
        ' The constructor shows the question itself, so the answer is already in ArgResult when
        ' New returns.
        Dim q As New frmRestart(False, 2)                     'as 適用 asks it after a layout change
        Assert.Null(UiDriver.Failure)
        ' Button2 gives True.
        Assert.True(q.ArgResult)
        Assert.StartsWith("アソートエリアの設定が変更されました", q.Label1.Text)
        OnShown(Of frmRestart)(Sub(r) r.Button2.PerformClick(), keepOpen:=True)
        Assert.StartsWith("ライトモードから疑似ダークモードへ", New frmRestart(True, 1).Label1.Text)   'dark mode checked in a light window
    End Sub

    <Fact>
    Public Sub X6_MyPhraseReaderSettingsSaved()
        Main.TabControl2.SelectedTab = Main.MyPhrasePage
        Pump(300)
        OnShown(Of frmConfiguration4)(Sub(c)
                                          ' Interval index 2 must be stored as "2", and the title
                                          ' switched off must be read back into MyPhraseTitle.
                                          c.ComboInterval.SelectedIndex = 2
                                          c.CheckTitle.Checked = False
                                          c.tsSave.Enabled = True
                                          c.tsSave.PerformClick()
                                      End Sub, keepOpen:=True)
        ClickItem(Main.ToolStrip9, "TsTool9")
        Assert.Null(UiDriver.Failure)
        Assert.Equal("2", GetSetting("TorbeRa.NP", "MyPhrase", "Interval"))
        Assert.False(MyPhraseTitle)
    End Sub

    <Fact>
    Public Sub M18_BgmSetInSettingsStartsAndStopsFromTheMenu()
        Dim song = fx.Root.Replace("/", "\") & "song.mp3"          'as frmConfiguration keeps a chosen file
        ' A one-byte file; only its name is used by the assertions here.
        File.WriteAllBytes(song, New Byte() {0})
        ' Five slash-separated flags, of which only the first song is on.
        SaveSetting("TorbeRa.NP", "bgm", "bgmYesNo", "1/0/0/0/0")
        ' Five slash-separated file names: the song first, then four empty ones.
        SaveSetting("TorbeRa.NP", "bgm", "bgmFileName", song & "////")
        ' No start at launch, so the menu is what starts playing.
        SaveSetting("TorbeRa.NP", "bgm", "bgmIniStart", "0")
        ' Read into the module variables before the settings window opens.
        registrySub()
        OnShown(Of frmConfiguration)(Sub(c)
                                         c.TabControl1.SelectedIndex = 3
                                         ' The window's TabControl1_Click handler is called by
                                         ' reflection with the tab control as sender, so the BGM
                                         ' tab is set up as it would be after a user's click.
                                         GetType(frmConfiguration).GetMethod("TabControl1_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {c.TabControl1, EventArgs.Empty})
                                         c.Check2.Checked = True
                                         c.tekiBtn4.Enabled = True
                                         c.tekiBtn4.PerformClick()
                                     End Sub)
        Menu(Main.mnKankyo, "mnSet")
        Assert.Null(UiDriver.Failure)
        ' Applying the settings stores bgmFlag as "1".
        Assert.Equal("1", GetSetting("TorbeRa.NP", "bgm", "bgmFlag"))
        ' The first click starts play, checks the tool bar button and puts the file name in the
        ' status label; the second click stops it.
        Menu(Main.mnSupport, "mnBGMControl")
        Assert.True(Main.tsBGMControl.Checked)
        Assert.Contains("song.mp3", Main.ssLabel4.Text)
        Menu(Main.mnSupport, "mnBGMControl")
        Assert.False(Main.tsBGMControl.Checked)
        ' Turned off again for the tests that follow.
        SaveSetting("TorbeRa.NP", "bgm", "bgmFlag", "0")
        registrySub()
    End Sub

    <Fact>
    Public Sub M19_PastDiaryCopiedIntoToday()
        Menu(Main.mnHensyu, "mnToHome")
        ' Yesterday gets topics and a body; the move to the next day must keep them for the copy
        ' window.
        Menu(Main.mnHensyu, "mnBackDay")
        Main.Topics1.Text = "昨日の見出し"
        Main.Body1.Text = "昨日の出来事"
        Menu(Main.mnHensyu, "mnNextDay")
        Assert.Equal(Today, CurDate.Date)
        OnShown(Of frmDiaryCopy)(Sub(d)
                                     ' Copies yesterday's entry into today.
                                     d.DateTimePicker1.Value = Today.AddDays(-1)
                                     d.CopyBtn.PerformClick()
                                 End Sub, keepOpen:=True)
        Menu(Main.mnInput, "mnDiaryCopy")
        Assert.Null(UiDriver.Failure)
        Assert.Contains("昨日の出来事", Main.Topics1.Text & Main.Body1.Text)     'at the caret of the box in use
        ' The copy marks today as changed.
        Assert.True(textUpdateFlag1)
        Dim shown = ""
        ' A second visit with the topics chosen only reads the preview, without copying anything.
        OnShown(Of frmDiaryCopy)(Sub(d)
                                     d.DateTimePicker1.Value = Today.AddDays(-1)
                                     d.ComboBox1.SelectedIndex = 0          '見出し
                                     shown = d.RichTextBox1.Text
                                     d.CloseBtn.PerformClick()
                                 End Sub, keepOpen:=True)
        Menu(Main.mnInput, "mnDiaryCopy")
        Assert.Equal("昨日の見出し", shown)                                  'the topics without its line's line break
    End Sub

    <Fact>
    Public Sub M19_PastTopicsCopiedIntoTopicsStaysOneLine()
        Menu(Main.mnHensyu, "mnToHome")
        ' One year back from today.
        Menu(Main.mnHensyu, "mnBackYear")
        Main.Topics1.Text = "去年の見出し ASCII"
        Menu(Main.mnHensyu, "mnToHome")
        Main.Topics1.Text = "今日:"
        ' Caret at the end of "今日:", which is three characters long.
        Main.Topics1.Select(3, 0)
        Main.Topics1_Body1_TZBoardRTB_Enter(Main.Topics1, EventArgs.Empty)      'the caret in Topics1
        OnShown(Of frmDiaryCopy)(Sub(d)
                                     d.ComboBox1.SelectedIndex = 0          '見出し of the day a year before
                                     d.CopyBtn.PerformClick()
                                 End Sub, keepOpen:=True)
        Menu(Main.mnInput, "mnDiaryCopy")
        Assert.Null(UiDriver.Failure)
        ' Inserted at the caret, without a line break.
        Assert.Equal("今日:去年の見出し ASCII", Main.Topics1.Text)
        Menu(Main.mnHensyu, "mnNextDay")
        Menu(Main.mnHensyu, "mnBackDay")
        ' Still a single line after moving a day forward and back.
        Assert.Equal("今日:去年の見出し ASCII", Main.Topics1.Text)
    End Sub

    <Fact>
    Public Sub M22_MemoProgramStartedBesideTheExe()
        Menu(Main.mnOption, "mnMemo")
        ' The started process is kept in the main window's pr_Memo member, read here by
        ' reflection.
        Dim p = CType(GetType(Form1).GetProperty("pr_Memo", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Main), Process)
        Assert.NotNull(p)
        ' The program started is a file named SyviLia.NX.exe.
        Assert.EndsWith("SyviLia.NX.exe", p.StartInfo.FileName)
        ' The process is ended so it does not outlive the test; the catch covers one that has
        ' already ended.
        Try
            If Not p.HasExited Then p.Kill()
        Catch ex As InvalidOperationException     'already ended: the main window's Exited handler closed it
        End Try
    End Sub

    <Fact>
    Public Sub M10_ToolbarButtonsHiddenAndDesignSetSaved()
        OnShown(Of frmToolBar)(Sub(t)
                                   ' The first row's second cell is marked "×", then saved with
                                   ' TsSave enabled by hand.
                                   t.DataGridView1.Rows(0).Cells(1).Value = "×"
                                   t.TsSave.Enabled = True
                                   t.TsSave.PerformClick()
                               End Sub)
        Menu(Main.mnKankyo, "mnToolbar")
        Assert.Null(UiDriver.Failure)
        ' The stored tool bar array is no longer empty; it is then cleared for the tests that
        ' follow.
        Assert.NotEqual("", GetSetting("TorbeRa.NP", "StartUp", "ToolbarArray", ""))
        SaveSetting("TorbeRa.NP", "StartUp", "ToolbarArray", "")

        ' Yes answers the design window's question.
        UiDriver.Answer = DialogResult.Yes
        OnShown(Of frmDesignSave)(Sub(d)
                                      d.ComboBox1.Text = "配色テスト"
                                      ' The save item is clicked through ToolStrip's protected
                                      ' OnItemClicked, the way the strip's handlers receive
                                      ' clicks.
                                      GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(d.ToolStrip1, New Object() {New ToolStripItemClickedEventArgs(d.ToolStrip1.Items("tsSave"))})
                                  End Sub)
        Menu(Main.mnKankyo, "mnDesignSaveRestore")
        Assert.Null(UiDriver.Failure)
        ' The saved design file, in Shift JIS, holds the new name.
        Assert.Contains("配色テスト", File.ReadAllText(fx.Root & "designSave.xml", Text.Encoding.GetEncoding("shift_jis")))
    End Sub

    <Fact>
    Public Sub M10_DataRootCopiedToTheFolderChosenOnTheFirstTab()
        ' A new folder in the temporary directory, ending in a backslash like the stored PATH
        ' does.
        Dim newRoot = Path.Combine(Path.GetTempPath(), "trzr_new_" & Guid.NewGuid().ToString("N")) & "\"
        ' A marker file in the current root, looked for afterwards in the new one.
        File.WriteAllText(fx.Root & "mark.txt", "x")
        ' Yes agrees to the copy.
        UiDriver.Answer = DialogResult.Yes
        OnShown(Of frmConfiguration)(Sub(c)
                                         'what rootBtn keeps after the folder dialog
                                         GetType(frmConfiguration).GetField("folderName", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(c, newRoot)
                                         c.tekiBtn1.Enabled = True
                                         c.tekiBtn1.PerformClick()
                                     End Sub)
        Menu(Main.mnKankyo, "mnSet")
        Assert.Null(UiDriver.Failure)
        Assert.True(File.Exists(newRoot & "mark.txt"))
        ' The stored PATH becomes the new folder; it is then set back to the fixture root.
        Assert.Equal(newRoot, GetSetting("TorbeRa.NP", "StartUp", "PATH"))
        SaveSetting("TorbeRa.NP", "StartUp", "PATH", fx.Root)
    End Sub

    <Fact>
    Public Sub M15_PhotoFrameSettingsSaved()
        Main.TabControl3.SelectedTab = Main.TabPage_PFrame
        Pump(300)
        OnShown(Of frmConfiguration2)(Sub(c)
                                          ' Set through Text; the slide interval 45 must end up
                                          ' stored under pfSlideInterval.
                                          c.NumericUpDown2.Text = "45"
                                          GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c.ToolStrip1, New Object() {New ToolStripItemClickedEventArgs(c.ToolStrip1.Items("tsSave"))})
                                      End Sub, keepOpen:=True)
        ClickItem(Main.ToolStrip5, "tsConfiguration5")
        Assert.Null(UiDriver.Failure)
        Assert.Equal("45", GetSetting("TorbeRa.NP", "PhotoFrame", "pfSlideInterval"))
    End Sub

    <Fact>
    Public Sub M9_HolidayOfTheDayInTheTicker()
        ' The first of January next year, a day the holiday list names 元日.
        CurDate = New Date(Today.Year + 1, 1, 1)
        Main.iwaiSub()
        Assert.Contains("元日", Main.ssLabel8.Text & Main.KinenbiLabel.Text)
        ' Back to today, and the ticker rebuilt for it.
        CurDate = Today
        Main.iwaiSub()
    End Sub

    <Fact>
    Public Sub M21_IncompleteLoadCautionNotShownAgainWhenChecked()
        ' "False" first, so the change to "True" can be seen.
        SaveSetting("TorbeRa.NP", "StartUp", "HonbunAbort", "False")
        Using f As New FrmCaution2
            ' The retry count appears in the caution text as "10回".
            f.RetryCtrLink = 10
            OnShown(Of FrmCaution2)(Sub(c)
                                        Assert.Contains("10回", c.Label1.Text)
                                        c.CheckBox1.Checked = True
                                        c.CloseBtn.PerformClick()
                                    End Sub, keepOpen:=True)
            f.ShowDialog()
        End Using
        Assert.Null(UiDriver.Failure)
        Assert.Equal("True", GetSetting("TorbeRa.NP", "StartUp", "HonbunAbort"))
    End Sub
End Class

' The text boxes' own tools, links, the calendar, the help pages, the outside programs and the
' photo and video panels of the day.
Partial Public Class MainWindowTests
    ''' <summary>
    ''' The log sits next to the test program; the tests search it for the lines the opener writes
    ''' there.
    ''' </summary>
    Private Shared ReadOnly OpenedLog As String = Path.Combine(Application.StartupPath, "outside_programs.log")

    ' Waits until the opener or an outside-program stand-in has noted a line containing text.
    Private Shared Function Logged(text As String) As Boolean
        ' Up to 50 checks 100 ms apart, about 5 seconds, returning True at the first match and
        ' False if none comes.
        For i = 1 To 50
            Pump(100)
            If File.Exists(OpenedLog) AndAlso File.ReadAllText(OpenedLog).Contains(text) Then Return True
        Next
        Return False
    End Function

    ' A right click on the control as Mono makes it: the strip learns its source control, then shows.
    Private Shared Sub RightClickMenu(strip As ContextMenuStrip, c As Control)
        ' SetSourceControl is private on ContextMenuStrip; it is set first so the menu's handlers
        ' see the control as the menu's source.
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(strip, New Object() {c})
        ' Shown 5 pixels inside the control.
        strip.Show(c, New Point(5, 5))
        Pump(200)
    End Sub

    <Fact>
    Public Sub M4_CalendarDayClickedIsShown()
        Menu(Main.mnHensyu, "mnToHome")
        ' Column 3, row 3 of the calendar grid; its Tag holds the cell's date and its value the
        ' day number, with a leading * on marked days.
        Dim cell = Main.Calendar1(3, 3)
        Assert.Equal(CDate(cell.Tag).Day.ToString(), CStr(cell.Value).TrimStart("*"c))
        Main.Calendar1.CurrentCell = cell
        ' Cell-click args: column 3, row 3, then x 1 and y 1 inside the cell.
        PhotoKit.Raise(Main.Calendar1, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(3, 3, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        ' The click moves the window to that date.
        Assert.Equal(CDate(cell.Tag), CurDate.Date)
        Menu(Main.mnHensyu, "mnToHome")
    End Sub

    <Fact>
    Public Sub CalendarYearAndMonthAreShownInFull()
        Menu(Main.mnHensyu, "mnToHome")
        For Each box As NumericUpDown In {Main.NumericUpDown2, Main.NumericUpDown3}
            ' A NumericUpDown holds a text box and an up/down button control.
            Dim text = box.Controls.OfType(Of TextBox)().Single()
            Dim buttons = box.Controls.Cast(Of Control)().Single(Function(c) c IsNot text)
            ' The text box's right edge does not reach past the buttons' left edge.
            Assert.InRange(text.Right, 0, buttons.Left)             'the value is not under the up/down buttons
            ' The year or month text, measured without padding, fits within the text box's width.
            Assert.InRange(TextRenderer.MeasureText(box.Text, box.Font, Size.Empty, TextFormatFlags.NoPadding).Width, 1, text.Width)
        Next
    End Sub

    ' A left click on the down arrow of the month box, then of the year box, as their window gets it.
    <Fact>
    Public Sub M4_CalendarMovedByTheDownArrowsOfTheYearAndMonthBoxes()
        Menu(Main.mnHensyu, "mnToHome")
        ' December 2026, so one step down in the month gives November and one step down in the
        ' year gives 2025, making "2025/11".
        Main.NumericUpDown2.Value = 2026
        Main.NumericUpDown3.Value = 12
        For Each box As NumericUpDown In {Main.NumericUpDown3, Main.NumericUpDown2}
            ' The buttons control is the child that is not the text box.
            Dim buttons = box.Controls.Cast(Of Control)().Single(Function(c) Not TypeOf c Is TextBox)
            For Each msg In {&H201, &H202}       'WM_LBUTTONDOWN, WM_LBUTTONUP
                ' wParam 1 marks the left button as down; lParam holds y in its high 16 bits and x
                ' in the low ones, so a height of 20 gives (17 << 16) Or 3 = &H110003, 3 pixels
                ' from the left near the bottom, on the down arrow.
                GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(buttons, {Message.Create(buttons.Handle, msg, New IntPtr(1), New IntPtr((buttons.Height - 3) << 16 Or 3))})
            Next
        Next
        ' Cell (3, 3) lies inside the month shown, so its date's year and month are the
        ' calendar's.
        Assert.Equal("2025/11", CDate(Main.Calendar1(3, 3).Tag).ToString("yyyy/MM"))
        Menu(Main.mnHensyu, "mnToHome")
    End Sub

    <Fact>
    Public Sub M9_AnniversaryMarkedInTheCalendar()
        Menu(Main.mnHensyu, "mnToHome")
        ' Skips the grid's first row and takes the first cell without a star, so a star seen later
        ' can only come from the entry added here.
        Dim cell = Main.Calendar1.Rows.Cast(Of DataGridViewRow)().Skip(1).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).First(Function(c) Not CStr(c.Value).StartsWith("*"))
        Dim d = CDate(cell.Tag)
        ' An empty document gets its root element first.
        If xmlKiDoc.DocumentElement Is Nothing Then xmlKiDoc.LoadXml("<記念日Root></記念日Root>")
        Dim el = xmlKiDoc.CreateElement("記念日")        'as 010 writes it
        ' The date is given as month and day only.
        el.SetAttribute("date", d.ToString("MM/dd"))
        el.InnerText = "創立記念日" & vbTab & "0"
        xmlKiDoc.DocumentElement.AppendChild(el)
        ' The redraw marks the day with a leading star.
        Main.CalendarReDrawSub()
        Assert.Equal("*" & d.Day, CStr(cell.Value))
        ' The entry is removed and the calendar redrawn, so later tests see no added mark.
        xmlKiDoc.DocumentElement.RemoveChild(el)
        Main.CalendarReDrawSub()
    End Sub

    <Fact>
    Public Sub M6_TextCutPastedAndDateInsertedThroughTheContextMenu()
        Main.Body1.Text = "朝は雨、夜は晴れ"
        ' The first three characters, "朝は雨", are cut, leaving "、夜は晴れ".
        Main.Body1.Select(0, 3)
        RightClickMenu(Main.ContextMenuStrip1, Main.Body1)
        Main.csCut.PerformClick()
        Pump(200)
        ' TrimEnd because the box may keep a trailing line break.
        Assert.Equal("、夜は晴れ", Main.Body1.Text.TrimEnd())
        ' The caret is moved to the end before the paste.
        Main.Body1.Select(Main.Body1.TextLength, 0)
        RightClickMenu(Main.ContextMenuStrip1, Main.Body1)
        Main.csPaste.PerformClick()
        Pump(200)
        Assert.Equal("、夜は晴れ朝は雨", Main.Body1.Text.TrimEnd())
        RightClickMenu(Main.ContextMenuStrip1, Main.Body1)
        ' The first item of the date submenu inserts today as yyyy/MM/dd.
        Main.csDateAdd.DropDownItems(0).PerformClick()
        Pump(200)
        Assert.Equal("、夜は晴れ朝は雨" & Today.ToString("yyyy/MM/dd"), Main.Body1.Text.TrimEnd())
        Main.Body1.Text = "一行目あいう" & vbLf & "二行目かきく" & vbLf & "三行目さしす"
        ' "一行目あいう" plus its LF is 7 characters, so Select(7, 7) takes the second line with its LF;
        ' pasted at 0, it becomes the first line.
        Main.Body1.Select(7, 7)                               'a whole line with its line break
        RightClickMenu(Main.ContextMenuStrip1, Main.Body1)
        Main.csCut.PerformClick()
        Main.Body1.Select(0, 0)
        RightClickMenu(Main.ContextMenuStrip1, Main.Body1)
        Main.csPaste.PerformClick()
        Pump(200)
        Assert.Equal("二行目かきく" & vbLf & "一行目あいう" & vbLf & "三行目さしす", Main.Body1.Text)
    End Sub

    <Fact>
    Public Sub M7_StoredWordAndFaceMarkInsertedAtTheCaret()
        ' One stored word containing #YMD#, which insertion turns into today's date.
        File.WriteAllText(wordXmlFile, "<?xml version='1.0' encoding='shift_jis'?><単語ストアRoot><単語Data>#YMD#の記録</単語Data></単語ストアRoot>", Text.Encoding.GetEncoding("shift_jis"))
        Main.Body1.Text = ""
        ' Makes Body1 the box in use, where the insertion goes.
        Main.Topics1_Body1_TZBoardRTB_Enter(Main.Body1, EventArgs.Empty)
        Main.tsWordInsert.ShowDropDown()
        Pump(200)
        Main.tsWordInsert.DropDownItems(0).PerformClick()
        Pump(200)
        Assert.Equal(Today.ToString("yyyy/MM/dd") & "の記録", Main.Body1.Text.TrimEnd())
        Main.tsFaceMark.ShowDropDown()
        Pump(200)
        ' The tag holds tab-separated fields; the first one is the face mark text that gets
        ' inserted.
        Dim mark = CStr(Main.tsFaceMark.DropDownItems(0).Tag).Split(ControlChars.Tab)(0)
        Main.tsFaceMark.DropDownItems(0).PerformClick()
        Pump(200)
        Assert.Equal(Today.ToString("yyyy/MM/dd") & "の記録" & mark, Main.Body1.Text.TrimEnd())
    End Sub

    <Fact>
    Public Sub M8_LinkInTheTextOpened()
        ' The link arrives percent-encoded; the log is expected to hold the decoded form asserted
        ' below.
        PhotoKit.Raise(Main.Body1, "OnLinkClicked", New LinkClickedEventArgs("https://example.com/%E6%97%A5%E8%A8%98"))
        Assert.True(Logged("https://example.com/日記"))
    End Sub

    <Fact>
    Public Sub M11_HelpPagesOpenedFromHelpMenu()
        Menu(Main.mnHelp, "mnOperation")
        Menu(Main.mnHelp, "mnNewPC")
        ' Both help pages are logged by their paths.
        Assert.True(Logged("Html/Help.htm"))
        Assert.True(Logged("NewPcHtml/NewPc.html"))
    End Sub

    <Fact>
    Public Sub M22_OutsideProgramsStartedFromTheMenus()
        ' The other programs' App_Path settings point at the test program's folder.
        SaveSetting("TALNOREL_MyPlan.NX", "Startup", "App_Path", Application.StartupPath)
        SaveSetting("TALNOREL_MyGarden.NX", "startUp", "App_Path", Application.StartupPath)
        SaveSetting("TALNOREL_IDKeeper.NP", "Startup", "App_Path", Application.StartupPath)
        ' ScheduleSoft 1 with a menu rebuild makes mnMySchedule start the schedule program; 0 with
        ' another rebuild puts the menus back.
        ScheduleSoft = 1
        Main.menuBarSub()
        Menu(Main.mnSupport, "mnMySchedule")
        Assert.True(Logged("TALNOREL_MySchedule.NX.exe"))
        ScheduleSoft = 0
        Main.menuBarSub()
        Menu(Main.mnOption, "mnMyPlan")
        Menu(Main.mnOption, "mnMyGarden")
        Menu(Main.mnOption, "mnIDKeeperNX")
        ' Some programs get an argument, which is logged after the file name.
        Assert.True(Logged("TALNOREL_MyPlan.NX.exe NoSplash"))
        Assert.True(Logged("TALNOREL_MyGarden.NX.exe Form6"))
        Assert.True(Logged("TALNOREL_IDKeeper.NX.exe"))
    End Sub

    ' Today's MySchedule file (its lines XOR &HFF, as MySchedule writes them), shown in the memorial tab
    Private Sub ShowMySchedule(lines As String)
        Dim day = CurDate.ToString("yyyyMMdd")
        ' Code page 932, the Japanese Windows encoding, also known as shift_jis.
        Dim b = Text.Encoding.GetEncoding(932).GetBytes(lines)
        Directory.CreateDirectory(MySchedulePath & "\" & day.Substring(0, 6))
        ' Each byte is XORed with &HFF, so &H23 becomes &HDC; XORing again gives the original byte
        ' back.
        File.WriteAllBytes(MySchedulePath & "\" & day.Substring(0, 6) & "\" & day & ".dat", b.Select(Function(x) CByte(x Xor &HFF)).ToArray())
        ' ScheduleSoft is set only while the memorial tab is being entered.
        ScheduleSoft = 1
        ' Switching away and back makes the memorial tab load again, now with the file present.
        Main.TabControl3.SelectedTab = Main.TabPage_TZBoard
        Main.TabControl3.SelectedTab = Main.TabPage_Memorial
        Pump(300)
        ScheduleSoft = 0
    End Sub

    <Fact>
    Public Sub MyScheduleTimesShownInTheMemorialTabAtFourSlotsAnHour()
        ' Time 41 in quarter-hour slots: 41 \ 4 = 10 hours and 41 Mod 4 = 1 quarter, so 10:15,
        ' shown as am10:15.
        ShowMySchedule("##title" & vbCrLf & "会議" & vbCrLf & "##time" & vbCrLf & "41" & vbCrLf)
        ' Column 1 holds the title with its start time.
        Assert.Contains("会議（am10:15～）", Main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    <Fact>
    Public Sub DoneMyScheduleEntryIsStruckOutInTheMemorialTab()
        ' ##kanr 1 marks the entry as done.
        ShowMySchedule("##title" & vbCrLf & "会議の準備" & vbCrLf & "##kanr" & vbCrLf & "1" & vbCrLf)
        Dim g = Main.DataGridView1
        ' Display rectangle of column 1 in that entry's row.
        Dim cell = g.GetCellDisplayRectangle(1, g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "会議の準備").Index, False)
        Dim longest = 0                                 'the longest run of ink along one pixel row of the cell
        Using bmp As New Bitmap(g.Width, g.Height)
            Using gr = Graphics.FromImage(bmp)
                ' The grid paints into the bitmap through its own OnPaint.
                PhotoKit.Raise(g, "OnPaint", New PaintEventArgs(gr, New Rectangle(Point.Empty, bmp.Size)))      'the grid's own painting
            End Using
            ' Background brightness is sampled near the cell's top right corner.
            Dim back = bmp.GetPixel(cell.Right - 3, cell.Y + 3).GetBrightness()
            For y = cell.Top + 1 To cell.Bottom - 2
                Dim run = 0
                For x = cell.Left + 1 To cell.Right - 2
                    ' A pixel counts as ink when its brightness differs from the background by
                    ' more than 0.3; any other pixel ends the run, which then restarts from zero.
                    run = If(Math.Abs(bmp.GetPixel(x, y).GetBrightness() - back) > 0.3, run + 1, 0)
                    longest = Math.Max(longest, run)
                Next
            Next
        End Using
        Assert.True(longest > 2 * g.RowsDefaultCellStyle.Font.Height, "longest run " & longest)       'a line through the text, longer than two characters
    End Sub

    <Fact>
    Public Sub AnniversaryEnteredIsInTheTickerWhenItsWindowCloses()
        ' The memorial window's callback arms the input window's callback first, then clicks
        ' today's cell, which opens the input window.
        OnShown(Of DalmeVo.NX.frmMain)(Sub(f)
                                           OnShown(Of DalmeVo.NX.frmInput)(Sub(i)
                                                                               i.Controls.OfType(Of TextBox)().First().Text = "開校記念日"
                                                                               i.okBtn.PerformClick()
                                                                           End Sub)
                                           ' One grid per month, indexed from 0.
                                           Dim g = f.DataGridView1(CurDate.Month - 1)
                                           ' Days fill rows of seven: column (day - 1) Mod 7, row
                                           ' (day - 1) \ 7, so day 10 gives column 2, row 1.
                                           g.CurrentCell = g((CurDate.Day - 1) Mod 7, (CurDate.Day - 1) \ 7)
                                           PhotoKit.Raise(g, "OnCellClick", New DataGridViewCellEventArgs(g.CurrentCell.ColumnIndex, g.CurrentCell.RowIndex))
                                       End Sub)
        Menu(Main.mnSupport, "mnMemorial")
        Assert.Null(UiDriver.Failure)
        ' After the window closes, the ticker holds the new entry.
        Assert.Contains("開校記念日", Main.ssLabel8.Text & Main.KinenbiLabel.Text)
    End Sub

    ' Drops a new one-colour photo file (with a camera's EXIF if asked) on the control; the drop menu it opens
    ' is closed again, its items stay as the drop set them. Returns the effect the drag entry accepted.
    Private Function DropPhoto(target As Control, name As String, c As Color, Optional exif As Boolean = False) As DragDropEffects
        ' A new folder for each call keeps the given file name, so two drops of 花.jpg do not
        ' overwrite each other.
        Dim jpg = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), name)
        PhotoKit.Picture(64, 48, c, jpg)
        ' Inserts the EXIF block after the JPEG's first two bytes.
        If exif Then PhotoKit.AddExif(jpg)
        ' The file list as FileDrop data, no keys held, at 5,5, with Copy allowed and no effect
        ' chosen yet; the drag entry sets Effect.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {jpg}), 0, 5, 5, DragDropEffects.Copy, DragDropEffects.None)
        PhotoKit.Raise(target, "OnDragEnter", drop)
        ' The same args go to the drop, which opens the drop menu.
        PhotoKit.Raise(target, "OnDragDrop", drop)
        Pump(200)
        ' ContextMenuStrip7 is closed; callers click its items directly.
        Main.ContextMenuStrip7.Close()
        Return drop.Effect
    End Function

    <Fact>
    Public Sub M16_DroppedPhotoAddedSavedEnlargedAndDeleted()
        Menu(Main.mnHensyu, "mnToHome")
        ' Copy must be accepted at drag entry; the EXIF must survive into the saved file.
        Assert.Equal(DragDropEffects.Copy, DropPhoto(Main.Panel3, "花.jpg", Color.Red, exif:=True))
        Main.csPhotoDragDropAdd.PerformClick()
        Pump(300)
        Assert.Equal(1, picKensu)
        OnShown(Of frmSave)(Sub(s) s.OkBtn.PerformClick(), keepOpen:=True)
        Menu(Main.mnFile, "mnSave")
        Dim dir = fx.Root & "IMAGE\" & Today.ToString("yyyyMMdd")
        Assert.True(File.Exists(dir & "\花.jpg"))
        Dim exif As New TRZR_ClassLibrary.ExifInfo
        exif.GetExifInfo(Nothing, dir & "\花.jpg")
        ' Camera model and ISO come from the EXIF that AddExif put in.
        Assert.Equal("EOS 5D 200", exif.CameraType & " " & exif.ISOSpeedRate)
        ' The photo display menu item must open the viewer window.
        Assert.Equal("BelraRa.NX.Form1", OpenedBy("mnViewer", "mnPhotoDisplayMain"))
        ' A right click on the thumbnail, then delete, removes the photo; the save that follows
        ' deletes its file.
        PhotoKit.Raise(Main.Image1(0), "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Pump(200)
        Main.ContextMenuStrip3.Close()
        Main.csPhotoDelete.PerformClick()
        OnShown(Of frmSave)(Sub(s) s.OkBtn.PerformClick(), keepOpen:=True)
        Menu(Main.mnFile, "mnSave")
        Assert.Equal(0, picKensu)
        Assert.False(File.Exists(dir & "\花.jpg"))
    End Sub

    <Fact>
    Public Sub M15_DroppedPhotosStoredInTheFrameAndStepped()
        Main.TabControl3.SelectedTab = Main.TabPage_PFrame
        Pump(300)
        ' Photos already in the frame are counted first, so only the two added here are checked.
        Dim before = Main.PfMaisuGet()
        For Each c In {Color.Red, Color.Blue}
            DropPhoto(Main.Image5, "f.jpg", c)
            Main.csPfDragDropAdd.PerformClick()
            Pump(300)
            ' Each added photo becomes the current one, and its file exists.
            Assert.True(File.Exists(PfPicPath(pfCurrent)))
        Next
        Assert.Equal(before + 2, Main.PfMaisuGet())
        Dim shown = pfCurrent
        ' Next moves to another photo once the transition has passed.
        PhotoKit.ClickItem(Main.tsNext5)
        Pump(1500)
        Assert.NotEqual(shown, pfCurrent)
    End Sub

    <Fact>
    Public Sub M17_VideoOfTheDayPlayedAndDeleted()
        Menu(Main.mnHensyu, "mnToHome")
        Dim day = Today.ToString("yyyyMMdd")
        ' One folder per day under the video info folder, holding the title image and the day's
        ' XML list.
        Dim dir = VideoInfoFolderPath & day
        ' The path is given with forward slashes; Picture creates the folder.
        PhotoKit.Picture(32, 24, Color.Blue, (dir & "\title.jpg").Replace("\", "/"))
        Dim video = fx.Root & "clip.mp4"
        ' An empty file; the test only checks that it gets opened.
        File.WriteAllText(video, "")
        File.WriteAllText(dir & "\" & day & ".xml", "<?xml version='1.0' encoding='shift_jis'?><VideoRoot><VideoData name='clip'><VideoPath>" & video &
                          "</VideoPath><ImageFileName>title.jpg</ImageFileName><VideoTitle>運動会</VideoTitle><VideoComment></VideoComment></VideoData></VideoRoot>", Text.Encoding.GetEncoding("shift_jis"))
        ' Reads the day's list and shows one thumbnail per video.
        VideoImageDrawSub()
        Assert.Equal(1, VideoKensu)
        Assert.True(Main.Image2(0).Visible, "thumbnail")
        ' A left click plays the video through the opener; a right click opens its menu.
        Main.Image2_MouseUp(Main.Image2(0), New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.True(Logged("clip.mp4"), "played")
        Main.Image2_MouseUp(Main.Image2(0), New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Pump(200)
        Main.ContextMenuStrip6.Close()
        ' Yes confirms the delete, which removes the day's video folder and hides the thumbnail.
        UiDriver.Answer = DialogResult.Yes
        Main.csVideoDelete.PerformClick()
        Pump(200)
        Assert.False(Directory.Exists(dir), "deleted")
        Assert.False(Main.Image2(0).Visible)
    End Sub

    ' 編集 › クイックジャンプ: the quick jump is never disposed; finalized (Dispose(False)) after it closed,
    ' it leaves its owner, the main window, alone as on Windows (Mono's layout of a closed main window crashed).
    <Fact>
    Public Sub QuickJumpFinalizedWithoutDisposeLeavesTheMainWindowAlone()
        Dim qj As frmQuickJump = Nothing
        ' The callback keeps the quick jump window for use after the menu returns.
        OnShown(Of frmQuickJump)(Sub(f) qj = f)
        Menu(Main.mnHensyu, "mnQuickJump")
        ' Mono's ShowDialog takes as owner the window with the X input focus: the main window, clicked.
        GetType(Form).GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(qj, Main)
        ' Calls the protected Dispose(Boolean) with False, as a finalizer would, with the main
        ' window set as owner.
        GetType(Form).GetMethod("Dispose", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(Boolean)}, Nothing).Invoke(qj, {False})
        ' Afterwards the owner is still the main window.
        Assert.Same(Main, qj.Owner)
    End Sub

    ' The day's MySchedule entries in the memorial tab in time order, the last one read included.
    <Fact>
    Public Sub MyScheduleEntriesOfTheDayShownInTimeOrder()
        ' 夕食会 at 72 (18:00) comes before 朝礼 at 36 (9:00) in the file; the tab must list 朝礼 first.
        ShowMySchedule("##title" & vbCrLf & "夕食会" & vbCrLf & "##time" & vbCrLf & "72" & vbCrLf & "##title" & vbCrLf & "朝礼" & vbCrLf & "##time" & vbCrLf & "36" & vbCrLf)
        ' Empty cells read as "".
        Dim rows = Main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) If(CStr(r.Cells(1).Value), "")).ToList()
        Dim early = rows.FindIndex(Function(t) t.StartsWith("朝礼")), late = rows.FindIndex(Function(t) t.StartsWith("夕食会"))
        ' The rows, joined with |, appear in the failure message.
        Assert.True(early >= 0 AndAlso early < late, String.Join("|", rows))
    End Sub

    ' 配色とデザインの保存・復元: a saved design picked for restore shows its own main colour.
    <Fact>
    Public Sub DesignPickedForRestoreShowsItsOwnColour()
        ' Two saved designs: 255 is &HFF, red in a Windows colour value whose low byte is red, and
        ' 16711680 is &HFF0000, blue.
        File.WriteAllText(fx.Root & "designSave.xml", "<?xml version='1.0' encoding='shift_jis'?><designSaveRoot>" &
                          "<SaveData name='赤'><design name='MainBgColor'>255</design></SaveData>" &
                          "<SaveData name='青'><design name='MainBgColor'>16711680</design></SaveData></designSaveRoot>", Text.Encoding.GetEncoding("shift_jis"))
        Dim shown As Color
        UiDriver.Answer = DialogResult.Yes
        OnShown(Of frmDesignSave)(Sub(d)
                                      ' Restore mode, then the design 青 chosen.
                                      d.RadioButton2.Checked = True
                                      d.ComboBox1.SelectedIndex = d.ComboBox1.Items.IndexOf("青")
                                      ' Label2's back colour is read right after the choice.
                                      shown = d.Label2.BackColor
                                  End Sub)
        Menu(Main.mnKankyo, "mnDesignSaveRestore")
        Assert.Null(UiDriver.Failure)
        ' Compared as ARGB values, since Color equality also compares named-colour state.
        Assert.Equal(Color.Blue.ToArgb(), shown.ToArgb())
    End Sub
End Class
