Option Strict Off

Imports System.IO

Public Class EntryTests

    ''' <summary>
    ''' Reads a saved data table line by line; a missing file gives an empty array, so tests can
    ''' assert that nothing was saved.
    ''' </summary>
    Private Shared Function Table(name As String) As String()
        Dim path As String = IO.Path.Combine(TestTables.DataDir, name)
        Return If(File.Exists(path), File.ReadAllLines(path), New String() {})
    End Function

    '一覧画面を開き、操作を順に行う。答えたメッセージを返す
    Private Shared Function Run(screen As Form, ParamArray steps As Action()) As List(Of String)
        ' Steps are queued before Forward shows the screen, so the Dialogs timer starts them one
        ' per tick once it is up; Answered is read after Forward returns and outlives Dispose,
        ' which only stops the timer.
        Using owner As New frmMain, answers As New Dialogs
            owner.Show()
            For Each stepAction As Action In steps
                answers.Steps.Enqueue(stepAction)
            Next
            Forward(screen, owner)
            owner.Hide()
            Return answers.Answered
        End Using
    End Function

    Private Shared Sub FillSchool(reg As frmSchoolRegist, schoolNo As String)
        ' Name and value pairs for every field of the registration form; prefecture 13, type B and
        ' schoolNo 0001 make the school code 13B0001.
        TestTables.Fill(reg, "txtKenCode", "13", "txtSchoolType", "B", "txtSchoolNo", schoolNo,
                        "txtSchoolNameKanji", "見本学校", "txtSchoolNameKana", "ｻﾝﾌﾟﾙｶﾞﾂｺｳ",
                        "txtSchoolDaihyouKanji", "山田　太郎", "txtSchoolDaihyouKana", "ﾔﾏﾀﾞ ﾀﾛｳ",
                        "txtSchoolTel", "0312345678", "txtSchoolPost1", "100", "txtSchoolPost2", "0001",
                        "txtSchoolAddress1", "東京都", "txtSchoolAddress2", "千代田区", "txtSchoolAddress3", "一ツ橋１番")
    End Sub

    <Fact>
    Public Sub SchoolIsRegisteredOnceAndSavedWithOneRepresentative()
        ' The table starts with 13B0001 alone, its SchoolLine flag "1"; registering 0001 again
        ' must be refused and 0002 accepted.
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1")})
        TestTables.LoadAsMain()
        Dim list As frmSchoolList = My.Forms.frmSchoolList
        Dim answered As List(Of String) = Run(list,
            Sub() list.cmdNew.PerformClick(),
            Sub()
                FillSchool(My.Forms.frmSchoolRegist, "0001")
                My.Forms.frmSchoolRegist.cmdRegist.PerformClick()
            End Sub,
            Sub()
                FillSchool(My.Forms.frmSchoolRegist, "0002")
                My.Forms.frmSchoolRegist.cmdRegist.PerformClick()
            End Sub,
            Sub() My.Forms.frmSchoolRegist.cmdClose.PerformClick(),
            Sub() list.cmdSaveEnd.PerformClick())

        ' 登録の確認と重複した学校番号の知らせ、もう一度登録の確認、保存の確認
        Assert.Equal("問い合わせ|注意|問い合わせ|問い合わせ", String.Join("|", answered))
        Dim saved As String() = Table("SchoolTable.dat")
        Assert.Equal(2, saved.Length)
        ' The one line whose field 10 is not "1" must be the new school 13B0002, and the next
        ' assert requires exactly one line with "1".
        Assert.StartsWith("13B0002,見本学校,", saved.Single(Function(l) l.Split(","c)(10) <> "1"))
        Assert.Single(saved, Function(l) l.Split(","c)(10) = "1")
    End Sub

    <Fact>
    Public Sub AcquisitionWithAWrongMyNumberCheckDigitIsRefusedThenSaved()
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1")})
        TestTables.LoadAsMain()
        Dim list As frmTodokedeList = My.Forms.frmTodokedeList
        Dim entry As Action(Of String) = Sub(myNumber)
                                             ' Fills every field of the acquisition form except
                                             ' the My Number, which each call supplies, then
                                             ' registers.
                                             TestTables.Fill(My.Forms.frmTodokedeSyutoku, "cboIdoCode", "21010",
                                                 "txtMemberNameKana", "ﾃｽﾄ ﾊﾅｺ", "txtMemberNameKanji", "試験　花子",
                                                 "cboBirthG", "4", "txtBirthY", "10", "txtBirthM", "05", "txtBirthD", "20", "cboSex", "2",
                                                 "txtKisonenNo", "1234567890", "txtMyno", myNumber,
                                                 "txtKihon", "250000", "txtGenbutu", "0", "txtHikotei", "10000",
                                                 "txtPostNo1", "100", "txtPostNo2", "0001",
                                                 "txtAddressKana1", "ﾄｳｷﾖｳﾄ", "txtAddressKana2", "ﾁﾖﾀﾞｸ", "txtAddressKana3", "ﾋﾄﾂﾊﾞｼ1",
                                                 "txtAddressKanji1", "東京都", "txtAddressKanji2", "千代田区", "txtAddressKanji3", "一ツ橋１番")
                                             My.Forms.frmTodokedeSyutoku.cmdRegist.PerformClick()
                                         End Sub
        ' The two entries differ only in the My Number: the first is refused with a 注意, and only
        ' the second is registered and saved.
        Dim answered As List(Of String) = Run(list,
            Sub() TestTables.ListNotifications(list, 0, TestTables.FirstOfThisMonth),
            Sub() list.cmdNew.PerformClick(),
            Sub() entry("123456789012"),
            Sub() entry("123456789018"),
            Sub() My.Forms.frmTodokedeSyutoku.cmdClose.PerformClick(),
            Sub() list.cmdSaveEnd.PerformClick())

        ' 検査の誤り（チェックデジット）、登録の確認、保存の確認
        Assert.Equal("注意|問い合わせ|問い合わせ", String.Join("|", answered))
        Dim saved As String() = Table("SyutokuTable.dat")
        ' Only the accepted entry reaches the table.
        Assert.Single(saved)
        ' The birth fields 4, 10, 05 and 20 are stored joined as 4100520, followed by sex 2.
        Assert.Contains(",21010,13B0001,ﾃｽﾄ ﾊﾅｺ,試験　花子,4100520,2,", saved(0))
        Assert.Contains(",123456789018,", saved(0))
    End Sub

    '媒体作成済みで未登録の資格取得（"00000" の行）を読み込み、その行を個人番号 00001 で登録する操作
    Private Shared Function MemberFromTheAcquisitionRow(list As frmMemberList) As Action()
        ' Puts the first of this month into the second of the two empty fields before 1000000; the
        ' tables are reset here, so this must be called before Run.
        Dim created As String = TestTables.SyutokuLine("13B0001", "ﾃｽﾄ ﾊﾅｺ").Replace(",,,1000000", ",," & TestTables.FirstOfThisMonth & ",1000000")
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1")}, {created})
        TestTables.LoadAsMain()
        ' Returned steps: list the first school's members, open row 0, the acquisition row, for
        ' change, and register it as 00001.
        Return {
            Sub()
                list.cboSchoolNo.SelectedIndex = 0
                list.cmdList.PerformClick()
            End Sub,
            Sub()
                list.msgMemberList.Rows(0).Selected = True
                list.cmdModify.PerformClick()
            End Sub,
            Sub()
                TestTables.Fill(My.Forms.frmMemberRegist, "txtMemberNo", "00001")
                My.Forms.frmMemberRegist.cmdRegist.PerformClick()
            End Sub}
    End Function

    <Fact>
    Public Sub RegisteringTheAcquisitionRowStampsItOnceAndANextMemberLeavesIt()
        Dim list As frmMemberList = My.Forms.frmMemberList
        Dim steps As New List(Of Action)(MemberFromTheAcquisitionRow(list))
        ' 先の登録の日付の代わりの印
        steps.Add(Sub() g_syutokuList.Item(1).registGymd = "4300101")
        ' A second member entered by hand; the acquisition row must still hold 4300101 afterwards,
        ' since restamping it would overwrite the marker with a new date.
        steps.Add(Sub()
                      ' txtGetY and txtGetM take characters 2-3 and 4-5 of FirstOfThisMonth; for a
                      ' value shaped like 4100520 they would be 10 and 05.
                      TestTables.Fill(My.Forms.frmMemberRegist, "txtMemberNo", "00002", "txtNameKanji", "見本　一郎", "txtNameKana", "ﾐﾎﾝ ｲﾁﾛｳ",
                                      "cboBirthG", "4", "txtBirthY", "01", "txtBirthM", "01", "txtBirthD", "10", "cboSex", "1",
                                      "cboGetG", "5", "txtGetY", Mid(TestTables.FirstOfThisMonth, 2, 2), "txtGetM", Mid(TestTables.FirstOfThisMonth, 4, 2), "txtGetD", "01",
                                      "txtKisonenNo", "1234567891", "txtPostNo1", "100", "txtPostNo2", "0001",
                                      "txtAddressKanji1", "東京都", "txtAddressKanji2", "千代田区", "txtAddressKanji3", "一ツ橋１番",
                                      "txtAddressKana1", "ﾄｳｷﾖｳﾄ", "txtAddressKana2", "ﾁﾖﾀﾞｸ", "txtAddressKana3", "ﾋﾄﾂﾊﾞｼ1")
                      My.Forms.frmMemberRegist.cmdRegist.PerformClick()
                  End Sub)
        steps.Add(Sub() My.Forms.frmMemberRegist.cmdClose.PerformClick())
        steps.Add(Sub() list.cmdSaveEnd.PerformClick())
        Dim answered As List(Of String) = Run(list, steps.ToArray())

        ' A step that threw would show up here as an "error:" entry.
        Assert.DoesNotContain(answered, Function(a) a.StartsWith("error:"))
        Dim members As String() = Table("MemberTable.dat")
        Assert.Equal(2, members.Length)
        Assert.Contains(members, Function(l) l.Contains(",13B0001,00001,試験　花子,"))
        Assert.Contains(members, Function(l) l.Contains(",13B0001,00002,見本　一郎,"))
        Assert.Contains(",4300101,", Table("SyutokuTable.dat")(0))
    End Sub

    <Fact>
    Public Sub ClearOnTheMemberListKeepsWhatCancelReverts()
        Dim list As frmMemberList = My.Forms.frmMemberList
        Dim steps As New List(Of Action)(MemberFromTheAcquisitionRow(list))
        steps.Add(Sub() My.Forms.frmMemberRegist.cmdClose.PerformClick())
        steps.Add(Sub() list.mnuClear.PerformClick())
        ' Cancel's 注意 shows the change survived the clear; after it nothing is saved, there are no
        ' members and the acquisition row's registration date is blank again.
        steps.Add(Sub() list.cmdCancel.PerformClick())
        Dim answered As List(Of String) = Run(list, steps.ToArray())

        ' 登録の確認、そしてキャンセルで変更を捨てる確認
        Assert.Equal("問い合わせ|注意", String.Join("|", answered))
        Assert.Empty(Table("MemberTable.dat"))
        Assert.Equal(0, g_memberList.count())
        Assert.True(String.IsNullOrEmpty(g_syutokuList.Item(1).registGymd))
    End Sub

    <Fact>
    Public Sub ADuplicateMemberNumberIsRefusedAndMarked()
        Dim list As frmMemberList = My.Forms.frmMemberList
        Dim steps As New List(Of Action)(MemberFromTheAcquisitionRow(list))
        Dim marked As Drawing.Color
        steps.Add(Sub()
                      ' 同じ個人番号でもう一人
                      TestTables.Fill(My.Forms.frmMemberRegist, "txtMemberNo", "00001", "txtNameKanji", "見本　一郎", "txtNameKana", "ﾐﾎﾝ ｲﾁﾛｳ",
                                      "cboBirthG", "4", "txtBirthY", "01", "txtBirthM", "01", "txtBirthD", "10", "cboSex", "1",
                                      "cboGetG", "5", "txtGetY", Mid(TestTables.FirstOfThisMonth, 2, 2), "txtGetM", Mid(TestTables.FirstOfThisMonth, 4, 2), "txtGetD", "01")
                      My.Forms.frmMemberRegist.cmdRegist.PerformClick()
                  End Sub)
        steps.Add(Sub()
                      ' Read in the next step because the refusal message is answered in between;
                      ' the number box must be red.
                      marked = My.Forms.frmMemberRegist.txtMemberNo.BackColor
                      My.Forms.frmMemberRegist.cmdClose.PerformClick()
                  End Sub)
        steps.Add(Sub() list.cmdSaveEnd.PerformClick())
        Run(list, steps.ToArray())

        Assert.Equal(Drawing.Color.Red, marked)
        ' Only the first 00001 is saved.
        Assert.Single(Table("MemberTable.dat"))
    End Sub

    <Fact>
    Public Sub DeletingNotificationsRemovesEverySelectedRowAndNoSelectionIsRefused()
        ' Four acquisition rows for one school, built from the kana names.
        TestTables.ResetTables({TestTables.SchoolLine("13B0001", "1")}, {"ﾃｽﾄ ｲﾁ", "ﾃｽﾄ ﾆ", "ﾃｽﾄ ｻﾝ", "ﾃｽﾄ ﾖﾝ"}.Select(Function(kana) TestTables.SyutokuLine("13B0001", kana)).ToArray())
        TestTables.LoadAsMain()
        Dim list As frmTodokedeList = My.Forms.frmTodokedeList
        Dim answered As List(Of String) = Run(list,
            Sub() TestTables.ListNotifications(list, 0, TestTables.FirstOfThisMonth),
            Sub()
                ' With nothing selected, delete only warns.
                list.msgMemberList.ClearSelection()
                list.cmdDelete.PerformClick()
            End Sub,
            Sub()
                ' 真ん中、下、上の順に選ぶ
                list.msgMemberList.Rows(1).Selected = True
                list.msgMemberList.Rows(3).Selected = True
                list.msgMemberList.Rows(0).Selected = True
                ' Rows 1, 3 and 0 are deleted whatever order they were picked in, leaving only row
                ' 2 in the saved table.
                list.cmdDelete.PerformClick()
            End Sub,
            Sub() list.cmdSaveEnd.PerformClick())

        ' 選択なしの知らせ、削除の確認、削除の知らせ、保存の確認
        Assert.Equal("注意|注意|情報|問い合わせ", String.Join("|", answered))
        Assert.Single(Table("SyutokuTable.dat"))
    End Sub

End Class
