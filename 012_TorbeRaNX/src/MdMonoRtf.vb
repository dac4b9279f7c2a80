Namespace My
    Partial Friend Class MyApplication
        ' 起動前（Startup より前）に一度だけ RTF の書き出し、文書の起動、空のクリップボード、画像ファイルのパス、差し替えたドロップダウンのクリックを直す（stubs/MonoRtf）
        Shared Sub New()
            MonoRtf.MonoRtfFix.RtfWriterFixSub()
            MonoRtf.MonoShellOpen.ShellOpenFixSub()
            MonoRtf.MonoClipboard.ClipboardFixSub()
            MonoRtf.MonoImagePath.ImagePathFixSub()
            MonoRtf.MonoDropDown.DropDownFixSub()
        End Sub
    End Class
End Namespace
