' Main menu form whose buttons open the other screens through Forward. On load and after returning
' from the school screen, InitProc sets the version label, runs the school-registration check,
' enables or disables buttons and rebuilds the stored tab order. Every handler that has an error
' trap treats any error as fatal: it reports through CallSysErrMsg and then ends the program with
' AppQuit. The help button keeps at most one live help process in the shared hProcess variable.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
	
	'異動入力用メニュー
	'MDIフォームでは無く通常のフォームとする
	
	'********************************************************************************
	'機能      : Windows フォームデザイナ サポートに必要
	'            コンストラクタであり、InitializeComponent() の呼び出しは
	'            Windows フォームデザイナにて必要
	'パラメータ:
	'戻り値    :
	'機能説明  :
	'備考      :
	'********************************************************************************
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' The base Form constructor must run before InitializeComponent so the designer-created
		' controls exist before the Load event reaches InitProc.
		MyBase.New()
		
		
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	
	'********************************************************************************
	'機能      : フォームのメンバー変数を定義
	'パラメータ:
	'戻り値    :
	'機能説明  :
	'備考      :
	'********************************************************************************
	Private m_tabOrder As New Collection
	
	'機能      : フォームロード時の処理
	'パラメータ:
	'戻り値    :
	'機能説明  :
	'備考      :
	'********************************************************************************
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' InitProc has no handler of its own, so an error anywhere in its steps lands here and the
        ' program quits instead of showing a half-initialised menu.
        On Error GoTo ErrorHandler
        InitProc()
        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
	
	'機能      : フォームアンロード時の処理
	'パラメータ: unloadmode  - アンロードの方法
	'            Cancel      - アンロードをキャンセルするかどうか　キャンセルはTRUE
	'戻り値    :
	'機能説明  :
	'備考      :
	'********************************************************************************
    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is copied at entry and only written back in the error path, so the close is never
        ' cancelled by this handler.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo ErrorHandler
        ' Only a close started by the user runs EndProc; closes for any other reason pass through
        ' without it.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then EndProc()
        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
        Call AppQuit(Me)
        eventArgs.Cancel = Cancel
    End Sub

    '********************************************************************************
    '機能      : 学校情報登録ボタンクリック
    'パラメータ:
    '戻り値    :
    '機能説明  : 学校情報登録画面へ
    '備考      :
    '********************************************************************************
    Private Sub cmdSchoolRegist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSchoolRegist.Click

        On Error GoTo ErrorHandler
        ' When Forward returns, InitProc runs again so the registration check, button states and
        ' tab order reflect anything changed on the school screen. The other menu buttons do not
        ' refresh afterwards.
        Call Forward(frmSchoolList, Me)
        Call InitProc()
        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdSchoolRegist_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    '********************************************************************************
    '機能      : 加入者情報登録ボタンクリック
    'パラメータ:
    '戻り値    :
    '機能説明  : 加入者情報登録画面へ
    '備考      :
    '********************************************************************************
    Private Sub cmdMemberRegist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMemberRegist.Click

        On Error GoTo ErrorHandler
        ' No refresh follows here, so button states stay as InitProc last set them.
        Call Forward(frmMemberList, Me)
        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdMemberRegist_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    '********************************************************************************
    '機能      : 異動届入力ボタンクリック
    '戻り値    :
    '機能説明  : 異動届内容入力画面へ
    '備考      :
    '********************************************************************************
    Private Sub cmdTodokedeInput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTodokedeInput.Click

        On Error GoTo ErrorHandler
        Call Forward(frmTodokedeList, Me)
        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdTodokedeInput_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    '********************************************************************************
    '機能      : 電子媒体作成ボタンクリック
    '戻り値    :
    '機能説明  : 電子媒体作成画面へ
    '備考      :
    '********************************************************************************
    Private Sub cmdDiskCreate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDiskCreate.Click

        On Error GoTo ErrorHandler
        Call Forward(frmDiskList, Me)
        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdDiskCreate_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    '********************************************************************************
    '機能      : 媒体チェックボタンクリック
    '戻り値    :
    '機能説明  : 媒体チェックツールへ
    '備考      :
    '********************************************************************************
	Private Sub cmdDiskCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDiskCheck.Click
		
		On Error GoTo ErrorHandler
        Call Forward(frmDiskCheck, Me)
		Exit Sub
		
ErrorHandler: 
        Call CallSysErrMsg(Me.Name, "cmdDiskCheck_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
    '機能      : ヘルプボタンクリック
    '戻り値    :
    '機能説明  : ヘルプの起動
	'備考      : ヘルプを起動　使用方法はヘルプのメニューにアクセスできるようになります
	'********************************************************************************
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        On Error GoTo ErrorHandler

        ' hProcess outlives this call, so a second click while help is still open starts nothing.
        ' A new help process is started only when none was recorded or the recorded one has
        ' exited.
        If IsNothing(hProcess) Then
            hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)

        ElseIf hProcess.HasExited Then
            ' The exited process is dropped before a replacement is started from the same help
            ' file path held by g_helpProvider.HelpNamespace.
            hProcess = Nothing
            hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)

        End If

        Exit Sub
		
ErrorHandler: 
		Call CallSysErrMsg(Me.Name, "cmdHelp_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	'********************************************************************************
	'機能      : 終了ボタンクリック
    '戻り値    :
    '機能説明  : フォームを終了する
	'備考      : フォームを終了する
	'********************************************************************************
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		
		' Unlike the other buttons, this has no error trap, so an error in EndProc is not routed
		' to CallSysErrMsg.
		Call EndProc()
	End Sub
	
	'機能      : キー押下処理
	'パラメータ: eventArgs.KeyCode  - 押されたキーを表すコード
	'            eventArgs.Shift    - SHIFTキー、CTRLキー、ALTキーのいずれかが押されているかどうかを示します
	'戻り値    :
	'機能説明  : キー押下によるヘルプの呼び出し
	'備考      :
	'********************************************************************************
    Private Sub frmMain_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier flags above bit 16, so integer division by &H10000 moves them
        ' down. For example, Ctrl+F1 gives &H20070 \ &H10000 = 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo ErrorHandler
        ' The key code and this window's handle go to CallHelpTop, and the key is not marked as
        ' handled here.
        KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)
        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
	
	'********************************************************************************
	'機能      : フォームの初期表示用メソッド
	'パラメータ:
	'戻り値    :
	'機能説明  : フォームの初期表示
	'備考      :
	'********************************************************************************
	Private Sub InitProc()
		
		' SetInitRun and ResetInitRun bracket all initialisation steps. If a step raises an error,
		' ResetInitRun is skipped, but the caller's handler then quits the program.
		Call SetInitRun()
		
		' GetAppVersion2 supplies the version text shown on the menu.
		Me.lblVersion.Text = GetAppVersion2()
		
		'学校登録済みかチェックする
		Call SetSchoolRegist()
		
        'ボタンのEnabled設定
        Call SetCommand()

        'Tab順の設定
		Call SetTabOrder()
		
		' Paired with SetInitRun above, this runs only after every initialisation step succeeds.
		Call ResetInitRun()
		
	End Sub
	
	'********************************************************************************
	'機能      : 終了処理
    '戻り値    :
    '機能説明  : フォーム終了時の処理
	'備考      :
	'********************************************************************************
	Private Sub EndProc()
		
		' The tab-order collection is released before AppQuit; SetTabOrder creates a fresh one if
		' the form initialises again.
		m_tabOrder = Nothing
		
		Call AppQuit(Me)
		
	End Sub
	
	'********************************************************************************
	'機能      : Tab順を記憶する
    '戻り値    :
    '機能説明  : SetTabOrder
	'備考      :
	'********************************************************************************
	Private Sub SetTabOrder()
		
		' A new collection is built on each call, so repeated InitProc runs, such as after the
		' school screen, never add duplicate entries.
		m_tabOrder = New Collection
		
		' The order of the Add calls is the stored order: school registration first and exit last.
		m_tabOrder.Add(Me.cmdSchoolRegist)
		m_tabOrder.Add(Me.cmdMemberRegist)
		m_tabOrder.Add(Me.cmdTodokedeInput)
		m_tabOrder.Add(Me.cmdDiskCreate)
		m_tabOrder.Add(Me.cmdDiskCheck)
		m_tabOrder.Add(Me.cmdHelp)
		m_tabOrder.Add(Me.cmdExit)
		
	End Sub
	
	'********************************************************************************
	'機能      : コマンドボタンの制御
    '戻り値    :
    '機能説明  : Enabled設定
	'備考      :
	'********************************************************************************
	Public Sub SetCommand()

        ' When IsSchoolRegist returns True, all seven buttons are enabled. When it returns False,
        ' member registration, change-notice input and disk creation are disabled, while school
        ' registration, disk check, help and exit stay usable so a school can still be registered.
        If IsSchoolRegist() Then

            cmdSchoolRegist.Enabled = True
            cmdMemberRegist.Enabled = True
            cmdTodokedeInput.Enabled = True
            cmdDiskCreate.Enabled = True
            cmdDiskCheck.Enabled = True
            cmdHelp.Enabled = True
            cmdExit.Enabled = True

        Else

            ' School registration stays enabled in this branch; it is the one button among the
            ' data-entry screens that remains usable before a school is registered.
            cmdSchoolRegist.Enabled = True
            cmdMemberRegist.Enabled = False
            cmdTodokedeInput.Enabled = False
            cmdDiskCreate.Enabled = False
            cmdDiskCheck.Enabled = True
            cmdHelp.Enabled = True
            cmdExit.Enabled = True
        End If
	End Sub
End Class
