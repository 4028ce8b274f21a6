' Declares the COM-visible contract for two calculations, calc_Combustion and calc_Exhaust, which
' take a gan argument typed Object plus scalar inputs. Both Subs take every argument ByVal and
' return nothing, so results can only be read back through the read-only properties after the
' call. Most results come as _dry and _hum pairs typed Object, which COM clients receive as
' VARIANTs. The x58 and c58 results and ConvertedGan come back as IGan objects instead.
Imports System.Runtime.InteropServices

''' <summary>
''' The fixed Guid is the interface ID that COM clients bind to. Changing it, or reordering the
''' members below, breaks clients built against the current layout.
''' </summary>
<ComVisible(True)>
<Guid("70C2580F-963D-4505-B0D0-666362DF5173")>
Public Interface ICombustion

    ''' <summary>
    ''' calc_Exhaust takes the same inputs as calc_Combustion, plus P_Exh and T_Exh.
    ''' </summary>
    <ComVisible(True)>
    Sub calc_Exhaust(ByVal gan As Object, ByVal lambda As Double, ByVal phi As Double, ByVal Pamb As Double, ByVal Tamb As Double, ByVal P_Exh As Double, ByVal T_Exh As Double, ByVal check As Short)

    <ComVisible(True)>
    Sub calc_Combustion(ByVal gan As Object, ByVal lambda As Double, ByVal phi As Double, ByVal Pamb As Double, ByVal Tamb As Double, ByVal check As Short)

    <ComVisible(True)>
    ReadOnly Property Vol_Air_min() As Object

    <ComVisible(True)>
    ReadOnly Property Vol_Air() As Object

    <ComVisible(True)>
    ReadOnly Property xN2_dry() As Object

    <ComVisible(True)>
    ReadOnly Property xN2_hum() As Object

    <ComVisible(True)>
    ReadOnly Property xCO2_dry() As Object

    <ComVisible(True)>
    ReadOnly Property xCO2_hum() As Object

    <ComVisible(True)>
    ReadOnly Property xAr_dry() As Object

    <ComVisible(True)>
    ReadOnly Property xAr_hum() As Object

    <ComVisible(True)>
    ReadOnly Property xO2_dry() As Object

    <ComVisible(True)>
    ReadOnly Property xO2_hum() As Object

    <ComVisible(True)>
    ReadOnly Property xH2O() As Object

    <ComVisible(True)>
    ReadOnly Property xSO2_dry() As Object

    <ComVisible(True)>
    ReadOnly Property xSO2_hum() As Object

    <ComVisible(True)>
    ReadOnly Property Vol_ex_dry() As Object

    <ComVisible(True)>
    ReadOnly Property Vol_ex_hum() As Object

    <ComVisible(True)>
    ReadOnly Property Rho_dry() As Object

    <ComVisible(True)>
    ReadOnly Property Rho_hum() As Object

    <ComVisible(True)>
    ReadOnly Property cp_dry() As Object

    <ComVisible(True)>
    ReadOnly Property cp_hum() As Object

    <ComVisible(True)>
    ReadOnly Property DynVis_dry() As Object

    <ComVisible(True)>
    ReadOnly Property DynVis_hum() As Object

    <ComVisible(True)>
    ReadOnly Property x58_dry() As IGan

    <ComVisible(True)>
    ReadOnly Property x58_hum() As IGan

    <ComVisible(True)>
    ReadOnly Property x58_vol_dry() As IGan

    <ComVisible(True)>
    ReadOnly Property x58_vol_hum() As IGan

    <ComVisible(True)>
    ReadOnly Property c58_mas_dry() As IGan

    <ComVisible(True)>
    ReadOnly Property c58_mas_hum() As IGan

    ''' <summary>
    ''' returns the converted Gan (21 Components)
    ''' </summary>
    ReadOnly Property ConvertedGan() As IGan

    ''' <summary>
    ''' Like ConvertedGan, this has no member-level ComVisible attribute, but the interface-level
    ''' attribute still exposes it to COM. It is declared last, so its slot follows every other
    ''' member.
    ''' </summary>
    ReadOnly Property Prop_Res9(i As Integer) As Object
End Interface
