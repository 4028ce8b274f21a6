' Declares the COM-visible contract for an AGA8 calculation. Calc_AGA8 takes a mixture, pressure
' and temperature, and the read-only properties then return its results as Object, with Err and
' ConvertedGan describing the last run.
Imports System.Runtime.InteropServices

<Guid("C9AC8964-AA5C-413F-A89F-908DD5D67582")> _
<ComVisible(True)> _
Public Interface IAga8
    Sub Calc_AGA8(ByVal gan As Object, ByVal p As Double, ByVal T As Double, ByVal check As Short)

    ReadOnly Property Z() As Object
    ReadOnly Property K() As Object
    ReadOnly Property Rho() As Object
    ReadOnly Property u() As Object
    ReadOnly Property h() As Object
    ReadOnly Property s() As Object
    ReadOnly Property cv() As Object
    ReadOnly Property cp() As Object
    ReadOnly Property cp0() As Object
    ReadOnly Property w() As Object
    ReadOnly Property kappa() As Object
    ReadOnly Property JThom() As Object

    ReadOnly Property Err() As Integer
    ReadOnly Property ConvertedGan() As IGan
End Interface
