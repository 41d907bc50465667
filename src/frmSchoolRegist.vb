' Drives a form for entering one school record: a key made of three code fields, school and
' representative names in kanji and kana, phone, a two-part postal code and three address lines.
' Every control event is routed through small wrappers into shared screen helpers that work on
' m_screen, a per-form copy of the g_schoolScreen layout, and on m_tabOrder. Registering runs a
' fixed pipeline: normalise the fields, copy the screen into m_screen, validate, confirm, write
' into g_schoolRecord and g_schoolList, then reset for the next entry with some fields prefilled.
' InitProc must run before any event work, because it builds m_screen and m_tabOrder and brackets
' setup with the init-run flag that suppresses change handling.
Option Strict Off
Option Explicit On

Friend Class frmSchoolRegist
	Inherits System.Windows.Forms.Form

	'フォームレベルの変数宣言
	Private m_tabOrder As Collection = New Collection
	''' <summary>
	''' Working copy of the screen item table; the field name strings used throughout, such as
	''' "txtSchoolNo", are looked up in it by GetItemInfo and GetItemValue.
	''' </summary>
	Private m_screen() As itemObjectType
    ''' <summary>
    ''' True while a tooltip raised by Control_MouseMove is on screen, so that further mouse moves
    ''' over the same control do not show it again; mouse leave and moving onto a non-input control
    ''' set it back to False.
    ''' </summary>
    Dim f_ToolTip As Boolean = False

    Private Sub frmSchoolRegist_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Load_Error

        ' Any failure while setting up is treated as fatal: the handler reports it and quits the
        ' application.
        Call InitProc(initProcConstants.initLoad)

        Exit Sub

Form_Load_Error:
        CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
	
	Private Sub frmSchoolRegist_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		
		On Error GoTo Form_Resize_Error
		
		' The handler body is empty, so this event only exits; the error branch is kept in the
		' same shape as the other handlers.
		Exit Sub
		
Form_Resize_Error: 
		Call CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Private Sub frmSchoolRegist_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Captured before any change so that the error branch can put the close request's original
		' Cancel value back.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo Form_QueryUnload_Error

        ' Only a user-initiated close asks EndProc, which may prompt about unsaved edits; closes
        ' for other reasons, such as application shutdown, go through without a prompt.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ' EndProc returns False when the user answers No to discarding changes; setting Cancel
            ' keeps the form open.
            If EndProc(endProcConstants.endExit) = False Then
                eventArgs.Cancel = True
            End If
        End If

        Exit Sub

Form_QueryUnload_Error:
        CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
        Call AppQuit(Me)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cmdRegist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegist.Click
        Dim rc As Integer
        Dim errTemp As New clsSchoolRecord
        Dim chkSchool As New clsSchoolArrayList

        On Error GoTo cmdRegist_Click_Error
        ' The 50-school limit applies only when adding: all records are fetched with the "*"
        ' pattern and counted, so a 51st registration is refused with a message before any field
        ' is touched.
        If GetActionMode() = actionConstants.actNew Then

            chkSchool = g_schoolList.FindBySchoolNo("*")
            If chkSchool.count() >= 50 Then
                CallUserMsg("UC_NOT_REGIST_SCHOOL", 50, "", "")
                GoTo EventExitSub
            End If

        End If

        ' Normalisation must come before GetScreenValue, so that the padded school number and the
        ' respaced names are what m_screen stores and what validation sees.
        Call FrontZeroAddFormatInSchool()

        Call EditNameKanji(Me, m_screen, "txtSchoolNameKanji")
        Call EditNameKana(Me, m_screen, "txtSchoolNameKana")
        Call EditNameKanji(Me, m_screen, "txtSchoolDaihyouKanji")
        Call EditNameKana(Me, m_screen, "txtSchoolDaihyouKana")


        If chkSchool.count() >= 50 Then
            CallUserMsg("UC_NOT_REGIST_SCHOOL", 50, "", "")
            GoTo EventExitSub
        End If

        ' Copies the current control values into m_screen; Validate_Renamed and AddScreen read
        ' only m_screen, not the controls.
        Call GetScreenValue(Me, m_screen)

		rc = Validate_Renamed()

		If rc = rtnCodeConstants.rcNormalError Then
			' On a validation failure the screen is redrawn from m_screen so the error flags it
			' set are shown, and focus moves to the first field in error.
			Call SetScreenValue(Me, m_screen)
            Call SetFocusErrItem(Me, m_screen)

            GoTo EventExitSub
		End If

		Call SetScreenValue(Me, m_screen)

        ' Asks for confirmation; a No answer leaves the entered values on screen untouched.
        rc = CallUserMsg("UC_REGIST_RECORD", "", "", "")

        If rc = vbNo Then
            GoTo EventExitSub
        End If

		rc = AddScreen()
		' rcNormalError from AddScreen comes from error number 9999 in AddSchoolRecord; the three
		' fields that make up the school key are flagged, because the stored key is built from
		' them.
		If rc = rtnCodeConstants.rcNormalError Then
			m_screen(GetItemInfo(m_screen, "txtKenCode")).IsError_Renamed = True
            m_screen(GetItemInfo(m_screen, "txtSchoolType")).IsError_Renamed = True
            m_screen(GetItemInfo(m_screen, "txtSchoolNo")).IsError_Renamed = True

			Call SetScreenValue(Me, m_screen)
            Call SetFocusErrItem(Me, m_screen)

            GoTo EventExitSub
		End If
		
		' Passes the key of the record just written to SetListKey, before g_schoolRecord is used
		' again for the next entry.
		Call SetListKey(g_schoolRecord.GetPrimaryKey)

		' Builds a fresh record with the representative and address fields copied from an existing
		' school, so a series of entries for the same representative needs less retyping.
		errTemp = GetNewRecord()

		Call SetSchoolScreen(errTemp)

		' The mode is set to new before InitProc so that InitProc, called with initLoad, takes the
		' InitEditScreen path and the form is ready for the next entry.
		Call SetActionMode(actionConstants.actNew)
		
		Call InitProc(initProcConstants.initLoad)
		
		Call TopFocus(m_tabOrder)

EventExitSub:
        ' Both exits that end the event normally pass through here, including the early limit and
        ' validation exits.
        errTemp = Nothing
        chkSchool = Nothing
        Exit Sub

cmdRegist_Click_Error:
        CallSysErrMsg(Me.Name, "cmdRegist_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		
		On Error GoTo cmdClose_Click_Error

        ' The result of EndProc is ignored here: if the user keeps unsaved edits, EndProc has not
        ' closed the form and nothing else happens.
        EndProc(endProcConstants.endExit)

        Exit Sub
		
cmdClose_Click_Error: 
		Call CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		
		On Error GoTo mnuClose_Click_Error

        EndProc(endProcConstants.endExit)

        Exit Sub

mnuClose_Click_Error:
        CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        On Error GoTo mnuExit_Click_Error
        ' endQuit checks for unsaved table changes and, if allowed, quits the whole application
        ' instead of closing just this form.
        EndProc(endProcConstants.endQuit)
        Exit Sub

mnuExit_Click_Error:
        CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
	
	Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
		
		On Error GoTo mnuCut_Click_Error
		
		' Cut, copy and paste act on whichever control has focus, so one menu serves every text
		' field.
		Call mnuEditCut(Me.ActiveControl)
		
		Exit Sub
		
mnuCut_Click_Error: 
		Call CallSysErrMsg(Me.Name, "mnuCut_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
		
		On Error GoTo mnuCopy_Click_Error
		
		Call mnuEditCopy(Me.ActiveControl)
		
		Exit Sub
		
mnuCopy_Click_Error: 
		Call CallSysErrMsg(Me.Name, "mnuCopy_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
		
		On Error GoTo mnuPaste_Click_Error
		
		Call mnuEditPaste(Me.ActiveControl)
		
		Exit Sub
		
mnuPaste_Click_Error: 
		Call CallSysErrMsg(Me.Name, "mnuPaste_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
		
		On Error GoTo mnuClear_Click_Error
		
		' initClear always resets the fields through InitNewScreen, whatever the action mode, and
		' there is no prompt about edits that would be lost.
		Call InitProc(initProcConstants.initClear)
		
		Call TopFocus(m_tabOrder)
		
		Exit Sub
		
mnuClear_Click_Error: 
		Call CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		
		On Error GoTo mnuHelpContents_Click_Error
		
		' Only one help viewer process is tracked in hProcess: a new one starts when none was
		' started or the last one has exited, and while it still runs the click does nothing.
		If IsNothing(hProcess) = True Then
			hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
		Else
			If hProcess.HasExited = True Then
				hProcess = Nothing
                hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
			End If
		End If
		
		Exit Sub
		
mnuHelpContents_Click_Error: 
		Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
		
		On Error GoTo mnuVersion_Click_Error
		
		' Shows the about form through the shared Forward helper with this form as its owner
		' argument.
		Call Forward(frmAbout, Me)
		
		Exit Sub
		
mnuVersion_Click_Error: 
		Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		
	End Sub
	
	Private Sub Control_Change(ByVal ctrlId As String)
		
		On Error GoTo Control_Change_Error
		
		' Skipped while InitProc is filling the controls, since those programmatic text changes
		' would otherwise be handled as user edits.
		If IsInitRun = True Then Exit Sub
		
		' DoChange gets the field id, m_screen and the tab order; the id string must match an item
		' in m_screen.
		Call DoChange(Me, m_screen, ctrlId, m_tabOrder)
		
		Exit Sub
Control_Change_Error: 
		Call CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub

    Private Sub chkSchoolSign_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSchoolSign.CheckStateChanged
        ' Each handler below only passes its own control id to Control_Change, so all fields share
        ' one change path.
        Call Control_Change("chkSchoolSign")
    End Sub

    Private Sub txtKenCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKenCode.TextChanged
        Call Control_Change("txtKenCode")
    End Sub

    Private Sub txtSchoolType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolType.TextChanged
        Call Control_Change("txtSchoolType")
    End Sub

    Private Sub txtSchoolNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNo.TextChanged
        Call Control_Change("txtSchoolNo")
    End Sub

    Private Sub txtSchoolNameKana_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNameKana.TextChanged
        Call Control_Change("txtSchoolNameKana")
    End Sub

    Private Sub txtSchoolNameKanji_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNameKanji.TextChanged
        Call Control_Change("txtSchoolNameKanji")
    End Sub

    Private Sub txtSchoolDaihyouKana_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolDaihyouKana.TextChanged
        Call Control_Change("txtSchoolDaihyouKana")
    End Sub

    Private Sub txtSchoolDaihyouKanji_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolDaihyouKanji.TextChanged
        Call Control_Change("txtSchoolDaihyouKanji")
    End Sub

    Private Sub txtSchoolTel_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolTel.TextChanged
        Call Control_Change("txtSchoolTel")
    End Sub

    Private Sub txtSchoolPost1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolPost1.TextChanged
        Call Control_Change("txtSchoolPost1")
    End Sub

    Private Sub txtSchoolPost2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolPost2.TextChanged
        Call Control_Change("txtSchoolPost2")
    End Sub

    Private Sub txtSchoolAddress1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolAddress1.TextChanged
        Call Control_Change("txtSchoolAddress1")
    End Sub

    Private Sub txtSchoolAddress2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolAddress2.TextChanged
        Call Control_Change("txtSchoolAddress2")
    End Sub

    Private Sub txtSchoolAddress3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolAddress3.TextChanged
        Call Control_Change("txtSchoolAddress3")
    End Sub

    Private Sub frmSchoolRegist_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier flags of Keys sit above the low 16 bits, so integer division by &H10000
        ' leaves them as a small number: Ctrl+A has KeyData &H20041, which gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo Form_KeyDown_Error

        ' Every key press on the form is handed, with the window handle, to CallHelpTop.
        KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)

        Exit Sub

Form_KeyDown_Error:
        CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
	
	''' <summary>
	''' KeyAscii is passed ByRef so DoKeyPress can replace or cancel the typed character.
	''' </summary>
	Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
		
		On Error GoTo Control_KeyPress_Error
		
		Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)
		
		Exit Sub
Control_KeyPress_Error: 
		Call CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub

    Private Sub chkSchoolSign_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkSchoolSign.KeyPress
        ' The pattern below is the same for each field: the character goes in as a code, may be
        ' changed by DoKeyPress, is written back to KeyChar, and a code of 0 marks the key as
        ' handled so it is not typed.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "chkSchoolSign")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtKenCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKenCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtKenCode")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolType_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolType.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolType")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolNo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolNo")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolNameKana_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolNameKana.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolNameKana")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolNameKanji_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolNameKanji.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolNameKanji")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolDaihyouKana_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolDaihyouKana.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolDaihyouKana")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolDaihyouKanji_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolDaihyouKanji.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolDaihyouKanji")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolTel_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolTel.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolTel")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolPost1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolPost1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolPost1")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolPost2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolPost2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolPost2")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolAddress1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolAddress1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolAddress1")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolAddress2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolAddress2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolAddress2")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSchoolAddress3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSchoolAddress3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtSchoolAddress3")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub Control_GotFocus(ByVal ctrlId As String)
		
		On Error GoTo Control_GotFocus_Error
		
		' Runs on the Enter event of each field, that is when it receives focus.
		Call DoGotFocus(Me, m_screen, ctrlId)
		
		Exit Sub
Control_GotFocus_Error: 
		Call CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub

    Private Sub chkSchoolSign_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSchoolSign.Enter
        Call Control_GotFocus("chkSchoolSign")
    End Sub

    Private Sub txtKenCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKenCode.Enter
        Call Control_GotFocus("txtKenCode")
    End Sub

    Private Sub txtSchoolType_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolType.Enter
        Call Control_GotFocus("txtSchoolType")
    End Sub

    Private Sub txtSchoolNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNo.Enter
        Call Control_GotFocus("txtSchoolNo")
    End Sub

    Private Sub txtSchoolNameKana_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNameKana.Enter
        Call Control_GotFocus("txtSchoolNameKana")
    End Sub

    Private Sub txtSchoolNameKanji_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolNameKanji.Enter
        Call Control_GotFocus("txtSchoolNameKanji")
    End Sub

    Private Sub txtSchoolDaihyouKana_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolDaihyouKana.Enter
        Call Control_GotFocus("txtSchoolDaihyouKana")
    End Sub

    Private Sub txtSchoolDaihyouKanji_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolDaihyouKanji.Enter
        Call Control_GotFocus("txtSchoolDaihyouKanji")
    End Sub

    Private Sub txtSchoolTel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolTel.Enter
        Call Control_GotFocus("txtSchoolTel")
    End Sub

    Private Sub txtSchoolPost1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolPost1.Enter
        Call Control_GotFocus("txtSchoolPost1")
    End Sub

    Private Sub txtSchoolPost2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolPost2.Enter
        Call Control_GotFocus("txtSchoolPost2")
    End Sub

    Private Sub txtSchoolAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolAddress1.Enter
        Call Control_GotFocus("txtSchoolAddress1")
    End Sub

    Private Sub txtSchoolAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolAddress2.Enter
        Call Control_GotFocus("txtSchoolAddress2")
    End Sub

    Private Sub txtSchoolAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSchoolAddress3.Enter
        Call Control_GotFocus("txtSchoolAddress3")
    End Sub
	
	Private Sub Control_KeyDown(ByVal ctrlId As String, ByRef txtSrc As System.Windows.Forms.TextBox, ByRef txtDest As System.Windows.Forms.TextBox)
		
		On Error GoTo Control_KeyDown_Error
		
		' DoKeyDown is given a kanji box as source and its kana box as destination; only the
		' school name and representative name pairs are wired this way.
		Call DoKeyDown(txtSrc, txtDest)
		
		Exit Sub
Control_KeyDown_Error: 
		Call CallSysErrMsg(Me.Name, ctrlId & "_KeyDown", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub

    Private Sub txtSchoolNameKanji_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSchoolNameKanji.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Call Control_KeyDown("txtSchoolNameKanji", txtSchoolNameKanji, txtSchoolNameKana)
    End Sub

    Private Sub txtSchoolDaihyouKanji_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSchoolDaihyouKanji.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Call Control_KeyDown("txtSchoolDaihyouKanji", txtSchoolDaihyouKanji, txtSchoolDaihyouKana)
    End Sub
	
	''' <summary>
	''' Sets up or resets the whole screen; Form_Load and a successful registration call it with
	''' initLoad, and the clear menu with initClear.
	''' </summary>
	Private Sub InitProc(ByVal initMode As initProcConstants)
		
		'初期処理中orクリア中に設定
		Call SetInitRun()
		
		'画面制御情報の設定
		m_screen = g_schoolScreen.Clone
		
		' Mouse handlers are attached only on initLoad; SetEvent first removes them, so the
		' repeated initLoad after each registration does not attach them twice.
		If initMode = initProcConstants.initLoad Then Call SetEvent()
		
		' In both action modes the choice is the same: initClear resets the fields with
		' InitNewScreen and initLoad fills them with InitEditScreen.
		If GetActionMode() = actionConstants.actNew Then
			If initMode = initProcConstants.initClear Then
				Call InitNewScreen(Me, m_screen, ToolTip1)
			Else
				Call InitEditScreen(Me, m_screen, ToolTip1)
			End If
		Else
			If initMode = initProcConstants.initClear Then
				Call InitNewScreen(Me, m_screen, ToolTip1)
			Else
				Call InitEditScreen(Me, m_screen, ToolTip1)
			End If
		End If
		
		' Cleared after the fields are filled, so the values put in by setup do not count as user
		' edits when EndProc checks IsScreenChange.
		Call ResetScreenChange()
		
		' Rebuilt on every init, since EndProc may have set m_tabOrder to Nothing.
		Call SetTabOrder()
		
		Call SetMenu(Me)
		
		' Must come last; until it runs Control_Change ignores every change event.
		Call ResetInitRun()
		
	End Sub
	
	''' <summary>
	''' Returns True when the form or the application has been closed, and False when the user chose
	''' to stay. endExit closes this form after warning about unsaved screen edits; any other mode
	''' quits the application after warning about unsaved table changes.
	''' </summary>
	Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
		
		Dim rc As Integer
		
		If endMode = endProcConstants.endExit Then
			If IsScreenChange = True Then
                rc = CallUserMsg("UC_CANCEL_RECORD", "", "", "")

                If rc = vbNo Then
                    EndProc = False

                    Exit Function
                End If
			End If
			
			' The working state is released before FrmClose, so no handler should touch m_screen
			' after this without InitProc running again.
			m_tabOrder = Nothing
			m_screen = Nothing
			
			Call FrmClose(Me)
		Else
			' IsTableChange is set by AddScreen through SetTableChange after each successful write
			' to the school list.
			If IsTableChange = True Then
                rc = CallUserMsg("UC_CANCEL_TABLE", "学校情報", "", "")

                If rc = vbNo Then
                    EndProc = False

                    Exit Function
                End If
			End If
			
			Call AppQuit(Me)
		End If
		
		EndProc = True
		
	End Function
	
	
	''' <summary>
	''' The order here is the order of the collection: the kanji field of each name pair comes
	''' before its kana field, and the two buttons come last.
	''' </summary>
	Private Sub SetTabOrder()
		
		m_tabOrder = New Collection
		
		Call m_tabOrder.Add(chkSchoolSign)
		Call m_tabOrder.Add(txtKenCode)
		Call m_tabOrder.Add(txtSchoolType)
		Call m_tabOrder.Add(txtSchoolNo)
		Call m_tabOrder.Add(txtSchoolNameKanji)
		Call m_tabOrder.Add(txtSchoolNameKana)
		Call m_tabOrder.Add(txtSchoolDaihyouKanji)
		Call m_tabOrder.Add(txtSchoolDaihyouKana)
		Call m_tabOrder.Add(txtSchoolTel)
		Call m_tabOrder.Add(txtSchoolPost1)
		Call m_tabOrder.Add(txtSchoolPost2)
		Call m_tabOrder.Add(txtSchoolAddress1)
		Call m_tabOrder.Add(txtSchoolAddress2)
		Call m_tabOrder.Add(txtSchoolAddress3)
		Call m_tabOrder.Add(cmdRegist)
		Call m_tabOrder.Add(cmdClose)
		
	End Sub
	
	Private Function Validate_Renamed() As rtnCodeConstants
		
		'    frmSchoolRegist の検査を行います。
		'
		'    パラメータ:
		'      なし。
		'
		'    戻り値:
		'    検査結果コード
		'      rcNormal      検査OK
		'      rcNormalError 検査エラーあり(ワーニングレベル、OKといっしょに処理される)
		'      その他        検査エラーあり(この関数の呼出し元でエラー処理を行う)
		
		Dim rtn As rtnCodeConstants
		
		'変数定義
		Dim exc As New clsValidateException
		
		'正常処理
		rtn = rtnCodeConstants.rcNormal
		
		' Error flags from an earlier attempt are cleared first, so only problems found in this
		' run are flagged when the screen is redrawn.
		Call ClearScreenError(m_screen)
		
		' ValidateScreen performs the checks that go by the screen item settings; if they fail,
		' their message is shown and the field checks below are skipped.
		Call ValidateScreen(Me, m_screen, exc)
        If exc.IsError_Renamed() Then
            exc.CallErrorMessage()
            rtn = rtnCodeConstants.rcNormalError

            GoTo Validate_Renamed_Exit
        End If

        '各項目のチェック

        Call ValidateKenCode(m_screen, "txtKenCode", exc)

        Call ValidateSchoolType(m_screen, "txtSchoolType", exc)

        Call ValidateSchoolNumber(m_screen, "txtSchoolNo", exc)

        Call ValidateNameKana(m_screen, "txtSchoolDaihyouKana", exc)

        Call ValidateNameKanji(m_screen, "txtSchoolDaihyouKanji", exc)

        Call ValidateTelNo(m_screen, "txtSchoolTel", exc)

        Call ValidatePostNo(m_screen, "txtSchoolPost1", "txtSchoolPost2", exc)

        Call ValidateSchoolAddress(m_screen, "txtSchoolAddress1", "txtSchoolAddress2", "txtSchoolAddress3", exc)

        Call ValidateAddressKanji(m_screen, "txtSchoolAddress1", "txtSchoolAddress2", "txtSchoolAddress3", exc)

        If exc.IsError_Renamed() Then
            exc.CallErrorMessage()
            rtn = rtnCodeConstants.rcNormalError

            GoTo Validate_Renamed_Exit
        End If

Validate_Renamed_Exit:
		exc = Nothing
		Validate_Renamed = rtn
		
	End Function
	
	''' <summary>
	''' Builds the school record from m_screen and stores it in g_schoolList in the current action
	''' mode. Returns rcNormal on success or rcNormalError when the store raises error 9999; any
	''' other error is raised again to the caller.
	''' </summary>
	Function AddScreen() As rtnCodeConstants
		
		'    表示されている画面の内容を追加します。
		'    (対象レコードが存在しないときの「適用」の場合に使用)
		
		'    パラメータ:
		'      なし
		
		Dim rtn As rtnCodeConstants
		
		'変数定義
		Dim crtSchool As New clsSchoolRecord
		
		' The fields below are written into the object obtained from g_schoolRecord, the same
		' record that cmdRegist_Click later asks for its primary key.
		crtSchool = g_schoolRecord
		
		' The key is the three code fields joined as text: "13", "1" and "005" give "131005", so
		' the padding done earlier fixes the key length.
		crtSchool.schoolNo = GetItemValue(m_screen, "txtKenCode") & GetItemValue(m_screen, "txtSchoolType") & GetItemValue(m_screen, "txtSchoolNo")
		crtSchool.schoolNameKanji = GetItemValue(m_screen, "txtSchoolNameKanji")
		crtSchool.schoolNameKana = GetItemValue(m_screen, "txtSchoolNameKana")
		crtSchool.schoolDaihyouKanji = GetItemValue(m_screen, "txtSchoolDaihyouKanji")
		crtSchool.schoolDaihyouKana = GetItemValue(m_screen, "txtSchoolDaihyouKana")
		crtSchool.schoolTel = GetItemValue(m_screen, "txtSchoolTel")
		' The two postal code parts are joined without a separator: "123" and "4567" are stored as
		' "1234567".
		crtSchool.schoolPost = GetItemValue(m_screen, "txtSchoolPost1") & GetItemValue(m_screen, "txtSchoolPost2")
		crtSchool.schoolAddress1 = GetItemValue(m_screen, "txtSchoolAddress1")
		crtSchool.schoolAddress2 = GetItemValue(m_screen, "txtSchoolAddress2")
		crtSchool.schoolAddress3 = GetItemValue(m_screen, "txtSchoolAddress3")
		crtSchool.schoolSign = GetItemValue(m_screen, "chkSchoolSign")
		
		' Only new records receive the application version value; in other modes the record keeps
		' the version it already has.
		If GetActionMode() = actionConstants.actNew Then
			crtSchool.version = GetAppVersion1
		End If
		
		' The error handler is enabled only here, so only a failure in the store itself reaches
		' AddScreen_Error; earlier errors go to the caller's handler.
		On Error GoTo AddScreen_Error
		Call AddSchoolRecord(g_schoolList, crtSchool, GetActionMode())
		
		'テーブル変更フラグを設定する
		Call SetTableChange()
		
		'正常処理
		rtn = rtnCodeConstants.rcNormal
		
AddScreen_Exit: 
		AddScreen = rtn
        crtSchool = Nothing
		Exit Function
		
AddScreen_Error: 
		Dim errObj As errObjType
		
		Call SaveError(errObj)
		
		' 9999 is the one error turned into a normal result that the caller can handle; any other
		' number goes to ThrowError and from there to cmdRegist_Click's fatal error handler.
		If errObj.Number = 9999 Then
			rtn = rtnCodeConstants.rcNormalError
			GoTo AddScreen_Exit
		Else
			Call ThrowError(errObj)
		End If
		
	End Function
	
	''' <summary>
	''' Applies the zero-padded form of the school number through DoLostFocus, the same path used
	''' when the field loses focus, so the number is padded even if the user clicks Register without
	''' leaving the field.
	''' </summary>
	Private Sub FrontZeroAddFormatInSchool()
		
		Dim afterLost As String
		
		afterLost = MakeFrontZeroAddFormat(m_screen, "txtSchoolNo")
		
		Call DoLostFocus(Me, m_screen, "txtSchoolNo", afterLost)
		
	End Sub
	
	''' <summary>
	''' Replaces the text of the control behind the given item id with EditKanaSpace applied to it.
	''' The control is found by its ID anywhere in the form, and the first match must be a TextBox,
	''' otherwise the cast fails and the caller's error handler runs.
	''' </summary>
	Private Sub EditNameKana(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String)
		
		Dim ItemSubscriptValue As Integer
		Dim ctrls() As System.Windows.Forms.Control
        ctrls = Nothing
		
		ItemSubscriptValue = GetItemInfo(screen, ctrlId1)
		
		ctrls = frmObj.Controls.Find(screen(ItemSubscriptValue).ID, True)
		
		'データの表示
		CType(ctrls(0), System.Windows.Forms.TextBox).Text = EditKanaSpace(CType(ctrls(0), System.Windows.Forms.TextBox).Text)
		
		ctrls = Nothing
		
	End Sub
	
	''' <summary>
	''' Same as EditNameKana, but the text goes through EditKanjiSpace.
	''' </summary>
	Private Sub EditNameKanji(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String)
		
		Dim ItemSubscriptValue As Integer
		Dim ctrls() As System.Windows.Forms.Control
		ctrls = Nothing
		
		ItemSubscriptValue = GetItemInfo(screen, ctrlId1)
		
		ctrls = frmObj.Controls.Find(screen(ItemSubscriptValue).ID, True)
		
		'データの表示
		CType(ctrls(0), System.Windows.Forms.TextBox).Text = EditKanjiSpace(CType(ctrls(0), System.Windows.Forms.TextBox).Text)
		
		ctrls = Nothing
		
	End Sub
	
	''' <summary>
	''' Returns a blank school record; when the sorted list of all schools yields a non-empty number
	''' from GetSchoolReader and that number matches a record, the representative names, postal code
	''' and three address lines are copied from the first match. Name, number and phone are always
	''' left empty for the user.
	''' </summary>
	Private Function GetNewRecord() As clsSchoolRecord
		Dim wkRecord As New clsSchoolRecord
		Dim errRecord As clsSchoolRecord
		Dim chkSchool As clsSchoolArrayList
		Dim schoolSearch As clsSchoolArrayList
        Dim checkSchoolNo As String

        chkSchool = g_schoolList.FindBySchoolNo("*")
        ' Sorting comes first so that GetSchoolReader reads from the list in a fixed order.
        chkSchool.QSort()
        checkSchoolNo = chkSchool.GetSchoolReader

        If checkSchoolNo <> "" Then
            schoolSearch = chkSchool.FindBySchoolNo(checkSchoolNo)

            If Not schoolSearch.IsEmpty Then

                ' Collection items are numbered from 1, so Item(1) is the first match.
                errRecord = schoolSearch.Item(1)

                wkRecord.schoolDaihyouKana = errRecord.schoolDaihyouKana
                wkRecord.schoolDaihyouKanji = errRecord.schoolDaihyouKanji
                wkRecord.schoolPost = errRecord.schoolPost
                wkRecord.schoolAddress1 = errRecord.schoolAddress1
                wkRecord.schoolAddress2 = errRecord.schoolAddress2
                wkRecord.schoolAddress3 = errRecord.schoolAddress3

            End If

        End If

        GetNewRecord = wkRecord

        errRecord = Nothing
        chkSchool = Nothing
        schoolSearch = Nothing

    End Function

    ''' <summary>
    ''' Attaches the tooltip mouse handlers to the form and to every text box, combo box, list box,
    ''' check box and group box at any depth. A group box or the form needs them too, because the
    ''' mouse position over a container is used to find the child control beneath it.
    ''' </summary>
    Private Sub SetEvent()
        Dim entryControl() As System.Windows.Forms.Control
        Dim ctl_tmp As System.Windows.Forms.Control
        entryControl = GetAllControls(Me)

        ' Removing a handler that is not attached does nothing, so remove then add always leaves
        ' exactly one handler, however many times this runs.
        RemoveHandler MouseMove, AddressOf Control_MouseMove
        RemoveHandler MouseLeave, AddressOf Control_MouseLeave
        AddHandler MouseMove, AddressOf Control_MouseMove
        AddHandler MouseLeave, AddressOf Control_MouseLeave

        For Each ctl_tmp In entryControl
            If TypeOf ctl_tmp Is TextBox OrElse TypeOf ctl_tmp Is ComboBox OrElse _
            TypeOf ctl_tmp Is ListBox OrElse TypeOf ctl_tmp Is CheckBox OrElse _
            TypeOf ctl_tmp Is GroupBox Then
                RemoveHandler ctl_tmp.MouseMove, AddressOf Control_MouseMove
                RemoveHandler ctl_tmp.MouseLeave, AddressOf Control_MouseLeave
                AddHandler ctl_tmp.MouseMove, AddressOf Control_MouseMove
                AddHandler ctl_tmp.MouseLeave, AddressOf Control_MouseLeave
            End If
        Next

    End Sub
    ''' <summary>
    ''' Collects all descendants of top, depth first, each parent before its own children: a form
    ''' holding group box G that contains text box T gives G then T.
    ''' </summary>
    Public Function GetAllControls(ByVal top As Control) As Control()
        Dim controls As New ArrayList
        For Each ctl As Control In top.Controls
            controls.Add(ctl)

            controls.AddRange(GetAllControls(ctl))
        Next ctl
        Return DirectCast(controls.ToArray( _
            GetType(Control)), Control())
    End Function
    'ツールチップ表示・非表示の対象となるコントロールタイプの取得
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' フォーム上のコントロールの座標を返すためのポイント クラスのインスタンスを作成
        Dim ctrlname As String = ""
        ' e.X and e.Y are relative to the control that raised the event, which is the frame
        ' GetChildAtPoint expects.
        Dim mousePoint As System.Drawing.Point = New Point(e.X, e.Y)
        Dim ctrl As Control
        Dim target As Control
        Dim showLocation As Point

        ' 指定したポイントの位置にある子コントロールを取得
        ctrl = sender.GetChildAtPoint(mousePoint)

        ' ctrlがNothing以外なら、該当したコントロールを
        ' なければsender自体を取得
        If ctrl Is Nothing Then
            ' With no child under the pointer, the control that raised the event is itself the
            ' tooltip target.
            target = CType(sender, Control)

        Else
            target = ctrl
        End If

        ' The tooltip is placed at the left edge just below the target, and it closes after 5000
        ' milliseconds.
        showLocation = New Point(0, target.Height)

        ' Only input controls show a tooltip, and only when ToolTip1 has text for them; a GroupBox
        ' or the form itself only resets the flag, so entering the next control can show its
        ' tooltip.
        If TypeOf target Is TextBox OrElse TypeOf target Is ComboBox OrElse TypeOf target Is ListBox OrElse TypeOf target Is CheckBox Then
            ctrlname = ToolTip1.GetToolTip(target)
            If ctrlname <> "" Then
                If ctrlname.Length > 0 Then
                    If f_ToolTip = False Then
                        ToolTip1.Show(ctrlname, target, showLocation, 5000)
                        f_ToolTip = True
                    End If
                End If
            End If
        Else
            f_ToolTip = False
        End If

    End Sub
    'ツールチップタイマー関連の処理（非表示）
    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Turning the tooltip off and on again hides any tooltip now shown and keeps later ones
        ' working; clearing the flag lets the next hover show one again.
        ToolTip1.Active = False
        ToolTip1.Active = True
        f_ToolTip = False
    End Sub


End Class
