' Keeps an ordered list of clsSyoyoRecord objects in a VB Collection keyed by the strings "1",
' "2", and so on, so Item(i) finds a record by key and the loops from 1 to count() walk the list
' in order. Records come in through AddNew, which marks them registered and sets their ID to the
' key, or through AddList, which leaves their ID and flags alone. Delete only flags a record,
' while Remove, OrderByMapping and the filter and copy methods build a fresh instance whose keys
' start again at 1. BSort and QSort compute a permutation of keys and hand it to OrderByMapping.
' The filter, group and count methods skip records flagged as deleted; MergeMemgerList does not
' check that flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class clsSyoyoArrayList


  '**********************************************************************
  '   変数宣言部
  '**********************************************************************
  '----------------------------------------------------------------------
  ' 定数
  '----------------------------------------------------------------------
  'クラス名
  Const CLASS_NAME As String = "clsSyoyoArrayList"

  '----------------------------------------------------------------------
  ' private変数
  '----------------------------------------------------------------------
  Private j As Integer 'シリアル番号

  '----------------------------------------------------------------------
  ' public変数
  '----------------------------------------------------------------------
  Public recList As Collection '履歴の一覧

  '**********************************************************************
  '   ファンクション
  ' 機能      : 初期処理
  ' 返り値    : なし
  ' 機能説明  : クラス生成時に呼び出される
  '**********************************************************************
  Private Sub Class_Initialize_Renamed()
    ' Created once per instance by the constructor; Remove and OrderByMapping later swap in the
    ' collection of a temporary instance.
    recList = New Collection
  End Sub

  '**********************************************************************
  '   サブルーチン
  ' 機能      : コンストラクタ
  ' 返り値    : なし
  ' 機能説明  : クラス生成時に呼び出される
  '**********************************************************************
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  '**********************************************************************
  ' 機能      : シリアル番号を取得する
  ' 返り値    : なし
  ' 機能説明  : レコードを追加するシリアル番号を取得する
  '**********************************************************************
  Function GetSerialNo() As Integer

    ' Per-instance counter starting at 0, so the first key is 1. Only Remove sets it back; it is
    ' not reset when OrderByMapping replaces recList.
    j = j + 1

    GetSerialNo = j

  End Function

  '**********************************************************************
  ' 機能      : 履歴の末尾に新しくレコードを追加する
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      : rec  (i)  追加するレコード
  '**********************************************************************
  Public Sub AddNew(ByVal rec As clsSyoyoRecord)

    '登録フラグをオンに設定してコレクションに追加
    rec.ID = GetSerialNo()
    ' After this step the record's ID equals its key, so Item(rec.ID) finds it until Remove or a
    ' reorder renumbers the keys. A record flagged as deleted is revived, and marking it
    ' registered makes it count in IsEmpty, CountRegist and RefreshArrayList.
    rec.ResetDelete()
    rec.SetRegist(True)
    ' The key is the counter value as a string, so Item(n), Delete(n) and Remove(n) all take that
    ' same number.
    recList.Add(rec, CStr(rec.ID))

    ' Clears only this ByVal copy of the reference; the caller's variable and the stored record
    ' are unaffected.
    rec = Nothing

  End Sub

  '**********************************************************************
  ' 機能      : 履歴に新しくレコードを追加する
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      : rec  (i)  追加するレコード
  '**********************************************************************
  Public Sub AddList(ByVal rec As clsSyoyoRecord)

    '登録フラグの設定をしないでコレクションに追加
    recList.Add(rec, CStr(GetSerialNo()))

    rec = Nothing

  End Sub

  '**********************************************************************
  ' 機能      : 指定したレコードで更新する
  '
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      : rec  (i)  更新するレコード
  '**********************************************************************
  Public Sub Modify(ByVal rec As clsSyoyoRecord)

    Dim i As Integer

    'リストは１始まり
    ' The target is found by ID, or by the object itself, since AddList and OrderByMapping do not
    ' keep IDs equal to positions. SetRecord leaves the primary key alone, so it is rebuilt here
    ' from the new fields.
    For i = 1 To count()
      ' VB's Or evaluates both sides. A record whose ID is 0, such as one added by
      ' MergeMemgerList, matches only by reference. The first match wins, and with no match
      ' nothing changes. Example: a CopyRecord copy with ID 5 updates the listed record whose ID
      ' is 5.
      If (Item(i) Is rec) Or (rec.ID <> 0 And Item(i).ID = rec.ID) Then
        ' Only the twelve data fields are copied; the listed record's ID, flags and collection key
        ' stay as they were.
        Item(i).SetRecord(rec.GetRecord())
        Item(i).SetPrimaryKey()
        Exit For
      End If
    Next

    rec = Nothing

  End Sub

  '**********************************************************************
  ' 機能      : レコードの総数を取得する
  ' 返り値    : レコードの総数
  ' 機能説明  :
  '**********************************************************************
  Public Function count() As Integer

    count = recList.Count

  End Function

  '**********************************************************************
  ' 機能      : レコードの削除
  ' 返り値    : なし
  ' 機能説明  : 指定されたレコードの削除
  ' 引数      : recId  (i)  削除するレコードのシリアル番号
  '**********************************************************************
  Public Sub Remove(ByVal recId As Integer)
    Dim i As Integer
    Dim bufList As clsSyoyoArrayList

    ' Later records move down one key, so the keys still run from 1 to count.
    recList.Remove(CStr(recId))
    ' recId is a collection key, which equals the record's ID only for records added by AddNew and
    ' not renumbered since. A key that is not present makes Collection raise an error before
    ' anything is rebuilt.
    bufList = New clsSyoyoArrayList
    ' The survivors are read by position here, because Item would look up key i and hit the gap.
    ' Example: keys 1 to 4, Remove(2) leaves 1, 3, 4, which become 1, 2, 3.
    For i = 1 To recList.Count
      ' AddList leaves each record's ID unchanged, so IDs may no longer match their new keys.
      bufList.AddList(recList.Item(i))
    Next i
    recList = bufList.recList
    ' Keeps the counter in step with the new keys, so the next AddNew uses count + 1.
    j = recList.Count
    bufList = Nothing
  End Sub

  '**********************************************************************
  ' 機能      : レコードアイテムを取得する
  ' 返り値    : なし
  ' 機能説明  : レコードを取得する
  ' 引数      : recId  (i)  レコードのシリアル番号
  '**********************************************************************
  Public Function Item(ByVal recId As Integer) As clsSyoyoRecord
    ' Looks up by key string, not by position. The loops from 1 to count() rely on the keys being
    ' exactly 1 to count, which holds for a list filled from empty by AddNew or AddList, and after
    ' Remove or OrderByMapping.
    Item = recList.Item(CStr(recId))
  End Function

  '**********************************************************************
  ' 機能      : レコードを削除にマークをつける
  '
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      : recId  (i)  レコードのシリアル番号
  '**********************************************************************
  Sub Delete(ByVal recId As Integer)
    ' Soft delete: the record keeps its key and stays in recList, but the search, group and count
    ' methods skip it and RefreshArrayList leaves it out.
    Item(recId).SetDelete()
  End Sub

  '**********************************************************************
  ' 機能      : キーの重複チェック
  ' 返り値    : 重複時  ：True
  '             重複無し：False
  ' 機能説明  : 履歴レコードのキーが重複していないことをチェックする
  ' 引数      : serachRec  (i)  検索するレコード
  '**********************************************************************
  Function IsExistKey(ByVal searchRec As clsSyoyoRecord) As rtnCodeConstants

    Dim i As Integer
    Dim primaryKey As String
    Dim serialKey As String
    Dim srcKey As String
    Dim rec As clsSyoyoRecord

    ' Uses the key last stored by SetPrimaryKey, not one rebuilt from the current fields.
    primaryKey = searchRec.GetPrimaryKey()
    serialKey = CStr(searchRec.ID)

    ' When IsNullStr reports the primary key as empty, no record is compared and rcNormal is
    ' returned.
    If Not IsNullStr(primaryKey) Then
      For i = 1 To count()
        rec = Item(i)
        '削除は調査対象外
        If (rec.IsDelete()) Then
          GoTo CONTINUE_FOR
        End If

        srcKey = CStr(rec.ID)
        '今回レコードは読み飛ばす
        If (serialKey = srcKey) Then
          ' The comparison is on IDs, so every listed record that shares searchRec's ID is
          ' skipped; when that ID is 0, all other ID-0 records are passed over too.
          GoTo CONTINUE_FOR
        End If

        srcKey = rec.GetPrimaryKey()
        '一致していたらエラー
        If (primaryKey = srcKey) Then
          ' Example: searchRec with ID 3 and key K, against a non-deleted record with ID 7 that
          ' also holds K, gives rcNormalError.
          IsExistKey = rtnCodeConstants.rcNormalError
          GoTo NORMAL_RETURN
        End If

        '次のレコード
CONTINUE_FOR:
      Next
    End If

    '存在しない
    IsExistKey = rtnCodeConstants.rcNormal

    'Return
NORMAL_RETURN:
    rec = Nothing

  End Function

  '**********************************************************************
  ' 機能      : レコードが無いかチェックする
  ' 返り値    : なし
  ' 機能説明  : レコードが無ければtrueを返す
  ' 引数      :
  '**********************************************************************
  Function IsEmpty() As Boolean

    Dim i As Integer
    Dim count_regist As Integer
    Dim rec As clsSyoyoRecord

    count_regist = 0
    For i = 1 To count()
      rec = Item(i)
      '削除は調査対象外
      If (rec.IsDelete()) Then
        GoTo CONTINUE_FOR
      End If
      '登録のフラグ
      If (rec.IsRegist()) Then
        ' Only registered, non-deleted records count, so a list holding only the unregistered
        ' records from MergeMemgerList reports empty.
        count_regist = count_regist + 1
      End If
CONTINUE_FOR:
    Next
    'レコード数が０個か？
    If (count_regist > 0) Then
      IsEmpty = False
    Else
      IsEmpty = True
    End If

    rec = Nothing

  End Function

  '**********************************************************************
  ' 機能      : 年度によるレコード抽出を行う
  ' 返り値    : 該当した履歴
  ' 機能説明  : 該当する履歴をコレクションにして返す
  ' 引数      : schoolNo     (i)  学校番号
  '             selectYear   (i)  対象年度
  '**********************************************************************
  Function FindByKeyTodokedeList(ByVal schoolNo As String, _
                          ByVal selectYear As String) As clsSyoyoArrayList

    Dim i As Integer
    Dim outList As clsSyoyoArrayList
    Dim outRec As clsSyoyoRecord

    ' The result holds the same record objects, not copies, so changes made through it show in
    ' this list; its keys start again at 1.
    outList = New clsSyoyoArrayList
    outRec = New clsSyoyoRecord

    'レコードをすべて参照する
    For i = 1 To count()
      outRec = Item(i)
      '削除は検索条件から外す
      If (outRec.IsDelete()) Then
        GoTo CONTINUE_FOR
      End If

      ' "*" in either argument matches every value of that field.
      If (schoolNo = outRec.schoolNo) Or (schoolNo = "*") Then
        If (selectYear = outRec.selectYear) Or (selectYear = "*") Then
          outList.AddList(outRec)
        End If
      End If

CONTINUE_FOR:
    Next

    FindByKeyTodokedeList = outList

    'Return
NORMAL_RETURN:
    ' Clearing the local does not affect the value already assigned as the function's result.
    outList = Nothing
    outRec = Nothing

  End Function

  '**********************************************************************
  ' 機能      : 該当する情報提供情報ディスク作成用のレコードを抽出する
  ' 返り値    : 該当した履歴
  ' 機能説明  : 該当する履歴をコレクションにして返す
  ' 引数      : schoolNo     (i)  学校番号
  '             selectYear   (i)  対象年度
  '             createKubun  (i)  作成区分
  '**********************************************************************
  Function FindByKeyDiskList(ByVal schoolNo As clsArray, _
                             ByVal selectYear As clsArray, _
                             ByVal createKubun As String) As clsSyoyoArrayList

    Dim i As Integer
    ' This local j hides the serial counter field, so these loops leave the next key untouched.
    Dim j As Integer
    Dim k As Integer
    Dim outList As clsSyoyoArrayList
    Dim outRec As clsSyoyoRecord
    Dim selSchoolNo As String
    Dim selSelectYear As String

    outList = New clsSyoyoArrayList
    outRec = New clsSyoyoRecord

    ' Every school/year pair is checked against the whole list, so a record that matches more than
    ' one pair is added once per pair. Example: schools {"*", "A"} add a record of school A twice.
    For i = 1 To schoolNo.count()
      selSchoolNo = schoolNo.Item(i)
      For j = 1 To selectYear.count()
        selSelectYear = selectYear.Item(j)
        'レコードをすべて参照する
        For k = 1 To count()
          outRec = Item(k)
          '削除は検索条件から外す
          If (outRec.IsDelete()) Then
            GoTo CONTINUE_FOR
          End If
          '学校番号
          If (selSchoolNo = outRec.schoolNo) Or (selSchoolNo = "*") Then
            '抽出年度
            If (selSelectYear = outRec.selectYear) Or (selSelectYear = "*") Then

              '作成区分
              Select Case createKubun
                ' Any createKubun other than "0", "1" or "2" selects nothing, which leaves the
                ' result empty.
                Case "0"
                  '作成年月日が無いレコードを対象とする
                  If IsNullStr(outRec.createGymd) = True Then
                    outList.AddList(outRec)
                  End If
                Case "1"
                  '作成年月日が有るレコードを対象とする
                  If IsNullStr(outRec.createGymd) = False Then
                    outList.AddList(outRec)
                  End If
                Case "2"
                  '「すべて」の場合はすべてを対象とする
                  outList.AddList(outRec)
              End Select
            End If
          End If
CONTINUE_FOR:
        Next
      Next
    Next

    FindByKeyDiskList = outList

    'Return
NORMAL_RETURN:
    outList = Nothing
    outRec = Nothing

  End Function

  '**********************************************************************
  ' 機能      : 年度ごとに区切った配列を返す
  ' 返り値    : 重複の無い年度の配列
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Function GroupBySelectYear() As clsArray

    Dim i As Integer
    Dim outArray As clsArray
    Dim outRec As clsSyoyoRecord

    outArray = New clsArray
    outRec = New clsSyoyoRecord


    ' Years come out in the order they first appear among non-deleted records, so sorting the list
    ' first gives them in sort order.
    For i = 1 To count()
      outRec = Item(i)
      '削除は対象外
      If (outRec.IsDelete()) Then
        GoTo CONTINUE_FOR1
      End If

      '重複の場合は追加しない
      If (outArray.IsExist(outRec.selectYear)) Then
        GoTo CONTINUE_FOR1
      End If

      outArray.Add(outRec.selectYear)

CONTINUE_FOR1:
    Next

    GroupBySelectYear = outArray

    'Return
NORMAL_RETURN:
    outRec = Nothing

  End Function

  '**********************************************************************
  ' 機能      : 学校ごとに区切った配列を返す
  ' 返り値    : 重複の無い学校番号の配列
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Function GroupBySchoolNo() As clsArray
    Dim List As clsArray
    Dim Record As clsSyoyoRecord

    Dim i As Integer

    List = New clsArray
    Record = New clsSyoyoRecord

    For i = 1 To Me.count()
      Record = Me.Item(i)

      If Record.IsDelete() Then
        GoTo CONTINUE_FOR1
      End If

      ' Same pattern as GroupBySelectYear, on school number: the first occurrence sets the
      ' position and later duplicates are dropped.
      If List.IsExist(Record.schoolNo) Then
        GoTo CONTINUE_FOR1
      End If

      List.Add(Record.schoolNo)

CONTINUE_FOR1:
    Next

    'Return
    GroupBySchoolNo = List
    Record = Nothing
  End Function

  '**********************************************************************
  ' 機能      : 作成済みのレコードが何個あるか求める
  ' 返り値    :
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Function CountCreateGymd() As Integer
    Dim i As Integer
    Dim outRec As clsSyoyoRecord

    outRec = New clsSyoyoRecord

    CountCreateGymd = 0

    For i = 1 To count()
      outRec = Item(i)
      '削除は対象外
      If (outRec.IsDelete()) Then
        GoTo CONTINUE_FOR1
      End If

      '登録のレコード
      If (outRec.IsRegist() = False) Then
        ' Unregistered records are not counted even when they carry a creation date.
        GoTo CONTINUE_FOR1
      End If

      '作成年月日が存在すればカウント

      If Not (IsNullStr(outRec.createGymd)) Then
        CountCreateGymd += 1
      End If

CONTINUE_FOR1:
    Next

    'Return
    outRec = Nothing

  End Function

  '**********************************************************************
  ' 機能      : 登録済みのレコードが何個あるか求める
  ' 返り値    :
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Function CountRegist() As Integer
    Dim i As Integer
    Dim outRec As clsSyoyoRecord

    outRec = New clsSyoyoRecord

    CountRegist = 0

    For i = 1 To count()
      outRec = Item(i)
      '削除は対象外
      If (outRec.IsDelete()) Then
        GoTo CONTINUE_FOR1
      End If

      '登録のレコード
      If (outRec.IsRegist()) Then
        ' This is the same count IsEmpty tests against zero.
        CountRegist += 1
      End If

CONTINUE_FOR1:
    Next

    'Return
    outRec = Nothing

  End Function

  '**********************************************************************
  ' 機能      : 会員リストを統合する
  ' 返り値    :
  ' 機能説明  :
  ' 引数      : memberList 会員リスト
  '**********************************************************************
  Sub MergeMemgerList(ByVal memberList As clsMemberArrayList, _
                      ByVal selectYear As String, _
                      ByVal idoCode As String)

    Dim i As Integer
    Dim j As Integer
    Dim tmpList As clsSyoyoArrayList
    Dim tmpSyoyoRec As clsSyoyoRecord
    Dim outSyoyoRec As clsSyoyoRecord

    Dim tmpMemberRec As clsMemberRecord
    Dim FlgFirst As Boolean

    tmpList = New clsSyoyoArrayList
    tmpSyoyoRec = New clsSyoyoRecord
    outSyoyoRec = New clsSyoyoRecord
    tmpMemberRec = New clsMemberRecord

    '会員リストのレコードをすべて参照する
    For i = 1 To memberList.count()
      tmpMemberRec = memberList.Item(i)

      FlgFirst = False

      ' count() is read again for each member, so a record appended for an earlier member is seen
      ' here; a member listed twice in memberList is added only once.
      For j = 1 To count()
        tmpSyoyoRec = Item(j)
        ' The match ignores selectYear and the delete flag. A record of another year, or one
        ' flagged as deleted, therefore counts as existing, and no new record is added.
        If tmpSyoyoRec.schoolNo = tmpMemberRec.schoolNo And tmpSyoyoRec.memberNo = tmpMemberRec.memberNo Then
          '作成日が空なら上書き
          If IsNullStr(tmpSyoyoRec.createGymd) = True Then
            ' Only records with no creation date are refreshed from the member data; schoolNo and
            ' memberNo are written back with the values they already match.
            tmpSyoyoRec.schoolNo = tmpMemberRec.schoolNo
            tmpSyoyoRec.memberNo = tmpMemberRec.memberNo
            tmpSyoyoRec.nameKana = tmpMemberRec.nameKana
            tmpSyoyoRec.birthGymd = tmpMemberRec.birthGymd
          End If
          FlgFirst = True
          Exit For
        End If
      Next

      '存在しないなら追加
      If FlgFirst = False Then
        ' A fresh object for each member; reusing one object would place the same record under
        ' several keys.
        outSyoyoRec = New clsSyoyoRecord
        outSyoyoRec.selectYear = selectYear
        outSyoyoRec.idoCode = idoCode
        outSyoyoRec.schoolNo = tmpMemberRec.schoolNo
        outSyoyoRec.memberNo = tmpMemberRec.memberNo
        outSyoyoRec.nameKana = tmpMemberRec.nameKana
        outSyoyoRec.birthGymd = tmpMemberRec.birthGymd
        ' Unregistered with ID 0: IsEmpty, CountRegist and RefreshArrayList leave such records
        ' out, and Modify can find them only by reference.
        outSyoyoRec.SetRegist(False)
        outSyoyoRec.ID = 0
        ' The key is built only after the four fields it joins have been set.
        outSyoyoRec.SetPrimaryKey()
        ' AddList gives the record the next serial key and leaves its ID at 0.
        Me.AddList(outSyoyoRec)
      End If

    Next

    tmpList = Nothing
    tmpSyoyoRec = Nothing
    outSyoyoRec = Nothing
    tmpMemberRec = Nothing

    Exit Sub

  End Sub

  '**********************************************************************
  ' 機能      : ソートする
  ' 返り値    :
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Sub BSort()

    Dim i As Integer
    Dim j As Integer
    Dim k As Integer
    Dim left As Integer
    Dim last As Integer
    Dim mapping() As Integer '並べ替え用の順番を記録
    Dim leftRec As clsSyoyoRecord
    Dim lastRec As clsSyoyoRecord

    Dim leftFlg As Boolean
    Dim lastFlg As Boolean
    Dim strSyokuinSchool As String

    left = 1
    last = Me.count()
    leftRec = New clsSyoyoRecord
    lastRec = New clsSyoyoRecord

    If last < 1 Then
      GoTo END_BSort
    End If

    ' mapping(n) holds the current key of the record that goes to position n; entry 0 is unused.
    ReDim mapping(last)

    'とりあえず初期化しておく
    For i = 1 To UBound(mapping)
      mapping(i) = i
    Next i

    ' Within the same year, records whose school number equals this value are ordered ahead of the
    ' others.
    strSyokuinSchool = g_schoolList.GetSchoolReader()

    ' Bubble sort: each pass over positions 1 to i moves the record that sorts last to position i,
    ' and the pass with i = 1 does nothing.
    For i = last To left Step -1
      For j = left + 1 To i
        k = j - 1

        leftRec = Item(mapping(j))
        lastRec = Item(mapping(k))

        leftFlg = IIf(strSyokuinSchool = leftRec.schoolNo, True, False)
        lastFlg = IIf(strSyokuinSchool = lastRec.schoolNo, True, False)

        ' Order: selectYear descending as strings, then the reader school first, then schoolNo
        ' ascending, then memberNo ascending. Example: "2023" at k and "2024" at j are swapped so
        ' 2024 comes first.
        If lastRec.selectYear < leftRec.selectYear Then
          Swap(mapping, j, k)
        ElseIf lastRec.selectYear = leftRec.selectYear Then
          If lastFlg = True And leftFlg = False Then
            '前のレコードの方が職員の学校
          ElseIf lastFlg = False And leftFlg = True Then
            Swap(mapping, j, k)
          ElseIf (lastFlg = False And leftFlg = False) Or (lastFlg = True And leftFlg = True) Then
            If lastRec.schoolNo > leftRec.schoolNo Then
              Swap(mapping, j, k)
            ElseIf lastRec.schoolNo = leftRec.schoolNo Then
              If lastRec.memberNo > leftRec.memberNo Then
                Swap(mapping, j, k)
              End If
            End If
          End If
        End If
      Next
    Next

    ' Only now do the records move; the comparisons above go through mapping, so the keys stay
    ' fixed during the sort.
    Call OrderByMapping(mapping)

END_BSort:
    leftRec = Nothing
    lastRec = Nothing

  End Sub

  '**********************************************************************
  ' 機能      : レコードを入れ替える
  ' 返り値    :
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer, ByVal indexPrev As Integer)

    Dim tmpRec As Integer

    ' Swaps key entries only; the records and their collection keys stay put until OrderByMapping.
    tmpRec = mapping(indexCurr)

    mapping(indexCurr) = mapping(indexPrev)
    mapping(indexPrev) = tmpRec

  End Sub

  '**********************************************************************
  ' 機能      : 履歴データを並べ替える
  ' 返り値    :
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Sub OrderByMapping(ByRef mapping() As Integer)

    Dim i As Integer
    Dim bufList As clsSyoyoArrayList

    bufList = New clsSyoyoArrayList

    ' mapping must list each current key from 1 to count exactly once, starting at index 1.
    ' Example: mapping (unused, 3, 1, 2) puts the record at key 3 first and gives it key 1.
    For i = 1 To UBound(mapping)
      ' Item reads this list's old keys, which is why recList is replaced only after the loop has
      ' finished.
      bufList.AddList(Item(mapping(i)))
    Next i

    ' Records keep their IDs; only their keys change.
    recList = bufList.recList

    bufList = Nothing

  End Sub

  '**********************************************************************
  ' 機能      : リストをコピーする
  ' 返り値    :
  ' 機能説明  : ポインタな項目も含めて、深いインスタンスコピーを行う
  ' 引数      :
  '**********************************************************************
  Function CopyArrayList() As clsSyoyoArrayList

    Dim i As Integer
    Dim Record As clsSyoyoRecord
    Dim RecordList As clsSyoyoArrayList

    RecordList = New clsSyoyoArrayList

    ' Deleted and unregistered records are copied too. Each copy keeps its ID and flags through
    ' CopyRecord, while its key is its position.
    For i = 1 To count()
      Record = Item(i)
      RecordList.AddList(Record.CopyRecord)
    Next i

    CopyArrayList = RecordList
    RecordList = Nothing

  End Function

  '**********************************************************************
  ' 機能      : リストを直す
  ' 返り値    :
  ' 機能説明  : 削除したデータを除いたリストを作成する。
  '             同時に内部IDを振りなおし、削除フラグを落とす
  ' 引数      :
  '**********************************************************************
  Function RefreshArrayList() As clsSyoyoArrayList

    Dim i As Integer
    Dim Record As clsSyoyoRecord
    Dim RecordList As clsSyoyoArrayList

    RecordList = New clsSyoyoArrayList
    Record = New clsSyoyoRecord

    ' Sorts this list itself, so its order changes as a side effect and the result comes out in
    ' QSort order.
    Call QSort()

    For i = 1 To count()
      Record = Item(i)
      If Not Record.IsDelete Then
        ' Only non-deleted, registered records survive. AddNew then gives each copy a new ID 1, 2,
        ' and so on, equal to its key, and marks it registered.
        If Record.IsRegist Then
          RecordList.AddNew(Record.CopyRecord)
        End If
      End If
    Next i

    RefreshArrayList = RecordList
    RecordList = Nothing
    Record = Nothing

  End Function

  '**********************************************************************
  ' 機能      : ソートする
  ' 返り値    :
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Sub QSort()

    Dim i As Integer
    Dim left As Integer
    Dim last As Integer
    Dim mapping() As Integer '並べ替え用の順番を記録

    left = 1
    last = Me.count()

    ' An empty list is left as it is.
    If last < 1 Then
      GoTo END_BSort
    End If

    ReDim mapping(last)

    '初期化
    For i = 1 To UBound(mapping)
      mapping(i) = i
    Next i

    '再帰呼び出し
    Call SubQSort(mapping, left, last)
    Call OrderByMapping(mapping)

END_BSort:
  End Sub

  '**********************************************************************
  ' 機能      : ソートする(クイックソート)
  ' 返り値    :
  ' 機能説明  :
  ' 引数      :
  '**********************************************************************
  Private Sub SubQSort(ByRef mapping() As Integer, ByVal left_Renamed As Integer, ByVal right_Renamed As Integer)

    Dim strSyokuinSchool As String
    Dim i As Integer
    Dim j As Integer
    Dim leftRec As clsSyoyoRecord
    Dim rightRec As clsSyoyoRecord
    Dim baseRec As clsSyoyoRecord
    Dim baseFlg As Short

    ' A range of fewer than two entries is already sorted, so the recursion stops here.
    If left_Renamed < right_Renamed Then
      strSyokuinSchool = g_schoolList.GetSchoolReader()
      ' The pivot is the record at the middle position. Holding its reference, not its position,
      ' means the swaps below don't change what is compared against.
      baseRec = Item(mapping((left_Renamed + right_Renamed) \ 2))
      baseFlg = IIf(strSyokuinSchool = baseRec.schoolNo, 1, 0)

      i = left_Renamed
      j = right_Renamed

      Do
        Dim leftFlg As Short
        ' Moves i right past records that sort before the pivot: a later year; then, in the same
        ' year, a higher reader-school flag; then a lower schoolNo; then a lower memberNo. It
        ' stops at any record equal to the pivot, including the pivot itself.
        Do
          leftRec = Item(mapping(i))
          leftFlg = IIf(strSyokuinSchool = leftRec.schoolNo, 1, 0)
          If leftRec.selectYear > baseRec.selectYear Then
            i = i + 1
          ElseIf leftRec.selectYear = baseRec.selectYear Then
            If leftFlg > baseFlg Then
              i = i + 1
            ElseIf leftFlg = baseFlg Then
              If leftRec.schoolNo < baseRec.schoolNo Then
                i = i + 1
              ElseIf leftRec.schoolNo = baseRec.schoolNo Then
                If leftRec.memberNo < baseRec.memberNo Then
                  i = i + 1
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

        Dim rightFlg As Short
        ' Mirror scan: moves j left past records that sort after the pivot, and stops on an equal
        ' one.
        Do
          rightRec = Item(mapping(j))
          rightFlg = IIf(strSyokuinSchool = rightRec.schoolNo, 1, 0)

          If rightRec.selectYear < baseRec.selectYear Then
            j = j - 1
          ElseIf rightRec.selectYear = baseRec.selectYear Then
            If rightFlg < baseFlg Then
              j = j - 1
            ElseIf rightFlg = baseFlg Then
              If rightRec.schoolNo > baseRec.schoolNo Then
                j = j - 1
              ElseIf rightRec.schoolNo = baseRec.schoolNo Then
                If rightRec.memberNo > baseRec.memberNo Then
                  j = j - 1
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

        ' Once the scans meet or cross, positions left of i sort no later than the pivot and
        ' positions right of j sort no earlier.
        If i >= j Then Exit Do
        Call Swap(mapping, i, j)
        i = i + 1
        j = j - 1
      Loop

      ' Example: years 2024, 2022, 2023 at keys 1 to 3 give pivot 2022. The first pass swaps
      ' entries 2 and 3 to give mapping 1, 3, 2. Ranges 1–2 and 3–3 then recurse, ending with
      ' years 2024, 2023, 2022.
      Call SubQSort(mapping, left_Renamed, i - 1)
      Call SubQSort(mapping, j + 1, right_Renamed)
    End If

    leftRec = Nothing
    rightRec = Nothing
    baseRec = Nothing

  End Sub

End Class
