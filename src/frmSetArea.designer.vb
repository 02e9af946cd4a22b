<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetArea
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetArea))
        Me.msArea = New System.Windows.Forms.MenuStrip()
        Me.mnScr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSet1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSet2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSet3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSetLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnScrSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSave1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSave2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnScrSave3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnScrClr = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpFile = New System.Windows.Forms.GroupBox()
        Me.txtPreview = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.clstFile = New System.Windows.Forms.CheckedListBox()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSubFolder = New System.Windows.Forms.CheckBox()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.btnRef = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.fbdFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.msArea.SuspendLayout()
        Me.grpFile.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'msArea
        '
        Me.msArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msArea.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnScr})
        Me.msArea.Location = New System.Drawing.Point(0, 0)
        Me.msArea.Name = "msArea"
        Me.msArea.Size = New System.Drawing.Size(455, 24)
        Me.msArea.TabIndex = 49
        Me.msArea.Text = "MenuStrip1"
        '
        'mnScr
        '
        Me.mnScr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnScrSet, Me.mnScrSetLast, Me.ToolStripSeparator1, Me.mnScrSave, Me.ToolStripSeparator2, Me.mnScrClr})
        Me.mnScr.Name = "mnScr"
        Me.mnScr.Size = New System.Drawing.Size(65, 20)
        Me.mnScr.Text = "画面入力"
        '
        'mnScrSet
        '
        Me.mnScrSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnScrSet1, Me.mnScrSet2, Me.mnScrSet3})
        Me.mnScrSet.Name = "mnScrSet"
        Me.mnScrSet.Size = New System.Drawing.Size(202, 22)
        Me.mnScrSet.Text = "画面に保存データを設定"
        '
        'mnScrSet1
        '
        Me.mnScrSet1.Name = "mnScrSet1"
        Me.mnScrSet1.Size = New System.Drawing.Size(154, 22)
        Me.mnScrSet1.Tag = "1"
        Me.mnScrSet1.Text = "データ１を設定"
        '
        'mnScrSet2
        '
        Me.mnScrSet2.Name = "mnScrSet2"
        Me.mnScrSet2.Size = New System.Drawing.Size(154, 22)
        Me.mnScrSet2.Tag = "2"
        Me.mnScrSet2.Text = "データ２を設定"
        '
        'mnScrSet3
        '
        Me.mnScrSet3.Name = "mnScrSet3"
        Me.mnScrSet3.Size = New System.Drawing.Size(154, 22)
        Me.mnScrSet3.Tag = "3"
        Me.mnScrSet3.Text = "データ３を設定"
        '
        'mnScrSetLast
        '
        Me.mnScrSetLast.Name = "mnScrSetLast"
        Me.mnScrSetLast.Size = New System.Drawing.Size(202, 22)
        Me.mnScrSetLast.Tag = "0"
        Me.mnScrSetLast.Text = "前回終了時の状態へ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'mnScrSave
        '
        Me.mnScrSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnScrSave1, Me.mnScrSave2, Me.mnScrSave3})
        Me.mnScrSave.Name = "mnScrSave"
        Me.mnScrSave.Size = New System.Drawing.Size(202, 22)
        Me.mnScrSave.Text = "現在の入力を保存"
        '
        'mnScrSave1
        '
        Me.mnScrSave1.Name = "mnScrSave1"
        Me.mnScrSave1.Size = New System.Drawing.Size(154, 22)
        Me.mnScrSave1.Tag = "1"
        Me.mnScrSave1.Text = "データ１に保存"
        '
        'mnScrSave2
        '
        Me.mnScrSave2.Name = "mnScrSave2"
        Me.mnScrSave2.Size = New System.Drawing.Size(154, 22)
        Me.mnScrSave2.Tag = "2"
        Me.mnScrSave2.Text = "データ２に保存"
        '
        'mnScrSave3
        '
        Me.mnScrSave3.Name = "mnScrSave3"
        Me.mnScrSave3.Size = New System.Drawing.Size(154, 22)
        Me.mnScrSave3.Tag = "3"
        Me.mnScrSave3.Text = "データ３に保存"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'mnScrClr
        '
        Me.mnScrClr.Name = "mnScrClr"
        Me.mnScrClr.Size = New System.Drawing.Size(202, 22)
        Me.mnScrClr.Text = "入力内容をクリア"
        '
        'grpFile
        '
        Me.grpFile.Controls.Add(Me.txtPreview)
        Me.grpFile.Controls.Add(Me.Label4)
        Me.grpFile.Controls.Add(Me.Label3)
        Me.grpFile.Controls.Add(Me.clstFile)
        Me.grpFile.Controls.Add(Me.btnDel)
        Me.grpFile.Controls.Add(Me.btnAdd)
        Me.grpFile.Controls.Add(Me.Label2)
        Me.grpFile.Controls.Add(Me.txtFileName)
        Me.grpFile.Controls.Add(Me.Label1)
        Me.grpFile.Location = New System.Drawing.Point(12, 27)
        Me.grpFile.Name = "grpFile"
        Me.grpFile.Size = New System.Drawing.Size(431, 342)
        Me.grpFile.TabIndex = 50
        Me.grpFile.TabStop = False
        Me.grpFile.Text = "対象ファイル"
        '
        'txtPreview
        '
        Me.txtPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPreview.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPreview.Location = New System.Drawing.Point(104, 313)
        Me.txtPreview.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.ReadOnly = True
        Me.txtPreview.Size = New System.Drawing.Size(315, 20)
        Me.txtPreview.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 313)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "プレビュー"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(14, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(335, 35)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "※対象ファイルとして設定するには、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　チェックボックスを選択して下さい。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'clstFile
        '
        Me.clstFile.CheckOnClick = True
        Me.clstFile.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.clstFile.Location = New System.Drawing.Point(14, 23)
        Me.clstFile.Name = "clstFile"
        Me.clstFile.Size = New System.Drawing.Size(405, 154)
        Me.clstFile.TabIndex = 6
        '
        'btnDel
        '
        Me.btnDel.Enabled = False
        Me.btnDel.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDel.Location = New System.Drawing.Point(355, 183)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(64, 24)
        Me.btnDel.TabIndex = 5
        Me.btnDel.Text = "削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(355, 263)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 24)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "追加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(14, 263)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(335, 35)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "※ファイル名のみを入力して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　ワイルドカードも使用可能です。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(104, 237)
        Me.txtFileName.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(315, 20)
        Me.txtFileName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 237)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ファイル名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSubFolder)
        Me.GroupBox1.Controls.Add(Me.txtFolder)
        Me.GroupBox1.Controls.Add(Me.btnRef)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 375)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 98)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "対象フォルダ"
        '
        'chkSubFolder
        '
        Me.chkSubFolder.AutoSize = True
        Me.chkSubFolder.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubFolder.Location = New System.Drawing.Point(14, 71)
        Me.chkSubFolder.Name = "chkSubFolder"
        Me.chkSubFolder.Size = New System.Drawing.Size(152, 17)
        Me.chkSubFolder.TabIndex = 54
        Me.chkSubFolder.Text = "サブフォルダを含む"
        Me.chkSubFolder.UseVisualStyleBackColor = True
        '
        'txtFolder
        '
        Me.txtFolder.AllowDrop = True
        Me.txtFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtFolder.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFolder.Location = New System.Drawing.Point(14, 18)
        Me.txtFolder.Multiline = True
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFolder.Size = New System.Drawing.Size(405, 47)
        Me.txtFolder.TabIndex = 53
        '
        'btnRef
        '
        Me.btnRef.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef.Location = New System.Drawing.Point(355, 68)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(64, 24)
        Me.btnRef.TabIndex = 52
        Me.btnRef.Text = "参 照"
        Me.btnRef.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(12, 488)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 30)
        Me.btnClose.TabIndex = 53
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSet.Location = New System.Drawing.Point(342, 488)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(101, 30)
        Me.btnSet.TabIndex = 52
        Me.btnSet.Text = "設　定"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmSetArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(455, 521)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpFile)
        Me.Controls.Add(Me.msArea)
        Me.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msArea
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetArea"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LikeGrep - 範囲指定"
        Me.msArea.ResumeLayout(False)
        Me.msArea.PerformLayout()
        Me.grpFile.ResumeLayout(False)
        Me.grpFile.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msArea As System.Windows.Forms.MenuStrip
    Friend WithEvents mnScr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSetLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnScrSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSave1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSave2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSave3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnScrClr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpFile As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents clstFile As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtPreview As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnRef As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents chkSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents fbdFolder As System.Windows.Forms.FolderBrowserDialog
End Class
