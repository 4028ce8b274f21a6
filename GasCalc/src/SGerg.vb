''' <summary>
''' Wraps two native SGERG libraries behind ISGerg with two classes that differ only in the library
''' they load and call. Each class offers two routes. The composition route passes 21 components and
''' returns five values plus a converted composition. The other route works from heating value,
''' standard density, CO2 and H2 and returns three values. Both routes write one ErrNo, so every
''' property reports the code of whichever Calc method ran last, even if that method belongs to the
''' other route. Each call shifts its output arrays so that results are read from index 1.
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
    Friend Class SGerg88
    Implements ISGerg
    ''' <summary>
    ''' Loads Mod_SGerg88.dll once before the first instance, ahead of any call through the Declare
    ''' statements that name it.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_SGerg88.dll")
    End Sub
    ''' <summary>
    ''' The output arrays go in without lengths, so Res5 and x_conv21 are sized before each call.
    ''' </summary>
    Private Declare Sub GERG_xi Lib "Mod_SGerg88.dll" Alias "gerg_xi" (ByVal x21() As Double, ByRef p As Double, ByRef T As Double, ByRef check As Short, ByVal res5() As Double, ByVal xi_conv() As Double, ByRef Err As Short)
    Private Declare Sub GERG Lib "Mod_SGerg88.dll" Alias "gerg" (ByRef Hs As Double, ByRef Rho_n As Double, ByRef xCO2 As Double, ByRef xH2 As Double, ByRef p As Double, ByRef T As Double, ByRef check As Short, ByVal res3() As Double, ByRef Err As Short)

    ''' <summary>
    ''' Res5 feeds the five _x21 properties and Res3 the three scalar-route properties. Each array
    ''' is Nothing until its Calc method runs, so reading a property first throws
    ''' NullReferenceException.
    ''' </summary>
    Private Res5() As Double
    Private Res3() As Double

    Private x_conv21() As Double

    ''' <summary>
    ''' A single error code for both routes: 2 when licensing refuses, otherwise the native
    ''' routine's value.
    ''' </summary>
    Private ErrNo As Short

    Private Readonly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub

    ''' <summary>
    ''' Demo accepts only the exact demo point with no hydrogen. Hs 42.856, Rho_n 0.83363, x_CO2
    ''' 1.91 and xH2 0 pass, but xH2 0.1 with the same other values returns False.
    ''' </summary>
    Private Function Licensed(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal xH2 As Double) As Boolean
        Select Case Application.LicenseHandler.Lic_SGERG
            Case LicenseState.Demo
                Return Hs = 42.856 AndAlso Rho_n = 0.83363 AndAlso x_CO2 = 1.91 AndAlso xH2 = 0
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' The composition route's license check; in demo mode IsDemoGan decides for the given gas.
    ''' </summary>
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_SGERG
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Takes IGan directly, so only Nothing has to be rejected; the gan is passed as 21 components
    ''' without its first element.
    ''' </summary>
    Public Sub Calc_SGERG_xi(ByVal gan As IGan, ByVal p As Double, ByVal T As Double, ByVal check As Short) Implements ISGerg.Calc_SGERG_xi

        Dim xi = gan
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ' Five results (0 to 4) and 21 components (0 to 20), reallocated so that an unlicensed run
        ' leaves zeros instead of old values.
        ReDim Res5(4), x_conv21(20)

        If Licensed(xi) Then
            Call GERG_xi(HelperFunctions.DropFirstElemet(xi.To21Components), p, T, check, Res5, x_conv21, ErrNo)
        Else
            ' ErrNo is set but no array is filled, so ConvertedGan then builds from zeros.
            ErrNo = 2
        End If

        ' After the shift, Res5(1) to Res5(5) are the native values, matching SGERG_Z_x21 through
        ' MGERG_K_x21.
        Res5 = HelperFunctions.InsertFirstElement(0, Res5)
        x_conv21 = HelperFunctions.InsertFirstElement(0, x_conv21)
    End Sub
    ''' <summary>
    ''' The scalar route rewrites ErrNo but leaves Res5 and x_conv21 as they were, so the _x21
    ''' properties then combine old values with the new code.
    ''' </summary>
    Public Sub Calc_SGERG(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal xH2 As Double, ByVal p As Double, ByVal T As Double, ByVal check As Short) Implements ISGerg.Calc_SGERG

        ' Three results (0 to 2), read as Res3(1) to Res3(3) once the array is shifted.
        ReDim Res3(2)

        If Licensed(Hs, Rho_n, x_CO2, xH2) Then
            Call GERG(Hs, Rho_n, x_CO2, xH2, p, T, check, Res3, ErrNo)
        Else
            ErrNo = 2
        End If

        Res3 = HelperFunctions.InsertFirstElement(0, Res3)
    End Sub
    ''' <summary>
    ''' Reads the shifted array, so valid results start at index 1; index 0 is the inserted element.
    ''' </summary>
    Public ReadOnly Property SGERG_Z_x21() As Object Implements ISGerg.SGERG_Z_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(1), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_K_x21() As Object Implements ISGerg.SGERG_K_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(2), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_Rho_x21() As Object Implements ISGerg.SGERG_Rho_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(3), ErrNo)
        End Get
    End Property
    Public ReadOnly Property MGERG_Z_x21() As Object Implements ISGerg.MGERG_Z_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(4), ErrNo)
        End Get
    End Property
    Public ReadOnly Property MGERG_K_x21() As Object Implements ISGerg.MGERG_K_x21
        Get
            ' The highest index read from Res5, which is in range only because Calc_SGERG_xi added
            ' the leading element.
            Return ErrorMessage.MessageToCell(Res5(5), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_Z() As Object Implements ISGerg.SGERG_Z
        Get
            Return ErrorMessage.MessageToCell(Res3(1), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_K() As Object Implements ISGerg.SGERG_K
        Get
            Return ErrorMessage.MessageToCell(Res3(2), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_Rho() As Object Implements ISGerg.SGERG_Rho
        Get
            ' Res3(3) is in range only after the shift at the end of Calc_SGERG.
            Return ErrorMessage.MessageToCell(Res3(3), ErrNo)
        End Get
    End Property

    Public ReadOnly Property Err() As Integer Implements ISGerg.Err
        Get
            Return ErrNo
        End Get
    End Property
    ''' <summary>
    ''' Composition from the last Calc_SGERG_xi; Calc_SGERG never changes it.
    ''' </summary>
    Public ReadOnly Property ConvertedGan As IGan Implements ISGerg.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(x_conv21)
        End Get
    End Property
End Class

''' <summary>
''' The same code as SGerg88, except that every native call goes to Mod_SGerg.dll; instances of the
''' two classes keep separate results and error state.
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
   Friend Class SGerg
    Implements ISGerg
    ''' <summary>
    ''' Loads Mod_SGerg.dll, the file that the Declare statements below bind to.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_SGerg.dll")
    End Sub
    ''' <summary>
    ''' Same signature as the SGerg88 routine of the same alias, so Calc_SGERG_xi can size its
    ''' buffers the same way.
    ''' </summary>
    Private Declare Sub GERG_xi Lib "Mod_SGerg.dll" Alias "gerg_xi" (ByVal x21() As Double, ByRef p As Double, ByRef T As Double, ByRef check As Short, ByVal res5() As Double, ByVal xi_conv() As Double, ByRef Err As Short)
    Private Declare Sub GERG Lib "Mod_SGerg.dll" Alias "gerg" (ByRef Hs As Double, ByRef Rho_n As Double, ByRef xCO2 As Double, ByRef xH2 As Double, ByRef p As Double, ByRef T As Double, ByRef check As Short, ByVal res3() As Double, ByRef Err As Short)

    Private Res5() As Double
    Private Res3() As Double

    Private x_conv21() As Double

    ''' <summary>
    ''' One code for both Calc methods here, just as in SGerg88.
    ''' </summary>
    Private ErrNo As Short

    Private Readonly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub

    ''' <summary>
    ''' Checks the same demo point and reads the same Lic_SGERG as SGerg88, so one license state
    ''' governs both classes.
    ''' </summary>
    Private Function Licensed(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal xH2 As Double) As Boolean
        Select Case Application.LicenseHandler.Lic_SGERG
            Case LicenseState.Demo
                Return Hs = 42.856 AndAlso Rho_n = 0.83363 AndAlso x_CO2 = 1.91 AndAlso xH2 = 0
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_SGERG
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Rejects Nothing, then, like SGerg88, sends 21 components without their first element.
    ''' </summary>
    Public Sub Calc_SGERG_xi(ByVal gan As IGan, ByVal p As Double, ByVal T As Double, ByVal check As Short) Implements ISGerg.Calc_SGERG_xi

        Dim xi = gan
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ReDim Res5(4), x_conv21(20)

        If Licensed(xi) Then
            Call GERG_xi(HelperFunctions.DropFirstElemet(xi.To21Components), p, T, check, Res5, x_conv21, ErrNo)
        Else
            ' A refused run sets the same code, 2, as SGerg88.
            ErrNo = 2
        End If

        Res5 = HelperFunctions.InsertFirstElement(0, Res5)
        x_conv21 = HelperFunctions.InsertFirstElement(0, x_conv21)
    End Sub
    ''' <summary>
    ''' Only Res3 and ErrNo change here; Res5 and x_conv21 keep the values of the last composition
    ''' run.
    ''' </summary>
    Public Sub Calc_SGERG(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal xH2 As Double, ByVal p As Double, ByVal T As Double, ByVal check As Short) Implements ISGerg.Calc_SGERG

        ReDim Res3(2)

        If Licensed(Hs, Rho_n, x_CO2, xH2) Then
            Call GERG(Hs, Rho_n, x_CO2, xH2, p, T, check, Res3, ErrNo)
        Else
            ErrNo = 2
        End If

        ' The shift runs even when the call is refused, so Res3(3) is always readable after this
        ' call.
        Res3 = HelperFunctions.InsertFirstElement(0, Res3)
    End Sub
    Public ReadOnly Property SGERG_Z_x21() As Object Implements ISGerg.SGERG_Z_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(1), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_K_x21() As Object Implements ISGerg.SGERG_K_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(2), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_Rho_x21() As Object Implements ISGerg.SGERG_Rho_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(3), ErrNo)
        End Get
    End Property
    Public ReadOnly Property MGERG_Z_x21() As Object Implements ISGerg.MGERG_Z_x21
        Get
            Return ErrorMessage.MessageToCell(Res5(4), ErrNo)
        End Get
    End Property
    Public ReadOnly Property MGERG_K_x21() As Object Implements ISGerg.MGERG_K_x21
        Get
            ' Res5(5) is in range only after the shift in Calc_SGERG_xi.
            Return ErrorMessage.MessageToCell(Res5(5), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_Z() As Object Implements ISGerg.SGERG_Z
        Get
            Return ErrorMessage.MessageToCell(Res3(1), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_K() As Object Implements ISGerg.SGERG_K
        Get
            Return ErrorMessage.MessageToCell(Res3(2), ErrNo)
        End Get
    End Property
    Public ReadOnly Property SGERG_Rho() As Object Implements ISGerg.SGERG_Rho
        Get
            Return ErrorMessage.MessageToCell(Res3(3), ErrNo)
        End Get
    End Property

    Public ReadOnly Property Err() As Integer Implements ISGerg.Err
        Get
            Return ErrNo
        End Get
    End Property
    ''' <summary>
    ''' Reads x_conv21 from the last composition run of this class.
    ''' </summary>
    Public ReadOnly Property ConvertedGan As IGan Implements ISGerg.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(x_conv21)
        End Get
    End Property
End Class
