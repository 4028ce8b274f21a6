''' <summary>
''' Dieser Typ stellt das Modul "AGA8" (siehe Mod_AGA8.dll) zur Verfügung
''' </summary>
<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
<System.Security.Permissions.FileIOPermissionAttribute(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)> _
Friend Class AGA8
    Implements IAGA8

    ''' <summary>
    ''' Runs once before the class is first used, so Mod_AGA8.dll is loaded before the first call
    ''' into vAGA8.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_AGA8.dll")
    End Sub
    ''' <summary>
    ''' Native entry point "aga8". The Double arrays are passed as pointers, so the native code
    ''' fills res12 and xi_conv in place. Calc_AGA8 sizes them to 12 and 21 elements beforehand. Err
    ''' is written back through ByRef.
    ''' </summary>
    Private Declare Sub vAGA8 Lib "Mod_AGA8.dll" Alias "aga8" (ByVal x21() As Double, ByRef p As Double, ByRef T As Double, ByRef check As Short, ByVal res12() As Double, ByVal xi_conv() As Double, ByRef Err As Short)

    ''' <summary>
    ''' These hold the results of the last Calc_AGA8 call and are read by the properties below. They
    ''' are Nothing until the first call, so Calc_AGA8 must run before any result is read.
    ''' </summary>
    Private Res12(), x_conv21() As Double
    Private ErrNo As Short

    Private ReadOnly Application As IApplication

    Public Sub New(ByVal application As IApplication)
        Me.Application = application
    End Sub

    ''' <summary>
    ''' A Demo licence accepts only gases that IsDemoGan approves, Valid accepts any gas, and every
    ''' other state refuses.
    ''' </summary>
    Private Function Licensed(ByVal xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_AGA8
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case LicenseState.Valid
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub Calc_AGA8(ByVal gan As Object, ByVal p As Double, ByVal T As Double, ByVal check As Short) Implements IAGA8.Calc_AGA8
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")

        ' Fresh zeroed arrays on every call mean no value from an earlier calculation survives a
        ' refused one.
        ReDim Res12(11), x_conv21(20)

        If Licensed(xi) Then
            ' The gas reaches the native code without its slot 0. The values p, T and check pass
            ' through unchanged.
            Call vAGA8(HelperFunctions.DropFirstElemet(xi.To21Components), p, T, check, Res12, x_conv21, ErrNo)
        Else
            ' When unlicensed, the native code is not called, ErrNo becomes 3 and both arrays stay
            ' all zero.
            ErrNo = 3
        End If

        ' Each array is shifted right by one. Res12 becomes 13 elements with Res12(0) = 0, so the
        ' first native result lands in Res12(1), which Z reads. x_conv21 gains the same slot 0
        ' that a Gan uses.
        Res12 = HelperFunctions.InsertFirstElement(0, Res12)
        x_conv21 = HelperFunctions.InsertFirstElement(0, x_conv21)
    End Sub

    Public ReadOnly Property Z() As Object Implements IAGA8.Z
        Get
            ' Each result property returns one of Res12(1) to Res12(12) together with ErrNo, and
            ' ErrorMessage.MessageToCell turns the pair into the cell value.
            Return ErrorMessage.MessageToCell(Res12(1), ErrNo)
        End Get
    End Property
    Public ReadOnly Property K() As Object Implements IAGA8.K
        Get
            Return ErrorMessage.MessageToCell(Res12(2), ErrNo)
        End Get
    End Property
    Public ReadOnly Property Rho() As Object Implements IAGA8.Rho
        Get
            Return ErrorMessage.MessageToCell(Res12(3), ErrNo)
        End Get
    End Property
    Public ReadOnly Property u() As Object Implements IAGA8.u
        Get
            Return ErrorMessage.MessageToCell(Res12(4), ErrNo)
        End Get
    End Property
    Public ReadOnly Property h() As Object Implements IAGA8.h
        Get
            Return ErrorMessage.MessageToCell(Res12(5), ErrNo)
        End Get
    End Property
    Public ReadOnly Property s() As Object Implements IAGA8.s
        Get
            Return ErrorMessage.MessageToCell(Res12(6), ErrNo)
        End Get
    End Property
    Public ReadOnly Property cv() As Object Implements IAGA8.cv
        Get
            Return ErrorMessage.MessageToCell(Res12(7), ErrNo)
        End Get
    End Property
    Public ReadOnly Property cp() As Object Implements IAGA8.cp
        Get
            Return ErrorMessage.MessageToCell(Res12(8), ErrNo)
        End Get
    End Property
    Public ReadOnly Property cp0() As Object Implements IAGA8.cp0
        Get
            Return ErrorMessage.MessageToCell(Res12(9), ErrNo)
        End Get
    End Property
    Public ReadOnly Property w() As Object Implements IAGA8.w
        Get
            Return ErrorMessage.MessageToCell(Res12(10), ErrNo)
        End Get
    End Property
    Public ReadOnly Property kappa() As Object Implements IAGA8.kappa
        Get
            Return ErrorMessage.MessageToCell(Res12(11), ErrNo)
        End Get
    End Property
    Public ReadOnly Property JThom() As Object Implements IAGA8.JThom
        Get
            Return ErrorMessage.MessageToCell(Res12(12), ErrNo)
        End Get
    End Property
    Public ReadOnly Property Err() As Integer Implements IAGA8.Err
        Get
            ' This is the raw code of the last call, for example 3 after a refused licence.
            Return ErrNo
        End Get
    End Property
    Public ReadOnly Property ConvertedGan As IGan Implements IAGA8.ConvertedGan
        Get
            ' A new gas is built from the shifted 22-element converted composition on every read.
            Return Application.CreateGanFromComponents(x_conv21)
        End Get
    End Property
End Class
