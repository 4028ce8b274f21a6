Imports System.Threading

''' <summary>
''' SGERG results of FrmGasCalc.App.SGerg from Hs, normal density, CO2 and H2 content at p and T.
''' </summary>
Public Class SGergHsRhoCalculation
    Implements ICalculation

    ''' <summary>
    ''' Inputs are WithEvents so that InputValueChanged can handle their ValueChanged events. Each
    ''' starts at the default shown, so a calculation can run before the user types anything.
    ''' </summary>
    Private WithEvents _InputRho As LocalizedArgument = New LocalizedArgument("Report_UserInput_Density", 0.83363)
    Private WithEvents _InputHs As LocalizedArgument = New LocalizedArgument("Report_UserInput_VolumetricBasis", 42.856)
    Private WithEvents _InputXCO2 As LocalizedArgument = New LocalizedArgument("Report_UserInput_Xco2", 1.91)
    Private WithEvents _InputXH2 As LocalizedArgument = New LocalizedArgument("Report_UserInput_Xh2", 0)
    Private WithEvents _InputP As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pressure", 6)
    Private WithEvents _InputT As LocalizedArgument = New LocalizedArgument("Report_UserInput_Temperature", 280)
    ''' <summary>
    ''' Key 2 is preselected from the keys 0, 1 and 2. Its Value goes unchanged into the last
    ''' argument of Calc_SGERG.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputRho, _InputHs, _InputXCO2, _InputXH2, _InputP, _InputT, _InputCheck}

    ''' <summary>
    ''' Outputs are plain fields, not WithEvents, so the values Calc writes into them start no
    ''' further run.
    ''' </summary>
    Private _OutputZ As LocalizedArgument = New LocalizedArgument("SGERG_Z")
    Private _OutputK As LocalizedArgument = New LocalizedArgument("SGERG_K")
    Private _OutputRho As LocalizedArgument = New LocalizedArgument("SGERG_Rho")
    Private _Output() As LocalizedArgument = {_OutputZ, _OutputK, _OutputRho}

    ''' <summary>
    ''' Every change of any of the seven inputs queues its own run, so editing three fields queues
    ''' three runs. Each run reads the inputs only once it holds the lock, so the last run to take
    ''' the lock sees the latest values.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputRho.ValueChanged, _InputHs.ValueChanged, _InputXCO2.ValueChanged, _InputXH2.ValueChanged, _InputP.ValueChanged, _InputT.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.SGerg
            ' The module takes Hs before the density.
            FrmGasCalc.App.SGerg.Calc_SGERG(_InputHs.Value, _InputRho.Value, _InputXCO2.Value, _InputXH2.Value, _InputP.Value, _InputT.Value, _InputCheck.Value)
            ' The three results are written one after another. Read them after
            ' CalculationFinished, when all of them belong to the same call.
            _OutputZ.Value = FrmGasCalc.App.SGerg.SGERG_Z
            _OutputK.Value = FrmGasCalc.App.SGerg.SGERG_K
            _OutputRho.Value = FrmGasCalc.App.SGerg.SGERG_Rho
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            ' The name is looked up on every read and is not cached in a field.
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcSgergHsRho")
        End Get
    End Property
    Public ReadOnly Property ShowModuleNameInOutputTable As Boolean Implements ICalculation.ShowModuleNameInOutputTable
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Returns the array itself. Arrays are fixed-size, so Add or Remove on the returned
    ''' ICollection throws NotSupportedException.
    ''' </summary>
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
        ' Returns at once. This overload passes Nothing as the state, which Calc ignores.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    ''' <summary>
    ''' Raised once per run of Calc, after the outputs are written.
    ''' </summary>
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
