''' <summary>Start, and the settings file it reads.</summary>
Public Class StartTests

  <Fact>
  Public Sub StartShowsTheLastSettingsOfTheIni()
    Ui.Run(
      Sub()
        ' Section and key names are given in mixed case, and VAL_A's outer quotes wrap spaces that
        ' must survive the read, as the txtExec text shows.
        Dim frm As frmMain = Ui.StartMain(
          "[SAVE_AREA0]" & vbLf & "SEARCH_FILE=*.txt; *.log" & vbLf & "SEARCH_FOLDER=/srv/data" & vbLf & "SUB_FOLDER=True" & vbLf &
          "[save_find0]" & vbLf & "FIND_LIST_W1=abc" & vbLf & "FIND_LIST_J1=を含む" & vbLf & "formula=「abc を含む」" & vbLf &
          "[SAVE_EDIT0]" & vbLf & "TARGET=1" & vbLf & "EXEC_KBN=1" & vbLf & "EXEC_IDX=0" & vbLf &
          "VAL_A="" a b """ & vbLf & "VAL_B=""c""" & vbLf & "SAVE_METHOD=4" & vbLf)

        Assert.True(frm.Visible)
        Assert.Equal("*.txt; *.log", frm.txtSearchFile.Text)
        Assert.Equal("/srv/data", frm.txtSearchFolder.Text)
        Assert.Equal("サブフォルダのファイルも処理の対象に含まれます。", frm.txtOptArea.Text)
        Assert.Equal("「abc を含む」", frm.txtFormula.Text)
        Assert.Equal("検索処理で該当した行に対して、以下の処理を行います。", frm.txtTarget.Text)
        Assert.Equal("文字「 a b 」を文字「c」に置換します。", frm.txtExec.Text)
        Assert.Equal("対象ファイルをそのまま編集します。（元に戻せません）", frm.txtSaveSet.Text)
        ' SEARCH_FILE is split at "; " into the pattern list.
        Assert.Equal({"*.txt", "*.log"}, gstuScr.AREA.strFilePattern)
        Assert.Empty(Ui.Messages)
      End Sub)
  End Sub

  <Fact>
  Public Sub SettingsRoundTripThroughTheIni()
    ' Points the INI path at a file that does not exist yet; the first reads return "" for a
    ' Nothing default and otherwise the default given.
    gstrPathInifile = IO.Path.Combine(Ui.NewFolder(), "round.ini")

    Assert.Equal("", gfGetIniInfo("FILE", "EDITOR", Nothing))
    Assert.Equal("dflt", gfGetIniInfo("FILE", "EDITOR", "dflt"))

    gsSetIniInfo("FILE", "EDITOR", "ed.exe %P")
    gsSetIniInfo("FILE", "UNEXEC", "BAK;EXE")
    gsSetIniInfo("OPTION", "CONNECTION_JP", "True")
    ' Lower-case names overwrite the existing entry instead of adding one.
    gsSetIniInfo("file", "editor", "vi.exe %P %L")
    Assert.Equal("vi.exe %P %L", gfGetIniInfo("FILE", "EDITOR"))
    Assert.Equal("BAK;EXE", gfGetIniInfo("File", "Unexec"))

    gsSetIniInfo("SAVE_EDIT1", "VAL_A", """ x """)
    Assert.Equal(" x ", gfGetIniInfo("SAVE_EDIT1", "VAL_A"))
    gsSetIniInfo("SAVE_EDIT1", "VAL_B", New String("z"c, 2000))
    ' A 2000-character value reads back cut to 1023 characters.
    Assert.Equal(1023, gfGetIniInfo("SAVE_EDIT1", "VAL_B").Length)

    ' A Nothing value removes only that key; a Nothing key below removes the whole FILE section
    ' while other sections stay.
    gsSetIniInfo("FILE", "UNEXEC", Nothing)
    Assert.Equal("none", gfGetIniInfo("FILE", "UNEXEC", "none"))
    Assert.Equal("vi.exe %P %L", gfGetIniInfo("FILE", "EDITOR"))

    gsSetIniInfo("FILE", Nothing, Nothing)
    Assert.Equal("", gfGetIniInfo("FILE", "EDITOR"))
    Assert.Equal("True", gfGetIniInfo("OPTION", "CONNECTION_JP"))
    Assert.Equal(" x ", gfGetIniInfo("SAVE_EDIT1", "VAL_A"))
  End Sub

End Class
