Partial Class Form1
    ' 起動前に一度だけ RTF の書き出し、文書の起動、空のクリップボード、画像ファイルのパス、差し替えたドロップダウンのクリックを直す（stubs/MonoRtf）
    Shared Sub New()
        MonoRtf.MonoRtfFix.RtfWriterFixSub()
        MonoRtf.MonoShellOpen.ShellOpenFixSub()
        MonoRtf.MonoClipboard.ClipboardFixSub()
        MonoRtf.MonoImagePath.ImagePathFixSub()
        MonoRtf.MonoDropDown.DropDownFixSub()
    End Sub
End Class
