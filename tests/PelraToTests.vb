Imports Xunit
Imports Paste = PelraTo.NX.Form1

' 001: preparing a photo for pasting into the text (Form1(Image) with PhotoImageLink/SizeFlagLink).
Public Class PelraToTests
    ''' <summary>
    ''' TsTo90 turns the 400 by 300 picture a quarter turn, so it comes back 300 by 400. The
    ''' trimming window was opened but changed nothing, so only the turn shows in the size.
    ''' SizeFlagLink must read 1 after MiddleButton.
    ''' </summary>
    <Fact>
    Public Sub ReturnsThePhotoTurnedAtTheChosenSize()
        NewRoot()
        Dim trimmingShown As Boolean
        OnShown(Of BrineDor.NX.frmTrimming)(Sub(t) trimmingShown = True)
        OnShown(Of Paste)(Sub(f)
                              Pump(200)
                              PhotoKit.ClickItem(f.TsTrimming)                 'opened and left without a change
                              PhotoKit.ClickItem(f.TsTo90)
                              f.MiddleButton.PerformClick()
                          End Sub, keepOpen:=True)
        Dim fm As New Paste(PhotoKit.Picture(400, 300, Color.Red))
        Assert.Null(Failure)
        Assert.True(trimmingShown)
        Assert.Equal(New Size(300, 400), fm.PhotoImageLink.Size)
        Assert.Equal(1, fm.SizeFlagLink)
        fm.Dispose()
    End Sub

    <Fact>
    Public Sub DraggingAnEnlargedPictureScrollsItAndExitReturnsNothing()
        NewRoot()
        Dim moved, formMoved As Integer
        OnShown(Of Paste)(Sub(f)
                              Pump(200)
                              Dim pb = f.PictureBox2
                              ' Thirty wheel steps of delta 120 each enlarge the picture beyond
                              ' its view, so a drag has room to move it.
                              For i = 1 To 30
                                  PhotoKit.Raise(pb, "OnMouseWheel", PhotoKit.Mouse(5, 5, 120))
                              Next
                              Dim left = pb.Left, loc = f.Location
                              PhotoKit.Raise(pb, "OnMouseDown", PhotoKit.Mouse(100, 100))
                              PhotoKit.Raise(pb, "OnMouseMove", PhotoKit.Mouse(40, 100))
                              PhotoKit.Raise(pb, "OnMouseUp", PhotoKit.Mouse(40, 100))
                              ' The drag goes from x=100 to x=40, so the picture's Left must fall
                              ' by 60 while the form's location stays put. TsExit then leaves
                              ' PhotoImageLink as Nothing.
                              moved = left - pb.Left
                              formMoved = f.Location.X - loc.X
                              PhotoKit.ClickItem(f.TsExit)
                          End Sub, keepOpen:=True)
        Dim fm As New Paste(PhotoKit.Picture(400, 300, Color.Red))
        Assert.Null(Failure)
        Assert.Equal(60, moved)
        Assert.Equal(0, formMoved)
        Assert.Null(fm.PhotoImageLink)
        fm.Dispose()
    End Sub
End Class
