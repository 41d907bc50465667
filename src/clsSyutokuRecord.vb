''' <summary>
''' One enrolment record: 27 data fields filled from a CSV row, plus bookkeeping fields deleteFlag,
''' serialNo, primaryKey and registSin that SetRecord and GetRecord never touch.
''' </summary>
Friend Class clsSyutokuRecord
    '	被保険者取得レコード
    '	供給データ → DSKB0072.KYUFU  …(NX_7)

    Private Const CLASS_NAME As String = "clsSyutokuRecord"


    Public deleteFlag As Boolean
    Public serialNo As Integer
    Public primaryKey As String

    Public registSin As Integer          '新規判定
    Public Sub New()

    End Sub
    Public selectYMD As String          '異動適用年月
    Public IdoCode As String          '異動事由コード vb.Nx_1
    Public SchoolNo As String          '学校コード     vb.Nx_2
    Public MemberNameKana As String          '生徒生徒名 (カナ) vb.Nx_3
    Public MemberNameKanji As String          '生徒生徒名 (漢字) vb.Nx_7
    Public BirthGymd As String          '生徒誕生年月日 vb.Nx_4
    Public Sex As String          '生徒性別       vb.Nx_5
    Public GetGymd As String          '生徒資格取得年月日 vb.Nx_6
    Public Kihon As String          '資格基本情報    vb.Nx_8
    Public Genbutu As String          '資格減物情報    vb.Nx_9
    Public Hikotei As String          '非該当        vb.Nx_10
    Public Total As String          '合計        vb.Nx_11
    Public JzKanyuNo As String          '事故加入者番号 vb.Nx_12
    Public KisonenNoUmu As String          '基礎年金番号有無 vb.Nx_13
    Public KisonenNo As String          '基礎年金番号   vb.Nx_14
    Public Telno As String          'TEL No vb.Nx_15
    Public Myno As String          '事故情報加入者番号 vb.Nx_16
    Public Post As String          '郵便番号       vb.Nx_17
    Public AddressKana1 As String          '住所（カナ）vb.Nx_18
    Public AddressKana2 As String          '住所（カナ）vb.Nx_19
    Public AddressKana3 As String         '住所（カナ）vb.Nx_20
    Public AddressKanji1 As String         '住所（漢字）vb.Nx_21
    Public AddressKanji2 As String         '住所（漢字）vb.Nx_22
    Public AddressKanji3 As String         '住所（漢字）vb.Nx_23
    Public registGymd As String            '年金機構届年月日 vb.Nx_25
    Public createGymd As String            '帳票作成年月日   vb.Nx_26
    Public version As String             'Ver             vb.Nx_27

    ''' <summary>
    ''' Any other element count leaves every field unchanged. Index order must match GetRecord so
    ''' that SetRecord(GetRecord()) round-trips.
    ''' </summary>
    Public Function SetRecord(ByVal recArray As Object) As rtnCodeConstants
        ' clsCsvReaderの出力データをプロパティにセットします。

        If GetArraySize(recArray, 1) <> 27 Then  ' IdoRirekiList.csv出力項目数は27
            SetRecord = rtnCodeConstants.rcSystemError
            Exit Function
        End If

        selectYMD = recArray(0)    '0 'vb.Nx_1  異動適用年月
        IdoCode = recArray(1)    '1 'vb.Nx_2  異動事由コード
        SchoolNo = recArray(2)    '2 'vb.Nx_3  学校コード
        MemberNameKana = recArray(3)    '3 'vb.Nx_4  生徒生徒名 (カナ)
        MemberNameKanji = recArray(4)    '4 'vb.Nx_5  生徒生徒名 (漢字)
        BirthGymd = recArray(5)    '5 'vb.Nx_6  生徒誕生年月日
        Sex = recArray(6)    '6 'vb.Nx_7  生徒性別
        GetGymd = recArray(7)    '7 'vb.Nx_8  生徒資格取得年月日
        Kihon = recArray(8)    '8 'vb.Nx_9  資格基本情報
        Genbutu = recArray(9)    '9 'vb.Nx_10 資格減物情報
        Hikotei = recArray(10)   '10 'vb.Nx_11 非該当
        Total = recArray(11)   '11 'vb.Nx_12 合計
        JzKanyuNo = recArray(12)   '12 'vb.Nx_13 事故加入者番号
        KisonenNoUmu = recArray(13)   '13 'vb.Nx_14 基礎年金番号有無
        KisonenNo = recArray(14)   '14 'vb.Nx_15 基礎年金番号
        Telno = recArray(15)   '15 'vb.Nx_16 TEL No 
        Myno = recArray(16)   '16 'vb.Nx_17 事故情報加入者番号
        Post = recArray(17)   '17 'vb.Nx_18 郵便番号
        AddressKana1 = recArray(18)   '18 'vb.Nx_19 住所（カナ）
        AddressKana2 = recArray(19)   '19 'vb.Nx_20 住所（カナ）
        AddressKana3 = recArray(20)   '20       住所（カナ）
        AddressKanji1 = recArray(21)   '21       住所（漢字）
        AddressKanji2 = recArray(22)   '22       住所（漢字）
        AddressKanji3 = recArray(23)   '23       住所（漢字）
        registGymd = recArray(24)   '24       年金機構届年月日
        createGymd = recArray(25)   '25       帳票作成年月日
        version = recArray(26)   '26       Ver
        SetRecord = rtnCodeConstants.rcNormal

    End Function

    ''' <summary>
    ''' Returns a new 27-element array in the order SetRecord reads; changing it does not touch this
    ''' record.
    ''' </summary>
    Public Function GetRecord() As Object
        Dim rec(26) As Object

        rec(0) = selectYMD       '異動適用年月
        rec(1) = IdoCode    '異動事由コード
        rec(2) = SchoolNo       '学校コード
        rec(3) = MemberNameKana       '生徒生徒名 (カタカナ)
        rec(4) = MemberNameKanji       '生徒生徒名 (漢字)
        rec(5) = BirthGymd     '生徒誕生年月日
        rec(6) = Sex       '生徒性別
        rec(7) = GetGymd        '生徒資格取得年月日
        rec(8) = Kihon      '資格基本情報
        rec(9) = Genbutu     '資格減物情報
        rec(10) = Hikotei       '非該当
        rec(11) = Total       '合計
        rec(12) = JzKanyuNo      '事故加入者番号
        rec(13) = KisonenNoUmu       '基礎年金番号有無
        rec(14) = KisonenNo       '基礎年金番号
        rec(15) = Telno      'TEL No
        rec(16) = Myno       '事故情報加入者番号
        rec(17) = Post      '郵便番号
        rec(18) = AddressKana1      '住所（カナ）
        rec(19) = AddressKana2      '住所（カナ）
        rec(20) = AddressKana3       '住所（カナ）
        rec(21) = AddressKanji1       '住所（漢字）
        rec(22) = AddressKanji2       '住所（漢字）
        rec(23) = AddressKanji3       '住所（漢字）
        rec(24) = registGymd    '年金機構届年月日
        rec(25) = createGymd    '帳票作成年月日
        rec(26) = version      'Ver
        GetRecord = rec.Clone()   ' 20040713 返り値にCloneを返す
    End Function

    ' 20130328 start
    Public Property ID() As Integer
        Get
            ID = serialNo
        End Get
        Set(value As Integer)
            serialNo = value
        End Set
    End Property
    ' 20130328 end

    Public Function GetPrimaryKey() As String
        GetPrimaryKey = primaryKey
    End Function
    ''' <summary>
    ''' The key is cached: it changes only when this runs, so it goes stale after field edits and is
    ''' Nothing before the first call. Parts are joined without separators.
    ''' </summary>
    Public Sub SetPrimaryKey()
        primaryKey = SchoolNo & MemberNameKana & BirthGymd & GetGymd
    End Sub
    Public Sub SetDelete()
        deleteFlag = True
    End Sub

    Public Sub ResetDelete()
        deleteFlag = False
    End Sub

    Public Function IsDelete() As Boolean
        IsDelete = deleteFlag
    End Function
    Public Sub SetRegist(ByVal newRegistSin As Integer)
        registSin = newRegistSin
    End Sub

    ''' <summary>
    ''' Returns the marker AddNew sets: 0, or 1 to 3 for the listed movement codes.
    ''' </summary>
    Public Function IsRegist() As Integer
        IsRegist = registSin
    End Function
    ''' <summary>
    ''' SetRecord copies only the 27 data fields, so the bookkeeping fields are copied one by one
    ''' after it.
    ''' </summary>
    Public Function CopyRecord() As clsSyutokuRecord
        Dim rec As New clsSyutokuRecord()
        rec.SetRecord(GetRecord())
        rec.deleteFlag = deleteFlag
        rec.serialNo = serialNo
        rec.primaryKey = primaryKey
        rec.registSin = registSin
        CopyRecord = rec
        rec = Nothing
    End Function


End Class
