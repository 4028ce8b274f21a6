' Runs the shared heater engine on a gas mixture supplied through InputGan, together with six
' numeric inputs and an application-range choice. A change to any input calls StartCalculation,
' which queues Calc on the thread pool. Calc locks FrmGasCalc.App.Heater, runs Calc_Heater, copies
' four result properties and the converted mixture into the outputs, then raises
' CalculationFinished. Setting InputGan only stores the mixture, so it first takes effect on the
' next run. OutputGanFilter is a fixed mixture built once per instance from a constant array.
Imports System.Threading
Imports System.ComponentModel
Imports GasCalc
Imports GasCalc2
Public Class HeaterCalculation
    Implements IGanCalculation

    Private _InputGan As IGan
    Private WithEvents _Input_pH As LocalizedArgument = New LocalizedArgument("Report_UserInput_PressureInputPreHeater", 8)
    Private WithEvents _Input_pR As LocalizedArgument = New LocalizedArgument("Report_UserInput_PressureOutputRegulator", 1.6)
    Private WithEvents _Input_TH As LocalizedArgument = New LocalizedArgument("Report_UserInput_TemperaturePreHeater", 283.15)
    Private WithEvents _Input_TR As LocalizedArgument = New LocalizedArgument("Report_UserInput_TemperatureRegulator", 278.15)
    Private WithEvents _Input_V_n As LocalizedArgument = New LocalizedArgument("Report_UserInput_Vn", 100000)
    Private WithEvents _Input_Eta As LocalizedArgument = New LocalizedArgument("Report_UserInput_PreHeaterEfficiency", 98)
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", _
                                                                          "", _
                                                                          "", _
                                                                          2, _
                                                                          New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                          New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                          New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2"))
    ''' <summary>
    ''' This array must stay below the seven argument fields, because initializers run in
    ''' declaration order and earlier placement would capture Nothing.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_Input_pH, _Input_pR, _Input_TH, _Input_TR, _Input_V_n, _Input_Eta, _InputCheck}


    ''' <summary>
    ''' Stays Nothing until the first run that has a mixture, and afterwards holds the last
    ''' ConvertedGan the engine produced.
    ''' </summary>
    Private _OutputGan As IGan
    ''' <summary>
    ''' Built during field initialization by passing a constant array to CreateGanFromComponents, so
    ''' FrmGasCalc.App must already exist when this class is constructed. Nothing in the class
    ''' changes the filter afterwards.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {
     0 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 1 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
   , 0 _
})


    Private _Output_T_R_in As LocalizedArgument = New LocalizedArgument("Heater_TR1")
    Private _Output_P_H As LocalizedArgument = New LocalizedArgument("Heater_PH")
    Private _Output_P_B As LocalizedArgument = New LocalizedArgument("Heater_PB")
    Private _Output_V_nv As LocalizedArgument = New LocalizedArgument("Heater_Vn")
    ''' <summary>
    ''' Same ordering rule as _Inputs, and Calc fills these four values only when a mixture is set.
    ''' </summary>
    Private _Output() As LocalizedArgument = {_Output_T_R_in, _Output_P_H, _Output_P_B, _Output_V_nv}

    ''' <summary>
    ''' Only these seven arguments trigger a run, while assigning InputGan does not.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Input_pH.ValueChanged, _Input_pR.ValueChanged, _Input_TH.ValueChanged, _
        _Input_TR.ValueChanged, _Input_V_n.ValueChanged, _Input_Eta.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub


    Private Sub Calc(ByVal state As Object)
        ' The lock serialises every run that uses this shared engine, so results read back from
        ' its properties belong to the Calc_Heater call just made.
        SyncLock FrmGasCalc.App.Heater
            ' Reads as "_InputGan is not Nothing". With no mixture the engine is skipped, all
            ' outputs and _OutputGan keep their previous values, and CalculationFinished is still
            ' raised below.
            If _InputGan Is Nothing = False Then
                'Cho thuc hien tung bien
                ' This section does the calculation
                FrmGasCalc.App.Heater.Calc_Heater(
                    _InputGan,
                    _Input_pH.Value,
                    _Input_pR.Value,
                    _Input_TH.Value,
                    _Input_TR.Value,
                    _Input_V_n.Value,
                    _Input_Eta.Value,
                    _InputCheck.Value)

                _Output_T_R_in.Value = FrmGasCalc.App.Heater.TR1
                _Output_P_H.Value = FrmGasCalc.App.Heater.PH
                _Output_P_B.Value = FrmGasCalc.App.Heater.PB
                _Output_V_nv.Value = FrmGasCalc.App.Heater.Vn


                ' Taken inside the same lock, so this mixture matches the four values just copied.
                _OutputGan = FrmGasCalc.App.Heater.ConvertedGan
            End If
            ' Raised on the worker thread with the lock held, so UI handlers must marshal back to
            ' the UI thread.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcHeater")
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
            ' Only stores the reference, and results change on the next StartCalculation or input
            ' change.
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
            Return _Output
        End Get
    End Property
    Public ReadOnly Property OutputGanFilter As GasCalc.IGan Implements IGanCalculation.OutputGanFilter
        Get
            Return _OutputGanFilter
        End Get
    End Property
    Public ReadOnly Property OutputGan As GasCalc.IGan Implements IGanCalculation.OutputGan
        Get
            Return _OutputGan
        End Get
    End Property
    ''' <summary>
    ''' Returns immediately, and listeners should wait for CalculationFinished before reading
    ''' outputs or OutputGan.
    ''' </summary>
    Public Sub StartCalculation() Implements ICalculation.StartCalculation
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
