' Exposes SGERG compression factor, gas-law deviation factor and density results to Excel through
' two parallel classes. SGERG88 routes every call to GasCalcApp.SGerg88 and SGERG routes to
' GasCalcApp.SGerg; otherwise their code is the same. Each class accepts the gas in one of two
' forms: four characteristic values (calorific value, normal density, CO2 and H2 fractions) passed
' to Calc_SGERG, or a 21-component analysis converted to IGan and passed to Calc_SGERG_xi. Every
' function screens the check level, runs one calculation, and then reads a single result property
' from the same calculation object. Errors return as their message text.
Imports GasCalc
Imports GasCalcFunctions
Imports ExcelDna.Integration

''' <summary>
''' Functions in this class carry an SGERG88_ or MGERG88_ prefix. Excel-DNA registers a function
''' under its method name by default, so the prefix keeps these from clashing with the similarly
''' shaped functions in class SGERG.
''' </summary>
Public Class SGERG88

    ''' <summary>
    ''' This function and the next two take the same inputs and make the same Calc_SGERG call; they
    ''' differ only in the property they return. A sheet that needs Z, K and ρ for one state
    ''' therefore runs the calculation three times.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Compression factor: Z [-]")>
    Public Shared Function SGERG88_Z(
       <ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> ByVal Hsv As Double,
       <ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> ByVal Rho_n As Double,
       <ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> ByVal xCO2 As Double,
       <ExcelArgument(Name:="xH2 [mol%]", Description:="H2 mole fraction")> ByVal xH2 As Double,
       <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
       <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
       <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
       ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' check is done inside
            HelperFunctions.CheckParameter(check)

            ' Apart from check, no input is validated in this file. A value out of range reaches
            ' Calc_SGERG unchanged, and any error it raises ends in the Catch.
            GasCalcApp.SGerg88.Calc_SGERG(Hsv, Rho_n, xCO2, xH2, p, T, check)
            ' SGERG_Z is a property of GasCalcApp.SGerg88 and is read only after Calc_SGERG has
            ' run for these inputs.
            Return GasCalcApp.SGerg88.SGERG_Z

        Catch ex As Exception
            ' Any exception, whether from CheckParameter or from the calculation, becomes the
            ' returned string, so the cell shows text in place of a number.
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns the gas-law deviation factor K for the four-value input; only the returned property
    ''' differs from SGERG88_Z.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Gas law deviation factor: K [-]")>
    Public Shared Function SGERG88_K(
       <ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> ByVal Hsv As Double,
       <ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> ByVal Rho_n As Double,
       <ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> ByVal xCO2 As Double,
       <ExcelArgument(Name:="xH2 [mol%]", Description:="H2 mole fraction")> ByVal xH2 As Double,
       <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
       <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
       <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
       ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' check is done inside
            HelperFunctions.CheckParameter(check)

            ' Nothing is kept between SGERG88_Z, SGERG88_K and SGERG88_Rho in this file, so each
            ' one repeats the full calculation.
            GasCalcApp.SGerg88.Calc_SGERG(Hsv, Rho_n, xCO2, xH2, p, T, check)
            Return GasCalcApp.SGerg88.SGERG_K

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns the density in kg/m³ at p and T for the four-value input. Rho_n is the
    ''' normal-density input, not the result.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Density: ρ [kg/m³]")>
    Public Shared Function SGERG88_Rho(
       <ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> ByVal Hsv As Double,
       <ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> ByVal Rho_n As Double,
       <ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> ByVal xCO2 As Double,
       <ExcelArgument(Name:="xH2 [mol%]", Description:="H2 mole fraction")> ByVal xH2 As Double,
       <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
       <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
       <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
       ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' check is done inside
            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg88.Calc_SGERG(Hsv, Rho_n, xCO2, xH2, p, T, check)
            ' Returns SGERG_Rho. The x21 variant below instead returns SGERG_Rho_x21, a separately
            ' named property read after Calc_SGERG_xi.
            Return GasCalcApp.SGerg88.SGERG_Rho

        Catch ex As Exception
            ' Error handling matches the other functions: the exception text takes the place of
            ' the density.
            Return ex.Message

        End Try
    End Function


    ' ----------------------
    ' SGERG Version for x21
    ' ----------------------

    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Compression factor: Z [-]")>
    Public Shared Function SGERG88_Z_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' Unlike the four-value functions, these take the whole 21-component analysis. It is
            ' converted before the check level is screened.
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Calc_SGERG_xi needs only the analysis, p and T. Calorific value, normal density and
            ' the CO2 and H2 fractions are not passed in.
            GasCalcApp.SGerg88.Calc_SGERG_xi(x_i, p, T, check)

            ' Reads the x21 property and not SGERG_Z, because the analysis-based results are read
            ' from separately named properties.
            Return GasCalcApp.SGerg88.SGERG_Z_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns K from the 21-component analysis. It makes the same call as SGERG88_Z_x21 and reads
    ''' a different property.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Gas law deviation factor (ISO6976): K [-]")>
    Public Shared Function SGERG88_K_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg88.Calc_SGERG_xi(x_i, p, T, check)
            Return GasCalcApp.SGerg88.SGERG_K_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns the density in kg/m³ from the 21-component analysis.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Density (ISO6976): ρ [kg/m³]")>
    Public Shared Function SGERG88_Rho_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg88.Calc_SGERG_xi(x_i, p, T, check)
            Return GasCalcApp.SGerg88.SGERG_Rho_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ' MGERG
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Compression factor to MGERG: Z [-]")>
    Public Shared Function MGERG88_Z_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' The MGERG result comes from the same Calc_SGERG_xi call as the SGERG x21 functions.
            ' No separate MGERG calculation is invoked; only a different property is read
            ' afterwards.
            GasCalcApp.SGerg88.Calc_SGERG_xi(x_i, p, T, check)

            ' MGERG_Z_x21 is read from GasCalcApp.SGerg88, the same object that holds the SGERG
            ' results.
            Return GasCalcApp.SGerg88.MGERG_Z_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' This is the MGERG counterpart of K. This class has no MGERG density function.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="1988 / Gas law deviation factor to MGERG: K [-]")>
    Public Shared Function MGERG88_K_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg88.Calc_SGERG_xi(x_i, p, T, check)
            Return GasCalcApp.SGerg88.MGERG_K_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

End Class

''' <summary>
''' Mirrors SGERG88 without the year prefix and delegates to GasCalcApp.SGerg instead of
''' GasCalcApp.SGerg88. A change to argument handling in one class needs repeating in the other for
''' the two to stay alike.
''' </summary>
Public Class SGERG

    ''' <summary>
    ''' Uses the same inputs and steps as SGERG88_Z, but GasCalcApp.SGerg does the calculation.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Compression factor: Z [-]")>
    Public Shared Function SGERG_Z(
       <ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> ByVal Hsv As Double,
       <ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> ByVal Rho_n As Double,
       <ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> ByVal xCO2 As Double,
       <ExcelArgument(Name:="xH2 [mol%]", Description:="H2 mole fraction")> ByVal xH2 As Double,
       <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
       <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
       <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
       ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' check is done inside
            HelperFunctions.CheckParameter(check)

            ' Both classes call a method named Calc_SGERG, but on different objects. The qualifier
            ' GasCalcApp.SGerg is what selects this variant.
            GasCalcApp.SGerg.Calc_SGERG(Hsv, Rho_n, xCO2, xH2, p, T, check)
            Return GasCalcApp.SGerg.SGERG_Z

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns K for the four-value input, calculated by GasCalcApp.SGerg.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Gas law deviation factor: K [-]")>
    Public Shared Function SGERG_K(
       <ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> ByVal Hsv As Double,
       <ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> ByVal Rho_n As Double,
       <ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> ByVal xCO2 As Double,
       <ExcelArgument(Name:="xH2 [mol%]", Description:="H2 mole fraction")> ByVal xH2 As Double,
       <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
       <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
       <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
       ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' check is done inside
            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg.Calc_SGERG(Hsv, Rho_n, xCO2, xH2, p, T, check)
            Return GasCalcApp.SGerg.SGERG_K

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns the density for the four-value input, read as SGERG_Rho from GasCalcApp.SGerg.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Density: ρ [kg/m³]")>
    Public Shared Function SGERG_Rho(
       <ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> ByVal Hsv As Double,
       <ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> ByVal Rho_n As Double,
       <ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> ByVal xCO2 As Double,
       <ExcelArgument(Name:="xH2 [mol%]", Description:="H2 mole fraction")> ByVal xH2 As Double,
       <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
       <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
       <ExcelArgumentAttribute(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
       ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' check is done inside
            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg.Calc_SGERG(Hsv, Rho_n, xCO2, xH2, p, T, check)
            Return GasCalcApp.SGerg.SGERG_Rho

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function


    ' ----------------------
    ' SGERG Version for x21
    ' ----------------------

    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Compression factor: Z [-]")>
    Public Shared Function SGERG_Z_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            ' As in the SGERG88 x21 functions, the analysis is converted before the check value is
            ' screened.
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Uses the same analysis-based entry point as in SGERG88, here on GasCalcApp.SGerg.
            GasCalcApp.SGerg.Calc_SGERG_xi(x_i, p, T, check)

            Return GasCalcApp.SGerg.SGERG_Z_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns K from the 21-component analysis, calculated by GasCalcApp.SGerg.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Gas law deviation factor (ISO6976): K [-]")>
    Public Shared Function SGERG_K_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg.Calc_SGERG_xi(x_i, p, T, check)
            Return GasCalcApp.SGerg.SGERG_K_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns the density from the 21-component analysis, calculated by GasCalcApp.SGerg.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Density (ISO6976): ρ [kg/m³]")>
    Public Shared Function SGERG_Rho_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' The density is read from SGERG_Rho_x21 and not SGERG_Rho, because the analysis-based
            ' results have their own property names.
            GasCalcApp.SGerg.Calc_SGERG_xi(x_i, p, T, check)
            Return GasCalcApp.SGerg.SGERG_Rho_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ' MGERG
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Compression factor to MGERG: Z [-]")>
    Public Shared Function MGERG_Z_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' As in MGERG88_Z_x21, the MGERG value is read after the SGERG analysis calculation
            ' and not after a separate MGERG call.
            GasCalcApp.SGerg.Calc_SGERG_xi(x_i, p, T, check)

            Return GasCalcApp.SGerg.MGERG_Z_x21

        Catch ex As Exception
            Return ex.Message

        End Try
    End Function

    ''' <summary>
    ''' This is the MGERG counterpart of K. Like SGERG88, this class has no MGERG density function.
    ''' </summary>
    <ExcelFunctionAttribute(Category:="GasCalc", Description:="Gas law deviation factor to MGERG: K [-]")>
    Public Shared Function MGERG_K_x21(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Int16
    ) As Object

        ' Value Range Checks: 0=no checking, 1=limited range, 2=extended range, for detailed limits see source code
        Try
            Dim x_i As IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.SGerg.Calc_SGERG_xi(x_i, p, T, check)
            Return GasCalcApp.SGerg.MGERG_K_x21

        Catch ex As Exception
            ' Errors return as message text here too, so a cell fed by this function may hold a
            ' string.
            Return ex.Message

        End Try
    End Function

End Class
