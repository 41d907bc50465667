Option Strict Off

Imports System.IO

'テスト用：exe と同じフォルダの data\ のテーブルを用意する
Friend Module TestTables

    ''' <summary>
    ''' Tables are kept in a data folder beside the test executable, so every test shares one set of
    ''' files.
    ''' </summary>
    Public ReadOnly DataDir As String = Path.Combine(My.Application.Info.DirectoryPath, "data")

    '全テーブルを空にして、指定の行だけを置く
    Public Sub ResetTables(Optional ByVal schoolLines As String() = Nothing, Optional ByVal syutokuLines As String() = Nothing, Optional ByVal withNotifications As Boolean = False)
        ' CreateDirectory does nothing if the folder exists, and deleting every file keeps rows
        ' left by an earlier test from leaking into this one.
        Directory.CreateDirectory(DataDir)
        For Each f As String In Directory.GetFiles(DataDir)
            File.Delete(f)
        Next
        ' A table passed as Nothing is left with no file at all.
        If schoolLines IsNot Nothing Then
            File.WriteAllLines(Path.Combine(DataDir, "SchoolTable.dat"), schoolLines)
        End If
        If syutokuLines IsNot Nothing Then
            File.WriteAllLines(Path.Combine(DataDir, "SyutokuTable.dat"), syutokuLines)
        End If
        If withNotifications Then
            '登録済みの加入者 00001 と、その 21110 / 21120 / 21140 の届出（画面から登録したものと同じ形）
            File.WriteAllText(Path.Combine(DataDir, "MemberTable.dat"), "1,13B0001,00001,試験　花子,ﾃｽﾄ ﾊﾅｺ,4100520,2," & FirstOfThisMonth & ",,1234567890,1000001,東京都,千代田区,一ツ橋１番,ﾄｳｷﾖｳﾄ,ﾁﾖﾀﾞｸ,ﾋﾄﾂﾊﾞｼ1,1000000" & vbLf)
            File.WriteAllText(Path.Combine(DataDir, "HousyuTable.dat"), ThisMonth & ",21110,13B0001,00001,ﾃｽﾄ ﾊﾅｺ,4100520,50809,300000,0,20000,320000,50810,300000,0,20000,320000,50811,300000,0,20000,320000,320000,,1000000" & vbLf)
            File.WriteAllText(Path.Combine(DataDir, "KisoTable.dat"), NextYear & ",21120,13B0001,00001,ﾃｽﾄ ﾊﾅｺ,4100520,300000,0,20000,320000,300000,0,20000,320000,300000,0,20000,320000,320000,,0,,1000000" & vbLf)
            File.WriteAllText(Path.Combine(DataDir, "SyoyoTable.dat"), ThisMonth & ",21140,13B0001,00001,ﾃｽﾄ ﾊﾅｺ,4100520,500000,1,0,0,,1000000" & vbLf)
        End If
    End Sub

    '今月（令和の元号コード 5 + 年 + 月）。届出の期間の検査は今日の日付による
    Public ReadOnly ThisMonth As String = "5" & (Date.Now.Year - 2018).ToString("00") & Date.Now.Month.ToString("00")
    ''' <summary>
    ''' For example, in March 2025 ThisMonth is "5" &amp; "07" &amp; "03" = "50703", so
    ''' FirstOfThisMonth is "5070301".
    ''' </summary>
    Public ReadOnly FirstOfThisMonth As String = ThisMonth & "01"
    ''' <summary>
    ''' This holds only the era code and year of next year, with no month, for example "508" during
    ''' 2025.
    ''' </summary>
    Public ReadOnly NextYear As String = "5" & (Date.Now.Year - 2017).ToString("00")

    '学校テーブルの1行（代表校は sign=1）。画面から登録したものと同じ形
    Public Function SchoolLine(ByVal schoolNo As String, ByVal sign As String) As String
        Return schoolNo & ",見本学校,ｻﾝﾌﾟﾙｶﾞﾂｺｳ,山田　太郎,ﾔﾏﾀﾞ ﾀﾛｳ,0312345678,1000001,東京都,千代田区,一ツ橋１番," & sign & ",1000000"
    End Function

    '資格取得（21010）の1行：今月1日取得、媒体未作成。画面から登録したものと同じ形
    Public Function SyutokuLine(ByVal schoolNo As String, ByVal kana As String) As String
        Return FirstOfThisMonth & ",21010," & schoolNo & "," & kana & ",試験　花子,4100520,2," & FirstOfThisMonth & ",250000,0,10000,260000,,1,1234567890,5678,123456789018,1000001,ﾄｳｷﾖｳﾄ,ﾁﾖﾀﾞｸ,ﾋﾄﾂﾊﾞｼ1,東京都,千代田区,一ツ橋１番,,,1000000"
    End Function

    'main の InitProc（画面定義とテーブルの読込）を、起動したばかりの空のテーブルに対して呼ぶ
    Public Sub LoadAsMain()
        ' Each call replaces the global lists with new objects, so lists from an earlier test are
        ' not reused.
        g_schoolList = New clsSchoolArrayList
        g_memberList = New clsMemberArrayList
        g_syutokuList = New clsSyutokuArrayList
        g_housyuList = New clsHousyuArrayList
        g_kisoList = New clsKisoArrayList
        g_syoyoList = New clsSyoyoArrayList
        ResetTableChange()
        ' InitProc is private to modAppControler, so it is reached by reflection and invoked with
        ' no instance and no arguments; if it is renamed, GetMethod returns Nothing and Invoke
        ' throws.
        GetType(modAppControler).GetMethod("InitProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub

    '入力画面の項目に値を入れる（名前が cbo で始まるものはコードで選ぶ）
    Public Sub Fill(ByVal screen As Form, ByVal ParamArray pairs As String())
        ' The arguments alternate control name then value, so an odd count makes pairs(i + 1) go
        ' past the end.
        For i As Integer = 0 To pairs.Length - 1 Step 2
            ' Find searches nested containers too, and (0) throws if no control has that name.
            Dim ctrl As Control = screen.Controls.Find(pairs(i), True)(0)
            If TypeOf ctrl Is ComboBox Then
                SetComboValue(ctrl, pairs(i + 1))
            Else
                ctrl.Text = pairs(i + 1)
            End If
        Next
    End Sub

    '届出一覧：学校、異動内容、令和の対象年月日（元号コード付き）を選んで一覧表示する
    Public Sub ListNotifications(ByVal list As frmTodokedeList, ByVal idoIndex As Integer, ByVal period As String)
        ' Index 0 picks the first school in the list.
        list.cboSchoolNo.SelectedIndex = 0
        list.cboIdoType.SelectedIndex = idoIndex
        list.cboTaisyouYearG.SelectedIndex = list.cboTaisyouYearG.FindString("令和")
        ' Mid is 1-based and skips the leading era digit, so "5070301" gives year "07", month "03"
        ' and day "01".
        list.txtTaisyouYearY.Text = Mid(period, 2, 2)
        ' Month and day are filled only when their boxes are enabled, so a year-only period such
        ' as NextYear also works.
        If list.txtTaisyouYearM.Enabled Then list.txtTaisyouYearM.Text = Mid(period, 4, 2)
        If list.txtTaisyouYearD.Enabled Then list.txtTaisyouYearD.Text = Mid(period, 6, 2)
        list.cmdList.PerformClick()
    End Sub

End Module
