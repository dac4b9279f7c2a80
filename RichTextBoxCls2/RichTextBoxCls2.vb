Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace Global.System.Users

    '*********************************************************************************
    '   印刷のできる RichTextBox
    '   FromCharPos から ToCharPos までの文字を 1 ページ分、余白の内側に印刷し、
    '   上の余白にヘッダー (と日付)、下の余白にフッター (とページ番号) を、
    '   本文との間に BorberType の境界線を引きます。Print は次のページの開始位置を返します。
    '*********************************************************************************
    Public Class RichTextBoxCls2
        Inherits RichTextBox

        ''' <summary>印刷の開始文字位置</summary>
        Public Property FromCharPos As Integer
        ''' <summary>印刷の終了文字位置 (この位置の前まで)</summary>
        Public Property ToCharPos As Integer
        ''' <summary>ヘッダーの文字列</summary>
        Public Property Header As String = ""
        ''' <summary>フッターの文字列</summary>
        Public Property Footer As String = ""
        ''' <summary>ページ番号を印刷する</summary>
        Public Property PageYesNo As Boolean
        ''' <summary>ページ番号</summary>
        Public Property PageNumber As Integer
        ''' <summary>境界線 0.実線 1.隙間なし 2.ダッシュ 3.点線 4.ダットダッシュ 5.ダットダットダッシュ</summary>
        Public Property BorberType As Integer
        ''' <summary>今日の日付を印刷する</summary>
        Public Property TodayYesNo As Boolean

        '*********************************************************************************
        '   機能: 1 ページ分を印刷する
        ' 引数: e PrintPageEventArgs
        ' 戻値: 次に印刷する文字位置
        '*********************************************************************************
        Public Overloads Function Print(ByVal e As PrintPageEventArgs) As Integer
            ' The header, footer and border lines are drawn even when no body text is left. A
            ' print loop can feed the returned position back into FromCharPos for the next page.
            Dim g As Graphics = e.Graphics
            Dim body As Rectangle = e.MarginBounds
            ' Header and footer use a 9-point font of the control's font family. lineH is that
            ' font's line height in the printer's units.
            Dim smallFont As New Font(Me.Font.FontFamily, 9.0!)
            Dim lineH As Single = smallFont.GetHeight(g)

            'ヘッダーと日付、フッターとページ番号
            Dim headY As Single = body.Top - lineH * 2
            Dim footY As Single = body.Bottom + lineH
            g.DrawString(Header, smallFont, Brushes.Black, body.Left, headY)
            If TodayYesNo Then
                Dim s As String = Today.ToString("yyyy/MM/dd")
                ' The date is right-aligned by starting it its own measured width left of
                ' body.Right.
                g.DrawString(s, smallFont, Brushes.Black, body.Right - g.MeasureString(s, smallFont).Width, headY)
            End If
            g.DrawString(Footer, smallFont, Brushes.Black, body.Left, footY)
            If PageYesNo Then
                Dim s As String = "- " & PageNumber & " -"
                ' The page number is centered: left + (width − text width) / 2. Width 600 and text
                ' width 40 put it at left + 280.
                g.DrawString(s, smallFont, Brushes.Black, body.Left + (body.Width - g.MeasureString(s, smallFont).Width) / 2, footY)
            End If

            '境界線
            Using pen As New Pen(Color.Black, 1)
                ' Values 0, 1 and any unlisted value all draw a solid line.
                Select Case BorberType
                    Case 2 : pen.DashStyle = DashStyle.Dash
                    Case 3 : pen.DashStyle = DashStyle.Dot
                    Case 4 : pen.DashStyle = DashStyle.DashDot
                    Case 5 : pen.DashStyle = DashStyle.DashDotDot
                    Case Else : pen.DashStyle = DashStyle.Solid
                End Select
                ' The border lines lie half a line into the top and bottom margins, between the
                ' body and the header or footer text.
                g.DrawLine(pen, body.Left, body.Top - lineH * 0.5!, body.Right, body.Top - lineH * 0.5!)
                g.DrawLine(pen, body.Left, body.Bottom + lineH * 0.5!, body.Right, body.Bottom + lineH * 0.5!)
            End Using
            smallFont.Dispose()

            '本文: 余白の内側に入るだけの文字
            Dim last As Integer = Math.Min(ToCharPos, Me.TextLength)
            If FromCharPos >= last Then Return last
            ' This moves the control's own selection to read the font at the start position. The
            ' whole page is drawn in that one font and in black, without the per-character
            ' formatting.
            Me.Select(FromCharPos, 0)
            Dim bodyFont As Font = If(Me.SelectionFont, Me.Font)
            Dim text As String = Me.Text.Substring(FromCharPos, last - FromCharPos)
            Dim fmt As New StringFormat(StringFormat.GenericTypographic)
            ' LineLimit keeps a partly visible last line off the page, and Word trimming makes the
            ' fitted count end at a word boundary.
            fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.LineLimit
            fmt.Trimming = StringTrimming.Word
            Dim fitted As Integer, lines As Integer
            ' fitted receives how many characters fit inside the margins. For example, 1000
            ' characters left and 600 fitted returns FromCharPos + 600.
            g.MeasureString(text, bodyFont, body.Size, fmt, fitted, lines)
            ' If nothing fits, the whole remainder is drawn and counted, so the returned position
            ' always moves forward and a page loop cannot repeat forever.
            If fitted <= 0 Then fitted = text.Length
            g.DrawString(text.Substring(0, fitted), bodyFont, Brushes.Black, body, fmt)
            Return FromCharPos + fitted
        End Function

    End Class

End Namespace
