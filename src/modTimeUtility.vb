''' <summary>
''' Converts between era-based dates, given as an era code ("1" to "5") plus year, month and day
''' strings, and Gregorian dates, and checks such dates against each era's date range. ToSeireki and
''' GetSeirekiYear turn an era code and year into a Gregorian year using fixed offset tables, and
''' the validators, ToDate, GetLastDay and compareYMD2 build on them. Packed forms such as "gyymmdd"
''' ("4310430") are built by JoinGYMD and split by the ToJ* and ToSeireki* helpers. Display text
''' takes era names from the "J_YEAR" category through GetNameByCode and GetCategoryTable. Going
''' from a Date back to era text relies on the JapaneseCalendar of a "ja-JP" culture.
''' </summary>
Module modTimeUtility

    Private Const CLASS_NAME As String = "modTimeUtility"

#Region "■■■■■■■■■日付変換■■■■■■■■■"

    ''' <summary>
    ''' Returns True only when the date converts to a real Gregorian date inside the range of its
    ''' era code. For example, g="1", yy="1", mm="9", dd="7" converts to 18680907, which is below
    ''' 18680908, so the result is False.
    ''' </summary>
    Public Function IsJDate(g As String, yy As String, mm As String, dd As String) As Boolean
        '戻り値は True  有効な和暦である
        '        False 無効な和暦である
        Dim i As Short
        Dim wGcodeArr As Object
        Dim wDateFromArr As Object
        Dim wDateToArr As Object
        Dim wDate As String

        '********** 引数を以下の手順でチェック *********
        '① 引数を西暦に変換する
        '② 変換できなければ無効
        '③ 元号の期間内であれば有効
        '***************** *****************************

        wGcodeArr = New Object() {"1", "2", "3", "4", "5"}
        wDateFromArr = New Object() {18680908, 19120730, 19261225, 19890108, 20190501}
        wDateToArr = New Object() {19120729, 19261224, 19890107, 20190430, 99999999}
        wDate = ToSeireki(g, yy, mm, dd)
        ' ToSeireki returns "" for an unknown era code or an impossible day, such as 2/30.
        If IsNullStr(wDate) Then
            IsJDate = False
            Exit Function
        End If

        For i = 0 To UBound(wGcodeArr)
            If g = wGcodeArr(i) Then
                ' Both bounds are inclusive yyyymmdd integers, so plain numeric comparison orders
                ' the dates correctly.
                If wDateFromArr(i) <= CInt(wDate) And CInt(wDate) <= wDateToArr(i) Then
                    IsJDate = True
                    Exit Function
                End If
            End If
        Next i

        IsJDate = False
    End Function

    ''' <summary>
    ''' Works like IsJDate, except that era code "4" accepts dates up to 20191231, so dates from
    ''' 20190501 through 20191231 are valid under both code "4" and code "5".
    ''' </summary>
    Public Function IsJDate2(g As String, yy As String, mm As String, dd As String) As Boolean
        '戻り値は True  有効な和暦である
        '        False 無効な和暦である
        Dim i As Short
        Dim wGcodeArr As Object
        Dim wDateFromArr As Object
        Dim wDateToArr As Object
        Dim wDate As String

        '********** 引数を以下の手順でチェック *********
        '① 引数を西暦に変換する
        '② 変換できなければ無効
        '③ 元号の期間内であれば有効
        '***************** *****************************

        wGcodeArr = New Object() {"1", "2", "3", "4", "5"}
        wDateFromArr = New Object() {18680908, 19120730, 19261225, 19890108, 20190501}
        wDateToArr = New Object() {19120729, 19261224, 19890107, 20191231, 99999999}
        wDate = ToSeireki(g, yy, mm, dd)
        If IsNullStr(wDate) Then
            IsJDate2 = False
            Exit Function
        End If

        For i = 0 To UBound(wGcodeArr)
            If g = wGcodeArr(i) Then
                If wDateFromArr(i) <= CInt(wDate) And CInt(wDate) <= wDateToArr(i) Then
                    IsJDate2 = True
                    Exit Function
                End If
            End If
        Next i

        IsJDate2 = False
    End Function

    ''' <summary>
    ''' Builds the Gregorian date as yyyyMMdd. For example, g="4", yy="31", mm="4", dd="30" gives
    ''' 1989+31-1=2019 and returns "20190430". A non-numeric yy makes CShort throw rather than
    ''' return "".
    ''' </summary>
    Public Function ToSeireki(g As String, yy As String, mm As String, dd As String) As String
        '戻り値は西暦年月日（yyyymmdd)

        Dim i As Short
        Dim wGcodeArr As Object
        Dim wYearOfset As Object
        Dim wCYear As Date
        Dim wYear As Short


        wGcodeArr = New Object() {"1", "2", "3", "4", "5"}
        wYearOfset = New Object() {1868, 1912, 1926, 1989, 2019}
        For i = 0 To UBound(wGcodeArr)
            If g = wGcodeArr(i) Then
                wYear = wYearOfset(i) + CShort(yy) - 1 '明治1年基点なら 1868 を加算しても 1868 になるから -1 している
                ' IsDate on "year,month,day" rejects impossible days, such as 2/29 in a non-leap
                ' year, before DateSerial could roll them into the next month.
                If IsDate(wYear & "," & mm & "," & dd) Then
                    wCYear = DateSerial(CStr(wYear), mm, dd)
                    ToSeireki = Format(wCYear, "yyyyMMdd")
                    Exit Function
                End If
            End If
        Next i
        ToSeireki = ""
    End Function

    ''' <summary>
    ''' With neither mm nor dd, produces the fiscal-year form (年度). With only dd missing, produces
    ''' year and month. Otherwise produces the full date. Parts are zero-padded to two digits but
    ''' never cut, so "123" stays three characters.
    ''' </summary>
    Public Function ToJDate(g As String, yy As String, Optional mm As String = "", Optional dd As String = "") As String
        Dim wYY As String
        Dim wMM As String
        Dim wDD As String

        wYY = (yy & "").PadLeft(2, "0"c)
        wMM = (mm & "").PadLeft(2, "0"c)
        wDD = (dd & "").PadLeft(2, "0"c)

        If IsNullStr(mm) And IsNullStr(dd) Then
            ToJDate = GetNameByCode("J_YEAR", g) & wYY & "年度"
        ElseIf IsNullStr(dd) Then
            ToJDate = GetNameByCode("J_YEAR", g) & wYY & "年" & wMM & "月"
        Else
            ToJDate = GetNameByCode("J_YEAR", g) & wYY & "年" & wMM & "月" & wDD & "日"
        End If
    End Function

    ''' <summary>
    ''' Expects "gyy": one era-code character followed by the year.
    ''' </summary>
    Public Function ToJNendo(gyy As String) As String
        Dim wGCODE As String
        Dim wYY As String

        wGCODE = Mid(gyy, 1, 1)
        wYY = Mid(gyy, 2)
        ToJNendo = ToJDate(wGCODE, wYY)
    End Function

    ''' <summary>
    ''' Expects "gyymm": the era code in position 1, the year in positions 2-3, and the rest as the
    ''' month.
    ''' </summary>
    Public Function ToJNentuki(gyymm As String) As String
        Dim wGCODE As String
        Dim wYY As String
        Dim wMM As String

        wGCODE = Mid(gyymm, 1, 1)
        wYY = Mid(gyymm, 2, 2)
        wMM = Mid(gyymm, 4)
        ToJNentuki = ToJDate(wGCODE, wYY, wMM)
    End Function

    ''' <summary>
    ''' Formats the date with "ggg" under the Japanese calendar to get the era name, finds the row
    ''' whose column 0 matches it, and returns that row's column 1. Returns Nothing when no row
    ''' matches.
    ''' </summary>
    Public Function ToJGGG(yyyymmdd As Date) As String
        Dim i As Integer
        Dim wJapan As System.Globalization.CultureInfo
        Dim wTBL(,) As String

        wJapan = New System.Globalization.CultureInfo("ja-JP", True)
        wJapan.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

        wTBL = GetCategoryTable("J_YEAR")

        ToJGGG = Nothing
        For i = 0 To UBound(wTBL, 1)
            If wTBL(i, 0) = yyyymmdd.ToString("ggg", wJapan) Then
                ToJGGG = wTBL(i, 1)
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Under JapaneseCalendar, "yy" is the two-digit year within the era, not the Gregorian year.
    ''' </summary>
    Public Function ToJYY(yyyymmdd As Date) As String
        Dim wJapan As System.Globalization.CultureInfo

        wJapan = New System.Globalization.CultureInfo("ja-JP", True)
        wJapan.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

        ToJYY = yyyymmdd.ToString("yy", wJapan)
    End Function

    ''' <summary>
    ''' Month and day are the same in both calendars, so plain Gregorian formatting is enough here
    ''' and in ToJDD.
    ''' </summary>
    Public Function ToJMM(yyyymmdd As Date) As String
        ToJMM = Format(yyyymmdd, "MM")
    End Function

    Public Function ToJDD(yyyymmdd As Date) As String
        ToJDD = Format(yyyymmdd, "dd")
    End Function

    ''' <summary>
    ''' When ToSeireki returns "", the text becomes "//", which CDate cannot convert, so an invalid
    ''' era date throws here.
    ''' </summary>
    Public Function ToDate(g As String, yy As String, mm As String, dd As String) As Date
        Dim wDATE As String

        wDATE = ToSeireki(g, yy, mm, dd)
        ' Inserts the separators in two steps: "20190430" becomes "2019/0430" and then
        ' "2019/04/30".
        wDATE = Left(wDATE, 4) & "/" & Right(wDATE, 4)
        wDATE = Left(wDATE, 7) & "/" & Right(wDATE, 2)
        ToDate = CDate(wDATE)
    End Function


    '2つの日付の大小比較
    Public Function compareYMD(dateA As Date, dateB As Date) As cmpDateConstants
        If dateA < dateB Then
            compareYMD = cmpDateConstants.cmpBefore
        ElseIf dateA = dateB Then
            compareYMD = cmpDateConstants.cmpEqual
        ElseIf dateA > dateB Then
            compareYMD = cmpDateConstants.cmpAfter
        End If
    End Function

    '2つの日付の大小比較
    Public Function compareYMD2(gyymmddA As String, gyymmddB As String) As cmpDateConstants
        Dim dateA As Date
        Dim dateB As Date

        If IsNullStr(gyymmddA) Or IsNullStr(gyymmddB) Then
            compareYMD2 = cmpDateConstants.cmpError
            Exit Function
        End If

        dateA = ToDate(Mid(gyymmddA, 1, 1), Mid(gyymmddA, 2, 2), Mid(gyymmddA, 4, 2), Mid(gyymmddA, 6, 2))
        dateB = ToDate(Mid(gyymmddB, 1, 1), Mid(gyymmddB, 2, 2), Mid(gyymmddB, 4, 2), Mid(gyymmddB, 6, 2))

        compareYMD2 = compareYMD(dateA, dateB)
    End Function

    ''' <summary>
    ''' Day 0 of the following month is the last day of mm. For example, 2020 and mm="2" gives
    ''' DateSerial(2020, 3, 0), which is Feb 29, so the result is "29". For mm=12, month 13 rolls
    ''' over to January of the next year, and day 0 gives Dec 31.
    ''' </summary>
    Public Function GetLastDay(g As String, yy As String, mm As String) As String
        Dim wYear As String
        Dim wMonth As Date

        wYear = GetSeirekiYear(g, yy)
        If CShort(mm) > 12 Then
            GetLastDay = ""
            Exit Function
        End If

        wMonth = DateSerial(CShort(wYear), CShort(mm) + 1, 0)
        GetLastDay = Microsoft.VisualBasic.DateAndTime.Day(wMonth)
    End Function

    ''' <summary>
    ''' Returns the Gregorian year as text. For example, g="5", yy="2" gives 2019+2-1=2020. An
    ''' unmatched era code leaves wYear at 0, so the result is "0".
    ''' </summary>
    Public Function GetSeirekiYear(g As String, yy As String) As String
        Dim i As Short
        Dim wDayCodeArr As Object
        Dim wYearOfSet As Object
        Dim wYear As Short

        wDayCodeArr = New Object() {"1", "2", "3", "4", "5"}
        wYearOfSet = New Object() {1868, 1912, 1926, 1989, 2019}
        Dim wCode As String

        ' Loops over 1 to 5 and compares CStr(i) with g, so only the codes "1" through "5" match,
        ' and at most one does.
        For i = 1 To UBound(wDayCodeArr) + 1
            wCode = CStr(i)
            If wCode = g Then
                wYear = wYearOfSet(i - 1) + CShort(yy) - 1
            End If
        Next i

        GetSeirekiYear = wYear
    End Function

    ''' <summary>
    ''' Checks year and month as an inclusive yyyymm range. Each era's range ends in the month the
    ''' next one starts (191207, 192612, 198901), so a transition month is valid under both codes.
    ''' </summary>
    Public Function IsJDateGYM(g As String, yy As String, mm As String) As Boolean
        '戻り値は True  有効な和暦である
        '        False 無効な和暦である
        Dim i As Short
        Dim wGcodeArr As Object
        Dim wDateFromArr As Object
        Dim wDateToArr As Object
        Dim wDate As String

        '********** 引数を以下の手順でチェック *********
        '① 引数から西暦年を取得 + 月
        '② 月は 01 などのように 2 桁にする
        '③ 元号の期間内であれば有効
        '***************** *****************************
        If (mm = 0) Or (CShort(mm) > 12) Then
            IsJDateGYM = False
            Exit Function
        End If
        If Len(mm) = 1 Then mm = "0" & mm

        wGcodeArr = New Object() {"1", "2", "3", "4", "5"}
        wDateFromArr = New Object() {186809, 191207, 192612, 198901, 201905}

        wDateToArr = New Object() {191207, 192612, 198901, 201904, 999999}
        wDate = GetSeirekiYear(g, yy) & mm
        For i = 0 To UBound(wGcodeArr)
            If g = wGcodeArr(i) Then
                If wDateFromArr(i) <= CInt(wDate) And CInt(wDate) <= wDateToArr(i) Then
                    IsJDateGYM = True
                    Exit Function
                End If
            End If
        Next i

        IsJDateGYM = False
    End Function

    ''' <summary>
    ''' Same as IsJDateGYM, except that era code "4" accepts months up to 201912.
    ''' </summary>
    Public Function IsJDateGYM2(g As String, yy As String, mm As String) As Boolean
        '戻り値は True  有効な和暦である
        '        False 無効な和暦である
        Dim i As Short
        Dim wGcodeArr As Object
        Dim wDateFromArr As Object
        Dim wDateToArr As Object
        Dim wDate As String

        '********** 引数を以下の手順でチェック *********
        '① 引数から西暦年を取得 + 月
        '② 月は 01 などのように 2 桁にする
        '③ 元号の期間内であれば有効
        '***************** *****************************
        If (mm = 0) Or (CShort(mm) > 12) Then
            IsJDateGYM2 = False
            Exit Function
        End If
        If Len(mm) = 1 Then mm = "0" & mm

        wGcodeArr = New Object() {"1", "2", "3", "4", "5"}
        wDateFromArr = New Object() {186809, 191207, 192612, 198901, 201905}

        wDateToArr = New Object() {191207, 192612, 198901, 201912, 999999}
        wDate = GetSeirekiYear(g, yy) & mm
        For i = 0 To UBound(wGcodeArr)
            If g = wGcodeArr(i) Then
                If wDateFromArr(i) <= CInt(wDate) And CInt(wDate) <= wDateToArr(i) Then
                    IsJDateGYM2 = True
                    Exit Function
                End If
            End If
        Next i

        IsJDateGYM2 = False
    End Function

    ''' <summary>
    ''' Checks only the Gregorian year. The ranges share their boundary years (1912, 1926, 1989,
    ''' 2019), so each transition year is valid under both adjacent codes.
    ''' </summary>
    Public Function IsJDateGY(g As String, yy As String) As Boolean
        '戻り値は True  有効な和暦である
        '        False 無効な和暦である
        Dim i As Short
        Dim wGcodeArr As Object
        Dim wDateFromArr As Object
        Dim wDateToArr As Object
        Dim wDate As String

        '********** 引数を以下の手順でチェック *********
        '① 引数から西暦年を取得
        '② 範囲チェック
        '***************** *****************************
        wGcodeArr = New Object() {"1", "2", "3", "4", "5"}
        wDateFromArr = New Object() {1868, 1912, 1926, 1989, 2019}
        wDateToArr = New Object() {1912, 1926, 1989, 2019, 9999}
        wDate = GetSeirekiYear(g, yy)

        For i = 0 To UBound(wGcodeArr)
            If g = wGcodeArr(i) Then
                If wDateFromArr(i) <= CInt(wDate) And CInt(wDate) <= wDateToArr(i) Then
                    IsJDateGY = True
                    Exit Function
                End If
            End If
        Next i

        IsJDateGY = False
    End Function

    ''' <summary>
    ''' Packs the parts into "gyymmdd" with zero padding. For example, g="4", yy="1", mm="5", dd="1"
    ''' gives "4010501". An era code of "-1" counts as unset and, like any empty part, gives "".
    ''' </summary>
    Public Function JoinGYMD(g As String, yy As String, mm As String, dd As String) As String
        '年号、年、月、日をまとめる
        If IsNullStr(g) Or g = CStr(-1) Or IsNullStr(yy) Or IsNullStr(mm) Or IsNullStr(dd) Then
            JoinGYMD = ""
        Else
            JoinGYMD = String.Format("{0:D1}", CInt(g)) & String.Format("{0:D2}", CInt(yy)) & String.Format("{0:D2}", CInt(mm)) & String.Format("{0:D2}", CInt(dd))
        End If
    End Function

    ''' <summary>
    ''' Uses dummy day "00" and keeps the first 5 characters "gyymm", so the result is "" whenever
    ''' JoinGYMD would be empty.
    ''' </summary>
    Public Function JoinGYM(g As String, yy As String, mm As String) As String
        '年号、年、月をまとめる
        JoinGYM = Mid(JoinGYMD(g, yy, mm, "00"), 1, 5)
    End Function

    ''' <summary>
    ''' Keeps the first 3 characters "gyy" of the padded result.
    ''' </summary>
    Public Function JoinGY(g As String, yy As String) As String
        '年号、年をまとめる
        JoinGY = Mid(JoinGYMD(g, yy, "00", "00"), 1, 3)
    End Function

    ''' <summary>
    ''' Fiscal years start in April, so January to March belong to the previous year. For example,
    ''' "4310315" gives year 30. The decremented year is not re-padded, so "4020201" gives "1"
    ''' instead of "01".
    ''' </summary>
    Public Function ToNendoKanji(gyymmdd As String) As String
        Dim wGCODE As String
        Dim wYY As String
        Dim wMM As String

        wGCODE = Mid(gyymmdd, 1, 1)
        wYY = Mid(gyymmdd, 2, 2)
        wMM = Mid(gyymmdd, 4, 2)

        '１、２、３月は年を－１する
        If (CShort(wMM) = 1) Or (CShort(wMM) = 2) Or (CShort(wMM) = 3) Then
            wYY = CStr(CShort(wYY) - 1)
        End If

        wGCODE = GetNameByCode("J_YEAR", wGCODE)
        ToNendoKanji = wGCODE & wYY & "年度"
    End Function

    ''' <summary>
    ''' Joins the era name, the two-digit era year, and the month and day, each followed by its
    ''' kanji unit.
    ''' </summary>
    Public Function ToWarekiFromDate(yyyymmdd As Date) As String
        Dim wGYEAR As String
        Dim wYY As String
        Dim wMM As String
        Dim wDD As String

        wGYEAR = ToJGGG(yyyymmdd)
        wYY = ToJYY(yyyymmdd)
        wMM = ToJMM(yyyymmdd)
        wDD = ToJDD(yyyymmdd)

        ToWarekiFromDate = wGYEAR & wYY & "年" & wMM & "月" & wDD & "日"
    End Function

    ''' <summary>
    ''' Expects a two-character era part, which ToGCode turns into the era code, followed by a
    ''' two-digit year in positions 3-4.
    ''' </summary>
    Public Function ToSeirekiNendo(gyy As String) As String
        Dim wGCODE As String
        Dim wYY As String

        wGCODE = ToGCode(Mid(gyy, 1, 2))
        wYY = Mid(gyy, 3, 2)

        ToSeirekiNendo = GetSeirekiYear(wGCODE, wYY)
    End Function

    Public Function ToSeirekiNentuki(gyymm As String) As String
        Dim wGCODE As String
        Dim wYY As String
        Dim wMM As String

        wGCODE = ToGCode(Mid(gyymm, 1, 2))
        wYY = Mid(gyymm, 3, 2)
        ' The month is read from positions 6-7, so the fifth character is skipped. The result is
        ' the Gregorian year followed by these two characters.
        wMM = Mid(gyymm, 6, 2)

        ToSeirekiNentuki = GetSeirekiYear(wGCODE, wYY)
        ToSeirekiNentuki = ToSeirekiNentuki & wMM
    End Function

    ''' <summary>
    ''' Splits a 7-character "gyymmdd" string and formats it as a full era date with 年, 月 and 日.
    ''' </summary>
    Public Function ToJNentukihi(gyymmdd As String) As String
        Dim wGCODE As String
        Dim wYY As String
        Dim wMM As String
        Dim wDD As String

        wGCODE = Mid(gyymmdd, 1, 1)
        wYY = Mid(gyymmdd, 2, 2)
        wMM = Mid(gyymmdd, 4, 2)
        wDD = Mid(gyymmdd, 6, 2)

        ToJNentukihi = ToJDate(wGCODE, wYY, wMM, wDD)
    End Function

    ''' <summary>
    ''' Returns the current two-digit year within the era, based on the local clock and
    ''' JapaneseCalendar.
    ''' </summary>
    Function CurrentJapaneseYear() As String
        Dim wJapan As System.Globalization.CultureInfo
        Dim wToday As Date

        wJapan = New System.Globalization.CultureInfo("ja-JP", True)
        wToday = DateTime.Now
        wJapan.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
        CurrentJapaneseYear = wToday.ToString("yy", wJapan)
    End Function

#End Region

End Module
