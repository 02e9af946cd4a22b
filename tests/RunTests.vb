''' <summary>Search, the result list, search then edit, edit all, encodings; and the save methods.</summary>
Public Class RunTests

  ''' <summary>
  ''' Joins the lines with CRLF and ends the last one too, the form the edits write.
  ''' </summary>
  Private Shared Function Crlf(ParamArray lines As String()) As String
    Return String.Join(vbCrLf, lines) & vbCrLf
  End Function

  <Fact>
  Public Sub SearchListsHitsAndCountsOrSaysNone()
    ' The filter takes a.txt, sub/b.log and sub/d.txt and leaves c.csv out; b.log is a hit because
    ' case is ignored.
    Dim dir As String = Ui.NewFolder("a.txt", Crlf("hello", "foo abc", "bar"), "c.csv", "abc", "sub/b.log", Crlf("ABC first", "x"), "sub/d.txt", "none")
    Dim rows As New List(Of String)
    Dim counts As String = ""
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir, "*.txt; *.log") & Ui.FindIni("abc"))
        Ui.OnForm(Of frmResult)(
          Sub(f)
            For Each r As DataGridViewRow In f.dgvResult.Rows
              ' Cells 1 to 4 are file name, line number, line text and folder; cell 0 is the tick
              ' box.
              rows.Add(String.Join("|", r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(4).Value))
            Next
            ' Each count menu reads "label ＝ count", so the text after the full-width ＝ is taken.
            counts = String.Join("|", {f.mnRetAllFileCnt, f.mnRetNotExtCnt, f.mnRetAllExecFileCnt, f.mnRetFindFileCnt, f.mnRetFindLineCnt}.Select(Function(m) m.Text.Split("＝"c)(1).Trim()))
            f.mnExecClose.PerformClick()
          End Sub)
        frm.btnFind.PerformClick()

        Assert.Equal({"a.txt|2|foo abc|" & dir, "b.log|1|ABC first|" & IO.Path.Combine(dir, "sub")}, rows)
        ' 3 files match the filter, none is excluded by extension, 3 are searched, and 2 files
        ' have hits with 2 hit lines in all.
        Assert.Equal("3|0|3|2|2", counts)

        Dim other As String = Ui.NewFolder("e.txt", "nothing here")
        gstuScr.AREA.strSearchFolder = other
        frm.txtSearchFolder.Text = other
        frm.btnFind.PerformClick()
        ' The new folder holds no hit, so the search ends with this message.
        Assert.Equal("該当するものがありませんでした。", Ui.Messages.Last())
      End Sub)
  End Sub

  <Fact>
  Public Sub ResultListTicksCopiesSavesExportsOpensAndEditsTicked()
    ' Two hits in a.txt and one in sub/b.txt; c.bak is left out by UNEXEC=BAK;EXE.
    Dim dir As String = Ui.NewFolder("a.txt", Crlf("abc 1", "x", "abc 2"), "sub/b.txt", Crlf("abc 3"), "c.bak", "abc")
    Dim editor As String = Ui.RecordingEditor(dir)
    Dim outDir As String = Ui.NewFolder()
    Dim ticks As New List(Of String)
    Dim clip As String = ""
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir, "*.*") & Ui.FindIni("abc") & "[FILE]" & vbLf & "UNEXEC=BAK;EXE" & vbLf &
                                          "EDITOR=" & editor & " %P:%L" & vbLf)
        Ui.OnForm(Of frmResult)(
          Sub(f)
            Dim tick = Sub(m As ToolStripMenuItem)
                         m.PerformClick()
                         ' Each row's tick box is recorded as 1 or 0 after the menu click.
                         ticks.Add(String.Join("", f.dgvResult.Rows.Cast(Of DataGridViewRow)().Select(Function(r) If(CBool(r.Cells(0).Value), "1", "0"))))
                       End Sub
            tick(f.mnColSelAll)
            tick(f.mnColSelNone)
            f.dgvResult.Item(0, 1).Value = True
            ' From none, ticking row 1 and then reversing gives "101".
            tick(f.mnColSelRev)
            f.mnCopyClipboard.PerformClick()
            clip = Clipboard.GetText()
            ' Each of the four menus takes a path and then a No from the queue, in the order the
            ' queue is filled below.
            For Each m As ToolStripMenuItem In {f.mnCopySaveFile, f.mnRetAllFileCntList, f.mnRetNotExtCntList, f.mnRetAllExecFileCntList}
              m.PerformClick()
            Next
            f.dgvResult.CurrentCell = f.dgvResult.Item(2, 2)
            Ui.Invoke(f.dgvResult, "OnDoubleClick", EventArgs.Empty)
            f.mnExecEdit.PerformClick()
          End Sub)
        For Each name As String In {"list.txt", "all.txt", "excluded.txt", "searched.txt"}
          Ui.Answers.Enqueue(IO.Path.Combine(outDir, name))
          Ui.Answers.Enqueue(DialogResult.No)
        Next
        Ui.OnForm(Of frmSetEdit)(
          Sub(f)
            f.ctlEdit.rbExecRep.Checked = True
            f.ctlEdit.cmbExec.SelectedIndex = 0
            f.ctlEdit.txtA.Text = "abc"
            f.ctlEdit.txtB.Text = "xyz"
            f.ctlEdit.rbSaveOver.Checked = True
            f.btnExec.PerformClick()
          End Sub)
        frm.btnFind.PerformClick()
      End Sub)

    Assert.Equal({"111", "000", "101"}, ticks)
    Assert.Contains("条件式　　　：「abc を含む」", clip)
    ' The clipboard rows are tab-separated, each ended by CRLF except the last.
    Assert.Matches("a.txt\t1\tabc 1\t" & dir & "\t\d\t0\r\na.txt\t3\tabc 2\t" & dir & "\t\d\t1\r\nb.txt\t1\tabc 3\t" & dir & "/sub\t\d\t0$", clip)
    ' The saved list, read back with Encoding.Default, matches the clipboard text exactly.
    Assert.Equal(clip, IO.File.ReadAllText(IO.Path.Combine(outDir, "list.txt"), Text.Encoding.Default))
    Assert.Equal(5, IO.File.ReadAllLines(IO.Path.Combine(outDir, "all.txt")).Length)
    Assert.Equal({"×", "×"}, IO.File.ReadAllLines(IO.Path.Combine(outDir, "excluded.txt"), Text.Encoding.Default).Skip(1).Select(Function(l) l.Split(vbTab(0))(0)))
    ' searched.txt marks each hit file ○ with its full path and hit count, after one header line.
    Assert.Equal({"○" & vbTab & IO.Path.Combine(dir, "a.txt") & vbTab & "2", "○" & vbTab & IO.Path.Combine(dir, "sub/b.txt") & vbTab & "1"},
                 IO.File.ReadAllLines(IO.Path.Combine(outDir, "searched.txt"), Text.Encoding.Default).Skip(1))
    Assert.Equal(IO.Path.Combine(dir, "sub/b.txt") & ":1", IO.File.ReadAllText(IO.Path.Combine(dir, "args.txt")).Trim())
    Assert.Equal(Crlf("xyz 1", "x", "abc 2"), IO.File.ReadAllText(IO.Path.Combine(dir, "a.txt")))
    Assert.Equal(Crlf("xyz 3"), IO.File.ReadAllText(IO.Path.Combine(dir, "sub/b.txt")))
    Assert.Equal("処理は正常終了しました。", Ui.Messages.Last())
  End Sub

  <Fact>
  Public Sub ResultListEditsASingleHitTickedByAClick()
    Dim dir As String = Ui.NewFolder("a.txt", "abc")
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir) & Ui.FindIni("abc") &
                                          Ui.EditIni(ctlEdit.ExecTarget.TargetFind, ctlEdit.ExecKbn.Rep, 0, "abc", "xyz", ctlEdit.SaveKbn.SaveOver))
        gblnCloseConfirm = False
        Ui.OnForm(Of frmResult)(
          Sub(f)
            ' As a click leaves it: the tick shown, its cell still in edit mode and not committed.
            f.dgvResult.CurrentCell = f.dgvResult.Item(0, 0)
            f.dgvResult.BeginEdit(False)
            CType(f.dgvResult.CurrentCell, DataGridViewCheckBoxCell).EditingCellFormattedValue = True
            f.dgvResult.NotifyCurrentCellDirty(True)
            ' The edit starts while the tick is still uncommitted; the edited file shows that it
            ' is counted as ticked.
            f.mnExecEdit.PerformClick()
            f.mnExecClose.PerformClick()
          End Sub)
        Ui.OnForm(Of frmSetEdit)(Sub(f) f.btnExec.PerformClick())
        frm.btnFind.PerformClick()
        Assert.Equal("処理は正常終了しました。", Ui.Messages.Last())
      End Sub)
    ' The saved file ends with CRLF though the source had no line end.
    Assert.Equal(Crlf("xyz"), IO.File.ReadAllText(IO.Path.Combine(dir, "a.txt")))
  End Sub

  <Fact>
  Public Sub SearchThenEditChangesOnlyHitLines()
    Dim dir As String = Ui.NewFolder("a.txt", "x abc" & vbLf & "keep" & vbLf & "abc y", "b.txt", "no hit")
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir) & Ui.FindIni("abc") &
                                          Ui.EditIni(ctlEdit.ExecTarget.TargetFind, ctlEdit.ExecKbn.Del, 0, "", "", ctlEdit.SaveKbn.SaveOver))
        frm.btnFindToEdit.PerformClick()
        Assert.Equal("処理は正常終了しました。", Ui.Messages.Last())
      End Sub)
    ' Both hit lines are gone and the rest is written with CRLF; b.txt, with no hit, keeps its
    ' text without an added line end.
    Assert.Equal(Crlf("keep"), IO.File.ReadAllText(IO.Path.Combine(dir, "a.txt")))
    Assert.Equal("no hit", IO.File.ReadAllText(IO.Path.Combine(dir, "b.txt")))
  End Sub

  <Fact>
  Public Sub EditAllChangesEveryLineOfEveryFile()
    Dim dir As String = Ui.NewFolder("a.txt", "one" & vbLf & vbLf & "two", "sub/b.txt", "three")
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir) &
                                          Ui.EditIni(ctlEdit.ExecTarget.TargetFind, ctlEdit.ExecKbn.Ins, 0, "# ", "", ctlEdit.SaveKbn.SaveOver))
        ' btnEdit edits without a search, so with mode 0 every line, the empty one too, gets "# ".
        frm.btnEdit.PerformClick()
        Assert.Equal("処理は正常終了しました。", Ui.Messages.Last())
      End Sub)
    Assert.Equal(Crlf("# one", "# ", "# two"), IO.File.ReadAllText(IO.Path.Combine(dir, "a.txt")))
    Assert.Equal(Crlf("# three"), IO.File.ReadAllText(IO.Path.Combine(dir, "sub/b.txt")))
  End Sub

  <Fact>
  Public Sub EditKeepsEachFilesEncoding()
    Dim dir As String = Ui.NewFolder()
    Dim encodings As Text.Encoding() = {932, 51932, 50220, 65001, 1200}.Select(Function(cp) Text.Encoding.GetEncoding(cp)).ToArray()
    For Each enc As Text.Encoding In encodings
      ' Each file gets its encoding's preamble, if it has one, ahead of the text.
      IO.File.WriteAllBytes(IO.Path.Combine(dir, enc.CodePage & ".txt"), enc.GetPreamble().Concat(enc.GetBytes(Crlf("日本語のテキストです。", "テストの行"))).ToArray())
    Next
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir) &
                                          Ui.EditIni(ctlEdit.ExecTarget.TargetAllR, ctlEdit.ExecKbn.Rep, 0, "テスト", "試験", ctlEdit.SaveKbn.SaveOver))
        frm.btnEdit.PerformClick()
      End Sub)
    For Each enc As Text.Encoding In encodings
      ' Byte for byte: the same encoding and preamble, with only テスト changed to 試験.
      Assert.Equal(enc.GetPreamble().Concat(enc.GetBytes(Crlf("日本語のテキストです。", "試験の行"))), IO.File.ReadAllBytes(IO.Path.Combine(dir, enc.CodePage & ".txt")))
    Next
  End Sub

  ''' <summary>Run under the README's ja_JP.SJIS locale, whose ANSI code page is Shift_JIS as on a Japanese Windows.</summary>
  <Fact>
  Public Sub AnsiCodePageFindsShiftJisAndKeepsAsciiWithoutBom()
    Dim dir As String = Ui.NewFolder("b.txt", "plain ascii")
    IO.File.WriteAllBytes(IO.Path.Combine(dir, "a.txt"), Text.Encoding.GetEncoding(932).GetBytes(Crlf("東京都", "大阪", "東京駅")))
    Dim rows As New List(Of String)
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(dir) & Ui.FindIni("東京") &
                                          Ui.EditIni(ctlEdit.ExecTarget.TargetAllR, ctlEdit.ExecKbn.Rep, 0, "ascii", "text", ctlEdit.SaveKbn.SaveOver))
        Ui.OnForm(Of frmResult)(
          Sub(f)
            rows.AddRange(f.dgvResult.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells(2).Value, r.Cells(3).Value)))
            f.mnExecClose.PerformClick()
          End Sub)
        frm.btnFind.PerformClick()
        ' btnEdit then replaces ascii with text in every line of both files.
        frm.btnEdit.PerformClick()
      End Sub)
    Assert.Equal({"1|東京都", "3|東京駅"}, rows)
    ' The ASCII file is written back as plain ASCII bytes with no BOM added.
    Assert.Equal(Text.Encoding.ASCII.GetBytes("plain text" & vbCrLf), IO.File.ReadAllBytes(IO.Path.Combine(dir, "b.txt")))
  End Sub

  <Fact>
  Public Sub FourSaveMethodsWriteWhereTheySay()
    Dim results As New List(Of String)
    For Each save As ctlEdit.SaveKbn In {ctlEdit.SaveKbn.SaveDir, ctlEdit.SaveKbn.SaveExtEdit, ctlEdit.SaveKbn.SaveExtMake, ctlEdit.SaveKbn.SaveOver}
      ' out/.keep makes the out folder exist and is dropped from the listing below.
      Dim root As String = Ui.NewFolder("src/sub/a.txt", "abc", "out/.keep", "")
      ' SaveDir needs a target folder; the other methods take an extension, here bak.
      Dim saveTo As String = If(save = ctlEdit.SaveKbn.SaveDir, IO.Path.Combine(root, "out"), "bak")
      Ui.Run(
        Sub()
          Dim frm As frmMain = Ui.StartMain(Ui.AreaIni(IO.Path.Combine(root, "src")) &
                                            Ui.EditIni(ctlEdit.ExecTarget.TargetAllR, ctlEdit.ExecKbn.Rep, 0, "b", "B", save, saveTo))
          frm.btnEdit.PerformClick()
        End Sub)
      results.Add(String.Join(" ", IO.Directory.GetFiles(root, "*", IO.SearchOption.AllDirectories).Where(Function(p) Not p.EndsWith(".keep")).
                                   OrderBy(Function(p) p, StringComparer.Ordinal).Select(Function(p) p.Substring(root.Length + 1) & "=" & IO.File.ReadAllText(p).Trim())))
    Next
    ' SaveDir writes the edited copy under out, keeping the path from src; SaveExtEdit keeps the
    ' original as a.bak and edits a.txt; SaveExtMake writes the edit to a.bak and leaves a.txt;
    ' SaveOver edits a.txt only.
    Assert.Equal({"out/src/sub/a.txt=aBc src/sub/a.txt=abc",
                  "src/sub/a.bak=abc src/sub/a.txt=aBc",
                  "src/sub/a.bak=aBc src/sub/a.txt=abc",
                  "src/sub/a.txt=aBc"}, results)
  End Sub

End Class
