''' <summary>
''' Validates and converts Japanese and ASCII text one character at a time, using Mid and InStr
''' against the parallel character tables declared at the top. IsNullStr and IsFound sit under
''' almost every other function. Most Is… checks return False for Nothing or empty input and
''' otherwise require each character to appear in one or more tables. The To… converters find a
''' character's position in one table and emit the character at the same position in its partner
''' table. The code-range checks (IsKanji1, IsKanji2, IsNotKanji, IsFullKana1 and the rest) compare
''' Asc values instead of tables; they feed IsFullBasic, IsNumZen and IsKanjiAddressCheck, which,
''' like IsKanaCheck, may return numeric codes rather than Booleans, and since the module holds only
''' constants the calls may come in any order.
''' </summary>
Module modStringUtility

#Region "定数"
    Const CLASS_NAME As String = "modStringUtility"
#End Region

#Region "定数"
    ''' <summary>
    ''' Holds the 33 printable ASCII punctuation characters, space first, in an order that mirrors
    ''' FULL_SYMBOL position for position. ToHalf and ToFull convert by index, so inserting,
    ''' removing or reordering a character here shifts every mapping after it. IsAscii, IsNumSym and
    ''' IsHalfKanaSym use it only as a membership set.
    ''' </summary>
    Public Const SYMBOL As String = " !""#$%&'()=~|{`+*}_?><,./\]:;[@^-"
    Public Const NUMERIC As String = "0123456789"
    ''' <summary>
    ''' Upper case A–Z, then lower case a–z, 52 characters paired index by index with FULL_ALPHA.
    ''' NUMERIC and FULL_NUMERIC pair the same way, so 'Ｃ' at position 3 of FULL_ALPHA becomes 'C'.
    ''' </summary>
    Public Const ALPHA As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
    ''' <summary>
    ''' Has 34 characters against SYMBOL's 33. The first 33 pair with SYMBOL by position, and the
    ''' 26th, ￥, pairs with \. The trailing ＼ has no partner, which is why ToHalf caps the position
    ''' at Len(SYMBOL) and handles ＼ on its own.
    ''' </summary>
    Public Const FULL_SYMBOL As String = "　！″＃＄％＆′（）＝￣｜｛｀＋＊｝＿？＞＜，．／￥］：；［＠＾－＼"
    Public Const FULL_NUMERIC As String = "０１２３４５６７８９"
    Public Const FULL_ALPHA As String = "ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚ"
    ''' <summary>
    ''' Lists the 46 ordinary half-width kana followed by 9 small ones, 55 in all. They line up with
    ''' the first 55 characters of FULL_KATAKANA_SEION; its last three, ヮヵヶ, have no half-width
    ''' partner.
    ''' </summary>
    Public Const HALF_KANA As String = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦﾝｧｨｩｪｫｬｭｮｯ"
    ''' <summary>
    ''' Eight half-width kana marks, paired by position with FULL_KANA_SYMBOL. The last two are the
    ''' voiced and semi-voiced marks that also appear inside the HALF_KANA_DAKUON pairs.
    ''' </summary>
    Public Const HALF_KANA_SYMBOL As String = "ｰ･､｡｢｣ﾞﾟ"
    ''' <summary>
    ''' Twenty-six two-character pairs, each a base kana plus its mark, so pair n starts at position
    ''' 2n-1. Pair n corresponds to character n of FULL_KATAKANA_DAKUON; for example パ, at position
    ''' 21, maps to the pair starting at 41.
    ''' </summary>
    Public Const HALF_KANA_DAKUON As String = "ｶﾞｷﾞｸﾞｹﾞｺﾞｻﾞｼﾞｽﾞｾﾞｿﾞﾀﾞﾁﾞﾂﾞﾃﾞﾄﾞﾊﾞﾋﾞﾌﾞﾍﾞﾎﾞﾊﾟﾋﾟﾌﾟﾍﾟﾎﾟｳﾞ"
    ''' <summary>
    ''' Holds 84 characters, and the first 81 match FULL_HIRAGANA position by position. The last
    ''' three, ヴヵヶ, have no counterpart in FULL_HIRAGANA, so ToHiragana handles ヴ on its own and
    ''' copies the other two unchanged.
    ''' </summary>
    Public Const FULL_KATAKANA As String = "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨラリルレロワヲンァィゥェォャュョッヮガギグゲゴザジズゼゾダヂヅデドバビブベボパピプペポヴヵヶ"
    Public Const FULL_HIRAGANA As String = "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやゆよらりるれろわをんぁぃぅぇぉゃゅょっゎがぎぐげござじずぜぞだぢづでどばびぶべぼぱぴぷぺぽ"
    Public Const FULL_KANA_SYMBOL As String = "ー・、。「」゛゜"
    ''' <summary>
    ''' Full-width forms of HALF_KANA in the same order, with ヮヵヶ appended. ToHalf and ToFull depend
    ''' on the first 55 characters matching HALF_KANA exactly.
    ''' </summary>
    Public Const FULL_KATAKANA_SEION As String = "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨラリルレロワヲンァィゥェォャュョッヮヵヶ"
    Public Const FULL_KATAKANA_DAKUON As String = "ガギグゲゴザジズゼゾダヂヅデドバビブベボパピプペポヴ"
    ''' <summary>
    ''' Nine small half-width kana followed by the half-width long mark, paired by position with
    ''' HALF_KATAKANA_BIG. ToHalfKanaBig therefore maps ｯ to ﾂ, ｬ to ﾔ, and the long mark to an
    ''' ASCII hyphen.
    ''' </summary>
    Public Const HALF_KATAKANA_SMALL As String = "ｧｨｩｪｫｯｬｭｮｰ"
    Public Const HALF_KATAKANA_BIG As String = "ｱｲｳｴｵﾂﾔﾕﾖ-"
    ''' <summary>
    ''' IsHalfKanaName and IsHalfKanaAddress use this only as a membership set, testing one
    ''' character at a time. Because of that, the voiced pairs make ﾞ and ﾟ acceptable as standalone
    ''' characters. Small kana and the long mark are absent.
    ''' </summary>
    Public Const HALF_KANA_BIG As String = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦﾝｶﾞｷﾞｸﾞｹﾞｺﾞｻﾞｼﾞｽﾞｾﾞｿﾞﾀﾞﾁﾞﾂﾞﾃﾞﾄﾞﾊﾞﾋﾞﾌﾞﾍﾞﾎﾞﾊﾟﾋﾟﾌﾟﾍﾟﾎﾟｳﾞ"
    Public Const ALPHA_BIG As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
#End Region

#Region "文字列ユーティリティ"

    ''' <summary>
    ''' Returns True for Nothing and for an empty string, because Len of Nothing is 0. A string made
    ''' only of spaces is not treated as empty. Nearly every other function calls this first to
    ''' decide its result for empty input.
    ''' </summary>
    Public Function IsNullStr(ByVal str_Renamed As String) As Boolean
        If IsDBNull(str_Renamed) = True Or Len(str_Renamed) = 0 Then
            IsNullStr = True
        Else
            IsNullStr = False
        End If
    End Function

    ''' <summary>
    ''' A substring test built on InStr, which gives a 1-based position or 0. The argument c may be
    ''' longer than one character, though every caller here passes a single character taken with
    ''' Mid. If either argument is empty or Nothing the result is False, so an empty c is never
    ''' reported as found.
    ''' </summary>
    Public Function IsFound(ByVal str_Renamed As String, ByVal c As String) As Boolean
        If IsNullStr(str_Renamed) = True Or IsNullStr(c) = True Then
            IsFound = False
            Exit Function
        End If

        If InStr(1, str_Renamed, c) < 1 Then
            IsFound = False
            Exit Function
        End If

        IsFound = True
    End Function

    '-----------------------------------------------------------
    '機能：数字かどうかチェックする。
    '-----------------------------------------------------------
    Public Function IsNumber(ByVal str_Renamed As String) As Boolean
        Dim i As Int16

        If IsNullStr(str_Renamed) = True Then
            IsNumber = False
            Exit Function
        End If

        ' Accepts only the ten ASCII digits. A sign, decimal point, space or full-width digit
        ' makes the result False; for example, "12a" stops at i = 3.
        For i = 1 To Len(str_Renamed)
            If IsFound(NUMERIC, Mid(str_Renamed, i, 1)) = False Then
                IsNumber = False
                Exit Function
            End If
        Next i
        IsNumber = True
    End Function

    '-----------------------------------------------------------
    '機能：半角英字かどうかチェックする。
    '-----------------------------------------------------------
    Public Function IsAlpha(ByVal str_Renamed As String) As Boolean
        Dim i As Int16

        If IsNullStr(str_Renamed) = True Then
            IsAlpha = False
            Exit Function
        End If

        ' Each character must be an ASCII letter of either case; full-width letters such as Ａ
        ' fail.
        For i = 1 To Len(str_Renamed)
            If IsFound(ALPHA, Mid(str_Renamed, i, 1)) = False Then
                IsAlpha = False
                Exit Function
            End If
        Next i
        IsAlpha = True
    End Function

    '-----------------------------------------------------------
    '機能：半角英数字記号かどうかチェックする。
    '-----------------------------------------------------------
    Public Function IsAscii(ByVal str_Renamed As String) As Boolean
        Dim i As Int16

        If IsNullStr(str_Renamed) = True Then
            IsAscii = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' SYMBOL, NUMERIC and ALPHA together cover every printable ASCII character from space
            ' to tilde, so this accepts exactly that range. Tabs, newlines and any non-ASCII
            ' character fail.
            If IsFound(ALPHA, Mid(str_Renamed, i, 1)) = False And _
                    IsFound(NUMERIC, Mid(str_Renamed, i, 1)) = False And _
                    IsFound(SYMBOL, Mid(str_Renamed, i, 1)) = False Then
                IsAscii = False
                Exit Function
            End If
        Next i
        IsAscii = True
    End Function

    '-----------------------------------------------------------
    '機能：半角英数字かどうかチェックする。
    '-----------------------------------------------------------
    Public Function IsAlNum(ByVal str_Renamed As String) As Boolean
        Dim i As Int16

        If IsNullStr(str_Renamed) = True Then
            IsAlNum = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Unlike IsAscii, this rejects space and punctuation, so "AB 12" fails at the space.
            If IsFound(ALPHA, Mid(str_Renamed, i, 1)) = False And _
                    IsFound(NUMERIC, Mid(str_Renamed, i, 1)) = False Then
                IsAlNum = False
                Exit Function
            End If
        Next i
        IsAlNum = True
    End Function

    '-----------------------------------------------------------
    '機能：半角カナ（カナ記号を含む）かどうかチェックする。
    '-----------------------------------------------------------
    Public Function IsHalfKana(ByVal str_Renamed As String) As Boolean
        Dim i As Int16

        If IsNullStr(str_Renamed) = True Then
            IsHalfKana = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Small kana, the long mark and the voiced marks all pass. ASCII characters, including
            ' space, do not, so "ｱ ｲ" returns False.
            If IsFound(HALF_KANA, Mid(str_Renamed, i, 1)) = False And _
                    IsFound(HALF_KANA_SYMBOL, Mid(str_Renamed, i, 1)) = False Then
                IsHalfKana = False
                Exit Function
            End If
        Next i
        IsHalfKana = True
    End Function

    '-----------------------------------------------------------
    '機能：全角カタカナかどうかチェックする。
    '-----------------------------------------------------------
    Public Function IsFullKataKana(ByVal str_Renamed As String) As Boolean
        Dim i As Int16

        If IsNullStr(str_Renamed) = True Then
            IsFullKataKana = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' The long mark ー is not in FULL_KATAKANA because it lives in FULL_KANA_SYMBOL, so a
            ' word such as カレー returns False. ヴ, ヵ and ヶ pass.
            If IsFound(FULL_KATAKANA, Mid(str_Renamed, i, 1)) = False Then
                IsFullKataKana = False
                Exit Function
            End If
        Next i
        IsFullKataKana = True
    End Function

    '-----------------------------------------------------------
    '機能：全角ひらがなかどうかチェックする。
    '-----------------------------------------------------------
    Public Function IsFullHiragana(ByVal str_Renamed As String) As Boolean
        Dim i As Int16

        If IsNullStr(str_Renamed) = True Then
            IsFullHiragana = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Applies the same rule over FULL_HIRAGANA. Neither ー nor the standalone marks ゛゜ are
            ' included, so らーめん fails at its second character.
            If IsFound(FULL_HIRAGANA, Mid(str_Renamed, i, 1)) = False Then
                IsFullHiragana = False
                Exit Function
            End If
        Next i
        IsFullHiragana = True
    End Function


    '-----------------------------------------------------------
    '機能：全角英数字記号を半角英数字記号に変換する。
    '-----------------------------------------------------------
    Public Function ToHalf(ByVal full As String) As String
        Dim i As Int16
        Dim strBuffer As String
        Dim strTemp As String
        Dim loc As Int16

        ' Nothing or an empty string is handed back unchanged, so a caller that passes Nothing
        ' gets Nothing rather than an empty string.
        If IsNullStr(full) = True Then
            ToHalf = full
            Exit Function
        End If

        strBuffer = ""
        For i = 1 To Len(full)
            strTemp = Mid(full, i, 1)

            ' The tables are tried in this order, and the first hit wins. The upper bound skips
            ' FULL_SYMBOL's 34th character, ＼, which has no partner in SYMBOL and is caught by the
            ' explicit branch further down.
            If InStr(1, FULL_SYMBOL, strTemp) > 0 And InStr(1, FULL_SYMBOL, strTemp) <= Len(SYMBOL) Then
                'In FULL_SYMBOL
                loc = CShort(InStr(1, FULL_SYMBOL, strTemp))
                strBuffer += Mid(SYMBOL, loc, 1)
            ElseIf InStr(1, FULL_NUMERIC, strTemp) > 0 Then
                'In FULL_NUMERIC
                loc = CShort(InStr(1, FULL_NUMERIC, strTemp))
                strBuffer += Mid(NUMERIC, loc, 1)
            ElseIf InStr(1, FULL_ALPHA, strTemp) > 0 Then
                'In FULL_ALPHA
                loc = CShort(InStr(1, FULL_ALPHA, strTemp))
                strBuffer += Mid(ALPHA, loc, 1)
            ElseIf InStr(1, FULL_KANA_SYMBOL, strTemp) > 0 Then
                'In FULL_KANA_SYMBOL
                loc = CShort(InStr(1, FULL_KANA_SYMBOL, strTemp))
                strBuffer += Mid(HALF_KANA_SYMBOL, loc, 1)
            ElseIf InStr(1, FULL_KATAKANA_SEION, strTemp) > 0 And InStr(1, FULL_KATAKANA_SEION, strTemp) <= Len(HALF_KANA) Then
                'In FULL_KATAKANA_SEION
                loc = CShort(InStr(1, FULL_KATAKANA_SEION, strTemp))
                ' The cap at Len(HALF_KANA), which is 55, lets ヮ, ヵ and ヶ fall through to the
                ' final branch and be copied unchanged. For example, ア at position 1 becomes ｱ,
                ' and ッ at position 55 becomes ｯ.
                strBuffer += Mid(HALF_KANA, loc, 1)
            ElseIf InStr(1, FULL_KATAKANA_DAKUON, strTemp) > 0 Then
                'In FULL_KATAKANA_DAKUON
                loc = CShort(InStr(1, FULL_KATAKANA_DAKUON, strTemp))
                ' A voiced full-width katakana becomes two half-width characters, so the output
                ' can be longer than the input. ガ at position 1 takes positions 1–2 ('ｶﾞ'), and ヴ
                ' at 26 takes positions 51–52 ('ｳﾞ').
                strBuffer += Mid(HALF_KANA_DAKUON, loc * 2 - 1, 2)
            ElseIf strTemp = "＼" Then
                strBuffer += "\"
            Else
                ' Anything without a table entry, such as kanji, hiragana or ASCII text that is
                ' already half-width, is copied as is.
                strBuffer += strTemp
            End If
        Next i

        ToHalf = strBuffer
    End Function

    '-----------------------------------------------------------
    '機能：半角英数字記号を全角英数字記号に変換する。
    '-----------------------------------------------------------
    Public Function ToFull(ByVal half As String) As String
        Dim i As Int16
        Dim strBuffer As String
        Dim strTemp As String
        Dim loc As Int16

        If IsNullStr(half) = True Then
            ToFull = half
            Exit Function
        End If

        strBuffer = ""
        For i = 1 To Len(half)
            strTemp = Mid(half, i, 1)

            ' These are reverse lookups in the same order as ToHalf. Because SYMBOL's 26th
            ' character, \, pairs with ￥, a round trip turns ＼ into \ and then into ￥.
            If InStr(1, SYMBOL, strTemp) > 0 Then
                'In SYMBOL
                loc = CShort(InStr(1, SYMBOL, strTemp))
                strBuffer += Mid(FULL_SYMBOL, loc, 1)
            ElseIf InStr(1, NUMERIC, strTemp) > 0 Then
                'In NUMERIC
                loc = CShort(InStr(1, NUMERIC, strTemp))
                strBuffer += Mid(FULL_NUMERIC, loc, 1)
            ElseIf InStr(1, ALPHA, strTemp) > 0 Then
                'In ALPHA
                loc = CShort(InStr(1, ALPHA, strTemp))
                strBuffer += Mid(FULL_ALPHA, loc, 1)
            ElseIf InStr(1, HALF_KANA_SYMBOL, strTemp) > 0 Then
                'In HALF_KANA_SYMBOL
                loc = CShort(InStr(1, HALF_KANA_SYMBOL, strTemp))
                strBuffer += Mid(FULL_KANA_SYMBOL, loc, 1)
            ElseIf InStr(1, HALF_KANA, strTemp) > 0 Then
                'In HALF_KANA
                loc = CShort(InStr(1, HALF_KANA, strTemp))
                ' Half-width kana are converted one character at a time, and ﾞ and ﾟ are already
                ' caught above as HALF_KANA_SYMBOL entries. So ｶﾞ becomes カ followed by the
                ' separate mark ゛, not ガ.
                strBuffer += Mid(FULL_KATAKANA_SEION, loc, 1)
            ElseIf InStr(1, HALF_KANA_DAKUON, strTemp) > 0 Then
                'In HALF_KANA_DAKUON
                loc = CShort(InStr(1, HALF_KANA_DAKUON, strTemp))
                strBuffer += Mid(FULL_KATAKANA_DAKUON, loc, 1)
            Else
                strBuffer += strTemp
            End If
        Next i

        ToFull = strBuffer
    End Function

    '-----------------------------------------------------------
    '機能：ひらがなをカタカナに変換する。
    '-----------------------------------------------------------
    Public Function ToKatakana(ByVal hiragana As String) As String
        Dim i As Int16
        Dim strBuffer As String
        Dim strTemp As String
        Dim loc As Int16

        If IsNullStr(hiragana) = True Then
            ToKatakana = hiragana
            Exit Function
        End If

        strBuffer = ""
        For i = 1 To Len(hiragana)
            strTemp = Mid(hiragana, i, 1)

            ' The う case is checked before the table so that う followed by ゛ can fold into the
            ' single character ヴ. Advancing i skips the consumed mark. At the end of the string
            ' Mid returns an empty string, so a trailing う still becomes ウ. Example: "う゛ぁ" becomes
            ' "ヴァ".
            If strTemp = "う" Then
                If "゛" = Mid(hiragana, i + 1, 1) Then
                    strBuffer += "ヴ"
                    i = CShort(i + 1)
                Else
                    strBuffer += "ウ"
                End If
            ElseIf InStr(1, FULL_HIRAGANA, strTemp) > 0 Then
                'In FULL_HIRAGANA
                loc = CShort(InStr(1, FULL_HIRAGANA, strTemp))
                ' A position in FULL_HIRAGANA carries straight over to FULL_KATAKANA, since the
                ' first 81 characters of each line up. Katakana, kanji, ー and ASCII fall through
                ' to the copy branch.
                strBuffer += Mid(FULL_KATAKANA, loc, 1)
            Else
                strBuffer += strTemp
            End If
        Next i

        ToKatakana = strBuffer
    End Function

    '-----------------------------------------------------------
    '機能：カタカナをひらがなに変換する。
    '-----------------------------------------------------------
    Public Function ToHiragana(ByVal katakana As String) As String
        Dim i As Int16
        Dim strBuffer As String
        Dim strTemp As String
        Dim loc As Int16

        If IsNullStr(katakana) = True Then
            ToHiragana = katakana
            Exit Function
        End If

        strBuffer = ""
        For i = 1 To Len(katakana)
            strTemp = Mid(katakana, i, 1)

            ' ヴ has no single hiragana, so it expands to う plus ゛, the form that ToKatakana folds
            ' back; the result can therefore be longer than the input.
            If strTemp = "ヴ" Then
                strBuffer += "う゛"
            ElseIf InStr(1, FULL_KATAKANA, strTemp) > 0 And InStr(1, FULL_KATAKANA, strTemp) <= Len(FULL_HIRAGANA) Then
                'In FULL_KATAKANA
                loc = CShort(InStr(1, FULL_KATAKANA, strTemp))
                ' The cap at Len(FULL_HIRAGANA), which is 81, keeps ヵ and ヶ (positions 83 and 84)
                ' out of range, so they are copied unchanged.
                strBuffer += Mid(FULL_HIRAGANA, loc, 1)
            Else
                strBuffer += strTemp
            End If
        Next i

        ToHiragana = strBuffer
    End Function

    '-----------------------------------------------------------------------
    '機能：文字列の置換を行う。
    '-----------------------------------------------------------------------
    '引数：srcStr - 検索対象の文字列
    '      oldSub - 置換前
    '      newSub - 置換後
    '戻値：置換後文字列
    '機能説明：oldSubが見つからない場合はsrcStrをそのまま返す。
    '-----------------------------------------------------------------------
    Public Function ReplaceStr( _
                        ByVal srcStr As String, _
                        ByVal oldSub As String, _
                        ByVal newSub As String) As String

        ' Only the first occurrence is replaced: ReplaceStr("a-b-c", "-", "+") gives "a+b-c".
        Dim c As Short
        Dim tmp As String
        Dim newStr As String

        If IsNullStr(srcStr) = True Then
            Return srcStr
        End If
        If IsNullStr(oldSub) = True Then
            Return srcStr
        End If

        ' A Nothing replacement becomes an empty string, so passing Nothing deletes the first
        ' match.
        If IsNullStr(newSub) = True Then newSub = ""

        tmp = srcStr
        c = CShort(InStr(srcStr, oldSub))

        If c = 0 Then Return tmp

        ' Mid$ is 1-based. With c = 2 and an oldSub of length 1, the result is character 1, then
        ' newSub, then everything from position 3 to the end.
        newStr = Mid$(srcStr, 1, c - 1)
        newStr = newStr & newSub
        newStr = newStr & Mid$(srcStr, c + Len(oldSub))

        Return newStr
    End Function

    '***********************************************************************************
    '機能：パラメータで指定された文字列を半角大文字カナに変換する。
    '***********************************************************************************
    Public Function ToHalfKanaBig(ByVal str_Renamed As String) As String
        Dim i As Int16
        Dim strBuffer As String
        Dim strTemp As String
        Dim loc As Int16

        If IsNullStr(str_Renamed) = True Then
            ToHalfKanaBig = str_Renamed
            Exit Function
        End If

        strBuffer = ""
        For i = 1 To Len(str_Renamed)
            strTemp = Mid(str_Renamed, i, 1)

            ' Only the ten entries of HALF_KATAKANA_SMALL change. "ｷｬｯｼｭ" becomes "ｷﾔﾂｼﾕ", and the
            ' half-width long mark becomes an ASCII hyphen, which is the form IsHalfKanaName and
            ' IsKanaCheck accept.
            If InStr(1, HALF_KATAKANA_SMALL, strTemp) > 0 Then
                'In HALF_KATAKANA_SMALL
                loc = CShort(InStr(1, HALF_KATAKANA_SMALL, strTemp))
                strBuffer += Mid(HALF_KATAKANA_BIG, loc, 1)
            Else
                strBuffer += strTemp
            End If
        Next i

        ToHalfKanaBig = strBuffer
    End Function

    '***********************************************************************************
    '機能：パラメータの文字列に含まれる空白を単一空白に置換する。
    '引数：sigh 0:半角->全角 1:全角->半角
    '********************************************************************************
    Public Function ToSingleSpace(ByVal str_Renamed As String, ByVal sigh As Short) As String
        Dim i As Int16
        Dim bufString As String
        Dim tempString As String
        Dim changeStr1 As String
        Dim changeStr2 As String

        ' Spaces are first unified to the target width, so mixed runs of half-width and full-width
        ' spaces collapse too. Any sigh other than 0 or 1 returns an empty string without looking
        ' at the input.
        If sigh = 0 Then
            changeStr1 = "　"
            bufString = Replace(str_Renamed, " ", "　", 1, -1, vbBinaryCompare)
        ElseIf sigh = 1 Then
            changeStr1 = " "
            bufString = Replace(str_Renamed, "　", " ", 1, -1, vbBinaryCompare)
        Else : Return ""
        End If

        changeStr2 = changeStr1 & changeStr1

        ' The For bound is read only once, so i can run past the end of the shortened string; Mid
        ' then returns "" and nothing matches.
        For i = 1 To Len(bufString)
            tempString = Mid(bufString, i, 2)

            ' Replace collapses every non-overlapping pair in the whole string at once, and
            ' stepping i back rechecks the same position for runs longer than two. Example with
            ' sigh 1 and "a   b" (three spaces): at i = 2 the first pass gives "a  b", i comes
            ' back to 2, and the next pass gives "a b".
            If tempString = changeStr2 Then
                bufString = Replace(bufString, tempString, changeStr1, 1, -1, vbBinaryCompare)
                i = CShort(i - 1)
            End If
        Next

        ToSingleSpace = bufString

    End Function

    '*******************************************************************************
    '文字列の数字化関連
    '*******************************************************************************
    '機能：半角数字に変換できる場合は数字に変換する
    '---------------------------------------------------------------------
    '   Input:str_Renamed - 半角数字に変換したい文字列
    '        err_Renamed - 戻り値のデフォルト表示（省略可）
    '   Return:半角数字-解析不可の場合は、引数err_Renamedを返す
    '*******************************************************************************
    Public Function ToInteger( _
                                   ByVal str_Renamed As String, _
                                   Optional ByVal err_Renamed As Short = 0 _
                                   ) As Short
        Dim shtValue As Short
        '半角数字かどうかチェックする。
        If IsNumber(str_Renamed) = True AndAlso Short.TryParse(str_Renamed, shtValue) Then
            ' IsNumber allows any number of digits; a value above 32767 such as "40000" does
            ' not fit and returns err_Renamed. Leading zeros
            ' are dropped: "007" gives 7.
            ToInteger = shtValue
            Exit Function
        End If
        ' This is reached for Nothing, empty text, signs, spaces, decimal points and full-width
        ' digits, because IsNumber rejects all of them before any parsing.
        ToInteger = err_Renamed
    End Function

    '
    '機能：半角数字に変換できる場合は数字に変換する
    '---------------------------------------------------------------------
    '   Input:str_Renamed - 半角数字に変換したい文字列
    '        err_Renamed - 戻り値のデフォルト表示（省略可）
    '   Return:半角数字-解析不可の場合は、引数err_Renamedを返す
    '********************************************************************************
    Public Function ToLong( _
                                   ByVal str_Renamed As String, _
                                   Optional ByVal err_Renamed As Short = 0 _
                                   ) As Integer
        '半角数字かどうかチェックする。
        If IsNumber(str_Renamed) = True Then
            ' IsNumber has already limited the text to ASCII digits, so CInt sees no sign or
            ' separator. Leading zeros are dropped, so "0042" gives 42.
            ToLong = CInt(str_Renamed)
            Exit Function
        End If
        ' The fallback is declared Short and widens to Integer, so a caller cannot supply a
        ' fallback outside the Short range.
        ToLong = err_Renamed
    End Function

    ''' <summary>
    ''' Only the exact strings "0" and "1" convert, giving False and True. Input such as "true", "
    ''' 1" or Nothing returns err_Renamed. ReBoolean below produces the same two strings, so the
    ''' pair round-trips.
    ''' </summary>
    Function ToBoolean(ByVal str_Renamed As String, Optional ByVal err_Renamed As Boolean = False) As Boolean
        '0か1の場合はBooleanに変換して返す。

        If str_Renamed = "0" Or str_Renamed = "1" Then
            ToBoolean = CBool(str_Renamed)
        Else
            ToBoolean = err_Renamed
        End If
    End Function

    Function ReBoolean(ByVal bln As Boolean) As String
        If bln = True Then
            ReBoolean = "1"
        Else
            ReBoolean = "0"
        End If
    End Function

    '*******************************************************************************
    '文字列の状態チェック関連
    '*******************************************************************************
    '機能：全角文字列かどうかチェックする。
    '*****************************************************************************
    Function IsFull(ByVal str_Renamed As String) As Boolean
        Dim i As Short
        Dim strTemp As String
        Dim lstrHalf As String

        If IsNullStr(str_Renamed) Then
            IsFull = False
            Exit Function
        End If

        ' Lists the same half-width characters found in SYMBOL, NUMERIC, ALPHA, HALF_KANA and
        ' HALF_KANA_SYMBOL. A character counts as full-width merely by being absent from this
        ' list, so tabs, newlines and other control characters do not make the result False.
        lstrHalf = " !""#$%&'()=~|{`+*}_?><,./\]:;[@^-" & "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz" & "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦﾝ" & "ｧｨｩｪｫｬｭｮｯｰ･､｡｢｣ﾞﾟ"

        For i = 1 To Len(str_Renamed)
            strTemp = Mid(str_Renamed, i, 1)

            ' Returns False at the first listed half-width character; for example, "ＡＢc" stops at
            ' i = 3.
            If IsFound(lstrHalf, strTemp) Then
                IsFull = False
                Exit Function
            End If
        Next i

        IsFull = True
    End Function

    '機能：半角数字記号かどうかチェックする。
    Function IsNumSym(ByVal str_Renamed As String) As Boolean
        Dim i As Short

        If IsNullStr(str_Renamed) Then
            IsNumSym = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Accepts digits plus printable ASCII punctuation and space. Letters of either case
            ' fail, so "12-34" passes and "1A" does not.
            If IsFound(NUMERIC, Mid(str_Renamed, i, 1)) = False And _
                    IsFound(SYMBOL, Mid(str_Renamed, i, 1)) = False Then
                IsNumSym = False
                Exit Function
            End If
        Next i
        IsNumSym = True
    End Function

    '機能：数字または全角基本文字のみかどうかチェックする。
    Function IsNumZen(ByVal str_Renamed As String) As Boolean
        Dim i As Short
        Dim strTemp As String

        If IsNullStr(str_Renamed) Then
            IsNumZen = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            strTemp = Mid(str_Renamed, i, 1)

            ' IsNumeric judges each character on its own. Any character it rejects must then pass
            ' IsFullBasic, meaning its Asc value falls in one of the ranges of IsNotKanji,
            ' IsKanji1 or IsKanji2.
            If IsNumeric(strTemp) Then
            Else
                If Not IsFullBasic(strTemp) Then
                    IsNumZen = False
                    Exit Function
                End If
            End If
        Next i

        IsNumZen = True

    End Function

    '機能：半角のみの文字列かどうかチェックする。
    Function IsHalf(ByVal str_Renamed As String) As Boolean
        Dim i As Short
        Dim strTemp As String
        Dim strHalf As String

        If IsNullStr(str_Renamed) Then
            IsHalf = False
            Exit Function
        End If

        ' Uses the same list as IsFull, so for a non-empty string IsHalf and IsFull cannot both be
        ' True. A mixed string such as "Aあ" makes both return False.
        strHalf = " !""#$%&'()=~|{`+*}_?><,./\]:;[@^-" & "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz" & "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦﾝ" & "ｧｨｩｪｫｬｭｮｯ" & "ｰ･､｡｢｣ﾞﾟ"
        For i = 1 To Len(str_Renamed)
            strTemp = Mid(str_Renamed, i, 1)

            If IsFound(strHalf, strTemp) = False Then
                IsHalf = False
                Exit Function
            End If
        Next i

        IsHalf = True

    End Function

    '機能：半角カナ・記号かどうかチェックする。
    Function IsHalfKanaSym(ByVal str_Renamed As String) As Boolean
        Dim i As Short

        If IsNullStr(str_Renamed) Then
            IsHalfKanaSym = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Accepts half-width kana, their marks, space and ASCII punctuation, but not digits or
            ' letters, so "ｱｲ-1" fails at the digit.
            If IsFound(HALF_KANA, Mid(str_Renamed, i, 1)) = False And _
                    IsFound(SYMBOL, Mid(str_Renamed, i, 1)) = False And _
                    IsFound(HALF_KANA_SYMBOL, Mid(str_Renamed, i, 1)) = False Then
                IsHalfKanaSym = False
                Exit Function
            End If
        Next i
        IsHalfKanaSym = True
    End Function

    '機能：全角長音記号（ー）が含まれるかどうかを探索する
    Function IsFoundBigMinus(ByVal str_Renamed As String) As Boolean
        Dim i As Short

        If IsNullStr(str_Renamed) Then
            IsFoundBigMinus = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Looks only for the full-width long mark; neither the half-width ｰ nor the ASCII
            ' hyphen counts.
            If IsFound("ー", Mid(str_Renamed, i, 1)) Then
                IsFoundBigMinus = True
                Exit Function
            End If
        Next i
        IsFoundBigMinus = False
    End Function

    '機能：半角かな大文字かどうかチェックする。
    Function IsHalfKanaName(ByVal str_Renamed As String) As Boolean
        Dim i As Short

        If IsNullStr(str_Renamed) Then
            IsHalfKanaName = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Because HALF_KANA_BIG is searched one character at a time, ﾞ and ﾟ pass wherever
            ' they appear; IsKanaCheck is what checks their placement. Small kana and the
            ' half-width long mark fail, and ToHalfKanaBig produces the forms that are accepted
            ' here.
            If IsFound(HALF_KANA_BIG, Mid(str_Renamed, i, 1)) = False And _
                    IsFound("-", Mid(str_Renamed, i, 1)) = False And _
                    IsFound(" ", Mid(str_Renamed, i, 1)) = False Then
                IsHalfKanaName = False
                Exit Function
            End If
        Next i
        IsHalfKanaName = True
    End Function

    '機能：住所用半角かな大文字かどうかチェックする。
    Function IsHalfKanaAddress( _
       ByVal str_Renamed As String) As Boolean

        Dim i As Short

        If IsNullStr(str_Renamed) Then
            IsHalfKanaAddress = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)

            ' The nested Ifs act as an AND of four misses. A character fails only when it is not a
            ' big half-width kana or mark, not a hyphen, not a digit and not an upper-case ASCII
            ' letter. Unlike IsHalfKanaName, space is not accepted, so "ｱ 1" fails.
            If IsFound(HALF_KANA_BIG, Mid(str_Renamed, i, 1)) = False Then

                If IsFound("-", Mid(str_Renamed, i, 1)) = False Then

                    If IsFound(NUMERIC, Mid(str_Renamed, i, 1)) = False Then

                        If IsFound(ALPHA_BIG, Mid(str_Renamed, i, 1)) = False Then
                            IsHalfKanaAddress = False
                            Exit Function
                        End If
                    End If
                End If
            End If
        Next i
        IsHalfKanaAddress = True
    End Function

    ''機能：半角かな文字かどうかチェックする。
    Function IsKanaCheck( _
                            ByVal s As String, _
                            ByVal k As Boolean, _
                            ByRef e1 As String, _
                            ByRef e2 As String) As Integer

        'エラーコード
        '0：エラーなし
        '1：未入力
        '2：使用できない文字が含まれている場合
        '3：先頭に使用できない文字[ﾝ、ﾞ、ﾟ、-]がある場合
        '4：前の文字と組み合わせられない文字がある場合
        '5：同じ記号が連続している場合
        '6：スペースが含まれていない場合

        'ByVal k:半角スペースの有無
        'ByRef e1, e2:エラー時の対処メッセージ

        Dim i As Short
        ' Roles of the working variables: j holds the current character, k1 its class, k2 the
        ' previous character's class, k3 the number of spaces seen so far, and k4 the string
        ' length.
        Dim j As String
        Dim k1 As Integer
        Dim k2 As Integer
        Dim k3 As Integer
        Dim k4 As Integer
        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim str4 As String
        Dim str5 As String
        Dim str6 As String
        Dim str7 As String
        Dim str8 As String
        Dim str9 As String
        Dim str10 As String

        j = ""
        k1 = 0
        k2 = 0
        k3 = 0
        k4 = 0
        ' str1 to str3 split the big half-width kana by which marks may follow them. ﾝ gets its
        ' own class because it may not repeat, and when k is False it may not start the text.
        str1 = "ｱｲｴｵﾅﾆﾇﾈﾉﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦ"
        str2 = "ｳｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄ"
        str3 = "ﾊﾋﾌﾍﾎ"
        str4 = "ﾝ"
        str5 = "ﾞ"
        str6 = "ﾟ"
        str7 = "-"
        str8 = " "
        str9 = ALPHA_BIG
        str10 = NUMERIC
        ' The length is taken before the empty check, and Len gives 0 for Nothing. The IsNullStr
        ' branch below then exits with code 1 before the loop runs, leaving e1 and e2 as the
        ' caller passed them.
        k4 = Len(s)

        '未入力チェック
        If IsNullStr(s) Then
            '未入力の場合の処理
            IsKanaCheck = 1
            Exit Function
        End If

        For i = 1 To k4
            '一文字ずつチェック
            j = Mid(s, i, 1)

            '文字の種類をコード化する
            Select Case True
                ' Class codes: 0 kana that take no mark, 1 kana that take ﾞ only, 2 the ﾊ row that
                ' takes ﾞ or ﾟ, 3 ﾝ, 4 ﾞ, 5 ﾟ, 6 hyphen, 7 space, 8 uppercase ASCII letter, 9 digit, 10
                ' anything else, including small kana. ｳ sits in str2 so that ｳﾞ is accepted.
                Case IsFound(str1, j)
                    k1 = 0
                Case IsFound(str2, j)
                    k1 = 1
                Case IsFound(str3, j)
                    k1 = 2
                Case IsFound(str4, j)
                    k1 = 3
                Case IsFound(str5, j)
                    k1 = 4
                Case IsFound(str6, j)
                    k1 = 5
                Case IsFound(str7, j)
                    k1 = 6
                Case IsFound(str8, j)
                    k1 = 7
                    ' The space count feeds the final code-6 test, which in k True mode requires
                    ' at least one space somewhere in the text.
                    k3 = k3 + 1
                Case IsFound(str9, j)
                    k1 = 8
                    '数字コード
                Case IsFound(str10, j)
                    k1 = 9
                Case Else
                    k1 = 10
            End Select

            ' k is Boolean, and True compared with 0 takes this branch. With k True, letters,
            ' digits and class 10 are rejected. With k False, spaces and class 10 are rejected
            ' while uppercase letters and digits pass.
            If k <> 0 Then
                ' An illegal character is reported as code 2 before any position or pairing rule
                ' is tested for it, so "ｼｮ" returns 2 rather than a pairing code.
                If (k1 = 8) Or (k1 = 9) Or (k1 = 10) Then
                    'エラーコード
                    IsKanaCheck = 2
                    'エラー時に対処メッセージ
                    e1 = "半角カナ大文字、マイナス(-)、半角スペース"
                    e2 = ""
                    Exit Function
                End If
            Else
                If (k1 = 7) Or (k1 = 10) Then
                    'エラーコード
                    IsKanaCheck = 2
                    'エラー時に対処メッセージ
                    e1 = "半角カナ大文字、半角英大文字、半角数字、マイナス(-)"
                    e2 = ""
                    Exit Function
                End If
            End If

            ' Position rules apply only to the first character. The Else branch compares with k2,
            ' which still holds the class from the previous pass. With k True, ﾝ or a space may
            ' come first and only ﾞ, ﾟ and the hyphen are rejected; with k False, ﾝ is rejected as
            ' well.
            If i = 1 Then
                '先頭の文字のチェック
                If k = True Then

                    If (k1 >= 4) And (k1 <= 6) Then
                        'エラーコード
                        IsKanaCheck = 3
                        'エラー時に対処メッセージ
                        e1 = "濁点(ﾞ)、半濁点(ﾟ)、マイナス(-)"
                        e2 = ""
                        Exit Function
                    End If
                Else
                    If (k1 >= 3) And (k1 <= 6) Then
                        'エラーコード
                        IsKanaCheck = 3
                        'エラー時に対処メッセージ
                        e1 = "半角カナ大文字(ﾝ)、濁点(ﾞ)、半濁点(ﾟ)、マイナス(-)"
                        e2 = ""
                        Exit Function
                    End If
                End If


            Else

                '前の文字(k2)との組み合わせをチェック
                Select Case k1
                    ' ﾝ directly after ﾝ returns 5.
                    Case 3
                        'k2が３のとき
                        If k2 = 3 Then
                            'エラーコード
                            IsKanaCheck = 5
                            'エラー時に対処メッセージ
                            e1 = "半角カナ大文字(ﾝ)"
                            e2 = ""
                            Exit Function
                        End If

                    ' ﾞ must follow a kana of class 1 or 2, so "ｶﾞ" and "ﾊﾞ" pass. "ｱﾞ", ﾞ after a
                    ' space, and "ｶﾞﾞ" (whose previous class is 4) each return 4.
                    Case 4
                        'k2が1と2以外のとき。
                        If (k2 <> 1) And (k2 <> 2) Then
                            'エラーコード
                            IsKanaCheck = 4
                            'エラー時に対処メッセージ
                            e1 = "半角カナ大文字(" & str2 & str3 & ")以外"
                            e2 = "濁点(ﾞ)"
                            Exit Function
                        End If

                    ' ﾟ is allowed only after the ﾊ row: "ﾊﾟ" passes, while "ｶﾟ" returns 4.
                    Case 5
                        'k2が2以外のとき
                        If (k2 <> 2) Then
                            'エラーコード
                            IsKanaCheck = 4
                            'エラー時に対処メッセージ
                            e1 = "半角カナ大文字(" & str3 & ")以外"
                            e2 = "半濁点(ﾟ)"
                            Exit Function
                        End If

                    ' A hyphen may not follow ﾝ or a space (code 4), or another hyphen (code 5).
                    ' The e1 text mentions the space only in k True mode, because spaces are
                    ' already rejected when k is False.
                    Case 6

                        If (k2 = 3) Or (k2 = 7) Then
                            'エラーコード
                            IsKanaCheck = 4
                            'エラー時に対処メッセージ

                            If k = True Then
                                e1 = "半角カナ大文字(" & str4 & "),半角スペース"
                                e2 = "マイナス(-)"
                            Else
                                e1 = "半角カナ大文字(" & str4 & ")"
                                e2 = "マイナス(-)"
                            End If
                            Exit Function
                        ElseIf k2 = 6 Then
                            'エラーコード
                            IsKanaCheck = 5
                            'エラー時に対処メッセージ
                            e1 = "マイナス(-)"
                            e2 = ""
                            Exit Function
                        End If

                    ' Two spaces in a row return 5. A trailing space, and a space after a hyphen,
                    ' are accepted.
                    Case 7

                        If k2 = 7 Then
                            'エラーコード
                            IsKanaCheck = 5
                            'エラー時に対処メッセージ
                            e1 = "スペース"
                            e2 = ""
                            Exit Function
                        End If

                End Select
            End If
            ' The class is recorded after all checks so the next character is judged against this
            ' one.
            k2 = k1
        Next i

        ' This is reached only when every character passed. Worked example with k True: "ﾔﾏﾀﾞ ﾀﾛｳ"
        ' has classes 0,0,1,4,7,1,0,1, every pairing is allowed and k3 is 1, so the result is 0.
        ' The same text with k False returns 2 at the space, and "ﾔﾏﾀﾞ" with k True returns 6.
        If (k = True) And (k3 = 0) Then
            IsKanaCheck = 6
            e1 = ""
            e2 = ""

        Else
            IsKanaCheck = 0
        End If
    End Function

    '機能：住所用漢字かどうかチェックする。
    '戻値：0-正常
    '      1-未入力
    '      2-使用できない文字がある
    '      3-先頭に使用できない記号がある
    '      4-記号が連続している
    Function IsKanjiAddressCheck( _
                        ByVal str_Renamed As String) As Integer

        ' beforeFlag records the previous character's class, numbered 1 to 8 in the order of the
        ' Case list below. It starts at 0, and only class 7 is ever consulted, for the no-repeat
        ' rule.
        Dim strBuf As String
        Dim beforeFlag As Integer
        Dim i As Short

        If IsNullStr(str_Renamed) Then
            IsKanjiAddressCheck = 1
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            strBuf = Mid(str_Renamed, i, 1)

            ' Select Case True takes the first Case whose expression is True, so the range checks
            ' run in this order, and a character matched by an earlier one never reaches the two
            ' Asc comparisons. Every branch calls Asc, so each strBuf must be non-empty, which Mid
            ' guarantees inside the loop.
            Select Case True
                '漢字１
                Case IsKanji1(strBuf)
                    beforeFlag = 1
                    '漢字2
                Case IsKanji2(strBuf)
                    beforeFlag = 2
                Case IsFullKana1(strBuf)
                    beforeFlag = 3
                Case IsFullKana2(strBuf)
                    beforeFlag = 4

                Case IsFullNumber(strBuf)
                    beforeFlag = 5

                Case IsFullBigAlpha(strBuf)
                    beforeFlag = 6

                ' This character code may not start the text (code 3) or directly follow itself
                ' (code 4). After any other class, including the code handled by the next Case, it
                ' is accepted.
                Case Asc(strBuf) = -32419
                    '先頭と連続はＮＧ
                    Select Case True
                        Case i = 1
                            IsKanjiAddressCheck = 3
                            Exit Function

                        Case beforeFlag = 7
                            IsKanjiAddressCheck = 4
                            Exit Function

                        Case Else
                            beforeFlag = 7
                    End Select

                ' This second code may not start the text, but it may repeat, because beforeFlag 8
                ' is never tested.
                Case Asc(strBuf) = -32424
                    '先頭はＮＧ
                    If i = 1 Then
                        IsKanjiAddressCheck = 3
                        Exit Function
                    Else
                        beforeFlag = 8
                    End If

                ' Every listed range and code is negative, so any character whose Asc value is
                ' non-negative, such as an ASCII letter, digit or space, returns 2 immediately.
                Case Else
                    IsKanjiAddressCheck = 2
                    Exit Function

            End Select

        Next i

        IsKanjiAddressCheck = 0

    End Function

    '機能：半角英大文字のみかどうかチェックする。
    '*******************************************************************************
    '   Input:   str_Renamed — 対象文字列
    '*******************************************************************************
    Function IsHalfAlphaBig(ByVal str_Renamed As String) As Boolean
        Dim i As Short

        If IsNullStr(str_Renamed) Then
            IsHalfAlphaBig = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            ' Only A–Z pass; lower case, digits and full-width letters fail.
            If IsFound(ALPHA_BIG, Mid(str_Renamed, i, 1)) = False Then
                IsHalfAlphaBig = False
                Exit Function
            End If
        Next i
        IsHalfAlphaBig = True
    End Function


    '-----------------------------------------------------------
    '機能：漢字コードかどうかチェックする。（漢字その１）
    '-----------------------------------------------------------
    Function IsKanji1(ByVal c As String) As Boolean
        ' Returns True when Asc(c) falls in any of these inclusive ranges. Asc maps through the
        ' current ANSI code page, so the answer depends on that setting, and Asc raises an
        ' ArgumentException on an empty string, which is why callers pass one character taken with
        ' Mid. Values in the gaps between neighbouring ranges, such as -30337, are rejected. Every
        ' range lies below -26465, where IsKanji2 begins, so the two functions never both return
        ' True.
        If (Asc(c) >= -30561 And Asc(c) <= -30468) Or _
                (Asc(c) >= -30400 And Asc(c) <= -30338) Or _
                (Asc(c) >= -30336 And Asc(c) <= -30212) Or _
                (Asc(c) >= -30144 And Asc(c) <= -30082) Or _
                (Asc(c) >= -30080 And Asc(c) <= -29956) Or _
                (Asc(c) >= -29888 And Asc(c) <= -29826) Or _
                (Asc(c) >= -29824 And Asc(c) <= -29700) Or _
                (Asc(c) >= -29632 And Asc(c) <= -29570) Or _
                (Asc(c) >= -29568 And Asc(c) <= -29444) Or _
                (Asc(c) >= -29376 And Asc(c) <= -29314) Or _
                (Asc(c) >= -29312 And Asc(c) <= -29188) Or _
                (Asc(c) >= -29120 And Asc(c) <= -29058) Or _
                (Asc(c) >= -29056 And Asc(c) <= -28932) Or _
                (Asc(c) >= -28864 And Asc(c) <= -28802) Or _
                (Asc(c) >= -28800 And Asc(c) <= -28676) Or _
                (Asc(c) >= -28608 And Asc(c) <= -28546) Or _
                (Asc(c) >= -28544 And Asc(c) <= -28420) Or _
                (Asc(c) >= -28352 And Asc(c) <= -28290) Or _
                (Asc(c) >= -28288 And Asc(c) <= -28164) Or _
                (Asc(c) >= -28096 And Asc(c) <= -28034) Or _
                (Asc(c) >= -28032 And Asc(c) <= -27908) Or _
                (Asc(c) >= -27840 And Asc(c) <= -27778) Or _
                (Asc(c) >= -27776 And Asc(c) <= -27652) Or _
                (Asc(c) >= -27584 And Asc(c) <= -27522) Or _
                (Asc(c) >= -27520 And Asc(c) <= -27396) Or _
                (Asc(c) >= -27328 And Asc(c) <= -27266) Or _
                (Asc(c) >= -27264 And Asc(c) <= -27140) Or _
                (Asc(c) >= -27072 And Asc(c) <= -27010) Or _
                (Asc(c) >= -27008 And Asc(c) <= -26884) Or _
                (Asc(c) >= -26816 And Asc(c) <= -26754) Or _
                (Asc(c) >= -26752 And Asc(c) <= -26628) Or _
                (Asc(c) >= -26560 And Asc(c) <= -26510) Then
            '文字コード範囲
            IsKanji1 = True
        Else
            IsKanji1 = False
        End If
    End Function

    '-----------------------------------------------------------
    '機能：漢字コードかどうかチェックする。（漢字その２）
    '-----------------------------------------------------------
    Function IsKanji2(ByVal c As String) As Boolean
        ' Continues from IsKanji1 in two blocks, one ending at -24580 and one starting at -8128.
        ' Values between the blocks, and in the gaps between consecutive ranges, return False. The
        ' same code-page dependence and non-empty precondition apply.
        If (Asc(c) >= -26465 And Asc(c) <= -26372) Or _
                (Asc(c) >= -26304 And Asc(c) <= -26242) Or _
                (Asc(c) >= -26240 And Asc(c) <= -26116) Or _
                (Asc(c) >= -26048 And Asc(c) <= -25986) Or _
                (Asc(c) >= -25984 And Asc(c) <= -25860) Or _
                (Asc(c) >= -25792 And Asc(c) <= -25730) Or _
                (Asc(c) >= -25728 And Asc(c) <= -25604) Or _
                (Asc(c) >= -25536 And Asc(c) <= -25474) Or _
                (Asc(c) >= -25472 And Asc(c) <= -25348) Or _
                (Asc(c) >= -25280 And Asc(c) <= -25218) Or _
                (Asc(c) >= -25216 And Asc(c) <= -25092) Or _
                (Asc(c) >= -25024 And Asc(c) <= -24962) Or _
                (Asc(c) >= -24960 And Asc(c) <= -24836) Or _
                (Asc(c) >= -24768 And Asc(c) <= -24706) Or _
                (Asc(c) >= -24704 And Asc(c) <= -24580) Or _
                (Asc(c) >= -8128 And Asc(c) <= -8066) Or _
                (Asc(c) >= -8064 And Asc(c) <= -7940) Or _
                (Asc(c) >= -7872 And Asc(c) <= -7810) Or _
                (Asc(c) >= -7808 And Asc(c) <= -7684) Or _
                (Asc(c) >= -7616 And Asc(c) <= -7554) Or _
                (Asc(c) >= -7552 And Asc(c) <= -7428) Or _
                (Asc(c) >= -7360 And Asc(c) <= -7298) Or _
                (Asc(c) >= -7296 And Asc(c) <= -7172) Or _
                (Asc(c) >= -7104 And Asc(c) <= -7042) Or _
                (Asc(c) >= -7040 And Asc(c) <= -6916) Or _
                (Asc(c) >= -6848 And Asc(c) <= -6786) Or _
                (Asc(c) >= -6784 And Asc(c) <= -6660) Or _
                (Asc(c) >= -6592 And Asc(c) <= -6530) Or _
                (Asc(c) >= -6528 And Asc(c) <= -6404) Or _
                (Asc(c) >= -6336 And Asc(c) <= -6274) Or _
                (Asc(c) >= -6272 And Asc(c) <= -6148) Or _
                (Asc(c) >= -6080 And Asc(c) <= -6018) Or _
                (Asc(c) >= -6016 And Asc(c) <= -5892) Or _
                (Asc(c) >= -5824 And Asc(c) <= -5762) Or _
                (Asc(c) >= -5760 And Asc(c) <= -5636) Or _
                (Asc(c) >= -5568 And Asc(c) <= -5506) Or _
                (Asc(c) >= -5504 And Asc(c) <= -5470) Then

            IsKanji2 = True
            '文字コード範囲
        Else
            IsKanji2 = False
        End If
    End Function

    '機能：全角文字列基本かどうかチェックする。
    Function IsFullBasic(ByVal str_Renamed As String) As Boolean
        Dim i As Short
        Dim c As String

        If IsNullStr(str_Renamed) Then
            IsFullBasic = False
            Exit Function
        End If

        For i = 1 To Len(str_Renamed)
            c = Mid(str_Renamed, i, 1)

            ' The three checks are nested as an AND of misses: a character is rejected only if
            ' IsNotKanji, IsKanji1 and IsKanji2 all turn it down. IsNotKanji always receives
            ' exactly one character here, so its True result for empty input never arises.
            If IsNotKanji(c) = False Then

                If IsKanji1(c) = False Then

                    If IsKanji2(c) = False Then
                        IsFullBasic = False
                        Exit Function
                    End If
                End If
            End If
        Next i

        IsFullBasic = True

    End Function

    '機能：漢字以外の全角文字（記号・英数字・かな等）かどうかチェックする。
    '*******************************************************************************
    '   Input:   str_Renamed - 対象文字列
    '*******************************************************************************
    Function IsNotKanji(ByVal str_Renamed As String) As Boolean
        Dim i As Short
        ' The parameter is reused to hold the current character, so the whole input is kept in
        ' strAll first. Reassigning a ByVal parameter does not affect the caller's variable.
        Dim strAll As String = str_Renamed

        For i = 1 To Len(strAll)
            str_Renamed = Mid(strAll, i, 1)
            ' A character is accepted if its Asc value lies in the first group of ranges, from
            ' -32448 to -32015. Only if that fails is the second group, from -31936 to -31599,
            ' tried, and a miss in both returns False at once. An empty string skips the loop and
            ' returns True, whereas IsFullBasic returns False for empty input.
            If Not ((Asc(str_Renamed) >= -32448 And Asc(str_Renamed) <= -32433) Or _
                    (Asc(str_Renamed) >= -32432 And Asc(str_Renamed) <= -32417) Or _
                    (Asc(str_Renamed) >= -32416 And Asc(str_Renamed) <= -32401) Or _
                    (Asc(str_Renamed) >= -32400 And Asc(str_Renamed) <= -32386) Or _
                    (Asc(str_Renamed) >= -32384 And Asc(str_Renamed) <= -32369) Or _
                    (Asc(str_Renamed) >= -32368 And Asc(str_Renamed) <= -32353) Or _
                    (Asc(str_Renamed) >= -32352 And Asc(str_Renamed) <= -32340) Or _
                    Asc(str_Renamed) = -32177 Or _
                    (Asc(str_Renamed) >= -32176 And Asc(str_Renamed) <= -32168) Or _
                    (Asc(str_Renamed) >= -32160 And Asc(str_Renamed) <= -32145) Or _
                    (Asc(str_Renamed) >= -32144 And Asc(str_Renamed) <= -32135) Or _
                    (Asc(str_Renamed) >= -32127 And Asc(str_Renamed) <= -32113) Or _
                    (Asc(str_Renamed) >= -32112 And Asc(str_Renamed) <= -32102) Or _
                    Asc(str_Renamed) = -32097 Or _
                    (Asc(str_Renamed) >= -32096 And Asc(str_Renamed) <= -32081) Or _
                    (Asc(str_Renamed) >= -32080 And Asc(str_Renamed) <= -32065) Or _
                    (Asc(str_Renamed) >= -32064 And Asc(str_Renamed) <= -32049) Or _
                    (Asc(str_Renamed) >= -32048 And Asc(str_Renamed) <= -32033) Or _
                    (Asc(str_Renamed) >= -32032 And Asc(str_Renamed) <= -32017) Or _
                    (Asc(str_Renamed) >= -32016 And Asc(str_Renamed) <= -32015)) Then

                If Not ((Asc(str_Renamed) >= -31936 And Asc(str_Renamed) <= -31921) Or _
                        (Asc(str_Renamed) >= -31920 And Asc(str_Renamed) <= -31905) Or _
                        (Asc(str_Renamed) >= -31904 And Asc(str_Renamed) <= -31889) Or _
                        (Asc(str_Renamed) >= -31888 And Asc(str_Renamed) <= -31874) Or _
                        (Asc(str_Renamed) >= -31872 And Asc(str_Renamed) <= -31857) Or _
                        (Asc(str_Renamed) >= -31856 And Asc(str_Renamed) <= -31850) Or _
                        Asc(str_Renamed) = -31841 Or _
                        (Asc(str_Renamed) >= -31840 And Asc(str_Renamed) <= -31825) Or _
                        (Asc(str_Renamed) >= -31824 And Asc(str_Renamed) <= -31818) Or _
                        Asc(str_Renamed) = -31809 Or _
                        (Asc(str_Renamed) >= -31808 And Asc(str_Renamed) <= -31793) Or _
                        (Asc(str_Renamed) >= -31792 And Asc(str_Renamed) <= -31786) Or _
                        (Asc(str_Renamed) >= -31680 And Asc(str_Renamed) <= -31665) Or _
                        (Asc(str_Renamed) >= -31664 And Asc(str_Renamed) <= -31649) Or _
                        Asc(str_Renamed) = -31648 Or _
                        (Asc(str_Renamed) >= -31632 And Asc(str_Renamed) <= -31618) Or _
                        (Asc(str_Renamed) >= -31616 And Asc(str_Renamed) <= -31601) Or _
                        (Asc(str_Renamed) >= -31600 And Asc(str_Renamed) <= -31599)) Then
                    IsNotKanji = False
                    Exit Function
                End If
            End If
        Next i
        IsNotKanji = True
    End Function

    '機能：全角かな範囲１の文字かどうかチェックする。
    Function IsFullKana1(ByVal c As String) As Boolean
        ' A single span of 83 Asc values at the top of IsNotKanji's first group, so anything
        ' accepted here is also accepted there.
        If (Asc(c) >= -32097 And Asc(c) <= -32015) Then
            '文字コード範囲
            IsFullKana1 = True
        Else
            IsFullKana1 = False
        End If
    End Function

    '機能：全角カナ範囲２の文字かどうかチェックする。
    Function IsFullKana2(ByVal c As String) As Boolean
        ' Two ranges that skip the single value -31873; both lie within IsNotKanji's second group.
        If ((Asc(c) >= -31936) And (Asc(c) <= -31874)) Or _
          ((Asc(c) >= -31872) And (Asc(c) <= -31850)) Then
            '文字コード範囲
            IsFullKana2 = True
        Else
            IsFullKana2 = False
        End If
    End Function

    '機能：全角数字の文字かどうかチェックする。
    Function IsFullNumber(ByVal c As String) As Boolean
        ' Ten consecutive Asc values, contained in IsNotKanji's first group.
        If (Asc(c) >= -32177 And Asc(c) <= -32168) Then
            '文字コード範囲
            IsFullNumber = True
        Else
            IsFullNumber = False
        End If
    End Function

    '機能：全角英大文字の文字かどうかチェックする。
    Function IsFullBigAlpha(ByVal c As String) As Boolean
        ' Twenty-six consecutive Asc values, also contained in IsNotKanji's first group.
        If (Asc(c) >= -32160 And Asc(c) <= -32135) Then
            '文字コード範囲
            IsFullBigAlpha = True
        Else
            IsFullBigAlpha = False
        End If
    End Function

#End Region

End Module
