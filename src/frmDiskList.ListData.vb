' Drives the disk-list screen: it fills and resets the selection controls, shows one input frame
' according to the chosen change-type code, and copies the inputs into the shared search key
' g_keyDiskListScreen. SetListData then walks a record list and branches on that key's code, not
' on the combo. For each record it fills one grid row, appends the raw values to g_diskListData,
' and counts distinct schools into m_schoolNoCount, so SetKeyInput must run before it. SetCommand
' enables buttons from the lock state and m_screenList's size. GetReportData reads the combo and
' m_screenList to build the two heading entries of g_reportData.
#Region "Option句と Imports句"

Option Explicit On 

#End Region

#Region "Imports句"

Imports System.Windows.Forms

#End Region

''' <summary>
''' フォームロジッククラス
''' </summary>
''' <remarks>フォームの画面イベント処理用クラス</remarks>
Partial Friend Class frmDiskList
    Inherits System.Windows.Forms.Form


    '*********************************************************
    '　変数定義
    '*********************************************************
#Region "変数宣言"


#End Region

    '*********************************************************
    '　コンボボックス制御処理
    '*********************************************************
#Region "コンボボックス制御処理"

    '******************************************************************
    '　コンボボックス・リストボックス初期設定プロシージャ
    '******************************************************************
    Private Sub SetCombo()

        ' Passing lstClear replaces the shared g_selectSchoolNo with a new empty Collection, so
        ' the school list box starts empty and any earlier school selection is discarded.
        Call SetSchoolList(listConstants.lstClear)

        Call SetComboList(Me.cboIdoCode, "IDOTYPE", -1)
        Call SetComboList(Me.cboCreateKubun, "SAKUSEIKUBUN", -1)

        ' These date and year lists are only cleared here and not filled, so after SetCombo they
        ' hold no items until something else adds them.
        Me.lstGetYMD.Items.Clear()
        Me.lstKaiteiYM.Items.Clear()
        Me.cboTaisyouNendo.Items.Clear()
        Me.lstSikyuYM.Items.Clear()

    End Sub

    '******************************************************************
    '　共通変数「g_seleceSchoolNo」をもとに学校一覧を設定するプロシージャ
    '******************************************************************
    Private Sub SetSchoolList(ByVal Mode As listConstants)

        Dim loopCnt As Integer

        ' Only lstClear resets the shared collection; any other mode just redisplays whatever
        ' g_selectSchoolNo currently holds.
        If Mode = listConstants.lstClear Then
            g_selectSchoolNo = New Collection
        End If

        ' Clearing before re-adding keeps the list box an exact mirror of the collection, so
        ' repeated calls do not duplicate entries.
        Me.lstSchoolNo.Items.Clear()

        With Me.lstSchoolNo
            ' VB Collection indexes are 1-based, hence the loop from 1 to Count.
            For loopCnt = 1 To g_selectSchoolNo.Count
                .Items.Add(g_selectSchoolNo.Item(loopCnt))
            Next loopCnt
        End With

    End Sub

    '******************************************************************
    '　異動種別に応じて入力枠の表示を切り替えるプロシージャ
    '******************************************************************
    Private Sub SelectIdoType()

        ' Exactly one of the four frames ends up visible. Any value other than the three listed
        ' codes, 21010 included, falls to Case Else and shows fraSyutoku. SetKeyInput uses the
        ' same code-to-list mapping when it reads the period inputs.
        Select Case GetComboValue(Me.cboIdoCode)
            Case "21140"
                Me.fraSyutoku.Visible = False
                Me.fraHousyu.Visible = False
                Me.fraKiso.Visible = False
                Me.fraSyoyo.Visible = True
            Case "21120"
                Me.fraSyutoku.Visible = False
                Me.fraHousyu.Visible = False
                Me.fraKiso.Visible = True
                Me.fraSyoyo.Visible = False
            Case "21110"
                Me.fraSyutoku.Visible = False
                Me.fraHousyu.Visible = True
                Me.fraKiso.Visible = False
                Me.fraSyoyo.Visible = False
            Case Else
                Me.fraSyutoku.Visible = True
                Me.fraHousyu.Visible = False
                Me.fraKiso.Visible = False
                Me.fraSyoyo.Visible = False
        End Select

    End Sub

#End Region


    '*********************************************************
    '　表示制御処理
    '*********************************************************
#Region "表示制御処理"

    '******************************************************************
    '　一覧にデータを設定するプロシージャ
    '******************************************************************
    Private Sub SetListData(ByRef screenList As Object)

        ' Each branch casts the record to the class for the key's code, so screenList must hold
        ' only that class. Grid cells are addressed as (column, row), and the grid must already
        ' have a row for each record. It also needs enough columns: 20 for 21010, 21 for 21110, 20
        ' for 21120 and 9 for 21140.
        Dim loopCnt As Integer
        Dim syutokuRecord As clsSyutokuRecord
        Dim housyuRecord As clsHousyuRecord
        Dim kisoRecord As clsKisoRecord
        Dim syoyoRecord As clsSyoyoRecord
        Dim listData() As String
        ' schoolList is local and records the distinct school numbers seen during this call only,
        ' so counting restarts on every call.
        Dim schoolList As New Collection

        ' Both outputs are reset here: the count goes back to zero and g_diskListData becomes a
        ' new Collection, so rows from a previous fill are not kept.
        m_schoolNoCount = 0
        g_diskListData = New Collection

        Dim isCounted As Boolean
        Dim schoolCnt As Short

        With Me.msgMemberList

            ' Scroll bars are turned off while the grid is filled and restored to Both once every
            ' row has been written.
            .ScrollBars = ScrollBars.None

            ' screenList is late-bound, so count and Item are resolved at run time. Its Item is
            ' 1-based, which is why records are read with loopCnt + 1 while grid rows use loopCnt.
            For loopCnt = 0 To screenList.count - 1

                If g_keyDiskListScreen.idoCode = "21010" Then

                    '取得
                    syutokuRecord = CType(screenList.Item(loopCnt + 1), clsSyutokuRecord)

                    ' The grid gets display forms (dates through DoDataFormat, names through
                    ' GetNameByCode, the postal value through ToPostNo), while listData below
                    ' keeps the unformatted values.
                    msgMemberList(0, loopCnt).Value = DoDataFormat(syutokuRecord.selectYMD)
                    msgMemberList(1, loopCnt).Value = GetNameByCode("SYUTOKU_IDOTYPE", syutokuRecord.IdoCode)
                    msgMemberList(2, loopCnt).Value = syutokuRecord.SchoolNo
                    msgMemberList(3, loopCnt).Value = syutokuRecord.MemberNameKana
                    msgMemberList(4, loopCnt).Value = syutokuRecord.MemberNameKanji
                    msgMemberList(5, loopCnt).Value = DoDataFormat(syutokuRecord.BirthGymd)
                    msgMemberList(6, loopCnt).Value = GetNameByCode("SEX", syutokuRecord.Sex)
                    msgMemberList(7, loopCnt).Value = syutokuRecord.KisonenNo
                    msgMemberList(8, loopCnt).Value = syutokuRecord.Myno
                    msgMemberList(9, loopCnt).Value = DoDataFormat(syutokuRecord.GetGymd)
                    msgMemberList(10, loopCnt).Value = syutokuRecord.JzKanyuNo
                    msgMemberList(11, loopCnt).Value = syutokuRecord.Kihon
                    msgMemberList(12, loopCnt).Value = syutokuRecord.Genbutu
                    msgMemberList(13, loopCnt).Value = syutokuRecord.Hikotei
                    msgMemberList(14, loopCnt).Value = syutokuRecord.Total
                    msgMemberList(15, loopCnt).Value = ToPostNo(syutokuRecord.Post)
                    ' The three address parts are joined for display only; listData stores them
                    ' separately at indexes 17 to 19 and 20 to 22.
                    msgMemberList(16, loopCnt).Value = syutokuRecord.AddressKana1 & syutokuRecord.AddressKana2 & syutokuRecord.AddressKana3
                    msgMemberList(17, loopCnt).Value = syutokuRecord.AddressKanji1 & syutokuRecord.AddressKanji2 & syutokuRecord.AddressKanji3
                    msgMemberList(18, loopCnt).Value = DoDataFormat(syutokuRecord.registGymd)
                    msgMemberList(19, loopCnt).Value = DoDataFormat(syutokuRecord.createGymd)

                    ' ReDim listData(23) gives 24 elements, 0 to 23, and each index holds a fixed
                    ' field. Index 12 is always the constant "1", and Telno at index 14 is stored
                    ' although the grid does not show it.
                    ReDim listData(23)
                    listData(0) = syutokuRecord.IdoCode
                    listData(1) = syutokuRecord.SchoolNo
                    listData(2) = syutokuRecord.MemberNameKana
                    listData(3) = syutokuRecord.MemberNameKanji
                    listData(4) = syutokuRecord.BirthGymd
                    listData(5) = syutokuRecord.Sex
                    listData(6) = syutokuRecord.GetGymd
                    listData(7) = syutokuRecord.Kihon
                    listData(8) = syutokuRecord.Genbutu
                    listData(9) = syutokuRecord.Hikotei
                    listData(10) = syutokuRecord.Total
                    listData(11) = syutokuRecord.JzKanyuNo
                    listData(12) = "1"
                    listData(13) = syutokuRecord.KisonenNo
                    listData(14) = syutokuRecord.Telno
                    listData(15) = syutokuRecord.Myno
                    listData(16) = syutokuRecord.Post
                    listData(17) = syutokuRecord.AddressKana1
                    listData(18) = syutokuRecord.AddressKana2
                    listData(19) = syutokuRecord.AddressKana3
                    listData(20) = syutokuRecord.AddressKanji1
                    listData(21) = syutokuRecord.AddressKanji2
                    listData(22) = syutokuRecord.AddressKanji3
                    listData(23) = syutokuRecord.selectYMD
                    ' Each record adds a new array, so entry n of g_diskListData corresponds to
                    ' grid row n - 1.
                    g_diskListData.Add(listData)

                    '学校数カウント
                    isCounted = False
                    ' A school equal to GetReaderSchoolNo() is never counted, and any other school
                    ' counts once, at its first appearance. Example with schools A, B, A and
                    ' reader school B: row 0 adds A to the empty list and the count becomes 1. Row
                    ' 1 is B, so it is skipped. Row 2 finds A already listed, so the count stays
                    ' 1.
                    If syutokuRecord.SchoolNo <> GetReaderSchoolNo() Then
                        If schoolList.Count = 0 Then
                            schoolList.Add(syutokuRecord.SchoolNo)
                        Else
                            ' The scan does not stop at a match; isCounted just ends True if any
                            ' listed school equals this one.
                            For schoolCnt = 1 To schoolList.Count
                                If syutokuRecord.SchoolNo = schoolList.Item(schoolCnt) Then
                                    isCounted = True
                                End If
                            Next schoolCnt
                            If Not isCounted Then
                                schoolList.Add(syutokuRecord.SchoolNo)
                            End If
                        End If
                    Else
                        isCounted = True
                    End If
                    If Not isCounted Then
                        m_schoolNoCount += 1
                    End If

                    ' This is set on every row, so after the loop it holds the code of the branch
                    ' that ran. If screenList is empty, the previous value is left unchanged.
                    g_AlreadyDiskCreateIdoType = "21010"

                ElseIf g_keyDiskListScreen.idoCode = "21110" Then

                    '報酬改定
                    housyuRecord = CType(screenList.Item(loopCnt + 1), clsHousyuRecord)

                    msgMemberList(0, loopCnt).Value = DoDataFormat(housyuRecord.selectYM)
                    ' The grid shows school and member numbers joined in one cell, while listData
                    ' keeps them at indexes 1 and 2.
                    msgMemberList(1, loopCnt).Value = housyuRecord.SchoolNo & housyuRecord.MemberNo
                    msgMemberList(2, loopCnt).Value = housyuRecord.MemberNameKana
                    msgMemberList(3, loopCnt).Value = DoDataFormat(housyuRecord.BirthGymd)
                    msgMemberList(4, loopCnt).Value = DoDataFormat(housyuRecord.BaseGym1)
                    msgMemberList(5, loopCnt).Value = housyuRecord.Kihon1
                    msgMemberList(6, loopCnt).Value = housyuRecord.Genbutu1
                    msgMemberList(7, loopCnt).Value = housyuRecord.Hikotei1
                    msgMemberList(8, loopCnt).Value = housyuRecord.Total1
                    msgMemberList(9, loopCnt).Value = DoDataFormat(housyuRecord.BaseGym2)
                    msgMemberList(10, loopCnt).Value = housyuRecord.Kihon2
                    msgMemberList(11, loopCnt).Value = housyuRecord.Genbutu2
                    msgMemberList(12, loopCnt).Value = housyuRecord.Hikotei2
                    msgMemberList(13, loopCnt).Value = housyuRecord.Total2
                    msgMemberList(14, loopCnt).Value = DoDataFormat(housyuRecord.BaseGym3)
                    msgMemberList(15, loopCnt).Value = housyuRecord.Kihon3
                    msgMemberList(16, loopCnt).Value = housyuRecord.Genbutu3
                    msgMemberList(17, loopCnt).Value = housyuRecord.Hikotei3
                    msgMemberList(18, loopCnt).Value = housyuRecord.Total3
                    msgMemberList(19, loopCnt).Value = housyuRecord.Average
                    msgMemberList(20, loopCnt).Value = DoDataFormat(housyuRecord.createGymd)

                    ' ReDim listData(21) gives 22 elements. The code at index 0 comes from the
                    ' record itself, and the selected year-month is last at index 21.
                    ReDim listData(21)
                    listData(0) = housyuRecord.IdoCode
                    listData(1) = housyuRecord.SchoolNo
                    listData(2) = housyuRecord.MemberNo
                    listData(3) = housyuRecord.MemberNameKana
                    listData(4) = housyuRecord.BirthGymd
                    listData(5) = housyuRecord.BaseGym1
                    listData(6) = housyuRecord.Kihon1
                    listData(7) = housyuRecord.Genbutu1
                    listData(8) = housyuRecord.Hikotei1
                    listData(9) = housyuRecord.Total1
                    listData(10) = housyuRecord.BaseGym2
                    listData(11) = housyuRecord.Kihon2
                    listData(12) = housyuRecord.Genbutu2
                    listData(13) = housyuRecord.Hikotei2
                    listData(14) = housyuRecord.Total2
                    listData(15) = housyuRecord.BaseGym3
                    listData(16) = housyuRecord.Kihon3
                    listData(17) = housyuRecord.Genbutu3
                    listData(18) = housyuRecord.Hikotei3
                    listData(19) = housyuRecord.Total3
                    listData(20) = housyuRecord.Average
                    listData(21) = housyuRecord.selectYM
                    g_diskListData.Add(listData)

                    '学校数カウント
                    isCounted = False
                    ' The same distinct-school count as in the 21010 branch: the reader's own
                    ' school is excluded and every other school counts once.
                    If housyuRecord.SchoolNo <> GetReaderSchoolNo() Then
                        If schoolList.Count = 0 Then
                            schoolList.Add(housyuRecord.SchoolNo)
                        Else
                            For schoolCnt = 1 To schoolList.Count
                                If housyuRecord.SchoolNo = schoolList.Item(schoolCnt) Then
                                    isCounted = True
                                End If
                            Next schoolCnt
                            If Not isCounted Then
                                schoolList.Add(housyuRecord.SchoolNo)
                            End If
                        End If
                    Else
                        isCounted = True
                    End If
                    If Not isCounted Then
                        m_schoolNoCount += 1
                    End If

                    ' As in the other branches, the last processed record leaves its code here.
                    g_AlreadyDiskCreateIdoType = "21110"

                ElseIf g_keyDiskListScreen.idoCode = "21120" Then

                    '基礎届
                    kisoRecord = CType(screenList.Item(loopCnt + 1), clsKisoRecord)

                    msgMemberList(0, loopCnt).Value = DoDataFormat(kisoRecord.selectYear)
                    msgMemberList(1, loopCnt).Value = kisoRecord.schoolNo & kisoRecord.memberNo
                    msgMemberList(2, loopCnt).Value = kisoRecord.nameKana
                    msgMemberList(3, loopCnt).Value = DoDataFormat(kisoRecord.birthGymd)
                    msgMemberList(4, loopCnt).Value = kisoRecord.kihon4
                    msgMemberList(5, loopCnt).Value = kisoRecord.genbutu4
                    msgMemberList(6, loopCnt).Value = kisoRecord.hikotei4
                    msgMemberList(7, loopCnt).Value = kisoRecord.total4
                    msgMemberList(8, loopCnt).Value = kisoRecord.kihon5
                    msgMemberList(9, loopCnt).Value = kisoRecord.genbutu5
                    msgMemberList(10, loopCnt).Value = kisoRecord.hikotei5
                    msgMemberList(11, loopCnt).Value = kisoRecord.total5
                    msgMemberList(12, loopCnt).Value = kisoRecord.kihon6
                    msgMemberList(13, loopCnt).Value = kisoRecord.genbutu6
                    msgMemberList(14, loopCnt).Value = kisoRecord.hikotei6
                    msgMemberList(15, loopCnt).Value = kisoRecord.total6
                    msgMemberList(16, loopCnt).Value = kisoRecord.averageGaku
                    msgMemberList(17, loopCnt).Value = DoDataFormat(kisoRecord.nonWorkStratGym)
                    msgMemberList(18, loopCnt).Value = kisoRecord.averageGakuNen
                    msgMemberList(19, loopCnt).Value = DoDataFormat(kisoRecord.createGymd)

                    ' ReDim listData(19) gives 20 elements. Here the code at index 0 is the
                    ' literal "21120" rather than a record field, and, unlike the other branches,
                    ' no selected-year value is stored.
                    ReDim listData(19)
                    listData(0) = "21120"
                    listData(1) = kisoRecord.schoolNo
                    listData(2) = kisoRecord.memberNo
                    listData(3) = kisoRecord.nameKana
                    listData(4) = kisoRecord.birthGymd
                    listData(5) = kisoRecord.kihon4
                    listData(6) = kisoRecord.genbutu4
                    listData(7) = kisoRecord.hikotei4
                    listData(8) = kisoRecord.total4
                    listData(9) = kisoRecord.kihon5
                    listData(10) = kisoRecord.genbutu5
                    listData(11) = kisoRecord.hikotei5
                    listData(12) = kisoRecord.total5
                    listData(13) = kisoRecord.kihon6
                    listData(14) = kisoRecord.genbutu6
                    listData(15) = kisoRecord.hikotei6
                    listData(16) = kisoRecord.total6
                    listData(17) = kisoRecord.averageGaku
                    listData(18) = kisoRecord.nonWorkStratGym
                    listData(19) = kisoRecord.averageGakuNen
                    g_diskListData.Add(listData)

                    '学校数カウント
                    isCounted = False
                    ' The same distinct-school count: the reader's own school is excluded and
                    ' every other school counts once.
                    If kisoRecord.schoolNo <> GetReaderSchoolNo() Then
                        If schoolList.Count = 0 Then
                            schoolList.Add(kisoRecord.schoolNo)
                        Else
                            For schoolCnt = 1 To schoolList.Count
                                If kisoRecord.schoolNo = schoolList.Item(schoolCnt) Then
                                    isCounted = True
                                End If
                            Next schoolCnt
                            If Not isCounted Then
                                schoolList.Add(kisoRecord.schoolNo)
                            End If
                        End If
                    Else
                        isCounted = True
                    End If
                    If Not isCounted Then
                        m_schoolNoCount += 1
                    End If

                    g_AlreadyDiskCreateIdoType = "21120"

                ElseIf g_keyDiskListScreen.idoCode = "21140" Then

                    '賞与
                    syoyoRecord = CType(screenList.Item(loopCnt + 1), clsSyoyoRecord)

                    msgMemberList(0, loopCnt).Value = DoDataFormat(syoyoRecord.selectYear)
                    msgMemberList(1, loopCnt).Value = syoyoRecord.schoolNo & syoyoRecord.memberNo
                    msgMemberList(2, loopCnt).Value = syoyoRecord.nameKana
                    msgMemberList(3, loopCnt).Value = DoDataFormat(syoyoRecord.birthGymd)
                    msgMemberList(4, loopCnt).Value = syoyoRecord.sikyuuGaku
                    ' Each flag cell shows "○" when ToBoolean returns True and stays empty
                    ' otherwise.
                    msgMemberList(5, loopCnt).Value = IIf(ToBoolean(syoyoRecord.syouyo, False), "○", "")
                    msgMemberList(6, loopCnt).Value = IIf(ToBoolean(syoyoRecord.sonota1, False), "○", "")
                    msgMemberList(7, loopCnt).Value = IIf(ToBoolean(syoyoRecord.sonota2, False), "○", "")
                    msgMemberList(8, loopCnt).Value = DoDataFormat(syoyoRecord.createGymd)

                    ' ReDim listData(9) gives 10 elements, with the code as a literal at index 0
                    ' and selectYear last at index 9.
                    ReDim listData(9)
                    listData(0) = "21140"
                    listData(1) = syoyoRecord.schoolNo
                    listData(2) = syoyoRecord.memberNo
                    listData(3) = syoyoRecord.nameKana
                    listData(4) = syoyoRecord.birthGymd
                    listData(5) = syoyoRecord.sikyuuGaku
                    listData(6) = syoyoRecord.syouyo
                    listData(7) = syoyoRecord.sonota1
                    listData(8) = syoyoRecord.sonota2
                    listData(9) = syoyoRecord.selectYear
                    ' After this append, school counting for this branch is delegated to
                    ' DoSchoolCount, which gets the shared schoolList plus the school and year.
                    ' Its result overwrites m_schoolNoCount instead of adding one.
                    g_diskListData.Add(listData)

                    '学校数カウント
                    m_schoolNoCount = CShort(DoSchoolCount(schoolList, syoyoRecord.schoolNo, syoyoRecord.selectYear))

                    g_AlreadyDiskCreateIdoType = "21140"

                End If

            Next loopCnt

            ' With at least one record, the cell in column 1 of the first row becomes current;
            ' with none, the selection is cleared.
            If screenList.count > 0 Then
                .CurrentCell = msgMemberList(1, 0)
            Else
                .CurrentCell = Nothing
            End If

            .ScrollBars = ScrollBars.Both

        End With

        ' Every column is made non-sortable after each fill, so grid row order keeps matching the
        ' order of g_diskListData entries.
        For Each column As DataGridViewColumn In msgMemberList.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Only the local references are released here; the arrays already added to g_diskListData
        ' remain.
        syutokuRecord = Nothing
        housyuRecord = Nothing
        kisoRecord = Nothing
        syoyoRecord = Nothing
        schoolList = Nothing

    End Sub

    '******************************************************************
    '　オブジェクト状態設定プロシージャ
    '******************************************************************
    Private Sub SetCommand()

        ' In the locked state only cmdList and cmdClose are enabled. In the unlocked state cmdList
        ' is disabled, so cmdList and cmdCreate are never enabled together.
        If IsCmdLocked() Then

            '操作不能の場合
            Me.cmdList.Enabled = True
            Me.msgMemberList.Enabled = False
            ' Clearing CurrentCell on the disabled grid removes the highlighted selection as well
            ' as input.
            Me.msgMemberList.CurrentCell = Nothing
            Me.cmdCreate.Enabled = False
            Me.cmdClose.Enabled = True

        Else

            ' The grid and cmdCreate are enabled only when m_screenList has at least one item.
            ' When it is empty, the grid's current cell is also cleared.
            If m_screenList.count > 0 Then
                Me.msgMemberList.Enabled = True
            Else
                Me.msgMemberList.Enabled = False
                Me.msgMemberList.CurrentCell = Nothing
            End If

            If m_screenList.count > 0 Then
                Me.cmdCreate.Enabled = True
            Else
                Me.cmdCreate.Enabled = False
            End If

            ' cmdClose is enabled in both states.
            Me.cmdClose.Enabled = True
            Me.cmdList.Enabled = False

        End If
    End Sub

    '******************************************************************
    '　指定行のレコードIDを取得するファンクション
    '******************************************************************
    Private Function GetRecordID(ByVal index As Integer) As Integer

        ' The index goes to m_screenList.Item unchanged, with no offset, and ID is resolved
        ' late-bound on the returned item. Callers must supply an index in that list's own base.
        Return m_screenList.Item(index).ID

    End Function


#End Region

    '*********************************************************
    '　入力値取得処理
    '*********************************************************
#Region "入力値取得処理"

    '******************************************************************
    '　検索キーを設定するプロシージャ
    '******************************************************************
    Private Sub SetKeyInput(ByVal lstMode As listConstants)

        ' Clearing sets schoolNo, nentuki and nentukihi to Nothing and idoCode, nendo and
        ' createKubun to empty strings. An empty idoCode matches no branch in SetListData, so a
        ' later fill would write nothing.
        If lstMode = listConstants.lstClear Then

            g_keyDiskListScreen.schoolNo = Nothing
            g_keyDiskListScreen.idoCode = ""
            g_keyDiskListScreen.nentuki = Nothing
            g_keyDiskListScreen.nentukihi = Nothing
            g_keyDiskListScreen.nendo = ""
            g_keyDiskListScreen.createKubun = ""

        Else

            ' schoolNo, idoCode and createKubun are always refreshed. Only one of nentuki, nendo
            ' or nentukihi is then written, so the other two keep whatever values they held
            ' before.
            g_keyDiskListScreen.schoolNo = GetListTextValue(Me.lstSchoolNo)
            g_keyDiskListScreen.idoCode = GetComboValue(Me.cboIdoCode)

            ' The mapping matches SelectIdoType: 21140 reads lstSikyuYM, 21120 reads
            ' cboTaisyouNendo, 21110 reads lstKaiteiYM, and every other code reads lstGetYMD.
            Select Case GetComboValue(Me.cboIdoCode)
                Case "21140"
                    g_keyDiskListScreen.nentuki = GetListSelectValue(Me.lstSikyuYM)
                Case "21120"
                    g_keyDiskListScreen.nendo = GetComboValue(Me.cboTaisyouNendo)
                Case "21110"
                    g_keyDiskListScreen.nentuki = GetListSelectValue(Me.lstKaiteiYM)
                Case Else
                    g_keyDiskListScreen.nentukihi = GetListSelectValue(Me.lstGetYMD)
            End Select

            ' createKubun is read for every code, after the code-specific field.
            g_keyDiskListScreen.createKubun = GetComboValue(Me.cboCreateKubun)

        End If

    End Sub

    '******************************************************************
    '　帳票出力用データを取得するプロシージャ
    '******************************************************************
    Private Sub GetReportData()

        Dim idoName As String
        Dim selectYears() As String
        Dim loopCnt As Short
        Dim yearList As clsArray
        ' yearText starts as Nothing, and VB's & treats Nothing as an empty string, so the first
        ' concatenation needs no special case.
        Dim yearText As String = Nothing

        ' A new Collection replaces the previous report data on each call. Each handled code adds
        ' exactly two items: the name, then the period text. A combo value outside these four
        ' codes leaves it empty.
        g_reportData = New Collection

        Select Case GetComboValue(Me.cboIdoCode)
            Case "21010"
                idoName = GetNameByCode("IDOCODE", "21010")
                g_reportData.Add(idoName)

                ' GroupBySelectYear returns a 1-based clsArray of the distinct selected periods,
                ' which is copied into the 0-based selectYears array.
                yearList = CType(m_screenList.GroupBySelectYear, clsArray)
                ReDim selectYears(yearList.count() - 1)
                For loopCnt = 1 To yearList.count()
                    selectYears(loopCnt - 1) = yearList.Item(loopCnt)
                Next loopCnt
                For loopCnt = 0 To UBound(selectYears, 1)
                    ' Each period is converted with ToJNentuki and followed by a comma.
                    yearText = yearText & ToJNentuki(selectYears(loopCnt)) & ","
                Next loopCnt
                ' Mid with Len - 1 drops the trailing comma before the suffix is appended. Example
                ' with periods P and Q: the text "P,Q," becomes "P,Q" plus the suffix.
                g_reportData.Add(Mid(yearText, 1, Len(yearText) - 1) & "取得")

            Case "21110"
                idoName = GetNameByCode("IDOCODE", "21110")
                g_reportData.Add(idoName)

                ' This is the same grouping and join as the 21010 case, differing only in the
                ' suffix added at the end.
                yearList = CType(m_screenList.GroupBySelectYear, clsArray)
                ReDim selectYears(yearList.count() - 1)
                For loopCnt = 1 To yearList.count()
                    selectYears(loopCnt - 1) = yearList.Item(loopCnt)
                Next loopCnt
                For loopCnt = 0 To UBound(selectYears, 1)
                    yearText = yearText & ToJNentuki(selectYears(loopCnt)) & ","
                Next loopCnt
                g_reportData.Add(Mid(yearText, 1, Len(yearText) - 1) & "改定")

            Case "21120"
                idoName = GetNameByCode("IDOCODE", "21120")
                g_reportData.Add(idoName)

                ' For 21120 the period comes from the combo's displayed text with its last
                ' character removed; for example, a 5-character text yields its first 4
                ' characters.
                idoName = Me.cboTaisyouNendo.Text
                g_reportData.Add(Mid(idoName, 1, Len(idoName) - 1))

            Case "21140"
                idoName = GetNameByCode("IDOCODE", "21140")
                g_reportData.Add(idoName)

                ' This is the same grouping and join again, with its own suffix; GetReportData
                ' reads cboIdoCode directly rather than the stored search key.
                yearList = CType(m_screenList.GroupBySelectYear, clsArray)
                ReDim selectYears(yearList.count() - 1)
                For loopCnt = 1 To yearList.count()
                    selectYears(loopCnt - 1) = yearList.Item(loopCnt)
                Next loopCnt
                For loopCnt = 0 To UBound(selectYears, 1)
                    yearText = yearText & ToJNentuki(selectYears(loopCnt)) & ","
                Next loopCnt
                g_reportData.Add(Mid(yearText, 1, Len(yearText) - 1) & "支給")

        End Select

    End Sub

#End Region

End Class
