' Fills the member grid msgMemberList and a parallel print collection m_reportListData from a list
' of one of four record classes, chosen by the ido code in g_keyTodokedeScreen. It also sets which
' command buttons are enabled and visible, saves the four global tables, loads the combo boxes and
' copies the search keys from the controls into g_keyTodokedeScreen. SetKeyInput writes the ido
' code that SetListData later branches on. SetListData must run before SetCommand, because outside
' code "21010" the print controls depend on how many rows SetListData placed in m_reportListData.
Option Strict Off
Option Explicit On

Imports System.Globalization

Partial Friend Class frmTodokedeList
    Inherits System.Windows.Forms.Form

    '************************************************************************************************
    '　処理概要：届出一覧画面クラス
    '　関数一覧：(Private)
    '　　　　　：SetListData
    '　　　　　：SetCommand
    '　　　　　：GetRecordID
    '　　　　　：SetCombo
    '　　　　　：SetKeyInput
    '************************************************************************************************

    '************************************************************************************************
    '　処理概要：一覧データ設定（１学校）
    '　関数名　：Sub SetListData(ByRef screenList As Object, Optional ByVal lstKey As String = "")
    '　処理　　：
    '　戻り値　：無し
    '　備考　　：
    '************************************************************************************************

    Private Sub SetListData(ByRef screenList As Object, Optional ByVal lstKey As String = "")

        'IN:screen
        'OUT:なし
        'RET:なし
        Dim rc As Integer
        Dim cnt As Integer
        Dim slctDataCnt As Integer
        ' Only one of these four record variables is used in a call, because a single branch of
        ' the ido-code test runs for every item in the list.
        Dim syutokuRecord As clsSyutokuRecord
        Dim housyuRecord As clsHousyuRecord
        Dim kisoRecord As clsKisoRecord
        Dim syoyoRecord As clsSyoyoRecord
        Dim lineData() As String

        ' The print collection is rebuilt on every call, so report rows from an earlier listing
        ' never carry over.
        m_reportListData = New Collection

        ' Row 0 is selected when lstKey is empty or matches no record's primary key.
        slctDataCnt = 0

        ' Scroll bars are turned off while the cells are written and set back to Both after the
        ' loop.
        msgMemberList.ScrollBars = ScrollBars.None

        ' screenList is late-bound, so count and Item are resolved at run time and items are read
        ' from 1 to count. This method writes only into existing grid rows, so the grid must
        ' already hold at least count rows or Rows(cnt - 1) fails.
        rc = screenList.count
        For cnt = 1 To rc

            ' The branch is picked once from the key's ido code, not from each record. Every item
            ' is cast to that branch's class, so a list holding another class makes CType fail.
            If g_keyTodokedeScreen.idoCode = "21010" Then
                syutokuRecord = CType(screenList.Item(cnt), clsSyutokuRecord)

                '履歴番号毎に、新再継をリストビューに表示する
                Select Case syutokuRecord.IdoCode
                    ' The row header shows the record's own ido code as a single mark: "21010"
                    ' gives 新, "21020" gives 継, "21030" gives 再, and any other code gives a blank.
                    Case "21010"
                        msgMemberList.Rows(cnt - 1).HeaderCell.Value = "新"
                    Case "21020"
                        msgMemberList.Rows(cnt - 1).HeaderCell.Value = "継"
                    Case "21030"
                        msgMemberList.Rows(cnt - 1).HeaderCell.Value = "再"
                    Case Else
                        msgMemberList.Rows(cnt - 1).HeaderCell.Value = ""
                End Select

                With syutokuRecord
                    ' The grid uses columns 0 to 16 in an order that differs from the report
                    ' array. For example, KisonenNo is grid column 4 but lineData(12), and Telno
                    ' appears only in the report.
                    msgMemberList.Item(0, cnt - 1).Value = .MemberNameKana
                    msgMemberList.Item(1, cnt - 1).Value = .MemberNameKanji
                    msgMemberList.Item(2, cnt - 1).Value = DoDataFormat(.BirthGymd)
                    msgMemberList.Item(3, cnt - 1).Value = GetNameByCode("SEX", .Sex)
                    msgMemberList.Item(4, cnt - 1).Value = .KisonenNo
                    msgMemberList.Item(5, cnt - 1).Value = .Myno
                    msgMemberList.Item(6, cnt - 1).Value = DoDataFormat(.GetGymd)
                    msgMemberList.Item(7, cnt - 1).Value = .JzKanyuNo
                    msgMemberList.Item(8, cnt - 1).Value = .Kihon
                    msgMemberList.Item(9, cnt - 1).Value = .Genbutu
                    msgMemberList.Item(10, cnt - 1).Value = .Hikotei
                    msgMemberList.Item(11, cnt - 1).Value = .Total
                    msgMemberList.Item(12, cnt - 1).Value = ToPostNo(.Post)
                    msgMemberList.Item(13, cnt - 1).Value = .AddressKana1 & .AddressKana2 & .AddressKana3
                    msgMemberList.Item(14, cnt - 1).Value = .AddressKanji1 & .AddressKanji2 & .AddressKanji3
                    msgMemberList.Item(15, cnt - 1).Value = DoDataFormat(.registGymd)
                    msgMemberList.Item(16, cnt - 1).Value = DoDataFormat(.createGymd)

                    ' The match stores a zero-based grid row. If several records share the key,
                    ' the last one wins.
                    If lstKey = .GetPrimaryKey Then
                        slctDataCnt = cnt - 1
                    End If

                    ' ReDim without Preserve allocates a new 20-element array (0 to 19) for each
                    ' row, so the arrays added to the collection never share storage.
                    ReDim lineData(19)
                    ' This branch stores each record's own ido code, while the other branches
                    ' store a fixed literal code.
                    lineData(0) = .IdoCode
                    lineData(1) = .SchoolNo
                    lineData(2) = .MemberNameKana
                    lineData(3) = .MemberNameKanji
                    lineData(4) = DoDataFormat(.BirthGymd)
                    lineData(5) = GetNameByCode("SEX", .Sex)
                    lineData(6) = DoDataFormat(.GetGymd)
                    lineData(7) = .Kihon
                    lineData(8) = .Genbutu
                    lineData(9) = .Hikotei
                    lineData(10) = .Total
                    lineData(11) = .JzKanyuNo
                    lineData(12) = .KisonenNo
                    lineData(13) = .Telno
                    lineData(14) = .Myno
                    lineData(15) = ToPostNo(.Post)
                    lineData(16) = .AddressKana1 & .AddressKana2 & .AddressKana3
                    lineData(17) = .AddressKanji1 & .AddressKanji2 & .AddressKanji3
                    lineData(18) = DoDataFormat(.registGymd)
                    lineData(19) = DoDataFormat(.createGymd)
                    m_reportListData.Add(lineData)
                End With

            ElseIf g_keyTodokedeScreen.idoCode = "21110" Then

                ' For code "21110", each item must be a clsHousyuRecord.
                housyuRecord = CType(screenList.Item(cnt), clsHousyuRecord)

                ' IIf evaluates both results before choosing one. A registered record gets the
                ' mark 登 in its row header, and any other record gets a blank.
                msgMemberList.Rows(cnt - 1).HeaderCell.Value = IIf(housyuRecord.IsRegist(), "登", "")
                With housyuRecord
                    ' School number and member number are joined into one cell with no separator.
                    msgMemberList.Item(0, cnt - 1).Value = .SchoolNo & .MemberNo
                    msgMemberList.Item(1, cnt - 1).Value = .MemberNameKana
                    msgMemberList.Item(2, cnt - 1).Value = DoDataFormat(.BirthGymd)
                    msgMemberList.Item(3, cnt - 1).Value = DoDataFormat(.BaseGym1)
                    msgMemberList.Item(4, cnt - 1).Value = .Kihon1
                    msgMemberList.Item(5, cnt - 1).Value = .Genbutu1
                    msgMemberList.Item(6, cnt - 1).Value = .Hikotei1
                    msgMemberList.Item(7, cnt - 1).Value = .Total1
                    msgMemberList.Item(8, cnt - 1).Value = DoDataFormat(.BaseGym2)
                    msgMemberList.Item(9, cnt - 1).Value = .Kihon2
                    msgMemberList.Item(10, cnt - 1).Value = .Genbutu2
                    msgMemberList.Item(11, cnt - 1).Value = .Hikotei2
                    msgMemberList.Item(12, cnt - 1).Value = .Total2
                    msgMemberList.Item(13, cnt - 1).Value = DoDataFormat(.BaseGym3)
                    msgMemberList.Item(14, cnt - 1).Value = .Kihon3
                    msgMemberList.Item(15, cnt - 1).Value = .Genbutu3
                    msgMemberList.Item(16, cnt - 1).Value = .Hikotei3
                    msgMemberList.Item(17, cnt - 1).Value = .Total3
                    msgMemberList.Item(18, cnt - 1).Value = .Average
                    msgMemberList.Item(19, cnt - 1).Value = DoDataFormat(.createGymd)

                    If lstKey = .GetPrimaryKey Then
                        slctDataCnt = cnt - 1
                    End If

                    ' Only registered records reach the report, so m_reportListData.Count can be
                    ' smaller than the number of grid rows. For example, 5 records with 2
                    ' registered give 2 report rows, and 0 registered disables printing in
                    ' SetCommand.
                    If .IsRegist = True Then
                        ' Twenty-one elements (0 to 20), with the fixed code at position 0 and the
                        ' date it created at position 20.
                        ReDim lineData(20)
                        lineData(0) = "21110"
                        lineData(1) = .SchoolNo & .MemberNo
                        lineData(2) = .MemberNameKana
                        lineData(3) = DoDataFormat(.BirthGymd)
                        lineData(4) = DoDataFormat(.BaseGym1)
                        lineData(5) = .Kihon1
                        lineData(6) = .Genbutu1
                        lineData(7) = .Hikotei1
                        lineData(8) = .Total1
                        lineData(9) = DoDataFormat(.BaseGym2)
                        lineData(10) = .Kihon2
                        lineData(11) = .Genbutu2
                        lineData(12) = .Hikotei2
                        lineData(13) = .Total2
                        lineData(14) = DoDataFormat(.BaseGym3)
                        lineData(15) = .Kihon3
                        lineData(16) = .Genbutu3
                        lineData(17) = .Hikotei3
                        lineData(18) = .Total3
                        lineData(19) = .Average
                        lineData(20) = DoDataFormat(.createGymd)
                        m_reportListData.Add(lineData)
                    End If
                End With


            ElseIf g_keyTodokedeScreen.idoCode = "21120" Then
                ' For code "21120", each item must be a clsKisoRecord. Unlike code "21110", every
                ' record is added to the report whether or not it is registered.
                kisoRecord = CType(screenList.Item(cnt), clsKisoRecord)
                msgMemberList.Rows(cnt - 1).HeaderCell.Value = IIf(kisoRecord.IsRegist(), "登", "")
                With kisoRecord
                    msgMemberList.Item(0, cnt - 1).Value = .schoolNo & .memberNo
                    msgMemberList.Item(1, cnt - 1).Value = .nameKana
                    msgMemberList.Item(2, cnt - 1).Value = DoDataFormat(.birthGymd)
                    msgMemberList.Item(3, cnt - 1).Value = .kihon4
                    msgMemberList.Item(4, cnt - 1).Value = .genbutu4
                    msgMemberList.Item(5, cnt - 1).Value = .hikotei4
                    msgMemberList.Item(6, cnt - 1).Value = .total4
                    msgMemberList.Item(7, cnt - 1).Value = .kihon5
                    msgMemberList.Item(8, cnt - 1).Value = .genbutu5
                    msgMemberList.Item(9, cnt - 1).Value = .hikotei5
                    msgMemberList.Item(10, cnt - 1).Value = .total5
                    msgMemberList.Item(11, cnt - 1).Value = .kihon6
                    msgMemberList.Item(12, cnt - 1).Value = .genbutu6
                    msgMemberList.Item(13, cnt - 1).Value = .hikotei6
                    msgMemberList.Item(14, cnt - 1).Value = .total6
                    msgMemberList.Item(15, cnt - 1).Value = .averageGaku
                    msgMemberList.Item(16, cnt - 1).Value = DoDataFormat(.nonWorkStratGym)
                    msgMemberList.Item(17, cnt - 1).Value = .averageGakuNen
                    msgMemberList.Item(18, cnt - 1).Value = DoDataFormat(.createGymd)

                    If lstKey = .GetPrimaryKey Then
                        slctDataCnt = cnt - 1
                    End If

                    ' Twenty elements (0 to 19). The report keeps the same field order as grid
                    ' columns 0 to 18, shifted by one position because the code takes slot 0.
                    ReDim lineData(19)
                    lineData(0) = "21120"
                    lineData(1) = .schoolNo & .memberNo
                    lineData(2) = .nameKana
                    lineData(3) = DoDataFormat(.birthGymd)
                    lineData(4) = .kihon4
                    lineData(5) = .genbutu4
                    lineData(6) = .hikotei4
                    lineData(7) = .total4
                    lineData(8) = .kihon5
                    lineData(9) = .genbutu5
                    lineData(10) = .hikotei5
                    lineData(11) = .total5
                    lineData(12) = .kihon6
                    lineData(13) = .genbutu6
                    lineData(14) = .hikotei6
                    lineData(15) = .total6
                    lineData(16) = .averageGaku
                    lineData(17) = DoDataFormat(.nonWorkStratGym)
                    lineData(18) = .averageGakuNen
                    lineData(19) = DoDataFormat(.createGymd)
                    m_reportListData.Add(lineData)
                End With

            ElseIf g_keyTodokedeScreen.idoCode = "21140" Then
                ' For code "21140", each item must be a clsSyoyoRecord, and every record is added
                ' to the report.
                syoyoRecord = CType(screenList.Item(cnt), clsSyoyoRecord)
                msgMemberList.Rows(cnt - 1).HeaderCell.Value = IIf(syoyoRecord.IsRegist(), "登", "")
                With syoyoRecord
                    msgMemberList.Item(0, cnt - 1).Value = .schoolNo & .memberNo
                    msgMemberList.Item(1, cnt - 1).Value = .nameKana
                    msgMemberList.Item(2, cnt - 1).Value = DoDataFormat(.birthGymd)
                    msgMemberList.Item(3, cnt - 1).Value = .sikyuuGaku
                    ' ToBoolean falls back to False, so a flag that cannot be read shows as blank
                    ' instead of ○.
                    msgMemberList.Item(4, cnt - 1).Value = IIf(ToBoolean(.syouyo, False), "○", "")
                    msgMemberList.Item(5, cnt - 1).Value = IIf(ToBoolean(.sonota1, False), "○", "")
                    msgMemberList.Item(6, cnt - 1).Value = IIf(ToBoolean(.sonota2, False), "○", "")
                    msgMemberList.Item(7, cnt - 1).Value = DoDataFormat(.createGymd)

                    If lstKey = .GetPrimaryKey Then
                        slctDataCnt = cnt - 1
                    End If

                    ' Nine elements (0 to 8), mirroring grid columns 0 to 7 after the code at slot
                    ' 0.
                    ReDim lineData(8)
                    lineData(0) = "21140"
                    lineData(1) = .schoolNo & .memberNo
                    lineData(2) = .nameKana
                    lineData(3) = DoDataFormat(.birthGymd)
                    lineData(4) = .sikyuuGaku
                    lineData(5) = IIf(ToBoolean(.syouyo, False), "○", "")
                    lineData(6) = IIf(ToBoolean(.sonota1, False), "○", "")
                    lineData(7) = IIf(ToBoolean(.sonota2, False), "○", "")
                    lineData(8) = DoDataFormat(.createGymd)
                    m_reportListData.Add(lineData)
                End With

            End If


        Next cnt

        msgMemberList.ScrollBars = ScrollBars.Both

        '選択データ
        If m_screenList.count > 0 Then
            ' Column 1 of the matched row becomes the current cell. The emptiness test reads
            ' m_screenList rather than the screenList argument, and when it is empty no cell is
            ' current.
            msgMemberList.CurrentCell = msgMemberList.Item(1, slctDataCnt)
        Else
            msgMemberList.CurrentCell = Nothing
        End If

        Dim col As DataGridViewColumn
        ' Every column is made unsortable, so grid row n - 1 keeps matching list item n, the
        ' position used elsewhere in this class to look up records.
        For Each col In msgMemberList.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next


        ' The local record references are cleared before the method returns.
        syutokuRecord = Nothing
        housyuRecord = Nothing
        kisoRecord = Nothing
        syoyoRecord = Nothing

    End Sub

    '************************************************************************************************
    '　処理概要：コマンドボタンを設定する
    '　関数名　：Sub SetCommand()
    '　処理　　：
    '　戻り値　：無し
    '　備考　　：
    '************************************************************************************************
    Private Sub SetCommand()

        ' Reads the combo box, not g_keyTodokedeScreen, so the buttons follow the ido type
        ' currently selected, even before a new search runs.
        Dim idoTypeStr As String

        ' In the locked state the grid is disabled and has no current cell. Only the list, OK and
        ' cancel buttons stay usable, and printing and every record action are off.
        If IsCmdLocked() = True Then
            cmdList.Enabled = True                    ' 一覧コマンドボタンの使用可
            msgMemberList.Enabled = False             ' 一覧の使用不可
            msgMemberList.CurrentCell = Nothing
            cmdSaveEnd.Enabled = True                 ' ＯＫコマンドボタンの使用可
            cmdCancel.Enabled = True                  ' キャンセルコマンドボタンの使用可
            cmdPrint.Enabled = False                   ' 印刷コマンドボタンの使用不可
            cmdNew.Enabled = False
            cmdModify.Enabled = False
            cmdRegist.Enabled = False
            cmdDelete.Enabled = False
            mnuPrint.Enabled = False
        Else

            idoTypeStr = GetComboValue(cboIdoType)

            ' Code "21010" allows new, modify and delete but never register. New stays enabled
            ' even when the list is empty.
            If idoTypeStr = "21010" Then
                If (m_screenList.count > 0) Then
                    msgMemberList.Visible = True            ' 一覧の表示
                    mnuPrint.Enabled = True                 ' 印刷メニューの使用可
                    cmdPrint.Enabled = True                  ' 印刷コマンドボタンの使用可
                    cmdNew.Enabled = True
                    cmdModify.Enabled = True
                    cmdRegist.Enabled = False
                    cmdDelete.Enabled = True
                Else
                    msgMemberList.Enabled = False
                    msgMemberList.CurrentCell = Nothing
                    mnuPrint.Enabled = False         ' 印刷メニューの使用不可
                    cmdPrint.Enabled = False   ' 印刷コマンドボタンの使用不可
                    cmdNew.Enabled = True
                    cmdModify.Enabled = False
                    cmdRegist.Enabled = False
                    cmdDelete.Enabled = False
                End If
            Else
                ' For every other code, register and delete are enabled when rows exist, and new
                ' and modify stay off.
                If (m_screenList.count > 0) Then
                    msgMemberList.Visible = True            ' 一覧の表示
                    ' Printing follows the report row count built by SetListData, not the grid row
                    ' count. For code "21110" this means it follows how many registered records
                    ' exist.
                    If m_reportListData.Count > 0 Then
                        mnuPrint.Enabled = True         ' 印刷メニューの使用可
                        cmdPrint.Enabled = True   ' 印刷コマンドボタンの使用可
                    Else
                        mnuPrint.Enabled = False         ' 印刷メニューの使用不可
                        cmdPrint.Enabled = False   ' 印刷コマンドボタンの使用不可
                    End If
                    cmdNew.Enabled = False
                    cmdModify.Enabled = False
                    cmdRegist.Enabled = True
                    cmdDelete.Enabled = True
                Else
                    msgMemberList.Enabled = False
                    msgMemberList.CurrentCell = Nothing
                    mnuPrint.Enabled = False         ' 印刷メニューの使用不可
                    cmdPrint.Enabled = False   ' 印刷コマンドボタンの使用不可
                    cmdNew.Enabled = False
                    cmdModify.Enabled = False
                    cmdRegist.Enabled = False
                    cmdDelete.Enabled = False
                End If
            End If

            ' The list button is disabled and OK gets focus in both unlocked cases, whether or not
            ' rows exist.
            cmdList.Enabled = False                   ' 一覧コマンドボタンの使用不可

            cmdSaveEnd.Select()                       ' ＯＫコマンドボタンを選択状態にする

        End If

        ' Visibility is set even in the locked state. Codes "21110", "21120" and "21140" show
        ' register and hide new and modify, and any other code does the reverse.
        idoTypeStr = GetComboValue(cboIdoType)

        Select Case idoTypeStr
            Case "21140"
                ' 更新ボタン
                cmdNew.Visible = False

                ' 修正ボタン
                cmdModify.Visible = False

                ' 登録ボタン
                cmdRegist.Visible = True

            Case "21120"
                ' 更新ボタン
                cmdNew.Visible = False

                ' 修正ボタン
                cmdModify.Visible = False

                ' 登録ボタン
                cmdRegist.Visible = True

            Case "21110"
                ' 更新ボタン
                cmdNew.Visible = False

                ' 修正ボタン
                cmdModify.Visible = False

                ' 登録ボタン
                cmdRegist.Visible = True

            Case Else
                ' 更新ボタン
                cmdNew.Visible = True

                ' 修正ボタン
                cmdModify.Visible = True

                ' 登録ボタン
                cmdRegist.Visible = False

        End Select


    End Sub

    ''' <summary>
    ''' Returns the ID of the m_screenList item at index when that item is registered, and 0
    ''' otherwise. Item, IsRegist and ID are late-bound, and index uses m_screenList's own
    ''' numbering.
    ''' </summary>
    Private Function GetRecordID(ByVal index As Integer) As Integer

        If m_screenList.Item(index).IsRegist Then
            Return m_screenList.Item(index).ID
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Asks for confirmation only when IsTableChange reports a change. Answering No returns
    ''' rcNormalError and saves nothing. Otherwise the four global lists are refreshed and written
    ''' to their files, fresh copies go into the m_tmp lists, and the change state is reset.
    ''' </summary>
    Private Function SaveTable() As rtnCodeConstants

        Dim confirm As Integer

        Dim syutokuList_bak As New clsSyutokuArrayList
        Dim housyuList_bak As New clsHousyuArrayList
        Dim kisoList_bak As New clsKisoArrayList
        Dim syoyoList_bak As New clsSyoyoArrayList


        ' With no pending change there is no prompt, and the save still runs in full.
        If IsTableChange() = True Then
            confirm = CallUserMsg("UC_SAVE_TABLE", "届出情報", "", "")
            If confirm = MsgBoxResult.No Then
                SaveTable = rtnCodeConstants.rcNormalError
                ' The jump still passes through EndProc, so the hourglass set afterwards is not
                ' involved but the cleanup still runs.
                GoTo EndProc
            End If
        End If

        Call SetHourGlass()

        ' Each global list is replaced by the list its RefreshArrayList returns. The New instances
        ' created above are simply overwritten by these results.
        syutokuList_bak = g_syutokuList.RefreshArrayList      'データ保存
        g_syutokuList = Nothing
        g_syutokuList = syutokuList_bak

        housyuList_bak = g_housyuList.RefreshArrayList
        g_housyuList = Nothing
        g_housyuList = housyuList_bak

        kisoList_bak = g_kisoList.RefreshArrayList
        g_kisoList = Nothing
        g_kisoList = kisoList_bak

        syoyoList_bak = g_syoyoList.RefreshArrayList
        g_syoyoList = Nothing
        g_syoyoList = syoyoList_bak

        ' The four files are written only after all four globals have been replaced. The paths are
        ' relative, so they resolve against the process's current directory.
        Call WriteTableData("data\SyutokuTable.dat")
        Call WriteTableData("data\HousyuTable.dat")
        Call WriteTableData("data\KisoTable.dat")
        Call WriteTableData("data\SyoyoTable.dat")

        ' The m_tmp lists are rebuilt from the newly saved globals by CopyArrayList, just before
        ' ResetTableChange.
        m_tmpSyutokuList = g_syutokuList.CopyArrayList
        m_tmpHousyuList = g_housyuList.CopyArrayList
        m_tmpKisoList = g_kisoList.CopyArrayList
        m_tmpSyoyoList = g_syoyoList.CopyArrayList

        Call ResetTableChange()

        SaveTable = rtnCodeConstants.rcNormal

' Both the saved path and the declined path end here, so ResetHourGlass runs on either one.
EndProc:
        syutokuList_bak = Nothing
        housyuList_bak = Nothing
        kisoList_bak = Nothing
        syoyoList_bak = Nothing

        Call ResetHourGlass()

    End Function

    '************************************************************************************************
    '　処理概要：コンボボックス設定
    '　関数名　：Private Sub SetCombo()
    '　処理　　：
    '　戻り値　：無し
    '　備考　　：
    '************************************************************************************************
    Private Sub SetCombo()

        ' A JapaneseCalendar supplies the era of today's date. That era is passed to SetComboList
        ' as its third argument for the era combo, while the ido-type combo receives -1 there.
        Dim cal As JapaneseCalendar

        Call SetSchoolNoCombo(cboSchoolNo)
        Call SetComboList(cboIdoType, "IDOTYPE", -1)

        '元号マスタを設定
        cal = New JapaneseCalendar()

        '対象年 SetComboListMin / Maxで使用する
        Call SetComboList(cboTaisyouYearG, "J_YEAR_1", cal.GetEra(Today))

    End Sub


    ''' <summary>
    ''' lstClear blanks the school number, ido code and selected year. Any other mode copies them
    ''' from the controls, and the ido code then becomes the branch key used by SetListData.
    ''' </summary>
    Private Sub SetKeyInput(ByVal lstMode As listConstants)

        If lstMode = listConstants.lstClear Then
            g_keyTodokedeScreen.schoolNo = ""
            g_keyTodokedeScreen.idoCode = ""
            g_keyTodokedeScreen.selectYear = ""
        Else
            'ﾒﾆｭｰ選択時→ﾒﾆｭｰのﾃﾞｰﾀを使用してﾘｽﾄをｸﾘｱする
            '学校名をキー情報として保持
            g_keyTodokedeScreen.schoolNo = cboSchoolNo.Text
            ' The ido code comes from the combo's value, while the school number comes from its
            ' displayed text.
            g_keyTodokedeScreen.idoCode = GetComboValue(cboIdoType)

            ' The date precision depends on the code. "21140" and "21110" join era, year and
            ' month, "21120" joins only era and year, and every other code also adds the day.
            Select Case g_keyTodokedeScreen.idoCode
                Case "21140"
                    g_keyTodokedeScreen.selectYear = JoinGYM(GetComboValue(cboTaisyouYearG), txtTaisyouYearY.Text, txtTaisyouYearM.Text)


                Case "21120"
                    g_keyTodokedeScreen.selectYear = JoinGY(GetComboValue(cboTaisyouYearG), txtTaisyouYearY.Text)

                Case "21110"
                    g_keyTodokedeScreen.selectYear = JoinGYM(GetComboValue(cboTaisyouYearG), txtTaisyouYearY.Text, txtTaisyouYearM.Text)

                Case Else
                    g_keyTodokedeScreen.selectYear = JoinGYMD(GetComboValue(cboTaisyouYearG), txtTaisyouYearY.Text, txtTaisyouYearM.Text, txtTaisyouYearD.Text)

            End Select
        End If

    End Sub


End Class
