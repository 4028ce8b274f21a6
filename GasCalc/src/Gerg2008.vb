' Wraps a native GERG-2008 library. Each Calc method checks its IGan argument and the license,
' then calls one exported routine under a shared lock. It stores the outputs in instance arrays
' that the read-only properties expose as cell values. There are three groups of state: the
' property routines fill the _Main_ arrays, the flash routine fills the _Flash_ fields and the
' phase routine fills the _Phase_ fields. The native side gets To21Components without its first
' element, and a leading 0 is put in front of each stored output vector, so getters index from 1.
' When the license check fails, no native call runs and the error slots of all three groups are
' set to 6.
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Permissions

''' <summary>
''' Declaratively asserts unrestricted file I/O and security permissions for this class's code.
''' Under code access security, a demand for these permissions made while these members run stops
''' its stack walk here instead of checking the callers.
''' </summary>
<FileIOPermission(SecurityAction.Assert, Unrestricted:=True), SecurityPermission(SecurityAction.Assert, Unrestricted:=True)>
Class Gerg2008
    Implements IGerg2008

    ' Provides functions for the Gerg2008-equation and flash calculation which are called via DLL.

    Private Shared [Lock] As New Object

    ' Reference to the application.
    Private ReadOnly Application As IApplication

    ''' <summary>
    ''' Runs once, before the first instance is created or any shared member is used. The library
    ''' named in every DllImport below is therefore handed to LibraryLoader.Load before the first
    ''' native call can happen.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_GERG2008.dll")
    End Sub

    ' Constructor
    Public Sub New(application As IApplication)
        ' Kept for two uses: Licensed reads the license state through it, and the converted-gan
        ' properties use it to turn stored component arrays back into IGan objects.
        Me.Application = application
    End Sub

    ' Routines of Gerg2008-equation

    ' Defintion of the external DLL functions
    ' Subroutine GERG2008, gerg2008_z, gerg2008_k, gerg2008_rho, gerg2008_u,
    'gerg2008_h, gerg2008_s, gerg2008_cv, gerg2008_cp, gerg2008_sos,
    'gerg2008_kappa, gerg2008_jtc, flash_tp, phase
    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008(<[In], Out> ByVal x21 As Double(),
                               ByRef p As Double,
                               ByRef T As Double,
                               ByRef IPhase As Short,
                               ByRef check As Short,
                               <[In], Out> ByVal res11 As Double(),
                               <[In], Out> ByVal xi_conv As Double(),
                               <[In], Out> ByVal Err11 As Short())

    End Sub

    ''' <summary>
    ''' The ten single-property entry points share this signature. Unlike gerg2008, res and Err are
    ''' single ByRef values, so the native routine writes one double and one short through the
    ''' addresses it receives. The Calc methods pass one element of their 11-element arrays here,
    ''' and that choice decides which slot the result lands in. Arrays are passed ByVal with In and
    ''' Out, so the native side fills the caller's own buffers; the Calc methods size xi_conv at 21
    ''' elements.
    ''' </summary>
    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_z", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_Z(<[In], Out> ByVal x21 As Double(),
                                 ByRef p As Double,
                                 ByRef T As Double,
                                 ByRef IPhase As Short,
                                 ByRef check As Short,
                                 <[In], Out> ByRef res As Double,
                                 <[In], Out> ByVal xi_conv As Double(),
                                 <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_k", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_K(<[In], Out> ByVal x21 As Double(),
                                 ByRef p As Double,
                                 ByRef T As Double,
                                 ByRef IPhase As Short,
                                 ByRef check As Short,
                                 <[In], Out> ByRef res As Double,
                                 <[In], Out> ByVal xi_conv As Double(),
                                 <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_rho", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_Rho(<[In], Out> ByVal x21 As Double(),
                                   ByRef p As Double,
                                   ByRef T As Double,
                                   ByRef IPhase As Short,
                                   ByRef check As Short,
                                   <[In], Out> ByRef res As Double,
                                   <[In], Out> ByVal xi_conv As Double(),
                                   <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_u", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_u(<[In], Out> ByVal x21 As Double(),
                                 ByRef p As Double,
                                 ByRef T As Double,
                                 ByRef IPhase As Short,
                                 ByRef check As Short,
                                 <[In], Out> ByRef res As Double,
                                 <[In], Out> ByVal xi_conv As Double(),
                                 <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_h", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_h(<[In], Out> ByVal x21 As Double(),
                                 ByRef p As Double,
                                 ByRef T As Double,
                                 ByRef IPhase As Short,
                                 ByRef check As Short,
                                 <[In], Out> ByRef res As Double,
                                 <[In], Out> ByVal xi_conv As Double(),
                                 <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_s", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_s(<[In], Out> ByVal x21 As Double(),
                                 ByRef p As Double,
                                 ByRef T As Double,
                                 ByRef IPhase As Short,
                                 ByRef check As Short,
                                 <[In], Out> ByRef res As Double,
                                 <[In], Out> ByVal xi_conv As Double(),
                                 <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_cv", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_cv(<[In], Out> ByVal x21 As Double(),
                                  ByRef p As Double,
                                  ByRef T As Double,
                                  ByRef IPhase As Short,
                                  ByRef check As Short,
                                  <[In], Out> ByRef res As Double,
                                  <[In], Out> ByVal xi_conv As Double(),
                                  <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_cp", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_cp(<[In], Out> ByVal x21 As Double(),
                                  ByRef p As Double,
                                  ByRef T As Double,
                                  ByRef IPhase As Short,
                                  ByRef check As Short,
                                  <[In], Out> ByRef res As Double,
                                  <[In], Out> ByVal xi_conv As Double(),
                                  <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_sos", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_SOS(<[In], Out> ByVal x21 As Double(),
                                   ByRef p As Double,
                                   ByRef T As Double,
                                   ByRef IPhase As Short,
                                   ByRef check As Short,
                                   <[In], Out> ByRef res As Double,
                                   <[In], Out> ByVal xi_conv As Double(),
                                   <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_kappa", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_kappa(<[In], Out> ByVal x21 As Double(),
                                     ByRef p As Double,
                                     ByRef T As Double,
                                     ByRef IPhase As Short,
                                     ByRef check As Short,
                                     <[In], Out> ByRef res As Double,
                                     <[In], Out> ByVal xi_conv As Double(),
                                     <[In], Out> ByRef Err As Short)

    End Sub

    <DllImport("Mod_GERG2008.dll", EntryPoint:="gerg2008_jtc", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GERG2008_JTC(<[In], Out> ByVal x21 As Double(),
                                   ByRef p As Double,
                                   ByRef T As Double,
                                   ByRef IPhase As Short,
                                   ByRef check As Short,
                                   <[In], Out> ByRef res As Double,
                                   <[In], Out> ByVal xi_conv As Double(),
                                   <[In], Out> ByRef Err As Short)

    End Sub


    ' Routines of Flash-calculation

    ' Definition of the exernal DLL functions
    '  Subroutine flash_tp
    <DllImport("Mod_GERG2008.dll", EntryPoint:="flash_tp", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub Flash_TP(<[In], Out> ByVal x21 As Double(),
                               ByRef p As Double,
                               ByRef T As Double,
                               ByRef check As Short,
                               <[In], Out> ByVal Res3 As Double(),
                               <[In], Out> ByVal x_liq21 As Double(),
                               <[In], Out> ByVal x_vap21 As Double(),
                               <[In], Out> ByVal xi_conv As Double(),
                               ByRef Err As Short)

    End Sub

    ' Routines of Phase envelope

    ' Definition of the external DLL functions
    '  Subroutine phase
    <DllImport("Mod_GERG2008.dll", EntryPoint:="phase", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub Phase(<[In], Out> ByVal xp_21 As Double(),
                            ByRef ptab As Double,
                            ByRef Ttab As Double,
                            ByRef PIniIn As Double,
                            ByRef PMaxIn As Double,
                            ByRef TMinIn As Double,
                            ByRef StepIn As Double,
                            ByRef FracIn As Double,
                            ByRef check As Short,
                            <[In], Out> ByVal TParr As Double(,),
                            ByRef ZeilenAnzahl As Short,
                            <[In], Out> ByVal Res8 As Double(),
                            <[In], Out> ByVal xi_conv As Double(),
                            <[In], Out> ByVal Err8 As Short())

    End Sub


    ' Main calculation

    Private Function Licensed(xi As IGan) As Boolean

        ' Decides from the application's Gerg2008 license state whether a native call may run. A
        ' valid license allows every gas, demo mode leaves the decision to IsDemoGan for this
        ' particular gas, and any other state refuses. A refusal sends the calling method to
        ' SetAllErrorsToNoLicense.
        Select Case Application.LicenseHandler.Lic_Gerg2008
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Runs the full gerg2008 routine, which fills all eleven result and error slots in one call.
    ''' The single-property methods below fill one slot each. After this method returns, Z through
    ''' JThom all read values from the same run.
    ''' </summary>
    Public Sub Calc_Gerg08(gan As Object,
                           p As Double,
                           T As Double,
                           IPhase As Short,
                           check As Short) Implements IGerg2008.Calc_Gerg08

        ' Late-bound callers pass Object. Anything that is not an IGan, including Nothing, is
        ' rejected before any stored state changes, so the results of the previous run stay
        ' readable.
        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        ' VB upper bounds are inclusive, so res and Err get 11 elements, matching res11 and Err11,
        ' and g_conv21 gets 21. All start zeroed, so any slot the native routine does not write
        ' keeps 0.
        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)


        ' Licensed reads the license state again on every call, so a change in license takes
        ' effect at the next calculation.
        If Licensed(xi) Then
            ' The lock is shared across all instances, so no two Calc methods run a native routine
            ' at the same time, whichever object they are called on.
            SyncLock [Lock]

                ' p, T, IPhase and check are this method's own ByVal parameters. Any value the
                ' native routine writes back through their addresses therefore stays local and
                ' does not reach the caller.
                GERG2008(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                         p:=p,
                         T:=T,
                         IPhase:=IPhase,
                         check:=check,
                         res11:=res,
                         xi_conv:=g_conv21,
                         Err11:=Err)
            End SyncLock

        Else
            ' No native call happens here. Err is pointed at the 11-element array that
            ' SetAllErrorsToNoLicense has just filled with 6, while res and g_conv21 stay all
            ' zeros. As a result, every property slot reports the value 0 with error 6.
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        ' InsertFirstElement puts a 0 in front so the stored arrays index from 1. For example,
        ' res(0) becomes _Main_res11(1), which Z reads, and res(10) becomes _Main_res11(11), which
        ' JThom reads. Every call replaces all three arrays, so values from earlier runs are lost
        ' even in slots this run did not fill.
        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Computes only the first property. The native routine writes res(0) and Err(0), which become
    ''' slot 1 after padding and are read by Z. The other ten slots are stored as 0 with error 0,
    ''' overwriting whatever an earlier call left there.
    ''' </summary>
    Public Sub Calc_Gerg08_Z(gan As Object,
                             p As Double,
                             T As Double,
                             IPhase As Short,
                             check As Short) Implements IGerg2008.Calc_Gerg08_Z

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                ' res(0) and Err(0) are passed by reference, so the native routine writes straight
                ' into these array elements rather than into temporaries.
                GERG2008_Z(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                           p:=p,
                           T:=T,
                           IPhase:=IPhase,
                           check:=check,
                           res:=res(0),
                           xi_conv:=g_conv21,
                           Err:=Err(0))
            End SyncLock

        Else
            ' In the unlicensed case, all eleven slots report error 6 afterwards, not only slot 1.
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Follows the same pattern as Calc_Gerg08_Z with array index 1. After padding, res(1) and
    ''' Err(1) become _Main_res11(2) and _Main_Err11(2), which the K property reads.
    ''' </summary>
    Public Sub Calc_Gerg08_K(gan As Object,
                             p As Double,
                             T As Double,
                             IPhase As Short,
                             check As Short) Implements IGerg2008.Calc_Gerg08_K

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                ' Only res(1) and Err(1) are exposed to the native call; the rest of both arrays
                ' stays 0.
                GERG2008_K(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                           p:=p,
                           T:=T,
                           IPhase:=IPhase,
                           check:=check,
                           res:=res(1),
                           xi_conv:=g_conv21,
                           Err:=Err(1))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Fills array index 2, stored as slot 3 and read by Rho. For example, a value written to
    ''' res(2) is returned by Prop11(3) together with the code the routine wrote to Err(2).
    ''' </summary>
    Public Sub Calc_Gerg08_Rho(gan As Object,
                               p As Double,
                               T As Double,
                               IPhase As Short,
                               check As Short) Implements IGerg2008.Calc_Gerg08_Rho

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)


        ' The branches differ only in where Err comes from; both end by rewriting all three stored
        ' arrays.
        If Licensed(xi) Then
            SyncLock [Lock]

                GERG2008_Rho(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                             p:=p,
                             T:=T,
                             IPhase:=IPhase,
                             check:=check,
                             res:=res(2),
                             xi_conv:=g_conv21,
                             Err:=Err(2))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Fills array index 3, which padding turns into slot 4, read by the u property.
    ''' </summary>
    Public Sub Calc_Gerg08_u(gan As Object,
                             p As Double,
                             T As Double,
                             IPhase As Short,
                             check As Short) Implements IGerg2008.Calc_Gerg08_u

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                GERG2008_u(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                           p:=p,
                           T:=T,
                           IPhase:=IPhase,
                           check:=check,
                           res:=res(3),
                           xi_conv:=g_conv21,
                           Err:=Err(3))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)
    End Sub

    ''' <summary>
    ''' Fills array index 4, which padding turns into slot 5, read by the h property.
    ''' </summary>
    Public Sub Calc_Gerg08_h(gan As Object,
                             p As Double,
                             T As Double,
                             IPhase As Short,
                             check As Short) Implements IGerg2008.Calc_Gerg08_h

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then

            SyncLock [Lock]

                GERG2008_h(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                           p:=p,
                           T:=T,
                           IPhase:=IPhase,
                           check:=check,
                           res:=res(4),
                           xi_conv:=g_conv21,
                           Err:=Err(4))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)
    End Sub


    ''' <summary>
    ''' Fills array index 5, which padding turns into slot 6, read by the s property.
    ''' </summary>
    Public Sub Calc_Gerg08_s(gan As Object,
                             p As Double,
                             T As Double,
                             IPhase As Short,
                             check As Short) Implements IGerg2008.Calc_Gerg08_s


        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]


                GERG2008_s(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                           p:=p,
                           T:=T,
                           IPhase:=IPhase,
                           check:=check,
                           res:=res(5),
                           xi_conv:=g_conv21,
                           Err:=Err(5))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Fills array index 6, which padding turns into slot 7, read by the cv property.
    ''' </summary>
    Public Sub Calc_Gerg08_cv(gan As Object,
                              p As Double,
                              T As Double,
                              IPhase As Short,
                              check As Short) Implements IGerg2008.Calc_Gerg08_cv

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                GERG2008_cv(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                            p:=p,
                            T:=T,
                            IPhase:=IPhase,
                            check:=check,
                            res:=res(6),
                            xi_conv:=g_conv21,
                            Err:=Err(6))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Fills array index 7, which padding turns into slot 8, read by the cp property.
    ''' </summary>
    Public Sub Calc_Gerg08_cp(gan As Object,
                              p As Double,
                              T As Double,
                              IPhase As Short,
                              check As Short) Implements IGerg2008.Calc_Gerg08_cp

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                GERG2008_cp(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                            p:=p,
                            T:=T,
                            IPhase:=IPhase,
                            check:=check,
                            res:=res(7),
                            xi_conv:=g_conv21,
                            Err:=Err(7))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)
    End Sub

    ''' <summary>
    ''' Fills array index 8, which padding turns into slot 9. The property that reads it is named w,
    ''' not SOS.
    ''' </summary>
    Public Sub Calc_Gerg08_SOS(gan As Object,
                               p As Double,
                               T As Double,
                               IPhase As Short,
                               check As Short) Implements IGerg2008.Calc_Gerg08_SOS

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                GERG2008_SOS(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                             p:=p,
                             T:=T,
                             IPhase:=IPhase,
                             check:=check,
                             res:=res(8),
                             xi_conv:=g_conv21,
                             Err:=Err(8))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)
        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)
        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Fills array index 9, which padding turns into slot 10, read by the kappa property.
    ''' </summary>
    Public Sub Calc_Gerg08_Kappa(gan As Object,
                                 p As Double,
                                 T As Double,
                                 IPhase As Short,
                                 check As Short) Implements IGerg2008.Calc_Gerg08_Kappa

        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                GERG2008_kappa(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                               p:=p,
                               T:=T,
                               IPhase:=IPhase,
                               check:=check,
                               res:=res(9),
                               xi_conv:=g_conv21,
                               Err:=Err(9))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)

    End Sub

    ''' <summary>
    ''' Fills array index 10, the last element, which padding turns into slot 11, read by JThom.
    ''' </summary>
    Public Sub Calc_Gerg08_JTC(gan As Object,
                               p As Double,
                               T As Double,
                               IPhase As Short,
                               check As Short) Implements IGerg2008.Calc_Gerg08_JTC


        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        Dim res(10) As Double ' Array for results
        Dim g_conv21(20) As Double ' Array for converted mol-components
        Dim Err As Short()

        ReDim Err(10)

        If Licensed(xi) Then
            SyncLock [Lock]

                GERG2008_JTC(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                             p:=p,
                             T:=T,
                             IPhase:=IPhase,
                             check:=check,
                             res:=res(10),
                             xi_conv:=g_conv21,
                             Err:=Err(10))
            End SyncLock

        Else
            SetAllErrorsToNoLicense()
            Err = _Main_Err11
        End If

        _Main_res11 = HelperFunctions.InsertFirstElement(0.0, res)

        _Main_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)

        _Main_Err11 = HelperFunctions.InsertFirstElement(0S, Err)
    End Sub

    ' Main calculation

    Public Sub Calc_FLASH(gan As Object,
                          p As Double,
                          T As Double,
                          check As Short) Implements IGerg2008.Calc_FLASH


        ' Runs the two-phase flash at the given p and T. It stores three results and the liquid,
        ' vapour and converted compositions, all paired with one shared error code.
        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        ' Res3 has 3 elements and each composition has 21. All start at 0, so an unlicensed call
        ' stores zeros.
        Dim Res3(2) As Double ' Array for results
        Dim g_liq21(20) As Double
        Dim g_vap21(20) As Double
        Dim g_conv21(20) As Double ' Array for converted mol - components

        If Licensed(xi) Then
            SyncLock [Lock]

                ' The error code goes by reference straight into the _Flash_ErrNo field. It is
                ' therefore neither padded nor held in an array, and every flash getter reports
                ' this one code.
                Flash_TP(x21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                         p:=p,
                         T:=T,
                         check:=check,
                         Res3:=Res3,
                         x_liq21:=g_liq21,
                         x_vap21:=g_vap21,
                         xi_conv:=g_conv21,
                         Err:=_Flash_ErrNo)
            End SyncLock

        Else
            ' Besides setting _Flash_ErrNo to 6, SetAllErrorsToNoLicense also replaces the main
            ' and phase error arrays. An unlicensed flash call therefore turns their stored error
            ' codes to 6 as well.
            SetAllErrorsToNoLicense()
        End If

        ' After padding, Res3(0) is read by F_vap at index 1 and Res3(2) by PHLC at index 3.
        _Flash_Res3 = HelperFunctions.InsertFirstElement(0.0, Res3)

        ' The three compositions are padded like the main arrays, so component i of 21 sits at
        ' index i.
        _Flash_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)
        _Flash_g_liq21 = HelperFunctions.InsertFirstElement(0.0, g_liq21)
        _Flash_g_vap21 = HelperFunctions.InsertFirstElement(0.0, g_vap21)

    End Sub

    ' Main calculation

    Public Sub Calc_PHASE(gan As Object,
                          ptab As Double,
                          Ttab As Double,
                          Frac As Double,
                          [Step] As Double,
                          TMin As Double,
                          PMax As Double,
                          PIni As Double,
                          check As Short) Implements IGerg2008.Calc_PHASE

        ' Computes the phase envelope table together with eight scalar results for the gas.
        ' Everything is stored in the _Phase_ fields.
        Dim xi As IGan = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", NameOf(gan))

        ' TParr is 24 by 200. The native routine fills it and reports in _Phase_RowsCount how many
        ' of the 200 rows it used. Res8 and Err8 hold 8 values each.
        Dim TParr(23, 199) As Double
        Dim Res8(7) As Double
        Dim g_conv21(20) As Double
        Dim Err8(7) As Short

        If Licensed(xi) Then
            SyncLock [Lock]

                ' Named arguments map this method's parameters onto the native order, which
                ' differs. Calc_PHASE receives Frac, Step, TMin, PMax, PIni, while phase expects
                ' PIniIn, PMaxIn, TMinIn, StepIn, FracIn. ZeilenAnzahl writes directly into
                ' _Phase_RowsCount.
                Phase(xp_21:=HelperFunctions.DropFirstElemet(xi.To21Components),
                      ptab:=ptab,
                      Ttab:=Ttab,
                      PIniIn:=PIni,
                      PMaxIn:=PMax,
                      TMinIn:=TMin,
                      StepIn:=[Step],
                      FracIn:=Frac,
                      check:=check,
                      TParr:=TParr,
                      ZeilenAnzahl:=_Phase_RowsCount,
                      Res8:=Res8,
                      xi_conv:=g_conv21,
                      Err8:=Err8)

            End SyncLock

        Else
            ' Err8 takes the 8-element array of 6 from SetAllErrorsToNoLicense. TParr stays zero
            ' and _Phase_RowsCount keeps whatever count the last native run set.
            SetAllErrorsToNoLicense()
            Err8 = _Phase_Err8
        End If

        ' Res8 and Err8 get a leading 0, so Dew_T through Crit_p read indices 1 to 8. TParr is
        ' stored as is, indexed from 0, and Phase_Env and Phase_Env_Excel account for that.
        _Phase_Res8 = HelperFunctions.InsertFirstElement(0.0, Res8)

        _Phase_Err8 = HelperFunctions.InsertFirstElement(0S, Err8)
        _Phase_g_conv21 = HelperFunctions.InsertFirstElement(0.0, g_conv21)
        _Phase_TParr = TParr

    End Sub

    ''' <summary>
    ''' ReDim creates fresh zeroed arrays at the unpadded sizes, 11 and 8 elements, because the Calc
    ''' methods pad them afterwards just like native output. The flash code is a scalar, so it is
    ''' simply assigned.
    ''' </summary>
    Private Sub SetAllErrorsToNoLicense()
        ReDim _Main_Err11(10)
        ReDim _Phase_Err8(7)
        ' Every main slot gets 6; padding later adds a slot 0 holding 0.
        For i = 0 To _Main_Err11.Length - 1
            _Main_Err11(i) = 6
        Next
        _Flash_ErrNo = 6
        For i = 0 To _Phase_Err8.Length - 1
            _Phase_Err8(i) = 6
        Next
    End Sub

    ''' <summary>
    ''' The main fields start at padded sizes, 12 and 22 elements, so the getters work before the
    ''' first calculation and return 0 with error code 0.
    ''' </summary>
    Private _Main_res11 As Double() = New Double(11) {}
    Private _Main_g_conv21 As Double() = New Double(21) {}
    Private _Main_Err11 As Short() = New Short(11) {}

    ''' <summary>
    ''' Index 1 to 11 selects a property; index 0 is the padding slot, and an index above 11 throws
    ''' IndexOutOfRangeException. The value is passed with its own error code to
    ''' ErrorMessage.MessageToCell, which decides what the caller sees.
    ''' </summary>
    Public ReadOnly Property Prop11(i As Integer) As Object Implements IGerg2008.Prop11
        Get
            Return ErrorMessage.MessageToCell(_Main_res11(i), _Main_Err11(i))
        End Get
    End Property

    ''' <summary>
    ''' Slot 1, filled from res(0) by Calc_Gerg08 or Calc_Gerg08_Z.
    ''' </summary>
    Public ReadOnly Property Z As Object Implements IGerg2008.Z
        Get
            Return Prop11(1)
        End Get
    End Property

    Public ReadOnly Property K As Object Implements IGerg2008.K
        Get
            Return Prop11(2)
        End Get
    End Property

    Public ReadOnly Property Rho As Object Implements IGerg2008.Rho
        Get
            Return Prop11(3)
        End Get
    End Property

    Public ReadOnly Property u As Object Implements IGerg2008.u
        Get
            Return Prop11(4)
        End Get
    End Property

    Public ReadOnly Property h As Object Implements IGerg2008.h
        Get
            Return Prop11(5)
        End Get
    End Property

    Public ReadOnly Property s As Object Implements IGerg2008.s
        Get
            Return Prop11(6)
        End Get
    End Property

    Public ReadOnly Property cv As Object Implements IGerg2008.cv
        Get
            Return Prop11(7)
        End Get
    End Property

    Public ReadOnly Property cp As Object Implements IGerg2008.cp
        Get
            Return Prop11(8)
        End Get
    End Property

    ''' <summary>
    ''' Slot 9 is written by Calc_Gerg08_SOS through res(8), so this property and that method use
    ''' different names for the same slot.
    ''' </summary>
    Public ReadOnly Property w As Object Implements IGerg2008.w
        Get
            Return Prop11(9)
        End Get
    End Property

    Public ReadOnly Property kappa As Object Implements IGerg2008.kappa
        Get
            Return Prop11(10)
        End Get
    End Property

    ''' <summary>
    ''' Slot 11, the last one, filled from res(10) by Calc_Gerg08 or Calc_Gerg08_JTC.
    ''' </summary>
    Public ReadOnly Property JThom As Object Implements IGerg2008.JThom
        Get
            Return Prop11(11)
        End Get
    End Property

    ''' <summary>
    ''' Returns the raw error code without going through MessageToCell. Indices follow the same 1 to
    ''' 11 layout as Prop11.
    ''' </summary>
    Public ReadOnly Property Gerg08_Err(i As Integer) As Integer Implements IGerg2008.Gerg08_Err
        Get
            Return _Main_Err11(i)
        End Get
    End Property

    ''' <summary>
    ''' Builds a new IGan on every read from the padded converted components of the last main
    ''' calculation. After an unlicensed run these are all zeros.
    ''' </summary>
    Public ReadOnly Property Gerg08_ConvertedGan As IGan Implements IGerg2008.Gerg08_ConvertedGan
        Get
            Return Application.CreateGanFromComponents(_Main_g_conv21)
        End Get
    End Property


    ''' <summary>
    ''' The flash fields start at padded sizes, 4 for the results and 22 for each composition, so
    ''' the getters work before Calc_FLASH runs.
    ''' </summary>
    Private _Flash_Res3 As Double() = New Double(3) {}
    Private _Flash_g_liq21 As Double() = New Double(21) {}
    Private _Flash_g_vap21 As Double() = New Double(21) {}
    Private _Flash_g_conv21 As Double() = New Double(21) {}
    Private _Flash_ErrNo As Short

    ''' <summary>
    ''' i runs from 1 to 21 over the components. Each component reports the single flash error code
    ''' rather than a code of its own.
    ''' </summary>
    Public ReadOnly Property x21_liq(i As Integer) As Object Implements IGerg2008.x21_liq
        Get
            Return ErrorMessage.MessageToCell(_Flash_g_liq21(i), _Flash_ErrNo)
        End Get
    End Property


    Public ReadOnly Property x21_vap(i As Integer) As Object Implements IGerg2008.x21_vap
        Get
            Return ErrorMessage.MessageToCell(_Flash_g_vap21(i), _Flash_ErrNo)
        End Get
    End Property

    ''' <summary>
    ''' Index 1 holds Res3(0) from the native flash.
    ''' </summary>
    Public ReadOnly Property F_vap As Object Implements IGerg2008.F_vap
        Get
            Return ErrorMessage.MessageToCell(_Flash_Res3(1), _Flash_ErrNo)
        End Get
    End Property

    ''' <summary>
    ''' Index 3 holds Res3(2), the last of the three native results.
    ''' </summary>
    Public ReadOnly Property PHLC As Object Implements IGerg2008.PHLC
        Get
            Return ErrorMessage.MessageToCell(_Flash_Res3(3), _Flash_ErrNo)
        End Get
    End Property

    ''' <summary>
    ''' Raw flash code. It is 6 after an unlicensed call to any Calc method, because
    ''' SetAllErrorsToNoLicense always assigns it.
    ''' </summary>
    Public ReadOnly Property Flash_Err As Integer Implements IGerg2008.Flash_Err
        Get
            Return _Flash_ErrNo
        End Get
    End Property


    ''' <summary>
    ''' Builds a new IGan from the converted components of the last flash run.
    ''' </summary>
    Public ReadOnly Property Flash_gan_conv21 As IGan Implements IGerg2008.Flash_gan_conv21
        Get
            Return Application.CreateGanFromComponents(_Flash_g_conv21)
        End Get
    End Property

    ''' <summary>
    ''' _Phase_Res8 and _Phase_Err8 start at padded size 9. _Phase_TParr starts as a 1 by 1 array
    ''' with a row count of 0, so Phase_Env returns an empty table before the first run.
    ''' </summary>
    Private _Phase_Res8 As Double() = New Double(8) {}
    Private _Phase_TParr As Double(,) = New Double(0, 0) {}
    Private _Phase_RowsCount As Short
    Private _Phase_Err8 As Short() = New Short(8) {}
    Private _Phase_g_conv21 As Double() = New Double(21) {}

    ''' <summary>
    ''' Index 1 to 8, each value paired with its own error code, in the same way as Prop11.
    ''' </summary>
    Public ReadOnly Property Phase_Res8(i As Integer) As Object Implements IGerg2008.Phase_Res8
        Get
            Return ErrorMessage.MessageToCell(_Phase_Res8(i), _Phase_Err8(i))
        End Get
    End Property

    ''' <summary>
    ''' Copies all 24 columns but only the first _Phase_RowsCount rows into a fresh array, so the
    ''' caller gets a table sized to the rows the native routine reported. With a count of 0 the
    ''' result is 24 by 0 and the inner loop never runs. The count must stay within the 200 rows of
    ''' TParr.
    ''' </summary>
    Public ReadOnly Property Phase_Env As Double(,) Implements IGerg2008.Phase_Env
        Get
            Dim Tenv As Double(,) = New Double(23, _Phase_RowsCount - 1) {}
            For s As Integer = 0 To 23
                For row As Integer = 0 To _Phase_RowsCount - 1
                    Tenv(s, row) = _Phase_TParr(s, row)
                Next
            Next
            Return Tenv
        End Get
    End Property

    ''' <summary>
    ''' Takes 1-based spreadsheet coordinates, so col 1 and row 1 read _Phase_TParr(0, 0). It does
    ''' not check against the reported row count: after a run, any col up to 24 and row up to 200 is
    ''' readable.
    ''' </summary>
    Public ReadOnly Property Phase_Env_Excel(col As Integer, row As Integer) As Double Implements IGerg2008.Phase_Env_Excel
        Get
            Return _Phase_TParr(col - 1, row - 1)
        End Get
    End Property

    ''' <summary>
    ''' Tells callers how many rows of the envelope table are filled, so they know how far to read
    ''' with Phase_Env_Excel.
    ''' </summary>
    Public ReadOnly Property Phase_Env_RowsCount As Integer Implements IGerg2008.Phase_Env_RowsCount
        Get
            Return _Phase_RowsCount
        End Get
    End Property

    ''' <summary>
    ''' Dew_T through Crit_p map Res8(0) to Res8(7), in order, onto padded indices 1 to 8. Dew_T is
    ''' index 1.
    ''' </summary>
    Public ReadOnly Property Dew_T As Object Implements IGerg2008.Dew_T
        Get
            Return Phase_Res8(1)
        End Get
    End Property

    Public ReadOnly Property Bub_T As Object Implements IGerg2008.Bub_T
        Get
            Return Phase_Res8(2)
        End Get
    End Property

    Public ReadOnly Property Dew_p_h As Object Implements IGerg2008.Dew_p_h
        Get
            Return Phase_Res8(3)
        End Get
    End Property


    Public ReadOnly Property Dew_p_l As Object Implements IGerg2008.Dew_p_l
        Get
            Return Phase_Res8(4)
        End Get
    End Property

    Public ReadOnly Property Max_T As Object Implements IGerg2008.Max_T
        Get
            Return Phase_Res8(5)
        End Get
    End Property

    Public ReadOnly Property Max_p As Object Implements IGerg2008.Max_p
        Get
            Return Phase_Res8(6)
        End Get
    End Property


    Public ReadOnly Property Crit_T As Object Implements IGerg2008.Crit_T
        Get
            Return Phase_Res8(7)
        End Get
    End Property


    ''' <summary>
    ''' Index 8, which holds Res8(7), the last native result.
    ''' </summary>
    Public ReadOnly Property Crit_p As Object Implements IGerg2008.Crit_p
        Get
            Return Phase_Res8(8)
        End Get
    End Property

    ''' <summary>
    ''' Raw phase error code by padded index 1 to 8. Index 0 is the padding slot and is 0 after any
    ''' run.
    ''' </summary>
    Public ReadOnly Property Phase_Err(i As Short) As Integer Implements IGerg2008.Phase_Err
        Get
            Return _Phase_Err8(i)
        End Get
    End Property


    ''' <summary>
    ''' Builds a new IGan from the converted components of the last phase run.
    ''' </summary>
    Public ReadOnly Property Phase_gan_x21conv As IGan Implements IGerg2008.Phase_gan_x21conv
        Get
            Return Application.CreateGanFromComponents(_Phase_g_conv21)
        End Get
    End Property


End Class
