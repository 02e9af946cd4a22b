' Shows the search hits held in the shared gstuFileInfo array as one grid row per matching line,
' with summary counts placed in menu captions. Load fills the grid and stores each row's file
' index and line index in two extra columns. mnExecEdit_Click reads those indexes back to flag the
' chosen lines and files in the shared array, then closes the form. Other commands copy the grid
' as tab-separated text, export file lists filtered by extension status, or open a hit in the
' external editor through gsEditorExecute.
Imports System.IO

Public Class frmResult

    ''' <summary>
    ''' Column positions in the grid. Fidx and Lidx hold indexes into gstuFileInfo and its
    ''' stuLineInfo, so a grid row can be mapped back to the shared data without searching by name.
    ''' </summary>
    Private Enum colIdx As Integer
        Sel = 0
        Fnm = 1
        Lno = 2
        Dat = 3
        Dir = 4
        Fidx = 5
        Lidx = 6
    End Enum

    ''' <summary>
    ''' Counts the rows first so that every cell can then be written by row index, fills the grid
    ''' while it is hidden, builds the count captions, then sets column styles and widths.
    ''' </summary>
    Private Sub frmResult_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim updCnt As Integer
        Dim detCnt As Integer
        Dim intColWidth() As Integer
        Dim strTmp As String

        Try
            lblFile.Text = gstuScr.AREA.strSearchFile
            lblFolder.Text = gstuScr.AREA.strSearchFolder
            lblJoken.Text = gstuScr.FIND.strFormula

            detCnt = 0
            ' The total row count is the sum of the per-file hit counts. For example, files with
            ' 3, 0 and 2 hits give 5 rows. The fill loop writes one row per stuLineInfo entry, so
            ' it relies on intFindLineCnt matching that array's length for each file.
            For i = gstuFileInfo.GetLowerBound(0) To gstuFileInfo.GetUpperBound(0)
                detCnt += gstuFileInfo(i).intFindLineCnt
            Next

            'DataGridView生成
            dgvResult.Visible = False
            dgvResult.RowCount = detCnt
            updCnt = 0
            k = 0

            'DataGridView書き込み
            For i = gstuFileInfo.GetLowerBound(0) To gstuFileInfo.GetUpperBound(0)
                With gstuFileInfo(i)
                    ' Files with no hits are skipped, so their stuLineInfo bounds are never read.
                    ' updCnt counts the files that have at least one hit, and k is the running row
                    ' index, which ends as the total number of rows written.
                    If .intFindLineCnt > 0 Then
                        For j = .stuLineInfo.GetLowerBound(0) To .stuLineInfo.GetUpperBound(0)
                            dgvResult.Item(colIdx.Fnm, k).Value = gstuFileInfo(i).strFileName
                            dgvResult.Item(colIdx.Lno, k).Value = .stuLineInfo(j).intLineNo
                            dgvResult.Item(colIdx.Dat, k).Value = .stuLineInfo(j).strLineData
                            dgvResult.Item(colIdx.Dir, k).Value = .strFolder
                            ' Both indexes are stored as text, and mnExecEdit_Click converts them
                            ' back with CInt.
                            dgvResult.Item(colIdx.Fidx, k).Value = i.ToString         'ファイル情報の添字
                            dgvResult.Item(colIdx.Lidx, k).Value = j.ToString         '行情報の添字
                            k += 1
                        Next
                        updCnt += 1
                    End If
                End With
            Next

            '一覧上部の件数情報
            '全ファイル数含む
            strTmp = "範囲内対象ファイル　 　＝ " + gstuFileInfo.Length.ToString("###,##0").PadLeft(7)
            mnRetAllFileCnt.Text = strTmp
            strTmp = "対象外拡張子ファイル　 ＝ " + gintExtNotExecCnt.ToString("###,##0").PadLeft(7)
            mnRetNotExtCnt.Text = strTmp
            ' The list export for a category is disabled when that category has no files. The
            ' all-files list is never disabled here.
            If gintExtNotExecCnt = 0 Then
                mnRetNotExtCntList.Enabled = False
            End If

            strTmp = "処理対象ファイル　　　 ＝ " + gintExtExecCnt.ToString("###,##0").PadLeft(7)
            mnRetAllExecFileCnt.Text = strTmp
            If gintExtExecCnt = 0 Then
                mnRetAllExecFileCntList.Enabled = False
            End If

            strTmp = "検索該当ファイル数　　 ＝ " + updCnt.ToString("###,##0").PadLeft(7)
            mnRetFindFileCnt.Text = strTmp
            strTmp = "総該当行数　　 　　　　＝ " + k.ToString("###,##0").PadLeft(7)
            mnRetFindLineCnt.Text = strTmp
            '表示用グリッド設定
            For i = 1 To dgvResult.ColumnCount - 1
                dgvResult.Columns(i).ReadOnly = True
            Next
            dgvResult.Columns(colIdx.Sel).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvResult.Columns(colIdx.Fnm).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvResult.Columns(colIdx.Lno).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvResult.Columns(colIdx.Dat).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvResult.Columns(colIdx.Dir).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvResult.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Columns are sized once to the displayed cells. Their widths are then copied back
            ' after switching to None, so the widths stay fixed instead of being recomputed as
            ' rows scroll.
            dgvResult.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

            ReDim intColWidth(dgvResult.ColumnCount - 1)
            For i = 0 To dgvResult.ColumnCount - 1
                intColWidth(i) = dgvResult.Columns(i).Width
            Next i
            dgvResult.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            For i = 0 To dgvResult.ColumnCount - 1
                dgvResult.Columns(i).Width = intColWidth(i)
            Next i

            dgvResult.Visible = True
            ' mnExecEdit_Click acts only if this flag is true after its settings dialog closes.
            ' Clearing it here keeps a value left over from before this form opened from
            ' triggering that update.
            gblnExecFlg = False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' When the selection column is clicked, sends a down key then an up key to leave the row and
    ''' come back, which commits the check-box edit. On the last row a down key cannot move, so the
    ''' order is swapped. The handler ignores e, which lets mnSetSelect call it with Nothing.
    ''' </summary>
    Private Sub dgvResult_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResult.CellClick

        Dim strDwon As String = "{DOWN}"
        Dim strUp As String = "{UP}"

        If dgvResult.CurrentCell.ColumnIndex = colIdx.Sel Then
            If dgvResult.CurrentCell.RowIndex = (dgvResult.RowCount - 1) Then
                strDwon = "{UP}"
                strUp = "{DOWN}"
            End If

            With My.Computer.Keyboard
                .SendKeys(strDwon)
                .SendKeys(strUp)
            End With

        End If

    End Sub

    ''' <summary>
    ''' Builds the full path from the folder and file-name cells and opens the file at the hit's
    ''' line number. The cells are looked up by column name, not by colIdx.
    ''' </summary>
    Private Sub dgvResult_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvResult.DoubleClick

        Dim lngLno As Integer
        Dim strFilePath As String

        Try
            With dgvResult.CurrentRow.Cells
                strFilePath = .Item("colDir").Value.ToString + Path.DirectorySeparatorChar + .Item("colFile").Value.ToString
                lngLno = CInt(.Item("colLNo").Value)
            End With
            gsEditorExecute(strFilePath, lngLno)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Serves two menu items, and both use fDataEdit for the text. If an exception occurs between
    ''' opening and the normal close, Finally closes the writer. After a normal close sw is set to
    ''' Nothing, so Finally does not close it a second time.
    ''' </summary>
    Private Sub mnDataCopy(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCopySaveFile.Click, mnCopyClipboard.Click
        Dim daResult As DialogResult
        Dim strResult As String = ""
        Dim strFileName As String
        Dim sw As StreamWriter = Nothing

        Try
            If sender Is mnCopyClipboard Then
                strResult = fDataEdit()
                Clipboard.SetText(strResult)
                Exit Sub
            ElseIf sender Is mnCopySaveFile Then
                With sfdSelData
                    .AddExtension = True
                    .CheckFileExists = False
                    .CheckPathExists = True
                    .DefaultExt = ".txt"
                    ' The default file name gets the current time as an HHmmss suffix.
                    .FileName = "LikeGrep結果_" + Now.ToString("HHmmss")
                    .Filter = "テキストファイル (*.txt)|*.txt|すべてのファイル (*.*)|*.*"
                    .FilterIndex = 0
                    .OverwritePrompt = True
                    .Title = "結果一覧出力"
                    daResult = .ShowDialog()
                    strFileName = .FileName
                End With
                'キャンセル時
                If daResult = DialogResult.Cancel Then
                    Exit Sub
                End If
                strResult = fDataEdit()
                ' Passing False overwrites an existing file. Encoding.Default writes in the
                ' system's default code page.
                sw = New StreamWriter(strFileName, False, System.Text.Encoding.Default)
                sw.Write(strResult)
                sw.Close()
                sw = Nothing

                daResult = MessageBox.Show("保存したファイルを開きますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If daResult = Windows.Forms.DialogResult.Yes Then
                    ' Passes 0 as the line number, unlike a double-click, which passes the hit's
                    ' line.
                    gsEditorExecute(strFileName, 0)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If IsNothing(sw) = False Then
                sw.Close()
                sw = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sets every check box on or off, or inverts each one. During inversion, CBool turns a cell
    ''' that was never set (Nothing) into False, so such rows become checked. Inversion exits before
    ''' the CellClick call, so only set-all and clear-all run it.
    ''' </summary>
    Private Sub mnSetSelect(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnColSelAll.Click, mnColSelNone.Click, mnColSelRev.Click

        Dim i As Integer
        Dim sel As Boolean

        Try
            With dgvResult
                If sender Is mnColSelAll Then
                    sel = True
                ElseIf sender Is mnColSelNone Then
                    sel = False
                Else
                    '反転
                    For i = 0 To .RowCount - 1
                        .Item(colIdx.Sel, i).Value = Not CBool(.Item(colIdx.Sel, i).Value)
                    Next

                    Exit Sub
                End If

                '全選択・全解除
                For i = 0 To .RowCount - 1
                    .Item(colIdx.Sel, i).Value = sel
                Next
            End With

            ' Runs the click handler only to commit a pending edit. It sends keys only when the
            ' current cell is in the selection column.
            dgvResult_CellClick(sender, Nothing)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Requires at least one ticked row, then shows the modal frmSetEdit dialog. If that dialog
    ''' leaves gblnExecFlg true, each ticked line is marked as a change target and its file as
    ''' selected, and this form closes. Otherwise the form stays open and no flags are written.
    ''' </summary>
    Private Sub mnExecEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExecEdit.Click

        Dim execLines As Boolean = False
        Dim lngFidx As Integer
        Dim lngLidx As Integer
        Dim i As Integer
        Dim Form As Form

        Try
            With dgvResult
                ' Commits a tick still being edited, which CellClick cannot move away from when
                ' the list has one row.
                .EndEdit()
                ' The loop stops at the first ticked row, because only the existence of one
                ' matters here.
                For i = 0 To .RowCount - 1
                    If CBool(.Item(colIdx.Sel, i).Value) = True Then
                        execLines = True
                        Exit For
                    End If
                Next
            End With

            '未選択の場合処理しない
            If execLines = False Then
                MessageBox.Show("処理対象がありません。一覧から選択してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Form = New frmSetEdit()
            gblnCalledByMain = False
            ' The outcome is read from gblnExecFlg after the dialog closes, not from ShowDialog's
            ' return value.
            Form.ShowDialog()
            Form.Dispose()
            Form = Nothing
            If gblnExecFlg Then
                '処理実行対象一覧登録
                With dgvResult
                    For i = 0 To .RowCount - 1
                        If CBool(.Item(colIdx.Sel, i).Value) = True Then
                            ' The two extra columns map the row back to its entries in the shared
                            ' array. Several rows from one file set the same blnExecTargetSel flag
                            ' again, which has no further effect.
                            lngFidx = CInt(.Item(colIdx.Fidx, i).Value)
                            lngLidx = CInt(.Item(colIdx.Lidx, i).Value)
                            '処理変換対象行
                            gstuFileInfo(lngFidx).stuLineInfo(lngLidx).blnChangeTarget = True
                            gstuFileInfo(lngFidx).blnExecTargetSel = True
                        End If
                    Next
                End With
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub mnExecClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExecClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes a tab-separated list with a header and one line per file in gstuFileInfo, filtered by
    ''' which menu item raised the event. The list and save steps mirror mnDataCopy, including the
    ''' Finally close of the writer.
    ''' </summary>
    Private Sub mnOutputList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRetAllFileCntList.Click, mnRetNotExtCntList.Click, mnRetAllExecFileCntList.Click

        Dim daResult As DialogResult
        Dim strResult As String
        Dim strFileName As String
        Dim strFileType As String
        Dim strExec As String
        Dim strTmp As String
        Dim i As Integer
        Dim sw As StreamWriter = Nothing

        Try
            strFileType = ""
            If sender Is mnRetAllFileCntList Then
                strFileType = "範囲内対象ファイルリスト"
            ElseIf sender Is mnRetNotExtCntList Then
                strFileType = "処理対象外拡張子ファイルリスト"
            ElseIf sender Is mnRetAllExecFileCntList Then
                strFileType = "処理対象ファイルリスト"
            End If

            With sfdSelData
                .AddExtension = True
                .CheckFileExists = False
                .CheckPathExists = True
                .DefaultExt = ".txt"
                .FileName = strFileType + "_" + Now.ToString("HHmmss")
                .Filter = "テキストファイル (*.txt)|*.txt|すべてのファイル (*.*)|*.*"
                .FilterIndex = 0
                .OverwritePrompt = True
                .Title = strFileType + "出力"
                daResult = .ShowDialog()
                strFileName = .FileName
            End With

            'キャンセル時
            If daResult = DialogResult.Cancel Then
                Exit Sub
            End If

            strResult = "処理対象" + ControlChars.Tab + "ファイルパス" + ControlChars.Tab + "該当行数" + ControlChars.CrLf

            ' A file whose extension is processed is marked ○ with its hit count, and any other
            ' file is marked × with a dash. For example, a processed file with 4 hits gives "○",
            ' the path and "4", each separated by tabs. The all-files item keeps every file, and
            ' the other two items keep only one side.
            For i = gstuFileInfo.GetLowerBound(0) To gstuFileInfo.GetUpperBound(0)
                strExec = "×"
                strTmp = "－"
                If gstuFileInfo(i).blnExecTargetExt = True Then
                    strExec = "○"
                    strTmp = gstuFileInfo(i).intFindLineCnt.ToString()
                End If

                If sender Is mnRetAllFileCntList Then
                    '全件出力
                ElseIf sender Is mnRetNotExtCntList Then
                    '処理対象外
                    If gstuFileInfo(i).blnExecTargetExt = True Then
                        Continue For
                    End If
                ElseIf sender Is mnRetAllExecFileCntList Then
                    '処理対象のみ
                    If gstuFileInfo(i).blnExecTargetExt = False Then
                        Continue For
                    End If
                End If

                strResult = strResult + strExec + ControlChars.Tab + gstuFileInfo(i).strFilePath + ControlChars.Tab + strTmp + ControlChars.CrLf
            Next

            sw = New StreamWriter(strFileName, False, System.Text.Encoding.Default)
            sw.Write(strResult)
            sw.Close()
            sw = Nothing

            daResult = MessageBox.Show("保存したファイルを開きますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If daResult = Windows.Forms.DialogResult.Yes Then
                gsEditorExecute(strFileName, 0)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If IsNothing(sw) = False Then
                sw.Close()
                sw = Nothing
            End If
        End Try

    End Sub

    Private Sub mnSetEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSetEditor.Click
        ' Opens the editor settings form modally, using its default instance.
        frmEditor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the text used by the clipboard copy and the file save. It starts with the search
    ''' file, folder and condition, followed by the five count captions. Then each grid row's cells
    ''' are joined by tabs, leaving out the selection column but including the Fidx and Lidx values.
    ''' </summary>
    Private Function fDataEdit() As String

        Dim lngRow As Integer
        Dim lngCol As Integer
        Dim strResult As String

        '--------------------------------
        '1) 検査結果取得
        '--------------------------------
        strResult = "対象ファイル：" + lblFile.Text + ControlChars.CrLf + _
                    "対象フォルダ：" + lblFolder.Text + ControlChars.CrLf + _
                    "条件式　　　：" + lblJoken.Text + ControlChars.CrLf + ControlChars.CrLf + _
                    mnRetAllFileCnt.Text + ControlChars.CrLf + _
                    mnRetNotExtCnt.Text + ControlChars.CrLf + _
                    mnRetAllExecFileCnt.Text + ControlChars.CrLf + _
                    mnRetFindFileCnt.Text + ControlChars.CrLf + _
                    mnRetFindLineCnt.Text + ControlChars.CrLf + ControlChars.CrLf

        With dgvResult
            '明細複写
            For lngRow = 0 To .Rows.Count - 1
                For lngCol = 0 To .Columns.Count - 1
                    '選択情報は除く
                    If lngCol <> colIdx.Sel Then
                        strResult = strResult + .Item(lngCol, lngRow).Value.ToString + ControlChars.Tab
                    End If
                Next
                '行末のタブを除去
                strResult = strResult.TrimEnd(ControlChars.Tab) + ControlChars.CrLf
            Next
            '末尾の改行を除去
            strResult = strResult.TrimEnd(ControlChars.Cr, ControlChars.Lf)
        End With

        Return strResult

    End Function

End Class
