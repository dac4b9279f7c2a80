Imports Microsoft.Win32
Imports TALNOREL_ClassLibrary

Namespace TorbeRa.NX
''' <summary>
''' A login dialog that checks the typed password against one stored with GetSetting under
''' "TorbeRa.NP"/"login", and closes normally only when they match. CloseSw marks that success path;
''' any other close ends the whole application in FormClosing. LoadSw stays False until the form is
''' first shown, so change handlers that fire during setup do nothing. The form opens cut off at
''' Panel1's top. The owner-code link, visible only when an owner code is stored, expands the form
''' to show a hint area that describes the stored password once the correct owner code is entered.
''' </summary>
Public Class frmLogin

    ''' <summary>
    ''' Set True only by a successful login; FormClosing reads it to decide whether to end the
    ''' process.
    ''' </summary>
    Private CloseSw As Boolean = False
    Private LoadSw As Boolean = False

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BaseColorCompAndRenderSub(MainBgColor)

        Dim DM As New DarkMode
        DM.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        ' Cutting the height at Panel1.Top hides Panel1 and everything below it until LinkLabel1
        ' is clicked.
        Me.Height = Panel1.Top
        CornerRoundSub(Me)
        LinkLabel1.Visible = IIf(GetSetting("TorbeRa.NP", "login", "OrnerCode", "") = "", False, True)
        Label3.BorderStyle = BorderStyle.None
        Label3.Text = ""
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        TextBox1.Focus()
        LoadSw = True
    End Sub
    Private Sub frmLogin_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' End terminates the process, so a close without a matching password never returns control
        ' to the caller.
        If CloseSw = False Then End
    End Sub

    Public Sub frmLogin_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim TRGD As New Gradation()
        TRGD.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, Color.White, 3)
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If LoadSw Then
            ' Checked removes the mask; unchecked masks each character with an asterisk.
            TextBox1.PasswordChar = IIf(CheckBox1.Checked, "", "*")
            TextBox1.Focus()
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged
        If LoadSw Then
            ' Clears the error message as soon as either box is edited.
            Label3.Text = ""
        End If
    End Sub
    Private Sub loginBtn_Click(sender As Object, e As EventArgs) Handles loginBtn.Click
        ' An exact, case-sensitive string comparison with the stored value.
        If GetSetting("TorbeRa.NP", "login", "password", "") = TextBox1.Text Then
            CloseSw = True
            Me.Close()
        Else
            Label3.Text = "パスワードが間違っています"
            TextBox1.SelectAll()
            TextBox1.Focus()
        End If
    End Sub

    Private Sub cancelBtn_Click(sender As Object, e As EventArgs) Handles cancelBtn.Click
        Me.Close()
        End
    End Sub

    Private Sub LinkLabel1_Click(sender As Object, e As EventArgs) Handles LinkLabel1.Click
        LinkLabel1.Visible = False
        ' The extra 16 pixels leave a margin below Panel1. CornerRoundSub is called again because
        ' the rounded shape depends on the new size.
        Me.Height = Panel1.Bottom + 16
        Me.Refresh()
        CornerRoundSub(Me)
    End Sub
    Private Sub HintBtn_Click(sender As Object, e As EventArgs) Handles HintBtn.Click
        Dim pwd As String = GetSetting("TorbeRa.NP", "login", "password", "")
        Dim kinds As String
        Dim pwdLen As Integer = pwd.Length()

        ' A hint is shown only when TextBox2 exactly matches the stored owner code.
        If TextBox2.Text = GetSetting("TorbeRa.NP", "login", "OrnerCode", "") Then
            If DetailHint = False Then
                Dim hasDigit As Boolean = False
                Dim hasUpper As Boolean = False
                Dim hasLower As Boolean = False
                Dim hasSymbol As Boolean = False
                For i As Integer = 0 To pwdLen - 1
                    If Char.IsDigit(pwd, i) = True Then hasDigit = True
                    If Char.IsUpper(pwd, i) = True Then hasUpper = True
                    If Char.IsLower(pwd, i) = True Then hasLower = True
                    ' Any character that is not a letter or digit, spaces included, counts as a
                    ' symbol. A letter with no case sets none of the four flags.
                    If Char.IsLetterOrDigit(pwd, i) = False Then hasSymbol = True
                Next

                kinds = ""
                If hasDigit = True Then kinds = kinds & "数字"
                ' Kinds are always listed in this fixed order, whatever their position in the
                ' password. For "aB3", the order is digit, upper, lower.
                If hasUpper = True Then kinds = kinds & IIf(kinds = "", "英大文字", "､英大文字")
                If hasLower = True Then kinds = kinds & IIf(kinds = "", "英小文字", "､英小文字")
                If hasSymbol = True Then kinds = kinds & IIf(kinds = "", "記号", "､記号")

                Label4.Padding = New Padding(10, 10, 0, 0)
                Label4.Text = "パスワードは " & kinds & "で構成される" & pwdLen & "桁の文字列です。"
                Label4.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)

            Else
                Dim pattern As String = ""
                For i As Integer = 0 To pwdLen - 1
                    ' The branches are checked in order, so each character adds exactly one mark.
                    ' For example, "Ab1!" becomes "Ａａ１＃", and an uncased letter falls through to
                    ' "＃".
                    If Char.IsDigit(pwd, i) = True Then
                        pattern = pattern & "１"
                    ElseIf Char.IsUpper(pwd, i) = True Then
                        pattern = pattern & "Ａ"
                    ElseIf Char.IsLower(pwd, i) = True Then
                        pattern = pattern & "ａ"
                    Else
                        pattern = pattern & "＃"
                    End If
                Next

                Label4.Padding = New Padding(0, 0, 0, 0)
                Label4.Text = "パスワードは" & pwdLen & "桁で、" & ControlChars.Cr _
                            & ControlChars.Lf & "その構成は、" & pattern & " です。" & ControlChars.Cr _
                            & ControlChars.Lf
                Label4.Text = Label4.Text + "(1=数字､A=英大文字､a=英小文字､#=記号を意味します)"
                Label4.ForeColor = IIf(DarkMode, Color.Aqua, Color.Blue)
            End If

            ' The early return skips the final focus step and leaves the caret in the password
            ' box.
            TextBox1.Focus()
            Return

        Else
            Label4.Padding = New Padding(20, 10, 0, 0)
            Label4.Text = ControlChars.Cr & ControlChars.Lf & "正しいオーナーコードではありません"
            Label4.ForeColor = Color.Red
        End If
        ' Reached only after a wrong owner code, so the user can retype it.
        TextBox2.Focus()

    End Sub

End Class
End Namespace
