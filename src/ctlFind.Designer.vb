<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlFind
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.grpSet = New System.Windows.Forms.GroupBox
        Me.chkBlank = New System.Windows.Forms.CheckBox
        Me.chkCase = New System.Windows.Forms.CheckBox
        Me.grpFormula = New System.Windows.Forms.GroupBox
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.txtFormula = New System.Windows.Forms.TextBox
        Me.btnRight = New System.Windows.Forms.Button
        Me.btnLeft = New System.Windows.Forms.Button
        Me.btnOr = New System.Windows.Forms.Button
        Me.btnAnd = New System.Windows.Forms.Button
        Me.grpSentence = New System.Windows.Forms.GroupBox
        Me.btnDelAll = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lstSentence = New System.Windows.Forms.ListBox
        Me.cmbJyoken = New System.Windows.Forms.ComboBox
        Me.txtWord = New System.Windows.Forms.TextBox
        Me.grpSet.SuspendLayout()
        Me.grpFormula.SuspendLayout()
        Me.grpSentence.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSet
        '
        Me.grpSet.Controls.Add(Me.chkBlank)
        Me.grpSet.Controls.Add(Me.chkCase)
        Me.grpSet.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpSet.Location = New System.Drawing.Point(7, 375)
        Me.grpSet.Name = "grpSet"
        Me.grpSet.Size = New System.Drawing.Size(440, 72)
        Me.grpSet.TabIndex = 43
        Me.grpSet.TabStop = False
        Me.grpSet.Text = "検索オプション"
        '
        'chkBlank
        '
        Me.chkBlank.AutoSize = True
        Me.chkBlank.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBlank.Location = New System.Drawing.Point(16, 48)
        Me.chkBlank.Name = "chkBlank"
        Me.chkBlank.Size = New System.Drawing.Size(180, 16)
        Me.chkBlank.TabIndex = 1
        Me.chkBlank.Text = "行頭と行末の空白を無視する"
        Me.chkBlank.UseVisualStyleBackColor = True
        '
        'chkCase
        '
        Me.chkCase.AutoSize = True
        Me.chkCase.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCase.Location = New System.Drawing.Point(16, 24)
        Me.chkCase.Name = "chkCase"
        Me.chkCase.Size = New System.Drawing.Size(168, 16)
        Me.chkCase.TabIndex = 0
        Me.chkCase.Text = "大文字と小文字を区別する"
        Me.chkCase.UseVisualStyleBackColor = True
        '
        'grpFormula
        '
        Me.grpFormula.Controls.Add(Me.btnBack)
        Me.grpFormula.Controls.Add(Me.btnClear)
        Me.grpFormula.Controls.Add(Me.txtFormula)
        Me.grpFormula.Controls.Add(Me.btnRight)
        Me.grpFormula.Controls.Add(Me.btnLeft)
        Me.grpFormula.Controls.Add(Me.btnOr)
        Me.grpFormula.Controls.Add(Me.btnAnd)
        Me.grpFormula.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpFormula.Location = New System.Drawing.Point(7, 209)
        Me.grpFormula.Name = "grpFormula"
        Me.grpFormula.Size = New System.Drawing.Size(440, 160)
        Me.grpFormula.TabIndex = 42
        Me.grpFormula.TabStop = False
        Me.grpFormula.Text = "条件式作成"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.Location = New System.Drawing.Point(368, 126)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(64, 24)
        Me.btnBack.TabIndex = 23
        Me.btnBack.Text = "元に戻す"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.Location = New System.Drawing.Point(16, 126)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(64, 24)
        Me.btnClear.TabIndex = 22
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtFormula
        '
        Me.txtFormula.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormula.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFormula.Location = New System.Drawing.Point(16, 40)
        Me.txtFormula.Multiline = True
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.ReadOnly = True
        Me.txtFormula.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula.Size = New System.Drawing.Size(416, 80)
        Me.txtFormula.TabIndex = 21
        '
        'btnRight
        '
        Me.btnRight.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRight.Location = New System.Drawing.Point(312, 16)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(64, 24)
        Me.btnRight.TabIndex = 20
        Me.btnRight.Text = ")"
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.btnLeft.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLeft.Location = New System.Drawing.Point(232, 16)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(64, 24)
        Me.btnLeft.TabIndex = 19
        Me.btnLeft.Text = "("
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'btnOr
        '
        Me.btnOr.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOr.Location = New System.Drawing.Point(144, 16)
        Me.btnOr.Name = "btnOr"
        Me.btnOr.Size = New System.Drawing.Size(64, 24)
        Me.btnOr.TabIndex = 18
        Me.btnOr.Text = "Or"
        Me.btnOr.UseVisualStyleBackColor = True
        '
        'btnAnd
        '
        Me.btnAnd.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAnd.Location = New System.Drawing.Point(64, 16)
        Me.btnAnd.Name = "btnAnd"
        Me.btnAnd.Size = New System.Drawing.Size(64, 24)
        Me.btnAnd.TabIndex = 17
        Me.btnAnd.Text = "And"
        Me.btnAnd.UseVisualStyleBackColor = True
        '
        'grpSentence
        '
        Me.grpSentence.Controls.Add(Me.btnDelAll)
        Me.grpSentence.Controls.Add(Me.btnCopy)
        Me.grpSentence.Controls.Add(Me.btnDel)
        Me.grpSentence.Controls.Add(Me.btnAdd)
        Me.grpSentence.Controls.Add(Me.lstSentence)
        Me.grpSentence.Controls.Add(Me.cmbJyoken)
        Me.grpSentence.Controls.Add(Me.txtWord)
        Me.grpSentence.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpSentence.Location = New System.Drawing.Point(7, 3)
        Me.grpSentence.Name = "grpSentence"
        Me.grpSentence.Size = New System.Drawing.Size(440, 200)
        Me.grpSentence.TabIndex = 41
        Me.grpSentence.TabStop = False
        Me.grpSentence.Text = "条件文作成"
        '
        'btnDelAll
        '
        Me.btnDelAll.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelAll.Location = New System.Drawing.Point(16, 166)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(64, 24)
        Me.btnDelAll.TabIndex = 14
        Me.btnDelAll.Text = "全削除"
        Me.btnDelAll.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCopy.Location = New System.Drawing.Point(160, 168)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(128, 24)
        Me.btnCopy.TabIndex = 13
        Me.btnCopy.Text = "条件式へコピー"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDel.Location = New System.Drawing.Point(368, 166)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(64, 24)
        Me.btnDel.TabIndex = 11
        Me.btnDel.Text = "削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(368, 24)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 24)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "追加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lstSentence
        '
        Me.lstSentence.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstSentence.FormattingEnabled = True
        Me.lstSentence.HorizontalScrollbar = True
        Me.lstSentence.ItemHeight = 12
        Me.lstSentence.Items.AddRange(New Object() {""})
        Me.lstSentence.Location = New System.Drawing.Point(16, 48)
        Me.lstSentence.Name = "lstSentence"
        Me.lstSentence.Size = New System.Drawing.Size(416, 112)
        Me.lstSentence.TabIndex = 9
        '
        'cmbJyoken
        '
        Me.cmbJyoken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJyoken.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbJyoken.FormattingEnabled = True
        Me.cmbJyoken.Location = New System.Drawing.Point(216, 24)
        Me.cmbJyoken.Name = "cmbJyoken"
        Me.cmbJyoken.Size = New System.Drawing.Size(144, 20)
        Me.cmbJyoken.TabIndex = 8
        '
        'txtWord
        '
        Me.txtWord.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWord.Location = New System.Drawing.Point(16, 24)
        Me.txtWord.Name = "txtWord"
        Me.txtWord.Size = New System.Drawing.Size(200, 20)
        Me.txtWord.TabIndex = 6
        '
        'ctlFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpSet)
        Me.Controls.Add(Me.grpFormula)
        Me.Controls.Add(Me.grpSentence)
        Me.Name = "ctlFind"
        Me.Size = New System.Drawing.Size(459, 459)
        Me.grpSet.ResumeLayout(False)
        Me.grpSet.PerformLayout()
        Me.grpFormula.ResumeLayout(False)
        Me.grpFormula.PerformLayout()
        Me.grpSentence.ResumeLayout(False)
        Me.grpSentence.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSet As System.Windows.Forms.GroupBox
    Friend WithEvents chkBlank As System.Windows.Forms.CheckBox
    Friend WithEvents chkCase As System.Windows.Forms.CheckBox
    Friend WithEvents grpFormula As System.Windows.Forms.GroupBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents btnOr As System.Windows.Forms.Button
    Friend WithEvents btnAnd As System.Windows.Forms.Button
    Friend WithEvents grpSentence As System.Windows.Forms.GroupBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lstSentence As System.Windows.Forms.ListBox
    Friend WithEvents cmbJyoken As System.Windows.Forms.ComboBox
    Friend WithEvents txtWord As System.Windows.Forms.TextBox
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button

End Class
