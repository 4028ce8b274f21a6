''' <summary>
''' Dieser Typ stellt das Modul "Pre-Heater" (siehe Mod_Heater.dll) zur Verfügung
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
Friend Class Heater
    Implements IHeater

    ''' <summary>
    ''' The type initializer runs before any member of this class is used, so LibraryLoader has
    ''' already tried to load Mod_Heater.dll from GasCalc's folder before vHeater binds by its bare
    ''' module name.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_Heater.dll")
    End Sub
    Private Declare Sub vHeater Lib "Mod_Heater.dll" Alias "heater" (ByVal x21() As Double, ByRef pH As Double, ByRef pR As Double, ByRef TH As Double, ByRef TR As Double, ByRef Vn As Double, ByRef Eta As Double, ByRef check As Short, ByVal res4() As Double, ByVal xi_conv() As Double, ByRef Err As Short)

    ''' <summary>
    ''' Results of the last Calc_Heater call. After the shift in Calc_Heater, Res4 holds five slots
    ''' and x_conv21 holds 22, each with an unused slot 0. The properties below read these fields,
    ''' so Calc_Heater must run before them.
    ''' </summary>
    Private Res4(), x_conv21() As Double
    Private ErrNo As Short

    Private ReadOnly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub

    ''' <summary>
    ''' Demo state lets only the demo gas analyses through. Any state other than Demo or Valid
    ''' refuses every gas.
    ''' </summary>
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_PreHeater
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub Calc_Heater(ByVal gan As Object, ByVal pH As Double, ByVal pR As Double, ByVal TH As Double, ByVal TR As Double, ByVal V_n As Double, ByVal Eta As Double, ByVal check As Short) Implements IHeater.Calc_Heater
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ' TR1, PH, PB and Vn, then the 21 converted components.
        ReDim Res4(3), x_conv21(20)

        If Licensed(xi) Then
            ' DropFirstElemet removes slot 0 of the component array, so the module receives a
            ' 0-based array. Res4 and x_conv21 are read back after the call as the module's
            ' results.
            Call vHeater(HelperFunctions.DropFirstElemet(xi.To21Components), pH, pR, TH, TR, V_n, Eta, check, Res4, x_conv21, ErrNo)
        Else
            ErrNo = 12
        End If

        ' A leading 0 is inserted so that each result moves up by one slot. For example, a value
        ' the module puts in Res4(0) ends up in Res4(1), which is what TR1 reads. The same applies
        ' to x_conv21 and the layout that gans use.
        Res4 = HelperFunctions.InsertFirstElement(0, Res4)
        x_conv21 = HelperFunctions.InsertFirstElement(0, x_conv21)
    End Sub

    Public ReadOnly Property TR1() As Object Implements IHeater.TR1
        Get
            ' Each result property pairs one Res4 slot from 1 to 4 with ErrNo from the same run.
            Return ErrorMessage.MessageToCell(Res4(1), ErrNo)
        End Get
    End Property
    Public ReadOnly Property PH() As Object Implements IHeater.PH
        Get
            Return ErrorMessage.MessageToCell(Res4(2), ErrNo)
        End Get
    End Property
    Public ReadOnly Property PB() As Object Implements IHeater.PB
        Get
            Return ErrorMessage.MessageToCell(Res4(3), ErrNo)
        End Get
    End Property
    Public ReadOnly Property Vn() As Object Implements IHeater.Vn
        Get
            Return ErrorMessage.MessageToCell(Res4(4), ErrNo)
        End Get
    End Property
    Public ReadOnly Property Err() As Integer Implements IHeater.Err
        Get
            Return ErrNo
        End Get
    End Property
    Public ReadOnly Property ConvertedGan As IGan Implements IHeater.ConvertedGan
        Get
            ' A new gan is built from the shifted x_conv21 on every read. After an unlicensed run,
            ' its components are all zero.
            Return Application.CreateGanFromComponents(x_conv21)
        End Get
    End Property
End Class
