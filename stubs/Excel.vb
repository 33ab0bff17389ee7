' Stand-in for Microsoft Excel's automation object (COM "Excel.Application"), which is not on this
' machine. The program reaches it late-bound through CreateObject("Excel.Application"), which under
' Mono makes the class of the program's folder whose ProgId fits. It holds only the members the
' program calls to read recipients from and save them to .xls/.xlsx files, and hands the reading
' and writing on to NPOI. Like Excel, Range(...).Value is a 1-based two-dimensional array.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property ActiveWorkbook As Workbook
        Public Property Selection As Range
        ''' <summary>Excel 2016's version: files are saved as .xlsx.</summary>
        Public ReadOnly Property Version As String = "16.0"

        ''' <summary>The worksheets of the active workbook.</summary>
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return ActiveWorkbook.Worksheets
            End Get
        End Property

        ''' <summary>Every cell of the active workbook's first sheet.</summary>
        Public ReadOnly Property Cells As Range
            Get
                ' This stub always uses the first sheet of the active workbook, while Excel's
                ' Application.Cells is the active sheet's cells.
                Return ActiveWorkbook.Worksheets(1).Cells
            End Get
        End Property

        ''' <summary>
        ''' This stub only forgets the active workbook and closes nothing, while Excel's Quit ends
        ''' the application.
        ''' </summary>
        Public Sub Quit()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application

        Public Sub New(ByVal app As Application)
            _app = app
        End Sub

        ''' <summary>
        ''' This stub ignores UpdateLinks and ReadOnly, which Excel honours, and reads the whole
        ''' file into memory, so the file is not held open the way Excel holds it.
        ''' </summary>
        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Workbook
            Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                _app.ActiveWorkbook = New Workbook(_app, WorkbookFactory.Create(fs))
            End Using
            Return _app.ActiveWorkbook
        End Function

        ''' <summary>A new workbook of one sheet, in Excel 2007's format (.xlsx).</summary>
        Public Function Add() As Workbook
            Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
            wb.CreateSheet("Sheet1")
            _app.ActiveWorkbook = New Workbook(_app, wb)
            Return _app.ActiveWorkbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _wb As IWorkbook
        Public ReadOnly Property Worksheets As Sheets

        Public Sub New(ByVal app As Application, ByVal wb As IWorkbook)
            _wb = wb
            Worksheets = New Sheets(app, wb)
        End Sub

        Public Sub SaveAs(ByVal Filename As String)
            Using fs As New FileStream(Filename, FileMode.Create, FileAccess.Write)
                _wb.Write(fs)
            End Using
        End Sub

        ''' <summary>
        ''' This stub ignores SaveChanges and saves nothing, while Excel's Close saves the workbook
        ''' when it is True.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            _wb.Close()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _app As Application
        Private ReadOnly _wb As IWorkbook
        Private ReadOnly _sheets As New Dictionary(Of Integer, Worksheet)

        Public Sub New(ByVal app As Application, ByVal wb As IWorkbook)
            _app = app : _wb = wb
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _wb.NumberOfSheets
            End Get
        End Property

        ''' <summary>The sheet at a 1-based index.</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
            Get
                ' This stub takes only a 1-based number, while Excel's Worksheets also takes a
                ' sheet's name.
                If Not _sheets.ContainsKey(index) Then _sheets(index) = New Worksheet(_app, _wb.GetSheetAt(index - 1))
                Return _sheets(index)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly App As Application
        Friend ReadOnly Sheet As ISheet
        ''' <summary>
        ''' The format set on the sheet's cells (the program formats only the whole sheet): given to
        ''' the cells there are and to those written later, as Excel does.
        ''' </summary>
        Friend Style As ICellStyle

        Public Sub New(ByVal app As Application, ByVal sheet As ISheet)
            Me.App = app : Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        ''' <summary>The cells from the first used row and column to the last ones (A1 when empty).</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim r1 As Integer = -1, r2 As Integer = 0, c1 As Integer = Integer.MaxValue, c2 As Integer = 0
                For Each row As IRow In Rows()
                    If row.FirstCellNum < 0 Then Continue For
                    If r1 < 0 Then r1 = row.RowNum + 1
                    r2 = row.RowNum + 1
                    c1 = Math.Min(c1, row.FirstCellNum + 1)
                    c2 = Math.Max(c2, CInt(row.LastCellNum))
                Next
                If r1 < 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, r1, c1, r2, c2)
            End Get
        End Property

        ''' <summary>A range such as "A1:B9".</summary>
        Public Function Range(ByVal address As String) As Range
            Dim parts() As String = address.Split(":"c)
            Dim a() As Integer = Cell(parts(0)), b() As Integer = Cell(parts(parts.Length - 1))
            Return New Range(Me, a(0), a(1), b(0), b(1))
        End Function

        ''' <summary>Whole columns such as "A:B".</summary>
        Public Function Columns(ByVal address As String) As Range
            Dim r As Range = Range(address)
            Return r.EntireColumn
        End Function

        Friend Iterator Function Rows() As IEnumerable(Of IRow)
            Dim e As IEnumerator = Sheet.GetRowEnumerator()
            While e.MoveNext()
                Yield CType(e.Current, IRow)
            End While
        End Function

        ''' <summary>Row and column (1-based) of an address such as "B9"; a missing row is row 1.</summary>
        Private Shared Function Cell(ByVal address As String) As Integer()
            Dim col As Integer = 0, i As Integer = 0
            address = address.Trim().ToUpperInvariant()
            While i < address.Length AndAlso Char.IsLetter(address(i))
                col = col * 26 + AscW(address(i)) - AscW("A"c) + 1
                i += 1
            End While
            Return New Integer() {If(i < address.Length, CInt(address.Substring(i)), 1), col}
        End Function
    End Class

    Public Class Range
        Private ReadOnly _ws As Worksheet
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Public Sub New(ByVal ws As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            _ws = ws : _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
        End Sub

        Public ReadOnly Property Columns As Lines
            Get
                Return New Lines(_c2 - _c1 + 1)
            End Get
        End Property

        Public ReadOnly Property Rows As Lines
            Get
                Return New Lines(_r2 - _r1 + 1)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(_ws, 1, _c1, 1048576, _c2)
            End Get
        End Property

        ''' <summary>The cells' values as an Object(rows, columns) array indexed from 1.</summary>
        Public Property Value As Object
            Get
                ' In this stub a one-cell range still gives a 1-by-1 array, where Excel gives the
                ' value itself, and date cells come back as Double, where Excel gives a Date.
                Dim data As Array = Array.CreateInstance(GetType(Object), New Integer() {_r2 - _r1 + 1, _c2 - _c1 + 1}, New Integer() {1, 1})
                For r As Integer = _r1 To _r2
                    Dim row As IRow = _ws.Sheet.GetRow(r - 1)
                    If row Is Nothing Then Continue For
                    For c As Integer = _c1 To _c2
                        data.SetValue(CellValue(row.GetCell(c - 1)), r - _r1 + 1, c - _c1 + 1)
                    Next
                Next
                Return data
            End Get
            Set(ByVal data As Object)
                ' This stub takes only an array, so a single value fails the cast, while Excel
                ' writes one value into every cell of the range; a Boolean is stored here as the
                ' number -1 or 0, where Excel keeps a Boolean.
                Dim a As Array = CType(data, Array)
                For r As Integer = _r1 To _r2
                    Dim row As IRow = If(_ws.Sheet.GetRow(r - 1), _ws.Sheet.CreateRow(r - 1))
                    For c As Integer = _c1 To _c2
                        Dim v As Object = a.GetValue(r - _r1 + a.GetLowerBound(0), c - _c1 + a.GetLowerBound(1))
                        Dim cell As ICell = row.GetCell(c - 1)
                        If v Is Nothing Then
                            If cell IsNot Nothing Then row.RemoveCell(cell)
                            Continue For
                        End If
                        If cell Is Nothing Then cell = row.CreateCell(c - 1)
                        If TypeOf v Is String Then cell.SetCellValue(CStr(v)) Else cell.SetCellValue(CDbl(v))
                        If _ws.Style IsNot Nothing Then cell.CellStyle = _ws.Style
                    Next
                Next
            End Set
        End Property

        Public Sub [Select]()
            _ws.App.Selection = Me
        End Sub

        ''' <summary>The number format, such as "@" for text.</summary>
        Public WriteOnly Property NumberFormatLocal As String
            Set(ByVal format As String)
                ' The format goes to the one style the whole sheet shares, so it reaches every
                ' cell already given that style and every cell written later, while Excel formats
                ' only the range's cells.
                Style.DataFormat = _ws.Sheet.Workbook.CreateDataFormat().GetFormat(format)
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                If _ws.Style Is Nothing OrElse _ws.Style.FontIndex = 0 Then
                    Style.SetFont(_ws.Sheet.Workbook.CreateFont())
                End If
                Return New Font(_ws.Style.GetFont(_ws.Sheet.Workbook))
            End Get
        End Property

        Public Sub AutoFit()
            For c As Integer = _c1 To _c2
                _ws.Sheet.AutoSizeColumn(c - 1)
            Next
        End Sub

        ''' <summary>The sheet's format, given to the range's cells.</summary>
        Private ReadOnly Property Style As ICellStyle
            Get
                If _ws.Style Is Nothing Then _ws.Style = _ws.Sheet.Workbook.CreateCellStyle()
                For Each row As IRow In _ws.Rows()
                    If row.RowNum + 1 < _r1 OrElse row.RowNum + 1 > _r2 Then Continue For
                    For Each cell As ICell In row.Cells
                        If cell.ColumnIndex + 1 >= _c1 AndAlso cell.ColumnIndex + 1 <= _c2 Then cell.CellStyle = _ws.Style
                    Next
                Next
                Return _ws.Style
            End Get
        End Property

        Private Shared Function CellValue(ByVal cell As ICell) As Object
            If cell Is Nothing Then Return Nothing
            Select Case If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                Case CellType.String : Return cell.StringCellValue
                Case CellType.Numeric : Return cell.NumericCellValue
                Case CellType.Boolean : Return cell.BooleanCellValue
            End Select
            Return Nothing
        End Function
    End Class

    ''' <summary>The columns or rows of a range: only their count.</summary>
    Public Class Lines
        Public ReadOnly Property Count As Integer

        Public Sub New(ByVal count As Integer)
            Me.Count = count
        End Sub
    End Class

    Public Class Font
        Private ReadOnly _font As IFont

        Public Sub New(ByVal font As IFont)
            _font = font
        End Sub

        Public WriteOnly Property Name As String
            Set(ByVal value As String)
                _font.FontName = value
            End Set
        End Property

        Public WriteOnly Property Size As Double
            Set(ByVal value As Double)
                _font.FontHeightInPoints = value
            End Set
        End Property
    End Class

End Namespace
