' Holds one member's data fields as public strings, plus bookkeeping used by the list class: a
' serial number exposed as ID, a logical delete flag and a primary key string. SetRecord and
' GetRecord move recordId and the data fields through an 18-slot array in the same slot order.
' Modify and CopyRecord use that array to transfer data between records, and the bookkeeping
' fields are not in it. The primary key is stored rather than computed on read, so SetPrimaryKey
' must run again after ID, schoolNo or memberNo change.
Option Strict Off
Option Explicit On
Friend Class clsMemberRecord
	' ----------------------------------------------------------------------------
	'
	'   メンバーレコードクラス
	'
	' ----------------------------------------------------------------------------

	Const CLASS_NAME As String = "clsMemberRecord"

	' ============================================================================
	'
	'   メンバー定義部
	'
	' ============================================================================

	'---管理項目--------------------------------------------------------------------
	Public deleteFlag As Boolean		'   ０：レコードが生きている　１：レコードが消えている
	''' <summary>
	''' Backing field of ID, which the list class uses as the record's identity. CopyRecord copies
	''' it directly.
	''' </summary>
	Public serialNo As Integer		'   シリアル番号
	''' <summary>
	''' Set only by SetPrimaryKey or CopyRecord, and left stale until SetPrimaryKey runs again after
	''' a change.
	''' </summary>
	Public primaryKey As String     '   プライマリキー（追加更新時に設定する）

	'   画面項目
	Public recordId As String		'   シリアル番号

	' ============================================================================
	'
	'   レコードの格納
	'
	' ============================================================================
	Public schoolNo As String
	Public memberNo As String
	Public nameKanji As String
	Public nameKana As String
	Public birthGymd As String
	Public sex As String
	Public getGymd As String
	Public retireGymd As String
	Public kisonenNo As String
	Public postNo As String
	Public addressKanji1 As String
	Public addressKanji2 As String
	Public addressKanji3 As String
	Public addressKana1 As String
	Public addressKana2 As String
	Public addressKana3 As String
	Public version As String
	''' <summary>
	''' Slot 0 holds recordId and slots 1 to 17 hold the data fields. When GetArraySize does not
	''' report 18 for the first dimension, rcSystemError is returned and no field is changed.
	''' </summary>
	Function SetRecord(ByVal recArray As Object) As rtnCodeConstants

		'   レコードをメンバ変数に格納する

		'   初期処理

		'   例外処理
		If GetArraySize(recArray, 1) <> 18 Then
			SetRecord = rtnCodeConstants.rcSystemError
			Exit Function
		End If

		'   処理を行う

		'   画面項目
		recordId = recArray(0)
		schoolNo = recArray(1)
		memberNo = recArray(2)
		nameKanji = recArray(3)
		nameKana = recArray(4)
		birthGymd = recArray(5)
		sex = recArray(6)
		getGymd = recArray(7)
		retireGymd = recArray(8)
		kisonenNo = recArray(9)
		postNo = recArray(10)
		addressKanji1 = recArray(11)
		addressKanji2 = recArray(12)
		addressKanji3 = recArray(13)
		addressKana1 = recArray(14)
		addressKana2 = recArray(15)
		addressKana3 = recArray(16)
		version = recArray(17)

		'   終了処理
		SetRecord = rtnCodeConstants.rcNormal

	End Function
	' ============================================================================
	'
	'   レコードの取得
	'
	' ============================================================================
	Function GetRecord() As Object

		' The bounds 0 to 17 give the 18 slots that SetRecord requires, in the order it reads
		' them.
		Dim recArray(17) As Object

		recArray(0) = recordId

		recArray(1) = schoolNo
		recArray(2) = memberNo
		recArray(3) = nameKanji
		recArray(4) = nameKana
		recArray(5) = birthGymd
		recArray(6) = sex
		recArray(7) = getGymd
		recArray(8) = retireGymd
		recArray(9) = kisonenNo
		recArray(10) = postNo
		recArray(11) = addressKanji1
		recArray(12) = addressKanji2
		recArray(13) = addressKanji3
		recArray(14) = addressKana1
		recArray(15) = addressKana2
		recArray(16) = addressKana3
		recArray(17) = version

		' Returns a clone, so each caller gets its own array object.
		GetRecord = recArray.Clone

	End Function
	' ============================================================================
	'
	'   シリアルナンバーの格納
	'
	' ============================================================================
	Property ID() As Integer
		Get
			Return serialNo
		End Get
		Set(ByVal Value As Integer)
			serialNo = Value
		End Set
	End Property

	' ============================================================================
	'
	'   プライマリキーの取得
	'
	' ============================================================================
	Function GetPrimaryKey() As String

		Return primaryKey

	End Function
	' ============================================================================
	'
	'   プライマリキーの作成
	'
	' ============================================================================
	Sub SetPrimaryKey()

		' ID is converted to text and joined before the two strings; for example, ID 12 with
		' school "01" and member "00345" gives "120100345".
		primaryKey = ID & schoolNo & memberNo

	End Sub
	' ============================================================================
	'
	'   レコードの論理削除
	'
	' ============================================================================
	Sub SetDelete()

		deleteFlag = True

	End Sub
	' ============================================================================
	'
	'   削除フラグの初期化
	'
	' ============================================================================
	Sub ResetDelete()

		deleteFlag = False

	End Sub
	' ============================================================================
	'
	'   レコードの判定
	'
	' ============================================================================
	Function IsDelete() As Boolean

		IsDelete = deleteFlag

	End Function
	' ============================================================================
	'
	'   レコードのコピー
	'
	' ============================================================================
	Function CopyRecord() As clsMemberRecord

		Dim rec As New clsMemberRecord

		'   レコードをコピー
		rec.SetRecord(GetRecord)

		'   管理項目のセット
		rec.deleteFlag = deleteFlag
		' The bookkeeping fields are not carried by the GetRecord array, so they are set directly.
		' The copy is a separate object with the same ID, delete state and key.
		rec.serialNo = serialNo

		rec.primaryKey = primaryKey

		'   コピー元のレコードポインタを返す
		CopyRecord = rec

		rec = Nothing
	End Function

End Class
