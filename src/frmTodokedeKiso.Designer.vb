<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTodokedeKiso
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
	Public WithEvents txtIdoType As System.Windows.Forms.TextBox
	Public WithEvents fraIdoType As System.Windows.Forms.GroupBox
	Public WithEvents txtTaisyouYearGy As System.Windows.Forms.TextBox
	Public WithEvents fraTaisyouYearGy As System.Windows.Forms.GroupBox
	Public WithEvents txtBirthD As System.Windows.Forms.TextBox
	Public WithEvents txtBirthM As System.Windows.Forms.TextBox
	Public WithEvents txtBirthY As System.Windows.Forms.TextBox
	Public WithEvents cboBirthG As System.Windows.Forms.ComboBox
	Public WithEvents lblBirthD As System.Windows.Forms.Label
	Public WithEvents lblBirthM As System.Windows.Forms.Label
	Public WithEvents lblBirthY As System.Windows.Forms.Label
	Public WithEvents fraMemberBirth As System.Windows.Forms.GroupBox
	Public WithEvents cboNonWorkStartG As System.Windows.Forms.ComboBox
	Public WithEvents txtNonWorkStartY As System.Windows.Forms.TextBox
	Public WithEvents txtNonWorkStartM As System.Windows.Forms.TextBox
	Public WithEvents lblNonWorkTermY As System.Windows.Forms.Label
	Public WithEvents lblNonWorkTermM As System.Windows.Forms.Label
	Public WithEvents fraNonWorkTerm As System.Windows.Forms.GroupBox
	Public WithEvents txtAverageGaku As System.Windows.Forms.TextBox
	Public WithEvents fraAverageGaku As System.Windows.Forms.GroupBox
	Public WithEvents txtKihon6 As System.Windows.Forms.TextBox
	Public WithEvents txtGenbutu6 As System.Windows.Forms.TextBox
	Public WithEvents txtHikotei6 As System.Windows.Forms.TextBox
	Public WithEvents txtTotal6 As System.Windows.Forms.TextBox
	Public WithEvents lblBaseSalary6 As System.Windows.Forms.Label
	Public WithEvents lblGenbutu6 As System.Windows.Forms.Label
	Public WithEvents lblUnFixedSalary6 As System.Windows.Forms.Label
	Public WithEvents lblTotal6 As System.Windows.Forms.Label
	Public WithEvents fraMonthSalary6 As System.Windows.Forms.GroupBox
	Public WithEvents txtKihon5 As System.Windows.Forms.TextBox
	Public WithEvents txtGenbutu5 As System.Windows.Forms.TextBox
	Public WithEvents txtHikotei5 As System.Windows.Forms.TextBox
	Public WithEvents txtTotal5 As System.Windows.Forms.TextBox
	Public WithEvents lblBaseSalary5 As System.Windows.Forms.Label
	Public WithEvents lblGenbutu5 As System.Windows.Forms.Label
	Public WithEvents lblUnFixedSalary5 As System.Windows.Forms.Label
	Public WithEvents lblTotal5 As System.Windows.Forms.Label
	Public WithEvents fraMonthSalary5 As System.Windows.Forms.GroupBox
	Public WithEvents txtKihon4 As System.Windows.Forms.TextBox
	Public WithEvents txtGenbutu4 As System.Windows.Forms.TextBox
	Public WithEvents txtHikotei4 As System.Windows.Forms.TextBox
	Public WithEvents txtTotal4 As System.Windows.Forms.TextBox
	Public WithEvents lblBaseSalary4 As System.Windows.Forms.Label
	Public WithEvents lblGenbutu4 As System.Windows.Forms.Label
	Public WithEvents lblUnFixedSalary4 As System.Windows.Forms.Label
	Public WithEvents lblTotal4 As System.Windows.Forms.Label
	Public WithEvents fraMonthSalary4 As System.Windows.Forms.GroupBox
	Public WithEvents txtNameKana As System.Windows.Forms.TextBox
	Public WithEvents fraMemberName As System.Windows.Forms.GroupBox
	Public WithEvents txtMemberNo As System.Windows.Forms.TextBox
	Public WithEvents fraMemberNo As System.Windows.Forms.GroupBox
	Public WithEvents txtSchoolNo As System.Windows.Forms.TextBox
	Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdRegist As System.Windows.Forms.Button
	Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonFont As System.Windows.Forms.FontDialog
	Public dlgCommonColor As System.Windows.Forms.ColorDialog
	Public dlgCommonPrint As System.Windows.Forms.PrintDialog
	Public WithEvents txtAverageGakuNen As System.Windows.Forms.TextBox
	Public WithEvents lblAverageGakuNen As System.Windows.Forms.Label
	Public WithEvents fraAverageGakuNen As System.Windows.Forms.GroupBox
	Public WithEvents lblKiso As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTodokedeKiso))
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
        Me.fraIdoType = New System.Windows.Forms.GroupBox()
        Me.txtIdoType = New System.Windows.Forms.TextBox()
        Me.fraTaisyouYearGy = New System.Windows.Forms.GroupBox()
        Me.txtTaisyouYearGy = New System.Windows.Forms.TextBox()
        Me.fraMemberBirth = New System.Windows.Forms.GroupBox()
        Me.txtBirthD = New System.Windows.Forms.TextBox()
        Me.txtBirthM = New System.Windows.Forms.TextBox()
        Me.txtBirthY = New System.Windows.Forms.TextBox()
        Me.cboBirthG = New System.Windows.Forms.ComboBox()
        Me.lblBirthD = New System.Windows.Forms.Label()
        Me.lblBirthM = New System.Windows.Forms.Label()
        Me.lblBirthY = New System.Windows.Forms.Label()
        Me.fraNonWorkTerm = New System.Windows.Forms.GroupBox()
        Me.cboNonWorkStartG = New System.Windows.Forms.ComboBox()
        Me.txtNonWorkStartY = New System.Windows.Forms.TextBox()
        Me.txtNonWorkStartM = New System.Windows.Forms.TextBox()
        Me.lblNonWorkTermY = New System.Windows.Forms.Label()
        Me.lblNonWorkTermM = New System.Windows.Forms.Label()
        Me.fraAverageGaku = New System.Windows.Forms.GroupBox()
        Me.txtAverageGaku = New System.Windows.Forms.TextBox()
        Me.fraMonthSalary6 = New System.Windows.Forms.GroupBox()
        Me.txtKihon6 = New System.Windows.Forms.TextBox()
        Me.txtGenbutu6 = New System.Windows.Forms.TextBox()
        Me.txtHikotei6 = New System.Windows.Forms.TextBox()
        Me.txtTotal6 = New System.Windows.Forms.TextBox()
        Me.lblBaseSalary6 = New System.Windows.Forms.Label()
        Me.lblGenbutu6 = New System.Windows.Forms.Label()
        Me.lblUnFixedSalary6 = New System.Windows.Forms.Label()
        Me.lblTotal6 = New System.Windows.Forms.Label()
        Me.fraMonthSalary5 = New System.Windows.Forms.GroupBox()
        Me.txtKihon5 = New System.Windows.Forms.TextBox()
        Me.txtGenbutu5 = New System.Windows.Forms.TextBox()
        Me.txtHikotei5 = New System.Windows.Forms.TextBox()
        Me.txtTotal5 = New System.Windows.Forms.TextBox()
        Me.lblBaseSalary5 = New System.Windows.Forms.Label()
        Me.lblGenbutu5 = New System.Windows.Forms.Label()
        Me.lblUnFixedSalary5 = New System.Windows.Forms.Label()
        Me.lblTotal5 = New System.Windows.Forms.Label()
        Me.fraMonthSalary4 = New System.Windows.Forms.GroupBox()
        Me.txtKihon4 = New System.Windows.Forms.TextBox()
        Me.txtGenbutu4 = New System.Windows.Forms.TextBox()
        Me.txtHikotei4 = New System.Windows.Forms.TextBox()
        Me.txtTotal4 = New System.Windows.Forms.TextBox()
        Me.lblBaseSalary4 = New System.Windows.Forms.Label()
        Me.lblGenbutu4 = New System.Windows.Forms.Label()
        Me.lblUnFixedSalary4 = New System.Windows.Forms.Label()
        Me.lblTotal4 = New System.Windows.Forms.Label()
        Me.fraMemberName = New System.Windows.Forms.GroupBox()
        Me.txtNameKana = New System.Windows.Forms.TextBox()
        Me.fraMemberNo = New System.Windows.Forms.GroupBox()
        Me.txtMemberNo = New System.Windows.Forms.TextBox()
        Me.fraSchoolNo = New System.Windows.Forms.GroupBox()
        Me.txtSchoolNo = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdRegist = New System.Windows.Forms.Button()
        Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgCommonFont = New System.Windows.Forms.FontDialog()
        Me.dlgCommonColor = New System.Windows.Forms.ColorDialog()
        Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog()
        Me.fraAverageGakuNen = New System.Windows.Forms.GroupBox()
        Me.txtAverageGakuNen = New System.Windows.Forms.TextBox()
        Me.lblAverageGakuNen = New System.Windows.Forms.Label()
        Me.lblKiso = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.fraIdoType.SuspendLayout()
        Me.fraTaisyouYearGy.SuspendLayout()
        Me.fraMemberBirth.SuspendLayout()
        Me.fraNonWorkTerm.SuspendLayout()
        Me.fraAverageGaku.SuspendLayout()
        Me.fraMonthSalary6.SuspendLayout()
        Me.fraMonthSalary5.SuspendLayout()
        Me.fraMonthSalary4.SuspendLayout()
        Me.fraMemberName.SuspendLayout()
        Me.fraMemberNo.SuspendLayout()
        Me.fraSchoolNo.SuspendLayout()
        Me.fraAverageGakuNen.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(496, 339)
        Me.ShapeContainer1.TabIndex = 58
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
        Me.MainMenu1.Size = New System.Drawing.Size(496, 26)
        Me.MainMenu1.TabIndex = 59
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
        'fraIdoType
        '
        Me.fraIdoType.BackColor = System.Drawing.SystemColors.Control
        Me.fraIdoType.Controls.Add(Me.txtIdoType)
        Me.fraIdoType.Enabled = False
        Me.fraIdoType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIdoType.Location = New System.Drawing.Point(80, 288)
        Me.fraIdoType.Name = "fraIdoType"
        Me.fraIdoType.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIdoType.Size = New System.Drawing.Size(67, 47)
        Me.fraIdoType.TabIndex = 11
        Me.fraIdoType.TabStop = False
        Me.fraIdoType.Text = "異動内容"
        Me.fraIdoType.Visible = False
        '
        'txtIdoType
        '
        Me.txtIdoType.AcceptsReturn = True
        Me.txtIdoType.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdoType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdoType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdoType.Location = New System.Drawing.Point(7, 18)
        Me.txtIdoType.MaxLength = 0
        Me.txtIdoType.Name = "txtIdoType"
        Me.txtIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdoType.Size = New System.Drawing.Size(50, 19)
        Me.txtIdoType.TabIndex = 0
        '
        'fraTaisyouYearGy
        '
        Me.fraTaisyouYearGy.BackColor = System.Drawing.SystemColors.Control
        Me.fraTaisyouYearGy.Controls.Add(Me.txtTaisyouYearGy)
        Me.fraTaisyouYearGy.Enabled = False
        Me.fraTaisyouYearGy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTaisyouYearGy.Location = New System.Drawing.Point(9, 288)
        Me.fraTaisyouYearGy.Name = "fraTaisyouYearGy"
        Me.fraTaisyouYearGy.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTaisyouYearGy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaisyouYearGy.Size = New System.Drawing.Size(67, 47)
        Me.fraTaisyouYearGy.TabIndex = 10
        Me.fraTaisyouYearGy.TabStop = False
        Me.fraTaisyouYearGy.Text = "対象年度"
        Me.fraTaisyouYearGy.Visible = False
        '
        'txtTaisyouYearGy
        '
        Me.txtTaisyouYearGy.AcceptsReturn = True
        Me.txtTaisyouYearGy.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaisyouYearGy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaisyouYearGy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaisyouYearGy.Location = New System.Drawing.Point(8, 18)
        Me.txtTaisyouYearGy.MaxLength = 0
        Me.txtTaisyouYearGy.Name = "txtTaisyouYearGy"
        Me.txtTaisyouYearGy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaisyouYearGy.Size = New System.Drawing.Size(49, 19)
        Me.txtTaisyouYearGy.TabIndex = 0
        '
        'fraMemberBirth
        '
        Me.fraMemberBirth.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberBirth.Controls.Add(Me.txtBirthD)
        Me.fraMemberBirth.Controls.Add(Me.txtBirthM)
        Me.fraMemberBirth.Controls.Add(Me.txtBirthY)
        Me.fraMemberBirth.Controls.Add(Me.cboBirthG)
        Me.fraMemberBirth.Controls.Add(Me.lblBirthD)
        Me.fraMemberBirth.Controls.Add(Me.lblBirthM)
        Me.fraMemberBirth.Controls.Add(Me.lblBirthY)
        Me.fraMemberBirth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberBirth.Location = New System.Drawing.Point(303, 57)
        Me.fraMemberBirth.Name = "fraMemberBirth"
        Me.fraMemberBirth.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberBirth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberBirth.Size = New System.Drawing.Size(182, 47)
        Me.fraMemberBirth.TabIndex = 3
        Me.fraMemberBirth.TabStop = False
        Me.fraMemberBirth.Text = "加入者生年月日"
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
        'lblBirthD
        '
        Me.lblBirthD.BackColor = System.Drawing.SystemColors.Control
        Me.lblBirthD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBirthD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBirthD.Location = New System.Drawing.Point(163, 24)
        Me.lblBirthD.Name = "lblBirthD"
        Me.lblBirthD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBirthD.Size = New System.Drawing.Size(12, 17)
        Me.lblBirthD.TabIndex = 52
        Me.lblBirthD.Text = "日"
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
        Me.lblBirthM.TabIndex = 51
        Me.lblBirthM.Text = "月"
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
        Me.lblBirthY.TabIndex = 50
        Me.lblBirthY.Text = "年"
        '
        'fraNonWorkTerm
        '
        Me.fraNonWorkTerm.BackColor = System.Drawing.SystemColors.Control
        Me.fraNonWorkTerm.Controls.Add(Me.cboNonWorkStartG)
        Me.fraNonWorkTerm.Controls.Add(Me.txtNonWorkStartY)
        Me.fraNonWorkTerm.Controls.Add(Me.txtNonWorkStartM)
        Me.fraNonWorkTerm.Controls.Add(Me.lblNonWorkTermY)
        Me.fraNonWorkTerm.Controls.Add(Me.lblNonWorkTermM)
        Me.fraNonWorkTerm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNonWorkTerm.Location = New System.Drawing.Point(83, 237)
        Me.fraNonWorkTerm.Name = "fraNonWorkTerm"
        Me.fraNonWorkTerm.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNonWorkTerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNonWorkTerm.Size = New System.Drawing.Size(143, 47)
        Me.fraNonWorkTerm.TabIndex = 8
        Me.fraNonWorkTerm.TabStop = False
        Me.fraNonWorkTerm.Text = "休業開始年月"
        '
        'cboNonWorkStartG
        '
        Me.cboNonWorkStartG.BackColor = System.Drawing.SystemColors.Window
        Me.cboNonWorkStartG.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNonWorkStartG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNonWorkStartG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNonWorkStartG.Location = New System.Drawing.Point(7, 18)
        Me.cboNonWorkStartG.Name = "cboNonWorkStartG"
        Me.cboNonWorkStartG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNonWorkStartG.Size = New System.Drawing.Size(49, 20)
        Me.cboNonWorkStartG.TabIndex = 0
        '
        'txtNonWorkStartY
        '
        Me.txtNonWorkStartY.AcceptsReturn = True
        Me.txtNonWorkStartY.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonWorkStartY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonWorkStartY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonWorkStartY.Location = New System.Drawing.Point(60, 18)
        Me.txtNonWorkStartY.MaxLength = 0
        Me.txtNonWorkStartY.Name = "txtNonWorkStartY"
        Me.txtNonWorkStartY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonWorkStartY.Size = New System.Drawing.Size(20, 19)
        Me.txtNonWorkStartY.TabIndex = 0
        Me.txtNonWorkStartY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNonWorkStartM
        '
        Me.txtNonWorkStartM.AcceptsReturn = True
        Me.txtNonWorkStartM.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonWorkStartM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonWorkStartM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonWorkStartM.Location = New System.Drawing.Point(100, 18)
        Me.txtNonWorkStartM.MaxLength = 0
        Me.txtNonWorkStartM.Name = "txtNonWorkStartM"
        Me.txtNonWorkStartM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonWorkStartM.Size = New System.Drawing.Size(20, 19)
        Me.txtNonWorkStartM.TabIndex = 1
        Me.txtNonWorkStartM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonWorkTermY
        '
        Me.lblNonWorkTermY.BackColor = System.Drawing.SystemColors.Control
        Me.lblNonWorkTermY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonWorkTermY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonWorkTermY.Location = New System.Drawing.Point(82, 24)
        Me.lblNonWorkTermY.Name = "lblNonWorkTermY"
        Me.lblNonWorkTermY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonWorkTermY.Size = New System.Drawing.Size(12, 17)
        Me.lblNonWorkTermY.TabIndex = 44
        Me.lblNonWorkTermY.Text = "年"
        '
        'lblNonWorkTermM
        '
        Me.lblNonWorkTermM.BackColor = System.Drawing.SystemColors.Control
        Me.lblNonWorkTermM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonWorkTermM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonWorkTermM.Location = New System.Drawing.Point(121, 24)
        Me.lblNonWorkTermM.Name = "lblNonWorkTermM"
        Me.lblNonWorkTermM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonWorkTermM.Size = New System.Drawing.Size(12, 17)
        Me.lblNonWorkTermM.TabIndex = 43
        Me.lblNonWorkTermM.Text = "月"
        '
        'fraAverageGaku
        '
        Me.fraAverageGaku.BackColor = System.Drawing.SystemColors.Control
        Me.fraAverageGaku.Controls.Add(Me.txtAverageGaku)
        Me.fraAverageGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAverageGaku.Location = New System.Drawing.Point(9, 237)
        Me.fraAverageGaku.Name = "fraAverageGaku"
        Me.fraAverageGaku.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAverageGaku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAverageGaku.Size = New System.Drawing.Size(67, 47)
        Me.fraAverageGaku.TabIndex = 7
        Me.fraAverageGaku.TabStop = False
        Me.fraAverageGaku.Text = "平均額"
        '
        'txtAverageGaku
        '
        Me.txtAverageGaku.AcceptsReturn = True
        Me.txtAverageGaku.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageGaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageGaku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageGaku.Location = New System.Drawing.Point(7, 18)
        Me.txtAverageGaku.MaxLength = 0
        Me.txtAverageGaku.Name = "txtAverageGaku"
        Me.txtAverageGaku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageGaku.Size = New System.Drawing.Size(54, 19)
        Me.txtAverageGaku.TabIndex = 0
        Me.txtAverageGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraMonthSalary6
        '
        Me.fraMonthSalary6.BackColor = System.Drawing.SystemColors.Control
        Me.fraMonthSalary6.Controls.Add(Me.txtKihon6)
        Me.fraMonthSalary6.Controls.Add(Me.txtGenbutu6)
        Me.fraMonthSalary6.Controls.Add(Me.txtHikotei6)
        Me.fraMonthSalary6.Controls.Add(Me.txtTotal6)
        Me.fraMonthSalary6.Controls.Add(Me.lblBaseSalary6)
        Me.fraMonthSalary6.Controls.Add(Me.lblGenbutu6)
        Me.fraMonthSalary6.Controls.Add(Me.lblUnFixedSalary6)
        Me.fraMonthSalary6.Controls.Add(Me.lblTotal6)
        Me.fraMonthSalary6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMonthSalary6.Location = New System.Drawing.Point(316, 110)
        Me.fraMonthSalary6.Name = "fraMonthSalary6"
        Me.fraMonthSalary6.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMonthSalary6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMonthSalary6.Size = New System.Drawing.Size(147, 120)
        Me.fraMonthSalary6.TabIndex = 6
        Me.fraMonthSalary6.TabStop = False
        Me.fraMonthSalary6.Text = "6月報酬月額"
        '
        'txtKihon6
        '
        Me.txtKihon6.AcceptsReturn = True
        Me.txtKihon6.BackColor = System.Drawing.SystemColors.Window
        Me.txtKihon6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKihon6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKihon6.Location = New System.Drawing.Point(87, 18)
        Me.txtKihon6.MaxLength = 0
        Me.txtKihon6.Name = "txtKihon6"
        Me.txtKihon6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKihon6.Size = New System.Drawing.Size(54, 19)
        Me.txtKihon6.TabIndex = 0
        Me.txtKihon6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGenbutu6
        '
        Me.txtGenbutu6.AcceptsReturn = True
        Me.txtGenbutu6.BackColor = System.Drawing.SystemColors.Window
        Me.txtGenbutu6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGenbutu6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGenbutu6.Location = New System.Drawing.Point(87, 42)
        Me.txtGenbutu6.MaxLength = 0
        Me.txtGenbutu6.Name = "txtGenbutu6"
        Me.txtGenbutu6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGenbutu6.Size = New System.Drawing.Size(54, 19)
        Me.txtGenbutu6.TabIndex = 1
        Me.txtGenbutu6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHikotei6
        '
        Me.txtHikotei6.AcceptsReturn = True
        Me.txtHikotei6.BackColor = System.Drawing.SystemColors.Window
        Me.txtHikotei6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHikotei6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHikotei6.Location = New System.Drawing.Point(87, 65)
        Me.txtHikotei6.MaxLength = 0
        Me.txtHikotei6.Name = "txtHikotei6"
        Me.txtHikotei6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHikotei6.Size = New System.Drawing.Size(54, 19)
        Me.txtHikotei6.TabIndex = 2
        Me.txtHikotei6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal6
        '
        Me.txtTotal6.AcceptsReturn = True
        Me.txtTotal6.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal6.Location = New System.Drawing.Point(87, 92)
        Me.txtTotal6.MaxLength = 0
        Me.txtTotal6.Name = "txtTotal6"
        Me.txtTotal6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal6.Size = New System.Drawing.Size(54, 19)
        Me.txtTotal6.TabIndex = 3
        Me.txtTotal6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBaseSalary6
        '
        Me.lblBaseSalary6.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaseSalary6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseSalary6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseSalary6.Location = New System.Drawing.Point(7, 22)
        Me.lblBaseSalary6.Name = "lblBaseSalary6"
        Me.lblBaseSalary6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseSalary6.Size = New System.Drawing.Size(54, 17)
        Me.lblBaseSalary6.TabIndex = 39
        Me.lblBaseSalary6.Text = "基本給等"
        '
        'lblGenbutu6
        '
        Me.lblGenbutu6.BackColor = System.Drawing.SystemColors.Control
        Me.lblGenbutu6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGenbutu6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenbutu6.Location = New System.Drawing.Point(7, 46)
        Me.lblGenbutu6.Name = "lblGenbutu6"
        Me.lblGenbutu6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGenbutu6.Size = New System.Drawing.Size(54, 17)
        Me.lblGenbutu6.TabIndex = 38
        Me.lblGenbutu6.Text = "現物給与"
        '
        'lblUnFixedSalary6
        '
        Me.lblUnFixedSalary6.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnFixedSalary6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnFixedSalary6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnFixedSalary6.Location = New System.Drawing.Point(7, 69)
        Me.lblUnFixedSalary6.Name = "lblUnFixedSalary6"
        Me.lblUnFixedSalary6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnFixedSalary6.Size = New System.Drawing.Size(80, 17)
        Me.lblUnFixedSalary6.TabIndex = 37
        Me.lblUnFixedSalary6.Text = "非固定的給与"
        '
        'lblTotal6
        '
        Me.lblTotal6.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal6.Location = New System.Drawing.Point(7, 96)
        Me.lblTotal6.Name = "lblTotal6"
        Me.lblTotal6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal6.Size = New System.Drawing.Size(34, 17)
        Me.lblTotal6.TabIndex = 36
        Me.lblTotal6.Text = "合計"
        '
        'fraMonthSalary5
        '
        Me.fraMonthSalary5.BackColor = System.Drawing.SystemColors.Control
        Me.fraMonthSalary5.Controls.Add(Me.txtKihon5)
        Me.fraMonthSalary5.Controls.Add(Me.txtGenbutu5)
        Me.fraMonthSalary5.Controls.Add(Me.txtHikotei5)
        Me.fraMonthSalary5.Controls.Add(Me.txtTotal5)
        Me.fraMonthSalary5.Controls.Add(Me.lblBaseSalary5)
        Me.fraMonthSalary5.Controls.Add(Me.lblGenbutu5)
        Me.fraMonthSalary5.Controls.Add(Me.lblUnFixedSalary5)
        Me.fraMonthSalary5.Controls.Add(Me.lblTotal5)
        Me.fraMonthSalary5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMonthSalary5.Location = New System.Drawing.Point(163, 110)
        Me.fraMonthSalary5.Name = "fraMonthSalary5"
        Me.fraMonthSalary5.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMonthSalary5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMonthSalary5.Size = New System.Drawing.Size(147, 120)
        Me.fraMonthSalary5.TabIndex = 5
        Me.fraMonthSalary5.TabStop = False
        Me.fraMonthSalary5.Text = "5月報酬月額"
        '
        'txtKihon5
        '
        Me.txtKihon5.AcceptsReturn = True
        Me.txtKihon5.BackColor = System.Drawing.SystemColors.Window
        Me.txtKihon5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKihon5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKihon5.Location = New System.Drawing.Point(87, 18)
        Me.txtKihon5.MaxLength = 0
        Me.txtKihon5.Name = "txtKihon5"
        Me.txtKihon5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKihon5.Size = New System.Drawing.Size(54, 19)
        Me.txtKihon5.TabIndex = 0
        Me.txtKihon5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGenbutu5
        '
        Me.txtGenbutu5.AcceptsReturn = True
        Me.txtGenbutu5.BackColor = System.Drawing.SystemColors.Window
        Me.txtGenbutu5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGenbutu5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGenbutu5.Location = New System.Drawing.Point(87, 42)
        Me.txtGenbutu5.MaxLength = 0
        Me.txtGenbutu5.Name = "txtGenbutu5"
        Me.txtGenbutu5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGenbutu5.Size = New System.Drawing.Size(54, 19)
        Me.txtGenbutu5.TabIndex = 1
        Me.txtGenbutu5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHikotei5
        '
        Me.txtHikotei5.AcceptsReturn = True
        Me.txtHikotei5.BackColor = System.Drawing.SystemColors.Window
        Me.txtHikotei5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHikotei5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHikotei5.Location = New System.Drawing.Point(87, 65)
        Me.txtHikotei5.MaxLength = 0
        Me.txtHikotei5.Name = "txtHikotei5"
        Me.txtHikotei5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHikotei5.Size = New System.Drawing.Size(54, 19)
        Me.txtHikotei5.TabIndex = 2
        Me.txtHikotei5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal5
        '
        Me.txtTotal5.AcceptsReturn = True
        Me.txtTotal5.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal5.Location = New System.Drawing.Point(87, 92)
        Me.txtTotal5.MaxLength = 0
        Me.txtTotal5.Name = "txtTotal5"
        Me.txtTotal5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal5.Size = New System.Drawing.Size(54, 19)
        Me.txtTotal5.TabIndex = 3
        Me.txtTotal5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBaseSalary5
        '
        Me.lblBaseSalary5.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaseSalary5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseSalary5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseSalary5.Location = New System.Drawing.Point(7, 22)
        Me.lblBaseSalary5.Name = "lblBaseSalary5"
        Me.lblBaseSalary5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseSalary5.Size = New System.Drawing.Size(54, 17)
        Me.lblBaseSalary5.TabIndex = 33
        Me.lblBaseSalary5.Text = "基本給等"
        '
        'lblGenbutu5
        '
        Me.lblGenbutu5.BackColor = System.Drawing.SystemColors.Control
        Me.lblGenbutu5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGenbutu5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenbutu5.Location = New System.Drawing.Point(7, 46)
        Me.lblGenbutu5.Name = "lblGenbutu5"
        Me.lblGenbutu5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGenbutu5.Size = New System.Drawing.Size(54, 17)
        Me.lblGenbutu5.TabIndex = 32
        Me.lblGenbutu5.Text = "現物給与"
        '
        'lblUnFixedSalary5
        '
        Me.lblUnFixedSalary5.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnFixedSalary5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnFixedSalary5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnFixedSalary5.Location = New System.Drawing.Point(7, 69)
        Me.lblUnFixedSalary5.Name = "lblUnFixedSalary5"
        Me.lblUnFixedSalary5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnFixedSalary5.Size = New System.Drawing.Size(80, 17)
        Me.lblUnFixedSalary5.TabIndex = 31
        Me.lblUnFixedSalary5.Text = "非固定的給与"
        '
        'lblTotal5
        '
        Me.lblTotal5.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal5.Location = New System.Drawing.Point(7, 96)
        Me.lblTotal5.Name = "lblTotal5"
        Me.lblTotal5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal5.Size = New System.Drawing.Size(34, 17)
        Me.lblTotal5.TabIndex = 30
        Me.lblTotal5.Text = "合計"
        '
        'fraMonthSalary4
        '
        Me.fraMonthSalary4.BackColor = System.Drawing.SystemColors.Control
        Me.fraMonthSalary4.Controls.Add(Me.txtKihon4)
        Me.fraMonthSalary4.Controls.Add(Me.txtGenbutu4)
        Me.fraMonthSalary4.Controls.Add(Me.txtHikotei4)
        Me.fraMonthSalary4.Controls.Add(Me.txtTotal4)
        Me.fraMonthSalary4.Controls.Add(Me.lblBaseSalary4)
        Me.fraMonthSalary4.Controls.Add(Me.lblGenbutu4)
        Me.fraMonthSalary4.Controls.Add(Me.lblUnFixedSalary4)
        Me.fraMonthSalary4.Controls.Add(Me.lblTotal4)
        Me.fraMonthSalary4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMonthSalary4.Location = New System.Drawing.Point(9, 110)
        Me.fraMonthSalary4.Name = "fraMonthSalary4"
        Me.fraMonthSalary4.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMonthSalary4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMonthSalary4.Size = New System.Drawing.Size(147, 120)
        Me.fraMonthSalary4.TabIndex = 4
        Me.fraMonthSalary4.TabStop = False
        Me.fraMonthSalary4.Text = "4月報酬月額"
        '
        'txtKihon4
        '
        Me.txtKihon4.AcceptsReturn = True
        Me.txtKihon4.BackColor = System.Drawing.SystemColors.Window
        Me.txtKihon4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKihon4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKihon4.Location = New System.Drawing.Point(87, 18)
        Me.txtKihon4.MaxLength = 0
        Me.txtKihon4.Name = "txtKihon4"
        Me.txtKihon4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKihon4.Size = New System.Drawing.Size(54, 19)
        Me.txtKihon4.TabIndex = 0
        Me.txtKihon4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGenbutu4
        '
        Me.txtGenbutu4.AcceptsReturn = True
        Me.txtGenbutu4.BackColor = System.Drawing.SystemColors.Window
        Me.txtGenbutu4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGenbutu4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGenbutu4.Location = New System.Drawing.Point(87, 42)
        Me.txtGenbutu4.MaxLength = 0
        Me.txtGenbutu4.Name = "txtGenbutu4"
        Me.txtGenbutu4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGenbutu4.Size = New System.Drawing.Size(54, 19)
        Me.txtGenbutu4.TabIndex = 1
        Me.txtGenbutu4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHikotei4
        '
        Me.txtHikotei4.AcceptsReturn = True
        Me.txtHikotei4.BackColor = System.Drawing.SystemColors.Window
        Me.txtHikotei4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHikotei4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHikotei4.Location = New System.Drawing.Point(87, 65)
        Me.txtHikotei4.MaxLength = 0
        Me.txtHikotei4.Name = "txtHikotei4"
        Me.txtHikotei4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHikotei4.Size = New System.Drawing.Size(54, 19)
        Me.txtHikotei4.TabIndex = 2
        Me.txtHikotei4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal4
        '
        Me.txtTotal4.AcceptsReturn = True
        Me.txtTotal4.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal4.Location = New System.Drawing.Point(87, 92)
        Me.txtTotal4.MaxLength = 0
        Me.txtTotal4.Name = "txtTotal4"
        Me.txtTotal4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal4.Size = New System.Drawing.Size(54, 19)
        Me.txtTotal4.TabIndex = 3
        Me.txtTotal4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBaseSalary4
        '
        Me.lblBaseSalary4.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaseSalary4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseSalary4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseSalary4.Location = New System.Drawing.Point(7, 22)
        Me.lblBaseSalary4.Name = "lblBaseSalary4"
        Me.lblBaseSalary4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseSalary4.Size = New System.Drawing.Size(54, 17)
        Me.lblBaseSalary4.TabIndex = 5
        Me.lblBaseSalary4.Text = "基本給等"
        '
        'lblGenbutu4
        '
        Me.lblGenbutu4.BackColor = System.Drawing.SystemColors.Control
        Me.lblGenbutu4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGenbutu4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenbutu4.Location = New System.Drawing.Point(7, 46)
        Me.lblGenbutu4.Name = "lblGenbutu4"
        Me.lblGenbutu4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGenbutu4.Size = New System.Drawing.Size(54, 17)
        Me.lblGenbutu4.TabIndex = 26
        Me.lblGenbutu4.Text = "現物給与"
        '
        'lblUnFixedSalary4
        '
        Me.lblUnFixedSalary4.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnFixedSalary4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnFixedSalary4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnFixedSalary4.Location = New System.Drawing.Point(7, 69)
        Me.lblUnFixedSalary4.Name = "lblUnFixedSalary4"
        Me.lblUnFixedSalary4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnFixedSalary4.Size = New System.Drawing.Size(80, 17)
        Me.lblUnFixedSalary4.TabIndex = 25
        Me.lblUnFixedSalary4.Text = "非固定的給与"
        '
        'lblTotal4
        '
        Me.lblTotal4.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal4.Location = New System.Drawing.Point(7, 96)
        Me.lblTotal4.Name = "lblTotal4"
        Me.lblTotal4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal4.Size = New System.Drawing.Size(34, 17)
        Me.lblTotal4.TabIndex = 24
        Me.lblTotal4.Text = "合計"
        '
        'fraMemberName
        '
        Me.fraMemberName.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberName.Controls.Add(Me.txtNameKana)
        Me.fraMemberName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberName.Location = New System.Drawing.Point(178, 57)
        Me.fraMemberName.Name = "fraMemberName"
        Me.fraMemberName.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberName.Size = New System.Drawing.Size(120, 47)
        Me.fraMemberName.TabIndex = 2
        Me.fraMemberName.TabStop = False
        Me.fraMemberName.Text = "加入者氏名"
        '
        'txtNameKana
        '
        Me.txtNameKana.AcceptsReturn = True
        Me.txtNameKana.BackColor = System.Drawing.SystemColors.Window
        Me.txtNameKana.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNameKana.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNameKana.Location = New System.Drawing.Point(7, 18)
        Me.txtNameKana.MaxLength = 0
        Me.txtNameKana.Name = "txtNameKana"
        Me.txtNameKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNameKana.Size = New System.Drawing.Size(107, 19)
        Me.txtNameKana.TabIndex = 0
        '
        'fraMemberNo
        '
        Me.fraMemberNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberNo.Controls.Add(Me.txtMemberNo)
        Me.fraMemberNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberNo.Location = New System.Drawing.Point(106, 57)
        Me.fraMemberNo.Name = "fraMemberNo"
        Me.fraMemberNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberNo.Size = New System.Drawing.Size(71, 47)
        Me.fraMemberNo.TabIndex = 1
        Me.fraMemberNo.TabStop = False
        Me.fraMemberNo.Text = "個人番号"
        '
        'txtMemberNo
        '
        Me.txtMemberNo.AcceptsReturn = True
        Me.txtMemberNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtMemberNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMemberNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMemberNo.Location = New System.Drawing.Point(15, 18)
        Me.txtMemberNo.MaxLength = 0
        Me.txtMemberNo.Name = "txtMemberNo"
        Me.txtMemberNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMemberNo.Size = New System.Drawing.Size(37, 19)
        Me.txtMemberNo.TabIndex = 0
        '
        'fraSchoolNo
        '
        Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolNo.Controls.Add(Me.txtSchoolNo)
        Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolNo.Location = New System.Drawing.Point(11, 57)
        Me.fraSchoolNo.Name = "fraSchoolNo"
        Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolNo.Size = New System.Drawing.Size(96, 47)
        Me.fraSchoolNo.TabIndex = 0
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
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(258, 300)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 29)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdRegist
        '
        Me.cmdRegist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegist.Location = New System.Drawing.Point(156, 300)
        Me.cmdRegist.Name = "cmdRegist"
        Me.cmdRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRegist.Size = New System.Drawing.Size(82, 29)
        Me.cmdRegist.TabIndex = 12
        Me.cmdRegist.Text = "登録(&R)"
        Me.cmdRegist.UseVisualStyleBackColor = False
        '
        'fraAverageGakuNen
        '
        Me.fraAverageGakuNen.BackColor = System.Drawing.SystemColors.Control
        Me.fraAverageGakuNen.Controls.Add(Me.txtAverageGakuNen)
        Me.fraAverageGakuNen.Controls.Add(Me.lblAverageGakuNen)
        Me.fraAverageGakuNen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAverageGakuNen.Location = New System.Drawing.Point(296, 237)
        Me.fraAverageGakuNen.Name = "fraAverageGakuNen"
        Me.fraAverageGakuNen.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAverageGakuNen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAverageGakuNen.Size = New System.Drawing.Size(169, 47)
        Me.fraAverageGakuNen.TabIndex = 9
        Me.fraAverageGakuNen.TabStop = False
        Me.fraAverageGakuNen.Text = "年平均額"
        '
        'txtAverageGakuNen
        '
        Me.txtAverageGakuNen.AcceptsReturn = True
        Me.txtAverageGakuNen.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageGakuNen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageGakuNen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageGakuNen.Location = New System.Drawing.Point(108, 18)
        Me.txtAverageGakuNen.MaxLength = 0
        Me.txtAverageGakuNen.Name = "txtAverageGakuNen"
        Me.txtAverageGakuNen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageGakuNen.Size = New System.Drawing.Size(54, 19)
        Me.txtAverageGakuNen.TabIndex = 0
        Me.txtAverageGakuNen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAverageGakuNen
        '
        Me.lblAverageGakuNen.BackColor = System.Drawing.SystemColors.Control
        Me.lblAverageGakuNen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAverageGakuNen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAverageGakuNen.Location = New System.Drawing.Point(8, 23)
        Me.lblAverageGakuNen.Name = "lblAverageGakuNen"
        Me.lblAverageGakuNen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAverageGakuNen.Size = New System.Drawing.Size(103, 17)
        Me.lblAverageGakuNen.TabIndex = 58
        Me.lblAverageGakuNen.Text = "※申請者のみ入力"
        '
        'lblKiso
        '
        Me.lblKiso.BackColor = System.Drawing.SystemColors.Control
        Me.lblKiso.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKiso.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKiso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKiso.Location = New System.Drawing.Point(82, 33)
        Me.lblKiso.Name = "lblKiso"
        Me.lblKiso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKiso.Size = New System.Drawing.Size(333, 20)
        Me.lblKiso.TabIndex = 15
        Me.lblKiso.Text = "標準報酬基礎届"
        Me.lblKiso.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmTodokedeKiso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(496, 339)
        Me.Controls.Add(Me.fraIdoType)
        Me.Controls.Add(Me.fraTaisyouYearGy)
        Me.Controls.Add(Me.fraMemberBirth)
        Me.Controls.Add(Me.fraNonWorkTerm)
        Me.Controls.Add(Me.fraAverageGaku)
        Me.Controls.Add(Me.fraMonthSalary6)
        Me.Controls.Add(Me.fraMonthSalary5)
        Me.Controls.Add(Me.fraMonthSalary4)
        Me.Controls.Add(Me.fraMemberName)
        Me.Controls.Add(Me.fraMemberNo)
        Me.Controls.Add(Me.fraSchoolNo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdRegist)
        Me.Controls.Add(Me.fraAverageGakuNen)
        Me.Controls.Add(Me.lblKiso)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTodokedeKiso"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "標準報酬基礎届"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraIdoType.ResumeLayout(False)
        Me.fraIdoType.PerformLayout()
        Me.fraTaisyouYearGy.ResumeLayout(False)
        Me.fraTaisyouYearGy.PerformLayout()
        Me.fraMemberBirth.ResumeLayout(False)
        Me.fraMemberBirth.PerformLayout()
        Me.fraNonWorkTerm.ResumeLayout(False)
        Me.fraNonWorkTerm.PerformLayout()
        Me.fraAverageGaku.ResumeLayout(False)
        Me.fraAverageGaku.PerformLayout()
        Me.fraMonthSalary6.ResumeLayout(False)
        Me.fraMonthSalary6.PerformLayout()
        Me.fraMonthSalary5.ResumeLayout(False)
        Me.fraMonthSalary5.PerformLayout()
        Me.fraMonthSalary4.ResumeLayout(False)
        Me.fraMonthSalary4.PerformLayout()
        Me.fraMemberName.ResumeLayout(False)
        Me.fraMemberName.PerformLayout()
        Me.fraMemberNo.ResumeLayout(False)
        Me.fraMemberNo.PerformLayout()
        Me.fraSchoolNo.ResumeLayout(False)
        Me.fraSchoolNo.PerformLayout()
        Me.fraAverageGakuNen.ResumeLayout(False)
        Me.fraAverageGakuNen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region 
End Class
