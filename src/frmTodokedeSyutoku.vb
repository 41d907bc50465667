''' <summary>
''' Drives a WinForms entry screen that registers one qualification-acquisition record for a school
''' each time the register button succeeds. Screen state lives in m_screen, a clone of
''' g_syutokuScreen that the shared helpers (GetItemInfo, GetScreenValue, SetScreenValue, DoChange
''' and others) read and write alongside the real controls, and m_tabOrder gives those helpers the
''' field sequence. InitProc must run before anything else: it fills the combos, rebuilds m_screen,
''' wires the per-control handlers on first load only, and brackets its work with
''' SetInitRun/ResetInitRun so change handlers skip business logic while values are loaded.
''' Registration normalises and validates the input, writes it into g_syutokuRecord, adds it to
''' g_syutokuList, then resets the screen for the next entry. Closing goes through EndProc, which
''' asks before discarding screen or table changes.
''' </summary>
Friend Class frmTodokedeSyutoku
	Inherits System.Windows.Forms.Form
	'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
	' プロジェクト: 社会福祉保健医療事業団提出データ作成帳票処理システム
	' サブシステム: 届出処理
	' 機能　　　　: 資格取得 登録/編集
	'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
	' tabOrder用collection
	Private m_tabOrder As New Collection
	' コントロール配列
	Private m_screen() As itemObjectType ' 画面制御用配列　複合型（表示項目内容等を保持）
	' ツールチップ表示中フラグ
	Private f_ToolTip As Boolean = False

    ''' <summary>
    ''' First load is the only path that calls InitProc with initLoad, so it is the only time
    ''' SetEvent attaches the per-control and tooltip handlers.
    ''' </summary>
    Private Sub frmTodokedeSyutoku_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '' 機能　：フォームロードイベント
        ''
        '' 備考　：
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        On Error GoTo ErrorHandler

        ' 初期処理
        InitProc(initProcConstants.initLoad)

        Exit Sub
' Any error during initialisation is treated as fatal: a system message is shown and the whole
' application is ended through AppQuit, not just this form.
ErrorHandler:
        ' *** 重度のエラー  ***
        CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    Private Sub frmTodokedeSyutoku_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能：フォームのクエリーアンロードイベント
		''
		'' 備考：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' Only a user-initiated close (title-bar button, Alt+F4) asks for confirmation; closes
		' raised by the system or by code pass straight through.
		If (e.CloseReason = CloseReason.UserClosing) Then
			' EndProc returns False when the user answers No to the discard prompt, and cancelling
			' the event keeps the form open with its data intact.
			If (EndProc(endProcConstants.endExit)) = False Then
				e.Cancel = True
			End If
		End If

		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
    Private Sub frmTodokedeSyutoku_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：キーダウンイベント
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler
		Dim iKey_Renamed As Short
		Dim ans As Short

		iKey_Renamed = CShort(e.KeyCode)
		' Every key pressed while the form itself has focus is handed to CallHelpTop together with
		' the window handle; the returned value is stored in ans.
		ans = CallHelpTop(iKey_Renamed, Me.Handle.ToInt32)
		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	''' <summary>
	''' Order matters: spaces and leading zeros are normalised and blank salary boxes become "0"
	''' before GetScreenValue copies the controls into m_screen, so validation and AddScreen see the
	''' normalised values. Validation failure or a rejected add both restore the screen from
	''' m_screen and focus the first flagged field; success resets the form to a fresh new-entry
	''' state.
	''' </summary>
	Private Sub cmdRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegist.Click
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：登録ボタン押下
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler
		Dim itemdef As Integer
		Dim aSchoolSyutokuRecord As clsSyutokuRecord

		' スペース編集
		SpaceEdit()

		' スペース編集後の前ゼロ付加フォーマット
		FrontZeroAddFormat()

		' 表示項目時処理（現在表示している項目に対して、強制的に行う処理）
		SetZero(Me, m_screen, "txtKihon", "txtGenbutu", "txtHikotei")

		' 画面から情報をセット
		GetScreenValue(Me, m_screen)

		' 入力チェック
		If Validate_Renamed() = rtnCodeConstants.rcNormalError Then
			' エラー時の処理
			' 画面に情報をセット
			SetScreenValue(Me, m_screen)

			' 先頭のエラー項目にフォーカス設定
			SetFocusErrItem(Me, m_screen)

			' Nothing is saved; the entered values stay on screen so the user can correct the
			' flagged items.
			Exit Sub
		End If

		' 画面に情報をセット
		SetScreenValue(Me, m_screen)

		'字検索チェック
		If ValidateAzaSearch(m_screen, "txtAddressKanji3") = True Then
			' The aza-search result only shows a notice; registration continues afterwards either
			' way.
			CallUserMsg("UC_AZA", "", "", "")
		End If

		' 登録していいかの確認メッセージ
		If CallUserMsg("UC_REGIST_RECORD", "", "", "") = MsgBoxResult.No Then
			' Declining the confirmation leaves the screen exactly as it is, already normalised
			' and validated.
			Exit Sub
		End If

		' レコード追加
		If AddScreen() = rtnCodeConstants.rcNormalError Then
			' エラー項目をエラー表示
			itemdef = GetItemInfo(m_screen, "txtSchoolNo")
			' When AddScreen reports rcNormalError, the school number, kana name, birth date parts
			' and acquisition date parts are all flagged, so SetFocusErrItem lands on the first of
			' them.
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "txtMemberNameKana")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "cboBirthG")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "txtBirthY")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "txtBirthM")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "txtBirthD")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "cboGetG")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "txtGetY")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "txtGetM")
			m_screen(itemdef).IsError_Renamed = True
			itemdef = GetItemInfo(m_screen, "txtGetD")
			m_screen(itemdef).IsError_Renamed = True
			' 画面に情報をセット
			SetScreenValue(Me, m_screen)

			' 先頭のエラー項目にフォーカス設定
			SetFocusErrItem(Me, m_screen)

			Exit Sub
		End If
		' m_listのキーを設定(必ず設定すること)
		SetListKey(g_syutokuRecord.GetPrimaryKey())

		' After a successful add, a blank record carrying only the current school number and the
		' selected year is loaded so the next entry starts from the same school.
		aSchoolSyutokuRecord = New clsSyutokuRecord()
		' 初期処理
		aSchoolSyutokuRecord.SchoolNo = g_keyTodokedeScreen.schoolNo
		' The acquisition date is pre-filled with the same selected year value as selectYMD, so a
		' new entry starts with that date instead of an empty one.
		aSchoolSyutokuRecord.selectYMD = g_keyTodokedeScreen.selectYear
		' *** UPD 2010/02/21 資格取得年月日に選択年月がセットされてないバグ対応    Start ***
		aSchoolSyutokuRecord.GetGymd = g_keyTodokedeScreen.selectYear
		' *** UPD 2010/02/21 資格取得年月日に選択年月がセットされてないバグ対応     End ***
		' 画面に情報をセット
		SetSyutokuScreen(aSchoolSyutokuRecord)
		' アクションモード=新規
		SetActionMode(actionConstants.actNew)
		' 初期処理
		InitProc(initProcConstants.initClear)

		' 先頭へフォーカス設定
		TopFocus(m_tabOrder)

		Exit Sub
ErrorHandler:
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "cmdRegist_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：閉じるボタンクリック
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' The return value is ignored here: if the user refuses to discard changes, EndProc simply
		' does not close the form.
		EndProc(endProcConstants.endExit)

		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		' 機能：【終了】メニュークリック
		'
		' 備考：
		'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' Same closing path as the close button: only this form is closed, after the
		' unsaved-screen check.
		EndProc(endProcConstants.endExit)

		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		' 機能：【アプリケーション終了】メニュークリック
		'
		' 備考：
		'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' endQuit checks for unsaved table changes instead of screen changes and ends the whole
		' application through AppQuit.
		EndProc(endProcConstants.endQuit)

		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
		'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		' 機能：【切り取り】メニュークリック
		'
		' 備考：
		'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' Acts on whichever control currently has focus; mnuEditCut decides what that control
		' supports.
		mnuEditCut(Me.ActiveControl)
		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuCut_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：【コピー】メニュークリック
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		mnuEditCopy(Me.ActiveControl)
		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuCopy_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：【貼り付け】メニュークリック
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		mnuEditPaste(Me.ActiveControl)
		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuPaste_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：【クリア】メニュークリック
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' 初期処理
		InitProc(initProcConstants.initClear)

		' 先頭へフォーカス設定
		TopFocus(m_tabOrder)

		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：【ヘルプの表示】メニュークリック
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' ヘルプの処理を開始
		If IsNothing(hProcess) Then
			' hProcess is held outside this form, so at most one help process started from here is
			' tracked at a time.
			hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
		Else
			' A second click while help is still running does nothing; a new process is started
			' only once the previous one has exited.
			If hProcess.HasExited Then
				hProcess = Nothing
				hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
			End If
		End If

		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：【バージョン情報】メニュークリック
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' バージョンフォーム表示
		Forward(My.Forms.frmAbout, Me)
		' Forward receives this form as the caller of frmAbout.
		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

    ''' <summary>
    ''' Attached to the Enter event of every TextBox and ComboBox listed in m_screen by SetEvent;
    ''' the control name is the key DoGotFocus uses to find its m_screen entry.
    ''' </summary>
    Private Sub Control_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：フォーカス取得時
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        On Error GoTo ErrorHandler

        ' コントロール起動時の処理
        DoGotFocus(Me, m_screen, sender.name)

        Exit Sub
ErrorHandler:
        ' *** 重度のエラー  ***
        CallSysErrMsg(Me.Name, sender.name & "_GotFocus", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' Attached to Leave only for the four salary boxes; "{0:#0}" formats a number with no
    ''' separators and at least one digit, e.g. 1234.0 becomes "1234" and 0 becomes "0".
    ''' </summary>
    Private Sub Control_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：フォーカスロスト時
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        On Error GoTo ErrorHandler

        ' コントロールからフォーカス消失時の処理
        DoLostFocus(Me, m_screen, sender.Name, "{0:#0}")

        Exit Sub
ErrorHandler:
        ' *** 重度のエラー  ***
        CallSysErrMsg(Me.Name, sender.Name & "_LostFocus", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' Shared KeyPress handler for every wired TextBox and ComboBox; DoKeyPress sees the character
    ''' code, the screen array and the tab order collection.
    ''' </summary>
    Private Sub Control_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：キープレスイベント
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        On Error GoTo ErrorHandler

        DoKeyPress(KeyAscii, Me, m_screen, sender.name, m_tabOrder)

        ' A KeyAscii of 0 after DoKeyPress means the key is to be discarded: setting Handled stops
        ' the control from inserting the character.
        If KeyAscii = 0 Then
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
        End If

        Exit Sub
ErrorHandler:
        ' *** 重度のエラー  ***
        CallSysErrMsg(Me.Name, sender.name & "_KeyPress", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' Fires on TextChanged or SelectedIndexChanged, including changes made by code. The
    ''' field-specific work below runs even during initialisation, but DoChange is skipped while
    ''' IsInitRun is set.
    ''' </summary>
    Private Sub Control_Change(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '' 機能　：コントロールチェンジイベント
        ''
        '' 備考　：
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        On Error GoTo ErrorHandler

        Dim itemplace As Integer

        If sender.name = "cboIdoCode" Then
            ' For change code 21010 the txtJzKanyuNo field is cleared and locked both on the
            ' control and in m_screen, so a value typed earlier cannot reach AddScreen; any other
            ' code unlocks it but leaves its value empty.
            If GetComboValue(cboIdoCode) = "21010" Then
                txtJzKanyuNo.Text = ""
                txtJzKanyuNo.Enabled = False
                txtJzKanyuNo.ReadOnly = True
                txtJzKanyuNo.BackColor = System.Drawing.SystemColors.Control
                itemplace = GetItemInfo(m_screen, "txtJzKanyuNo")
                m_screen(itemplace).value = ""
                m_screen(itemplace).IsReadOnly = True
            Else
                txtJzKanyuNo.Enabled = True
                txtJzKanyuNo.ReadOnly = False
                txtJzKanyuNo.BackColor = System.Drawing.SystemColors.Window
                itemplace = GetItemInfo(m_screen, "txtJzKanyuNo")
                m_screen(itemplace).IsReadOnly = False
            End If
        Else
            ' Any edit to one of the three salary parts recomputes txtTotal immediately; txtTotal
            ' is not in this list, so writing the total does not recurse.
            If (sender.name = "txtKihon") Or (sender.name = "txtGenbutu") Or (sender.name = "txtHikotei") Then
                CalcSalaryTotal(Me, m_screen, "txtKihon", "txtGenbutu", "txtHikotei", "txtTotal")
            End If
        End If

        ' Skipping DoChange during InitProc keeps values loaded by code from running the business
        ' logic meant for user edits.
        If IsInitRun() = False Then
            ' ビジネスロジック
            DoChange(Me, m_screen, sender.name, m_tabOrder)
        End If

        Exit Sub
ErrorHandler:
        ' *** 重度のエラー  ***
        CallSysErrMsg(Me.Name, sender.name & "_Change", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    Private Sub Control_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：キーダウンイベント
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		On Error GoTo ErrorHandler

		' Each kanji name or address box is paired with its kana counterpart; only these four
		' boxes get this handler in SetEvent.
		Select Case sender.Name
			Case "txtMemberNameKanji"
				DoKeyDown(txtMemberNameKanji, txtMemberNameKana)
			Case "txtAddressKanji1"
				DoKeyDown(txtAddressKanji1, txtAddressKana1)
			Case "txtAddressKanji2"
				DoKeyDown(txtAddressKanji2, txtAddressKana2)
			Case "txtAddressKanji3"
				DoKeyDown(txtAddressKanji3, txtAddressKana3)
		End Select

		Exit Sub
ErrorHandler: 
		' *** 重度のエラー  ***
		CallSysErrMsg(Me.Name, sender.name & "_KeyDown", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	''' <summary>
	''' Rebuilds the whole screen: combos are refilled, m_screen is replaced by a fresh clone of
	''' g_syutokuScreen, and then new-entry or edit initialisation is chosen. Every step runs inside
	''' SetInitRun/ResetInitRun so Control_Change skips DoChange while values are set.
	''' </summary>
	Private Sub InitProc(ByVal initMode As initProcConstants)
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：初期処理
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 初期処理開始
		SetInitRun()

		' コンボお作成
		SetCombo()

		' 画面制御配列初期処理
		m_screen = CType(g_syutokuScreen.Clone(), itemObjectType())

		' Handlers are attached only on first load; AddHandler on a later clear would attach the
		' same handler again and make each event run it twice.
		If initMode = initProcConstants.initLoad Then
			SetEvent()
		End If

		' 新規登録モード時の初期処理
		If GetActionMode() = actionConstants.actNew Then
			' New mode always gets a blank screen. In other modes a clear request also gets a
			' blank screen, and only the load of an existing record uses InitEditScreen.
			InitNewScreen(Me, m_screen, ToolTip1)
		Else
			If initMode = initProcConstants.initClear Then
				' 新規時の初期処理
				InitNewScreen(Me, m_screen, ToolTip1)
			Else
				' 初期処理
				' 編集時の初期処理
				InitEditScreen(Me, m_screen, ToolTip1)
			End If
		End If
		' Runs after the screen is filled so the school number is already in m_screen for the
		' school lookup.
		InitValue(m_screen)

		' 変更ないモードとしておく
		ResetScreenChange()

		' タブオーダー設定
		SetTabOrder()

		' メニュー制御
		SetMenu(Me)

		' 初期処理終了
		ResetInitRun()
	End Sub

	''' <summary>
	''' Walks m_screen and wires each listed control by its type: ComboBoxes get Enter, KeyPress and
	''' SelectedIndexChanged; TextBoxes get Enter, KeyPress and TextChanged plus KeyDown or Leave
	''' for specific names. Afterwards the form and all nested input controls and group boxes get
	''' the tooltip mouse handlers.
	''' </summary>
	Private Sub SetEvent()
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：イベント関連付け
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		Dim i As Integer
		Dim ctrl() As Control

		' Controls.Find with True searches nested containers, so items inside group boxes are
		' found; the first match ctrl(0) is used.
		For i = LBound(m_screen) To UBound(m_screen)
			Dim cCombo As ComboBox
			Dim cText As TextBox
			ctrl = Nothing
			cCombo = Nothing
			cText = Nothing
			ctrl = Me.Controls.Find(m_screen(i).ID, True)
			If Not (ctrl.IsReadOnly) Then

				If (TypeOf ctrl(0) Is ComboBox) Then
					cCombo = CType(ctrl(0), ComboBox)
					AddHandler cCombo.Enter, AddressOf Control_GotFocus
					AddHandler cCombo.KeyPress, AddressOf Control_KeyPress
					AddHandler cCombo.SelectedIndexChanged, AddressOf Control_Change
				ElseIf (TypeOf ctrl(0) Is TextBox) Then
					cText = CType(ctrl(0), TextBox)
					AddHandler cText.Enter, AddressOf Control_GotFocus
					AddHandler cText.KeyPress, AddressOf Control_KeyPress
					AddHandler cText.TextChanged, AddressOf Control_Change
					Select Case cText.Name
						' KeyDown is needed only on the kanji name and address boxes, which have a
						' paired kana box.
						Case "txtMemberNameKanji", "txtAddressKanji1", "txtAddressKanji2", "txtAddressKanji3"
							AddHandler cText.KeyDown, AddressOf Control_KeyDown
						' Only the salary boxes get Leave, which Control_LostFocus formats with
						' "{0:#0}".
						Case "txtKihon", "txtGenbutu", "txtHikotei", "txtTotal"
							AddHandler cText.Leave, AddressOf Control_LostFocus
					End Select
				End If
			End If
		Next

		' ツールチップ表示用イベント関連付け
		Dim ctrs() As Control
		Dim ctr As Control
		' GetAllControls returns the whole control tree below the form, so controls inside group
		' boxes are included.
		ctrs = Me.GetAllControls(Me)

		' フォームにイベントハンドラの追加
		AddHandler Me.MouseMove, AddressOf Control_MouseMove
		AddHandler Me.MouseLeave, AddressOf Control_MouseLeave

		For Each ctr In ctrs
			If TypeOf ctr Is TextBox _
			Or TypeOf ctr Is ComboBox _
			Or TypeOf ctr Is ListBox _
			Or TypeOf ctr Is CheckBox _
			Or TypeOf ctr Is GroupBox Then

				' コントロールにイベントハンドラの追加
				AddHandler ctr.MouseMove, AddressOf Control_MouseMove
				AddHandler ctr.MouseLeave, AddressOf Control_MouseLeave
			End If
		Next

	End Sub

	''' <summary>
	''' The birth-date and acquisition-date era combos share the same "J_YEAR" list, and each list
	''' is loaded by its key name.
	''' </summary>
	Private Sub SetCombo()
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：コンボボックスアイテム作成
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		SetComboList(cboIdoCode, "SYUTOKU_IDOTYPE", -1)

		SetComboList(cboBirthG, "J_YEAR", -1)
		SetComboList(cboSex, "SEX", -1)
		SetComboList(cboGetG, "J_YEAR", -1)
	End Sub

	Private Sub SetTabOrder()
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：画面遷移のタブオーダー制御
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		m_tabOrder = New Collection
		' Collection order is the field sequence handed to DoKeyPress and TopFocus, so TopFocus
		' after a clear or registration starts at cboIdoCode.
		m_tabOrder.Add(cboIdoCode)

        m_tabOrder.Add(txtMemberNameKanji)
        m_tabOrder.Add(txtMemberNameKana)
        m_tabOrder.Add(cboBirthG)
        m_tabOrder.Add(txtBirthY)
        m_tabOrder.Add(txtBirthM)
        m_tabOrder.Add(txtBirthD)
        m_tabOrder.Add(cboSex)
        m_tabOrder.Add(txtKisonenNo)
        m_tabOrder.Add(txtMyno)
        m_tabOrder.Add(txtJzKanyuNo)
        m_tabOrder.Add(txtKihon)
        m_tabOrder.Add(txtGenbutu)
        m_tabOrder.Add(txtHikotei)
        m_tabOrder.Add(txtPostNo1)
        m_tabOrder.Add(txtPostNo2)
        m_tabOrder.Add(txtAddressKanji1)
        m_tabOrder.Add(txtAddressKana1)
        m_tabOrder.Add(txtAddressKanji2)
        m_tabOrder.Add(txtAddressKana2)
        m_tabOrder.Add(txtAddressKanji3)
        m_tabOrder.Add(txtAddressKana3)
        m_tabOrder.Add(cmdRegist)
        m_tabOrder.Add(cmdClose)

	End Sub

	''' <summary>
	''' Returns True unless the user refuses to discard changes. endExit checks unsaved screen edits
	''' and closes only this form; any other mode checks unsaved table changes and ends the
	''' application.
	''' </summary>
	Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：終了処理
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		EndProc = True
		If endMode = endProcConstants.endExit Then
			' 閉じる
			' 画面情報が変わっているか？
			If IsScreenChange() Then
				' 変わっている場合
				' *** 復帰しますか確認
				If CallUserMsg("UC_CANCEL_RECORD", "", "", "") = MsgBoxResult.No Then
					' Returning False here is what lets FormClosing cancel the close.
					EndProc = False
					Exit Function
				End If
			End If

			' タブオーダー開放
			m_tabOrder = Nothing

			' 画面情報開放
			m_screen = Nothing

			' フォームの表示を終了する
			FrmClose(Me)
		Else
			' アプリケーションの終了
			' テーブルが変わっているか？
			If IsTableChange() Then
				' *** 復帰しますか確認
				If CallUserMsg("UC_CANCEL_TABLE", "資格取得報告情報", "", "") = MsgBoxResult.No Then
					' Same refusal path for application exit; nothing is released or closed.
					EndProc = False
					Exit Function
				End If
			End If

			' アプリケーションの終了
			AppQuit(Me)
		End If

	End Function

	''' <summary>
	''' The My Number and Kisonen number boxes have no Leave handler, so their leading-zero
	''' formatting is applied here before registration using the format string
	''' MakeFrontZeroAddFormat builds from their m_screen items.
	''' </summary>
	Private Sub FrontZeroAddFormat()
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' 機能　：前ゼロ付加フォーマット
        '
        ' 備考　：
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        DoLostFocus(Me, m_screen, "txtMyno", MakeFrontZeroAddFormat(m_screen, "txtMyno"))
        DoLostFocus(Me, m_screen, "txtKisonenNo", MakeFrontZeroAddFormat(m_screen, "txtKisonenNo"))

    End Sub

    ''' <summary>
    ''' Names and addresses are normalised directly on the controls before GetScreenValue reads
    ''' them; kana boxes use EditKanaSpace and kanji boxes use EditKanjiSpace.
    ''' </summary>
    Private Sub SpaceEdit()
		'スペース編集
		txtMemberNameKana.Text = EditKanaSpace(txtMemberNameKana.Text)
		txtMemberNameKanji.Text = EditKanjiSpace(txtMemberNameKanji.Text)
		txtAddressKana1.Text = EditKanaSpace(txtAddressKana1.Text)
		txtAddressKana2.Text = EditKanaSpace(txtAddressKana2.Text)
		txtAddressKana3.Text = EditKanaSpace(txtAddressKana3.Text)
		txtAddressKanji1.Text = EditKanjiSpace(txtAddressKanji1.Text)
		txtAddressKanji2.Text = EditKanjiSpace(txtAddressKanji2.Text)
		txtAddressKanji3.Text = EditKanjiSpace(txtAddressKanji3.Text)
	End Sub

	''' <summary>
	''' Non-numeric parts count as zero. Example: "200000", "" and "15000" give 215000, written both
	''' to m_screen and to the total box; a sum of 10,000,000 or more, e.g. 9000000 + 1000000 + 0,
	''' blanks the total instead.
	''' </summary>
	Private Sub CalcSalaryTotal(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String)
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：報酬月額計算
		''
		'' 備考　：ctrlId1+ctrlId2+ctrlId3の計算結果をctrlId4に格納する
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		Dim itemplace1 As Integer
		Dim itemplace2 As Integer
		Dim itemplace3 As Integer
		Dim itemplace4 As Integer

		itemplace1 = GetItemInfo(screen, ctrlId1)
		itemplace2 = GetItemInfo(screen, ctrlId2)
		itemplace3 = GetItemInfo(screen, ctrlId3)
		itemplace4 = GetItemInfo(screen, ctrlId4)

		Dim ctrl() As Control
		Dim ctrl1() As Control
		Dim ctrl2() As Control
		Dim ctrl3() As Control

        ' Controls are found by the ID stored in the screen item, so the IDs in g_syutokuScreen
        ' must match real control names.
        ctrl = frmObj.Controls.Find(screen(itemplace1).ID, True)
        ctrl1 = frmObj.Controls.Find(screen(itemplace2).ID, True)
        ctrl2 = frmObj.Controls.Find(screen(itemplace3).ID, True)
        ctrl3 = frmObj.Controls.Find(screen(itemplace4).ID, True)

		Dim intWork As Integer
		intWork = 0
		If IsNumber(ctrl(0).Text) Then
			intWork = intWork + CInt(ctrl(0).Text)
		End If
		If IsNumber(ctrl1(0).Text) Then
			intWork = intWork + CInt(ctrl1(0).Text)
		End If
		If IsNumber(ctrl2(0).Text) Then
			intWork = intWork + CInt(ctrl2(0).Text)
		End If
		' The total is limited to at most seven digits; anything larger is shown as empty rather
		' than truncated.
		If intWork < 10000000 Then
			screen(itemplace4).value = CStr(intWork)
			ctrl3(0).Text = CStr(intWork)
		Else
			screen(itemplace4).value = ""
			ctrl3(0).Text = ""
        End If

        ctrl = Nothing
        ctrl1 = Nothing
        ctrl2 = Nothing
        ctrl3 = Nothing
    End Sub


	''' <summary>
	''' Empty salary boxes become "0" before the values are read; each assignment raises
	''' TextChanged, so Control_Change recomputes txtTotal along the way.
	''' </summary>
	Private Sub SetZero(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String)
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '' 機能　：ゼロセット
        ''
        '' 備考　：
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim itemplace1 As Integer
        Dim itemplace2 As Integer
        Dim itemplace3 As Integer

		itemplace1 = GetItemInfo(screen, ctrlId1)
		itemplace2 = GetItemInfo(screen, ctrlId2)
		itemplace3 = GetItemInfo(screen, ctrlId3)

		Dim ctrl() As Control
		Dim ctrl1() As Control
		Dim ctrl2() As Control


		ctrl = frmObj.Controls.Find(screen(itemplace1).ID, True)
		ctrl1 = frmObj.Controls.Find(screen(itemplace2).ID, True)
		ctrl2 = frmObj.Controls.Find(screen(itemplace3).ID, True)

		' Only a truly empty box is changed; text such as a space is left for validation to
		' reject.
		If ctrl(0).Text = "" Then
			ctrl(0).Text = "0"
		End If
		If ctrl1(0).Text = "" Then
			ctrl1(0).Text = "0"
		End If
		If ctrl2(0).Text = "" Then
			ctrl2(0).Text = "0"
		End If


		ctrl = Nothing
		ctrl1 = Nothing
		ctrl2 = Nothing
	End Sub

	''' <summary>
	''' Two passes: per-item checks first, and cross-item checks only when every item passed. All
	''' cross-item checks run and add to the same valException, so the user sees one combined
	''' message.
	''' </summary>
	Private Function Validate_Renamed() As rtnCodeConstants
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		'' 機能　：入力チェック
		''
		'' 備考　：
		''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
		Dim valException As clsValidateException

		' One exception object collects every error found in this call.
		valException = New clsValidateException

		' 関数の初期値は0(正常)
		Validate_Renamed = rtnCodeConstants.rcNormal

		' エラーコントロールを初期化
		ClearScreenError(m_screen)

		' 項目チェック
		ValidateScreen(Me, m_screen, valException)

		' The first pass failing stops here, so cross-item checks never run on individually
		' invalid values.
		If valException.IsError_Renamed() Then
			valException.CallErrorMessage()

			' エラーがあり
			Validate_Renamed = rtnCodeConstants.rcNormalError
		Else
			' 項目間チェック
            ValidateSyutokuIdoCode(m_screen, "cboIdoCode", valException)
            ' The school number is checked even though it has no entry in m_tabOrder.
            ValidateInKanyuNo("学校記号番号", 1, m_screen, "txtSchoolNo", valException)
            ValidateNameKana(m_screen, "txtMemberNameKana", valException)
            ValidateNameKanji(m_screen, "txtMemberNameKanji", valException)
            ValidateGYMD("加入者生年月日", m_screen, "cboBirthG", "txtBirthY", "txtBirthM", "txtBirthD", valException)
            ValidateSex(m_screen, "cboSex", valException)
            ValidateMyno(m_screen, "txtMyno", valException)
            ValidateGYMD("取得年月日", m_screen, "cboGetG", "txtGetY", "txtGetM", "txtGetD", valException)
            ValidateMonthSalarySyutoku(m_screen, "txtKihon", "txtGenbutu", "txtHikotei", "txtTotal", False, valException)
            ValidateJzKanyuNo(m_screen, "cboIdoCode", "txtSchoolNo", "txtJzKanyuNo", valException)
            ValidateAddressKana(m_screen, "txtAddressKana1", "txtAddressKana2", "txtAddressKana3", valException)
            ValidateAddressKanji(m_screen, "txtAddressKanji1", "txtAddressKanji2", "txtAddressKanji3", valException)
            ValidateAge(m_screen, "cboBirthG", "txtBirthY", "txtBirthM", "txtBirthD", "cboGetG", "txtGetY", "txtGetM", "txtGetD", valException)
            ' Errors from any cross-item check are reported together; the flags they set on
            ' m_screen are what SetFocusErrItem uses in cmdRegist_Click.
            If valException.IsError_Renamed() Then
                ' エラーがあります
                valException.CallErrorMessage()

                Validate_Renamed = rtnCodeConstants.rcNormalError
            Else
                valException = Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Fills g_syutokuRecord from m_screen and adds it to g_syutokuList. Errors before On Error
    ''' GoTo are not handled here and reach cmdRegist_Click's fatal handler; after it, error 9999
    ''' becomes rcNormalError and other errors are rethrown.
    ''' </summary>
    Private Function AddScreen() As rtnCodeConstants
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '' 機能　：登録処理
        ''
        '' 備考　：
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim aSyutokuRecord As New clsSyutokuRecord
        ' The working record is g_syutokuRecord itself, so the fields below are written into the
        ' global record that cmdRegist_Click later asks for its primary key.
        aSyutokuRecord = g_syutokuRecord

        ' 機能：資格取得報告レコード追加処理
        '
        ' 引数：ByVal aSyutokuRecord As clsSyutokuRecord          - (I/ ) 資格取得報告レコード
        '
        ' 備考：

        ' クラスの初期化
        aSyutokuRecord.selectYMD = GetItemValue(m_screen, "txtTaisyouYearGymd")
        aSyutokuRecord.IdoCode = GetItemValue(m_screen, "cboIdoCode")
        aSyutokuRecord.SchoolNo = GetItemValue(m_screen, "txtSchoolNo")
        aSyutokuRecord.MemberNameKana = GetItemValue(m_screen, "txtMemberNameKana")
        aSyutokuRecord.MemberNameKanji = GetItemValue(m_screen, "txtMemberNameKanji")
        ' The era combo and the three date boxes are joined into one date value by JoinGYMD;
        ' acquisition date below is built the same way.
        aSyutokuRecord.BirthGymd = JoinGYMD(GetItemValue(m_screen, "cboBirthG"), GetItemValue(m_screen, "txtBirthY"), GetItemValue(m_screen, "txtBirthM"), GetItemValue(m_screen, "txtBirthD"))
        aSyutokuRecord.Sex = GetItemValue(m_screen, "cboSex")
        aSyutokuRecord.GetGymd = JoinGYMD(GetItemValue(m_screen, "cboGetG"), GetItemValue(m_screen, "txtGetY"), GetItemValue(m_screen, "txtGetM"), GetItemValue(m_screen, "txtGetD"))

        aSyutokuRecord.Kihon = GetItemValue(m_screen, "txtKihon")
        aSyutokuRecord.Genbutu = GetItemValue(m_screen, "txtGenbutu")
        aSyutokuRecord.Hikotei = GetItemValue(m_screen, "txtHikotei")
        aSyutokuRecord.Total = GetItemValue(m_screen, "txtTotal")


        aSyutokuRecord.JzKanyuNo = GetItemValue(m_screen, "txtJzKanyuNo")

        ' KisonenNoUmu is always set to "1" regardless of whether txtKisonenNo is empty.
        aSyutokuRecord.KisonenNoUmu = "1"
        aSyutokuRecord.KisonenNo = GetItemValue(m_screen, "txtKisonenNo")

        Dim aList As clsSchoolArrayList
        ' The school must exist in g_schoolList; the first matching record is used.
        aList = g_schoolList.FindBySchoolNo(GetItemValue(m_screen, "txtSchoolNo"))
        Dim aRecord As clsSchoolRecord
        aRecord = aList.Item(1)

		' Keeps the last four characters of the school's phone number, e.g. "0312345678" gives
		' "5678".
		aSyutokuRecord.Telno = aRecord.schoolTel.Substring(Len(aRecord.schoolTel) - 4, 4)


		aSyutokuRecord.Myno = GetItemValue(m_screen, "txtMyno")

        aSyutokuRecord.Post = GetItemValue(m_screen, "txtPostNo1") & GetItemValue(m_screen, "txtPostNo2")
        aSyutokuRecord.AddressKana1 = GetItemValue(m_screen, "txtAddressKana1")
        aSyutokuRecord.AddressKana2 = GetItemValue(m_screen, "txtAddressKana2")
        aSyutokuRecord.AddressKana3 = GetItemValue(m_screen, "txtAddressKana3")
        aSyutokuRecord.AddressKanji1 = GetItemValue(m_screen, "txtAddressKanji1")
        aSyutokuRecord.AddressKanji2 = GetItemValue(m_screen, "txtAddressKanji2")
        aSyutokuRecord.AddressKanji3 = GetItemValue(m_screen, "txtAddressKanji3")


        ' Ver1.1追加項目
        ' *** フォームのアクションモード=新規 ***
        If GetActionMode() = actionConstants.actNew Then
            ' 初期処理
            aSyutokuRecord.createGymd = ""
            ' createGymd is cleared and the application version is stamped only for new records;
            ' edits keep the existing values.
            aSyutokuRecord.version = GetAppVersion1()

        End If

        ' From here any error is routed to ErrorHandler, so only the add itself and the
        ' table-change flag are covered.
        On Error GoTo ErrorHandler

        ' レコードを追加(キー変わり対応)   登録かの判断が必要
        AddSyutokuRecord(g_syutokuList, aSyutokuRecord, GetActionMode())
        ' テーブル変更ありモードにする
        SetTableChange()

        '' 表示更新　自動の可能性あり
        AddScreen = rtnCodeConstants.rcNormal

        aSyutokuRecord = Nothing
        Exit Function

ErrorHandler:
        Dim VBErr As New errObjType

        SaveError(VBErr)

        ' Error 9999 from AddSyutokuRecord is reported back as rcNormalError so the caller flags
        ' the key fields instead of ending the application.
        If VBErr.Number = 9999 Then
            AddScreen = rtnCodeConstants.rcNormalError
            Exit Function
        End If

        ' Any other error is rethrown, which ends in cmdRegist_Click's fatal error path.
        ThrowError(VBErr)
    End Function

    ''' <summary>
    ''' Shows the school name for the school number already in the screen array and re-fires the
    ''' change-code logic for the current selection.
    ''' </summary>
    Private Sub InitValue(ByRef screen() As modPublic.itemObjectType)
        Dim aList As clsSchoolArrayList
        aList = g_schoolList.FindBySchoolNo(GetItemValue(screen, "txtSchoolNo"))
        Dim aRecord As clsSchoolRecord
        aRecord = aList.Item(1)
        txtSchoolNameKanji.Text = aRecord.schoolNameKanji

        ' コンボのリサイクル(とくにアイテムが重複する可能性あり)
        Dim x As Integer
        ' Setting the index to -1 and back raises SelectedIndexChanged twice, so Control_Change
        ' re-applies the txtJzKanyuNo locking for the current code; if nothing is selected,
        ' neither assignment changes anything.
        x = cboIdoCode.SelectedIndex
        cboIdoCode.SelectedIndex = -1
        cboIdoCode.SelectedIndex = x

        aList = Nothing
        aRecord = Nothing
    End Sub

    ' FUNCTION_NAME : すべてのコントロールを取得する
    ' PARAMETER1    : top 親コントロール
    '
    ' 備考　：子コントロールが所有するすべてのControlを返します。
    '         親を含まないことに注意。
    Public Function GetAllControls(ByVal top As Control) As Control()
        ' Depth-first: each child is added before its own descendants, and top itself is not
        ' included.
        Dim alControls As New ArrayList()
        '子コントロールをすべて列挙する
        For Each c As Control In top.Controls
            'ALに追加
            alControls.Add(c)
            'さらにその子コントロールを列挙する
            alControls.AddRange(GetAllControls(c))
        Next
        'Control[]にして返す
        Return DirectCast(alControls.ToArray(GetType(Control)), Control())
    End Function

    ''' <summary>
    ''' The sender may be the form, a group box or an input control; GetChildAtPoint looks for the
    ''' child under the pointer in the sender's coordinates and falls back to the sender. The
    ''' tooltip appears just below the control for 5000 ms.
    ''' </summary>
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim message As String = ""

        ' マウスの座標を取得
        Dim mPoint1 As Point = New Point(e.X, e.Y)
        Dim ctl As Control
        Dim mPoint As System.Drawing.Point

        ' 該当の子コントロールを取得
        ctl = sender.GetChildAtPoint(mPoint1)
        ' Over an input control itself there is no child at the point, so the control under the
        ' pointer is the sender.
        If ctl Is Nothing Then
            ctl = CType(sender, Control)
        End If

        ' ツールチップの座標を指定
        mPoint = New System.Drawing.Point(0, ctl.Height)

        ' Group boxes and the form are excluded here; moving over them resets the flag so the next
        ' input control can show its tooltip.
        If TypeOf ctl Is TextBox _
        Or TypeOf ctl Is ComboBox _
        Or TypeOf ctl Is ListBox _
        Or TypeOf ctl Is CheckBox Then

            message = ToolTip1.GetToolTip(ctl)
            If message <> "" Then

                If message.Length > 0 Then
                    ' f_ToolTip stops every mouse move from re-showing the same tooltip; it is
                    ' cleared only by MouseLeave or by moving over a non-input area.
                    If Not f_ToolTip Then
                        ' ツールチップの表示
                        ToolTip1.Show(message, ctl, mPoint, CInt(5000))
                        f_ToolTip = True
                    End If
                End If

            End If
        Else
            f_ToolTip = False
        End If
    End Sub

    ''' <summary>
    ''' Switching Active off and on hides any tooltip currently shown, and clearing the flag lets
    ''' the next control show its own.
    ''' </summary>
    Private Sub Control_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolTip1.Active = False
        ToolTip1.Active = True
        f_ToolTip = False
    End Sub

End Class
