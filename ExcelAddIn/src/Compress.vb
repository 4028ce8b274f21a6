' Exposes the GasCalc compressor calculations as Excel worksheet functions through Excel-DNA
' attributes. They are grouped into case A (outlet pressure and temperature given), case B (outlet
' temperature from isentropic efficiency), case C (outlet pressure from the isentropic enthalpy
' differential), isentropic-only results, and temperature and volume-flow conversions. Every
' function follows the same path: the gas-analysis range becomes an IGan, the check mode goes
' through HelperFunctions.CheckParameter, one calc_ method of GasCalcApp.Compress runs, and one
' result is read back from a member of that shared object. Inputs a function does not expose are
' filled from the class constants, and any exception becomes its message text as the cell value.
Imports GasCalc
Imports ExcelDna.Integration


''' <summary>
''' Holds only Shared members and constants, so callers never create an instance; Excel-DNA picks up
''' each public function marked with ExcelFunction and registers it under the GasCalc category.
''' </summary>
Public Class Compress
    ''' <summary>
    ''' Fallback inputs handed to the calc_ methods in place of arguments a worksheet function does
    ''' not take; their units follow the matching ExcelArgument names (MPa, K, kJ/kg, percent, m³/h,
    ''' m³/s). p1_default and T1_default are used only by Compress_dh_C.
    ''' </summary>
    Const p1_default = 6.0
    Const p2_default = 8.0
    Const T1_default = 280.0
    Const T2_default = 305.0
    Const dhs_default = 30.91
    ''' <summary>
    ''' Etas_default is passed only by Compress_p2_C, the single case C function whose signature has
    ''' no efficiency argument.
    ''' </summary>
    Const Etas_default = 72.33
    ''' <summary>
    ''' Etam_default fills the mechanical efficiency for every function that does not ask the sheet
    ''' for ηm; all case A and B single outputs except the shaft power rely on it.
    ''' </summary>
    Const Etam_default = 99.0
    ''' <summary>
    ''' Vn_default fills the normal volume flow for the case A and B functions that do not take Vn
    ''' from the sheet.
    ''' </summary>
    Const Vn_default = 1000000.0
    ''' <summary>
    ''' Vb_default fills the operating inlet flow for the case C functions that do not take Vb; only
    ''' Compress_Pk_C and Compress_5_C pass the caller's own value.
    ''' </summary>
    Const Vb_default = 3.99


#Region "Compressor case A: Outlet pressure and temperature known"

    '-------------------------
    ' Case A: output functions
    '-------------------------
    <ExcelFunction(Category:="GasCalc", Description:="Enthalpy differential, case A: Δh [kJ/kg]")>
    Public Shared Function Compress_dh_A(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Outlet temperature")> T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            ' Turns the worksheet range of mol% values into the gas-analysis object every GasCalc
            ' calculation takes; if this throws, the Catch returns its message and no calculation
            ' runs.
            A = HelperFunctions.ConvertToIGan(gan)
            ' Checks the application-range mode (0, 1 or 2 per the argument text) before the same
            ' value is handed on to the calculation.
            HelperFunctions.CheckParameter(check)
            ' Mechanical efficiency and normal volume flow are not arguments of this worksheet
            ' function, so Etam_default and Vn_default are passed in their place.
            GasCalcApp.Compress.calc_Comp_A(A, p1, p2, T1, T2, Etam_default, Vn_default, check)
            ' calc_Comp_A leaves its results on the shared GasCalcApp.Compress object instead of
            ' returning them, so dh_A must be read after the call that filled it and before any
            ' other calculation runs.
            Compress_dh_A = GasCalcApp.Compress.dh_A
        Catch ex As Exception
            ' Returning the message as a string makes the cell show the error text rather than an
            ' Excel error value, so formulas that use this cell receive text where they expect a
            ' number.
            Compress_dh_A = ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Same sequence as Compress_dh_A, with the same default mechanical efficiency and flow, but
    ''' reads the isentropic efficiency etas_A from the shared result object.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Isentrop. compressor eff., case A: ηs [%]")>
    Public Shared Function Compress_etas_A(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Outlet temperature")> T2 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.Compress.calc_Comp_A(A, p1, p2, T1, T2, Etam_default, Vn_default, check)
            Compress_etas_A = GasCalcApp.Compress.etas_A
        Catch ex As Exception
            Compress_etas_A = ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Unlike the two case A functions above, takes Vn and Etam from the sheet and passes them to
    ''' calc_Comp_A instead of the class defaults.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Shaft power output, case A: Pk [kW]")>
    Public Shared Function Compress_Pk_A(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Outlet temperature")> T2 As Double,
            <ExcelArgument(Name:="Vn [m³/h]", Description:="Compressed  volume flow at normal")> Vn As Double,
            <ExcelArgument(Name:="ηm [%]", Description:="Mechanical efficiency")> Etam As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.Compress.calc_Comp_A(A, p1, p2, T1, T2, Etam, Vn, check)
            ' Pk_A is read from the same shared object that calc_Comp_A just filled with the
            ' caller's flow and efficiency.
            Compress_Pk_A = GasCalcApp.Compress.Pk_A
        Catch ex As Exception
            Compress_Pk_A = ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Runs calc_Comp_A once and returns five results together, so one array formula covers five
    ''' cells without repeating the calculation five times.
    ''' </summary>
    <ExcelFunction(Category:="GasCalc", Description:="Compression case A, 5 output values")>
    Public Shared Function Compress_5_A(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="T2 [K]", Description:="Outlet temperature")> T2 As Double,
            <ExcelArgument(Name:="Vn [m³/h]", Description:="Compressed  volume flow at normal")> Vn As Double,
            <ExcelArgument(Name:="ηm [%]", Description:="Mechanical efficiency")> Etam As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        ' Five slots, indices 0 to 4, one for each value of comp5_A.
        Dim RArray(4) As Object

        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            GasCalcApp.Compress.calc_Comp_A(A, p1, p2, T1, T2, Etam, Vn, check)
            ' comp5_A is indexed from 1, so slot i receives entry i + 1: RArray(0) gets comp5_A(1)
            ' and RArray(4) gets comp5_A(5).
            For i = 0 To 4
                RArray(i) = GasCalcApp.Compress.comp5_A(i + 1)
            Next
            ' The filled array goes through TransposeArray, and the result of that call is
            ' returned to Excel rather than RArray itself.
            Compress_5_A = TransposeArray(RArray)
        Catch ex As Exception
            ' On any failure the formula returns one message string instead of a partially filled
            ' array.
            Compress_5_A = ex.Message
        End Try
    End Function

#End Region


#Region "Compressor case B: T2 calculated from isentropic efficiency"

    '-------------------------------------
    ' Compressor case B: Output functions
    '-------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="Outlet temperature, case B: T2 [K]")>
    Public Shared Function Compress_T2_B(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        ' Case B takes the isentropic efficiency as input and derives the outlet state from it,
        ' together with p1, p2 and T1.
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Etam_default and Vn_default are passed because this function does not ask for
            ' mechanical efficiency or flow; the argument order of calc_Comp_B matches calc_Comp_A
            ' with Etas in place of T2.
            GasCalcApp.Compress.calc_Comp_B(A, p1, p2, T1, Etas, Etam_default, Vn_default, check)
            ' T2_B is read from the shared result object right after calc_Comp_B filled it.
            Compress_T2_B = GasCalcApp.Compress.T2_B
        Catch ex As Exception
            Compress_T2_B = ex.Message
        End Try
    End Function


    <ExcelFunction(Category:="GasCalc", Description:="Enthalpy differential, case B: Δh [kJ/kg]")>
    Public Shared Function Compress_dh_B(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Same inputs and defaults as Compress_T2_B; only the member read afterwards differs.
            GasCalcApp.Compress.calc_Comp_B(A, p1, p2, T1, Etas, Etam_default, Vn_default, check)
            Compress_dh_B = GasCalcApp.Compress.dh_B
        Catch ex As Exception
            Compress_dh_B = ex.Message
        End Try
    End Function

    <ExcelFunction(Category:="GasCalc", Description:="Shaft power output, case B: Pk [kW]")>
    Public Shared Function Compress_Pk_B(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="Vn [m³/h]", Description:="Compressed  volume flow at normal")> Vn As Double,
            <ExcelArgument(Name:="ηm [%]", Description:="Mechanical efficiency")> Etam As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The caller's Vn and Etam replace the defaults here, so the shaft power reflects the
            ' sheet's flow and efficiency.
            GasCalcApp.Compress.calc_Comp_B(A, p1, p2, T1, Etas, Etam, Vn, check)
            Compress_Pk_B = GasCalcApp.Compress.Pk_B
        Catch ex As Exception
            Compress_Pk_B = ex.Message
        End Try
    End Function


    <ExcelFunction(Category:="GasCalc", Description:="Compression case B, 5 output values")>
    Public Shared Function Compress_5_B(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="Vn [m³/h]", Description:="Compressed  volume flow at normal")> Vn As Double,
            <ExcelArgument(Name:="ηm [%]", Description:="Mechanical efficiency")> Etam As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Dim RArray(4) As Object

        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' One calc_Comp_B call fills all five comp5_B entries, which the loop below copies
            ' with the same 1-based offset as in case A.
            GasCalcApp.Compress.calc_Comp_B(A, p1, p2, T1, Etas, Etam, Vn, check)
            For i = 0 To 4
                RArray(i) = GasCalcApp.Compress.comp5_B(i + 1)
            Next
            ' As in case A, the array goes back to Excel through TransposeArray.
            Compress_5_B = TransposeArray(RArray)
        Catch ex As Exception
            Compress_5_B = ex.Message
        End Try
    End Function

#End Region


#Region "Compressor case C: Outlet pressure calculated from Δh_s"

    '-------------------------------------
    ' Compressor case C: Output functions
    '-------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="Outlet pressure, case C: p2 [MPa]")>
    Public Shared Function Compress_p2_C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="Δhs [kJ/kg]", Description:="Isentropic enthalpy differential")> dhs As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' No efficiency argument, so Etas_default is passed with the caller's p1, T1 and dhs,
            ' and Vb_default fills the operating inlet flow.
            GasCalcApp.Compress.calc_Comp_C(A, p1, T1, dhs, Etas_default, Etam_default, Vb_default, check)
            ' p2_C is read from the shared object that calc_Comp_C just filled.
            Compress_p2_C = GasCalcApp.Compress.p2_C
        Catch ex As Exception
            Compress_p2_C = ex.Message
        End Try
    End Function


    <ExcelFunction(Category:="GasCalc", Description:="Outlet temperature, case C: T2 [K]")>
    Public Shared Function Compress_T2_C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="Δhs [kJ/kg]", Description:="Isentropic enthalpy differential")> dhs As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Takes Etas from the sheet, but mechanical efficiency and operating flow still come
            ' from Etam_default and Vb_default.
            GasCalcApp.Compress.calc_Comp_C(A, p1, T1, dhs, Etas, Etam_default, Vb_default, check)
            Compress_T2_C = GasCalcApp.Compress.T2_C
        Catch ex As Exception
            Compress_T2_C = ex.Message
        End Try
    End Function

    <ExcelFunction(Category:="GasCalc", Description:="Enthalpy differential, case C: Δh [kJ/kg]")>
    Public Shared Function Compress_dh_C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="Δhs [kJ/kg]", Description:="Isentropic enthalpy differential")> dhs As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The signature has no suction state, so p1_default and T1_default are passed;
            ' changing those constants changes the suction conditions this function calculates at.
            GasCalcApp.Compress.calc_Comp_C(A, p1_default, T1_default, dhs, Etas, Etam_default, Vb_default, check)
            Compress_dh_C = GasCalcApp.Compress.dh_C
        Catch ex As Exception
            Compress_dh_C = ex.Message
        End Try
    End Function


    <ExcelFunction(Category:="GasCalc", Description:="Shaft power output, case C: Pk [kW]")>
    Public Shared Function Compress_Pk_C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="Δhs [kJ/kg]", Description:="Isentropic enthalpy differential")> dhs As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="Vb [m³/s]", Description:="Inlet volume flow at operating conditions")> Vb As Double,
            <ExcelArgument(Name:="ηm [%]", Description:="Mechanical efficiency")> Etam As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Case C takes the inlet flow at operating conditions in m³/s, not the normal flow in
            ' m³/h used by cases A and B, and calc_Comp_C expects it after Etam.
            GasCalcApp.Compress.calc_Comp_C(A, p1, T1, dhs, Etas, Etam, Vb, check)
            Compress_Pk_C = GasCalcApp.Compress.Pk_C
        Catch ex As Exception
            Compress_Pk_C = ex.Message
        End Try
    End Function


    <ExcelFunction(Category:="GasCalc", Description:="Compression case C, 5 output values")>
    Public Shared Function Compress_5_C(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="Δhs [kJ/kg]", Description:="Isentropic enthalpy differential")> dhs As Double,
            <ExcelArgument(Name:="ηs [%]", Description:="Isentropic efficiency")> Etas As Double,
            <ExcelArgument(Name:="Vb [m³/s]", Description:="Inlet volume flow at operating conditions")> Vb As Double,
            <ExcelArgument(Name:="ηm [%]", Description:="Mechanical efficiency")> Etam As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Dim RArray(4) As Object

        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' A single calc_Comp_C call serves all five outputs, which are copied from comp5_C(1)
            ' to comp5_C(5) into slots 0 to 4.
            GasCalcApp.Compress.calc_Comp_C(A, p1, T1, dhs, Etas, Etam, Vb, check)
            For i = 0 To 4
                RArray(i) = GasCalcApp.Compress.comp5_C(i + 1)
            Next
            ' Returned through TransposeArray like the other five-value functions; a failure
            ' returns only the message string.
            Compress_5_C = TransposeArray(RArray)
        Catch ex As Exception
            Compress_5_C = ex.Message
        End Try
    End Function

#End Region


#Region "Compressor case all: T2_s and dh_s calculated based on an isentropic compression"

    '-----------------------------------------------
    ' Isentropic compression (all cases): Output functions
    '-----------------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="Isentropic outlet temperature: T2s [K]")>
    Public Shared Function Compress_T2s(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' calc_Comp_T2s_dhs takes no efficiency, flow or default inputs; it fills both T2s and
            ' Dhs, so this function and Compress_Dhs each run the same calculation and read one of
            ' the two.
            GasCalcApp.Compress.calc_Comp_T2s_dhs(A, p1, p2, T1, check)
            Compress_T2s = GasCalcApp.Compress.T2s
        Catch ex As Exception
            Compress_T2s = ex.Message
        End Try
    End Function


    <ExcelFunction(Category:="GasCalc", Description:="Isentropic enthalpy differential: Δhs [kJ/kg]")>
    Public Shared Function Compress_Dhs(
            <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
            <ExcelArgument(Name:="p1 [MPa]", Description:="Suction pressure")> p1 As Double,
            <ExcelArgument(Name:="p2 [MPa]", Description:="Outlet pressure")> p2 As Double,
            <ExcelArgument(Name:="T1 [K]", Description:="Suction temperature")> T1 As Double,
            <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Identical call to the one in Compress_T2s; only the member read back differs.
            GasCalcApp.Compress.calc_Comp_T2s_dhs(A, p1, p2, T1, check)
            Compress_Dhs = GasCalcApp.Compress.Dhs
        Catch ex As Exception
            Compress_Dhs = ex.Message
        End Try
    End Function

#End Region


#Region "Enthalpy and entropy based Temperatures and the resulting volume flows Vn/Vb"

    '------------------------------------
    ' Functions for Temperature-Functions
    '------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="Temperature from pressure and enthalpy: Th [K]")>
    Public Shared Function Compress_Th(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="h [kJ/kg]", Description:="Enthalpy")> ByVal h As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Finds the temperature for the given pressure and enthalpy and leaves it in Th on the
            ' shared object, where it is read on the next line.
            GasCalcApp.Compress.calc_Comp_Th(A, p, h, check)
            Compress_Th = GasCalcApp.Compress.Th
        Catch ex As Exception
            Compress_Th = ex.Message
        End Try
    End Function

    <ExcelFunction(Category:="GasCalc", Description:="Temperature from pressure and entropy: Ts [K]")>
    Public Shared Function Compress_Ts(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="s [kJ/(kg·K)]", Description:="Entropy")> ByVal s As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Same pattern with entropy instead of enthalpy; the result is read from Ts.
            GasCalcApp.Compress.calc_Comp_Ts(A, p, s, check)
            Compress_Ts = GasCalcApp.Compress.Ts
        Catch ex As Exception
            Compress_Ts = ex.Message
        End Try
    End Function

    ' ----------------------------------------
    ' Functions for Volume-Flow at Norm-Condition and operating condition
    ' ----------------------------------------
    <ExcelFunction(Category:="GasCalc", Description:="Volume flow at normal condition: Vn [m³/h]")>
    Public Shared Function Compress_Vn(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="Vb [m³/s]", Description:="Volume flow at operating conditions")> ByVal Vb As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Turns an operating flow at pressure p and temperature T into a flow at normal
            ' conditions; per the argument names, Vb is per second while the returned Vn is per
            ' hour.
            GasCalcApp.Compress.calc_Comp_Vn(A, p, T, Vb, check)
            Compress_Vn = GasCalcApp.Compress.Vn
        Catch ex As Exception
            Compress_Vn = ex.Message
        End Try
    End Function

    <ExcelFunction(Category:="GasCalc", Description:="Volume flow at operating conditions: Vb [m³/s]")>
    Public Shared Function Compress_Vb(
        <ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (21 components)")> ByVal gan() As Object,
        <ExcelArgument(Name:="p [MPa]", Description:="Pressure")> ByVal p As Double,
        <ExcelArgument(Name:="T [K]", Description:="Temperature")> ByVal T As Double,
        <ExcelArgument(Name:="Vn [m³/h]", Description:="Volume flow at normal conditions")> ByVal Vn As Double,
        <ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Dim A As IGan
        Try
            A = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Reverse direction of Compress_Vn: a normal flow in m³/h at the given p and T goes
            ' in, and an operating flow in m³/s is read back.
            GasCalcApp.Compress.calc_Comp_Vb(A, p, T, Vn, check)
            Compress_Vb = GasCalcApp.Compress.Vb
        Catch ex As Exception
            ' As in every function of this class, an exception from conversion, the parameter
            ' check or the calculation reaches the cell as its message text.
            Compress_Vb = ex.Message
        End Try
    End Function

#End Region

End Class
