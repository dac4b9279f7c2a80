' Pops up a picker listing every value from kionLLimit to kionULimit in steps of 0.1, ten per row,
' and writes the clicked value into KionTextBox. Load builds, sizes and fills the grid, ascending
' when Order is 0 and descending when it is 1. Shown then sets LoadSw, so the hover and click
' handlers act only once the form is on screen. Each of the three close paths clears InputWinOpen
' and re-enables fmWeatherInput's ToolStrip1 before closing. FormClosed disposes the row font.
Imports TALNOREL_ClassLibrary

Public Class FrmKionSelect
    ''' <summary>
    ''' Stays False until Shown, so the cell handlers ignore mouse events raised while the grid is
    ''' still being built.
    ''' </summary>
    Private LoadSw As Boolean = False
    Private RowFont As Font

    Private Sub FrmKionSelect_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim DarkMode As New DarkMode
        DarkMode.ControlDarkMode(NX.DarkMode, Me, BaseMiddleColor, BaseMiddleColor2)
        DarkMode.DarkMode_DataGridView_Sub(NX.DarkMode, DataGridView1, BaseMiddleColor, BaseMiddleColor2)

        'DPI対応
        With Me.CreateGraphics()
            ' Scale factors against the 96 DPI baseline. At 144 DPI both are 1.5, so a 35-pixel
            ' column becomes 52 (52.5 rounded to even on assignment).
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With

        Me.Location = pLocation2

        Dim DataGridWidth As Integer = 0
        Dim DataGridHeight As Integer = 0
        Dim formHeight As Integer

        ' Gives one row per whole unit in the range. For example, limits -5 and 3 give 9 rows and
        ' 90 cells but only 81 values, so the last row holds just 3.0.
        Dim size As Integer = kionULimit - kionLLimit + 1

        Dim i As Integer
        Dim j As Integer

        DataGridView1.RowCount = size
        DataGridView1.ColumnCount = 10

        DataGridView1.RowHeadersVisible = False
        DataGridView1.ColumnHeadersVisible = False
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = False

        DataGridView1.ReadOnly = True
        DataGridView1.ShowCellToolTips = False
        DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.None

        For i = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).Width = 35 * perDPIX
            DataGridWidth = DataGridWidth + DataGridView1.Columns(i).Width
        Next

        RowFont = New Font("Arial", 9)
        For i = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(i).Height = 17 * perDPIY
            DataGridView1.Rows(i).DefaultCellStyle.Font = RowFont
            DataGridHeight = DataGridHeight + DataGridView1.Rows(i).Height
        Next

        DataGridView1.Location = New System.Drawing.Point(2, 2)
        DataGridView1.Width = DataGridWidth + 18 * perDPIX
        DataGridView1.Height = DataGridHeight

        ' 27 * perDPIY is the margin between the grid height and the form height. It is also
        ' subtracted again when the form is clamped below.
        formHeight = DataGridView1.Height + 27 * perDPIY

        ' Keeps the form's bottom inside the screen's working area by shortening the form and the
        ' grid together.
        If Me.Top + formHeight > Screen.GetWorkingArea(Me).Bottom Then
            formHeight = Screen.GetWorkingArea(Me).Bottom - Me.Top
            DataGridView1.Height = formHeight - 27 * perDPIY
        End If

        Me.Size = New Point(DataGridView1.Width + 4 * perDPIX, formHeight)

        Select Case Order
            Case 0
                ' Values are counted as integer tenths, so the stepping has no float drift. Each
                ' cell shows j / 10, for example -5 as "-0.5", and the bound check leaves the
                ' leftover cells of the last row unset.
                j = kionLLimit * 10
                For i = 0 To DataGridView1.RowCount - 1
                    For k = 0 To DataGridView1.ColumnCount - 1
                        If j <= kionULimit * 10 Then
                            DataGridView1.Item(k, i).Value = CSng(j / 10).ToString("##0.0")
                            j += 1
                        End If
                    Next
                Next
            Case 1
                ' Same fill in reverse, starting from the upper limit and counting down to the
                ' lower one.
                j = kionULimit * 10
                For i = 0 To DataGridView1.RowCount - 1
                    For k = 0 To DataGridView1.ColumnCount - 1
                        If j >= kionLLimit * 10 Then
                            DataGridView1.Item(k, i).Value = CSng(j / 10).ToString("##0.0")
                            j -= 1
                        End If
                    Next
                Next
        End Select
    End Sub

    Private Sub FrmKionSelect_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        DataGridView1.ClearSelection()
        CloseButton.Focus()
        LoadSw = True
    End Sub

    Private Sub FrmKionSelect_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If RowFont IsNot Nothing Then
            RowFont.Dispose()
            RowFont = Nothing
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles CloseButton.Click
        InputWinOpen = False
        fmWeatherInput.ToolStrip1.Enabled = True

        Me.Close()
    End Sub

    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        ' Unset cells fail the <> "" test, so the blank tail of the last row gets no highlight or
        ' tooltip.
        If LoadSw AndAlso DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value <> "" Then
            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.LightBlue
            DataGridView1.Item(e.ColumnIndex, e.RowIndex).ToolTipText = DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value
            DataGridView1.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub DataGridView1_CellMouseLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        If LoadSw Then
            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.DefaultCellStyle.BackColor
            DataGridView1.Cursor = Cursors.Default
            DataGridView1.Item(e.ColumnIndex, e.RowIndex).ToolTipText = ""
        End If
    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' Only a left click on a filled cell picks a value. The text is parsed back with CSng and
        ' re-formatted as "#0.0", and the caret is placed after the last character.
        If LoadSw AndAlso (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value <> "" Then
            KionTextBox.Text = CSng(DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value).ToString("#0.0")
            KionTextBox.Select(KionTextBox.Text.Length, 0)

            InputWinOpen = False
            fmWeatherInput.ToolStrip1.Enabled = True

            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click
        ' Closes the form with KionTextBox cleared instead of a value picked, restoring the same
        ' shared state as the other close paths.
        KionTextBox.Text = ""

        InputWinOpen = False
        fmWeatherInput.ToolStrip1.Enabled = True
        Me.Close()
    End Sub
End Class
