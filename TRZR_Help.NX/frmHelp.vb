Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

'*********************************************************************************
'   ヘルプ画面 (TRZR_Help.NX.frmHelp、別名 TALNOREL_Help.NX.frmHelp)
'   cmdLinkAddress ("Benri.htm#0014" など) で指定された、exe と同じフォルダの
'   Html\ にあるページを表示し、# の後の位置 (id/name) まで送ります。
'*********************************************************************************
Public Class frmHelp

    ''' <summary>表示するページと位置 (例: "Benri.htm#0014")</summary>
    Public Property cmdLinkAddress As String = "Help.htm"

    ''' <summary>表示したページのファイル</summary>
    Private ReadOnly Property PagePath As String
        Get
            ' Only the part before the first '#' names the file, in the Html folder beside the
            ' exe; without '#' the whole address is the file name.
            Return Path.Combine(Application.StartupPath, "Html", cmdLinkAddress.Split("#"c)(0))
        End Get
    End Property

    Private Sub frmHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim anchor As String = ""
        ' Everything after the first '#' is the anchor ("0014" for "Benri.htm#0014"); no anchor,
        ' or an empty one, opens the page at its top.
        If cmdLinkAddress.Contains("#") Then anchor = cmdLinkAddress.Substring(cmdLinkAddress.IndexOf("#"c) + 1)

        If Not File.Exists(PagePath) Then
            rtbPage.Text = "ヘルプのページが見つかりません。" & vbCrLf & PagePath
            Exit Sub
        End If

        Dim html As String = File.ReadAllText(PagePath, System.Text.Encoding.UTF8)
        Dim m As Match = Regex.Match(html, "<title>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If m.Success Then Me.Text = WebUtility.HtmlDecode(m.Groups(1).Value.Trim())
        ' The head is removed after the title is read, so its styles and scripts stay out of the
        ' text and the anchor search sees only the body.
        html = Regex.Replace(html, "<head>.*?</head>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        '位置 (id="0014" / name="0014") の前と後に分けて文字にする
        Dim pos As Integer = -1
        If anchor <> "" Then
            ' Only an id or name value in double quotes that equals the anchor matches, and
            ' Regex.Escape makes the anchor literal; if nothing matches, pos stays -1 and the page
            ' opens at its top.
            Dim a As Match = Regex.Match(html, "<[^>]*\b(id|name)\s*=\s*""" & Regex.Escape(anchor) & """[^>]*>", RegexOptions.IgnoreCase)
            If a.Success Then pos = a.Index
        End If
        If pos < 0 Then
            rtbPage.Text = HtmlToText(html)
            rtbPage.SelectionStart = 0
        Else
            ' Converting the two halves separately makes the converted first half's length the
            ' anchor's offset in the displayed text.
            Dim before As String = HtmlToText(html.Substring(0, pos))
            rtbPage.Text = before & HtmlToText(html.Substring(pos))
            rtbPage.SelectionStart = before.Length
        End If
        rtbPage.SelectionLength = 0
    End Sub

    Private Sub frmHelp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Scrolling waits until the form is shown, so the caret placed in Load comes into view.
        rtbPage.ScrollToCaret()
    End Sub

    '*********************************************************************************
    '   機能: HTML をそのまま読める文字にする (段落と改行だけを残す)
    '*********************************************************************************
    Private Function HtmlToText(html As String) As String
        ' Source line breaks and the whitespace around them collapse to one space, so only tags
        ' decide where lines break.
        Dim s As String = Regex.Replace(html, "\s*\r?\n\s*", " ")
        s = Regex.Replace(s, "<br\s*/?>|</(p|h\d|li|div|tr|title)>", vbLf, RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "<[^>]+>", "")
        ' Entities are decoded only after tags are stripped, so a decoded "&lt;" is never removed
        ' as a tag; the Replace drops the space that a collapsed source line break leaves after a
        ' tag-made break.
        Return WebUtility.HtmlDecode(s).Replace(vbLf & " ", vbLf)
    End Function

End Class
