<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTodokedeSyoyo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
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
    Public WithEvents txtTaisyouYearGym As System.Windows.Forms.TextBox
    Public WithEvents fraTaisyouYearGym As System.Windows.Forms.GroupBox
    Public WithEvents txtIdoType As System.Windows.Forms.TextBox
    Public WithEvents fraIdoType As System.Windows.Forms.GroupBox
    Public WithEvents txtBirthD As System.Windows.Forms.TextBox
    Public WithEvents txtBirthM As System.Windows.Forms.TextBox
    Public WithEvents txtBirthY As System.Windows.Forms.TextBox
    Public WithEvents cboBirthG As System.Windows.Forms.ComboBox
    Public WithEvents lblBirthD As System.Windows.Forms.Label
    Public WithEvents lblBirthM As System.Windows.Forms.Label
    Public WithEvents lblBirthY As System.Windows.Forms.Label
    Public WithEvents fraMemberBirth As System.Windows.Forms.GroupBox
    Public WithEvents chkSyouyo As System.Windows.Forms.CheckBox
    Public WithEvents chkSonota1 As System.Windows.Forms.CheckBox
    Public WithEvents chkSonota2 As System.Windows.Forms.CheckBox
    Public WithEvents lblKubunSyoyo As System.Windows.Forms.Label
    Public WithEvents lblKubunSonota1 As System.Windows.Forms.Label
    Public WithEvents lblKubunSonota2 As System.Windows.Forms.Label
    Public WithEvents fraSyoyoKubun As System.Windows.Forms.GroupBox
    Public WithEvents txtSikyuugaku As System.Windows.Forms.TextBox
    Public WithEvents fraSikyuugaku As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolNo As System.Windows.Forms.TextBox
    Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
    Public WithEvents txtMemberNo As System.Windows.Forms.TextBox
    Public WithEvents fraMemberNo As System.Windows.Forms.GroupBox
    Public WithEvents txtNameKana As System.Windows.Forms.TextBox
    Public WithEvents fraMemberName As System.Windows.Forms.GroupBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdRegist As System.Windows.Forms.Button
    Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
    Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
    Public dlgCommonFont As System.Windows.Forms.FontDialog
    Public dlgCommonColor As System.Windows.Forms.ColorDialog
    Public dlgCommonPrint As System.Windows.Forms.PrintDialog
    Public WithEvents lblSyoyo As System.Windows.Forms.Label
    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTodokedeSyoyo))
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
        Me.fraTaisyouYearGym = New System.Windows.Forms.GroupBox()
        Me.txtTaisyouYearGym = New System.Windows.Forms.TextBox()
        Me.fraIdoType = New System.Windows.Forms.GroupBox()
        Me.txtIdoType = New System.Windows.Forms.TextBox()
        Me.fraMemberBirth = New System.Windows.Forms.GroupBox()
        Me.txtBirthD = New System.Windows.Forms.TextBox()
        Me.txtBirthM = New System.Windows.Forms.TextBox()
        Me.txtBirthY = New System.Windows.Forms.TextBox()
        Me.cboBirthG = New System.Windows.Forms.ComboBox()
        Me.lblBirthD = New System.Windows.Forms.Label()
        Me.lblBirthM = New System.Windows.Forms.Label()
        Me.lblBirthY = New System.Windows.Forms.Label()
        Me.fraSyoyoKubun = New System.Windows.Forms.GroupBox()
        Me.chkSyouyo = New System.Windows.Forms.CheckBox()
        Me.chkSonota1 = New System.Windows.Forms.CheckBox()
        Me.chkSonota2 = New System.Windows.Forms.CheckBox()
        Me.lblKubunSyoyo = New System.Windows.Forms.Label()
        Me.lblKubunSonota1 = New System.Windows.Forms.Label()
        Me.lblKubunSonota2 = New System.Windows.Forms.Label()
        Me.fraSikyuugaku = New System.Windows.Forms.GroupBox()
        Me.txtSikyuugaku = New System.Windows.Forms.TextBox()
        Me.fraSchoolNo = New System.Windows.Forms.GroupBox()
        Me.txtSchoolNo = New System.Windows.Forms.TextBox()
        Me.fraMemberNo = New System.Windows.Forms.GroupBox()
        Me.txtMemberNo = New System.Windows.Forms.TextBox()
        Me.fraMemberName = New System.Windows.Forms.GroupBox()
        Me.txtNameKana = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdRegist = New System.Windows.Forms.Button()
        Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgCommonFont = New System.Windows.Forms.FontDialog()
        Me.dlgCommonColor = New System.Windows.Forms.ColorDialog()
        Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog()
        Me.lblSyoyo = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.fraTaisyouYearGym.SuspendLayout()
        Me.fraIdoType.SuspendLayout()
        Me.fraMemberBirth.SuspendLayout()
        Me.fraSyoyoKubun.SuspendLayout()
        Me.fraSikyuugaku.SuspendLayout()
        Me.fraSchoolNo.SuspendLayout()
        Me.fraMemberNo.SuspendLayout()
        Me.fraMemberName.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(496, 204)
        Me.ShapeContainer1.TabIndex = 29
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
        Me.MainMenu1.TabIndex = 10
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
        'fraTaisyouYearGym
        '
        Me.fraTaisyouYearGym.BackColor = System.Drawing.SystemColors.Control
        Me.fraTaisyouYearGym.Controls.Add(Me.txtTaisyouYearGym)
        Me.fraTaisyouYearGym.Enabled = False
        Me.fraTaisyouYearGym.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTaisyouYearGym.Location = New System.Drawing.Point(343, 112)
        Me.fraTaisyouYearGym.Name = "fraTaisyouYearGym"
        Me.fraTaisyouYearGym.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTaisyouYearGym.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaisyouYearGym.Size = New System.Drawing.Size(68, 47)
        Me.fraTaisyouYearGym.TabIndex = 6
        Me.fraTaisyouYearGym.TabStop = False
        Me.fraTaisyouYearGym.Text = "対象年月"
        Me.fraTaisyouYearGym.Visible = False
        '
        'txtTaisyouYearGym
        '
        Me.txtTaisyouYearGym.AcceptsReturn = True
        Me.txtTaisyouYearGym.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaisyouYearGym.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaisyouYearGym.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaisyouYearGym.Location = New System.Drawing.Point(13, 18)
        Me.txtTaisyouYearGym.MaxLength = 0
        Me.txtTaisyouYearGym.Name = "txtTaisyouYearGym"
        Me.txtTaisyouYearGym.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaisyouYearGym.Size = New System.Drawing.Size(43, 19)
        Me.txtTaisyouYearGym.TabIndex = 0
        '
        'fraIdoType
        '
        Me.fraIdoType.BackColor = System.Drawing.SystemColors.Control
        Me.fraIdoType.Controls.Add(Me.txtIdoType)
        Me.fraIdoType.Enabled = False
        Me.fraIdoType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIdoType.Location = New System.Drawing.Point(419, 112)
        Me.fraIdoType.Name = "fraIdoType"
        Me.fraIdoType.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIdoType.Size = New System.Drawing.Size(68, 47)
        Me.fraIdoType.TabIndex = 7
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
        Me.txtIdoType.Location = New System.Drawing.Point(10, 18)
        Me.txtIdoType.MaxLength = 0
        Me.txtIdoType.Name = "txtIdoType"
        Me.txtIdoType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdoType.Size = New System.Drawing.Size(50, 19)
        Me.txtIdoType.TabIndex = 0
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
        Me.txtBirthD.TabIndex = 2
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
        Me.txtBirthM.TabIndex = 1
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
        Me.txtBirthY.TabIndex = 0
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
        Me.lblBirthD.Location = New System.Drawing.Point(162, 24)
        Me.lblBirthD.Name = "lblBirthD"
        Me.lblBirthD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBirthD.Size = New System.Drawing.Size(12, 17)
        Me.lblBirthD.TabIndex = 25
        Me.lblBirthD.Text = "日"
        '
        'lblBirthM
        '
        Me.lblBirthM.BackColor = System.Drawing.SystemColors.Control
        Me.lblBirthM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBirthM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBirthM.Location = New System.Drawing.Point(120, 24)
        Me.lblBirthM.Name = "lblBirthM"
        Me.lblBirthM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBirthM.Size = New System.Drawing.Size(12, 17)
        Me.lblBirthM.TabIndex = 24
        Me.lblBirthM.Text = "月"
        '
        'lblBirthY
        '
        Me.lblBirthY.BackColor = System.Drawing.SystemColors.Control
        Me.lblBirthY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBirthY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBirthY.Location = New System.Drawing.Point(81, 24)
        Me.lblBirthY.Name = "lblBirthY"
        Me.lblBirthY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBirthY.Size = New System.Drawing.Size(12, 17)
        Me.lblBirthY.TabIndex = 23
        Me.lblBirthY.Text = "年"
        '
        'fraSyoyoKubun
        '
        Me.fraSyoyoKubun.BackColor = System.Drawing.SystemColors.Control
        Me.fraSyoyoKubun.Controls.Add(Me.chkSyouyo)
        Me.fraSyoyoKubun.Controls.Add(Me.chkSonota1)
        Me.fraSyoyoKubun.Controls.Add(Me.chkSonota2)
        Me.fraSyoyoKubun.Controls.Add(Me.lblKubunSyoyo)
        Me.fraSyoyoKubun.Controls.Add(Me.lblKubunSonota1)
        Me.fraSyoyoKubun.Controls.Add(Me.lblKubunSonota2)
        Me.fraSyoyoKubun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSyoyoKubun.Location = New System.Drawing.Point(89, 110)
        Me.fraSyoyoKubun.Name = "fraSyoyoKubun"
        Me.fraSyoyoKubun.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSyoyoKubun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSyoyoKubun.Size = New System.Drawing.Size(216, 47)
        Me.fraSyoyoKubun.TabIndex = 5
        Me.fraSyoyoKubun.TabStop = False
        Me.fraSyoyoKubun.Text = "賞与区分"
        '
        'chkSyouyo
        '
        Me.chkSyouyo.BackColor = System.Drawing.SystemColors.Control
        Me.chkSyouyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSyouyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSyouyo.Location = New System.Drawing.Point(39, 21)
        Me.chkSyouyo.Name = "chkSyouyo"
        Me.chkSyouyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSyouyo.Size = New System.Drawing.Size(14, 14)
        Me.chkSyouyo.TabIndex = 1
        Me.chkSyouyo.UseVisualStyleBackColor = False
        '
        'chkSonota1
        '
        Me.chkSonota1.BackColor = System.Drawing.SystemColors.Control
        Me.chkSonota1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSonota1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSonota1.Location = New System.Drawing.Point(117, 21)
        Me.chkSonota1.Name = "chkSonota1"
        Me.chkSonota1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSonota1.Size = New System.Drawing.Size(14, 14)
        Me.chkSonota1.TabIndex = 2
        Me.chkSonota1.UseVisualStyleBackColor = False
        '
        'chkSonota2
        '
        Me.chkSonota2.BackColor = System.Drawing.SystemColors.Control
        Me.chkSonota2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSonota2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSonota2.Location = New System.Drawing.Point(195, 21)
        Me.chkSonota2.Name = "chkSonota2"
        Me.chkSonota2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSonota2.Size = New System.Drawing.Size(14, 14)
        Me.chkSonota2.TabIndex = 3
        Me.chkSonota2.UseVisualStyleBackColor = False
        '
        'lblKubunSyoyo
        '
        Me.lblKubunSyoyo.BackColor = System.Drawing.SystemColors.Control
        Me.lblKubunSyoyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKubunSyoyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKubunSyoyo.Location = New System.Drawing.Point(7, 22)
        Me.lblKubunSyoyo.Name = "lblKubunSyoyo"
        Me.lblKubunSyoyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKubunSyoyo.Size = New System.Drawing.Size(34, 17)
        Me.lblKubunSyoyo.TabIndex = 17
        Me.lblKubunSyoyo.Text = "賞与"
        '
        'lblKubunSonota1
        '
        Me.lblKubunSonota1.BackColor = System.Drawing.SystemColors.Control
        Me.lblKubunSonota1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKubunSonota1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKubunSonota1.Location = New System.Drawing.Point(63, 22)
        Me.lblKubunSonota1.Name = "lblKubunSonota1"
        Me.lblKubunSonota1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKubunSonota1.Size = New System.Drawing.Size(54, 17)
        Me.lblKubunSonota1.TabIndex = 16
        Me.lblKubunSonota1.Text = "その他１"
        '
        'lblKubunSonota2
        '
        Me.lblKubunSonota2.BackColor = System.Drawing.SystemColors.Control
        Me.lblKubunSonota2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKubunSonota2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKubunSonota2.Location = New System.Drawing.Point(141, 22)
        Me.lblKubunSonota2.Name = "lblKubunSonota2"
        Me.lblKubunSonota2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKubunSonota2.Size = New System.Drawing.Size(54, 17)
        Me.lblKubunSonota2.TabIndex = 15
        Me.lblKubunSonota2.Text = "その他２"
        '
        'fraSikyuugaku
        '
        Me.fraSikyuugaku.BackColor = System.Drawing.SystemColors.Control
        Me.fraSikyuugaku.Controls.Add(Me.txtSikyuugaku)
        Me.fraSikyuugaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSikyuugaku.Location = New System.Drawing.Point(9, 110)
        Me.fraSikyuugaku.Name = "fraSikyuugaku"
        Me.fraSikyuugaku.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSikyuugaku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSikyuugaku.Size = New System.Drawing.Size(74, 47)
        Me.fraSikyuugaku.TabIndex = 4
        Me.fraSikyuugaku.TabStop = False
        Me.fraSikyuugaku.Text = "支給額"
        '
        'txtSikyuugaku
        '
        Me.txtSikyuugaku.AcceptsReturn = True
        Me.txtSikyuugaku.BackColor = System.Drawing.SystemColors.Window
        Me.txtSikyuugaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSikyuugaku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSikyuugaku.Location = New System.Drawing.Point(7, 18)
        Me.txtSikyuugaku.MaxLength = 0
        Me.txtSikyuugaku.Name = "txtSikyuugaku"
        Me.txtSikyuugaku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSikyuugaku.Size = New System.Drawing.Size(60, 19)
        Me.txtSikyuugaku.TabIndex = 0
        Me.txtSikyuugaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraSchoolNo
        '
        Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolNo.Controls.Add(Me.txtSchoolNo)
        Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolNo.Location = New System.Drawing.Point(7, 57)
        Me.fraSchoolNo.Name = "fraSchoolNo"
        Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolNo.Size = New System.Drawing.Size(95, 47)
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
        Me.txtSchoolNo.Location = New System.Drawing.Point(21, 18)
        Me.txtSchoolNo.MaxLength = 0
        Me.txtSchoolNo.Name = "txtSchoolNo"
        Me.txtSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolNo.Size = New System.Drawing.Size(50, 19)
        Me.txtSchoolNo.TabIndex = 0
        '
        'fraMemberNo
        '
        Me.fraMemberNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberNo.Controls.Add(Me.txtMemberNo)
        Me.fraMemberNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberNo.Location = New System.Drawing.Point(105, 57)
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
        'fraMemberName
        '
        Me.fraMemberName.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberName.Controls.Add(Me.txtNameKana)
        Me.fraMemberName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberName.Location = New System.Drawing.Point(177, 57)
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
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(258, 166)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 29)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdRegist
        '
        Me.cmdRegist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegist.Location = New System.Drawing.Point(156, 166)
        Me.cmdRegist.Name = "cmdRegist"
        Me.cmdRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRegist.Size = New System.Drawing.Size(82, 29)
        Me.cmdRegist.TabIndex = 8
        Me.cmdRegist.Text = "登録(&R)"
        Me.cmdRegist.UseVisualStyleBackColor = False
        '
        'lblSyoyo
        '
        Me.lblSyoyo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSyoyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSyoyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyoyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSyoyo.Location = New System.Drawing.Point(82, 33)
        Me.lblSyoyo.Name = "lblSyoyo"
        Me.lblSyoyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSyoyo.Size = New System.Drawing.Size(333, 20)
        Me.lblSyoyo.TabIndex = 6
        Me.lblSyoyo.Text = "賞与等支給報告"
        Me.lblSyoyo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmTodokedeSyoyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(496, 204)
        Me.Controls.Add(Me.fraTaisyouYearGym)
        Me.Controls.Add(Me.fraIdoType)
        Me.Controls.Add(Me.fraMemberBirth)
        Me.Controls.Add(Me.fraSyoyoKubun)
        Me.Controls.Add(Me.fraSikyuugaku)
        Me.Controls.Add(Me.fraSchoolNo)
        Me.Controls.Add(Me.fraMemberNo)
        Me.Controls.Add(Me.fraMemberName)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdRegist)
        Me.Controls.Add(Me.lblSyoyo)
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
        Me.Name = "frmTodokedeSyoyo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "賞与等支給報告"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraTaisyouYearGym.ResumeLayout(False)
        Me.fraTaisyouYearGym.PerformLayout()
        Me.fraIdoType.ResumeLayout(False)
        Me.fraIdoType.PerformLayout()
        Me.fraMemberBirth.ResumeLayout(False)
        Me.fraMemberBirth.PerformLayout()
        Me.fraSyoyoKubun.ResumeLayout(False)
        Me.fraSikyuugaku.ResumeLayout(False)
        Me.fraSikyuugaku.PerformLayout()
        Me.fraSchoolNo.ResumeLayout(False)
        Me.fraSchoolNo.PerformLayout()
        Me.fraMemberNo.ResumeLayout(False)
        Me.fraMemberNo.PerformLayout()
        Me.fraMemberName.ResumeLayout(False)
        Me.fraMemberName.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
