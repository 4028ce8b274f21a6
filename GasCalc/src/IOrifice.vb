' Declares the COM-visible contract around one Sub, calc_Orifice. It takes a gan typed Object and
' ByVal scalar inputs and returns nothing. Its outputs are read back from the Object-typed
' properties, alongside a single Integer Err.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("9E9E4B2D-2739-4CCA-8211-22CEDF65F97B")>
Public Interface IOrifice

    ''' <summary>
    ''' Tappings and Check are Short; the seven other scalar inputs are Double.
    ''' </summary>
    <ComVisible(True)>
    Sub calc_Orifice(ByVal gan As Object, ByVal P As Double, ByVal T As Double, ByVal delta_P As Double,
                   ByVal d_or_20 As Double, ByVal d_pi_20 As Double, ByVal expan_or_20 As Double, ByVal expan_pi_20 As Double,
                   ByVal Tappings As Short, ByVal Check As Short)

    <ComVisible(True)>
    ReadOnly Property Vn() As Object

    <ComVisible(True)>
    ReadOnly Property Vb() As Object

    <ComVisible(True)>
    ReadOnly Property QE() As Object

    <ComVisible(True)>
    ReadOnly Property Re() As Object

    <ComVisible(True)>
    ReadOnly Property C() As Object

    <ComVisible(True)>
    ReadOnly Property e() As Object

    <ComVisible(True)>
    ReadOnly Property d_Or() As Object

    <ComVisible(True)>
    ReadOnly Property D_Pi() As Object

    <ComVisible(True)>
    ReadOnly Property beta() As Object

    <ComVisible(True)>
    ReadOnly Property K() As Object

    <ComVisible(True)>
    ReadOnly Property kappa() As Object

    <ComVisible(True)>
    ReadOnly Property JThom() As Object

    <ComVisible(True)>
    ReadOnly Property DynVis() As Object

    <ComVisible(True)>
    ReadOnly Property Rho_n() As Object

    <ComVisible(True)>
    ReadOnly Property Rho_20() As Object

    <ComVisible(True)>
    ReadOnly Property Rho() As Object

    <ComVisible(True)>
    ReadOnly Property T_cor() As Object

    <ComVisible(True)>
    ReadOnly Property d_omega() As Object

    <ComVisible(True)>
    ReadOnly Property Err() As Integer

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan

    ''' <summary>
    ''' Prop18 is indexed by Integer and declared after ConvertedGan, so it holds the last slot in
    ''' the COM layout.
    ''' </summary>
    ReadOnly Property Prop18(i As Integer) As Object
End Interface
