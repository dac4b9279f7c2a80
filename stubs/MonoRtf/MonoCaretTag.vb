' Stand-in: what Windows' RichTextBox does with a colour set on a selection among empty lines and
' Mono 6.8's lacks. On Windows Select(i, 1) and SelectionColor work on every character; Mono's
' selection on an empty line leaves its caret without a text run, and its caret update then throws
' NullReferenceException in a box that has a window (012's phrase reader colours its phrase
' character by character to fade it in and out, and a centred phrase starts with empty lines).
' The caret's run is looked up again where Mono left none.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Reflection

Public Module MonoCaretTag
    Private done As Boolean = False
    Private caretField As FieldInfo
    Private tagField As FieldInfo

    Public Sub CaretTagFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim doc As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Document")
        caretField = HarmonyLib.AccessTools.Field(doc, "caret")
        tagField = HarmonyLib.AccessTools.Field(caretField.FieldType, "tag")
        Dim h As New HarmonyLib.Harmony("MonoCaretTag")
        h.Patch(HarmonyLib.AccessTools.Method(doc, "AlignCaret", {GetType(Boolean)}),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoCaretTag).GetMethod("AlignCaretPrefix")))
    End Sub

    Public Sub AlignCaretPrefix(ByVal __instance As Object, ByRef changeCaretTag As Boolean)
        If tagField.GetValue(caretField.GetValue(__instance)) Is Nothing Then changeCaretTag = True
    End Sub
End Module
