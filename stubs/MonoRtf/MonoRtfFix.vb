' Stand-in: what Windows' RichTextBox does and Mono's lacks — RTF text written with Unicode escapes.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Text

''' <summary>
''' Mono の RichTextBox は Rtf/SelectedRtf を作る時に ASCII 以外の文字を「\'」と文字コードの
''' 16進（例 月 → \'6708）で書くため、読み戻すと日本語が別の文字に化ける。日記はすべて RTF で
''' 受け渡しするので、Mono で動く時だけ本文の書き出し（RichTextBox.EmitRTFText）を RTF の
''' Unicode 指定（\uN?）で書くものに置き換える（Lib.Harmony）。Windows では何もしない。
''' </summary>
Public Module MonoRtfFix
    Private done As Boolean = False

    Public Sub RtfWriterFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim target = HarmonyLib.AccessTools.Method(GetType(RichTextBox), "EmitRTFText")
        If target Is Nothing Then Exit Sub
        Dim h As New HarmonyLib.Harmony("MonoRtf")
        h.Patch(target, prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoRtfFix).GetMethod("EmitRTFTextPrefix")))
    End Sub

    ''' <summary>
    ''' \ { } は逃がし、ASCII 以外は \uN?（N は符号付き16ビット）で書く。False で元の処理は行わない。
    ''' </summary>
    Public Function EmitRTFTextPrefix(ByVal rtf As StringBuilder, ByVal text As String) As Boolean
        For Each c As Char In text
            Select Case c
                Case "\"c, "{"c, "}"c
                    rtf.Append("\"c).Append(c)
                Case Else
                    Dim n As Integer = AscW(c)
                    If n >= 0 AndAlso n < 128 Then
                        rtf.Append(c)
                    Else
                        If n > 32767 Then n -= 65536
                        rtf.Append("\u").Append(n).Append("?"c)
                    End If
            End Select
        Next
        Return False
    End Function
End Module
