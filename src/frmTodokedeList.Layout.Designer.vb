Partial Class frmTodokedeList
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTodokedeList))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.linMnubar2 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.linMnubar1 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep3 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep4 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem
		Me.fraTaishyouNendo = New System.Windows.Forms.GroupBox
		Me.txtTaisyouYearD = New System.Windows.Forms.TextBox
		Me.lblTaisyouYearD = New System.Windows.Forms.Label
		Me.txtTaisyouYearM = New System.Windows.Forms.TextBox
		Me.txtTaisyouYearY = New System.Windows.Forms.TextBox
		Me.cboTaisyouYearG = New System.Windows.Forms.ComboBox
		Me.lblTaisyouYearM = New System.Windows.Forms.Label
		Me.lblTaisyouYearY = New System.Windows.Forms.Label
		Me.fraIdoType = New System.Windows.Forms.GroupBox
		Me.cboIdoType = New System.Windows.Forms.ComboBox
		Me.fraSchoolNo = New System.Windows.Forms.GroupBox
		Me.cboSchoolNo = New System.Windows.Forms.ComboBox
		Me.cmdList = New System.Windows.Forms.Button
		Me.fraRegistCount = New System.Windows.Forms.GroupBox
		Me.lblAllCount = New System.Windows.Forms.Label
		Me.lblAlreadyRegist = New System.Windows.Forms.Label
		Me.lblAlreadyCreate = New System.Windows.Forms.Label
		Me.lblSep1 = New System.Windows.Forms.Label
		Me.lblSep2 = New System.Windows.Forms.Label
		Me.lblSep3 = New System.Windows.Forms.Label
		Me.lblAlreadyRegistCount = New System.Windows.Forms.Label
		Me.lblTaisyouCount = New System.Windows.Forms.Label
		Me.lblAlreadyCreateCount = New System.Windows.Forms.Label
		Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog
		Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog
		Me.dlgCommonFont = New System.Windows.Forms.FontDialog
		Me.dlgCommonColor = New System.Windows.Forms.ColorDialog
		Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdRegist = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSaveEnd = New System.Windows.Forms.Button
		Me.lblTodokedeList2 = New System.Windows.Forms.Label
		Me.lblTodokedeList1 = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.msgMemberList = New System.Windows.Forms.DataGridView
		Me.cmdNew = New System.Windows.Forms.Button
		Me.cmdModify = New System.Windows.Forms.Button
		Me.MainMenu1.SuspendLayout()
		Me.fraTaishyouNendo.SuspendLayout()
		Me.fraIdoType.SuspendLayout()
		Me.fraSchoolNo.SuspendLayout()
		Me.fraRegistCount.SuspendLayout()
		CType(Me.msgMemberList, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(692, 471)
		Me.ShapeContainer1.TabIndex = 10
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
		Me.MainMenu1.TabIndex = 0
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
		'fraTaishyouNendo
		'
		Me.fraTaishyouNendo.BackColor = System.Drawing.SystemColors.Control
		Me.fraTaishyouNendo.Controls.Add(Me.txtTaisyouYearD)
		Me.fraTaishyouNendo.Controls.Add(Me.lblTaisyouYearD)
		Me.fraTaishyouNendo.Controls.Add(Me.txtTaisyouYearM)
		Me.fraTaishyouNendo.Controls.Add(Me.txtTaisyouYearY)
		Me.fraTaishyouNendo.Controls.Add(Me.cboTaisyouYearG)
		Me.fraTaishyouNendo.Controls.Add(Me.lblTaisyouYearM)
		Me.fraTaishyouNendo.Controls.Add(Me.lblTaisyouYearY)
		Me.fraTaishyouNendo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTaishyouNendo.Location = New System.Drawing.Point(344, 105)
		Me.fraTaishyouNendo.Name = "fraTaishyouNendo"
		Me.fraTaishyouNendo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTaishyouNendo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTaishyouNendo.Size = New System.Drawing.Size(178, 47)
		Me.fraTaishyouNendo.TabIndex = 7
		Me.fraTaishyouNendo.TabStop = False
		Me.fraTaishyouNendo.Text = "対象年度(年月、年月日)"
		'
		'txtTaisyouYearD
		'
		Me.txtTaisyouYearD.AcceptsReturn = True
		Me.txtTaisyouYearD.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaisyouYearD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaisyouYearD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaisyouYearD.Location = New System.Drawing.Point(138, 18)
		Me.txtTaisyouYearD.MaxLength = 2
		Me.txtTaisyouYearD.Name = "txtTaisyouYearD"
		Me.txtTaisyouYearD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaisyouYearD.Size = New System.Drawing.Size(20, 19)
		Me.txtTaisyouYearD.TabIndex = 5
		Me.txtTaisyouYearD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblTaisyouYearD
		'
		Me.lblTaisyouYearD.BackColor = System.Drawing.SystemColors.Control
		Me.lblTaisyouYearD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaisyouYearD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaisyouYearD.Location = New System.Drawing.Point(161, 24)
		Me.lblTaisyouYearD.Name = "lblTaisyouYearD"
		Me.lblTaisyouYearD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaisyouYearD.Size = New System.Drawing.Size(12, 17)
		Me.lblTaisyouYearD.TabIndex = 6
		Me.lblTaisyouYearD.Text = "日"
		'
		'txtTaisyouYearM
		'
		Me.txtTaisyouYearM.AcceptsReturn = True
		Me.txtTaisyouYearM.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaisyouYearM.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaisyouYearM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaisyouYearM.Location = New System.Drawing.Point(97, 18)
		Me.txtTaisyouYearM.MaxLength = 2
		Me.txtTaisyouYearM.Name = "txtTaisyouYearM"
		Me.txtTaisyouYearM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaisyouYearM.Size = New System.Drawing.Size(20, 19)
		Me.txtTaisyouYearM.TabIndex = 3
		Me.txtTaisyouYearM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtTaisyouYearY
		'
		Me.txtTaisyouYearY.AcceptsReturn = True
		Me.txtTaisyouYearY.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaisyouYearY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaisyouYearY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaisyouYearY.Location = New System.Drawing.Point(60, 18)
		Me.txtTaisyouYearY.MaxLength = 0
		Me.txtTaisyouYearY.Name = "txtTaisyouYearY"
		Me.txtTaisyouYearY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaisyouYearY.Size = New System.Drawing.Size(20, 19)
		Me.txtTaisyouYearY.TabIndex = 1
		Me.txtTaisyouYearY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cboTaisyouYearG
		'
		Me.cboTaisyouYearG.BackColor = System.Drawing.SystemColors.Window
		Me.cboTaisyouYearG.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTaisyouYearG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTaisyouYearG.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTaisyouYearG.Location = New System.Drawing.Point(7, 18)
		Me.cboTaisyouYearG.Name = "cboTaisyouYearG"
		Me.cboTaisyouYearG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTaisyouYearG.Size = New System.Drawing.Size(49, 20)
		Me.cboTaisyouYearG.TabIndex = 0
		'
		'lblTaisyouYearM
		'
		Me.lblTaisyouYearM.BackColor = System.Drawing.SystemColors.Control
		Me.lblTaisyouYearM.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaisyouYearM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaisyouYearM.Location = New System.Drawing.Point(120, 24)
		Me.lblTaisyouYearM.Name = "lblTaisyouYearM"
		Me.lblTaisyouYearM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaisyouYearM.Size = New System.Drawing.Size(12, 17)
		Me.lblTaisyouYearM.TabIndex = 4
		Me.lblTaisyouYearM.Text = "月"
		'
		'lblTaisyouYearY
		'
		Me.lblTaisyouYearY.BackColor = System.Drawing.SystemColors.Control
		Me.lblTaisyouYearY.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaisyouYearY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaisyouYearY.Location = New System.Drawing.Point(81, 24)
		Me.lblTaisyouYearY.Name = "lblTaisyouYearY"
		Me.lblTaisyouYearY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaisyouYearY.Size = New System.Drawing.Size(12, 17)
		Me.lblTaisyouYearY.TabIndex = 2
		Me.lblTaisyouYearY.Text = "年"
		'
		'fraIdoType
		'
		Me.fraIdoType.BackColor = System.Drawing.SystemColors.Control
		Me.fraIdoType.Controls.Add(Me.cboIdoType)
		Me.fraIdoType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraIdoType.Location = New System.Drawing.Point(103, 105)
		Me.fraIdoType.Name = "fraIdoType"
		Me.fraIdoType.Padding = New System.Windows.Forms.Padding(0)
		Me.fraIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraIdoType.Size = New System.Drawing.Size(235, 47)
		Me.fraIdoType.TabIndex = 6
		Me.fraIdoType.TabStop = False
		Me.fraIdoType.Text = "異動内容"
		'
		'cboIdoType
		'
		Me.cboIdoType.BackColor = System.Drawing.SystemColors.Window
		Me.cboIdoType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboIdoType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboIdoType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboIdoType.Location = New System.Drawing.Point(7, 18)
		Me.cboIdoType.Name = "cboIdoType"
		Me.cboIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboIdoType.Size = New System.Drawing.Size(221, 20)
		Me.cboIdoType.TabIndex = 0
		'
		'fraSchoolNo
		'
		Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
		Me.fraSchoolNo.Controls.Add(Me.cboSchoolNo)
		Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSchoolNo.Location = New System.Drawing.Point(3, 105)
		Me.fraSchoolNo.Name = "fraSchoolNo"
		Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSchoolNo.Size = New System.Drawing.Size(95, 47)
		Me.fraSchoolNo.TabIndex = 5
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
		'cmdList
		'
		Me.cmdList.BackColor = System.Drawing.SystemColors.Control
		Me.cmdList.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdList.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdList.Location = New System.Drawing.Point(528, 123)
		Me.cmdList.Name = "cmdList"
		Me.cmdList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdList.Size = New System.Drawing.Size(82, 29)
		Me.cmdList.TabIndex = 8
		Me.cmdList.Text = "一覧表示(&L)"
		Me.cmdList.UseVisualStyleBackColor = False
		'
		'fraRegistCount
		'
		Me.fraRegistCount.BackColor = System.Drawing.SystemColors.Control
		Me.fraRegistCount.Controls.Add(Me.lblAllCount)
		Me.fraRegistCount.Controls.Add(Me.lblAlreadyRegist)
		Me.fraRegistCount.Controls.Add(Me.lblAlreadyCreate)
		Me.fraRegistCount.Controls.Add(Me.lblSep1)
		Me.fraRegistCount.Controls.Add(Me.lblSep2)
		Me.fraRegistCount.Controls.Add(Me.lblSep3)
		Me.fraRegistCount.Controls.Add(Me.lblAlreadyRegistCount)
		Me.fraRegistCount.Controls.Add(Me.lblTaisyouCount)
		Me.fraRegistCount.Controls.Add(Me.lblAlreadyCreateCount)
		Me.fraRegistCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraRegistCount.Location = New System.Drawing.Point(528, 33)
		Me.fraRegistCount.Name = "fraRegistCount"
		Me.fraRegistCount.Padding = New System.Windows.Forms.Padding(0)
		Me.fraRegistCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRegistCount.Size = New System.Drawing.Size(157, 83)
		Me.fraRegistCount.TabIndex = 4
		Me.fraRegistCount.TabStop = False
		Me.fraRegistCount.Text = "登録状況"
		'
		'lblAllCount
		'
		Me.lblAllCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblAllCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAllCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAllCount.Location = New System.Drawing.Point(7, 22)
		Me.lblAllCount.Name = "lblAllCount"
		Me.lblAllCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAllCount.Size = New System.Drawing.Size(80, 17)
		Me.lblAllCount.TabIndex = 22
		Me.lblAllCount.Text = "届出対象者数"
		'
		'lblAlreadyRegist
		'
		Me.lblAlreadyRegist.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyRegist.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyRegist.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyRegist.Location = New System.Drawing.Point(7, 43)
		Me.lblAlreadyRegist.Name = "lblAlreadyRegist"
		Me.lblAlreadyRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyRegist.Size = New System.Drawing.Size(91, 17)
		Me.lblAlreadyRegist.TabIndex = 21
		Me.lblAlreadyRegist.Text = "届出登録済件数"
		'
		'lblAlreadyCreate
		'
		Me.lblAlreadyCreate.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyCreate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyCreate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyCreate.Location = New System.Drawing.Point(7, 63)
		Me.lblAlreadyCreate.Name = "lblAlreadyCreate"
		Me.lblAlreadyCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyCreate.Size = New System.Drawing.Size(91, 17)
		Me.lblAlreadyCreate.TabIndex = 20
		Me.lblAlreadyCreate.Text = "媒体作成済件数"
		'
		'lblSep1
		'
		Me.lblSep1.BackColor = System.Drawing.SystemColors.Control
		Me.lblSep1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSep1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSep1.Location = New System.Drawing.Point(99, 22)
		Me.lblSep1.Name = "lblSep1"
		Me.lblSep1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSep1.Size = New System.Drawing.Size(7, 17)
		Me.lblSep1.TabIndex = 19
		Me.lblSep1.Text = "："
		Me.lblSep1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblSep2
		'
		Me.lblSep2.BackColor = System.Drawing.SystemColors.Control
		Me.lblSep2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSep2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSep2.Location = New System.Drawing.Point(99, 42)
		Me.lblSep2.Name = "lblSep2"
		Me.lblSep2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSep2.Size = New System.Drawing.Size(7, 17)
		Me.lblSep2.TabIndex = 18
		Me.lblSep2.Text = "："
		Me.lblSep2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblSep3
		'
		Me.lblSep3.BackColor = System.Drawing.SystemColors.Control
		Me.lblSep3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSep3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSep3.Location = New System.Drawing.Point(99, 62)
		Me.lblSep3.Name = "lblSep3"
		Me.lblSep3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSep3.Size = New System.Drawing.Size(7, 17)
		Me.lblSep3.TabIndex = 17
		Me.lblSep3.Text = "："
		Me.lblSep3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblAlreadyRegistCount
		'
		Me.lblAlreadyRegistCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyRegistCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyRegistCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyRegistCount.Location = New System.Drawing.Point(107, 43)
		Me.lblAlreadyRegistCount.Name = "lblAlreadyRegistCount"
		Me.lblAlreadyRegistCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyRegistCount.Size = New System.Drawing.Size(45, 17)
		Me.lblAlreadyRegistCount.TabIndex = 16
		Me.lblAlreadyRegistCount.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTaisyouCount
		'
		Me.lblTaisyouCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblTaisyouCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaisyouCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaisyouCount.Location = New System.Drawing.Point(107, 22)
		Me.lblTaisyouCount.Name = "lblTaisyouCount"
		Me.lblTaisyouCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaisyouCount.Size = New System.Drawing.Size(45, 17)
		Me.lblTaisyouCount.TabIndex = 15
		Me.lblTaisyouCount.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblAlreadyCreateCount
		'
		Me.lblAlreadyCreateCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyCreateCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyCreateCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyCreateCount.Location = New System.Drawing.Point(107, 63)
		Me.lblAlreadyCreateCount.Name = "lblAlreadyCreateCount"
		Me.lblAlreadyCreateCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyCreateCount.Size = New System.Drawing.Size(45, 17)
		Me.lblAlreadyCreateCount.TabIndex = 14
		Me.lblAlreadyCreateCount.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdDelete
		'
		Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(597, 437)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(82, 29)
		Me.cmdDelete.TabIndex = 16
		Me.cmdDelete.Text = "取消(&D)"
		Me.cmdDelete.UseVisualStyleBackColor = False
		'
		'cmdRegist
		'
		Me.cmdRegist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdRegist.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRegist.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRegist.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRegist.Location = New System.Drawing.Point(502, 437)
		Me.cmdRegist.Name = "cmdRegist"
		Me.cmdRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRegist.Size = New System.Drawing.Size(82, 29)
		Me.cmdRegist.TabIndex = 15
		Me.cmdRegist.Text = "登録(&R)"
		Me.cmdRegist.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(204, 437)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(82, 29)
		Me.cmdPrint.TabIndex = 12
		Me.cmdPrint.Text = "印刷(&P)"
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(109, 437)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(82, 29)
		Me.cmdCancel.TabIndex = 11
		Me.cmdCancel.Text = "ｷｬﾝｾﾙ(&C)"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdSaveEnd
		'
		Me.cmdSaveEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdSaveEnd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveEnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveEnd.Location = New System.Drawing.Point(14, 437)
		Me.cmdSaveEnd.Name = "cmdSaveEnd"
		Me.cmdSaveEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveEnd.Size = New System.Drawing.Size(82, 29)
		Me.cmdSaveEnd.TabIndex = 10
		Me.cmdSaveEnd.Text = "保存終了(&X)"
		Me.cmdSaveEnd.UseVisualStyleBackColor = False
		'
		'lblTodokedeList2
		'
		Me.lblTodokedeList2.BackColor = System.Drawing.SystemColors.Control
		Me.lblTodokedeList2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTodokedeList2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTodokedeList2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTodokedeList2.Location = New System.Drawing.Point(9, 79)
		Me.lblTodokedeList2.Name = "lblTodokedeList2"
		Me.lblTodokedeList2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTodokedeList2.Size = New System.Drawing.Size(472, 17)
		Me.lblTodokedeList2.TabIndex = 3
		Me.lblTodokedeList2.Text = "選択後、一覧表示ボタンを押下して下さい。"
		'
		'lblTodokedeList1
		'
		Me.lblTodokedeList1.BackColor = System.Drawing.SystemColors.Control
		Me.lblTodokedeList1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTodokedeList1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTodokedeList1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTodokedeList1.Location = New System.Drawing.Point(9, 64)
		Me.lblTodokedeList1.Name = "lblTodokedeList1"
		Me.lblTodokedeList1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTodokedeList1.Size = New System.Drawing.Size(472, 17)
		Me.lblTodokedeList1.TabIndex = 2
		Me.lblTodokedeList1.Text = "学校記号番号、異動内容、対象年度(年月、年月日)を選択して下さい。"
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
		Me.lblTitle.TabIndex = 1
		Me.lblTitle.Text = "届出対象者一覧"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'msgMemberList
		'
		Me.msgMemberList.AllowUserToAddRows = False
		Me.msgMemberList.AllowUserToDeleteRows = False
		Me.msgMemberList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.msgMemberList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.msgMemberList.Location = New System.Drawing.Point(3, 158)
		Me.msgMemberList.Name = "msgMemberList"
		Me.msgMemberList.ReadOnly = True
		Me.msgMemberList.RowTemplate.Height = 21
		Me.msgMemberList.ShowCellToolTips = False
		Me.msgMemberList.Size = New System.Drawing.Size(691, 267)
		Me.msgMemberList.StandardTab = True
		Me.msgMemberList.TabIndex = 9
		'
		'cmdNew
		'
		Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew.Location = New System.Drawing.Point(405, 437)
		Me.cmdNew.Name = "cmdNew"
		Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNew.Size = New System.Drawing.Size(82, 29)
		Me.cmdNew.TabIndex = 13
		Me.cmdNew.Text = "追加(&I)"
		Me.cmdNew.UseVisualStyleBackColor = False
		'
		'cmdModify
		'
		Me.cmdModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdModify.BackColor = System.Drawing.SystemColors.Control
		Me.cmdModify.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdModify.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModify.Location = New System.Drawing.Point(501, 437)
		Me.cmdModify.Name = "cmdModify"
		Me.cmdModify.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdModify.Size = New System.Drawing.Size(82, 29)
		Me.cmdModify.TabIndex = 14
		Me.cmdModify.Text = "変更(&U)"
		Me.cmdModify.UseVisualStyleBackColor = False
		'
		'frmTodokedeList
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(692, 471)
		Me.Controls.Add(Me.cmdNew)
		Me.Controls.Add(Me.cmdModify)
		Me.Controls.Add(Me.msgMemberList)
		Me.Controls.Add(Me.fraTaishyouNendo)
		Me.Controls.Add(Me.fraIdoType)
		Me.Controls.Add(Me.fraSchoolNo)
		Me.Controls.Add(Me.cmdList)
		Me.Controls.Add(Me.fraRegistCount)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.cmdRegist)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSaveEnd)
		Me.Controls.Add(Me.lblTodokedeList2)
		Me.Controls.Add(Me.lblTodokedeList1)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 42)
		Me.MinimizeBox = False
		Me.Name = "frmTodokedeList"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "届出対象者一覧"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.fraTaishyouNendo.ResumeLayout(False)
		Me.fraTaishyouNendo.PerformLayout()
		Me.fraIdoType.ResumeLayout(False)
		Me.fraSchoolNo.ResumeLayout(False)
		Me.fraRegistCount.ResumeLayout(False)
		CType(Me.msgMemberList, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
