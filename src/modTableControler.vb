''' <summary>
''' Loads six record tables from CSV files under the application's data folder into global list
''' objects, and writes them back. The module also holds a changed-table flag that callers set and
''' clear. LoadTableData picks a table by its exact file name, builds a fresh global list and parses
''' each CSV row with the record's SetRecord. It then passes each record through the matching
''' Add*Record in load mode. Every Add*Record follows the same steps: reset ID, set the primary key,
''' check for a duplicate key, then AddNew or Modify. WriteTableData uses CopyArrayList to drop
''' records flagged as deleted before handing the rows to WriteCsvFile.
''' </summary>
Module modTableControler

    '-------------------------------------------------------------------------------
    '   定数定義
    '-------------------------------------------------------------------------------
    Const CLASS_NAME = "modTableControler"                  '<--- クラス名

    '-------------------------------------------------------------------------------
    '   変数定義
    '-------------------------------------------------------------------------------
    Private m_isTableChange As Boolean


    '-------------------------------------------------------------------------------
    '   テーブルの状態を設定する
    '-------------------------------------------------------------------------------
    Public Sub SetTableChange()
        ' Only SetTableChange and ResetTableChange write this flag. Loading and writing tables in
        ' this module leave it untouched, so callers must clear it themselves after a save or
        ' load.
        m_isTableChange = True
    End Sub

    '-------------------------------------------------------------------------------
    '   テーブルの状態をクリアする
    '-------------------------------------------------------------------------------
    Public Sub ResetTableChange()
        ' Callers reset the flag after the tables are persisted or reloaded, so IsTableChange
        ' reports only edits made since then.
        m_isTableChange = False
    End Sub

    '-------------------------------------------------------------------------------
    '   テーブルの状態を返す
    '-------------------------------------------------------------------------------
    Public Function IsTableChange() As Boolean
        ' Returns the module-level flag as is; it starts False until SetTableChange is first
        ' called.
        IsTableChange = m_isTableChange
    End Function

    '-------------------------------------------------------------------------------
    '   テーブルデータを読み込む
    '
    '   [引数]  fileName
    '
    '   [戻値]  なし
    '
    '   [機能]  テーブルデータをファイルより読み込む
    '-------------------------------------------------------------------------------
    Public Sub LoadTableData(ByVal fileName As String)

        ' This empty collection is replaced by LoadCsvFile's result when the file exists. If the
        ' file is missing, the empty If branch skips all loading and every global list keeps its
        ' previous contents.
        Dim CsvData As New Collection
        Dim schoolRecord As clsSchoolRecord
        Dim memberRecord As clsMemberRecord
        Dim syutokuRecord As clsSyutokuRecord
        Dim housyuRecord As clsHousyuRecord
        Dim kisoRecord As clsKisoRecord
        Dim syoyoRecord As clsSyoyoRecord

        'CSVファイルの存在チェック
        If modFileUtility.IsFile(modFileUtility.ToFilePath(My.Application.Info.DirectoryPath, fileName)) = False Then

        Else

            'ファイル読み込み
            CsvData = modFileUtility.LoadCsvFile(modFileUtility.ToFilePath(My.Application.Info.DirectoryPath, fileName))


            ' ctr is both the 1-based Collection index and the row number quoted in the
            ' UC_UNDER_TABLE_INDEX message. For example, a bad third row reports "3".
            Dim ctr As Integer
            ' The match is an exact string comparison, backslash included. Any other name still
            ' reads the CSV but discards it without touching any list.
            Select Case fileName


                ' The global list is replaced before the loop, so earlier school records are
                ' dropped even when the file has zero rows. In that case g_schoolList ends up new
                ' and empty.
                Case "data\SchoolTable.dat"

                    '学校テーブルの初期化
                    g_schoolList = New clsSchoolArrayList

                    For ctr = 1 To CsvData.Count

                        ' Each Collection item is one parsed CSV row, passed untyped to SetRecord,
                        ' which decides how to map its fields.
                        Dim data As Object = CsvData(ctr)

                        '学校テーブルレコードの設定
                        schoolRecord = New clsSchoolRecord
                        ' Only a return value of 9 is acted on here; any other value lets the
                        ' record be added.
                        Dim retValue As Integer = schoolRecord.SetRecord(data)

                        '学校テーブルの追加
                        If retValue = 9 Then
                            ' The message names the full file path and the failing row number
                            ' before Exception(9999) is called.
                            CallUserMsg("UC_UNDER_TABLE_INDEX", ToFilePath(My.Application.Info.DirectoryPath, fileName), CStr(ctr), "")
                            Exception(9999)
                        End If

                        ' actLoad makes AddSchoolRecord reset the ID and skip the duplicate-key
                        ' check, so two rows with the same key are both added.
                        AddSchoolRecord(g_schoolList, schoolRecord, actionConstants.actLoad)

                    Next


                ' Same flow as the school table: the member list is rebuilt from scratch, rows are
                ' parsed in order, and a SetRecord result of 9 triggers the row-number message.
                Case "data\MemberTable.dat"

                    '加入者テーブルの初期化
                    g_memberList = New clsMemberArrayList

                    ' Rows are added in file order, so the list order matches the line order of
                    ' the CSV.
                    For ctr = 1 To CsvData.Count

                        Dim data As Object = CsvData(ctr)

                        '加入者テーブルレコードの設定
                        memberRecord = New clsMemberRecord
                        Dim retValue As Integer = memberRecord.SetRecord(data)

                        '加入者テーブルの追加
                        If retValue = 9 Then
                            CallUserMsg("UC_UNDER_TABLE_INDEX", ToFilePath(My.Application.Info.DirectoryPath, fileName), CStr(ctr), "")
                            Exception(9999)
                        End If

                        ' Load mode bypasses IsExistKey, so the file's own contents are never
                        ' checked for repeated keys here.
                        AddMemberRecord(g_memberList, memberRecord, actionConstants.actLoad)

                    Next

                ' The qualification-acquisition list is rebuilt the same way; the previous
                ' g_syutokuList is discarded first.
                Case "data\SyutokuTable.dat"

                    '資格取得テーブルの初期化
                    g_syutokuList = New clsSyutokuArrayList

                    For ctr = 1 To CsvData.Count

                        Dim data As Object = CsvData(ctr)

                        '資格取得テーブルレコードの設定
                        syutokuRecord = New clsSyutokuRecord
                        Dim retValue As Integer = syutokuRecord.SetRecord(data)

                        '資格取得テーブルの追加
                        If retValue = 9 Then
                            CallUserMsg("UC_UNDER_TABLE_INDEX", ToFilePath(My.Application.Info.DirectoryPath, fileName), CStr(ctr), "")
                            Exception(9999)
                        End If

                        ' Because the ID is zeroed on load, IDs saved by earlier runs are not
                        ' kept; the list's AddNew handles each record afresh.
                        AddSyutokuRecord(g_syutokuList, syutokuRecord, actionConstants.actLoad)

                    Next

                ' The same rebuild applies to g_housyuList; a missing file leaves the old list in
                ' place instead.
                Case "data\HousyuTable.dat"

                    '標準報酬月額改定届テーブルの初期化
                    g_housyuList = New clsHousyuArrayList

                    For ctr = 1 To CsvData.Count

                        Dim data As Object = CsvData(ctr)

                        '標準報酬月額改定届レコードの設定
                        housyuRecord = New clsHousyuRecord
                        Dim retValue As Integer = housyuRecord.SetRecord(data)

                        '標準報酬月額改定届の追加
                        If retValue = 9 Then
                            CallUserMsg("UC_UNDER_TABLE_INDEX", ToFilePath(My.Application.Info.DirectoryPath, fileName), CStr(ctr), "")
                            Exception(9999)
                        End If

                        AddHousyuRecord(g_housyuList, housyuRecord, actionConstants.actLoad)

                    Next

                ' The same rebuild applies to g_kisoList, with the row index reported on a failed
                ' SetRecord.
                Case "data\KisoTable.dat"

                    '定時決定テーブルの初期化
                    g_kisoList = New clsKisoArrayList

                    For ctr = 1 To CsvData.Count

                        Dim data As Object = CsvData(ctr)

                        '定時決定レコードの設定
                        kisoRecord = New clsKisoRecord
                        Dim retValue As Integer = kisoRecord.SetRecord(data)

                        '定時決定の追加
                        If retValue = 9 Then
                            CallUserMsg("UC_UNDER_TABLE_INDEX", ToFilePath(My.Application.Info.DirectoryPath, fileName), CStr(ctr), "")
                            Exception(9999)
                        End If

                        AddKisoRecord(g_kisoList, kisoRecord, actionConstants.actLoad)

                    Next

                ' This is the last handled file name; the same rebuild applies to g_syoyoList.
                Case "data\SyoyoTable.dat"

                    '賞与等支払報告書テーブルの初期化
                    g_syoyoList = New clsSyoyoArrayList

                    For ctr = 1 To CsvData.Count

                        Dim data As Object = CsvData(ctr)

                        '賞与等支払報告書レコードの設定
                        syoyoRecord = New clsSyoyoRecord
                        Dim retValue As Integer = syoyoRecord.SetRecord(data)

                        '賞与等支払報告書の追加
                        If retValue = 9 Then
                            CallUserMsg("UC_UNDER_TABLE_INDEX", ToFilePath(My.Application.Info.DirectoryPath, fileName), CStr(ctr), "")
                            Exception(9999)
                        End If

                        AddSyoyoRecord(g_syoyoList, syoyoRecord, actionConstants.actLoad)

                    Next
            End Select

        End If

        'メモリの解放
        CsvData = Nothing
        ' These releases run on both the missing-file path and the loaded path, after any early
        ' return from Exception.
        schoolRecord = Nothing
        memberRecord = Nothing
        syutokuRecord = Nothing
        housyuRecord = Nothing
        kisoRecord = Nothing
        syoyoRecord = Nothing
    End Sub

    '-------------------------------------------------------------------------------
    '   学校テーブルの追加
    '
    '   [引数]  schoolList      :学校一覧テーブル
    '           schoolRecord    :追加する学校テーブルレコード
    '           actMode         :処理モード  
    '
    '   [戻値]  なし
    '
    '   [機能]  学校テーブルにレコードを追加する
    '-------------------------------------------------------------------------------
    Public Sub AddSchoolRecord(ByRef schoolList As clsSchoolArrayList _
                             , ByVal schoolRecord As clsSchoolRecord _
                             , ByVal actMode As actionConstants)

        ' New and load both start from ID 0. Edit keeps the caller's ID, which Modify receives
        ' unchanged.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の初期化
            schoolRecord.ID = 0
        End If

        '主キーのセット
        schoolRecord.SetPrimaryKey()

        ' Only new and edit are checked for an existing key; load is not. An IsExistKey result of
        ' 1 is the only value treated as a clash. Which fields are compared is decided by
        ' clsSchoolArrayList together with SetPrimaryKey.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actEdit) Then
            '同一キーの存在チェック
            Dim retValue As Integer = schoolList.IsExistKey(schoolRecord)
            ' The clash message shows only schoolNo, so the key built by SetPrimaryKey is expected
            ' to hinge on that field.
            If retValue = 1 Then
                '存在した場合
                CallUserMsg("UC_ALREADY_KEY_EXIST", "学校情報", ":学校記号番号 = " + schoolRecord.schoolNo, "")
                Exception(9999)
            End If
        End If


        ' A mode other than new, load or edit runs SetPrimaryKey but changes nothing in the list.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の実行
            schoolList.AddNew(schoolRecord)
        ElseIf actMode = actionConstants.actEdit Then
            ' Edit passes the record with its existing ID and fresh primary key; Modify is left to
            ' find and replace the stored entry.
            schoolList.Modify(schoolRecord)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '   加入者テーブルの追加
    '
    '   [引数]  memberList     :加入者一覧テーブル
    '           memberRecord   :追加する加入者テーブルレコード
    '           actMode        :処理モード  
    '
    '   [戻値]  なし
    '
    '   [機能]  加入者テーブルにレコードを追加する
    '-------------------------------------------------------------------------------
    Public Sub AddMemberRecord(ByRef memberList As clsMemberArrayList _
                             , ByVal memberRecord As clsMemberRecord _
                             , ByVal actMode As actionConstants)

        ' Same ID rule as AddSchoolRecord: the ID is zeroed for new and load, and kept for edit.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の初期化
            memberRecord.ID = 0
        End If

        '主キーのセット
        memberRecord.SetPrimaryKey()

        ' The duplicate test runs after SetPrimaryKey, so it compares the key just rebuilt from
        ' the record's current fields.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actEdit) Then
            '同一キーの存在チェック
            Dim retValue As Integer = memberList.IsExistKey(memberRecord)
            ' The message shows both schoolNo and memberNo as the identifying pair for a member.
            If retValue = 1 Then
                '存在した場合
                CallUserMsg("UC_ALREADY_KEY_EXIST", "加入者情報", ":学校記号番号 = " + memberRecord.schoolNo _
                                                                          + ":個人番号 = " + memberRecord.memberNo, "")
                Exception(9999)
            End If
        End If


        ' Load and new share AddNew; edit replaces through Modify; any other mode leaves the list
        ' untouched.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の実行
            memberList.AddNew(memberRecord)
        ElseIf actMode = actionConstants.actEdit Then
            memberList.Modify(memberRecord)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   資格取得テーブルの追加
    '
    '   [引数]  syutokuList     :資格取得一覧テーブル
    '           syutokuRecord   :追加する資格取得テーブルレコード
    '           actMode        :処理モード  
    '
    '   [戻値]  なし
    '
    '   [機能]  資格取得テーブルにレコードを追加する
    '-------------------------------------------------------------------------------
    Public Sub AddSyutokuRecord(ByRef syutokuList As clsSyutokuArrayList _
                             , ByVal syutokuRecord As clsSyutokuRecord _
                             , ByVal actMode As actionConstants)

        ' The ID is reset for new and load; the primary key is always rebuilt before any check or
        ' insert.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の初期化
            syutokuRecord.ID = 0
        End If

        '主キーのセット
        syutokuRecord.SetPrimaryKey()

        ' The clash message below lists six fields with a line break after the action code. It
        ' echoes the record for the user; the real comparison lives in IsExistKey.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actEdit) Then
            '同一キーの存在チェック
            Dim retValue As Integer = syutokuList.IsExistKey(syutokuRecord)
            If retValue = 1 Then
                '存在した場合
                CallUserMsg("UC_ALREADY_KEY_EXIST", "資格取得報告", ":対象年月日 = " + syutokuRecord.selectYMD _
                                                               + ":異動内容 = " + syutokuRecord.IdoCode + vbCrLf _
                                                              + ":学校記号番号 = " + syutokuRecord.SchoolNo _
                                                              + ":加入者指名カナ = " + syutokuRecord.MemberNameKana _
                                                              + ":加入者生年月日 = " + syutokuRecord.BirthGymd _
                                                              + ":取得年月日 = " + syutokuRecord.GetGymd, "")
                Exception(9999)
            End If
        End If


        ' Records reach the list only through AddNew or Modify. A clash on new or edit calls
        ' Exception(9999) before either is reached.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の実行
            syutokuList.AddNew(syutokuRecord)
        ElseIf actMode = actionConstants.actEdit Then
            syutokuList.Modify(syutokuRecord)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   標準報酬月額改定届テーブルの追加
    '
    '   [引数]  housyuList     :標準報酬月額改定届一覧テーブル
    '           housyuRecord   :追加する標準報酬月額改定届テーブルレコード
    '           actMode        :処理モード  
    '
    '   [戻値]  なし
    '
    '   [機能]  標準報酬月額改定届テーブルにレコードを追加する
    '-------------------------------------------------------------------------------
    Public Sub AddHousyuRecord(ByRef housyuList As clsHousyuArrayList _
                             , ByVal housyuRecord As clsHousyuRecord _
                             , ByVal actMode As actionConstants)

        ' Same three-step pattern: ID reset, key build, then a duplicate check for new and edit
        ' only.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の初期化
            housyuRecord.ID = 0
        End If

        '主キーのセット
        housyuRecord.SetPrimaryKey()

        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actEdit) Then
            '同一キーの存在チェック
            Dim retValue As Integer = housyuList.IsExistKey(housyuRecord)
            ' The message shows target month, action code, school number and member number.
            If retValue = 1 Then
                '存在した場合
                CallUserMsg("UC_ALREADY_KEY_EXIST", "標準報酬月額改定届", ":対象年月 = " + housyuRecord.selectYM _
                                                               + ":異動内容 = " + housyuRecord.IdoCode + vbCrLf _
                                                              + ":学校記号番号 = " + housyuRecord.SchoolNo _
                                                              + ":個人番号 = " + housyuRecord.MemberNo, "")
                Exception(9999)
            End If
        End If


        ' Load and new share AddNew, so records read from HousyuTable.dat take the same insert
        ' path as fresh entries.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の実行
            housyuList.AddNew(housyuRecord)
        ElseIf actMode = actionConstants.actEdit Then
            housyuList.Modify(housyuRecord)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   定時決定報告書テーブルの追加
    '
    '   [引数]  kisoList     :定時決定報告書一覧テーブル
    '           kisoRecord   :追加する定時決定報告書テーブルレコード
    '           actMode        :処理モード  
    '
    '   [戻値]  なし
    '
    '   [機能]  定時決定報告書テーブルにレコードを追加する
    '-------------------------------------------------------------------------------
    Public Sub AddKisoRecord(ByRef kisoList As clsKisoArrayList _
                             , ByVal kisoRecord As clsKisoRecord _
                             , ByVal actMode As actionConstants)

        ' Same pattern for this table; an edit keeps its incoming ID.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の初期化
            kisoRecord.ID = 0
        End If

        '主キーのセット
        kisoRecord.SetPrimaryKey()

        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actEdit) Then
            '同一キーの存在チェック
            Dim retValue As Integer = kisoList.IsExistKey(kisoRecord)
            ' The message shows target year, action code, school number and member number.
            If retValue = 1 Then
                '存在した場合
                CallUserMsg("UC_ALREADY_KEY_EXIST", "標準報酬基礎届", ":対象年度 = " + kisoRecord.selectYear _
                                                              + ":異動内容 = " + kisoRecord.idoCode + vbCrLf _
                                                              + ":学校記号番号 = " + kisoRecord.schoolNo _
                                                              + ":個人番号 = " + kisoRecord.memberNo, "")
                Exception(9999)
            End If
        End If


        ' Modify handles edits and AddNew handles new and loaded records; other modes fall through
        ' with no list change.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の実行
            kisoList.AddNew(kisoRecord)
        ElseIf actMode = actionConstants.actEdit Then
            kisoList.Modify(kisoRecord)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   賞与等支払報告書テーブルの追加
    '
    '   [引数]  syoyoList     :賞与等支払報告書一覧テーブル
    '           syoyoRecord   :追加する賞与等支払報告書テーブルレコード
    '           actMode        :処理モード  
    '
    '   [戻値]  なし
    '
    '   [機能]  賞与等支払報告書テーブルにレコードを追加する
    '-------------------------------------------------------------------------------
    Public Sub AddSyoyoRecord(ByRef syoyoList As clsSyoyoArrayList _
                             , ByVal syoyoRecord As clsSyoyoRecord _
                             , ByVal actMode As actionConstants)

        ' Same pattern as the other five Add methods, applied to the g_syoyoList record type.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の初期化
            syoyoRecord.ID = 0
        End If

        '主キーのセット
        syoyoRecord.SetPrimaryKey()

        ' The duplicate check follows the key build. Calling IsExistKey before SetPrimaryKey would
        ' compare a stale or empty key.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actEdit) Then
            '同一キーの存在チェック
            Dim retValue As Integer = syoyoList.IsExistKey(syoyoRecord)
            If retValue = 1 Then
                '存在した場合
                CallUserMsg("UC_ALREADY_KEY_EXIST", "賞与等支給報告", ":対象年度 = " + syoyoRecord.selectYear _
                                                               + ":異動内容 = " + syoyoRecord.idoCode + vbCrLf _
                                                              + ":学校記号番号 = " + syoyoRecord.schoolNo _
                                                              + ":個人番号 = " + syoyoRecord.memberNo, "")
                Exception(9999)
            End If
        End If

        ' The insert or update happens only once every check before it has passed.
        If (actMode = actionConstants.actNew) Or (actMode = actionConstants.actLoad) Then
            '新規追加とロード時の実行
            syoyoList.AddNew(syoyoRecord)
        ElseIf actMode = actionConstants.actEdit Then
            syoyoList.Modify(syoyoRecord)
        End If

    End Sub


    '-------------------------------------------------------------------------------
    '   テーブルデータの書き込み
    '
    '   [引数]  fileName
    '
    '   [戻値]  なし
    '
    '   [機能]  テーブルをＣＳＶ形式にしてファイルに書き込む
    '-------------------------------------------------------------------------------
    Public Sub WriteTableData(ByVal fileName As String)

        'データのコピー
        Dim targetArray As New Collection

        ' Each case snapshots the matching global list without deleted records. Any other fileName
        ' leaves targetArray as the empty collection, which is still passed to WriteCsvFile.
        Select Case fileName
            Case "data\SchoolTable.dat"
                targetArray = CopyArrayList(g_schoolList)

            Case "data\MemberTable.dat"
                targetArray = CopyArrayList(g_memberList)

            Case "data\SyutokuTable.dat"
                targetArray = CopyArrayList(g_syutokuList)

            Case "data\HousyuTable.dat"
                targetArray = CopyArrayList(g_housyuList)

            Case "data\KisoTable.dat"
                targetArray = CopyArrayList(g_kisoList)

            Case "data\SyoyoTable.dat"
                targetArray = CopyArrayList(g_syoyoList)

        End Select

        'データディレクトリが存在しない場合作成する
        If IsDirectory(ToFilePath(My.Application.Info.DirectoryPath, ""), "data") = False Then
            ' Only the "data" folder under the application directory is created, so each handled
            ' fileName depends on that folder existing.
            MkDir(ToFilePath(My.Application.Info.DirectoryPath, "data"))
        End If

        'ファイルに書き込み
        WriteCsvFile(ToFilePath(My.Application.Info.DirectoryPath, fileName), targetArray)

        'メモリの解放
        targetArray = Nothing

    End Sub

    '-------------------------------------------------------------------------------
    '   テーブル配列（リスト）内容のコピー
    '
    '   [引数]  arrayList  :コピーするテーブル
    '
    '   [戻値]  コピー後のコレクション
    '
    '   [機能]  テーブル配列の内容をコピーする
    '-------------------------------------------------------------------------------
    Public Function CopyArrayList(ByVal arrayListObj) As Collection
        'データのコピー
        Dim chkRecord As Object
        ' arrayListObj is untyped, so count, Item, IsDelete and GetRecord are resolved at run
        ' time. Any list passed in must expose those members, with Item indexed from 1.
        Dim aryList As New Collection
        Dim ctr As Integer

        ' An empty list gives Count 0, the loop body never runs, and an empty collection is
        ' returned.
        For ctr = 1 To arrayListObj.count
            chkRecord = arrayListObj.Item(ctr)
            ' Soft-deleted records are left out of the copy, so saving and then reloading removes
            ' them for good. A three-record list whose second record has IsDelete True yields a
            ' two-item collection.
            If Not chkRecord.IsDelete Then
                ' GetRecord supplies the row data that WriteCsvFile writes, mirroring what
                ' SetRecord reads in LoadTableData.
                Dim data As Object = chkRecord.GetRecord
                aryList.Add(data)
            End If
        Next

        CopyArrayList = aryList

        'メモリの解放
        chkRecord = Nothing
        ' The function result already refers to the collection, so clearing this local does not
        ' affect what the caller receives.
        aryList = Nothing
    End Function

End Module
