' Declares the COM-visible contract for gas property calculations and a set of composition
' conversions. Calc_GasProp and Calc_GasProp_Var take a gan typed Object with t1, t2 and p2,
' return nothing, and leave their results in the Object-typed read-only properties. The six X58
' functions work differently: each returns an IGan directly and reports an error number through
' its ByRef _ErrNo argument.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("3F67F086-E620-495B-8E29-5584DD9EE445")>
Public Interface IGasProp

    ''' <summary>
    ''' Compressibility factor at p2 and t2
    ''' </summary>
    <ComVisible(True)>
    Sub Calc_GasProp(ByVal gan As Object, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByVal check As Short)

    ''' <summary>
    ''' Changes of properties with compressibility factor at p2 and t2
    ''' </summary>
    <ComVisible(True)>
    Sub Calc_GasProp_Var(ByVal gan As Object, ByVal t1 As Double, ByVal t2 As Double, ByVal p2 As Double, ByVal check As Short)

    ''' <summary>
    ''' _ErrNo is ByRef, so a COM caller must pass a variable rather than a literal to see the error
    ''' number. The same holds for the five conversions that follow.
    ''' </summary>
    <ComVisible(True)>
    Function X58_vol_x58_mol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan

    <ComVisible(True)>
    Function X58_mas_x58_mol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan

    <ComVisible(True)>
    Function X58_mol_x58_vol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan

    <ComVisible(True)>
    Function X58_mol_c58_vol(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan

    <ComVisible(True)>
    Function X58_mol_x58_mas(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan

    <ComVisible(True)>
    Function X58_mol_c58_mas(ByVal gan As Object, ByVal check As Short, ByRef _ErrNo As Short) As IGan

    ''' <summary>
    ''' Every result property here is typed Object, so COM clients receive a VARIANT and must read
    ''' it as such.
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property Z() As Object
    <ComVisible(True)>
    ReadOnly Property M() As Object

    <ComVisible(True)>
    ReadOnly Property Hc_o_G() As Object

    <ComVisible(True)>
    ReadOnly Property Hc_o_N() As Object

    <ComVisible(True)>
    ReadOnly Property Hm_o_G() As Object

    <ComVisible(True)>
    ReadOnly Property Hm_o_N() As Object

    <ComVisible(True)>
    ReadOnly Property Hv_o_G() As Object

    <ComVisible(True)>
    ReadOnly Property Hv_o_N() As Object

    <ComVisible(True)>
    ReadOnly Property Hv_G() As Object

    <ComVisible(True)>
    ReadOnly Property Hv_N() As Object

    <ComVisible(True)>
    ReadOnly Property G_o() As Object

    <ComVisible(True)>
    ReadOnly Property D_o() As Object

    <ComVisible(True)>
    ReadOnly Property W_o_G() As Object

    <ComVisible(True)>
    ReadOnly Property W_o_N() As Object

    <ComVisible(True)>
    ReadOnly Property G() As Object

    <ComVisible(True)>
    ReadOnly Property D() As Object

    <ComVisible(True)>
    ReadOnly Property W_G() As Object

    <ComVisible(True)>
    ReadOnly Property W_N() As Object

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan

End Interface
