Namespace TorbeRa.NX
''' <summary>
''' 保存の確認表示。メニューからの保存では毎回、ツールバーからの保存では Startup/save が
''' False の間だけ表示する。チェックすると次回からツールバーでの保存時には表示しない。
''' </summary>
Public Class frmSave
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing store for MenuType, which callers set before the dialog is shown.
    ''' </summary>
    Private _MenuType As String = ""
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents OkBtn As Button

    ''' <summary>"mainmenu" または "toolbar"</summary>
    Public Property MenuType() As String
        Get
            Return _MenuType
        End Get
        Set(value As String)
            _MenuType = value
        End Set
    End Property

    Public Sub New()
        ' The label text is left empty here and filled in Load, once the date to report is known.
        Label1 = New Label With {.Location = New Point(16, 16), .Size = New Size(300, 40), .Font = New Font("メイリオ", 11)}
        CheckBox1 = New CheckBox With {.Location = New Point(16, 62), .AutoSize = True, .Name = "CheckBox1",
                                       .Text = "ツールバーで保存した時はこの表示を出さない"}
        OkBtn = New Button With {.Location = New Point(116, 94), .Size = New Size(100, 28), .Text = "OK", .Name = "OkBtn"}
        Me.Controls.AddRange(New Control() {Label1, CheckBox1, OkBtn})
        Me.ClientSize = New Size(332, 134)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "保存"
        ' Pressing Enter anywhere in the dialog clicks OK, so the checkbox choice is saved the
        ' same way as a mouse click.
        Me.AcceptButton = OkBtn
    End Sub

    Private Sub frmSave_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The colour is applied at Load rather than in the constructor, so the dialog picks up the
        ' shared BaseLightColor as it is when shown.
        Me.BackColor = BaseLightColor
        ' CurDate is shown as yyyy/MM/dd in the confirmation sentence.
        Label1.Text = CurDate.ToString("yyyy/MM/dd") & " の日記を保存しました。"
        ' The registry holds the text "True" or "False", which is converted to Boolean here. An
        ' absent key falls back to "False", leaving the box unchecked.
        CheckBox1.Checked = GetSetting("TorbeRa.NP", "Startup", "save", "False")
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        ' Boolean.ToString writes "True" or "False", the same text Load reads back. The setting is
        ' stored only when OK is clicked, so closing by the title bar keeps the old value.
        SaveSetting("TorbeRa.NP", "Startup", "save", CheckBox1.Checked.ToString)
        Me.Close()
    End Sub
End Class
End Namespace
