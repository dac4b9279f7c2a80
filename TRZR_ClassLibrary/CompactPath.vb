''' <summary>
''' パス文字列を表示するコントロールの幅に収まるよう、途中を「...」で省略するクラス
''' 例：C:\Users\abc\Documents\Diary\2024 → C:\...\Diary\2024
''' </summary>
Public Class CompactPath
    Private _compact As String

    Public Sub New(ByVal pathString As String, ByVal ctl As Control, ByVal frm As Form)
        _compact = If(pathString, "")
        If _compact = "" OrElse ctl Is Nothing Then Exit Sub
        ' Four pixels are subtracted from the client width as a margin for borders and padding.
        Dim maxWidth As Integer = ctl.ClientSize.Width - 4
        Dim fnt As Font = ctl.Font
        If TextRenderer.MeasureText(_compact, fnt).Width <= maxWidth Then Exit Sub

        ' The separator is a backslash if the path has one, otherwise a forward slash.
        Dim sep As Char = If(_compact.Contains("\"), "\"c, "/"c)
        Dim parts() As String = _compact.Split(sep)
        ' Only the first segment is kept in front. For "C:\a\b\c", head is "C:\..." and tail
        ' starts as "\c", then "\b\c" and "\a\b\c" are tried.
        Dim head As String = parts(0) & sep & "..."
        ' 先頭（ドライブ）を残して、後ろのフォルダを入るだけ残す
        Dim tail As String = sep & parts(parts.Length - 1)
        ' The loop stops at the first folder that no longer fits, so the kept folders always run
        ' without a gap up to the last one.
        For i As Integer = parts.Length - 2 To 1 Step -1
            Dim tryTail As String = sep & parts(i) & tail
            If TextRenderer.MeasureText(head & tryTail, fnt).Width > maxWidth Then Exit For
            tail = tryTail
        Next
        _compact = head & tail
        ' それでも入らない場合は末尾の名前も省略する
        Do While _compact.Length > 4 AndAlso TextRenderer.MeasureText(_compact, fnt).Width > maxWidth
            _compact = _compact.Substring(0, _compact.Length - 4) & "..."
            If _compact.EndsWith("......") Then _compact = _compact.Substring(0, _compact.Length - 3)
        Loop
    End Sub

    Public ReadOnly Property CompactPathStringPro As String
        Get
            Return _compact
        End Get
    End Property
End Class
