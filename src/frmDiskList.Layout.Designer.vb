Partial Class frmDiskList
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiskList))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lstSikyuYM = New System.Windows.Forms.ListBox
		Me.lstSchoolNo = New System.Windows.Forms.ListBox
		Me.lstGetYMD = New System.Windows.Forms.ListBox
		Me.lstKaiteiYM = New System.Windows.Forms.ListBox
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
		Me.fraKiso = New System.Windows.Forms.GroupBox
		Me.cboTaisyouNendo = New System.Windows.Forms.ComboBox
		Me.fraSyoyo = New System.Windows.Forms.GroupBox
		Me.fraRegistCount = New System.Windows.Forms.GroupBox
		Me.lblAllCount = New System.Windows.Forms.Label
		Me.lblAlreadyRegist = New System.Windows.Forms.Label
		Me.lblAlreadyCreate = New System.Windows.Forms.Label
		Me.lblSep1 = New System.Windows.Forms.Label
		Me.lblSep2 = New System.Windows.Forms.Label
		Me.lblSep3 = New System.Windows.Forms.Label
		Me.lblTaisyouCount = New System.Windows.Forms.Label
		Me.lblAlreadyRegistCount = New System.Windows.Forms.Label
		Me.lblAlreadyCreateCount = New System.Windows.Forms.Label
		Me.cmdList = New System.Windows.Forms.Button
		Me.fraCreateKubun = New System.Windows.Forms.GroupBox
		Me.cboCreateKubun = New System.Windows.Forms.ComboBox
		Me.fraIdoType = New System.Windows.Forms.GroupBox
		Me.cboIdoCode = New System.Windows.Forms.ComboBox
		Me.fraSchoolNo = New System.Windows.Forms.GroupBox
		Me.cmdSelect = New System.Windows.Forms.Button
		Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog
		Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog
		Me.dlgCommonFont = New System.Windows.Forms.FontDialog
		Me.dlgCommonColor = New System.Windows.Forms.ColorDialog
		Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog
		Me.cmdCreate = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.lblDiskList2 = New System.Windows.Forms.Label
		Me.lblDiskList1 = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		Me.msgMemberList = New System.Windows.Forms.DataGridView
		Me.fraSyutoku = New System.Windows.Forms.GroupBox
		Me.fraHousyu = New System.Windows.Forms.GroupBox
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.MainMenu1.SuspendLayout()
		Me.fraKiso.SuspendLayout()
		Me.fraSyoyo.SuspendLayout()
		Me.fraRegistCount.SuspendLayout()
		Me.fraCreateKubun.SuspendLayout()
		Me.fraIdoType.SuspendLayout()
		Me.fraSchoolNo.SuspendLayout()
		CType(Me.msgMemberList, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraSyutoku.SuspendLayout()
		Me.fraHousyu.SuspendLayout()
		Me.SuspendLayout()
		'
		'lstSikyuYM
		'
		Me.lstSikyuYM.BackColor = System.Drawing.SystemColors.Window
		Me.lstSikyuYM.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSikyuYM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstSikyuYM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSikyuYM.Location = New System.Drawing.Point(7, 18)
		Me.lstSikyuYM.Name = "lstSikyuYM"
		Me.lstSikyuYM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSikyuYM.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.lstSikyuYM.Size = New System.Drawing.Size(132, 56)
		Me.lstSikyuYM.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.lstSikyuYM, "媒体作成対象年月を選択(複数選択可)。")
		'
		'lstSchoolNo
		'
		Me.lstSchoolNo.BackColor = System.Drawing.SystemColors.Window
		Me.lstSchoolNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSchoolNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstSchoolNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSchoolNo.Location = New System.Drawing.Point(5, 18)
		Me.lstSchoolNo.Name = "lstSchoolNo"
		Me.lstSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSchoolNo.Size = New System.Drawing.Size(75, 56)
		Me.lstSchoolNo.TabIndex = 0
		Me.lstSchoolNo.TabStop = False
		Me.ToolTip1.SetToolTip(Me.lstSchoolNo, "媒体作成対象校を選択（複数可）。")
		'
		'lstGetYMD
		'
		Me.lstGetYMD.BackColor = System.Drawing.SystemColors.Window
		Me.lstGetYMD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstGetYMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstGetYMD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstGetYMD.Location = New System.Drawing.Point(7, 18)
		Me.lstGetYMD.Name = "lstGetYMD"
		Me.lstGetYMD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstGetYMD.Size = New System.Drawing.Size(132, 56)
		Me.lstGetYMD.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.lstGetYMD, "媒体作成対象年月日を選択。")
		'
		'lstKaiteiYM
		'
		Me.lstKaiteiYM.BackColor = System.Drawing.SystemColors.Window
		Me.lstKaiteiYM.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstKaiteiYM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstKaiteiYM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstKaiteiYM.Location = New System.Drawing.Point(7, 18)
		Me.lstKaiteiYM.Name = "lstKaiteiYM"
		Me.lstKaiteiYM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstKaiteiYM.Size = New System.Drawing.Size(132, 56)
		Me.lstKaiteiYM.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.lstKaiteiYM, "媒体作成対象年月を選択。")
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(692, 501)
		Me.ShapeContainer1.TabIndex = 28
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
		Me.MainMenu1.TabIndex = 29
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
		'fraKiso
		'
		Me.fraKiso.BackColor = System.Drawing.SystemColors.Control
		Me.fraKiso.Controls.Add(Me.cboTaisyouNendo)
		Me.fraKiso.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraKiso.Location = New System.Drawing.Point(352, 135)
		Me.fraKiso.Name = "fraKiso"
		Me.fraKiso.Padding = New System.Windows.Forms.Padding(0)
		Me.fraKiso.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraKiso.Size = New System.Drawing.Size(147, 47)
		Me.fraKiso.TabIndex = 3
		Me.fraKiso.TabStop = False
		Me.fraKiso.Text = "対象年度"
		'
		'cboTaisyouNendo
		'
		Me.cboTaisyouNendo.BackColor = System.Drawing.SystemColors.Window
		Me.cboTaisyouNendo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTaisyouNendo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTaisyouNendo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTaisyouNendo.Location = New System.Drawing.Point(7, 18)
		Me.cboTaisyouNendo.Name = "cboTaisyouNendo"
		Me.cboTaisyouNendo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTaisyouNendo.Size = New System.Drawing.Size(114, 20)
		Me.cboTaisyouNendo.TabIndex = 0
		'
		'fraSyoyo
		'
		Me.fraSyoyo.BackColor = System.Drawing.SystemColors.Control
		Me.fraSyoyo.Controls.Add(Me.lstSikyuYM)
		Me.fraSyoyo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSyoyo.Location = New System.Drawing.Point(352, 99)
		Me.fraSyoyo.Name = "fraSyoyo"
		Me.fraSyoyo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSyoyo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSyoyo.Size = New System.Drawing.Size(147, 83)
		Me.fraSyoyo.TabIndex = 2
		Me.fraSyoyo.TabStop = False
		Me.fraSyoyo.Text = "対象年月"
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
		Me.fraRegistCount.Controls.Add(Me.lblTaisyouCount)
		Me.fraRegistCount.Controls.Add(Me.lblAlreadyRegistCount)
		Me.fraRegistCount.Controls.Add(Me.lblAlreadyCreateCount)
		Me.fraRegistCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraRegistCount.Location = New System.Drawing.Point(557, 33)
		Me.fraRegistCount.Name = "fraRegistCount"
		Me.fraRegistCount.Padding = New System.Windows.Forms.Padding(0)
		Me.fraRegistCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRegistCount.Size = New System.Drawing.Size(130, 83)
		Me.fraRegistCount.TabIndex = 27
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
		Me.lblAllCount.Size = New System.Drawing.Size(66, 17)
		Me.lblAllCount.TabIndex = 10
		Me.lblAllCount.Text = "届出学校数"
		'
		'lblAlreadyRegist
		'
		Me.lblAlreadyRegist.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyRegist.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyRegist.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyRegist.Location = New System.Drawing.Point(7, 42)
		Me.lblAlreadyRegist.Name = "lblAlreadyRegist"
		Me.lblAlreadyRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyRegist.Size = New System.Drawing.Size(60, 17)
		Me.lblAlreadyRegist.TabIndex = 11
		Me.lblAlreadyRegist.Text = "届出件数"
		'
		'lblAlreadyCreate
		'
		Me.lblAlreadyCreate.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyCreate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyCreate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyCreate.Location = New System.Drawing.Point(7, 62)
		Me.lblAlreadyCreate.Name = "lblAlreadyCreate"
		Me.lblAlreadyCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyCreate.Size = New System.Drawing.Size(67, 17)
		Me.lblAlreadyCreate.TabIndex = 12
		Me.lblAlreadyCreate.Text = "作成済件数"
		'
		'lblSep1
		'
		Me.lblSep1.BackColor = System.Drawing.SystemColors.Control
		Me.lblSep1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSep1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSep1.Location = New System.Drawing.Point(75, 22)
		Me.lblSep1.Name = "lblSep1"
		Me.lblSep1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSep1.Size = New System.Drawing.Size(7, 17)
		Me.lblSep1.TabIndex = 15
		Me.lblSep1.Text = "："
		'
		'lblSep2
		'
		Me.lblSep2.BackColor = System.Drawing.SystemColors.Control
		Me.lblSep2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSep2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSep2.Location = New System.Drawing.Point(75, 42)
		Me.lblSep2.Name = "lblSep2"
		Me.lblSep2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSep2.Size = New System.Drawing.Size(7, 17)
		Me.lblSep2.TabIndex = 16
		Me.lblSep2.Text = "："
		'
		'lblSep3
		'
		Me.lblSep3.BackColor = System.Drawing.SystemColors.Control
		Me.lblSep3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSep3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSep3.Location = New System.Drawing.Point(75, 62)
		Me.lblSep3.Name = "lblSep3"
		Me.lblSep3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSep3.Size = New System.Drawing.Size(7, 17)
		Me.lblSep3.TabIndex = 17
		Me.lblSep3.Text = "："
		'
		'lblTaisyouCount
		'
		Me.lblTaisyouCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblTaisyouCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaisyouCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaisyouCount.Location = New System.Drawing.Point(83, 22)
		Me.lblTaisyouCount.Name = "lblTaisyouCount"
		Me.lblTaisyouCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaisyouCount.Size = New System.Drawing.Size(40, 17)
		Me.lblTaisyouCount.TabIndex = 18
		Me.lblTaisyouCount.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblAlreadyRegistCount
		'
		Me.lblAlreadyRegistCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyRegistCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyRegistCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyRegistCount.Location = New System.Drawing.Point(83, 42)
		Me.lblAlreadyRegistCount.Name = "lblAlreadyRegistCount"
		Me.lblAlreadyRegistCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyRegistCount.Size = New System.Drawing.Size(40, 17)
		Me.lblAlreadyRegistCount.TabIndex = 19
		Me.lblAlreadyRegistCount.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblAlreadyCreateCount
		'
		Me.lblAlreadyCreateCount.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlreadyCreateCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlreadyCreateCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlreadyCreateCount.Location = New System.Drawing.Point(83, 62)
		Me.lblAlreadyCreateCount.Name = "lblAlreadyCreateCount"
		Me.lblAlreadyCreateCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlreadyCreateCount.Size = New System.Drawing.Size(40, 17)
		Me.lblAlreadyCreateCount.TabIndex = 20
		Me.lblAlreadyCreateCount.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdList
		'
		Me.cmdList.BackColor = System.Drawing.SystemColors.Control
		Me.cmdList.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdList.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdList.Location = New System.Drawing.Point(604, 152)
		Me.cmdList.Name = "cmdList"
		Me.cmdList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdList.Size = New System.Drawing.Size(82, 29)
		Me.cmdList.TabIndex = 5
		Me.cmdList.Text = "一覧表示(&L)"
		Me.cmdList.UseVisualStyleBackColor = False
		'
		'fraCreateKubun
		'
		Me.fraCreateKubun.BackColor = System.Drawing.SystemColors.Control
		Me.fraCreateKubun.Controls.Add(Me.cboCreateKubun)
		Me.fraCreateKubun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCreateKubun.Location = New System.Drawing.Point(505, 134)
		Me.fraCreateKubun.Name = "fraCreateKubun"
		Me.fraCreateKubun.Padding = New System.Windows.Forms.Padding(0)
		Me.fraCreateKubun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCreateKubun.Size = New System.Drawing.Size(94, 47)
		Me.fraCreateKubun.TabIndex = 4
		Me.fraCreateKubun.TabStop = False
		Me.fraCreateKubun.Text = "作成区分"
		'
		'cboCreateKubun
		'
		Me.cboCreateKubun.BackColor = System.Drawing.SystemColors.Window
		Me.cboCreateKubun.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCreateKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCreateKubun.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCreateKubun.Location = New System.Drawing.Point(7, 18)
		Me.cboCreateKubun.Name = "cboCreateKubun"
		Me.cboCreateKubun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCreateKubun.Size = New System.Drawing.Size(80, 20)
		Me.cboCreateKubun.TabIndex = 0
		'
		'fraIdoType
		'
		Me.fraIdoType.BackColor = System.Drawing.SystemColors.Control
		Me.fraIdoType.Controls.Add(Me.cboIdoCode)
		Me.fraIdoType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraIdoType.Location = New System.Drawing.Point(159, 134)
		Me.fraIdoType.Name = "fraIdoType"
		Me.fraIdoType.Padding = New System.Windows.Forms.Padding(0)
		Me.fraIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraIdoType.Size = New System.Drawing.Size(187, 47)
		Me.fraIdoType.TabIndex = 1
		Me.fraIdoType.TabStop = False
		Me.fraIdoType.Text = "異動内容"
		'
		'cboIdoCode
		'
		Me.cboIdoCode.BackColor = System.Drawing.SystemColors.Window
		Me.cboIdoCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboIdoCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboIdoCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboIdoCode.Location = New System.Drawing.Point(7, 18)
		Me.cboIdoCode.Name = "cboIdoCode"
		Me.cboIdoCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboIdoCode.Size = New System.Drawing.Size(174, 20)
		Me.cboIdoCode.TabIndex = 0
		'
		'fraSchoolNo
		'
		Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
		Me.fraSchoolNo.Controls.Add(Me.lstSchoolNo)
		Me.fraSchoolNo.Controls.Add(Me.cmdSelect)
		Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSchoolNo.Location = New System.Drawing.Point(7, 98)
		Me.fraSchoolNo.Name = "fraSchoolNo"
		Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSchoolNo.Size = New System.Drawing.Size(146, 83)
		Me.fraSchoolNo.TabIndex = 0
		Me.fraSchoolNo.TabStop = False
		Me.fraSchoolNo.Text = "学校記号番号"
		'
		'cmdSelect
		'
		Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelect.Location = New System.Drawing.Point(82, 54)
		Me.cmdSelect.Name = "cmdSelect"
		Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSelect.Size = New System.Drawing.Size(58, 20)
		Me.cmdSelect.TabIndex = 1
		Me.cmdSelect.Text = "選択(&S)"
		Me.cmdSelect.UseVisualStyleBackColor = False
		'
		'cmdCreate
		'
		Me.cmdCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdCreate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCreate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCreate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCreate.Location = New System.Drawing.Point(254, 466)
		Me.cmdCreate.Name = "cmdCreate"
		Me.cmdCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCreate.Size = New System.Drawing.Size(82, 29)
		Me.cmdCreate.TabIndex = 7
		Me.cmdCreate.Text = "作成(&M)"
		Me.cmdCreate.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(356, 466)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(82, 29)
		Me.cmdClose.TabIndex = 8
		Me.cmdClose.Text = "閉じる(&C)"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'lblDiskList2
		'
		Me.lblDiskList2.BackColor = System.Drawing.SystemColors.Control
		Me.lblDiskList2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDiskList2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblDiskList2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDiskList2.Location = New System.Drawing.Point(9, 79)
		Me.lblDiskList2.Name = "lblDiskList2"
		Me.lblDiskList2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDiskList2.Size = New System.Drawing.Size(472, 17)
		Me.lblDiskList2.TabIndex = 14
		Me.lblDiskList2.Text = "選択後、一覧表示ボタンを押下して下さい。"
		'
		'lblDiskList1
		'
		Me.lblDiskList1.BackColor = System.Drawing.SystemColors.Control
		Me.lblDiskList1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDiskList1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblDiskList1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDiskList1.Location = New System.Drawing.Point(9, 64)
		Me.lblDiskList1.Name = "lblDiskList1"
		Me.lblDiskList1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDiskList1.Size = New System.Drawing.Size(500, 17)
		Me.lblDiskList1.TabIndex = 13
		Me.lblDiskList1.Text = "学校記号番号、異動内容、対象年度(年月、年月日)、作成区分を選択して下さい。"
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.Location = New System.Drawing.Point(177, 33)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(333, 20)
		Me.lblTitle.TabIndex = 21
		Me.lblTitle.Text = "媒体届出内容一覧"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'msgMemberList
		'
		Me.msgMemberList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.msgMemberList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.msgMemberList.Location = New System.Drawing.Point(3, 187)
		Me.msgMemberList.Name = "msgMemberList"
		Me.msgMemberList.ReadOnly = True
		Me.msgMemberList.RowTemplate.Height = 21
		Me.msgMemberList.ShowCellToolTips = False
		Me.msgMemberList.Size = New System.Drawing.Size(691, 267)
		Me.msgMemberList.StandardTab = True
		Me.msgMemberList.TabIndex = 6
		'
		'fraSyutoku
		'
		Me.fraSyutoku.BackColor = System.Drawing.SystemColors.Control
		Me.fraSyutoku.Controls.Add(Me.lstGetYMD)
		Me.fraSyutoku.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSyutoku.Location = New System.Drawing.Point(352, 99)
		Me.fraSyutoku.Name = "fraSyutoku"
		Me.fraSyutoku.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSyutoku.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSyutoku.Size = New System.Drawing.Size(147, 83)
		Me.fraSyutoku.TabIndex = 3
		Me.fraSyutoku.TabStop = False
		Me.fraSyutoku.Text = "対象年月日"
		'
		'fraHousyu
		'
		Me.fraHousyu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
		Me.fraHousyu.BackColor = System.Drawing.SystemColors.Control
		Me.fraHousyu.Controls.Add(Me.lstKaiteiYM)
		Me.fraHousyu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraHousyu.Location = New System.Drawing.Point(352, 99)
		Me.fraHousyu.Name = "fraHousyu"
		Me.fraHousyu.Padding = New System.Windows.Forms.Padding(0)
		Me.fraHousyu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraHousyu.Size = New System.Drawing.Size(147, 83)
		Me.fraHousyu.TabIndex = 3
		Me.fraHousyu.TabStop = False
		Me.fraHousyu.Text = "対象年月"
		'
		'frmDiskList
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(692, 501)
		Me.Controls.Add(Me.fraSyutoku)
		Me.Controls.Add(Me.fraHousyu)
		Me.Controls.Add(Me.msgMemberList)
		Me.Controls.Add(Me.fraKiso)
		Me.Controls.Add(Me.fraSyoyo)
		Me.Controls.Add(Me.fraRegistCount)
		Me.Controls.Add(Me.cmdList)
		Me.Controls.Add(Me.fraCreateKubun)
		Me.Controls.Add(Me.fraIdoType)
		Me.Controls.Add(Me.fraSchoolNo)
		Me.Controls.Add(Me.cmdCreate)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.lblDiskList2)
		Me.Controls.Add(Me.lblDiskList1)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 42)
		Me.MinimizeBox = False
		Me.Name = "frmDiskList"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "媒体届出内容一覧"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.fraKiso.ResumeLayout(False)
		Me.fraSyoyo.ResumeLayout(False)
		Me.fraRegistCount.ResumeLayout(False)
		Me.fraCreateKubun.ResumeLayout(False)
		Me.fraIdoType.ResumeLayout(False)
		Me.fraSchoolNo.ResumeLayout(False)
		CType(Me.msgMemberList, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraSyutoku.ResumeLayout(False)
		Me.fraHousyu.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
