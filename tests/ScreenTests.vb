Option Strict Off

Public Class ScreenTests

    <Fact>
    Public Sub CancelOnTheSchoolListAsksOnceRevertsAndReturnsToAnEnabledOwner()
        TestTables.ResetTables({TestTables.SchoolLine("1310001", "1")})
        TestTables.LoadAsMain()
        Using owner As New frmMain, answers As New Dialogs
            owner.Show()
            Dim list As frmSchoolList = My.Forms.frmSchoolList
            answers.Steps.Enqueue(Sub()
                                      list.msgSchoolList.Rows(0).Selected = True
                                      list.cmdDelete.PerformClick()
                                  End Sub)
            answers.Steps.Enqueue(Sub() list.cmdCancel.PerformClick())
            Forward(list, owner)

            ' 削除の確認、削除の知らせ、キャンセルの確認（一度だけ）
            Assert.Equal("注意|情報|注意", String.Join("|", answers.Answered))
            Assert.True(list.IsDisposed)
            Assert.True(owner.Enabled)
            Assert.False(IsTableChange())
            Assert.False(g_schoolList.Item(1).IsDelete())
            owner.Hide()
        End Using
    End Sub

End Class
