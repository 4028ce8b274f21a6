Imports System.IO
Imports ExcelAddIn
Imports ExcelDna.Integration
Imports GasCalc

''' <summary>
''' The add-in as Excel runs it: started through IExcelAddIn.AutoOpen, its worksheet functions given
''' cells as a sheet passes them. No licence key: the analyses are demo gases.
''' </summary>
Public Class AddInTests
    ''' <summary>
    ''' Starts a NetOffice Excel host, makes it ExcelDna's application and runs the add-in's
    ''' AutoOpen once, when the class is first used. Shared fields initialise in the order they are
    ''' written, so the host exists before the demo cell arrays are built. The tests then call the
    ''' worksheet functions directly with Object arrays shaped as Excel passes a range. They check
    ''' for a Double, a message string, a 2-D result, a reshaped array, or formulas rewritten when a
    ''' workbook opens.
    ''' </summary>
    Private Shared ReadOnly Excel As NetOffice.ExcelApi.Application = Start()
    Private Shared ReadOnly X21 As Object() = Cells(DemoGan.X21, 21)
    Private Shared ReadOnly X58 As Object() = Cells(DemoGan.X58, 58)

    Private Shared Function Start() As NetOffice.ExcelApi.Application
        Dim host As New NetOffice.ExcelApi.Application()
        ' The host is assigned before AutoOpen runs, so anything AutoOpen reads from
        ' ExcelDnaUtil.Application is this instance.
        ExcelDnaUtil.Application = host
        Dim addIn As IExcelAddIn = New GasCalcAddIn()
        addIn.AutoOpen()
        Return host
    End Function

    Private Shared Function Cells(demo As DemoGan, count As Integer) As Object()
        Dim values As Double() = New GasCalc.Application().CreateDemoGan(demo).ToArray()
        ' Range(1, count) starts at index 1, so element 0 of the analysis array is never used. For
        ' count 21 the cells are values(1) to values(21). A zero component becomes
        ' ExcelEmpty.Value, which is how a blank cell arrives from a sheet.
        Return Enumerable.Range(1, count).Select(Function(i) If(values(i) = 0, CObj(ExcelEmpty.Value), values(i))).ToArray()
    End Function

    <Fact>
    Public Sub EveryModuleComputesTheDemoGas()
        Dim results As New Dictionary(Of String, Object) From {
            {"AGA8", AGA8.AGA8_Z(X21, 5, 280, 0)},
            {"CO2", CO2.CO2_E_spec(X58, 0)},
            {"Combustion", Combustion.Comb_Vol_Air_min(X58, 0)},
            {"Compress", Compress.Compress_T2s(X21, 6, 8, 280, 0)},
            {"GWater", GWater.GWATER_Dew_T(X21, 5, 50, 0)},
            {"GasProp", GasProp.Gas_Hs(X58, 0)},
            {"GasProp1995", GasProp1995.Gas1995_Rho_n(X58, 0)},
            {"Gerg2008", Gerg2008.Gerg08_Z(X21, 5, 280, 0, 0)},
            {"Heater", Heater.Heater_TR1(X21, 6, 1, 300, 283.15, 0)},
            {"MNumber", MNumber.MN_RG_x21(X21, 0)},
            {"Orifice", Orifice.Orifice_Vn(X21, 5, 280, 200, 100, 200, 0.0000165, 0.0000115, 0, 0)},
            {"SGERG", SGERG.SGERG_Z(42.856, 0.83363, 1.91, 0, 5, 280, 0)},
            {"TranProp", TranProp.Transport_DynVis(X21, 5, 280, 0)}}
        For Each result In results
            ' The failure text includes the value, so an error string the function returned shows
            ' up in the test output.
            Assert.True(TypeOf result.Value Is Double, result.Key & ": " & result.Value.ToString())
        Next
    End Sub

    <Fact>
    Public Sub AnalysisAndCheckAreRefusedWithTheirMessages()
        Dim notHundred As Object() = CType(X21.Clone(), Object())
        ' Changing the first cell to 80 makes the analysis no longer add up to 100.
        notHundred(0) = 80.0
        Assert.Equal("Gan sum is not 100%", AGA8.AGA8_Z(notHundred, 5, 280, 0))
        ' Twenty cells match neither of the two accepted analysis lengths, 21 and 58.
        Assert.Equal("Gan must have 21 or 58 components", AGA8.AGA8_Z(X21.Take(20).ToArray(), 5, 280, 0))
        ' The other tests pass 0 as the last argument; 3 is refused as a check value.
        Assert.Equal("Illegal check parameter value", AGA8.AGA8_Z(X21, 5, 280, 3))
    End Sub

    <Fact>
    Public Sub PhaseEnvelopeHasNoEmptyLastRowOrColumn()
        Dim envelope = Assert.IsType(Of Double(,))(Gerg2008.Gerg08_Phase_Env(X21, 6, 200, 1, 0.1, 100, 20, 0.1, 0))
        Dim last As Integer = envelope.GetLength(0) - 1
        ' The envelope has 24 columns, and its last row must hold at least one non-zero cell, so a
        ' trailing row filled only with zeros fails.
        Assert.Equal(24, envelope.GetLength(1))
        Assert.Contains(Enumerable.Range(0, 24), Function(column) envelope(last, column) <> 0)
    End Sub

    <Fact>
    Public Sub TransposeArrayTurnsARowIntoAColumnForATallCaller()
        Dim sheet As NetOffice.ExcelApi.Worksheet = Excel.Workbooks.Add().Worksheets(1)
        Dim row As Object() = {1.0, 2.0, 3.0}

        ' A three-row column as caller turns the 1×3 row into a 3×1 array, so column(2, 0) holds
        ' the last value, 3.0.
        Excel.Caller = sheet.Range("A1:A3")
        Dim column As Object(,) = GasCalcFunctions.TransposeArray(row)
        Assert.Equal({3, 1}, {column.GetLength(0), column.GetLength(1)})
        Assert.Equal(3.0, column(2, 0))

        Excel.Caller = sheet.Range("A1:C1")
        ' A one-row caller gets back the very same array object, unchanged.
        Assert.Same(row, GasCalcFunctions.TransposeArray(row))
    End Sub

    <Fact>
    Public Sub OpeningAWorkbookConvertsTheOldAddInsFormulas()
        Dim workbook As String = Path.GetTempFileName()
        ' A sheet of values only comes first; Excel finds no formula cells on it.
        File.WriteAllLines(workbook, {"Values" & vbTab & "A1" & vbTab & "1", "Values" & vbTab & "A2" & vbTab & "2",
                                  "Sheet1" & vbTab & "B1" & vbTab & "=2*'C:\GasCalc\GasCalc.xla'!MN_21(A1:A21,0)",
                                  "Sheet1" & vbTab & "C1:C3" & vbTab & "{='GasCalc.xla'!Tprop_DynVis_d(A1:A21,40,280,0)}"})
        Dim sheet As NetOffice.ExcelApi.Worksheet
        ' Every 100 ms the timer clicks the default button of the first open form while Open is
        ' blocked in its dialogs. Leaving Using disposes the timer, which stops it.
        Using answer As New System.Windows.Forms.Timer With {.Interval = 100}
            ' Answers the add-in's question and its report as a user would: the default button.
            AddHandler answer.Tick, Sub() System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().FirstOrDefault()?.AcceptButton?.PerformClick()
            answer.Start()
            ' Worksheets(2) is Sheet1, because the Values sheet is written first.
            sheet = Excel.Workbooks.Open(workbook).Worksheets(2)
        End Using
        File.Delete(workbook)

        ' Both the path-qualified and the bare .xla prefix are removed, and the old function names
        ' are replaced by the current ones: MN_21 becomes MN_RG_x21, and Tprop_DynVis_d becomes
        ' Transport_DynVis_d.
        Assert.Equal("=2*MN_RG_x21(A1:A21,0)", sheet.Range("B1").Formula)
        Assert.Equal("=Transport_DynVis_d(A1:A21,40,280,0)", sheet.Range("C2").FormulaArray)
        ' The rewritten array formula still covers all three cells, C1:C3.
        Assert.Equal(3, sheet.Range("C2").CurrentArray.Count)
    End Sub

End Class
