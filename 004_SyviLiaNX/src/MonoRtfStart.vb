Partial Class Form1
    ' 起動前に一度だけ RTF の書き出し、文書の起動、空のクリップボード、画像ファイルのパスを直す（stubs/MonoRtf）
    Shared Sub New()
        MonoRtf.MonoRtfFix.RtfWriterFixSub()
        MonoRtf.MonoShellOpen.ShellOpenFixSub()
        MonoRtf.MonoClipboard.ClipboardFixSub()
        MonoRtf.MonoImagePath.ImagePathFixSub()
    End Sub
End Class
