' Runs an entry form for one record: loading clones the shared item template g_syoyoScreen into
' m_screen and fills the controls, and from then on each control event passes its own ID string to
' shared Do* helpers, together with m_screen and m_tabOrder. Pressing cmdRegist copies control
' values into m_screen, validates them, and writes m_screen's values and error flags back to the
' controls. When validation passes, AddScreen stores the record in g_syoyoList and the form
' closes. Every close path goes through EndProc, which asks before discarding changes. A separate
' mouse handler shows each input control's ToolTip1 text below it once per hover.
Option Strict Off
Option Explicit On

Imports System.Collections
Friend Class frmTodokedeSyoyo
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds the controls that TopFocus, DoChange and DoKeyPress treat as the focus sequence.
	''' SetTabOrder rebuilds it on every InitProc, and EndProc sets it to Nothing.
	''' </summary>
	Dim m_tabOrder As New Collection 'タブオーダー
	''' <summary>
	''' Per-item state (value and IsError_Renamed flag) for every screen item, looked up by control
	''' ID through GetItemInfo and GetItemValue. InitProc replaces it with a fresh clone of
	''' g_syoyoScreen, so edits never touch the template.
	''' </summary>
	Dim m_screen() As itemObjectType '画面情報

       ''' <summary>
       ''' True once a tip has been shown by Control_MouseMove. It is cleared only by
       ''' Control_MouseLeave or by moving over a non-input control.
       ''' </summary>
       Dim f_ToolTip As Boolean = False

       ''' <summary>
       ''' Any error during setup is reported and then ends the whole application, not just this
       ''' form. Every handler below that has an ErrorHandler label follows the same rule.
       ''' </summary>
       Private Sub frmTodokedeSyoyo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
           On Error GoTo ErrorHandler

           '初期処理
           Call InitProc(initProcConstants.initLoad)

           Return

ErrorHandler:
           'エラーが発生した時の処理
           Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
           Call AppQuit(Me)
       End Sub

       Private Sub frmTodokedeSyoyo_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
           On Error GoTo ErrorHandler

           Return

ErrorHandler:
           'エラーが発生した時の処理
           Call CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
           Call AppQuit(Me)
       End Sub

	Private Sub frmTodokedeSyoyo_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The incoming Cancel value is captured before any work so the error path can put it back
		' after AppQuit.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		On Error GoTo ErrorHandler
		
		'終了処理
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			' EndProc returns False only when the user answers No to the discard prompt, and
			' setting Cancel then keeps the form open. Closes not started by the user skip the
			' prompt entirely.
			If EndProc(endProcConstants.endExit) = False Then
                   eventArgs.Cancel = True
			End If
		End If
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
		Call AppQuit(Me)
           eventArgs.Cancel = Cancel
	End Sub
	
       ''' <summary>
       ''' Validates, confirms, saves and closes in that order. Each failing step writes m_screen
       ''' back to the controls and refocuses the first error item, so the user sees red items
       ''' without losing input.
       ''' </summary>
       Private Sub cmdRegist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegist.Click

           Dim ret As Integer

           On Error GoTo ErrorHandler

           '画面で入力されている値をm_screenに取得
           Call GetScreenValue(Me, m_screen)

           '項目ごとの入力チェック
           ret = Validate_Renamed()

           ' A result of 1 is handled as a validation failure, and the form stays open with the
           ' error items marked.
           If ret = 1 Then
               '画面への表示値をm_screenから取得
               Call SetScreenValue(Me, m_screen)
               
               '賞与区分のラベル色
               SyoyoLabelColor(m_screen, "chkSyouyo", "chkSonota1", "chkSonota2")

               'エラーのフォーカスを戻す
               Call SetFocusErrItem(Me, m_screen)
               Exit Sub
           Else

               '画面への表示値をm_screenから取得
               Call SetScreenValue(Me, m_screen)

               '賞与区分のラベル色
               SyoyoLabelColor(m_screen, "chkSyouyo", "chkSonota1", "chkSonota2")

               '登録確認メッセージ
               ret = CallUserMsg("UC_REGIST_RECORD", "", "", "")
               If ret = MsgBoxResult.No Then Exit Sub

               '画面で入力されている値を１レコードに追加
               ret = AddScreen()

               ' AddScreen yields rcNormalError only for error 9999, which is handled here as a
               ' duplicate key. Both key items are flagged so that SetScreenValue paints them red.
               If ret = 1 Then
                   '重複エラーの場合
                   '画面の該当項目を赤色にする
                   m_screen(GetItemInfo(m_screen, "txtSchoolNo")).IsError_Renamed = True
                   m_screen(GetItemInfo(m_screen, "txtMemberNo")).IsError_Renamed = True

                   '画面への表示値をm_screenから取得
                   Call SetScreenValue(Me, m_screen)

                   'エラーのフォーカスを戻す
                   Call SetFocusErrItem(Me, m_screen)
                   Exit Sub
               Else
                   '一覧選択状態画面復元用キー値を保持
                   Call SetListKey(g_syoyoRecord.GetPrimaryKey)

                   '画面中の値が更新されていない状態にする
                   Call ResetScreenChange()

                   '終了処理
                   Call EndProc(endProcConstants.endExit)
                   Exit Sub
               End If

               Return

           End If
ErrorHandler:

           'エラーが発生した時の処理
           Call CallSysErrMsg(Me.Name, "cmdRegist_Click", "重度のエラーが発生しました。")
           Call AppQuit(Me)

       End Sub

       Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

           On Error GoTo ErrorHandler

           '終了処理
           Call EndProc(endProcConstants.endExit)

           Return

ErrorHandler:
           'エラーが発生した時の処理
           Call CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
           Call AppQuit(Me)

       End Sub

	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		On Error GoTo ErrorHandler
		
		'終了処理
		Call EndProc(endProcConstants.endExit)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		On Error GoTo ErrorHandler
		
		'アプリケーション終了処理
		Call EndProc(endProcConstants.endQuit)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
		On Error GoTo ErrorHandler
		
		Call mnuEditCut(Me.ActiveControl)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuCut_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
		On Error GoTo ErrorHandler
		
		Call mnuEditCopy(Me.ActiveControl)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuCopy_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
		On Error GoTo ErrorHandler
		
		Call mnuEditPaste(Me.ActiveControl)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuPaste_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
		On Error GoTo ErrorHandler
		
		'初期処理
		Call InitProc(initProcConstants.initClear)

           ' After a clear, focus moves to the first control in m_tabOrder, which is
           ' txtSikyuugaku.
           Call TopFocus(m_tabOrder)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		On Error GoTo ErrorHandler
		
		' A help process is started only when none was started yet or the earlier one has exited,
		' so repeated clicks while help is open do not start another copy.
		If IsNothing(hProcess) Then
			hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
		Else
			If hProcess.HasExited Then
				hProcess = Nothing
				hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
			End If
		End If
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
		On Error GoTo ErrorHandler
		
		Call Forward(frmAbout, Me)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Shared body of every TextChanged and CheckStateChanged handler. ctrlId must match the item's
	''' ID in m_screen. Changes raised while InitProc fills the controls are ignored, so loading
	''' does not count as a user edit.
	''' </summary>
	Private Sub Control_Change(ByVal ctrlId As String)
		On Error GoTo ErrorHandler
		
		If IsInitRun() Then Exit Sub
		
		Call DoChange(Me, m_screen, ctrlId, m_tabOrder)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
		Call AppQuit(Me)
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

       Private Sub txtSikyuugaku_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSikyuugaku.TextChanged
           Call Control_Change("txtSikyuugaku")
       End Sub

	Private Sub chkSyouyo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSyouyo.CheckStateChanged
		Call Control_Change("chkSyouyo")
	End Sub

       Private Sub chkSonota1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSonota1.CheckStateChanged
           Call Control_Change("chkSonota1")
       End Sub

       Private Sub chkSonota2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSonota2.CheckStateChanged
           Call Control_Change("chkSonota2")
       End Sub
	
	Private Sub frmTodokedeSyoyo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		On Error GoTo ErrorHandler
		
		'F1キー押下でヘルプ起動
		KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	''' <summary>
	''' KeyAscii is passed by reference so DoKeyPress can replace or zero the typed character. Each
	''' KeyPress handler below writes the result back into KeyChar, and a zero marks the key as
	''' handled, so the control never receives it.
	''' </summary>
	Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
		On Error GoTo ErrorHandler
		
		Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
	''' <summary>
	''' Same wrapper pattern as every KeyPress handler below: convert the char to a code, let
	''' Control_KeyPress adjust it, then write it back or suppress it.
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

       Private Sub txtSikyuugaku_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSikyuugaku.KeyPress
           Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
           Call Control_KeyPress(KeyAscii, "txtSikyuugaku")
           eventArgs.KeyChar = Chr(KeyAscii)
           If KeyAscii = 0 Then
               eventArgs.Handled = True
           End If
       End Sub

       Private Sub chkSyouyo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkSyouyo.KeyPress
           Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
           Call Control_KeyPress(KeyAscii, "chkSyouyo")
           eventArgs.KeyChar = Chr(KeyAscii)
           If KeyAscii = 0 Then
               eventArgs.Handled = True
           End If
       End Sub


       Private Sub chkSonota1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkSonota1.KeyPress
           Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
           Call Control_KeyPress(KeyAscii, "chkSonota1")
           eventArgs.KeyChar = Chr(KeyAscii)
           If KeyAscii = 0 Then
               eventArgs.Handled = True
           End If
       End Sub

       Private Sub chkSonota2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkSonota2.KeyPress
           Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
           Call Control_KeyPress(KeyAscii, "chkSonota2")
           eventArgs.KeyChar = Chr(KeyAscii)
           If KeyAscii = 0 Then
               eventArgs.Handled = True
           End If
       End Sub

       ''' <summary>
       ''' Shared body of every Enter handler, which passes the item ID so DoGotFocus can act on
       ''' that item's entry in m_screen.
       ''' </summary>
       Private Sub Control_GotFocus(ByVal ctrlId As String)
           On Error GoTo ErrorHandler

           Call DoGotFocus(Me, m_screen, ctrlId)

           Return

ErrorHandler:
           'エラーが発生した時の処理
           Call CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
           Call AppQuit(Me)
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

       Private Sub txtSikyuugaku_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSikyuugaku.Enter
           Call Control_GotFocus("txtSikyuugaku")
       End Sub

       Private Sub chkSyouyo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSyouyo.Enter
           Call Control_GotFocus("chkSyouyo")
       End Sub

	Private Sub chkSonota1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSonota1.Enter
           Call Control_GotFocus("chkSonota1")
       End Sub

       Private Sub chkSonota2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSonota2.Enter
           Call Control_GotFocus("chkSonota2")
       End Sub

	''' <summary>
	''' pattern is handed unchanged to DoLostFocus. Only txtSikyuugaku has a Leave handler, so no
	''' other field gets lost-focus processing from this form.
	''' </summary>
	Private Sub Control_LostFocus(ByVal ctrlId As String, ByVal pattern As String)
		On Error GoTo ErrorHandler
		
		Call DoLostFocus(Me, m_screen, ctrlId, pattern)
		
		Return 
		
ErrorHandler: 
		'エラーが発生した時の処理
		Call CallSysErrMsg(Me.Name, ctrlId & "_LostFocus", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub
	
       Private Sub txtSikyuugaku_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSikyuugaku.Leave
           ' "{0:#0}" is a .NET composite format that renders a number with no decimal places and
           ' at least one digit, for example 1234.6 becomes 1235 and 0 stays 0.
           Call Control_LostFocus("txtSikyuugaku", "{0:#0}")
       End Sub


       ''' <summary>
       ''' SetInitRun and ResetInitRun bracket all control filling so that the change events raised
       ''' meanwhile are skipped by Control_Change. The same routine serves the first load and the
       ''' clear menu.
       ''' </summary>
       Private Sub InitProc(ByVal initMode As initProcConstants)

           Call SetInitRun()

           '選択区分コンボボックスをセット
           Call SetCombo()

           'm_screen()にg_syoyoScreen()をコピー
           m_screen = g_syoyoScreen.Clone()

           ' Handlers are attached only on the first load. Calling SetEvent again on a clear would
           ' add each MouseMove and MouseLeave handler a second time.
           If initMode = initProcConstants.initLoad Then
               'イベントの設定
               Call SetEvent()
           End If

           If GetActionMode() = actionConstants.actNew Then
               '新規モードの初期処理
               Call InitNewScreen(Me, m_screen, ToolTip1)
           Else
               ' In edit mode a clear rebuilds the screen through InitNewScreen, so the record's
               ' stored values are not reloaded. Only the first load in edit mode uses
               ' InitEditScreen.
               If initMode = initProcConstants.initClear Then
                   Call InitNewScreen(Me, m_screen, ToolTip1)
               Else
                   '編集モードの初期処理
                   Call InitEditScreen(Me, m_screen, ToolTip1)
               End If
           End If

           '画面中の値が更新されていない状態にする
           Call ResetScreenChange()

           'タブオーダーをセット
           Call SetTabOrder()

           'メニュー制御
           Call SetMenu(Me)

           Call ResetInitRun()

       End Sub

       ''' <summary>
       ''' Returns False only when the user declines a prompt, and True after the form or the
       ''' application has been told to close. endExit checks edits on this screen only. endQuit
       ''' instead checks whether the shared table was changed, for example by an earlier AddScreen,
       ''' and ends the whole application.
       ''' </summary>
       Private Function EndProc(ByVal endMode As endProcConstants) As Boolean

           Dim ret As Integer

           If endMode = endProcConstants.endExit Then
               If IsScreenChange() Then

                   '取消確認メッセージ
                   ret = CallUserMsg("UC_CANCEL_RECORD", "", "", "")
                   If ret = MsgBoxResult.No Then Return False

               End If

               'オブジェクト解放
               m_tabOrder = Nothing
               m_screen = Nothing

               'Form終了
               Call FrmClose(Me)

           Else
               If IsTableChange() Then

                   '取消確認メッセージ
                   ret = CallUserMsg("UC_CANCEL_TABLE", "届出情報", "", "")
                   If ret = MsgBoxResult.No Then Return False

               End If

               'アプリケーション終了
               Call AppQuit(Me)

           End If

           Return True

       End Function

       ''' <summary>
       ''' Only these six controls are in the sequence. The key and name fields are left out, and
       ''' txtSikyuugaku comes first.
       ''' </summary>
       Private Sub SetTabOrder()

           m_tabOrder = New Collection
           m_tabOrder.Add(txtSikyuugaku)                   '支給額
           m_tabOrder.Add(chkSyouyo)                   '賞与区分
           m_tabOrder.Add(chkSonota1)                  'その他１
           m_tabOrder.Add(chkSonota2)                  'その他２
           m_tabOrder.Add(cmdRegist)           '登録
           m_tabOrder.Add(cmdClose)            '閉じる

       End Sub

       ''' <summary>
       ''' Returns rcNormal unless a check fails, in which case it returns rcNormalError after
       ''' showing the message. The definition-based checks in ValidateScreen run first. The amount
       ''' and category checks run only when those pass.
       ''' </summary>
       Private Function Validate_Renamed() As rtnCodeConstants

           Dim objValidateEx As New clsValidateException   '例外エラー
           Validate_Renamed = rtnCodeConstants.rcNormal

           '画面中のエラーをクリアする
           Call ClearScreenError(m_screen)

           '画面定義による定義内容をチェックする
           Call ValidateScreen(Me, m_screen, objValidateEx)
           If objValidateEx.IsError_Renamed() Then
               Call objValidateEx.CallErrorMessage()
               Validate_Renamed = rtnCodeConstants.rcNormalError
               GoTo ExitFunction
           End If

           'システム仕様による内容をチェックする
           '給与金額
           Call ValidateGaku(m_screen, "txtSikyuugaku", objValidateEx)

           '賞与区分チェック（個人給与区分）
           Call ValidateSyoyoKubun(m_screen, "chkSyouyo", "chkSonota1", "chkSonota2", objValidateEx)
           ' ValidateGaku and ValidateSyoyoKubun both run before this single test, so one
           ' CallErrorMessage call reports whatever either of them recorded.
           If objValidateEx.IsError_Renamed() Then
               Call objValidateEx.CallErrorMessage()
               Validate_Renamed = rtnCodeConstants.rcNormalError
               GoTo ExitFunction
           End If

ExitFunction:
           'オブジェクト解放
           objValidateEx = Nothing

       End Function

       ''' <summary>
       ''' The three category labels turn red together only when all three items are flagged. For
       ''' example, flags True, True, False leave all three black. The return value is always
       ''' Nothing and callers ignore it.
       ''' </summary>
       Private Function SyoyoLabelColor(ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String)

           Dim idx1, idx2, idx3 As Integer

           '賞与区分のエラー状態によりラベル色を設定
           idx1 = GetItemInfo(screen, ctrlId1)
           idx2 = GetItemInfo(screen, ctrlId2)
           idx3 = GetItemInfo(screen, ctrlId3)
           If screen(idx1).IsError_Renamed And screen(idx2).IsError_Renamed And screen(idx3).IsError_Renamed Then
               lblKubunSyoyo.ForeColor = System.Drawing.Color.Red
               lblKubunSonota1.ForeColor = System.Drawing.Color.Red
               lblKubunSonota2.ForeColor = System.Drawing.Color.Red
           Else
               lblKubunSyoyo.ForeColor = System.Drawing.Color.Black
               lblKubunSonota1.ForeColor = System.Drawing.Color.Black
               lblKubunSonota2.ForeColor = System.Drawing.Color.Black
           End If

           SyoyoLabelColor = Nothing

       End Function

       ''' <summary>
       ''' Fills the record from m_screen and adds it to g_syoyoList in the current action mode,
       ''' then marks the table changed so an application exit will ask first. Error 9999 is
       ''' returned as rcNormalError and any other error is rethrown to the caller.
       ''' </summary>
       Public Function AddScreen() As rtnCodeConstants

           Dim objNew As New clsSyoyoRecord        '追加レコード

           '編集対象レコード
           objNew = g_syoyoRecord

           '画面クラスに項目を移送
           objNew.selectYear = GetItemValue(m_screen, "txtTaisyouYearGym")     '対象年月
           objNew.idoCode = GetItemValue(m_screen, "txtIdoType")                 '異動区分
           objNew.schoolNo = GetItemValue(m_screen, "txtSchoolNo")             '学校記号番号
           objNew.memberNo = GetItemValue(m_screen, "txtMemberNo")             '個人番号
           objNew.nameKana = GetItemValue(m_screen, "txtNameKana")             '加入者氏名
           ' The birth date is stored as one value built by JoinGYMD from the era combo and the
           ' year, month and day fields.
           objNew.birthGymd = JoinGYMD(GetItemValue(m_screen, "cboBirthG"), GetItemValue(m_screen, "txtBirthY"), GetItemValue(m_screen, "txtBirthM"), GetItemValue(m_screen, "txtBirthD"))   '生年月日
           objNew.sikyuuGaku = GetItemValue(m_screen, "txtSikyuugaku")         '支給額
           objNew.syouyo = GetItemValue(m_screen, "chkSyouyo")                 '賞与区分
           objNew.sonota1 = GetItemValue(m_screen, "chkSonota1")               'その他１
           objNew.sonota2 = GetItemValue(m_screen, "chkSonota2")               'その他２
           ' Only new records get a blank creation date and the current application version.
           ' Edited records keep the values already in g_syoyoRecord.
           If GetActionMode() = actionConstants.actNew Then
               objNew.createGymd = ""
               objNew.version = GetAppVersion1()
           End If

           ' The error trap starts here, so a failure while copying the fields above is not caught
           ' in this function. It goes straight to cmdRegist_Click's handler, which ends the
           ' application.
           On Error GoTo ErrorHandler

           '一覧のレコードに追加
           Call AddSyoyoRecord(g_syoyoList, objNew, GetActionMode())

           'テーブル変更した事にする
           Call SetTableChange()

           '戻り値
           AddScreen = rtnCodeConstants.rcNormal

ExitFunction:
           'オブジェクト解放
           objNew = Nothing

           Exit Function

ErrorHandler:
           Dim objErr As errObjType
           Call SaveError(objErr)
           If objErr.Number = 9999 Then
               '重複エラーのリターン
               AddScreen = rtnCodeConstants.rcNormalError
               GoTo ExitFunction
           Else
               ' Errors other than 9999 are rethrown, so cmdRegist_Click's handler reports them
               ' and ends the application.
               Call ThrowError(objErr)
           End If

       End Function

       '----------------------------------------------------------------------
       '機能      : 選択区分コンボボックスをセット
       '----------------------------------------------------------------------
       Private Sub SetCombo()

           Call SetComboListAddBlank(cboBirthG, "J_YEAR", -1)

       End Sub

       Private Sub SetEvent()

           ' Holds every descendant control of the form, nested ones included.
           Dim ctrls() As Control


           'すべてのコントロールを取得
           ctrls = GetAllControls(Me)

           ' FormのMouseMove、MouseLeave の対応処理を追加
           AddHandler Me.MouseMove, AddressOf Control_MouseMove
           AddHandler Me.MouseLeave, AddressOf Control_MouseLeave

           ' Formのすべてのコントロールの
           ' MouseMove、MouseLeave の対応処理を追加
           ' Formレベルへマウス移動/マウスを離したときのみのイベント処理追加
           For Each c As Control In ctrls
               If TypeOf c Is TextBox OrElse _
                           TypeOf c Is ComboBox OrElse _
                           TypeOf c Is ListBox OrElse _
                           TypeOf c Is CheckBox OrElse _
                           TypeOf c Is GroupBox Then
                   AddHandler c.MouseMove, AddressOf Control_MouseMove
                   AddHandler c.MouseLeave, AddressOf Control_MouseLeave
               End If
           Next

       End Sub


       ''' <summary>
       ''' Walks the tree depth-first, putting each control before its own children. For example, a
       ''' form with a GroupBox g holding a CheckBox c returns {g, c}. A control with no children
       ''' returns an empty array.
       ''' </summary>
       Function GetAllControls(ByVal top As Control) As Control()

           Dim allControls As ArrayList = New ArrayList()

           For Each c As Control In top.Controls
               allControls.Add(c)
               allControls.AddRange(GetAllControls(c))
           Next

           Return DirectCast(allControls.ToArray(GetType(Control)), Control())

       End Function

       ' ToolTipを表示
       Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
           Dim strTip As String = ""    ' ヒントとして表示するテキスト
           Dim p As Point = New Point(e.X, e.Y)
           ' GetChildAtPoint is late-bound on sender because Option Strict is off. The coordinates
           ' are relative to sender, so only a direct child of the control under the pointer is
           ' found, and otherwise the sender itself is used.
           Dim ctl As Control = DirectCast(sender.GetChildAtPoint(p), Control)
           Dim ctlFocused As Control

           If Not ctl Is Nothing Then
               ctlFocused = ctl
           Else
               ctlFocused = DirectCast(sender, Control)
           End If

           ' The offset (0, Height) places the tip's top-left corner at the control's bottom-left,
           ' so the tip appears just below it.
           Dim pos As Point = New Point(0, ctlFocused.Height)

           If TypeOf ctlFocused Is TextBox OrElse _
                       TypeOf ctlFocused Is ComboBox OrElse _
                       TypeOf ctlFocused Is ListBox OrElse _
                       TypeOf ctlFocused Is CheckBox Then

               strTip = ToolTip1.GetToolTip(ctlFocused)

               If strTip <> "" AndAlso strTip.Length > 0 Then
                   ' f_ToolTip keeps every mouse move from calling Show again. Once a tip is
                   ' shown, no other tip shows until the pointer leaves the control or passes over
                   ' something that is not one of these input types.
                   If Not f_ToolTip Then
                       ' ToolTip をコントロールの下に表示
                       ToolTip1.Show(strTip, ctlFocused, pos, 5000)
                       ' The tip is shown for up to 5000 ms.
                       f_ToolTip = True
                   End If
               End If
           Else
               ' Passing over the form, a GroupBox or any non-input child re-arms the flag, so the
               ' next input control shows its tip again.
               f_ToolTip = False
           End If


       End Sub

       Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
           ' Switching Active off and on removes a tip shown by Show, and the ToolTip stays usable
           ' for the next hover. Clearing f_ToolTip then allows the next control's tip to appear.
           ToolTip1.Active = False
           ToolTip1.Active = True
           f_ToolTip = False
       End Sub

End Class
