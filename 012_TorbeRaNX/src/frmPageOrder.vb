Namespace TorbeRa.NX
''' <summary>
''' 日記のページ（タブ）の表示順の設定。先頭ページは固定で、2ページ目以降の並びを上下ボタンで
''' 入れ替え、StartUp/pageOrder に保存して表示し直す。
''' </summary>
Public Class frmPageOrder
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents UpBtn As Button
    Friend WithEvents DownBtn As Button
    Friend WithEvents OkBtn As Button
    Friend WithEvents CancelBtn As Button
    Private orderWork As New List(Of String)      '2ページ目以降のバッファ番号（2～8）

    Public Sub New()
        ListBox1 = New ListBox With {.Location = New Point(16, 16), .Size = New Size(220, 180), .Name = "ListBox1"}
        UpBtn = New Button With {.Location = New Point(248, 16), .Size = New Size(80, 28), .Text = "上へ", .Name = "UpBtn"}
        DownBtn = New Button With {.Location = New Point(248, 52), .Size = New Size(80, 28), .Text = "下へ", .Name = "DownBtn"}
        OkBtn = New Button With {.Location = New Point(148, 208), .Size = New Size(88, 28), .Text = "OK", .Name = "OkBtn"}
        CancelBtn = New Button With {.Location = New Point(240, 208), .Size = New Size(88, 28), .Text = "キャンセル", .Name = "CancelBtn"}
        Me.Controls.AddRange(New Control() {ListBox1, UpBtn, DownBtn, OkBtn, CancelBtn})
        Me.ClientSize = New Size(344, 248)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "ページの表示順"
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmPageOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = BaseLightColor
        ' pageOrder(0), the first page, is fixed and left out. Entries 1 through TabCount - 1 are
        ' copied into the working list.
        For i As Integer = 1 To Form1.TabControl1.TabCount - 1
            orderWork.Add(pageOrder(i))
        Next
        ListDispSub()
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub ListDispSub()
        ListBox1.Items.Clear()
        For Each no As String In orderWork
            ' Buffer numbers start at 2, so j = no - 2 indexes the tab-name arrays. For example,
            ' buffer 5 uses curTabName(3), falling back to mTabName(3) when that is empty.
            Dim j As Integer = CInt(no) - 2
            ListBox1.Items.Add(IIf(curTabName(j) = "", mTabName(j), curTabName(j)))
        Next
    End Sub

    Private Sub UpDownBtn_Click(sender As Object, e As EventArgs) Handles UpBtn.Click, DownBtn.Click
        Dim idx As Integer = ListBox1.SelectedIndex
        ' Up swaps the selected item with the one above it, and Down with the one below.
        Dim dest As Integer = IIf(sender Is UpBtn, idx - 1, idx + 1)
        ' With nothing selected, Up on the first row, or Down on the last row, the order is left
        ' unchanged.
        If idx < 0 OrElse dest < 0 OrElse dest >= orderWork.Count Then Exit Sub
        Dim tmp As String = orderWork(idx)
        orderWork(idx) = orderWork(dest)
        orderWork(dest) = tmp
        ListDispSub()
        ' Keeps the moved item selected so repeated clicks keep moving it.
        ListBox1.SelectedIndex = dest
    End Sub

    ''' <summary>
    ''' 入力中の本文を保存してから並びを変え、その日を表示し直す。
    ''' </summary>
    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        ' Pending text is written first, so the edits are stored before MainDispSub redisplays the
        ' day in the new order.
        If textUpdateFlag1 Then FileUpdateSub()
        For i As Integer = 0 To orderWork.Count - 1
            pageOrder(i + 1) = orderWork(i)
        Next
        ' The whole pageOrder array, including entry 0, is stored as one comma-separated string.
        SaveSetting("TorbeRa.NP", "StartUp", "pageOrder", String.Join(",", pageOrder))
        MainDispSub()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel discards orderWork; pageOrder and the stored settings are untouched.
    ''' </summary>
    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub
End Class
End Namespace
