Imports System.Threading
Imports GasCalc

''' <summary>
''' Orifice plate flow of FrmGasCalc.App.Orifice for the gas analysis. Diameter and expansion
''' coefficient of the orifice and of the pipe are grouped.
''' </summary>
Public Class OrificeCalculation
    Implements IGanCalculation

    ''' <summary>
    ''' While this is Nothing, Calc skips the orifice call and leaves all outputs and OutputGan
    ''' unchanged, but still raises CalculationFinished.
    ''' </summary>
    Private _InputGan As IGan
    ''' <summary>
    ''' Each of the nine WithEvents inputs is listed in the Handles clause of InputValueChanged. An
    ''' input added without being listed there queues no run when it changes.
    ''' </summary>
    Private WithEvents _InputP As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pressure", 6)
    Private WithEvents _InputT As LocalizedArgument = New LocalizedArgument("Report_UserInput_Temperature", 280)
    Private WithEvents _Input_dp As LocalizedArgument = New LocalizedArgument("Report_UserInput_DeltaP", 200)
    ''' <summary>
    ''' The default diameters, 100 for the orifice and 200 for the pipe, keep the orifice the
    ''' smaller of the two.
    ''' </summary>
    Private WithEvents _Input_dOr As LocalizedArgument = New LocalizedArgument("Report_UserInput_OrificeDiameter", 100)
    Private WithEvents _Input_expanOr As LocalizedArgument = New LocalizedArgument("Report_UserInput_OrificeExpansion", 0.000016)
    ''' <summary>
    ''' The group is not declared WithEvents, so its own events are not handled here. Changes arrive
    ''' through its two members, which are handled one by one.
    ''' </summary>
    Private _InputOrifice As GroupedInputArgument = New GroupedInputArgument("InputArgument_Orifice", _Input_dOr, _Input_expanOr)
    Private WithEvents _Input_DPi As LocalizedArgument = New LocalizedArgument("Report_UserInput_PipeDiameter", 200)
    Private WithEvents _Input_expanPi As LocalizedArgument = New LocalizedArgument("Report_UserInput_PipeExpansion", 0.0000112)
    ''' <summary>
    ''' The pipe group follows the same pattern: _Input_DPi and _Input_expanPi are handled one by
    ''' one, and only this group appears in _Inputs.
    ''' </summary>
    Private _InputPipe As GroupedInputArgument = New GroupedInputArgument("InputArgument_Pipe", _Input_DPi, _Input_expanPi)
    Private WithEvents _InputTappings As LocalizedArgument = New LocalizedArgument("Report_UserInput_Tappings", 1)
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputP, _InputT, _Input_dp, _InputOrifice, _InputPipe, _InputTappings, _InputCheck}

    Private _OutputGan As IGan
    ''' <summary>
    ''' Built per instance from 22 values, the first 0 and every other 1, and returned unchanged by
    ''' OutputGanFilter.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    Private _OutputVn As LocalizedArgument = New LocalizedArgument("Orifice_Vn")
    Private _OutputVb As LocalizedArgument = New LocalizedArgument("Orifice_Vb")
    Private _OutputQE As LocalizedArgument = New LocalizedArgument("Orifice_QE")
    Private _OutputRe As LocalizedArgument = New LocalizedArgument("Orifice_Re")
    Private _OutputC As LocalizedArgument = New LocalizedArgument("Orifice_C")
    Private _Outpute As LocalizedArgument = New LocalizedArgument("Orifice_e")
    Private _Outputd_Or As LocalizedArgument = New LocalizedArgument("Orifice_d_Or")
    Private _OutputD_Pi As LocalizedArgument = New LocalizedArgument("Orifice_D_Pi")
    Private _Outputbeta As LocalizedArgument = New LocalizedArgument("Orifice_beta")
    Private _OutputK As LocalizedArgument = New LocalizedArgument("Orifice_K")
    Private _Outputkappa As LocalizedArgument = New LocalizedArgument("Orifice_kappa")
    Private _OutputJThom As LocalizedArgument = New LocalizedArgument("Orifice_JThom")
    Private _OutputDynVis As LocalizedArgument = New LocalizedArgument("Orifice_DynVis")
    Private _OutputRho As LocalizedArgument = New LocalizedArgument("Orifice_Rho")
    Private _OutputRho_n As LocalizedArgument = New LocalizedArgument("Orifice_Rho_n")
    Private _OutputRho_20 As LocalizedArgument = New LocalizedArgument("Orifice_Rho_20")
    Private _OutputT_cor As LocalizedArgument = New LocalizedArgument("Orifice_T_cor")
    Private _Outputd_omega As LocalizedArgument = New LocalizedArgument("Orifice_d_omega")
    ''' <summary>
    ''' OutputArguments exposes these eighteen results in this order. Each one must also be assigned
    ''' in Calc, or it keeps its last value.
    ''' </summary>
    Private _Output() As LocalizedArgument = {_OutputVn, _OutputVb, _OutputQE, _OutputRe, _OutputC, _Outpute, _Outputd_Or, _OutputD_Pi, _Outputbeta, _OutputK, _Outputkappa, _OutputJThom, _OutputDynVis, _OutputRho, _OutputRho_n, _OutputRho_20, _OutputT_cor, _Outputd_omega}

    ''' <summary>
    ''' The grouped members are listed here one by one. A run reads every input afresh when it holds
    ''' the lock, so several quick changes may queue runs that read the same values.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputP.ValueChanged, _InputT.ValueChanged, _Input_dp.ValueChanged, _Input_dOr.ValueChanged, _Input_expanOr.ValueChanged, _Input_DPi.ValueChanged, _Input_expanPi.ValueChanged, _InputTappings.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.Orifice
            If _InputGan IsNot Nothing Then
                ' The argument order differs from the declaration order: differential pressure,
                ' orifice diameter and pipe diameter come first, then the two expansion
                ' coefficients, the tappings and the range check. Swapping two of them would still
                ' compile and would mix the values without any error.
                FrmGasCalc.App.Orifice.calc_Orifice(_InputGan, _InputP.Value, _InputT.Value, _Input_dp.Value, _Input_dOr.Value, _Input_DPi.Value, _Input_expanOr.Value, _Input_expanPi.Value, _InputTappings.Value, _InputCheck.Value)
                ' The results live in the shared module, so all eighteen are read while the lock
                ' is held, before another run can overwrite them.
                _OutputVn.Value = FrmGasCalc.App.Orifice.Vn
                _OutputVb.Value = FrmGasCalc.App.Orifice.Vb
                _OutputQE.Value = FrmGasCalc.App.Orifice.QE
                _OutputRe.Value = FrmGasCalc.App.Orifice.Re
                _OutputC.Value = FrmGasCalc.App.Orifice.C
                _Outpute.Value = FrmGasCalc.App.Orifice.e
                _Outputd_Or.Value = FrmGasCalc.App.Orifice.d_Or
                _OutputD_Pi.Value = FrmGasCalc.App.Orifice.D_Pi
                _Outputbeta.Value = FrmGasCalc.App.Orifice.beta
                _OutputK.Value = FrmGasCalc.App.Orifice.K
                _Outputkappa.Value = FrmGasCalc.App.Orifice.kappa
                _OutputJThom.Value = FrmGasCalc.App.Orifice.JThom
                _OutputDynVis.Value = FrmGasCalc.App.Orifice.DynVis
                _OutputRho.Value = FrmGasCalc.App.Orifice.Rho
                _OutputRho_n.Value = FrmGasCalc.App.Orifice.Rho_n
                _OutputRho_20.Value = FrmGasCalc.App.Orifice.Rho_20
                _OutputT_cor.Value = FrmGasCalc.App.Orifice.T_cor
                _Outputd_omega.Value = FrmGasCalc.App.Orifice.d_omega
                ' OutputGan is taken in the same locked block, so it matches the eighteen values.
                ' It stays Nothing until the first run with an analysis.
                _OutputGan = FrmGasCalc.App.Orifice.ConvertedGan
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    ''' <summary>
    ''' The text is looked up through ClsMultiLanguage on every read rather than stored.
    ''' </summary>
    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcOrifice")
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
    ''' Returns the fixed-size array: seven entries, two of them groups, which stand for the nine
    ''' values handled in InputValueChanged. Add or Remove on it throws NotSupportedException.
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
    ''' <summary>
    ''' Returns the same object on every read, so a caller that changes it changes it for all later
    ''' reads.
    ''' </summary>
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
    ''' Returns immediately, and completion is reported only through CalculationFinished, raised on
    ''' the worker thread.
    ''' </summary>
    Public Sub StartCalculation() Implements ICalculation.StartCalculation
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
