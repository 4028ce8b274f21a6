Imports System.Globalization
Imports System.Threading
Imports GasCalc

''' <summary>
''' GERG 2008 flash of FrmGasCalc.App.Gerg2008 for the gas analysis at p and T. The table lists
''' the liquid and vapour compositions of the 21 components.
''' </summary>
Public Class GergFlashCalculation
    Implements IGanCalculation, ITableOutput

    ''' <summary>
    ''' Set only through InputGan, which starts no run. While it is Nothing, Calc still raises
    ''' CalculationFinished, and the table stays as it was.
    ''' </summary>
    Private _InputGan As IGan
    Private WithEvents _InputP As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pressure", 6)
    Private WithEvents _InputT As LocalizedArgument = New LocalizedArgument("Report_UserInput_Temperature", 280)
    ''' <summary>
    ''' Offers three options keyed 0, 1 and 2. Its Value is the last argument of Calc_FLASH.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputP, _InputT, _InputCheck}

    ''' <summary>
    ''' Nothing until the first run that has a gas analysis, so TableOutput can return Nothing and
    ''' readers must allow for it.
    ''' </summary>
    Private _OutputTable As DataTable

    Private _OutputGan As IGan
    ''' <summary>
    ''' Built once for each instance by FrmGasCalc.App, so App must exist at construction.
    ''' OutputGanFilter returns this same object every time.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    Private _OutputF_vap As LocalizedArgument = New LocalizedArgument("Gerg08_F_vap")
    Private _OutputPHLC As LocalizedArgument = New LocalizedArgument("Gerg08_PHLC")
    Private _Output() As LocalizedArgument = {_OutputF_vap, _OutputPHLC}

    ''' <summary>
    ''' Each change queues a separate run. A run reads p and T when it takes the lock, not when it
    ''' is queued.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputP.ValueChanged, _InputT.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.Gerg2008
            If _InputGan IsNot Nothing Then
                ' The arguments go by position: pressure, temperature, then the range option.
                FrmGasCalc.App.Gerg2008.Calc_FLASH(_InputGan, _InputP.Value, _InputT.Value, _InputCheck.Value)
                _OutputF_vap.Value = FrmGasCalc.App.Gerg2008.F_vap
                _OutputPHLC.Value = FrmGasCalc.App.Gerg2008.PHLC
                ' The output gas here is Flash_gan_conv21, not the ConvertedGan property used by
                ' the water and gas property calculations.
                _OutputGan = FrmGasCalc.App.Gerg2008.Flash_gan_conv21
                ' Called inside the lock because it reads x21_liq and x21_vap from the shared
                ' Gerg2008 module. A phase run also locks that module, so it cannot overwrite
                ' those arrays while the table is being filled.
                UpdateOutputTable()
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    ''' <summary>
    ''' One row per component ID 1 to 21. The compositions are Object, because a refused or failed
    ''' flash gives error texts in their place.
    ''' </summary>
    Private Sub UpdateOutputTable()
        Dim TableTemp = New DataTable()
        TableTemp.Locale = CultureInfo.CurrentUICulture
        ' The columns run from C0 to C4. ColumnProperties gives titles only by position, so its
        ' five entries must stay in this order.
        TableTemp.Columns.Add("C0", GetType(Integer))
        TableTemp.Columns.Add("C1", GetType(String))
        TableTemp.Columns.Add("C2", GetType(String))
        TableTemp.Columns.Add("C3", GetType(Object))
        TableTemp.Columns.Add("C4", GetType(Object))
        ' The module arrays are read at indexes 1 to 21. Index 0 is never read here.
        For i As Integer = 1 To 21
            ' getItemNameFor is called with the integer ID here, not a key string. The same ID
            ' also indexes clsGasAnalysis.Symbols.
            TableTemp.Rows.Add(i, ClsMultiLanguage.getItemNameFor(i), clsGasAnalysis.Symbols(i),
                               FrmGasCalc.App.Gerg2008.x21_liq(i), FrmGasCalc.App.Gerg2008.x21_vap(i))
        Next
        ' Swapped in only when complete, so a reader never sees a half-filled table.
        _OutputTable = TableTemp
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcGergFlash")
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
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub
    Public Event CalculationFinished(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.CalculationFinished

    ''' <summary>
    ''' Returns whichever table the last finished run swapped in, or Nothing before any run.
    ''' </summary>
    Public ReadOnly Property TableOutput As DataTable Implements ITableOutput.TableOutput
        Get
            Return _OutputTable
        End Get
    End Property

    ''' <summary>
    ''' The composition titles and decimals come from the worksheet functions Gerg08_x21_liq and
    ''' Gerg08_x21_vap.
    ''' </summary>
    Public ReadOnly Property ColumnProperties As ICollection(Of TableOutputColumnProperties) Implements ITableOutput.ColumnProperties
        Get
            ' Builds a new array, and temporary LocalizedArgument objects, on every get. The
            ' titles therefore follow the language that is current when the grid asks for them.
            Return New TableOutputColumnProperties() _
            {
                New TableOutputColumnProperties(ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnID"), 32),
                New TableOutputColumnProperties(ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnGasComp"), -2),
                New TableOutputColumnProperties(ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnSymbol"), 72),
                New TableOutputColumnProperties(New LocalizedArgument("Gerg08_x21_liq").Name, -1,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Gerg08_x21_liq"),
                                                DataGridViewContentAlignment.MiddleRight),
                New TableOutputColumnProperties(New LocalizedArgument("Gerg08_x21_vap").Name, -1,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Gerg08_x21_vap"),
                                                DataGridViewContentAlignment.MiddleRight)
            }
        End Get
    End Property
End Class
