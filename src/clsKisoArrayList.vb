''' <summary>
''' Keeps an ordered, string-keyed Collection of clsKisoRecord objects, with adding, flag-only and
''' real deletion, lookup, filtering, grouping, counting, merging with a member list and sorting.
''' Each add takes its key from g_nextID. Remove, BSort and QSort rebuild the collection so its keys
''' run "1" to count in list order, which every 1-to-count loop through Item relies on. Delete only
''' sets a flag on the record: most queries skip flagged records, and the counts also require the
''' registered flag. Filters return new lists holding the same record objects, while CopyArrayList
''' and RefreshArrayList return lists of copies.
''' </summary>
Friend Class clsKisoArrayList

    Private Const CLASS_NAME As String = "clsKisoArrayList"

    ''' <summary>
    ''' Public so one list can take over another's collection: Remove and OrderByMapping replace
    ''' this reference with a temporary list's recList. Keys are CStr of a serial number, which need
    ''' not equal the stored record's ID.
    ''' </summary>
    Public recList As Collection

    ''' <summary>
    ''' Last key number handed out. It starts at 0, so the first key is "1". Remove resets it to the
    ''' count, and OrderByMapping leaves it as it was.
    ''' </summary>
    Private g_nextID As Integer

    '=============Default Package Method============
    Private Sub Class_Initialize_Renamed()
        recList = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    '=============Public Method============
    '-----通番の取得-----
    Public Function GetSerialNo() As Integer
        g_nextID = g_nextID + 1
        GetSerialNo = g_nextID
    End Function

    '-----レコードの追加-----
    Public Sub AddNew(ByVal rec As clsKisoRecord)
        ' AddNew makes the record's ID equal to its new key and marks it live and registered.
        ' AddList keeps the record's own ID and flags, so after AddList the ID and the key may
        ' differ.
        rec.ID = GetSerialNo()
        rec.ResetDelete()
        rec.SetRegist(True)  '登録する
        Call recList.Add(rec, CStr(rec.ID))
    End Sub

    Public Sub AddList(ByVal rec As clsKisoRecord)
        ' Every rebuild and filter here uses this. Because the key comes from this list's own
        ' counter, a fresh list gets keys "1", "2" and so on in the order records are added.
        Call recList.Add(rec, CStr(GetSerialNo()))
    End Sub

    '-----レコードの変更-----
    Public Sub Modify(ByVal rec As clsKisoRecord)
        ' The stored record is found by its ID, not by position or key. Only field values are
        ' copied into the stored record; its ID and flags stay, and its
        ' primary key is rebuilt from the new values.
        Dim curRec As clsKisoRecord
        ' If no stored record has rec.ID the list is unchanged. If several share that ID, only the
        ' first in list order is updated.
        For Each curRec In recList
            If curRec.ID = rec.ID Then
                curRec.SetRecord((rec.GetRecord()))
                curRec.SetPrimaryKey()
                Exit For
            End If
        Next
    End Sub


    '-----配列のカウント-----
    Public Function count() As Integer
        count = recList.Count
    End Function

    '-----レコードの削除-----
    Public Sub Remove(ByVal recId As Integer)
        ' The argument is a collection key, which after any renumbering is the record's current
        ' position rather than its ID. A key that is not present makes Collection.Remove raise an
        ' error.
        Call recList.Remove(CStr(recId))
        ' Keys are renumbered "1" to count in the current order; record objects and IDs are kept.
        Dim tmpList As New clsKisoArrayList
        Dim rec As clsKisoRecord
        For Each rec In recList
            Call tmpList.AddList(rec)
        Next
        recList = tmpList.recList
        ' Example: with keys 1 to 4, Remove(2) leaves three records keyed 1 to 3 and sets g_nextID
        ' to 3, so the next add gets key "4".
        g_nextID = recList.Count
    End Sub

    '-----レコードの取得-----
    Public Function Item(ByVal recId As Integer) As clsKisoRecord
        ' Lookup is by key CStr(recId), not by position. The loops in this class pass 1 to count,
        ' which finds the right record only while keys run "1" to count in list order. Every add
        ' takes the next key from g_nextID and OrderByMapping and Remove renumber, so this holds.
        Item = recList.Item(CStr(recId))
    End Function
    '-----レコードの削除フラグセット-----
    Public Sub Delete(ByVal recId As Integer)
        ' The record stays in the collection under its key and is only skipped by the queries that
        ' test IsDelete. Remove is what takes a record out.
        Item(recId).SetDelete()
    End Sub
    '-----キーの存在チェック-----
    Public Function IsExistKey(ByVal searchRec As clsKisoRecord) As rtnCodeConstants
        Dim recNo As Integer
        Dim rec As clsKisoRecord
        Dim primaryKey As String
        Dim serialNo As String

        primaryKey = searchRec.GetPrimaryKey
        serialNo = CStr(searchRec.ID)

        ' An empty primary key is not checked and gives rcNormal. Otherwise each live record whose
        ' ID, compared as a string, differs from searchRec's is compared by primary key, and the
        ' first equal one returns rcNormalError. Skipping the same ID lets searchRec itself sit in
        ' this list without matching itself.
        If IsNullStr((primaryKey)) = False Then
            Dim totalRec As Integer
            Dim tmpPrimaryKey As String
            Dim tmpSerialNo As String
            totalRec = count()  'レコード数のカウント
            For recNo = 1 To totalRec
                rec = Me.Item(recNo)
                '削除レコード以外
                If rec.IsDelete = False Then
                    tmpSerialNo = CStr(rec.ID)
                    '通番が違う
                    If serialNo <> tmpSerialNo Then
                        tmpPrimaryKey = rec.GetPrimaryKey
                        If primaryKey = tmpPrimaryKey Then  'キーチェック
                            IsExistKey = rtnCodeConstants.rcNormalError
                            Exit Function
                        End If
                    End If
                End If
            Next
        End If
        IsExistKey = rtnCodeConstants.rcNormal
        rec = Nothing
    End Function

    Public Function IsEmpty() As Boolean
        Dim recNo As Integer
        Dim recCnt As Integer
        Dim rec As clsKisoRecord

        ' The result is True unless at least one record is both not deleted and registered.
        ' Records added by MergeMemgerList start unregistered, so a list holding only those still
        ' counts as empty.
        recCnt = 0
        For recNo = 1 To count()
            rec = Me.Item(recNo)
            If rec.IsDelete = False Then
                If rec.IsRegist = True Then recCnt = recCnt + 1
            End If
        Next

        If recCnt > 0 Then
            IsEmpty = False
        Else
            IsEmpty = True
        End If
        rec = Nothing
    End Function

    Public Function FindByKeyTodokedeList(ByVal schoolNo As String, ByVal selectYear As String) As clsKisoArrayList
        Dim recNo As Integer
        Dim rec As clsKisoRecord
        Dim al As New clsKisoArrayList

        'レコードの検索
        rec = New clsKisoRecord
        For recNo = 1 To count()
            rec = Me.Item(recNo)
            If rec.IsDelete = False Then
                ' "*" in either argument matches every value. The result holds these same record
                ' objects, keyed 1 to n in this list's order, so changes made through it reach
                ' this list.
                If schoolNo = rec.schoolNo Or schoolNo = "*" Then
                    If selectYear = rec.selectYear Or selectYear = "*" Then
                        Call al.AddList(rec)
                    End If
                End If

            End If
        Next

        FindByKeyTodokedeList = al
        al = Nothing
        rec = Nothing
    End Function

    Public Function FindByKeyDiskList(ByVal schoolNo As clsArray, ByVal selectYear As String, ByVal createKubun As String) As clsKisoArrayList
        Dim recNo As Integer
        Dim schoolRecNo As Integer
        Dim rec As clsKisoRecord
        Dim schoolNoStr As String
        Dim al As New clsKisoArrayList

        'レコードの検索
        rec = New clsKisoRecord
        ' The outer loop runs over the requested school numbers, so results come grouped in that
        ' order and in list order within each. A record matched by several entries, such as "*"
        ' and its own number, is added once per matching entry.
        For schoolRecNo = 1 To schoolNo.count
            schoolNoStr = schoolNo.Item(schoolRecNo)
            For recNo = 1 To count()
                rec = Me.Item(recNo)
                If rec.IsDelete = False Then
                    If schoolNoStr = rec.schoolNo Or schoolNoStr = "*" Then
                        If selectYear = rec.selectYear Or selectYear = "*" Then

                            '平均額が空なら”０”を移送しとく
                            If IsNullStr(rec.averageGakuNen) = True Then
                                ' This writes "0" into the stored record itself for every matching
                                ' live record, including those that createKubun then leaves out.
                                rec.averageGakuNen = "0"
                            End If

                            ' A createKubun other than "0", "1" or "2" adds nothing.
                            Select Case createKubun
                                Case "0"
                                    '生成日のないもの
                                    If IsNullStr(rec.createGymd) = True Then
                                        Call al.AddList(rec)
                                    End If
                                Case "1"
                                    '生成日のあるもの
                                    If IsNullStr(rec.createGymd) = False Then
                                        Call al.AddList(rec)
                                    End If
                                Case "2"
                                    '全件
                                    Call al.AddList(rec)
                            End Select

                        End If
                    End If

                End If
            Next
        Next

        FindByKeyDiskList = al
        al = Nothing
        rec = Nothing
    End Function
    Public Function GroupBySelectYear() As clsArray
        Dim recNo As Integer
        Dim rec As clsKisoRecord
        Dim al As New clsArray

        'レコードの検索
        rec = New clsKisoRecord
        For recNo = 1 To count()
            rec = Me.Item(recNo)
            If rec.IsDelete = False Then
                ' A year is added only when al.IsExist reports it absent, so years come out in
                ' first-seen list order. Deleted records contribute none.
                If al.IsExist(rec.selectYear) = False Then
                    Call al.Add(rec.selectYear)
                End If
            End If
        Next

        GroupBySelectYear = al
        rec = Nothing
    End Function

    Public Function GroupBySchoolNo() As clsArray
        Dim recNo As Integer
        Dim rec As clsKisoRecord
        Dim al As New clsArray

        'レコードの検索
        rec = New clsKisoRecord
        For recNo = 1 To count()
            rec = Me.Item(recNo)
            If rec.IsDelete = False Then
                ' Same first-seen de-duplication as GroupBySelectYear, applied to school numbers.
                If al.IsExist(rec.schoolNo) = False Then
                    Call al.Add(rec.schoolNo)
                End If
            End If
        Next

        GroupBySchoolNo = al
        rec = Nothing
    End Function


    Public Function CountCreateGymd() As Integer
        Dim recNo As Integer
        Dim rec As clsKisoRecord
        Dim createGymdCnt As Integer

        'レコードの検索
        rec = New clsKisoRecord
        createGymdCnt = 0
        For recNo = 1 To count()
            rec = Me.Item(recNo)
            ' Only live, registered records with a non-empty creation date are counted.
            ' CountRegist below is the same count without the date test.
            If rec.IsDelete = False Then
                If rec.IsRegist = True Then
                    If IsNullStr(rec.createGymd) = False Then
                        createGymdCnt = createGymdCnt + 1
                    End If
                End If
            End If
        Next

        CountCreateGymd = createGymdCnt
        rec = Nothing
    End Function

    Public Function CountRegist() As Integer
        Dim recNo As Integer
        Dim rec As clsKisoRecord
        Dim registCnt As Integer

        'レコードの検索
        rec = New clsKisoRecord
        registCnt = 0
        For recNo = 1 To count()
            rec = Me.Item(recNo)
            If rec.IsDelete = False Then
                If rec.IsRegist = True Then
                    registCnt = registCnt + 1
                End If
            End If
        Next

        CountRegist = registCnt
        rec = Nothing
    End Function

    Public Sub MergeMemgerList(ByVal memberList As clsMemberArrayList, ByVal selectYear As String, ByVal idoCode As String)
        Dim foundSts As Boolean
        Dim kisoList As clsKisoArrayList
        Dim curKisoRec As clsKisoRecord
        Dim memRec As clsMemberRecord
        Dim kisoRec As clsKisoRecord


        'オブジェクトの初期化
        kisoList = New clsKisoArrayList
        curKisoRec = New clsKisoRecord
        kisoRec = New clsKisoRecord
        memRec = New clsMemberRecord

        Dim recMemberNo As Integer
        ' Each member is searched for by school number and member number only. Deleted records are
        ' included and selectYear is ignored.
        For recMemberNo = 1 To memberList.count()
            memRec = memberList.Item(recMemberNo)
            foundSts = False

            Dim recNo As Integer

            ' count() is read each time this loop starts, so a record appended for an earlier
            ' member is searched for later members too. A member listed twice therefore yields
            ' only one new record.
            For recNo = 1 To count()
                curKisoRec = Item(recNo)
                If curKisoRec.schoolNo = memRec.schoolNo And curKisoRec.memberNo = memRec.memberNo Then
                    '同一メンバーを発見
                    If IsNullStr(curKisoRec.createGymd) = True Then
                        '判定前なら氏名等を変更
                        curKisoRec.schoolNo = memRec.schoolNo 'これも変更！
                        ' The match was on schoolNo and memberNo, so these two assignments leave
                        ' them unchanged; only nameKana and birthGymd take new values.
                        curKisoRec.memberNo = memRec.memberNo
                        curKisoRec.nameKana = memRec.nameKana
                        curKisoRec.birthGymd = memRec.birthGymd

                    End If

                    foundSts = True
                    Exit For
                End If
            Next


            If foundSts = False Then
                '無かったのでレコード追加
                kisoRec = New clsKisoRecord
                kisoRec.selectYear = selectYear
                kisoRec.idoCode = idoCode
                kisoRec.schoolNo = memRec.schoolNo
                kisoRec.memberNo = memRec.memberNo
                kisoRec.nameKana = memRec.nameKana
                kisoRec.birthGymd = memRec.birthGymd
                ' Unregistered with ID 0, so IsEmpty, CountRegist and RefreshArrayList ignore the
                ' record until SetRegist(True). The primary key is built here because AddList does
                ' not build it.
                kisoRec.SetRegist(False)
                kisoRec.ID = 0
                kisoRec.SetPrimaryKey()

                Call AddList(kisoRec)
            End If
        Next

        kisoList = Nothing
        curKisoRec = Nothing
        kisoRec = Nothing
        memRec = Nothing
    End Sub

    Public Sub BSort()
        Dim prevRec As clsKisoRecord
        Dim currRec As clsKisoRecord
        Dim prevIndex As Integer
        Dim currIndex As Integer
        '代表校を優先して移す為に必要な変数
        Dim currSts As Boolean
        Dim prevSts As Boolean
        Dim strReaderSchool As String

        Dim subNo As Integer
        Dim lastNo As Integer
        Dim firstNo As Integer

        firstNo = 1
        lastNo = Me.count

        If lastNo < 1 Then Exit Sub

        ' mapping(i) holds the key of the record now at position i, and element 0 is never used.
        ' Only these numbers are swapped, and OrderByMapping rebuilds the collection once at the
        ' end.
        Dim mapping(lastNo) As Integer
        Dim mappingNo As Integer
        For mappingNo = 1 To UBound(mapping)
            mapping(mappingNo) = mappingNo
        Next

        ' GetSchoolReader is read once per sort and gives the school number that goes first within
        ' a year.
        strReaderSchool = g_schoolList.GetSchoolReader

        ' Bubble sort: each pass swaps adjacent pairs up to subNo wherever the later record
        ' belongs first, leaving the last-ordered remaining record at position subNo.
        For subNo = lastNo To firstNo Step -1
            For currIndex = firstNo + 1 To subNo
                prevIndex = currIndex - 1
                currRec = Item(mapping(currIndex))
                prevRec = Item(mapping(prevIndex))

                '代表校を優先して移していく為必要
                currSts = IIf(strReaderSchool = currRec.schoolNo, True, False)
                prevSts = IIf(strReaderSchool = prevRec.schoolNo, True, False)

                ' Resulting order: selectYear descending by string comparison, then the reader
                ' school before other schools, then schoolNo ascending, then memberNo ascending.
                ' For example, "2022" followed by "2023" is swapped so "2023" leads. Records equal
                ' in all of these fields are never swapped, so they keep their relative order.
                If prevRec.selectYear < currRec.selectYear Then
                    '年度を比較し、前の方が小さければ交換
                    Call Swap(mapping, currIndex, prevIndex)
                ElseIf prevRec.selectYear = currRec.selectYear Then
                    If prevSts = True And currSts = False Then
                        '代表校が優先
                    ElseIf prevSts = False And currSts = True Then
                        '代表校が優先
                        Call Swap(mapping, currIndex, prevIndex)
                    ElseIf (prevSts = False And currSts = False) Or (prevSts = True And currSts = True) Then
                        If prevRec.schoolNo > currRec.schoolNo Then
                            Call Swap(mapping, currIndex, prevIndex)
                        ElseIf prevRec.schoolNo = currRec.schoolNo Then
                            If prevRec.memberNo > currRec.memberNo Then
                                Call Swap(mapping, currIndex, prevIndex)
                            End If
                        End If
                    End If
                End If
            Next
        Next

        Call OrderByMapping(mapping)

        currRec = Nothing
        prevRec = Nothing
    End Sub

    ''' <summary>
    ''' Exchanges two entries of mapping in place; records and the collection are untouched until
    ''' OrderByMapping.
    ''' </summary>
    Public Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer, ByVal indexPrev As Integer)
        Dim tmpIndex As Integer
        Dim tmpIndexPri As Integer

        tmpIndex = (mapping(indexCurr))
        tmpIndexPri = mapping(indexPrev)
        mapping(indexCurr) = tmpIndexPri
        mapping(indexPrev) = tmpIndex
    End Sub

    Public Sub OrderByMapping(ByRef mapping() As Integer)
        Dim recNo As Integer
        Dim tmpList As New clsKisoArrayList

        ' mapping must hold each key 1 to count once. Item reads the old collection throughout the
        ' loop, and recList is replaced only afterwards. Example: mapping (unused, 3, 1, 2) makes
        ' the old key-3 record the new key "1". IDs and g_nextID are not changed.
        For recNo = 1 To UBound(mapping)
            Call tmpList.AddList(Item(mapping(recNo)))
        Next
        recList = tmpList.recList

        tmpList = Nothing
    End Sub

    Public Function CopyArrayList() As clsKisoArrayList
        Dim i As Integer
        Dim t As clsKisoArrayList

        t = New clsKisoArrayList
        For i = 1 To Me.count
            ' Each record is copied with CopyRecord, so the new list keeps IDs, flags and order
            ' but shares no record object with this list. Deleted records are copied too.
            t.AddList(Me.Item(i).CopyRecord)
        Next

        CopyArrayList = t
        t = Nothing
    End Function

    Public Function RefreshArrayList() As clsKisoArrayList
        Dim recNo As Integer
        Dim tmpList As New clsKisoArrayList
        Dim rec As clsKisoRecord

        rec = New clsKisoRecord
        ' QSort reorders this list itself before copying, so the caller's list is left sorted.
        Call QSort()
        For recNo = 1 To count()
            rec = Me.Item(recNo)
            If rec.IsDelete = False Then
                If rec.IsRegist = True Then
                    ' AddNew on each copy gives IDs 1 to n in sorted order and marks the copy
                    ' registered and not deleted. The original records keep their IDs.
                    Call tmpList.AddNew(rec.CopyRecord)
                End If
            End If
        Next
        RefreshArrayList = tmpList
        tmpList = Nothing
        rec = Nothing

    End Function

    Public Sub QSort()
        Dim firstNo As Integer
        Dim lastNo As Integer

        firstNo = 1
        lastNo = Me.count

        If lastNo < 1 Then Exit Sub

        Dim mapping(lastNo) As Integer
        Dim mappingNo As Integer
        For mappingNo = 1 To UBound(mapping)
            mapping(mappingNo) = mappingNo
        Next
        ' SubQSort's scans apply the same ordering as BSort.
        Call SubQSort(mapping, firstNo, lastNo)
        Call OrderByMapping(mapping)
    End Sub

    Private Sub SubQSort(ByRef mapping() As Integer, ByVal left_Renamed As Integer, ByVal right_Renamed As Integer)
        Dim strReaderSchool As String
        Dim pivotSts As Short
        Dim leftPos As Integer
        Dim rightPos As Integer
        Dim leftRec As clsKisoRecord
        Dim leftSts As Short
        Dim rightRec As clsKisoRecord
        Dim rightSts As Short
        Dim pivotRec As clsKisoRecord

        ' A range of one position or none is already ordered, which ends the recursion.
        If left_Renamed < right_Renamed Then
            strReaderSchool = g_schoolList.GetSchoolReader
            ' The middle position's record is the pivot. For example, left 1 and right 6 pick
            ' position 3. Holding the object keeps the pivot fixed while mapping entries are
            ' swapped.
            pivotRec = Item(mapping((left_Renamed + right_Renamed) \ 2))
            ' Status is 1 for the reader school and 0 otherwise. A higher status sorts earlier, so
            ' the scans below compare status with greater meaning "before".
            pivotSts = IIf(strReaderSchool = pivotRec.schoolNo, 1, 0)
            leftPos = left_Renamed : rightPos = right_Renamed
            Do
                ' Advance leftPos past records that belong strictly before the pivot. Any record
                ' that ties with the pivot in all four fields, the pivot itself included, stops
                ' the scan.
                Do

                    leftRec = Item(mapping(leftPos))
                    leftSts = IIf(strReaderSchool = leftRec.schoolNo, 1, 0)

                    If leftRec.selectYear > pivotRec.selectYear Then
                        leftPos = leftPos + 1
                    ElseIf leftRec.selectYear = pivotRec.selectYear Then
                        If leftSts > pivotSts Then
                            leftPos = leftPos + 1
                        ElseIf leftSts = pivotSts Then
                            If leftRec.schoolNo < pivotRec.schoolNo Then
                                leftPos = leftPos + 1
                            ElseIf leftRec.schoolNo = pivotRec.schoolNo Then
                                If leftRec.memberNo < pivotRec.memberNo Then
                                    leftPos = leftPos + 1
                                Else
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop

                ' Mirror scan: step rightPos back past records that belong strictly after the
                ' pivot, stopping on ties as the left scan does.
                Do
                    rightRec = Item(mapping(rightPos))
                    rightSts = IIf(strReaderSchool = rightRec.schoolNo, 1, 0)

                    If rightRec.selectYear < pivotRec.selectYear Then
                        rightPos = rightPos - 1
                    ElseIf rightRec.selectYear = pivotRec.selectYear Then
                        If rightSts < pivotSts Then
                            rightPos = rightPos - 1
                        ElseIf rightSts = pivotSts Then
                            If rightRec.schoolNo > pivotRec.schoolNo Then
                                rightPos = rightPos - 1
                            ElseIf rightRec.schoolNo = pivotRec.schoolNo Then
                                If rightRec.memberNo > pivotRec.memberNo Then
                                    rightPos = rightPos - 1
                                Else
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop

                ' Once the scans meet or cross, records before leftPos do not belong after the
                ' pivot and records after rightPos do not belong before it. Each side is then
                ' sorted recursively.
                If leftPos >= rightPos Then Exit Do
                Call Swap(mapping, leftPos, rightPos)
                ' After a swap both positions hold records on their correct side, so both scans
                ' move past them.
                leftPos = leftPos + 1 : rightPos = rightPos - 1
            Loop
            Call SubQSort(mapping, left_Renamed, leftPos - 1)
            Call SubQSort(mapping, rightPos + 1, right_Renamed)
        End If

        pivotRec = Nothing
        leftRec = Nothing
        rightRec = Nothing
    End Sub

End Class
