Partial Class Form1
    ' 起動前に一度だけ RTF の書き出しと文書の起動を直す（stubs/MonoRtf）
    Shared Sub New()
        MonoRtf.MonoRtfFix.RtfWriterFixSub()
        MonoRtf.MonoShellOpen.ShellOpenFixSub()
    End Sub
End Class
