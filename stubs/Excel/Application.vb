' Stand-in for Excel, a host program this machine lacks: the members that modReportControler calls
' through CreateObject("Excel.Application") and late binding. The workbook work is done by NPOI on
' a real .xls workbook; PrintPreview stands for Excel's preview window and the printer, and returns.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class Application
        ''' <summary>
        ''' Setting this has no effect here, unlike Excel, where it shows or hides the application
        ''' window.
        ''' </summary>
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        ''' <summary>
        ''' This is always 0 here, unlike Excel, where it gives the handle of the main window.
        ''' </summary>
        Public ReadOnly Property hWnd As Integer = 0
        Public ReadOnly Property Workbooks As Workbooks
        Public Property ActiveWorkbook As Workbook

        '行のコピー元（Range.Copy）
        Friend CopiedRow As Integer = -1

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Here this only drops the active workbook, unlike Excel, which ends the application.
        ''' </summary>
        Public Sub Quit()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly m_app As Application

        Friend Sub New(app As Application)
            m_app = app
        End Sub

        Public Function Open(fileName As String) As Workbook
            Using stream As New FileStream(fileName.Replace("\", "/"), FileMode.Open, FileAccess.Read)
                Return Activate(New HSSFWorkbook(stream))
            End Using
        End Function

        Public Function Add() As Workbook
            Dim book As New HSSFWorkbook()
            book.CreateSheet("Sheet1")
            Return Activate(book)
        End Function

        Private Function Activate(book As HSSFWorkbook) As Workbook
            m_app.ActiveWorkbook = New Workbook(m_app, book)
            Return m_app.ActiveWorkbook
        End Function
    End Class

    Public Class Workbook
        Public Property Saved As Boolean
        Public ReadOnly Property Application As Application
        Friend ReadOnly Book As HSSFWorkbook
        Private ReadOnly m_styles As New Dictionary(Of String, ICellStyle)

        Friend Sub New(app As Application, book As HSSFWorkbook)
            Application = app
            Me.Book = book
        End Sub

        ''' <summary>
        ''' The style name is ignored here and the workbook's first font is returned, unlike Excel,
        ''' where each named style has its own font.
        ''' </summary>
        Public Function Styles(name As String) As Style
            Return New Style(Book.GetFontAt(0))
        End Function

        ''' <summary>
        ''' NPOI's GetSheet gives null for an unknown name, so here a missing sheet yields a
        ''' Worksheet that holds no sheet, unlike Excel, which raises an error.
        ''' </summary>
        Public Function Worksheets(name As String) As Worksheet
            Return New Worksheet(Me, Book.GetSheet(name))
        End Function

        Public Sub SaveCopyAs(fileName As String)
            Using stream As New FileStream(fileName.Replace("\", "/"), FileMode.Create, FileAccess.Write)
                Book.Write(stream)
            End Using
        End Sub

        '書式と配置の組み合わせごとに一つのセルスタイル（.xls のスタイル数には上限がある）
        Friend Function StyleOf(format As Short, alignment As HorizontalAlignment) As ICellStyle
            Dim key As String = format & "/" & alignment
            If Not m_styles.ContainsKey(key) Then
                Dim style As ICellStyle = Book.CreateCellStyle()
                style.DataFormat = format
                style.Alignment = alignment
                m_styles(key) = style
            End If
            Return m_styles(key)
        End Function
    End Class

    Public Class Style
        Public ReadOnly Property Font As Font

        Friend Sub New(font As IFont)
            Me.Font = New Font(font)
        End Sub
    End Class

    Public Class Font
        Private ReadOnly m_font As IFont

        Friend Sub New(font As IFont)
            m_font = font
        End Sub

        Public Property Size As Double
            Get
                Return m_font.FontHeightInPoints
            End Get
            Set(value As Double)
                ' CShort rounds the size to whole points here, so 10.5 becomes 10, unlike Excel,
                ' which keeps half-point sizes.
                m_font.FontHeightInPoints = CShort(value)
            End Set
        End Property

        Public Property Name As String
            Get
                Return m_font.FontName
            End Get
            Set(value As String)
                m_font.FontName = value
            End Set
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Sheet As ISheet

        Friend Sub New(book As Workbook, sheet As ISheet)
            Me.Book = book
            Me.Sheet = sheet
        End Sub

        Public Function Range(address As String, Optional lastCell As String = Nothing) As Range
            If lastCell IsNot Nothing Then
                address = address & ":" & lastCell
            End If
            Return New Range(Me, address)
        End Function

        Public Function Rows(rowNo As Integer) As Range
            Return New Range(Me, rowNo & ":" & rowNo)
        End Function

        Public Function Columns(address As String) As Range
            Return New Range(Me, address)
        End Function

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, "A:IV")
            End Get
        End Property

        Public Function PageSetup() As PageSetup
            Return New PageSetup(Me)
        End Function

        ''' <summary>
        ''' This is empty here, so nothing is shown or printed, unlike Excel, which opens its
        ''' preview window.
        ''' </summary>
        Public Sub PrintPreview()
        End Sub
    End Class

    Public Class PageSetup
        Private ReadOnly m_sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            m_sheet = sheet
        End Sub

        Public WriteOnly Property LeftHeader As String
            Set(value As String)
                m_sheet.Sheet.Header.Left = value
            End Set
        End Property

        Public WriteOnly Property CenterHeader As String
            Set(value As String)
                m_sheet.Sheet.Header.Center = value
            End Set
        End Property

        Public WriteOnly Property RightHeader As String
            Set(value As String)
                m_sheet.Sheet.Header.Right = value
            End Set
        End Property

        Public WriteOnly Property CenterFooter As String
            Set(value As String)
                m_sheet.Sheet.Footer.Center = value
            End Set
        End Property

        Public WriteOnly Property PrintTitleRows As String
            Set(value As String)
                m_sheet.Sheet.RepeatingRows = If(String.IsNullOrEmpty(value), Nothing, CellRangeAddress.ValueOf(value.Replace("$", "")))
            End Set
        End Property

        Public WriteOnly Property Orientation As Integer
            Set(value As Integer)
                m_sheet.Sheet.PrintSetup.Landscape = (value = XlPageOrientation.xlLandscape)
            End Set
        End Property

        '拡大率（False は「ページ数に合わせる」）
        Public WriteOnly Property Zoom As Object
            Set(value As Object)
                m_sheet.Sheet.FitToPage = TypeOf value Is Boolean AndAlso Not CBool(value)
                If Not TypeOf value Is Boolean Then
                    m_sheet.Sheet.PrintSetup.Scale = CShort(value)
                End If
            End Set
        End Property

        Public WriteOnly Property FitToPagesWide As Object
            Set(value As Object)
                m_sheet.Sheet.PrintSetup.FitWidth = If(TypeOf value Is Boolean, 0S, CShort(value))
            End Set
        End Property

        Public WriteOnly Property FitToPagesTall As Object
            Set(value As Object)
                m_sheet.Sheet.PrintSetup.FitHeight = If(TypeOf value Is Boolean, 0S, CShort(value))
            End Set
        End Property
    End Class

    Public Class Range
        Private Const MAX_ROW As Integer = 65535
        Private Const MAX_COLUMN As Integer = 255
        Private ReadOnly m_sheet As Worksheet
        '領域（行・列は 0 から）の並び："S12,AD12" のように複数あり得る
        Private ReadOnly m_areas As New List(Of CellRangeAddress)

        Friend Sub New(sheet As Worksheet, address As String)
            m_sheet = sheet
            For Each part As String In address.Replace("$", "").Split(","c)
                Dim ends As String() = part.Split(":"c)
                Dim first As Integer() = ParseReference(ends(0))
                Dim last As Integer() = ParseReference(ends(ends.Length - 1))
                m_areas.Add(New CellRangeAddress(first(0), last(1), first(2), last(3)))
            Next
        End Sub

        '"A1" → 行と列、"A" → 列全体、"1" → 行全体（最初の行, 最後の行, 最初の列, 最後の列）
        Private Shared Function ParseReference(reference As String) As Integer()
            Dim m As Match = Regex.Match(reference.Trim(), "^([A-Za-z]*)(\d*)$")
            Dim rowNo As Integer, colNo As Integer
            Dim result As Integer() = {0, MAX_ROW, 0, MAX_COLUMN}
            If m.Groups(2).Value <> "" Then
                rowNo = CInt(m.Groups(2).Value) - 1
                result(0) = rowNo
                result(1) = rowNo
            End If
            If m.Groups(1).Value <> "" Then
                colNo = CellReference.ConvertColStringToIndex(m.Groups(1).Value.ToUpper())
                result(2) = colNo
                result(3) = colNo
            End If
            Return result
        End Function

        Private ReadOnly Property Sheet As ISheet
            Get
                Return m_sheet.Sheet
            End Get
        End Property

        Private Function IsWholeColumns(area As CellRangeAddress) As Boolean
            Return area.FirstRow = 0 And area.LastRow = MAX_ROW
        End Function

        Private Function GetCell(rowNo As Integer, colNo As Integer) As ICell
            Dim row As IRow = If(Sheet.GetRow(rowNo), Sheet.CreateRow(rowNo))
            Dim cell As ICell = row.GetCell(colNo)
            If cell Is Nothing Then
                cell = row.CreateCell(colNo)
                Dim columnStyle As ICellStyle = Sheet.GetColumnStyle(colNo)
                If columnStyle IsNot Nothing Then
                    cell.CellStyle = columnStyle
                End If
            End If
            Return cell
        End Function

        '領域内の既にあるセル（列全体の場合）か、全てのセル
        Private Iterator Function EachCell() As IEnumerable(Of ICell)
            For Each area As CellRangeAddress In m_areas
                If IsWholeColumns(area) Then
                    For Each row As IRow In Sheet
                        For colNo As Integer = area.FirstColumn To Math.Min(area.LastColumn, row.LastCellNum)
                            If row.GetCell(colNo) IsNot Nothing Then
                                Yield row.GetCell(colNo)
                            End If
                        Next
                    Next
                Else
                    For rowNo As Integer = area.FirstRow To area.LastRow
                        For colNo As Integer = area.FirstColumn To area.LastColumn
                            Yield GetCell(rowNo, colNo)
                        Next
                    Next
                End If
            Next
        End Function

        ''' <summary>
        ''' Reading gives only the first cell of the first area here, unlike Excel, which gives a
        ''' two-dimensional array for a range of several cells.
        ''' </summary>
        Public Property Value As Object
            Get
                Dim cell As ICell = GetCell(m_areas(0).FirstRow, m_areas(0).FirstColumn)
                If cell.CellType = CellType.Numeric Then
                    Return cell.NumericCellValue
                End If
                Return cell.ToString()
            End Get
            Set(value As Object)
                Dim values As Array = TryCast(value, Array)
                If values IsNot Nothing AndAlso values.Rank = 2 Then
                    Dim area As CellRangeAddress = m_areas(0)
                    Dim lowRow As Integer = values.GetLowerBound(0), lowCol As Integer = values.GetLowerBound(1)
                    For r As Integer = 0 To Math.Min(area.LastRow - area.FirstRow, values.GetUpperBound(0) - lowRow)
                        For c As Integer = 0 To Math.Min(area.LastColumn - area.FirstColumn, values.GetUpperBound(1) - lowCol)
                            SetCellValue(GetCell(area.FirstRow + r, area.FirstColumn + c), values.GetValue(lowRow + r, lowCol + c))
                        Next
                    Next
                Else
                    ' For whole columns, EachCell yields only cells that already exist, so only
                    ' those get the value, unlike Excel, which fills every cell of the columns.
                    For Each cell As ICell In EachCell()
                        SetCellValue(cell, value)
                    Next
                End If
            End Set
        End Property

        Private Shared Sub SetCellValue(cell As ICell, value As Object)
            If value Is Nothing Then
                cell.SetCellType(CellType.Blank)
            ElseIf TypeOf value Is String Then
                cell.SetCellValue(CStr(value))
            Else
                cell.SetCellValue(CDbl(value))
            End If
        End Sub

        '書式（"@" は文字列）
        Public WriteOnly Property NumberFormatLocal As String
            Set(value As String)
                Dim format As Short = m_sheet.Book.Book.CreateDataFormat().GetFormat(value)
                Restyle(Function(style) m_sheet.Book.StyleOf(format, style.Alignment))
            End Set
        End Property

        Public WriteOnly Property HorizontalAlignment As Integer
            Set(value As Integer)
                Dim alignment As HorizontalAlignment = NPOI.SS.UserModel.HorizontalAlignment.General
                Select Case value
                    Case Constants.xlLeft : alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                    Case Constants.xlRight : alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
                    Case Constants.xlCenter : alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                End Select
                Restyle(Function(style) m_sheet.Book.StyleOf(style.DataFormat, alignment))
            End Set
        End Property

        '各セル（列全体なら列の既定スタイルも）のスタイルを置き換える
        Private Sub Restyle(change As Func(Of ICellStyle, ICellStyle))
            For Each area As CellRangeAddress In m_areas
                If IsWholeColumns(area) Then
                    For colNo As Integer = area.FirstColumn To area.LastColumn
                        Sheet.SetDefaultColumnStyle(colNo, change(If(Sheet.GetColumnStyle(colNo), m_sheet.Book.Book.GetCellStyleAt(0))))
                    Next
                End If
            Next
            For Each cell As ICell In EachCell()
                cell.CellStyle = change(cell.CellStyle)
            Next
        End Sub

        Public WriteOnly Property ColumnWidth As Double
            Set(value As Double)
                For Each area As CellRangeAddress In m_areas
                    For colNo As Integer = area.FirstColumn To area.LastColumn
                        Sheet.SetColumnWidth(colNo, CInt(value * 256))
                    Next
                Next
            End Set
        End Property

        Public WriteOnly Property RowHeight As Double
            Set(value As Double)
                For Each area As CellRangeAddress In m_areas
                    If IsWholeColumns(area) Then
                        Sheet.DefaultRowHeightInPoints = CSng(value)
                    Else
                        For rowNo As Integer = area.FirstRow To area.LastRow
                            Dim row As IRow = If(Sheet.GetRow(rowNo), Sheet.CreateRow(rowNo))
                            row.HeightInPoints = CSng(value)
                        Next
                    End If
                Next
            End Set
        End Property

        Public Function EntireColumn() As Range
            Return New Range(m_sheet, String.Join(",", m_areas.Select(Function(a) CellReference.ConvertNumToColString(a.FirstColumn) & ":" & CellReference.ConvertNumToColString(a.LastColumn))))
        End Function

        Public Sub AutoFit()
            For Each area As CellRangeAddress In m_areas
                For colNo As Integer = area.FirstColumn To area.LastColumn
                    Sheet.AutoSizeColumn(colNo)
                Next
            Next
        End Sub

        '行のコピー（次の Insert で挿入する）
        Public Sub Copy()
            ' Here only the first row number is remembered and nothing goes to the clipboard,
            ' unlike Excel, which copies the cells themselves.
            m_sheet.Book.Application.CopiedRow = m_areas(0).FirstRow
        End Sub

        'コピーした行をこの行に挿入し、下の行を下げる
        Public Sub Insert()
            Sheet.CopyRow(m_sheet.Book.Application.CopiedRow, m_areas(0).FirstRow)
        End Sub
    End Class

End Namespace
