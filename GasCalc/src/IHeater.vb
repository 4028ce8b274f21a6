Imports System.Runtime.InteropServices

''' <summary>
''' Calc_Heater is a Sub. TR1, PH, PB, Vn and Err are read after the call.
''' </summary>
<ComVisible(True)>
<Guid("7CD90B12-1542-4EDC-967A-DE40CFC86FBD")>
Public Interface IHeater

    ''' <summary>
    ''' check is a 16-bit Short on the COM side. All other inputs are Double.
    ''' </summary>
    <ComVisible(True)>
    Sub Calc_Heater(ByVal gan As Object, ByVal pH As Double, ByVal pR As Double, ByVal TH As Double, ByVal TR As Double, ByVal V_n As Double, ByVal Eta As Double, ByVal check As Short)

    ''' <summary>
    ''' temperatur out
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property TR1() As Object

    ''' <summary>
    ''' pressure in
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property PH() As Object

    ''' <summary>
    ''' pressure out
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property PB() As Object

    ''' <summary>
    ''' volume in m^3(n)
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property Vn() As Object

    ''' <summary>
    ''' Err is Integer, a 32-bit COM Long. The other results are VARIANTs.
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property Err() As Integer

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan

End Interface
