''' <summary>
''' Exposes CO2 emission results as Excel worksheet functions through Excel-DNA, in two forms.
''' CO2_E_spec and CO2_Hiv convert a gas analysis range with ConvertToIGan, pass the check mode to
''' CheckParameter and run GasCalcApp.CO2.Calc_Spec. CO2_E_spec_s and CO2_Hiv_s skip the analysis
''' and instead pass the superior calorific value, normal density and CO2 mole fraction to
''' Calc_Spec_Sim. Each function then reads one result from the shared GasCalcApp.CO2 object, and
''' any exception becomes the returned message text.
''' </summary>
Public Class CO2

    ''' <summary>
    ''' Follows the same steps as the AGA8_ functions but without pressure or temperature. This
    ''' analysis is described as 58 components rather than 21, and the same ConvertToIGan handles
    ''' it.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Spec. CO2 emission factor: E_spec [t/TJ]")>
    Public Shared Function CO2_E_spec(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> gan As Object(),
                                      <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.CO2.Calc_Spec(ganLocal, check)
            ' Return values
            Return GasCalcApp.CO2.E_spec
        Catch ex As Exception
            ' Errors from conversion, the check or Calc_Spec all end up here as the message
            ' string.
            Return ex.Message
        End Try
    End Function

    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric): Hiv [MJ/m³]")>
    Public Shared Function CO2_Hiv(<ExcelDna.Integration.ExcelArgument(Name:="xi [mol%]", Description:="Gas analyse (58 components)")> gan As Object(),
                                   <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Convert gas analyse vector
            Dim ganLocal As GasCalc.IGan = ConvertToIGan(gan)
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.CO2.Calc_Spec(ganLocal, check)
            ' Return values
            Return GasCalcApp.CO2.Hiv
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The _s functions read E_spec_s and Hiv_s rather than E_spec and Hiv. Results from
    ''' Calc_Spec_Sim are therefore held in separate properties of GasCalcApp.CO2 from those of
    ''' Calc_Spec.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Spec. CO2 emission factor: E_spec [t/TJ]")>
    Public Shared Function CO2_E_spec_s(<ExcelDna.Integration.ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> Hsv As Double,
                                        <ExcelDna.Integration.ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> Rho_n As Double,
                                        <ExcelDna.Integration.ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> xCO2 As Double,
                                        <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        ' With no ConvertToIGan call, CheckParameter runs first, so an invalid check value is the
        ' first error reported. xCO2 is passed on in mol% as typed, with no scaling to a fraction.
        Try
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.CO2.Calc_Spec_Sim(Hsv, Rho_n, xCO2, check)
            ' Return values
            Return GasCalcApp.CO2.E_spec_s
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Makes the same Calc_Spec_Sim call as CO2_E_spec_s with identical arguments, differing only
    ''' in the property it returns.
    ''' </summary>
    <ExcelDna.Integration.ExcelFunction(Category:="GasCalc", Description:="Inf. calorific value (volumetric): Hiv [MJ/m³]")>
    Public Shared Function CO2_Hiv_s(<ExcelDna.Integration.ExcelArgument(Name:="Hsv [MJ/m³]", Description:="Superior calorific value")> Hsv As Double,
                                     <ExcelDna.Integration.ExcelArgument(Name:="ρn [kg/m³]", Description:="Normal density")> Rho_n As Double,
                                     <ExcelDna.Integration.ExcelArgument(Name:="xCO2 [mol%]", Description:="CO2 mole fraction")> xCO2 As Double,
                                     <ExcelDna.Integration.ExcelArgument(Name:="check", Description:="Application range (0=no check, 1=limited range, 2=extended range)")> check As Short) As Object
        Try
            ' Check parameter
            CheckParameter(check)
            ' Calculate
            Call GasCalcApp.CO2.Calc_Spec_Sim(Hsv, Rho_n, xCO2, check)
            ' Return values
            Return GasCalcApp.CO2.Hiv_s
        Catch ex As Exception
            ' A failing Calc_Spec_Sim or check is returned as message text instead of Hiv_s.
            Return ex.Message
        End Try
    End Function
End Class
