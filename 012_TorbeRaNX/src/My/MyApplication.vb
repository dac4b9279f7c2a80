' Runs the application's startup sequence and creates the diary's working files and settings
' before any form opens. Startup first rejects a Japanese-era calendar or a short date format, and
' on first run records a setup date and can adopt a legacy root folder. It then loads settings,
' makes sure the root folder exists, and derives every folder and file path from TRZR_Path. The
' XML and data initializers depend on those paths, so FolderAndFilePathSetSub must run before
' them. Last come the license check, the optional login dialog and the optional splash form.
Imports Microsoft.Win32
Imports System.IO
Imports System.IO.Path
Imports System.Xml
Imports TorbeRa.NX

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The check is a case-insensitive substring match on the calendar's type name, so any
            ' Japanese calendar type stops the program before any setting is written.
            If System.Globalization.CultureInfo.CurrentUICulture.Calendar.GetType.Name.ToLower.IndexOf("japanese") <> -1 Then
                MsgBox("カレンダーの種類が和歴に設定されています。" & vbCrLf & vbCrLf & "西暦に設定してから再起動して下さい。", vbExclamation, "徒然Diary.NX")
                End
            End If
            ' The first space-separated token of the current date string must be at least 10
            ' characters long: "2017/04/05 10:00:00" gives "2017/04/05" (10) and passes, while
            ' "17/4/5 10:00" gives 6 and ends the program.
            Dim now() As String = Date.Now.ToString.Split(" "c)
            If now(0).Length < 10 Then
                MsgBox("Windows側の日付の形式が「2017/04/05」でも「2017-04-05」でもありません。" & vbCrLf & vbCrLf &
                       "いずれかの形式に登録し直してから再起動して下さい。", vbExclamation, "徒然Diary.NX")
                End
            End If

            ' An empty value means no setup date has been recorded yet, which is treated as a
            ' first run.
            setupYmd = GetSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", SETTINGKEY_YMD, "")

            If setupYmd = "" Then
                ' On first run, a root path found under the legacy "TorbeRa" section is copied to
                ' "TorbeRa.NP" after confirmation, and Cancel ends the program; if the folder is
                ' missing, nothing is copied.
                Dim str As String = GetSetting("TorbeRa", "StartUp", "PATH", "")
                If Directory.Exists(str) Then
                    If MsgBox("旧バージョンの徒然Diaryで利用していたルートフォルダ「" & str & "」が見つかりました。" & vbCrLf &
                              vbCrLf &
                              "このルートフォルダを引き継いで徒然Diary.NXを起動します。" & vbCrLf &
                              vbCrLf & "起動を中止する場合は「キャンセル」ボタンを押して下さい。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX") = MsgBoxResult.Ok Then
                        SaveSetting("TorbeRa.NP", "StartUp", "PATH", str)
                    Else
                        End
                    End If
                End If

                ' The date is stored as its string form. Later runs read it back unchanged, and
                ' the license check below derives its key from it.
                setupYmd = DateAndTime.Today
                SaveSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", SETTINGKEY_YMD, setupYmd)
            End If


            SaveSetting("TorbeRa.NP", "Photo", "PicMaxKensu", 99) '写真の最大件数（の初期値）
            ' The three photo arrays are sized from this count with zero-based bounds, so 99 gives
            ' indices 0 to 98.
            PicMaxKensu = GetSetting("TorbeRa.NP", "Photo", "PicMaxKensu", 99)
            ReDim picFullPathArray(PicMaxKensu - 1)
            ReDim picImageArray(PicMaxKensu - 1)
            ReDim picCommentArray(PicMaxKensu - 1)

            SaveSetting("TorbeRa.NP", "VideoInfo", "VideoMaxKensu", 10) '動画の最大件数（の初期値）
            VideoMaxKensu = GetSetting("TorbeRa.NP", "VideoInfo", "VideoMaxKensu", 10)

            'ドライブレター（C:\\）の文字列を取得
            rootDrive = GetPathRoot(System.Windows.Forms.Application.StartupPath)

            registrySub()
            ' Keeps the saved tab index inside 0 to tab2PageSu - 1; for example, with 3 pages an
            ' index of 5 is reset to 0.
            If currTab2 > tab2PageSu - 1 Then
                currTab2 = 0
            End If
            SaveSetting("TorbeRa.NP", "StartUp", "tab2PageSu", tab2PageSu.ToString)

            Dim regKey As RegistryKey
            ' This is the registry key that SaveSetting uses for the "TorbeRa.NP" section "Help".
            ' Passing False to DeleteValue means a missing "LinkAddress" value raises no error.
            regKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\Help", True)
            If regKey IsNot Nothing Then
                regKey.DeleteValue("LinkAddress", False)
                regKey.Close()
            End If

            ' If no root path is stored yet, the current TRZR_Path is saved as the default.
            If GetSetting("TorbeRa.NP", "StartUp", "PATH", "") = "" Then
                SaveSetting("TorbeRa.NP", "StartUp", "PATH", TRZR_Path)
            End If

            If Not Directory.Exists(TRZR_Path) Then
                Try
                    Directory.CreateDirectory(TRZR_Path)
                Catch ex As Exception
                    ' Takes the drive letter from the path root, so "D:\" becomes "D", which the
                    ' message shows as the drive to reconnect.
                    Dim s As String = "「" & Left(GetPathRoot(TRZR_Path), 1) & "」"
                    MsgBox("日記用ルートフォルダ（" & TRZR_Path & "）が見つからないため処理を継続できません。" & vbCrLf & vbCrLf & s & "ドライブが切り離されているか、あるいは別のドライブ文字に変わってしまった可能性があります。" & vbCrLf & vbCrLf & s & "ドライブを元に戻してから、再度起動して下さい。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")
                    End
                End Try
            End If

            Dim regkey1 As System.OperatingSystem
            regkey1 = Environment.OSVersion
            ' True for NT-based systems with a major version of 6 or above.
            VistaAnd7 = IIf(regkey1.Platform = PlatformID.Win32NT AndAlso regkey1.Version.Major >= 6, True, False)


            ' The calls that follow read the paths set here, so this line must stay first in the
            ' group.
            FolderAndFilePathSetSub() '各種フォルダやファイルに使用するパスを設定する
            KinenbiFileInitializeSub() '記念日Xmlドキュメントを初期化する
            hoseiDocInitializeSub() '祝日の補正に必要なXmlドキュメントを初期化する
            faceXmlInitializeSub()
            wordXmlInitializeSub()
            PhotoKeywordXmlInitializeSub()
            IconImageFolderCreateSub()
            splWeatherTextGetSub()
            FileLinkDataConvertSub() 'FileLinkのdatをtxtに変更する

            ' Stored as a string with "0" as the default, and read before the photo-frame paths
            ' are created.
            pfCurGroup = GetSetting("TorbeRa.NP", "PhotoFrame", "pfCurGroup", "0")
            MdフォトフレームXML.pfCreatePathAndFolderSub()

            Dim regkey2 As RegistryKey
            ' The flag is cleared first, so only a matching key below can set it.
            Mdライセンスキー.setupFlag = False
            regkey2 = Registry.CurrentUser.OpenSubKey("Software\SYTATIA\Application\Option", False)
            ' The stored flag string is converted to Boolean, and with the default "False" no key
            ' is written. A key is written only when the option key is absent.
            If regkey2 Is Nothing AndAlso GetSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", SETTINGKEY_FLAG, "False") Then
                Mdライセンスキー.LicensekeyWriteSub(setupYmd)
            End If

            ' The key is reopened so that a key written just above is also checked.
            regkey2 = Registry.CurrentUser.OpenSubKey("Software\SYTATIA\Application\Option", False)
            If regkey2 IsNot Nothing Then
                Dim strTmp As String = regkey2.GetValue("TorbeRa.NX")
                ' The stored value must equal the key derived from setupYmd, or the license dialog
                ' is shown.
                If Mdライセンスキー.LicensekeyFunction(setupYmd) = strTmp Then
                    Mdライセンスキー.setupFlag = True
                End If
            End If

            If Mdライセンスキー.setupFlag = False Then
                My.Forms.frmLicense.ShowDialog()
            End If

            loginFlag = GetSetting("TorbeRa.NP", "login", "loginFlag", "0")

            ' The login dialog is shown for every stored flag value except IsNotLOGIN.
            If loginFlag <> LoginEnum.IsNotLOGIN Then
                My.Forms.frmLogin.ShowDialog()
            End If

            ' The splash form appears only when midashiSw is 0, which is also the default when the
            ' setting is missing.
            If CInt(GetSetting("TorbeRa.NP", "StartUp", "midashiSw", "0")) = 0 Then
                My.Forms.frmSplash.Show()
            End If

        End Sub

        ''' <summary>
        ''' Paths are built by plain concatenation onto TRZR_Path, so TRZR_Path must end with a
        ''' separator, for example "C:\Diary\" + "IMAGE\". HealthFolder, tBoardFolder,
        ''' MyPhraseFolder and MySchedulePath have no trailing separator, so callers must add one.
        ''' </summary>
        Private Sub FolderAndFilePathSetSub()
            ' The import folder and its weather and common-image subfolders sit under the
            ' executable's folder, not under the diary root.
            ImportDataFolder = System.Windows.Forms.Application.StartupPath & "\" & "ImportDataFolder"
            ImageFolder = TRZR_Path & "IMAGE\"
            ThumbsFolder = TRZR_Path & "IMAGE\Thumbs\"
            linkFolder = TRZR_Path & "FileLink\"
            FileLinkFolder = TRZR_Path & "FileLinkFolder\" 'txtファイルを格納するフォルダ
            HealthFolder = TRZR_Path & "HealthFolder"
            strTemplateFolder = TRZR_Path & "strTemplateFolder\" '定型文を格納するフォルダ
            tBoardFolder = TRZR_Path & "tBoardFolder" '試作掲示板用フォルダ 2015/03/01
            weatherFile = TRZR_Path & "Weather.dat"
            KionFile = TRZR_Path & "Kion.dat"

            splWeatherImageFolder = ImportDataFolder & "\" & "splWeatherImageFolder"
            splWeatherTextFile = splWeatherImageFolder & "\" & "splWeatherTextFile.txt"

            CommonImageFolder = ImportDataFolder & "\" & "CommonImageFolder"
            kinenbiXmlFile = TRZR_Path & "kinenbiXmlFile.xml"
            hoseiXmlFile = TRZR_Path & "hoseiXmlFile.xml"
            FaceXmlFile = TRZR_Path & "faceXmlFile.xml" '顔文字用XMLファイル
            designSaveXml = TRZR_Path & "designSave.xml"
            wordXmlFile = TRZR_Path & "wordXmlFile.xml"
            PhotoKeywordXmlFile = TRZR_Path & "PhotoKeywordXmlFile.xml"
            ' The keyword file path is also saved to settings so that it can be read back from
            ' there.
            SaveSetting("TorbeRa.NP", "PhotoKeyword", "xmlFilePath", PhotoKeywordXmlFile)
            MyPhraseFolder = TRZR_Path & "MyPhraseFolderNP"

            VideoInfoFolderPath = TRZR_Path & "VideoInfoFolder\"

            favoriteXmlFile = TRZR_Path & "favoriteXmlFile.xml" 'お気に入りXMLファイル
            IconImageFolder = TRZR_Path & "IconImageFolder\"
            IconImageXmlFile = IconImageFolder & "IconImageXmlFile.xml"
            MySchedulePath = TRZR_Path & "MyScheduleFolder"
        End Sub


        '【記念日】記念日用XMLファイルの保存用パス
        Private Sub KinenbiFileInitializeSub()
            ' A new empty document is created on each call. If the file is missing it stays empty,
            ' and if parsing fails startup continues after the message.
            xmlKiDoc = New XmlDocument()

            If System.IO.File.Exists(kinenbiXmlFile) = True Then
                '記念日用XMLファイルが既に存在する場合　'このステートメントを挟む　2014/09/02
                '記念日用XMLファイルを読み込む
                Using sReader As New StreamReader(kinenbiXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                    Try
                        xmlKiDoc.Load(sReader)
                    Catch ex As Exception
                        MsgBox("記念日XMLファイルが壊れています。" & vbCrLf & "ファイルを開いて壊れた個所を修復するか、またはファイルを削除して下さい。" & vbCrLf & "削除した場合は記念日データを入力し直す必要があります。" & vbCrLf & "ファイルのパスは「" & kinenbiXmlFile & "」です" & vbCrLf & vbCrLf & ex.ToString, vbExclamation, "徒然Diary.NX")
                    Finally
                        sReader.Close()
                    End Try
                End Using
            End If
        End Sub


        Public Sub hoseiDocInitializeSub()
            ' Reads the holiday-correction file the same way as the anniversary file, decoding it
            ' as Shift_JIS through the reader.
            xmlHoseiDoc = New XmlDocument()

            If System.IO.File.Exists(hoseiXmlFile) = True Then
                '祝日の補正用XMLファイルが既に存在する場合
                '祝日の補正XMLファイルを読み込む
                Using sReader As New StreamReader(hoseiXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                    Try
                        xmlHoseiDoc.Load(sReader)
                    Catch ex As Exception
                        MsgBox("祝日の補正用XMLファイルが壊れています。" & vbCrLf & "ファイルを開いて壊れた個所を修復するか、またはファイルを削除して下さい。" & vbCrLf & "削除した場合は補正データを入力し直す必要があります。" & vbCrLf & "ファイルのパスは「" & hoseiXmlFile & "」です" & vbCrLf & vbCrLf & ex.ToString, vbExclamation, "徒然Diary.NX")
                    Finally
                        sReader.Close()
                    End Try
                End Using
            End If
        End Sub

        Private Sub wordXmlInitializeSub()
            Dim xmlWordDoc2 As New XmlDocument
            Dim docString As String

            ' An existing file is left untouched. Otherwise an empty root document is written, and
            ' this method does not load it into any shared document.
            If File.Exists(wordXmlFile) = True Then Exit Sub

            Try
                docString = "<?xml version='1.0' encoding='shift_jis'?>" & "<単語ストアRoot></単語ストアRoot>"
                xmlWordDoc2.LoadXml(docString)
                xmlWordDoc2.Save(wordXmlFile)
            Catch ex As System.Xml.XmlException
                MsgBox("単語ストアXMlの初期化の際にエラーが発生しました。" + vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        End Sub

        Private Sub PhotoKeywordXmlInitializeSub()
            xmlPhotoKeywordDoc = New XmlDocument()

            Dim docString As String

            ' A missing file is first created with an empty root. If creating it fails, the method
            ' returns before loading, so xmlPhotoKeywordRoot is not assigned.
            If File.Exists(PhotoKeywordXmlFile) = False Then
                Try
                    docString = "<?xml version='1.0' encoding='shift_jis'?>" & "<写真キーワードRoot></写真キーワードRoot>"
                    xmlPhotoKeywordDoc.LoadXml(docString)
                    xmlPhotoKeywordDoc.Save(PhotoKeywordXmlFile)
                Catch ex As System.Xml.XmlException
                    MsgBox("写真キーワードXMlの初期化の際にエラーが発生しました。" + vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
                    Exit Sub
                End Try
            End If

            '写真キーワードXMLファイルを読み込む
            Using sReader As New StreamReader(PhotoKeywordXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                Try
                    xmlPhotoKeywordDoc.Load(sReader)
                Catch ex As Exception
                    MsgBox("写真キーワードXMLファイルが壊れています。" & vbCrLf & "ファイルを開いて壊れた個所を修復するか、またはファイルを削除して下さい。" & vbCrLf & "削除した場合は写真キーワードを入力し直す必要があります。" & vbCrLf & "ファイルのパスは「" & PhotoKeywordXmlFile & "」です" & vbCrLf & vbCrLf & ex.ToString, vbExclamation, "徒然Diary.NX")
                Finally
                    sReader.Close()
                End Try
            End Using

            ' Other code reaches the keyword data through this root element, which is taken only
            ' after the load.
            xmlPhotoKeywordRoot = xmlPhotoKeywordDoc.DocumentElement '写真キーワーﾄﾞXMLファイルのルートエレメント
        End Sub

        Private Sub MyApplication_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' This event runs in the instance that is already running when a second launch is
            ' attempted, and only shows this message.
            MsgBox("既に起動されています。２重起動はできません", MsgBoxStyle.Critical, "徒然Diary.NX")
        End Sub

        Private Sub splWeatherTextGetSub()
            ' The old entries are cleared first, so indices missing from the file end up as
            ' Nothing.
            Array.Clear(splWeatherText, 0, splWeatherText.Length)
            If File.Exists(splWeatherTextFile) = True Then
                Dim strs As String() = File.ReadAllLines(splWeatherTextFile, System.Text.Encoding.GetEncoding("shift_jis"))
                For ctr As Integer = 0 To strs.GetUpperBound(0)
                    ' Each line must be "index<TAB>text" with a numeric index. For example,
                    ' "3<TAB> Sunny " stores "Sunny" at index 3, and an index above the array's
                    ' upper bound is skipped.
                    Dim str() As String = strs(ctr).Split(vbTab)
                    If CInt(str(0)) <= splWeatherText.GetUpperBound(0) Then
                        splWeatherText(CInt(str(0))) = str(1).Trim
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' The conversion runs only while the old folder exists and the new one does not, so after
        ''' it succeeds it does not run again.
        ''' </summary>
        Private Sub FileLinkDataConvertSub()

            '既存のdatファイル群をtxtに変更する
            If Directory.Exists(linkFolder) AndAlso Directory.Exists(FileLinkFolder) = False Then
                Dim converted As Boolean = False
                Try
                    Directory.CreateDirectory(FileLinkFolder)
                    Dim files() As String = Directory.GetFiles(linkFolder, "*.txt", SearchOption.AllDirectories)
                    For Each f As String In files
                        Using sr As New StreamReader(f, System.Text.Encoding.GetEncoding("shift_jis"))
                        Using sw As New StreamWriter(FileLinkFolder & Path.GetFileName(f), False, System.Text.Encoding.GetEncoding("shift_jis"))
                        Dim str1 As String = ""
                        While sr.Peek > -1
                            Dim str As String() = sr.ReadLine.Split(vbTab)
                            ' Only lines with exactly two tab-separated fields are kept. A date in
                            ' the second field marks the line "diary", so "memo<TAB>2017/04/05"
                            ' becomes "diary<TAB>memo<TAB>2017/04/05", and any other value marks
                            ' it "file".
                            If str.GetUpperBound(0) = 1 Then
                                If IsDate(str(1)) Then
                                    str1 += "diary" & vbTab & str(0) & vbTab & str(1) & vbCrLf
                                Else
                                    str1 += "file" & vbTab & str(0) & vbTab & str(1) & vbCrLf
                                End If
                            End If
                        End While
                        sw.Write(str1)
                        sw.Close()
                        sr.Close()
                        End Using
                        End Using
                    Next
                    ' The flag is set only after every file has been written. The old folder is
                    ' deleted after the message, so a failure while deleting keeps the converted
                    ' folder.
                    converted = True
                    MsgBox("FileLinkのデータ変換が正常終了しました。" & vbCrLf & "OKボタンを押して処理を続けて下さい。", vbInformation, "徒然Diary.NX")
                    Directory.Delete(linkFolder, True) 'フォルダごと削除
                Catch ex As Exception
                    MsgBox("FileLinkのデータ変換中に異常が発生しました。", vbCritical, "徒然Diary.NX")
                    ' If conversion fails partway, the new folder is removed so that the next
                    ' startup tries the conversion again.
                    If Not converted Then
                        Try
                            Directory.Delete(FileLinkFolder, True)
                        Catch
                        End Try
                    End If
                End Try
            End If

        End Sub

        Private Sub IconImageFolderCreateSub()
            '2014/06/03
            If Directory.Exists(IconImageFolder) = False Then
                ' On first use, the icon folder is filled with a copy of the template folder
                ' shipped beside the executable. If the template is absent, nothing is created.
                Dim str As String = System.Windows.Forms.Application.StartupPath & "\" & "IconImageFolder_org"
                If Directory.Exists(str) Then
                    My.Computer.FileSystem.CopyDirectory(str, IconImageFolder)
                End If
            End If
        End Sub


        Public Sub faceXmlInitializeSub() '2016-06-09
            Dim xmlFaceDoc2 As New XmlDocument
            Dim docString As String

            ' The template file beside the executable is preferred, and an empty root is written
            ' only when the template is absent. An existing face file is never overwritten.
            If File.Exists(FaceXmlFile) = True Then Exit Sub

            Try
                If File.Exists(System.Windows.Forms.Application.StartupPath & "\faceXmlFile_org.xml") = True Then
                    xmlFaceDoc2.Load(System.Windows.Forms.Application.StartupPath & "\faceXmlFile_org.xml")
                Else
                    docString = "<?xml version='1.0' encoding='shift_jis'?>" & "<顔文字Root></顔文字Root>"
                    xmlFaceDoc2.LoadXml(docString)
                End If
                xmlFaceDoc2.Save(FaceXmlFile)
            Catch ex As System.Xml.XmlException
                MsgBox("顔文字XMlの初期化の際にエラーが発生しました。" + vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        End Sub

    End Class

End Namespace
