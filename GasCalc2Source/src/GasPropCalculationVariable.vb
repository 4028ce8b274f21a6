Imports System.Threading
Imports GasCalc

''' <summary>
''' Gas properties of FrmGasCalc.App.GasProp1995 at reference conditions given by the user: T1 for
''' combustion, T2 and p2 for metering.
''' </summary>
Public Class GasPropCalculationVariable
    Implements IGanCalculation

    ''' <summary>
    ''' Set only through InputGan, which starts no run. While it is Nothing, Calc still raises
    ''' CalculationFinished but leaves the outputs as they were.
    ''' </summary>
    Private _InputGan As IGan
    ''' <summary>
    ''' Declared WithEvents, like T1, T2 and the range option, so that each of the four inputs
    ''' starts a run through InputValueChanged.
    ''' </summary>
    Private WithEvents _Input_p2 As LocalizedArgument = New LocalizedArgument("Report_UserInput_MeteringPressure", 0.101325)
    Private WithEvents _Input_T1 As LocalizedArgument = New LocalizedArgument("Report_UserInput_CombustionTemperature", 298.15)
    Private WithEvents _Input_T2 As LocalizedArgument = New LocalizedArgument("Report_UserInput_MeteringTemperature", 273.15)
    ''' <summary>
    ''' Offers three options keyed 0, 1 and 2. Its Value is the last argument of
    ''' Calc_GASPROP_Variable.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_Input_p2, _Input_T1, _Input_T2, _InputCheck}

    Private _OutputGan As IGan
    ''' <summary>
    ''' Uses the same component array as GasPropCalculationFixed. It is built once for each instance
    ''' by FrmGasCalc.App, so App must exist when this class is constructed.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    ''' <summary>
    ''' Only ten outputs, with no M, drel or Ws entries. A single list is enough because the user's
    ''' own reference conditions replace the fixed reference choice.
    ''' </summary>
    Private _OutputZ As LocalizedArgument = New LocalizedArgument("Gas_Z_var")
    Private _OutputRho As LocalizedArgument = New LocalizedArgument("Gas_Rho_var")
    Private _OutputHsm As LocalizedArgument = New LocalizedArgument("Gas_Hsm_var")
    Private _OutputHs As LocalizedArgument = New LocalizedArgument("Gas_Hs_var")
    Private _OutputHsv As LocalizedArgument = New LocalizedArgument("Gas_Hsv_var")
    Private _OutputHsv_kWh As LocalizedArgument = New LocalizedArgument("Gas_Hsv_kWh_var")
    Private _OutputHim As LocalizedArgument = New LocalizedArgument("Gas_Him_var")
    Private _OutputHi As LocalizedArgument = New LocalizedArgument("Gas_Hi_var")
    Private _OutputHiv As LocalizedArgument = New LocalizedArgument("Gas_Hiv_var")
    Private _OutputHiv_kWh As LocalizedArgument = New LocalizedArgument("Gas_Hiv_kWh_var")
    Private _Output() As LocalizedArgument = {_OutputZ, _OutputRho, _OutputHsm, _OutputHs, _OutputHsv, _OutputHsv_kWh, _OutputHim, _OutputHi, _OutputHiv, _OutputHiv_kWh}

    ''' <summary>
    ''' Each change queues its own run. Runs read the inputs only once they hold the lock, so the
    ''' run that finishes last reflects the latest input values.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Input_p2.ValueChanged, _Input_T1.ValueChanged, _Input_T2.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.GasProp1995
            If _InputGan IsNot Nothing Then
                ' The module takes p2 before T1 and T2.
                FrmGasCalc.App.GasProp1995.Calc_GASPROP_Variable(_InputGan, _Input_p2.Value, _Input_T1.Value, _Input_T2.Value, _InputCheck.Value)
                ' Reads the same Zn and Rho_n properties that GasPropCalculationFixed shows as
                ' normal-condition values, so their contents depend on which Calc_ method the
                ' module ran last. Both classes lock GasProp1995, which keeps a fixed run from
                ' coming between this call and these reads.
                _OutputZ.Value = FrmGasCalc.App.GasProp1995.Zn
                _OutputRho.Value = FrmGasCalc.App.GasProp1995.Rho_n
                _OutputHsm.Value = FrmGasCalc.App.GasProp1995.Hsm
                _OutputHs.Value = FrmGasCalc.App.GasProp1995.Hs
                _OutputHsv.Value = FrmGasCalc.App.GasProp1995.Hsv
                _OutputHsv_kWh.Value = FrmGasCalc.App.GasProp1995.Hsv_kWh
                _OutputHim.Value = FrmGasCalc.App.GasProp1995.Him
                _OutputHi.Value = FrmGasCalc.App.GasProp1995.Hi
                _OutputHiv.Value = FrmGasCalc.App.GasProp1995.Hiv
                _OutputHiv_kWh.Value = FrmGasCalc.App.GasProp1995.Hiv_kWh
                ' OutputGan stays Nothing until a run has had a gas analysis to work on.
                _OutputGan = FrmGasCalc.App.GasProp1995.ConvertedGan
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcGpropRefVariable")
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
    Public ReadOnly Property InputArguments() As ICollection(Of CalculationArgument) Implements ICalculation.InputArguments
        Get
            Return _Inputs
        End Get
    End Property
    Public ReadOnly Property OutputArguments() As ICollection(Of LocalizedArgument) Implements ICalculation.OutputArguments
        Get
            ' Always the same array. Its elements are updated in place by Calc, so a caller can
            ' keep it and reread the values after each CalculationFinished.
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
        ' Returns at once. Calc runs later on a thread-pool thread.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
