''' <summary>
''' Runs a native orifice flow calculation for a gas analysis and operating data, and exposes each
''' of its results as a named property. calc_Orifice passes the gas as 21 components and checks the
''' license. It then fills an 18-value result buffer and a 21-value converted composition, and
''' shifts both arrays so that values are read from index 1. Every named property goes through
''' Prop18, which pairs one result with the single error code of the run. calc_Orifice has to run
''' before any property is read, since both arrays are Nothing until then.
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
    Friend Class Orifice
    Implements IOrifice
    ''' <summary>
    ''' Runs once before the first instance exists, so the library is loaded before calc_Orifice can
    ''' reach the declared routine.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_Orifice.dll")
    End Sub
    ''' <summary>
    ''' The routine gets its two output arrays without their lengths, so calc_Orifice allocates them
    ''' at fixed sizes before every call.
    ''' </summary>
    Private Declare Sub vOrifice Lib "Mod_Orifice.dll" Alias "orifice" (ByVal x21() As Double, ByRef P As Double, ByRef T As Double, _
                                                                 ByRef delta_P As Double, ByRef d_or_20 As Double, ByRef d_pi_20 As Double, _
                                                                 ByRef expan_or_20 As Double, ByRef expan_pi_20 As Double, _
                                                                 ByRef Tappings As Short, ByRef Check As Short, _
                                                                 ByVal Orifice_res18() As Double, ByVal xpConv21() As Double, _
                                                                 ByRef Err As Short)


    ''' <summary>
    ''' Converted composition from the last run, with the leading slot added; ConvertedGan reads it.
    ''' </summary>
    Private xp_conv21() As Double

    ''' <summary>
    ''' Results of the last run. After the shift, index 0 is the inserted element and indices 1 to
    ''' 18 map to Vn through d_omega.
    ''' </summary>
    Private _Res18() As Double
    ''' <summary>
    ''' One error code for all results: 10 when licensing refuses, otherwise whatever the native
    ''' routine writes.
    ''' </summary>
    Private Orifice_ErrNo As Short

    Private Readonly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub


    ''' <summary>
    ''' Demo mode defers to IsDemoGan for the given gas; Valid accepts every gas, and any other
    ''' state refuses.
    ''' </summary>
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_Orifice
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub calc_Orifice(ByVal gan As Object, ByVal P As Double, ByVal T As Double, _
                            ByVal delta_P As Double, ByVal d_or_20 As Double, ByVal d_pi_20 As Double, _
                            ByVal expan_or_20 As Double, ByVal expan_pi_20 As Double, _
                            ByVal Tappings As Short, ByVal Check As Short) Implements IOrifice.calc_Orifice

        ' The parameter is Object, so a wrong type is rejected here just like Nothing.
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ' Cleared so that each run starts from zero; on the licensed path the native routine then
        ' writes its own code.
        Orifice_ErrNo = 0

        ' Fresh buffers for every run: 18 results (0 to 17) and 21 components (0 to 20). An
        ' unlicensed run leaves them at zero rather than at old values.
        ReDim _Res18(17), xp_conv21(20)

        If Licensed(xi) Then
            ' To21Components supplies the composition, and its first element is dropped before the
            ' call; the outputs are shifted back afterwards.
            Call vOrifice(HelperFunctions.DropFirstElemet(xi.To21Components), P, T, delta_P, d_or_20, d_pi_20, expan_or_20, expan_pi_20, Tappings, Check, _Res18, xp_conv21, Orifice_ErrNo)
        Else
            Orifice_ErrNo = 10
        End If

        ' Both shifts run on both paths, so index 1 always holds the first native value and
        ' Prop18(18) stays in range.
        _Res18 = HelperFunctions.InsertFirstElement(0, _Res18)
        xp_conv21 = HelperFunctions.InsertFirstElement(0, xp_conv21)
    End Sub

    ''' <summary>
    ''' Indices 1 to 18 map to results. Index 0 returns the inserted leading element, and an index
    ''' past the end throws IndexOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property Prop18(ByVal i As Integer) As Object Implements IOrifice.Prop18
        Get
            ' Every result carries the same Orifice_ErrNo, so a single error code marks all
            ' eighteen values.
            Return ErrorMessage.MessageToCell(_Res18(i), Orifice_ErrNo)
        End Get
    End Property

    Public ReadOnly Property Vn() As Object Implements IOrifice.Vn
        Get
            ' The properties below each fix one index: Vn is 1, and each following property adds
            ' 1, up to d_omega at 18.
            Return Prop18(1)
        End Get
    End Property

    Public ReadOnly Property Vb() As Object Implements IOrifice.Vb
        Get
            Return Prop18(2)
        End Get
    End Property

    Public ReadOnly Property QE() As Object Implements IOrifice.QE
        Get
            Return Prop18(3)
        End Get
    End Property

    Public ReadOnly Property Re() As Object Implements IOrifice.Re
        Get
            Return Prop18(4)
        End Get
    End Property

    Public ReadOnly Property C() As Object Implements IOrifice.C
        Get
            Return Prop18(5)
        End Get
    End Property

    Public ReadOnly Property e() As Object Implements IOrifice.e
        Get
            Return Prop18(6)
        End Get
    End Property

    Public ReadOnly Property d_Or() As Object Implements IOrifice.d_Or
        Get
            Return Prop18(7)
        End Get
    End Property

    Public ReadOnly Property D_Pi() As Object Implements IOrifice.D_Pi
        Get
            Return Prop18(8)
        End Get
    End Property

    Public ReadOnly Property beta() As Object Implements IOrifice.beta
        Get
            Return Prop18(9)
        End Get
    End Property

    Public ReadOnly Property K() As Object Implements IOrifice.K
        Get
            Return Prop18(10)
        End Get
    End Property

    Public ReadOnly Property kappa() As Object Implements IOrifice.kappa
        Get
            Return Prop18(11)
        End Get
    End Property

    Public ReadOnly Property JThom() As Object Implements IOrifice.JThom
        Get
            Return Prop18(12)
        End Get
    End Property

    Public ReadOnly Property DynVis() As Object Implements IOrifice.DynVis
        Get
            Return Prop18(13)
        End Get
    End Property

    Public ReadOnly Property Rho_n() As Object Implements IOrifice.Rho_n
        Get
            Return Prop18(14)
        End Get
    End Property

    Public ReadOnly Property Rho_20() As Object Implements IOrifice.Rho_20
        Get
            Return Prop18(15)
        End Get
    End Property

    Public ReadOnly Property Rho() As Object Implements IOrifice.Rho
        Get
            Return Prop18(16)
        End Get
    End Property

    Public ReadOnly Property T_cor() As Object Implements IOrifice.T_cor
        Get
            Return Prop18(17)
        End Get
    End Property

    Public ReadOnly Property d_omega() As Object Implements IOrifice.d_omega
        Get
            Return Prop18(18)
        End Get
    End Property

    ''' <summary>
    ''' The raw code, without the cell conversion the result properties apply.
    ''' </summary>
    Public ReadOnly Property Err() As Integer Implements IOrifice.Err
        Get
            Return Orifice_ErrNo
        End Get
    End Property
    ''' <summary>
    ''' Built from xp_conv21 of the last calc_Orifice; after an unlicensed run, that array holds
    ''' only zeros.
    ''' </summary>
    Public ReadOnly Property ConvertedGan As IGan Implements IOrifice.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(xp_conv21)
        End Get
    End Property

End Class
