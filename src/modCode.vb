''' <summary>
''' Holds the program's fixed code values and builds lookup tables from them. GetCategoryTable takes
''' a category key and returns a new two-column string array with one row per entry: column 0 holds
''' the display name and column 1 the code. GetNameByCode, GetNameArray and GetCodeArray each call
''' it afresh and read one column. Rows keep their order, so the name and code arrays of one
''' category line up index by index. The constants are shared with the rest of the program, so
''' stored values stay the same whichever table a choice came from.
''' </summary>
Module modCode

    Private Const CLASS_NAME As String = "modCode"

    ''' <summary>
    ''' Record kind codes listed in the IDOCODE table; FIRST_RECORD and LAST_RECORD appear there
    ''' alongside DAIHYOU_RECORD.
    ''' </summary>
    Public Const DAIHYOU_RECORD As String = "10000"
    Public Const FIRST_RECORD As String = "20000"
    Public Const LAST_RECORD As String = "99999"
    ''' <summary>
    ''' SYUTOKU and SYUTOKU_SIN hold the same value. The IDOTYPE table lists only SYUTOKU, so
    ''' GetNameByCode("IDOTYPE", "21020") returns "", while SYUTOKU_IDOTYPE covers all three values.
    ''' </summary>
    Public Const SYUTOKU As String = "21010"
    Public Const SYUTOKU_SIN As String = "21010"
    Public Const SYUTOKU_KEI As String = "21020"
    Public Const SYUTOKU_SAI As String = "21030"
    Public Const HOUSYU As String = "21110"
    Public Const KISO As String = "21120"
    Public Const SYOYO As String = "21140"

    Public Const SYUTOKU_RECORD As String = "資格取得報告レコード"
    Public Const HOUSYU_RECORD As String = "標準報酬月額改定届レコード"
    Public Const KISO_RECORD As String = "基礎届レコード"
    Public Const SYOYO_RECORD As String = "賞与等支給報告レコード"

    '代表校用性別コード
    Public Const MEM As String = "1"
    Public Const WOMEM As String = "2"
    '代表校用元号コード
    Public Const J_YEAR_MEIJI As String = "1"
    Public Const J_YEAR_TAISYOU As String = "2"
    Public Const J_YEAR_SHOUWA As String = "3"
    Public Const J_YEAR_HEISEI As String = "4"
    Public Const J_YEAR_REIWA As String = "5"
    '賞与支給報告レコード用賞与区分コード
    Public Const SYOYOKUBUN_SYOYO As String = "1"
    Public Const SYOYOKUBUN_SONOTA1 As String = "2"
    Public Const SYOYOKUBUN_SONOTA2 As String = "3"
    '代表校用ディスク情報コード
    Public Const CDR As String = "2"
    '作成状態の種類
    Public Const SAKUSEIKUBUN_NOTCREATED As String = "0"
    Public Const SAKUSEIKUBUN_CREATED As String = "1"
    Public Const SAKUSEIKUBUN_ALL As String = "2"

    Public Const SCHOOL_READER As String = "1"

    Public Const SCHOOL_REPORT As String = "1"
    Public Const MEMBER_REPORT As String = "2"
    Public Const SYUTOKU_REPORT As String = "3"
    Public Const HOUSYU_REPORT As String = "4"
    Public Const KISO_REPORT As String = "5"
    Public Const SYOYO_REPORT As String = "6"

    ''' <summary>
    ''' Scans every row without stopping early, so if several rows shared a code the last one would
    ''' win; no match leaves "". Example: GetNameByCode("SEX", "2") scans rows 0 and 1, matches row
    ''' 1 and returns "女".
    ''' </summary>
    Public Function GetNameByCode(ByVal category As String, ByVal code As String) As String

        Dim categoryTable(,) As String
        categoryTable = GetCategoryTable(category)
        GetNameByCode = ""

        Dim i As Short
        For i = LBound(categoryTable, 1) To UBound(categoryTable, 1)
            If categoryTable(i, 1) = code Then
                GetNameByCode = categoryTable(i, 0)
            End If
        Next

    End Function

    ''' <summary>
    ''' Builds a new array on each call, selected by an exact match on the category string. Its
    ''' first dimension is the row index and its second runs from 0 (name) to 1 (code or value).
    ''' </summary>
    Public Function GetCategoryTable(ByVal category As String) As String(,)

        Dim categoryTable(,) As String = Nothing

        If category = "IDOCODE" Then
            ' ReDim (6, 1) gives seven rows of two columns, indexes 0 to 6.
            ReDim categoryTable(6, 1)
            categoryTable(0, 0) = "代表校レコード"
            categoryTable(0, 1) = DAIHYOU_RECORD
            categoryTable(1, 0) = "先頭管理レコード"
            categoryTable(1, 1) = FIRST_RECORD
            categoryTable(2, 0) = "最終管理レコード"
            categoryTable(2, 1) = LAST_RECORD
            categoryTable(3, 0) = "資格取得報告"
            categoryTable(3, 1) = SYUTOKU
            categoryTable(4, 0) = "標準報酬月額改定届"
            categoryTable(4, 1) = HOUSYU
            categoryTable(5, 0) = "標準報酬基礎届"
            categoryTable(5, 1) = KISO
            categoryTable(6, 0) = "賞与等支給報告"
            categoryTable(6, 1) = SYOYO

        ElseIf category = "SYUTOKU_IDOTYPE" Then
            ReDim categoryTable(2, 1)
            categoryTable(0, 0) = "21010：新規資格取得報告"
            categoryTable(0, 1) = SYUTOKU_SIN
            categoryTable(1, 0) = "21020：継続資格取得報告"
            categoryTable(1, 1) = SYUTOKU_KEI
            categoryTable(2, 0) = "21030：再資格取得報告"
            categoryTable(2, 1) = SYUTOKU_SAI

        ElseIf category = "IDOTYPE" Then
            ReDim categoryTable(3, 1)
            categoryTable(0, 0) = "210x0:資格取得報告"
            categoryTable(0, 1) = SYUTOKU
            categoryTable(1, 0) = "21110:標準報酬月額改定届"
            categoryTable(1, 1) = HOUSYU
            categoryTable(2, 0) = "21120:標準報酬基礎届"
            categoryTable(2, 1) = KISO
            categoryTable(3, 0) = "21140:賞与等支給報告"
            categoryTable(3, 1) = SYOYO

        ElseIf category = "SEX" Then
            ReDim categoryTable(1, 1)
            categoryTable(0, 0) = "男"
            categoryTable(0, 1) = MEM
            categoryTable(1, 0) = "女"
            categoryTable(1, 1) = WOMEM

        ElseIf category = "J_YEAR" Then
            ReDim categoryTable(3, 1)
            categoryTable(0, 0) = "大正"
            categoryTable(0, 1) = J_YEAR_TAISYOU
            categoryTable(1, 0) = "昭和"
            categoryTable(1, 1) = J_YEAR_SHOUWA
            categoryTable(2, 0) = "平成"
            categoryTable(2, 1) = J_YEAR_HEISEI
            categoryTable(3, 0) = "令和"
            categoryTable(3, 1) = J_YEAR_REIWA
        ElseIf category = "J_YEAR_1" Then
            ReDim categoryTable(1, 1)
            categoryTable(0, 0) = "平成"
            categoryTable(0, 1) = J_YEAR_HEISEI
            categoryTable(1, 0) = "令和"
            categoryTable(1, 1) = J_YEAR_REIWA
        ElseIf category = "J_YEAR_2" Then
            ReDim categoryTable(2, 1)
            categoryTable(0, 0) = "昭和"
            categoryTable(0, 1) = J_YEAR_SHOUWA
            categoryTable(1, 0) = "平成"
            categoryTable(1, 1) = J_YEAR_HEISEI
            categoryTable(2, 0) = "令和"
            categoryTable(2, 1) = J_YEAR_REIWA
        ElseIf category = "SYOYOKUBUN" Then
            ReDim categoryTable(2, 1)
            categoryTable(0, 0) = "賞与"
            categoryTable(0, 1) = SYOYOKUBUN_SYOYO
            categoryTable(1, 0) = "その他1"
            categoryTable(1, 1) = SYOYOKUBUN_SONOTA1
            categoryTable(2, 0) = "その他2"
            categoryTable(2, 1) = SYOYOKUBUN_SONOTA2

        ElseIf category = "DISK" Then
            ReDim categoryTable(0, 1)
            categoryTable(0, 0) = "ＣＤ－Ｒ又はＵＳＢ"
            categoryTable(0, 1) = CDR

        ElseIf category = "SAKUSEIKUBUN" Then
            ReDim categoryTable(2, 1)
            categoryTable(0, 0) = "未作成"
            categoryTable(0, 1) = SAKUSEIKUBUN_NOTCREATED
            categoryTable(1, 0) = "作成済み"
            categoryTable(1, 1) = SAKUSEIKUBUN_CREATED
            categoryTable(2, 0) = "すべて"
            categoryTable(2, 1) = SAKUSEIKUBUN_ALL

        ElseIf category = "SCHOOL_SIGN" Then
            ReDim categoryTable(0, 1)
            categoryTable(0, 0) = "代"
            categoryTable(0, 1) = SCHOOL_READER

        ElseIf category = "DISKFILENAME" Then
            ReDim categoryTable(3, 1)
            categoryTable(0, 0) = "資格取得報告"
            categoryTable(0, 1) = "SYUTOKU.CSV"
            categoryTable(1, 0) = "標準報酬月額改定届"
            categoryTable(1, 1) = "HOUSYU.CSV"
            categoryTable(2, 0) = "標準報酬基礎届"
            categoryTable(2, 1) = "KISO.CSV"
            categoryTable(3, 0) = "賞与等支給報告"
            categoryTable(3, 1) = "SYOYO.CSV"

        ElseIf category = "REPORTTYPE" Then
            ReDim categoryTable(5, 1)
            categoryTable(0, 0) = "学校情報一覧"
            categoryTable(0, 1) = SCHOOL_REPORT
            categoryTable(1, 0) = "加入者情報一覧"
            categoryTable(1, 1) = MEMBER_REPORT
            categoryTable(2, 0) = "資格取得報告一覧"
            categoryTable(2, 1) = SYUTOKU_REPORT
            categoryTable(3, 0) = "標準報酬月額改定届一覧"
            categoryTable(3, 1) = HOUSYU_REPORT
            categoryTable(4, 0) = "標準報酬基礎届一覧"
            categoryTable(4, 1) = KISO_REPORT
            categoryTable(5, 0) = "賞与等支給報告一覧"
            categoryTable(5, 1) = SYOYO_REPORT

        Else
            ' Any other category key goes to the exception message and to
            ' modErrorUtility.Exception with 9999.
            CallExceptionMsg(CLASS_NAME, "GetCategoryTable", "条件を追加してください。")
            modErrorUtility.Exception(9999)
        End If

        GetCategoryTable = categoryTable.Clone()

    End Function

    ''' <summary>
    ''' UBound over dimension 1 is the last row index, so the array has one more element than that
    ''' index. Example: SAKUSEIKUBUN has maxIndex 2 and gives three names, 未作成, 作成済み and すべて, in
    ''' table order.
    ''' </summary>
    Public Function GetNameArray(ByVal category As String) As String()

        Dim categoryTable(,) As String
        Dim maxIndex As Short
        Dim nameArray() As String
        Dim i As Short
        categoryTable = GetCategoryTable(category)
        maxIndex = UBound(categoryTable, 1)
        ReDim nameArray(maxIndex)

        For i = 0 To maxIndex
            nameArray(i) = categoryTable(i, 0)
        Next

        GetNameArray = nameArray.Clone()

    End Function

    ''' <summary>
    ''' Mirrors GetNameArray on column 1, so index i here is the code for name i there; for
    ''' SAKUSEIKUBUN this gives "0", "1" and "2".
    ''' </summary>
    Public Function GetCodeArray(ByVal category As String) As String()

        Dim categoryTable(,) As String
        Dim maxIndex As Short
        Dim codeArray() As String
        Dim i As Short
        categoryTable = GetCategoryTable(category)
        maxIndex = UBound(categoryTable, 1)
        ReDim codeArray(maxIndex)

        For i = 0 To maxIndex
            codeArray(i) = categoryTable(i, 1)
        Next

        GetCodeArray = codeArray.Clone()

    End Function


End Module
