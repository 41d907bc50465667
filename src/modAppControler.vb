' Runs the application's start and end. main refuses a second instance, shows the splash form and
' runs InitProc to load the screen definitions, six table files and the help path. It then shows
' frmMain modally until that form closes. AppQuit is the shutdown path: it disposes the other open
' forms, runs EndProc to clear the shared globals and stop hProcess, and ends the process.
' IsSchoolRegist only reflects g_schoolList as of the last SetSchoolRegist call.
Option Strict Off
Option Explicit On

Module modAppControler
    Private Const CLASS_NAME As String = "modAppControler"
  
    ''' <summary>
    ''' Written by SetSchoolRegist and read by IsSchoolRegist; it stays False until SetSchoolRegist
    ''' first runs.
    ''' </summary>
    Private m_isSchoolRegist As Boolean

    Public Sub main()
        'UPGRADE_WARNING: オブジェクト EndApp の範囲を判断できませんでした。詳細については、次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"' をクリックしてください。
        On Error GoTo errorHandler
        '二重起動を許さない
        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            Dim tmp As Integer
            tmp = modMessageControler.CallUserMsg("UC_ALREADY_APP_OPEN", "", "", "")
            End
        End If
        '起動画面
        frmSplash.Show()
        frmSplash.Refresh()
        '一般的なその他の初期処理（画面情報検索、コード表読込など）
        Call InitProc()
        'なぜか、初回次画使用後実行する手続き
        Dim tmpfrmAbout As New frmAbout
        tmpfrmAbout.WindowState = FormWindowState.Minimized
        tmpfrmAbout.Show(frmMain)
        tmpfrmAbout.Visible = False
        tmpfrmAbout.Close()
        'フォームにカーソル適用
        Call modFormControler.SetHourGlass()
        '起動画面を閉じる
        frmSplash.Close()
        ''コンパイル環境でファームのプロパティ「表示」非表示になっているため
        ''ProperyGrid以外に、一つのフォームにする必要があるかと考慮し
        frmMain.Visible = False
        frmMain.ShowDialog()
        Exit Sub
errorHandler:
        Call CallSysErrMsg(CLASS_NAME, "main", "重度のエラーが発生しました。")
        End
    End Sub
    ''' <summary>
    ''' アプリケーション終了制御.
    ''' </summary>
    Public Sub AppQuit(ByRef frmObj As Form)

        Dim tmpfrm As Form
        Dim tmpfrmCol As ArrayList

        On Error GoTo errorHandler

        'Windowsフォーム用コレクション定義
        tmpfrmCol = New ArrayList(Application.OpenForms)
        ' Application.OpenForms is copied into a separate list first, because closing forms while
        ' enumerating the live collection would change it under the loop.
        For Each tmpfrm In tmpfrmCol
            If Not tmpfrm Is frmObj Then
                tmpfrm.Dispose()
                tmpfrm.Close()
            End If
        Next

        ' EndProc runs after the other forms are gone and before End, which terminates the
        ' process, so no later line in this method executes.
        Call EndProc()

        'UPGRADE_WARNING: オブジェクト EndApp の範囲を判断できませんでした。詳細については、次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"' をクリックしてください。
        End
        Exit Sub
errorHandler:
        Call CallSysErrMsg(CLASS_NAME, "AppQuit", "重度のエラーが発生しました。")
        End
    End Sub

    ''' <summary>
    ''' Called once from main while the splash shows. The screen definitions load before the six
    ''' table files, whose paths are relative to the current directory. The help provider is then
    ''' pointed at HELP.chm in the startup folder.
    ''' </summary>
    Private Sub InitProc()

        'do somthing
        Dim tmp As Long
        tmp = SystemParametersInfo(4107, -1, False, 3)

        'フォーム定義ファイル読込
        Call LoadScreenInfo()

        'テーブルデータファイルを読み込む
        Call LoadTableData("data\SchoolTable.dat")
        Call LoadTableData("data\MemberTable.dat")
        Call LoadTableData("data\SyutokuTable.dat")
        Call LoadTableData("data\HousyuTable.dat")
        Call LoadTableData("data\KisoTable.dat")
        Call LoadTableData("data\SyoyoTable.dat")
        g_helpProvider.HelpNamespace = Application.StartupPath() & "\HELP.chm"

    End Sub

    Private Sub EndProc()

        'do somthing
        g_schoolScreen = Nothing
        g_memberScreen = Nothing
        g_memberListScreen = Nothing
        g_todokedeListScreen = Nothing
        g_syutokuScreen = Nothing
        g_housyuScreen = Nothing
        g_kisoScreen = Nothing
        g_syoyoScreen = Nothing
        g_diskListScreen = Nothing
        g_diskScreen = Nothing
        g_diskCheckScreen = Nothing
        g_daihyouRecordScreen = Nothing
        g_topSyutokuRecordScreen = Nothing
        g_topHousyuRecordScreen = Nothing
        g_topKisoRecordScreen = Nothing
        g_topSyoyoRecordScreen = Nothing
        g_kisoRecordScreen = Nothing
        g_syoyoRecordScreen = Nothing
        g_lastRecordScreen = Nothing
        g_daihyouRecordScreen = Nothing

        g_diskCheckErrorData = Nothing

        g_schoolList = Nothing
        g_memberList = Nothing
        g_syutokuList = Nothing
        g_housyuList = Nothing
        g_kisoList = Nothing
        g_syoyoList = Nothing

        g_AlreadyDiskCreateData = Nothing
        g_reportData = Nothing
        g_selectSchoolNo = Nothing
        g_diskCreateData = Nothing
        g_diskListData = Nothing

        g_schoolRecord = Nothing
        g_memberRecord = Nothing
        g_syutokuRecord = Nothing
        g_housyuRecord = Nothing
        g_kisoRecord = Nothing
        g_syoyoRecord = Nothing

        ' hProcess is checked for Nothing first, and Kill is only called when the process has not
        ' already exited.
        If Not IsNothing(hProcess) Then
            If hProcess.HasExited = False Then
                hProcess.Kill()
            End If
        End If
        Call ResetHourGlass()

    End Sub
    ''' <summary>
    ''' 登録状態を記録するために
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetSchoolRegist()
        If g_schoolList.IsEmpty Then
            m_isSchoolRegist = False
        Else
            m_isSchoolRegist = True
        End If
    End Sub
    ''' <summary>
    ''' 登録済みか
    ''' </summary>
    ''' <returns>True：はい　False：いいえ</returns>
    ''' <remarks></remarks>
    Public Function IsSchoolRegist() As Boolean
        IsSchoolRegist = m_isSchoolRegist
    End Function
    ''' <summary>
    ''' バージョン番号の表示
    ''' </summary>
    ''' <returns>バージョン番号文字列</returns>
    ''' <remarks></remarks>
    Public Function GetAppVersion1() As String
        GetAppVersion1 = DoFormat(My.Application.Info.Version.Major, "{0:D1}") & _
                        DoFormat(My.Application.Info.Version.Minor, "{0:D2}") & _
                        DoFormat(My.Application.Info.Version.Revision, "{0:D4}")
    End Function

    ''' <summary>
    ''' バージョン番号の表示
    ''' </summary>
    ''' <returns>バージョン番号文字列</returns>
    ''' <remarks></remarks>
    Public Function GetAppVersion2() As String
        GetAppVersion2 = "Version " & DoFormat(My.Application.Info.Version.Major, "{0:D1}") & _
                        "." & DoFormat(My.Application.Info.Version.Minor, "{0:D2}") & _
                        "." & DoFormat(My.Application.Info.Version.Revision, "{0:D4}")
    End Function

End Module
