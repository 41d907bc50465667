' Holds one school's data as public string fields, plus the delete flag, serial number and primary
' key used by clsSchoolArrayList. The twelve data fields travel as a 0-based array: GetRecord
' builds it, SetRecord reads it in the same order, and CopyRecord chains the two. CopyRecord then
' copies the three bookkeeping fields, which the array does not carry. The primary key is a
' snapshot of schoolNo taken only when SetPrimaryKey runs.
Option Strict Off
Option Explicit On


'**********************************************************************************
'     Class Name : clsSchoolRecord
' Class Function : School Record の１レコードを取り扱う
'          Create: 1999/12/02
'          Change:
' ---------------------------------------------------------------------------------
' Ver    Date         Change ID    Area           Content
' ---------------------------------------------------------------------------------
'9999999999999999999999999999999999999999999999999999999999999999999999999999999999
Friend Class clsSchoolRecord
    
    Const CLASS_NAME As String = "clsSchoolRecord"
    
    'クラス変数
    Public deleteFlag As Boolean
    ''' <summary>
    ''' Backing value of the ID property; clsSchoolArrayList.AddNew assigns it from its serial
    ''' counter.
    ''' </summary>
    Public serialNo As Integer
    ''' <summary>
    ''' Stays Nothing until SetPrimaryKey runs, and does not follow later changes to schoolNo.
    ''' </summary>
    Public primaryKey As String
    
    Public schoolNo As String
    Public schoolNameKanji As String
    Public schoolNameKana As String
    Public schoolDaihyouKanji As String
    Public schoolDaihyouKana As String
    Public schoolTel As String
    Public schoolPost As String
    Public schoolAddress1 As String
    Public schoolAddress2 As String
    Public schoolAddress3 As String
    ''' <summary>
    ''' The list's reader checks and BSort compare it with '1', while QSort orders by it as a
    ''' string, descending.
    ''' </summary>
    Public schoolSign As String
    Public version As String
    
    
    '-----------------------------------------------------------------------------------
    ' データセット
    '-----------------------------------------------------------------------------------
    Function SetRecord(ByVal recArray As Object) As rtnCodeConstants
        
        ' Rejects any array whose first-dimension size GetArraySize does not report as 12. It then
        ' returns rcSystemError and leaves every field unchanged.
        If GetArraySize(recArray, 1) <> 12 Then
            
            SetRecord = rtnCodeConstants.rcSystemError
            Exit Function
            
        End If
        
        ' Elements are read by late binding, which Option Strict Off allows. Indices 0..11 must
        ' follow the same order that GetRecord writes.
        schoolNo = recArray(0)
        schoolNameKanji = recArray(1)
        schoolNameKana = recArray(2)
        schoolDaihyouKanji = recArray(3)
        schoolDaihyouKana = recArray(4)
        schoolTel = recArray(5)
        schoolPost = recArray(6)
        schoolAddress1 = recArray(7)
        schoolAddress2 = recArray(8)
        schoolAddress3 = recArray(9)
        schoolSign = recArray(10)
        version = recArray(11)
        
        SetRecord = rtnCodeConstants.rcNormal
        
    End Function
    '-----------------------------------------------------------------------------------
    ' データの取り出し
    '-----------------------------------------------------------------------------------
    Function GetRecord() As Object
        
        ' An upper bound of 11 gives the twelve slots that SetRecord expects.
        Dim recArray(11) As Object
        
        recArray(0) = schoolNo
        recArray(1) = schoolNameKanji
        recArray(2) = schoolNameKana
        recArray(3) = schoolDaihyouKanji
        recArray(4) = schoolDaihyouKana
        recArray(5) = schoolTel
        recArray(6) = schoolPost
        recArray(7) = schoolAddress1
        recArray(8) = schoolAddress2
        recArray(9) = schoolAddress3
        recArray(10) = schoolSign
        recArray(11) = version
        
        GetRecord = recArray.Clone
        
    End Function
    '-----------------------------------------------------------------------------------
    ' ID のセットと取り出し
    '-----------------------------------------------------------------------------------
    Property ID() As Integer
        Get
            ID = serialNo
        End Get
        Set(ByVal Value As Integer)
            serialNo = Value
        End Set
    End Property
    
    '-----------------------------------------------------------------------------------
    ' primary key の取得
    '-----------------------------------------------------------------------------------
    Function GetPrimaryKey() As String
        
        GetPrimaryKey = primaryKey
        
    End Function
    
    '-----------------------------------------------------------------------------------
    ' primary key のセット
    '-----------------------------------------------------------------------------------
    Sub SetPrimaryKey()
        
        ' Example: schoolNo 'A01' gives primaryKey 'A01'. If schoolNo changes afterwards,
        ' primaryKey stays 'A01' until this runs again.
        primaryKey = schoolNo
        
    End Sub
    '-----------------------------------------------------------------------------------
    ' 削除対象とする
    '-----------------------------------------------------------------------------------
    Sub SetDelete()
        deleteFlag = True
    End Sub
    
    '-----------------------------------------------------------------------------------
    ' 未登録対象とする
    '-----------------------------------------------------------------------------------
    Sub ResetDelete()
        deleteFlag = False
    End Sub
    
    '-----------------------------------------------------------------------------------
    ' 削除対象か否かの判定
    '-----------------------------------------------------------------------------------
    Function IsDelete() As Boolean
        IsDelete = deleteFlag
    End Function
    
    '-----------------------------------------------------------------------------------
    ' School Record オブジェクトのコピー
    '-----------------------------------------------------------------------------------
    Function CopyRecord() As clsSchoolRecord
        
        Dim recCopy As clsSchoolRecord
        
        recCopy = New clsSchoolRecord
        
        ' The twelve data fields go through the array round trip; the return code is not checked.
        Call recCopy.SetRecord(GetRecord)
        ' Set directly because GetRecord does not carry these fields. Without these lines the copy
        ' would have no ID, delete flag or primary key.
        recCopy.deleteFlag = deleteFlag
        recCopy.serialNo = serialNo
        recCopy.primaryKey = primaryKey
        
        CopyRecord = recCopy
        
    End Function

End Class
