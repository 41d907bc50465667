Option Strict Off

Public Class ScreenTests

    <Fact>
    Public Sub SchoolsSelectedInAnyOrderAreDeletedAndCancelAsksOnceRevertsAndReturnsToAnEnabledOwner()
        ' g_schoolList counts from 1, so items 1 to 3 are these three schools.
        TestTables.ResetTables({TestTables.SchoolLine("1310001", "1"), TestTables.SchoolLine("1310002", "0"), TestTables.SchoolLine("1310003", "0")})
        TestTables.LoadAsMain()
        Dim deleted As Integer
        Using owner As New frmMain, answers As New Dialogs
            owner.Show()
            Dim list As frmSchoolList = My.Forms.frmSchoolList
            answers.Steps.Enqueue(Sub()
                                      ' 真ん中、下、上の順に選んで削除する
                                      list.msgSchoolList.ClearSelection()
                                      ' Picking rows 1, 2 and 0 checks that deletion does not
                                      ' depend on selection order.
                                      list.msgSchoolList.Rows(1).Selected = True
                                      list.msgSchoolList.Rows(2).Selected = True
                                      list.msgSchoolList.Rows(0).Selected = True
                                      list.cmdDelete.PerformClick()
                                  End Sub)
            answers.Steps.Enqueue(Sub()
                                      ' Counts schools 1 to 3 marked deleted before Cancel; all
                                      ' three must be marked.
                                      deleted = Enumerable.Range(1, 3).Count(Function(i) g_schoolList.Item(i).IsDelete())
                                      ' Cancel must ask once, undo the marks and close the list.
                                      list.cmdCancel.PerformClick()
                                  End Sub)
            Forward(list, owner)

            ' 削除の確認、削除の知らせ、キャンセルの確認（一度だけ）
            Assert.Equal("注意|情報|注意", String.Join("|", answers.Answered))
            Assert.Equal(3, deleted)
            Assert.True(list.IsDisposed)
            ' After the list closes, the owner must be enabled again.
            Assert.True(owner.Enabled)
            ' No table change remains, and school 1 is no longer marked.
            Assert.False(IsTableChange())
            Assert.False(g_schoolList.Item(1).IsDelete())
            owner.Hide()
        End Using
    End Sub

End Class
