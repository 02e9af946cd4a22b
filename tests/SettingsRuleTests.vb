''' <summary>The rules the settings jobs rest on: formula building, edit input checks, connectives.</summary>
Public Class SettingsRuleTests

  ''' <summary>Shows a settings dialog on its own, as the main window does, without the close prompt.</summary>
  Private Shared Function Open(Of T As {Form, New})() As T
    ' Each dialog gets its own INI file in a new folder, so saved settings do not pass between
    ' tests.
    gstrPathInifile = IO.Path.Combine(Ui.NewFolder(), "rules.ini")
    gblnCloseConfirm = False
    ' English connectives, so btnAnd and btnOr write And and Or.
    gblnConnectJp = False
    gblnCalledByMain = True
    Dim f As New T()
    f.Show()
    Return f
  End Function

  Private Shared Sub AddSentences(c As ctlFind, ParamArray words As String())
    For Each w As String In words
      ' Condition index 0 is を含む, as the formula texts show.
      c.txtWord.Text = w : c.cmbJyoken.SelectedIndex = 0 : c.btnAdd.PerformClick()
    Next
  End Sub

  <Fact>
  Public Sub FormulaButtonsRefuseTokensOutOfPlace()
    Ui.Run(
      Sub()
        Dim c As ctlFind = Open(Of frmSetFind)().ctlFind
        AddSentences(c, "a", "f(x")
        Dim press = Function(b As Button) As String
                      b.PerformClick()
                      Return c.txtFormula.Text
                    End Function
        Dim copy = Function(i As Integer) As String
                     c.lstSentence.SelectedIndex = i
                     Return press(c.btnCopy)
                   End Function

        ' On an empty formula And and ")" add nothing.
        Assert.Equal("", press(c.btnAnd))
        Assert.Equal("", press(c.btnRight))
        Assert.Equal("「a を含む」", copy(0))
        ' A sentence cannot follow a sentence, and neither bracket can follow one while no "(" is
        ' open.
        Assert.Equal("「a を含む」", copy(1))
        Assert.Equal("「a を含む」", press(c.btnLeft))
        Assert.Equal("「a を含む」", press(c.btnRight))
        Assert.Equal("「a を含む」 Or", press(c.btnOr))
        ' An operator cannot follow an operator, nor can ")" follow one.
        Assert.Equal("「a を含む」 Or", press(c.btnAnd))
        Assert.Equal("「a を含む」 Or", press(c.btnRight))
        Assert.Equal("「a を含む」 Or (", press(c.btnLeft))
        Assert.Equal("「a を含む」 Or ( (", press(c.btnLeft))
        ' The bracket inside 「f(x を含む」 is part of the sentence and is not counted.
        Assert.Equal("「a を含む」 Or ( ( 「f(x を含む」", copy(1))
        Assert.Equal("「a を含む」 Or ( ( 「f(x を含む」 )", press(c.btnRight))
        ' One "(" is still open, so InputCheck fails with the bracket-count message.
        Assert.False(c.InputCheck())
        Assert.Equal("「a を含む」 Or ( ( 「f(x を含む」 ) )", press(c.btnRight))
        Assert.True(c.InputCheck())
        ' With the brackets balanced, a further ")" is refused with the no-matching-bracket
        ' message, the only other message raised.
        Assert.Equal("「a を含む」 Or ( ( 「f(x を含む」 ) )", press(c.btnRight))
        Assert.Equal({"括弧の数が正しくありません。", "対応する左括弧がありません。"}, Ui.Messages)
      End Sub)
  End Sub

  <Fact>
  Public Sub BackRemovesTheLastTokenAndItsSentence()
    Ui.Run(
      Sub()
        Dim c As ctlFind = Open(Of frmSetFind)().ctlFind
        AddSentences(c, "a", "b", " c ")
        c.btnLeft.PerformClick()
        c.lstSentence.SelectedIndex = 0 : c.btnCopy.PerformClick()
        c.btnAnd.PerformClick()
        c.lstSentence.SelectedIndex = 1 : c.btnCopy.PerformClick()
        c.btnRight.PerformClick()
        Dim steps As New List(Of String)
        For i As Integer = 1 To 5
          c.btnBack.PerformClick()
          steps.Add(c.txtFormula.Text & "|" & c.FindWords.Count)
        Next
        ' Back takes off the last token each time; removing a sentence also drops its word from
        ' FindWords, 2 to 1 to 0.
        Assert.Equal({"( 「a を含む」 And 「b を含む」|2", "( 「a を含む」 And|1", "( 「a を含む」|1", "(|0", "|0"}, steps)
        Assert.False(c.InputCheck())
        ' An emptied formula fails InputCheck with the no-formula message.
        Assert.Equal({"条件式が入力されていません。"}, Ui.Messages)

        ' A word with blanks around it is found again as it stands in the formula.
        c.lstSentence.SelectedIndex = 2 : c.btnCopy.PerformClick()
        c.btnBack.PerformClick()
        Assert.Equal("|0", c.txtFormula.Text & "|" & c.FindWords.Count)
      End Sub)
  End Sub

  <Fact>
  Public Sub EditInputCheckRefusesMissingInputs()
    Ui.Run(
      Sub()
        Dim c As ctlEdit = Open(Of frmSetEdit)().ctlEdit
        Dim results As New List(Of Boolean)
        Dim check = Sub() results.Add(c.InputCheck())
        ' Mono checks the first radio button of the dialog when it takes the focus.
        c.rbSaveDir.Checked = False
        ' Each check stops at the first missing input and each fix moves on to the next one, so
        ' the thirteen results match the thirteen messages in order.
        check()
        c.rbTargetFind.Checked = True : check()
        c.rbExecDel.Checked = True : check()
        ' XtoY needs both x and y: x is reported first, then y once x is 2.
        c.cmbExec.SelectedIndex = ctlEdit.Exec_Del.XtoY : check()
        c.txtX.Text = "2" : check()
        c.cmbExec.SelectedIndex = ctlEdit.Exec_Del.FromTop_AtoB : c.txtA.Text = "[" : check()
        ' x was cleared, so FromEnd_AonX fails on x.
        c.rbExecIns.Checked = True : c.cmbExec.SelectedIndex = ctlEdit.Exec_Ins.FromEnd_AonX : c.txtX.Clear() : check()
        ' Replace with A set and B empty passes the edit checks, leaving only the save setting.
        c.rbExecRep.Checked = True : c.cmbExec.SelectedIndex = ctlEdit.Exec_Rep.AtoB : c.txtA.Text = "a" : check()
        c.rbSaveDir.Checked = True : check()
        c.txtSaveDir.Text = "/no/such/folder" : check()
        c.rbSaveExtEdit.Checked = True : check()
        ' Delete mode 0 on every line of all files asks first; the queued Cancel refuses, and the
        ' second check, with no answer queued, passes.
        c.rbTargetAllR.Checked = True : c.rbExecDel.Checked = True : c.cmbExec.SelectedIndex = 0 : c.rbSaveOver.Checked = True
        Ui.Answers.Enqueue(DialogResult.Cancel)
        check()
        check()

        Assert.Equal({False, False, False, False, False, False, False, False, False, False, False, False, True}, results)
        Assert.Equal({"対象を選択してください。", "処理を選択してください。", "削除系で行う処理を選択してください。",
                      "ｘには、１以上の数字を入力してください。", "ｙには、１以上の数字を入力してください。", "Ｂが入力されていません。",
                      "ｘには、１以上の数字を入力してください。", "保存設定をしてください。", "フォルダを指定してください。",
                      "指定したフォルダが存在しません。", "拡張子を入力してください。",
                      "対象ファイルの中身をすべて削除しようとしています。" & vbCrLf & "よろしいですか？",
                      "対象ファイルの中身をすべて削除しようとしています。" & vbCrLf & "よろしいですか？"}, Ui.Messages)
      End Sub)
  End Sub

  <Fact>
  Public Sub ConnectivesChangeOutsideTheSentencesOnly()
    Dim words As New ArrayList From {"Band", "Orかつ"}
    Dim jyokens As New ArrayList From {"を含む", "で終わる"}
    Dim english As String = "( 「Band を含む」 Or 「Orかつ で終わる」 ) And 「Band を含む」"
    Dim japanese As String = gfChangeConnection(english, words, jyokens, True)
    ' Only And and Or outside 「」 change; Band and Orかつ inside the sentences stay.
    Assert.Equal("( 「Band を含む」 または 「Orかつ で終わる」 ) かつ 「Band を含む」", japanese)
    Assert.Equal(english, gfChangeConnection(japanese, words, jyokens, False))

    ' Only the first occurrence of sentence 0 becomes "@0".
    Assert.Equal("@0 x 「Band を含む」", gfReplace("「Band を含む」 x 「Band を含む」", words, jyokens, 0, "@0"))
    ' With True the direction reverses: the first "@1" becomes sentence 1's text.
    Assert.Equal("「Orかつ で終わる」 @1", gfReplace("@1 @1", words, jyokens, 1, "@1", True))
    ' A formula without the sentence comes back unchanged.
    Assert.Equal("no term", gfReplace("no term", words, jyokens, 1, "@1"))
  End Sub

End Class
