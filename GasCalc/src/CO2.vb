''' <summary>
''' Dieser Typ stellt das Modul "CO2" (siehe Mod_CO2.dll) zur Verfügung
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
Friend Class CO2
    Implements ICO2

    Shared Sub New()
        LibraryLoader.Load("Mod_CO2.dll")
    End Sub
    Private Declare Sub vCO2_Spec Lib "Mod_CO2.dll" Alias "co2_spec" (ByVal x58() As Double, ByRef check As Short, ByVal res2() As Double, ByVal xi_conv58() As Double, ByRef Err As Short)
    Private Declare Sub vCO2_Spec_21 Lib "Mod_CO2.dll" Alias "co2_spec_21" (ByVal x21() As Double, ByRef check As Short, ByVal res2() As Double, ByVal xi_conv21() As Double, ByRef Err As Short)
    Private Declare Sub vCO2_Spec_Sim Lib "Mod_CO2.dll" Alias "co2_spec_sim" (ByRef Hs As Double, ByRef Rho_n As Double, ByRef xCO2 As Double, ByRef check As Short, ByVal res2() As Double, ByRef Err As Short)

    Private Res2(), Res2_21(), Res2_Sim(), x_conv58(), x_conv21() As Double
    Private ErrNo, ErrNo_21, ErrNo_Sim As Short

    Private ReadOnly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub

    Private Function Licensed(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double) As Boolean
        Select Case Application.LicenseHandler.Lic_CO2Emission
            Case LicenseState.Demo
                Return Hs = 42.856 AndAlso Rho_n = 0.83363 AndAlso x_CO2 = 1.91
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_CO2Emission
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub Calc_Spec(ByVal gan As Object, ByVal check As Short) Implements ICO2.Calc_Spec
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ReDim Res2(1), x_conv58(57)

        If Licensed(xi) Then
            Call vCO2_Spec(HelperFunctions.DropFirstElemet(xi.ToArray), check, Res2, x_conv58, ErrNo)
        Else
            ErrNo = 7
        End If

        Res2 = HelperFunctions.InsertFirstElement(0, Res2)
        x_conv58 = HelperFunctions.InsertFirstElement(0, x_conv58)
    End Sub

    Public Sub Calc_Spec_21(ByVal gan As Object, ByVal check As Short) Implements ICO2.Calc_Spec_21
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ReDim Res2_21(1), x_conv21(20)

        If Licensed(xi) Then
            Call vCO2_Spec_21(HelperFunctions.DropFirstElemet(xi.To21Components), check, Res2_21, x_conv21, ErrNo_21)
        Else
            ErrNo_21 = 7
        End If

        Res2_21 = HelperFunctions.InsertFirstElement(0, Res2_21)
        x_conv21 = HelperFunctions.InsertFirstElement(0, x_conv21)
    End Sub

    Public Sub Calc_Spec_Sim(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal check As Short) Implements ICO2.Calc_Spec_Sim
        ReDim Res2_Sim(1)

        If Licensed(Hs, Rho_n, x_CO2) Then
            Call vCO2_Spec_Sim(Hs, Rho_n, x_CO2, check, Res2_Sim, ErrNo_Sim)
        Else
            ErrNo_Sim = 7
        End If

        Res2_Sim = HelperFunctions.InsertFirstElement(0, Res2_Sim)
    End Sub

    Public ReadOnly Property E_spec() As Object Implements ICO2.E_spec
        Get
            Return ErrorMessage.MessageToCell(Res2(1), ErrNo)
        End Get
    End Property
    Public ReadOnly Property Hiv() As Object Implements ICO2.Hiv
        Get
            Return ErrorMessage.MessageToCell(Res2(2), ErrNo)
        End Get
    End Property
    Public ReadOnly Property E_spec_x21() As Object Implements ICO2.E_spec_x21
        Get
            Return ErrorMessage.MessageToCell(Res2_21(1), ErrNo_21)
        End Get
    End Property
    Public ReadOnly Property Hiv_x21() As Object Implements ICO2.Hiv_x21
        Get
            Return ErrorMessage.MessageToCell(Res2_21(2), ErrNo_21)
        End Get
    End Property
    Public ReadOnly Property E_spec_s() As Object Implements ICO2.E_spec_s
        Get
            Return ErrorMessage.MessageToCell(Res2_Sim(1), ErrNo_Sim)
        End Get
    End Property
    Public ReadOnly Property Hiv_s() As Object Implements ICO2.Hiv_s
        Get
            Return ErrorMessage.MessageToCell(Res2_Sim(2), ErrNo_Sim)
        End Get
    End Property
    Public ReadOnly Property Err() As Integer Implements ICO2.Err
        Get
            Return ErrNo
        End Get
    End Property
    Public ReadOnly Property ConvertedGan As IGan Implements ICO2.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(x_conv58)
        End Get
    End Property
    Public ReadOnly Property Err_21() As Integer Implements ICO2.Err_21
        Get
            Return ErrNo_21
        End Get
    End Property
    Public ReadOnly Property ConvertedGan_21 As IGan Implements ICO2.ConvertedGan_21
        Get
            Return Application.CreateGanFromComponents(x_conv21)
        End Get
    End Property
    Public ReadOnly Property Err_Sim() As Integer Implements ICO2.Err_Sim
        Get
            Return ErrNo_Sim
        End Get
    End Property
End Class
