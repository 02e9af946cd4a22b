<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetFind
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetFind))
        Me.msFind = New System.Windows.Forms.MenuStrip
        Me.画面入力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSet1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSet2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSet3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSetLast = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnScrSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSave1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSave2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnScrSave3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnScrClr = New System.Windows.Forms.ToolStripMenuItem
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSet = New System.Windows.Forms.Button
        Me.ctlFind = New WindowsApplication1.ctlFind
        Me.msFind.SuspendLayout()
        Me.SuspendLayout()
        '
        'msFind
        '
        Me.msFind.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msFind.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.画面入力ToolStripMenuItem})
        Me.msFind.Location = New System.Drawing.Point(0, 0)
        Me.msFind.Name = "msFind"
        Me.msFind.Size = New System.Drawing.Size(455, 24)
        Me.msFind.TabIndex = 1
        Me.msFind.Text = "MenuStrip1"
        '
        '画面入力ToolStripMenuItem
        '
        Me.画面入力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnScrSet, Me.mnScrSetLast, Me.ToolStripSeparator1, Me.mnScrSave, Me.ToolStripSeparator2, Me.mnScrClr})
        Me.画面入力ToolStripMenuItem.Name = "画面入力ToolStripMenuItem"
        Me.画面入力ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.画面入力ToolStripMenuItem.Text = "画面入力"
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
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(12, 488)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 30)
        Me.btnClose.TabIndex = 49
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSet.Location = New System.Drawing.Point(342, 488)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(101, 30)
        Me.btnSet.TabIndex = 48
        Me.btnSet.Text = "設　定"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'ctlFind
        '
        Me.ctlFind.Location = New System.Drawing.Point(0, 27)
        Me.ctlFind.Name = "ctlFind"
        Me.ctlFind.prpCharCase = False
        Me.ctlFind.prpFormula = ""
        Me.ctlFind.prpIgnoreBlank = False
        Me.ctlFind.Size = New System.Drawing.Size(455, 455)
        Me.ctlFind.TabIndex = 0
        '
        'frmSetFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(455, 521)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.ctlFind)
        Me.Controls.Add(Me.msFind)
        Me.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msFind
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetFind"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LikeGrep - 検索設定"
        Me.msFind.ResumeLayout(False)
        Me.msFind.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ctlFind As WindowsApplication1.ctlFind
    Friend WithEvents msFind As System.Windows.Forms.MenuStrip
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents 画面入力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSetLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnScrSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnScrClr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSet3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSave1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSave2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnScrSave3 As System.Windows.Forms.ToolStripMenuItem
End Class
