''' <summary>Version information.</summary>
Public Class AboutTests

  <Fact>
  Public Sub VersionWindowShowsNameAndVersionAndCloses()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Dim title As String = "", version As String = ""
        Ui.OnForm(Of frmAbout)(Sub(f)
                                 title = f.lblTitle.Text
                                 version = f.lblVersion.Text
                                 f.btnOK.PerformClick()
                               End Sub)
        frm.mnHelpVer.PerformClick()

        Assert.Equal(frm.Text, title)
        ' frmAbout_Load puts a Japanese label before the version number, so only the end of
        ' lblVersion is compared with the assembly version.
        Assert.EndsWith(GetType(frmAbout).Assembly.GetName().Version.ToString(), version)
        ' The handler clicked btnOK, which closes the window, so no frmAbout is left open.
        Assert.False(Application.OpenForms.OfType(Of frmAbout)().Any())
      End Sub)
  End Sub

End Class
