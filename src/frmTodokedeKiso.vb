' Windows Forms entry screen for one record held in g_kisoRecord, with three rows of amounts
' (suffixes 4, 5 and 6), each made of three parts and a total, plus an average, a year-month group
' and identity and date fields. Each input control's TextChanged, KeyPress and Enter events, and
' Leave on the amount fields, go through small Control_* wrappers into shared helpers keyed by
' control name and the m_screen item array. Editing an amount recomputes that row's total, and
' writing the total raises its own TextChanged, which recomputes the average over the three
' totals. Registering fills blanks with zero, copies the controls into m_screen, validates in two
' stages, asks for confirmation, writes the values through AddScreen and closes the form. InitProc
' must run before any handler touches m_screen or m_tabOrder, and EndProc sets both to Nothing
' when the form closes.
Option Strict Off
Option Explicit On
''' <summary>
''' Every event handler below follows one pattern: On Error GoTo L0, and on any runtime error it
''' reports the form and handler name through CallSysErrMsg, then calls AppQuit.
''' </summary>
Friend Class frmTodokedeKiso
	Inherits System.Windows.Forms.Form
	'タブオーダー
	Private m_tabOrder As New Collection
	'フォーム項目定義配列
	Private m_screen() As itemObjectType
	'ツールチップ表示状態
	Private f_ToolTip As Boolean = False
	''' <summary>
	''' Runs the full initial set-up in load mode, which is the only mode that also wires up the
	''' tooltip mouse handlers.
	''' </summary>
	Private Sub frmTodokedeKiso_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo L0
		
		InitProc(initProcConstants.initLoad)
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Contains no layout work, so only the error path can ever run.
	''' </summary>
	Private Sub frmTodokedeKiso_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		On Error GoTo L0
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Only a close started by the user is routed through EndProc. Closes with any other
	''' CloseReason go ahead without the unsaved-change prompts.
	''' </summary>
	Private Sub frmTodokedeKiso_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The incoming Cancel value is kept so that the error path can put it back after AppQuit.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		On Error GoTo L0
		
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			
			' If EndProc returns False, the user answered No to the discard prompt, so the close
			' is cancelled and the form stays open.
			If Not EndProc(endProcConstants.endExit) Then
				eventArgs.Cancel = True
			End If
			
		End If
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
		AppQuit(Me)
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Saves the record: fill blanks, validate, confirm, store, then close. Validation failure or a
	''' store error leaves the form open with focus on the first field flagged as an error.
	''' </summary>
	Private Sub cmdRegist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegist.Click
		On Error GoTo L0
		
		Dim rtn As Integer
		
		' Writes "0" into the empty Text of the nine amount parts and txtAverageGakuNen. It must
		' run before GetScreenValue, because it changes only the controls and not m_screen. Each
		' write also raises TextChanged, so the row totals and the average are recomputed first.
		Call SetZero(Me, m_screen, "txtKihon4", "txtGenbutu4", "txtHikotei4", "txtKihon5", "txtGenbutu5", "txtHikotei5", "txtKihon6", "txtGenbutu6", "txtHikotei6", "txtAverageGakuNen")
		
		'入力チェック
		Call GetScreenValue(Me, m_screen)
		' Validate_Renamed shows its own error message, so this code only has to redraw the screen
		' and move focus.
		rtn = Validate_Renamed
		' SetScreenValue runs on both branches, so the controls reflect m_screen, including any
		' error flags set during validation, before focus moves or the prompt appears.
		If rtn = rtnCodeConstants.rcNormalError Then
			Call SetScreenValue(Me, m_screen)
			Call SetFocusErrItem(Me, m_screen)
		Else
			Call SetScreenValue(Me, m_screen)
			' A No answer leaves the form open with the data untouched. Nothing has been stored at
			' this point.
			rtn = CallUserMsg("UC_REGIST_RECORD", "", "", "")
			If rtn = vbNo Then
				Exit Sub
			End If
			'データ格納
			rtn = AddScreen
			' AddScreen returns rcNormalError only for a business error (error number 9999). Both
			' number fields are then marked as errors and focus goes to the first of them.
			If rtn = rtnCodeConstants.rcNormalError Then
				m_screen(GetItemInfo(m_screen, "txtSchoolNo")).IsError_Renamed = True
				m_screen(GetItemInfo(m_screen, "txtMemberNo")).IsError_Renamed = True
				Call SetScreenValue(Me, m_screen)
				Call SetFocusErrItem(Me, m_screen)
			Else
				' SetListKey receives the key of g_kisoRecord, the record AddScreen has just
				' filled.
				Call SetListKey(g_kisoRecord.GetPrimaryKey)
				' ResetScreenChange runs before EndProc, whose discard prompt appears only when
				' IsScreenChange is true.
				Call ResetScreenChange()
				Call EndProc(endProcConstants.endExit)
			End If
		End If
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "cmdRegist_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' The button and the menu Close item do the same thing: close this form with the
	''' unsaved-change check.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		On Error GoTo L0
		
		Call EndProc(endProcConstants.endExit)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		On Error GoTo L0
		
		Call EndProc(endProcConstants.endExit)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Uses endQuit, so EndProc checks IsTableChange and ends the whole application instead of
	''' closing only this form.
	''' </summary>
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		On Error GoTo L0
		
		Call EndProc(endProcConstants.endQuit)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
		On Error GoTo L0
		
		' The edit menu items act on whichever control has focus. mnuEditCut, mnuEditCopy and
		' mnuEditPaste receive that control.
		Call mnuEditCut(Me.ActiveControl)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuCut_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
		On Error GoTo L0
		
		Call mnuEditCopy(Me.ActiveControl)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuCopy_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
		On Error GoTo L0
		
		Call mnuEditPaste(Me.ActiveControl)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuPaste_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
		On Error GoTo L0
		
		' Rebuilds the screen in clear mode. In edit mode this gives an empty new screen rather
		' than reloading the record, and SetEvent is not run again.
		Call InitProc(initProcConstants.initClear)
		' Runs after InitProc because InitProc replaces m_tabOrder. Focus goes to the first entry,
		' txtKihon4.
		Call TopFocus(m_tabOrder)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		On Error GoTo L0
		
		' hProcess is shared outside this form. A new help process starts only if none was started
		' yet or the last one has exited. While help is still open, the menu item does nothing.
		If IsNothing(hProcess) Then
			hProcess = Process.Start(g_helpProvider.HelpNamespace)
		Else
			If hProcess.HasExited = True Then
				hProcess = Nothing
				hProcess = Process.Start(g_helpProvider.HelpNamespace)
			End If
		End If
		
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
		On Error GoTo L0
		
		' Forward receives the about form and this form as its owner.
		Call Forward(frmAbout, Me)
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Shared TextChanged path for all input controls. DoChange receives the control name along
	''' with the screen items and tab order.
	''' </summary>
	Private Sub Control_Change(ByVal ctrlId As String)
		On Error GoTo L0
		
		' While InitProc is filling the controls, text events are ignored, so the set-up does not
		' count as user edits. The total and average calculations in the amount handlers still
		' run, because they come before this call.
		If IsInitRun Then
			Exit Sub
		End If
		Call DoChange(Me, m_screen, ctrlId, m_tabOrder)
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtSchoolNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNo.TextChanged
		Call Control_Change("txtSchoolNo")
	End Sub
	
	Private Sub txtMemberNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMemberNo.TextChanged
		Call Control_Change("txtMemberNo")
	End Sub
	
	Private Sub txtNameKana_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNameKana.TextChanged
		Call Control_Change("txtNameKana")
	End Sub
	
	Private Sub cboBirthG_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBirthG.TextChanged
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
	
	''' <summary>
	''' Each of the three amount parts of a row (Kihon, Genbutu, Hikotei) recomputes that row's
	''' total before the normal change handling.
	''' </summary>
	Private Sub txtKihon4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon4.TextChanged
		On Error GoTo L0
		
		' When the total written here differs from the current one, txtTotal4_TextChanged fires,
		' which then refreshes the average. Example: typing 200000 here with Genbutu4 blank and
		' Hikotei4 15000 writes 215000 into txtTotal4.
		Call CalcSalaryTotal(Me, m_screen, "txtKihon4", "txtGenbutu4", "txtHikotei4", "txtTotal4")
		Call Control_Change("txtKihon4")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtKihon4_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtGenbutu4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu4.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon4", "txtGenbutu4", "txtHikotei4", "txtTotal4")
		Call Control_Change("txtGenbutu4")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtGenbutu4_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtHikotei4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei4.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon4", "txtGenbutu4", "txtHikotei4", "txtTotal4")
		Call Control_Change("txtHikotei4")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtHikotei4_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' The total controls are written by CalcSalaryTotal but can also raise TextChanged themselves.
	''' Either way, the average across the three totals is recomputed into txtAverageGaku.
	''' </summary>
	Private Sub txtTotal4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal4.TextChanged
		On Error GoTo L0
		
		' The same three totals and target are used by the handlers for txtTotal5 and txtTotal6,
		' so all three months always feed the average.
		Call CalcSalaryAverage(Me, m_screen, "txtTotal4", "txtTotal5", "txtTotal6", "txtAverageGaku")
		Call Control_Change("txtTotal4")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtTotal4_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtKihon5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon5.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon5", "txtGenbutu5", "txtHikotei5", "txtTotal5")
		Call Control_Change("txtKihon5")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtKihon5_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtGenbutu5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu5.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon5", "txtGenbutu5", "txtHikotei5", "txtTotal5")
		Call Control_Change("txtGenbutu5")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtGenbutu5_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtHikotei5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei5.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon5", "txtGenbutu5", "txtHikotei5", "txtTotal5")
		Call Control_Change("txtHikotei5")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtHikotei5_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtTotal5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal5.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryAverage(Me, m_screen, "txtTotal4", "txtTotal5", "txtTotal6", "txtAverageGaku")
		Call Control_Change("txtTotal5")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtTotal5_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtKihon6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon6.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon6", "txtGenbutu6", "txtHikotei6", "txtTotal6")
		Call Control_Change("txtKihon6")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtKihon6_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtGenbutu6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu6.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon6", "txtGenbutu6", "txtHikotei6", "txtTotal6")
		Call Control_Change("txtGenbutu6")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtGenbutu6_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtHikotei6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei6.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryTotal(Me, m_screen, "txtKihon6", "txtGenbutu6", "txtHikotei6", "txtTotal6")
		Call Control_Change("txtHikotei6")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtHikotei6_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub txtTotal6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal6.TextChanged
		On Error GoTo L0
		
		Call CalcSalaryAverage(Me, m_screen, "txtTotal4", "txtTotal5", "txtTotal6", "txtAverageGaku")
		Call Control_Change("txtTotal6")
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "txtTotal6_Change", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' txtAverageGaku has no calculation of its own. It is written by CalcSalaryAverage and only
	''' goes through the change handling here.
	''' </summary>
	Private Sub txtAverageGaku_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageGaku.TextChanged
		Call Control_Change("txtAverageGaku")
	End Sub
	
	''' <summary>
	''' This combo reacts to SelectedIndexChanged, while cboBirthG reacts to TextChanged.
	''' </summary>
	Private Sub cboNonWorkStartG_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNonWorkStartG.SelectedIndexChanged
		Call Control_Change("cboNonWorkStartG")
	End Sub
	
	Private Sub txtNonWorkStartY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonWorkStartY.TextChanged
		Call Control_Change("txtNonWorkStartY")
	End Sub
	
	Private Sub txtNonWorkStartM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonWorkStartM.TextChanged
		Call Control_Change("txtNonWorkStartM")
	End Sub
	
	Private Sub txtAverageGakuNen_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageGakuNen.TextChanged
		Call Control_Change("txtAverageGakuNen")
	End Sub
	
	''' <summary>
	''' Only the key code is used. CallHelpTop receives it with the form's window handle, and its
	''' return value is not used further.
	''' </summary>
	Private Sub frmTodokedeKiso_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
		On Error GoTo L0
		
		KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)
		
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' KeyAscii is ByRef so that DoKeyPress can replace or cancel the typed character. A value of 0
	''' means the key is cancelled.
	''' </summary>
	Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
		On Error GoTo L0
		
		Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Each KeyPress handler converts the character to a code for the shared filter and writes the
	''' possibly changed code back into the event.
	''' </summary>
	Private Sub txtSchoolNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolNo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtSchoolNo")
        ' The filtered code is written back as the character, so a replacement chosen by
        ' DoKeyPress is the one that gets inserted.
        eventArgs.KeyChar = Chr(KeyAscii)
		' A zero code marks the key as handled, so the control does not insert it.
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
	
	Private Sub txtKihon4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKihon4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtKihon4")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtGenbutu4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGenbutu4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtGenbutu4")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtHikotei4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHikotei4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtHikotei4")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtTotal4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotal4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtTotal4")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtKihon5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKihon5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtKihon5")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtGenbutu5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGenbutu5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtGenbutu5")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtHikotei5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHikotei5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtHikotei5")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtTotal5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotal5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtTotal5")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtKihon6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKihon6.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtKihon6")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtGenbutu6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGenbutu6.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtGenbutu6")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtHikotei6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHikotei6.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtHikotei6")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtTotal6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotal6.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtTotal6")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtAverageGaku_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAverageGaku.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtAverageGaku")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub cboNonWorkStartG_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboNonWorkStartG.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "cboNonWorkStartG")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtNonWorkStartY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNonWorkStartY.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtNonWorkStartY")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtNonWorkStartM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNonWorkStartM.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtNonWorkStartM")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtAverageGakuNen_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAverageGakuNen.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call Control_KeyPress(KeyAscii, "txtAverageGakuNen")
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Shared Enter handler. It passes the control name and screen items to DoGotFocus.
	''' </summary>
	Private Sub Control_GotFocus(ByVal ctrlId As String)
		On Error GoTo L0
		
		Call DoGotFocus(Me, m_screen, ctrlId)
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
		AppQuit(Me)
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
	
	Private Sub txtKihon4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon4.Enter
		Call Control_GotFocus("txtKihon4")
	End Sub
	
	Private Sub txtGenbutu4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu4.Enter
		Call Control_GotFocus("txtGenbutu4")
	End Sub
	
	Private Sub txtHikotei4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei4.Enter
		Call Control_GotFocus("txtHikotei4")
	End Sub
	
	Private Sub txtTotal4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal4.Enter
		Call Control_GotFocus("txtTotal4")
	End Sub
	
	Private Sub txtKihon5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon5.Enter
		Call Control_GotFocus("txtKihon5")
	End Sub
	
	Private Sub txtGenbutu5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu5.Enter
		Call Control_GotFocus("txtGenbutu5")
	End Sub
	
	Private Sub txtHikotei5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei5.Enter
		Call Control_GotFocus("txtHikotei5")
	End Sub
	
	Private Sub txtTotal5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal5.Enter
		Call Control_GotFocus("txtTotal5")
	End Sub
	
	Private Sub txtKihon6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon6.Enter
		Call Control_GotFocus("txtKihon6")
	End Sub
	
	Private Sub txtGenbutu6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu6.Enter
		Call Control_GotFocus("txtGenbutu6")
	End Sub
	
	Private Sub txtHikotei6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei6.Enter
		Call Control_GotFocus("txtHikotei6")
	End Sub
	
	Private Sub txtTotal6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal6.Enter
		Call Control_GotFocus("txtTotal6")
	End Sub
	
	Private Sub txtAverageGaku_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageGaku.Enter
		Call Control_GotFocus("txtAverageGaku")
	End Sub
	
	Private Sub cboNonWorkStartG_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNonWorkStartG.Enter
		Call Control_GotFocus("cboNonWorkStartG")
	End Sub
	
	Private Sub txtNonWorkStartY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonWorkStartY.Enter
		Call Control_GotFocus("txtNonWorkStartY")
	End Sub
	
	Private Sub txtNonWorkStartM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonWorkStartM.Enter
		Call Control_GotFocus("txtNonWorkStartM")
	End Sub
	
	Private Sub txtAverageGakuNen_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageGakuNen.Enter
		Call Control_GotFocus("txtAverageGakuNen")
	End Sub
	
	''' <summary>
	''' Shared Leave handler. DoLostFocus receives a display pattern together with the control name.
	''' Only the amount fields have Leave handlers.
	''' </summary>
	Private Sub Control_LostFocus(ByVal ctrlId As String, ByVal pattern As String)
		On Error GoTo L0
		
		Call DoLostFocus(Me, m_screen, ctrlId, pattern)
		Exit Sub
L0: 
		CallSysErrMsg(Me.Name, ctrlId & "_LostFocus", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	''' <summary>
	''' "{0:#0}" is a .NET composite-format pattern: at least one digit and no group separators. For
	''' example, 1234 gives "1234" and 0 gives "0".
	''' </summary>
	Private Sub txtKihon4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon4.Leave
		Call Control_LostFocus("txtKihon4", "{0:#0}")
	End Sub
	
	Private Sub txtGenbutu4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu4.Leave
		Call Control_LostFocus("txtGenbutu4", "{0:#0}")
	End Sub
	
	Private Sub txtHikotei4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei4.Leave
		Call Control_LostFocus("txtHikotei4", "{0:#0}")
	End Sub
	
	Private Sub txtTotal4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal4.Leave
		Call Control_LostFocus("txtTotal4", "{0:#0}")
	End Sub
	
	Private Sub txtKihon5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon5.Leave
		Call Control_LostFocus("txtKihon5", "{0:#0}")
	End Sub
	
	Private Sub txtGenbutu5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu5.Leave
		Call Control_LostFocus("txtGenbutu5", "{0:#0}")
	End Sub
	
	Private Sub txtHikotei5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei5.Leave
		Call Control_LostFocus("txtHikotei5", "{0:#0}")
	End Sub
	
	Private Sub txtTotal5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal5.Leave
		Call Control_LostFocus("txtTotal5", "{0:#0}")
	End Sub
	
	Private Sub txtKihon6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKihon6.Leave
		Call Control_LostFocus("txtKihon6", "{0:#0}")
	End Sub
	
	Private Sub txtGenbutu6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGenbutu6.Leave
		Call Control_LostFocus("txtGenbutu6", "{0:#0}")
	End Sub
	
	Private Sub txtHikotei6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHikotei6.Leave
		Call Control_LostFocus("txtHikotei6", "{0:#0}")
	End Sub
	
	Private Sub txtTotal6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotal6.Leave
		Call Control_LostFocus("txtTotal6", "{0:#0}")
	End Sub
	
	Private Sub txtAverageGaku_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageGaku.Leave
		Call Control_LostFocus("txtAverageGaku", "{0:#0}")
	End Sub
	
	Private Sub txtAverageGakuNen_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageGakuNen.Leave
		Call Control_LostFocus("txtAverageGakuNen", "{0:#0}")
	End Sub
	
	''' <summary>
	''' The order matters: SetInitRun comes first, so the control writes below are ignored by
	''' Control_Change; ResetScreenChange and ResetInitRun come after all the writes.
	''' </summary>
	Private Sub InitProc(ByVal initMode As initProcConstants)
		'初期処理中
		Call SetInitRun()
		
		'コンボボックスの設定
		Call SetCombo()
		
		'フォームオブジェクト定義配列を作成
		m_screen = CType(g_kisoScreen.Clone, itemObjectType())
		
		'イベント設定
		If initMode = initProcConstants.initLoad Then
			' SetEvent only runs on load. A second AddHandler on a clear would make every mouse
			' event run its handler twice.
			Call SetEvent()
		End If
		
		'画面初期化
		If GetActionMode = actionConstants.actNew Then
			' In new mode the screen always starts empty, whether loading or clearing.
			Call InitNewScreen(Me, m_screen, ToolTip1)
		Else
			' In edit mode, a load shows the existing record through InitEditScreen, while a clear
			' empties the screen like new mode.
			If initMode = initProcConstants.initClear Then
				Call InitNewScreen(Me, m_screen, ToolTip1)
			Else
				Call InitEditScreen(Me, m_screen, ToolTip1)
			End If
		End If
		
		'画面変更フラグをリセット
		Call ResetScreenChange()
		
		'タブオーダーの設定
		Call SetTabOrder()
		
		'メニューの初期化
		Call SetMenu(Me)
		
		'初期処理終了
		Call ResetInitRun()
		
	End Sub
	
	''' <summary>
	''' Returns False only when the user answers No to a prompt, which tells callers such as
	''' FormClosing to keep the form open. Otherwise it closes the form or quits and returns True.
	''' </summary>
	Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
		Dim rtn As Integer
		
		' endExit closes only this form and checks for unsaved edits on this screen. Any other
		' mode ends the application and checks for table changes instead.
		If endMode = endProcConstants.endExit Then
			'画面変更チェック
			If IsScreenChange Then
				' The discard prompt appears only when something on this screen was changed since
				' the last ResetScreenChange.
				rtn = CallUserMsg("UC_CANCEL_RECORD", "", "", "")
				If rtn = vbNo Then
					Return False
				End If
			End If
			
			'データテーブルを開放
			
			m_tabOrder = Nothing
			' After this point m_screen and m_tabOrder are Nothing, so no handler that uses them
			' may run before a new InitProc.
			m_screen = Nothing
			
			'ウィンドウを閉じる
			Call FrmClose(Me)
			
		Else
			'テーブルの変更チェック
			If IsTableChange Then
				' The application-wide check uses a different message and passes "届出情報" as its
				' first argument.
				rtn = CallUserMsg("UC_CANCEL_TABLE", "届出情報", "", "")
				If rtn = vbNo Then
					Return False
				End If
			End If
			
			'終了
			Call AppQuit(Me)
			
		End If
		
		Return True
	End Function
	
	''' <summary>
	''' Only the editable amount fields, the year-month group, txtAverageGakuNen and the two buttons
	''' are listed. The computed totals, txtAverageGaku and the identity and birth fields are left
	''' out, so DoChange, DoKeyPress and TopFocus see them in this order.
	''' </summary>
	Private Sub SetTabOrder()
		m_tabOrder = New Collection
		m_tabOrder.Add(txtKihon4)
		m_tabOrder.Add(txtGenbutu4)
		m_tabOrder.Add(txtHikotei4)
		m_tabOrder.Add(txtKihon5)
		m_tabOrder.Add(txtGenbutu5)
		m_tabOrder.Add(txtHikotei5)
		m_tabOrder.Add(txtKihon6)
		m_tabOrder.Add(txtGenbutu6)
		m_tabOrder.Add(txtHikotei6)
		m_tabOrder.Add(cboNonWorkStartG)
		m_tabOrder.Add(txtNonWorkStartY)
		m_tabOrder.Add(txtNonWorkStartM)
		m_tabOrder.Add(txtAverageGakuNen)
		m_tabOrder.Add(cmdRegist)
		m_tabOrder.Add(cmdClose)
	End Sub
	
	''' <summary>
	''' Two-stage validation. Per-field checks from ValidateScreen run first. The cross-field checks
	''' run only if every field passed, and their errors are gathered into the same errObj and shown
	''' in one message.
	''' </summary>
	Private Function Validate_Renamed() As rtnCodeConstants
		Dim errObj As clsValidateException
		errObj = New clsValidateException
		Validate_Renamed = rtnCodeConstants.rcNormal
		' Error flags from a previous attempt are cleared, so only this run's failures are marked
		' for SetFocusErrItem.
		Call ClearScreenError(m_screen)
		Call ValidateScreen(Me, m_screen, errObj)
		' Any field error stops here, so the sum and average checks never see malformed values.
		If errObj.IsError_Renamed() Then
			Call errObj.CallErrorMessage()
			Validate_Renamed = rtnCodeConstants.rcNormalError
		Else
			'<合計と計不一致>
			Call ValidateMonthSalaryTotal(m_screen, "txtKihon4", "txtGenbutu4", "txtHikotei4", "txtTotal4", errObj)
			Call ValidateMonthSalaryTotal(m_screen, "txtKihon5", "txtGenbutu5", "txtHikotei5", "txtTotal5", errObj)
			Call ValidateMonthSalaryTotal(m_screen, "txtKihon6", "txtGenbutu6", "txtHikotei6", "txtTotal6", errObj)
			
			'平均額と3か月の計不一致
			Call ValidateAverage(m_screen, "txtKihon4", "txtGenbutu4", "txtHikotei4", "txtTotal4", "txtKihon5", "txtGenbutu5", "txtHikotei5", "txtTotal5", "txtKihon6", "txtGenbutu6", "txtHikotei6", "txtTotal6", "txtAverageGaku", errObj)
			
			'<年>、<月>全体９からは入力できない
			Call ValidateGakuAll9(m_screen, "txtAverageGakuNen", errObj)
			
			'年月<年>、<月>整合性
			Call ValidateGYM("休業開始年月", m_screen, "cboNonWorkStartG", "txtNonWorkStartY", "txtNonWorkStartM", errObj)
			' Checks whether any of the cross-field checks above added an error. Without one, the
			' result stays rcNormal.
			If errObj.IsError_Renamed() Then
				Call errObj.CallErrorMessage()
				Validate_Renamed = rtnCodeConstants.rcNormalError
			End If
		End If

        errObj = Nothing
    End Function
	
	''' <summary>
	''' Sums the numeric parts of one row into its total. Both the item value in screen and the
	''' control's Text are written, so the two stay in step without a full SetScreenValue.
	''' </summary>
	Private Sub CalcSalaryTotal(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String)
		Dim rtn As Integer
		Dim idx1 As Integer
		Dim idx2 As Integer
		Dim idx3 As Integer
		Dim idx4 As Integer
		Dim ctrl1() As System.Windows.Forms.Control
		Dim ctrl2() As System.Windows.Forms.Control
		Dim ctrl3() As System.Windows.Forms.Control
		Dim ctrl4() As System.Windows.Forms.Control
		Dim align As String
		
		' Controls.Find with True also searches inside containers. Element 0 is used, so a name
		' with no matching control raises an error, which the calling handler's L0 turns into the
		' severe-error message and AppQuit.
		idx1 = GetItemInfo(screen, ctrlId1)
		idx2 = GetItemInfo(screen, ctrlId2)
		idx3 = GetItemInfo(screen, ctrlId3)
		idx4 = GetItemInfo(screen, ctrlId4)
		
		ctrl1 = frmObj.Controls.Find(screen(idx1).ID, True)
		ctrl2 = frmObj.Controls.Find(screen(idx2).ID, True)
		ctrl3 = frmObj.Controls.Find(screen(idx3).ID, True)
		ctrl4 = frmObj.Controls.Find(screen(idx4).ID, True)
		
		align = screen(idx1).Alignment
		
		rtn = 0
		' Only the parts that IsNumber accepts are added, so blank text counts as nothing.
		' Example: "200000", "", "15000" gives 215000.
		If IsNumber(ctrl1(0).Text) Then
			rtn = rtn + CInt(ctrl1(0).Text)
		End If
		If IsNumber(ctrl2(0).Text) Then
			rtn = rtn + CInt(ctrl2(0).Text)
		End If
		If IsNumber(ctrl3(0).Text) Then
			rtn = rtn + CInt(ctrl3(0).Text)
		End If
		' The result is chosen by the sum: from 1 to 9999999 it is written as is, 10000000 or more
		' blanks the total, exactly 0 writes "0", and a negative sum blanks it.
		If rtn > 0 Then
            If rtn < 10000000 Then
                screen(idx4).value = CStr(rtn)
                ctrl4(0).Text = CStr(rtn)
            Else
                screen(idx4).value = ""
                ctrl4(0).Text = ""
            End If
		ElseIf rtn = 0 Then 
			screen(idx4).value = "0"
			ctrl4(0).Text = "0"
		Else
			screen(idx4).value = ""
			ctrl4(0).Text = ""
		End If
		
		ctrl1 = Nothing
		ctrl2 = Nothing
		ctrl3 = Nothing
		ctrl4 = Nothing
	End Sub
	
	''' <summary>
	''' Averages the positive totals among the three months. A zero, negative or non-numeric total
	''' is left out of both the sum and the count.
	''' </summary>
	Private Sub CalcSalaryAverage(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String)
		Dim ret As Integer
		Dim Cnt As Short
		Dim idx1 As Integer
		Dim idx2 As Integer
		Dim idx3 As Integer
		Dim idx4 As Integer
		Dim ctrl1() As System.Windows.Forms.Control
		Dim ctrl2() As System.Windows.Forms.Control
		Dim ctrl3() As System.Windows.Forms.Control
		Dim ctrl4() As System.Windows.Forms.Control
		
		
		idx1 = GetItemInfo(screen, ctrlId1)
		idx2 = GetItemInfo(screen, ctrlId2)
		idx3 = GetItemInfo(screen, ctrlId3)
		idx4 = GetItemInfo(screen, ctrlId4)
		
		ctrl1 = frmObj.Controls.Find(screen(idx1).ID, True)
		ctrl2 = frmObj.Controls.Find(screen(idx2).ID, True)
		ctrl3 = frmObj.Controls.Find(screen(idx3).ID, True)
		ctrl4 = frmObj.Controls.Find(screen(idx4).ID, True)
		
		ret = 0
		Cnt = 0
		' Example: totals 300000, 0 and 310000 count only two months. 610000 / 2 = 305000.
		If IsNumber(ctrl1(0).Text) Then
			If CInt(ctrl1(0).Text) > 0 Then
				ret = ret + CInt(ctrl1(0).Text)
				Cnt = Cnt + 1
			End If
		End If
		If IsNumber(ctrl2(0).Text) Then
			If CInt(ctrl2(0).Text) > 0 Then
				ret = ret + CInt(ctrl2(0).Text)
				Cnt = Cnt + 1
			End If
		End If
		If IsNumber(ctrl3(0).Text) Then
			If CInt(ctrl3(0).Text) > 0 Then
				ret = ret + CInt(ctrl3(0).Text)
				Cnt = Cnt + 1
			End If
		End If
		
		' Fix truncates toward zero: totals 100, 101 and blank give 201 / 2 = 100.5, which is
		' written as "100".
		If ret > 0 And Cnt > 0 Then
			screen(idx4).value = CStr(Fix(ret / Cnt))
			ctrl4(0).Text = CStr(Fix(ret / Cnt))
		ElseIf ret = 0 And Cnt > 0 Then 
			screen(idx4).value = "0"
			ctrl4(0).Text = "0"
		Else
			' When no month has a positive total, the average shows "0" rather than staying blank.
			screen(idx4).value = "0"
			ctrl4(0).Text = "0"
		End If
		
		ctrl1 = Nothing
		ctrl2 = Nothing
		ctrl3 = Nothing
		ctrl4 = Nothing
	End Sub
	
	''' <summary>
	''' Replaces empty text with "0" in each of the ten named controls, changing only the control
	''' Text. Controls that already hold any text, including non-numeric text, are left as they are.
	''' </summary>
	Private Sub SetZero(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String, ByVal ctrlId5 As String, ByVal ctrlId6 As String, ByVal ctrlId7 As String, ByVal ctrlId8 As String, ByVal ctrlId9 As String, ByVal ctrlId10 As String)
		Dim ctrl1() As System.Windows.Forms.Control
		Dim ctrl2() As System.Windows.Forms.Control
		Dim ctrl3() As System.Windows.Forms.Control
		Dim ctrl4() As System.Windows.Forms.Control
		Dim ctrl5() As System.Windows.Forms.Control
		Dim ctrl6() As System.Windows.Forms.Control
		Dim ctrl7() As System.Windows.Forms.Control
		Dim ctrl8() As System.Windows.Forms.Control
		Dim ctrl9() As System.Windows.Forms.Control
		Dim ctrl10() As System.Windows.Forms.Control
		
		Dim idx1 As Integer
		Dim idx2 As Integer
		Dim idx3 As Integer
		Dim idx4 As Integer
		Dim idx5 As Integer
		Dim idx6 As Integer
		Dim idx7 As Integer
		Dim idx8 As Integer
		Dim idx9 As Integer
		Dim idx10 As Integer
		
		idx1 = GetItemInfo(screen, ctrlId1)
		idx2 = GetItemInfo(screen, ctrlId2)
		idx3 = GetItemInfo(screen, ctrlId3)
		idx4 = GetItemInfo(screen, ctrlId4)
		idx5 = GetItemInfo(screen, ctrlId5)
		idx6 = GetItemInfo(screen, ctrlId6)
		idx7 = GetItemInfo(screen, ctrlId7)
		idx8 = GetItemInfo(screen, ctrlId8)
		idx9 = GetItemInfo(screen, ctrlId9)
		idx10 = GetItemInfo(screen, ctrlId10)
		
		' Each name must exist both in screen and as a control on the form; element 0 of each Find
		' result is used without a check.
		ctrl1 = frmObj.Controls.Find(screen(idx1).ID, True)
		ctrl2 = frmObj.Controls.Find(screen(idx2).ID, True)
		ctrl3 = frmObj.Controls.Find(screen(idx3).ID, True)
		ctrl4 = frmObj.Controls.Find(screen(idx4).ID, True)
		ctrl5 = frmObj.Controls.Find(screen(idx5).ID, True)
		ctrl6 = frmObj.Controls.Find(screen(idx6).ID, True)
		ctrl7 = frmObj.Controls.Find(screen(idx7).ID, True)
		ctrl8 = frmObj.Controls.Find(screen(idx8).ID, True)
		ctrl9 = frmObj.Controls.Find(screen(idx9).ID, True)
		ctrl10 = frmObj.Controls.Find(screen(idx10).ID, True)
		
		
		'未入力時、値を設定
		If ctrl1(0).Text = "" Then
			ctrl1(0).Text = "0"
		End If
		
		If ctrl2(0).Text = "" Then
			ctrl2(0).Text = "0"
		End If
		
		If ctrl3(0).Text = "" Then
			ctrl3(0).Text = "0"
		End If
		
		If ctrl4(0).Text = "" Then
			ctrl4(0).Text = "0"
		End If
		
		If ctrl5(0).Text = "" Then
			ctrl5(0).Text = "0"
		End If
		
		If ctrl6(0).Text = "" Then
			ctrl6(0).Text = "0"
		End If
		
		If ctrl7(0).Text = "" Then
			ctrl7(0).Text = "0"
		End If
		
		If ctrl8(0).Text = "" Then
			ctrl8(0).Text = "0"
		End If
		
		If ctrl9(0).Text = "" Then
			ctrl9(0).Text = "0"
		End If
		
		If ctrl10(0).Text = "" Then
			ctrl10(0).Text = "0"
		End If
		
		ctrl1 = Nothing
		ctrl2 = Nothing
		ctrl3 = Nothing
		ctrl4 = Nothing
		ctrl5 = Nothing
		ctrl6 = Nothing
		ctrl7 = Nothing
		ctrl8 = Nothing
		ctrl9 = Nothing
		ctrl10 = Nothing
	End Sub
	
	''' <summary>
	''' Copies the validated values from m_screen into the record and hands it to AddKisoRecord.
	''' Returns rcNormal on success, rcNormalError on a business error, and passes any other error
	''' on through ThrowError.
	''' </summary>
	Function AddScreen() As rtnCodeConstants
		Dim f As clsKisoRecord
		
		f = New clsKisoRecord
		
		' f takes g_kisoRecord, the record whose key cmdRegist_Click passes to SetListKey after a
		' successful save.
		f = g_kisoRecord
		f.selectYear = GetItemValue(m_screen, "txtTaisyouYearGy")
		f.idoCode = GetItemValue(m_screen, "txtIdoType")
		f.schoolNo = GetItemValue(m_screen, "txtSchoolNo")
		f.memberNo = GetItemValue(m_screen, "txtMemberNo")
		f.nameKana = GetItemValue(m_screen, "txtNameKana")
		f.birthGymd = JoinGYMD(GetItemValue(m_screen, "cboBirthG"), GetItemValue(m_screen, "txtBirthY"), GetItemValue(m_screen, "txtBirthM"), GetItemValue(m_screen, "txtBirthD"))
		f.kihon4 = GetItemValue(m_screen, "txtKihon4")
		f.genbutu4 = GetItemValue(m_screen, "txtGenbutu4")
		f.hikotei4 = GetItemValue(m_screen, "txtHikotei4")
		f.total4 = GetItemValue(m_screen, "txtTotal4")
		f.kihon5 = GetItemValue(m_screen, "txtKihon5")
		f.genbutu5 = GetItemValue(m_screen, "txtGenbutu5")
		f.hikotei5 = GetItemValue(m_screen, "txtHikotei5")
		f.total5 = GetItemValue(m_screen, "txtTotal5")
		f.kihon6 = GetItemValue(m_screen, "txtKihon6")
		f.genbutu6 = GetItemValue(m_screen, "txtGenbutu6")
		f.hikotei6 = GetItemValue(m_screen, "txtHikotei6")
		f.total6 = GetItemValue(m_screen, "txtTotal6")
		f.averageGaku = GetItemValue(m_screen, "txtAverageGaku")
		f.nonWorkStratGym = JoinGYM(GetItemValue(m_screen, "cboNonWorkStartG"), GetItemValue(m_screen, "txtNonWorkStartY"), GetItemValue(m_screen, "txtNonWorkStartM"))
		f.averageGakuNen = GetItemValue(m_screen, "txtAverageGakuNen")
		' Only a new record gets an empty createGymd and the application version. In edit mode
		' both keep the values the record already holds.
		If GetActionMode = actionConstants.actNew Then
			f.createGymd = ""
			f.version = GetAppVersion1()
		End If
		
		' The handler is set only here, so errors from the field assignments above go straight to
		' cmdRegist_Click's severe-error path. Only the store step can produce the business-error
		' result.
		On Error GoTo L1
		
		' SetTableChange runs only if AddKisoRecord returns without error, so a failed store does
		' not mark the table as changed.
		Call AddKisoRecord(g_kisoList, f, GetActionMode)
		Call SetTableChange()
		
		AddScreen = rtnCodeConstants.rcNormal
L0: 
		f = Nothing
		Exit Function
' The error details are saved in errObj first, so the code can decide which kind of error this is
' before deciding how to handle it.
L1: 
        Dim errObj As errObjType

        Call SaveError(errObj)

        '業務エラーの場合
        If errObj.Number = 9999 Then
            AddScreen = rtnCodeConstants.rcNormalError
            GoTo L0
        End If

        ' Any other error is passed to ThrowError, so it reaches the caller rather than being
        ' reported as a normal rejection.
        Call ThrowError(errObj)
		
		Exit Function
	End Function
	
	'コンボボックス設定：年号
	Private Sub SetCombo()
		
		' Both era combos get their lists from SetComboListAddBlank, each from its own list key
		' ("J_YEAR" and "J_YEAR_2") and with -1 as the last argument.
		Call SetComboListAddBlank(cboBirthG, "J_YEAR", -1)
		Call SetComboListAddBlank(cboNonWorkStartG, "J_YEAR_2", -1)
	End Sub
	
	''' <summary>
	''' Attaches the tooltip mouse handlers to the form and to every nested input control and group
	''' box, so tips show without the default hover delay.
	''' </summary>
	Private Sub SetEvent()
        Dim arCtrls() As System.Windows.Forms.Control

        ' The full tree is needed because Control.Controls lists only direct children, and the
        ' fields may sit inside group boxes.
        arCtrls = GetAllControls(Me)

        ' The form itself is hooked so that Control_MouseMove can find a child under the pointer,
        ' and can reset the tip flag when the pointer is over the bare form.
        AddHandler Me.MouseMove, AddressOf Control_MouseMove
        AddHandler Me.MouseLeave, AddressOf Control_MouseLeave

        ' Group boxes are hooked, even though they never get a tip, so that moving over one finds
        ' the child under the pointer or clears f_ToolTip.
        For Each ctrl As Control In arCtrls
            If TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is ComboBox OrElse _
                TypeOf ctrl Is ListBox OrElse TypeOf ctrl Is CheckBox OrElse _
                TypeOf ctrl Is GroupBox Then
                AddHandler ctrl.MouseMove, AddressOf Control_MouseMove
                AddHandler ctrl.MouseLeave, AddressOf Control_MouseLeave
            End If
        Next
    End Sub

    ''' <summary>
    ''' Depth-first walk that lists each control before its children. Example: a GroupBox holding
    ''' two TextBoxes gives [GroupBox, TextBox1, TextBox2].
    ''' </summary>
    Public Function GetAllControls(ByVal top As Control) As Control()
        Dim arAllctrls As New ArrayList()

        For Each ctrl As Control In top.Controls
            arAllctrls.Add(ctrl)
            arAllctrls.AddRange(GetAllControls(ctrl))
        Next

        Return CType(arAllctrls.ToArray(GetType(Control)), Control())

    End Function

    ''' <summary>
    ''' Shows a control's tooltip at once, placed just below it, the first time the pointer moves
    ''' over it.
    ''' </summary>
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tipTxt As String = ""
        Dim pnt As New Point(e.X, e.Y)

        ' Late-bound call, allowed by Option Strict Off. For a form or group box it returns the
        ' child under the pointer. Otherwise it normally returns Nothing, and the sender itself is
        ' used.
        Dim ctrl As Control = CType(sender.GetChildAtPoint(pnt), Control)
        Dim ctlObj As Control
        Dim tipPnt As Point

        If ctrl Is Nothing Then
            ctlObj = CType(sender, Control)
        Else
            ctlObj = ctrl
        End If
        ' The tip is placed at the control's bottom-left corner, so it appears under the field and
        ' does not cover the text.
        tipPnt = New Point(0, ctlObj.Height)

        ' Only input controls can show a tip. A control with no tooltip text leaves the flag
        ' unchanged.
        If TypeOf ctlObj Is TextBox OrElse TypeOf ctlObj Is ComboBox OrElse _
            TypeOf ctlObj Is ListBox OrElse TypeOf ctlObj Is CheckBox Then
            tipTxt = ToolTip1.GetToolTip(ctlObj)
            If tipTxt <> "" AndAlso tipTxt.Length > 0 Then
                ' f_ToolTip stops the tip from being shown again on every mouse move over the same
                ' control. It is cleared once the pointer leaves the control or is over anything that is not
                ' an input control.
                If f_ToolTip = False Then
                    ' Shown for 5000 ms. After that, it is not shown again until the flag is
                    ' cleared.
                    ToolTip1.Show(tipTxt, ctlObj, tipPnt, 5000)
                    f_ToolTip = True
                End If
            End If
        Else
            ' Moving over a group box, the form or a label clears the flag, so the next input
            ' control reached shows its tip.
            f_ToolTip = False
        End If

    End Sub
    ''' <summary>
    ''' Switching Active off and back on dismisses any tip on display while keeping tips enabled.
    ''' Clearing the flag lets the next control show its tip.
    ''' </summary>
    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolTip1.Active = False
        ToolTip1.Active = True
        f_ToolTip = False
    End Sub
    
End Class
