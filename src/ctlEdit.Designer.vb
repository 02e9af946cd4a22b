<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlEdit
    Inherits System.Windows.Forms.UserControl

    'ユーザー コントロールがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.grpSave = New System.Windows.Forms.GroupBox()
        Me.rbSaveExtEdit = New System.Windows.Forms.RadioButton()
        Me.txtSaveExt = New System.Windows.Forms.TextBox()
        Me.btnRef = New System.Windows.Forms.Button()
        Me.rbSaveOver = New System.Windows.Forms.RadioButton()
        Me.txtSaveDir = New System.Windows.Forms.TextBox()
        Me.rbSaveExtMake = New System.Windows.Forms.RadioButton()
        Me.rbSaveDir = New System.Windows.Forms.RadioButton()
        Me.grpReplace = New System.Windows.Forms.GroupBox()
        Me.grpTarget = New System.Windows.Forms.GroupBox()
        Me.rbTargetAllR = New System.Windows.Forms.RadioButton()
        Me.rbTargetFind = New System.Windows.Forms.RadioButton()
        Me.rbTargetElse = New System.Windows.Forms.RadioButton()
        Me.grpExec = New System.Windows.Forms.GroupBox()
        Me.rbExecIns = New System.Windows.Forms.RadioButton()
        Me.rbExecDel = New System.Windows.Forms.RadioButton()
        Me.rbExecRep = New System.Windows.Forms.RadioButton()
        Me.txtC = New System.Windows.Forms.TextBox()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.chkBlank = New System.Windows.Forms.CheckBox()
        Me.chkCase = New System.Windows.Forms.CheckBox()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblB = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.lblX = New System.Windows.Forms.Label()
        Me.cmbExec = New System.Windows.Forms.ComboBox()
        Me.fbdFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.grpSave.SuspendLayout()
        Me.grpReplace.SuspendLayout()
        Me.grpTarget.SuspendLayout()
        Me.grpExec.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSave
        '
        Me.grpSave.Controls.Add(Me.rbSaveExtEdit)
        Me.grpSave.Controls.Add(Me.txtSaveExt)
        Me.grpSave.Controls.Add(Me.btnRef)
        Me.grpSave.Controls.Add(Me.rbSaveOver)
        Me.grpSave.Controls.Add(Me.txtSaveDir)
        Me.grpSave.Controls.Add(Me.rbSaveExtMake)
        Me.grpSave.Controls.Add(Me.rbSaveDir)
        Me.grpSave.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpSave.Location = New System.Drawing.Point(8, 305)
        Me.grpSave.Name = "grpSave"
        Me.grpSave.Size = New System.Drawing.Size(440, 144)
        Me.grpSave.TabIndex = 16
        Me.grpSave.TabStop = False
        Me.grpSave.Text = "保存設定"
        '
        'rbSaveExtEdit
        '
        Me.rbSaveExtEdit.AutoSize = True
        Me.rbSaveExtEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbSaveExtEdit.Location = New System.Drawing.Point(16, 72)
        Me.rbSaveExtEdit.Name = "rbSaveExtEdit"
        Me.rbSaveExtEdit.Size = New System.Drawing.Size(335, 16)
        Me.rbSaveExtEdit.TabIndex = 20
        Me.rbSaveExtEdit.TabStop = True
        Me.rbSaveExtEdit.Tag = ""
        Me.rbSaveExtEdit.Text = "編集処理前のファイルを右記の拡張子でバックアップする"
        Me.rbSaveExtEdit.UseVisualStyleBackColor = True
        '
        'txtSaveExt
        '
        Me.txtSaveExt.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSaveExt.Location = New System.Drawing.Point(357, 88)
        Me.txtSaveExt.MaxLength = 5
        Me.txtSaveExt.Name = "txtSaveExt"
        Me.txtSaveExt.Size = New System.Drawing.Size(75, 20)
        Me.txtSaveExt.TabIndex = 22
        '
        'btnRef
        '
        Me.btnRef.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef.Location = New System.Drawing.Point(368, 46)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(64, 24)
        Me.btnRef.TabIndex = 19
        Me.btnRef.Text = "参照"
        Me.btnRef.UseVisualStyleBackColor = True
        '
        'rbSaveOver
        '
        Me.rbSaveOver.AutoSize = True
        Me.rbSaveOver.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbSaveOver.Location = New System.Drawing.Point(16, 120)
        Me.rbSaveOver.Name = "rbSaveOver"
        Me.rbSaveOver.Size = New System.Drawing.Size(299, 16)
        Me.rbSaveOver.TabIndex = 23
        Me.rbSaveOver.TabStop = True
        Me.rbSaveOver.Tag = ""
        Me.rbSaveOver.Text = "編集処理したファイルで元のファイルを上書きする"
        Me.rbSaveOver.UseVisualStyleBackColor = True
        '
        'txtSaveDir
        '
        Me.txtSaveDir.AllowDrop = True
        Me.txtSaveDir.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveDir.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSaveDir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaveDir.Location = New System.Drawing.Point(32, 48)
        Me.txtSaveDir.Name = "txtSaveDir"
        Me.txtSaveDir.ReadOnly = True
        Me.txtSaveDir.Size = New System.Drawing.Size(328, 19)
        Me.txtSaveDir.TabIndex = 18
        '
        'rbSaveExtMake
        '
        Me.rbSaveExtMake.AutoSize = True
        Me.rbSaveExtMake.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbSaveExtMake.Location = New System.Drawing.Point(16, 96)
        Me.rbSaveExtMake.Name = "rbSaveExtMake"
        Me.rbSaveExtMake.Size = New System.Drawing.Size(287, 16)
        Me.rbSaveExtMake.TabIndex = 21
        Me.rbSaveExtMake.TabStop = True
        Me.rbSaveExtMake.Tag = ""
        Me.rbSaveExtMake.Text = "編集処理後のファイルを右記の拡張子で作成する"
        Me.rbSaveExtMake.UseVisualStyleBackColor = True
        '
        'rbSaveDir
        '
        Me.rbSaveDir.AutoSize = True
        Me.rbSaveDir.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbSaveDir.Location = New System.Drawing.Point(16, 24)
        Me.rbSaveDir.Name = "rbSaveDir"
        Me.rbSaveDir.Size = New System.Drawing.Size(335, 16)
        Me.rbSaveDir.TabIndex = 17
        Me.rbSaveDir.TabStop = True
        Me.rbSaveDir.Tag = ""
        Me.rbSaveDir.Text = "フォルダ構成を維持して、下記のフォルダ直下に作成する"
        Me.rbSaveDir.UseVisualStyleBackColor = True
        '
        'grpReplace
        '
        Me.grpReplace.Controls.Add(Me.grpTarget)
        Me.grpReplace.Controls.Add(Me.grpExec)
        Me.grpReplace.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpReplace.Location = New System.Drawing.Point(8, 3)
        Me.grpReplace.Name = "grpReplace"
        Me.grpReplace.Size = New System.Drawing.Size(440, 296)
        Me.grpReplace.TabIndex = 47
        Me.grpReplace.TabStop = False
        Me.grpReplace.Text = "処理設定"
        '
        'grpTarget
        '
        Me.grpTarget.Controls.Add(Me.rbTargetAllR)
        Me.grpTarget.Controls.Add(Me.rbTargetFind)
        Me.grpTarget.Controls.Add(Me.rbTargetElse)
        Me.grpTarget.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpTarget.Location = New System.Drawing.Point(16, 24)
        Me.grpTarget.Name = "grpTarget"
        Me.grpTarget.Size = New System.Drawing.Size(416, 48)
        Me.grpTarget.TabIndex = 0
        Me.grpTarget.TabStop = False
        Me.grpTarget.Text = "対象"
        '
        'rbTargetAllR
        '
        Me.rbTargetAllR.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbTargetAllR.Location = New System.Drawing.Point(288, 24)
        Me.rbTargetAllR.Name = "rbTargetAllR"
        Me.rbTargetAllR.Size = New System.Drawing.Size(112, 16)
        Me.rbTargetAllR.TabIndex = 3
        Me.rbTargetAllR.TabStop = True
        Me.rbTargetAllR.Tag = ""
        Me.rbTargetAllR.Text = "全　行　　"
        Me.rbTargetAllR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbTargetAllR.UseVisualStyleBackColor = True
        '
        'rbTargetFind
        '
        Me.rbTargetFind.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbTargetFind.Location = New System.Drawing.Point(16, 24)
        Me.rbTargetFind.Name = "rbTargetFind"
        Me.rbTargetFind.Size = New System.Drawing.Size(112, 16)
        Me.rbTargetFind.TabIndex = 1
        Me.rbTargetFind.TabStop = True
        Me.rbTargetFind.Tag = ""
        Me.rbTargetFind.Text = "検索該当行"
        Me.rbTargetFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbTargetFind.UseVisualStyleBackColor = True
        '
        'rbTargetElse
        '
        Me.rbTargetElse.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbTargetElse.Location = New System.Drawing.Point(152, 24)
        Me.rbTargetElse.Name = "rbTargetElse"
        Me.rbTargetElse.Size = New System.Drawing.Size(112, 16)
        Me.rbTargetElse.TabIndex = 2
        Me.rbTargetElse.TabStop = True
        Me.rbTargetElse.Tag = ""
        Me.rbTargetElse.Text = "検索該当行以外"
        Me.rbTargetElse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbTargetElse.UseVisualStyleBackColor = True
        '
        'grpExec
        '
        Me.grpExec.Controls.Add(Me.rbExecIns)
        Me.grpExec.Controls.Add(Me.rbExecDel)
        Me.grpExec.Controls.Add(Me.rbExecRep)
        Me.grpExec.Controls.Add(Me.txtC)
        Me.grpExec.Controls.Add(Me.txtB)
        Me.grpExec.Controls.Add(Me.txtA)
        Me.grpExec.Controls.Add(Me.txtX)
        Me.grpExec.Controls.Add(Me.chkBlank)
        Me.grpExec.Controls.Add(Me.chkCase)
        Me.grpExec.Controls.Add(Me.lblC)
        Me.grpExec.Controls.Add(Me.lblB)
        Me.grpExec.Controls.Add(Me.lblA)
        Me.grpExec.Controls.Add(Me.lblY)
        Me.grpExec.Controls.Add(Me.txtY)
        Me.grpExec.Controls.Add(Me.lblX)
        Me.grpExec.Controls.Add(Me.cmbExec)
        Me.grpExec.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpExec.Location = New System.Drawing.Point(16, 80)
        Me.grpExec.Name = "grpExec"
        Me.grpExec.Size = New System.Drawing.Size(416, 208)
        Me.grpExec.TabIndex = 4
        Me.grpExec.TabStop = False
        Me.grpExec.Text = "処理"
        '
        'rbExecIns
        '
        Me.rbExecIns.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbExecIns.Location = New System.Drawing.Point(288, 24)
        Me.rbExecIns.Name = "rbExecIns"
        Me.rbExecIns.Size = New System.Drawing.Size(112, 16)
        Me.rbExecIns.TabIndex = 7
        Me.rbExecIns.Tag = ""
        Me.rbExecIns.Text = "挿 入 系　　"
        Me.rbExecIns.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbExecIns.UseVisualStyleBackColor = True
        '
        'rbExecDel
        '
        Me.rbExecDel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbExecDel.Location = New System.Drawing.Point(16, 24)
        Me.rbExecDel.Name = "rbExecDel"
        Me.rbExecDel.Size = New System.Drawing.Size(112, 16)
        Me.rbExecDel.TabIndex = 5
        Me.rbExecDel.Tag = ""
        Me.rbExecDel.Text = "削 除 系　　"
        Me.rbExecDel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbExecDel.UseVisualStyleBackColor = True
        '
        'rbExecRep
        '
        Me.rbExecRep.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbExecRep.Location = New System.Drawing.Point(152, 24)
        Me.rbExecRep.Name = "rbExecRep"
        Me.rbExecRep.Size = New System.Drawing.Size(112, 16)
        Me.rbExecRep.TabIndex = 6
        Me.rbExecRep.Tag = ""
        Me.rbExecRep.Text = "置 換 系　　"
        Me.rbExecRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbExecRep.UseVisualStyleBackColor = True
        '
        'txtC
        '
        Me.txtC.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtC.Location = New System.Drawing.Point(264, 128)
        Me.txtC.Name = "txtC"
        Me.txtC.Size = New System.Drawing.Size(72, 20)
        Me.txtC.TabIndex = 13
        '
        'txtB
        '
        Me.txtB.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtB.Location = New System.Drawing.Point(152, 128)
        Me.txtB.Name = "txtB"
        Me.txtB.Size = New System.Drawing.Size(72, 20)
        Me.txtB.TabIndex = 12
        '
        'txtA
        '
        Me.txtA.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtA.Location = New System.Drawing.Point(40, 128)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(72, 20)
        Me.txtA.TabIndex = 11
        '
        'txtX
        '
        Me.txtX.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtX.Location = New System.Drawing.Point(40, 96)
        Me.txtX.MaxLength = 5
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(72, 20)
        Me.txtX.TabIndex = 9
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkBlank
        '
        Me.chkBlank.AutoSize = True
        Me.chkBlank.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBlank.Location = New System.Drawing.Point(16, 184)
        Me.chkBlank.Name = "chkBlank"
        Me.chkBlank.Size = New System.Drawing.Size(180, 16)
        Me.chkBlank.TabIndex = 15
        Me.chkBlank.Text = "行頭と行末の空白を無視する"
        Me.chkBlank.UseVisualStyleBackColor = True
        '
        'chkCase
        '
        Me.chkCase.AutoSize = True
        Me.chkCase.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCase.Location = New System.Drawing.Point(16, 160)
        Me.chkCase.Name = "chkCase"
        Me.chkCase.Size = New System.Drawing.Size(168, 16)
        Me.chkCase.TabIndex = 14
        Me.chkCase.Text = "大文字と小文字を区別する"
        Me.chkCase.UseVisualStyleBackColor = True
        '
        'lblC
        '
        Me.lblC.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblC.Location = New System.Drawing.Point(232, 128)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(32, 16)
        Me.lblC.TabIndex = 22
        Me.lblC.Text = "Ｃ＝"
        Me.lblC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblB
        '
        Me.lblB.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblB.Location = New System.Drawing.Point(120, 128)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(32, 16)
        Me.lblB.TabIndex = 20
        Me.lblB.Text = "Ｂ＝"
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblA
        '
        Me.lblA.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA.Location = New System.Drawing.Point(8, 128)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(32, 16)
        Me.lblA.TabIndex = 18
        Me.lblA.Text = "Ａ＝"
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblY
        '
        Me.lblY.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblY.Location = New System.Drawing.Point(120, 96)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(32, 16)
        Me.lblY.TabIndex = 16
        Me.lblY.Text = "ｙ＝"
        Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtY
        '
        Me.txtY.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtY.Location = New System.Drawing.Point(152, 96)
        Me.txtY.MaxLength = 5
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(72, 20)
        Me.txtY.TabIndex = 10
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblX
        '
        Me.lblX.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblX.Location = New System.Drawing.Point(8, 96)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(32, 16)
        Me.lblX.TabIndex = 14
        Me.lblX.Text = "ｘ＝"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbExec
        '
        Me.cmbExec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExec.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbExec.FormattingEnabled = True
        Me.cmbExec.ItemHeight = 12
        Me.cmbExec.Location = New System.Drawing.Point(8, 56)
        Me.cmbExec.MaxDropDownItems = 20
        Me.cmbExec.Name = "cmbExec"
        Me.cmbExec.Size = New System.Drawing.Size(400, 20)
        Me.cmbExec.TabIndex = 8
        '
        'ctlEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpSave)
        Me.Controls.Add(Me.grpReplace)
        Me.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "ctlEdit"
        Me.Size = New System.Drawing.Size(459, 459)
        Me.grpSave.ResumeLayout(False)
        Me.grpSave.PerformLayout()
        Me.grpReplace.ResumeLayout(False)
        Me.grpTarget.ResumeLayout(False)
        Me.grpExec.ResumeLayout(False)
        Me.grpExec.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSave As System.Windows.Forms.GroupBox
    Friend WithEvents rbSaveExtEdit As System.Windows.Forms.RadioButton
    Friend WithEvents txtSaveExt As System.Windows.Forms.TextBox
    Friend WithEvents btnRef As System.Windows.Forms.Button
    Friend WithEvents rbSaveOver As System.Windows.Forms.RadioButton
    Friend WithEvents txtSaveDir As System.Windows.Forms.TextBox
    Friend WithEvents rbSaveExtMake As System.Windows.Forms.RadioButton
    Friend WithEvents rbSaveDir As System.Windows.Forms.RadioButton
    Friend WithEvents grpReplace As System.Windows.Forms.GroupBox
    Friend WithEvents grpTarget As System.Windows.Forms.GroupBox
    Friend WithEvents rbTargetAllR As System.Windows.Forms.RadioButton
    Friend WithEvents rbTargetFind As System.Windows.Forms.RadioButton
    Friend WithEvents rbTargetElse As System.Windows.Forms.RadioButton
    Friend WithEvents grpExec As System.Windows.Forms.GroupBox
    Friend WithEvents txtC As System.Windows.Forms.TextBox
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents chkBlank As System.Windows.Forms.CheckBox
    Friend WithEvents chkCase As System.Windows.Forms.CheckBox
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents cmbExec As System.Windows.Forms.ComboBox
    Friend WithEvents rbExecIns As System.Windows.Forms.RadioButton
    Friend WithEvents rbExecDel As System.Windows.Forms.RadioButton
    Friend WithEvents rbExecRep As System.Windows.Forms.RadioButton
    Friend WithEvents fbdFolder As System.Windows.Forms.FolderBrowserDialog

End Class
