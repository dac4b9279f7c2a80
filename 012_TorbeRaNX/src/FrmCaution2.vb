Namespace TorbeRa.NX
''' <summary>
''' 本文の読み込みが最後まで終わらなかった時の注意。チェックすると StartUp/HonbunAbort を
''' True にして次回から表示しない。
''' </summary>
Public Class FrmCaution2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only through RetryCtrLink and read in Load, so the caller must set it before showing the
    ''' form; otherwise the message reports the default of 0 reads.
    ''' </summary>
    Private RetryCtr As Integer
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CloseBtn As Button

    ''' <summary>読み込みを試みた回数</summary>
    Public WriteOnly Property RetryCtrLink() As Integer
        Set(value As Integer)
            RetryCtr = value
        End Set
    End Property

    Public Sub New()
        Label1 = New Label With {.Location = New Point(16, 16), .Size = New Size(560, 80), .Font = New Font("メイリオ", 11),
                                 .TextAlign = ContentAlignment.MiddleCenter}
        CloseBtn = New Button With {.Location = New Point(231, 104), .Size = New Size(130, 30), .Text = "閉じる", .Name = "CloseBtn"}
        CheckBox1 = New CheckBox With {.Location = New Point(150, 144), .AutoSize = True, .Name = "CheckBox1",
                                       .Text = "チェックすると次回からこのウィンドウは表示しません"}
        Me.Controls.AddRange(New Control() {Label1, CloseBtn, CheckBox1})
        Me.ClientSize = New Size(592, 176)
        Me.BackColor = Color.Pink
        ' With no border there is no title bar, so CloseBtn is the visible way to dismiss the form
        ' and save the checkbox.
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.TopMost = True
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "警告"
    End Sub

    Private Sub FrmCaution2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Built in Load rather than in the constructor so that it sees the RetryCtr set after
        ' construction; for example, a RetryCtr of 3 gives "本文を3回読み込みましたが…".
        Label1.Text = "注意して下さい。" & vbCrLf &
                      "本文を" & RetryCtr.ToString & "回読み込みましたが、最後まで表示できなかった可能性があります。" & vbCrLf &
                      "一旦別の日に移動してから、もう一度開き直して下さい。"
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        ' Writes "True" or "False" on every click, so closing with the box clear overwrites an
        ' earlier True; closing the form any other way saves nothing.
        SaveSetting("TorbeRa.NP", "StartUp", "HonbunAbort", CheckBox1.Checked.ToString)
        Me.Close()
    End Sub
End Class
End Namespace
