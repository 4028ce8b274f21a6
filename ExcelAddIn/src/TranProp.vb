' Exposes gas transport properties (dynamic viscosity, kinematic viscosity, thermal conductivity)
' as Excel worksheet functions, either from pressure and temperature or from density and
' temperature. Every function follows the same sequence: turn the cell range into a gas analysis,
' validate the range-check flag, run one calculation on the shared GasCalcApp.TranProp object,
' then read a single result property from that object. The read depends on the calculation just
' before it, because the result properties hold whatever the last calculation on that shared
' object produced.
Imports System
''' <summary>
''' Members are Shared so Excel-DNA can register each one as a worksheet function in the GasCalc
''' category.
''' </summary>
Public Class TranProp

#Region "viscosity and thermal conductivity by pressure"

    ''' <summary>
    ''' Returns Object so a cell gets either the numeric viscosity or, on failure, the exception
    ''' text.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Dynamic viscosity of pressure: η [µPa·s]")>
    Public Shared Function Transport_DynVis(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object, <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double, <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double, <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            ' The conversion runs before the flag check, so a bad gas analysis is reported ahead
            ' of a bad check value.
            Dim igan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            ' Validates the flag, which the argument description lists as 0, 1 or 2.
            HelperFunctions.CheckParameter(check)

            ' This computes all three pressure-based results at once, and the function then keeps
            ' only one of them. Three cells with the same inputs therefore repeat the same
            ' calculation three times.
            GasCalcFunctions.GasCalcApp.TranProp.calc_TransportPressure(igan, p, T, check)

            ' This must follow the calculation call, because the property holds the result of the
            ' most recent pressure-based calculation on the shared object.
            Transport_DynVis = GasCalcFunctions.GasCalcApp.TranProp.DynVis

        Catch ex As Exception
            ' The message is returned as cell text rather than an Excel error value, so formulas
            ' that depend on this cell receive a string.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as the dynamic viscosity function; only the property read after the
    ''' calculation differs.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Kinematic viscosity of pressure: ν [m²·s]")>
    Public Shared Function Transport_KinVis(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object, <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double, <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double, <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim igan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            GasCalcFunctions.GasCalcApp.TranProp.calc_TransportPressure(igan, p, T, check)

            ' The result comes from the same pressure-based calculation, so it stays consistent
            ' with DynVis for identical inputs.
            Transport_KinVis = GasCalcFunctions.GasCalcApp.TranProp.KinVis

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Same sequence again; the result is read from Lambda.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Thermal conductivity of pressure: λ [W/(m·K)]")>
    Public Shared Function Transport_Lambda(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object, <ExcelDna.Integration.ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double, <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double, <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim igan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            GasCalcFunctions.GasCalcApp.TranProp.calc_TransportPressure(igan, p, T, check)

            Transport_Lambda = GasCalcFunctions.GasCalcApp.TranProp.Lambda

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

#Region "viscosity and thermal conductivity by density"

    ''' <summary>
    ''' Density-based counterpart: ρ replaces pressure, and results are read from the _d properties.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Thermal conductivity of density: η [µPa·s]")>
    Public Shared Function Transport_DynVis_d(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object, <ExcelDna.Integration.ExcelArgument(Name:="ρ [kg/m³]", Description:="Density")> ByVal Rho As Double, <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double, <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim igan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            ' This call fills only the _d properties. The pressure-based properties keep the
            ' values from their last calculation.
            GasCalcFunctions.GasCalcApp.TranProp.calc_TransportDensity(igan, Rho, T, check)

            ' Reading DynVis instead of DynVis_d here would return a stale pressure-based value
            ' rather than this density-based result.
            Transport_DynVis_d = GasCalcFunctions.GasCalcApp.TranProp.DynVis_d

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Same density-based sequence; the result is read from KinVis_d.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Kinematic viscosity of density: ν [m²·s]")>
    Public Shared Function Transport_KinVis_d(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object, <ExcelDna.Integration.ExcelArgument(Name:="ρ [kg/m³]", Description:="Density")> ByVal Rho As Double, <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double, <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim igan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            GasCalcFunctions.GasCalcApp.TranProp.calc_TransportDensity(igan, Rho, T, check)

            Transport_KinVis_d = GasCalcFunctions.GasCalcApp.TranProp.KinVis_d

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Same density-based sequence; the result is read from Lambda_d.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Thermal conductivity of density: λ [W/(m·K)]")>
    Public Shared Function Transport_Lambda_d(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object, <ExcelDna.Integration.ExcelArgument(Name:="ρ [kg/m³]", Description:="Density")> ByVal Rho As Double, <ExcelDna.Integration.ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double, <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim igan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            GasCalcFunctions.GasCalcApp.TranProp.calc_TransportDensity(igan, Rho, T, check)

            ' This must stay paired with calc_TransportDensity above, since Lambda_d reflects only
            ' the most recent density-based call.
            Transport_Lambda_d = GasCalcFunctions.GasCalcApp.TranProp.Lambda_d

        Catch ex As Exception
            ' Errors from conversion, the flag check or the calculation all end up here as plain
            ' text in the cell.
            Return ex.Message
        End Try
    End Function

#End Region

End Class
