Imports System.IO
Imports TALNOREL_ClassLibrary

''' <summary>
''' 記念写真を他の日へコピーする。コピー先の日の写真フォルダー（IMAGE\yyyyMMdd\）とサムネイル
''' （IMAGE\Thumbs\yyyyMMdd\）に保存し、その日のコメントファイル（yyyyMMdd.txt）の並び順の最後に加える。
''' </summary>
Public Class frmPhotoCopy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These public fields have to be set before the form is shown, since Load puts them into the
    ''' label and the date picker.
    ''' </summary>
    Public CurDateLink As Date                                          '当日の日付
    Public OrgFNameLink As String                                       'コピーする写真のファイル名
    Public imageLink As Image                                           'コピーする写真

    Friend WithEvents DateTimePicker1 As New DateTimePicker
    Friend Label1 As New Label
    Friend WithEvents CopyBtn As New Button
    Friend WithEvents CloseBtn As New Button

    Public Sub New()
        MyBase.New()
        Call CommonRegistryGetSub()
        Call CommonInitializeSub(Me)
        Me.Text = "他の日へコピーする"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(CInt(340 * perDPIX), CInt(120 * perDPIY))
        Label1.SetBounds(CInt(10 * perDPIX), CInt(10 * perDPIY), CInt(320 * perDPIX), CInt(36 * perDPIY))
        DateTimePicker1.SetBounds(CInt(10 * perDPIX), CInt(50 * perDPIY), CInt(180 * perDPIX), CInt(24 * perDPIY))
        DateTimePicker1.Format = DateTimePickerFormat.Long
        CopyBtn.SetBounds(CInt(150 * perDPIX), CInt(84 * perDPIY), CInt(85 * perDPIX), CInt(28 * perDPIY))
        CopyBtn.Text = "コピー"
        CloseBtn.SetBounds(CInt(245 * perDPIX), CInt(84 * perDPIY), CInt(85 * perDPIX), CInt(28 * perDPIY))
        CloseBtn.Text = "閉じる"
        Me.Controls.AddRange(New Control() {Label1, DateTimePicker1, CopyBtn, CloseBtn})
        Me.AcceptButton = CopyBtn
        Me.CancelButton = CloseBtn
    End Sub

    Private Sub frmPhotoCopy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call New DarkMode().ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)
        Label1.Text = "写真「" & OrgFNameLink & "」（" & CurDateLink.ToString("yyyy/MM/dd") & "）をコピーする日を指定して下さい"
        DateTimePicker1.Value = CurDateLink
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub CopyBtn_Click(sender As Object, e As EventArgs) Handles CopyBtn.Click
        ' Only the date part is compared, so a different time on the same day is still refused.
        Dim toDate As Date = DateTimePicker1.Value.Date
        If toDate = CurDateLink.Date Then
            MsgBox("同じ日にはコピーできません。他の日を指定して下さい。", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If
        Dim ymd As String = toDate.ToString("yyyyMMdd")
        Dim dirDate As String = TRZR_Path & "IMAGE\" & ymd & "\"
        Dim thumbsDate As String = TRZR_Path & "IMAGE\Thumbs\" & ymd & "\"
        Dim txtFile As String = dirDate & ymd & ".txt"

        'コピー先の日の写真
        Dim kensu As Integer = 0
        ' The array length equals the registry maximum (default 99), because VB arrays take an
        ' upper bound; PicPathAndNameGetSub fills it and reports the count in kensu.
        Dim picPath(GetSetting("TorbeRa.NP", "Photo", "PicMaxKensu", 99) - 1) As String
        ' With no folder for that day, kensu stays 0 and the copy becomes the day's first photo.
        If Directory.Exists(dirDate) Then Call New PictureReadAndDisp2().PicPathAndNameGetSub(dirDate, ymd, kensu, picPath)
        ' With a maximum of 99 and 99 photos already there, the copy is refused.
        If kensu >= picPath.Length Then
            MsgBox(toDate.ToString("yyyy/MM/dd") & "の写真は最大枚数に達しているのでコピーできません。", MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If

        '同じ名前の写真があればユニークなファイル名にする
        Dim fName As String = OrgFNameLink
        Dim ctr As Integer = 0
        ' Suffixes are always built from the original name: if a.jpg and a_1.jpg exist, the result
        ' is a_2.jpg, never a_1_1.jpg.
        Do While File.Exists(dirDate & fName)
            ctr += 1
            fName = Path.GetFileNameWithoutExtension(OrgFNameLink) & "_" & ctr & Path.GetExtension(OrgFNameLink)
        Loop

        Directory.CreateDirectory(dirDate)
        Directory.CreateDirectory(thumbsDate)
        ' Only a .png extension keeps PNG; every other extension is written as JPEG.
        Dim fmt As Imaging.ImageFormat = IIf(Path.GetExtension(fName).ToLower = ".png", Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg)
        ' The photo is redrawn into a new Bitmap before saving, and ExifInfo.SetAllExifInfo is
        ' then called with the original and this copy.
        Dim bmp As New Bitmap(imageLink)
        Call New ExifInfo().SetAllExifInfo(imageLink, bmp)
        Using fs As New FileStream(dirDate & fName, FileMode.Create)
            bmp.Save(fs, fmt)
        End Using
        '並び順の最後に加える
        WritePrivateProfileString("並び順", kensu.ToString("00"), fName, txtFile)
        'サムネイル（高さ100Pixel）
        Dim thH As Integer = Math.Min(100, bmp.Height)
        Using fs As New FileStream(thumbsDate & fName, FileMode.Create)
            bmp.GetThumbnailImage(Math.Max(1, CInt(bmp.Width * thH / bmp.Height)), thH, Nothing, IntPtr.Zero).Save(fs, fmt)
        End Using
        bmp.Dispose()

        MsgBox(toDate.ToString("yyyy/MM/dd") & "に「" & fName & "」としてコピーしました。", MsgBoxStyle.Information, "徒然Diary.NX")
        Me.Close()
    End Sub
End Class
