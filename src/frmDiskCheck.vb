' Reads a submission CSV file from the drive chosen in the combo, checks its record order and item
' counts, then checks every field of every record, and shows each error message as a row in a
' grid. When the check leaves no rows other than VC_AZA warnings, the cover-letter button is
' enabled. cmdCheck_Click drives the flow: Validate_Renamed checks the drive choice, and
' CheckDiskRecord loads the file and runs CheckDiskRecordFormat before the per-record
' Check*RecordItem methods, all of which fill the shared g_diskCheckErrorData. ReCollection
' flattens those errors into m_diskErrorList, and SetList redraws the grid and, through
' SetCommand, the buttons. The same field pass fills m_recordInfo, m_taisyouYear, m_readerSchoolNo
' and the counts that cmdSend_Click turns into g_reportData and g_labelImageData, so the send step
' relies on the state left by the last check.
Option Strict Off
Option Explicit On
Friend Class frmDiskCheck
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Controls in focus order, built by SetTabOrder; TopFocus reads it after a clear, and DoChange
    ''' and DoKeyPress receive it with every change or key event.
    ''' </summary>
    Private m_tabOrder As New Collection

    ''' <summary>
    ''' Working item definitions for the form itself, refilled from g_diskCheckScreen by each
    ''' InitProc; the screen validators and the change, key and focus helpers all read and write
    ''' this array.
    ''' </summary>
    Private m_screen() As itemObjectType   '画面保持用配列
    ''' <summary>
    ''' Scratch item array for the one record being checked: each Check*RecordItem replaces it with
    ''' a clone of that record kind's template and fills its values, so its contents only describe
    ''' the latest record.
    ''' </summary>
    Private m_recScreen() As itemObjectType   'レコード用画面保持配列

    ''' <summary>
    ''' Grid rows, each a four-element array (notification type, row number, record kind, message)
    ''' built by ReCollection; SetList empties it on clear, and SetListHeader and SetCommand size
    ''' the grid and choose buttons from its Count.
    ''' </summary>
    Private m_diskErrorList As Collection

    ''' <summary>
    ''' Notification type of the last check, kept after the click so the report builders can choose
    ''' their wording from it.
    ''' </summary>
    Private m_idoType As String

    ''' <summary>
    ''' Target periods gathered from the valid top-management records by GetTaisyouYearForReport:
    ''' one value for most types, but a sorted set of distinct values for the 21140 type.
    ''' </summary>
    Private m_taisyouYear As Collection   '対象年月(年度)

    ''' <summary>
    ''' Medium type taken from the drive combo during the check and appended as the last item of the
    ''' report data.
    ''' </summary>
    Private m_diskType As String   '媒体種別

    ''' <summary>
    ''' One five-string array per completed pair of top and last management records; see the layout
    ''' in CheckDiskRecord, which fills and sorts it.
    ''' </summary>
    Private m_recordInfo As Collection   ' レポート用レコード情報

    ''' <summary>
    ''' Number of member records in the whole file; CheckDiskRecord sets it only when its record
    ''' loop runs to the end.
    ''' </summary>
    Private m_totalTodokede As Integer '届出件数計

    ''' <summary>
    ''' Field 1 of the 10000 record; each block's top school number is compared with it to set the
    ''' flag that DiskDataSort ranks first, and it is the school number on the label.
    ''' </summary>
    Private m_readerSchoolNo As String '代表校校番

    ''' <summary>
    ''' Distinct-school count for the label, reassigned at every valid top record from a collection
    ''' shared across the file, so the last assignment covers all earlier blocks.
    ''' </summary>
    Private m_schoolNoCount As Integer   ' 内容の学校数

    ''' <summary>
    ''' True once a tooltip has been shown for the current pointer visit, so the stream of MouseMove
    ''' events does not show it again and again.
    ''' </summary>
    Private f_ToolTip As Boolean = False
    ''' <summary>
    ''' Number of member records that got a VC_AZA warning in the current check; cmdCheck_Click
    ''' zeroes it before each check and SetCommand subtracts it from the grid row count.
    ''' </summary>
    Private AzaCnt As Integer

    ''' <summary>
    ''' フォームロード時処理
    ''' </summary>
    Private Sub frmDiskCheck_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any error while building the form is fatal: the message is shown and the application
        ' quits.
        On Error GoTo Form_LoadError

        ' initLoad differs from initClear only in also wiring the tooltip mouse handlers through
        ' SetEvent.
        InitProc(initProcConstants.initLoad)

        Exit Sub

Form_LoadError:
        Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' フォームクローズ時処理
    ''' </summary>
    Private Sub frmDiskCheck_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The incoming Cancel value is kept so the error path can put it back after AppQuit.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo Form_QueryUnloadError

        ' Only closes started by the user run EndProc; because EndProc returns True on every path
        ' that completes, this branch does not cancel the close.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            If EndProc(endProcConstants.endExit) = False Then
                eventArgs.Cancel = True
            End If
        End If

        Exit Sub

Form_QueryUnloadError:
        Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
        AppQuit(Me)
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' チェックボタンクリック処理
    ''' </summary>
    Private Sub cmdCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCheck.Click
        Dim rtn As Integer
        Dim fileName As String
        Dim idoType As String

        On Error GoTo cmdCheck_Click_Error

        ' The hourglass set here is reset at EX_EXIT, which both the normal path and the 9999
        ' error path reach.
        SetHourGlass()

        '画面上の値を画面保持配列にセット
        GetScreenValue(Me, m_screen)

        '入力チェック
        rtn = Validate_Renamed()
        ' rcNormalError means the drive choice failed and its message has already been shown; the
        ' grid is emptied and the send button stays locked.
        If rtn = rtnCodeConstants.rcNormalError Then
            Call SetList(listConstants.lstClear)
        Else

            '作成年月日(年度)をクリア
            g_createGymd = ""

            '処理種別を取得
            idoType = GetIdoType(Mid(cboDrive.Text, 1, 1))

            '処理種別を保持
            m_idoType = ""
            ' The type is kept in a field because GetReportDataInDiskCheck and
            ' CreateTodokedeNaiyou run in a later click.
            m_idoType = idoType

            'ファイルパスを取得
            fileName = GetFileName(Mid(cboDrive.Text, 1, 1))

            '媒体チェック
            On Error GoTo EX_ERROR
            ' Zeroed before the records are read, so SetCommand subtracts only this run's VC_AZA
            ' warnings.
            AzaCnt = 0
            ' The first character of the combo text acts as the drive letter (ToFilePath gets it
            ' with ":" added). CheckDiskRecord returns rcNormalError only when a top record's
            ' period check showed a message and stopped; structural or field errors return
            ' rcNormal and are listed in the grid.
            If CheckDiskRecord(idoType, fileName, GetComboValue(cboDrive), Mid(cboDrive.Text, 1, 1)) = rtnCodeConstants.rcNormalError Then
                Call SetList(listConstants.lstClear)
            Else
                '画面表示用にコレクションを再度生成
                On Error GoTo cmdCheck_Click_Error
                ' The handler is switched back so that a failure while building the list is fatal
                ' rather than going through EX_ERROR.
                ReCollection()

                'リストの作成
                Call SetList(listConstants.lstShow)
            End If
        End If

' Shared exit for the normal end and for error 9999 resumed from EX_ERROR.
EX_EXIT:

        ResetHourGlass()
        Exit Sub
cmdCheck_Click_Error:
        Call CallSysErrMsg(Me.Name, "cmdCheck_Click", "重度のエラーが発生しました。")
        AppQuit(Me)
EX_ERROR:
        ' An error numbered 9999 raised during the disk check is not treated as fatal: the click
        ' ends quietly after the hourglass is reset.
        If Err.Number = 9999 Then
            Resume EX_EXIT
        End If
        Call CallSysErrMsg(Me.Name, "cmdCheck_Click", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' 送付状作成クリック処理
    ''' </summary>
    Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
        On Error GoTo cmdSend_Click_Error

        ' Both builders read the state left by the last check (m_idoType, m_taisyouYear,
        ' m_recordInfo and the counts); SetCommand enables this button only after a check that
        ' left nothing but VC_AZA rows.
        Call GetReportDataInDiskCheck()
        Call CreateLabelInDiskCheck()

        ' The flag is cleared before frmDiskCreate is shown through Forward.
        g_fromDiskCreate = False
        Call Forward(frmDiskCreate, Me)

        Exit Sub
cmdSend_Click_Error:
        Call CallSysErrMsg(Me.Name, "cmdSend_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    ''' <summary>
    ''' 画面終了クリック処理
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo cmdClose_Click_Error

        ' endExit releases this form's collections and arrays and closes only this form.
        Call EndProc(endProcConstants.endExit)

        Exit Sub
cmdClose_Click_Error:
        Call CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    ''' <summary>
    ''' ファイルメニュー閉じるクリック処理
    ''' </summary>
    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        On Error GoTo mnuClose_Click_Error

        ' Same path as the close button: EndProc with endExit.
        Call EndProc(endProcConstants.endExit)

        Exit Sub
mnuClose_Click_Error:
        Call CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    ''' <summary>
    ''' ファイルメニューアプリケーション終了クリック処理
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        On Error GoTo mnuExit_Click_Error

        ' endQuit skips the field release and goes straight to AppQuit.
        Call EndProc(endProcConstants.endQuit)

        Exit Sub
mnuExit_Click_Error:
        Call CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    ''' <summary>
    ''' 編集メニュークリア処理
    ''' </summary>
    Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click

        ' initClear rebuilds the screen, the empty grid and the drive list without adding event
        ' handlers again, then focus moves to the first control in m_tabOrder.
        Call InitProc(initProcConstants.initClear)

        Call TopFocus(m_tabOrder)

    End Sub

    ''' <summary>
    ''' ヘルプメニュー項目クリック処理
    ''' </summary>
    Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        On Error GoTo PROC_ERR

        ' A help process is started only when none is tracked or the tracked one has exited; while
        ' one is still running the click does nothing, so a second viewer is not opened.
        If IsNothing(hProcess) Then
            hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
        Else
            If hProcess.HasExited Then
                hProcess = Nothing
                hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
            End If
        End If

        Exit Sub

PROC_ERR:
        Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
        AppQuit(Me)

    End Sub

    ''' <summary>
    ''' バージョン情報メニュークリック処理
    ''' </summary>
    Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
        On Error GoTo mnuVersion_Click_Error

        ' Opens frmAbout through Forward with this form as the caller.
        Call Forward(frmAbout, Me)

        Exit Sub
mnuVersion_Click_Error:
        Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' コントロールチェンジ処理
    ''' </summary>
    Private Sub Control_Change(ByVal ctrlId As String)

        On Error GoTo Control_Change_Error

        ' Changes raised while InitProc fills the controls are not passed on to DoChange.
        If IsInitRun = True Then
            Exit Sub
        End If

        ' ctrlId names the item in m_screen that DoChange works on.
        Call DoChange(Me, m_screen, ctrlId, m_tabOrder)

        Exit Sub
Control_Change_Error:
        Call CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' ドライブコンボ選択変更処理
    ''' </summary>
    Private Sub cboDrive_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDrive.SelectedIndexChanged
        ' The control id string must match the item name used in m_screen.
        Call Control_Change("cboDrive")
    End Sub

    ''' <summary>
    ''' フォームキーダウン処理
    ''' </summary>
    Private Sub frmDiskCheck_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo Form_KeyDownError

        ' Every key pressed on the form is passed to CallHelpTop together with the window handle.
        KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)

        Exit Sub

Form_KeyDownError:
        Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' コントロールキー押下処理
    ''' </summary>
    Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)

        On Error GoTo Control_KeyPress_Error

        ' KeyAscii is ByRef so DoKeyPress can replace or zero the character; cboDrive_KeyPress
        ' writes the result back into the event.
        Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)

        Exit Sub
Control_KeyPress_Error:
        Call CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' ドライブコンボキー押下処理
    ''' </summary>
    Private Sub cboDrive_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDrive.KeyPress
        ' The character is turned into a code for Control_KeyPress and turned back afterwards, so
        ' any change DoKeyPress makes reaches the combo.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "cboDrive")
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A zero from DoKeyPress marks the key as handled, so the combo never receives it.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' コントロールフォーカス取得処理
    ''' </summary>
    Private Sub Control_GotFocus(ByVal ctrlId As String)

        On Error GoTo Control_GotFocus_Error

        ' DoGotFocus receives the item id so it can act on the matching entry in m_screen.
        Call DoGotFocus(Me, m_screen, ctrlId)

        Exit Sub
Control_GotFocus_Error:
        Call CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' ドライブコンボフォーカス取得処理
    ''' </summary>
    Private Sub cboDrive_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDrive.Enter
        ' Routes the combo's Enter event through the shared focus handler with its item id.
        Call Control_GotFocus("cboDrive")
    End Sub

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub InitProc(ByVal initMode As initProcConstants)

        ' SetInitRun comes before any control is touched, so change events raised by the setup are
        ' ignored by Control_Change; ResetInitRun at the end turns them back on.
        Call SetInitRun()

        ' A fresh array from the global template on every init, so a clear throws away earlier
        ' input and error flags.
        m_screen = CType(g_diskCheckScreen.Clone, itemObjectType())

        If (initMode = initProcConstants.initLoad) Then

            ' Handlers are added only on load; adding them on each clear would attach them again
            ' and run them several times per event.
            Call SetEvent()

        End If

        ' Controls are filled from m_screen, and ToolTip1 is passed in, before the tab order and
        ' menus are set.
        Call InitNewScreen(Me, m_screen, ToolTip1)

        Call ResetScreenChange()

        Call SetTabOrder()

        Call SetMenu(Me)

        ' The error list must exist before SetList, because SetListHeader and SetCommand read its
        ' Count.
        m_diskErrorList = New Collection

        Call SetList(listConstants.lstClear)

        ' The drive list is filled after the grid is reset; SetCommand fills it again after a
        ' clean check.
        Call SetDriveList(cboDrive)

        Call ResetInitRun()

    End Sub

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    Private Function EndProc(ByVal endMode As endProcConstants) As Boolean

        ' After endExit the fields are Nothing, so the form must go through InitProc again before
        ' it is used.
        If (endMode = endProcConstants.endExit) Then

            'コレクションの解放
            m_tabOrder = Nothing
            m_diskErrorList = Nothing
            m_taisyouYear = Nothing
            m_recordInfo = Nothing

            '配列の解放
            m_screen = Nothing
            m_recScreen = Nothing

            '変数のクリア
            m_readerSchoolNo = ""
            m_idoType = ""
            m_diskType = ""

            m_totalTodokede = 0

            Call FrmClose(Me)
        Else
            Call AppQuit(Me)
        End If

        ' Returns True on every path that completes; callers that test the result never cancel.
        Return True

    End Function

    ''' <summary>
    ''' タブオーダーの設定
    ''' </summary>
    Private Sub SetTabOrder()

        ' The order of Add is the focus order: drive, check, error grid, send, close.
        m_tabOrder = New Collection

        With m_tabOrder
            Call .Add(cboDrive)
            Call .Add(cmdCheck)
            Call .Add(msgErrorList)
            Call .Add(cmdSend)
            Call .Add(cmdClose)
        End With

    End Sub

    ''' <summary>
    ''' 画面定義情報(m_screen)の入力チェック＆ビジネスルールチェック
    ''' </summary>
    Private Function Validate_Renamed() As rtnCodeConstants

        Dim dataException As New clsValidateException
        Dim errorList As Collection = New Collection

        ' ClearScreenError runs first so fields that now pass lose the error marks of an earlier
        ' attempt.
        Validate_Renamed = rtnCodeConstants.rcNormal

        Call ClearScreenError(m_screen)

        'データ項目の入力チェック
        Call ValidateScreen(Me, m_screen, dataException)
        ' The drive check runs only when the item checks pass, so the user sees at most one batch
        ' of messages.
        If dataException.IsError_Renamed() = True Then
            Call dataException.CallErrorMessage()
            Validate_Renamed = rtnCodeConstants.rcNormalError
        Else
            '対象媒体が既に選択されている処理種別になっていないか？
            Call ValidateCheckDrive(cboDrive.Text, m_screen, "cboDrive", dataException)
            If dataException.IsError_Renamed() = True Then
                Call dataException.CallErrorMessage()
                Validate_Renamed = rtnCodeConstants.rcNormalError
            End If
        End If

        dataException = Nothing
        errorList = Nothing

    End Function

    ''' <summary>
    ''' ディスクのレコードチェック
    ''' </summary>
    Private Function CheckDiskRecord(ByVal idoType As String, _
                                    ByRef fileName As String, _
                                    ByVal diskType As String, _
                                    ByVal drivePath As String) As rtnCodeConstants

        ' diskDataCount counts every member record in the file and becomes m_totalTodokede;
        ' totalTodokede counts only the member records since the last 99999 record and is checked
        ' against that record's member count.
        Dim diskDataCount As Integer = 0

        Dim dataList As Collection = New Collection   'CSVデータリスト

        Dim record As Object
        Dim recordPos As Short
        Dim infoPos As Short
        Dim errorData As clsValidateException

        Dim totalTodokede As Integer   '届出人数

        Dim daihyouStr As String = Nothing

        ' Report items for one block: two come from the 20000 record and three from the 99999
        ' record, and at five they move into m_recordInfo.
        Dim recordInfo As Collection = New Collection   'レポート・ラベル出力用

        Dim recInfo() As String   ' レポート用レコード情報

        Dim TaisyouYMD As String = Nothing

        Dim linePos As Integer

        ' keyCurrList holds the key of every top record in the file so a repeated block is
        ' reported; keyPrevList is replaced at each top record and passed to the member checks.
        Dim keyCurrList As New clsArray
        Dim keyPrevList As New clsArray

        Dim schoolNoList As New Collection

        ' keyTable maps a running integer to a member's identity string for the whole file, so a
        ' member repeated in a later block is also reported; key rises after every member record,
        ' which keeps Hashtable keys unique.
        Dim keyTable As Hashtable = New Hashtable
        Dim key As Integer = 0

        ' Stays rcNormal both for a clean file and for one whose errors are in
        ' g_diskCheckErrorData; only an aborted top-record check returns rcNormalError.
        CheckDiskRecord = rtnCodeConstants.rcNormal

        'ディスクの読込み
        dataList = LoadCsvFile(ToFilePath(drivePath & ":", fileName))

        'エラーデータ情報を全てクリア
        g_diskCheckErrorData = New Collection

        'レコードフォーマットのチェック
        Call CheckDiskRecordFormat(dataList, idoType, fileName)

        'レコードエラーがある場合、項目チェックは行わない
        If g_diskCheckErrorData.Count > 0 Then
            ' Structural errors stop here because the field checks index record items up to the
            ' template sizes that CheckDiskRecordFormat has already checked.
            GoTo EX_EXIT
        End If

        '届出人数の初期化
        totalTodokede = 0

        ' Per-file report state is rebuilt here, after the structural pass has succeeded.
        m_taisyouYear = New Collection

        '媒体種別の保存
        m_diskType = diskType

        '届出行の初期化
        m_recordInfo = New Collection

        'レポート出力用の内容の学校数を保持する。
        m_schoolNoCount = 0

        '行数
        linePos = dataList.Count()

        'レコードごとの処理
        For recordPos = 1 To dataList.Count()
            'エラーデータの生成
            errorData = New clsValidateException
            ' One error object per record; it is kept only if it ends up holding an error, and its
            ' row number is the 1-based line of the record in the file.
            errorData.todokede = idoType
            errorData.recordRowNo = CStr(recordPos)

            'レコードの内容をチェックする。
            record = dataList.Item(recordPos)

            ' Field 0 is the record kind code; unknown codes never reach this loop, because the
            ' format pass reports them and any error stops before the loop.
            Select Case record(0)

                Case "10000"

                    ' Checks the 10000 record's fields and stores its school number in
                    ' m_readerSchoolNo.
                    Call CheckDaihyouRecordItem(record, errorData, recordPos)

                Case "20000"

                    ' 先頭管理レコードの項目チェック
                    If CheckTopRecordItem(record, errorData, idoType, diskType, keyCurrList) Then
                        CheckDiskRecord = rtnCodeConstants.rcNormalError
                        GoTo EX_EXIT
                    End If

                    '代表校の校番を保持する
                    daihyouStr = record(1)

                    ' The period and report items are taken only from a top record that passed its
                    ' field checks.
                    If Not errorData.IsError_Renamed() Then
                        ' Records the period in m_taisyouYear and returns field 5, which the
                        ' acquisition and revision member checks receive as their reference date.
                        TaisyouYMD = GetTaisyouYearForReport(idoType, record, errorData)

                        ' Items 1 and 2 of the five: the top record's school number (field 1) and
                        ' its field 3.
                        recordInfo.Add(record(1))
                        recordInfo.Add(record(3))

                        ' 学校数（ラベル用）
                        If idoType = GetNameByCode("IDOCODE", "21010") Then
                            ' The school count for the label comes from DoSchoolCount or, for
                            ' 21120, from GetSchoolCountForLabel; both share schoolNoList across
                            ' every block of the file.
                            m_schoolNoCount = DoSchoolCount(schoolNoList, record(1), record(5))
                        ElseIf idoType = GetNameByCode("IDOCODE", "21110") Then
                            m_schoolNoCount = DoSchoolCount(schoolNoList, record(1), record(5))
                        ElseIf idoType = GetNameByCode("IDOCODE", "21120") Then
                            m_schoolNoCount = GetSchoolCountForLabel(record, schoolNoList)
                        ElseIf idoType = GetNameByCode("IDOCODE", "21140") Then
                            m_schoolNoCount = DoSchoolCount(schoolNoList, record(1), record(5))
                        End If

                    End If

                    ' レコード項目情報の変数を初期化
                    keyPrevList = New clsArray

                ' Three codes share the acquisition check. Each Check*RecordItem returns the
                ' running count plus one, so totalTodokede rises once per member record whether or
                ' not that record had errors.
                Case "21010", "21020", "21030"
                    '資格取得報告レコード
                    totalTodokede = CheckSyutokuRecordItem _
                        (record, errorData, daihyouStr, TaisyouYMD, totalTodokede, keyPrevList, keyTable, key)

                    '資格取得報告レコードの件数をカウントする
                    key += 1
                    ' key keeps the next keyTable entry unique; diskDataCount is the file-wide
                    ' total.
                    diskDataCount += 1

                Case "21110"
                    '標準報酬月額改定届レコード
                    totalTodokede = CheckHousyuRecordItem _
                        (record, errorData, daihyouStr, TaisyouYMD, totalTodokede, keyPrevList, keyTable, key)

                    ' Same counting as the acquisition case, so every member kind counts alike
                    ' toward both totals.
                    key += 1
                    diskDataCount += 1

                ' The basic-report check gets no period argument; its year is checked at the top
                ' record through CheckCreateGymd.
                Case "21120"
                    '標準報酬基礎届レコード
                    totalTodokede = CheckKisoRecordItem _
                        (record, errorData, daihyouStr, totalTodokede, keyPrevList, keyTable, key)

                    key += 1
                    diskDataCount += 1

                ' The bonus check also gets no period; the top record's period was range-checked
                ' in CheckTopRecordItem.
                Case "21140"
                    '賞与等支給報告レコード
                    totalTodokede = CheckSyoyoRecordItem _
                       (record, errorData, daihyouStr, totalTodokede, keyPrevList, keyTable, key)

                    key += 1
                    diskDataCount += 1

                Case "99999"
                    '最終管理レコード
                    Call CheckLastRecordItem(record, errorData, totalTodokede)
                    ' Items 3 to 5: the last record's field 1, then "1" when the block's top
                    ' school number (recordInfo(1), since Collection is 1-based) equals the 10000
                    ' record's school number, else "", then the block's period. Example: the 10000
                    ' record has "S1" and the block top has "S1", so the flag is "1".
                    If Not errorData.IsError_Renamed() Then
                        ' 内容を編集する。
                        recordInfo.Add(record(1))

                        ' 現在の代表校と前回の代表校と同じか
                        If m_readerSchoolNo = recordInfo(1) Then
                            recordInfo.Add("1")
                        Else
                            recordInfo.Add("")
                        End If

                        recordInfo.Add(TaisyouYMD)

                    End If
                    ' 総届出数の初期化
                    totalTodokede = 0

            End Select

            'レコードエラー発生時、エラーデータを保持する
            If errorData.IsError_Renamed() Then
                ' Only records with errors go into the shared list that ReCollection later
                ' flattens.
                g_diskCheckErrorData.Add(errorData)
            End If

            ' recordInfo に5項目がある場合、m_recordInfo に移す。
            If recordInfo.Count = 5 Then
                ' Copied to a 0-based array: (0) top school number, (1) top field 3, (2) last
                ' field 1, (3) flag, (4) period; DiskDataSort and the report code read these
                ' positions.
                ReDim recInfo(4)

                For infoPos = 1 To recordInfo.Count
                    recInfo(infoPos - 1) = recordInfo(infoPos)
                Next

                m_recordInfo.Add(recInfo)

                ' A new collection starts the next block's five items.
                recordInfo = New Collection
            End If

        Next

        ' Blocks are ordered for the report: period descending, then flagged blocks first, then
        ' school number ascending.
        Call DiskDataSort(m_recordInfo)

        ' Reached only when every record was visited, so the total covers the whole file.
        m_totalTodokede = diskDataCount

EX_EXIT:
        dataList = Nothing

        errorData = Nothing

        recordInfo = Nothing

    End Function

    ''' <summary>
    ''' 代表校レコード：項目チェック
    ''' </summary>
    Private Sub ValidateDaihyoukouRecord(ByRef screen() As itemObjectType, ByRef errorData As clsValidateException, _
                                         ByRef record As Object)

        Dim idx As Short

        ' Flags are cleared first so only this record's results mark fields.
        For idx = LBound(screen) To UBound(screen)
            screen(idx).IsError_Renamed = False
        Next idx

        'レコード項目数のチェック
        Call ValidateRecordScreen(screen, errorData)

        ' Field checks run only after the item count check passes, since they read items by name.
        If Not errorData.IsError_Renamed() Then
            'レコード区分チェック
            Call ValidateRecord("10000", "datIdoCode", screen, errorData)

            '学校No（代表校No）
            Call ValidateSchoolNo(screen, "datSchoolNo", errorData)
        End If

    End Sub

    ''' <summary>
    ''' 先頭管理レコードの項目チェック
    ''' </summary>
    Private Sub ValidateTopRecord(ByRef screen() As itemObjectType, ByRef errorData As clsValidateException, _
                                  ByVal diskType As String, ByVal idoType As String)

        Dim idx As Short

        ' Clears the flags left on the cloned top-record template before checking it.
        For idx = LBound(screen) To UBound(screen)
            screen(idx).IsError_Renamed = False
        Next idx

        'レコード項目数のチェック
        Call ValidateRecordScreen(screen, errorData)

        ' Each field check runs only if the item count matched the template.
        If Not errorData.IsError_Renamed() Then
            'レコード区分チェック
            Call ValidateRecord("20000", "datIdoCode", screen, errorData)

            '代表校No
            Call ValidateSchoolNo(screen, "datSchoolNo", errorData)

            '媒体種別と処理種別の相関チェック
            Call ValidateDiskType(diskType, screen, "datDiskType", errorData)

            '代表校カナ名
            Call ValidateNameKana(screen, "datDaihyouNameKana", errorData)

            ' 届出ごとのチェックを行う
            Select Case idoType

                ' The case values are looked up through GetNameByCode, so idoType must be in the
                ' same form as those names; each type adds its own period check, and every branch
                ' also checks the data-creation date.
                Case GetNameByCode("IDOCODE", "21010")
                    ' 取得年月日
                    Call ValidateRecordYMD("取得年月日", screen, "datGetYmd", errorData)
                    'データ作成年月日
                    Call ValidateDataCreateYMD("データ作成年月日", screen, "datCreateYear", errorData)

                Case GetNameByCode("IDOCODE", "21110")
                    '改定年月
                    Call ValidateRecordYM("改定年月", screen, "datKaiteiYm", errorData)
                    'データ作成年月日
                    Call ValidateDataCreateYMD("データ作成年月日", screen, "datCreateYear", errorData)

                Case GetNameByCode("IDOCODE", "21120")
                    'データ作成年月日
                    Call ValidateDataCreateYMD("データ作成年月日", screen, "datCreateYear", errorData)
                Case GetNameByCode("IDOCODE", "21140")
                    '対象年月
                    Call ValidateTaisyouGym(screen, "datPayYm", errorData)
                    'データ作成年月日
                    Call ValidateDataCreateYMD("データ作成年月日", screen, "datCreateYear", errorData)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' 資格取得報告レコードの項目チェック
    ''' </summary>
    Private Function ValidateSyutokuRecord(ByVal schoolNo As String, _
                                    ByVal TaisyouYMD As String, ByRef screen() As itemObjectType, _
                                    ByRef errorData As clsValidateException) As rtnCodeConstants
        Dim idx As Short

        Dim idoCodeItem As String

        ' The type name is passed to ValidateSameSchoolNo with the block's school number taken
        ' from the top record.
        idoCodeItem = GetNameByCode("IDOCODE", "21010")

        For idx = LBound(screen) To UBound(screen)
            screen(idx).IsError_Renamed = False
        Next

        'レコード項目数のチェック
        Call ValidateRecordScreen(screen, errorData)

        ' Checks run in a fixed order on named items of the record template; the reference date
        ' TaisyouYMD from the top record is used by the acquisition-date check.
        If Not errorData.IsError_Renamed() Then
            'レコード区分チェック
            Call ValidateSyutokuIdoCode(screen, "datIdoCode", errorData)
            ' 学校記号番号コードチェック
            Call ValidateInKanyuNo("学校記号番号", 1, screen, "datSchoolNo", errorData)
            ' 代表校の校番チェック
            Call ValidateSameSchoolNo(schoolNo, idoCodeItem, screen, "datSchoolNo", errorData)

            'カナ氏名チェック
            Call ValidateNameKana(screen, "datMemberNameKana", errorData)

            '漢字氏名チェック
            Call ValidateNameKanji(screen, "datMemberNameKanji", errorData)
            '加入者生年月日チェック
            Call ValidateRecordBirthYMD("加入者生年月日", screen, "datBirthGymd", errorData)

            'チェック対象加入者性別の性別チェック
            Call ValidateSex(screen, "datSex", errorData)

            'チェック対象加入者マイナンバーチェック
            Call ValidateMyno(screen, "datMyno", errorData)

            '取得年月日
            Call ValidateRecordSyutokuYMD(screen, TaisyouYMD, "datGetGymd", errorData)

            '標準報酬月額(チェック区分有り)
            Call ValidateMonthSalarySyutoku(screen, "datKihon", "datGenbutu", "datHikotei", "datTotal", True, errorData)

            '加入者情報登録番号の整合性チェック
            Call ValidateJzKanyuNo(screen, "datIdoCode", "datSchoolNo", "datJzKanyuNo", errorData)

            ' 資格取得報告データ電話番号チェック
            Call ValidateSyutokuTelno2(screen, "datSchoolNo", "datTelno", errorData)

            '加入者住所（カナ）
            Call ValidateAddressKana(screen, "datAddressKana1", "datAddressKana2", "datAddressKana3", errorData)

            '加入者住所（漢字）
            Call ValidateAddressKanji(screen, "datAddressKanji1", "datAddressKanji2", "datAddressKanji3", errorData)

            ' 年齢
            Call ValidateRecordAge(screen, "datBirthGymd", "datGetGymd", errorData)

        End If

    End Function

    ''' <summary>
    ''' 標準報酬月額改定届レコードの項目チェック
    ''' </summary>
    ''' <param name="TaisyouYM">対象年月</param>
    Private Function ValidateHousyuRecord(ByVal schoolNo As String, _
                                    ByVal TaisyouYM As String, ByRef screen() As itemObjectType, _
                                    ByRef errorData As clsValidateException) As rtnCodeConstants
        Dim idx As Short

        Dim idoCodeItem As String

        ' The type name is passed to ValidateSameSchoolNo for the school-number consistency check.
        idoCodeItem = GetNameByCode("IDOCODE", "21110")

        For idx = LBound(screen) To UBound(screen)
            screen(idx).IsError_Renamed = False
        Next

        'レコード項目数のチェック
        Call ValidateRecordScreen(screen, errorData)

        ' datKanyuNo is checked twice with part numbers 1 and 2: first its school part, then its
        ' personal part.
        If Not errorData.IsError_Renamed() Then
            ' 届出区分のコードチェック
            Call ValidateRecord("21110", "datIdoCode", screen, errorData)

            ' 学校記号番号 (1)
            Call ValidateInKanyuNo("学校記号番号", 1, screen, "datKanyuNo", errorData)

            'チェック対象加入者の所属校と整合性のチェック
            Call ValidateSameSchoolNo(schoolNo, idoCodeItem, screen, "datKanyuNo", errorData)

            ' 個人番号 (2)
            Call ValidateInKanyuNo("個人番号", 2, screen, "datKanyuNo", errorData)

            'カナ氏名チェック
            Call ValidateNameKana(screen, "datMemberNameKana", errorData)

            '加入者生年月日チェック
            Call ValidateRecordBirthYMD("加入者生年月日", screen, "datBirthGymd", errorData)

            '基準年月と対象年月の相関チェック
            Call ValidateRecordSanteiGYM(screen, TaisyouYM, "datBaseGym1", "datBaseGym2", "datBaseGym3", errorData)

            '標準報酬月額 （３ヶ月分)
            Call ValidateMonthSalaryHousyu(screen, "datKihon1", "datGenbutu1", "datHikotei1", "datTotal1", True, errorData)
            ' The same salary check is repeated for months 2 and 3 using the numbered item names;
            ' the average check then reads datTotal1 to datTotal3.
            Call ValidateMonthSalaryHousyu(screen, "datKihon2", "datGenbutu2", "datHikotei2", "datTotal2", True, errorData)
            Call ValidateMonthSalaryHousyu(screen, "datKihon3", "datGenbutu3", "datHikotei3", "datTotal3", True, errorData)

            '３ヶ月報酬額の平均額チェック
            Call ValidateAverageGaku2(screen, "datTotal1", "datTotal2", "datTotal3", "datAverageGaku", errorData)
        End If

    End Function


    ''' <summary>
    ''' 基礎届レコードの項目チェック
    ''' </summary>
    Private Sub ValidateKisoRecord(ByVal schoolNo As String, ByRef screen() As itemObjectType, _
                                    ByRef errorData As clsValidateException)
        Dim idx As Short

        Dim idoCodeItem As String

        ' The type name is passed to ValidateSameSchoolNo for this record kind.
        idoCodeItem = GetNameByCode("IDOCODE", "21120")

        For idx = LBound(screen) To UBound(screen)
            screen(idx).IsError_Renamed = False
        Next

        'レコード項目数のチェック
        Call ValidateRecordScreen(screen, errorData)

        ' The basic report uses months 4 to 6; the average is checked against datTotal4 to
        ' datTotal6.
        If Not errorData.IsError_Renamed() Then

            'レコード区分チェック
            Call ValidateRecord("21120", "datIdoCode", screen, errorData)

            ' 学校記号番号(1)のチェック
            Call ValidateInKanyuNo("学校記号番号", 1, screen, "datKanyuNo", errorData)

            '代表校の校番チェック
            Call ValidateSameSchoolNo(schoolNo, idoCodeItem, screen, "datKanyuNo", errorData)

            ' 個人番号(2)のチェック
            Call ValidateInKanyuNo("個人番号", 2, screen, "datKanyuNo", errorData)

            'カナ氏名チェック
            Call ValidateNameKana(screen, "datMemberNameKana", errorData)

            '加入者生年月日チェック
            Call ValidateRecordBirthYMD("生年月日", screen, "datBirth", errorData)

            '標準報酬月額(必須)
            Call ValidateMonthSalary(screen, "datKihon4", "datGenbutu4", "datHikotei4", "datTotal4", errorData)
            ' Each month's salary items are required, unlike the revision check, which passes True
            ' to its own variant.
            Call ValidateMonthSalary(screen, "datKihon5", "datGenbutu5", "datHikotei5", "datTotal5", errorData)
            Call ValidateMonthSalary(screen, "datKihon6", "datGenbutu6", "datHikotei6", "datTotal6", errorData)

            '報酬平均額チェック
            Call ValidateAverageGaku(screen, "datTotal4", "datTotal5", "datTotal6", "datAverage", errorData)

            '平均月額チェック
            Call ValidateGakuAll9(screen, "datAverageNen", errorData)

            '開始年月（休業取得者)
            Call ValidateNonWorkGYM("休業開始年月", screen, "datStartNoWork", errorData)
        End If

    End Sub

    ''' <summary>
    ''' 賞与等支給報告レコードの項目チェック
    ''' </summary>
    Private Sub ValidateSyoyoRecord(ByVal schoolNo As String, ByRef screen() As itemObjectType, _
                                        ByRef errorData As clsValidateException)

        Dim idx As Short

        Dim idoCodeItem As String

        ' The type name is passed to ValidateSameSchoolNo for this record kind.
        idoCodeItem = GetNameByCode("IDOCODE", "21140")

        For idx = LBound(screen) To UBound(screen)
            screen(idx).IsError_Renamed = False
        Next

        'レコード項目数のチェック
        Call ValidateRecordScreen(screen, errorData)

        ' Bonus records check a total paid amount and a bonus-kind code instead of monthly
        ' salaries.
        If Not errorData.IsError_Renamed() Then
            'レコード区分チェック
            Call ValidateRecord("21140", "datIdoCode", screen, errorData)

            ' 学校記号番号(1)のチェック
            Call ValidateInKanyuNo("学校記号番号", 1, screen, "datKanyuNo", errorData)

            '代表校の校番チェック
            Call ValidateSameSchoolNo(schoolNo, idoCodeItem, screen, "datKanyuNo", errorData)

            ' 個人番号(2)のチェック
            Call ValidateInKanyuNo("個人番号", 2, screen, "datKanyuNo", errorData)

            'カナ氏名チェック
            Call ValidateNameKana(screen, "datMemberNameKana", errorData)

            '加入者生年月日チェック
            Call ValidateRecordBirthYMD("生年月日", screen, "datBirth", errorData)

            ' 支給総額
            Call ValidateGaku(screen, "datShikiyuuGaku", errorData)

            '賞与区分チェック
            Call ValidateSyoyoKubunDisk(screen, "datKubunSyouyo", "datKubunSonota1", "datKubunSonota2", errorData)

        End If

    End Sub

    ''' <summary>
    ''' 最終管理レコードの項目チェック
    ''' </summary>
    Private Sub ValidateLastRecord(ByVal lineCount As Integer, ByRef screen() As itemObjectType, _
                                    ByRef errorData As clsValidateException)

        Dim idx As Short

        ' Clears the flags left on the cloned last-record template.
        For idx = LBound(screen) To UBound(screen)
            screen(idx).IsError_Renamed = False
        Next

        'レコード項目数のチェック
        Call ValidateRecordScreen(screen, errorData)

        ' lineCount is the block's member-record count from CheckDiskRecord. Example: three member
        ' records and datMemberCount of 3 pass; a count of 4 fails.
        If Not errorData.IsError_Renamed() Then
            'レコード区分チェック
            Call ValidateRecord("99999", "datIdoCode", screen, errorData)

            '先頭管理レコードから最終管理レコードまでの行数=総レコード件数 のチェック
            Call ValidateMemberTotal(lineCount, screen, "datMemberCount", errorData)

        End If

    End Sub


    ''' <summary>
    ''' 再コレクション作成
    ''' </summary>
    Private Sub ReCollection()

        'エラーデータリストを新規生成
        m_diskErrorList = New Collection

        Dim listData() As Object
        Dim errPos As Short
        Dim listPos As Short
        Dim errorData As clsValidateException

        ' One grid row per message, not per record. Example: two error records holding three
        ' messages and one message give four rows, each repeating its record's type, row number
        ' and kind.
        For errPos = 1 To g_diskCheckErrorData.Count
            'errorDataにg_diskCheckErrorDataの値をセット
            errorData = New clsValidateException
            errorData = g_diskCheckErrorData.Item(errPos)

            For listPos = 1 To errorData.errorList.Count
                'エラーリストのエラーリストデータをセット
                ReDim listData(3)
                listData(0) = errorData.todokede
                listData(1) = errorData.recordRowNo
                listData(2) = errorData.recordKubun
                listData(3) = errorData.errorList.Item(listPos)

                m_diskErrorList.Add(listData)
            Next

        Next

        errorData = Nothing

    End Sub

    ''' <summary>
    ''' リストヘッダをセットする。
    ''' </summary>
    Private Sub SetListHeader()

        ' Rebuilds columns and rows from scratch on every SetList, so it must run before
        ' SetListData fills cells.
        With msgErrorList

            '行選択可能
            .Enabled = True

            '行クリア
            .Rows.Clear()

            '列クリア
            .Columns.Clear()

            ' 行のスタイル設定
            .RowTemplate.Height = TwipsToPixelsY(240, Me)  ' 16px未満の行ではMonoが文字を描かない

            ' 列ヘッダー表示
            .ColumnHeadersVisible = True

            '手動設定
            .AutoSize = False

            ' リストの行数を設定
            If m_diskErrorList.Count < 50 Then
                ' At least 50 rows, so a short list still fills the grid. Example: 3 errors give
                ' 50 rows with 47 empty; 120 errors give 120 rows.
                .RowCount = 50
            Else
                .RowCount = m_diskErrorList.Count

            End If

            '列ヘッダーの高さ変更不可
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            '列ヘッダーの高さを調節
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = TwipsToPixelsY(250, Me)

            '行ヘッダーの幅を調節
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersWidth = TwipsToPixelsX(300, Me)

            ' Four columns, in the same order ReCollection puts into each row array.
            .ColumnCount = 4

            '列タイトルの中央揃え
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            '列表示の揃え
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft

            ' セルの幅を設定
            .Columns(0).Width = TwipsToPixelsX(1800, Me)
            .Columns(1).Width = TwipsToPixelsX(1500, Me)
            .Columns(2).Width = TwipsToPixelsX(3000, Me)
            .Columns(3).Width = TwipsToPixelsX(14000, Me)


            ' 列タイトル
            .Columns(0).HeaderText = "届出内容"
            .Columns(1).HeaderText = "レコード行番号"
            .Columns(2).HeaderText = "レコード区分"
            .Columns(3).HeaderText = "エラー内容"

            ' Sorting is turned off on every column, so rows stay in record order.
            Dim idx As Integer

            '列タイトルのソート設定
            For idx = 0 To .ColumnCount - 1

                ' ソートグリフを非表示
                .Columns(idx).HeaderCell.SortGlyphDirection = SortOrder.None

                ' ソート無効
                .Columns(idx).SortMode = DataGridViewColumnSortMode.NotSortable

            Next

            'カレントセルを先頭セルに設定
            If m_diskErrorList.Count > 0 Then
                ' Item takes column then row, so this is the row-number cell of the first row.
                .CurrentCell = msgErrorList.Item(1, 0)
            Else
                .CurrentCell = Nothing
            End If

            ' 行の高さ変更無効
            .AllowUserToResizeRows = False

            ' ヘッダー部分の選択対象外
            .RowHeadersDefaultCellStyle.SelectionBackColor = .RowHeadersDefaultCellStyle.BackColor
            .RowHeadersDefaultCellStyle.SelectionForeColor = .RowHeadersDefaultCellStyle.ForeColor

        End With
    End Sub

    ''' <summary>
    ''' リストにデータをセットする
    ''' </summary>
    Private Sub SetListData()

        Dim mIdx As Integer
        Dim idx As Integer

        Dim listItem As Object()

        With msgErrorList

            ' スクロールバーなし
            .ScrollBars = ScrollBars.None

            '行インデックス
            idx = 0

            'レコードのセット
            For mIdx = 1 To m_diskErrorList.Count

                ' SetListHeader has already made at least as many rows as there are entries, so
                ' idx always lands on an existing row.
                listItem = m_diskErrorList.Item(mIdx)

                msgErrorList.Item(0, idx).Value = listItem(0)
                msgErrorList.Item(1, idx).Value = listItem(1)
                msgErrorList.Item(2, idx).Value = listItem(2)
                msgErrorList.Item(3, idx).Value = listItem(3)

                idx = idx + 1
            Next

            'カレントセルを先頭セルに設定
            If m_diskErrorList.Count > 0 Then
                ' The current cell is set again after filling, as in SetListHeader.
                .CurrentCell = msgErrorList.Item(1, 0)
            Else
                .CurrentCell = Nothing
            End If

            ' スクロールバーを両方表示
            .ScrollBars = ScrollBars.Both
        End With

        'ソートを無効にする
        For Each item As DataGridViewColumn In msgErrorList.Columns
            ' Sort mode is set again after the values are written, keeping the columns unsortable.
            item.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' リストを初期化する。
    ''' </summary>
    Private Sub SetList(ByVal lstMode As listConstants)

        SetHourGlass()

        ' lstClear locks the buttons and empties the list; lstShow unlocks them, and SetCommand
        ' then decides from the error count.
        If (lstMode = listConstants.lstClear) Then
            SetCmdLocked()

            'リストバッファークリア
            m_diskErrorList = New Collection
        Else
            ResetCmdLocked()
        End If

        ' Header, data, then commands: the data step needs the rows the header made, and
        ' SetCommand reads the final list.
        Call SetListHeader()

        Call SetListData()

        Call SetCommand()

        ResetHourGlass()
    End Sub

    ''' <summary>
    ''' フォームのサイズ変更処理
    ''' </summary>
    Private Sub frmDiskCheck_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        On Error GoTo Form_Resize_Error

        ' ResizeForm lays out the controls for the new size.
        Call ResizeForm(Me)

        Exit Sub

Form_Resize_Error:

        Call CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
        AppQuit(Me)
    End Sub

    ''' <summary>
    ''' データの取得(送付状作成)
    ''' </summary>
    Private Sub GetReportDataInDiskCheck()
        ' Layout of g_reportData: type, period text, one five-string array per block, member
        ' total, today's date, medium type; the receiving form depends on this order.
        g_reportData = New Collection

        '処理種別の追加
        g_reportData.Add(m_idoType)

        Dim todokedeStr As String
        Dim pos As Short
        Dim dr As System.Globalization.JapaneseCalendar

        ' Only the first stored period is used for these types, since any second value was
        ' reported as an error during the check.
        If m_idoType = GetNameByCode("IDOCODE", "21010") Then
            g_reportData.Add(ToJNentukihi(CStr(m_taisyouYear.Item(1))) & "取得")
        ElseIf m_idoType = GetNameByCode("IDOCODE", "21110") Then
            g_reportData.Add(ToJNentuki(CStr(m_taisyouYear.Item(1))) & "改定")
        ElseIf m_idoType = GetNameByCode("IDOCODE", "21120") Then
            ' The last character of the stored year text is dropped. Example: "ABC" becomes "AB".
            g_reportData.Add(Mid(CStr(m_taisyouYear.Item(1)), 1, Len(m_taisyouYear.Item(1)) - 1))
        ElseIf m_idoType = GetNameByCode("IDOCODE", "21140") Then
            todokedeStr = ""
            For pos = 1 To m_taisyouYear.Count()
                If todokedeStr = "" Then
                    todokedeStr = ToJNentuki(CStr(m_taisyouYear.Item(pos))) & ","
                Else
                    todokedeStr = todokedeStr & ToJNentuki(CStr(m_taisyouYear.Item(pos))) & ","
                End If
            Next
            ' Drops the trailing comma. Example: periods P and Q give "p,q," and then "p,q" before
            ' 支給 is added.
            todokedeStr = Mid(todokedeStr, 1, Len(todokedeStr) - 1)
            g_reportData.Add(todokedeStr & "支給")
        End If

        ' レコード情報のコピー
        For pos = 1 To m_recordInfo.Count
            ' Each entry added here is a String array, so g_reportData mixes strings and arrays.
            g_reportData.Add(m_recordInfo.Item(pos))
        Next

        ' 届出件数計
        g_reportData.Add(CStr(m_totalTodokede))

        ' Today's date is written from JapaneseCalendar's era plus ToJYY, ToJMM and ToJDD.
        dr = New System.Globalization.JapaneseCalendar

        ' 作成年月日
        g_reportData.Add(ToJDate(dr.GetEra(Today), ToJYY(Today), ToJMM(Today), ToJDD(Today)))

        ' ディスク媒体
        g_reportData.Add(m_diskType)

    End Sub

    ''' <summary>
    ''' ラベルレポート用データ作成(送付状作成)
    ''' </summary>
    Private Sub CreateLabelInDiskCheck()

        Dim schOneDatas() As String
        Dim readerSchInfo As clsSchoolRecord

        Dim schList As clsSchoolArrayList

        ' Seven label slots: school name, school number, school count, three content lines, member
        ' total.
        ReDim g_labelImageData(6)

        '代表校名、代表校の校番、学校数（ラベル用）、届出内容(３)、総届出数
        ' 代表校名

        Dim DaihyouSchNo As String
        Dim SchoolName As String = ""

        ' The name stays empty when no representative school is set or the school list has no
        ' match.
        DaihyouSchNo = g_schoolList.GetSchoolReader()
        '代表校が設定されている場合
        If DaihyouSchNo <> "" Then
            ' 代表校の学校情報の取得
            schList = g_schoolList.FindBySchoolNo(DaihyouSchNo)
            If Not schList.IsEmpty Then
                readerSchInfo = schList.Item(1)
                '漢字名称
                SchoolName = readerSchInfo.schoolNameKanji
            End If
        End If

        g_labelImageData(0) = SchoolName

        ' 代表校の校番
        g_labelImageData(1) = m_readerSchoolNo

        '学校数（ラベル用）
        g_labelImageData(2) = CStr(m_schoolNoCount)

        ' 届出内容
        schOneDatas = CType(CreateTodokedeNaiyou.Clone, String())
        ' The three lines from CreateTodokedeNaiyou go into slots 3 to 5 unchanged, empty ones
        ' included.
        g_labelImageData(3) = schOneDatas(0)
        g_labelImageData(4) = schOneDatas(1)
        g_labelImageData(5) = schOneDatas(2)

        ' 総届出数(計)
        g_labelImageData(6) = CStr(m_totalTodokede)


    End Sub

    ''' <summary>
    ''' 代表校レコードが適切であるか
    ''' </summary>
    Private Sub CheckDaihyouRecord(ByRef record As Object, ByRef errorData As clsValidateException, _
                                   ByVal line As Short)

        errorData.recordKubun = GetNameByCode("IDOCODE", "10000")

        '代表校レコードは1行目にあるべき
        If line <> 1 Then
            errorData.SetErrorMsg("VC_DAIHYOURECORD_LINE", "", "", "", "", "")
            Exit Sub
        End If

        '項目数のチェック
        If (UBound(record) < UBound(g_daihyouRecordScreen)) Then
            '項目数が不正です。
            errorData.SetErrorMsg("VC_INVALID_ITEM_NUM", "", "", "", "", "")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' 先頭管理レコードが適切であるか
    ''' </summary>
    Private Sub CheckTopRecord(ByRef record As Object, ByRef errorData As clsValidateException, _
                               ByVal line As Short, ByRef allData As Collection, ByVal idoType As String)
        Dim topRecord As Object
        Dim screen() As itemObjectType = Nothing

        errorData.recordKubun = GetNameByCode("IDOCODE", "20000")

        '先頭管理レコードは1行目になり得ない
        If line = 1 Then
            errorData.SetErrorMsg("VC_INVALID_FIRST_RECORD", "先頭管理レコード", "", "", "", "")
            Exit Sub
        End If

        ' The record before a top record decides whether the block starts in a valid place.
        topRecord = allData.Item(line - 1)

        If idoType = GetNameByCode("IDOCODE", "21010") Then
            screen = CType(g_topSyutokuRecordScreen.Clone, itemObjectType())
        ElseIf idoType = GetNameByCode("IDOCODE", "21110") Then
            screen = CType(g_topHousyuRecordScreen.Clone, itemObjectType())
        ElseIf idoType = GetNameByCode("IDOCODE", "21120") Then
            screen = CType(g_topKisoRecordScreen.Clone, itemObjectType())
        ElseIf idoType = GetNameByCode("IDOCODE", "21140") Then
            screen = CType(g_topSyoyoRecordScreen.Clone, itemObjectType())

        End If

        '直前のレコードは代表校レコードか最終管理レコードであるべき
        If Not topRecord(0) = "10000" _
            And Not topRecord(0) = "99999" Then

            ' A block may only follow the 10000 record or the end of a previous block.
            errorData.SetErrorMsg("VC_RECORD_LINE", "先頭管理レコード", "代表校レコード", "最終管理レコード", "", "")
            Exit Sub
        End If

        '項目数のチェック
        If (UBound(record) < UBound(screen)) Then
            '項目数が不正です。
            errorData.SetErrorMsg("VC_INVALID_ITEM_NUM", "", "", "", "", "")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' レポート/ラベル出力のための対象年月を獲得
    ''' </summary>
    Private Function GetTaisyouYearForReport(ByVal idoType As String, _
                                             ByRef record As Object, _
                                             ByRef errorData As clsValidateException)
        Dim pos As Short

        Dim getDate As String   ' 取得年月日・改訂年月・支給年月
        Dim IsExit As Boolean   '存在フラグ

        ' The returned value is always field 5 of the top record, errors or not.
        getDate = record(5)

        If idoType = GetNameByCode("IDOCODE", "21010") Then
            ' 届出区分＝「21010」のとき

            If m_taisyouYear.Count = 0 Then
                ' Only the first value is stored for this type, so each later block is compared
                ' with that single value.
                m_taisyouYear.Add(record(5))
            Else
                For pos = 1 To m_taisyouYear.Count
                    ' Example: the first block has "P" and a second block has "Q", so the second
                    ' block gets VC_INVALID.
                    If Not m_taisyouYear.Item(pos) = record(5) Then

                        ' 複数の値を取ってはいけません。
                        errorData.SetErrorMsg("VC_INVALID", "対象年月日", "", "", "", "")
                    End If
                Next
            End If

        ElseIf idoType = GetNameByCode("IDOCODE", "21110") Then
            ' 届出区分＝「21110」のとき

            If m_taisyouYear.Count = 0 Then
                m_taisyouYear.Add(record(5))
            Else
                For pos = 1 To m_taisyouYear.Count
                    If Not m_taisyouYear.Item(pos) = record(5) Then
                        ' 複数の値を取ってはいけません。
                        errorData.SetErrorMsg("VC_INVALID", "対象年月", "", "", "", "")
                    End If
                Next
            End If

        ElseIf idoType = GetNameByCode("IDOCODE", "21120") Then
            ' 届出区分＝「21120」のとき

            If m_taisyouYear.Count = 0 Then
                ' Stored and compared after ToNendoKanji, so different dates that convert to the
                ' same text pass.
                m_taisyouYear.Add(ToNendoKanji(record(5)))
            Else
                For pos = 1 To m_taisyouYear.Count
                    If Not ToNendoKanji(record(5)) = m_taisyouYear.Item(pos) Then
                        ' 複数の値を取ってはいけません。
                        errorData.SetErrorMsg("VC_INVALID", "対象年度", "", "", "", "")
                    End If
                Next
            End If

        ElseIf idoType = GetNameByCode("IDOCODE", "21140") Then
            ' 届出区分＝「21140」のとき

            ' 対象年月の格納
            If m_taisyouYear.Count = 0 Then
                ' The bonus type allows several periods and keeps each distinct value once.
                m_taisyouYear.Add(record(5))
            Else
                '存在フラグの初期化
                IsExit = False

                For pos = 1 To m_taisyouYear.Count
                    If m_taisyouYear.Item(pos) = record(5) Then
                        IsExit = True   '既に存在している場合
                    End If
                Next

                If IsExit = False Then
                    m_taisyouYear.Add(record(5))   ' 存在していなかったら
                End If
            End If

            ' Sorted after each block, so m_taisyouYear is always in TaisyouGymSort's descending
            ' order.
            Call TaisyouGymSort(m_taisyouYear)

        End If

        Return getDate

    End Function

    ''' <summary>
    ''' ラベルレポート用学校数の取得
    ''' </summary>
    Private Function GetSchoolCountForLabel(ByRef record As Object, ByRef data As Collection) As Integer

        Dim pos As Short
        Dim IsExit As Boolean

        ' 前の学校と違うとき
        If Not IsSameSchoolNo(record(1)) Then
            ' Skips the school when IsSameSchoolNo reports it; otherwise adds it unless it is
            ' already listed. Example: "A","B","A" as new schools give a count of 2.
            If data.Count = 0 Then
                data.Add(record(1))
            Else

                IsExit = False
                For pos = 1 To data.Count()
                    If record(1) = data.Item(pos) Then
                        IsExit = True
                    End If
                Next

                If IsExit = False Then
                    data.Add(record(1))
                End If

            End If
        End If

        Return data.Count

    End Function


    ''' <summary>
    ''' 資格取得報告レコードが適切であるか
    ''' </summary>
    ''' <param name="allData">全レコード</param>
    ''' <param name="fileName">ファイル名</param>
    Private Sub CheckSyutokuRecord(ByRef record As Object, ByRef errorData As clsValidateException, _
                                   ByVal line As Short, ByRef allData As Collection, _
                                   ByVal fileName As String)

        errorData.recordKubun = "資格取得報告レコード"
        Dim topRecord As Object

        ' This record kind is accepted only in SYUTOKU.CSV; in any other file it gets
        ' VC_INVALID_IDOCODE.
        If fileName = "SYUTOKU.CSV" Then
            '資格取得報告レコードは1行目になり得ない
            If line = 1 Then
                errorData.SetErrorMsg("VC_INVALID_FIRST_RECORD", "資格取得報告レコード", "", "", "", "")
                Exit Sub
            Else
                topRecord = allData.Item(line - 1)
            End If

            ' An acquisition record may follow the top record or another acquisition record of any
            ' of the three codes.
            If Not topRecord(0) = "20000" _
                And Not topRecord(0) = "21010" _
                And Not topRecord(0) = "21020" _
                And Not topRecord(0) = "21030" Then
                '先頭管理レコード,資格取得報告レコード の順であるべき
                errorData.SetErrorMsg _
                    ("VC_RECORD_LINE", "資格取得報告レコード", "先頭管理レコード", "資格取得報告レコード", "", "")
                Exit Sub
            End If

            '項目数のチェック
            If (UBound(record) < UBound(g_syutokuRecordScreen)) Then
                '項目数が不正です。
                errorData.SetErrorMsg("VC_INVALID_ITEM_NUM", "", "", "", "", "")
                ' Item count must reach the template's; extra items are allowed.
                Exit Sub
            End If

        Else
            errorData.SetErrorMsg("VC_INVALID_IDOCODE", "", "", "", "", "")
        End If

    End Sub

    ''' <summary>
    ''' 標準報酬月額改定届レコードが適切であるか
    ''' </summary>
    ''' <param name="allData">全レコード</param>
    ''' <param name="fileName">ファイル名</param>
    Private Sub CheckHousyuRecord(ByRef record As Object, ByRef errorData As clsValidateException, _
                                  ByVal line As Short, ByRef allData As Collection, _
                                  ByVal fileName As String)

        errorData.recordKubun = "標準報酬月額改定届レコード"

        Dim topRecord As Object

        ' Accepted only in HOUSYU.CSV and only after a top record or another revision record.
        If fileName = "HOUSYU.CSV" Then
            '標準報酬月額改定届レコードは1行目になり得ない
            If line = 1 Then
                errorData.SetErrorMsg("VC_INVALID_FIRST_RECORD", "標準報酬月額改定届レコード", "", "", "", "")
                Exit Sub
            Else
                topRecord = allData.Item(line - 1)
            End If

            '直前のレコードのチェック
            If topRecord(0) = "20000" _
                Or topRecord(0) = "21110" Then
                'OK
            Else
                '先頭管理レコード,標準報酬月額改定届レコード の順であるべき
                errorData.SetErrorMsg _
                    ("VC_RECORD_LINE", "標準報酬月額改定届レコード", "先頭管理レコード", "標準報酬月額改定届レコード", "", "")
                Exit Sub
            End If

            '項目数のチェック
            If (UBound(record) < UBound(g_housyuRecordScreen)) Then
                '項目数が不正です。
                errorData.SetErrorMsg("VC_INVALID_ITEM_NUM", "", "", "", "", "")
                Exit Sub
            End If

        Else
            errorData.SetErrorMsg("VC_INVALID_IDOCODE", "", "", "", "", "")
        End If

    End Sub

    '基礎届レコードの適切なレコードのチェック（送付状報告）
    Private Sub CheckKisoRecord(ByRef record As Object, ByRef errorData As clsValidateException, _
                                      ByVal line As Short, ByRef allData As Collection, _
                                      ByVal fileName As String)
        Dim topRecord As Object

        errorData.recordKubun = "基礎届レコード"

        ' Accepted only in KISO.CSV. The item check allows one item fewer than g_kisoRecordScreen;
        ' CheckKisoRecordItem then copies that last item only if the record has it.
        If fileName = "KISO.CSV" Then
            '基礎届レコードは1行目になり得ない
            If line = 1 Then
                errorData.SetErrorMsg("VC_INVALID_FIRST_RECORD", "基礎届レコード", "", "", "", "")
                Exit Sub
            Else
                topRecord = allData.Item(line - 1)
            End If

            '直前のレコードのチェック
            If topRecord(0) = "20000" _
                Or topRecord(0) = "21120" Then
                'OK
            Else
                '先頭管理レコード,基礎届レコード の順であるべき
                errorData.SetErrorMsg("VC_RECORD_LINE", "基礎届レコード", "先頭管理レコード", "基礎届レコード", "", "")
                Exit Sub
            End If

            '項目数のチェック
            If (UBound(record) < UBound(g_kisoRecordScreen) - 1) Then
                '項目数が不正です。
                errorData.SetErrorMsg("VC_INVALID_ITEM_NUM", "", "", "", "", "")
                Exit Sub
            End If

        Else
            errorData.SetErrorMsg("VC_INVALID_IDOCODE", "", "", "", "", "")
        End If

    End Sub

    '賞与等支給報告レコードの適切なレコードのチェック（送付状報告）
    Private Sub CheckSyoyoRecord(ByRef record As Object, ByRef errorData As clsValidateException, _
                                      ByVal line As Short, ByRef allData As Collection, _
                                      ByVal fileName As String)
        Dim topRecord As Object

        errorData.recordKubun = "賞与等支給報告レコード"

        ' Accepted only in SYOYO.CSV and only after a top record or another bonus record.
        If fileName = "SYOYO.CSV" Then
            '賞与等支給報告レコードは1行目になり得ない
            If line = 1 Then
                errorData.SetErrorMsg("VC_INVALID_FIRST_RECORD", "賞与等支給報告レコード", "", "", "", "")
                Exit Sub
            Else
                topRecord = allData.Item(line - 1)
            End If

            '直前のレコードのチェック
            If topRecord(0) = "20000" _
                Or topRecord(0) = "21140" Then
                'OK
            Else

                errorData.SetErrorMsg _
                    ("VC_RECORD_LINE", "賞与等支給報告レコード", "先頭管理レコード", "賞与等支給報告レコード", "", "")
                Exit Sub
            End If

            '項目数のチェック
            If (UBound(record) < UBound(g_syoyoRecordScreen)) Then
                '項目数が不正です。
                errorData.SetErrorMsg("VC_INVALID_ITEM_NUM", "", "", "", "", "")
                Exit Sub
            End If

        Else
            errorData.SetErrorMsg("VC_INVALID_IDOCODE", "", "", "", "", "")
        End If

    End Sub

    ''' <summary>
    ''' 最終管理レコードが適切であるか
    ''' </summary>
    Private Sub CheckLastRecord(ByRef record As Object, ByRef errorData As clsValidateException, ByVal line As Short, ByRef allData As Collection)
        Dim topRecord As Object

        errorData.recordKubun = GetNameByCode("IDOCODE", "99999")

        '最終管理レコードは1行目になり得ない
        If line = 1 Then
            errorData.SetErrorMsg("VC_INVALID_FIRST_RECORD", "最終管理レコード", "", "", "", "")
            Exit Sub
        End If

        ' A last record must follow a member record, so a block with no member records fails here.
        topRecord = allData.Item(line - 1)

        '直前のレコードは届出レコードであるべき
        If Not topRecord(0) = "21010" _
            And Not topRecord(0) = "21020" _
            And Not topRecord(0) = "21030" _
            And Not topRecord(0) = "21110" _
            And Not topRecord(0) = "21120" _
            And Not topRecord(0) = "21140" Then

            errorData.SetErrorMsg _
                ("VC_RECORD_LINE2", "最終管理レコード", "資格取得報告レコード", "標準報酬月額改定届レコード", _
                  "標準報酬基礎届レコード", "賞与等支給報告レコード")
            Exit Sub
        End If

        '項目数のチェック
        If (UBound(record) < UBound(g_lastRecordScreen)) Then
            '項目数が不正です。
            errorData.SetErrorMsg("VC_INVALID_ITEM_NUM", "", "", "", "", "")
            Exit Sub
        End If

    End Sub

    'レポートのための届出内容を作成する。
    Private Function CreateTodokedeNaiyou() As String()

        ' Three lines for the label; lines not needed stay "".
        Dim strLine(2) As String

        If m_idoType = GetNameByCode("IDOCODE", "21010") Then
            '「○月取得分
            '　資格取得報告データ」
            strLine(0) = "「" & ToJNentukihi(CStr(m_taisyouYear.Item(1))) & "取得分"
            strLine(1) = "　資格取得報告データ」"
            strLine(2) = ""

        ElseIf m_idoType = GetNameByCode("IDOCODE", "21110") Then
            '「○月改定分
            '　標準報酬月額改定届データ」
            strLine(0) = "「" & ToJNentuki(CStr(m_taisyouYear.Item(1))) & "改定分"
            strLine(1) = "　標準報酬月額改定届データ」"
            strLine(2) = ""
        ElseIf m_idoType = GetNameByCode("IDOCODE", "21120") Then
            '「○年度基礎届データ」
            strLine(0) = "「" & Mid(CStr(m_taisyouYear.Item(1)), 1, Len(m_taisyouYear.Item(1)) - 1) & "基礎届" & "データ」"
            strLine(1) = ""
            strLine(2) = ""

        ElseIf m_idoType = GetNameByCode("IDOCODE", "21140") Then


            ' Line layout depends on how many distinct bonus periods there are. Example: with
            ' four, lines show the first three (in sorted order) and add ほか; the fourth is not
            ' shown.
            If m_taisyouYear.Count = 1 Then
                '「○月支給分
                '　賞与等支給報告データ」
                strLine(0) = "「" & ToJNentuki(CStr(m_taisyouYear.Item(1))) & "支給分"
                strLine(1) = "　賞与等支給報告データ」"
                strLine(2) = ""
            ElseIf m_taisyouYear.Count = 2 Then
                '「○月、○月
                '　支給分
                '　賞与等支給報告データ」
                strLine(0) = "「" & ToJNentuki(CStr(m_taisyouYear.Item(1))) & "、" & ToJNentuki(CStr(m_taisyouYear.Item(2)))
                strLine(1) = "　支給分"
                strLine(2) = "　賞与等支給報告データ」"
            ElseIf m_taisyouYear.Count = 3 Then
                '「○月、○月
                '　○月支給分
                '　賞与等支給報告データ」
                strLine(0) = "「" & ToJNentuki(CStr(m_taisyouYear.Item(1))) & "、" & ToJNentuki(CStr(m_taisyouYear.Item(2)))
                strLine(1) = "　" & ToJNentuki(CStr(m_taisyouYear.Item(3))) & "支給分"
                strLine(2) = "　賞与等支給報告データ」"
            ElseIf m_taisyouYear.Count > 3 Then
                '「○月、○月
                '　○月ほか支給分
                '　賞与等支給報告データ」
                strLine(0) = "「" & ToJNentuki(CStr(m_taisyouYear.Item(1))) & "、" & ToJNentuki(CStr(m_taisyouYear.Item(2)))
                strLine(1) = "　" & ToJNentuki(CStr(m_taisyouYear.Item(3))) & "ほか支給分"
                strLine(2) = "　賞与等支給報告データ」"
            End If
        End If

        ' A clone of the local array is returned to the caller.
        Return CType(strLine.Clone, String())

    End Function

    Private Function CheckCreateGymd(ByVal createGymd As String, ByRef errorData As clsValidateException)

        ' g_createGymd is cleared by cmdCheck_Click before each check, so the first 21120 top
        ' record sets it and every later one must convert to the same text or gets
        ' VC_UNSAME_NENDO.
        If (IsNullStr(g_createGymd)) Then
            g_createGymd = ToNendoKanji(createGymd)
        Else
            If Not g_createGymd = ToNendoKanji(createGymd) Then
                errorData.SetErrorMsg("VC_UNSAME_NENDO", "データ作成年月日", "データ作成年月日", "", "", "")
            End If
        End If

    End Function

    ''' <summary>
    ''' レコード情報を第5項目をキーに降順にソートする
    '''
    ''' 処理：指定された配列（コレクション）を指定された項目をキーに
    ''' 　　　ソートするバブルソート方式
    ''' </summary>
    Private Sub DiskDataSort(ByRef list As Collection)
        ' Bubble sort over an index map: period (item 4) descending by string comparison, ties put
        ' flag "1" first, then school number (item 0) ascending. Example: periods "2","3","3" with
        ' flags "","","1" end as the flagged "3", the other "3", then "2".
        Dim posCurr As Integer
        Dim posStart As Integer
        Dim posFrom As Integer
        Dim posPrev As Integer

        Dim listCount As Integer

        Dim compCurr As String()
        Dim compPrev As String()

        Dim mapList() As Integer

        Dim idx As Integer

        Dim currFlg As Boolean
        Dim prevFlg As Boolean

        '通常ソート開始インデックス
        posStart = 1


        'ソート条件数の取得
        listCount = list.Count

        ' An empty list is left unchanged.
        If (listCount < 1) Then
            GoTo EX_EXIT
        End If

        'マップの生成
        ReDim mapList(listCount)

        ' Index 0 of the map is unused, so map positions match the 1-based Collection.
        For idx = 1 To UBound(mapList)
            mapList(idx) = idx
        Next

        'ソート
        For posCurr = listCount To posStart Step -1
            ' Each outer pass moves the block that should come last to the end of the unsorted
            ' range; swaps change only the map, never the list.
            For posFrom = posStart + 1 To posCurr
                posPrev = posFrom - 1

                compCurr = CType(list(mapList(posFrom)), String())
                compPrev = CType(list(mapList(posPrev)), String())

                ' 現在の項目が前回と同じ代表校の場合
                currFlg = IIf("1" = compCurr(3), True, False)
                ' 前の項目が前回と同じ代表校の場合
                prevFlg = IIf("1" = compPrev(3), True, False)

                ' 第5項目を相対比較
                If compPrev(4) < compCurr(4) Then
                    '順序が逆の場合
                    Call Swap(mapList, posFrom, posPrev)
                ElseIf compPrev(4) = compCurr(4) Then
                    ' 第5項目が同じ場合、第4項目 = "1"の項目を先に位置づけ
                    ' それも同じ場合、第1項目の校番を比較

                    If prevFlg = True And currFlg = False Then
                        'なにもしない
                    ElseIf prevFlg = False And currFlg = True Then
                        '順序が逆の場合
                        Call Swap(mapList, posFrom, posPrev)
                    ElseIf (prevFlg = False And currFlg = False) _
                                Or (prevFlg = True And currFlg = True) Then
                        ' 第4項目が同じ場合、第1項目の校番を比較
                        If compPrev(0) > compCurr(0) Then
                            '順序が逆の場合
                            Call Swap(mapList, posFrom, posPrev)
                        End If
                    End If
                End If


            Next
        Next

        ' The list is rebuilt once from the final map.
        Call OrderByMapping(mapList, list)

EX_EXIT:
        compCurr = Nothing
        compPrev = Nothing

    End Sub


    ''' <summary>
    ''' 渡されたマップを元に添え字の入れ替えを行う。
    ''' </summary>
    Private Sub Swap(ByRef mapping() As Integer, _
                     ByVal indexCurr As Integer, _
                     ByVal indexPrev As Integer)

        Dim temp As Integer

        ' Exchanges two map entries; list items are not moved.
        temp = mapping(indexCurr)

        mapping(indexCurr) = mapping(indexPrev)

        mapping(indexPrev) = temp

    End Sub

    Private Sub OrderByMapping(ByRef mapping() As Integer, ByRef list As Collection)

        Dim idx As Integer

        Dim listNew As New Collection

        ' Walks map entries 1 to the end; since list is ByRef, the caller's variable (m_recordInfo
        ' through DiskDataSort) receives the new collection.
        For idx = 1 To UBound(mapping)
            listNew.Add(list(mapping(idx)))
        Next

        'ソートされていないリストの削除
        list = Nothing

        'ソートされたリストをリストへコピー
        list = listNew

        'ソートデータの削除
        listNew = Nothing

    End Sub

    ''' <summary>
    ''' ディスクデータのフォーマットが適切であるか。
    ''' </summary>
    Private Sub CheckDiskRecordFormat(ByRef recArrayList As Collection, _
                                      ByVal idoType As String, _
                                      ByVal fileName As String)
        Dim record As Object
        Dim pos As Short
        Dim errorData As clsValidateException
        Dim recordCount As Integer
        Dim topCount As Integer
        Dim flagErrorData As Boolean
        Dim todokedeType As String = Nothing

        '件数のカウント
        recordCount = recArrayList.Count()
        ' Three stages: empty file, blank lines, then order and item counts; each later stage runs
        ' only if no earlier stage found an error.
        topCount = 0
        flagErrorData = False

        ' レコードが無い場合
        If recordCount = 0 Then
            ' An empty file gives one error with no row number.
            errorData = New clsValidateException
            errorData.todokede = idoType

            ' ファイル不正のエラーメッセージを出力する。
            errorData.SetErrorMsg("VC_EMPTY_FILE", "", "", "", "", "")
            g_diskCheckErrorData.Add(errorData)
            flagErrorData = True
        End If

        ' 空行のチェック
        If flagErrorData = False Then
            For pos = 1 To recArrayList.Count()
                errorData = New clsValidateException
                errorData.todokede = idoType
                errorData.recordRowNo = CStr(pos)

                record = recArrayList.Item(pos)

                ' レコードの要素数が2より少なくて一番目の要素　= "" の場合
                If GetArraySize(record, 1) < 2 And IsNullStr(record(0)) Then
                    ' A line with fewer than two items and an empty first item counts as a blank
                    ' line.
                    errorData.recordKubun = ""
                    errorData.SetErrorMsg _
                              ("VC_INVALID_CR", "", "", "", "", "")

                    g_diskCheckErrorData.Add(errorData)
                    flagErrorData = True
                End If
            Next
        End If


        ' Readable type name used in the end-of-file messages below.
        If idoType = GetNameByCode("IDOCODE", "21010") Then
            '資格取得報告レコード
            todokedeType = "資格取得報告レコード"
        ElseIf idoType = GetNameByCode("IDOCODE", "21110") Then
            '標準報酬月額改定届レコード
            todokedeType = "標準報酬月額改定届レコード"
        ElseIf idoType = GetNameByCode("IDOCODE", "21120") Then
            '標準報酬基礎届レコード
            todokedeType = "基礎届レコード"
        ElseIf idoType = GetNameByCode("IDOCODE", "21140") Then
            '賞与等支給報告レコード
            todokedeType = "賞与等支給報告レコード"
        End If

        ' レコードの並びと項目数のチェック
        If flagErrorData = False Then

            ' Order pass: each record is checked against its position and the previous record.
            For pos = 1 To recArrayList.Count()
                errorData = New clsValidateException
                errorData.todokede = idoType
                errorData.recordRowNo = CStr(pos)

                record = recArrayList.Item(pos)

                Select Case record(0)

                    Case "10000"
                        ' 代表校レコードを最初行に
                        '項目数の少ないレコードを検出する。
                        Call CheckDaihyouRecord(record, errorData, pos)

                        ' A file must not end on a representative-school record.
                        If recordCount = pos Then
                            errorData.SetErrorMsg("VC_CASE_DISK_LASTRECORD_DAIHYOU", todokedeType, "", "", "", "")
                        End If

                    Case "20000"
                        '各届出用のレコードを2～n行

                        '項目数の少ないレコードを検出する。
                        Call CheckTopRecord(record, errorData, pos, recArrayList, idoType)

                        ' A file must not end on a top record.
                        If recordCount = pos Then
                            errorData.SetErrorMsg("VC_CASE_DISK_LASTRECORD_TOP", todokedeType, "", "", "", "")
                        End If

                    Case "21010", "21020", "21030"
                        ' 資格取得
                        '項目数の少ないレコードを検出する。
                        Call CheckSyutokuRecord(record, errorData, pos, recArrayList, fileName)

                        ' A file must not end on a member record; it must end with a 99999 record.
                        If recordCount = pos Then
                            errorData.SetErrorMsg("VC_CASE_DISK_LASTRECORD_TODOKEDE", "", "", "", "", "")
                        End If

                        topCount = topCount + 1
                    Case "21110"
                        '項目数の少ないレコードを検出する。
                        Call CheckHousyuRecord(record, errorData, pos, recArrayList, fileName)

                        If recordCount = pos Then
                            errorData.SetErrorMsg("VC_CASE_DISK_LASTRECORD_TODOKEDE", "", "", "", "", "")
                        End If


                        topCount = topCount + 1
                    Case "21120"
                        ' 基礎届

                        '項目数の少ないレコードを検出する。
                        Call CheckKisoRecord(record, errorData, pos, recArrayList, fileName)

                        If recordCount = pos Then
                            errorData.SetErrorMsg("VC_CASE_DISK_LASTRECORD_TODOKEDE", "", "", "", "", "")
                        End If


                        topCount = topCount + 1
                    Case "21140"
                        ' 賞与等支給報告届
                        '項目数の少ないレコードを検出する。

                        Call CheckSyoyoRecord(record, errorData, pos, recArrayList, fileName)


                        If recordCount = pos Then
                            errorData.SetErrorMsg("VC_CASE_DISK_LASTRECORD_TODOKEDE", "", "", "", "", "")
                        End If

                        topCount = topCount + 1

                    Case "99999"
                        '最終管理レコードを最終行に
                        Call CheckLastRecord(record, errorData, pos, recArrayList)
                    ' Unknown codes are reported here, which keeps them out of the field pass.
                    Case Else
                        errorData.recordKubun = ""
                        errorData.SetErrorMsg("VC_INVALID_IDOCODE", "", "", "", "", "")

                End Select
                ' Only records with errors are kept.
                If errorData.IsError_Renamed() Then
                    g_diskCheckErrorData.Add(errorData)
                End If

            Next
        End If

        errorData = Nothing

    End Sub

    ''' <summary>
    ''' 代表校レコードの項目チェック
    ''' </summary>
    Private Sub CheckDaihyouRecordItem(ByRef record As Object, ByRef errorData As clsValidateException, _
                                       ByVal line As Short)
        Dim idx As Short

        errorData.recordKubun = GetNameByCode("IDOCODE", "10000")

        ' A fresh template clone for every 10000 record; its values are copied item by item.
        m_recScreen = CType(g_daihyouRecordScreen.Clone, itemObjectType())

        For idx = 0 To UBound(m_recScreen)
            m_recScreen(idx).value = CStr(record(idx)) '値をセット
        Next

        ' The school number below is stored even if the fields failed.
        Call ValidateDaihyoukouRecord(m_recScreen, errorData, record)

        ' 代表校の校番を獲得
        m_readerSchoolNo = record(1)

    End Sub

    ''' <summary>
    ''' 先頭管理レコードが適切であるか（項目チェック）
    ''' </summary>
    Private Function CheckTopRecordItem(ByRef record As Object, _
                                        ByRef errorData As clsValidateException, _
                                        ByVal idoType As String, _
                                        ByVal diskType As String, _
                                        ByRef keyList As clsArray) As Boolean
        ' The template depends on the notification type.
        Dim screen As itemObjectType() = Nothing
        Dim idx As Short
        Dim keyStr As String

        CheckTopRecordItem = False

        errorData.recordKubun = GetNameByCode("IDOCODE", "20000")

        If idoType = GetNameByCode("IDOCODE", "21010") Then
            screen = CType(g_topSyutokuRecordScreen.Clone, itemObjectType())
        ElseIf idoType = GetNameByCode("IDOCODE", "21110") Then
            screen = CType(g_topHousyuRecordScreen.Clone, itemObjectType())
        ElseIf idoType = GetNameByCode("IDOCODE", "21120") Then
            screen = CType(g_topKisoRecordScreen.Clone, itemObjectType())
        ElseIf idoType = GetNameByCode("IDOCODE", "21140") Then
            screen = CType(g_topSyoyoRecordScreen.Clone, itemObjectType())
        End If

        '代表校No、取得年月
        m_recScreen = CType(screen.Clone, itemObjectType())
        ' The format pass has made sure the record has at least as many items as the template.
        For idx = 0 To UBound(m_recScreen)
            m_recScreen(idx).value = CStr(record(idx)) '値をセット
        Next

        ' Period and key checks below run only if these field checks leave no error.
        Call ValidateTopRecord(m_recScreen, errorData, diskType, idoType)

        ' 項目チェック、対象年月

        If Not errorData.IsError_Renamed() Then

            Select Case idoType

                Case GetNameByCode("IDOCODE", "21140")


                    ' Field 5 is split by position before the range check. Example: a
                    ' seven-character value "ABCDEFG" gives "A", "BC" and "DE", and for 21010 also
                    ' "FG".
                    If Not IsLimitTodokedeNentuki _
                        (Mid(record(5).ToString, 1, 1), Mid(record(5).ToString, 2, 2), Mid(record(5).ToString, 4, 2)) Then
                        Call CallUserMsg("VC_INVALID_PERIOD", "対象年月", "対象年月", "")
                        CheckTopRecordItem = True
                        GoTo EX_EXIT
                    End If

                ' The basic type's field 5 is compared across blocks by CheckCreateGymd instead of
                ' being range-checked.
                Case GetNameByCode("IDOCODE", "21120")
                    ' 作成年月日のチェック
                    Call CheckCreateGymd(CType(record(5), String), errorData)

                Case GetNameByCode("IDOCODE", "21110")
                    '対象年月のチェック
                    If Not IsLimitTodokedeHousyu _
                            (Mid(record(5).ToString, 1, 1), Mid(record(5).ToString, 2, 2), Mid(record(5).ToString, 4, 2), _
                             2) Then
                        Call CallUserMsg("VC_INVALID_PERIOD", "対象年月", "対象年月", "")
                        CheckTopRecordItem = True
                        GoTo EX_EXIT
                    End If
                Case GetNameByCode("IDOCODE", "21010")
                    '対象年月日のチェック
                    If Not IsLimitTodokedeSyutoku _
                        (Mid(record(5).ToString, 1, 1), Mid(record(5).ToString, 2, 2), Mid(record(5).ToString, 4, 2), _
                         Mid(record(5).ToString, 6, 2), 2) Then
                        Call CallUserMsg("VC_INVALID_PERIOD", "対象年月日", "対象年月日", "")
                        CheckTopRecordItem = True
                        GoTo EX_EXIT
                    End If
            End Select

        End If

        'キーの同一チェック
        If Not errorData.IsError_Renamed() Then

            ' Block key is school number plus period (fields 1 and 5) for three types and school
            ' number alone for 21120. Example: two blocks with "S1" and "P" repeat the key, so the
            ' second gets VC_ALREADY_KEY_EXIST.
            If idoType = GetNameByCode("IDOCODE", "21010") Then
                keyStr = m_recScreen(1).value + m_recScreen(5).value

                If keyList.IsExist(keyStr) Then
                    errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                              "学校記号番号、取得年月", "", "", "", "")
                Else
                    keyList.Add(keyStr)
                End If

            ElseIf idoType = GetNameByCode("IDOCODE", "21110") Then
                keyStr = m_recScreen(1).value + m_recScreen(5).value

                If keyList.IsExist(keyStr) Then
                    errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                              "学校記号番号、改訂年月", "", "", "", "")
                Else
                    keyList.Add(keyStr)
                End If

            ElseIf idoType = GetNameByCode("IDOCODE", "21120") Then
                ' One 21120 block per school number in the file.
                keyStr = m_recScreen(1).value

                If keyList.IsExist(keyStr) Then
                    errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                              "学校記号番号", "", "", "", "")
                Else
                    keyList.Add(keyStr)
                End If
            ElseIf idoType = GetNameByCode("IDOCODE", "21140") Then
                keyStr = m_recScreen(1).value + m_recScreen(5).value

                If keyList.IsExist(keyStr) Then
                    errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                              "学校記号番号、支給年月", "", "", "", "")
                Else
                    keyList.Add(keyStr)
                End If

            End If
        End If

EX_EXIT:
        screen = Nothing

    End Function

    ''' <summary>
    ''' 資格取得報告レコードが適切であるか(項目チェック)
    ''' </summary>
    Private Function CheckSyutokuRecordItem(ByRef record As Object, _
                                            ByRef errorData As clsValidateException, _
                                            ByVal schoolNo As String, ByVal TaisyouYMD As String, _
                                            ByVal lineCount As Integer, _
                                            ByRef keyList As clsArray, ByRef keyTable As Hashtable, ByVal hashKey As Integer) As Integer
        'エラーレコード情報のセット
        errorData.recordKubun = "資格取得報告レコード"

        Dim idx As Short
        Dim newLineCount As Integer

        ' Count returned to CheckDiskRecord, which stores it as the block's running total.
        newLineCount = lineCount + 1

        m_recScreen = CType(g_syutokuRecordScreen.Clone, itemObjectType())

        For idx = 0 To UBound(m_recScreen)
            ' And binds tighter than Or, so required items are always copied and optional ones
            ' only when the record reaches that index.
            If m_recScreen(idx).IsMust Or Not m_recScreen(idx).IsMust And UBound(record) >= idx Then
                m_recScreen(idx).value = CStr(record(idx)) '値をセット
            End If
        Next

        ' The block's school number and reference date come from the top record.
        Call ValidateSyutokuRecord(schoolNo, TaisyouYMD, m_recScreen, errorData)

        ' 加入者を一意

        If Not errorData.IsError_Renamed() Then
            ' A member is identified by fields 1, 2, 4 and 6 joined. ContainsValue scans every
            ' value in keyTable, which holds members from all blocks in the file.
            Dim keyStr As String = m_recScreen(1).value + m_recScreen(2).value + m_recScreen(4).value + m_recScreen(6).value

            If keyTable.ContainsValue(keyStr) Then
                errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                                       "学校記号番号、カナ氏名、生年月日、取得年月日が同一の加入者", "", "", "", "")
            Else
                ' The address warning is checked only for members not already seen, and each
                ' flagged record adds one to AzaCnt for SetCommand.
                If ValidateAzaSearch(m_recScreen, "datAddressKanji3") Then
                    errorData.SetErrorMsg("VC_AZA", "", "", "", "", "")
                    AzaCnt = AzaCnt + 1
                End If

                ' The member is registered only when there is no duplicate, so a second copy is
                ' reported but not stored.
                keyTable.Add(hashKey, keyStr)
            End If
        End If

        Return newLineCount
    End Function

    ''' <summary>
    ''' 標準報酬月額改定届レコード（項目チェック）
    ''' </summary>
    ''' <param name="TaisyouYM">対象年月</param>
    Private Function CheckHousyuRecordItem(ByRef record As Object, _
                                           ByRef errorData As clsValidateException, _
                                           ByVal schoolNo As String, ByVal TaisyouYM As String, _
                                           ByVal lineCount As Integer, _
                                           ByRef keyList As clsArray, ByRef keyTable As Hashtable, ByVal hashKey As Integer) As Integer
        'エラーレコード情報のセット
        errorData.recordKubun = "標準報酬月額改定届レコード"

        Dim idx As Short
        Dim newLineCount As Integer

        newLineCount = lineCount + 1

        m_recScreen = CType(g_housyuRecordScreen.Clone, itemObjectType())

        For idx = 0 To UBound(m_recScreen)
            If m_recScreen(idx).IsMust Or Not m_recScreen(idx).IsMust And UBound(record) >= idx Then
                m_recScreen(idx).value = CStr(record(idx)) '値をセット
            End If
        Next

        Call ValidateHousyuRecord(schoolNo, TaisyouYM, m_recScreen, errorData)

        ' 加入者番号を一意

        If Not errorData.IsError_Renamed() Then
            ' Revision records are unique by field 1 alone across the whole file.
            Dim keyStr As String = m_recScreen(1).value

            If keyTable.ContainsValue(keyStr) Then
                errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                                       "加入者番号", "", "", "", "")
            Else
                keyTable.Add(hashKey, keyStr)
            End If
        End If

        Return newLineCount
    End Function

    ''' <summary>
    ''' 基礎届レコード（項目チェック）
    ''' </summary>
    Private Function CheckKisoRecordItem(ByRef record As Object, _
                                         ByRef errorData As clsValidateException, _
                                         ByVal schoolNo As String, _
                                         ByVal lineCount As Integer, _
                                         ByRef keyList As clsArray, ByRef keyTable As Hashtable, ByVal hashKey As Integer) As Integer
        'エラーレコード情報のセット
        errorData.recordKubun = "基礎届レコード"

        Dim idx As Short
        Dim newLineCount As Integer

        newLineCount = lineCount + 1

        m_recScreen = CType(g_kisoRecordScreen.Clone, itemObjectType())

        For idx = 0 To UBound(m_recScreen)
            ' Example: a template ending at index 30 and a record ending at 29 pass the format
            ' check; item 30 is copied only if it is optional.
            If m_recScreen(idx).IsMust Or Not m_recScreen(idx).IsMust And UBound(record) >= idx Then
                m_recScreen(idx).value = CStr(record(idx)) '値をセット
            End If
        Next

        Call ValidateKisoRecord(schoolNo, m_recScreen, errorData)

        ' 加入者を一意

        If Not errorData.IsError_Renamed() Then
            Dim keyStr As String = m_recScreen(1).value

            If keyTable.ContainsValue(keyStr) Then
                errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                                       "加入者番号", "", "", "", "")
            Else
                keyTable.Add(hashKey, keyStr)
            End If
        End If

        Return newLineCount
    End Function

    ''' <summary>
    ''' 賞与等支給報告レコード（項目チェック）
    ''' </summary>
    Private Function CheckSyoyoRecordItem(ByRef record As Object, _
                                          ByRef errorData As clsValidateException, _
                                          ByVal schoolNo As String, _
                                          ByVal lineCount As Integer, _
                                          ByRef keyList As clsArray, ByRef keyTable As Hashtable, ByVal hashKey As Integer) As Integer
        'エラーレコード情報のセット
        errorData.recordKubun = "賞与等支給報告レコード"

        Dim idx As Short
        Dim newLineCount As Integer

        newLineCount = lineCount + 1


        m_recScreen = CType(g_syoyoRecordScreen.Clone, itemObjectType())

        ' Every template item is copied; the format check has made sure the record reaches the
        ' template size.
        For idx = 0 To UBound(m_recScreen)
            m_recScreen(idx).value = CStr(record(idx)) '値をセット
        Next

        Call ValidateSyoyoRecord(schoolNo, m_recScreen, errorData)

        ' 加入者を一意

        If Not errorData.IsError_Renamed() Then
            Dim keyStr As String = m_recScreen(1).value

            If keyTable.ContainsValue(keyStr) Then
                errorData.SetErrorMsg("VC_ALREADY_KEY_EXIST", _
                                       "加入者番号", "", "", "", "")
            Else
                keyTable.Add(hashKey, keyStr)
            End If
        End If

        Return newLineCount
    End Function

    ''' <summary>
    ''' 最終管理レコード（項目チェック）
    ''' </summary>
    Private Sub CheckLastRecordItem(ByRef record As Object, _
                                    ByRef errorData As clsValidateException, _
                                    ByVal lineCount As Integer)
        errorData.recordKubun = GetNameByCode("IDOCODE", "99999")

        m_recScreen = CType(g_lastRecordScreen.Clone, itemObjectType())

        Dim idx As Short

        ' All template items are copied, as the format check guarantees the length.
        For idx = 0 To UBound(m_recScreen)
            m_recScreen(idx).value = CStr(record(idx)) '値をセット
        Next

        ' lineCount is the block's member-record count and is checked against the record's member
        ' count.
        Call ValidateLastRecord(lineCount, m_recScreen, errorData)

    End Sub

    Private Sub TaisyouGymSort(ByRef list As Collection)
        Dim posCurr As Integer
        Dim posStart As Integer
        Dim posFrom As Integer
        Dim posPrev As Integer

        Dim listCount As Integer

        Dim compCurr As String
        Dim compPrev As String

        Dim mapList() As Integer

        Dim idx As Integer

        '通常ソート開始インデックス
        posStart = 1

        'ソート条件数の取得
        listCount = list.Count

        ' An empty list is left unchanged.
        If (listCount < 1) Then
            Exit Sub
        End If

        'マップの生成
        ReDim mapList(listCount)

        For idx = 1 To UBound(mapList)
            mapList(idx) = idx
        Next

        'ソート
        For posCurr = listCount To posStart Step -1
            For posFrom = posStart + 1 To posCurr
                posPrev = posFrom - 1

                ' String comparison with swaps when the earlier value is smaller, giving
                ' descending order. Example: "1","3","2" become "3","2","1".
                compCurr = CType(list.Item(mapList(posFrom)), String)
                compPrev = CType(list.Item(mapList(posPrev)), String)

                '順序が逆の場合
                If compPrev < compCurr Then
                    Call Swap(mapList, posFrom, posPrev)
                End If
            Next
        Next

        ' The list is rebuilt through the ByRef parameter, so m_taisyouYear receives the sorted
        ' collection.
        Call OrderByMapping(mapList, list)

    End Sub

    ''' <summary>
    ''' コマンドボタンを設定する
    ''' </summary>
    Private Sub SetCommand()

        ' A locked state disables sending and the grid, whatever the list holds.
        If (IsCmdLocked() = True) Then
            cmdSend.Enabled = False
            msgErrorList.Enabled = False
            msgErrorList.CurrentCell = Nothing
        Else

            ' Rows minus VC_AZA-flagged records is zero when the list has no rows or only those
            ' warnings. Example: 2 rows and AzaCnt 2 enable sending; 3 rows and AzaCnt 2 do not.
            If m_diskErrorList.Count - AzaCnt = 0 Then

                'エラーデータがない場合
                If AzaCnt = 0 Then
                    ' The grid stays usable when there are VC_AZA rows to read.
                    msgErrorList.Enabled = False
                End If
                msgErrorList.CurrentCell = Nothing


                ' 送付状作成メッセージ
                Dim result As Integer = CallUserMsg("UC_PRINT_REPORT", "送付状", "", "")

                ' Sending is enabled after the prompt, and the drive list is refreshed.
                cmdSend.Enabled = True
                'ドライブリストの更新
                Call SetDriveList(cboDrive)
            Else
                'エラーデータがある場合
                msgErrorList.Enabled = True
                ' Any other error blocks sending until a new check is clean.
                cmdSend.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' エラー一覧のキー押下処理
    ''' </summary>
    Private Sub msgErrorList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msgErrorList.KeyDown
        ' Enter is swallowed so the grid does not move to the next row.
        If (e.KeyCode = Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub msgErrorList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles msgErrorList.RowPrePaint
        ' Removes the focus rectangle from row painting.
        e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
    End Sub

    Private Sub SetEvent()

        Dim cs As System.Windows.Forms.Control()

        ' Every control on the form, nested ones included.
        cs = Me.GetAllControls(Me)

        ' フォームにイベントを設定
        AddHandler Me.MouseMove, AddressOf Me.Control_MouseMove
        AddHandler Me.MouseLeave, AddressOf Me.Control_MouseLeave

        ' フォーム上にある全コントロールにイベント設定

        For Each ctrl As System.Windows.Forms.Control In cs

            ' 入力系コントロールとグループボックスに限定してイベントを設定
            If TypeOf ctrl Is System.Windows.Forms.TextBox OrElse _
               TypeOf ctrl Is System.Windows.Forms.ComboBox OrElse _
               TypeOf ctrl Is System.Windows.Forms.ListBox OrElse _
               TypeOf ctrl Is System.Windows.Forms.CheckBox OrElse _
               TypeOf ctrl Is GroupBox Then

                ' Handlers go only on input controls and group boxes; other controls get none.
                AddHandler ctrl.MouseMove, AddressOf Me.Control_MouseMove
                AddHandler ctrl.MouseLeave, AddressOf Me.Control_MouseLeave
            End If

        Next

    End Sub

    Public Function GetAllControls(ByVal top As Control) As Control()
        Dim result As ArrayList = New ArrayList

        ' Depth-first: each control is followed by all its descendants.
        For Each ctrl As Control In top.Controls
            result.Add(ctrl)
            result.AddRange(GetAllControls(ctrl))    ' 再帰的に探す
        Next

        Return DirectCast(result.ToArray(GetType(Control)), Control())
    End Function

    ''' <summary>
    ''' マウス　カーソル移動設定
    ''' </summary>
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tipTitle As String = ""

        'ポインターの座標を取得
        Dim p As Point = New Point(e.X, e.Y)
        Dim c As Control
        Dim ctrl As Control
        Dim tipPos As Point

        ' Late-bound call (Option Strict Off) on the sender; when the pointer is over a child, the
        ' tip belongs to that child.
        c = CType(sender.GetChildAtPoint(p), Control)

        If c Is Nothing Then
            ctrl = CType(sender, Control)
        Else
            ctrl = c
        End If

        ' The tip is placed just below the control.
        tipPos = New Point(0, ctrl.Height)

        ' テキストボックス、コンボボックス、リストボックス、チェックボックスは共通処理で行う
        If TypeOf ctrl Is TextBox OrElse _
            TypeOf ctrl Is ComboBox OrElse _
            TypeOf ctrl Is ListBox OrElse _
            TypeOf ctrl Is CheckBox Then

            ' Controls with no tooltip text show nothing and keep the flag as it is.
            tipTitle = ToolTip1.GetToolTip(ctrl)
            If tipTitle <> "" Then
                If tipTitle.Length > 0 Then
                    ' 非表示時
                    If f_ToolTip = False Then
                        ' Shown for 5000 ms, once per visit. f_ToolTip is cleared when the
                        ' pointer leaves a control or is over something that is not an input control.
                        ToolTip1.Show(tipTitle, ctrl, tipPos, 5000)
                        f_ToolTip = True
                    End If
                End If
            End If

        Else
            ' Being over a non-input control resets the flag, so the next input control shows its
            ' tip again.
            f_ToolTip = False
        End If
    End Sub

    ''' <summary>
    ''' マウス離脱時設定
    ''' </summary>
    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Switching Active off and on hides any showing tip; clearing the flag lets the next
        ' control show its own.
        ToolTip1.Active = False
        ToolTip1.Active = True
        f_ToolTip = False
    End Sub

End Class
