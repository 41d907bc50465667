' Lets the user move school entries between two list boxes, lstRegistSchool and lstTodokedeSchool,
' then records the final lstTodokedeSchool contents in g_selectSchoolNo. Load runs InitProc, which
' wires tooltip events, builds the cmdMove button array and tab order, and fills lstRegistSchool.
' The four move buttons share cmdMove_Click: ListValueMove shifts entries and re-sorts the
' receiving list, then DecideFocus resets selection and focus. cmdSelect validates
' lstTodokedeSchool before copying it out and closing. The tooltip handlers share the f_ToolTip
' flag.
Option Strict Off
Option Explicit On

Friend Class frmDiskSchoolSelect
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Filled by SetTabOrder after cmdMove exists, and released in EndProc on a normal exit.
	''' </summary>
	Private m_tabOrder As New Collection
	''' <summary>
	''' Indexes 0 to 3 are filled by ControlArray. The index alone decides the direction of a move
	''' and whether all entries or only selected ones are moved.
	''' </summary>
	Private cmdMove() As Button
    Private f_ToolTip As Boolean = False

	Private Sub frmDiskSchoolSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        InitProc(initProcConstants.initLoad)
		Exit Sub
ErrorHandler: 
		CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub frmDiskSchoolSelect_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' The original Cancel value is captured first so the error path can restore it.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		On Error GoTo ErrorHandler
		' Only a close started by the user goes through EndProc. The shown EndProc ends by
		' returning True, so Cancel is set only if EndProc reports failure.
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			If Not EndProc(endProcConstants.endExit) Then
				eventArgs.Cancel = True
			End If
		End If
		Exit Sub
ErrorHandler: 
		CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
		AppQuit(Me)
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub cmdMove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' The sender's position in cmdMove becomes the index, so ControlArray must have run before
		' any move button is clicked.
		Dim Index As Short = System.Array.IndexOf(cmdMove, eventSender)
        On Error GoTo ErrorHandler
		ListValueMove(Index)
		DecideFocus(Index)
		Exit Sub
ErrorHandler: 
		CallSysErrMsg(Me.Name, "cmdMove_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub

	Private Sub cmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect.Click
        On Error GoTo ErrorHandler
        Dim rtn As Integer
        ' A result of 1 keeps the form open and puts focus on the first move button. Any other
        ' result commits the selection and closes.
        rtn = Validate_Renamed
        If rtn = 1 Then
            cmdMove(0).Focus()
        Else
            ' g_selectSchoolNo is filled before EndProc closes the form, so it reflects the list
            ' as it was at that moment.
            SetDiskListSchoolNo()
            EndProc(endProcConstants.endExit)
        End If
		Exit Sub
ErrorHandler: 
		CallSysErrMsg(Me.Name, "cmdSelect_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error GoTo ErrorHandler
		EndProc(endProcConstants.endExit)
		Exit Sub
ErrorHandler: 
		CallSysErrMsg(Me.Name, "cmdCancel_Click", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub frmDiskSchoolSelect_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error GoTo ErrorHandler
        KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)
		Exit Sub
ErrorHandler: 
		CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
		AppQuit(Me)
	End Sub
	
	Private Sub InitProc(ByVal initMode As initProcConstants)
		' SetInitRun and ResetInitRun enclose the whole setup sequence.
		Call SetInitRun()
		Call ResetScreenChange()
		If initMode = initProcConstants.initLoad Then
			' Handlers are attached only on initLoad, so any later call with another mode does not
			' attach the tooltip handlers a second time.
			Call SetEvent()
		End If

		' ControlArray must come before SetTabOrder, which reads cmdMove(0) to cmdMove(3).
		Call ControlArray()
		Call SetTabOrder()

        Call SetSchoolNoList(lstRegistSchool)
		' If SetSchoolNoList adds no entries, SetSelected(0) raises an error, and Load's handler
		' reports it and quits.
		lstRegistSchool.SetSelected(0, True)

		Call ResetInitRun()
	End Sub
	
	''' <summary>
	''' endExit drops the tab order and closes only this form. Any other mode quits the application.
	''' </summary>
	Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
		If endMode = endProcConstants.endExit Then
			m_tabOrder = Nothing
            Call FrmClose(Me)
        Else
			Call AppQuit(Me)
		End If

		EndProc = True
	End Function
	
	Private Sub SetTabOrder()
		m_tabOrder = New Collection
		m_tabOrder.Add(cmdMove(0))
		m_tabOrder.Add(cmdMove(1))
		m_tabOrder.Add(cmdMove(2))
		m_tabOrder.Add(cmdMove(3))
		m_tabOrder.Add(cmdSelect)
		m_tabOrder.Add(cmdCancel)
	End Sub
	
	''' <summary>
	''' ValidateListData records problems with lstTodokedeSchool in objValid, using the label as the
	''' field name. If an error is recorded, its message is shown and rcNormalError is returned.
	''' </summary>
	Private Function Validate_Renamed() As rtnCodeConstants
		Dim objValid As New clsValidateException
		Validate_Renamed = rtnCodeConstants.rcNormal

        Call ValidateListData("届出学校", lstTodokedeSchool, objValid)
        If objValid.IsError_Renamed Then
            objValid.CallErrorMessage()
            Validate_Renamed = rtnCodeConstants.rcNormalError
        Else
		End If
		objValid = Nothing
	End Function
	
	''' <summary>
	''' Buttons 0 and 1 move entries from lstRegistSchool into lstTodokedeSchool, and buttons 2 and
	''' 3 move them back. Buttons 0 and 3 move every entry, while 1 and 2 move only the selected
	''' ones. Despite its name, lstSource is the list that receives the entries.
	''' </summary>
	Private Sub ListValueMove(ByVal index As Short)
		Dim schoolIndex As Short
		Dim lstMove As System.Windows.Forms.ListBox
		Dim lstSource As System.Windows.Forms.ListBox
		Dim colRegist As New Collection
		Dim colTodokede As New Collection

		If index = 0 Or index = 1 Then
			lstMove = lstRegistSchool
			lstSource = lstTodokedeSchool
		Else
			lstMove = lstTodokedeSchool
			lstSource = lstRegistSchool
		End If

		If index = 0 Or index = 3 Then
			With lstMove
				' RemoveAt shifts the rest of the entries down, so schoolIndex stays at 0 and the
				' loop ends when the list is empty.
				Do While (.Items.Count - 1) >= schoolIndex
					lstSource.Items.Add(lstMove.Items.Item(schoolIndex))
					.Items.RemoveAt(schoolIndex)
				Loop
			End With
		Else
			With lstMove
				' The index advances only past entries that stay. For example, with A, B and C and
				' only B selected: A is kept (index becomes 1), B is moved and C slides to 1, C is
				' kept (index becomes 2), and the loop stops.
				Do While (.Items.Count - 1) >= schoolIndex
					If .GetSelected(schoolIndex) Then
						lstSource.Items.Add(lstMove.Items.Item(schoolIndex))
						.Items.RemoveAt(schoolIndex)
					Else
						schoolIndex = schoolIndex + 1
					End If
				Loop
			End With
		End If

		' Both lists are rebuilt through SetCollection and SetList. Only the receiving list is
		' reordered by SchoolNoSort.
		colRegist = SetCollection(lstMove)
		lstMove.Text = SetList(colRegist, lstMove).Text
		colTodokede = SetCollection(lstSource)
		colTodokede = SchoolNoSort(colTodokede)
		lstSource.Text = SetList(colTodokede, lstSource).Text

		colRegist = Nothing
		colTodokede = Nothing
	End Sub
	
	Private Sub DecideFocus(ByVal index As Short)
		Dim i As Short
		If index = 0 Then
			cmdSelect.Focus()
		End If
		If index = 1 Then
			' Button 1 clears the selection in lstTodokedeSchool and selects the first remaining
			' registered entry. If none remain, focus goes to cmdSelect.
			For i = 1 To lstTodokedeSchool.Items.Count
				lstTodokedeSchool.SetSelected(i - 1, False)
			Next i
			If lstRegistSchool.Items.Count > 0 Then
				lstRegistSchool.SelectedIndex = 0
				lstRegistSchool.SetSelected(0, True)
			Else
				cmdSelect.Focus()
			End If
		End If
		' Button 2 clears the registered selection and selects the first lstTodokedeSchool entry.
		' If that list is empty, it falls back to the first registered entry.
		If index = 2 Then
			For i = 1 To lstRegistSchool.Items.Count
				lstRegistSchool.SetSelected(i - 1, False)
			Next i
			If lstTodokedeSchool.Items.Count > 0 Then
				lstTodokedeSchool.SelectedIndex = 0
				lstTodokedeSchool.SetSelected(0, True)
			Else
				If lstRegistSchool.Items.Count > 0 Then
					lstRegistSchool.SelectedIndex = 0
					lstRegistSchool.SetSelected(0, True)
				End If
			End If
		End If
		' Button 3 leaves lstTodokedeSchool empty, so only lstRegistSchool gets a first-entry
		' selection.
		If index = 3 Then
			If lstRegistSchool.Items.Count > 0 Then
				lstRegistSchool.SelectedIndex = 0
				lstRegistSchool.SetSelected(0, True)
			End If
		End If
	End Sub
	
	Private Sub SetDiskListSchoolNo()
		Dim idx As Integer

		' The previous collection is replaced rather than appended to. Entries keep the list's
		' sorted order.
		g_selectSchoolNo = New Collection

		For idx = 0 To (lstTodokedeSchool.Items.Count - 1)
			g_selectSchoolNo.Add(lstTodokedeSchool.Items.Item(idx))
		Next 
	End Sub

	''' <summary>
	''' Sorts a 1-based Collection by bubble-sorting an array of positions instead of the items. The
	''' entry equal to GetReaderSchoolNo goes first, and the rest follow in ascending string order.
	''' For example, with the reader code B and the list C, B, A: the first pass swaps B above C,
	''' then swaps A above C, giving B, A, C. The second pass leaves B above A. An empty collection
	''' returns Nothing.
	''' </summary>
	Private Function SchoolNoSort(ByRef list As Collection) As Collection
		Dim outerIdx As Integer
		Dim innerIdx As Integer
		Dim idxPrv As Integer
		Dim idxFirst As Integer = 1
		Dim idxLast As Integer
		Dim rtnCol As Collection = Nothing

		idxLast = list.Count
		If idxLast < 1 Then
		Else
			Dim currCode As String = Nothing
			Dim prevCode As String = Nothing
			Dim isIboCurr As Boolean
			Dim isIboPrev As Boolean
			' Element 0 is never used, so positions 1 to idxLast line up with Collection indexes.
			Dim mapping(idxLast) As Integer
			Dim M As Integer
		
			rtnCol = Nothing
					
			' マッピング初期化
			For M = 1 To UBound(mapping)
				mapping(M) = M
			Next
		
			' バブルソートで並べ替え
			For outerIdx = idxLast To idxFirst Step -1
				For innerIdx = idxFirst + 1 To outerIdx
					idxPrv = innerIdx - 1
					currCode = list.Item(mapping(innerIdx)).ToString
					prevCode = list.Item(mapping(idxPrv)).ToString
					' 読込元の学校記号の場合、最上位へ
					isIboCurr = IIf(GetReaderSchoolNo = currCode, True, False)
					isIboPrev = IIf(GetReaderSchoolNo = prevCode, True, False)
					' A reader entry already above an ordinary entry stays where it is.
					If isIboPrev And (Not isIboCurr) Then
						Continue For
					End If
					If (Not isIboPrev) And (isIboCurr) Then
						Swap(mapping, innerIdx, idxPrv)
					ElseIf (Not isIboPrev) And (Not isIboCurr) Or (isIboPrev) And (isIboCurr) Then
						If prevCode > currCode Then
							Swap(mapping, innerIdx, idxPrv)
						End If
					End If
				Next innerIdx
			Next outerIdx
		
			' OrderByMapping replaces list through ByRef, so rtnCol receives a new collection of
			' strings.
			OrderByMapping(mapping, list)
		
			rtnCol = list
		End If
		Return rtnCol
	End Function
	
	''' <summary>
	''' Only the position entries are exchanged. The collection itself is untouched until
	''' OrderByMapping runs.
	''' </summary>
	Private Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer, ByVal indexPrev As Integer)
		Dim tempIdx As Integer
		
		tempIdx = mapping(indexCurr)
		mapping(indexCurr) = mapping(indexPrev)
		mapping(indexPrev) = tempIdx
	End Sub
	
	Private Sub OrderByMapping(ByRef map() As Integer, ByRef list As Collection)
		Dim colTemp As New Collection
		Dim M As Integer
		
		' Each output item is the ToString of the source item at the mapped position, read in
		' mapping order.
		For M = 1 To UBound(map)
			colTemp.Add(list.Item(map(M)).ToString)
		Next
		
		list = Nothing
		list = colTemp
		colTemp = Nothing
	End Sub
	
	''' <summary>
	''' Copies the four designer buttons into cmdMove and attaches the shared Click handler to each.
	''' </summary>
	Private Sub ControlArray()
		ReDim cmdMove(3)
		cmdMove(0) = _cmdMove_0
		cmdMove(1) = _cmdMove_1
		cmdMove(2) = _cmdMove_2
		cmdMove(3) = _cmdMove_3
		
		Dim MovvKey As Integer
		For MovvKey = 0 To cmdMove.Length - 1
			AddHandler cmdMove(MovvKey).Click, AddressOf cmdMove_Click
		Next
	End Sub

	Private Sub SetEvent()

		Dim child As System.Windows.Forms.Control
		Dim container As System.Windows.Forms.Control()

		' GetAllControls walks nested containers, so controls inside group boxes also get the
		' handlers.
		container = GetAllControls(Me)

		' フォームのMouseMove,MouseLeaveのイベント
		AddHandler Me.MouseMove, AddressOf Me.Control_MouseMove
		AddHandler Me.MouseLeave, AddressOf Me.Control_MouseLeave

		' フォーム上のコントロールにツールチップを追加
		For Each child In container
			If TypeOf child Is System.Windows.Forms.TextBox OrElse _
				TypeOf child Is System.Windows.Forms.ComboBox OrElse _
				TypeOf child Is System.Windows.Forms.ListBox OrElse _
				TypeOf child Is System.Windows.Forms.CheckBox OrElse _
				TypeOf child Is System.Windows.Forms.GroupBox Then
				AddHandler child.MouseMove, AddressOf Me.Control_MouseMove
				AddHandler child.MouseLeave, AddressOf Me.Control_MouseLeave
			End If
		Next

	End Sub

	''' <summary>
	''' Recursive depth-first walk that returns each control followed by all of its descendants.
	''' </summary>
	Public Function GetAllControls(ByVal top As System.Windows.Forms.Control) As System.Windows.Forms.Control()
		Dim arrayList As System.Collections.ArrayList = New System.Collections.ArrayList

		Dim control As System.Windows.Forms.Control

		For Each control In top.Controls()
			arrayList.Add(control)
			arrayList.AddRange(GetAllControls(control))
		Next
		Return CType(arrayList.ToArray(GetType(System.Windows.Forms.Control)), System.Windows.Forms.Control())
	End Function

	Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

		' MouseMoveイベントの発生源のコントロール
		Dim parent As System.Windows.Forms.Control
		Dim child As System.Windows.Forms.Control

		' ToolTipに設定されている文字列。設定されていないときは長さ０の文字列
		Dim tipString As String = ""

		' マウスの位置
		Dim position As System.Drawing.Point = New System.Drawing.Point(e.X, e.Y)

		' マウスの位置にあるコントロールを取得
		parent = CType(sender.GetChildAtPoint(position), System.Windows.Forms.Control)

		If parent Is Nothing Then
			' マウスの場所にコントロールがなければ、
			' イベントの発生源が親コントロールになる
			parent = CType(sender, System.Windows.Forms.Control)
			
		Else
			' そうでなければ、発生源の子コントロール
			child = parent
		End If

		' The tip is anchored at the control's left edge, just below its bottom.
		Dim tipPosition As System.Drawing.Point = New System.Drawing.Point(0, parent.Height)

		If TypeOf parent Is System.Windows.Forms.TextBox OrElse _
			TypeOf parent Is System.Windows.Forms.ComboBox OrElse _
			TypeOf parent Is System.Windows.Forms.ListBox OrElse _
			TypeOf parent Is System.Windows.Forms.CheckBox Then

			' ToolTipの設定を取得
			tipString = Me.ToolTip1.GetToolTip(parent)

			If tipString <> "" AndAlso tipString.Length > 0 Then

				' f_ToolTip stops the tip being shown again on every move; it is cleared when
				' the pointer leaves a control or is over a control not in this list, including the bare form.
				If Not f_ToolTip Then
					' 文字列の取得ができたら、マウスのすぐ下に表示
					Me.ToolTip1.Show(tipString, parent, tipPosition, 5000)
					f_ToolTip = True
				End If
			End If
		Else
			f_ToolTip = False
		End If
	End Sub

	Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

		' Turning the tooltip off and on again hides any tip being shown. Clearing the flag then
		' lets the next hover show it again.
		Me.ToolTip1.Active = False
		Me.ToolTip1.Active = True
		f_ToolTip = False
	End Sub

End Class
