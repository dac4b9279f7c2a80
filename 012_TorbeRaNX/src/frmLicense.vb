Imports Microsoft.Win32
Namespace TorbeRa.NX
''' <summary>
''' ライセンスの登録画面。登録されたキーが使用開始日のキーと一致しない間、起動時に表示する。
''' 正しいキーが入力された時だけライセンス名とキーを保存し、それ以外は試用のまま続ける。
''' </summary>
Public Class frmLicense
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents UserText As TextBox
    Friend WithEvents KeyText As TextBox
    Friend WithEvents OkBtn As Button
    Friend WithEvents TrialBtn As Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Label1 = New Label With {.Location = New Point(16, 12), .Size = New Size(520, 120),
            .Text = "【ライセンスについて】" & vbCrLf &
                    "徒然Diary.NXはシェアウェアです｡継続利用される場合はライセンスを取得して下さい。" & vbCrLf &
                    "ライセンスの適用範囲はパソコン１台とし、パソコン１台につき１個のライセンスが必要です。" & vbCrLf &
                    "お支払い後にメールでお送りするライセンス名とライセンスキーを下に入力して下さい。" & vbCrLf &
                    "登録しない場合は「試用を続ける」を押して下さい。"}
        Label2 = New Label With {.Location = New Point(16, 140), .AutoSize = True, .Text = "ライセンス名"}
        UserText = New TextBox With {.Location = New Point(130, 137), .Size = New Size(300, 23), .Name = "UserText"}
        Label3 = New Label With {.Location = New Point(16, 172), .AutoSize = True, .Text = "ライセンスキー"}
        KeyText = New TextBox With {.Location = New Point(130, 169), .Size = New Size(300, 23), .Name = "KeyText"}
        Label4 = New Label With {.Location = New Point(16, 204), .Size = New Size(520, 20), .ForeColor = Color.Red, .Text = ""}
        OkBtn = New Button With {.Location = New Point(300, 232), .Size = New Size(110, 28), .Text = "登録", .Name = "OkBtn"}
        TrialBtn = New Button With {.Location = New Point(420, 232), .Size = New Size(110, 28), .Text = "試用を続ける", .Name = "TrialBtn"}
        Me.Controls.AddRange(New Control() {Label1, Label2, UserText, Label3, KeyText, Label4, OkBtn, TrialBtn})
        Me.ClientSize = New Size(550, 272)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "ライセンスの登録 - 徒然Diary.NX"
        Me.AcceptButton = OkBtn
        Me.CancelButton = TrialBtn
    End Sub

    Private Sub frmLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Prefills the licence name from the stored setting; it stays empty when none is stored.
        UserText.Text = GetSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", "LicenseUser", "")
    End Sub

    ''' <summary>
    ''' キーが使用開始日のキーと一致した時だけ登録して閉じる。一致しない時は何も保存しない。
    ''' </summary>
    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        If UserText.Text.Trim = "" Then
            Label4.Text = "ライセンス名を入力して下さい"
            UserText.Focus()
            Exit Sub
        End If
        ' The expected key is computed from setupYmd, so a key matches only for that start date;
        ' surrounding whitespace in the input is ignored.
        If KeyText.Text.Trim <> Mdライセンスキー.LicensekeyFunction(setupYmd) Then
            Label4.Text = "ライセンスキーが正しくありません"
            KeyText.SelectAll()
            KeyText.Focus()
            Exit Sub
        End If

        ' Only after a match are the key written under the current user's registry and the name
        ' saved, and setupFlag set.
        Dim regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\SYTATIA\Application\Option")
        regKey.SetValue("TorbeRa.NX", KeyText.Text.Trim)
        regKey.Close()
        SaveSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", "LicenseUser", UserText.Text.Trim)
        Mdライセンスキー.setupFlag = True
        MsgBox("ライセンスを登録しました。ありがとうございました。", MsgBoxStyle.Information, "徒然Diary.NX")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing here saves nothing.
    ''' </summary>
    Private Sub TrialBtn_Click(sender As Object, e As EventArgs) Handles TrialBtn.Click
        Me.Close()
    End Sub
End Class
End Namespace
