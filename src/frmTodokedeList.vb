' Drives a list screen that shows the records in m_screenList in the grid msgMemberList and sends
' the chosen row to one of four detail forms. The form is picked by g_keyTodokedeScreen.idoCode:
' 21010, 21110, 21120 or 21140. Most actions follow the same order: save the list position with
' SetCurListKey, do the work (Forward to a detail form, delete from the matching global list, or
' SaveTable), then rebuild the grid with SetList. The grid is cleared when IsCmdLocked is true and
' otherwise reshown with GetListkey. Grid row indexes start at 0 while m_screenList is addressed
' from 1, so handlers add 1 before indexing. Each handler either traps errors itself or calls
' Regist, which does; a trapped error is reported through CallSysErrMsg and the program ends with
' AppQuit.
Option Strict Off
Option Explicit On

Partial Friend Class frmTodokedeList
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"
    Private WithEvents linMnubar2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents linMnubar1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' Day part of the target date; only the 21010 branches of the two print handlers read it,
    ''' after the year and month boxes.
    ''' </summary>
    Public WithEvents txtTaisyouYearD As System.Windows.Forms.TextBox
    Public WithEvents lblTaisyouYearD As System.Windows.Forms.Label
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents cmdModify As System.Windows.Forms.Button
#End Region

	'画面毎に異なる

	Private Sub frmTodokedeList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '初期処理
        On Error GoTo err_Renamed

		' InitProc with initLoad does the screen's first setup; any error raised here is treated
		' as fatal and ends the application through the handler below.
		Call InitProc(initProcConstants.initLoad)

		Exit Sub
err_Renamed: 
		Call CallSysErrMsg(Me.Name, "Form_Load", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub

	''' <summary>
	''' All layout work is handed to ResizeForm; an error during resizing quits the program instead
	''' of leaving the form half laid out.
	''' </summary>
	Private Sub frmTodokedeList_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

		On Error GoTo err_Renamed

		Call ResizeForm(Me)

		Exit Sub
err_Renamed: 
		Call CallSysErrMsg(Me.Name, "Form_Resize", "重度のエラーが発生しました。")
		Call AppQuit(Me)
	End Sub

	Private Sub frmTodokedeList_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The incoming cancel state is kept so the error path can put it back after AppQuit.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

		On Error GoTo err_Renamed

		' Only a close started by the user runs EndProc; closes for any other CloseReason pass
		' through without it.
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ' EndProc returning False means the exit was refused, so the close is cancelled and
            ' the form stays open.
            If EndProc(endProcConstants.endExit) = False Then	'画面を終了する
                eventArgs.Cancel = True
            End If
		End If

		Exit Sub
err_Renamed: 
		Call CallSysErrMsg(Me.Name, "Form_QueryUnload", "重度のエラーが発生しました。")
		Call AppQuit(Me)
		eventArgs.Cancel = Cancel
	End Sub

    ''' <summary>
    ''' Shows the list: fields are formatted, copied into m_screen, validated, and the grid is then
    ''' cleared or filled depending on the check.
    ''' </summary>
    Private Sub cmdList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdList.Click

        Dim okcancel As Integer

        On Error GoTo err_Renamed

        ' Runs before GetScreenValue, so m_screen receives the field contents after
        ' FrontZeroAddFormat has changed them.
        Call FrontZeroAddFormat()

        '画面データ取得
        Call GetScreenValue(Me, m_screen)

        'バリデートチェック
        okcancel = Validate_Renamed()

        ' A result of 1 empties the grid; any other value shows it with an empty list key, unlike
        ' the later handlers, which pass GetListkey.
        If okcancel = 1 Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, "")
        End If

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "cmdList_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    ''' <summary>
    ''' Opens the detail form for the one selected row; ctrlId only labels error messages. The
    ''' current grid row becomes a 1-based list position, e.g. the third row has Index 2 and gives
    ''' selectIndex 3, which must not exceed m_screenList.count. Each idoCode branch fills its
    ''' screen from the record returned by CopyRecord, sets edit or new mode, saves the list key and
    ''' calls Forward.
    ''' </summary>
    Private Sub Regist(ByVal ctrlId As String)

        Dim selectIndex As Integer
        Dim syutokuItem As clsSyutokuRecord
        Dim housyuItem As clsHousyuRecord
        Dim kisoItem As clsKisoRecord
        Dim syoyoItem As clsSyoyoRecord

        On Error GoTo err_Renamed


        '選択されたレコードの内容を取得する
        '選択行インデックスを取得する
        selectIndex = msgMemberList.CurrentRow.Index + 1

        'レコードを取得する
        If selectIndex < 1 Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If
        ' A current row with no matching entry in m_screenList is handled like no selection at
        ' all.
        If m_screenList.count < selectIndex Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If

        '複数レコードが選択されていればメッセージを表示して終了
        If msgMemberList.SelectedRows.Count > 1 Then
            Call CallUserMsg("UC_MULTI_CHOICE_RECORD")
            Exit Sub
        End If

        ' The detail form, the action mode and any extra setup depend on idoCode; a code outside
        ' the four handled here is reported in the Else branch.
        If g_keyTodokedeScreen.idoCode = "21010" Then
            '選択コードが'21010'ならば、取得台帳を呼び出す

            syutokuItem = m_screenList.Item(selectIndex).CopyRecord
            Call SetSyutokuScreen(syutokuItem)
            '更新モードに設定
            Call SetActionMode(actionConstants.actEdit)
            Call SetCurListKey()
            Call Forward(frmTodokedeSyutoku, Me)

        ElseIf g_keyTodokedeScreen.idoCode = "21110" Then
            '選択コードが'21110'ならば、喪失台帳を呼び出す

            housyuItem = m_screenList.Item(selectIndex).CopyRecord

            ' A record that is already registered opens in edit mode; otherwise it opens as new,
            ' with its three base months filled first.
            If housyuItem.IsRegist = True Then
                Call SetActionMode(actionConstants.actEdit)
            Else
                ' Each base month is ToLastMonth of the one after it, so they are filled from
                ' BaseGym3 down to BaseGym1. With selectYM in April they would be March, February
                ' and January. This must happen before SetHousyuScreen so the screen receives
                ' them.
                housyuItem.BaseGym3 = ToLastMonth(housyuItem.selectYM)
                housyuItem.BaseGym2 = ToLastMonth(housyuItem.BaseGym3)
                housyuItem.BaseGym1 = ToLastMonth(housyuItem.BaseGym2)
                Call SetActionMode(actionConstants.actNew)
            End If

            Call SetHousyuScreen(housyuItem)

            Call SetCurListKey()

            Call Forward(frmTodokedeHousyu, Me)

        ElseIf g_keyTodokedeScreen.idoCode = "21120" Then
            '選択コードが'21120'ならば、基礎情報台帳を表示する

            kisoItem = m_screenList.Item(selectIndex).CopyRecord
            Call SetKisoScreen(kisoItem)

            ' Here the screen is filled before the mode is chosen, while the 21110 branch chooses
            ' the mode first.
            If kisoItem.IsRegist = True Then
                Call SetActionMode(actionConstants.actEdit)
            Else
                Call SetActionMode(actionConstants.actNew)
            End If

            Call SetCurListKey()

            Call Forward(frmTodokedeKiso, Me)

        ElseIf g_keyTodokedeScreen.idoCode = "21140" Then
            '選択コードが'21140'ならば、所要台帳を呼び出す

            syoyoItem = m_screenList.Item(selectIndex).CopyRecord
            Call SetSyoyoScreen(syoyoItem)
            If syoyoItem.IsRegist = True Then
                Call SetActionMode(actionConstants.actEdit)

            Else
                Call SetActionMode(actionConstants.actNew)
            End If

            Call SetCurListKey()

            Call Forward(frmTodokedeSyoyo, Me)


        Else
            ' ctrlId is joined to the method name so the message shows which control called
            ' Regist.
            Call CallExceptionMsg(Me.Name, ctrlId & "_Regist", "条件が不正です。異動コード = " & g_keyTodokedeScreen.idoCode)
            Call Exception(9999)
        End If

        ' After Forward returns, the grid is rebuilt at the list key saved by SetCurListKey, or
        ' cleared when IsCmdLocked reports true.
        If IsCmdLocked() = True Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())
        End If

        syutokuItem = Nothing
        housyuItem = Nothing
        kisoItem = Nothing
        syoyoItem = Nothing

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, ctrlId & "_Regist", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ''' <summary>
    ''' Always starts a new record on frmTodokedeSyutoku, whatever the current idoCode. The record
    ''' gets the school number, and the selected year goes into both selectYMD and GetGymd.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        Dim selectItem As clsSyutokuRecord

        On Error GoTo err_Renamed

        'レコードを追加する
        selectItem = New clsSyutokuRecord
        selectItem.SchoolNo = g_keyTodokedeScreen.schoolNo
        selectItem.selectYMD = g_keyTodokedeScreen.selectYear
        selectItem.GetGymd = g_keyTodokedeScreen.selectYear
        Call SetSyutokuScreen(selectItem)
        Call SetActionMode(actionConstants.actNew)

        Call SetCurListKey()
        Call Forward(frmTodokedeSyutoku, Me)

        If IsCmdLocked() = True Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())
        End If
        selectItem = Nothing
        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "cmdNew_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ''' <summary>
    ''' cmdModify, cmdRegist and the grid double-click all share Regist; they differ only in the
    ''' label passed for error messages.
    ''' </summary>
    Private Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click


        '処理
        Call Regist("cmdModify")


    End Sub

    Private Sub cmdRegist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegist.Click

        Call Regist("cmdRegist")

    End Sub

    Private Sub msgMemberList_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Call Regist("msgMemberList")

    End Sub

    ''' <summary>
    ''' Deletes every selected row from the global list that matches idoCode, after the user
    ''' confirms. It then reports the deleted and skipped counts and rebuilds the grid.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click


        '処理
        Dim answer As Integer
        Dim delkey As Integer
        Dim i As Integer
        Dim selectToIndex As Integer
        Dim selectFromIndex As Integer
        Dim delcnt As Integer
        Dim nodelcnt As Integer

        On Error GoTo err_Renamed

        '選択されたレコードを削除する
        '選択行(開始、終了)インデックスを取得する
        If msgMemberList.SelectedRows.Count = 0 Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If
        ' Both bounds start from the first and last entries of SelectedRows, which follow
        ' selection order, not row order; the loop below turns them into the true extremes.
        selectToIndex = msgMemberList.SelectedRows(msgMemberList.SelectedRows.Count - 1).Index + 1
        selectFromIndex = msgMemberList.SelectedRows(0).Index + 1

        '開始と終了が逆だったときの対応（選択順なので、すべての選択行から最小と最大を取る）
        For i = 0 To msgMemberList.SelectedRows.Count - 1
            If msgMemberList.SelectedRows(i).Index + 1 < selectToIndex Then selectToIndex = msgMemberList.SelectedRows(i).Index + 1
            If msgMemberList.SelectedRows(i).Index + 1 > selectFromIndex Then selectFromIndex = msgMemberList.SelectedRows(i).Index + 1
        Next i

        'レコードを取得する
        If selectToIndex < 1 Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If
        ' The lowest row must fall inside m_screenList; the highest is instead cut down to the
        ' count, so a selection running past the list's end still deletes the rows that exist.
        If m_screenList.count < selectToIndex Then
            Call CallUserMsg("UC_NO_CHOICE_RECORD")
            Exit Sub
        End If

        '選択範囲がリストのレコード数を越えている場合は超えないように補正する
        If m_screenList.count < selectFromIndex Then
            selectFromIndex = m_screenList.count
        End If
        ' Only a vbNo answer stops the delete; any other reply goes ahead.
        answer = CallUserMsg("UC_CLEAR_RECORD")

        If answer = vbNo Then
            Exit Sub
        End If

        ' The list key is saved before anything is deleted, so the final SetList can reshow the
        ' grid with GetListkey.
        Call SetCurListKey()
        delcnt = 0
        nodelcnt = 0

        ' Walks from the highest row down to the lowest and checks each row's Selected flag, so
        ' unselected rows inside the range are skipped.
        For i = selectFromIndex To selectToIndex Step -1

            If msgMemberList.Rows(i - 1).Selected Then

                '選択されている場合はその行を削除する

                delkey = GetRecordID(i)
                ' A record ID of 0 is not deleted and counts toward nodelcnt instead.
                If delkey <> 0 Then

                    '取得台帳削除
                    If g_keyTodokedeScreen.idoCode = "21010" Then
                        g_syutokuList.Delete(delkey)
                        delcnt = delcnt + 1
                        '喪失台帳削除
                    ElseIf g_keyTodokedeScreen.idoCode = "21110" Then
                        g_housyuList.Delete(delkey)
                        delcnt = delcnt + 1

                        '基礎情報台帳削除
                    ElseIf g_keyTodokedeScreen.idoCode = "21120" Then
                        g_kisoList.Delete(delkey)
                        delcnt = delcnt + 1

                        '所要台帳削除
                    ElseIf g_keyTodokedeScreen.idoCode = "21140" Then
                        g_syoyoList.Delete(delkey)
                        delcnt = delcnt + 1

                    Else
                        Call CallExceptionMsg(Me.Name, "cmdDelete_Click", "条件が不正です。異動コード = " & g_keyTodokedeScreen.idoCode)
                        Call Exception(9999)
                    End If
                Else
                    nodelcnt = nodelcnt + 1

                End If

            End If

        Next i

        ' With no skipped rows only the deleted count is shown; otherwise both counts are
        ' reported.
        If nodelcnt = 0 Then
            Call CallUserMsg("UC_RESULT_CLEAR_COUNT", delcnt)
        Else
            Call CallUserMsg("UC_RESULT_UNCLEAR_COUNT", delcnt, nodelcnt)
        End If
        Call SetTableChange()

        If IsCmdLocked() = True Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())

        End If
        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "cmdDelete_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub
    ''' <summary>
    ''' Saves and then ends the screen; a SaveTable result of 1 stops here and leaves the form open.
    ''' </summary>
    Private Sub cmdSaveEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveEnd.Click

        Dim ret As Integer

        '処理
        On Error GoTo err_Renamed
        ret = SaveTable
        If ret = 1 Then
            Exit Sub
        End If

        ret = EndProc(endProcConstants.endExit)

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "cmdSaveEnd_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        'キャンセル
        On Error GoTo err_Renamed
        Call EndProc(endProcConstants.endExit)
        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "cmdCancel_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ''' <summary>
    ''' Takes the report type and period from cboIdoType, not from g_keyTodokedeScreen.idoCode, so
    ''' printing follows whatever the combo shows. Each code picks a REPORTTYPE entry and a date
    ''' precision: year and month for 21140 and 21110, year only for 21120, year, month and day for
    ''' 21010. A code outside these leaves both strings as vbNullString.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click


        Dim reportType As String = vbNullString
        Dim pramKijyun As String = vbNullString
        On Error GoTo err_Renamed

        Select Case GetComboValue(Me.cboIdoType)
            Case "21140"
                '所要台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "6")
                pramKijyun = ToJNentuki(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text & txtTaisyouYearM.Text)
            Case "21120"
                '基礎情報台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "5")
                ' Mid keeps all but the last character of the ToJNendo result, e.g. a
                ' five-character result becomes its first four.
                pramKijyun = ToJNendo(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text)
                '日末を除く
                pramKijyun = Mid(pramKijyun, 1, Len(pramKijyun) - 1)
            Case "21110"
                '喪失台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "4")
                pramKijyun = ToJNentuki(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text & txtTaisyouYearM.Text)
            Case "21010"
                '取得台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "3")
                pramKijyun = ToJNentukihi(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text & txtTaisyouYearM.Text & txtTaisyouYearD.Text)
        End Select

        Call PrintReport(Me, m_reportListData, reportType, pramKijyun)

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "cmdPrint_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

    ''' <summary>
    ''' Saves without closing, then rebuilds the grid; a SaveTable result of 1 skips the refresh.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        Dim ret As Integer

        'ファイル（保存）

        '処理
        On Error GoTo err_Renamed

        ret = SaveTable

        If ret = 1 Then
            Exit Sub
        End If

        Call SetCurListKey()

        If IsCmdLocked() = True Then
            Call SetList(listConstants.lstClear, "")
        Else
            Call SetList(listConstants.lstShow, GetListkey())
        End If

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuSave_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    ''' <summary>
    ''' Builds the same report as cmdPrint_Click, but first requires cmdPrint.Enabled, so the menu
    ''' cannot print while the button is disabled.
    ''' </summary>
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click


        Dim reportType As String = vbNullString
        Dim pramKijyun As String = vbNullString
        'ファイル（印刷）

        '処理
        On Error GoTo err_Renamed

        '「印刷」ボタンのEnabledプロパティを調べる
        If Me.cmdPrint.Enabled = False Then
            'リストを表示されていない場合
            Call CallUserMsg("UC_NO_DISPLAY_LIST")
            Exit Sub
        End If

        Select Case GetComboValue(Me.cboIdoType)
            Case "21140"
                '所要台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "6")
                pramKijyun = ToJNentuki(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text & txtTaisyouYearM.Text)
            Case "21120"
                '基礎情報台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "5")
                pramKijyun = ToJNendo(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text)
                '日末を除く
                pramKijyun = Mid(pramKijyun, 1, Len(pramKijyun) - 1)
            Case "21110"
                '喪失台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "4")
                pramKijyun = ToJNentuki(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text & txtTaisyouYearM.Text)
            Case "21010"
                '取得台帳の場合
                reportType = GetNameByCode("REPORTTYPE", "3")
                pramKijyun = ToJNentukihi(GetComboValue(cboTaisyouYearG) & txtTaisyouYearY.Text & txtTaisyouYearM.Text & txtTaisyouYearD.Text)
        End Select

        Call PrintReport(Me, m_reportListData, reportType, pramKijyun)

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuPrint_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    ''' <summary>
    ''' Close passes endExit and Exit passes endQuit; how they differ is decided inside EndProc.
    ''' </summary>
    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click

        'ファイル（閉じる）
        On Error GoTo err_Renamed
        Call EndProc(endProcConstants.endExit)
        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuClose_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        'ファイル（終了）
        On Error GoTo err_Renamed
        Call EndProc(endProcConstants.endQuit)
        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuExit_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click

        'ノーマルタイプモードのときはクリップボードにデータを退避
        On Error GoTo err_Renamed
        ' Cut, copy and paste act on Me.ActiveControl, the control that has focus when the menu
        ' item is chosen.
        Call mnuEditCut(Me.ActiveControl)


        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuCut_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)
    End Sub

    Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click

        '編集（コピー）
        On Error GoTo err_Renamed

        Call mnuEditCopy(Me.ActiveControl)

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuCopy_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)


    End Sub

    Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click

        '編集（貼り付け）
        On Error GoTo err_Renamed

        Call mnuEditPaste(Me.ActiveControl)

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuPaste_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)


    End Sub

    Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click


        On Error GoTo err_Renamed

        ' The screen is reset through InitProc with initClear, then TopFocus uses m_tabOrder to
        ' place the focus.
        Call InitProc(initProcConstants.initClear)

        Call TopFocus(m_tabOrder)

        Exit Sub
err_Renamed:
        Call CallSysErrMsg(Me.Name, "mnuClear_Click", "重度のエラーが発生しました。")
        Call AppQuit(Me)

    End Sub

End Class
