' Runs the main window of a batch text tool that collects files matching name patterns in a folder
' tree, tests each line against a Boolean formula of word conditions, and deletes, replaces or
' inserts text in chosen lines before saving by one of four save modes. A button handler calls
' fCommonExec to check input and fill gstuFileInfo, then fExecuteFunction loops over the files.
' fExecuteFind records hit lines in each file's stuLineInfo, and fExecuteEdit later walks those
' hits in line order to pick the lines to edit. Settings live in gstuScr, loaded from the ini file
' at startup and mirrored into the text boxes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Text

''' <summary>
''' Per-run state is split between the fields below and the global fields gstuScr, gstuFileInfo and
''' gintFileCnt, which the search and edit steps read by file index rather than receive as
''' parameters.
''' </summary>
Public Class frmMain
    Private mblnInitFlg As Boolean               '初期処理済フラグ
    ''' <summary>
    ''' Cleared at the start of each fExecuteFunction pass; once the user answers Yes to an
    ''' overwrite question in fGetWriteFilePath, later existing output files in the same pass are
    ''' overwritten without asking again.
    ''' </summary>
    Private mblnOverWrite As Boolean             '編集ファイル上書確認済フラグ 
    ''' <summary>
    ''' Cleared at the start of each file in fExecuteEdit and set by fDataEditFunction on the first
    ''' edited line that differs from its original; a file is written, renamed or copied only when
    ''' this ends up True, so unchanged files are left as they were.
    ''' </summary>
    Private mblnChanged As Boolean               '編集ファイル内容変更済フラグ 
    ''' <summary>
    ''' True only while btnEdit_Click runs, and its Finally clears it; fExecuteEdit then skips the
    ''' has-hits test and fCheckEditTarget accepts every line, so no search results are needed.
    ''' </summary>
    Private mblnEditOnly As Boolean              '処理チェック用
    ''' <summary>
    ''' Connector words for the search formula; fCal compares the middle token of each triple with
    ''' mstrAnd and evaluates any other word as Or, so the formula text must use the words currently
    ''' held in these two fields.
    ''' </summary>
    Private mstrAnd As String                    '検索語句条件接続詞（And/かつ）
    Private mstrOr As String                     '検索語句条件接続詞（Or/または）

#Region " 定数定義 "
    ''' <summary>
    ''' Selects which input checks fInputCheck runs and which pass fExecuteFunction makes; Both only
    ''' reaches fInputCheck and fCommonExec, while the passes themselves are run as Find and then
    ''' Edit.
    ''' </summary>
    Private Enum CheckKbn
        Find = 0
        Edit = 1
        Both = 2
    End Enum
#End Region

#Region " コンストラクタ "
    ''' <summary>
    ''' The ini file is named after the executable, e.g. C:\tools\app.exe gives C:\tools\app.ini,
    ''' and the path is set here so it is known before the Load handler reads any setting.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '実行ファイルのパスを判定し、同じパスの[*.ini]ファイルを設定に定める
        gstrPathInifile = IO.Path.ChangeExtension(Application.ExecutablePath, ".ini")
        '初期処理済フラグ
        mblnInitFlg = True

    End Sub
#End Region

#Region " コントロールイベント処理 "
    ''' <summary>
    ''' Clearing the boxes must come before loading: fLoadMainData assigns mnOptionConn.Checked, and
    ''' if that changes the value the CheckedChanged handler runs while txtFormula is still empty,
    ''' so it only sets the connector words and neither rewrites nor saves the formula.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '１．画面項目の初期設定
            Call sInitScreen()

            '２．前回終了時の画面入力データの設定
            If Not fLoadMainData() Then
                ' fLoadMainData returns False only when one of its own steps throws; the window
                ' still opens with whatever settings were read before that point.
                Dim strMsg As String = "前回終了時の画面入力データ設定において" & vbCrLf & _
                                       "エラーが発生しましたが、処理を続行します。"
                MessageBox.Show(strMsg, "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Asks before closing; Cancel keeps the window open and skips saving, while OK stores the four
    ''' option menu states in the OPTION section for the next start.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim dialogRes As DialogResult   '処理中断問い合わせ応答

        Try
            '1.終了してよい場合、終了確認メッセージを表示する・しない設定を記録する
            dialogRes = MessageBox.Show("終了します。よろしいですか？", "確認", _
                                        MessageBoxButtons.OKCancel, MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button1)
            If dialogRes = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            ' Checked.ToString writes the text True or False, which fLoadMainData turns back into
            ' Booleans with CBool.
            Call gsSetIniInfo("OPTION", "CONFIRM_AREA", Me.mnOptionMsgArea.Checked.ToString)
            Call gsSetIniInfo("OPTION", "CONFIRM_FIND", Me.mnOptionMsgFind.Checked.ToString)
            Call gsSetIniInfo("OPTION", "CONFIRM_EDIT", Me.mnOptionMsgEdit.Checked.ToString)
            Call gsSetIniInfo("OPTION", "CONNECTION_JP", Me.mnOptionConn.Checked.ToString)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three settings buttons: sender picks the dialog, the global flags for it are
    ''' set before it opens, and after it closes the matching sSetSettingVal_ routine copies gstuScr
    ''' back into the main window's boxes.
    ''' </summary>
    Private Sub btnSetExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnSetArea.Click, btnSetFind.Click, btnSetEdit.Click
        Dim frmWork As Form = Nothing

        Try
            '1.ボタン毎に適切な設定画面を表示・随時フォーカスをセット
            If Object.ReferenceEquals(sender, btnSetArea) Then
                '範囲指定
                frmWork = New frmSetArea()
                '終了時確認メッセージ表示有無
                gblnCloseConfirm = mnOptionMsgArea.Checked
            ElseIf Object.ReferenceEquals(sender, btnSetFind) Then
                '検索設定
                frmWork = New frmSetFind()
                '終了時確認メッセージ表示有無
                gblnCloseConfirm = mnOptionMsgFind.Checked
                ' Only the search dialog gets the connector language, matching the words fCal will
                ' compare the formula against.
                gblnConnectJp = mnOptionConn.Checked
            ElseIf Object.ReferenceEquals(sender, btnSetEdit) Then
                '編集処理設定
                gblnCalledByMain = True
                ' gblnCalledByMain is set before the dialog is constructed, so it already holds
                ' True while the dialog initialises.
                frmWork = New frmSetEdit()
                '終了時確認メッセージ表示有無
                gblnCloseConfirm = mnOptionMsgEdit.Checked
            End If
            ' ShowDialog blocks until the dialog closes; a form shown modally is not disposed on
            ' closing, so it is disposed here.
            frmWork.ShowDialog()
            frmWork.Dispose()
            frmWork = Nothing
            ' gblnSetBtn is read only after the dialog has closed; when it is False no box on the
            ' main window is refreshed.
            If gblnSetBtn Then
                '呼出元画面での設定対象がセットで変更された場合
                '変更された設定値をメインの画面へ反映
                If Object.ReferenceEquals(sender, btnSetArea) Then
                    'エリア設定による変更値の適用処理
                    Call sSetSettingVal_Area()
                ElseIf Object.ReferenceEquals(sender, btnSetFind) Then
                    '検索設定による変更値の適用処理
                    Call sSetSettingVal_Find()
                ElseIf Object.ReferenceEquals(sender, btnSetEdit) Then
                    '編集処理設定による変更値の適用処理
                    Call sSetSettingVal_Edit()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a search, lets the user pick results in frmResult, and can then edit only what was
    ''' picked; the edit pass reuses gstuFileInfo and the hit lists from the search, so the two
    ''' passes run in this order with no new file collection between them.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim blnCheck As Boolean = False '検索処理正常終了フラグ
        Dim blnExec As Boolean          '検索処理正常終了フラグ
        Dim frmWork As Form             '検索結果画面用
        Dim dialogRes As DialogResult   '処理中断問い合わせ応答

        Try
            '1.処理中断問い合わせ
            dialogRes = MessageBox.Show("検索処理を行います。" & vbCrLf & _
                                        "よろしいですか？", "確認", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dialogRes = Windows.Forms.DialogResult.No Then
                'いいえの場合、処理を中断
                Exit Sub
            End If
            blnExec = True

            '2.検索処理用チェック
            blnExec = fCommonExec(CheckKbn.Find)

            '3.検索処理
            If blnExec Then
                ' blnCheck comes back True when any processed file has at least one hit line;
                ' blnExec is False when the user cancelled or a file step failed.
                blnExec = fExecuteFunction(CheckKbn.Find, False, blnCheck)
                If blnExec Then
                    If blnCheck Then
                        frmWork = New frmResult()
                        frmWork.ShowDialog()
                        frmWork.Dispose()
                        frmWork = Nothing
                        ' gblnExecFlg is read after frmResult closes; the edit pass then runs with
                        ' blnSelect True, so fExecuteEdit edits only files marked blnExecTargetSel
                        ' and only lines whose hit entry has blnChangeTarget set.
                        If gblnExecFlg Then
                            '要素検索の結果、処理を実行する場合
                            blnExec = fExecuteFunction(CheckKbn.Edit, True)
                            '正常終了メッセージを表示
                            If blnExec Then MessageBox.Show("処理は正常終了しました。", "終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        '検索結果が０件の場合
                        MessageBox.Show("該当するものがありませんでした。", "検索結果", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Returning here skips the abort message below, since finding nothing is a
                        ' normal result.
                        Exit Sub
                    End If
                End If
            End If

            '4.中断メッセージ表示（対象ファイルが存在する場合のみ）
            If Not blnExec Then
                ' When fCommonExec finds no files it shows its own message and leaves gintFileCnt
                ' at 0, so this test avoids a second message for that case.
                If gintFileCnt > 0 Then
                    MessageBox.Show("処理を中止しました。", "終了", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Searches and then edits every file with hits in one go, without the result dialog; blnSelect
    ''' is False, so lines are chosen only by the edit target setting (all lines, found lines or
    ''' lines not found).
    ''' </summary>
    Private Sub btnFindToEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindToEdit.Click
        Dim blnCheck As Boolean = False '検索結果確認用
        Dim blnExec As Boolean          '処理正常終了フラグ
        Dim strMsg As String            '終了メッセージ
        Dim enmIcon As MessageBoxIcon   'アイコン
        Dim dialogRes As DialogResult   '処理中断問い合わせ応答

        Try
            '1.処理中断問い合わせ
            dialogRes = MessageBox.Show("検索後に編集処理設定に基づき、連続して編集処理を行います。" & vbCrLf & _
                                        "よろしいですか？", "確認", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dialogRes = Windows.Forms.DialogResult.No Then
                'いいえの場合、処理を中断
                Exit Sub
            End If
            blnExec = True

            '2.連続処理用チェック
            blnExec = fCommonExec(CheckKbn.Both)

            '3.検索・編集処理
            If blnExec Then
                '検索処理
                blnExec = fExecuteFunction(CheckKbn.Find, False, blnCheck)
                If blnExec Then
                    ' Files without hits are still visited by the edit pass, but fExecuteEdit
                    ' returns at once for them unless the target is every line.
                    If blnCheck Then
                        '検索結果が存在する場合、編集処理実行
                        blnExec = fExecuteFunction(CheckKbn.Edit, False)
                    Else
                        '検索結果が０件の場合
                        MessageBox.Show("該当するものがありませんでした。", "検索結果", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If

            '4.終了メッセージ表示
            '対象ファイルが存在する場合のみ
            If gintFileCnt > 0 Then
                ' Unlike btnFind_Click, a success message is also shown here, gated on gintFileCnt
                ' for the same reason.
                If Not blnExec Then
                    strMsg = "処理を中止しました。"
                    enmIcon = MessageBoxIcon.Warning
                Else
                    strMsg = "処理は正常終了しました。"
                    enmIcon = MessageBoxIcon.Information
                End If
                MessageBox.Show(strMsg, "終了", MessageBoxButtons.OK, enmIcon)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Edits all collected files without any search: mblnEditOnly makes fExecuteEdit skip the
    ''' has-hits test and fCheckEditTarget accept every line, so the formula is never evaluated.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim blnExec As Boolean          '処理正常終了フラグ
        Dim strMsg As String            '終了メッセージ
        Dim enmIcon As MessageBoxIcon   'アイコン
        Dim dialogRes As DialogResult   '処理中断問い合わせ応答

        Try
            '1.処理中断問い合わせ
            dialogRes = MessageBox.Show("検索は行わない為、全行を対象として編集処理を行います。" & vbCrLf & _
                                        "よろしいですか？", "確認", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dialogRes = Windows.Forms.DialogResult.No Then
                'いいえの場合、処理を中断
                Exit Sub
            End If
            '全要素対象編集確認ON
            mblnEditOnly = True
            blnExec = True

            '2.編集処理用チェック
            blnExec = fCommonExec(CheckKbn.Edit)

            '3.編集処理
            If blnExec Then
                ' Each file's stuLineInfo is Nothing here because sGetAllFiles has just rebuilt
                ' gstuFileInfo; the line-targeting code accepts lines without looking at hit lists
                ' in this mode.
                blnExec = fExecuteFunction(CheckKbn.Edit, False)
            End If

            '4.終了メッセージ表示
            If Not blnExec Then
                strMsg = "処理を中止しました。"
                enmIcon = MessageBoxIcon.Warning
            Else
                strMsg = "処理は正常終了しました。"
                enmIcon = MessageBoxIcon.Information
            End If
            MessageBox.Show(strMsg, "終了", MessageBoxButtons.OK, enmIcon)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleared in Finally so that a later search-and-edit run does not inherit the
            ' all-lines behaviour after an error.
            mblnEditOnly = False
        End Try

    End Sub

    Private Sub mnSetExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSetExt.Click
        '処理対象外拡張子画面を起動
        frmExt.ShowDialog()
    End Sub
    Private Sub mnSetEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSetEditor.Click
        '外部エディタ設定画面を起動
        frmEditor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Switches the connector words and, when a formula is present, has gfChangeConnection rewrite
    ''' it so its words match the new mstrAnd and mstrOr; left unchanged, fCal would read every old
    ''' And word as Or.
    ''' </summary>
    Private Sub mnOptionConn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles mnOptionConn.CheckedChanged
        Dim strTmp As String    '作業用文字列

        '接続詞切り替え
        If mnOptionConn.Checked Then
            mstrAnd = "かつ"
            mstrOr = "または"
        Else
            mstrAnd = "And"
            mstrOr = "Or"
        End If

        '検索条件があれば再生成
        strTmp = txtFormula.Text.Trim()
        ' An empty formula has nothing to rewrite, so gfChangeConnection is not called and nothing
        ' is saved.
        If strTmp.Length = 0 Then
            Exit Sub
        End If

        'メンバー変数へセット
        gstuScr.FIND.strFormula = gfChangeConnection(strTmp, _
                                                     gstuScr.FIND.aryFindWords, _
                                                     gstuScr.FIND.aryFindJyokens, _
                                                     mnOptionConn.Checked)
        txtFormula.Text = gstuScr.FIND.strFormula
        ' The rewritten formula is saved at once under SAVE_FIND0, the same key sGetLastData reads
        ' at the next start.
        Call gsSetIniInfo("SAVE_FIND0", "FORMULA", gstuScr.FIND.strFormula)
    End Sub

    Private Sub mnHelpVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnHelpVer.Click
        'バージョン情報画面を起動
        frmAbout.ShowDialog()
    End Sub

    Private Sub mnSetExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSetExit.Click
        Close()
    End Sub
#End Region

#Region " 独自関数・サブルーチン定義 "
    ''' <summary>
    ''' Only clears display boxes and leaves gstuScr alone. While the edit boxes are empty,
    ''' fInputCheck treats the edit settings as missing, until sSetSettingVal_Edit fills them.
    ''' </summary>
    Private Sub sInitScreen()
        '１．画面項目の初期設定
        '検索対象ファイルの初期設定
        txtSearchFile.Text = "*.*"
        'エリア設定の内容を初期化
        txtSearchFolder.Clear()
        txtOptArea.Clear()
        '検索設定の内容を初期化
        txtFormula.Clear()
        txtOptFind.Clear()
        '編集処理設定の内容を初期化
        txtTarget.Clear()
        txtExec.Clear()
        txtOptEdit.Clear()
        txtSaveSet.Clear()
    End Sub

    ''' <summary>
    ''' Reads the global options, then the saved search and edit settings, and finally copies them
    ''' into the display boxes; returns False only if a step throws outside sGetLastData, which
    ''' catches its own errors.
    ''' </summary>
    Private Function fLoadMainData() As Boolean
        '１．前回終了時の設定値ファイルの情報を取得する
        Try
            '外部エディタ・処理対象外拡張子を取得
            gstrPathEditor = gfGetIniInfo("FILE", "EDITOR", Nothing)
            ' fCheckExt and fCheckExtIncompatible look these entries up with Array.IndexOf, an
            ' exact comparison against upper-cased extensions, so an entry only ever matches when
            ' it is itself stored in upper case.
            Dim strTmp As String = gfGetIniInfo("FILE", "UNEXEC", Nothing)
            gstrExtNon = Nothing
            ' Empty entries are dropped, so an empty value gives no entry and gstrExtNon.Length
            ' is then 0.
            gstrExtNon = strTmp.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)

            'オプション設定の終了確認メッセージ表示設定
            Me.mnOptionMsgArea.Checked = CBool(gfGetIniInfo("OPTION", "CONFIRM_AREA", True))
            Me.mnOptionMsgFind.Checked = CBool(gfGetIniInfo("OPTION", "CONFIRM_FIND", True))
            Me.mnOptionMsgEdit.Checked = CBool(gfGetIniInfo("OPTION", "CONFIRM_EDIT", True))
            ' CBool turns the True or False texts written by frmMain_FormClosing back into
            ' Booleans for the four option menu items.
            Me.mnOptionConn.Checked = CBool(gfGetIniInfo("OPTION", "CONNECTION_JP", False))
            '接続詞切り替え
            If Not mnOptionConn.Checked Then
                ' The words are set here as well because the CheckedChanged handler only runs when
                ' the assignment above actually changed the value.
                mstrAnd = "And"
                mstrOr = "Or"
            Else
                mstrAnd = "かつ"
                mstrOr = "または"
            End If

            '２．各設定画面毎に内容を取得し、更にメインの各項目にも反映する
            'エリア設定
            Call sGetLastData()
            ' Each sSetSettingVal_ routine only copies gstuScr into boxes, so they must follow
            ' sGetLastData; sSetSettingVal_Edit also reads txtSearchFolder, which
            ' sSetSettingVal_Area fills first.
            Call sSetSettingVal_Area()

            '検索設定
            Call sSetSettingVal_Find()

            '編集処理設定
            Call sSetSettingVal_Edit()

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds gstuScr from the SAVE_AREA0, SAVE_FIND0 and SAVE_EDIT0 sections; it shows errors
    ''' itself and reports no failure, so fLoadMainData goes on to display whatever was read.
    ''' </summary>
    Private Sub sGetLastData()
        Dim i As Integer
        Dim strTmp As String

        Try
            ' Runs before any field is read, so nothing it sets can overwrite the values loaded
            ' below.
            Call gsInitST_SCR(SCR.ALL)

            '前回終了時の設定内容にてメンバー変数にセットする

            'エリア設定
            'ファイル名/パターン
            gstuScr.AREA.strSearchFile = gfGetIniInfo("SAVE_AREA0", "SEARCH_FILE", Nothing)
            ' Patterns are split on ';' and trimmed, e.g. "*.txt; *.csv" gives "*.txt" and
            ' "*.csv"; sGetAllFiles passes each one to Directory.GetFiles.
            gstuScr.AREA.strFilePattern = gstuScr.AREA.strSearchFile.Split(";"c)
            If Not IsNothing(gstuScr.AREA.strFilePattern) Then
                If gstuScr.AREA.strFilePattern.Length > 0 Then
                    For i = gstuScr.AREA.strFilePattern.GetLowerBound(0) To gstuScr.AREA.strFilePattern.GetUpperBound(0)
                        gstuScr.AREA.strFilePattern(i) = gstuScr.AREA.strFilePattern(i).Trim()
                    Next i
                End If
            End If
            'フォルダ[検索対象]
            gstuScr.AREA.strSearchFolder = gfGetIniInfo("SAVE_AREA0", "SEARCH_FOLDER", Nothing)
            'サブフォルダの検索ON
            gstuScr.AREA.blnSubFolder = gfGetIniInfo("SAVE_AREA0", "SUB_FOLDER", False)

            '検索設定
            '検索式
            gstuScr.FIND.strFormula = gfGetIniInfo("SAVE_FIND0", "FORMULA", Nothing)
            '検索語句（配列）/判別条件（配列）
            i = 0
            ' Both lists are cleared together and filled in pairs, so index i of the words matches
            ' index i of the conditions, as fCheckLineData and fCheckJyoken expect.
            gstuScr.FIND.aryFindWords.Clear()
            gstuScr.FIND.aryFindJyokens.Clear()
            Do
                ' Keys are numbered from 1 (FIND_LIST_W1, FIND_LIST_J1, ...) and loading stops at
                ' the first empty word, e.g. with W1 and W2 set and W3 empty two pairs are loaded
                ' and a W4 would not be read.
                strTmp = gfGetIniInfo("SAVE_FIND0", "FIND_LIST_W" & (i + 1).ToString, Nothing)
                If strTmp.Length = 0 Then
                    Exit Do
                End If
                gstuScr.FIND.aryFindWords.Add(strTmp)
                strTmp = gfGetIniInfo("SAVE_FIND0", "FIND_LIST_J" & (i + 1).ToString, Nothing)
                gstuScr.FIND.aryFindJyokens.Add(strTmp)
                i = i + 1
            Loop
            '大文字小文字区別
            gstuScr.FIND.blnCase = gfGetIniInfo("SAVE_FIND0", "CASE_FIND", False)
            '行頭行末の空白無視
            gstuScr.FIND.blnBlank = gfGetIniInfo("SAVE_FIND0", "BLANK_FIND", False)

            '編集処理設定
            '処理対象
            gstuScr.EDIT.enmTarget = gfGetIniInfo("SAVE_EDIT0", "TARGET", "0")
            '編集処理(Ex.Del・Rep)
            gstuScr.EDIT.enmExecKbn = gfGetIniInfo("SAVE_EDIT0", "EXEC_KBN", "-1")
            '編集処理(Ex.末尾から・前方・後方)
            gstuScr.EDIT.intSelectExec = gfGetIniInfo("SAVE_EDIT0", "EXEC_IDX", "-1")
            '文字数
            gstuScr.EDIT.intX = gfGetIniInfo("SAVE_EDIT0", "VAL_X", "0")
            '文字数
            gstuScr.EDIT.intY = gfGetIniInfo("SAVE_EDIT0", "VAL_Y", "0")
            '文字列A
            gstuScr.EDIT.strA = gfGetIniInfo("SAVE_EDIT0", "VAL_A", Nothing)
            '文字列B
            gstuScr.EDIT.strB = gfGetIniInfo("SAVE_EDIT0", "VAL_B", Nothing)
            '文字列C
            gstuScr.EDIT.strC = gfGetIniInfo("SAVE_EDIT0", "VAL_C", Nothing)
            '大文字小文字
            gstuScr.EDIT.blnCase = gfGetIniInfo("SAVE_EDIT0", "CASE_EDIT", False)
            '行頭行末の空白無視
            gstuScr.EDIT.blnBlank = gfGetIniInfo("SAVE_EDIT0", "BLANK_EDIT", False)
            '保存設定(Radio)
            gstuScr.EDIT.enmSave = gfGetIniInfo("SAVE_EDIT0", "SAVE_METHOD", "0")
            'フォルダ
            gstuScr.EDIT.strSaveDir = gfGetIniInfo("SAVE_EDIT0", "SAVE_FOLDER", Nothing)
            '拡張子
            gstuScr.EDIT.strSaveExt = gfGetIniInfo("SAVE_EDIT0", "SAVE_EXT", Nothing)
        Catch ex As Exception
            ' Option Strict Off lets the string results above convert implicitly to the Boolean,
            ' Integer and enum fields; a text that cannot convert throws, this message is shown
            ' and the fields after it are not read.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the input checks and then collects the target files; returns True only when at least
    ''' one file was found. If something throws, the message is shown and the function ends without
    ''' a Return, which gives False.
    ''' </summary>
    Private Function fCommonExec(ByVal enmCheck As CheckKbn) As Boolean
        Dim blnCheck As Boolean         '入力チェック結果用
        Try
            '1.入力チェック
            blnCheck = fInputCheck(enmCheck)
            If Not blnCheck Then
                Return False
            End If
            '2.対象ファイル情報の取得
            gstuFileInfo = Nothing
            ' Reset before the recursive walk, because sGetAllFiles appends to gstuFileInfo and
            ' derives gintFileCnt from its length.
            gintFileCnt = 0
            Call sGetAllFiles(gstuScr.AREA.strSearchFolder, gstuScr.AREA.blnSubFolder)

            ' The walk reports its own errors and carries on, so a count of zero can also mean
            ' that no folder could be listed.
            If gintFileCnt = 0 Then
                '検索対象ファイルが存在しない場合はエラー
                MessageBox.Show("処理対象となるファイルが存在しませんでした。", "処理結果", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region " １．入力チェック関連 "
    ''' <summary>
    ''' The checks run in a fixed order and the first failure wins, because each later group runs
    ''' only while focusObj is still Nothing; focus then goes to the button that opens the settings
    ''' dialog for the missing part.
    ''' </summary>
    Private Function fInputCheck(ByVal enmCheck As CheckKbn) As Boolean
        Dim strMsg As String = ""   'エラーメッセージ
        Dim focusObj As Button = Nothing    'エラー発生時のフォーカス位置
        Try
            '１．以下の項目が指定されているかチェック
            '１－１．検索対象ファイル
            If txtSearchFile.Text.Trim.Length = 0 Then
                strMsg = "ファイルが指定されていません。"
                focusObj = btnSetArea
                '範囲指定ボタン
            ElseIf Not fCheckExtIncompatible() Then
                '指定した検索対象ファイルの中に矛盾する拡張子が無いかチェック
                '矛盾が検出された場合はフォーカスをここに与える
                focusObj = btnSetArea
            ElseIf Not IO.Directory.Exists(txtSearchFolder.Text.Trim) Then
                '１－２．検索対象フォルダ
                strMsg = "指定したフォルダは存在しません。"
                ' The folder is checked through txtSearchFolder, while sGetAllFiles walks
                ' gstuScr.AREA.strSearchFolder; sSetSettingVal_Area copies the second into the
                ' first.
                focusObj = btnSetArea
                '範囲指定ボタン
            End If

            '１－１．検索条件式
            If IsNothing(focusObj) Then
                ' The formula is required only for Find and Both; an Edit-only run needs no
                ' formula.
                If (enmCheck = CheckKbn.Find Or enmCheck = CheckKbn.Both) AndAlso _
                                                txtFormula.Text.Trim.Length = 0 Then
                    strMsg = "条件式が設定されていません。"
                    focusObj = btnSetFind
                End If
            End If

            '２．以下の項目が指定されているかチェック
            '検索対象
            If IsNothing(focusObj) Then
                ' An empty box here stands for an unset part of the edit settings, because
                ' sSetSettingVal_Edit leaves each box empty when its part is not chosen.
                If enmCheck = CheckKbn.Edit Or enmCheck = CheckKbn.Both Then
                    If txtTarget.Text.Trim.Length = 0 Then
                        strMsg = "対象が選択されていません。"
                    ElseIf txtExec.Text.Trim.Length = 0 Then
                        strMsg = "処理が選択されていません。"
                    ElseIf txtSaveSet.Text.Trim.Length = 0 Then
                        strMsg = "保存方法が設定されていません。"
                    End If
                    If strMsg.Length > 0 Then
                        focusObj = btnSetEdit
                    End If
                End If
            End If

            If Not IsNothing(focusObj) Then
                ' The extension-conflict branch leaves strMsg empty because fCheckExtIncompatible
                ' has already shown its own warning, so only the focus is moved then.
                If strMsg.Length > 0 Then
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                focusObj.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached only after an exception, so an error reads the same as a failed check.
        Return False
    End Function
#End Region

#Region " ２．対象ファイル取得 "
    ''' <summary>
    ''' Adds files matching each pattern in strSearchFolder to gstuFileInfo and, when blnSubFolder
    ''' is set, repeats for each subfolder depth-first. Each call catches its own errors, so a
    ''' folder that cannot be listed shows a message while the walk continues with the folders after
    ''' it.
    ''' </summary>
    Private Sub sGetAllFiles(ByVal strSearchFolder As String, ByVal blnSubFolder As Boolean)
        Dim strFiles() As String
        Dim strDirs() As String
        Dim i As Integer    'ファイル拡張子
        Dim j As Integer    '検索対象ファイル
        Dim cnt As Integer  '処理済ファイル数計算用
        Try
            For i = gstuScr.AREA.strFilePattern.GetLowerBound(0) To gstuScr.AREA.strFilePattern.GetUpperBound(0)
                strFiles = Nothing
                ' GetFiles searches only this folder; subfolders are handled by the recursion
                ' below, not by a search option.
                strFiles = IO.Directory.GetFiles(strSearchFolder, gstuScr.AREA.strFilePattern(i))
                If Not IsNothing(strFiles) Then
                    If strFiles.Length > 0 Then
                        ' cnt continues from the current total, so entries from earlier patterns
                        ' and folders are kept and new ones are appended after them.
                        cnt = gintFileCnt
                        For j = strFiles.GetLowerBound(0) To strFiles.GetUpperBound(0)
                            ' Two patterns can match the same file, e.g. *.txt and a* both match
                            ' abc.txt; the second match is skipped so the path is listed once.
                            If fFoundFileCheck(strFiles(j)) Then
                                ' The array grows by one element per accepted file with ReDim
                                ' Preserve.
                                ReDim Preserve gstuFileInfo(cnt)
                                gstuFileInfo(cnt).strFilePath = strFiles(j)
                                gstuFileInfo(cnt).strFileName = IO.Path.GetFileName(strFiles(j))
                                gstuFileInfo(cnt).strFolder = IO.Path.GetDirectoryName(strFiles(j))
                                gstuFileInfo(cnt).dtUpdate = IO.File.GetLastWriteTime(strFiles(j))
                                gstuFileInfo(cnt).intFindLineCnt = 0
                                gstuFileInfo(cnt).stuLineInfo = Nothing
                                ' Files with an excluded extension are still collected;
                                ' fExecuteFunction counts them as not processed and skips them.
                                gstuFileInfo(cnt).blnExecTargetExt = fCheckExt(strFiles(j))
                                gstuFileInfo(cnt).blnExecTargetSel = False

                                cnt = cnt + 1
                            End If
                        Next j
                        gintFileCnt = gstuFileInfo.Length
                    End If
                End If
            Next
            'サブフォルダに進める場合は再帰的に繰り返し
            If blnSubFolder Then
                ' Subfolders are visited after this folder's files, so gstuFileInfo lists a
                ' folder's own files before those of its subfolders.
                strDirs = IO.Directory.GetDirectories(strSearchFolder)
                For Each strDir As String In strDirs
                    Call sGetAllFiles(strDir, blnSubFolder)
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan over everything collected so far; returns False when the same path text is
    ''' already listed, and True for an empty list.
    ''' </summary>
    Private Function fFoundFileCheck(ByVal strFilePath As String) As Boolean
        Dim i As Integer
        If Not IsNothing(gstuFileInfo) Then
            If gstuFileInfo.Length > 0 Then
                For i = gstuFileInfo.GetLowerBound(0) To gstuFileInfo.GetUpperBound(0)
                    If gstuFileInfo(i).strFilePath = strFilePath Then
                        'ファイルが重複で存在する場合
                        Return False
                    End If
                Next i
            End If
        End If
        Return True
    End Function
#End Region

#Region " ３．検索処理 "
    ''' <summary>
    ''' Runs one pass, Find or Edit, over gstuFileInfo in order with a progress window; returns
    ''' False when the user cancels, a file step fails or an exception occurs. blnFindExist is only
    ''' ever set to True here, so callers pass it in as False.
    ''' </summary>
    Private Function fExecuteFunction(ByVal enmExec As CheckKbn _
                                    , ByVal blnSelect As Boolean _
                                    , Optional ByRef blnFindExist As Boolean = False) As Boolean
        Dim i As Integer                '対象ファイル
        Dim blnResult As Boolean        '引数処理結果確認用
        Dim strMsg As String = ""       'ウェイト表示文字列
        Dim dialogRes As DialogResult   '処理中断問い合わせ応答

        Try

            '0.処理中画面表示
            If enmExec = CheckKbn.Find Then
                strMsg = "検索処理中です"
                ' The Find pass recounts processed and excluded files from zero; the Edit pass
                ' leaves the counts from the search as they are.
                gintExtExecCnt = 0
                gintExtNotExecCnt = 0
            ElseIf enmExec = CheckKbn.Edit Then
                strMsg = "編集処理中です"
            End If

            '1.ウェイト表示
            Call sSetWaitView(0, 0, gstuFileInfo.GetUpperBound(0) + 1, strMsg)
            'キャンセルフラグ OFF
            gblnCancelFlg = False
            '編集処理時の事前問い合わせ内容を初期化
            mblnOverWrite = False

            '2.検索・編集処理
            For i = gstuFileInfo.GetLowerBound(0) To gstuFileInfo.GetUpperBound(0)
                '処理中断チェック（キャンセル要求を受けている場合）
                If gblnCancelFlg Then
                    ' gblnCancelFlg is cleared before the loop and tested once per file; Button2
                    ' is the default, so Enter continues the run. Answering Cancel goes on with
                    ' this file, and since the flag is not cleared then, the question comes back
                    ' before the next file.
                    dialogRes = MessageBox.Show("処理を中断します。よろしいですか？", "確認", _
                                                MessageBoxButtons.OKCancel, MessageBoxIcon.Question, _
                                                MessageBoxDefaultButton.Button2)
                    If dialogRes = Windows.Forms.DialogResult.OK Then
                        '「OK」の場合、処理を中断
                        Return False
                    End If
                End If
                'ウェイト画面表示
                Call sSetWaitView(i + 1)
                ' DoEvents lets the progress window repaint and handle input between files, which
                ' is what lets the cancel flag change while the loop runs.
                Application.DoEvents()  '画面表示
                '実行対象外の形式か否かを判定（正常以外の場合[False]）
                If Not gstuFileInfo(i).blnExecTargetExt Then
                    ' Files with an excluded extension are skipped in both passes; only the Find
                    ' pass counts them.
                    If enmExec = CheckKbn.Find Then
                        '検索処理の場合は件数をカウント（処理対象外）
                        gintExtNotExecCnt = gintExtNotExecCnt + 1
                    End If
                Else
                    '実行対象の形式の場合
                    'マッチング処理（検索処理の場合は件数をカウント（処理対象内））
                    If enmExec = CheckKbn.Find Then
                        gintExtExecCnt = gintExtExecCnt + 1
                    End If
                    If enmExec = CheckKbn.Find Then
                        blnResult = fExecuteFind(i, blnSelect)
                        If Not blnResult Then
                            '中断の場合、処理を終了する
                            Return False
                        Else
                            ' Set once and never cleared here, so it ends True when any file has
                            ' at least one hit line.
                            If Not blnFindExist AndAlso gstuFileInfo(i).intFindLineCnt > 0 Then
                                blnFindExist = True
                            End If
                        End If
                    ElseIf enmExec = CheckKbn.Edit Then
                        ' fExecuteEdit decides for each file whether anything is done; a False
                        ' return from it stops the whole pass.
                        blnResult = fExecuteEdit(i, blnSelect)
                        If Not blnResult Then
                            '中断の場合、処理を終了する
                            Return False
                        End If
                    End If
                End If
            Next i
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The Finally block closes the progress window on every exit, including the early
            ' Returns inside the loop.
            Return False
        Finally
            'ウェイト表示を解除
            frmWait.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads the file line by line with the system default encoding, with no detection as in
    ''' fExecuteEdit, and hands each line, numbered from 1, to fCheckLineData, which appends hits to
    ''' the file's stuLineInfo. The reader is closed in the normal path, and Finally closes it only
    ''' if still open.
    ''' </summary>
    Private Function fExecuteFind(ByVal intFileInfoIdx As Integer, ByVal blnSelect As Boolean) As Boolean
        Dim intLineNo As Integer = 1    '行番号連番用
        Dim objFileRead As IO.StreamReader = Nothing    '任意のファイル読み込み用
        Dim blnCheck As Boolean         '判定結果

        Try
            'ファイルストリームオープン
            objFileRead = New IO.StreamReader(gstuFileInfo(intFileInfoIdx).strFilePath, System.Text.Encoding.Default)
            '行単位ループ
            Do While objFileRead.Peek() <> -1
                'データチェック
                blnCheck = fCheckLineData(intFileInfoIdx, intLineNo, objFileRead.ReadLine)
                ' fCheckLineData returns False only after an exception, so the whole pass stops on
                ' the first line that fails.
                If Not blnCheck Then
                    MessageBox.Show("ファイルデータチェック中にエラーが発生しました。" & vbCrLf & _
                                    "処理を中断します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                intLineNo = intLineNo + 1
            Loop

            objFileRead.Close()
            objFileRead = Nothing

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If Not IsNothing(objFileRead) Then
                objFileRead.Close()
                objFileRead = Nothing
            End If
        End Try
    End Function
    ''' <summary>
    ''' Edits one file: decides whether the file needs work, reads it in its detected encoding,
    ''' edits the chosen lines into a buffer, and writes the buffer only when some line changed, to
    ''' the path chosen by fGetWriteFilePath. A False return stops the whole pass.
    ''' </summary>
    Private Function fExecuteEdit(ByVal intFileInfoIdx As Integer, ByVal blnSelect As Boolean) As Boolean
        Dim strMsg As String = ""       'エラーメッセージ用
        Dim strWriteFilePath As String = ""     '編集ファイル書込パス
        Dim objFileRead As IO.StreamReader = Nothing    '任意のファイル読み込み用
        Dim objFileWrite As IO.StreamWriter = Nothing   '任意のファイル書込用
        Dim blnCheck As Boolean         '結果確認用
        Dim intLineNo As Integer = 1    '行番号連番用
        Dim intResult As Integer        '編集関数処理結果
        Dim strData As String           '編集対象データ
        Dim strAftData As String        '編集処理後データ
        Dim intBufLine As Integer       '書込バッファ行数
        Dim strBufData As String()      '書込バッファ

        Dim intFromID As Integer         '書込ループカウント
        Dim encMain As System.Text.Encoding 'ファイルエンコーディング

        Dim intReadLineNo As Integer = 0    '読込データ行番号（読込ループカウント用)

        Try
            ' AndAlso binds tighter than OrElse, so the file is skipped when (not an edit-only
            ' run, target not every line, and no hit lines) or (a selection run and the file was
            ' not selected).
            If Not mblnEditOnly AndAlso _
                gstuScr.EDIT.enmTarget <> ctlEdit.ExecTarget.TargetAllR AndAlso _
                gstuFileInfo(intFileInfoIdx).intFindLineCnt = 0 OrElse _
                blnSelect AndAlso Not gstuFileInfo(intFileInfoIdx).blnExecTargetSel Then
                Return True
            End If

            '編集データ内容変更済フラグ解除
            mblnChanged = False

            '編集後データを書き込み（置換・挿入・削除処理の場合）
            strBufData = Nothing
            ' strBufData holds the output lines in order and intBufLine is the next free index.
            intBufLine = 0
            'ファイルエンコーディングを取得
            encMain = fGetEncoding(gstuFileInfo(intFileInfoIdx).strFilePath)
            ' The detected encoding is used both to read and to write, so the output keeps the
            ' encoding guessed for the input.
            objFileRead = New IO.StreamReader(gstuFileInfo(intFileInfoIdx).strFilePath, encMain)
            Do While objFileRead.Peek() <> -1
                ' -99 marks a line that was not passed to fDataEditFunction; otherwise intResult
                ' is the edited line's length or -1.
                intResult = -99
                strData = objFileRead.ReadLine
                strAftData = strData
                'ファイル読込カウント
                If fCheckEditTarget(intFileInfoIdx, intReadLineNo, intLineNo, blnSelect) Then
                    ' fCheckEditTarget uses intReadLineNo, the index of the next unconsumed hit
                    ' entry, to tell whether this line is a target.
                    intResult = fDataEditFunction(intFileInfoIdx, intLineNo, strData, strAftData)
                    If intResult = -1 Then
                        'エラーが発生した場合は処理を中断する
                        MessageBox.Show("ファイルデータチェック中にエラーが発生しました。" & vbCrLf & _
                                        "処理を中断します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If
                ' Called for every line after the target test, it moves intReadLineNo past the hit
                ' entry for this line, keeping the index in step with the lines read.
                Call sCheckAddLineIdx(intFileInfoIdx, intReadLineNo, intLineNo, blnSelect)
                ' A line is kept when it was empty, was not edited, or is still non-empty after
                ' editing; a non-empty line edited down to nothing is dropped, e.g. deleting all
                ' of "abc" gives length 0 and removes the line from the output.
                If strData.Length = 0 Or intResult = -99 Or intResult > 0 Then
                    ReDim Preserve strBufData(0 To intBufLine)
                    strBufData(intBufLine) = strAftData
                    intBufLine = intBufLine + 1
                End If
                intLineNo = intLineNo + 1
            Loop
            ' The reader is closed before the write path is decided, because the save mode may
            ' rename this file or write to the same path.
            objFileRead.Close()
            objFileRead = Nothing
            If mblnChanged Then
                blnCheck = fGetWriteFilePath(gstuFileInfo(intFileInfoIdx).strFilePath, strWriteFilePath)
                If Not blnCheck Then
                    Return False
                End If
                '出力用ファイルストリーム生成
                objFileWrite = New IO.StreamWriter(strWriteFilePath, False, encMain)
                ' Each buffered line is written followed by CRLF, including the last, so the
                ' output ends with a line break and uses CRLF whatever the input used.
                If Not IsNothing(strBufData) Then
                    For intFromID = strBufData.GetLowerBound(0) To strBufData.GetUpperBound(0)
                        objFileWrite.Write(strBufData(intFromID) & vbCrLf)
                    Next
                End If
                objFileWrite.Close()
                objFileWrite = Nothing
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If Not IsNothing(objFileWrite) Then
                objFileWrite.Close()
                objFileWrite = Nothing
            End If
            If Not IsNothing(objFileRead) Then
                objFileRead.Close()
                objFileRead = Nothing
            End If
        End Try
    End Function
    ''' <summary>
    ''' Decides whether line intLineNo is an edit target. intLineIdx points at the next unconsumed
    ''' hit entry in stuLineInfo, which is in ascending line order because fCheckLineData appends
    ''' hits as the file is read.
    ''' </summary>
    Private Function fCheckEditTarget(ByVal intFileInfoIdx As Integer _
                                    , ByVal intLineIdx As Integer _
                                    , ByVal intLineNo As Integer _
                                    , ByVal blnSelect As Boolean _
                                    ) As Boolean
        Dim blnRet As Boolean = False   '戻り値
        Dim enmTarget As ctlEdit.ExecTarget
        Try
            enmTarget = gstuScr.EDIT.enmTarget

            With gstuFileInfo(intFileInfoIdx)
                If enmTarget = ctlEdit.ExecTarget.TargetAllR OrElse _
                    mblnEditOnly Then
                    '全行に対して処理を行う場合または、
                    '無判定編集時(mblnEditOnly = True) は行番号レベルでは、常に真
                    blnRet = True
                ElseIf blnSelect Then
                    '連続処理時
                    If Not .stuLineInfo Is Nothing AndAlso _
                        .stuLineInfo.GetUpperBound(0) >= intLineIdx AndAlso _
                        .stuLineInfo(intLineIdx).blnChangeTarget AndAlso _
                        .stuLineInfo(intLineIdx).intLineNo = intLineNo Then
                        '変更対象の行を処理する場合は無条件で真
                        blnRet = True
                    End If
                ElseIf enmTarget = ctlEdit.ExecTarget.TargetFind Then
                    '検索語句を含む行に対して処理を行う場合
                    If Not .stuLineInfo Is Nothing AndAlso _
                        .stuLineInfo.GetUpperBound(0) >= intLineIdx AndAlso _
                        .stuLineInfo(intLineIdx).intLineNo = intLineNo Then
                        '検索で該当した行の行番号の場合
                        blnRet = True
                    End If
                ElseIf enmTarget = ctlEdit.ExecTarget.TargetElse Then
                    '検索語句を含まない行に対して処理を行う場合
                    If Not .stuLineInfo Is Nothing Then
                        'stuLineInfo には置換する行は含まない
                        If .stuLineInfo.GetUpperBound(0) >= intLineIdx AndAlso _
                                    .stuLineInfo(intLineIdx).intLineNo <> intLineNo OrElse _
                                    .stuLineInfo.GetUpperBound(0) < intLineIdx Then
                            '検索で該当した行以外の行番号の場合および、
                            'stuLineInfo の要素数を超える行番号の場合（Ex. 最後の行）
                            blnRet = True
                        End If
                    End If
                End If
                Return blnRet
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return blnRet
        End Try

    End Function
    ''' <summary>
    ''' Advances the hit index by one when the line just read is the current hit, so the next call
    ''' compares against the following hit; for an every-line target the index is not used and is
    ''' left alone.
    ''' </summary>
    Private Sub sCheckAddLineIdx(ByVal intFileInfoIdx As Integer _
                                , ByRef intLineIdx As Integer _
                                , ByVal intLineNo As Integer _
                                , ByVal blnSelect As Boolean)
        Dim enmTarget As ctlEdit.ExecTarget
        Dim blnAdd As Boolean = False
        Dim blnCheck As Boolean = False     '任意のチェック用
        Try
            enmTarget = gstuScr.EDIT.enmTarget
            If enmTarget = ctlEdit.ExecTarget.TargetAllR Then
                '全要素の場合は常に真
                Exit Sub
            End If
            With gstuFileInfo(intFileInfoIdx)
                If Not .stuLineInfo Is Nothing AndAlso _
                    .stuLineInfo.GetUpperBound(0) >= intLineIdx AndAlso _
                    .stuLineInfo(intLineIdx).intLineNo = intLineNo Then
                    '処理行の行位置が行情報の行番号と同一の場合には
                    intLineIdx = intLineIdx + 1
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns in strFileWrite the path the edited text must be written to for the save mode,
    ''' creating folders or renaming the original as needed; False means the user declined to
    ''' overwrite or an error occurred. The overwrite question is asked at most once per pass,
    ''' through mblnOverWrite.
    ''' </summary>
    Private Function fGetWriteFilePath(ByVal strFileBase As String, ByRef strFileWrite As String) As Boolean
        Dim dialogRes As DialogResult       '問い合わせ応答
        Dim intWk As Integer    '作業用整数
        Dim strFile As String   '作成対象パス
        Dim strDirTmp As String '作業用パス
        Dim strTail As String   '編集元パスの末尾
        Dim strCreateDir As String  '作成対象パス
        Dim strMsg As String    '問い合わせメッセージ
        Try
            If gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveDir Then
                ' Example: search folder C:\data\src\ and save folder D:\out give strTail src, and
                ' C:\data\src\sub\a.txt is written to D:\out\src\sub\a.txt, keeping the layout
                ' below the search folder.
                strDirTmp = gstuScr.AREA.strSearchFolder.TrimEnd(IO.Path.DirectorySeparatorChar)
                intWk = strDirTmp.LastIndexOf(IO.Path.DirectorySeparatorChar)
                If intWk > -1 Then
                    strTail = strDirTmp.Substring(intWk + 1)
                Else
                    ' For a drive root such as C:\ no separator is left after trimming, so the
                    ' volume separator is stripped and the tail is the drive letter, e.g. C:\a.txt
                    ' goes to D:\out\C\a.txt.
                    strTail = strDirTmp.TrimEnd(IO.Path.VolumeSeparatorChar)
                End If
                strCreateDir = gstuScr.EDIT.strSaveDir.TrimEnd(IO.Path.DirectorySeparatorChar) _
                             & IO.Path.DirectorySeparatorChar & strTail
                ' The Substring drops the search folder and one separator from the source path,
                ' leaving the part below the search folder.
                strFileWrite = strCreateDir & IO.Path.DirectorySeparatorChar _
                             & strFileBase.Substring(strDirTmp.Length + 1)
                'ディレクトリを作成
                Call sMakeDir(strFileWrite)
                '上書き設定が確認されていないかつ編集後のフォルダ内にファイルが存在する場合
                If Not mblnOverWrite AndAlso IO.File.Exists(strFileWrite) Then
                    strMsg = "編集処理後のファイルと同名のファイルが既に存在します。" & vbCrLf & _
                             "以降、既存のファイルはすべて上書きします。" & vbCrLf & _
                             "よろしいですか？" & vbCrLf & _
                             "（[No]を選択した場合、処理は中断されます。）"
                    dialogRes = MessageBox.Show(strMsg, "保存設定－フォルダ作成", _
                                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                                        MessageBoxDefaultButton.Button2)
                    ' Yes is remembered in mblnOverWrite for the rest of the pass; No makes
                    ' fExecuteEdit return False, which stops the pass.
                    If dialogRes = Windows.Forms.DialogResult.Yes Then
                        '上書き確認済フラグON
                        mblnOverWrite = True
                    Else
                        MessageBox.Show("処理を中断します。", "保存設定－フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            ElseIf gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveExtEdit Then
                ' ChangeExtension accepts the extension with or without a leading dot, e.g.
                ' C:\d\a.txt with bak gives C:\d\a.bak.
                strFile = IO.Path.ChangeExtension(strFileBase, gstuScr.EDIT.strSaveExt)
                '上書き設定が確認されていないかつ編集後のフォルダ（フォルダAと仮定）内にファイルが存在する場合
                If Not mblnOverWrite AndAlso IO.File.Exists(strFile) Then
                    strMsg = "編集処理前のファイルの拡張子を変更したファイル名が既に存在します。" & vbCrLf & _
                             "以降、既存のファイルはすべて上書きします。" & vbCrLf & _
                             "よろしいですか？" & vbCrLf & _
                             "（[No]を選択した場合、処理は中断されます。）"
                    dialogRes = MessageBox.Show(strMsg, "保存設定－置換前ファイル拡張子変更", _
                                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                                        MessageBoxDefaultButton.Button2)
                    If dialogRes = Windows.Forms.DialogResult.Yes Then
                        '上書き確認済フラグON
                        mblnOverWrite = True
                    Else
                        MessageBox.Show("処理を中断します。", "保存設定－置換前ファイル拡張子変更", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
                ' The original is renamed to the new extension, replacing any existing file of
                ' that name, and the edited text is then written under the original name; e.g.
                ' a.txt becomes a.bak and the new a.txt holds the edits.
                If IO.File.Exists(strFile) Then
                    'ファイルが既に作成されている場合は上書きするために一度削除
                    IO.File.Delete(strFile)
                End If
                ' RenameFile takes only the new file name, not a path, so the file stays in its
                ' folder.
                My.Computer.FileSystem.RenameFile(strFileBase, IO.Path.GetFileName(strFile))
                strFileWrite = strFileBase
            ElseIf gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveExtMake Then
                ' In this mode the original is left alone and the edits go to a file beside it
                ' with the chosen extension.
                strFileWrite = IO.Path.ChangeExtension(strFileBase, gstuScr.EDIT.strSaveExt)
                '上書き設定が確認されていない編集後のフォルダ（フォルダAと仮定）内にファイルが存在する場合
                If Not mblnOverWrite AndAlso IO.File.Exists(strFileWrite) Then
                    strMsg = "編集処理後のファイルと同名のファイルが既に存在します。" & vbCrLf & _
                             "以降、既存のファイルはすべて上書きします。" & vbCrLf & _
                             "よろしいですか？" & vbCrLf & _
                             "（[No]を選択した場合、処理は中断されます。）"
                    dialogRes = MessageBox.Show(strMsg, "保存設定－置換後ファイル拡張子設定", _
                                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                                        MessageBoxDefaultButton.Button2)
                    If dialogRes = Windows.Forms.DialogResult.Yes Then
                        '上書き確認済フラグON
                        mblnOverWrite = True
                    Else
                        MessageBox.Show("処理を中断します。", "保存設定－置換後ファイル拡張子設定", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            ElseIf gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveOver Then
                ' Overwrite mode writes back to the source path, which works because fExecuteEdit
                ' has closed its reader before this call.
                strFileWrite = strFileBase
            End If
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates each missing folder along strFilePath, leaving out the last part, which is the file
    ''' name; e.g. D:\out\src\a.txt checks D:\, D:\out\ and D:\out\src\ in that order.
    ''' </summary>
    Private Sub sMakeDir(ByVal strFilePath As String)
        Dim bExists As Boolean          'フォルダ存在チェック用
        Dim intLoop As Integer          'フォルダ生成用ループカウント
        Dim strPath As String           '作成先チェック用
        Dim strFolders() As String      '作成対象フォルダ

        strPath = ""

        Try
            strFolders = strFilePath.Split(IO.Path.DirectorySeparatorChar)
            For intLoop = strFolders.GetLowerBound(0) To strFolders.GetUpperBound(0) - 1
                '作成先チェックフォルダパス＝ループデータ＋"\"
                strPath = strPath & strFolders(intLoop) & IO.Path.DirectorySeparatorChar
                'フォルダ存在チェック（True:存在する、False:存在しない）
                bExists = IO.Directory.Exists(strPath)
                If Not bExists Then
                    'フォルダが存在しない場合
                    IO.Directory.CreateDirectory(strPath)
                End If
            Next intLoop

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the configured edit kind on one line and returns the edited line's length, or -1 after
    ''' an exception; fExecuteEdit keeps the line when the length is positive. For an edit kind not
    ''' listed, strAftData stays as the caller set it, which is the unchanged line.
    ''' </summary>
    Private Function fDataEditFunction(ByVal intFileIdx As Integer _
                                     , ByVal intLineNo As Integer _
                                     , ByVal strBefData As String _
                                     , ByRef strAftData As String _
                                     ) As Integer
        '処理結果
        '   0　 :処理は行われたが変更無し
        '   1   :正常終了（変更あり）
        '  -1   :エラー
        Try
            Select Case gstuScr.EDIT.enmExecKbn
                Case ctlEdit.ExecKbn.Del
                    strAftData = fExecuteDel(strBefData)
                Case ctlEdit.ExecKbn.Rep
                    strAftData = fExecuteRep(strBefData)
                Case ctlEdit.ExecKbn.Ins
                    strAftData = fExecuteIns(strBefData)
            End Select
            'データ内容に変更があったかのチェック（初回のみ）
            If Not mblnChanged AndAlso strBefData <> strAftData Then
                ' Set on the first differing line and not cleared here, so a single change
                ' anywhere in the file makes fExecuteEdit write it.
                mblnChanged = True
            End If

            Return strAftData.Length

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes part of a line as chosen by gstuScr.EDIT.intSelectExec, using X, Y, A and B from the
    ''' settings. With blank-ignore on, the work is done on the trimmed line and the counted leading
    ''' and trailing blanks are put back by fAddBlank. When a search string is not found the line is
    ''' returned unchanged.
    ''' </summary>
    Private Function fExecuteDel(ByVal strData As String) As String
        Dim strResult As String     '関数処理結果
        Dim middleID As Integer    '中頭FROM(書込用データの場合は途中FROM)
        Dim intFrntBlank As Integer 'フィルタリング時の行以降からみる先頭空白数
        Dim intBackBlank As Integer 'フィルタリング時の行末の空白数
        Dim blnChg As Boolean       '表示位置の切替フラグ
        Dim intX As Integer         '文字数X
        Dim intY As Integer         '文字数Y
        Dim strA As String          '文字列A
        Dim strB As String          '文字列B
        Dim strObjData As String    'フィルター後データ
        Dim strShoriData As String  '処理実データ

        strResult = strData
        intFrntBlank = 0
        intBackBlank = 0
        strObjData = strData
        blnChg = False

        Try
            intX = gstuScr.EDIT.intX
            intY = gstuScr.EDIT.intY
            strA = gstuScr.EDIT.strA
            strB = gstuScr.EDIT.strB
            Dim strBuff As String   '文字列操作用文字列
            Dim strHead As String    '文字列操作用文字列（処理実データ用）
            ' Case-insensitive search is the default; the case option switches IndexOf and
            ' LastIndexOf to a case-sensitive culture comparison.
            Dim enmSearchType As StringComparison = _
            StringComparison.CurrentCultureIgnoreCase
            '大文字と小文字を区別
            If gstuScr.EDIT.blnCase Then
                enmSearchType = StringComparison.CurrentCulture
            End If
            '行頭行末をチェックした場合
            If gstuScr.EDIT.blnBlank Then
                ' TrimStart and TrimEnd with an empty array trim white space, so these differences
                ' count the leading and trailing white-space characters, e.g. "  ab " gives 2 and
                ' 1.
                strBuff = strResult.TrimStart(New Char() {})
                intFrntBlank = strResult.Length - strBuff.Length
                strBuff = strResult.TrimEnd(New Char() {})
                intBackBlank = strResult.Length - strBuff.Length
                strObjData = strData.Trim()
            End If

            Select Case gstuScr.EDIT.intSelectExec
                Case ctlEdit.Exec_Del.TargetRow  '全部削除
                    ' A whole-line delete returns the empty string without restoring blanks, which
                    ' makes fExecuteEdit drop the line unless it was already empty.
                    strResult = ""
                Case ctlEdit.Exec_Del.XtoY  '選択位置から
                    If strObjData.Length > 0 Then
                        ' Removes Y characters starting at 1-based position X, e.g. "abcdef" with
                        ' X=2 and Y=3 gives "aef"; a line shorter than X is kept, and a line that
                        ' ends inside the range is cut before X, e.g. "abc" with X=2 and Y=3 gives
                        ' "a".
                        If strObjData.Length >= intX + intY - 1 Then
                            strResult = strObjData.Remove(intX - 1, intY)
                        ElseIf strObjData.Length < intX Then
                            strResult = strObjData
                        ElseIf strObjData.Length >= intX _
                        And strObjData.Length < intX + intY - 1 Then

                            strResult = strObjData.Substring(0, intX - 1)
                        End If
                    End If
                    strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                Case ctlEdit.Exec_Del.FromTop_Xmoji  '先頭から
                    strResult = ""
                    ' Drops the first X characters, e.g. "abcdef" with X=2 gives "cdef"; a line of
                    ' X characters or fewer becomes empty.
                    If intX < strObjData.Length Then
                        strResult = strObjData.Remove(0, intX)
                    End If
                    strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                Case ctlEdit.Exec_Del.FromEnd_Xmoji  '末尾から
                    strResult = ""
                    ' Drops the last X characters, e.g. "abcdef" with X=2 gives "abcd"; a line of
                    ' X characters or fewer becomes empty.
                    If intX < strObjData.Length Then
                        strResult = strObjData.Substring(0, strObjData.Length - intX)
                    End If
                    strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                Case ctlEdit.Exec_Del.FromTop_aftA, ctlEdit.Exec_Del.FromTop_aftA_in, _
                    ctlEdit.Exec_Del.FromEnd_aftA, ctlEdit.Exec_Del.FromEnd_aftA_in
                    ' The FromTop options use the first A and the FromEnd options the last A;
                    ' Remove(middleID) then cuts everything from middleID to the end of the line.
                    If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_aftA Or gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_aftA_in Then
                        '選択文字位置から、文字列A
                        middleID = strObjData.IndexOf(strA, enmSearchType)
                    Else
                        '選択文字位置から
                        middleID = strObjData.LastIndexOf(strA, enmSearchType)
                    End If
                    If middleID > -1 Then
                        ' Without _in the cut starts after A, so A stays; with _in it starts at A.
                        ' E.g. "key=val=x" with A "=" gives "key=" from the top and "key=val="
                        ' from the end, or "key" and "key=val" with _in.
                        If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_aftA Or gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromEnd_aftA Then
                            'chkLastStr=ON 及び chkBackStr=OFF の場合
                            middleID = middleID + strA.Length
                        Else
                            'chkLastStr=OFF
                            middleID = middleID
                        End If
                        strResult = strObjData.Remove(middleID)
                        strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                    End If
                Case ctlEdit.Exec_Del.FromTop_befA, ctlEdit.Exec_Del.FromTop_befA_in, _
                    ctlEdit.Exec_Del.FromEnd_befA, ctlEdit.Exec_Del.FromEnd_befA_in
                    If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_befA Or gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_befA_in Then
                        '選択文字位置から、文字列A
                        middleID = strObjData.IndexOf(strA, enmSearchType)
                    Else
                        '選択文字位置から
                        middleID = strObjData.LastIndexOf(strA, enmSearchType)
                    End If
                    If middleID > -1 Then
                        ' Keeps the part from A onwards: without _in A stays, with _in it is
                        ' removed too. E.g. "key=val=x" with A "=" gives "=val=x" from the top and
                        ' "=x" from the end, or "val=x" and "x" with _in.
                        If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_befA Or gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromEnd_befA Then
                            'chkLastStr=ON 及び chkBackStr=OFF の場合
                            middleID = middleID
                        ElseIf gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_befA_in Or gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromEnd_befA_in Then
                            'chkLastStr=OFF
                            middleID = middleID + strA.Length
                        End If
                        strResult = strObjData.Substring(middleID)
                        strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                    End If
                Case ctlEdit.Exec_Del.FromTop_AtoB, ctlEdit.Exec_Del.FromTop_AtoB_inA, _
                    ctlEdit.Exec_Del.FromTop_AtoB_inB, ctlEdit.Exec_Del.FromTop_AtoB_in, _
                    ctlEdit.Exec_Del.FromEnd_AtoB, ctlEdit.Exec_Del.FromEnd_AtoB_inA, _
                    ctlEdit.Exec_Del.FromEnd_AtoB_inB, ctlEdit.Exec_Del.FromEnd_AtoB_in
                    ' intY is reused as B's position, and -1 marks B as not found.
                    intY = -1
                    If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB Or _
                        gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB_inA Or _
                        gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB_inB Or _
                        gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB_in Then
                        '選択文字位置から、文字列A
                        middleID = strObjData.IndexOf(strA, enmSearchType)
                        If middleID > -1 Then
                            ' From the top, B is searched from A's own start, so B must begin at
                            ' or after A.
                            intY = strObjData.IndexOf(strB, middleID, enmSearchType)
                        End If
                    Else
                        '選択文字位置から
                        middleID = strObjData.LastIndexOf(strA, enmSearchType)
                        If middleID > -1 Then
                            intY = strObjData.LastIndexOf(strB, middleID, enmSearchType)
                        End If
                        ' From the end, B is searched backwards from the last A, so it lies at or
                        ' before A; sChangeLH then swaps the pair so middleID is the lower
                        ' position and strA and strB follow it, with blnChg recording the swap.
                        ' When B is missing, the swap moves -1 into middleID and the line is left
                        ' unchanged below.
                        blnChg = sChangeLH(middleID, strA, intY, strB)
                    End If


                    ' middleID must lie strictly below intY, so a B found at the same position as
                    ' A, as when A and B are the same text, leaves the line unchanged.
                    If middleID > -1 And intY > -1 Then
                        If middleID < intY Then
                            If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB OrElse _
                                gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromEnd_AtoB Then
                                ' The plain form keeps both markers and removes only the text
                                ' between them, e.g. "x[abc]y" with A "[" and B "]" gives "x[]y".
                                middleID = middleID + strA.Length
                            ElseIf gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB_inA OrElse _
                                    gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromEnd_AtoB_inA Then
                                ' _inA removes A and keeps B; after a swap the lower marker is B,
                                ' so the lower end moves past it and the upper end moves past A
                                ' instead.
                                If blnChg Then
                                    middleID = middleID + strA.Length
                                    intY = intY + strB.Length
                                End If
                            ElseIf gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB_inB OrElse _
                                    gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromEnd_AtoB_inB Then
                                ' _inB is the mirror case: without a swap B is the upper marker
                                ' and is removed while A is kept, e.g. "x[abc]y" gives "x[y".
                                If Not blnChg Then
                                    middleID = middleID + strA.Length
                                    intY = intY + strB.Length
                                End If
                            ElseIf gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromTop_AtoB_in OrElse _
                                    gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Del.FromEnd_AtoB_in Then
                                ' _in removes both markers, e.g. "x[abc]y" gives "xy"; strB holds
                                ' the upper marker whether or not a swap happened.
                                intY = intY + strB.Length
                            End If

                            ' The line is rebuilt as the text before middleID followed by the text
                            ' from intY on.
                            strHead = strObjData.Substring(0, middleID)
                            strBuff = strObjData.Substring(intY)
                            strShoriData = strHead & strBuff
                            strResult = fAddBlank(strShoriData, intFrntBlank, intBackBlank)
                        End If
                    End If

            End Select
            Return strResult

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return strResult
        End Try


    End Function
    ''' <summary>
    ''' Replaces part of a line as chosen by intSelectExec, using X and A, B, C from the settings,
    ''' with the same blank handling, case option and marker search as fExecuteDel; a marker that is
    ''' not found leaves the line unchanged.
    ''' </summary>
    Private Function fExecuteRep(ByVal strData As String) As String
        Dim strResult As String     '関数処理結果
        Dim middleID As Integer    '中頭FROM(書込用データの場合は途中FROM)
        Dim intFrntBlank As Integer 'フィルタリング時の行以降からみる先頭空白数
        Dim intBackBlank As Integer 'フィルタリング時の行末の空白数
        Dim blnChg As Boolean       '表示位置の切替フラグ
        Dim intX As Integer         '文字数X
        Dim intY As Integer         '文字数Y
        Dim strA As String          '文字列A
        Dim strB As String          '文字列B
        Dim strC As String          '文字列C
        Dim strObjData As String    'フィルター後データ
        Dim strShoriData As String  '処理実データ

        strResult = strData
        intFrntBlank = 0
        intBackBlank = 0
        strObjData = strData
        blnChg = False

        Try
            intX = gstuScr.EDIT.intX
            intY = gstuScr.EDIT.intY
            strA = gstuScr.EDIT.strA
            strB = gstuScr.EDIT.strB
            strC = gstuScr.EDIT.strC
            Dim strBuff As String   '文字列操作用文字列
            Dim strHead As String    '文字列操作用文字列（処理実データ用）
            Dim enmSearchType As StringComparison = StringComparison.CurrentCultureIgnoreCase
            '大文字と小文字を区別
            If gstuScr.EDIT.blnCase Then
                enmSearchType = StringComparison.CurrentCulture
            End If
            '行頭行末をチェックした場合
            If gstuScr.EDIT.blnBlank Then
                strBuff = strResult.TrimStart(New Char() {})
                intFrntBlank = strResult.Length - strBuff.Length
                strBuff = strResult.TrimEnd(New Char() {})
                intBackBlank = strResult.Length - strBuff.Length
                strObjData = strData.Trim()
            End If

            Select Case gstuScr.EDIT.intSelectExec
                Case ctlEdit.Exec_Rep.AtoB  '全部置換
                    strResult = strObjData
                    ' Each pass searches on from the end of the B just put in (intY is reused as
                    ' that position), so a B that contains A is not replaced again.
                    ' "a-b-c" with A="-" and B="+" gives "a+b+c".
                    intY = 0
                    Do
                        ' With the case option off, A matches regardless of case, while B is put
                        ' in exactly as typed.
                        middleID = strResult.IndexOf(strA, intY, enmSearchType)
                        If middleID = -1 Then
                            Exit Do
                        End If
                        strHead = ""
                        If middleID > 0 Then
                            strHead = strResult.Substring(0, middleID)
                        End If
                        strBuff = strResult.Substring(middleID + strA.Length)
                        strResult = strHead & strB & strBuff
                        intY = middleID + strB.Length
                    Loop
                    strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                Case ctlEdit.Exec_Rep.FromTop_Xmoji_chA  '先頭から置換
                    strResult = ""
                    ' Replaces the first X characters with A, e.g. "abcdef" with X=2 and A "Z"
                    ' gives "Zcdef"; a line of X characters or fewer becomes just A, and an empty
                    ' line stays empty.
                    If strObjData.Length > 0 Then
                        If intX < strObjData.Length Then
                            strResult = strA & strObjData.Substring(intX)
                        Else
                            strResult = strA
                        End If
                    End If
                    strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                Case ctlEdit.Exec_Rep.FromEnd_Xmoji_chA  '末尾から置換
                    strResult = ""
                    ' The same at the end of the line, e.g. "abcdef" with X=2 and A "Z" gives
                    ' "abcdZ"; an empty line stays empty.
                    If strObjData.Length > 0 Then
                        If intX < strObjData.Length Then
                            strResult = strObjData.Substring(0, strObjData.Length - intX) & strA
                        Else
                            strResult = strA
                        End If
                    End If
                    strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
                Case ctlEdit.Exec_Rep.FromTop_AtoB_chC, ctlEdit.Exec_Rep.FromTop_AtoB_chC_inA, _
                    ctlEdit.Exec_Rep.FromTop_AtoB_chC_inB, ctlEdit.Exec_Rep.FromTop_AtoB_chC_in, _
                    ctlEdit.Exec_Rep.FromEnd_AtoB_chC, ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inA, _
                    ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inB, ctlEdit.Exec_Rep.FromEnd_AtoB_chC_in
                    ' The markers are found as in fExecuteDel; here the span between them is
                    ' replaced by C instead of removed.
                    intY = -1
                    If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC Or gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC_inA Or _
                        gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC_inB Or gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC_in Then
                        '選択文字位置から、文字列A
                        middleID = strObjData.IndexOf(strA, enmSearchType)
                        If middleID > -1 Then
                            intY = strObjData.IndexOf(strB, middleID, enmSearchType)
                        End If

                    Else
                        '選択文字位置から
                        middleID = strObjData.LastIndexOf(strA, enmSearchType)
                        If middleID > -1 Then
                            intY = strObjData.LastIndexOf(strB, middleID, enmSearchType)
                        End If
                        blnChg = sChangeLH(middleID, strA, intY, strB)
                    End If

                    If middleID > -1 And intY > -1 Then
                        If middleID < intY Then
                            If gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC OrElse _
                                                gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromEnd_AtoB_chC Then
                                ' The plain form keeps both markers, e.g. "x[abc]y" with A "[", B
                                ' "]" and C "-" gives "x[-]y".
                                middleID = middleID + strA.Length
                                intY = intY
                            ElseIf gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC_inA OrElse _
                                    gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inA Then
                                ' _inA replaces A together with the span and keeps B, giving
                                ' "x-]y" in the same example; after a swap the two ends change
                                ' roles as in fExecuteDel.
                                If Not blnChg Then
                                    middleID = middleID
                                    intY = intY
                                Else
                                    middleID = middleID + strA.Length
                                    intY = intY + strB.Length
                                End If
                            ElseIf gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC_inB OrElse _
                                    gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inB Then
                                ' _inB keeps A and replaces B together with the span, giving
                                ' "x[-y" in the same example.
                                If Not blnChg Then
                                    middleID = middleID + strA.Length
                                    intY = intY + strB.Length
                                Else
                                    middleID = middleID
                                    intY = intY
                                End If
                            ElseIf gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromTop_AtoB_chC_in _
                            OrElse gstuScr.EDIT.intSelectExec = ctlEdit.Exec_Rep.FromEnd_AtoB_chC_in Then

                                ' _in replaces both markers and the span, giving "x-y" in the same
                                ' example.
                                middleID = middleID
                                intY = intY + strB.Length
                            End If

                            strHead = strObjData.Substring(0, middleID)
                            strBuff = strObjData.Substring(intY)
                            strShoriData = strHead & strC & strBuff
                            strResult = fAddBlank(strShoriData, intFrntBlank, intBackBlank)
                        End If
                    End If


            End Select
            Return strResult

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return strResult
        End Try

    End Function
    ''' <summary>
    ''' Inserts A into a line at the start, at the end, or at a 1-based position X counted from
    ''' either end. Blank handling works as in fExecuteDel, and the blanks are restored in every
    ''' case, including a line that no case changed.
    ''' </summary>
    Private Function fExecuteIns(ByVal strData As String) As String
        Dim strResult As String     '関数処理結果
        Dim intFrntBlank As Integer 'フィルタリング時の行以降からみる先頭空白数
        Dim intBackBlank As Integer 'フィルタリング時の行末の空白数
        Dim blnChg As Boolean       '表示位置の切替フラグ
        Dim intX As Integer         '文字数X
        Dim strA As String          '文字列A
        Dim strObjData As String    'フィルター後データ

        strResult = strData
        intFrntBlank = 0
        intBackBlank = 0
        strObjData = strData
        blnChg = False

        Try
            intX = gstuScr.EDIT.intX
            strA = gstuScr.EDIT.strA
            Dim strBuff As String   '文字列操作用文字列
            '行頭行末をチェックした場合
            If gstuScr.EDIT.blnBlank Then
                strBuff = strResult.TrimStart(New Char() {})
                intFrntBlank = strResult.Length - strBuff.Length
                strBuff = strResult.TrimEnd(New Char() {})
                intBackBlank = strResult.Length - strBuff.Length
                strObjData = strData.Trim()
            End If

            Select Case gstuScr.EDIT.intSelectExec
                ' Inserts even into an empty line, so a blank line becomes just A.
                Case ctlEdit.Exec_Ins.FromTop_A  '空行を含む先頭から
                    strResult = strA & strObjData
                Case ctlEdit.Exec_Ins.FromTop_AnotBL  '空行以外先頭から
                    ' The _AnotBL options test the untrimmed line, so a line holding only blanks
                    ' still counts as non-empty.
                    If strData.Length > 0 Then
                        strResult = strA & strObjData
                    End If
                Case ctlEdit.Exec_Ins.FromEnd_A  '空行を含む末尾から
                    strResult = strObjData & strA
                Case ctlEdit.Exec_Ins.FromEnd_AnotBL  '空行以外の末尾から
                    If strData.Length > 0 Then
                        strResult = strObjData & strA
                    End If
                Case ctlEdit.Exec_Ins.FromTop_AonX   '選択文字の前から
                    ' Inserts A so that it starts at position X, e.g. "abc" with X=2 and A "Z"
                    ' gives "aZbc"; a shorter line is padded with spaces first, e.g. X=6 gives
                    ' "abc  Z".
                    If strObjData.Length > intX - 1 Then
                        strResult = strObjData.Insert(intX - 1, strA)
                    Else
                        strResult = strObjData & Space(intX - 1 - strObjData.Length) & strA
                    End If
                Case ctlEdit.Exec_Ins.FromEnd_AonX  '選択文字の後ろから
                    ' Counts X from the end, so A goes before the last X-1 characters, e.g. "abc"
                    ' with X=1 gives "abcZ" and X=2 gives "abZc"; for a shorter line A is put in
                    ' front with padding, e.g. X=6 gives "Z  abc".
                    If strObjData.Length > intX - 1 Then
                        strResult = strObjData.Insert(strObjData.Length - intX + 1, strA)
                    Else
                        strResult = strA & Space(intX - 1 - strObjData.Length) & strObjData
                    End If
            End Select
            strResult = fAddBlank(strResult, intFrntBlank, intBackBlank)
            Return strResult

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return strResult
        End Try
    End Function
    ''' <summary>
    ''' Puts intFrntCnt spaces before strData and intBackCnt after it; blanks counted by the edit
    ''' routines come back as plain spaces, so a leading tab is restored as one space. When
    ''' blnChkDataLength is True and strData is empty, no padding is added.
    ''' </summary>
    Private Function fAddBlank(ByVal strData As String _
                             , ByVal intFrntCnt As Integer _
                             , ByVal intBackCnt As Integer _
                             , Optional ByVal blnChkDataLength As Boolean = False) As String
        Dim blnRet As Boolean = True    '戻り値
        Dim strRet As String = strData  '戻り値
        Try
            If blnChkDataLength AndAlso strData.Length = 0 Then
                '空白を挿入したい行が空行であり、かつ空行の挿入フラグが＝Falseの場合は戻り値にFalse
                blnRet = False
            End If
            If blnRet AndAlso intFrntCnt > 0 Then
                strRet = Space(intFrntCnt) + strRet
            End If
            If blnRet AndAlso intBackCnt > 0 Then
                strRet = strRet + Space(intBackCnt)
            End If
            Return strRet
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return strData
        End Try
    End Function
    ''' <summary>
    ''' Orders two positions together with their strings: when intLow is greater than intHigh both
    ''' pairs are swapped and True is returned. All four arguments are ByRef, so the caller's own
    ''' variables change.
    ''' </summary>
    Private Function sChangeLH(ByRef intLow As Integer _
                             , ByRef strLow As String _
                             , ByRef intHigh As Integer _
                             , ByRef strHigh As String) As Boolean

        If intLow > intHigh Then
            Dim intBuff As Integer = intLow
            Dim strBuff As String = strLow
            intLow = intHigh
            intHigh = intBuff
            strLow = strHigh
            strHigh = strBuff
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Warns when a pattern in txtSearchFile names an excluded extension. The extension is the text
    ''' after the last dot, upper-cased, e.g. "*.txt;*.exe" gives TXT and EXE, and a pattern without
    ''' a dot is taken whole. Returns True when no exclusions are set.
    ''' </summary>
    Private Function fCheckExtIncompatible() As Boolean
        Dim i As Integer
        Dim intWark As Integer
        Dim strWark() As String
        Dim strBase As String
        Dim strSearchExts() As String
        Try
            If IsNothing(gstrExtNon) OrElse gstrExtNon.Length = 0 Then
                '非対象拡張子が定義されていない場合は真
                Return True
            End If
            strBase = txtSearchFile.Text.Trim()
            strWark = strBase.Split(";"c)
            ReDim strSearchExts(strWark.GetUpperBound(0))
            For i = strWark.GetLowerBound(0) To strWark.GetUpperBound(0)
                intWark = strWark(i).LastIndexOf(".")
                strSearchExts(i) = strWark(i).Substring(intWark + 1)
            Next
            '大文字比較によるチェック
            For i = strSearchExts.GetLowerBound(0) To strSearchExts.GetUpperBound(0)
                ' Array.IndexOf compares exactly, so this matches only entries stored in upper
                ' case in gstrExtNon.
                If Array.IndexOf(gstrExtNon, strSearchExts(i).ToUpper) > -1 Then
                    '検索対象の拡張子がマッチする場合
                    MessageBox.Show("指定した対象ファイルの中に、処理対象外の拡張子が含まれています。", "設定矛盾", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Next i
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
#End Region

#Region " ３－３．実行対象外拡張子ファイルのチェック・実行判定 "
    ''' <summary>
    ''' Returns False when the file's extension, without its dot and upper-cased, is listed in
    ''' gstrExtNon, e.g. C:\a\b.Txt gives TXT; also returns False after an exception.
    ''' </summary>
    Private Function fCheckExt(ByVal strFilePath As String) As Boolean
        Dim strChkExt As String     'チェック対象拡張子

        Try
            If Not IsNothing(gstrExtNon) AndAlso gstrExtNon.Length > 0 Then
                strChkExt = IO.Path.GetExtension(strFilePath).TrimStart("."c).ToUpper()
                '対象外拡張子にマッチする場合は[False]を返す
                If Array.IndexOf(gstrExtNon, strChkExt) > -1 Then
                    Return False
                End If
            End If
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region

#Region " ３－５．対象行データチェック（要素検索有り） "
    ''' <summary>
    ''' Evaluates one line: each word condition gives a Boolean, fCheckJyoken combines them by the
    ''' formula, and a match is appended to the file's stuLineInfo with its line number, its text
    ''' and blnChangeTarget False. Returns False only after an exception.
    ''' </summary>
    Private Function fCheckLineData(ByVal intFileIdx As Integer _
                                  , ByVal intLineNo As Integer _
                                  , ByVal p_strLdata As String) As Boolean
        Static intInfoIdx As Integer  '行情報格納位置
        Dim blnWords() As Boolean     '要素判定結果（要素分の格納を要するため、配列）
        Dim intWork As Integer        '要素判定用ワーク
        Try
            ReDim blnWords(gstuScr.FIND.aryFindWords.Count - 1)

            'Step1:要素判定
            For intWork = 0 To gstuScr.FIND.aryFindWords.Count - 1
                '判別結果を取得
                blnWords(intWork) = fCheckWord(p_strLdata _
                                               , gstuScr.FIND.aryFindWords.Item(intWork).ToString _
                                               , gstuScr.FIND.aryFindJyokens.Item(intWork).ToString)
            Next

            'Step2:検索式の検索
            If fCheckJyoken(blnWords) Then
                'Step3:格納
                '           行情報（抽出データ＋判定結果）
                If IsNothing(gstuFileInfo(intFileIdx).stuLineInfo) OrElse _
                    gstuFileInfo(intFileIdx).stuLineInfo.Length = 0 Then
                    intInfoIdx = 0
                Else
                    intInfoIdx = intInfoIdx + 1
                End If
                ' ReDim Preserve grows the hit list by one each time, so hits stay in ascending
                ' line order, which fCheckEditTarget and sCheckAddLineIdx rely on.
                ReDim Preserve gstuFileInfo(intFileIdx).stuLineInfo(intInfoIdx)
                With gstuFileInfo(intFileIdx)
                    .stuLineInfo(intInfoIdx).intLineNo = intLineNo
                    .stuLineInfo(intInfoIdx).strLineData = p_strLdata
                    .stuLineInfo(intInfoIdx).blnChangeTarget = False
                    '該当行数カウントアップ
                    .intFindLineCnt = .intFindLineCnt + 1
                End With
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
#End Region

#Region " ３－６．要素検索除外条件チェック "
    '   要素検索除外条件チェック
    '       戻り値  :判定結果（True/False)
    Private Function fCheckWord(ByVal p_strLdata As String _
                              , ByVal p_strWord As String _
                              , ByVal p_strJyoken As String) As Boolean
        ' Without case sensitivity both sides are upper-cased, and with blank-ignore both are
        ' trimmed. Conditions are compared with the exact GC_strJyoken_ texts, and an unknown condition
        ' gives False.
        Dim blnBuf As Boolean   '判定結果
        Dim wordLen As Integer  '文字列のLen
        Try
            '   大文字と小文字を区別
            If Not gstuScr.FIND.blnCase Then
                '大文字と小文字を無視（比較時は両方を大文字に変換）
                p_strLdata = p_strLdata.ToUpper()
                p_strWord = p_strWord.ToUpper()
            End If
            '   行頭と行末の空白
            If gstuScr.FIND.blnBlank Then
                '   行頭と行末の空白を無視
                p_strLdata = p_strLdata.Trim()
                p_strWord = p_strWord.Trim()
            End If

            '要素の字配列長
            wordLen = p_strWord.Length

            blnBuf = False

            Select Case p_strJyoken
                Case GC_strJyoken_Include   'i = 1:含む 
                    ' Contains compares ordinally, and an empty word is contained in every line,
                    ' so a word that is empty after trimming makes the include condition true and
                    ' the not-include condition false for each line.
                    blnBuf = p_strLdata.Contains(p_strWord)
                Case GC_strJyoken_NotInclude   'i = 2:含まない
                    blnBuf = Not p_strLdata.Contains(p_strWord)
                Case GC_strJyoken_Start 'i = 3:始まる
                    blnBuf = p_strLdata.StartsWith(p_strWord)
                Case GC_strJyoken_NotStart 'i = 4:始まらない
                    blnBuf = Not p_strLdata.StartsWith(p_strWord)
                Case GC_strJyoken_End 'i = 5:終わる
                    blnBuf = p_strLdata.EndsWith(p_strWord)
                Case GC_strJyoken_NotEnd 'i = 6:終わらない
                    blnBuf = Not p_strLdata.EndsWith(p_strWord)
                Case GC_strJyoken_WildCard   'i = 7:ワイルドカード
                    ' Like uses VB wildcards (* ? # and [ ] lists); since the word is upper-cased
                    ' along with the line when case is ignored, a list such as [a-c] becomes [A-C]
                    ' and still matches.
                    blnBuf = p_strLdata Like p_strWord
            End Select

            Return blnBuf
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
#End Region
#Region " ３－７．検索式実行 "
    'Step2:検索式の検索
    '       戻り値  :判定結果（True/False)
    Private Function fCheckJyoken(ByVal blnRetFlg() As Boolean) As Boolean
        ' Turns the formula into a single True or False: word results are put in for the words,
        ' bracket groups are folded innermost first, and what remains is folded from the left
        ' three tokens at a time, with no precedence between And and Or.
        Dim intI As Integer         'ループカウント用
        Dim intF As Integer         '文字列配列カウント用
        Dim intLCnt As Integer      '括弧判定用カウント
        Dim intRCnt As Integer      '括弧判定用カウント
        Dim strRes As String = ""   '演算結果
        Dim strWork As String       '括弧内で配列化するためのデータ保持用
        Dim strWorkAry() As String  '括弧内を判定するための配列
        Dim strData1 As String      '作業用格納データ

        Try
            '1.検索式の初期化
            strData1 = gstuScr.FIND.strFormula

            'データ置換ループ
            For intI = 0 To gstuScr.FIND.aryFindWords.Count - 1
                ' gfReplace is given each word index with its result text True or False; the
                ' parsing below splits on single spaces and expects only those texts, connector
                ' words and brackets to remain.
                strData1 = gfReplace(strData1 _
                                    , gstuScr.FIND.aryFindWords _
                                    , gstuScr.FIND.aryFindJyokens _
                                    , intI _
                                    , blnRetFlg(intI).ToString _
                                    , False)
            Next intI

            strData1 = strData1.Trim()
            '括弧判定
            intF = 0
            ' Scanning from the left, the first ")" met closes the most recent "(", so the first
            ' pair found is an innermost group.
            intLCnt = -1
            intRCnt = -1
            Do
                If strData1.Substring(intF, 1) = "(" Then
                    intLCnt = intF
                End If
                If strData1.Substring(intF, 1) = ")" Then
                    intRCnt = intF
                End If

                If intLCnt > -1 And intRCnt > -1 Then
                    strWork = strData1.Substring(intLCnt + 1, intRCnt - intLCnt - 1).Trim()
                    ' A group containing a space holds at least one triple and goes to fCal; a
                    ' group without one is a single value and only its brackets are dropped, e.g.
                    ' "(True)" becomes "True".
                    If strWork.IndexOf(Space(1)) > -1 Then
                        strWorkAry = strWork.Split(Space(1))
                        strRes = fCal(strWorkAry)
                        ' A longer group keeps its brackets around the result and the rest, so the
                        ' rescan folds it three tokens at a time, as below.
                        If strWorkAry.Length > 3 Then strRes = "(" & strRes & Space(1) & String.Join(Space(1), strWorkAry, 3, strWorkAry.Length - 3) & ")"
                    Else
                        strRes = strWork
                    End If
                    ' The group is replaced by its result and the scan restarts from the start
                    ' because positions have shifted; e.g. "(True And (False Or True))" becomes
                    ' "(True And True )" and then "True".
                    strData1 = strData1.Substring(0, intLCnt) & strRes & Space(1) & strData1.Substring(intRCnt + 1).Trim()
                    intLCnt = -1
                    intRCnt = -1
                    intF = -1
                End If
                intF = intF + 1
            Loop Until strData1.Length <= intF
            strWorkAry = Nothing

            strData1 = strData1.Trim()

            '括弧判定がない場合の処理＆三項目に満たない場合
            If strData1.IndexOf(Space(1)) > -1 Then
                ' Folds from the left, e.g. "True Or False And False" gives fCal(True Or False) =
                ' True, then "True And False" gives False.
                Do
                    strWorkAry = strData1.Split(Space(1))
                    strRes = fCal(strWorkAry)
                    If strWorkAry.Length > 3 Then
                        strData1 = ""
                        For intF = 3 To strWorkAry.GetUpperBound(0)
                            strData1 = strData1 & Space(1) & _
                                        strWorkAry(intF)
                        Next intF
                        strData1 = strRes & Space(1) & strData1.Trim()
                    End If
                    strData1 = strData1.Trim()
                Loop Until strWorkAry.Length <= 3
            Else
                ' A formula that reduced to one token is already the result.
                strRes = strData1
            End If

            ' CBool reads the True or False text; any other text throws and the catch returns
            ' False.
            Return CBool(strRes)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Evaluates one triple such as "True And False"; only an exact match with mstrAnd gives And,
    ''' and any other middle word, including a connector in the other language, is evaluated as Or.
    ''' </summary>
    Private Function fCal(ByVal strData() As String) As String
        '検索式の実行をする関数です。
        '	'注意事項
        'strDataの必要要素数は３つです。
        '	引数：strData()）
        '		第1要素－条件１
        '		第2要素―接続詞
        '		第3要素－条件２
        '	戻り値：処理結果
        Dim blnData1 As Boolean     '作業用データ(1)
        Dim blnData2 As Boolean     '作業用データ(2)
        Dim blnResult As Boolean    '判定結果
        Dim strResult As String     '結果をStringに変換して格納
        Try

            ' CBool accepts the True and False texts produced by the replacement step and by
            ' earlier fCal calls; another text throws, and the catch returns "False".
            blnData1 = CBool(strData(0))
            blnData2 = CBool(strData(2))
            If strData(1) = mstrAnd Then
                blnResult = blnData1 And blnData2
            Else
                blnResult = blnData1 Or blnData2
            End If

            If blnResult Then
                strResult = "True"
            Else
                strResult = "False"
            End If
            Return strResult

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return "False"
        End Try

    End Function
#End Region

#Region " ３－２．ウェイト画面関連処理 "
    ''' <summary>
    ''' Updates the progress window and shows it if hidden. fExecuteFunction first passes 0 with the
    ''' range 0 to the file count, then only the new value i+1 as file i starts, so the bar reaches
    ''' its maximum at the last file.
    ''' </summary>
    Private Sub sSetWaitView(ByVal intVal As Integer, _
                    Optional ByVal intMinVal As Integer = -1, _
                    Optional ByVal intMaxVal As Integer = -1, _
                    Optional ByVal strText1 As String = "", _
                    Optional ByVal strText2 As String = "")
        Try
            With frmWait
                With .pbExcute
                    ' Value is set before Minimum and Maximum, so each call's value must fit the
                    ' range already in place; the first call passes 0, which fits a range starting
                    ' at 0.
                    .Value = intVal
                    If intMinVal > -1 Then .Minimum = intMinVal
                    If intMaxVal > -1 Then .Maximum = intMaxVal
                End With
                If strText1.Length > 0 Then .lblText1.Text = strText1
                If strText2.Length > 0 Then .lblText2.Text = strText2

                If Not .Visible Then .Show()
                .Refresh()
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " 文字コード判定関連 "
    '   コードの判定
    Private Function fGetEncoding(ByVal strFilePath As String) As System.Text.Encoding
        'ファイルエンコーディングを取得
        Dim objStr As New IO.FileStream(strFilePath, IO.FileMode.Open, IO.FileAccess.Read)
        ' The whole file is read into memory for the guess; an empty file, or a guess that comes
        ' back Nothing, gives Encoding.Default.
        Dim bytesTmp As Byte() = New Byte(objStr.Length - 1) {}
        Dim encMain As System.Text.Encoding = System.Text.Encoding.Default
        '文字コードを取得
        If 0 < bytesTmp.Length Then
            objStr.Read(bytesTmp, 0, bytesTmp.Length)
            encMain = fGetCode(bytesTmp)
            If encMain Is Nothing Then
                encMain = System.Text.Encoding.Default
            End If
        End If
        objStr.Close()
        Return encMain
    End Function

    '   バイトデータから文字コードを判定（判定できない場合は Nothing）
    Private Function fGetCode(ByVal bytFileVal As Byte()) As System.Text.Encoding
        ' Guesses the encoding from byte statistics: a binary or UTF-16 test first, then escape
        ' sequences, then counts of byte groups valid as Shift_JIS, EUC-JP and UTF-8, returning
        ' the encoding with the strictly largest count, or Nothing.
        Dim intBinCnt As Integer        'バイナリ判定用カウント
        Dim bytCode1 As Byte            '判定対象バイト（１バイト目）
        Dim bytCode2 As Byte            '判定対象バイト（２バイト目）
        Dim intLoop As Integer          'ループカウント
        Dim intEuc As Integer           'EUC-JP 判定用カウント
        Dim intLen As Integer = bytFileVal.Length   'データ長
        intBinCnt = 0
        Dim intSjis As Integer          'Shift_JIS 判定用カウント
        Dim intUni As Integer = 0       'Unicode 判定用カウント
        intSjis = 0
        intEuc = 0
        Dim intUtf8 As Integer = 0      'UTF-8 判定用カウント

        Try
            'バイナリ・Unicode 判定
            For intLoop = 0 To intLen - 1
                    ' Any byte in this set counts as binary; a zero byte that follows a byte of
                    ' &H7F or less, and is neither the first nor the last byte, also counts toward
                    ' UTF-16. E.g. 41 00 42 00 has such a zero at the second byte, so
                    ' Encoding.Unicode is returned.
                    If bytFileVal(intLoop) <= &H6 OrElse bytFileVal(intLoop) = &H7F OrElse bytFileVal(intLoop) = &HFF Then
                        intBinCnt = intBinCnt + 1
                        If intLen - 1 > intLoop AndAlso bytFileVal(intLoop) = 0 AndAlso _
                            intLoop > 0 AndAlso bytFileVal(intLoop - 1) <= &H7F Then
                            intUni = intUni + 1
                        End If
                End If
            Next intLoop
            ' With binary bytes but no UTF-16 pattern, Nothing is returned and fGetEncoding falls
            ' back to the default encoding.
            If intBinCnt > 0 Then
                If intUni > 0 Then
                    Return System.Text.Encoding.Unicode
                End If
                Return Nothing
            End If

            'JIS（ISO-2022-JP）判定
            For intLoop = 0 To intLen - 2
                bytCode1 = bytFileVal(intLoop)
                bytCode2 = bytFileVal(intLoop + 1)
                ' Returns on the first &H1B byte followed by one of the listed continuations; a
                ' following byte of &H80 or more returns ASCII.
                If bytCode1 = &H1B Then
                    If bytCode2 >= &H80 Then
                        Return System.Text.Encoding.ASCII
                    ElseIf intLen - 2 > intLoop Then
                        If bytCode2 = &H24 AndAlso _
                            (bytFileVal(intLoop + 2) = &H40 OrElse bytFileVal(intLoop + 2) = &H42) Then
                            Return System.Text.Encoding.GetEncoding(50220)
                        ElseIf bytCode2 = &H28 AndAlso _
                            (bytFileVal(intLoop + 2) = &H42 OrElse bytFileVal(intLoop + 2) = &H4A OrElse bytFileVal(intLoop + 2) = &H49) Then
                            Return System.Text.Encoding.GetEncoding(50220)
                        End If
                    ElseIf intLen - 5 > intLoop AndAlso bytCode2 = &H26 AndAlso _
                        bytFileVal(intLoop + 2) = &H40 AndAlso bytFileVal(intLoop + 3) = &H1B AndAlso _
                        bytFileVal(intLoop + 4) = &H24 AndAlso bytFileVal(intLoop + 5) = &H42 Then
                        Return System.Text.Encoding.GetEncoding(50220)
                    ElseIf intLen - 3 > intLoop AndAlso bytCode2 = &H24 AndAlso _
                        bytFileVal(intLoop + 2) = &H28 AndAlso bytFileVal(intLoop + 3) = &H44 Then
                        Return System.Text.Encoding.GetEncoding(50220)
                    End If
                End If
            Next intLoop

            'Shift_JIS 判定
            For intLoop = 0 To intLen - 2
                bytCode1 = bytFileVal(intLoop)
                bytCode2 = bytFileVal(intLoop + 1)
                If (bytCode1 >= &H81 AndAlso bytCode1 <= &H9F OrElse bytCode1 >= &HE0 AndAlso bytCode1 <= &HFC) AndAlso _
                    (bytCode2 >= &H40 AndAlso bytCode2 <= &H7E OrElse bytCode2 >= &H80 AndAlso bytCode2 <= &HFC) Then
                    ' A matching pair adds 2 and the loop skips its second byte, so pairs never
                    ' overlap; the EUC-JP and UTF-8 scans below step the same way over 2 or 3
                    ' bytes.
                    intSjis = intSjis + 2
                    intLoop = intLoop + 1
                End If
            Next intLoop

            'EUC-JP 判定
            For intLoop = 0 To intLen - 2
                bytCode1 = bytFileVal(intLoop)
                bytCode2 = bytFileVal(intLoop + 1)
                If bytCode1 >= &HA1 AndAlso bytCode1 <= &HFE AndAlso bytCode2 >= &HA1 AndAlso bytCode2 <= &HFE OrElse _
                    bytCode1 = &H8E AndAlso bytCode2 >= &HA1 AndAlso bytCode2 <= &HDF Then
                    intEuc = intEuc + 2
                    intLoop = intLoop + 1
                ElseIf intLen - 2 > intLoop AndAlso bytCode1 = &H8F AndAlso _
                    bytCode2 >= &HA1 AndAlso bytCode2 <= &HFE AndAlso _
                    bytFileVal(intLoop + 2) >= &HA1 AndAlso bytFileVal(intLoop + 2) <= &HFE Then
                    intEuc = intEuc + 3
                    intLoop = intLoop + 2
                End If
            Next intLoop

            'UTF-8 判定
            For intLoop = 0 To intLen - 2
                bytCode1 = bytFileVal(intLoop)
                bytCode2 = bytFileVal(intLoop + 1)
                If bytCode1 >= &HC0 AndAlso bytCode1 <= &HDF AndAlso bytCode2 >= &H80 AndAlso bytCode2 <= &HBF Then
                    intUtf8 = intUtf8 + 2
                    intLoop = intLoop + 1
                ElseIf intLen - 2 > intLoop AndAlso bytCode1 >= &HE0 AndAlso bytCode1 <= &HEF AndAlso _
                    bytCode2 >= &H80 AndAlso bytCode2 <= &HBF AndAlso _
                    bytFileVal(intLoop + 2) >= &H80 AndAlso bytFileVal(intLoop + 2) <= &HBF Then
                    intUtf8 = intUtf8 + 3
                    intLoop = intLoop + 2
                End If
            Next intLoop

            '最も多く該当した文字コードを採用
            If intEuc > intSjis AndAlso intEuc > intUtf8 Then
                ' Ties are not broken: when the two largest counts are equal none of these
                ' returns, and Nothing is returned. E.g. the bytes E3 81 82 count 2 for Shift_JIS,
                ' 0 for EUC-JP and 3 for UTF-8, so UTF-8 is chosen.
                Return System.Text.Encoding.GetEncoding(51932)
            End If
            If intSjis > intEuc AndAlso intSjis > intUtf8 Then
                Return System.Text.Encoding.GetEncoding(932)
            End If
            If intUtf8 > intEuc AndAlso intUtf8 > intSjis Then
                Return System.Text.Encoding.UTF8
            End If
            Return Nothing

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    '   画面表示処理内の共通項目処理
    Private Sub sSetSettingVal_Area()
        Dim strOptArea As String = ""
        txtSearchFile.Text = gstuScr.AREA.strSearchFile
        txtSearchFolder.Text = gstuScr.AREA.strSearchFolder
        ' The sub-folder note is shown only once a folder is set; with no folder the note box is
        ' cleared.
        If gstuScr.AREA.strSearchFolder.Length > 0 Then
            If gstuScr.AREA.blnSubFolder Then
                strOptArea = "サブフォルダのファイルも処理の対象に含まれます。"
            Else
                strOptArea = "フォルダ内のファイルのみが対象となります。"
            End If
        End If
        txtOptArea.Text = strOptArea
    End Sub

    ''' <summary>
    ''' Copies the formula into txtFormula and builds the option sentence by replacing the two
    ''' placeholder marks with the wording for the case and blank options; with no formula the
    ''' option box is cleared.
    ''' </summary>
    Private Sub sSetSettingVal_Find()
        Dim strOptFind As String = ""
        txtFormula.Text = gstuScr.FIND.strFormula
        If gstuScr.FIND.strFormula.Length > 0 Then

            '検索オプション
            strOptFind = "大文字と小文字を区別●行頭と行末の空白を無視■検索します。"
            If Not gstuScr.FIND.blnCase And Not gstuScr.FIND.blnBlank Then
                strOptFind = strOptFind.Replace("●", "せず、").Replace("■", "せずに")
            ElseIf Not gstuScr.FIND.blnCase And gstuScr.FIND.blnBlank Then
                strOptFind = strOptFind.Replace("●", "せず、").Replace("■", "して")
            ElseIf gstuScr.FIND.blnCase And Not gstuScr.FIND.blnBlank Then
                strOptFind = strOptFind.Replace("●", "し、").Replace("■", "せずに")
            ElseIf gstuScr.FIND.blnCase And gstuScr.FIND.blnBlank Then
                strOptFind = strOptFind.Replace("●", "し、").Replace("■", "して")
            End If
        End If
        txtOptFind.Text = strOptFind
    End Sub

    ''' <summary>
    ''' Builds the edit summary boxes and the save example from gstuScr.EDIT; since fInputCheck
    ''' treats an empty target, process or save box as unset, these texts also decide whether an
    ''' edit run may start.
    ''' </summary>
    Private Sub sSetSettingVal_Edit()
        Dim enmKbn As ctlEdit.ExecKbn       '編集処理区分
        Dim intIdx As Integer       '編集区分下位選択index
        Dim strX As String          '文字列数値
        Dim strY As String          '文字列数値
        Dim strA As String          '検索文字列１
        Dim strB As String          '検索文字列２
        Dim strC As String          '置換文字列
        Dim strLoc As String        '表示文字列（削除時の表示位置）
        Dim strTarget1 As String    '表示文字列（処理対象）
        Dim strExec1 As String      '表示文字列（処理内容１）
        Dim strOpt As String        '表示文字列（オプション）
        Dim strSave As String       '表示文字列（保存設定１：設定）
        Dim strExample As String    '表示文字列（保存設定２：例）

        Try
            ' StrConv with Wide turns the digits into full-width characters for the Japanese
            ' sentences, e.g. 12 becomes １２.
            strX = StrConv(gstuScr.EDIT.intX.ToString(), VbStrConv.Wide, 0)
            strY = StrConv(gstuScr.EDIT.intY.ToString(), VbStrConv.Wide, 0)
            strA = "文字「" & gstuScr.EDIT.strA & "」"
            strB = "文字「" & gstuScr.EDIT.strB & "」"
            strC = "文字「" & gstuScr.EDIT.strC & "」"
            '「編集処理対象」項目
            strTarget1 = ""
            If gstuScr.EDIT.enmTarget = ctlEdit.ExecTarget.TargetAllR Then
                strTarget1 = "すべての行に対して、以下の処理を行います。"
            ElseIf gstuScr.EDIT.enmTarget = ctlEdit.ExecTarget.TargetFind Then
                strTarget1 = "検索処理で該当した行に対して、以下の処理を行います。"
            ElseIf gstuScr.EDIT.enmTarget = ctlEdit.ExecTarget.TargetElse Then
                strTarget1 = "検索処理で該当しなかった行に対して、以下の処理を行います。"
            End If
            txtTarget.Text = strTarget1
            enmKbn = gstuScr.EDIT.enmExecKbn
            intIdx = gstuScr.EDIT.intSelectExec
            '「編集処理内容」項目
            strLoc = ""
            ' strLoc tells whether the chosen option works from the start or the end of the line;
            ' any option not in a start list counts as end.
            If enmKbn = ctlEdit.ExecKbn.Del Then
                '処理区分＝削除の場合
                Select Case intIdx
                    Case ctlEdit.Exec_Del.FromTop_Xmoji, ctlEdit.Exec_Del.FromTop_aftA, _
                        ctlEdit.Exec_Del.FromTop_aftA_in, ctlEdit.Exec_Del.FromTop_befA, _
                        ctlEdit.Exec_Del.FromTop_befA_in, ctlEdit.Exec_Del.FromTop_AtoB, _
                        ctlEdit.Exec_Del.FromTop_AtoB_inA, ctlEdit.Exec_Del.FromTop_AtoB_inB, _
                        ctlEdit.Exec_Del.FromTop_AtoB_in
                        strLoc = "先頭"
                    Case Else
                        strLoc = "末尾"
                End Select
            ElseIf enmKbn = ctlEdit.ExecKbn.Rep Then
                '処理区分＝置換の場合
                Select Case intIdx
                    Case ctlEdit.Exec_Rep.FromTop_Xmoji_chA, ctlEdit.Exec_Rep.FromTop_AtoB_chC, _
                        ctlEdit.Exec_Rep.FromTop_AtoB_chC_inA, ctlEdit.Exec_Rep.FromTop_AtoB_chC_inB, _
                        ctlEdit.Exec_Rep.FromTop_AtoB_chC_in
                        strLoc = "先頭"
                    Case Else
                        strLoc = "末尾"
                End Select
            ElseIf enmKbn = ctlEdit.ExecKbn.Ins Then
                '処理区分＝挿入の場合
                Select Case intIdx
                    Case ctlEdit.Exec_Ins.FromTop_A, ctlEdit.Exec_Ins.FromTop_AnotBL, _
                        ctlEdit.Exec_Ins.FromTop_AonX
                        strLoc = "先頭"
                    Case Else
                        strLoc = "末尾"
                End Select
            End If
            strExec1 = ""
            If enmKbn = ctlEdit.ExecKbn.Del Then
                ' 削除処理の場合
                Select Case intIdx
                    Case ctlEdit.Exec_Del.TargetRow  '全部削除
                        strExec1 = "対象行をすべて削除します。"
                    Case ctlEdit.Exec_Del.XtoY  '選択位置から
                        strExec1 = strX & "文字目から" & strY & "文字削除します。"
                    Case ctlEdit.Exec_Del.FromTop_Xmoji, ctlEdit.Exec_Del.FromEnd_Xmoji  '先頭から
                        strExec1 = strLoc & "から" & strX & "文字削除します。"
                    Case ctlEdit.Exec_Del.FromTop_aftA, ctlEdit.Exec_Del.FromTop_aftA_in, _
                        ctlEdit.Exec_Del.FromEnd_aftA, ctlEdit.Exec_Del.FromEnd_aftA_in '選択文字位置から
                        strExec1 = strLoc & "から検索し、" & strA & "以降を削除します。"
                        If intIdx = ctlEdit.Exec_Del.FromTop_aftA OrElse intIdx = ctlEdit.Exec_Del.FromEnd_aftA Then
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "は削除対象外）"
                        Else
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "は削除対象）"
                        End If
                    Case ctlEdit.Exec_Del.FromTop_befA, ctlEdit.Exec_Del.FromTop_befA_in, _
                        ctlEdit.Exec_Del.FromEnd_befA, ctlEdit.Exec_Del.FromEnd_befA_in '選択文字位置から
                        strExec1 = strLoc & "から検索し、" & strA & "以前を削除します。"
                        If intIdx = ctlEdit.Exec_Del.FromTop_befA OrElse intIdx = ctlEdit.Exec_Del.FromEnd_befA Then
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "は削除対象外）"
                        Else
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "は削除対象）"
                        End If
                    Case ctlEdit.Exec_Del.FromTop_AtoB, ctlEdit.Exec_Del.FromTop_AtoB_inA, _
                        ctlEdit.Exec_Del.FromTop_AtoB_inB, ctlEdit.Exec_Del.FromTop_AtoB_in, _
                        ctlEdit.Exec_Del.FromEnd_AtoB, ctlEdit.Exec_Del.FromEnd_AtoB_inA, _
                        ctlEdit.Exec_Del.FromEnd_AtoB_inB, ctlEdit.Exec_Del.FromEnd_AtoB_in
                        strExec1 = strLoc & "から検索し、" & strA & "から" & strB & "までを削除します。"
                        If intIdx = ctlEdit.Exec_Del.FromTop_AtoB OrElse intIdx = ctlEdit.Exec_Del.FromEnd_AtoB Then
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "，" & strB & "は削除対象外）"
                        ElseIf intIdx = ctlEdit.Exec_Del.FromTop_AtoB_inA OrElse intIdx = ctlEdit.Exec_Del.FromEnd_AtoB_inA Then
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "のみ削除対象）"
                        ElseIf intIdx = ctlEdit.Exec_Del.FromTop_AtoB_inB OrElse intIdx = ctlEdit.Exec_Del.FromEnd_AtoB_inB Then
                            strExec1 = strExec1 & vbCrLf & "（" & strB & "のみ削除対象）"
                        Else
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "，" & strB & "は削除対象）"
                        End If
                End Select
            ElseIf enmKbn = ctlEdit.ExecKbn.Rep Then
                '置換処理の場合
                Select Case intIdx
                    Case ctlEdit.Exec_Rep.AtoB  '全部置換
                        strExec1 = strA & "を" & strB & "に置換します。"
                    Case ctlEdit.Exec_Rep.FromTop_Xmoji_chA, ctlEdit.Exec_Rep.FromEnd_Xmoji_chA  '先頭・末尾から置換
                        strExec1 = strLoc & "から" & strX & "文字分を" & strA & "で置換します。"
                    Case ctlEdit.Exec_Rep.FromTop_AtoB_chC, ctlEdit.Exec_Rep.FromTop_AtoB_chC_inA, _
                        ctlEdit.Exec_Rep.FromTop_AtoB_chC_inB, ctlEdit.Exec_Rep.FromTop_AtoB_chC_in, _
                        ctlEdit.Exec_Rep.FromEnd_AtoB_chC, ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inA, _
                        ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inB, ctlEdit.Exec_Rep.FromEnd_AtoB_chC_in  '選択文字位置から
                        strExec1 = strLoc & "から検索し、" & strA & "から" & strB & "までを" & strC & "に置換します。"
                        If intIdx = ctlEdit.Exec_Rep.FromTop_AtoB_chC OrElse intIdx = ctlEdit.Exec_Rep.FromEnd_AtoB_chC Then
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "，" & strB & "は置換対象外）"
                        ElseIf intIdx = ctlEdit.Exec_Rep.FromTop_AtoB_chC_inA OrElse intIdx = ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inA Then
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "は置換対象）"
                        ElseIf intIdx = ctlEdit.Exec_Rep.FromTop_AtoB_chC_inB OrElse intIdx = ctlEdit.Exec_Rep.FromEnd_AtoB_chC_inB Then
                            strExec1 = strExec1 & vbCrLf & "（" & strB & "は置換対象）"
                        Else
                            strExec1 = strExec1 & vbCrLf & "（" & strA & "，" & strB & "は置換対象）"
                        End If
                End Select
            ElseIf enmKbn = ctlEdit.ExecKbn.Ins Then
                '挿入処理の場合
                Select Case intIdx
                    Case ctlEdit.Exec_Ins.FromTop_A, ctlEdit.Exec_Ins.FromTop_AnotBL, _
                        ctlEdit.Exec_Ins.FromEnd_A, ctlEdit.Exec_Ins.FromEnd_AnotBL   '先頭・末尾
                        strExec1 = strLoc & "に" & strA & "を挿入します。"
                        If intIdx = ctlEdit.Exec_Ins.FromTop_A OrElse intIdx = ctlEdit.Exec_Ins.FromEnd_A Then
                            strExec1 = strExec1 & "（空行を含む）"
                        Else
                            strExec1 = strExec1 & "（空行以外）"
                        End If
                    Case ctlEdit.Exec_Ins.FromTop_AonX, ctlEdit.Exec_Ins.FromEnd_AonX  '選択文字位置から
                        strExec1 = strLoc & "から" & strX & "文字目に" & strA & "を挿入します。"
                End Select
            End If
            txtExec.Text = strExec1
            '「オプション」項目
            strOpt = ""
            ' The option sentence is shown only when a target, an edit kind and a sub-option are
            ' all chosen.
            If gstuScr.EDIT.enmTarget <> ctlEdit.ExecTarget.TargetNone AndAlso _
                gstuScr.EDIT.enmExecKbn <> ctlEdit.ExecKbn.None AndAlso _
                gstuScr.EDIT.intSelectExec > -1 Then
                '終了項目を選択候補にしていない場合
                strOpt = "大文字と小文字を区別●行頭と行末の空白を無視■処理します。"
                If Not gstuScr.EDIT.blnCase And Not gstuScr.EDIT.blnBlank Then
                    strOpt = strOpt.Replace("●", "せず、").Replace("■", "せずに")
                ElseIf Not gstuScr.EDIT.blnCase And gstuScr.EDIT.blnBlank Then
                    strOpt = strOpt.Replace("●", "せず、").Replace("■", "して")
                ElseIf gstuScr.EDIT.blnCase And Not gstuScr.EDIT.blnBlank Then
                    strOpt = strOpt.Replace("●", "し、").Replace("■", "せずに")
                ElseIf gstuScr.EDIT.blnCase And gstuScr.EDIT.blnBlank Then
                    strOpt = strOpt.Replace("●", "し、").Replace("■", "して")
                End If
            End If
            txtOptEdit.Text = strOpt
            '「保存設定」項目
            strSave = ""
            strExample = ""
            '別フォルダを作成して保存する場合
            Dim strTmp As String = ""
            If gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveDir Then
                ' With no search folder the routine returns here, before txtSaveSet and txtExample
                ' are written, so both keep their previous text.
                If txtSearchFolder.TextLength = 0 Then
                    '対象フォルダが選択されていない場合以降の処理を行わない
                    Exit Sub
                End If
                '処理前フォルダの[末尾フォルダから]の\を除く
                strTmp = txtSearchFolder.Text.TrimEnd(IO.Path.DirectorySeparatorChar)
                '処理前フォルダの[末尾フォルダ]のみを取り出す
                strTmp = IO.Path.DirectorySeparatorChar & strTmp.Substring(strTmp.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1).TrimEnd(IO.Path.VolumeSeparatorChar)
                strSave = "対象フォルダのフォルダ構成のまま、指定したパスにフォルダを作成し、編集済みファイルを格納します。"
                ' strTmp keeps its leading separator, e.g. "\src" for C:\data\src and "\C" for C:\,
                ' so the example reads like the path fGetWriteFilePath builds.
                strExample = "処理前：　[編集元ファイル]＝" & txtSearchFolder.Text & "\test.txt" & vbCrLf & vbCrLf & _
                             "処理後：　[編集元ファイル]＝" & txtSearchFolder.Text & "\test.txt" & vbCrLf & _
                             "　　　　　[編集済ファイル]＝" & gstuScr.EDIT.strSaveDir & strTmp & "\test.txt"
            ElseIf gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveExtEdit Then
                '拡張子を変更して保存する場合
                strSave = "編集元ファイルは拡張子を変更し、編集済みファイルを編集元ファイル名で作成します。"
                ' This mode renames the source to the configured extension and writes the edits
                ' under the old name, as fGetWriteFilePath does, and the example shows exactly
                ' that.
                strExample = "処理前：　[編集元ファイル]＝test.txt" & vbCrLf & vbCrLf & _
                             "処理後：　[編集元ファイル]＝test." & gstuScr.EDIT.strSaveExt & vbCrLf & _
                             "　　　　　[編集済ファイル]＝test.txt"
            ElseIf gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveExtMake Then
                '拡張子を指定して保存する場合
                strSave = "編集済みファイル名を指定した拡張子で作成します。"
                strExample = "処理前：　[編集元ファイル]＝test.txt" & vbCrLf & vbCrLf & _
                             "処理後：　[編集元ファイル]＝test.txt" & vbCrLf & _
                             "　　　　　[編集済ファイル]＝test." & gstuScr.EDIT.strSaveExt
            ElseIf gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveOver Then
                '直接処理をする場合（元に戻せない）
                strSave = "対象ファイルをそのまま編集します。（元に戻せません）"
                strExample = "処理前：　[編集元ファイル]＝test.txt" & vbCrLf & vbCrLf & _
                             "処理後：　[編集元ファイル]＝なし" & vbCrLf & _
                             "　　　　　[編集済ファイル]＝test.txt"
            End If
            txtSaveSet.Text = strSave
            txtExample.Text = strExample

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
