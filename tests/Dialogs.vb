Option Strict Off

'テスト用：開いたメッセージボックスに答える（左のボタン＝はい／OK）
Friend Class Dialogs
    Implements IDisposable

    ''' <summary>
    ''' Ticks every 100 ms on the UI thread; a tick answers at most one dialog and starts a step
    ''' only when none is showing.
    ''' </summary>
    Private WithEvents m_timer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Holds, in order, message box captions, "file:" plus a file dialog's suggested name, and
    ''' "error:" plus a failed step's exception.
    ''' </summary>
    Public Answered As New List(Of String)
    Public Steps As New Queue(Of Action)
    'ファイルダイアログ：このフォルダに提案の名前で保存する（Nothing なら取消）
    Public SaveFolder As String

    ''' <summary>
    ''' Created in New so that BeginInvoke can post steps to the UI thread.
    ''' </summary>
    Private ReadOnly m_invoker As New Control

    Public Sub New()
        m_invoker.CreateControl()
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Answered.Add(f.Text)
                ' The leftmost button is yes or OK, so confirmations are accepted.
                Dim yes As Button = f.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First()
                yes.PerformClick()
                Return
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                ' Skips ComboBox subclasses; the topmost plain box holds the file name.
                Dim nameBox As ComboBox = f.Controls.OfType(Of ComboBox)().Where(Function(b) b.GetType() Is GetType(ComboBox)).OrderBy(Function(b) b.Top).First()
                Answered.Add("file:" & nameBox.Text)
                Dim buttonText As String = "Cancel"
                If SaveFolder IsNot Nothing Then
                    ' Keeps the suggested name but places it inside SaveFolder.
                    nameBox.Text = IO.Path.Combine(SaveFolder, IO.Path.GetFileName(nameBox.Text))
                    buttonText = "Save"
                End If
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = buttonText).PerformClick()
                Return
            End If
        Next
        If Steps.Count > 0 Then
            ' 次の操作は Tick の外で行う（操作中のメッセージボックスにも答えられるように）
            Dim stepAction As Action = Steps.Dequeue()
            m_invoker.BeginInvoke(Sub()
                                      ' A failing step is recorded, not rethrown, so later steps
                                      ' still run.
                                      Try
                                          stepAction()
                                      Catch ex As Exception
                                          Answered.Add("error:" & ex.ToString())
                                      End Try
                                  End Sub)
        End If
    End Sub

    ''' <summary>
    ''' Only the timer stops, so steps still queued never run.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
    End Sub
End Class
