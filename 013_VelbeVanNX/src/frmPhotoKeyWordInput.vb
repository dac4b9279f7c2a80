''' <summary>
''' 写真キーワードの入力ダイアログ（frmPhotoKeyWordAdd から呼ばれる）
''' pKeyWord を受け取り、登録ボタンで rSaveFlag と rKeyWord を返す
''' </summary>
Public Class frmPhotoKeyWordInput
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As New TextBox
    Friend WithEvents OkBtn As New Button
    Friend WithEvents CancelBtn As New Button

    ''' <summary>
    ''' The same protocol as the face mark dialog: pKeyWord goes in, and rKeyWord is valid only when
    ''' rSaveFlag is True.
    ''' </summary>
    Public pKeyWord As String = ""
    Public rSaveFlag As Boolean = False
    Public rKeyWord As String = ""

    Public Sub New()
        Me.Text = "写真キーワードの登録"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 95)
        Me.Font = New Font("メイリオ", 9)
        Me.Controls.Add(New Label With {.Text = "キーワード", .Location = New Point(12, 15), .AutoSize = True})
        TextBox1.SetBounds(90, 12, 258, 24)
        OkBtn.SetBounds(180, 55, 80, 28) : OkBtn.Text = "登録"
        CancelBtn.SetBounds(268, 55, 80, 28) : CancelBtn.Text = "キャンセル"
        Me.Controls.AddRange(New Control() {TextBox1, OkBtn, CancelBtn})
        Me.AcceptButton = OkBtn
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmPhotoKeyWordInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = pKeyWord
        ' Reset, so closing by the title bar counts as a cancel.
        rSaveFlag = False
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        ' Whitespace-only input is rejected before anything is stored.
        If TextBox1.Text.Trim = "" Then
            MsgBox("キーワードを入力して下さい", MsgBoxStyle.Information, "徒然Diary.NX")
            Exit Sub
        End If
        '改行とタブは除く
        rKeyWord = TextBox1.Text.Trim.Replace(vbTab, "").Replace(vbCr, "").Replace(vbLf, "")
        ' rKeyWord is trimmed first and then stripped of tabs and line breaks, so " a<tab>b "
        ' becomes "ab". The flag is set only after the value is ready.
        rSaveFlag = True
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        rSaveFlag = False
        Me.Close()
    End Sub
End Class
