Option Strict Off
Option Explicit On

'リスト・コンボの項目（表示文字とコード）
Friend Class ItemData
    Private m_text As String
    Private m_code As String

    Public Sub New(ByVal text As String, ByVal code As Object)
        m_text = text
        ' The code is stored as text, so ItemData and ID return the same string whatever type was
        ' passed.
        m_code = CStr(code)
    End Sub

    'コード
    Public ReadOnly Property ItemData() As String
        Get
            Return m_code
        End Get
    End Property

    'コード（IDとして）
    Public ReadOnly Property ID() As String
        Get
            Return m_code
        End Get
    End Property

    '表示文字
    Public Overrides Function ToString() As String
        ' List and combo boxes show items through ToString.
        Return m_text
    End Function
End Class
