' Excel worksheet functions for the methane number: two work from a full gas analysis (the RG and
' EN methods), and one works from calorific value, normal density and CO2 fraction alone. Each
' function validates its inputs, runs a Calc_ method on GasCalcApp.MNumber and then reads the
' matching result property from that object. The calculation and the read therefore stay paired
' and in this order. Errors come back to the cell as message text rather than being raised.
Imports ExcelDna.Integration
Imports GasCalc
Imports GasCalcFunctions

Public Class MNumber
    <ExcelFunction(Description:="Methane number: MN (RG)[-]", Category:="GasCalc")>
    Public Shared Function MN_RG_x21(
                <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
                <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short
                                ) As Object
        Try
            ' Converting the range first means a malformed analysis is reported even when check is
            ' also invalid.
            Dim g As IGan = ConvertToIGan(gan)
            CheckParameter(check)
            GasCalcApp.MNumber.Calc_MN_RG_x21(g, check)
            Return GasCalcApp.MNumber.MN_RG_x21
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    <ExcelFunction(Description:="Methane number to simplified method from partial analysis: MN (RG)[-]", Category:="GasCalc")>
    Public Shared Function MN_RG_s(
                <ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> Hsv As Double,
                <ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> Rho_n As Double,
                <ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> xCO2 As Double,
                <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short
                                ) As Object
        ' This partial-analysis variant takes no component range, so only the check level is
        ' validated before calculating.
        Try
            CheckParameter(check)
            GasCalcApp.MNumber.Calc_MN_RG_s(Hsv, Rho_n, xCO2, check)
            Return GasCalcApp.MNumber.MN_RG_s
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    <ExcelFunction(Description:="Methane number: MN (EN)[-]", Category:="GasCalc")>
    Public Shared Function MN_EN_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
            <ExcelArgument(Name:="correction N", Description:="Correction with nitrogen (0=off, 1=on)")> correctionNitrogen As Short,
            <ExcelArgument(Name:="correction C5+", Description:="Correction on factors C5+ (0=off, 1=on)")> correctionC5Plus As Short,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short
                                ) As Object
        Try
            Dim g As IGan = ConvertToIGan(gan)
            CheckParameter(check)
            ' The nitrogen and C5+ flags go to Calc_MN_EN unchanged, and only check is
            ' range-tested in this add-in layer.
            GasCalcApp.MNumber.Calc_MN_EN(g, correctionNitrogen, correctionC5Plus, check)
            Return GasCalcApp.MNumber.MN_EN
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
