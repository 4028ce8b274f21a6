' Declares the COM-visible CO2 contract with three calculation calls, each paired by suffix with
' its own result and error properties. Calc_Spec and Calc_Spec_21 take a gan object, while
' Calc_Spec_Sim takes Hs, Rho_n and x_CO2 doubles instead.
Imports System.Runtime.InteropServices

<Guid("C7725D58-CF9F-413A-A05D-E8BB04E0DA2C"), ComVisible(True)>
Public Interface ICO2
    Sub Calc_Spec(gan As Object,
                  check As Short)

    Sub Calc_Spec_21(gan As Object, check As Short)

    Sub Calc_Spec_Sim(Hs As Double,
                      Rho_n As Double,
                      x_CO2 As Double,
                      check As Short)

    ReadOnly Property E_spec As Object
    ReadOnly Property Hiv As Object

    ReadOnly Property E_spec_x21 As Object
    ReadOnly Property Hiv_x21 As Object

    ReadOnly Property E_spec_s As Object
    ReadOnly Property Hiv_s As Object

    ReadOnly Property Err As Integer
    ReadOnly Property ConvertedGan As IGan


    ReadOnly Property Err_21 As Integer
    ReadOnly Property ConvertedGan_21 As IGan

    ReadOnly Property Err_Sim As Integer
End Interface
