' Declares two COM-visible interfaces, ISGerg and ISGerg88, with identical member lists under
' different Guids, so one class can serve clients bound to either interface ID. Calc_SGERG_xi
' takes an IGan rather than an Object. Calc_SGERG takes scalar inputs in place of a composition.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("5357BD85-05FF-4363-99F0-A3A8345C9E22")>
Public Interface ISGerg

    ''' <summary>
    ''' gan is typed IGan here, so COM callers must pass an object that implements IGan, not an
    ''' arbitrary VARIANT.
    ''' </summary>
    Sub Calc_SGERG_xi(ByVal gan As IGan, ByVal p As Double, ByVal T As Double, ByVal check As Short)

    Sub Calc_SGERG(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal xH2 As Double, ByVal p As Double,
               ByVal T As Double, ByVal check As Short)

    ReadOnly Property SGERG_Z_x21 As Object

    ReadOnly Property SGERG_K_x21 As Object

    ReadOnly Property SGERG_Rho_x21 As Object

    ReadOnly Property MGERG_Z_x21 As Object

    ReadOnly Property MGERG_K_x21 As Object

    ReadOnly Property SGERG_Z As Object

    ReadOnly Property SGERG_K As Object

    ReadOnly Property SGERG_Rho As Object

    ReadOnly Property Err As Integer

    ReadOnly Property ConvertedGan As IGan

End Interface

''' <summary>
''' Keep this member list in step with ISGerg; the two differ only in name and Guid.
''' </summary>
<ComVisible(True)>
<Guid("9D386C2A-5191-4912-B481-ACA2797B71E1")>
Public Interface ISGerg88

    Sub Calc_SGERG_xi(ByVal gan As IGan, ByVal p As Double, ByVal T As Double, ByVal check As Short)

    Sub Calc_SGERG(ByVal Hs As Double, ByVal Rho_n As Double, ByVal x_CO2 As Double, ByVal xH2 As Double, ByVal p As Double,
                   ByVal T As Double, ByVal check As Short)

    ReadOnly Property SGERG_Z_x21 As Object

    ReadOnly Property SGERG_K_x21 As Object

    ReadOnly Property SGERG_Rho_x21 As Object

    ReadOnly Property MGERG_Z_x21 As Object

    ReadOnly Property MGERG_K_x21 As Object

    ReadOnly Property SGERG_Z As Object

    ReadOnly Property SGERG_K As Object

    ReadOnly Property SGERG_Rho As Object

    ReadOnly Property Err As Integer

    ReadOnly Property ConvertedGan As IGan
End Interface
