''' <summary>The progress window: its cancel button stops a run part-way.</summary>
Public Class WaitTests

  <Fact>
  Public Sub CancelStopsTheSearchPartWay()
    Dim files As New List(Of String)
    ' Three hundred one-line files give the search enough work for the cancel click to land before
    ' it ends.
    For i As Integer = 1 To 300
      files.Add("f" & i & ".txt") : files.Add("a" & vbCrLf)
    Next
    Dim dir As String = Ui.NewFolder(files.ToArray())
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(
          "[SAVE_AREA0]" & vbLf & "SEARCH_FILE=*.txt" & vbLf & "SEARCH_FOLDER=" & dir & vbLf &
          "[SAVE_FIND0]" & vbLf & "FIND_LIST_W1=a" & vbLf & "FIND_LIST_J1=を含む" & vbLf & "FORMULA=「a を含む」" & vbLf)
        ' Consumed in order: Yes for the search confirmation, the cancel click once frmWait shows,
        ' then OK for the next box.
        Ui.Answers.Enqueue(DialogResult.Yes)
        Ui.OnForm(Of frmWait)(Sub(w) w.btnCancel.PerformClick())
        Ui.Answers.Enqueue(DialogResult.OK)

        frm.btnFind.PerformClick()

        Assert.Equal({"検索処理を行います。" & vbCrLf & "よろしいですか？",
                      "処理を中断します。よろしいですか？",
                      "処理を中止しました。"}, Ui.Messages)
        Assert.InRange(gintExtExecCnt, 1, 299)
        ' No result window is opened after a cancel.
        Assert.False(Application.OpenForms.OfType(Of frmResult)().Any())
      End Sub)
  End Sub

End Class
