Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Public Class Form1
    ''' <summary>
    ''' Fixed-width layout of one day's record in the random-access source file. The field widths
    ''' total 94 characters. Each number field with a decimal part is split into an integer part and
    ''' a one-digit fraction part, which the conversion joins with "." again.
    ''' </summary>
    Public Structure healthFileRecTemplate
        '****健康記録用レコード
        <VBFixedString(10)> Public healthYMD As String  '年月日     yyyy/mm/dd
        <VBFixedString(5)> Public healthJikoku As String  '時刻      hh:mm
        <VBFixedString(3)> Public healthMaxBlood As String  '最高血圧
        <VBFixedString(3)> Public healthMinBlood As String  '最低血圧
        <VBFixedString(3)> Public healthPulse As String  '脈拍
        <VBFixedString(20)> Public healthDrug As String  '服用薬
        <VBFixedString(20)> Public healthCondition As String  '体調
        <VBFixedString(3)> Public healthWeight As String  '体重＊
        <VBFixedString(2)> Public healthTaiSibo As String  '体脂肪率＊
        <VBFixedString(1)> Public healthWeight2 As String  '体重小数点以下＊
        <VBFixedString(1)> Public healthTaiSibo2 As String '体脂肪率小数点以下＊
        <VBFixedString(2)> Public healthTaion As String  '体温＊
        <VBFixedString(1)> Public healthTaion2 As String  '体温小数点以下＊
        <VBFixedString(4)> Public healthData11 As String '計測項目１－１
        <VBFixedString(1)> Public healthData12 As String '計測項目１－２
        <VBFixedString(4)> Public healthData21 As String '計測項目２－１
        <VBFixedString(1)> Public healthData22 As String '計測項目２－２
        <VBFixedString(4)> Public healthData31 As String '計測項目３－１
        <VBFixedString(1)> Public healthData32 As String '計測項目３－２
        ''' <summary>
        ''' Pads the record to its full width. No code reads this field.
        ''' </summary>
        <VBFixedString(5)> Public healthFiller As String  '長さ調整用filler
    End Structure
    ''' <summary>
    ''' Base data folder read from the registry. Paths below are built by plain concatenation, so
    ''' this value must already end with a folder separator.
    ''' </summary>
    Dim TRZR_Path As String                             'データパス
    Dim HealthFolder As String                          '新健康記録用パス
    ''' <summary>
    ''' The Shift_JIS bytes of this string are folded by ResizeBytesArray into both the DES key and
    ''' the IV when each output file is written.
    ''' </summary>
    Dim healthCryptKey As String                          '暗号化キー
    ''' <summary>
    ''' One buffer is reused for every FileGet. Len of this structure also sets the record length
    ''' for FileOpen and for the record count taken from LOF.
    ''' </summary>
    Dim healthFileRec As New healthFileRecTemplate()     '健康記録用ファイル

    ''' <summary>
    ''' Because the constructor calls ShowDialog itself, creating the form runs the whole modal
    ''' dialog, and New returns only after the form closes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the base path and builds a prompt with three choices. They map to okBtn (convert now),
    ''' cancelBtn (never convert) and afterBtn (ask again later).
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '   初期設定
        TRZR_Path = GetSetting("TorbeRa.NP", "StartUp", "PATH")
        HealthFolder = TRZR_Path + "HealthFolder"
        healthCryptKey = "CRYPT_KEY_PLACEHOLDER"
        Label1.Text = ""
        Label1.Text = Label1.Text & "旧バージョンの徒然Diaryで記録した健康記録データが見つかりました。" & vbCrLf & vbCrLf
        Label1.Text = Label1.Text & "徒然Diary.NX用に変換しますか？" & vbCrLf & vbCrLf

        Label1.Text = Label1.Text & "①特別な理由が無い限り｢はい｣を選択して下さい。すぐに変換を行います。" & vbCrLf & vbCrLf
        Label1.Text = Label1.Text & "②｢いいえ｣を選択した場合は変換を行いません。後日行なうこともできません。" & vbCrLf & vbCrLf
        Label1.Text = Label1.Text & "③｢後で｣を選択した場合は、｢はい｣または｢いいえ｣が選択されるまで" & vbCrLf & _
                                    "　　起動の都度このメッセージが表示されます。"
        Me.ActiveControl = okBtn

    End Sub

   
    ''' <summary>
    ''' Runs the whole conversion on the UI thread before the click handler returns.
    ''' </summary>
    Private Sub okBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okBtn.Click
        Call HealthDataConvSub()
    End Sub

    ''' <summary>
    ''' Closes the form without writing the HealthConvDate setting. After a conversion attempt, this
    ''' same button is relabeled as the continue button.
    ''' </summary>
    Private Sub afterBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles afterBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation first. Answering No returns to the dialog with nothing saved.
    ''' </summary>
    Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click
        Dim msg As MsgBoxResult

        msg = MsgBox("健康の記録データの変換がキャンセルされました。今後変換することはできません。よろしいですか？", MsgBoxStyle.YesNo)    '＜警告＞
        If msg = MsgBoxResult.No Then Exit Sub
        ' The "N" prefix plus today's date marks the conversion as declined. A finished conversion
        ' stores "Y" instead.
        SaveSetting("TorbeRa.NP", "DataConv", "HealthConvDate", "N" & Today())
        Me.Close()
    End Sub

    ''' <summary>
    ''' Walks every day from 2000/01/01 to today and maps each day to a record number. It reads that
    ''' record if the file holds it and writes one DES-encrypted Shift_JIS text file per day that
    ''' has any data.
    ''' </summary>
    Private Sub HealthDataConvSub()
        Dim i As Integer
        Dim filenumber As Integer
        Dim healthFile As String
        Dim record As Integer
        Dim convDate As Date
        Dim healthWEIGHT As String
        Dim healthTaiSibo As String
        Dim healthTaion As String
        Dim healthData11 As String
        Dim healthData21 As String
        Dim healthData31 As String

        '==================================================================
        Dim healthDatFile As String
        Dim insText As String
        Dim textByte() As Byte
        Dim des As DESCryptoServiceProvider
        Dim cryptTextByte() As Byte
        Dim fs As FileStream
        Dim encryptor As ICryptoTransform
        Dim cs As CryptoStream

        Cursor.Current = Cursors.WaitCursor
        Label1.Text = "変換中です。暫くお待ち下さい．．．．。"
        ' All three buttons are disabled because DoEvents inside the loop would otherwise let a
        ' click start a second conversion or close the form mid-run.
        okBtn.Enabled = False
        cancelBtn.Enabled = False
        afterBtn.Enabled = False

        filenumber = FreeFile()
        healthFile = TRZR_Path & "healthFile.dat"
        Try
            ' If the source file is missing, this call throws, and control goes straight to the
            ' failure message in Catch.
            File.SetAttributes(healthFile, FileAttributes.Normal)       '一応、読み取り専用属性を解除する
            File.SetAttributes(healthFile, FileAttributes.Archive)
            FileOpen(filenumber, healthFile, OpenMode.Random, , , Len(healthFileRec))

            ' convDate is a Date. The loop assigns it from strings and compares it with a
            ' formatted string through implicit conversion.
            convDate = "2000/01/01"
            Do While convDate <= Today.ToString("yyyy/MM/dd")
                ' Records are indexed by day: 2000/01/01 is record 1 and 2000/02/01 is record 32.
                record = DateDiff(DateInterval.Day, #1/1/2000#, convDate) + 1
                ' LOF divided by the record length gives the number of whole records. A file of
                ' 400 records stops reading after record 400 (2001/02/03), and later days are
                ' skipped.
                If CInt(LOF(filenumber) \ Len(healthFileRec)) >= record And _
                                                record > 0 Then
                    healthFileRec.healthDrug = Space(Len(healthFileRec.healthDrug))
                    healthFileRec.healthCondition = Space(Len(healthFileRec.healthCondition))
                    FileGet(filenumber, healthFileRec, record)
                    ' Example: "65" and "3" give "65.3", which stays "65.3". "5" with a blank
                    ' fraction gives "5.", formatted as "5.0". Two blanks give ".", whose Val is
                    ' 0, so the result is empty; a true zero is therefore also treated as no
                    ' entry.
                    healthWEIGHT = Trim(healthFileRec.healthWeight) & "." & Trim(healthFileRec.healthWeight2)
                    If Val(healthWEIGHT) = 0 Then
                        healthWEIGHT = ""
                    Else
                        healthWEIGHT = Val(healthWEIGHT).ToString("##0.0")
                    End If

                    healthTaiSibo = Trim(healthFileRec.healthTaiSibo) & "." & Trim(healthFileRec.healthTaiSibo2)
                    ' The same zero-means-empty rule and one-decimal format apply as for weight.
                    healthTaiSibo = IIf(Val(healthTaiSibo) = 0, "", (Val(healthTaiSibo).ToString("##0.0")))


                    healthTaion = Trim(healthFileRec.healthTaion) & "." & Trim(healthFileRec.healthTaion2)
                    healthTaion = IIf(Val(healthTaion) = 0, "", (Val(healthTaion).ToString("##0.0")))


                    ' The three measurement items use a 4-character integer part plus a one-digit
                    ' fraction.
                    healthData11 = Trim(healthFileRec.healthData11) & "." & Trim(healthFileRec.healthData12)
                    healthData11 = IIf(Val(healthData11) = 0, "", (Val(healthData11).ToString("##0.0")))


                    healthData21 = Trim(healthFileRec.healthData21) & "." & Trim(healthFileRec.healthData22)
                    healthData21 = IIf(Val(healthData21) = 0, "", (Val(healthData21).ToString("##0.0")))


                    healthData31 = Trim(healthFileRec.healthData31) & "." & Trim(healthFileRec.healthData32)
                    healthData31 = IIf(Val(healthData31) = 0, "", (Val(healthData31).ToString("##0.0")))

                    If Not System.IO.Directory.Exists(TRZR_Path & "HealthFolder\") Then
                        System.IO.Directory.CreateDirectory(TRZR_Path & "HealthFolder\")
                    End If
                    ' The file name comes from the record's own date field with the slashes
                    ' removed, so "2000/01/15" becomes "20000115.dat".
                    healthDatFile = TRZR_Path & "HealthFolder\" & Replace(healthFileRec.healthYMD, "/", "") & ".dat"
                    ' An existing output file is removed first, so a day whose record is now empty
                    ' leaves no file behind. File.Delete does not throw when the file does not
                    ' exist.
                    File.Delete(healthDatFile)

                    ' A file is written only if at least one field carries a value.
                    If (Trim(healthFileRec.healthJikoku) <> "" Or _
                        Trim(healthFileRec.healthMaxBlood) <> "" Or _
                        Trim(healthFileRec.healthMinBlood) <> "" Or _
                        Trim(healthFileRec.healthPulse) <> "" Or _
                        healthWEIGHT <> "" Or _
                        healthTaiSibo <> "" Or _
                        healthTaion <> "" Or _
                        healthData11 <> "" Or _
                        healthData21 <> "" Or _
                        healthData31 <> "" Or _
                        Trim(healthFileRec.healthDrug) <> "" Or _
                        Trim(healthFileRec.healthCondition) <> "") Then
                        ' Marker lines separate three sections: the comma-separated measurements,
                        ' the drug text and the condition text. Commas in the free text are turned
                        ' into periods so they cannot be mistaken for separators.
                        insText = "%%%===01" & vbCrLf & _
                    healthFileRec.healthYMD & "," & _
                    Trim(healthFileRec.healthJikoku) & "," & _
                    Trim(healthFileRec.healthMaxBlood) & "," & _
                    Trim(healthFileRec.healthMinBlood) & "," & _
                    Trim(healthFileRec.healthPulse) & "," & _
                    healthWEIGHT & "," & _
                    healthTaiSibo & "," & _
                    healthTaion & "," & _
                    healthData11 & "," & _
                    healthData21 & "," & _
                    healthData31 & vbCrLf & _
                    "%%%===03" & vbCrLf & _
                    Replace(Trim(healthFileRec.healthDrug), ",", ".") & vbCrLf & _
                    "%%%===05" & vbCrLf & _
                    Replace(Trim(healthFileRec.healthCondition), ",", ".")
                        textByte = Encoding.GetEncoding("Shift_JIS").GetBytes(insText)

                        des = New DESCryptoServiceProvider()
                        cryptTextByte = Encoding.GetEncoding("Shift_JIS").GetBytes(healthCryptKey)
                        ' DES uses an 8-byte key and an 8-byte block. Both arrays are folded from
                        ' the same key-string bytes to that length.
                        des.Key = ResizeBytesArray(cryptTextByte, des.Key.Length)
                        des.IV = ResizeBytesArray(cryptTextByte, des.IV.Length)

                        fs = New FileStream(healthDatFile, _
                                            FileMode.Create, _
                                            FileAccess.Write)
                        encryptor = des.CreateEncryptor()
                        ' The provider's defaults (CBC mode, PKCS7 padding) apply here.
                        cs = New CryptoStream(fs, encryptor, CryptoStreamMode.Write)

                        cs.Write(textByte, 0, textByte.Length)

                        ' Closing the CryptoStream writes the final padded block. It must happen
                        ' before the FileStream is closed, or the file ends short.
                        cs.Close()
                        fs.Close()
                    End If
                End If
                ' Moves to the next day by formatting the date and converting it back into the
                ' Date variable.
                convDate = DateAdd(DateInterval.Day, 1, convDate).ToString("yyyy/MM/dd")
                ' Lets the label repaint and keeps the window responsive during the long
                ' day-by-day loop.
                System.Windows.Forms.Application.DoEvents()
            Loop
            Label1.Text = ""
            Label1.Text = Label1.Text & "健康記録データの変換が正常に終了しました。" & vbCrLf & vbCrLf
            Label1.Text = Label1.Text & "｢継続｣ボタンをクリックして徒然Diary.NXの起動を続けて下さい。" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            Label1.Text = Label1.Text & "徒然Diary.NXへの移行が完了した時点で､徒然Diaryで記録したデータ" & vbCrLf
            Label1.Text = Label1.Text & "（日記用ﾙｰﾄﾌｫﾙﾀﾞ\helathFile.dat）を削除して下さい。" & vbCrLf
            Label1.Text = Label1.Text & "しなくても動作に支障はありませんが､削除によって不要なﾃﾞｰﾀが消滅します。"
            ' The "Y" prefix plus the date records that the conversion finished.
            SaveSetting("TorbeRa.NP", "DataConv", "HealthConvDate", "Y" & Today)

        Catch ex As Exception
            ' Any exception stops the whole run. Day files already written stay in place, and no
            ' HealthConvDate setting is saved.
            Label1.Text = ""
            Label1.Text = Label1.Text & "何らかの理由により徒然Diary.NX用に変換することができませんでした。" & vbCrLf & vbCrLf
            Label1.Text = Label1.Text & "①原因を調査の上、作者のHPからダウンロードした変換用ソフトで再度変換処理を試みて下さい。" & vbCrLf & vbCrLf
            Label1.Text = Label1.Text & "②このまま｢継続｣ボタンをクリックして徒然Diary.NXを起動して下さい。" & vbCrLf
            Label1.Text = Label1.Text & "この場合、徒然Diaryで入力した健康記録データは利用できませんが、"
            Label1.Text = Label1.Text & "他の機能はすべて正常に利用できます。"
            Label1.ForeColor = System.Drawing.Color.Red

        End Try

        ' After either outcome only afterBtn remains, relabeled as the continue button.
        okBtn.Visible = False
        cancelBtn.Visible = False
        afterBtn.Enabled = True
        afterBtn.Text = "継続"
        FileClose(filenumber)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Always returns exactly newSize bytes. A shorter input is copied and zero-padded: 5 bytes
    ''' into 8 leaves the last 3 bytes zero. A longer input is XOR-folded cyclically: with 10 bytes
    ''' into 8, byte 0 becomes b0 Xor b8, byte 1 becomes b1 Xor b9, and bytes 2 to 7 are copied
    ''' unchanged.
    ''' </summary>
    Function ResizeBytesArray(ByVal bytes() As Byte, ByVal newSize As Integer) As Byte()
        Dim newBytes(newSize - 1) As Byte
        If bytes.Length <= newSize Then
            For i As Integer = 0 To bytes.Length - 1
                newBytes(i) = bytes(i)
            Next
        Else
            Dim pointer As Integer = 0
            For i As Integer = 0 To bytes.Length - 1
                newBytes(pointer) = newBytes(pointer) Xor bytes(i)
                pointer += 1
                If pointer >= newBytes.Length Then
                    pointer = 0
                End If
            Next
        End If
        Return newBytes
    End Function
End Class
