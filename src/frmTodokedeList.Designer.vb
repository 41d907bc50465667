<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTodokedeList
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        '	この呼び出しは Windows フォーム デザイナーで必要です。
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
    Public WithEvents txtTaisyouYearM As System.Windows.Forms.TextBox
    Public dlgCommonOpen As System.Windows.Forms.OpenFileDialog
    Public dlgCommonSave As System.Windows.Forms.SaveFileDialog
    Public dlgCommonFont As System.Windows.Forms.FontDialog
    Public dlgCommonColor As System.Windows.Forms.ColorDialog
    Public dlgCommonPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents msgMemberList As System.Windows.Forms.DataGridView
#End Region
    Private m_tabOrder As New Collection

    ' コントロールアレイの設定（default メソッドにあたる）
    Dim m_screen() As IxneVo.modPublic.itemObjectType

    Dim m_screenList As Object

    ' データセット
    Private m_reportListData As Collection

    Private m_tmpSyutokuList As clsSyutokuArrayList
    Private m_tmpHousyuList As clsHousyuArrayList

    Private m_tmpKisoList As clsKisoArrayList
    Private m_tmpSyoyoList As clsSyoyoArrayList

    ' ツールチップを表示して良いかの判定フラグ
    Dim f_ToolTip As Boolean = False
End Class
