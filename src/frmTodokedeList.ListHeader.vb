' Builds the column layout of the msgMemberList grid on frmTodokedeList to match the notification
' type held in g_keyTodokedeScreen.idoCode. SetListHeader empties the grid and sets a fixed row
' height, header height and row-header width, all converted from twips. It sizes the row count to
' the larger of 50 and the count of m_screenList. It then picks one of five layouts: four for
' specific codes and an unlabelled eight-column fallback. Each layout sets the column count,
' caption and cell alignment, width and caption text. Finally it locks row resizing and stops row
' headers changing colour on selection, leaving blank rows ready to be filled.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTodokedeList
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so running it again after idoCode changes
    ''' fully replaces the previous layout. The row count is read from the form field m_screenList,
    ''' which must already hold the list when this runs. No cell values are written here; the grid
    ''' ends up with empty rows in the chosen column shape.
    ''' </summary>
    Private Sub SetListHeader(ByRef screenList As Object)

        ' Works through a local reference to the form's msgMemberList control, so every setting
        ' below lands directly on that grid.
        Dim dgeScreen As DataGridView
        dgeScreen = msgMemberList

        ' Enabled is switched on again on each rebuild, so a grid that was disabled earlier
        ' becomes usable once the layout is applied.
        dgeScreen.Enabled = True
        ' Columns are recreated rather than reused. Without this clear, switching away from the
        ' 21010 layout would keep column 0 frozen, because only that branch sets Frozen and no
        ' other branch resets it.
        dgeScreen.Rows.Clear()
        dgeScreen.Columns.Clear()

        ' 240 twips is one sixth of an inch, which is 16 pixels on a 96-DPI screen. RowTemplate
        ' only shapes rows created after it is set, so it has to come before RowCount below
        ' creates the rows.
        dgeScreen.RowTemplate.Height = CInt(TwipsToPixelsY(240, Me))  ' 16px未満の行ではMonoが文字を描かない

        ' Captions must be visible, because the header text set in each branch is the only
        ' labelling the columns get.
        dgeScreen.ColumnHeadersVisible = True

        ' Keeps the grid at its designed size instead of growing to fit its rows and columns.
        dgeScreen.AutoSize = False

        ' Guarantees at least 50 rows so short lists still show a full page of blank lines: 12
        ' entries give 50 rows, 50 give 50, and 80 give 80. The rows are added while the grid has
        ' no columns, so the DataGridView adds one text column automatically, and the ColumnCount
        ' set in the chosen branch later extends it.
        If m_screenList.count < 50 Then
            dgeScreen.RowCount = 50
        Else
            dgeScreen.RowCount = m_screenList.count
        End If

        ' Clicking any cell selects its whole row, which also highlights the row header unless the
        ' selection colours are neutralised at the end.
        dgeScreen.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' Header auto-sizing is turned off first so the fixed height assigned next is kept rather
        ' than recomputed from the caption text. 250 twips is about 16.7 pixels at 96 DPI, which
        ' CInt rounds to 17.
        dgeScreen.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' ヘッダーの高さ
        dgeScreen.ColumnHeadersHeight = CInt(TwipsToPixelsY(250, Me))
        ' 行幅の変更を不許可にする
        dgeScreen.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        ' 370 twips is about 24.7 pixels at 96 DPI, rounded by CInt to 25. The DisableResizing
        ' mode set just before stops the user dragging the row headers wider.
        dgeScreen.RowHeadersWidth = CInt(TwipsToPixelsX(370, Me))

        ' The global g_keyTodokedeScreen.idoCode picks the layout by exact string comparison. Only
        ' 21010, 21110, 21120 and 21140 get labelled layouts; any other code falls through to the
        ' unlabelled eight-column grid.
        If g_keyTodokedeScreen.idoCode = "21010" Then					'　加入者取得の場合

            ' ColumnCount must be set before any Columns(n) access below, and indexes here run 0
            ' to 16. Adding a column means raising this count and adding matching alignment, width
            ' and caption lines; otherwise Columns(17) throws an out-of-range exception.
            dgeScreen.ColumnCount = 17

            ' All captions in this layout are centred, whatever the alignment of the cells beneath
            ' them.
            dgeScreen.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Text and date columns sit left. The basic pension number, the individual number and
            ' the four monthly remuneration amounts at indexes 8 to 11 sit right so their digits
            ' line up.
            dgeScreen.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' Widths are given in twips and converted for this form. At 96 DPI, 2000 twips is
            ' about 133 pixels, the 550-twip sex column about 37, and each 3000-twip address
            ' column 200.
            dgeScreen.Columns(0).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(1).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(2).Width = CInt(TwipsToPixelsX(1600, Me))
            dgeScreen.Columns(3).Width = CInt(TwipsToPixelsX(550, Me))
            dgeScreen.Columns(4).Width = CInt(TwipsToPixelsX(1500, Me))
            dgeScreen.Columns(5).Width = CInt(TwipsToPixelsX(1500, Me))
            dgeScreen.Columns(6).Width = CInt(TwipsToPixelsX(1600, Me))
            dgeScreen.Columns(7).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(8).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(9).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(10).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(11).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(12).Width = CInt(TwipsToPixelsX(1000, Me))
            dgeScreen.Columns(13).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(14).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(15).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(16).Width = CInt(TwipsToPixelsX(2000, Me))

            ' Captions for the subscriber acquisition record, in order: the name in kana and
            ' kanji, birth date, sex, basic pension number, individual number and acquisition
            ' date. They continue with the last previous school's subscriber number, the four
            ' monthly remuneration figures, postal code, the address in kana and kanji,
            ' registration date and media creation date.
            dgeScreen.Columns(0).HeaderText = "加入者氏名カナ"
            dgeScreen.Columns(1).HeaderText = "加入者氏名漢字"
            dgeScreen.Columns(2).HeaderText = "加入者生年月日"
            dgeScreen.Columns(3).HeaderText = "性別"
            dgeScreen.Columns(4).HeaderText = "基礎年金番号"
            dgeScreen.Columns(5).HeaderText = "マイナンバー"
            dgeScreen.Columns(6).HeaderText = "取得年月日"
            dgeScreen.Columns(7).HeaderText = "最終前任校加入者番号"
            dgeScreen.Columns(8).HeaderText = "報酬月額-基本給等"
            dgeScreen.Columns(9).HeaderText = "報酬月額-現物給与"
            dgeScreen.Columns(10).HeaderText = "報酬月額-非固定的給与"
            dgeScreen.Columns(11).HeaderText = "報酬月額-合計"
            dgeScreen.Columns(12).HeaderText = "郵便番号"
            dgeScreen.Columns(13).HeaderText = "住所カナ"
            dgeScreen.Columns(14).HeaderText = "住所漢字"
            dgeScreen.Columns(15).HeaderText = "加入者登録年月日"
            dgeScreen.Columns(16).HeaderText = "媒体作成年月日"

            ' Column 0, the kana name, stays in place while the rest scroll sideways. The
            ' seventeen widths above total 32,750 twips, about 2,183 pixels at 96 DPI. Only this
            ' layout freezes a column, so in every other layout the whole row scrolls together.
            dgeScreen.Columns(0).Frozen = True ' To freeze column 

        ElseIf g_keyTodokedeScreen.idoCode = "21110" Then					'　加入者訂正(1)の場合

            ' Twenty columns, indexes 0 to 19. There are three identifying columns, then three
            ' blocks of five for the first, second and third month, then the average and the media
            ' creation date.
            dgeScreen.ColumnCount = 20

            ' Every caption is centred, as in the other layouts.
            dgeScreen.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' In each monthly block, the base year-month at index 3, 8 or 13 is left-aligned like
            ' the identifiers. The four amounts in each block and the average at 18 are
            ' right-aligned, and the trailing date at 19 goes left.
            dgeScreen.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' The base year-month columns (3, 8, 13) and the non-fixed pay columns (6, 11, 16) get
            ' 3000 twips, 200 pixels at 96 DPI, for their long captions. Most other amount columns
            ' get 2500 twips, about 167 pixels.
            dgeScreen.Columns(0).Width = CInt(TwipsToPixelsX(1500, Me))
            dgeScreen.Columns(1).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(2).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(3).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(4).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(5).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(6).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(7).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(8).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(9).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(10).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(11).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(12).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(13).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(14).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(15).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(16).Width = CInt(TwipsToPixelsX(3000, Me))
            dgeScreen.Columns(17).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(18).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(19).Width = CInt(TwipsToPixelsX(2000, Me))

            ' Each caption carries the month ordinal (first, second, third), so the same five-part
            ' breakdown of base year-month, base pay, in-kind pay, non-fixed pay and total repeats
            ' three times. Column 18 is captioned as the average.
            dgeScreen.Columns(0).HeaderText = "加入者番号"
            dgeScreen.Columns(1).HeaderText = "加入者氏名"
            dgeScreen.Columns(2).HeaderText = "加入者生年月日"
            dgeScreen.Columns(3).HeaderText = "１月目報酬月額-算定基礎年月"
            dgeScreen.Columns(4).HeaderText = "１月目報酬月額-基本給等"
            dgeScreen.Columns(5).HeaderText = "１月目報酬月額-現物給与"
            dgeScreen.Columns(6).HeaderText = "１月目報酬月額-非固定的給与"
            dgeScreen.Columns(7).HeaderText = "１月目報酬月額-合計"
            dgeScreen.Columns(8).HeaderText = "２月目報酬月額-算定基礎年月"
            dgeScreen.Columns(9).HeaderText = "２月目報酬月額-基本給等"
            dgeScreen.Columns(10).HeaderText = "２月目報酬月額-現物給与"
            dgeScreen.Columns(11).HeaderText = "２月目報酬月額-非固定的給与"
            dgeScreen.Columns(12).HeaderText = "２月目報酬月額-合計"
            dgeScreen.Columns(13).HeaderText = "３月目報酬月額-算定基礎年月"
            dgeScreen.Columns(14).HeaderText = "３月目報酬月額-基本給等"
            dgeScreen.Columns(15).HeaderText = "３月目報酬月額-現物給与"
            dgeScreen.Columns(16).HeaderText = "３月目報酬月額-非固定的給与"
            dgeScreen.Columns(17).HeaderText = "３月目報酬月額-合計"
            dgeScreen.Columns(18).HeaderText = "平均額"
            dgeScreen.Columns(19).HeaderText = "媒体作成年月日"

        ElseIf g_keyTodokedeScreen.idoCode = "21120" Then					'　加入者訂正(2)の場合

            ' Nineteen columns, indexes 0 to 18. There are three identifying columns, four amount
            ' columns each for April, May and June, then the average, leave start year-month,
            ' annual average and media creation date.
            dgeScreen.ColumnCount = 19

            dgeScreen.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Indexes 3 to 15 are all amounts and right-aligned. The leave start year-month at 16
            ' and the date at 18 go left, while the annual average at 17 stays right.
            dgeScreen.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' Most widths are 2000 twips, about 133 pixels at 96 DPI. The non-fixed pay columns at
            ' 5, 9 and 13 get 2500, about 167 pixels, for their longer captions.
            dgeScreen.Columns(0).Width = CInt(TwipsToPixelsX(1500, Me))
            dgeScreen.Columns(1).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(2).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(3).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(4).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(5).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(6).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(7).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(8).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(9).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(10).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(11).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(12).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(13).Width = CInt(TwipsToPixelsX(2500, Me))
            dgeScreen.Columns(14).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(15).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(16).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(17).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(18).Width = CInt(TwipsToPixelsX(2000, Me))

            ' Unlike the 21110 layout, the months are named directly as April, May and June, and
            ' no base year-month column appears per month.
            dgeScreen.Columns(0).HeaderText = "加入者番号"
            dgeScreen.Columns(1).HeaderText = "加入者氏名"
            dgeScreen.Columns(2).HeaderText = "加入者生年月日"
            dgeScreen.Columns(3).HeaderText = "4月報酬月額-基本給等"
            dgeScreen.Columns(4).HeaderText = "4月報酬月額-現物給与"
            dgeScreen.Columns(5).HeaderText = "4月報酬月額-非固定的給与"
            dgeScreen.Columns(6).HeaderText = "4月報酬月額-合計"
            dgeScreen.Columns(7).HeaderText = "5月報酬月額-基本給等"
            dgeScreen.Columns(8).HeaderText = "5月報酬月額-現物給与"
            dgeScreen.Columns(9).HeaderText = "5月報酬月額-非固定的給与"
            dgeScreen.Columns(10).HeaderText = "5月報酬月額-合計"
            dgeScreen.Columns(11).HeaderText = "6月報酬月額-基本給等"
            dgeScreen.Columns(12).HeaderText = "6月報酬月額-現物給与"
            dgeScreen.Columns(13).HeaderText = "6月報酬月額-非固定的給与"
            dgeScreen.Columns(14).HeaderText = "6月報酬月額-合計"
            dgeScreen.Columns(15).HeaderText = "平均額"
            dgeScreen.Columns(16).HeaderText = "休業開始年月"
            dgeScreen.Columns(17).HeaderText = "年平均額"
            dgeScreen.Columns(18).HeaderText = "媒体作成年月日"

        ElseIf g_keyTodokedeScreen.idoCode = "21140" Then

            ' Eight columns, indexes 0 to 7: three identifying columns, the payment amount, three
            ' bonus classification columns and the media creation date.
            dgeScreen.ColumnCount = 8

            dgeScreen.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' The payment amount at index 3 is right-aligned. The three bonus classification cells
            ' at 4 to 6 are centred, the only centred cells in any layout.
            dgeScreen.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgeScreen.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' Every column is 2000 twips except the first, which at 1500 twips is 100 pixels at 96
            ' DPI.
            dgeScreen.Columns(0).Width = CInt(TwipsToPixelsX(1500, Me))
            dgeScreen.Columns(1).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(2).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(3).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(4).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(5).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(6).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(7).Width = CInt(TwipsToPixelsX(2000, Me))

            ' The first three captions match the 21110 and 21120 layouts, so the identifying
            ' columns sit in the same place across those three codes.
            dgeScreen.Columns(0).HeaderText = "加入者番号"
            dgeScreen.Columns(1).HeaderText = "加入者氏名"
            dgeScreen.Columns(2).HeaderText = "加入者生年月日"
            dgeScreen.Columns(3).HeaderText = "支給額"
            dgeScreen.Columns(4).HeaderText = "賞与区分-賞与"
            dgeScreen.Columns(5).HeaderText = "賞与区分-その他1"
            dgeScreen.Columns(6).HeaderText = "賞与区分-その他2"
            dgeScreen.Columns(7).HeaderText = "媒体作成年月日"

        Else 'その他の電文の場合

            ' Fallback for any other code. It has the same eight-column count as 21140, but each
            ' column is left-aligned, equally wide and uncaptioned.
            dgeScreen.ColumnCount = 8

            dgeScreen.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgeScreen.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgeScreen.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgeScreen.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' Each column is 2000 twips, 133 pixels at 96 DPI after CInt, so the row is 8 × 133 =
            ' 1,064 pixels wide.
            dgeScreen.Columns(0).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(1).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(2).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(3).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(4).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(5).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(6).Width = CInt(TwipsToPixelsX(2000, Me))
            dgeScreen.Columns(7).Width = CInt(TwipsToPixelsX(2000, Me))

            ' The header row stays visible (ColumnHeadersVisible was set above) but shows no
            ' caption text in this layout.
            dgeScreen.Columns(0).HeaderText = ""
            dgeScreen.Columns(1).HeaderText = ""
            dgeScreen.Columns(2).HeaderText = ""
            dgeScreen.Columns(3).HeaderText = ""
            dgeScreen.Columns(4).HeaderText = ""
            dgeScreen.Columns(5).HeaderText = ""
            dgeScreen.Columns(6).HeaderText = ""
            dgeScreen.Columns(7).HeaderText = ""

        End If

        ' Together with the fixed RowTemplate height, this keeps every row at the 16-pixel minimum
        ' the text needs; a user drag could otherwise shrink a row below it.
        dgeScreen.AllowUserToResizeRows = False
        'ヘッダーの色変更を不許可にする
        dgeScreen.RowHeadersDefaultCellStyle.SelectionBackColor = dgeScreen.RowHeadersDefaultCellStyle.BackColor
        dgeScreen.RowHeadersDefaultCellStyle.SelectionForeColor = dgeScreen.RowHeadersDefaultCellStyle.ForeColor
        ' Releases only the local reference; msgMemberList and every setting made above stay on
        ' the form.
        dgeScreen = Nothing

    End Sub

End Class
