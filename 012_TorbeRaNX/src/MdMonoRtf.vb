Namespace My
    Partial Friend Class MyApplication
        ' 起動前（Startup より前）に一度だけ Mono に欠ける所を直す（stubs/MonoRtf）
        Shared Sub New()
            ' A shared constructor runs once, before MyApplication is first used.
            MonoRtf.MonoStart.MonoFixSub()
        End Sub
    End Class
End Namespace
