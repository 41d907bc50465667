''' <summary>
''' Holds a Collection of clsSyutokuRecord objects, each stored under the string form of a serial
''' number, and runs filters, groupings, counts, a duplicate-key check and two sorts over them. A
''' deleted record is only flagged, and every query skips flagged records; RefreshArrayList is what
''' drops them, by copying the survivors into a new list. The position loops call Item with the
''' numbers 1 to count, and Item looks those up as keys, so they reach every record only while the
''' keys run "1", "2", … without gaps, as they do in a list filled only by AddNew or AddList. Both
''' sorts permute a mapping array of those keys and then call OrderByMapping, which swaps in a
''' rebuilt collection keyed 1 to n in the new order while each record keeps its ID.
''' </summary>
Friend Class clsSyutokuArrayList

    Private Const CLASS_NAME As String = "clsSyutokuArrayList"
    Public recList As Collection

    Private Sub Class_Initialize_Renamed()
        recList = New Collection()
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Function GetSerialNo() As Integer
        ' A Static local in an instance method belongs to each object, so every new list numbers
        ' from 1 and never reuses a number, even after Remove or OrderByMapping.
        Static lastSerialNo As Integer
        lastSerialNo = lastSerialNo + 1
        Return lastSerialNo
    End Function

    Public Sub AddNew(ByVal rec As clsSyutokuRecord)
        Dim serialNo As Integer

        ' The record's ID and its collection key are the same number here, so Item(rec.ID) and
        ' Remove(rec.ID) reach it until a sort rebuilds the keys.
        serialNo = GetSerialNo()
        rec.ID = serialNo
        ' A record coming from a copy may carry a delete flag, so it is cleared before it joins
        ' the list.
        rec.ResetDelete()

        ' Only these three IdoCode values give a nonzero regist code (1, 2 or 3), and CountRegist
        ' counts exactly those records.
        Select Case rec.IdoCode
            Case "21010"           '転入
                rec.SetRegist(1)
            Case "21020"        '被保険者編入
                rec.SetRegist(2)
            Case "21030"         '被保険者復活
                rec.SetRegist(3)
            Case Else
                rec.SetRegist(0)
        End Select


        ' Collection.Add throws if the key already exists.
        recList.Add(rec, CStr(rec.ID))

    End Sub

    ''' <summary>
    ''' Unlike AddNew, the record's ID, delete flag and regist code are left as they are; only the
    ''' collection key is new, so in filtered or sorted lists the key and the ID usually differ.
    ''' </summary>
    Public Sub AddList(ByVal rec As clsSyutokuRecord)
        Dim serialNo As Integer

        serialNo = GetSerialNo()
        recList.Add(rec, CStr(serialNo))

    End Sub

    ''' <summary>
    ''' The stored record is found by its ID, not by position or key. Fields are copied in first,
    ''' then the key is recomputed, because SetRecord leaves primaryKey alone.
    ''' </summary>
    Public Sub Modify(ByVal rec As clsSyutokuRecord)
        Dim stored As clsSyutokuRecord
        For Each stored In recList
            If stored.ID = rec.ID Then
                stored.SetRecord(rec.GetRecord())
                stored.SetPrimaryKey()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The count includes records flagged as deleted.
    ''' </summary>
    Public Function count() As Integer
        count = recList.Count
    End Function

    ''' <summary>
    ''' The argument is used as a collection key, not matched against the ID; a key that is not
    ''' present makes Collection.Remove throw.
    ''' </summary>
    Public Sub Remove(ByVal recId As Integer)
        recList.Remove(CStr(recId))
    End Sub

    ''' <summary>
    ''' Looks the record up by key string, so the lookup throws if no such key exists.
    ''' </summary>
    Public Function Item(ByVal recId As Integer) As clsSyutokuRecord
        Item = recList.Item(CStr(recId))
    End Function

    ''' <summary>
    ''' Only flags the record; it stays in the collection and is still counted by count.
    ''' </summary>
    Public Sub Delete(ByVal recId As Integer)
        Item(recId).SetDelete()
    End Sub

    ''' <summary>
    ''' Returns rcNormalError when a non-deleted record with a different ID has the same primary
    ''' key, otherwise rcNormal. The ID test keeps a record that is already in the list from
    ''' matching itself.
    ''' </summary>
    Public Function IsExistKey(ByVal searchRec As clsSyutokuRecord) As rtnCodeConstants
        IsExistKey = rtnCodeConstants.rcNormal
        Dim index As Integer
        Dim key As String
        Dim recId As String
        Dim rec As clsSyutokuRecord

        key = searchRec.GetPrimaryKey()
        recId = searchRec.ID

        ' When IsNullStr reports the search key empty, no comparison runs and the result stays
        ' rcNormal.
        If IsNullStr(key) = False Then
            With Me
                Dim cnt As Integer = .count()
                For index = 1 To cnt
                    rec = .Item(index)
                    If rec.IsDelete() = False Then
                        Dim targetKey As String
                        Dim targetRecId As String
                        targetRecId = rec.ID
                        If (recId <> targetRecId) Then
                            targetKey = rec.GetPrimaryKey()
                            If key = targetKey Then
                                IsExistKey = rtnCodeConstants.rcNormalError
                                Exit For
                            End If
                        End If
                    End If
                Next
            End With
        End If
        rec = Nothing
    End Function

    ''' <summary>
    ''' Returns True as soon as one non-deleted record is found, and False for an empty list or one
    ''' in which every record is flagged as deleted.
    ''' </summary>
    Public Function IsEmpty() As Boolean
        IsEmpty = False
        Dim index As Integer
        Dim rec As clsSyutokuRecord
        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    IsEmpty = True
                    Exit For
                End If
            Next
        End With
        rec = Nothing
    End Function

    ''' <summary>
    ''' Collects each SchoolNo of the non-deleted records that list.IsExist does not already report,
    ''' giving one entry per distinct school.
    ''' </summary>
    Public Function GroupBySchoolNo() As clsArray
        Dim index As Integer
        Dim list As New clsArray()
        Dim rec As New clsSyutokuRecord()

        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    If list.IsExist(rec.SchoolNo) = False Then
                        list.Add(rec.SchoolNo)
                    End If
                End If
            Next
        End With

        GroupBySchoolNo = list
        rec = Nothing
    End Function

    Public Function CountCreateGymd() As Integer
        Dim rec As New clsSyutokuRecord()
        Dim index As Integer
        CountCreateGymd = 0

        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    If IsNullStr(rec.createGymd) = False Then
                        CountCreateGymd = CountCreateGymd + 1
                    End If
                End If
            Next
        End With
        rec = Nothing
    End Function

    Public Function CountRegist() As Integer
        Dim rec As New clsSyutokuRecord()
        Dim index As Integer
        CountRegist = 0

        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    If rec.IsRegist <> 0 Then
                        CountRegist = CountRegist + 1
                    End If
                End If
            Next
        End With
        rec = Nothing
    End Function

    ''' <summary>
    ''' Picks non-deleted records whose createGymd is set but whose registGymd is not. A schoolNo of
    ''' "*" matches every school. The result holds the same record objects, not copies.
    ''' </summary>
    Public Function FindByMemberList(ByVal schoolNo As String) As clsSyutokuArrayList
        Dim index As Integer
        Dim list As New clsSyutokuArrayList()
        Dim rec As New clsSyutokuRecord()

        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    If IsNullStr(rec.createGymd) = False Then
                        If IsNullStr(rec.registGymd) = True Then
                            If schoolNo = rec.SchoolNo Or schoolNo = "*" Then
                                list.AddList(rec)
                            End If
                        End If
                    End If
                End If
            Next
        End With

        FindByMemberList = list
        list = Nothing
    End Function

    ''' <summary>
    ''' "*" in either argument matches any value for that field. Matches are added by reference with
    ''' new keys, and their IDs are kept.
    ''' </summary>
    Public Function FindByKeyTodokedeList(ByVal schoolNo As String, ByVal selectYMD As String) As clsSyutokuArrayList
        Dim index As Integer
        Dim list As New clsSyutokuArrayList()
        Dim rec As New clsSyutokuRecord()

        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    If schoolNo = rec.SchoolNo Or schoolNo = "*" Then
                        If selectYMD = rec.selectYMD Or selectYMD = "*" Then
                            list.AddList(rec)
                        End If
                    End If
                End If
            Next
        End With

        FindByKeyTodokedeList = list
        rec = Nothing
        list = Nothing
    End Function

    ''' <summary>
    ''' Tries every school/date pair against every record, so a record matching several pairs is
    ''' added once for each pair, for example when both "*" and its own school are listed.
    ''' </summary>
    Public Function FindByKeyDiskList(ByVal lstschoolNo As clsArray, ByVal lstselectYMD As clsArray, ByVal createKubun As String) As clsSyutokuArrayList
        Dim iSchool As Integer, iSelect As Integer, iIndex As Integer
        Dim list As New clsSyutokuArrayList()
        Dim rec As New clsSyutokuRecord()

        With lstschoolNo
            Dim cntSchool As Integer = .count
            Dim schoolNo As String
            For iSchool = 1 To cntSchool
                schoolNo = .Item(iSchool)
                With lstselectYMD
                    Dim cntSelectYMD As Integer = .count
                    Dim selectYMD As String
                    For iSelect = 1 To cntSelectYMD
                        selectYMD = .Item(iSelect)
                        With Me
                            Dim cntIndex As Integer = .count()
                            For iIndex = 1 To cntIndex
                                rec = .Item(iIndex)
                                If rec.IsDelete() = False Then
                                    SubFindByKeyDiskList(list, rec, schoolNo, selectYMD, createKubun)
                                End If
                            Next iIndex
                        End With
                    Next
                End With
            Next
        End With

        FindByKeyDiskList = list
        rec = Nothing
        list = Nothing
    End Function

    ''' <summary>
    ''' kbn "0" keeps records without createGymd, "1" keeps those with one and "2" keeps all. Any
    ''' other value adds nothing.
    ''' </summary>
    Private Sub SubFindByKeyDiskList(ByRef list As clsSyutokuArrayList, ByVal rec As clsSyutokuRecord, ByVal schoolNo As String, ByVal selectYMD As String, ByVal kbn As String)
        If schoolNo = rec.SchoolNo Or schoolNo = "*" Then
            If selectYMD = rec.selectYMD Or selectYMD = "*" Then
                Select Case kbn
                    Case "0"              '作成区分 未作成を対象
                        If IsNullStr(rec.createGymd) = True Then
                            list.AddList(rec)
                        End If
                    Case "1"              '作成区分 作成済を対象
                        If IsNullStr(rec.createGymd) = False Then
                            list.AddList(rec)
                        End If
                    Case "2"              '作成区分 全てを対象
                        list.AddList(rec)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as GroupBySchoolNo, but over selectYMD, giving one entry per distinct date.
    ''' </summary>
    Public Function GroupBySelectYMD() As clsArray
        Dim index As Integer
        Dim list As New clsArray()
        Dim rec As New clsSyutokuRecord()

        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    If list.IsExist(rec.selectYMD) = False Then
                        list.Add(rec.selectYMD)
                    End If
                End If
            Next
        End With

        GroupBySelectYMD = list
    End Function

    ''' <summary>
    ''' Stamps today's date, as era number plus the ToJYY, ToJMM and ToJDD parts, on the first
    ''' non-deleted record whose primary key equals key, then stops.
    ''' </summary>
    Public Sub AddRegistGymd(ByVal key As String)
        Dim index As Integer
        Dim rec As New clsSyutokuRecord()
        Dim date_etc As New Globalization.JapaneseCalendar()

        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    If rec.GetPrimaryKey() = key Then
                        rec.registGymd = date_etc.GetEra(Today) & ToJYY(Today) & ToJMM(Today) & ToJDD(Today)   '年月日
                        ' Writes back through the global list, not Me: Modify copies the fields to
                        ' the record with rec.ID there and recomputes its primary key.
                        g_syutokuList.Modify(rec)
                        Exit For
                    End If
                End If
            Next
        End With

        rec = Nothing
    End Sub

    Public Sub BSort()
        ' バブルソートでソートします。
        Dim start_Renamed As Integer

        ' Same order as QSort: later selectYMD first; within a date, records of the school from
        ' GetSchoolReader first; then SchoolNo ascending; then ID ascending.
        start_Renamed = 1
        Dim lastIndex As Integer = count()
        ' An empty list returns here, so no mapping array is built and OrderByMapping is not run.
        If lastIndex < 1 Then Return
        Dim index, targetIndex, comparedIndex As Integer
        Dim target, compared As clsSyutokuRecord
        Dim outSchool As String
        Dim targetSchool, comparedSchool As Boolean

        ' The array has lastIndex + 1 slots. Slot 0 is unused, so slot i starts out holding key i.
        Dim mapping(lastIndex) As Integer
        Dim maxIndex As Integer = UBound(mapping)
        For index = 1 To maxIndex            '初期値としてマッピング番号をセットする
            mapping(index) = index
        Next
        ' The reader school is fetched once and compared with every record's SchoolNo.
        outSchool = g_schoolList.GetSchoolReader()
        ' Each pass bubbles the last record in sort order to slot targetIndex, then the next pass
        ' stops one slot earlier.
        For targetIndex = lastIndex To start_Renamed Step -1
            For index = start_Renamed + 1 To targetIndex
                comparedIndex = index - 1
                target = Me.Item(mapping(index))
                compared = Me.Item(mapping(comparedIndex))
                targetSchool = IIf(outSchool = target.SchoolNo, True, False)
                comparedSchool = IIf(outSchool = compared.SchoolNo, True, False)
                ' CInt turns True into -1 and False into 0, which is why SubBSort tests for -1 to
                ' mean a record of the reader school.
                If SubBSort(compared, target, CInt(comparedSchool), CInt(targetSchool)) Then Call Swap(mapping, index, comparedIndex)
            Next
        Next
        Call OrderByMapping(mapping)
        target = Nothing
        compared = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when recPrev should come after recCurr. Example: selectYMD "202001" before
    ''' "202003" compares smaller as text, so it returns True and the later date moves forward. With
    ''' equal dates and flags 0 and -1 it returns True, moving the reader school forward. With -1
    ''' and 0 it returns False and leaves them as they are. Ties then go by SchoolNo and ID.
    ''' </summary>
    Public Function SubBSort(ByVal recPrev As clsSyutokuRecord, ByVal recCurr As clsSyutokuRecord,
                             ByVal flgPrev As Integer, ByVal flgCurr As Integer) As Boolean
        If recPrev.selectYMD < recCurr.selectYMD Then
            SubBSort = True
        ElseIf recPrev.selectYMD = recCurr.selectYMD Then
            If flgPrev = -1 And flgCurr = 0 Then
                '未対応
            ElseIf flgPrev = 0 And flgCurr = -1 Then
                SubBSort = True
            ElseIf (flgPrev = 0 And flgCurr = 0) Or (flgPrev = -1 And flgCurr = -1) Then
                If recPrev.SchoolNo > recCurr.SchoolNo Then
                    SubBSort = True
                ElseIf recPrev.SchoolNo = recCurr.SchoolNo Then
                    If recPrev.ID > recCurr.ID Then
                        SubBSort = True
                    End If
                End If
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : ２行を取り替えます。
    ' 返り値    :なし
    '-------------------------------------------------------------------------------
    Public Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer,
                     ByVal indexPrev As Integer)
        ' Only the mapping entries change places; the records and their keys are untouched until
        ' OrderByMapping.
        Dim tempMap As Integer
        tempMap = mapping(indexCurr)
        mapping(indexCurr) = mapping(indexPrev)
        mapping(indexPrev) = tempMap
    End Sub

    '-------------------------------------------------------------------------------
    ' 機能      : マッピングテーブル順にソートされたcollectionを作成します。
    ' 返り値    :なし
    ' 機能説明  : 新たにOrderedListを作成します。
    '-------------------------------------------------------------------------------
    Public Sub OrderByMapping(ByRef mapping() As Integer)
        ' AddList gives the new collection keys 1 to n in mapping order. Each record object is
        ' moved over unchanged, so its ID still holds its old value.
        Dim newList As New clsSyutokuArrayList()
        Dim maxIndex As Integer = UBound(mapping)
        For index As Integer = 1 To maxIndex
            newList.AddList(Item(mapping(index)))
        Next
        ' After this the old collection is no longer held by this list, and key i means the i-th
        ' record in sorted order.
        Me.recList = newList.recList
        newList = Nothing
    End Sub
    '-------------------------------------------------------------------------------
    ' 機能      : 同じコレクションをコピーします。
    ' 返り値    :なし
    ' 機能説明  : 新たにOrderedListを作成します。
    '-------------------------------------------------------------------------------
    Public Function CopyArrayList() As clsSyutokuArrayList
        ' Unlike RefreshArrayList, this keeps deleted records as well. Each entry is a separate
        ' object made by CopyRecord, so changes to it do not reach this list.
        Dim index As Integer
        Dim newList As New clsSyutokuArrayList()
        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                newList.AddList(.Item(index).CopyRecord())
            Next
        End With
        CopyArrayList = newList
        newList = Nothing
    End Function

    Public Function RefreshArrayList() As clsSyutokuArrayList
        Dim index As Integer
        Dim newList As New clsSyutokuArrayList()
        Dim rec As New clsSyutokuRecord()

        ' Sorts this list in place first, so the caller's list is reordered as a side effect.
        QSort()
        With Me
            Dim cnt As Integer = .count()
            For index = 1 To cnt
                rec = .Item(index)
                If rec.IsDelete() = False Then
                    ' AddNew gives each copy a new ID 1 to n in sorted order, clears its delete
                    ' flag and sets its regist code again from IdoCode.
                    newList.AddNew(rec.CopyRecord())
                End If
            Next
        End With

        RefreshArrayList = newList
        newList = Nothing
        rec = Nothing
    End Function

    ''' <summary>
    ''' Sorts into the same order as BSort, using a quicksort over the mapping array.
    ''' </summary>
    Public Sub QSort()
        ' クイックソートでソートします。
        Dim left_Renamed, last As Integer

        left_Renamed = 1
        last = count()
        ' An empty list returns before the mapping array is built.
        If last < 1 Then Return
        Dim mapping(last) As Integer
        Dim maxIndex As Integer = UBound(mapping)
        For index As Integer = 1 To maxIndex            '初期値としてマッピング番号をセットする
            mapping(index) = index
        Next
        SubQSort(mapping, left_Renamed, last)
        OrderByMapping(mapping)
    End Sub

    ''' <summary>
    ''' Sorts mapping slots left_Renamed to right_Renamed in place by Hoare partitioning around the
    ''' middle slot's record.
    ''' </summary>
    Private Sub SubQSort(ByRef mapping() As Integer, ByVal left_Renamed As Integer, ByVal right_Renamed As Integer)
        Dim outSchool As String, left As Integer, right As Integer, keyFlg, keyFlg2 As Short
        Dim keyRec As clsSyutokuRecord, leftRec As clsSyutokuRecord, rightRec As clsSyutokuRecord
        If left_Renamed >= right_Renamed Then Return
        outSchool = g_schoolList.GetSchoolReader()
        ' The pivot is held as a record, not as a slot, so swaps during partitioning do not move
        ' it. keyFlg is 1 when the pivot belongs to the reader school.
        keyRec = Item(mapping((left_Renamed + right_Renamed) \ 2))
        keyFlg = IIf(outSchool = keyRec.SchoolNo, 1, 0)
        left = left_Renamed
        right = right_Renamed
        Do
            ' Moves left forward past records that belong before the pivot: a later date, the
            ' reader school on the same date, a smaller SchoolNo, or a smaller ID. The pivot
            ' itself stops the scan.
            Do
                leftRec = Item(mapping(left))
                keyFlg2 = IIf(outSchool = leftRec.SchoolNo, 1, 0)
                If leftRec.selectYMD > keyRec.selectYMD Then
                    left = left + 1
                ElseIf leftRec.selectYMD = keyRec.selectYMD Then
                    If keyFlg2 > keyFlg Then
                        left = left + 1
                    ElseIf keyFlg2 = keyFlg Then
                        If leftRec.SchoolNo < keyRec.SchoolNo Then
                            left = left + 1
                        ElseIf leftRec.SchoolNo = keyRec.SchoolNo Then
                            If leftRec.ID < keyRec.ID Then
                                left = left + 1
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
            ' The mirror scan moves right back past records that belong after the pivot, and it
            ' likewise stops at the pivot.
            Do
                rightRec = Item(mapping(right))
                keyFlg2 = IIf(outSchool = rightRec.SchoolNo, 1, 0)
                If keyRec.selectYMD > rightRec.selectYMD Then
                    right = right - 1
                ElseIf keyRec.selectYMD = rightRec.selectYMD Then
                    If keyFlg > keyFlg2 Then
                        right = right - 1
                    ElseIf keyFlg = keyFlg2 Then
                        If keyRec.SchoolNo < rightRec.SchoolNo Then
                            right = right - 1
                        ElseIf keyRec.SchoolNo = rightRec.SchoolNo Then
                            If keyRec.ID < rightRec.ID Then
                                right = right - 1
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
            ' Once the scans meet or cross, the range is split: slots up to left - 1 sort before
            ' or equal to the pivot, and slots from right + 1 sort after or equal to it.
            If left >= right Then Exit Do
            Call Swap(mapping, left, right)
            ' Both ends move inward after a swap so that the scans do not examine the swapped pair
            ' again.
            left = left + 1
            right = right - 1
        Loop
        ' Each recursive call fetches the reader school again; ranges of one slot or less return
        ' at once.
        Call SubQSort(mapping, left_Renamed, left - 1)
        Call SubQSort(mapping, right + 1, right_Renamed)
        keyRec = Nothing
        leftRec = Nothing
        rightRec = Nothing
    End Sub


End Class
