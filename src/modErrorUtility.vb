Module modErrorUtility
	'''************************************************************************
	'''<NAME>modErrorUtility</NAME>
	'''************************************************************************
	Private Const CLASS_NAME As String = "modErrorUtility"
	
	'''************************************************************************
	'''<NAME>SaveError</NAME>
	'''エラー情報を保存する
	'''Public Sub SaveError( _
	'''	ByRef errObj As errObjType _
	''')
	''' <Param Name="errObj">エラーオブジェクト。エラー情報をセーブする。</Param>
	'''************************************************************************
	Public Sub SaveError(ByRef errObj As modPublic.errObjType)
		' Copies the current Err state so it is kept after cleanup calls in an error handler, and
		' can be re-raised later by ThrowError.
		errObj.Number = Err.Number
		errObj.Description = Err.Description
		errObj.HelpFile = Err.HelpFile
		errObj.HelpContext = Err.HelpContext
		errObj.Source = Err.Source
	End Sub

	'''************************************************************************
	'''<NAME>LoadError</NAME>
	'''エラー情報をロードする
	'''Public Sub LoadError( _
	'''	ByRef errObj As errObjType _
	''')
	''' <Param Name="errObj">エラーオブジェクト。エラー情報をロードする。</Param>
	'''************************************************************************
	Public Sub LoadError(ByRef errObj As modPublic.errObjType)
		' Writes the saved fields back into Err so a later Err.Raise can reuse them.
		Err.Number = errObj.Number
		Err.Description = errObj.Description
		Err.HelpFile = errObj.HelpFile
		Err.HelpContext = errObj.HelpContext
		Err.Source = errObj.Source
	End Sub

	'''************************************************************************
	'''<NAME>ThrowError</NAME>
	'''エラーを上位レベルにスローする
	'''Public Sub ThrowError( _
	'''	ByRef errObj As errObjType _
	''')
	''' <Param Name="errObj">エラーオブジェクト。上位レベルにスローするエラー情報。</Param>
	'''************************************************************************
	Public Sub ThrowError(ByRef errObj As modPublic.errObjType)
		' Restores the saved state first, because Err.Raise with only a number takes description,
		' source and help from the current Err values.
		LoadError(errObj)
		Err.Raise(Err.Number)
	End Sub

	'''************************************************************************
	'''<NAME>Exception</NAME>
	'''例外を発生する
	'''Public Sub Exception( _
	'''	ByVal errNumber As Integer _
	''')
	''' <Param Name="errNumber">エラー番号。発生する例外の番号を指定する。</Param>
	'''************************************************************************
	Public Sub Exception(ByVal errNumber As Integer)
		' Raises the given number with the current Err values, if any; the file routines use 9999
		' to report an error the user has already been shown.
		Err.Raise(errNumber)
	End Sub

End Module
