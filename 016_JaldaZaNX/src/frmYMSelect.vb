''' <summary>
''' 全文検索の範囲（年月）を選ぶ小窓。argFirstYYLink～argEndYYLink の年から選び、OKで newYYMMLink に "yyyy/MM" を返す
''' </summary>
Public Class frmYMSelect
    Inherits Form
    ''' <summary>
    ''' Both lists use the DropDownList style and the Load handler always selects an item in each,
    ''' so their Text is always one of the listed values when OkBtn_Click joins them.
    ''' </summary>
    Friend WithEvents ComboYY As ComboBox, ComboMM As ComboBox, OkBtn As Button, CancelBtn As Button
    ''' <summary>
    ''' These hold the values passed in through the write-only properties; they must be set before
    ''' the form loads, because frmYMSelect_Load reads them only once.
    ''' </summary>
    Private firstYY As String, endYY As String, curYYMM As String
    ''' <summary>
    ''' Starts as "", so a form closed from its title bar without pressing either button reports ""
    ''' just as Cancel does.
    ''' </summary>
    Private newYYMM As String = ""

    Public WriteOnly Property argFirstYYLink As String
        Set(value As String)
            firstYY = value
        End Set
    End Property
    Public WriteOnly Property argEndYYLink As String
        Set(value As String)
            endYY = value
        End Set
    End Property
    Public WriteOnly Property argYYMMLink As String
        Set(value As String)
            curYYMM = value
        End Set
    End Property
    Public ReadOnly Property newYYMMLink As String
        Get
            Return newYYMM
        End Get
    End Property

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        ' Manual start position means the form opens at whatever Location is set before it is
        ' shown, rather than being centred.
        Me.StartPosition = FormStartPosition.Manual
        Me.Text = "年月の選択"
        Me.ClientSize = New Size(240, 70)
        ComboYY = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(8, 8), .Width = 80}
        ComboMM = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(96, 8), .Width = 60}
        OkBtn = New Button With {.Text = "OK", .Location = New Point(80, 38), .Width = 72}
        CancelBtn = New Button With {.Text = "キャンセル", .Location = New Point(158, 38), .Width = 72}
        Me.Controls.AddRange(New Control() {ComboYY, ComboMM, OkBtn, CancelBtn})
        ' Enter and Esc run the OK and Cancel Click handlers through these properties.
        Me.AcceptButton = OkBtn
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmYMSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If either bound is not numeric or the range is reversed, both fall back to the current
        ' year, so the year list always has at least one entry (e.g. "2020" to "2018" gives only
        ' this year).
        If Not IsNumeric(firstYY) OrElse Not IsNumeric(endYY) OrElse CInt(firstYY) > CInt(endYY) Then
            firstYY = Today.Year : endYY = Today.Year
        End If
        For y As Integer = CInt(firstYY) To CInt(endYY)
            ' The "0000" format keeps years four digits wide so they can match the year part of
            ' curYYMM in IndexOf below.
            ComboYY.Items.Add(y.ToString("0000"))
        Next
        For m As Integer = 1 To 12
            ComboMM.Items.Add(m.ToString("00"))
        Next
        ' The appended "/" makes sure cur has at least two elements: "2023/05" gives
        ' {"2023","05",""}, and "" or Nothing gives {"",""}, so cur(1) never goes out of range.
        Dim cur As String() = Split(curYYMM & "/", "/")
        ' IndexOf returns -1 for text not in the list, and Math.Max turns that into the first
        ' item; a month written as "5" rather than "05" therefore selects "01".
        ComboYY.SelectedIndex = Math.Max(0, ComboYY.Items.IndexOf(cur(0)))
        ComboMM.SelectedIndex = Math.Max(0, ComboMM.Items.IndexOf(cur(1)))
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        newYYMM = ComboYY.Text & "/" & ComboMM.Text
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        newYYMM = ""
        Me.Close()
    End Sub
End Class
