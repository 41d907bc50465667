' Supplies the field definition tables that the rest of the program reads by key. GetPropertie
' picks one fixed set of comma-separated definition strings by matching the key against each
' branch in turn, and returns a copy of that array. LoadPropertieInfo calls it and splits each
' string into its own String array, keeping them in array order in a Collection. Keys whose
' entries are named txt, cbo or chk describe screen controls. Keys ending in _RECORD describe
' fields of media data records. No state is kept between calls, so either function can be called
' at any time and in any order.
Option Explicit On

Module modProperties

    ''' <summary>
    ''' Passed to CallExceptionMsg so that the error raised for an unknown key names this module.
    ''' </summary>
    Private Const CLASS_NAME As String = "modProperties"

    '*********************************************************************************************
    '* [機能]        指定した画面のプロパティファイル情報を返す
    '*********************************************************************************************
    Public Function GetPropertie(ByVal propertieName As String) As String()

        ' Stays Nothing unless a branch below matches. Each branch sizes it with ReDim to the
        ' highest index it fills, so ReDim strRtn(13) gives fourteen entries, indices 0 to 13.
        ' Assigning past that bound throws IndexOutOfRangeException, so adding an entry to a set
        ' means raising its ReDim too.
        Dim strRtn() As String = Nothing

        ' Each entry is one string of fifteen comma-separated values: a control or field name, a
        ' label, four values, a guidance text, then eight more values. Empty positions such as
        ' ",," must stay in place, because LoadPropertieInfo splits on every comma and a dropped
        ' value would shift all later positions. Labels and texts use only the full-width 、 as a
        ' separator, never an ASCII comma, which would split one label into two positions.
        If propertieName = "PROPERTIE_SCHOOL" Then

            '学校情報の場合

            ReDim strRtn(13)
            ' Splitting this entry yields "chkSchoolSign" at index 0, the label at index 1, and
            ' empty strings at indices 3 and 5. In this set the fifth value runs 0, 1, 2 … 13,
            ' matching each entry's array index.
            strRtn(0) = "chkSchoolSign,代表校(サイン),0,,0,,代表校であればチェックする。,0,1,1,1,0,0,0,0"
            strRtn(1) = "txtKenCode,学校記号番号(県コード),0,0,1,2,学校記号番号の県コードを入力。,1,2,2,1,0,0,0,0"
            strRtn(2) = "txtSchoolType,学校記号番号(学種),0,0,2,2,学校記号番号の学種を入力。,1,1,1,0,0,1,0,0"
            strRtn(3) = "txtSchoolNo,学校記号番号(学校番号),0,0,3,2,学校記号番号の学校番号を入力。,1,4,4,1,0,0,0,0"
            strRtn(4) = "txtSchoolNameKanji,学校名称漢字,0,0,4,4,学校名称を漢字で入力。,1,1,20,0,0,0,1,0"
            strRtn(5) = "txtSchoolNameKana,学校名称カナ,0,0,5,6,学校名称を半角カナで入力。,1,1,35,0,1,0,0,0"
            strRtn(6) = "txtSchoolDaihyouKanji,代表者氏名漢字,0,0,6,4,学校代表者氏名を漢字で入力。,1,1,16,0,0,0,1,0"
            strRtn(7) = "txtSchoolDaihyouKana,代表者氏名カナ,0,0,7,6,学校代表者氏名を半角カナで入力。,1,1,16,0,1,0,0,0"
            strRtn(8) = "txtSchoolTel,電話番号,0,0,8,2,電話番号を入力。,1,1,12,1,0,0,0,1"
            strRtn(9) = "txtSchoolPost1,郵便番号(前3桁),0,0,9,2,郵便番号前3桁を入力。,0,3,3,1,0,0,0,0"
            strRtn(10) = "txtSchoolPost2,郵便番号(後4桁),0,0,10,2,郵便番号後4桁を入力。,0,4,4,1,0,0,0,0"
            strRtn(11) = "txtSchoolAddress1,学校所在地(都道府県),0,0,11,4,学校所在地の都道府県を漢字で入力。,0,1,4,0,0,0,1,0"
            strRtn(12) = "txtSchoolAddress2,学校所在地(市郡区町村),0,0,12,4,学校所在地の市郡区町村を漢字で入力。,0,1,12,0,0,0,1,0"
            strRtn(13) = "txtSchoolAddress3,学校所在地(地番),0,0,13,4,学校所在地の地番を漢字で入力。,0,1,40,0,0,0,1,0"

        ElseIf propertieName = "PROPERTIE_MEMBERLIST" Then

            '加入者選択画面の場合

            ReDim strRtn(0)
            ' This is a one-entry set: ReDim strRtn(0) gives a single element, so
            ' LoadPropertieInfo returns a collection with one item.
            strRtn(0) = "cboSchoolNo,学校記号番号,0,0,0,,登録済みの学校記号番号。,1,7,7,1,0,1,0,0"

        ElseIf propertieName = "PROPERTIE_MEMBER" Then

            '加入者の場合

            ReDim strRtn(25)
            ' Here the first entry has 1 as its third value and empty fifth and sixth values.
            ' Every later entry has 0 as its third value, and the fifth value counts 0 through 24
            ' from strRtn(1) to strRtn(25).
            strRtn(0) = "txtSchoolNo,学校記号番号,1,0,,,加入者が所属する学校記号番号。,1,7,7,1,0,1,0,0"
            strRtn(1) = "txtMemberNo,個人番号,0,0,0,2,個人番号(加入者番号下5桁)を入力。,1,5,5,1,0,0,0,0"
            strRtn(2) = "txtNameKanji,加入者氏名漢字,0,0,1,4,漢字氏名を入力。,1,1,16,0,0,0,1,0"
            strRtn(3) = "txtNameKana,加入者氏名カナ,0,0,2,6,カナ氏名を入力。,1,1,16,0,1,0,0,0"
            strRtn(4) = "cboBirthG,加入者生年月日(元号),0,0,3,,生年月日の元号を選択。,1,1,1,1,0,0,0,0"
            strRtn(5) = "txtBirthY,加入者生年月日(年),0,1,4,2,生年月日の年を入力。,1,1,2,1,0,0,0,0"
            strRtn(6) = "txtBirthM,加入者生年月日(月),0,1,5,2,生年月日の月を入力。,1,1,2,1,0,0,0,0"
            strRtn(7) = "txtBirthD,加入者生年月日(日),0,1,6,2,生年月日の日を入力。,1,1,2,1,0,0,0,0"
            strRtn(8) = "cboSex,性別,0,0,7,,性別を選択。,1,1,1,1,0,0,0,0"
            strRtn(9) = "cboGetG,取得年月日(元号),0,0,8,,資格取得年月日の元号を選択。,1,1,1,1,0,0,0,0"
            strRtn(10) = "txtGetY,取得年月日(年),0,1,9,2,資格取得年月日の年を入力。,1,1,2,1,0,0,0,0"
            strRtn(11) = "txtGetM,取得年月日(月),0,1,10,2,資格取得年月日の月を入力。,1,1,2,1,0,0,0,0"
            strRtn(12) = "txtGetD,取得年月日(日),0,1,11,2,資格取得年月日の日を入力。,1,1,2,1,0,0,0,0"
            strRtn(13) = "cboRetireG,退職年月日(元号),0,0,12,,退職年月日の元号を選択。,0,1,1,1,0,0,0,0"
            strRtn(14) = "txtRetireY,退職年月日(年),0,1,13,2,退職年月日の年を入力。,0,1,2,1,0,0,0,0"
            strRtn(15) = "txtRetireM,退職年月日(月),0,1,14,2,退職年月日の月を入力。,0,1,2,1,0,0,0,0"
            strRtn(16) = "txtRetireD,退職年月日(日),0,1,15,2,退職年月日の日を入力。,0,1,2,1,0,0,0,0"
            strRtn(17) = "txtKisonenNo,基礎年金番号,0,0,16,2,基礎年金番号を入力。,0,10,10,1,0,0,0,0"
            strRtn(18) = "txtPostNo1,郵便番号(前3桁),0,0,17,2,郵便番号の前3桁を入力。,0,3,3,1,0,0,0,0"
            strRtn(19) = "txtPostNo2,郵便番号(後4桁),0,0,18,2,郵便番号の後4桁を入力。,0,4,4,1,0,0,0,0"
            strRtn(20) = "txtAddressKanji1,住所漢字(都道府県),0,0,19,4,住所の都道府県を漢字で入力。,0,1,4,0,0,0,1,0"
            ' The kana address entries end in 1,1,1,0,0, while the kanji ones end in 0,0,0,1,0.
            ' The same two patterns recur in PROPERTIE_SYUTOKU and PROPERTIE_SYUTOKU_RECORD.
            strRtn(21) = "txtAddressKana1,住所カナ(都道府県),0,0,20,6,住所の都道府県を半角カナで入力。,0,1,8,1,1,1,0,0"
            strRtn(22) = "txtAddressKanji2,住所漢字(市郡区町村),0,0,21,4,住所の市郡区町村を漢字で入力。,0,1,12,0,0,0,1,0"
            strRtn(23) = "txtAddressKana2,住所カナ(市郡区町村),0,0,22,6,住所の市郡区町村を半角カナで入力。,0,1,24,1,1,1,0,0"
            strRtn(24) = "txtAddressKanji3,住所漢字(地番),0,0,23,4,住所の地番を漢字で入力。,0,1,40,0,0,0,1,0"
            strRtn(25) = "txtAddressKana3,住所カナ(地番),0,0,24,6,住所の地番を半角カナで入力。,0,1,70,1,1,1,0,0"

        ElseIf propertieName = "PROPERTIE_TODOKEDELIST" Then

            '異動届出書対象者一覧画面の場合

            ReDim strRtn(5)
            strRtn(0) = "cboSchoolNo,学校記号番号,0,0,0,,学校記号番号を選択。,1,7,7,1,0,1,0,0"
            strRtn(1) = "cboIdoType,異動内容,0,0,1,,異動内容を選択。,1,5,5,1,0,0,0,0"
            strRtn(2) = "cboTaisyouYearG,対象年度(年月、年月日)-元号,0,0,2,,届出対象年度(年月、年月日)元号を選択。,1,1,1,1,0,0,0,0"
            strRtn(3) = "txtTaisyouYearY,対象年度(年月、年月日)-年,0,1,3,2,届出対象年度(年月、年月日)年を入力。,1,1,2,1,0,0,0,0"
            strRtn(4) = "txtTaisyouYearM,対象年度(年月、年月日)-月,0,1,4,2,届出対象年度(年月、年月日)月を入力。,1,1,2,1,0,0,0,0"
            strRtn(5) = "txtTaisyouYearD,対象年度(年月、年月日)-日,0,1,5,2,届出対象年度(年月、年月日)日を入力。,1,1,2,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_SYUTOKU" Then

            '資格取得届出書の場合

            ReDim strRtn(29)
            ' In this set the entries with 1 as their third value (indices 0, 2, 3, 13 to 16 and
            ' 21) carry empty fifth and sixth values. Every other entry carries a fifth value
            ' between 1 and 22.
            strRtn(0) = "txtTaisyouYearGymd,対象年月日,1,0,,,届出対象年月日。,1,7,7,1,0,0,0,0"
            strRtn(1) = "cboIdoCode,異動内容,0,0,1,,届出の種類を選択。,1,5,5,1,0,0,0,0"
            strRtn(2) = "txtSchoolNo,学校記号番号,1,0,,,届出対象者の所属学校記号番号。,1,7,7,1,0,1,0,0"
            strRtn(3) = "txtSchoolNameKanji,学校名称漢字,1,0,,,届出対象者の所属学校名称漢字。,0,1,20,0,0,0,1,0"
            ' Array order differs from fifth-value order here. This entry carries 3 and the next
            ' one 2, entry 17 carries 14, and the kana and kanji address entries interleave 17 to
            ' 22. Walking the array by position therefore does not follow the fifth-value
            ' sequence.
            strRtn(4) = "txtMemberNameKana,加入者氏名カナ,0,0,3,6,届出対象者の氏名カナを入力。,1,1,16,0,1,0,0,0"
            strRtn(5) = "txtMemberNameKanji,加入者氏名漢字,0,0,2,4,届出対象者の氏名漢字を入力。,1,1,16,0,0,0,1,0"
            strRtn(6) = "cboBirthG,加入者生年月日（元号）,0,0,4,,届出対象者の生年月日（元号）を選択。,1,1,1,1,0,0,0,0"
            strRtn(7) = "txtBirthY,加入者生年月日（年）,0,1,5,2,届出対象者の生年月日（年）を入力。,1,1,2,1,0,0,0,0"
            strRtn(8) = "txtBirthM,加入者生年月日（月）,0,1,6,2,届出対象者の生年月日（月）を入力。,1,1,2,1,0,0,0,0"
            strRtn(9) = "txtBirthD,加入者生年月日（日）,0,1,7,2,届出対象者の生年月日（日）を入力。,1,1,2,1,0,0,0,0"
            strRtn(10) = "cboSex,性別,0,0,8,,届出対象者の性別を選択。,1,1,1,1,0,0,0,0"
            strRtn(11) = "txtKisonenNo,基礎年金番号,0,1,9,2,届出対象者の基礎年金番号を入力。,1,10,10,1,0,0,0,0"
            strRtn(12) = "txtMyno,マイナンバー,0,1,10,2,届出対象者のマイナンバーを入力。,1,12,12,1,0,0,0,0"
            strRtn(13) = "cboGetG,取得年月日（元号）,1,0,,,届出対象者の資格取得年月日の元号。,1,1,1,1,0,0,0,0"
            strRtn(14) = "txtGetY,取得年月日（年）,1,1,,,届出対象者の資格取得年月日の年。,1,1,2,1,0,0,0,0"
            strRtn(15) = "txtGetM,取得年月日（月）,1,1,,,届出対象者の資格取得年月日の月。,1,1,2,1,0,0,0,0"
            strRtn(16) = "txtGetD,取得年月日（日）,1,1,,,届出対象者の資格取得年月日の日。,1,1,2,1,0,0,0,0"
            strRtn(17) = "txtJzKanyuNo,最終前任校加入者番号,0,0,14,8,届出対象者の最終前任校加入者番号を入力。,0,12,12,1,0,1,0,0"
            ' The three amount entries and their total all have 0 in the eighth place in this set.
            ' In PROPERTIE_HOUSYU only the totals do.
            strRtn(18) = "txtKihon,報酬月額（基本給等）,0,1,11,2,届出対象者の資格取得時点の基本給等の合計を入力。,0,1,7,1,0,0,0,0"
            strRtn(19) = "txtGenbutu,報酬月額（現物給与）,0,1,12,2,届出対象者の資格取得時点の現物給与の合計を入力。,0,1,7,1,0,0,0,0"
            strRtn(20) = "txtHikotei,報酬月額（非固定的給与）,0,1,13,2,届出対象者の資格取得時点の非固定的給与の合計を入力。,0,1,7,1,0,0,0,0"
            strRtn(21) = "txtTotal,報酬月額（合計）,1,1,,,届出対象者の資格取得時点の報酬月額の合計。,0,1,7,1,0,0,0,0"
            strRtn(22) = "txtPostNo1,郵便番号（前３桁）,0,1,15,2,届出対象者の郵便番号の前３桁を入力。,1,3,3,1,0,0,0,0"
            strRtn(23) = "txtPostNo2,郵便番号（後４桁）,0,1,16,2,届出対象者の郵便番号の後４桁を入力。,1,4,4,1,0,0,0,0"
            strRtn(24) = "txtAddressKana1,住所カナ（都道府県）,0,0,18,6,届出対象者の住所（都道府県）を半角カナで入力。,1,1,8,1,1,1,0,0"
            strRtn(25) = "txtAddressKana2,住所カナ（市郡区町村）,0,0,20,6,届出対象者の住所（市郡区町村）を半角カナで入力。,1,1,24,1,1,1,0,0"
            strRtn(26) = "txtAddressKana3,住所カナ（地番）,0,0,22,6,届出対象者の住所（地番）を半角カナで入力。,1,1,70,1,1,1,0,0"
            strRtn(27) = "txtAddressKanji1,住所漢字（都道府県）,0,0,17,4,届出対象者の住所（都道府県）を漢字で入力。,1,1,4,0,0,0,1,0"
            strRtn(28) = "txtAddressKanji2,住所漢字（市郡区町村）,0,0,19,4,届出対象者の住所（市郡区町村）を漢字で入力。,1,1,12,0,0,0,1,0"
            strRtn(29) = "txtAddressKanji3,住所漢字（地番）,0,0,21,4,届出対象者の住所（地番）を漢字で入力。,1,1,40,0,0,0,1,0"

        ElseIf propertieName = "PROPERTIE_HOUSYU" Then

            '標準報酬月額決定通知書の場合

            ReDim strRtn(30)
            ' Display entries in this set carry 1 as their third value with empty fifth and sixth
            ' values. The editable amount entries number their fifth value 1 to 9, three per
            ' month: kihon, genbutu, hikotei.
            strRtn(0) = "txtTaisyouYearGym,対象年月,1,0,,,届出対象年月。,1,5,5,1,0,0,0,0"
            ' The seventh position is empty here, so index 6 of the split array is an empty
            ' string. SYOYO entries 0 and 1 and every _RECORD entry are the same.
            strRtn(1) = "txtIdoCode,異動内容,1,0,,,,1,5,5,1,0,0,0,0"
            strRtn(2) = "txtSchoolNo,学校記号番号,1,0,,,届出対象者の所属学校記号番号。,1,7,7,1,0,1,0,0"
            strRtn(3) = "txtMemberNo,個人番号,1,1,,,届出対象者の個人番号。,1,5,5,1,0,0,0,0"
            strRtn(4) = "txtMemberNameKana,加入者氏名カナ,1,0,,,届出対象者の氏名カナ。,1,1,16,0,1,0,0,0"
            strRtn(5) = "cboBirthG,加入者生年月日（元号）,1,0,,,届出対象者の生年月日（元号）。,1,1,1,1,0,0,0,0"
            strRtn(6) = "txtBirthY,加入者生年月日（年）,1,1,,,届出対象者の生年月日（年）。,1,1,2,1,0,0,0,0"
            strRtn(7) = "txtBirthM,加入者生年月日（月）,1,1,,,届出対象者の生年月日（月）。,1,1,2,1,0,0,0,0"
            strRtn(8) = "txtBirthD,加入者生年月日（日）,1,1,,,届出対象者の生年月日（日）。,1,1,2,1,0,0,0,0"
            strRtn(9) = "cboBase1G,１月目報酬月額（算定基礎年月）元号,1,0,,,届出対象者の1月目算定基礎年月（元号）。,1,1,1,1,0,0,0,0"
            strRtn(10) = "txtBase1Y,１月目報酬月額（算定基礎年月）年,1,1,,,届出対象者の1月目算定基礎年月（年）。,1,1,2,1,0,0,0,0"
            strRtn(11) = "txtBase1M,１月目報酬月額（算定基礎年月）月,1,1,,,届出対象者の1月目算定基礎年月（月）。,1,1,2,1,0,0,0,0"
            strRtn(12) = "txtKihon1,１月目報酬月額（基本給等）,0,1,1,2,届出対象者の1月目の基本給等の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(13) = "txtGenbutu1,１月目報酬月額（現物給与）,0,1,2,2,届出対象者の1月目の現物給与の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(14) = "txtHikotei1,１月目報酬月額（非固定的給与）,0,1,3,2,届出対象者の1月目の非固定的給与の合計を入力。,1,1,7,1,0,0,0,0"
            ' Each monthly total has 0 in the eighth place, unlike the three amounts just before
            ' it, which have 1. The totals also carry 1 as their third value.
            strRtn(15) = "txtTotal1,１月目報酬月額（合計）,1,1,,,届出対象者の1月目の報酬月額の合計。,0,1,7,1,0,0,0,0"
            strRtn(16) = "cboBase2G,２月目報酬月額（算定基礎年月）元号,1,0,,,届出対象者の2月目算定基礎年月（元号）。,1,1,1,1,0,0,0,0"
            strRtn(17) = "txtBase2Y,２月目報酬月額（算定基礎年月）年,1,1,,,届出対象者の2月目算定基礎年月（年）。,1,1,2,1,0,0,0,0"
            strRtn(18) = "txtBase2M,２月目報酬月額（算定基礎年月）月,1,1,,,届出対象者の2月目算定基礎年月（月）。,1,1,2,1,0,0,0,0"
            strRtn(19) = "txtKihon2,２月目報酬月額（基本給等）,0,1,4,2,届出対象者の2月目の基本給等の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(20) = "txtGenbutu2,２月目報酬月額（現物給与）,0,1,5,2,届出対象者の2月目の現物給与の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(21) = "txtHikotei2,２月目報酬月額（非固定的給与）,0,1,6,2,届出対象者の2月目の非固定的給与の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(22) = "txtTotal2,２月目報酬月額（合計）,1,1,,,届出対象者の2月目の報酬月額の合計。,0,1,7,1,0,0,0,0"
            strRtn(23) = "cboBase3G,３月目報酬月額（算定基礎年月）元号,1,0,,,届出対象者の3月目算定基礎年月（元号）。,1,1,1,1,0,0,0,0"
            strRtn(24) = "txtBase3Y,３月目報酬月額（算定基礎年月）年,1,1,,,届出対象者の3月目算定基礎年月（年）。,1,1,2,1,0,0,0,0"
            strRtn(25) = "txtBase3M,３月目報酬月額（算定基礎年月）月,1,1,,,届出対象者の3月目算定基礎年月（月）。,1,1,2,1,0,0,0,0"
            strRtn(26) = "txtKihon3,３月目報酬月額（基本給等）,0,1,7,2,届出対象者の3月目の基本給等の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(27) = "txtGenbutu3,３月目報酬月額（現物給与）,0,1,8,2,届出対象者の3月目の現物給与の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(28) = "txtHikotei3,３月目報酬月額（非固定的給与）,0,1,9,2,届出対象者の3月目の非固定的給与の合計を入力。,1,1,7,1,0,0,0,0"
            strRtn(29) = "txtTotal3,３月目報酬月額（合計）,1,1,,,届出対象者の3月目の報酬月額の合計。,0,1,7,1,0,0,0,0"
            ' The last index, 30, matches ReDim strRtn(30) above, giving thirty-one entries. That
            ' is the largest set in this function.
            strRtn(30) = "txtAverageGaku,平均額,1,1,,,届出対象者の１月目～３月目報酬月額の平均額。,1,1,7,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_KISO" Then

            '標準報酬月額算定基礎届の場合

            ReDim strRtn(25)
            ' The editable entries of this set carry fifth values from 0 to 12 in array order:
            ' nine monthly amounts at 0 to 8, the three leave-start parts at 9 to 11, and the
            ' yearly average at 12.
            strRtn(0) = "txtTaisyouYearGy,対象年度,1,0,,,届出対象年度。,1,3,3,1,0,0,0,0"
            strRtn(1) = "txtIdoType,異動内容,1,0,,,届出異動内容。,1,5,5,1,0,0,0,0"
            strRtn(2) = "txtSchoolNo,学校記号番号,1,0,,,届出対象者の所属学校記号番号。,1,7,7,1,0,1,0,0"
            strRtn(3) = "txtMemberNo,個人番号,1,0,,,届出対象者の個人番号。,1,5,5,1,0,0,0,0"
            strRtn(4) = "txtNameKana,加入者氏名,1,0,,,届出対象者氏名。,1,1,16,0,1,0,0,0"
            strRtn(5) = "cboBirthG,加入者生年月日-元号,1,0,,,届出対象者生年月日の元号。,1,1,1,1,0,0,0,0"
            strRtn(6) = "txtBirthY,加入者生年月日-年,1,1,,,届出対象者生年月日の年。,1,1,2,1,0,0,0,0"
            strRtn(7) = "txtBirthM,加入者生年月日-月,1,1,,,届出対象者生年月日の月。,1,1,2,1,0,0,0,0"
            strRtn(8) = "txtBirthD,加入者生年月日-日,1,1,,,届出対象者生年月日の日。,1,1,2,1,0,0,0,0"
            strRtn(9) = "txtKihon4,基本給等(4月報酬月額),0,1,0,2,4月に支給した基本給等の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(10) = "txtGenbutu4,現物給与(4月報酬月額),0,1,1,2,4月に支給した現物給与の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(11) = "txtHikotei4,非固定的給与(4月報酬月額),0,1,2,2,4月に支給した非固定的給与の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(12) = "txtTotal4,合計(4月報酬月額),1,1,,,4月報酬月額の合計。,0,1,7,1,0,0,0,0"
            strRtn(13) = "txtKihon5,基本給等(5月報酬月額),0,1,3,2,5月に支給した基本給等の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(14) = "txtGenbutu5,現物給与(5月報酬月額),0,1,4,2,5月に支給した現物給与の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(15) = "txtHikotei5,非固定的給与(5月報酬月額),0,1,5,2,5月に支給した非固定的給与の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(16) = "txtTotal5,合計(5月報酬月額),1,1,,,5月報酬月額の合計。,0,1,7,1,0,0,0,0"
            strRtn(17) = "txtKihon6,基本給等(6月報酬月額),0,1,6,2,6月に支給した基本給等の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(18) = "txtGenbutu6,現物給与(6月報酬月額),0,1,7,2,6月に支給した現物給与の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(19) = "txtHikotei6,非固定的給与(6月報酬月額),0,1,8,2,6月に支給した非固定的給与の合計額を入力。,0,1,7,1,0,0,0,0"
            strRtn(20) = "txtTotal6,合計(6月報酬月額),1,1,,,6月報酬月額の合計。,0,1,7,1,0,0,0,0"
            strRtn(21) = "txtAverageGaku,平均額,1,1,,,入力月数の報酬平均表示。,1,1,7,1,0,0,0,0"
            strRtn(22) = "cboNonWorkStartG,休業開始年月(元号),0,0,9,,休業中の加入者のみ、休業開始年月の元号を選択。,0,1,1,1,0,0,0,0"
            strRtn(23) = "txtNonWorkStartY,休業開始年月(年),0,1,10,2,休業中の加入者のみ、休業開始年月の年を入力。,0,1,2,1,0,0,0,0"
            strRtn(24) = "txtNonWorkStartM,休業開始年月(月),0,1,11,2,休業中の加入者のみ、休業開始年月の月を入力。,0,1,2,1,0,0,0,0"
            ' This is the only editable entry of the set after the leave-start fields, and it ends
            ' the fifth-value sequence at 12.
            strRtn(25) = "txtAverageGakuNen,年平均額,0,1,12,2,前年7月から当年6月の報酬平均額を入力。,0,1,7,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_SYOYO" Then

            '賞与の場合

            ReDim strRtn(12)
            ' Like PROPERTIE_HOUSYU, the set starts with display-only entries that have 1 as their
            ' third value and empty fifth and sixth values. Only txtSikyuugaku and the three check
            ' boxes carry a fifth value, 0 to 3.
            strRtn(0) = "txtTaisyouYearGym,対象年月,1,0,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "txtIdoType,異動内容,1,0,,,,1,5,5,1,0,0,0,0"
            strRtn(2) = "txtSchoolNo,学校記号番号,1,0,,,届出対象者の所属学校記号番号。,1,7,7,1,0,1,0,0"
            strRtn(3) = "txtMemberNo,個人番号,1,0,,,届出対象者の個人番号。,1,5,5,1,0,0,0,0"
            strRtn(4) = "txtNameKana,加入者氏名,1,0,,,届出対象者氏名。,1,1,16,0,1,0,0,0"
            strRtn(5) = "cboBirthG,加入者生年月日-元号,1,0,,,届出対象者生年月日の元号。,1,1,1,1,0,0,0,0"
            strRtn(6) = "txtBirthY,加入者生年月日-年,1,1,,,届出対象者生年月日の年。,1,1,2,1,0,0,0,0"
            strRtn(7) = "txtBirthM,加入者生年月日-月,1,1,,,届出対象者生年月日の月。,1,1,2,1,0,0,0,0"
            strRtn(8) = "txtBirthD,加入者生年月日-日,1,1,,,届出対象者生年月日の日。,1,1,2,1,0,0,0,0"
            strRtn(9) = "txtSikyuugaku,支給額,0,1,0,2,諸控除前の支給総額を入力。,1,1,8,1,0,0,0,0"
            ' The chk entries leave the fourth value empty, while the txt and cbo entries of this
            ' set carry 0 or 1 there.
            strRtn(10) = "chkSyouyo,賞与(賞与等区分),0,,1,,支給した賞与等区分が賞与ならチェック。,0,1,1,1,0,0,0,0"
            strRtn(11) = "chkSonota1,その他１(賞与等区分),0,,2,,支給した賞与等区分がその他1ならチェック。,0,1,1,1,0,0,0,0"
            strRtn(12) = "chkSonota2,その他２(賞与等区分),0,,3,,支給した賞与等区分がその他2ならチェック。,0,1,1,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_DISKLIST" Then

            '媒体一覧画面の場合

            ReDim strRtn(2)
            strRtn(0) = "cboIdoCode,異動内容,0,0,0,,媒体作成対象異動内容を選択。,1,5,5,1,0,0,0,0"
            ' The ninth and tenth values are empty here, so indices 8 and 9 of the split array are
            ' empty strings, unlike the other two entries of this set.
            strRtn(1) = "cboTaisyouNendo,対象年度,0,0,1,,媒体作成対象年度を選択。,0,,,0,0,0,0,0"
            strRtn(2) = "cboCreateKubun,作成区分,0,0,2,,媒体作成対象範囲を選択。,1,1,1,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_DISK" Then

            '媒体作成画面の場合

            ReDim strRtn(4)
            ' The four date parts are display entries with 1 as their third value. cboSelectDisk
            ' is the only entry of this set with a fifth value, 0.
            strRtn(0) = "cboCreateG,作成年月日-元号,1,0,,,媒体作成日の元号を表示。,1,1,1,1,0,0,0,0"
            strRtn(1) = "txtCreateY,作成年月日-年,1,1,,,媒体作成日の年を表示。,1,2,2,1,0,0,0,0"
            strRtn(2) = "txtCreateM,作成年月日-月,1,1,,,媒体作成日の月を表示。,1,2,2,1,0,0,0,0"
            strRtn(3) = "txtCreateD,作成年月日-日,1,1,,,媒体作成日の日を表示。,1,2,2,1,0,0,0,0"
            strRtn(4) = "cboSelectDisk,媒体種類,0,0,0,,作成する電子媒体の種類を選択。,1,1,1,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_DISKCHECK" Then

            '媒体ベリファイ画面の場合

            ReDim strRtn(0)
            strRtn(0) = "cboDrive,ドライブ,0,0,0,,チェックする媒体の収められているドライブを選択。,1,1,1,1,0,0,0,0"

            '##### 20090418 Add Start 媒体データ対応 #####
        ElseIf propertieName = "PROPERTIE_DAIHYOU_RECORD" Then

            '代表校レコードの場合

            ReDim strRtn(2)
            ' From here on every set describes record fields. Each entry is named dat…, has 1 as
            ' its third value, and leaves the fourth to seventh positions empty, so only the name,
            ' label and last eight values vary.
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datSchoolNo,学校記号番号,1,,,,,1,7,7,1,0,1,0,0"
            strRtn(2) = "datVersion,バージョン情報,1,,,,,1,7,7,1,0,1,0,0"

        ElseIf propertieName = "PROPERTIE_TOP_SYUTOKU_RECORD" Then

            '資格取得 トップレコードの場合

            ReDim strRtn(6)
            ' The four top-record sets share their first three entries (IdoCode, SchoolNo,
            ' DiskType) and all end with datCreateYear. This set and the others differ only in the
            ' entries between.
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datSchoolNo,学校記号番号,1,,,,,1,7,7,1,0,1,0,0"
            strRtn(2) = "datDiskType,媒体種類,1,,,,,1,1,1,1,0,0,0,0"
            strRtn(3) = "datSchoolNameKana,学校名(カナ),1,,,,,1,1,35,0,1,0,0,0"
            strRtn(4) = "datDaihyouNameKana,学校代表者名(カナ),1,,,,,1,1,16,1,1,1,0,1"
            strRtn(5) = "datGetYmd,取得年月日,1,,,,,1,7,7,1,0,0,0,0"
            strRtn(6) = "datCreateYear,データ作成年月日,1,,,,,1,7,7,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_TOP_HOUSYU_RECORD" Then

            '報酬決定 トップレコードの場合

            ReDim strRtn(6)
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datSchoolNo,学校記号番号,1,,,,,1,7,7,1,0,1,0,0"
            strRtn(2) = "datDiskType,媒体種類,1,,,,,1,1,1,1,0,0,0,0"
            ' datSchoolNameKana here ends in 1,1,1,0,1, whereas the same field in the other
            ' top-record sets ends in 0,1,0,0,0. A consumer reading those positions treats it
            ' accordingly.
            strRtn(3) = "datSchoolNameKana,学校名(カナ),1,,,,,1,1,35,1,1,1,0,1"
            strRtn(4) = "datDaihyouNameKana,学校代表者名(カナ),1,,,,,1,1,16,1,1,1,0,1"
            strRtn(5) = "datKaiteiYm,改定年月,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(6) = "datCreateYear,データ作成年月日,1,,,,,1,7,7,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_TOP_KISO_RECORD" Then

            '基礎月額 トップレコードの場合

            ReDim strRtn(5)
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datSchoolNo,学校記号番号,1,,,,,1,7,7,1,0,1,0,0"
            strRtn(2) = "datDiskType,媒体種類,1,,,,,1,1,1,1,0,0,0,0"
            strRtn(3) = "datSchoolNameKana,学校名(カナ),1,,,,,1,1,35,0,1,0,0,0"
            strRtn(4) = "datDaihyouNameKana,学校代表者名(カナ),1,,,,,1,1,16,0,1,0,0,0"
            strRtn(5) = "datCreateYear,データ作成年月日,1,,,,,1,7,7,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_TOP_SYOYO_RECORD" Then

            '賞与データ トップレコードの場合

            ReDim strRtn(6)
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datSchoolNo,学校記号番号,1,,,,,1,7,7,1,0,1,0,0"
            strRtn(2) = "datDiskType,媒体種類,1,,,,,1,1,1,1,0,0,0,0"
            strRtn(3) = "datSchoolNameKana,学校名(カナ),1,,,,,1,1,35,0,1,0,0,0"
            strRtn(4) = "datDaihyouNameKana,学校代表者名(カナ),1,,,,,1,1,16,0,1,0,0,0"
            strRtn(5) = "datPayYm,支給年月,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(6) = "datCreateYear,データ作成年月日,1,,,,,1,7,7,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_SYUTOKU_RECORD" Then

            '資格取得レコードの場合

            ReDim strRtn(22)
            ' There are twenty-three entries, matching ReDim strRtn(22). datJzKanyuNo is the only
            ' one of them with 0 in the eighth place.
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datSchoolNo,学校記号番号,1,,,,,1,7,7,1,0,1,0,0"
            strRtn(2) = "datMemberNameKana,加入者氏名カナ,1,,,,,1,1,16,0,1,0,0,0"
            strRtn(3) = "datMemberNameKanji,加入者氏名漢字,1,,,,,1,1,16,0,0,0,1,0"
            strRtn(4) = "datBirthGymd,加入者生年月日,1,,,,,1,7,7,1,0,0,0,0"
            strRtn(5) = "datSex,性別,1,,,,,1,1,1,1,0,0,0,0"
            strRtn(6) = "datGetGymd,取得年月日,1,,,,,1,7,7,1,0,0,0,0"
            strRtn(7) = "datKihon,報酬月額基本給等,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(8) = "datGenbutu,報酬月額現物給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(9) = "datHikotei,報酬月額非固定的給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(10) = "datTotal,報酬月額合計,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(11) = "datJzKanyuNo,最終前任校加入者番号,1,,,,,0,12,12,1,0,1,0,0"
            strRtn(12) = "datKisonenNoUmu,基礎年金番号有無,1,,,,,1,1,1,1,0,0,0,0"
            strRtn(13) = "datKisonenNo,基礎年金番号,1,,,,,1,10,10,1,0,0,0,0"
            strRtn(14) = "datTelno,法人電話番号（下４桁）,1,,,,,1,4,4,1,0,0,0,0"
            strRtn(15) = "datMyno,マイナンバー,1,,,,,1,12,12,1,0,0,0,0"
            strRtn(16) = "datPost,郵便番号,1,,,,,1,7,7,1,0,0,0,0"
            strRtn(17) = "datAddressKana1,住所カナ（都道府県）,1,,,,,1,1,8,1,1,1,0,0"
            strRtn(18) = "datAddressKana2,住所カナ（市区町村）,1,,,,,1,1,24,1,1,1,0,0"
            strRtn(19) = "datAddressKana3,住所カナ（地番）,1,,,,,1,1,70,1,1,1,0,0"
            strRtn(20) = "datAddressKanji1,住所漢字（都道府県）,1,,,,,1,1,4,0,0,0,1,0"
            strRtn(21) = "datAddressKanji2,住所漢字（市区町村）,1,,,,,1,1,12,0,0,0,1,0"
            strRtn(22) = "datAddressKanji3,住所漢字（地番）,1,,,,,1,1,40,0,0,0,1,0"

        ElseIf propertieName = "PROPERTIE_HOUSYU_RECORD" Then

            '報酬決定改定レコードの場合

            ReDim strRtn(19)
            ' There are twenty entries: three leading fields, then three monthly groups of five
            ' (base month, three amounts, total) starting at indices 4, 9 and 14, and the average
            ' at 19.
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datKanyuNo,加入者番号,1,,,,,1,12,12,1,0,1,0,0"
            strRtn(2) = "datMemberNameKana,加入者氏名カナ,1,,,,,1,1,16,0,1,0,0,0"
            strRtn(3) = "datBirthGymd,生年月日,1,,,,,1,7,7,1,0,0,0,0"
            strRtn(4) = "datBaseGym1,１月目報酬月額算定基礎年月,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(5) = "datKihon1,１月目報酬月額基本給等,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(6) = "datGenbutu1,１月目報酬月額現物給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(7) = "datHikotei1,１月目報酬月額非固定的給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(8) = "datTotal1,１月目報酬月額合計,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(9) = "datBaseGym2,２月目報酬月額算定基礎年月,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(10) = "datKihon2,２月目報酬月額基本給等,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(11) = "datGenbutu2,２月目報酬月額現物給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(12) = "datHikotei2,２月目報酬月額非固定的給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(13) = "datTotal2,２月目報酬月額合計,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(14) = "datBaseGym3,３月目報酬月額算定基礎年月,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(15) = "datKihon3,３月目報酬月額基本給等,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(16) = "datGenbutu3,３月目報酬月額現物給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(17) = "datHikotei3,３月目報酬月額非固定的給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(18) = "datTotal3,３月目報酬月額合計,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(19) = "datAverageGaku,平均額,1,,,,,1,1,7,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_KISO_RECORD" Then

            '基礎月額レコードの場合

            ReDim strRtn(18)
            ' This set holds nineteen entries. The four amounts for each of months 4, 5 and 6 sit
            ' at indices 4 to 15, followed by the average, the leave-start month and the yearly
            ' average.
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datKanyuNo,加入者番号,1,,,,,1,12,12,1,0,1,0,0"
            strRtn(2) = "datMemberNameKana,加入者氏名(カナ),1,,,,,1,1,16,0,1,0,0,0"
            strRtn(3) = "datBirth,生年月日,1,,,,,1,7,7,1,0,0,0,0"
            strRtn(4) = "datKihon4,4月報酬月額-基本給等,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(5) = "datGenbutu4,4月報酬月額-現物給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(6) = "datHikotei4,4月報酬月額-非固定的給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(7) = "datTotal4,4月報酬月額-合計,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(8) = "datKihon5,5月報酬月額-基本給等,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(9) = "datGenbutu5,5月報酬月額-現物給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(10) = "datHikotei5,5月報酬月額-非固定的給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(11) = "datTotal5,5月報酬月額-合計,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(12) = "datKihon6,6月報酬月額-基本給等,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(13) = "datGenbutu6,6月報酬月額-現物給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(14) = "datHikotei6,6月報酬月額-非固定的給与,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(15) = "datTotal6,6月報酬月額-合計,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(16) = "datAverage,平均額,1,,,,,1,1,7,1,0,0,0,0"
            strRtn(17) = "datStartNoWork,休業開始年月,1,,,,,1,1,5,1,0,0,0,0"
            ' datAverageNen is the only entry in this set with 0 in the eighth place.
            strRtn(18) = "datAverageNen,年平均額,1,,,,,0,1,7,1,0,0,0,0"


        ElseIf propertieName = "PROPERTIE_SYOYO_RECORD" Then

            '賞与データレコードの場合

            ReDim strRtn(7)
            ' This set holds eight entries, with the three bonus-type flags at indices 5 to 7,
            ' each with 1,1 in the ninth and tenth places.
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datKanyuNo,加入者番号,1,,,,,1,12,12,1,0,1,0,0"
            strRtn(2) = "datMemberNameKana,加入者氏名(カナ),1,,,,,1,1,16,0,1,0,0,0"
            strRtn(3) = "datBirth,生年月日,1,,,,,1,7,7,1,0,0,0,0"
            strRtn(4) = "datShikiyuuGaku,支給額,1,,,,,1,1,8,1,0,0,0,0"
            strRtn(5) = "datKubunSyouyo,賞与等区分-賞与,1,,,,,1,1,1,1,0,0,0,0"
            strRtn(6) = "datKubunSonota1,賞与等区分-その他1,1,,,,,1,1,1,1,0,0,0,0"
            strRtn(7) = "datKubunSonota2,賞与等区分-その他2,1,,,,,1,1,1,1,0,0,0,0"

        ElseIf propertieName = "PROPERTIE_LAST_RECORD" Then

            '最終レコードの場合

            ReDim strRtn(1)
            ' This set holds the two entries that close the data: the change code and a member
            ' count allowing up to five characters in its tenth value.
            strRtn(0) = "datIdoCode,異動コード,1,,,,,1,5,5,1,0,0,0,0"
            strRtn(1) = "datMemberCount,報告人員合計,1,,,,,1,1,5,1,0,0,0,0"
            '##### 20090418 Add End   媒体データ対応 #####

        Else

            ' This is reached for any key none of the branches above matches. It reports through
            ' CallExceptionMsg with this module's name and a message asking for a condition to be
            ' added, then calls modErrorUtility.Exception with 9999. strRtn is still Nothing at
            ' this point.
            Call CallExceptionMsg(CLASS_NAME, "GetProperties", "条件を追加してください。")
            modErrorUtility.Exception(9999)

        End If

        ' Clone returns a new array holding the same string references. CType converts Clone's
        ' Object result back to String(). Because strings are immutable, a caller changing
        ' elements of the result cannot affect any later call.
        GetPropertie = CType(strRtn.Clone, String())

    End Function

    '*********************************************************************************************
    '* [機能]        指定した画面のプロパティファイル情報をコレクションで返す
    '*********************************************************************************************
    Public Function LoadPropertieInfo(ByVal propertieName As String) As Collection

        LoadPropertieInfo = Nothing

        ' A Visual Basic Collection is indexed from 1, so item 1 holds the split form of
        ' strRtn(0), item 2 that of strRtn(1), and so on.
        Dim colRtn As New Collection

        Dim imgStr() As String = Nothing
        Dim imgTemp() As String
        ' Short comfortably covers the largest set here, thirty-one entries, indices 0 to 30.
        Dim i As Short

        ' An unknown key takes GetPropertie's error path before any item is added to colRtn.
        imgStr = modProperties.GetPropertie(propertieName)

        ' LBound is 0 for these arrays, so the loop visits every entry in array position order. It
        ' does not follow the order of any value inside the entries.
        For i = LBound(imgStr) To UBound(imgStr)

            ' Split on "," keeps empty fields, so each entry becomes a fifteen-element array
            ' indexed 0 to 14. For example, the cboTaisyouNendo entry gives empty strings at
            ' indices 5, 8 and 9.
            imgTemp = Split(imgStr(i), ",")
            ' Items are added without keys, so callers reach them only by position or by
            ' enumeration. Two entries with the same name would not clash here.
            colRtn.Add(imgTemp)

        Next

        LoadPropertieInfo = colRtn

        ' This only drops the local reference. The function result already set above still refers
        ' to the same collection.
        colRtn = Nothing

    End Function


End Module
