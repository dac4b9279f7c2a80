Partial Class Form1
    ' 起動前に一度だけ Mono に欠ける所を直す（stubs/MonoRtf）
    Shared Sub New()
        MonoRtf.MonoStart.MonoFixSub()
    End Sub
End Class
