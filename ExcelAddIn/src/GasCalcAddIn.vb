Imports ExcelDna.Integration

''' <summary>
''' The add-in's start: Excel-DNA calls AutoOpen when Excel loads the add-in, which creates the
''' GasCalc library, hooks the workbook-open conversion and adds the "GasCalc" menu.
''' </summary>
Public Class GasCalcAddIn
    Implements IExcelAddIn

    Public Sub AutoOpen() Implements IExcelAddIn.AutoOpen
        GasCalcFunctions.Init()
    End Sub

    Public Sub AutoClose() Implements IExcelAddIn.AutoClose
    End Sub

End Class
