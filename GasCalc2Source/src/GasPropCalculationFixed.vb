Imports System.Threading
Imports GasCalc

''' <summary>
''' Gas properties at the fixed reference conditions of FrmGasCalc.App.GasProp1995. The radio
''' button chooses which reference the outputs show, as in ExtendCalculation.
''' </summary>
Public Class GasPropCalculationFixed
    Implements IGanCalculation

    ''' <summary>
    ''' Set only through InputGan, which starts no run. While it is Nothing, Calc skips the module
    ''' call but still raises CalculationFinished with the previous values.
    ''' </summary>
    Private _InputGan As IGan
    ''' <summary>
    ''' Offers two options keyed 0 and 1. OutputArguments shows the plain list for 0 and the _15C
    ''' list for any other value. Two handlers hook its ValueChanged: InputValueChanged, which
    ''' queues a run, and ReferenceChanged.
    ''' </summary>
    Private WithEvents _InputReference As RadioButtonInputArgument = New RadioButtonInputArgument("InputArgument_ReferenceConditions", "", "", True, 0, "InputArgument_ReferenceConditions_Description", _
                                                                                            New KeyValuePair(Of Object, String)() _
                                                                                         {New KeyValuePair(Of Object, String)(0, "InputArgument_ReferenceConditions_0"), _
                                                                                          New KeyValuePair(Of Object, String)(1, "InputArgument_ReferenceConditions_1")})
    ''' <summary>
    ''' Offers three options keyed 0, 1 and 2. Calc passes its Value as the module's second
    ''' argument.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputReference, _InputCheck}

    Private _OutputGan As IGan
    ''' <summary>
    ''' Built once for each instance by FrmGasCalc.App, so App must exist at construction.
    ''' OutputGanFilter hands out this same object every time.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    ''' <summary>
    ''' _OutputM has no _15C twin. It sits first in both lists, so it shows under either reference.
    ''' </summary>
    Private _OutputM As LocalizedArgument = New LocalizedArgument("Gas_M")
    Private _OutputZn As LocalizedArgument = New LocalizedArgument("Gas_Zn")
    ''' <summary>
    ''' The _15C fields are filled on every run, even while reference 0 is chosen. That is why a
    ''' change of reference can show values before a new run finishes.
    ''' </summary>
    Private _OutputZ_15C As LocalizedArgument = New LocalizedArgument("Gas_Z_15C")
    Private _OutputRhon As LocalizedArgument = New LocalizedArgument("Gas_Rho_n")
    Private _OutputRho_15C As LocalizedArgument = New LocalizedArgument("Gas_Rho_15C")
    Private _Outputdrel As LocalizedArgument = New LocalizedArgument("Gas_drel")
    Private _Outputdrel_15C As LocalizedArgument = New LocalizedArgument("Gas_drel_15C")
    Private _OutputHsm As LocalizedArgument = New LocalizedArgument("Gas_Hsm")
    Private _OutputHsm_15C As LocalizedArgument = New LocalizedArgument("Gas_Hsm_15C")
    Private _OutputHs As LocalizedArgument = New LocalizedArgument("Gas_Hs")
    Private _OutputHs_15C As LocalizedArgument = New LocalizedArgument("Gas_Hs_15C")
    Private _OutputHsv As LocalizedArgument = New LocalizedArgument("Gas_Hsv")
    Private _OutputHsv_kWh As LocalizedArgument = New LocalizedArgument("Gas_Hsv_kWh")
    Private _OutputHsv_15C As LocalizedArgument = New LocalizedArgument("Gas_Hsv_15C")
    Private _OutputHsv_kWh_15C As LocalizedArgument = New LocalizedArgument("Gas_Hsv_kWh_15C")
    Private _OutputHim As LocalizedArgument = New LocalizedArgument("Gas_Him")
    Private _OutputHim_15C As LocalizedArgument = New LocalizedArgument("Gas_Him_15C")
    Private _OutputHi As LocalizedArgument = New LocalizedArgument("Gas_Hi")
    Private _OutputHi_15C As LocalizedArgument = New LocalizedArgument("Gas_Hi_15C")
    Private _OutputHiv As LocalizedArgument = New LocalizedArgument("Gas_Hiv")
    Private _OutputHiv_kWh As LocalizedArgument = New LocalizedArgument("Gas_Hiv_kWh")
    Private _OutputHiv_15C As LocalizedArgument = New LocalizedArgument("Gas_Hiv_15C")
    Private _OutputHiv_kWh_15C As LocalizedArgument = New LocalizedArgument("Gas_Hiv_kWh_15C")
    Private _OutputWs As LocalizedArgument = New LocalizedArgument("Gas_Ws")
    Private _OutputWs_kWh As LocalizedArgument = New LocalizedArgument("Gas_Ws_kWh")
    Private _OutputWs_15C As LocalizedArgument = New LocalizedArgument("Gas_Ws_15C")
    Private _OutputWs_kWh_15C As LocalizedArgument = New LocalizedArgument("Gas_Ws_kWh_15C")

    ''' <summary>
    ''' Reference 0 list, then the reference 1 list with the _15C values. Both stay below the
    ''' output fields for the same declaration-order reason.
    ''' </summary>
    Private _Output() As LocalizedArgument = {_OutputM, _OutputZn, _OutputRhon, _Outputdrel, _OutputHsm, _OutputHs, _OutputHsv, _OutputHsv_kWh, _OutputHim, _OutputHi, _OutputHiv, _OutputHiv_kWh, _OutputWs, _OutputWs_kWh}
    ''' <summary>
    ''' Has the same 14 positions as _Output, with each entry the reference 1 counterpart of the one
    ''' at the same index. A display built from either list therefore lines up row for row.
    ''' </summary>
    Private _Output_15C() As LocalizedArgument = {_OutputM, _OutputZ_15C, _OutputRho_15C, _Outputdrel_15C, _OutputHsm_15C, _OutputHs_15C, _OutputHsv_15C, _OutputHsv_kWh_15C, _OutputHim_15C, _OutputHi_15C, _OutputHiv_15C, _OutputHiv_kWh_15C, _OutputWs_15C, _OutputWs_kWh_15C}

    ''' <summary>
    ''' Each change queues a run of its own. A run reads the inputs only when it takes the lock, so
    ''' the last run to finish uses the newest values.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputReference.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    ''' <summary>
    ''' Lets listeners reread OutputArguments at once when the reference changes.
    ''' </summary>
    Private Sub ReferenceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputReference.ValueChanged
        ' Runs on the thread that changed the reference, outside the lock, and only signals that
        ' the list has switched. The run queued by InputValueChanged raises the event again later
        ' from the pool, so listeners get it twice for each change of reference.
        RaiseEvent CalculationFinished(Me, New EventArgs)
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' One call fills both reference lists, so the lock covers it and every read.
        SyncLock FrmGasCalc.App.GasProp1995
            If _InputGan IsNot Nothing Then
                ' The reference choice is not passed. The module computes both sets whatever the
                ' radio button shows.
                FrmGasCalc.App.GasProp1995.Calc_GASPROP(_InputGan, _InputCheck.Value)
                ' All 27 output fields are assigned after the single call. Their order among
                ' themselves does not matter, because each one only copies a module property.
                _OutputM.Value = FrmGasCalc.App.GasProp1995.M
                _OutputZn.Value = FrmGasCalc.App.GasProp1995.Zn
                _OutputZ_15C.Value = FrmGasCalc.App.GasProp1995.Z_15C
                _OutputRhon.Value = FrmGasCalc.App.GasProp1995.Rho_n
                _OutputRho_15C.Value = FrmGasCalc.App.GasProp1995.Rho_15C
                _Outputdrel.Value = FrmGasCalc.App.GasProp1995.drel
                _Outputdrel_15C.Value = FrmGasCalc.App.GasProp1995.drel_15C
                _OutputHsm.Value = FrmGasCalc.App.GasProp1995.Hsm
                _OutputHsm_15C.Value = FrmGasCalc.App.GasProp1995.Hsm_15C
                _OutputHs.Value = FrmGasCalc.App.GasProp1995.Hs
                _OutputHs_15C.Value = FrmGasCalc.App.GasProp1995.Hs_15C
                _OutputHsv.Value = FrmGasCalc.App.GasProp1995.Hsv
                _OutputHsv_kWh.Value = FrmGasCalc.App.GasProp1995.Hsv_kWh
                _OutputHsv_15C.Value = FrmGasCalc.App.GasProp1995.Hsv_15C
                _OutputHsv_kWh_15C.Value = FrmGasCalc.App.GasProp1995.Hsv_kWh_15C
                _OutputHim.Value = FrmGasCalc.App.GasProp1995.Him
                _OutputHim_15C.Value = FrmGasCalc.App.GasProp1995.Him_15C
                _OutputHi.Value = FrmGasCalc.App.GasProp1995.Hi
                _OutputHi_15C.Value = FrmGasCalc.App.GasProp1995.Hi_15C
                _OutputHiv.Value = FrmGasCalc.App.GasProp1995.Hiv
                _OutputHiv_kWh.Value = FrmGasCalc.App.GasProp1995.Hiv_kWh
                _OutputHiv_15C.Value = FrmGasCalc.App.GasProp1995.Hiv_15C
                _OutputHiv_kWh_15C.Value = FrmGasCalc.App.GasProp1995.Hiv_kWh_15C
                _OutputWs.Value = FrmGasCalc.App.GasProp1995.Ws
                _OutputWs_kWh.Value = FrmGasCalc.App.GasProp1995.Ws_kWh
                _OutputWs_15C.Value = FrmGasCalc.App.GasProp1995.Ws_15C
                _OutputWs_kWh_15C.Value = FrmGasCalc.App.GasProp1995.Ws_kWh_15C
                ' OutputGan stays Nothing until the first run that has a gas analysis.
                _OutputGan = FrmGasCalc.App.GasProp1995.ConvertedGan
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcGpropRefFixed")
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
            ' Evaluated on every get, so a caller that keeps an earlier collection goes on showing
            ' the old reference. Rereading after CalculationFinished picks up the switch.
            If _InputReference.Value = 0 Then
                Return _Output
            Else
                Return _Output_15C
            End If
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
        ' Returns at once. The results arrive only through CalculationFinished, raised from a
        ' thread-pool thread.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
