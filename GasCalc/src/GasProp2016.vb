' Computes gas properties for a mixture given as an IGan and makes each result available to COM
' clients as a value paired with an error code. Calc_GasProp2016 turns the mixture into a 61-slot
' fraction array with GetCompArray, shifts the temperatures to Celsius and the pressure to pascal,
' and asks the native library for every property. Calc_GasProp2016_Var asks the native library for
' only four values: molar mass, the two Hc values and Z, all at 15 °C. It derives the rest with
' linear corrections and the real-gas law. Both methods store results in the var_ fields and
' status codes in the err_ fields, and the read-only properties combine the two through
' ErrorMessage.MessageToCell, so a Calc method must run before the properties mean anything. A
' licence check gates every native call, and the X58 methods convert compositions by handing
' GasProp1995 routines to a common helper.
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Security.Permissions

''' <summary>
''' COM-visible contract with a fixed GUID. The implementation takes t1 and t2 in kelvin and
''' multiplies p2 by 1000 before use. Each property returns Object, so it can hold either a number
''' or whatever MessageToCell makes of an error code.
''' </summary>
<Guid("224D9EBF-B5BA-4F3B-A697-ED86236007FE")> _
<ComVisible(True)> _
Public Interface IGasProp2016
    ''' <summary>
    ''' Fills every property from the native library at the given conditions, and the results stay
    ''' until the next call on the same instance.
    ''' </summary>
    Sub Calc_GasProp2016(ByVal gan As Object, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByVal check As Short)
    ''' <summary>
    ''' Gets four values from the native library at 15 °C and derives the others with linear
    ''' corrections. The check argument selects which range test, if any, is applied to the inputs.
    ''' </summary>
    Sub Calc_GasProp2016_Var(ByVal gan As Object, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByVal check As Short)

    ''' <summary>
    ''' In GasProp2016 each property reflects only the most recent Calc call on that object.
    ''' </summary>
    ReadOnly Property Z() As Object
    ReadOnly Property M() As Object
    ReadOnly Property Hc_o_G() As Object
    ReadOnly Property Hc_o_N() As Object
    ReadOnly Property Hm_o_G() As Object
    ReadOnly Property Hm_o_N() As Object
    ReadOnly Property Hv_o_G() As Object
    ReadOnly Property Hv_o_N() As Object
    ReadOnly Property Hv_G() As Object
    ReadOnly Property Hv_N() As Object
    ReadOnly Property G_o() As Object
    ReadOnly Property D_o() As Object
    ReadOnly Property W_o_G() As Object
    ReadOnly Property W_o_N() As Object
    ReadOnly Property G() As Object
    ReadOnly Property D() As Object
    ReadOnly Property W_G() As Object
    ReadOnly Property W_N() As Object
    ''' <summary>
    ''' The mixture rebuilt from the array that was actually sent to the native code, so it shows
    ''' how components were merged.
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan
End Interface

''' <summary>
''' Asserts unrestricted file and security permissions, so permission demands raised while this
''' class loads and calls the native library stop here instead of walking further up the caller
''' stack.
''' </summary>
<FileIOPermissionAttribute(SecurityAction.Assert, Unrestricted:=True)> _
<SecurityPermission(SecurityAction.Assert, Unrestricted:=True)> _
Class GasProp2016
    Implements IGasProp2016, IGasProp
    ''' <summary>
    ''' Runs once, before the first instance is created or any shared member is used. It loads the
    ''' DLL that every Declare below names, ahead of the first PInvoke call.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_GasProp2016.dll")
    End Sub
    ''' <summary>
    ''' Entry points of the native library. Each takes the composition array x and the conditions it
    ''' needs, then writes its value to result and a raw status to err, which callers pass through
    ''' ConvertError.
    ''' </summary>
    Private Class PInvoke

        ' Eigenschaften
        Declare Sub Prop_Z Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_M Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByRef result As Double, ByRef err As Integer)
        ''' <summary>
        ''' Temperatures reach these routines in °C, after the 273.15 shift in Calc_GasProp2016.
        ''' </summary>
        Declare Sub Prop_Hc_o_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_Hc_o_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_Hm_o_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_Hm_o_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_Hv_o_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_Hv_o_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_Hv_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_Hv_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_G_o Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_D_o Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_W_o_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_W_o_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_D Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_W_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_W_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_Hc_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_Hm_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_Hv_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_Hc_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_Hm_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_Hv_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_D Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_U_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_W_G Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)
        Declare Sub Prop_u_W_N Lib "Mod_GasProp2016.dll" (ByVal x() As Double, ByVal u() As Double, ByVal r(,) As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByRef result As Double, ByRef err As Integer)

    End Class


    'readonly (result)
    Private var_Z As Double
    ''' <summary>
    ''' Results of the latest Calc call. Each is read only through its matching property, together
    ''' with the err_ field of the same suffix.
    ''' </summary>
    Private var_M As Double
    Private var_Hc_o_G As Double
    Private var_Hc_o_N As Double
    Private var_Hm_o_G As Double
    Private var_Hm_o_N As Double
    Private var_Hv_o_G As Double
    Private var_Hv_o_N As Double
    Private var_Hv_G As Double
    Private var_Hv_N As Double
    Private var_G_o As Double
    Private var_D_o As Double
    Private var_W_o_G As Double
    Private var_W_o_N As Double
    Private var_G As Double
    Private var_D As Double
    Private var_W_G As Double
    Private var_W_N As Double

    ''' <summary>
    ''' Both Calc methods set this before the licence check, so it is refreshed even when the
    ''' calculation is refused.
    ''' </summary>
    Private x_conv As IGan

    Public ReadOnly Property ConvertedGan() As IGan Implements IGasProp2016.ConvertedGan, IGasProp.ConvertedGan
        Get
            Return x_conv
        End Get
    End Property


    'Fehlercode
    Private err_Z As Integer
    ''' <summary>
    ''' Status codes matched by name to the var_ fields. 1 marks a refused licence, 180 to 182 come
    ''' from ConvertError, and 218 or 219 come from the range checks in Calc_GasProp2016_Var.
    ''' AnyErrors treats any value above 0 as an error.
    ''' </summary>
    Private err_M As Integer
    Private err_Hc_o_G As Integer
    Private err_Hc_o_N As Integer
    Private err_Hm_o_G As Integer
    Private err_Hm_o_N As Integer
    Private err_Hv_o_G As Integer
    Private err_Hv_o_N As Integer
    Private err_Hv_G As Integer
    Private err_Hv_N As Integer
    Private err_G_o As Integer
    Private err_D_o As Integer
    Private err_W_o_G As Integer
    Private err_W_o_N As Integer
    Private err_G As Integer
    Private err_D As Integer
    Private err_W_G As Integer
    Private err_W_N As Integer

    ' Public
    Public Sub Calc_GasProp2016(ByVal gan As Object, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByVal check As Short) Implements IGasProp2016.Calc_GasProp2016, IGasProp.Calc_GasProp

        ' TryCast yields Nothing both for a null argument and for an object that is not an IGan,
        ' so this one test rejects both with an ArgumentException.
        Dim My_gan As IGan = TryCast(gan, IGan)
        If My_gan Is Nothing Then
            Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        End If

        Dim x As Double() = GetCompArray(My_gan)

        ' The native routines receive pascal, so an input of 101.325 becomes 101325.
        p2 = p2 * 1000.0#   'Umrechnung in Pa 
        ' t1 and t2 arrive in kelvin and are passed in °C, so 288.15 becomes 15. The shift only
        ' changes the local copies.
        t1 -= 273.15
        t2 -= 273.15

        'gan Konvertiert
        x_conv = GetGan(x) 'gas

        ' Without a licence no native call is made: every status becomes 1, and the var_ fields
        ' keep whatever an earlier call left in them.
        If Licensed(My_gan) Then

            ' Eigenschaften        
            PInvoke.Prop_Z(x, t2, p2, var_Z, err_Z)
            PInvoke.Prop_M(x, var_M, err_M)
            PInvoke.Prop_Hc_o_G(x, t1, var_Hc_o_G, err_Hc_o_G)
            PInvoke.Prop_Hc_o_N(x, t1, var_Hc_o_N, err_Hc_o_N)
            PInvoke.Prop_Hm_o_G(x, t1, var_Hm_o_G, err_Hm_o_G)
            PInvoke.Prop_Hm_o_N(x, t1, var_Hm_o_N, err_Hm_o_N)
            PInvoke.Prop_Hv_o_G(x, t1, t2, p2, var_Hv_o_G, err_Hv_o_G)
            PInvoke.Prop_Hv_o_N(x, t1, t2, p2, var_Hv_o_N, err_Hv_o_N)
            PInvoke.Prop_Hv_G(x, t1, t2, p2, var_Hv_G, err_Hv_G)
            PInvoke.Prop_Hv_N(x, t1, t2, p2, var_Hv_N, err_Hv_N)
            ' G_o depends on composition only, so it gets neither temperature nor pressure.
            PInvoke.Prop_G_o(x, var_G_o, err_G_o)
            PInvoke.Prop_D_o(x, t2, p2, var_D_o, err_D_o)
            PInvoke.Prop_W_o_G(x, t1, t2, p2, var_W_o_G, err_W_o_G)
            PInvoke.Prop_W_o_N(x, t1, t2, p2, var_W_o_N, err_W_o_N)
            PInvoke.Prop_G(x, t2, p2, var_G, err_G)
            PInvoke.Prop_D(x, t2, p2, var_D, err_D)
            PInvoke.Prop_W_G(x, t1, t2, p2, var_W_G, err_W_G)
            PInvoke.Prop_W_N(x, t1, t2, p2, var_W_N, err_W_N)

            'Convertierung des Fehlercodes
            err_Z = ConvertError(err_Z)
            ' Raw statuses are mapped only after all native calls have run. Any code not listed in
            ' ConvertError, 0 included, ends up as 0.
            err_M = ConvertError(err_M)
            err_Hc_o_G = ConvertError(err_Hc_o_G)
            err_Hc_o_N = ConvertError(err_Hc_o_N)
            err_Hm_o_G = ConvertError(err_Hm_o_G)
            err_Hm_o_N = ConvertError(err_Hm_o_N)
            err_Hv_o_G = ConvertError(err_Hv_o_G)
            err_Hv_o_N = ConvertError(err_Hv_o_N)
            err_Hv_G = ConvertError(err_Hv_G)
            err_Hv_N = ConvertError(err_Hv_N)
            err_G_o = ConvertError(err_G_o)
            err_D_o = ConvertError(err_D_o)
            err_W_o_G = ConvertError(err_W_o_G)
            err_W_o_N = ConvertError(err_W_o_N)
            err_G = ConvertError(err_G)
            err_D = ConvertError(err_D)
            err_W_G = ConvertError(err_W_G)
            err_W_N = ConvertError(err_W_N)

        Else ' not licensed
            err_Z = 1
            err_M = 1
            err_Hc_o_G = 1
            err_Hc_o_N = 1
            err_Hm_o_G = 1
            err_Hm_o_N = 1
            err_Hv_o_G = 1
            err_Hv_o_N = 1
            err_Hv_G = 1
            err_Hv_N = 1
            err_G_o = 1
            err_D_o = 1
            err_W_o_G = 1
            err_W_o_N = 1
            err_G = 1
            err_D = 1
            err_W_G = 1
            err_W_N = 1
        End If

    End Sub ' End Sub Calc 

    ''' <summary>
    ''' Unlike Calc_GasProp2016, this method keeps t1 and t2 in kelvin and compares them with Tn.
    ''' Only p2 is scaled.
    ''' </summary>
    Public Sub Calc_GasProp2016_Var(ByVal gan As Object, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByVal check As Short) Implements IGasProp2016.Calc_GasProp2016_Var, IGasProp.Calc_GasProp_Var

        ' pn in kPa and Tn in kelvin are the reference point of the linear corrections below. Ru
        ' is the molar gas constant in J/(mol·K).
        Dim pn As Double = 101.325
        Dim Tn As Double = 288.15
        Dim Ru As Double = 8.31451


        Dim My_gan As IGan = TryCast(gan, IGan)
        If My_gan Is Nothing Then
            Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        End If

        Dim x As Double() = GetCompArray(My_gan)

        'gan Konvertiert
        x_conv = GetGan(x) 'gas

        ' As in Calc_GasProp2016, no native call without a licence. Codes left by an earlier call
        ' are cleared first, since only four of them are recomputed here.
        If Licensed(My_gan) Then
            SetAllErros(0)
            'Molmasse
            PInvoke.Prop_M(x, var_M, err_M)
            'GWo
            PInvoke.Prop_Hc_o_G(x, 15, var_Hc_o_G, err_Hc_o_G)
            'GWu
            PInvoke.Prop_Hc_o_N(x, 15, var_Hc_o_N, err_Hc_o_N)
            'Kompressibilität bei 15 °C
            PInvoke.Prop_Z(x, 15, pn, var_Z, err_Z)
            ' Only these four statuses can carry native codes. All others stay at 0 from
            ' SetAllErros(0) unless a licence or range test overwrites them.
            err_M = ConvertError(err_M)
            err_Z = ConvertError(err_Z)
            err_Hc_o_G = ConvertError(err_Hc_o_G)
            err_Hc_o_N = ConvertError(err_Hc_o_N)
        Else ' not licensed
            SetAllErros(1)
        End If


        p2 = p2 * 1000.0#   'Umrechnung in Pa

        ' check 1 applies the narrower window: 270 to 300 for both temperatures and 95 to 105 for
        ' the scaled p2. check 2 applies the wider one: 255 to 315 and 90 to 110. Any other value
        ' skips the test. Only the first failing test takes effect, and it overwrites every
        ' status, native ones included. For example, t1 = 265 gives 218 everywhere with check 1,
        ' but with check 2 it passes on to the t2 test.
        If check = 1 Then
            If t1 < 270 OrElse t1 > 300 Then
                SetAllErros(218)
            ElseIf t2 < 270 OrElse t2 > 300 Then
                SetAllErros(218)
            ElseIf p2 < 95 OrElse p2 > 105 Then
                SetAllErros(219)
            End If

        ElseIf check = 2 Then
            If t1 < 255 OrElse t1 > 315 Then
                SetAllErros(218)
            ElseIf t2 < 255 OrElse t2 > 315 Then
                SetAllErros(218)
            ElseIf p2 < 90 OrElse p2 > 110 Then
                SetAllErros(219)
            End If
        End If

        'Hier folgt die alte Berechnung

        If Not AnyErrors() Then


            ' Reached only when every status is 0. Otherwise the var_ fields keep the native
            ' results or older values, and the statuses decide what the properties show.
            Dim Hc_o_GO, Hc_o_NO, Z_o As Double

            Dim Hv_GO, Hv_NO, Dv, Hc_o_G_vo, Hc_o_N_vo As Double
            Hc_o_GO = var_Hc_o_G
            Hc_o_NO = var_Hc_o_N
            Z_o = var_Z

            ' Linear temperature correction of Hc_o_G. With t1 = 298.15, at = 1.001, so a native
            ' value of 40 becomes about 39.96. At t1 = Tn the value is unchanged.
            Dim at As Double = 1 + 0.0001 * (t1 - Tn)
            Hc_o_G_vo = Hc_o_GO / at

            ' Same form with a ten times smaller coefficient, so t1 = 298.15 gives aw = 1.0001.
            Dim aw As Double = 1 + 0.00001 * (t1 - Tn)
            Hc_o_N_vo = Hc_o_NO / aw


            ' Scales Z from the reference state. level rises as t2 goes above Tn, falls as p2 goes
            ' above pn, and is exactly 1 when t2 equals Tn and p2 equals pn.
            Dim level As Double = (1 + 0.000025 * (t2 - Tn)) / (1 + 0.00002 * (p2 - pn))
            Dim Z As Double = Z_o * level


            Dim Hm_o_G, Hm_o_N As Double
            ' CDbl(M) reads the molar mass through the M property rather than var_M, so it
            ' converts whatever MessageToCell returns for var_M with status 0.
            Hm_o_G = Hc_o_G_vo / CDbl(M)
            Hm_o_N = Hc_o_N_vo / CDbl(M)

            ' p2/(Z*Ru*t2) gives moles per unit volume by the real-gas law. Hv_GO and Hv_NO scale
            ' the corrected Hc values by it, and Dv scales M by it.
            Hv_GO = Hc_o_G_vo * p2 / (Z * Ru * t2)

            Hv_NO = Hc_o_N_vo * p2 / (Z * Ru * t2)

            Dv = p2 * CDbl(M) / (Z * Ru * t2)

            ' Eigenschaften
            'neu 
            var_Z = Z
            var_M = var_M
            var_Hc_o_G = Hc_o_G_vo
            var_Hc_o_N = Hc_o_N_vo
            var_Hm_o_G = Hm_o_G
            var_Hm_o_N = Hm_o_N

            'kann nicht berechnet werden 
            var_Hv_o_G = Double.NaN
            var_Hv_o_N = Double.NaN
            ' Hv_G, Hv_N and D get the values derived above. Their statuses stay 0, as do those of
            ' the NaN entries, so the properties pass NaN to MessageToCell with status 0.
            var_Hv_G = Hv_GO
            var_Hv_N = Hv_NO
            var_G_o = Double.NaN
            var_D_o = Double.NaN
            var_W_o_G = Double.NaN
            var_W_o_N = Double.NaN
            var_G = Double.NaN
            var_D = Dv ' Gasdichte
            var_W_G = Double.NaN
            var_W_N = Double.NaN


        End If 'AnyErrors

    End Sub

    ''' <summary>
    ''' Maps the native codes 4097 to 4100 onto 180 to 182, with 4098 and 4099 both giving 181. Any
    ''' other input leaves the Select without a Return, so the function yields the Integer default
    ''' 0.
    ''' </summary>
    Private Function ConvertError(err As Integer) As Integer
        Select Case err
            Case 4097
                Return 182
            Case 4098
                Return 181
            Case 4099
                Return 181
            Case 4100
                Return 180
        End Select
    End Function

    ''' <summary>
    ''' Builds the 61-element array the native routines take (x(60) declares indices 0 to 60). Slots
    ''' 0 to 54 follow a fixed component order that GetGan mirrors, so the two methods must change
    ''' together. Slots 55 to 60 stay 0.
    ''' </summary>
    Private Function GetCompArray(ByVal gan As IGan) As Double()
        Dim x(60) As Double

        'Hauptkomponenten
        x(0) = gan.CH4
        x(1) = gan.C2H6
        x(2) = gan.C3H8
        x(3) = gan.n_C4H10
        x(4) = gan.i_C4H10
        x(5) = gan.n_C5H12
        x(6) = gan.i_C5H12
        x(7) = gan.neo_C5H12
        x(8) = gan.n_C6H14
        x(9) = gan.i_C6H14
        x(10) = gan.z3_C6H14
        x(11) = gan.z2_2_C6H14
        x(12) = gan.z2_3_C6H14
        x(13) = gan.n_C7H16
        x(14) = gan.n_C8H18
        x(15) = gan.n_C9H20
        x(16) = gan.n_C10H22
        x(17) = gan.C2H4
        x(18) = gan.C3H6
        x(19) = gan.z1_C4H8
        x(20) = gan.cis_2_C4H8
        x(21) = gan.tra_2_C4H8
        x(22) = gan.i_C4H8
        x(23) = gan.z1_C5H10
        x(24) = gan.C3H4
        x(25) = gan.z1_2_C4H6
        x(26) = gan.z1_3_C4H6
        x(27) = gan.C2H2
        x(28) = gan.C5H10
        x(29) = gan.z_5_C6H12
        x(30) = gan.C7H14
        x(31) = gan.c_C6H12
        x(32) = gan.z6_C7H14
        x(33) = gan.C8H16
        x(34) = gan.C6H6
        x(35) = gan.C7H8
        x(36) = gan.C8H10
        x(37) = gan.o_C8H10
        x(38) = gan.CH3OH
        x(39) = gan.CH3SH
        x(40) = gan.H2
        ' H2O and N2O share one slot, so the native code sees their sum, and ConvertedGan later
        ' reports it under H2O.
        x(41) = gan.H2O + gan.N2O
        x(42) = gan.H2S
        x(43) = gan.NH3
        x(44) = gan.HCN
        x(45) = gan.CO
        x(46) = gan.COS
        x(47) = gan.CS2
        x(48) = gan.He
        x(49) = gan.Ne
        ' Ar, Xe and Kr are likewise summed into one slot, which ConvertedGan reports under Ar.
        x(50) = gan.Ar + gan.Xe + gan.Kr
        x(51) = gan.N2
        x(52) = gan.O2
        x(53) = gan.CO2
        x(54) = gan.SO2
        x(55) = 0
        x(56) = 0
        x(57) = 0
        x(58) = 0
        x(59) = 0

        ' Divides entries 0 to 59 by 100, so CH4 = 90 becomes 0.9. Index 60 is left at 0.
        For i As Integer = 0 To 59
            x(i) /= 100.0
        Next
        Return x
    End Function
    ''' <summary>
    ''' Rebuilds an IGan from the array so callers can see the composition the native code received.
    ''' Slots 55 to 59 are folded into n_C10H22. N2O, Xe and Kr are not set, because their amounts
    ''' sit in H2O and Ar. MultiplyBy(100) undoes the division in GetCompArray. For example, H2O = 1
    ''' and N2O = 0.5 give x(41) = 0.015 and ConvertedGan.H2O = 1.5.
    ''' </summary>
    Private Function GetGan(ByVal arr() As Double) As IGan
        Dim gan As IGan = m_Application.CreateGan

        gan.CH4 = arr(0)
        gan.C2H6 = arr(1)
        gan.C3H8 = arr(2)
        gan.n_C4H10 = arr(3)
        gan.i_C4H10 = arr(4)
        gan.n_C5H12 = arr(5)
        gan.i_C5H12 = arr(6)
        gan.neo_C5H12 = arr(7)
        gan.n_C6H14 = arr(8)
        gan.i_C6H14 = arr(9)
        gan.z3_C6H14 = arr(10)
        gan.z2_2_C6H14 = arr(11)
        gan.z2_3_C6H14 = arr(12)
        gan.n_C7H16 = arr(13)
        gan.n_C8H18 = arr(14)
        gan.n_C9H20 = arr(15)
        gan.n_C10H22 = arr(16) + arr(55) + arr(56) + arr(57) + arr(58) + arr(59)
        gan.C2H4 = arr(17)
        gan.C3H6 = arr(18)
        gan.z1_C4H8 = arr(19)
        gan.cis_2_C4H8 = arr(20)
        gan.tra_2_C4H8 = arr(21)
        gan.i_C4H8 = arr(22)
        gan.z1_C5H10 = arr(23)
        gan.C3H4 = arr(24)
        gan.z1_2_C4H6 = arr(25)
        gan.z1_3_C4H6 = arr(26)
        gan.C2H2 = arr(27)
        gan.C5H10 = arr(28)
        gan.z_5_C6H12 = arr(29)
        gan.C7H14 = arr(30)
        gan.c_C6H12 = arr(31)
        gan.z6_C7H14 = arr(32)
        gan.C8H16 = arr(33)
        gan.C6H6 = arr(34)
        gan.C7H8 = arr(35)
        gan.C8H10 = arr(36)
        gan.o_C8H10 = arr(37)
        gan.CH3OH = arr(38)
        gan.CH3SH = arr(39)
        gan.H2 = arr(40)
        gan.H2O = arr(41)
        gan.H2S = arr(42)
        gan.NH3 = arr(43)
        gan.HCN = arr(44)
        gan.CO = arr(45)
        gan.COS = arr(46)
        gan.CS2 = arr(47)
        gan.He = arr(48)
        gan.Ne = arr(49)
        gan.Ar = arr(50)
        gan.N2 = arr(51)
        gan.O2 = arr(52)
        gan.CO2 = arr(53)
        gan.SO2 = arr(54)
        gan.MultiplyBy(100.0)

        Return gan

    End Function
    ''' <summary>
    ''' Gives every property the same status. It is used for a licence refusal (1), for the range
    ''' checks (218, 219) and to clear codes (0) before the Var calculation.
    ''' </summary>
    Private Sub SetAllErros(ByVal err As Integer)

        err_Z = err 'keine Berechnung
        err_M = err 'keine Berechnung
        err_Hc_o_G = err 'kein GW im Unterprogramm berechnet
        err_Hc_o_N = err 'kein UW im Unterprogramm berechnet
        err_Hm_o_G = err 'keine Berechnung
        err_Hm_o_N = err 'keien Berechnung
        err_Hv_o_G = err 'Keine Berechnung im Unterprogramm
        err_Hv_o_N = err 'Keine Berechnung im Unterprogramm
        err_Hv_G = err 'Keine Berechnung im Unterprogramm
        err_Hv_N = err 'Keine Berechnung im Unterprogramm
        err_G_o = err 'Keine Berechnung im Unterprogramm
        err_D_o = err 'Keine Berechnung im Unterprogramm
        err_W_o_G = err 'Keine Berechnung im Unterprogramm
        err_W_o_N = err 'Keine Berechnung im Unterprogramm
        err_G = err 'Keine Berechnung im Unterprogramm
        err_D = err 'Keien Berechnung im Unterprogramm
        err_W_G = err 'Keine Berechnung im Unterprogramm
        err_W_N = err 'keine BerechnunG im Unterprogramm

    End Sub

    ''' <summary>
    ''' Returns True as soon as one status is above 0, checking in declaration order. Negative codes
    ''' count as no error.
    ''' </summary>
    Private Function AnyErrors() As Boolean

        If err_Z > 0 Then
            Return True
        ElseIf err_M > 0 Then
            Return True
        ElseIf err_Hc_o_G > 0 Then
            Return True
        ElseIf err_Hc_o_N > 0 Then
            Return True
        ElseIf err_Hm_o_G > 0 Then
            Return True
        ElseIf err_Hm_o_N > 0 Then
            Return True
        ElseIf err_Hv_o_G > 0 Then
            Return True
        ElseIf err_Hv_o_N > 0 Then
            Return True
        ElseIf err_Hv_G > 0 Then
            Return True
        ElseIf err_Hv_N > 0 Then
            Return True
        ElseIf err_G_o > 0 Then
            Return True
        ElseIf err_D_o > 0 Then
            Return True
        ElseIf err_W_o_G > 0 Then
            Return True
        ElseIf err_W_o_N > 0 Then
            Return True
        ElseIf err_G > 0 Then
            Return True
        ElseIf err_D > 0 Then
            Return True
        ElseIf err_W_G > 0 Then
            Return True
        ElseIf err_W_N > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Every property pairs its var_ value with its err_ status through MessageToCell. After any
    ''' Calc call the statuses lie between 0 and 219, so CShort does not overflow.
    ''' </summary>
    Public ReadOnly Property Z() As Object Implements IGasProp2016.Z, IGasProp.Z
        Get
            Return ErrorMessage.MessageToCell(var_Z, CShort(err_Z))
        End Get
    End Property
    Public ReadOnly Property M() As Object Implements IGasProp2016.M, IGasProp.M
        Get
            Return ErrorMessage.MessageToCell(var_M, CShort(err_M))
        End Get
    End Property
    Public ReadOnly Property Hc_o_G() As Object Implements IGasProp2016.Hc_o_G, IGasProp.Hc_o_G
        Get
            Return ErrorMessage.MessageToCell(var_Hc_o_G, CShort(err_Hc_o_G))
        End Get
    End Property
    Public ReadOnly Property Hc_o_N() As Object Implements IGasProp2016.Hc_o_N, IGasProp.Hc_o_N
        Get
            Return ErrorMessage.MessageToCell(var_Hc_o_N, CShort(err_Hc_o_N))
        End Get
    End Property
    Public ReadOnly Property Hm_o_G() As Object Implements IGasProp2016.Hm_o_G, IGasProp.Hm_o_G
        Get
            Return ErrorMessage.MessageToCell(var_Hm_o_G, CShort(err_Hm_o_G))
        End Get
    End Property
    Public ReadOnly Property Hm_o_N() As Object Implements IGasProp2016.Hm_o_N, IGasProp.Hm_o_N
        Get
            Return ErrorMessage.MessageToCell(var_Hm_o_N, CShort(err_Hm_o_N))
        End Get
    End Property
    Public ReadOnly Property Hv_o_G() As Object Implements IGasProp2016.Hv_o_G, IGasProp.Hv_o_G
        Get
            Return ErrorMessage.MessageToCell(var_Hv_o_G, CShort(err_Hv_o_G))
        End Get
    End Property
    Public ReadOnly Property Hv_o_N() As Object Implements IGasProp2016.Hv_o_N, IGasProp.Hv_o_N
        Get
            Return ErrorMessage.MessageToCell(var_Hv_o_N, CShort(err_Hv_o_N))
        End Get
    End Property
    Public ReadOnly Property Hv_G() As Object Implements IGasProp2016.Hv_G, IGasProp.Hv_G
        Get
            Return ErrorMessage.MessageToCell(var_Hv_G, CShort(err_Hv_G))
        End Get
    End Property
    Public ReadOnly Property Hv_N() As Object Implements IGasProp2016.Hv_N, IGasProp.Hv_N
        Get
            Return ErrorMessage.MessageToCell(var_Hv_N, CShort(err_Hv_N))
        End Get
    End Property
    Public ReadOnly Property G_o() As Object Implements IGasProp2016.G_o, IGasProp.G_o
        Get
            Return ErrorMessage.MessageToCell(var_G_o, CShort(err_G_o))
        End Get
    End Property
    Public ReadOnly Property D_o() As Object Implements IGasProp2016.D_o, IGasProp.D_o
        Get
            Return ErrorMessage.MessageToCell(var_D_o, CShort(err_D_o))
        End Get
    End Property
    Public ReadOnly Property W_o_G() As Object Implements IGasProp2016.W_o_G, IGasProp.W_o_G
        Get
            Return ErrorMessage.MessageToCell(var_W_o_G, CShort(err_W_o_G))
        End Get
    End Property
    Public ReadOnly Property W_o_N() As Object Implements IGasProp2016.W_o_N, IGasProp.W_o_N
        Get
            Return ErrorMessage.MessageToCell(var_W_o_N, CShort(err_W_o_N))
        End Get
    End Property
    Public ReadOnly Property G() As Object Implements IGasProp2016.G, IGasProp.G
        Get
            Return ErrorMessage.MessageToCell(var_G, CShort(err_G))
        End Get
    End Property
    Public ReadOnly Property D() As Object Implements IGasProp2016.D, IGasProp.D
        Get
            Return ErrorMessage.MessageToCell(var_D, CShort(err_D))
        End Get
    End Property
    Public ReadOnly Property W_G() As Object Implements IGasProp2016.W_G, IGasProp.W_G
        Get
            Return ErrorMessage.MessageToCell(var_W_G, CShort(err_W_G))
        End Get
    End Property
    Public ReadOnly Property W_N() As Object Implements IGasProp2016.W_N, IGasProp.W_N
        Get
            Return ErrorMessage.MessageToCell(var_W_N, CShort(err_W_N))
        End Get
    End Property

    ''' <summary>
    ''' Set once by the constructor. It is used for licence checks and for creating IGan objects in
    ''' GetGan and ConvertX58.
    ''' </summary>
    Private ReadOnly m_Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.m_Application = application
    End Sub

    ''' <summary>
    ''' A Demo licence allows only the mixtures that IsDemoGan accepts, Valid allows every mixture,
    ''' and any other state refuses.
    ''' </summary>
    Private Function Licensed(xi As IGan) As Boolean
        Select Case m_Application.LicenseHandler.Lic_GasProperties
            Case LicenseState.Demo
                Return m_Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The composition converters of IGasProp, computed by the native x58 routines of Mod_Gasprop1995.dll.
    ''' </summary>
    Public Function X58_vol_x58_mol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan Implements IGasProp.X58_vol_x58_mol
        ' Each X58 method differs only in the GasProp1995 routine it hands to ConvertX58, which
        ' does the array handling.
        Return ConvertX58(AddressOf GasProp1995.vX58_vol_x58_mol, gan, check, _ErrNo)
    End Function
    Public Function X58_mas_x58_mol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan Implements IGasProp.X58_mas_x58_mol
        Return ConvertX58(AddressOf GasProp1995.vX58_mas_x58_mol, gan, check, _ErrNo)
    End Function
    Public Function X58_mol_x58_vol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan Implements IGasProp.X58_mol_x58_vol
        Return ConvertX58(AddressOf GasProp1995.vX58_mol_x58_vol, gan, check, _ErrNo)
    End Function
    Public Function X58_mol_c58_vol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan Implements IGasProp.X58_mol_c58_vol
        Return ConvertX58(AddressOf GasProp1995.vX58_mol_c58_vol, gan, check, _ErrNo)
    End Function
    Public Function X58_mol_x58_mas(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan Implements IGasProp.X58_mol_x58_mas
        Return ConvertX58(AddressOf GasProp1995.vX58_mol_x58_mas, gan, check, _ErrNo)
    End Function
    Public Function X58_mol_c58_mas(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan Implements IGasProp.X58_mol_c58_mas
        Return ConvertX58(AddressOf GasProp1995.vX58_mol_c58_mas, gan, check, _ErrNo)
    End Function

    ''' <summary>
    ''' Signature shared by the GasProp1995 routines: x is the input composition, and y receives the
    ''' 58 converted components.
    ''' </summary>
    Private Delegate Sub X58Converter(ByVal x() As Double, ByVal y() As Double, ByRef check As Short, ByRef Err As Short)

    ''' <summary>
    ''' Drops the first element of xi.ToArray before the call and builds the returned IGan from the
    ''' 58-element y with 0.0 inserted in front. check is ByVal here, so any change the converter
    ''' makes to it stays local, whereas err flows back to the caller's _ErrNo.
    ''' </summary>
    Private Function ConvertX58(converter As X58Converter, ByVal gan As Object, ByVal check As Short, ByRef err As Short) As IGan
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        Dim y(57) As Double
        converter(HelperFunctions.DropFirstElemet(xi.ToArray), y, check, err)
        Return m_Application.CreateGanFromComponents(HelperFunctions.InsertFirstElement(0.0, y))
    End Function

End Class
