<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResult
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResult))
        Me.dgvResult = New System.Windows.Forms.DataGridView()
        Me.colSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFidx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLidx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.lblJoken = New System.Windows.Forms.Label()
        Me.sfdSelData = New System.Windows.Forms.SaveFileDialog()
        Me.msRet = New System.Windows.Forms.MenuStrip()
        Me.mnExec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExecEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnExecClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCopyClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCopySaveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnColSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnColSelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnColSelNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnColSelRev = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRetAllFileCnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRetAllFileCntList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRetNotExtCnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRetNotExtCntList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnRetAllExecFileCnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRetAllExecFileCntList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnRetFindFileCnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRetFindLineCnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mnSetEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.msRet.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvResult
        '
        Me.dgvResult.AllowUserToAddRows = False
        Me.dgvResult.AllowUserToDeleteRows = False
        Me.dgvResult.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvResult.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvResult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSel, Me.colFile, Me.colLNo, Me.colLData, Me.colDir, Me.colFidx, Me.colLidx})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvResult.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvResult.Location = New System.Drawing.Point(8, 95)
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.RowHeadersWidth = 25
        Me.dgvResult.RowTemplate.Height = 21
        Me.dgvResult.Size = New System.Drawing.Size(798, 396)
        Me.dgvResult.TabIndex = 0
        '
        'colSel
        '
        Me.colSel.HeaderText = "選択"
        Me.colSel.Name = "colSel"
        Me.colSel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colFile
        '
        Me.colFile.HeaderText = "ファイル名"
        Me.colFile.Name = "colFile"
        '
        'colLNo
        '
        Me.colLNo.HeaderText = "行番号"
        Me.colLNo.Name = "colLNo"
        '
        'colLData
        '
        Me.colLData.HeaderText = "抽出行"
        Me.colLData.Name = "colLData"
        '
        'colDir
        '
        Me.colDir.HeaderText = "フォルダ"
        Me.colDir.Name = "colDir"
        '
        'colFidx
        '
        Me.colFidx.HeaderText = "Column1"
        Me.colFidx.Name = "colFidx"
        Me.colFidx.Visible = False
        '
        'colLidx
        '
        Me.colLidx.HeaderText = "Column1"
        Me.colLidx.Name = "colLidx"
        Me.colLidx.Visible = False
        '
        'lblFile
        '
        Me.lblFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFile.AutoEllipsis = True
        Me.lblFile.BackColor = System.Drawing.Color.White
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFile.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.Red
        Me.lblFile.Location = New System.Drawing.Point(128, 32)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(678, 20)
        Me.lblFile.TabIndex = 1
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFolder
        '
        Me.lblFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFolder.AutoEllipsis = True
        Me.lblFolder.BackColor = System.Drawing.Color.White
        Me.lblFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFolder.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFolder.ForeColor = System.Drawing.Color.Red
        Me.lblFolder.Location = New System.Drawing.Point(128, 52)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(678, 20)
        Me.lblFolder.TabIndex = 2
        Me.lblFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJoken
        '
        Me.lblJoken.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJoken.AutoEllipsis = True
        Me.lblJoken.BackColor = System.Drawing.Color.White
        Me.lblJoken.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJoken.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJoken.ForeColor = System.Drawing.Color.Red
        Me.lblJoken.Location = New System.Drawing.Point(128, 72)
        Me.lblJoken.Name = "lblJoken"
        Me.lblJoken.Size = New System.Drawing.Size(678, 20)
        Me.lblJoken.TabIndex = 3
        Me.lblJoken.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'msRet
        '
        Me.msRet.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msRet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnExec, Me.mnCopy, Me.mnColSel, Me.mnRet})
        Me.msRet.Location = New System.Drawing.Point(0, 0)
        Me.msRet.Name = "msRet"
        Me.msRet.Size = New System.Drawing.Size(812, 24)
        Me.msRet.TabIndex = 43
        Me.msRet.Text = "MenuStrip1"
        '
        'mnExec
        '
        Me.mnExec.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnExecEdit, Me.ToolStripSeparator1, Me.mnSetEditor, Me.ToolStripSeparator4, Me.mnExecClose})
        Me.mnExec.Name = "mnExec"
        Me.mnExec.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnExec.Size = New System.Drawing.Size(59, 20)
        Me.mnExec.Text = "処理(&E)"
        '
        'mnExecEdit
        '
        Me.mnExecEdit.Name = "mnExecEdit"
        Me.mnExecEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnExecEdit.Size = New System.Drawing.Size(225, 22)
        Me.mnExecEdit.Text = "編集処理設定画面..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(222, 6)
        '
        'mnExecClose
        '
        Me.mnExecClose.Name = "mnExecClose"
        Me.mnExecClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnExecClose.ShowShortcutKeys = False
        Me.mnExecClose.Size = New System.Drawing.Size(225, 22)
        Me.mnExecClose.Text = "閉じる(&X)"
        '
        'mnCopy
        '
        Me.mnCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnCopyClipboard, Me.mnCopySaveFile})
        Me.mnCopy.Name = "mnCopy"
        Me.mnCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnCopy.Size = New System.Drawing.Size(71, 20)
        Me.mnCopy.Text = "コピー(&C)"
        '
        'mnCopyClipboard
        '
        Me.mnCopyClipboard.Name = "mnCopyClipboard"
        Me.mnCopyClipboard.ShortcutKeyDisplayString = ""
        Me.mnCopyClipboard.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnCopyClipboard.Size = New System.Drawing.Size(243, 22)
        Me.mnCopyClipboard.Text = "クリップボードにコピー"
        '
        'mnCopySaveFile
        '
        Me.mnCopySaveFile.Name = "mnCopySaveFile"
        Me.mnCopySaveFile.ShortcutKeyDisplayString = ""
        Me.mnCopySaveFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnCopySaveFile.Size = New System.Drawing.Size(243, 22)
        Me.mnCopySaveFile.Text = "ファイルに保存..."
        '
        'mnColSel
        '
        Me.mnColSel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnColSelAll, Me.mnColSelNone, Me.mnColSelRev})
        Me.mnColSel.Name = "mnColSel"
        Me.mnColSel.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnColSel.Size = New System.Drawing.Size(59, 20)
        Me.mnColSel.Text = "選択(&S)"
        '
        'mnColSelAll
        '
        Me.mnColSelAll.Name = "mnColSelAll"
        Me.mnColSelAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnColSelAll.Size = New System.Drawing.Size(159, 22)
        Me.mnColSelAll.Text = "全選択"
        '
        'mnColSelNone
        '
        Me.mnColSelNone.Name = "mnColSelNone"
        Me.mnColSelNone.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.mnColSelNone.Size = New System.Drawing.Size(159, 22)
        Me.mnColSelNone.Text = "全解除"
        '
        'mnColSelRev
        '
        Me.mnColSelRev.Name = "mnColSelRev"
        Me.mnColSelRev.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.mnColSelRev.Size = New System.Drawing.Size(159, 22)
        Me.mnColSelRev.Text = "反転"
        '
        'mnRet
        '
        Me.mnRet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnRetAllFileCnt, Me.mnRetNotExtCnt, Me.ToolStripSeparator2, Me.mnRetAllExecFileCnt, Me.ToolStripSeparator3, Me.mnRetFindFileCnt, Me.mnRetFindLineCnt})
        Me.mnRet.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnRet.ForeColor = System.Drawing.Color.Blue
        Me.mnRet.Name = "mnRet"
        Me.mnRet.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnRet.Size = New System.Drawing.Size(90, 20)
        Me.mnRet.Text = "結果表示(&R)"
        '
        'mnRetAllFileCnt
        '
        Me.mnRetAllFileCnt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnRetAllFileCntList})
        Me.mnRetAllFileCnt.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnRetAllFileCnt.Name = "mnRetAllFileCnt"
        Me.mnRetAllFileCnt.Size = New System.Drawing.Size(65, 22)
        '
        'mnRetAllFileCntList
        '
        Me.mnRetAllFileCntList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnRetAllFileCntList.Name = "mnRetAllFileCntList"
        Me.mnRetAllFileCntList.Size = New System.Drawing.Size(132, 22)
        Me.mnRetAllFileCntList.Text = "リスト出力"
        '
        'mnRetNotExtCnt
        '
        Me.mnRetNotExtCnt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnRetNotExtCntList})
        Me.mnRetNotExtCnt.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnRetNotExtCnt.Name = "mnRetNotExtCnt"
        Me.mnRetNotExtCnt.Size = New System.Drawing.Size(65, 22)
        '
        'mnRetNotExtCntList
        '
        Me.mnRetNotExtCntList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!)
        Me.mnRetNotExtCntList.Name = "mnRetNotExtCntList"
        Me.mnRetNotExtCntList.Size = New System.Drawing.Size(132, 22)
        Me.mnRetNotExtCntList.Text = "リスト出力"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.BackColor = System.Drawing.Color.PaleGreen
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(62, 6)
        '
        'mnRetAllExecFileCnt
        '
        Me.mnRetAllExecFileCnt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnRetAllExecFileCntList})
        Me.mnRetAllExecFileCnt.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnRetAllExecFileCnt.Name = "mnRetAllExecFileCnt"
        Me.mnRetAllExecFileCnt.Size = New System.Drawing.Size(65, 22)
        '
        'mnRetAllExecFileCntList
        '
        Me.mnRetAllExecFileCntList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!)
        Me.mnRetAllExecFileCntList.Name = "mnRetAllExecFileCntList"
        Me.mnRetAllExecFileCntList.Size = New System.Drawing.Size(132, 22)
        Me.mnRetAllExecFileCntList.Text = "リスト出力"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.BackColor = System.Drawing.Color.PaleGreen
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(62, 6)
        '
        'mnRetFindFileCnt
        '
        Me.mnRetFindFileCnt.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnRetFindFileCnt.Name = "mnRetFindFileCnt"
        Me.mnRetFindFileCnt.Size = New System.Drawing.Size(65, 22)
        '
        'mnRetFindLineCnt
        '
        Me.mnRetFindLineCnt.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnRetFindLineCnt.Name = "mnRetFindLineCnt"
        Me.mnRetFindLineCnt.Size = New System.Drawing.Size(65, 22)
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 20)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "条" & Global.Microsoft.VisualBasic.ChrW(12288) & " 件 " & Global.Microsoft.VisualBasic.ChrW(12288) & "式"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 20)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "対象フォルダ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 20)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "対象ファイル"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mnSetEditor
        '
        Me.mnSetEditor.Name = "mnSetEditor"
        Me.mnSetEditor.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnSetEditor.ShowShortcutKeys = False
        Me.mnSetEditor.Size = New System.Drawing.Size(225, 22)
        Me.mnSetEditor.Text = "外部エディタ設定(&E)..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(222, 6)
        '
        'frmResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 503)
        Me.Controls.Add(Me.lblJoken)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvResult)
        Me.Controls.Add(Me.msRet)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msRet
        Me.MinimumSize = New System.Drawing.Size(590, 170)
        Me.Name = "frmResult"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LikeGrep - 検索結果"
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.msRet.ResumeLayout(False)
        Me.msRet.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents lblJoken As System.Windows.Forms.Label
    Friend WithEvents sfdSelData As System.Windows.Forms.SaveFileDialog
    Friend WithEvents msRet As System.Windows.Forms.MenuStrip
    Friend WithEvents mnExec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnExecEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnExecClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnCopyClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnCopySaveFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnColSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnColSelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnColSelNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnColSelRev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colSel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFidx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLidx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnRet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnRetAllFileCnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRetNotExtCnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRetAllFileCntList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRetNotExtCntList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRetAllExecFileCnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRetAllExecFileCntList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRetFindFileCnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnRetFindLineCnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mnSetEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
