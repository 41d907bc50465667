' Holds school records in a Collection keyed by the string form of a per-list serial counter, and
' offers adding, soft deletion, lookup, filtering, copying and sorting over them. Records enter
' through AddNew, which also stamps the serial onto the record's ID, or through AddList, which
' uses the serial only as the key. Most queries skip records whose delete flag is set, while the
' sorts and CopyArrayList keep them. Both sorts reorder an index array and then rebuild the
' Collection through OrderByMapping, so afterwards each key equals the record's position rather
' than its ID. RefreshArrayList sorts and returns a renumbered copy without deleted records.
Option Strict Off
Option Explicit On

'**********************************************************************************
'     Class Name : clsSchoolArrayList
' Class Function : School Record の配列を操作する
'          Create: 1999/12/02
'          Change:
' ---------------------------------------------------------------------------------
' Ver    Date         Change ID    Area           Content
' ---------------------------------------------------------------------------------
'9999999999999999999999999999999999999999999999999999999999999999999999999999999999
Friend Class clsSchoolArrayList
    
    Const CLASS_NAME As String = "clsSchoolArrayList"
    
    ''' <summary>
    ''' Last serial handed out by GetSerialNo. It starts at 0, so the first key or ID in a list is
    ''' 1. It only grows, even after Remove or a sort, so new keys never collide with existing ones
    ''' in this list.
    ''' </summary>
    Private i As Integer                     'シリアルNO
    
    ''' <summary>
    ''' Public so that OrderByMapping can take over the Collection built in another instance. Item
    ''' and Remove read it by string key, while the loops below read it by 1-based position.
    ''' </summary>
    Public recList As Collection            'Collection Object
    
    '-----------------------------------------------------------------------------------
    ' 初期化処理
    '-----------------------------------------------------------------------------------
    
    
    Private Sub Class_Initialize_Renamed()
        
        ' Created here so every method can assume the Collection exists; a new list gives count 0.
        recList = New Collection
        
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    
    '-----------------------------------------------------------------------------------
    ' シリアルNO取得
    '-----------------------------------------------------------------------------------
    Function GetSerialNo() As Integer
        
        ' Increments before returning, so successive calls give 1, 2, 3 and each value is unique
        ' within this instance.
        i = i + 1
        GetSerialNo = i
        
    End Function
    '-----------------------------------------------------------------------------------
    ' 新規データ登録
    '-----------------------------------------------------------------------------------
    Public Sub AddNew(ByVal rec As clsSchoolRecord)
        
        ' The record's ID and its Collection key are the same value only for records added here.
        ' That is what lets Item, Remove and Delete find them by ID until the list is sorted.
        rec.ID = GetSerialNo
        ' Clears any delete flag the record brought with it, so a newly registered record counts
        ' as live.
        rec.ResetDelete()
        ' Collection.Add raises an error on a duplicate key, which cannot occur while keys come
        ' only from GetSerialNo.
        recList.Add(rec, CStr(rec.ID))
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' リストデータ登録
    '-----------------------------------------------------------------------------------
    Public Sub AddList(ByVal rec As clsSchoolRecord)
        
        ' Keys the record by a fresh serial but leaves rec.ID untouched, so the key and the ID can
        ' differ. The object is stored by reference, so lists built this way share records with
        ' their source.
        recList.Add(rec, CStr(GetSerialNo))
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' データ変更
    '-----------------------------------------------------------------------------------
    Public Sub Modify(ByVal rec As clsSchoolRecord)
        
        Dim wrkRec As clsSchoolRecord
        ' Matches on the record's ID property, not on the Collection key, so it still finds the
        ' record after a sort has rekeyed the list. If no ID matches, nothing changes.
        For Each wrkRec In recList
            If wrkRec.ID = rec.ID Then
                ' Only the twelve data fields are copied; the stored record keeps its own ID and
                ' delete flag.
                wrkRec.SetRecord(rec.GetRecord)
                ' Recomputes the primary key from the copied school number so that IsExistKey
                ' compares the new value.
                wrkRec.SetPrimaryKey()
                Exit For
            End If
        Next
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' レコード数を返す
    '-----------------------------------------------------------------------------------
    Function count() As Integer
        
        ' Counts soft-deleted records too; IsEmpty is the check that ignores them.
        count = recList.Count
        
    End Function
    '-----------------------------------------------------------------------------------
    ' リストデータ消去
    '-----------------------------------------------------------------------------------
    Public Sub Remove(ByVal recId As Integer)
        
        ' Physically removes the entry whose key is recId. After a sort, keys are positions, so
        ' recId then names a position, not a record ID. A missing key raises an error.
        recList.Remove(CStr(recId))
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' 指定IDのデータを返す
    '-----------------------------------------------------------------------------------
    Function Item(ByVal recId As Integer) As clsSchoolRecord
        
        ' Uses the same key-versus-ID rule as Remove. A missing key raises an error rather than
        ' returning Nothing.
        Item = recList.Item(CStr(recId))
        
    End Function
    '-----------------------------------------------------------------------------------
    ' 指定IDのデータをdelete対象とする
    '-----------------------------------------------------------------------------------
    Public Sub Delete(ByVal recId As Integer)
        
        ' Soft delete: the record stays in the list and in count, and only the methods that test
        ' IsDelete skip it.
        Call Me.Item(recId).SetDelete()
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' primary key の重複判定（delete category除く）
    '-----------------------------------------------------------------------------------
    Function IsExistKey(ByVal searchRec As clsSchoolRecord) As rtnCodeConstants
        
        Dim i As Integer
        Dim cmpKeyStr As String
        Dim primaryKeyStr As String
        Dim cmpID As String
        Dim wrkRec As clsSchoolRecord
        
        ' Returns rcNormalError when another live record already has the same primary key, and
        ' rcNormal otherwise. The search record's own entry is recognised by an equal ID and
        ' skipped, so re-checking an edited record does not clash with itself.
        primaryKeyStr = searchRec.GetPrimaryKey()
        cmpID = CStr(searchRec.ID)
        
        ' When IsNullStr flags the key, no search is done and the result is rcNormal.
        If IsNullStr(primaryKeyStr) = False Then
            ' Reads positions 1 to count.
            For i = 1 To count()
                ' Item with an Integer argument reads by position, not by key.
                wrkRec = recList.Item(i)
                If wrkRec.IsDelete() = False Then
                    
                    cmpKeyStr = CStr(wrkRec.ID)
                    ' Example: searching with ID 3 and key 'A' skips the entry with ID 3, but
                    ' returns rcNormalError on a live entry with ID 5 and key 'A'.
                    If cmpID <> cmpKeyStr Then
                        cmpKeyStr = wrkRec.GetPrimaryKey()
                        If primaryKeyStr = cmpKeyStr Then
                            IsExistKey = rtnCodeConstants.rcNormalError
                            Exit Function
                        End If
                    End If
                    
                End If
            Next
        End If
        
        IsExistKey = rtnCodeConstants.rcNormal
        
    End Function
    '-----------------------------------------------------------------------------------
    ' 登録データが空かどうかの判定（delete category除く）
    '-----------------------------------------------------------------------------------
    Function IsEmpty() As Boolean
        
        Dim registeredDataCount As Integer
        Dim i As Integer
        Dim wrkRec As clsSchoolRecord
        
        registeredDataCount = 0
        ' Counts only live entries, so the result is True both for an empty list and for one where
        ' every entry is soft-deleted.
        For i = 1 To count()
            wrkRec = recList.Item(i)
            If wrkRec.IsDelete() = False Then
                registeredDataCount = registeredDataCount + 1
            End If
        Next
        
        If registeredDataCount > 0 Then
            IsEmpty = False
        Else
            IsEmpty = True
        End If
        
    End Function
    '-----------------------------------------------------------------------------------
    '　読込代行校名かチェック
    '-----------------------------------------------------------------------------------
    Function IsSchoolReader(ByVal schoolNo As String) As Boolean
        
        Dim laSchoolArrList As New clsSchoolArrayList
        
        ' Filters to live records with this school number, or to all live ones for '*'. The
        ' filtered list is keyed 1..n, so Item(1) below is its first match.
        laSchoolArrList = FindBySchoolNo(schoolNo)
        If laSchoolArrList.count = 0 Then
            IsSchoolReader = False
            Exit Function
        End If
        
        ' Only the first match decides, and exactly '1' is the only value that gives True.
        If laSchoolArrList.Item(1).schoolSign = "1" Then
            IsSchoolReader = True
        Else
            IsSchoolReader = False
        End If
        
    End Function
    '-----------------------------------------------------------------------------------
    '　読込代行校名を返す（フィルタ後の読み込み代行校名を返すための関数）
    '-----------------------------------------------------------------------------------
    Function GetSchoolReader() As String
        
        Dim i As Integer
        Dim rec As clsSchoolRecord
        
        ' Stays Nothing when no live record has schoolSign '1'.
        GetSchoolReader = Nothing
        
        ' Scans in the current order, so after either sort the result is the lowest school number
        ' among live '1' records.
        For i = 1 To count
            rec = recList.Item(i)
            If rec.IsDelete() = False Then
                If rec.schoolSign = "1" Then
                    GetSchoolReader = rec.SchoolNo
                    Exit For
                End If
            End If
        Next
        
        GetSchoolReader = GetSchoolReader
        
    End Function
    '-----------------------------------------------------------------------------------
    ' School No で検索する
    '-----------------------------------------------------------------------------------
    Function FindBySchoolNo(ByVal schoolNo As String) As clsSchoolArrayList
        
        Dim i As Integer
        Dim laSchoolArrList As New clsSchoolArrayList
        
        ' Returns a new list that shares the same record objects, so SetDelete or edits made
        ' through the result also change this list. Record IDs are unchanged, while keys are
        ' renumbered from 1.
        For i = 1 To count()
            If recList.Item(i).IsDelete = False Then
                ' '*' acts as a wildcard that matches every live record.
                If schoolNo = recList.Item(i).schoolNo Or schoolNo = "*" Then
                    Call laSchoolArrList.AddList(recList.Item(i))
                End If
            End If
        Next
        FindBySchoolNo = laSchoolArrList
        
    End Function
    '-----------------------------------------------------------------------------------
    ' データを BUBBLE SORT する（データ数が大きくなると QSORT にしないと体感速度が遅くなる）
    '-----------------------------------------------------------------------------------
    Sub BSort()
        Dim H As Integer
        Dim I As Integer
        Dim J As Integer
        Dim BOTTOM As Integer
        Dim TOP As Integer
        Dim k As clsSchoolRecord
        Dim m As clsSchoolRecord
        Dim KIsRead As Boolean
        Dim MIsRead As Boolean
        Dim mappingMin As Integer
        Dim Mapping() As Integer
        
        BOTTOM = 1
        TOP = count
        
        If TOP < 1 Then Exit Sub
        
        ' ReDim Mapping(TOP) gives indices 0..TOP. Slot 0 is unused so that Mapping lines up with
        ' the Collection's 1-based positions; comparisons go through it and the Collection is
        ' rebuilt only once at the end.
        ReDim Mapping(TOP)
        For H = 1 To UBound(Mapping)
            Mapping(H) = H
        Next
        
        For I = TOP To BOTTOM Step -1
            For J = BOTTOM + 1 To I
                mappingMin = J - 1
                k = recList.Item(Mapping(J))
                m = recList.Item(Mapping(mappingMin))
                ' Only schoolSign '1' counts as set; any other value falls into the second group.
                KIsRead = IIf(k.schoolSign = "1", True, False)
                MIsRead = IIf(m.schoolSign = "1", True, False)
                
                ' Order is '1' records first, then school number ascending within each group.
                ' Example: positions (sign, no) 1=('0','B'), 2=('1','C'), 3=('0','A') end up as C,
                ' A, B.
                If MIsRead And Not KIsRead Then
                    '読込代行校をソート対象からはずす
                    
                ElseIf Not MIsRead And KIsRead Then
                    Call Swap(Mapping, J, mappingMin)
                    
                ElseIf (Not MIsRead And Not KIsRead Or MIsRead And KIsRead) Then
                    If m.schoolNo > k.schoolNo Then Call Swap(Mapping, J, mappingMin)
                End If
                
            Next J
        Next I
        Call OrderByMapping(Mapping)
        
        k = Nothing
        m = Nothing
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' 要素の入れ替え
    '-----------------------------------------------------------------------------------
    Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer, ByVal indexPrev As Integer)
        
        Dim wrk As Integer
        
        ' Exchanges entries of the index array only; records in the Collection are not touched
        ' until OrderByMapping runs.
        wrk = mapping(indexCurr)
        mapping(indexCurr) = mapping(indexPrev)
        mapping(indexPrev) = wrk
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' データの並べ変え
    '-----------------------------------------------------------------------------------
    Sub OrderByMapping(ByRef mapping() As Integer)
        
        Dim i As Integer
        Dim laSchoolArrList As New clsSchoolArrayList
        
        ' Starts at 1, skipping the unused slot 0. mapping must hold each position 1..count
        ' exactly once, or records are dropped or duplicated.
        For i = 1 To UBound(mapping)
            Call laSchoolArrList.AddList(recList.Item(mapping(i)))
        Next
        
        ' Replaces the Collection, so keys become 1..n in the new order and no longer equal record
        ' IDs. This list's serial counter keeps its value, so later AddNew keys stay above n.
        recList = laSchoolArrList.recList
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' クラスのコピー
    '-----------------------------------------------------------------------------------
    Function CopyArrayList() As clsSchoolArrayList
        
        Dim laSchoolArrList As clsSchoolArrayList
        Dim i As Integer
        
        laSchoolArrList = New clsSchoolArrayList
        For i = 1 To count
            ' CopyRecord gives independent record objects that carry the same ID, delete flag and
            ' primary key; only the Collection keys are renumbered.
            Call laSchoolArrList.AddList(recList.Item(i).CopyRecord)
        Next
        
        CopyArrayList = laSchoolArrList
        
    End Function
    '-----------------------------------------------------------------------------------
    ' クラスの更新（ソート後、削除レコードを除く）
    '-----------------------------------------------------------------------------------
    Function RefreshArrayList() As clsSchoolArrayList
        
        Dim newArrayList As clsSchoolArrayList
        Dim workRec As clsSchoolRecord
        Dim i As Integer
        
        newArrayList = New clsSchoolArrayList
        workRec = New clsSchoolRecord
        
        ' Sorts this list in place first, so the caller's own list is also reordered and rekeyed.
        Call QSort()
        For i = 1 To count
            workRec = recList.Item(i)
            If workRec.IsDelete = False Then
                ' AddNew renumbers the copies, so the result has IDs and keys 1..n that match
                ' positions, with deleted records left out.
                newArrayList.AddNew(workRec.CopyRecord)
            End If
        Next
        
        RefreshArrayList = newArrayList
        
        workRec = Nothing
    End Function
    
    '-----------------------------------------------------------------------------------
    ' QSORT Execute
    '-----------------------------------------------------------------------------------
    Sub QSort()
        
        Dim i As Integer
        Dim top As Integer
        Dim bottom As Integer
        Dim mapping() As Integer
        
        bottom = 1
        top = count
        If top < 1 Then Exit Sub
        
        ReDim mapping(top)
        For i = 1 To UBound(mapping)
            mapping(i) = i
        Next
        ' Order is schoolSign descending, then schoolNo ascending, both by string comparison. With
        ' signs '0' and '1' this matches BSort, but a sign such as '2' would sort before '1' here,
        ' while BSort groups it with '0'.
        Call SubQSort(mapping, bottom, top)
        Call OrderByMapping(mapping)
        
    End Sub
    '-----------------------------------------------------------------------------------
    '　QSORT routine
    '-----------------------------------------------------------------------------------
    Private Sub SubQSort(ByRef mapping() As Integer, ByVal left_Renamed As Integer, ByVal right_Renamed As Integer)
        
        Dim i As Integer
        Dim j As Integer
        Dim wrkRec As clsSchoolRecord
        Dim iRec As clsSchoolRecord
        Dim jRec As clsSchoolRecord
        
        ' Ranges of zero or one element end the recursion.
        If left_Renamed < right_Renamed Then
            ' The middle element's record is held as the pivot. Holding the record rather than its
            ' index keeps the pivot fixed while swaps move mapping entries.
            wrkRec = recList.Item(mapping((left_Renamed + right_Renamed) \ 2))
            i = left_Renamed
            j = right_Renamed
            Do 
                ' Advances i past entries that sort strictly before the pivot. An entry equal to
                ' the pivot stops the scan, which keeps i inside the range.
                Do 
                    iRec = recList.Item(mapping(i))
                    If iRec.schoolSign > wrkRec.schoolSign Then
                        i = i + 1
                    ElseIf iRec.schoolSign = wrkRec.schoolSign Then
                        If iRec.schoolNo < wrkRec.schoolNo Then
                            i = i + 1
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop 
                
                ' Mirror scan: moves j back past entries that sort strictly after the pivot.
                Do 
                    jRec = recList.Item(mapping(j))
                    If jRec.schoolSign < wrkRec.schoolSign Then
                        j = j - 1
                    ElseIf jRec.schoolSign = wrkRec.schoolSign Then
                        If jRec.schoolNo > wrkRec.schoolNo Then
                            j = j - 1
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop 
                
                ' Once the scans meet or cross, entries left of i sort no later than the pivot and
                ' entries right of j sort no earlier, so the two recursive calls below cover
                ' disjoint parts.
                If i >= j Then Exit Do
                Call Swap(mapping, i, j)
                i = i + 1
                j = j - 1
            Loop 
            
            Call SubQSort(mapping, left_Renamed, i - 1)
            Call SubQSort(mapping, j + 1, right_Renamed)
            
        End If
        
        wrkRec = Nothing
        iRec = Nothing
        jRec = Nothing
        
    End Sub
    
End Class
