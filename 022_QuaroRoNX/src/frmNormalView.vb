''' <summary>
''' 記念写真の全件ビューア：写真のある日をすべて日付ごとに並べ、選んだ写真を拡大表示する
''' </summary>
Public Class frmNormalView
    Inherits Form
    Friend WithEvents ListView1 As ListView
    Friend PictureBox1 As PictureBox
    Friend Label1 As Label

    ''' <summary>
    ''' The constructor shows the form modally and disposes it, so creating an instance runs the
    ''' whole viewer.
    ''' </summary>
    Public Sub New()
        CommonInitializeSub(Me)
        Me.Text = "記念写真の全件ビューア"
        ViewerLayoutSub(Me, ListView1, PictureBox1, Label1)
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Loads in Shown so the window appears before the scan of every photo day. There is no limit,
    ''' since Integer.MaxValue is passed.
    ''' </summary>
    Private Sub frmNormalView_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.WaitCursor
        ListView1.BeginUpdate()
        For Each ymd As String In PhotoDaysGetFunction()
            PhotoListAddFunction(ymd, ListView1, "", Integer.MaxValue)
        Next
        ListView1.EndUpdate()
        Me.Cursor = Cursors.Default
        Label1.Text = ListView1.Groups.Count & "日、" & ListView1.Items.Count & "枚の記念写真"
        ' Selecting the first item triggers PhotoShowSub, which replaces the count text in Label1.
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then PhotoShowSub(ListView1.SelectedItems(0), PictureBox1, Label1)
    End Sub

    Private Sub frmNormalView_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
