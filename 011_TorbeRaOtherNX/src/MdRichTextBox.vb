' Applies paragraph formatting to RichTextBox controls and draws ruled grid lines over them. Each
' setter fills the ParaFormat of a library SendMessageAPI object and sends it to the control's
' window handle. The no-argument overloads read spaceAfterPx and lineSpacing from Module1 and act
' only on an empty box, while the overloads that take a value act on the current selection.
' GridDrawEngineSub spaces its rows with GetLineHeightFunction, which measures a hidden box
' formatted through RTBLineSpaceSetSub.
Imports TRZR_ClassLibrary

Module MdRichTextBox
   ''====================================================================================
    ''
    ''  Richtextbox用ＳＵＢ　ひらがな/かたかな、英数自動取得ON
    ''  Sub RTBHankakuSetSub(ByRef RTB As RichTextBox)
    ''  　【入力】ＲＴＢ　：　ユーザーコントロールのRTBを指定すること
    ''
    ''====================================================================================
    Public Sub RTBHankakuSetSub(ByRef RTB As RichTextBox)
        ' Only AutoFont is assigned, so any other language option flags the control held are
        ' replaced.
        RTB.LanguageOption = RichTextBoxLanguageOptions.AutoFont

    End Sub
    ''====================================================================================
    ''
    ''  Richtextbox用ＳＵＢ　スペースAFTER　設定　PXのバージョン
    ''　Sub RTBSpaceAfterSetSub(ByRef RTB As RichTextBox)
    ''　　【入力】　ｒｔｂ　：　ユーザーコントロールのRTBを指定すること
    ''
    ''====================================================================================
    Public Sub RTBSpaceAfterSetSub(ByRef RTB As RichTextBox)


        ' When the box has text, nothing is sent. The caret is collapsed to 0 first, so the format
        ' lands on the empty box's only paragraph.
        If RTB.TextLength = 0 Then
            Dim sndMeg As SendMessageAPI = New SendMessageAPI
            ' cbSize must hold the structure's byte size before every send, and dwMask tells the
            ' control which of the filled fields to take.
            sndMeg.ParaFormat.cbSize = Len(sndMeg.ParaFormat)
            sndMeg.ParaFormat.dwMask = 128
            sndMeg.ParaFormat.dySpaceAfter = spaceAfterPx
            RTB.SelectionStart = 0
            RTB.SelectionLength = 0
            sndMeg.SendMessageAPI(RTB.Handle.ToInt32, 1095, 0)
        End If
    End Sub
    Public Sub RTBSpaceAfterSetSub(ByRef RTB As RichTextBox, ByVal spAfterPx As Integer)


        Dim sndMeg As SendMessageAPI = New SendMessageAPI
        sndMeg.ParaFormat.cbSize = Len(sndMeg.ParaFormat)
        sndMeg.ParaFormat.dwMask = 128
        sndMeg.ParaFormat.dySpaceAfter = spAfterPx
        ' The selection is not touched here, so the value applies to whatever paragraphs the
        ' caller has selected.
        sndMeg.SendMessageAPI(RTB.Handle.ToInt32, 1095, 0)

    End Sub

    ''====================================================================================
    ''
    ''  Richtextbox用ＳＵＢ　行隔設定 PTのバージョン
    ''　Sub RTBLineSpaceSetSub(ByRef RTB As RichTextBox)
    ''　【入力】ｒｔｂ　：　ユーザーコントロールのRTBを指定すること
    ''
    ''====================================================================================
    Public Sub RTBLineSpaceSetSub(ByRef RTB As RichTextBox)
        If RTB.TextLength = 0 Then 'Ver1.33
            Dim sndMeg As SendMessageAPI = New SendMessageAPI
            sndMeg.ParaFormat.cbSize = Len(sndMeg.ParaFormat)
            sndMeg.ParaFormat.dwMask = 256
            sndMeg.ParaFormat.bLineSpacingRule = 5
            ' The stored spacing is offset by 20 before sending, so a lineSpacing of 10 sends 30.
            sndMeg.ParaFormat.dyLineSpacing = lineSpacing + 20
            RTB.SelectionStart = 0
            RTB.SelectionLength = 0
            sndMeg.SendMessageAPI(RTB.Handle.ToInt32, 1095, 0)
        End If

    End Sub
    Public Sub RTBLineSpaceSetSub(ByRef RTB As RichTextBox, ByVal lineSpace As Integer)

        Dim sndMeg As SendMessageAPI = New SendMessageAPI
        sndMeg.ParaFormat.cbSize = Len(sndMeg.ParaFormat)
        sndMeg.ParaFormat.dwMask = 256
        sndMeg.ParaFormat.bLineSpacingRule = 5
        sndMeg.ParaFormat.dyLineSpacing = lineSpace + 20
        sndMeg.SendMessageAPI(RTB.Handle.ToInt32, 1095, 0)
    End Sub


    Public Sub GridDrawEngineSub(ByRef RTBox As RichTextBox, fontName As String, fontSize As Single, dashStyle As Integer, margin As Integer)
        Dim lineH As Integer = GetLineHeightFunction(fontName, fontSize)
        Dim g As Graphics = RTBox.CreateGraphics
        Dim wPen As Pen = New Pen(GridColor, 1.0F)
        wPen.DashStyle = dashStyle
        Dim YPos As Integer = 0, lineCount As Integer = -1, firstChoIn As Integer
        ' Rows that hold text use the real top of their first character minus 2. Past the last
        ' line, GetFirstCharIndexFromLine returns -1 and rows advance by lineH instead. For
        ' example, with the last text line at Y 40 and lineH 18, lines are drawn at 38, 56, 74 and
        ' so on until YPos reaches the client height. Positions at 0 or above are not drawn.
        Do While YPos < RTBox.ClientSize.Height
            lineCount += 1
            firstChoIn = RTBox.GetFirstCharIndexFromLine(lineCount)
            If 0 <= firstChoIn Then
                YPos = RTBox.GetPositionFromCharIndex(firstChoIn).Y - 2
            Else
                YPos += lineH
            End If
            If 0 < YPos Then g.DrawLine(wPen, margin, YPos, RTBox.ClientSize.Width - margin, YPos)
        Loop
        g.Dispose()
        wPen.Dispose()
    End Sub

    Public Function GetLineHeightFunction(fontName As String, fontSize As Single) As Integer
        Using cbox As New RichTextBox, fnt As New Drawing.Font(fontName, fontSize)
            cbox.BorderStyle = BorderStyle.None
            cbox.Font = fnt
            cbox.Text = "1" & ControlChars.Lf & "2" & ControlChars.Lf & "3"
            cbox.SelectAll()
            Call RTBLineSpaceSetSub(cbox, lineSpacing)
            Dim Pnt As Point = cbox.GetPositionFromCharIndex(cbox.GetFirstCharIndexFromLine(1))
            GetLineHeightFunction = Pnt.Y
        End Using
    End Function
End Module
