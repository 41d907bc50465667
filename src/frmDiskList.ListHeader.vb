' Sets up the member list grid msgMemberList with one of several fixed column layouts, chosen by
' the current idoCode. Each layout is four parallel arrays indexed by column: header alignment
' codes, cell alignment codes, widths converted from twips against this form, and header captions.
' The grid is first cleared and given its row height, row count and header sizes. ColumnCount then
' comes from the chosen layout, and the loop applies each array entry to its column. The row count
' is read from the m_screenList field, so that field must be filled before the call.
Option Strict Off
Option Explicit On
Partial Friend Class frmDiskList
	Inherits System.Windows.Forms.Form
	'メンバ一覧にヘッダー情報を設定する
	Private Sub SetListHeader(ByRef screenList As Object)
		
		' The arrays ending in 1 receive whichever layout the Select Case picks. Within each
		' numbered set, index i in all four arrays describes the same column.
		Dim msgCol1(), msgInner1(), msgHeader1() As String
		Dim intCol1() As Integer
		Dim msgCol7(), msgInner7(), msgHeader7() As String
		Dim intCol7() As Integer
		Dim msgCol8(), msgInner8(), msgHeader8() As String
		Dim intCol8() As Integer
		Dim msgCol9(), msgInner9(), msgHeader9() As String
		Dim intCol9() As Integer
		Dim msgCol10(), msgInner10(), msgHeader10() As String
		Dim intCol10() As Integer
		
		'-2013/09/19 Add Start
		msgCol7 = New String() {"CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC"}
		' Cell alignment codes: LC is left, RC is right, anything else is centered, all vertically
		' middle. In this layout columns 7, 8 and 11 to 14 (zero-based) are right-aligned.
		msgInner7 = New String() {"LC", "LC", "LC", "LC", "LC", _
		                          "LC", "LC", "RC", "RC", "LC", _
		                          "LC", "RC", "RC", "RC", "RC", _
		                          "LC", "LC", "LC", "LC", "LC"}
		' Each width is given in twips and converted with this form as the reference. CInt makes
		' every result an Integer for Column.Width.
		intCol7 = New Integer() {CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(1600, Me)), CInt(modCommonUtility.TwipsToPixelsX(550, Me)), CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(1600, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(1000, Me)), CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me))}
		' Twenty captions, matching the 20 entries in the other arrays of this set and the
		' ColumnCount of 20 used for idoCode 21010.
		msgHeader7 = New String() {"対象年月日", "異動内容", "学校記号番号", "加入者氏名カナ", "加入者氏名漢字", _
		                           "加入者生年月日", "性別", "基礎年金番号", "マイナンバー", "取得年月日", _
		                           "最終前任校加入者番号", "報酬月額-基本給等", "報酬月額-現物給与", "報酬月額-非固定的給与", "報酬月額-合計", _
		                           "郵便番号", "住所カナ", "住所漢字", "加入者登録年月日", "媒体作成年月日"}
		'-2013/09/19 Add End
		
		msgCol8 = New String() {"CC", "CC", "CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC", "CC", "CC"}
		' Right-aligned columns here are the monetary fields of the three monthly blocks and the
		' average. The year-month and date columns stay left.
		msgInner8 = New String() {"LC", "LC", "LC", "LC", "LC", "RC", "RC", _
		                          "RC", "RC", "LC", "RC", "RC", "RC", "RC", _
		                          "LC", "RC", "RC", "RC", "RC", "RC", "LC"}
		intCol8 = New Integer() {CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(3000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me))}
		' Twenty-one captions: four identity columns, three blocks of five monthly fields, then
		' the average and the media date. This matches ColumnCount 21 for idoCode 21110.
		msgHeader8 = New String() {"対象年月", "加入者番号", "加入者氏名", "加入者生年月日", _
		                           "１月目報酬月額-算定基礎年月", "１月目報酬月額-基本給等", "１月目報酬月額-現物給与", "１月目報酬月額-非固定的給与", "１月目報酬月額-合計", _
		                           "２月目報酬月額-算定基礎年月", "２月目報酬月額-基本給等", "２月目報酬月額-現物給与", "２月目報酬月額-非固定的給与", "２月目報酬月額-合計", _
		                           "３月目報酬月額-算定基礎年月", "３月目報酬月額-基本給等", "３月目報酬月額-現物給与", "３月目報酬月額-非固定的給与", "３月目報酬月額-合計", _
		                           "平均額", "媒体作成年月日"}
		
		msgCol9 = New String() {"CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC", _
		                        "CC", "CC", "CC", "CC", "CC"}
		' From index 4 to 16 every monthly amount and the average align right. Index 17 is left
		' and index 18 is right.
		msgInner9 = New String() {"LC", "LC", "LC", "LC", "RC", _
		                          "RC", "RC", "RC", "RC", "RC", _
		                          "RC", "RC", "RC", "RC", "RC", _
		                          "RC", "RC", "LC", "RC", "LC"}
		intCol9 = New Integer() {CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2500, Me)), _
		                         CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me))}
		' Twenty captions: four identity columns, four fields for each of three months, then four
		' trailing columns. This matches ColumnCount 20 for idoCode 21120.
		msgHeader9 = New String() {"対象年度", "加入者番号", "加入者氏名", "加入者生年月日", _
		                           "4月報酬月額-基本給等", "4月報酬月額-現物給与", "4月報酬月額-非固定的給与", "4月報酬月額-合計", _
		                           "5月報酬月額-基本給等", "5月報酬月額-現物給与", "5月報酬月額-非固定的給与", "5月報酬月額-合計", _
		                           "6月報酬月額-基本給等", "6月報酬月額-現物給与", "6月報酬月額-非固定的給与", "6月報酬月額-合計", _
		                           "平均額", "休業開始年月", "年平均額", "媒体作成年月日"}
		
		msgCol10 = New String() {"CC", "CC", "CC", "CC", "CC", _
		                         "CC", "CC", "CC", "CC"}
		' Indices 5 to 7 are bonus-type columns, which fall to the centered branch because their
		' code is CC.
		msgInner10 = New String() {"LC", "LC", "LC", "LC", "RC", _
		                           "CC", "CC", "CC", "LC"}
		intCol10 = New Integer() {CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(1500, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), _
		                          CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me))}
		' Nine captions, matching ColumnCount 9 for idoCode 21140.
		msgHeader10 = New String() {"対象年度", "加入者番号", "加入者氏名", "加入者生年月日", "支給額", _
		                            "賞与区分-賞与", "賞与区分-その他1", "賞与区分-その他2", "媒体作成年月日"}
		'インシデント初期表示対応 20120912 ADD START
		Dim msgNoneCol() As String
		Dim msgNoneInner() As String
		Dim msgNoneHeader() As String
		Dim intNoneCol() As Integer
		
		' The fallback header-code array has eight entries while the others have seven.
		' ColumnCount is 7 for this case, so the loop reads only the first seven of each.
		msgNoneCol = New String() {"CC", "CC", "CC", "CC", "CC", "CC", "CC", "CC"}
		msgNoneInner = New String() {"LC", "LC", "RC", "CC", "CC", "CC", "LC"}
		intNoneCol = New Integer() {CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me)), CInt(modCommonUtility.TwipsToPixelsX(2000, Me))}
		' Empty captions give seven blank-headed columns when idoCode matches none of the listed
		' codes.
		msgNoneHeader = New String() {"", "", "", "", "", "", ""}
		'インシデント初期表示対応 20120912 ADD END
		With msgMemberList
			'リストビューを初期化する
			.Enabled = True
			' Clearing both rows and columns means no column from a previously shown layout
			' survives. The ColumnCount assignment below rebuilds the columns.
			.Rows.Clear()
			.Columns.Clear()
			'行の高さを指定する
			.RowTemplate.Height = modCommonUtility.TwipsToPixelsY(240, Me)  ' 16px未満の行ではMonoが文字を描かない
			.ColumnHeadersVisible = True
			.AutoSize = False
			
			'リストビューに表示数を指定する
			If m_screenList.count < 50 Then
				' The row count never drops below 50. With 12 entries in m_screenList the grid
				' still has 50 rows, the rest blank. With 80 entries it has 80.
				.RowCount = 50
			Else
				.RowCount = m_screenList.count
			End If
			
			'行選択
			.SelectionMode = DataGridViewSelectionMode.FullRowSelect
			
			'行ヘッダのheight
			.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
			'行ヘッダのheight
			.ColumnHeadersHeight = modCommonUtility.TwipsToPixelsY(250, Me)
			'行ヘッダの幅を指定する
			.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
			'行ヘッダの幅を指定する
			.RowHeadersWidth = modCommonUtility.TwipsToPixelsX(370, Me)
			
			Dim intCol, i As Integer
			
			' idoCode selects the layout. The ColumnCount set in each branch must not exceed the
			' length of any array it picks. Otherwise the loop, which indexes all four arrays up
			' to ColumnCount - 1, throws IndexOutOfRangeException.
			Select Case modPublic.g_keyDiskListScreen.idoCode
				Case "21010"
					' Assigning ColumnCount after the clear creates that many new columns, which
					' the loop below then styles one by one.
					.ColumnCount = 20
					msgCol1 = msgCol7
					msgInner1 = msgInner7
					intCol1 = intCol7
					msgHeader1 = msgHeader7
				Case "21110"
					.ColumnCount = 21
					msgCol1 = msgCol8
					msgInner1 = msgInner8
					intCol1 = intCol8
					msgHeader1 = msgHeader8
					'2013/04/26 年度協追加 START ------------------------------------------------------------------------
				Case "21120"
					.ColumnCount = 20
					msgCol1 = msgCol9
					msgInner1 = msgInner9
					intCol1 = intCol9
					msgHeader1 = msgHeader9
					'2013/04/26 年度協追加 END --------------------------------------------------------------------------
				Case "21140"
					.ColumnCount = 9
					msgCol1 = msgCol10
					msgInner1 = msgInner10
					intCol1 = intCol10
					msgHeader1 = msgHeader10
				' Any code other than the four listed, including an empty one, lands here.
				Case Else
					.ColumnCount = 7
					msgCol1 = msgNoneCol
					msgInner1 = msgNoneInner
					intCol1 = intNoneCol
					msgHeader1 = msgNoneHeader
			End Select
			
			' Worked case: for idoCode 21010 at intCol 7, msgCol7 gives CC, so the header is
			' centered. msgInner7 gives RC, so the cells align right. The width is converted from
			' 1500 twips and the caption is 基礎年金番号.
			For intCol = 0 To .ColumnCount - 1
				Dim headerAlign As String = msgCol1(intCol)
				Select Case headerAlign
					Case "LC"
						.Columns(intCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
					Case "RC"
						.Columns(intCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
					' Every header-code array defined above holds only CC, so each header ends up
					' in this centered branch.
					Case Else
						.Columns(intCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
				End Select
				
				Dim cellAlign As String = msgInner1(intCol)
				Select Case cellAlign
					Case "LC"
						.Columns(intCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
					Case "RC"
						.Columns(intCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
					' Codes other than LC and RC, such as CC in the bonus-type columns of layout
					' 10, center the cell text.
					Case Else
						.Columns(intCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
				End Select
				'列幅
				.Columns(intCol).Width = intCol1(intCol)
				
				'ヘッダーの設定
				.Columns(intCol).HeaderText = msgHeader1(intCol)
			Next 
			'行サイズ自動調整を無効
			.AllowUserToResizeRows = False
			
			'行ヘッダー選択時の表示色を無効
			.RowHeadersDefaultCellStyle.SelectionBackColor = .RowHeadersDefaultCellStyle.BackColor
			' Color is a value type, so these are copies taken now. A later change to the row
			' header BackColor or ForeColor is not carried into the selection colors.
			.RowHeadersDefaultCellStyle.SelectionForeColor = .RowHeadersDefaultCellStyle.ForeColor
			
		End With
		
	End Sub
End Class
