' Runs a data-entry form for one member record. It fills the combo lists and a screen item array,
' checks the typed values, and adds a checked record to IxneVo.g_memberList. Per-control events
' funnel into a few Control_* helpers, which pass the form, m_screen, the control id and
' m_tabOrder to IxneVo, so most field behaviour is decided there. Registering runs in a fixed
' order: formatting, then reading the controls into m_screen, then a two-phase check, then
' confirmation, then building the record in AddScreen; on success the form is reset for the next
' entry. Closing goes through EndProc, which prompts when changes are pending, and the handlers
' report unexpected errors through IxneVo.CallSysErrMsg before calling IxneVo.AppQuit.
Option Strict Off
Option Explicit On
Imports PowerPacks = Microsoft.VisualBasic.PowerPacks

Partial Friend Class frmMemberRegist
	Inherits System.Windows.Forms.Form
#Region "共通宣言"
	
	'フォームのタブオーダー
	Private m_tabOrder As Collection = New Collection
	
	''' <summary>
	''' Screen item array with one entry per screen field, addressed by control id through
	''' GetItemInfo and GetItemValue. InitProc replaces it with g_memberScreen.Clone each time it
	''' runs. GetScreenValue and SetScreenValue move values between it and the controls, and
	''' cmdRegist_Click marks a bad item through IsError_Renamed. EndProc sets it to Nothing when
	''' the form closes.
	''' </summary>
	Private m_screen() As IxneVo.itemObjectType
	
	'ツールチップ表示中フラグ
	Private f_ToolTip As Boolean = False
	
	''' <summary>
	''' Load runs InitProc in load mode, the only mode that also attaches the tooltip mouse
	''' handlers, so the form is filled and wired before it is first shown.
	''' </summary>
	Private Sub frmMemberRegist_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Any error during setup is treated as fatal: it is reported through CallSysErrMsg and the
		' application is ended, so a half-filled form is never left open.
		On Error GoTo ErrorHandler
		
		'初期処理
		Call InitProc(IxneVo.initProcConstants.initLoad)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	Private Sub frmMemberRegist_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		On Error GoTo ErrorHandler
		
		Exit Sub
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' Only a close started by the user is checked. Closes for other reasons, such as the
	''' application shutting down or Windows ending the session, pass through without the
	''' pending-change prompt.
	''' </summary>
	Private Sub frmMemberRegist_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is captured on entry so that the error path can put back the value the event
		' arrived with.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		On Error GoTo ErrorHandler
		
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			' EndProc returns False when the user answers No to the discard prompt; setting Cancel
			' then keeps the form open with its input intact.
			If EndProc(IxneVo.endProcConstants.endExit) = False Then
				eventArgs.Cancel = True
				Exit Sub
			End If
		End If
		
		Exit Sub
		
ErrorHandler: 
		
		' This error path reports under the label "Form_QueryUnload" rather than under the
		' handler's own name, which matters when searching error output.
		Call IxneVo.CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
		eventArgs.Cancel = Cancel
		
	End Sub
	
	''' <summary>
	''' Registration sequence, whose order matters. FrontZeroAddFormat and SpaceEdit rewrite control
	''' text first. GetScreenValue then copies the controls into m_screen, and only that copy is
	''' validated and later read by AddScreen. Each text change made by SpaceEdit also raises
	''' TextChanged on the altered box, which reaches Control_Change like typed input.
	''' </summary>
	Private Sub cmdRegist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegist.Click
		Dim intRtn As Integer
		
		Dim record As New clsMemberRecord
		On Error GoTo ErrorHandler
		
		'前ゼロ付与フォーマット制御
		Call FrontZeroAddFormat()
		'空白文字のカナスペース変換
		Call SpaceEdit()
		'画面の値を取得
		Call IxneVo.GetScreenValue(Me, m_screen)
		
		'チェック処理
		intRtn = Validate_Renamed()
		' On a failed check, m_screen as the checks left it is written back to the controls and
		' SetFocusErrItem runs; nothing is stored.
		If intRtn = IxneVo.rtnCodeConstants.rcNormalError Then
			Call IxneVo.SetScreenValue(Me, m_screen)
			Call IxneVo.SetFocusErrItem(Me, m_screen)
		Else
			'有効な入力の場合
			
			Call IxneVo.SetScreenValue(Me, m_screen)
			
			'登録確認を行う
			intRtn = CallUserMsg("UC_REGIST_RECORD", "", "", "")
			' A No answer leaves the screen as it is, with the checked values already written
			' back, and nothing registered.
			If intRtn = MsgBoxResult.No Then
				Exit Sub
			End If
			
			'画面の値をレコードに設定する
			intRtn = AddScreen()
			' AddScreen returns rcNormalError only for the errExist error number. The
			' member-number item is therefore flagged as the cause before the screen is refreshed
			' and SetFocusErrItem runs.
			If intRtn = IxneVo.rtnCodeConstants.rcNormalError Then
				m_screen(GetItemInfo(m_screen, "txtMemberNo")).IsError_Renamed = True
				Call IxneVo.SetScreenValue(Me, m_screen)
				Call IxneVo.SetFocusErrItem(Me, m_screen)
			Else
				
				'キーを明細リストに設定
				Call IxneVo.SetListKey(g_memberRecord.GetPrimaryKey)
				
				' 画面クリア
				record = New clsMemberRecord
				' The fresh record carries over only schoolNo, taken from g_keyMemberScreen, so
				' the next entry starts with the same school number and every other field blank.
				record.schoolNo = IxneVo.g_keyMemberScreen.schoolNo
				Call IxneVo.SetMemberScreen(record)
				' The next entry is a new member, not the acquisition record just registered.
				lblSyutokuKey.Text = ""
				' Setting new mode before InitProc also decides what the next AddScreen passes to
				' AddMemberRecord and whether it stamps a version. InitProc in clear mode would
				' take the new-screen branch even without this mode change.
				Call IxneVo.SetActionMode(IxneVo.actionConstants.actNew)
				Call InitProc(IxneVo.initProcConstants.initClear)
				
				'１項目目にフォーカスセットする
				Call IxneVo.TopFocus(m_tabOrder)
				
			End If
		End If
		
		record = Nothing
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "cmdRegist_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' The Boolean from EndProc is not used here. If the user declines to discard changes, EndProc
	''' has not closed anything, and the form simply stays open.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		
		On Error GoTo ErrorHandler
		
		Call EndProc(IxneVo.endProcConstants.endExit)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' Same close path as the Close button: exit mode, with the prompt about unsaved screen edits.
	''' </summary>
	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		
		On Error GoTo ErrorHandler
		
		Call EndProc(IxneVo.endProcConstants.endExit)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' Exit from the menu uses quit mode. Quit mode checks table-level changes instead of screen
	''' edits and ends the whole application through AppQuit, rather than closing only this form.
	''' </summary>
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		
		On Error GoTo ErrorHandler
		
		Call EndProc(IxneVo.endProcConstants.endQuit)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' Cut, copy and paste act on whichever control on this form has focus when the menu item is
	''' chosen.
	''' </summary>
	Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
		
		On Error GoTo ErrorHandler
		
		Call IxneVo.mnuEditCut(Me.ActiveControl)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuCut_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
		
		On Error GoTo ErrorHandler
		
		Call IxneVo.mnuEditCopy(Me.ActiveControl)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuCopy_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
		
		On Error GoTo ErrorHandler
		
		Call IxneVo.mnuEditPaste(Me.ActiveControl)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuPaste_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' Clear re-runs initialisation in clear mode, and clear mode always takes the new-screen
	''' branch of InitProc. m_screen is replaced and this handler shows no prompt before doing so.
	''' </summary>
	Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
		
		On Error GoTo ErrorHandler
		
		'初期処理
		Call InitProc(IxneVo.initProcConstants.initClear)
		
		'１項目目にフォーカスセットする
		Call IxneVo.TopFocus(m_tabOrder)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		
		On Error GoTo ErrorHandler
		
		' hProcess is shared outside this form. A help process is started only when none has been
		' started yet or the last one has exited, so repeated clicks while help is open do not
		' launch more copies.
		If IsNothing(hProcess) Then
			hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
		Else
			If hProcess.HasExited Then
                hProcess = Nothing
                hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
			End If
		End If
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
		
		On Error GoTo ErrorHandler
		
		Call IxneVo.Forward(My.Forms.frmAbout, Me)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	
	''' <summary>
	''' Common target of the TextChanged and SelectedIndexChanged handlers below. While InitProc is
	''' filling the controls, its init-run flag is set, so the changes it causes are dropped here
	''' instead of being treated as user edits. Error labels are built from the control id; for
	''' example, a failure for the birth year box is reported as "txtBirthY_Change".
	''' </summary>
	Private Sub Control_Change(ByVal ctrlId As String)
		
		On Error GoTo ErrorHandler
		
		If IxneVo.IsInitRun = True Then
			Exit Sub
		End If
		
		Call IxneVo.DoChange(Me, m_screen, ctrlId, m_tabOrder)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' txtSchoolNo gets change, key-press and enter handling like the other fields, but it is not
	''' in m_tabOrder.
	''' </summary>
	Private Sub txtSchoolNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNo.TextChanged
		Call Control_Change("txtSchoolNo")
	End Sub
	
	Private Sub txtMemberNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMemberNo.TextChanged
		Call Control_Change("txtMemberNo")
	End Sub
	
	Private Sub txtNameKana_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNameKana.TextChanged
		Call Control_Change("txtNameKana")
	End Sub
	
	Private Sub txtNameKanji_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNameKanji.TextChanged
		Call Control_Change("txtNameKanji")
	End Sub
	
	Private Sub cboBirthG_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBirthG.SelectedIndexChanged
		Call Control_Change("cboBirthG")
	End Sub
	
	Private Sub txtBirthY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBirthY.TextChanged
		Call Control_Change("txtBirthY")
	End Sub
	
	Private Sub txtBirthM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBirthM.TextChanged
		Call Control_Change("txtBirthM")
	End Sub
	
	Private Sub txtBirthD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBirthD.TextChanged
		Call Control_Change("txtBirthD")
	End Sub
	
	Private Sub cboSex_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSex.SelectedIndexChanged
		Call Control_Change("cboSex")
	End Sub
	
	Private Sub cboGetG_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGetG.SelectedIndexChanged
		Call Control_Change("cboGetG")
	End Sub
	
	Private Sub txtGetY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGetY.TextChanged
		Call Control_Change("txtGetY")
	End Sub
	
	Private Sub txtGetM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGetM.TextChanged
		Call Control_Change("txtGetM")
	End Sub
	
	Private Sub txtGetD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGetD.TextChanged
		Call Control_Change("txtGetD")
	End Sub
	
	Private Sub cboRetireG_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRetireG.SelectedIndexChanged
		Call Control_Change("cboRetireG")
	End Sub
	
	Private Sub txtRetireY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetireY.TextChanged
		Call Control_Change("txtRetireY")
	End Sub
	
	Private Sub txtRetireM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetireM.TextChanged
		Call Control_Change("txtRetireM")
	End Sub
	
	Private Sub txtRetireD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetireD.TextChanged
		Call Control_Change("txtRetireD")
	End Sub
	
	Private Sub txtKisonenNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKisonenNo.TextChanged
		Call Control_Change("txtKisonenNo")
	End Sub
	
	Private Sub txtPostNo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostNo1.TextChanged
		Call Control_Change("txtPostNo1")
	End Sub
	
	Private Sub txtPostNo2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostNo2.TextChanged
		Call Control_Change("txtPostNo2")
	End Sub
	
	Private Sub txtAddressKana1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKana1.TextChanged
		Call Control_Change("txtAddressKana1")
	End Sub
	
	Private Sub txtAddressKana2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKana2.TextChanged
		Call Control_Change("txtAddressKana2")
	End Sub
	
	Private Sub txtAddressKana3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKana3.TextChanged
		Call Control_Change("txtAddressKana3")
	End Sub
	
	Private Sub txtAddressKanji1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKanji1.TextChanged
		Call Control_Change("txtAddressKanji1")
	End Sub
	
	Private Sub txtAddressKanji2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKanji2.TextChanged
		Call Control_Change("txtAddressKanji2")
	End Sub
	
	Private Sub txtAddressKanji3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKanji3.TextChanged
		Call Control_Change("txtAddressKanji3")
	End Sub
	
	''' <summary>
	''' Form-level KeyDown passes each key code and this window's handle to CallHelpTop.
	''' </summary>
	Private Sub frmMemberRegist_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		On Error GoTo ErrorHandler
		
		KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' Shared key filter. KeyAscii is passed ByRef, so DoKeyPress can replace the character or set
	''' it to zero, and the calling wrapper writes the result back into the event.
	''' </summary>
	Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
		
		On Error GoTo ErrorHandler
		
		Call IxneVo.DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	''' <summary>
	''' Each KeyPress wrapper turns the character into a code, lets Control_KeyPress edit it, and
	''' writes it back with Chr. A result of 0 marks the key as handled, so the control never
	''' receives it; for example, if DoKeyPress zeroes a letter typed into txtSchoolNo, nothing
	''' appears in the box.
	''' </summary>
	Private Sub txtSchoolNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolNo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtSchoolNo")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtMemberNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMemberNo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtMemberNo")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtNameKana_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNameKana.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtNameKana")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtNameKanji_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNameKanji.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtNameKanji")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub cboBirthG_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboBirthG.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "cboBirthG")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtBirthY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBirthY.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtBirthY")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtBirthM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBirthM.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtBirthM")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtBirthD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBirthD.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtBirthD")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub cboSex_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSex.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "cboSex")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub cboGetG_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboGetG.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "cboGetG")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtGetY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGetY.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtGetY")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtGetM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGetM.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtGetM")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtGetD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGetD.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtGetD")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub cboRetireG_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboRetireG.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "cboRetireG")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtRetireY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetireY.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtRetireY")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtRetireM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetireM.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtRetireM")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtRetireD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetireD.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtRetireD")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtKisonenNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKisonenNo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtKisonenNo")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtPostNo1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPostNo1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtPostNo1")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtPostNo2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPostNo2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtPostNo2")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtAddressKana1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAddressKana1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtAddressKana1")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtAddressKana2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAddressKana2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtAddressKana2")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtAddressKana3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAddressKana3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtAddressKana3")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtAddressKanji1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAddressKanji1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtAddressKanji1")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtAddressKanji2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAddressKanji2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtAddressKanji2")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtAddressKanji3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAddressKanji3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Call Control_KeyPress(KeyAscii, "txtAddressKanji3")
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Enter events, not GotFocus, are routed here, and DoGotFocus receives the form, m_screen and
	''' the control id. Errors are labelled with the control id plus "_GotFocus".
	''' </summary>
	Private Sub Control_GotFocus(ByVal ctrlId As String)
		
		On Error GoTo ErrorHandler
		
		Call IxneVo.DoGotFocus(Me, m_screen, ctrlId)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	Private Sub txtSchoolNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNo.Enter
		Call Control_GotFocus("txtSchoolNo")
	End Sub
	
	Private Sub txtMemberNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMemberNo.Enter
		Call Control_GotFocus("txtMemberNo")
	End Sub
	
	Private Sub txtNameKana_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNameKana.Enter
		Call Control_GotFocus("txtNameKana")
	End Sub
	
	Private Sub txtNameKanji_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNameKanji.Enter
		Call Control_GotFocus("txtNameKanji")
	End Sub
	
	Private Sub cboBirthG_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBirthG.Enter
		Call Control_GotFocus("cboBirthG")
	End Sub
	
	Private Sub txtBirthY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBirthY.Enter
		Call Control_GotFocus("txtBirthY")
	End Sub
	
	Private Sub txtBirthM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBirthM.Enter
		Call Control_GotFocus("txtBirthM")
	End Sub
	
	Private Sub txtBirthD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBirthD.Enter
		Call Control_GotFocus("txtBirthD")
	End Sub
	
	Private Sub cboSex_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSex.Enter
		Call Control_GotFocus("cboSex")
	End Sub
	
	Private Sub cboGetG_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGetG.Enter
		Call Control_GotFocus("cboGetG")
	End Sub
	
	Private Sub txtGetY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGetY.Enter
		Call Control_GotFocus("txtGetY")
	End Sub
	
	Private Sub txtGetM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGetM.Enter
		Call Control_GotFocus("txtGetM")
	End Sub
	
	Private Sub txtGetD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGetD.Enter
		Call Control_GotFocus("txtGetD")
	End Sub
	
	Private Sub txtRetireY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetireY.Enter
		Call Control_GotFocus("txtRetireY")
	End Sub
	
	Private Sub cboRetireG_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRetireG.Enter
		Call Control_GotFocus("cboRetireG")
	End Sub
	
	Private Sub txtRetireM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetireM.Enter
		Call Control_GotFocus("txtRetireM")
	End Sub
	
	Private Sub txtRetireD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetireD.Enter
		Call Control_GotFocus("txtRetireD")
	End Sub
	
	Private Sub txtKisonenNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKisonenNo.Enter
		Call Control_GotFocus("txtKisonenNo")
	End Sub
	
	Private Sub txtPostNo1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostNo1.Enter
		Call Control_GotFocus("txtPostNo1")
	End Sub
	
	Private Sub txtPostNo2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostNo2.Enter
		Call Control_GotFocus("txtPostNo2")
	End Sub
	
	Private Sub txtAddressKana1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKana1.Enter
		Call Control_GotFocus("txtAddressKana1")
	End Sub
	
	Private Sub txtAddressKana2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKana2.Enter
		Call Control_GotFocus("txtAddressKana2")
	End Sub
	
	Private Sub txtAddressKana3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKana3.Enter
		Call Control_GotFocus("txtAddressKana3")
	End Sub
	
	Private Sub txtAddressKanji1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKanji1.Enter
		Call Control_GotFocus("txtAddressKanji1")
	End Sub
	
	Private Sub txtAddressKanji2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKanji2.Enter
		Call Control_GotFocus("txtAddressKanji2")
	End Sub
	
	Private Sub txtAddressKanji3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressKanji3.Enter
		Call Control_GotFocus("txtAddressKanji3")
	End Sub
	
	''' <summary>
	''' The kanji name and address boxes call this. Each passes itself as the source and its kana
	''' counterpart as the destination to DoKeyDown: txtNameKanji with txtNameKana, txtAddressKanji1
	''' with txtAddressKana1, and so on. Changing a pair changes which kana box DoKeyDown works
	''' with.
	''' </summary>
	Private Sub Control_KeyDown(ByVal ctrlId As String, ByRef txtSrc As System.Windows.Forms.TextBox, ByRef txtDest As System.Windows.Forms.TextBox)
		
		On Error GoTo ErrorHandler
		
		Call IxneVo.DoKeyDown(txtSrc, txtDest)
		
		Exit Sub
		
ErrorHandler: 
		
		Call IxneVo.CallSysErrMsg(Me.Name, ctrlId & "_KeyDown", "重度のエラーが発生しました。")
		Call IxneVo.AppQuit(Me)
		
	End Sub
	
	Private Sub txtNameKanji_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNameKanji.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Call Control_KeyDown("txtNameKanji", txtNameKanji, txtNameKana)
		
	End Sub
	
	Private Sub txtAddressKanji1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAddressKanji1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Call Control_KeyDown("txtAddressKanji1", txtAddressKanji1, txtAddressKana1)
		
	End Sub

    Private Sub txtAddressKanji2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAddressKanji2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Call Control_KeyDown("txtAddressKanji2", txtAddressKanji2, txtAddressKana2)
		
	End Sub

    Private Sub txtAddressKanji3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAddressKanji3.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Call Control_KeyDown("txtAddressKanji3", txtAddressKanji3, txtAddressKana3)
		
	End Sub

#End Region
	
#Region "フォーム固有処理 "
	'-------------------------------------------------------------------------------
	' メイン画面処理
	'-------------------------------------------------------------------------------
	
	Private Sub InitProc(ByVal initMode As IxneVo.initProcConstants)
		
		' Builds or resets the screen. The init-run flag is set first and cleared last, so that
		' TextChanged and SelectedIndexChanged events raised while the controls are filled are
		' dropped by Control_Change. In between, the steps run in this order: fill the combos,
		' take a fresh m_screen from g_memberScreen, attach the mouse handlers on load only,
		' choose the new or edit layout, reset change tracking, rebuild the tab order and update
		' the menus.
		Call IxneVo.SetInitRun()
		
		'コンボボックスの設定
		Call SetCombo()
		
		'画面の初期化
		m_screen = g_memberScreen.Clone
		
		' Handlers are attached only on load. Running AddHandler again on every clear would attach
		' the same handler again, and it would then run once per attachment.
		If initMode = IxneVo.initProcConstants.initLoad Then
			'コントロールへのイベント設定
			Call SetEvent()
		End If
		
		' In new mode the layout is always InitNewScreen. In any other mode, a clear also gets
		' InitNewScreen and only a load gets InitEditScreen. Example: a form opened in edit mode
		' shows the edit layout on load, but mnuClear_Click then shows the new layout, while the
		' action mode stays as it was unless lblSyutokuKey holds text.
		If IxneVo.GetActionMode = IxneVo.actionConstants.actNew Then
			Call IxneVo.InitNewScreen(Me, m_screen, ToolTip1)
		Else
			If initMode = IxneVo.initProcConstants.initClear Then
				Call IxneVo.InitNewScreen(Me, m_screen, ToolTip1)
			Else
				Call IxneVo.InitEditScreen(Me, m_screen, ToolTip1)
			End If
		End If
		
		' A non-empty lblSyutokuKey switches the mode to new after the layout has been chosen. On
		' a load in edit mode, the edit layout is therefore shown, yet a later AddScreen passes
		' new mode and stamps a version. cmdRegist_Click blanks the label before its clear, so
		' this switch does not happen there.
		If IxneVo.IsNullStr(lblSyutokuKey.Text) = False Then
			Call IxneVo.SetActionMode(IxneVo.actionConstants.actNew)
		End If
		
		'画面の明細部変更前の状態を保持する
		Call IxneVo.ResetScreenChange()
		
		'Tabオーダーの設定
		Call SetTabOrder()
		
		'メニューの制御
		Call IxneVo.SetMenu(Me)
		
		Call IxneVo.ResetInitRun()
		
	End Sub
	
	''' <summary>
	''' Returns False when the user chooses to keep the form and True otherwise. Exit mode guards
	''' unsaved screen edits through IsScreenChange and closes only this form. Quit mode guards
	''' table-level changes through IsTableChange and ends the application. This function has no
	''' error trap of its own, so its errors reach the calling handler's trap.
	''' </summary>
	Private Function EndProc(ByVal endMode As IxneVo.endProcConstants) As Boolean
		Dim ret As Integer
		
		If endMode = IxneVo.endProcConstants.endExit Then
			
			If IxneVo.IsScreenChange Then
                ret = CallUserMsg("UC_CANCEL_RECORD", "", "", "")
                ' Only an explicit No keeps the form; any other answer falls through to closing.
                ' m_tabOrder and m_screen are released before FrmClose.
                If ret = Windows.Forms.DialogResult.No Then
                    EndProc = False
                    Exit Function
                End If
            End If
            '終了の場合
            m_tabOrder = Nothing
            m_screen = Nothing
            Call IxneVo.FrmClose(Me)
        Else
            If IsTableChange() = True Then
                ' The quit prompt passes "加入者情報" as its first message parameter, with the other
                ' two left empty.
                ret = CallUserMsg("UC_CANCEL_TABLE", "加入者情報", "", "")
                If ret = Windows.Forms.DialogResult.No Then
                    EndProc = False
                    Exit Function
                End If
            End If
            Call IxneVo.AppQuit(Me) 'アプリケーション終了
		End If
		
		EndProc = True
		
	End Function
	
	'-------------------------------------------------------------------------------
	' 機能：Tabオーダーの検索を容易にする為、コレクションにTabオーダーを設定する
	' 引数：
	' 戻値：
	' 備考：
	'-------------------------------------------------------------------------------
	Private Sub SetTabOrder()
		
		' A new Collection is built on each InitProc run. Its add order is the order passed to
		' TopFocus, DoChange and DoKeyPress: it starts at txtMemberNo, which is item 1 because
		' Collection indices start at 1, and ends with the two buttons. Each kanji box comes
		' before its kana pair, and txtSchoolNo is absent.
		m_tabOrder = New Collection
		
		m_tabOrder.Add(Me.txtMemberNo)
		m_tabOrder.Add(Me.txtNameKanji)
		m_tabOrder.Add(Me.txtNameKana)
		m_tabOrder.Add(Me.cboBirthG)
		m_tabOrder.Add(Me.txtBirthY)
		m_tabOrder.Add(Me.txtBirthM)
		m_tabOrder.Add(Me.txtBirthD)
		m_tabOrder.Add(Me.cboSex)
		m_tabOrder.Add(Me.cboGetG)
		m_tabOrder.Add(Me.txtGetY)
		m_tabOrder.Add(Me.txtGetM)
		m_tabOrder.Add(Me.txtGetD)
		m_tabOrder.Add(Me.cboRetireG)
		m_tabOrder.Add(Me.txtRetireY)
		m_tabOrder.Add(Me.txtRetireM)
		m_tabOrder.Add(Me.txtRetireD)
		m_tabOrder.Add(Me.txtKisonenNo)
		m_tabOrder.Add(Me.txtPostNo1)
		m_tabOrder.Add(Me.txtPostNo2)
		m_tabOrder.Add(Me.txtAddressKanji1)
		m_tabOrder.Add(Me.txtAddressKana1)
		m_tabOrder.Add(Me.txtAddressKanji2)
		m_tabOrder.Add(Me.txtAddressKana2)
		m_tabOrder.Add(Me.txtAddressKanji3)
		m_tabOrder.Add(Me.txtAddressKana3)
		
        m_tabOrder.Add(Me.cmdRegist)
		m_tabOrder.Add(Me.cmdClose)
		
	End Sub
	
	'-------------------------------------------------------------------------------
	' 機能：入力チェック処理
	' 引数：
	' 戻値：rcNormal:入力OK　rcNormalError:入力エラー
	' 備考：チェック中にエラーが発生した場合には画面に退避した
	'-------------------------------------------------------------------------------
	Private Function Validate_Renamed() As IxneVo.rtnCodeConstants
		
		' Check in two phases. The screen-wide ValidateScreen runs first. Only if it records
		' nothing do the per-field and cross-field checks run, so their messages appear only once
		' the screen-wide check passes. Errors collect in ex, and each phase shows them through
		' CallErrorMessage.
		Dim ex As New clsValidateException
		
		' Starts as rcNormal; only an error recorded in ex changes the result.
		Validate_Renamed = IxneVo.rtnCodeConstants.rcNormal
		
		'項目クリア
		Call IxneVo.ClearScreenError(m_screen)
		
		'入力チェック
		Call ValidateScreen(Me, m_screen, ex)
		' スクリーン上の全項目をチェック（型・必須・存在チェック等）
		If ex.IsError_Renamed() Then
			Call ex.CallErrorMessage()
			Validate_Renamed = IxneVo.rtnCodeConstants.rcNormalError
		Else
			' スクリーン単項目チェックを行う
			Call ValidateMemberNo(m_screen, "txtMemberNo", ex)
			Call ValidateNameKana(m_screen, "txtNameKana", ex)
			Call ValidateNameKanji(m_screen, "txtNameKanji", ex)
			' The three era-based dates use the same helper. Each call takes a caption, then the
			' era combo and the year, month and day boxes of that date.
			Call ValidateGYMD("加入者生年月日", m_screen, "cboBirthG", "txtBirthY", "txtBirthM", "txtBirthD", ex)
			Call ValidateGYMD("取得年月日", m_screen, "cboGetG", "txtGetY", "txtGetM", "txtGetD", ex)
			Call ValidateGYMD("退職年月日", m_screen, "cboRetireG", "txtRetireY", "txtRetireM", "txtRetireD", ex)
			
			' 関連チェック
			Call ValidateCompareGYMD(m_screen, "加入者生年月日", "取得年月日", "cboBirthG", "txtBirthY", "txtBirthM", "txtBirthD", "cboGetG", "txtGetY", "txtGetM", "txtGetD", IxneVo.CompareGymdConstants.compareGE, ex)
			' The order checks pair birth with acquisition and acquisition with retirement.
			' compareGE and compareLE select the direction of each comparison, and the two
			' captions name the dates involved.
			Call ValidateCompareGYMD(m_screen, "取得年月日", "退職年月日", "cboGetG", "txtGetY", "txtGetM", "txtGetD", "cboRetireG", "txtRetireY", "txtRetireM", "txtRetireD", IxneVo.CompareGymdConstants.compareLE, ex)
			' ValidateRelationInput takes up to six item ids, and empty strings fill the unused
			' slots. Here the two postal-code parts are checked together; the next call checks the
			' three kana and three kanji address lines together.
			Call ValidateRelationInput(m_screen, ex, "txtPostNo1", "txtPostNo2", "", "", "", "")
			Call ValidateRelationInput(m_screen, ex, "txtAddressKana1", "txtAddressKana2", "txtAddressKana3", "txtAddressKanji1", "txtAddressKanji2", "txtAddressKanji3")
            Call ValidateAddressKana(m_screen, "txtAddressKana1", "txtAddressKana2", "txtAddressKana3", ex)
            Call ValidateAddressKanji(m_screen, "txtAddressKanji1", "txtAddressKanji2", "txtAddressKanji3", ex)

			If ex.IsError_Renamed() Then
				Call ex.CallErrorMessage()
				Validate_Renamed = IxneVo.rtnCodeConstants.rcNormalError
			End If
		End If
		
		'例外エラーオブジェクト解放
		ex = Nothing
		
	End Function
	
	'-------------------------------------------------------------------------------
	' 機能：登録処理
	' 引数：
	' 戻値：rtnCodeConstants.rcNormalError --- 重複エラー
	'-------------------------------------------------------------------------------
	Public Function AddScreen() As IxneVo.rtnCodeConstants
		
		' Copies the checked m_screen values into a clsMemberRecord and adds it to g_memberList.
		' The record starts from what g_memberRecord holds, so any field not assigned here keeps
		' that value. Era-based dates are combined with JoinGYMD from the era, year, month and day
		' items. Returns rcNormal, or rcNormalError when the add raises errExist.
		Dim record As New clsMemberRecord
		
		record = g_memberRecord
		
        record.schoolNo = IxneVo.GetItemValue(m_screen, "txtSchoolNo")
		record.memberNo = IxneVo.GetItemValue(m_screen, "txtMemberNo")
		record.nameKanji = IxneVo.GetItemValue(m_screen, "txtNameKanji")
		record.nameKana = IxneVo.GetItemValue(m_screen, "txtNameKana")
		record.birthGymd = JoinGYMD(IxneVo.GetItemValue(m_screen, "cboBirthG"), _
									IxneVo.GetItemValue(m_screen, "txtBirthY"), _
									IxneVo.GetItemValue(m_screen, "txtBirthM"), _
									IxneVo.GetItemValue(m_screen, "txtBirthD"))
		record.sex = IxneVo.GetItemValue(m_screen, "cboSex")
		record.getGymd = JoinGYMD(IxneVo.GetItemValue(m_screen, "cboGetG"), _
								  IxneVo.GetItemValue(m_screen, "txtGetY"), _
								  IxneVo.GetItemValue(m_screen, "txtGetM"), _
								  IxneVo.GetItemValue(m_screen, "txtGetD"))
		record.retireGymd = JoinGYMD(IxneVo.GetItemValue(m_screen, "cboRetireG"), _
									 IxneVo.GetItemValue(m_screen, "txtRetireY"), _
									 IxneVo.GetItemValue(m_screen, "txtRetireM"), _
									 IxneVo.GetItemValue(m_screen, "txtRetireD"))
		record.kisonenNo = IxneVo.GetItemValue(m_screen, "txtKisonenNo")
		' The postal code is the two parts joined as text, for example "123" and "4567" give
		' "1234567".
		record.postNo = IxneVo.GetItemValue(m_screen, "txtPostNo1") & IxneVo.GetItemValue(m_screen, "txtPostNo2")
		record.addressKanji1 = IxneVo.GetItemValue(m_screen, "txtAddressKanji1")
		record.addressKanji2 = IxneVo.GetItemValue(m_screen, "txtAddressKanji2")
		record.addressKanji3 = IxneVo.GetItemValue(m_screen, "txtAddressKanji3")
		record.addressKana1 = IxneVo.GetItemValue(m_screen, "txtAddressKana1")
		record.addressKana2 = IxneVo.GetItemValue(m_screen, "txtAddressKana2")
		record.addressKana3 = IxneVo.GetItemValue(m_screen, "txtAddressKana3")
        ' A version is stamped only when registering in new mode; in any other mode the record
        ' keeps the version it already carried.
        If IxneVo.GetActionMode() = actionConstants.actNew Then
            record.version = GetAppVersion1()
        End If

        'エラートラップ開始
        On Error GoTo ErrorHandler

        ' If this raises errExist, nothing below it runs: AddRegistGymd is not called and the
        ' table is not flagged as changed.
        IxneVo.AddMemberRecord(IxneVo.g_memberList, record, IxneVo.GetActionMode)

        IxneVo.g_syutokuList.AddRegistGymd(lblSyutokuKey.Text)

        ' SetTableChange runs only after a successful add; EndProc's quit path checks
        ' IsTableChange before ending the application.
        IxneVo.SetTableChange()

        AddScreen = IxneVo.rtnCodeConstants.rcNormal

' Both success and the duplicate case leave through here.
NORMAL_EXIT:
        record = Nothing
        Exit Function
ErrorHandler:
		
		Dim objError As IxneVo.errObjType
		
		' SaveError captures the current error into objError. errExist becomes a return code, and
		' every other number is passed on through ThrowError.
		Call IxneVo.SaveError(objError)
		If objError.Number = IxneVo.errConstants.errExist Then
			AddScreen = IxneVo.rtnCodeConstants.rcNormalError
			GoTo NORMAL_EXIT
		End If
		Call IxneVo.ThrowError(objError)
    End Function

    '-------------------------------------------------------------------------------
    ' 機能：コンボボックスの設定
    ' 引数：
    ' 戻り値：なし
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub SetCombo()

        Call IxneVo.SetComboListAddBlank(Me.cboBirthG, "J_YEAR", -1)
        Call IxneVo.SetComboListAddBlank(Me.cboSex, "SEX", -1)
        ' Birth uses a different era list key from acquisition and retirement, which share one, so
        ' the eras offered for birth can differ from the other two dates.
        Call IxneVo.SetComboListAddBlank(Me.cboGetG, "J_YEAR_2", -1)
        Call IxneVo.SetComboListAddBlank(Me.cboRetireG, "J_YEAR_2", -1)

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：前ゼロ付与フォーマット
    ' 引数：コントロール名
    ' 戻り値：
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub FrontZeroAddFormat()

        ' DoLostFocus is called directly for txtMemberNo and txtKisonenNo, with the value from
        ' MakeFrontZeroAddFormat, because cmdRegist_Click needs both fields formatted before
        ' GetScreenValue reads the controls.
        Call IxneVo.DoLostFocus(Me, m_screen, "txtMemberNo", MakeFrontZeroAddFormat(m_screen, "txtMemberNo"))
        Call IxneVo.DoLostFocus(Me, m_screen, "txtKisonenNo", MakeFrontZeroAddFormat(m_screen, "txtKisonenNo"))

    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：空白文字のカナスペース変換
    ' 引数：コントロール名
    ' 戻り値：
    ' 備考：
    '-------------------------------------------------------------------------------
    Private Sub SpaceEdit()

        ' Name and address boxes are normalised in place: kana boxes through EditKanaSpace and
        ' kanji boxes through EditKanjiSpace. Writing to Text raises TextChanged whenever the
        ' value actually changes.
        txtNameKana.Text = EditKanaSpace(txtNameKana.Text)
        txtNameKanji.Text = EditKanjiSpace(txtNameKanji.Text)

        txtAddressKana1.Text = EditKanaSpace(txtAddressKana1.Text)
        txtAddressKana2.Text = EditKanaSpace(txtAddressKana2.Text)
        txtAddressKana3.Text = EditKanaSpace(txtAddressKana3.Text)

        txtAddressKanji1.Text = EditKanjiSpace(txtAddressKanji1.Text)
        txtAddressKanji2.Text = EditKanjiSpace(txtAddressKanji2.Text)
        txtAddressKanji3.Text = EditKanjiSpace(txtAddressKanji3.Text)

    End Sub

    '--------------------------------------------------------------------------------
    '機能：コントロールへのイベント設定
    '引数：なし
    '戻値：なし
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub SetEvent()

        ' Hooks the tooltip handling. The form and every TextBox, ComboBox, ListBox, CheckBox and
        ' GroupBox found at any depth get the same MouseMove and MouseLeave handlers. GroupBoxes
        ' are included so that pointer movement over them reaches Control_MouseMove, which then
        ' looks up the child under the pointer. Each call adds another set of handlers, so
        ' InitProc calls this on load only.
        Dim ctls() As Control
        ctls = GetAllControls(Me)

        AddHandler Me.MouseMove, AddressOf Control_MouseMove
        AddHandler Me.MouseLeave, AddressOf Control_MouseLeave

        For Each Ctl As Control In ctls
            If TypeOf Ctl Is TextBox Or _
               TypeOf Ctl Is ComboBox Or _
               TypeOf Ctl Is ListBox Or _
               TypeOf Ctl Is CheckBox Or _
               TypeOf Ctl Is GroupBox Then

                AddHandler Ctl.MouseMove, AddressOf Control_MouseMove
                AddHandler Ctl.MouseLeave, AddressOf Control_MouseLeave

            End If
        Next Ctl

    End Sub

    '--------------------------------------------------------------------------------
    '機能：コントロールをすべて返す
    '引数：topからのコントロール
    '戻値：Control()
    '備考：
    '--------------------------------------------------------------------------------
    Public Function GetAllControls(ByVal top As Control) As Control()
        'list用の配列を作成
        Dim lst As ArrayList = New ArrayList()

        ' Depth-first walk in which each child is added before its own descendants. Example: if
        ' the form holds a GroupBox G containing TextBox T, followed by Button B, the result is G,
        ' T, B. A control with no children yields an empty array.
        For Each Ctl As Control In top.Controls
            'リストに追加
            lst.Add(Ctl)
            'この子コントロールの子コントロールを取得
            lst.AddRange(GetAllControls(Ctl))
        Next

        'array型にして返す
        Return DirectCast(lst.ToArray(GetType(Control)), Control())

    End Function

    '--------------------------------------------------------------------------------
    '機能：コントロールでマウスが動いた（すべてのコントロール）
    '引数：なし
    '戻値：なし
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub Control_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim strToolTip As String = ""
        Dim pnt As New Point(e.X, e.Y)
        Dim c As Control
        Dim show_pnt As Point

        ' sender is late-bound here. For the form or a GroupBox, GetChildAtPoint finds the child
        ' under the pointer; when there is none, c is the sender itself. Example: moving over
        ' empty space inside a GroupBox leaves c as the GroupBox, which is not one of the four
        ' field types, so the shown flag is cleared.
        c = sender.GetChildAtPoint(pnt)
        If c Is Nothing Then
            c = CType(sender, Control)
        End If

        ' The tip is anchored at the control's left edge, just below its bottom, in the control's
        ' own coordinates; for a TextBox 20 pixels high this is (0, 20).
        show_pnt = New Point(0, c.Height)

        If TypeOf c Is TextBox Or _
            TypeOf c Is ComboBox Or _
            TypeOf c Is ListBox Or _
            TypeOf c Is CheckBox Then

            'ToolTipに現在のマウスポインタの下にあるコントロールを表示
            strToolTip = ToolTip1.GetToolTip(c)
            ' A field of the four types with no tooltip text leaves f_ToolTip as it was.
            If strToolTip <> "" Then
                If strToolTip.Length > 0 Then
                    ' f_ToolTip stops Show from being called on every mouse move. It is cleared
                    ' over a control outside these four types and when the mouse leaves a
                    ' control.
                    If f_ToolTip = False Then
                        ' The tip stays for 5000 milliseconds. Exit Sub then leaves the flag set
                        ' for as long as the pointer moves over fields of these types.
                        ToolTip1.Show(strToolTip, c, show_pnt, 5000)
                        f_ToolTip = True
                    End If
                    Exit Sub
                End If
            End If
        Else
            f_ToolTip = False
        End If

    End Sub

    '--------------------------------------------------------------------------------
    '機能：コントロールからマウスが離れた（すべてのコントロール）
    '引数：なし
    '戻値：なし
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub Control_MouseLeave(sender As Object, e As System.EventArgs)

        ' Turning Active off and on hides the tip now showing and leaves the ToolTip usable.
        ' f_ToolTip is cleared as well.
        ToolTip1.Active = False
        ToolTip1.Active = True
        f_ToolTip = False

    End Sub

#End Region
	
End Class
