Option Strict Off
Option Explicit On

''' <summary>
''' In-memory list of contact-form records held in a VB Collection keyed by CStr of a per-list
''' serial number. Deletion is normally only a flag on the record, so deleted records stay in the
''' list and the lookups, counts and groupings skip them.
''' </summary>
Friend Class clsHousyuArrayList

	'******************************************************************************
	' * システム名    : 介護保険資格異動システム
	' * サブシステム名: 訪問介護業務ＣＯＢＯＬ変換
	' * コンポーネント: 訪問介護給付費(訪問)連絡票
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 訪問介護給付費(訪問)連絡票ヘッダーレコードを管理するコレクションを
	' *                 処理するクラスモジュール
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************

	''' <summary>
	''' クラス名
	''' </summary>
	''' <remarks></remarks>
	Private Const CLASS_NAME As String = "clsHousyuArrayList"

	' *****************************************************************************
	' *    定数
	' *****************************************************************************
	' *****************************************************************************
	' *    private変数
	' *****************************************************************************

	''' <summary>
	'''	訪問介護給付費(訪問)連絡票ヘッダーレコードを管理するコレクション
	''' </summary>
	''' <remarks></remarks>
	Public recList As Collection

	''' <summary>
	'''	シリアル番号
	''' </summary>
	''' <remarks></remarks>
	Private serialNo As Integer

	' ******************************************************************************
	' * イベント名    : Class_Initialize
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : コンストラクタ
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : なし
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Private Sub Class_Initialize_Renamed()

		'コレクション作成
		recList = New Collection
	End Sub
	''' <summary>
	''' The serial counter starts at zero, so the first record added gets key "1".
	''' </summary>
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub

	' ******************************************************************************
	' * プロシージャ名: GetSerialNo
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : シリアル番号を取得する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : シリアル番号
	' * 作成日        : 2010/08/27
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function GetSerialNo() As Integer

		' Pre-increments, so successive calls return 1, 2, 3 and no number is handed out twice
		' within this list.
		serialNo = serialNo + 1
		GetSerialNo = serialNo
	End Function

	' ******************************************************************************
	' * プロシージャ名: AddNew
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : レコードをコレクションに追加する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : rec As clsHousyuRecord
	' * 戻り値        : なし
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub AddNew(ByVal rec As clsHousyuRecord)

		'キー設定
		rec.ID = GetSerialNo()

		' AddNew makes the record live and registered and sets its ID equal to its key here.
		' AddList keeps the record's own ID and flags and only draws a new key, so after AddList
		' rec.ID need not match its key in this list.
		rec.ResetDelete()
		rec.SetRegist(True)

		'コレクション設定
		recList.Add(rec, CStr(rec.ID))
	End Sub

	' ******************************************************************************
	' * プロシージャ名: AddList
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : レコードをコレクションに追加する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : rec As clsHousyuRecord
	' * 戻り値        : なし
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub AddList(ByVal rec As clsHousyuRecord)

		'コレクション設定
		recList.Add(rec, CStr(GetSerialNo()))
	End Sub

	' ******************************************************************************
	' * プロシージャ名: Modify
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : コレクションにある呼び出し元のコピーを更新する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : rec As clsHousyuRecord
	' * 戻り値        : なし
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub Modify(ByVal rec As clsHousyuRecord)

		Dim stored As clsHousyuRecord

		'コレクション設定
		For Each stored In recList
			If stored.ID = rec.ID Then
				stored.SetRecord(rec.GetRecord)
				' SetRecord replaces selectYM, SchoolNo and MemberNo but leaves primaryKey alone, so the
				' key is rebuilt after the copy. The stored object is updated in place, so every list
				' holding that object sees the change.
				stored.SetPrimaryKey()
				Exit For
			End If
		Next stored
	End Sub

	' ******************************************************************************
	' * プロシージャ名: count
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : コレクションの要素数を返す
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : コレクションの要素数
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function count() As Integer

		' Records flagged as deleted are counted too.
		count = recList.Count
	End Function

	' ******************************************************************************
	' * プロシージャ名: Remove
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : レコードをコレクションから削除する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : recId As Integer
	' * 戻り値        : なし
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub Remove(ByVal recId As Integer)

		Dim tmpList As New clsHousyuArrayList
		Dim stored As clsHousyuRecord

		'コレクション削除
		recList.Remove(CStr(recId))
		' Keys are renumbered "1" to count in the current order; record objects and IDs are kept.
		For Each stored In recList
			tmpList.AddList(stored)
		Next stored
		recList = tmpList.recList
		serialNo = recList.Count
	End Sub

	' ******************************************************************************
	' * プロシージャ名: Item
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : インデックス指定によるアイテムの取り出しを行う
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : recId As Integer
	' * 戻り値        : clsHousyuRecord
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function Item(ByVal recId As Integer) As clsHousyuRecord

		' Looks up by key string, not by position. Loops below that call Item(i) for i = 1 To
		' count() rely on keys running 1..count without gaps. OrderByMapping and Remove renumber
		' the keys, so this holds.
		Item = recList.Item(CStr(recId))
	End Function

	' ******************************************************************************
	' * プロシージャ名: Delete
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 削除フラグを設定する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : recId As Integer
	' * 戻り値        : なし
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub Delete(ByVal recId As Integer)

		' Only flags the record; it stays in the collection and in count().
		Call Item(recId).SetDelete()
	End Sub

	' ******************************************************************************
	' * プロシージャ名: IsExistKey
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 指定された一意キーが存在するかどうかチェックする
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : searchRec As clsHousyuRecord
	' * 戻り値        : 処理結果(rcNormalError:キーが存在する rcNormal:キーが存在しない)
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function IsExistKey(ByVal searchRec As clsHousyuRecord) As modPublic.rtnCodeConstants

		' Returns rcNormalError when another live record carries the same primary key. A record
		' with the same ID counts as the searched record itself, so an edited record does not
		' clash with its stored copy. A key for which IsNullStr is true skips the check and
		' returns rcNormal.
		Dim i As Integer = 0
		Dim key As String
		Dim id As String
		Dim rec As clsHousyuRecord
		Dim cKey As String
		Dim cId As String

		'処理結果初期化
		IsExistKey = rtnCodeConstants.rcNormal

		'一意キー取得
		key = searchRec.GetPrimaryKey()

		'コレクションID取得
		id = CStr(searchRec.ID)

		'一意キーにNULLは許さない
		If IsNullStr(key) = False Then

			'コレクションレコード数分繰り返し
			For i = 1 To count()

				'キー取得
				rec = Item(i)

				' Deleted records do not block reuse of their key.
				If rec.IsDelete() = False Then

					'コレクションID取得
					cId = CStr(rec.ID)

					'キー及び、コレクションIDの一致チェック
					If id <> cId Then

						'比較先のキー取得
						cKey = rec.GetPrimaryKey()

						'キーが一致
						If key = cKey Then

							IsExistKey = rtnCodeConstants.rcNormalError
							Exit For
						End If
					End If
				End If
			Next i
		End If

		'リソースの解放
		rec = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: IsEmpty
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 未登録かを判定する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 
	' * 作成日        : 2010/09/09
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function IsEmpty() As Boolean

		' Returns True as soon as one live registered record exists. It returns False for an empty
		' list or when every record is deleted or unregistered.
		Dim i As Integer = 0
		Dim rec As clsHousyuRecord

		IsEmpty = False

		'レコード数分繰り返し
		For i = 1 To count()
			rec = Item(i)
			If rec.IsDelete() = False Then
				If rec.IsRegist() = True Then
					IsEmpty = True
					Exit For
				End If
			End If
		Next i

		'リソースの解放
		rec = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: GroupBySchoolNo
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 保険者番号の一覧を作成する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 保険者番号の一覧
	' * 作成日        : 2010/09/14
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function GroupBySchoolNo() As clsArray

		' Distinct SchoolNo values of live records, in first-seen order. An empty or all-deleted
		' list gives an empty clsArray.
		Dim i As Integer = 0
		Dim lst As New clsArray
		Dim rec As New clsHousyuRecord

		'レコード数分繰り返し
		For i = 1 To count()
			rec = Item(i)
			If rec.IsDelete() = False Then
				If lst.IsExist(rec.SchoolNo) = False Then
					Call lst.Add(rec.SchoolNo)
				End If
			End If
		Next i

		GroupBySchoolNo = lst

		'リソースの解放
		rec = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: CountCreateGymd
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 作成年月日が設定済みの登録データ件数を集計する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : データ件数
	' * 作成日        : 2010/09/14
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function CountCreateGymd() As Integer

		' Counts live registered records whose createGymd is set according to IsNullStr.
		Dim i As Integer = 0
		Dim rec As New clsHousyuRecord
		Dim cnt As Integer

		cnt = 0

		'レコード数分繰り返し
		For i = 1 To count()
			rec = Item(i)
			If rec.IsDelete() = False Then
				If rec.IsRegist() = True Then
					If IsNullStr(rec.createGymd) = False Then
						cnt = cnt + 1
					End If
				End If
			End If
		Next i

		CountCreateGymd = cnt

		'リソースの解放
		rec = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: CountRegist
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 登録件数を集計する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 登録件数
	' * 作成日        : 2010/09/29
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function CountRegist() As Integer

		' Same filter as IsEmpty, but counts every match instead of stopping at the first.
		Dim i As Integer = 0
		Dim rec As New clsHousyuRecord
		Dim cnt As Integer

		cnt = 0

		'レコード数分繰り返し
		For i = 1 To count()
			rec = Item(i)
			If rec.IsDelete() = False Then
				If rec.IsRegist() = True Then
					cnt = cnt + 1
				End If
			End If
		Next i

		CountRegist = cnt

		'リソースの解放
		rec = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: FindByKeyTodokedeList
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 保険者番号と処理年月に一致するデータを取得する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : schoolNo As String, selectYM As String
	' * 戻り値        : clsHousyuArrayList
	' * 作成日        : 2010/10/01
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function FindByKeyTodokedeList(ByVal schoolNo As String, ByVal selectYM As String) As clsHousyuArrayList

		' Either argument may be "*" to match any value. The result holds the same record objects,
		' not copies, under fresh keys 1..n. IDs and flags are unchanged, so edits through the
		' result also change this list.
		Dim i As Integer = 0
		Dim lst As New clsHousyuArrayList
		Dim rec As New clsHousyuRecord

		'レコード数分繰り返し
		For i = 1 To count()
			rec = Item(i)
			If rec.IsDelete() = False Then
				If schoolNo = rec.SchoolNo Or schoolNo = "*" Then
					If selectYM = rec.selectYM Or selectYM = "*" Then
						Call lst.AddList(rec)
					End If
				End If
			End If
		Next i

		FindByKeyTodokedeList = lst

		'リソースの解放
		rec = Nothing
		' Clearing the local does not affect the object already assigned as the return value.
		lst = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: FindByKeyDiskList
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 保険者番号一覧と処理年月一覧に一致するデータを取得する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : lstschoolNo As clsArray, lstselectYM As clsArray, createKubun As String
	' * 戻り値        : clsHousyuArrayList
	' * 作成日        : 2013/09/27
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function FindByKeyDiskList(ByVal lstschoolNo As clsArray, ByVal lstselectYM As clsArray, ByVal createKubun As String) As clsHousyuArrayList

		' Every record is checked against every pair of insurer and month from the two lists.
		' Results are grouped by lstschoolNo order, then lstselectYM order, then this list's
		' order. A record matching more than one pair is added once per pair, for example when a
		' list holds "*" and also a specific value, or holds a duplicate.
		Dim i As Integer = 0
		Dim j As Integer = 0
		Dim k As Integer = 0
		Dim lst As New clsHousyuArrayList
		Dim rec As New clsHousyuRecord
		Dim selectYM As String
		Dim schoolNo As String

		'事業所リスト数分繰り返し
		For i = 1 To lstschoolNo.count()
			schoolNo = CStr(lstschoolNo.Item(i))

			'処理対象月リスト数分繰り返し
			For j = 1 To lstselectYM.count()
				selectYM = CStr(lstselectYM.Item(j))

				'レコード数分繰り返し
				For k = 1 To count()
					rec = Item(k)
					If rec.IsDelete() = False Then
						Call SubFindByKeyDiskList(lst, rec, schoolNo, selectYM, createKubun)
					End If
				Next k

			Next j
		Next i

		FindByKeyDiskList = lst

		'リソースの解放
		rec = Nothing
		lst = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: SubFindByKeyDiskList
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 保険者番号と処理年月に一致するデータを取得する（サブ）
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : list, rec, schoolNo, selectYM, kbn
	' * 戻り値        : なし
	' * 作成日        : 2013/09/27
	' * 変更履歴      : 
	' ******************************************************************************
	Private Sub SubFindByKeyDiskList(ByRef list As clsHousyuArrayList, ByVal rec As clsHousyuRecord, ByVal schoolNo As String, ByVal selectYM As String, ByVal kbn As String)

		If schoolNo = rec.SchoolNo Or schoolNo = "*" Then
			If selectYM = rec.selectYM Or selectYM = "*" Then
				' "0" keeps records without createGymd, "1" keeps those with it, and "2" keeps
				' all. Any other value adds nothing.
				Select Case kbn
					Case "0"	'当月作成
						If IsNullStr(rec.createGymd) = True Then
							Call list.AddList(rec)
						End If
					Case "1"	'来月用作成
						If IsNullStr(rec.createGymd) = False Then
							Call list.AddList(rec)
						End If
					Case "2"	'全データ
						Call list.AddList(rec)
				End Select
			End If
		End If
	End Sub

	' ******************************************************************************
	' * プロシージャ名: GroupBySelectYM
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 処理年月の一覧を作成する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 処理年月の一覧
	' * 作成日        : 2010/09/14
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function GroupBySelectYM() As clsArray

		' Distinct selectYM values of live records, in first-seen order.
		Dim i As Integer = 0
		Dim lst As New clsArray
		Dim rec As New clsHousyuRecord

		'レコード数分繰り返し
		For i = 1 To count()
			rec = Item(i)
			If rec.IsDelete() = False Then
				If lst.IsExist(rec.selectYM) = False Then
					Call lst.Add(rec.selectYM)
				End If
			End If
		Next i

		GroupBySelectYM = lst

		'リソースの解放
		rec = Nothing
	End Function

	''' <summary>
	''' 被保険者一覧をマージする
	''' </summary>
	''' <param name="memberList">被保険者一覧</param>
	''' <param name="selectYM">処理月(yyyymm)</param>
	''' <param name="idoCode">異動コード</param>
	''' <remarks>なし</remarks>
	Public Sub MergeMemgerList(ByVal memberList As clsMemberArrayList, ByVal selectYM As String, ByVal idoCode As String)

		' Each member is matched to the first record with the same SchoolNo and MemberNo, whatever
		' that record's selectYM or delete flag. Members with no match are appended as
		' unregistered records under selectYM and idoCode. Appended records are searched for later
		' members too, so a member listed twice gets only one record.
		Dim i As Integer = 0
		Dim j As Integer = 0
		Dim rec As New clsHousyuRecord
		Dim newRec As New clsHousyuRecord
		Dim mbr As New clsMemberRecord
		Dim isFindData As Boolean

		'対象月単位に抽出した被保険者一覧について処理
		For i = 1 To memberList.count()
			mbr = memberList.Item(i)

			'被保険者一覧1件ごとに訪問連絡票取得情報を全走査
			isFindData = False
			For j = 1 To count()
				rec = Item(j)
				'一意キー比較
				If rec.SchoolNo = mbr.schoolNo And rec.MemberNo = mbr.memberNo Then

					'作成日付判定
					If IsNullStr(rec.createGymd) = True Then
						' Only records without createGymd take the member's name and birth date; a
						' record with createGymd keeps its own values.
						rec.SchoolNo = mbr.schoolNo
						rec.MemberNo = mbr.memberNo
						rec.MemberNameKana = mbr.nameKana
						rec.BirthGymd = mbr.birthGymd
					End If

					isFindData = True
					Exit For
				End If
			Next j

			'訪問連絡票にない被保険者は新規リストに追加する
			If isFindData = False Then
				'レコードオブジェクト作成
				newRec = New clsHousyuRecord

				'キー設定
				newRec.selectYM = selectYM
				newRec.IdoCode = idoCode
				newRec.SchoolNo = mbr.schoolNo
				newRec.MemberNo = mbr.memberNo
				newRec.MemberNameKana = mbr.nameKana
				newRec.BirthGymd = mbr.birthGymd

				'レコード設定
				newRec.SetRegist(False)
				' AddList does not set IDs, so this 0 stays on the record; its list key is drawn
				' separately.
				newRec.ID = 0
				' Built after the key fields are set, because SetPrimaryKey reads them.
				newRec.SetPrimaryKey()

				'コレクション設定
				Call AddList(newRec)
			End If

		Next i

		'リソースの解放
		rec = Nothing
		newRec = Nothing
		mbr = Nothing
	End Sub

	' ******************************************************************************
	' * プロシージャ名: BSort
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : バブルソート後に更新する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : なし
	' * 作成日        : 2010/09/17
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub BSort()

		' Bubble sort into selectYM descending. Within a month, records whose SchoolNo equals the
		' code from g_schoolList.GetSchoolReader come first, then SchoolNo and MemberNo ascending.
		' Only an index array is permuted, and OrderByMapping rebuilds the collection at the end.
		' Strict comparisons leave equal records in place, so the sort is stable.
		Dim i As Integer = 0
		Dim j As Integer = 0
		Dim k As Integer = 0
		Dim left As Integer = 1
		Dim right As Integer = count()
		Dim recCurr As clsHousyuRecord
		Dim recPrev As clsHousyuRecord
		Dim bKiknoCurr As Boolean
		Dim bKiknoPrev As Boolean
		Dim bRet As Boolean
		Dim strKikno As String
		Dim mapping() As Integer
		Dim idx As Integer

		'レコードがない
		If right < 1 Then
			Exit Sub
		End If

		'安定化コントローラ配列に初期値設定
		ReDim mapping(right)
		' mapping(0) is unused. mapping(p) holds the key of the record at position p and starts as
		' the identity, e.g. 3 records give 1, 2, 3.
		For idx = 1 To UBound(mapping)
			mapping(idx) = idx
		Next idx

		'起動保険者取得
		strKikno = g_schoolList.GetSchoolReader()

		'ソート実施
		For i = right To left Step -1
			For j = left + 1 To i
				k = j - 1

				'比較先
				recCurr = Item(mapping(j))

				'比較元
				recPrev = Item(mapping(k))
				' CInt turns these into -1 for True and 0 for False, the values SubBSort tests.
				bKiknoCurr = IIf(strKikno = recCurr.SchoolNo, True, False)
				bKiknoPrev = IIf(strKikno = recPrev.SchoolNo, True, False)

				'ソート実行
				bRet = SubBSort(recPrev, recCurr, CInt(bKiknoPrev), CInt(bKiknoCurr))
				If bRet = True Then
					Call Swap(mapping, j, k)
				End If
			Next j
		Next i

		'ソートに従い新しいコレクション生成
		Call OrderByMapping(mapping)

		'リソースの解放
		recCurr = Nothing
		recPrev = Nothing
	End Sub

	' ******************************************************************************
	' * プロシージャ名: SubBSort
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : BSort内部処理
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : recPrev, recCurr, flgPrev, flgCurr
	' * 戻り値        : 交換要否(True:交換する)
	' * 作成日        : 2010/09/17
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function SubBSort(ByVal recPrev As clsHousyuRecord, ByVal recCurr As clsHousyuRecord, ByVal flgPrev As Integer, ByVal flgCurr As Integer) As Boolean

		'flgCurr<flgPrev：被保険者
		If recPrev.selectYM < recCurr.selectYM Then
			' The larger selectYM goes first. Months compare as strings, so they must share one
			' fixed format such as yyyymm.
			SubBSort = True
		ElseIf recPrev.selectYM = recCurr.selectYM Then

			' -1 marks the GetSchoolReader insurer. Prev -1 with curr 0 keeps the order, and prev
			' 0 with curr -1 swaps, so that insurer leads within a month.
			If flgPrev = -1 And flgCurr = 0 Then
			ElseIf flgPrev = 0 And flgCurr = -1 Then
				SubBSort = True
			ElseIf (flgPrev = 0 And flgCurr = 0) Or (flgPrev = -1 And flgCurr = -1) Then

				'全てデータがある
				If recPrev.SchoolNo > recCurr.SchoolNo Then
					' Any case that leaves the result unset returns the default False, meaning no
					' swap; this includes fully equal keys.
					SubBSort = True
				ElseIf recPrev.SchoolNo = recCurr.SchoolNo Then
					If recPrev.MemberNo > recCurr.MemberNo Then
						SubBSort = True
					End If
				End If
			End If
		End If

	End Function

	' ******************************************************************************
	' * プロシージャ名: Swap
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 交換処理を行う
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : mapping, indexCurr, indexPrev
	' * 戻り値        : なし
	' * 作成日        : 2010/09/17
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer, ByVal indexPrev As Integer)

		Dim tmp As Integer

		tmp = mapping(indexCurr)
		mapping(indexCurr) = mapping(indexPrev)
		mapping(indexPrev) = tmp
	End Sub

	' ******************************************************************************
	' * プロシージャ名: OrderByMapping
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : マッピング情報を参照して新しいコレクションを生成する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : mapping
	' * 戻り値        : なし
	' * 作成日        : 2010/09/17
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub OrderByMapping(ByRef mapping() As Integer)

		Dim idx As Integer = 0
		Dim newList As clsHousyuArrayList

		'一時オブジェクトに並び順に従い追加
		newList = New clsHousyuArrayList
		' Re-adding through AddList gives keys 1..n in the sorted order, so Item(i) is again the
		' i-th record. Record IDs and flags are untouched.
		For idx = 1 To UBound(mapping)
			Call newList.AddList(Item(mapping(idx)))
		Next idx

		'ソート完了後呼び出し元のコレクションオブジェクトを
		'入れ替える
		recList = newList.recList

		'リソースの解放
		newList = Nothing
	End Sub

	' ******************************************************************************
	' * プロシージャ名: CopyArrayList
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : オブジェクトのコピーを返す
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 
	' * 作成日        : 2010/09/20
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function CopyArrayList() As clsHousyuArrayList

		' Copies every record, deleted ones included, with their IDs and flags, under keys 1..n.
		' The copies are independent objects.
		Dim i As Integer = 0
		Dim lst As New clsHousyuArrayList

		'レコード数分繰り返し
		For i = 1 To count()

			Call lst.AddList(Item(i).CopyRecord)
		Next i

		CopyArrayList = lst

		'リソースの解放
		lst = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: RefreshArrayList
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : 登録対象レコードのコピーを返す
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 
	' * 作成日        : 2010/09/20
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function RefreshArrayList() As clsHousyuArrayList

		' Sorts this list in place first, so the caller's own order changes as a side effect. Only
		' live registered records are then copied, through AddNew, which renumbers IDs 1..m to
		' match the new keys.
		Dim i As Integer = 0
		Dim lst As New clsHousyuArrayList
		Dim rec As New clsHousyuRecord

		'クイックソートをかける
		Call QSort()

		'レコード数分繰り返し
		For i = 1 To count()
			rec = Item(i)
			If rec.IsDelete() = False Then
				If rec.IsRegist() = True Then

					Call lst.AddNew(rec.CopyRecord)

				End If
			End If
		Next i

		RefreshArrayList = lst

		'リソースの解放
		lst = Nothing
		rec = Nothing
	End Function

	' ******************************************************************************
	' * プロシージャ名: QSort
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : クイックソートを行う
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : なし
	' * 作成日        : 2010/09/17
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub QSort()

		' Same order as BSort but by quicksort over the index array. Unlike BSort, records with
		' equal keys may change their relative order.
		Dim left As Integer = 1
		Dim right As Integer = count()
		Dim mapping() As Integer
		Dim idx As Integer

		'レコードがない
		If right < 1 Then
			Exit Sub
		End If

		'安定化コントローラ配列に初期値設定
		ReDim mapping(right)
		For idx = 1 To UBound(mapping)
			mapping(idx) = idx
		Next idx

		'クイックソート実行
		Call SubQSort(mapping, left, right)

		'ソートに従い新しいコレクション生成
		Call OrderByMapping(mapping)
	End Sub

	' ******************************************************************************
	' * プロシージャ名: SubQSort
	' * クラス名      : clsHousyuArrayList
	' * 機能名        : QSort内部処理
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : mapping, left_Renamed, right_Renamed
	' * 戻り値        : なし
	' * 作成日        : 2010/09/17
	' * 変更履歴      : 
	' ******************************************************************************
	Private Sub SubQSort(ByRef mapping() As Integer, ByVal left_Renamed As Integer, ByVal right_Renamed As Integer)

		Dim kiknoCode As String
		Dim l As Integer
		Dim r As Integer
		Dim recPivot As clsHousyuRecord
		Dim recL As clsHousyuRecord
		Dim recR As clsHousyuRecord
		Dim bKiknoL As Short
		Dim bKiknoR As Short
		Dim bKiknoPivot As Short

		' A range of fewer than two positions is already sorted and ends the recursion.
		If left_Renamed < right_Renamed Then

			'起動時保険者コード取得
			kiknoCode = g_schoolList.GetSchoolReader()

			'基軸値
			recPivot = Item(mapping(((left_Renamed + right_Renamed) \ 2)))
			' The pivot is the middle position, e.g. left 1 and right 4 give position 2. The
			' record object itself is held, so later swaps in mapping do not change it. Flags here
			' are 1 and 0, not the -1 that BSort uses.
			bKiknoPivot = IIf(kiknoCode = recPivot.SchoolNo, 1, 0)

			'左辺値
			l = left_Renamed

			'右辺値
			r = right_Renamed

			While True

				'左辺値と基準値の選定
				While True
					recL = Item(mapping(l))
					bKiknoL = IIf(kiknoCode = recL.SchoolNo, 1, 0)

					' l skips records ordered before the pivot: a later month, then the
					' GetSchoolReader insurer, then a smaller SchoolNo, then a smaller MemberNo.
					If recL.selectYM > recPivot.selectYM Then
						l = l + 1
					ElseIf recL.selectYM = recPivot.selectYM Then
						If bKiknoL > bKiknoPivot Then
							l = l + 1
						ElseIf bKiknoL = bKiknoPivot Then
							If recL.SchoolNo < recPivot.SchoolNo Then
								l = l + 1
							ElseIf recL.SchoolNo = recPivot.SchoolNo Then
								If recL.MemberNo < recPivot.MemberNo Then
									l = l + 1
								Else
									Exit While
								End If
							Else
								Exit While
							End If
						Else
							Exit While
						End If
					Else
						Exit While
					End If
				End While

				'右辺値と基準値の選定
				While True
					recR = Item(mapping(r))
					bKiknoR = IIf(kiknoCode = recR.SchoolNo, 1, 0)

					' Mirror of the left scan: r skips records ordered after the pivot.
					If recPivot.selectYM > recR.selectYM Then
						r = r - 1
					ElseIf recPivot.selectYM = recR.selectYM Then
						If bKiknoPivot > bKiknoR Then
							r = r - 1
						ElseIf bKiknoPivot = bKiknoR Then
							If recPivot.SchoolNo < recR.SchoolNo Then
								r = r - 1
							ElseIf recPivot.SchoolNo = recR.SchoolNo Then
								If recPivot.MemberNo < recR.MemberNo Then
									r = r - 1
								Else
									Exit While
								End If
							Else
								Exit While
							End If
						Else
							Exit While
						End If
					Else
						Exit While
					End If
				End While

				'最終ループ
				If l >= r Then
					' The scans have met or crossed. Positions left..l-1 now hold records not
					' after the pivot, and r+1..right hold records not before it.
					Exit While
				Else
					Call Swap(mapping, l, r)
					l = l + 1
					r = r - 1
				End If
			End While

			' Recursion depth grows with the unsorted part, up to one level per record in the
			' worst case.
			Call SubQSort(mapping, left_Renamed, (l - 1))
			Call SubQSort(mapping, (r + 1), right_Renamed)
		End If

		'リソースの解放
		recPivot = Nothing
		recL = Nothing
		recR = Nothing
	End Sub
End Class
