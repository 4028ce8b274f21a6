' Excel worksheet functions for the water content of a gas: one turns a dew temperature into an
' H2O mass concentration, and the other turns a concentration back into a dew temperature. Each
' function converts the cell range into a gas analysis and validates the check level. It then runs
' the calculation on GasCalcApp.GWater and reads the result property from that same object, so the
' calculation call must come before the read.
Imports ExcelDna.Integration
Imports GasCalc
Imports GasCalcFunctions

Public Class GWater
    <ExcelFunction(Description:="H2O concentration (mass): c_H2O [mg/m³]", Category:="GasCalc")>
    Public Shared Function GWATER_Dew_mas(
                <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
                <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                <ExcelArgument(Name:="T_H2O [K]", Description:="Temperature")> T_H2O As Double,
                <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short
                                ) As Object
        ' Any failure (a bad analysis, a bad check value or a calculation error) is returned to
        ' the cell as its message text instead of being raised.
        Try
            Dim g As IGan = ConvertToIGan(gan)
            CheckParameter(check)
            ' The analysis is converted before the check value is tested, so an invalid analysis
            ' is the error reported first.
            GasCalcApp.GWater.Calc_w(g, p, T_H2O, check)
            Return GasCalcApp.GWater.Dew_mas
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    <ExcelFunction(Description:="H2O dewpoint (temperature): T_H2O [K]", Category:="GasCalc")>
    Public Shared Function GWATER_Dew_T(
                <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
                <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                <ExcelArgument(Name:="c_H2O [mg/m³]", Description:="H2O concentration (Dew_mass)")> c_H2O As Double,
                <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short
                                ) As Object
        Try
            Dim g As IGan = ConvertToIGan(gan)
            CheckParameter(check)
            GasCalcApp.GWater.Calc_Dew_T(g, p, c_H2O, check)
            Return GasCalcApp.GWater.Dew_T
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
