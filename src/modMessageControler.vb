''' <summary>
''' Holds the program's dialog texts. CallUserMsg maps a message ID to a fixed MsgBox text, button
''' set, icon and caption. It fills '@' markers in that text with up to three caller values through
''' composeMsg and returns the button the user pressed. An unknown ID falls through to
''' CallExceptionMsg, which shows a runtime-error box naming the source module and procedure, and
''' then to a call of modErrorUtility.Exception with 9999. CallSysErrMsg reports the pending VB Err
''' object, trims its description at the first '@' through GetDescription, and clears Err
''' afterwards, which is the only state shared between calls.
''' </summary>
Module modMessageControler

#Region " 定数 "

    ''' <summary>クラス名定数</summary>
    Private Const CLASS_NAME As String = "modMessageControler"

    ''' <summary>重度のエラーメッセージ定数</summary>
    Private Const SYS_ERR_MSG As String = "重度のエラーが発生しました。"
    ''' <summary>
    ''' Placeholder marker that composeMsg searches for and replaces; GetDescription looks for the
    ''' same character written as a literal.
    ''' </summary>
    Private Const ARG As String = "@"

#End Region

#Region " [publicメソッド]ユーザーメッセージの確認 "
    ''' <summary>
    ''' ユーザーメッセージの確認
    ''' </summary>
    ''' <param name="msgId">メッセージID</param>
    ''' <param name="value1">置換データ１</param>
    ''' <param name="value2">置換データ２</param>
    ''' <param name="value3">置換データ３</param>
    ''' <returns>選択ボタンの結果（システムID、ＷＥＢメッセージ以外の場合は結果は０）</returns>
    ''' <remarks></remarks>
    Public Function CallUserMsg(ByVal msgId As String,
                           Optional ByVal value1 As String = "",
                           Optional ByVal value2 As String = "",
                           Optional ByVal value3 As String = "") As Integer

        ' Holds MsgBox's MsgBoxResult as an Integer, for example OK = 1, Cancel = 2, Yes = 6 and
        ' No = 7; it stays 0 only when the Case Else branch runs and execution comes back here.
        Dim retKbn As Integer

        ' Each ID is matched against a literal, so a new message needs its own Case here; any
        ' other ID lands in Case Else.
        Select Case msgId
            ' Yes/No question, so callers get 6 for Yes and 7 for No.
            Case "UC_REGIST_RECORD"
                '## 表示内容を登録します。よろしいですか？
                retKbn = MsgBox("表示内容を登録します。よろしいですか？",
                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "問い合わせ")
            Case "UC_SAVE_TABLE"
                ' composeMsg puts value1 where the single '@' stands, so value1 = "学校情報" gives
                ' "学校情報への変更を保存します。よろしいですか？".
                retKbn = MsgBox(composeMsg("@への変更を保存します。よろしいですか？", value1),
                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "問い合わせ")
            Case "UC_PRINT_SOUHU_REPORT"
                retKbn = MsgBox("電子媒体ファイルを作成しました。" & vbCrLf & "送付状を印刷しますか？",
                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "問い合わせ")
            Case "UC_DO_SAVE"
                retKbn = MsgBox(composeMsg("@を保存しますか？", value1),
                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "問い合わせ")
            Case "UC_CREATED_DISK"
                '## 電子媒体ファイルを作成しました。
                retKbn = MsgBox("電子媒体ファイルを作成しました。",
                                MsgBoxStyle.Information Or MsgBoxStyle.OkOnly,
                                "情報")
            Case "UC_PRINT_REPORT"
                '## エラーは検出されませんでした。@を印刷してください。
                retKbn = MsgBox(composeMsg("エラーは検出されませんでした。" & vbCrLf & "@を印刷してください。", value1),
                                MsgBoxStyle.Information Or MsgBoxStyle.OkOnly,
                                "情報")
            ' value1 is the count as text, so "3" makes the box read "3件削除されました。".
            Case "UC_RESULT_DELETE_COUNT"
                '## @件削除されました。
                retKbn = MsgBox(composeMsg("@件削除されました。", value1),
                                MsgBoxStyle.Information Or MsgBoxStyle.OkOnly,
                                "情報")
            ' The two '@' markers are filled left to right, so value1 is the deleted count and
            ' value2 the count of rows that were not registered.
            Case "UC_RESULT_UNDELETE_COUNT"
                '## @件削除されました。" & CR_LF & "指定した行のうち @件未登録でした。
                retKbn = MsgBox(composeMsg("@件削除されました。" & vbCrLf & "指定した行のうち @件未登録でした。",
                                           value1, value2),
                                MsgBoxStyle.Information Or MsgBoxStyle.OkOnly,
                                "情報")
            Case "UC_RESULT_CLEAR_COUNT"
                '## @件取消されました。
                retKbn = MsgBox(composeMsg("@件取消されました。",
                                           value1),
                                MsgBoxStyle.Information Or MsgBoxStyle.OkOnly,
                                "情報")
            Case "UC_RESULT_UNCLEAR_COUNT"
                '## @件取消されました。" & CR_LF & "指定した行のうち @件未登録でした。
                retKbn = MsgBox(composeMsg("@件取消されました。" & vbCrLf & "指定した行のうち @件未登録でした。",
                                           value1, value2),
                                MsgBoxStyle.Information Or MsgBoxStyle.OkOnly,
                                "情報")
            ' The text is built from the application title directly rather than through
            ' composeMsg, so value1 to value3 are not used here.
            Case "UC_ALREADY_APP_OPEN"
                '## @は既に実行されています｡
                retKbn = MsgBox(My.Application.Info.Title & "は既に実行されています｡",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_NO_CHOICE_RECORD"
                '## 行が選択されていません。
                retKbn = MsgBox("行が選択されていません。",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_MULTI_CHOICE_RECORD"
                '## 行が複数選択されています。
                retKbn = MsgBox("行が複数選択されています。",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            ' Exclamation (48) Or Critical (16) is still 48 because 16 is already a bit of 48, so
            ' the exclamation icon shows. DefaultButton2 makes No the default, so pressing Enter
            ' does not confirm the delete.
            Case "UC_DELETE_RECORD"
                '## 指定した行を削除します。よろしいですか？
                retKbn = MsgBox("指定した行を削除します。よろしいですか？",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or
                                MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical,
                                "注意")
            Case "UC_CLEAR_RECORD"
                '## 指定した行を取消します。よろしいですか？
                retKbn = MsgBox("指定した行を取消します。よろしいですか？",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or
                                MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical,
                                "注意")
            Case "UC_CANCEL_RECORD"
                '## 表示内容が更新されています。登録されませんがよろしいですか？
                retKbn = MsgBox("表示内容が更新されています。登録されませんがよろしいですか？",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or
                                MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical,
                                "注意")
            Case "UC_CANCEL_TABLE"
                '## @への変更が保存されません。よろしいですか？
                retKbn = MsgBox(composeMsg("@への変更が保存されません。よろしいですか？", value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or
                                MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical,
                                "注意")
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the same value as YesNoCancel, so the
            ' box offers Yes, No and Cancel and returns 6, 7 or 2. The icon value works out to
            ' Exclamation, as for the delete prompt.
            Case "UC_SAVE_OR_CANCEL_TABLE"
                '## @への変更を保存しますか？
                retKbn = MsgBox(composeMsg("@への変更を保存しますか？", value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel Or
                                MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical,
                                "注意")
            ' The second '@' makes up the whole second line, so value2 appears as its own line
            ' under the first.
            Case "UC_ALREADY_KEY_EXIST"
                '## @に既に登録されています。" & CR_LF & "@
            retKbn = MsgBox(composeMsg("@に既に登録されています。" & vbCrLf & "@", value1, value2),
                            MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                            "注意")
            Case "UC_CHECK_TABLE"
                '## 不正な処理が発生しました。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("不正な処理が発生しました。ファイル(@)を確認してください。", value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            ' The text holds two '@' markers, so value1 and value2 are placed; value3 has no slot
            ' and composeMsg leaves it out.
            Case "UC_UNDER_TABLE_INDEX"
                '## 不正な処理が発生しました。ファイル（@）の@行目を確認してください。
                retKbn = MsgBox(composeMsg("不正な処理が発生しました。ファイル(@)の@行目を確認してください。",
                                           value1, value2, value3),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_NO_DISPLAY_LIST"
                '## 一覧が表示されていません。
                retKbn = MsgBox("一覧が表示されていません。",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            ' value1 is the record limit shown in the text; the box only informs and returns 1.
            Case "UC_NOT_CREATE_DISK"
                '## @件を超えるデータによる電子媒体ファイルの作成はできません。
                retKbn = MsgBox(composeMsg("@件を超えるデータによる電子媒体ファイルの作成はできません。",
                               value1),
                               MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                               "注意")
            Case "UC_NOT_REGIST_SCHOOL"
                '## @件を超える学校情報の登録はできません。
                retKbn = MsgBox(composeMsg("@件を超える学校情報の登録はできません。",
                                           value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_UNINSTALL_EXCEL"
                '## Excelがインストールされていません。
                retKbn = MsgBox("Excelがインストールされていません。",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_INVALID_FILENAME"
                '## ファイル名は@を指定してください。
                retKbn = MsgBox(composeMsg("ファイル名は@を指定してください。", _
                                           value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            ' value1 fills the only marker. The added second line turns the warning into a Yes/No
            ' question whose default button is No.
            Case "UC_CREATE_DISK_YESNO"
                '## 指定された@が報告期間内であるか確認してください。
                retKbn = MsgBox(composeMsg("指定された@が報告期間内であるか確認してください。" & _
                                           vbCrLf & "電子媒体ファイルを作成しますか？", _
                                           value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or
                                MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical,
                                "注意")
            Case "UC_FILE_IS_NOT_FOUND"
                '## ファイルが見つかりません。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("ファイルが見つかりません。ファイル(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_DEVICE_IS_NOT_PREPARED"
                '## デバイスが準備されていません。
                retKbn = MsgBox("デバイスが準備されていません。",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_FILE_IS_NOT_OPEN"
                '## ファイルがオープンできません。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("ファイルがオープンできません。ファイル(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_DISK_IS_NOT_PREPARED"
                '## ディスクが準備されていません。
                retKbn = MsgBox("ディスクが準備されていません。",
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_PATHNAME_IS_INVALID"
                '## パス名が無効です。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("パス名が無効です。ファイル(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_ACCESS_IS_INVALID"
                '## アクセスが無効です。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("アクセスが無効です。ファイル(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_PATH_IS_NOT_FOUND"
                '## パスが見つかりません。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("パスが見つかりません。ファイル(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_CAN'T_DISK_WRITE"
                '## ファイルの書き込みに失敗しました。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("ファイルの書き込みに失敗しました。ファイル(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_CAN'T_DISK_REWRITE"
                '## このフォルダーへアクセスするには管理者権限が必要です。フォルダー（@）を確認してください。
                retKbn = MsgBox(composeMsg("このフォルダーへアクセスするには管理者権限が必要です。" & _
                                           vbCrLf & "フォルダー(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            Case "UC_CAN'T_DISK_READ"
                '## ファイルの読み込みに失敗しました。ファイル（@）を確認してください。
                retKbn = MsgBox(composeMsg("ファイルの読み込みに失敗しました。ファイル(@)を確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            ' Only two markers exist, so value1 and value2 are shown and value3 does not appear.
            Case "VC_INVALID_PERIOD"
                '## @は電子媒体で報告できる期間を過ぎています｡@を確認したうえで、私学事業団へご連絡ください｡
                retKbn = MsgBox(composeMsg("指定された@は電子媒体で報告できる期間を過ぎています｡" + System.Environment.NewLine + _
                                           "@を確認したうえで、私学事業団へご連絡ください｡",
                                value1, value2, value3),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            ' The text contains no '@', so composeMsg returns it unchanged and value1 does not
            ' appear.
            Case "VC_LOW_AVG"
                '## 入力された報酬額が低額です。金額に誤りがないか確認してください。
                retKbn = MsgBox(composeMsg("入力された報酬額が低額です。" & vbCrLf & "金額に誤りがないか確認してください。",
                                value1),
                                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                                "注意")
            ' Fixed three-line text joined with Environment.NewLine; no caller values are used.
            Case "UC_AZA"
                retKbn = MsgBox("住所に、区画を表す「大字」「小字」「字」は使用できません。" & System.Environment.NewLine & _
                "漢字・半角カナ共に削除してください。" & System.Environment.NewLine & _
                "（地名やマンション名等の方書きには使用できます）",
                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly,
                "注意")


            ' An ID with no Case reports itself through CallExceptionMsg, naming this module and
            ' CallUserMsg, before modErrorUtility.Exception is called with 9999.
            Case Else
                '## 重度のエラーが発生しました。
                '## この操作を行うことは出来ません。
                CallExceptionMsg(CLASS_NAME, "CallUserMsg", "条件を追加してください。")
                modErrorUtility.Exception(9999)
        End Select
        ' Callers compare this against MsgBoxResult values; for OK-only boxes it is 1 once the
        ' user closes the box.
        Return retKbn
    End Function

#End Region

#Region " [publicメソッド]例外エラーメッセージの確認 "
    ''' <summary>
    ''' 例外エラーメッセージの確認
    ''' </summary>
    ''' <param name="modName">発生元モジュール名</param>
    ''' <param name="procName">発生元プロシージャ名</param>
    ''' <param name="message">補足メッセージ重度のエラーが発生しました。</param>
    ''' <remarks></remarks>
    Public Sub CallExceptionMsg(ByVal modName As String,
                                ByVal procName As String,
                                Optional ByVal message As String = SYS_ERR_MSG)

        Dim strMsg As String

        ' Lines are separated by vbCr alone, and the supplementary message goes on the last line
        ' after a tab.
        strMsg = "実行時エラーです。" & vbCr
        strMsg = strMsg & "発生元は、" & modName & " : " & procName & "です。" & vbCr
        strMsg = strMsg & vbTab & message
        MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "注意")

    End Sub

#End Region

#Region " [publicメソッド]システムエラーメッセージの確認 "
    ''' <summary>
    ''' システムエラーメッセージの確認
    ''' </summary>
    ''' <param name="modName">発生元モジュール名</param>
    ''' <param name="procName">発生元プロシージャ名</param>
    ''' <param name="message">補足メッセージ 重度のエラーが発生しました。</param>
    ''' <remarks></remarks>
    Public Sub CallSysErrMsg(ByVal modName As String,
                             ByVal procName As String,
                             Optional ByVal message As String = SYS_ERR_MSG)

        ' Reports only when an error is pending in Err. Number 9999, the value CallUserMsg passes
        ' to modErrorUtility.Exception, is skipped and left uncleared, as is a Number of 0.
        If Err().Number <> 0 And Not Err().Number = 9999 Then

            Dim strMsg As String

            ' The error number comes first, so the box shows the raw Err code alongside the
            ' trimmed description below it.
            strMsg = "システムエラー（#" & CStr(Err().Number) & "）です。" & vbCr

            ' Only the part of the description before any '@' is shown, through GetDescription.
            strMsg = strMsg & vbTab & GetDescription(Err().Description) & vbCr

            strMsg = strMsg & "発生元は、" & modName & " : " &
                     procName & "です。" & vbCr

            strMsg = strMsg & vbTab & message
            MsgBox(strMsg, MsgBoxStyle.Critical Or
                   MsgBoxStyle.OkOnly, "システムエラー")

            ' Clearing Err resets Number to 0, so a second call for the same error shows nothing.
            Err.Clear()

        End If
    End Sub
#End Region

#Region "[privateメソッド]Errorメッセージの旧書式を削除する"
    ''' <summary>
    ''' Errorメッセージの旧書式を削除する
    ''' </summary>
    ''' <param name="description">エラーメッセージ</param>
    ''' <returns>Errorメッセージの旧書式を削除した文言</returns>
    ''' <remarks></remarks>
    Private Function GetDescription(ByVal description As String) As String
        ' InStr gives the 1-based position of the first '@', or 0 when there is none, including
        ' for an empty description. CShort raises an overflow if that position exceeds 32767.
        Dim nPos As Int16 : nPos = CShort(InStr(description, "@"))
        If nPos = 0 Then
            GetDescription = description
        Else
            ' Keeps the characters before the marker. In "Disk full@abc" the '@' is at 10, so the
            ' first 9 characters give "Disk full"; a leading '@' yields an empty string.
            GetDescription = Mid(description, 1, nPos - 1)
        End If
    End Function
#End Region

#Region " [privateメソッド]メッセージの置換 "
    ''' <summary>
    ''' メッセージの置換
    ''' </summary>
    ''' <param name="orgMsg">原文</param>
    ''' <param name="value1">置換文字列１</param>
    ''' <param name="value2">置換文字列２</param>
    ''' <param name="value3">置換文字列３</param>
    ''' <returns>置換された文字列</returns>
    ''' <remarks></remarks>
    Private Function composeMsg(ByVal orgMsg As String,
                                Optional ByVal value1 As String = "",
                                Optional ByVal value2 As String = "",
                                Optional ByVal value3 As String = "") As String

        ' Output is built piece by piece, with literal segments of orgMsg interleaved with the
        ' values.
        Dim msg As String = ""

        ' startPos is the 1-based index where scanning resumes, pos is the last '@' found, and
        ' cntArg says which value the next '@' receives.
        Dim startPos As Int16 = 1
        Dim pos As Int16 = 1
        Dim cntArg As Int16 = 1

        ' pos starts at 1 only to enter the loop. The loop ends once InStr finds no further marker
        ' and the tail has been appended.
        While Not (pos < 1)

            ' InStr returns 0 when no '@' remains at or after startPos, which includes startPos
            ' being past the end or orgMsg being empty.
            pos = CShort(InStr(startPos, orgMsg, ARG))

            ' With no marker left, everything from startPos to the end is appended; if startPos is
            ' past the end, Mid returns an empty string.
            If pos < 1 Then
                '## 置換文字なし
                msg = msg & (Mid(orgMsg, startPos))
            Else
                ' Copies the text between the previous marker and this one; a marker sitting
                ' exactly at startPos copies nothing.
                msg = msg & (Mid(orgMsg, startPos, pos - startPos))
                ' Markers are filled strictly left to right: the first '@' gets value1, the second
                ' value2 and the third value3. A fourth or later marker matches no Case and is
                ' removed without replacement.
                Select Case cntArg
                    Case 1
                        msg = msg & (value1)
                    Case 2
                        msg = msg & (value2)
                    Case 3
                        msg = msg & (value3)
                End Select
                cntArg = CShort(cntArg + 1)
                ' Scanning resumes just after the marker in orgMsg, so an '@' inside a value is
                ' never treated as a marker. For "@件削除されました。" with value1 "5": pos 1 appends ""
                ' then "5" and sets startPos to 2; the next InStr gives 0 and appends the rest,
                ' giving "5件削除されました。".
                startPos = CShort(pos + Len(ARG))
            End If
        End While

        Return msg

    End Function

#End Region

End Module
