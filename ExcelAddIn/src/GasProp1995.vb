' Exposes ISO 6976:1995 gas properties as Excel worksheet functions in the GasCalc category by way
' of Excel-DNA attributes. Every function takes the same path: HelperFunctions.ConvertToIGan
' converts the mol% analysis range, HelperFunctions.CheckParameter validates the check flag, one
' of four calculation routines on GasCalcApp.GasProp1995 fills that type's shared result members,
' and the function reads back a single member. The routine is chosen by analysis size (58 or 21
' components) and by whether pressure and temperatures are fixed or passed in. Results live in
' shared state, so the calculation must run right before the read. Any exception along the way
' becomes its message text in the cell.
Option Explicit On
Imports ExcelDna.Integration
Imports ExcelApi.Application
Imports System.Math
Imports GasCalcFunctions

''' <summary>
''' Every member is Shared, so Excel-DNA can register each function as a worksheet function without
''' creating an instance. This class is itself named GasProp1995, so an unqualified GasProp1995
''' inside it would bind to this class. That is why every call spells out GasCalcApp.GasProp1995 to
''' reach the calculation type.
''' </summary>
Public Class GasProp1995

    ' ************************************************
    ' ISO 6976:1995
    ' ************************************************
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Molar mass: M [kg/kmol]")>
    Public Shared Function Gas1995_M(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' The whole body sits in Try so that a failure in conversion, parameter check or
        ' calculation comes back as text and does not escape to Excel. The Object return type lets
        ' one function return either a numeric result or that String.
        Try
            ' Converts the values Excel passes for the xi range into the analysis object the
            ' calculation routines take. Entries are mole percentages, so a pure single-component
            ' gas has 100 in its slot and 0 in all others. Conversion runs first, so a malformed
            ' range fails before any computing starts.
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            ' Validates the check flag (0 no range check, 1 limited range, 2 extended range)
            ' before calculating. If it throws, the call ends in the Catch and never reaches the
            ' calculation or the shared results.
            HelperFunctions.CheckParameter(check)
            ' Calc_GASPROP is the 58-component, fixed-condition route. It computes the full
            ' property set in one pass and stores it in shared members, so even this single-value
            ' function pays for the whole calculation.
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' The read must come directly after the calculation, because the shared members keep
            ' whatever the last Calc_ call left. No IsThreadSafe flag is set on these attributes,
            ' so Excel-DNA registers them as non-thread-safe and Excel runs them one at a time on
            ' its main thread. No other cell's calculation can therefore overwrite the results
            ' between the Calc_ call and this read.
            Return GasCalcApp.GasProp1995.M 
        Catch ex As Exception
            ' The message becomes the cell value, so errors show as readable text rather than an
            ' Excel error code. A formula that does arithmetic on this cell will then receive a
            ' string instead of a number.
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Molar mass for a 21-component analysis. Compared with Gas1995_M, only the calculation
    ''' routine differs; the member read back is the same M.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Molar mass: M [kg/kmol]")>
    Public Shared Function Gas1995_M_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            ' The same converter serves both analysis sizes. On this path the difference is made
            ' by the routine called below, which this function picks regardless of how many
            ' entries the range holds.
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Calc_GASPROP_21 fills the same shared members as Calc_GASPROP. That is why each _x21
            ' function reads M, Zn, Hs and the rest under unchanged names.
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' M is in kg/kmol, which is numerically the same as g/mol; a pure-methane analysis
            ' (100 in the methane slot) comes out near 16.04.
            Return GasCalcApp.GasProp1995.M 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Compression factor at the normal reference state, dimensionless. Z below 1 means a given
    ''' amount of real gas takes less volume than an ideal gas would at the same pressure and
    ''' temperature.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor at normal conditions: Zn [-]")>
    Public Shared Function Gas1995_Zn(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The same full 58-component run as in Gas1995_M. Calling both functions on one
            ' analysis computes the whole property set twice and only reads a different member
            ' each time.
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            Return GasCalcApp.GasProp1995.Zn 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component counterpart of Gas1995_Zn. The routine is chosen by which function the sheet
    ''' calls, so a 58-entry range passed here still goes to Calc_GASPROP_21.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor at normal conditions: Zn [-]")>
    Public Shared Function Gas1995_Zn_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Zn here holds what Calc_GASPROP_21 just stored for the 21-component analysis.
            Return GasCalcApp.GasProp1995.Zn 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Compression factor at a 15 °C (288.15 K) reference. It comes from the same Calc_GASPROP run
    ''' as Zn, so both use one analysis and one check flag and differ only in the reference
    ''' temperature.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor at 15°C: Z_15C [-]")>
    Public Shared Function Gas1995_Z_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Z_15C is a separate shared member from Zn, so one calculation fills both, and this
            ' function reads just the 15 °C value.
            Return GasCalcApp.GasProp1995.Z_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' The 15 °C compression factor computed through the 21-component routine. Apart from the
    ''' analysis size, it matches Gas1995_Z_15C.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor at 15°C: Z_15C [-]")>
    Public Shared Function Gas1995_Z_15C_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            Return GasCalcApp.GasProp1995.Z_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Compression factor at 20 °C (293.15 K). At a warmer reference a natural gas usually behaves
    ''' more ideally, so Z_20C for one gas tends to lie slightly closer to 1 than Z_15C.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor at 20°C: Z_20C [-]")>
    Public Shared Function Gas1995_Z_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Read right after Calc_GASPROP, following the same order rule as every other function
            ' in this class.
            Return GasCalcApp.GasProp1995.Z_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component variant of the 20 °C compression factor. It is filled by Calc_GASPROP_21 and
    ''' read from the same Z_20C member.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor at 20°C: Z_20C [-]")>
    Public Shared Function Gas1995_Z_20C_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            Return GasCalcApp.GasProp1995.Z_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Variable-condition route. p2 in MPa and T1, T2 in kelvin go to the library without any
    ''' conversion here, so sheet values in bar or °C must be converted first. For example, 1.01325
    ''' bar becomes 0.101325 MPa and 15 °C becomes 288.15 K.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor with variable temperatures and pressure: Z [-]")>
    Public Shared Function Gas1995_Z_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Arguments go in the order p2, T1, T2, all plain Doubles. Swapping the combustion
            ' temperature T1 and the state temperature T2 compiles fine but computes for different
            ' conditions.
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' The compression factor for the given state is read from Zn, the same member the
            ' fixed-condition functions use. What it holds depends entirely on which Calc_ routine
            ' ran just before.
            Return GasCalcApp.GasProp1995.Zn
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component variant of the variable-condition compression factor, with the same p2, T1, T2
    ''' and check arguments as Gas1995_Z_var_x21.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Compression factor with variable temperatures and pressure: Z [-]")>
    Public Shared Function Gas1995_Z_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Calc_GASPROP_Variable is the 58-component twin of the variable routine and takes its
            ' arguments in the same order.
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' As in the x21 form, Zn holds the value left by this variable-condition run.
            Return GasCalcApp.GasProp1995.Zn
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Density in kg/m³ at normal conditions. For a real gas, density is p·M/(Z·R·T), so it rises
    ''' with the molar mass M and falls as the compression factor Zn from the same run grows.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Density at normal conditions: ρn [kg/m³]")>
    Public Shared Function Gas1995_Rho_n(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Rho_n belongs to the result set Calc_GASPROP just stored.
            Return GasCalcApp.GasProp1995.Rho_n 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component density at normal conditions, computed by Calc_GASPROP_21 and read from Rho_n.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Density at normal conditions: ρn [kg/m³]")>
    Public Shared Function Gas1995_Rho_n_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            Return GasCalcApp.GasProp1995.Rho_n 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Density at a 15 °C reference. At equal pressure a warmer reference gives a lower density, so
    ''' for one gas Rho_15C exceeds Rho_20C.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Density at 15°C: ρ_15C [kg/m³]")>
    Public Shared Function Gas1995_Rho_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Rho_15C is its own shared member, filled in the same pass that fills Rho_n and
            ' Rho_20C.
            Return GasCalcApp.GasProp1995.Rho_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Density at 20 °C. Roughly, ideal-gas scaling from 15 °C gives a factor 288.15/293.15 ≈
    ''' 0.983, before any difference in Z between the two temperatures.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Density at 20°C: ρ_20C [kg/m³]")>
    Public Shared Function Gas1995_Rho_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Read from the shared Rho_20C member of the run just made.
            Return GasCalcApp.GasProp1995.Rho_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Density at the gas state p2 and T2, read back through Rho_n after the variable routine. The
    ''' three extra arguments all feed the result, so each must be in the unit its argument name
    ''' gives.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Density with variable temperatures and pressure: ρ [kg/m³]")>
    Public Shared Function Gas1995_Rho_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The 21-component variable routine, with arguments in the fixed order p2, T1, T2.
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' Rho_n carries the density of the variable-condition run, not of normal conditions,
            ' whenever it is read right after a Calc_GASPROP_Variable* call.
            Return GasCalcApp.GasProp1995.Rho_n
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component density at the supplied pressure and temperatures.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Density with variable temperatures and pressure: ρ [kg/m³]")>
    Public Shared Function Gas1995_Rho_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The 58-component variable routine fills the shared members before the density is
            ' read.
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            Return GasCalcApp.GasProp1995.Rho_n
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Relative density: gas density over the density of dry air at the same conditions,
    ''' dimensionless. A gas lighter than air gives d below 1; pure methane comes out near 0.55.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Rel. density: d [-]")>
    Public Shared Function Gas1995_drel(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' drel comes from the same result set as Rho_n, so both values for a cell's analysis
            ' reflect one consistent calculation.
            Return GasCalcApp.GasProp1995.drel 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component relative density, computed by Calc_GASPROP_21.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Rel. density: d [-]")>
    Public Shared Function Gas1995_drel_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            Return GasCalcApp.GasProp1995.drel 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Relative density at a 15 °C reference. Because it is a ratio of two densities at the same
    ''' state, it differs only slightly from drel for the same gas.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Rel. density at 15°C: d_15C [-]")>
    Public Shared Function Gas1995_drel_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' drel_15C is a separate shared member of the Calc_GASPROP results.
            Return GasCalcApp.GasProp1995.drel_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hsm
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar): Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Superior (gross) calorific value per mole in kJ/mol, which counts the heat released when
        ' water in the products condenses. Pure methane is close to 891 kJ/mol.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsm is the molar member of the 58-component run.
            Return GasCalcApp.GasProp1995.Hsm 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component molar superior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar): Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Same Hsm member, this time filled by Calc_GASPROP_21.
            Return GasCalcApp.GasProp1995.Hsm 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hsm bei 0°C
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar) at 0°C: Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_0C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Molar superior calorific value referred to 0 °C (273.15 K) combustion. The molar value
        ' shifts only a little with reference temperature, so the _0C, _15C and _20C results for
        ' one gas are close but not equal.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsm_0C sits alongside Hsm in the shared results, so one calculation supplies both.
            Return GasCalcApp.GasProp1995.Hsm_0C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component form of the 0 °C molar superior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar) at 0°C: Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_0C_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Read from Hsm_0C after the 21-component run.
            Return GasCalcApp.GasProp1995.Hsm_0C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hsm bei 15°C
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar) at 15°C: Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Molar superior calorific value at a 15 °C combustion reference, from the 58-component
        ' route.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsm_15C is filled in the same Calc_GASPROP pass as the other reference temperatures.
            Return GasCalcApp.GasProp1995.Hsm_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hsm bei 20°C
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar) at 20°C: Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Molar superior calorific value at a 20 °C combustion reference.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsm_20C is read from the same run that just filled Hsm_15C.
            Return GasCalcApp.GasProp1995.Hsm_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component molar superior calorific value at 15 °C. The route is Calc_GASPROP_21 and the
    ''' member is the same Hsm_15C.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar) at 15°C: Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_15C_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            Return GasCalcApp.GasProp1995.Hsm_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Molar superior calorific value for a combustion temperature T1, with p2 and T2 also passed
    ''' to the routine. All three reach the library exactly as entered.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar) with variable temperatures and pressure: Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' After the variable routine, Hsm holds the value for the supplied T1 rather than the
            ' fixed default reference.
            Return GasCalcApp.GasProp1995.Hsm
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component variant of the variable-condition molar superior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (molar) with variable temperatures and pressure: Hsm [kJ/mol]")>
    Public Shared Function Gas1995_Hsm_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Same argument order as the x21 form: pressure first, then combustion temperature,
            ' then gas-state temperature.
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            Return GasCalcApp.GasProp1995.Hsm
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hs
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (mass): Hs [MJ/kg]")>
    Public Shared Function Gas1995_Hs(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Superior calorific value per kilogram in MJ/kg. The units line up so that Hsm in kJ/mol
        ' divided by M in g/mol gives MJ/kg. For example, 891 kJ/mol ÷ 16.04 g/mol ≈ 55.5 MJ/kg.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hs comes from the same result set as Hsm and M, so the three values stay consistent
            ' for one analysis.
            Return GasCalcApp.GasProp1995.Hs 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component mass-based superior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (mass): Hs [MJ/kg]")>
    Public Shared Function Gas1995_Hs_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Read after Calc_GASPROP_21, from the same Hs member the 58-component function uses.
            Return GasCalcApp.GasProp1995.Hs 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hs bei 15°C
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (mass) at 15°C: Hs [MJ/kg]")>
    Public Shared Function Gas1995_Hs_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Mass-based superior calorific value at a 15 °C combustion reference.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hs_15C is its own member of the Calc_GASPROP results.
            Return GasCalcApp.GasProp1995.Hs_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hs bei 20°C
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (mass) at 20°C: Hs [MJ/kg]")>
    Public Shared Function Gas1995_Hs_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Mass-based superior calorific value at a 20 °C combustion reference.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hs_20C is read from the run made just above.
            Return GasCalcApp.GasProp1995.Hs_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mass-based superior calorific value with pressure and temperatures given by the caller,
    ''' 21-component route.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (mass) with variable temperatures and pressure: Hs [MJ/kg]")>
    Public Shared Function Gas1995_Hs_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' p2, T1 and T2 are handed on unchanged, so kelvin and MPa are required here too.
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            Return GasCalcApp.GasProp1995.Hs
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component variable-condition mass-based superior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (mass) with variable temperatures and pressure: Hs [MJ/kg]")>
    Public Shared Function Gas1995_Hs_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' Hs now holds the value computed by Calc_GASPROP_Variable for the supplied
            ' conditions.
            Return GasCalcApp.GasProp1995.Hs
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hsv
    ' ------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric): Hsv [MJ/m³]")>
    Public Shared Function Gas1995_Hsv(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Volumetric superior calorific value in MJ/m³. Besides the molar value, it depends on how
        ' much gas a cubic metre holds, which brings in the reference state and the compression
        ' factor. For example, at 0 °C and 101.325 kPa an ideal mole fills 22.414 L, so 891 kJ/mol
        ' is about 39.75 MJ/m³ before the Z correction.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsv is read from the 58-component run.
            Return GasCalcApp.GasProp1995.Hsv 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component volumetric superior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric): Hsv [MJ/m³]")>
    Public Shared Function Gas1995_Hsv_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Hsv here comes from Calc_GASPROP_21.
            Return GasCalcApp.GasProp1995.Hsv 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Volumetric superior calorific value at 15 °C. A warmer metering reference spreads the same
    ''' gas over more volume, so this comes out below the 0 °C-based figure for one gas.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric) at 15°C: Hsv [MJ/m³]")>
    Public Shared Function Gas1995_Hsv_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsv_15C is filled in the same Calc_GASPROP pass as Hsv.
            Return GasCalcApp.GasProp1995.Hsv_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Volumetric superior calorific value at 20 °C. Ideal-gas scaling alone lowers it from the 15
    ''' °C value by about 288.15/293.15 ≈ 0.983.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric) at 20°C: Hsv [MJ/m³]")>
    Public Shared Function Gas1995_Hsv_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Read from Hsv_20C of the run just made.
            Return GasCalcApp.GasProp1995.Hsv_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Volumetric superior calorific value at the supplied state, 21-component route. Both p2 and
    ''' T2 enter through the volume of a cubic metre of gas.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric) with variable temperatures and pressure: Hsv [MJ/m³]")>
    Public Shared Function Gas1995_Hsv_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' Hsv holds the variable-condition value when read right after
            ' Calc_GASPROP_Variable_21.
            Return GasCalcApp.GasProp1995.Hsv
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component volumetric superior calorific value at the supplied pressure and temperatures.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric) with variable temperatures and pressure: Hsv [MJ/m³]")>
    Public Shared Function Gas1995_Hsv_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' Same member as the fixed-condition Gas1995_Hsv, here filled by the variable routine.
            Return GasCalcApp.GasProp1995.Hsv
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hsv_kWh
    ' ------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric): Hsv [kWh/m³]")>
    Public Shared Function Gas1995_Hsv_kWh(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' The same volumetric quantity in kWh/m³. Since 1 kWh = 3.6 MJ, an Hsv of 39.75 MJ/m³
        ' reads as about 11.04 kWh/m³.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsv_kWh is a separate shared member, so no unit conversion happens in this class.
            Return GasCalcApp.GasProp1995.Hsv_kWh 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ form of the 15 °C volumetric superior calorific value. It relates to Gas1995_Hsv_15C
    ''' by the 3.6 MJ per kWh factor.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric) at 15°C: Hsv [kWh/m³]")>
    Public Shared Function Gas1995_Hsv_kWh_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hsv_kWh_15C comes from the Calc_GASPROP results.
            Return GasCalcApp.GasProp1995.Hsv_kWh_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ volumetric superior calorific value at the supplied conditions, 21-component route.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric) with variable temperatures and pressure: Hsv [kWh/m³]")>
    Public Shared Function Gas1995_Hsv_kWh_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' Read from Hsv_kWh after the variable routine has run.
            Return GasCalcApp.GasProp1995.Hsv_kWh
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component kWh/m³ volumetric superior calorific value at the supplied conditions.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Sup. calorific value (volumetric) with variable temperatures and pressure: Hsv [kWh/m³]")>
    Public Shared Function Gas1995_Hsv_kWh_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' Hsv_kWh holds the value from Calc_GASPROP_Variable for this call's p2, T1 and T2.
            Return GasCalcApp.GasProp1995.Hsv_kWh
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Him
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (molar): Him [kJ/mol]")>
    Public Shared Function Gas1995_Him(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Inferior (net) calorific value per mole in kJ/mol, where water in the products stays as
        ' vapour. For gases containing hydrogen it is lower than Hsm; pure methane is near 802
        ' kJ/mol against 891 superior.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Him comes from the same run as Hsm, so their difference for one analysis reflects
            ' the latent heat of the water formed.
            Return GasCalcApp.GasProp1995.Him 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component molar inferior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (molar): Him [kJ/mol]")>
    Public Shared Function Gas1995_Him_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Him here is filled by Calc_GASPROP_21.
            Return GasCalcApp.GasProp1995.Him 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Molar inferior calorific value at a 15 °C combustion reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (molar) at 15°C: Him [kJ/mol]")>
    Public Shared Function Gas1995_Him_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Him_15C is read from the 58-component results.
            Return GasCalcApp.GasProp1995.Him_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Molar inferior calorific value at a 20 °C combustion reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (molar) at 20°C: Him [kJ/mol]")>
    Public Shared Function Gas1995_Him_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Him_20C comes from the same Calc_GASPROP pass.
            Return GasCalcApp.GasProp1995.Him_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Molar inferior calorific value for the supplied combustion temperature T1, 21-component
    ''' route.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (molar) with variable temperatures and pressure: Him [kJ/mol]")>
    Public Shared Function Gas1995_Him_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' Him carries the variable-condition value right after Calc_GASPROP_Variable_21.
            Return GasCalcApp.GasProp1995.Him
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component molar inferior calorific value with caller-supplied conditions.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (molar) with variable temperatures and pressure: Him [kJ/mol]")>
    Public Shared Function Gas1995_Him_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' Read from Him after the 58-component variable routine.
            Return GasCalcApp.GasProp1995.Him
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hi
    ' ---------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (mass): Hi [MJ/kg]")>
    Public Shared Function Gas1995_Hi(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Inferior calorific value per kilogram in MJ/kg, the net counterpart of Hs. For example,
        ' 802 kJ/mol ÷ 16.04 g/mol ≈ 50.0 MJ/kg.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hi belongs to the same result set as Him and M.
            Return GasCalcApp.GasProp1995.Hi 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component mass-based inferior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (mass): Hi [MJ/kg]")>
    Public Shared Function Gas1995_Hi_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Hi here comes from Calc_GASPROP_21.
            Return GasCalcApp.GasProp1995.Hi 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mass-based inferior calorific value at a 15 °C combustion reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (mass) at 15°C: Hi [MJ/kg]")>
    Public Shared Function Gas1995_Hi_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hi_15C is read from the 58-component run.
            Return GasCalcApp.GasProp1995.Hi_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mass-based inferior calorific value at a 20 °C combustion reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (mass) at 20°C: Hi [MJ/kg]")>
    Public Shared Function Gas1995_Hi_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hi_20C comes from the same Calc_GASPROP pass as Hi_15C.
            Return GasCalcApp.GasProp1995.Hi_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mass-based inferior calorific value at the supplied conditions, 21-component route.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (mass) with variable temperatures and pressure: Hi [MJ/kg]")>
    Public Shared Function Gas1995_Hi_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' Hi holds the variable-condition value left by Calc_GASPROP_Variable_21.
            Return GasCalcApp.GasProp1995.Hi
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component mass-based inferior calorific value at the supplied conditions.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (mass) with variable temperatures and pressure: Hi [MJ/kg]")>
    Public Shared Function Gas1995_Hi_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' Read from Hi after Calc_GASPROP_Variable.
            Return GasCalcApp.GasProp1995.Hi
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function


    ' 1995 Hiv
    ' ------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric): Hiv [MJ/m³]")>
    Public Shared Function Gas1995_Hiv(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Volumetric inferior calorific value in MJ/m³. Per cubic metre it relates to Hiv_kWh by
        ' the 3.6 MJ per kWh factor, and to Hsv by the same ratio that links Him to Hsm.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hiv is read from the 58-component results.
            Return GasCalcApp.GasProp1995.Hiv 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component volumetric inferior calorific value.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric): Hiv [MJ/m³]")>
    Public Shared Function Gas1995_Hiv_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Hiv here is filled by Calc_GASPROP_21.
            Return GasCalcApp.GasProp1995.Hiv 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Volumetric inferior calorific value at a 15 °C reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric) at 15°C: Hiv [MJ/m³]")>
    Public Shared Function Gas1995_Hiv_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hiv_15C comes from the same Calc_GASPROP run.
            Return GasCalcApp.GasProp1995.Hiv_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Volumetric inferior calorific value at a 20 °C reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric) at 20°C: Hiv [MJ/m³]")>
    Public Shared Function Gas1995_Hiv_20C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hiv_20C is read from the shared results of this call's calculation.
            Return GasCalcApp.GasProp1995.Hiv_20C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Volumetric inferior calorific value at the supplied state, 21-component route.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric) with variable temperatures and pressure: Hiv [MJ/m³]")>
    Public Shared Function Gas1995_Hiv_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' Hiv holds the value for the given p2, T1 and T2 after Calc_GASPROP_Variable_21.
            Return GasCalcApp.GasProp1995.Hiv
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component volumetric inferior calorific value at the supplied state.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric) with variable temperatures and pressure: Hiv [MJ/m³]")>
    Public Shared Function Gas1995_Hiv_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' Read from Hiv after Calc_GASPROP_Variable.
            Return GasCalcApp.GasProp1995.Hiv
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Hiv_kWh
    ' ------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric): Hiv [kWh/m³]")>
    Public Shared Function Gas1995_Hiv_kWh(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Volumetric inferior calorific value in kWh/m³. For example, 36 MJ/m³ corresponds to 10
        ' kWh/m³.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hiv_kWh is its own shared member, read as computed.
            Return GasCalcApp.GasProp1995.Hiv_kWh 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ volumetric inferior calorific value at a 15 °C reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric) at 15°C: Hiv [kWh/m³]")>
    Public Shared Function Gas1995_Hiv_kWh_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Hiv_kWh_15C comes from the Calc_GASPROP results.
            Return GasCalcApp.GasProp1995.Hiv_kWh_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ volumetric inferior calorific value at the supplied conditions, 21-component route.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric) with variable temperatures and pressure: Hiv [kWh/m³]")>
    Public Shared Function Gas1995_Hiv_kWh_var_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable_21(myGan, p2, T1, T2, check)
            ' Hiv_kWh carries the variable-condition value left by Calc_GASPROP_Variable_21.
            Return GasCalcApp.GasProp1995.Hiv_kWh
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 58-component kWh/m³ volumetric inferior calorific value at the supplied conditions.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Inf. calorific value (volumetric) with variable temperatures and pressure: Hiv [kWh/m³]")>
    Public Shared Function Gas1995_Hiv_kWh_var(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="p2 [MPa]", Description:="Gas state pressure")> ByVal p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Combustion temperature")> ByVal T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Gas state temperature")> ByVal T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_Variable(myGan, p2, T1, T2, check)
            ' Read from Hiv_kWh after Calc_GASPROP_Variable.
            Return GasCalcApp.GasProp1995.Hiv_kWh
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Ws
    ' ------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Wobbe index: Ws [MJ/m³]")>
    Public Shared Function Gas1995_Ws(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Wobbe index: volumetric superior calorific value divided by the square root of relative
        ' density, so Hsv and drel from the same run determine it. For example, 40 MJ/m³ with d =
        ' 0.6 gives 40 / 0.7746 ≈ 51.6 MJ/m³.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Ws is read from the 58-component results.
            Return GasCalcApp.GasProp1995.Ws 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' 21-component Wobbe index.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Wobbe index: Ws [MJ/m³]")>
    Public Shared Function Gas1995_Ws_x21(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP_21(myGan, check)
            ' Ws here comes from Calc_GASPROP_21.
            Return GasCalcApp.GasProp1995.Ws 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Wobbe index at a 15 °C reference, built from the 15 °C volumetric value and relative density
    ''' of the same run.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Wobbe index at 15°C: Ws [MJ/m³]")>
    Public Shared Function Gas1995_Ws_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Ws_15C is a separate member of the Calc_GASPROP results.
            Return GasCalcApp.GasProp1995.Ws_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' 1995 Ws_kWh
    ' ------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Wobbe index: Ws [kWh/m³]")>
    Public Shared Function Gas1995_Ws_kWh(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        ' Wobbe index in kWh/m³, one 3.6th of the MJ/m³ figure; 51.6 MJ/m³ reads as about 14.3
        ' kWh/m³.
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Ws_kWh is read from the shared results of the 58-component run.
            Return GasCalcApp.GasProp1995.Ws_kWh 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' kWh/m³ Wobbe index at a 15 °C reference.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="1995 / Wobbe index at 15°C: Ws [kWh/m³]")>
    Public Shared Function Gas1995_Ws_kWh_15C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan As Object(),
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short
	    ) As Object
        Try
            Dim myGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.GasProp1995.Calc_GASPROP(myGan, check)
            ' Ws_kWh_15C comes from the same Calc_GASPROP pass as Ws_15C.
            Return GasCalcApp.GasProp1995.Ws_kWh_15C 
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function


End Class
