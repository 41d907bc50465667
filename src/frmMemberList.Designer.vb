<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemberList
#Region "Windows フォーム デザイナで必要です。"
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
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
	Public WithEvents cmdList As System.Windows.Forms.Button
	Public WithEvents lblRegistMember As System.Windows.Forms.Label
	Public WithEvents lblCount As System.Windows.Forms.Label
	Public WithEvents lblSep As System.Windows.Forms.Label
	Public WithEvents fraRegistNow As System.Windows.Forms.GroupBox
	Public WithEvents cboSchoolNo As System.Windows.Forms.ComboBox
	Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
	Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonFont As System.Windows.Forms.FontDialog
	Public dlgCommonColor As System.Windows.Forms.ColorDialog
	Public dlgCommonPrint As System.Windows.Forms.PrintDialog
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents cmdModify As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSaveEnd As System.Windows.Forms.Button
	Public WithEvents lblTitle As System.Windows.Forms.Label
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'修正するには、Windows フォーム デザイナを使用します。
	'コード エディタを使って修正しないでください。
		Friend WithEvents msgMemberList As System.Windows.Forms.DataGridView
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemberList))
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
        Me.cmdList = New System.Windows.Forms.Button()
        Me.fraRegistNow = New System.Windows.Forms.GroupBox()
        Me.lblRegistMember = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblSep = New System.Windows.Forms.Label()
        Me.fraSchoolNo = New System.Windows.Forms.GroupBox()
        Me.cboSchoolNo = New System.Windows.Forms.ComboBox()
        Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgCommonFont = New System.Windows.Forms.FontDialog()
        Me.dlgCommonColor = New System.Windows.Forms.ColorDialog()
        Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdModify = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveEnd = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.msgMemberList = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.fraRegistNow.SuspendLayout()
        Me.fraSchoolNo.SuspendLayout()
        CType(Me.msgMemberList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(692, 400)
        Me.ShapeContainer1.TabIndex = 12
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
        Me.MainMenu1.TabIndex = 13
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
        'cmdList
        '
        Me.cmdList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdList.Location = New System.Drawing.Point(109, 50)
        Me.cmdList.Name = "cmdList"
        Me.cmdList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdList.Size = New System.Drawing.Size(82, 29)
        Me.cmdList.TabIndex = 1
        Me.cmdList.Text = "一覧表示(&L)"
        Me.cmdList.UseVisualStyleBackColor = False
        '
        'fraRegistNow
        '
        Me.fraRegistNow.BackColor = System.Drawing.SystemColors.Control
        Me.fraRegistNow.Controls.Add(Me.lblRegistMember)
        Me.fraRegistNow.Controls.Add(Me.lblCount)
        Me.fraRegistNow.Controls.Add(Me.lblSep)
        Me.fraRegistNow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRegistNow.Location = New System.Drawing.Point(556, 33)
        Me.fraRegistNow.Name = "fraRegistNow"
        Me.fraRegistNow.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRegistNow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRegistNow.Size = New System.Drawing.Size(125, 46)
        Me.fraRegistNow.TabIndex = 11
        Me.fraRegistNow.TabStop = False
        Me.fraRegistNow.Text = "登録状況"
        '
        'lblRegistMember
        '
        Me.lblRegistMember.BackColor = System.Drawing.SystemColors.Control
        Me.lblRegistMember.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRegistMember.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRegistMember.Location = New System.Drawing.Point(12, 22)
        Me.lblRegistMember.Name = "lblRegistMember"
        Me.lblRegistMember.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRegistMember.Size = New System.Drawing.Size(54, 17)
        Me.lblRegistMember.TabIndex = 12
        Me.lblRegistMember.Text = "加入者数"
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCount.Location = New System.Drawing.Point(78, 22)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCount.Size = New System.Drawing.Size(40, 17)
        Me.lblCount.TabIndex = 14
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSep
        '
        Me.lblSep.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep.Location = New System.Drawing.Point(63, 21)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep.Size = New System.Drawing.Size(7, 17)
        Me.lblSep.TabIndex = 13
        Me.lblSep.Text = "："
        '
        'fraSchoolNo
        '
        Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolNo.Controls.Add(Me.cboSchoolNo)
        Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolNo.Location = New System.Drawing.Point(7, 33)
        Me.fraSchoolNo.Name = "fraSchoolNo"
        Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolNo.Size = New System.Drawing.Size(96, 47)
        Me.fraSchoolNo.TabIndex = 0
        Me.fraSchoolNo.TabStop = False
        Me.fraSchoolNo.Text = "学校記号番号"
        '
        'cboSchoolNo
        '
        Me.cboSchoolNo.BackColor = System.Drawing.SystemColors.Window
        Me.cboSchoolNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSchoolNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchoolNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSchoolNo.Location = New System.Drawing.Point(10, 18)
        Me.cboSchoolNo.Name = "cboSchoolNo"
        Me.cboSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSchoolNo.Size = New System.Drawing.Size(67, 20)
        Me.cboSchoolNo.TabIndex = 0
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(597, 365)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(82, 29)
        Me.cmdDelete.TabIndex = 8
        Me.cmdDelete.Text = "削除(&D)"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(406, 365)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(82, 29)
        Me.cmdNew.TabIndex = 6
        Me.cmdNew.Text = "追加(&I)"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdModify
        '
        Me.cmdModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdModify.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModify.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModify.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModify.Location = New System.Drawing.Point(502, 365)
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModify.Size = New System.Drawing.Size(82, 29)
        Me.cmdModify.TabIndex = 7
        Me.cmdModify.Text = "変更(&U)"
        Me.cmdModify.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(204, 365)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(82, 29)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(109, 365)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(82, 29)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "ｷｬﾝｾﾙ(&C)"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSaveEnd
        '
        Me.cmdSaveEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveEnd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveEnd.Location = New System.Drawing.Point(14, 365)
        Me.cmdSaveEnd.Name = "cmdSaveEnd"
        Me.cmdSaveEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveEnd.Size = New System.Drawing.Size(82, 29)
        Me.cmdSaveEnd.TabIndex = 3
        Me.cmdSaveEnd.Text = "保存終了(&X)"
        Me.cmdSaveEnd.UseVisualStyleBackColor = False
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
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Text = "加入者情報一覧"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'msgMemberList
        '
        Me.msgMemberList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msgMemberList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.msgMemberList.Location = New System.Drawing.Point(3, 86)
        Me.msgMemberList.Name = "msgMemberList"
        Me.msgMemberList.ReadOnly = True
        Me.msgMemberList.RowTemplate.Height = 21
        Me.msgMemberList.ShowCellToolTips = False
        Me.msgMemberList.Size = New System.Drawing.Size(691, 267)
        Me.msgMemberList.StandardTab = True
        Me.msgMemberList.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(348, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'frmMemberList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(692, 400)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.msgMemberList)
        Me.Controls.Add(Me.cmdList)
        Me.Controls.Add(Me.fraRegistNow)
        Me.Controls.Add(Me.fraSchoolNo)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdModify)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveEnd)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 42)
        Me.MinimizeBox = False
        Me.Name = "frmMemberList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "加入者情報一覧"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraRegistNow.ResumeLayout(False)
        Me.fraSchoolNo.ResumeLayout(False)
        CType(Me.msgMemberList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region
End Class
