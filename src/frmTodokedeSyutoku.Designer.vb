<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTodokedeSyutoku
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタは使用しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTodokedeSyutoku))
		Me.fraPostNo = New System.Windows.Forms.GroupBox
		Me.txtPostNo1 = New System.Windows.Forms.TextBox
		Me.txtPostNo2 = New System.Windows.Forms.TextBox
		Me.lblSep = New System.Windows.Forms.Label
		Me.txtAddressKanji1 = New System.Windows.Forms.TextBox
		Me.lblSyutoku = New System.Windows.Forms.Label
		Me.txtAddressKana3 = New System.Windows.Forms.TextBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.txtAddressKana2 = New System.Windows.Forms.TextBox
		Me.cmdRegist = New System.Windows.Forms.Button
		Me.txtAddressKanji2 = New System.Windows.Forms.TextBox
		Me.txtAddressKanji3 = New System.Windows.Forms.TextBox
		Me.lblAddressKana = New System.Windows.Forms.Label
		Me.cboGetG = New System.Windows.Forms.ComboBox
		Me.lblAddress3 = New System.Windows.Forms.Label
		Me.lblAddress2 = New System.Windows.Forms.Label
		Me.lblAddress1 = New System.Windows.Forms.Label
		Me.txtGetY = New System.Windows.Forms.TextBox
		Me.txtGetM = New System.Windows.Forms.TextBox
		Me.txtGetD = New System.Windows.Forms.TextBox
		Me.lblAddressKanji = New System.Windows.Forms.Label
		Me.lblGetY = New System.Windows.Forms.Label
		Me.fraMyno = New System.Windows.Forms.GroupBox
		Me.txtMyno = New System.Windows.Forms.TextBox
		Me.lblGetM = New System.Windows.Forms.Label
		Me.txtKihon = New System.Windows.Forms.TextBox
		Me.txtGenbutu = New System.Windows.Forms.TextBox
		Me.txtHikotei = New System.Windows.Forms.TextBox
		Me.txtTotal = New System.Windows.Forms.TextBox
		Me.lblKihon = New System.Windows.Forms.Label
		Me.lblGenbutu = New System.Windows.Forms.Label
		Me.fraTaisyouGym = New System.Windows.Forms.GroupBox
		Me.txtTaisyouYearGymd = New System.Windows.Forms.TextBox
		Me.lblHikotei = New System.Windows.Forms.Label
		Me.txtSchoolNameKanji = New System.Windows.Forms.TextBox
		Me.lblTotal = New System.Windows.Forms.Label
		Me.fraSchoolName = New System.Windows.Forms.GroupBox
		Me.fraMonthSalary4 = New System.Windows.Forms.GroupBox
		Me.dlgCommonFont = New System.Windows.Forms.FontDialog
		Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog
		Me.txtJzKanyuNo = New System.Windows.Forms.TextBox
		Me.fraJzKanyuNo = New System.Windows.Forms.GroupBox
		Me.dlgCommonColor = New System.Windows.Forms.ColorDialog
		Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog
		Me.txtAddressKana1 = New System.Windows.Forms.TextBox
		Me.fraAddress = New System.Windows.Forms.GroupBox
		Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
		Me.txtKisonenNo = New System.Windows.Forms.TextBox
		Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep3 = New System.Windows.Forms.ToolStripSeparator
		Me.fraMemberBirth = New System.Windows.Forms.GroupBox
		Me.cboBirthG = New System.Windows.Forms.ComboBox
		Me.txtBirthY = New System.Windows.Forms.TextBox
		Me.txtBirthM = New System.Windows.Forms.TextBox
		Me.txtBirthD = New System.Windows.Forms.TextBox
		Me.lblBirthY = New System.Windows.Forms.Label
		Me.lblBirthM = New System.Windows.Forms.Label
		Me.lblBirthD = New System.Windows.Forms.Label
		Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep4 = New System.Windows.Forms.ToolStripSeparator
		Me.fraMemberName = New System.Windows.Forms.GroupBox
		Me.txtMemberNameKana = New System.Windows.Forms.TextBox
		Me.txtMemberNameKanji = New System.Windows.Forms.TextBox
		Me.lblMemberNameKana = New System.Windows.Forms.Label
		Me.lblMemberNameKanji = New System.Windows.Forms.Label
		Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
		Me.fraGet = New System.Windows.Forms.GroupBox
		Me.lblGetD = New System.Windows.Forms.Label
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
		Me.fraKisonenNo = New System.Windows.Forms.GroupBox
		Me.fraSex = New System.Windows.Forms.GroupBox
		Me.cboSex = New System.Windows.Forms.ComboBox
		Me.fraSchoolNo = New System.Windows.Forms.GroupBox
		Me.txtSchoolNo = New System.Windows.Forms.TextBox
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.fraSyutokuType = New System.Windows.Forms.GroupBox
		Me.cboIdoCode = New System.Windows.Forms.ComboBox
		Me.fraPostNo.SuspendLayout()
		Me.fraMyno.SuspendLayout()
		Me.fraTaisyouGym.SuspendLayout()
		Me.fraSchoolName.SuspendLayout()
		Me.fraMonthSalary4.SuspendLayout()
		Me.fraJzKanyuNo.SuspendLayout()
		Me.fraAddress.SuspendLayout()
		Me.fraMemberBirth.SuspendLayout()
		Me.fraMemberName.SuspendLayout()
		Me.fraGet.SuspendLayout()
		Me.fraKisonenNo.SuspendLayout()
		Me.fraSex.SuspendLayout()
		Me.fraSchoolNo.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.fraSyutokuType.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraPostNo
		'
		Me.fraPostNo.BackColor = System.Drawing.SystemColors.Control
		Me.fraPostNo.Controls.Add(Me.txtPostNo1)
		Me.fraPostNo.Controls.Add(Me.txtPostNo2)
		Me.fraPostNo.Controls.Add(Me.lblSep)
		Me.fraPostNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPostNo.Location = New System.Drawing.Point(4, 341)
		Me.fraPostNo.Name = "fraPostNo"
		Me.fraPostNo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPostNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPostNo.Size = New System.Drawing.Size(96, 47)
		Me.fraPostNo.TabIndex = 89
		Me.fraPostNo.TabStop = False
		Me.fraPostNo.Text = "郵便番号"
		'
		'txtPostNo1
		'
		Me.txtPostNo1.AcceptsReturn = True
		Me.txtPostNo1.BackColor = System.Drawing.SystemColors.Window
		Me.txtPostNo1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPostNo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPostNo1.Location = New System.Drawing.Point(7, 18)
		Me.txtPostNo1.MaxLength = 0
		Me.txtPostNo1.Name = "txtPostNo1"
		Me.txtPostNo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPostNo1.Size = New System.Drawing.Size(27, 19)
		Me.txtPostNo1.TabIndex = 0
		'
		'txtPostNo2
		'
		Me.txtPostNo2.AcceptsReturn = True
		Me.txtPostNo2.BackColor = System.Drawing.SystemColors.Window
		Me.txtPostNo2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPostNo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPostNo2.Location = New System.Drawing.Point(55, 18)
		Me.txtPostNo2.MaxLength = 0
		Me.txtPostNo2.Name = "txtPostNo2"
		Me.txtPostNo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPostNo2.Size = New System.Drawing.Size(34, 19)
		Me.txtPostNo2.TabIndex = 1
		'
		'lblSep
		'
		Me.lblSep.BackColor = System.Drawing.SystemColors.Control
		Me.lblSep.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSep.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSep.Location = New System.Drawing.Point(39, 21)
		Me.lblSep.Name = "lblSep"
		Me.lblSep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSep.Size = New System.Drawing.Size(10, 17)
		Me.lblSep.TabIndex = 49
		Me.lblSep.Text = "－"
		'
		'txtAddressKanji1
		'
		Me.txtAddressKanji1.AcceptsReturn = True
		Me.txtAddressKanji1.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddressKanji1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddressKanji1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddressKanji1.Location = New System.Drawing.Point(38, 57)
		Me.txtAddressKanji1.MaxLength = 0
		Me.txtAddressKanji1.Name = "txtAddressKanji1"
		Me.txtAddressKanji1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddressKanji1.Size = New System.Drawing.Size(65, 19)
		Me.txtAddressKanji1.TabIndex = 0
		'
		'lblSyutoku
		'
		Me.lblSyutoku.BackColor = System.Drawing.SystemColors.Control
		Me.lblSyutoku.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSyutoku.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblSyutoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblSyutoku.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSyutoku.Location = New System.Drawing.Point(0, 26)
		Me.lblSyutoku.Name = "lblSyutoku"
		Me.lblSyutoku.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSyutoku.Size = New System.Drawing.Size(669, 20)
		Me.lblSyutoku.TabIndex = 95
		Me.lblSyutoku.Text = "資格取得報告"
		Me.lblSyutoku.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'txtAddressKana3
		'
		Me.txtAddressKana3.AcceptsReturn = True
		Me.txtAddressKana3.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddressKana3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddressKana3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddressKana3.Location = New System.Drawing.Point(231, 32)
		Me.txtAddressKana3.MaxLength = 70
		Me.txtAddressKana3.Name = "txtAddressKana3"
		Me.txtAddressKana3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddressKana3.Size = New System.Drawing.Size(420, 19)
		Me.txtAddressKana3.TabIndex = 5
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(343, 500)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(82, 29)
		Me.cmdClose.TabIndex = 93
		Me.cmdClose.Text = "閉じる(&C)"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'txtAddressKana2
		'
		Me.txtAddressKana2.AcceptsReturn = True
		Me.txtAddressKana2.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddressKana2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddressKana2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddressKana2.Location = New System.Drawing.Point(105, 32)
		Me.txtAddressKana2.MaxLength = 24
		Me.txtAddressKana2.Name = "txtAddressKana2"
		Me.txtAddressKana2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddressKana2.Size = New System.Drawing.Size(125, 19)
		Me.txtAddressKana2.TabIndex = 3
		'
		'cmdRegist
		'
		Me.cmdRegist.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRegist.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRegist.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRegist.Location = New System.Drawing.Point(241, 501)
		Me.cmdRegist.Name = "cmdRegist"
		Me.cmdRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRegist.Size = New System.Drawing.Size(82, 29)
		Me.cmdRegist.TabIndex = 92
		Me.cmdRegist.Text = "登録(&R)"
		Me.cmdRegist.UseVisualStyleBackColor = False
		'
		'txtAddressKanji2
		'
		Me.txtAddressKanji2.AcceptsReturn = True
		Me.txtAddressKanji2.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddressKanji2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddressKanji2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddressKanji2.Location = New System.Drawing.Point(105, 57)
		Me.txtAddressKanji2.MaxLength = 0
		Me.txtAddressKanji2.Name = "txtAddressKanji2"
		Me.txtAddressKanji2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddressKanji2.Size = New System.Drawing.Size(125, 19)
		Me.txtAddressKanji2.TabIndex = 2
		'
		'txtAddressKanji3
		'
		Me.txtAddressKanji3.AcceptsReturn = True
		Me.txtAddressKanji3.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddressKanji3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddressKanji3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddressKanji3.Location = New System.Drawing.Point(231, 57)
		Me.txtAddressKanji3.MaxLength = 0
		Me.txtAddressKanji3.Name = "txtAddressKanji3"
		Me.txtAddressKanji3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddressKanji3.Size = New System.Drawing.Size(420, 19)
		Me.txtAddressKanji3.TabIndex = 4
		'
		'lblAddressKana
		'
		Me.lblAddressKana.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddressKana.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddressKana.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddressKana.Location = New System.Drawing.Point(12, 35)
		Me.lblAddressKana.Name = "lblAddressKana"
		Me.lblAddressKana.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddressKana.Size = New System.Drawing.Size(21, 19)
		Me.lblAddressKana.TabIndex = 55
		Me.lblAddressKana.Text = "ｶﾅ"
		'
		'cboGetG
		'
		Me.cboGetG.BackColor = System.Drawing.SystemColors.Window
		Me.cboGetG.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboGetG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboGetG.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboGetG.Location = New System.Drawing.Point(7, 18)
		Me.cboGetG.Name = "cboGetG"
		Me.cboGetG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboGetG.Size = New System.Drawing.Size(49, 20)
		Me.cboGetG.TabIndex = 0
		'
		'lblAddress3
		'
		Me.lblAddress3.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddress3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddress3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddress3.Location = New System.Drawing.Point(229, 12)
		Me.lblAddress3.Name = "lblAddress3"
		Me.lblAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddress3.Size = New System.Drawing.Size(53, 17)
		Me.lblAddress3.TabIndex = 51
		Me.lblAddress3.Text = "地番"
		'
		'lblAddress2
		'
		Me.lblAddress2.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddress2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddress2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddress2.Location = New System.Drawing.Point(103, 12)
		Me.lblAddress2.Name = "lblAddress2"
		Me.lblAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddress2.Size = New System.Drawing.Size(67, 17)
		Me.lblAddress2.TabIndex = 52
		Me.lblAddress2.Text = "市郡区町村"
		'
		'lblAddress1
		'
		Me.lblAddress1.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddress1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddress1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddress1.Location = New System.Drawing.Point(35, 12)
		Me.lblAddress1.Name = "lblAddress1"
		Me.lblAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddress1.Size = New System.Drawing.Size(57, 17)
		Me.lblAddress1.TabIndex = 53
		Me.lblAddress1.Text = "都道府県"
		'
		'txtGetY
		'
		Me.txtGetY.AcceptsReturn = True
		Me.txtGetY.BackColor = System.Drawing.SystemColors.Window
		Me.txtGetY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGetY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGetY.Location = New System.Drawing.Point(60, 18)
		Me.txtGetY.MaxLength = 0
		Me.txtGetY.Name = "txtGetY"
		Me.txtGetY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGetY.Size = New System.Drawing.Size(20, 19)
		Me.txtGetY.TabIndex = 1
		Me.txtGetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtGetM
		'
		Me.txtGetM.AcceptsReturn = True
		Me.txtGetM.BackColor = System.Drawing.SystemColors.Window
		Me.txtGetM.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGetM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGetM.Location = New System.Drawing.Point(100, 18)
		Me.txtGetM.MaxLength = 0
		Me.txtGetM.Name = "txtGetM"
		Me.txtGetM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGetM.Size = New System.Drawing.Size(20, 19)
		Me.txtGetM.TabIndex = 2
		Me.txtGetM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtGetD
		'
		Me.txtGetD.AcceptsReturn = True
		Me.txtGetD.BackColor = System.Drawing.SystemColors.Window
		Me.txtGetD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGetD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGetD.Location = New System.Drawing.Point(139, 18)
		Me.txtGetD.MaxLength = 0
		Me.txtGetD.Name = "txtGetD"
		Me.txtGetD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGetD.Size = New System.Drawing.Size(20, 19)
		Me.txtGetD.TabIndex = 3
		Me.txtGetD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblAddressKanji
		'
		Me.lblAddressKanji.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddressKanji.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddressKanji.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddressKanji.Location = New System.Drawing.Point(6, 60)
		Me.lblAddressKanji.Name = "lblAddressKanji"
		Me.lblAddressKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddressKanji.Size = New System.Drawing.Size(33, 17)
		Me.lblAddressKanji.TabIndex = 54
		Me.lblAddressKanji.Text = "漢字"
		'
		'lblGetY
		'
		Me.lblGetY.BackColor = System.Drawing.SystemColors.Control
		Me.lblGetY.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGetY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGetY.Location = New System.Drawing.Point(82, 24)
		Me.lblGetY.Name = "lblGetY"
		Me.lblGetY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGetY.Size = New System.Drawing.Size(12, 17)
		Me.lblGetY.TabIndex = 42
		Me.lblGetY.Text = "年"
		'
		'fraMyno
		'
		Me.fraMyno.BackColor = System.Drawing.SystemColors.Control
		Me.fraMyno.Controls.Add(Me.txtMyno)
		Me.fraMyno.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMyno.Location = New System.Drawing.Point(408, 180)
		Me.fraMyno.Name = "fraMyno"
		Me.fraMyno.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMyno.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMyno.Size = New System.Drawing.Size(127, 47)
		Me.fraMyno.TabIndex = 85
		Me.fraMyno.TabStop = False
		Me.fraMyno.Text = "マイナンバー（必須）"
		'
		'txtMyno
		'
		Me.txtMyno.AcceptsReturn = True
		Me.txtMyno.BackColor = System.Drawing.SystemColors.Window
		Me.txtMyno.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMyno.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMyno.Location = New System.Drawing.Point(19, 18)
		Me.txtMyno.MaxLength = 0
		Me.txtMyno.Name = "txtMyno"
		Me.txtMyno.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMyno.Size = New System.Drawing.Size(90, 19)
		Me.txtMyno.TabIndex = 0
		'
		'lblGetM
		'
		Me.lblGetM.BackColor = System.Drawing.SystemColors.Control
		Me.lblGetM.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGetM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGetM.Location = New System.Drawing.Point(121, 24)
		Me.lblGetM.Name = "lblGetM"
		Me.lblGetM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGetM.Size = New System.Drawing.Size(12, 17)
		Me.lblGetM.TabIndex = 41
		Me.lblGetM.Text = "月"
		'
		'txtKihon
		'
		Me.txtKihon.AcceptsReturn = True
		Me.txtKihon.BackColor = System.Drawing.SystemColors.Window
		Me.txtKihon.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKihon.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKihon.Location = New System.Drawing.Point(87, 18)
		Me.txtKihon.MaxLength = 0
		Me.txtKihon.Name = "txtKihon"
		Me.txtKihon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKihon.Size = New System.Drawing.Size(54, 19)
		Me.txtKihon.TabIndex = 0
		Me.txtKihon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtGenbutu
		'
		Me.txtGenbutu.AcceptsReturn = True
		Me.txtGenbutu.BackColor = System.Drawing.SystemColors.Window
		Me.txtGenbutu.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGenbutu.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGenbutu.Location = New System.Drawing.Point(281, 17)
		Me.txtGenbutu.MaxLength = 0
		Me.txtGenbutu.Name = "txtGenbutu"
		Me.txtGenbutu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGenbutu.Size = New System.Drawing.Size(54, 19)
		Me.txtGenbutu.TabIndex = 1
		Me.txtGenbutu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtHikotei
		'
		Me.txtHikotei.AcceptsReturn = True
		Me.txtHikotei.BackColor = System.Drawing.SystemColors.Window
		Me.txtHikotei.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHikotei.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHikotei.Location = New System.Drawing.Point(468, 18)
		Me.txtHikotei.MaxLength = 0
		Me.txtHikotei.Name = "txtHikotei"
		Me.txtHikotei.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHikotei.Size = New System.Drawing.Size(54, 19)
		Me.txtHikotei.TabIndex = 2
		Me.txtHikotei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtTotal
		'
		Me.txtTotal.AcceptsReturn = True
		Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
		Me.txtTotal.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTotal.Location = New System.Drawing.Point(596, 19)
		Me.txtTotal.MaxLength = 0
		Me.txtTotal.Name = "txtTotal"
		Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTotal.Size = New System.Drawing.Size(54, 19)
		Me.txtTotal.TabIndex = 3
		Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblKihon
		'
		Me.lblKihon.BackColor = System.Drawing.SystemColors.Control
		Me.lblKihon.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKihon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKihon.Location = New System.Drawing.Point(7, 22)
		Me.lblKihon.Name = "lblKihon"
		Me.lblKihon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKihon.Size = New System.Drawing.Size(54, 17)
		Me.lblKihon.TabIndex = 5
		Me.lblKihon.Text = "基本給等"
		'
		'lblGenbutu
		'
		Me.lblGenbutu.BackColor = System.Drawing.SystemColors.Control
		Me.lblGenbutu.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGenbutu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGenbutu.Location = New System.Drawing.Point(204, 20)
		Me.lblGenbutu.Name = "lblGenbutu"
		Me.lblGenbutu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGenbutu.Size = New System.Drawing.Size(54, 17)
		Me.lblGenbutu.TabIndex = 26
		Me.lblGenbutu.Text = "現物給与"
		'
		'fraTaisyouGym
		'
		Me.fraTaisyouGym.BackColor = System.Drawing.SystemColors.Control
		Me.fraTaisyouGym.Controls.Add(Me.txtTaisyouYearGymd)
		Me.fraTaisyouGym.Enabled = False
		Me.fraTaisyouGym.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTaisyouGym.Location = New System.Drawing.Point(4, 487)
		Me.fraTaisyouGym.Name = "fraTaisyouGym"
		Me.fraTaisyouGym.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTaisyouGym.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTaisyouGym.Size = New System.Drawing.Size(80, 47)
		Me.fraTaisyouGym.TabIndex = 96
		Me.fraTaisyouGym.TabStop = False
		Me.fraTaisyouGym.Text = "対象年月日"
		Me.fraTaisyouGym.Visible = False
		'
		'txtTaisyouYearGymd
		'
		Me.txtTaisyouYearGymd.AcceptsReturn = True
		Me.txtTaisyouYearGymd.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaisyouYearGymd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaisyouYearGymd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaisyouYearGymd.Location = New System.Drawing.Point(7, 18)
		Me.txtTaisyouYearGymd.MaxLength = 0
		Me.txtTaisyouYearGymd.Name = "txtTaisyouYearGymd"
		Me.txtTaisyouYearGymd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaisyouYearGymd.Size = New System.Drawing.Size(66, 19)
		Me.txtTaisyouYearGymd.TabIndex = 0
		'
		'lblHikotei
		'
		Me.lblHikotei.BackColor = System.Drawing.SystemColors.Control
		Me.lblHikotei.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHikotei.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHikotei.Location = New System.Drawing.Point(378, 22)
		Me.lblHikotei.Name = "lblHikotei"
		Me.lblHikotei.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHikotei.Size = New System.Drawing.Size(80, 17)
		Me.lblHikotei.TabIndex = 25
		Me.lblHikotei.Text = "非固定的給与"
		'
		'txtSchoolNameKanji
		'
		Me.txtSchoolNameKanji.AcceptsReturn = True
		Me.txtSchoolNameKanji.BackColor = System.Drawing.SystemColors.Window
		Me.txtSchoolNameKanji.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSchoolNameKanji.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSchoolNameKanji.Location = New System.Drawing.Point(9, 18)
		Me.txtSchoolNameKanji.MaxLength = 0
		Me.txtSchoolNameKanji.Name = "txtSchoolNameKanji"
		Me.txtSchoolNameKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSchoolNameKanji.Size = New System.Drawing.Size(220, 19)
		Me.txtSchoolNameKanji.TabIndex = 14
		'
		'lblTotal
		'
		Me.lblTotal.BackColor = System.Drawing.SystemColors.Control
		Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotal.Location = New System.Drawing.Point(555, 22)
		Me.lblTotal.Name = "lblTotal"
		Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotal.Size = New System.Drawing.Size(34, 17)
		Me.lblTotal.TabIndex = 24
		Me.lblTotal.Text = "合計"
		'
		'fraSchoolName
		'
		Me.fraSchoolName.BackColor = System.Drawing.SystemColors.Control
		Me.fraSchoolName.Controls.Add(Me.txtSchoolNameKanji)
		Me.fraSchoolName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSchoolName.Location = New System.Drawing.Point(366, 49)
		Me.fraSchoolName.Name = "fraSchoolName"
		Me.fraSchoolName.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSchoolName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSchoolName.Size = New System.Drawing.Size(241, 47)
		Me.fraSchoolName.TabIndex = 80
		Me.fraSchoolName.TabStop = False
		Me.fraSchoolName.Text = "学校名称"
		'
		'fraMonthSalary4
		'
		Me.fraMonthSalary4.BackColor = System.Drawing.SystemColors.Control
		Me.fraMonthSalary4.Controls.Add(Me.txtKihon)
		Me.fraMonthSalary4.Controls.Add(Me.txtGenbutu)
		Me.fraMonthSalary4.Controls.Add(Me.txtHikotei)
		Me.fraMonthSalary4.Controls.Add(Me.txtTotal)
		Me.fraMonthSalary4.Controls.Add(Me.lblKihon)
		Me.fraMonthSalary4.Controls.Add(Me.lblGenbutu)
		Me.fraMonthSalary4.Controls.Add(Me.lblHikotei)
		Me.fraMonthSalary4.Controls.Add(Me.lblTotal)
		Me.fraMonthSalary4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMonthSalary4.Location = New System.Drawing.Point(4, 286)
		Me.fraMonthSalary4.Name = "fraMonthSalary4"
		Me.fraMonthSalary4.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMonthSalary4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMonthSalary4.Size = New System.Drawing.Size(657, 49)
		Me.fraMonthSalary4.TabIndex = 88
		Me.fraMonthSalary4.TabStop = False
		Me.fraMonthSalary4.Text = "報酬月額"
		'
		'txtJzKanyuNo
		'
		Me.txtJzKanyuNo.AcceptsReturn = True
		Me.txtJzKanyuNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtJzKanyuNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtJzKanyuNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtJzKanyuNo.Location = New System.Drawing.Point(22, 18)
		Me.txtJzKanyuNo.MaxLength = 0
		Me.txtJzKanyuNo.Name = "txtJzKanyuNo"
		Me.txtJzKanyuNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtJzKanyuNo.Size = New System.Drawing.Size(90, 19)
		Me.txtJzKanyuNo.TabIndex = 0
		'
		'fraJzKanyuNo
		'
		Me.fraJzKanyuNo.BackColor = System.Drawing.SystemColors.Control
		Me.fraJzKanyuNo.Controls.Add(Me.txtJzKanyuNo)
		Me.fraJzKanyuNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraJzKanyuNo.Location = New System.Drawing.Point(192, 233)
		Me.fraJzKanyuNo.Name = "fraJzKanyuNo"
		Me.fraJzKanyuNo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraJzKanyuNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraJzKanyuNo.Size = New System.Drawing.Size(149, 47)
		Me.fraJzKanyuNo.TabIndex = 87
		Me.fraJzKanyuNo.TabStop = False
		Me.fraJzKanyuNo.Text = "最終前任校加入者番号"
		'
		'txtAddressKana1
		'
		Me.txtAddressKana1.AcceptsReturn = True
		Me.txtAddressKana1.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddressKana1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddressKana1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddressKana1.Location = New System.Drawing.Point(38, 32)
		Me.txtAddressKana1.MaxLength = 8
		Me.txtAddressKana1.Name = "txtAddressKana1"
		Me.txtAddressKana1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddressKana1.Size = New System.Drawing.Size(65, 19)
		Me.txtAddressKana1.TabIndex = 1
		'
		'fraAddress
		'
		Me.fraAddress.BackColor = System.Drawing.SystemColors.Control
		Me.fraAddress.Controls.Add(Me.txtAddressKana1)
		Me.fraAddress.Controls.Add(Me.txtAddressKana2)
		Me.fraAddress.Controls.Add(Me.txtAddressKana3)
		Me.fraAddress.Controls.Add(Me.txtAddressKanji1)
		Me.fraAddress.Controls.Add(Me.txtAddressKanji2)
		Me.fraAddress.Controls.Add(Me.txtAddressKanji3)
		Me.fraAddress.Controls.Add(Me.lblAddressKana)
		Me.fraAddress.Controls.Add(Me.lblAddressKanji)
		Me.fraAddress.Controls.Add(Me.lblAddress1)
		Me.fraAddress.Controls.Add(Me.lblAddress2)
		Me.fraAddress.Controls.Add(Me.lblAddress3)
		Me.fraAddress.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAddress.Location = New System.Drawing.Point(4, 394)
		Me.fraAddress.Name = "fraAddress"
		Me.fraAddress.Padding = New System.Windows.Forms.Padding(0)
		Me.fraAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAddress.Size = New System.Drawing.Size(657, 87)
		Me.fraAddress.TabIndex = 90
		Me.fraAddress.TabStop = False
		Me.fraAddress.Text = "住所"
		'
		'mnuPaste
		'
		Me.mnuPaste.Name = "mnuPaste"
		Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
		Me.mnuPaste.Size = New System.Drawing.Size(189, 22)
		Me.mnuPaste.Text = "貼り付け(&P)"
		'
		'txtKisonenNo
		'
		Me.txtKisonenNo.AcceptsReturn = True
		Me.txtKisonenNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtKisonenNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKisonenNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKisonenNo.Location = New System.Drawing.Point(37, 18)
		Me.txtKisonenNo.MaxLength = 0
		Me.txtKisonenNo.Name = "txtKisonenNo"
		Me.txtKisonenNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKisonenNo.Size = New System.Drawing.Size(70, 19)
		Me.txtKisonenNo.TabIndex = 1
		'
		'mnuCopy
		'
		Me.mnuCopy.Name = "mnuCopy"
		Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
		Me.mnuCopy.Size = New System.Drawing.Size(189, 22)
		Me.mnuCopy.Text = "コピー(&C)"
		'
		'mnuSep3
		'
		Me.mnuSep3.Name = "mnuSep3"
		Me.mnuSep3.Size = New System.Drawing.Size(186, 6)
		'
		'fraMemberBirth
		'
		Me.fraMemberBirth.BackColor = System.Drawing.SystemColors.Control
		Me.fraMemberBirth.Controls.Add(Me.cboBirthG)
		Me.fraMemberBirth.Controls.Add(Me.txtBirthY)
		Me.fraMemberBirth.Controls.Add(Me.txtBirthM)
		Me.fraMemberBirth.Controls.Add(Me.txtBirthD)
		Me.fraMemberBirth.Controls.Add(Me.lblBirthY)
		Me.fraMemberBirth.Controls.Add(Me.lblBirthM)
		Me.fraMemberBirth.Controls.Add(Me.lblBirthD)
		Me.fraMemberBirth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMemberBirth.Location = New System.Drawing.Point(4, 180)
		Me.fraMemberBirth.Name = "fraMemberBirth"
		Me.fraMemberBirth.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMemberBirth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMemberBirth.Size = New System.Drawing.Size(182, 47)
		Me.fraMemberBirth.TabIndex = 82
		Me.fraMemberBirth.TabStop = False
		Me.fraMemberBirth.Text = "加入者生年月日"
		'
		'cboBirthG
		'
		Me.cboBirthG.BackColor = System.Drawing.SystemColors.Window
		Me.cboBirthG.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBirthG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBirthG.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBirthG.Location = New System.Drawing.Point(7, 18)
		Me.cboBirthG.Name = "cboBirthG"
		Me.cboBirthG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBirthG.Size = New System.Drawing.Size(49, 20)
		Me.cboBirthG.TabIndex = 0
		'
		'txtBirthY
		'
		Me.txtBirthY.AcceptsReturn = True
		Me.txtBirthY.BackColor = System.Drawing.SystemColors.Window
		Me.txtBirthY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBirthY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBirthY.Location = New System.Drawing.Point(60, 18)
		Me.txtBirthY.MaxLength = 0
		Me.txtBirthY.Name = "txtBirthY"
		Me.txtBirthY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBirthY.Size = New System.Drawing.Size(20, 19)
		Me.txtBirthY.TabIndex = 1
		Me.txtBirthY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtBirthM
		'
		Me.txtBirthM.AcceptsReturn = True
		Me.txtBirthM.BackColor = System.Drawing.SystemColors.Window
		Me.txtBirthM.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBirthM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBirthM.Location = New System.Drawing.Point(100, 18)
		Me.txtBirthM.MaxLength = 0
		Me.txtBirthM.Name = "txtBirthM"
		Me.txtBirthM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBirthM.Size = New System.Drawing.Size(20, 19)
		Me.txtBirthM.TabIndex = 2
		Me.txtBirthM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtBirthD
		'
		Me.txtBirthD.AcceptsReturn = True
		Me.txtBirthD.BackColor = System.Drawing.SystemColors.Window
		Me.txtBirthD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBirthD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBirthD.Location = New System.Drawing.Point(139, 18)
		Me.txtBirthD.MaxLength = 0
		Me.txtBirthD.Name = "txtBirthD"
		Me.txtBirthD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBirthD.Size = New System.Drawing.Size(20, 19)
		Me.txtBirthD.TabIndex = 3
		Me.txtBirthD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblBirthY
		'
		Me.lblBirthY.BackColor = System.Drawing.SystemColors.Control
		Me.lblBirthY.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBirthY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBirthY.Location = New System.Drawing.Point(82, 24)
		Me.lblBirthY.Name = "lblBirthY"
		Me.lblBirthY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBirthY.Size = New System.Drawing.Size(12, 17)
		Me.lblBirthY.TabIndex = 37
		Me.lblBirthY.Text = "年"
		'
		'lblBirthM
		'
		Me.lblBirthM.BackColor = System.Drawing.SystemColors.Control
		Me.lblBirthM.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBirthM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBirthM.Location = New System.Drawing.Point(121, 24)
		Me.lblBirthM.Name = "lblBirthM"
		Me.lblBirthM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBirthM.Size = New System.Drawing.Size(12, 17)
		Me.lblBirthM.TabIndex = 36
		Me.lblBirthM.Text = "月"
		'
		'lblBirthD
		'
		Me.lblBirthD.BackColor = System.Drawing.SystemColors.Control
		Me.lblBirthD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBirthD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBirthD.Location = New System.Drawing.Point(163, 24)
		Me.lblBirthD.Name = "lblBirthD"
		Me.lblBirthD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBirthD.Size = New System.Drawing.Size(12, 17)
		Me.lblBirthD.TabIndex = 35
		Me.lblBirthD.Text = "日"
		'
		'mnuClear
		'
		Me.mnuClear.Name = "mnuClear"
		Me.mnuClear.Size = New System.Drawing.Size(189, 22)
		Me.mnuClear.Text = "クリア(&A)"
		'
		'mnuSep4
		'
		Me.mnuSep4.Name = "mnuSep4"
		Me.mnuSep4.Size = New System.Drawing.Size(186, 6)
		'
		'fraMemberName
		'
		Me.fraMemberName.BackColor = System.Drawing.SystemColors.Control
		Me.fraMemberName.Controls.Add(Me.txtMemberNameKana)
		Me.fraMemberName.Controls.Add(Me.txtMemberNameKanji)
		Me.fraMemberName.Controls.Add(Me.lblMemberNameKana)
		Me.fraMemberName.Controls.Add(Me.lblMemberNameKanji)
		Me.fraMemberName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMemberName.Location = New System.Drawing.Point(4, 102)
		Me.fraMemberName.Name = "fraMemberName"
		Me.fraMemberName.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMemberName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMemberName.Size = New System.Drawing.Size(254, 72)
		Me.fraMemberName.TabIndex = 81
		Me.fraMemberName.TabStop = False
		Me.fraMemberName.Text = "加入者氏名"
		'
		'txtMemberNameKana
		'
		Me.txtMemberNameKana.AcceptsReturn = True
		Me.txtMemberNameKana.BackColor = System.Drawing.SystemColors.Window
		Me.txtMemberNameKana.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMemberNameKana.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMemberNameKana.Location = New System.Drawing.Point(45, 18)
		Me.txtMemberNameKana.MaxLength = 16
		Me.txtMemberNameKana.Name = "txtMemberNameKana"
		Me.txtMemberNameKana.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMemberNameKana.Size = New System.Drawing.Size(200, 19)
		Me.txtMemberNameKana.TabIndex = 1
		'
		'txtMemberNameKanji
		'
		Me.txtMemberNameKanji.AcceptsReturn = True
		Me.txtMemberNameKanji.BackColor = System.Drawing.SystemColors.Window
		Me.txtMemberNameKanji.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMemberNameKanji.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMemberNameKanji.Location = New System.Drawing.Point(45, 42)
		Me.txtMemberNameKanji.MaxLength = 0
		Me.txtMemberNameKanji.Name = "txtMemberNameKanji"
		Me.txtMemberNameKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMemberNameKanji.Size = New System.Drawing.Size(200, 19)
		Me.txtMemberNameKanji.TabIndex = 0
		'
		'lblMemberNameKana
		'
		Me.lblMemberNameKana.BackColor = System.Drawing.SystemColors.Control
		Me.lblMemberNameKana.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMemberNameKana.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMemberNameKana.Location = New System.Drawing.Point(18, 22)
		Me.lblMemberNameKana.Name = "lblMemberNameKana"
		Me.lblMemberNameKana.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMemberNameKana.Size = New System.Drawing.Size(34, 17)
		Me.lblMemberNameKana.TabIndex = 33
		Me.lblMemberNameKana.Text = "ｶﾅ"
		'
		'lblMemberNameKanji
		'
		Me.lblMemberNameKanji.BackColor = System.Drawing.SystemColors.Control
		Me.lblMemberNameKanji.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMemberNameKanji.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMemberNameKanji.Location = New System.Drawing.Point(12, 46)
		Me.lblMemberNameKanji.Name = "lblMemberNameKanji"
		Me.lblMemberNameKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMemberNameKanji.Size = New System.Drawing.Size(33, 17)
		Me.lblMemberNameKanji.TabIndex = 32
		Me.lblMemberNameKanji.Text = "漢字"
		'
		'mnuHelpContents
		'
		Me.mnuHelpContents.Name = "mnuHelpContents"
		Me.mnuHelpContents.ShortcutKeys = System.Windows.Forms.Keys.F1
		Me.mnuHelpContents.Size = New System.Drawing.Size(189, 22)
		Me.mnuHelpContents.Text = "ヘルプの表示(&D)"
		'
		'mnuCut
		'
		Me.mnuCut.Name = "mnuCut"
		Me.mnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
		Me.mnuCut.Size = New System.Drawing.Size(189, 22)
		Me.mnuCut.Text = "切り取り(&T)"
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuSep4, Me.mnuVersion})
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
		Me.mnuHelp.Text = "ヘルプ(&H)"
		'
		'mnuVersion
		'
		Me.mnuVersion.Name = "mnuVersion"
		Me.mnuVersion.Size = New System.Drawing.Size(189, 22)
		Me.mnuVersion.Text = "バージョン情報(&A)"
		'
		'mnuEdit
		'
		Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuSep3, Me.mnuClear})
		Me.mnuEdit.Name = "mnuEdit"
		Me.mnuEdit.Size = New System.Drawing.Size(61, 22)
		Me.mnuEdit.Text = "編集(&E)"
		'
		'fraGet
		'
		Me.fraGet.BackColor = System.Drawing.SystemColors.Control
		Me.fraGet.Controls.Add(Me.cboGetG)
		Me.fraGet.Controls.Add(Me.txtGetY)
		Me.fraGet.Controls.Add(Me.txtGetM)
		Me.fraGet.Controls.Add(Me.txtGetD)
		Me.fraGet.Controls.Add(Me.lblGetY)
		Me.fraGet.Controls.Add(Me.lblGetM)
		Me.fraGet.Controls.Add(Me.lblGetD)
		Me.fraGet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraGet.Location = New System.Drawing.Point(4, 233)
		Me.fraGet.Name = "fraGet"
		Me.fraGet.Padding = New System.Windows.Forms.Padding(0)
		Me.fraGet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraGet.Size = New System.Drawing.Size(182, 47)
		Me.fraGet.TabIndex = 86
		Me.fraGet.TabStop = False
		Me.fraGet.Text = "取得年月日"
		'
		'lblGetD
		'
		Me.lblGetD.BackColor = System.Drawing.SystemColors.Control
		Me.lblGetD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGetD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGetD.Location = New System.Drawing.Point(163, 24)
		Me.lblGetD.Name = "lblGetD"
		Me.lblGetD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGetD.Size = New System.Drawing.Size(12, 17)
		Me.lblGetD.TabIndex = 40
		Me.lblGetD.Text = "日"
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(226, 22)
		Me.mnuExit.Text = "アプリケーションの終了(&X)"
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
		Me.mnuPrint.Text = "一覧表印刷(&P)..."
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
		'fraKisonenNo
		'
		Me.fraKisonenNo.BackColor = System.Drawing.SystemColors.Control
		Me.fraKisonenNo.Controls.Add(Me.txtKisonenNo)
		Me.fraKisonenNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraKisonenNo.Location = New System.Drawing.Point(261, 180)
		Me.fraKisonenNo.Name = "fraKisonenNo"
		Me.fraKisonenNo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraKisonenNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraKisonenNo.Size = New System.Drawing.Size(141, 47)
		Me.fraKisonenNo.TabIndex = 84
		Me.fraKisonenNo.TabStop = False
		Me.fraKisonenNo.Text = "基礎年金番号（必須）"
		'
		'fraSex
		'
		Me.fraSex.BackColor = System.Drawing.SystemColors.Control
		Me.fraSex.Controls.Add(Me.cboSex)
		Me.fraSex.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSex.Location = New System.Drawing.Point(192, 180)
		Me.fraSex.Name = "fraSex"
		Me.fraSex.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSex.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSex.Size = New System.Drawing.Size(63, 47)
		Me.fraSex.TabIndex = 83
		Me.fraSex.TabStop = False
		Me.fraSex.Text = "性別"
		'
		'cboSex
		'
		Me.cboSex.BackColor = System.Drawing.SystemColors.Window
		Me.cboSex.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSex.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSex.Location = New System.Drawing.Point(7, 18)
		Me.cboSex.Name = "cboSex"
		Me.cboSex.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSex.Size = New System.Drawing.Size(49, 20)
		Me.cboSex.TabIndex = 0
		'
		'fraSchoolNo
		'
		Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
		Me.fraSchoolNo.Controls.Add(Me.txtSchoolNo)
		Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSchoolNo.Location = New System.Drawing.Point(264, 49)
		Me.fraSchoolNo.Name = "fraSchoolNo"
		Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSchoolNo.Size = New System.Drawing.Size(96, 47)
		Me.fraSchoolNo.TabIndex = 79
		Me.fraSchoolNo.TabStop = False
		Me.fraSchoolNo.Text = "学校記号番号"
		'
		'txtSchoolNo
		'
		Me.txtSchoolNo.AcceptsReturn = True
		Me.txtSchoolNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtSchoolNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSchoolNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSchoolNo.Location = New System.Drawing.Point(22, 18)
		Me.txtSchoolNo.MaxLength = 0
		Me.txtSchoolNo.Name = "txtSchoolNo"
		Me.txtSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSchoolNo.Size = New System.Drawing.Size(50, 19)
		Me.txtSchoolNo.TabIndex = 0
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(669, 26)
		Me.MainMenu1.TabIndex = 94
		'
		'fraSyutokuType
		'
		Me.fraSyutokuType.BackColor = System.Drawing.SystemColors.Control
		Me.fraSyutokuType.Controls.Add(Me.cboIdoCode)
		Me.fraSyutokuType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSyutokuType.Location = New System.Drawing.Point(4, 49)
		Me.fraSyutokuType.Name = "fraSyutokuType"
		Me.fraSyutokuType.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSyutokuType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSyutokuType.Size = New System.Drawing.Size(254, 47)
		Me.fraSyutokuType.TabIndex = 78
		Me.fraSyutokuType.TabStop = False
		Me.fraSyutokuType.Text = "異動内容"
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
		Me.cboIdoCode.Size = New System.Drawing.Size(237, 20)
		Me.cboIdoCode.TabIndex = 0
		'
		'frmTodokedeSyutoku
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(669, 542)
		Me.Controls.Add(Me.fraPostNo)
		Me.Controls.Add(Me.lblSyutoku)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdRegist)
		Me.Controls.Add(Me.fraMyno)
		Me.Controls.Add(Me.fraTaisyouGym)
		Me.Controls.Add(Me.fraSchoolName)
		Me.Controls.Add(Me.fraMonthSalary4)
		Me.Controls.Add(Me.fraJzKanyuNo)
		Me.Controls.Add(Me.fraAddress)
		Me.Controls.Add(Me.fraMemberBirth)
		Me.Controls.Add(Me.fraMemberName)
		Me.Controls.Add(Me.fraGet)
		Me.Controls.Add(Me.fraKisonenNo)
		Me.Controls.Add(Me.fraSex)
		Me.Controls.Add(Me.fraSchoolNo)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.fraSyutokuType)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTodokedeSyutoku"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "資格取得報告"
		Me.fraPostNo.ResumeLayout(False)
		Me.fraPostNo.PerformLayout()
		Me.fraMyno.ResumeLayout(False)
		Me.fraMyno.PerformLayout()
		Me.fraTaisyouGym.ResumeLayout(False)
		Me.fraTaisyouGym.PerformLayout()
		Me.fraSchoolName.ResumeLayout(False)
		Me.fraSchoolName.PerformLayout()
		Me.fraMonthSalary4.ResumeLayout(False)
		Me.fraMonthSalary4.PerformLayout()
		Me.fraJzKanyuNo.ResumeLayout(False)
		Me.fraJzKanyuNo.PerformLayout()
		Me.fraAddress.ResumeLayout(False)
		Me.fraAddress.PerformLayout()
		Me.fraMemberBirth.ResumeLayout(False)
		Me.fraMemberBirth.PerformLayout()
		Me.fraMemberName.ResumeLayout(False)
		Me.fraMemberName.PerformLayout()
		Me.fraGet.ResumeLayout(False)
		Me.fraGet.PerformLayout()
		Me.fraKisonenNo.ResumeLayout(False)
		Me.fraKisonenNo.PerformLayout()
		Me.fraSex.ResumeLayout(False)
		Me.fraSchoolNo.ResumeLayout(False)
		Me.fraSchoolNo.PerformLayout()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.fraSyutokuType.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Public WithEvents fraPostNo As System.Windows.Forms.GroupBox
    Public WithEvents txtPostNo1 As System.Windows.Forms.TextBox
    Public WithEvents txtPostNo2 As System.Windows.Forms.TextBox
    Public WithEvents lblSep As System.Windows.Forms.Label
    Public WithEvents txtAddressKanji1 As System.Windows.Forms.TextBox
    Public WithEvents lblSyutoku As System.Windows.Forms.Label
    Public WithEvents txtAddressKana3 As System.Windows.Forms.TextBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents txtAddressKana2 As System.Windows.Forms.TextBox
    Public WithEvents cmdRegist As System.Windows.Forms.Button
    Public WithEvents txtAddressKanji2 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressKanji3 As System.Windows.Forms.TextBox
    Public WithEvents lblAddressKana As System.Windows.Forms.Label
    Public WithEvents cboGetG As System.Windows.Forms.ComboBox
    Public WithEvents lblAddress3 As System.Windows.Forms.Label
    Public WithEvents lblAddress2 As System.Windows.Forms.Label
    Public WithEvents lblAddress1 As System.Windows.Forms.Label
    Public WithEvents txtGetY As System.Windows.Forms.TextBox
    Public WithEvents txtGetM As System.Windows.Forms.TextBox
    Public WithEvents txtGetD As System.Windows.Forms.TextBox
    Public WithEvents lblAddressKanji As System.Windows.Forms.Label
    Public WithEvents lblGetY As System.Windows.Forms.Label
    Public WithEvents fraMyno As System.Windows.Forms.GroupBox
    Public WithEvents txtMyno As System.Windows.Forms.TextBox
    Public WithEvents lblGetM As System.Windows.Forms.Label
    Public WithEvents txtKihon As System.Windows.Forms.TextBox
    Public WithEvents txtGenbutu As System.Windows.Forms.TextBox
    Public WithEvents txtHikotei As System.Windows.Forms.TextBox
    Public WithEvents txtTotal As System.Windows.Forms.TextBox
    Public WithEvents lblKihon As System.Windows.Forms.Label
    Public WithEvents lblGenbutu As System.Windows.Forms.Label
    Public WithEvents fraTaisyouGym As System.Windows.Forms.GroupBox
    Public WithEvents txtTaisyouYearGymd As System.Windows.Forms.TextBox
    Public WithEvents lblHikotei As System.Windows.Forms.Label
    Public WithEvents txtSchoolNameKanji As System.Windows.Forms.TextBox
    Public WithEvents lblTotal As System.Windows.Forms.Label
    Public WithEvents fraSchoolName As System.Windows.Forms.GroupBox
    Public WithEvents fraMonthSalary4 As System.Windows.Forms.GroupBox
    Public WithEvents dlgCommonFont As System.Windows.Forms.FontDialog
    Public WithEvents dlgCommonPrint As System.Windows.Forms.PrintDialog
    Public WithEvents txtJzKanyuNo As System.Windows.Forms.TextBox
    Public WithEvents fraJzKanyuNo As System.Windows.Forms.GroupBox
    Public WithEvents dlgCommonColor As System.Windows.Forms.ColorDialog
    Public WithEvents dlgCommonSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents dlgCommonOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents txtAddressKana1 As System.Windows.Forms.TextBox
    Public WithEvents fraAddress As System.Windows.Forms.GroupBox
    Public WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtKisonenNo As System.Windows.Forms.TextBox
    Public WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents fraMemberBirth As System.Windows.Forms.GroupBox
    Public WithEvents cboBirthG As System.Windows.Forms.ComboBox
    Public WithEvents txtBirthY As System.Windows.Forms.TextBox
    Public WithEvents txtBirthM As System.Windows.Forms.TextBox
    Public WithEvents txtBirthD As System.Windows.Forms.TextBox
    Public WithEvents lblBirthY As System.Windows.Forms.Label
    Public WithEvents lblBirthM As System.Windows.Forms.Label
    Public WithEvents lblBirthD As System.Windows.Forms.Label
    Public WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents fraMemberName As System.Windows.Forms.GroupBox
    Public WithEvents txtMemberNameKana As System.Windows.Forms.TextBox
    Public WithEvents txtMemberNameKanji As System.Windows.Forms.TextBox
    Public WithEvents lblMemberNameKana As System.Windows.Forms.Label
    Public WithEvents lblMemberNameKanji As System.Windows.Forms.Label
    Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fraGet As System.Windows.Forms.GroupBox
    Public WithEvents lblGetD As System.Windows.Forms.Label
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fraKisonenNo As System.Windows.Forms.GroupBox
    Public WithEvents fraSex As System.Windows.Forms.GroupBox
    Public WithEvents cboSex As System.Windows.Forms.ComboBox
    Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolNo As System.Windows.Forms.TextBox
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents fraSyutokuType As System.Windows.Forms.GroupBox
    Public WithEvents cboIdoCode As System.Windows.Forms.ComboBox
#End Region
End Class
