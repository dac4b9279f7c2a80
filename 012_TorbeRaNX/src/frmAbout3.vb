Namespace TorbeRa.NX
''' <summary>
''' バージョン情報。呼び出し側が LocationXLink/YLink で表示位置を決める。
''' </summary>
Public Class frmAbout3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Screen coordinates applied only in Load; if the caller sets neither property, the form opens
    ''' at 0,0.
    ''' </summary>
    Private LocationX As Integer
    Private LocationY As Integer
    Friend WithEvents Label1 As Label
    Friend WithEvents OkBtn As Button

    ''' <summary>
    ''' Must be assigned before Show, because the stored value is read only once, in Load.
    ''' </summary>
    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal value As Integer)
            LocationX = value
        End Set
    End Property
    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal value As Integer)
            LocationY = value
        End Set
    End Property

    Public Sub New()
        Label1 = New Label With {.Location = New Point(16, 16), .Size = New Size(330, 110)}
        OkBtn = New Button With {.Location = New Point(131, 132), .Size = New Size(100, 28), .Text = "閉じる", .Name = "OkBtn"}
        Me.Controls.AddRange(New Control() {Label1, OkBtn})
        Me.ClientSize = New Size(362, 172)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        ' Manual start position, so the Location set in Load is used as given.
        Me.StartPosition = FormStartPosition.Manual
        ' KeyPreview lets the form see Escape even while the button has focus.
        Me.KeyPreview = True
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "バージョン情報"
        Me.AcceptButton = OkBtn
    End Sub

    Private Sub frmAbout3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = BaseLightColor
        ' An empty default means a missing value shows the trial text.
        Dim user As String = GetSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", "LicenseUser", "")
        Label1.Text = My.Application.Info.ProductName & vbCrLf &
                      String.Format("Version {0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build) & vbCrLf &
                      My.Application.Info.Copyright & vbCrLf & vbCrLf &
                      IIf(user = "", "(試用中)", "ライセンス：" & user)
        Me.Location = New System.Drawing.Point(LocationX, LocationY)
    End Sub

    Private Sub frmAbout3_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' CancelButton is not set on this form, so Escape is handled here.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        Me.Close()
    End Sub
End Class
End Namespace
