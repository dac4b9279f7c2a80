Partial Class Form1
    ' 起動前に一度だけ RTF の書き出しを直す（stubs/MonoRtf）
    Shared Sub New()
        MonoRtf.MonoRtfFix.RtfWriterFixSub()
    End Sub
End Class
