' Runs the shared CO2 engine on three numeric inputs and an application-range choice, and
' publishes two results. A change to any input calls StartCalculation, which queues Calc on the
' thread pool. Calc locks FrmGasCalc.App.CO2, passes it the inputs, copies its E_spec_s and Hiv_s
' properties into the outputs and raises CalculationFinished.
Imports System.Threading
Imports System.ComponentModel
Public Class CO2HsRhoCalculation
    Implements ICalculation

    Private WithEvents _InputRho As LocalizedArgument = New LocalizedArgument("Report_UserInput_Density", 0.83363)
    Private WithEvents _InputHs As LocalizedArgument = New LocalizedArgument("Report_UserInput_VolumetricBasis", 42.856)
    Private WithEvents _InputXCO2 As LocalizedArgument = New LocalizedArgument("Report_UserInput_Xco2", 1.91)
    ''' <summary>
    ''' Offers three choices keyed 0, 1 and 2, and the selected key goes unchanged as the last
    ''' argument of Calc_Spec_Sim.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", _
                                                                          "", _
                                                                          "", _
                                                                          2, _
                                                                          New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                          New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                          New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2"))
    ''' <summary>
    ''' Field initializers run in declaration order, so this array must stay below the argument
    ''' fields it lists. Placed above them, it would hold Nothing entries.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputRho, _InputHs, _InputXCO2, _InputCheck}

    Private _OutputE_Spec_S As LocalizedArgument = New LocalizedArgument("CO2_E_spec_s")
    Private _OutputHi_S As LocalizedArgument = New LocalizedArgument("CO2_Hiv_s")
    Private _Output() As LocalizedArgument = {_OutputE_Spec_S, _OutputHi_S}

    ''' <summary>
    ''' Each edit queues a separate background run, so quick edits can queue several runs, which the
    ''' lock in Calc executes one at a time.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputRho.ValueChanged, _InputHs.ValueChanged, _InputXCO2.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub


    ''' <summary>
    ''' The engine takes _InputHs before _InputRho, which is the reverse of their field order, so
    ''' keep that in mind when editing the call.
    ''' </summary>
    Private Sub Calc(ByVal state As Object)
        ' The engine returns its results through properties, so the lock covers both the call and
        ' the reads. Without it, another run could overwrite E_spec_s or Hiv_s in between.
        SyncLock FrmGasCalc.App.CO2
            'Cho thuc hien tung bien
            ' This section does the calculation
            FrmGasCalc.App.CO2.Calc_Spec_Sim(
                _InputHs.Value,
                _InputRho.Value,
                _InputXCO2.Value,
                _InputCheck.Value)
            _OutputE_Spec_S.Value = FrmGasCalc.App.CO2.E_spec_s
            _OutputHi_S.Value = FrmGasCalc.App.CO2.Hiv_s
            ' Raised on the worker thread while the lock is still held, so handlers that update UI
            ' controls must marshal to the UI thread.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcCO2HsRho")
        End Get
    End Property
    Public ReadOnly Property ShowModuleNameInOutputTable As Boolean Implements ICalculation.ShowModuleNameInOutputTable
        Get
            Return False
        End Get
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
    ''' <summary>
    ''' Returns at once, and the results are ready only when CalculationFinished fires.
    ''' </summary>
    Public Sub StartCalculation() Implements ICalculation.StartCalculation
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished
End Class
