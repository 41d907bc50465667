<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemberRegist
#Region "Windows フォーム デザイナによって生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        '  この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
    Public WithEvents txtAddressKana1 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressKana2 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressKana3 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressKanji1 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressKanji2 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressKanji3 As System.Windows.Forms.TextBox
    Public WithEvents lblAddressKana As System.Windows.Forms.Label
    Public WithEvents lblAddressKanji As System.Windows.Forms.Label
    Public WithEvents lblAddress1 As System.Windows.Forms.Label
    Public WithEvents lblAddress2 As System.Windows.Forms.Label
    Public WithEvents lblAddress3 As System.Windows.Forms.Label
    Public WithEvents fraAddress As System.Windows.Forms.GroupBox
    Public WithEvents txtPostNo1 As System.Windows.Forms.TextBox
    Public WithEvents txtPostNo2 As System.Windows.Forms.TextBox
    Public WithEvents lblSep As System.Windows.Forms.Label
    Public WithEvents fraPostNo As System.Windows.Forms.GroupBox
    Public WithEvents txtKisonenNo As System.Windows.Forms.TextBox
    Public WithEvents fraKisonenNo As System.Windows.Forms.GroupBox
    Public WithEvents cboRetireG As System.Windows.Forms.ComboBox
    Public WithEvents txtRetireY As System.Windows.Forms.TextBox
    Public WithEvents txtRetireM As System.Windows.Forms.TextBox
    Public WithEvents txtRetireD As System.Windows.Forms.TextBox
    Public WithEvents lblRetireY As System.Windows.Forms.Label
    Public WithEvents lblRetireM As System.Windows.Forms.Label
    Public WithEvents lblRetireD As System.Windows.Forms.Label
    Public WithEvents fraRetire As System.Windows.Forms.GroupBox
    Public WithEvents cboGetG As System.Windows.Forms.ComboBox
    Public WithEvents txtGetY As System.Windows.Forms.TextBox
    Public WithEvents txtGetM As System.Windows.Forms.TextBox
    Public WithEvents txtGetD As System.Windows.Forms.TextBox
    Public WithEvents lblGetY As System.Windows.Forms.Label
    Public WithEvents lblGetM As System.Windows.Forms.Label
    Public WithEvents lblGetD As System.Windows.Forms.Label
    Public WithEvents fraGet As System.Windows.Forms.GroupBox
    Public WithEvents cboSex As System.Windows.Forms.ComboBox
    Public WithEvents fraSex As System.Windows.Forms.GroupBox
    Public WithEvents cboBirthG As System.Windows.Forms.ComboBox
    Public WithEvents txtBirthY As System.Windows.Forms.TextBox
    Public WithEvents txtBirthM As System.Windows.Forms.TextBox
    Public WithEvents txtBirthD As System.Windows.Forms.TextBox
    Public WithEvents lblBirthY As System.Windows.Forms.Label
    Public WithEvents lblBirthM As System.Windows.Forms.Label
    Public WithEvents lblBirthD As System.Windows.Forms.Label
    Public WithEvents fraMemberBirth As System.Windows.Forms.GroupBox
    Public WithEvents txtNameKana As System.Windows.Forms.TextBox
    Public WithEvents txtNameKanji As System.Windows.Forms.TextBox
    Public WithEvents lblMemberNameKana As System.Windows.Forms.Label
    Public WithEvents lblMemberNameKanji As System.Windows.Forms.Label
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
    Public WithEvents lblTitle As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemberRegist))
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
        Me.fraAddress = New System.Windows.Forms.GroupBox()
        Me.txtAddressKana1 = New System.Windows.Forms.TextBox()
        Me.txtAddressKana2 = New System.Windows.Forms.TextBox()
        Me.txtAddressKana3 = New System.Windows.Forms.TextBox()
        Me.txtAddressKanji1 = New System.Windows.Forms.TextBox()
        Me.txtAddressKanji2 = New System.Windows.Forms.TextBox()
        Me.txtAddressKanji3 = New System.Windows.Forms.TextBox()
        Me.lblAddressKana = New System.Windows.Forms.Label()
        Me.lblAddressKanji = New System.Windows.Forms.Label()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.lblAddress3 = New System.Windows.Forms.Label()
        Me.fraPostNo = New System.Windows.Forms.GroupBox()
        Me.txtPostNo1 = New System.Windows.Forms.TextBox()
        Me.txtPostNo2 = New System.Windows.Forms.TextBox()
        Me.lblSep = New System.Windows.Forms.Label()
        Me.fraKisonenNo = New System.Windows.Forms.GroupBox()
        Me.txtKisonenNo = New System.Windows.Forms.TextBox()
        Me.fraRetire = New System.Windows.Forms.GroupBox()
        Me.cboRetireG = New System.Windows.Forms.ComboBox()
        Me.txtRetireY = New System.Windows.Forms.TextBox()
        Me.txtRetireM = New System.Windows.Forms.TextBox()
        Me.txtRetireD = New System.Windows.Forms.TextBox()
        Me.lblRetireY = New System.Windows.Forms.Label()
        Me.lblRetireM = New System.Windows.Forms.Label()
        Me.lblRetireD = New System.Windows.Forms.Label()
        Me.fraGet = New System.Windows.Forms.GroupBox()
        Me.cboGetG = New System.Windows.Forms.ComboBox()
        Me.txtGetY = New System.Windows.Forms.TextBox()
        Me.txtGetM = New System.Windows.Forms.TextBox()
        Me.txtGetD = New System.Windows.Forms.TextBox()
        Me.lblGetY = New System.Windows.Forms.Label()
        Me.lblGetM = New System.Windows.Forms.Label()
        Me.lblGetD = New System.Windows.Forms.Label()
        Me.fraSex = New System.Windows.Forms.GroupBox()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.fraMemberBirth = New System.Windows.Forms.GroupBox()
        Me.cboBirthG = New System.Windows.Forms.ComboBox()
        Me.txtBirthY = New System.Windows.Forms.TextBox()
        Me.txtBirthM = New System.Windows.Forms.TextBox()
        Me.txtBirthD = New System.Windows.Forms.TextBox()
        Me.lblBirthY = New System.Windows.Forms.Label()
        Me.lblBirthM = New System.Windows.Forms.Label()
        Me.lblBirthD = New System.Windows.Forms.Label()
        Me.fraMemberName = New System.Windows.Forms.GroupBox()
        Me.txtNameKana = New System.Windows.Forms.TextBox()
        Me.txtNameKanji = New System.Windows.Forms.TextBox()
        Me.lblMemberNameKana = New System.Windows.Forms.Label()
        Me.lblMemberNameKanji = New System.Windows.Forms.Label()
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblSyutokuKey = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.fraAddress.SuspendLayout()
        Me.fraPostNo.SuspendLayout()
        Me.fraKisonenNo.SuspendLayout()
        Me.fraRetire.SuspendLayout()
        Me.fraGet.SuspendLayout()
        Me.fraSex.SuspendLayout()
        Me.fraMemberBirth.SuspendLayout()
        Me.fraMemberName.SuspendLayout()
        Me.fraMemberNo.SuspendLayout()
        Me.fraSchoolNo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(684, 427)
        Me.ShapeContainer1.TabIndex = 51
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
        Me.MainMenu1.Size = New System.Drawing.Size(684, 26)
        Me.MainMenu1.TabIndex = 12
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
        Me.fraAddress.Location = New System.Drawing.Point(9, 293)
        Me.fraAddress.Name = "fraAddress"
        Me.fraAddress.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAddress.Size = New System.Drawing.Size(657, 87)
        Me.fraAddress.TabIndex = 9
        Me.fraAddress.TabStop = False
        Me.fraAddress.Text = "住所"
        '
        'txtAddressKana1
        '
        Me.txtAddressKana1.AcceptsReturn = True
        Me.txtAddressKana1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressKana1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressKana1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressKana1.Location = New System.Drawing.Point(45, 33)
        Me.txtAddressKana1.MaxLength = 8
        Me.txtAddressKana1.Name = "txtAddressKana1"
        Me.txtAddressKana1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressKana1.Size = New System.Drawing.Size(57, 19)
        Me.txtAddressKana1.TabIndex = 20
        '
        'txtAddressKana2
        '
        Me.txtAddressKana2.AcceptsReturn = True
        Me.txtAddressKana2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressKana2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressKana2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressKana2.Location = New System.Drawing.Point(105, 33)
        Me.txtAddressKana2.MaxLength = 24
        Me.txtAddressKana2.Name = "txtAddressKana2"
        Me.txtAddressKana2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressKana2.Size = New System.Drawing.Size(104, 19)
        Me.txtAddressKana2.TabIndex = 22
        '
        'txtAddressKana3
        '
        Me.txtAddressKana3.AcceptsReturn = True
        Me.txtAddressKana3.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressKana3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressKana3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressKana3.Location = New System.Drawing.Point(210, 33)
        Me.txtAddressKana3.MaxLength = 70
        Me.txtAddressKana3.Name = "txtAddressKana3"
        Me.txtAddressKana3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressKana3.Size = New System.Drawing.Size(440, 19)
        Me.txtAddressKana3.TabIndex = 24
        '
        'txtAddressKanji1
        '
        Me.txtAddressKanji1.AcceptsReturn = True
        Me.txtAddressKanji1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressKanji1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressKanji1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressKanji1.Location = New System.Drawing.Point(45, 57)
        Me.txtAddressKanji1.MaxLength = 0
        Me.txtAddressKanji1.Name = "txtAddressKanji1"
        Me.txtAddressKanji1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressKanji1.Size = New System.Drawing.Size(57, 19)
        Me.txtAddressKanji1.TabIndex = 19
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
        Me.txtAddressKanji2.Size = New System.Drawing.Size(104, 19)
        Me.txtAddressKanji2.TabIndex = 21
        '
        'txtAddressKanji3
        '
        Me.txtAddressKanji3.AcceptsReturn = True
        Me.txtAddressKanji3.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressKanji3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressKanji3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressKanji3.Location = New System.Drawing.Point(210, 57)
        Me.txtAddressKanji3.MaxLength = 0
        Me.txtAddressKanji3.Name = "txtAddressKanji3"
        Me.txtAddressKanji3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressKanji3.Size = New System.Drawing.Size(440, 19)
        Me.txtAddressKanji3.TabIndex = 23
        '
        'lblAddressKana
        '
        Me.lblAddressKana.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddressKana.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddressKana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddressKana.Location = New System.Drawing.Point(18, 36)
        Me.lblAddressKana.Name = "lblAddressKana"
        Me.lblAddressKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddressKana.Size = New System.Drawing.Size(33, 17)
        Me.lblAddressKana.TabIndex = 55
        Me.lblAddressKana.Text = "ｶﾅ"
        '
        'lblAddressKanji
        '
        Me.lblAddressKanji.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddressKanji.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddressKanji.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddressKanji.Location = New System.Drawing.Point(12, 60)
        Me.lblAddressKanji.Name = "lblAddressKanji"
        Me.lblAddressKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddressKanji.Size = New System.Drawing.Size(33, 17)
        Me.lblAddressKanji.TabIndex = 54
        Me.lblAddressKanji.Text = "漢字"
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress1.Location = New System.Drawing.Point(44, 18)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress1.Size = New System.Drawing.Size(57, 17)
        Me.lblAddress1.TabIndex = 53
        Me.lblAddress1.Text = "都道府県"
        '
        'lblAddress2
        '
        Me.lblAddress2.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress2.Location = New System.Drawing.Point(106, 18)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress2.Size = New System.Drawing.Size(67, 17)
        Me.lblAddress2.TabIndex = 52
        Me.lblAddress2.Text = "市郡区町村"
        '
        'lblAddress3
        '
        Me.lblAddress3.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress3.Location = New System.Drawing.Point(212, 18)
        Me.lblAddress3.Name = "lblAddress3"
        Me.lblAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress3.Size = New System.Drawing.Size(53, 17)
        Me.lblAddress3.TabIndex = 51
        Me.lblAddress3.Text = "地番"
        '
        'fraPostNo
        '
        Me.fraPostNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraPostNo.Controls.Add(Me.txtPostNo1)
        Me.fraPostNo.Controls.Add(Me.txtPostNo2)
        Me.fraPostNo.Controls.Add(Me.lblSep)
        Me.fraPostNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPostNo.Location = New System.Drawing.Point(9, 240)
        Me.fraPostNo.Name = "fraPostNo"
        Me.fraPostNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPostNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPostNo.Size = New System.Drawing.Size(96, 47)
        Me.fraPostNo.TabIndex = 8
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
        Me.txtPostNo1.TabIndex = 17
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
        Me.txtPostNo2.TabIndex = 18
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
        'fraKisonenNo
        '
        Me.fraKisonenNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraKisonenNo.Controls.Add(Me.txtKisonenNo)
        Me.fraKisonenNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraKisonenNo.Location = New System.Drawing.Point(385, 187)
        Me.fraKisonenNo.Name = "fraKisonenNo"
        Me.fraKisonenNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraKisonenNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraKisonenNo.Size = New System.Drawing.Size(96, 47)
        Me.fraKisonenNo.TabIndex = 7
        Me.fraKisonenNo.TabStop = False
        Me.fraKisonenNo.Text = "基礎年金番号"
        '
        'txtKisonenNo
        '
        Me.txtKisonenNo.AcceptsReturn = True
        Me.txtKisonenNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtKisonenNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKisonenNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKisonenNo.Location = New System.Drawing.Point(10, 18)
        Me.txtKisonenNo.MaxLength = 0
        Me.txtKisonenNo.Name = "txtKisonenNo"
        Me.txtKisonenNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKisonenNo.Size = New System.Drawing.Size(70, 19)
        Me.txtKisonenNo.TabIndex = 16
        '
        'fraRetire
        '
        Me.fraRetire.BackColor = System.Drawing.SystemColors.Control
        Me.fraRetire.Controls.Add(Me.cboRetireG)
        Me.fraRetire.Controls.Add(Me.txtRetireY)
        Me.fraRetire.Controls.Add(Me.txtRetireM)
        Me.fraRetire.Controls.Add(Me.txtRetireD)
        Me.fraRetire.Controls.Add(Me.lblRetireY)
        Me.fraRetire.Controls.Add(Me.lblRetireM)
        Me.fraRetire.Controls.Add(Me.lblRetireD)
        Me.fraRetire.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRetire.Location = New System.Drawing.Point(198, 187)
        Me.fraRetire.Name = "fraRetire"
        Me.fraRetire.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRetire.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRetire.Size = New System.Drawing.Size(182, 47)
        Me.fraRetire.TabIndex = 6
        Me.fraRetire.TabStop = False
        Me.fraRetire.Text = "退職年月日"
        '
        'cboRetireG
        '
        Me.cboRetireG.BackColor = System.Drawing.SystemColors.Window
        Me.cboRetireG.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRetireG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRetireG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRetireG.Location = New System.Drawing.Point(7, 18)
        Me.cboRetireG.Name = "cboRetireG"
        Me.cboRetireG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRetireG.Size = New System.Drawing.Size(49, 20)
        Me.cboRetireG.TabIndex = 12
        '
        'txtRetireY
        '
        Me.txtRetireY.AcceptsReturn = True
        Me.txtRetireY.BackColor = System.Drawing.SystemColors.Window
        Me.txtRetireY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRetireY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRetireY.Location = New System.Drawing.Point(60, 18)
        Me.txtRetireY.MaxLength = 0
        Me.txtRetireY.Name = "txtRetireY"
        Me.txtRetireY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetireY.Size = New System.Drawing.Size(20, 19)
        Me.txtRetireY.TabIndex = 13
        Me.txtRetireY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRetireM
        '
        Me.txtRetireM.AcceptsReturn = True
        Me.txtRetireM.BackColor = System.Drawing.SystemColors.Window
        Me.txtRetireM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRetireM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRetireM.Location = New System.Drawing.Point(100, 18)
        Me.txtRetireM.MaxLength = 0
        Me.txtRetireM.Name = "txtRetireM"
        Me.txtRetireM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetireM.Size = New System.Drawing.Size(20, 19)
        Me.txtRetireM.TabIndex = 14
        Me.txtRetireM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRetireD
        '
        Me.txtRetireD.AcceptsReturn = True
        Me.txtRetireD.BackColor = System.Drawing.SystemColors.Window
        Me.txtRetireD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRetireD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRetireD.Location = New System.Drawing.Point(139, 18)
        Me.txtRetireD.MaxLength = 0
        Me.txtRetireD.Name = "txtRetireD"
        Me.txtRetireD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetireD.Size = New System.Drawing.Size(20, 19)
        Me.txtRetireD.TabIndex = 15
        Me.txtRetireD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRetireY
        '
        Me.lblRetireY.BackColor = System.Drawing.SystemColors.Control
        Me.lblRetireY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRetireY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRetireY.Location = New System.Drawing.Point(82, 24)
        Me.lblRetireY.Name = "lblRetireY"
        Me.lblRetireY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRetireY.Size = New System.Drawing.Size(12, 17)
        Me.lblRetireY.TabIndex = 46
        Me.lblRetireY.Text = "年"
        '
        'lblRetireM
        '
        Me.lblRetireM.BackColor = System.Drawing.SystemColors.Control
        Me.lblRetireM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRetireM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRetireM.Location = New System.Drawing.Point(121, 24)
        Me.lblRetireM.Name = "lblRetireM"
        Me.lblRetireM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRetireM.Size = New System.Drawing.Size(12, 17)
        Me.lblRetireM.TabIndex = 45
        Me.lblRetireM.Text = "月"
        '
        'lblRetireD
        '
        Me.lblRetireD.BackColor = System.Drawing.SystemColors.Control
        Me.lblRetireD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRetireD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRetireD.Location = New System.Drawing.Point(163, 24)
        Me.lblRetireD.Name = "lblRetireD"
        Me.lblRetireD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRetireD.Size = New System.Drawing.Size(12, 17)
        Me.lblRetireD.TabIndex = 44
        Me.lblRetireD.Text = "日"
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
        Me.fraGet.Location = New System.Drawing.Point(9, 187)
        Me.fraGet.Name = "fraGet"
        Me.fraGet.Padding = New System.Windows.Forms.Padding(0)
        Me.fraGet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGet.Size = New System.Drawing.Size(182, 47)
        Me.fraGet.TabIndex = 5
        Me.fraGet.TabStop = False
        Me.fraGet.Text = "取得年月日"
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
        Me.cboGetG.TabIndex = 8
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
        Me.txtGetY.TabIndex = 9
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
        Me.txtGetM.TabIndex = 10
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
        Me.txtGetD.TabIndex = 11
        Me.txtGetD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'fraSex
        '
        Me.fraSex.BackColor = System.Drawing.SystemColors.Control
        Me.fraSex.Controls.Add(Me.cboSex)
        Me.fraSex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSex.Location = New System.Drawing.Point(198, 133)
        Me.fraSex.Name = "fraSex"
        Me.fraSex.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSex.Size = New System.Drawing.Size(63, 47)
        Me.fraSex.TabIndex = 4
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
        Me.cboSex.TabIndex = 7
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
        Me.fraMemberBirth.Location = New System.Drawing.Point(9, 133)
        Me.fraMemberBirth.Name = "fraMemberBirth"
        Me.fraMemberBirth.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberBirth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberBirth.Size = New System.Drawing.Size(182, 47)
        Me.fraMemberBirth.TabIndex = 3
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
        Me.cboBirthG.TabIndex = 3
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
        Me.txtBirthY.TabIndex = 4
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
        Me.txtBirthM.TabIndex = 5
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
        Me.txtBirthD.TabIndex = 6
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
        'fraMemberName
        '
        Me.fraMemberName.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberName.Controls.Add(Me.txtNameKana)
        Me.fraMemberName.Controls.Add(Me.txtNameKanji)
        Me.fraMemberName.Controls.Add(Me.lblMemberNameKana)
        Me.fraMemberName.Controls.Add(Me.lblMemberNameKanji)
        Me.fraMemberName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberName.Location = New System.Drawing.Point(188, 57)
        Me.fraMemberName.Name = "fraMemberName"
        Me.fraMemberName.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMemberName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMemberName.Size = New System.Drawing.Size(254, 72)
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
        Me.txtNameKana.Location = New System.Drawing.Point(45, 18)
        Me.txtNameKana.MaxLength = 16
        Me.txtNameKana.Name = "txtNameKana"
        Me.txtNameKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNameKana.Size = New System.Drawing.Size(200, 19)
        Me.txtNameKana.TabIndex = 2
        '
        'txtNameKanji
        '
        Me.txtNameKanji.AcceptsReturn = True
        Me.txtNameKanji.BackColor = System.Drawing.SystemColors.Window
        Me.txtNameKanji.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNameKanji.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNameKanji.Location = New System.Drawing.Point(45, 42)
        Me.txtNameKanji.MaxLength = 0
        Me.txtNameKanji.Name = "txtNameKanji"
        Me.txtNameKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNameKanji.Size = New System.Drawing.Size(200, 19)
        Me.txtNameKanji.TabIndex = 1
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
        'fraMemberNo
        '
        Me.fraMemberNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraMemberNo.Controls.Add(Me.txtMemberNo)
        Me.fraMemberNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMemberNo.Location = New System.Drawing.Point(110, 57)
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
        Me.fraSchoolNo.Location = New System.Drawing.Point(7, 57)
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
        Me.txtSchoolNo.TabIndex = 29
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(352, 389)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 29)
        Me.cmdClose.TabIndex = 26
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdRegist
        '
        Me.cmdRegist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegist.Location = New System.Drawing.Point(250, 389)
        Me.cmdRegist.Name = "cmdRegist"
        Me.cmdRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRegist.Size = New System.Drawing.Size(82, 29)
        Me.cmdRegist.TabIndex = 25
        Me.cmdRegist.Text = "登録(&R)"
        Me.cmdRegist.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(176, 33)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(333, 20)
        Me.lblTitle.TabIndex = 27
        Me.lblTitle.Text = "加入者情報登録"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSyutokuKey
        '
        Me.lblSyutokuKey.AutoSize = True
        Me.lblSyutokuKey.Enabled = False
        Me.lblSyutokuKey.Location = New System.Drawing.Point(16, 391)
        Me.lblSyutokuKey.Name = "lblSyutokuKey"
        Me.lblSyutokuKey.Size = New System.Drawing.Size(101, 12)
        Me.lblSyutokuKey.TabIndex = 52
        Me.lblSyutokuKey.Text = "SyutokuUpdateKey"
        Me.lblSyutokuKey.Visible = False
        '
        'frmMemberRegist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(684, 427)
        Me.Controls.Add(Me.lblSyutokuKey)
        Me.Controls.Add(Me.fraAddress)
        Me.Controls.Add(Me.fraPostNo)
        Me.Controls.Add(Me.fraKisonenNo)
        Me.Controls.Add(Me.fraRetire)
        Me.Controls.Add(Me.fraGet)
        Me.Controls.Add(Me.fraSex)
        Me.Controls.Add(Me.fraMemberBirth)
        Me.Controls.Add(Me.fraMemberName)
        Me.Controls.Add(Me.fraMemberNo)
        Me.Controls.Add(Me.fraSchoolNo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdRegist)
        Me.Controls.Add(Me.lblTitle)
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
        Me.Name = "frmMemberRegist"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "加入者情報登録"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraAddress.ResumeLayout(False)
        Me.fraAddress.PerformLayout()
        Me.fraPostNo.ResumeLayout(False)
        Me.fraPostNo.PerformLayout()
        Me.fraKisonenNo.ResumeLayout(False)
        Me.fraKisonenNo.PerformLayout()
        Me.fraRetire.ResumeLayout(False)
        Me.fraRetire.PerformLayout()
        Me.fraGet.ResumeLayout(False)
        Me.fraGet.PerformLayout()
        Me.fraSex.ResumeLayout(False)
        Me.fraMemberBirth.ResumeLayout(False)
        Me.fraMemberBirth.PerformLayout()
        Me.fraMemberName.ResumeLayout(False)
        Me.fraMemberName.PerformLayout()
        Me.fraMemberNo.ResumeLayout(False)
        Me.fraMemberNo.PerformLayout()
        Me.fraSchoolNo.ResumeLayout(False)
        Me.fraSchoolNo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents lblSyutokuKey As System.Windows.Forms.Label
#End Region
End Class
