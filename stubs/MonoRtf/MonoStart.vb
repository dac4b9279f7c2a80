' The one call each program of this product makes at start (012, 004, the tests): every Mono patch of
' this folder, each set once.
Public Module MonoStart
    Public Sub MonoFixSub()
        MonoRtfFix.RtfWriterFixSub()
        MonoRtfParagraph.ParagraphFixSub()
        MonoShellOpen.ShellOpenFixSub()
        MonoClipboard.ClipboardFixSub()
        MonoImagePath.ImagePathFixSub()
        MonoDropDown.DropDownFixSub()
        MonoLineClip.LineClipFixSub()
        MonoGridAutoSize.GridAutoSizeFixSub()
        MonoExif.ExifFixSub()
        MonoHardCopy.HardCopyFixSub()
        MonoPrintText.PrintTextFixSub()
        MonoModalForm.ModalFormFixSub()
        MonoCellWidth.CellWidthFixSub()
        MonoNewRowValue.NewRowValueFixSub()
        MonoPlainText.PlainTextFixSub()
        MonoCharPosition.CharPositionFixSub()
        MonoModalEnabled.ModalEnabledFixSub()
        MonoCaretTag.CaretTagFixSub()
        MonoMenuSource.MenuSourceFixSub()
        MonoRegionCopy.RegionCopyFixSub()
        MonoRotateFlip.RotateFlipFixSub()
    End Sub
End Module
