''' <summary>
''' 文字列が指定の幅（ピクセル）に収まらない場合、末尾を「…」で省略するクラス
''' </summary>
Public Class AutoEllipsis
    Private _text As String

    Public Sub New(ByVal str As String, ByVal fnt As Font, ByVal maxWidth As Integer, ByVal frm As Form)
        _text = If(str, "")
        ' Text that already fits is kept unchanged, with no ellipsis.
        If TextRenderer.MeasureText(_text, fnt).Width <= maxWidth Then Exit Sub
        ' 収まる最長の長さを二分探索で求める
        Dim lo As Integer = 0, hi As Integer = _text.Length
        ' This is a binary search for the longest prefix whose width with "…" still fits. Rounding
        ' mid upward makes lo = mid always progress: lo 3, hi 4 gives mid 4. If no prefix fits, lo
        ' ends at 0 and the result is "…" alone.
        Do While lo < hi
            Dim mid As Integer = (lo + hi + 1) \ 2
            If TextRenderer.MeasureText(_text.Substring(0, mid) & "…", fnt).Width <= maxWidth Then
                lo = mid
            Else
                hi = mid - 1
            End If
        Loop
        _text = _text.Substring(0, lo) & "…"
    End Sub

    Public ReadOnly Property AutoEllipsisPro As String
        Get
            Return _text
        End Get
    End Property
End Class
