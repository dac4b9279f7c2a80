' Applies paragraph formatting to RichTextBox controls by filling the ParaFormat structure of a
' TALNOREL_ClassLibrary.SendMessageAPI object and sending EM_SETPARAFORMAT to the control's
' handle, and draws ruled grid lines over a box. The one-argument setters act only on an empty box
' and take module-level values, while the overloads with a value apply it to the current selection
' at any time. dySpacingAndLineSpacingResetSub puts all three settings back, and GridDrawEngineSub
' uses GetLineHeightFunction, which itself calls RTBLineSpaceSetSub, to place rules below the last
' line of text.
Namespace TorbeRa.NX
Module MdRichTextBox
    'RTB (4)右クリックメニューの「半角設定」
    Public Sub RTBHankakuSetSub(ByRef RTB As RichTextBox)
        ' Assigning only AutoFont clears any other language option flags the box had.
        RTB.LanguageOption = RichTextBoxLanguageOptions.AutoFont
    End Sub
    'RTB (5) 「段落前の余白の設定」(frmViewtext)
    Public Sub RTBSpaceBeforeSetSub(ByRef RTB As RichTextBox)
        ' Only an empty box is formatted; with text present the call does nothing, so it sets up
        ' the single paragraph that later typed text goes into.
        If RTB.TextLength = 0 Then
            Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI

            With buf.ParaFormat
                ' cbSize tells the control how large a structure it received, and dwMask restricts
                ' the message to the one field filled in.
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_SPACEBEFORE 'dySpaceBefore
                .dySpaceBefore = spaceBeforePx
            End With
            ' Collapsing the selection at position 0 targets the only paragraph there is.
            RTB.SelectionStart = 0 : RTB.SelectionLength = 0
            buf.SendMessageAPI(RTB.Handle.ToInt32, EM_SETPARAFORMAT, 0)
        End If
    End Sub
    ''' <summary>
    ''' Applies to every paragraph touched by the current selection regardless of text length, so
    ''' callers select the range first.
    ''' </summary>
    Public Sub RTBSpaceBeforeSetSub(ByRef RTB As RichTextBox, ByVal spBeforePx As Integer)
        Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI
        With buf.ParaFormat
            .cbSize = Len(buf.ParaFormat)
            .dwMask = PFM_SPACEBEFORE 'dySpaceBefore
            .dySpaceBefore = spBeforePx
        End With
        buf.SendMessageAPI(RTB.Handle.ToInt32, EM_SETPARAFORMAT, 0)
    End Sub
    'RTB (6) 「段落後の余白の設定」(frmViewtext)
    Public Sub RTBSpaceAfterSetSub(ByRef RTB As RichTextBox)
        If RTB.TextLength = 0 Then
            Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_SPACEAFTER
                .dySpaceAfter = spaceAfterPx
            End With
            RTB.SelectionStart = 0 : RTB.SelectionLength = 0
            buf.SendMessageAPI(RTB.Handle.ToInt32, EM_SETPARAFORMAT, 0)
        End If
    End Sub
    Public Sub RTBSpaceAfterSetSub(ByRef RTB As RichTextBox, ByVal spAfterPx As Integer)
        Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI
        With buf.ParaFormat
            .cbSize = Len(buf.ParaFormat)
            .dwMask = PFM_SPACEAFTER
            .dySpaceAfter = spAfterPx
        End With
        buf.SendMessageAPI(RTB.Handle.ToInt32, EM_SETPARAFORMAT, 0)
    End Sub
    'RTB (7) 行間隔の設定(frmViewtext)
    Public Sub RTBLineSpaceSetSub(ByRef RTB As RichTextBox)
        If RTB.TextLength = 0 Then
            Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_LINESPACING
                .bLineSpacingRule = 5
                ' 20 is added to the setting; e.g. a lineSpacing of 0 sends 20, the same value
                ' dySpacingAndLineSpacingResetSub uses as its reset.
                .dyLineSpacing = lineSpacing + 20
            End With
            RTB.SelectionStart = 0 : RTB.SelectionLength = 0
            buf.SendMessageAPI(RTB.Handle.ToInt32, EM_SETPARAFORMAT, 0)
        End If
    End Sub
    Public Sub RTBLineSpaceSetSub(ByRef RTB As RichTextBox, ByVal lineSpace As Integer)
        Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI
        With buf.ParaFormat
            .cbSize = Len(buf.ParaFormat)
            .dwMask = PFM_LINESPACING
            .bLineSpacingRule = 5
            .dyLineSpacing = lineSpace + 20
        End With
        buf.SendMessageAPI(RTB.Handle.ToInt32, EM_SETPARAFORMAT, 0)
    End Sub

    'Form10
    Public Sub dySpacingAndLineSpacingResetSub(ByRef RTBox As RichTextBox)
        'RichTextBoxのLineSpace等をリセット。
        'formPrintPreviewでのRTBの印刷に先立ちLineSpaceを変更している場合がある。
        With RTBox
            .SelectAll() 'AllowTotal()をCallしてから呼ばないこと。
            Dim buf As New TALNOREL_ClassLibrary.SendMessageAPI
            ' The whole text is reselected before each EM_SETPARAFORMAT so every paragraph
            ' receives the value, and each send changes only the one field named in its dwMask.
            buf.SendMessageAPI(.Handle.ToInt32, 177, 0, -1) 'select all
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_SPACEBEFORE
                .dySpaceBefore = 0
            End With
            buf.SendMessageAPI(.Handle.ToInt32, EM_SETPARAFORMAT, 0)
            buf.SendMessageAPI(.Handle.ToInt32, 177, 0, -1) 'select all
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_SPACEAFTER
                .dySpaceAfter = 0
            End With
            buf.SendMessageAPI(.Handle.ToInt32, EM_SETPARAFORMAT, 0)
            With buf.ParaFormat
                .cbSize = Len(buf.ParaFormat)
                .dwMask = PFM_LINESPACING
                .bLineSpacingRule = 5
                ' 20 here equals what the setters above send for a spacing value of 0.
                .dyLineSpacing = 20
            End With
            buf.SendMessageAPI(.Handle.ToInt32, 177, 0, -1) 'select all
            buf.SendMessageAPI(.Handle.ToInt32, EM_SETPARAFORMAT, 0)
            ' Collapsing the selection keeps the box from staying fully highlighted after the
            ' reset.
            .SelectionLength = 0
        End With
    End Sub
    '
    Public Sub GridDrawEngineSub(ByRef RTBox As RichTextBox, ByVal fontName As String, _
    ByVal fontSize As Single, ByVal dashStyle As Integer, ByVal margin As Integer)
        'Form12.pbGrid_Clickから呼ばれる
        'gridの釣り合いをとるように起動すること。
        Dim lineHeight As Integer = GetLineHeightFunction(fontName, fontSize)
        ' Lines drawn through CreateGraphics are not part of the control's own painting, so they
        ' disappear on the next repaint and the sub must be run again.
        Dim G1 As Graphics = RTBox.CreateGraphics()
        Dim Grid1 As New Pen(GridColor, 1)
        ' dashStyle is an Integer converted to the DashStyle enumeration, so it has to be one of
        ' its values.
        Grid1.DashStyle = dashStyle
        Dim niite As Integer = 0, yPos As Integer = 0, firstIndex As Integer
        Dim firstIndex1 As Integer, CrLfIndex As Integer, SpaceBefore As Integer
        Dim lineNo As Integer = -1
        ' Each pass moves yPos to the next line and draws a rule there until yPos reaches the
        ' bottom of the client area; lines holding text use their real positions, lines past the
        ' end are extrapolated.
        Do While yPos < RTBox.ClientSize.Height
            lineNo += 1
            'Apr142010 当初ここをLines.Lengthで処理していたが、RTBox.Linesが有効に機能せず
            'Apr162010 firstIndexを関数の戻りと合わせるとともに、RTBの表示範囲の行数より下の部分まで条件として加えた
            firstIndex = RTBox.GetFirstCharIndexFromLine(lineNo)
            ' GetFirstCharIndexFromLine returns -1 for a line number past the text, which switches
            ' to the extrapolation branch.
            If firstIndex >= 0 Then
                ' The rule sits 2 pixels above the line's first character; e.g. text starting at
                ' Y=40 gets its rule at 38.
                yPos = RTBox.GetPositionFromCharIndex(firstIndex).Y - 2
            Else
                ' niite is 0 only on the first pass beyond the text: that pass measures the real
                ' height of the last text line in copies of the box, and every later pass adds
                ' lineHeight.
                Select Case niite
                    Case 0
                        niite = 1
                        ' With no lines at all nothing is added on this pass; niite is already 1,
                        ' so the next pass steps by lineHeight.
                        If RTBox.Lines.Length > 0 Then
                            Using rtbz As New RichTextBox
                                rtbz.Size = RTBox.Size
                                rtbz.Rtf = RTBox.Rtf
                                ' firstIndex1 is where the last line starts; if it equals the text
                                ' length, the text ends in a line break and the last line is
                                ' empty.
                                firstIndex1 = rtbz.GetFirstCharIndexFromLine(rtbz.GetLineFromCharIndex(rtbz.TextLength))
                                If firstIndex1 < rtbz.TextLength Then ' and currentline include text
                                    rtbz.Select(firstIndex1, rtbz.TextLength - firstIndex1)
                                    Using rtbz1 As New RichTextBox
                                        rtbz1.Size = rtbz.Size
                                        rtbz1.Rtf = rtbz.SelectedRtf
                                        'rtbz1の最後に" "を追加してfirstIndex1を拾ったのではダメ。
                                        'あくまで末尾に"改行"を付加し改行コードの存在する位置を探る。
                                        rtbz1.AppendText(vbCrLf)
                                        CrLfIndex = rtbz1.GetFirstCharIndexFromLine(1) 'CrLf
                                        SpaceBefore = rtbz1.GetPositionFromCharIndex(CrLfIndex).Y - 1 'lineheightでいうspacebefore+spaceafter
                                        yPos += SpaceBefore
                                    End Using
                                Else
                                    'rtbz.TextLength <= firstIndex1までは起こりえる(空の文字列"が来たなど）
                                    yPos += lineHeight
                                End If
                            End Using
                        End If ' rtbz.Lines.Length > 0
                    Case 1
                        yPos += lineHeight
                End Select
            End If
            ' yPos can be 0 or negative when the first line starts at the top edge or is scrolled
            ' out, and no rule is drawn there.
            If yPos > 0 Then G1.DrawLine(Grid1, margin, yPos, RTBox.ClientSize.Width - margin, yPos)
        Loop
        G1.Dispose()
        Grid1.Dispose()
    End Sub
    Public Function GetLineHeightFunction(ByVal fontName As String, ByVal fontSize As Single) As Integer
        Using lineFont As New Font(fontName, fontSize), RichTextBox1 As New RichTextBox
            RichTextBox1.BorderStyle = BorderStyle.None
            RichTextBox1.Font = lineFont
            RichTextBox1.Text = "あ" & vbLf & "い" & vbLf & "う"
            RichTextBox1.SelectAll()
            RTBLineSpaceSetSub(RichTextBox1, lineSpacing)
            Dim firstIndex As Integer = RichTextBox1.GetFirstCharIndexFromLine(1)
            Dim lineHeight As Integer = RichTextBox1.GetPositionFromCharIndex(firstIndex).Y
            Return lineHeight
        End Using
    End Function
End Module
End Namespace
