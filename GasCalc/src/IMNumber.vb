' Declares the COM-visible contract for three Subs that return nothing, plus six properties in
' Object result and Integer error pairs whose names match those Subs. Calc_MN_RG_x21 and
' Calc_MN_EN take a gan typed Object, while Calc_MN_RG_s takes three Double values instead of a
' composition.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("7646766E-6D86-433F-B582-5132B07ED42C")>
Public Interface IMNumber

    <ComVisible(True)>
    Sub Calc_MN_RG_x21(ByVal gan As Object, ByVal check As Short)

    <ComVisible(True)>
    Sub Calc_MN_RG_s(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal check As Short)

    ''' <summary>
    ''' correctionNitrogen and correctionC5Plus are Short, not Boolean, so a COM client passes
    ''' integers for them.
    ''' </summary>
    <ComVisible(True)>
    Sub Calc_MN_EN(ByVal gan As Object, ByVal correctionNitrogen As Short, ByVal correctionC5Plus As Short,
                   ByVal check As Short)

    <ComVisible(True)>
    ReadOnly Property MN_RG_x21 As Object

    <ComVisible(True)>
    ReadOnly Property Err_RG_x21 As Integer

    <ComVisible(True)>
    ReadOnly Property MN_RG_s As Object

    <ComVisible(True)>
    ReadOnly Property Err_RG_s As Integer

    <ComVisible(True)>
    ReadOnly Property MN_EN As Object

    <ComVisible(True)>
    ReadOnly Property Err_EN As Integer

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan
End Interface
