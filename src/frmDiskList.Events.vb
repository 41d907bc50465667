' Drives a form that lists records by school and change type and then creates disk output from
' them. Load and the Clear menu run InitProc, which rebuilds m_screen from g_diskListScreen, fills
' the combos, builds the tab order and empties the list. Changing cboIdoCode swaps the active date
' control. cmdList reads the screen into m_screen, validates it and shows rows through SetList,
' while cmdCreate writes the disk data and then reloads the list. Most handlers trap errors,
' report them with CallSysErrMsg and quit the whole application through AppQuit.
Option Strict Off
Option Explicit On

Partial Friend Class frmDiskList
    Inherits System.Windows.Forms.Form

    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' Its caption is the change-type name that cmdCreate uses for any code other than 21140, 21120
    ''' and 21110.
    ''' </summary>
    Public WithEvents fraSyutoku As System.Windows.Forms.GroupBox
    Public WithEvents lstGetYMD As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Its caption is the change-type name that cmdCreate uses for code 21110.
    ''' </summary>
    Public WithEvents fraHousyu As System.Windows.Forms.GroupBox
    Public WithEvents lstKaiteiYM As System.Windows.Forms.ListBox

#Region "変数宣言"
#End Region

    ''' <summary>
    ''' Only this path runs InitProc in load mode, which is the one mode that also calls SetEvent.
    ''' </summary>
    Private Sub frmDiskList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        InitProc(initProcConstants.initLoad)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub frmDiskList_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        On Error GoTo ErrorHandler

        Call ResizeForm(Me)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub frmDiskList_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The incoming Cancel value is kept so that the error path can put it back after AppQuit.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo ErrorHandler

        ' Only a close by the user goes through EndProc. Other close reasons, such as a Windows
        ' shutdown, skip it and the close is never cancelled here.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            If Not EndProc(endProcConstants.endExit) Then
                eventArgs.Cancel = True
            End If
        End If

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
        Call AppQuit(Me)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cmdList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdList.Click
        On Error GoTo ErrorHandler
        Dim rtn As Integer

        ' Control values must be copied into m_screen before validation. g_diskListData is
        ' replaced with an empty collection on every press.
        Call GetScreenValue(Me, m_screen)
        g_diskListData = New Collection

        rtn = Validate_Renamed()
        ' A result of 1 empties the list. Any other result shows the rows and moves focus to the
        ' close button.
        If rtn = 1 Then
            SetList(listConstants.lstClear)
        Else
            SetList(listConstants.lstShow)
            cmdClose.Focus()
        End If

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "cmdList_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect.Click
        On Error GoTo ErrorHandler

        ' The school-select form runs first, and then the school list, date list, lock state and
        ' command buttons are refreshed from what it left behind.
        Call Forward(My.Forms.frmDiskSchoolSelect, Me)
        SetSchoolList(listConstants.lstShow)
        SetYMD()
        Call SetCmdLocked()
        SetCommand()

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "cmdSelect_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cmdCreate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreate.Click
        On Error GoTo ErrorHandler
        ' If the year-range check fails, the user is asked to confirm before creation. If it
        ' passes, creation runs with no prompt.
        Dim rtn As Boolean = CheckSelectYearRange()
        Dim idoName As String
        Dim answer As Integer

        ' The change code selects which group-box caption names the job in the prompt. For
        ' example, "21120" uses fraKiso.Text, and an unlisted code falls back to fraSyutoku.Text.
        Select Case GetComboValue(cboIdoCode)
            Case "21140"
                idoName = fraSyoyo.Text
            Case "21120"
                idoName = fraKiso.Text
            Case "21110"
                idoName = fraHousyu.Text
            Case Else
                idoName = fraSyutoku.Text
        End Select

        If Not rtn Then
            answer = CallUserMsg("UC_CREATE_DISK_YESNO", idoName, "", "")
            ' Only Yes continues. Any other answer leaves the list and the data as they were.
            If answer = MsgBoxResult.Yes Then
                Call SetHourGlass()
                ' The disk is created before the data is output, and SetList then reloads the rows
                ' so that the created count is current.
                CreateDisk()
                rtn = OutputDiskData()
                SetList(listConstants.lstShow)
            End If
        Else
            Call SetHourGlass()
            CreateDisk()
            rtn = OutputDiskData()
            SetList(listConstants.lstShow)
        End If

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "cmdCreate_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ErrorHandler

        ' endExit releases this form's state and closes only this form, the same as the Close
        ' menu.
        EndProc(endProcConstants.endExit)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        On Error GoTo ErrorHandler

        EndProc(endProcConstants.endExit)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        ' endQuit makes EndProc call AppQuit, which ends the application instead of closing one
        ' form.
        EndProc(endProcConstants.endQuit)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
        On Error GoTo ErrorHandler

        ' Clear mode reruns InitProc without SetEvent and then puts focus on the first control in
        ' the rebuilt m_tabOrder.
        InitProc(initProcConstants.initClear)
        Call TopFocus(m_tabOrder)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        On Error GoTo ErrorHandler

        ' The help process is kept in hProcess, so a second request while help is still running
        ' starts nothing. A new process starts only when none has been started or the last one has
        ' exited.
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
        CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
        On Error GoTo ErrorHandler

        Call Forward(My.Forms.frmAbout, Me)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub lstSchoolNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSchoolNo.Click
        Dim i As Short

        ' Each click deselects every item, so the school list only displays its items and never
        ' keeps a selection.
        For i = 0 To lstSchoolNo.Items.Count - 1
            lstSchoolNo.SetSelected(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Lock state and command buttons are refreshed even during initialisation. DoChange is skipped
    ''' while IsInitRun is true, which is the span between SetInitRun and ResetInitRun in InitProc.
    ''' </summary>
    Private Sub Control_Change(ByVal ctrlId As String)
        On Error GoTo ErrorHandler

        Call SetCmdLocked()
        SetCommand()

        If IsInitRun() Then
            Exit Sub
        End If

        Call DoChange(Me, m_screen, ctrlId, m_tabOrder)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cboIdoCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboIdoCode.SelectedIndexChanged
        Const THIS_SUB_NAME As String = "cboIdoCode_Click"
        On Error GoTo ErrorHandler


        ' The date control is switched first, then the tab order is rebuilt for the new code and
        ' the date list is refilled, all before the shared change handling runs.
        SelectIdoType()
        SetTabOrder()
        SetYMD()

        Call Control_Change("cboIdoCode")

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, THIS_SUB_NAME, "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
    Private Sub cboTaisyouNendo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaisyouNendo.SelectedIndexChanged
        Call Control_Change("cboTaisyouNendo")
    End Sub

    ''' <summary>
    ''' A change of date selection only refreshes the locks and buttons. Unlike the combos, it does
    ''' not go through DoChange.
    ''' </summary>
    Private Sub lstGetYMD_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstGetYMD.SelectedIndexChanged
        On Error GoTo ErrorHandler

        Call SetCmdLocked()
        SetCommand()

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "lstGetYMD_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub lstKaiteiYM_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstKaiteiYM.SelectedIndexChanged
        On Error GoTo ErrorHandler

        Call SetCmdLocked()
        SetCommand()

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "lstKaiteiYM_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub lstSikyuYM_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSikyuYM.SelectedIndexChanged
        On Error GoTo ErrorHandler

        Call SetCmdLocked()
        SetCommand()

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "lstSikyuYM_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cboCreateKubun_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCreateKubun.SelectedIndexChanged
        Call Control_Change("cboCreateKubun")
    End Sub

    Private Sub frmDiskList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier keys sit above bit 16 of KeyData, so dividing by &H10000 turns Shift into
        ' 1, Ctrl into 2 and Alt into 4. Ctrl+Shift, for example, gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error GoTo ErrorHandler

        ' CallHelpTop receives the key code and the form's window handle, and its result is stored
        ' only in the local KeyCode.
        KeyCode = CShort(CallHelpTop(KeyCode, Me.Handle.ToInt32))

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
        On Error GoTo ErrorHandler

        Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cboIdoCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboIdoCode.KeyPress
        ' The character is turned into a code and passed ByRef so that DoKeyPress can replace it.
        ' The code is then written back, and a result of 0 marks the key handled so the combo
        ' never receives it.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "cboIdoCode")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cboTaisyouNendo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTaisyouNendo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The same ByRef round trip is used here, and a zero result swallows the key.
        Call Control_KeyPress(KeyAscii, "cboTaisyouNendo")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cboCreateKubun_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboCreateKubun.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The same ByRef round trip is used here, and a zero result swallows the key.
        Call Control_KeyPress(KeyAscii, "cboCreateKubun")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Control_GotFocus(ByVal ctrlId As String)
        On Error GoTo ErrorHandler

        ' The Enter events of the three combos are routed here, and the control's id is passed to
        ' DoGotFocus.
        Call DoGotFocus(Me, m_screen, ctrlId)

        Exit Sub

ErrorHandler:
        CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cboIdoCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboIdoCode.Enter
        Call Control_GotFocus("cboIdoCode")
    End Sub

    Private Sub cboTaisyouNendo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaisyouNendo.Enter
        Call Control_GotFocus("cboTaisyouNendo")
    End Sub

    Private Sub cboCreateKubun_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCreateKubun.Enter
        Call Control_GotFocus("cboCreateKubun")
    End Sub

    Private Sub InitProc(ByVal initMode As initProcConstants)
        ' The init flag is raised first, so change events fired while the combos are filled skip
        ' DoChange in Control_Change until ResetInitRun runs at the end.
        Call SetInitRun()

        ' m_screen is rebuilt from g_diskListScreen through Clone on every load and every clear.
        m_screen = g_diskListScreen.Clone()

        ' SetEvent runs only in load mode, never on a clear.
        If initMode = initProcConstants.initLoad Then SetEvent()

        SetCombo()
        Call InitNewScreen(Me, m_screen, ToolTip1)
        SetTabOrder()
        Call SetMenu(Me)
        ' The list is cleared before SelectIdoType runs, so a re-initialised form starts with no
        ' rows and empty counts.
        SetList(listConstants.lstClear)
        SelectIdoType()

        Call ResetInitRun()
    End Sub

    ''' <summary>
    ''' endExit drops the tab order, the screen and the list collections and then closes this form,
    ''' while any other mode quits the application. Both branches return True.
    ''' </summary>
    Private Function EndProc(ByVal endMode As endProcConstants) As Boolean
        If endMode = endProcConstants.endExit Then
            m_tabOrder = Nothing
            m_screen = Nothing
            m_screenList = Nothing
            Call FrmClose(Me)
        Else
            Call AppQuit(Me)
        End If

        EndProc = True
    End Function

    Private Sub SetTabOrder()
        ' The order is rebuilt from scratch on each call: cmdSelect, cboIdoCode, one date control
        ' chosen by code, and then the fixed tail. For example, "21120" puts cboTaisyouNendo
        ' third, and an unlisted code puts lstSikyuYM there.
        m_tabOrder = New Collection

        m_tabOrder.Add(cmdSelect)
        m_tabOrder.Add(cboIdoCode)

        Select Case GetComboValue(cboIdoCode)
            Case "21010"
                m_tabOrder.Add(lstGetYMD)
            Case "21110"
                m_tabOrder.Add(lstKaiteiYM)
            Case "21120"
                m_tabOrder.Add(cboTaisyouNendo)
            Case Else
                m_tabOrder.Add(lstSikyuYM)
        End Select

        m_tabOrder.Add(cboCreateKubun)
        m_tabOrder.Add(cmdList)
        m_tabOrder.Add(msgMemberList)
        m_tabOrder.Add(cmdCreate)
        m_tabOrder.Add(cmdClose)
    End Sub

    ''' <summary>
    ''' Earlier screen errors are cleared first. Every failed check is then collected in one
    ''' clsValidateException rather than stopping at the first, all messages are shown together, and
    ''' rcNormalError is returned if any check failed.
    ''' </summary>
    Private Function Validate_Renamed() As rtnCodeConstants
        Dim rtn As rtnCodeConstants
        Dim validateException As clsValidateException = New clsValidateException

        rtn = rtnCodeConstants.rcNormal

        Call ClearScreenError(m_screen)

        Call ValidateListData("学校記号番号", lstSchoolNo, validateException)
        Call ValidateComboData("異動内容", cboIdoCode, validateException)

        ' Only the date control that matches the chosen code is checked. Any code other than
        ' 21140, 21120 and 21110 is checked against lstGetYMD.
        Select Case GetComboValue(cboIdoCode)
            Case "21140"
                Call ValidateListSelectedData("対象年月", lstSikyuYM, validateException)
            Case "21120"
                Call ValidateComboData("対象年度", cboTaisyouNendo, validateException)
            Case "21110"
                Call ValidateListSelectedData("対象年月", lstKaiteiYM, validateException)
            Case Else
                Call ValidateListSelectedData("対象年月日", lstGetYMD, validateException)
        End Select

        Call ValidateComboData("作成区分", cboCreateKubun, validateException)

        If validateException.IsError_Renamed() Then
            validateException.CallErrorMessage()
            rtn = rtnCodeConstants.rcNormalError
        End If

        validateException = Nothing

        Validate_Renamed = rtn
    End Function

    ''' <summary>
    ''' SetList has no error handler of its own, so an error here, including exception 9999, is
    ''' caught by the calling handler's ErrorHandler, which quits the application.
    ''' </summary>
    Private Sub SetList(ByVal lstMode As listConstants)
        Call SetHourGlass()

        SetKeyInput(lstMode)

        If lstMode = listConstants.lstClear Then
            ' Clear mode blanks the key's change code and replaces the screen list and the
            ' already-created data with empty collections before locking the commands.
            g_keyDiskListScreen.idoCode = ""
            m_screenList = New Collection
            g_AlreadyDiskCreateData = New Collection
            Call SetCmdLocked()
        Else
            ' The source list is chosen from g_keyDiskListScreen.idoCode, not from the combo. Each
            ' source is searched by school number, a date key for its type and the creation class:
            ' nentukihi for 21010, nentuki for 21110 and 21140, and nendo for 21120.
            Select Case g_keyDiskListScreen.idoCode
                Case "21010"
                    m_screenList = g_syutokuList.FindByKeyDiskList(g_keyDiskListScreen.schoolNo, g_keyDiskListScreen.nentukihi, g_keyDiskListScreen.createKubun)
                Case "21110"
                    m_screenList = g_housyuList.FindByKeyDiskList(g_keyDiskListScreen.schoolNo, g_keyDiskListScreen.nentuki, g_keyDiskListScreen.createKubun)
                Case "21120"
                    m_screenList = g_kisoList.FindByKeyDiskList(g_keyDiskListScreen.schoolNo, g_keyDiskListScreen.nendo, g_keyDiskListScreen.createKubun)
                Case "21140"
                    m_screenList = g_syoyoList.FindByKeyDiskList(g_keyDiskListScreen.schoolNo, g_keyDiskListScreen.nentuki, g_keyDiskListScreen.createKubun)
                Case Else
                    CallExceptionMsg(Me.Name, "SetList", "条件が不正です。異動コード = " & g_keyDiskListScreen.idoCode)
                    modErrorUtility.Exception(9999)
            End Select

            ' The rows are sorted before being copied into g_AlreadyDiskCreateData, so the copy
            ' and the display share the same order.
            m_screenList.QSort()
            g_AlreadyDiskCreateData = m_screenList.CopyArrayList()
            Call ResetCmdLocked()
        End If

        SetListHeader(m_screenList)
        SetListData(m_screenList)

        If lstMode = listConstants.lstClear Then
            lblTaisyouCount.Text = ""
            lblAlreadyRegistCount.Text = ""
            lblAlreadyCreateCount.Text = ""
        Else
            ' The target count is the number of school-number groups, the registered count is the
            ' number of rows, and the created count comes from CountCreateGymd. For example, 5
            ' rows across 2 schools shows 2 and 5.
            lblTaisyouCount.Text = m_screenList.GroupBySchoolNo().count
            lblAlreadyRegistCount.Text = m_screenList.count
            lblAlreadyCreateCount.Text = m_screenList.CountCreateGymd()
        End If

        ' The command buttons are refreshed only after the rows and counts are in place, so they
        ' reflect the list that was just loaded.
        SetCommand()

        Call ResetHourGlass()
    End Sub

End Class
