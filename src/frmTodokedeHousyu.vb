''' <summary>
''' A data-entry form for one g_housyuRecord entry: identity fields, a birth date and three months
''' of amounts, three amounts per month, with each month's total and a three-month average kept up
''' to date as the amounts are typed. InitProc copies the screen definition from g_housyuScreen into
''' m_screen, wires the control handlers on first load, fills the screen for a new or edited record
''' and rebuilds m_tabOrder, while the init-run flag keeps DoChange from reacting to those fills.
''' Registration reads the screen into m_screen, validates it, asks for confirmation, writes the
''' values into the record and adds it to g_housyuList, then closes through endProc. endProc is the
''' common exit: closing checks for unsaved screen changes, quitting checks for unsaved table
''' changes, and in either case the user can decline. Apart from the tooltip handlers, each event
''' handler sends unexpected errors to CallSysErrMsg and then AppQuit.
''' </summary>
Friend Class frmTodokedeHousyu
    Inherits System.Windows.Forms.Form

    ' インスタンスが格納されるコレクション
    Private m_tabOrder As New Collection
    ' 画面項目定義
    Private m_screen() As itemObjectType

    ''' <summary>
    ''' True once a tooltip has been shown for the control under the pointer, so repeated MouseMove
    ''' events do not show it again; cleared when the pointer is over a non-input area or leaves a
    ''' handled control.
    ''' </summary>
    Private f_ToolTip As Boolean = False

    Private Sub frmTodokedehousyu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error raised while the screen is being initialized is treated as fatal: the message
        ' is shown and the application ends rather than leaving a half-built form.
        On Error GoTo L0

        ' 画面初期表示
        Call InitProc(initProcConstants.initLoad)
        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub frmTodokedehousyu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo L0

        ' 終了イベント
        If e.CloseReason = CloseReason.UserClosing Then
            ' endProc returns False only when the user chooses not to discard changes; cancelling
            ' the event then keeps the form open.
            If endProc(endProcConstants.endExit) = False Then
                e.Cancel = True
            End If
        End If

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub frmTodokedehousyu_KeyDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo L0
        Dim KeyCode As Short = e.KeyCode

        ' ヘルプ表示
        KeyCode = CallHelpTop(KeyCode, Me.Handle.ToInt32())

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "Form_KeyDown", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cmdRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegist.Click
        Dim itemNo As Integer

        On Error GoTo L0

        ' 画面の必須入力エリアにデフォルトでゼロパディングを行う
        Call SetZero(Me, m_screen, "txtKihon1", "txtGenbutu1", "txtHikotei1")
        Call SetZero(Me, m_screen, "txtKihon2", "txtGenbutu2", "txtHikotei2")
        Call SetZero(Me, m_screen, "txtKihon3", "txtGenbutu3", "txtHikotei3")

        ' 画面入力項目の入力値をすべて取得します
        Call GetScreenValue(Me, m_screen)

        ' 画面入力項目の検証を行います(エラーの場合は処理を終了します)
        If Validate_Renamed() = rtnCodeConstants.rcNormalError Then
            ' Writes m_screen back to the controls even on failure, so that values and error marks
            ' set during validation show before focus moves to the first field in error.
            Call SetScreenValue(Me, m_screen)
            ' フォーカスをセットします
            Call SetFocusErrItem(Me, m_screen)
            Exit Sub
        End If
        ' 画面入力項目の入力値をすべて設定します
        Call SetScreenValue(Me, m_screen)

        ' 登録確認
        If CallUserMsg("UC_REGIST_RECORD", "", "", "") = vbNo Then
            Exit Sub
        End If

        ' テーブル追加処理を行います(エラーの場合は処理を終了します)
        If AddScreen() = rtnCodeConstants.rcNormalError Then
            itemNo = GetItemInfo(m_screen, "txtSchoolNo")
            m_screen(itemNo).IsError_Renamed = True

            itemNo = GetItemInfo(m_screen, "txtMemberNo")
            m_screen(itemNo).IsError_Renamed = True

            Call SetScreenValue(Me, m_screen)
            ' フォーカスをセットします
            Call SetFocusErrItem(Me, m_screen)
            Exit Sub
        End If

        ' 追加されたレコードのキーをセットします
        Call SetListKey(g_housyuRecord.GetPrimaryKey())

        ' 登録成功
        ' 画面変更をリセットします
        Call ResetScreenChange()
        ' 画面を閉じます
        Call endProc(endProcConstants.endExit)
        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "cmdRegist_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        On Error GoTo L0

        ' 終了イベント
        Call endProc(endProcConstants.endExit)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "cmdClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        On Error GoTo L0

        ' 終了イベント
        Call endProc(endProcConstants.endExit)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        On Error GoTo L0

        ' 終了イベント
        Call endProc(endProcConstants.endQuit)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
        On Error GoTo L0

        ' 切り取り処理を行います
        Call mnuEditCut(Me.ActiveControl)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuCut_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
        On Error GoTo L0

        'コピー処理を行います。
        Call mnuEditCopy(Me.ActiveControl)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuCopy_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
    Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
        On Error GoTo L0

        Call mnuEditPaste(Me.ActiveControl)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuPaste_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
        On Error GoTo L0

        ' 画面初期化処理を行います
        Call InitProc(initProcConstants.initClear)

        ' フォーカスセット処理を行います
        Call TopFocus(m_tabOrder)

        Exit Sub

L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        On Error GoTo L0

        ' ヘルプの表示
        ' 起動されたヘルプの処理をしているをしている場合
        If IsNothing(hProcess) Then
            ' ヘルプの起動
            hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
        Else
            ' ヘルプが終了された場合
            If hProcess.HasExited = True Then
                ' ヘルプオブジェクトの初期化
                hProcess = Nothing
                ' ヘルプの起動
                hProcess = System.Diagnostics.Process.Start(g_helpProvider.HelpNamespace)
            End If
        End If
        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuHelpContents_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
        On Error GoTo L0

        ' バージョン情報画面表示
        Call Forward(frmAbout, Me)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, "mnuVersion_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo L0

        ' 項目がフォーカスを取得しました
        Call DoGotFocus(Me, m_screen, sender.name)

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, sender.name & "_GotFocus", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo L0

        ' 項目がフォーカスを失いました
        Call DoLostFocus(Me, m_screen, sender.Name, "{0:#0}")

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, sender.Name & "_LostFocus", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub Control_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        On Error GoTo L0

        ' キー押下をトラップします
        Call DoKeyPress(KeyAscii, Me, m_screen, sender.name, m_tabOrder)

        ' A KeyAscii of zero after DoKeyPress means the key was consumed: the character becomes
        ' Chr(0) and Handled stops the TextBox from inserting it.
        If KeyAscii = 0 Then
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
        End If

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, sender.name & "_KeyPress", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
    ''' <summary>
    ''' Sums the numeric values of three boxes into the fourth, in both the control and its m_screen
    ''' entry; non-numeric or empty text counts as zero. Each ID must resolve to a control because
    ''' index 0 of each Find result is used directly; there is no handler here, so an error goes to
    ''' the caller's trap.
    ''' </summary>
    Private Sub CalcSalaryTotal(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String)
        Dim Total As Integer
        Dim itemNo1 As Integer
        Dim itemNo2 As Integer
        Dim itemNo3 As Integer
        Dim itemNo4 As Integer

        itemNo1 = GetItemInfo(screen, ctrlId1)
        itemNo2 = GetItemInfo(screen, ctrlId2)
        itemNo3 = GetItemInfo(screen, ctrlId3)
        itemNo4 = GetItemInfo(screen, ctrlId4)

        Dim ctrl1() As Control = frmObj.Controls.Find(screen(itemNo1).ID, True)
        Dim ctrl2() As Control = frmObj.Controls.Find(screen(itemNo2).ID, True)
        Dim ctrl3() As Control = frmObj.Controls.Find(screen(itemNo3).ID, True)
        Dim ctrl4() As Control = frmObj.Controls.Find(screen(itemNo4).ID, True)

        Total = 0

        ' Example: 250000, 10000 and 30000 give 290000. With 250000, "abc" and 30000 the middle
        ' value is skipped and the total is 280000.
        If IsNumber(ctrl1(0).Text) = True Then
            Total = Total + CInt(ctrl1(0).Text)
        End If
        If IsNumber(ctrl2(0).Text) = True Then
            Total = Total + CInt(ctrl2(0).Text)
        End If
        If IsNumber(ctrl3(0).Text) = True Then
            Total = Total + CInt(ctrl3(0).Text)
        End If

        ' Totals of eight or more digits (10,000,000 and up) are not shown; the total box and its
        ' m_screen value are left empty instead.
        If Total < 10000000 Then
            screen(itemNo4).value = CStr(Total)
            ctrl4(0).Text = CStr(Total)
        Else
            screen(itemNo4).value = ""
            ctrl4(0).Text = ""
        End If

        ctrl1 = Nothing
        ctrl2 = Nothing
        ctrl3 = Nothing
        ctrl4 = Nothing
    End Sub
    ''' <summary>
    ''' Puts "0" into any of the three named boxes whose text is exactly empty; boxes holding any
    ''' other text, including spaces, keep it. Each ID must resolve to a control, as in
    ''' CalcSalaryTotal.
    ''' </summary>
    Private Sub SetZero(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String)
        Dim itemNo1 As Integer
        Dim itemNo2 As Integer
        Dim itemNo3 As Integer

        itemNo1 = GetItemInfo(screen, ctrlId1)
        itemNo2 = GetItemInfo(screen, ctrlId2)
        itemNo3 = GetItemInfo(screen, ctrlId3)

        Dim ctrl1() As Control = frmObj.Controls.Find(screen(itemNo1).ID, True)
        Dim ctrl2() As Control = frmObj.Controls.Find(screen(itemNo2).ID, True)
        Dim ctrl3() As Control = frmObj.Controls.Find(screen(itemNo3).ID, True)

        If ctrl1(0).Text = "" Then
            ctrl1(0).Text = "0"
        End If
        If ctrl2(0).Text = "" Then
            ctrl2(0).Text = "0"
        End If
        If ctrl3(0).Text = "" Then
            ctrl3(0).Text = "0"
        End If

        ctrl1 = Nothing
        ctrl2 = Nothing
        ctrl3 = Nothing
    End Sub
    Private Sub Control_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo L0

        Dim itemName As Object
        ' sender is typed Object, so the name and the comparisons below are resolved at run time.
        itemName = sender.name

        ' 変更されました
        If itemName = "txtKihon1" OrElse itemName = "txtGenbutu1" OrElse itemName = "txtHikotei1" Then
            ' A change to any amount in month 1 recomputes that month's total and then the average
            ' over all three totals, since the average depends on every month. Changes to boxes
            ' outside these nine skip the recalculation.
            Call CalcSalaryTotal(Me, m_screen, "txtKihon1", "txtGenbutu1", "txtHikotei1", "txtTotal1")
            Call CalcSalaryAverage(Me, m_screen, "txtTotal1", "txtTotal2", "txtTotal3", "txtAverageGaku")
        ElseIf itemName = "txtKihon2" OrElse itemName = "txtGenbutu2" OrElse itemName = "txtHikotei2" Then
            Call CalcSalaryTotal(Me, m_screen, "txtKihon2", "txtGenbutu2", "txtHikotei2", "txtTotal2")
            Call CalcSalaryAverage(Me, m_screen, "txtTotal1", "txtTotal2", "txtTotal3", "txtAverageGaku")
        ElseIf itemName = "txtKihon3" OrElse itemName = "txtGenbutu3" OrElse itemName = "txtHikotei3" Then
            Call CalcSalaryTotal(Me, m_screen, "txtKihon3", "txtGenbutu3", "txtHikotei3", "txtTotal3")
            Call CalcSalaryAverage(Me, m_screen, "txtTotal1", "txtTotal2", "txtTotal3", "txtAverageGaku")
        End If

        ' 初期処理中はフォーカス制御を行いません
        If IsInitRun() = False Then
            ' アイテム変更がありました
            Call DoChange(Me, m_screen, sender.name, m_tabOrder)
        End If

        Exit Sub
L0:
        ' エラートラップ
        Call CallSysErrMsg(Me.Name, sender.name & "_Change", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
    ''' <summary>
    ''' SetInitRun must come first and ResetInitRun last: every text assignment in between raises
    ''' TextChanged, and Control_Change checks the flag to avoid running DoChange for it.
    ''' </summary>
    Private Sub InitProc(ByVal initMode As initProcConstants)
        ' 初期処理中にする
        Call SetInitRun()

        ' コンボボックスをセットします
        Call SetCombo()

        ' 画面定義追加します
        m_screen = CType(g_housyuScreen.Clone, itemObjectType())

        ' ロード処理の場合はイベントセットアップを行います
        If initMode = initProcConstants.initLoad Then
            ' 使用するコントロールにイベントのセットアップをします
            Call SetEvent()
        End If

        ' 新規呼出の場合
        If GetActionMode() = actionConstants.actNew Then
            Call InitNewScreen(Me, m_screen, ToolTip1)
        Else
            ' クリアの場合は初期値をセットします
            If initMode = initProcConstants.initClear Then
                Call InitNewScreen(Me, m_screen, ToolTip1)
            Else
                ' 画面初期処理をします
                Call InitEditScreen(Me, m_screen, ToolTip1)
            End If
        End If

        ' 画面変更をリセットします
        Call ResetScreenChange()

        ' タブオーダーをセットします
        Call SetTabOrder()

        ' メニューをセットします
        Call SetMenu(Me)

        ' 初期処理中を解除する
        Call ResetInitRun()
    End Sub
    ''' <summary>
    ''' Wires handlers once per form load. Every m_screen entry that resolves to a TextBox gets
    ''' Enter, KeyPress and TextChanged; only the nine amount boxes also get Leave. Each m_screen ID
    ''' must match a control, since index 0 of the Find result is read.
    ''' </summary>
    Private Sub SetEvent()
        Dim iLp As Integer
        Dim ctrl() As Control

        For iLp = LBound(m_screen) To UBound(m_screen)
            ctrl = Nothing
            Dim cb As System.Windows.Forms.ComboBox
            cb = Nothing
            Dim txt As System.Windows.Forms.TextBox
            txt = Nothing

            ctrl = Me.Controls.Find(m_screen(iLp).ID, True)

            If ctrl.IsReadOnly = False Then
                If TypeOf (ctrl(0)) Is System.Windows.Forms.TextBox Then
                    txt = CType(ctrl(0), System.Windows.Forms.TextBox)
                    AddHandler txt.Enter, New System.EventHandler(AddressOf Control_GotFocus)
                    AddHandler txt.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf Control_KeyPress)
                    AddHandler txt.TextChanged, New System.EventHandler(AddressOf Control_Change)

                    Select Case txt.Name
                        ' Limiting Leave to these nine boxes means the DoLostFocus formatting
                        ' applies only to the amounts that feed the totals.
                        Case "txtKihon1", "txtGenbutu1", "txtHikotei1", "txtKihon2", "txtGenbutu2", "txtHikotei2", "txtKihon3", "txtGenbutu3", "txtHikotei3"
                            AddHandler txt.Leave, New System.EventHandler(AddressOf Control_LostFocus)
                    End Select

                End If
            End If
        Next

        ''''''''''''''''''''''''''''''''''''''''''''''''''
        ' マウス移動時にツールチップ表示
        Dim ctlAll() As Control

        ' すべてのコントロールを取得する
        ctlAll = GetAllControls(Me)
        ' The form itself and GroupBoxes are wired too, because Control_MouseMove looks up the
        ' child under the pointer; over a GroupBox or the form background it finds the input
        ' control inside even when that control's own event does not fire.
        AddHandler Me.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Me.Control_MouseMove)
        AddHandler Me.MouseLeave, New EventHandler(AddressOf Me.Control_MouseLeave)

        For Each ctl As System.Windows.Forms.Control In ctlAll
            If TypeOf ctl Is System.Windows.Forms.TextBox OrElse _
            TypeOf ctl Is System.Windows.Forms.ComboBox OrElse _
            TypeOf ctl Is System.Windows.Forms.ListBox OrElse _
            TypeOf ctl Is System.Windows.Forms.CheckBox OrElse _
            TypeOf ctl Is System.Windows.Forms.GroupBox Then
                AddHandler ctl.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Me.Control_MouseMove)
                AddHandler ctl.MouseLeave, New EventHandler(AddressOf Me.Control_MouseLeave)
            End If
        Next ctl
    End Sub
    Private Sub SetCombo()
        SetComboList(cboBirthG, "J_YEAR", -1)
        SetComboList(cboBase1G, "J_YEAR", -1)
        SetComboList(cboBase2G, "J_YEAR", -1)
        SetComboList(cboBase3G, "J_YEAR", -1)
    End Sub
    Private Sub CalcSalaryAverage(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String)
        Dim Total As Integer
        Dim itemNo1 As Integer
        Dim itemNo2 As Integer
        Dim itemNo3 As Integer
        Dim itemNo4 As Integer

        itemNo1 = GetItemInfo(screen, ctrlId1)
        itemNo2 = GetItemInfo(screen, ctrlId2)
        itemNo3 = GetItemInfo(screen, ctrlId3)
        itemNo4 = GetItemInfo(screen, ctrlId4)

        Dim ctrl1() As Control = frmObj.Controls.Find(screen(itemNo1).ID, True)
        Dim ctrl2() As Control = frmObj.Controls.Find(screen(itemNo2).ID, True)
        Dim ctrl3() As Control = frmObj.Controls.Find(screen(itemNo3).ID, True)
        Dim ctrl4() As Control = frmObj.Controls.Find(screen(itemNo4).ID, True)

        Total = 0

        If IsNumber(ctrl1(0).Text) = True Then
            If CInt(ctrl1(0).Text) > 0 Then
                Total = Total + CInt(ctrl1(0).Text)
            End If
        End If
        If IsNumber(ctrl2(0).Text) = True Then
            If CInt(ctrl2(0).Text) > 0 Then
                Total = Total + CInt(ctrl2(0).Text)
            End If
        End If
        If IsNumber(ctrl3(0).Text) = True Then
            If CInt(ctrl3(0).Text) > 0 Then
                Total = Total + CInt(ctrl3(0).Text)
            End If
        End If


        If Total > 0 Then
            screen(itemNo4).value = CStr(Fix(Total / 3))

            ctrl4(0).Text = CStr(Fix(Total / 3))
        Else
            screen(itemNo4).value = "0"

            ctrl4(0).Text = "0"
        End If

        ctrl1 = Nothing
        ctrl2 = Nothing
        ctrl3 = Nothing
        ctrl4 = Nothing
    End Sub
    ''' <summary>
    ''' Depth-first walk that lists each child before its own descendants. Example: a form holding a
    ''' GroupBox with one TextBox yields [GroupBox, TextBox]; a control with no children yields an
    ''' empty array.
    ''' </summary>
    Function GetAllControls(ByVal top As System.Windows.Forms.Control) As Control()
        Dim controls As New ArrayList()
        Dim child As Control

        For Each child In top.Controls
            controls.Add(child)
            controls.AddRange(GetAllControls(child))
        Next child

        Return CType(controls.ToArray(GetType(Control)), Control())
    End Function
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim currentPos As Point = Nothing
        Dim targetControl As Control = Nothing
        Dim currentControl As Control = Nothing
        Dim pos As Point = Nothing
        Dim buf As String = ""

        currentPos = New Point(e.X, e.Y)
        ' e.X and e.Y are in the sender's client coordinates, which is what GetChildAtPoint
        ' expects; with no child at that point the sender itself is the target.
        currentControl = sender.GetChildAtPoint(currentPos)

        If currentControl Is Nothing Then
            targetControl = sender
        Else
            targetControl = currentControl
        End If

        ' The tip is placed at the target's lower-left corner, just below the control, and is
        ' shown for 5000 milliseconds.
        pos = New Point(0, targetControl.Height)

        If TypeOf targetControl Is TextBox OrElse _
            TypeOf targetControl Is ComboBox OrElse _
            TypeOf targetControl Is ListBox OrElse _
            TypeOf targetControl Is CheckBox Then

            buf = Me.ToolTip1.GetToolTip(targetControl)

            ' Input controls with no tooltip text do nothing here, so the flag keeps its value
            ' until the pointer reaches a non-input area or leaves.
            If buf <> "" AndAlso buf.Length > 0 Then
                ' A tip is shown once and not repeated until the pointer leaves the control or passes
                ' over something that is not an input control.
                If f_ToolTip = False Then
                    ' ツールチップ表示
                    Me.ToolTip1.Show(buf, targetControl, pos, 5000)

                    ' ツールチップ表示中にする
                    f_ToolTip = True
                End If
            End If
        Else
            ' ツールチップ表示中でない
            f_ToolTip = False
        End If
    End Sub

    ''' <summary>
    ''' Switching Active off and on hides any tip currently shown. f_ToolTip is cleared as well.
    ''' </summary>
    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ToolTip1.Active = False
        Me.ToolTip1.Active = True
        f_ToolTip = False
    End Sub

    Private Sub SetTabOrder()
        ' Rebuilt on every InitProc into a new Collection with eleven entries: the nine amount
        ' boxes month by month, then Register and Close. DoKeyPress, DoChange and TopFocus receive
        ' this collection; fields outside it are not in it.
        m_tabOrder = New Collection
        m_tabOrder.Add(txtKihon1)
        m_tabOrder.Add(txtGenbutu1)
        m_tabOrder.Add(txtHikotei1)
        m_tabOrder.Add(txtKihon2)
        m_tabOrder.Add(txtGenbutu2)
        m_tabOrder.Add(txtHikotei2)
        m_tabOrder.Add(txtKihon3)
        m_tabOrder.Add(txtGenbutu3)
        m_tabOrder.Add(txtHikotei3)
        m_tabOrder.Add(cmdRegist)
        m_tabOrder.Add(cmdClose)
    End Sub
    Private Function endProc(ByVal endMode As endProcConstants) As Boolean
        ' The result is True unless the user declines to discard changes; callers such as
        ' FormClosing use False to stay open.
        endProc = True
        If endMode = endProcConstants.endExit Then
            ' 終了処理を行います
            ' 変更点をチェックします
            If IsScreenChange() = True Then
                ' 画面変更されている場合は変更破棄確認メッセージを表示します
                If CallUserMsg("UC_CANCEL_RECORD", "", "", "") = vbNo Then
                    ' ユーザーの破棄選択がキャンセルの場合は終了しません
                    endProc = False
                    Exit Function
                End If
            End If

            ' コレクションのクリア
            m_tabOrder = Nothing

            ' 間借りしたオブジェクトをクリアする
            m_screen = Nothing

            ' フォームを閉じます
            Call FrmClose(Me)

        Else

            ' 一覧画面に終了します
            ' 帳票テーブル変更をチェックします
            If IsTableChange() = True Then
                ' 画面変更されている場合は変更破棄確認メッセージを表示します
                If CallUserMsg("UC_CANCEL_TABLE", "標準報酬月額改定届情報", "", "") = vbNo Then
                    ' ユーザーの破棄選択がキャンセルの場合は終了しません
                    endProc = False
                    Exit Function
                End If
            End If

            ' アプリケーションを終了します
            Call AppQuit(Me)
        End If
    End Function

    ''' <summary>
    ''' Two-phase check: phase 1 stops at the first failing pass so that record-level checks never
    ''' run on input that failed basic checks; phase 2 runs every check, collects all errors in
    ''' chkErr and shows them together. Returns rcNormal on success.
    ''' </summary>
    Private Function Validate_Renamed() As rtnCodeConstants
        Dim chkErr As New clsValidateException
        Validate_Renamed = rtnCodeConstants.rcNormal

        ' エラーアイテムをクリアします
        Call ClearScreenError(m_screen)
        '==========================================================================================================
        ' (1).項目の単独チェック
        ' 処理中にエラーが発生(ユーザー入力エラー等)した場合はValidateExceptionをインクリメントします。
        '==========================================================================================================

        ' 画面単位の検証を行います(必須入力エラー、項目単独の関連チェック処理)
        Call ValidateScreen(Me, m_screen, chkErr)
        If chkErr.IsError_Renamed() = True Then
            ' エラーがあった場合: エラーメッセージを表示します
            Call chkErr.CallErrorMessage()
            Validate_Renamed = rtnCodeConstants.rcNormalError
            Exit Function
        End If

        ' レコード単位の検証を行います(項目関連チェック)
        Call ValidateRecord("21110", "txtIdoCode", m_screen, chkErr)
        '==========================================================================================================
        ' (2).レコードの相関チェック(入力項目と既存のＤＢ、入力項目同士、その他状態を元にしたエラーチェック)
        '==========================================================================================================

        Call ValidateInKanyuNo("学校記号番号", 1, m_screen, "txtSchoolNo", chkErr)
        Call ValidateMemberNo(m_screen, "txtMemberNo", chkErr)
        Call ValidateNameKana(m_screen, "txtMemberNameKana", chkErr)

        Call ValidateGYMD("加入者生年月日", m_screen, "cboBirthG", "txtBirthY", "txtBirthM", "txtBirthD", chkErr)

        ' The three month checks differ only in their fields, labels and last number (3, 2, 1),
        ' each tied to txtTaisyouYearGym; each month's date is checked together with its amounts
        ' and total.
        Call ValidateSanteiGYM("１月目算定基礎年月", m_screen, "txtTaisyouYearGym", "cboBase1G", "txtBase1Y", "txtBase1M", 3, chkErr)
        Call ValidateMonthSalaryHousyu(m_screen, "txtKihon1", "txtGenbutu1", "txtHikotei1", "txtTotal1", False, chkErr)

        Call ValidateSanteiGYM("２月目算定基礎年月", m_screen, "txtTaisyouYearGym", "cboBase2G", "txtBase2Y", "txtBase2M", 2, chkErr)
        Call ValidateMonthSalaryHousyu(m_screen, "txtKihon2", "txtGenbutu2", "txtHikotei2", "txtTotal2", False, chkErr)

        Call ValidateSanteiGYM("３月目算定基礎年月", m_screen, "txtTaisyouYearGym", "cboBase3G", "txtBase3Y", "txtBase3M", 1, chkErr)
        Call ValidateMonthSalaryHousyu(m_screen, "txtKihon3", "txtGenbutu3", "txtHikotei3", "txtTotal3", False, chkErr)

        ' ３ヶ月分そろってなければ
        Call ValidateAverage2(m_screen, "txtKihon1", "txtGenbutu1", "txtHikotei1", "txtTotal1", "txtKihon2", "txtGenbutu2", "txtHikotei2", "txtTotal2", "txtKihon3", "txtGenbutu3", "txtHikotei3", "txtTotal3", "txtAverageGaku", chkErr)

        If chkErr.IsError_Renamed() = True Then
            ' エラーがあった場合: エラーメッセージを表示します
            Call chkErr.CallErrorMessage()
            Validate_Renamed = rtnCodeConstants.rcNormalError
            Exit Function
        End If

        ' インスタンス破棄(必須)
        chkErr = Nothing
    End Function
    ''' <summary>
    ''' Copies m_screen values into the record and adds it to g_housyuList. Returns rcNormal on
    ''' success and rcNormalError when adding fails with error 9999; any other error is raised again
    ''' for the caller's trap.
    ''' </summary>
    Private Function AddScreen() As rtnCodeConstants
        Dim addRec As New clsHousyuRecord

        ' テーブル追加処理を行います
        ' レコードを生成します
        addRec = g_housyuRecord

        ' データを設定します ※ルーチン変更時修正箇所
        addRec.selectYM = GetItemValue(m_screen, "txtTaisyouYearGym")

        ' データを設定します ※ルーチン変更時修正箇所
        addRec.IdoCode = GetItemValue(m_screen, "txtIdoCode")

        addRec.SchoolNo = GetItemValue(m_screen, "txtSchoolNo")
        addRec.MemberNo = GetItemValue(m_screen, "txtMemberNo")

        addRec.MemberNameKana = GetItemValue(m_screen, "txtMemberNameKana")

        ' Era, year, month and day come from separate controls and are joined into one value by
        ' JoinGYMD; the three base months are joined the same way by JoinGYM.
        addRec.BirthGymd = JoinGYMD(GetItemValue(m_screen, "cboBirthG"), GetItemValue(m_screen, "txtBirthY"), GetItemValue(m_screen, "txtBirthM"), GetItemValue(m_screen, "txtBirthD"))

        addRec.BaseGym1 = JoinGYM(GetItemValue(m_screen, "cboBase1G"), GetItemValue(m_screen, "txtBase1Y"), GetItemValue(m_screen, "txtBase1M"))
        addRec.Kihon1 = GetItemValue(m_screen, "txtKihon1")
        addRec.Genbutu1 = GetItemValue(m_screen, "txtGenbutu1")
        addRec.Hikotei1 = GetItemValue(m_screen, "txtHikotei1")
        addRec.Total1 = GetItemValue(m_screen, "txtTotal1")

        addRec.BaseGym2 = JoinGYM(GetItemValue(m_screen, "cboBase2G"), GetItemValue(m_screen, "txtBase2Y"), GetItemValue(m_screen, "txtBase2M"))
        addRec.Kihon2 = GetItemValue(m_screen, "txtKihon2")
        addRec.Genbutu2 = GetItemValue(m_screen, "txtGenbutu2")
        addRec.Hikotei2 = GetItemValue(m_screen, "txtHikotei2")
        addRec.Total2 = GetItemValue(m_screen, "txtTotal2")

        addRec.BaseGym3 = JoinGYM(GetItemValue(m_screen, "cboBase3G"), GetItemValue(m_screen, "txtBase3Y"), GetItemValue(m_screen, "txtBase3M"))
        addRec.Kihon3 = GetItemValue(m_screen, "txtKihon3")
        addRec.Genbutu3 = GetItemValue(m_screen, "txtGenbutu3")
        addRec.Hikotei3 = GetItemValue(m_screen, "txtHikotei3")
        addRec.Total3 = GetItemValue(m_screen, "txtTotal3")

        addRec.Average = GetItemValue(m_screen, "txtAverageGaku")

        ' まいどの固定データはここで処理する
        If GetActionMode() = actionConstants.actNew Then
            ' 登録日時：新規の場合のみ
            addRec.createGymd = ""

            ' プログラムバージョン：新規の場合のみ
            addRec.version = GetAppVersion1()
        End If

        ' レコードを設定します
        On Error GoTo L0
        Call AddHousyuRecord(g_housyuList, addRec, GetActionMode())

        ' テーブル変更フラグを設定します
        Call SetTableChange()

        AddScreen = rtnCodeConstants.rcNormal

        ' インスタンス破棄
        addRec = Nothing
        Exit Function
L0:
        ' エラー処理
        Dim err As errObjType
        err = New errObjType
        ' The pending error is copied into err before it is examined, so ThrowError can raise it
        ' again unchanged.
        Call SaveError(err)
        If err.Number = 9999 Then
            ' ユーザー定義エラー
            AddScreen = rtnCodeConstants.rcNormalError
        Else
            ' それ以外はエラー
            Call ThrowError(err)
        End If
    End Function
End Class
