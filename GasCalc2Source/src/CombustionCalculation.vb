' Exposes a combustion calculation over the shared FrmGasCalc.App.Combustion engine as an
' IGanCalculation that also produces a table. Any change to an input argument, or a call to
' StartCalculation, queues Calc on the thread pool. Calc locks the shared engine, runs the exhaust
' and combustion routines on InputGan, and copies the engine's results into the output arguments,
' a freshly built DataTable and OutputGan. It then raises CalculationFinished. The table columns
' built in UpdateOutputTable line up by position with the entries returned by ColumnProperties.
Imports GasCalc2.Source.ClsMultiLanguage
Imports System.Globalization
Imports System.Threading

Public Class CombustionCalculation
    Implements IGanCalculation, ITableOutput

    ''' <summary>
    ''' Set only through InputGan; while it is Nothing, Calc skips the engine and leaves earlier
    ''' outputs unchanged.
    ''' </summary>
    Private _InputGan As GasCalc.IGan

    ''' <summary>
    ''' Each input is a localized argument with a default value; WithEvents lets InputValueChanged
    ''' react to its ValueChanged event.
    ''' </summary>
    Private WithEvents _InputLambda As New LocalizedArgument("Report_UserInput_Lambda", 1.1015)
    Private WithEvents _InputPhi As New LocalizedArgument("Report_UserInput_Phi", 20)
    Private WithEvents _InputPamb As New LocalizedArgument("Report_UserInput_Pamb", 1013.25)
    Private WithEvents _InputTamp As New LocalizedArgument("Report_UserInput_Tamb", 298.15)
    Private WithEvents _InputPex As New LocalizedArgument("Report_UserInput_Pex", 0.101325)
    Private WithEvents _InputTex As New LocalizedArgument("Report_UserInput_Tex", 380)
    ''' <summary>
    ''' Offers the keys 0, 1 and 2; Calc passes the chosen key to both engine routines after
    ''' converting it with CShort.
    ''' </summary>
    Private WithEvents _InputCheck As New DropDownInputArgument("InputArgument_ApplicationRange", "",
                        "", 2,
                        New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"),
                         New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"),
                         New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2"))

    ''' <summary>
    ''' Field initializers run in declaration order, so the input fields above already exist here;
    ''' moving this array above them would fill it with Nothing.
    ''' </summary>
    Private _Inputs() As CalculationArgument =
        New CalculationArgument() {_InputLambda, _InputPhi, _InputPamb, _InputTamp, _InputPex, _InputTex, _InputCheck}


    Private _OutputTable As DataTable

    Private _OutputGan As GasCalc.IGan
    ''' <summary>
    ''' Built once per instance from FrmGasCalc.App, so App must be initialized before this class is
    ''' constructed; OutputGanFilter returns this same object every time.
    ''' </summary>
    Private _OutputGanFilter As GasCalc.IGan = FrmGasCalc.App.CreateGanFromComponents(0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,
                                                                                     1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,
                                                                                     1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,
                                                                                     1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,
                                                                                     1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,
                                                                                     1, 1, 1, 1)


    Private _Output_Vol_Air_min As New LocalizedArgument("Comb_Vol_Air_min")
    Private _Output_Vol_Air As New LocalizedArgument("Comb_Vol_Air")

    Private _Output_Vol_ex_dry As New LocalizedArgument("Comb_Vol_ex_dry")
    Private _Output_Vol_ex_hum As New LocalizedArgument("Comb_Vol_ex_hum")
    Private _Output_Rho_dry As New LocalizedArgument("Comb_Rho_dry")
    Private _Output_Rho_hum As New LocalizedArgument("Comb_Rho_hum")
    Private _Output_cp_dry As New LocalizedArgument("Comb_cp_dry")
    Private _Output_cp_hum As New LocalizedArgument("Comb_cp_hum")
    Private _Output_DynVis_dry As New LocalizedArgument("Comb_DynVis_dry")
    Private _Output_DynVis_hum As New LocalizedArgument("Comb_DynVis_hum")


    ''' <summary>
    ''' Like _Inputs, this array relies on the output fields above already being initialized; its
    ''' order is the order OutputArguments reports.
    ''' </summary>
    Private _Outputs() As LocalizedArgument = New LocalizedArgument() {_Output_Vol_Air_min, _Output_Vol_Air,
                                                                       _Output_Vol_ex_dry, _Output_Vol_ex_hum,
                                                                       _Output_Rho_dry, _Output_Rho_hum, _Output_cp_dry,
                                                                       _Output_cp_hum, _Output_DynVis_dry,
                                                                       _Output_DynVis_hum
                                                                       }

    ''' <summary>
    ''' Every single edit queues its own calculation, so several quick edits queue several runs; the
    ''' lock in Calc makes them run one after another.
    ''' </summary>
    Private Sub InputValueChanged(sender As Object, e As System.EventArgs) Handles _InputLambda.ValueChanged, _
        _InputPhi.ValueChanged, _InputPamb.ValueChanged, _InputTamp.ValueChanged, _InputPex.ValueChanged, _
        _InputTex.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. The lock is on the shared engine object because its results
    ''' are read back from its properties after the calls; without it, another run could overwrite
    ''' them between the calculation and the copying. A value that CDbl or CShort cannot convert
    ''' throws here, on the pool thread, with no handler in this method.
    ''' </summary>
    Private Sub Calc(state As Object)
        SyncLock FrmGasCalc.App.Combustion
            If (_InputGan IsNot Nothing) Then

                ' Both engine routines get the same lambda, phi, ambient pressure, ambient
                ' temperature and check value; only the exhaust call also takes Pex and Tex.
                ' Results are read only after both calls have run.
                FrmGasCalc.App.Combustion.calc_Exhaust(_InputGan, CDbl(_InputLambda.Value), CDbl(_InputPhi.Value), CDbl(_InputPamb.Value), CDbl(_InputTamp.Value),
                                                       CDbl(_InputPex.Value), CDbl(_InputTex.Value), CShort(_InputCheck.Value))

                FrmGasCalc.App.Combustion.calc_Combustion(_InputGan, CDbl(_InputLambda.Value), CDbl(_InputPhi.Value), CDbl(_InputPamb.Value), CDbl(_InputTamp.Value), CShort(_InputCheck.Value))

                _Output_Vol_Air_min.Value = FrmGasCalc.App.Combustion.Vol_Air_min
                _Output_Vol_Air.Value = FrmGasCalc.App.Combustion.Vol_Air

                _Output_Vol_ex_dry.Value = FrmGasCalc.App.Combustion.Vol_ex_dry
                _Output_Vol_ex_hum.Value = FrmGasCalc.App.Combustion.Vol_ex_hum
                _Output_Rho_dry.Value = FrmGasCalc.App.Combustion.Rho_dry
                _Output_Rho_hum.Value = FrmGasCalc.App.Combustion.Rho_hum
                _Output_cp_dry.Value = FrmGasCalc.App.Combustion.cp_dry
                _Output_cp_hum.Value = FrmGasCalc.App.Combustion.cp_hum
                _Output_DynVis_dry.Value = FrmGasCalc.App.Combustion.DynVis_dry
                _Output_DynVis_hum.Value = FrmGasCalc.App.Combustion.DynVis_hum

                ' The table is rebuilt from the engine's current composition results while the
                ' lock is still held, so it matches the argument values set just above.
                UpdateOutputTable()

                _OutputGan = FrmGasCalc.App.Combustion.ConvertedGan
            End If
            ' Raised even when no input gas is set, and raised on the worker thread while the lock
            ' is held. Handlers that touch UI controls must marshal to the UI thread, and a
            ' handler that waits on another calculation would block it.
            RaiseEvent CalculationFinished(Me, New EventArgs())
        End SyncLock
    End Sub

    ''' <summary>
    ''' Fills a new table and swaps it in only at the end, so TableOutput readers get either the old
    ''' or the complete new table, never a partly filled one.
    ''' </summary>
    Private Sub UpdateOutputTable()
        Dim TableTemp = New DataTable()
        TableTemp.Locale = CultureInfo.CurrentUICulture

        ' C0 holds the species name; C1 to C6 hold, in order, x58_dry, x58_hum, x58_vol_dry,
        ' x58_vol_hum, c58_mas_dry and c58_mas_hum, matching the order of the ColumnProperties
        ' entries.
        TableTemp.Columns.Add("C0", GetType(String))
        TableTemp.Columns.Add("C1", GetType(Double))
        TableTemp.Columns.Add("C2", GetType(Double))
        TableTemp.Columns.Add("C3", GetType(Double))
        TableTemp.Columns.Add("C4", GetType(Double))
        TableTemp.Columns.Add("C5", GetType(Double))
        TableTemp.Columns.Add("C6", GetType(Double))

        ' One row per species, N2, CO2, Ar, O2, H2O and SO2. Each row reads the same species field
        ' from the six engine result sets.
        TableTemp.Rows.Add("N2", FrmGasCalc.App.Combustion.x58_dry.N2, FrmGasCalc.App.Combustion.x58_hum.N2,
                           FrmGasCalc.App.Combustion.x58_vol_dry.N2, FrmGasCalc.App.Combustion.x58_vol_hum.N2,
                           FrmGasCalc.App.Combustion.c58_mas_dry.N2, FrmGasCalc.App.Combustion.c58_mas_hum.N2)
        TableTemp.Rows.Add("CO2", FrmGasCalc.App.Combustion.x58_dry.CO2, FrmGasCalc.App.Combustion.x58_hum.CO2,
                           FrmGasCalc.App.Combustion.x58_vol_dry.CO2, FrmGasCalc.App.Combustion.x58_vol_hum.CO2,
                           FrmGasCalc.App.Combustion.c58_mas_dry.CO2, FrmGasCalc.App.Combustion.c58_mas_hum.CO2)
        TableTemp.Rows.Add("Ar", FrmGasCalc.App.Combustion.x58_dry.Ar, FrmGasCalc.App.Combustion.x58_hum.Ar,
                           FrmGasCalc.App.Combustion.x58_vol_dry.Ar, FrmGasCalc.App.Combustion.x58_vol_hum.Ar,
                           FrmGasCalc.App.Combustion.c58_mas_dry.Ar, FrmGasCalc.App.Combustion.c58_mas_hum.Ar)
        TableTemp.Rows.Add("O2", FrmGasCalc.App.Combustion.x58_dry.O2, FrmGasCalc.App.Combustion.x58_hum.O2,
                           FrmGasCalc.App.Combustion.x58_vol_dry.O2, FrmGasCalc.App.Combustion.x58_vol_hum.O2,
                           FrmGasCalc.App.Combustion.c58_mas_dry.O2, FrmGasCalc.App.Combustion.c58_mas_hum.O2)
        TableTemp.Rows.Add("H2O", FrmGasCalc.App.Combustion.x58_dry.H2O, FrmGasCalc.App.Combustion.x58_hum.H2O,
                           FrmGasCalc.App.Combustion.x58_vol_dry.H2O, FrmGasCalc.App.Combustion.x58_vol_hum.H2O,
                           FrmGasCalc.App.Combustion.c58_mas_dry.H2O, FrmGasCalc.App.Combustion.c58_mas_hum.H2O)
        TableTemp.Rows.Add("SO2", FrmGasCalc.App.Combustion.x58_dry.SO2, FrmGasCalc.App.Combustion.x58_hum.SO2,
                           FrmGasCalc.App.Combustion.x58_vol_dry.SO2, FrmGasCalc.App.Combustion.x58_vol_hum.SO2,
                           FrmGasCalc.App.Combustion.c58_mas_dry.SO2, FrmGasCalc.App.Combustion.c58_mas_hum.SO2)

        _OutputTable = TableTemp
    End Sub

    Public ReadOnly Property Description As String Implements IGanCalculation.Description
        Get
            ' The name is looked up by key through the multi-language helper, so it follows the
            ' current language.
            Return getItemNameFor("CalcNameFull_CalcComb")
        End Get
    End Property

    Public ReadOnly Property ShowModuleNameInOutputTable As Boolean _
     Implements IGanCalculation.ShowModuleNameInOutputTable
        Get
            ' Always False for this calculation.
            Return False
        End Get
    End Property

    Public Property InputGan As GasCalc.IGan Implements IGanCalculation.InputGan
        Get
            Return _InputGan
        End Get
        Set(value As GasCalc.IGan)
            _InputGan = value
        End Set
    End Property

    Public ReadOnly Property InputArguments As System.Collections.Generic.ICollection(Of CalculationArgument) _
        Implements IGanCalculation.InputArguments
        Get
            ' Returns the internal array itself, not a copy; callers share the same argument
            ' objects whose edits trigger InputValueChanged.
            Return _Inputs
        End Get
    End Property

    Public ReadOnly Property OutputArguments As System.Collections.Generic.ICollection(Of LocalizedArgument) _
        Implements IGanCalculation.OutputArguments
        Get
            Return _Outputs
        End Get
    End Property

    Public ReadOnly Property OutputGan As GasCalc.IGan Implements IGanCalculation.OutputGan
        Get
            ' Nothing until a run with a non-Nothing InputGan has finished; after that it holds
            ' the engine's ConvertedGan from the latest such run.
            Return _OutputGan
        End Get
    End Property

    Public ReadOnly Property OutputGanFilter As GasCalc.IGan Implements IGanCalculation.OutputGanFilter
        Get
            Return _OutputGanFilter
        End Get
    End Property

    ''' <summary>
    ''' Returns at once; results become available only when CalculationFinished is raised from the
    ''' pool thread.
    ''' </summary>
    Public Sub StartCalculation() Implements IGanCalculation.StartCalculation
        System.Threading.ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Calc))
    End Sub

    Public Event CalculationFinished As EventHandler(Of EventArgs) Implements IGanCalculation.CalculationFinished

    Public ReadOnly Property TableOutput As DataTable Implements ITableOutput.TableOutput
        Get
            ' Nothing until the first calculation with an input gas has completed.
            Return _OutputTable
        End Get
    End Property

    Public ReadOnly Property ColumnProperties As System.Collections.Generic.ICollection(Of TableOutputColumnProperties) _
        Implements ITableOutput.ColumnProperties
        Get

            ' A new array is built on every get. Each header is localized, and every column is 64
            ' wide. The six numeric columns are right-aligned and get their decimal count from
            ' getNKSForFunction under the key named after their value, while the name column gets
            ' no format. Entry order must match C0 to C6 in UpdateOutputTable.
            Return New TableOutputColumnProperties() _
            {
                New TableOutputColumnProperties(getItemNameFor("FrmCalcPane_C1TrueDBGridCombColumn1"), 64),
                New TableOutputColumnProperties(getItemNameFor("FrmCalcPane_C1TrueDBGridCombColumn2"), 64,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Comb_x58_dry"),
                                                DataGridViewContentAlignment.MiddleRight),
                New TableOutputColumnProperties(getItemNameFor("FrmCalcPane_C1TrueDBGridCombColumn3"), 64,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Comb_x58_hum"),
                                                DataGridViewContentAlignment.MiddleRight),
                New TableOutputColumnProperties(getItemNameFor("FrmCalcPane_C1TrueDBGridCombColumn4"), 64,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Comb_x58_vol_dry"),
                                                DataGridViewContentAlignment.MiddleRight),
                New TableOutputColumnProperties(getItemNameFor("FrmCalcPane_C1TrueDBGridCombColumn5"), 64,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Comb_x58_vol_hum"),
                                                DataGridViewContentAlignment.MiddleRight),
                New TableOutputColumnProperties(getItemNameFor("FrmCalcPane_C1TrueDBGridCombColumn6"), 64,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Comb_c58_mas_dry"),
                                                DataGridViewContentAlignment.MiddleRight),
                New TableOutputColumnProperties(getItemNameFor("FrmCalcPane_C1TrueDBGridCombColumn7"), 64,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Comb_c58_mas_hum"),
                                                DataGridViewContentAlignment.MiddleRight)
            }

        End Get
    End Property
End Class
