Option Strict Off

'テスト用：開いたメッセージボックスに答える（左のボタン＝はい／OK）
Friend Class Dialogs
    Implements IDisposable

    Private WithEvents m_timer As New Timer With {.Interval = 100}
    Public Answered As New List(Of String)
    Public Steps As New Queue(Of Action)

    Public Sub New()
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Answered.Add(f.Text)
                Dim yes As Button = f.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First()
                yes.PerformClick()
                Return
            End If
        Next
        If Steps.Count > 0 Then
            ' 次の操作は Tick の外で行う（操作中のメッセージボックスにも答えられるように）
            Application.OpenForms(0).BeginInvoke(Steps.Dequeue())
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
    End Sub
End Class
