Imports System.Threading
Imports GasCalc

''' <summary>
''' Methane numbers of FrmGasCalc.App.MNumber for the gas analysis. The check boxes switch the
''' nitrogen and C5+ corrections of the second method.
''' </summary>
Public Class MNumX21Calculation
    Implements IGanCalculation

    ''' <summary>
    ''' While this is Nothing, Calc skips both methane-number calls and leaves the outputs and
    ''' OutputGan as they were, but still raises CalculationFinished.
    ''' </summary>
    Private _InputGan As IGan
    ''' <summary>
    ''' The two check boxes feed only Calc_MN_EN, yet a change to either still reruns both calls,
    ''' including Calc_MN_RG_x21.
    ''' </summary>
    Private WithEvents _InputCorrectionN2 As CheckBoxInputArgument = New CheckBoxInputArgument("InputArgument_CorrectionN2")
    Private WithEvents _InputCorrectionC5 As CheckBoxInputArgument = New CheckBoxInputArgument("InputArgument_CorrectionC5")
    ''' <summary>
    ''' One application-range choice is shared, so the same Value goes to both calls in Calc.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputCorrectionN2, _InputCorrectionC5, _InputCheck}

    Private _OutputGan As IGan
    ''' <summary>
    ''' Built per instance from 22 values, the first 0 and every other 1, and returned unchanged by
    ''' OutputGanFilter.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    Private _OutputMN_RG As LocalizedArgument = New LocalizedArgument("MN_RG_x21")
    Private _OutputMN_EN As LocalizedArgument = New LocalizedArgument("MN_EN_x21")
    ''' <summary>
    ''' OutputArguments exposes the results in this order: the first comes from Calc_MN_RG_x21 and
    ''' the second from Calc_MN_EN.
    ''' </summary>
    Private _Output() As LocalizedArgument = {_OutputMN_RG, _OutputMN_EN}

    ''' <summary>
    ''' Each change queues its own run, and a run reads the inputs current when it holds the lock.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputCorrectionN2.ValueChanged, _InputCorrectionC5.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.MNumber
            If _InputGan IsNot Nothing Then
                ' Both calls leave their results in shared module state, so each result is read
                ' back right after its own call, inside the one lock that covers the pair.
                FrmGasCalc.App.MNumber.Calc_MN_RG_x21(_InputGan, _InputCheck.Value)
                _OutputMN_RG.Value = FrmGasCalc.App.MNumber.MN_RG_x21
                ' Taken before the second call, which converts to 58 components instead of 21.
                _OutputGan = FrmGasCalc.App.MNumber.ConvertedGan
                ' Passes _InputGan again rather than the converted analysis kept in _OutputGan, so
                ' the second method starts from the same input as the first.
                FrmGasCalc.App.MNumber.Calc_MN_EN(_InputGan, _InputCorrectionN2.Value, _InputCorrectionC5.Value, _InputCheck.Value)
                _OutputMN_EN.Value = FrmGasCalc.App.MNumber.MN_EN
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcMnumX21")
        End Get
    End Property
    Public ReadOnly Property ShowModuleNameInOutputTable As Boolean Implements ICalculation.ShowModuleNameInOutputTable
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Setting the analysis starts nothing, so StartCalculation or an input change must follow.
    ''' </summary>
    Public Property InputGan As IGan Implements IGanCalculation.InputGan
        Get
            Return _InputGan
        End Get
        Set(value As IGan)
            _InputGan = value
        End Set
    End Property
    ''' <summary>
    ''' The array is returned as it is. As an ICollection it has a fixed size, so Add or Remove
    ''' throws NotSupportedException.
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
    Public Sub StartCalculation() Implements ICalculation.StartCalculation
        ' Returns immediately, and completion is reported only through CalculationFinished, raised
        ' on the worker thread.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
