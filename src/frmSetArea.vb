''' <summary>
''' A dialog that lets the user build a list of file names, tick the ones to search for, and choose
''' a folder and a subfolder option, then hands these to shared global state for a later search.
''' Ticked names are joined into the preview text. fInputCheck validates that text and sGetInputData
''' splits it into patterns in gstuScr.AREA. Screen contents are written to and read from INI
''' sections named SAVE_AREA plus a slot number: slot 0 holds the last state, which is restored on
''' load and saved on close only after a successful set, and slots 1 to 3 are named save slots
''' reached from the menus. The globals gblnCloseConfirm and gblnSetBtn, together with mblnAskExit,
''' decide whether closing asks for confirmation and whether slot 0 is written.
''' </summary>
Public Class frmSetArea
    '画面終了時に確認するか否か
    Private mblnAskExit As Boolean

#Region "画面処理"
    '画面ロード処理
    Private Sub frmSetArea_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' gblnSetBtn is reset here because it is shared state; a True left over from an earlier
        ' opening of this form would make the next close save slot 0 without a new set.
        Try
            '画面を閉じる時の確認
            mblnAskExit = True
            '設定ボタンから閉じた
            gblnSetBtn = False
            ' sInitScr runs before fInputData_Load so that controls slot 0 does not restore, such
            ' as the file name box and the Add and Delete buttons, start cleared and disabled.
            Call sInitScr()
            'メニューの保存データ名を初期化
            Call sSetMenuName()
            '前回終了時の状態を設定
            If (Not fInputData_Load(0)) Then
                ' A failed load only warns, and the form stays open with whatever the load set
                ' before its exception.
                MessageBox.Show("前回終了時の画面入力データ設定において" & vbCrLf & "エラーが発生しましたが、処理を続行します。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '画面終了時処理
    Private Sub frmSetArea_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            '---- 終了確認時 ----
            If gblnCloseConfirm = True AndAlso mblnAskExit = True Then
                Dim result As DialogResult = MessageBox.Show("設定せずに画面を閉じます。よろしいですか？", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Cancel Then
                    ' Setting Cancel keeps the form open and leaves all input as it was.
                    e.Cancel = True
                End If
                '終了確認時には、以降処理を行わない。
                Exit Sub
            End If

            '---- 最終入力保存データ更新 ----
            If gblnSetBtn Then
                ' Reached when confirmation is off or after btnSet_Click cleared mblnAskExit; this
                ' form sets gblnSetBtn only after fInputCheck passes, so only checked input
                ' becomes the last state.
                Dim blnRtn As Boolean
                blnRtn = fInputData_Save(0)
                If Not blnRtn Then
                    MessageBox.Show("画面入力データの保存に失敗しました。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "イベント"
    'フォルダ参照押下時処理
    Private Sub btnRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRef.Click
        Try
            ' The current folder text seeds the dialog so that it opens at that folder, and
            ' SelectedPath is copied back whichever button closed the dialog.
            Dim strSetFolder As String = txtFolder.Text()
            With fbdFolder
                .Description = "検索するフォルダを選択してください。"
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = strSetFolder
                .ShowDialog()
                strSetFolder = .SelectedPath
            End With

            txtFolder.Text = strSetFolder

        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '追加ボタン押下時処理
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' intDupIdx stays -1 unless a list entry matches; both sides are upper-cased, so
            ' "Data.CSV" counts as a duplicate of "data.csv".
            Dim intCnt As Integer, intDupIdx As Integer = -1
            Dim strInputFile As String = txtFileName.Text.Trim()
            Dim strUpperVal As String = strInputFile.ToUpper()
            '入力されたファイルがリストにあるか確認
            For intCnt = 0 To Me.clstFile.Items.Count - 1
                If Me.clstFile.Items(intCnt).ToString.ToUpper = strUpperVal Then
                    intDupIdx = intCnt
                    Exit For
                End If
            Next
            If intDupIdx > -1 Then
                MessageBox.Show("このファイル名はすでにリストにあります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The matching entry is selected and the typed text highlighted so the user can
                ' see the clash and retype.
                clstFile.SelectedIndex = intDupIdx
                txtFileName.Focus()
                txtFileName.SelectAll()
                Exit Sub
            End If

            'リストに追加
            clstFile.Items.Add(strInputFile, True)
            ' New entries are added checked, so the preview rebuilt below includes them at once.
            clstFile.Refresh()
            txtFileName.Clear()
            txtPreview.Text = sGetListCheckFiles()
            ' Delete is enabled again only by the next click on the list.
            btnAdd.Enabled = False
            btnDel.Enabled = False
            txtFileName.Focus()
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '削除ボタン押下時処理
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            Dim intIndex As Integer = clstFile.SelectedIndex
            ' SelectedIndex is -1 when no entry is selected, for example right after sInitScr.
            If intIndex = -1 Then Exit Sub

            clstFile.Items.RemoveAt(intIndex)
            ' The removed entry may have been checked, so the preview is rebuilt from the
            ' remaining checked items.
            txtPreview.Text = sGetListCheckFiles()
            btnDel.Enabled = False
            txtFileName.Focus()
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'ファイル名変更時イベント
    Private Sub txtFileName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        Try
            Dim intIndex As Integer = clstFile.SelectedIndex
            If intIndex > -1 Then
                clstFile.SelectedIndex = intIndex
            End If

            ' Add is enabled only for text holding something other than spaces, matching the Trim
            ' that btnAdd_Click applies before storing the name.
            btnAdd.Enabled = False
            If txtFileName.Text.Trim.Length > 0 Then
                btnAdd.Enabled = True
            End If
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'リスト選択時処理
    Private Sub clstFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clstFile.Click
        ' Delete becomes usable after any click on the list; btnDel_Click still returns early if
        ' the click left no entry selected.
        btnDel.Enabled = True
    End Sub

    'リスト項目選択後処理
    Private Sub clstFile_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles clstFile.MouseUp, clstFile.KeyUp
        ' The preview is rebuilt after the mouse or key is released, when the toggled check state
        ' is already in CheckedItems.
        txtPreview.Text = sGetListCheckFiles()
    End Sub

    '設定押下時処理
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Try
            Dim blnCheck As Boolean

            '確認を行う場合
            If gblnCloseConfirm Then
                ' Cancel keeps the form open, Yes checks and copies the input before closing, and
                ' No closes without copying, leaving gblnSetBtn False so slot 0 is not saved and,
                ' with mblnAskExit cleared, no second prompt appears.
                Dim result As DialogResult = MessageBox.Show("検索内容を設定して画面を閉じます。" & vbCrLf & "よろしいですか？", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                '取り消し時処理なし
                If result = Windows.Forms.DialogResult.Cancel Then Exit Sub
                'はい、を選択した場合
                If result = Windows.Forms.DialogResult.Yes Then
                    '入力チェック
                    blnCheck = fInputCheck()
                    ' A failed check returns before mblnAskExit is cleared, so the form stays open
                    ' and a later close still asks.
                    If blnCheck = False Then Exit Sub
                    '入力データの設定
                    sGetInputData()
                    '設定ボタンから閉じることを宣言
                    gblnSetBtn = True
                End If
            Else '確認を行わない場合
                '入力チェック
                blnCheck = fInputCheck()
                ' fInputCheck shows its own message and moves focus, so a failed check here just
                ' keeps the form open.
                If blnCheck = False Then Exit Sub
                '入力データの設定
                sGetInputData()
                '設定ボタンから閉じることを宣言
                gblnSetBtn = True
            End If

            '一度チェック・設定を行った場合、終了時の確認は行わない
            mblnAskExit = False

            '画面を閉じる
            Call Me.Close()
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '閉じるを押下時イベント
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        '画面を閉じる
        Call Me.Close()
    End Sub

    'フォルダにドロップ時処理
    Private Sub txtFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtFolder.DragDrop
        ' DragEnter accepts only file drops, so the data is an array of paths; only the first path
        ' is used, and whether it is a folder is tested later by fInputCheck.
        Dim strFiles As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        txtFolder.Text = strFiles(0)
    End Sub

    'フォルダをドラッグオンした時の処理
    Private Sub txtFolder_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtFolder.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ファイルのドラッグアンドドロップの場合、既定の操作をコピーに変更
            e.Effect = DragDropEffects.Copy
        Else
            'ファイルのドラッグアンドドロップでない場合、カーソルを禁止マークにする
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region 'イベント

#Region "画面データ設定"
    '画面に保存データを設定（データ１、２、３）
    Private Sub mnScrSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScrSet1.Click, mnScrSet2.Click, mnScrSet3.Click, mnScrSetLast.Click
        Dim blnRtn As Boolean
        Dim intSaveNo As Integer
        Dim clickedItem As System.Windows.Forms.ToolStripMenuItem
        clickedItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        ' The slot number comes from the Tag of the clicked menu item, so one handler serves all
        ' four restore items.
        intSaveNo = CInt(clickedItem.Tag)

        'OKでコピー、キャンセルで終了
        Dim result As DialogResult = MessageBox.Show("現在の入力状態を破棄し、保存データを設定します。" & vbCrLf & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.No Then Exit Sub

        ' Restoring replaces the list, preview, folder and subfolder option, but leaves the file
        ' name box and the button states as they were.
        blnRtn = fInputData_Load(intSaveNo)
        If Not blnRtn Then
            MessageBox.Show("画面入力データの設定に失敗しました。" & vbCrLf & "処理を続行します。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    '現在の入力状態を保存データに保存
    Private Sub mnScrSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScrSave1.Click, mnScrSave2.Click, mnScrSave3.Click
        Try
            Dim blnRtn As Boolean
            Dim intSaveNo As Integer
            Dim clickedItem As System.Windows.Forms.ToolStripMenuItem
            clickedItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
            intSaveNo = CInt(clickedItem.Tag)

            '保存名入力
            Dim strSaveNameDefault As String = "保存データ" & StrConv(intSaveNo.ToString(), VbStrConv.Wide)
            ' The default name ends in the slot number converted to its full-width form, in the
            ' same style as the defaults sSetMenuName reads.
            Dim strSaveName As String = InputBox("保存名を設定できます。" & vbCrLf & "（未設定時、「" & strSaveNameDefault & "」を設定）", "保存名設定", strSaveNameDefault)
            ' InputBox returns an empty string on Cancel or when the box is cleared, and both
            ' cases end without saving.
            If strSaveName.Length = 0 Then Exit Sub

            'メニューの保存名を更新
            sSetMenuName(intSaveNo, strSaveName)

            'データ保存
            blnRtn = fInputData_Save(intSaveNo, strSaveName)

            ' fInputData_Save reports its own exceptions, so this warning follows that message.
            If Not blnRtn Then
                MessageBox.Show("画面入力データの保存に失敗しました。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            MessageBox.Show("保存しました。", "終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '入力内容を破棄し、初期化
    Private Sub mnScrClr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnScrClr.Click
        Call sInitScr()
    End Sub

    '画面初期化
    Private Sub sInitScr()
        ' Resets every input and disables both buttons; the INI data and the menu names are left
        ' unchanged.
        clstFile.Items.Clear()
        txtFileName.Clear()
        txtFolder.Clear()
        txtPreview.Clear()
        btnAdd.Enabled = False
        btnDel.Enabled = False
        chkSubFolder.Checked = False
    End Sub

    'チェックされたファイルを結合
    Private Function sGetListCheckFiles() As String
        Dim intCnt As Integer
        ' Starts empty, which is the result when nothing is checked.
        sGetListCheckFiles = ""
        Try
            If clstFile.CheckedIndices.Count > 0 Then
                For intCnt = 0 To clstFile.CheckedItems.Count - 1
                    ' The separator goes before each name, and Substring(2) drops the leading one,
                    ' so checked a.txt and b.csv give "a.txt; b.csv".
                    sGetListCheckFiles = sGetListCheckFiles & "; " & clstFile.CheckedItems(intCnt).ToString
                Next
                sGetListCheckFiles = sGetListCheckFiles.Substring(2)
            End If
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On error an empty preview is returned, which fInputCheck later rejects.
            sGetListCheckFiles = ""
        End Try
    End Function

    ' ****************************************************************************************
    '　機能     : 入力データ保存
    ' 
    '　返り値   : 正常終了   true
    '             異常終了   false
    ' 
    '　機能説明 : 画面上の入力内容を保存する
    ' 
    '　備考     : なし
    ' ****************************************************************************************
    Private Function fInputData_Save(ByVal intSaveNo As Integer, Optional ByVal strSaveName As String = "") As Boolean

        Dim intCnt As Integer
        Dim strFileVals As String = ""
        Dim strFileChks As String = ""
        Dim strSection As String

        Try
            ' Slot 0 is the section written on close, and 1 to 3 are the named slots.
            strSection = "SAVE_AREA" & intSaveNo.ToString()
            '対象情報INIセクションの削除
            Call gsSetIniInfo(strSection, Nothing, Nothing)

            '保存データ名の保存
            If intSaveNo > 0 Then
                ' Only named slots get SAVENAME and a menu label; sSetMenuName changes nothing for
                ' slot 0 anyway.
                Call gsSetIniInfo(strSection, "SAVENAME", strSaveName)
                Call sSetMenuName(intSaveNo, strSaveName)
            End If

            'ファイル一覧が存在する場合、データを整形
            If Me.clstFile.Items.Count > 0 Then
                ' Names and check states go into two parallel comma lists in list order, for
                ' example a.txt checked and b.csv unchecked give "a.txt,b.csv" and "True,False";
                ' Substring(1) removes the leading comma the loop adds.
                For intCnt = 0 To Me.clstFile.Items.Count - 1
                    strFileVals = strFileVals & "," & Me.clstFile.Items(intCnt).ToString
                    strFileChks = strFileChks & "," & Me.clstFile.GetItemChecked(intCnt).ToString
                Next
                strFileVals = strFileVals.Substring(1)
                strFileChks = strFileChks.Substring(1)
            End If

            'ファイル一覧(値)をINIに保存
            Call gsSetIniInfo(strSection, "SEARCH_FILES_VAL", strFileVals)
            'ファイル一覧(チェック状態)をINIに保存
            Call gsSetIniInfo(strSection, "SEARCH_FILES_CHK", strFileChks)
            'ファイル名をINIに保存
            Call gsSetIniInfo(strSection, "SEARCH_FILE", Me.txtPreview.Text.Trim())
            'フォルダをINIに保存
            Call gsSetIniInfo(strSection, "SEARCH_FOLDER", Me.txtFolder.Text.Trim())
            'サブフォルダの状態をINIに保存
            Call gsSetIniInfo(strSection, "SUB_FOLDER", Me.chkSubFolder.Checked.ToString())

            ' True is returned only if every write above finished without an exception.
            fInputData_Save = True
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            fInputData_Save = False
        End Try

    End Function

    ' ****************************************************************************************
    '　機能     : 入力データロード
    ' 
    '　返り値   : 正常終了   true
    '             異常終了   false
    ' 
    '　機能説明 : 保存データを画面上に設定する
    ' 
    '　備考     : なし
    ' ****************************************************************************************
    Private Function fInputData_Load(ByVal intSaveNo As Integer) As Boolean

        Dim intCnt As Integer
        Dim strFileVals As String
        Dim strFileChks As String
        Dim strSection As String

        Try
            ' Reads back the keys that fInputData_Save writes for the same slot number.
            strSection = "SAVE_AREA" & intSaveNo.ToString()

            'ファイル一覧を初期化
            Me.clstFile.Items.Clear()
            'ファイル一覧(値)を取得
            strFileVals = gfGetIniInfo(strSection, "SEARCH_FILES_VAL", Nothing)
            'ファイル一覧(チェック状態)を取得
            strFileChks = gfGetIniInfo(strSection, "SEARCH_FILES_CHK", Nothing)

            'ファイル一覧種別分、繰り返し
            If strFileVals.Length > 0 Then
                ' The two lists are split on commas and paired by index, so "a.txt,b.csv" with
                ' "True,False" restores a.txt checked and b.csv unchecked, with CBool turning the
                ' stored text back into check states.
                Dim strSplitValue As String() = strFileVals.Split(","c)
                Dim strSplitChk As String() = strFileChks.Split(","c)
                If strSplitValue.Length > 0 Then
                    For intCnt = strSplitValue.GetLowerBound(0) To strSplitValue.GetUpperBound(0)
                        Me.clstFile.Items.Add(strSplitValue(intCnt), CBool(strSplitChk(intCnt)))
                    Next
                End If
            End If

            'ファイル名入力を初期化
            Me.txtPreview.Text = gfGetIniInfo(strSection, "SEARCH_FILE", Nothing)
            '検索フォルダを初期化
            Me.txtFolder.Text = gfGetIniInfo(strSection, "SEARCH_FOLDER", Nothing)
            '検索フォルダの状態を初期化
            Me.chkSubFolder.Checked = CBool(gfGetIniInfo(strSection, "SUB_FOLDER", CStr(False)))

            ' Any exception, for example from CBool on text that is not a Boolean, is reported and
            ' turns into False, leaving the controls as set up to that point.
            fInputData_Load = True
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            fInputData_Load = False
        End Try

    End Function

    ' ****************************************************************************************
    '　機能     : 入力データ取得
    ' 
    '　機能説明 : グローバル変数に画面上から取得したデータを保存する。
    ' 
    '　備考     : なし
    ' ****************************************************************************************
    Private Sub sGetInputData()
        ' Copies the validated screen state into gstuScr.AREA after gsInitST_SCR resets it,
        ' trimming the preview and folder the same way fInputCheck tested them.
        Try
            '入力データの保持領域を初期化
            Call gsInitST_SCR(SCR.AREA)
            '入力データ取得
            gstuScr.AREA.strSearchFile = txtPreview.Text.Trim()
            'グローバル変数クリア
            gstuScr.AREA.strFilePattern = Nothing
            'パターン設定
            gstuScr.AREA.strFilePattern = gstuScr.AREA.strSearchFile.Replace("; ", ";").Split(";"c)
            ' The pattern array above comes from the preview text: "a.txt; b.csv" becomes
            ' "a.txt;b.csv" and then {"a.txt", "b.csv"}, and a separator without the space splits
            ' the same way.
            gstuScr.AREA.strSearchFolder = txtFolder.Text.Trim()
            gstuScr.AREA.blnSubFolder = chkSubFolder.Checked

        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks in order and stops at the first failure, focusing the control to correct: an empty
    ''' preview means no file is checked, and the folder must exist as a directory at the time of
    ''' the check.
    ''' </summary>
    Private Function fInputCheck() As Boolean
        '入力チェック
        Try
            If txtPreview.Text.Trim.Length = 0 Then
                MessageBox.Show("ファイルが指定されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtFileName.Focus()
                Return False
            End If
            ' Directory.Exists returns False for an empty path or a path to a file, so a dropped
            ' file path fails here.
            If Not IO.Directory.Exists(txtFolder.Text.Trim) Then
                MessageBox.Show("指定したフォルダは存在しません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtFolder.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region '画面データ設定

#Region "画面"
    ''' <summary>
    ''' With no arguments it reads all three names from the INI file, falling back to defaults, and
    ''' labels both the save and restore menus with a "(n) " prefix; with a slot from 1 to 3 it
    ''' relabels only that pair from the given name, so slot 2 named work shows "(2) work", and any
    ''' other number changes nothing.
    ''' </summary>
    Private Sub sSetMenuName(Optional ByVal intSaveNo As Integer = -1, Optional ByVal strSaveName As String = "")
        Try
            If intSaveNo = -1 Then
                strSaveName = "(1) " & gfGetIniInfo("SAVE_AREA1", "SAVENAME", "保存データ１")
                Me.mnScrSave1.Text = strSaveName
                Me.mnScrSet1.Text = strSaveName
                strSaveName = "(2) " & gfGetIniInfo("SAVE_AREA2", "SAVENAME", "保存データ２")
                Me.mnScrSave2.Text = strSaveName
                Me.mnScrSet2.Text = strSaveName
                strSaveName = "(3) " & gfGetIniInfo("SAVE_AREA3", "SAVENAME", "保存データ３")
                Me.mnScrSave3.Text = strSaveName
                Me.mnScrSet3.Text = strSaveName
                Exit Sub
            End If

            If intSaveNo > 0 Then
                If intSaveNo = 1 Then
                    strSaveName = "(1) " & strSaveName
                    Me.mnScrSave1.Text = strSaveName
                    Me.mnScrSet1.Text = strSaveName
                ElseIf intSaveNo = 2 Then
                    strSaveName = "(2) " & strSaveName
                    Me.mnScrSave2.Text = strSaveName
                    Me.mnScrSet2.Text = strSaveName
                ElseIf intSaveNo = 3 Then
                    strSaveName = "(3) " & strSaveName
                    Me.mnScrSave3.Text = strSaveName
                    Me.mnScrSet3.Text = strSaveName
                End If
            End If
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region
End Class
