' Stand-in for Excel-DNA's ExcelDna.Integration library (the bridge between Excel and a .NET add-in),
' which is not to be had here. Only the members the add-in uses: the attributes that describe a
' worksheet function and its arguments, ExcelEmpty (a blank cell as an argument), ExcelReference,
' XlCall, ExcelDnaUtil.Application and IExcelAddIn. The host that loads the add-in (in place of Excel)
' hands its Excel application object to ExcelDnaUtil.Application and calls IExcelAddIn.AutoOpen.

Namespace ExcelDna.Integration

    ''' <summary>
    ''' Marks a method as a worksheet function and gives its category and description for the
    ''' function wizard.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class ExcelFunctionAttribute
        Inherits Attribute

        Public Category As String
        Public Description As String
        Public IsHidden As Boolean
    End Class

    ''' <summary>
    ''' The name and description of a worksheet function's argument.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Parameter)>
    Public Class ExcelArgumentAttribute
        Inherits Attribute

        Public Name As String
        Public Description As String
    End Class

    ''' <summary>
    ''' A blank cell, as the host passes it inside an argument range.
    ''' </summary>
    Public NotInheritable Class ExcelEmpty
        Public Shared ReadOnly Value As New ExcelEmpty()

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' A reference to cells of a sheet, as Excel passes it to a function.
    ''' </summary>
    Public Class ExcelReference
    End Class

    ''' <summary>
    ''' Excel's C API. There is no Excel here to answer it.
    ''' </summary>
    Public NotInheritable Class XlCall
        Public Const xlfReftext As Integer = 146

        Private Sub New()
        End Sub

        Public Shared Function Excel(xlFunction As Integer, ParamArray args() As Object) As Object
            Throw New NotSupportedException("Excel's C API is not available in this host.")
        End Function
    End Class

    Public NotInheritable Class ExcelDnaUtil
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The host's Excel application object; the host sets it before it opens the add-in.
        ''' </summary>
        Public Shared Property Application As Object
    End Class

    ''' <summary>
    ''' The add-in's start: the host calls AutoOpen when it loads the add-in and AutoClose when it
    ''' unloads it.
    ''' </summary>
    Public Interface IExcelAddIn
        Sub AutoOpen()
        Sub AutoClose()
    End Interface

End Namespace
