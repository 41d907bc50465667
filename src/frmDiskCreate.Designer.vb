<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiskCreate
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents txtCreateD As System.Windows.Forms.TextBox
    Public WithEvents txtCreateM As System.Windows.Forms.TextBox
    Public WithEvents txtCreateY As System.Windows.Forms.TextBox
    Public WithEvents cboCreateG As System.Windows.Forms.ComboBox
    Public WithEvents lblCreateD As System.Windows.Forms.Label
    Public WithEvents lblCreateM As System.Windows.Forms.Label
    Public WithEvents lblCreateY As System.Windows.Forms.Label
    Public WithEvents fraCreateYear As System.Windows.Forms.GroupBox
    Public WithEvents lblIdoType3 As System.Windows.Forms.Label
    Public WithEvents lblIdoType2 As System.Windows.Forms.Label
    Public WithEvents lblLabelImage1 As System.Windows.Forms.Label
    Public WithEvents lblSep1 As System.Windows.Forms.Label
    Public WithEvents lblLabelImage2 As System.Windows.Forms.Label
    Public WithEvents lblSep2 As System.Windows.Forms.Label
    Public WithEvents lblSep3 As System.Windows.Forms.Label
    Public WithEvents lblLabelImage5 As System.Windows.Forms.Label
    Public WithEvents lblSep4 As System.Windows.Forms.Label
    Public WithEvents lblLabelImage6 As System.Windows.Forms.Label
    Public WithEvents lblSep5 As System.Windows.Forms.Label
    Public WithEvents lblSchoolName As System.Windows.Forms.Label
    Public WithEvents lblSchoolNo As System.Windows.Forms.Label
    Public WithEvents lblLabelImage3 As System.Windows.Forms.Label
    Public WithEvents lblSchoolCount As System.Windows.Forms.Label
    Public WithEvents lblLabelImage4 As System.Windows.Forms.Label
    Public WithEvents lblIdoType1 As System.Windows.Forms.Label
    Public WithEvents lblCount As System.Windows.Forms.Label
    Public WithEvents lblLabelImage7 As System.Windows.Forms.Label
    Public WithEvents fraLabelImage As System.Windows.Forms.GroupBox
    Public WithEvents cboSelectDisk As System.Windows.Forms.ComboBox
    Public WithEvents fraCreateType As System.Windows.Forms.GroupBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdCreate As System.Windows.Forms.Button
    Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
    Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
    Public dlgCommonFont As System.Windows.Forms.FontDialog
    Public dlgCommonColor As System.Windows.Forms.ColorDialog
    Public dlgCommonPrint As System.Windows.Forms.PrintDialog
    Public WithEvents lblTitle As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナで変更できます。  
    'コード エディタを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiskCreate))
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
        Me.fraCreateYear = New System.Windows.Forms.GroupBox()
        Me.txtCreateD = New System.Windows.Forms.TextBox()
        Me.txtCreateM = New System.Windows.Forms.TextBox()
        Me.txtCreateY = New System.Windows.Forms.TextBox()
        Me.cboCreateG = New System.Windows.Forms.ComboBox()
        Me.lblCreateD = New System.Windows.Forms.Label()
        Me.lblCreateM = New System.Windows.Forms.Label()
        Me.lblCreateY = New System.Windows.Forms.Label()
        Me.fraLabelImage = New System.Windows.Forms.GroupBox()
        Me.lblIdoType3 = New System.Windows.Forms.Label()
        Me.lblIdoType2 = New System.Windows.Forms.Label()
        Me.lblLabelImage1 = New System.Windows.Forms.Label()
        Me.lblSep1 = New System.Windows.Forms.Label()
        Me.lblLabelImage2 = New System.Windows.Forms.Label()
        Me.lblSep2 = New System.Windows.Forms.Label()
        Me.lblSep3 = New System.Windows.Forms.Label()
        Me.lblLabelImage5 = New System.Windows.Forms.Label()
        Me.lblSep4 = New System.Windows.Forms.Label()
        Me.lblLabelImage6 = New System.Windows.Forms.Label()
        Me.lblSep5 = New System.Windows.Forms.Label()
        Me.lblSchoolName = New System.Windows.Forms.Label()
        Me.lblSchoolNo = New System.Windows.Forms.Label()
        Me.lblLabelImage3 = New System.Windows.Forms.Label()
        Me.lblSchoolCount = New System.Windows.Forms.Label()
        Me.lblLabelImage4 = New System.Windows.Forms.Label()
        Me.lblIdoType1 = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblLabelImage7 = New System.Windows.Forms.Label()
        Me.fraCreateType = New System.Windows.Forms.GroupBox()
        Me.cboSelectDisk = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCreate = New System.Windows.Forms.Button()
        Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgCommonFont = New System.Windows.Forms.FontDialog()
        Me.dlgCommonColor = New System.Windows.Forms.ColorDialog()
        Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MainMenu1.SuspendLayout()
        Me.fraCreateYear.SuspendLayout()
        Me.fraLabelImage.SuspendLayout()
        Me.fraCreateType.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.linMnubar2, Me.linMnubar1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(450, 327)
        Me.ShapeContainer1.TabIndex = 24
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
        Me.MainMenu1.Size = New System.Drawing.Size(450, 26)
        Me.MainMenu1.TabIndex = 25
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
        'fraCreateYear
        '
        Me.fraCreateYear.BackColor = System.Drawing.SystemColors.Control
        Me.fraCreateYear.Controls.Add(Me.txtCreateD)
        Me.fraCreateYear.Controls.Add(Me.txtCreateM)
        Me.fraCreateYear.Controls.Add(Me.txtCreateY)
        Me.fraCreateYear.Controls.Add(Me.cboCreateG)
        Me.fraCreateYear.Controls.Add(Me.lblCreateD)
        Me.fraCreateYear.Controls.Add(Me.lblCreateM)
        Me.fraCreateYear.Controls.Add(Me.lblCreateY)
        Me.fraCreateYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCreateYear.Location = New System.Drawing.Point(9, 57)
        Me.fraCreateYear.Name = "fraCreateYear"
        Me.fraCreateYear.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCreateYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCreateYear.Size = New System.Drawing.Size(182, 47)
        Me.fraCreateYear.TabIndex = 23
        Me.fraCreateYear.TabStop = False
        Me.fraCreateYear.Text = "作成年月日"
        '
        'txtCreateD
        '
        Me.txtCreateD.AcceptsReturn = True
        Me.txtCreateD.BackColor = System.Drawing.SystemColors.Window
        Me.txtCreateD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCreateD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCreateD.Location = New System.Drawing.Point(139, 18)
        Me.txtCreateD.MaxLength = 0
        Me.txtCreateD.Name = "txtCreateD"
        Me.txtCreateD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCreateD.Size = New System.Drawing.Size(20, 19)
        Me.txtCreateD.TabIndex = 27
        Me.txtCreateD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCreateM
        '
        Me.txtCreateM.AcceptsReturn = True
        Me.txtCreateM.BackColor = System.Drawing.SystemColors.Window
        Me.txtCreateM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCreateM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCreateM.Location = New System.Drawing.Point(100, 18)
        Me.txtCreateM.MaxLength = 0
        Me.txtCreateM.Name = "txtCreateM"
        Me.txtCreateM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCreateM.Size = New System.Drawing.Size(20, 19)
        Me.txtCreateM.TabIndex = 26
        Me.txtCreateM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCreateY
        '
        Me.txtCreateY.AcceptsReturn = True
        Me.txtCreateY.BackColor = System.Drawing.SystemColors.Window
        Me.txtCreateY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCreateY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCreateY.Location = New System.Drawing.Point(60, 18)
        Me.txtCreateY.MaxLength = 0
        Me.txtCreateY.Name = "txtCreateY"
        Me.txtCreateY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCreateY.Size = New System.Drawing.Size(20, 19)
        Me.txtCreateY.TabIndex = 25
        Me.txtCreateY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboCreateG
        '
        Me.cboCreateG.BackColor = System.Drawing.SystemColors.Window
        Me.cboCreateG.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCreateG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCreateG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCreateG.Location = New System.Drawing.Point(7, 18)
        Me.cboCreateG.Name = "cboCreateG"
        Me.cboCreateG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCreateG.Size = New System.Drawing.Size(49, 20)
        Me.cboCreateG.TabIndex = 24
        '
        'lblCreateD
        '
        Me.lblCreateD.BackColor = System.Drawing.SystemColors.Control
        Me.lblCreateD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreateD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreateD.Location = New System.Drawing.Point(162, 24)
        Me.lblCreateD.Name = "lblCreateD"
        Me.lblCreateD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreateD.Size = New System.Drawing.Size(12, 17)
        Me.lblCreateD.TabIndex = 30
        Me.lblCreateD.Text = "日"
        '
        'lblCreateM
        '
        Me.lblCreateM.BackColor = System.Drawing.SystemColors.Control
        Me.lblCreateM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreateM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreateM.Location = New System.Drawing.Point(120, 24)
        Me.lblCreateM.Name = "lblCreateM"
        Me.lblCreateM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreateM.Size = New System.Drawing.Size(12, 17)
        Me.lblCreateM.TabIndex = 29
        Me.lblCreateM.Text = "月"
        '
        'lblCreateY
        '
        Me.lblCreateY.BackColor = System.Drawing.SystemColors.Control
        Me.lblCreateY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreateY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreateY.Location = New System.Drawing.Point(81, 24)
        Me.lblCreateY.Name = "lblCreateY"
        Me.lblCreateY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreateY.Size = New System.Drawing.Size(12, 17)
        Me.lblCreateY.TabIndex = 28
        Me.lblCreateY.Text = "年"
        '
        'fraLabelImage
        '
        Me.fraLabelImage.BackColor = System.Drawing.SystemColors.Control
        Me.fraLabelImage.Controls.Add(Me.lblIdoType3)
        Me.fraLabelImage.Controls.Add(Me.lblIdoType2)
        Me.fraLabelImage.Controls.Add(Me.lblLabelImage1)
        Me.fraLabelImage.Controls.Add(Me.lblSep1)
        Me.fraLabelImage.Controls.Add(Me.lblLabelImage2)
        Me.fraLabelImage.Controls.Add(Me.lblSep2)
        Me.fraLabelImage.Controls.Add(Me.lblSep3)
        Me.fraLabelImage.Controls.Add(Me.lblLabelImage5)
        Me.fraLabelImage.Controls.Add(Me.lblSep4)
        Me.fraLabelImage.Controls.Add(Me.lblLabelImage6)
        Me.fraLabelImage.Controls.Add(Me.lblSep5)
        Me.fraLabelImage.Controls.Add(Me.lblSchoolName)
        Me.fraLabelImage.Controls.Add(Me.lblSchoolNo)
        Me.fraLabelImage.Controls.Add(Me.lblLabelImage3)
        Me.fraLabelImage.Controls.Add(Me.lblSchoolCount)
        Me.fraLabelImage.Controls.Add(Me.lblLabelImage4)
        Me.fraLabelImage.Controls.Add(Me.lblIdoType1)
        Me.fraLabelImage.Controls.Add(Me.lblCount)
        Me.fraLabelImage.Controls.Add(Me.lblLabelImage7)
        Me.fraLabelImage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLabelImage.Location = New System.Drawing.Point(220, 57)
        Me.fraLabelImage.Name = "fraLabelImage"
        Me.fraLabelImage.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLabelImage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLabelImage.Size = New System.Drawing.Size(221, 223)
        Me.fraLabelImage.TabIndex = 5
        Me.fraLabelImage.TabStop = False
        Me.fraLabelImage.Text = "ラベル記入事項"
        '
        'lblIdoType3
        '
        Me.lblIdoType3.BackColor = System.Drawing.SystemColors.Control
        Me.lblIdoType3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIdoType3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIdoType3.Location = New System.Drawing.Point(39, 166)
        Me.lblIdoType3.Name = "lblIdoType3"
        Me.lblIdoType3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIdoType3.Size = New System.Drawing.Size(179, 17)
        Me.lblIdoType3.TabIndex = 32
        Me.lblIdoType3.Text = "　賞与等支給報告データ」"
        '
        'lblIdoType2
        '
        Me.lblIdoType2.BackColor = System.Drawing.SystemColors.Control
        Me.lblIdoType2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIdoType2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIdoType2.Location = New System.Drawing.Point(39, 150)
        Me.lblIdoType2.Name = "lblIdoType2"
        Me.lblIdoType2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIdoType2.Size = New System.Drawing.Size(179, 16)
        Me.lblIdoType2.TabIndex = 31
        Me.lblIdoType2.Text = "　平成15年01月支給分"
        '
        'lblLabelImage1
        '
        Me.lblLabelImage1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabelImage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelImage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelImage1.Location = New System.Drawing.Point(7, 22)
        Me.lblLabelImage1.Name = "lblLabelImage1"
        Me.lblLabelImage1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelImage1.Size = New System.Drawing.Size(66, 17)
        Me.lblLabelImage1.TabIndex = 22
        Me.lblLabelImage1.Text = "学校法人名"
        '
        'lblSep1
        '
        Me.lblSep1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep1.Location = New System.Drawing.Point(27, 39)
        Me.lblSep1.Name = "lblSep1"
        Me.lblSep1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep1.Size = New System.Drawing.Size(10, 17)
        Me.lblSep1.TabIndex = 21
        Me.lblSep1.Text = "："
        '
        'lblLabelImage2
        '
        Me.lblLabelImage2.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabelImage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelImage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelImage2.Location = New System.Drawing.Point(7, 66)
        Me.lblLabelImage2.Name = "lblLabelImage2"
        Me.lblLabelImage2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelImage2.Size = New System.Drawing.Size(168, 17)
        Me.lblLabelImage2.TabIndex = 20
        Me.lblLabelImage2.Text = "学校記号番号（代表校のみ）"
        '
        'lblSep2
        '
        Me.lblSep2.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep2.Location = New System.Drawing.Point(27, 83)
        Me.lblSep2.Name = "lblSep2"
        Me.lblSep2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep2.Size = New System.Drawing.Size(10, 17)
        Me.lblSep2.TabIndex = 19
        Me.lblSep2.Text = "："
        '
        'lblSep3
        '
        Me.lblSep3.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep3.Location = New System.Drawing.Point(27, 100)
        Me.lblSep3.Name = "lblSep3"
        Me.lblSep3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep3.Size = New System.Drawing.Size(10, 17)
        Me.lblSep3.TabIndex = 18
        Me.lblSep3.Text = "："
        '
        'lblLabelImage5
        '
        Me.lblLabelImage5.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabelImage5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelImage5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelImage5.Location = New System.Drawing.Point(7, 117)
        Me.lblLabelImage5.Name = "lblLabelImage5"
        Me.lblLabelImage5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelImage5.Size = New System.Drawing.Size(54, 17)
        Me.lblLabelImage5.TabIndex = 17
        Me.lblLabelImage5.Text = "届出内容"
        '
        'lblSep4
        '
        Me.lblSep4.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep4.Location = New System.Drawing.Point(27, 134)
        Me.lblSep4.Name = "lblSep4"
        Me.lblSep4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep4.Size = New System.Drawing.Size(10, 17)
        Me.lblSep4.TabIndex = 16
        Me.lblSep4.Text = "："
        '
        'lblLabelImage6
        '
        Me.lblLabelImage6.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabelImage6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelImage6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelImage6.Location = New System.Drawing.Point(7, 183)
        Me.lblLabelImage6.Name = "lblLabelImage6"
        Me.lblLabelImage6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelImage6.Size = New System.Drawing.Size(79, 17)
        Me.lblLabelImage6.TabIndex = 15
        Me.lblLabelImage6.Text = "レコード件数"
        '
        'lblSep5
        '
        Me.lblSep5.BackColor = System.Drawing.SystemColors.Control
        Me.lblSep5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSep5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSep5.Location = New System.Drawing.Point(27, 201)
        Me.lblSep5.Name = "lblSep5"
        Me.lblSep5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSep5.Size = New System.Drawing.Size(10, 17)
        Me.lblSep5.TabIndex = 14
        Me.lblSep5.Text = "："
        '
        'lblSchoolName
        '
        Me.lblSchoolName.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolName.Location = New System.Drawing.Point(40, 39)
        Me.lblSchoolName.Name = "lblSchoolName"
        Me.lblSchoolName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolName.Size = New System.Drawing.Size(135, 27)
        Me.lblSchoolName.TabIndex = 13
        '
        'lblSchoolNo
        '
        Me.lblSchoolNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolNo.Location = New System.Drawing.Point(40, 83)
        Me.lblSchoolNo.Name = "lblSchoolNo"
        Me.lblSchoolNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolNo.Size = New System.Drawing.Size(67, 17)
        Me.lblSchoolNo.TabIndex = 12
        '
        'lblLabelImage3
        '
        Me.lblLabelImage3.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabelImage3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelImage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelImage3.Location = New System.Drawing.Point(40, 100)
        Me.lblLabelImage3.Name = "lblLabelImage3"
        Me.lblLabelImage3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelImage3.Size = New System.Drawing.Size(17, 17)
        Me.lblLabelImage3.TabIndex = 11
        Me.lblLabelImage3.Text = "外"
        '
        'lblSchoolCount
        '
        Me.lblSchoolCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblSchoolCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSchoolCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSchoolCount.Location = New System.Drawing.Point(57, 100)
        Me.lblSchoolCount.Name = "lblSchoolCount"
        Me.lblSchoolCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSchoolCount.Size = New System.Drawing.Size(34, 17)
        Me.lblSchoolCount.TabIndex = 10
        Me.lblSchoolCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLabelImage4
        '
        Me.lblLabelImage4.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabelImage4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelImage4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelImage4.Location = New System.Drawing.Point(97, 100)
        Me.lblLabelImage4.Name = "lblLabelImage4"
        Me.lblLabelImage4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelImage4.Size = New System.Drawing.Size(14, 17)
        Me.lblLabelImage4.TabIndex = 9
        Me.lblLabelImage4.Text = "校"
        '
        'lblIdoType1
        '
        Me.lblIdoType1.BackColor = System.Drawing.SystemColors.Control
        Me.lblIdoType1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIdoType1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIdoType1.Location = New System.Drawing.Point(39, 134)
        Me.lblIdoType1.Name = "lblIdoType1"
        Me.lblIdoType1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIdoType1.Size = New System.Drawing.Size(180, 17)
        Me.lblIdoType1.TabIndex = 8
        Me.lblIdoType1.Text = "「平成15年01月、平成16年02月"
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCount.Location = New System.Drawing.Point(57, 201)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCount.Size = New System.Drawing.Size(38, 17)
        Me.lblCount.TabIndex = 7
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLabelImage7
        '
        Me.lblLabelImage7.BackColor = System.Drawing.SystemColors.Control
        Me.lblLabelImage7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelImage7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelImage7.Location = New System.Drawing.Point(97, 201)
        Me.lblLabelImage7.Name = "lblLabelImage7"
        Me.lblLabelImage7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelImage7.Size = New System.Drawing.Size(13, 17)
        Me.lblLabelImage7.TabIndex = 6
        Me.lblLabelImage7.Text = "件"
        '
        'fraCreateType
        '
        Me.fraCreateType.BackColor = System.Drawing.SystemColors.Control
        Me.fraCreateType.Controls.Add(Me.cboSelectDisk)
        Me.fraCreateType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCreateType.Location = New System.Drawing.Point(9, 110)
        Me.fraCreateType.Name = "fraCreateType"
        Me.fraCreateType.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCreateType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCreateType.Size = New System.Drawing.Size(205, 47)
        Me.fraCreateType.TabIndex = 0
        Me.fraCreateType.TabStop = False
        Me.fraCreateType.Text = "媒体種類"
        Me.fraCreateType.Visible = False
        '
        'cboSelectDisk
        '
        Me.cboSelectDisk.BackColor = System.Drawing.SystemColors.Window
        Me.cboSelectDisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSelectDisk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectDisk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSelectDisk.Location = New System.Drawing.Point(7, 18)
        Me.cboSelectDisk.Name = "cboSelectDisk"
        Me.cboSelectDisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSelectDisk.Size = New System.Drawing.Size(191, 20)
        Me.cboSelectDisk.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(235, 289)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 29)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdCreate
        '
        Me.cmdCreate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCreate.Location = New System.Drawing.Point(133, 289)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreate.Size = New System.Drawing.Size(82, 29)
        Me.cmdCreate.TabIndex = 1
        Me.cmdCreate.Text = "作成(&M)"
        Me.cmdCreate.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(59, 33)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(333, 20)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "媒体作成"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmDiskCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(450, 327)
        Me.Controls.Add(Me.fraCreateYear)
        Me.Controls.Add(Me.fraLabelImage)
        Me.Controls.Add(Me.fraCreateType)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCreate)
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
        Me.Name = "frmDiskCreate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "媒体作成"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraCreateYear.ResumeLayout(False)
        Me.fraCreateYear.PerformLayout()
        Me.fraLabelImage.ResumeLayout(False)
        Me.fraCreateType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
#End Region
End Class
