Imports System.Threading
Imports GasCalc

''' <summary>
''' GERG 2008 properties of FrmGasCalc.App.Gerg2008 for the gas analysis at p, T and the chosen
''' phase.
''' </summary>
Public Class GergPhysCalculation
    Implements IGanCalculation

    ''' <summary>
    ''' Set from outside through InputGan. While it is Nothing, Calc skips the GERG call and leaves
    ''' every output as it was, but still raises CalculationFinished.
    ''' </summary>
    Private _InputGan As IGan
    ''' <summary>
    ''' Each ValueChanged on these four inputs queues a new run through InputValueChanged, and the
    ''' defaults of 6 and 280 give the first run values to work with.
    ''' </summary>
    Private WithEvents _InputP As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pressure", 6)
    Private WithEvents _InputT As LocalizedArgument = New LocalizedArgument("Report_UserInput_Temperature", 280)
    ''' <summary>
    ''' Offers three phase choices keyed 0, 1 and 2, and its Value goes straight into Calc_Gerg08 as
    ''' the phase argument.
    ''' </summary>
    Private WithEvents _InputPhase As DropDownInputArgument = New DropDownInputArgument("InputArgument_Phase", "", "", 1, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_Phase_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_Phase_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_Phase_2")})
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputP, _InputT, _InputPhase, _InputCheck}

    Private _OutputGan As IGan
    ''' <summary>
    ''' Built once per instance from 22 values, the first 0 and every other 1, and handed out
    ''' unchanged by OutputGanFilter.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    Private _OutputZ As LocalizedArgument = New LocalizedArgument("Gerg08_Z")
    Private _OutputK As LocalizedArgument = New LocalizedArgument("Gerg08_K")
    Private _OutputRho As LocalizedArgument = New LocalizedArgument("Gerg08_Rho")
    Private _Outputu As LocalizedArgument = New LocalizedArgument("Gerg08_u")
    Private _Outputh As LocalizedArgument = New LocalizedArgument("Gerg08_h")
    Private _Outputs As LocalizedArgument = New LocalizedArgument("Gerg08_s")
    Private _Outputcv As LocalizedArgument = New LocalizedArgument("Gerg08_cv")
    Private _Outputcp As LocalizedArgument = New LocalizedArgument("Gerg08_cp")
    Private _Outputw As LocalizedArgument = New LocalizedArgument("Gerg08_w")
    Private _Outputkappa As LocalizedArgument = New LocalizedArgument("Gerg08_kappa")
    Private _OutputJThom As LocalizedArgument = New LocalizedArgument("Gerg08_JThom")
    ''' <summary>
    ''' OutputArguments exposes the results in this order. The array must hold the same objects that
    ''' Calc writes, or a display would keep showing stale values.
    ''' </summary>
    Private _Output() As LocalizedArgument = {_OutputZ, _OutputK, _OutputRho, _Outputu, _Outputh, _Outputs, _Outputcv, _Outputcp, _Outputw, _Outputkappa, _OutputJThom}

    ''' <summary>
    ''' Every input change queues a separate run, so typing several digits can queue several runs.
    ''' Each run reads the input values current when it holds the lock, not those at queue time.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputP.ValueChanged, _InputT.ValueChanged, _InputPhase.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.Gerg2008
            If _InputGan IsNot Nothing Then
                ' The shared module keeps its results in its own members, so they are read back
                ' right after the call and before the lock is released, where any other caller
                ' locking the same module could overwrite them.
                FrmGasCalc.App.Gerg2008.Calc_Gerg08(_InputGan, _InputP.Value, _InputT.Value, _InputPhase.Value, _InputCheck.Value)
                _OutputZ.Value = FrmGasCalc.App.Gerg2008.Z
                _OutputK.Value = FrmGasCalc.App.Gerg2008.K
                _OutputRho.Value = FrmGasCalc.App.Gerg2008.Rho
                _Outputu.Value = FrmGasCalc.App.Gerg2008.u
                _Outputh.Value = FrmGasCalc.App.Gerg2008.h
                _Outputs.Value = FrmGasCalc.App.Gerg2008.s
                _Outputcv.Value = FrmGasCalc.App.Gerg2008.cv
                _Outputcp.Value = FrmGasCalc.App.Gerg2008.cp
                _Outputw.Value = FrmGasCalc.App.Gerg2008.w
                _Outputkappa.Value = FrmGasCalc.App.Gerg2008.kappa
                _OutputJThom.Value = FrmGasCalc.App.Gerg2008.JThom
                ' OutputGan is read under the same lock as the values above, so it belongs to the
                ' same run. It stays Nothing until a run with a gas analysis finishes.
                _OutputGan = FrmGasCalc.App.Gerg2008.Gerg08_ConvertedGan
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcGergPhys")
        End Get
    End Property
    Public ReadOnly Property ShowModuleNameInOutputTable As Boolean Implements ICalculation.ShowModuleNameInOutputTable
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Setting the analysis starts nothing. StartCalculation or an input change must follow before
    ''' the outputs reflect the new gas.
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
    ''' Returns the array itself as an ICollection. Callers can replace elements in place, but Add
    ''' or Remove throws NotSupportedException because arrays have a fixed size.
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
        ' Returns at once, because the work runs on a thread-pool thread. Its end is reported only
        ' through CalculationFinished.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
