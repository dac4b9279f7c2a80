Imports Xunit

' TRZR_Help.NX (TALNOREL_Help.NX): a part's help button opens frmHelp on the page and place it names.
Public Class HelpTests
    <Fact>
    Public Sub HelpButtonOpensTheNamedPageAtItsAnchor()
        NewRoot()
        Using owner As New Form()
            owner.Show()
            'as 010 frmMain.HelpBtn_MouseClick does
            Dim hf As New TALNOREL_Help.NX.frmHelp
            hf.cmdLinkAddress = "Hojo.htm#0010"
            hf.Show(owner)
            Pump(200)
            Assert.True(hf.Visible)
            Assert.Equal("補助機能", hf.Text)
            Assert.StartsWith("記念日の登録", hf.rtbPage.Text.Substring(hf.rtbPage.SelectionStart))
            hf.Close()
        End Using
    End Sub
End Class
