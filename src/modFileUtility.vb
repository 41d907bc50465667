''' <summary>
''' Reads and writes comma-separated files, builds paths, and inspects drive roots and folders.
''' LoadCsvFile and WriteCsvFile open a file by number under an exclusive share lock and turn each
''' line into a string array or back. On failure they save the error through modErrorUtility and
''' close the file. For known file errors they show a user message and raise error 9999; any other
''' error is rethrown unchanged. IsPermmitFileOnly scans a drive root and returns a status code,
''' which GetIdoType and GetFileName turn into a label and a file name, and DiskTypeCDR writes
''' g_diskCreateData through WriteCsvFile to a path the user picks.
''' </summary>
Module modFileUtility
    '''************************************************************************
    '''<NAME>modFileUtility</NAME>
    '''************************************************************************
    Private Const CLASS_NAME As String = "modFileUtility"

    '''************************************************************************
    '''<NAME>LoadCsvFile</NAME>
    '''ファイルの内容を配列に読み込む
    '''Public Function LoadCsvFile( _
    '''   ByVal pathName As String _
    ''') As Collection
    Public Function LoadCsvFile(ByVal pathName As String) As Collection

        Dim loadArrayList As Collection
        Dim src As String
        Dim cols As Object
        Dim errObj As modPublic.errObjType
        Dim fileNumber As Short

        ' Each element added below is one line's field array; the Collection is 1-based, matching
        ' the 1 to Count loop in WriteCsvFile.
        loadArrayList = New Collection

        On Error GoTo catch_err

        ' The handler closes the file only when this number is nonzero; LockReadWrite keeps other
        ' processes from opening the file while it is read.
        fileNumber = FreeFile()
        FileOpen(fileNumber, pathName, OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)

        Do While Not EOF(fileNumber)
            src = LineInput(fileNumber)
            ' Split breaks at every comma with no quote handling, so the line a,"b,c" yields the
            ' three fields a, "b and c".
            cols = Split(src, ",")
            loadArrayList.Add(cols)
        Loop
        FileClose(fileNumber)

        LoadCsvFile = loadArrayList
        loadArrayList = Nothing
        Exit Function

' Errors raised inside this handler are not caught here and go to the caller.
catch_err:

       ''* エラーの保存
        Call modErrorUtility.SaveError(errObj)

       ''* リソースの解放
        If Not (fileNumber = 0) Then
            FileClose(fileNumber)
        End If

       ''* エラーのスロー
        Select Case errObj.Number
            ' For each listed error number the user is shown a message, naming the path where one
            ' is passed, and then error 9999 is raised. Case Else instead rethrows the saved error
            ' with its own number.
            Case 53   '''* ファイルが見つかりません
                Call modMessageControler.CallUserMsg("UC_FILE_IS_NOT_FOUND", _
                                                      pathName)
            Case 68   '''* デバイスは準備が出来ていません
                Call modMessageControler.CallUserMsg("UC_DEVICE_IS_NOT_PREPARED")
            Case 70   '''* アクセスが拒否されています
                Call modMessageControler.CallUserMsg("UC_CAN'T_DISK_READ", _
                                                      pathName)
            Case 71   '''* ディスクが準備できていません。
                Call modMessageControler.CallUserMsg("UC_DISK_IS_NOT_PREPARED")
            Case 75   '''* パス名またはファイル名が不正です。
                Call modMessageControler.CallUserMsg("UC_PATHNAME_IS_INVALID", _
                                                       pathName)
            Case 76   '''* パスが見つかりません。
                Call modMessageControler.CallUserMsg("UC_PATH_IS_NOT_FOUND", _
                                                      pathName)
            Case Else
                Call modErrorUtility.ThrowError(errObj)

        End Select

        ' Raising 9999 here hands the failure to the caller, so no collection is returned for
        ' these errors.
        Call modErrorUtility.Exception(9999)
        loadArrayList = Nothing
        Exit Function

    End Function

    '''************************************************************************
    '''<NAME>WriteCsvFile</NAME>
    '''ファイルの内容を書き込む
    '''Public Sub WriteCsvFile( _
    '''   ByVal pathName As String, _
    '''    ByVal recArrayList As Collection _
    ''')
    '''************************************************************************
    Public Sub WriteCsvFile(ByVal pathName As String, _
                                ByVal recArrayList As Collection)

        Dim fileNumber As Short
        Dim buffer As String
        Dim record As Object
        Dim errObj As modPublic.errObjType

        On Error GoTo catch_err

        fileNumber = FreeFile()
        ' OpenMode.Output creates the file or truncates an existing one, and lines printed before
        ' an error stay in the file.
        FileOpen(fileNumber, pathName, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

        For i = 1 To recArrayList.Count
            record = recArrayList.Item(i)
            buffer = Join(record, ",")
            PrintLine(fileNumber, buffer)
        Next i

        FileClose(fileNumber)
        Exit Sub

catch_err:

       ''* エラーの保存
        Call modErrorUtility.SaveError(errObj)

       ''* リソースの解放
        If Not (fileNumber = 0) Then
            FileClose(fileNumber)
        End If

       ''* エラーのスロー
        Select Case errObj.Number
            ' Error 5 has a case only here, not in LoadCsvFile.
            Case 5    '''* まだ利用されています
                Call modMessageControler.CallUserMsg("UC_CAN'T_DISK_REWRITE", pathName)
            Case 53   '''* ファイルが見つかりません
                Call modMessageControler.CallUserMsg("UC_FILE_IS_NOT_FOUND", _
                                                      pathName)
            Case 68   '''* デバイスは準備が出来ていません
                Call modMessageControler.CallUserMsg("UC_DEVICE_IS_NOT_PREPARED")
            Case 70   '''* アクセスが拒否されています
                Call modMessageControler.CallUserMsg("UC_CAN'T_DISK_WRITE", pathName)
            Case 71   '''* ディスクが準備できていません。
                Call modMessageControler.CallUserMsg("UC_DISK_IS_NOT_PREPARED")
            Case 75   '''* パス名またはファイル名が不正です。
                Call modMessageControler.CallUserMsg("UC_ACCESS_IS_INVALID", _
                                                      pathName)
            Case 76   '''* パスが見つかりません。
                Call modMessageControler.CallUserMsg("UC_PATH_IS_NOT_FOUND", _
                                                      pathName)
            Case Else
                Call modErrorUtility.ThrowError(errObj)
        End Select

        Call modErrorUtility.Exception(9999)

    End Sub

    '''************************************************************************
    '''<NAME>ToFilePath</NAME>
    '''ファイルパスとファイル名を足して
    '''フルパスを返す
    '''Public Function ToFilePath( _
    '''   ByVal filePath As String, _
    '''   ByVal fileName As String _
    ''') As String
    '''************************************************************************
    Public Function ToFilePath(ByVal filePath As String, _
                                ByVal fileName As String) As String

        ' "C:\data" with "a.csv" and "C:\data\" with "a.csv" both give "C:\data\a.csv"; an empty
        ' filePath gives "\a.csv".
        If Right(filePath, 1) <> "\" Then
            ToFilePath = filePath & "\" & fileName

        Else
            ToFilePath = filePath & fileName

        End If
    End Function

	'''************************************************************************
	'''<NAME>GetIdoType</NAME>
	'''処理区分取得
	'''Public Function GetIdoType
	''' <Param Name="driveType">ドライブの種類。</Param>
	'''************************************************************************
	Public Function GetIdoType(ByVal driveType As String) As String
		' Nothing is returned for codes 4 to 7; each call rescans the drive.
		GetIdoType = Nothing
		Select Case modFileUtility.IsPermmitFileOnly(driveType)
			Case 0
				GetIdoType = "資格取得報告"
			Case 1
				GetIdoType = "標準報酬月額改定届"
			Case 2
				GetIdoType = "標準報酬基礎届"
			Case 3
				GetIdoType = "賞与等支給報告"
		End Select
	End Function

	'''************************************************************************
	'''<NAME>GetFileName</NAME>
	'''ファイル名称取得
	'''Public Function GetFileName
	''' <Param Name="driveId">ドライブID。</Param>
	'''************************************************************************
	Public Function GetFileName(ByVal driveId As String) As String
		GetFileName = Nothing
		' Same codes as GetIdoType, so code 2 gives KISO.CSV here and the third label there; the
		' names are the ones IsPermmitFileOnly checks for.
		Select Case modFileUtility.IsPermmitFileOnly(driveId)
			Case 0
				GetFileName = "SYUTOKU.CSV"
			Case 1
				GetFileName = "HOUSYU.CSV"
			Case 2
				GetFileName = "KISO.CSV"
			Case 3
				GetFileName = "SYOYO.CSV"
		End Select
	End Function
	
	'''===================================================
	'''FUNCTION： 	IsFolder
	'''			対象のフォルダ検索を行う
	'''			フォルダが存在している場合にはTrue
	'''INPUT： 	diskId ... ドライブID（小文字）
	'''===================================================
	Public Function IsFolder(ByVal diskId As String) As Boolean
        Dim folderPath As String

        folderPath = diskId & ":\"

        ' Dir with FileAttribute.Directory also returns plain files, so each entry is checked with
        ' GetAttr; the parameterless Dir() below continues this same enumeration, so no other Dir
        ' call may run inside the loop.
        Dim dirName As String = Dir(folderPath, FileAttribute.Directory)
        Do While Not dirName = ""

            If (GetAttr(folderPath & dirName) And FileAttribute.Directory) = FileAttribute.Directory Then
                Return True
            End If

            dirName = Dir()

        Loop

        ' Reached for an empty root or one holding only files.
        Return False
    End Function

    ''' <summary>
    ''' Status of the drive root: 0 to 3 when it holds exactly one non-system, visible file named
    ''' SYUTOKU.CSV, HOUSYU.CSV, KISO.CSV or SYOYO.CSV (case ignored), 7 when that file is hidden, 5
    ''' for any other single name, 6 when a second non-system file or any non-system folder exists,
    ''' and 4 when nothing counts. Errors from GetFiles or GetDirectories are not handled and reach
    ''' the caller.
    ''' </summary>
    Public Function IsPermmitFileOnly(ByVal diskId As String) As Short
		Dim FileCount As Integer = 0
        IsPermmitFileOnly = 4
        Dim di As New System.IO.DirectoryInfo(diskId & ":\")

        'フォルダ内のファイルを列挙する
        Dim aryFi As System.IO.FileInfo() = di.GetFiles("*.*", System.IO.SearchOption.TopDirectoryOnly)
        Dim fi As System.IO.FileInfo
        For Each fi In aryFi
          ' Hidden files are counted too, so a hidden second file still gives 6.
          If (fi.Attributes And IO.FileAttributes.System) <> IO.FileAttributes.System Then
			FileCount = FileCount + 1
				' ファイルが 1件だけの場合
				If FileCount = 1 Then
					' Only the first counted file is name-checked; the second jumps straight to 6,
					' so SYUTOKU.CSV plus README.TXT gives 6 in either order.
					Select Case String.Equals(fi.Name, "SYUTOKU.CSV", System.StringComparison.OrdinalIgnoreCase)
					Case True
						If (fi.Attributes And IO.FileAttributes.Hidden) <> IO.FileAttributes.Hidden Then
							IsPermmitFileOnly = 0
						Else
							IsPermmitFileOnly = 7 'ファイルに隠し属性がある場合
							GoTo ExitFunction
						End If
					Case False
						Select Case String.Equals(fi.Name, "HOUSYU.CSV", System.StringComparison.OrdinalIgnoreCase)
						Case True
							If (fi.Attributes And IO.FileAttributes.Hidden) <> IO.FileAttributes.Hidden Then
								IsPermmitFileOnly = 1
							Else
								IsPermmitFileOnly = 7 'ファイルに隠し属性がある場合
								GoTo ExitFunction
							End If
						Case False
							Select Case String.Equals(fi.Name, "KISO.CSV", System.StringComparison.OrdinalIgnoreCase)
							Case True
								If (fi.Attributes And IO.FileAttributes.Hidden) <> IO.FileAttributes.Hidden Then
									IsPermmitFileOnly = 2
								Else
									IsPermmitFileOnly = 7 'ファイルに隠し属性がある場合
									GoTo ExitFunction
								End If
							Case False
								Select Case String.Equals(fi.Name, "SYOYO.CSV", System.StringComparison.OrdinalIgnoreCase)
								Case True
									If (fi.Attributes And IO.FileAttributes.Hidden) <> IO.FileAttributes.Hidden Then
										IsPermmitFileOnly = 3
									Else
										IsPermmitFileOnly = 7 'ファイルに隠し属性がある場合
										GoTo ExitFunction
									End If
								' Any other name, even another .CSV, gives 5.
								Case Else					  'CSVファイル以外のファイル
									IsPermmitFileOnly = 5
								End Select
							End Select
						End Select
					End Select
				Else						'ファイルが2件以上存在する場合
					IsPermmitFileOnly = 6
					GoTo ExitFunction
				End If
			End If
        Next fi

        'フォルダ内のフォルダを列挙する
        Dim aryDi As System.IO.DirectoryInfo() = di.GetDirectories("*", System.IO.SearchOption.TopDirectoryOnly)
        Dim subDi As System.IO.DirectoryInfo
        ' A folder overrides codes set above: KISO.CSV plus one non-system folder gives 6, not 2.
        For Each subDi In aryDi
           If (subDi.Attributes And IO.FileAttributes.System) <> IO.FileAttributes.System Then
				IsPermmitFileOnly = 6	   'ドライブ内にフォルダが存在する場合
                Exit Function
            End If
		Next subDi

ExitFunction:
	End Function
	
		'''===================================================
		'''FUNCTION： 	IsFile
		'''			対象のファイル検索を行う
		'''INPUT： 	PathName ファイルパス
		'''===================================================
	Public Function IsFile(ByVal pathName As String) As Boolean
        Dim fileName As String

        ' FileAttribute.Normal skips directories and hidden or system files, so those paths give
        ' False; a wildcard path gives True when any file matches.
        fileName = Dir(pathName, FileAttribute.Normal)
        If (fileName = "") Then
            Return False
        End If

        Return True

    End Function

    '''===================================================
    '''FUNCTION：    IsDirectory
    '''			対象のディレクトリ検査を行う 
    '''INPUT： 	PathName ファイルパス
    '''OUTPUT：    DirName ディレクトリ名
    '''===================================================
	Public Function IsDirectory(ByVal pathName As String, ByRef dirName As String) As Boolean
        ' pathName must end in a separator, because GetAttr gets pathName joined directly to each
        ' name: C:\work\ with entry data checks C:\work\data.
        Dim _dirName As String = Dir(pathName, FileAttribute.Directory)
        Do While Not _dirName = ""

            If (GetAttr(pathName & _dirName) And FileAttribute.Directory) = FileAttribute.Directory Then
                ' dirName is only compared, never assigned; the first directory entry equal to it
                ' returns True.
                If dirName = _dirName Then
                   Return True

                End If
            End If

            _dirName = Dir()

        Loop

        Return False
	End Function

    '''************************************************************************
    '''<NAME>DiskTypeCDR</NAME>
    '''CDRディスク書込
    '''Public Function DiskTypeCDR(ByRef dlg As SaveFileDialog, ByVal fileName As String) As Boolean
    '''************************************************************************
    Public Function DiskTypeCDR(ByRef dlg As SaveFileDialog, ByVal fileName As String) As Boolean

        Dim selectFileName As String = "" 'ファイル名取得
        Dim okNg As Integer ' ダイアログメッセージ
		Dim result As Boolean = False		

        With dlg
            ' The dialog opens at the root of the drive whose letter GetDriveID(2) returns, and
            ' OverwritePrompt asks before an existing file is replaced.
            .InitialDirectory = modCommonUtility.GetDriveID(2) & ":\"
            .OverwritePrompt = True
            .FileName = fileName
            .Filter = "テキストファイル(*.csv)|*.csv"

            ' From here any runtime error, including the 9999 or rethrown error from WriteCsvFile,
            ' lands at catch_err and returns False.
            On Error GoTo catch_err

            If .ShowDialog() = DialogResult.OK Then
                Do
                    ' Re-shows the dialog until the chosen file's name is the required file name,
                    ' compared case-insensitively, so only the folder can change. Cancel creates nothing.
                    If StrComp(fileName, System.IO.Path.GetFileName(.FileName), CompareMethod.Text) <> 0 Then
                        okNg = modMessageControler.CallUserMsg("UC_INVALID_FILENAME", _
                                                            "「" & fileName & "」")
                        If .ShowDialog() <> DialogResult.OK Then Return False
                    End If
                Loop While StrComp(fileName, System.IO.Path.GetFileName(.FileName), CompareMethod.Text) <> 0
                selectFileName = .FileName
                result = True
            Else
                result = False
            End If
        End With
		 
        ' Only a confirmed path is written; g_diskCreateData must already hold records that Join
        ' accepts.
        If result Then
            Call modFormControler.SetHourGlass()
            Call modFileUtility.WriteCsvFile(selectFileName, g_diskCreateData)
            result = True
        End If
		Return result

catch_err:
		Return False
    End Function

	'''************************************************************************
	'''<NAME>IsSetDisk</NAME>
	'''ディスク装置が使用できるかどうか調べる
	'''Public Function IsSetDisk( _
	'''   ByVal driveName As String _
	''') As Boolean
	''' <Param Name="driveName">ドライブ名</Param>
	'''************************************************************************
    Public Function IsSetDisk(ByVal driveName As String) As Boolean

        ' With =, Nothing compares equal to an empty string, so both Nothing and "" return False.
        If driveName = Nothing Then
            Return False
        End If

        Dim drivePath As String = driveName & ":\"
        Dim stat As Integer
        Dim errorMode As Integer
        Dim attrib As Integer


        ' Only removable and CD-ROM drives are probed; every other drive type, including one with
        ' no root directory, returns True.
        stat = modWinApiUtility.GetDriveType(drivePath)

        ' 準備がされていないデバイスの場合のGetFileAttributesの発行を回避
        If stat = modPublic.API_DriveType.DRIVE_REMOVABLE Or _
           stat = modPublic.API_DriveType.DRIVE_CDROM Then

            ' 準備がされていないデバイスでGetFileAttributesを発行した場合、
            ' OSが「ドライブの準備が出来ていません」というエラーメッセージを表示するので、
            ' それを回避するために、SetErrorMode呼び出し
            errorMode = modWinApiUtility.SetErrorMode(modPublic.API_ErrorMode.SEM_FAILCRITICALERRORS)
            ' SEM_FAILCRITICALERRORS, set just before, makes probing an empty drive fail quietly,
            ' and the mode goes back to SEM_NORMAL after either result.
            attrib = modWinApiUtility.GetFileAttributes(drivePath)

            ' &HFFFFFFFF is the Integer -1 that GetFileAttributes returns on failure; any failure
            ' gives False, whatever Err.LastDllError holds.
            If attrib = &HFFFFFFFF Then
                Select Case Err.LastDllError
                    Case modPublic.API_ErrorCode.ERROR_NOT_READY, _
                         modPublic.API_ErrorCode.ERROR_GEN_FAILURE

                        'NOP

                End Select
                IsSetDisk = False
            Else
                IsSetDisk = True

            End If

            ' ErrorModeをフラグ0にリセット
            errorMode = modWinApiUtility.SetErrorMode(modPublic.API_ErrorMode.SEM_NORMAL)
        Else
            ' ドライブがリムーバブルディスクで無い場合（FDD, CDROMでない場合）、常にTrueにする。
            ' このままの場合、USB等のエラーが発生するので、要注意。
            IsSetDisk = True
        End If
    End Function

	'''************************************************************************
	'''<NAME>GetUsedDiskSpace</NAME>
	'''ドライブの使用量を取得
	'''Public Function GetUsedDiskSpace(ByVal driveName As String) As Long
	''' <Param Name="driveName">ドライブ名称。</Param>
	'''************************************************************************
	Public Function GetUsedDiskSpace(ByVal driveName As String) As Long
		Dim lpszDrive As String
		Dim lpSectorsPerCluster As Integer
		Dim lpBytesPerSector As Integer
		Dim lpNumberOfFreeClusters As Integer
		Dim lpTotalNumberOfClusters As Integer
		Dim retcode As Integer
		Dim usedSpace As Object
		Dim totalSpace As Object

		lpszDrive = driveName & ":\"

		retcode = modWinApiUtility.GetDiskFreeSpace( _
					lpszDrive, _
					lpSectorsPerCluster, _
					lpBytesPerSector, _
					lpNumberOfFreeClusters, _
					lpTotalNumberOfClusters)

		' usedSpace holds the free bytes; CDec makes the product Decimal. With 8 sectors per
		' cluster, 512 bytes per sector, 1,000,000 total and 250,000 free clusters: total
		' 4,096,000,000, free 1,024,000,000, result 3,072,000,000.
		usedSpace = CDec(lpSectorsPerCluster) * lpBytesPerSector * lpNumberOfFreeClusters
		totalSpace = CDec(lpSectorsPerCluster) * lpBytesPerSector * lpTotalNumberOfClusters

		' Used bytes are total minus free, as a Long so that disks over 2 GB fit.
		GetUsedDiskSpace = CLng(totalSpace) - CLng(usedSpace)

	End Function

	'''===================================================
	'''FUNCTION： 	IsExistReport
	'''			雛形のテンプレートチェック
	'''===================================================
	Public Function IsExistReport() As Boolean
		Dim dirName As String
		Dim fileName As String

		' The template folder sits under the running application's folder.
		dirName = My.Application.Info.DirectoryPath & "\template\"

        fileName = Dir(dirName, FileAttribute.Normal)

		Do While Not fileName = ""
			' The name must match exactly; Dir with FileAttribute.Normal does not list hidden or
			' system files, so such a template is not found.
			If fileName = "送付状.xls" Then
				Return True
			End If
			
			fileName = Dir()
		Loop
		
		Return False
	End Function

    '''************************************************************************
    '''<NAME>GetAppDataPath</NAME>
    '''アプリケーションデータフォルダのパスを取得
    ''' <returns>アプリケーションデータフォルダのパス</returns>
    '''************************************************************************
    Public Function GetAppDataPath() As String
        ' Returns the current user's local, non-roaming application data folder, with no subfolder
        ' appended.
        Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    End Function

End Module
