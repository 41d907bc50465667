Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	
	'Form は dispose するコンポーネントのリストをクリーンアップするために
	'dispose をオーバーライドします。
	'********************************************************************************
	'機能      : フォームをdispose
	'            コンポーネントのリストのクリーンアップに必要
	'パラメータ:
	'戻り値    :
	'機能説明  :
	'備考      :
	'********************************************************************************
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
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdDiskCheck As System.Windows.Forms.Button
	Public WithEvents cmdDiskCreate As System.Windows.Forms.Button
	Public WithEvents cmdTodokedeInput As System.Windows.Forms.Button
	Public WithEvents cmdMemberRegist As System.Windows.Forms.Button
	Public WithEvents cmdSchoolRegist As System.Windows.Forms.Button
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonFont As System.Windows.Forms.FontDialog
	Public dlgCommonColor As System.Windows.Forms.ColorDialog
	Public dlgCommonPrint As System.Windows.Forms.PrintDialog
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgCommonOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgCommonFont = New System.Windows.Forms.FontDialog()
        Me.dlgCommonColor = New System.Windows.Forms.ColorDialog()
        Me.dlgCommonPrint = New System.Windows.Forms.PrintDialog()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdDiskCheck = New System.Windows.Forms.Button()
        Me.cmdDiskCreate = New System.Windows.Forms.Button()
        Me.cmdTodokedeInput = New System.Windows.Forms.Button()
        Me.cmdMemberRegist = New System.Windows.Forms.Button()
        Me.cmdSchoolRegist = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(160, 176)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(120, 29)
        Me.cmdExit.TabIndex = 7
        Me.cmdExit.Text = "終了(&X)"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(296, 120)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(120, 29)
        Me.cmdHelp.TabIndex = 6
        Me.cmdHelp.Text = "ヘルプ(&H)"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdDiskCheck
        '
        Me.cmdDiskCheck.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDiskCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDiskCheck.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDiskCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDiskCheck.Location = New System.Drawing.Point(160, 120)
        Me.cmdDiskCheck.Name = "cmdDiskCheck"
        Me.cmdDiskCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDiskCheck.Size = New System.Drawing.Size(120, 29)
        Me.cmdDiskCheck.TabIndex = 5
        Me.cmdDiskCheck.Text = "媒体チェック(&C)"
        Me.cmdDiskCheck.UseVisualStyleBackColor = False
        '
        'cmdDiskCreate
        '
        Me.cmdDiskCreate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDiskCreate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDiskCreate.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDiskCreate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDiskCreate.Location = New System.Drawing.Point(24, 120)
        Me.cmdDiskCreate.Name = "cmdDiskCreate"
        Me.cmdDiskCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDiskCreate.Size = New System.Drawing.Size(120, 29)
        Me.cmdDiskCreate.TabIndex = 4
        Me.cmdDiskCreate.Text = "媒体作成(&B)"
        Me.cmdDiskCreate.UseVisualStyleBackColor = False
        '
        'cmdTodokedeInput
        '
        Me.cmdTodokedeInput.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodokedeInput.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTodokedeInput.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdTodokedeInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodokedeInput.Location = New System.Drawing.Point(296, 72)
        Me.cmdTodokedeInput.Name = "cmdTodokedeInput"
        Me.cmdTodokedeInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTodokedeInput.Size = New System.Drawing.Size(120, 29)
        Me.cmdTodokedeInput.TabIndex = 3
        Me.cmdTodokedeInput.Text = "届出内容入力(&T)"
        Me.cmdTodokedeInput.UseVisualStyleBackColor = False
        '
        'cmdMemberRegist
        '
        Me.cmdMemberRegist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMemberRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMemberRegist.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMemberRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMemberRegist.Location = New System.Drawing.Point(160, 72)
        Me.cmdMemberRegist.Name = "cmdMemberRegist"
        Me.cmdMemberRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMemberRegist.Size = New System.Drawing.Size(123, 28)
        Me.cmdMemberRegist.TabIndex = 2
        Me.cmdMemberRegist.Text = "加入者情報登録(&K)"
        Me.cmdMemberRegist.UseVisualStyleBackColor = False
        '
        'cmdSchoolRegist
        '
        Me.cmdSchoolRegist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSchoolRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSchoolRegist.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSchoolRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSchoolRegist.Location = New System.Drawing.Point(24, 72)
        Me.cmdSchoolRegist.Name = "cmdSchoolRegist"
        Me.cmdSchoolRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSchoolRegist.Size = New System.Drawing.Size(120, 29)
        Me.cmdSchoolRegist.TabIndex = 1
        Me.cmdSchoolRegist.Text = "学校情報登録(&G)"
        Me.cmdSchoolRegist.UseVisualStyleBackColor = False
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(304, 184)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(127, 25)
        Me.lblVersion.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(393, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "私学事業団用　異動届入力メニュー"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(441, 233)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdDiskCheck)
        Me.Controls.Add(Me.cmdDiskCreate)
        Me.Controls.Add(Me.cmdTodokedeInput)
        Me.Controls.Add(Me.cmdMemberRegist)
        Me.Controls.Add(Me.cmdSchoolRegist)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "電子媒体作成機能"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
