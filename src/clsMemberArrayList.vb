' Holds member records in a Collection and provides adding, logical and physical removal, lookups,
' filtered sublists and sorting. Each instance keeps its own serial counter. AddNew stamps the
' next number into the record as its ID and also uses it as the collection key, while AddList uses
' the next number only as the key. Most reads walk recList by position and skip records whose
' delete flag is set. BSort and QSort do not move records while comparing: they reorder an integer
' array of positions, and OrderByMapping then rebuilds recList in that order.
Option Strict Off
Option Explicit On
Friend Class clsMemberArrayList
	'-------------------------------------------------------------------------------
	'
	'   メンバークラス
	'
	'-------------------------------------------------------------------------------

	Const CLASS_NAME As String = "clsMemberArrayList"

	''' <summary>
	''' Keys are strings of numbers taken from the serial counter. The field is Public, and
	''' OrderByMapping replaces it with another list's collection, so a reference to the old
	''' collection held elsewhere no longer follows this list.
	''' </summary>
	Public recList As Collection
	' ============================================================================
	'
	'   初期処理
	'
	' ============================================================================

	Private Sub Class_Initialize_Renamed()

		' Runs from New, so every instance starts with an empty collection and a serial counter of
		' 0.
		recList = New Collection

	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	' ============================================================================
	'
	'   シリアル番号の採番
	'
	' ============================================================================
	Private serialNo As Integer
	''' <summary>
	''' Pre-increments the instance counter, so the first call returns 1, then 2, and so on. AddNew,
	''' AddList and MergeMemgerList all draw from it, so each call uses up a number even when that
	''' number only becomes a key. Nothing in this class resets the counter, including the sorts.
	''' </summary>
	Public Function GetSerialNo() As Integer

		' シリアル番号を採番する
		serialNo = serialNo + 1
		GetSerialNo = serialNo

	End Function

	' ============================================================================
	'
	'   レコードの追加
	'
	' ============================================================================
	Public Sub AddNew(ByVal rec As clsMemberRecord)

		' コレクションに追加する

		' シリアル番号の設定

		' レコードキーの設定
		rec.ID = GetSerialNo()
		' ID must be set first because recordId and the primary key built below are derived from
		' it. For example, the third AddNew on a fresh list gives ID 3, recordId "3" and a primary
		' key beginning with 3.
		rec.recordId = CStr(rec.ID)

		' 削除フラグをリセット
		rec.ResetDelete()

		' プライマリキーを設定
		rec.SetPrimaryKey()

		' The collection key is the same string as ID, so Item, Remove and Delete can find this
		' record by its ID until a sort rebuilds the keys.
		recList.Add(rec, CStr(rec.ID))

	End Sub

	' ============================================================================
	'
	'   リスト用レコードの追加
	'
	' ============================================================================
	Public Sub AddList(ByVal rec As clsMemberRecord)

		' Unlike AddNew, this leaves the record's ID, recordId, delete flag and primary key
		' untouched; only the collection key comes from this list's counter. The same object
		' reference is stored, so the record is shared with whatever list it came from.
		recList.Add(rec, CStr(GetSerialNo()))

	End Sub

	' ============================================================================
	'
	'   レコードの変更
	'
	' ============================================================================
	Public Sub Modify(ByVal rec As clsMemberRecord)

		' コレクションを修正する
		Dim wkRec As clsMemberRecord

		' レコードの設定
		For Each wkRec In recList
			' Only the first record with a matching ID is updated. When none matches, nothing
			' happens and no error is raised.
			If wkRec.ID = rec.ID Then
				wkRec.SetRecord(rec.GetRecord)
				' The key is rebuilt after the data fields change, because it includes schoolNo and
				' memberNo. The stored record is found by its ID, since positions and collection
				' keys change after a sort or a removal. SetRecord does not copy serialNo, so the
				' stored record keeps its own ID.
				wkRec.SetPrimaryKey()
				Exit For
			End If
		Next wkRec

	End Sub

	' ============================================================================
	'
	'   レコードの件数
	'
	' ============================================================================
	Public Function count() As Integer

		' Counts every stored record, deleted ones included, because logical deletion only sets a
		' flag. IsEmpty is the check that ignores deleted records.
		count = recList.Count()

	End Function

	' ============================================================================
	'
	'   レコードの削除
	'
	' ============================================================================
	Public Sub Remove(ByVal recId As Integer)

		' Physically removes the entry whose collection key is the string form of recId, and the
		' remaining keys are not renumbered. A key that is not present makes Collection.Remove
		' raise an error.
		recList.Remove(CStr(recId))

	End Sub

	' ============================================================================
	'
	'   レコードの取得
	'
	' ============================================================================
	Public Function Item(ByVal recId As Integer) As clsMemberRecord

		' Item looks up by collection key, not by position. The index loops in this class read
		' recList by position instead, so gaps left in the keys by Remove do not affect them.
		' AddList on a fresh list and OrderByMapping number the keys "1" to "n".
		Item = recList.Item(CStr(recId))

	End Function
	' ============================================================================
	'
	'   レコードの物理削除
	'
	' ============================================================================
	Public Sub Delete(ByVal recId As Integer)

		' Marks the record deleted without taking it out of recList. count still includes it,
		' while IsEmpty, IsExistKey, the Find methods and RefreshArrayList skip it.
		Me.Item(recId).SetDelete()

	End Sub

	'==================================================================================
	'
	'   機能      : キーの存在判定
	'             : 　
	'   返り値    : 0: 該当レコードが存在しない
	'             : 0以外: 該当レコードが存在する
	'   機能説明  : 検索キーパラメータが示す検索キーを持つレコードが自身に存在するか否か
	'             : を判定する。
	'==================================================================================
	Public Function IsExistKey(ByVal searchRec As clsMemberRecord) As rtnCodeConstants
		'
		'==================================================================================

		Dim tblCnt As Integer
		Dim wkRec As clsMemberRecord
		Dim recKey As String
		Dim tblKey As String
		Dim resId As String

		' 検索キーを読み込む
		recKey = searchRec.schoolNo & searchRec.memberNo
		' Comparing IDs as strings lets an update check pass over the record being edited, which
		' carries the same ID as the search record. The search key is the plain concatenation of
		' the two numbers: school "01" with member "00123" gives "0100123".
		resId = CStr(searchRec.ID)

		'要素数分、繰り返し
		Do

			' When IsNullStr reports the combined key as empty, rcNormal is returned without
			' scanning. Exit Do then falls through to the final assignment, which sets the same
			' value. The Do...Loop runs once and serves only as a block that Exit Do can leave.
			If IsNullStr(recKey) Then
				IsExistKey = rtnCodeConstants.rcNormal
				Exit Do
			End If

			' 要素数分、繰り返し
			For tblCnt = 1 To count()
				' GoTo nextRec jumps to the label just before Next, so it acts as a continue for
				' deleted records.
				wkRec = recList.Item(tblCnt)

				' 既にレコードが削除されていたら比較しない
				If wkRec.IsDelete Then
					GoTo nextRec
				End If

				' テーブルのキーを読み込む
				tblKey = CStr(wkRec.ID)

				' キーの一致比較（更新の場合、自分自身は比較しない）
				If resId <> tblKey Then

					' コレクションのキーを読込む
					tblKey = wkRec.schoolNo & wkRec.memberNo

					' キーの一致比較
					If recKey = tblKey Then
						' A live record other than the search record has the same school and
						' member numbers, so rcNormalError is returned at the first such record.
						' Example: a search with ID 5 and "01"/"00123" against a stored ID 7 with
						' the same numbers returns rcNormalError, while a stored ID 5 is skipped.
						IsExistKey = rtnCodeConstants.rcNormalError
						Exit Function
					End If
				End If
nextRec:
			Next tblCnt

			' ループを抜ける
			Exit Do
		Loop

		' レコードが存在しなかった場合
		IsExistKey = rtnCodeConstants.rcNormal
	End Function

	'==================================================================================
	'
	'   機能      : レコードの存在判定
	'             : 　
	'   返り値    : True : レコードが存在しない
	'             : False: レコードが存在する
	'   機能説明  : 削除レコードを除き、自身にレコードが存在するか否かを判定する。
	'==================================================================================
	Public Function IsEmpty() As Boolean
		'==================================================================================

		Dim cnt As Integer
		Dim tblCnt As Integer
		Dim wkRec As clsMemberRecord

		' カウンタ初期化
		cnt = 0

		' 要素数分、繰り返し
		For tblCnt = 1 To count()
			wkRec = recList.Item(tblCnt)

			' 削除フラグが設定されていなければカウントアップ
			If Not wkRec.IsDelete Then
				' Only live records are counted, and the loop scans the whole list even after
				' finding one. An empty collection leaves cnt at 0 and returns True.
				cnt = cnt + 1
			End If
		Next tblCnt

		' レコードが１件でも存在すればFalse
		If cnt > 0 Then
			IsEmpty = False
		Else
			IsEmpty = True
		End If
		wkRec = Nothing
	End Function

	'==================================================================================
	'
	'   機能      : 学校別の会員リスト返却
	'             : 　
	'   返り値    : clsMemberArrayListオブジェクト : 受け渡された学校コードと一致する
	'   　　　　　:                                             レコードを格納した
	'             :                                     clsMemberArrayListオブジェクト
	'   機能説明  : 受け渡された学校コードと一致するレコードをもつ
	'               clsMemberArrayListオブジェクトを返却する。
	'==================================================================================
	Public Function FindBySchoolNo(ByVal schoolNo As String) As clsMemberArrayList
		'==================================================================================

		Dim tblCnt As Integer
		' Returns a new list holding references to the matching records, not copies, with its own
		' keys starting at "1". A schoolNo of "*" matches every school.
		Dim findRecList As New clsMemberArrayList

		' 要素数分、繰り返し
		For tblCnt = 1 To count()
			If Not recList.Item(tblCnt).IsDelete() Then
				If schoolNo = recList.Item(tblCnt).schoolNo Or schoolNo = "*" Then
					' Records whose member number is "00000" are left out; MergeMemgerList gives
					' that number to the entries it builds from the acquisition list.
					If recList.Item(tblCnt).memberNo <> "00000" Then
						findRecList.AddList(recList.Item(tblCnt))
					End If
				End If
			End If
		Next tblCnt

		FindBySchoolNo = findRecList
		findRecList = Nothing
	End Function

	'==================================================================================
	'
	'   機能      : 引数の学校コードの標準報酬リストを返却する
	'             : 　
	'   返り値    : List : 会員情報リスト
	'             :
	'   機能説明  :
	'==================================================================================
	Public Function FindByKeyHousyuList(ByVal schoolNo As String) As clsMemberArrayList
		'==================================================================================
		Dim tblCnt As Integer
		' Uses the same school filter as FindBySchoolNo, including "*" for all schools, but keeps
		' records whose member number is "00000". The results are references to the records in
		' this list.
		Dim findRecList As New clsMemberArrayList
		Dim wkRec As New clsMemberRecord
		' すべてのレコードを読み込む
		With Me

			' 要素数分、繰り返し
			For tblCnt = 1 To count()

				' 要素を読み込む
				wkRec = recList.Item(tblCnt)

				' 削除フラグが設定されていたら比較しない
				If wkRec.IsDelete Then
					GoTo [continue]
				End If

				' 引数の学校コードに一致するレコードを探索する
				If schoolNo = wkRec.schoolNo Or schoolNo = "*" Then

					' 作業用クラスに会員情報を追加
					findRecList.AddList(wkRec)
				End If
[continue]:

			Next tblCnt
		End With

		' 作業用リストを返却
		FindByKeyHousyuList = findRecList

		' 終了処理
		findRecList = Nothing
		wkRec = Nothing

	End Function

	'==================================================================================
	'
	'   機能      : 引数の学校コードの年度の基金月報用データを返却する
	'             : 　
	'   返り値    : List : 会員情報リスト
	'             :
	'   機能説明  :
	'==================================================================================
	Public Function FindByKeyKisoList(ByVal schoolNo As String, ByVal selectYear As String) As clsMemberArrayList
		'==================================================================================
		Dim tblCnt As Integer
		' Keeps live records of the given school, or all schools for "*", that fall inside two
		' date bounds. Each bound is selectYear with a fixed month-day suffix, checked with
		' compareYMD2, whose results are cmpDateConstants values.
		Dim findRecList As New clsMemberArrayList
		Dim wkRec As New clsMemberRecord
		Dim getGymd As cmpDateConstants
		' すべてのレコードを読み込む
		With Me

			' 要素数分、繰り返し
			For tblCnt = 1 To count()

				' 要素を読み込む
				wkRec = recList.Item(tblCnt)

				' 削除フラグが設定されていたら比較しない
				If wkRec.IsDelete Then
					GoTo [continue]
				End If

				' 引数の学校コードに一致するレコードを探索する
				If schoolNo = wkRec.schoolNo Or schoolNo = "*" Then

					'基金月報用の日付抽出を考慮する
					'事由消滅日が指定された年の6月1日より前の場合はデータに含まない
					getGymd = compareYMD2(wkRec.retireGymd, selectYear & "0601")
					'事由消滅日が指定された年の6月1日より前の場合はデータに含まない
					If Not IsNullStr(wkRec.retireGymd) Then
						' A record with a retirement date stays only when compareYMD2 reports that
						' date equal to or after selectYear & "0601". An empty retirement date
						' skips this test, so the comparison just made is ignored in that case.
						If getGymd <> cmpDateConstants.cmpEqual And _
						getGymd <> cmpDateConstants.cmpAfter Then
							GoTo [continue]
						End If
					End If

					'資格取得日が指定された年の5月31日より後の場合はデータに含まない
					getGymd = compareYMD2(wkRec.getGymd, selectYear & "0531")

					' The acquisition date must compare equal to or before selectYear & "0531".
					' Any other result drops the record, including any result from compareYMD2
					' other than the equal or before values.
					If getGymd <> cmpDateConstants.cmpEqual And _
					getGymd <> cmpDateConstants.cmpBefore Then
						GoTo [continue]
					End If
					' 作業用クラスに会員情報を追加
					findRecList.AddList(wkRec)
				End If
[continue]:

			Next tblCnt
		End With

		' 作業用リストを返却
		FindByKeyKisoList = findRecList

		' 終了処理
		findRecList = Nothing
		wkRec = Nothing

	End Function

	'==================================================================================
	'
	'   機能      : 引数の学校コードの年度の掲載届出書用データを返却する
	'             : 　
	'   返り値    : List : 会員情報リスト
	'             :
	'   機能説明  :
	'==================================================================================
	Public Function FindByKeySyoyoList(ByVal schoolNo As String, ByVal selectYear As String) As clsMemberArrayList
		'==================================================================================
		Dim tblCnt As Integer
		' Has the same structure as FindByKeyKisoList, but the bounds are month-based. The start
		' bound appends "01" to selectYear, and the end bound appends the value GetLastDay returns
		' for parts of selectYear.
		Dim findRecList As New clsMemberArrayList
		Dim wkRec As New clsMemberRecord
		Dim getGymd As cmpDateConstants
		' すべてのレコードを読み込む
		With Me

			' 要素数分、繰り返し
			For tblCnt = 1 To count()

				' 要素を読み込む
				wkRec = recList.Item(tblCnt)

				' 削除フラグが設定されていたら比較しない
				If wkRec.IsDelete Then
					GoTo [continue]
				End If

				' 引数の学校コードに一致するレコードを探索する
				If schoolNo = wkRec.schoolNo Or schoolNo = "*" Then
					' Computed before the empty check, but used only for records that have a
					' retirement date. Such a record stays when the date is equal to or after
					' selectYear & "01".
					getGymd = compareYMD2(wkRec.retireGymd, selectYear & "01")
					'事由消滅日が対象月より前の場合はデータに含まない
					If Not IsNullStr(wkRec.retireGymd) Then
						If getGymd <> cmpDateConstants.cmpEqual And _
						getGymd <> cmpDateConstants.cmpAfter Then
							GoTo [continue]
						End If
					End If

					'資格取得日が対象月より後の場合はデータに含まない
					getGymd = compareYMD2(wkRec.getGymd, selectYear & GetLastDay(Mid(selectYear, 1, 1), Mid(selectYear, 2, 2), Mid(selectYear, 4, 2)))

					' The end bound passes the first character, the next two characters and the
					' following two characters of selectYear to GetLastDay. The acquisition date
					' must compare equal to or before selectYear followed by that result.
					If getGymd <> cmpDateConstants.cmpEqual And _
					getGymd <> cmpDateConstants.cmpBefore Then
						GoTo [continue]
					End If

					' 作業用クラスに会員情報を追加
					findRecList.AddList(wkRec)
				End If
[continue]:

			Next tblCnt
		End With

		' 作業用リストを返却
		FindByKeySyoyoList = findRecList

		' 終了処理
		findRecList = Nothing
		wkRec = Nothing

	End Function

	''' <summary>
	''' 引数の資格取得者リストをもとに新規加入者かを判断し
	''' 既存メンバークラスとマージする
	''' </summary>
	''' <param name="syutokuList">資格取得者リスト</param>
	''' <returns>資格取得者用データをマージしたメンバーリスト</returns>
	''' <remarks></remarks>
	Public Function MergeMemgerList(ByVal syutokuList As clsSyutokuArrayList) As clsMemberArrayList
		' Builds a new list instead of changing this one. It holds one new record per acquisition
		' entry first, then a copy of each record here, deleted ones included, in their current
		' order.
		Dim tblCnt As Integer
		Dim rec As New clsMemberRecord
		Dim syutokuRec As New clsSyutokuRecord
		Dim findRecList As New clsMemberArrayList
		' 資格取得者リストの内容をメンバークラスとマージし一旦ソートする
		For tblCnt = 1 To syutokuList.count()
			' 要素を読み込む
			syutokuRec = syutokuList.Item(tblCnt)
			rec = New clsMemberRecord
			With rec
				.schoolNo = syutokuRec.SchoolNo
				' 会員NOは00000を設定する
				.memberNo = "00000"
				.nameKanji = syutokuRec.MemberNameKanji
				.nameKana = syutokuRec.MemberNameKana
				.birthGymd = syutokuRec.BirthGymd
				.sex = syutokuRec.Sex
				.getGymd = syutokuRec.GetGymd
				.kisonenNo = syutokuRec.KisonenNo
				.postNo = syutokuRec.Post
				.addressKanji1 = syutokuRec.AddressKanji1
				.addressKanji2 = syutokuRec.AddressKanji2
				.addressKanji3 = syutokuRec.AddressKanji3
				.addressKana1 = syutokuRec.AddressKana1
				.addressKana2 = syutokuRec.AddressKana2
				.addressKana3 = syutokuRec.AddressKana3
				' シリアル番号を設定する
				.ID = Me.GetSerialNo()
				' プライマリキーを設定する
				.SetPrimaryKey()
				' New entries take their IDs from this list's counter through Me.GetSerialNo, so
				' they repeat no number that counter has already produced, and the key is built
				' only after the ID is set. retireGymd, recordId and version are left unset.
				findRecList.AddList(rec)
			End With
		Next tblCnt
		' 次にクラスをマージする
		For tblCnt = 1 To count()
			rec = New clsMemberRecord
			' CopyRecord keeps the original's ID, delete flag and data fields. The primary key is
			' then rebuilt from the copied ID, school number and member number.
			rec = recList.Item(tblCnt).CopyRecord
			rec.SetPrimaryKey()
			findRecList.AddList(rec)
		Next tblCnt
		MergeMemgerList = findRecList
		rec = Nothing
		syutokuRec = Nothing
		findRecList = Nothing
	End Function

	' ============================================================================
	'
	'   バブルソート
	'
	' ============================================================================
	Public Sub BSort()

		' Puts records of the school returned by g_schoolList.GetSchoolReader first, then orders
		' by schoolNo and then by memberNo, compared as strings. Adjacent pairs are compared and
		' swapped only inside mapping; the records themselves move only when OrderByMapping runs
		' at the end.
		Dim row As Integer
		Dim prev As Integer
		Dim current As Integer
		Dim top As Integer
		Dim topMapping As Integer
		Dim bottom As Integer
		Dim mapping() As Integer
		Dim tblCnt As Integer
		Dim recCurr As clsMemberRecord
		Dim recPrev As clsMemberRecord
		Dim isCurrSchool As Boolean
		Dim isPrevSchool As Boolean
		Dim schoolNo As String

		' ポインタ設定
		top = 1
		bottom = count()
		topMapping = 1

		' バブルソートすべき要素数がなければ処理を終了する
		If bottom < 1 Then
			Exit Sub
		End If

		' ソート用マッピングテーブル作成
		ReDim mapping(bottom)
		' mapping(0) is left unused so that mapping(i) holds the position of the record placed at
		' i, matching the 1-based collection.
		For tblCnt = 1 To UBound(mapping)
			mapping(tblCnt) = tblCnt
		Next tblCnt

		' ログイン先取得
		schoolNo = g_schoolList.GetSchoolReader()

		' 抽出した要素をバブルソート
		For row = bottom To topMapping Step -1
			' Each pass carries the last record in sort order among positions up to row into
			' position row, so the next pass stops one position earlier.
			For current = topMapping + 1 To row
				prev = current - 1
				recCurr = recList.Item(mapping(current))
				recPrev = recList.Item(mapping(prev))

				' 一致判定
				isCurrSchool = IIf(schoolNo = recCurr.schoolNo, True, False)
				isPrevSchool = IIf(schoolNo = recPrev.schoolNo, True, False)

				' When the previous record belongs to the login school and the current one does
				' not, the pair is already in order. Example with login school "02": ("03","001")
				' followed by ("02","005") is swapped because only the second is the login
				' school's, and ("01","009") followed by ("01","004") is swapped by member number.
				If ((isPrevSchool) And Not (isCurrSchool)) Then

				ElseIf Not (isPrevSchool) And (isCurrSchool) Then
					Swap(mapping, current, prev)
				ElseIf (Not (isPrevSchool) And Not (isCurrSchool)) Or (isPrevSchool And isCurrSchool) Then
					If recPrev.schoolNo > recCurr.schoolNo Then
						Swap(mapping, current, prev)
					ElseIf recPrev.schoolNo = recCurr.schoolNo Then
						If recPrev.memberNo > recCurr.memberNo Then
							Swap(mapping, current, prev)
						End If
					End If
				End If
			Next current
		Next row

		' Position i of the rebuilt recList receives the record that was at position mapping(i).
		OrderByMapping(mapping)

		recCurr = Nothing
		recPrev = Nothing

	End Sub

	' ============================================================================
	'
	'   入れ替え
	'
	' ============================================================================
	Public Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer, ByVal indexPrev As Integer)

		' 一時的に現在のマッピングを退避
		Dim tempMapping As Integer
		' Exchanges two entries of the position array, not the records. The array is passed ByRef,
		' so the caller sees the change.
		tempMapping = mapping(indexCurr)

		' 配置をひとつ前にずらす
		mapping(indexCurr) = mapping(indexPrev)

		' 退避したマッピングを、一つ前の位置に格納
		mapping(indexPrev) = tempMapping

	End Sub

	' ============================================================================
	'
	'   一時コレクションの作成
	'
	' ============================================================================
	Public Sub OrderByMapping(ByRef mapping() As Integer)

		Dim row As Integer

		' 初期処理
		Dim tmpList As New clsMemberArrayList

		' メンバー数分、一時コレクションに格納
		For row = 1 To UBound(mapping)
			' Records are added by reference, in mapping order, to a fresh list whose collection
			' then replaces recList. Record IDs stay as they were, so a key and a record's ID can
			' differ after a sort. mapping must list each position from 1 to count() exactly once.
			tmpList.AddList(recList.Item(mapping(row)))
		Next row

		' コレクションと入れ替え
		recList = tmpList.recList

		' 終了処理
		tmpList = Nothing

	End Sub

	'==================================================================================
	'
	'   機能      : オブジェクトのコピー
	'             : 　
	'   返り値    : コピーしたオブジェクトへの参照
	'   機能説明  : 自オブジェクトをコピーして新規オブジェクトを作成した後、その参照を
	'             : 返却する。
	'==================================================================================
	Public Function CopyArrayList() As clsMemberArrayList
		'==================================================================================

		Dim newArrayList As New clsMemberArrayList
		' Each record is duplicated with CopyRecord, deleted ones included, so changes made to the
		' copy do not reach this list. The copy's keys start at 1.
		Dim tblCnt As Integer

		' 要素数分、繰り返し
		For tblCnt = 1 To count()
			' レコードをコピーする
			newArrayList.AddList(recList.Item(tblCnt).CopyRecord)
		Next tblCnt

		' 複写したリストを返却する
		CopyArrayList = newArrayList
		newArrayList = Nothing
	End Function

	'==================================================================================
	'
	'   機能      : オブジェクトの更新
	'             : 　
	'   返り値    : 新規オブジェクトへの参照
	'   機能説明  : 更新された自オブジェクトをコピーして新規オブジェクトを作成した後、
	'             : その参照を返却する。
	'==================================================================================
	Public Function RefreshArrayList() As clsMemberArrayList
		'==================================================================================

		Dim newArrayList As New clsMemberArrayList
		' QSort reorders this list itself, not only the returned one.
		Dim tblCnt As Integer
		Dim wkRec As New clsMemberRecord

		' レコードをソートする
		QSort()

		' 要素数分、繰り返し
		For tblCnt = 1 To count()
			wkRec = recList.Item(tblCnt)

			' 削除フラグが立っていないデータを追加
			If Not wkRec.IsDelete Then
				' AddNew on the new list renumbers the copies in sorted order: their IDs,
				' recordIds and keys become 1, 2 and so on, and their delete flags are cleared.
				' Example: with four records where the second in sorted order is deleted, the
				' result holds three records with IDs 1 to 3.
				newArrayList.AddNew(wkRec.CopyRecord)
			End If
		Next tblCnt

		' 新しいリストを返却する
		RefreshArrayList = newArrayList
		newArrayList = Nothing
		wkRec = Nothing
	End Function

	' ============================================================================
	'
	'   クィック・ソート（メインルーチン）
	'
	' ============================================================================
	Public Sub QSort()

		' Produces the same order as BSort, using a quick sort over the position array that
		' OrderByMapping then applies. An empty list returns at once.
		Dim left As Integer
		Dim right As Integer
		Dim mapping() As Integer
		Dim tblCnt As Integer

		' ポインタ設定
		left = 1
		right = count()

		' クイックソートすべき要素数がなければ処理を終了する
		If right < 1 Then
			Exit Sub
		End If

		' クイックソート用マッピングテーブル作成
		ReDim mapping(right)

		For tblCnt = 1 To UBound(mapping)
			mapping(tblCnt) = tblCnt
		Next tblCnt

		' サブルーチン呼び出し
		SubQSort(mapping, left, right)

		' 一時コレクションの作成
		OrderByMapping(mapping)

	End Sub

	' ============================================================================
	'
	'   クィック・ソート（サブルーチン）
	'
	' ============================================================================
	Private Sub SubQSort(ByRef mapping() As Integer, ByVal left_Renamed As Integer, ByVal right_Renamed As Integer)

		' Partitions mapping(left..right) around the record at the middle position. A record gets
		' rank 1 when its school is the login school and 0 otherwise. It sorts earlier when its
		' rank is higher or, at equal rank, when its schoolNo and then its memberNo are smaller.
		Dim schoolNo As String
		Dim up As Integer
		Dim down As Integer
		Dim pivotRec As clsMemberRecord
		Dim upRec As clsMemberRecord
		Dim downRec As clsMemberRecord
		Dim pivotNo As Short
		Dim upNo As Short
		Dim downNo As Short

		' 現在のポインタでソートする
		If left_Renamed < right_Renamed Then

			' ログイン先を取得
			schoolNo = g_schoolList.GetSchoolReader()

			' 中央のレコードを基準値とする
			pivotRec = recList.Item(mapping((left_Renamed + right_Renamed) \ 2))

			' 基準値がログイン先か判定
			pivotNo = IIf(schoolNo = pivotRec.schoolNo, 1, 0)

			up = left_Renamed
			down = right_Renamed

			Do
				Do
					upRec = recList.Item(mapping(up))

					upNo = IIf(schoolNo = upRec.schoolNo, 1, 0)
					' up moves right past records that sort before the pivot and stops at the
					' first one that does not.
					If upNo > pivotNo Then
						' 基準値より小さい時進める
						up = up + 1
					ElseIf upNo = pivotNo Then
						' 基準値と等しい時、学校番号、会員番号で基準値と比較
						If upRec.schoolNo < pivotRec.schoolNo Then
							up = up + 1
						ElseIf upRec.schoolNo = pivotRec.schoolNo Then
							If upRec.memberNo < pivotRec.memberNo Then
								up = up + 1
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
				Do
					downRec = recList.Item(mapping(down))
					downNo = IIf(schoolNo = downRec.schoolNo, 1, 0)

					' down mirrors up from the right, moving past records that sort after the
					' pivot.
					If downNo < pivotNo Then
						'基準値より大きい時進める
						down = down - 1
					ElseIf downNo = pivotNo Then
						'基準値と等しい時、学校番号、会員番号で基準値と比較
						If downRec.schoolNo > pivotRec.schoolNo Then
							down = down - 1
						ElseIf downRec.schoolNo = pivotRec.schoolNo Then
							If downRec.memberNo > pivotRec.memberNo Then
								down = down - 1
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
				' Once the pointers meet or cross, positions left of up hold no record sorting
				' after the pivot, and positions right of down hold no record sorting before it.
				If up >= down Then
					Exit Do
				End If
				' Both records are on the wrong side, so they are exchanged and both pointers step
				' past them.
				Swap(mapping, up, down)
				up = up + 1
				down = down - 1
			Loop

			' 再帰呼び出し
			SubQSort(mapping, left_Renamed, up - 1)
			' Recurses on the two sides; ranges with fewer than two entries stop at the left <
			' right test. Example: for positions 1 to 5 with up 3 and down 2 at the end, the calls
			' cover 1 to 2 and 3 to 5.
			SubQSort(mapping, down + 1, right_Renamed)

		End If
		pivotRec = Nothing
		upRec = Nothing
		downRec = Nothing

	End Sub


End Class
