Imports System.Threading
Imports GasCalc

''' <summary>
''' CO2 emission factor and calorific value of the gas analysis, from FrmGasCalc.App.CO2.
''' </summary>
Public Class CO2Calculation
    Implements IGanCalculation

    ''' <summary>
    ''' Set through InputGan. When it is Nothing, Calc leaves the outputs as they are but still
    ''' raises CalculationFinished.
    ''' </summary>
    Private _InputGan As IGan
    ''' <summary>
    ''' This is the only input. Its keys 0, 1 and 2 go to Calc_Spec as the check value, and each
    ''' change queues a new run through InputValueChanged.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputCheck}

    Private _OutputGan As IGan
    ''' <summary>
    ''' The filter has 59 values: slot 0 is 0, followed by 58 ones, so it is longer than the AGA8
    ''' filter. It is built once per instance from FrmGasCalc.App and is handed to GanControl.Filter
    ''' after each run.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    Private _OutputE_Spec As LocalizedArgument = New LocalizedArgument("CO2_E_spec")
    Private _OutputHiv As LocalizedArgument = New LocalizedArgument("CO2_Hiv")
    ''' <summary>
    ''' The array order sets the row order in the output grid, with E_spec first and then Hiv.
    ''' </summary>
    Private _Output() As LocalizedArgument = {_OutputE_Spec, _OutputHiv}

    ''' <summary>
    ''' Every change queues its own run. The lock in Calc makes the runs take turns.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    ''' <summary>
    ''' This method runs on a thread-pool thread. E_spec, Hiv and ConvertedGan are read under the
    ''' same lock right after Calc_Spec, so they all belong to this run's call.
    ''' </summary>
    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.CO2
            If _InputGan IsNot Nothing Then
                FrmGasCalc.App.CO2.Calc_Spec(_InputGan, _InputCheck.Value)
                _OutputE_Spec.Value = FrmGasCalc.App.CO2.E_spec
                _OutputHiv.Value = FrmGasCalc.App.CO2.Hiv
                ' _OutputGan is replaced on every run that has a gas. Without a gas, it keeps the
                ' gan from the previous run.
                _OutputGan = FrmGasCalc.App.CO2.ConvertedGan
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcCO2X21")
        End Get
    End Property
    Public ReadOnly Property ShowModuleNameInOutputTable As Boolean Implements ICalculation.ShowModuleNameInOutputTable
        Get
            Return False
        End Get
    End Property
    Public Property InputGan As IGan Implements IGanCalculation.InputGan
        Get
            Return _InputGan
        End Get
        Set(value As IGan)
            _InputGan = value
        End Set
    End Property
    ''' <summary>
    ''' Callers get the live array, not a copy.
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
    Public ReadOnly Property OutputGanFilter As IGan Implements IGanCalculation.OutputGanFilter
        Get
            Return _OutputGanFilter
        End Get
    End Property
    Public ReadOnly Property OutputGan As IGan Implements IGanCalculation.OutputGan
        Get
            Return _OutputGan
        End Get
    End Property
    ''' <summary>
    ''' The call queues the run and returns at once, and CalculationFinished signals when it has
    ''' finished.
    ''' </summary>
    Public Sub StartCalculation() Implements ICalculation.StartCalculation
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
