' Collects shared helpers for a Windows Forms program. Some configure and show open, save and
' page-setup dialogs. Others validate or reshape input strings such as office numbers, postal
' codes, phone numbers, names with spaces, and era-coded dates laid out as G, YY, MM and DD by
' fixed position. A group of deadline checks compare today against windows built from converted
' request dates. Other helpers search the module-level g_schoolList collection or modCode tables,
' and copy, filter or de-duplicate Collection rows and ListBox items. Option Strict Off lets the
' Object-typed dialog, row arrays and mixed String/number comparisons below be resolved by late
' binding at run time.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Module modCommonUtility

    Private Const CLASS_NAME As String = "modCommonUtility"

    '-----------------------------------------------------------
    ' ファイルオープンダイアログ呼び出し関数
    '     ダイアログオブジェクトを引数に受け、ダイアログの結果を返す
    ' 引数 : dlgObj : ダイアログオブジェクト
    '   選択されたファイル名を返す
    '-----------------------------------------------------------
    Public Function CallFileOpenDialog(ByRef dlgObj As Object) As String

        ' The dialog is late bound, so any object exposing DialogTitle, CancelError, Filter,
        ' ShowOpen and fileName works here; a missing member raises a run-time error at the line
        ' that uses it.
        With dlgObj
            .DialogTitle = "開く"
            .CancelError = False
            .Filter = "すべてのﾌｧｲﾙ (*.*)|*.*"

            Call .ShowOpen

            ' Len of Nothing is 0 in Visual Basic, so both an empty and an unset file name produce
            ' the empty string result.
            If Len(.fileName) = 0 Then
                CallFileOpenDialog = ""
            Else
                CallFileOpenDialog = .fileName
            End If
        End With

    End Function

    '-----------------------------------------------------------
    ' ファイルセーブダイアログ呼び出し関数
    '     ダイアログオブジェクトを引数に受け、ダイアログの結果を返す
    ' 引数:dlgObj
    '   SaveFileDialogオブジェクト
    ' 引数:fileName
    '   初期表示する保存ファイル名
    ' 引数:initDir
    '   初期表示するフォルダ名
    ' 返り値:
    '   選択、入力されたファイル名(初期表示以外で設定されるファイル名)
    '-----------------------------------------------------------
    Public Function CallFileSaveDialog(ByRef dlgObj As System.Windows.Forms.SaveFileDialog, _
                                       ByVal fileName As String, _
                                       ByVal initDir As String) As String

        Const PROC_NAME As String = "CallFileSaveDialog"
        Dim errObj As errObjType

        'エラー処理
        On Error GoTo ErrorHandler

        With dlgObj
            .Title = "保存"
            ' Pre-fills the suggested name; the dialog returns whatever the user finally confirms,
            ' which may differ from this value.
            .FileName = fileName
            ' Two filter entries: CSV files and all files. FilterIndex is 1-based, so the next
            ' line makes the CSV entry the default.
            .Filter = "csv(*.csv)|*.csv|すべて(*.*)|*.*"
            .FilterIndex = 1
            .InitialDirectory = initDir
            ' With OverwritePrompt on, choosing an existing file asks for confirmation before the
            ' dialog can return OK.
            .OverwritePrompt = True

            ' Any result other than OK, such as Cancel or closing the window, yields an empty
            ' string, so callers test for "" to detect that nothing was chosen.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                CallFileSaveDialog = ""
                Exit Function
            End If
        End With

        ' SaveFileDialog.FileName holds the full path the user confirmed, not only the name
        ' pre-filled above.
        CallFileSaveDialog = dlgObj.FileName

' Shared exit point, reached by Resume from the error handler once error 32755 has been absorbed.
EndRoutine:
        Exit Function

ErrorHandler:

        ' SaveError fills errObj first, so the number tested next comes from the error that
        ' triggered the jump.
        Call SaveError(errObj)

        ' Error 32755 is cleared and turned into the same empty result as a cancelled dialog;
        ' every other error number goes on to ThrowError.
        If errObj.Number = 32755 Then
            Err.Clear()
            CallFileSaveDialog = ""
            Resume EndRoutine
        End If

        Call ThrowError(errObj)

    End Function
    '-----------------------------------------------------------
    ' ファイルページ設定呼び出し関数
    '     ダイアログオブジェクトを引数に受け、ダイアログの結果を返す
    ' 引数:dlgObj
    '   PageSetupDialogオブジェクト
    '-----------------------------------------------------------
    Public Sub CallFilePageSetupDialog(ByRef dlgObj As Object)

        ' On Error Resume Next skips any error raised while configuring or showing the dialog, so
        ' the Sub always returns without raising. Callers read any settings back from dlgObj
        ' itself.
        On Error Resume Next
        With dlgObj
            .DialogTitle = "ﾍﾟｰｼﾞ設定"
            .CancelError = True
            Call .ShowPrinter
        End With

    End Sub
    '-----------------------------------------------------------
    ' 桁数チェック関数
    '    引数
    '       value       : チェック文字列
    '       min         : 必要桁数の最小値 
    '       max         : 必要桁数の最大値 
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsLength(ByVal str_Renamed As String, _
                             ByVal min As Short, ByVal max As Short) _
                             As Boolean

        ' Both bounds are inclusive, and Len of Nothing is 0. For example, "ABC" with min 1 and
        ' max 3 gives True, with max 2 gives False, and any call with min greater than max gives
        ' False.
        If min <= Len(str_Renamed) And Len(str_Renamed) <= max Then
            IsLength = True
        Else
            IsLength = False
        End If

    End Function
    '-----------------------------------------------------------
    ' 事業所NOチェック関数
    '    引数
    '       value       : チェック文字列
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsSchoolNo(ByVal str_Renamed As String) As Boolean

        Dim str1 As String
        Dim str2 As String
        Dim str3 As String

        ' The layout is exactly 7 characters: a 2-character numeric prefix, one letter, and a
        ' 4-digit number, for example "13A0001". Any other length fails before any conversion
        ' runs.
        If Len(str_Renamed) <> 7 Then
            IsSchoolNo = False
            Exit Function
        End If

        str1 = Mid(str_Renamed, 1, 2)
        str2 = Mid(str_Renamed, 3, 1)
        str3 = Mid(str_Renamed, 4, 4)

        ' CShort raises a conversion error for a non-numeric prefix, so callers pass digits here.
        ' "00" becomes 0 and fails, and "48" fails the upper bound.
        If 1 <= CShort(str1) And CShort(str1) <= 47 Then
            '都道府県コードOK
        Else
            IsSchoolNo = False
            Exit Function
        End If

        '一桁目がA～K
        If 65 <= Asc(str2) And Asc(str2) <= 75 Then
            'A～Kの場合
        Else
            ' The letter is tested by character code 65 to 75, so only uppercase A to K pass. A
            ' lowercase "a" has code 97 and ends here with False.
            IsSchoolNo = False
            Exit Function
        End If

        ' The last four characters must convert to 1 through 9999, so "13A0000" fails while
        ' "13A0001" passes.
        If 1 <= CShort(str3) And CShort(str3) <= 9999 Then
            '事業所Noの下４桁１～９９９９
        Else
            IsSchoolNo = False
            Exit Function
        End If

        IsSchoolNo = True

    End Function
    '-----------------------------------------------------------
    ' 郵便番号ハイフンチェック関数
    '    引数
    '       value       : チェック文字列
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsHaihunPoint(ByVal str_Renamed As String) As Boolean

        Dim ptr As Short
        Dim temp As String

        temp = ""

        ' A hyphen fails only at the first or last position; any number of interior hyphens is
        ' allowed. For example, "123-4567" gives True and "-1234567" gives False. An empty string
        ' skips the loop and gives True.
        For ptr = 1 To Len(str_Renamed)
            temp = Mid(str_Renamed, ptr, 1)
            If temp = "-" Then
                If ptr = 1 Or ptr = Len(str_Renamed) Then
                    IsHaihunPoint = False
                    Exit Function
                End If
            End If
        Next

        IsHaihunPoint = True

    End Function
    '-----------------------------------------------------------
    ' 郵便番号チェック関数
    '    引数
    '       value       : チェック文字列
    '    戻り値 : string : 郵便番号
    '-----------------------------------------------------------
    Public Function ToPostNo(ByVal str_Renamed As String) As String

        ' IsNullStr decides emptiness here, and that case returns "" rather than a lone hyphen.
        If IsNullStr(str_Renamed) Then
            ToPostNo = ""
        Else
            ' No digit or length check is made: "1234567" gives "123-4567", while "12" gives "12-"
            ' because Mid past the end returns "".
            ToPostNo = Mid(str_Renamed, 1, 3) & "-" & Mid(str_Renamed, 4, 4)
        End If

    End Function
    '-----------------------------------------------------------
    ' 事業所No文字列を各構成要素に分割する関数
    '    引数
    '       schoolNo    : 事業所No
    '    戻り値 : string[]
    '                  : 都道府県コード  2桁
    '                  : アルファベット  1桁
    '                  : 数字            4桁(前ゼロ)
    '-----------------------------------------------------------
    Public Function DevidSchoolNo(ByVal schoolNo As String) As String()
        ' The third element takes everything from position 4 onward, so any extra characters stay
        ' in it. For example, "13A0001" gives {"13","A","0001"}. The clone is handed back, and
        ' under Option Strict Off its Object result converts to String().
        Dim ret(2) As String
        ret(0) = Mid(schoolNo, 1, 2)
        ret(1) = Mid(schoolNo, 3, 1)
        ret(2) = Mid(schoolNo, 4)
        DevidSchoolNo = (ret.Clone)
    End Function
    '-----------------------------------------------------------
    ' 郵便番号文字列を各構成要素に分割する関数
    '    引数
    '       postNo      : 郵便番号
    '    戻り値 : string[]
    '                  : 郵便番号上３桁
    '                  : 郵便番号下４桁
    '-----------------------------------------------------------
    Public Function DevidPostNo(ByVal postNo As String) As String()
        ' The input is expected without a hyphen: "1234567" gives {"123","4567"}, but "123-4567"
        ' gives {"123","-4567"}.
        Dim ret(1) As String
        ret(0) = Mid(postNo, 1, 3)
        ret(1) = Mid(postNo, 4)
        DevidPostNo = (ret.Clone)
    End Function
    '-----------------------------------------------------------
    ' 日付文字列を各構成要素に分割する関数
    '    引数
    '       gymd      : ＧＹＭＤ
    '    戻り値 : string[]
    '                  : Ｇ
    '                  : Ｙ
    '                  : Ｍ
    '                  : Ｄ
    '-----------------------------------------------------------
    Public Function DevidGymd(ByVal gymd As String) As String()
        ' Fixed slices: one era character, then two-character year and month, then the rest as the
        ' day. For example, "3180901" gives {"3","18","09","01"}.
        Dim ret(3) As String
        ret(0) = Mid(gymd, 1, 1)
        ret(1) = Mid(gymd, 2, 2)
        ret(2) = Mid(gymd, 4, 2)
        ret(3) = Mid(gymd, 6)
        DevidGymd = (ret.Clone)
    End Function
    '-----------------------------------------------------------
    ' 指定のフォーマット形式にて文字列をフォーマットする関数
    '    引数
    '       str         : 入力文字列
    '       pattern     : フォーマット形式
    '                       例：{0:D6} --> 数字６桁(0100 -> 000100)
    '    戻り値 : String : フォーマットされた値
    '-----------------------------------------------------------
    Public Function DoFormat(ByVal str_Renamed As String, _
                             ByVal pattern As String) As String

        ' Numeric text is converted to Long so numeric format codes such as D6 apply: "100" with
        ' "{0:D6}" gives "000100". CLng rounds half to even, so "2.5" formats as 2. Non-numeric
        ' text is passed as a String, which ignores the format code and comes back unchanged.
        If IsNumeric(str_Renamed) Then
            DoFormat = String.Format(pattern, CLng(str_Renamed))
        Else
            DoFormat = String.Format(pattern, str_Renamed)
        End If

    End Function
    '-----------------------------------------------------------
    ' 指定のフォーマット形式にて文字列をフォーマットする関数
    '    null、ブランクの場合、パターンをそのまま返す
    '    引数
    '       str         : 入力文字列
    '       pattern     : フォーマット形式
    '                       例：{0:D5} --> {数字５桁}(0100 -> [0][0][0][1][0][0])
    '    戻り値 : String : フォーマットされた値
    '-----------------------------------------------------------
    Public Function DoStrFormat(ByVal str_Renamed As String, _
                                ByVal pattern As String) As String

        'ブランクの場合、そのまま返す
        If IsNullStr(str_Renamed) Then
            ' Empty input returns the pattern text itself, for example "{0:D5}", rather than an
            ' empty string.
            DoStrFormat = pattern
        ElseIf Len(str_Renamed) > Len(pattern) Then
            ' The comparison uses the length of the pattern text, not its digit count. "{0:D5}" is
            ' 6 characters long, so "1234567" comes back unformatted while "123" becomes "00123".
            DoStrFormat = str_Renamed
        Else
            ' Only inputs no longer than the pattern string reach DoFormat, which applies the
            ' numeric or string formatting path.
            DoStrFormat = DoFormat(str_Renamed, pattern)
        End If

    End Function
    '-----------------------------------------------------------
    ' 日付フォーマット関数
    ' 引数 : gymd : 日付(7桁)
    '     G    YY    MM    DD
    '   昭和  01    01    01
    '   平成  18    09    01
    ' 返り値 : 
    '   対象日の日付
    '   S01.1.1   H30.9.1
    '-----------------------------------------------------------
    Public Function DoDataFormat(ByVal gymd As String) As String
        ' IsNullStr decides emptiness, and that case returns "" without calling ToJDate.
        If IsNullStr(gymd) Then
            DoDataFormat = ""
        Else
            ' Slices a GYYMMDD string into era, year, month and day (two characters from position
            ' 6) and leaves the output shape to ToJDate.
            DoDataFormat = ToJDate(Mid(gymd, 1, 1), Mid(gymd, 2, 2), Mid(gymd, 4, 2), Mid(gymd, 6, 2))
        End If
    End Function

    '----------------------------------------------------------------------
    ' 機能      : 指定コントロールに選択されている文字列をクリップボードにコピーする
    ' 返り値    :
    ' 機能説明  : 
    ' 備考      :
    '----------------------------------------------------------------------
    Public Sub mnuEditCopy(ByRef ctrlObj As Control)
        ' Only a TextBox is handled; any other control type returns without touching the
        ' clipboard.
        If (TypeOf ctrlObj Is TextBox) Then
            ' The length check keeps the empty string away from Clipboard.SetText, which rejects
            ' empty or null text. With nothing selected, the current clipboard content is left as
            ' it is.
            If DirectCast(ctrlObj, TextBox).SelectionLength > 0 Then
                ' クリップボードをクリア
                My.Computer.Clipboard.Clear()

                ' クリップボードにコピー            
                My.Computer.Clipboard.SetText(DirectCast(ctrlObj, TextBox).SelectedText)
            Else
                Exit Sub
            End If
        End If

    End Sub
    '----------------------------------------------------------------------
    ' 機能      : 指定コントロールに選択されている文字列をクリップボードにコピーする
    '           : コピー後、選択されていた文字列を消す
    ' 備考      :
    '----------------------------------------------------------------------
    Public Sub mnuEditCut(ByRef ctrlObj As Control)
        ' Same guard as mnuEditCopy. The text is copied before the selection is cleared, so the
        ' clipboard holds what is removed.
        If (TypeOf ctrlObj Is TextBox) Then
            If DirectCast(ctrlObj, TextBox).SelectionLength > 0 Then
                ' クリップボードをクリア
                My.Computer.Clipboard.Clear()

                ' クリップボードにコピー            
                My.Computer.Clipboard.SetText(DirectCast(ctrlObj, TextBox).SelectedText)

                ' 選択されているテキストを消す
                DirectCast(ctrlObj, TextBox).SelectedText = ""
            Else
                Exit Sub
            End If
        End If

    End Sub
    '----------------------------------------------------------------------
    ' 機能      : 指定コントロールにクリップボードの文字列を出力する
    ' 返り値    :
    ' 機能説明  :
    ' 備考      :
    '----------------------------------------------------------------------
    Public Sub mnuEditPaste(ByRef ctrlObj As Control)
        If (TypeOf ctrlObj Is TextBox) Then
            ' Empty clipboard text leaves the box unchanged. Assigning SelectedText replaces the
            ' current selection, or inserts at the caret when nothing is selected.
            If My.Computer.Clipboard.GetText() <> "" Then
                DirectCast(ctrlObj, TextBox).SelectedText = My.Computer.Clipboard.GetText()
            Else
                Exit Sub
            End If
        End If

    End Sub
    '-----------------------------------------------------------
    ' 配列サイズ取得関数
    '   配列の大きさを返却する
    ' 引数 : targetArray : 対象配列
    ' 引数 : dimension : 次元
    '-----------------------------------------------------------
    Public Function GetArraySize(ByVal targetArray As Object, _
                                 Optional ByVal dimension As Short = 1) As Integer

        ' UBound and LBound take a 1-based dimension number. For example, an array declared a(2)
        ' gives 2 - 0 + 1 = 3, and a(2,4) with dimension 2 gives 5. A non-array argument raises an
        ' error.
        GetArraySize = UBound(targetArray, dimension) - LBound(targetArray, dimension) + 1

    End Function
    '-----------------------------------------------------------
    ' ハイフン数取得関数
    '   ハイフンの数を返却する
    ' 引数 : str_Renamed : チェック文字列
    '-----------------------------------------------------------
    Public Function countHaihun(ByVal str_Renamed As String) As Short

        Dim ptr As Short
        Dim temp As String

        countHaihun = 0

        ' Counts every hyphen wherever it occurs: "03-1234-5678" gives 2, and an empty string
        ' gives 0.
        For ptr = 1 To Len(str_Renamed)
            temp = Mid(str_Renamed, ptr, 1)
            If temp = "-" Then
                countHaihun = CShort(countHaihun + 1)
            End If
        Next

    End Function
    '-----------------------------------------------------------
    ' 連続ハイフンチェック関数
    '    引数
    '       value       : チェック文字列
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsLineHaihun(ByVal str_Renamed As String) As Boolean
        Dim ptr As Short
        Dim temp As String

        temp = ""

        For ptr = 1 To Len(str_Renamed)
            temp = Mid(str_Renamed, ptr, 1)
            If temp = "-" Then
                ' True means two adjacent hyphens were found, so "1--2" gives True and "1-2-3"
                ' gives False. On the last character, Mid past the end returns "", so no index
                ' error occurs.
                If "-" = Mid(str_Renamed, ptr + 1, 1) Then
                    IsLineHaihun = True
                    Exit Function
                End If
            End If
        Next

        IsLineHaihun = False
    End Function
    '-----------------------------------------------------------
    ' ハイフン以外の数字チェック関数
    '    引数
    '       value       : チェック文字列
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsNumberHaihun(ByVal str_Renamed As String) As Boolean
        Dim ptr As Short

        For ptr = 1 To Len(str_Renamed)
            ' A character passes only if IsFound accepts it against the digit set or against "-".
            ' The first character that fails ends the scan with False, and an empty string gives
            ' True.
            If Not IsFound("0123456789", Mid(str_Renamed, ptr, 1)) And Not IsFound("-", Mid(str_Renamed, ptr, 1)) Then
                IsNumberHaihun = False
                Exit Function
            End If
        Next

        IsNumberHaihun = True

    End Function
    '-----------------------------------------------------------
    ' 特殊記号を除いたカナチェック関数
    '    引数
    '       value       : チェック文字列
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsDiskCheckNameKana(ByVal str_Renamed As String) As Boolean
        Dim ptr As Short

        For ptr = 1 To Len(str_Renamed)
            ' The allowed set is half-width katakana including small forms, the long-vowel,
            ' voicing and half-width punctuation marks, ASCII letters and digits, space, hyphen,
            ' period, parentheses, apostrophe, and the double quote (doubled inside the literal).
            ' An empty string gives True.
            If Not IsFound("ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦﾝ" & _
                            "ｧｨｩｪｫｬｭｮｯｰ･､｡｢｣ﾞﾟABCDEFGHIJKLMNOPQRSTUVW" & _
                            "XYZabcdefghijklmnopqrstuvwxyz0123456789 -." & _
                            "()'""", Mid(str_Renamed, ptr, 1)) Then
                IsDiskCheckNameKana = False
                Exit Function
            End If
        Next

        IsDiskCheckNameKana = True

    End Function
    '-----------------------------------------------------------
    ' "登録届受付限期（給付申請年度)"　チェック関数 
    '   引数:
    '       g   : 和暦定数
    '       yy  : 年入力欄数値
    '-----------------------------------------------------------
    Public Function IsTodokedeNendo(ByVal g As String, ByVal yy As String) As Boolean

        ' The result starts as False and is set only on a match. g "4" needs a year above 14, so
        ' "15" passes and "14" fails. Because "4" is compared as text first, "04" goes to the
        ' numeric branch, where CShort gives 4, which is not above 4, so it fails. Numeric g above
        ' 4 accepts any year of 1 or more.
        If g = "4" Then
            If CShort(yy) > 14 Then
                IsTodokedeNendo = True
            End If
        ElseIf CShort(g) > 4 Then
            If CShort(yy) > 0 Then
                IsTodokedeNendo = True
            End If
        End If

    End Function
    '-----------------------------------------------------------
    ' "登録届受付限期（給付申請年月)"　チェック関数
    '   引数:
    '       g   : 和暦定数
    '       yy  : 年入力欄数値
    '       mm  : 月入力欄数値
    '-----------------------------------------------------------
    Public Function IsTodokedeNentuki(ByVal g As String, ByVal yy As String, ByVal mm As String) As Boolean 

        ' With g "4", year 15 needs month 4 or later ("03" fails, "04" passes), and any year above
        ' 15 passes. Numeric g above 4 passes for every year and month. Lower g values keep the
        ' default False.
        If g = "4" Then
            If CDbl(yy) = 15 Then
                If CShort(mm) > 3 Then
                    IsTodokedeNentuki = True
                End If
            ElseIf CShort(yy) > 15 Then
                IsTodokedeNentuki = True
            End If
        ElseIf CShort(g) > 4 Then
            IsTodokedeNentuki = True
        End If

    End Function
    '************************************************************************************************
    '* 機能     : 登録届受付期限チェック   
    '*          : 帳票「学校医療費助成金、養護教諭　給付申請台帳」@DSBTS030A1において、
    '*          : 【4月請求分作成】ボタン押下時に請求年度（在籍年度）の指定が有ることでチェック
    '*          : 1 資格情報登録・訂正届出の登録日（当該事業所が最初に届出したデータの年月日）
    '*          :   が印刷日の3ケ月前1日から、給付申請日の3ケ月後末日（ただし、4月請求の場合
    '*          :   は2ケ月後）までに登録されていない場合、処理対象とします。
    '* 備考     : 
    '* 戻り値   : 
    '************************************************************************************************
    Public Function IsLimitTodokedeSyutoku(ByVal g As String, ByVal yy As String, ByVal mm As String, _
                                           ByVal dd As String, ByVal kbn As String) As Boolean

        '当日
        Dim nowDate As Date = Date.Parse(Format(Now, "yyyy/MM/dd"))

        ' The converted date is turned into an integer and masked with 0000/00/00, so an
        ' eight-digit value such as 20260401 becomes "2026/04/01" for Date.Parse. The current date
        ' was reduced to its day part above, so both ends compare by calendar day.
        Dim reqDate As Date = Date.Parse(Format(CInt(ToSeireki(g, yy, mm, dd)), "0000/00/00"))

        Dim limit1 As Date
        Dim limit2 As Date

        ' kbn 1 gives a window from three months before to three months after the request date.
        ' For example, 2026/04/15 gives 2026/01/15 through 2026/07/15. DateAdd clamps to month
        ' end, so 2026/08/31 plus three months is 2026/11/30.
        If CDbl(kbn) = 1 Then

            limit1 = DateAdd(DateInterval.Month, -3, reqDate)
            limit2 = DateAdd(DateInterval.Month, 3, reqDate)

        Else

            ' mm and dd are compared as text, so only "04" and "01" take this branch; "4" does
            ' not. For a 2026/04/01 request, the start goes back one month to 2026/03/01 and then
            ' seven days to 2026/02/22, and the end is 2026/07/01.
            If mm = "04" And dd = "01" Then
                limit1 = DateAdd(DateInterval.Day, -7, DateAdd(DateInterval.Month, -1, reqDate))
                limit2 = DateAdd(DateInterval.Month, 3, reqDate)
            Else
                ' Any other date starts seven days earlier: a 2026/05/10 request gives 2026/05/03
                ' through 2026/08/10.
                limit1 = DateAdd(DateInterval.Day, -7, reqDate)
                limit2 = DateAdd(DateInterval.Month, 3, reqDate)
            End If

        End If

        ' Both ends of the window are inclusive.
        If limit1 <= nowDate And nowDate <= limit2 Then
            IsLimitTodokedeSyutoku = True
        Else
            IsLimitTodokedeSyutoku = False
        End If

    End Function
    '************************************************************************************************
    '* 機能     : 診療報酬請求書登録届受付期限
    '*          : 帳票「学校医療費助成金、養護教諭　給付申請台帳」@DSBTS030A1において、
    '*          :【1月請求分作成】ボタンと【3月請求分作成】ボタンの押下時に請求年月の指定が有る
    '*          :  ことでチェック
    '*          :  1  請求対象月の前月が印刷月当月と同じか30日、31日が印刷月の前月と同じ場合
    '*          :     に処理対象とする
    '*          :  2 1に当てはまらない場合で各請求書の登録日が印刷日の前月1日から給付申請月
    '*          :   の３か月後末日までに登録されていない場合に処理対象とします（学校３月は2
    '*          :   か月後末日）
    '* 備考     : 
    '* 戻り値   : 
    '************************************************************************************************
    Public Function IsLimitTodokedeHousyu(ByVal g As String, ByVal yy As String, ByVal mm As String, ByVal kbn As String) As Boolean

        '当日
        Dim nowDate As Date = Date.Parse(Format(Now, "yyyy/MM/01"))

        ' The request is pinned to the first of its month, and today was pinned to the first of
        ' the current month above, so the comparison is effectively month against month.
        Dim reqDate As Date = Date.Parse(Format(CInt(ToSeireki(g, yy, mm, "01")), "0000/00/00"))

        Dim limit1 As Date
        Dim limit2 As Date

        If CDbl(kbn) = 1 Then
            ' kbn 1 accepts from one month before to three months after. For a request in 2026/04,
            ' the window is 2026/03/01 to 2026/07/01, so current months March through July pass.
            limit1 = DateAdd(DateInterval.Month, -1, reqDate)
            limit2 = DateAdd(DateInterval.Month, 3, reqDate)
        Else
            ' Otherwise the window runs from the request month to four months later: 2026/04
            ' accepts April through August 2026.
            limit1 = reqDate
            limit2 = DateAdd(DateInterval.Month, 4, reqDate)
        End If

        If limit1 <= nowDate And nowDate <= limit2 Then
            IsLimitTodokedeHousyu = True
        Else
            IsLimitTodokedeHousyu = False
        End If

    End Function
    '************************************************************************************************
    '* 機能     : 診療報酬請求書登録届受付期限
    '*          : 帳票「診療報酬請求書　在籍月状況確認表」DSBTS033P1にて在籍年月、在籍年月検索が既定回数を超える期間にチェックする
    '*          : 処理年月の前年から処理月の既定月数が前といった設定で中にあればtrueを返す
    '*          : ここでは「月」計算間違えのリスクを回避するためそれぞれ全てを月としてdate型の作成を行わない
    '* 備考     : 
    '* 戻り値   : 
    '************************************************************************************************
    Public Function IsLimitTodokedeNentuki(ByVal g As String, ByVal yy As String, ByVal mm As String) As Boolean

        '当日（年は西暦で比べる）
        Dim nowYear As Double = Date.Now.Year
        ' Year and month are held as plain numbers, so the test below compares them arithmetically
        ' instead of through Date arithmetic.
        Dim nowMonth As Double = Date.Now.Month

        Dim reqDateYear As Double
        Dim reqDateMonth As Double

        ' Only the first four characters of the converted value are used as the year, and the day
        ' is fixed at "01", which does not affect the result.
        reqDateYear = CDbl(Left(ToSeireki(g, yy, mm, "01"), 4))
        ' The month comes straight from mm rather than from the converted value.
        reqDateMonth = CDbl(mm)
        ' A request from the previous year is rejected unless its month is after the current
        ' month, and anything older is rejected, in any era. With the current date 2026/06,
        ' 2025/06 gives False, 2025/07 gives True and 2024/12 gives False. The current year or
        ' later always gives True.
        If reqDateYear = nowYear - 1 And reqDateMonth <= nowMonth Then
            IsLimitTodokedeNentuki = False
        ElseIf reqDateYear < nowYear - 1 Then
            IsLimitTodokedeNentuki = False
        Else
            IsLimitTodokedeNentuki = True
        End If

    End Function
    ' **********************************************************************************
    '   機能           : 学校種別に対応する年度開始、終了に対応したdate型配列を返す
    '   返り値         :１番目に開始、２番目終了のdateを含んだdate配列
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' 学校種別に対応する年度開始、終了に対応したdate型配列を返す
    ''' </summary>
    ''' <param name="g">学校種別</param>
    ''' <param name="yy">対象年度</param>
    ''' <returns>対象年度開始、終了に対応したdate型配列</returns>
    ''' <remarks></remarks>
    Public Function getNendoStartLast(ByVal g As String, ByVal yy As String) As Date()

        ' The period runs from 04/01 of year yy to 03/31 of the following year, both built by
        ' ToDate under the same era code g. The year is incremented numerically, so "18" gives
        ' "19" for the end date.
        Dim ret(1) As Date
        Dim startDate As Date = ToDate(g, yy, "04", "01")
        Dim lastDate As Date = ToDate(g, CStr(CShort(yy) + 1), "03", "31")
        ret(0) = startDate
        ret(1) = lastDate
        getNendoStartLast = ret.Clone()

    End Function
    '-----------------------------------------------------------
    ' 先頭末尾スペースチェック関数
    '    引数
    '       value       : チェック文字列
    '       flg         : 全角スペース(0)、半角スペース(1)
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsNameSpace(ByVal str_Renamed As String, ByVal flg As Short) As Boolean

        Dim ptr As Short
        Dim temp As String
        Dim compSpase As String

        ' flg 0 selects the full-width ideographic space and 1 the half-width space. Any other flg
        ' leaves compSpase as Nothing, which no single character equals, so the scan finds nothing
        ' and returns True.
        If flg = 0 Then
            compSpase = "　"
        ElseIf flg = 1 Then
            compSpase = " "
        End If

        For ptr = 1 To Len(str_Renamed)
            temp = Mid(str_Renamed, ptr, 1)
            If temp = compSpase Then
                If ptr = 1 Or ptr = Len(str_Renamed) Then
                    IsNameSpace = False
                    Exit Function
                End If
            End If
        Next

        IsNameSpace = True

    End Function
    '-----------------------------------------------------------
    ' 連続スペースチェック関数
    '    引数
    '       value       : チェック文字列
    '       flg         : 全角スペース(0)、半角スペース(1)
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsLineSpace(ByVal str_Renamed As String, ByVal flg As Short) As Boolean

        Dim ptr As Short
        Dim temp As String
        Dim compSpase As String

        If flg = 0 Then
            compSpase = "　"
        ElseIf flg = 1 Then
            compSpase = " "
        End If

        For ptr = 1 To Len(str_Renamed)
            temp = Mid(str_Renamed, ptr, 1)
            If temp = compSpase Then
                ' True means two adjacent spaces of the chosen width were found. At the last
                ' character, Mid returns "", which ends the check without an error. A space of the
                ' other width does not count, so a half-width space next to a full-width one gives
                ' False.
                If compSpase = Mid(str_Renamed, ptr + 1, 1) Then
                    IsLineSpace = True
                    Exit Function
                End If
            End If
        Next

        IsLineSpace = False
    End Function
    '-----------------------------------------------------------
    ' スペース数取得関数
    '   スペースの数を返却する
    ' 引数 : str_Renamed : チェック文字列
    ' 引数 : flg         : 全角スペース(0)、半角スペース(1)
    '-----------------------------------------------------------
    Public Function countSpace(ByVal str_Renamed As String, ByVal flg As Short) As Short

        Dim ptr As Short
        Dim temp As String
        Dim compSpase As String

        If flg = 0 Then
            compSpase = "　"
        ElseIf flg = 1 Then
            compSpase = " "
        End If

        countSpace = 0

        For ptr = 1 To Len(str_Renamed)
            temp = Mid(str_Renamed, ptr, 1)
            If temp = compSpase Then
                countSpace = CShort(countSpace + 1)
            End If
        Next

    End Function
    '-----------------------------------------------------------
    ' 電話番号チェック関数
    '    引数
    '       value       : チェック文字列
    '    戻り値 : Boolean : True(OK) / False(NG)
    '-----------------------------------------------------------
    Public Function IsTelNo(ByVal str_Renamed As String) As Boolean

        Dim ptr As Short

        For ptr = 1 To Len(str_Renamed)
            ' Each character must be accepted by IsFound against the digit set or one of "-", "("
            ' and ")"; the first character that fails returns False. An empty string gives True.
            If Not IsFound("0123456789", Mid(str_Renamed, ptr, 1)) _
                     And Not IsFound("-", Mid(str_Renamed, ptr, 1)) _
                     And Not IsFound("(", Mid(str_Renamed, ptr, 1)) _
                     And Not IsFound(")", Mid(str_Renamed, ptr, 1)) Then
                IsTelNo = False
                Exit Function
            End If
        Next

        IsTelNo = True

    End Function
    '-----------------------------------------------------------
    ' GコードID変換関数
    ' 引数
    '       G:和暦
    '-----------------------------------------------------------
    Public Function ToGCode(ByVal str_Renamed As String) As String

        Dim wIndex As Short
        Dim jArr

        ToGCode = ""

        ' The era names come from modCode as a zero-based array, and the position of the matching
        ' name becomes the code.
        jArr = modCode.GetNameArray("J_YEAR")

        ' The returned code is the 1-based position, so a match at index 2 gives "3". The loop
        ' does not stop early, so a name listed twice returns its last position. No match leaves
        ' "".
        For wIndex = 0 To UBound(jArr)
            If str_Renamed = jArr(wIndex) Then
                ToGCode = CStr(wIndex + 1)
            End If
        Next

    End Function
    ' **********************************************************************************
    '   機能           : システム日付に基づいて和暦を返す
    '   返り値         : 年度フラグが1の場合和暦を返す
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' システム日付に基づいて和暦を返す
    ''' </summary>
    ''' <param name="flg">年度フラグ</param>
    ''' <returns>和暦<returns/>
    ''' <remarks>処理対象年度の取得にしようしている</remarks>
    Public Function GetNendo(ByVal flg As Short) As String

        Dim strRet As String = Nothing

        ' Era, year and month are each taken separately from today's date through the ToJ helpers.
        Dim nowGG As String = ToJGGG(Today())
        Dim nowYY As String = ToJYY(Today())
        Dim nowMM As String = ToJMM(Today())

        '現在月　１～３月であればYYーー１
        If nowMM = "01" Or nowMM = "02" Or nowMM = "03" Then
            ' January to March belong to the year that began the previous April, so the year is
            ' reduced by one. The era and month values are left unchanged.
            nowYY = CStr(CShort(nowYY) - 1)
        End If

        ' flg 1 returns the era, 2 the adjusted year, and 3 the month. Any other value returns
        ' Nothing.
        If flg = 1 Then
            strRet = nowGG
        ElseIf flg = 2 Then
            strRet = nowYY
        ElseIf flg = 3 Then
            strRet = nowMM
        End If
        GetNendo = strRet
    End Function
    '-------------------------------------------
    '登録事由の内容が払い戻し、償還以外のときに請求年月を複請求で表示する関数
    '1,2,3,4,5 →　返り値1　"" →　返り値2　
    '-------------------------------------------
    Public Function ToDoubleNo(ByVal kanyuNo As String) As String()
        ToDoubleNo = Nothing
        Dim preNo As String
        Dim lastNo As String

        '欠如または空白の場合
        If IsNullStr(kanyuNo) Then
            ' Empty input returns two empty strings, so callers can always index both elements.
            preNo = ""
            lastNo = ""
            Dim ret1(1) As String
            ret1(0) = preNo
            ret1(1) = lastNo
            ToDoubleNo = ret1.Clone()
            '欠如や空白ではない場合
        Else

            '種別コードが単一請求のもの　返り値1
            If Not IsNullStr(kanyuNo) And kanyuNo < 8 Then
                ' Under Option Strict Off, kanyuNo < 8 converts the text to a number, so "5" gives
                ' {"5",""}. Text that cannot convert raises an error here, and a long numeric
                ' value such as "12345678" is not below 8, so it moves on to the length split.
                preNo = kanyuNo
                lastNo = ""
                Dim ret2(1) As String
                ret2(0) = preNo
                ret2(1) = lastNo
                ToDoubleNo = ret2.Clone()
            Else

                Dim lastNoLen As Short '後半の複請求No桁数

                '7桁より7桁以上でありか際限7桁とする

                If Len(kanyuNo) > 7 Then
                    ' Input longer than 12 characters is cut to 12 before splitting.
                    If Len(kanyuNo) > 12 Then
                        kanyuNo = Mid(kanyuNo, 1, 12)
                    End If
                    lastNoLen = Len(kanyuNo)

                    ' The first seven characters form the first element and the rest the second.
                    ' For example, "123456789012" gives {"1234567","89012"} and "12345678" gives
                    ' {"1234567","8"}.
                    preNo = Mid(kanyuNo, 1, 7)
                    lastNo = Mid(kanyuNo, 8, lastNoLen - 7)
                    Dim ret3(1) As String
                    ret3(0) = preNo
                    ret3(1) = lastNo
                    ToDoubleNo = ret3.Clone()
                Else
                    '7桁未満
                    Dim ret4(1) As String
                    ' Numeric values of 8 or more with 7 or fewer characters are returned whole,
                    ' with an empty second element.
                    ret4(0) = kanyuNo
                    ret4(1) = ""
                    ToDoubleNo = ret4.Clone()
                End If
            End If
        End If

        ToDoubleNo = ToDoubleNo
    End Function
    ' **********************************************************************************
    '   機能           : CODEMSTの内容に一致するコードか
    '   返り値         :
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' CODEMSTの内容に一致するコードか
    ''' </summary>
    ''' <param name="code">対象コード</param>
    ''' <returns>true or false<returns/>
    ''' <remarks>ディスク管理にて使用</remarks>
    Public Function IsDiskType(ByVal code As String) As Boolean

        ' The code counts as valid whenever the DISK category lookup returns a non-empty name
        ' according to IsNullStr.
        Dim name As String = modCode.GetNameByCode("DISK", code)

        If IsNullStr(name) Then
            IsDiskType = False
        Else
            IsDiskType = True
        End If

    End Function
    ' **********************************************************************************
    '   機能           : 総数と、発数を照合する。一致でTrue
    '   返り値         : ←返り値
    '   Function 
    '   (
    '       ByVal kihon As String, 基本  
    '       ByVal genbutu As String, 現物 
    '       ByVal hikotei As String, 非該当
    '       ByVal total As String 総数　
    '   )
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' 総数と、発数を照合する。一致でTrue
    ''' </summary>
    ''' <param name="kihon">基本</param>
    ''' <param name="genbutu">現物</param>
    ''' <param name="hikotei">非該当</param>
    ''' <param name="total">総数</param>
    ''' <returns>true or false<returns/>
    ''' <remarks>ディスク管理にて使用</remarks>
    Public Function IsEqualTotal(ByVal kihon As String, ByVal genbutu As String, _
                                 ByVal hikotei As String, ByVal total As String) As Boolean

        ' Each argument goes through CInt, which raises on empty or non-numeric text and rounds
        ' fractions. For example, "3","2","1" against "6" gives True.
        If CInt(kihon) + CInt(genbutu) + CInt(hikotei) = CInt(total) Then
            IsEqualTotal = True
        Else
            IsEqualTotal = False
        End If

    End Function
    ' **********************************************************************************
    '   機能           : 読込中の学校で指定された学校を利用しているか。
    '   返り値         : true or false
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' 読込中の学校で指定された学校を利用しているか。
    ''' </summary>
    ''' <param name="str_Renamed"></param>
    ''' <returns>true or false<returns/>
    ''' <remarks></remarks>
    Public Function IsSameSchoolNo(ByVal str_Renamed As String) As Boolean

        Dim wIndex As Short
        Dim Datas As New clsSchoolRecord

        ' g_schoolList is read 1-based from 1 to count. Only rows whose schoolSign is "1" are
        ' compared, and the first match returns True at once.
        For wIndex = 1 To g_schoolList.count
            Datas = g_schoolList.Item(wIndex)
            If "1" = Datas.schoolSign Then
                If str_Renamed = Datas.schoolNo Then
                    IsSameSchoolNo = True
                    Exit Function
                End If
            End If
        Next

        IsSameSchoolNo = False

        Datas = Nothing

    End Function
    ''' <summary>
    ''' フォーマットを作成する(前ゼロ)
    ''' </summary>
    ''' <param name="screen">画面情報</param>
    ''' <param name="ctrlId">対象のコントロールID</param>
    ''' <returns>フォーマットされた文字列</returns>
    ''' <remarks></remarks>
    Public Function MakeFrontZeroAddFormat(ByRef screen() As itemObjectType, _
                                           ByVal ctrlId As String) As String
        '戻り値用の文字列作成
        Dim intFormat As String = ""

        'コントロール種別番号
        Dim indexNum As Integer = modFormControler.GetItemInfo(screen, ctrlId)
        'コントロールの最大バイト数
        Dim maxLength As Integer = screen(indexNum).MaxLength

        'フォーマットの作成
        intFormat = "{0:D" & maxLength & "}"

        'フォーマットを返す
        MakeFrontZeroAddFormat = intFormat
    End Function
    '************************************************************************************************
    '* 機能      : 接続されたメディアのドライブ文字を返す(リムーバブルメディア用)
    '* 備考      : 
    '* 戻り値    :
    '************************************************************************************************
    Public Function GetDriveID(ByVal ID As Short) As String


        '見つからなかった時の初期値は Nothing
        GetDriveID = Nothing

        ' Drives are checked in the order GetDrives returns them. ID 1 picks the first removable
        ' drive and ID 2 the first fixed drive; any other ID, or no drive of that type, leaves
        ' Nothing.
        For Each drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()

            '条件に一致した場合
            Select Case drive.DriveType
                Case IO.DriveType.Removable
                    If ID = 1 Then
                        ' Name is the root path such as "E:\", so its first character is the drive
                        ' letter, returned as a one-character string.
                        GetDriveID = drive.Name(0)
                        Exit For
                    End If
                Case IO.DriveType.Fixed
                    If ID = 2 Then
                        GetDriveID = drive.Name(0)
                        Exit For
                    End If
            End Select

        Next drive

    End Function
    ' **********************************************************************************
    '   機能           : 種別に対応するディスク名を返す
    '   返り値         : string
    '   Function (ByVal idoType As String)
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' 種別に対応するディスク名を返す
    ''' </summary>
    ''' <param name="idoType">異動区分</param>
    ''' <returns>返還値</returns>
    ''' <remarks>なければNullを返す</remarks>
    Public Function GetDiskName(ByVal idoType As String) As String

        ' The table is read as rows of a key in column 0 and a name in column 1.
        Dim table(,) As String = modCode.GetCategoryTable("DISKFILENAME")
        Dim i As Short

        GetDiskName = Nothing

        ' UBound with no dimension gives the last row index. The scan does not stop at a match, so
        ' a duplicated key returns the name from its last row, and no match returns Nothing.
        For i = 0 To UBound(table)
            If table(i, 0) = idoType Then
                GetDiskName = table(i, 1)
            End If
        Next

    End Function
    ' **********************************************************************************
    '   機能           : 学校名を返す
    '   返り値         : string　　取得できた時にその情報、できなければNull
    '   Function 
    '   (
    '       ByVal schoolNo As String ; 事業所No
    '   )
    '   機能説明       : 
    ' **********************************************************************************
    Public Function GetSchoolName(ByVal schoolNo As String) As String

        Dim wIndex As Short
        Dim Datas As New clsSchoolRecord
        Dim w_ret As String = Nothing

        '学校一覧から一致する事業所コードを向く
        '一覧は学校種別に依存する。(ログインに際して読み込んでいる内容)
        For wIndex = 1 To g_schoolList.count
            Datas = g_schoolList.Item(wIndex)
            ' Every row is checked with no early exit, so a duplicated school number yields the
            ' name from the last matching row, and no match yields Nothing.
            If schoolNo = Datas.schoolNo Then
                w_ret = Datas.schoolNameKanji
            End If
        Next
        GetSchoolName = w_ret
        Datas = Nothing

    End Function
    ' **********************************************************************************
    '   機能           : 学校名カナを返す
    '   返り値         : string　
    '   Function 
    '   (
    '       ByVal schoolNo As String ; 事業所No
    '   )
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' 学校名カナを返す
    ''' </summary>
    ''' <param name="schoolNo">事業所Ｎｏ</param>
    ''' <returns>返還値</returns>
    ''' <remarks>なければNullを返す</remarks>
    Public Function GetSchoolNameKana(ByVal schoolNo As String) As String

        Dim wIndex As Short

        Dim Datas As New clsSchoolRecord

        '戻り用変数
        Dim w_ret As String = Nothing

        '学校一覧から一致する事業所コードを向く
        '一覧は学校種別に依存する。(ログインに際して読み込んでいる内容)
        For wIndex = 1 To g_schoolList.count

            Datas = g_schoolList.Item(wIndex)

            ' As in GetSchoolName, the last matching row wins, and Nothing is returned when no
            ' school number matches.
            If schoolNo = Datas.schoolNo Then

                w_ret = Datas.schoolNameKana

            End If

        Next

        '関数がこたえを返す
        GetSchoolNameKana = w_ret

        '後始末
        Datas = Nothing

    End Function
    ' **********************************************************************************
    '   機能           : 利用中の事業所Noを返す
    '   返り値         : string　　取得できた時にその情報、できなければNull
    '   Function 
    '   (
    '   )
    '   機能説明       : 
    ' **********************************************************************************
    Public Function GetReaderSchoolNo() As String

        Dim wIndex As Short
        Dim Datas As New clsSchoolRecord
        Dim w_ret As String = Nothing

        ' Returns the school number of the last row whose schoolSign is "1", or Nothing if none.
        ' IsSameSchoolNo and DoSchoolCount rely on the same flag.
        For wIndex = 1 To g_schoolList.count
            Datas = g_schoolList.Item(wIndex)
            If "1" = Datas.schoolSign Then
                w_ret = Datas.schoolNo
            End If
        Next
        GetReaderSchoolNo = w_ret
        Datas = Nothing

    End Function
    ' ******************************************************************************
    ' * 機能     : コレクションのデータから各行の指定された二つの項目の重複しない
    ' *          : ペアの一覧を返す。
    ' * 戻り値   : コレクション
    ' ******************************************************************************
    Public Function GetPattern2(ByVal index1 As Short, ByVal index2 As Short, _
                                 ByRef data As Collection) As Collection

        GetPattern2 = Nothing

        Dim i As Short
        Dim j As Short

        Dim w_retc As New Collection


        Dim work1 As Object
        Dim work2 As String
        Dim work3 As String

        Dim comp1 As Object

        Dim w_exist As Boolean


        ' Each row must be indexable by index1 and index2 through late binding. Pairs are compared
        ' as CStr text and kept in first-seen order, so rows (A,1), (A,1), (B,1) give
        ' {(A,1),(B,1)}.
        For i = 1 To data.Count
            work1 = data(i)
            work2 = CStr(work1(index1))
            work3 = CStr(work1(index2))

            'データがない場合はコピーの必要なし
            If w_retc.Count = 0 Then

                ' Dim with bounds inside the block allocates a fresh array each time it runs, so
                ' every stored pair is a separate array and later rows do not overwrite earlier
                ' entries.
                Dim w_arr(1) As String
                w_arr(0) = work2
                w_arr(1) = work3
                w_retc.Add(w_arr)

            Else
                '一致するデータがあるかみる
                w_exist = False

                ' Every stored pair is compared against the row, so the cost grows with rows times
                ' distinct pairs.
                For j = 1 To w_retc.Count

                    comp1 = w_retc(j)

                    If comp1(0) = work2 And comp1(1) = work3 Then
                        w_exist = True
                    End If
                Next

                If Not w_exist Then
                    Dim w_arr(1) As String
                    w_arr(0) = work2
                    w_arr(1) = work3
                    w_retc.Add(w_arr)

                End If


            End If

        Next

        GetPattern2 = w_retc
        w_retc = Nothing

    End Function

    ''' <summary>
    ''' Single-column form of GetPattern2: it returns the distinct CStr values found at position
    ''' index across all rows, in first-seen order. For example, rows with values A, B, A give {A,
    ''' B}.
    ''' </summary>
    Public Function GetPattern1(ByVal index As Short, _
                                ByRef data As Collection) As Collection

        GetPattern1 = Nothing

        Dim i As Short
        Dim j As Short

        Dim w_retc As New Collection


        Dim work1 As Object
        Dim work2 As String


        Dim comp As String

        Dim w_exist As Boolean


        For i = 1 To data.Count
            work1 = data(i)
            work2 = CStr(work1(index))

            'データがない場合はコピーの必要なし
            If w_retc.Count = 0 Then

                w_retc.Add(work2)

            Else
                '一致するデータがあるかみる
                w_exist = False

                For j = 1 To w_retc.Count

                    ' Stored values are plain strings, so the comparison is a direct text
                    ' equality.
                    comp = w_retc.Item(j)

                    If comp = work2 Then
                        w_exist = True
                    End If

                Next

                If Not w_exist Then

                    w_retc.Add(work2)

                End If


            End If

        Next

        GetPattern1 = w_retc
        w_retc = Nothing

    End Function
    ' ******************************************************************************
    ' * 機能     : コレクションのデータから指定のデータのみを抽出する
    ' * 戻り値   : コレクション
    ' ******************************************************************************
    Public Function GetSelectDataOfItem2(ByVal item1 As String, ByVal item2 As String, _
                                         ByVal index1 As Short, ByVal index2 As Short, _
                                         ByRef data As Collection) As Collection

        GetSelectDataOfItem2 = Nothing

        Dim w_retc As New Collection

        Dim i As Short

        Dim tempRow As Object

        ' A row is kept only when both columns equal the given strings. Matches keep their
        ' original order, and no match returns an empty Collection rather than Nothing.
        For i = 1 To data.Count
            tempRow = data(i)
            '該当データの場合
            If item1 = tempRow(index1) And item2 = tempRow(index2) Then
                w_retc.Add(tempRow)
            End If
        Next

        GetSelectDataOfItem2 = w_retc

        w_retc = Nothing

    End Function

    Public Function GetSelectDataOfItem1(ByVal Item As String, _
                                         ByVal index As Short, _
                                         ByRef data As Collection) As Collection

        GetSelectDataOfItem1 = Nothing

        Dim w_retc As New Collection

        Dim i As Short

        Dim tempRow As Object

        ' Same as GetSelectDataOfItem2 with one column: matching rows keep their order, and an
        ' empty Collection comes back when nothing matches.
        For i = 1 To data.Count
            tempRow = data(i)
            '該当データの場合
            If Item = tempRow(index) Then
                w_retc.Add(tempRow)
            End If
        Next

        GetSelectDataOfItem1 = w_retc

        w_retc = Nothing

    End Function
    ' ******************************************************************************
    ' * 機能     : 入力リストボックスから選択された項目を得る
    ' * 戻り値   : 
    ' ******************************************************************************
    Public Function GetSelectedItems(ByRef lstBox As ListBox) As String
        Dim ret As String = Nothing
        Dim i As Short

        ' Selected items are joined in list order, each followed by a comma.
        For i = 0 To lstBox.Items.Count - 1
            If lstBox.GetSelected(CInt(i)) Then
                ' ret starts as Nothing, and Nothing concatenated with text gives the text, so the
                ' first item needs no special case.
                ret = ret & lstBox.Items(CInt(i)) & ","
            End If
        Next

        ' The trailing comma is removed, so selections A and C give "A,C". With nothing selected,
        ' Len of Nothing is 0 and Nothing is returned.
        If Len(ret) > 0 Then
            ret = Mid(ret, 1, Len(ret) - 1)
        End If

        GetSelectedItems = ret
    End Function
    ' ******************************************************************************
    ' * 機能     : リストに同じものがあるのか
    ' * 戻り値   : 
    ' ******************************************************************************
    Public Function IsExistSame(ByVal Item As String, ByRef listArray As Collection) As Boolean

        Dim w_ret As Boolean
        Dim i As Short

        ' w_ret defaults to False, and the loop stops at the first equal item.
        For i = 1 To listArray.Count
            If Item = listArray.Item(CInt(i)) Then
                w_ret = True
                Exit For
            End If
        Next
        IsExistSame = w_ret
    End Function
    '----------------------------------------------------------------------------
    ' 機能      : 
    ' 注意      :複数の異動内容がある場合にどの時点から適応されるかを常に調べる必要がある
    '           : 本名簿においては、それと処理月に先行して入る過去月の取得を行える
    '           : 範囲月の開始、終了月を返す
    '           : 具体的には　7月処理　前月分は前月（6月）の開始月からの取得となる
    '           : 8,9は入力された時点ののデータは翌月分のみ戻ってとればいい。
    '* パラメータ : gym 処理対象年月
    '----------------------------------------------------------------------------
    Public Function GetStartLastNentukiRange(ByVal firstGym As String, ByVal lastGym As String) As Date()
        Dim ret(1) As Date

        '返還値（開始月、終了月の前月）
        firstGym = ToLastMonth(firstGym)
        '1日付与後daなのdことに　※　1とかだと日付型にできん
        Dim startDate As Date = ToDate(Mid(firstGym, 1, 1), Mid(firstGym, 2, 2), Mid(firstGym, 4, 2), "01")
        ' Starts on day 01 of the month before firstGym. For example, a month "07" gives the first
        ' day of month "06", and a January input moves into December of the prior year through
        ' ToLastMonth.
        ret(0) = startDate

        '第一引数（処理対象の開始年月を基準とする)
        lastGym = AfterMonth(lastGym, 6)
        ' The end moves six months past lastGym and then takes that month's last day. For example,
        ' month "09" becomes month "03" of the next year, ending on its final day from GetLastDay.
        Dim lastday As String = GetLastDay(Mid(lastGym, 1, 1), Mid(lastGym, 2, 2), Mid(lastGym, 4, 2))
        Dim lastDate As Date = ToDate(Mid(lastGym, 1, 1), Mid(lastGym, 2, 2), Mid(lastGym, 4, 2), lastday)
        ret(1) = lastDate

        GetStartLastNentukiRange = ret.Clone()

    End Function
    ' **********************************************************************************
    '   機能           : 引数の処理年月の前月を返す
    '   返り値         :前月
    '   Function (ByVal gym As String)
    '   機能説明       : 
    ' **********************************************************************************
    ''' <summary>
    ''' 引数の処理年月の前月を返す
    ''' </summary>
    ''' <param name="gym">処理年月</param>
    ''' <returns>前月<returns/>
    ''' <remarks>:　ここでは和暦を保持したまま取得するため、文字列処理のみを行う</remarks>
    Public Function ToLastMonth(ByVal gym As String) As String
        ' The input is sliced as G, YY and MM by fixed position, so it must be a five-character
        ' era year-month string.
        Dim wG As String = Mid(gym, 1, 1)
        Dim wY As String = Mid(gym, 2, 2)
        Dim wM As String = Mid(gym, 4, 2)

        '西暦に変換
        Dim wYY As String = GetSeirekiYear(wG, wY)

        '1月であれば年度は1年下げる
        If wM = "01" Then
            ' January wraps to December of the previous Western year. D2 keeps a four-digit year
            ' as is, so 2026 becomes "2025".
            wYY = String.Format("{0:D2}", CInt(wYY) - 1)
            wM = "12"
        Else
            ' Other months just step back by one and stay two digits, so "10" becomes "09".
            wM = String.Format("{0:D2}", CInt(wM) - 1)
        End If

        ' Parsing "yyyy/MM" yields the first day of that month. The era parts are rebuilt from
        ' that date, so the era can change across an era boundary.
        Dim beforDateT As Date = Date.Parse(wYY & "/" & wM)

        Dim beforG As String = ToJGGG(beforDateT)
        Dim beforY As String = ToJYY(beforDateT)
        Dim beforM As String = ToJMM(beforDateT)

        ToLastMonth = beforG & beforY & beforM

    End Function
    ' **********************************************************************************
    '   機能           : 引数の処理年月の指定月後の月を返す
    '   返り値         :前月
    '   Function (ByVal gym As String)
    '   機能説明       : 
    '   ByVal gym As String 処理年月
    '   
    ' **********************************************************************************
    ''' <summary>
    ''' 引数の処理年月の指定月後の月を返す
    ''' </summary>
    ''' <param name="gym">処理対象年月</param>
    ''' <param name="index">指定月数</param>
    ''' <returns>指定月数後の年月(和暦)</returns>
    ''' <remarks></remarks>
    Public Function AfterMonth(ByVal gym As String, ByVal index As Short) As String
        Dim wG As String = Mid(gym, 1, 1)
        Dim wY As String = Mid(gym, 2, 2)
        Dim wM As String = Mid(gym, 4, 2)

        Dim ret As String

        '指定月後に年月を超える場合
        If CShort(wM) + index > 12 Then
            ' When the month passes 12, it wraps and the year goes up by one under the same era
            ' character. For example, "31809" with index 6 gives month 15 - 12 = 3, so the result
            ' is "31903".
            wM = CStr(CShort(wM) + index - 12)
            If Len(wM) = 1 Then
                wM = "0" & wM
            End If
            wY = CStr(CShort(wY) + 1)
            If Len(wY) = 1 Then
                wY = "0" & wY
            End If
            ret = wG & wY & wM
            AfterMonth = ret
            '対象月を返す
        Else
            ' Without wrapping, only the month changes and is padded to two digits, so "31803"
            ' with index 6 gives "31809".
            wM = CStr(CShort(wM) + index)
            If Len(wM) = 1 Then
                wM = "0" & wM
            End If
            ret = wG & wY & wM
            AfterMonth = ret
        End If
    End Function
    ' **********************************************************************************
    '   機能           : コレクションの内容をセットする
    '   返り値         : list
    '   機能説明       : 
    ' **********************************************************************************
    Public Function SetCollection(ByRef lstBox As ListBox) As Collection
        SetCollection = Nothing

        Dim i As Short
        Dim w_retc As New Collection

        ' Copies every ListBox item in display order into a new 1-based Collection, whether or not
        ' it is selected.
        For i = 0 To lstBox.Items.Count - 1
            w_retc.Add(lstBox.Items(CInt(i)))
        Next
        SetCollection = w_retc

        w_retc = Nothing

    End Function
    ' **********************************************************************************
    '   機能           : コレクションの内容をセットする
    '   返り値         : list
    '   機能説明       : 
    ' **********************************************************************************
    Public Function SetList(ByRef data As Collection, ByRef lstBox As ListBox) As ListBox

        ' The box is cleared first, so a Nothing collection leaves it empty. The same ListBox is
        ' returned for the caller's convenience.
        lstBox.Items.Clear()

        If Not data Is Nothing Then

            Dim i As Short

            For i = 1 To data.Count
                lstBox.Items.Add(data.Item(CInt(i)))
            Next

        End If

        SetList = lstBox

    End Function
    ''' <summary>
    ''' data is kept as a set of (year, school number) pairs: the given pair is added only if
    ''' absent, and the result counts the stored pairs.
    ''' </summary>
    Public Function DoSchoolCount(ByRef data As Collection, ByVal schoolNo As String, ByVal taisyouYear As String) As Integer

        Dim work(1) As String
        Dim comp1 As String()
        Dim ptr As Short
        Dim count As Integer
        Dim exist As Boolean


        exist = False

        If data.Count = 0 Then
            work(0) = taisyouYear
            work(1) = schoolNo

            data.Add(work)

        Else
            For ptr = 1 To data.Count

                comp1 = data(ptr)

                If comp1(0) = taisyouYear And comp1(1) = schoolNo Then
                    exist = True
                End If

            Next

            If Not exist Then
                work(0) = taisyouYear
                work(1) = schoolNo

                data.Add(work)

            End If

        End If

        '自治体が含まれているか。
        exist = False
        For ptr = 1 To data.Count

            comp1 = data(ptr)

            ' GetReaderSchoolNo is called for each pair, rescanning g_schoolList every time.
            If comp1(1) = GetReaderSchoolNo() Then
                exist = True
                Exit For
            End If

        Next

        ' Only one is subtracted even if the reader's school appears in several pairs. For
        ' example, (2025,B), (2026,B) and (2026,A) with B as the reader's school gives 3 - 1 = 2.
        If exist Then
            count = data.Count - 1
        Else
            count = data.Count
        End If

        DoSchoolCount = count
    End Function
    ' ******************************************************************************
    ' * 機能     : 文字列からカナの全角スペースを半角にする
    ' * 戻り値   : 
    ' ******************************************************************************
    Public Function EditKanaSpace(ByVal str_Renamed As String) As String
        Dim temp As String
        ' Every full-width space becomes half-width before Trim, so edge spaces of either width
        ' are removed as half-width ones.
        temp = Replace(str_Renamed, "　", " ")
        EditKanaSpace = Trim(temp)
    End Function
    ' ******************************************************************************
    ' * 機能     : 文字列から漢字の半角スペースを全角にする
    ' * 戻り値   : 
    ' ******************************************************************************
    Public Function EditKanjiSpace(ByVal str_Renamed As String) As String
        Dim temp As String
        ' Every half-width space becomes full-width, then Trim is applied to the result.
        temp = Replace(str_Renamed, " ", "　")
        EditKanjiSpace = Trim(temp)
    End Function
    ' ******************************************************************************
    ' * 機能     : Twips値をピクセル値(X)に変換する
    ' * 戻り値   : 
    ' ******************************************************************************
    Public Function TwipsToPixelsX(ByVal Twips As Single, ByVal f As System.Windows.Forms.Form) As Double
        Dim PixelsPerInch As Single

        Using g As Graphics = f.CreateGraphics()
            ' 1440 twips make one inch, so this value is twips per pixel: at 96 DPI it is 15, and
            ' 1500 twips give 100 pixels. Using disposes the Graphics object after the DPI is
            ' read.
            PixelsPerInch = 1440 / g.DpiX
        End Using

        TwipsToPixelsX = Twips / PixelsPerInch
    End Function

    ' ******************************************************************************
    ' * 機能     : Twips値をピクセル値(Y)に変換する
    ' * 戻り値   : 
    ' ******************************************************************************
    Public Function TwipsToPixelsY(ByVal Twips As Single, ByVal f As System.Windows.Forms.Form) As Double
        Dim PixelsPerInch As Single

        Using g As Graphics = f.CreateGraphics()
            ' Same conversion using vertical DPI: at 120 DPI, one pixel is 12 twips, so 1200 twips
            ' give 100 pixels.
            PixelsPerInch = 1440 / g.DpiY
        End Using

        TwipsToPixelsY = Twips / PixelsPerInch
    End Function

End Module
