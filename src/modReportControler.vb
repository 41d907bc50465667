' Fills in, previews and optionally saves reports by driving Excel through late-bound COM
' automation. PrintReport starts Excel with OpenExcel, which opens the cover-letter template when
' no report type is given and otherwise adds a blank workbook. It then calls SetReportData for the
' cover letter, read from the global g_reportData, or SetReportListData for a list report, read
' from the passed collection, and ends with CloseExcel. The module fields xlApp, xlBook and
' xlSheet carry the Excel objects between these steps, so OpenExcel must run before any writer and
' CloseExcel after it. The list writers build a 2-D string array and assign it to a sheet range in
' one call; both paths then show a print preview and offer to save a copy through the shared
' g_saveDialog.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop

Module modReportControler

    Private Const CLASS_NAME As String = "modReportControler"

    ''' <summary>
    ''' Late-bound Excel application, workbook and worksheet shared by every routine here. OpenExcel
    ''' sets them, the writers read them, and CloseExcel sets all three back to Nothing. PrintReport
    ''' treats xlApp still being Nothing after OpenExcel as the signal that startup failed.
    ''' </summary>
    Dim xlApp As Object
    Dim xlBook As Object
    Dim xlSheet As Object

    ''' <summary>
    ''' レポート（期間指定なし）を印刷する
    ''' </summary>
    ''' <param name="frmObj">イベント発生元フォーム</param>
    ''' <remarks></remarks>
    Public Sub PrintReport(ByRef frmObj As Form, Optional ByRef reportData As Collection = Nothing, Optional ByVal reportType As String = "", Optional ByVal taisyouYear As String = "")

        ' The hourglass cursor is reset on both exit paths of this routine: the early return after
        ' a failed start and the normal end after CloseExcel.
        modFormControler.SetHourGlass()

        ' エクセル起動
        OpenExcel(reportType)
        ' 起動またはテンプレートのオープンに失敗した場合は、メッセージ表示済みなので終了
        If xlApp Is Nothing Then
            modFormControler.ResetHourGlass()
            Exit Sub
        End If

        ' An empty report type selects the cover letter. OpenExcel applies the same IsNullStr test
        ' to choose between opening the template and adding a blank book, so the two branches must
        ' stay in step. On the cover-letter path reportData and taisyouYear are not used.
        If IsNullStr(reportType) Then
            ' データセット
            SetReportData(frmObj)
        Else
            ' データセット
            SetReportListData(frmObj, reportData, reportType, taisyouYear)
        End If

        ' エクセル終了
        CloseExcel()

        modFormControler.ResetHourGlass()

    End Sub

    ''' <summary>
    ''' エクセルテンプレートファイルをオープンする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OpenExcel(Optional ByVal reportType As String = "")

        ' Errors are suppressed for the whole routine, so failures are acted on only where
        ' Err.Number is checked, after CreateObject and after the template open. A failure in any
        ' other step is skipped and execution continues with the next line.
        On Error Resume Next

        ' Error 429 is the VB "ActiveX component can't create object" error, handled here as Excel
        ' being absent. Returning with xlApp still Nothing makes PrintReport stop.
        xlApp = CreateObject("Excel.Application")
        If Err.Number = 429 Then
            ' エクセルがインストールされていません
            Call CallUserMsg("UC_UNINSTALL_EXCEL", "", "", "")
            Exit Sub
        End If

        ' The cover letter fills fixed cells of a prepared template in the template folder beside
        ' the executable, while list reports write into a new blank workbook and lay out their own
        ' cells.
        If IsNullStr(reportType) Then
            ' 送付状テンプレートをオープン
            xlBook = xlApp.Workbooks.Open(My.Application.Info.DirectoryPath & "\template\送付状.xls")
            ' 開けない場合はエクセルを終了する
            If Err.Number <> 0 Then
                ' Excel is quit and xlApp cleared so that no hidden Excel process is left running
                ' and PrintReport's Nothing check ends the print.
                Call CallUserMsg("UC_FILE_IS_NOT_OPEN", My.Application.Info.DirectoryPath & "\template\送付状.xls", "", "")
                xlApp.Quit()
                xlApp = Nothing
                Exit Sub
            End If
        Else
            ' BOOK追加
            xlBook = xlApp.Workbooks().Add()
            ' 標準スタイルのフォントをMS明朝に変更
            xlBook.styles("Normal").Font.Size = 11
            xlBook.styles("Normal").Font.Name = "ＭＳ 明朝"
            ' 折返ししない
            xlBook.styles("Normal").WarapText = False
        End If


        ' シート取得
        xlSheet = xlBook.Worksheets("Sheet1")

        ' Excel stays hidden while cells are written; the writers make it visible only around the
        ' print preview.
        xlApp.Application.Visible = False

    End Sub

    ''' <summary>
    ''' エクセルテンプレートファイルをクローズする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CloseExcel()

        ' Marking the book as saved and turning off alerts lets Quit close Excel without a save
        ' prompt. Anything the user chose to keep was already written by SaveCopyAs, so the
        ' working book itself is discarded.
        xlBook.Saved = True
        With xlBook.Application
            .DisplayAlerts = False
            .Quit()
        End With
        ' The global cover-letter data is replaced with an empty collection after every print,
        ' list reports included, so a later cover letter cannot reuse stale items.
        g_reportData = New Collection
        xlSheet = Nothing
        xlBook = Nothing
        xlApp = Nothing
        ' Clearing the three references and forcing a collection lets .NET release its COM
        ' wrappers, so the Excel process started by CreateObject can exit.
        GC.Collect()

    End Sub

    ''' <summary>
    ''' 送付状帳票にデータをセットする
    ''' </summary>
    ''' <param name="frmObj">イベント発生元フォーム</param>
    ''' <remarks></remarks>
    Private Sub SetReportData(ByRef frmObj As Form)

        ' g_reportData is read by position. Item 1 is the name used in the title and file name,
        ' and item 2 is the 受領対象年月. Items 3 through Count-3 are detail rows as String arrays (two
        ' codes, an amount, and a fourth value that is non-empty for the 代表校 row). Item Count-2 is
        ' the total amount and item Count-1 is the text for cell AB2. A collection of six items
        ' therefore holds exactly one detail row.
        Dim i As Short
        ' Number of detail rows beyond the eight the template holds; it keeps its default of zero
        ' when there are eight or fewer.
        Dim ftrPageCnt As Short

        Dim userChoice As Integer

        ' 受領対象年月
        Dim juryoTaisyouYm As String

        ' Holds the BringWindowToTop result, which is not checked.
        Dim rtn As Long

        ' 受領対象年月をセット
        juryoTaisyouYm = CStr(g_reportData.Item(2))

        ' 制作日
        xlSheet.Range("A2").value = GetAppVersion2()


        ' 事業主エリア取得
        xlSheet.Range("AB2").value = g_reportData.Item(g_reportData.Count - 1)

        ' 事業所情報取得
        Dim readerSchoolNo As String = g_schoolList.GetSchoolReader()

        ' 事業所マスタ存在チェック
        If readerSchoolNo <> "" Then

            ' Only the first record found for the reader's school number is printed. When the
            ' number is empty or nothing matches, cells S7, S10 and S13 keep whatever the template
            ' holds.
            Dim sSearchList As clsSchoolArrayList

            ' 同一事業所コードの事業所情報を取得
            sSearchList = g_schoolList.FindBySchoolNo(readerSchoolNo)

            If Not sSearchList.IsEmpty Then
                Dim sSearchData As clsSchoolRecord = sSearchList.Item(1)

                ' 所在地
                xlSheet.Range("S7").value = sSearchData.schoolAddress1 & sSearchData.schoolAddress2 & _
                    sSearchData.schoolAddress3
                xlSheet.Range("S10").value = sSearchData.schoolNameKanji ' 事業所名称
                xlSheet.Range("S13").value = sSearchData.schoolDaihyouKanji ' 代表者職員氏名
            End If
        End If


        ' 事業主氏名
        xlSheet.Range("A16").value = "｢" & g_reportData.Item(1) & "（" & juryoTaisyouYm & "）｣の電子媒体による報告送付状"

        '  明細セット
        Dim rowNo As Integer = 25
        ' Counts the detail items, which comes to Count - 5; for example, a collection of 15 items
        ' has details at items 3 to 12, giving 10.
        Dim pageCnt As Short = 0

        ' FooterのPage数を取得
        For i = 3 To g_reportData.Count - 3

            pageCnt = pageCnt + 1

        Next

        ' The template has slots for eight two-row entries starting at row 25, so only entries
        ' past the eighth need extra rows; 10 entries give 2.
        If pageCnt > 8 Then
            ftrPageCnt = pageCnt - 8
        End If
        Dim ftrPageCnt2 As Short = 0

        ' Each pass copies the last template entry (rows 38 and 39) into two new rows below it and
        ' numbers the new lower row in column D as 9, 10 and so on. The inserts push the total and
        ' count cells down, and ftrPageCnt2 grows by 2 per pass to track that shift. With 10
        ' entries the new entries sit at rows 41 and 43, ftrPageCnt2 ends at 4, the total lands in
        ' AD45 and the count in L47.
        For i = 1 To ftrPageCnt
            xlSheet.Rows(38 + ftrPageCnt2).Copy()
            xlSheet.Rows(40 + ftrPageCnt2).Insert()
            xlSheet.Rows(39 + ftrPageCnt2).Copy()
            xlSheet.Rows(41 + ftrPageCnt2).Insert()
            xlSheet.Range("D" & (41 + ftrPageCnt2)).value = 8 + i
            ftrPageCnt2 = ftrPageCnt2 + 2
        Next

        ' Entries are written from row 25 on, two sheet rows apart, so the eighth lands on row 39
        ' and a ninth on the inserted row 41.
        For i = 3 To g_reportData.Count - 3

            ' Text format is applied before each value is written, so Excel keeps codes such as
            ' leading-zero numbers as typed instead of converting them.
            xlSheet.Range("F" & rowNo).NumberFormatLocal = "@"
            xlSheet.Range("M" & rowNo).NumberFormatLocal = "@"
            xlSheet.Range("AD" & rowNo).NumberFormatLocal = "@"
            Dim reportList As String() =
                    DirectCast(g_reportData.Item(i), String())
            xlSheet.Range("F" & rowNo).value = reportList(0)
            xlSheet.Range("M" & rowNo).value = reportList(1)
            ' The amount goes through CLng and a thousands-separator format, so "1234567" becomes
            ' "1,234,567". A value CLng cannot convert raises an error, and this routine has no
            ' handler active until the save step.
            xlSheet.Range("AD" & rowNo).value = String.Format("{0:#,0}", CLng(reportList(2)))

            ' 代表校を印字
            If Not IsNullStr(reportList(3)) Then
                ' Any non-empty fourth element marks that entry with the 代表校 label in column A.
                xlSheet.Range("A" & rowNo).value = "代表校⇒"
            End If

            rowNo += 2
        Next

        ' Item Count-2 is the total amount. It is written in the template's total row, shifted
        ' down by the inserted rows.
        xlSheet.Range("AD" & 41 + ftrPageCnt2).value =
                    String.Format("{0:#,0}", CLng(g_reportData.Item(g_reportData.Count - 2)))

        ' 送付状の数をセット
        xlSheet.Range("L" & 43 + ftrPageCnt2).value = "1"

        ' tabspace用
        rtn = BringWindowToTop(xlApp.hWnd)

        'tabspace実行中の場合、アクティブ
        xlApp.Application.Visible = True
        ' プレビュー
        xlSheet.PrintPreview()
        ' PrintPreview returns only after the user closes the preview, so Excel is hidden again
        ' before the save prompt appears.
        xlApp.Application.Visible = False

        ' 保存画面を表示する
        userChoice = CallUserMsg("UC_DO_SAVE", "送付状", "", "")

        ' The save is offered only when CallUserMsg returns vbYes; any other answer ends the
        ' routine without writing a file.
        If userChoice = vbYes Then

            ' g_saveDialog is shared by both report paths. Its InitialDirectory is the root of the
            ' drive whose letter GetDriveID(2) returns.
            With g_saveDialog
                ' 初期表示ディレクトリを設定
                .InitialDirectory = GetDriveID(2) & ":\"

                ' 初期表示ファイル名を設定
                .FileName = g_reportData.Item(1) & "(" & juryoTaisyouYm & ")" & ".xls"


                ' すべてのファイル
                .Filter = "すべて(*.*)|*.*"
                ' 上書き確認
                .OverwritePrompt = True

                ' Any error from the dialog or the save jumps to Cancel, which tells the user
                ' that the file was not written.
                On Error GoTo Cancel
                ' ダイアログを表示する
                If .ShowDialog() = DialogResult.OK Then
                    ' SaveCopyAs writes the filled sheet to the chosen path without changing
                    ' xlBook's own file or saved state, so CloseExcel still discards the working
                    ' book. Cancelling the dialog writes nothing and shows no message.
                    xlApp.ActiveWorkbook.SaveCopyAs(.FileName)
                End If
            End With
        End If
        ' Leaves before the Cancel label so that a successful or cancelled save does not show the
        ' failure message.
        Exit Sub

' Reached only through the handler set just before the dialog, so it reports failures of the
' dialog or the save and names the path the dialog last held.
Cancel:
        ' 保存に失敗した場合
        Call CallUserMsg("UC_CAN'T_DISK_WRITE", g_saveDialog.FileName, "", "")

    End Sub

    ''' <summary>
    ''' 報告書帳票にデータをセットする
    ''' </summary>
    ''' <param name="frmObj">イベント発生元フォーム</param>
    ''' <param name="reportData">レポートデータ</param>
    ''' <remarks></remarks>
    Private Sub SetReportListData(ByRef frmObj As Form, ByRef reportData As Collection, _
                                  ByVal reportType As String, Optional ByVal taisyouYear As String = "")

        Dim userChoice As Short
        ' Fetched once for the type 1 header. schoolCode and schoolName are refilled per report
        ' type below, and for type 2 schoolCode is later replaced by OutputMemberListReport's
        ' return value for the save prompt and file name.
        Dim readerSchoolName As String
        Dim schoolCode As String = Nothing
        Dim schoolName As String = Nothing
        Dim phoneNo As String = Nothing
        Dim listRow As String()
        ' Holds the BringWindowToTop result, which is not checked.
        Dim hWndRet As Long

        ' 事業所コードに合ったローカルの代表校情報を取得
        readerSchoolName = GetSchoolName(g_readerSchoolNo)

        ' PageSetupを取得する
        With xlSheet.PageSetup()

            ' 右余白のヘッダーに日付をセットする
            .RightHeader = "&""ＭＳ 明朝,標準""&D"

            ' 帳票種類を設定する
            .CenterHeader = "&""ＭＳ 明朝,標準""&16" & reportType

            ''左余白のヘッダーに学校情報をセットする
            If reportType = GetNameByCode("REPORTTYPE", "1") Then
                ' In Excel header codes, &"font,style" selects the font, &16 the size, &D the
                ' current date and &P/&N the page of total, while Chr(10) breaks the left header
                ' into lines. Type 1 shows the reader school from the globals rather than from the
                ' rows.
                .LeftHeader = "&""ＭＳ 明朝,標準""" & _
                "代表校学校記号番号：" & g_readerSchoolNo & _
                Chr(10) & "代表校学校名称　　：" & readerSchoolName
            ElseIf reportType = GetNameByCode("REPORTTYPE", "2") Then
                ' Every row is visited, but each pass overwrites the previous one, so the header
                ' shows the code and name of the last row. With no rows, both stay Nothing.
                For i As Short = 1 To reportData.Count
                    listRow =
                        DirectCast(reportData.Item(i), String())
                    schoolCode = listRow(0)
                    schoolName = GetSchoolName(schoolCode)
                Next
                .LeftHeader = "&""ＭＳ 明朝,標準""" & "学校記号番号：" & schoolCode & _
                Chr(10) & "学校名称　　：" & schoolName
            ElseIf reportType = GetNameByCode("REPORTTYPE", "3") Then

                ' Types 3 and 4 take the header school from the last row only, using its second
                ' element; type 3 also takes the fourteenth element as the phone number. An empty
                ' collection makes Item(0) raise an error.
                listRow = DirectCast(reportData.Item(reportData.Count), String())
                schoolCode = listRow(1)
                schoolName = GetSchoolName(schoolCode)
                phoneNo = listRow(13)
                .LeftHeader = "&""ＭＳ 明朝,標準""" & _
                "学校記号番号：" & schoolCode & Chr(10) & _
                "学校名称　　：" & schoolName & Chr(10) & _
                "電話番号　　：" & phoneNo & Chr(10) & _
                "対象年月日　：" & taisyouYear
            ElseIf reportType = GetNameByCode("REPORTTYPE", "4") Then

                listRow = DirectCast(reportData.Item(reportData.Count), String())
                ' The school code is the first seven characters of the second element, so an
                ' element "12345678901" gives "1234567".
                schoolCode = Mid(listRow(1), 1, 7)
                schoolName = GetSchoolName(schoolCode)
                .LeftHeader = "&""ＭＳ 明朝,標準""" & _
                "学校記号番号：" & schoolCode & Chr(10) & _
                "学校名称　　：" & schoolName & Chr(10) & _
                "対象年月　　：" & taisyouYear
            ElseIf reportType = GetNameByCode("REPORTTYPE", "5") Then

                ' As for type 2, the loop keeps only the last row's values, here the first seven
                ' characters of its second element.
                For i As Short = 1 To reportData.Count
                    listRow =
                        DirectCast(reportData.Item(i), String())
                    schoolCode = Mid(listRow(1), 1, 7)
                    schoolName = GetSchoolName(schoolCode)
                Next
                .LeftHeader = "&""ＭＳ 明朝,標準""" & "学校記号番号：" & schoolCode & _
                Chr(10) & "学校名称　　：" & schoolName & _
                Chr(10) & "対象年度　　：" & taisyouYear

            ElseIf reportType = GetNameByCode("REPORTTYPE", "6") Then
                ' Same last-row rule as type 5.
                For i As Short = 1 To reportData.Count
                    listRow =
                        DirectCast(reportData.Item(i), String())
                    schoolCode = Mid(listRow(1), 1, 7)
                    schoolName = GetSchoolName(schoolCode)
                Next
                .LeftHeader = "&""ＭＳ 明朝,標準""" & "学校記号番号：" & schoolCode & _
                Chr(10) & "学校名称　　：" & schoolName & _
                Chr(10) & "対象年月　　：" & taisyouYear
            End If

            ' Types 3 and 4 place their labels inside each record block, so no row repeats on each
            ' page; the other types repeat row 1, where their writers put the column titles. The
            ' settings after this print in landscape, fitted to one page wide and as many pages
            ' tall as needed.
            If reportType = GetNameByCode("REPORTTYPE", "3") _
                Or reportType = GetNameByCode("REPORTTYPE", "4") Then
                ' 印刷の見出行を設定（全てクリア）
                .PrintTitleRows = Nothing
            Else
                ' 印刷の見出行を設定
                .PrintTitleRows = "$1:$1"
            End If


            ' センターのフッターにページ番号をセットする
            .CenterFooter = "&""ＭＳ 明朝,標準""&P/&N"

            ' 印刷方向：横
            .Orientation = Excel.XlPageOrientation.xlLandscape

            ' 拡大縮小印刷：しない
            .Zoom = False

            ' 幅を設定
            .FitToPagesWide = 1
            ' 高さを設定
            .FitToPagesTall = False

        End With

        ' reportType is compared with the display names GetNameByCode returns for codes 1 to 6, so
        ' callers must pass the name, not the code. A value matching none of them leaves the sheet
        ' empty, but it is still previewed.
        Select Case reportType

            Case GetNameByCode("REPORTTYPE", "1")
                ' 1:学校一覧
                OutputSchoolListReport(reportData)

            ' Only this writer returns a value: the first element of the last row, which replaces
            ' the header's schoolCode for the save prompt and file name.
            Case GetNameByCode("REPORTTYPE", "2")
                ' 2:加入者一覧
                schoolCode = OutputMemberListReport(reportData)

            Case GetNameByCode("REPORTTYPE", "3")
                ' 3：出産・育児_休業取得者報告書
                OutputSyutokuListReport(reportData)

            Case GetNameByCode("REPORTTYPE", "4")
                ' 4：出産・育児_休業者月報
                OutputHousyuListReport(reportData)

            Case GetNameByCode("REPORTTYPE", "5")
                '5：基礎年金番号未取得者リスト
                OutputKisoListReport(reportData)

            Case GetNameByCode("REPORTTYPE", "6")
                '6: 所得されていない賞与一覧
                OutputSyoyoListReport(reportData)

        End Select

        ' tabspace用
        hWndRet = BringWindowToTop(xlApp.hWnd)

        ' tabspace実行中の場合、アクティブ
        xlApp.Application.Visible = True

        ' プレビュー
        xlSheet.PrintPreview()
        ' As with the cover letter, the preview blocks until it is closed, and Excel is hidden
        ' again before the prompt.
        xlApp.Application.Visible = False

        ' The prompt label and the file name below follow the same pattern. Type 1 uses its name
        ' alone, type 2 adds the school code in parentheses, and types 3 to 6 add taisyouYear in
        ' parentheses; for example, a taisyouYear of "T" gives the name followed by "(T).xls".
        Select Case reportType
            Case GetNameByCode("REPORTTYPE", "1")
                ' 1:学校一覧レポート
                userChoice = CallUserMsg("UC_DO_SAVE", reportType, "", "")
            Case GetNameByCode("REPORTTYPE", "2")
                ' 2:加入者一覧レポート
                userChoice = CallUserMsg("UC_DO_SAVE", reportType & "(" & schoolCode & ")", "", "")
            Case GetNameByCode("REPORTTYPE", "3")
                ' 3：出産・育児_休業取得者報告書保存
                userChoice = CallUserMsg("UC_DO_SAVE", reportType & "(" & taisyouYear & ")", "", "")
            Case GetNameByCode("REPORTTYPE", "4")
                ' 4：出産・育児_休業者月報保存
                userChoice = CallUserMsg("UC_DO_SAVE", reportType & "(" & taisyouYear & ")", "", "")
            Case GetNameByCode("REPORTTYPE", "5")
                ' 5：基礎年金番号未取得者リスト保存
                userChoice = CallUserMsg("UC_DO_SAVE", reportType & "(" & taisyouYear & ")", "", "")
            Case GetNameByCode("REPORTTYPE", "6")
                ' 6：所得されていない賞与一覧
                userChoice = CallUserMsg("UC_DO_SAVE", reportType & "(" & taisyouYear & ")", "", "")
        End Select

        ' userChoice stays 0 when no case above matched, so no save is offered for an unknown
        ' type.
        If userChoice = vbYes Then

            With g_saveDialog
                ' 初期表示ディレクトリを設定
                .InitialDirectory = GetDriveID(2) & ":\"

                Select Case reportType
                    Case GetNameByCode("REPORTTYPE", "1")
                        .FileName = reportType & ".xls"
                    Case GetNameByCode("REPORTTYPE", "2")
                        .FileName = reportType & "(" & schoolCode & ").xls"
                    Case GetNameByCode("REPORTTYPE", "3")
                        .FileName = reportType & "(" & taisyouYear & ").xls"
                    Case GetNameByCode("REPORTTYPE", "4")
                        .FileName = reportType & "(" & taisyouYear & ").xls"
                    Case GetNameByCode("REPORTTYPE", "5")
                        .FileName = reportType & "(" & taisyouYear & ").xls"
                    Case GetNameByCode("REPORTTYPE", "6")
                        .FileName = reportType & "(" & taisyouYear & ").xls"
                End Select

                ' すべてのファイル
                .Filter = "すべて(*.*)|*.*"
                ' 上書き確認
                .OverwritePrompt = True

                ' The handler covers only the dialog and the save; errors raised earlier by the
                ' writers are not routed to Cancel.
                On Error GoTo Cancel
                ' ダイアログを表示する
                If .ShowDialog() = DialogResult.OK Then
                    ' Same copy save as the cover letter: the working book stays unsaved and is
                    ' discarded by CloseExcel.
                    xlApp.ActiveWorkbook.SaveCopyAs(.FileName)
                End If
            End With
        End If
        Exit Sub

' The failure message names the path the dialog last held.
Cancel:
        ' 保存に失敗した場合
        Call CallUserMsg("UC_CAN'T_DISK_WRITE", g_saveDialog.FileName, "", "")

    End Sub

    ''' <summary>
    ''' 学校一覧を出力する
    ''' </summary>
    ''' <param name="reportData">レポートデータ</param>
    ''' <remarks></remarks>
    Private Sub OutputSchoolListReport(ByRef reportData As Collection)

        Dim listRow As String()
        Dim rowNo As Short
        Dim totalCnt As Short = 0

        ' Whole columns are set to text before the values land, so codes and the phone and postal
        ' numbers keep their leading zeros.
        xlSheet.Columns("A:H").NumberFormatLocal = "@"
        xlSheet.Columns("A:H").HorizontalAlignment = Excel.Constants.xlLeft

        ' 印刷範囲
        Dim dispValue(reportData.Count + 2, 8) As String

        ' タイトル行を設定
        dispValue(0, 0) = "学校記号番号"
        dispValue(0, 1) = "学校名称漢字"
        dispValue(0, 2) = "学校名称カナ"
        dispValue(0, 3) = "代表者氏名漢字"
        dispValue(0, 4) = "代表者氏名カナ"
        dispValue(0, 5) = "電話番号"
        dispValue(0, 6) = "郵便番号"
        dispValue(0, 7) = "学校所在地"

        ' 加入者データの行数分の行をセット
        For rowNo = 1 To reportData.Count
            ' Each row must be a String array of at least eight elements; element 0 goes to column
            ' A, element 1 to column B, and so on.
            listRow = DirectCast(reportData.Item(rowNo), String())
            dispValue(rowNo, 0) = listRow(0)
            dispValue(rowNo, 1) = listRow(1)
            dispValue(rowNo, 2) = listRow(2)
            dispValue(rowNo, 3) = listRow(3)
            dispValue(rowNo, 4) = listRow(4)
            dispValue(rowNo, 5) = listRow(5)
            dispValue(rowNo, 6) = listRow(6)
            dispValue(rowNo, 7) = listRow(7)
            ' totalCnt always ends equal to reportData.Count. After the loop rowNo is Count+1, the
            ' sheet row of the last record, since row 1 holds the titles. For example, 3 schools
            ' write A1:H4 and the count label goes in H7. The array's spare rows and ninth column
            ' fall outside the target range and are not written.
            totalCnt += 1
        Next rowNo


        ' セルに印刷範囲をまとめてセット
        xlSheet.Range("A1:H" & rowNo).Value = dispValue

        ' 総件数
        xlSheet.Range("H" & rowNo + 3).value = "件数：" & totalCnt & "件"
        xlSheet.Range("H" & rowNo + 3).HorizontalAlignment = Excel.Constants.xlRight

        ' 印刷範囲禎に列属性を合わせる
        xlSheet.Columns("A:H").EntireColumn().AutoFit()

    End Sub


    ''' <summary>
    ''' Writes the member list the same way as the school list, with twelve columns A to L and
    ''' titles in row 1. It returns the first element of the last row, which SetReportListData uses
    ''' as the school code in the save prompt and file name. An empty collection leaves listRow as
    ''' Nothing, so the final Return raises an error.
    ''' </summary>
    Private Function OutputMemberListReport(ByRef reportData As Collection) As String

        Dim listRow As String() = Nothing
        Dim rowNo As Short
        Dim totalCnt As Short = 0

        xlSheet.Columns("A:L").NumberFormatLocal = "@"
        xlSheet.Columns("A:L").HorizontalAlignment = Excel.Constants.xlLeft
        ' Column F, the sex column, is centred after the blanket left alignment.
        xlSheet.Columns("F:F").HorizontalAlignment = Excel.Constants.xlCenter

        ' 印刷範囲
        Dim dispValue(reportData.Count + 2, 12) As String

        ' タイトル行を設定
        dispValue(0, 0) = "学校記号番号"
        dispValue(0, 1) = "個人番号"
        dispValue(0, 2) = "加入者氏名漢字"
        dispValue(0, 3) = "加入者氏名カナ"
        dispValue(0, 4) = "生年月日"
        dispValue(0, 5) = "性別"
        dispValue(0, 6) = "取得年月日"
        dispValue(0, 7) = "退職年月日"
        dispValue(0, 8) = "基礎年金番号"
        dispValue(0, 9) = "郵便番号"
        dispValue(0, 10) = "住所漢字"
        dispValue(0, 11) = "住所カナ"

        ' 加入者データの行数分の行をセット
        For rowNo = 1 To reportData.Count
            ' Each row needs at least twelve elements; element 0 goes to column A.
            listRow = DirectCast(reportData.Item(rowNo), String())
            dispValue(rowNo, 0) = listRow(0)
            dispValue(rowNo, 1) = listRow(1)
            dispValue(rowNo, 2) = listRow(2)
            dispValue(rowNo, 3) = listRow(3)
            dispValue(rowNo, 4) = listRow(4)
            dispValue(rowNo, 5) = listRow(5)
            dispValue(rowNo, 6) = listRow(6)
            dispValue(rowNo, 7) = listRow(7)
            dispValue(rowNo, 8) = listRow(8)
            dispValue(rowNo, 9) = listRow(9)
            dispValue(rowNo, 10) = listRow(10)
            dispValue(rowNo, 11) = listRow(11)
            ' As in the school list, rowNo ends at Count+1, so the block covers A1 to L(Count+1)
            ' and the count label sits three rows lower.
            totalCnt += 1
        Next rowNo


        ' セルに印刷範囲をまとめてセット
        xlSheet.Range("A1:L" & rowNo).Value = dispValue

        ' 総件数
        xlSheet.Range("L" & rowNo + 3).value = "件数：" & totalCnt & "件"
        xlSheet.Range("L" & rowNo + 3).HorizontalAlignment = Excel.Constants.xlRight

        ' 印刷範囲禎に列属性を合わせる
        xlSheet.Columns("A:L").EntireColumn().AutoFit()

        Return listRow(0)

    End Function

    ''' <summary>
    ''' 出産・育児_休業取得者報告書を出力する
    ''' </summary>
    ''' <param name="reportData">レポートデータ</param>
    ''' <remarks></remarks>
    Private Sub OutputSyutokuListReport(ByRef reportData As Collection)

        ' Each record becomes a block of labelled cells on a grid of narrow columns, and dispValue
        ' index 0 maps to sheet row 1. Records alternate between 18-row and 22-row blocks, so
        ' every pair takes 40 rows. Labels sit at block offsets 4, 7, 10, 11, 13 and 16, with
        ' values on offsets 5, 8, 11, 14 and 17.
        Dim listRow As String()
        Dim rowNo As Integer
        Dim totalCnt As Short = 0

        Dim i As Integer
        Dim dataIndex As Integer
        Dim categoryTable As String(,) = Nothing

        ' The category table is searched on column 1 for each record's first element, and the
        ' matching column 0 is printed as the 異動コード text.
        categoryTable = GetCategoryTable("SYUTOKU_IDOTYPE")

        ' 印刷範囲
        totalCnt = 0

        dataIndex = 0

        ' セルフォーマット設定  
        xlSheet.Cells.NumberFormatLocal = "@"
        xlSheet.Cells.HorizontalAlignment = Excel.Constants.xlLeft
        ' Every column is two units wide, so each array column index acts as a horizontal
        ' position; labels start at indexes such as 0, 10, 17, 30, 37, 40 and 47.
        xlSheet.Cells.ColumnWidth = 2
        xlSheet.Cells.RowHeight = 14.25

        ' Count / 2 is floating division, so the upper bound is Count / 2 * 40 converted to an
        ' integer. For example, 3 records give 60, enough for blocks at 0, 18 and 40 whose last
        ' used offset is 57. The column bound of 54 covers A to BB.
        Dim dispValue(((reportData.Count / 2) * 40), 54) As String

        For rowNo = 1 To reportData.Count
            listRow =
                DirectCast(reportData.Item(rowNo), String())

            ' 異動コード
            dispValue(4 + dataIndex, 0) = "異動コード"
            dispValue(4 + dataIndex, 10) = "加入者氏名カナ"

            dispValue(4 + dataIndex, 17) = "加入者氏名漢字"
            dispValue(4 + dataIndex, 30) = "加入者生年月日"
            dispValue(4 + dataIndex, 37) = "性別"
            dispValue(4 + dataIndex, 40) = "媒体作成年月日"
            dispValue(4 + dataIndex, 47) = "加入者登録年月日"

            ' 異動項目値
            dispValue(7 + dataIndex, 10) = "基礎年金番号"
            dispValue(7 + dataIndex, 17) = "マイナンバー"
            dispValue(7 + dataIndex, 23) = "取得年月日"
            dispValue(7 + dataIndex, 30) = "最終前任校加入者番号"

            dispValue(10 + dataIndex, 10) = "標準報酬月額--------------------------------------------------------------------------------------------------------------"
            dispValue(10 + dataIndex, 53) = " "
            dispValue(11 + dataIndex, 10) = "基本給等　："
            dispValue(11 + dataIndex, 21) = "現物給与　："
            dispValue(11 + dataIndex, 32) = "非固定的給与　："
            dispValue(11 + dataIndex, 45) = "合計　："

            dispValue(13 + dataIndex, 5) = "郵便番号"
            dispValue(13 + dataIndex, 10) = "住所カナ"

            dispValue(16 + dataIndex, 10) = "住所漢字"

            ' listRow(0) must match a code in column 1. If none does, the loop finishes with i one
            ' past the table's last row, and the lookup below raises an index error.
            For i = 1 To UBound(categoryTable, 1) + 1
                If listRow(0) = categoryTable(i - 1, 1) Then
                    Exit For
                End If
            Next
            dispValue(5 + dataIndex, 0) = categoryTable(i - 1, 0)

            dispValue(5 + dataIndex, 10) = listRow(2)
            dispValue(5 + dataIndex, 17) = listRow(3)
            dispValue(5 + dataIndex, 30) = listRow(4)
            dispValue(5 + dataIndex, 37) = listRow(5)
            dispValue(5 + dataIndex, 40) = listRow(19)
            dispValue(5 + dataIndex, 47) = listRow(18)

            dispValue(8 + dataIndex, 10) = listRow(12)
            dispValue(8 + dataIndex, 17) = listRow(14)
            dispValue(8 + dataIndex, 23) = listRow(6)
            dispValue(8 + dataIndex, 30) = listRow(11)

            ' The four amounts sit at indexes 18, 29, 42 and 52, the sheet columns S, AD, AQ and
            ' BA that are right-aligned below on sheet row 12 + dataIndex.
            dispValue(11 + dataIndex, 18) = DoFormat(listRow(7), "{0:#,0}")
            dispValue(11 + dataIndex, 29) = DoFormat(listRow(8), "{0:#,0}")
            dispValue(11 + dataIndex, 42) = DoFormat(listRow(9), "{0:#,0}")
            dispValue(11 + dataIndex, 52) = DoFormat(listRow(10), "{0:#,0}")

            dispValue(14 + dataIndex, 5) = listRow(15)
            dispValue(14 + dataIndex, 10) = listRow(16)

            dispValue(17 + dataIndex, 10) = listRow(17)

            ' 取得年月日 年月 
            xlSheet.Range("S" & 12 + dataIndex &
                          ",AD" & 12 + dataIndex &
                          ",AQ" & 12 + dataIndex &
                          ",BA" & 12 + dataIndex &
                          "").HorizontalAlignment = Excel.Constants.xlRight

            totalCnt += 1
            ' Odd records advance 18 rows and even ones 22, so records 1, 2 and 3 start at 0, 18
            ' and 40, and after three records dataIndex is 58.
            If rowNo Mod 2 = 1 Then
                dataIndex = dataIndex + 18
            Else

                dataIndex = dataIndex + 22
            End If
        Next rowNo


        ' セルに印刷範囲をまとめてセット
        xlSheet.Range("A1" & ":BB" & dataIndex).value = dispValue

        ' After an odd count, the count label goes three rows past the last block; after an even
        ' count, it goes one row above the next start. For example, 3 records put it in BA61 and 2
        ' records in BA39. The bulk write above covers rows 1 to dataIndex, leaving out the
        ' array's spare rows.
        If reportData.Count Mod 2 = 1 Then
            xlSheet.Range("BA" & dataIndex + 3).value = "件数：" & totalCnt & "件"
            xlSheet.Range("BA" & dataIndex + 3).HorizontalAlignment = Excel.Constants.xlRight

        Else
            xlSheet.Range("BA" & dataIndex - 1).value = "件数：" & totalCnt & "件"
            xlSheet.Range("BA" & dataIndex - 1).HorizontalAlignment = Excel.Constants.xlRight
        End If

    End Sub

    ''' <summary>
    ''' 出産・育児_休業者月報を出力する
    ''' </summary>
    ''' <param name="reportData">レポートデータ</param>
    ''' <remarks></remarks>
    Private Sub OutputHousyuListReport(ByRef reportData As Collection)

        ' Each record is a 9-row block, with 15 rows after every fifth record, so five records
        ' fill 51 rows. Labels are on block offset 1 and values on 2, a divider on 4, three month
        ' lines on 5 to 7 and the average on 8; each sheet row is one lower than its array index.
        Dim listRow As String()
        Dim rowNo As Integer
        Dim totalCnt As Short = 0

        Dim dataIndex As Integer

        ' 印刷範囲
        totalCnt = 0

        dataIndex = 0
        ' セルフォーマット設定  
        xlSheet.Columns("A:BB").NumberFormatLocal = "@"
        xlSheet.Columns("A:BB").HorizontalAlignment = Excel.Constants.xlLeft
        ' Columns 2.75 units wide make each array column index a horizontal position, as in the
        ' acquisition report.
        xlSheet.Cells.ColumnWidth = 2.75
        xlSheet.Cells.RowHeight = 14.25

        ' Count / 5 is floating division. For example, 3 records give 0.6 * 51 = 30.6, converted
        ' to an upper bound of 31, enough for blocks at 0, 9 and 18 whose last used offset is 26.
        Dim dispValue(((reportData.Count / 5) * 51), 54) As String

        For rowNo = 1 To reportData.Count
            listRow =
                DirectCast(reportData.Item(rowNo), String())


            ' 異動コード
            dispValue(1 + dataIndex, 0) = "異動コード"
            dispValue(1 + dataIndex, 14) = "加入者番号"
            dispValue(1 + dataIndex, 24) = "加入者氏名カナ"
            dispValue(1 + dataIndex, 34) = "加入者生年月日"

            dispValue(1 + dataIndex, 46) = "媒体作成年月日"

            dispValue(4 + dataIndex, 0) = "報酬月額------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------"
            dispValue(4 + dataIndex, 53) = " "

            dispValue(5 + dataIndex, 0) = "算定基礎年月　："
            dispValue(6 + dataIndex, 0) = "算定基礎年月　："
            dispValue(7 + dataIndex, 0) = "算定基礎年月　："
            dispValue(5 + dataIndex, 14) = "基本給等　："
            dispValue(6 + dataIndex, 14) = "基本給等　："
            dispValue(7 + dataIndex, 14) = "基本給等　："
            dispValue(5 + dataIndex, 24) = "現物給与　："
            dispValue(6 + dataIndex, 24) = "現物給与　："
            dispValue(7 + dataIndex, 24) = "現物給与　："
            dispValue(5 + dataIndex, 34) = "非固定的給与　："
            dispValue(6 + dataIndex, 34) = "非固定的給与　："
            dispValue(7 + dataIndex, 34) = "非固定的給与　："
            dispValue(5 + dataIndex, 46) = "合計　："
            dispValue(6 + dataIndex, 46) = "合計　："
            dispValue(7 + dataIndex, 46) = "合計　："
            dispValue(8 + dataIndex, 46) = "平均　："

            ' The code text is the same literal on every block; the record's own first element is
            ' not printed here.
            dispValue(2 + dataIndex, 0) = "21110 : 標準報酬月額改定届"
            ' Values come from fixed positions. Elements 1 to 3 identify the member and element 20
            ' is the creation date. Three month groups of five start at elements 4, 9 and 14 (the
            ' month, then four amounts), and element 19 is the average.
            dispValue(2 + dataIndex, 14) = listRow(1)
            dispValue(2 + dataIndex, 24) = listRow(2)
            dispValue(2 + dataIndex, 34) = listRow(3)
            dispValue(2 + dataIndex, 46) = listRow(20)

            dispValue(5 + dataIndex, 7) = listRow(4)
            dispValue(6 + dataIndex, 7) = listRow(9)
            dispValue(7 + dataIndex, 7) = listRow(14)


            dispValue(5 + dataIndex, 21) = DoFormat(listRow(5), "{0:#,0}")
            dispValue(6 + dataIndex, 21) = DoFormat(listRow(10), "{0:#,0}")
            dispValue(7 + dataIndex, 21) = DoFormat(listRow(15), "{0:#,0}")
            dispValue(5 + dataIndex, 31) = DoFormat(listRow(6), "{0:#,0}")
            dispValue(6 + dataIndex, 31) = DoFormat(listRow(11), "{0:#,0}")
            dispValue(7 + dataIndex, 31) = DoFormat(listRow(16), "{0:#,0}")
            dispValue(5 + dataIndex, 43) = DoFormat(listRow(7), "{0:#,0}")
            dispValue(6 + dataIndex, 43) = DoFormat(listRow(12), "{0:#,0}")
            dispValue(7 + dataIndex, 43) = DoFormat(listRow(17), "{0:#,0}")
            dispValue(5 + dataIndex, 52) = DoFormat(listRow(8), "{0:#,0}")
            dispValue(6 + dataIndex, 52) = DoFormat(listRow(13), "{0:#,0}")
            dispValue(7 + dataIndex, 52) = DoFormat(listRow(18), "{0:#,0}")
            dispValue(8 + dataIndex, 52) = DoFormat(listRow(19), "{0:#,0}")

            ' 取得年月日 年月 
            xlSheet.Range("V" & 6 + dataIndex,
                          "V" & 8 + dataIndex).HorizontalAlignment = Excel.Constants.xlRight
            ' V, AF, AR and BA are array indexes 21, 31, 43 and 52, the amount columns. Their
            ' sheet rows 6 + dataIndex to 8 + dataIndex match block offsets 5 to 7, and BA extends
            ' one row further to the average.
            xlSheet.Range("AF" & 6 + dataIndex,
                          "AF" & 8 + dataIndex).HorizontalAlignment = Excel.Constants.xlRight
            xlSheet.Range("AR" & 6 + dataIndex,
                          "AR" & 8 + dataIndex).HorizontalAlignment = Excel.Constants.xlRight
            xlSheet.Range("BA" & 6 + dataIndex,
                          "BA" & 9 + dataIndex).HorizontalAlignment = Excel.Constants.xlRight
            totalCnt += 1
            ' Records advance 9 rows, except every fifth, which advances 15; 5 records start at 0,
            ' 9, 18, 27 and 36 and end with dataIndex at 51.
            If rowNo Mod 5 <> 0 Then

                dataIndex = dataIndex + 9
            Else
                dataIndex = dataIndex + 15
            End If
        Next rowNo


        ' セルに印刷範囲をまとめてセット
        xlSheet.Range("A1" & ":BB" & dataIndex).value = dispValue

        ' When the count is not a multiple of five, the label goes three rows past dataIndex;
        ' otherwise it goes three rows above it, inside the group's trailing gap. For example, 3
        ' records give BA30 and 5 records give BA48.
        If reportData.Count Mod 5 <> 0 Then

            xlSheet.Range("BA" & dataIndex + 3).value = "件数：" & totalCnt & "件"
            xlSheet.Range("BA" & dataIndex + 3).HorizontalAlignment = Excel.Constants.xlRight
        Else

            xlSheet.Range("BA" & dataIndex - 3).value = "件数：" & totalCnt & "件"
            xlSheet.Range("BA" & dataIndex - 3).HorizontalAlignment = Excel.Constants.xlRight
        End If


    End Sub

    ''' <summary>
    ''' 5：基礎年金番号未取得者リストを出力する
    ''' </summary>
    ''' <param name="reportData">レポートデータ</param>
    ''' <remarks></remarks>
    Private Sub OutputKisoListReport(ByRef reportData As Collection)

        Dim listRow As String()
        Dim rowNo As Short
        Dim totalCnt As Short = 0

        ' Columns E to Q hold the twelve monthly amounts and the average, and S holds the yearly
        ' average, so these are right-aligned after the blanket left alignment.
        xlSheet.Columns("A:T").NumberFormatLocal = "@"
        xlSheet.Columns("A:T").HorizontalAlignment = Excel.Constants.xlLeft
        xlSheet.Columns("E:Q").HorizontalAlignment = Excel.Constants.xlRight
        xlSheet.Columns("S:S").HorizontalAlignment = Excel.Constants.xlRight

        ' 印刷範囲
        Dim dispValue(reportData.Count + 2, 20) As String

        ' タイトル行を設定
        dispValue(0, 0) = "異動コード"
        dispValue(0, 1) = "加入者番号"
        dispValue(0, 2) = "加入者氏名カナ"
        dispValue(0, 3) = "生年月日"
        ' vbLf splits each amount title into month and item on two lines within the cell.
        dispValue(0, 4) = "4月報酬月額" & vbLf & "基本給等"
        dispValue(0, 5) = "4月報酬月額" & vbLf & "現物給与"
        dispValue(0, 6) = "4月報酬月額" & vbLf & "非固定的給与"
        dispValue(0, 7) = "4月報酬月額" & vbLf & "合計"
        dispValue(0, 8) = "5月報酬月額" & vbLf & "基本給等"
        dispValue(0, 9) = "5月報酬月額" & vbLf & "現物給与"
        dispValue(0, 10) = "5月報酬月額" & vbLf & "非固定的給与"
        dispValue(0, 11) = "5月報酬月額" & vbLf & "合計"
        dispValue(0, 12) = "6月報酬月額" & vbLf & "基本給等"
        dispValue(0, 13) = "6月報酬月額" & vbLf & "現物給与"
        dispValue(0, 14) = "6月報酬月額" & vbLf & "非固定的給与"
        dispValue(0, 15) = "6月報酬月額" & vbLf & "合計"
        dispValue(0, 16) = "平均額"
        dispValue(0, 17) = "休業開始年月"
        dispValue(0, 18) = "年平均額"
        dispValue(0, 19) = "媒体作成年月日"

        ' 加入者データの行数分の行をセット
        For rowNo = 1 To reportData.Count
            ' Each row needs at least twenty elements, mapped in order to columns A to T.
            listRow =
                DirectCast(reportData.Item(rowNo), String())
            dispValue(rowNo, 0) = listRow(0)
            dispValue(rowNo, 1) = listRow(1)
            dispValue(rowNo, 2) = listRow(2)
            dispValue(rowNo, 3) = listRow(3)
            dispValue(rowNo, 4) = listRow(4)
            dispValue(rowNo, 5) = listRow(5)
            dispValue(rowNo, 6) = listRow(6)
            dispValue(rowNo, 7) = listRow(7)
            dispValue(rowNo, 8) = listRow(8)
            dispValue(rowNo, 9) = listRow(9)
            dispValue(rowNo, 10) = listRow(10)
            dispValue(rowNo, 11) = listRow(11)
            dispValue(rowNo, 12) = listRow(12)
            dispValue(rowNo, 13) = listRow(13)
            dispValue(rowNo, 14) = listRow(14)
            dispValue(rowNo, 15) = listRow(15)
            dispValue(rowNo, 16) = listRow(16)
            dispValue(rowNo, 17) = listRow(17)
            dispValue(rowNo, 18) = listRow(18)
            dispValue(rowNo, 19) = listRow(19)

            totalCnt += 1
        Next rowNo


        ' セルに印刷範囲をまとめてセット
        xlSheet.Range("A1:T" & rowNo).Value = dispValue

        ' 総件数
        xlSheet.Range("T" & rowNo + 3).value = "件数：" & totalCnt & "件"
        ' Same bound rule as the other list writers: rowNo ends at Count+1, so the block fills A1
        ' to T(Count+1) and the count label lands three rows lower in column T.
        xlSheet.Range("T" & rowNo + 3).HorizontalAlignment = Excel.Constants.xlRight

        ' 印刷範囲に列属性を合わせる
        xlSheet.Columns("A:D").EntireColumn().AutoFit()

        ' Fixed widths replace autofit for the amount columns, with 14 for G, K and O, the 非固定的給与
        ' column of each month. Q to S are then autofitted and T is fixed at 16.
        xlSheet.Columns("E:F").ColumnWidth = 12
        xlSheet.Columns("G:G").ColumnWidth = 14
        xlSheet.Columns("H:J").ColumnWidth = 12
        xlSheet.Columns("K:K").ColumnWidth = 14
        xlSheet.Columns("L:N").ColumnWidth = 12
        xlSheet.Columns("O:O").ColumnWidth = 14
        xlSheet.Columns("P:P").ColumnWidth = 12

        xlSheet.Columns("Q:S").EntireColumn().AutoFit()

        xlSheet.Columns("T:T").ColumnWidth = 16


    End Sub

    ''' <summary>
    ''' 6：所得されていない賞与一覧を出力する
    ''' </summary>
    ''' <param name="reportData">レポートデータ</param>
    ''' <remarks></remarks>
    Private Sub OutputSyoyoListReport(ByRef reportData As Collection)

        Dim listRow As String()
        Dim rowNo As Short
        Dim totalCnt As Short = 0

        ' Column E, the 支給額, is right-aligned, and F to H, the three 賞与区分 columns, are centred.
        xlSheet.Columns("A:I").NumberFormatLocal = "@"
        xlSheet.Columns("A:I").HorizontalAlignment = Excel.Constants.xlLeft
        xlSheet.Columns("E:E").HorizontalAlignment = Excel.Constants.xlRight
        xlSheet.Columns("F:H").HorizontalAlignment = Excel.Constants.xlCenter

        ' 印刷範囲
        Dim dispValue(reportData.Count + 2, 9) As String

        ' タイトル行を設定
        dispValue(0, 0) = "異動コード"
        dispValue(0, 1) = "加入者番号"
        dispValue(0, 2) = "加入者氏名カナ"
        dispValue(0, 3) = "生年月日"
        dispValue(0, 4) = "支給額"
        dispValue(0, 5) = "賞与区分" & vbLf & "賞与"
        dispValue(0, 6) = "賞与区分" & vbLf & "その他1"
        dispValue(0, 7) = "賞与区分" & vbLf & "その他2"
        dispValue(0, 8) = "媒体作成年月日"

        ' 加入者データの行数分の行をセット
        For rowNo = 1 To reportData.Count
            ' Each row needs at least nine elements; element 0 goes to column A.
            listRow =
                DirectCast(reportData.Item(rowNo), String())
            dispValue(rowNo, 0) = listRow(0)
            dispValue(rowNo, 1) = listRow(1)
            dispValue(rowNo, 2) = listRow(2)
            dispValue(rowNo, 3) = listRow(3)
            dispValue(rowNo, 4) = listRow(4)
            dispValue(rowNo, 5) = listRow(5)
            dispValue(rowNo, 6) = listRow(6)
            dispValue(rowNo, 7) = listRow(7)
            dispValue(rowNo, 8) = listRow(8)

            totalCnt += 1
        Next rowNo


        ' セルに印刷範囲をまとめてセット
        xlSheet.Range("A1:I" & rowNo).Value = dispValue

        ' 総件数
        xlSheet.Range("I" & rowNo + 3).value = "件数：" & totalCnt & "件"
        ' The count label goes in column I, three rows below the last record, as in the other
        ' lists.
        xlSheet.Range("I" & rowNo + 3).HorizontalAlignment = Excel.Constants.xlRight

        ' 印刷範囲に列属性を合わせる
        xlSheet.Columns("A:I").EntireColumn().AutoFit()

        ' Autofit is overridden for F to H so the three flag columns share a width of 8.5.
        xlSheet.Columns("F:H").ColumnWidth = 8.5


    End Sub

End Module
