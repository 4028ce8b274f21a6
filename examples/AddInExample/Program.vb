' The host's part of Excel for the GasCalc add-in: loads the add-in through IExcelAddIn.AutoOpen,
' evaluates worksheet functions with their arguments as a sheet passes them (a gas analysis as a
' range of cells, blank cells as ExcelEmpty), and opens a workbook whose formulas still call the old
' GasCalc.xla, which the add-in converts. The add-in asks before converting; this host answers Yes.
Imports ExcelAddIn
Imports ExcelDna.Integration
Imports GasCalc

Module Program

    Sub Main()
        Dim excel As New NetOffice.ExcelApi.Application()
        ExcelDnaUtil.Application = excel
        Dim addIn As IExcelAddIn = New GasCalcAddIn()
        addIn.AutoOpen()

        ' Without a licence key only the demo analyses compute: B1:B21 holds demo gas X21.
        Dim library As New GasCalc.Application()
        Dim x21 As Object() = Cells(library.CreateDemoGan(DemoGan.X21), 21)
        Dim x58 As Object() = Cells(library.CreateDemoGan(DemoGan.X58), 58)

        Console.WriteLine("Worksheet functions, demo gas X21 (X58 for the 58-component functions):")
        Show("=AGA8_Z(xi, 5, 280, 0)", AGA8.AGA8_Z(x21, 5, 280, 0))
        Show("=CO2_E_spec(xi58, 0)", CO2.CO2_E_spec(x58, 0))
        Show("=CO2_E_spec_s(42.856, 0.83363, 1.91, 0)", CO2.CO2_E_spec_s(42.856, 0.83363, 1.91, 0))
        Show("=Comb_Vol_Air_min(xi58, 0)", Combustion.Comb_Vol_Air_min(x58, 0))
        Show("=Compress_T2s(xi, 6, 8, 280, 0)", Compress.Compress_T2s(x21, 6, 8, 280, 0))
        Show("=GWATER_Dew_T(xi, 5, 50, 0)", GWater.GWATER_Dew_T(x21, 5, 50, 0))
        Show("=Gas_Hs(xi58, 0)", GasProp.Gas_Hs(x58, 0))
        Show("=Gas1995_Rho_n(xi58, 0)", GasProp1995.Gas1995_Rho_n(x58, 0))
        Show("=Gerg08_Z(xi, 5, 280, 0, 0)", Gerg2008.Gerg08_Z(x21, 5, 280, 0, 0))
        Show("=Heater_TR1(xi, 6, 1, 300, 283.15, 0)", Heater.Heater_TR1(x21, 6, 1, 300, 283.15, 0))
        Show("=MN_RG_x21(xi, 0)", MNumber.MN_RG_x21(x21, 0))
        Show("=Orifice_Vn(xi, 5, 280, 200, 100, 200, 0.0000165, 0.0000115, 0, 0)", Orifice.Orifice_Vn(x21, 5, 280, 200, 100, 200, 0.0000165, 0.0000115, 0, 0))
        Show("=SGERG_Z(42.856, 0.83363, 1.91, 0, 5, 280, 0)", SGERG.SGERG_Z(42.856, 0.83363, 1.91, 0, 5, 280, 0))
        Show("=SGERG_Z_x21(xi, 5, 280, 0)", SGERG.SGERG_Z_x21(x21, 5, 280, 0))
        Show("=Transport_DynVis(xi, 5, 280, 0)", TranProp.Transport_DynVis(x21, 5, 280, 0))

        ' An array formula over D1:D9: the add-in reads the calling range to return a column.
        excel.Caller = excel.Workbooks.Add().Worksheets(1).Range("D1:D9")
        Show("{=Comb_Prop_Res9(xi58, 1.2, 60, 1013, 293.15, 0.1, 400, 0)} in D1:D9", Combustion.Comb_Prop_Res9(x58, 1.2, 60, 1013, 293.15, 0.1, 400, 0))
        excel.Caller = Nothing

        Dim notHundred As Object() = CType(x21.Clone(), Object())
        notHundred(0) = 80.0
        Show("=AGA8_Z(xi with CH4 80, 5, 280, 0)", AGA8.AGA8_Z(notHundred, 5, 280, 0))

        ' Opening a workbook of the old add-in: the add-in asks "Automatic convertion?" and
        ' reports when it is done; the timer answers both as a user would.
        Dim answer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler answer.Tick, AddressOf AnswerYes
        answer.Start()
        Dim file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OldWorkbook.txt")
        Dim wb As NetOffice.ExcelApi.Workbook = excel.Workbooks.Open(file)
        answer.Stop()

        Console.WriteLine()
        Console.WriteLine("OldWorkbook.txt after opening:")
        For Each ws As NetOffice.ExcelApi.Worksheet In wb.Worksheets
            For Each cell As NetOffice.ExcelApi.Range In ws.Cells.SpecialCells(NetOffice.ExcelApi.Enums.XlCellType.xlCellTypeFormulas)
                If Not CBool(cell.HasArray) Then
                    Console.WriteLine("  '{0}'!{1}{2}  {3}", ws.Name, ChrW(64 + cell.Column), cell.Row, cell.Formula)
                ElseIf cell.CurrentArray.Row = cell.Row Then
                    Console.WriteLine("  '{0}'!{1}{2}  {{{3}}}", ws.Name, ChrW(64 + cell.Column), cell.Row, cell.FormulaArray)
                End If
            Next
        Next

        addIn.AutoClose()
    End Sub

    ''' <summary>
    ''' The cells of a gas analysis: components 1 to count, zeros as blank cells.
    ''' </summary>
    Private Function Cells(gan As IGan, count As Integer) As Object()
        Dim values As Double() = gan.ToArray()
        Return Enumerable.Range(1, count).Select(Function(i) If(values(i) = 0, CObj(ExcelEmpty.Value), values(i))).ToArray()
    End Function

    Private Sub Show(formula As String, result As Object)
        If TypeOf result Is Array Then
            result = String.Join("; ", CType(result, Array).Cast(Of Object)())
        End If
        Console.WriteLine("  {0,-75} {1}", formula, result)
    End Sub

    ''' <summary>
    ''' Presses the default button (Yes, or OK) of an open message box.
    ''' </summary>
    Private Sub AnswerYes(sender As Object, e As EventArgs)
        For Each form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Dim button As System.Windows.Forms.IButtonControl = form.AcceptButton
            If button IsNot Nothing Then
                Console.WriteLine("  [message box: {0}]", CType(button, System.Windows.Forms.Control).Text)
                button.PerformClick()
                Return
            End If
        Next
    End Sub

End Module
