''' <summary>
''' Dieser Typ stellt das Modul "GERG Water" (siehe Mod_GWater.dll) zur Verfügung
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
Friend Class GWater
    Implements IGWater

    Shared Sub New()
        LibraryLoader.Load("Mod_GWater.dll")
    End Sub
    Private Declare Sub vWaterContent Lib "Mod_GWater.dll" Alias "gwater_w" (ByVal x21() As Double, ByRef p As Double, ByRef T As Double, ByRef check As Short, ByRef Dew_mas As Double, ByVal xi_conv() As Double, ByRef Err As Short)
    Private Declare Sub vDewTemperature Lib "Mod_GWater.dll" Alias "gwater_dew_t" (ByVal x21() As Double, ByRef p As Double, ByRef w As Double, ByRef check As Short, ByRef Dew_T As Double, ByVal xi_conv() As Double, ByRef Err As Short)

    Private _Dew_mas, _Dew_T As Double
    Private x_conv21() As Double
    Private ErrNo_w, ErrNo_T As Short

    Private ReadOnly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub

    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_GERGWater
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub Calc_w(ByVal gan As Object, ByVal p As Double, ByVal t As Double, ByVal check As Short) Implements IGWater.Calc_w
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ReDim x_conv21(20)
        _Dew_mas = 0

        If Licensed(xi) Then
            Call vWaterContent(HelperFunctions.DropFirstElemet(xi.To21Components), p, t, check, _Dew_mas, x_conv21, ErrNo_w)
        Else
            ErrNo_w = 11
        End If

        x_conv21 = HelperFunctions.InsertFirstElement(0, x_conv21)
    End Sub

    Public Sub Calc_Dew_T(ByVal gan As Object, ByVal p As Double, ByVal w As Double, ByVal check As Short) Implements IGWater.Calc_Dew_T
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ReDim x_conv21(20)
        _Dew_T = 0

        If Licensed(xi) Then
            Call vDewTemperature(HelperFunctions.DropFirstElemet(xi.To21Components), p, w, check, _Dew_T, x_conv21, ErrNo_T)
        Else
            ErrNo_T = 11
        End If

        x_conv21 = HelperFunctions.InsertFirstElement(0, x_conv21)
    End Sub

    Public ReadOnly Property Dew_mas() As Object Implements IGWater.Dew_mas
        Get
            Return ErrorMessage.MessageToCell(_Dew_mas, ErrNo_w)
        End Get
    End Property
    Public ReadOnly Property Err_WaterContent() As Integer Implements IGWater.Err_WaterContent
        Get
            Return ErrNo_w
        End Get
    End Property
    Public ReadOnly Property Dew_T() As Object Implements IGWater.Dew_T
        Get
            Return ErrorMessage.MessageToCell(_Dew_T, ErrNo_T)
        End Get
    End Property
    Public ReadOnly Property Err_DewTemperatur() As Integer Implements IGWater.Err_DewTemperatur
        Get
            Return ErrNo_T
        End Get
    End Property
    Public ReadOnly Property ConvertedGan As IGan Implements IGWater.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(x_conv21)
        End Get
    End Property
End Class
