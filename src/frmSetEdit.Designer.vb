<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetEdit))
        Me.btnExec = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.msEdit = New System.Windows.Forms.MenuStrip
        Me.mnScr = New System.Windows.Forms.ToolStripMenuItem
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
        Me.ctlEdit = New WindowsApplication1.ctlEdit
        Me.msEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExec
        '
        Me.btnExec.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.Location = New System.Drawing.Point(342, 488)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(101, 30)
        Me.btnExec.TabIndex = 46
        Me.btnExec.Text = "実　行"
        Me.btnExec.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(12, 488)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 30)
        Me.btnClose.TabIndex = 47
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'msEdit
        '
        Me.msEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnScr})
        Me.msEdit.Location = New System.Drawing.Point(0, 0)
        Me.msEdit.Name = "msEdit"
        Me.msEdit.Size = New System.Drawing.Size(455, 24)
        Me.msEdit.TabIndex = 48
        Me.msEdit.Text = "MenuStrip1"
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
        'ctlEdit
        '
        Me.ctlEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctlEdit.Location = New System.Drawing.Point(0, 27)
        Me.ctlEdit.Name = "ctlEdit"
        Me.ctlEdit.prpA = ""
        Me.ctlEdit.prpB = ""
        Me.ctlEdit.prpC = ""
        Me.ctlEdit.prpCharCase = False
        Me.ctlEdit.prpExec = WindowsApplication1.ctlEdit.ExecKbn.None
        Me.ctlEdit.prpIgnoreBlank = False
        Me.ctlEdit.prpSave = WindowsApplication1.ctlEdit.SaveKbn.SaveNon
        Me.ctlEdit.prpSaveExt = ""
        Me.ctlEdit.prpSaveRootDir = ""
        Me.ctlEdit.prpSelectExec = -1
        Me.ctlEdit.prpTarget = WindowsApplication1.ctlEdit.ExecTarget.TargetNone
        Me.ctlEdit.prpX = 0
        Me.ctlEdit.prpY = 0
        Me.ctlEdit.Size = New System.Drawing.Size(455, 455)
        Me.ctlEdit.TabIndex = 45
        '
        'frmSetEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(455, 521)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnExec)
        Me.Controls.Add(Me.ctlEdit)
        Me.Controls.Add(Me.msEdit)
        Me.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msEdit
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LikeGrep - 編集処理設定"
        Me.msEdit.ResumeLayout(False)
        Me.msEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ctlEdit As WindowsApplication1.ctlEdit
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents msEdit As System.Windows.Forms.MenuStrip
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
End Class
