' Holds one record of string fields for a year, school and member, together with its serial
' number, primary key, and delete and registered flags. SetRecord loads the fields from an array
' of 22 or 23 elements, and GetRecord returns them as a 23-element array. Passing one record's
' GetRecord to another's SetRecord therefore overwrites or copies the fields. The primary key
' changes only when SetPrimaryKey is called, so it keeps its old value after SetRecord until then.
Option Explicit On

Friend Class clsKisoRecord

    Private Const CLASS_NAME As String = "clsKisoRecord"

    Public deleteFlag As Boolean
    ''' <summary>
    ''' Read and written through ID; clsKisoArrayList compares it in Modify and IsExistKey.
    ''' </summary>
    Public serialNo As Integer
    Public primaryKey As String

    Public registFlag As Boolean  '登録フラグ

    Public selectYear As String '年度
    Public idoCode As String 'IF加入者
    Public schoolNo As String '学校
    Public memberNo As String '社員番号
    Public nameKana As String '氏名カナ
    Public birthGymd As String '生年月日

    Public kihon4 As String '基本額4月
    Public genbutu4 As String '現物額4月
    Public hikotei4 As String '非課税4月
    Public total4 As String '合計4月

    Public kihon5 As String '基本額5月
    Public genbutu5 As String '現物額5月
    Public hikotei5 As String '非課税5月
    Public total5 As String '合計5月

    Public kihon6 As String '基本額6月
    Public genbutu6 As String '現物額6月
    Public hikotei6 As String '非課税6月
    Public total6 As String '合計6月

    Public averageGaku As String '平均額
    Public nonWorkStratGym As String '不就労開始日
    Public createGymd As String '生成日
    Public version As String '現使用版数
    Public averageGakuNen As String '平均額（年金）

    ''' <summary>
    ''' Size GetArraySize reported for the last SetRecord call, stored even when that size is
    ''' rejected.
    ''' </summary>
    Public arrSize As Integer

    '=============Public Method============
    Public Function SetRecord(ByVal recArray As Object) As rtnCodeConstants
        'レコード配列数のチェック
        arrSize = GetArraySize(recArray, 1)
        ' Any other size returns rcSystemError before any field is written, so the record keeps
        ' its previous values.
        Select Case arrSize
            Case 22, 23

            Case Else
                SetRecord = rtnCodeConstants.rcSystemError
                Exit Function
        End Select

        '次に要素を順に格納する
        selectYear = recArray(0) '年度
        idoCode = recArray(1) 'IF加入者
        schoolNo = recArray(2) '学校
        memberNo = recArray(3) '社員番号
        nameKana = recArray(4) '氏名カナ
        birthGymd = recArray(5) '生年月日

        kihon4 = recArray(6) '基本額4月
        genbutu4 = recArray(7) '現物額4月
        hikotei4 = recArray(8) '非課税4月
        total4 = recArray(9) '合計4月

        kihon5 = recArray(10) '基本額5月
        genbutu5 = recArray(11) '現物額5月
        hikotei5 = recArray(12) '非課税5月
        total5 = recArray(13) '合計5月

        kihon6 = recArray(14) '基本額6月
        genbutu6 = recArray(15) '現物額6月
        hikotei6 = recArray(16) '非課税6月
        total6 = recArray(17) '合計6月

        averageGaku = recArray(18) '平均額
        nonWorkStratGym = recArray(19) '不就労開始日
        ' A 22-element array has no pension average, so that field is set to empty and the last
        ' two fields shift down one slot. For example, createGymd is element 20 here but element
        ' 21 in a 23-element array.
        If arrSize = 22 Then
            averageGakuNen = ""
            createGymd = recArray(20) '生成日
            version = recArray(21) '現使用版数

        Else
            averageGakuNen = recArray(20) '平均額（年金）
            createGymd = recArray(21) '生成日
            version = recArray(22) '現使用版数
        End If

        SetRecord = rtnCodeConstants.rcNormal
    End Function

    Public Function GetRecord() As Object
        ' Bounds 0 to 22 give 23 elements, matching SetRecord's longer layout, so a round trip
        ' keeps averageGakuNen.
        Dim retArray(22) As Object

        retArray(0) = selectYear
        retArray(1) = idoCode
        retArray(2) = schoolNo
        retArray(3) = memberNo
        retArray(4) = nameKana
        retArray(5) = birthGymd


        retArray(6) = kihon4
        retArray(7) = genbutu4
        retArray(8) = hikotei4
        retArray(9) = total4

        retArray(10) = kihon5
        retArray(11) = genbutu5
        retArray(12) = hikotei5
        retArray(13) = total5

        retArray(14) = kihon6
        retArray(15) = genbutu6
        retArray(16) = hikotei6
        retArray(17) = total6

        retArray(18) = averageGaku
        retArray(19) = nonWorkStratGym
        retArray(20) = averageGakuNen
        retArray(21) = createGymd
        retArray(22) = version

        GetRecord = retArray.Clone
    End Function

    '-----通番の取得-----
    Public Property ID() As Integer
        Get
            ID = serialNo
        End Get
        Set(ByVal Value As Integer)
            serialNo = Value
        End Set
    End Property

    Public Function GetPrimaryKey() As String
        GetPrimaryKey = primaryKey
    End Function

    Public Sub SetPrimaryKey()
        ' Built by plain concatenation of year, idoCode, school and member; IsExistKey compares
        ' these strings for equality.
        primaryKey = selectYear & idoCode & schoolNo & memberNo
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

    Public Sub SetRegist(ByVal newRegistFlag As Boolean)
        registFlag = newRegistFlag
    End Sub

    Public Function IsRegist() As Boolean 'データ登録されているか
        IsRegist = registFlag
    End Function

    Public Function CopyRecord() As clsKisoRecord
        Dim t As New clsKisoRecord
        ' The fields come through the GetRecord/SetRecord round trip. The flags, serial number and
        ' stored primary key are then copied directly, so the copy's key matches even if
        ' SetPrimaryKey was not called after the fields last changed.
        Call t.SetRecord((GetRecord()))
        t.deleteFlag = deleteFlag
        t.serialNo = serialNo
        t.primaryKey = primaryKey
        t.registFlag = registFlag
        CopyRecord = t
        t = Nothing
    End Function
End Class
