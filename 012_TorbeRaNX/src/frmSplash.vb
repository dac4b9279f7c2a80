Namespace TorbeRa.NX
Public Class frmSplash

  Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    If DarkMode = False Then
      Label4.Visible = False
    End If

    ' Fills the "{0}.{1}.{2}" pattern, so version 2.1.5 shows "Version 2.1.5".
    Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
    Label2.Text = My.Application.Info.Copyright

    LicenseUser = GetSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV.NP", "LicenseUser", "")

    ' An empty stored name shows the trial text.
    If LicenseUser = "" Then
      Label1.Text = ""
      Label2.Text = "(試用中)"
      Label3.Text = ""
    Else
      Label1.Text = "次の方にライセンスされています"
      Label2.Text = LicenseUser
      Label3.Text = ""
    End If

    ' Show and DoEvents paint the splash now, before Load returns.
    Me.Show()
    System.Windows.Forms.Application.DoEvents()

  End Sub

End Class
End Namespace
