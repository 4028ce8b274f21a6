Imports System.Threading
Imports GasCalc

''' <summary>
''' Every calculation of GasCalc2's tree computes a demo gas on the thread pool and reports its
''' outputs with CalculationFinished; a gas that is not a demo gas gets the module's licence text.
''' </summary>
<Collection("GasCalc2")>
Public Class CalculationTests
    ''' <summary>
    ''' Run gives gas calculations their input gas, starts the calculation and blocks for up to 30
    ''' seconds on a ManualResetEvent that the CalculationFinished handler sets; it then returns
    ''' OutputArguments. The test runs every calculation of the tree first with a demo gas and then,
    ''' for gas calculations, with a non-demo one. Being in the "GasCalc2" collection keeps it from
    ''' running in parallel with MenuTests, which share the static FrmGasCalc.App.
    ''' </summary>
    Private Shared Function Run(calculation As ICalculation, gan As IGan) As ICollection(Of LocalizedArgument)
        Dim gasCalculation = TryCast(calculation, IGanCalculation)
        ' Calculations that are not IGanCalculation keep their own inputs.
        If gasCalculation IsNot Nothing Then gasCalculation.InputGan = gan
        Using finished As New ManualResetEvent(False)
            Dim handler As EventHandler(Of EventArgs) = Sub() finished.Set()
            AddHandler calculation.CalculationFinished, handler
            calculation.StartCalculation()
            Assert.True(finished.WaitOne(30000), calculation.GetType().Name)
            ' The same instance runs twice, so its handler is removed; a handler left attached
            ' would set an event that is already disposed.
            RemoveHandler calculation.CalculationFinished, handler
        End Using
        Return calculation.OutputArguments
    End Function

    <Fact>
    Public Sub EveryCalculationOfTheTreeComputesADemoGas()
        Dim demo As IGan = FrmGasCalc.App.CreateDemoGan(DemoGan.NordseeErdgasH)
        ' This gas adds up to 100 (0+90+4+1+4+1) but is not a demo gas, so the Demo licence
        ' refuses it.
        Dim notDemo As IGan = FrmGasCalc.App.CreateGanFromComponents(0, 90, 4, 1, 4, 1)
        Dim calculations As ICalculation() = {
            New GasPropCalculationFixed, New GasPropCalculationVariable, New CombustionCalculation, New CO2Calculation, New CO2HsRhoCalculation,
            New MNumX21Calculation, New MNumHsRhoCalculation, New SGergX21Calculation, New SGergHsRhoCalculation, New AGA8Calculation,
            New GergPhysCalculation, New GergFlashCalculation, New GergPhaseCalculation, New GWaterContCalculation, New GWaterDewCalculation,
            New TranPropPTCalculation, New TranPropDTCalculation, New CompressorACalculation, New CompressorBCalculation, New CompressorCCalculation,
            New HeaterCalculation, New OrificeCalculation, New ExtendCalculation}

        For Each calculation As ICalculation In calculations
            Dim name As String = calculation.GetType().Name
            ' A Description containing DataBaseError would mean its text lookup failed.
            Assert.DoesNotContain("DataBaseError", calculation.Description)
            For Each output As LocalizedArgument In Run(calculation, demo)
                Assert.True(TypeOf output.Value Is Double, name & " " & output.LocalizationLookup & ": " & CStr(output.Value))
            Next
            If TypeOf calculation Is IGanCalculation Then
                ' Only the first output is checked for the refusal text.
                Assert.StartsWith("[Err ", CStr(Run(calculation, notDemo).First().Value))
            End If
        Next
    End Sub
End Class
