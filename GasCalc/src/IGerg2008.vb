' Declares the COM-visible contract for three groups of calculation on a gan typed Object. The
' first is the Calc_Gerg08 family, then Calc_FLASH, then Calc_PHASE. Each group has its own result
' members: Z through JThom with Gerg08_Err and Gerg08_ConvertedGan, then x21_liq through
' Flash_gan_conv21, then Phase_Res8 through Phase_gan_x21conv. All Subs return nothing, so results
' are only reachable through those properties. Prop11 is indexed and stands apart at the end.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("BBFD086E-5C3A-4CA2-856F-D0E7F2C0121D")>
Public Interface IGerg2008

    ''' <summary>
    ''' All twelve Calc_Gerg08 Subs share this exact signature, so a caller can switch between them
    ''' without changing arguments. IPhase and check are Short, a 16-bit integer on the COM side.
    ''' </summary>
    Sub Calc_Gerg08(ByVal gan As Object, ByVal p As Double,
                    ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_Z(ByVal gan As Object, ByVal p As Double,
                      ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_K(ByVal gan As Object, ByVal p As Double,
                      ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_Rho(ByVal gan As Object, ByVal p As Double,
                        ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_u(ByVal gan As Object, ByVal p As Double,
                      ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_h(ByVal gan As Object, ByVal p As Double,
                      ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_s(ByVal gan As Object, ByVal p As Double,
                      ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_cv(ByVal gan As Object, ByVal p As Double,
                       ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_cp(ByVal gan As Object, ByVal p As Double,
                       ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_SOS(ByVal gan As Object, ByVal p As Double,
                        ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    Sub Calc_Gerg08_Kappa(ByVal gan As Object, ByVal p As Double,
                          ByVal T As Double, ByVal IPhase As Short,
                          ByVal check As Short)

    Sub Calc_Gerg08_JTC(ByVal gan As Object, ByVal p As Double,
                        ByVal T As Double, ByVal IPhase As Short, ByVal check As Short)

    ''' <summary>
    ''' Calc_FLASH takes no IPhase argument, unlike the Calc_Gerg08 family.
    ''' </summary>
    Sub Calc_FLASH(ByVal gan As Object, ByVal p As Double,
                   ByVal T As Double, ByVal check As Short)

    ''' <summary>
    ''' Step is bracketed because it is a Visual Basic keyword; the parameter name callers see is
    ''' still Step.
    ''' </summary>
    Sub Calc_PHASE(ByVal gan As Object, _
                   ByVal ptab As Double, _
                   ByVal Ttab As Double, _
                   ByVal Frac As Double, _
                   ByVal [Step] As Double, _
                   ByVal TMin As Double, _
                   ByVal PMax As Double, _
                   ByVal PIni As Double, _
                   ByVal check As Short)

    <ComVisible(True)>
    ReadOnly Property Z() As Object

    <ComVisible(True)>
    ReadOnly Property K() As Object

    <ComVisible(True)>
    ReadOnly Property Rho() As Object

    <ComVisible(True)>
    ReadOnly Property u() As Object

    <ComVisible(True)>
    ReadOnly Property h() As Object

    <ComVisible(True)>
    ReadOnly Property s() As Object

    <ComVisible(True)>
    ReadOnly Property cv() As Object

    <ComVisible(True)>
    ReadOnly Property cp() As Object

    <ComVisible(True)>
    ReadOnly Property w() As Object

    <ComVisible(True)>
    ReadOnly Property kappa() As Object

    <ComVisible(True)>
    ReadOnly Property JThom() As Object

    ''' <summary>
    ''' Gerg08_Err is indexed by Integer, so its error codes are read one index at a time rather
    ''' than through a single Err property.
    ''' </summary>
    <ComVisible(True)>
    ReadOnly Property Gerg08_Err(ByVal i As Integer) As Integer

    <ComVisible(True)>
    ReadOnly Property Gerg08_ConvertedGan() As IGan

    ReadOnly Property x21_liq(ByVal i As Integer) As Object

    ReadOnly Property x21_vap(ByVal i As Integer) As Object

    ReadOnly Property F_vap() As Object

    ReadOnly Property PHLC() As Object

    ReadOnly Property Flash_Err() As Integer

    ReadOnly Property Flash_gan_conv21() As IGan

    ReadOnly Property Phase_Res8(ByVal i As Integer) As Object

    ''' <summary>
    ''' Phase_Env returns the whole result as a two-dimensional Double array. Phase_Env_Excel
    ''' returns one element by column and row, and Phase_Env_RowsCount gives the number of rows, for
    ''' callers that read values one at a time.
    ''' </summary>
    ReadOnly Property Phase_Env() As Double(,)

    ReadOnly Property Phase_Env_Excel(ByVal col As Integer, ByVal row As Integer) As Double

    ReadOnly Property Phase_Env_RowsCount() As Integer

    ReadOnly Property Dew_T() As Object

    ReadOnly Property Bub_T() As Object

    ReadOnly Property Dew_p_h() As Object

    ReadOnly Property Dew_p_l() As Object

    ReadOnly Property Max_T() As Object

    ReadOnly Property Max_p() As Object

    ReadOnly Property Crit_T() As Object

    ReadOnly Property Crit_p() As Object

    ''' <summary>
    ''' Phase_Err takes a Short index, while the other indexed properties take Integer, so COM
    ''' callers pass a 16-bit value here.
    ''' </summary>
    ReadOnly Property Phase_Err(ByVal i As Short) As Integer

    ReadOnly Property Phase_gan_x21conv() As IGan

    ReadOnly Property Prop11(i As Integer) As Object
End Interface
