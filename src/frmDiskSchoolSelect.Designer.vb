<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiskSchoolSelect
#Region "Windows フォーム デザイナで生成されたコード "

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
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
	Public WithEvents _cmdMove_3 As System.Windows.Forms.Button
	Public WithEvents _cmdMove_2 As System.Windows.Forms.Button
	Public WithEvents _cmdMove_1 As System.Windows.Forms.Button
	Public WithEvents _cmdMove_0 As System.Windows.Forms.Button
	Public WithEvents lstTodokedeSchool As System.Windows.Forms.ListBox
	Public WithEvents lstRegistSchool As System.Windows.Forms.ListBox
	Public WithEvents cmdSelect As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonFont As System.Windows.Forms.FontDialog
	Public dlgCommonColor As System.Windows.Forms.ColorDialog
	Public dlgCommonPrint As System.Windows.Forms.PrintDialog
	Public WithEvents lblTodokedeSchool As System.Windows.Forms.Label
	Public WithEvents lblRegistSchool As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiskSchoolSelect))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lstTodokedeSchool = New System.Windows.Forms.ListBox()
		Me.lstRegistSchool = New System.Windows.Forms.ListBox()
		Me._cmdMove_3 = New System.Windows.Forms.Button()
		Me._cmdMove_2 = New System.Windows.Forms.Button()
		Me._cmdMove_1 = New System.Windows.Forms.Button()
		Me._cmdMove_0 = New System.Windows.Forms.Button()
		Me.cmdSelect = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog()
		Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog()
		Me.dlgCommonFont = New System.Windows.Forms.FontDialog()
		Me.dlgCommonColor = New System.Windows.Forms.ColorDialog()
		Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog()
		Me.lblTodokedeSchool = New System.Windows.Forms.Label()
		Me.lblRegistSchool = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'lstTodokedeSchool
		'
		Me.lstTodokedeSchool.BackColor = System.Drawing.SystemColors.Window
		Me.lstTodokedeSchool.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstTodokedeSchool.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstTodokedeSchool.ItemHeight = 12
		Me.lstTodokedeSchool.Location = New System.Drawing.Point(168, 31)
		Me.lstTodokedeSchool.Name = "lstTodokedeSchool"
		Me.lstTodokedeSchool.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstTodokedeSchool.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.lstTodokedeSchool.Size = New System.Drawing.Size(120, 172)
		Me.lstTodokedeSchool.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.lstTodokedeSchool, "届出を行いたい学校の学校記号番号。")
		'
		'lstRegistSchool
		'
		Me.lstRegistSchool.BackColor = System.Drawing.SystemColors.Window
		Me.lstRegistSchool.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstRegistSchool.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstRegistSchool.ItemHeight = 12
		Me.lstRegistSchool.Location = New System.Drawing.Point(9, 31)
		Me.lstRegistSchool.Name = "lstRegistSchool"
		Me.lstRegistSchool.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstRegistSchool.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.lstRegistSchool.Size = New System.Drawing.Size(120, 172)
		Me.lstRegistSchool.TabIndex = 6
		Me.ToolTip1.SetToolTip(Me.lstRegistSchool, "登録されている学校の学校記号番号。")
		'
		'_cmdMove_3
		'
		Me._cmdMove_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMove_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMove_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._cmdMove_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMove_3.Location = New System.Drawing.Point(136, 168)
		Me._cmdMove_3.Name = "_cmdMove_3"
		Me._cmdMove_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMove_3.Size = New System.Drawing.Size(25, 25)
		Me._cmdMove_3.TabIndex = 3
		Me._cmdMove_3.Text = "<<"
		Me._cmdMove_3.UseVisualStyleBackColor = False
		'
		'_cmdMove_2
		'
		Me._cmdMove_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMove_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMove_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._cmdMove_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMove_2.Location = New System.Drawing.Point(136, 135)
		Me._cmdMove_2.Name = "_cmdMove_2"
		Me._cmdMove_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMove_2.Size = New System.Drawing.Size(25, 25)
		Me._cmdMove_2.TabIndex = 2
		Me._cmdMove_2.Text = "<"
		Me._cmdMove_2.UseVisualStyleBackColor = False
		'
		'_cmdMove_1
		'
		Me._cmdMove_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMove_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMove_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._cmdMove_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMove_1.Location = New System.Drawing.Point(136, 75)
		Me._cmdMove_1.Name = "_cmdMove_1"
		Me._cmdMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMove_1.Size = New System.Drawing.Size(25, 25)
		Me._cmdMove_1.TabIndex = 1
		Me._cmdMove_1.Text = ">"
		Me._cmdMove_1.UseVisualStyleBackColor = False
		'
		'_cmdMove_0
		'
		Me._cmdMove_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdMove_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMove_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._cmdMove_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMove_0.Location = New System.Drawing.Point(136, 42)
		Me._cmdMove_0.Name = "_cmdMove_0"
		Me._cmdMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMove_0.Size = New System.Drawing.Size(25, 25)
		Me._cmdMove_0.TabIndex = 0
		Me._cmdMove_0.Text = ">>"
		Me._cmdMove_0.UseVisualStyleBackColor = False
		'
		'cmdSelect
		'
		Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelect.Location = New System.Drawing.Point(64, 212)
		Me.cmdSelect.Name = "cmdSelect"
		Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSelect.Size = New System.Drawing.Size(82, 29)
		Me.cmdSelect.TabIndex = 4
		Me.cmdSelect.Text = "選択(&S)"
		Me.cmdSelect.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(159, 212)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(82, 29)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "ｷｬﾝｾﾙ(&C)"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'lblTodokedeSchool
		'
		Me.lblTodokedeSchool.BackColor = System.Drawing.SystemColors.Control
		Me.lblTodokedeSchool.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTodokedeSchool.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTodokedeSchool.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTodokedeSchool.Location = New System.Drawing.Point(168, 9)
		Me.lblTodokedeSchool.Name = "lblTodokedeSchool"
		Me.lblTodokedeSchool.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTodokedeSchool.Size = New System.Drawing.Size(120, 16)
		Me.lblTodokedeSchool.TabIndex = 9
		Me.lblTodokedeSchool.Text = "届出学校"
		Me.lblTodokedeSchool.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblRegistSchool
		'
		Me.lblRegistSchool.BackColor = System.Drawing.SystemColors.Control
		Me.lblRegistSchool.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRegistSchool.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblRegistSchool.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRegistSchool.Location = New System.Drawing.Point(9, 9)
		Me.lblRegistSchool.Name = "lblRegistSchool"
		Me.lblRegistSchool.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRegistSchool.Size = New System.Drawing.Size(120, 16)
		Me.lblRegistSchool.TabIndex = 8
		Me.lblRegistSchool.Text = "登録学校"
		Me.lblRegistSchool.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmDiskSchoolSelect
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(305, 250)
		Me.Controls.Add(Me._cmdMove_3)
		Me.Controls.Add(Me._cmdMove_2)
		Me.Controls.Add(Me._cmdMove_1)
		Me.Controls.Add(Me._cmdMove_0)
		Me.Controls.Add(Me.lstTodokedeSchool)
		Me.Controls.Add(Me.lstRegistSchool)
		Me.Controls.Add(Me.cmdSelect)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.lblTodokedeSchool)
		Me.Controls.Add(Me.lblRegistSchool)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDiskSchoolSelect"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "届出学校選択"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
