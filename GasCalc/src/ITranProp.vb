' Declares the COM-visible contract for two Subs on a gan typed Object: one takes press and temp,
' the other takes density and temp. Results come back in two parallel sets of properties: DynVis,
' KinVis, Lambda and Err_Pressure, and the _d-suffixed set with Err_Density.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("D6CB2FE6-CBD5-40AB-8926-98D73097CF7F")>
Public Interface ITranProp
    ''' <summary>
    ''' Both Subs return nothing, so their results are only readable through the properties below
    ''' after the call.
    ''' </summary>
    <ComVisible(True)>
    Sub calc_TransportPressure(ByVal gan As Object, ByVal press As Double,
                               ByVal temp As Double, ByVal check As Short)


    <ComVisible(True)>
    Sub calc_TransportDensity(ByVal gan As Object, ByVal density As Double,
                              ByVal temp As Double, ByVal check As Short)


    <ComVisible(True)>
    ReadOnly Property DynVis As Object

    <ComVisible(True)>
    ReadOnly Property KinVis As Object


    ''' <summary>
    ''' Wärmeleitfähigkeit in W/(m K)
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property Lambda As Object

    <ComVisible(True)>
    ReadOnly Property Err_Pressure As Integer

    <ComVisible(True)>
    ReadOnly Property DynVis_d As Object

    <ComVisible(True)>
    ReadOnly Property KinVis_d As Object

    ''' <summary>
    ''' Wärmeleitfähigkeit in W/(m K)
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property Lambda_d As Object

    <ComVisible(True)>
    ReadOnly Property Err_Density As Integer

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan

End Interface
