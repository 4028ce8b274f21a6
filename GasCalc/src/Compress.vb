' Wraps eight native compression routines for worksheet use. Each calc_Comp_* method validates the
' gas and zeroes its result field and the shared xp_conv21 array. It calls its routine only when
' the licence allows, otherwise recording error code 9, and pads result arrays with a leading 0.0
' so reads start at index 1. Every routine keeps its own error code and result field, so results
' of different routines coexist, but xp_conv21, and thus ConvertedGan, belongs to whichever call
' ran last. Getters return the stored number, or the error text for an error code of 1 or more.
Imports System.Runtime.InteropServices

''' <summary>
''' Dieser Typ stellt das Modul "Compress" (siehe Mod_Compress.dll) zur Verfügung.
''' </summary>
<System.Security.Permissions.FileIOPermission(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True), System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)>
Friend Class Compress
	Implements ICompress
    ''' <summary>
    ''' Provides the licence handler and turns xp_conv21 into an IGan.
    ''' </summary>
    Private ReadOnly Application As IApplication
    ''' <summary>
    ''' Every entry point follows this pattern: scalars by reference, arrays marshalled In/Out so
    ''' the DLL fills the buffers sized by the callers, and the error code returned through Err.
    ''' </summary>
    Public Declare Ansi Sub Compress_A Lib "Mod_Compress.dll" Alias "compress_a" (<[In](), Out()> ByVal xp_21() As Double, ByRef p1 As Double, ByRef p2 As Double, ByRef T1 As Double, ByRef T2 As Double, ByRef Etam As Double, ByRef Vn As Double, ByRef check As Short, <[In](), Out()> ByVal Res5() As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    Public Declare Ansi Sub Compress_B Lib "Mod_Compress.dll" Alias "compress_b" (<[In](), Out()> ByVal xp_21() As Double, ByRef p1 As Double, ByRef p2 As Double, ByRef T1 As Double, ByRef Etas As Double, ByRef Etam As Double, ByRef Vn As Double, ByRef check As Short, <[In](), Out()> ByVal Res5() As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    Public Declare Ansi Sub Compress_C Lib "Mod_Compress.dll" Alias "compress_c" (<[In](), Out()> ByVal xp_21() As Double, ByRef p1 As Double, ByRef T1 As Double, ByRef dhs As Double, ByRef Etas As Double, ByRef Etam As Double, ByRef Vb As Double, ByRef check As Short, <[In](), Out()> ByVal Res5() As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    Public Declare Ansi Sub Compress_T2s_dhs Lib "Mod_Compress.dll" Alias "compress_t2s_dhs" (<[In](), Out()> ByVal xp_21() As Double, ByRef p1 As Double, ByRef p2 As Double, ByRef T1 As Double, ByRef check As Short, <[In](), Out()> ByVal Res2() As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    ''' <summary>
    ''' The single-result routines (Th, Ts, Vn, Vb) return their value through a ByRef Double
    ''' instead of an array, so only xp_conv21 needs padding for them.
    ''' </summary>
    Public Declare Ansi Sub Compress_Th Lib "Mod_Compress.dll" Alias "compress_th" (<[In](), Out()> ByVal xp_21() As Double, ByRef p As Double, ByRef h As Double, ByRef check As Short, ByRef Th As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    Public Declare Ansi Sub Compress_Ts Lib "Mod_Compress.dll" Alias "compress_ts" (<[In](), Out()> ByVal xp_21() As Double, ByRef p As Double, ByRef s As Double, ByRef check As Short, ByRef Ts As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    Public Declare Ansi Sub Compress_Vn Lib "Mod_Compress.dll" Alias "compress_vn" (<[In](), Out()> ByVal xp_21() As Double, ByRef pb As Double, ByRef Tb As Double, ByRef Vb As Double, ByRef check As Short, ByRef Vn As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    Public Declare Ansi Sub Compress_Vb Lib "Mod_Compress.dll" Alias "compress_vb" (<[In](), Out()> ByVal xp_21() As Double, ByRef pb As Double, ByRef Tb As Double, ByRef Vn As Double, ByRef check As Short, ByRef Vb As Double, <[In](), Out()> ByVal xp_conv21() As Double, ByRef Err As Short)
    ''' <summary>
    ''' Loads the DLL once, before any instance or Declare call uses it.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_Compress.dll")
    End Sub
    Sub New(application As IApplication)
        Me.Application = application
    End Sub
    ''' <summary>
    ''' Same rule as in Combustion but keyed on Lic_Compressor; a refusal leads the callers to set
    ''' error code 9.
    ''' </summary>
    Private Function Licensed(xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_Compressor
            Case LicenseState.Valid
                Return True
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case Else
                Return False
        End Select
        End Function
    ''' <summary>
    ''' Res5 buffers: 5 slots from the DLL plus the 0.0 pad, 6 elements, read through
    ''' comp5_A/B/C(1..5).
    ''' </summary>
    Private _Comp_A_Res5() As Double
    Private _Comp_B_Res5() As Double
    Private _Comp_C_Res5() As Double
    ''' <summary>
    ''' After padding, slot 1 feeds T2s and slot 2 feeds Dhs.
    ''' </summary>
    Private _Comp_Res2() As Double
    ''' <summary>
    ''' Scalar results, reset to 0.0 before each call so a skipped call leaves zero rather than the
    ''' previous value.
    ''' </summary>
    Private _Comp_Th As Double
    Private _Comp_Ts As Double
    Private _Comp_Vn As Double
    Private _Comp_Vb As Double
    ''' <summary>
    ''' One error code per routine; each getter checks only its own, so a failure in one routine
    ''' does not hide another routine's results.
    ''' </summary>
    Private Comp_A_ErrNo As Short = 0
    Private Comp_B_ErrNo As Short = 0
    Private Comp_C_ErrNo As Short = 0
    Private Comp_T2s_dhs_ErrNo As Short = 0
    Private Comp_Th_ErrNo As Short = 0
    Private Comp_Ts_ErrNo As Short = 0
    Private Comp_Vn_ErrNo As Short = 0
    Private Comp_Vb_ErrNo As Short = 0
    ''' <summary>
    ''' The ArgumentException is thrown before any field changes.
    ''' </summary>
    Sub calc_Comp_A(ByVal gan As Object, ByVal p1 As Double, p2 As Double, T1 As Double, T2 As Double, Etam As Double, Vn As Double, check As Short) Implements ICompress.calc_Comp_A
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        ReDim _Comp_A_Res5(4)
        ' 5 slots (indices 0..4) for the results and 21 for xp_conv21; ReDim discards this
        ' routine's previous results.
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            ' The gas array goes in without its first element, mirroring the padding applied to
            ' the outputs below.
            Compress_A(HelperFunctions.DropFirstElemet(xi.ToArray), p1, p2, T1, T2, Etam, Vn, check, _Comp_A_Res5, xp_conv21, Comp_A_ErrNo)
        Else
            ' Unlicensed: the DLL is skipped, and code 9 makes comp5_A and its shortcuts return
            ' error text.
            Comp_A_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        _Comp_A_Res5 = HelperFunctions.InsertFirstElement(0.0, _Comp_A_Res5)
        ' Padding moves native slot k to index k+1: the DLL's Res5(2) becomes _Comp_A_Res5(3),
        ' which dh_A reads.
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    Sub calc_Comp_B(ByVal gan As Object, ByVal p1 As Double, p2 As Double, T1 As Double, Etas As Double, Etam As Double, Vn As Double, check As Short) Implements ICompress.calc_Comp_B
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        ReDim _Comp_B_Res5(4)
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            ' Same sequence as calc_Comp_A, with Etas passed where A passes T2.
            Compress_B(HelperFunctions.DropFirstElemet(xi.ToArray), p1, p2, T1, Etas, Etam, Vn, check, _Comp_B_Res5, xp_conv21, Comp_B_ErrNo)
        Else
            Comp_B_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        _Comp_B_Res5 = HelperFunctions.InsertFirstElement(0.0, _Comp_B_Res5)
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    Sub calc_Comp_C(ByVal gan As Object, ByVal p1 As Double, T1 As Double, dhs As Double, Etas As Double, Etam As Double, Vb As Double, check As Short) Implements ICompress.calc_Comp_C
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        ReDim _Comp_C_Res5(4)
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            ' Compress_C takes Vb where A and B take Vn and has no p2 input; p2 comes back as
            ' comp5_C(1).
            Compress_C(HelperFunctions.DropFirstElemet(xi.ToArray), p1, T1, dhs, Etas, Etam, Vb, check, _Comp_C_Res5, xp_conv21, Comp_C_ErrNo)
        Else
            Comp_C_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        _Comp_C_Res5 = HelperFunctions.InsertFirstElement(0.0, _Comp_C_Res5)
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    Sub calc_Comp_T2s_dhs(ByVal gan As Object, ByVal p1 As Double, p2 As Double, T1 As Double, check As Short) Implements ICompress.calc_Comp_T2s_dhs
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        ReDim _Comp_Res2(1)
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            ' The two values written to _Comp_Res2 become T2s and Dhs after padding.
            Compress_T2s_dhs(HelperFunctions.DropFirstElemet(xi.ToArray), p1, p2, T1, check, _Comp_Res2, xp_conv21, Comp_T2s_dhs_ErrNo)
        Else
            Comp_T2s_dhs_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        _Comp_Res2 = HelperFunctions.InsertFirstElement(0.0, _Comp_Res2)
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    Sub calc_Comp_Th(ByVal gan As Object, ByVal p As Double, h As Double, check As Short) Implements ICompress.calc_Comp_Th
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        _Comp_Th = 0.0
        ' _Comp_Th was set to 0.0 just above; the DLL overwrites it by reference.
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            Compress_Th(HelperFunctions.DropFirstElemet(xi.ToArray), p, h, check, _Comp_Th, xp_conv21, Comp_Th_ErrNo)
        Else
            Comp_Th_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    ''' <summary>
    ''' Same shape as calc_Comp_Th, with s in place of h and _Comp_Ts as the output.
    ''' </summary>
    Sub calc_Comp_Ts(ByVal gan As Object, ByVal p As Double, s As Double, check As Short) Implements ICompress.calc_Comp_Ts
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        _Comp_Ts = 0.0
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            Compress_Ts(HelperFunctions.DropFirstElemet(xi.ToArray), p, s, check, _Comp_Ts, xp_conv21, Comp_Ts_ErrNo)
        Else
            Comp_Ts_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    ''' <summary>
    ''' Takes Vb and returns Vn through _Comp_Vn; calc_Comp_Vb takes Vn and returns Vb through
    ''' _Comp_Vb.
    ''' </summary>
    Sub calc_Comp_Vn(ByVal gan As Object, ByVal pb As Double, Tb As Double, Vb As Double, check As Short) Implements ICompress.calc_Comp_Vn
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        _Comp_Vn = 0.0
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            Compress_Vn(HelperFunctions.DropFirstElemet(xi.ToArray), pb, Tb, Vb, check, _Comp_Vn, xp_conv21, Comp_Vn_ErrNo)
        Else
            Comp_Vn_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    Sub calc_Comp_Vb(ByVal gan As Object, ByVal pb As Double, Tb As Double, Vn As Double, check As Short) Implements ICompress.calc_Comp_Vb
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        _Comp_Vb = 0.0
        ReDim xp_conv21(20)
        '### Call DLL
        If Licensed(xi) Then
            Compress_Vb(HelperFunctions.DropFirstElemet(xi.ToArray), pb, Tb, Vn, check, _Comp_Vb, xp_conv21, Comp_Vb_ErrNo)
        Else
            Comp_Vb_ErrNo = 9
        End If
        '### Convert to 1-based arrays
        xp_conv21 = HelperFunctions.InsertFirstElement(0.0, xp_conv21)
    End Sub
    ''' <summary>
    ''' Converted composition of the latest calc_Comp_* call, whichever routine it was; 22 elements
    ''' after padding.
    ''' </summary>
    Private xp_conv21() As Double
    ''' <summary>
    ''' Named shortcuts into comp5_A: dh_A is slot 3, etas_A slot 4 and Pk_A slot 5; slots 1 and 2
    ''' have none.
    ''' </summary>
    Public ReadOnly Property dh_A Implements ICompress.dh_A
        Get
            Return comp5_A(3)
        End Get
    End Property
    Public ReadOnly Property etas_A Implements ICompress.etas_A
        Get
            Return comp5_A(4)
        End Get
    End Property
    Public ReadOnly Property Pk_A Implements ICompress.Pk_A
        Get
            Return comp5_A(5)
        End Get
    End Property
    ''' <summary>
    ''' i = 0 returns the 0.0 pad, and i above 5 throws before Comp_A_ErrNo is checked, because the
    ''' array is read first.
    ''' </summary>
    Public ReadOnly Property comp5_A(i As Integer) Implements ICompress.comp5_A
        Get
            Return ErrorMessage.MessageToCell(_Comp_A_Res5(i), Comp_A_ErrNo)
        End Get
    End Property
    ''' <summary>
    ''' comp5_B shortcuts: T2_B is slot 2, dh_B slot 4 and Pk_B slot 5.
    ''' </summary>
    Public ReadOnly Property T2_B Implements ICompress.T2_B
        Get
            Return comp5_B(2)
        End Get
    End Property
    Public ReadOnly Property dh_B Implements ICompress.dh_B
        Get
            Return comp5_B(4)
        End Get
    End Property
    Public ReadOnly Property Pk_B Implements ICompress.Pk_B
        Get
            Return comp5_B(5)
        End Get
    End Property
    Public ReadOnly Property comp5_B(i As Integer) Implements ICompress.comp5_B
        Get
            Return ErrorMessage.MessageToCell(_Comp_B_Res5(i), Comp_B_ErrNo)
        End Get
    End Property
    ''' <summary>
    ''' comp5_C shortcuts: p2_C is slot 1, T2_C slot 3, dh_C slot 4 and Pk_C slot 5.
    ''' </summary>
    Public ReadOnly Property p2_C Implements ICompress.p2_C
        Get
            Return comp5_C(1)
        End Get
    End Property
    Public ReadOnly Property T2_C Implements ICompress.T2_C
        Get
            Return comp5_C(3)
        End Get
    End Property
    Public ReadOnly Property dh_C Implements ICompress.dh_C
        Get
            Return comp5_C(4)
        End Get
    End Property
    Public ReadOnly Property Pk_C Implements ICompress.Pk_C
        Get
            Return comp5_C(5)
        End Get
    End Property
    Public ReadOnly Property comp5_C(i As Integer) Implements ICompress.comp5_C
        Get
            Return ErrorMessage.MessageToCell(_Comp_C_Res5(i), Comp_C_ErrNo)
        End Get
    End Property
    ''' <summary>
    ''' T2s and Dhs both read _Comp_Res2 and share Comp_T2s_dhs_ErrNo.
    ''' </summary>
    Public ReadOnly Property T2s Implements ICompress.T2s
        Get
            Return ErrorMessage.MessageToCell(_Comp_Res2(1), Comp_T2s_dhs_ErrNo)
        End Get
    End Property
    Public ReadOnly Property Dhs Implements ICompress.Dhs
        Get
            Return ErrorMessage.MessageToCell(_Comp_Res2(2), Comp_T2s_dhs_ErrNo)
        End Get
    End Property
    ''' <summary>
    ''' Before any call the field and its error code are both 0, so 0.0 is returned.
    ''' </summary>
    Public ReadOnly Property Th Implements ICompress.Th
        Get
            Return ErrorMessage.MessageToCell(_Comp_Th, Comp_Th_ErrNo)
        End Get
    End Property
    Public ReadOnly Property Ts Implements ICompress.Ts
        Get
            Return ErrorMessage.MessageToCell(_Comp_Ts, Comp_Ts_ErrNo)
        End Get
    End Property
    Public ReadOnly Property Vn Implements ICompress.Vn
        Get
            Return ErrorMessage.MessageToCell(_Comp_Vn, Comp_Vn_ErrNo)
        End Get
    End Property
    Public ReadOnly Property Vb Implements ICompress.Vb
        Get
            Return ErrorMessage.MessageToCell(_Comp_Vb, Comp_Vb_ErrNo)
        End Get
    End Property
    ''' <summary>
    ''' Nothing before any calc_Comp_* call has run.
    ''' </summary>
    Public ReadOnly Property ConvertedGan As IGan Implements ICompress.ConvertedGan
        Get
            Return Application.CreateGanFromComponents(xp_conv21)
        End Get
    End Property
End Class
