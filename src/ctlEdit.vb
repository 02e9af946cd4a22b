''' <summary>
''' Gathers the settings for a text-editing run: which lines to act on, a delete, replace or insert
''' operation picked from a list, its values x, y, A, B and C, two options and a save mode, exposed
''' as typed properties. Choosing a kind refills the operation list and reruns the enabling handler,
''' which turns on just the boxes that operation uses. InputCheck validates the combination and
''' stops at the first problem with a warning box, so the properties are only meaningful once it
''' returns True. The operation enums are compared straight with the list's SelectedIndex, so their
''' values must follow the item order.
''' </summary>
Public Class ctlEdit

#Region "公開プロパティ"

    ''' <summary>
    '''　処理箇所のEnums
    ''' </summary>
    ''' <remarks></remarks>
    Enum ExecTarget As Integer
        ''' <summary>
        ''' TargetNone has value 0 and is what prpTarget returns when no target button is checked;
        ''' InputCheck rejects it before looking at anything else.
        ''' </summary>
        TargetNone                              '00)　未指定
        TargetFind                              '01)　検索該当行
        TargetElse                              '02)　検索該当行以外
        TargetAllR                              '03)　全行
    End Enum

    ''' <summary>
    '''　処理区分ののEnums
    ''' </summary>
    ''' <remarks></remarks>
    Enum ExecKbn As Integer
        ''' <summary>
        ''' None is -1, outside the three kinds, and is returned by prpExec when no kind button is
        ''' checked; InputCheck treats it like an unselected operation, and with no kind its message
        ''' carries no kind prefix.
        ''' </summary>
        None = -1
        Del = 0                                 '00)　削除
        Rep = 1                                 '01)　置換
        Ins = 2                                 '02)　挿入
    End Enum

    ''' <summary>
    '''　削除処理のEnums
    ''' </summary>
    ''' <remarks></remarks>
    Enum Exec_Del As Integer
        ''' <summary>
        ''' Each value here equals the index of the matching item that rbExecKbn_Selected adds to
        ''' cmbExec for the delete kind, because prpSelectExec hands back SelectedIndex and it is
        ''' compared straight with these values; inserting or reordering a member without changing
        ''' that item list shifts every later operation, e.g. index 12 would no longer mean the
        ''' first A-to-B case.
        ''' </summary>
        TargetRow = 0                       '00)　対象行削除
        XtoY = 1                            '01)　ｘ文字目からｙ文字削除
        FromTop_Xmoji = 2                   '02)　先頭からｘ文字削除
        FromEnd_Xmoji = 3                   '03)　末尾からｘ文字削除
        FromTop_aftA = 4                    '04)　先頭から検索し、Ａ以降を削除（Ａは削除対象外）
        FromTop_aftA_in = 5                 '05)　先頭から検索し、Ａ以降を削除（Ａは削除対象）
        FromEnd_aftA = 6                    '06)　末尾から検索し、Ａ以降を削除（Ａは削除対象外）
        FromEnd_aftA_in = 7                 '07)　末尾から検索し、Ａ以降を削除（Ａは削除対象）
        FromTop_befA = 8                    '08)　先頭から検索し、Ａ以前を削除（Ａは削除対象外）
        FromTop_befA_in = 9                 '09)　先頭から検索し、Ａ以前を削除（Ａは削除対象）
        FromEnd_befA = 10                   '10)　末尾から検索し、Ａ以前を削除（Ａは削除対象外）
        FromEnd_befA_in = 11                '11)　末尾から検索し、Ａ以前を削除（Ａは削除対象）
        FromTop_AtoB = 12                   '12)　先頭から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象外）
        FromTop_AtoB_inA = 13               '13)　先頭から検索し、ＡからＢまでを削除（Ａのみ削除対象）
        FromTop_AtoB_inB = 14               '14)　先頭から検索し、ＡからＢまでを削除（Ｂのみ削除対象）
        FromTop_AtoB_in = 15                '15)　先頭から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象）
        FromEnd_AtoB = 16                   '16)　末尾から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象外）
        FromEnd_AtoB_inA = 17               '17)　末尾から検索し、ＡからＢまでを削除（Ａのみ削除対象）
        FromEnd_AtoB_inB = 18               '18)　末尾から検索し、ＡからＢまでを削除（Ｂのみ削除対象）
        FromEnd_AtoB_in = 19                '19)　末尾から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象）
    End Enum

    ''' <summary>
    '''　置換処理のEnums
    ''' </summary>
    ''' <remarks></remarks>
    Enum Exec_Rep As Integer
        ''' <summary>
        ''' Same rule for replace: values 0 to 10 must match the item order added for rbExecRep, or
        ''' InputCheck and the enabling handler will read the wrong operation.
        ''' </summary>
        AtoB = 0                            '00)　Ａ（文字列）をＢへ置換
        FromTop_Xmoji_chA = 1               '01)　先頭からｘ文字分をＡで置換
        FromEnd_Xmoji_chA = 2               '02)　末尾からｘ文字分をＡで置換
        FromTop_AtoB_chC = 3                '03)　先頭から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象外）
        FromTop_AtoB_chC_inA = 4            '04)　先頭から検索し、ＡからＢまでをＣに置換（Ａは置換対象）
        FromTop_AtoB_chC_inB = 5            '05) 先頭から検索し、ＡからＢまでをＣに置換（Ｂは置換対象）
        FromTop_AtoB_chC_in = 6             '06) 先頭から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象）
        FromEnd_AtoB_chC = 7                '07)　末尾から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象外）
        FromEnd_AtoB_chC_inA = 8            '08) 末尾から検索し、ＡからＢまでをＣに置換（Ａは置換対象）
        FromEnd_AtoB_chC_inB = 9            '09) 末尾から検索し、ＡからＢまでをＣに置換（Ｂは置換対象）
        FromEnd_AtoB_chC_in = 10            '10) 末尾から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象）
    End Enum

    ''' <summary>
    '''　挿入処理のEnums
    ''' </summary>
    ''' <remarks></remarks>
    Enum Exec_Ins As Integer
        ''' <summary>
        ''' Values 0 to 5 must match the insert item order; every insert needs A in InputCheck, and
        ''' the two position cases also need x of at least 1.
        ''' </summary>
        FromTop_A = 0                       '00)　先頭にＡを挿入（空行含む）
        FromTop_AnotBL = 1                  '01)　先頭にＡを挿入（空行以外）
        FromEnd_A = 2                       '02)　末尾にＡを挿入（空行含む）
        FromEnd_AnotBL = 3                  '03)　末尾にＡを挿入（空行以外）
        FromTop_AonX = 4                    '04)　先頭からｘ文字目にＡを挿入
        FromEnd_AonX = 5                    '05)　末尾からｘ文字目にＡを挿入
    End Enum

    ''' <summary>
    '''　保存処理のEnums
    ''' </summary>
    ''' <remarks></remarks>
    Enum SaveKbn As Integer
        ''' <summary>
        ''' SaveNon is what prpSave returns when none of the four save buttons is checked, and
        ''' InputCheck never accepts it: it falls through to the message asking for a save setting.
        ''' </summary>
        SaveNon                             '保存処理なし
        SaveDir                             '他のフォルダに出力
        SaveExtEdit                         '処理前のファイルはコピーとして保存（処理後の拡張子）
        SaveExtMake                         '処理後、ファイルを拡張子を変えて、新規作成
        SaveOver                            '処理後のファイルで上書き
    End Enum

    ''' <summary>
    '''　対象の取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpTarget() As ExecTarget
        Get
            ' The buttons are read in a fixed order and the first checked one wins; if none is
            ' checked, TargetNone comes back.
            If rbTargetFind.Checked Then
                Return ExecTarget.TargetFind
            ElseIf rbTargetElse.Checked Then
                Return ExecTarget.TargetElse
            ElseIf rbTargetAllR.Checked Then
                Return ExecTarget.TargetAllR
            Else
                Return ExecTarget.TargetNone
            End If
        End Get
        Set(ByVal value As ExecTarget)
            ' A known value checks just its own button; any other value, TargetNone included,
            ' unchecks all three so nothing is selected.
            Select Case value
                Case ExecTarget.TargetFind
                    rbTargetFind.Checked = True
                Case ExecTarget.TargetElse
                    rbTargetElse.Checked = True
                Case ExecTarget.TargetAllR
                    rbTargetAllR.Checked = True
                Case Else
                    rbTargetFind.Checked = False
                    rbTargetElse.Checked = False
                    rbTargetAllR.Checked = False
            End Select
        End Set
    End Property

    ''' <summary>
    '''　処理区分の取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpExec() As ExecKbn
        Get
            ' Same pattern for the kind. Checking or unchecking one of these buttons fires
            ' rbExecKbn_Selected, which refills cmbExec and resets its selection to -1, so this
            ' must be set before prpSelectExec, not after.
            If rbExecDel.Checked Then
                Return ExecKbn.Del
            ElseIf rbExecRep.Checked Then
                Return ExecKbn.Rep
            ElseIf rbExecIns.Checked Then
                Return ExecKbn.Ins
            Else
                Return ExecKbn.None
            End If
        End Get
        Set(ByVal value As ExecKbn)
            Select Case value
                Case ExecKbn.Del
                    rbExecDel.Checked = True
                Case ExecKbn.Rep
                    rbExecRep.Checked = True
                Case ExecKbn.Ins
                    rbExecIns.Checked = True
                Case Else
                    rbExecDel.Checked = False
                    rbExecRep.Checked = False
                    rbExecIns.Checked = False
            End Select
        End Set
    End Property

    ''' <summary>
    '''　処理の取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpSelectExec() As Integer
        Get
            ' The raw list index, with -1 meaning nothing chosen; the same number means a
            ' different operation under Exec_Del, Exec_Rep or Exec_Ins, so it is only meaningful
            ' together with prpExec.
            Return cmbExec.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' Setting SelectedIndex raises cmbExec_SelectedIndexChanged, which re-enables the
            ' right inputs. The list must already hold items, i.e. prpExec set first; an index
            ' past the item count makes the ComboBox throw ArgumentOutOfRangeException.
            cmbExec.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    '''　数字取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpX() As Integer
        Get
            ' Blank or non-numeric text yields 0, which fCheck_X with its lower bound of 1 then
            ' rejects, so an empty box and unreadable text get the same message. Example: "  7 "
            ' trims to "7" and returns 7.
            Dim intX As Integer = 0
            If txtX.Text.Trim.Length > 0 Then
                If IsNumeric(txtX.Text.Trim) Then
                    intX = CInt(txtX.Text.Trim)
                End If
            End If
            Return intX
        End Get
        Set(ByVal value As Integer)
            txtX.Text = value.ToString
        End Set
    End Property

    ''' <summary>
    '''　数字取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpY() As Integer
        Get
            ' Parsed exactly like prpX; only the x-to-y delete uses it in InputCheck, where
            ' fCheck_Y requires at least 1.
            Dim intY As Integer = 0
            If txtY.Text.Trim.Length > 0 Then
                If IsNumeric(txtY.Text.Trim) Then
                    intY = CInt(txtY.Text.Trim)
                End If
            End If
            Return intY
        End Get
        Set(ByVal value As Integer)
            txtY.Text = value.ToString
        End Set
    End Property

    ''' <summary>
    '''　文字列取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpA() As String
        Get
            ' A, B and C are returned untrimmed, unlike the save folder and extension, so spaces
            ' are part of the text; a single space in A has length 1 and passes fCheck_A.
            Return txtA.Text
        End Get
        Set(ByVal value As String)
            txtA.Text = value
        End Set
    End Property

    ''' <summary>
    '''　文字列取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpB() As String
        Get
            Return txtB.Text
        End Get
        Set(ByVal value As String)
            txtB.Text = value
        End Set
    End Property

    ''' <summary>
    '''　文字列取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpC() As String
        Get
            Return txtC.Text
        End Get
        Set(ByVal value As String)
            txtC.Text = value
        End Set
    End Property

    ''' <summary>
    '''　オプション取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpCharCase() As Boolean
        Get
            ' Both option boxes are plain pass-throughs: nothing in this control reads them, and
            ' Initialize resets them to unchecked.
            Return chkCase.Checked
        End Get
        Set(ByVal value As Boolean)
            chkCase.Checked = value
        End Set
    End Property

    ''' <summary>
    '''　オプション取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpIgnoreBlank() As Boolean
        Get
            Return chkBlank.Checked
        End Get
        Set(ByVal value As Boolean)
            chkBlank.Checked = value
        End Set
    End Property

    ''' <summary>
    '''　保存区分の取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpSave() As SaveKbn
        Get
            ' First checked button wins, in the order folder, backup with extension, new file with
            ' extension, overwrite; none checked gives SaveNon.
            If rbSaveDir.Checked Then
                Return SaveKbn.SaveDir
            ElseIf rbSaveExtEdit.Checked Then
                Return SaveKbn.SaveExtEdit
            ElseIf rbSaveExtMake.Checked Then
                Return SaveKbn.SaveExtMake
            ElseIf rbSaveOver.Checked Then
                Return SaveKbn.SaveOver
            Else
                Return SaveKbn.SaveNon
            End If
        End Get
        Set(ByVal value As SaveKbn)
            ' All four are cleared before one is checked, so SaveNon or any unknown value leaves
            ' none checked. Each state change fires SelectSave, which re-enables the folder or
            ' extension inputs to match.
            rbSaveDir.Checked = False
            rbSaveExtEdit.Checked = False
            rbSaveExtMake.Checked = False
            rbSaveOver.Checked = False
            Select Case value
                Case SaveKbn.SaveDir
                    rbSaveDir.Checked = True
                Case SaveKbn.SaveExtEdit
                    rbSaveExtEdit.Checked = True
                Case SaveKbn.SaveExtMake
                    rbSaveExtMake.Checked = True
                Case SaveKbn.SaveOver
                    rbSaveOver.Checked = True
                Case SaveKbn.SaveNon
            End Select
        End Set
    End Property

    ''' <summary>
    '''　保存ディレクトリの取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpSaveRootDir() As String
        Get
            ' Trimmed, so a folder entered as only spaces has length 0 and InputCheck reports that
            ' no folder is given instead of testing Directory.Exists.
            Return txtSaveDir.Text.Trim
        End Get
        Set(ByVal value As String)
            txtSaveDir.Text = value
        End Set
    End Property

    ''' <summary>
    '''　保存拡張子の取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property prpSaveExt() As String
        Get
            ' Also trimmed; InputCheck only requires it to be non-empty for the two extension save
            ' modes.
            Return txtSaveExt.Text.Trim
        End Get
        Set(ByVal value As String)
            txtSaveExt.Text = value
        End Set
    End Property

    ''' <summary>
    '''　データ初期化
    ''' </summary>
    ''' <remarks></remarks>
    Sub Initialize()

        '対象(01-02)
        rbTargetFind.Checked = False                                        '処理対象・処理対象の項目（検索該当）
        ' Resets every input to its unchecked, empty, disabled state. Unchecking a target, kind or
        ' save button fires its CheckedChanged handler only if that button was checked before.
        rbTargetElse.Checked = False                                        '処理対象・処理対象の項目（検索該当以外）
        rbTargetAllR.Checked = False                                        '処理対象・処理対象の項目（全行）
        '処理(03-05)
        rbExecDel.Checked = False                                           '処理区分・処理区分の項目（削除系）
        rbExecRep.Checked = False                                           '処理区分・処理区分の項目（置換系）
        rbExecIns.Checked = False                                           '処理区分・処理区分の項目（挿入系）
        ' Must follow the unchecking of the kind buttons: unchecking a checked one fires
        ' rbExecKbn_Selected, which refills this list from the sender, and only this Clear leaves
        ' it empty.
        cmbExec.Items.Clear()                                               '処理区分・処理の項目（削除系項目）
        txtX.Clear()                                                        '処理区分・処理の項目（ｘ）の文字列部分初期化
        txtX.Enabled = False                                                '処理区分・処理の項目（ｘ）の文字列入力非活性化
        txtY.Clear()                                                        '処理区分・処理の項目（ｙ)の文字列部分初期化
        txtY.Enabled = False                                                '処理区分・処理の項目（ｙ)の文字列入力非活性化
        txtA.Clear()                                                        '処理区分・処理の項目（Ａ)の文字列部分初期化
        txtA.Enabled = False                                                '処理区分・処理の項目（Ａ)の文字列入力非活性化
        txtB.Clear()                                                        '処理区分・処理の項目（Ｂ)の文字列部分初期化
        txtB.Enabled = False                                                '処理区分・処理の項目（Ｂ)の文字列入力非活性化
        txtC.Clear()                                                        '処理区分・処理の項目（Ｃ)の文字列部分初期化
        txtC.Enabled = False                                                '処理区分・処理の項目（Ｃ)の文字列入力非活性化
        '処理オプション（07-08)
        chkCase.Checked = False                                             '処理オプション・大文字小文字の区別（False=OFF）
        chkBlank.Checked = False                                            '処理オプション・空白の無視（False=OFF）
        '保存区分(09-12)
        txtSaveDir.Clear()                                                  '保存設定・フォルダパスの文字列部分初期化
        ' Disabled directly as well, because SelectSave runs only when a save button actually
        ' changes state; if none was checked, nothing else would disable these.
        txtSaveDir.Enabled = False                                          '保存設定・フォルダパスの文字列入力非活性化
        txtSaveExt.Clear()                                                  '保存設定・拡張子の文字列部分初期化
        txtSaveExt.Enabled = False                                          '保存設定・拡張子の文字列入力非活性化
        rbSaveDir.Checked = False                                           '保存設定・項目１（フォルダ指定）
        rbSaveExtEdit.Checked = False                                       '保存設定・項目２（処理前のファイルを拡張子を変えてバックアップ）
        rbSaveExtMake.Checked = False                                       '保存設定・項目３（処理後、拡張子を変えて作成）
        rbSaveOver.Checked = False                                          '保存設定・項目４（処理後、上書き保存）
        ' Unchecking rbSaveDir just above raises SelectSave, which with none checked leaves btnRef
        ' disabled as well.
        btnRef.Enabled = False                                              '保存設定・参照ボタン非活性化
    End Sub

    ''' <summary>
    '''　入力チェック
    ''' </summary>
    ''' <remarks></remarks>
    Function InputCheck() As Boolean
        ' Checks in a fixed order: target, kind and operation, the fields that operation needs,
        ' then the save settings, stopping at the first failure with a warning box and False.
        ' Example: delete operation 1 with x = 3 and y empty makes prpY give 0, so fCheck_Y shows
        ' the y message and False is returned.
        Dim strErrMsg As String = ""

        ' Focus goes to the target group so the user lands on the missing choice.
        If prpTarget = ExecTarget.TargetNone Then
            MessageBox.Show("対象を選択してください。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            grpTarget.Focus()
            Return False
        End If

        ' Reached both when no kind is checked and when a kind is checked but no operation is
        ' picked. With no kind the Select leaves strErrMsg empty and the message is just the
        ' request to choose; with delete it gains the delete prefix.
        If prpExec = ExecKbn.None OrElse prpSelectExec = -1 Then
            Select Case prpExec
                Case ExecKbn.Del
                    strErrMsg = "削除系で行う"
                Case ExecKbn.Rep
                    strErrMsg = "置換系で行う"
                Case ExecKbn.Ins
                    strErrMsg = "挿入系で行う"
            End Select
            MessageBox.Show(strErrMsg & "処理を選択してください。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmbExec.Focus()
            Return False
        Else

            ' Each branch checks only some of the fields the chosen operation uses; the fields it
            ' checks are always among those cmbExec_SelectedIndexChanged enables. Disabled boxes
            ' keep whatever text they hold and are never checked.
            If prpExec = ExecKbn.Del Then
                Select Case prpSelectExec
                    Case Exec_Del.TargetRow                                             '00)　対象行削除
                        ' Deleting target rows over all rows would empty the file, so only that
                        ' pairing asks for confirmation; Cancel returns False and focuses the
                        ' target group, OK falls through to the save checks.
                        If prpTarget = ExecTarget.TargetAllR Then                       '全行削除がおこなわれた場合
                            Dim msgRet As DialogResult
                            msgRet = MessageBox.Show("対象ファイルの中身をすべて削除しようとしています。" & vbCrLf & _
                                                      "よろしいですか？", "入力チェック", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                            If msgRet = Windows.Forms.DialogResult.Cancel Then
                                grpTarget.Focus()
                                Return False
                            End If
                        End If
                    ' Both x and y must be at least 1; nothing here relates them to each other or
                    ' to any line length.
                    Case Exec_Del.XtoY                                                  '01)　ｘ文字目からｙ文字削除
                        If fCheck_X(prpX, 1) = False Then
                            Return False
                        End If
                        If fCheck_Y(prpY, 1) = False Then
                            Return False
                        End If
                    Case Exec_Del.FromTop_Xmoji, Exec_Del.FromEnd_Xmoji                 '02)　先頭からｘ文字削除,03)　末尾からｘ文字削除
                        If fCheck_X(prpX, 1) = False Then
                            Return False
                        End If
                    ' Every A-after and A-before delete needs only A; the A-to-B cases below also
                    ' need B.
                    Case Exec_Del.FromTop_aftA, Exec_Del.FromTop_aftA_in, _
                        Exec_Del.FromEnd_aftA, Exec_Del.FromEnd_aftA_in, _
                        Exec_Del.FromTop_befA, Exec_Del.FromTop_befA_in, _
                        Exec_Del.FromEnd_befA, Exec_Del.FromEnd_befA_in                 '04)～11)　Ａ以降／Ａ以前を削除
                        If fCheck_A(prpA) = False Then
                            Return False
                        End If
                    Case Exec_Del.FromTop_AtoB, Exec_Del.FromTop_AtoB_inA, _
                        Exec_Del.FromTop_AtoB_inB, Exec_Del.FromTop_AtoB_in, _
                        Exec_Del.FromEnd_AtoB, Exec_Del.FromEnd_AtoB_inA, _
                        Exec_Del.FromEnd_AtoB_inB, Exec_Del.FromEnd_AtoB_in             '12)～19)　ＡからＢまでを削除
                        If fCheck_A(prpA) = False Then
                            Return False
                        End If
                        If fCheck_B(prpB) = False Then
                            Return False
                        End If

                    '必須項目なし
                End Select
            ElseIf prpExec = ExecKbn.Rep Then
                Select Case prpSelectExec
                    ' Only A is required; B is enabled for this operation but may be left empty
                    ' and still passes.
                    Case Exec_Rep.AtoB
                        If fCheck_A(prpA) = False Then Return False
                    ' x of at least 1 is required, but A is not checked here, so it may be empty.
                    Case Exec_Rep.FromTop_Xmoji_chA, Exec_Rep.FromEnd_Xmoji_chA
                        If fCheck_X(prpX, 1) = False Then Return False
                    ' A and B are required; C is not checked and may be empty.
                    Case Exec_Rep.FromTop_AtoB_chC, Exec_Rep.FromTop_AtoB_chC_inA, Exec_Rep.FromTop_AtoB_chC_inB, _
                        Exec_Rep.FromTop_AtoB_chC_in, Exec_Rep.FromEnd_AtoB_chC, Exec_Rep.FromEnd_AtoB_chC_inA, _
                        Exec_Rep.FromEnd_AtoB_chC_inB, Exec_Rep.FromEnd_AtoB_chC_in
                        If fCheck_A(prpA) = False Then Return False
                        If fCheck_B(prpB) = False Then Return False
                End Select
            ElseIf prpExec = ExecKbn.Ins Then
                Select Case prpSelectExec
                    ' Plain head or tail insertion needs only A.
                    Case Exec_Ins.FromTop_A, Exec_Ins.FromTop_AnotBL, Exec_Ins.FromEnd_A, Exec_Ins.FromEnd_AnotBL
                        If fCheck_A(prpA) = False Then Return False
                    Case Exec_Ins.FromTop_AonX, Exec_Ins.FromEnd_AonX
                        If fCheck_X(prpX, 1) = False Then Return False
                        If fCheck_A(prpA) = False Then Return False
                End Select
            End If

        End If

        ' The save checks run only after every operation check has passed. A folder must be given
        ' and must exist at the moment of the check.
        If prpSave = SaveKbn.SaveDir Then
            '指定したフォルダが存在しない場合
            If prpSaveRootDir.Length = 0 Then
                MessageBox.Show("フォルダを指定してください。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                ' Also catches paths that exist but are not directories, such as a file dropped
                ' through txtSaveDir_DragDrop.
                If IO.Directory.Exists(prpSaveRootDir) = False Then
                    MessageBox.Show("指定したフォルダが存在しません。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If
        ElseIf prpSave = SaveKbn.SaveExtEdit Or prpSave = SaveKbn.SaveExtMake Then
            '　拡張子を入力していない場合
            If prpSaveExt.Length = 0 Then
                ' Both extension modes need an extension; it is only checked for being non-empty
                ' after trimming.
                MessageBox.Show("拡張子を入力してください。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        ElseIf prpSave = SaveKbn.SaveOver Then
            '上書き保存（チェックなし）
        Else
            ' Reached for SaveNon, so a run with no save mode is always refused.
            MessageBox.Show("保存設定をしてください。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    '''　文字列「ｘ」チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function fCheck_X(ByVal intX As Integer, Optional ByVal intLimit As Integer = 1) As Boolean

        ' Lower-bound check only; with the default limit of 1, both 0 and negative values fail.
        ' The limit is widened to full-width digits for the message, e.g. 1 becomes "１" to match
        ' the surrounding text.
        If intX < intLimit Then
            '数字の条件を満たさない場合
            Dim cnvLimit As String
            cnvLimit = StrConv(intLimit.ToString, VbStrConv.Wide)
            MessageBox.Show("ｘには、" & cnvLimit & "以上の数字を入力してください。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    '''　文字列「ｙ」チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function fCheck_Y(ByVal intY As Integer, Optional ByVal intLimit As Integer = 1) As Boolean

        ' Same check as fCheck_X applied to y, with its own message.
        If intY < intLimit Then
            '数字の条件を満たさない場合
            Dim cnvLimit As String
            cnvLimit = StrConv(intLimit.ToString, VbStrConv.Wide)
            MessageBox.Show("ｙには、" & cnvLimit & "以上の数字を入力してください。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    '''　文字列「Ａ」チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function fCheck_A(ByVal strA As String) As Boolean

        ' Length only, so whitespace-only text passes.
        If strA.Length = 0 Then
            MessageBox.Show("Ａが入力されていません。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    '''　文字列「Ｂ」チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function fCheck_B(ByVal strB As String) As Boolean

        ' Same length-only check as fCheck_A, applied to B.
        If strB.Length = 0 Then
            MessageBox.Show("Ｂが入力されていません。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True

    End Function

#End Region

#Region "イベント"

    ''' <summary>
    '''　イベント：処理区分、処理選択したら
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rbExecKbn_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExecDel.CheckedChanged, rbExecRep.CheckedChanged, rbExecIns.CheckedChanged
        ' The list is chosen by sender, which is the button whose state changed, whether it was
        ' just checked or just unchecked, so an unchecked button also refills the list with its
        ' own items. The item texts must stay in the order of the matching enum.
        Dim Item As System.Windows.Forms.ComboBox.ObjectCollection
        Item = cmbExec.Items

        Item.Clear()

        If sender Is rbExecDel Then
            Item.Add("対象行削除")                                            '00)　対象行削除
            Item.Add("ｘ文字目からｙ文字削除")                                '01)　ｘ文字目からｙ文字削除
            Item.Add("先頭からｘ文字削除")                                    '02)　先頭からｘ文字削除
            Item.Add("末尾からｘ文字削除")                                    '03)　末尾からｘ文字削除
            Item.Add("先頭から検索し、Ａ以降を削除（Ａは削除対象外）")        '04)　先頭から検索し、Ａ以降を削除（Ａは削除対象外）
            Item.Add("先頭から検索し、Ａ以降を削除（Ａは削除対象）")          '05)　先頭から検索し、Ａ以降を削除（Ａは削除対象）
            Item.Add("末尾から検索し、Ａ以降を削除（Ａは削除対象外）")        '06)　末尾から検索し、Ａ以降を削除（Ａは削除対象外）
            Item.Add("末尾から検索し、Ａ以降を削除（Ａは削除対象）")          '07)　末尾から検索し、Ａ以降を削除（Ａは削除対象）
            Item.Add("先頭から検索し、Ａ以前を削除（Ａは削除対象外）")        '08)　先頭から検索し、Ａ以前を削除（Ａは削除対象外）
            Item.Add("先頭から検索し、Ａ以前を削除（Ａは削除対象）")          '09)　先頭から検索し、Ａ以前を削除（Ａは削除対象）
            Item.Add("末尾から検索し、Ａ以前を削除（Ａは削除対象外）")        '10)　末尾から検索し、Ａ以前を削除（Ａは削除対象外）
            Item.Add("末尾から検索し、Ａ以前を削除（Ａは削除対象）")          '11)　末尾から検索し、Ａ以前を削除（Ａは削除対象）
            Item.Add("先頭から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象外）")        '12)　先頭から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象外）
            Item.Add("先頭から検索し、ＡからＢまでを削除（Ａのみ削除対象）")            '13)　先頭から検索し、ＡからＢまでを削除（Ａのみ削除対象）
            Item.Add("先頭から検索し、ＡからＢまでを削除（Ｂのみ削除対象）")            '14)　先頭から検索し、ＡからＢまでを削除（Ｂのみ削除対象）
            Item.Add("先頭から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象）")          '15)　先頭から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象）
            Item.Add("末尾から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象外）")        '16)　末尾から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象外）
            Item.Add("末尾から検索し、ＡからＢまでを削除（Ａのみ削除対象）")            '17)　末尾から検索し、ＡからＢまでを削除（Ａのみ削除対象）
            Item.Add("末尾から検索し、ＡからＢまでを削除（Ｂのみ削除対象）")            '18)　末尾から検索し、ＡからＢまでを削除（Ｂのみ削除対象）
            Item.Add("末尾から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象）")          '19)　末尾から検索し、ＡからＢまでを削除（Ａ，Ｂは削除対象）

        ElseIf sender Is rbExecRep Then
            Item.Add("ＡをＢに置換")                                          '00)　Ａ（文章）をＢへ置換
            Item.Add("先頭からｘ文字分をＡで置換")                            '01)  先頭からｘ文字分をＡで置換
            Item.Add("末尾からｘ文字分をＡで置換")                            '02)  末尾からｘ文字分をＡで置換
            Item.Add("先頭から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象外）")        '03)  先頭から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象外）
            Item.Add("先頭から検索し、ＡからＢまでをＣに置換（Ａは置換対象）")              '04)  先頭から検索し、ＡからＢまでをＣに置換（Ａは置換対象）
            Item.Add("先頭から検索し、ＡからＢまでをＣに置換（Ｂは置換対象）")              '05)  先頭から検索し、ＡからＢまでをＣに置換（Ｂは置換対象）
            Item.Add("先頭から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象）")          '06)  先頭から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象）
            Item.Add("末尾から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象外）")        '07)  末尾から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象外）
            Item.Add("末尾から検索し、ＡからＢまでをＣに置換（Ａは置換対象）")              '08)  末尾から検索し、ＡからＢまでをＣに置換（Ａは置換対象）
            Item.Add("末尾から検索し、ＡからＢまでをＣに置換（Ｂは置換対象）")              '09)  末尾から検索し、ＡからＢまでをＣに置換（Ｂは置換対象）
            Item.Add("末尾から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象）")          '10)  末尾から検索し、ＡからＢまでをＣに置換（Ａ，Ｂは置換対象）

        ElseIf sender Is rbExecIns Then
            Item.Add("先頭にＡを挿入（空行含む）")                            '00)　先頭にＡを挿入（空行含む）
            Item.Add("先頭にＡを挿入（空行以外）")                            '01)　先頭にＡを挿入（空行以外）
            Item.Add("末尾にＡを挿入（空行含む）")                            '02)　末尾にＡを挿入（空行含む）
            Item.Add("末尾にＡを挿入（空行以外）")                            '03)　末尾にＡを挿入（空行以外）
            Item.Add("先頭からｘ文字目にＡを挿入")                            '04)　先頭からｘ文字目にＡを挿入
            Item.Add("末尾からｘ文字目にＡを挿入")                            '05)　末尾からｘ文字目にＡを挿入
        End If

        ' After the refill the selection is forced to -1 so no operation carries over from the
        ' previous kind, and the enabling handler is then called directly; with index -1 it
        ' disables every box except A under the insert kind.
        Item = Nothing

        '強制的に事項を未選択状態にする
        cmbExec.SelectedIndex = -1
        '各設定関連のチェックボックスやテキストボックスなどクリア
        cmbExec_SelectedIndexChanged(cmbExec, e)
    End Sub

    ''' <summary>
    '''　イベント：処理のセレクトインデックスが変わった場合
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmbExec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExec.SelectedIndexChanged

        ' Every box is disabled first and only those the current kind and index use are switched
        ' back on, so the outcome depends only on prpExec and prpSelectExec, not on the previous
        ' state. Text is disabled, not cleared.
        txtX.Enabled = False
        txtY.Enabled = False
        txtA.Enabled = False
        txtB.Enabled = False
        txtC.Enabled = False

        ' Target-row delete (index 0) and index -1 match none of these tests and leave all five
        ' boxes disabled.
        If prpExec = ExecKbn.Del Then
            '00)　対象行削除
            If prpSelectExec = Exec_Del.XtoY OrElse _
               prpSelectExec = Exec_Del.FromTop_Xmoji OrElse _
               prpSelectExec = Exec_Del.FromEnd_Xmoji Then
                '01)　文字列「ｘ」有効化
                txtX.Enabled = True
            End If
            If prpSelectExec = Exec_Del.XtoY Then
                '02)　文字列「ｙ」有効化
                txtY.Enabled = True
            End If
            ' Indices 4 to 19 use A; of those, 12 to 19 also use B in the next test.
            If prpSelectExec = Exec_Del.FromTop_aftA OrElse _
               prpSelectExec = Exec_Del.FromTop_aftA_in OrElse _
               prpSelectExec = Exec_Del.FromEnd_aftA OrElse _
               prpSelectExec = Exec_Del.FromEnd_aftA_in OrElse _
               prpSelectExec = Exec_Del.FromTop_befA OrElse _
               prpSelectExec = Exec_Del.FromTop_befA_in OrElse _
               prpSelectExec = Exec_Del.FromEnd_befA OrElse _
               prpSelectExec = Exec_Del.FromEnd_befA_in OrElse _
               prpSelectExec = Exec_Del.FromTop_AtoB OrElse _
               prpSelectExec = Exec_Del.FromTop_AtoB_inA OrElse _
               prpSelectExec = Exec_Del.FromTop_AtoB_inB OrElse _
               prpSelectExec = Exec_Del.FromTop_AtoB_in OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB_inA OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB_inB OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB_in Then
                '03)　文字列「Ａ」有効化
                txtA.Enabled = True
            End If
            If prpSelectExec = Exec_Del.FromTop_AtoB OrElse _
               prpSelectExec = Exec_Del.FromTop_AtoB_inA OrElse _
               prpSelectExec = Exec_Del.FromTop_AtoB_inB OrElse _
               prpSelectExec = Exec_Del.FromTop_AtoB_in OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB_inA OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB_inB OrElse _
               prpSelectExec = Exec_Del.FromEnd_AtoB_in Then
                '04)　文字列「Ｂ」有効化
                txtB.Enabled = True
            End If
        ElseIf prpExec = ExecKbn.Rep Then
            ' The two x-width replaces use x and the replacement text A; AtoB uses A and B; the
            ' A-to-B cases with C use A, B and C.
            If prpSelectExec = Exec_Rep.FromTop_Xmoji_chA OrElse _
               prpSelectExec = Exec_Rep.FromEnd_Xmoji_chA Then
                '01)  先頭からｘ文字分をＡで置換
                '02)  末尾からｘ文字分をＡで置換
                '01)　文字列「ｘ」有効化
                txtX.Enabled = True
            End If
            If prpSelectExec = Exec_Rep.AtoB OrElse _
               prpSelectExec = Exec_Rep.FromTop_Xmoji_chA OrElse _
               prpSelectExec = Exec_Rep.FromEnd_Xmoji_chA OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_inA OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_inB OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_in OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_inA OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_inB OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_in Then
                '03)　文字列「Ａ」有効化
                txtA.Enabled = True
            End If
            If prpSelectExec = Exec_Rep.AtoB OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_inA OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_inB OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_in OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_inA OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_inB OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_in Then
                '04)　文字列「Ｂ」有効化
                txtB.Enabled = True
            End If
            If prpSelectExec = Exec_Rep.FromTop_AtoB_chC OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_inA OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_inB OrElse _
               prpSelectExec = Exec_Rep.FromTop_AtoB_chC_in OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_inA OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_inB OrElse _
               prpSelectExec = Exec_Rep.FromEnd_AtoB_chC_in Then
                '05)　文字列「Ｃ」有効化
                txtC.Enabled = True
            End If
        ElseIf prpExec = ExecKbn.Ins Then
            ' Under insert, A is enabled for every index, including -1 right after the list is
            ' rebuilt; x only for the two position inserts.
            If prpSelectExec = Exec_Ins.FromTop_AonX OrElse _
               prpSelectExec = Exec_Ins.FromEnd_AonX Then
                '04)　先頭からｘ文字目にＡを挿入
                '05)　末尾からｘ文字目にＡを挿入
                '01)　文字列「ｘ」有効化
                txtX.Enabled = True
            End If
            '02)　文字列「Ａ」有効化
            txtA.Enabled = True
        Else
            '全て、非有効化
        End If

    End Sub

    ''' <summary>
    '''　イベント：保存区分選択した場合
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSaveDir.CheckedChanged, _
    rbSaveExtEdit.CheckedChanged, rbSaveExtMake.CheckedChanged, rbSaveOver.CheckedChanged
        ' All save inputs start disabled. A checked rbSaveDir enables the folder box and browse
        ' button, and a checked extension option the extension box. rbSaveOver, or none checked,
        ' leaves everything off.
        txtSaveDir.Enabled = False
        txtSaveExt.Enabled = False
        btnRef.Enabled = False
        ' Fires for both the button that became unchecked and the one that became checked; since
        ' it reads the current state of all four rather than sender, the order of those two events
        ' does not change the result.
        If rbSaveDir.Checked Then
            txtSaveDir.Enabled = True
            btnRef.Enabled = True
        ElseIf rbSaveExtEdit.Checked OrElse rbSaveExtMake.Checked Then
            txtSaveExt.Enabled = True
        End If
    End Sub

    ''' <summary>
    '''　イベント：入力チェックを行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub InputNumuericOnly(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress, txtY.KeyPress
        ' Rejects characters from space up to just before '0' and everything after '9', so only
        ' digits and control characters below space, such as backspace (8), get through. Example:
        ' '-' (45) is rejected, so negatives cannot be typed; pasted text does not pass through
        ' KeyPress, and prpX turns anything non-numeric into 0.
        If (e.KeyChar >= " "c And e.KeyChar < "0"c) Or _
            e.KeyChar > "9"c Or _
           e.KeyChar = "/"c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    '''　イベント：フォルダブラウザを開く
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnRef_Click(sender As Object, e As System.EventArgs) Handles btnRef.Click

        Dim strPath As String

        Try

            ' The current box text becomes the dialog's starting selection, under the desktop as
            ' root.
            strPath = txtSaveDir.Text

            With fbdFolder
                .Description = "保存するフォルダを選択してください。"   'タイトルテキストをセット
                .RootFolder = Environment.SpecialFolder.Desktop         'ルートフォルダをセット
                .SelectedPath = strPath                                 '初期選択するパスを指定する
                ' The dialog result is not looked at, so SelectedPath is copied back after either
                ' button; any exception is shown in a message box instead of propagating.
                .ShowDialog()
                strPath = .SelectedPath
            End With

            txtSaveDir.Text = strPath

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    '''　イベント：フォルダのドラッグ＆ドロップを受ける
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtSaveDir_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtSaveDir.DragDrop
        ' Only the first dropped item is taken, whether file or folder; InputCheck's
        ' Directory.Exists later rejects a file path.
        Dim FileArray As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        txtSaveDir.Text = FileArray(0)
    End Sub

    ''' <summary>
    '''　イベント：フォルダのドラッグ＆ドロップ開始
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtSaveDir_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtSaveDir.DragEnter

        ' Only file-system drops get the copy effect and any other data gets None, so DragDrop is
        ' raised only for FileDrop data and the cast to a string array has a file list to work
        ' with.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

End Class
