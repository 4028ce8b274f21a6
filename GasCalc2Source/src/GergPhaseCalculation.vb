Imports System.Globalization
Imports System.Threading
Imports GasCalc

''' <summary>
''' GERG 2008 phase envelope of FrmGasCalc.App.Gerg2008 for the gas analysis: dew and bubble
''' points at p_tab and T_tab, cricondentherm, cricondenbar and critical point, and the envelope
''' itself as a T-p diagram and as a table.
''' </summary>
Public Class GergPhaseCalculation
    Implements IGanCalculation, IDiagramOutput, ITableOutput

    ''' <summary>
    ''' Set only through InputGan, which starts no run. While it is Nothing, Calc still raises
    ''' CalculationFinished, and the envelope, table and outputs are left unchanged.
    ''' </summary>
    Private _InputGan As IGan
    Private WithEvents _InputPtab As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pressure", 6)
    Private WithEvents _InputTtab As LocalizedArgument = New LocalizedArgument("Report_UserInput_Temperature", 200)
    ''' <summary>
    ''' The vapour fraction, step, Tmin, Pmax and Pini only steer the module's calculation. No
    ''' output or axis reads them back.
    ''' </summary>
    Private WithEvents _InputFvap As LocalizedArgument = New LocalizedArgument("Report_UserInput_Fvap", 1)
    Private WithEvents _InputStep As LocalizedArgument = New LocalizedArgument("Report_UserInput_StepIn", 0.1)
    Private WithEvents _InputTmin As LocalizedArgument = New LocalizedArgument("Report_UserInput_Tmin", 100)
    Private WithEvents _InputPmax As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pmax", 20)
    Private WithEvents _InputPini As LocalizedArgument = New LocalizedArgument("Report_UserInput_Pini", 0.1)
    ''' <summary>
    ''' Offers three options keyed 0, 1 and 2. It is passed last to Calc_PHASE.
    ''' </summary>
    Private WithEvents _InputCheck As DropDownInputArgument = New DropDownInputArgument("InputArgument_ApplicationRange", "", "", 2, _
                                                                                           {New KeyValuePair(Of Object, String)(0, "InputArgument_ApplicationRange_0"), _
                                                                                           New KeyValuePair(Of Object, String)(1, "InputArgument_ApplicationRange_1"), _
                                                                                           New KeyValuePair(Of Object, String)(2, "InputArgument_ApplicationRange_2")})
    ''' <summary>
    ''' Must stay below the inputs, because field initializers run in declaration order. The same
    ''' holds for _Output below its outputs.
    ''' </summary>
    Private _Inputs() As CalculationArgument = {_InputPtab, _InputTtab, _InputFvap, _InputStep, _InputTmin, _InputPmax, _InputPini, _InputCheck}

    Private _OutputTable As DataTable
    ''' <summary>
    ''' Nothing until the first run that has a gas analysis, like _OutputTable. DiagramData and
    ''' TableOutput return these fields as they are.
    ''' </summary>
    Private _DiagramData As List(Of PointF)

    Private _OutputGan As IGan
    ''' <summary>
    ''' Built once for each instance by FrmGasCalc.App, so App must exist at construction.
    ''' OutputGanFilter returns this same object every time.
    ''' </summary>
    Private _OutputGanFilter As IGan = FrmGasCalc.App.CreateGanFromComponents(New Double() {0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, _
                    1, 1, 1, 1, 1, 1, 1, 1, 1, 1})

    Private _OutputDew_T As LocalizedArgument = New LocalizedArgument("Gerg08_Dew_T")
    Private _OutputBub_T As LocalizedArgument = New LocalizedArgument("Gerg08_Bub_T")
    Private _OutputDew_p_h As LocalizedArgument = New LocalizedArgument("Gerg08_Dew_p_h")
    Private _OutputDew_p_l As LocalizedArgument = New LocalizedArgument("Gerg08_Dew_p_l")
    Private _OutputMax_T As LocalizedArgument = New LocalizedArgument("Gerg08_Max_T")
    Private _OutputMax_p As LocalizedArgument = New LocalizedArgument("Gerg08_Max_p")
    Private _OutputCrit_T As LocalizedArgument = New LocalizedArgument("Gerg08_Crit_T")
    Private _OutputCrit_p As LocalizedArgument = New LocalizedArgument("Gerg08_Crit_p")
    Private _Output() As LocalizedArgument = {_OutputDew_T, _OutputBub_T, _OutputDew_p_h, _OutputDew_p_l, _OutputMax_T, _OutputMax_p, _OutputCrit_T, _OutputCrit_p}

    ''' <summary>
    ''' Any of the eight inputs queues its own run. Runs read all inputs only once they hold the
    ''' lock, so the last run to finish uses the newest values.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _InputPtab.ValueChanged, _InputTtab.ValueChanged, _InputFvap.ValueChanged, _InputStep.ValueChanged, _InputTmin.ValueChanged, _InputPmax.ValueChanged, _InputPini.ValueChanged, _InputCheck.ValueChanged
        StartCalculation()
    End Sub

    Private Sub Calc(ByVal state As Object)
        ' The lock covers the call and the reads, so results from two queued runs cannot mix.
        SyncLock FrmGasCalc.App.Gerg2008
            If _InputGan IsNot Nothing Then
                ' Eight arguments go by position, in the same order as the _Inputs array.
                FrmGasCalc.App.Gerg2008.Calc_PHASE(_InputGan, _InputPtab.Value, _InputTtab.Value, _InputFvap.Value, _InputStep.Value, _InputTmin.Value, _InputPmax.Value, _InputPini.Value, _InputCheck.Value)
                _OutputDew_T.Value = FrmGasCalc.App.Gerg2008.Dew_T
                _OutputBub_T.Value = FrmGasCalc.App.Gerg2008.Bub_T
                _OutputDew_p_h.Value = FrmGasCalc.App.Gerg2008.Dew_p_h
                _OutputDew_p_l.Value = FrmGasCalc.App.Gerg2008.Dew_p_l
                _OutputMax_T.Value = FrmGasCalc.App.Gerg2008.Max_T
                _OutputMax_p.Value = FrmGasCalc.App.Gerg2008.Max_p
                _OutputCrit_T.Value = FrmGasCalc.App.Gerg2008.Crit_T
                _OutputCrit_p.Value = FrmGasCalc.App.Gerg2008.Crit_p
                ' The output gas is Phase_gan_x21conv, not the Flash_gan_conv21 used by the flash
                ' calculation on the same module.
                _OutputGan = FrmGasCalc.App.Gerg2008.Phase_gan_x21conv
                ' Called while the lock is held, because the envelope rows are read from the
                ' shared module, which a flash run could otherwise change.
                UpdateEnvelope()
            End If
            ' Raised on a thread-pool thread inside the lock, so UI handlers must marshal.
            RaiseEvent CalculationFinished(Me, New EventArgs)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Envelope rows 1 to Phase_Env_RowsCount: column 1 is T in K, column 2 is p in MPa.
    ''' </summary>
    Private Sub UpdateEnvelope()
        Dim TableTemp = New DataTable()
        TableTemp.Locale = CultureInfo.CurrentUICulture
        ' Both columns are Double, so the table keeps full precision. Only the diagram points are
        ' narrowed to Single.
        TableTemp.Columns.Add("C0", GetType(Double))
        TableTemp.Columns.Add("C1", GetType(Double))
        Dim DataTemp As New List(Of PointF)
        ' The upper bound is evaluated once, before the loop. A count of 0 skips the loop, so both
        ' the table and the list come out empty rather than Nothing and replace the previous
        ' envelope.
        For row As Integer = 1 To FrmGasCalc.App.Gerg2008.Phase_Env_RowsCount
            ' Phase_Env_Excel is indexed by column first and then row, both starting at 1.
            Dim T As Double = FrmGasCalc.App.Gerg2008.Phase_Env_Excel(1, row)
            Dim p As Double = FrmGasCalc.App.Gerg2008.Phase_Env_Excel(2, row)
            TableTemp.Rows.Add(T, p)
            ' CSng keeps about seven significant digits. For example, a T of 190.564321 is plotted
            ' as about 190.5643, while the table row holds the full Double.
            DataTemp.Add(New PointF(CSng(T), CSng(p)))
        Next
        ' Swapped in only when complete, so a reader never sees a half-filled table or curve.
        _OutputTable = TableTemp
        _DiagramData = DataTemp
    End Sub

    Public ReadOnly Property Description As String Implements ICalculation.Description
        Get
            Return ClsMultiLanguage.getItemNameFor("CalcNameFull_CalcGergPhase")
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
    ''' Reuses Description, so the diagram title follows the current language in the same way as the
    ''' calculation name.
    ''' </summary>
    Public ReadOnly Property DiagramTitle As String Implements IDiagramOutput.DiagramTitle
        Get
            Return Description
        End Get
    End Property
    Public ReadOnly Property DiagramCurveTitle As String Implements IDiagramOutput.DiagramCurveTitle
        Get
            Return ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_CalcGergPhase")
        End Get
    End Property
    ''' <summary>
    ''' X is temperature and Y is pressure, matching the PointF(T, p) pairs built in UpdateEnvelope.
    ''' </summary>
    Public ReadOnly Property DiagramXTitle As String Implements IDiagramOutput.DiagramXTitle
        Get
            Return AxisTitle(_InputTtab)
        End Get
    End Property
    Public ReadOnly Property DiagramYTitle As String Implements IDiagramOutput.DiagramYTitle
        Get
            Return AxisTitle(_InputPtab)
        End Get
    End Property
    ''' <summary>
    ''' The same list object stays in place until the next UpdateEnvelope replaces it. It is never
    ''' changed after it has been swapped in.
    ''' </summary>
    Public ReadOnly Property DiagramData As ICollection(Of PointF) Implements IDiagramOutput.DiagramData
        Get
            Return _DiagramData
        End Get
    End Property

    ''' <summary>
    ''' Name, symbol and unit of the temperature or pressure input, e.g. "Temperature T [K]". The
    ''' envelope stays in K and MPa whatever units are shown.
    ''' </summary>
    Private Shared Function AxisTitle(ByVal argument As LocalizedArgument) As String
        ' The & operator turns Nothing into empty text. A missing unit therefore still gives a
        ' title such as "Temperature T []".
        Return argument.Name & " " & argument.Symbol & " [" & argument.Unit & "]"
    End Function

    Public ReadOnly Property TableOutput As DataTable Implements ITableOutput.TableOutput
        Get
            Return _OutputTable
        End Get
    End Property
    Public ReadOnly Property ColumnProperties As ICollection(Of TableOutputColumnProperties) Implements ITableOutput.ColumnProperties
        Get
            ' Has two entries in the table's column order, T then p. Their decimal places come
            ' from the functions Gerg08_Max_T and Gerg08_Max_p.
            Return New TableOutputColumnProperties() _
            {
                New TableOutputColumnProperties(AxisTitle(_InputTtab), -1,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Gerg08_Max_T"),
                                                DataGridViewContentAlignment.MiddleRight),
                New TableOutputColumnProperties(AxisTitle(_InputPtab), -1,
                                                FrmGasCalc.FunktionsUebersicht.getNKSForFunction("Gerg08_Max_p"),
                                                DataGridViewContentAlignment.MiddleRight)
            }
        End Get
    End Property
End Class
