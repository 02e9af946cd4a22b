''' <summary>The settings dialogs and options, driven from the main window.</summary>
Public Class SettingsTests

  <Fact>
  Public Sub AreaSettingsSetPresetAndRefuseEmptyList()
    ' A fresh empty temporary folder from Ui.NewFolder serves as the search folder, so the path
    ' the assertions compare against is unique to this test.
    Dim dir As String = Ui.NewFolder()
    ' Filled inside the dialog action, which runs later on a timer tick, and checked only after
    ' the dialog has closed.
    Dim loaded As String = ""
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        ' Queued before the click at the end, because PerformClick on btnSetArea shows the dialog
        ' modally and returns only after it closes; the helper's timer runs this action once a
        ' visible frmSetArea appears.
        Ui.OnForm(Of frmSetArea)(
          Sub(f)
            f.txtFolder.Text = dir
            ' Set with no pattern yet must be refused; that message box gets the default answer,
            ' since the queue head is then the string queued below, not a DialogResult.
            f.btnSet.PerformClick()
            f.txtFileName.Text = "*.txt" : f.btnAdd.PerformClick()
            f.txtFileName.Text = "*.log" : f.btnAdd.PerformClick()
            f.chkSubFolder.Checked = True
            ' Saving to slot 2 asks for a name, which the queued "mine" answers; the menu item
            ' then reads "(2) mine".
            f.mnScrSave2.PerformClick()
            ' Clearing first means the values read back after the reload can only come from the
            ' saved slot.
            f.mnScrClr.PerformClick()
            f.mnScrSet2.PerformClick()
            ' Records checked patterns, folder and slot caption, e.g. "*.txt,*.log|<dir>|(2) mine"
            ' as asserted below.
            loaded = String.Join(",", f.clstFile.CheckedItems.Cast(Of String)()) & "|" & f.txtFolder.Text & "|" & f.mnScrSet2.Text
            ' This second Set has patterns, so it is accepted and closes the dialog, letting the
            ' click below return.
            f.btnSet.PerformClick()
          End Sub)
        ' Queued after the form action, so it stays unused until the naming prompt; the empty-list
        ' message box sees a string at the head and does not consume it.
        Ui.Answers.Enqueue("mine")
        frm.btnSetArea.PerformClick()

        Assert.Contains("ファイルが指定されていません。", Ui.Messages)
        Assert.Equal("*.txt,*.log|" & dir & "|(2) mine", loaded)
        Assert.Equal({"*.txt", "*.log"}, gstuScr.AREA.strFilePattern)
        Assert.Equal(dir, gstuScr.AREA.strSearchFolder)
        Assert.True(gstuScr.AREA.blnSubFolder)
        ' Patterns are shown and saved joined by "; ".
        Assert.Equal("*.txt; *.log", frm.txtSearchFile.Text)
        Assert.Equal(dir, frm.txtSearchFolder.Text)
        Assert.Equal("*.txt; *.log", gfGetIniInfo("SAVE_AREA0", "SEARCH_FILE"))
      End Sub)
  End Sub

  <Fact>
  Public Sub FindSettingsBuildFormulaAndRefuseTrailingAnd()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        Ui.OnForm(Of frmSetFind)(
          Sub(f)
            Dim c As ctlFind = f.ctlFind
            ' Condition index 0 is the "を含む" entry and index 3 is "で始まらない", as the stored lists
            ' below show; the leading space of " x y" is kept.
            c.txtWord.Text = "abc" : c.cmbJyoken.SelectedIndex = 0 : c.btnAdd.PerformClick()
            c.txtWord.Text = " x y" : c.cmbJyoken.SelectedIndex = 3 : c.btnAdd.PerformClick()
            c.btnLeft.PerformClick()
            c.lstSentence.SelectedIndex = 0 : c.btnCopy.PerformClick()
            ' The formula now ends in And, so this Set is refused with the message asserted below.
            c.btnAnd.PerformClick()
            f.btnSet.PerformClick()
            c.lstSentence.SelectedIndex = 1 : c.btnCopy.PerformClick()
            ' Closing the bracket completes the formula, and the second Set accepts it.
            c.btnRight.PerformClick()
            c.chkCase.Checked = True
            f.btnSet.PerformClick()
          End Sub)
        frm.btnSetFind.PerformClick()

        Assert.Contains("条件式が正しくありません。", Ui.Messages)
        Assert.Equal("( 「abc を含む」 And 「 x y で始まらない」 )", gstuScr.FIND.strFormula)
        Assert.Equal({"abc", " x y"}, gstuScr.FIND.aryFindWords.Cast(Of String)())
        Assert.Equal({"を含む", "で始まらない"}, gstuScr.FIND.aryFindJyokens.Cast(Of String)())
        Assert.True(gstuScr.FIND.blnCase)
        Assert.Equal(gstuScr.FIND.strFormula, frm.txtFormula.Text)
        Assert.Equal("大文字と小文字を区別し、行頭と行末の空白を無視せずに検索します。", frm.txtOptFind.Text)
        Assert.Equal(gstuScr.FIND.strFormula, gfGetIniInfo("SAVE_FIND0", "FORMULA"))
        ' Word keys number from 1, so the second word is W2, stored with its leading space.
        Assert.Equal(" x y", gfGetIniInfo("SAVE_FIND0", "FIND_LIST_W2"))
      End Sub)
  End Sub

  <Fact>
  Public Sub EditSettingsSetReloadAndRefuseMissingA()
    Dim reloaded As String = ""
    Dim saveDir As String = Ui.NewFolder()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain("[SAVE_AREA0]" & vbLf & "SEARCH_FOLDER=/srv/src/" & vbLf)
        Ui.OnForm(Of frmSetEdit)(
          Sub(f)
            Dim c As ctlEdit = f.ctlEdit
            c.rbTargetAllR.Checked = True
            c.rbExecRep.Checked = True
            c.cmbExec.SelectedIndex = 0
            c.txtB.Text = "bar "
            c.rbSaveDir.Checked = True
            c.txtSaveDir.Text = saveDir
            ' A is still empty, so Exec is refused; the quotes typed next become part of A itself.
            f.btnExec.PerformClick()
            c.txtA.Text = """foo"""
            f.btnExec.PerformClick()
          End Sub)
        frm.btnSetEdit.PerformClick()
        ' Queued only after the first dialog has closed, so it drives the second opening, which
        ' shows the values reloaded from the saved slot.
        Ui.OnForm(Of frmSetEdit)(
          Sub(f)
            Dim c As ctlEdit = f.ctlEdit
            reloaded = String.Join("|", c.prpTarget, c.prpExec, c.prpSelectExec, c.prpA, c.prpB, c.prpSave, c.prpSaveRootDir)
            f.btnClose.PerformClick()
          End Sub)
        frm.btnSetEdit.PerformClick()

        Assert.Contains("Ａが入力されていません。", Ui.Messages)
        Assert.Equal(ctlEdit.ExecKbn.Rep, gstuScr.EDIT.enmExecKbn)
        Assert.Equal("""foo""", gstuScr.EDIT.strA)
        Assert.Equal("bar ", gstuScr.EDIT.strB)
        Assert.Equal(ctlEdit.SaveKbn.SaveDir, gstuScr.EDIT.enmSave)
        Assert.Equal("すべての行に対して、以下の処理を行います。", frm.txtTarget.Text)
        Assert.Equal("文字「""foo""」を文字「bar 」に置換します。", frm.txtExec.Text)
        Assert.Equal("対象フォルダのフォルダ構成のまま、指定したパスにフォルダを作成し、編集済みファイルを格納します。", frm.txtSaveSet.Text)
        ' The example path appends the last folder name of the search folder, src from /srv/src/,
        ' to the save folder.
        Assert.EndsWith("[編集済ファイル]＝" & saveDir & "/src\test.txt", frm.txtExample.Text)
        Assert.Equal("TargetAllR|Rep|0|""foo""|bar |SaveDir|" & saveDir, reloaded)
        frm.txtSearchFolder.Text = "/"
        ' Calls the private refresh directly so the example is rebuilt for the root folder, where
        ' no folder name follows the save folder.
        Ui.Invoke(frm, "sSetSettingVal_Edit")
        Assert.EndsWith("[編集済ファイル]＝" & saveDir & "/\test.txt", frm.txtExample.Text)
      End Sub)
  End Sub

  <Fact>
  Public Sub ExcludedExtensionIsSavedAndRefusedInPatterns()
    Dim dir As String = Ui.NewFolder("a.txt", "x", "Makefile", "x")
    Dim rows As Integer
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(
          "[SAVE_AREA0]" & vbLf & "SEARCH_FILE=*" & vbLf & "SEARCH_FOLDER=" & dir & vbLf &
          "[SAVE_FIND0]" & vbLf & "FIND_LIST_W1=x" & vbLf & "FIND_LIST_J1=を含む" & vbLf & "FORMULA=「x を含む」" & vbLf)
        ' With no excluded extension, a file without extension is searched too.
        Ui.OnForm(Of frmResult)(
          Sub(f)
            rows = f.dgvResult.RowCount
            f.mnExecClose.PerformClick()
          End Sub)
        frm.btnFind.PerformClick()
        ' Both files match, including Makefile, which has no extension.
        Assert.Equal(2, rows)

        Ui.OnForm(Of frmExt)(
          Sub(f)
            f.txtExt.Text = "bak" : f.btnAdd.PerformClick()
            f.Close()
          End Sub)
        frm.mnSetExt.PerformClick()

        ' The typed "bak" is stored upper-cased.
        Assert.Equal({"BAK"}, gstrExtNon)
        Assert.Equal("BAK", gfGetIniInfo("FILE", "UNEXEC"))

        frm.txtSearchFile.Text = "*.txt; *.bak"
        frm.btnFind.PerformClick()
        Assert.Contains("指定した対象ファイルの中に、処理対象外の拡張子が含まれています。", Ui.Messages)

        ' An emptied list is saved, and the dialog opens on it again without an error.
        Ui.OnForm(Of frmExt)(
          Sub(f)
            ' Setting SelectedIndex raises no Click, so the protected OnClick is invoked to run
            ' the list's click handling before Delete.
            f.lstExt.SelectedIndex = 0 : Ui.Invoke(f.lstExt, "OnClick", EventArgs.Empty)
            f.btnDel.PerformClick()
            f.Close()
          End Sub)
        frm.mnSetExt.PerformClick()
        ' The key stays with an empty value; the "none" default would show if it were removed.
        Assert.Equal("", gfGetIniInfo("FILE", "UNEXEC", "none"))
        Dim shown As Integer = Ui.Messages.Count
        Ui.OnForm(Of frmExt)(Sub(f) f.Close())
        frm.mnSetExt.PerformClick()
        Assert.Equal(shown, Ui.Messages.Count)
      End Sub)
  End Sub

  <Fact>
  Public Sub JapaneseConnectivesRewriteTheFormula()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain(
          "[SAVE_FIND0]" & vbLf & "FIND_LIST_W1=Band" & vbLf & "FIND_LIST_J1=を含む" & vbLf &
          "FIND_LIST_W2=b" & vbLf & "FIND_LIST_J2=を含まない" & vbLf & "FORMULA=「Band を含む」 And 「b を含まない」" & vbLf)
        frm.mnOptionConn.PerformClick()
        ' Only the connective changes, not the "and" inside the word Band.
        Assert.Equal("「Band を含む」 かつ 「b を含まない」", frm.txtFormula.Text)
        Assert.Equal(frm.txtFormula.Text, gfGetIniInfo("SAVE_FIND0", "FORMULA"))

        frm.mnOptionConn.PerformClick()
        Assert.Equal("「Band を含む」 And 「b を含まない」", frm.txtFormula.Text)
      End Sub)
  End Sub

  <Fact>
  Public Sub ExitAsksThenSavesTheOptions()
    Ui.Run(
      Sub()
        Dim frm As frmMain = Ui.StartMain()
        frm.mnOptionMsgFind.PerformClick()
        frm.mnOptionConn.PerformClick()
        ' Cancel keeps the window open and nothing is saved yet; the second exit gets the default
        ' Yes and writes the toggled options.
        Ui.Answers.Enqueue(DialogResult.Cancel)
        frm.mnSetExit.PerformClick()
        Assert.True(frm.Visible)
        Assert.Equal("", gfGetIniInfo("OPTION", "CONFIRM_FIND"))

        frm.mnSetExit.PerformClick()
        Assert.Equal({"終了します。よろしいですか？", "終了します。よろしいですか？"}, Ui.Messages)
        Assert.Equal("True|False|True|True", String.Join("|", gfGetIniInfo("OPTION", "CONFIRM_AREA"), gfGetIniInfo("OPTION", "CONFIRM_FIND"),
                                                             gfGetIniInfo("OPTION", "CONFIRM_EDIT"), gfGetIniInfo("OPTION", "CONNECTION_JP")))
      End Sub)
  End Sub

End Class
