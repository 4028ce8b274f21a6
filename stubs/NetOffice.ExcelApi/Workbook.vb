' Stand-in for NetOffice's ExcelApi workbook model (Workbook, Sheets, Worksheet, Range), which is not
' to be had here: an in-memory workbook of sheets whose cells hold a constant or a formula, or belong
' to an array formula over a block of cells. Only the members the add-in uses to read and rewrite
' formulas, and Worksheet.Range(address) for the host.

Namespace NetOffice.ExcelApi

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets()
    End Class

    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly _Sheets As New List(Of Worksheet)

        ''' <summary>
        ''' A sheet by its 1-based index or its name.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                If TypeOf index Is String Then Return Find(CStr(index))
                Return _Sheets(CInt(index) - 1)
            End Get
        End Property

        Friend Function Find(name As String) As Worksheet
            Return _Sheets.Find(Function(ws) String.Equals(ws.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Function Add(name As String) As Worksheet
            Dim ws As New Worksheet With {.Name = name}
            _Sheets.Add(ws)
            Return ws
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _Sheets.GetEnumerator()
        End Function
    End Class

    Public Class _Worksheet
        Public Property Name As String
    End Class

    Public Class Worksheet
        Inherits _Worksheet

        Private Const MaxRows As Integer = 1048576
        Private Const MaxColumns As Integer = 16384

        ''' <summary>Constants and formulas of single cells, by (row, column).</summary>
        Friend ReadOnly Contents As New Dictionary(Of (Integer, Integer), String)
        ''' <summary>The blocks of the array formulas, with their formulas.</summary>
        Friend ReadOnly Arrays As New Dictionary(Of Area, String)

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, {New Area(1, 1, MaxRows, MaxColumns)})
            End Get
        End Property

        ''' <summary>
        ''' The smallest block that holds every non-empty cell; A1 on an empty sheet.
        ''' </summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim used As List(Of (Integer, Integer)) = UsedCells()
                If used.Count = 0 Then Return Range("A1")
                Dim top As Integer = used.Min(Function(c) c.Item1), left As Integer = used.Min(Function(c) c.Item2)
                Return New Range(Me, {New Area(top, left, used.Max(Function(c) c.Item1) - top + 1, used.Max(Function(c) c.Item2) - left + 1)})
            End Get
        End Property

        ''' <summary>
        ''' The cell or block at an A1-style address such as "B2" or "$C$3:$C$11".
        ''' </summary>
        Public ReadOnly Property Range(address As String) As Range
            Get
                Dim corners As String() = address.Replace("$", "").Split(":"c)
                Dim first As (Integer, Integer) = ParseCell(corners(0))
                Dim last As (Integer, Integer) = ParseCell(corners(corners.Length - 1))
                Return New Range(Me, {New Area(first.Item1, first.Item2, last.Item1 - first.Item1 + 1, last.Item2 - first.Item2 + 1)})
            End Get
        End Property

        Private Shared Function ParseCell(cell As String) As (Integer, Integer)
            Dim column As Integer = 0, i As Integer = 0
            While i < cell.Length AndAlso Char.IsLetter(cell(i))
                column = column * 26 + AscW(Char.ToUpperInvariant(cell(i))) - AscW("A"c) + 1
                i += 1
            End While
            Return (Integer.Parse(cell.Substring(i)), column)
        End Function

        ''' <summary>Every cell with a constant or a formula, array cells included.</summary>
        Friend Function UsedCells() As List(Of (Integer, Integer))
            Dim used As New List(Of (Integer, Integer))(Contents.Keys)
            For Each block As Area In Arrays.Keys
                used.AddRange(block.Cells())
            Next
            Return used
        End Function

        Friend Function ArrayAt(cell As (Integer, Integer)) As Area
            Return Arrays.Keys.FirstOrDefault(Function(block) block.Contains(cell))
        End Function
    End Class

    ''' <summary>
    ''' A block of cells: its top-left cell and its size.
    ''' </summary>
    Friend Class Area
        Friend ReadOnly Row, Column, Rows, Columns As Integer

        Friend Sub New(row As Integer, column As Integer, rows As Integer, columns As Integer)
            Me.Row = row : Me.Column = column : Me.Rows = rows : Me.Columns = columns
        End Sub

        Friend Function Contains(cell As (Integer, Integer)) As Boolean
            Return cell.Item1 >= Row AndAlso cell.Item1 < Row + Rows AndAlso cell.Item2 >= Column AndAlso cell.Item2 < Column + Columns
        End Function

        Friend Iterator Function Cells() As IEnumerable(Of (Integer, Integer))
            For r As Integer = Row To Row + Rows - 1
                For c As Integer = Column To Column + Columns - 1
                    Yield (r, c)
                Next
            Next
        End Function
    End Class

    ''' <summary>
    ''' Cells of one sheet, in one or more blocks (areas). For Each gives its cells one by one;
    ''' Row, Column, Rows and Columns describe the first block.
    ''' </summary>
    Public Class Range
        Implements IEnumerable

        Private Enum Unit
            Cells
            Rows
            Columns
        End Enum

        Private ReadOnly _Worksheet As Worksheet
        Private ReadOnly _Areas As Area()
        Private ReadOnly _CountOf As Unit

        Friend Sub New(worksheet As Worksheet, areas As Area())
            Me.New(worksheet, areas, Unit.Cells)
        End Sub

        Private Sub New(worksheet As Worksheet, areas As Area(), countOf As Unit)
            _Worksheet = worksheet
            _Areas = areas
            _CountOf = countOf
        End Sub

        Public ReadOnly Property Worksheet As Worksheet
            Get
                Return _Worksheet
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return _Areas(0).Row
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return _Areas(0).Column
            End Get
        End Property

        ''' <summary>The rows of the first block; its Count is their number.</summary>
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(_Worksheet, {_Areas(0)}, Unit.Rows)
            End Get
        End Property

        ''' <summary>The columns of the first block; its Count is their number.</summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(_Worksheet, {_Areas(0)}, Unit.Columns)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Select Case _CountOf
                    Case Unit.Rows : Return _Areas.Sum(Function(a) a.Rows)
                    Case Unit.Columns : Return _Areas.Sum(Function(a) a.Columns)
                    Case Else : Return _Areas.Sum(Function(a) a.Rows * a.Columns)
                End Select
            End Get
        End Property

        Private ReadOnly Property FirstCell As (Integer, Integer)
            Get
                Return (_Areas(0).Row, _Areas(0).Column)
            End Get
        End Property

        ''' <summary>
        ''' The cells of this range that hold a formula, single or array; an error when there is
        ''' none.
        ''' </summary>
        Public Function SpecialCells(type As Enums.XlCellType) As Range
            Dim found As New List(Of Area)
            For Each cell As (Integer, Integer) In _Worksheet.UsedCells().OrderBy(Function(c) c.Item1).ThenBy(Function(c) c.Item2)
                If Not _Areas.Any(Function(a) a.Contains(cell)) Then Continue For
                Dim text As String = Nothing
                If _Worksheet.ArrayAt(cell) IsNot Nothing OrElse (_Worksheet.Contents.TryGetValue(cell, text) AndAlso text.StartsWith("=")) Then
                    found.Add(New Area(cell.Item1, cell.Item2, 1, 1))
                End If
            Next
            If found.Count = 0 Then Throw New Runtime.InteropServices.COMException("No cells were found.")
            Return New Range(_Worksheet, found.ToArray())
        End Function

        ''' <summary>Whether the first cell belongs to an array formula.</summary>
        Public ReadOnly Property HasArray As Object
            Get
                Return _Worksheet.ArrayAt(FirstCell) IsNot Nothing
            End Get
        End Property

        ''' <summary>The array formula that the first cell belongs to.</summary>
        Public ReadOnly Property CurrentArray As Range
            Get
                Dim block As Area = _Worksheet.ArrayAt(FirstCell)
                If block Is Nothing Then Throw New Runtime.InteropServices.COMException("The cell is not part of an array.")
                Return New Range(_Worksheet, {block})
            End Get
        End Property

        ''' <summary>
        ''' The first cell's formula or constant (an array cell gives its array's formula). Setting it
        ''' writes the same text into each cell.
        ''' </summary>
        Public Property Formula As Object
            Get
                Dim block As Area = _Worksheet.ArrayAt(FirstCell)
                If block IsNot Nothing Then Return _Worksheet.Arrays(block)
                Dim text As String = Nothing
                Return If(_Worksheet.Contents.TryGetValue(FirstCell, text), text, "")
            End Get
            Set(value As Object)
                If _Areas.Any(Function(a) a.Cells().Any(Function(c) _Worksheet.ArrayAt(c) IsNot Nothing)) Then
                    Throw New Runtime.InteropServices.COMException("You can't change part of an array.")
                End If
                For Each cell As (Integer, Integer) In _Areas.SelectMany(Function(a) a.Cells())
                    _Worksheet.Contents(cell) = CStr(value)
                Next
            End Set
        End Property

        ''' <summary>
        ''' The array formula of the first cell. Setting it enters one array formula over the first
        ''' block, replacing the arrays that lie wholly inside it.
        ''' </summary>
        Public Property FormulaArray As Object
            Get
                Return Formula
            End Get
            Set(value As Object)
                Dim block As Area = _Areas(0)
                For Each other As Area In _Worksheet.Arrays.Keys.ToList()
                    If Not other.Cells().Any(AddressOf block.Contains) Then Continue For
                    If Not other.Cells().All(AddressOf block.Contains) Then
                        Throw New Runtime.InteropServices.COMException("You can't change part of an array.")
                    End If
                    _Worksheet.Arrays.Remove(other)
                Next
                For Each cell As (Integer, Integer) In block.Cells()
                    _Worksheet.Contents.Remove(cell)
                Next
                _Worksheet.Arrays.Add(block, CStr(value))
            End Set
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _Areas.SelectMany(Function(a) a.Cells()).Select(Function(c) New Range(_Worksheet, {New Area(c.Item1, c.Item2, 1, 1)})).GetEnumerator()
        End Function
    End Class

End Namespace
