' Stand-in: what Windows Forms' PrintPreviewDialog does with its Print button and Mono 6.8 lacks. On
' Windows the button prints the previewed document (Document.Print(), to the default printer); Mono's
' only wrote "do print here" to the console (the search results, the memo program, MyPhrase ...). Mono's
' preview also left the document's PrintController on its own preview controller, so any later Print()
' of that document drew into the preview again; Windows puts the document's controller back after the
' preview is made. Both now do as on Windows.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Drawing.Printing

Public Module MonoPreviewPrint
    Private done As Boolean = False

    Public Sub PreviewPrintFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoPreviewPrint")
        h.Patch(HarmonyLib.AccessTools.Method(GetType(PrintPreviewDialog), "OnClickToolBarButton"),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoPreviewPrint).GetMethod("ToolBarButtonPrefix")))
        h.Patch(HarmonyLib.AccessTools.Method(GetType(PrintPreviewControl), "GeneratePreview"),
                prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoPreviewPrint).GetMethod("GeneratePreviewPrefix")),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoPreviewPrint).GetMethod("GeneratePreviewPostfix")))
    End Sub

    ' The Print button is the one tagged 0.
    Public Function ToolBarButtonPrefix(ByVal __instance As PrintPreviewDialog, ByVal e As ToolBarButtonClickEventArgs) As Boolean
        If Not (TypeOf e.Button.Tag Is Integer AndAlso CInt(e.Button.Tag) = 0) Then Return True
        If __instance.Document IsNot Nothing Then __instance.Document.Print()
        Return False
    End Function

    Public Sub GeneratePreviewPrefix(ByVal __instance As PrintPreviewControl, ByRef __state As PrintController)
        If __instance.Document IsNot Nothing Then __state = __instance.Document.PrintController
    End Sub

    Public Sub GeneratePreviewPostfix(ByVal __instance As PrintPreviewControl, ByVal __state As PrintController)
        If __instance.Document IsNot Nothing AndAlso __state IsNot Nothing Then __instance.Document.PrintController = __state
    End Sub
End Module
