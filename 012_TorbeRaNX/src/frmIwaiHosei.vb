Imports System.Xml
Namespace TorbeRa.NX
''' <summary>
''' 祝日の補正。日付（yyyyMMdd）と祝日名の組を hoseiXmlFile（Shift_JIS、&lt;祝日 date="yyyyMMdd"&gt;名前&lt;/祝日&gt;）
''' に保存する。名前を空にした行は削除される。
''' </summary>
Public Class frmIwaiHosei
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Path of the correction XML. It must be set through hoseiXmlPath before the form loads, since
    ''' both Load and Save use it.
    ''' </summary>
    Private hoseiPath As String
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents SaveBtn As Button
    Friend WithEvents CancelBtn As Button
    Friend WithEvents Label1 As Label

    Public WriteOnly Property hoseiXmlPath() As String
        Set(value As String)
            hoseiPath = value
        End Set
    End Property

    Public Sub New()
        Label1 = New Label With {.Location = New Point(12, 8), .Size = New Size(400, 36),
                                 .Text = "祝日や振替休日を追加・変更する日付（例 2026/05/06）と名前を入力して下さい。" & vbCrLf & "名前を空にすると削除します。"}
        DataGridView1 = New DataGridView With {.Location = New Point(12, 48), .Size = New Size(400, 260), .Name = "DataGridView1",
                                               .AllowUserToAddRows = True, .RowHeadersWidth = 24}
        DataGridView1.Columns.Add("date", "日付")
        DataGridView1.Columns.Add("name", "祝日名")
        DataGridView1.Columns(0).Width = 120
        DataGridView1.Columns(1).Width = 230
        SaveBtn = New Button With {.Location = New Point(224, 318), .Size = New Size(90, 28), .Text = "保存", .Name = "SaveBtn"}
        CancelBtn = New Button With {.Location = New Point(322, 318), .Size = New Size(90, 28), .Text = "閉じる", .Name = "CancelBtn"}
        Me.Controls.AddRange(New Control() {Label1, DataGridView1, SaveBtn, CancelBtn})
        Me.ClientSize = New Size(424, 358)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font("メイリオ", 9)
        Me.Text = "祝日の補正"
        Me.CancelButton = CancelBtn
    End Sub

    Private Sub frmIwaiHosei_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = BaseLightColor
        ' When the file does not exist the grid simply starts empty, and Save creates the file.
        If IO.File.Exists(hoseiPath) = False Then Exit Sub
        Dim doc As New XmlDocument
        ' Read through a Shift_JIS StreamReader to match the encoding that Save declares.
        Using sr As New IO.StreamReader(hoseiPath, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
            doc.Load(sr)
        End Using
        For Each el As XmlElement In doc.SelectNodes("//祝日")
            Dim ymd As String = el.GetAttribute("date")
            ' Only 8-character date attributes are shown, reformatted as yyyy/MM/dd (20260506
            ' becomes 2026/05/06). Other elements are left out and disappear at the next save,
            ' because Save rebuilds the file from the grid.
            If ymd.Length = 8 Then
                DataGridView1.Rows.Add(ymd.Substring(0, 4) & "/" & ymd.Substring(4, 2) & "/" & ymd.Substring(6, 2), el.InnerText.Trim)
            End If
        Next
    End Sub

    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        Dim doc As New XmlDocument
        ' The document is rebuilt from scratch on every save, so leaving a row out is how an entry
        ' is deleted.
        doc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><祝日補正Root></祝日補正Root>")
        ' Commits the cell still being edited so its value is included.
        DataGridView1.EndEdit()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For
            Dim d As String = CStr(If(row.Cells(0).Value, "")).Trim
            Dim n As String = CStr(If(row.Cells(1).Value, "")).Trim
            ' An empty name skips the row whatever its date holds; this is the deletion rule
            ' stated in the label.
            If n = "" Then Continue For
            ' One invalid date aborts the whole save with a message and writes nothing. IsDate and
            ' CDate parse with the current culture, so 2026/05/06 is stored as 20260506.
            If IsDate(d) = False Then
                MsgBox("「" & d & "」は日付ではありません", MsgBoxStyle.Exclamation, "徒然Diary.NX")
                Exit Sub
            End If
            Dim el As XmlElement = doc.CreateElement("祝日")
            el.SetAttribute("date", CDate(d).ToString("yyyyMMdd"))
            el.InnerText = n
            doc.DocumentElement.AppendChild(el)
        Next
        ' The file is written in the shift_jis encoding named in the declaration.
        doc.Save(hoseiPath)
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub
End Class
End Namespace
