' Stands in for Microsoft.Office.Interop.Excel, as the stock and purchase imports use it: open a workbook,
' take a sheet's used range and read its values. Workbooks (.xls and .xlsx) are read with ExcelDataReader;
' nothing is written back.
Imports System.IO
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlRangeValueDataType
        xlRangeValueDefault = 10
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        ' Reads every sheet of the file: a list of rows, each an array of cell values (Double, String,
        ' Boolean, Date or Nothing).
        Public Function Open(Filename As String) As Workbook
            Dim sheets As New List(Of Worksheet)
            Using stream = File.Open(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                  reader = ExcelReaderFactory.CreateReader(stream)
                Do
                    Dim rows As New List(Of Object())
                    While reader.Read()
                        Dim cells(reader.FieldCount - 1) As Object
                        For i = 0 To reader.FieldCount - 1
                            cells(i) = reader.GetValue(i)
                        Next
                        rows.Add(cells)
                    End While
                    sheets.Add(New Worksheet(rows))
                Loop While reader.NextResult()
            End Using
            Return New Workbook(sheets)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _sheets As Sheets

        Friend Sub New(sheets As List(Of Worksheet))
            _sheets = New Sheets(sheets)
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _list As List(Of Worksheet)

        Friend Sub New(list As List(Of Worksheet))
            _list = list
        End Sub

        ' 1-based, as in Excel.
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Return _list(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly _rows As List(Of Object())

        Friend Sub New(rows As List(Of Object()))
            _rows = rows
        End Sub

        Friend Function Cell(row As Integer, column As Integer) As Object
            If row < 1 OrElse row > _rows.Count Then Return Nothing
            Dim cells = _rows(row - 1)
            If column < 1 OrElse column > cells.Length Then Return Nothing
            Dim value = cells(column - 1)
            If TypeOf value Is String AndAlso CStr(value) = "" Then Return Nothing
            Return value
        End Function

        ' The smallest block holding every cell that has a value (A1 alone when the sheet is empty).
        Public ReadOnly Property UsedRange As Range
            Get
                Dim top = 0, left = 0, bottom = 0, right = 0
                For r = 1 To _rows.Count
                    For c = 1 To _rows(r - 1).Length
                        If Cell(r, c) Is Nothing Then Continue For
                        If top = 0 OrElse r < top Then top = r
                        If left = 0 OrElse c < left Then left = c
                        bottom = Math.Max(bottom, r)
                        right = Math.Max(right, c)
                    Next
                Next
                If top = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, top, left, bottom, right)
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _top, _left, _bottom, _right As Integer
        Private ReadOnly _byRows As Boolean

        Friend Sub New(sheet As Worksheet, top As Integer, left As Integer, bottom As Integer, right As Integer, Optional byRows As Boolean = False)
            _sheet = sheet
            _top = top
            _left = left
            _bottom = bottom
            _right = right
            _byRows = byRows
        End Sub

        ' The cell at (RowIndex, ColumnIndex), counted from this range's top left cell, 1-based.
        Default Public ReadOnly Property Item(RowIndex As Object, ColumnIndex As Object) As Range
            Get
                Dim r = _top + CInt(RowIndex) - 1, c = _left + CInt(ColumnIndex) - 1
                Return New Range(_sheet, r, c, r, c)
            End Get
        End Property

        ' The rows of this range; its Count is the number of rows.
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(_sheet, _top, _left, _bottom, _right, True)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Dim height = _bottom - _top + 1
                Return If(_byRows, height, height * (_right - _left + 1))
            End Get
        End Property

        ' One cell: its value. More cells: a 1-based Object(rows, columns) array.
        Public ReadOnly Property Value(Optional RangeValueDataType As Object = Nothing) As Object
            Get
                If _top = _bottom AndAlso _left = _right Then Return _sheet.Cell(_top, _left)
                Dim values = CType(Array.CreateInstance(GetType(Object), New Integer() {_bottom - _top + 1, _right - _left + 1}, New Integer() {1, 1}), Object(,))
                For r = _top To _bottom
                    For c = _left To _right
                        values(r - _top + 1, c - _left + 1) = _sheet.Cell(r, c)
                    Next
                Next
                Return values
            End Get
        End Property
    End Class

End Namespace
