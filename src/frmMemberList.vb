' Lists the members of the school chosen in cboSchoolNo and lets the user add, edit, delete, save
' and print them. The form works on the global g_memberList and g_syutokuList. When the form loads
' it copies both lists into m_tmpMemberList and m_tmpSyutokuList. A save replaces those copies
' with the saved state, and a close that discards changes restores the globals from them. SetList
' filters, sorts and merges the two globals into m_screenList, which drives the grid, the button
' states and m_reportListData for printing. Every event handler traps errors, reports them through
' CallSysErrMsg and then ends the application with AppQuit.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmMemberList
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Controls in focus order, built by SetTabOrder and passed to TopFocus, DoChange and
    ''' DoKeyPress.
    ''' </summary>
    Private m_tabOrder As New Collection
    ''' <summary>
    ''' Per-control screen state, cloned from g_memberListScreen in InitProc and filled from the
    ''' controls by GetScreenValue.
    ''' </summary>
    Private m_screen() As itemObjectType
    ''' <summary>
    ''' Merged rows now shown in the grid; grid row n-1 always holds item n, which Modify,
    ''' cmdDelete_Click and GetRecordID rely on.
    ''' </summary>
    Private m_screenList As New clsMemberArrayList
    ''' <summary>
    ''' One 12-element string array per shown row, rebuilt by SetListData and handed to PrintReport.
    ''' </summary>
    Private m_reportListData As Collection
    Private m_tmpMemberList As New clsMemberArrayList
    Private m_tmpSyutokuList As New clsSyutokuArrayList
    ''' <summary>
    ''' Set once a tooltip has been shown for the control under the mouse, so MouseMove does not
    ''' show it again on every pixel.
    ''' </summary>
    Private f_ToolTip As Boolean = False

	Private Sub frmMemberList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        ' A load takes the restore snapshots and attaches the tooltip handlers, which a later
        ' clear does not repeat.
        Call InitProc(initProcConstants.initLoad)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
	End Sub

	Private Sub frmMemberList_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        On Error GoTo ErrorHandler

        Call ResizeForm(Me)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
	End Sub

	Private Sub frmMemberList_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The incoming Cancel value is kept so the error handler can put it back after AppQuit.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo ErrorHandler

        ' Only a user close asks about unsaved changes; a close for any other reason skips EndProc
        ' entirely.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ' EndProc returns False when the user declines to discard changes, which keeps the
            ' form open.
            If EndProc(endProcConstants.endExit) = False Then
                eventArgs.Cancel = True
            End If
        End If

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        eventArgs.Cancel = Cancel
        Exit Sub
    End Sub

    Private Sub cmdList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdList.Click
        Dim rtn As Integer
        On Error GoTo ErrorHandler

        ' The control values must be copied into m_screen before Validate_Renamed checks them.
        Call GetScreenValue(Me, m_screen)

        rtn = Validate_Renamed()
        ' A failed check empties the grid; a passed one shows the list with no key, so the first
        ' row becomes current.
        If rtn = rtnCodeConstants.rcNormalError Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow)
        End If

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdList_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
	End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        On Error GoTo ErrorHandler
        Dim memberRecord As New clsMemberRecord

        ' The new record starts with the school number that SetKeyInput stored on the last list
        ' refresh.
        memberRecord.schoolNo = g_keyMemberScreen.schoolNo

        Call SetMemberScreen(memberRecord)
        Call SetActionMode(actionConstants.actNew)

        ' The current row's key is stored before the registration form opens, so the reload
        ' afterwards returns the cursor to the same record.
        Call SetCurListKey()

        Call Forward(frmMemberRegist, Me)

        ' The commands may have been locked while the other form was open, so the list is cleared
        ' or reloaded to match.
        If IsCmdLocked() Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())
        End If

        memberRecord = Nothing

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdNew_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shared by the Modify button and grid double-click; ctrlId only names the source in error
    ''' messages.
    ''' </summary>
    Private Sub Modify(ByVal ctrlId As String)
        Dim memberRecord As clsMemberRecord
        Dim fromNo As Integer
        Dim toNo As Integer
        On Error GoTo ErrorHandler

        If msgMemberList.SelectedRows.Count = 0 Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If
        ' Grid rows are 0-based and m_screenList is 1-based; the first and last selection entries
        ' are compared so that selecting more than one row is rejected.
        fromNo = msgMemberList.SelectedRows(0).Index + 1
        toNo = msgMemberList.SelectedRows(msgMemberList.SelectedRows.Count - 1).Index + 1

        If fromNo < 1 Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If

        ' The grid is padded with blank rows, so a row past the list count has no record behind
        ' it.
        If m_screenList.count() < fromNo Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If

        If fromNo <> toNo Then
            Call CallUserMsg("UC_MULTI_CHOICE_RECORD")
            Exit Sub
        End If

        ' The registration form receives a copy, so the list entry is not changed unless the other
        ' form stores the edit.
        memberRecord = m_screenList.Item(fromNo).CopyRecord()
        Call SetMemberScreen(memberRecord)

        ' Only rows whose member number is "00000" get the combined school, kana name, birth date
        ' and get-date key in lblSyutokuKey; all other rows clear it.
        If memberRecord.memberNo = "00000" Then
            frmMemberRegist.lblSyutokuKey.Text = memberRecord.schoolNo & memberRecord.nameKana & memberRecord.birthGymd & memberRecord.getGymd
        Else
            frmMemberRegist.lblSyutokuKey.Text = ""
        End If

        Call SetActionMode(actionConstants.actEdit)

        Call SetCurListKey()

        Call Forward(frmMemberRegist, Me)

        If IsCmdLocked() Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())
        End If

        memberRecord = Nothing

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, ctrlId & "_Modify", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

	Private Sub cmdModify_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModify.Click
        Call Modify("cmdModify")
	End Sub

	Private Sub msgMemberList_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call Modify("msgMemberList")
	End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim rtn As Integer
        Dim cnt As Integer
        Dim id As Integer
        Dim fromNo As Integer
        Dim toNo As Integer
        Dim a As Integer
        On Error GoTo ErrorHandler

        ' SelectedRows follows selection order, not row order, so every entry is scanned to make
        ' fromNo the largest selected row number and toNo the smallest.
        If msgMemberList.SelectedRows.Count = 0 Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If
        ' Example: selecting grid indexes 4, 1 and 2 in that order gives toNo 2 and fromNo 5.
        toNo = msgMemberList.SelectedRows(0).Index + 1
        fromNo = toNo
        For a = 1 To msgMemberList.SelectedRows.Count - 1
            If msgMemberList.SelectedRows(a).Index + 1 < toNo Then toNo = msgMemberList.SelectedRows(a).Index + 1
            If msgMemberList.SelectedRows(a).Index + 1 > fromNo Then fromNo = msgMemberList.SelectedRows(a).Index + 1
        Next

        If toNo < 1 Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If

        ' If even the lowest selected row is a blank filler row, nothing is deleted.
        If m_screenList.count() < toNo Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If

        ' Blank filler rows below the last record are cut off the range, so GetRecordID is only
        ' called for real items.
        If m_screenList.count() < fromNo Then
            fromNo = m_screenList.count()
        End If

        rtn = CallUserMsg("UC_DELETE_RECORD")

        If rtn = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The key is taken before anything is deleted, while m_screenList still matches the grid.
        Call SetPreListKey()

        cnt = 0
        ' The loop walks down from the highest row to the lowest and deletes only rows still
        ' marked as selected. IDs are read from m_screenList, which is not rebuilt until SetList
        ' runs after the loop.
        For a = fromNo To toNo Step -1

            If msgMemberList.Rows(a - 1).Selected = True Then
                id = GetRecordID(a)
                Call g_memberList.Delete(id)
                cnt = cnt + 1
            End If
        Next

        Call CallUserMsg("UC_RESULT_DELETE_COUNT", cnt)

        ' The change flag makes EndProc ask before closing and makes SaveTable ask before writing.
        Call SetTableChange()

        If IsCmdLocked() Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())
        End If

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdDelete_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Private Sub cmdSaveEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveEnd.Click
        On Error GoTo ErrorHandler

        ' A declined save keeps the form open; a completed save clears the change flag, so EndProc
        ' closes without asking about discarding.
        If (SaveTable() = rtnCodeConstants.rcNormalError) Then
            Exit Sub
        End If

        Call EndProc(endProcConstants.endExit)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdSaveEnd_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        Call EndProc(endProcConstants.endExit)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdCancel_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        On Error GoTo ErrorHandler

        ' Prints the rows gathered by the last SetListData call; the button is enabled only while
        ' the list is shown and not empty.
        Call PrintReport(Me, m_reportListData, GetNameByCode("REPORTTYPE", "2"))

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "cmdPrint_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorHandler

        If (SaveTable() = rtnCodeConstants.rcNormalError) Then
            Exit Sub
        End If

        ' The form stays open after saving, so the list is rebuilt with the cursor kept on the
        ' current record.
        Call SetCurListKey()
        If IsCmdLocked() Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())
        End If

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "mnuSave_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        On Error GoTo ErrorHandler

        ' cmdPrint.Enabled stands in for "a non-empty list is shown", since SetCommand sets it
        ' together with mnuPrint.
        If Not cmdPrint.Enabled Then
            Call CallUserMsg("UC_NO_DISPLAY_LIST")
            Exit Sub
        End If

        Call PrintReport(Me, m_reportListData, GetNameByCode("REPORTTYPE", "2"))

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "mnuPrint_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        On Error GoTo ErrorHandler

        Call EndProc(endProcConstants.endExit)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        ' endQuit makes EndProc call AppQuit instead of closing only this form.
        Call EndProc(endProcConstants.endQuit)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
        On Error GoTo ErrorHandler

        ' A clear re-initialises the screen but keeps the load-time snapshots and the change flag,
        ' so unsaved edits can still be saved or discarded.
        Call InitProc(initProcConstants.initClear)
        Call TopFocus(m_tabOrder)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        On Error GoTo ErrorHandler

        ' A new help process is started only when none has been started yet or the previous one
        ' has exited; otherwise the click does nothing.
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
        Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
        On Error GoTo ErrorHandler

        Call Forward(frmAbout, Me)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Private Sub Control_Change(ByVal ctrlId As String)
        On Error GoTo ErrorHandler

        ' Any change to the school combo locks the commands until cmdList shows the list for the
        ' new value.
        Call SetCmdLocked()
        Call SetCommand()

        ' While InitProc is filling the controls, change events only update the buttons and skip
        ' DoChange.
        If IsInitRun() Then
            Exit Sub
        End If

        Call DoChange(Me, m_screen, ctrlId, m_tabOrder)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Private Sub cboSchoolNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchoolNo.SelectedIndexChanged
        Call Control_Change("cboSchoolNo")
    End Sub

    Private Sub frmMemberList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error GoTo ErrorHandler

        ' The key code and window handle are passed to CallHelpTop; the handler does nothing else
        ' with the key.
        KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32())

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
        On Error GoTo ErrorHandler

        ' KeyAscii is passed ByRef, so DoKeyPress can replace the key or set it to 0.
        Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

    Private Sub cboSchoolNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSchoolNo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "cboSchoolNo")
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A key set to 0 is marked handled, so the combo never receives it.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Control_GotFocus(ByVal ctrlId As String)
        On Error GoTo ErrorHandler

        Call DoGotFocus(Me, m_screen, ctrlId)

        Exit Sub

ErrorHandler:
        Call CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")

        Call AppQuit(Me)
        Exit Sub
    End Sub

	Private Sub cboSchoolNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchoolNo.Enter
		Call Control_GotFocus("cboSchoolNo")
	End Sub

	Private Sub InitProc(ByVal initMode As initProcConstants)

        ' The init-run flag stays set until ResetInitRun at the end, so change events raised while
        ' the combo is filled skip DoChange.
        Call SetInitRun()

        ' These snapshots are the restore point for a later discard in EndProc.
        ' A clear keeps the snapshot, so cancel still reverts edits that were never saved.
        If initMode = initProcConstants.initLoad Then
            m_tmpMemberList = g_memberList.CopyArrayList()
            m_tmpSyutokuList = g_syutokuList.CopyArrayList()
        End If

        ' Each init starts from a fresh clone of the shared screen template, which drops any
        ' earlier values and errors.
        m_screen = g_memberListScreen.Clone()

        If initMode = initProcConstants.initLoad Then
            ' Handlers are attached only on load; a clear would otherwise attach them a second
            ' time.
            Call SetEvent()
        End If

        Call SetCombo()

        Call InitNewScreen(Me, m_screen, ToolTip1)

        ' A clear leaves the change flag set, so unsaved edits still trigger the save and discard
        ' prompts.
        If initMode = initProcConstants.initLoad Then Call ResetTableChange()

        Call SetTabOrder()

        Call SetMenu(Me)

        ' The form always opens with an empty, locked list until the user presses cmdList.
        Call SetList(listConstants.lstClear)

        Call ResetInitRun()

	End Sub

	Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
        Dim rtn As Integer


        ' Without changes, this closes at once; with changes, the user must confirm discarding
        ' them.
        If (IsTableChange()) Then
            rtn = CallUserMsg("UC_CANCEL_TABLE", "加入者情報")
            If rtn = MsgBoxResult.No Then
                EndProc = False
                Exit Function
            End If
            ' The globals get copies rather than the snapshots themselves, so later edits cannot
            ' alter the restore point.
            g_memberList = m_tmpMemberList.CopyArrayList()
            g_syutokuList = m_tmpSyutokuList.CopyArrayList()
            Call ResetTableChange()
        End If

        ' Only a form close releases the form's lists; endQuit leaves that to AppQuit.
        If endMode = endProcConstants.endExit Then
            m_tabOrder = Nothing
            m_screen = Nothing
            m_screenList = Nothing
            m_reportListData = Nothing
            m_tmpMemberList = Nothing
            m_tmpSyutokuList = Nothing

            Call FrmClose(Me)
        Else
            Call AppQuit(Me)
        End If

        ' True tells the FormClosing handler to let the close go ahead.
        EndProc = True
	End Function

    Private Sub SetTabOrder()

        ' The collection is rebuilt on every init, so the focus order always starts at cboSchoolNo
        ' and ends at cmdDelete.
        m_tabOrder = New Collection

        m_tabOrder.Add(cboSchoolNo)
        m_tabOrder.Add(cmdList)
        m_tabOrder.Add(msgMemberList)
        m_tabOrder.Add(cmdSaveEnd)
        m_tabOrder.Add(cmdCancel)
        m_tabOrder.Add(cmdPrint)
        m_tabOrder.Add(cmdNew)
        m_tabOrder.Add(cmdModify)
        m_tabOrder.Add(cmdDelete)

    End Sub

    Private Function Validate_Renamed() As rtnCodeConstants
        Dim e As New clsValidateException

        Validate_Renamed = rtnCodeConstants.rcNormal

        ' Error marks from an earlier check are cleared first, so only this check's errors remain.
        Call ClearScreenError(m_screen)

        Call ValidateComboData("学校記号番号", cboSchoolNo, e)
        ' All collected errors are shown before rcNormalError is returned to cmdList_Click.
        If e.IsError_Renamed() Then
            Call e.CallErrorMessage()
            Validate_Renamed = rtnCodeConstants.rcNormalError
        End If

        e = Nothing

    End Function

    Private Sub SetList(ByVal lstMode As listConstants, Optional ByVal lstKey As String = "")
        Dim memberList As clsMemberArrayList
        Dim syutokuList As clsSyutokuArrayList

        Call SetHourGlass()

        ' The school number recorded here is empty after a clear and the combo text after a show;
        ' cmdNew_Click reads it.
        Call SetKeyInput(lstMode)

        If lstMode = listConstants.lstClear Then
            m_screenList = New clsMemberArrayList
            Call SetCmdLocked()
        Else
            ' Both globals are filtered by the combo text and sorted before MergeMemgerList
            ' combines them into the rows that are shown.
            memberList = g_memberList.FindBySchoolNo(cboSchoolNo.Text)
            syutokuList = g_syutokuList.FindByMemberList(cboSchoolNo.Text)
            Call memberList.QSort()
            Call syutokuList.QSort()
            m_screenList = memberList.MergeMemgerList(syutokuList)
            Call ResetCmdLocked()
        End If

        ' The header is rebuilt before the data, because it clears all rows and sets the row count
        ' the data is written into.
        Call SetListHeader(m_screenList)
        Call SetListData(m_screenList, lstKey)

        If lstMode = listConstants.lstClear Then
            lblCount.Text = ""
        Else
            ' The count shows only merged records, not the blank filler rows.
            lblCount.Text = m_screenList.count()
        End If

        ' The buttons depend on the new m_screenList count and current row, so SetCommand runs
        ' after the grid is filled.
        Call SetCommand()

        Call ResetHourGlass()
    End Sub

    Private Sub SetListHeader(ByRef memberList As clsMemberArrayList)

        With msgMemberList
            .Enabled = True
            .Rows.Clear()
            .Columns.Clear()
            .RowTemplate.Height = TwipsToPixelsY(240, Me)  ' 16px未満の行ではMonoが文字を描かない
            .ColumnHeadersVisible = True
            .AutoSize = False

            ' The grid always has at least 50 rows: 12 members give 50 rows with 38 blank, and 120
            ' members give 120 rows.
            If m_screenList.count() < 50 Then
                .RowCount = 50
            Else
                .RowCount = m_screenList.count()
            End If

            ' Eleven columns, each matched by index to one width in w and one title in h.
            .ColumnCount = 11
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = TwipsToPixelsY(250, Me)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersWidth = TwipsToPixelsX(370, Me)

            ' Widths are given in twips and converted to pixels for this form; each entry matches
            ' one column in order.
            Dim w As Integer() = {TwipsToPixelsX(1000, Me), _
                                  TwipsToPixelsX(2000, Me), _
                                  TwipsToPixelsX(2000, Me), _
                                  TwipsToPixelsX(1600, Me), _
                                  TwipsToPixelsX(550, Me), _
                                  TwipsToPixelsX(1600, Me), _
                                  TwipsToPixelsX(1600, Me), _
                                  TwipsToPixelsX(1400, Me), _
                                  TwipsToPixelsX(1000, Me), _
                                  TwipsToPixelsX(3000, Me), _
                                  TwipsToPixelsX(3000, Me)}
            Dim h As String() = {"個人番号", "加入者漢字氏名", "加入者カナ氏名", "生年月日", "性別", "取得年月日", "退職年月日", "基礎年金番号", "郵便番号", "住所漢字", "住所カナ"}
            Dim i As Integer

            For i = 0 To .ColumnCount - 1
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(i).Width = w(i)
                .Columns(i).ReadOnly = False
                .Columns(i).HeaderText = h(i)
            Next

            .AllowUserToResizeRows = False

            ' Row-header selection colours equal the normal colours, so the header cell does not
            ' change colour when a row is selected.
            .RowHeadersDefaultCellStyle.SelectionBackColor = .RowHeadersDefaultCellStyle.BackColor
            .RowHeadersDefaultCellStyle.SelectionForeColor = .RowHeadersDefaultCellStyle.ForeColor

        End With

    End Sub

    Private Sub SetListData(ByRef memberList As clsMemberArrayList, Optional ByVal lstKey As String = "")
        Dim wRecord As clsMemberRecord
        Dim i As Integer
        Dim showIndex As Integer

        ' The print data is rebuilt together with the grid, so a print always matches the rows on
        ' screen.
        m_reportListData = New Collection

        showIndex = 0
        With msgMemberList

            For i = 1 To memberList.count()
                wRecord = memberList.Item(i)

                msgMemberList.Item(0, i - 1).Value = wRecord.memberNo
                msgMemberList.Item(1, i - 1).Value = wRecord.nameKanji
                msgMemberList.Item(2, i - 1).Value = wRecord.nameKana
                msgMemberList.Item(3, i - 1).Value = DoDataFormat(wRecord.birthGymd)
                msgMemberList.Item(4, i - 1).Value = GetNameByCode("SEX", wRecord.sex)
                msgMemberList.Item(5, i - 1).Value = DoDataFormat(wRecord.getGymd)
                msgMemberList.Item(6, i - 1).Value = DoDataFormat(wRecord.retireGymd)
                msgMemberList.Item(7, i - 1).Value = wRecord.kisonenNo
                msgMemberList.Item(8, i - 1).Value = ToPostNo(wRecord.postNo)
                msgMemberList.Item(9, i - 1).Value = wRecord.addressKanji1 & wRecord.addressKanji2 & wRecord.addressKanji3
                msgMemberList.Item(10, i - 1).Value = wRecord.addressKana1 & wRecord.addressKana2 & wRecord.addressKana3

                ' The row whose primary key equals lstKey becomes current; with no match or an
                ' empty key, row 0 is used.
                If lstKey = wRecord.GetPrimaryKey Then
                    showIndex = i - 1
                End If

                ' Twelve elements: the school number from the combo first, then the same eleven
                ' values as the grid row.
                Dim reportItem(11) As String
                reportItem(0) = cboSchoolNo.Text
                reportItem(1) = wRecord.memberNo
                reportItem(2) = wRecord.nameKanji
                reportItem(3) = wRecord.nameKana
                reportItem(4) = DoDataFormat(wRecord.birthGymd)
                reportItem(5) = GetNameByCode("SEX", wRecord.sex)
                reportItem(6) = DoDataFormat(wRecord.getGymd)
                reportItem(7) = DoDataFormat(wRecord.retireGymd)
                reportItem(8) = wRecord.kisonenNo
                reportItem(9) = ToPostNo(wRecord.postNo)
                reportItem(10) = wRecord.addressKanji1 & wRecord.addressKanji2 & wRecord.addressKanji3
                reportItem(11) = wRecord.addressKana1 & wRecord.addressKana2 & wRecord.addressKana3

                m_reportListData.Add(reportItem)

            Next

            ' The cursor is placed in the name column of the chosen row; an empty list leaves no
            ' current cell.
            If m_reportListData.Count > 0 Then
                .CurrentCell = msgMemberList.Item(1, showIndex)
            Else
                .CurrentCell = Nothing
            End If

        End With

        Dim column As DataGridViewColumn
        ' Sorting is turned off because a sorted grid would no longer match m_screenList by index.
        For Each column In msgMemberList.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        wRecord = Nothing

    End Sub

    Private Sub SetCommand()

        ' The locked state allows only listing, saving and cancelling, which stops edits being
        ' made against a list for another school.
        If IsCmdLocked() Then
            ' 一覧表示ボタン
            cmdList.Enabled = True

            ' メンバーリスト
            msgMemberList.Enabled = False
            msgMemberList.CurrentCell = Nothing

            ' 保存終了
            cmdSaveEnd.Enabled = True

            ' キャンセル
            cmdCancel.Enabled = True

            ' 印刷
            cmdPrint.Enabled = False

            ' 追加
            cmdNew.Enabled = False

            ' 変更
            cmdModify.Enabled = False

            ' 削除
            cmdDelete.Enabled = False

            mnuPrint.Enabled = False
        Else
            ' 一覧表示ボタン
            cmdList.Enabled = False

            ' メンバーリスト
            If m_screenList.count() > 0 Then
                msgMemberList.Visible = True
            Else
                msgMemberList.Enabled = False
                msgMemberList.CurrentCell = Nothing
            End If

            ' 保存終了
            cmdSaveEnd.Enabled = True

            ' キャンセル
            cmdCancel.Enabled = True

            ' 印刷
            If m_screenList.count() > 0 Then
                cmdPrint.Enabled = True
                mnuPrint.Enabled = True
            Else
                cmdPrint.Enabled = False
                mnuPrint.Enabled = False
            End If

            ' 追加
            cmdNew.Enabled = True

            ' 変更
            If m_screenList.count() > 0 Then
                cmdModify.Enabled = True
            Else
                cmdModify.Enabled = False
            End If

            ' 削除
            If m_screenList.count() > 0 Then
                ' The delete button follows the current row: it is disabled when that row's member
                ' number is "00000".
                If msgMemberList.Item(0, msgMemberList.CurrentRow.Index).Value = "00000" Then
                    cmdDelete.Enabled = False
                Else
                    cmdDelete.Enabled = True
                End If
            Else
                cmdDelete.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' index is 1-based; the returned ID is what g_memberList.Delete expects.
    ''' </summary>
    Private Function GetRecordID(ByVal index As Integer) As Integer
        Dim wRecord As clsMemberRecord

        ' 表示リストのインデックスから加入者テーブルのＩＤを取得

        wRecord = m_screenList.Item(index)

        GetRecordID = wRecord.ID

    End Function

    '*機能     :テーブルの保存
    Private Function SaveTable() As rtnCodeConstants
        Dim rtn As Integer
        Dim newList As New clsMemberArrayList
        Dim newSyutokuList As New clsSyutokuArrayList()

        ' A save with no changes writes without asking; with changes, answering No returns
        ' rcNormalError and writes nothing.
        If (IsTableChange()) Then
            rtn = CallUserMsg("UC_SAVE_TABLE", "加入者情報")
            If rtn = MsgBoxResult.No Then
                SaveTable = rtnCodeConstants.rcNormalError
                GoTo ExitHere
            End If
        End If

        Call SetHourGlass()

        ' Each global is replaced by its refreshed list before its table file is written.
        newList = g_memberList.RefreshArrayList()
        g_memberList = Nothing
        g_memberList = newList

        Call WriteTableData("data\MemberTable.dat")

        newSyutokuList = g_syutokuList.RefreshArrayList()
        g_syutokuList = Nothing
        g_syutokuList = newSyutokuList

        Call WriteTableData("data\SyutokuTable.dat")

        ' テーブルの現状を保持します。
        m_tmpMemberList = g_memberList.CopyArrayList()
        m_tmpSyutokuList = g_syutokuList.CopyArrayList()

        Call ResetTableChange()

        SaveTable = rtnCodeConstants.rcNormal

ExitHere:

        newList = Nothing

        Call ResetHourGlass()

    End Function

    Private Sub SetCombo()
        Call SetSchoolNoCombo(cboSchoolNo)

    End Sub

    Private Sub SetKeyInput(ByVal lstMode As listConstants)

        ' スクリーン変数に対し、値のSET
        If lstMode = listConstants.lstClear Then
            ' After a clear no school is selected, so cmdNew_Click would start a record with an
            ' empty school number.
            g_keyMemberScreen.schoolNo = ""
        Else

            g_keyMemberScreen.schoolNo = cboSchoolNo.Text
        End If

    End Sub

    Private Sub SetCurListKey()
        Dim index As Integer
        Dim key As String

        ' The current row is used, or row 1 when nothing is selected. Example: current grid index
        ' 3 gives item 4's key.
        If msgMemberList.SelectedRows.Count > 0 Then
            index = msgMemberList.CurrentRow.Index + 1
        Else
            index = 1
        End If

        If index < 1 Then
            key = ""
        Else
            ' A current row among the blank filler rows stores an empty key, so the reload starts
            ' at the first row.
            If m_screenList.count() < index Then
                key = ""
            Else
                key = m_screenList.Item(index).GetPrimaryKey()
            End If
        End If

        Call SetListKey(key)

    End Sub

    Private Sub SetPreListKey()
        Dim index As Integer
        Dim key As String

        ' The smaller of the first and last selection entries is used. Example: grid indexes 2 and
        ' 4 give index 3, and the key of item 2, the row above the deleted block.
        If msgMemberList.SelectedRows.Count > 0 Then
            If msgMemberList.SelectedRows(msgMemberList.SelectedRows.Count - 1).Index > msgMemberList.SelectedRows(0).Index Then
                index = msgMemberList.SelectedRows(0).Index + 1
            Else
                index = msgMemberList.SelectedRows(msgMemberList.SelectedRows.Count - 1).Index + 1
            End If
        Else
            index = 1
        End If

        If index < 1 Then
            key = ""
        Else
            ' When deletion starts at the first row there is no row above it, so the empty key
            ' sends the cursor to the top.
            If index = 1 Then
                key = ""
            Else
                If m_screenList.count() < index Then
                    key = ""
                Else
                    key = m_screenList.Item(index - 1).GetPrimaryKey()
                End If
            End If
        End If

        Call SetListKey(key)

    End Sub

    Private Sub msgMemberList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles msgMemberList.DoubleClick
        Call Modify("msgMemberList")
    End Sub

    Private Sub msgMemberList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles msgMemberList.KeyDown
        ' Enter is marked handled, so it does not move the grid cursor to the next row.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub msgMemberList_RowPrePaint(ByVal sender As Object, _
    ByVal e As DataGridViewRowPrePaintEventArgs) Handles msgMemberList.RowPrePaint

        ' シフトキーの切り替えで文字列が一瞬選択状態になる対応のコード
        e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
    End Sub


    ''' <summary>
    ''' Delete is re-enabled on each selection change, then disabled if any selected row has member
    ''' number "00000".
    ''' </summary>
    Private Sub msgMemberList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles msgMemberList.SelectionChanged
        Dim i As Integer
        cmdDelete.Enabled = True
        For i = 0 To msgMemberList.SelectedRows.Count - 1
            If msgMemberList.Item(0, msgMemberList.SelectedRows(i).Index).Value = "00000" Then
                cmdDelete.Enabled = False
            End If
        Next

    End Sub

    Private Sub SetEvent()
        Dim ctrl As Control
        Dim ctrls() As Control
        ' Handlers go on the form and on text, combo, list, check and group boxes at any depth.
        ctrls = GetAllControls(Me)

        AddHandler Me.MouseMove, AddressOf Control_MouseMove
        AddHandler Me.MouseLeave, AddressOf Control_MouseLeave
        For Each ctrl In ctrls
            If TypeOf ctrl Is TextBox _
            OrElse TypeOf ctrl Is ComboBox _
            OrElse TypeOf ctrl Is ListBox _
            OrElse TypeOf ctrl Is CheckBox _
            OrElse TypeOf ctrl Is GroupBox Then
                AddHandler ctrl.MouseMove, AddressOf Control_MouseMove
                AddHandler ctrl.MouseLeave, AddressOf Control_MouseLeave
            End If
        Next
    End Sub


    ''' <summary>
    ''' Depth-first and recursive: each control is listed before its own children.
    ''' </summary>
    Public Function GetAllControls(ByVal top As Control) As Control()
        Dim allCtrls As New ArrayList
        For Each c As Control In top.Controls
            allCtrls.Add(c)
            allCtrls.AddRange(GetAllControls(c))
        Next
        Return DirectCast(allCtrls.ToArray(GetType(Control)), Control())
    End Function


    ''' <summary>
    ''' マウス移動
    ''' </summary>
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim w_txt As String = ""
        'コントロール内の座標
        Dim cp As Point = New Point(e.X, e.Y)
        ' Called late-bound on the sender; over the form or a group box it finds the child under
        ' the cursor, and without one the sender itself is used.
        Dim ctrlAt As Control = sender.GetChildAtPoint(cp)
        Dim ctrl As Control
        If ctrlAt Is Nothing Then
            ctrl = DirectCast(sender, Control)
        Else
            ctrl = ctrlAt
        End If

        'ツールチップを表示する位置（コントロールの左下）
        Dim pos As New Point(0, ctrl.Height)
        If TypeOf ctrl Is TextBox _
        OrElse TypeOf ctrl Is ComboBox _
        OrElse TypeOf ctrl Is ListBox _
        OrElse TypeOf ctrl Is CheckBox Then
            w_txt = ToolTip1.GetToolTip(ctrl)
            If w_txt <> "" AndAlso w_txt.Length > 0 Then
                ' The tip is shown once per visit; the flag is cleared when the mouse is over
                ' another kind of control or leaves one.
                If f_ToolTip = False Then
                    ToolTip1.Show(w_txt, ctrl, pos, 5000)
                    f_ToolTip = True
                End If
            End If
        Else
            f_ToolTip = False
        End If
    End Sub

    ''' <summary>
    ''' マウスリリース
    ''' </summary>
    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        'フォーカスの無いコントロールでツールチップを消せる
        ToolTip1.Active = False
        ' Turning the tooltip off and on again hides a tip that is already shown, so the next
        ' entry can show it again.
        ToolTip1.Active = True
        f_ToolTip = False
    End Sub


End Class
