' Declares the COM-visible contract for two Subs, Calc_w and Calc_Dew_T. Each takes a gan typed
' Object and ByVal inputs and returns nothing. Results are read back from Object properties, and
' error codes from Integer properties.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("0B6F1F4F-F0AC-4932-AC21-3A7B160FB88E")>
Public Interface IGWater

    <ComVisible(True)>
    Sub Calc_w(ByVal gan As Object, ByVal p As Double,
               ByVal t As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub Calc_Dew_T(ByVal gan As Object, ByVal p As Double,
                   ByVal w As Double, ByVal check As Short)

    <ComVisible(True)>
    ReadOnly Property Dew_mas As Object

    <ComVisible(True)>
    ReadOnly Property Err_WaterContent As Integer

    <ComVisible(True)>
    ReadOnly Property Dew_T As Object

    <ComVisible(True)>
    ReadOnly Property Err_DewTemperatur As Integer

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan

End Interface
