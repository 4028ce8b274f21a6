''' <summary>
''' A form that fills the typed DataSetGAN with a gas analysis, a calculation's inputs and outputs,
''' and optional table or diagram data, then shows it in a ReportViewer using one embedded RDLC
''' layout. The constructor stores the gas row, the calculation and the output list, then runs the
''' fill methods in a fixed order. FillLanguage must run first, because the table and diagram fills
''' write their titles into the single ReportLanguage row it creates. On Load the layout is chosen
''' from the interfaces the calculation implements, and the report is rendered. A Nothing
''' calculation yields a gas-only report with no output rows.
''' </summary>
Public Class ReportFrame

    Private _Gas As GasAnalysis.GasRow
    ''' <summary>
    ''' Rows for the calculated-values table; these may differ from the calculation's own
    ''' OutputArguments when the three-argument constructor is used.
    ''' </summary>
    Private _Output As ICollection(Of LocalizedArgument)
    Private _Calculation As ICalculation

    ''' <summary>
    ''' Returns an empty array when there is no calculation, so the two-argument constructor never
    ''' passes Nothing as the output list.
    ''' </summary>
    Private Shared Function OutputOf(ByVal cal As ICalculation) As ICollection(Of LocalizedArgument)
        If cal Is Nothing Then
            Return New LocalizedArgument() {}
        Else
            Return cal.OutputArguments
        End If
    End Function

    Public Sub New(ByVal gas As GasAnalysis.GasRow, ByVal calculation As ICalculation)
        Me.New(gas, calculation, OutputOf(calculation))
    End Sub

    Public Sub New(ByVal gas As GasAnalysis.GasRow, ByVal calculation As ICalculation, ByVal output As ICollection(Of LocalizedArgument))
        InitializeComponent()
        _Gas = gas
        _Calculation = calculation
        _Output = output
        Me.GanDescriptionBindingSource.DataSource = New GanDescription(_Gas)
        ' FillLanguage must precede FillOutputTable and FillOutputDiagram, since those read
        ' ReportLanguage row 0 and would fail on an empty table.
        Me.FillLanguage()
        Me.FillOutputGan()
        Me.FillInputArtuments()
        Me.FillOutputArguments()
        Me.FillOutputTable()
        Me.FillOutputDiagram()

    End Sub

    Private Sub ReportFrame_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses the second '$'-separated part of the localized header entry, so that entry must
        ' contain at least one '$' or the index throws.
        Me.Text = ClsMultiLanguage.getItemNameFor("FrmPrint_HeaderText").Split("$"c)(1)
        ' The layout is picked only here, after the constructor has filled every dataset table it
        ' needs.
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = ReportFileName
        Me.ReportViewer1.RefreshReport()
    End Sub

#Region "private stuff"

    Private ReadOnly Property Calculation() As ICalculation
        Get
            Return _Calculation
        End Get
    End Property


    ''' <summary>
    ''' Nothing unless the calculation also implements IGanCalculation; that decides whether gas
    ''' composition rows are filled and which layouts apply.
    ''' </summary>
    Private ReadOnly Property GanCalculation() As IGanCalculation
        Get
            Return TryCast(_Calculation, IGanCalculation)
        End Get
    End Property

    Private ReadOnly Property CalculationDiagram() As IDiagramOutput
        Get
            Return TryCast(_Calculation, IDiagramOutput)
        End Get
    End Property

    Private ReadOnly Property CalculationTable() As ITableOutput
        Get
            Return TryCast(_Calculation, ITableOutput)
        End Get
    End Property

    ''' <summary>
    ''' Checks run in order, so a calculation that offers both a diagram and a table gets the
    ''' diagram layout. For example, a GAN calculation without a diagram whose table has 7 columns
    ''' gets Table7, while a 6-column table or no table falls through to the module count.
    ''' </summary>
    Private ReadOnly Property ReportFileName() As String
        Get
            If Calculation Is Nothing Then
                Return "GasCalc2.Source.ReportGanAlone.rdlc"
            ElseIf GanCalculation Is Nothing Then
                Return "GasCalc2.Source.ReportWithoutGan.rdlc"
            ElseIf CalculationDiagram IsNot Nothing Then
                Return "GasCalc2.Source.ReportWithGanWithDiagram.rdlc"
            ElseIf CalculationTable?.TableOutput?.Columns.Count = 5 Then
                Return "GasCalc2.Source.ReportWithGanWithTable5.rdlc"
            ElseIf CalculationTable?.TableOutput?.Columns.Count = 7 Then
                Return "GasCalc2.Source.ReportWithGanWithTable7.rdlc"
            Else
                ' Counts distinct module names in the calculation's own OutputArguments, not in
                ' _Output. For example, modules A, A, B give two entries and the extended layout,
                ' while all A gives the plain GAN layout.
                Dim modulList As New List(Of String)
                For Each elem As LocalizedArgument In Calculation.OutputArguments
                    If Not modulList.Contains(elem.Module) Then
                        modulList.Add(elem.Module)
                    End If
                Next
                If modulList.Count > 1 Then
                    Return "GasCalc2.Source.ReportExtended.rdlc"
                Else
                    Return "GasCalc2.Source.ReportWithGan.rdlc"
                End If
            End If
        End Get
    End Property

    Private Sub FillLanguage()
        Me.DataSetGAN.ReportLanguage.Clear()

        ' Exactly one ReportLanguage row is built; the table and diagram fills later add their
        ' titles to it as row 0.
        Dim localRow As DataSetGAN.ReportLanguageRow = Me.DataSetGAN.ReportLanguage.NewRow
        'ganDetails
        localRow.GasCompos = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Gan")
        localRow.GanNr = ClsMultiLanguage.getItemNameFor("FrmGasCalc_lblNumber")
        localRow.GanName = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label2")
        localRow.GanSPoint = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label3")
        localRow.GanSDate = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label4")
        localRow.GanAnalysisID = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label5")
        localRow.GanAnalysedBy = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label6")
        localRow.TableDetails_Title = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label7")
        localRow.TableDetails_Col1 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid1ColumnGasComp")
        localRow.TableDetails_Col2 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnSymbol")
        localRow.TableDetails_Col3 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnPhysUnit")
        localRow.TableDetails_Col4 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnVal")
        localRow.TableDetails_Footer = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnFooter")
        'calcPane
        localRow.TableInput_Title = ClsMultiLanguage.getItemNameFor("FrmCalcPane_Label2")
        localRow.TableInput_Col0 = ClsMultiLanguage.getItemNameFor("FrmPrintExtend_C1TrueDBGrid1ColumnCalcName")
        localRow.TableInput_Col1 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnParam")
        localRow.TableInput_Col2 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnSymbol")
        localRow.TableInput_Col3 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnPhysUnit")
        localRow.TableInput_Col4 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnVal")
        ' Without a calculation the calculated-values title stays unset.
        If _Calculation IsNot Nothing Then
            localRow.TableCalcValues_Title = _Calculation.Description
        End If
        localRow.TableCalcValues_Col1 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnParam")
        localRow.TableCalcValues_Col2 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnSymbol")
        localRow.TableCalcValues_Col3 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnPhysUnit")
        localRow.TableCalcValues_Col4 = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnVal")
        'report
        localRow.GasCalcVersion = My.Application.Info.ProductName

        Me.DataSetGAN.ReportLanguage.Rows.Add(localRow)
    End Sub

    Private Sub FillOutputGan()
        Me.DataSetGAN.GanDetails.Clear()

        ' Composition rows are built when the calculation is a GAN calculation or when there is no
        ' calculation at all; a calculation that is not a GAN calculation gets no gas detail rows.
        Dim goCalc As GasCalc.IGan = Nothing
        If GanCalculation IsNot Nothing Then
            goCalc = clsGasAnalysis.ConvertToGAN(_Gas)
        End If
        If GanCalculation Is Nothing AndAlso Calculation Is Nothing Then
            goCalc = clsGasAnalysis.ConvertToGAN(_Gas)
        End If

        If goCalc IsNot Nothing Then
            ' Reads component indexes 1 to 58; index 0 is never read. Only non-zero components
            ' become rows, so a gas with three non-zero components yields three rows.
            For i As Integer = 1 To 58
                If goCalc.ToArray()(i) <> 0 Then
                    Dim localRow As DataSetGAN.GanDetailsRow = Me.DataSetGAN.GanDetails.NewGanDetailsRow
                    ' The integer overload takes the component index as the lookup key.
                    localRow.Component = ClsMultiLanguage.getItemNameFor(i)
                    localRow.Symbol = clsGasAnalysis.Symbols(i)
                    ' The unit is the fourth '$'-separated part of that localized entry, and it is
                    ' the same for every component.
                    localRow.Unit = ClsMultiLanguage.getItemNameFor("Report_UserInput_Xco2").Split("$"c)(3)
                    localRow.Value = goCalc.ToArray()(i)
                    Me.DataSetGAN.GanDetails.Rows.Add(localRow)
                End If
            Next
        End If

    End Sub

    Private Sub FillInputArtuments()
        Me.DataSetGAN.UserInput.Clear()

        If Calculation IsNot Nothing Then
            For Each arg As CalculationArgument In Calculation.InputArguments
                AddInputArgument(arg)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Flattens grouped arguments recursively. A group adds no row itself, and nested groups
    ''' contribute only their leaf arguments, in order.
    ''' </summary>
    Private Sub AddInputArgument(ByVal argument As CalculationArgument)
        Dim grouped As GroupedInputArgument = TryCast(argument, GroupedInputArgument)
        If grouped IsNot Nothing Then
            ' Add arguments of grouped argument.
            For Each subArgument As CalculationArgument In grouped.Inputs
                AddInputArgument(subArgument)
            Next
        Else
            Dim localRow As DataSetGAN.UserInputRow = Me.DataSetGAN.UserInput.NewUserInputRow
            localRow.Parameter = argument.Name
            localRow.Symbol = argument.Symbol
            localRow.Unit = argument.DisplayUnit
            localRow.Value = argument.FormatedValue
            Me.DataSetGAN.UserInput.Rows.Add(localRow)

        End If
    End Sub

    Private Sub FillOutputArguments()
        Me.DataSetGAN.CalculateValues.Clear()
        ' Rows come from _Output, but nothing is added when there is no calculation, even if a
        ' non-empty output list was passed.
        If Calculation IsNot Nothing Then
            For Each arg As LocalizedArgument In _Output
                Dim localRow As DataSetGAN.CalculateValuesRow = Me.DataSetGAN.CalculateValues.NewCalculateValuesRow
                localRow._Module = arg.Module
                localRow.Parameter = arg.Name
                localRow.Symbol = arg.Symbol
                localRow.Unit = arg.DisplayUnit
                localRow.Value = arg.FormatedValue
                Me.DataSetGAN.CalculateValues.Rows.Add(localRow)
            Next
        End If

    End Sub

    Private Sub FillOutputTable()
        ' Only 5- or 7-column tables are copied; other counts leave Table5 and Table7 untouched,
        ' matching the layout fallback in ReportFileName.
        If CalculationTable?.TableOutput Is Nothing Then Return
        Select Case CalculationTable.TableOutput.Columns.Count
            Case 5
                FillOutputTable5Columns()
            Case 7
                FillOutputTable7Columns()
        End Select

    End Sub

    ''' <summary>
    ''' Wraps the column format in a composite format item. For example, Format "F2" gives "{0:F2}",
    ''' so 3.14159 becomes "3.14" with a culture-dependent separator. An empty or missing format
    ''' uses "{0}".
    ''' </summary>
    Private Function FormatValue(ByVal value As Object, ByVal columnProperties As TableOutputColumnProperties) As String
        Dim formatString As String = "{0}"
        If Not String.IsNullOrEmpty(columnProperties.Format) Then
            formatString = "{0:" & columnProperties.Format & "}"
        End If
        Return String.Format(formatString, value)
    End Function

    ''' <summary>
    ''' Assumes ColumnProperties lists at least five entries in table column order. Each cell is
    ''' formatted with its own column's properties, and each source row becomes one Table5 row of
    ''' strings.
    ''' </summary>
    Private Sub FillOutputTable5Columns()
        Dim localLanguage As DataSetGAN.ReportLanguageRow = Me.DataSetGAN.ReportLanguage.Rows.Item(0)
        Dim colList As New List(Of TableOutputColumnProperties)(CalculationTable.ColumnProperties)
        ' Titles go into the shared language row that FillLanguage created, so the layout reads
        ' them alongside the other captions.
        localLanguage.Table5_Title = _Calculation.Description
        localLanguage.Table5_Col1 = colList(0).Title
        localLanguage.Table5_Col2 = colList(1).Title
        localLanguage.Table5_Col3 = colList(2).Title
        localLanguage.Table5_Col4 = colList(3).Title
        localLanguage.Table5_Col5 = colList(4).Title
        For Each recordToCopy As DataRow In CalculationTable.TableOutput.Rows
            Dim DatRow As List(Of String) = New List(Of String)
            For i As Integer = 0 To 4
                DatRow.Add(FormatValue(recordToCopy.Item(i), colList(i)))
            Next
            Me.DataSetGAN.Table5.Rows.Add(DatRow.ToArray())
        Next
    End Sub

    ''' <summary>
    ''' Same copy as the five-column case, but for seven columns into Table7 with seven title
    ''' fields.
    ''' </summary>
    Private Sub FillOutputTable7Columns()
        Dim localLanguage As DataSetGAN.ReportLanguageRow = Me.DataSetGAN.ReportLanguage.Rows.Item(0)
        Dim colList As New List(Of TableOutputColumnProperties)(CalculationTable.ColumnProperties)
        localLanguage.Table7_Title = _Calculation.Description
        localLanguage.Table7_Col1 = colList(0).Title
        localLanguage.Table7_Col2 = colList(1).Title
        localLanguage.Table7_Col3 = colList(2).Title
        localLanguage.Table7_Col4 = colList(3).Title
        localLanguage.Table7_Col5 = colList(4).Title
        localLanguage.Table7_Col6 = colList(5).Title
        localLanguage.Table7_Col7 = colList(6).Title
        For Each recordToCopy As DataRow In CalculationTable.TableOutput.Rows
            Dim DatRow As List(Of String) = New List(Of String)
            For i As Integer = 0 To 6
                DatRow.Add(FormatValue(recordToCopy.Item(i), colList(i)))
            Next
            Me.DataSetGAN.Table7.Rows.Add(DatRow.ToArray)
        Next
    End Sub

    Private Sub FillOutputDiagram()
        ' Returns early when the calculation is not a diagram output or has no data; the chart
        ' titles and DiagramData are then left unchanged.
        If CalculationDiagram?.DiagramData Is Nothing Then Return
        Dim localLanguage As DataSetGAN.ReportLanguageRow = Me.DataSetGAN.ReportLanguage.Rows.Item(0)
        localLanguage.Chart_Title = CalculationDiagram.DiagramTitle
        localLanguage.Chart_CurveTitle = CalculationDiagram.DiagramCurveTitle
        localLanguage.Chart_X = CalculationDiagram.DiagramXTitle
        localLanguage.Chart_Y = CalculationDiagram.DiagramYTitle
        Me.DataSetGAN.DiagramData.Clear()
        ' Each point becomes one row holding X and then Y, kept in the order the calculation
        ' supplies them.
        For Each p As PointF In CalculationDiagram.DiagramData
            Me.DataSetGAN.DiagramData.Rows.Add(New Object() {p.X, p.Y})
        Next
    End Sub

#End Region


End Class
