' Stand-in for NetOffice's ExcelApi (a .NET wrapper around Excel's object model), which is not to be
' had here, and for the Excel behind it. Only the members the add-in uses: the application with its
' WorkbookOpen event, workbooks, dialogs, the calling range and TRANSPOSE. New Application() starts
' an Excel of this stand-in; New Application(Nothing, proxy) wraps the Excel the host handed in.

Namespace NetOffice.ExcelApi

    Public Delegate Sub Application_WorkbookOpenEventHandler(Wb As Workbook)

    Public Class Application
        Private ReadOnly _Host As Application
        Private ReadOnly _Workbooks As Workbooks
        Private _Caller As Object

        Public Event WorkbookOpenEvent As Application_WorkbookOpenEventHandler

        Public Sub New()
            _Host = Me
            _Workbooks = New Workbooks(Me)
        End Sub

        ''' <summary>
        ''' Wraps the Excel application comProxy: shares its workbooks, caller and events.
        ''' </summary>
        Public Sub New(parentObject As Object, comProxy As Object)
            _Host = DirectCast(comProxy, Application)._Host
            AddHandler _Host.WorkbookOpenEvent, Sub(wb) RaiseEvent WorkbookOpenEvent(wb)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return _Host
            End Get
        End Property

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _Host._Workbooks
            End Get
        End Property

        Public ReadOnly Property Dialogs As New Dialogs()

        ''' <summary>
        ''' The range whose formula is being calculated; the host sets it while it evaluates one.
        ''' </summary>
        Public Property Caller As Object
            Get
                Return _Host._Caller
            End Get
            Set(value As Object)
                _Host._Caller = value
            End Set
        End Property

        Public ReadOnly Property WorksheetFunction As New WorksheetFunction()

        Friend Sub OnWorkbookOpen(wb As Workbook)
            RaiseEvent WorkbookOpenEvent(wb)
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly _Application As Application
        Private ReadOnly _Workbooks As New List(Of Workbook)

        Friend Sub New(application As Application)
            _Application = application
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _Workbooks.Count
            End Get
        End Property

        ''' <summary>
        ''' A new workbook with one empty sheet. As in Excel, a new workbook is not an opened one.
        ''' </summary>
        Public Function Add() As Workbook
            Dim wb As New Workbook()
            wb.Worksheets.Add("Sheet1")
            _Workbooks.Add(wb)
            Return wb
        End Function

        ''' <summary>
        ''' Opens a workbook file and raises WorkbookOpen. The file is text, one cell or array
        ''' formula a line: sheet name, address (A1 or A1:B3) and content, separated by tabs; an
        ''' array formula is written in braces, {=…}.
        ''' </summary>
        Public Function Open(fileName As String) As Workbook
            Dim wb As New Workbook()
            For Each line As String In IO.File.ReadAllLines(fileName)
                Dim parts As String() = line.Split({ControlChars.Tab}, 3)
                If parts.Length < 3 Then Continue For
                Dim ws As Worksheet = wb.Worksheets.Find(parts(0))
                If ws Is Nothing Then ws = wb.Worksheets.Add(parts(0))
                If parts(2).StartsWith("{") AndAlso parts(2).EndsWith("}") Then
                    ws.Range(parts(1)).FormulaArray = parts(2).Substring(1, parts(2).Length - 2)
                Else
                    ws.Range(parts(1)).Formula = parts(2)
                End If
            Next
            _Workbooks.Add(wb)
            _Application.OnWorkbookOpen(wb)
            Return wb
        End Function
    End Class

    Public Class Dialogs
        Default Public ReadOnly Property Item(index As Enums.XlBuiltInDialog) As Dialog
            Get
                Return New Dialog()
            End Get
        End Property
    End Class

    Public Class Dialog
        ''' <summary>
        ''' Excel's own dialogs (the function wizard) have no counterpart in this host: the dialog
        ''' closes at once, as if cancelled.
        ''' </summary>
        Public Function Show() As Boolean
            Return False
        End Function
    End Class

    Public Class WorksheetFunction
        ''' <summary>
        ''' TRANSPOSE: rows become columns. A one-dimensional array counts as one row.
        ''' </summary>
        Public Function Transpose(arg1 As Object) As Object
            Dim source As Array = DirectCast(arg1, Array)
            Dim rows As Integer = If(source.Rank = 1, 1, source.GetLength(0))
            Dim columns As Integer = If(source.Rank = 1, source.Length, source.GetLength(1))
            Dim result(columns - 1, rows - 1) As Object
            For r As Integer = 0 To rows - 1
                For c As Integer = 0 To columns - 1
                    result(c, r) = If(source.Rank = 1, source.GetValue(c), source.GetValue(r, c))
                Next
            Next
            Return result
        End Function
    End Class

    Namespace Enums
        Public Enum XlBuiltInDialog
            xlDialogFunctionWizard = 450
        End Enum

        Public Enum XlCellType
            xlCellTypeFormulas = -4123
        End Enum
    End Namespace

End Namespace
