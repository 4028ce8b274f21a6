' Makes an orifice flow calculation callable from Excel cells, with one worksheet function per
' output quantity and one function that returns an 18-value array. Every function takes the same
' ten arguments and passes the xi range to HelperFunctions.ConvertToIGan to build an IGan. It then
' passes the check selector to HelperFunctions.CheckParameter and calls
' GasCalcApp.Orifice.calc_Orifice with all the inputs. That call returns nothing to these
' functions, so each one reads its output from a property of GasCalcApp.Orifice straight
' afterwards, and the calculation and the read must stay together in one call. Any exception on
' the way is caught, and its message becomes the cell value.
Imports ExcelDna.Integration
Imports GasCalc
Imports ExcelApi
Imports NetOffice

''' <summary>
''' Contains only Shared functions and no fields, so Excel-DNA can register each ExcelFunction
''' member without creating an instance. The computed values are held by GasCalcApp.Orifice, not by
''' this class.
''' </summary>
Public Class Orifice
    ''' <summary>
    ''' Returns the Vn property after a full run. Excel-DNA uses the method name as the worksheet
    ''' function name when ExcelFunction sets no Name, so renaming this method renames the formula
    ''' and breaks workbooks that already call it. All nineteen functions share these ten parameters
    ''' in this order and forward them by position to calc_Orifice, so changing that signature means
    ''' changing every copy.
    ''' </summary>
    <ExcelFunction(Description:="Volume flow at norm. cond.: Vn [m³/h]", Category:="GasCalc")>
    Public Shared Function Orifice_Vn(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' The steps run in a fixed order: convert, check, calculate, read. The first exception
        ' leaves the Try block, so a malformed gas range is reported before an invalid check
        ' value, and calc_Orifice is never reached with either.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_Vn = GasCalcApp.Orifice.Vn

        Catch ex As Exception
            ' The message is returned as a String, which the Object return type allows. The cell
            ' shows that text instead of an Excel error code, and formulas that use this cell
            ' receive text where they expect a number.
            Orifice_Vn = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns Vb and differs from Orifice_Vn only in the property read at the end. The same inputs
    ''' run the same full computation, so a sheet that shows both pays for calc_Orifice twice.
    ''' </summary>
    <ExcelFunction(Description:="Volume flow at op. cond.: Vb [m³/h]", Category:="GasCalc")>
    Public Shared Function Orifice_Vb(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' ConvertToIGan gets the raw Object array that Excel-DNA builds from the xi range.
        ' Anything it cannot turn into an IGan comes back as the message returned by the Catch
        ' below.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_Vb = GasCalcApp.Orifice.Vb

        Catch ex As Exception
            ' The property is read only after calc_Orifice has returned. When any step throws,
            ' this function therefore never hands back a value left on GasCalcApp.Orifice by an
            ' earlier calculation.
            Orifice_Vb = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the QE property. The function is not marked volatile, so Excel recalculates it only
    ''' when one of its argument cells changes, including any cell in the xi range. Each
    ''' recalculation then redoes the whole computation.
    ''' </summary>
    <ExcelFunction(Description:="Energy flow: QE [kW]", Category:="GasCalc")>
    Public Shared Function Orifice_QE(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' CheckParameter is called as a statement, so any value it returns is discarded and it can
        ' stop the calculation only by throwing. The same check value is then passed unchanged to
        ' calc_Orifice, which receives the range choice itself.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_QE = GasCalcApp.Orifice.QE

        Catch ex As Exception
            ' Conversion failures, check failures and anything thrown by calc_Orifice all arrive
            ' here the same way. Only the wording of the message tells them apart on the sheet.
            Orifice_QE = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the Re property. Each output comes from the calc_Orifice call made inside its own
    ''' function, so a cell showing Re and one showing C agree with each other only when they
    ''' reference the same input cells.
    ''' </summary>
    <ExcelFunction(Description:="Reynolds number: Re [-]", Category:="GasCalc")>
    Public Shared Function Orifice_Re(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' gan_object is local and goes straight into calc_Orifice. Nothing in this class keeps it,
        ' so every call builds a fresh IGan from the current cell values.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_Re = GasCalcApp.Orifice.Re

        Catch ex As Exception
            ' Only ex.Message is kept, and the exception type and stack trace are dropped. Tracing
            ' a failure from the sheet therefore depends on the message text raised inside GasCalc
            ' or HelperFunctions.
            Orifice_Re = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the C property. Each function runs its own calculation before reading, so Orifice_C
    ''' and Orifice_e do not depend on one another and Excel may evaluate them in any order.
    ''' </summary>
    <ExcelFunction(Description:="Discharge coefficient: C [-]", Category:="GasCalc")>
    Public Shared Function Orifice_C(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' Excel-DNA registers functions as not thread-safe unless IsThreadSafe is set, so Excel
        ' runs these calls one at a time on its main thread. That is what stops another cell's
        ' calc_Orifice from replacing the results on GasCalcApp.Orifice between the calculation
        ' and the property read here.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_C = GasCalcApp.Orifice.C

        Catch ex As Exception
            ' A String result does not stop dependent formulas from evaluating. They see the
            ' message as ordinary text, and arithmetic on it then yields Excel's own #VALUE!
            ' further down the chain.
            Orifice_C = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the e property. Nothing in this class converts units: p, T, delta_P and the
    ''' diameters reach calc_Orifice exactly as entered, in the units named in the argument labels.
    ''' </summary>
    <ExcelFunction(Description:="Expansion factor: ε [-]", Category:="GasCalc")>
    Public Shared Function Orifice_e(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' The property read must stay after calc_Orifice and inside the same Try. Placed earlier,
        ' it would return whatever the previous calculation had left behind, possibly from another
        ' cell's inputs.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_e = GasCalcApp.Orifice.e

        Catch ex As Exception
            ' Catching here keeps the failure visible as text in the cell. Excel-DNA's default
            ' handling of an unhandled exception would show only #VALUE! with no explanation.
            Orifice_e = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the d_Or property, while the d_or_20 argument goes into calc_Orifice as entered. Any
    ''' adjustment between the two is made inside calc_Orifice, not in this method.
    ''' </summary>
    <ExcelFunction(Description:="Orifice diameter, corrected: d_cor [mm]", Category:="GasCalc")>
    Public Shared Function Orifice_d_Or(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' This body matches the other eighteen except for the property named at the end. A change
        ' to conversion, checking or calculation must be made in all nineteen to keep them
        ' consistent.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_d_Or = GasCalcApp.Orifice.d_Or

        Catch ex As Exception
            Orifice_d_Or = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the D_Pi property. D_Pi_20 and d_or_20 are both labelled in millimetres, and they
    ''' must be entered in the same unit for any result that relates the two diameters to make
    ''' sense.
    ''' </summary>
    <ExcelFunction(Description:="Pipe diameter, corrected: D_cor [mm]", Category:="GasCalc")>
    Public Shared Function Orifice_D_Pi(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' Tappings is only forwarded, and calc_Orifice decides which codes it accepts. If
        ' calc_Orifice throws for a code, the message reaches the cell through the Catch.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_D_Pi = GasCalcApp.Orifice.D_Pi

        Catch ex As Exception
            Orifice_D_Pi = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the beta property. Like every output here it is read off shared state rather than
    ''' returned by the call, so it reflects the arguments passed in this same call and no other
    ''' cell's.
    ''' </summary>
    <ExcelFunction(Description:="Diameter ratio: β [-]", Category:="GasCalc")>
    Public Shared Function Orifice_beta(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' T is labelled in kelvin. A temperature typed in degrees Celsius, such as 15 instead of
        ' 288.15, is passed on unchanged, because no step in this method looks at T before
        ' calc_Orifice.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_beta = GasCalcApp.Orifice.beta

        Catch ex As Exception
            Orifice_beta = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the K property. The arguments expan_or_20 and expan_pi_20 are forwarded unchanged
    ''' like every other input, and a change to either cell makes Excel recalculate this function as
    ''' well.
    ''' </summary>
    <ExcelFunction(Description:="Gas law deviation factor: K [-]", Category:="GasCalc")>
    Public Shared Function Orifice_K(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' Each call converts the gas analysis again and reruns calc_Orifice even when only the
        ' output property differs. Recalculation time therefore grows with the number of these
        ' cells, not with the number of distinct input sets.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_K = GasCalcApp.Orifice.K

        Catch ex As Exception
            Orifice_K = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the kappa property. The check value 0 still goes through CheckParameter first, so
    ''' anything that helper rejects is rejected for 0 as well.
    ''' </summary>
    <ExcelFunction(Description:="Isentropic exponent: κ [-]", Category:="GasCalc")>
    Public Shared Function Orifice_kappa(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_kappa = GasCalcApp.Orifice.kappa

        Catch ex As Exception
            ' Even when every input is valid for the other outputs, one exception anywhere in the
            ' shared run replaces this cell's value with a message.
            Orifice_kappa = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the JThom property read from the run.
    ''' </summary>
    <ExcelFunction(Description:="Joule-Thomson coefficient: μ [K/MPa]", Category:="GasCalc")>
    Public Shared Function Orifice_JThom(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' Nothing is cached between calls, so identical arguments entered in two cells trigger two
        ' conversions and two calculations.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_JThom = GasCalcApp.Orifice.JThom

        Catch ex As Exception
            Orifice_JThom = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the DynVis property read from the run.
    ''' </summary>
    <ExcelFunction(Description:="Dynamic viscosity: η [µPa·s]", Category:="GasCalc")>
    Public Shared Function Orifice_DynVis(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' The xi range is described as holding 21 components. This method passes the array through
        ' without looking at its length, so any count check is left to ConvertToIGan.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_DynVis = GasCalcApp.Orifice.DynVis

        Catch ex As Exception
            Orifice_DynVis = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the Rho property. It is read right after calc_Orifice returns, with no other GasCalc
    ''' call in between, and that order is what ties it to this call's p and T.
    ''' </summary>
    <ExcelFunction(Description:="Density at op. cond.: ρb [kg/m³]", Category:="GasCalc")>
    Public Shared Function Orifice_Rho(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_Rho = GasCalcApp.Orifice.Rho

        Catch ex As Exception
            Orifice_Rho = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the Rho_n property. It is read from the same full run as every other output, so an
    ''' exception caused by any argument, including ones it may not depend on, still replaces it
    ''' with a message.
    ''' </summary>
    <ExcelFunction(Description:="Density at norm. cond.: ρn [kg/m³]", Category:="GasCalc")>
    Public Shared Function Orifice_Rho_n(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' CheckParameter runs before calc_Orifice, so for a rejected check value no calculation is
        ' attempted and no property is read.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_Rho_n = GasCalcApp.Orifice.Rho_n

        Catch ex As Exception
            Orifice_Rho_n = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the Rho_20 property, read after the same full run as the others.
    ''' </summary>
    <ExcelFunction(Description:="Density at ref. cond.: ρ_t20 [kg/m³]", Category:="GasCalc")>
    Public Shared Function Orifice_Rho_20(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_Rho_20 = GasCalcApp.Orifice.Rho_20

        Catch ex As Exception
            Orifice_Rho_20 = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the T_cor property, which is separate from the T argument; T itself is forwarded to
    ''' calc_Orifice unchanged.
    ''' </summary>
    <ExcelFunction(Description:="Corrected temperature: T_cor [K]", Category:="GasCalc")>
    Public Shared Function Orifice_T_cor(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_T_cor = GasCalcApp.Orifice.T_cor

        Catch ex As Exception
            Orifice_T_cor = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the d_omega property read from the run.
    ''' </summary>
    <ExcelFunction(Description:="Remaining pressure loss: dω [mbar]", Category:="GasCalc")>
    Public Shared Function Orifice_d_omega(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Orifice_d_omega = GasCalcApp.Orifice.d_omega

        Catch ex As Exception
            Orifice_d_omega = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns 18 values from Prop18 as one array result instead of a single number. In Excel it
    ''' must be entered over a range, or left to spill in versions with dynamic arrays, to show all
    ''' of them.
    ''' </summary>
    <ExcelFunction(Description:="Array of remaining pressure loss", Category:="GasCalc")>
    Public Shared Function Orifice_Prop18(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> T As Double,
        <ExcelArgument(Name:="Δp [mbar]", Description:="Differential pressure")> delta_P As Double,
        <ExcelArgument(Name:="d_Or_20 [mm]", Description:="Orifice diameter")> d_or_20 As Double,
        <ExcelArgument(Name:="D_Pi_20 [mm]", Description:="Pipe diameter")> D_Pi_20 As Double,
        <ExcelArgument(Name:="δd_Or [1/°C]", Description:="Transport property, orifice")> expan_or_20 As Double,
        <ExcelArgument(Name:="δD_Pi [1/°C]", Description:="Transport property, pipe")> expan_pi_20 As Double,
        <ExcelArgument(Name:="Tappings [-]", Description:="Type of pressure tapping")> Tappings As Short,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object

        ' The array is filled only after calc_Orifice succeeds, so a failure returns one message
        ' string rather than a partly filled array.
        Try
            ' Convert gan array to GasCalc gan object
            Dim gan_object As IGan = HelperFunctions.ConvertToIGan(gan)

            ' check paramter check
            HelperFunctions.CheckParameter(check)

            ' Calculate results
            GasCalcApp.Orifice.calc_Orifice(gan_object, p, T, delta_P, d_or_20, D_Pi_20, expan_or_20, expan_pi_20, Tappings, check)

            ' Output results
            Dim result(17) As Object
            ' result is declared with upper bound 17, giving 18 slots indexed 0 to 17, while
            ' Prop18 is addressed from 1. The loop shifts by one, so i = 0 reads Prop18(1) into
            ' result(0) and i = 17 reads Prop18(18) into result(17).
            For i As Integer = 0 To 17
                ' Each slot is typed Object, so whatever type Prop18 yields is boxed into the
                ' array as it is.
                result(i) = GasCalcApp.Orifice.Prop18(i + 1)
            Next i
            ' The value handed back to Excel is what TransposeArray makes of the 18-element array,
            ' so the orientation of the output on the sheet is set there, not by the loop.
            Orifice_Prop18 = TransposeArray(result)

        Catch ex As Exception
            ' On failure a single String is returned in place of the 18 values, so the range that
            ' would hold the array shows the message text instead.
            Orifice_Prop18 = ex.Message
        End Try
    End Function

End Class
