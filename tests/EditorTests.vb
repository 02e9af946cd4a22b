''' <summary>The external editor setting and its use.</summary>
Public Class EditorTests

  <Fact>
  Public Sub EditorSetThroughFrmEditorRunsWithFileAndLine()
    Dim dir As String = Ui.NewFolder()
    Dim script As String = Ui.RecordingEditor(dir)
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Ui.OnForm(Of frmEditor)(Sub(f)
                                  f.txtEditor.Text = script & " %P -n%L"
                                  f.btnSet.PerformClick()
                                End Sub)
        frm.mnSetEditor.PerformClick()

        Assert.Equal(script & " %P -n%L", gstrPathEditor)
        Assert.Equal(script & " %P -n%L", gfGetIniInfo("FILE", "EDITOR"))

        gsEditorExecute("/data/a.txt", 12)
        Dim args As String = IO.Path.Combine(dir, "args.txt")
        ' The loop waits up to 100 × 50 ms = 5 s for args.txt to appear with content before it is
        ' compared.
        For i As Integer = 1 To 100
          If IO.File.Exists(args) AndAlso IO.File.ReadAllText(args).Length > 0 Then Exit For
          Threading.Thread.Sleep(50)
        Next
        Assert.Equal("/data/a.txt -n12", IO.File.ReadAllText(args).Trim())

        ' With no editor set, Notepad opens the file: here the stand-in in stubs/, first on PATH.
        Ui.OnForm(Of frmEditor)(Sub(f)
                                  f.txtEditor.Clear()
                                  f.btnSet.PerformClick()
                                End Sub)
        frm.mnSetEditor.PerformClick()
        ' An empty box writes "EDITOR=" rather than deleting the key, so the read returns "" and
        ' not the default "unset".
        Assert.Equal("", gfGetIniInfo("FILE", "EDITOR", "unset"))
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs")) & ":" & path)
        Try
          gsEditorExecute("/data/a.txt", 12)
        Finally
          ' PATH is put back in Finally, so the stubs folder does not stay first for later tests
          ' even if the call throws.
          Environment.SetEnvironmentVariable("PATH", path)
        End Try
        ' An empty editor setting raises no message box.
        Assert.Empty(Ui.Messages)
      End Sub)
  End Sub

End Class
