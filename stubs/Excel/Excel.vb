' Stand-in for Microsoft.Office.Interop.Excel. Excel is a host program these machines lack, so
' this small library keeps only the members that zengin calls. A workbook (.xls, .xlsx) is read
' with ExcelDataReader, and each cell's Text is its value as Excel shows it, formatted with
' ExcelNumberFormat. Nothing is written back to the workbook, and no Excel window is shown.
Imports System.Collections
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports ExcelDataReader
Imports ExcelNumberFormat

Public Enum XlReferenceStyle
    xlA1 = 1
End Enum

Public Enum XlFindLookIn
    xlFormulas = -4123
End Enum

Public Enum XlSearchOrder
    xlByRows = 1
    xlByColumns = 2
End Enum

Public Enum XlSearchDirection
    xlNext = 1
    xlPrevious = 2
End Enum

''' <summary>
''' Excel.Application: the open workbooks, the active sheet and its selected cell.
''' </summary>
Public Class Application
    Private ReadOnly books As New Workbooks(Me)

    Public Property Visible As Boolean

    Public ReadOnly Property ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1

    ''' <summary>
    ''' The active cell; A1 of the active sheet once a workbook is open.
    ''' </summary>
    Public Property Selection As Object

    Friend Property ActiveSheet As Worksheet

    Public ReadOnly Property Application As Application
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return books
        End Get
    End Property

    ''' <summary>
    ''' All cells of the active sheet; Cells(row, column) is one cell.
    ''' </summary>
    Public ReadOnly Property Cells As Range
        Get
            Return ActiveSheet.Cells
        End Get
    End Property
End Class

''' <summary>
''' CreateObject("Excel.Application") makes this class.
''' </summary>
<ProgId("Excel.Application")>
Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Implements IEnumerable

    Private ReadOnly owner As Application
    Private ReadOnly books As New List(Of Workbook)

    Friend Sub New(ByVal owner As Application)
        Me.owner = owner
    End Sub

    ''' <summary>
    ''' Reads every sheet of the file; the first sheet becomes active.
    ''' </summary>
    Public Function Open(ByVal Filename As String) As Workbook
        Dim book As New Workbook(owner, Path.GetFullPath(Filename))
        Using stream As FileStream = File.Open(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                Do
                    Dim sheet As New Worksheet(book, reader.Name, book.Worksheets.Count + 1)
                    Dim row As Integer = 0
                    While reader.Read()
                        row += 1
                        For col As Integer = 0 To reader.FieldCount - 1
                            sheet.SetCell(row, col + 1, reader.GetValue(col), reader.GetNumberFormatString(col))
                        Next
                    End While
                    book.Worksheets.Add(sheet)
                Loop While reader.NextResult()
            End Using
        End Using
        books.Add(book)
        book.Worksheets(1).Activate()
        Return book
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return books.GetEnumerator()
    End Function
End Class

Public Class Workbook
    Private ReadOnly owner As Application
    Private ReadOnly path As String
    Private ReadOnly sheets As New Sheets

    Friend Sub New(ByVal owner As Application, ByVal path As String)
        Me.owner = owner
        Me.path = path
    End Sub

    Public ReadOnly Property FullName As String
        Get
            Return path
        End Get
    End Property

    Public ReadOnly Property Application As Application
        Get
            Return owner
        End Get
    End Property

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return sheets
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            If owner.ActiveSheet IsNot Nothing AndAlso owner.ActiveSheet.Parent Is Me Then
                Return owner.ActiveSheet
            End If
            Return sheets(1)
        End Get
    End Property
End Class

Public Class Sheets
    Private ReadOnly list As New List(Of Worksheet)

    Public ReadOnly Property Count As Integer
        Get
            Return list.Count
        End Get
    End Property

    ''' <summary>
    ''' Sheets(1) is the first sheet.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Worksheet
        Get
            Return list(Index - 1)
        End Get
    End Property

    Friend Sub Add(ByVal sheet As Worksheet)
        list.Add(sheet)
    End Sub
End Class

Public Class Worksheet
    Private Const MAX_ROW As Integer = 1048576
    Private Const MAX_COLUMN As Integer = 16384

    Private ReadOnly texts As New Dictionary(Of Long, String)
    Private firstRow As Integer = Integer.MaxValue
    Private firstColumn As Integer = Integer.MaxValue
    Private lastRow As Integer = 0
    Private lastColumn As Integer = 0

    Friend ReadOnly Parent As Workbook

    Public ReadOnly Property Name As String
    Public ReadOnly Property Index As Integer

    Friend Sub New(ByVal parent As Workbook, ByVal name As String, ByVal index As Integer)
        Me.Parent = parent
        Me.Name = name
        Me.Index = index
    End Sub

    ''' <summary>
    ''' Keeps the cell as Excel shows it: its value in its number format.
    ''' </summary>
    Friend Sub SetCell(ByVal row As Integer, ByVal column As Integer, ByVal value As Object, ByVal format As String)
        If value Is Nothing Then
            Return
        End If
        Dim numberFormat As New NumberFormat(If(format, "General"))
        Dim text As String = If(numberFormat.IsValid, numberFormat.Format(value, CultureInfo.CurrentCulture), Convert.ToString(value, CultureInfo.CurrentCulture))
        If text = String.Empty Then
            Return
        End If
        texts(CLng(row) * MAX_COLUMN + column) = text
        firstRow = Math.Min(firstRow, row)
        firstColumn = Math.Min(firstColumn, column)
        lastRow = Math.Max(lastRow, row)
        lastColumn = Math.Max(lastColumn, column)
    End Sub

    Friend Function GetText(ByVal row As Integer, ByVal column As Integer) As String
        Dim text As String = Nothing
        If texts.TryGetValue(CLng(row) * MAX_COLUMN + column, text) Then
            Return text
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Makes this the active sheet; the selection moves to its A1 when it was on another sheet.
    ''' </summary>
    Public Sub Activate()
        Dim app As Application = Parent.Application
        Dim selected As Range = TryCast(app.Selection, Range)
        app.ActiveSheet = Me
        If selected Is Nothing OrElse selected.Sheet IsNot Me Then
            app.Selection = New Range(Me, 1, 1, 1, 1)
        End If
    End Sub

    ''' <summary>
    ''' From the first to the last cell that holds anything; A1 on an empty sheet.
    ''' </summary>
    Public ReadOnly Property UsedRange As Range
        Get
            If lastRow = 0 Then
                Return New Range(Me, 1, 1, 1, 1)
            End If
            Return New Range(Me, firstRow, firstColumn, lastRow, lastColumn)
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, MAX_ROW, MAX_COLUMN)
        End Get
    End Property

    ''' <summary>
    ''' One cell by its A1 address, such as "C1".
    ''' </summary>
    Public Function Range(ByVal Cell1 As Object) As Range
        Dim address As String = Convert.ToString(Cell1).Replace("$", "").ToUpperInvariant()
        Dim column As Integer = 0
        Dim i As Integer = 0
        While i < address.Length AndAlso Char.IsLetter(address(i))
            column = column * 26 + (AscW(address(i)) - AscW("A"c) + 1)
            i += 1
        End While
        Dim row As Integer = Integer.Parse(address.Substring(i), CultureInfo.InvariantCulture)
        Return New Range(Me, row, column, row, column)
    End Function
End Class

''' <summary>
''' A block of cells from (Row, Column) to (lastRow, lastColumn) on one sheet.
''' </summary>
Public Class Range
    Friend ReadOnly Sheet As Worksheet
    Private ReadOnly lastRow As Integer
    Private ReadOnly lastColumn As Integer

    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Column As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
        Me.Sheet = sheet
        Me.Row = row
        Me.Column = column
        Me.lastRow = lastRow
        Me.lastColumn = lastColumn
    End Sub

    ''' <summary>
    ''' The first cell's text as Excel shows it; "" when it is empty.
    ''' </summary>
    Public ReadOnly Property Text As String
        Get
            Return Sheet.GetText(Row, Column)
        End Get
    End Property

    ''' <summary>
    ''' Cells(1, 1) is the block's first cell.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
        Get
            Return New Range(Sheet, Row + RowIndex - 1, Column + ColumnIndex - 1, Row + RowIndex - 1, Column + ColumnIndex - 1)
        End Get
    End Property

    ''' <summary>
    ''' The first cell's address, such as "$C$1", or "C$1" with a relative column.
    ''' </summary>
    Public Function Address(Optional ByVal RowAbsolute As Boolean = True, Optional ByVal ColumnAbsolute As Boolean = True) As String
        Dim letters As String = String.Empty
        Dim number As Integer = Column
        While number > 0
            letters = ChrW(AscW("A"c) + (number - 1) Mod 26) & letters
            number = (number - 1) \ 26
        End While
        Return If(ColumnAbsolute, "$", "") & letters & If(RowAbsolute, "$", "") & Row.ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Finds the first non-empty cell whose text is Like What, starting after After (the
    ''' block's first cell when omitted) and wrapping around, by rows or by columns, forwards or
    ''' backwards. Nothing when no cell matches.
    ''' </summary>
    Public Function Find(ByVal What As Object, Optional ByVal After As Object = Nothing, Optional ByVal LookIn As Object = Nothing,
                         Optional ByVal LookAt As Object = Nothing, Optional ByVal SearchOrder As Object = Nothing,
                         Optional ByVal SearchDirection As Object = Nothing) As Range
        Dim rows As Long = lastRow - Row + 1
        Dim columns As Long = lastColumn - Column + 1
        Dim count As Long = rows * columns
        Dim byColumns As Boolean = SearchOrder IsNot Nothing AndAlso CInt(SearchOrder) = XlSearchOrder.xlByColumns
        Dim stepping As Long = If(SearchDirection IsNot Nothing AndAlso CInt(SearchDirection) = XlSearchDirection.xlPrevious, -1, 1)
        Dim start As Range = If(TryCast(After, Range), Me)
        Dim startRow As Long = start.Row - Row
        Dim startColumn As Long = start.Column - Column
        Dim position As Long = If(byColumns, startColumn * rows + startRow, startRow * columns + startColumn)
        Dim pattern As String = Convert.ToString(What)
        For i As Long = 1 To count
            Dim p As Long = ((position + stepping * i) Mod count + count) Mod count
            Dim r As Integer = CInt(Row + If(byColumns, p Mod rows, p \ columns))
            Dim c As Integer = CInt(Column + If(byColumns, p \ rows, p Mod columns))
            Dim text As String = Sheet.GetText(r, c)
            If text <> String.Empty AndAlso text Like pattern Then
                Return New Range(Sheet, r, c, r, c)
            End If
        Next
        Return Nothing
    End Function
End Class
