Imports System.Threading

''' <summary>
''' Methane number of FrmGasCalc.App.MNumber from Hs, normal density and CO2 content.
''' </summary>
Public Class MNumHsRhoCalculation
    Implements ICalculation

    Private WithEvents _InputRho As LocalizedArgument = New LocalizedArgument("Report_UserInput_Density", 0.83363)
    Private WithEvents _InputHs As LocalizedArgument = New LocalizedArgument("Report_UserInput_VolumetricBasis", 42.856)
    Private WithEvents _InputXCO2 As LocalizedArgument = New LocalizedArgument("Report_UserInput_Xco2", 1.91)
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputRho, _InputHs, _InputXCO2, _InputCheck}

    Private _OutputMN As LocalizedArgument = New LocalizedArgument("MN_RG_s")
    Private _Output() As LocalizedArgument = {_OutputMN}

    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputRho.ValueChanged, _InputHs.ValueChanged, _InputXCO2.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.MNumber
            ' The module takes Hs before the density.
            FrmGasCalc.App.MNumber.Calc_MN_RG_s(_InputHs.Value, _InputRho.Value, _InputXCO2.Value, _InputCheck.Value)
            _OutputMN.Value = FrmGasCalc.App.MNumber.MN_RG_s
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcMnumHsRho")
        End Get
    End Property
    Public ReadOnly Property ShowModuleNameInOutputTable As Boolean Implements ICalculation.ShowModuleNameInOutputTable
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property InputArguments() As ICollection(Of CalculationArgument) Implements ICalculation.InputArguments
        Get
            Return _Inputs
        End Get
    End Property
    Public ReadOnly Property OutputArguments() As ICollection(Of LocalizedArgument) Implements ICalculation.OutputArguments
        Get
            Return _Output
        End Get
    End Property
    Public Sub StartCalculation() Implements ICalculation.StartCalculation
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
