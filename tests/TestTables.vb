Option Strict Off

Imports System.IO

'テスト用：exe と同じフォルダの data\ のテーブルを用意する
Friend Module TestTables

    Public ReadOnly DataDir As String = Path.Combine(My.Application.Info.DirectoryPath, "data")

    '全テーブルを空にして、指定の行だけを置く
    Public Sub ResetTables(Optional ByVal schoolLines As String() = Nothing, Optional ByVal syutokuLines As String() = Nothing)
        Directory.CreateDirectory(DataDir)
        For Each f As String In Directory.GetFiles(DataDir)
            File.Delete(f)
        Next
        If schoolLines IsNot Nothing Then
            File.WriteAllLines(Path.Combine(DataDir, "SchoolTable.dat"), schoolLines)
        End If
        If syutokuLines IsNot Nothing Then
            File.WriteAllLines(Path.Combine(DataDir, "SyutokuTable.dat"), syutokuLines)
        End If
    End Sub

    '学校テーブルの1行（代表校は sign=1）。画面から登録したものと同じ形
    Public Function SchoolLine(ByVal schoolNo As String, ByVal sign As String) As String
        Return schoolNo & ",見本学校,ｻﾝﾌﾟﾙｶﾞﾂｺｳ,山田　太郎,ﾔﾏﾀﾞ ﾀﾛｳ,0312345678,1000001,東京都,千代田区,一ツ橋１番," & sign & ",1000000"
    End Function

    '資格取得（21010）の1行：令和8年12月1日取得、媒体未作成。画面から登録したものと同じ形
    Public Function SyutokuLine(ByVal schoolNo As String, ByVal kana As String) As String
        Return "5081201,21010," & schoolNo & "," & kana & ",試験　花子,4100520,2,5081201,250000,0,10000,260000,,1,1234567890,5678,123456789018,1000001,ﾄｳｷﾖｳﾄ,ﾁﾖﾀﾞｸ,ﾋﾄﾂﾊﾞｼ1,東京都,千代田区,一ツ橋１番,,,1000000"
    End Function

    'main の InitProc（画面定義とテーブルの読込）を、起動したばかりの空のテーブルに対して呼ぶ
    Public Sub LoadAsMain()
        g_schoolList = New clsSchoolArrayList
        g_memberList = New clsMemberArrayList
        g_syutokuList = New clsSyutokuArrayList
        g_housyuList = New clsHousyuArrayList
        g_kisoList = New clsKisoArrayList
        g_syoyoList = New clsSyoyoArrayList
        ResetTableChange()
        GetType(modAppControler).GetMethod("InitProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub

End Module
