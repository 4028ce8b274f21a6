Imports System.Threading
Imports GasCalc

''' <summary>
''' Compressor case B of FrmGasCalc.App.Compress: suction state, outlet pressure and isentropic
''' efficiency known.
''' </summary>
Public Class CompressorBCalculation
    Implements IGanCalculation

    ''' <summary>
    ''' Stays Nothing until a caller sets InputGan. A run started before then changes no outputs but
    ''' still raises CalculationFinished.
    ''' </summary>
    Private _InputGan As IGan
    Private WithEvents _Input_p1 As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pressure", 6)
    Private WithEvents _Input_p2 As LocalizedArgument = New LocalizedArgument("Report_UserInput_OutletPressure", 8)
    Private WithEvents _Input_T1 As LocalizedArgument = New LocalizedArgument("Report_UserInput_Temperature", 280)
    ''' <summary>
    ''' Unlike case A, the isentropic efficiency is an input here, and the outlet temperature is
    ''' computed instead of entered.
    ''' </summary>
    Private WithEvents _Input_Etas As LocalizedArgument = New LocalizedArgument("Report_UserInput_IsentropicEfficiency", 72.33)
    Private WithEvents _Input_Vn As LocalizedArgument = New LocalizedArgument("Report_UserInput_Vn", 1000000)
    Private WithEvents _Input_Etam As LocalizedArgument = New LocalizedArgument("Report_UserInput_MechanicalEfficiency", 99)
    ''' <summary>
    ''' Its selected key, 0, 1 or 2 and 2 by default, goes through untouched as the last argument of
    ''' calc_Comp_B.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_Input_p1, _Input_p2, _Input_T1, _Input_Etas, _Input_Vn, _Input_Etam, _InputCheck}

    ''' <summary>
    ''' Replaced only after a completed module call, so it keeps its last value if InputGan is later
    ''' cleared to Nothing and another run is queued.
    ''' </summary>
    Private _OutputGan As IGan
    ''' <summary>
    ''' Each instance creates its own filter gas from 22 values, the first 0 and the other 21 equal
    ''' to 1. Nothing here changes it afterwards.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    ''' <summary>
    ''' Named outputs with no initial value. Calc fills T2, dh and Pk in that order, which is also
    ''' the order of _Output.
    ''' </summary>
    Private _Output_T2 As LocalizedArgument = New LocalizedArgument("Compress_T2_B")
    Private _Output_dh As LocalizedArgument = New LocalizedArgument("Compress_dh_B")
    Private _Output_Pk As LocalizedArgument = New LocalizedArgument("Compress_Pk_B")
    Private _Output() As LocalizedArgument = {_Output_T2, _Output_dh, _Output_Pk}

    ''' <summary>
    ''' Any of the seven inputs queues a fresh run, so a burst of edits produces a burst of runs.
    ''' They execute one at a time because of the lock in Calc.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Input_p1.ValueChanged, _Input_p2.ValueChanged, _Input_T1.ValueChanged, _Input_Etas.ValueChanged, _Input_Vn.ValueChanged, _Input_Etam.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    ''' <summary>
    ''' Signature fixed by WaitCallback, and the state argument is ignored.
    ''' </summary>
    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.Compress
            If _InputGan IsNot Nothing Then
                ' The module takes ηm before Vn.
                FrmGasCalc.App.Compress.calc_Comp_B(_InputGan, _Input_p1.Value, _Input_p2.Value, _Input_T1.Value, _Input_Etas.Value, _Input_Etam.Value, _Input_Vn.Value, _InputCheck.Value)
                ' T2_B, dh_B and Pk_B are read back from the shared module after the call, so they
                ' describe the most recent calc_Comp_B call made under this lock.
                _Output_T2.Value = FrmGasCalc.App.Compress.T2_B
                _Output_dh.Value = FrmGasCalc.App.Compress.dh_B
                _Output_Pk.Value = FrmGasCalc.App.Compress.Pk_B
                _OutputGan = FrmGasCalc.App.Compress.ConvertedGan
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcCompressB")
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
            ' Only stores the reference, with no lock and no recalculation. Call StartCalculation
            ' afterwards to get outputs for the new gas.
            _InputGan = value
        End Set
    End Property
    Public ReadOnly Property InputArguments() As ICollection(Of CalculationArgument) Implements ICalculation.InputArguments
        Get
            ' The backing array is returned as an ICollection. Add and Remove would throw because
            ' arrays are fixed size, but the argument objects are the live ones Calc reads.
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
        ' Queues Calc and returns immediately, so callers must wait for CalculationFinished before
        ' reading outputs.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    ''' <summary>
    ''' Fires after every queued run, whether or not the module was called.
    ''' </summary>
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
