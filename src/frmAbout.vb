''' <summary>
''' Version information, opened from the main menu. The name is the main window's title, the one
''' the other windows' titles begin with.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = frmMain.Text
        lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
