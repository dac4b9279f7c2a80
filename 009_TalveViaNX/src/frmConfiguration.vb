''' <summary>
''' Dialog for editing MoneyNisu1 and MoneyNisu2. SaveBtn.Enabled works as the unsaved-changes flag:
''' any value change sets it, saving clears it, and closing asks for confirmation while it is set.
''' Saving writes both values to the registry and reloads them through RegistryGetSub.
''' </summary>
Public Class frmConfiguration
    'ダークモード対応
    Private Sub frmConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cDarkMode As New TRZR_ClassLibrary.DarkMode
        cDarkMode.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, Nothing)
        ' Opens just below the mouse pointer, 10 pixels scaled by perDPIY.
        Me.Location = New Point(Cursor.Position.X, Cursor.Position.Y + (10 * perDPIY))
        ' Assigning a value outside the control's Minimum or Maximum throws; a change here also
        ' raises ValueChanged, which enables SaveBtn.
        NumericUpDown1.Value = MoneyNisu1
        NumericUpDown2.Value = MoneyNisu2
    End Sub

    Private Sub frmConfiguration_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Runs after Load, clearing the flag that Load's own value assignments may have set.
        SaveBtn.Enabled = False
    End Sub

    Public Sub frmExport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim cGradation As New TRZR_ClassLibrary.Gradation
        cGradation.ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 1)
    End Sub

    ''' <summary>フォームクロージング・確認するかどうか</summary>
    Private Sub frmConfiguration_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SaveBtn.Enabled Then
            If MsgBox("変更した項目があります。無視して終了してもいいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "徒然マネー") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged
        SaveBtn.Enabled = True
    End Sub

    ''' <summary>閉じるボタンクリック・閉じる</summary>
    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    ''' <summary>設定保存ボタンクリック</summary>
    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        Dim Rc As String

        ' The Decimal value is implicitly converted to text before being saved.
        Rc = NumericUpDown1.Value
        SaveSetting("TalveVia.NX", "StartUp", "MoneyNisu1", Rc)
        Rc = NumericUpDown2.Value
        SaveSetting("TalveVia.NX", "StartUp", "MoneyNisu2", Rc)

        ' Reloading the settings updates the MoneyNisu globals to the values just saved.
        RegistryGetSub()

        ' Clearing the flag before Close keeps FormClosing from asking the discard question.
        SaveBtn.Enabled = False
        Me.Close()
    End Sub
End Class
