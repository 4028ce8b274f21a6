''' <summary>
''' Computes three transport results for a 21-component gas through a native library, either from
''' pressure and temperature or from density and temperature. Each route keeps its own result array
''' and error code and is read through its own three properties. Both routes overwrite the shared
''' converted composition xf_21, so ConvertedGan reflects whichever route ran last. After each call
''' the arrays are shifted so the properties read indices 1 to 3, and a route's properties throw
''' until that route has run once.
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
    Friend Class TranProp
    Implements ITranProp
    ''' <summary>
    ''' Runs once before the first instance, so both declared routines find the library loaded.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_Transport.dll")
    End Sub
    ''' <summary>
    ''' Takes only array buffers and ByRef values, so res3 and xf_21 are sized before the call.
    ''' </summary>
    Private Declare Sub vTransportPressure Lib "Mod_Transport.dll" Alias "transportpressure" (ByVal x21() As Double, ByRef press As Double, ByRef temp As Double, ByRef check As Short, ByVal res3() As Double, ByVal xf_21() As Double, ByRef err As Short)
    ''' <summary>
    ''' The same parameter layout, with density in place of pressure.
    ''' </summary>
    Private Declare Sub vTransportDensity Lib "Mod_Transport.dll" Alias "transportdensity" (ByVal x21() As Double, ByRef density As Double, ByRef temp As Double, ByRef check As Short, ByVal res3() As Double, ByVal xf_21() As Double, ByRef err As Short)


    ''' <summary>
    ''' res3 and res3_D keep the two routes' results apart, while xf_21 is shared and overwritten by
    ''' whichever route runs.
    ''' </summary>
    Private res3(), res3_D(), xf_21() As Double
    ''' <summary>
    ''' errNo belongs to the pressure route and errNo_D to the density route; each is set to 4 when
    ''' licensing refuses.
    ''' </summary>
    Private errNo, errNo_D As Short

    Private Readonly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub


    ''' <summary>
    ''' Demo mode lets IsDemoGan decide for the given gas; Valid accepts every gas, and any other
    ''' state refuses.
    ''' </summary>
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_TransportProperties
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function
    Public Sub calc_TransportPressure(ByVal gan As Object, ByVal press As Double, ByVal temp As Double, ByVal check As Short) Implements ITranProp.calc_TransportPressure

        ' The parameter is Object, so a non-IGan argument is rejected just like Nothing.
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ' 21 components and three results, freshly allocated; res3_D is untouched, so density
        ' results survive a pressure run.
        ReDim xf_21(20), res3(2)

        If Licensed(xi) Then
            Call vTransportPressure(HelperFunctions.DropFirstElemet(xi.To21Components), press, temp, check, res3, xf_21, errNo)
        Else
            ' On refusal only the code is set, and the fresh buffers stay zero.
            errNo = 4
        End If

        ' Shifts both outputs so that readers use indices 1 to 3 for results and from 1 for
        ' components.
        res3 = HelperFunctions.InsertFirstElement(0, res3)
        xf_21 = HelperFunctions.InsertFirstElement(0, xf_21)
    End Sub
    ''' <summary>
    ''' Mirrors calc_TransportPressure with density as input, writing res3_D and errNo_D instead.
    ''' </summary>
    Public Sub calc_TransportDensity(ByVal gan As Object, ByVal density As Double, ByVal temp As Double, ByVal check As Short) Implements ITranProp.calc_TransportDensity
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ReDim xf_21(20), res3_D(2)

        If Licensed(xi) Then
            Call vTransportDensity(HelperFunctions.DropFirstElemet(xi.To21Components), density, temp, check, res3_D, xf_21, errNo_D)
        Else
            errNo_D = 4
        End If

        res3_D = HelperFunctions.InsertFirstElement(0, res3_D)
        ' Replaces the xf_21 left by a pressure run, so ConvertedGan now shows this route's
        ' composition.
        xf_21 = HelperFunctions.InsertFirstElement(0, xf_21)
    End Sub


    Public ReadOnly Property DynVis() As Object Implements ITranProp.DynVis
        Get
            Return ErrorMessage.MessageToCell(Me.res3(1), errNo)
        End Get
    End Property
    Public ReadOnly Property KinVis() As Object Implements ITranProp.KinVis
        Get
            Return ErrorMessage.MessageToCell(Me.res3(2), errNo)
        End Get
    End Property
    Public ReadOnly Property Lambda() As Object Implements ITranProp.Lambda
        Get
            Return ErrorMessage.MessageToCell(Me.res3(3), errNo)
        End Get
    End Property
    ''' <summary>
    ''' The raw code of the pressure route only; density runs do not change it.
    ''' </summary>
    Public ReadOnly Property Err_Pressure() As Integer Implements ITranProp.Err_Pressure
        Get
            Return errNo
        End Get
    End Property
    ''' <summary>
    ''' Density-route results are read from res3_D with errNo_D, independent of the pressure route.
    ''' </summary>
    Public ReadOnly Property DynVis_d() As Object Implements ITranProp.DynVis_d
        Get
            Return ErrorMessage.MessageToCell(Me.res3_D(1), errNo_D)
        End Get
    End Property
    Public ReadOnly Property KinVis_d() As Object Implements ITranProp.KinVis_d
        Get
            Return ErrorMessage.MessageToCell(Me.res3_D(2), errNo_D)
        End Get
    End Property
    Public ReadOnly Property Lambda_d() As Object Implements ITranProp.Lambda_d
        Get
            Return ErrorMessage.MessageToCell(Me.res3_D(3), errNo_D)
        End Get
    End Property
    Public ReadOnly Property Err_Density() As Integer Implements ITranProp.Err_Density
        Get
            Return errNo_D
        End Get
    End Property
    ''' <summary>
    ''' Built from xf_21 of whichever route ran last.
    ''' </summary>
    Public ReadOnly Property ConvertedGan As IGan Implements ITranProp.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(xf_21)
        End Get
    End Property
End Class
