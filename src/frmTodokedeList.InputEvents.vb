' Routes user input on this screen (menu clicks, value changes, key presses and focus entry on the
' six input controls) into shared helpers that pass the control's name, m_screen and m_tabOrder to
' the common DoChange, DoKeyPress and DoGotFocus routines. InitProc sets up the shared state in a
' fixed order: it raises the init-run flag, takes the list snapshots on first load, clones the
' screen, fills the combos and clears the list. Change events raised while it fills controls
' therefore stop before DoChange. SetList builds m_screenList from the global lists for the code
' selected in cboIdoType. EndProc puts the snapshot back when the user abandons unsaved table
' edits.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Friend Class frmTodokedeList
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Keeps at most one help viewer process in hProcess. It starts one when none is recorded or
	''' the recorded one has exited; while it is still running, a click does nothing.
	''' </summary>
	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		On Error GoTo ErrorHandler
		
		If IsNothing(hProcess) Then
			' =============================================
			' 起動状態ではない場合
			' =============================================
			hProcess = Process.Start(g_helpProvider.HelpNamespace)
		Else
			' =============================================
			' 起動している場合
			' =============================================
			If hProcess.HasExited Then
				' 既に終了していた場合
				hProcess = Nothing
				' The exited process object is dropped before a new one is started, so hProcess
				' always refers to the latest launch.
				hProcess = Process.Start(g_helpProvider.HelpNamespace)
			End If
		End If
		
		Exit Sub
		
ErrorHandler: 
		' Any failure here, including a failed Process.Start, is reported and ends the
		' application.
		Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Shows frmAbout through Forward, passing this form as the caller.
	''' </summary>
	Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
		On Error GoTo ErrorHandler
		
		' フォームの表示
		Call Forward(frmAbout, Me)
		
		Exit Sub
		
ErrorHandler: 
		Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	
	''' <summary>
	''' Shared body of the change handlers. Tab order, command locking and command state are
	''' refreshed on every change, including changes made during initialization. Only DoChange is
	''' skipped while IsInitRun is set.
	''' </summary>
	Private Sub Control_Change(ByVal ctrlId As String)
		On Error GoTo ErrorHandler
		
		' Tab Order の再設定
		Call SetTabOrder()
		Call SetCmdLocked()
		Call SetCommand()
		
		' InitProc sets this flag before it fills the combos and clears it at the end, so
		' programmatic value changes during setup do not reach DoChange.
		If IsInitRun = True Then
			Exit Sub
		End If
		
		Call DoChange(Me, m_screen, ctrlId, m_tabOrder)
		
		Exit Sub
		
ErrorHandler: 
		' The error source is built from the control name; for example, "txtTaisyouYearM" is
		' reported as "txtTaisyouYearM_Change".
		Call CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Private Sub cboSchoolNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchoolNo.SelectedIndexChanged
		Call Control_Change("cboSchoolNo")
	End Sub
	
	Private Sub cboIdoType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboIdoType.SelectedIndexChanged
		On Error GoTo ErrorHandler
		
		' SelectIdoType runs before the shared change processing, so tab order, locking and
		' DoChange run after the type-dependent setup.
		Call SelectIdoType()
		
		Call Control_Change("cboIdoType")
		
		Exit Sub
		
ErrorHandler: 
		' Errors here are reported under the name "cboIdoType_Click", not the event's own name.
		Call CallSysErrMsg(Me.Name, "cboIdoType_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Private Sub cboTaisyouYearG_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaisyouYearG.SelectedIndexChanged
		Call Control_Change("cboTaisyouYearG")
	End Sub
	
	Private Sub txtTaisyouYearY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaisyouYearY.TextChanged
		Call Control_Change("txtTaisyouYearY")
	End Sub
	
	Private Sub txtTaisyouYearM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaisyouYearM.TextChanged
		Call Control_Change("txtTaisyouYearM")
	End Sub
	
	Private Sub txtTaisyouYearD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaisyouYearD.TextChanged
		Call Control_Change("txtTaisyouYearD")
	End Sub
	
	Private Sub frmTodokedeList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' KeyData divided by &H10000 keeps only the modifier bits: Shift gives 1, Ctrl gives 2,
		' Alt gives 4, and Ctrl+Shift gives 3.
		Dim KeyAscii As Short = eventArgs.KeyCode
		Dim ShiftConst As Short = eventArgs.KeyData \ &H10000
		On Error GoTo ErrorHandler
		
		' The form-level key code and window handle are passed to CallHelpTop.
		KeyAscii = CallHelpTop(KeyAscii, Handle.ToInt32)
		
		Exit Sub
		
ErrorHandler: 
		Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	''' <summary>
	''' KeyAscii is ByRef so DoKeyPress can replace the character or set it to 0.
	''' </summary>
	Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
		On Error GoTo ErrorHandler
		
		Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)
		
		Exit Sub
		
ErrorHandler: 
		Call CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Each KeyPress handler converts KeyChar to a code and lets the shared routine rewrite it. It
	''' writes the result back and marks the event handled when the code came back as 0, so the
	''' keystroke is swallowed and no character is inserted.
	''' </summary>
	Private Sub cboSchoolNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSchoolNo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "cboSchoolNo")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub cboIdoType_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboIdoType.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "cboIdoType")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub cboTaisyouYearG_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTaisyouYearG.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "cboTaisyouYearG")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtTaisyouYearY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaisyouYearY.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtTaisyouYearY")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtTaisyouYearM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaisyouYearM.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtTaisyouYearM")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtTaisyouYearD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaisyouYearD.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtTaisyouYearD")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Shared body of the Enter handlers. The control name tells DoGotFocus which screen item
	''' received focus.
	''' </summary>
	Private Sub Control_GotFocus(ByVal ctrlId As String)
		On Error GoTo ErrorHandler
		
		' MixMode 用
		Call DoGotFocus(Me, m_screen, ctrlId)
		
		Exit Sub
		
ErrorHandler: 
		Call CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Enter is the WinForms event used here for focus arrival.
	''' </summary>
	Private Sub cboSchoolNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchoolNo.Enter
		Call Control_GotFocus("cboSchoolNo")
	End Sub
	
	Private Sub cboIdoType_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboIdoType.Enter
		Call Control_GotFocus("cboIdoType")
	End Sub
	
	Private Sub cboTaisyouYearG_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaisyouYearG.Enter
		Call Control_GotFocus("cboTaisyouYearG")
	End Sub
	
	Private Sub txtTaisyouYearY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaisyouYearY.Enter
		Call Control_GotFocus("txtTaisyouYearY")
	End Sub
	
	Private Sub txtTaisyouYearM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaisyouYearM.Enter
		Call Control_GotFocus("txtTaisyouYearM")
	End Sub
	
	Private Sub txtTaisyouYearD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaisyouYearD.Enter
		Call Control_GotFocus("txtTaisyouYearD")
	End Sub
	
	''' <summary>
	''' initMode selects first-load work (snapshots, SetEvent, resetting the change flag). Other
	''' modes only rebuild the screen state and empty the list.
	''' </summary>
	Private Sub InitProc(ByVal initMode As initProcConstants)
		' Must come first so change events fired by SetCombo, InitNewScreen and SelectIdoType skip
		' DoChange.
		Call SetInitRun()
		
		' Snapshot of the four shared lists taken when the screen opens. Edits go straight to the
		' g_ lists, and EndProc copies this snapshot back when the user discards them.
		' A clear keeps the snapshot, so cancel still reverts edits that were never saved.
		If initMode = initProcConstants.initLoad Then
			m_tmpSyutokuList = g_syutokuList.CopyArrayList()
			m_tmpHousyuList = g_housyuList.CopyArrayList()
			m_tmpKisoList = g_kisoList.CopyArrayList()
			m_tmpSyoyoList = g_syoyoList.CopyArrayList()
		End If
		
		' A fresh clone of g_todokedeListScreen is taken on every call, including clears, so
		' earlier per-screen state in m_screen is replaced.
		m_screen = g_todokedeListScreen.Clone()
		
		If initMode = initProcConstants.initLoad Then
			Call SetEvent()
		End If
		
		Call SetCombo()
		Call InitNewScreen(Me, m_screen, ToolTip1)
		' The change flag is reset only on first load. After a clear it stays set, so EndProc
		' still prompts for edits made before the clear.
		If initMode = initProcConstants.initLoad Then Call ResetTableChange()
		Call SetTabOrder()
		
		Call SetMenu(Me)
		
		' Starts with an empty list; rows appear only when SetList is later called with another
		' mode.
		Call SetList(listConstants.lstClear)
		Call SelectIdoType()
		
		' Lowered last, after every setup step that could raise change events.
		Call ResetInitRun()
	End Sub
	
	''' <summary>
	''' Returns False only when the user answers No to the unsaved-changes prompt, which leaves the
	''' screen open. Otherwise any pending edits are discarded and the form closes or the
	''' application quits.
	''' </summary>
	Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
		Dim MsgButton As Integer
		
		If True = IsTableChange() Then
			MsgButton = CallUserMsg("UC_CANCEL_TABLE", "届出情報", "", "")
			If MsgButton = MsgBoxResult.No Then
				' キャンセルボタン
				Return False
			Else
				' Each global list is assigned from CopyArrayList of its snapshot rather than the
				' snapshot object itself.
				g_syutokuList = m_tmpSyutokuList.CopyArrayList()
				g_housyuList = m_tmpHousyuList.CopyArrayList()
				g_kisoList = m_tmpKisoList.CopyArrayList()
				g_syoyoList = m_tmpSyoyoList.CopyArrayList()
				Call ResetTableChange()
			End If
		End If
		
		' endExit releases the form's lists and snapshots before FrmClose. Any other mode goes
		' straight to AppQuit.
		If endMode = endProcConstants.endExit Then
			m_tabOrder = Nothing
			m_screen = Nothing
			m_screenList = Nothing
			m_reportListData = Nothing
			
			m_tmpSyutokuList = Nothing
			m_tmpHousyuList = Nothing
			m_tmpKisoList = Nothing
			m_tmpSyoyoList = Nothing
			Call FrmClose(Me)
		Else
			Call AppQuit(Me)
		End If
		
		Return True
	End Function
	
	
	''' <summary>
	''' Rebuilt from scratch on every call. The order of Add calls defines the sequence handed to
	''' DoChange and DoKeyPress, so a new control must be added at its intended position.
	''' </summary>
	Private Sub SetTabOrder()
		m_tabOrder = New Collection
		
		m_tabOrder.Add(Me.cboSchoolNo)
		m_tabOrder.Add(Me.cboIdoType)
		m_tabOrder.Add(Me.cboTaisyouYearG)
		m_tabOrder.Add(Me.txtTaisyouYearY)
		m_tabOrder.Add(Me.txtTaisyouYearM)
		m_tabOrder.Add(Me.txtTaisyouYearD)
		m_tabOrder.Add(Me.cmdList)
		m_tabOrder.Add(Me.msgMemberList)
		m_tabOrder.Add(Me.cmdSaveEnd)
		m_tabOrder.Add(Me.cmdCancel)
		m_tabOrder.Add(Me.cmdPrint)
		m_tabOrder.Add(Me.cmdNew)
		m_tabOrder.Add(Me.cmdModify)
		m_tabOrder.Add(Me.cmdRegist)
		m_tabOrder.Add(Me.cmdDelete)
		
	End Sub
	
	''' <summary>
	''' Clears earlier screen errors and lets the validators record every problem in objValidate.
	''' Messages are shown together once, and the function then returns rcNormalError.
	''' </summary>
	Private Function Validate_Renamed() As rtnCodeConstants
		Dim objValidate As New clsValidateException
		Dim rtn As rtnCodeConstants
		
		
		rtn = rtnCodeConstants.rcNormal
		Call ClearScreenError(m_screen)
		
		Call ValidateComboData("学校記号番号", cboSchoolNo, objValidate)
		Call ValidateComboData("異動内容", cboIdoType, objValidate)
		
		' The cboIdoType code decides which date parts are checked. 21010 checks year, month and
		' day plus ValidateSyutokuTelno1 on the school text. 21110 and 21140 check year and month
		' through different routines, and 21120 checks only the year. Any other code gets no date
		' check.
		Select Case GetComboValue(cboIdoType)
			Case "21010"
				Call ValidateTaisyouNentukihi(Me, "対象年月日", m_screen, "cboTaisyouYearG", "txtTaisyouYearY", "txtTaisyouYearM", "txtTaisyouYearD", objValidate)
				Call ValidateSyutokuTelno1(cboSchoolNo.Text, objValidate)
				
			Case "21110"
				Call ValidateTaisyouNentuki2(Me, "対象年月", m_screen, "cboTaisyouYearG", "txtTaisyouYearY", "txtTaisyouYearM", objValidate)
				
			Case "21120"
				Call ValidateTaisyouNendo(Me, "対象年度", m_screen, "cboTaisyouYearG", "txtTaisyouYearY", objValidate)
				
			Case "21140"
				Call ValidateTaisyouNentuki(Me, "対象年月", m_screen, "cboTaisyouYearG", "txtTaisyouYearY", "txtTaisyouYearM", objValidate)
		End Select
		
		If objValidate.IsError_Renamed Then
			Call objValidate.CallErrorMessage()
			rtn = rtnCodeConstants.rcNormalError
		Else
		End If
		
		objValidate = Nothing
		
		Validate_Renamed = rtn
	End Function
	
	''' <summary>
	''' lstMode lstClear produces an empty list, locked commands and blank counts. Other modes
	''' filter the global lists by schoolNo and selectYear from g_keyTodokedeScreen, not directly
	''' from the combos.
	''' </summary>
	Private Sub SetList(ByVal lstMode As listConstants, Optional ByVal lstKey As String = "")
		Call SetHourGlass()
		Call SetKeyInput(lstMode)
		
		Dim memList As clsMemberArrayList
		Dim selKisoList As clsKisoArrayList
		Dim selSyoyoList As clsSyoyoArrayList
		
		If lstMode = listConstants.lstClear Then
			' A plain Collection is used for the cleared state; QSort and the count methods are
			' called only in the other branch.
			m_screenList = New Collection
			Call SetCmdLocked()
		Else
			
			Select Case GetComboValue(cboIdoType)
				' Only this branch uses its filtered list as is. The other three merge member data
				' for the same key into their list.
				Case "21010" ' 取得
					Dim selSyutokuList As clsSyutokuArrayList
					' 画面で指定している年度に電離でマッチングする要素にフィルター
					selSyutokuList = g_syutokuList.FindByKeyTodokedeList(g_keyTodokedeScreen.schoolNo, _
					g_keyTodokedeScreen.selectYear)
					m_screenList = selSyutokuList
				Case "21110"
					Dim selHousyuList As clsHousyuArrayList
					' 画面で指定している年度に電離でマッチングする要素にフィルター
					selHousyuList = g_housyuList.FindByKeyTodokedeList(g_keyTodokedeScreen.schoolNo, _
					g_keyTodokedeScreen.selectYear)
					' キーに該当する表題データを取得
					memList = g_memberList.FindByKeyHousyuList(g_keyTodokedeScreen.schoolNo)
					
					selHousyuList.MergeMemgerList(memList, g_keyTodokedeScreen.selectYear, g_keyTodokedeScreen.idoCode)
					m_screenList = selHousyuList
				Case "21120"
					selKisoList = g_kisoList.FindByKeyTodokedeList(g_keyTodokedeScreen.schoolNo, _
					g_keyTodokedeScreen.selectYear)
					memList = g_memberList.FindByKeyKisoList(g_keyTodokedeScreen.schoolNo, g_keyTodokedeScreen.selectYear)
					selKisoList.MergeMemgerList(memList, g_keyTodokedeScreen.selectYear, g_keyTodokedeScreen.idoCode)
					m_screenList = selKisoList
				Case "21140"
					selSyoyoList = g_syoyoList.FindByKeyTodokedeList(g_keyTodokedeScreen.schoolNo, _
					g_keyTodokedeScreen.selectYear)
					
					memList = g_memberList.FindByKeySyoyoList(g_keyTodokedeScreen.schoolNo, _
					g_keyTodokedeScreen.selectYear)
					selSyoyoList.MergeMemgerList(memList, g_keyTodokedeScreen.selectYear, g_keyTodokedeScreen.idoCode)
					m_screenList = selSyoyoList
				Case Else
					' An unknown code is reported and Exception(9999) is raised, so the list is
					' not built.
					Call CallExceptionMsg(Me.Name, "SetList", "条件が不正です。異動コード = " & g_keyTodokedeScreen.idoCode)
					Call Exception(9999)
			End Select
			
			
			' Sorting happens after the merge, so merged entries are ordered together with the
			' filtered ones.
			m_screenList.QSort()
			
			Call ResetCmdLocked()
		End If
		
		Call SetListHeader(m_screenList)
		Call SetListData(m_screenList, lstKey)
		
		If lstMode = listConstants.lstClear Then
			Me.lblTaisyouCount.Text = ""
			Me.lblAlreadyRegistCount.Text = ""
			Me.lblAlreadyCreateCount.Text = ""
		Else
			' With Option Strict Off, the numeric results are converted to label text implicitly.
			Me.lblTaisyouCount.Text = m_screenList.count
			Me.lblAlreadyRegistCount.Text = m_screenList.CountRegist()
			Me.lblAlreadyCreateCount.Text = m_screenList.CountCreateGymd()
		End If
		
		Call SetCommand()
		
		' The locals are released before ResetHourGlass, which pairs with the SetHourGlass call at
		' the start.
		memList = Nothing
		selKisoList = Nothing
		selSyoyoList = Nothing
		Call ResetHourGlass()
	End Sub
End Class
