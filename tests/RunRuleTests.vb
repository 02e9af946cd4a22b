''' <summary>The rules the search and edit jobs rest on, called in frmMain as a run calls them.</summary>
Public Class RunRuleTests

  ''' <summary>Evaluates the formula, where {i} stands for a sentence that is values(i) on the line.</summary>
  Private Shared Function Eval(frm As frmMain, formula As String, ParamArray values As Boolean()) As Boolean
    ' Sentence i is the word "w" & i with を含む, so each {i} becomes the same 「wi を含む」 text as in
    ' the sentence list, and fCheckJyoken takes the sentence results straight from values.
    gstuScr.FIND.aryFindWords = New ArrayList(values.Select(Function(v, i) "w" & i).ToArray())
    gstuScr.FIND.aryFindJyokens = New ArrayList(values.Select(Function(v) "を含む").ToArray())
    gstuScr.FIND.strFormula = String.Format(formula, values.Select(Function(v, i) CObj("「w" & i & " を含む」")).ToArray())
    Return CBool(Ui.Invoke(frm, "fCheckJyoken", New Object() {values}))
  End Function

  Private Shared Function Edit(frm As frmMain, kbn As ctlEdit.ExecKbn, mode As Integer, line As String,
                               Optional x As Integer = 0, Optional y As Integer = 0,
                               Optional a As String = "", Optional b As String = "", Optional c As String = "") As String
    gstuScr.EDIT.enmExecKbn = kbn
    gstuScr.EDIT.intSelectExec = mode
    gstuScr.EDIT.intX = x : gstuScr.EDIT.intY = y
    gstuScr.EDIT.strA = a : gstuScr.EDIT.strB = b : gstuScr.EDIT.strC = c
    ' The edited line is read back from the fourth entry of this same array after the call.
    Dim args As Object() = {0, 1, line, line}
    Ui.Invoke(frm, "fDataEditFunction", args)
    Return CStr(args(3))
  End Function

  <Fact>
  Public Sub FormulaIsEvaluatedLeftToRightWithBrackets()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Assert.False(Eval(frm, "{0} And {1}", True, False))
        Assert.True(Eval(frm, "{0} Or {1}", False, True))
        ' Without brackets the formula is worked left to right with no priority for And: (True Or
        ' False) And False gives False.
        Assert.False(Eval(frm, "{0} Or {1} And {2}", True, False, False))
        ' Brackets are worked first: True Or (False And False) gives True.
        Assert.True(Eval(frm, "{0} Or ( {1} And {2} )", True, False, False))
        Assert.True(Eval(frm, "( {0} Or ( {1} And {2} ) ) And {3}", False, True, True, True))
        ' Only the third value changes: (False Or (True And False)) And True gives False.
        Assert.False(Eval(frm, "( {0} Or ( {1} And {2} ) ) And {3}", False, True, False, True))
        ' Left to right inside the bracket too: (False And False) Or True gives True.
        Assert.True(Eval(frm, "( {0} And {1} Or {2} )", False, False, True))
        frm.mnOptionConn.PerformClick()
        Assert.False(Eval(frm, "{0} かつ {1}", True, False))
        Assert.True(Eval(frm, "{0} または {1}", False, True))
      End Sub)
  End Sub

  <Fact>
  Public Sub ConditionsFollowCaseAndBlankOptions()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Dim check = Function(line As String, word As String, jyoken As String) CBool(Ui.Invoke(frm, "fCheckWord", line, word, jyoken))
        Assert.True(check("xabcx", "ABC", GC_strJyoken_Include))
        Assert.False(check("xabcx", "b", GC_strJyoken_NotInclude))
        Assert.True(check("abc", "a", GC_strJyoken_Start))
        Assert.True(check("abc", "b", GC_strJyoken_NotStart))
        Assert.True(check("abc", "C", GC_strJyoken_End))
        Assert.False(check("abc", "c", GC_strJyoken_NotEnd))
        ' ? stands for one character and the pattern must cover the whole line: A?C matches a1c,
        ' while ?c is two characters against three.
        Assert.True(check("a1c", "A?C", GC_strJyoken_WildCard))
        Assert.False(check("a1c", "?c", GC_strJyoken_WildCard))
        Assert.False(check("  abc ", "abc", GC_strJyoken_Start))
        gstuScr.FIND.blnCase = True
        gstuScr.FIND.blnBlank = True
        ' blnCase makes case count, and blnBlank lets the blanks around the line be passed over,
        ' so "  abc " then starts with abc.
        Assert.False(check("xabcx", "ABC", GC_strJyoken_Include))
        Assert.True(check("  abc ", "abc", GC_strJyoken_Start))
        gstuScr.FIND.blnCase = False
        gstuScr.FIND.blnBlank = False
      End Sub)
  End Sub

  <Fact>
  Public Sub DeleteModes()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Dim del = ctlEdit.ExecKbn.Del
        Assert.Equal("", Edit(frm, del, 0, "abc"))
        ' Mode 1 deletes y characters from the x-th: x = 3, y = 2 removes "cd"; past the end, as
        ' "abcd" with y = 5, it stops at the line's end.
        Assert.Equal("abefg", Edit(frm, del, 1, "abcdefg", 3, 2))
        Assert.Equal("ab", Edit(frm, del, 1, "abcd", 3, 5))
        ' Mode 2 deletes the first x characters and mode 3 the last x.
        Assert.Equal("cdef", Edit(frm, del, 2, "abcdef", 2))
        Assert.Equal("abcd", Edit(frm, del, 3, "abcdef", 2))
        ' Mode 5 deletes from the first A to the end and mode 10 everything before the last A;
        ' mode 4 leaves a line without A as it is.
        Assert.Equal("k=v", Edit(frm, del, 5, "k=v;x;y", a:=";"))
        Assert.Equal(";y", Edit(frm, del, 10, "k=v;x;y", a:=";"))
        Assert.Equal("no mark", Edit(frm, del, 4, "no mark", a:=";"))
        ' Mode 12 deletes between A and B and keeps both marks; mode 13 deletes from A to just
        ' before B.
        Assert.Equal("x[]y", Edit(frm, del, 12, "x[abc]y", a:="[", b:="]"))
        Assert.Equal("x]y", Edit(frm, del, 13, "x[abc]y", a:="[", b:="]"))
        ' With A = ")" and B = "(", mode 19 removes "(d)" with its marks, the pair nearest the
        ' end, not "(b)".
        Assert.Equal("a(b)ce", Edit(frm, del, 19, "a(b)c(d)e", a:=")", b:="("))
      End Sub)
  End Sub

  <Fact>
  Public Sub ReplaceModes()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Dim rep = ctlEdit.ExecKbn.Rep
        ' Case is ignored and replaced text is not searched again: a and A each become aa once.
        Assert.Equal("aa-b-aa", Edit(frm, rep, 0, "a-b-A", a:="a", b:="aa"))
        gstuScr.EDIT.blnCase = True
        Assert.Equal("bAb", Edit(frm, rep, 0, "aAa", a:="a", b:="b"))
        gstuScr.EDIT.blnCase = False
        Assert.Equal("ZZcdef", Edit(frm, rep, 1, "abcdef", 2, a:="ZZ"))
        Assert.Equal("abcdZZ", Edit(frm, rep, 2, "abcdef", 2, a:="ZZ"))
        ' Mode 6 replaces A through B, marks included; mode 4 replaces from A up to B and keeps B.
        Assert.Equal("xQy", Edit(frm, rep, 6, "x[abc]y", a:="[", b:="]", c:="Q"))
        Assert.Equal("xQ]y", Edit(frm, rep, 4, "x[abc]y", a:="[", b:="]", c:="Q"))
        Assert.Equal("a(b)c(Q)e", Edit(frm, rep, 7, "a(b)c(d)e", a:=")", b:="(", c:="Q"))
      End Sub)
  End Sub

  <Fact>
  Public Sub InsertModesAndBlanks()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Dim ins = ctlEdit.ExecKbn.Ins
        ' Mode 0 inserts at the head even on an empty line; mode 1 leaves an empty line alone.
        Assert.Equal("# ", Edit(frm, ins, 0, "", a:="# "))
        Assert.Equal("", Edit(frm, ins, 1, "", a:="# "))
        Assert.Equal("# ab", Edit(frm, ins, 1, "ab", a:="# "))
        Assert.Equal("ab;", Edit(frm, ins, 2, "ab", a:=";"))
        Assert.Equal("", Edit(frm, ins, 3, "", a:=";"))
        ' Mode 4 puts A so that it becomes the x-th character: x = 3 gives "abZcdef"; a short line
        ' is padded, so "ab" with x = 5 gives "ab" + 2 blanks + "Z".
        Assert.Equal("abZcdef", Edit(frm, ins, 4, "abcdef", 3, a:="Z"))
        Assert.Equal("ab  Z", Edit(frm, ins, 4, "ab", 5, a:="Z"))
        ' Mode 5 counts x from the end: x = 2 leaves Z second from last, x = 3 on "ab" puts it
        ' first, and x = 5 pads two blanks after Z.
        Assert.Equal("abcdeZf", Edit(frm, ins, 5, "abcdef", 2, a:="Z"))
        Assert.Equal("Zab", Edit(frm, ins, 5, "ab", 3, a:="Z"))
        Assert.Equal("Z  ab", Edit(frm, ins, 5, "ab", 5, a:="Z"))
        gstuScr.EDIT.blnBlank = True
        ' With blnBlank on, trailing blanks are not counted, so deleting one character from the
        ' end removes c, and the tab comes back as a blank.
        Assert.Equal("  ab  ", Edit(frm, ctlEdit.ExecKbn.Del, 3, " " & vbTab & "abc  ", 1))
        ' Insertion at the head goes after the leading blank.
        Assert.Equal(" #ab ", Edit(frm, ins, 0, " ab ", a:="#"))
        gstuScr.EDIT.blnBlank = False
      End Sub)
  End Sub

  <Fact>
  Public Sub TargetsAndExcludedExtensionsChooseWhatIsEdited()
    Dim results As New List(Of String)
    For Each target As ctlEdit.ExecTarget In {ctlEdit.ExecTarget.TargetElse, ctlEdit.ExecTarget.TargetAllR}
      Dim dir As String = Ui.NewFolder("a.txt", "abc" & vbLf & "x" & vbLf & "abc", "b.log", "abc", "Makefile", "abc" & vbLf & "y")
      Ui.Run(
        Sub()
          Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir, "*.*") & Ui.FindIni("abc") & "[FILE]" & vbLf & "UNEXEC=LOG" & vbLf &
                                            Ui.EditIni(target, ctlEdit.ExecKbn.Ins, 0, "#", "", ctlEdit.SaveKbn.SaveOver))
          frm.btnFindToEdit.PerformClick()
          ' The two counters are joined as digits, "21": a.txt and Makefile, which has no
          ' extension, against b.log, left out by UNEXEC=LOG.
          results.Add(gintExtExecCnt & gintExtNotExecCnt & "|" & String.Join("|", {"a.txt", "b.log", "Makefile"}.Select(Function(n) IO.File.ReadAllText(IO.Path.Combine(dir, n)))))
          Assert.Equal("処理は正常終了しました。", String.Join(" / ", Ui.Messages.Skip(1)))
        End Sub)
    Next
    ' TargetElse marks only the lines without abc and TargetAllR every line; b.log stays as it
    ' was, and saved files end lines in CRLF though written with LF.
    Assert.Equal({"21|abc" & vbCrLf & "#x" & vbCrLf & "abc" & vbCrLf & "|abc|abc" & vbCrLf & "#y" & vbCrLf,
                  "21|#abc" & vbCrLf & "#x" & vbCrLf & "#abc" & vbCrLf & "|abc|#abc" & vbCrLf & "#y" & vbCrLf}, results)
  End Sub

  <Fact>
  Public Sub EncodingsAreDetected()
    Dim sample As String = "日本語のテキストです。" & vbCrLf & "abc テスト" & vbCrLf
    Dim dir As String = Ui.NewFolder()
    Dim found As New List(Of Integer)
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        ' Shift_JIS, EUC-JP, ISO-2022-JP, UTF-8 and UTF-16; only the last two have a preamble, so
        ' the first three are told apart by their bytes alone.
        For Each codePage As Integer In {932, 51932, 50220, 65001, 1200}
          Dim enc As Text.Encoding = Text.Encoding.GetEncoding(codePage)
          Dim path As String = IO.Path.Combine(dir, codePage & ".txt")
          IO.File.WriteAllBytes(path, enc.GetPreamble().Concat(enc.GetBytes(sample)).ToArray())
          found.Add(CType(Ui.Invoke(frm, "fGetEncoding", path), Text.Encoding).CodePage)
        Next
      End Sub)
    Assert.Equal({932, 51932, 50220, 65001, 1200}, found)
  End Sub

  <Fact>
  Public Sub ResultListEditRunsOnlyWhenAnsweredYes()
    Dim dir As String = Ui.NewFolder("a.txt", "abc")
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir) & Ui.FindIni("abc") &
                                          Ui.EditIni(ctlEdit.ExecTarget.TargetFind, ctlEdit.ExecKbn.Rep, 0, "abc", "xyz", ctlEdit.SaveKbn.SaveOver))
        gblnCloseConfirm = False
        Ui.OnForm(Of frmResult)(Sub(f)
                                  f.mnColSelAll.PerformClick()
                                  f.mnExecEdit.PerformClick()
                                  f.mnExecClose.PerformClick()
                                End Sub)
        Ui.OnForm(Of frmSetEdit)(Sub(f) f.btnExec.PerformClick())
        ' The No answers the edit confirmation, so the file must still hold abc afterwards.
        Ui.Answers.Enqueue(DialogResult.No)
        frm.btnFind.PerformClick()
        Assert.Equal("一覧で選択したものを対象として編集処理を行います。" & vbCrLf & "よろしいですか？", Ui.Messages.Last())
      End Sub)
    Assert.Equal("abc", IO.File.ReadAllText(IO.Path.Combine(dir, "a.txt")))
  End Sub

End Class
