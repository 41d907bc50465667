Option Strict Off
Option Explicit On

'''************************************************************************
'''<NAME>modWinApiUtility</NAME>
''' Windows API（kernel32, user32, imm32）の呼び出し。
''' Mono には kernel32 が無いため、ドライブの問合せは System.IO で同じ答えを返す。
''' ドライブ文字のパス（"E:\"）は、プログラムのフォルダにある同名のフォルダ（"E:"）を
''' リムーバブルデバイスの媒体として扱う。
'''************************************************************************
Module modWinApiUtility

    Private Const INVALID_FILE_ATTRIBUTES As Integer = -1

    'KeyDownEditでカナ欄に入れる際の文字変換モード（StrConv）
    Public StrConvMode As Integer

    ''' <summary>
    ''' Remembers the last reading that was appended, so the same committed IME result is not
    ''' appended again when several key-down events follow one conversion; it is module-level, so it
    ''' is shared by every text box pair.
    ''' </summary>
    Private m_lastReading As String = ""

    Private Declare Function ImmGetContext Lib "imm32.dll" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Function ImmReleaseContext Lib "imm32.dll" (ByVal hWnd As IntPtr, ByVal hIMC As IntPtr) As Integer
    Private Declare Unicode Function ImmGetCompositionString Lib "imm32.dll" Alias "ImmGetCompositionStringW" (ByVal hIMC As IntPtr, ByVal dwIndex As Integer, ByVal lpBuf As Byte(), ByVal dwBufLen As Integer) As Integer
    ''' <summary>
    ''' Asks the IME for the reading (kana) of the string that was just committed, not for the kanji
    ''' text itself.
    ''' </summary>
    Private Const GCS_RESULTREADSTR As Integer = &H200

    'ドライブ文字のパスを、この機械のフォルダのパスにする（"E:\" → "E:"）
    Private Function ToLocalPath(ByVal drivePath As String) As String
        ' Backslashes become slashes and trailing slashes are dropped, so "E:\" becomes "E:" and
        ' "C:\data\" becomes "C:/data"; System.IO then resolves a bare "E:" as a relative folder
        ' name against the current directory.
        ToLocalPath = drivePath.Replace("\", "/").TrimEnd("/"c)
    End Function

    'ドライブの種類
    Public Function GetDriveType(ByVal drivePath As String) As Integer
        ' Only a bare drive letter such as "E:" counts as removable; "E:\sub" becomes "E:/sub",
        ' does not match, and is reported as fixed.
        If ToLocalPath(drivePath) Like "[A-Za-z]:" Then
            GetDriveType = API_DriveType.DRIVE_REMOVABLE
        Else
            GetDriveType = API_DriveType.DRIVE_FIXED
        End If
    End Function

    'エラーモードの設定（前のモードを返す）
    Public Function SetErrorMode(ByVal mode As Integer) As Integer
        ' The Static value starts at 0 and changes nothing outside this function, so the first
        ' call returns 0; SetErrorMode(1) then SetErrorMode(0) returns 0 and then 1.
        Static curMode As Integer
        SetErrorMode = curMode
        curMode = mode
    End Function

    'ファイル属性（媒体が無ければ -1）
    Public Function GetFileAttributes(ByVal filePath As String) As Integer
        Dim localPath As String = ToLocalPath(filePath)
        ' Folders count as present too, so a folder named "E:" reads as a medium in the drive.
        If System.IO.Directory.Exists(localPath) Or System.IO.File.Exists(localPath) Then
            GetFileAttributes = CInt(System.IO.File.GetAttributes(localPath))
        Else
            GetFileAttributes = INVALID_FILE_ATTRIBUTES
        End If
    End Function

    'ディスクの空き容量（失敗は 0）
    Public Function GetDiskFreeSpace(ByVal rootPath As String, ByRef sectorsPerCluster As Integer, ByRef bytesPerSector As Integer, ByRef numberOfFreeClusters As Integer, ByRef totalNumberOfClusters As Integer) As Integer
        ' Turns a relative folder such as "E:" into an absolute path, so it can be matched against
        ' drive root names.
        Dim fullPath As String = System.IO.Path.GetFullPath(ToLocalPath(rootPath))
        Dim found As System.IO.DriveInfo = Nothing
        ' Keeps the longest drive name that prefixes the path; with "/" and "/home/" both
        ' matching, "/home/" wins.
        For Each d As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            If fullPath.StartsWith(d.Name) And (found Is Nothing OrElse d.Name.Length > found.Name.Length) Then
                found = d
            End If
        Next d
        If found Is Nothing OrElse Not System.IO.Directory.Exists(fullPath) Then
            Return 0
        End If
        ' The fixed 8 × 512 gives 4096-byte clusters, matching the division below. For example,
        ' 10737418240 free bytes \ 4096 gives 2621440 clusters, and callers multiplying back get
        ' the byte count; counts above Integer.MaxValue are capped.
        sectorsPerCluster = 8
        bytesPerSector = 512
        numberOfFreeClusters = CInt(Math.Min(found.TotalFreeSpace \ 4096, Integer.MaxValue))
        totalNumberOfClusters = CInt(Math.Min(found.TotalSize \ 4096, Integer.MaxValue))
        Return 1
    End Function

    'システム設定（user32）。Mono には無いので何もせず 0 を返す
    Public Function SystemParametersInfo(ByVal uiAction As Integer, ByVal uiParam As Integer, ByVal pvParam As Boolean, ByVal fWinIni As Integer) As Integer
        SystemParametersInfo = 0
    End Function

    'ウィンドウを最前面に（user32）。Mono には無いので何もせず 0 を返す
    Public Function BringWindowToTop(ByVal hWnd As Object) As Integer
        BringWindowToTop = 0
    End Function

    '漢字入力欄のIMEの読みを、StrConvModeで変換してカナ欄に入れる
    'IMEが無い場合（imm32 の無い環境）は何もしない
    Public Sub KeyDownEdit(ByRef src As TextBox, ByRef dest As TextBox)
        Dim hIMC As IntPtr
        Dim size As Integer
        Try
            ' Without imm32 (as on Mono) the call throws instead of failing, so both exceptions
            ' mean there is no IME and nothing is done.
            hIMC = ImmGetContext(src.Handle)
        Catch ex As DllNotFoundException
            Exit Sub
        Catch ex As EntryPointNotFoundException
            Exit Sub
        End Try
        If hIMC = IntPtr.Zero Then Exit Sub

        ' With no buffer the call returns the byte length needed; the text is UTF-16, two bytes
        ' per character.
        size = ImmGetCompositionString(hIMC, GCS_RESULTREADSTR, Nothing, 0)
        If size > 0 Then
            Dim buf(size - 1) As Byte
            ImmGetCompositionString(hIMC, GCS_RESULTREADSTR, buf, size)
            Dim reading As String = System.Text.Encoding.Unicode.GetString(buf)
            If reading <> m_lastReading Then
                m_lastReading = reading
                dest.Text &= StrConv(reading, StrConvMode)
            End If
        End If
        ' This is reached only after a non-zero context was obtained; the earlier exits hold
        ' nothing to release.
        Call ImmReleaseContext(src.Handle, hIMC)
    End Sub

End Module
