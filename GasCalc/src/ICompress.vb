' Declares the COM-visible contract for compressor calculations over a gan argument typed Object.
' Three variants, calc_Comp_A, calc_Comp_B and calc_Comp_C, take different sets of known inputs,
' and the properties carry matching _A, _B and _C suffixes. Five more Subs stand beside them:
' calc_Comp_T2s_dhs, calc_Comp_Th, calc_Comp_Ts, calc_Comp_Vn and calc_Comp_Vb. Their names match
' the unsuffixed properties T2s, Dhs, Th, Ts, Vn and Vb. Every Sub takes its arguments ByVal and
' returns nothing, so results are only readable through the properties after a call.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("4190C60F-7145-42CC-A2E7-8ABEBA44C1E0")>
Public Interface ICompress

    <ComVisible(True)>
    Sub calc_Comp_A(ByVal gan As Object, ByVal p1 As Double, ByVal p2 As Double, ByVal T1 As Double, ByVal T2 As Double,
                  ByVal Etam As Double, ByVal Vn As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub calc_Comp_B(ByVal gan As Object, ByVal p1 As Double, ByVal p2 As Double, ByVal T1 As Double,
                  ByVal Etas As Double, ByVal Etam As Double, ByVal Vn As Double, ByVal check As Short)

    ''' <summary>
    ''' Unlike A and B, variant C takes no p2 and takes dhs instead. Its flow input is Vb rather
    ''' than Vn, and p2_C appears among its results.
    ''' </summary>
    <ComVisible(True)>
    Sub calc_Comp_C(ByVal gan As Object, ByVal p1 As Double, ByVal T1 As Double, ByVal dhs As Double,
                  ByVal Etas As Double, ByVal Etam As Double, ByVal Vb As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub calc_Comp_T2s_dhs(ByVal gan As Object, ByVal p1 As Double, ByVal p2 As Double, ByVal T1 As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub calc_Comp_Th(ByVal gan As Object, ByVal p As Double, ByVal h As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub calc_Comp_Ts(ByVal gan As Object, ByVal p As Double, ByVal s As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub calc_Comp_Vn(ByVal gan As Object, ByVal pb As Double, ByVal Tb As Double, ByVal Vb As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub calc_Comp_Vb(ByVal gan As Object, ByVal pb As Double, ByVal Tb As Double, ByVal Vn As Double, ByVal check As Short)
    <ComVisible(True)>
    ReadOnly Property dh_A() As Object

    <ComVisible(True)>
    ReadOnly Property etas_A() As Object

    <ComVisible(True)>
    ReadOnly Property Pk_A() As Object

    <ComVisible(True)>
    ReadOnly Property T2_B() As Object

    <ComVisible(True)>
    ReadOnly Property dh_B() As Object

    <ComVisible(True)>
    ReadOnly Property Pk_B() As Object

    ''' <summary>
    ''' comp5_B is indexed by an Integer, as are comp5_A and comp5_C.
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property comp5_B(ByVal i As Integer) As Object

    <ComVisible(True)>
    ReadOnly Property p2_C() As Object

    <ComVisible(True)>
    ReadOnly Property T2_C() As Object

    <ComVisible(True)>
    ReadOnly Property dh_C() As Object

    <ComVisible(True)>
    ReadOnly Property Pk_C() As Object

    <ComVisible(True)>
    ReadOnly Property comp5_C(ByVal i As Integer) As Object

    <ComVisible(True)>
    ReadOnly Property T2s() As Object
    <ComVisible(True)>
    ReadOnly Property Dhs() As Object

    <ComVisible(True)>
    ReadOnly Property Th() As Object

    <ComVisible(True)>
    ReadOnly Property Ts() As Object

    <ComVisible(True)>
    ReadOnly Property Vn() As Object

    <ComVisible(True)>
    ReadOnly Property Vb() As Object

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan
    ''' <summary>
    ''' comp5_A sits at the end, after ConvertedGan, rather than beside the other _A results, so its
    ''' COM slot is the last one. Moving it would shift the layout for existing clients.
    ''' </summary>
    ReadOnly Property comp5_A(i As Integer) As Object
End Interface
