<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExt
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExt))
    Me.lstExt = New System.Windows.Forms.ListBox
    Me.txtExt = New System.Windows.Forms.TextBox
    Me.btnAdd = New System.Windows.Forms.Button
    Me.btnDel = New System.Windows.Forms.Button
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'lstExt
    '
    Me.lstExt.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.lstExt.FormattingEnabled = True
    Me.lstExt.HorizontalScrollbar = True
    Me.lstExt.ItemHeight = 15
    Me.lstExt.Location = New System.Drawing.Point(8, 8)
    Me.lstExt.MultiColumn = True
    Me.lstExt.Name = "lstExt"
    Me.lstExt.ScrollAlwaysVisible = True
    Me.lstExt.Size = New System.Drawing.Size(312, 184)
    Me.lstExt.Sorted = True
    Me.lstExt.TabIndex = 0
    '
    'txtExt
    '
    Me.txtExt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtExt.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txtExt.Location = New System.Drawing.Point(8, 200)
    Me.txtExt.Name = "txtExt"
    Me.txtExt.Size = New System.Drawing.Size(120, 22)
    Me.txtExt.TabIndex = 1
    '
    'btnAdd
    '
    Me.btnAdd.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnAdd.Location = New System.Drawing.Point(136, 200)
    Me.btnAdd.Name = "btnAdd"
    Me.btnAdd.Size = New System.Drawing.Size(64, 24)
    Me.btnAdd.TabIndex = 2
    Me.btnAdd.Text = "追加"
    Me.btnAdd.UseVisualStyleBackColor = True
    '
    'btnDel
    '
    Me.btnDel.Enabled = False
    Me.btnDel.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnDel.Location = New System.Drawing.Point(256, 200)
    Me.btnDel.Name = "btnDel"
    Me.btnDel.Size = New System.Drawing.Size(64, 24)
    Me.btnDel.TabIndex = 3
    Me.btnDel.Text = "削除"
    Me.btnDel.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 240)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(315, 13)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "拡張子の入力はピリオドを含まないでください。"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label2.Location = New System.Drawing.Point(16, 256)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(168, 13)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "例) 「.txt」 → 「txt」"
    '
    'frmExt
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(326, 275)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.btnDel)
    Me.Controls.Add(Me.btnAdd)
    Me.Controls.Add(Me.txtExt)
    Me.Controls.Add(Me.lstExt)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmExt"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "LikeGrep - 処理対象外の拡張子設定"
    Me.TopMost = True
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lstExt As System.Windows.Forms.ListBox
  Friend WithEvents txtExt As System.Windows.Forms.TextBox
  Friend WithEvents btnAdd As System.Windows.Forms.Button
  Friend WithEvents btnDel As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
