' Publishes gas-property calculations to Excel as worksheet functions through Excel-DNA
' attributes, each fed a 58-component gas analysis range. Every property function takes the same
' path: convert the sheet range to an IGan, pass the check flag to HelperFunctions.CheckParameter,
' run a calculation on the shared GasCalcFunctions.GasCalcApp.GasProp object, then read one result
' property from that same object. The calculation call does not return the result, so the read
' only gives the right value if it comes straight after the calculation in the same function. The
' conversion functions at the end call a converter on GasProp instead and copy its 58 values into
' an array for the sheet. Any exception is turned into its message text, which becomes the cell
' value.
Imports System.Runtime.InteropServices
Imports ExcelDna.Integration
Imports GasCalc

''' <summary>
''' All members are Shared functions or private constants, so Excel-DNA can register each function
''' without an instance, and no state is kept on the class itself. Results live on the GasProp
''' object reached through GasCalcFunctions.GasCalcApp.
''' </summary>
Public Class GasProp

    ''' <summary>
    ''' Combustion reference temperature for the standard-condition variants: 25 °C as kelvin,
    ''' 273.15 + 25 = 298.15 K. It is passed in the position that the _var functions fill with T1,
    ''' labelled combustion temperature.
    ''' </summary>
    Private Const t1_Standard As Double = 273.15 + 25.0
    ''' <summary>
    ''' Gas-state temperature for the standard-condition variants: 0 °C, 273.15 K, passed in the T2
    ''' position. Gas_Hsm_0C also uses it as the combustion temperature.
    ''' </summary>
    Private Const t2_Standard As Double = 273.15 + 0.0
    ''' <summary>
    ''' The 15 °C variants use 288.15 K for both the combustion and the gas-state temperature, so
    ''' this constant and the next hold the same value.
    ''' </summary>
    Private Const t1_15 As Double = 273.15 + 15.0
    Private Const t2_15 As Double = 273.15 + 15.0
    ''' <summary>
    ''' Pressure for every fixed-condition call, in MPa to match the p2 argument of the _var
    ''' functions: 0.101325 MPa is 101.325 kPa, one standard atmosphere.
    ''' </summary>
    Private Const p As Double = 0.101325

#Region "Standard conditions"

#Region "Molar mass"

    ''' <summary>
    ''' Registers the function under the GasCalc category, so it shows in Excel's function wizard
    ''' with these argument names. The cell receives the molar mass M at the standard pair 298.15 K
    ''' / 273.15 K and 0.101325 MPa, or an exception's message.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Molar mass: M [kg/kmol]")> _
        Public Shared Function Gas_M(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            ' gan() gets the selected cells as Object values, and ConvertToIGan turns them into
            ' the IGan the calculator accepts. It runs before CheckParameter, so when both the
            ' range and the flag are bad, the cell shows the message from the conversion.
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            ' The flag picks the application range (0, 1 or 2 per the argument description). It is
            ' checked before any calculation, so an exception thrown here leaves GasProp without a
            ' new calculation.
            HelperFunctions.CheckParameter(check)
            ' Calc_GasProp stores its results as properties on the shared GasProp object rather
            ' than returning them. The Return on the next line reads what this call has just
            ' written.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.M
        Catch ex As Exception
            ' The catch turns every failure into plain text. The cell then holds a message string
            ' instead of a number, and a formula such as ISNUMBER on the result tells a failure
            ' from a value.
            Return ex.Message
        End Try
    End Function

#End Region

#Region "Compression factor"

    ''' <summary>
    ''' Compression factor at normal conditions: the same 298.15 K / 273.15 K temperature pair and
    ''' 0.101325 MPa used by Gas_M.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Compression factor at normal conditions: Zn [-]")> _
    Public Shared Function Gas_Zn(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Z is the same property read by Gas_Z_15C and Gas_Z_var; the only difference between
            ' the three is the conditions passed to the calculation just before.
            Return GasCalcFunctions.GasCalcApp.GasProp.Z
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Compression factor with both temperatures at 288.15 K and the pressure at 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Compression factor at 15°C: Z_15C [-]")> _
    Public Shared Function Gas_Z_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' t1_15 and t2_15 hold the same value, so combustion and gas state are both taken at
            ' 15 °C here.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Z
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Caller-chosen conditions. Nothing converts units: T1 and T2 are used as given, in kelvin,
    ''' and p2 in MPa, so entering 15 for a temperature means 15 K, not 15 °C.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Compression factor with variable temperatures and pressure: Z [-]")> _
 Public Shared Function Gas_Z_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
     <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
     <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The arguments are reordered here: the sheet takes p2 before T1 and T2, while
            ' Calc_GasProp_Var takes the two temperatures first and the pressure after. For
            ' example, =Gas_Z_var(A1:A58, 5, 298.15, 283.15, 1) calculates at 5 MPa with a gas
            ' state of 283.15 K.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Z
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

#Region "Density"

    ''' <summary>
    ''' Density from the D property, calculated at the standard pair 298.15 K / 273.15 K and
    ''' 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Density at normal conditions: ?n [kg/m³]")> _
    Public Shared Function Gas_Rho_n(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' D comes from the run on the line above; no density formula is applied in this class.
            Return GasCalcFunctions.GasCalcApp.GasProp.D
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Density with both temperatures at 288.15 K and 0.101325 MPa; the same D property is read as
    ''' in Gas_Rho_n.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Density at 15°C: ?_15C [kg/m³]")> _
    Public Shared Function Gas_Rho_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.D
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Density at caller-supplied conditions. p2 is in MPa, so atmospheric pressure is entered as
    ''' 0.101325, not 101325.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Density with variable temperatures and pressure: ? [kg/m³]")> _
     Public Shared Function Gas_Rho_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
     <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
     <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The same reordering as Gas_Z_var: the temperatures go first and the pressure last,
            ' unlike the sheet argument order.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.D
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The G property is returned here as the relative density, calculated at the standard
    ''' temperature pair.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Rel. density: d [-]")> _
    Public Shared Function Gas_drel(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' This is the same standard-condition calculation that Gas_M runs; only the property
            ' read afterwards differs.
            Return GasCalcFunctions.GasCalcApp.GasProp.G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Relative density with both temperatures at 288.15 K and 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Rel. density at 15°C: d_15C [-]")> _
    Public Shared Function Gas_drel_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            ' G is read from the run with t1_15 and t2_15, so the value differs from Gas_drel only
            ' through the changed temperatures.
            Return GasCalcFunctions.GasCalcApp.GasProp.G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

#Region "Superior calorific value"
    ''' <summary>
    ''' Superior molar calorific value in kJ/mol, read from Hc_o_G after the standard-condition run
    ''' with 298.15 K combustion and 273.15 K gas state.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (molar): Hsm [kJ/mol]")> _
        Public Shared Function Gas_Hsm(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Hc_o_G is the superior (G) molar value. The inferior functions read the matching
            ' Hc_o_N instead.
            Return GasCalcFunctions.GasCalcApp.GasProp.Hc_o_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The calculation passes 273.15 K for both temperatures. Combustion is therefore taken at 0 °C
    ''' as well, unlike Gas_Hsm, which uses 298.15 K for combustion.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (molar) at 0°C: Hsm [kJ/mol]")> _
        Public Shared Function Gas_Hsm_0C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' t2_Standard is passed deliberately in both temperature positions; t1_Standard is not
            ' used in this function.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t2_Standard, t2_Standard, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hc_o_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior molar value with both temperatures at 288.15 K and 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (molar) at 15°C: Hsm [kJ/mol]")> _
    Public Shared Function Gas_Hsm_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hc_o_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior molar value at the T1, T2 and p2 given in the sheet. The pressure is passed through
    ''' as well, although a molar value is then read back.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (molar) with variable temperatures and pressure: Hsm [kJ/mol]")> _
    Public Shared Function Gas_Hsm_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The same reordering as the other _var functions: T1, T2 and then p2.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hc_o_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior calorific value per mass in MJ/kg, read from Hm_o_G after the standard-condition
    ''' run.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (mass): Hs [MJ/kg]")> _
        Public Shared Function Gas_Hs(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Hm_o_G is the mass-based counterpart of Hc_o_G; both come from the single
            ' Calc_GasProp run above.
            Return GasCalcFunctions.GasCalcApp.GasProp.Hm_o_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior mass-based value with both temperatures at 288.15 K.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (mass) at 15°C: Hs [MJ/kg]")> _
    Public Shared Function Gas_Hs_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hm_o_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior mass-based value at the sheet-supplied conditions, with temperatures in K and
    ''' pressure in MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (mass) with variable temperatures and pressure: Hs [MJ/kg]")> _
    Public Shared Function Gas_Hs_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The value reflects whatever T1, T2 and p2 were given; no default is substituted for
            ' a zero or blank argument.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hm_o_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior volumetric calorific value in MJ/m³ from Hv_G. Volume is tied to the gas state,
    ''' here 273.15 K at 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (volumetric): Hsv [MJ/m³]")> _
        Public Shared Function Gas_Hsv(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Hv_G also feeds the three kWh functions below, which divide it by 3.6.
            Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior volumetric value with both temperatures at 288.15 K and 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (volumetric) at 15°C: Hsv [MJ/m³]")> _
   Public Shared Function Gas_Hsv_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
   <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Superior volumetric value at the sheet-supplied gas state. Because volume depends on T2 and
    ''' p2, raising p2 changes the value per m³.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (volumetric) with variable temperatures and pressure: Hsv [MJ/m³]")> _
         Public Shared Function Gas_Hsv_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
         <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
          <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
          <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
         <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Reads Hv_G after the variable-condition run, with arguments in the order T1, T2, p2.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Same calculation as Gas_Hsv, but the result is expressed in kWh/m³ instead of MJ/m³.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (volumetric): Hsv [kWh/m³]")> _
       Public Shared Function Gas_Hsv_kWh(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
       <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Hv_G is only divided when it is numeric; any other value, such as text, is passed
            ' through unchanged.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.Hv_G) Then
                ' 1 kWh is 3.6 MJ, so dividing by 3.6 converts MJ/m³ to kWh/m³; for example, 40.0
                ' MJ/m³ / 3.6 = 11.11 kWh/m³.
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G / 3.6
            Else
                ' A non-numeric Hv_G reaches the cell as it is, with no conversion attempted.
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G
            End If

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of Gas_Hsv_15C, with both temperatures at 288.15 K.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (volumetric) at 15°C: Hsv [kWh/m³]")> _
      Public Shared Function Gas_Hsv_kWh_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
      <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            ' The same numeric guard as Gas_Hsv_kWh: only a numeric Hv_G is divided by 3.6.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.Hv_G) Then
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G / 3.6
            Else
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of Gas_Hsv_var, calculated at the sheet-supplied T1, T2 and p2.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Sup. calorific value (volumetric) with variable temperatures and pressure: Hsv [kWh/m³]")> _
     Public Shared Function Gas_Hsv_kWh_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
     <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
      <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
      <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
     <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            ' After the variable-condition run, for example, 45.0 MJ/m³ becomes 45.0 / 3.6 = 12.5
            ' kWh/m³; a non-numeric value is returned as it is.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.Hv_G) Then
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G / 3.6
            Else
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_G
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

#Region "Inferior calorific value"

    ''' <summary>
    ''' Inferior molar calorific value in kJ/mol from Hc_o_N, after the standard-condition run
    ''' (298.15 K / 273.15 K, 0.101325 MPa).
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (molar): Him [kJ/mol]")> _
        Public Shared Function Gas_Him(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Hc_o_N is the inferior (N) counterpart of the Hc_o_G read by the superior molar
            ' functions.
            Return GasCalcFunctions.GasCalcApp.GasProp.Hc_o_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior molar value with both temperatures at 288.15 K.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (molar) at 15°C: Him [kJ/mol]")> _
        Public Shared Function Gas_Him_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hc_o_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior molar value for the T1, T2 and p2 given in the sheet, which are passed straight
    ''' through without unit conversion.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (molar) with variable temperatures and pressure: Him [kJ/mol]")> _
        Public Shared Function Gas_Him_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, T1, T2, p2, check)
            ' Hc_o_N is read from whatever the calculation on the line above has just written to
            ' GasProp.
            Return GasCalcFunctions.GasCalcApp.GasProp.Hc_o_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior calorific value per mass in MJ/kg, read from Hm_o_N after the standard-condition
    ''' run.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (mass): Hi [MJ/kg]")> _
        Public Shared Function Gas_Hi(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Hm_o_N pairs with Hm_o_G; both come from the same run, and only the property read
            ' here differs.
            Return GasCalcFunctions.GasCalcApp.GasProp.Hm_o_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior mass-based value with both temperatures at 288.15 K and 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (mass) at 15°C: Hi [MJ/kg]")> _
        Public Shared Function Gas_Hi_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hm_o_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior mass-based value at the sheet-supplied conditions, with temperatures in K and
    ''' pressure in MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (mass) with variable temperatures and pressure: Hi [MJ/kg]")> _
        Public Shared Function Gas_Hi_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
        <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
         <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The arguments are reordered to T1, T2, p2 for Calc_GasProp_Var, as in the other _var
            ' functions.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hm_o_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior volumetric calorific value in MJ/m³ from Hv_N, at the standard temperature pair and
    ''' 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric): Hiv [MJ/m³]")> _
      Public Shared Function Gas_Hiv(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
      <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, t1_Standard, t2_Standard, p, check)
            ' Hv_N also feeds the kWh variants further down, which divide it by 3.6.
            Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior volumetric value with both temperatures at 288.15 K.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric) at 15°C: Hiv [MJ/m³]")> _
   Public Shared Function Gas_Hiv_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
   <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Inferior volumetric value at the sheet-supplied gas state; the volume basis follows T2 and
    ''' p2.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric) with variable temperatures and pressure: Hiv [MJ/m³]")> _
     Public Shared Function Gas_Hiv_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
     <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
         <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Hv_N is read after Calc_GasProp_Var has run with the arguments reordered to T1, T2,
            ' p2.
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of the inferior volumetric value at the standard temperature pair.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric): Hiv [kWh/m³]")> _
      Public Shared Function Gas_Hiv_kWh(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
      <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' A numeric Hv_N is converted; any other value goes back to the cell unchanged.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.Hv_N) Then
                ' Dividing by 3.6 converts MJ to kWh; for example, 36.0 MJ/m³ / 3.6 = 10.0 kWh/m³.
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N / 3.6
            Else
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of the inferior volumetric value with both temperatures at 288.15 K.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric) at 15°C: Hiv [kWh/m³]")> _
      Public Shared Function Gas_Hiv_kWh_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
      <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            ' The same guard and division by 3.6 as Gas_Hiv_kWh, applied to the 15 °C result.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.Hv_N) Then
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N / 3.6
            Else
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of Gas_Hiv_var, calculated at the sheet-supplied T1, T2 and p2.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric) with variable temperatures and pressure: Hiv [kWh/m³]")> _
     Public Shared Function Gas_Hiv_kWh_var(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
     <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double, _
     <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double, _
     <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double, _
     <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp_Var(obj_gan, T1, T2, p2, check)
            ' Only a numeric Hv_N is divided by 3.6; any other value is passed on unchanged.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.Hv_N) Then
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N / 3.6
            Else
                Return GasCalcFunctions.GasCalcApp.GasProp.Hv_N
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

#Region "Wobbe index"

    ''' <summary>
    ''' Wobbe index in MJ/m³ from W_G, after the standard-condition run with 298.15 K combustion and
    ''' 273.15 K gas state.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Wobbe index: Ws [MJ/m³]")> _
        Public Shared Function Gas_Ws(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' W_G comes from the same single Calc_GasProp run as the other standard-condition
            ' properties.
            Return GasCalcFunctions.GasCalcApp.GasProp.W_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Wobbe index with both temperatures at 288.15 K and 0.101325 MPa.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Wobbe index at 15°C: Ws [MJ/m³]")> _
   Public Shared Function Gas_Ws_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
   <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            Return GasCalcFunctions.GasCalcApp.GasProp.W_G
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of Gas_Ws at the standard temperature pair.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Wobbe index: Ws [kWh/m³]")> _
        Public Shared Function Gas_Ws_kWh(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_Standard, t2_Standard, p, check)
            ' A numeric W_G is divided; any other value is returned unchanged.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.W_G) Then
                ' For example, 50.4 MJ/m³ / 3.6 = 14.0 kWh/m³.
                Return GasCalcFunctions.GasCalcApp.GasProp.W_G / 3.6
            Else
                Return GasCalcFunctions.GasCalcApp.GasProp.W_G
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of Gas_Ws_15C, with both temperatures at 288.15 K.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Wobbe index at 15°C: Ws [kWh/m³]")> _
      Public Shared Function Gas_Ws_kWh_15C(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
      <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcFunctions.GasCalcApp.GasProp.Calc_GasProp(obj_gan, t1_15, t2_15, p, check)
            ' The same numeric guard and division by 3.6 as Gas_Ws_kWh, applied to the 15 °C
            ' result.
            If IsNumeric(GasCalcFunctions.GasCalcApp.GasProp.W_G) Then
                Return GasCalcFunctions.GasCalcApp.GasProp.W_G / 3.6
            Else
                Return GasCalcFunctions.GasCalcApp.GasProp.W_G
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

#Region "Convert the molfraction gan"
    ''' <summary>
    ''' Reads the range as volume fractions in m³/m³ and returns the 58 mole fractions as an array.
    ''' No property calculation is run, and nothing is read from GasProp's result properties.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Convert gan [m³/m³] to mole fraction: xi [mol/mol]")> _
        Public Shared Function Gas_x58_vol_x58_mol(<ExcelArgument(Name:="gan [m³/m³]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            ' The same conversion helper as the property functions, although here the values are
            ' volume fractions rather than mol%.
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            Dim x As IGan
            ' The converter returns an IGan directly instead of setting properties, so the result
            ' does not depend on any earlier calculation.
            x = GasCalcFunctions.GasCalcApp.GasProp.X58_vol_x58_mol(obj_gan, 0S, 0S)
            ' Upper bound 57 gives 58 slots, indices 0 through 57, one for each component.
            Dim xA(57) As Object
            For i As Integer = 0 To 57
                ' The IGan values are read at index i + 1, so positions 1 through 58 fill slots 0
                ' through 57 and position 0 is not copied.
                xA(i) = x.ToArray(i + 1)
            Next
            ' The 58 values are passed through GasCalcFunctions.TransposeArray before going back
            ' to Excel; the function is meant to be entered as an array formula over 58 cells.
            Return GasCalcFunctions.TransposeArray(xA)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Reads the range as mass fractions in kg/kg and returns 58 mole fractions. The body has the
    ''' same shape as Gas_x58_vol_x58_mol; only the converter called differs.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Convert gan [kg/kg] to mole fraction: xi [mol/mol]")> _
        Public Shared Function Gas_x58_mas_x58_mol(<ExcelArgument(Name:="gan [kg/kg]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            Dim x As IGan
            ' Mass-to-mole converter, called with the same two short literal arguments as the
            ' other converters.
            x = GasCalcFunctions.GasCalcApp.GasProp.X58_mas_x58_mol(obj_gan, 0S, 0S)
            Dim xA(57) As Object
            For i As Integer = 0 To 57
                ' The same shift from the one-based positions of the IGan to the zero-based slots
                ' of xA.
                xA(i) = x.ToArray(i + 1)
            Next
            Return GasCalcFunctions.TransposeArray(xA)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The reverse direction: mole fractions in, 58 volume fractions in m³/m³ out.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Convert gan to volume fraction: xvol_i [m³/m³]")> _
        Public Shared Function Gas_x58_mol_x58_vol(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            Dim x As IGan
            ' The result is an IGan whose positions 1 to 58 are copied below.
            x = GasCalcFunctions.GasCalcApp.GasProp.X58_mol_x58_vol(obj_gan, 0S, 0S)
            Dim xA(57) As Object
            For i As Integer = 0 To 57
                xA(i) = x.ToArray(i + 1)
            Next
            Return GasCalcFunctions.TransposeArray(xA)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mole fractions in, 58 volume concentrations out, through X58_mol_c58_vol.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Convert gan to volume concentration: cvol_i [m³/m³")> _
        Public Shared Function Gas_x58_mol_c58_vol(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            Dim x As IGan
            x = GasCalcFunctions.GasCalcApp.GasProp.X58_mol_c58_vol(obj_gan, 0S, 0S)
            Dim xA(57) As Object
            For i As Integer = 0 To 57
                ' The same copy of positions 1 to 58 into slots 0 to 57.
                xA(i) = x.ToArray(i + 1)
            Next
            Return GasCalcFunctions.TransposeArray(xA)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mole fractions in, 58 mass fractions in kg/kg out.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Convert gan to mass fraction: xmas_i [kg/kg]")> _
        Public Shared Function Gas_x58_mol_x58_mas(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
    <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            Dim x As IGan
            x = GasCalcFunctions.GasCalcApp.GasProp.X58_mol_x58_mas(obj_gan, 0S, 0S)
            Dim xA(57) As Object
            For i As Integer = 0 To 57
                ' The copy loop has fixed bounds 0 to 57; the component count of 58 is hard-coded
                ' here as in the other converters.
                xA(i) = x.ToArray(i + 1)
            Next
            Return GasCalcFunctions.TransposeArray(xA)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mole fractions in, 58 mass concentrations in g/m³ out, through X58_mol_c58_mas.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Convert gan to mass concentration: cmas_i [g/m³]")> _
    Public Shared Function Gas_x58_mol_c58_mas(<ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object, _
<ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try
            Dim obj_gan As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            Dim x As IGan
            x = GasCalcFunctions.GasCalcApp.GasProp.X58_mol_c58_mas(obj_gan, 0S, 0S)
            Dim xA(57) As Object
            For i As Integer = 0 To 57
                xA(i) = x.ToArray(i + 1)
            Next
            ' As in the other converters, an exception anywhere in the conversion or the copy
            ' returns a single message string instead of an array.
            Return GasCalcFunctions.TransposeArray(xA)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

#End Region

End Class
