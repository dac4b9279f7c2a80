Imports System.IO
Imports System.Text
Imports Xunit
Imports TorbeRaExternal.NX

' (Text that goes through RichTextBox.Rtf is ASCII here: Mono's RTF writer garbles non-ASCII characters.)
' 002: diary text from Pocket, from e-mail (the local POP3 stand-in) and from external files, merged into page 1 of each day.
Public Class TorbeRaExternalTests
    ' A day already written: title, page 1 and page 2, as DiaryReadWrite saves it.
    Private Shared Sub WriteDiary(root As String, ymd As String, text As String)
        ' A diary lives in a yyyyMM folder under the root, taken from the first six characters of
        ' ymd.
        Directory.CreateDirectory(root & ymd.Substring(0, 6))
        Using r As New RichTextBox With {.Text = text}
            Call New DiaryReadWrite().diarySave(r, 0, root & ymd.Substring(0, 6) & "\" & ymd & ".rtf", "")
        End Using
    End Sub

    ''' <summary>
    ''' Loads a day from its .rtf and .dat pair and returns the plain text, which the tests search
    ''' for merged content.
    ''' </summary>
    Friend Shared Function ReadDiary(root As String, ymd As String) As String
        Using r As New RichTextBox
            Call New DiaryReadWrite().diaryLoad(r, root & ymd.Substring(0, 6) & "\" & ymd & ".rtf", root & ymd.Substring(0, 6) & "\" & ymd & ".dat")
            Return r.Text
        End Using
    End Function

    ''' <summary>
    ''' Saves plain text as an RTF file, the form that the Pocket and external folders hold as
    ''' yyyyMMdd.rtf.
    ''' </summary>
    Private Shared Sub WriteRtf(path As String, text As String)
        Using r As New RichTextBox With {.Text = text}
            r.SaveFile(path)
        End Using
    End Sub

    <Fact>
    Public Sub PocketDaysAreMergedIntoPageOneOfTheirDays()
        Dim root = NewRoot()
        Dim pocket = root & "pocket"
        Directory.CreateDirectory(pocket)
        ' An empty pocket.txt marks the folder as Pocket output. The refusal test below leaves it
        ' out.
        File.WriteAllText(pocket & "/pocket.txt", "")
        WriteRtf(pocket & "/20240301.rtf", "pocket day one")
        WriteRtf(pocket & "/20240305.rtf", "pocket day two")
        ' "=====###%%%1" separates page 1 from page 2 in the saved text, so merged text must land
        ' before it.
        WriteDiary(root, "20240301", "Topics:title" & vbLf & "home diary" & vbLf & "=====###%%%1" & vbLf & "page two")
        SaveSetting("TorbeRa.NP", "Pocket", "inFile", pocket)

        ' inputBtn imports the folder set under Pocket/inFile. The form itself is only constructed
        ' and then disposed.
        OnShown(Of frmPocket)(Sub(f) f.inputBtn.PerformClick())
        Dim fm As New frmPocket(New Point(0, 0), 20)
        fm.Dispose()

        Assert.Null(Failure)
        Dim day1 = ReadDiary(root, "20240301")
        ' The Pocket text must sit after the existing page-1 text and before the page separator.
        Assert.True(day1.IndexOf("home diary") < day1.IndexOf("pocket day one") AndAlso day1.IndexOf("pocket day one") < day1.IndexOf("=====###%%%1"), day1)
        Assert.Contains("page two", day1)
        Assert.Contains("pocket day two", ReadDiary(root, "20240305"))
        ' The message counts two days and gives the first and the last imported date.
        Assert.Contains(Messages, Function(m) m.StartsWith("2 日分のデータを取り込みました") AndAlso m.Contains("2024/03/01～2024/03/05"))
    End Sub

    <Fact>
    Public Sub ADayWhoseDiaryCannotBeReadIsNotSavedOver()
        Dim root = NewRoot()
        Dim pocket = root & "pocket"
        Directory.CreateDirectory(pocket)
        File.WriteAllText(pocket & "/pocket.txt", "")
        WriteRtf(pocket & "/20240301.rtf", "pocket day")
        Directory.CreateDirectory(root & "ext")
        File.WriteAllText(root & "ext/20240301.txt", "external day")
        ' a damaged diary: the reader refuses the broken \' escape
        Directory.CreateDirectory(root & "202403")
        Dim day = root & "202403/20240301.rtf"
        ' An RTF \' escape needs two hex digits, and "zz" is not hex, so this file is not valid
        ' RTF.
        File.WriteAllText(day, "{\rtf1 \'zz}")
        SaveSetting("TorbeRa.NP", "Pocket", "inFile", pocket)
        SaveSetting("TorbeRa.NP", "External", "inFile", root & "ext")

        OnShown(Of frmPocket)(Sub(f) f.inputBtn.PerformClick())
        Dim fm As New frmPocket(New Point(0, 0), 20)
        fm.Dispose()
        ' The same day is offered again from an external text file, so both importers meet the
        ' unreadable diary.
        OnShown(Of frmExternalData)(Sub(f) f.inputBtn.PerformClick())
        Dim fe As New frmExternalData()
        fe.Dispose()

        Assert.Null(Failure)
        ' The damaged file must stay exactly as written rather than be replaced by merged text.
        Assert.Equal("{\rtf1 \'zz}", File.ReadAllText(day))
        ' Each of the two importers reports one refusal and zero imported days, which gives two of
        ' each message.
        Assert.Equal(2, Messages.Where(Function(m) m.StartsWith("取り込むことができませんでした")).Count)
        Assert.Equal(2, Messages.Where(Function(m) m.StartsWith("0 日分のデータを取り込みました")).Count)
    End Sub

    <Fact>
    Public Sub AFolderWithoutPocketTxtIsRefused()
        Dim root = NewRoot()
        Dim pocket = root & "other"
        Directory.CreateDirectory(pocket)
        ' The folder has a dated RTF but no pocket.txt, so no month folder 202403 may appear.
        WriteRtf(pocket & "/20240301.rtf", "not pocket")
        SaveSetting("TorbeRa.NP", "Pocket", "inFile", pocket)

        OnShown(Of frmPocket)(Sub(f) f.inputBtn.PerformClick())
        Dim fm As New frmPocket(New Point(0, 0), 20)
        fm.Dispose()

        Assert.Contains(Messages, Function(m) m.Contains("徒然DiaryPocketで出力したフォルダではありません"))
        Assert.False(Directory.Exists(root & "202403"))
    End Sub

    <Fact>
    Public Sub MailsOnThePop3ServerBecomeTextOfTheirDays()
        Dim root = NewRoot()
        'the stand-in's mailbox (stubs/pop3.sh: user diary, Maildir /var/mail/trzr/diary)
        Dim box = "/var/mail/trzr/diary/new/"
        ' The subject is a UTF-8 Base64 encoded word that the import must decode to "Hanami". The
        ' second mail has a plain subject and no Content-Type.
        Dim subj = "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes("Hanami")) & "?="
        File.WriteAllText(box & "trzr-test-1", "From: me@example.com" & vbCrLf & "To: diary@example.com" & vbCrLf & "Subject: " & subj & vbCrLf &
                          "Date: Fri, 01 Mar 2024 12:00:00 +0000" & vbCrLf & "Content-Type: text/plain; charset=UTF-8" & vbCrLf & "Content-Transfer-Encoding: 8bit" & vbCrLf & vbCrLf &
                          "Cherry blossoms." & vbCrLf, New UTF8Encoding(False))
        File.WriteAllText(box & "trzr-test-2", "From: me@example.com" & vbCrLf & "Subject: rain" & vbCrLf & "Date: Sun, 10 Mar 2024 12:00:00 +0000" & vbCrLf & vbCrLf & "It rained." & vbCrLf)
        ' These are the connection settings that frmPOP3 reads when inputBtn is pressed.
        SaveSetting("TorbeRa.NP", "POP3", "Server", "127.0.0.1")
        SaveSetting("TorbeRa.NP", "POP3", "Port", "110")
        SaveSetting("TorbeRa.NP", "POP3", "User", "diary")
        SaveSetting("TorbeRa.NP", "POP3", "Password", "diary")
        SaveSetting("TorbeRa.NP", "POP3", "Delete", "True")

        OnShown(Of frmPOP3)(Sub(f) f.inputBtn.PerformClick())
        Dim fm As New frmPOP3(New Point(0, 0), 20)
        fm.Dispose()

        Assert.Null(Failure)
        Assert.Contains(Messages, Function(m) m.StartsWith("2 件のメールを取り込みました"))
        ' Each mail becomes text of the day in its Date header, with the subject on one line and
        ' the body on the next.
        Assert.Contains("Hanami" & vbLf & "Cherry blossoms.", ReadDiary(root, "20240301"))
        Assert.Contains("rain" & vbLf & "It rained.", ReadDiary(root, "20240310"))
    End Sub

    <Fact>
    Public Sub ExternalTextFilesBecomeTheirDays()
        Dim root = NewRoot()
        Dim ext = root & "ext"
        Directory.CreateDirectory(ext)
        ' A file name only needs to start with yyyyMMdd, so "_memo" still counts as 2023/01/02.
        ' readme.txt has no date and is skipped, which leaves two days.
        File.WriteAllText(ext & "/20230101.txt", "New Year diary", Encoding.GetEncoding("Shift_JIS"))
        File.WriteAllText(ext & "/20230102_memo.txt", "Second day diary", Encoding.GetEncoding("Shift_JIS"))
        File.WriteAllText(ext & "/readme.txt", "日付のないファイル")
        SaveSetting("TorbeRa.NP", "External", "inFile", ext)

        OnShown(Of frmExternalData)(Sub(f) f.inputBtn.PerformClick())
        Dim fm As New frmExternalData()
        fm.Dispose()

        Assert.Null(Failure)
        Assert.Contains("New Year diary", ReadDiary(root, "20230101"))
        Assert.Contains("Second day diary", ReadDiary(root, "20230102"))
        Assert.Contains(Messages, Function(m) m.StartsWith("2 日分のデータを取り込みました"))
    End Sub
End Class
