''' <summary>
''' Computes methane numbers for a gas by three routes through two native libraries: from a
''' 21-component analysis, from heating value, standard density and CO2, and from a gas analysis
''' passed to a second library together with nitrogen and C5+ correction flags. Each Calc method
''' fills private result and error fields. The read-only properties then pair a result with its
''' error code through ErrorMessage.MessageToCell. Both component routes write the shared x_conv, so
''' ConvertedGan returns the composition from whichever of them ran last. A Calc method must run
''' before its property is read.
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
    Friend Class MNumber
    Implements IMNumber
    ''' <summary>
    ''' Runs once, before the first instance is created, so both native libraries are loaded before
    ''' any routine declared below is called.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_MNumber.dll")
        LibraryLoader.Load("Mod_MNumberEN.dll")
    End Sub
    ''' <summary>
    ''' Shared by all instances, and every native call in this class runs under it, so no two
    ''' instances are inside either library at the same time.
    ''' </summary>
    Private Shared Lock As New Object()
    ''' <summary>
    ''' The native routine receives arrays as buffers to write into and ByRef scalars for results
    ''' and the error code, with no length argument, so the callers size each array before the call.
    ''' </summary>
    Private Declare Sub Methanz2 Lib "Mod_MNumberEN.dll" Alias "methanz2" (ByVal x58() As Double, ByRef intN2_Cor As Integer, _
                                                                           ByRef intC5p_Cor As Integer, ByRef intCheck As Integer, _
                                                                           ByRef dblRes As Double, ByVal dblxp_conv58() As Double, _
                                                                           ByRef intErr As Short)

    Private Declare Sub vMethanzX21 Lib "Mod_MNumber.dll" Alias "methanz_x21" (ByVal x21() As Double, ByRef check As Short, _
                                                                               ByRef MZahl As Double, ByVal x_conv21() As Double, _
                                                                               ByRef Err As Short)
    ''' <summary>
    ''' Takes only scalars, so Calc_MN_RG_s needs no array sizing or shifting.
    ''' </summary>
    Private Declare Sub vMZ_s Lib "Mod_MNumber.dll" Alias "mz_s" (ByRef Hs As Double, ByRef Rho_n As Double, _
                                                                  ByRef x_CO2 As Double, ByRef check As Short, _
                                                                  ByRef MZahl As Double, ByRef Err As Short)

    ''' <summary>
    ''' Last result of each route. An unlicensed call leaves the previous value here but sets the
    ''' error field, and the properties pass both to MessageToCell.
    ''' </summary>
    Private d_MN_RG_s As Double
    Private d_MN_RG_x21 As Double
    Private d_MN_EN As Double

    ''' <summary>
    ''' Written by the native routines through ByRef, or set to 5 when licensing refuses the call.
    ''' </summary>
    Private err_MN_RG_x21 As Short
    Private err_MN_RG_s As Short
    Private err_MN_EN As Short

    ''' <summary>
    ''' Converted composition from the last component-based run, with a leading element added after
    ''' the call; Calc_MN_RG_x21 and Calc_MN_EN both replace it.
    ''' </summary>
    Private x_conv() As Double

    Private Readonly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub

    ''' <summary>
    ''' Demo licenses accept only the exact demo inputs, compared with = on Doubles: 42.856, 0.83363
    ''' and 1.91 pass, while 42.8561 for Hs returns False. Valid accepts everything, and any other
    ''' state refuses.
    ''' </summary>
    Private Function Licensed(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double) As Boolean
        Select Case Application.LicenseHandler.Lic_MethaneNumber
            Case LicenseState.Demo
                Return Hs = 42.856 AndAlso Rho_n = 0.83363 AndAlso x_CO2 = 1.91
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' The same license switch for composition input; in demo mode LicenseHandler.IsDemoGan
    ''' decides.
    ''' </summary>
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_MethaneNumber
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Converts a gan built from the argument's components to 21 components and passes that to
    ''' methanz_x21; licensing is judged on the argument as given, before conversion.
    ''' </summary>
    Public Sub Calc_MN_RG_x21(ByVal gan As Object, ByVal check As Short) Implements IMNumber.Calc_MN_RG_x21
        ' The parameter is Object, so a wrong type or Nothing is rejected here with
        ' ArgumentException before any native call.
        Dim x21_gan = TryCast(gan, IGan)
        If x21_gan Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ' A fresh 21-element buffer (indices 0 to 20) for the routine to fill; reallocating also
        ' clears an earlier run's values, so an unlicensed run yields zeros.
        ReDim x_conv(20)

        ' Conversion runs on a new gan created from the argument's component array, not on the
        ' argument object itself.
        Dim xi = Application.CreateGanFromComponents(x21_gan.ToArray)
        xi.ConvertTo21Components()
        If Licensed(x21_gan) Then
            SyncLock Lock
                ' Index 0 of the gan array is dropped before the call, and the end of this method
                ' adds a leading element back to the output, so readers index the result from 1.
                Call vMethanzX21(HelperFunctions.DropFirstElemet(xi.ToArray), check, d_MN_RG_x21, x_conv, err_MN_RG_x21)
            End SyncLock
        Else
            ' No native call is made; only the refusal code is set, and d_MN_RG_x21 keeps its
            ' previous value.
            err_MN_RG_x21 = 5
        End If

        ' Runs on both paths, so ConvertedGan always sees x_conv with its leading slot.
        x_conv = HelperFunctions.InsertFirstElement(0, x_conv)
    End Sub
    Public Sub Calc_MN_RG_s(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal check As Short) Implements IMNumber.Calc_MN_RG_s
        If Licensed(Hs, Rho_n, x_CO2) Then
            SyncLock Lock
                vMZ_s(Hs, Rho_n, x_CO2, check, d_MN_RG_s, err_MN_RG_s)
            End SyncLock
        Else
            err_MN_RG_s = 5
        End If
    End Sub
    ''' <summary>
    ''' Sends the analysis as given, without a 21-component conversion, together with the nitrogen
    ''' and C5+ flags; the converted composition comes back in a larger buffer.
    ''' </summary>
    Public Sub Calc_MN_EN(ByVal gan As Object, ByVal correctionNitrogen As Short, ByVal correctionC5Plus As Short, ByVal check As Short) Implements IMNumber.Calc_MN_EN
        Dim x19_gan = TryCast(gan, IGan)
        If x19_gan Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ' 58 elements (0 to 57), replacing any 21-element x_conv left by Calc_MN_RG_x21.
        ReDim x_conv(57)
        If Licensed(x19_gan) Then
            SyncLock Lock
                Methanz2(HelperFunctions.DropFirstElemet(x19_gan.ToArray), correctionNitrogen, correctionC5Plus, check, d_MN_EN, x_conv, err_MN_EN)
            End SyncLock
        Else
            err_MN_EN = 5
        End If

        x_conv = HelperFunctions.InsertFirstElement(0, x_conv)
    End Sub

    Public ReadOnly Property MN_RG_x21 As Object Implements IMNumber.MN_RG_x21
        Get
            ' Combines the value with its error code; MessageToCell decides what is returned for a
            ' nonzero code.
            Return ErrorMessage.MessageToCell(Me.d_MN_RG_x21, Me.err_MN_RG_x21)
        End Get
    End Property
    ''' <summary>
    ''' The raw code, for callers that branch on it instead of on the cell value.
    ''' </summary>
    Public ReadOnly Property Err_RG_x21() As Integer Implements IMNumber.Err_RG_x21
        Get
            Return Me.err_MN_RG_x21
        End Get
    End Property
    Public ReadOnly Property MN_RG_s As Object Implements IMNumber.MN_RG_s
        Get
            Return ErrorMessage.MessageToCell(Me.d_MN_RG_s, Me.err_MN_RG_s)
        End Get
    End Property
    Public ReadOnly Property Err_RG_s() As Integer Implements IMNumber.Err_RG_s
        Get
            Return Me.err_MN_RG_s
        End Get
    End Property

    Public ReadOnly Property MN_EN As Object Implements IMNumber.MN_EN
        Get
            Return ErrorMessage.MessageToCell(Me.d_MN_EN, Me.err_MN_EN)
        End Get
    End Property
    Public ReadOnly Property Err_EN() As Integer Implements IMNumber.Err_EN
        Get
            Return Me.err_MN_EN
        End Get
    End Property
    ''' <summary>
    ''' Built from x_conv as left by the last Calc_MN_RG_x21 or Calc_MN_EN; Calc_MN_RG_s never
    ''' changes it.
    ''' </summary>
    Public ReadOnly Property ConvertedGan As IGan Implements IMNumber.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(x_conv)
        End Get
    End Property
End Class
