Option Strict Off
Option Explicit On
Friend Class frmSchoolList
	Inherits System.Windows.Forms.Form
	
	'*********************************************************************************
	' 処理概要     : 学校情報用のフォーム
	'*********************************************************************************
	
	'TabOrder 用コレクション -------------------------------------------
	Private m_tabOrder As New Collection()
	
	
	'項目の配列
	Private m_screen() As itemObjectType
	
	'検索した結果の一覧表を保持
	Private m_screenList As New clsSchoolArrayList
	
	'帳票用
	Private m_reportListData As Collection
	
	'取消の時に、もとの項目値をセットするためのテンポラリレコードリスト
	Private m_tmpSchoolList As New clsSchoolArrayList
	
	
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : Form_Load
	' 
	' 機能概要        : フォームロード時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub frmSchoolList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo LABEL_SYS_ERR_VB
		
		'----------------------------------------
		'フォームの初期処理
		'----------------------------------------
		Call InitProc(initProcConstants.initLoad)
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : Form_Resize
	' 
	' 機能概要        : フォームのサイズが変更されたときの処理を定義したイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub frmSchoolList_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		
		On Error GoTo LABEL_SYS_ERR_VB
		
		'全項目をもとの大きさに変更する
		Call ResizeForm(Me)
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : Form_QueryUnload
	' 
	' 機能概要        : フォームがクローズされるときの処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub frmSchoolList_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The incoming Cancel value is written back only on the error path below.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		
		On Error GoTo LABEL_SYS_ERR_VB
		
		'閉じるが押されたときの処理
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			
			'終了処理
			If EndProc(endProcConstants.endExit) = False Then
				' EndProc returns False when the user chose to keep the unsaved changes, so the
				' close is cancelled.
				eventArgs.Cancel = True
				Exit Sub
			End If
		End If
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
		eventArgs.Cancel = Cancel
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : cmdNew_Click
	' 
	' 機能概要        : 追加ボタンがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		Dim lstRecord As clsSchoolRecord
		
		On Error GoTo LABEL_SYS_ERR_VB
		'学校情報では50件まで
		If m_screenList.count < 50 Then
			lstRecord = GetNewRecord
			'子画面にコピー
			Call SetSchoolScreen(lstRecord)
			
			'アクションモードの変更
			Call SetActionMode(actionConstants.actNew)
			
			'ListKeyの保持
			Call SetCurListKey()
			
			'学校情報登録画面へ遷移
			Call Forward(frmSchoolRegist, Me)
			
			' Rebuild the list after the registration screen so the grid shows its changes, and
			' put focus back on the key saved by SetCurListKey.
			If IsCmdLocked Then
				Call SetList(listConstants.lstClear)
			Else
				Call SetList(listConstants.lstShow, GetListkey)
			End If
		Else
			Call CallUserMsg("UC_NOT_REGIST_SCHOOL", 50, "", "")
		End If
		
		lstRecord = Nothing
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "cmdNew_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : Modify
	' 
	' 機能概要        : 修正ボタンがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   ctrlId   : 呼び出し元コントロール
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub Modify(ByVal ctrlId As String)
		On Error GoTo LABEL_SYS_ERR_VB
		
		Dim lstRecord As clsSchoolRecord
		Dim current As Integer
		Dim last As Integer
		' Grid row indexes start at 0 and m_screenList positions start at 1, so add 1.
		If msgSchoolList.SelectedRows.Count = 0 Then
			Call CallUserMsg("UC_NO_CHOICE_RECORD", "", "", "")
			Exit Sub
		End If
		current = msgSchoolList.SelectedRows.Item(0).Index + 1
		last = msgSchoolList.SelectedRows.Item(msgSchoolList.SelectedRows.Count - 1).Index + 1
		
		If current < 1 Then
			Call CallUserMsg("UC_NO_CHOICE_RECORD", "", "", "")
		ElseIf m_screenList.count < current Then 
			Call CallUserMsg("UC_NO_CHOICE_RECORD", "", "", "")
		Else
			' Differing ends mean more than one row is selected, and only one record can be edited
			' at a time.
			If current <> last Then
				Call CallUserMsg("UC_MULTI_CHOICE_RECORD", "", "", "")
			Else
				' The registration screen gets a copy made by CopyRecord rather than the listed
				' record itself.
				lstRecord = m_screenList.Item(current).CopyRecord
				
				'コントロールにコピー
				Call SetSchoolScreen(lstRecord)
				
				'アクションモードの変更
				Call SetActionMode(actionConstants.actEdit)
				
				'ListKey保持
				Call SetCurListKey()
				
				'学校情報登録画面へ遷移
				Call Forward(frmSchoolRegist, Me)
				
				If IsCmdLocked Then
					Call SetList(listConstants.lstClear)
				Else
					Call SetList(listConstants.lstShow, GetListkey)
				End If
			End If
		End If
		
		lstRecord = Nothing
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, ctrlId & "_Modify", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : cmdModify_Click
	' 
	' 機能概要        : 修正ボタンがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub cmdModify_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModify.Click
		
		Call Modify("cmdModify")
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : msgSchoolList_DblClick
	' 
	' 機能概要        : グリッドがダブルクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub msgSchoolList_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call Modify("msgSchoolList")
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : cmdDelete_Click
	' 
	' 機能概要        : 削除ボタンがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		Dim msgReturn As Integer
		Dim current As Integer
		Dim last As Integer
		Dim cnt As Integer
		Dim i As Integer
		Dim cntCurRecord As Integer
		
		On Error GoTo LABEL_SYS_ERR_VB
		
		' SelectedRows is not ordered by row index, since it follows the order of selection, so
		' scan every selected row for the lowest and highest index to get current <= last (rows 3 to 7 selected
		' upward still give current = 4, last = 8).
		If msgSchoolList.SelectedRows.Count = 0 Then
			Call CallUserMsg("UC_NO_CHOICE_RECORD", "", "", "")
			Exit Sub
		End If
		current = msgSchoolList.SelectedRows.Item(0).Index + 1
		last = current
		For i = 1 To msgSchoolList.SelectedRows.Count - 1
			If msgSchoolList.SelectedRows.Item(i).Index + 1 < current Then
				current = msgSchoolList.SelectedRows.Item(i).Index + 1
			End If
			If msgSchoolList.SelectedRows.Item(i).Index + 1 > last Then
				last = msgSchoolList.SelectedRows.Item(i).Index + 1
			End If
		Next i
		'画面に入力されている学校情報レコードの削除
		If current < 1 Then
			Call CallUserMsg("UC_NO_CHOICE_RECORD", "", "", "")
		ElseIf m_screenList.count < current Then 
			Call CallUserMsg("UC_NO_CHOICE_RECORD", "", "", "")
		Else
			' The grid always holds at least 50 rows, so a selection can run into blank filler
			' rows past the records; clamp last to the record count (3 records with rows 2 to 10
			' selected gives last = 3).
			If m_screenList.count < last Then
				last = m_screenList.count
			End If
			'削除確認メッセージ
			msgReturn = CallUserMsg("UC_DELETE_RECORD", "", "", "")
			' Answering No leaves the records and the saved list key untouched.
			If msgReturn = MsgBoxResult.No Then
				Exit Sub
			End If
			
			'ListKeyの保持
			Call SetPreListKey()
			
			cntCurRecord = 0
			' Walk from the highest to the lowest row of the selected span and delete only rows
			' still flagged Selected, so rows left unselected inside a Ctrl-click selection are
			' skipped.
			For i = last To current Step -1
				If msgSchoolList.Rows.Item(i - 1).Selected Then
					cnt = GetRecordID(i)
					Call g_schoolList.Delete(cnt)
					cntCurRecord = cntCurRecord + 1
				End If
			Next i
			' The count reported is the number of rows actually deleted, not the size of the
			' selected span.
			Call CallUserMsg("UC_RESULT_DELETE_COUNT", cntCurRecord, "", "")
			' Mark the table changed so Save asks for confirmation and closing asks before
			' discarding.
			Call SetTableChange()
			 
			If IsCmdLocked Then
				Call SetList(listConstants.lstClear)
			Else
				Call SetList(listConstants.lstShow, GetListkey)
			End If
		End If
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "cmdDelete_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : cmdSaveEnd_Click
	' 
	' 機能概要        : 保存終了ボタンがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub cmdSaveEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveEnd.Click
		Dim ret As Integer
		
		On Error GoTo LABEL_SYS_ERR_VB
		
		'テーブルを上書き保存する
		ret = SaveTable
		' A result of 1 (validation failed or the user declined) keeps the form open. After a
		' successful save the change flag is cleared, so EndProc closes without asking.
		If ret = 1 Then
			Exit Sub
		End If
		
		'終了処理
		Call EndProc(endProcConstants.endExit)
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "cmdSaveEnd_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : cmdCancel_Click
	' 
	' 機能概要        : キャンセルボタンがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error GoTo LABEL_SYS_ERR_VB
		'終了処理
		Call EndProc(endProcConstants.endExit)
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "cmdCancel_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : cmdPrint_Click
	' 
	' 機能概要        : 印刷ボタンがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		On Error GoTo LABEL_SYS_ERR_VB
		'帳票の印刷
		Call PrintReport(Me, m_reportListData, GetNameByCode("REPORTTYPE", "1"), "")
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "cmdPrint_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : mnuSave_Click
	' 
	' 機能概要        : メニューの変更を保存がクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		
		Dim ret As Integer
		
		On Error GoTo LABEL_SYS_ERR_VB
		
		'テーブルを上書き保存する
		ret = SaveTable
		If ret = 1 Then
			Exit Sub
		End If
		
		'ListKey保持
		Call SetCurListKey()
		
		' After saving, the list is rebuilt and focus returns to the record that was current
		' before the save.
		If IsCmdLocked Then
			Call SetList(listConstants.lstClear)
		Else
			Call SetList(listConstants.lstShow, GetListkey)
		End If
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "mnuSave_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : mnuPrint_Click
	' 
	' 機能概要        : メニューの一覧表印刷がクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		On Error GoTo LABEL_SYS_ERR_VB
		'印刷処理（ロック中(一覧表が１件も表示されていないとき)は無効）
		If Not Me.cmdPrint.Enabled Then
			Call CallUserMsg("UC_NO_DISPLAY_LIST", "", "", "")
		Else
			'帳票の印刷
			Call PrintReport(Me, m_reportListData, GetNameByCode("REPORTTYPE", "1"), "")
		End If
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "mnuPrint_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : mnuClose_Click
	' 
	' 機能概要        : メニューの閉じるがクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		On Error GoTo LABEL_SYS_ERR_VB
		'終了処理
		Call EndProc(endProcConstants.endExit)
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : mnuExit_Click
	' 
	' 機能概要        : メニューのアプリケーションの終了がクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		
		On Error GoTo LABEL_SYS_ERR_VB
		
		'終了処理
		Call EndProc(endProcConstants.endQuit)
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : mnuHelpContents_Click
	' 
	' 機能概要        : メニューのヘルプの表示がクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		
		On Error GoTo LABEL_SYS_ERR_VB
		
		'ヘルプファイルを開く
		If IsNothing(hProcess) Then
			' Only one help viewer process is started at a time; a new one starts only after the
			' previous one has exited.
			hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
		Else
			If hProcess.HasExited() Then
				hProcess = Nothing
				hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
			End If
		End If
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : mnuVersion_Click
	' 
	' 機能概要        : メニューのバージョン情報がクリックされた時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
		
		On Error GoTo LABEL_SYS_ERR_VB
		'バージョン情報画面の呼び出し
		Call Forward(frmAbout, Me)
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : Form_KeyDown
	' 
	' 機能概要        : キーボードのいずれかのキーが押された時の処理を定めたイベントハンドラー
	' 
	' 
	' 引数   EventSender : 呼び出し元オブジェクトポインター
	'        EventArgs   : イベント引数
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub frmSchoolList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		On Error GoTo LABEL_SYS_ERR_VB
		'ヘルプ処理
		KeyCode = CallHelpTop(KeyCode, Handle.ToInt32())
		
		'処理の終了
		Exit Sub
		
		'--------------------------------------------
		'システムエラーが発生した場合の飛び先ラベル
		'--------------------------------------------
LABEL_SYS_ERR_VB: 
		'システムエラーメッセージを表示する
		Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
		
		'アプリケーションを直ちに終了する
		Call AppQuit(Me)
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : InitProc
	' 
	' 機能概要        : 初期処理
	' 
	' 
	' 引数   initMode : 初期処理区分
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub InitProc(ByVal initMode As initProcConstants)
		
		'初期処理中フラグをセットする
		Call SetInitRun()
		
		'一時保存領域の設定
		m_tmpSchoolList = g_schoolList.CopyArrayList
		
		'テーブル変更を明示的に行っていない
		Call ResetTableChange()
		
		'TAB_ORDERコレクションの設定
		Call SetTabOrder()
		
		'メニューのセット
		Call SetMenu((Me))
		
		'リスト内表示
		Call SetList(listConstants.lstShow)
		
		'初期処理中フラグをクリアする
		Call ResetInitRun()
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : EndProc
	' 
	' 機能概要        : 終了処理
	' 
	' 
	' 引数   endMode  : 終了処理区分
	' 
	' 戻り値 Boolean  : 関数実行結果
	'                   False = 終了処理を中止した
	'                   True  = 終了処理を行った
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
		
		Dim msgReturn As Integer
		
		'テーブルが変更されていたら処理をとめる
		If IsTableChange Then
			'キャンセル確認メッセージ
			msgReturn = CallUserMsg("UC_CANCEL_TABLE", "学校情報", "", "")
			' No keeps the form open with the edits in place.
			If msgReturn = MsgBoxResult.No Then
				EndProc = False
				Exit Function
			End If
			
			'取消の時は、もとに戻しておく
			g_schoolList = m_tmpSchoolList.CopyArrayList
			Call ResetTableChange()
		End If
		
		' endExit releases this form's lists and closes only this form; any other mode quits the
		' application. The function returns True in both cases.
		If endMode = endProcConstants.endExit Then
			
			'TAB_ORDER の開放
			m_tabOrder = Nothing
			
			'項目の配列の開放
			m_screen = Nothing
			
			'検索した結果の一覧表を保持
			m_screenList = Nothing
			
			'一覧表帳票用
			m_reportListData = Nothing
			
			'一時スクリーンリストの開放
			m_tmpSchoolList = Nothing
			
			'フォームの隠蔽
			Call FrmClose(Me)
		Else
			Call AppQuit(Me)
		End If
		
		'戻り値の設定
		EndProc = True
	End Function
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SetTabOrder
	' 
	' 機能概要        : TAB_ORDERコレクションを設定する
	' 
	' 引数            なし
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub SetTabOrder()
		'Tab順に追加
		m_tabOrder = New Collection()
		' The tab order follows the buttons' left-to-right placement, after the grid.
		m_tabOrder.Add(msgSchoolList)
		m_tabOrder.Add(cmdSaveEnd)
		m_tabOrder.Add(cmdCancel)
		m_tabOrder.Add(cmdPrint)
		m_tabOrder.Add(cmdNew)
		m_tabOrder.Add(cmdModify)
		m_tabOrder.Add(cmdDelete)
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : Validate
	' 
	' 機能概要        : 入力検査を行う
	' 
	' 引数   なし
	' 
	' 戻り値 rtnCode         : 関数実行結果
	'                          rcNormalError = 例外認証エラー
	'                          rcNormal      = 処理正常終了
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Function Validate_Renamed() As rtnCodeConstants
		Dim objError As New clsValidateException
		
		Validate_Renamed = rtnCodeConstants.rcNormal
		
		'重複していないかのチェック
		Call ValidateSchoolSign(m_screenList, objError)
		
		' Any duplicate found by ValidateSchoolSign is shown to the user and the result becomes an
		' error.
		If objError.IsError_Renamed Then
			'例外処理共通関数の呼び出し
			Call objError.CallErrorMessage()
			Validate_Renamed = rtnCodeConstants.rcNormalError
		Else
		End If
		objError = Nothing
	End Function
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SetList
	' 
	' 機能概要        : 一覧表を設定する
	' 
	' 引数   lstMode  : リスト編集区分(lstClear, lstShow)
	'        lstKey   : Focus設定するレコードのキー値
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub SetList(ByVal lstMode As listConstants, Optional ByVal lstKey As String = "")
		
		Call SetHourGlass()
		
		' lstClear shows an empty list and locks commands; lstShow reloads all records with the
		' "*" key, sorted by QSort, and unlocks them.
		If lstMode = listConstants.lstClear Then
			m_screenList = New clsSchoolArrayList
			Call SetCmdLocked()
		Else
			m_screenList = g_schoolList.FindBySchoolNo("*")
			Call m_screenList.QSort()
			Call ResetCmdLocked()
		End If
		
		'リストの表示
		Call SetListHeader(m_screenList)
		' SetListHeader must run first because it clears and recreates the rows and columns that
		' SetListData writes into by index.
		Call SetListData(m_screenList, lstKey)
		If lstMode = listConstants.lstClear Then
			'登録学校数の設定
			Me.lblRegistSchoolCount.Text = ""
		Else
			'登録学校数の設定
			Me.lblRegistSchoolCount.Text = CStr(m_screenList.count)
		End If
		Call SetCommand()
		Call ResetHourGlass()
		
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SetListHeader
	' 
	' 機能概要        : 一覧表枠を設定する
	' 
	' 引数   schoolList : 学校情報リレコードリストポインター
	' 
	' 戻り値  なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub SetListHeader(ByRef schoolList As clsSchoolArrayList)
		
		Dim ColumnWidth() As Integer
		Dim ColumnHeader() As String
		Dim ColumnCount As Integer
		
		With Me.msgSchoolList
			'EditListの設定
			.Enabled = True
			
			.Rows.Clear()
			.Columns.Clear()
			
			Me.msgSchoolList.RowTemplate.Height = TwipsToPixelsY(240, Me)  ' 16px未満の行ではMonoが文字を描かない

			.ColumnHeadersVisible = True
			.AutoSize = False
			' Pad the grid to 50 rows, the same cap cmdNew enforces, so empty slots show; only if
			' the list already has 50 or more does the row count follow it.
			If m_screenList.count < 50 Then
				.RowCount = 50
			Else
				.RowCount = m_screenList.count
			End If
			'列数
			.ColumnCount = 8
			.SelectionMode = DataGridViewSelectionMode.FullRowSelect
			
			.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
			.ColumnHeadersHeight = TwipsToPixelsY(250, Me)
			
			.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
			.RowHeadersWidth = TwipsToPixelsX(370, Me)
			
			' The address column cannot be narrowed below its 3000-twip width.
			.Columns.Item(7).MinimumWidth = TwipsToPixelsX(3000, Me)
			
			'ヘッダーの位置の設定
			ColumnWidth = New Integer() {TwipsToPixelsX(1250, Me), TwipsToPixelsX(2000, Me), TwipsToPixelsX(2000, Me), TwipsToPixelsX(2000, Me), TwipsToPixelsX(2000, Me), TwipsToPixelsX(1300, Me), TwipsToPixelsX(900, Me), TwipsToPixelsX(3000, Me)}
			'ヘッダーの設定
			ColumnHeader = New String() {"学校記号番号", "学校名称漢字", "学校名称カナ", "代表者氏名漢字", "代表者氏名カナ", "電話番号", "郵便番号", "学校所在地"}
			
			' ColumnWidth and ColumnHeader must each have one entry per column, eight in all.
			For ColumnCount = 0 To .ColumnCount - 1
				.Columns.Item(ColumnCount).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				.Columns.Item(ColumnCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
				.Columns.Item(ColumnCount).Width = ColumnWidth(ColumnCount)
				.Columns.Item(ColumnCount).HeaderText = ColumnHeader(ColumnCount)
			Next ColumnCount
			
			.AllowUserToResizeRows = False
		
			' Selected row headers keep their normal colours, so a selection shows only in the
			' cells.
			.RowHeadersDefaultCellStyle.SelectionBackColor = .RowHeadersDefaultCellStyle.BackColor
			.RowHeadersDefaultCellStyle.SelectionForeColor = .RowHeadersDefaultCellStyle.ForeColor
		End With
		
		Dim col As DataGridViewColumn
		' Row index + 1 is used as the position in m_screenList by GetRecordID, SetCurListKey and
		' SetPreListKey, so a user sort would make those point at the wrong record.
		For Each col In msgSchoolList.Columns
			' ヘッダクリックによるソート機能を禁止
			col.SortMode = DataGridViewColumnSortMode.NotSortable
		Next
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SetListData
	' 
	' 機能概要        : 一覧表データをセットする
	' 
	' 引数   schoolList : 学校情報リレコードリストポインター
	' 
	' 戻り値   なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub SetListData(ByRef schoolList As clsSchoolArrayList, Optional ByVal lstKey As String = "")
		
		Dim lstRecord As clsSchoolRecord
		Dim i As Integer
		Dim SortIndex() As Integer
		Dim reportArray() As String
		Dim focusRow As Integer
		
		'レポート出力用・・・表示項目はすべてcollection型のreportListDataへ保持
		m_reportListData = New Collection
		
		' 22.08.05 Add -s-
		' 検索した学校記号=1の記録レコード(代表校)の学校番号を保存する領域を初期化
		g_readerSchoolNo = ""
		' 22.08.05 Add -e-
		
		focusRow = 0
		
		With Me.msgSchoolList
			.ScrollBars = ScrollBars.None
			
			' Rows past schoolList.count stay blank filler rows. g_readerSchoolNo, reset above, is
			' set only from the first sorted record and only when its school sign is "1".
			For i = 1 To schoolList.count
				lstRecord = schoolList.Item(i)
				'行ヘッダー(固定)のセット
				Me.msgSchoolList.Rows.Item(i - 1).HeaderCell.Value = GetNameByCode("SCHOOL_SIGN", lstRecord.schoolSign)
				
				'学校記号番号
				Me.msgSchoolList.Item(0, i - 1).Value = lstRecord.schoolNo
				'学校名称漢字
				Me.msgSchoolList.Item(1, i - 1).Value = lstRecord.schoolNameKanji
				'学校名称カナ
				Me.msgSchoolList.Item(2, i - 1).Value = lstRecord.schoolNameKana
				'代表者氏名漢字
				Me.msgSchoolList.Item(3, i - 1).Value = lstRecord.schoolDaihyouKanji
				'代表者氏名カナ
				Me.msgSchoolList.Item(4, i - 1).Value = lstRecord.schoolDaihyouKana
				'電話番号
				Me.msgSchoolList.Item(5, i - 1).Value = lstRecord.schoolTel
				'郵便番号
				Me.msgSchoolList.Item(6, i - 1).Value = ToPostNo(lstRecord.schoolPost)
				'学校所在地
				Me.msgSchoolList.Item(7, i - 1).Value = lstRecord.schoolAddress1 & lstRecord.schoolAddress2 & lstRecord.schoolAddress3
				
				' If no record matches lstKey, including an empty key, focusRow stays 0 and the
				' first row gets the current cell.
				If lstKey = lstRecord.GetPrimaryKey Then
					focusRow = i - 1
				End If
				
				' ReDim makes a new array on every pass, so each Collection entry keeps its own
				' values; reusing one array would leave every entry pointing at the last record.
				ReDim reportArray(7)
				
				reportArray(0) = lstRecord.schoolNo
				reportArray(1) = lstRecord.schoolNameKanji
				reportArray(2) = lstRecord.schoolNameKana
				reportArray(3) = lstRecord.schoolDaihyouKanji
				reportArray(4) = lstRecord.schoolDaihyouKana
				reportArray(5) = lstRecord.schoolTel
				reportArray(6) = ToPostNo(lstRecord.schoolPost)
				reportArray(7) = lstRecord.schoolAddress1 & lstRecord.schoolAddress2 & lstRecord.schoolAddress3
				
				' m_reportListData is rebuilt on every list refresh, so printing always shows the
				' grid as last displayed.
				m_reportListData.Add(reportArray)
				
				' 22.08.05 Add -s-
				If i = 1 Then
					' 検索した学校記号=1の記録レコード(代表校)の場合
					If "1" = lstRecord.schoolSign Then
						' 自分自身(代表校記録)の学校番号を記録する
						g_readerSchoolNo = lstRecord.schoolNo
					End If
				End If
				' 22.08.05 Add -e-
				
			Next i
			
			' The scroll bars were turned off before the rows were filled and must be turned back
			' on here.
			.ScrollBars = ScrollBars.Both
			If m_screenList.count > 0 Then
				' The current cell goes to column 1 of the focus row, and to nothing when the list
				' is empty, because a filler row has no record behind it.
				.CurrentCell = Me.msgSchoolList.Item(1, focusRow)
			Else
				.CurrentCell = Nothing
			End If
		End With
		lstRecord = Nothing
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SetCommand
	' 
	' 機能概要        : リストのカーソルは最初の明細かまたはヘッダーにセットする
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub SetCommand()
		
		' While locked only Save/End and Cancel stay usable.
		If IsCmdLocked Then
			Me.msgSchoolList.Enabled = False
			Me.msgSchoolList.CurrentCell = Nothing
			Me.cmdSaveEnd.Enabled = True
			Me.cmdCancel.Enabled = True
			Me.cmdPrint.Enabled = False
			Me.cmdNew.Enabled = False
			Me.cmdModify.Enabled = False
			Me.cmdDelete.Enabled = False
			Me.mnuPrint.Enabled = False
		Else
			' With no records the grid, Print, Modify and Delete are disabled; Add stays enabled
			' because cmdNew checks the 50 limit itself.
			If m_screenList.count > 0 Then
				Me.msgSchoolList.Enabled = True
			Else
				Me.msgSchoolList.Enabled = False
				Me.msgSchoolList.CurrentCell = Nothing
			End If
			Me.cmdSaveEnd.Enabled = True
			Me.cmdCancel.Enabled = True
			If m_screenList.count > 0 Then
				Me.cmdPrint.Enabled = True
				Me.mnuPrint.Enabled = True
			Else
				Me.cmdPrint.Enabled = False
				Me.mnuPrint.Enabled = False
			End If
			Me.cmdNew.Enabled = True
			If m_screenList.count > 0 Then
				Me.cmdModify.Enabled = True
			Else
				Me.cmdModify.Enabled = False
			End If
			If m_screenList.count > 0 Then
				Me.cmdDelete.Enabled = True
			Else
				Me.cmdDelete.Enabled = False
			End If
		End If
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : GetRecordID
	' 
	' 機能概要        : 指定されたインデックスのレコードのＩＤを求める
	' 
	' 引数   index    : 検索キー
	' 
	' 戻り値 Integer  : 指定されたインデックスのレコードのID
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Function GetRecordID(ByVal index As Integer) As Integer
		' index is a 1-based list position; the ID returned is the one g_schoolList.Delete
		' expects.
		GetRecordID = CInt(m_screenList.Item(index).ID)
	End Function
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SaveTable
	' 
	' 機能概要        : 学校情報テーブルに書き込む
	' 
	' 引数            なし
	' 
	' 戻り値 rtnCode  : 関数処理結果
	'                   rcNormalError = 例外処理エラー
	'                   rcNormal      = 処理実行結果
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Function SaveTable() As rtnCodeConstants
		
		Dim msgReturn As Integer
		
		Dim tmpSchoolList As New clsSchoolArrayList
		
		'検査処理
		msgReturn = Validate_Renamed()
		' A result of 1 stops the save before any prompt or write.
		If msgReturn = 1 Then
			SaveTable = rtnCodeConstants.rcNormalError
			GoTo LABEL_CNCL
		End If
		
		'変更していれば保存処理を行う
		If IsTableChange Then
			'保存確認メッセージ
			msgReturn = CallUserMsg("UC_SAVE_TABLE", "学校情報", "", "")
			If msgReturn = MsgBoxResult.No Then
				SaveTable = rtnCodeConstants.rcNormalError
				GoTo LABEL_CNCL
			End If
		End If
		
		
		Call SetHourGlass()
		' 22.08.05 Mod -s-
		tmpSchoolList = g_schoolList.RefreshArrayList
		g_schoolList = Nothing
		g_schoolList = tmpSchoolList
		' 22.08.05 Mod -e-
	   
		Call WriteTableData("data\SchoolTable.dat")
		
		' The copy taken after writing becomes the new baseline for Cancel, so a later cancel
		' undoes only changes made after this save.
		m_tmpSchoolList = g_schoolList.CopyArrayList
		
		'テーブル変更フラグのクリア
		Call ResetTableChange()
		
		SaveTable = rtnCodeConstants.rcNormal
' Both the success and the declined paths end here, so the hourglass is always reset; on a
' validation failure it was never set.
LABEL_CNCL: 
		tmpSchoolList = Nothing
		Call ResetHourGlass()
	End Function
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SetCurListKey
	' 
	' 機能概要        : 現在のカレントレコードの主キーをListKey領域にセットする
	' 
	' 引数            なし
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub SetCurListKey()
		Dim current As Integer
		Dim KeyValue As String
		
		'現在のレコード番号を求める
		If Me.msgSchoolList.SelectedRows.Count > 0 Then
			' This uses CurrentRow, not the selection, so with several rows selected the key is
			' the row holding the current cell.
			current = Me.msgSchoolList.CurrentRow.Index + 1
		Else
			current = 1
		End If
		
		'キー文字列の取得
		If current < 1 Then
			KeyValue = ""
		ElseIf m_screenList.count < current Then 
			' A current row in the filler area yields an empty key.
			KeyValue = ""
		Else
			KeyValue = m_screenList.Item(current).GetPrimaryKey
		End If
		
		Call SetListKey(KeyValue)
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : SetPreListKey
	' 
	' 機能概要        : 現在のカレントレコードの１つ前をListKey領域にセットする
	' 
	' 引数            なし
	' 
	' 戻り値 なし
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Sub SetPreListKey()
		Dim current As Integer
		Dim KeyValue As String
		
		'現在のレコード番号を求める
		If Me.msgSchoolList.SelectedRows.Count > 0 Then
			' Take the lower of the two selection ends as the first selected row.
			If Me.msgSchoolList.SelectedRows.Item(Me.msgSchoolList.SelectedRows.Count - 1).Index > Me.msgSchoolList.SelectedRows.Item(0).Index Then
				current = Me.msgSchoolList.SelectedRows.Item(0).Index + 1
			Else
				current = Me.msgSchoolList.SelectedRows.Item(Me.msgSchoolList.SelectedRows.Count - 1).Index + 1
			End If
		Else
			current = 1
		End If
		
		'キー文字列の取得
		If current < 1 Then
			KeyValue = ""
		ElseIf current = 1 Then 
			KeyValue = ""
		ElseIf m_screenList.count < current Then 
			KeyValue = ""
		Else
			' Focus after a delete goes to the record just above the first selected row (rows 4 to
			' 6 selected gives record 3); when row 1 is the first one the key stays "" and focus
			' falls to row 0.
			KeyValue = m_screenList.Item(current - 1).GetPrimaryKey
		End If
		
		Call SetListKey(KeyValue)
	End Sub
	
	' クラス名        : frmSchoolList
	' 
	' メソッド名      : GetNewRecord
	' 
	' 機能概要        : 追加時の初期値設定
	' 
	' 引数            なし
	' 
	' 戻り値 schoolRecord
	' 
	' 注意事項 : 例外は必ず上位にスローしてください。
	' 
	Private Function GetNewRecord() As clsSchoolRecord
		Dim lstRecord As New clsSchoolRecord
		Dim readerSchoolNo As String
		Dim tmpSchool As clsSchoolRecord
		Dim tmpSchoolList As clsSchoolArrayList
		Dim tmpList As clsSchoolArrayList
		
		tmpList = g_schoolList.FindBySchoolNo("*")
		Call tmpList.QSort()
		'代表者の学校記号番号の取得
		readerSchoolNo = tmpList.GetSchoolReader
		' When a representative school exists, a new record starts with its representative names,
		' postcode and address; otherwise it starts blank.
		If readerSchoolNo <> "" Then
			'代表校が画面データにあれば前回入力した代表校データを引き継ぐ
			tmpSchoolList = tmpList.FindBySchoolNo(readerSchoolNo)
			If Not tmpSchoolList.IsEmpty Then
				' Only the first record with the representative's school number is used.
				tmpSchool = tmpSchoolList.Item(1)
				'初期値設定
				lstRecord.schoolDaihyouKana = tmpSchool.schoolDaihyouKana
				lstRecord.schoolDaihyouKanji = tmpSchool.schoolDaihyouKanji
				lstRecord.schoolPost = tmpSchool.schoolPost
				lstRecord.schoolAddress1 = tmpSchool.schoolAddress1
				lstRecord.schoolAddress2 = tmpSchool.schoolAddress2
				lstRecord.schoolAddress3 = tmpSchool.schoolAddress3
			End If
		End If
		
		GetNewRecord = lstRecord
		
		tmpSchool = Nothing
		tmpList = Nothing
		tmpSchoolList = Nothing
	End Function
	
	Private Sub msgSchoolList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles msgSchoolList.DoubleClick
		Modify("msgSchoolList")
	End Sub
	
	Private Sub msgSchoolList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msgSchoolList.KeyDown
		' Swallow Enter so the grid does not move the current cell down a row.
		If e.KeyCode = Keys.Enter Then
			e.Handled = True
		End If
	End Sub
	
	Private Sub msgSchoolList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles msgSchoolList.RowPrePaint
		' Rows are painted without a focus rectangle.
		e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
	End Sub
End Class
