' Declares the COM-visible composition object returned by the calculation interfaces' IGan
' members. It has one Double property per component, 58 in all, plus Sum and the IsX21 and IsX58
' flags. Clear, Normalize, MultiplyBy, DivideBy and ConvertTo21Components are Subs that return
' nothing, so any effect they have lands on the instance itself. ToArray, To21Components and
' To59IsoComponents return Double arrays instead, and Clone returns an IGan.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("68390EE4-B529-458E-B491-597EB663EC1A")>
Public Interface IGan

#Region "Component properties"

    ''' <summary>
    ''' Declaration order fixes each component's COM slot, so new components belong at the end of
    ''' this region. The first 21 declared run from CH4 through H2S.
    ''' </summary>
    Property CH4 As Double

    Property N2 As Double

    Property CO2 As Double

    Property C2H6 As Double

    Property C3H8 As Double

    Property n_C4H10 As Double

    Property i_C4H10 As Double

    Property n_C5H12 As Double

    Property i_C5H12 As Double

    Property n_C6H14 As Double

    Property n_C7H16 As Double

    Property n_C8H18 As Double

    Property n_C9H20 As Double

    Property n_C10H22 As Double

    Property He As Double

    Property Ar As Double

    Property H2 As Double

    Property O2 As Double

    Property CO As Double

    Property H2O As Double

    Property H2S As Double

    Property neo_C5H12 As Double

    Property i_C6H14 As Double

    Property z3_C6H14 As Double

    Property z2_2_C6H14 As Double

    Property z2_3_C6H14 As Double

    Property C2H4 As Double

    Property C3H6 As Double

    Property z1_C4H8 As Double

    Property cis_2_C4H8 As Double

    Property tra_2_C4H8 As Double

    Property i_C4H8 As Double

    Property z1_C5H10 As Double

    Property C3H4 As Double

    Property z1_2_C4H6 As Double

    Property z1_3_C4H6 As Double

    Property C2H2 As Double

    Property C5H10 As Double

    Property z_5_C6H12 As Double

    Property C7H14 As Double

    Property c_C6H12 As Double

    Property z6_C7H14 As Double

    Property C8H16 As Double

    Property C6H6 As Double

    Property C7H8 As Double

    Property C8H10 As Double

    Property o_C8H10 As Double

    Property CH3OH As Double

    Property CH3SH As Double

    Property NH3 As Double

    Property HCN As Double

    Property COS As Double

    Property CS2 As Double

    Property Ne As Double

    Property SO2 As Double

    Property N2O As Double

    Property Kr As Double

    Property Xe As Double

#End Region

    ReadOnly Property Sum As Double

    ReadOnly Property IsX21 As Boolean

    ReadOnly Property IsX58 As Boolean

    Sub Clear()

    Sub Normalize()

    Sub MultiplyBy(factor As Double)

    Sub DivideBy(divisor As Double)

    Sub ConvertTo21Components()

    Function ToArray() As Double()

    Function To21Components() As Double()

    Function To59IsoComponents() As Double()

    ''' <summary>
    ''' ToString and Equals are redeclared here because COM clients only see interface members;
    ''' without this they could not call them.
    ''' </summary>
    Function ToString() As String

    Function Equals(other As Object) As Boolean

    Function Clone() As IGan

End Interface
