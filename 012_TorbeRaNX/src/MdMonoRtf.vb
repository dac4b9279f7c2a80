Namespace My
    Partial Friend Class MyApplication
        ' 起動前（Startup より前）に一度だけ RTF の書き出しと文書の起動を直す（stubs/MonoRtf）
        Shared Sub New()
            MonoRtf.MonoRtfFix.RtfWriterFixSub()
            MonoRtf.MonoShellOpen.ShellOpenFixSub()
        End Sub
    End Class
End Namespace
