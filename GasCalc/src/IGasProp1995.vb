' Declares a COM-visible contract with four entry points. Calc_GASPROP and Calc_GASPROP_21 take
' only a gan and check, while the two _Variable Subs also take p2, T1 and T2. Those three extra
' inputs are typed Object rather than Double, so a COM caller passes VARIANTs for them. All four
' Subs return nothing; results are read from the Object-typed properties, and one Integer Err
' property serves the whole interface.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("913875FA-08ED-4956-8D72-BD3A8438B8F1")>
Public Interface IGasProp1995

    ''' <summary>
    ''' The _21 Subs name their composition argument gan21, and otherwise mirror the other two Subs
    ''' argument for argument.
    ''' </summary>
    Sub Calc_GASPROP_21(ByVal gan21 As Object, ByVal check As Short)

    Sub Calc_GASPROP(ByVal gan As Object, ByVal check As Short)

    ''' <summary>
    ''' p2, T1 and T2 arrive as Object, so this boundary does nothing to stop a COM client from
    ''' passing an empty or non-numeric VARIANT.
    ''' </summary>
    Sub Calc_GASPROP_Variable(ByVal gan As Object, ByVal p2 As Object, ByVal T1 As Object, ByVal T2 As Object,
                              ByVal check As Short)

    Sub Calc_GASPROP_Variable_21(ByVal gan As Object, ByVal p2 As Object, ByVal T1 As Object, ByVal T2 As Object,
                                 ByVal check As Short)

    ''' <summary>
    ''' Results fall into families such as Hs, Hsm, Hsv, Hi, Him, Hiv and Ws, repeated with suffixes
    ''' like _0C, _15C, _20C and _kWh. Each suffixed variant is a separate property with its own COM
    ''' slot.
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property M() As Object

    <ComVisible(True)>
    ReadOnly Property Zn() As Object

    <ComVisible(True)>
    ReadOnly Property Z_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Z_20C() As Object

    <ComVisible(True)>
    ReadOnly Property Rho_n() As Object

    <ComVisible(True)>
    ReadOnly Property Rho_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Rho_20C() As Object

    <ComVisible(True)>
    ReadOnly Property drel() As Object

    <ComVisible(True)>
    ReadOnly Property drel_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Hsm() As Object

    <ComVisible(True)>
    ReadOnly Property Hsm_0C() As Object

    <ComVisible(True)>
    ReadOnly Property Hsm_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Hsm_20C() As Object

    <ComVisible(True)>
    ReadOnly Property Hs() As Object

    <ComVisible(True)>
    ReadOnly Property Hs_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Hs_20C() As Object

    <ComVisible(True)>
    ReadOnly Property Hsv() As Object

    <ComVisible(True)>
    ReadOnly Property Hsv_kWh() As Object

    <ComVisible(True)>
    ReadOnly Property Hsv_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Hsv_20C() As Object

    <ComVisible(True)>
    ReadOnly Property Hsv_kWh_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Him() As Object

    <ComVisible(True)>
    ReadOnly Property Him_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Him_20C() As Object

    <ComVisible(True)>
    ReadOnly Property Hi() As Object

    <ComVisible(True)>
    ReadOnly Property Hi_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Hi_20C() As Object

    <ComVisible(True)>
    ReadOnly Property Hiv() As Object

    <ComVisible(True)>
    ReadOnly Property Hiv_kWh() As Object

    <ComVisible(True)>
    ReadOnly Property Hiv_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Hiv_20C() As Object

    <ComVisible(True)>
    ReadOnly Property Hiv_kWh_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Ws() As Object

    <ComVisible(True)>
    ReadOnly Property Ws_kWh() As Object

    <ComVisible(True)>
    ReadOnly Property Ws_15C() As Object

    <ComVisible(True)>
    ReadOnly Property Ws_kWh_15C() As Object

    ''' <summary>
    ''' This single Err is the only error property on the interface, shared by all four Subs.
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property Err() As Integer

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan

End Interface
