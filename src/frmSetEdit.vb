''' <summary>
''' Dialog that edits the settings for an edit operation and either hands them to shared global
''' state or keeps them as named saved entries in an INI file. On load it restores the last-used
''' input from section SAVE_EDIT0, and when the form closes after a confirmed set/execute it writes
''' the current input back there. Three numbered slots (SAVE_EDIT1 to SAVE_EDIT3) can be saved and
''' restored through the menus, whose captions come from each slot's SAVENAME. The flags
''' mblnAskExit, gblnSetBtn and gblnExecFlg tie the execute button to the closing handler: the
''' button clears mblnAskExit so the close is not questioned, and it sets gblnSetBtn so the close
''' saves slot 0. gblnCalledByMain decides the button caption, which target options are shown, and
''' whether closing asks for confirmation.
''' </summary>
Public Class frmSetEdit
    ''' <summary>
    ''' Whether closing should ask for confirmation; it is True while the dialog is open
    ''' unsubmitted, and cleared when the form is not called from main or once the execute button
    ''' has handled a Yes/No/None answer.
    ''' </summary>
    Private mblnAskExit As Boolean

    Private Sub frmSetEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mblnAskExit = True

            ' Cleared on every load so that only an execute in this session makes the closing
            ' handler save slot 0.
            gblnSetBtn = False

            ' The control is reset before the saved values are applied, so any property the load
            ' fails to reach keeps its initial value.
            ctlEdit.Initialize()
            'メニュー項目１～３のテキストをＩＮＩファイル設定値に応じて変更する
            sSetMenuName()
            ' Slot 0 holds the input from the previous set/execute; on failure the defaults or
            ' partly loaded values stay and the form still opens.
            If fInputData_Load(0) = False Then
                MessageBox.Show("前回終了時の画面入力データ設定において" & vbCrLf & _
                                 "エラーが発生しましたが、処理を続行します。", _
                                 "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Outside the main caller, the target is forced to the "find" option and the other two
            ' target options are hidden below, whatever slot 0 held.
            If gblnCalledByMain = False Then
                btnExec.Text = "実　行"

                ctlEdit.rbTargetFind.Checked = True
                ctlEdit.rbTargetElse.Checked = False
                ctlEdit.rbTargetAllR.Checked = False

                ' With this cleared, closing the standalone dialog never asks for confirmation.
                mblnAskExit = False
            Else
                btnExec.Text = "設　定"
            End If
            ctlEdit.rbTargetElse.Visible = gblnCalledByMain
            ctlEdit.rbTargetAllR.Visible = gblnCalledByMain
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmSetEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Dim dlgResult As DialogResult
            Dim blnResult As Boolean

            ' Confirmation applies only while nothing has been submitted; Exit Try skips the save
            ' below even when the user answers OK, so a dialog abandoned this way never writes
            ' slot 0.
            If gblnCloseConfirm = True AndAlso mblnAskExit = True Then
                dlgResult = MessageBox.Show("設定せずに画面を閉じます。よろしいですか？", _
                                            "確認", _
                                            MessageBoxButtons.OKCancel, _
                                            MessageBoxIcon.Question, _
                                            MessageBoxDefaultButton.Button1)
                If dlgResult = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
                Exit Try
            End If

            ' Set only by a successful execute, so slot 0 is rewritten just when the input was
            ' accepted and copied to the globals.
            If gblnSetBtn = True Then
                '画面入力データの保存
                blnResult = fInputData_Save(0)
                If blnResult = False Then
                    MessageBox.Show("画面入力データの保存に失敗しました。", _
                                    "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing goes through FormClosing, which may ask for confirmation and can cancel the
        ' close.
        Me.Close()
    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        Try
            Dim blnChk As Boolean
            Dim dlgResult As DialogResult

            ' When neither branch runs, nothing is asked: dlgResult stays None and the check below
            ' goes on.
            If gblnCloseConfirm = True AndAlso gblnCalledByMain = True Then
                ' The main-caller prompt appears only when confirmation is enabled; the standalone
                ' prompt always appears.
                dlgResult = MessageBox.Show("編集処理内容を設定します。" & vbCrLf & _
                                            "よろしいですか？", _
                                            "確認", _
                                            MessageBoxButtons.YesNoCancel, _
                                            MessageBoxIcon.Question)
            ElseIf gblnCalledByMain = False Then
                dlgResult = MessageBox.Show("一覧で選択したものを対象として編集処理を行います。" & vbCrLf & _
                                            "よろしいですか？", _
                                            "確認", _
                                            MessageBoxButtons.YesNoCancel, _
                                            MessageBoxIcon.Question)
            End If
            ' Cancel leaves the form open with mblnAskExit unchanged.
            If dlgResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' Answering No skips the check and the transfer, so gblnSetBtn and gblnExecFlg stay
            ' False: nothing is saved on close, and the result list runs no edit.
            If dlgResult = Windows.Forms.DialogResult.None OrElse dlgResult = Windows.Forms.DialogResult.Yes Then
                ' A failed input check keeps the form open and sets no flags, so the user can
                ' correct the entry.
                blnChk = ctlEdit.InputCheck()
                If blnChk = False Then
                    Exit Sub
                End If

                '画面入力の設定
                sGetInputData()
                ' These two flags are what the closing handler and the caller read; the input
                ' itself travels through gstuScr.EDIT.
                gblnSetBtn = True
                gblnExecFlg = True
                'NOTE: 設定ボタンで入力データを保存するかを利用者が選択できる様にする
                'と無駄なファイル読込と書込が発生し処理速度が低下するため、
                '「設定」「実行」押下時には入力データを保存することとする。
            End If
            ' Reached on No, Yes and None, so the close below is never questioned.
            mblnAskExit = False

            ' Closing triggers FormClosing, which saves slot 0 when gblnSetBtn was set above.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnScrSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnScrSet1.Click, mnScrSet2.Click, mnScrSet3.Click, mnScrSetLast.Click
        Dim blnResult As Boolean
        Dim intNo As Integer
        Dim dlgResult As DialogResult
        Dim mnu As ToolStripMenuItem

        mnu = CType(sender, ToolStripMenuItem)
        ' The menu item's Tag carries the slot number used to build the INI section name.
        intNo = CType(mnu.Tag, Integer)

        dlgResult = MessageBox.Show("現在の入力状態を破棄し、保存データを設定します。" & vbCrLf & _
                                    "よろしいですか？", _
                                    "確認", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button1)
        ' Only No aborts; Yes overwrites every control value with the slot's stored data.
        If dlgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' fInputData_Load shows its own error box before returning False, so a failure yields two
        ' messages.
        blnResult = fInputData_Load(intNo)
        If blnResult = False Then
            MessageBox.Show("画面入力データの設定に失敗しました。" & vbCrLf & _
                            "処理を続行します。", _
                            "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub mnScrSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnScrSave1.Click, mnScrSave2.Click, mnScrSave3.Click
        Try
            Dim blnResult As Boolean
            Dim intNo As Integer
            Dim mnu As ToolStripMenuItem
            Dim strName As String

            mnu = CType(sender, ToolStripMenuItem)
            intNo = CType(mnu.Tag, Integer)
            ' Builds the default name from the slot number in full-width digits, e.g. Tag 2 gives
            ' "保存データ２", the same text sSetMenuName uses when SAVENAME is absent.
            strName = "保存データ" & StrConv(intNo.ToString(), vbWide)

            strName = InputBox("保存名を設定できます。" & vbCrLf & _
                               "（未設定時、「" & strName & "」を設定）", _
                               "保存名設定", strName)
            ' InputBox returns an empty string when cancelled or cleared, so nothing is renamed or
            ' saved in that case.
            If strName.Length = 0 Then
                Exit Sub
            End If

            sSetMenuName(intNo, strName)

            blnResult = fInputData_Save(intNo, strName)
            If blnResult = False Then
                MessageBox.Show("画面入力データの保存に失敗しました。", _
                                "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("保存しました。", _
                                "終了", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnScrClr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScrClr.Click
        ' Resets the control only; no saved slot is touched.
        ctlEdit.Initialize()
    End Sub

    '--------------------------------------------------------------------------------
    '  機能：画面入力データをファイルへ保存する
    '  引数：[I/ ]INTEGER - 該当するＩＮＩファイルセクションの枝番
    '        [I/ ]STRING  - 保存名
    ' 戻値：BOOLEAN
    '--------------------------------------------------------------------------------
    Private Function fInputData_Save(ByVal intSaveNo As Integer, Optional ByVal strSaveName As String = "") As Boolean
        Try
            Dim strKey As String
            ' Section name from the slot number, e.g. 0 gives "SAVE_EDIT0" and 3 gives
            ' "SAVE_EDIT3".
            strKey = "SAVE_EDIT" & intSaveNo.ToString()

            ' Called with Nothing for both key and value before any key of the section is written.
            gsSetIniInfo(strKey, Nothing, Nothing)

            ' Slot 0 never receives a SAVENAME; only slots 1 to 3 are named and shown in the
            ' menus.
            If intSaveNo > 0 Then
                gsSetIniInfo(strKey, "SAVENAME", strSaveName)
                sSetMenuName(intSaveNo, strSaveName)
            End If
            With ctlEdit
                ' Enums are stored as integers so fInputData_Load can cast the text straight back
                ' to the enum types.
                gsSetIniInfo(strKey, "TARGET", CInt(.prpTarget).ToString)
                gsSetIniInfo(strKey, "EXEC_KBN", CInt(.prpExec).ToString)
                gsSetIniInfo(strKey, "EXEC_IDX", .prpSelectExec.ToString)
                gsSetIniInfo(strKey, "VAL_X", .prpX.ToString)
                gsSetIniInfo(strKey, "VAL_Y", .prpY.ToString)
                ' A, B and C are written wrapped in double quotes; the folder and extension below
                ' are written as they are.
                gsSetIniInfo(strKey, "VAL_A", """" & .prpA & """")
                gsSetIniInfo(strKey, "VAL_B", """" & .prpB & """")
                gsSetIniInfo(strKey, "VAL_C", """" & .prpC & """")

                ' Boolean.ToString writes "True" or "False", which the load's CType to Boolean
                ' parses back.
                gsSetIniInfo(strKey, "CASE_EDIT", .prpCharCase.ToString)
                gsSetIniInfo(strKey, "BLANK_EDIT", .prpIgnoreBlank.ToString)

                gsSetIniInfo(strKey, "SAVE_METHOD", CInt(.prpSave).ToString)
                gsSetIniInfo(strKey, "SAVE_FOLDER", .prpSaveRootDir)
                gsSetIniInfo(strKey, "SAVE_EXT", .prpSaveExt)
            End With

            ' Keys are written one by one, so an exception partway leaves the earlier keys already
            ' written while False is returned.
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    '--------------------------------------------------------------------------------
    '  機能：画面入力データをファイルから読み込み設定する
    '  引数：[I/ ]INTEGER - 該当するＩＮＩファイルセクションの枝番
    ' 戻値：BOOLEAN
    '--------------------------------------------------------------------------------
    Private Function fInputData_Load(ByVal intSaveNo As Integer) As Boolean
        Try
            Dim strKey As String
            strKey = "SAVE_EDIT" & intSaveNo.ToString()

            With ctlEdit
                ' Defaults apply when a key is missing: 0 for target, X, Y and save method, -1 for
                ' the execute kind and index, Nothing for the texts, and "False" for both check
                ' options.
                .prpTarget = CType(gfGetIniInfo(strKey, "TARGET", "0"), ctlEdit.ExecTarget)
                ' Text that cannot be converted throws, and the catch returns False with the
                ' earlier properties already assigned, e.g. bad VAL_X leaves target, execute kind
                ' and index loaded but nothing from X onward.
                .prpExec = CType(gfGetIniInfo(strKey, "EXEC_KBN", "-1"), ctlEdit.ExecKbn)
                .prpSelectExec = CType(gfGetIniInfo(strKey, "EXEC_IDX", "-1"), Integer)
                .prpX = CType(gfGetIniInfo(strKey, "VAL_X", "0"), Integer)
                .prpY = CType(gfGetIniInfo(strKey, "VAL_Y", "0"), Integer)
                .prpA = gfGetIniInfo(strKey, "VAL_A", Nothing)
                .prpB = gfGetIniInfo(strKey, "VAL_B", Nothing)
                .prpC = gfGetIniInfo(strKey, "VAL_C", Nothing)

                .prpCharCase = CType(gfGetIniInfo(strKey, "CASE_EDIT", CStr(False)), Boolean)
                .prpIgnoreBlank = CType(gfGetIniInfo(strKey, "BLANK_EDIT", CStr(False)), Boolean)

                .prpSave = CType(gfGetIniInfo(strKey, "SAVE_METHOD", "0"), ctlEdit.SaveKbn)
                .prpSaveRootDir = gfGetIniInfo(strKey, "SAVE_FOLDER", Nothing)
                .prpSaveExt = gfGetIniInfo(strKey, "SAVE_EXT", Nothing)
            End With

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    '--------------------------------------------------------------------------------
    '  機能：入力データをグローバル変数へ移送する
    '--------------------------------------------------------------------------------
    Private Sub sGetInputData()
        Try
            ' The EDIT part of gstuScr is reinitialised first, so every field is then filled only
            ' from the control.
            gsInitST_SCR(SCR.EDIT)

            gstuScr.EDIT.enmTarget = ctlEdit.prpTarget
            gstuScr.EDIT.enmExecKbn = ctlEdit.prpExec
            gstuScr.EDIT.intSelectExec = ctlEdit.prpSelectExec
            gstuScr.EDIT.intX = ctlEdit.prpX
            gstuScr.EDIT.intY = ctlEdit.prpY
            gstuScr.EDIT.strA = ctlEdit.prpA
            gstuScr.EDIT.strB = ctlEdit.prpB
            gstuScr.EDIT.strC = ctlEdit.prpC

            gstuScr.EDIT.blnCase = ctlEdit.prpCharCase
            gstuScr.EDIT.blnBlank = ctlEdit.prpIgnoreBlank

            gstuScr.EDIT.enmSave = ctlEdit.prpSave
            gstuScr.EDIT.strSaveDir = ctlEdit.prpSaveRootDir
            gstuScr.EDIT.strSaveExt = ctlEdit.prpSaveExt

        Catch ex As Exception
            ' The error is shown but not passed up, so btnExec still sets gblnSetBtn and
            ' gblnExecFlg after a failed copy.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '--------------------------------------------------------------------------------
    '  機能：保存メニューのテキストを設定する
    ' 引数：[I/ ] INTEGER - 保存Noの指定がある場合に設定する
    '       [I/ ] STRING  - 設定する名称
    '--------------------------------------------------------------------------------
    Private Sub sSetMenuName(Optional ByVal intSaveNo As Integer = -1, Optional ByVal strSaveName As String = "")
        Try
            ' The default -1 refreshes all three slots from their INI SAVENAME, falling back to
            ' "保存データ１" to "保存データ３".
            If intSaveNo = -1 Then
                strSaveName = "(1) " & gfGetIniInfo("SAVE_EDIT1", "SAVENAME", "保存データ１")
                mnScrSave1.Text = strSaveName
                mnScrSet1.Text = strSaveName
                strSaveName = "(2) " & gfGetIniInfo("SAVE_EDIT2", "SAVENAME", "保存データ２")
                mnScrSave2.Text = strSaveName
                mnScrSet2.Text = strSaveName
                strSaveName = "(3) " & gfGetIniInfo("SAVE_EDIT3", "SAVENAME", "保存データ３")
                mnScrSave3.Text = strSaveName
                mnScrSet3.Text = strSaveName
            ElseIf intSaveNo > 0 Then
                If intSaveNo = 1 Then
                    strSaveName = "(1) " & strSaveName
                    mnScrSave1.Text = strSaveName
                    mnScrSet1.Text = strSaveName
                ElseIf intSaveNo = 2 Then
                    strSaveName = "(2) " & strSaveName
                    mnScrSave2.Text = strSaveName
                    mnScrSet2.Text = strSaveName
                ElseIf intSaveNo = 3 Then
                    strSaveName = "(3) " & strSaveName
                    mnScrSave3.Text = strSaveName
                    mnScrSet3.Text = strSaveName
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
