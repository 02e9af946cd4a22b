''' <summary>
''' Form for editing search conditions in the ctlFind control, which passes them to the rest of the
''' program through gstuScr.FIND and the flag gblnSetBtn. Each set of inputs is kept in an INI
''' section "SAVE_FIND"+n. Slot 0 holds the state at last exit: it is reloaded on Load and rewritten
''' on closing after Set. Slots 1 to 3 are named saves reached through the menus. fInputData_Save
''' and fInputData_Load write and read the same keys, and sSetMenuName keeps the paired save and set
''' menu captions in step with the stored names.
''' </summary>
Public Class frmSetFind
    ''' <summary>
    ''' Set to False only by btnSet_Click just before it closes the form, so FormClosing skips its
    ''' question on that path.
    ''' </summary>
    Private mblnAskExit As Boolean                  '画面クローズ確認を行うかどうか


    '==========================================================================
    ' 機能名    : frmSetFind_Load
    '
    ' 機能      : 一覧画面のLoad時の処理。全体を初期化する
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub frmSetFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both flags are reset on every Load, so a Set from an earlier showing cannot trigger
            ' a slot 0 save or suppress the close question this time.
            mblnAskExit = True

            'グローバル画面出力内容格納変数初期化
            gblnSetBtn = False

            'コントロールの初期化
            ctlFind.Initialize()

            '保存名をシステムメニューに設定
            sSetMenuName()

            '前回終了時の状態を画面に表示する
            If fInputData_Load(0) = False Then
                ' Slot 0 is the section FormClosing writes after a Set, so this restores the
                ' conditions applied last time. A failed load keeps whatever was read before the
                ' error, and the form stays open.
                MessageBox.Show(
                        "前回終了時の画面入力データ設定において" + vbCrLf _
                      + "エラーが発生しましたが、処理を続行します。" _
                      , "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '==========================================================================
    ' 機能名    : frmSetFind_FormClosing
    '
    ' 機能      : 一覧画面のFormClosing時の処理
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub frmSetFind_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim ret As DialogResult

            ' Both flags must be True to ask. The handler returns right after the question,
            ' whatever the answer, so on this path slot 0 is never written. Slot 0 is written only
            ' when confirmations are off or Set has cleared mblnAskExit.
            If gblnCloseConfirm And mblnAskExit Then
                ret = MessageBox.Show(
                            "設定せずに画面を閉じます。よろしいですか？", "確認", MessageBoxButtons.OKCancel _
                          , MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If ret = Windows.Forms.DialogResult.Cancel Then
                    ' Setting e.Cancel keeps the form open, while OK lets the close go ahead.
                    e.Cancel = True
                End If

                Exit Sub
            End If

            ' gblnSetBtn is True only after a Set whose input check passed, so slot 0 records
            ' conditions that were actually applied. A failed save only warns and does not cancel
            ' the close.
            If gblnSetBtn = True Then
                '画面入力データ保存（終了時）
                If Not fInputData_Save(0) Then
                    MessageBox.Show(
                            "画面入力データの保存に失敗しました。", "警告" _
                          , MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    '==========================================================================
    ' 機能名    : btnClose_Click
    '
    ' 機能      : 閉じるボタンクリック時の処理。一覧画面を閉じる
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Goes through FormClosing, so the same confirmation and slot 0 rules apply as for any
        ' other way of closing the form.
        Me.Close()
    End Sub

    '==========================================================================
    ' 機能名    : btnSet_Click
    '
    ' 機能      : セットボタンクリック時の処理。画面に入力された内容を保存関連の
    '               仕組みに渡し、入力を保存する
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim blnRet As Boolean
        Dim ret As DialogResult
        Try
            ' With confirmations on there are three outcomes. Cancel returns and keeps the form
            ' open. Yes checks the input, copies it and sets gblnSetBtn. No skips both but still
            ' falls through to close without asking again, leaving gblnSetBtn False so nothing is
            ' applied or saved to slot 0.
            If gblnCloseConfirm Then
                ret = MessageBox.Show("検索内容を設定します。" + vbCrLf + "よろしいですか？", "確認" _
                                    , MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                If ret = DialogResult.Cancel Then
                    Exit Sub
                ElseIf ret = DialogResult.Yes Then
                    '入力値関連チェック
                    blnRet = Me.ctlFind.InputCheck()
                    ' A failed InputCheck returns before anything is copied, so the form stays
                    ' open with mblnAskExit still True.
                    If blnRet = False Then
                        Exit Sub
                    End If

                    '画面入力内容セット
                    sGetInputData()
                    gblnSetBtn = True
                End If
            Else
                '入力値関連チェック
                blnRet = Me.ctlFind.InputCheck()
                If blnRet = False Then
                    Exit Sub
                End If

                '画面入力内容セット
                sGetInputData()
                gblnSetBtn = True
            End If

            ' Cleared just before Close so that FormClosing does not ask about closing without
            ' setting.
            mblnAskExit = False

            '画面を閉じる
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    '==========================================================================
    ' 機能名    : mnScrSet_Click
    '
    ' 機能      : 画面に保存データを設定口のクリック時の処理
    '               メニューアイテムに応じた保存データの状態を画面に設定する
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub mnScrSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnScrSet1.Click, mnScrSet2.Click, mnScrSet3.Click, mnScrSetLast.Click
        Dim ret As DialogResult
        Dim objMnItm As ToolStripMenuItem
        Dim intSaveNo As Integer
        Dim blnRet As Boolean


        'メニューアイテムのオブジェクトと保存番号を取得
        objMnItm = CType(sender, ToolStripMenuItem)
        ' The slot number comes from the menu item's Tag, which must hold a value CInt can
        ' convert. The same handler serves all four items.
        intSaveNo = CInt(objMnItm.Tag)

        '呼び出し確認
        ret = MessageBox.Show(
                    "現在の入力状態を破棄し、保存データを設定します。" + vbCrLf _
                   + "よろしいですか？", "確認", MessageBoxButtons.YesNo _
                 , MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If ret = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        '保存データを設定
        blnRet = fInputData_Load(intSaveNo)
        If blnRet = False Then
            MessageBox.Show(
                    "画面入力データの設定に失敗しました。" + vbCrLf _
                  + "処理を続行します。", "警告" _
                  , MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


    End Sub

    '==========================================================================
    ' 機能名    : mnScrSave_Click
    '
    ' 機能      : 現在の入力を保存口のクリック時の処理
    '               現在画面の入力内容を選択されたアイテムの保存先へ保存する
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub mnScrSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnScrSave1.Click, mnScrSave2.Click, mnScrSave3.Click
        Dim objMnItm As ToolStripMenuItem
        Dim intSaveNo As Integer
        Dim blnRet As Boolean
        Dim strSaveName As String
        Try
            'メニューアイテムのオブジェクトと保存番号を取得
            objMnItm = CType(sender, ToolStripMenuItem)
            intSaveNo = CInt(objMnItm.Tag)

            '保存名設定
            strSaveName = "保存データ" + StrConv(intSaveNo.ToString(), VbStrConv.Wide)
            strSaveName = InputBox(
                            "保存名を設定できます。" + vbCrLf _
                          + "（未設定時、「" + strSaveName + "」を設定）", "保存名設定", strSaveName)
            ' InputBox returns an empty string both on Cancel and when the box is emptied, so in
            ' either case nothing is saved and the menus keep their captions.
            If strSaveName.Length = 0 Then
                Exit Sub
            End If
            '設定した保存名をシステムメニューに設定
            sSetMenuName(intSaveNo, strSaveName)

            'データを保存
            blnRet = fInputData_Save(intSaveNo, strSaveName)
            If blnRet = False Then
                MessageBox.Show(
                     "画面入力データの保存に失敗しました。", "警告" _
                   , MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            MessageBox.Show("保存しました。", "終了", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '==========================================================================
    ' 機能名    : mnScrClr_Click
    '
    ' 機能      : 入力内容をクリア口のクリック時の処理
    '               画面の内容をクリアする
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub mnScrClr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScrClr.Click
        ctlFind.Initialize()
    End Sub


    '==========================================================================
    ' 機能名    : fInputData_Save
    '
    ' 機能      : 画面入力データを保存する
    '
    ' 引数      : intSaveNo...保存する先の番号
    '           : strSaveName...保存名
    '
    ' 返り値    : True/Fales
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Function fInputData_Save(ByVal intSaveNo As Integer, Optional strSaveName As String = "") As Boolean

        Dim i As Integer
        Dim strKey As String
        Dim itmC As ListBox.ObjectCollection

        Try
            'INIファイル現在内容を削除
            strKey = "SAVE_FIND" + intSaveNo.ToString()
            ' Clearing the section first matters because fInputData_Load reads numbered keys
            ' upward until the first empty value. If a slot held five list items and now holds
            ' three, a leftover LIST4 and LIST5 would otherwise be read back as part of it.
            gsSetIniInfo(strKey, Nothing, Nothing)

            '保存名を書き込み
            '　※保存段が保存データ（１～３）の場合のみ。前終了時は書き込まない
            If intSaveNo > 0 Then
                ' The section was just cleared, so SAVENAME has to be written again. Slot 0 gets
                ' no name.
                gsSetIniInfo(strKey, "SAVENAME", strSaveName)
                sSetMenuName(intSaveNo, strSaveName)
            End If

            With Me.ctlFind
                '検索条件に追加されたアイテム保存
                '　※追加されたアイテムの数だけループ
                itmC = .lstSentence.Items
                If itmC.Count > 0 Then
                    ' Keys are numbered from 1 with no gaps (LIST1, LIST2, ...), which matches the
                    ' loop in fInputData_Load that stops at the first missing value.
                    For i = 0 To itmC.Count - 1
                        'INIファイル書き込み
                        gsSetIniInfo(strKey, "LIST" + (i + 1).ToString(), itmC.Item(i).ToString())
                    Next i
                End If
                itmC = Nothing

                '検索単語、条件保存
                '　※追加されている単語の数だけループ
                If .FindWords.Count > 0 Then
                    ' Words and conditions share an index, so each FIND_LIST_Wn pairs with the
                    ' FIND_LIST_Jn of the same n. FindJyokens must therefore hold at least as many
                    ' entries as FindWords.
                    For i = 0 To .FindWords.Count - 1
                        'INIファイル書き込み
                        ' In double quotes, so that a word keeps its blanks, as the formula holds it.
                        gsSetIniInfo(strKey, "FIND_LIST_W" + (i + 1).ToString(), """" & .FindWords(i).ToString() & """")
                        gsSetIniInfo(strKey, "FIND_LIST_J" + (i + 1).ToString(), .FindJyokens(i).ToString())
                    Next i
                End If

                'AND/OR,かっこ設定内容保存
                '　※実際の設定内容ではなく、ボタン表示の内容を保存
                'INIファイル書き込み
                gsSetIniInfo(strKey, "FORMULA", .prpFormula)

                '大・小文字区別保存
                'INIファイル書き込み
                gsSetIniInfo(strKey, "CASE_FIND", .prpCharCase.ToString())

                '空白共有有無保存
                'INIファイル書き込み
                gsSetIniInfo(strKey, "BLANK_FIND", .prpIgnoreBlank.ToString())
            End With

            ' Any exception reports the error and returns False, and keys written before the
            ' exception stay in the section.
            fInputData_Save = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            fInputData_Save = False
        End Try
    End Function

    '==========================================================================
    ' 機能名    : fInputData_Load
    '
    ' 機能      : 画面入力データを画面に設定する
    '
    ' 引数      : intSaveNo...保存されている番号
    '
    ' 返り値    : True/Fales
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Function fInputData_Load(ByVal intSaveNo As Integer) As Boolean

        Dim j As Integer
        Dim i As Integer
        Dim strKey As String
        Dim strItmVal As String
        Try

            'キーをセット
            strKey = "SAVE_FIND" + intSaveNo.ToString()


            ' Reads back the keys fInputData_Save writes. CASE_FIND and BLANK_FIND were written
            ' with Boolean.ToString ("True" or "False"), which CBool parses. A missing key falls
            ' back to CStr(False).
            With Me.ctlFind

                'データがなくなるまで、検索条件に追加されたアイテム設定
                '　※追加されたアイテムの数だけループ
                .lstSentence.Items.Clear()
                i = 1
                While True
                    ' Reads LIST1, LIST2, ... and stops at the first empty value, so every item
                    ' after a missing number is ignored.
                    strItmVal = gfGetIniInfo(strKey, "LIST" + i.ToString(), Nothing)
                    If strItmVal.Length = 0 Then
                        Exit While
                    End If

                    .lstSentence.Items.Add(strItmVal)

                    i = i + 1
                End While
                '削除ボタンの設定
                .btnDel.Enabled = False
                ' The delete button is enabled only when at least one list item was restored.
                If .lstSentence.Items.Count > 0 Then
                    .btnDel.Enabled = True
                End If


                '検索単語、条件設定
                '　※追加されている単語の数だけループ
                j = 0
                .FindWords.Clear()
                .FindJyokens.Clear()
                While True
                    strItmVal = gfGetIniInfo(strKey, "FIND_LIST_W" + (j + 1).ToString(), Nothing)
                    If strItmVal.Length = 0 Then
                        Exit While
                    End If

                    .FindWords.Add(strItmVal)

                    ' The condition is added even when it is empty, so FindJyokens stays the same
                    ' length as FindWords. The loop ends only on an empty word.
                    strItmVal = gfGetIniInfo(strKey, "FIND_LIST_J" + (j + 1).ToString(), Nothing)
                    .FindJyokens.Add(strItmVal)

                    j = j + 1
                End While

                'AND/OR,かっこ設定内容設定
                '　※ボタンの表示内容を設定した後、変換関数を使って
                '　　実際の値を設定している
                strItmVal = gfGetIniInfo(strKey, "FORMULA", Nothing)
                ' Must run after the word and condition lists are rebuilt, since both are passed
                ' to gfChangeConnection together with gblnConnectJp to turn the saved button text
                ' into the value given to prpFormula.
                .prpFormula = gfChangeConnection(strItmVal, .FindWords, .FindJyokens, gblnConnectJp)

                '大・小文字区別設定
                .prpCharCase = CBool(gfGetIniInfo(strKey, "CASE_FIND", CStr(False)))

                '空白共有有無設定
                .prpIgnoreBlank = CBool(gfGetIniInfo(strKey, "BLANK_FIND", CStr(False)))

            End With

            fInputData_Load = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returns False on any exception. Fields restored before it keep their new values, and
            ' the callers only warn and carry on.
            fInputData_Load = False
        End Try
    End Function

    '==========================================================================
    ' 機能名    : sGetInputData
    '
    ' 機能      : 画面入力内容を取得し、グローバル画面出力内容格納変数へ
    '               セットする
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub sGetInputData()
        ' Resets gstuScr.FIND through gsInitST_SCR before filling it, so no field from an earlier
        ' Set survives. It is called only after InputCheck has passed.
        Try
            'グローバル画面出力内容格納変数初期化
            gsInitST_SCR(SCR.FIND)

            With Me.ctlFind
                '検索式を取得
                gstuScr.FIND.strFormula = .prpFormula

                '大・小文字区別取得
                gstuScr.FIND.blnCase = .prpCharCase

                '空白共有有無を取得
                gstuScr.FIND.blnBlank = .prpIgnoreBlank

                '検索単語と検索条件の配列
                gstuScr.FIND.aryFindWords = .FindWords
                gstuScr.FIND.aryFindJyokens = .FindJyokens
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '==========================================================================
    ' 機能名    : sSetMenuName
    '
    ' 機能      : 保存データメニューの内容を設定する
    '
    ' 引数      : intSaveNo...保存されている番号
    '             strSaveName...保存名
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '==========================================================================
    Private Sub sSetMenuName(Optional ByVal intSaveNo As Integer = -1, Optional ByVal strSaveName As String = "")
        Try
            ' -1, the default, reloads all three captions from the INI, falling back to the
            ' default names. Any other value updates a single slot.
            If intSaveNo = -1 Then
                '１～３までの保存データのメニューが押下された時の呼称が
                '設定時に必要。メニューから設定を押下された場合、または
                '画面起動時に見出し設定を行う場合に起動する
                strSaveName = "(1) " + gfGetIniInfo("SAVE_FIND1", "SAVENAME", "保存データ１")
                Me.mnScrSave1.Text = strSaveName
                Me.mnScrSet1.Text = strSaveName


                strSaveName = "(2) " + gfGetIniInfo("SAVE_FIND2", "SAVENAME", "保存データ２")
                Me.mnScrSave2.Text = strSaveName
                Me.mnScrSet2.Text = strSaveName


                strSaveName = "(3) " + gfGetIniInfo("SAVE_FIND3", "SAVENAME", "保存データ３")
                Me.mnScrSave3.Text = strSaveName
                Me.mnScrSet3.Text = strSaveName
            Else
                '名前が設定されている場合は呼称を設定。
                If intSaveNo > 0 Then
                    ' Only 1 to 3 change a caption, while 0 (the last-exit slot) and larger
                    ' numbers change nothing. For example, (2, "A") shows "(2) A" on both
                    ' mnScrSave2 and mnScrSet2.
                    If intSaveNo = 1 Then
                        strSaveName = "(1) " + strSaveName
                        Me.mnScrSave1.Text = strSaveName
                        Me.mnScrSet1.Text = strSaveName
                    ElseIf intSaveNo = 2 Then
                        strSaveName = "(2) " + strSaveName
                        Me.mnScrSave2.Text = strSaveName
                        Me.mnScrSet2.Text = strSaveName
                    ElseIf intSaveNo = 3 Then
                        strSaveName = "(3) " + strSaveName
                        Me.mnScrSave3.Text = strSaveName
                        Me.mnScrSet3.Text = strSaveName
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
