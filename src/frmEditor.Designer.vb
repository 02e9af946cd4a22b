<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditor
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
    Me.txtEditor = New System.Windows.Forms.TextBox
    Me.btnSet = New System.Windows.Forms.Button
    Me.btnClose = New System.Windows.Forms.Button
    Me.Label1 = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'txtEditor
    '
    Me.txtEditor.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txtEditor.Location = New System.Drawing.Point(8, 8)
    Me.txtEditor.Name = "txtEditor"
    Me.txtEditor.Size = New System.Drawing.Size(472, 22)
    Me.txtEditor.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 40)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(420, 39)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "実行ファイル(.exe)のパスに続けて引数を指定します。" & vbCrLf & _
                     "%P はファイルのパス、%L は行番号に置き換えます。" & vbCrLf & _
                     "例) C:\editor\edit.exe ""%P"" /line:%L"
    '
    'btnSet
    '
    Me.btnSet.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnSet.Location = New System.Drawing.Point(344, 88)
    Me.btnSet.Name = "btnSet"
    Me.btnSet.Size = New System.Drawing.Size(64, 24)
    Me.btnSet.TabIndex = 2
    Me.btnSet.Text = "設定"
    Me.btnSet.UseVisualStyleBackColor = True
    '
    'btnClose
    '
    Me.btnClose.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnClose.Location = New System.Drawing.Point(416, 88)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(64, 24)
    Me.btnClose.TabIndex = 3
    Me.btnClose.Text = "閉じる"
    Me.btnClose.UseVisualStyleBackColor = True
    '
    'frmEditor
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(488, 120)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.btnSet)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.txtEditor)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmEditor"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "外部エディタ設定"
    Me.TopMost = True
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtEditor As System.Windows.Forms.TextBox
  Friend WithEvents btnSet As System.Windows.Forms.Button
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
