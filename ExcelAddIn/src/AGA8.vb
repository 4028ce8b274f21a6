''' <summary>
''' Exposes AGA8 gas properties as Excel worksheet functions through Excel-DNA, one function per
''' result. Each function takes the same four arguments and converts the gas analysis range to a
''' GasCalc.IGan with ConvertToIGan. It then passes the check mode to CheckParameter, runs
''' GasCalcApp.Aga8.Calc_AGA8 with the analysis, pressure, temperature and check mode, and reads one
''' result property from the shared GasCalcApp.Aga8 object. Any exception raised along that path is
''' caught, and its message becomes the cell value. Apart from the documented description, the
''' functions differ only in the property they read at the end.
''' </summary>
Public Class AGA8

    ''' <summary>
    ''' Registers AGA8_Z as a worksheet function in the GasCalc category, and the ExcelArgument
    ''' names and descriptions appear in the Excel function wizard. p is taken in MPa and T in K as
    ''' typed, with no unit conversion before Calc_AGA8. Z is read from the shared Aga8 object only
    ''' after Calc_AGA8 has run with these inputs, so that call must stay ahead of the Return.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Compression factor: Z [-]")>
    Public Shared Function AGA8_Z(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        ' The function returns Object so that it can hand back either a number or an error text.
        ' Conversion runs before CheckParameter, so a faulty gas vector is reported even when the
        ' check value is also invalid.
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.Z
        Catch ex As Exception
            ' Any exception from ConvertToIGan, CheckParameter or Calc_AGA8 ends up here. The cell
            ' shows the message text rather than an Excel error value, so formulas that use this
            ' cell receive a string, not a number.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as AGA8_Z but returns the K property. Each worksheet function makes
    ''' its own Calc_AGA8 call, so a sheet asking for both Z and K with the same inputs runs
    ''' Calc_AGA8 twice.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Gas law deviation factor: K [-]")>
    Public Shared Function AGA8_K(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.K
        Catch ex As Exception
            ' With this catch-all, K is never returned once an earlier step throws; only the
            ' message is returned.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Rho is read from the same GasCalcApp.Aga8 object that every AGA8_ function passes its inputs
    ''' to through Calc_AGA8. The value returned therefore comes from the Calc_AGA8 call made just
    ''' above in this function.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Density: ρ [kg/m³]")>
    Public Shared Function AGA8_Rho(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        ' gan arrives from the worksheet as an Object array, and ConvertToIGan is the only step
        ' that turns cell contents into a typed gas analysis. Its exceptions are caught by this
        ' Try.
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.Rho
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Internal energy u comes from the same Calc_AGA8 run as Z and K, with identical argument
    ''' handling. Only the property read before returning differs.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Internal energy: u [kJ/kg]")>
    Public Shared Function AGA8_u(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.u
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Enthalpy h is read from GasCalcApp.Aga8 after Calc_AGA8. The four arguments are declared
    ''' exactly as in AGA8_Z, so the arguments of one AGA8_ formula can be reused unchanged in any
    ''' other AGA8_ function.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Enthalpy: h [kJ/kg]")>
    Public Shared Function AGA8_h(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.h
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Entropy s uses the same steps before its Return as AGA8_Z. A range, pressure, temperature
    ''' and check mode that pass conversion and CheckParameter there pass them here as well.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Entropy: s [kJ/(kg·K)]")>
    Public Shared Function AGA8_s(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.s
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' cv is returned as the isochoric heat capacity described in the attribute. The value is read
    ''' only after Calc_AGA8 completes without throwing.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Isochoric heat capacity: cv [kJ/(kg·K)]")>
    Public Shared Function AGA8_cv(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.cv
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' cp follows the same path as cv and is read from the same shared object after its own
    ''' Calc_AGA8 call.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Isobaric heat capacity: cp [kJ/(kg·K)]")>
    Public Shared Function AGA8_cp(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.cp
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' cp0 is described as an ideal-gas quantity, yet this function still passes p and T to
    ''' Calc_AGA8 and still runs CheckParameter. Argument errors therefore surface here just as they
    ''' do for the real-gas results.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Isob. heat cap. (ideal gas): cp0 [kJ/(kg·K)]")>
    Public Shared Function AGA8_cp0(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.cp0
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Speed of sound w is returned in m/s per the description, after the same conversion, check
    ''' and calculation steps.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Speed of sound: w [m/s]")>
    Public Shared Function AGA8_w(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.w
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kappa is read after Calc_AGA8 like every other AGA8_ result, with exceptions handled the
    ''' same way.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Isentropic exponent: κ [-]")>
    Public Shared Function AGA8_kappa(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.kappa
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The Joule-Thomson coefficient is described in K/MPa, which matches the pressure argument
    ''' being taken in MPa. The value comes from the JThom property after Calc_AGA8.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Joule-Thomson coefficient: μ [K/MPa]")>
    Public Shared Function AGA8_JThom(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan As Object(),
                             <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
                             <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.Aga8.Calc_AGA8(ganLocal, p, T, check)
            ' Return values
            Return GasCalcApp.Aga8.JThom
        Catch ex As Exception
            ' As in the other AGA8_ functions, the exception message replaces the numeric result
            ' in the cell.
            Return ex.Message
        End Try
    End Function

End Class
