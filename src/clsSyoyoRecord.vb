' Holds one row of twelve string data fields plus bookkeeping: a serial number that the list uses
' as ID, a primary key string, and deleted and registered flags. SetRecord and GetRecord move the
' data fields in and out of a zero-based twelve-element array in one fixed order. CopyRecord uses
' that pair and then copies the bookkeeping fields directly. The primary key is recomputed only
' when SetPrimaryKey is called, so it must be called again after the data fields change.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class clsSyoyoRecord


  Const CLASS_NAME As String = "clsSyoyoRecord"

  'フィールド定義
  Public deleteFlag As Boolean
  ''' <summary>
  ''' Read and written through ID; clsSyoyoArrayList.AddNew sets it to the record's collection key.
  ''' </summary>
  Public serialNo As Integer '履歴のシリアル番号
  ''' <summary>
  ''' Filled only by SetPrimaryKey or CopyRecord, and compared by clsSyoyoArrayList.IsExistKey.
  ''' </summary>
  Public primaryKey As String '主キー
  ''' <summary>
  ''' Set by SetRegist; the list counts and keeps only records with this flag on in IsEmpty,
  ''' CountRegist and RefreshArrayList.
  ''' </summary>
  Public registFlag As Boolean '登録済みの場合にflagが立つ
  Public selectYear As String
  Public idoCode As String
  Public schoolNo As String
  Public memberNo As String
  Public nameKana As String
  Public birthGymd As String
  Public sikyuuGaku As String
  Public syouyo As String
  Public sonota1 As String
  Public sonota2 As String
  ''' <summary>
  ''' An empty value selects the record under createKubun "0" in the list's disk filter, keeps it
  ''' out of CountCreateGymd, and lets MergeMemgerList overwrite its name and birth date.
  ''' </summary>
  Public createGymd As String
  Public version As String

  '******************************************************************************
  ' 機能      : レコードをセットする
  '             ＊KEYは入出力対象外とする
  ' 返り値    : rcNormal       正常に処理が実行された
  '             rcSystemError  配列の大きさが異常
  ' 機能説明  : 配列の値をレコードにセットする
  ' 引数      : recArray   (i)  レコードの値が入った配列
  '******************************************************************************
  Function SetRecord(ByVal recArray As Object) As rtnCodeConstants

    Dim arraySize As Integer

    With Me

      '引数となる配列の大きさを求める
      arraySize = GetArraySize(recArray, 1)

      '配列の大きさが異常な場合
      If arraySize <> 12 Then
        ' Any size other than 12 leaves every field unchanged and returns rcSystemError.
        SetRecord = rtnCodeConstants.rcSystemError
        Exit Function
      End If

      ' The index order must match GetRecord. With Option Strict Off each element is converted to
      ' String on assignment. ID, primary key and flags are not touched.
      .selectYear = recArray(0)
      .idoCode = recArray(1)
      .schoolNo = recArray(2)
      .memberNo = recArray(3)
      .nameKana = recArray(4)
      .birthGymd = recArray(5)
      .sikyuuGaku = recArray(6)
      .syouyo = recArray(7)
      .sonota1 = recArray(8)
      .sonota2 = recArray(9)
      .createGymd = recArray(10)
      .version = recArray(11)

      SetRecord = rtnCodeConstants.rcNormal

    End With

  End Function

  '******************************************************************************
  ' 機能      : レコードを取得する
  '             ＊keyは出力対象としない
  ' 返り値    : レコード
  ' 機能説明  : レコードのデータを配列に入れて返す
  ' 引数      :
  '******************************************************************************
  Function GetRecord() As Object

    ' An upper bound of 11 gives the twelve slots that SetRecord expects.
    Dim retObj(11) As Object

    With Me
      retObj(0) = .selectYear
      retObj(1) = .idoCode
      retObj(2) = .schoolNo
      retObj(3) = .memberNo
      retObj(4) = .nameKana
      retObj(5) = .birthGymd
      retObj(6) = .sikyuuGaku
      retObj(7) = .syouyo
      retObj(8) = .sonota1
      retObj(9) = .sonota2
      retObj(10) = .createGymd
      retObj(11) = .version

    End With

    ' Clone returns a new array holding the same String values, typed as Object so it can be
    ' passed straight to SetRecord.
    GetRecord = retObj.Clone

  End Function

  '******************************************************************************
  ' 機能      : ID
  '             クラスの属するコレクション内部でキーとして用いる
  '******************************************************************************
  Property ID() As Integer
    Get
      ID = serialNo
    End Get
    Set(ByVal Value As Integer)
      serialNo = Value
    End Set
  End Property

  '******************************************************************************
  ' 機能      : 主キーを取得する
  ' 返り値    : 主キー
  ' 機能説明  :
  ' 引数      :
  '******************************************************************************
  Function GetPrimaryKey() As String
    GetPrimaryKey = primaryKey
  End Function

  '******************************************************************************
  ' 機能      : 主キーを更新する
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      :
  '******************************************************************************
  Sub SetPrimaryKey()

    ' Joins the four fields with no separator. Example: year "2024", ido "1", school "10" and
    ' member "5" give "20241105".
    primaryKey = selectYear
    primaryKey = primaryKey & idoCode
    primaryKey = primaryKey & schoolNo
    primaryKey = primaryKey & memberNo

  End Sub

  '******************************************************************************
  ' 機能      : 削除フラグを設定する
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      :
  '******************************************************************************
  Sub SetDelete()
    deleteFlag = True
  End Sub

  '******************************************************************************
  ' 機能      : 削除フラグをリセットする
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      :
  '******************************************************************************
  Sub ResetDelete()
    deleteFlag = False
  End Sub

  '******************************************************************************
  ' 機能      : 削除フラグの値を取得する
  ' 返り値    : True  ：削除済み
  '             False ：未削除
  ' 機能説明  :
  ' 引数      :
  '******************************************************************************
  Function IsDelete() As Boolean
    IsDelete = deleteFlag
  End Function

  '******************************************************************************
  ' 機能      : データベースに登録済みフラグ
  ' 返り値    : なし
  ' 機能説明  :
  ' 引数      : newRegistFlag  (i)  True：登録済 / False：未登録
  '******************************************************************************
  Sub SetRegist(ByVal newRegistFlag As Boolean)
    registFlag = newRegistFlag
  End Sub

  '******************************************************************************
  ' 機能      : データベースに登録済みレコード
  ' 返り値    : True  ：登録済
  '             False ：未登録
  ' 機能説明  :
  ' 引数      :
  '******************************************************************************
  Function IsRegist() As Boolean
    IsRegist = registFlag
  End Function

  '******************************************************************************
  ' 機能      : レコードをコピーする
  ' 返り値    : クラスレコード
  ' 機能説明 : ポインタな項目も含めて、深いインスタンスコピーを行う
  ' 引数      :
  '******************************************************************************
  Function CopyRecord() As clsSyoyoRecord

    Dim rec As clsSyoyoRecord

    rec = New clsSyoyoRecord
    ' The data fields go through GetRecord and SetRecord, and the four bookkeeping fields are
    ' copied directly, so the copy has the same ID, key and flags.
    rec.SetRecord(GetRecord())
    rec.deleteFlag = deleteFlag
    rec.serialNo = serialNo
    rec.primaryKey = primaryKey
    rec.registFlag = registFlag

    CopyRecord = rec
    rec = Nothing

  End Function

End Class
