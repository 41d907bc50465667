Option Strict Off

Imports System.IO

Public Class MediumTests

    ''' <summary>
    ''' The save dialog puts the medium here; it is deleted and recreated for each test.
    ''' </summary>
    Private ReadOnly m_outDir As String = Path.Combine(Path.GetTempPath(), "ixnevo-medium")
    ''' <summary>
    ''' A folder literally named E: in the working directory; tests copy SYUTOKU.CSV here, and
    ''' CheckMedium picks the drive entry starting with E.
    ''' </summary>
    Private ReadOnly m_drive As String = Path.Combine(Environment.CurrentDirectory, "E:")

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts with both folders gone and
    ''' with one school, 13B0001, that has one acquisition row.
    ''' </summary>
    Public Sub New()
        For Each folder As String In {m_outDir, m_drive}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Next
        Directory.CreateDirectory(m_outDir)
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1")}, {TestTables.SyutokuLine("13B0001", "ﾃｽﾄ ﾊﾅｺ")})
        TestTables.LoadAsMain()
    End Sub

    '媒体作成：選択 → 一覧表示 → 作成 を画面の操作どおりに行う
    Private Function CreateMedium(saveFolder As String) As List(Of String)
        ' SaveFolder decides the file dialog: a folder saves the suggested SYUTOKU.CSV there, and
        ' Nothing cancels it.
        Using owner As New frmMain, answers As New Dialogs
            answers.SaveFolder = saveFolder
            owner.Show()
            Dim list As frmDiskList = My.Forms.frmDiskList
            answers.Steps.Enqueue(Sub() list.cmdSelect.PerformClick())
            answers.Steps.Enqueue(Sub()
                                      ' Moves the first school into the selection and confirms it.
                                      My.Forms.frmDiskSchoolSelect._cmdMove_0.PerformClick()
                                      My.Forms.frmDiskSchoolSelect.cmdSelect.PerformClick()
                                  End Sub)
            answers.Steps.Enqueue(Sub()
                                      ' Takes the first entry of each filter before listing.
                                      list.cboIdoCode.SelectedIndex = 0
                                      list.lstGetYMD.SelectedIndex = 0
                                      list.cboCreateKubun.SelectedIndex = 0
                                      list.cmdList.PerformClick()
                                  End Sub)
            answers.Steps.Enqueue(Sub() list.cmdCreate.PerformClick())
            answers.Steps.Enqueue(Sub() list.cmdClose.PerformClick())
            Forward(list, owner)
            owner.Hide()
            Return answers.Answered
        End Using
    End Function

    <Fact>
    Public Sub CreatingTheAcquisitionMediumWritesItsBlocksAndStampsTheRecord()
        ' Two schools, 13B0001 flagged "1" and 13B0002 flagged "0", each with one acquisition row.
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1"), TestTables.SchoolLine("13B0002", "0")},
                               {TestTables.SyutokuLine("13B0001", "ﾃｽﾄ ﾊﾅｺ"), TestTables.SyutokuLine("13B0002", "ﾃｽﾄ ｼﾞﾛｳ")})
        TestTables.LoadAsMain()
        Dim answered As List(Of String) = CreateMedium(m_outDir)

        Assert.Contains("file:SYUTOKU.CSV", answered)
        Dim lines As String() = File.ReadAllLines(Path.Combine(m_outDir, "SYUTOKU.CSV"))
        ' One 10000 header, then a 20000, detail and 99999 line for each school: 1 + 2 × 3 = 7.
        Assert.Equal(7, lines.Length)
        ' The header names 13B0001, the school flagged "1", and the application version.
        Assert.Equal("10000,13B0001," & GetAppVersion1(), lines(0))
        ' 学校ごとに 20000 / 明細 / 99999 の一組
        For Each block As Integer In {1, 4}
            Assert.StartsWith("20000,13B000" & If(block = 1, "1", "2") & ",2,ｻﾝﾌﾟﾙｶﾞﾂｺｳ,ﾔﾏﾀﾞ ﾀﾛｳ," & TestTables.FirstOfThisMonth & ",", lines(block))
            Assert.StartsWith("21010,13B000" & If(block = 1, "1,ﾃｽﾄ ﾊﾅｺ", "2,ﾃｽﾄ ｼﾞﾛｳ") & ",試験　花子,4100520,2," & TestTables.FirstOfThisMonth & ",", lines(block + 1))
            ' The 99999 line's figure is the block's detail count; the check test sets it to 2
            ' after adding a second detail.
            Assert.Equal("99999,1", lines(block + 2))
        Next
        ' Both rows get the same creation date, a 5 followed by six digits, and it is written to
        ' the saved table.
        Dim created As String = g_syutokuList.Item(1).createGymd
        Assert.Matches("^5\d{6}$", created)
        Assert.Equal(created, g_syutokuList.Item(2).createGymd)
        Assert.Contains("," & created & ",", File.ReadAllText(Path.Combine(TestTables.DataDir, "SyutokuTable.dat")))
    End Sub

    <Fact>
    Public Sub CancellingTheSaveDialogCreatesNothing()
        ' The dialog still shows SYUTOKU.CSV, but cancelling writes no file and stamps no row.
        Dim answered As List(Of String) = CreateMedium(Nothing)

        Assert.Contains("file:SYUTOKU.CSV", answered)
        Assert.Empty(Directory.GetFiles(m_outDir))
        Assert.True(String.IsNullOrEmpty(g_syutokuList.Item(1).createGymd))
    End Sub

    '媒体チェック：E: を選んでチェックする
    Private Function CheckMedium(ByRef errorRows As List(Of String)) As frmDiskCheck
        ' Returns the form only when cmdSend is enabled after the check, else Nothing; errorRows
        ' gets cell 1 and cell 3 of each grid row whose cell 1 is not empty.
        Dim check As frmDiskCheck = My.Forms.frmDiskCheck
        Dim rows As New List(Of String)
        Dim sendEnabled As Boolean
        Using owner As New frmMain, answers As New Dialogs
            owner.Show()
            answers.Steps.Enqueue(Sub()
                                      check.cboDrive.SelectedIndex = check.cboDrive.FindString("E")
                                      check.cmdCheck.PerformClick()
                                  End Sub)
            answers.Steps.Enqueue(Sub()
                                      ' Read inside the step, before cmdClose closes the screen.
                                      For Each row As DataGridViewRow In check.msgErrorList.Rows
                                          If row.Cells(1).Value IsNot Nothing AndAlso CStr(row.Cells(1).Value) <> "" Then
                                              rows.Add(row.Cells(1).Value & ":" & row.Cells(3).Value)
                                          End If
                                      Next
                                      sendEnabled = check.cmdSend.Enabled
                                      check.cmdClose.PerformClick()
                                  End Sub)
            Forward(check, owner)
            owner.Hide()
        End Using
        errorRows = rows
        Return If(sendEnabled, check, Nothing)
    End Function

    <Fact>
    Public Sub CheckingTheMediumPassesTheFileTheProgramMadeAndListsAMistake()
        ' The medium the program made, copied to E:, must pass with no error rows.
        CreateMedium(m_outDir)
        Directory.CreateDirectory(m_drive)
        Dim made As String() = File.ReadAllLines(Path.Combine(m_outDir, "SYUTOKU.CSV"))
        File.WriteAllLines(Path.Combine(m_drive, "SYUTOKU.CSV"), made)
        Dim errorRows As List(Of String) = Nothing

        ' NotNull here means cmdSend was enabled.
        Assert.NotNull(CheckMedium(errorRows))
        Assert.Empty(errorRows)

        ' 性別 3 は誤り：3 行目だけがエラーになり、送付状は押せない
        made(2) = made(2).Replace(",4100520,2,", ",4100520,3,")
        ' made(2) is the first detail line, so the error row starts with 3:, the grid counting
        ' lines from 1.
        File.WriteAllLines(Path.Combine(m_drive, "SYUTOKU.CSV"), made)
        Assert.Null(CheckMedium(errorRows))
        Assert.Single(errorRows)
        Assert.StartsWith("3:", errorRows(0))

        ' 同じ加入者（学校・カナ氏名・生年月日・取得年月日が同じ）が二度：基本給が違っても 4 行目がエラー
        Dim twice As New List(Of String)(File.ReadAllLines(Path.Combine(m_outDir, "SYUTOKU.CSV")))
        twice.Insert(3, twice(2).Replace(",250000,0,10000,260000,", ",260000,0,10000,270000,"))
        ' The old trailer has moved to index 4 and now counts two details.
        twice(4) = "99999,2"
        File.WriteAllLines(Path.Combine(m_drive, "SYUTOKU.CSV"), twice)
        Assert.Null(CheckMedium(errorRows))
        Assert.Single(errorRows)
        Assert.StartsWith("4:", errorRows(0))
    End Sub

    <Fact>
    Public Sub CoverLetterIsFilledFromTheCheckedMedium()
        CreateMedium(m_outDir)
        Directory.CreateDirectory(m_drive)
        File.Copy(Path.Combine(m_outDir, "SYUTOKU.CSV"), Path.Combine(m_drive, "SYUTOKU.CSV"))
        Dim letterDir As String = Path.Combine(m_outDir, "letter")
        Directory.CreateDirectory(letterDir)
        'チェック → 送付状 → 作成 を行い、saveFolder に保存する。答えたメッセージを返す
        Dim printLetter As Func(Of String, List(Of String)) =
            Function(saveFolder)
                Dim check As frmDiskCheck = My.Forms.frmDiskCheck
                Using owner As New frmMain, answers As New Dialogs
                    answers.SaveFolder = saveFolder
                    owner.Show()
                    answers.Steps.Enqueue(Sub()
                                              check.cboDrive.SelectedIndex = check.cboDrive.FindString("E")
                                              check.cmdCheck.PerformClick()
                                          End Sub)
                    answers.Steps.Enqueue(Sub() check.cmdSend.PerformClick())
                    answers.Steps.Enqueue(Sub() My.Forms.frmDiskCreate.cmdCreate.PerformClick())
                    answers.Steps.Enqueue(Sub()
                                              ' The create screen may already be closed or
                                              ' disposed after creating, so it is closed only if
                                              ' it is still shown.
                                              If Not My.Forms.frmDiskCreate.IsDisposed AndAlso My.Forms.frmDiskCreate.Visible Then My.Forms.frmDiskCreate.cmdClose.PerformClick()
                                          End Sub)
                    answers.Steps.Enqueue(Sub() check.cmdClose.PerformClick())
                    Forward(check, owner)
                    owner.Hide()
                    Return answers.Answered
                End Using
            End Function

        ' 開けない雛形と書き込めない場所：どちらも知らせて、画面に戻る
        Dim template As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "template", "送付状.xls")
        ' The template is kept in memory and written back in Finally, so later tests get a valid
        ' workbook.
        Dim templateBytes As Byte() = File.ReadAllBytes(template)
        File.WriteAllText(template, "not a workbook")
        Try
            Assert.Contains("注意", printLetter(letterDir))
        Finally
            File.WriteAllBytes(template, templateBytes)
        End Try
        ' /sys cannot be written to, so saving there fails.
        Assert.Contains("注意", printLetter("/sys"))
        ' Neither failure leaves a file behind.
        Assert.Empty(Directory.GetFiles(letterDir))

        ' With a valid template and a writable folder, no warning appears and exactly one .xls is
        ' saved.
        Assert.DoesNotContain("注意", printLetter(letterDir))
        Dim files As String() = Directory.GetFiles(letterDir, "*.xls")
        Assert.Single(files)
        Dim sheet As NPOI.SS.UserModel.ISheet
        Using stream As New FileStream(files(0), FileMode.Open, FileAccess.Read)
            sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheet("Sheet1")
        End Using
        ' Converts an A1-style address such as S10 to zero-based row 9 and column 18 before
        ' reading.
        Dim cell As Func(Of String, String) = Function(address)
                                                  Dim ref As New NPOI.SS.Util.CellReference(address)
                                                  Return sheet.GetRow(ref.Row).GetCell(ref.Col).ToString()
                                              End Function
        Assert.Equal("見本学校", cell("S10"))
        Assert.Contains("資格取得報告", cell("A16"))
        Assert.Equal("代表校⇒", cell("A25"))
        Assert.Equal("13B0001", cell("F25"))
        Assert.Equal("1", cell("AD25"))
        Assert.Equal("1", cell("AD41"))
        Assert.Equal("1", cell("L43"))
    End Sub

End Class
