Friend Class clsValidateException

	Private Const CLASS_NAME As String = "clsValidateException"
	''' <summary>
	''' composeMsg finds placeholders with InStr and skips past each one using Len(ARG), so a longer
	''' marker would still be handled correctly.
	''' </summary>
	Private Const ARG As String = "@" 'ユーザにメッセージを出力する際のパラメータ置換文字

	'エラーデータ要素
	Public todokede As String         'UP届書種類
	Public recordRowNo As String      'レコードの行
	Public recordKubun As String      'レコード区分
	''' <summary>
	''' One-based Collection of finished message strings. It is created in the constructor, so it is
	''' never Nothing after New. Messages are only added, never removed, so it keeps growing for the
	''' life of the object.
	''' </summary>
	Public errorList As Collection	'エラー配列。

	'初期化
	Private Sub Class_Initialize_Renamed()
		todokede = ""
		recordRowNo = ""
		recordKubun = ""
		errorList = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		' Initialization must run here so that errorList exists before the first SetErrorMsg or
		' IsError_Renamed call.
		Class_Initialize_Renamed()
	End Sub

	'【処理】
	'   エラーコードをキーとしてエラーメッセージ取得
	Public Function GetErrorMsg(ByVal errMsgId As String) As String
		' The number of "@" markers in a template sets how many of value1..value5 are used.
		' VC_PAS_INPUT uses three and VC_RECORD_LINE2 uses five. Templates with none, such as
		' VC_SCHOOL_NO, ignore any values passed in.
		Select Case errMsgId
			Case "VC_NO_PARAM" : GetErrorMsg = ARG & "が入力されていません。"
			Case "VC_OVER_LENGTH_NUM" : GetErrorMsg = ARG & "は" & ARG & "文字以内で指定してください。"
			Case "VC_HANKAKU" : GetErrorMsg = ARG & "には半角文字を使用してください。"
			Case "VC_ZENKAKU" : GetErrorMsg = ARG & "には全角文字を使用してください。"
			Case "VC_ALNUM" : GetErrorMsg = ARG & "には半角英数字を使用してください。"
			Case "VC_HANKAKU_KATAKANA" : GetErrorMsg = ARG & "には半角カタカナを使用してください。"
			Case "VC_HANKAKU_NUMERIC" : GetErrorMsg = ARG & "には半角数字を使用してください。"
			Case "VC_HANKAKU_ALPHA" : GetErrorMsg = ARG & "には半角英字を使用してください。"
			Case "VC_INVALID" : GetErrorMsg = ARG & "が不正です。"
			Case "VC_JUST_LENGTH_NUM" : GetErrorMsg = ARG & "は" & ARG & "桁で指定してください。"
			Case "VC_NO_CHOICE" : GetErrorMsg = ARG & "が選択されていません。"
			Case "VC_TRIM_SPACE" : GetErrorMsg = ARG & "の前後にはスペースを入力できません。"
			Case "VC_DOUBLE_SPACE" : GetErrorMsg = ARG & "にはスペースを連続して入力できません。"
			Case "VC_DIVIDE_SPACE" : GetErrorMsg = ARG & "は、姓と名の間にスペースを入力してください。"
			Case "VC_SINGLE_DIVIDE_SPACE" : GetErrorMsg = ARG & "は、姓と名の間にスペースを１つのみ入力してください。"
			Case "VC_PAS_INPUT" : GetErrorMsg = ARG & "は、" & ARG & "文字以上" & ARG & "文字以内で入力してください。"
			Case "VC_NEW_DATE" : GetErrorMsg = ARG & "は" & ARG & "以降の日付を指定してください。"
			Case "VC_OLD_DATE" : GetErrorMsg = ARG & "は" & ARG & "以前の日付を指定してください。"
			Case "VC_NEW_DATE2" : GetErrorMsg = ARG & "は" & ARG & "より後の日付を指定してください。"
            Case "VC_HANKAKU_NUMBER_SYMBOL" : GetErrorMsg = ARG & "には半角数字、半角記号を使用してください。"
            Case "VC_HANKAKU_NUMBER_ZENKAKU" : GetErrorMsg = ARG & "には半角数字、全角文字を使用してください。"
            Case "VC_SCHOOL_NO" : GetErrorMsg = "学校記号番号は県コード(01～47)、学種(A～K)、学校番号(0001～9999)の範囲で入力してください。"

			Case "VC_HANKAKU_KANA_SYMBOL" : GetErrorMsg = ARG & "には半角カナ、半角記号を使用してください。"
			Case "VC_HANKAKU_NUMBER_HAIHUN" : GetErrorMsg = ARG & "には半角数字、マイナス(-)を使用してください。"
			Case "VC_TEL_NO" : GetErrorMsg = ARG & "には半角数字、マイナス(-)、括弧(()、())を使用してください。"
			Case "VC_KANA_NAME" : GetErrorMsg = ARG & "には半角カナ大文字、マイナス(-)、半角スペースを使用してください。"
			Case "VC_KANA_ADDRESS" : GetErrorMsg = ARG & "には半角カナ大文字、半角英大文字、半角数字、マイナス(-)を使用してください。"

			Case "VC_INPUT1" : GetErrorMsg = ARG & "には" & ARG & "を使用してください。"
			Case "VC_INPUT2" : GetErrorMsg = ARG & "の1文字目には" & ARG & "を使用できません。"
			Case "VC_INPUT3" : GetErrorMsg = ARG & "では" & ARG & "の後に" & ARG & "を使用できません。"
			Case "VC_INPUT4" : GetErrorMsg = ARG & "には" & ARG & "を連続して入力できません。"
			Case "VC_INVALID_KENCODE" : GetErrorMsg = ARG & "には01～47の半角数字を使用してください。"
			Case "VC_INVALID_SCHOOLTYPE" : GetErrorMsg = ARG & "にはA～Kの半角英大文字を使用してください。"
			Case "VC_INVALID_SCHOOLNO" : GetErrorMsg = ARG & "には0001～9999の半角数字を使用してください。"
			Case "VC_MEMBER_NO" : GetErrorMsg = "個人番号には00001～99999の半角数字を使用してください。"
			Case "VC_FULL_ZENKAKU_KAIJI1&2" : GetErrorMsg = ARG & "には全角文字(漢字は第一、第二水準のみ)を使用してください。"
			Case "VC_AVG_ZERO" : GetErrorMsg = ARG & "が0円の報告はできません｡"
			Case "VC_SIKYU_ZERO" : GetErrorMsg = ARG & "が0円の場合は登録の必要はありません。"
			Case "VC_NOT_ALL9" : GetErrorMsg = "4、5、6月報酬月額合計の平均額は9999999の登録はできません。"
			Case "VC_AVG_ALL9" : GetErrorMsg = ARG & "が9999999円の報告はできません。"
			Case "VC_NOT_READY_DRIVE" : GetErrorMsg = ARG & ":ドライブに電子媒体を入れてください。"
			Case "VC_NOTHING_FILE" : GetErrorMsg = "電子媒体ファイルが見つかりません。"
			Case "VC_FILE_ERROR" : GetErrorMsg = "１つの電子媒体には１つのファイルのみとしてください。"
			Case "VC_RECORD_ERROR" : GetErrorMsg = "レコードが不正です。"
			Case "VC_DAIHYOURECORD_LINE" : GetErrorMsg = "代表校レコードは1行目に設定してください。"
			Case "VC_RECORD_LINE" : GetErrorMsg = ARG & "は" & ARG & "又は" & ARG & "の次に設定してください。"
			Case "VC_RECORD_LINE2" : GetErrorMsg = ARG & "は" & ARG & "又は" & ARG & "又は" & ARG & "又は" & ARG & "の次に設定してください。"
			Case "VC_UNSAME" : GetErrorMsg = ARG & "と" & ARG & "の" & ARG & "は同じ値を設定してください。"
			Case "VC_MONTH_SALARY" : GetErrorMsg = ARG & "は基本給等、現物給与、非固定的給与の合計を設定してください。"
			Case "VC_UNSAME_SCHOOLNO" : GetErrorMsg = "本機能に登録された代表校の学校記号番号と、電子媒体の代表校レコードの学校記号番号が異なります。"
			Case "VC_NOT_IN_ANYTHING" : GetErrorMsg = ARG & "を空にしてください。"
			Case "VC_NOT_MANY_SELECT" : GetErrorMsg = "異動内容に" & ARG & "が選択された際、" & ARG & "の複数選択はできません。"
			Case "VC_MULTI_SHCOOL_SIGN" : GetErrorMsg = "代表校が複数校指定されています。代表校を1校指定してください。"
			Case "VC_NO_SHCOOL_SIGN" : GetErrorMsg = "代表校が指定されていません。代表校を1校指定してください。"
			Case "VC_CASE_DISK_LASTRECORD_TODOKEDE" : GetErrorMsg = "最終管理レコードが設定されていません。"
			Case "VC_CASE_DISK_LASTRECORD_DAIHYOU" : GetErrorMsg = "先頭管理レコード、" & ARG & "、最終管理レコードが設定されていません。"
			Case "VC_CASE_DISK_LASTRECORD_TOP" : GetErrorMsg = ARG & "、最終管理レコードが設定されていません。"
			Case "VC_OVER_RECORD_MAX" : GetErrorMsg = ARG & "件を超えるデータによる報告はできません。"
			Case "VC_EMPTY_FILE" : GetErrorMsg = "ファイルが空です。"
			Case "VC_INVALID_FIRST_RECORD" : GetErrorMsg = ARG & "は1行目に設定できません。"
			Case "VC_ALREADY_KEY_EXIST" : GetErrorMsg = ARG & "は既に登録されています。"
			Case "VC_DISK_TYPE_UNNORMAL" : GetErrorMsg = "電子媒体ファイルの属性が隠しファイルに設定されています。"
			Case "VC_SOUHUJYOU_TEMPLATE_NOTHING" : GetErrorMsg = ARG & "に送付状.xlsが存在しません。"
			Case "VC_OVER_LENGTH_GAKU" : GetErrorMsg = ARG & "が" & ARG & "桁以内になるように基本給等、現物給与、非固定的給与を設定してください。"
			Case "VC_UNFORMAT_DISK" : GetErrorMsg = ARG & "をフォーマットしてください。"
			Case "VC_UNSAME_NENDO" : GetErrorMsg = ARG & "は他の先頭管理レコードの" & ARG & "と同じ年度内で指定してください。"
			Case "VC_INVALID_CR" : GetErrorMsg = "改行は設定できません｡"
			Case "VC_INVALID_ITEM_NUM" : GetErrorMsg = "項目数が不正です｡"
			Case "VC_INVALID_IDOCODE" : GetErrorMsg = "異動コードが不正です｡"

			' Environment.NewLine inside a template makes that one message span two lines in the
			' dialog built by CallErrorMessage.
			Case "VC_INVALID_PERIOD" : GetErrorMsg = "指定された" & ARG & "は電子媒体で報告できる期間を過ぎています｡" & System.Environment.NewLine & ARG & "を確認したうえで、私学事業団へご連絡ください｡"
            Case "VC_LOW_AVG" : GetErrorMsg = "入力された報酬額が低額です。" & System.Environment.NewLine & "金額に誤りがないか確認してください。"
			Case "VC_SYUTOKU_TEL" : GetErrorMsg = "資格取得報告作成には学校情報の電話番号下４桁が数値である必要があります。" & System.Environment.NewLine & "学校情報登録にて電話番号を修正してください。"
			Case "VC_INVALID_AGE" : GetErrorMsg = "15歳未満及び80歳以上は資格取得報告の対象となりません。"
			Case "VC_KIHON_ZERO" : GetErrorMsg = ARG & "が0円の場合、" & ARG & "の対象になりません。"
			Case "VC_LOW_GAKU" : GetErrorMsg = ARG & "が" & ARG & "円以上になるように基本給等、現物給与、非固定的給与を設定してください。"
			Case "VC_ZEN_SCHOOL_NO" : GetErrorMsg = "前任校と後任校が同一の学校記号番号に継続資格取得報告はできません。"
			Case "VC_SYUTOKU_CONSISTENCY" : GetErrorMsg = "取得年月日が相違する報告は、媒体を年月日ごとに分けてください。"
			Case "VC_AZA" : GetErrorMsg = "住所に区画を表す「大字」「小字」「字」が使用されていないか確認してください。"

			' For an unknown ID, the error is reported and logged with code 9999. The function
			' result is never assigned on this path, so if these calls return, GetErrorMsg returns
			' Nothing rather than a template.
			Case Else
				Call modMessageControler.CallExceptionMsg(CLASS_NAME, "getErrorMsg", "条件を追加してください。")
				'エラーログ出力
				Call modErrorUtility.Exception(9999)
		End Select

	End Function

	'【処理】
	'   エラーメッセージセット。
	'   エラーデータの配列にエラーメッセージを追加する。
	Public Sub SetErrorMsg(ByVal errMsgId As String, Optional ByVal value1 As String = "", Optional ByVal value2 As String = "", Optional ByVal value3 As String = "", Optional ByVal value4 As String = "", Optional ByVal value5 As String = "")
		' The message is composed before it is stored, so errorList holds ready-to-show text.
		' Values not supplied default to "".
		Call errorList.Add(composeMsg(GetErrorMsg(errMsgId), value1, value2, value3, value4, value5))
	End Sub

	'【処理】
	'   エラーメッセージのパラメータ@と置換文字列を組み合わせて一つの
	'   文字列を作成して、メッセージを出力する。
	Public Function composeMsg(ByVal orgMsg As String, ByVal value1 As String, ByVal value2 As String, ByVal value3 As String, ByVal value4 As String, ByVal value5 As String) As String
		Dim oneLine As String = ""    'エラー出力メッセージ
		Dim start As Short = 1        'パラメータ文字列の検索先頭位置
		Dim point As Short = 1        'パラメータの位置
		' Counts placeholders as they are filled. From the sixth "@" onward no Case matches, so
		' the marker is dropped and nothing is inserted in its place.
		Dim cnt As Short              'パラメータ置換回数

		cnt = 1
		' point starts at 1, so the body runs at least once. The loop ends on the pass where InStr
		' finds no further "@".
		Do Until point < 1
			' Example with "@は@文字以内で指定してください。", value1 "氏名" and value2 "20". In the first pass,
			' point=1, the empty prefix is copied, "氏名" is appended and start becomes 2. In the
			' second pass, point=3, "は" is copied, "20" is appended and start becomes 4. In the
			' third pass, point=0 and the rest is copied from 4. The result is
			' "氏名は20文字以内で指定してください。".
			point = InStr(start, orgMsg, ARG)
			If point < 1 Then
				' When start is past the end, for a template ending in "@", Mid returns "" and
				' nothing more is added.
				oneLine = oneLine & Mid(orgMsg, start)
			Else
				oneLine = oneLine & Mid(orgMsg, start, point - start)
				Select Case cnt
					Case 1
						oneLine = oneLine & value1
					Case 2
						oneLine = oneLine & value2
					Case 3
						oneLine = oneLine & value3
					Case 4
						oneLine = oneLine & value4
					Case 5
						oneLine = oneLine & value5
				End Select
				cnt = cnt + 1
				' Searching always resumes in orgMsg after the marker, never in oneLine. So an "@"
				' inside an inserted value is not treated as a placeholder.
				start = point + Len(ARG)
			End If
		Loop
		composeMsg = oneLine
	End Function

	'【処理】
	'   クラスの保持するエラーデータの配列からエラーメッセージを
	'   組み立てて呼び出し元に戻す。
	Public Sub CallErrorMessage()
		Dim i As Integer
		Dim oneLine As String = "" '--画面出力用メッセージ
		' When no messages have been collected, no dialog is shown.
		If IsError_Renamed() Then
			For i = 1 To errorList.Count
				' Each message, including the last, is followed by a carriage return, so each one
				' gets its own line in the box.
				oneLine = oneLine & errorList.Item(i) & Chr(13)
			Next

			' errorList is not cleared after display, so a second call shows the same messages
			' again along with any added since.
			MsgBox(oneLine, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "注意")
		End If
	End Sub

	'【処理】
	'   エラーデータの配列にエラーが登録されているか否かを判断する
	Public Function IsError_Renamed() As Boolean
		If errorList.Count > 0 Then
			IsError_Renamed = True
		Else
			IsError_Renamed = False
		End If
	End Function

End Class
