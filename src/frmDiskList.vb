' Windows Forms shell for frmDiskList: the constructor builds the controls through
' InitializeComponent, and Dispose frees the components container before the base form cleans up.
' Public fields expose the menus, lists, dialogs and grid, and private fields keep per-instance
' state such as collections and a tooltip flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmDiskList
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' InitializeComponent runs after the base constructor, so none of the control fields below
	''' should be used before it has been called.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call, so managed components are released
		' only then and never from the finalizer.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs on both paths, so the form's own handle is released even when
		' Disposing is False.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets Handles clauses bind to these items, and assigning a new object to the field
	''' moves those handlers to it.
	''' </summary>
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
	Public WithEvents cboTaisyouNendo As System.Windows.Forms.ComboBox
	Public WithEvents fraKiso As System.Windows.Forms.GroupBox
	Public WithEvents lstSikyuYM As System.Windows.Forms.ListBox
    Public WithEvents fraSyoyo As System.Windows.Forms.GroupBox
    Public WithEvents lblAllCount As System.Windows.Forms.Label
    ''' <summary>
    ''' These dialogs are not WithEvents, so their events can only be attached with AddHandler.
    ''' </summary>
    Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
    Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
    Public dlgCommonFont As System.Windows.Forms.FontDialog
    Public dlgCommonColor As System.Windows.Forms.ColorDialog
    Public dlgCommonPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents msgMemberList As System.Windows.Forms.DataGridView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
#End Region
	'フォームのコントロールのタブオーダーを変更する場合
	Private m_tabOrder As New Collection
	'画面の全要素(コントロール,メニューバーの設定)を定義。
	Private m_screen As IxneVo.modPublic.itemObjectType()
	''' <summary>
	''' Declared As Object under Option Strict Off, so member calls on it are resolved late, at run
	''' time.
	''' </summary>
	Private m_screenList As Object
	'画面に表示する学校の一覧
	Private m_schoolData As Collection = New Collection
	'対象の学校してから選択された数
	'２ケタあるこが少ないので，整数にする　　2005.10.11
	Private m_schoolNoCount As Short
	''' <summary>
	''' These private, non-WithEvents lists need AddHandler to handle their events.
	''' </summary>
	Private lstTaisyouNentuki1 As ListBox
	Private lstTaisyouNentuki2 As ListBox
	Private lstTaisyouNentuki3 As ListBox
	'ツールチップ表示中フラグ
	Private f_ToolTip As Boolean = False
End Class
