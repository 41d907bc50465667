<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSchoolRegist
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSchoolRegist))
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
        Me.fraSchoolTel = New System.Windows.Forms.GroupBox
        Me.txtSchoolTel = New System.Windows.Forms.TextBox
        Me.fraAddress = New System.Windows.Forms.GroupBox
        Me.txtSchoolAddress1 = New System.Windows.Forms.TextBox
        Me.txtSchoolAddress2 = New System.Windows.Forms.TextBox
        Me.txtSchoolAddress3 = New System.Windows.Forms.TextBox
        Me.lblAddressKanji = New System.Windows.Forms.Label
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.lblAddress3 = New System.Windows.Forms.Label
        Me.fraSchoolPost = New System.Windows.Forms.GroupBox
        Me.txtSchoolPost1 = New System.Windows.Forms.TextBox
        Me.txtSchoolPost2 = New System.Windows.Forms.TextBox
        Me.lblBar = New System.Windows.Forms.Label
        Me.fraSchoolDaihyou = New System.Windows.Forms.GroupBox
        Me.txtSchoolDaihyouKana = New System.Windows.Forms.TextBox
        Me.txtSchoolDaihyouKanji = New System.Windows.Forms.TextBox
        Me.lblSchoolDaihyouKana = New System.Windows.Forms.Label
        Me.lblSchoolDaihyouKanji = New System.Windows.Forms.Label
        Me.fraSchoolName = New System.Windows.Forms.GroupBox
        Me.txtSchoolNameKana = New System.Windows.Forms.TextBox
        Me.txtSchoolNameKanji = New System.Windows.Forms.TextBox
        Me.lblSchoolNameKana = New System.Windows.Forms.Label
        Me.lblSchoolNameKanji = New System.Windows.Forms.Label
        Me.fraSchoolNo = New System.Windows.Forms.GroupBox
        Me.txtSchoolNo = New System.Windows.Forms.TextBox
        Me.txtSchoolType = New System.Windows.Forms.TextBox
        Me.txtKenCode = New System.Windows.Forms.TextBox
        Me.lblSchoolNo = New System.Windows.Forms.Label
        Me.lblSep2 = New System.Windows.Forms.Label
        Me.lblSchoolType = New System.Windows.Forms.Label
        Me.lblSep1 = New System.Windows.Forms.Label
        Me.lblKenCode = New System.Windows.Forms.Label
        Me.fraSchoolSigh = New System.Windows.Forms.GroupBox
        Me.chkSchoolSign = New System.Windows.Forms.CheckBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdRegist = New System.Windows.Forms.Button
        Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgCommonFont = New System.Windows.Forms.FontDialog
        Me.dlgCommonColor = New System.Windows.Forms.ColorDialog
        Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog
        Me.lblTitle = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        Me.fraSchoolTel.SuspendLayout()
        Me.fraAddress.SuspendLayout()
        Me.fraSchoolPost.SuspendLayout()
        Me.fraSchoolDaihyou.SuspendLayout()
        Me.fraSchoolName.SuspendLayout()
        Me.fraSchoolNo.SuspendLayout()
        Me.fraSchoolSigh.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(668, 417)
        Me.ShapeContainer1.TabIndex = 38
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
        Me.MainMenu1.Size = New System.Drawing.Size(668, 26)
        Me.MainMenu1.TabIndex = 2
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
        'fraSchoolTel
        '
        Me.fraSchoolTel.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolTel.Controls.Add(Me.txtSchoolTel)
        Me.fraSchoolTel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolTel.Location = New System.Drawing.Point(9, 202)
        Me.fraSchoolTel.Name = "fraSchoolTel"
        Me.fraSchoolTel.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolTel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolTel.Size = New System.Drawing.Size(94, 47)
        Me.fraSchoolTel.TabIndex = 4
        Me.fraSchoolTel.TabStop = False
        Me.fraSchoolTel.Text = "電話番号"
        '
        'txtSchoolTel
        '
        Me.txtSchoolTel.AcceptsReturn = True
        Me.txtSchoolTel.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolTel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolTel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolTel.Location = New System.Drawing.Point(7, 18)
        Me.txtSchoolTel.MaxLength = 0
        Me.txtSchoolTel.Name = "txtSchoolTel"
        Me.txtSchoolTel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolTel.Size = New System.Drawing.Size(80, 19)
        Me.txtSchoolTel.TabIndex = 23
        '
        'fraAddress
        '
        Me.fraAddress.BackColor = System.Drawing.SystemColors.Control
        Me.fraAddress.Controls.Add(Me.txtSchoolAddress1)
        Me.fraAddress.Controls.Add(Me.txtSchoolAddress2)
        Me.fraAddress.Controls.Add(Me.txtSchoolAddress3)
        Me.fraAddress.Controls.Add(Me.lblAddressKanji)
        Me.fraAddress.Controls.Add(Me.lblAddress1)
        Me.fraAddress.Controls.Add(Me.lblAddress2)
        Me.fraAddress.Controls.Add(Me.lblAddress3)
        Me.fraAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAddress.Location = New System.Drawing.Point(9, 308)
        Me.fraAddress.Name = "fraAddress"
        Me.fraAddress.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAddress.Size = New System.Drawing.Size(650, 62)
        Me.fraAddress.TabIndex = 6
        Me.fraAddress.TabStop = False
        Me.fraAddress.Text = "学校所在地"
        '
        'txtSchoolAddress1
        '
        Me.txtSchoolAddress1.AcceptsReturn = True
        Me.txtSchoolAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolAddress1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolAddress1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolAddress1.Location = New System.Drawing.Point(36, 33)
        Me.txtSchoolAddress1.MaxLength = 0
        Me.txtSchoolAddress1.Name = "txtSchoolAddress1"
        Me.txtSchoolAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolAddress1.Size = New System.Drawing.Size(57, 19)
        Me.txtSchoolAddress1.TabIndex = 31
        '
        'txtSchoolAddress2
        '
        Me.txtSchoolAddress2.AcceptsReturn = True
        Me.txtSchoolAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolAddress2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolAddress2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolAddress2.Location = New System.Drawing.Point(96, 33)
        Me.txtSchoolAddress2.MaxLength = 0
        Me.txtSchoolAddress2.Name = "txtSchoolAddress2"
        Me.txtSchoolAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolAddress2.Size = New System.Drawing.Size(104, 19)
        Me.txtSchoolAddress2.TabIndex = 33
        '
        'txtSchoolAddress3
        '
        Me.txtSchoolAddress3.AcceptsReturn = True
        Me.txtSchoolAddress3.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolAddress3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolAddress3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolAddress3.Location = New System.Drawing.Point(203, 33)
        Me.txtSchoolAddress3.MaxLength = 0
        Me.txtSchoolAddress3.Name = "txtSchoolAddress3"
        Me.txtSchoolAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolAddress3.Size = New System.Drawing.Size(440, 19)
        Me.txtSchoolAddress3.TabIndex = 35
        '
        'lblAddressKanji
        '
        Me.lblAddressKanji.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddressKanji.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddressKanji.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddressKanji.Location = New System.Drawing.Point(7, 36)
        Me.lblAddressKanji.Name = "lblAddressKanji"
        Me.lblAddressKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddressKanji.Size = New System.Drawing.Size(33, 17)
        Me.lblAddressKanji.TabIndex = 1
        Me.lblAddressKanji.Text = "漢字"
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress1.Location = New System.Drawing.Point(39, 18)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress1.Size = New System.Drawing.Size(55, 17)
        Me.lblAddress1.TabIndex = 0
        Me.lblAddress1.Text = "都道府県"
        '
        'lblAddress2
        '
        Me.lblAddress2.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress2.Location = New System.Drawing.Point(100, 18)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress2.Size = New System.Drawing.Size(67, 17)
        Me.lblAddress2.TabIndex = 32
        Me.lblAddress2.Text = "市郡区町村"
        '
        'lblAddress3
        '
        Me.lblAddress3.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress3.Location = New System.Drawing.Point(206, 18)
        Me.lblAddress3.Name = "lblAddress3"
        Me.lblAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress3.Size = New System.Drawing.Size(53, 17)
        Me.lblAddress3.TabIndex = 34
        Me.lblAddress3.Text = "地番"
        '
        'fraSchoolPost
        '
        Me.fraSchoolPost.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolPost.Controls.Add(Me.txtSchoolPost1)
        Me.fraSchoolPost.Controls.Add(Me.txtSchoolPost2)
        Me.fraSchoolPost.Controls.Add(Me.lblBar)
        Me.fraSchoolPost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolPost.Location = New System.Drawing.Point(9, 255)
        Me.fraSchoolPost.Name = "fraSchoolPost"
        Me.fraSchoolPost.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolPost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolPost.Size = New System.Drawing.Size(95, 47)
        Me.fraSchoolPost.TabIndex = 5
        Me.fraSchoolPost.TabStop = False
        Me.fraSchoolPost.Text = "郵便番号"
        '
        'txtSchoolPost1
        '
        Me.txtSchoolPost1.AcceptsReturn = True
        Me.txtSchoolPost1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolPost1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolPost1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolPost1.Location = New System.Drawing.Point(7, 18)
        Me.txtSchoolPost1.MaxLength = 0
        Me.txtSchoolPost1.Name = "txtSchoolPost1"
        Me.txtSchoolPost1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolPost1.Size = New System.Drawing.Size(27, 19)
        Me.txtSchoolPost1.TabIndex = 25
        '
        'txtSchoolPost2
        '
        Me.txtSchoolPost2.AcceptsReturn = True
        Me.txtSchoolPost2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolPost2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolPost2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolPost2.Location = New System.Drawing.Point(55, 18)
        Me.txtSchoolPost2.MaxLength = 0
        Me.txtSchoolPost2.Name = "txtSchoolPost2"
        Me.txtSchoolPost2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolPost2.Size = New System.Drawing.Size(34, 19)
        Me.txtSchoolPost2.TabIndex = 27
        '
        'lblBar
        '
        Me.lblBar.BackColor = System.Drawing.SystemColors.Control
        Me.lblBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBar.Location = New System.Drawing.Point(39, 21)
        Me.lblBar.Name = "lblBar"
        Me.lblBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBar.Size = New System.Drawing.Size(10, 17)
        Me.lblBar.TabIndex = 26
        Me.lblBar.Text = "－"
        '
        'fraSchoolDaihyou
        '
        Me.fraSchoolDaihyou.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolDaihyou.Controls.Add(Me.txtSchoolDaihyouKana)
        Me.fraSchoolDaihyou.Controls.Add(Me.txtSchoolDaihyouKanji)
        Me.fraSchoolDaihyou.Controls.Add(Me.lblSchoolDaihyouKana)
        Me.fraSchoolDaihyou.Controls.Add(Me.lblSchoolDaihyouKanji)
        Me.fraSchoolDaihyou.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolDaihyou.Location = New System.Drawing.Point(259, 125)
        Me.fraSchoolDaihyou.Name = "fraSchoolDaihyou"
        Me.fraSchoolDaihyou.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolDaihyou.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolDaihyou.Size = New System.Drawing.Size(243, 70)
        Me.fraSchoolDaihyou.TabIndex = 3
        Me.fraSchoolDaihyou.TabStop = False
        Me.fraSchoolDaihyou.Text = "代表者氏名"
        '
        'txtSchoolDaihyouKana
        '
        Me.txtSchoolDaihyouKana.AcceptsReturn = True
        Me.txtSchoolDaihyouKana.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolDaihyouKana.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolDaihyouKana.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolDaihyouKana.Location = New System.Drawing.Point(36, 18)
        Me.txtSchoolDaihyouKana.MaxLength = 16
        Me.txtSchoolDaihyouKana.Name = "txtSchoolDaihyouKana"
        Me.txtSchoolDaihyouKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolDaihyouKana.Size = New System.Drawing.Size(200, 19)
        Me.txtSchoolDaihyouKana.TabIndex = 21
        '
        'txtSchoolDaihyouKanji
        '
        Me.txtSchoolDaihyouKanji.AcceptsReturn = True
        Me.txtSchoolDaihyouKanji.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolDaihyouKanji.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolDaihyouKanji.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolDaihyouKanji.Location = New System.Drawing.Point(36, 42)
        Me.txtSchoolDaihyouKanji.MaxLength = 0
        Me.txtSchoolDaihyouKanji.Name = "txtSchoolDaihyouKanji"
        Me.txtSchoolDaihyouKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolDaihyouKanji.Size = New System.Drawing.Size(200, 19)
        Me.txtSchoolDaihyouKanji.TabIndex = 19
        '
        'lblSchoolDaihyouKana
        '
        Me.lblSchoolDaihyouKana.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolDaihyouKana.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolDaihyouKana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolDaihyouKana.Location = New System.Drawing.Point(15, 22)
        Me.lblSchoolDaihyouKana.Name = "lblSchoolDaihyouKana"
        Me.lblSchoolDaihyouKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolDaihyouKana.Size = New System.Drawing.Size(34, 17)
        Me.lblSchoolDaihyouKana.TabIndex = 20
        Me.lblSchoolDaihyouKana.Text = "ｶﾅ"
        '
        'lblSchoolDaihyouKanji
        '
        Me.lblSchoolDaihyouKanji.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolDaihyouKanji.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolDaihyouKanji.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolDaihyouKanji.Location = New System.Drawing.Point(7, 46)
        Me.lblSchoolDaihyouKanji.Name = "lblSchoolDaihyouKanji"
        Me.lblSchoolDaihyouKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolDaihyouKanji.Size = New System.Drawing.Size(33, 17)
        Me.lblSchoolDaihyouKanji.TabIndex = 18
        Me.lblSchoolDaihyouKanji.Text = "漢字"
        '
        'fraSchoolName
        '
        Me.fraSchoolName.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolName.Controls.Add(Me.txtSchoolNameKana)
        Me.fraSchoolName.Controls.Add(Me.txtSchoolNameKanji)
        Me.fraSchoolName.Controls.Add(Me.lblSchoolNameKana)
        Me.fraSchoolName.Controls.Add(Me.lblSchoolNameKanji)
        Me.fraSchoolName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolName.Location = New System.Drawing.Point(9, 125)
        Me.fraSchoolName.Name = "fraSchoolName"
        Me.fraSchoolName.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolName.Size = New System.Drawing.Size(243, 70)
        Me.fraSchoolName.TabIndex = 2
        Me.fraSchoolName.TabStop = False
        Me.fraSchoolName.Text = "学校名称"
        '
        'txtSchoolNameKana
        '
        Me.txtSchoolNameKana.AcceptsReturn = True
        Me.txtSchoolNameKana.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolNameKana.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolNameKana.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolNameKana.Location = New System.Drawing.Point(36, 18)
        Me.txtSchoolNameKana.MaxLength = 35
        Me.txtSchoolNameKana.Name = "txtSchoolNameKana"
        Me.txtSchoolNameKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolNameKana.Size = New System.Drawing.Size(200, 19)
        Me.txtSchoolNameKana.TabIndex = 16
        '
        'txtSchoolNameKanji
        '
        Me.txtSchoolNameKanji.AcceptsReturn = True
        Me.txtSchoolNameKanji.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolNameKanji.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolNameKanji.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolNameKanji.Location = New System.Drawing.Point(36, 42)
        Me.txtSchoolNameKanji.MaxLength = 0
        Me.txtSchoolNameKanji.Name = "txtSchoolNameKanji"
        Me.txtSchoolNameKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolNameKanji.Size = New System.Drawing.Size(200, 19)
        Me.txtSchoolNameKanji.TabIndex = 14
        '
        'lblSchoolNameKana
        '
        Me.lblSchoolNameKana.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolNameKana.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolNameKana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolNameKana.Location = New System.Drawing.Point(15, 22)
        Me.lblSchoolNameKana.Name = "lblSchoolNameKana"
        Me.lblSchoolNameKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolNameKana.Size = New System.Drawing.Size(33, 17)
        Me.lblSchoolNameKana.TabIndex = 15
        Me.lblSchoolNameKana.Text = "ｶﾅ"
        '
        'lblSchoolNameKanji
        '
        Me.lblSchoolNameKanji.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolNameKanji.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolNameKanji.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolNameKanji.Location = New System.Drawing.Point(7, 46)
        Me.lblSchoolNameKanji.Name = "lblSchoolNameKanji"
        Me.lblSchoolNameKanji.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolNameKanji.Size = New System.Drawing.Size(33, 17)
        Me.lblSchoolNameKanji.TabIndex = 13
        Me.lblSchoolNameKanji.Text = "漢字"
        '
        'fraSchoolNo
        '
        Me.fraSchoolNo.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolNo.Controls.Add(Me.txtSchoolNo)
        Me.fraSchoolNo.Controls.Add(Me.txtSchoolType)
        Me.fraSchoolNo.Controls.Add(Me.txtKenCode)
        Me.fraSchoolNo.Controls.Add(Me.lblSchoolNo)
        Me.fraSchoolNo.Controls.Add(Me.lblSep2)
        Me.fraSchoolNo.Controls.Add(Me.lblSchoolType)
        Me.fraSchoolNo.Controls.Add(Me.lblSep1)
        Me.fraSchoolNo.Controls.Add(Me.lblKenCode)
        Me.fraSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolNo.Location = New System.Drawing.Point(71, 57)
        Me.fraSchoolNo.Name = "fraSchoolNo"
        Me.fraSchoolNo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolNo.Size = New System.Drawing.Size(129, 62)
        Me.fraSchoolNo.TabIndex = 1
        Me.fraSchoolNo.TabStop = False
        Me.fraSchoolNo.Text = "学校記号番号"
        '
        'txtSchoolNo
        '
        Me.txtSchoolNo.AcceptsReturn = True
        Me.txtSchoolNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolNo.Location = New System.Drawing.Point(78, 33)
        Me.txtSchoolNo.MaxLength = 0
        Me.txtSchoolNo.Name = "txtSchoolNo"
        Me.txtSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolNo.Size = New System.Drawing.Size(34, 19)
        Me.txtSchoolNo.TabIndex = 11
        '
        'txtSchoolType
        '
        Me.txtSchoolType.AcceptsReturn = True
        Me.txtSchoolType.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchoolType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchoolType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchoolType.Location = New System.Drawing.Point(45, 33)
        Me.txtSchoolType.MaxLength = 0
        Me.txtSchoolType.Name = "txtSchoolType"
        Me.txtSchoolType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchoolType.Size = New System.Drawing.Size(14, 19)
        Me.txtSchoolType.TabIndex = 8
        '
        'txtKenCode
        '
        Me.txtKenCode.AcceptsReturn = True
        Me.txtKenCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtKenCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKenCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKenCode.Location = New System.Drawing.Point(7, 33)
        Me.txtKenCode.MaxLength = 0
        Me.txtKenCode.Name = "txtKenCode"
        Me.txtKenCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKenCode.Size = New System.Drawing.Size(20, 19)
        Me.txtKenCode.TabIndex = 5
        '
        'lblSchoolNo
        '
        Me.lblSchoolNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolNo.Location = New System.Drawing.Point(70, 18)
        Me.lblSchoolNo.Name = "lblSchoolNo"
        Me.lblSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolNo.Size = New System.Drawing.Size(54, 17)
        Me.lblSchoolNo.TabIndex = 2
        Me.lblSchoolNo.Text = "学校番号"
        '
        'lblSep2
        '
        Me.lblSep2.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep2.Location = New System.Drawing.Point(63, 37)
        Me.lblSep2.Name = "lblSep2"
        Me.lblSep2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep2.Size = New System.Drawing.Size(10, 17)
        Me.lblSep2.TabIndex = 9
        Me.lblSep2.Text = "－"
        '
        'lblSchoolType
        '
        Me.lblSchoolType.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolType.Location = New System.Drawing.Point(40, 18)
        Me.lblSchoolType.Name = "lblSchoolType"
        Me.lblSchoolType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolType.Size = New System.Drawing.Size(29, 17)
        Me.lblSchoolType.TabIndex = 1
        Me.lblSchoolType.Text = "学種"
        '
        'lblSep1
        '
        Me.lblSep1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep1.Location = New System.Drawing.Point(30, 37)
        Me.lblSep1.Name = "lblSep1"
        Me.lblSep1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep1.Size = New System.Drawing.Size(10, 17)
        Me.lblSep1.TabIndex = 6
        Me.lblSep1.Text = "－"
        '
        'lblKenCode
        '
        Me.lblKenCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblKenCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKenCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenCode.Location = New System.Drawing.Point(10, 18)
        Me.lblKenCode.Name = "lblKenCode"
        Me.lblKenCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKenCode.Size = New System.Drawing.Size(14, 17)
        Me.lblKenCode.TabIndex = 0
        Me.lblKenCode.Text = "県"
        '
        'fraSchoolSigh
        '
        Me.fraSchoolSigh.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchoolSigh.Controls.Add(Me.chkSchoolSign)
        Me.fraSchoolSigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSchoolSigh.Location = New System.Drawing.Point(8, 57)
        Me.fraSchoolSigh.Name = "fraSchoolSigh"
        Me.fraSchoolSigh.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSchoolSigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSchoolSigh.Size = New System.Drawing.Size(58, 47)
        Me.fraSchoolSigh.TabIndex = 0
        Me.fraSchoolSigh.TabStop = False
        Me.fraSchoolSigh.Text = "代表校"
        '
        'chkSchoolSign
        '
        Me.chkSchoolSign.BackColor = System.Drawing.SystemColors.Control
        Me.chkSchoolSign.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSchoolSign.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSchoolSign.Location = New System.Drawing.Point(22, 21)
        Me.chkSchoolSign.Name = "chkSchoolSign"
        Me.chkSchoolSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSchoolSign.Size = New System.Drawing.Size(14, 14)
        Me.chkSchoolSign.TabIndex = 2
        Me.chkSchoolSign.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(344, 379)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 29)
        Me.cmdClose.TabIndex = 37
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdRegist
        '
        Me.cmdRegist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegist.Location = New System.Drawing.Point(242, 379)
        Me.cmdRegist.Name = "cmdRegist"
        Me.cmdRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRegist.Size = New System.Drawing.Size(82, 29)
        Me.cmdRegist.TabIndex = 36
        Me.cmdRegist.Text = "登録(&R)"
        Me.cmdRegist.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(168, 33)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(333, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "学校情報登録"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSchoolRegist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(668, 417)
        Me.Controls.Add(Me.fraSchoolTel)
        Me.Controls.Add(Me.fraAddress)
        Me.Controls.Add(Me.fraSchoolPost)
        Me.Controls.Add(Me.fraSchoolDaihyou)
        Me.Controls.Add(Me.fraSchoolName)
        Me.Controls.Add(Me.fraSchoolNo)
        Me.Controls.Add(Me.fraSchoolSigh)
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
        Me.Name = "frmSchoolRegist"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "学校情報登録"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraSchoolTel.ResumeLayout(False)
        Me.fraSchoolTel.PerformLayout()
        Me.fraAddress.ResumeLayout(False)
        Me.fraAddress.PerformLayout()
        Me.fraSchoolPost.ResumeLayout(False)
        Me.fraSchoolPost.PerformLayout()
        Me.fraSchoolDaihyou.ResumeLayout(False)
        Me.fraSchoolDaihyou.PerformLayout()
        Me.fraSchoolName.ResumeLayout(False)
        Me.fraSchoolName.PerformLayout()
        Me.fraSchoolNo.ResumeLayout(False)
        Me.fraSchoolNo.PerformLayout()
        Me.fraSchoolSigh.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Public WithEvents txtSchoolTel As System.Windows.Forms.TextBox
    Public WithEvents fraSchoolTel As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolAddress1 As System.Windows.Forms.TextBox
    Public WithEvents txtSchoolAddress2 As System.Windows.Forms.TextBox
    Public WithEvents txtSchoolAddress3 As System.Windows.Forms.TextBox
    Public WithEvents lblAddressKanji As System.Windows.Forms.Label
    Public WithEvents lblAddress1 As System.Windows.Forms.Label
    Public WithEvents lblAddress2 As System.Windows.Forms.Label
    Public WithEvents lblAddress3 As System.Windows.Forms.Label
    Public WithEvents fraAddress As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolPost1 As System.Windows.Forms.TextBox
    Public WithEvents txtSchoolPost2 As System.Windows.Forms.TextBox
    Public WithEvents lblBar As System.Windows.Forms.Label
    Public WithEvents fraSchoolPost As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolDaihyouKana As System.Windows.Forms.TextBox
    Public WithEvents txtSchoolDaihyouKanji As System.Windows.Forms.TextBox
    Public WithEvents lblSchoolDaihyouKana As System.Windows.Forms.Label
    Public WithEvents lblSchoolDaihyouKanji As System.Windows.Forms.Label
    Public WithEvents fraSchoolDaihyou As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolNameKana As System.Windows.Forms.TextBox
    Public WithEvents txtSchoolNameKanji As System.Windows.Forms.TextBox
    Public WithEvents lblSchoolNameKana As System.Windows.Forms.Label
    Public WithEvents lblSchoolNameKanji As System.Windows.Forms.Label
    Public WithEvents fraSchoolName As System.Windows.Forms.GroupBox
    Public WithEvents txtSchoolNo As System.Windows.Forms.TextBox
    Public WithEvents txtSchoolType As System.Windows.Forms.TextBox
    Public WithEvents txtKenCode As System.Windows.Forms.TextBox
    Public WithEvents lblSchoolNo As System.Windows.Forms.Label
    Public WithEvents lblSep2 As System.Windows.Forms.Label
    Public WithEvents lblSchoolType As System.Windows.Forms.Label
    Public WithEvents lblSep1 As System.Windows.Forms.Label
    Public WithEvents lblKenCode As System.Windows.Forms.Label
    Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
    Public WithEvents chkSchoolSign As System.Windows.Forms.CheckBox
    Public WithEvents fraSchoolSigh As System.Windows.Forms.GroupBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdRegist As System.Windows.Forms.Button
    Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
    Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
    Public dlgCommonFont As System.Windows.Forms.FontDialog
    Public dlgCommonColor As System.Windows.Forms.ColorDialog
    Public dlgCommonPrint As System.Windows.Forms.PrintDialog
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
End Class
