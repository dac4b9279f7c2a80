''' <summary>
''' 顔文字の入力ダイアログ（frmFaceMarkAdd から呼ばれる）
''' pFaceMark / pFaceYomi / pFaceColor を受け取り、登録ボタンで rSaveFlag と r～ を返す
''' </summary>
Public Class frmFaceMarkInput
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As New TextBox         '顔文字
    Friend WithEvents TextBox2 As New TextBox         '読み
    Friend WithEvents ColorBtn As New Button          '文字色
    Friend WithEvents OkBtn As New Button
    Friend WithEvents CancelBtn As New Button

    ''' <summary>
    ''' The caller fills the p fields before showing the dialog; Load copies them into the controls.
    ''' </summary>
    Public pFaceMark As String = ""
    Public pFaceYomi As String = ""
    Public pFaceColor As Color = Color.Black
    ''' <summary>
    ''' The r fields are meaningful only when rSaveFlag is True after the dialog closes.
    ''' </summary>
    Public rSaveFlag As Boolean = False
    Public rFaceMark As String = ""
    Public rFaceYomi As String = ""
    Public rFaceColor As Color = Color.Black

    Public Sub New()
        Me.Text = "顔文字の登録"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 130)
        Me.Font = New Font("メイリオ", 9)
        Me.Controls.Add(New Label With {.Text = "顔文字", .Location = New Point(12, 15), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "読み", .Location = New Point(12, 50), .AutoSize = True})
        TextBox1.SetBounds(70, 12, 200, 24)
        TextBox2.SetBounds(70, 47, 200, 24)
        ColorBtn.SetBounds(280, 12, 68, 26) : ColorBtn.Text = "文字色"
        OkBtn.SetBounds(180, 90, 80, 28) : OkBtn.Text = "登録"
        CancelBtn.SetBounds(268, 90, 80, 28) : CancelBtn.Text = "キャンセル"
        Me.Controls.AddRange(New Control() {TextBox1, TextBox2, ColorBtn, OkBtn, CancelBtn})
        ' Enter clicks 登録 and Esc clicks キャンセル, so keyboard use follows the same paths as the
        ' buttons.
        Me.AcceptButton = OkBtn
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmFaceMarkInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = pFaceMark
        TextBox2.Text = pFaceYomi
        '色の指定がない場合は黒
        TextBox1.ForeColor = If(pFaceColor.IsEmpty, Color.Black, pFaceColor)
        ' Reset at Load, so closing the window by its title bar reports "not saved".
        rSaveFlag = False
    End Sub

    Private Sub ColorBtn_Click(sender As Object, e As EventArgs) Handles ColorBtn.Click
        ' The colour dialog opens on the current text colour; cancelling it leaves that colour
        ' unchanged.
        Using cd As New ColorDialog With {.Color = TextBox1.ForeColor}
            If cd.ShowDialog(Me) = DialogResult.OK Then TextBox1.ForeColor = cd.Color
        End Using
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        '顔文字と読みはどちらも必要、タブと改行は保存形式の区切りなので除く
        If TextBox1.Text.Trim = "" OrElse TextBox2.Text.Trim = "" Then
            ' Input made only of whitespace is rejected. Accepted text is not trimmed, however: "
            ' (^^) " keeps its spaces.
            MsgBox("顔文字と読みを入力して下さい", MsgBoxStyle.Information, "徒然Diary.NX")
            Exit Sub
        End If
        ' Tabs and line breaks are removed anywhere in the text: "(^^)" followed by a tab becomes
        ' "(^^)".
        rFaceMark = TextBox1.Text.Replace(vbTab, "").Replace(vbCr, "").Replace(vbLf, "")
        rFaceYomi = TextBox2.Text.Replace(vbTab, "").Replace(vbCr, "").Replace(vbLf, "")
        ' The text box's fore colour is the chosen colour, so the result of ColorBtn reaches the
        ' caller through this line.
        rFaceColor = TextBox1.ForeColor
        rSaveFlag = True
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        rSaveFlag = False
        Me.Close()
    End Sub
End Class
