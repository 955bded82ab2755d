' A stand-in for Microsoft Excel's interop assembly (Microsoft.Office.Interop.Excel). Excel and
' COM cannot be had here, so these classes read and write real .xls files through NPOI. They hold
' only the members that TA-Mapper calls; rows and columns are 1-based, as in Excel.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Public Enum XlPattern
    xlPatternSolid = 1
End Enum

<ComVisible(True), ProgId("Excel.Application")>
Public Class Application
    Private ReadOnly mWorkbooks As Workbooks

    Public Sub New()
        mWorkbooks = New Workbooks(Me)
    End Sub

    Public ReadOnly Property Workbooks() As Workbooks
        Get
            Return mWorkbooks
        End Get
    End Property

    ''' <summary>The worksheets of the active workbook, the one opened or added last.</summary>
    Public ReadOnly Property Worksheets() As Sheets
        Get
            Return mWorkbooks.Active.Worksheets
        End Get
    End Property

    ''' <summary>The range that Range.Select() selected last.</summary>
    Public Property Selection() As Object

    Public Function Columns(ByVal spec As String) As Range
        Return ActiveSheet().Columns(spec)
    End Function

    Public Function Range(ByVal address As String) As Range
        Dim cells() As String = address.Split(":"c)
        Return ActiveSheet().Range(cells(0), cells(cells.Length - 1))
    End Function

    Public Sub Quit()
        mWorkbooks.Clear()
    End Sub

    Private Function ActiveSheet() As Worksheet
        Dim book As Workbook = mWorkbooks.Active
        Return New Worksheet(book, book.Book.GetSheetAt(book.Book.ActiveSheetIndex))
    End Function
End Class

Public Class Workbooks
    Private ReadOnly mApp As Application
    Private ReadOnly mBooks As New List(Of Workbook)

    Friend Sub New(ByVal app As Application)
        mApp = app
    End Sub

    Public Function Open(ByVal Filename As String) As Workbook
        Using stream As FileStream = File.OpenRead(Filename)
            Return Track(New HSSFWorkbook(stream))
        End Using
    End Function

    ''' <summary>A new workbook has three sheets, as Excel's does.</summary>
    Public Function Add() As Workbook
        Dim book As New HSSFWorkbook()
        For index As Integer = 1 To 3
            book.CreateSheet("Sheet" & index)
        Next
        Return Track(book)
    End Function

    Friend ReadOnly Property Active() As Workbook
        Get
            Return mBooks(mBooks.Count - 1)
        End Get
    End Property

    Friend Sub Remove(ByVal book As Workbook)
        mBooks.Remove(book)
    End Sub

    Friend Sub Clear()
        mBooks.Clear()
    End Sub

    Private Function Track(ByVal book As HSSFWorkbook) As Workbook
        Dim wrapper As New Workbook(mApp, book)
        mBooks.Add(wrapper)
        Return wrapper
    End Function
End Class

Public Class Workbook
    Friend ReadOnly Application As Application
    Friend ReadOnly Book As HSSFWorkbook

    Friend Sub New(ByVal app As Application, ByVal book As HSSFWorkbook)
        Application = app
        Me.Book = book
    End Sub

    Public ReadOnly Property Worksheets() As Sheets
        Get
            Return New Sheets(Me)
        End Get
    End Property

    Public Sub SaveAs(ByVal Filename As String)
        Using stream As FileStream = File.Create(Filename)
            Book.Write(stream)
        End Using
    End Sub

    ''' <summary>Closes without writing: the callers save with SaveAs first, or change nothing.</summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        Application.Workbooks.Remove(Me)
    End Sub
End Class

Public Class Sheets
    Private ReadOnly mBook As Workbook

    Friend Sub New(ByVal book As Workbook)
        mBook = book
    End Sub

    ''' <summary>A sheet by its name or by its 1-based position.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
        Get
            Dim sheet As ISheet
            If TypeOf Index Is String Then
                sheet = mBook.Book.GetSheet(Index)
            Else
                sheet = mBook.Book.GetSheetAt(CInt(Index) - 1)
            End If
            If sheet Is Nothing Then Throw New ArgumentException("No sheet " & Index.ToString())
            Return New Worksheet(mBook, sheet)
        End Get
    End Property
End Class

Public Class Worksheet
    Friend ReadOnly Parent As Workbook
    Friend ReadOnly Sheet As ISheet

    Friend Sub New(ByVal book As Workbook, ByVal sheet As ISheet)
        Parent = book
        Me.Sheet = sheet
    End Sub

    Public Property Name() As String
        Get
            Return Sheet.SheetName
        End Get
        Set(ByVal value As String)
            Parent.Book.SetSheetName(Parent.Book.GetSheetIndex(Sheet), value)
        End Set
    End Property

    ''' <summary>Every cell of the sheet; Cells(row, column) picks one.</summary>
    Public ReadOnly Property Cells() As Range
        Get
            Return New Range(Me, 1, 1, 256)
        End Get
    End Property

    ''' <summary>The block from cell1 to cell2, each an address such as "A1".</summary>
    Public Function Range(ByVal Cell1 As String, Optional ByVal Cell2 As String = Nothing) As Range
        Dim top, left, bottom, right As Integer
        ParseAddress(Cell1, top, left)
        ParseAddress(If(Cell2, Cell1), bottom, right)
        Return New Range(Me, top, left, right)
    End Function

    ''' <summary>Whole columns, such as "A" or "B:C".</summary>
    Public Function Columns(ByVal spec As String) As Range
        Dim letters() As String = spec.Split(":"c)
        Dim first, last, row As Integer
        ParseAddress(letters(0), row, first)
        ParseAddress(letters(letters.Length - 1), row, last)
        Return New Range(Me, 1, first, last)
    End Function

    Private Shared Sub ParseAddress(ByVal address As String, ByRef row As Integer, ByRef column As Integer)
        column = 0
        row = 0
        For Each c As Char In address.ToUpperInvariant()
            If Char.IsLetter(c) Then
                column = column * 26 + (AscW(c) - AscW("A"c) + 1)
            Else
                row = row * 10 + (AscW(c) - AscW("0"c))
            End If
        Next
    End Sub
End Class

Public Class Range
    Private ReadOnly mSheet As Worksheet
    Private ReadOnly mTop, mLeft, mRight As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal top As Integer, ByVal left As Integer, ByVal right As Integer)
        mSheet = sheet
        mTop = top
        mLeft = left
        mRight = right
    End Sub

    Public Property Font() As New Font()
    Public Property Interior() As New Interior()

    ''' <summary>The cell at row and column, counted from this range's top left cell.</summary>
    Default Public ReadOnly Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
        Get
            Return New Range(mSheet, mTop + RowIndex - 1, mLeft + ColumnIndex - 1, mLeft + ColumnIndex - 1)
        End Get
    End Property

    ''' <summary>
    ''' The top left cell's value: a number reads as Double, text as String, an empty cell as
    ''' Nothing. A number that is set is stored as a number, anything else as text.
    ''' </summary>
    Public Property Value() As Object
        Get
            Dim row As IRow = mSheet.Sheet.GetRow(mTop - 1)
            Dim cell As ICell = If(row Is Nothing, Nothing, row.GetCell(mLeft - 1))
            If cell Is Nothing Then Return Nothing
            Select Case cell.CellType
                Case CellType.Numeric
                    Return cell.NumericCellValue
                Case CellType.String
                    Return cell.StringCellValue
            End Select
            Return Nothing
        End Get
        Set(ByVal value As Object)
            Dim row As IRow = If(mSheet.Sheet.GetRow(mTop - 1), mSheet.Sheet.CreateRow(mTop - 1))
            Dim cell As ICell = row.GetCell(mLeft - 1, MissingCellPolicy.CREATE_NULL_AS_BLANK)
            If value Is Nothing Then
                cell.SetCellType(CellType.Blank)
            ElseIf TypeOf value Is String OrElse Not TypeOf value Is IConvertible Then
                cell.SetCellValue(value.ToString())
            Else
                cell.SetCellValue(Convert.ToDouble(value))
            End If
        End Set
    End Property

    ''' <summary>In characters, as Excel counts it; setting it sizes every column of the range.</summary>
    Public Property ColumnWidth() As Double
        Get
            Return mSheet.Sheet.GetColumnWidth(mLeft - 1) / 256
        End Get
        Set(ByVal value As Double)
            For column As Integer = mLeft To mRight
                mSheet.Sheet.SetColumnWidth(column - 1, CInt(value * 256))
            Next
        End Set
    End Property

    Public Sub [Select]()
        mSheet.Parent.Application.Selection = Me
    End Sub
End Class

Public Class Font
    Public Property Bold() As Boolean
    Public Property Size() As Double
    Public Property ColorIndex() As Object
End Class

Public Class Interior
    Public Property ColorIndex() As Object
    Public Property Pattern() As Object
End Class
