' Builds the records for a report disk and writes the disk out. CreateTodokedeRecord selects one
' school's rows from g_diskListData by notification type, reshapes each into the layout for its
' code and appends it to g_diskCreateData. GetSchoolDataForReport adds a summary row for that
' school to m_schoolData, and CreateLastRecord appends a closing count record. OutputDiskData
' picks the output file name for the type chosen in cboIdoCode and writes through DiskTypeCDR. On
' success, IntoDiskCreateYear stamps the creation date on the records in g_AlreadyDiskCreateData
' and saves their table file.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmDiskList
    Inherits System.Windows.Forms.Form

	Private Sub msgMemberList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msgMemberList.KeyDown
		
		' Only Enter is marked handled; other keys keep their normal grid behaviour.
		If e.KeyCode = Keys.Return Then
			e.Handled = True
		End If
		
	End Sub
	
	Private Sub msgMemberList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles msgMemberList.RowPrePaint
		' Clears the Focus flag from the paint parts so no focus rectangle is drawn on any row,
		' while every other part paints as usual.
		e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
	End Sub
	
	''' <summary>
	''' Returns the number of records appended to g_diskCreateData for schoolNo, which equals the
	''' count of rows selected for idotype. taisyouGym is passed on only for the three types that
	''' use GetSelectDataOfItem2. An idotype outside the four cases leaves iData as the new empty
	''' Collection.
	''' </summary>
	Private Function CreateTodokedeRecord(ByVal idotype As String, ByVal schoolNo As String, Optional ByVal taisyouGym As String = "") As Integer
        Dim iRecord As Object = Nothing
        Dim reportRecord() As String = Nothing
        Dim j As Integer
		Dim iData As New Collection
		Dim cnt As Integer
        Dim rec As New clsSchoolRecord
        Dim headerRec(3) As String
		
		Select Case idotype
			
			Case "21010"
				iData = GetSelectDataOfItem2(schoolNo, taisyouGym, 1, 23, g_diskListData)
				
			Case "21110"
				iData = GetSelectDataOfItem2(schoolNo, taisyouGym, 1, 21, g_diskListData)
				
			Case "21120"
				iData = GetSelectDataOfItem1(schoolNo, 1, g_diskListData)
				
			Case "21140"
				iData = GetSelectDataOfItem2(schoolNo, taisyouGym, 1, 9, g_diskListData)
				
		End Select
		
		cnt = 0
		For j = 1 To iData.Count
			cnt = cnt + 1
			iRecord = iData.Item(j)
			' The layout is chosen by each row's own code in field 0, not by idotype, so the 21010
			' selection may yield rows coded 21020 or 21030, which share one layout.
			Select Case iRecord(0)
				
				Case "21010", "21020", "21030"
					' One slot shorter than the source; field 12 is overwritten with "1" whatever
					' the source held.
					ReDim reportRecord(UBound(iRecord) - 1)
					reportRecord(0) = iRecord(0)
					reportRecord(1) = iRecord(1)
					reportRecord(2) = iRecord(2)
					reportRecord(3) = iRecord(3)
					reportRecord(4) = iRecord(4)
					reportRecord(5) = iRecord(5)
					reportRecord(6) = iRecord(6)
					reportRecord(7) = iRecord(7)
					reportRecord(8) = iRecord(8)
					reportRecord(9) = iRecord(9)
					reportRecord(10) = iRecord(10)
					reportRecord(11) = iRecord(11)
					reportRecord(12) = "1"
					reportRecord(13) = iRecord(13)
					reportRecord(14) = iRecord(14)
					reportRecord(15) = iRecord(15)
					reportRecord(16) = iRecord(16)
					reportRecord(17) = iRecord(17)
					reportRecord(18) = iRecord(18)
					reportRecord(19) = iRecord(19)
					reportRecord(20) = iRecord(20)
					reportRecord(21) = iRecord(21)
					reportRecord(22) = iRecord(22)
					
				Case "21110"
					' Fields 1 and 2 are joined into one, so each later field moves down one slot,
					' e.g. source field 20 lands in slot 19, and the array is two slots shorter
					' than the source.
					ReDim reportRecord(UBound(iRecord) - 2)
					reportRecord(0) = iRecord(0)
					reportRecord(1) = iRecord(1) & iRecord(2) '所属所当連記
					reportRecord(2) = iRecord(3)
					reportRecord(3) = iRecord(4)
					reportRecord(4) = iRecord(5)
					reportRecord(5) = iRecord(6)
					reportRecord(6) = iRecord(7)
					reportRecord(7) = iRecord(8)
					reportRecord(8) = iRecord(9)
					reportRecord(9) = iRecord(10)
					reportRecord(10) = iRecord(11)
					reportRecord(11) = iRecord(12)
					reportRecord(12) = iRecord(13)
					reportRecord(13) = iRecord(14)
					reportRecord(14) = iRecord(15)
					reportRecord(15) = iRecord(16)
					reportRecord(16) = iRecord(17)
					reportRecord(17) = iRecord(18)
					reportRecord(18) = iRecord(19)
					reportRecord(19) = iRecord(20)
					
				Case "21120"
					ReDim reportRecord(UBound(iRecord) - 1)
					reportRecord(0) = iRecord(0)
					reportRecord(1) = iRecord(1) & iRecord(2) '所属所当連記
					reportRecord(2) = iRecord(3)
					reportRecord(3) = iRecord(4)
					reportRecord(4) = iRecord(5)
					reportRecord(5) = iRecord(6)
					reportRecord(6) = iRecord(7)
					reportRecord(7) = iRecord(8)
					reportRecord(8) = iRecord(9)
					reportRecord(9) = iRecord(10)
					reportRecord(10) = iRecord(11)
					reportRecord(11) = iRecord(12)
					reportRecord(12) = iRecord(13)
					reportRecord(13) = iRecord(14)
					reportRecord(14) = iRecord(15)
					reportRecord(15) = iRecord(16)
					reportRecord(16) = iRecord(17)
					' A field 18 that IsNullStr reports as empty is written as "00000".
					If IsNullStr(iRecord(18)) Then
						
						reportRecord(17) = "00000"
					Else
						reportRecord(17) = iRecord(18)
					End If
					reportRecord(18) = iRecord(19)
					
				Case "21140"
					ReDim reportRecord(UBound(iRecord) - 2)
					reportRecord(0) = iRecord(0)
					reportRecord(1) = iRecord(1) & iRecord(2) '所属所当連記
					reportRecord(2) = iRecord(3)
					reportRecord(3) = iRecord(4)
					reportRecord(4) = iRecord(5)
					reportRecord(5) = iRecord(6)
					' A "1" in field 7 is written as "2" and a "1" in field 8 as "3"; any other
					' value is copied as is.
					If "1" = iRecord(7) Then
						reportRecord(6) = "2"
					Else
						reportRecord(6) = iRecord(7)
					End If
					If "1" = iRecord(8) Then
						
						reportRecord(7) = "3"
					Else
						reportRecord(7) = iRecord(8)
					End If
					
			End Select
			
			' Each matched case ReDims reportRecord first, so rows already added are not
			' overwritten by the next pass.
			g_diskCreateData.Add(reportRecord)
			
		Next 
		
		' The summary row takes its school number from field 1 of the last row read, not from the
		' schoolNo argument.
		GetSchoolDataForReport(iRecord(1), cnt)
		
		CreateTodokedeRecord = cnt
		
		iData = Nothing
		
		rec = Nothing
	End Function
	
	''' <summary>
	''' Appends a two-field trailer: the fixed code "99999" and the count passed in, as text.
	''' </summary>
	Private Sub CreateLastRecord(ByVal todokedeCount As Integer)
        Dim lastRecord(1) As String
		
		
		lastRecord(0) = "99999"
		lastRecord(1) = CStr(todokedeCount)
		
		g_diskCreateData.Add(lastRecord)
	End Sub
	
	''' <summary>
	''' Adds one four-field summary row to m_schoolData: number, kana name, record count, and a flag
	''' that is "1" only when the number equals GetReaderSchoolNo, otherwise an empty string.
	''' </summary>
	Private Sub GetSchoolDataForReport(ByVal schoolNo As String, ByVal todokedeCount As Integer)
        Dim rec(3) As String
		
		rec(0) = schoolNo
		rec(1) = GetSchoolNameKana(schoolNo)
		rec(2) = CStr(todokedeCount)
		
		If schoolNo = GetReaderSchoolNo Then
			rec(3) = "1"
		Else
			rec(3) = ""
		End If
		
		m_schoolData.Add(rec)
	End Sub
	
	Private Function OutputDiskData() As Boolean
        Dim fileName As String = Nothing
        Dim filedata(,) As String
        Dim i As Short
		Dim typeName As String
		Dim conf As New clsValidateException
		
		
		' Any combo value other than the first three falls to the 21140 name.
		Select Case GetComboValue(cboIdoCode)
			
			Case "21010"
				typeName = GetNameByCode("IDOCODE", "21010")
				
			Case "21110"
				typeName = GetNameByCode("IDOCODE", "21110")
				
			Case "21120"
				typeName = GetNameByCode("IDOCODE", "21120")
				
			Case Else
				typeName = GetNameByCode("IDOCODE", "21140")
				
		End Select
		
		filedata = GetCategoryTable("DISKFILENAME")
		
		' UBound without a dimension gives the row bound of the two-dimensional table; column 0
		' holds the type name and column 1 the file name. If several rows match, the last one
		' wins; if none does, fileName stays Nothing.
		For i = 0 To UBound(filedata)
			If filedata(i, 0) = typeName Then
				fileName = filedata(i, 1)
			End If
		Next 
		OutputDiskData = True
		' The result of DiskTypeCDR alone decides the return value and whether the dates are
		' stamped and the message shown.
		OutputDiskData = DiskTypeCDR(SaveFileDialog1, fileName)
		If OutputDiskData = True Then
			
			Call IntoDiskCreateYear()
			CallUserMsg("UC_CREATED_DISK", "", "", "")
		End If
		conf = Nothing
	End Function
	
	''' <summary>
	''' Edit mode is set first so every Add*Record call receives actEdit from GetActionMode. The
	''' date string is the era number from JapaneseCalendar.GetEra followed by the ToJYY, ToJMM and
	''' ToJDD parts of today. Only the branch matching g_AlreadyDiskCreateIdoType runs and passes
	''' its own table file to WriteTableData; any other type writes nothing.
	''' </summary>
	Private Sub IntoDiskCreateYear()
        Dim syutokuRec As clsSyutokuRecord
        Dim housyuRec As clsHousyuRecord
        Dim kisoRec As clsKisoRecord
        Dim syoyoRec As clsSyoyoRecord
		Dim i As Short
		Dim ConVerter As New System.Globalization.JapaneseCalendar 
		Call SetActionMode(actionConstants.actEdit)
		
		Select Case g_AlreadyDiskCreateIdoType
			
			Case "21010"
				' Items are read with 1-based indexes, and each is cast to the record class for
				' this type before its date is set.
				For i = 1 To g_AlreadyDiskCreateData.count
					syutokuRec = g_AlreadyDiskCreateData.Item(i)
					syutokuRec.createGymd = CStr(ConVerter.GetEra(Today)) & ToJYY(Today) & ToJMM(Today) & ToJDD(Today)
					AddSyutokuRecord(g_syutokuList, syutokuRec, GetActionMode)
				Next 
				WriteTableData("data\SyutokuTable.dat")
				
				
			Case "21110"
				For i = 1 To g_AlreadyDiskCreateData.count
					housyuRec = g_AlreadyDiskCreateData.Item(i)
					housyuRec.createGymd = CStr(ConVerter.GetEra(Today)) & ToJYY(Today) & ToJMM(Today) & ToJDD(Today)
					AddHousyuRecord(g_housyuList, housyuRec, GetActionMode)
				Next 
				WriteTableData("data\HousyuTable.dat")
				
				
			Case "21120"
				For i = 1 To g_AlreadyDiskCreateData.count
					kisoRec = g_AlreadyDiskCreateData.Item(i)
					kisoRec.createGymd = CStr(ConVerter.GetEra(Today)) & ToJYY(Today) & ToJMM(Today) & ToJDD(Today)
					AddKisoRecord(g_kisoList, kisoRec, GetActionMode)
				Next 
				WriteTableData("data\KisoTable.dat")
				
				
			Case "21140"
				For i = 1 To g_AlreadyDiskCreateData.count
					syoyoRec = g_AlreadyDiskCreateData.Item(i)
					syoyoRec.createGymd = CStr(ConVerter.GetEra(Today)) & ToJYY(Today) & ToJMM(Today) & ToJDD(Today)
					AddSyoyoRecord(g_syoyoList, syoyoRec, GetActionMode)
				Next 
				WriteTableData("data\SyoyoTable.dat")
				
		End Select
		syutokuRec = Nothing
        housyuRec = Nothing
		kisoRec = Nothing
		syoyoRec = Nothing
	End Sub
End Class
