<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiskCheck
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSep3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSep4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents cboDrive As System.Windows.Forms.ComboBox
	Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonFont As System.Windows.Forms.FontDialog
	Public dlgCommonColor As System.Windows.Forms.ColorDialog
	Public dlgCommonPrint As System.Windows.Forms.PrintDialog
	Public WithEvents cmdCheck As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdSend As System.Windows.Forms.Button
	Public WithEvents lblDrive As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Friend WithEvents msgErrorList As System.Windows.Forms.DataGridView
	Public WithEvents lblMsg1 As System.Windows.Forms.Label
	Public WithEvents lblMsg2 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiskCheck))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
Me.linMnubar2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
Me.linMnubar1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuSep3 = New System.Windows.Forms.ToolStripSeparator()
Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
Me.mnuSep4 = New System.Windows.Forms.ToolStripSeparator()
Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem()
Me.cboDrive = New System.Windows.Forms.ComboBox()
Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog()
Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog()
Me.dlgCommonFont = New System.Windows.Forms.FontDialog()
Me.dlgCommonColor = New System.Windows.Forms.ColorDialog()
Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog()
Me.cmdCheck = New System.Windows.Forms.Button()
Me.cmdClose = New System.Windows.Forms.Button()
Me.cmdSend = New System.Windows.Forms.Button()
Me.lblDrive = New System.Windows.Forms.Label()
Me.lblTitle = New System.Windows.Forms.Label()
Me.msgErrorList = New System.Windows.Forms.DataGridView()
Me.lblMsg1 = New System.Windows.Forms.Label()
Me.lblMsg2 = New System.Windows.Forms.Label()
Me.MainMenu1.SuspendLayout()
CType(Me.msgErrorList, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'ShapeContainer1
'
Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
Me.ShapeContainer1.Name = "ShapeContainer1"
Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
Me.ShapeContainer1.Size = New System.Drawing.Size(692, 406)
Me.ShapeContainer1.TabIndex = 7
Me.ShapeContainer1.TabStop = False
'
'linMnubar2
'
Me.linMnubar2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
Me.linMnubar2.Name = "linMnubar2"
Me.linMnubar2.X1 = 4
Me.linMnubar2.X2 = 584
Me.linMnubar2.Y1 = 1
Me.linMnubar2.Y2 = 1
'
'linMnubar1
'
Me.linMnubar1.BorderColor = System.Drawing.Color.White
Me.linMnubar1.BorderWidth = 2
Me.linMnubar1.Name = "linMnubar1"
Me.linMnubar1.X1 = 4
Me.linMnubar1.X2 = 584
Me.linMnubar1.Y1 = 2
Me.linMnubar1.Y2 = 2
'
'MainMenu1
'
Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp})
Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
Me.MainMenu1.Name = "MainMenu1"
Me.MainMenu1.Size = New System.Drawing.Size(692, 26)
Me.MainMenu1.TabIndex = 5
'
'mnuFile
'
Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuSep1, Me.mnuPrint, Me.mnuSep2, Me.mnuClose, Me.mnuExit})
Me.mnuFile.Name = "mnuFile"
Me.mnuFile.Size = New System.Drawing.Size(85, 22)
Me.mnuFile.Text = "ファイル(&F)"
'
'mnuSave
'
Me.mnuSave.Name = "mnuSave"
Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
Me.mnuSave.Size = New System.Drawing.Size(226, 22)
Me.mnuSave.Text = "変更を保存(&S)..."
'
'mnuSep1
'
Me.mnuSep1.Name = "mnuSep1"
Me.mnuSep1.Size = New System.Drawing.Size(223, 6)
'
'mnuPrint
'
Me.mnuPrint.Name = "mnuPrint"
Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
Me.mnuPrint.Size = New System.Drawing.Size(226, 22)
Me.mnuPrint.Text = "一覧表印刷(&P)"
'
'mnuSep2
'
Me.mnuSep2.Name = "mnuSep2"
Me.mnuSep2.Size = New System.Drawing.Size(223, 6)
'
'mnuClose
'
Me.mnuClose.Name = "mnuClose"
Me.mnuClose.Size = New System.Drawing.Size(226, 22)
Me.mnuClose.Text = "閉じる(&C)"
'
'mnuExit
'
Me.mnuExit.Name = "mnuExit"
Me.mnuExit.Size = New System.Drawing.Size(226, 22)
Me.mnuExit.Text = "アプリケーションの終了(&X)"
'
'mnuEdit
'
Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuSep3, Me.mnuClear})
Me.mnuEdit.Name = "mnuEdit"
Me.mnuEdit.Size = New System.Drawing.Size(61, 22)
Me.mnuEdit.Text = "編集(&E)"
'
'mnuCut
'
Me.mnuCut.Name = "mnuCut"
Me.mnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
Me.mnuCut.Size = New System.Drawing.Size(189, 22)
Me.mnuCut.Text = "切り取り(&T)"
'
'mnuCopy
'
Me.mnuCopy.Name = "mnuCopy"
Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
Me.mnuCopy.Size = New System.Drawing.Size(189, 22)
Me.mnuCopy.Text = "コピー(&C)"
'
'mnuPaste
'
Me.mnuPaste.Name = "mnuPaste"
Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
Me.mnuPaste.Size = New System.Drawing.Size(189, 22)
Me.mnuPaste.Text = "貼り付け(&P)"
'
'mnuSep3
'
Me.mnuSep3.Name = "mnuSep3"
Me.mnuSep3.Size = New System.Drawing.Size(186, 6)
'
'mnuClear
'
Me.mnuClear.Name = "mnuClear"
Me.mnuClear.Size = New System.Drawing.Size(189, 22)
Me.mnuClear.Text = "クリア(&A)"
'
'mnuHelp
'
Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuSep4, Me.mnuVersion})
Me.mnuHelp.Name = "mnuHelp"
Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
Me.mnuHelp.Text = "ヘルプ(&H)"
'
'mnuHelpContents
'
Me.mnuHelpContents.Name = "mnuHelpContents"
Me.mnuHelpContents.ShortcutKeys = System.Windows.Forms.Keys.F1
Me.mnuHelpContents.Size = New System.Drawing.Size(189, 22)
Me.mnuHelpContents.Text = "ヘルプの表示(&D)"
'
'mnuSep4
'
Me.mnuSep4.Name = "mnuSep4"
Me.mnuSep4.Size = New System.Drawing.Size(186, 6)
'
'mnuVersion
'
Me.mnuVersion.Name = "mnuVersion"
Me.mnuVersion.Size = New System.Drawing.Size(189, 22)
Me.mnuVersion.Text = "バージョン情報(&A)"
'
'cboDrive
'
Me.cboDrive.BackColor = System.Drawing.SystemColors.Window
Me.cboDrive.Cursor = System.Windows.Forms.Cursors.Default
Me.cboDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cboDrive.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboDrive.Location = New System.Drawing.Point(70, 65)
Me.cboDrive.Name = "cboDrive"
Me.cboDrive.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboDrive.Size = New System.Drawing.Size(164, 20)
Me.cboDrive.TabIndex = 0
'
'cmdCheck
'
Me.cmdCheck.BackColor = System.Drawing.SystemColors.Control
Me.cmdCheck.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCheck.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCheck.Location = New System.Drawing.Point(592, 58)
Me.cmdCheck.Name = "cmdCheck"
Me.cmdCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCheck.Size = New System.Drawing.Size(82, 29)
Me.cmdCheck.TabIndex = 1
Me.cmdCheck.Text = "チェック(&K)"
Me.cmdCheck.UseVisualStyleBackColor = False
'
'cmdClose
'
Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClose.Location = New System.Drawing.Point(356, 372)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClose.Size = New System.Drawing.Size(82, 29)
Me.cmdClose.TabIndex = 4
Me.cmdClose.Text = "閉じる(&C)"
Me.cmdClose.UseVisualStyleBackColor = False
'
'cmdSend
'
Me.cmdSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.cmdSend.BackColor = System.Drawing.SystemColors.Control
Me.cmdSend.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdSend.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdSend.Location = New System.Drawing.Point(254, 372)
Me.cmdSend.Name = "cmdSend"
Me.cmdSend.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdSend.Size = New System.Drawing.Size(82, 29)
Me.cmdSend.TabIndex = 3
Me.cmdSend.Text = "送付状(&S)"
Me.cmdSend.UseVisualStyleBackColor = False
'
'lblDrive
'
Me.lblDrive.BackColor = System.Drawing.SystemColors.Control
Me.lblDrive.Cursor = System.Windows.Forms.Cursors.Default
Me.lblDrive.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblDrive.Location = New System.Drawing.Point(3, 68)
Me.lblDrive.Name = "lblDrive"
Me.lblDrive.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblDrive.Size = New System.Drawing.Size(68, 17)
Me.lblDrive.TabIndex = 6
Me.lblDrive.Text = "ドライブ :"
'
'lblTitle
'
Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblTitle.Location = New System.Drawing.Point(180, 33)
Me.lblTitle.Name = "lblTitle"
Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblTitle.Size = New System.Drawing.Size(333, 20)
Me.lblTitle.TabIndex = 5
Me.lblTitle.Text = "媒体チェック"
Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'msgErrorList
'
Me.msgErrorList.AllowUserToAddRows = False
Me.msgErrorList.AllowUserToDeleteRows = False
Me.msgErrorList.AllowUserToResizeRows = False
Me.msgErrorList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.msgErrorList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.msgErrorList.Location = New System.Drawing.Point(3, 92)
Me.msgErrorList.Name = "msgErrorList"
Me.msgErrorList.ReadOnly = True
Me.msgErrorList.RowTemplate.Height = 21
Me.msgErrorList.ShowCellToolTips = False
Me.msgErrorList.Size = New System.Drawing.Size(685, 267)
Me.msgErrorList.StandardTab = True
Me.msgErrorList.TabIndex = 2
'
'lblMsg1
'
Me.lblMsg1.BackColor = System.Drawing.SystemColors.Control
Me.lblMsg1.Cursor = System.Windows.Forms.Cursors.Default
Me.lblMsg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.lblMsg1.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMsg1.Location = New System.Drawing.Point(240, 58)
Me.lblMsg1.Name = "lblMsg1"
Me.lblMsg1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblMsg1.Size = New System.Drawing.Size(297, 17)
Me.lblMsg1.TabIndex = 8
Me.lblMsg1.Text = "（注意）チェックする媒体を先にセットしてから"
Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblMsg2
'
Me.lblMsg2.BackColor = System.Drawing.SystemColors.Control
Me.lblMsg2.Cursor = System.Windows.Forms.Cursors.Default
Me.lblMsg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.lblMsg2.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMsg2.Location = New System.Drawing.Point(291, 75)
Me.lblMsg2.Name = "lblMsg2"
Me.lblMsg2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblMsg2.Size = New System.Drawing.Size(183, 14)
Me.lblMsg2.TabIndex = 9
Me.lblMsg2.Text = "ドライブを選択して下さい。"
Me.lblMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'frmDiskCheck
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(692, 406)
Me.Controls.Add(Me.lblMsg2)
Me.Controls.Add(Me.lblMsg1)
Me.Controls.Add(Me.msgErrorList)
Me.Controls.Add(Me.cboDrive)
Me.Controls.Add(Me.cmdCheck)
Me.Controls.Add(Me.cmdClose)
Me.Controls.Add(Me.cmdSend)
Me.Controls.Add(Me.lblDrive)
Me.Controls.Add(Me.lblTitle)
Me.Controls.Add(Me.MainMenu1)
Me.Controls.Add(Me.ShapeContainer1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(4, 42)
Me.MinimizeBox = False
Me.Name = "frmDiskCheck"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "媒体チェック"
Me.MainMenu1.ResumeLayout(False)
Me.MainMenu1.PerformLayout()
CType(Me.msgErrorList, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region
End Class
