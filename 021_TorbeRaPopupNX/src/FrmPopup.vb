Imports System.Globalization

Namespace TorbeRaPopup.NX
''' <summary>
''' 呼び出し側（メイン画面、全文検索、テーブル／バッチ／お天気ビューア）はこの名前でポップアップを開く
''' </summary>
Public Class FrmPopup
    Inherits Form1
End Class

Partial Public Class Form1
    '呼び出し元のビューア（テーブル／バッチ／お天気）。JaldaZa.NXとの循環参照を避けるためObject
    Private FmTableView As Object, FmBatchView As Object, FmWeatherView As Object
    ''' <summary>
    ''' Starts as "", so SearchStringHighlightSub does nothing unless argSearchString was set.
    ''' </summary>
    Private SearchString As String = ""
    Private SearchCheckState As Boolean

    '全文検索（argKubun 8）の検索語。空白区切りの各語を本文中で強調する
    Public WriteOnly Property argSearchString As String
        Set(ByVal value As String)
            SearchString = value
        End Set
    End Property
    'True = 全半角、かなカナ、大小文字を区別する
    Public WriteOnly Property argCheckState As Boolean
        Set(ByVal value As Boolean)
            SearchCheckState = value
        End Set
    End Property

    Private Sub SearchStringHighlightSub()
        If SearchString = "" Then Exit Sub
        ' When SearchCheckState is False, case, kana type and width are ignored, so "ABC" also
        ' matches "ａｂｃ". When it is True, the culture comparison is exact.
        Dim opt As CompareOptions = IIf(SearchCheckState, CompareOptions.None, CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth)
        ' Only the half-width space separates words. Doubled spaces yield empty words, which are
        ' skipped.
        For Each word As String In Split(SearchString, " ")
            If word = "" Then Continue For
            Dim pos As Integer = CultureInfo.CurrentCulture.CompareInfo.IndexOf(RichTextBox1.Text, word, 0, opt)
            ' Each search restarts one character after the last match start, so overlapping hits
            ' are found: "aa" in "aaa" is marked twice.
            Do While pos >= 0
                RichTextBox1.Select(pos, word.Length)
                RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont, FontStyle.Bold)
                RichTextBox1.SelectionColor = Color.Red
                ' Stops before searching from a start at or past the end of the text.
                If pos + 1 >= RichTextBox1.TextLength Then Exit Do
                pos = CultureInfo.CurrentCulture.CompareInfo.IndexOf(RichTextBox1.Text, word, pos + 1, opt)
            Loop
        Next
        ' Clears the selection so the highlighting stays visible and the caret returns to the top.
        RichTextBox1.Select(0, 0)
    End Sub
End Class
End Namespace
