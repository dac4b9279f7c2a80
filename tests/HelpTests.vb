Imports System.Reflection
Imports Xunit
Imports LandeTo.NX

' TRZR_Help.NX (TALNOREL_Help.NX): a part's help button opens frmHelp on the page and place it names.
Public Class HelpTests
    <Fact>
    Public Sub HelpButtonOpensTheNamedPageAtItsAnchor()
        NewRoot()
        Dim owner As Form = Nothing, title As String = Nothing, atCaret As String = Nothing
        ' The help button reacts to MouseClick, which PerformClick does not raise, so the
        ' protected OnMouseClick is invoked by reflection with a left click at (5, 5).
        OnShown(Of frmSinglePrint)(Sub(f)
                                       '018 frmSinglePrint.HelpBtn_MouseClick: "Print.htm#0067"
                                       GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).
                                           Invoke(f.HelpBtn, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                       ' Single finds the help window and also requires that
                                       ' exactly one is open. Its owner, title and text are read
                                       ' before it is closed, so that the print dialog can carry
                                       ' on.
                                       Dim hf = Application.OpenForms.OfType(Of TRZR_Help.NX.frmHelp)().Single()
                                       owner = hf.Owner
                                       title = hf.Text
                                       ' The text from the selection start onward is where the
                                       ' anchor placed the caret, and it must begin with that
                                       ' section's heading.
                                       atCaret = hf.rtbPage.Text.Substring(hf.rtbPage.SelectionStart)
                                       hf.Close()
                                   End Sub)
        ' The image type and a 300×200 bitmap are given before ShowDialog, and the help window is
        ' expected to be owned by this very instance.
        Dim frm As New frmSinglePrint With {.cmdImgTypePro = 1, .cmdImageDataPro = New Bitmap(300, 200)}
        frm.ShowDialog()
        Assert.Null(Failure)
        Assert.Same(frm, owner)
        Assert.Equal("印刷", title)
        Assert.StartsWith("一日分の印刷", atCaret)
        frm.Dispose()
    End Sub
End Class
