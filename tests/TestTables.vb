Option Strict Off

Imports System.IO

'テスト用：exe と同じフォルダの data\ のテーブルを用意する
Friend Module TestTables

    Public ReadOnly DataDir As String = Path.Combine(My.Application.Info.DirectoryPath, "data")

    '全テーブルを空にして、指定の行だけを置く
    Public Sub ResetTables(Optional ByVal schoolLines As String() = Nothing)
        Directory.CreateDirectory(DataDir)
        For Each f As String In Directory.GetFiles(DataDir)
            File.Delete(f)
        Next
        If schoolLines IsNot Nothing Then
            File.WriteAllLines(Path.Combine(DataDir, "SchoolTable.dat"), schoolLines)
        End If
    End Sub

    '学校テーブルの1行（代表校は sign=1）
    Public Function SchoolLine(ByVal schoolNo As String, ByVal sign As String) As String
        Return schoolNo & ",テスト学校,ﾃｽﾄｶﾞｯｺｳ,山田太郎,ﾔﾏﾀﾞﾀﾛｳ,0312345678,1000001,東京都,千代田区,一ツ橋1-1," & sign & ",1000000"
    End Function

    'main の InitProc（画面定義とテーブルの読込）を呼ぶ
    Public Sub LoadAsMain()
        GetType(modAppControler).GetMethod("InitProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub

End Module
