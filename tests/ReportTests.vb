Option Strict Off

Imports System.IO
Imports NPOI.HSSF.UserModel

Public Class ReportTests

    ''' <summary>
    ''' Recreated empty for each test, so PrintFrom finds only the file just saved.
    ''' </summary>
    Private ReadOnly m_outDir As String = Path.Combine(Path.GetTempPath(), "ixnevo-reports")

    Public Sub New()
        If Directory.Exists(m_outDir) Then Directory.Delete(m_outDir, True)
        Directory.CreateDirectory(m_outDir)
    End Sub

    '画面を開き、印刷して saveFolder に保存してから閉じる。答えたメッセージを返す
    Private Function PrintAndClose(screen As Form, prepare As Action, print As Button, close As Button, saveFolder As String) As List(Of String)
        ' The optional prepare step runs before print; close runs last, after any dialogs from
        ' printing are answered.
        Using owner As New frmMain, answers As New Dialogs
            answers.SaveFolder = saveFolder
            owner.Show()
            If prepare IsNot Nothing Then answers.Steps.Enqueue(prepare)
            answers.Steps.Enqueue(Sub() print.PerformClick())
            answers.Steps.Enqueue(Sub() close.PerformClick())
            Forward(screen, owner)
            owner.Hide()
            Return answers.Answered
        End Using
    End Function

    '保存された帳票の Sheet1 を返す
    Private Function PrintFrom(screen As Form, prepare As Action, print As Button, close As Button, ByRef answered As List(Of String)) As ISheet
        answered = PrintAndClose(screen, prepare, print, close, m_outDir)
        Dim files As String() = Directory.GetFiles(m_outDir, "*.xls")
        Assert.Single(files)
        ' HSSFWorkbook reads the whole file in its constructor, so the sheet stays usable after
        ' the stream is closed.
        Using stream As New FileStream(files(0), FileMode.Open, FileAccess.Read)
            Return New HSSFWorkbook(stream).GetSheet("Sheet1")
        End Using
    End Function

    Private Shared Function Text(sheet As ISheet, address As String) As String
        ' Turns an address such as H6 into zero-based row 5 and column 7; a row or cell never
        ' written gives Nothing, and the call then throws.
        Dim ref As New NPOI.SS.Util.CellReference(address)
        Return sheet.GetRow(ref.Row).GetCell(ref.Col).ToString()
    End Function

    <Fact>
    Public Sub SchoolListIsSavedAsAnExcelList()
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1"), TestTables.SchoolLine("13B0002", "0")})
        TestTables.LoadAsMain()
        Dim list As frmSchoolList = My.Forms.frmSchoolList
        Dim answered As List(Of String) = Nothing
        ' cmdCancel closes the list after printing.
        Dim sheet As ISheet = PrintFrom(list, Nothing, list.cmdPrint, list.cmdCancel, answered)

        Assert.Contains("file:学校情報一覧.xls", answered)
        Assert.Equal("学校記号番号", Text(sheet, "A1"))
        Assert.Equal("13B0001", Text(sheet, "A2"))
        Assert.Equal("13B0002", Text(sheet, "A3"))
        Assert.Equal("東京都千代田区一ツ橋１番", Text(sheet, "H2"))
        Assert.Equal("件数：2件", Text(sheet, "H6"))
        ' @ is Excel's text format, so 13B0001 is stored as text.
        Assert.Equal("@", sheet.GetRow(1).GetCell(0).CellStyle.GetDataFormatString())
        Assert.Contains("代表校学校記号番号：13B0001", sheet.Header.Left)
        Assert.True(sheet.PrintSetup.Landscape)

        ' 書き込めない場所には保存できず、そのことを知らせる
        list = My.Forms.frmSchoolList
        ' /sys cannot be written, so saving fails with a 注意 after the same suggested name.
        answered = PrintAndClose(list, Nothing, list.cmdPrint, list.cmdCancel, "/sys")
        Assert.Contains("file:学校情報一覧.xls", answered)
        Assert.Contains("注意", answered)
    End Sub

    <Fact>
    Public Sub MemberListIsSavedAsAnExcelList()
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1")}, Nothing, True)
        TestTables.LoadAsMain()
        Dim list As frmMemberList = My.Forms.frmMemberList
        Dim answered As List(Of String) = Nothing
        Dim sheet As ISheet = PrintFrom(list, Sub()
                                                  list.cboSchoolNo.SelectedIndex = 0
                                                  list.cmdList.PerformClick()
                                              End Sub, list.cmdPrint, list.cmdCancel, answered)

        Assert.Contains("file:加入者情報一覧(13B0001).xls", answered)
        ' All cells of row 2 are joined with |, so its first four columns are checked in order.
        Dim row2 As String = String.Join("|", sheet.GetRow(1).Cells.Select(Function(c) c.ToString()))
        Assert.StartsWith("13B0001|00001|試験　花子|ﾃｽﾄ ﾊﾅｺ|", row2)
        Assert.Contains("学校記号番号：13B0001", sheet.Header.Left)
    End Sub

    '届出一覧：学校、異動内容、対象年月日を選んで一覧表示し、印刷する
    <Theory>
    <InlineData(0, "資格取得報告一覧", "K6", "ﾃｽﾄ ﾊﾅｺ")>
    <InlineData(1, "標準報酬月額改定届一覧", "V6", "300,000")>
    <InlineData(2, "標準報酬基礎届一覧", "E2", "300000")>
    <InlineData(3, "賞与等支給報告一覧", "E2", "500000")>
    Public Sub NotificationListIsSavedAsAnExcelListOfItsType(idoIndex As Integer, title As String, address As String, expected As String)
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1")}, {TestTables.SyutokuLine("13B0001", "ﾃｽﾄ ﾊﾅｺ")}, True)
        TestTables.LoadAsMain()
        Dim list As frmTodokedeList = My.Forms.frmTodokedeList
        Dim answered As List(Of String) = Nothing
        ' Index 2 lists by next year's period; the others list by the first of this month.
        Dim period As String = If(idoIndex = 2, TestTables.NextYear, TestTables.FirstOfThisMonth)
        Dim sheet As ISheet = PrintFrom(list, Sub() TestTables.ListNotifications(list, idoIndex, period), list.cmdPrint, list.cmdCancel, answered)

        Assert.Contains(title, sheet.Header.Center)
        ' The saved name is the title without 一覧, so 資格取得報告一覧 gives a name starting with 資格取得報告.
        Assert.Contains(answered, Function(a) a.StartsWith("file:" & Replace(title, "一覧", "")))
        Assert.Equal(expected, Text(sheet, address))
    End Sub

End Class
