' A WinForms user control that presents one calculation. It builds an input control for each input
' argument, starts the calculation, and fills the output views when CalculationFinished arrives.
' Which views appear depends on which optional interfaces (IGanCalculation, ITableOutput,
' IDiagramOutput) the current calculation implements, found by TryCast. _CalculationRunning drops
' start requests while a run is in progress, and _NeedOutputPack makes the first result after a
' new calculation resize the output splitter once. Text is refreshed whenever the shared
' ClsMultiLanguage.PropertyChanged event fires, and that subscription is removed on Disposed.
Imports System.ComponentModel
Imports System.Threading
Imports System.Text
Imports GasCalc.Exceptions
Imports GasCalc
Imports GasCalc2
Imports ZedGraph
Imports System.Drawing

Public Class CalculationControl

#Region " Member "

    ''' <summary>
    ''' The table grid and the graph share panelDiagramOrTable. Only their Visible flags decide
    ''' which one is shown.
    ''' </summary>
    Private WithEvents dgvOutputTable As New DataGridView
    Private WithEvents graph As New ZedGraphControl
    ''' <summary>
    ''' WithEvents ties Calculation_CalculationFinished to whichever object is assigned here, so
    ''' replacing or clearing the field also moves or drops that handler.
    ''' </summary>
    Private WithEvents _Calculation As ICalculation

    ''' <summary>
    ''' The delegate is kept in a field so the same instance can be removed from the shared event in
    ''' CalculationControl_Disposed.
    ''' </summary>
    Private MyHandler As New ComponentModel.PropertyChangedEventHandler(AddressOf LanguageChanged)

    Private _Gan As IGan
    ''' <summary>
    ''' Set in btnCalculate_Click. Cleared in EndCalculation or when a new Calculation is assigned.
    ''' </summary>
    Private _CalculationRunning As Boolean
    ''' <summary>
    ''' Set on each new Calculation and cleared after the first finished result has been packed, so
    ''' splitters are only auto-sized once per calculation.
    ''' </summary>
    Private _NeedOutputPack As Boolean

#End Region

#Region " Constructor "

    Public Sub New()
        InitializeComponent()

        With Me.dgvOutputTable
            .Dock = DockStyle.Fill
            .AutoGenerateColumns = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .RowTemplate.Height = 16
            .RowHeadersVisible = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End With
        Me.graph.Dock = DockStyle.Fill

        Me.dgvOutputArguments.AutoGenerateColumns = False

        Me.panelDiagramOrTable.Controls.Add(Me.dgvOutputTable)
        Me.panelDiagramOrTable.Controls.Add(Me.graph)

        UpdateControls()
        UpdateLangugae()
        ' The handler is attached to a Shared event, so the shared event holds a reference to this
        ' control until the handler is removed on Disposed.
        AddHandler ClsMultiLanguage.PropertyChanged, Me.MyHandler
    End Sub

#End Region

#Region " Public Interface "

    ''' <summary>
    ''' Assigning a calculation clears the running flag, rebuilds the inputs, refreshes text and
    ''' starts a run at once. Assigning Nothing hides layoutMain and starts nothing, because
    ''' btnCalculate_Click checks for Nothing.
    ''' </summary>
    Public Property Calculation() As ICalculation
        Get
            Return Me._Calculation
        End Get
        Set(ByVal value As ICalculation)
            Me._Calculation = value
            Me._CalculationRunning = False
            Me._NeedOutputPack = True
            UpdateControls()
            UpdateLangugae()
            Me.btnCalculate_Click(Nothing, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' For a calculation that is not an IGanCalculation, the value is only stored;
    ''' btnCalculate_Click hands it over before the next run. Otherwise it is passed on and a run is
    ''' requested. If a run is already in progress, InputGan is still replaced but no new run
    ''' starts.
    ''' </summary>
    Public Property Gan() As IGan
        Get
            Return Me._Gan
        End Get
        Set(ByVal value As IGan)
            Me._Gan = value
            If Me.IsGanCalculation Then
                Me.GanCalculation.InputGan = value
                Me.btnCalculate_Click(Nothing, Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each capability property below is a TryCast on _Calculation. With no calculation they return
    ''' Nothing or False.
    ''' </summary>
    Private ReadOnly Property IsGanCalculation() As Boolean
        Get
            Return Me.GanCalculation IsNot Nothing
        End Get
    End Property

    Private ReadOnly Property GanCalculation() As IGanCalculation
        Get
            Return TryCast(Me._Calculation, IGanCalculation)
        End Get
    End Property

    Private ReadOnly Property HasTableOutput() As Boolean
        Get
            Return Me.TableOutput IsNot Nothing
        End Get
    End Property

    Private ReadOnly Property TableOutput() As ITableOutput
        Get
            Return TryCast(Me._Calculation, ITableOutput)
        End Get
    End Property

    Private ReadOnly Property HasDiagramOutput() As Boolean
        Get
            Return Me.DiagramOutput IsNot Nothing
        End Get
    End Property

    Private ReadOnly Property DiagramOutput() As IDiagramOutput
        Get
            Return TryCast(Me._Calculation, IDiagramOutput)
        End Get
    End Property

#End Region

#Region " Helper Functions "

#Region " Language Related "

    Private Sub LanguageChanged(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs)
        UpdateLangugae()
        UpdateControls()
    End Sub

#End Region

#Region " GUI Arags "

    ''' <summary>
    ''' Layout is suspended while the input table is rebuilt from scratch and panels are shown or
    ''' collapsed. The output panel is collapsed when the calculation has neither table nor diagram
    ''' output.
    ''' </summary>
    Private Sub UpdateControls()
        Helpers.SuspendAllLayout(Me)
        Me.layoutMain.Visible = Me.Calculation IsNot Nothing
        Me.layoutSplitOutputVertical.Panel1Collapsed = Not Me.IsGanCalculation
        Me.layoutSplitOutputHorizontal.Panel2Collapsed = Not (Me.HasTableOutput Or Me.HasDiagramOutput)
        Me.ckBoxSeperateWindow.Visible = Me.HasDiagramOutput
        Me.ckBoxDiagram.Visible = Me.HasTableOutput AndAlso Me.HasDiagramOutput
        If Me.Calculation IsNot Nothing Then
            Me.dgvOutputArguments.DataSource = Me.Calculation.OutputArguments

            Me.layoutInputTable.RowStyles.Clear()
            ' Disposing a child removes it from the Controls collection, so index 0 always holds
            ' the next remaining control and the loop ends when the table is empty.
            Do While Me.layoutInputTable.Controls.Count > 0
                Me.layoutInputTable.Controls(0).Dispose()
            Loop
            For Each arg In Me.Calculation.InputArguments
                Dim ctrl = GetControlForArgument(arg)
                ctrl.Dock = DockStyle.Fill
                ctrl.AutoSize = True
                Me.layoutInputTable.RowStyles.Add(New RowStyle())
                ' Each argument gets a new auto-sized row and is placed in column 0 of that last
                ' row, keeping the order of InputArguments.
                Me.layoutInputTable.Controls.Add(ctrl, 0, Me.layoutInputTable.RowStyles.Count - 1)
            Next

            If Me.HasTableOutput AndAlso Not Me.HasDiagramOutput Then
                Me.dgvOutputTable.Visible = True
                Me.graph.Visible = False
            End If

            Me.ckBoxSeperateWindow.Visible = Me.HasDiagramOutput
            ' When a diagram exists, the graph is shown by default and the diagram box is checked,
            ' even if table output exists too.
            If Me.ckBoxSeperateWindow.Visible Then
                Me.ckBoxDiagram.Checked = True
                Me.dgvOutputTable.Visible = False
                Me.graph.Visible = True
            End If

            Me.ckBoxDiagram.Visible = Me.HasTableOutput AndAlso Me.HasDiagramOutput
        End If
        Helpers.ResumeAllLayout(Me)
    End Sub

    ''' <summary>
    ''' The first matching argument type wins. Any argument that is none of the four special types,
    ''' including a plain CalculationArgument, becomes a NumericInputControl.
    ''' </summary>
    Friend Shared Function GetControlForArgument(ByVal arg As CalculationArgument) As Control
        Dim radio = TryCast(arg, RadioButtonInputArgument)
        If radio IsNot Nothing Then
            Return New RadioButtonInputControl(radio)
        End If
        Dim drop = TryCast(arg, DropDownInputArgument)
        If drop IsNot Nothing Then
            Return New DropDownInputControl(drop)
        End If
        Dim groupedInput = TryCast(arg, GroupedInputArgument)
        If groupedInput IsNot Nothing Then
            Return New GroupedInputControl(groupedInput)
        End If
        Dim checkBoxInput = TryCast(arg, CheckBoxInputArgument)
        If checkBoxInput IsNot Nothing Then
            Return New CheckBoxInputControl(checkBoxInput)
        End If
        Return New NumericInputControl(arg)
    End Function

    ''' <summary>
    ''' Each header and label is looked up by resource key. The output grid is invalidated so it
    ''' repaints with the new column titles.
    ''' </summary>
    Private Sub UpdateLangugae()
        If Me.Calculation IsNot Nothing Then
            Me.lblCalculationTitle.Text = Me.Calculation.Description
        End If
        Me.dgvOutputArgumentsColumnModule.HeaderText = ClsMultiLanguage.getItemNameFor("FrmPrintExtend_C1TrueDBGrid1ColumnCalcName")
        Me.dgvOutputArgumentsColumnParameter.HeaderText = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnParam")
        Me.dgvOutputArgumentsColumnSymbol.HeaderText = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnSymbol")
        Me.dgvOutputArgumentsColumnUnit.HeaderText = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnPhysUnit")
        Me.dgvOutputArgumentsColumnValue.HeaderText = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnVal")
        Me.lblInputArgumentsHeader.Text = ClsMultiLanguage.getItemNameFor("FrmCalcPane_Label2")
        Me.lblOutputGanHeader.Text = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid1Caption")
        Me.lblOutputArgumentsHeader.Text = ClsMultiLanguage.getItemNameFor("FrmCalcPane_C1TrueDBGrid2Caption")
        Me.ckBoxDiagram.Text = ClsMultiLanguage.getItemNameFor("FrmCalcPane_CheckBox1Diagram")
        Me.ckBoxSeperateWindow.Text = ClsMultiLanguage.getItemNameFor("FrmCalcPane_CheckBox2Diagram")
        Me.GanControl.UpdateLanguage()
        Me.dgvOutputArguments.Invalidate()
    End Sub

#End Region

#Region " Calculation "

    ''' <summary>
    ''' A request is ignored while a run is in progress or when there is no calculation. For
    ''' IGanCalculation, the stored input is handed over just before starting.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Not Me._CalculationRunning) AndAlso Me.Calculation IsNot Nothing Then
            Me._CalculationRunning = True
            If Me.IsGanCalculation Then
                Me.GanCalculation.InputGan = Me._Gan
            End If
            Me.Calculation.StartCalculation()
        End If

    End Sub

    Private Sub Calculation_CalculationFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.CalculationFinished
        EndCalculation()
    End Sub

    ''' <summary>
    ''' CalculationFinished may arrive on another thread, so the work is re-posted to the UI thread
    ''' with BeginInvoke and runs later. A disposed control is skipped. Without a Parent, the
    ''' running flag is cleared but no output is loaded and the pending pack stays set.
    ''' </summary>
    Private Sub EndCalculation()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New ThreadStart(AddressOf EndCalculation))
        Else
            If Not Me.IsDisposed Then
                Me._CalculationRunning = False
                If Me.Parent IsNot Nothing Then
                    LoadOutputArguments()
                    LoadOutputGan()
                    LoadTableOutput()
                    LoadDiagramOutput()
                    If Me._NeedOutputPack Then
                        PackOutput()
                        Me._NeedOutputPack = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub LoadOutputArguments()
        Me.dgvOutputArguments.DataSource = Me.Calculation.OutputArguments
        Me.dgvOutputArgumentsColumnModule.Visible = Me.Calculation.ShowModuleNameInOutputTable
        Me.dgvOutputArguments.Invalidate()
    End Sub

    Private Sub LoadOutputGan()
        If Me.IsGanCalculation Then
            Me.GanControl.Gan = Me.GanCalculation.OutputGan
            Me.GanControl.Filter = Me.GanCalculation.OutputGanFilter
            Me.GanControl.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The table is copied, so the grid is bound to its own copy rather than to the calculation's
    ''' table. Columns are rebuilt only when the table's column count equals ColumnProperties.Count,
    ''' because each property is paired with a data column by position.
    ''' </summary>
    Private Sub LoadTableOutput()
        If Me.HasTableOutput Then
            Dim data = Me.TableOutput.TableOutput
            If data IsNot Nothing Then
                data = data.Copy()
                If data.Columns.Count = Me.TableOutput.ColumnProperties.Count Then
                    ' Unbinding first lets the old columns be cleared. With AutoGenerateColumns
                    ' off, the grid shows only the columns added below.
                    Me.dgvOutputTable.DataSource = Nothing
                    Me.dgvOutputTable.Columns.Clear()
                    Me.dgvOutputTable.DataSource = data
                    Me.dgvOutputTable.RowTemplate.Height = 20
                    Dim i = 0
                    Dim cell As New DataGridViewTextBoxCell
                    For Each c In Me.TableOutput.ColumnProperties
                        Dim col As New DataGridViewColumn(cell)
                        col.DataPropertyName = data.Columns(i).ColumnName
                        col.HeaderText = c.Title
                        col.DefaultCellStyle.Format = c.Format
                        col.DefaultCellStyle.Alignment = c.Alignment
                        Me.dgvOutputTable.Columns.Add(col)
                        i += 1
                    Next
                    ' Widths are applied now because ClientSizeChanged does not fire when the grid
                    ' keeps its size.
                    Me.dgvOutputTable_ClientSizeChanged(Nothing, Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any earlier curves are cleared, so the graph always shows one blue curve with circle symbols
    ''' built from DiagramData. AxisChange recalculates the axis ranges for the new points.
    ''' </summary>
    Private Sub LoadDiagramOutput()
        If Me.HasDiagramOutput AndAlso Me.DiagramOutput.DiagramData IsNot Nothing Then
            Me.graph.GraphPane.CurveList.Clear()
            Dim lst As New ZedGraph.PointPairList
            For Each p In Me.DiagramOutput.DiagramData
                lst.Add(p.X, p.Y)
            Next
            ' Long curve titles are broken into lines of about 50 characters at spaces.
            Dim label = WordWrap(Me.DiagramOutput.DiagramCurveTitle, 50)
            Dim curve As New LineItem(label, lst, Color.Blue, SymbolType.Circle)
            Me.graph.GraphPane.CurveList.Add(curve)
            Me.graph.GraphPane.XAxis.Title.Text = Me.DiagramOutput.DiagramXTitle
            Me.graph.GraphPane.YAxis.Title.Text = Me.DiagramOutput.DiagramYTitle
            Me.graph.GraphPane.Title.Text = Me.DiagramOutput.DiagramTitle
            Me.graph.GraphPane.AxisChange()
            Me.graph.Invalidate()
        End If
    End Sub

#End Region

#End Region

#Region " Resize "

    ''' <summary>
    ''' The Parameter column takes whatever width the other visible columns leave, counting one
    ''' extra pixel per column. Example: client width 500 with other columns 80, 60 and 100 gives w
    ''' = 243 and Parameter = 257.
    ''' </summary>
    Private Sub dgvOutputArguments_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOutputArguments.ClientSizeChanged
        Dim w As Int32
        For Each c As DataGridViewColumn In Me.dgvOutputArguments.Columns
            If c.Visible AndAlso Not c Is Me.dgvOutputArgumentsColumnParameter Then
                w += c.Width + 1
            End If
        Next
        ' Mono's grid refuses a width below MinimumWidth where .NET's raises it to MinimumWidth.
        Me.dgvOutputArgumentsColumnParameter.Width = Math.Max(dgvOutputArguments.ClientSize.Width - w, Me.dgvOutputArgumentsColumnParameter.MinimumWidth)
        ' If the leftover width is under 64 pixels, the column falls back to the width its
        ' contents need, and the grid may scroll horizontally.
        If Me.dgvOutputArgumentsColumnParameter.Width < 64 Then
            Me.dgvOutputArgumentsColumnParameter.Width = Me.dgvOutputArgumentsColumnParameter.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)
        End If
    End Sub

    ''' <summary>
    ''' A ColumnProperties width of zero or more is a fixed pixel width. A negative width is a
    ''' relative share of the space left after fixed columns and one pixel per column divider.
    ''' Example: client 600 with widths 100, -1, -3 gives pixelSum 100, prozSum -4 and remainWidth
    ''' 498, so the columns become 100, CInt(124.5)=124 and CInt(373.5)=374, since CInt rounds
    ''' halves to even.
    ''' </summary>
    Private Sub dgvOutputTable_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOutputTable.ClientSizeChanged
        If Me.HasTableOutput AndAlso Me.dgvOutputTable.Columns.Count = Me.TableOutput.ColumnProperties.Count Then
            Dim prozSum As Int32
            Dim pixelSum As Int32
            For Each c In Me.TableOutput.ColumnProperties
                If c.Width > -1 Then
                    pixelSum += c.Width
                Else
                    prozSum += c.Width
                End If
            Next
            Dim remainWidth = Me.dgvOutputTable.ClientSize.Width - pixelSum - (Me.TableOutput.ColumnProperties.Count - 1)
            Dim index As Int32
            For Each c In Me.TableOutput.ColumnProperties
                If c.Width > -1 Then
                    Me.dgvOutputTable.Columns(index).Width = c.Width
                Else
                    ' Both operands are negative, so the ratio is positive. prozSum can only be
                    ' zero when no column takes this branch.
                    Me.dgvOutputTable.Columns(index).Width = Math.Max(CInt(remainWidth * c.Width / prozSum), Me.dgvOutputTable.Columns(index).MinimumWidth)
                End If
                index += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Both splitters are pushed to their panel minimum, giving the most room to the output area,
    ''' and then the output split is sized.
    ''' </summary>
    Public Sub Pack()
        Me.layoutSplitInput.SplitterDistance = Me.layoutSplitInput.Panel1MinSize
        Me.layoutSplitOutputVertical.SplitterDistance = Me.layoutSplitOutputVertical.Panel1MinSize
        PackOutput()
    End Sub

    ''' <summary>
    ''' h is the combined height of both output panels. With table output only, the splitter sits at
    ''' the argument grid's preferred height if that is under half of h, or if the table still fits
    ''' below it; otherwise it splits evenly. Example: h 400 and args 250 put it at 250 when the
    ''' table needs 100, and at 200 when the table needs 300.
    ''' </summary>
    Private Sub PackOutput()
        If Me.HasTableOutput AndAlso Not Me.HasDiagramOutput Then
            Me.dgvOutputArguments.PerformLayout()
            Me.dgvOutputTable.PerformLayout()
            Dim sArgs = Me.dgvOutputArguments.PreferredSize
            Dim sData = Me.dgvOutputTable.PreferredSize
            Dim h = Me.layoutSplitOutputHorizontal.Panel1.ClientSize.Height + Me.layoutSplitOutputHorizontal.Panel2.ClientSize.Height
            If sArgs.Height < h * 0.5 OrElse h - sArgs.Height > sData.Height Then
                Me.layoutSplitOutputHorizontal.SplitterDistance = sArgs.Height
            Else
                Me.layoutSplitOutputHorizontal.SplitterDistance = CInt(h / 2)
            End If
        ElseIf Me.HasDiagramOutput Then
            Dim sArgs = Me.dgvOutputArguments.PreferredSize
            Dim h = Me.layoutSplitOutputHorizontal.Panel1.ClientSize.Height + Me.layoutSplitOutputHorizontal.Panel2.ClientSize.Height
            ' With a diagram, the splitter moves only when the argument grid needs under half the
            ' height; otherwise it stays where it is.
            If sArgs.Height < h * 0.5 Then
                Me.layoutSplitOutputHorizontal.SplitterDistance = sArgs.Height
            End If
        End If
    End Sub

#End Region

#Region " Cleanup "

    ''' <summary>
    ''' Clearing _Calculation detaches the WithEvents handler, so a run that finishes later does not
    ''' reach this disposed control.
    ''' </summary>
    Private Sub CalculationControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler ClsMultiLanguage.PropertyChanged, Me.MyHandler
        Me._Calculation = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Breaks str at spaces into lines of at most length characters where possible. It prefers the
    ''' last space at or before index length and otherwise the first space after it. A string with
    ''' no usable space is returned unchanged. Example with length 5: "alpha beta gamma" becomes
    ''' "alpha", "beta" and "gamma" on three lines.
    ''' </summary>
    Private Shared Function WordWrap(ByVal str As String, ByVal length As Integer) As String
        If str.Length <= length Then
            Return str
        Else
            Dim result As New StringBuilder
            Dim pos As Int32 = str.LastIndexOf(" ", length)
            If pos < 0 Then
                pos = str.IndexOf(" ", length)
            End If
            If pos < 0 Then
                Return str
            Else
                ' The loop stops once the rest fits (early return), when no further space exists
                ' (the rest is appended), or when a space is found at index 0.
                Do While pos > 0
                    result.AppendLine(str.Substring(0, pos))
                    str = str.Substring(pos + 1)
                    If str.Length - 1 < length Then
                        Return result.ToString & str
                    Else
                        pos = str.LastIndexOf(" ", length)
                        If pos < 0 Then
                            pos = str.IndexOf(" ", length)
                        End If
                    End If
                    If pos < 0 Then
                        result.Append(str)
                    End If
                Loop
                If pos = 0 Then
                    result.Append(str)
                End If
                Return result.ToString
            End If
        End If
    End Function

    ''' <summary>
    ''' The diagram box switches the shared panel between the table grid and the graph.
    ''' </summary>
    Private Sub ckBoxDiagram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBoxDiagram.CheckedChanged
        Me.dgvOutputTable.Visible = Not Me.ckBoxDiagram.Checked
        Me.graph.Visible = Me.ckBoxDiagram.Checked
    End Sub

    ''' <summary>
    ''' The graph is shown in a modal FrmChartPase window. The box then unchecks itself, and that
    ''' nested change does nothing because Checked is False.
    ''' </summary>
    Private Sub ckBoxSeperateWindow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBoxSeperateWindow.CheckedChanged
        If Me.ckBoxSeperateWindow.Checked Then
            Dim f As New FrmChartPase(Me.graph)
            f.ShowDialog()
            f.Dispose()
            Me.ckBoxSeperateWindow.Checked = False
        End If
    End Sub

End Class
