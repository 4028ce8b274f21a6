' Runs a set of gas-property calculations for one gas composition on a thread-pool thread and
' publishes the results as localized output arguments. A change to any input argument, or a call
' to StartCalculation, queues Calc. Calc feeds the composition, pressure, temperature, phase and
' range-check choice to each shared calculator on FrmGasCalc.App in turn, then copies each
' calculator's results into the matching output field. CalculationFinished is raised at the end of
' every run, even when no composition is set. The reference-conditions choice only decides which
' of two output lists OutputArguments returns; both lists are filled on every run.
Imports System.Threading
Imports GasCalc


''' <summary>
''' Keeps one composition, five input arguments and a fixed set of output arguments. Consumers read
''' InputArguments and OutputArguments and listen for CalculationFinished.
''' </summary>
Public Class ExtendCalculation
    Implements IGanCalculation

    ''' <summary>
    ''' Composition used by Calc. While it is Nothing, a run leaves every output unchanged and only
    ''' raises CalculationFinished.
    ''' </summary>
    Private _InputGan As IGan
    ''' <summary>
    ''' Pressure and temperature are declared WithEvents so that their ValueChanged events reach
    ''' InputValueChanged, and each edit starts a new run. Calc passes both to the pressure- and
    ''' temperature-dependent calculators.
    ''' </summary>
    Private WithEvents _InputP As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pressure", 6)
    Private WithEvents _InputT As LocalizedArgument = New LocalizedArgument("Report_UserInput_Temperature", 280)
    ''' <summary>
    ''' Value 0 makes OutputArguments return _Output; any other value returns _Output_15C. The value
    ''' is never passed into a calculator.
    ''' </summary>
    Private WithEvents _InputReference As RadioButtonInputArgument = New RadioButtonInputArgument("InputArgument_ReferenceConditions", "", "", True, 0, "InputArgument_ReferenceConditions_Description", _
                                                                                            New KeyValuePair(Of Object, String)() _
                                                                                         {New KeyValuePair(Of Object, String)(0, "InputArgument_ReferenceConditions_0"), _
                                                                                          New KeyValuePair(Of Object, String)(1, "InputArgument_ReferenceConditions_1")})

    ''' <summary>
    ''' The selected phase value is passed only to the GERG 2008 calculation.
    ''' </summary>
    Private WithEvents _InputPhase As DropDownInputArgument = New DropDownInputArgument("InputArgument_Phase", "", "", 1, _
                                                                                                                             {New KeyValuePair(Of Object, String)(0, "InputArgument_Phase_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_Phase_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_Phase_2")})
    ''' <summary>
    ''' The selected range-check value is passed to every calculator call in Calc.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                                                             {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' The field initializers run in declaration order, so the input fields above already hold
    ''' their objects when this array is built. The array holds those same instances, so edits made
    ''' through InputArguments fire the handlers in this class.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputP, _InputT, _InputReference, _InputPhase, _InputCheck}

    ' Output

    Private _OutputGan As IGan
    ''' <summary>
    ''' Filter composition built once through the application's factory and handed out unchanged by
    ''' OutputGanFilter.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    ''' <summary>
    ''' Each output argument is created once and reused. Calc overwrites its Value on every run, so
    ''' consumers holding a reference see the new values after CalculationFinished.
    ''' </summary>
    Private _OutputGasPropM As LocalizedArgument = New LocalizedArgument("Gas_M")
    Private _OutputGasPropZn As LocalizedArgument = New LocalizedArgument("Gas_Zn")
    Private _OutputGasPropZ_15C As LocalizedArgument = New LocalizedArgument("Gas_Z_15C")
    Private _OutputGasPropRhon As LocalizedArgument = New LocalizedArgument("Gas_Rho_n")
    Private _OutputGasPropRho_15C As LocalizedArgument = New LocalizedArgument("Gas_Rho_15C")
    Private _OutputGasPropdrel As LocalizedArgument = New LocalizedArgument("Gas_drel")
    Private _OutputGasPropdrel_15C As LocalizedArgument = New LocalizedArgument("Gas_drel_15C")
    Private _OutputGasPropHsm As LocalizedArgument = New LocalizedArgument("Gas_Hsm")
    Private _OutputGasPropHsm_15C As LocalizedArgument = New LocalizedArgument("Gas_Hsm_15C")
    Private _OutputGasPropHs As LocalizedArgument = New LocalizedArgument("Gas_Hs")
    Private _OutputGasPropHs_15C As LocalizedArgument = New LocalizedArgument("Gas_Hs_15C")
    Private _OutputGasPropHsv As LocalizedArgument = New LocalizedArgument("Gas_Hsv")
    Private _OutputGasPropHsv_kWh As LocalizedArgument = New LocalizedArgument("Gas_Hsv_kWh")
    Private _OutputGasPropHsv_15C As LocalizedArgument = New LocalizedArgument("Gas_Hsv_15C")
    Private _OutputGasPropHsv_kWh_15C As LocalizedArgument = New LocalizedArgument("Gas_Hsv_kWh_15C")
    Private _OutputGasPropHim As LocalizedArgument = New LocalizedArgument("Gas_Him")
    Private _OutputGasPropHim_15C As LocalizedArgument = New LocalizedArgument("Gas_Him_15C")
    Private _OutputGasPropHi As LocalizedArgument = New LocalizedArgument("Gas_Hi")
    Private _OutputGasPropHi_15C As LocalizedArgument = New LocalizedArgument("Gas_Hi_15C")
    Private _OutputGasPropHiv As LocalizedArgument = New LocalizedArgument("Gas_Hiv")
    Private _OutputGasPropHiv_kWh As LocalizedArgument = New LocalizedArgument("Gas_Hiv_kWh")
    Private _OutputGasPropHiv_15C As LocalizedArgument = New LocalizedArgument("Gas_Hiv_15C")
    Private _OutputGasPropHiv_kWh_15C As LocalizedArgument = New LocalizedArgument("Gas_Hiv_kWh_15C")
    Private _OutputGasPropWs As LocalizedArgument = New LocalizedArgument("Gas_Ws")
    Private _OutputGasPropWs_kWh As LocalizedArgument = New LocalizedArgument("Gas_Ws_kWh")
    Private _OutputGasPropWs_15C As LocalizedArgument = New LocalizedArgument("Gas_Ws_15C")
    Private _OutputGasPropWs_kWh_15C As LocalizedArgument = New LocalizedArgument("Gas_Ws_kWh_15C")

    ''' <summary>
    ''' Appears only in _Output. With the other reference choice it is still computed but is not
    ''' listed.
    ''' </summary>
    Private _OutputCO2E_Spec As LocalizedArgument = New LocalizedArgument("CO2_E_spec")

    ''' <summary>
    ''' SGERG results depend on the pressure and temperature inputs, as do the AGA8, transport and
    ''' GERG 2008 results.
    ''' </summary>
    Private _OutputSgergZ As LocalizedArgument = New LocalizedArgument("SGERG_Z_x21")
    Private _OutputSgergK As LocalizedArgument = New LocalizedArgument("SGERG_K_x21")
    Private _OutputSgergRho As LocalizedArgument = New LocalizedArgument("SGERG_Rho_x21")

    Private _OutputAga8Z As LocalizedArgument = New LocalizedArgument("AGA8_Z")
    Private _OutputAga8K As LocalizedArgument = New LocalizedArgument("AGA8_K")
    Private _OutputAga8Rho As LocalizedArgument = New LocalizedArgument("AGA8_Rho")
    Private _OutputAga8u As LocalizedArgument = New LocalizedArgument("AGA8_u")
    Private _OutputAga8h As LocalizedArgument = New LocalizedArgument("AGA8_h")
    Private _OutputAga8s As LocalizedArgument = New LocalizedArgument("AGA8_s")
    Private _OutputAga8cv As LocalizedArgument = New LocalizedArgument("AGA8_cv")
    Private _OutputAga8cp As LocalizedArgument = New LocalizedArgument("AGA8_cp")
    Private _OutputAga8cp0 As LocalizedArgument = New LocalizedArgument("AGA8_cp0")
    Private _OutputAga8w As LocalizedArgument = New LocalizedArgument("AGA8_w")
    Private _OutputAga8kappa As LocalizedArgument = New LocalizedArgument("AGA8_kappa")
    Private _OutputAga8JThom As LocalizedArgument = New LocalizedArgument("AGA8_JThom")

    Private _OutputTranPropPTDynVis As LocalizedArgument = New LocalizedArgument("Transport_DynVis")
    Private _OutputTranPropPTKinVis As LocalizedArgument = New LocalizedArgument("Transport_KinVis")
    Private _OutputTranPropPTLambda As LocalizedArgument = New LocalizedArgument("Transport_Lambda")

    ''' <summary>
    ''' Both numbers depend only on the composition and the range check, not on pressure or
    ''' temperature.
    ''' </summary>
    Private _OutputMN_RG As LocalizedArgument = New LocalizedArgument("MN_RG_x21")
    Private _OutputMN_EN As LocalizedArgument = New LocalizedArgument("MN_EN_x21")

    Private _OutputGergZ As LocalizedArgument = New LocalizedArgument("GERG08_Z")
    Private _OutputGergK As LocalizedArgument = New LocalizedArgument("GERG08_K")
    Private _OutputGergRho As LocalizedArgument = New LocalizedArgument("GERG08_Rho")
    Private _OutputGergu As LocalizedArgument = New LocalizedArgument("GERG08_u")
    Private _OutputGergh As LocalizedArgument = New LocalizedArgument("GERG08_h")
    Private _OutputGergs As LocalizedArgument = New LocalizedArgument("GERG08_s")
    Private _OutputGergcv As LocalizedArgument = New LocalizedArgument("GERG08_cv")
    Private _OutputGergcp As LocalizedArgument = New LocalizedArgument("GERG08_cp")
    Private _OutputGergw As LocalizedArgument = New LocalizedArgument("GERG08_w")
    Private _OutputGergkappa As LocalizedArgument = New LocalizedArgument("GERG08_kappa")
    Private _OutputGergJThom As LocalizedArgument = New LocalizedArgument("GERG08_JThom")

    ''' <summary>
    ''' Output list for reference value 0. It uses the plain GasProp arguments and includes the CO2
    ''' result.
    ''' </summary>
    Private _Output() As LocalizedArgument = {_OutputGasPropM, _OutputGasPropZn, _OutputGasPropRhon, _OutputGasPropdrel, _OutputGasPropHsm, _OutputGasPropHs, _OutputGasPropHsv, _OutputGasPropHsv_kWh, _OutputGasPropHim, _OutputGasPropHi, _OutputGasPropHiv, _OutputGasPropHiv_kWh, _OutputGasPropWs, _OutputGasPropWs_kWh, _
                                                _OutputCO2E_Spec, _
                                                _OutputSgergZ, _OutputSgergK, _OutputSgergRho, _
                                                _OutputAga8Z, _OutputAga8K, _OutputAga8Rho, _OutputAga8u, _OutputAga8h, _OutputAga8s, _OutputAga8cv, _OutputAga8cp, _OutputAga8cp0, _OutputAga8w, _OutputAga8kappa, _OutputAga8JThom, _
                                                _OutputTranPropPTDynVis, _OutputTranPropPTKinVis, _OutputTranPropPTLambda, _
                                                _OutputMN_RG, _OutputMN_EN, _
                                                _OutputGergZ, _OutputGergK, _OutputGergRho, _OutputGergu, _OutputGergh, _OutputGergs, _OutputGergcv, _OutputGergcp, _OutputGergw, _OutputGergkappa, _OutputGergJThom}

    ''' <summary>
    ''' Output list for any other reference value. It swaps in the _15C GasProp variants, keeps the
    ''' shared molar mass argument and omits the CO2 result. All other entries are the same
    ''' instances as in _Output.
    ''' </summary>
    Private _Output_15C() As LocalizedArgument = {_OutputGasPropM, _OutputGasPropZ_15C, _OutputGasPropRho_15C, _OutputGasPropdrel_15C, _OutputGasPropHsm_15C, _OutputGasPropHs_15C, _OutputGasPropHsv_15C, _OutputGasPropHsv_kWh_15C, _OutputGasPropHim_15C, _OutputGasPropHi_15C, _OutputGasPropHiv_15C, _OutputGasPropHiv_kWh_15C, _OutputGasPropWs_15C, _OutputGasPropWs_kWh_15C, _
                                                _OutputSgergZ, _OutputSgergK, _OutputSgergRho, _
                                                _OutputAga8Z, _OutputAga8K, _OutputAga8Rho, _OutputAga8u, _OutputAga8h, _OutputAga8s, _OutputAga8cv, _OutputAga8cp, _OutputAga8cp0, _OutputAga8w, _OutputAga8kappa, _OutputAga8JThom, _
                                                _OutputTranPropPTDynVis, _OutputTranPropPTKinVis, _OutputTranPropPTLambda, _
                                                _OutputMN_RG, _OutputMN_EN, _
                                                _OutputGergZ, _OutputGergK, _OutputGergRho, _OutputGergu, _OutputGergh, _OutputGergs, _OutputGergcv, _OutputGergcp, _OutputGergw, _OutputGergkappa, _OutputGergJThom}

    ''' <summary>
    ''' Serializes runs of this instance. Runs queued while one is active wait here and then
    ''' recompute with the input values current at that moment.
    ''' </summary>
    Private _MyCalculationLock As Object = New Object

    ''' <summary>
    ''' Starts a full recalculation on any of the five inputs, including the reference choice.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputP.ValueChanged, _InputT.ValueChanged, _InputReference.ValueChanged, _InputPhase.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    ''' <summary>
    ''' Also handles the reference choice, together with InputValueChanged. Switching the reference
    ''' changes only which list OutputArguments returns, so listeners are notified at once, and
    ''' again when the queued run ends.
    ''' </summary>
    Private Sub ReferenceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputReference.ValueChanged
        RaiseEvent CalculationFinished(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Thread-pool callback; state is ignored. Each calculator block locks the shared calculator
    ''' object, calls its compute method, and reads results from its properties before releasing the
    ''' lock. This keeps another thread using the same calculator from overwriting those properties
    ''' between the compute call and the reads.
    ''' </summary>
    Private Sub Calc(ByVal state As Object)
        SyncLock _MyCalculationLock
            ' With no composition, every calculator block is skipped, but the event below is still
            ' raised.
            If _InputGan IsNot Nothing Then
                ' GasProp
                SyncLock FrmGasCalc.App.GasProp1995
                    ' The molar mass, the _15C variants and the converted composition all come
                    ' from this single call.
                    FrmGasCalc.App.GasProp1995.Calc_GASPROP(_InputGan, _InputCheck.Value)
                    _OutputGasPropM.Value = FrmGasCalc.App.GasProp1995.M
                    _OutputGasPropZn.Value = FrmGasCalc.App.GasProp1995.Zn
                    _OutputGasPropZ_15C.Value = FrmGasCalc.App.GasProp1995.Z_15C
                    _OutputGasPropRhon.Value = FrmGasCalc.App.GasProp1995.Rho_n
                    _OutputGasPropRho_15C.Value = FrmGasCalc.App.GasProp1995.Rho_15C
                    _OutputGasPropdrel.Value = FrmGasCalc.App.GasProp1995.drel
                    _OutputGasPropdrel_15C.Value = FrmGasCalc.App.GasProp1995.drel_15C
                    _OutputGasPropHsm.Value = FrmGasCalc.App.GasProp1995.Hsm
                    _OutputGasPropHsm_15C.Value = FrmGasCalc.App.GasProp1995.Hsm_15C
                    _OutputGasPropHs.Value = FrmGasCalc.App.GasProp1995.Hs
                    _OutputGasPropHs_15C.Value = FrmGasCalc.App.GasProp1995.Hs_15C
                    _OutputGasPropHsv.Value = FrmGasCalc.App.GasProp1995.Hsv
                    _OutputGasPropHsv_kWh.Value = FrmGasCalc.App.GasProp1995.Hsv_kWh
                    _OutputGasPropHsv_15C.Value = FrmGasCalc.App.GasProp1995.Hsv_15C
                    _OutputGasPropHsv_kWh_15C.Value = FrmGasCalc.App.GasProp1995.Hsv_kWh_15C
                    _OutputGasPropHim.Value = FrmGasCalc.App.GasProp1995.Him
                    _OutputGasPropHim_15C.Value = FrmGasCalc.App.GasProp1995.Him_15C
                    _OutputGasPropHi.Value = FrmGasCalc.App.GasProp1995.Hi
                    _OutputGasPropHi_15C.Value = FrmGasCalc.App.GasProp1995.Hi_15C
                    _OutputGasPropHiv.Value = FrmGasCalc.App.GasProp1995.Hiv
                    _OutputGasPropHiv_kWh.Value = FrmGasCalc.App.GasProp1995.Hiv_kWh
                    _OutputGasPropHiv_15C.Value = FrmGasCalc.App.GasProp1995.Hiv_15C
                    _OutputGasPropHiv_kWh_15C.Value = FrmGasCalc.App.GasProp1995.Hiv_kWh_15C
                    _OutputGasPropWs.Value = FrmGasCalc.App.GasProp1995.Ws
                    _OutputGasPropWs_kWh.Value = FrmGasCalc.App.GasProp1995.Ws_kWh
                    _OutputGasPropWs_15C.Value = FrmGasCalc.App.GasProp1995.Ws_15C
                    _OutputGasPropWs_kWh_15C.Value = FrmGasCalc.App.GasProp1995.Ws_kWh_15C
                    ' The composition exposed by OutputGan is replaced here on each run with a
                    ' composition set; it is Nothing until the first such run.
                    _OutputGan = FrmGasCalc.App.GasProp1995.ConvertedGan
                End SyncLock

                ' CO2
                SyncLock FrmGasCalc.App.CO2
                    ' The CO2 result depends only on the composition and the range check.
                    FrmGasCalc.App.CO2.Calc_Spec(_InputGan, _InputCheck.Value)
                    _OutputCO2E_Spec.Value = FrmGasCalc.App.CO2.E_spec
                End SyncLock

                ' SGERG
                SyncLock FrmGasCalc.App.SGerg
                    ' Passes pressure and temperature straight from the inputs, with no conversion
                    ' here.
                    FrmGasCalc.App.SGerg.Calc_SGERG_xi(_InputGan, _InputP.Value, _InputT.Value, _InputCheck.Value)
                    _OutputSgergZ.Value = FrmGasCalc.App.SGerg.SGERG_Z_x21
                    _OutputSgergK.Value = FrmGasCalc.App.SGerg.SGERG_K_x21
                    _OutputSgergRho.Value = FrmGasCalc.App.SGerg.SGERG_Rho_x21
                End SyncLock

                ' AGA8
                SyncLock FrmGasCalc.App.Aga8
                    ' Same inputs as SGERG, but the AGA8 calculator also provides energy,
                    ' heat-capacity, speed and Joule-Thomson results.
                    FrmGasCalc.App.Aga8.Calc_AGA8(_InputGan, _InputP.Value, _InputT.Value, _InputCheck.Value)
                    _OutputAga8Z.Value = FrmGasCalc.App.Aga8.Z
                    _OutputAga8K.Value = FrmGasCalc.App.Aga8.K
                    _OutputAga8Rho.Value = FrmGasCalc.App.Aga8.Rho
                    _OutputAga8u.Value = FrmGasCalc.App.Aga8.u
                    _OutputAga8h.Value = FrmGasCalc.App.Aga8.h
                    _OutputAga8s.Value = FrmGasCalc.App.Aga8.s
                    _OutputAga8cv.Value = FrmGasCalc.App.Aga8.cv
                    _OutputAga8cp.Value = FrmGasCalc.App.Aga8.cp
                    _OutputAga8cp0.Value = FrmGasCalc.App.Aga8.cp0
                    _OutputAga8w.Value = FrmGasCalc.App.Aga8.w
                    _OutputAga8kappa.Value = FrmGasCalc.App.Aga8.kappa
                    _OutputAga8JThom.Value = FrmGasCalc.App.Aga8.JThom
                End SyncLock

                ' Transport Properties
                SyncLock FrmGasCalc.App.TranProp
                    ' The transport calculation takes the same pressure and temperature, and its
                    ' three results are read right after the call.
                    FrmGasCalc.App.TranProp.calc_TransportPressure(_InputGan, _InputP.Value, _InputT.Value, _InputCheck.Value)
                    _OutputTranPropPTDynVis.Value = FrmGasCalc.App.TranProp.DynVis
                    _OutputTranPropPTKinVis.Value = FrmGasCalc.App.TranProp.KinVis
                    _OutputTranPropPTLambda.Value = FrmGasCalc.App.TranProp.Lambda
                End SyncLock

                ' Both calculations share one lock because each reads its result from the same
                ' calculator object right after its own call.
                SyncLock FrmGasCalc.App.MNumber
                    FrmGasCalc.App.MNumber.Calc_MN_RG_x21(_InputGan, _InputCheck.Value)
                    _OutputMN_RG.Value = FrmGasCalc.App.MNumber.MN_RG_x21
                    ' Called with two fixed arguments of 1 instead of any input value.
                    FrmGasCalc.App.MNumber.Calc_MN_EN(_InputGan, 1, 1, _InputCheck.Value)
                    _OutputMN_EN.Value = FrmGasCalc.App.MNumber.MN_EN
                End SyncLock


                ' GERG 2008
                SyncLock FrmGasCalc.App.Gerg2008
                    ' The only call that receives the phase input.
                    FrmGasCalc.App.Gerg2008.Calc_Gerg08(_InputGan, _InputP.Value, _InputT.Value, _InputPhase.Value, _InputCheck.Value)
                    _OutputGergZ.Value = FrmGasCalc.App.Gerg2008.Z
                    _OutputGergK.Value = FrmGasCalc.App.Gerg2008.K
                    _OutputGergRho.Value = FrmGasCalc.App.Gerg2008.Rho
                    _OutputGergu.Value = FrmGasCalc.App.Gerg2008.u
                    _OutputGergh.Value = FrmGasCalc.App.Gerg2008.h
                    _OutputGergs.Value = FrmGasCalc.App.Gerg2008.s
                    _OutputGergcv.Value = FrmGasCalc.App.Gerg2008.cv
                    _OutputGergcp.Value = FrmGasCalc.App.Gerg2008.cp
                    _OutputGergw.Value = FrmGasCalc.App.Gerg2008.w
                    _OutputGergkappa.Value = FrmGasCalc.App.Gerg2008.kappa
                    _OutputGergJThom.Value = FrmGasCalc.App.Gerg2008.JThom
                End SyncLock

            End If

            ' Raised inside the lock on the thread-pool thread, so handlers run on that thread
            ' before the next queued run can start. UI handlers must marshal to their own thread.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

#Region "IGanCalculation"

    ''' <summary>
    ''' Localized display name looked up each time the property is read.
    ''' </summary>
    Public ReadOnly Property Description() As String Implements IGanCalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcExtend")
        End Get
    End Property

    ''' <summary>
    ''' Always True for this calculation.
    ''' </summary>
    Public ReadOnly Property ShowModuleNameInOutputTable() As Boolean Implements IGanCalculation.ShowModuleNameInOutputTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Setting the composition does not start a run; StartCalculation or an input change is needed.
    ''' </summary>
    Public Property InputGan() As IGan Implements IGanCalculation.InputGan
        Get
            Return _InputGan
        End Get
        Set(ByVal value As IGan)
            _InputGan = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same array instance every time.
    ''' </summary>
    Public ReadOnly Property InputArguments() As System.Collections.Generic.ICollection(Of CalculationArgument) Implements IGanCalculation.InputArguments
        Get
            Return _Inputs
        End Get
    End Property

    ''' <summary>
    ''' Evaluated on each read, so a caller that reads it after CalculationFinished gets the list
    ''' matching the current reference choice.
    ''' </summary>
    Public ReadOnly Property OutputArguments() As System.Collections.Generic.ICollection(Of LocalizedArgument) Implements IGanCalculation.OutputArguments
        Get
            ' Example: the reference choice is 1, so _Output_15C is returned and the Zn and Hs
            ' arguments are replaced by Z_15C and Hs_15C.
            If _InputReference.Value = 0 Then
                Return _Output
            Else
                Return _Output_15C
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the filter composition built when the object was created.
    ''' </summary>
    Public ReadOnly Property OutputGanFilter() As IGan Implements IGanCalculation.OutputGanFilter
        Get
            Return _OutputGanFilter
        End Get
    End Property

    ''' <summary>
    ''' Returns the composition from the last run that had one. It is read without taking
    ''' _MyCalculationLock.
    ''' </summary>
    Public ReadOnly Property OutputGan() As IGan Implements IGanCalculation.OutputGan
        Get
            Return _OutputGan
        End Get
    End Property

    ''' <summary>
    ''' Returns at once. Results arrive later through CalculationFinished, and repeated calls queue
    ''' one run each.
    ''' </summary>
    Public Sub StartCalculation() Implements IGanCalculation.StartCalculation
        ThreadPool.QueueUserWorkItem(AddressOf Calc)
    End Sub

    ''' <summary>
    ''' Raised once at the end of every Calc run and also directly when the reference choice
    ''' changes.
    ''' </summary>
    Public Event CalculationFinished As EventHandler(Of EventArgs) Implements IGanCalculation.CalculationFinished

#End Region

End Class
