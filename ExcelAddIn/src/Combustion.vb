' Exposes the combustion and exhaust-gas results of the GasCalc library as Excel worksheet
' functions through Excel-DNA. Every function follows the same path. It converts the sheet's
' 58-value gas analysis to an IGan, validates the check level, runs one calculation on the shared
' GasCalcApp.Combustion object, and then reads one result property or array back from that same
' object. The calculation has to come before the read, because results are kept on
' GasCalcApp.Combustion and are not returned by the call. Any exception along the way becomes its
' message text, and that text is what the cell shows.
Imports GasCalc

''' <summary>
''' All members are Shared, and the class keeps no state of its own apart from the two constants
''' below. Every number it hands to Excel is read from GasCalcApp.Combustion after a calculation
''' call.
''' </summary>
Public Class Combustion

    ''' <summary>
    ''' Exhaust pressure, in the MPa unit of the pex argument, that the mole-fraction and
    ''' composition functions pass to calc_Exhaust because they take no pex argument of their own.
    ''' Comb_Vol_ex_dry and Comb_Vol_ex_hum pass their own literal 0.102 instead, so changing this
    ''' constant does not alter their results.
    ''' </summary>
    Private Const pex_default As Double = 0.1015
    ''' <summary>
    ''' Exhaust temperature in K, paired with pex_default in the same functions. The two
    ''' exhaust-volume functions pass the literal 273 in its place, so this constant only reaches
    ''' the mole-fraction and composition results.
    ''' </summary>
    Private Const Tex_default As Double = 380

#Region "GasCalc-AddIn Functions"

    ''' <summary>
    ''' Worksheet function for the minimum air requirement. Only the gas analysis and check come
    ''' from the sheet, because λ, humidity and ambient state are fixed literals. The result
    ''' therefore changes only when one of those two arguments changes.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Min. air requirement: V_Air_min [m³/m³]")>
    Public Shared Function Comb_Vol_Air_min(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        ' One Catch covers the conversion, the check validation, the calculation and the property
        ' read. A failure in any of them returns the exception's message as text instead of a
        ' number, which is why the declared return type is Object.
        Try
            ' The analysis is converted before check is validated. When both the analysis and
            ' check are bad, the cell therefore shows the conversion's message.
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' calc_Combustion leaves its results on the shared GasCalcApp.Combustion, and the next
            ' line reads Vol_Air_min from there, so this call must stay first. Here λ is 1.2, φ is
            ' 20, pamb is 1013 and Tamb is 273, whatever the sheet holds.
            GasCalcApp.Combustion.calc_Combustion(gc, 1.2, 20, 1013, 273, check)
            ' Read right after the calculation so it reflects this cell's analysis rather than
            ' whatever the previous calculation on the shared object left behind.
            Return GasCalcApp.Combustion.Vol_Air_min
        Catch ex As Exception
            ' The message is returned as a String, so the cell holds text rather than an Excel
            ' error value. Formulas such as ISERROR on that cell do not flag it.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Air requirement for a given λ. Unlike Comb_Vol_Air_min it passes the sheet's λ through, but
    ''' humidity and ambient pressure and temperature remain the same fixed literals 20, 1013 and
    ''' 273.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Air requirement: V_Air [m³/m³]")>
    Public Shared Function Comb_Vol_Air(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The user's λ is the only state input that varies. Example: entering λ = 1.2 gives
            ' calc_Combustion exactly the arguments Comb_Vol_Air_min uses, so Vol_Air is then
            ' computed from the same inputs as Vol_Air_min.
            GasCalcApp.Combustion.calc_Combustion(gc, lambda, 20, 1013, 273, check)
            ' Read from the shared object after the call above. Swapping the two lines would
            ' return the result of an earlier calculation.
            Return GasCalcApp.Combustion.Vol_Air
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry specific exhaust volume. It calls calc_Exhaust with every state argument fixed: λ 1.3, φ
    ''' 20, pamb 1013, Tamb 273, pex 0.102 and Tex 273. Only the analysis and check come from the
    ''' sheet.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Spec. exhaust gas volume (dry): V_ex_d [m³/m³]")>
    Public Shared Function Comb_Vol_ex_dry(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' These exhaust-state literals are separate from pex_default and Tex_default. Editing
            ' those constants leaves this result unchanged, and editing these literals leaves the
            ' mole-fraction functions unchanged.
            GasCalcApp.Combustion.calc_Exhaust(gc, 1.3, 20, 1013, 273, 0.102, 273, check)
            ' Vol_ex_dry is read only after calc_Exhaust has run for this cell's analysis.
            Return GasCalcApp.Combustion.Vol_ex_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid counterpart of Comb_Vol_ex_dry. It makes the identical calc_Exhaust call and differs
    ''' only in reading Vol_ex_hum, so for the same analysis the two cells report the dry and humid
    ''' sides of one calculation.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Spec. exhaust gas volume (hum): V_ex_h [m³/m³]")>
    Public Shared Function Comb_Vol_ex_hum(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The arguments must match the dry variant's call for the two results to describe the
            ' same exhaust state. Changing one call without the other breaks that pairing.
            GasCalcApp.Combustion.calc_Exhaust(gc, 1.3, 20, 1013, 273, 0.102, 273, check)
            Return GasCalcApp.Combustion.Vol_ex_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry exhaust density in kg/m³. From here through Comb_Prop_Res9, each function passes all
    ''' seven sheet inputs straight to calc_Exhaust, so the exhaust pressure and temperature come
    ''' from the user rather than from pex_default and Tex_default.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Exhaust gas density (dry): ρex_d [kg/m³]")>
    Public Shared Function Comb_Rho_dry(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pex [MPa]", Description:="State of exhaust gas (pressure)")> ByVal pex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tex [K]", Description:="State of exhaust gas (temperature)")> ByVal Tex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' All seven inputs go through in the order calc_Exhaust expects: λ, φ, pamb, Tamb,
            ' pex, Tex, then check. Mixing up pamb [hPa] and pex [MPa] would pass values in the
            ' wrong unit.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex, Tex, check)
            ' Rho_dry holds what the calc_Exhaust call just above produced for this cell's inputs.
            Return GasCalcApp.Combustion.Rho_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid exhaust density. It follows the same call as Comb_Rho_dry, so with identical arguments
    ''' the two cells describe one exhaust state.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Exhaust gas density (hum): ρex_h [kg/m³]")>
    Public Shared Function Comb_Rho_hum(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pex [MPa]", Description:="State of exhaust gas (pressure)")> ByVal pex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tex [K]", Description:="State of exhaust gas (temperature)")> ByVal Tex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Identical to the dry variant's call; only the property read next differs.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex, Tex, check)
            Return GasCalcApp.Combustion.Rho_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry isobaric heat capacity in kJ/(kg·K), read after a calc_Exhaust run that uses every user
    ''' input including the exhaust state.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Isobaric heat capacity, exhaust gas (dry): cpex_d [kJ/(kg·K)]")>
    Public Shared Function Comb_cp_dry(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pex [MPa]", Description:="State of exhaust gas (pressure)")> ByVal pex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tex [K]", Description:="State of exhaust gas (temperature)")> ByVal Tex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The heat capacity depends on the user's pex and Tex here, unlike the mole-fraction
            ' functions further down, which use the class constants.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex, Tex, check)
            Return GasCalcApp.Combustion.cp_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid isobaric heat capacity. It follows the same path as Comb_cp_dry but reads cp_hum.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Isobaric heat capacity, exhaust gas (hum): cpex_h [kJ/(kg·K)]")>
    Public Shared Function Comb_cp_hum(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pex [MPa]", Description:="State of exhaust gas (pressure)")> ByVal pex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tex [K]", Description:="State of exhaust gas (temperature)")> ByVal Tex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The same seven inputs in the same order as the dry heat capacity, so equal arguments
            ' give matching dry and humid values.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex, Tex, check)
            Return GasCalcApp.Combustion.cp_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry dynamic viscosity in µPa·s, taken from the shared object after a full calc_Exhaust run
    ''' with the user's exhaust state.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Dynamic viscosity, exhaust gas (dry): ηex_d [µPa·s]")>
    Public Shared Function Comb_DynVis_dry(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pex [MPa]", Description:="State of exhaust gas (pressure)")> ByVal pex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tex [K]", Description:="State of exhaust gas (temperature)")> ByVal Tex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Without this call, DynVis_dry would still hold the value from whichever calculation
            ' last ran on GasCalcApp.Combustion.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex, Tex, check)
            Return GasCalcApp.Combustion.DynVis_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid dynamic viscosity. It uses the same call and the same calculate-then-read order as the
    ''' dry variant.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Dynamic viscosity, exhaust gas (hum): ηex_h [µPa·s]")>
    Public Shared Function Comb_DynVis_hum(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pex [MPa]", Description:="State of exhaust gas (pressure)")> ByVal pex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tex [K]", Description:="State of exhaust gas (temperature)")> ByVal Tex As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' All user inputs pass through unchanged. No constant of this class reaches this
            ' result.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex, Tex, check)
            Return GasCalcApp.Combustion.DynVis_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns nine values from Prop_Res9 as one array result, so the formula fills a range of
    ''' cells rather than a single cell. It takes the full exhaust state from the sheet like the
    ''' density and viscosity functions.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Array of exhaust gas constituents")>
    Public Shared Function Comb_Prop_Res9(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pex [MPa]", Description:="State of exhaust gas (pressure)")> ByVal pex As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tex [K]", Description:="State of exhaust gas (temperature)")> ByVal Tex As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            ' Prop_Res9 is filled by this call. The loop below copies from it, so the call must
            ' come first.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex, Tex, check)

            ' Comp has nine slots, indexes 0 to 8, and takes Object so each element can carry
            ' whatever type Prop_Res9 yields.
            Dim Comp(8) As Object
            For i = 0 To 8
                ' The index shifts by one: Comp(0) takes Prop_Res9(1) and Comp(8) takes
                ' Prop_Res9(9). Prop_Res9 is read from position 1 upward, and position 0 is never
                ' used here.
                Comp(i) = GasCalcApp.Combustion.Prop_Res9(i + 1)
            Next
            ' The array passes through TransposeArray before it reaches Excel. TransposeArray's
            ' return value, not Comp itself, is what the cells receive.
            Return TransposeArray(Comp)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry N2 mole fraction in mol%. This and the following mole-fraction and composition functions
    ''' take no exhaust state from the sheet and pass pex_default and Tex_default. Only λ, φ, pamb
    ''' and Tamb vary with user input.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="N2 mole fraction in exhaust gas (dry): xN2_d [mol%]")>
    Public Shared Function Comb_xN2_dry(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The class constants are passed as pex and Tex. Changing them changes every
            ' mole-fraction and composition function at once.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            ' Read straight after the calculation, so it reflects this cell's λ, φ and ambient
            ' state.
            Return GasCalcApp.Combustion.xN2_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid N2 mole fraction. It makes the same calc_Exhaust call as the dry variant and reads
    ''' xN2_hum afterwards.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="N2 mole fraction in exhaust gas (hum): xN2_h [mol%]")>
    Public Shared Function Comb_xN2_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Equal sheet inputs give the same call as Comb_xN2_dry, so the dry and humid
            ' fractions come from one exhaust state.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xN2_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry CO2 mole fraction in mol%, with the exhaust state fixed by pex_default and Tex_default.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="CO2 mole fraction in exhaust gas (dry): xCO2_d [mol%]")>
    Public Shared Function Comb_xCO2_dry(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The calculation runs before xCO2_dry is read, keeping the calculate-then-read order
            ' every function here depends on.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xCO2_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid CO2 mole fraction. Its path matches the dry variant except for the property read.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="CO2 mole fraction in exhaust gas (hum): xCO2_h [mol%]")>
    Public Shared Function Comb_xCO2_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Only λ, φ, pamb and Tamb come from the sheet. The exhaust state is the class
            ' constants.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xCO2_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry argon mole fraction in mol%, computed with the same fixed exhaust state as the other
    ''' mole fractions.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Ar mole fraction in exhaust gas (dry): xAr_d [mol%]")>
    Public Shared Function Comb_xAr_dry(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Runs calc_Exhaust on the shared object so that xAr_dry holds this cell's value when
            ' it is read next.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xAr_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid argon mole fraction. It makes the same call as Comb_xAr_dry and reads xAr_hum.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Ar mole fraction in exhaust gas (hum): xAr_h [mol%]")>
    Public Shared Function Comb_xAr_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Equal sheet inputs make this call identical to the dry variant's.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xAr_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry O2 mole fraction in mol%, taken from the shared object after calc_Exhaust with
    ''' pex_default and Tex_default.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="O2 mole fraction in exhaust gas (dry): xO2_d [mol%]")>
    Public Shared Function Comb_xO2_dry(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The sheet's λ is passed through here, unlike the exhaust-volume functions, which fix
            ' λ at 1.3.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xO2_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid O2 mole fraction. Its path matches Comb_xO2_dry apart from the property read.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="O2 mole fraction in exhaust gas (hum): xO2_h [mol%]")>
    Public Shared Function Comb_xO2_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The same fixed exhaust state as the dry O2 function, so matching sheet inputs
            ' describe one exhaust state.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xO2_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Water mole fraction in mol%. This is the only mole fraction here with a single variant: it
    ''' reads xH2O and has no dry counterpart among these functions.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="H2O mole fraction in exhaust gas (hum): xH2O [mol%]")>
    Public Shared Function Comb_xH2O(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The humidity φ from the sheet is passed through together with λ and the ambient
            ' state. pex and Tex are the class constants.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xH2O
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry SO2 mole fraction in mol%, using the same fixed exhaust state as the other
    ''' single-component fractions.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="SO2 mole fraction in exhaust gas (dry): xSO2_d [mol%]")>
    Public Shared Function Comb_xSO2_dry(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' The calculation has to run first because xSO2_dry is read from the shared object
            ' afterwards.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xSO2_dry
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid SO2 mole fraction. It makes the same call as the dry variant and reads xSO2_hum.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="SO2 mole fraction in exhaust gas (hum): xSO2_h [mol%]")>
    Public Shared Function Comb_xSO2_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Identical arguments to Comb_xSO2_dry for equal sheet inputs.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)
            Return GasCalcApp.Combustion.xSO2_hum
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry exhaust composition over all 58 components as one array result. It is computed with the
    ''' same fixed exhaust state as the single-component mole fractions above.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Array of exhaust gas composition (dry): xi_d [mol%]")>
    Public Shared Function Comb_x58_dry(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            ' Fills x58_dry on the shared object. The loop below copies from it, so this call must
            ' come before the loop.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)

            ' 58 slots, indexes 0 to 57, one per component position.
            Dim xi(57) As Object
            For i = 0 To 57
                ' ToArray() is indexed at i + 1, so element 0 of that array is skipped: xi(0) gets
                ' element 1 and xi(57) gets element 58. An array with fewer than 59 elements would
                ' throw an index exception here, and the Catch would return its message.
                xi(i) = GasCalcApp.Combustion.x58_dry.ToArray()(i + 1)
            Next
            ' Passed through TransposeArray like the Prop_Res9 result, so the 58 values come back
            ' as one array formula result.
            Return TransposeArray(xi)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid exhaust composition over 58 components. It follows the same steps as Comb_x58_dry but
    ''' copies from x58_hum.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Array of exhaust gas composition (hum): xi_h [mol%]")>
    Public Shared Function Comb_x58_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            ' This call must come before the loop that copies x58_hum from the shared object.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)

            Dim xi(57) As Object
            For i = 0 To 57
                ' The same one-based offset as the dry version: xi(0) takes element 1 of
                ' x58_hum.ToArray() and xi(57) takes element 58.
                xi(i) = GasCalcApp.Combustion.x58_hum.ToArray()(i + 1)
            Next
            Return TransposeArray(xi)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry exhaust composition in vol% over 58 components, copied from x58_vol_dry after the usual
    ''' calc_Exhaust call with pex_default and Tex_default.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Array of exhaust gas composition (vol, dry): xvol_i_d [vol%]")>
    Public Shared Function Comb_x58_vol_dry(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)
            ' Fills x58_vol_dry on the shared object before the copy below reads it.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)

            Dim xi(57) As Object
            For i = 0 To 57
                ' Element 0 of the array is skipped: xi(i) takes element i + 1, so xi(0) holds
                ' element 1 and xi(57) holds element 58.
                xi(i) = GasCalcApp.Combustion.x58_vol_dry.ToArray()(i + 1)
            Next
            Return TransposeArray(xi)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid exhaust composition in vol%. It follows the same path as Comb_x58_vol_dry and copies
    ''' from x58_vol_hum.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Array of exhaust gas composition (vol, hum): xvol_i_h [vol%]")>
    Public Shared Function Comb_x58_vol_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            ' Same call and fixed exhaust state as the dry volume composition.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)

            Dim xi(57) As Object
            For i = 0 To 57
                ' The same offset by one: xi(0) through xi(57) take elements 1 through 58.
                xi(i) = GasCalcApp.Combustion.x58_vol_hum.ToArray()(i + 1)
            Next
            Return TransposeArray(xi)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Dry exhaust composition in mass percent over 58 components, copied from c58_mas_dry after
    ''' calc_Exhaust has run with the class's exhaust-state constants.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Array of exhaust gas composition (mass, dry): xmas_i_d [mas%]")>
    Public Shared Function Comb_c58_mas_dry(
       <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
       <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
       <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            ' Fills c58_mas_dry before the loop reads it.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)

            Dim xi(57) As Object
            For i = 0 To 57
                ' Copies elements 1 to 58 of c58_mas_dry.ToArray() into xi(0) to xi(57), skipping
                ' element 0.
                xi(i) = GasCalcApp.Combustion.c58_mas_dry.ToArray()(i + 1)
            Next
            Return TransposeArray(xi)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Humid exhaust composition in mass percent. It takes the same steps as Comb_c58_mas_dry but
    ''' copies from c58_mas_hum.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Exhaust gas composition (mass, hum): xmas_i_h [mas%]")>
    Public Shared Function Comb_c58_mas_hum(
        <ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> ByVal gan() As Object,
        <ExcelDna.Integration.ExcelArgument(Name:="λ [-]", Description:="Air ratio")> ByVal lambda As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="φ [%]", Description:="Air humidity")> ByVal phi As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="pamb [hPa]", Description:="Ambient condition (pressure)")> ByVal pamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="Tamb [K]", Description:="Ambient condition (temperature)")> ByVal Tamb As Double,
        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> ByVal check As Short) As Object
        Try
            Dim gc As IGan = HelperFunctions.ConvertToIGan(gan)
            HelperFunctions.CheckParameter(check)

            ' Same arguments as the dry mass composition, so equal sheet inputs give the dry and
            ' humid mass fractions of one exhaust state.
            GasCalcApp.Combustion.calc_Exhaust(gc, lambda, phi, pamb, Tamb, pex_default, Tex_default, check)

            Dim xi(57) As Object
            For i = 0 To 57
                ' Copies elements 1 to 58 into xi(0) to xi(57). Too short an array throws here,
                ' and the Catch returns the message as text.
                xi(i) = GasCalcApp.Combustion.c58_mas_hum.ToArray()(i + 1)
            Next
            Return TransposeArray(xi)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

#End Region

End Class
