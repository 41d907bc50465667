' Checks whether the year selections on the form fall inside an allowed range, and builds the
' ordered list of String-array records for the disk output. CheckSelectYearRange picks its rule by
' which frame is visible: two frames delegate to limit checks in modCommonUtility, and two compare
' the current date against year start and end dates. CreateDisk resets the shared g_diskCreateData
' collection and fills it in a fixed order: one header record, then for each school group a school
' record, detail records and a closing record. The group layout comes from the pattern code in the
' first entry of g_diskListData. School codes and kana names are looked up in the shared
' g_schoolList.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmDiskList
    Inherits System.Windows.Forms.Form

    '各選択毎の対象年月リスト

    ''' <summary>
    ''' 通知(操作)年度を取得する。
    ''' 取得制限、発生制限に該当する場合、戻り値にFalseを返す。
    ''' </summary>
    Private Function CheckSelectYearRange() As Boolean

        Dim rangeCheck As Boolean   '取得範囲内チェック
        Dim nendoDate() As Date
        Dim nendoMaxCount As Short  '年度の数
        Dim selectedNendoValue As String = Nothing  '選択された年度
        Dim listNendoValue() As String  '年度のリスト(String)
        Dim clsYmd As clsArray

        ReDim nendoDate(1)

        ' The frames are tested in order and the first visible one decides the rule. If no frame
        ' is visible, the result is True.
        If fraSyutoku.Visible Then

            '取得制限
            rangeCheck = modCommonUtility.IsLimitTodokedeSyutoku( _
                Mid(DirectCast(lstGetYMD.SelectedItem, ItemData).ID, 1, 1), _
                Mid(DirectCast(lstGetYMD.SelectedItem, ItemData).ID, 2, 2), _
                Mid(DirectCast(lstGetYMD.SelectedItem, ItemData).ID, 4, 2), _
                Mid(DirectCast(lstGetYMD.SelectedItem, ItemData).ID, 6, 2), _
                CStr(2))

        ElseIf fraHousyu.Visible Then

            '発生制限
            rangeCheck = modCommonUtility.IsLimitTodokedeHousyu( _
                Mid(DirectCast(lstKaiteiYM.SelectedItem, ItemData).ID, 1, 1), _
                Mid(DirectCast(lstKaiteiYM.SelectedItem, ItemData).ID, 2, 2), _
                Mid(DirectCast(lstKaiteiYM.SelectedItem, ItemData).ID, 4, 2), _
                CStr(2))

        Else

            If fraKiso.Visible Then

                '基礎台帳用
                clsYmd = m_screenList.GroupBySelectYear()

                ' The loop only keeps the value of the last grouped year, so with several years
                ' selected only the last one is checked. With none selected, selectedNendoValue
                ' stays Nothing.
                For nendoMaxCount = 1 To clsYmd.count
                    selectedNendoValue = clsYmd.Item(nendoMaxCount)
                Next

                '開始開始日,年度終了日を取得する
                nendoDate = modCommonUtility.getNendoStartLast(Mid(selectedNendoValue, 1, 1), Mid(selectedNendoValue, 2, 2))


                ' The check passes only when start <= now <= end. Failing either side returns
                ' False at once. This branch compares with Now(), while the branch below uses
                ' Today().
                If (compareYMD(nendoDate(0), Now()) = cmpDateConstants.cmpBefore Or compareYMD(nendoDate(0), Now()) = cmpDateConstants.cmpEqual) Then
                    If ((compareYMD(Now(), nendoDate(1)) = cmpDateConstants.cmpBefore Or compareYMD(Now(), nendoDate(1)) = cmpDateConstants.cmpEqual) = False) Then
                        Return False
                    End If
                Else
                    Return False

                End If

            ElseIf fraSyoyo.Visible Then

                '所要
                clsYmd = m_screenList.GroupBySelectYear()

                ' With zero grouped years this becomes an empty array, and the check loop below
                ' does not run, so the method returns True.
                ReDim listNendoValue(clsYmd.count - 1)

                For nendoMaxCount = 1 To clsYmd.count

                    listNendoValue(nendoMaxCount - 1) = clsYmd.Item(nendoMaxCount)

                Next

                '「年度」選択リストでチェックする
                For nendoMaxCount = 1 To clsYmd.count


                    '開始開始日,年度終了日を取得する
                    nendoDate = GetStartLastNentukiRange( _
                        listNendoValue(nendoMaxCount - 1), _
                        listNendoValue(nendoMaxCount - 1))

                    ' Every selected year must contain today. The first year whose start is after
                    ' today, or whose end is before today, makes the method return False.
                    If (compareYMD(nendoDate(0), Today()) = cmpDateConstants.cmpBefore Or compareYMD(nendoDate(0), Today()) = cmpDateConstants.cmpEqual) Then
                        If (compareYMD(Today(), nendoDate(1)) = cmpDateConstants.cmpAfter) Then
                            Return False
                        End If
                    Else
                        Return False

                    End If

                Next

            End If

            ' This is reached only when the Kiso or Syoyo checks did not return early, or when
            ' neither of those frames is visible.
            rangeCheck = True

        End If

        clsYmd = Nothing

        Return rangeCheck

    End Function

    Private Sub CreateDisk()

        ' A new collection replaces any records from an earlier run. The header must be added
        ' first so that it is the first entry of the output.
        g_diskCreateData = New Collection

        'データの格納
        CreateDaihyouRecord()

        'その他はパターンごとに格納
        OtherRecord()

    End Sub

    Private Sub OtherRecord()

        Dim vPattern As Object
        Dim vRecord As Object
        Dim pattern As Collection
        Dim i As Short
        Dim j As Integer
        Dim recordCount As Integer
        Dim schoolNo As String
        Dim taisyouGym As String

        pattern = New Collection

        ' Only the first entry's element 0 is read. It is taken as the pattern code for the whole
        ' list, and any other code adds no records after the header.
        vPattern = g_diskListData.Item(1)

        'Patternによってパターン作成方法が異なる。
        Select Case vPattern(0)

            ' All three codes build their detail records with "21010", not with their own code.
            Case "21010", _
                  "21020", _
                  "21030"

                ' GetPattern2 yields pairs read as school number (element 0) and target year-month
                ' (element 1). The second argument differs per code: 23, 21 and 9.
                pattern = GetPattern2(1, 23, g_diskListData)

                For i = 1 To pattern.Count

                    vRecord = pattern(i)

                    schoolNo = vRecord(0)
                    taisyouGym = vRecord(1)

                    '学校レコードの作成
                    CreateTopRecord(schoolNo, taisyouGym)

                    '明細レコードの作成
                    j = CreateTodokedeRecord("21010", schoolNo, taisyouGym)

                    '学校レコードの作成
                    CreateLastRecord(j)

                    recordCount = recordCount + j

                Next

            Case "21110"

                pattern = GetPattern2(1, 21, g_diskListData)


                For i = 1 To pattern.Count

                    vRecord = pattern(i)

                    schoolNo = vRecord(0)
                    taisyouGym = vRecord(1)

                    '学校レコードの作成
                    CreateTopRecord(schoolNo, taisyouGym)

                    '明細レコードの作成
                    j = CreateTodokedeRecord("21110", schoolNo, taisyouGym)

                    '学校レコードの作成
                    CreateLastRecord(j)

                    recordCount = recordCount + j

                Next

            Case "21120"

                ' GetPattern1 yields plain school numbers, so the school record is built without a
                ' target year-month and the detail call gets "".
                pattern = GetPattern1(1, g_diskListData)

                For i = 1 To pattern.Count

                    schoolNo = pattern.Item(i)

                    '学校レコードの作成
                    CreateTopRecord(schoolNo)

                    '明細レコードの作成
                    j = CreateTodokedeRecord("21120", schoolNo, "")

                    '学校レコードの作成
                    CreateLastRecord(j)

                    recordCount = recordCount + j

                Next

            Case "21140"

                pattern = GetPattern2(1, 9, g_diskListData)

                For i = 1 To pattern.Count

                    vRecord = pattern.Item(i)

                    schoolNo = vRecord(0)
                    taisyouGym = vRecord(1)

                    '学校レコードの作成
                    CreateTopRecord(schoolNo, taisyouGym)

                    '明細レコードの作成
                    j = CreateTodokedeRecord("21140", schoolNo, taisyouGym)

                    '学校レコードの作成
                    CreateLastRecord(j)

                    recordCount = recordCount + j

                Next

        End Select

        pattern = Nothing

    End Sub

    ''' <summary>
    ''' データファイル先頭部分にレコード追加
    ''' </summary>
    Private Sub CreateDaihyouRecord()

        Dim schoolRecord As clsSchoolRecord
        Dim lData() As String = New String(2) {}
        Dim i As Integer
        Dim kanri As Integer

        schoolRecord = New clsSchoolRecord

        'データ区分(1000) 1バイト目
        lData(0) = "10000"

        'データ区分(1000) 学校コード
        kanri = g_schoolList.count
        ' The loop does not stop at a match, so the last school with schoolSign "1" supplies the
        ' code. If no school matches, lData(1) stays Nothing.
        For i = 1 To kanri
            schoolRecord = g_schoolList.Item(i)
            If "1" = schoolRecord.schoolSign Then
                lData(1) = schoolRecord.schoolNo
            End If
        Next

        'データ区分(1000) アプリバージョン
        lData(2) = GetAppVersion1()

        g_diskCreateData.Add(lData)

        schoolRecord = Nothing

    End Sub

    Private Sub CreateTopRecord(ByVal schoolNo As String, _
                                Optional ByVal taisyouGym As String = "")

        Dim schoolRecord As clsSchoolRecord
        Dim lData() As String
        Dim i As Integer
        Dim kanri As Integer
        Dim wareki As JapaneseCalendar

        schoolRecord = New clsSchoolRecord

        wareki = New JapaneseCalendar

        ' Six elements are used when there is no target year-month and seven when there is one.
        ' The issue date therefore sits at index 5 or index 6.
        If IsNullStr(taisyouGym) Then
            lData = New String(5) {}
        Else
            lData = New String(6) {}
        End If

        'データ区分 区切記号(2000) 
        lData(0) = "20000"

        '学校コード
        lData(1) = schoolNo

        'サインFLG
        lData(2) = CStr(2)

        '学校名(カナ)、校長先生名(カナ)
        kanri = g_schoolList.count
        ' The last school whose number matches supplies both kana fields. If none matches, indexes
        ' 3 and 4 stay Nothing.
        For i = 1 To kanri
            schoolRecord = g_schoolList.Item(i)

            If (schoolNo = schoolRecord.schoolNo) Then
                lData(3) = schoolRecord.schoolNameKana
                lData(4) = schoolRecord.schoolDaihyouKana
            End If
        Next

        '発行日(年号年月日 YYYYMMDD)
        If IsNullStr(taisyouGym) Then
            ' The date is the JapaneseCalendar era number for today, joined with ToJYY, ToJMM and
            ' ToJDD of today. For example, era 4 with outputs "31", "04", "01" gives "4310401".
            lData(5) = _
                    wareki.GetEra(Today) & ToJYY(Today()) & ToJMM(Today()) & ToJDD(Today())

        Else
            ' The target year-month is stored before the issue date, which moves the date to the
            ' last index.
            lData(5) = taisyouGym
            lData(6) = _
                wareki.GetEra(Today) & ToJYY(Today()) & ToJMM(Today()) & ToJDD(Today())
        End If


        g_diskCreateData.Add(lData)

        schoolRecord = Nothing

    End Sub

End Class
