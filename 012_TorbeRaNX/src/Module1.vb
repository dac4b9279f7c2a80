' Holds the diary program's shared state and the routines that load one day into the main form and
' save it back. registrySub fills the module fields from the per-user VB settings store at
' startup. For each date, MainDispSub reads the day's text, photos, videos, links and weather into
' Form1, building file names from CurDate and the folder fields. While the user edits, the body
' text lives in RtfTopics and the eight RtfBuffer pages; PageUpdateSub copies the visible page
' back into its buffer, and FileUpdateSub then writes text, photos and links. pageOrder and
' currTab2 map tab positions to buffer indexes throughout, so both must be loaded before any
' display or save call.
Option Explicit On

Imports System.IO
Imports System.Xml
Imports TRZR_ClassLibrary
Imports VelbeVan.NX
Imports CyriBex.NX


Namespace TorbeRa.NX
''' <summary>
''' Fields here are module-level and so visible from every form; the routines act on Form1's default
''' instance rather than on a form passed in.
''' </summary>
Module Module1

    ''' <summary>
    ''' Each member ORs a message-box icon with MsgBoxSetForeground, so a box shown with it comes to
    ''' the foreground with that icon.
    ''' </summary>
    Enum mBoxStyle
        Critical = MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground
        Information = MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground
        Exclamation = MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground
    End Enum

    ''' <summary>
    ''' Every file and folder name for text, photos, videos, links, weather and favorites is built
    ''' from this date as yyyyMM or yyyyMMdd, so it must be set before MainDispSub or FileUpdateSub
    ''' run. Its time part should be zero for the comparison with Today in MainDispSub.
    ''' </summary>
    Public CurDate As Date            '現在処理中の日付
    Public VistaAnd7 As Boolean
    ''' <summary>
    ''' Root of the text files. TextDataWriteSub and DiaryDataCheck add a yyyyMM\ folder directly
    ''' after it, so the value needs a trailing separator. Its default is built from rootDrive,
    ''' which therefore needs its value before registrySub runs.
    ''' </summary>
    Public TRZR_Path As String
    Public MyPlanPath As String
    Public MySchedulePath As String
    Public ImageFolder As String
    Public ThumbsFolder As String
    Public linkFolder As String
    Public FileLinkFolder As String
    ''' <summary>
    ''' rtfFile and datFile are overwritten by DiaryDataCheck and TextDataWriteSub. HonbunReadSub1
    ''' relies on DiaryDataCheck having just set them for CurDate before diaryLoad reads them.
    ''' </summary>
    Public rtfFile As String
    Public datFile As String
    Public designSaveXml As String
    Public strTemplateFolder As String
    Public ImportDataFolder As String
    Public weatherFile As String
    Public KionFile As String
    Public splWeatherImageFolder As String
    Public splWeatherTextFile As String
    Public tBoardFolder As String
    Public CommonImageFolder As String
    Public HealthFolder As String
    Public MyPhraseFolder As String
    Public VideoInfoFolderPath As String

    ''' <summary>
    ''' Off-screen copy of the day's topics line, written into the saved file ahead of the pages.
    ''' </summary>
    Public RtfTopics As New RichTextBox
    ''' <summary>
    ''' Eight page buffers, indexes 0 to 7; the tab at position p shows buffer CInt(pageOrder(p)) -
    ''' 1. Only the array is declared here, so each element has to hold a RichTextBox before
    ''' HonbunReadSub1 runs, because it calls Clear on every element.
    ''' </summary>
    Public RtfBuffer(7) As RichTextBox
    Public QuickDate As Date
    ''' <summary>
    ''' picUpdateFlag1 gates the photo rewrite and folder cleanup in ImageDataWriteSub;
    ''' picUpdateFlag2 on its own only rewrites the comment and order file. MainDispSub resets both.
    ''' </summary>
    Public picUpdateFlag1 As Boolean        'PictureBox更新Flag
    Public picUpdateFlag2 As Boolean        'PictureBox更新Flag　追加項目
    Public picUpdate3 As Boolean        'PictureBox更新Flag                        
    ''' <summary>
    ''' When True, fileLinkDataWriteSub rewrites the day's link file; MainDispSub resets it to False
    ''' on each load.
    ''' </summary>
    Public boolLink As Boolean             '外部リンク更新Flag
    Public objPicture As PictureBox          '画像表示用PictureBox        
    Public objForm As Form                   '画像表示用Form               
    Public ListRunFlag As Boolean = False       '日記ﾘｽﾄ編集実行Flag          
    Public bgmFileNameArray(4) As String  'bgmファイル名 
    Public bgmLoopArray(4) As String      'bgmループ指定
    Public fldCheck1 As Short               '扶養アイコンチェックフラグ
    Public rootDrive As String              'システムドライブ名
    Public MainBgColor As System.Drawing.Color
    Public BaseColor As System.Drawing.Color
    Public BaseMiddleColor As System.Drawing.Color
    Public BaseMiddleColor2 As System.Drawing.Color
    Public BaseLightColor As System.Drawing.Color
    Public DarkMode As Boolean

    Public fontName1 As String
    Public fontSize1 As Single
    Public SheetBgColor As System.Drawing.Color
    Public GridColor As System.Drawing.Color
    Public fontName4 As String
    Public fontSize4 As Integer
    Public fontStyle4 As System.Drawing.FontStyle
    Public fontColor4 As System.Drawing.Color
    Public fontName5 As String
    Public fontSize5 As Integer
    Public fontStyle5 As System.Drawing.FontStyle
    Public fontColor5 As System.Drawing.Color
    Public CmtFontSize As Integer

    Public autoSaveSw As Byte
    Public autoSaveInterval As Byte
    Public autoSaveTimer As Integer
    Public spaceBeforePx As Short
    Public spaceAfterPx As Short
    Public lineSpacing As Short

    Public DayYearFlag3 As Integer
    Public DispPage3 As Integer
    Public intNisu3 As Integer
    Public intNensu3 As Integer
    Public ListCond3 As Integer
    Public fontName3 As String
    Public fontSize3 As Single
    Public fontStyle3 As System.Drawing.FontStyle
    Public posiFlag3 As Short
    Public intNisuS4 As Short
    Public intNisuE4 As Short
    Public posiFlag4 As Short
    Public KanryoFlag4 As Short
    Public NoDataFlag4 As Short

    Public ToolbarArray() As String      'ツールバー設定格納配列

    Public rokuyoFlag As Short
    ''' <summary>
    ''' Passed unchanged to diarySave together with the two file paths. registrySub fills it through
    ''' CByte, so a stored value outside 0 to 255 throws there.
    ''' </summary>
    Public cryptSw As Integer
    Public TabStopFlag As Boolean
    Public OnePointAdviceIcon As Boolean
    Public TopicsFlag As Boolean
    Public IMEStatus As Integer
    Public kidoHizukeSw As Byte
    Public midashiSw As Byte
    Public TextOnlyFlag As Boolean
    Public KinenbiPlace As Boolean
    Public WeatherFlag As Boolean
    Public TabSpan As Integer
    Public TabKigo As Boolean
    Public CalendarMon As Boolean
    Public ClipBoardClear As Boolean
    Public ScheduleSoft As Integer

    Public loginFlag As Short
    Public passWord As String
    Public OrnerCode As String
    Public DetailHint As Boolean

    Public bgmFlag As Short
    Public bgmIniStart As Integer
    Public bgmRandom As Short
    Public bgmLoopFlag As Short
    Public bgmYesNo() As String
    Public bgmCurFilePath As String
    Public bgmFileName() As String
    Public bgmLoop() As String
    Public bgmPos As Short
    Public bgmCtr As Short
    Public bgmKensu As Short
    Public bgmRestart As Boolean

    ''記念写真　
    Public PicMaxKensu As Integer           '記念写真は９枚（お部屋に入れば20枚）
    ''' <summary>
    ''' Count of photos shown for CurDate, set by PhotoDrawSub. ImageDataWriteSub loops up to
    ''' picKensu - 1, and MainDispSub compares it with PicMaxKensu to enable the add and list
    ''' buttons.
    ''' </summary>
    Public picKensu As Integer              '表示された記念写真枚数
    ''' <summary>
    ''' picFileName, picImage and picUpdateFlag share one index per displayed photo, from 0 to
    ''' picKensu - 1. PhotoDrawSub and MainDispSub clear them with Array.Clear, so they must already
    ''' be allocated with at least PicMaxKensu elements. PicMaxKensu is also the size of imgFiles
    ''' and the bound for hiding Form1.Image1.
    ''' </summary>
    Public picFileName() As String          '表示されたファイル名配列
    Public picImage() As Image              '表示されたPictureBoxの配列
    ''' <summary>
    ''' ImageDataWriteSub writes only photos flagged here, together with their thumbnails;
    ''' MainDispSub clears every flag after each display.
    ''' </summary>
    Public picUpdateFlag() As Boolean       '記念写真更新Flag
    Public picFullPathArray() As String       '記念写真フルパス名配列
    Public picImageArray() As Image           '記念写真画像配列
    Public picCommentArray() As String        '記念写真コメント配列
    ''' <summary>
    ''' JPEG quality passed to the encoder in SavePictureSub; PNG saves do not use it.
    ''' </summary>
    Private Const picQuality As Integer = 95

    ''動画　変数
    Public VideoMaxKensu As Integer         '表示された動画枚数
    ''' <summary>
    ''' Set by VideoImageDrawSub to the number of VideoData entries read. It is 0 when the date
    ''' folder is missing or the XML cannot be loaded.
    ''' </summary>
    Public VideoKensu As Integer            '表示された動画合計数
    Public videoXmlFile As String       'videoXMLﾌｧｲﾙのパスをここに格納
    Public xmlVideoDoc As XmlDocument      'XML関数使用宣言
    Public xmlVideoRoot As XmlElement
    Public xmlVideoNode As XmlElement
    ''' <summary>
    ''' These five arrays grow by ReDim Preserve in videoXmlReadFunction and are not shrunk, so only
    ''' indexes below VideoKensu belong to CurDate.
    ''' </summary>
    Public videoBaseNameArray() As String   '表示された動画の　基本名称配列
    Public videoPathArray() As String       '表示された動画のフルパス配列
    Public imgFNameArray() As String      'ｺﾏ送りｸﾘｯﾌﾟを作る元画像ファイル＝表示画像
    Public videoTitleArray() As String      '表示された動画のタイトル配列
    Public videoCommentArray() As String    '表示された動画のコメント配列　改行は\t

    Public setupYmd As String     '登録用年月日
    Public LicenseUser As String
    Public fileLinkPath As String       'file_linkフォルダのパスをここに格納
    Public fileLinkPlace As Boolean        'file_linkの表示場所をaccess拡張モジュールで設定するために使用

    Public XmlFileLinkDoc As XmlDocument      'XML関数使用宣言
    Public XmlFileLinkRoot As XmlElement
    Public XmlFileLinkNode As XmlElement

    Public pfDataFolder As String          'ﾌｫﾄﾌﾚｰﾑ用データフォルダパスをここに
    Public pfPhotoFolder As String          'ﾌｫﾄﾌﾚｰﾑ用データフォルダ内の写真フォルダパスをここに
    Public pfStringFolder As String          'ﾌｫﾄﾌﾚｰﾑ用文字列テーブルへのパスをここに

    Public pfCurGroup As Integer
    Public pfDesign As Short
    Public pfBorderWidth As Short
    Public pfColor2 As System.Drawing.Color
    Public pfCurrent As Integer
    Public pfOrder() As String
    Public pfSlideInterval As Short
    Public pfSlideAutoStart As Integer

    Public pfFadeinFlag As Integer
    Public PfLeftMoveSw As Integer
    Public PfPicPath(9) As String

    Public memoStartUp As Byte

    Public MyPlanProgName As String
    Public MyGardenProgName As String
    Public IDKeeperNPProgName As String
    Public HealthProhName As String
    Public iwaiDispSw As Short
    Public kinenDispSw As Short

    ''' <summary>
    ''' mTabName holds seven default names for pages 2 to 8, at index page number minus 2.
    ''' curTabName holds names read from the day's file, and an empty entry falls back to mTabName
    ''' in TabControl1NameAndMarkSub1.
    ''' </summary>
    Public mTabName(6) As String
    Public curTabName(6) As String
    Public Newtab2PageSu As Integer = 0

    ''' <summary>
    ''' Position of the selected tab in TabControl1. pageOrder(currTab2) gives its page number, and
    ''' that number minus 1 indexes RtfBuffer. Position 0 also carries the topics line in
    ''' PageUpdateSub.
    ''' </summary>
    Public currTab2 As Short
    Public tab2Position As Integer
    Public tab2Mark As Integer
    Public tab2PageSu As Integer
    Public TabSu1 As Integer
    Public TabSu As Integer
    ''' <summary>
    ''' registrySub replaces this array by splitting a comma list, default "1,2,3,4,5,6,7,8"; entry
    ''' p is the page number shown at tab position p. TextDataWriteSub expects each of 1 to 8 to
    ''' appear exactly once.
    ''' </summary>
    Public pageOrder(7) As String
    ''' <summary>
    ''' Per-page flags kept as strings and parsed with CInt. For an empty page, HonbunDisplaySub1
    ''' passes the entry to setBulletNumberingSub as its numbering type.
    ''' </summary>
    Public Bullet9Flag(7) As String

    Public CurTab2 As String
    Public tab3Position As Integer
    Public curTab3 As String
    Public tab1Position As Integer
    Public tab4Position As Integer

    ''' <summary>
    ''' healthDrug and healthCondition are slash lists split in registrySub; the defaults give five
    ''' and six empty entries.
    ''' </summary>
    Public healthDrug() As String    'health.xml用  servingList　のためドラッグリストを配列格納のために使用
    ''' <summary>
    ''' Three name and comment pairs, each filled from one "name/comment" setting.
    ''' </summary>
    Public healthDataName(2) As String
    Public healthDataComment(2) As String
    Public healthCondition() As String    'health.xml用  servingList　の状態名リストを配列格納のために使用
    Public healthCryptKey As String     'health.xml用 暗号用鍵の取り出し用変数

    ''' <summary>
    ''' Kept as a yyyy/MM/dd string, default today, and parsed with CDate in nenreiEdit, so the
    ''' stored form must parse in the current culture.
    ''' </summary>
    Public birthDay As String            '誕生日　𠮟られ機能で使用 　[年月日] も同様     
    Public nenreiDispSw As Short             '年齢表示ON/OFFスイッチ

    Public kinenbiXmlFile As String    '記念日XMLﾌｧｲﾙのパスをここに格納
    Public hoseiXmlFile As String      '祝日補正XMLﾌｧｲﾙのパスをここに格納
    Public xmlKiDoc As XmlDocument       '記念日XML関数使用宣言
    Public xmlKiNode As XmlElement
    Public xmlHoseiDoc As XmlDocument    '祝日補正XML関数使用宣言
    Public GridFlag As Integer

    Public WeatherIdxSave As Byte           '天気 
    Public KionLSave As String             '気温最低
    Public KionHSave As String             '気温最高
    Public KionCommentSave As String       '気温コメント
    ''' <summary>
    ''' Thirty tooltip texts. WeatherEditSub uses entry WeatherIdx - 1, so weather indexes run from
    ''' 1 to 30 and 0 means no mark.
    ''' </summary>
    Public splWeatherText(29) As String

    '将来摂氏<->華氏設定を作るバージョンを実装する場合を考慮して変数化しておく
    Public KionTani As Integer

    ''' <summary>
    ''' These limits are filled through CSng into Integer fields, so a stored fraction is rounded to
    ''' even: 12.5 becomes 12 and 13.5 becomes 14.
    ''' </summary>
    Public KionLLimit1 As Integer           '最低気温最低（第一）
    Public KionHLimit1 As Integer           '最高気温最高（第二）

    Public KionLLimit2 As Integer           '最低気温最低（第三）(第三の数値は第一の数値より高くする)
    Public KionHLimit2 As Integer           '最高気温最高（第四）(第四の数値は第二の数値より高くする)
    Public KionLLimit3 As Integer           '最低気温最低（第五）
    Public KionHLimit3 As Integer           '最高気温最高（第六）
    Public KionLLimit4 As Integer           '最低気温最低（第七）
    Public KionHLimit4 As Integer           '最高気温最高（第八）

    'False:一回クリック True:長短押し 天気アイコンを入力する際クリックに対するイベント    
    Public MarkClick As Boolean

    Public TRZRBoardUpdateSw As Boolean       'tBoard更新用Flag
    ''' <summary>
    ''' Holds exactly ten entries after registrySub, one title per board index 0 to 9.
    ''' </summary>
    Public TRZRBoardTitle() As String                   'tBoardのタイトル

    ''' <summary>
    ''' registrySub resets values of 10 or more to 0, matching the ten entries of TRZRBoardTitle.
    ''' </summary>
    Public curTBoardIdx As Integer

    Public BulletFlag As Integer             '本文フォント箇条書きFlag

    Public strComment As String      '文字列のコメント部分を保持
    Public strButton As Integer      'コメントされている場合は[True]文字列の前半部分を保持     

    Public favoriteXmlFile As String    'お気に入りXMLﾌｧｲﾙのパスをここに格納

    Public MyPhraseOrder As Integer
    Public MyPhraseLastPath As String       'MyPhraseのパスをここに格納
    Public MyPhraseInterval As Integer
    Public MyPhraseFont As Integer
    Public MyPhraseFade As Boolean
    Public MyPhraseTitle As Boolean
    Public MyPhrasePos As Boolean
    Public MyPhraseGrid As Boolean

    Public MyPhraseAutoSlide As Boolean
    Public fontName6 As String
    Public fontSize6 As Integer
    Public MyPhraseSlideInterval As Integer
    Public MyPhraseOriginal As New RichTextBox      'My Phrase原本　XMLテキストボックス用を保持

    Public MarkTitleTbl() As String     'My WordのTABLE　NAME読込み用
    Public MarkPathTbl() As String     'My WordのTABLE　PATH読込み用
    Public MarkCtr As Integer       '「topic」の回数を計測
    Public MyPhraseCurPos As Integer
    Public MyPhraseCtr As Integer
    Public MyPhraseLinkPath As String       'MyPhraseのパスをここに格納

    Public wordXmlFile As String    'My Phrase XMLﾌｧｲﾙのパスをここに格納

    Public PhotoKeywordXmlFile As String    '写真キーワードXMLﾌｧｲﾙのパスをここに格納
    Public xmlPhotoKeywordDoc As XmlDocument       '写真キーワードXML関数使用宣言
    Public xmlPhotoKeywordRoot As XmlElement



    Public RTBwork1 As New RichTextBox

    Public FontFColor As System.Drawing.Color      '本文フォント色
    Public IMEmihenkan As Boolean

    ''' <summary>
    ''' Result of HonbunDisplaySub1. It is 0 when Body1 matched its buffer on the first try, 1 when
    ''' it matched after retries, and 2 when the lengths still differed after ten tries. MainDispSub
    ''' reacts to 1 and 2.
    ''' </summary>
    Public HonbunAbortFlag As Integer        '本文表示流失フラグ
    ''' <summary>
    ''' Number of load attempts made by HonbunDisplaySub1, at most 10.
    ''' </summary>
    Public HonbunAbortCtr As Integer        '本文表示流失時、リトライ回数
    Public IconImageFolder As String    'アイコン画像ファイルのパスをここに格納　予定
    Public IconImageXmlFile As String   'アイコン画像XMLｲﾒｰｼﾞｸﾌｧｲﾙのパスをここに格納
    Public FaceXmlFile As String        '表情XMLｲﾒｰｼﾞｸﾌｧｲﾙのパスをここに格納        

    Public ListVisibleFlag As Boolean   '1ページ目レイアウト格納（日記リスト可視）"
    Public MyPhraseVisibleFlag As Boolean   '2ページ目レイアウト格納（ワード可視）"
    Public PFrameVisibleFlag As Boolean '3ページ目レイアウト格納（フレーム画像可視）
    Public TzBoardVisibleFlag As Boolean    '4ページ目レイアウト格納（エリア可視）"
    Public KinenVisibleFlag As Boolean   '5ページ目記念写真可視スイッチ保管"

    ''' <summary>
    ''' Eight pages, matching the eight RtfBuffer entries and the eight pageOrder entries.
    ''' </summary>
    Public ReadOnly TabControl1PageMax As Integer = 8

#Region "フォームレイアウト"
    ''' <summary>
    ''' Widths of the right-hand panes of the two split containers. registrySub defaults each to the
    ''' container width minus its splitter distance.
    ''' </summary>
    Public SpDisRightWidth1 As Integer
    Public SpDisRightWidth2 As Integer
#End Region


    ''' <summary>
    ''' Buffer and Body1 text lengths captured after the load loop. MainDispSub shows them in its
    ''' warning when HonbunAbortFlag is 2.
    ''' </summary>
    Private MotoLength As Integer                   '本文表示流す前の表示長さ
    Private SakiLength As Integer                   '本文表示流した後の表示長さ
    ''' <summary>
    ''' Copy of HonbunAbortCtr, handed to the caution dialog when HonbunAbortFlag is 1.
    ''' </summary>
    Private RetryCtr As Integer                       'リトライ回数保管

#Region "フォームエデイゴガス"

    ''' <summary>
    ''' Both flags are set together by SaveFlagSetSub. PageUpdateSub copies the editors into the
    ''' buffers only while textUpdateFlag2 is True.
    ''' </summary>
    Public textUpdateFlag1 As Boolean = False
    Public textUpdateFlag2 As Boolean = False

    ''' <summary>
    ''' HonbunDisplaySub1 sets this to True for its whole run and back to False at its end.
    ''' </summary>
    Public TextEventIgnore As Boolean = False
#End Region

    ''' <summary>
    ''' Loads every setting with GetSetting, which reads string values under the per-user VB and VBA
    ''' Program Settings key and returns the given default when a value is missing. The strings are
    ''' converted implicitly to each field's type, so a stored value that cannot convert, such as
    ''' letters in a numeric field, throws. Two defaults are taken from Form1's split containers, so
    ''' they reflect Form1's layout at the moment this runs.
    ''' </summary>
    Public Sub registrySub()

        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH", rootDrive + "Diary_Folder\")
        ' The newer key is tried first, and the older TRZR_MyPlan key is read only when it yields
        ' an empty string. The empty default leaves MyPlanPath empty when neither key exists.
        MyPlanPath = GetSetting("TRZR_MyPlan.NX", "Startup", "rootPath", "")
        If MyPlanPath = "" Then
            MyPlanPath = GetSetting("TRZR_MyPlan", "startUp", "rootPath", "")
        End If

        ' The string default converts implicitly to the Byte field; a stored value above 255 would
        ' overflow.
        kidoHizukeSw = GetSetting("TorbeRa.NP", "StartUp", "kidoHizukeSw", "0")
        IMEStatus = GetSetting("TorbeRa.NP", "StartUp", "IMEStatus", "0")
        midashiSw = GetSetting("TorbeRa.NP", "StartUp", "midashiSw", "0")
        cryptSw = CByte(GetSetting("TorbeRa.NP", "StartUp", "cryptSw", "0"))
        spaceBeforePx = GetSetting("TorbeRa.NP", "StartUp", "spaceBeforePx", "0")
        spaceAfterPx = GetSetting("TorbeRa.NP", "StartUp", "spaceAfterPx", "0")
        lineSpacing = GetSetting("TorbeRa.NP", "StartUp", "lineSpacing", "3")

        ' CStr(False) stores the default as "False", which converts back to the Boolean field.
        ' Stored "True" or "False" strings round-trip the same way.
        TopicsFlag = GetSetting("TorbeRa.NP", "StartUp", "TopicsFlag", CStr(False))
        TextOnlyFlag = GetSetting("TorbeRa.NP", "StartUp", "TextOnlyFlag", CStr(False))
        OnePointAdviceIcon = GetSetting("TorbeRa.NP", "StartUp", "OnePointAdviceIcon", CStr(False))
        TabStopFlag = GetSetting("TorbeRa.NP", "StartUp", "TabStopFlag", CStr(False))
        rokuyoFlag = GetSetting("TorbeRa.NP", "design", "rokuyoFlag", "1")
        fldCheck1 = GetSetting("TorbeRa.NP", "StartUp", "fldCheck1", "0")
        WeatherFlag = GetSetting("TorbeRa.NP", "StartUp", "WeatherFlag", CStr(False))
        TabSpan = GetSetting("TorbeRa.NP", "StartUp", "TabSpan", "0")
        TabKigo = GetSetting("TorbeRa.NP", "StartUp", "TabKigo", CStr(True))
        CalendarMon = GetSetting("TorbeRa.NP", "StartUp", "CalendarMon", CStr(False))
        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        ClipBoardClear = GetSetting("TorbeRa.NP", "StartUp", "ClipBoardClear", "True")
        ScheduleSoft = GetSetting("TorbeRa.NP", "StartUp", "ScheduleSoft", "0")
        fontName1 = GetSetting("TorbeRa.NP", "StartUp", "fontName1", "ＭＳ Ｐゴシック")
        ' CInt rounds the stored size before it reaches the Single field, so a fractional size
        ' such as 10.5 becomes 10.
        fontSize1 = CInt(GetSetting("TorbeRa.NP", "StartUp", "fontSize1", "10"))
        CmtFontSize = GetSetting("TorbeRa.NP", "StartUp", "CmtFontSize", "10")
        DayYearFlag3 = GetSetting("TorbeRa.NP", "StartUp", "DayYearFlag3", "0")
        DispPage3 = GetSetting("TorbeRa.NP", "StartUp", "DispPage3", "0")

        intNisu3 = GetSetting("TorbeRa.NP", "StartUp", "intNisu3", "7")
        intNensu3 = GetSetting("TorbeRa.NP", "StartUp", "intNensu3", "3")
        ' Only the value 5 is remapped, to 4; every other stored value, including ones above 5, is
        ' kept.
        ListCond3 = CShort(GetSetting("TorbeRa.NP", "StartUp", "ListCond3", "0"))     'タブ制御２で　[検索５]　が含まれなくなったための処置
        If ListCond3 = 5 Then
            ListCond3 = 4
        End If
        fontName3 = GetSetting("TorbeRa.NP", "StartUp", "fontName3", "MS UI Gothic")
        fontSize3 = CInt(GetSetting("TorbeRa.NP", "StartUp", "fontSize3", "10"))
        ' The string "0" converts to FontStyle.Regular.
        fontStyle3 = GetSetting("TorbeRa.NP", "StartUp", "fontStyle3", "0")
        posiFlag3 = GetSetting("TorbeRa.NP", "StartUp", "posiFlag3", "0")
        iwaiDispSw = GetSetting("TorbeRa.NP", "StartUp", "iwaiDispSw", "0")
        kinenDispSw = GetSetting("TorbeRa.NP", "StartUp", "kinenDispSw", "0")

        intNisuS4 = GetSetting("TorbeRa.NP", "StartUp", "intNisuS4", "-1")
        intNisuE4 = GetSetting("TorbeRa.NP", "StartUp", "intNisuE4", "7")
        posiFlag4 = GetSetting("TorbeRa.NP", "StartUp", "posiFlag4", "0")
        KanryoFlag4 = GetSetting("TorbeRa.NP", "StartUp", "KanryoFlag4", "0")
        NoDataFlag4 = GetSetting("TorbeRa.NP", "StartUp", "NoDataFlag4", "0")
        autoSaveSw = GetSetting("TorbeRa.NP", "StartUp", "autoSaveSw", "0")
        autoSaveInterval = GetSetting("TorbeRa.NP", "StartUp", "autoSaveInterval", "3")
        KinenbiPlace = GetSetting("TorbeRa.NP", "StartUp", "KinenbiPlace", CStr(False))

        fontName5 = GetSetting("TorbeRa.NP", "StartUp", "fontName5", "Meiryo UI")
        fontSize5 = GetSetting("TorbeRa.NP", "StartUp", "fontSize5", "14")
        fontStyle5 = GetSetting("TorbeRa.NP", "StartUp", "fontStyle5", 0)
        ' FromWin32 reads the integer as a Win32 COLORREF, whose low byte is red and high byte
        ' blue, so "&H0000FF" gives red and "&HFF0000" gives blue. The &H string converts
        ' implicitly to the Integer it needs.
        fontColor5 = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "StartUp", "fontColor5", "&H000000"))

        loginFlag = GetSetting("TorbeRa.NP", "login", "loginFlag", "0")
        passWord = GetSetting("TorbeRa.NP", "login", "password", "")
        OrnerCode = GetSetting("TorbeRa.NP", "login", "OrnerCode", "")
        DetailHint = GetSetting("TorbeRa.NP", "login", "DetailHint", CStr(False))

        bgmFlag = GetSetting("TorbeRa.NP", "bgm", "bgmFlag", "0")
        bgmIniStart = GetSetting("TorbeRa.NP", "bgm", "bgmIniStart", "1")
        bgmRandom = GetSetting("TorbeRa.NP", "bgm", "bgmRandom", "0")
        bgmLoopFlag = GetSetting("TorbeRa.NP", "bgm", "bgmLoopFlag", "0")
        bgmRestart = GetSetting("TorbeRa.NP", "bgm", "bgmRestart", "True")
        ' The bgm settings are slash-separated lists whose defaults split into five entries each;
        ' "////" gives five empty strings. The loop below reads indexes 0 to 4, so each stored
        ' list needs at least five entries.
        bgmYesNo = Split(GetSetting("TorbeRa.NP", "bgm", "bgmYesNo", "0/0/0/0/0"), "/")
        bgmFileName = Split(GetSetting("TorbeRa.NP", "bgm", "bgmFileName", "////"), "/")
        bgmLoop = Split(GetSetting("TorbeRa.NP", "bgm", "bgmLoop", "0/0/0/0/0"), "/")
        Dim lp As Integer = 0
        For lp = 0 To 4
            ' A slot with a file name but a loop flag of "0" gets "1", so after this loop no
            ' configured track has a zero flag. The And evaluates both sides.
            If bgmFileName(lp) <> "" And bgmLoop(lp) = "0" Then
                bgmLoop(lp) = "1"
            End If
        Next

        ' In dark mode these three colors are not read here and keep whatever they held before
        ' registrySub.
        If DarkMode = False Then
            MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))
            SheetBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "SheetBgColor", "&HFFFFFF"))
            GridColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "GridColor", "&HCCCCCC"))
        End If
        fontName4 = GetSetting("TorbeRa.NP", "design", "fontName4", "ＭＳ ゴシック")
        fontSize4 = GetSetting("TorbeRa.NP", "design", "fontSize4", "20")
        ' The default 7 is Bold (1) plus Italic (2) plus Underline (4). MidashiDisplaySub masks it
        ' down to Bold and Italic for the weekday and rokuyo labels.
        fontStyle4 = GetSetting("TorbeRa.NP", "design", "fontStyle4", 7)
        fontColor4 = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "fontColor4", "&HFFFFFF"))
        fileLinkPlace = GetSetting("TorbeRa.NP", "fileLink", "LinkPlace", "False")

        ' The defaults "2" to "8" are the page numbers of the pages each entry names.
        mTabName(0) = GetSetting("TorbeRa.NP", "StartUp", "tabName0", "2")
        mTabName(1) = GetSetting("TorbeRa.NP", "StartUp", "tabName1", "3")
        mTabName(2) = GetSetting("TorbeRa.NP", "StartUp", "tabName2", "4")
        mTabName(3) = GetSetting("TorbeRa.NP", "StartUp", "tabName3", "5")
        mTabName(4) = GetSetting("TorbeRa.NP", "StartUp", "tabName4", "6")
        mTabName(5) = GetSetting("TorbeRa.NP", "StartUp", "tabName5", "7")
        mTabName(6) = GetSetting("TorbeRa.NP", "StartUp", "tabName6", "8")

        currTab2 = GetSetting("TorbeRa.NP", "StartUp", "currTab2", "0")
        tab2Mark = GetSetting("TorbeRa.NP", "StartUp", "tab2Mark", "0")
        tab2Position = GetSetting("TorbeRa.NP", "StartUp", "tab2Position", "0")
        tab2PageSu = GetSetting("TorbeRa.NP", "StartUp", "tab2PageSu", CStr(5))
        pageOrder = GetSetting("TorbeRa.NP", "StartUp", "pageOrder", "1,2,3,4,5,6,7,8").Split(","c)
        Bullet9Flag = GetSetting("TorbeRa.NP", "StartUp", "Bullet9Flag", "0,0,0,0,0,0,0,0").Split(","c)

        CurTab2 = GetSetting("TorbeRa.NP", "form1", "curTab2", "DiaryListPage")
        tab3Position = GetSetting("TorbeRa.NP", "form1", "tab3Position", "0")
        curTab3 = GetSetting("TorbeRa.NP", "form1", "curTab3", "TabPage_PFrame")
        tab1Position = GetSetting("TorbeRa.NP", "form1", "tab1Position", "0")
        tab4Position = GetSetting("TorbeRa.NP", "form1", "tab4Position", "0")

        pfDesign = GetSetting("TorbeRa.NP", "PhotoFrame", "pfDesign", CStr(3))
        pfColor2 = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "PhotoFrame", "pfColor2", CStr(14737632)))
        pfSlideInterval = GetSetting("TorbeRa.NP", "PhotoFrame", "pfSlideInterval", "30")
        ' Intervals below 10 are raised to 10, so a stored 5 becomes 10 while 30 stays 30.
        If pfSlideInterval < 10 Then
            pfSlideInterval = 10
        End If
        pfSlideAutoStart = GetSetting("TorbeRa.NP", "PhotoFrame", "pfSlideAutoStart", "0")
        pfFadeinFlag = CShort(GetSetting("TorbeRa.NP", "PhotoFrame", "pfFadeinFlag", "1"))
        PfLeftMoveSw = GetSetting("TorbeRa.NP", "PhotoFrame", "PfLeftMove", CStr(0))
        memoStartUp = GetSetting("TorbeRa.NP", "memo", "memoStartUp", CStr(0))



        healthDrug = Split(GetSetting("TorbeRa.NP", "health", "healthDrug", "////"), "/")
        healthCondition = Split(GetSetting("TorbeRa.NP", "health", "healthCondition", "/////"), "/")
        Dim tmp() As String
        ' Each health name setting holds "name/comment". The default "/" splits into two empty
        ' strings, and tmp(1) needs the stored value to contain at least one slash.
        tmp = Split(GetSetting("TorbeRa.NP", "health", "healthName1", "/"), "/")
        healthDataName(0) = tmp(0)
        healthDataComment(0) = tmp(1)
        tmp = Split(GetSetting("TorbeRa.NP", "health", "healthName2", "/"), "/")
        healthDataName(1) = tmp(0)
        healthDataComment(1) = tmp(1)
        tmp = Split(GetSetting("TorbeRa.NP", "health", "healthName3", "/"), "/")
        healthDataName(2) = tmp(0)
        healthDataComment(2) = tmp(1)

        birthDay = GetSetting("TorbeRa.NP", "startUp", "birthDay", Format(Today, "yyyy/MM/dd"))
        nenreiDispSw = GetSetting("TorbeRa.NP", "startUp", "nenreiDispSw", "0")

        KionTani = GetSetting("TorbeRa.NP", "splWeather", "KionTani", "0")

        ' The stored value needs eight slash-separated entries in the order low 1, high 1, low 2,
        ' high 2 and so on, matching the assignments below.
        tmp = Split(GetSetting("TorbeRa.NP", "splWeather", "KionLHLimit", "-30/50/-30/50/-30/50/-30/50"), "/")
        KionLLimit1 = CSng(tmp(0))
        KionHLimit1 = CSng(tmp(1))
        KionLLimit2 = CSng(tmp(2))
        KionHLimit2 = CSng(tmp(3))
        KionLLimit3 = CSng(tmp(4))
        KionHLimit3 = CSng(tmp(5))
        KionLLimit4 = CSng(tmp(6))
        KionHLimit4 = CSng(tmp(7))
        MarkClick = GetSetting("TorbeRa.NP", "splWeather", "MarkClick", "False")

        ' Splitting the empty default yields a one-element array holding an empty string, not an
        ' empty array.
        ToolbarArray = Split(GetSetting("TorbeRa.NP", "startUp", "ToolbarArray", ""), "/")
        GridFlag = GetSetting("TorbeRa.NP", "StartUp", "GridFlag", CStr(1))

        ' ReDim Preserve fixes the array at ten entries. A shorter stored list is padded with
        ' Nothing, so "a,b" leaves entries 2 to 9 empty, and a longer list is cut to its first
        ' ten.
        TRZRBoardTitle = GetSetting("TorbeRa.NP", "form1", "TRZRBoardTitle", "1,2,3,4,5,6,7,8,9,10").Split(","c)
        ReDim Preserve TRZRBoardTitle(9)

        curTBoardIdx = GetSetting("TorbeRa.NP", "form1", "curTBoardIdx", CStr(0))
        If curTBoardIdx >= 10 Then          'エラーの恐れのある異常数値のリセット
            curTBoardIdx = 0
        End If


        BulletFlag = GetSetting("TorbeRa.NP", "StartUp", "BulletFlag", "0")

        MyPhraseOrder = GetSetting("TorbeRa.NP", "MyPhrase", "Order", CStr(0))
        MyPhraseLastPath = GetSetting("TorbeRa.NP", "MyPhrase", "LastPath", "")
        MyPhraseInterval = GetSetting("TorbeRa.NP", "MyPhrase", "Interval", CStr(0))
        ' Intervals above 5 are reset to 0.
        If MyPhraseInterval > 5 Then
            MyPhraseInterval = 0
        End If

        MyPhraseFont = GetSetting("TorbeRa.NP", "MyPhrase", "Font", CStr(0))
        MyPhraseFade = GetSetting("TorbeRa.NP", "MyPhrase", "Fade", CStr(True))
        MyPhraseTitle = GetSetting("TorbeRa.NP", "MyPhrase", "Title", CStr(True))
        MyPhrasePos = GetSetting("TorbeRa.NP", "MyPhrase", "Position", CStr(True))
        MyPhraseGrid = GetSetting("TorbeRa.NP", "MyPhrase", "Grid", CStr(True))

        MyPhraseAutoSlide = GetSetting("TorbeRa.NP", "MyPhrase", "AutoSlide", CStr(False))

        fontName6 = GetSetting("TorbeRa.NP", "MyPhrase", "fontName6", "メイリオ")
        fontSize6 = GetSetting("TorbeRa.NP", "MyPhrase", "fontSize6", "10")              'デフォルト１０ポイント
        ' Fade or position mode turns the grid off, whatever the stored Grid value.
        If MyPhraseFade = True OrElse MyPhrasePos = True Then
            MyPhraseGrid = False
        End If
        FontFColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "StartUp", "FontFColor", "&H000000"))

#Region "フォームレイアウト"
        ListVisibleFlag = GetSetting("TorbeRa.NP", "design", "ListVisibleFlag", "True")      '1ページ目レイアウト格納（日記リスト可視）
        MyPhraseVisibleFlag = GetSetting("TorbeRa.NP", "design", "MyPhraseVisibleFlag", "True")    '2ページ目レイアウト格納（ワード可視）
        PFrameVisibleFlag = GetSetting("TorbeRa.NP", "design", "PFrameVisibleFlag", "True")     '3ページ目レイアウト格納（フレーム画像可視）
        TzBoardVisibleFlag = GetSetting("TorbeRa.NP", "design", "TzBoardVisibleFlag", "True")   '4ページ目レイアウト格納（エリア可視）
        KinenVisibleFlag = GetSetting("TorbeRa.NP", "design", "KinenVisibleFlag", "True")    '5ページ目記念写真可視スイッチ保管         
        ' The default is the current width of the right pane, container width minus splitter
        ' distance, taken from Form1 when registrySub runs.
        SpDisRightWidth1 = GetSetting("TorbeRa.NP", "design", "SpDisRightWidth1", Form1.SplitContainer1.Width - Form1.SplitContainer1.SplitterDistance)
        SpDisRightWidth2 = GetSetting("TorbeRa.NP", "design", "SpDisRightWidth2", Form1.SplitContainer2.Width - Form1.SplitContainer2.SplitterDistance)

#End Region

        Dim regKey As Microsoft.Win32.RegistryKey
        ' Opens, writable, the same StartUp key that GetSetting reads, to convert a legacy
        ' MyPhraseFlag value: "0" means visible and any other string means hidden. The value is
        ' then deleted with throwOnMissingValue False, so the conversion happens at most once and
        ' overrides the MyPhraseVisibleFlag read above.
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\TorbeRa.NP\StartUp", True)
        If regKey IsNot Nothing Then
            Dim msg As String
            msg = CType(regKey.GetValue("MyPhraseFlag", Nothing), String)
            If msg IsNot Nothing Then
                MyPhraseVisibleFlag = IIf(msg = "0", True, False)
                regKey.DeleteValue("MyPhraseFlag", False)
            End If
            regKey.Close()
        End If


    End Sub

#Region "Form1のデターインストレーション"
    ''' <summary>
    ''' Derives four shades from the given main color through BaseColorComp and stores them in the
    ''' module color fields. Form1DesignSub and PhotoFrameDesignSub read those fields, so this must
    ''' run first. The ByRef parameter shadows the module's MainBgColor and is only read.
    ''' </summary>
    Public Sub BaseColorCompAndRenderSub(ByRef MainBgColor As System.Drawing.Color)
        Dim NewBaseColor As New TRZR_ClassLibrary.BaseColorComp(MainBgColor, "render")
        BaseColor = NewBaseColor.BaseColorPro
        BaseMiddleColor = NewBaseColor.BaseMiddleColorPro
        BaseMiddleColor2 = NewBaseColor.BaseMiddleColor2Pro
        BaseLightColor = NewBaseColor.BaseLightColorPro

    End Sub
    ''' <summary>
    ''' Applies the derived shades to Form1. Containers and tab pages get BaseLightColor, the text
    ''' editors get SheetBgColor, and calendar parts get BaseMiddleColor in dark mode or white
    ''' otherwise.
    ''' </summary>
    Public Sub Form1DesignSub()
        Form1.BackColor = BaseLightColor
        Form1.SplitContainer1.BackColor = BaseLightColor
        Form1.SplitContainer2.BackColor = BaseLightColor
        Form1.StatusStrip1.BackColor = BaseLightColor

        Form1.Topics1.BackColor = SheetBgColor
        Form1.Body1.BackColor = SheetBgColor
        Form1.TZBoardRTB.BackColor = SheetBgColor
        Form1.RichTextBox1.BackColor = SheetBgColor
        Form1.RichTextBox2.BackColor = SheetBgColor

        ' IIf returns Object, which is converted back to Color on assignment.
        Form1.Calendar1.GridColor = IIf(DarkMode, BaseMiddleColor, Color.White)
        Form1.CalendarBase1.BackColor = IIf(DarkMode, BaseMiddleColor, Color.White)

        Form1.Calendar1.BackgroundColor = IIf(DarkMode, BaseMiddleColor, Color.White)
        Form1.NumericUpDown2.BackColor = IIf(DarkMode, BaseMiddleColor, Color.White)
        Form1.NumericUpDown3.BackColor = IIf(DarkMode, BaseMiddleColor, Color.White)

        ' Row 0 is styled as the header. The loop below recolors rows 1 to 6 and columns 0 to 6,
        ' so Calendar1 needs at least seven rows and seven columns.
        Form1.Calendar1.Rows(0).DefaultCellStyle.BackColor = BaseMiddleColor2
        Form1.Calendar1.Rows(0).DefaultCellStyle.ForeColor = Color.White

        For i As Integer = 1 To 6
            For j As Integer = 0 To 6
                Form1.Calendar1.Rows(i).Cells(j).Style.BackColor = IIf(DarkMode, BaseMiddleColor, Color.White)
            Next
        Next

        Form1.TabPage20.BackColor = BaseLightColor
        Form1.TabPage21.BackColor = BaseLightColor
        Form1.TabPage22.BackColor = BaseLightColor
        Form1.TabPage23.BackColor = BaseLightColor
        Form1.TabPage24.BackColor = BaseLightColor
        Form1.TabPage25.BackColor = BaseLightColor
        Form1.TabPage26.BackColor = BaseLightColor
        Form1.TabPage27.BackColor = BaseLightColor
        Form1.DiaryListPage.BackColor = BaseLightColor
        Form1.MyPhrasePage.BackColor = BaseLightColor
        Form1.TabPage_Memorial.BackColor = BaseLightColor

        ' Every page of TabControl4 is covered, whatever its count.
        For i = 0 To Form1.TabControl4.TabPages.Count - 1
            Form1.TabControl4.TabPages(i).BackColor = BaseLightColor
        Next

    End Sub
#End Region

    ''' <summary>
    ''' Design 1 uses the user color pfColor2, and designs 2 and 3 use the derived light shade. Any
    ''' other value leaves the page's back color as it was.
    ''' </summary>
    Public Sub PhotoFrameDesignSub()
        Select Case pfDesign
            Case 1
                Form1.TabPage_PFrame.BackColor = pfColor2
            Case 2
                Form1.TabPage_PFrame.BackColor = BaseLightColor
            Case 3
                Form1.TabPage_PFrame.BackColor = BaseLightColor
        End Select
        Form1.Panel6.BackColor = BaseLightColor
        Form1.Panel6.BorderStyle = BorderStyle.None
    End Sub

    Public Sub PageUpdateSub()

        ' Runs only when edits are pending. The visible body goes into the buffer of the current
        ' page; for example, currTab2 = 2 with pageOrder(2) = "3" writes RtfBuffer(2). Topics are
        ' copied only from tab position 0. Both copies are then recolored for saving, and the flag
        ' is cleared so a second call copies nothing.
        If textUpdateFlag2 = True Then        '２００７・１・７　Ver.１１．１B　更新の無い頁で無駄な更新を行わない処理
            ' 頁状態に変化があった場合のRichTextBox処理"

            RtfBuffer(CInt(pageOrder(currTab2)) - 1).Rtf = Form1.Body1.Rtf
            If currTab2 = 0 Then
                RtfTopics.Rtf = Form1.Topics1.Rtf
            End If
            ' HonbunDisplaySub1 recolors the buffers for dark mode before display, so the stored
            ' copies are turned back here before TextDataWriteSub saves them.
            DarkMode_RichTextBox_BackToOriginal_Sub(RtfTopics)
            DarkMode_RichTextBox_BackToOriginal_Sub(RtfBuffer(CInt(pageOrder(currTab2)) - 1))
            textUpdateFlag2 = False
        End If

    End Sub
    ''' <summary>
    ''' Acts only in dark mode. An empty box gets black as both selection and fore color. When
    ''' SelectionColor over the whole text is not Empty, the text has a single color and all of it
    ''' becomes black, whatever that color was. Mixed text is walked one character at a time, with
    ''' one Select per character, and only white characters turn black. The selection is collapsed
    ''' to the start afterwards.
    ''' </summary>
    Public Sub DarkMode_RichTextBox_BackToOriginal_Sub(RTB As RichTextBox)
        If DarkMode = True Then
            RTB.SelectAll()
            If RTB.TextLength = 0 Then
                RTB.SelectionColor = Color.Black
                RTB.ForeColor = Color.Black
            ElseIf RTB.SelectionColor <> Color.Empty Then
                RTB.SelectionColor = Color.Black
            Else
                For i As Integer = 0 To RTB.TextLength - 1
                    RTB.Select(i, 1)
                    If RTB.SelectionColor = Color.White Then
                        RTB.SelectionColor = Color.Black
                    End If
                Next
            End If
            RTB.Select(0, 0)
        End If
    End Sub


    '２００７・１・７　Ver.１１．１Bより処理順序を変えて比較を容易にする
    Public Sub FileUpdateSub()
        ' The buffers are synced first so the writes below see current text. Each of the three
        ' writes has its own Try, so a failure in one is reported and the others still run. The
        ' save flags are cleared afterwards even when a write failed.
        PageUpdateSub()
        Form1.ssLabel6.Text = ""
        Cursor.Current = Cursors.WaitCursor
        Try
            TextDataWriteSub()
        Catch ex As Exception
            MsgBox("本文の保存が失敗しました。" & vbCrLf & "エラー番号：" & Err.Number & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try

        Try
            ImageDataWriteSub()
        Catch ex As Exception
            MsgBox("記念写真の保存が失敗しました。" & vbCrLf & "エラー番号：" & Err.Number & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try

        Try
            fileLinkDataWriteSub()
        Catch ex As Exception
            MsgBox("外部リンク先の保存が失敗しました。" & vbCrLf & "エラー番号：" & Err.Number & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try
        SaveFlagSetSub(False)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the day's file from scratch. The existing rtf and dat files are deleted, then one
    ''' RichTextBox is assembled from "Topics:" plus the topics, page buffer 0 without a marker, and
    ''' each non-empty buffer i from 1 to 7 after a "=====###%%%i" line. A marker-8 section holds
    ''' the tab count and a marker-9 section holds the seven tab names, and diarySave writes the
    ''' result. Empty days lose their files, and a month folder left without files is removed.
    ''' </summary>
    Public Sub TextDataWriteSub()
        Dim workRTB As New RichTextBox
        Dim TopicsRTB As New RichTextBox
        Dim strYearAndMonth As String = TRZR_Path & CurDate.ToString("yyyyMM") & "\"

        ' Both folders are created before the deletes below, because File.Delete throws when the
        ' folder is missing but does nothing when only the file is missing.
        If Not Directory.Exists(TRZR_Path) Then        '空日データの場合保存フォルダが存在していないことも・・・
            Directory.CreateDirectory(TRZR_Path)
        End If
        If Not Directory.Exists(strYearAndMonth) Then
            Directory.CreateDirectory(strYearAndMonth)
        End If

        rtfFile = strYearAndMonth & CurDate.ToString("yyyyMMdd") & ".rtf"        '年月日.datにより作成
        datFile = strYearAndMonth & CurDate.ToString("yyyyMMdd") & ".dat"
        Call System.IO.File.Delete(rtfFile)                                   'rtfﾌｧｲﾙを削除する()
        Call System.IO.File.Delete(datFile)                                   'datﾌｧｲﾙを削除する()

        ' Topics are flattened into one line on a copy, leaving RtfTopics itself unchanged.
        TopicsRTB.Rtf = RtfTopics.Rtf
        LfAndTabDeleteSub(TopicsRTB)
        If TopicsRTB.Text <> "" Then
            workRTB.AppendText("Topics:")
            ' Each section is inserted as RTF at the end through SelectedRtf, which keeps its
            ' formatting, whereas AppendText adds plain text.
            workRTB.SelectionStart = workRTB.TextLength
            workRTB.SelectionLength = 0
            workRTB.SelectedRtf = TopicsRTB.Rtf
        End If

        If RtfBuffer(0).Text <> "" Then
            workRTB.SelectionStart = workRTB.TextLength
            workRTB.SelectionLength = 0
            workRTB.SelectedRtf = RtfBuffer(0).Rtf
        End If
        '' pageOrder()に応じた頁並び順を作る 
        Dim seqNo(7) As Integer
        ' seqNo is the inverse of pageOrder: seqNo(page - 1) = tab position + 1. For pageOrder
        ' "1,3,2,4,5,6,7,8", seqNo(1) = 3 and seqNo(2) = 2, so page 2 is shown on the third tab.
        For j As Integer = 0 To 7
            seqNo(CInt(pageOrder(j)) - 1) = j + 1
        Next
        ' Markers use the buffer index, not the tab position, so a page keeps its marker number
        ' when tabs are reordered; empty buffers get no marker.
        For i As Integer = 1 To 7
            If RtfBuffer(i).Text <> "" Then
                workRTB.AppendText("=====###%%%" & i & vbLf)
                workRTB.SelectionStart = workRTB.TextLength
                workRTB.SelectionLength = 0
                workRTB.SelectedRtf = RtfBuffer(i).Rtf
            End If
        Next

        workRTB.SelectionStart = Len(workRTB.Text)
        workRTB.SelectionLength = 0

        ' The tab count written after this marker is TabControl1.TabCount at save time.
        workRTB.SelectedText = "=====###%%%8" & vbCrLf        '少なくとも意図しない位置に入り込まないよう頭に８を付ける
        workRTB.SelectionStart = Len(workRTB.Text)
        workRTB.SelectionLength = 0
        workRTB.SelectedText = Form1.TabControl1.TabCount & vbCrLf

        ' The marker-8 section was just added, so Text is not empty here and the file is written
        ' every time; empty days are removed by the check further down.
        If workRTB.Text <> "" Then
            Dim strno9ForDat As String = ""
            For i As Integer = 0 To 6
                If strno9ForDat <> "" Then
                    strno9ForDat = strno9ForDat & ","
                End If
                ' Builds the comma list of names for pages 2 to 8: page i + 2 uses the text of the
                ' tab that shows it when that tab exists, else mTabName(i). With seqNo(1) = 3 and
                ' four tabs, page 2 takes TabPages(2).Text; with seqNo(1) = 6 and four tabs, it
                ' takes mTabName(0).
                If seqNo(i + 1) <= Form1.TabControl1.TabCount Then
                    strno9ForDat = strno9ForDat & Form1.TabControl1.TabPages(seqNo(i + 1) - 1).Text

                Else
                    strno9ForDat = strno9ForDat & mTabName(i)

                End If
            Next
            workRTB.SelectionStart = Len(workRTB.Text)
            workRTB.SelectionLength = 0
            workRTB.SelectedText = "=====###%%%9" & vbCrLf      '少なくとも意図しない位置に入り込まないよう頭に９を付ける
            workRTB.SelectionStart = Len(workRTB.Text)
            workRTB.SelectionLength = 0
            workRTB.SelectedText = strno9ForDat
            Dim diaryRW As New TRZR_ClassLibrary.DiaryReadWrite
            diaryRW.diarySave(workRTB, cryptSw, rtfFile, datFile)
        End If

        ' When the flattened topics and all eight buffers are empty, the files just written are
        ' deleted, so a day holding only markers leaves no file. Topics made only of line feeds
        ' and tabs count as empty, because TopicsRTB was flattened.
        If TopicsRTB.Text = "" And RtfBuffer(0).Text = "" And RtfBuffer(1).Text = "" And RtfBuffer(2).Text = "" And RtfBuffer(3).Text = "" And RtfBuffer(4).Text = "" And RtfBuffer(5).Text = "" And RtfBuffer(6).Text = "" And RtfBuffer(7).Text = "" Then
            File.Delete(rtfFile)
            File.Delete(datFile)
        End If

        ' The month folder is deleted recursively as soon as it holds no files directly, and the
        ' status bar reports it.
        Dim di As DirectoryInfo = New DirectoryInfo(strYearAndMonth)
        If di.GetFiles().Length = 0 Then
            Directory.Delete(strYearAndMonth, True)
            Form1.ssLabel6.Text = strYearAndMonth & "を削除しました"
        End If
    End Sub

    ''' <summary>
    ''' Removes characters by selecting each one and replacing it with empty text, which keeps the
    ''' formatting of the remaining text. After a removal the text shifts left, so the search
    ''' restarts at the same index. If a removal does not shorten the text, the control kept that
    ''' line feed; the loop stops there, and a box containing only line feeds is cleared.
    ''' </summary>
    Public Sub LfAndTabDeleteSub(ByRef RTBox As RichTextBox)  '　LfとTabを削除（主にtopics用）
        Dim i As Integer
        Dim startPos As Integer = 0
        Do
            i = RTBox.Text.IndexOf(vbLf, startPos)
            If i >= 0 Then
                Dim lenBefore As Integer = RTBox.TextLength
                RTBox.SelectionStart = i
                RTBox.SelectionLength = 1
                RTBox.SelectedText = ""
                If RTBox.TextLength = lenBefore Then    'Mono は最後の段落の改行を消さない
                    If RTBox.Text.Replace(vbLf, "") = "" Then RTBox.Clear()
                    Exit Do
                End If
            End If
            ' When i is -1, the While condition ends the loop before startPos is used again.
            startPos = i
        Loop While (i >= 0)
        startPos = 0
        Do
            i = RTBox.Text.IndexOf(vbTab, startPos)
            If i >= 0 Then
                RTBox.SelectionStart = i
                RTBox.SelectionLength = 1
                RTBox.SelectedText = ""
            End If
            startPos = i
        Loop While (i >= 0)
    End Sub


    ''' <summary>
    ''' With picUpdateFlag1 set, the photo and thumbnail folders for CurDate are created, and each
    ''' flagged photo is saved at full size plus as a thumbnail sized to its PictureBox. Files not
    ''' named in picFileName are then deleted. The comment file is rewritten when either flag is
    ''' set, and date folders left without files are removed in every case.
    ''' </summary>
    Private Sub ImageDataWriteSub()
        Dim dirDate As String = ImageFolder & CurDate.ToString("yyyyMMdd")
        Dim thumbsDate As String = ThumbsFolder & CurDate.ToString("yyyyMMdd")
        If picUpdateFlag1 = True Then

            If Not Directory.Exists(ImageFolder) Then        '空日データの場合保存フォルダが存在していないことも・・・
                Directory.CreateDirectory(ImageFolder)
            End If
            If Not Directory.Exists(ThumbsFolder) Then        '空日データの場合保存フォルダが存在していないことも・・・
                Directory.CreateDirectory(ThumbsFolder)
            End If
            If Not Directory.Exists(dirDate) Then
                Directory.CreateDirectory(dirDate)
            End If
            If Not Directory.Exists(thumbsDate) Then
                Directory.CreateDirectory(thumbsDate)
            End If

            For i As Integer = 0 To picKensu - 1
                If picUpdateFlag(i) = True Then
                    SavePictureSub(picImage(i), dirDate & "\" & picFileName(i))
                    ' The thumbnail takes the display rectangle size of the matching Form1.Image1
                    ' box. Using disposes it after saving, while picImage(i) is kept.
                    Using thumbImg As Image = picImage(i).GetThumbnailImage(Form1.Image1(i).DisplayRectangle.Width, Form1.Image1(i).DisplayRectangle.Height, Nothing, IntPtr.Zero)
                        SavePictureSub(thumbImg, thumbsDate & "\" & picFileName(i))
                    End Using
                End If
            Next
            Dim strFiles() As String
            Dim strFile As String
            strFiles = IO.Directory.GetFiles(dirDate)
            For Each strFile In strFiles
                ' Names are compared case-insensitively against picFileName, so "A.JPG" on disk
                ' matches "a.jpg" in the list; .txt files are left for the comment step below.
                If Path.GetExtension(strFile).ToLower <> ".txt" Then      'ｺﾒﾝﾄﾌ｡ｲﾙだけの場合も削除する

                    Dim sameFile As Boolean = False     'pic1[]と一致してるか 
                    For i As Integer = 0 To picKensu - 1
                        If picFileName(i) <> "" Then
                            If Path.GetFileName(strFile).ToLower = picFileName(i).ToLower Then
                                sameFile = True
                                Exit For                    'ループ終了 
                            End If
                        End If
                    Next
                    If sameFile = False Then
                        ' Setting the attributes to Normal removes a read-only flag that would
                        ' make File.Delete fail.
                        File.SetAttributes(strFile, System.IO.FileAttributes.Normal)
                        File.Delete(strFile)        '削除
                    End If
                End If
            Next

            strFiles = IO.Directory.GetFiles(thumbsDate)
            For Each strFile In strFiles
                Dim sameFile As Boolean = False     'pic1[]と一致してるか 
                For i As Integer = 0 To picKensu - 1
                    If picFileName(i) <> "" Then
                        If Path.GetFileName(strFile).ToLower = picFileName(i).ToLower Then
                            sameFile = True
                            Exit For                    'ループ終了 
                        End If
                    End If
                Next
                If sameFile = False Then        'サムネイルフォルダは自動作成のファイルなので.txtファイルは作られない 
                    File.SetAttributes(strFile, System.IO.FileAttributes.Normal)
                    File.Delete(strFile)        '削除
                End If
            Next
        End If

        If picUpdateFlag1 = True Or picUpdateFlag2 = True Then
            ' The comment file is deleted before being rewritten so keys of removed photos do not
            ' linger. It is an INI file written with WritePrivateProfileString, which returns 0 on
            ' failure.
            Dim curTxtFile As String = dirDate & "\" & CurDate.ToString("yyyyMMdd") & ".txt"
            If File.Exists(curTxtFile) Then
                File.SetAttributes(curTxtFile, System.IO.FileAttributes.Normal)
                File.Delete(curTxtFile)        '削除
            End If

            For i As Integer = 0 To picKensu - 1

                ' Tag holds the photo's comment. A Tag of Nothing also compares equal to "" under
                ' VB string comparison and is skipped.
                If Form1.Image1(i).Tag <> "" Then
                    If WritePrivateProfileString("記念写真コメント", picFileName(i), Form1.Image1(i).Tag, curTxtFile) = 0 Then
                        MsgBox("コメントの書き込みが失敗しました", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                    End If
                End If
            Next

            For i As Integer = 0 To picKensu - 1
                If picFileName(i) <> "" Then
                    ' Keys in the order section are two-digit positions, so index 3 is written as
                    ' "03" with the file name as its value.
                    If WritePrivateProfileString("並び順", i.ToString("00"), picFileName(i), curTxtFile) = 0 Then
                        MsgBox("並び順の書き込みが失敗しました", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                    End If
                End If
            Next

        End If


        ' Runs whether or not anything was saved, so a folder emptied earlier is removed on the
        ' next save.
        If Directory.Exists(dirDate) Then
            Dim di As DirectoryInfo = New DirectoryInfo(dirDate)
            If di.GetFiles().Length = 0 Then
                Directory.Delete(dirDate, True)
                Form1.ssLabel6.Text = dirDate & "を削除しました"
            End If
        End If

        If Directory.Exists(thumbsDate) Then
            Dim di As DirectoryInfo = New DirectoryInfo(thumbsDate)
            If di.GetFiles().Length = 0 Then
                Directory.Delete(thumbsDate, True)
                Form1.ssLabel6.Text = thumbsDate & "を削除しました"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the day's link file in Shift_JIS, one line per link label whose Tag is set: icon tag,
    ''' label text and label tag, separated by tabs. If none of the three labels has a target, the
    ''' file is deleted again so no empty file remains.
    ''' </summary>
    Private Sub fileLinkDataWriteSub()
        If boolLink = True Then
            If Not Directory.Exists(FileLinkFolder) Then        '空日データの場合保存フォルダが存在していないことも・・・
                Directory.CreateDirectory(FileLinkFolder)
            End If
            ' FileLinkFolder must end with a separator, since the date name is appended directly.
            Dim curTxtFile As String = FileLinkFolder & CurDate.ToString("yyyyMMdd") & ".txt"
            File.Delete(curTxtFile)
            ' The writer opens in overwrite mode after the delete, so the file is created new even
            ' when no line follows.
            Dim sw As New StreamWriter(curTxtFile, False, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
            Dim createFile As Boolean = False
            For i As Integer = 0 To 2
                If Form1.LinkLabel1(i).Tag <> "" Then
                    sw.WriteLine(Form1.LinkIcon1(i).Tag & vbTab & Form1.LinkLabel1(i).Text & vbTab & Form1.LinkLabel1(i).Tag)
                    createFile = True
                End If
            Next
            sw.Close()
            If createFile = False Then          '何もセットされていないときはデータをファイルに保存しない 
                File.Delete(curTxtFile)
            End If
        End If
    End Sub

#Region "Form1のデターインストレーション"
    ''' <summary>
    ''' Reloads Form1 for CurDate. The editor handlers are detached first so the programmatic
    ''' loading does not reach them, and the navigation controls are disabled; both are restored at
    ''' the end. In between, flags are reset, and the heading, text, tab names and marks, favorite
    ''' mark, photos, videos and links are redrawn, followed by the status labels and the diary
    ''' list, in that order.
    ''' </summary>
    Public Sub MainDispSub()      'Form1_Load(sender)に入力していた　日付操作を共有

        ' RemoveHandler does nothing for a handler that is not attached, so the remove-then-add
        ' pairs keep exactly one subscription per handler however often MainDispSub runs.
        RemoveHandler Form1.Body1.TextChanged, AddressOf Form1.Body1_TextChanged_Grid
        RemoveHandler Form1.Body1.SelectionChanged, AddressOf Form1.Body1_SelectionChanged_Grid
        RemoveHandler Form1.Body1.VScroll, AddressOf Form1.Body1_VScroll_Grid
        RemoveHandler Form1.Body1.Enter, AddressOf Form1.Topics1_Body1_TZBoardRTB_Enter
        RemoveHandler Form1.Body1.TextChanged, AddressOf Form1.Topics1_Body1_TextChanged
        RemoveHandler Form1.Topics1.Enter, AddressOf Form1.Topics1_Body1_TZBoardRTB_Enter
        RemoveHandler Form1.Topics1.TextChanged, AddressOf Form1.Topics1_Body1_TextChanged


        ' A fresh load counts as unmodified: the save flags and the photo and link flags are
        ' cleared before anything is displayed.
        SaveFlagSetSub(False)
        picUpdateFlag1 = False
        picUpdateFlag2 = False
        boolLink = False

        IMEmihenkan = False 'ＩＭＥ確定変換禁止をﾘｾｯﾄ

        ' Home and Today are enabled only when CurDate differs from Today. The value is kept in
        ' TodayBool because EnabledTrueFalseSub(False, False) disables tsToday next.
        Form1.mnToHome.Enabled = IIf(CurDate = Today, False, True)
        Form1.tsToday.Enabled = Form1.mnToHome.Enabled
        Dim TodayBool As Boolean = Form1.tsToday.Enabled

        EnabledTrueFalseSub(False, False)
        MidashiDisplaySub()       'タイトル部分用表示　２００６・１１・１８　PCとMACのフォント互換取り扱い方法変更
        Form1.Label40.Visible = True
        Form1.Label41.Visible = True
        If rokuyoFlag <> 0 Then
            Form1.Label42.Visible = True
        End If
        Form1.iwaiSub()
        ' HonbunReadSub1 fills the buffers, curTabName and TabSu1, which HonbunDisplaySub1 and
        ' both tab routines then read, so these calls must stay in this order.
        Call HonbunReadSub1()      '　本文を読込　   '２００７・１・７　Ver.１１．１Bより処理順序を変えて比較を容易に
        Call HonbunDisplaySub1()                     '本文の読込と分離　２００７・１．１１　Ver11.１Ｂより
        Call TabControl1NameAndMarkSub1()
        Call TabControl1NameAndMarkSub2()               ''２００６／３／２７　ここより3行追加
        Call FavMarkSetSub()
        PhotoDrawSub()             '記念写真を表示する処理
        ' After PhotoDrawSub the loaded photos count as unchanged, so ImageDataWriteSub will not
        ' rewrite them.
        Array.Clear(picUpdateFlag, 0, picUpdateFlag.Length)   '記念写真更新Flagを初期化

        ' The add button is disabled once picKensu reaches PicMaxKensu, and the list button is
        ' disabled when no photo is shown.
        Form1.sbPhoto.Enabled = IIf((picKensu >= PicMaxKensu), False, True)
        Form1.sbPhotoList.Enabled = IIf(picKensu = 0, False, True)


        VideoImageDrawSub()       '動画用画像を表示

        Dim fileLinkRTP As New clsFileLinkReadAndDisp

        fileLinkRTP.FileLinkReadAndDisp(CurDate.ToString("yyyyMMdd"), Form1.LinkLabel1, Form1.LinkIcon1, Form1.ToolTip1, FileLinkFolder)
        Dim fileLinkIconSet As New clsFileLinkIconSet
        fileLinkIconSet.FileLinkIconSetSub(Form1.LinkLabel1, Form1.LinkIcon1)

        ' CurDate is passed to ByRef String parameters and converted to text and back with CDate,
        ' so the round trip follows the current culture's date format.
        Form1.ssLabel2.Text = warekiEdit(CurDate)
        Form1.ssLabel3.Text = nenreiEdit(CurDate)
        ' SelectedTab is read only when TabControl2 has tabs. The diary list is rebuilt only when
        ' its page is the one shown.
        If Form1.TabControl2.TabCount > 0 Then
            Dim tabName As String = Form1.TabControl2.SelectedTab.Name
            If tabName = "DiaryListPage" Then       '表示中のシートが日記リストの場合　更新する
                DiaryListEditAndDispSub()
            End If
        End If

        Select Case HonbunAbortFlag
            Case 1        'リトライ不要
                ' The stored string is compared with the Boolean False by implicit conversion, so
                ' the caution dialog is skipped only when the HonbunAbort setting is "True".
                If GetSetting("TorbeRa.NP", "StartUp", "HonbunAbort", "False") = False Then
                    Dim newFrmCaution2 As New FrmCaution2
                    newFrmCaution2.RetryCtrLink = RetryCtr
                    newFrmCaution2.ShowDialog()
                    newFrmCaution2.Dispose()
                End If
            Case 2        'リトライ実施しても中止
                ' Disabling the toolbar save button while the load mismatch stands stops the
                ' partly shown page from being saved through that button.
                Form1.tsSave.Enabled = False
                MessageBox.Show(CurDate.ToString("yyyy/MM/dd") & "の日記が正常に表示されなかった可能性があります。" & vbCrLf & vbCrLf & "入力を続けるとこの日の日記が部分的に消失する危険がありますので、このダイアログを閉じた後、続いて、他の操作は行わずに、このまま徒然Diary.NXを終了するか、又は他の日の日記に切り替えてみて下さい。そうすることによってデータの消失を防ぐことができます。" & vbCrLf & vbCrLf & "ご迷惑をおかけして申し訳ありません。" & vbCrLf & "この現象は本文に写真やアイコンを貼り付けた場合、まれに発生する可能性のあることが分かっており、現在、原因と対策を検討中です。" & vbCrLf & "尚、本文に写真やアイコンを貼り付ける運用をしなければこの現象が発生することはありません。" & vbCrLf & "（元Length:" & MotoLength & "、先Length:" & SakiLength & "）", "異常表示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case 0        'リトライ無しに正常表示
        End Select

        AddHandler Form1.Body1.TextChanged, AddressOf Form1.Body1_TextChanged_Grid

        AddHandler Form1.Body1.SelectionChanged, AddressOf Form1.Body1_SelectionChanged_Grid
        AddHandler Form1.Body1.VScroll, AddressOf Form1.Body1_VScroll_Grid
        AddHandler Form1.Body1.Enter, AddressOf Form1.Topics1_Body1_TZBoardRTB_Enter
        AddHandler Form1.Body1.TextChanged, AddressOf Form1.Topics1_Body1_TextChanged
        AddHandler Form1.Topics1.Enter, AddressOf Form1.Topics1_Body1_TZBoardRTB_Enter
        AddHandler Form1.Topics1.TextChanged, AddressOf Form1.Topics1_Body1_TextChanged


        ' Navigation is re-enabled, and tsToday gets the value computed before it was disabled.
        EnabledTrueFalseSub(True, TodayBool)
        ' DoEvents lets pending messages, including paints from the reload, be processed before
        ' the base panel is invalidated.
        Application.DoEvents()
        Form1.BasePanel.Invalidate()
    End Sub
#End Region


    ''' <summary>
    ''' Lays out the heading: the date, the weekday in parentheses, and the rokuyo when rokuyoFlag
    ''' is not 0. Each label is placed 8 px right of the previous one and centered vertically on
    ''' Label40 with a 2 px shift. Sunday is red, and Saturday is blue, or aqua in dark mode.
    ''' Weather and temperature are refreshed last.
    ''' </summary>
    Private Sub MidashiDisplaySub()  '2006・11・18　PCとMACのフォントの互換性が異なることへの対応

        Form1.Label40.BorderStyle = BorderStyle.None
        Form1.Label40.Text = Format(CurDate, "yyyy年M月d日")
        ' Label40 gets the full fontStyle4, underline included.
        Form1.Label40.Font = New System.Drawing.Font(fontName4, fontSize4, fontStyle4)
        Form1.Label40.ForeColor = fontColor4

        Form1.Label41.BorderStyle = BorderStyle.None
        ' "ddd" gives the abbreviated day name of the current culture.
        Form1.Label41.Text = "(" & CurDate.ToString("ddd") & ")"
        Select Case CurDate.DayOfWeek
            Case DayOfWeek.Sunday
                Form1.Label41.ForeColor = System.Drawing.Color.Red
            Case DayOfWeek.Saturday
                Form1.Label41.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
            Case Else
                Form1.Label41.ForeColor = fontColor4
        End Select

        ' The mask keeps only Bold and Italic, so with fontStyle4 = 7 the weekday and rokuyo use
        ' style 3, without underline.
        Form1.Label41.Font = New System.Drawing.Font(fontName4, fontSize4, fontStyle4 And (Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic))
        ' The halved difference is a Double and is rounded on assignment. With heights 40 and 24
        ' and Label40.Top 0, Label41.Top becomes 10.
        Form1.Label41.Top = Form1.Label40.Top + (Form1.Label40.Height - Form1.Label41.Height) / 2 + 2
        Form1.Label41.Left = Form1.Label40.Right + 8
        If rokuyoFlag <> 0 Then
            Form1.Label42.BorderStyle = BorderStyle.None

            Dim rokuyo As New TRZR_ClassLibrary.RokuyoClass((CurDate))
            Form1.Label42.Text = rokuyo.RokuyoStringPro                 '六曜を取得
            rokuyo = Nothing
            Form1.Label42.Font = New System.Drawing.Font(fontName4, fontSize4, fontStyle4 And (Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic))
            Form1.Label42.ForeColor = fontColor4
            Form1.Label42.Top = Form1.Label40.Top + (Form1.Label40.Height - Form1.Label42.Height) / 2 + 2
            Form1.Label42.Left = Form1.Label41.Right + 8
        Else
            Form1.Label42.Visible = False
        End If
        Call WeatherMarkAndKionEditSub()
    End Sub
    ''' <summary>
    ''' Reads the weather mark and temperatures for CurDate from their files and keeps them in
    ''' WeatherIdxSave, KionLSave, KionHSave and KionCommentSave, then draws them through
    ''' WeatherEditSub and KionEditSub.
    ''' </summary>
    Public Sub WeatherMarkAndKionEditSub()
        Dim WeatherRTP As New TRZR_ClassLibrary.Weather(weatherFile, splWeatherImageFolder)

        ' The weather lookup takes the date as a yyyy/MM/dd string, while KionDataRead below takes
        ' the Date itself.
        WeatherRTP.weatherDataRead(CStr(CurDate.ToString("yyyy/MM/dd")))
        WeatherIdxSave = WeatherRTP.WeatherMarkIdxPro
        WeatherEditSub(WeatherIdxSave, WeatherRTP.WeatherMarkPro)

        Dim kionInfo As New TRZR_ClassLibrary.KionInfo(KionFile)
        kionInfo.KionDataRead(CurDate)
        KionLSave = kionInfo.KionLStrLink
        KionHSave = kionInfo.KionHStrLink
        KionCommentSave = kionInfo.CommentLink
        KionEditSub(KionLSave, KionHSave, KionCommentSave)
    End Sub

    ''' <summary>
    ''' An index of 0 or below hides the mark. A positive index shows the image 240 px left of the
    ''' calendar area at top 18, with tooltip splWeatherText(WeatherIdx - 1), so valid indexes are 1
    ''' to 30.
    ''' </summary>
    Public Sub WeatherEditSub(WeatherIdx As Integer, WeatherMark As Image)
        If WeatherIdx > 0 Then
            Form1.Image11.Image = WeatherMark
            Form1.Image11.Left = Form1.Panel1.Width - Form1.CalendarBase1.Width - Form1.Image11.Width - 240

            Form1.Image11.Top = 18
            Form1.ToolTip1.SetToolTip(Form1.Image11, splWeatherText(WeatherIdx - 1))
            Form1.Image11.Visible = True
        Else
            Form1.Image11.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Labels show only non-empty values and are stacked one below another, starting 8 px right of
    ''' Image11 whether or not Image11 is visible. The shared tooltip joins the non-empty parts with
    ''' line breaks: a high of "25", no low and the comment "晴" give "最高:25℃", a line break, then
    ''' "晴".
    ''' </summary>
    Public Sub KionEditSub(KionL As String, kionH As String, Comment As String)
        Form1.Label4.Text = "" : Form1.Label5.Text = ""
        If kionH <> "" Then Form1.Label4.Text = "最高:" & kionH & "℃"
        If KionL <> "" Then Form1.Label5.Text = "最低:" & KionL & "℃"
        Form1.Label6.Text = Comment

        Form1.Label4.Location = New Point(Form1.Image11.Right + 8, Form1.Image11.Top - 4)
        Form1.Label5.Location = New Point(Form1.Label4.Left, Form1.Label4.Bottom)
        Form1.Label6.Location = New Point(Form1.Label4.Left, Form1.Label5.Bottom)
        ' Label6 stretches from its left edge to the calendar, less Panel1's left offset.
        Form1.Label6.Width = Form1.CalendarBase1.Left - Form1.Label6.Left - Form1.Panel1.Left

        Dim Tooltip As String = ""
        If kionH <> "" Then Tooltip = Tooltip & "最高:" & kionH & "℃"
        If KionL <> "" Then
            If Tooltip <> "" Then Tooltip = Tooltip & vbCrLf
            Tooltip = Tooltip & "最低:" & KionL & "℃"
        End If
        If Comment <> "" Then
            If Tooltip <> "" Then Tooltip = Tooltip & vbCrLf
            Tooltip = Tooltip & Comment
        End If
        Form1.ToolTip1.SetToolTip(Form1.Label4, Tooltip)
        Form1.ToolTip1.SetToolTip(Form1.Label5, Tooltip)
        Form1.ToolTip1.SetToolTip(Form1.Label6, Tooltip)

    End Sub

    ''' <summary>
    ''' Resets RtfTopics and every RtfBuffer entry to empty text in the body font, and clears
    ''' curTabName and TabSu1. When a file exists for CurDate, it is loaded into a temporary box and
    ''' split into topics, pages, tab names and tab count. A failed load leaves a notice in the
    ''' topics and in the current page's buffer.
    ''' </summary>
    Private Sub HonbunReadSub1()
        Using SS_MemoRtb As New RichTextBox

            RtfTopics.Clear()
            RtfTopics.Font = New Font(fontName1, fontSize1)
            For i As Integer = 0 To RtfBuffer.GetUpperBound(0)
                RtfBuffer(i).Clear()
                RtfBuffer(i).Font = New System.Drawing.Font(fontName1, fontSize1)
            Next
            Array.Clear(curTabName, 0, curTabName.Length)
            TabSu1 = 0
            ' DiaryDataCheck also sets rtfFile and datFile for CurDate, which diaryLoad reads on
            ' the next lines.
            If DiaryDataCheck(CurDate.ToString("yyyyMMdd")) = True Then
                Try
                    Dim diaryRW As New TRZR_ClassLibrary.DiaryReadWrite

                    diaryRW.diaryLoad(SS_MemoRtb, rtfFile, datFile)
                    diaryRW.DiarySplit(SS_MemoRtb, RtfTopics, RtfBuffer, fontName1, fontSize1, curTabName, TabSu1)
                    ' Trailing line feeds left by the split are removed from the topics only.
                    DeleteEndLfSub(RtfTopics)

                Catch ex2 As Exception
                    RtfTopics.Text = ".....読み込みできませんでした"
                    ' On a failed load, the notice also goes into the buffer of the currently
                    ' selected tab, so HonbunDisplaySub1 shows it in Body1.
                    RtfBuffer(CInt(pageOrder(currTab2)) - 1).Text = RtfTopics.Text
                End Try
            End If
        End Using

    End Sub

    Public Sub HonbunDisplaySub1()      '２００７・１・７　Ver．１１．１Ｂより処理順序を変えた変形
        'PAUSE中
        TextEventIgnore = True
        ' The library recolors RtfTopics for the current mode before it is copied, so the buffer
        ' itself holds the display colors until PageUpdateSub turns them back.
        Dim Dark As New TRZR_ClassLibrary.DarkMode

        Dark.DarkMode_RichTextBox_Sub_1(DarkMode, RtfTopics)

        Form1.Topics1.Rtf = RtfTopics.Rtf       '黒いままだと文字が読めない
        HonbunAbortFlag = 0
        HonbunAbortCtr = 0
        ' Loads the current page into Body1 up to ten times, stopping as soon as Body1's text
        ' length equals the buffer's. For an empty page, Body1 is cleared, given the body font and
        ' the numbering type from Bullet9Flag, and recolored.
        Do

            If RtfBuffer(CInt(pageOrder(currTab2)) - 1).Text <> "" Then
                Dark.DarkMode_RichTextBox_Sub_1(DarkMode, RtfBuffer(CInt(pageOrder(currTab2)) - 1))


                Form1.Body1.Rtf = RtfBuffer(CInt(pageOrder(currTab2)) - 1).Rtf
            Else
                Form1.Body1.Clear()
                Form1.Body1.Font = New System.Drawing.Font(fontName1, fontSize1)
                ' The numbering type comes from the page of the selected tab index.
                Dim blt9Flag = CInt(Bullet9Flag(CInt(pageOrder(Form1.TabControl1.SelectedIndex)) - 1))
                setBulletNumberingSub(Form1.Body1, blt9Flag, 1)
                Dark.DarkMode_RichTextBox_Sub_1(DarkMode, Form1.Body1)

            End If
            HonbunAbortCtr = HonbunAbortCtr + 1
        Loop Until HonbunAbortCtr >= 10 OrElse Form1.Body1.TextLength = RtfBuffer(CInt(pageOrder(currTab2)) - 1).TextLength

        MotoLength = RtfBuffer(CInt(pageOrder(currTab2)) - 1).TextLength
        SakiLength = Form1.Body1.TextLength
        RetryCtr = HonbunAbortCtr
        ' The flag follows from the loop: a length mismatch after the last try gives 2; a match on
        ' the third try leaves HonbunAbortCtr at 3 and gives 1; a match on the first try gives 0.
        If Form1.Body1.TextLength <> RtfBuffer(CInt(pageOrder(currTab2)) - 1).TextLength Then
            HonbunAbortFlag = 2
        ElseIf HonbunAbortCtr > 1 Then
            HonbunAbortFlag = 1
        Else
            HonbunAbortFlag = 0
        End If

        ' Topics1 holds its final text by now, so its height and position are recalculated here.
        TopicsHeightLocationSetSub()

        '2022-09-23
        MdRichTextBox.RTBSpaceBeforeSetSub(Form1.Body1)
        ' Spacing before, after and between lines is applied to Body1 only after its content is
        ' set, since assigning Rtf above replaces the paragraph formatting.
        MdRichTextBox.RTBSpaceAfterSetSub(Form1.Body1)
        MdRichTextBox.RTBLineSpaceSetSub(Form1.Body1)

        Form1.UndoRedoInitSub()            'Undoクリア()　２００７・１・７　Ver.１１．１B
        'PAUSE中
        TextEventIgnore = False
    End Sub
    ''' <summary>
    ''' Sizes Topics1 to the tallest character it contains, measuring each character with its own
    ''' font on a scratch copy; an empty box uses the height of sample text in the body font. The
    ''' box is then centered in GroupBox1 with 10 px side margins: a GroupBox1 height of 60 and a
    ''' text height of 20 give top (67 - 20) / 2 = 23.5, rounded to 24. An empty box also receives
    ''' focus.
    ''' </summary>
    Public Sub TopicsHeightLocationSetSub()

        Dim topicsHight As Integer = 0
        If Form1.Topics1.Text = "" Then
            topicsHight = TextHeightComp("あいうえお", New Font(fontName1, fontSize1))

        Else
            Dim newTopicsRTB As New RichTextBox
            newTopicsRTB.Rtf = Form1.Topics1.Rtf
            For i As Integer = 0 To newTopicsRTB.Text.Length - 1
                newTopicsRTB.Select(i, 1)
                Dim tmp As Integer = TextHeightComp(newTopicsRTB.SelectedText, newTopicsRTB.SelectionFont)
                If topicsHight < tmp Then
                    topicsHight = tmp
                End If
            Next
            newTopicsRTB.Dispose()
        End If

        Form1.Topics1.Location = New Point(10, (Form1.GroupBox1.Height + 7 - topicsHight) / 2)
        Form1.Topics1.Size = New System.Drawing.Size(Form1.GroupBox1.Width - 20, topicsHight)
        If Form1.Topics1.Text = "" Then
            Form1.Topics1.Select()
        End If
    End Sub
    ''' <summary>
    ''' Measures on a throwaway bitmap's Graphics with a 1000 px layout width and the typographic
    ''' format, which adds no padding. The height is rounded to Integer.
    ''' </summary>
    Private Function TextHeightComp(txt As String, fnt As System.Drawing.Font) As Integer

        Dim bm As New Bitmap(30, 500)
        Dim gr As Graphics = Graphics.FromImage(bm)
        'グラフィックスの描画範囲(文字列が描画される範囲を取得する
        Dim textSize As SizeF = gr.MeasureString(txt, fnt, 1000, StringFormat.GenericTypographic)
        bm.Dispose()
        gr.Dispose()
        Return CInt(textSize.Height)
    End Function

    ''' <summary>
    ''' The first argument enables or disables the navigation buttons and the calendar together;
    ''' tsToday gets the second argument on its own.
    ''' </summary>
    Private Sub EnabledTrueFalseSub(TrueFalse As Boolean, TodayBool As Boolean)

        Form1.tsQuickJump.Enabled = TrueFalse
        Form1.tsBackDD.Enabled = TrueFalse
        Form1.tsNextDD.Enabled = TrueFalse
        Form1.tsBackMM.Enabled = TrueFalse
        Form1.tsNextMM.Enabled = TrueFalse
        Form1.tsBackYY.Enabled = TrueFalse
        Form1.tsNextYY.Enabled = TrueFalse
        Form1.tsBackYY5.Enabled = TrueFalse
        Form1.tsNextYY5.Enabled = TrueFalse
        Form1.tsBackMM6.Enabled = TrueFalse
        Form1.tsNextMM6.Enabled = TrueFalse
        Form1.tsToday.Enabled = TodayBool
        Form1.Calendar1.Enabled = TrueFalse
    End Sub

    ''' <summary>
    ''' Places boxes in a row: box 0 at the panel's AutoScrollPosition.X, which is negative once the
    ''' panel is scrolled, and each later box 2 px right of the previous one. Calls must go in
    ''' ascending order, since box pos reads box pos - 1. With box 0 at -50 and 100 px wide, box 1
    ''' lands at 52.
    ''' </summary>
    Public Sub PicBoxLocationSetSub(pos As Integer, ByRef picBox() As PictureBox, ByRef basePanel As Panel)
        If pos = 0 Then
            picBox(0).Location = New System.Drawing.Point(basePanel.AutoScrollPosition.X, 0)
        Else
            picBox(pos).Location = New System.Drawing.Point(picBox(pos - 1).Right + 2, 0)
        End If
    End Sub
    ''' <summary>
    ''' Positions boxes sPos to ePos in ascending order, so each one reads an already placed
    ''' neighbour. When sPos is above 0, box sPos - 1 must already be in place.
    ''' </summary>
    Public Sub AllPicBoxLocationSetSub(sPos As Integer, ePos As Integer, ByRef picBox() As PictureBox, ByRef basePanel As Panel)

        For i As Integer = sPos To ePos
            PicBoxLocationSetSub(i, picBox, basePanel)
        Next

    End Sub

    ''' <summary>
    ''' Hides all photo boxes, then, when a folder for CurDate exists, gets the photo list and count
    ''' from PictureReadAndDisp2. For each photo it loads the image, reads its comment from the
    ''' day's .txt file, fits and positions its box, and stores the comment in Tag. Without the
    ''' folder, the guide label and picture are shown empty. picKensu is expected not to exceed
    ''' PicMaxKensu, the size of imgFiles.
    ''' </summary>
    Private Sub PhotoDrawSub()
        Dim PhotoList() As String = Nothing
        Dim imgFiles(PicMaxKensu - 1) As String

        Array.Clear(picFileName, 0, picFileName.Length) '記念写真のファイル名配列を初期化
        Array.Clear(picImage, 0, picImage.Length) '記念写真の配列を初期化
        Array.Clear(imgFiles, 0, imgFiles.Length)

        For i As Integer = 0 To PicMaxKensu - 1     '　最初にすべてのPictureBoxを見えなくする
            Form1.Image1(i).Visible = False
        Next
        picKensu = 0
        Dim dirDate As String = ImageFolder & CurDate.ToString("yyyyMMdd") & "\"
        If Directory.Exists(dirDate) Then       '写真が保存されたフォルダが存在する場合記念写真はあり
            Form1.PhotoGuideLabel.Visible = False
            Form1.PhotoGuidePic.Visible = Form1.PhotoGuideLabel.Visible

            Dim newPicReadAndDisp As New TRZR_ClassLibrary.PictureReadAndDisp2

            newPicReadAndDisp.PicPathAndNameGetSub(dirDate, CurDate.ToString("yyyyMMdd"), picKensu, PhotoList)
            For i As Integer = 0 To picKensu - 1
                Dim tmp As String
                picImage(i) = Nothing
                picFileName(i) = Path.GetFileName(PhotoList(i))
                Dim newPictureReadAndDisp As New TRZR_ClassLibrary.PictureReadAndDisp2

                newPictureReadAndDisp.NormalPicGetSub(PhotoList(i), picImage(i))
                ' dirDate already ends with a separator here, so the day's .txt path is formed by
                ' appending the file name.
                newPictureReadAndDisp.PicCommentGetSub(picFileName(i), imgFiles(i), dirDate & CurDate.ToString("yyyyMMdd") & ".txt")
                Dim photoDisplay As New TRZR_ClassLibrary.PhotoSizeFit
                photoDisplay.PhotoSizeFit2(picImage(i), Form1.Image1(i), Form1.Panel3.Height)

                PicBoxLocationSetSub(i, Form1.Image1, Form1.Panel3)

                Form1.Image1(i).Image = picImage(i)
                Form1.Image1(i).InitialImage = picImage(i)

                Form1.Image1(i).Tag = imgFiles(i)
                tmp = imgFiles(i)
                ' Comments are stored with tabs for line breaks. Only the tooltip gets CRLF, while
                ' Tag keeps the tab form that ImageDataWriteSub writes back.
                If tmp <> "" Then tmp = tmp.Replace(vbTab, vbCrLf)
                Form1.ToolTip1.SetToolTip(Form1.Image1(i), tmp)
                Form1.Image1(i).Visible = True
                Application.DoEvents()            '写真画像を1枚表示ごとにイベントを生成
            Next
        Else
            Form1.PhotoGuideLabel.Visible = True
            Form1.PhotoGuidePic.Visible = Form1.PhotoGuideLabel.Visible
            Form1.PhotoGuideLabel.Text = ""
            Form1.PhotoGuidePic.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Hides all video boxes. When the folder for CurDate exists and its XML loads, it draws the
    ''' image file of each entry into its box, with a tooltip of the title and comment. A failing
    ''' image is reported and skipped, and the remaining entries are still drawn.
    ''' </summary>
    Public Sub VideoImageDrawSub()       '動画用画像を表示
        Dim imgPath As String
        For i As Integer = 0 To VideoMaxKensu - 1       '　最初にすべてのPictureBoxを見えなくする
            Form1.Image2(i).Visible = False
        Next
        VideoKensu = 0

        imgPath = VideoInfoFolderPath & CurDate.ToString("yyyyMMdd")
        If Directory.Exists(imgPath) = True Then
            Form1.VideoGuideLabel.Visible = False
            Form1.VideoGuidePic.Visible = False

            ' The XML file sits in the date folder and is named after the date.
            videoXmlFile = imgPath & "\" & CurDate.ToString("yyyyMMdd") & ".xml"

            If VideoDomCreatefunction() = True Then
                VideoKensu = videoXmlReadFunction()

                For i As Integer = 0 To VideoKensu - 1
                    Dim img As System.Drawing.Image
                    Try
                        ' FileShare.ReadWrite lets the file be read even while another process has
                        ' it open for writing. The box receives a new Bitmap copied inside the
                        ' Using block, because an image created from a stream needs that stream
                        ' while it is in use.
                        Using fi = New FileStream(imgPath & "\" & imgFNameArray(i), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                            img = Image.FromStream(fi, True, True)
                            Dim photoDisplay As New TRZR_ClassLibrary.PhotoSizeFit
                            photoDisplay.PhotoSizeFit2(img, Form1.Image2(i), Form1.Panel4.Height)
                            PicBoxLocationSetSub(i, Form1.Image2, Form1.Panel4)
                            Form1.Image2(i).Image = New Bitmap(img, Form1.Image2(i).Size)
                        End Using
                        Form1.Image2(i).InitialImage = Form1.Image2(i).Image
                        ' The tooltip shows the title in angle brackets and the comment with its
                        ' tabs turned into line breaks.
                        Form1.ToolTip1.SetToolTip(Form1.Image2(i), "<" & videoTitleArray(i) & ">" & vbCrLf & Replace(videoCommentArray(i), vbTab, vbCrLf))
                        Form1.Image2(i).Visible = True
                    Catch ex As Exception
                        Dim msgText As String
                        msgText = "動画用の画像を表示することができませんでした"
                        msgText = msgText & vbCrLf & imgPath & "\" & imgFNameArray(i)
                        msgText = msgText & vbCrLf & vbCrLf & ex.ToString
                        MsgBox(msgText, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然Diary.NX")

                    End Try
                    Application.DoEvents()            '写真画像を1枚表示ごとにイベントを生成
                Next
            End If
        Else
            Form1.VideoGuideLabel.Visible = True
            Form1.VideoGuidePic.Visible = True
            Form1.VideoGuideLabel.Text = ""
            Form1.VideoGuidePic.Image = Nothing
        End If
    End Sub
    Private Function VideoDomCreatefunction() As Boolean

        ' The reader decodes the file as Shift_JIS, and a document loaded from a TextReader takes
        ' the reader's text, so the encoding in the XML declaration is not used. A missing file
        ' also fails here, shows the same message and returns False.
        xmlVideoDoc = New XmlDocument()
        Try
            Using str As New StreamReader(videoXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlVideoDoc.Load(str)
            End Using

        Catch ex As Exception
            MsgBox("ビデオ用XMLデータが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Return False
        End Try
        xmlVideoRoot = xmlVideoDoc.DocumentElement
        Return True
    End Function

    ''' <summary>
    ''' Visits each VideoData child of the root. fNameCtr starts at -1 and each entry grows all five
    ''' arrays by one, so the return value is the entry count; with no entries it is 0 and the
    ''' arrays are untouched. Child elements fill their slot by name, so a missing child leaves its
    ''' slot Nothing, and a missing name attribute gives "".
    ''' </summary>
    Private Function videoXmlReadFunction() As Integer
        Dim fNameCtr As Integer = -1

        For Each videoNode As XmlElement In xmlVideoRoot.SelectNodes("VideoData")
            If Not (videoNode Is Nothing) Then

                fNameCtr += 1
                ReDim Preserve videoBaseNameArray(fNameCtr)
                ReDim Preserve videoPathArray(fNameCtr)
                ReDim Preserve imgFNameArray(fNameCtr)
                ReDim Preserve videoTitleArray(fNameCtr)
                ReDim Preserve videoCommentArray(fNameCtr)
                Dim xmlNodeAttr As String
                xmlNodeAttr = videoNode.GetAttribute("name").ToString
                videoBaseNameArray(fNameCtr) = xmlNodeAttr

                For Each xmlPhoto As XmlElement In videoNode.ChildNodes
                    Select Case xmlPhoto.Name
                        Case "VideoPath"
                            videoPathArray(fNameCtr) = xmlPhoto.InnerText
                        Case "ImageFileName"
                            imgFNameArray(fNameCtr) = xmlPhoto.InnerText
                        Case "VideoTitle"
                            videoTitleArray(fNameCtr) = xmlPhoto.InnerText
                        Case "VideoComment"
                            videoCommentArray(fNameCtr) = xmlPhoto.InnerText
                    End Select
                Next
            End If
        Next

        Return fNameCtr + 1
    End Function

    ''' <summary>
    ''' The wanted tab count is tab2PageSu unless the day's file recorded more tabs: TabSu1 = 7 with
    ''' tab2PageSu = 5 gives 7, while TabSu1 = 0 or 3 gives 5. Missing tabs are added with their
    ''' number as text, and extra tabs are removed from the end.
    ''' </summary>
    Public Sub TabControl1NameAndMarkSub1()

        Dim get_tabPage_Su As Integer = IIf(TabSu1 > 0, IIf(TabSu1 < tab2PageSu, tab2PageSu, TabSu1), tab2PageSu)
        'tab2PageSu等級が機会追加されたときに処理
        If Form1.TabControl1.TabCount < get_tabPage_Su Then
            For i As Integer = (Form1.TabControl1.TabCount + 1) To get_tabPage_Su
                Form1.TabControl1.TabPages.Add(CStr(i))
            Next
            'tab2PageSu等級が減少された場合処理
        ElseIf Form1.TabControl1.TabCount > get_tabPage_Su Then
            For i As Integer = Form1.TabControl1.TabCount To (get_tabPage_Su + 1) Step -1
                Form1.TabControl1.TabPages.RemoveAt(i - 1)
            Next
        End If

        ' Tab 0 keeps its text. Tab i shows page pageOrder(i), whose name index is the page number
        ' minus 2, so pageOrder(1) = "3" takes curTabName(1), or mTabName(1) when that is empty.
        For i As Integer = 1 To (get_tabPage_Su - 1)
            Dim j As Integer = CInt(pageOrder(i)) - 2

            Form1.TabControl1.TabPages(i).Text = IIf(curTabName(j) = "", mTabName(j), curTabName(j))
        Next
    End Sub
    ''' <summary>
    ''' Tabs whose page has text show image tab2Mark + 1 from ImageList3, and empty ones show none
    ''' (-1); TabPage20 also counts the topics. The tab at currTab2 then gets image 0, or tab 0 does
    ''' when currTab2 is beyond the tab count.
    ''' </summary>
    Public Sub TabControl1NameAndMarkSub2()
        Dim get_tabPage_Su As Integer = IIf(TabSu1 > 0, IIf(TabSu1 < tab2PageSu, tab2PageSu, TabSu1), tab2PageSu)
        Form1.TabControl1.ImageList = Form1.ImageList3


        Form1.TabPage20.ImageIndex = IIf(RtfBuffer(0).Text <> "" Or Form1.Topics1.Text <> "", tab2Mark + 1, -1)
        For i As Integer = 1 To (get_tabPage_Su - 1)
            Form1.TabControl1.TabPages(i).ImageIndex = IIf(RtfBuffer(CInt(pageOrder(i)) - 1).Text <> "", tab2Mark + 1, -1)
        Next
        'tab2PageSu等級が機会追加されたときに処理
        If (Form1.TabControl1.TabCount - 1) >= currTab2 Then
            Form1.TabControl1.TabPages(currTab2).ImageIndex = 0
        Else
            Form1.TabControl1.TabPages(0).ImageIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Searches the favorites file as plain text for "yyyy/MM/dd#n", where n = currTab2 + 1 is the
    ''' tab position, so the mark for a day's first tab ends in "#1".
    ''' </summary>
    Public Sub FavMarkSetSub()
        Dim favBuffer As String

        If System.IO.File.Exists(favoriteXmlFile) Then
            favBuffer = System.IO.File.ReadAllText(favoriteXmlFile)
            Form1.FavMarkImg.Visible = favBuffer.Contains(CurDate.ToString("yyyy/MM/dd") & "#" & CStr(currTab2 + 1))
        Else
            Form1.FavMarkImg.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sets both text flags and the save menu item and button together, so the enabled save
    ''' commands track pending edits.
    ''' </summary>
    Public Sub SaveFlagSetSub(TrueFalse As Boolean)
        textUpdateFlag1 = TrueFalse
        textUpdateFlag2 = TrueFalse
        Form1.mnSave.Enabled = TrueFalse
        Form1.tsSave.Enabled = TrueFalse
    End Sub
    ''' <summary>
    ''' Takes either a PictureBox or an Image through late binding and picks the format from the
    ''' file extension: PNG, or JPEG at quality picQuality. Any other extension shows a message and
    ''' saves nothing. An existing file has its attributes set to Normal and then Archive, which
    ''' removes a read-only flag before it is overwritten.
    ''' </summary>
    Public Sub SavePictureSub(ByRef objImage As Object, ByRef photoFileName As String)

        If File.Exists(photoFileName) Then
            File.SetAttributes(photoFileName, System.IO.FileAttributes.Normal)
            File.SetAttributes(photoFileName, IO.FileAttributes.Archive)
        End If
        Select Case Path.GetExtension(photoFileName).ToLower
            Case ".png"
                If TypeOf objImage Is PictureBox Then
                    objImage.Image.Save(photoFileName, System.Drawing.Imaging.ImageFormat.Png)


                ElseIf TypeOf objImage Is Image Then
                    objImage.Save(photoFileName, System.Drawing.Imaging.ImageFormat.Png)
                End If

            Case ".jpg", ".jpeg"
                Dim jgpcodec As System.Drawing.Imaging.ImageCodecInfo
                jgpcodec = GetEncoderInfo("image/jpeg")
                If jgpcodec IsNot Nothing Then
                    Dim enc As New System.Drawing.Imaging.EncoderParameters()
                    enc.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, picQuality)
                    If TypeOf objImage Is PictureBox Then
                        objImage.Image.Save(photoFileName, jgpcodec, enc)

                    ElseIf TypeOf objImage Is Image Then
                        CType(objImage, Image).Save(photoFileName, jgpcodec, enc)
                    End If
                Else
                    MsgBox("Jpegのエンコーダが存在しないため保存することができません。" & vbCrLf & photoFileName, MsgBoxStyle.Exclamation, "徒然Diary.NX")
                    Return
                End If

            Case Else
                MsgBox("該当しない拡張子が現れました。保存できません。" & vbCrLf & photoFileName, MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Select

    End Sub
    ''' <summary>
    ''' Searches the installed encoders in order by MIME type and returns Nothing when none matches,
    ''' which SavePictureSub reports instead of saving.
    ''' </summary>
    Public Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As System.Drawing.Imaging.ImageCodecInfo()
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function
    ''' <summary>
    ''' Besides returning True when either file exists, this sets rtfFile and datFile as a side
    ''' effect, using the first six characters, yyyyMM, as the folder.
    ''' </summary>
    Public Function DiaryDataCheck(ByRef dateStr As String) As Boolean
        Dim strYearAndMonth As String = TRZR_Path & Left(dateStr, 6) & "\"

        rtfFile = strYearAndMonth & dateStr & ".rtf"        '年月日.datにより作成
        datFile = strYearAndMonth & dateStr & ".dat"
        Dim fileExists As Boolean = IIf(File.Exists(rtfFile) Or File.Exists(datFile), True, False)
        Return fileExists

    End Function

    ''' <summary>
    ''' Builds the status text from four parts joined with " | ": the Japanese era date from a ja-JP
    ''' culture using JapaneseCalendar, the zodiac animal, the traditional and English month name,
    ''' and the lunisolar date.
    ''' </summary>
    Public Function warekiEdit(ByRef yymmddValue As String) As String
        Dim int_nen As Integer = Year(CDate(yymmddValue))    '和暦年月日編集
        Dim returnString9 As String
        Dim jc As Globalization.Calendar = New Globalization.JapaneseCalendar()
        Dim JP_info As New Globalization.CultureInfo("ja-JP")
        JP_info.DateTimeFormat.Calendar = jc
        Dim dt As DateTime = DateTime.Parse(yymmddValue)
        Dim nenStr As String = dt.ToString("gy年M月d日", JP_info)
        ' The animal index cycles every 12 years counted from 1884: for 1900, (1900 - 1884) Mod 12
        ' + 1 = 5, giving 子. For years before 1884, VB's Mod result is negative, y falls below 1,
        ' no case matches and the animal stays empty.
        Dim y As Integer = (int_nen - 1884) Mod 12 + 1
        Dim rokuStr As String = ""
        Select Case y
            Case 1
                rokuStr = "申"
            Case 2
                rokuStr = "酉"
            Case 3
                rokuStr = "戌"
            Case 4
                rokuStr = "亥"
            Case 5
                rokuStr = "子"
            Case 6
                rokuStr = "丑"
            Case 7
                rokuStr = "寅"
            Case 8
                rokuStr = "卯"
            Case 9
                rokuStr = "辰"
            Case 10
                rokuStr = "巳"
            Case 11
                rokuStr = "午"
            Case 12
                rokuStr = "未"

        End Select

        Dim getsuStr As String = ""
        Select Case Month(CDate(yymmddValue))    '和暦年月日編集
            Case 1
                getsuStr = "睦月 | January"
            Case 2
                getsuStr = "如月 | February"
            Case 3
                getsuStr = "弥生 | March"
            Case 4
                getsuStr = "卯月 | April"
            Case 5
                getsuStr = "皐月 | May"
            Case 6
                getsuStr = "水無月 | June"
            Case 7
                getsuStr = "文月 | July"
            Case 8
                getsuStr = "葉月 | August"
            Case 9
                getsuStr = "長月 | September"
            Case 10
                getsuStr = "神無月 | October"
            Case 11
                getsuStr = "霜月 | November"
            Case 12
                getsuStr = "師走 | December"
        End Select

        Dim nikStr As String = SetJapaneseLunisolar(CDate(yymmddValue))
        returnString9 = nenStr & " | " & rokuStr & " | " & getsuStr & " | " & "旧暦:" & nikStr
        Return returnString9        '和歴の年月日・干支・旧暦を返す

    End Function
    ''' <summary>
    ''' Returns the month and day from JapaneseLunisolarCalendar. In a year with a leap month,
    ''' GetMonth counts that month as an extra month, so months at and after the leap index are
    ''' lowered by one: with leap index 5, month 5 (the leap month) shows as 4 and month 6 as 5.
    ''' Dates outside the calendar's range throw and return the fallback text.
    ''' </summary>
    Public Function SetJapaneseLunisolar(ByVal selectDay As Date) As String
        Try
            '日付から月、日を分離
            Dim ReturnNikCalendar As New Globalization.JapaneseLunisolarCalendar
            Dim month As Integer = ReturnNikCalendar.GetMonth(selectDay)
            Dim day As Integer = ReturnNikCalendar.GetDayOfMonth(selectDay)
            Dim leapMonth As Integer = ReturnNikCalendar.GetLeapMonth(ReturnNikCalendar.GetYear(selectDay), ReturnNikCalendar.GetEra(selectDay))
            If leapMonth > 0 And month >= leapMonth Then
                month -= 1
            End If
            '月、日を返す
            Return month.ToString & "月" & day.ToString & "日"
        Catch ex As Exception
            Return "計算できません"
        End Try
    End Function
    ''' <summary>
    ''' Returns "" while nenreiDispSw is 0. Otherwise DateDiff counts the year boundaries crossed,
    ''' and one is subtracted when the birthday's MM/dd sorts after the target day's; the
    ''' zero-padded strings compare in calendar order. A year difference of 30 with the birthday
    ''' still ahead gives "29歳".
    ''' </summary>
    Public Function nenreiEdit(ByRef yymmddValue As String) As String
        Dim returnString As String
        If nenreiDispSw = 0 Then
            returnString = ""
        Else
            If Format(CDate(birthDay), "MM/dd") > Format(CDate(yymmddValue), "MM/dd") Then
                returnString = DateDiff("yyyy", CDate(birthDay), CDate(yymmddValue)) - 1 & "歳"
            Else
                returnString = DateDiff("yyyy", CDate(birthDay), CDate(yymmddValue)) & "歳"
            End If
        End If
        Return returnString
    End Function

    ''' <summary>
    ''' Returns a new bitmap filled from top to bottom with a vertical gradient from sColor to
    ''' eColor; the caller owns it.
    ''' </summary>
    Public Function BmpCreateFunction(width As Integer, height As Integer, type As Integer, sColor As System.Drawing.Color, eColor As System.Drawing.Color) As Bitmap

        Dim newbmp As New Bitmap(width, height)
        Dim g As Graphics = Graphics.FromImage(newbmp)
        Dim gb As New System.Drawing.Drawing2D.LinearGradientBrush(g.VisibleClipBounds, sColor, eColor, Drawing2D.LinearGradientMode.Vertical)
        g.FillRectangle(gb, g.VisibleClipBounds)
        gb.Dispose()
        g.Dispose()
        Return newbmp

    End Function

    ''' <summary>
    ''' Sums file lengths in bytes over the folder and all its subfolders; a missing folder throws
    ''' from GetFiles.
    ''' </summary>
    Public Function getFolderSize(ByVal fo As String) As Long
        Dim folderSz As Long = 0
        Dim files() As String = Directory.GetFiles(fo, "*", SearchOption.AllDirectories)

        For Each file As String In files
            Dim fInfo As New FileInfo(file)
            folderSz += fInfo.Length
        Next
        Return folderSz

    End Function
    ''' <summary>
    ''' Reads the numbering fields of the paragraph format at the selection into SendMessageAPI's
    ''' ParaFormat structure, and returns its wNumbering. The mask limits which fields are filled.
    ''' </summary>
    Public Function getBulletNumbering(ByRef RTB As RichTextBox) As Integer

        Dim sma As New SendMessageAPI
        sma.ParaFormat.cbSize = Len(sma.ParaFormat) '構造体の大きさを設定
        '数値付け以外の段落書式を取得しないようにする
        'PFM_NUMBERING Or PFM_NUMBERINGSTART Or PFM_NUMBERINGSTYLE
        sma.ParaFormat.dwMask = &H20 Or &H8000 Or &H2000

        'EM_GETPARAFORMATを指定して段落書式を取得
        sma.SendMessageAPI(RTB.Handle.ToInt32(), 1085, 0)
        getBulletNumbering = sma.ParaFormat.wNumbering

    End Function

    '引き数のbTypeの値
    '1.文字無し＜1/2インチインデント
    '2.アラビア数字　＜1/2インチインデント
    '3.小文字アルファベット＜1/2インチインデント
    '4.大文字アルファベット＜1/2インチインデント
    '5.アラビア数字　＜1インチインデント
    '6.小文字アルファベット＜1インチインデント
    '7.大文字アルファベット＜1インチインデント
    Public Sub setBulletNumberingSub(ByRef RTB As RichTextBox, bType As Integer, start As Integer)
        ' bType 1 to 7 maps to a numbering value and style; any other bType, such as 0, clears
        ' numbering with offset 0. The format applies to the paragraphs of the current selection,
        ' so HonbunDisplaySub1, which calls this on an empty Body1, sets its single paragraph.
        Dim num As Integer = 0          '設定する数値付けのスタイル
        Dim opt As Integer = 0          '設定する数値付けのオプション
        Select Case bType
            Case 1 : num = 1 : opt = 0
            Case 2 : num = 2 : opt = 0
            Case 3 : num = 2 : opt = &H100   'PFNS_LCALPHA
            Case 4 : num = 2 : opt = &H200   'PFNS_UCALPHA
            Case 5 : num = 3 : opt = 0
            Case 6 : num = 3 : opt = &H100  'PFNS_LCALPHA
            Case 7 : num = 3 : opt = &H200  'PFNS_UCALPHA
            Case Else : num = 0 : opt = 0
        End Select

        Dim sma As New SendMessageAPI
        sma.ParaFormat.cbSize = Len(sma.ParaFormat) '構造体の大きさを設定
        '数値付けとオフセット以外の段落書式を設定しないようにする
        'PFM_NUMBERING Or PFM_NUMBERINGSTART Or PFM_NUMBERINGSTYLE Or PFM_OFFSET
        sma.ParaFormat.dwMask = &H20 Or &H8000 Or &H2000 Or &H4

        sma.ParaFormat.wNumbering = CShort(num)       '数値付けの設定
        sma.ParaFormat.wNumberingStart = CShort(start)   '始まりの値を設定
        sma.ParaFormat.wNumberingStyle = CShort(opt)   'オプションの設定
        ' The offset is 0 without numbering, 305 for numbering value 1, and 380 for values 2 and
        ' 3.
        sma.ParaFormat.dxOffset = IIf(num = 0, 0, IIf(num = 1, 305, 380))               'リスト番号の「幅」の値をセット
        sma.SendMessageAPI(RTB.Handle.ToInt32(), 1095, 0)       'EM_SETPARAFORMATを指定して段落書式を設定
    End Sub

    ''' <summary>
    ''' Fills the whole client area of any control that has ClientSize, reached through late
    ''' binding, with a vertical gradient from BaseColor at the top to BaseLightColor at the bottom.
    ''' The parameters shadow the module colors of the same names.
    ''' </summary>
    Public Sub DrawGradationSub(ByRef pnl As Object, gr As System.Drawing.Graphics, BaseColor As System.Drawing.Color, BaseLightColor As System.Drawing.Color)
        Dim w As Integer = pnl.ClientSize.Width
        Dim h As Integer = pnl.ClientSize.Height

        Dim gb As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Rectangle(0, 0, w, h), _
            BaseColor, BaseLightColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)

        gr.FillRectangle(gb, New Rectangle(0, 0, w, h))
        gb.Dispose()
    End Sub

    ''' <summary>
    ''' Sets 32 tab stops at multiples of a step. The step is the average digit width rounded up,
    ''' times 4, 6 or 8 according to TabSpan; other TabSpan values leave it at one width. With an
    ''' average of 7.3 px and TabSpan 0, the step is 8 × 4 = 32, giving stops at 0, 32, 64 and so
    ''' on.
    ''' </summary>
    Public Sub TabPosSetSub(ByRef RTB As RichTextBox)      '　タブ幅設定関数戻り値配列が必要
        Dim larg(31) As Integer
        Dim defaultSpace As Integer
        Using rtbGraphics As Graphics = RTB.CreateGraphics
            defaultSpace = CInt(Math.Ceiling(aveCharWidth(rtbGraphics, RTB.Font)))
        End Using
        Select Case TabSpan
            Case 0                      ' タブ幅：半角４個分
                defaultSpace = defaultSpace * 4
            Case 1                      ' タブ幅：半角６個分
                defaultSpace = defaultSpace * 6
            Case 2                      ' タブ幅：半角８個分
                defaultSpace = defaultSpace * 8
        End Select
        For i As Integer = 0 To larg.GetUpperBound(0)
            larg(i) = defaultSpace * i
        Next
        RTB.SelectAll()
        ' SelectionTabs applies to the whole text because it was just selected; the caret then
        ' returns to the start.
        RTB.SelectionTabs = larg
        RTB.Select(0, 0)
    End Sub
    Private Function aveCharWidth(g As System.Drawing.Graphics, fnt As System.Drawing.Font) As Single
        ' Average width over the ten digits, measured without typographic padding.
        Return g.MeasureString("0123456789", fnt, 0, StringFormat.GenericTypographic).Width / "0123456789".Length
    End Function

    ''' <summary>
    ''' Removes trailing line feeds one at a time by replacing the last character through
    ''' SelectedRtf, so the rest of the formatting stays.
    ''' </summary>
    Public Sub DeleteEndLfSub(ByRef RTB As RichTextBox)     '　SS_MemoRtb.Textの末尾のLfが連続している場合それを削除         
        If RTB.Text <> "" Then
            Do While RTB.Text.EndsWith(vbLf)
                RTB.SelectionStart = CInt(RTB.Text.Length - 1)
                RTB.SelectionLength = 1
                RTB.SelectedRtf = ""
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Searches from the start each time, since every removal shifts the remaining text.
    ''' </summary>
    Public Sub DeleteAllLfSub(ByRef RTB As RichTextBox)     '　RTBからすべてのLfを削除し一行にする用         
        Dim i As Integer = 0
        Do While i <> -1
            i = RTB.Text.IndexOf(vbLf)
            If i >= 0 Then
                RTB.SelectionStart = i
                RTB.SelectionLength = 1
                RTB.SelectedRtf = ""
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Inserts the source RTF at the end of the target, keeping its formatting.
    ''' </summary>
    Public Sub AppendToRTBSub(ByRef tarRTB As RichTextBox, srcRTB As RichTextBox)
        tarRTB.SelectionStart = tarRTB.TextLength
        tarRTB.SelectedRtf = srcRTB.Rtf
    End Sub

    ''' <summary>
    ''' Clips the form to a rounded rectangle whose corner arcs have a 30 px diameter, computed from
    ''' the current Width and Height. The region is fixed, so it has to be set again after a resize.
    ''' </summary>
    Public Sub CornerRoundSub(ByRef Frm As Form)

        Dim e = 30
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        path.StartFigure()

        path.AddArc(New Rectangle(0, 0, e, e), 180, 90)
        path.AddLine(Frm.Width - e, 0, e, 0)
        path.AddArc(New Rectangle(Frm.Width - e, 0, e, e), 270, 90)
        path.AddLine(Frm.Width, Frm.Height - e, Frm.Width, e)
        path.AddArc(New Rectangle(Frm.Width - e, Frm.Height - e, e, e), 0, 90)
        path.AddLine(e, Frm.Height, Frm.Width - e, Frm.Height)
        path.AddArc(New Rectangle(0, Frm.Height - e, e, e), 90, 90)
        path.AddLine(0, Frm.Height - e, 0, e)
        path.CloseFigure()
        Frm.Region = New System.Drawing.Region(path)
        path.Dispose()
    End Sub


End Module
End Namespace
