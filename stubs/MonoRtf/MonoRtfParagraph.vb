' Stand-in: what Windows' RichTextBox does with paragraph ends and character formats in RTF and Mono 6.8
' does otherwise. On Windows .Rtf ends the last paragraph with \par; setting .Rtf gives the text
' without an extra line for that last \par; setting SelectedRtf inserts the text with the line break
' of each \par (the last one too) and leaves the caret after the inserted text. Mono's reader adds
' every paragraph as a line of its own before the box's old last line, so .Rtf set kept that old line
' as an extra one, SelectedRtf put the first line break at the end of the line it was inserted into
' (at the end of the box a line break without a line after it) and left the caret one short, and a
' box whose last line ending was deleted wrote no closing \par. Its reader also gave a run of one
' character (each \uN? character is one run) the format of the run before it when the run was
' appended at the end of a line, so a colour set on Japanese text ended one character late.
' A SelectAll selection covers the last paragraph mark, as on Windows, so SelectedRtf over it (the
' memo program's load) adds no line; Select(0, 1) on an empty box selects nothing, as on Windows.
' SelectedRtf of a selection without a line break ends without \par (Mono wrote one, so a copied word
' pasted a line break), that of a selection reaching past the text into the last paragraph mark has no
' \par for that mark, which does not travel with a selection on Windows (Mono wrote one: a whole line
' cut and pasted through 012's scratch boxes, SelectAll and Copy, gained a line break each time),
' LoadFile of RTF reads as .Rtf does, and SelectAll selects the text also when the caret is on the
' last, empty line (Mono then selected nothing).
' After LoadFile, and after .Rtf set to no text, the caret and selection are at the start, as on
' Windows: Mono left them on the lines it threw away, so the next AppendText was lost (016's .txt
' export set RtfBuffer1.Rtf = "" and lost the first day's date line), and in a box that had a
' selection before the load, Select(i, 1) on a line end selected nothing, so 012's phrase reader
' looped for good removing the phrase's trailing empty lines.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports HarmonyLib

Public Module MonoRtfParagraph
    Private done As Boolean = False
    Private fDocument, fCursorX, fCursorY, fRtfLine, fReuseLine, fLineText, fLineTags, fLineNo, fSelStart, fMarkLine, fMarkPos As FieldInfo
    Private pTagStart, pTagLength, pTagNext, pTagFont, pTagColor, pLines As PropertyInfo
    Private mGetLine, mCombine, mFormatText, mInsertRtf, mOnTextChanged As MethodInfo
    Private formatFontColor As Object
    Private ReadOnly allSelected As New Runtime.CompilerServices.ConditionalWeakTable(Of Object, Object)

    ' 最後の段落記号（\par。\\par の文字や \pard は除く）。後ろは } と空白だけ
    Private ReadOnly lastPar As New Regex("(?<=(?:^|[^\\])(?:\\\\)*)\\par(?![A-Za-z])[ ]?(?=[\s}\x00]*$)")
    Private ReadOnly anyPar As New Regex("(?<=(?:^|[^\\])(?:\\\\)*)\\par(?![A-Za-z])")

    Public Sub ParagraphFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim rtb = GetType(RichTextBox)
        Dim docType = AccessTools.Field(GetType(TextBoxBase), "document").FieldType
        Dim lineType = AccessTools.Method(docType, "GetLine", New Type() {GetType(Integer)}).ReturnType
        Dim tagType = AccessTools.Field(lineType, "tags").FieldType
        fDocument = AccessTools.Field(GetType(TextBoxBase), "document")
        fCursorX = AccessTools.Field(rtb, "rtf_cursor_x")
        fCursorY = AccessTools.Field(rtb, "rtf_cursor_y")
        fRtfLine = AccessTools.Field(rtb, "rtf_line")
        fReuseLine = AccessTools.Field(rtb, "reuse_line")
        fLineNo = AccessTools.Field(lineType, "line_no")
        fSelStart = AccessTools.Field(docType, "selection_start")
        fMarkLine = AccessTools.Field(fSelStart.FieldType, "line")
        fMarkPos = AccessTools.Field(fSelStart.FieldType, "pos")
        mInsertRtf = AccessTools.Method(rtb, "InsertRTFFromStream", New Type() {GetType(IO.Stream), GetType(Integer), GetType(Integer)})
        mOnTextChanged = AccessTools.Method(GetType(Control), "OnTextChanged")
        fLineText = AccessTools.Field(lineType, "text")
        fLineTags = AccessTools.Field(lineType, "tags")
        pTagStart = AccessTools.Property(tagType, "Start")
        pTagLength = AccessTools.Property(tagType, "Length")
        pTagNext = AccessTools.Property(tagType, "Next")
        pTagFont = AccessTools.Property(tagType, "Font")
        pTagColor = AccessTools.Property(tagType, "Color")
        pLines = AccessTools.Property(docType, "Lines")
        mGetLine = AccessTools.Method(docType, "GetLine", New Type() {GetType(Integer)})
        mCombine = AccessTools.Method(docType, "Combine", New Type() {GetType(Integer), GetType(Integer)})
        mFormatText = AccessTools.Method(docType, "FormatText", New Type() {lineType, GetType(Integer), lineType, GetType(Integer),
                                         GetType(Font), GetType(Color), GetType(Color), AccessTools.TypeByName("System.Windows.Forms.FormatSpecified")})
        formatFontColor = [Enum].ToObject(mFormatText.GetParameters()(7).ParameterType, 4 Or 8)      'Font Or Color

        Dim h As New Harmony("MonoRtfParagraph")
        Dim me1 = GetType(MonoRtfParagraph)
        h.Patch(AccessTools.PropertyGetter(rtb, "Rtf"), postfix:=New HarmonyMethod(me1.GetMethod("RtfGetPostfix")))
        h.Patch(AccessTools.PropertySetter(rtb, "Rtf"), postfix:=New HarmonyMethod(me1.GetMethod("RtfSetPostfix")))
        h.Patch(AccessTools.Method(rtb, "LoadFile", New Type() {GetType(IO.Stream), GetType(RichTextBoxStreamType)}), postfix:=New HarmonyMethod(me1.GetMethod("LoadFilePostfix")))
        h.Patch(AccessTools.PropertyGetter(rtb, "SelectedRtf"), postfix:=New HarmonyMethod(me1.GetMethod("SelectedRtfGetPostfix")))
        h.Patch(AccessTools.PropertySetter(rtb, "SelectedRtf"), prefix:=New HarmonyMethod(me1.GetMethod("SelectedRtfSetPrefix")))
        h.Patch(AccessTools.Method(GetType(TextBoxBase), "Select", New Type() {GetType(Integer), GetType(Integer)}), prefix:=New HarmonyMethod(me1.GetMethod("SelectPrefix")))
        h.Patch(AccessTools.Method(GetType(TextBoxBase), "SelectAll"), postfix:=New HarmonyMethod(me1.GetMethod("SelectAllPostfix")))
        h.Patch(AccessTools.Method(rtb, "FlushText"), prefix:=New HarmonyMethod(me1.GetMethod("FlushTextPrefix")),
                postfix:=New HarmonyMethod(me1.GetMethod("FlushTextPostfix")))
    End Sub

    ''' <summary>
    ''' .Rtf：最後の段落が \par で終わっていなければ、最後の } の前に \par を足す。
    ''' </summary>
    Public Sub RtfGetPostfix(ByRef __result As String)
        Dim close = __result.LastIndexOf("}"c)
        If close < 0 OrElse lastPar.IsMatch(__result) Then Exit Sub
        __result = __result.Insert(close, "\par" & Environment.NewLine)
    End Sub

    ' SelectedRtf：段落記号を含まない選択（行の途中まで）の RTF は \par で終わらない（コピーして貼り付けても改行は増えない）。
    ' 文字の後の最後の段落記号まで届く選択（SelectAll）でも、その段落記号の \par は付かない
    Public Sub SelectedRtfGetPostfix(ByVal __instance As RichTextBox, ByRef __result As String)
        If __instance.SelectedText.EndsWith(vbLf) AndAlso __instance.SelectionStart + __instance.SelectionLength <= __instance.TextLength Then Exit Sub
        __result = lastPar.Replace(__result, "", 1)
    End Sub

    ''' <summary>
    ''' .Rtf = ... と LoadFile（RTF）：読み込んだ段落の後に残った元の空の最後の行を、その前の行とつなぐ（余分な改行を消す）。
    ''' キャレットと選択は、LoadFile の後と空の .Rtf の後は先頭に置く。
    ''' </summary>
    Public Sub LoadFilePostfix(ByVal __instance As RichTextBox, ByVal fileType As RichTextBoxStreamType)
        If fileType = RichTextBoxStreamType.RichText Then RtfSetPostfix(__instance)
        __instance.Select(0, 0)
    End Sub

    Public Sub RtfSetPostfix(ByVal __instance As RichTextBox)
        If __instance.TextLength = 0 Then __instance.Select(0, 0)
        Dim doc = fDocument.GetValue(__instance)
        Dim n = CInt(pLines.GetValue(doc, Nothing))
        If n < 2 Then Exit Sub
        Dim last = mGetLine.Invoke(doc, New Object() {n})
        If CType(fLineText.GetValue(last), Text.StringBuilder).Length <> 0 Then Exit Sub
        Dim caret = __instance.SelectionStart
        mCombine.Invoke(doc, New Object() {n - 1, n})
        __instance.Select(Math.Min(caret, __instance.TextLength), 0)
    End Sub

    ''' <summary>
    ''' SelectedRtf = ...：選択を消し、RTF に段落記号があれば挿入位置で行を分けておく（分けた改行が
    ''' 最初の段落の改行になり、続く段落は Mono の読み込みで行として入る）。Mono の読み込みで入れ、
    ''' キャレットを入れた文字の後に置く。空の RTF（選択の削除）は Mono の処理のまま。
    ''' </summary>
    Public Function SelectedRtfSetPrefix(ByVal __instance As RichTextBox, ByVal value As String) As Boolean
        If String.IsNullOrEmpty(value) Then Return True
        ' SelectAll の選択は最後の段落記号まで含む：RTF の最後の \par がそれに代わる（改行は増えない）
        Dim whole = allSelected.Remove(__instance) AndAlso __instance.SelectionStart = 0 AndAlso __instance.SelectionLength >= __instance.TextLength
        If __instance.SelectionLength > 0 Then __instance.SelectedText = ""
        Dim start = __instance.SelectionStart
        Dim before = __instance.TextLength
        If whole Then value = lastPar.Replace(value, "", 1)
        Dim hasPar = anyPar.IsMatch(value)
        If hasPar Then
            __instance.SelectedText = vbLf
            __instance.Select(start, 0)
        End If
        Dim doc = fDocument.GetValue(__instance)
        Dim mark = fSelStart.GetValue(doc)
        Dim pos = CInt(fMarkPos.GetValue(mark))
        If pos = 0 Then fReuseLine.SetValue(__instance, True)
        Using ms As New IO.MemoryStream(Text.Encoding.ASCII.GetBytes(value), False)
            mInsertRtf.Invoke(__instance, New Object() {ms, pos, CInt(fLineNo.GetValue(fMarkLine.GetValue(mark)))})
        End Using
        Dim inserted = __instance.TextLength - before
        If hasPar AndAlso Not lastPar.IsMatch(value) AndAlso inserted > 0 Then
            ' 最後の段落に \par が無い：その行を、分けた行の後半とつなぐ
            Dim lineNo = __instance.GetLineFromCharIndex(start + inserted - 1) + 1
            If lineNo < CInt(pLines.GetValue(doc, Nothing)) Then mCombine.Invoke(doc, New Object() {lineNo, lineNo + 1})
            inserted = __instance.TextLength - before
        End If
        __instance.Select(start + inserted, 0)
        __instance.ScrollToCaret()
        mOnTextChanged.Invoke(__instance, New Object() {EventArgs.Empty})
        Return False
    End Function

    ' Select(0, 1) on an empty box: Windows selects nothing; Mono kept a selection past the end, and
    ' SelectionFont/SelectionColor threw (a box read from the RTF of a lone line break is empty now).
    Public Sub SelectPrefix(ByVal __instance As TextBoxBase, ByVal start As Integer, ByRef length As Integer)
        If TypeOf __instance Is RichTextBox AndAlso __instance.TextLength = 0 Then length = 0
    End Sub

    ' Mono の SelectAll はキャレットが最後の空の行にあると何も選ばない（入れた RTF の後のキャレット）
    Public Sub SelectAllPostfix(ByVal __instance As TextBoxBase)
        If __instance.TextLength > 0 AndAlso __instance.SelectionLength = 0 Then __instance.Select(0, __instance.TextLength)
        allSelected.Remove(__instance)
        If TypeOf __instance Is RichTextBox Then allSelected.Add(__instance, Nothing)
    End Sub

    ''' <summary>
    ''' FlushText が行末に文字を足す時、Mono は挿入先の書式区間を１文字前の区間と取り違える。
    ''' その１文字の書式（フォント・色）を覚えておき、後処理で戻す。
    ''' </summary>
    Public Sub FlushTextPrefix(ByVal __instance As RichTextBox, ByRef __state As Object())
        Dim x = CInt(fCursorX.GetValue(__instance))
        If x = 0 OrElse CType(fRtfLine.GetValue(__instance), Text.StringBuilder).Length = 0 Then Exit Sub
        Dim doc = fDocument.GetValue(__instance)
        Dim line = mGetLine.Invoke(doc, New Object() {CInt(fCursorY.GetValue(__instance))})
        If line Is Nothing OrElse x < CType(fLineText.GetValue(line), Text.StringBuilder).Length Then Exit Sub
        Dim tag = TagAt(line, x)
        If tag Is Nothing Then Exit Sub
        __state = New Object() {doc, line, x, pTagFont.GetValue(tag, Nothing), pTagColor.GetValue(tag, Nothing)}
    End Sub

    Public Sub FlushTextPostfix(ByVal __state As Object())
        If __state Is Nothing Then Exit Sub
        Dim line = __state(1)
        Dim x = CInt(__state(2))
        Dim tag = TagAt(line, x)
        If tag Is Nothing OrElse (pTagFont.GetValue(tag, Nothing).Equals(__state(3)) AndAlso pTagColor.GetValue(tag, Nothing).Equals(__state(4))) Then Exit Sub
        mFormatText.Invoke(__state(0), New Object() {line, x, line, x + 1, __state(3), __state(4), Color.Empty, formatFontColor})
    End Sub

    ' 行の x 文字目（1から）を持つ書式区間
    Private Function TagAt(ByVal line As Object, ByVal x As Integer) As Object
        Dim tag = fLineTags.GetValue(line)
        Do While tag IsNot Nothing
            Dim st = CInt(pTagStart.GetValue(tag, Nothing))
            If st <= x AndAlso x < st + CInt(pTagLength.GetValue(tag, Nothing)) Then Return tag
            tag = pTagNext.GetValue(tag, Nothing)
        Loop
        Return Nothing
    End Function
End Module
