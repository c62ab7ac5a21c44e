' Stands in for Syncfusion.XlsIO, the spreadsheet library: only the types and members that the
' program's AppUtilities (WriteWorksheetFile, ReadWorksheetNames, ReadWorksheetTable) calls. The
' workbooks are read and written by NPOI: Open reads .xls and .xlsx (the format found from the
' file's content), Create and SaveAs write .xlsx.
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace Syncfusion.XlsIO

    Public Enum ExcelVersion
        Excel2016
    End Enum

    Public Enum ExcelOpenType
        Automatic
    End Enum

    Public Enum ExcelExportDataTableOptions
        ColumnNames = 1
    End Enum

    Public Interface IApplication
        Property DefaultVersion As ExcelVersion
        ReadOnly Property Workbooks As IWorkbooks
    End Interface

    Public Interface IWorkbooks
        Function Create(ByVal sheetsNumber As Integer) As IWorkbook
        Function Open(ByVal fileName As String, ByVal openType As ExcelOpenType) As IWorkbook
    End Interface

    Public Interface IWorkbook
        ReadOnly Property Worksheets As IWorksheets
        Sub SaveAs(ByVal fileName As String)
    End Interface

    Public Interface IWorksheets
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(ByVal index As Integer) As IWorksheet
        Default ReadOnly Property Item(ByVal sheetName As String) As IWorksheet
    End Interface

    Public Interface IWorksheet
        ReadOnly Property Name As String
        ReadOnly Property UsedRange As IRange
        Sub ImportDataTable(ByVal dataTable As DataTable, ByVal isFieldNameShown As Boolean, ByVal firstRow As Integer, ByVal firstColumn As Integer)
        Function ExportDataTable(ByVal range As IRange, ByVal options As ExcelExportDataTableOptions) As DataTable
    End Interface

    ' A block of cells of one sheet; rows and columns counted from 0, as NPOI counts them.
    Public Interface IRange
    End Interface

    ''' <summary>
    ''' The entry point: Excel gives the application, Dispose closes every workbook it opened or
    ''' created.
    ''' </summary>
    Public Class ExcelEngine
        Implements IDisposable

        Private ReadOnly m_application As New ExcelApplication()

        Public ReadOnly Property Excel As IApplication
            Get
                Return m_application
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each book As ExcelWorkbook In m_application.OpenBooks
                book.Book.Close()
            Next
            m_application.OpenBooks.Clear()
        End Sub

    End Class

    Friend Class ExcelApplication
        Implements IApplication, IWorkbooks

        Friend ReadOnly OpenBooks As New List(Of ExcelWorkbook)

        Public Property DefaultVersion As ExcelVersion Implements IApplication.DefaultVersion

        Public ReadOnly Property Workbooks As IWorkbooks Implements IApplication.Workbooks
            Get
                Return Me
            End Get
        End Property

        ' A new .xlsx workbook with sheetsNumber empty sheets, named Sheet1, Sheet2, ...
        Public Function Create(ByVal sheetsNumber As Integer) As IWorkbook Implements IWorkbooks.Create
            Dim book As New XSSFWorkbook()
            For i As Integer = 1 To sheetsNumber
                book.CreateSheet("Sheet" & i)
            Next
            Dim result As New ExcelWorkbook(book)
            OpenBooks.Add(result)
            Return result
        End Function

        ' The whole file is read into memory, so the file itself is not held open.
        Public Function Open(ByVal fileName As String, ByVal openType As ExcelOpenType) As IWorkbook Implements IWorkbooks.Open
            Dim book As NPOI.SS.UserModel.IWorkbook
            Using stream As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                book = WorkbookFactory.Create(stream)
            End Using
            Dim result As New ExcelWorkbook(book)
            OpenBooks.Add(result)
            Return result
        End Function

    End Class

    Friend Class ExcelWorkbook
        Implements IWorkbook, IWorksheets

        Friend ReadOnly Book As NPOI.SS.UserModel.IWorkbook

        Friend Sub New(ByVal book As NPOI.SS.UserModel.IWorkbook)
            Me.Book = book
        End Sub

        Public ReadOnly Property Worksheets As IWorksheets Implements IWorkbook.Worksheets
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Count As Integer Implements IWorksheets.Count
            Get
                Return Book.NumberOfSheets
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As IWorksheet Implements IWorksheets.Item
            Get
                Return New ExcelWorksheet(Book.GetSheetAt(index))
            End Get
        End Property

        ' Nothing when the workbook has no sheet of that name.
        Default Public ReadOnly Property Item(ByVal sheetName As String) As IWorksheet Implements IWorksheets.Item
            Get
                Dim sheet As ISheet = Book.GetSheet(sheetName)
                If sheet Is Nothing Then Return Nothing
                Return New ExcelWorksheet(sheet)
            End Get
        End Property

        Public Sub SaveAs(ByVal fileName As String) Implements IWorkbook.SaveAs
            Using stream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Book.Write(stream)
            End Using
        End Sub

    End Class

    Friend Class ExcelRange
        Implements IRange

        Friend FirstRow, LastRow, FirstColumn, LastColumn As Integer

    End Class

    Friend Class ExcelWorksheet
        Implements IWorksheet

        Private ReadOnly m_sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            m_sheet = sheet
        End Sub

        Public ReadOnly Property Name As String Implements IWorksheet.Name
            Get
                Return m_sheet.SheetName
            End Get
        End Property

        ' From the first used cell to the last one; an empty sheet gives a range with no rows
        ' (LastRow before FirstRow).
        Public ReadOnly Property UsedRange As IRange Implements IWorksheet.UsedRange
            Get
                Dim range As New ExcelRange()
                range.FirstRow = -1
                range.LastRow = -2
                range.FirstColumn = Integer.MaxValue
                range.LastColumn = -1
                Dim r As Integer
                For r = m_sheet.FirstRowNum To m_sheet.LastRowNum
                    Dim row As IRow = m_sheet.GetRow(r)
                    If row Is Nothing OrElse row.LastCellNum <= 0 Then Continue For
                    If range.FirstRow < 0 Then range.FirstRow = r
                    range.LastRow = r
                    range.FirstColumn = Math.Min(range.FirstColumn, CInt(row.FirstCellNum))
                    range.LastColumn = Math.Max(range.LastColumn, row.LastCellNum - 1)
                Next
                If range.FirstRow < 0 Then range.FirstColumn = 0
                Return range
            End Get
        End Property

        ' Writes the table with its top left corner at (firstRow, firstColumn), counted from 1;
        ' with isFieldNameShown the column names take the first row and the data starts below it.
        ' Numbers, dates and Booleans keep their type; DBNull leaves the cell empty.
        Public Sub ImportDataTable(ByVal dataTable As DataTable, ByVal isFieldNameShown As Boolean, ByVal firstRow As Integer, ByVal firstColumn As Integer) Implements IWorksheet.ImportDataTable
            Dim r As Integer = firstRow - 1
            Dim c As Integer
            Dim dateStyle As ICellStyle = Nothing
            If isFieldNameShown Then
                Dim header As IRow = GetOrCreateRow(r)
                For c = 0 To dataTable.Columns.Count - 1
                    header.CreateCell(firstColumn - 1 + c).SetCellValue(dataTable.Columns(c).ColumnName)
                Next
                r += 1
            End If
            For Each dataRow As DataRow In dataTable.Rows
                Dim row As IRow = GetOrCreateRow(r)
                For c = 0 To dataTable.Columns.Count - 1
                    Dim value As Object = dataRow(c)
                    If value Is DBNull.Value OrElse value Is Nothing Then Continue For
                    Dim cell As ICell = row.CreateCell(firstColumn - 1 + c)
                    Select Case Type.GetTypeCode(value.GetType())
                        Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                             TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                            cell.SetCellValue(Convert.ToDouble(value))
                        Case TypeCode.Boolean
                            cell.SetCellValue(CBool(value))
                        Case TypeCode.DateTime
                            If dateStyle Is Nothing Then
                                dateStyle = m_sheet.Workbook.CreateCellStyle()
                                dateStyle.DataFormat = m_sheet.Workbook.CreateDataFormat().GetFormat("yyyy-mm-dd hh:mm:ss")
                            End If
                            cell.SetCellValue(CDate(value))
                            cell.CellStyle = dateStyle
                        Case Else
                            cell.SetCellValue(value.ToString())
                    End Select
                Next
                r += 1
            Next
        End Sub

        ' Copies the range into a new table of String columns, each cell as the text it shows
        ' (formulas evaluated); an empty cell gives DBNull. With ColumnNames the range's first row
        ' names the columns, else they are Column1, Column2, ...
        Public Function ExportDataTable(ByVal range As IRange, ByVal options As ExcelExportDataTableOptions) As DataTable Implements IWorksheet.ExportDataTable
            Dim area As ExcelRange = DirectCast(range, ExcelRange)
            Dim table As New DataTable(m_sheet.SheetName)
            Dim formatter As New DataFormatter()
            Dim evaluator As IFormulaEvaluator = m_sheet.Workbook.GetCreationHelper().CreateFormulaEvaluator()
            Dim r As Integer = area.FirstRow
            Dim c As Integer
            If area.LastRow < area.FirstRow Then Return table
            Dim withNames As Boolean = (options And ExcelExportDataTableOptions.ColumnNames) <> 0
            For c = area.FirstColumn To area.LastColumn
                Dim columnName As String = String.Empty
                If withNames Then columnName = CellText(m_sheet.GetRow(r), c, formatter, evaluator)
                If columnName = String.Empty Then columnName = "Column" & (c - area.FirstColumn + 1)
                table.Columns.Add(columnName, GetType(String))
            Next
            If withNames Then r += 1
            For r = r To area.LastRow
                Dim row As IRow = m_sheet.GetRow(r)
                Dim values(area.LastColumn - area.FirstColumn) As Object
                For c = area.FirstColumn To area.LastColumn
                    Dim text As String = CellText(row, c, formatter, evaluator)
                    If text = String.Empty Then
                        values(c - area.FirstColumn) = DBNull.Value
                    Else
                        values(c - area.FirstColumn) = text
                    End If
                Next
                table.Rows.Add(values)
            Next
            Return table
        End Function

        Private Shared Function CellText(ByVal row As IRow, ByVal column As Integer, ByVal formatter As DataFormatter, ByVal evaluator As IFormulaEvaluator) As String
            If row Is Nothing Then Return String.Empty
            Dim cell As ICell = row.GetCell(column)
            If cell Is Nothing Then Return String.Empty
            Return formatter.FormatCellValue(cell, evaluator)
        End Function

        Private Function GetOrCreateRow(ByVal index As Integer) As IRow
            Dim row As IRow = m_sheet.GetRow(index)
            If row Is Nothing Then row = m_sheet.CreateRow(index)
            Return row
        End Function

    End Class

End Namespace
