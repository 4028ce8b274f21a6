''' <summary>
''' Computes gas properties for a composition by passing its slots to a native library and exposing
''' the results as cell-ready values. A Calc method checks the licence and calls the native routine
''' with the composition array minus slot 0. It stores the 38 results in Res38 and the converted
''' composition in x_conv, each with a 0.0 put in front so they are read with indices from 1. The
''' Variable variants then recompute some results for a given state. The result properties and
''' ConvertedGan read the fields of the last Calc call together with ErrNo, so a Calc method must
''' run before any of them, and one instance holds one result set at a time.
''' </summary>
<System.Security.Permissions.FileIOPermission(
    System.Security.Permissions.SecurityAction.Assert,
    Unrestricted:=True)>
<System.Security.Permissions.SecurityPermission(
    System.Security.Permissions.SecurityAction.Assert,
    Unrestricted:=True)>
Friend Class GasProp1995
    Implements IGasProp1995

#Region "parameters"

    ''' <summary>
    ''' Supplies the licence handler used by Licensed and the factory that ConvertedGan uses to
    ''' build a composition.
    ''' </summary>
    Private ReadOnly App As IApplication
    ''' <summary>
    ''' Nothing until the first Calc call. Afterwards it has 39 elements: 1 to 38 hold the results
    ''' the properties read, and 0 holds the inserted 0.0.
    ''' </summary>
    Private Res38() As Double
    ''' <summary>
    ''' Converted composition written by the native call; 58 values plus the leading 0.0 give 59
    ''' elements, the same count as a composition's slots.
    ''' </summary>
    Private x_conv() As Double
    ''' <summary>
    ''' 0 after a successful run. The native call can set it through its ByRef argument, the licence
    ''' check sets it to 1 on refusal, and the range checks in Calc_Variable set it to 218 or 219.
    ''' Every result property passes it along with its value.
    ''' </summary>
    Private ErrNo As Short

#End Region

#Region "Functions"

    ' Static Function Gasprop_21...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="gasprop_21", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Function Gasprop_21(
            <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x21() As Double,
            ByRef check As Short,
            <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal res38() As Double,
            <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal xi_conv() As Double,
            ByRef Err As Short) As Double
    End Function

    ' Static Function Gasprop...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="gasprop", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Function Gasprop(
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x58() As Double,
         ByRef check As Short,
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal res38() As Double,
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal xi_conv() As Double,
        ByRef Err As Short) As Double
    End Function

    ' Sub X58_vol_x58_mol...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="x58_vol_x58_mol", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Sub vX58_vol_x58_mol(
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x() As Double,
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal y() As Double,
        ByRef check As Short,
        ByRef Err As Short)
    End Sub

    ' Sub X58_mas_x58_mol...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="x58_mas_x58_mol", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Sub vX58_mas_x58_mol(
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x() As Double,
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal y() As Double,
        ByRef check As Short,
        ByRef Err As Short)
    End Sub

    ' Sub X58_mol_x58_vol...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="x58_mol_x58_vol", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Sub vX58_mol_x58_vol(
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x() As Double,
       <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal y() As Double,
       ByRef check As Short,
       ByRef Err As Short)
    End Sub

    ' Sub X58_mol_c58_vol...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="x58_mol_c58_vol", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Sub vX58_mol_c58_vol(
        <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x() As Double,
          <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal y() As Double,
          ByRef check As Short,
          ByRef Err As Short)
    End Sub

    ' Sub X58_mol_x58_mas...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="x58_mol_x58_mas", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Sub vX58_mol_x58_mas(
                   <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x() As Double,
                   <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal y() As Double,
                   ByRef check As Short,
                   ByRef Err As Short)
    End Sub

    ' Sub X58_mol_c58_mas...
    <Runtime.InteropServices.DllImport("Mod_Gasprop1995.dll", EntryPoint:="x58_mol_c58_mas", ExactSpelling:=True, SetLastError:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Shared Sub vX58_mol_c58_mas(
                           <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal x() As Double,
                           <Runtime.InteropServices.[In](), Runtime.InteropServices.Out()> ByVal y() As Double,
                           ByRef check As Short,
                           ByRef Err As Short)
    End Sub

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Runs once before the class is first used, so LibraryLoader.Load receives the native library
    ''' name before any of the DllImport functions can be reached.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_Gasprop1995.dll")
    End Sub

    ''' <summary>
    ''' Only stores the application; no calculation runs until a Calc method is called.
    ''' </summary>
    Public Sub New(ByVal application As IApplication)
        Me.App = application
    End Sub

#End Region

#Region "IsLicensed"

    ''' <summary>
    ''' A valid licence accepts any composition, a demo licence leaves the decision to IsDemoGan for
    ''' this particular composition, and every other state refuses.
    ''' </summary>
    Private Function Licensed(ByVal xi As IGan) As Boolean

        Select Case App.LicenseHandler.Lic_GasProperties
            Case LicenseState.Demo
                Return App.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select

    End Function

#End Region

#Region "Calculation"

    ''' <summary>
    ''' Throws ArgumentException when gan is Nothing or not an IGan; otherwise it replaces both
    ''' result buffers, so nothing from an earlier call survives.
    ''' </summary>
    Public Sub Calc_GASPROP_21(gan As Object, check As Short) Implements IGasProp1995.Calc_GASPROP_21

        Dim x = TryCast(gan, IGan)

        If x Is Nothing Then
            Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        End If

        ' Upper bounds 37 and 57 give 38 and 58 elements, the sizes the native routine fills; the
        ' previous arrays are replaced, not preserved.
        ReDim Res38(37)
        ReDim x_conv(57)

        If Licensed(x) Then
            ' Slot 0 of the composition is dropped so the native side starts at slot 1. check is
            ' passed ByRef, so the native routine may change this method's local copy of it, which
            ' Calc_Variable never sees.
            Gasprop_21(HelperFunctions.DropFirstElemet(x.ToArray()), check, Res38, x_conv, ErrNo)
        Else
            ' When the licence refuses, the buffers stay all zero and only ErrNo marks the
            ' failure; the properties then return those zeros with ErrNo 1.
            ErrNo = 1
        End If
        ' Done on both branches so that, after any Calc call, the properties can always index
        ' Res38 up to 38 and x_conv from 1.
        Res38 = HelperFunctions.InsertFirstElement(0.0, Res38)
        x_conv = HelperFunctions.InsertFirstElement(0.0, x_conv)

    End Sub

    ''' <summary>
    ''' Same flow as Calc_GASPROP_21, differing only in the native entry point it calls.
    ''' </summary>
    Public Sub Calc_GASPROP(gan As Object, check As Short) Implements IGasProp1995.Calc_GASPROP

        Dim x = TryCast(gan, IGan)

        If x Is Nothing Then
            Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        End If

        ReDim Res38(37)
        ReDim x_conv(57)

        If Licensed(x) Then
            Gasprop(HelperFunctions.DropFirstElemet(x.ToArray()), check, Res38, x_conv, ErrNo)
        Else
            ErrNo = 1
        End If
        Res38 = HelperFunctions.InsertFirstElement(0.0, Res38)
        x_conv = HelperFunctions.InsertFirstElement(0.0, x_conv)

    End Sub

    ''' <summary>
    ''' Runs the base calculation and, only when it leaves ErrNo at 0, overwrites selected results
    ''' for the state given by p2_MPa, T1_K and T2_K; with a nonzero ErrNo the base results are kept
    ''' unchanged.
    ''' </summary>
    Public Sub Calc_GASPROP_Variable_21(gan As Object, p2_MPa As Object, T1_K As Object, T2_K As Object, check As Short) Implements IGasProp1995.Calc_GASPROP_Variable_21
        Calc_GASPROP_21(gan, check)
        If ErrNo = 0 Then Calc_Variable(gan, p2_MPa, T1_K, T2_K, check)
    End Sub

    ''' <summary>
    ''' Same as Calc_GASPROP_Variable_21, built on Calc_GASPROP instead.
    ''' </summary>
    Public Sub Calc_GASPROP_Variable(gan As Object, p2_MPa As Object, T1_K As Object, T2_K As Object, check As Short) Implements IGasProp1995.Calc_GASPROP_Variable
        Calc_GASPROP(gan, check)
        If ErrNo = 0 Then Calc_Variable(gan, p2_MPa, T1_K, T2_K, check)
    End Sub

#End Region

#Region "Calculation2"

    ''' <summary>
    ''' Rescales the calorific values with T1 and the compressibility with T2 and p2, then derives
    ''' density and volumetric values at T2 and p2. It relies on Res38 holding a successful base
    ''' result. Inputs arrive as Objects and go through CDbl, so a value that cannot be converted
    ''' throws.
    ''' </summary>
    Private Sub Calc_Variable(gan As Object, p2_MPa As Object, T1_K As Object, T2_K As Object, check As Short)
        ' Example: p2_MPa 0.1 becomes 100 kPa, inside the pressure range of both check modes.
        Dim p2_kPa As Double = CDbl(p2_MPa) * 1000.0
        Dim T1 As Double = CDbl(T1_K)
        Dim T2 As Double = CDbl(T2_K)

        ' Check 1 allows 270 to 300 K for both temperatures and 95 to 105 kPa, and check 2 widens
        ' this to 255 to 315 K and 90 to 110 kPa. Any other check value skips the range test.
        ' Temperatures are tested first, so a bad temperature and a bad pressure together give
        ' 218.
        If check = 1 Then
            If ((T1 < 270) OrElse (T1 > 300)) Then
                ErrNo = 218
            ElseIf ((T2 < 270) OrElse (T2 > 300)) Then
                ErrNo = 218
            ElseIf ((p2_kPa < 95) OrElse (p2_kPa > 105)) Then
                ErrNo = 219
            End If
        ElseIf check = 2 Then
            If ((T1 < 255) OrElse (T1 > 315)) Then
                ErrNo = 218
            ElseIf ((T2 < 255) OrElse (T2 > 315)) Then
                ErrNo = 218
            ElseIf ((p2_kPa < 90) OrElse (p2_kPa > 110)) Then
                ErrNo = 219
            End If
        End If

        ' Still 0 here only if the base run and the range tests both passed.
        If ErrNo = 0 Then
            ' Reference state 101.325 kPa and 288.15 K, which is 15 °C; Rm is the molar gas
            ' constant in J/(mol·K).
            Dim pn As Double = 101.325
            Dim Tn As Double = 288.15
            Dim Rm As Double = 8.31451

            ' Example: T1 298.15 K gives f_1 = 1 + 0.0001 × 10 = 1.001, so Hsm_1 is Hsm_15C /
            ' 1.001; at T1 288.15 K every factor is 1 and the 15 °C values pass through.
            Dim f_1 As Double = (1 + 0.0001 * (T1 - Tn))
            ' The properties return Objects from MessageToCell, and CDbl turns them back into
            ' numbers. These reads of slots 1, 3, 12 and 25 must happen before the NaN loop below
            ' overwrites slots 2 and up.
            Dim Hsm_1 As Double = CDbl(Hsm_15C) / f_1
            Dim f_2 As Double = (1 + 0.00001 * (T1 - Tn))
            Dim Him_1 As Double = CDbl(Him_15C) / f_2
            ' Example: T2 298.15 K and p2 100 kPa give 1.00025 / (1 + 0.00002 × −1.325) = 1.00025
            ' / 0.9999735 ≈ 1.0002765.
            Dim f_Z As Double = (1 + 0.000025 * (T2 - Tn)) / (1 + 0.00002 * (p2_kPa - pn))
            Dim Z_2 As Double = CDbl(Z_15C) * f_Z
            Dim Hs_2 As Double = Hsm_1 / CDbl(M)
            Dim Hi_2 As Double = Him_1 / CDbl(M)
            ' Volumetric values and density use the real-gas molar concentration p / (Z·Rm·T) at
            ' p2 and T2, combined with the molar values taken at T1.
            Dim Hsv_2 As Double = Hsm_1 * p2_kPa / (Z_2 * Rm * T2)
            Dim Hiv_2 As Double = Him_1 * p2_kPa / (Z_2 * Rm * T2)
            Dim Rho_2 As Double = p2_kPa * CDbl(M) / (Z_2 * Rm * T2)
            ' Division by 3.6 converts MJ to kWh.
            Dim Hsv_kWh_2 As Double = Hsv_2 / 3.6
            Dim Hiv_kWh_2 As Double = Hiv_2 / 3.6

            ' Starts at 2 so the molar mass in slot 1 survives; afterwards only slot 1 and the ten
            ' slots set below hold numbers, and every other result reads as NaN.
            For n As Integer = 2 To Res38.Length - 1
                Res38(n) = Double.NaN
            Next
            ' These slots belong to Zn, Rho_n, Hsm, Hs, Hsv, Hsv_kWh, Him, Hi, Hiv and Hiv_kWh,
            ' which after this call hold values at the given state rather than the states their
            ' comments name.
            Res38(2) = Z_2
            Res38(5) = Rho_2
            Res38(10) = Hsm_1
            Res38(14) = Hs_2
            Res38(17) = Hsv_2
            Res38(18) = Hsv_kWh_2
            Res38(23) = Him_1
            Res38(26) = Hi_2
            Res38(29) = Hiv_2
            Res38(30) = Hiv_kWh_2
        End If

    End Sub

#End Region

#Region "Converted values"

    'Molar mass
    Public ReadOnly Property M() As Object Implements IGasProp1995.M
        Get
            ' Each result property passes its Res38 slot and ErrNo to ErrorMessage.MessageToCell
            ' and returns the result; reading one before any Calc call throws, because Res38 is
            ' still Nothing.
            Return ErrorMessage.MessageToCell(Res38(1), ErrNo)
        End Get
    End Property

    'Standard gas compressibility factor
    Public ReadOnly Property Zn() As Object Implements IGasProp1995.Zn
        Get
            Return ErrorMessage.MessageToCell(Res38(2), ErrNo)
        End Get
    End Property

    'Gas compressibility factor at 15°C and 101,325 kPa
    Public ReadOnly Property Z_15C() As Object Implements IGasProp1995.Z_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(3), ErrNo)
        End Get
    End Property

    'Gas compressibility factor at 20 °C and 101 325 kPa
    Public ReadOnly Property Z_20C() As Object Implements IGasProp1995.Z_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(4), ErrNo)
        End Get
    End Property

    'Density for standard gas at 0 °C and 101 325 kPa
    Public ReadOnly Property Rho_n() As Object Implements IGasProp1995.Rho_n
        Get
            Return ErrorMessage.MessageToCell(Res38(5), ErrNo)
        End Get
    End Property

    'Density for standard gas at 15 °C and 101 325 kPa
    Public ReadOnly Property Rho_15C() As Object Implements IGasProp1995.Rho_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(6), ErrNo)
        End Get
    End Property

    'Density for standard gas at 20 °C and 101 325 kPa
    Public ReadOnly Property Rho_20C() As Object Implements IGasProp1995.Rho_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(7), ErrNo)
        End Get
    End Property

    'Relative density
    Public ReadOnly Property drel() As Object Implements IGasProp1995.drel
        Get
            Return ErrorMessage.MessageToCell(Res38(8), ErrNo)
        End Get
    End Property

    'Relative density at 15 °C with respect to air
    Public ReadOnly Property drel_15C() As Object Implements IGasProp1995.drel_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(9), ErrNo)
        End Get
    End Property

    'Molar superior calorific value at 0 °C
    Public ReadOnly Property Hsm() As Object Implements IGasProp1995.Hsm
        Get
            Return ErrorMessage.MessageToCell(Res38(10), ErrNo)
        End Get
    End Property

    'Molar superior calorific value at 20 °C
    Public ReadOnly Property Hsm_20C() As Object Implements IGasProp1995.Hsm_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(11), ErrNo)
        End Get
    End Property

    'Molar superior calorific value at 15 °C
    Public ReadOnly Property Hsm_15C() As Object Implements IGasProp1995.Hsm_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(12), ErrNo)
        End Get
    End Property

    ''' <summary>
    ''' Not overwritten by Calc_Variable, so after a Variable run it reads NaN.
    ''' </summary>
    Public ReadOnly Property Hsm_0C() As Object Implements IGasProp1995.Hsm_0C
        Get
            Return ErrorMessage.MessageToCell(Res38(13), ErrNo)
        End Get
    End Property

    'Gravimetric superior calorific value at 0 °C and 101 325 kPa
    Public ReadOnly Property Hs() As Object Implements IGasProp1995.Hs
        Get
            Return ErrorMessage.MessageToCell(Res38(14), ErrNo)
        End Get
    End Property

    'Gravimetric superior calorific value at 20 °C and 101 325 kPa
    Public ReadOnly Property Hs_20C() As Object Implements IGasProp1995.Hs_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(15), ErrNo)
        End Get
    End Property

    'Gravimetric superior calorific value at 15 °C and 101 325 kPa
    Public ReadOnly Property Hs_15C() As Object Implements IGasProp1995.Hs_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(16), ErrNo)
        End Get
    End Property

    'Volumetric superior calorific value at 0 °C (MJ/m3)
    Public ReadOnly Property Hsv() As Object Implements IGasProp1995.Hsv
        Get
            Return ErrorMessage.MessageToCell(Res38(17), ErrNo)
        End Get
    End Property

    'Volumetric superior calorific value at 0 °C (kWh/m3)
    Public ReadOnly Property Hsv_kWh() As Object Implements IGasProp1995.Hsv_kWh
        Get
            Return ErrorMessage.MessageToCell(Res38(18), ErrNo)
        End Get
    End Property

    'Volumetric superior calorific value at 20 °C and 101 325 kPa
    Public ReadOnly Property Hsv_20C() As Object Implements IGasProp1995.Hsv_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(19), ErrNo)
        End Get
    End Property

    'Volumetric superior calorific value at 15 °C and 101 325 kPa
    Public ReadOnly Property Hsv_15C() As Object Implements IGasProp1995.Hsv_15C
        Get
            ' Reads slot 21; slot 20 has no property of its own.
            Return ErrorMessage.MessageToCell(Res38(21), ErrNo)
        End Get
    End Property

    'Volumetric superior calorific value at 15 °C and 101 325 kPa (kWh/m3)
    Public ReadOnly Property Hsv_kWh_15C() As Object Implements IGasProp1995.Hsv_kWh_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(22), ErrNo)
        End Get
    End Property

    'Molar inferior calorific value at 0 °C
    Public ReadOnly Property Him() As Object Implements IGasProp1995.Him
        Get
            Return ErrorMessage.MessageToCell(Res38(23), ErrNo)
        End Get
    End Property

    'Molar inferior calorific value at 20 °C
    Public ReadOnly Property Him_20C() As Object Implements IGasProp1995.Him_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(24), ErrNo)
        End Get
    End Property

    'Molar inferior calorific value at 15 °C
    Public ReadOnly Property Him_15C() As Object Implements IGasProp1995.Him_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(25), ErrNo)
        End Get
    End Property

    'Gravimetric inferior calorific value at 0 °C and 101 325 kPa
    Public ReadOnly Property Hi() As Object Implements IGasProp1995.Hi
        Get
            Return ErrorMessage.MessageToCell(Res38(26), ErrNo)
        End Get
    End Property

    'Gravimetric inferior calorific value at 20 °C and 101 325 kPa
    Public ReadOnly Property Hi_20C() As Object Implements IGasProp1995.Hi_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(27), ErrNo)
        End Get
    End Property

    'Gravimetric inferior calorific value at 15 °C and 101 325 kPa
    Public ReadOnly Property Hi_15C() As Object Implements IGasProp1995.Hi_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(28), ErrNo)
        End Get
    End Property

    'Volumetric inferior calorific value at 0 °C and 101 325 kPa (MJ/m3)
    Public ReadOnly Property Hiv() As Object Implements IGasProp1995.Hiv
        Get
            Return ErrorMessage.MessageToCell(Res38(29), ErrNo)
        End Get
    End Property

    'Volumetric inferior calorific value at 0 °C and 101 325 kPa (kWh/m3)
    Public ReadOnly Property Hiv_kWh() As Object Implements IGasProp1995.Hiv_kWh
        Get
            Return ErrorMessage.MessageToCell(Res38(30), ErrNo)
        End Get
    End Property

    'Volumetric inferior calorific value at 20 °C and 101 325 kPa
    Public ReadOnly Property Hiv_20C() As Object Implements IGasProp1995.Hiv_20C
        Get
            Return ErrorMessage.MessageToCell(Res38(31), ErrNo)
        End Get
    End Property

    'Volumetric inferior calorific value at 15 °C and 101 325 kPa
    Public ReadOnly Property Hiv_15C() As Object Implements IGasProp1995.Hiv_15C
        Get
            ' Reads slot 33; slot 32 has no property of its own.
            Return ErrorMessage.MessageToCell(Res38(33), ErrNo)
        End Get
    End Property

    'Volumetric inferior calorific value at 15 °C and 101 325 kPa (kWh/m3)
    Public ReadOnly Property Hiv_kWh_15C() As Object Implements IGasProp1995.Hiv_kWh_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(34), ErrNo)
        End Get
    End Property

    'Wobbe index at 0 °C
    Public ReadOnly Property Ws() As Object Implements IGasProp1995.Ws
        Get
            Return ErrorMessage.MessageToCell(Res38(35), ErrNo)
        End Get
    End Property

    'Wobbe index at 0 °C (kWh/m3)
    Public ReadOnly Property Ws_kWh() As Object Implements IGasProp1995.Ws_kWh
        Get
            Return ErrorMessage.MessageToCell(Res38(36), ErrNo)
        End Get
    End Property

    'Wobbe index at 15 °C
    Public ReadOnly Property Ws_15C() As Object Implements IGasProp1995.Ws_15C
        Get
            Return ErrorMessage.MessageToCell(Res38(37), ErrNo)
        End Get
    End Property

    'Wobbe index at 15 °C (kWh/m3)
    Public ReadOnly Property Ws_kWh_15C() As Object Implements IGasProp1995.Ws_kWh_15C
        Get
            ' Slot 38 is the highest index, and it exists only because of the 0.0 the Calc methods
            ' put in front.
            Return ErrorMessage.MessageToCell(Res38(38), ErrNo)
        End Get
    End Property

    ''' <summary>
    ''' Asks App for a composition built from x_conv of the last Calc call; after a licence refusal
    ''' x_conv holds only zeros.
    ''' </summary>
    Public ReadOnly Property ConvertedGan() As IGan Implements IGasProp1995.ConvertedGan
        Get
            Return App.CreateGanFromComponents(x_conv)
        End Get
    End Property

    ''' <summary>
    ''' Widens ErrNo to Integer. 0 means the last run succeeded, 1 that the licence refused the
    ''' composition, and 218 or 219 that the temperature or pressure check failed; other values come
    ''' from the native routine.
    ''' </summary>
    Public ReadOnly Property Err As Integer Implements IGasProp1995.Err
        Get
            Return ErrNo
        End Get
    End Property

#End Region

End Class
