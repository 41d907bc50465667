<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTodokedeHousyu
#Region "Windows フォーム デザイナーで生成されたコード "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolNo As System.Windows.Forms.TextBox
    Public WithEvents fraMemberNo As System.Windows.Forms.GroupBox
    Public WithEvents txtMemberNo As System.Windows.Forms.TextBox
    Public WithEvents cmdRegist As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents txtMemberNameKana As System.Windows.Forms.TextBox
    Public WithEvents fraMemberName As System.Windows.Forms.GroupBox
    Public WithEvents lblTotal1 As System.Windows.Forms.Label
    Public WithEvents lblHikotei1 As System.Windows.Forms.Label
    Public WithEvents lblGenbutu1 As System.Windows.Forms.Label
    Public WithEvents fraMonthSalary1 As System.Windows.Forms.GroupBox
    Public WithEvents txtBase1M As System.Windows.Forms.TextBox
    Public WithEvents txtBase1Y As System.Windows.Forms.TextBox
    Public WithEvents cboBase1G As System.Windows.Forms.ComboBox
    Public WithEvents lblBase1M As System.Windows.Forms.Label
    Public WithEvents lblBase1Y As System.Windows.Forms.Label
    Public WithEvents lblBaseYM1 As System.Windows.Forms.Label
    Public WithEvents txtKihon1 As System.Windows.Forms.TextBox
    Public WithEvents txtGenbutu1 As System.Windows.Forms.TextBox
    Public WithEvents txtHikotei1 As System.Windows.Forms.TextBox
    Public WithEvents txtTotal1 As System.Windows.Forms.TextBox
    Public WithEvents lblKihon1 As System.Windows.Forms.Label
    Public WithEvents lblBirthY As System.Windows.Forms.Label
    Public WithEvents lblBirthM As System.Windows.Forms.Label
    Public WithEvents lblBirthD As System.Windows.Forms.Label
    Public WithEvents cboBirthG As System.Windows.Forms.ComboBox
    Public WithEvents txtBirthY As System.Windows.Forms.TextBox
    Public WithEvents txtBirthM As System.Windows.Forms.TextBox
    Public WithEvents txtBirthD As System.Windows.Forms.TextBox
    Public WithEvents fraMemberBirth As System.Windows.Forms.GroupBox
    Public WithEvents lblHousyu As System.Windows.Forms.Label
    Public WithEvents dlgCommonPrint As System.Windows.Forms.PrintDialog
    Public WithEvents dlgCommonFont As System.Windows.Forms.FontDialog
    Public WithEvents dlgCommonColor As System.Windows.Forms.ColorDialog
    Public WithEvents fraTaisyouGym As System.Windows.Forms.GroupBox
    Public WithEvents txtTaisyouYearGym As System.Windows.Forms.TextBox
    Public WithEvents txtAverageGaku As System.Windows.Forms.TextBox
    Public WithEvents fraAverageGaku As System.Windows.Forms.GroupBox
    Public WithEvents txtIdoCode As System.Windows.Forms.TextBox
    Public WithEvents fraIdoType As System.Windows.Forms.GroupBox
    Public WithEvents dlgCommonOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents dlgCommonSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents fraMonthSalary2 As System.Windows.Forms.GroupBox
    Public WithEvents txtBase2M As System.Windows.Forms.TextBox
    Public WithEvents txtBase2Y As System.Windows.Forms.TextBox
    Public WithEvents cboBase2G As System.Windows.Forms.ComboBox
    Public WithEvents lblBase2M As System.Windows.Forms.Label
    Public WithEvents lblBase2Y As System.Windows.Forms.Label
    Public WithEvents lblBaseYM2 As System.Windows.Forms.Label
    Public WithEvents txtKihon2 As System.Windows.Forms.TextBox
    Public WithEvents txtGenbutu2 As System.Windows.Forms.TextBox
    Public WithEvents txtHikotei2 As System.Windows.Forms.TextBox
    Public WithEvents txtTotal2 As System.Windows.Forms.TextBox
    Public WithEvents lblKihon2 As System.Windows.Forms.Label
    Public WithEvents lblGenbutu2 As System.Windows.Forms.Label
    Public WithEvents lblHikotei2 As System.Windows.Forms.Label
    Public WithEvents lblTotal2 As System.Windows.Forms.Label
    Public WithEvents fraMonthSalary3 As System.Windows.Forms.GroupBox
    Public WithEvents txtBase3M As System.Windows.Forms.TextBox
    Public WithEvents txtBase3Y As System.Windows.Forms.TextBox
    Public WithEvents cboBase3G As System.Windows.Forms.ComboBox
    Public WithEvents lblBase3M As System.Windows.Forms.Label
    Public WithEvents lblBase3Y As System.Windows.Forms.Label
    Public WithEvents lblBaseYM3 As System.Windows.Forms.Label
    Public WithEvents txtKihon3 As System.Windows.Forms.TextBox
    Public WithEvents txtGenbutu3 As System.Windows.Forms.TextBox
    Public WithEvents txtHikotei3 As System.Windows.Forms.TextBox
    Public WithEvents txtTotal3 As System.Windows.Forms.TextBox
    Public WithEvents lblKihon3 As System.Windows.Forms.Label
    Public WithEvents lblGenbutu3 As System.Windows.Forms.Label
    Public WithEvents lblHikotei3 As System.Windows.Forms.Label
    Public WithEvents lblTotal3 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTodokedeHousyu))
        Me.fraSchoolNo = New System.Windows.Forms.GroupBox
        Me.txtSchoolNo = New System.Windows.Forms.TextBox
        Me.fraMemberNo = New System.Windows.Forms.GroupBox
        Me.txtMemberNo = New System.Windows.Forms.TextBox
        Me.cmdRegist = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.txtMemberNameKana = New System.Windows.Forms.TextBox
        Me.fraMemberName = New System.Windows.Forms.GroupBox
        Me.lblTotal1 = New System.Windows.Forms.Label
        Me.lblHikotei1 = New System.Windows.Forms.Label
        Me.lblGenbutu1 = New System.Windows.Forms.Label
        Me.fraMonthSalary1 = New System.Windows.Forms.GroupBox
        Me.txtBase1M = New System.Windows.Forms.TextBox
        Me.txtBase1Y = New System.Windows.Forms.TextBox
        Me.cboBase1G = New System.Windows.Forms.ComboBox
        Me.lblBase1M = New System.Windows.Forms.Label
        Me.lblBase1Y = New System.Windows.Forms.Label
        Me.lblBaseYM1 = New System.Windows.Forms.Label
        Me.txtKihon1 = New System.Windows.Forms.TextBox
        Me.txtGenbutu1 = New System.Windows.Forms.TextBox
        Me.txtHikotei1 = New System.Windows.Forms.TextBox
        Me.txtTotal1 = New System.Windows.Forms.TextBox
        Me.lblKihon1 = New System.Windows.Forms.Label
        Me.lblBirthY = New System.Windows.Forms.Label
        Me.lblBirthM = New System.Windows.Forms.Label
        Me.lblBirthD = New System.Windows.Forms.Label
        Me.cboBirthG = New System.Windows.Forms.ComboBox
        Me.txtBirthY = New System.Windows.Forms.TextBox
        Me.txtBirthM = New System.Windows.Forms.TextBox
        Me.txtBirthD = New System.Windows.Forms.TextBox
        Me.fraMemberBirth = New System.Windows.Forms.GroupBox
        Me.lblHousyu = New System.Windows.Forms.Label
        Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog
        Me.dlgCommonFont = New System.Windows.Forms.FontDialog
        Me.dlgCommonColor = New System.Windows.Forms.ColorDialog
        Me.fraTaisyouGym = New System.Windows.Forms.GroupBox
        Me.txtTaisyouYearGym = New System.Windows.Forms.TextBox
        Me.txtAverageGaku = New System.Windows.Forms.TextBox
        Me.fraAverageGaku = New System.Windows.Forms.GroupBox
        Me.txtIdoCode = New System.Windows.Forms.TextBox
        Me.fraIdoType = New System.Windows.Forms.GroupBox
        Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog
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
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.fraMonthSalary2 = New System.Windows.Forms.GroupBox
        Me.txtBase2M = New System.Windows.Forms.TextBox
        Me.txtBase2Y = New System.Windows.Forms.TextBox
        Me.cboBase2G = New System.Windows.Forms.ComboBox
        Me.lblBase2M = New System.Windows.Forms.Label
        Me.lblBase2Y = New System.Windows.Forms.Label
        Me.lblBaseYM2 = New System.Windows.Forms.Label
        Me.txtKihon2 = New System.Windows.Forms.TextBox
        Me.txtGenbutu2 = New System.Windows.Forms.TextBox
        Me.txtHikotei2 = New System.Windows.Forms.TextBox
        Me.txtTotal2 = New System.Windows.Forms.TextBox
        Me.lblKihon2 = New System.Windows.Forms.Label
        Me.lblGenbutu2 = New System.Windows.Forms.Label
        Me.lblHikotei2 = New System.Windows.Forms.Label
        Me.lblTotal2 = New System.Windows.Forms.Label
        Me.fraMonthSalary3 = New System.Windows.Forms.GroupBox
        Me.txtBase3M = New System.Windows.Forms.TextBox
        Me.txtBase3Y = New System.Windows.Forms.TextBox
        Me.cboBase3G = New System.Windows.Forms.ComboBox
        Me.lblBase3M = New System.Windows.Forms.Label
        Me.lblBase3Y = New System.Windows.Forms.Label
        Me.lblBaseYM3 = New System.Windows.Forms.Label
        Me.txtKihon3 = New System.Windows.Forms.TextBox
        Me.txtGenbutu3 = New System.Windows.Forms.TextBox
        Me.txtHikotei3 = New System.Windows.Forms.TextBox
        Me.txtTotal3 = New System.Windows.Forms.TextBox
        Me.lblKihon3 = New System.Windows.Forms.Label
        Me.lblGenbutu3 = New System.Windows.Forms.Label
        Me.lblHikotei3 = New System.Windows.Forms.Label
        Me.lblTotal3 = New System.Windows.Forms.Label
        Me.fraSchoolNo.SuspendLayout()
        Me.fraMemberNo.SuspendLayout()
        Me.fraMemberName.SuspendLayout()
        Me.fraMonthSalary1.SuspendLayout()
        Me.fraMemberBirth.SuspendLayout()
        Me.fraTaisyouGym.SuspendLayout()
        Me.fraAverageGaku.SuspendLayout()
        Me.fraIdoType.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.fraMonthSalary2.SuspendLayout()
        Me.fraMonthSalary3.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSchoolNo
        '
        Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolNo.Controls.Add(Me.txtSchoolNo)
        Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolNo.Location = New System.Drawing.Point(4, 56)
        Me.fraSchoolNo.Name = "fraSchoolNo"
        Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolNo.Size = New System.Drawing.Size(96, 47)
        Me.fraSchoolNo.TabIndex = 2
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
        Me.txtSchoolNo.TabStop = False
        '
        'fraMemberNo
        '
        Me.fraMemberNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberNo.Controls.Add(Me.txtMemberNo)
        Me.fraMemberNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberNo.Location = New System.Drawing.Point(106, 56)
        Me.fraMemberNo.Name = "fraMemberNo"
        Me.fraMemberNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberNo.Size = New System.Drawing.Size(71, 47)
        Me.fraMemberNo.TabIndex = 3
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
        Me.txtMemberNo.TabStop = False
        '
        'cmdRegist
        '
        Me.cmdRegist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegist.Location = New System.Drawing.Point(272, 321)
        Me.cmdRegist.Name = "cmdRegist"
        Me.cmdRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRegist.Size = New System.Drawing.Size(82, 29)
        Me.cmdRegist.TabIndex = 12
        Me.cmdRegist.Text = "登録(&R)"
        Me.cmdRegist.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(380, 321)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 29)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'txtMemberNameKana
        '
        Me.txtMemberNameKana.AcceptsReturn = True
        Me.txtMemberNameKana.BackColor = System.Drawing.SystemColors.Window
        Me.txtMemberNameKana.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMemberNameKana.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMemberNameKana.Location = New System.Drawing.Point(7, 18)
        Me.txtMemberNameKana.MaxLength = 0
        Me.txtMemberNameKana.Name = "txtMemberNameKana"
        Me.txtMemberNameKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMemberNameKana.Size = New System.Drawing.Size(128, 19)
        Me.txtMemberNameKana.TabIndex = 0
        Me.txtMemberNameKana.TabStop = False
        '
        'fraMemberName
        '
        Me.fraMemberName.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberName.Controls.Add(Me.txtMemberNameKana)
        Me.fraMemberName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberName.Location = New System.Drawing.Point(183, 56)
        Me.fraMemberName.Name = "fraMemberName"
        Me.fraMemberName.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberName.Size = New System.Drawing.Size(142, 47)
        Me.fraMemberName.TabIndex = 4
        Me.fraMemberName.TabStop = False
        Me.fraMemberName.Text = "加入者氏名"
        '
        'lblTotal1
        '
        Me.lblTotal1.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal1.Location = New System.Drawing.Point(3, 118)
        Me.lblTotal1.Name = "lblTotal1"
        Me.lblTotal1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal1.Size = New System.Drawing.Size(34, 17)
        Me.lblTotal1.TabIndex = 12
        Me.lblTotal1.Text = "合計"
        '
        'lblHikotei1
        '
        Me.lblHikotei1.BackColor = System.Drawing.SystemColors.Control
        Me.lblHikotei1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHikotei1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHikotei1.Location = New System.Drawing.Point(3, 93)
        Me.lblHikotei1.Name = "lblHikotei1"
        Me.lblHikotei1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHikotei1.Size = New System.Drawing.Size(80, 17)
        Me.lblHikotei1.TabIndex = 10
        Me.lblHikotei1.Text = "非固定的給与"
        '
        'lblGenbutu1
        '
        Me.lblGenbutu1.BackColor = System.Drawing.SystemColors.Control
        Me.lblGenbutu1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGenbutu1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenbutu1.Location = New System.Drawing.Point(3, 68)
        Me.lblGenbutu1.Name = "lblGenbutu1"
        Me.lblGenbutu1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGenbutu1.Size = New System.Drawing.Size(54, 17)
        Me.lblGenbutu1.TabIndex = 8
        Me.lblGenbutu1.Text = "現物給与"
        '
        'fraMonthSalary1
        '
        Me.fraMonthSalary1.BackColor = System.Drawing.SystemColors.Control
        Me.fraMonthSalary1.Controls.Add(Me.txtBase1M)
        Me.fraMonthSalary1.Controls.Add(Me.txtBase1Y)
        Me.fraMonthSalary1.Controls.Add(Me.cboBase1G)
        Me.fraMonthSalary1.Controls.Add(Me.lblBase1M)
        Me.fraMonthSalary1.Controls.Add(Me.lblBase1Y)
        Me.fraMonthSalary1.Controls.Add(Me.lblBaseYM1)
        Me.fraMonthSalary1.Controls.Add(Me.txtKihon1)
        Me.fraMonthSalary1.Controls.Add(Me.txtGenbutu1)
        Me.fraMonthSalary1.Controls.Add(Me.txtHikotei1)
        Me.fraMonthSalary1.Controls.Add(Me.txtTotal1)
        Me.fraMonthSalary1.Controls.Add(Me.lblKihon1)
        Me.fraMonthSalary1.Controls.Add(Me.lblGenbutu1)
        Me.fraMonthSalary1.Controls.Add(Me.lblHikotei1)
        Me.fraMonthSalary1.Controls.Add(Me.lblTotal1)
        Me.fraMonthSalary1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMonthSalary1.Location = New System.Drawing.Point(4, 109)
        Me.fraMonthSalary1.Name = "fraMonthSalary1"
        Me.fraMonthSalary1.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMonthSalary1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMonthSalary1.Size = New System.Drawing.Size(238, 141)
        Me.fraMonthSalary1.TabIndex = 6
        Me.fraMonthSalary1.TabStop = False
        Me.fraMonthSalary1.Text = "１月目報酬月額"
        '
        'txtBase1M
        '
        Me.txtBase1M.AcceptsReturn = True
        Me.txtBase1M.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase1M.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase1M.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase1M.Location = New System.Drawing.Point(190, 15)
        Me.txtBase1M.MaxLength = 0
        Me.txtBase1M.Name = "txtBase1M"
        Me.txtBase1M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase1M.Size = New System.Drawing.Size(20, 19)
        Me.txtBase1M.TabIndex = 4
        Me.txtBase1M.TabStop = False
        Me.txtBase1M.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBase1Y
        '
        Me.txtBase1Y.AcceptsReturn = True
        Me.txtBase1Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase1Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase1Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase1Y.Location = New System.Drawing.Point(146, 15)
        Me.txtBase1Y.MaxLength = 0
        Me.txtBase1Y.Name = "txtBase1Y"
        Me.txtBase1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase1Y.Size = New System.Drawing.Size(20, 19)
        Me.txtBase1Y.TabIndex = 2
        Me.txtBase1Y.TabStop = False
        Me.txtBase1Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboBase1G
        '
        Me.cboBase1G.BackColor = System.Drawing.SystemColors.Window
        Me.cboBase1G.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBase1G.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBase1G.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBase1G.Location = New System.Drawing.Point(91, 14)
        Me.cboBase1G.Name = "cboBase1G"
        Me.cboBase1G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBase1G.Size = New System.Drawing.Size(49, 20)
        Me.cboBase1G.TabIndex = 1
        Me.cboBase1G.TabStop = False
        '
        'lblBase1M
        '
        Me.lblBase1M.BackColor = System.Drawing.SystemColors.Control
        Me.lblBase1M.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase1M.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase1M.Location = New System.Drawing.Point(216, 18)
        Me.lblBase1M.Name = "lblBase1M"
        Me.lblBase1M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase1M.Size = New System.Drawing.Size(12, 17)
        Me.lblBase1M.TabIndex = 5
        Me.lblBase1M.Text = "月"
        '
        'lblBase1Y
        '
        Me.lblBase1Y.BackColor = System.Drawing.SystemColors.Control
        Me.lblBase1Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase1Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase1Y.Location = New System.Drawing.Point(172, 18)
        Me.lblBase1Y.Name = "lblBase1Y"
        Me.lblBase1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase1Y.Size = New System.Drawing.Size(12, 17)
        Me.lblBase1Y.TabIndex = 3
        Me.lblBase1Y.Text = "年"
        '
        'lblBaseYM1
        '
        Me.lblBaseYM1.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaseYM1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseYM1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseYM1.Location = New System.Drawing.Point(3, 18)
        Me.lblBaseYM1.Name = "lblBaseYM1"
        Me.lblBaseYM1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseYM1.Size = New System.Drawing.Size(80, 17)
        Me.lblBaseYM1.TabIndex = 0
        Me.lblBaseYM1.Text = "算定基礎年月"
        '
        'txtKihon1
        '
        Me.txtKihon1.AcceptsReturn = True
        Me.txtKihon1.BackColor = System.Drawing.SystemColors.Window
        Me.txtKihon1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKihon1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKihon1.Location = New System.Drawing.Point(91, 40)
        Me.txtKihon1.MaxLength = 0
        Me.txtKihon1.Name = "txtKihon1"
        Me.txtKihon1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKihon1.Size = New System.Drawing.Size(54, 19)
        Me.txtKihon1.TabIndex = 7
        Me.txtKihon1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGenbutu1
        '
        Me.txtGenbutu1.AcceptsReturn = True
        Me.txtGenbutu1.BackColor = System.Drawing.SystemColors.Window
        Me.txtGenbutu1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGenbutu1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGenbutu1.Location = New System.Drawing.Point(91, 65)
        Me.txtGenbutu1.MaxLength = 0
        Me.txtGenbutu1.Name = "txtGenbutu1"
        Me.txtGenbutu1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGenbutu1.Size = New System.Drawing.Size(54, 19)
        Me.txtGenbutu1.TabIndex = 9
        Me.txtGenbutu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHikotei1
        '
        Me.txtHikotei1.AcceptsReturn = True
        Me.txtHikotei1.BackColor = System.Drawing.SystemColors.Window
        Me.txtHikotei1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHikotei1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHikotei1.Location = New System.Drawing.Point(91, 90)
        Me.txtHikotei1.MaxLength = 0
        Me.txtHikotei1.Name = "txtHikotei1"
        Me.txtHikotei1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHikotei1.Size = New System.Drawing.Size(54, 19)
        Me.txtHikotei1.TabIndex = 11
        Me.txtHikotei1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal1
        '
        Me.txtTotal1.AcceptsReturn = True
        Me.txtTotal1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal1.Location = New System.Drawing.Point(91, 115)
        Me.txtTotal1.MaxLength = 0
        Me.txtTotal1.Name = "txtTotal1"
        Me.txtTotal1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal1.Size = New System.Drawing.Size(54, 19)
        Me.txtTotal1.TabIndex = 13
        Me.txtTotal1.TabStop = False
        Me.txtTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKihon1
        '
        Me.lblKihon1.BackColor = System.Drawing.SystemColors.Control
        Me.lblKihon1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKihon1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKihon1.Location = New System.Drawing.Point(3, 43)
        Me.lblKihon1.Name = "lblKihon1"
        Me.lblKihon1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKihon1.Size = New System.Drawing.Size(54, 17)
        Me.lblKihon1.TabIndex = 6
        Me.lblKihon1.Text = "基本給等"
        '
        'lblBirthY
        '
        Me.lblBirthY.BackColor = System.Drawing.SystemColors.Control
        Me.lblBirthY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBirthY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBirthY.Location = New System.Drawing.Point(89, 24)
        Me.lblBirthY.Name = "lblBirthY"
        Me.lblBirthY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBirthY.Size = New System.Drawing.Size(12, 17)
        Me.lblBirthY.TabIndex = 2
        Me.lblBirthY.Text = "年"
        '
        'lblBirthM
        '
        Me.lblBirthM.BackColor = System.Drawing.SystemColors.Control
        Me.lblBirthM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBirthM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBirthM.Location = New System.Drawing.Point(133, 24)
        Me.lblBirthM.Name = "lblBirthM"
        Me.lblBirthM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBirthM.Size = New System.Drawing.Size(12, 17)
        Me.lblBirthM.TabIndex = 4
        Me.lblBirthM.Text = "月"
        '
        'lblBirthD
        '
        Me.lblBirthD.BackColor = System.Drawing.SystemColors.Control
        Me.lblBirthD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBirthD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBirthD.Location = New System.Drawing.Point(177, 24)
        Me.lblBirthD.Name = "lblBirthD"
        Me.lblBirthD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBirthD.Size = New System.Drawing.Size(12, 17)
        Me.lblBirthD.TabIndex = 6
        Me.lblBirthD.Text = "日"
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
        Me.cboBirthG.Size = New System.Drawing.Size(50, 20)
        Me.cboBirthG.TabIndex = 0
        Me.cboBirthG.TabStop = False
        '
        'txtBirthY
        '
        Me.txtBirthY.AcceptsReturn = True
        Me.txtBirthY.BackColor = System.Drawing.SystemColors.Window
        Me.txtBirthY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBirthY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBirthY.Location = New System.Drawing.Point(63, 18)
        Me.txtBirthY.MaxLength = 0
        Me.txtBirthY.Name = "txtBirthY"
        Me.txtBirthY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBirthY.Size = New System.Drawing.Size(20, 19)
        Me.txtBirthY.TabIndex = 1
        Me.txtBirthY.TabStop = False
        Me.txtBirthY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBirthM
        '
        Me.txtBirthM.AcceptsReturn = True
        Me.txtBirthM.BackColor = System.Drawing.SystemColors.Window
        Me.txtBirthM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBirthM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBirthM.Location = New System.Drawing.Point(107, 18)
        Me.txtBirthM.MaxLength = 0
        Me.txtBirthM.Name = "txtBirthM"
        Me.txtBirthM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBirthM.Size = New System.Drawing.Size(20, 19)
        Me.txtBirthM.TabIndex = 3
        Me.txtBirthM.TabStop = False
        Me.txtBirthM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBirthD
        '
        Me.txtBirthD.AcceptsReturn = True
        Me.txtBirthD.BackColor = System.Drawing.SystemColors.Window
        Me.txtBirthD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBirthD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBirthD.Location = New System.Drawing.Point(151, 19)
        Me.txtBirthD.MaxLength = 0
        Me.txtBirthD.Name = "txtBirthD"
        Me.txtBirthD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBirthD.Size = New System.Drawing.Size(20, 19)
        Me.txtBirthD.TabIndex = 5
        Me.txtBirthD.TabStop = False
        Me.txtBirthD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.fraMemberBirth.Location = New System.Drawing.Point(331, 56)
        Me.fraMemberBirth.Name = "fraMemberBirth"
        Me.fraMemberBirth.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberBirth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberBirth.Size = New System.Drawing.Size(195, 47)
        Me.fraMemberBirth.TabIndex = 5
        Me.fraMemberBirth.TabStop = False
        Me.fraMemberBirth.Text = "加入者生年月日"
        '
        'lblHousyu
        '
        Me.lblHousyu.BackColor = System.Drawing.SystemColors.Control
        Me.lblHousyu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHousyu.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHousyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHousyu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHousyu.Location = New System.Drawing.Point(0, 26)
        Me.lblHousyu.Name = "lblHousyu"
        Me.lblHousyu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHousyu.Size = New System.Drawing.Size(734, 20)
        Me.lblHousyu.TabIndex = 1
        Me.lblHousyu.Text = "標準報酬月額改定届"
        Me.lblHousyu.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraTaisyouGym
        '
        Me.fraTaisyouGym.BackColor = System.Drawing.SystemColors.Control
        Me.fraTaisyouGym.Controls.Add(Me.txtTaisyouYearGym)
        Me.fraTaisyouGym.Enabled = False
        Me.fraTaisyouGym.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTaisyouGym.Location = New System.Drawing.Point(4, 309)
        Me.fraTaisyouGym.Name = "fraTaisyouGym"
        Me.fraTaisyouGym.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTaisyouGym.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaisyouGym.Size = New System.Drawing.Size(67, 47)
        Me.fraTaisyouGym.TabIndex = 10
        Me.fraTaisyouGym.TabStop = False
        Me.fraTaisyouGym.Text = "対象年月"
        Me.fraTaisyouGym.Visible = False
        '
        'txtTaisyouYearGym
        '
        Me.txtTaisyouYearGym.AcceptsReturn = True
        Me.txtTaisyouYearGym.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaisyouYearGym.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaisyouYearGym.Enabled = False
        Me.txtTaisyouYearGym.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaisyouYearGym.Location = New System.Drawing.Point(8, 18)
        Me.txtTaisyouYearGym.MaxLength = 0
        Me.txtTaisyouYearGym.Name = "txtTaisyouYearGym"
        Me.txtTaisyouYearGym.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaisyouYearGym.Size = New System.Drawing.Size(49, 19)
        Me.txtTaisyouYearGym.TabIndex = 0
        Me.txtTaisyouYearGym.TabStop = False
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
        Me.txtAverageGaku.TabStop = False
        Me.txtAverageGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraAverageGaku
        '
        Me.fraAverageGaku.BackColor = System.Drawing.SystemColors.Control
        Me.fraAverageGaku.Controls.Add(Me.txtAverageGaku)
        Me.fraAverageGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAverageGaku.Location = New System.Drawing.Point(4, 256)
        Me.fraAverageGaku.Name = "fraAverageGaku"
        Me.fraAverageGaku.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAverageGaku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAverageGaku.Size = New System.Drawing.Size(67, 47)
        Me.fraAverageGaku.TabIndex = 9
        Me.fraAverageGaku.TabStop = False
        Me.fraAverageGaku.Text = "平均額"
        '
        'txtIdoCode
        '
        Me.txtIdoCode.AcceptsReturn = True
        Me.txtIdoCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdoCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdoCode.Enabled = False
        Me.txtIdoCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdoCode.Location = New System.Drawing.Point(7, 18)
        Me.txtIdoCode.MaxLength = 0
        Me.txtIdoCode.Name = "txtIdoCode"
        Me.txtIdoCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdoCode.Size = New System.Drawing.Size(50, 19)
        Me.txtIdoCode.TabIndex = 0
        Me.txtIdoCode.TabStop = False
        '
        'fraIdoType
        '
        Me.fraIdoType.BackColor = System.Drawing.SystemColors.Control
        Me.fraIdoType.Controls.Add(Me.txtIdoCode)
        Me.fraIdoType.Enabled = False
        Me.fraIdoType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIdoType.Location = New System.Drawing.Point(77, 309)
        Me.fraIdoType.Name = "fraIdoType"
        Me.fraIdoType.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIdoType.Size = New System.Drawing.Size(67, 47)
        Me.fraIdoType.TabIndex = 11
        Me.fraIdoType.TabStop = False
        Me.fraIdoType.Text = "異動内容"
        Me.fraIdoType.Visible = False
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
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(734, 26)
        Me.MainMenu1.TabIndex = 0
        '
        'fraMonthSalary2
        '
        Me.fraMonthSalary2.BackColor = System.Drawing.SystemColors.Control
        Me.fraMonthSalary2.Controls.Add(Me.txtBase2M)
        Me.fraMonthSalary2.Controls.Add(Me.txtBase2Y)
        Me.fraMonthSalary2.Controls.Add(Me.cboBase2G)
        Me.fraMonthSalary2.Controls.Add(Me.lblBase2M)
        Me.fraMonthSalary2.Controls.Add(Me.lblBase2Y)
        Me.fraMonthSalary2.Controls.Add(Me.lblBaseYM2)
        Me.fraMonthSalary2.Controls.Add(Me.txtKihon2)
        Me.fraMonthSalary2.Controls.Add(Me.txtGenbutu2)
        Me.fraMonthSalary2.Controls.Add(Me.txtHikotei2)
        Me.fraMonthSalary2.Controls.Add(Me.txtTotal2)
        Me.fraMonthSalary2.Controls.Add(Me.lblKihon2)
        Me.fraMonthSalary2.Controls.Add(Me.lblGenbutu2)
        Me.fraMonthSalary2.Controls.Add(Me.lblHikotei2)
        Me.fraMonthSalary2.Controls.Add(Me.lblTotal2)
        Me.fraMonthSalary2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMonthSalary2.Location = New System.Drawing.Point(248, 109)
        Me.fraMonthSalary2.Name = "fraMonthSalary2"
        Me.fraMonthSalary2.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMonthSalary2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMonthSalary2.Size = New System.Drawing.Size(238, 141)
        Me.fraMonthSalary2.TabIndex = 7
        Me.fraMonthSalary2.TabStop = False
        Me.fraMonthSalary2.Text = "２月目報酬月額"
        '
        'txtBase2M
        '
        Me.txtBase2M.AcceptsReturn = True
        Me.txtBase2M.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase2M.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase2M.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase2M.Location = New System.Drawing.Point(190, 15)
        Me.txtBase2M.MaxLength = 0
        Me.txtBase2M.Name = "txtBase2M"
        Me.txtBase2M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase2M.Size = New System.Drawing.Size(20, 19)
        Me.txtBase2M.TabIndex = 4
        Me.txtBase2M.TabStop = False
        Me.txtBase2M.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBase2Y
        '
        Me.txtBase2Y.AcceptsReturn = True
        Me.txtBase2Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase2Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase2Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase2Y.Location = New System.Drawing.Point(146, 15)
        Me.txtBase2Y.MaxLength = 0
        Me.txtBase2Y.Name = "txtBase2Y"
        Me.txtBase2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase2Y.Size = New System.Drawing.Size(20, 19)
        Me.txtBase2Y.TabIndex = 2
        Me.txtBase2Y.TabStop = False
        Me.txtBase2Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboBase2G
        '
        Me.cboBase2G.BackColor = System.Drawing.SystemColors.Window
        Me.cboBase2G.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBase2G.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBase2G.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBase2G.Location = New System.Drawing.Point(91, 14)
        Me.cboBase2G.Name = "cboBase2G"
        Me.cboBase2G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBase2G.Size = New System.Drawing.Size(49, 20)
        Me.cboBase2G.TabIndex = 1
        Me.cboBase2G.TabStop = False
        '
        'lblBase2M
        '
        Me.lblBase2M.BackColor = System.Drawing.SystemColors.Control
        Me.lblBase2M.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase2M.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase2M.Location = New System.Drawing.Point(216, 18)
        Me.lblBase2M.Name = "lblBase2M"
        Me.lblBase2M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase2M.Size = New System.Drawing.Size(12, 17)
        Me.lblBase2M.TabIndex = 5
        Me.lblBase2M.Text = "月"
        '
        'lblBase2Y
        '
        Me.lblBase2Y.BackColor = System.Drawing.SystemColors.Control
        Me.lblBase2Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase2Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase2Y.Location = New System.Drawing.Point(172, 18)
        Me.lblBase2Y.Name = "lblBase2Y"
        Me.lblBase2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase2Y.Size = New System.Drawing.Size(12, 17)
        Me.lblBase2Y.TabIndex = 3
        Me.lblBase2Y.Text = "年"
        '
        'lblBaseYM2
        '
        Me.lblBaseYM2.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaseYM2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseYM2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseYM2.Location = New System.Drawing.Point(3, 18)
        Me.lblBaseYM2.Name = "lblBaseYM2"
        Me.lblBaseYM2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseYM2.Size = New System.Drawing.Size(80, 17)
        Me.lblBaseYM2.TabIndex = 0
        Me.lblBaseYM2.Text = "算定基礎年月"
        '
        'txtKihon2
        '
        Me.txtKihon2.AcceptsReturn = True
        Me.txtKihon2.BackColor = System.Drawing.SystemColors.Window
        Me.txtKihon2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKihon2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKihon2.Location = New System.Drawing.Point(91, 40)
        Me.txtKihon2.MaxLength = 0
        Me.txtKihon2.Name = "txtKihon2"
        Me.txtKihon2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKihon2.Size = New System.Drawing.Size(54, 19)
        Me.txtKihon2.TabIndex = 7
        Me.txtKihon2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGenbutu2
        '
        Me.txtGenbutu2.AcceptsReturn = True
        Me.txtGenbutu2.BackColor = System.Drawing.SystemColors.Window
        Me.txtGenbutu2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGenbutu2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGenbutu2.Location = New System.Drawing.Point(91, 65)
        Me.txtGenbutu2.MaxLength = 0
        Me.txtGenbutu2.Name = "txtGenbutu2"
        Me.txtGenbutu2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGenbutu2.Size = New System.Drawing.Size(54, 19)
        Me.txtGenbutu2.TabIndex = 9
        Me.txtGenbutu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHikotei2
        '
        Me.txtHikotei2.AcceptsReturn = True
        Me.txtHikotei2.BackColor = System.Drawing.SystemColors.Window
        Me.txtHikotei2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHikotei2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHikotei2.Location = New System.Drawing.Point(91, 90)
        Me.txtHikotei2.MaxLength = 0
        Me.txtHikotei2.Name = "txtHikotei2"
        Me.txtHikotei2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHikotei2.Size = New System.Drawing.Size(54, 19)
        Me.txtHikotei2.TabIndex = 11
        Me.txtHikotei2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal2
        '
        Me.txtTotal2.AcceptsReturn = True
        Me.txtTotal2.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal2.Location = New System.Drawing.Point(91, 115)
        Me.txtTotal2.MaxLength = 0
        Me.txtTotal2.Name = "txtTotal2"
        Me.txtTotal2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal2.Size = New System.Drawing.Size(54, 19)
        Me.txtTotal2.TabIndex = 13
        Me.txtTotal2.TabStop = False
        Me.txtTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKihon2
        '
        Me.lblKihon2.BackColor = System.Drawing.SystemColors.Control
        Me.lblKihon2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKihon2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKihon2.Location = New System.Drawing.Point(3, 43)
        Me.lblKihon2.Name = "lblKihon2"
        Me.lblKihon2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKihon2.Size = New System.Drawing.Size(54, 17)
        Me.lblKihon2.TabIndex = 6
        Me.lblKihon2.Text = "基本給等"
        '
        'lblGenbutu2
        '
        Me.lblGenbutu2.BackColor = System.Drawing.SystemColors.Control
        Me.lblGenbutu2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGenbutu2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenbutu2.Location = New System.Drawing.Point(3, 68)
        Me.lblGenbutu2.Name = "lblGenbutu2"
        Me.lblGenbutu2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGenbutu2.Size = New System.Drawing.Size(54, 17)
        Me.lblGenbutu2.TabIndex = 8
        Me.lblGenbutu2.Text = "現物給与"
        '
        'lblHikotei2
        '
        Me.lblHikotei2.BackColor = System.Drawing.SystemColors.Control
        Me.lblHikotei2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHikotei2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHikotei2.Location = New System.Drawing.Point(3, 93)
        Me.lblHikotei2.Name = "lblHikotei2"
        Me.lblHikotei2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHikotei2.Size = New System.Drawing.Size(80, 17)
        Me.lblHikotei2.TabIndex = 10
        Me.lblHikotei2.Text = "非固定的給与"
        '
        'lblTotal2
        '
        Me.lblTotal2.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal2.Location = New System.Drawing.Point(3, 118)
        Me.lblTotal2.Name = "lblTotal2"
        Me.lblTotal2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal2.Size = New System.Drawing.Size(34, 17)
        Me.lblTotal2.TabIndex = 12
        Me.lblTotal2.Text = "合計"
        '
        'fraMonthSalary3
        '
        Me.fraMonthSalary3.BackColor = System.Drawing.SystemColors.Control
        Me.fraMonthSalary3.Controls.Add(Me.txtBase3M)
        Me.fraMonthSalary3.Controls.Add(Me.txtBase3Y)
        Me.fraMonthSalary3.Controls.Add(Me.cboBase3G)
        Me.fraMonthSalary3.Controls.Add(Me.lblBase3M)
        Me.fraMonthSalary3.Controls.Add(Me.lblBase3Y)
        Me.fraMonthSalary3.Controls.Add(Me.lblBaseYM3)
        Me.fraMonthSalary3.Controls.Add(Me.txtKihon3)
        Me.fraMonthSalary3.Controls.Add(Me.txtGenbutu3)
        Me.fraMonthSalary3.Controls.Add(Me.txtHikotei3)
        Me.fraMonthSalary3.Controls.Add(Me.txtTotal3)
        Me.fraMonthSalary3.Controls.Add(Me.lblKihon3)
        Me.fraMonthSalary3.Controls.Add(Me.lblGenbutu3)
        Me.fraMonthSalary3.Controls.Add(Me.lblHikotei3)
        Me.fraMonthSalary3.Controls.Add(Me.lblTotal3)
        Me.fraMonthSalary3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMonthSalary3.Location = New System.Drawing.Point(492, 109)
        Me.fraMonthSalary3.Name = "fraMonthSalary3"
        Me.fraMonthSalary3.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMonthSalary3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMonthSalary3.Size = New System.Drawing.Size(238, 141)
        Me.fraMonthSalary3.TabIndex = 8
        Me.fraMonthSalary3.TabStop = False
        Me.fraMonthSalary3.Text = "３月目報酬月額"
        '
        'txtBase3M
        '
        Me.txtBase3M.AcceptsReturn = True
        Me.txtBase3M.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase3M.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase3M.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase3M.Location = New System.Drawing.Point(190, 15)
        Me.txtBase3M.MaxLength = 0
        Me.txtBase3M.Name = "txtBase3M"
        Me.txtBase3M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase3M.Size = New System.Drawing.Size(20, 19)
        Me.txtBase3M.TabIndex = 4
        Me.txtBase3M.TabStop = False
        Me.txtBase3M.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBase3Y
        '
        Me.txtBase3Y.AcceptsReturn = True
        Me.txtBase3Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase3Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase3Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase3Y.Location = New System.Drawing.Point(146, 15)
        Me.txtBase3Y.MaxLength = 0
        Me.txtBase3Y.Name = "txtBase3Y"
        Me.txtBase3Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase3Y.Size = New System.Drawing.Size(20, 19)
        Me.txtBase3Y.TabIndex = 2
        Me.txtBase3Y.TabStop = False
        Me.txtBase3Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboBase3G
        '
        Me.cboBase3G.BackColor = System.Drawing.SystemColors.Window
        Me.cboBase3G.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBase3G.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBase3G.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBase3G.Location = New System.Drawing.Point(91, 14)
        Me.cboBase3G.Name = "cboBase3G"
        Me.cboBase3G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBase3G.Size = New System.Drawing.Size(49, 20)
        Me.cboBase3G.TabIndex = 1
        Me.cboBase3G.TabStop = False
        '
        'lblBase3M
        '
        Me.lblBase3M.BackColor = System.Drawing.SystemColors.Control
        Me.lblBase3M.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase3M.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase3M.Location = New System.Drawing.Point(216, 18)
        Me.lblBase3M.Name = "lblBase3M"
        Me.lblBase3M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase3M.Size = New System.Drawing.Size(12, 17)
        Me.lblBase3M.TabIndex = 5
        Me.lblBase3M.Text = "月"
        '
        'lblBase3Y
        '
        Me.lblBase3Y.BackColor = System.Drawing.SystemColors.Control
        Me.lblBase3Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase3Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase3Y.Location = New System.Drawing.Point(172, 18)
        Me.lblBase3Y.Name = "lblBase3Y"
        Me.lblBase3Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase3Y.Size = New System.Drawing.Size(12, 17)
        Me.lblBase3Y.TabIndex = 3
        Me.lblBase3Y.Text = "年"
        '
        'lblBaseYM3
        '
        Me.lblBaseYM3.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaseYM3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseYM3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseYM3.Location = New System.Drawing.Point(3, 18)
        Me.lblBaseYM3.Name = "lblBaseYM3"
        Me.lblBaseYM3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseYM3.Size = New System.Drawing.Size(80, 17)
        Me.lblBaseYM3.TabIndex = 0
        Me.lblBaseYM3.Text = "算定基礎年月"
        '
        'txtKihon3
        '
        Me.txtKihon3.AcceptsReturn = True
        Me.txtKihon3.BackColor = System.Drawing.SystemColors.Window
        Me.txtKihon3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKihon3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKihon3.Location = New System.Drawing.Point(91, 40)
        Me.txtKihon3.MaxLength = 0
        Me.txtKihon3.Name = "txtKihon3"
        Me.txtKihon3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKihon3.Size = New System.Drawing.Size(54, 19)
        Me.txtKihon3.TabIndex = 7
        Me.txtKihon3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGenbutu3
        '
        Me.txtGenbutu3.AcceptsReturn = True
        Me.txtGenbutu3.BackColor = System.Drawing.SystemColors.Window
        Me.txtGenbutu3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGenbutu3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGenbutu3.Location = New System.Drawing.Point(91, 65)
        Me.txtGenbutu3.MaxLength = 0
        Me.txtGenbutu3.Name = "txtGenbutu3"
        Me.txtGenbutu3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGenbutu3.Size = New System.Drawing.Size(54, 19)
        Me.txtGenbutu3.TabIndex = 9
        Me.txtGenbutu3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHikotei3
        '
        Me.txtHikotei3.AcceptsReturn = True
        Me.txtHikotei3.BackColor = System.Drawing.SystemColors.Window
        Me.txtHikotei3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHikotei3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHikotei3.Location = New System.Drawing.Point(91, 90)
        Me.txtHikotei3.MaxLength = 0
        Me.txtHikotei3.Name = "txtHikotei3"
        Me.txtHikotei3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHikotei3.Size = New System.Drawing.Size(54, 19)
        Me.txtHikotei3.TabIndex = 11
        Me.txtHikotei3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal3
        '
        Me.txtTotal3.AcceptsReturn = True
        Me.txtTotal3.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal3.Location = New System.Drawing.Point(91, 115)
        Me.txtTotal3.MaxLength = 0
        Me.txtTotal3.Name = "txtTotal3"
        Me.txtTotal3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal3.Size = New System.Drawing.Size(54, 19)
        Me.txtTotal3.TabIndex = 13
        Me.txtTotal3.TabStop = False
        Me.txtTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKihon3
        '
        Me.lblKihon3.BackColor = System.Drawing.SystemColors.Control
        Me.lblKihon3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKihon3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKihon3.Location = New System.Drawing.Point(3, 43)
        Me.lblKihon3.Name = "lblKihon3"
        Me.lblKihon3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKihon3.Size = New System.Drawing.Size(54, 17)
        Me.lblKihon3.TabIndex = 6
        Me.lblKihon3.Text = "基本給等"
        '
        'lblGenbutu3
        '
        Me.lblGenbutu3.BackColor = System.Drawing.SystemColors.Control
        Me.lblGenbutu3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGenbutu3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenbutu3.Location = New System.Drawing.Point(3, 68)
        Me.lblGenbutu3.Name = "lblGenbutu3"
        Me.lblGenbutu3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGenbutu3.Size = New System.Drawing.Size(54, 17)
        Me.lblGenbutu3.TabIndex = 8
        Me.lblGenbutu3.Text = "現物給与"
        '
        'lblHikotei3
        '
        Me.lblHikotei3.BackColor = System.Drawing.SystemColors.Control
        Me.lblHikotei3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHikotei3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHikotei3.Location = New System.Drawing.Point(3, 93)
        Me.lblHikotei3.Name = "lblHikotei3"
        Me.lblHikotei3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHikotei3.Size = New System.Drawing.Size(80, 17)
        Me.lblHikotei3.TabIndex = 10
        Me.lblHikotei3.Text = "非固定的給与"
        '
        'lblTotal3
        '
        Me.lblTotal3.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal3.Location = New System.Drawing.Point(3, 118)
        Me.lblTotal3.Name = "lblTotal3"
        Me.lblTotal3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal3.Size = New System.Drawing.Size(34, 17)
        Me.lblTotal3.TabIndex = 12
        Me.lblTotal3.Text = "合計"
        '
        'frmTodokedeHousyu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 362)
        Me.Controls.Add(Me.fraMonthSalary3)
        Me.Controls.Add(Me.fraMonthSalary2)
        Me.Controls.Add(Me.fraIdoType)
        Me.Controls.Add(Me.fraAverageGaku)
        Me.Controls.Add(Me.fraTaisyouGym)
        Me.Controls.Add(Me.lblHousyu)
        Me.Controls.Add(Me.fraMemberBirth)
        Me.Controls.Add(Me.fraMonthSalary1)
        Me.Controls.Add(Me.fraMemberName)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdRegist)
        Me.Controls.Add(Me.fraMemberNo)
        Me.Controls.Add(Me.fraSchoolNo)
        Me.Controls.Add(Me.MainMenu1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTodokedeHousyu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "標準報酬月額改定届"
        Me.fraSchoolNo.ResumeLayout(False)
        Me.fraSchoolNo.PerformLayout()
        Me.fraMemberNo.ResumeLayout(False)
        Me.fraMemberNo.PerformLayout()
        Me.fraMemberName.ResumeLayout(False)
        Me.fraMemberName.PerformLayout()
        Me.fraMonthSalary1.ResumeLayout(False)
        Me.fraMonthSalary1.PerformLayout()
        Me.fraMemberBirth.ResumeLayout(False)
        Me.fraMemberBirth.PerformLayout()
        Me.fraTaisyouGym.ResumeLayout(False)
        Me.fraTaisyouGym.PerformLayout()
        Me.fraAverageGaku.ResumeLayout(False)
        Me.fraAverageGaku.PerformLayout()
        Me.fraIdoType.ResumeLayout(False)
        Me.fraIdoType.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraMonthSalary2.ResumeLayout(False)
        Me.fraMonthSalary2.PerformLayout()
        Me.fraMonthSalary3.ResumeLayout(False)
        Me.fraMonthSalary3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
