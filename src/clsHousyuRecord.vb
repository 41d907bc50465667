Option Strict Off
Option Explicit On

''' <summary>
''' One contact-form record. Its 24 data fields are exchanged as an array by GetRecord and
''' SetRecord. The delete flag, serial number, primary key and registration flag are kept outside
''' that array.
''' </summary>
Friend Class clsHousyuRecord

	'******************************************************************************
	' * システム名    : 介護保険資格異動システム
	' * サブシステム名: 訪問介護給付費(訪問)連絡票
	' * コンポーネント: 訪問介護給付費(訪問)連絡票
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 介護保険資格異動システムの訪問介護給付費(訪問)連絡票レコードを
	' *                 処理するクラスモジュール
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************

	''' <summary>
	''' クラス名
	''' </summary>
	''' <remarks></remarks>
	Private Const CLASS_NAME As String = "clsHousyuRecord"

	' *****************************************************************************
	' *    定数
	' *****************************************************************************
	' *****************************************************************************
	' *    private変数
	' *****************************************************************************

	''' <summary>
	'''	削除フラグ
	''' </summary>
	''' <remarks></remarks>
	Public deleteFlag As Boolean

	''' <summary>
	'''	シリアル番号
	''' </summary>
	''' <remarks></remarks>
	Public serialNo As Integer

	''' <summary>
	'''	一意キー
	''' </summary>
	''' <remarks></remarks>
	Public primaryKey As String

	''' <summary>
	'''	登録対象フラグ
	''' </summary>
	''' <remarks></remarks>
	Public registFlag As Boolean

	''' <summary>
	'''	処理年月
	''' </summary>
	''' <remarks></remarks>
	Public selectYM As String

	''' <summary>
	'''	異動コード
	''' </summary>
	''' <remarks></remarks>
	Public IdoCode As String

	''' <summary>
	'''	保険者番号
	''' </summary>
	''' <remarks></remarks>
	Public SchoolNo As String

	''' <summary>
	'''	被保険者番号
	''' </summary>
	''' <remarks></remarks>
	Public MemberNo As String

	''' <summary>
	'''	カナ氏名
	''' </summary>
	''' <remarks></remarks>
	Public MemberNameKana As String

	''' <summary>
	'''	生年月日
	''' </summary>
	''' <remarks></remarks>
	Public BirthGymd As String

	''' <summary>
	'''	１月前_基準月
	''' </summary>
	''' <remarks></remarks>
	Public BaseGym1 As String

	''' <summary>
	'''	１月前_基本夜間
	''' </summary>
	''' <remarks></remarks>
	Public Kihon1 As String

	''' <summary>
	'''	１月前_減算
	''' </summary>
	''' <remarks></remarks>
	Public Genbutu1 As String

	''' <summary>
	'''	１月前_非訪問
	''' </summary>
	''' <remarks></remarks>
	Public Hikotei1 As String

	''' <summary>
	'''	１月前_総合計
	''' </summary>
	''' <remarks></remarks>
	Public Total1 As String

	''' <summary>
	'''	２月前_基準月
	''' </summary>
	''' <remarks></remarks>
	Public BaseGym2 As String

	''' <summary>
	'''	２月前_基本夜間
	''' </summary>
	''' <remarks></remarks>
	Public Kihon2 As String

	''' <summary>
	'''	２月前_減算
	''' </summary>
	''' <remarks></remarks>
	Public Genbutu2 As String

	''' <summary>
	'''	２月前_非訪問
	''' </summary>
	''' <remarks></remarks>
	Public Hikotei2 As String

	''' <summary>
	'''	２月前_総合計
	''' </summary>
	''' <remarks></remarks>
	Public Total2 As String

	''' <summary>
	'''	３月前_基準月
	''' </summary>
	''' <remarks></remarks>
	Public BaseGym3 As String

	''' <summary>
	'''	３月前_基本夜間
	''' </summary>
	''' <remarks></remarks>
	Public Kihon3 As String

	''' <summary>
	'''	３月前_減算
	''' </summary>
	''' <remarks></remarks>
	Public Genbutu3 As String

	''' <summary>
	'''	３月前_非訪問
	''' </summary>
	''' <remarks></remarks>
	Public Hikotei3 As String

	''' <summary>
	'''	３月前_総合計
	''' </summary>
	''' <remarks></remarks>
	Public Total3 As String

	''' <summary>
	'''	平均介護度
	''' </summary>
	''' <remarks></remarks>
	Public Average As String

	''' <summary>
	'''	作成年月日
	''' </summary>
	''' <remarks></remarks>
	Public createGymd As String

	''' <summary>
	'''	バージョン
	''' </summary>
	''' <remarks></remarks>
	Public version As String

	' ******************************************************************************
	' * イベント名    : SetRecord
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 自クラスのフィールドに値をコピーする
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : recArray As Object
	' * 戻り値        : 処理結果(rcNormal:正常終了 rcSystemError:項目数不正)
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function SetRecord(ByVal recArray As Object) As modPublic.rtnCodeConstants

		'項目数チェック
		If GetArraySize(recArray, 1) <> 24 Then

			'項目数不正
			SetRecord = rtnCodeConstants.rcSystemError
			' On a wrong item count, no field is changed.
			Exit Function
		End If

		' Indexes must match GetRecord one for one. With Option Strict Off, each element is
		' converted to String on assignment. Flags, serialNo and primaryKey are not touched, so
		' callers must rebuild the key with SetPrimaryKey when key fields may have changed.
		selectYM = recArray(0)
		IdoCode = recArray(1)
		SchoolNo = recArray(2)
		MemberNo = recArray(3)
		MemberNameKana = recArray(4)
		BirthGymd = recArray(5)
		BaseGym1 = recArray(6)
		Kihon1 = recArray(7)
		Genbutu1 = recArray(8)
		Hikotei1 = recArray(9)
		Total1 = recArray(10)
		BaseGym2 = recArray(11)
		Kihon2 = recArray(12)
		Genbutu2 = recArray(13)
		Hikotei2 = recArray(14)
		Total2 = recArray(15)
		BaseGym3 = recArray(16)
		Kihon3 = recArray(17)
		Genbutu3 = recArray(18)
		Hikotei3 = recArray(19)
		Total3 = recArray(20)
		Average = recArray(21)
		createGymd = recArray(22)
		version = recArray(23)

		'処理成功
		SetRecord = rtnCodeConstants.rcNormal
	End Function

	' ******************************************************************************
	' * イベント名    : GetRecord
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 自クラスフィールドの値を配列に取り込む
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 自クラスフィールドの配列
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function GetRecord() As Object

		' An upper bound of 23 gives the 24 slots that SetRecord checks for.
		Dim recArray(23) As Object

		recArray(0) = selectYM
		recArray(1) = IdoCode
		recArray(2) = SchoolNo
		recArray(3) = MemberNo
		recArray(4) = MemberNameKana
		recArray(5) = BirthGymd
		recArray(6) = BaseGym1
		recArray(7) = Kihon1
		recArray(8) = Genbutu1
		recArray(9) = Hikotei1
		recArray(10) = Total1
		recArray(11) = BaseGym2
		recArray(12) = Kihon2
		recArray(13) = Genbutu2
		recArray(14) = Hikotei2
		recArray(15) = Total2
		recArray(16) = BaseGym3
		recArray(17) = Kihon3
		recArray(18) = Genbutu3
		recArray(19) = Hikotei3
		recArray(20) = Total3
		recArray(21) = Average
		recArray(22) = createGymd
		recArray(23) = version

		'自フィールドの値を配列に設定する
		GetRecord = recArray.Clone
	End Function

	' ******************************************************************************
	' * プロパティ名  : ID
	' * クラス名      : clsHousyuRecord
	' * 機能名        : シリアルNO
	' * 機能概要      : 
	' * 備考          : 
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Property ID() As Integer
		Get
			'ID取得
			ID = serialNo
		End Get
		Set(ByVal Value As Integer)
			' Changing ID does not re-key a record already held in a list; the collection key is
			' set separately.
			serialNo = Value
		End Set
	End Property

	' ******************************************************************************
	' * プロシージャ名: GetPrimaryKey
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 自クラスのインスタンスを一意に識別するキーを返す
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 自クラスインスタンスの一意キー
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function GetPrimaryKey() As String

		' Returns the key as last built by SetPrimaryKey; it is not recomputed from the current
		' fields.
		GetPrimaryKey = primaryKey
	End Function

	' ******************************************************************************
	' * プロシージャ名: SetPrimaryKey
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 自クラスのインスタンスを一意に識別するキーを設定する
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : なし
	' * 作成日        : 2010/08/31
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub SetPrimaryKey()

		' Fields are joined with no separator. For example, "1", "23", "4" and "12", "3", "4" both
		' give "1234". Keys therefore stay distinct only while each field keeps a fixed width.
		primaryKey = selectYM & SchoolNo & MemberNo
	End Sub

	' ******************************************************************************
	' * プロシージャ名: SetDelete
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 削除フラグをたてる
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : なし
	' * 作成日        : 2010/09/01
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub SetDelete()

		'削除フラグをたてる
		deleteFlag = True
	End Sub

	' ******************************************************************************
	' * プロシージャ名: ResetDelete
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 削除フラグをおろす
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : なし
	' * 作成日        : 2010/09/01
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub ResetDelete()

		'削除フラグ初期化
		deleteFlag = False
	End Sub

	' ******************************************************************************
	' * プロシージャ名: IsDelete
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 削除フラグの検査
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 削除フラグ
	' * 作成日        : 2010/09/01
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function IsDelete() As Boolean

		IsDelete = deleteFlag
	End Function

	' ******************************************************************************
	' * プロシージャ名: SetRegist
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 登録フラグの設定
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : newRegistFlag As Boolean
	' * 戻り値        : なし
	' * 作成日        : 2010/09/02
	' * 変更履歴      : 
	' ******************************************************************************
	Public Sub SetRegist(ByVal newRegistFlag As Boolean)

		registFlag = newRegistFlag
	End Sub

	' ******************************************************************************
	' * プロシージャ名: IsRegist
	' * クラス名      : clsHousyuRecord
	' * 機能名        : 登録フラグの検査
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 登録フラグ
	' * 作成日        : 2010/09/02
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function IsRegist() As Boolean

		IsRegist = registFlag
	End Function

	' ******************************************************************************
	' * プロシージャ名: CopyRecord
	' * クラス名      : clsHousyuRecord
	' * 機能名        : クラスインスタンスのコピーを返す
	' * 機能概要      : 
	' * 備考          : 
	' * 引数          : なし
	' * 戻り値        : 
	' * 作成日        : 2010/09/20
	' * 変更履歴      : 
	' ******************************************************************************
	Public Function CopyRecord() As clsHousyuRecord

		Dim rec As New clsHousyuRecord

		Call rec.SetRecord(GetRecord())
		' SetRecord copies only the 24 data fields. The flags, serial number and key are copied
		' here so the result is an exact, independent duplicate.
		rec.deleteFlag = Me.deleteFlag
		rec.serialNo = Me.serialNo
		rec.primaryKey = Me.primaryKey
		rec.registFlag = Me.registFlag

		CopyRecord = rec

		'リソースの解放
		rec = Nothing
	End Function
End Class
