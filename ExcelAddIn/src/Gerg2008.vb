' Exposes GERG-2008 gas property, flash and phase-envelope calculations as Excel worksheet
' functions in the GasCalc category. Every function follows the same path. The worksheet values of
' the gas analysis go through HelperFunctions.ConvertToIGan and the range flag goes through
' HelperFunctions.CheckParameter. Then one Calc_ method on GasCalcApp.Gerg2008 runs, and the
' wanted result is read back from a property of that same object. The read must directly follow
' its own Calc_ call, because the properties hold whatever the last calculation left there. Array
' results are copied element by element into zero-based arrays before they go back to the sheet,
' and any exception becomes the cell's text.
Imports System.Runtime.InteropServices
Imports ExcelDna.Integration
Imports GasCalc
Imports ExcelApi
Imports NetOffice.ExcelApi.Functions
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Holds only shared members, so Excel-DNA can register each public function without creating an
''' instance. The class keeps no per-call state of its own; all results live on GasCalcApp.Gerg2008.
''' </summary>
Public Class Gerg2008
    ''' <summary>
    ''' Pressure handed to Calc_PHASE by the functions that take no pressure argument: the two
    ''' dewpoint-pressure functions, the cricondentherm, the cricondenbar and the two critical-point
    ''' functions. This keeps the call's p/T pair complete.
    ''' </summary>
    Private Const p_default As Double = 9.999 ' 3 decimal places
    ''' <summary>
    ''' Temperature handed to Calc_PHASE in place of a caller value by the dewpoint and bubble-point
    ''' temperature functions, and by the cricondentherm, cricondenbar and critical-point functions.
    ''' </summary>
    Private Const T_default As Double = 199.99 ' 2 decimal places


#Region "GERG_2008_Functions"

    ''' <summary>
    ''' Returns the compression factor Z. It is declared As Object so the same cell can receive
    ''' either the numeric result or, on failure, the exception message text. Phase and check are
    ''' passed through unchanged; this code does not test their ranges itself.
    ''' </summary>
    <ExcelFunction(Description:="Compression factor: Z [-]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Z _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        ' Conversion, range check, calculation and result read all sit in one Try. Any exception
        ' from the helpers or the calculation therefore reaches the sheet as a message string
        ' instead of escaping to Excel-DNA.
        Try

            ' Turns the worksheet values of the 21-component analysis, given in mol%, into the
            ' IGan object the calculation library takes. An exception here ends the call before
            ' check is examined.
            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            ' Runs after the conversion. When both the analysis and the range flag would raise an
            ' exception, the cell shows the analysis message.
            HelperFunctions.CheckParameter(check)

            ' The call returns nothing itself; its results are picked up from properties of
            ' GasCalcApp.Gerg2008 on the next line.
            GasCalcApp.Gerg2008.Calc_Gerg08_Z(xi, p, T, Phase, check)

            ' Read immediately after the calculation above. Inserting another Calc_ call between
            ' the two lines would return a value that belongs to different inputs.
            Return GasCalcApp.Gerg2008.Z

        Catch ex As Exception
            ' Only the message text is returned, not the exception type, so the cell displays a
            ' plain string where a number was expected.
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Same flow as Gerg08_Z, but runs Calc_Gerg08_K and returns the gas law deviation factor K.
    ''' Arguments and error handling are identical.
    ''' </summary>
    <ExcelFunction(Description:="Gas law deviation factor: K [-]", Category:="GasCalc")> _
    Public Shared Function Gerg08_K _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Each worksheet function makes its own Calc_ call. A sheet that asks for Z and K at
            ' the same state therefore triggers two separate calculations.
            GasCalcApp.Gerg2008.Calc_Gerg08_K(xi, p, T, Phase, check)

            ' Taken from the object the preceding call just filled, so this line must stay
            ' directly after Calc_Gerg08_K.
            Return GasCalcApp.Gerg2008.K

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns density in kg/m³ from Calc_Gerg08_Rho. Parameters, argument order and error handling
    ''' match the other single-value property functions.
    ''' </summary>
    <ExcelFunction(Description:="Density: ρ [kg/m³]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Rho _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object

        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Pressure is expected in MPa and temperature in K, per the argument descriptions; the
            ' values are forwarded without any unit conversion here.
            GasCalcApp.Gerg2008.Calc_Gerg08_Rho(xi, p, T, Phase, check)

            Return GasCalcApp.Gerg2008.Rho

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the specific internal energy in kJ/kg, computed by Calc_Gerg08_u and read from the u
    ''' property.
    ''' </summary>
    <ExcelFunction(Description:="Internal energy: u [kJ/kg]", Category:="GasCalc")> _
    Public Shared Function Gerg08_u _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_Gerg08_u(xi, p, T, Phase, check)

            ' Read back from the shared object immediately after its own calculation, as in the
            ' other single-value functions.
            Return GasCalcApp.Gerg2008.u

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the specific enthalpy in kJ/kg, computed by Calc_Gerg08_h and read from the h
    ''' property.
    ''' </summary>
    <ExcelFunction(Description:="Enthalpy: h [kJ/kg]", Category:="GasCalc")> _
    Public Shared Function Gerg08_h _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_Gerg08_h(xi, p, T, Phase, check)

            ' Read immediately after Calc_Gerg08_h so it reflects this call's analysis, pressure
            ' and temperature.
            Return GasCalcApp.Gerg2008.h

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the specific entropy in kJ/(kg·K), computed by Calc_Gerg08_s and read from the s
    ''' property.
    ''' </summary>
    <ExcelFunction(Description:="Entropy: s [kJ/(kg·K)]", Category:="GasCalc")> _
    Public Shared Function Gerg08_s _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_Gerg08_s(xi, p, T, Phase, check)

            Return GasCalcApp.Gerg2008.s

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the isochoric heat capacity in kJ/(kg·K), computed by Calc_Gerg08_cv and read from
    ''' the cv property.
    ''' </summary>
    <ExcelFunction(Description:="Isochoric heat capacity: cv [kJ/(kg·K)]", Category:="GasCalc")> _
    Public Shared Function Gerg08_cv _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_Gerg08_cv(xi, p, T, Phase, check)

            Return GasCalcApp.Gerg2008.cv

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the isobaric heat capacity in kJ/(kg·K), computed by Calc_Gerg08_cp and read from
    ''' the cp property.
    ''' </summary>
    <ExcelFunction(Description:="Isobaric heat capacity: cp [kJ/(kg·K)]", Category:="GasCalc")> _
    Public Shared Function Gerg08_cp _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_Gerg08_cp(xi, p, T, Phase, check)

            Return GasCalcApp.Gerg2008.cp

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the speed of sound in m/s. The calculation routine here is named Calc_Gerg08_SOS
    ''' while the property read is w, so the two names do not match as they do in most other
    ''' functions.
    ''' </summary>
    <ExcelFunction(Description:="Speed of sound: w [m/s]", Category:="GasCalc")> _
    Public Shared Function Gerg08_w _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' The method name and the property name differ here, so when editing, keep this call
            ' and the read of w together as a pair.
            GasCalcApp.Gerg2008.Calc_Gerg08_SOS(xi, p, T, Phase, check)

            Return GasCalcApp.Gerg2008.w

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the isentropic exponent κ, computed by Calc_Gerg08_Kappa and read from the kappa
    ''' property.
    ''' </summary>
    <ExcelFunction(Description:="Isentropic exponent: κ [-]", Category:="GasCalc")> _
    Public Shared Function Gerg08_kappa _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_Gerg08_Kappa(xi, p, T, Phase, check)

            Return GasCalcApp.Gerg2008.kappa

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function


    ''' <summary>
    ''' Returns the Joule-Thomson coefficient in K/MPa. The calculation routine is Calc_Gerg08_JTC
    ''' and the property read is JThom, another pair whose names differ.
    ''' </summary>
    <ExcelFunction(Description:="Joule-Thomson coefficient: μ [K/MPa]", Category:="GasCalc")> _
    Public Shared Function Gerg08_JThom _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_Gerg08_JTC(xi, p, T, Phase, check)

            Return GasCalcApp.Gerg2008.JThom

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns eleven properties from a single calculation as one array. A sheet that needs several
    ''' of them pays for one Calc_ call instead of eleven.
    ''' </summary>
    <ExcelFunction(Description:="Array of physical properties GERG 2008", Category:="GasCalc")> _
    Public Shared Function Gerg08_Prop11 _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="Phase [-]", _
                     Description:="Phase (0=total system, 1=liquid, 2=gaseous)")> ByVal Phase As Short, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Uses the general Calc_Gerg08 routine rather than one of the single-property
            ' routines, and the results are read from Prop11.
            GasCalcApp.Gerg2008.Calc_Gerg08(xi, p, T, Phase, check)

            ' Array Transposition: Source Range must be 2-dimensional
            Dim arraySrc(10) As Object
            ' arraySrc was declared with upper bound 10, which gives 11 slots, indices 0 to 10.
            ' The loop counts 1 to 11 because Prop11 is read with 1-based indexes, and i - 1 maps
            ' them down: Prop11(1) lands in arraySrc(0) and Prop11(11) in arraySrc(10). Changing
            ' one bound without the other raises an exception, which the Catch returns as text.
            For i As Integer = 1 To 11

                ' Stored as Object, so the array carries each value in whatever type Prop11
                ' returns.
                arraySrc(i - 1) = GasCalcApp.Gerg2008.Prop11(i)

            Next i

            ' The one-dimensional array is passed to TransposeArray, and that helper's result is
            ' what Excel receives, not arraySrc itself. This ties the shape of the sheet output to
            ' the helper.
            Return TransposeArray(arraySrc)

        Catch ex As Exception
            ' A failure in the calculation, the copy loop or TransposeArray all end up here as
            ' message text.
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the liquid-phase composition in mol/mol from a flash at the given p and T. There is
    ''' no Phase argument, because Calc_FLASH is called with the analysis, p, T and check only.
    ''' </summary>
    <ExcelFunction(Description:="Composition, liq. phase: xi [mol/mol]", Category:="GasCalc")> _
    Public Shared Function Gerg08_x21_liq _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' The same Calc_FLASH call is made by the vapour-composition, PHLC and vapour-fraction
            ' functions. Each one repeats the flash for its own cell.
            GasCalcApp.Gerg2008.Calc_FLASH(xi, p, T, check)

            ' Array Transposition: Source Range must be 2-dimensional
            Dim arraySrc(20) As Object
            ' Twenty-one slots, indices 0 to 20, one per component of the analysis. x21_liq(1)
            ' goes to arraySrc(0) and x21_liq(21) to arraySrc(20).
            For i As Integer = 1 To 21

                arraySrc(i - 1) = GasCalcApp.Gerg2008.x21_liq(i)

            Next i

            ' Handed to TransposeArray like the other one-dimensional results.
            Return TransposeArray(arraySrc)

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the vapour-phase composition in mol/mol. It uses the same flash inputs as
    ''' Gerg08_x21_liq and reads x21_vap instead.
    ''' </summary>
    <ExcelFunction(Description:="Composition, vap. phase: xi [mol/mol]", Category:="GasCalc")> _
    Public Shared Function Gerg08_x21_vap _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Recomputes the flash rather than reusing one from a neighbouring cell, so this
            ' result does not depend on which function Excel evaluated last.
            GasCalcApp.Gerg2008.Calc_FLASH(xi, p, T, check)

            ' Array Transposition: Source Range must be 2-dimensional
            Dim arraySrc(20) As Object
            For i As Integer = 1 To 21

                ' Same 1-based to 0-based shift as the liquid composition: x21_vap(i) goes to slot
                ' i - 1.
                arraySrc(i - 1) = GasCalcApp.Gerg2008.x21_vap(i)

            Next i

            Return TransposeArray(arraySrc)

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the potential hydrocarbon liquid content in mg/m³ as a single value from the flash
    ''' at p and T.
    ''' </summary>
    <ExcelFunction(Description:="Potential hydrocarbon liquid content: PHLC [mg/m³]", Category:="GasCalc")> _
    Public Shared Function Gerg08_PHLC _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_FLASH(xi, p, T, check)

            ' Read from the shared object right after Calc_FLASH, so it belongs to this call's
            ' inputs.
            Return GasCalcApp.Gerg2008.PHLC

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the vapour fraction in mol/mol from the flash. This is an output, unlike the F_vap
    ''' argument taken by the phase functions below.
    ''' </summary>
    <ExcelFunction(Description:="Vapour fraction: Fvap [mol/mol]", Category:="GasCalc")> _
    Public Shared Function Gerg08_F_vap _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p [MPa]", _
                     Description:="Pressure")> ByVal p As Double, _
      <ExcelArgument(Name:="T [K]", _
                     Description:="Temperature")> ByVal T As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_FLASH(xi, p, T, check)

            ' Same flash as the composition and PHLC functions; only the property read differs.
            Return GasCalcApp.Gerg2008.F_vap

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the dewpoint temperature in K at the pressure p_tab. T_default fills the temperature
    ''' slot of Calc_PHASE. F_vap, StepIn, Tmin, Pmax and Pini are passed through unchanged, and
    ''' this code does not check their values.
    ''' </summary>
    <ExcelFunction(Description:="Dewpoint (temperature): T [K]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Dew_T _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p_tab [MPa]", _
                     Description:="Pressure")> ByVal p_tab As Double, _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' The argument order is analysis, pressure, temperature, then the five phase-search
            ' values, then check. p_tab and T_default must stay in the pressure and temperature
            ' positions.
            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_tab, T_default, F_vap, StepIn, Tmin, Pmax, Pini, check)

            ' Read right after Calc_PHASE; any other phase function evaluated in between would
            ' overwrite it.
            Return GasCalcApp.Gerg2008.Dew_T

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the bubble-point temperature in K. The Calc_PHASE call is identical to the one in
    ''' Gerg08_Dew_T, so for the same arguments both read from the same kind of calculation and
    ''' differ only in the property read.
    ''' </summary>
    <ExcelFunction(Description:="Bubble point (temperature): T [K]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Bub_T _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p_tab [MPa]", _
                     Description:="Pressure")> ByVal p_tab As Double, _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Gets the same inputs as the dewpoint temperature call, including T_default in the
            ' temperature position.
            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_tab, T_default, F_vap, StepIn, Tmin, Pmax, Pini, check)

            Return GasCalcApp.Gerg2008.Bub_T

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the upper dewpoint pressure in MPa at the temperature T_tab. p_default fills the
    ''' pressure slot.
    ''' </summary>
    <ExcelFunction(Description:="Dewpoint (pressure, high): p_high [MPa]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Dew_p_h _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="T_tab [K]", _
                     Description:="Temperature")> ByVal T_tab As Double, _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Here the default sits in the pressure position and the caller's temperature in the
            ' temperature position, the reverse of the temperature-returning functions above.
            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_default, T_tab, F_vap, StepIn, Tmin, Pmax, Pini, check)

            Return GasCalcApp.Gerg2008.Dew_p_h

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the lower dewpoint pressure in MPa. It makes the same Calc_PHASE call as
    ''' Gerg08_Dew_p_h and reads Dew_p_l instead of Dew_p_h.
    ''' </summary>
    <ExcelFunction(Description:="Dewpoint (pressure, low): p_low [MPa]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Dew_p_l _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="T_tab [K]", _
                     Description:="Temperature")> ByVal T_tab As Double, _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Same call as in Gerg08_Dew_p_h. The two pressures come from two separate
            ' calculations with identical inputs.
            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_default, T_tab, F_vap, StepIn, Tmin, Pmax, Pini, check)

            Return GasCalcApp.Gerg2008.Dew_p_l

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the cricondentherm temperature in K. It takes neither a pressure nor a temperature
    ''' and passes both defaults, so the Max_T, Max_p, Crit_T and Crit_p functions all make
    ''' identical Calc_PHASE calls.
    ''' </summary>
    <ExcelFunction(Description:="Cricondentherm: Tmax [K]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Max_T _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Both p_default and T_default are used here; only the phase-search arguments and
            ' check come from the caller.
            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_default, T_default, F_vap, StepIn, Tmin, Pmax, Pini, check)

            Return GasCalcApp.Gerg2008.Max_T

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the cricondenbar pressure in MPa, read from Max_p after the same default-input
    ''' Calc_PHASE call as Gerg08_Max_T.
    ''' </summary>
    <ExcelFunction(Description:="Cricondenbar: pmax [MPa]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Max_p _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_default, T_default, F_vap, StepIn, Tmin, Pmax, Pini, check)

            Return GasCalcApp.Gerg2008.Max_p

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the critical temperature in K, read from Crit_T after the same default-input
    ''' Calc_PHASE call.
    ''' </summary>
    <ExcelFunction(Description:="Critical temperature: Tcrit [K]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Crit_T _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_default, T_default, F_vap, StepIn, Tmin, Pmax, Pini, check)

            Return GasCalcApp.Gerg2008.Crit_T

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the critical pressure in MPa, read from Crit_p after the same default-input
    ''' Calc_PHASE call.
    ''' </summary>
    <ExcelFunction(Description:="Critical pressure: pcrit [MPa]", Category:="GasCalc")> _
    Public Shared Function Gerg08_Crit_p _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_default, T_default, F_vap, StepIn, Tmin, Pmax, Pini, check)

            Return GasCalcApp.Gerg2008.Crit_p

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns eight phase results as one array from a single Calc_PHASE call. It is the only
    ''' single-array phase function that takes both p_tab and T_tab from the caller.
    ''' </summary>
    <ExcelFunction(Description:="Phase calculation, 8 output values", Category:="GasCalc")> _
    Public Shared Function Gerg08_Phase_Res8 _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p_tab [MPa]", _
                     Description:="Pressure")> ByVal p_tab As Double, _
      <ExcelArgument(Name:="T_tab [K]", _
                     Description:="Temperature")> ByVal T_tab As Double, _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' Passes the caller's p_tab and T_tab rather than the class defaults, so results here
            ' can differ from the single-value phase functions for the same analysis.
            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_tab, T_tab, F_vap, StepIn, Tmin, Pmax, Pini, check)

            ' Array Transposition: Source Range must be 2-dimensional
            Dim arraySrc(7) As Object
            ' Eight slots, indices 0 to 7. Phase_Res8(1) goes to arraySrc(0) and Phase_Res8(8) to
            ' arraySrc(7).
            For i As Integer = 1 To 8

                arraySrc(i - 1) = GasCalcApp.Gerg2008.Phase_Res8(i)

            Next i
            ' Like Prop11, the one-dimensional array is returned through TransposeArray.
            Return TransposeArray(arraySrc)

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the phase envelope as a two-dimensional table of Doubles. The number of rows is
    ''' known only after Calc_PHASE has run.
    ''' </summary>
    <ExcelFunction(Description:="Array of phase envelope", Category:="GasCalc")> _
    Public Shared Function Gerg08_Phase_Env _
     (<ExcelArgument(Name:="xi [mol%]", _
                     Description:="Gas analyse (21 components)")> ByVal gan As Object(), _
      <ExcelArgument(Name:="p_tab [MPa]", _
                     Description:="Pressure")> ByVal p_tab As Double, _
      <ExcelArgument(Name:="T_tab [K]", _
                     Description:="Temperature")> ByVal T_tab As Double, _
      <ExcelArgument(Name:="F_vap [-]", _
                     Description:="Vapour fraction")> ByVal F_vap As Double, _
      <ExcelArgument(Name:="StepIn [-]", _
                     Description:="Step increment")> ByVal StepIn As Double, _
      <ExcelArgument(Name:="Tmin [K]", _
                     Description:="Minimal Temperature")> ByVal Tmin As Double, _
      <ExcelArgument(Name:="Pmax [MPa]", _
                     Description:="Maximal Pressure")> ByVal Pmax As Double, _
      <ExcelArgument(Name:="Pini [MPa]", _
                     Description:="Initial Pressure")> ByVal Pini As Double, _
      <ExcelArgument(Name:="check", _
                     Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try

            Dim xi As GasCalc.IGan = HelperFunctions.ConvertToIGan(gan)

            HelperFunctions.CheckParameter(check)

            ' This must run before Phase_Env_RowsCount is read, because the row count and the
            ' table both describe the last calculation.
            GasCalcApp.Gerg2008.Calc_PHASE(xi, p_tab, T_tab, F_vap, StepIn, Tmin, Pmax, Pini, check)

            ' Array Transposition: Source Range must be 2-dimensional
            Dim j, i As Integer
            ' Sizes the output. Reading it before the calculation would give the size of an
            ' earlier envelope.
            Dim count As Integer = GasCalcApp.Gerg2008.Phase_Env_RowsCount
            ' When there are zero rows the function returns an empty string instead of an array. A
            ' negative count also takes this branch, so the array declaration below never sees a
            ' negative bound.
            If count > 0 Then

                ' Bounds count - 1 and 23 give count rows by 24 columns. For example, count = 50
                ' produces arraySrc(49, 23), which holds 1200 values.
                Dim arraySrc(count - 1, 23) As Double
                ' The outer loop walks the 24 columns and the inner loop walks the rows, following
                ' the (column, row) index order of Phase_Env_Excel.
                For i = 1 To 24

                    For j = 1 To count
                        ' Swaps the index order while shifting both indexes to 0-based.
                        ' Phase_Env_Excel(i, j), column i of row j, lands in arraySrc(j - 1, i -
                        ' 1). With count = 3, Phase_Env_Excel(24, 3) goes to arraySrc(2, 23).
                        arraySrc(j - 1, i - 1) = GasCalcApp.Gerg2008.Phase_Env_Excel(i, j)
                    Next

                Next i
                ' The array is already two-dimensional with one envelope row per sheet row, so it
                ' is returned directly without TransposeArray.
                Return arraySrc
            Else
                ' Signals an empty envelope without raising an exception, so the cell shows no
                ' numbers rather than a message.
                Return ""
            End If

        Catch ex As Exception
            ' Failures in Calc_PHASE, the row count or the copy loop all surface here as the
            ' message text.
            Return ex.Message
        End Try

    End Function

#End Region

End Class
