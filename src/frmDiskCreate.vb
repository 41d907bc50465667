' Shows a form where the user picks a medium type and a creation date, checks the input and prints
' a report. On load, InitProc copies the screen-item template into m_screen, fills the combo
' boxes, sets the date boxes to today, copies the label texts and adjusts the form when
' g_fromDiskCreate is False. The create button reads the controls into m_screen, runs
' Validate_Renamed, and either prints or moves focus to the item in error. The close button, the
' menus and the window close all go through EndProc. The shared helpers (DoChange, DoKeyPress,
' DoGotFocus, TopFocus) all work on the same m_screen and m_tabOrder, and the mouse handlers share
' f_ToolTip.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32

Friend Class frmDiskCreate
    Inherits System.Windows.Forms.Form

    ' 内部変数
    Private m_tabOrder As New Collection ' Tabオーダー
    ''' <summary>
    ''' InitProc replaces this with a new clone of g_diskScreen each time, and EndProc sets it to
    ''' Nothing on exit. The shared screen helpers read and write item state through it.
    ''' </summary>
    Private m_screen() As itemObjectType ' 画面項目状態

    Private m_schoolData As New Collection
    ''' <summary>
    ''' EndProc resets this to zero when the form closes.
    ''' </summary>
    Private m_todokedeTotal As Integer

    'セーブする時に、必要な変数
    Private flg_cboSelectDisk_Locked As Boolean = False     ' cboSelectDiskのロックフラグ
    Private f_ToolTip As Boolean = False            ' 現在ツールチップが表示中かどうか

    '**********************************
    'フォーム イベントの処理 
    '**********************************

    ' フォーム Load イベントの処理
    Private Sub frmDiskCreate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any error raised during initialisation is treated as fatal: the message is shown and the
        ' application quits.
        On Error GoTo HadError

        ' 初期処理
        Call InitProc(initProcConstants.initLoad)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' フォーム QueryUnload イベントの処理
    Private Sub frmDiskCreate_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The incoming Cancel value is saved first so the error handler can put it back after
        ' AppQuit.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo HadError

        ' EndProc runs only for a close started by the user. Other close reasons go through
        ' without it. As written, EndProc returns True in both of its branches, so the close goes
        ' ahead.
        Select Case UnloadMode
            Case System.Windows.Forms.CloseReason.UserClosing
                ' 終了処理
                If EndProc(endProcConstants.endExit) = False Then
                    eventArgs.Cancel = True

                End If
        End Select
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
        Call AppQuit(Me)
        eventArgs.Cancel = Cancel

    End Sub

    '**********************************
    'コマンドボタン クリックイベントの処理 
    '**********************************

    ' cmdCreate クリックイベントの処理
    Private Sub cmdCreate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreate.Click
        On Error GoTo HadError

        Dim rtn As Integer

        ' The controls are copied into m_screen first, so validation checks what is on screen now
        ' rather than older state.
        Call GetScreenValue(Me, m_screen)

        ' チェックの実行
        rtn = Validate_Renamed()
        If rtn = rtnCodeConstants.rcNormalError Then
            Call SetFocusErrItem(Me, m_screen)

        Else

            Call PrintReport(Me, Nothing, "", "")
            ' After a successful print the button stays disabled, so the report cannot be printed
            ' twice. EndProc turns it back on when the form closes.
            cmdCreate.Enabled = False
        End If

ExitHandler:
        ' This runs on the normal path and on both recoverable error paths, so the wait cursor
        ' never stays on.
        Call ResetHourGlass()
        Exit Sub

HadError:
        ' Errors 52 and 9999 jump to ExitHandler, reset the hourglass and leave the screen open;
        ' any other number shows the message and quits.
        Select Case Err.Number
            ' 継続可能エラー処理
            Case 52
                Resume ExitHandler
            Case 9999
                Resume ExitHandler

        End Select
        Call CallSysErrMsg(Me.Name, "cmdCreate_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' cmdClose クリックイベントの処理
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo HadError

        ' 終了処理
        Call EndProc(endProcConstants.endExit)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    '**********************************
    'メニュー クリックイベントの処理
    '**********************************

    ' メニュー「閉じる」 クリックイベントの処理 
    Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        On Error GoTo HadError

        ' 終了処理
        Call EndProc(endProcConstants.endExit)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' メニュー「アプリケーションの終了」 クリックイベントの処理 
    Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        On Error GoTo HadError

        ' 終了処理
        Call EndProc(endProcConstants.endQuit)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' メニュー「クリア」 クリックイベントの処理 
    Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click

        ' 初期処理
        Call InitProc(initProcConstants.initClear)
        ' InitProc rebuilds m_tabOrder, so focus goes to the first control in the new order.
        Call TopFocus(m_tabOrder)

    End Sub

    ' メニュー「ヘルプの表示」 クリックイベントの処理 
    Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        On Error GoTo HadError

        ' ヘルプの表示
        If IsNothing(hProcess) Then
            ' The help process handle is kept between clicks. A new viewer starts only when none
            ' has been started or the last one has exited, so repeated clicks do not open more
            ' windows.
            hProcess = Process.Start(g_helpProvider.HelpNamespace)
        Else
            If hProcess.HasExited Then
                hProcess = Nothing
                hProcess = Process.Start(g_helpProvider.HelpNamespace)
            End If
        End If
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' メニュー「バージョン情報」 クリックイベントの処理 
    Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
        On Error GoTo HadError

        ' フォームの移動
        Call Forward(frmAbout, Me)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    '**********************************
    'コントロール チェンジイベントの処理 
    '**********************************

    ' コントロール「Change」 チェンジイベントの処理 
    Private Sub Control_Change(ByVal ctrlId As String)
        ' Errors are fatal here. The name of the control is added to the routine name in the
        ' message.
        On Error GoTo HadError

        ' 初期処理中の場合
        If IsInitRun() = True Then Exit Sub
        ' 「変更」チェック
        Call DoChange(Me, m_screen, ctrlId, m_tabOrder)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, ctrlId & "_Change", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' cboCreateG チェンジイベントの処理
    Private Sub cboCreateG_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCreateG.TextChanged
        ' Of the four inputs, only the era combo sends its changes to DoChange. The date text
        ' boxes handle changes on their own.
        Call Control_Change("cboCreateG")
    End Sub

    ' txtCreateY チェンジイベントの処理
    Private Sub txtCreateY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreateY.TextChanged
        ' Any edit is overwritten at once with today's year. Because WinForms raises TextChanged
        ' only when the text really changes, assigning the same value again does not recurse.
        txtCreateY.Text = ToJYY(Today)
    End Sub

    ' txtCreateM チェンジイベントの処理
    Private Sub txtCreateM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreateM.TextChanged
        txtCreateM.Text = ToJMM(Today)
    End Sub

    ' txtCreateD チェンジイベントの処理
    Private Sub txtCreateD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreateD.TextChanged
        txtCreateD.Text = ToJDD(Today)
    End Sub

    '**********************************
    'キー プレスイベントの処理
    '**********************************

    ' Form キー押下イベントの処理
    Private Sub frmDiskCreate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier flags sit above bit 16 of KeyData, so dividing by &H10000 moves them down.
        ' For example, Keys.Shift (&H10000) becomes 1, Control becomes 2 and Alt becomes 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error GoTo HadError

        ' ヘルプの呼び出し
        KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' コントロール「KeyDown」 キー押下イベントの処理
    Private Sub Control_KeyPress(ByRef KeyAscii As Short, ByVal ctrlId As String)
        On Error GoTo HadError

        ' KeyAscii is passed ByRef so that DoKeyPress can swap the key or set it to 0.
        Call DoKeyPress(KeyAscii, Me, m_screen, ctrlId, m_tabOrder)
        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, ctrlId & "_KeyPress", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' cboCreateG KeyPressイベントの処理
    Private Sub cboCreateG_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboCreateG.KeyPress
        ' The same wrapper is used for each input: turn the character into a code, let the shared
        ' handler change it, and write it back. A result of 0 marks the key as handled, so the
        ' control ignores it.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "cboCreateG")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ' txtCreateY KeyPressイベントの処理
    Private Sub txtCreateY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCreateY.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtCreateY")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ' txtCreateM KeyPressイベントの処理
    Private Sub txtCreateM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCreateM.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtCreateM")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ' txtCreateD KeyPressイベントの処理
    Private Sub txtCreateD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCreateD.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call Control_KeyPress(KeyAscii, "txtCreateD")
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '**********************************
    'GotFocusイベントの処理
    '**********************************

    ' コントロール「GotFocus」 GotFocusイベントの処理
    Private Sub Control_GotFocus(ByVal ctrlId As String)
        On Error GoTo HadError

        ' GotFocus時処理
        Call DoGotFocus(Me, m_screen, ctrlId)

        Exit Sub

HadError:
        Call CallSysErrMsg(Me.Name, ctrlId & "_GotFocus", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ' cboCreateG Enterイベントの処理
    Private Sub cboCreateG_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCreateG.Enter
        Call Control_GotFocus("cboCreateG")
    End Sub

    ' txtCreateY Enterイベントの処理
    Private Sub txtCreateY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreateY.Enter
        Call Control_GotFocus("txtCreateY")
    End Sub

    ' txtCreateM Enterイベントの処理
    Private Sub txtCreateM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreateM.Enter
        Call Control_GotFocus("txtCreateM")
    End Sub

    ' txtCreateD Enterイベントの処理
    Private Sub txtCreateD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreateD.Enter
        Call Control_GotFocus("txtCreateD")
    End Sub

    '**********************************
    '内部処理
    '**********************************

    ' 初期処理
    Private Sub InitProc(ByVal initMode As initProcConstants)

        ' 画面項目状態の保管
        Call SetInitRun()
        ' Each init starts from the g_diskScreen template rather than from the edited state, so
        ' Clear resets every item flag.
        m_screen = CType(g_diskScreen.Clone, itemObjectType())        ' 画面項目状態

        ' Handlers are attached only on the first load. Clear also calls InitProc, and adding them
        ' again would stack duplicate handlers, so the tooltip logic would run more than once per
        ' event.
        If initMode = initProcConstants.initLoad Then
            SetEvent()
        End If

        ' 画面項目の初期化
        Call InitNewScreen(Me, m_screen, ToolTip1)
        Call ResetScreenChange()

        ' Tabオーダーの設定
        Call SetTabOrder()


        ' メニューの制御
        Call SetMenu(Me)
        'メニューの「クリア」の制御
        If g_fromDiskCreate = False Then
            mnuClear.Enabled = False
        End If

        ' 媒体種類コンボボックスの設定
        Call SetComboList(cboSelectDisk, "DISK", -1)

        ' 作成日（元号） コンボボックスの設定
        Dim c As New System.Globalization.JapaneseCalendar

        ' The third argument preselects the current era, which JapaneseCalendar.GetEra gives for
        ' today's date.
        Call SetComboList(cboCreateG, "J_YEAR_1", c.GetEra(Today))

        ' These assignments raise TextChanged while the init flag is set. Those handlers write the
        ' same value back, so nothing else changes.
        txtCreateY.Text = ToJYY(Today)
        txtCreateM.Text = ToJMM(Today)
        txtCreateD.Text = ToJDD(Today)

        ' ラベル画像情報
        CreateLabelImage()
        ' 媒体種類
        If g_fromDiskCreate = False Then
            ' The combo is refilled with the last entry of g_reportData selected. Collection is
            ' 1-based, so Item(Count) is the last one. It is then given the greyed background.
            Call SetComboList(cboSelectDisk, "DISK", g_reportData.Item(g_reportData.Count))
            flg_cboSelectDisk_Locked = True
            cboSelectDisk.BackColor = SystemColors.Control
        End If

        If g_fromDiskCreate = False Then
            lblTitle.Text = "送付状作成"
            Me.Text = "送付状作成"
        End If

        If g_fromDiskCreate = False Then
            ' The combo is also left out of m_tabOrder in this mode (see SetTabOrder), so keyboard
            ' navigation skips it.
            cboSelectDisk.TabStop = False
        End If
        ' This must come last: change handlers check IsInitRun, so they ignore every value set
        ' above.
        Call ResetInitRun()

    End Sub

    ' 終了処理
    Private Function EndProc(ByVal endMode As endProcConstants) As Boolean

        ' endExit closes only this form and resets its state. Any other mode quits the whole
        ' application.
        If endMode = endProcConstants.endExit Then

            'Formを閉じる

            m_screen = Nothing
            m_todokedeTotal = 0
            cmdCreate.Enabled = True
            Call FrmClose(Me)
        Else
            Call AppQuit(Me)
        End If


        Return True

    End Function

    Private Sub SetTabOrder()

        ' The order is rebuilt on every init. The medium combo is included only when
        ' g_fromDiskCreate is True, which matches its TabStop setting in InitProc.
        m_tabOrder = New Collection
        If g_fromDiskCreate = False Then
            m_tabOrder.Add(cmdCreate)
            m_tabOrder.Add(cmdClose)
        Else
            m_tabOrder.Add(cboSelectDisk)
            m_tabOrder.Add(cmdCreate)
            m_tabOrder.Add(cmdClose)
        End If
    End Sub

 
    ''' <summary>
    ''' Runs three stages and stops at the first one that fails: the general screen checks, then the
    ''' era, year, month and day as one date, then whether the report template exists. A failing
    ''' stage shows its message through objVE and returns rcNormalError. Otherwise the result stays
    ''' rcNormal.
    ''' </summary>
    Private Function Validate_Renamed() As rtnCodeConstants
        Dim objVE As clsValidateException
        Dim rtn As rtnCodeConstants
        objVE = New clsValidateException
        rtn = rtnCodeConstants.rcNormal

        ' 画面エラーのクリア
        Call ClearScreenError(m_screen)

        ' 画面入力のチェック
        Call ValidateScreen(Me, m_screen, objVE)

        If objVE.IsError_Renamed() Then
            Call objVE.CallErrorMessage()
            rtn = rtnCodeConstants.rcNormalError
        Else
            ' 作成年月日。
            'チェック
            Call ValidateGYMD("作成年月日", m_screen, "cboCreateG", "txtCreateY", "txtCreateM", "txtCreateD", objVE)


            If objVE.IsError_Renamed() Then

                Call objVE.CallErrorMessage()
                rtn = rtnCodeConstants.rcNormalError

            Else
                '　”送付状雛形”.doc
                If IsExistReport() = False Then
                    ' The message key is passed together with the template folder under the
                    ' application directory, to show in the message.
                    objVE.SetErrorMsg("VC_SOUHUJYOU_TEMPLATE_NOTHING", My.Application.Info.DirectoryPath & "\templateフォルダ", "", "", "", "")
                    Call objVE.CallErrorMessage()
                    rtn = rtnCodeConstants.rcNormalError
                Else
                    ' 処理なし 
                End If

            End If
        End If

        ' 後処理
        objVE = Nothing
        Validate_Renamed = rtn

    End Function

    ' EeasySchoolsimage(日付：2011／3／14　修正）
    Private Sub CreateLabelImage()
        ' Indexes 0 to 6 of g_labelImageData fill seven labels in a fixed order, so the array
        ' needs at least seven entries.
        lblSchoolName.Text = g_labelImageData(0)
        lblSchoolNo.Text = g_labelImageData(1)
        lblSchoolCount.Text = g_labelImageData(2)
        lblIdoType1.Text = g_labelImageData(3)
        lblIdoType2.Text = g_labelImageData(4)
        lblIdoType3.Text = g_labelImageData(5)
        lblCount.Text = g_labelImageData(6)

    End Sub


    Private Sub SetEvent()
        ' The list is flat, so controls nested inside containers also get handlers.
        Dim l_ctrls() As Control = GetAllControls(Me)

        AddHandler Me.MouseMove, AddressOf Control_MouseMove
        AddHandler Me.MouseLeave, AddressOf Control_MouseLeave

        For Each ctrl As Control In l_ctrls
            ' GroupBox is included so the handler can find its children through GetChildAtPoint.
            ' This lets a child that raises no mouse events of its own, such as a disabled one,
            ' still show a tooltip.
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
    ''' Walks the tree depth-first and lists each parent before its children. The top control itself
    ''' is not included. For example, a form holding a GroupBox with two TextBoxes gives [GroupBox,
    ''' TextBox, TextBox].
    ''' </summary>
    Public Function GetAllControls(ByVal top As Control) As Control()

        Dim list As New ArrayList
        For Each ctrl As Control In top.Controls

            list.Add(ctrl)
            list.AddRange(GetAllControls(ctrl))

        Next

        Return DirectCast(list.ToArray(GetType(Control)), Control())

    End Function

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim l_tooltip As String = ""
        Dim l_point As Point = New Point(e.X, e.Y)

        'MouseMove イベントが発生したポイントに対応する子コントロールの取得
        Dim ctrl As Control = sender.GetChildAtPoint(l_point)
        'nullだったら、その項目にコントロールがない
        If ctrl Is Nothing Then
            ctrl = CType(sender, Control)
        End If

        'ツールチップ表示位置
        Dim dspPoint As New Point(0, ctrl.Height)

        ' f_ToolTip lets a tooltip show once per hover; it is cleared when the pointer leaves a
        ' control or is over something that is not an input control.
        Select Case True
            Case TypeOf ctrl Is TextBox, _
                TypeOf ctrl Is ComboBox, _
                TypeOf ctrl Is ListBox, _
                TypeOf ctrl Is CheckBox

                l_tooltip = Me.ToolTip1.GetToolTip(ctrl)

                If l_tooltip <> "" AndAlso l_tooltip.Length > 0 Then

                    If f_ToolTip = False Then
                        ' The tooltip shows for 5000 ms (5 seconds). Setting the flag stops later
                        ' MouseMove events from showing it again during the same hover.
                        ToolTip1.Show(l_tooltip, ctrl, dspPoint, 5000)
                        f_ToolTip = True
                    End If
                End If
            ' This branch covers the form, GroupBoxes and any other control. Reaching it clears
            ' the flag, so the next input control under the pointer can show its tooltip.
            Case Else
                f_ToolTip = False
        End Select
    End Sub


    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Turning Active off and back on hides the tooltip now on screen but leaves the component
        ' working for the next hover.
        Me.ToolTip1.Active = False
        Me.ToolTip1.Active = True
        f_ToolTip = False
    End Sub


End Class
