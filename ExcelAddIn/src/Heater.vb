' Exposes a gas pre-heater calculation to Excel as four worksheet functions that differ only in
' which result they return and which inputs they take from the caller. Each one converts the
' gas-analysis range to an IGan, screens the check level, runs GasCalcApp.Heater.Calc_Heater with
' the full argument set, and then reads one result from GasCalcApp.Heater. The calculation call
' must therefore come before the read. Any input a function does not expose is filled from the
' class constants. An exception is caught and its message becomes the cell value, which is why
' every function returns Object.
Imports GasCalc
Imports GasCalcFunctions
Imports ExcelDna.Integration

Public Class Heater

    ' Standard-Parameter
    Private Const Vn_default As Double = 10 '  volumetric flow at norm cond. [m³]
    Private Const Eta_default As Double = 90 '  efficiency in percent [%]

    ''' <summary>
    ''' Returns the regulator inlet temperature. Volume flow and efficiency are fixed at 10 and 90
    ''' here, so editing those constants changes the inputs this function passes to Calc_Heater.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Temperature regulator (in): TR1 [K]")>
    Public Shared Function Heater_TR1(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="pH [MPa]", Description:="Absolute pressure pre-heater (in)")> ByVal pH As Double,
        <ExcelArgument(Name:="pR [MPa]", Description:="Absolute pressure regulator (out)")> ByVal pR As Double,
        <ExcelArgument(Name:="TH [K]", Description:="Temperature pre-heater (in)")> ByVal TH As Double,
        <ExcelArgument(Name:="TR_out [K]", Description:="Temperature regulator (out)")> ByVal TR_out As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
        ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' The gas analysis arrives from Excel as an object array and is converted first. If
            ' the conversion throws, no calculation runs and the Catch below returns the message.
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            ' remaining parameters are checked inside Heater()
            HelperFunctions.CheckParameter(check)

            ' GasCalcApp is written out because, inside this class, the bare name Heater would
            ' refer to this add-in class and not to the calculation.
            GasCalcApp.Heater.Calc_Heater(x_i, pH, pR, TH, TR_out, Vn_default, Eta_default, check)

            ' TR1 belongs to GasCalcApp.Heater and is meaningful only after the Calc_Heater call
            ' above has run with this call's inputs.
            Return GasCalcApp.Heater.TR1

        Catch ex As Exception
            ' The message is returned instead of rethrown, so the reason appears as text in the
            ' cell. A caller can tell it from a numeric result only by its type.
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as Heater_TR1, except that the caller supplies Vn. Efficiency stays
    ''' at Eta_default, which is 90 %.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Power preheating: PH [kW]")>
    Public Shared Function Heater_PH(
        <ExcelArgumentAttribute(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgumentAttribute(Name:="pH [MPa]", Description:="Absolute pressure pre-heater (in)")> ByVal pH As Double,
        <ExcelArgumentAttribute(Name:="pR [MPa]", Description:="Absolute pressure regulator (out)")> ByVal pR As Double,
        <ExcelArgumentAttribute(Name:="TH [K]", Description:="Temperature pre-heater (in)")> ByVal TH As Double,
        <ExcelArgumentAttribute(Name:="TR_out [K]", Description:="Temperature regulator (out)")> ByVal TR_out As Double,
        <ExcelArgument(Name:="Vn [m³]", Description:="Volumetric flow at norm cond.")> ByVal Vn As Double,
        <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
        ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            ' remaining parameters are checked inside Heater()
            HelperFunctions.CheckParameter(check)

            GasCalcApp.Heater.Calc_Heater(x_i, pH, pR, TH, TR_out, Vn, Eta_default, check)

            Return GasCalcApp.Heater.PH

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Takes every input, including η in percent, so no value falls back to the class constants.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Power burner: PB [kW]")>
    Public Shared Function Heater_PB(
        <ExcelArgumentAttribute(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgumentAttribute(Name:="pH [MPa]", Description:="Absolute pressure pre-heater (in)")> ByVal pH As Double,
        <ExcelArgumentAttribute(Name:="pR [MPa]", Description:="Absolute pressure regulator (out)")> ByVal pR As Double,
        <ExcelArgumentAttribute(Name:="TH [K]", Description:="Temperature pre-heater (in)")> ByVal TH As Double,
        <ExcelArgumentAttribute(Name:="TR_out [K]", Description:="Temperature regulator (out)")> ByVal TR_out As Double,
        <ExcelArgument(Name:="Vn [m³]", Description:="Volumetric flow at norm cond.")> ByVal Vn As Double,
        <ExcelArgumentAttribute(Name:="η [%]", Description:="Efficiency in percent")> ByVal Eta As Double,
        <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
        ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            ' remaining parameters are checked inside Heater()
            HelperFunctions.CheckParameter(check)

            GasCalcApp.Heater.Calc_Heater(x_i, pH, pR, TH, TR_out, Vn, Eta, check)

            Return GasCalcApp.Heater.PB

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Takes the same inputs as Heater_PB. The Vn argument is the volumetric flow fed into the
    ''' calculation, whereas the returned GasCalcApp.Heater.Vn is the gas-consumption result that
    ''' shares its name.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Gas consumption preheating: Vn [m³/h]")>
    Public Shared Function Heater_Vn(
        <ExcelArgumentAttribute(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgumentAttribute(Name:="pH [MPa]", Description:="Absolute pressure pre-heater (in)")> ByVal pH As Double,
        <ExcelArgumentAttribute(Name:="pR [MPa]", Description:="Absolute pressure regulator (out)")> ByVal pR As Double,
        <ExcelArgumentAttribute(Name:="TH [K]", Description:="Temperature pre-heater (in)")> ByVal TH As Double,
        <ExcelArgumentAttribute(Name:="TR_out [K]", Description:="Temperature regulator (out)")> ByVal TR_out As Double,
        <ExcelArgument(Name:="Vn [m³]", Description:="Volumetric flow at norm cond.")> ByVal Vn As Double,
        <ExcelArgumentAttribute(Name:="η [%]", Description:="Efficiency in percent")> ByVal Eta As Double,
        <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
        ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            ' remaining parameters are checked inside Heater()
            HelperFunctions.CheckParameter(check)

            GasCalcApp.Heater.Calc_Heater(x_i, pH, pR, TH, TR_out, Vn, Eta, check)

            Return GasCalcApp.Heater.Vn

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

End Class
