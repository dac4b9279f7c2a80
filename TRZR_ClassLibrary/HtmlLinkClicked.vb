''' <summary>
''' RichTextBox のリンク（URLやファイル）をクリックした時に、関連付けられたプログラムで開くクラス
''' </summary>
Public Class HtmlLinkClicked

    Public Sub HtmlLinkClicked(ByVal linkText As String)
        If linkText Is Nothing OrElse linkText.Trim = "" Then Exit Sub
        Try
            ' The trimmed text goes to the shell, which opens a URL in the browser or a file with
            ' its associated program.
            Process.Start(linkText.Trim)
        Catch ex As Exception
            MsgBox("リンク先を開くことができませんでした" & vbCrLf & linkText, MsgBoxStyle.Exclamation, "徒然Diary.NX")
        End Try
    End Sub
End Class
