<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.grpArea = New System.Windows.Forms.GroupBox
        Me.btnSetArea = New System.Windows.Forms.Button
        Me.txtOptArea = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblSearchFile = New System.Windows.Forms.Label
        Me.txtSearchFile = New System.Windows.Forms.TextBox
        Me.lblSearchFolder = New System.Windows.Forms.Label
        Me.txtSearchFolder = New System.Windows.Forms.TextBox
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.mnSet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnSetExt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnSetEditor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnSetExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnOption = New System.Windows.Forms.ToolStripMenuItem
        Me.mnOptionMsg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnOptionMsgArea = New System.Windows.Forms.ToolStripMenuItem
        Me.mnOptionMsgFind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnOptionMsgEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnOptionConn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnHelpVer = New System.Windows.Forms.ToolStripMenuItem
        Me.fbdFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.btnFindToEdit = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnFind = New System.Windows.Forms.Button
        Me.grpFind = New System.Windows.Forms.GroupBox
        Me.btnSetFind = New System.Windows.Forms.Button
        Me.txtOptFind = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFormula = New System.Windows.Forms.TextBox
        Me.grpEdit = New System.Windows.Forms.GroupBox
        Me.txtExample = New System.Windows.Forms.TextBox
        Me.btnSetEdit = New System.Windows.Forms.Button
        Me.txtSaveSet = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtOptEdit = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtExec = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTarget = New System.Windows.Forms.TextBox
        Me.grpArea.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.grpFind.SuspendLayout()
        Me.grpEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpArea
        '
        Me.grpArea.Controls.Add(Me.btnSetArea)
        Me.grpArea.Controls.Add(Me.txtOptArea)
        Me.grpArea.Controls.Add(Me.Label7)
        Me.grpArea.Controls.Add(Me.lblSearchFile)
        Me.grpArea.Controls.Add(Me.txtSearchFile)
        Me.grpArea.Controls.Add(Me.lblSearchFolder)
        Me.grpArea.Controls.Add(Me.txtSearchFolder)
        Me.grpArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpArea.Location = New System.Drawing.Point(8, 30)
        Me.grpArea.Name = "grpArea"
        Me.grpArea.Size = New System.Drawing.Size(912, 98)
        Me.grpArea.TabIndex = 32
        Me.grpArea.TabStop = False
        '
        'btnSetArea
        '
        Me.btnSetArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSetArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetArea.Location = New System.Drawing.Point(6, 0)
        Me.btnSetArea.Name = "btnSetArea"
        Me.btnSetArea.Size = New System.Drawing.Size(134, 24)
        Me.btnSetArea.TabIndex = 0
        Me.btnSetArea.Text = "範 囲 指 定"
        Me.btnSetArea.UseVisualStyleBackColor = False
        '
        'txtOptArea
        '
        Me.txtOptArea.BackColor = System.Drawing.Color.White
        Me.txtOptArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOptArea.Location = New System.Drawing.Point(128, 69)
        Me.txtOptArea.Name = "txtOptArea"
        Me.txtOptArea.ReadOnly = True
        Me.txtOptArea.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtOptArea.Size = New System.Drawing.Size(776, 19)
        Me.txtOptArea.TabIndex = 27
        Me.txtOptArea.TabStop = False
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 19)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "オプション"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSearchFile
        '
        Me.lblSearchFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSearchFile.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSearchFile.Location = New System.Drawing.Point(16, 31)
        Me.lblSearchFile.Name = "lblSearchFile"
        Me.lblSearchFile.Size = New System.Drawing.Size(112, 19)
        Me.lblSearchFile.TabIndex = 20
        Me.lblSearchFile.Text = "対象ファイル"
        Me.lblSearchFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSearchFile
        '
        Me.txtSearchFile.BackColor = System.Drawing.Color.White
        Me.txtSearchFile.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSearchFile.Location = New System.Drawing.Point(128, 31)
        Me.txtSearchFile.Name = "txtSearchFile"
        Me.txtSearchFile.ReadOnly = True
        Me.txtSearchFile.Size = New System.Drawing.Size(776, 19)
        Me.txtSearchFile.TabIndex = 19
        Me.txtSearchFile.TabStop = False
        '
        'lblSearchFolder
        '
        Me.lblSearchFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSearchFolder.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSearchFolder.Location = New System.Drawing.Point(16, 50)
        Me.lblSearchFolder.Name = "lblSearchFolder"
        Me.lblSearchFolder.Size = New System.Drawing.Size(112, 19)
        Me.lblSearchFolder.TabIndex = 21
        Me.lblSearchFolder.Text = "対象フォルダ"
        Me.lblSearchFolder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSearchFolder
        '
        Me.txtSearchFolder.AllowDrop = True
        Me.txtSearchFolder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearchFolder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.txtSearchFolder.BackColor = System.Drawing.Color.White
        Me.txtSearchFolder.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSearchFolder.Location = New System.Drawing.Point(128, 50)
        Me.txtSearchFolder.Name = "txtSearchFolder"
        Me.txtSearchFolder.ReadOnly = True
        Me.txtSearchFolder.Size = New System.Drawing.Size(776, 19)
        Me.txtSearchFolder.TabIndex = 23
        Me.txtSearchFolder.TabStop = False
        '
        'msMain
        '
        Me.msMain.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSet, Me.mnOption, Me.mnHelp})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(927, 24)
        Me.msMain.TabIndex = 43
        Me.msMain.Text = "MenuStrip1"
        '
        'mnSet
        '
        Me.mnSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSetExt, Me.mnSetEditor, Me.ToolStripSeparator1, Me.mnSetExit})
        Me.mnSet.Name = "mnSet"
        Me.mnSet.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnSet.Size = New System.Drawing.Size(59, 20)
        Me.mnSet.Text = "設定(&S)"
        '
        'mnSetExt
        '
        Me.mnSetExt.Name = "mnSetExt"
        Me.mnSetExt.ShortcutKeyDisplayString = ""
        Me.mnSetExt.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnSetExt.ShowShortcutKeys = False
        Me.mnSetExt.Size = New System.Drawing.Size(197, 22)
        Me.mnSetExt.Text = "処理対象外拡張子(&G)..."
        '
        'mnSetEditor
        '
        Me.mnSetEditor.Name = "mnSetEditor"
        Me.mnSetEditor.ShortcutKeyDisplayString = ""
        Me.mnSetEditor.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnSetEditor.ShowShortcutKeys = False
        Me.mnSetEditor.Size = New System.Drawing.Size(197, 22)
        Me.mnSetEditor.Text = "外部エディタ設定(&E)..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(194, 6)
        '
        'mnSetExit
        '
        Me.mnSetExit.Name = "mnSetExit"
        Me.mnSetExit.ShortcutKeyDisplayString = ""
        Me.mnSetExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnSetExit.ShowShortcutKeys = False
        Me.mnSetExit.Size = New System.Drawing.Size(197, 22)
        Me.mnSetExit.Text = "終了(X)"
        '
        'mnOption
        '
        Me.mnOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnOptionMsg, Me.mnOptionConn})
        Me.mnOption.Name = "mnOption"
        Me.mnOption.Size = New System.Drawing.Size(95, 20)
        Me.mnOption.Text = "オプション(&O)"
        '
        'mnOptionMsg
        '
        Me.mnOptionMsg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnOptionMsgArea, Me.mnOptionMsgFind, Me.mnOptionMsgEdit})
        Me.mnOptionMsg.Name = "mnOptionMsg"
        Me.mnOptionMsg.Size = New System.Drawing.Size(243, 22)
        Me.mnOptionMsg.Text = "終了確認メッセージを表示"
        '
        'mnOptionMsgArea
        '
        Me.mnOptionMsgArea.CheckOnClick = True
        Me.mnOptionMsgArea.Name = "mnOptionMsgArea"
        Me.mnOptionMsgArea.Size = New System.Drawing.Size(166, 22)
        Me.mnOptionMsgArea.Text = "範囲指定画面"
        '
        'mnOptionMsgFind
        '
        Me.mnOptionMsgFind.CheckOnClick = True
        Me.mnOptionMsgFind.Name = "mnOptionMsgFind"
        Me.mnOptionMsgFind.Size = New System.Drawing.Size(166, 22)
        Me.mnOptionMsgFind.Text = "検索設定画面"
        '
        'mnOptionMsgEdit
        '
        Me.mnOptionMsgEdit.CheckOnClick = True
        Me.mnOptionMsgEdit.Name = "mnOptionMsgEdit"
        Me.mnOptionMsgEdit.Size = New System.Drawing.Size(166, 22)
        Me.mnOptionMsgEdit.Text = "編集処理設定画面"
        '
        'mnOptionConn
        '
        Me.mnOptionConn.CheckOnClick = True
        Me.mnOptionConn.Name = "mnOptionConn"
        Me.mnOptionConn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.mnOptionConn.Size = New System.Drawing.Size(243, 22)
        Me.mnOptionConn.Text = "検索接続詞を日本語表記"
        '
        'mnHelp
        '
        Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnHelpVer})
        Me.mnHelp.Name = "mnHelp"
        Me.mnHelp.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnHelp.Size = New System.Drawing.Size(71, 20)
        Me.mnHelp.Text = "ヘルプ(&H)"
        '
        'mnHelpVer
        '
        Me.mnHelpVer.Name = "mnHelpVer"
        Me.mnHelpVer.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnHelpVer.ShowShortcutKeys = False
        Me.mnHelpVer.Size = New System.Drawing.Size(185, 22)
        Me.mnHelpVer.Text = "バージョン情報(&A)..."
        '
        'btnFindToEdit
        '
        Me.btnFindToEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFindToEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFindToEdit.Location = New System.Drawing.Point(840, 31)
        Me.btnFindToEdit.Name = "btnFindToEdit"
        Me.btnFindToEdit.Size = New System.Drawing.Size(64, 57)
        Me.btnFindToEdit.TabIndex = 4
        Me.btnFindToEdit.Text = "検 索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "↓" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "編 集"
        Me.btnFindToEdit.UseVisualStyleBackColor = False
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(840, 127)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 57)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "編 集"
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'btnFind
        '
        Me.btnFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFind.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFind.Location = New System.Drawing.Point(840, 31)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(64, 57)
        Me.btnFind.TabIndex = 3
        Me.btnFind.Text = "検 索"
        Me.btnFind.UseVisualStyleBackColor = False
        '
        'grpFind
        '
        Me.grpFind.Controls.Add(Me.btnSetFind)
        Me.grpFind.Controls.Add(Me.txtOptFind)
        Me.grpFind.Controls.Add(Me.btnFind)
        Me.grpFind.Controls.Add(Me.Label2)
        Me.grpFind.Controls.Add(Me.Label1)
        Me.grpFind.Controls.Add(Me.txtFormula)
        Me.grpFind.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpFind.Location = New System.Drawing.Point(8, 134)
        Me.grpFind.Name = "grpFind"
        Me.grpFind.Size = New System.Drawing.Size(912, 98)
        Me.grpFind.TabIndex = 49
        Me.grpFind.TabStop = False
        '
        'btnSetFind
        '
        Me.btnSetFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSetFind.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetFind.Location = New System.Drawing.Point(6, 0)
        Me.btnSetFind.Name = "btnSetFind"
        Me.btnSetFind.Size = New System.Drawing.Size(134, 24)
        Me.btnSetFind.TabIndex = 1
        Me.btnSetFind.Text = "検 索 設 定"
        Me.btnSetFind.UseVisualStyleBackColor = False
        '
        'txtOptFind
        '
        Me.txtOptFind.BackColor = System.Drawing.Color.White
        Me.txtOptFind.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOptFind.Location = New System.Drawing.Point(128, 69)
        Me.txtOptFind.Name = "txtOptFind"
        Me.txtOptFind.ReadOnly = True
        Me.txtOptFind.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtOptFind.Size = New System.Drawing.Size(704, 19)
        Me.txtOptFind.TabIndex = 23
        Me.txtOptFind.TabStop = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 19)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "オプション"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 38)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "条　件　式"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFormula
        '
        Me.txtFormula.BackColor = System.Drawing.Color.White
        Me.txtFormula.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFormula.Location = New System.Drawing.Point(128, 31)
        Me.txtFormula.Multiline = True
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.ReadOnly = True
        Me.txtFormula.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtFormula.Size = New System.Drawing.Size(704, 38)
        Me.txtFormula.TabIndex = 0
        Me.txtFormula.TabStop = False
        '
        'grpEdit
        '
        Me.grpEdit.Controls.Add(Me.txtExample)
        Me.grpEdit.Controls.Add(Me.btnSetEdit)
        Me.grpEdit.Controls.Add(Me.btnEdit)
        Me.grpEdit.Controls.Add(Me.txtSaveSet)
        Me.grpEdit.Controls.Add(Me.btnFindToEdit)
        Me.grpEdit.Controls.Add(Me.Label6)
        Me.grpEdit.Controls.Add(Me.txtOptEdit)
        Me.grpEdit.Controls.Add(Me.Label5)
        Me.grpEdit.Controls.Add(Me.txtExec)
        Me.grpEdit.Controls.Add(Me.Label3)
        Me.grpEdit.Controls.Add(Me.Label4)
        Me.grpEdit.Controls.Add(Me.txtTarget)
        Me.grpEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpEdit.Location = New System.Drawing.Point(8, 238)
        Me.grpEdit.Name = "grpEdit"
        Me.grpEdit.Size = New System.Drawing.Size(912, 195)
        Me.grpEdit.TabIndex = 50
        Me.grpEdit.TabStop = False
        '
        'txtExample
        '
        Me.txtExample.BackColor = System.Drawing.Color.White
        Me.txtExample.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtExample.Location = New System.Drawing.Point(128, 127)
        Me.txtExample.Multiline = True
        Me.txtExample.Name = "txtExample"
        Me.txtExample.ReadOnly = True
        Me.txtExample.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtExample.Size = New System.Drawing.Size(704, 57)
        Me.txtExample.TabIndex = 29
        Me.txtExample.TabStop = False
        '
        'btnSetEdit
        '
        Me.btnSetEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSetEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetEdit.Location = New System.Drawing.Point(6, 0)
        Me.btnSetEdit.Name = "btnSetEdit"
        Me.btnSetEdit.Size = New System.Drawing.Size(134, 24)
        Me.btnSetEdit.TabIndex = 2
        Me.btnSetEdit.Text = "編集処理設定"
        Me.btnSetEdit.UseVisualStyleBackColor = False
        '
        'txtSaveSet
        '
        Me.txtSaveSet.BackColor = System.Drawing.Color.White
        Me.txtSaveSet.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSaveSet.Location = New System.Drawing.Point(128, 107)
        Me.txtSaveSet.Multiline = True
        Me.txtSaveSet.Name = "txtSaveSet"
        Me.txtSaveSet.ReadOnly = True
        Me.txtSaveSet.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtSaveSet.Size = New System.Drawing.Size(704, 19)
        Me.txtSaveSet.TabIndex = 27
        Me.txtSaveSet.TabStop = False
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 77)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = vbCrLf & "保 存 設 定" & vbCrLf & vbCrLf & vbCrLf & "（例）"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtOptEdit
        '
        Me.txtOptEdit.BackColor = System.Drawing.Color.White
        Me.txtOptEdit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOptEdit.Location = New System.Drawing.Point(128, 88)
        Me.txtOptEdit.Name = "txtOptEdit"
        Me.txtOptEdit.ReadOnly = True
        Me.txtOptEdit.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtOptEdit.Size = New System.Drawing.Size(704, 19)
        Me.txtOptEdit.TabIndex = 25
        Me.txtOptEdit.TabStop = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 19)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "オプション"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtExec
        '
        Me.txtExec.BackColor = System.Drawing.Color.White
        Me.txtExec.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtExec.Location = New System.Drawing.Point(128, 50)
        Me.txtExec.Multiline = True
        Me.txtExec.Name = "txtExec"
        Me.txtExec.ReadOnly = True
        Me.txtExec.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtExec.Size = New System.Drawing.Size(704, 38)
        Me.txtExec.TabIndex = 23
        Me.txtExec.TabStop = False
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 38)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "処 理 内 容"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 19)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "処 理 対 象"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTarget
        '
        Me.txtTarget.BackColor = System.Drawing.Color.White
        Me.txtTarget.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTarget.Location = New System.Drawing.Point(128, 31)
        Me.txtTarget.Name = "txtTarget"
        Me.txtTarget.ReadOnly = True
        Me.txtTarget.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtTarget.Size = New System.Drawing.Size(704, 19)
        Me.txtTarget.TabIndex = 0
        Me.txtTarget.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(927, 438)
        Me.Controls.Add(Me.grpEdit)
        Me.Controls.Add(Me.grpFind)
        Me.Controls.Add(Me.grpArea)
        Me.Controls.Add(Me.msMain)
        Me.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LikeGrep"
        Me.grpArea.ResumeLayout(False)
        Me.grpArea.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.grpFind.ResumeLayout(False)
        Me.grpFind.PerformLayout()
        Me.grpEdit.ResumeLayout(False)
        Me.grpEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpArea As System.Windows.Forms.GroupBox
    Friend WithEvents lblSearchFile As System.Windows.Forms.Label
    Friend WithEvents txtSearchFile As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchFolder As System.Windows.Forms.Label
    Friend WithEvents txtSearchFolder As System.Windows.Forms.TextBox
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSetExt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSetEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fbdFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnFindToEdit As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents grpFind As System.Windows.Forms.GroupBox
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOptFind As System.Windows.Forms.TextBox
    Friend WithEvents grpEdit As System.Windows.Forms.GroupBox
    Friend WithEvents txtExec As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTarget As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveSet As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtOptEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSetFind As System.Windows.Forms.Button
    Friend WithEvents btnSetEdit As System.Windows.Forms.Button
    Friend WithEvents txtExample As System.Windows.Forms.TextBox
    Friend WithEvents txtOptArea As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSetArea As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnSetExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHelpVer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOptionMsg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOptionMsgArea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOptionMsgFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOptionMsgEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOptionConn As System.Windows.Forms.ToolStripMenuItem

End Class
